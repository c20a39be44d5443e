' Drives the family search screen: Bindvalues runs one of two server searches, translates the
' result into client entities, rewrites each row for display, and reports too many or zero matches
' through error messages. The view reads the results through data, and FilterOverageAndDeceased
' prunes the filtered list according to a flag held on the shared data-module service. When a row
' is chosen, SetSearchGuidID checks access and then either publishes the family ID (popup mode),
' opens the family, or offers a transfer. OnViewReady reads PopupMode, so it must be set before
' the view is ready, and data stays Nothing until a search runs.
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports System.Windows.Forms
Imports TALMEBEX
Imports TALMEBEX.Infrastructure.Interface

Imports TALMEBEX.CSViewModule
Imports TALMEBEX.ClinicServicesDataModule.Interface

Imports TALMEBEX.ClinicProxyService
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities

Public Class AdvancedSearchViewPresenter
    Inherits ClinicServicePresenter(Of IAdvancedSearchView)
    Private _advancedSearchService As IClinicProxyService
    Private _translator As TALMEBEX.Infrastructure.Interface.Services.IEntityTranslatorService

    ''' <summary>
    ''' Latest translated search result. Each Bindvalues call replaces it, and it is handed to the
    ''' statewide popup through data.
    ''' </summary>
    Private _advancedSearchEntity As cFamilySearchNonSimpleDatasetEntity
    Private _systemParmService As SystemParameterController.Interface.Services.ISystemParameterService
    Private _codeService As CodeController.Interface.Services.ICodeService
    ''' <summary>
    ''' Copy of the data-module flag ShowingOverAgeAndDeceased, read again from the service before
    ''' each use.
    ''' </summary>
    Private _showingOverageAndDeceased As Boolean
    Private _service As ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService
    Private _codelocalagencyService As LAClinicCountiesController.Interface.Services.ILocalAgencyService
    ''' <summary>
    ''' Published globally under the topic SendFamilyIDFromSearch. It is raised only in popup mode,
    ''' after the access check succeeds.
    ''' </summary>
    <EventPublication("SendFamilyIDFromSearch", PublicationScope.Global)> _
    Public Event SendFamilyID As EventHandler(Of TALMEBEX.Infrastructure.Interface.EventArgs(Of Guid))
    ''' <summary>
    ''' Handles a chosen search row. The transfer-only flag on the shared data-module service is
    ''' cleared first, so it starts False for every selection. Access then decides between opening
    ''' the family, offering a transfer, or showing a denial.
    ''' </summary>
    Public Sub SetSearchGuidID(ByVal benefitFamilyId As Guid, _
        ByVal FFLocalAgencyId As Integer?, _
        ByVal FFClinicId As Integer?, _
        ByVal investigatorCode As String, _
        ByVal FFMemberId As Integer?, _
        ByVal FFFamilyId As Integer?)

        Dim csDataService As ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService
        csDataService = Me.WorkItem.Services.Get(Of ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService)(True)
        If Not csDataService Is Nothing Then csDataService.HasAccessOnlyToTransferFamily = False

        ' The base check receives the family ID, local agency, clinic and investigator code of the
        ' chosen row.
        If Me.UserCanAccessFamily(benefitFamilyId, _
            FFLocalAgencyId, _
            FFClinicId, _
            investigatorCode) Then

            ' In popup mode the family is only reported to subscribers. Otherwise the member ID,
            ' if one was supplied, is stored on the shared service before the family is opened.
            If Me.PopupMode = True Then
                RaiseEvent SendFamilyID(Me, New TALMEBEX.Infrastructure.Interface.EventArgs(Of Guid)(benefitFamilyId))
            Else
                If Not FFMemberId Is Nothing Then
                    _service.SearchSelectedFFMemberId = FFMemberId
                End If

                Me.SendSearchResultsId(benefitFamilyId, _
                    FFFamilyId)
            End If

        Else
            ' Set once a transfer is offered, even if the user answers No. This suppresses the
            ' generic denial below.
            Dim hasTransferAccess As Boolean = False
            If Not PopupMode Then

                ' There is no update access to the selected family
                ' if this is the case use access will be denied.
                ' If Access Is NOT denied the Users will have access
                ' to a FF family.
                Dim LoginService As LoginController.Interface.Services.ILoginService
                LoginService = Me.WorkItem.Services.Get(Of LoginController.Interface.Services.ILoginService)(True)

                If Not IsNothing(LoginService) Then
                    Dim _ConfiguredLAID As Guid
                    Dim _ConfiguredClinicID As Guid
                    _ConfiguredLAID = LoginService.GetUserApplicationSetting().LAID
                    _ConfiguredClinicID = LoginService.GetUserApplicationSetting().ClinicID

                    ' Access is judged against the agency and clinic configured in the user's
                    ' application settings, not against the family's own agency and clinic.
                    Dim currentAccess As IUnitAccess = GetAccess("IN Family", _ConfiguredLAID, _ConfiguredClinicID)
                    ' A family with an investigator code requires a non-None "IN - Family
                    ' Investigator" level. A family with an empty or missing code passes this
                    ' check.
                    Dim inInvestigatorTask As Boolean = _
                        (String.IsNullOrEmpty(investigatorCode) OrElse GetSecurityLevel("IN - Family Investigator") <> Services.ClinicServices.Security.SecurityLevel.None)

                    ' Any update level other than None at the configured location allows the
                    ' transfer offer.
                    If Not (currentAccess.UpdateLevel = Infrastructure.Interface.Level.None) Then
                        If inInvestigatorTask Then
                            hasTransferAccess = True
                            If MessageBox.Show("You do not have an update permission to this family, would you like to perform a transfer?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question).Equals(Windows.Forms.DialogResult.Yes) Then
                                Me.SendSearchResultsForTransfer(benefitFamilyId)
                            End If
                        End If
                    End If

                End If
            End If

            ' Reached in popup mode whenever access fails, and in normal mode when no transfer was
            ' offered.
            If Not hasTransferAccess Then MessageBox.Show("You do not have permissions to this Benefit Family")
        End If

    End Sub
    Private _popupMode As Boolean = False
    ''' <summary>
    ''' Constructor injection supplies the proxy, shared data-module and translator services. The
    ''' remaining services arrive through the injected write-only properties below, after
    ''' construction.
    ''' </summary>
    Public Sub New(<ServiceDependency()> ByVal advancedSearchService As IClinicProxyService, _
        <ServiceDependency()> ByVal service As ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService, _
        <ServiceDependency()> ByVal translator As TALMEBEX.Infrastructure.Interface.Services.IEntityTranslatorService)
        _translator = translator
        _service = service
        _advancedSearchService = advancedSearchService

    End Sub
    <ServiceDependency()> Public WriteOnly Property SystemParmService() As SystemParameterController.Interface.Services.ISystemParameterService
        Set(ByVal value As SystemParameterController.Interface.Services.ISystemParameterService)
            _systemParmService = value
        End Set
    End Property
    <ServiceDependency()> Public WriteOnly Property CodeService() As CodeController.Interface.Services.ICodeService
        Set(ByVal value As CodeController.Interface.Services.ICodeService)
            _codeService = value
        End Set
    End Property
    <ServiceDependency()> Public WriteOnly Property CodeLocalagencyService() As LAClinicCountiesController.Interface.Services.ILocalAgencyService
        Set(ByVal value As LAClinicCountiesController.Interface.Services.ILocalAgencyService)
            _codelocalagencyService = value
        End Set
    End Property
    ''' <summary>
    ''' Upper bound on the server-reported result count; Validate(Integer) compares against it.
    ''' </summary>
    Public ReadOnly Property MaxSearchResults() As Integer
        Get

            Return _systemParmService.GetSystemParameter("ClinicServices.MaxSearchResults").IntegerValue.Value

        End Get
    End Property
    ''' <summary>
    ''' Name-order setting copied onto every result row. An empty or missing parameter value becomes
    ''' "Yes".
    ''' </summary>
    Public ReadOnly Property DisplayName() As String
        Get

            Dim displayValue As String = String.Empty
            displayValue = _systemParmService.GetSystemParameter("ClinicServices.DisplayFirstNameFirst").CharacterValue
            If String.IsNullOrEmpty(displayValue) Then displayValue = "Yes"
            Return displayValue

        End Get

    End Property
    Public Property PopupMode() As Boolean
        Get
            Return _popupMode
        End Get
        Set(ByVal value As Boolean)
            _popupMode = value
        End Set
    End Property
    ''' <summary>
    ''' The base receives False in popup mode. The view then binds its local agency list.
    ''' </summary>
    Public Overrides Sub OnViewReady()
        MyBase.OnViewReady(Not _popupMode)
        Me.View.BindLaId()

    End Sub
    ''' <summary>
    ''' Base cleanup runs before the view's own cleanup.
    ''' </summary>
    Protected Overrides Sub PrepareToClose()
        MyBase.PrepareToClose()
        Me.View.PrepareToClose()
    End Sub
    <EventPublication("StatusUpdate", PublicationScope.Global)> _
    Public Event ShowStatusMessage As EventHandler(Of TALMEBEX.Infrastructure.Interface.EventArgs(Of String))
    Public Property data() As cFamilySearchNonSimpleDatasetEntity
        Get
            Return _advancedSearchEntity
        End Get
        Set(ByVal value As cFamilySearchNonSimpleDatasetEntity)
            _advancedSearchEntity = value
        End Set
    End Property

    ''' <summary>
    ''' Runs one search and rebinds the view. A searchoption of "AdvSrch" selects AdvancedSearch;
    ''' any other value selects ParticipantSketchSearch, which takes no alias name and gets an extra
    ''' trailing 0. All arguments pass through untyped.
    ''' </summary>
    Public Sub Bindvalues(ByVal laid As Object, ByVal clinicid As Object, ByVal soundex As Object, _
                ByVal aliasname As Object, ByVal waitinglist As Object, ByVal lastname As Object, _
                ByVal firstname As Object, ByVal birthdate As Object, ByVal zip As Object, ByVal areacode As Object, _
                ByVal phonenbr As Object, ByVal searchoption As Object)
        Dim searchResults As Services.ClinicServices.BusinessObjects.FamilySearchNonSimpleDatasetEntity

        RaiseEvent ShowStatusMessage(Me, New TALMEBEX.Infrastructure.Interface.EventArgs(Of String)("Loading Data..."))
        ' Lets the status bar repaint "Loading Data..." before the blocking server call.
        System.Windows.Forms.Application.DoEvents()
        Me.View.SetCursor(Windows.Forms.Cursors.WaitCursor)

        If (searchoption = "AdvSrch") Then
            searchResults = _advancedSearchService.AdvancedSearch _
                                    (laid, clinicid, _
                                    soundex, aliasname, _
                                    waitinglist, lastname, _
                                    firstname, birthdate, zip, _
                                    areacode, phonenbr)
        Else
            searchResults = _advancedSearchService.ParticipantSketchSearch(laid, clinicid, _
                                    soundex, waitinglist, _
                                    lastname, firstname, _
                                    birthdate, zip, areacode, phonenbr, 0)
        End If

        ' Translate depends on the translators that ModuleController.Run registers before any
        ' search.
        _advancedSearchEntity = _translator.Translate(Of cFamilySearchNonSimpleDatasetEntity)(searchResults)
        ' Rows are rewritten in place. Each row gets the name-order setting, and its type and
        ' status codes are replaced by descriptions from the code service. Rows flagged
        ' do-not-call have their phone number blanked. After this loop Part_TypeCd holds a
        ' description rather than a code.
        For Each r As cFamilySearchResult In _advancedSearchEntity.cFamilySearchResultList
            r.DisplayName = DisplayName

            ' set Part_Type description (was setting in dataset translator, but datasets contain codes only now)
            If Not r.Part_TypeCd Is Nothing Then
                r.Part_TypeCd = _codeService.GetCodeDescription(1, r.Part_TypeCd)
            End If
            If Not r.Part_DN_WICStatusCd Is Nothing Then
                r.Part_DN_WICStatusCd = _codeService.GetCodeDescription(155, r.Part_DN_WICStatusCd)
            End If
            If r.DoNotCallIn Then
                r.PhoneNo = String.Empty
            End If
        Next
        Me.View.BindData()

        RaiseEvent ShowStatusMessage(Me, New TALMEBEX.Infrastructure.Interface.EventArgs(Of String)("Ready"))
        Me.View.SetCursor(Windows.Forms.Cursors.Default)
        ' Lets "Ready" and the default cursor show before any error message appears.
        System.Windows.Forms.Application.DoEvents()
        ' The count comes from the first row's ResultCount, not from the list length. For example,
        ' ResultCount 750 against a MaxSearchResults of 500 shows message 9029. An empty list
        ' passes 0, which shows message 9032.
        If _advancedSearchEntity.cFamilySearchResultList.Count > 0 Then
            Validate(_advancedSearchEntity.cFamilySearchResultList(0).ResultCount.Value)
        Else
            Validate(0)
        End If


    End Sub
    ''' <summary>
    ''' Shows the given messages and returns True only when the list is empty.
    ''' </summary>
    Function Validate(ByVal Errors As Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)) As Boolean
        Me.DisplayErrorMessages(Errors)
        Return (Errors.Count = 0)
    End Function
    ''' <summary>
    ''' Fetches a message by number, replaces its {0} placeholder with the field label, and appends
    ''' the result to the caller's list.
    ''' </summary>
    Sub AddErrorMessage(ByRef Errors As Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage), ByVal ErrorNumber As Integer, _
            ByVal Label As String)
        Dim error1 As ErrorMessageController.Interface.BusinessEntities.cErrorMessage
        error1 = Me.WorkItem.Services.Get(Of ErrorMessageController.Interface.Services.IErrorMessageService)().GetErrorMessage(ErrorNumber)
        error1.PublicErrorDc = error1.PublicErrorDc.Replace("{0}", Label)
        Errors.Add(error1)
    End Sub
    ''' <summary>
    ''' Builds messages for the reported count: a count above MaxSearchResults adds 9029, and a
    ''' count of zero adds 9032. The list is displayed even when empty, which is the same call
    ''' ClearAllMessages makes.
    ''' </summary>
    Sub Validate(ByVal resultcount As Integer)
        Dim _EM As ErrorMessageController.Interface.Services.IErrorMessageService
        _EM = Me.WorkItem.Services.Get(Of ErrorMessageController.Interface.Services.IErrorMessageService)

        Dim Errors As New Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)

        If resultcount > MaxSearchResults Then

            Dim Error9029 As ErrorMessageController.Interface.BusinessEntities.cErrorMessage

            Error9029 = _EM.GetErrorMessage(9029)

            Errors.Add(Error9029)

        End If

        If resultcount = 0 Then

            'Invalid number of records returned
            Dim Error9032 As ErrorMessageController.Interface.BusinessEntities.cErrorMessage

            Error9032 = _EM.GetErrorMessage(9032)
            Errors.Add(Error9032)
        End If


        Me.DisplayErrorMessages(Errors)

    End Sub
    ''' <summary>
    ''' Shows message 9030 unconditionally. The caller decides when the agency-clinic pair had no
    ''' records.
    ''' </summary>
    Sub Validate()
        Dim _EM As ErrorMessageController.Interface.Services.IErrorMessageService
        _EM = Me.WorkItem.Services.Get(Of ErrorMessageController.Interface.Services.IErrorMessageService)

        Dim Errors As New Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)

        'No Records Exist for the Selected Local Agency-Clinic Combination.
        Dim Error9030 As ErrorMessageController.Interface.BusinessEntities.cErrorMessage

        Error9030 = _EM.GetErrorMessage(9030)
        Errors.Add(Error9030)

        Me.DisplayErrorMessages(Errors)
    End Sub
    ''' <summary>
    ''' A birth date after the fixed limit yields message 9008, with its two placeholders filled as
    ''' "Date of Birth" and "System Short Date". The list is displayed either way, and the function
    ''' returns True when the date passes.
    ''' </summary>
    Function ValidateDate(ByVal dtbirthdate As Date) As Boolean
        Dim _EM As ErrorMessageController.Interface.Services.IErrorMessageService
        _EM = Me.WorkItem.Services.Get(Of ErrorMessageController.Interface.Services.IErrorMessageService)
        Dim Errors As New Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)

        If dtbirthdate.Date > "06/06/2079" Then
            Dim Error9008 As ErrorMessageController.Interface.BusinessEntities.cErrorMessage
            'Enter a valid date. The date entered is not in a valid date format (MM/DD/YYYY).
            Error9008 = _EM.GetErrorMessage(9008)
            Error9008.PublicErrorDc = String.Format(Error9008.PublicErrorDc, "Date of Birth", "System Short Date")
            Errors.Add(Error9008)
        End If
        Me.DisplayErrorMessages(Errors)
        Return Errors.Count = 0
    End Function
    ''' <summary>
    ''' Shows message 9037 unconditionally; the caller detects the bad wildcard.
    ''' </summary>
    Sub validateWildCard()
        Dim _EM As ErrorMessageController.Interface.Services.IErrorMessageService
        _EM = Me.WorkItem.Services.Get(Of ErrorMessageController.Interface.Services.IErrorMessageService)

        Dim Errors As New Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)

        Dim Error9037 As ErrorMessageController.Interface.BusinessEntities.cErrorMessage
        'Invalid use of wild card
        Error9037 = _EM.GetErrorMessage(9037)
        Errors.Add(Error9037)
        Me.DisplayErrorMessages(Errors)
    End Sub
    ''' <summary>
    ''' Shows message 9038 unconditionally, for the soundex case.
    ''' </summary>
    Sub validateWildCardforsoundex()
        Dim _EM As ErrorMessageController.Interface.Services.IErrorMessageService
        _EM = Me.WorkItem.Services.Get(Of ErrorMessageController.Interface.Services.IErrorMessageService)

        Dim Errors As New Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)

        Dim Error9038 As ErrorMessageController.Interface.BusinessEntities.cErrorMessage
        'Invalid use of wild card
        Error9038 = _EM.GetErrorMessage(9038)
        Errors.Add(Error9038)
        Me.DisplayErrorMessages(Errors)
    End Sub
    ''' <summary>
    ''' Queries the local agency service on every read; nothing is cached.
    ''' </summary>
    Public ReadOnly Property GetLocalAgency() As Infrastructure.Interface.BusinessEntities.ClientList(Of LAClinicCountiesController.Interface.BusinessEntities.cLocalAgency)
        Get
            Return _codelocalagencyService.GetMyLocalAgencies(True)
        End Get
    End Property
    ''' <summary>
    ''' Unless the shared flag says to show them, removes rows from data.FilteredList. A row is
    ''' removed when its type reads INFANT or CHILD (trimmed, any case) and DeceasedIn is True. Any
    ''' other row is removed only when OverageIn is True; a Nothing OverageIn keeps it.
    ''' </summary>
    Public Sub FilterOverageAndDeceased()
        Dim _service As ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService = Me.WorkItem.Services.Get(Of ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService)(True)
        _showingOverageAndDeceased = _service.ShowingOverAgeAndDeceased
        If Not _showingOverageAndDeceased Then
            Dim deletelist As New ArrayList
            For i As Integer = 0 To data.FilteredList.Count - 1
                ' An INFANT row with DeceasedIn True makes both sides False and goes to the Else
                ' branch. An adult deceased row takes the first branch and is kept unless it is
                ' overage.
                If Not (data.FilteredList(i).Part_TypeCd.Trim.ToUpper.Equals("INFANT") OrElse data.FilteredList(i).Part_TypeCd.Trim.ToUpper.Equals("CHILD")) OrElse Not ((Not data.FilteredList(i).DeceasedIn Is Nothing) AndAlso data.FilteredList(i).DeceasedIn = True) Then
                    If Not data.FilteredList(i).OverageIn Is Nothing Then
                        If Not data.FilteredList(i).OverageIn = False Then
                            deletelist.Add(i)
                        End If
                    End If
                Else
                    deletelist.Add(i)
                End If
            Next
            ' Indices were collected in ascending order, so removing from the end keeps the
            ' remaining indices valid. With {1, 3}, removing 1 first would shift the row at 3 to
            ' 2.
            For i As Integer = deletelist.Count - 1 To 0 Step -1
                data.FilteredList.RemoveAt(CInt(deletelist(i)))
            Next
        End If
    End Sub
    <EventPublication("StateWideSketchPopUp", PublicationScope.Global)> _
    Public Event StateWideSketchPopUp As EventHandler(Of TALMEBEX.Infrastructure.Interface.EventArgs(Of Integer, Boolean))
    ''' <summary>
    ''' ModuleController handles this event by casting the sender to this presenter and reading
    ''' data, so it must be raised from here after a search.
    ''' </summary>
    Public Sub RaiseEventPopUp(ByVal familyid As Integer, ByVal Showwalkintransfer As Boolean)
        RaiseEvent StateWideSketchPopUp(Me, New Infrastructure.Interface.EventArgs(Of Integer, Boolean)(familyid, Showwalkintransfer))
    End Sub
    ''' <summary>
    ''' Passes an empty message list to the base display.
    ''' </summary>
    Public Sub ClearAllMessages()
        Dim Errors As New Infrastructure.Interface.BusinessEntities.ClientList(Of ErrorMessageController.Interface.BusinessEntities.cErrorMessage)
        Me.DisplayErrorMessages(Errors)
    End Sub
    ''' <summary>
    ''' Rereads the flag from the shared service and lets the view filter. The filtered list is
    ''' rebound only when a search has produced data.
    ''' </summary>
    <EventSubscription("ShowOverAgeAndDeceased", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnShowingOverAgeAndDeceased(ByVal sender As Object, ByVal e As EventArgs)
        Dim _service As ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService = Me.WorkItem.Services.Get(Of ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService)(True)
        _showingOverageAndDeceased = _service.ShowingOverAgeAndDeceased
        Me.View.FilterValues()
        If Not Me.data Is Nothing Then
            Me.View.BindFilteredList()
        End If
    End Sub
End Class
