' The contracts of the services that the clinic services modules share, and the entities they
' carry. The shell hands in their implementations.
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

Namespace ClinicProxyService
    ''' <summary>The clinic server's family searches.</summary>
    Public Interface IClinicProxyService
        ''' <summary>
        ''' Agency and clinic come as nullable numbers and the search terms as strings; the result
        ''' is the raw DataSet that FamilySearchNonSimpleDatasetTranslator turns into the screen's
        ''' result entity.
        ''' </summary>
        Function AdvancedSearch(ByVal laid As Integer?, ByVal clinicid As Integer?, ByVal soundex As Boolean, _
            ByVal aliasname As Boolean, ByVal waitinglist As Boolean?, ByVal lastname As String, ByVal firstname As String, _
            ByVal birthdate As String, ByVal zip As String, ByVal areacode As String, ByVal phonenbr As String) _
            As Services.ClinicServices.BusinessObjects.FamilySearchNonSimpleDatasetEntity
        ''' <summary>
        ''' Takes the same filters as AdvancedSearch without aliasname, plus n, and returns the same
        ''' DataSet type.
        ''' </summary>
        Function ParticipantSketchSearch(ByVal laid As Integer?, ByVal clinicid As Integer?, ByVal soundex As Boolean, _
            ByVal waitinglist As Boolean?, ByVal lastname As String, ByVal firstname As String, _
            ByVal birthdate As String, ByVal zip As String, ByVal areacode As String, ByVal phonenbr As String, _
            ByVal n As Integer) As Services.ClinicServices.BusinessObjects.FamilySearchNonSimpleDatasetEntity
    End Interface
End Namespace

Namespace Services.ClinicServices.BusinessObjects
    ''' <summary>The server's search result: a DataSet whose rows hold codes, not descriptions.</summary>
    Public Class FamilySearchNonSimpleDatasetEntity
        Inherits DataSet
    End Class
End Namespace

Namespace Services.ClinicServices.Security
    ''' <summary>
    ''' The task-wide level from ILoginService.GetSecurityLevel; UserCanAccessFamily treats any
    ''' value but None as holding the task. It is a separate type from Level, so values are only
    ''' compared within their own enum.
    ''' </summary>
    Public Enum SecurityLevel
        None
        View
        Update
    End Enum
End Namespace

Namespace SystemParameterController.Interface.BusinessEntities
    Public Class cSystemParameter
        ''' <summary>
        ''' Nullable, so a parameter without a number reads as Nothing rather than zero.
        ''' </summary>
        Public Property IntegerValue As Integer?
        Public Property CharacterValue As String
    End Class
End Namespace

Namespace SystemParameterController.Interface.Services
    Public Interface ISystemParameterService
        Function GetSystemParameter(ByVal name As String) As BusinessEntities.cSystemParameter
    End Interface
End Namespace

Namespace CodeController.Interface.Services
    Public Interface ICodeService
        ''' <summary>
        ''' Looks up the text for one code of the given code type.
        ''' </summary>
        Function GetCodeDescription(ByVal codeType As Integer, ByVal code As String) As String
    End Interface
End Namespace

Namespace LAClinicCountiesController.Interface.BusinessEntities
    Public Class cClinicList
        Public Property ID As Guid
        ''' <summary>
        ''' The clinic number as text; UserCanAccessFamily compares it after Convert.ToInt32, and
        ''' only when a clinic number was given.
        ''' </summary>
        Public Property Clinicnumberinstring As String = String.Empty
    End Class

    Public Class cLocalAgency
        Public Property ID As Guid
        Public Property LANumberInString As String = String.Empty
        ''' <summary>
        ''' Created with the agency, so UserCanAccessFamily can search it without a Nothing check.
        ''' </summary>
        Public Property cClinicListList As New ClientList(Of cClinicList)
    End Class
End Namespace

Namespace LAClinicCountiesController.Interface.Services
    Public Interface ILocalAgencyService
        ''' <summary>The signed-in user's agencies; with addBlank a blank agency comes first.</summary>
        Function GetMyLocalAgencies(ByVal addBlank As Boolean) As ClientList(Of BusinessEntities.cLocalAgency)
    End Interface
End Namespace

Namespace LoginController.Interface.BusinessEntities
    Public Class cUserApplicationSetting
        ''' <summary>
        ''' Guids, the same kind of IDs that GetAccess takes for agency and clinic.
        ''' </summary>
        Public Property LAID As Guid
        Public Property ClinicID As Guid
    End Class
End Namespace

Namespace LoginController.Interface.Services
    ''' <summary>The signed-in user: the agency and clinic configured for the login, and the task levels.</summary>
    Public Interface ILoginService
        Function GetUserApplicationSetting() As BusinessEntities.cUserApplicationSetting
        ''' <summary>
        ''' UserCanAccessFamily denies access when the returned UpdateLevel is None.
        ''' </summary>
        Function GetAccess(ByVal task As String, ByVal laId As Guid, ByVal clinicId As Guid) As Infrastructure.Interface.IUnitAccess
        Function GetSecurityLevel(ByVal task As String) As TALMEBEX.Services.ClinicServices.Security.SecurityLevel
    End Interface
End Namespace

Namespace ErrorMessageController.Interface.BusinessEntities
    Public Class cErrorMessage
        ''' <summary>
        ''' The text that ShellForm lists in its message area.
        ''' </summary>
        Public Property PublicErrorDc As String
    End Class
End Namespace

Namespace ErrorMessageController.Interface.Services
    Public Interface IErrorMessageService
        ''' <summary>A new message object on every call, so callers may rewrite its text.</summary>
        Function GetErrorMessage(ByVal number As Integer) As BusinessEntities.cErrorMessage
    End Interface
End Namespace

Namespace ClinicServicesDataModule.Interface.Services
    ''' <summary>State that the clinic services modules share.</summary>
    Public Interface IClinicServicesDataModuleService
        ''' <summary>
        ''' Set True by SendSearchResultsForTransfer before it raises the transfer event, so
        ''' subscribers read it already set.
        ''' </summary>
        Property HasAccessOnlyToTransferFamily As Boolean
        ''' <summary>
        ''' Read by ShellForm when a family is sent to the family screen, so it must be stored
        ''' before that event is raised.
        ''' </summary>
        Property SearchSelectedFFMemberId As Integer?
        ''' <summary>
        ''' Written by ShellForm's menu item before it raises ShowOverAgeAndDeceased.
        ''' </summary>
        Property ShowingOverAgeAndDeceased As Boolean
    End Interface

    ''' <summary>
    ''' A plain store; Program.Start registers one instance in the root work item, so every module
    ''' that gets the service sees the same values.
    ''' </summary>
    Public Class ClinicServicesDataModuleService
        Implements IClinicServicesDataModuleService

        Public Property HasAccessOnlyToTransferFamily As Boolean Implements IClinicServicesDataModuleService.HasAccessOnlyToTransferFamily
        Public Property SearchSelectedFFMemberId As Integer? Implements IClinicServicesDataModuleService.SearchSelectedFFMemberId
        Public Property ShowingOverAgeAndDeceased As Boolean Implements IClinicServicesDataModuleService.ShowingOverAgeAndDeceased
    End Class
End Namespace
