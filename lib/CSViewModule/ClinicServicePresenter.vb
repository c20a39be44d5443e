Imports Microsoft.Practices.CompositeUI.EventBroker
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.Services.ClinicServices.Security

Namespace CSViewModule

    ''' <summary>
    ''' The base of the clinic services presenters: messages, closing, the user's access to a
    ''' family, and handing a chosen family on to the family screen.
    ''' </summary>
    Public MustInherit Class ClinicServicePresenter(Of TView)
        Inherits Presenter(Of TView)

        Private _closed As Boolean

        <EventPublication("DisplayErrorMessages", PublicationScope.Global)> _
        Public Event ErrorMessagesDisplayed As EventHandler(Of EventArgs(Of ClientList(Of cErrorMessage)))

        <EventPublication("ClinicServicesSearchResultsId", PublicationScope.Global)> _
        Public Event SearchResultsIdSent As EventHandler(Of EventArgs(Of Guid, Integer?))

        <EventPublication("ClinicServicesSearchResultsForTransfer", PublicationScope.Global)> _
        Public Event SearchResultsForTransferSent As EventHandler(Of EventArgs(Of Guid))

        ''' <summary>
        ''' Called by the presenters when their view is ready, with True for the main screen and
        ''' False in popup mode; PrepareToClose then runs once when the view's form closes or is
        ''' disposed.
        ''' </summary>
        Public Overloads Sub OnViewReady(ByVal mainScreen As Boolean)
            Dim form As Form = TryCast(View, Form)
            If form IsNot Nothing Then
                AddHandler form.FormClosed, AddressOf ViewClosed
                AddHandler form.Disposed, AddressOf ViewClosed
            End If
        End Sub

        Private Sub ViewClosed(ByVal sender As Object, ByVal e As EventArgs)
            If _closed Then Return
            _closed = True
            PrepareToClose()
            Dispose()
        End Sub

        Protected Overridable Sub PrepareToClose()
        End Sub

        ''' <summary>Shows the messages in the shell's message area; an empty list clears it.</summary>
        Public Sub DisplayErrorMessages(ByVal errors As ClientList(Of cErrorMessage))
            RaiseEvent ErrorMessagesDisplayed(Me, New EventArgs(Of ClientList(Of cErrorMessage))(errors))
        End Sub

        Public Function GetAccess(ByVal task As String, ByVal laId As Guid, ByVal clinicId As Guid) As IUnitAccess
            Return WorkItem.Services.Get(Of LoginController.Interface.Services.ILoginService)(True).GetAccess(task, laId, clinicId)
        End Function

        Public Function GetSecurityLevel(ByVal task As String) As SecurityLevel
            Return WorkItem.Services.Get(Of LoginController.Interface.Services.ILoginService)(True).GetSecurityLevel(task)
        End Function

        ''' <summary>
        ''' True when the user may update families at the family's own agency and clinic, and the
        ''' family has no investigator code or the user has the investigator task.
        ''' </summary>
        Public Function UserCanAccessFamily(ByVal benefitFamilyId As Guid, ByVal laNumber As Integer?, _
            ByVal clinicNumber As Integer?, ByVal investigatorCode As String) As Boolean
            Dim agencies = WorkItem.Services.Get(Of LAClinicCountiesController.Interface.Services.ILocalAgencyService)(True).GetMyLocalAgencies(False)
            Dim agency = agencies.FirstOrDefault(Function(a) laNumber.HasValue AndAlso Convert.ToInt32(a.LANumberInString) = laNumber.Value)
            If agency Is Nothing Then Return False
            Dim clinic = agency.cClinicListList.FirstOrDefault(Function(c) clinicNumber.HasValue AndAlso Convert.ToInt32(c.Clinicnumberinstring) = clinicNumber.Value)
            If clinic Is Nothing Then Return False
            If GetAccess("IN Family", agency.ID, clinic.ID).UpdateLevel = Level.None Then Return False
            Return String.IsNullOrEmpty(investigatorCode) OrElse GetSecurityLevel("IN - Family Investigator") <> SecurityLevel.None
        End Function

        ''' <summary>Hands the chosen family on to the family screen.</summary>
        Public Sub SendSearchResultsId(ByVal benefitFamilyId As Guid, ByVal familyId As Integer?)
            RaiseEvent SearchResultsIdSent(Me, New EventArgs(Of Guid, Integer?)(benefitFamilyId, familyId))
        End Sub

        ''' <summary>Hands the family on for a transfer only.</summary>
        Public Sub SendSearchResultsForTransfer(ByVal benefitFamilyId As Guid)
            WorkItem.Services.Get(Of ClinicServicesDataModule.Interface.Services.IClinicServicesDataModuleService)(True).HasAccessOnlyToTransferFamily = True
            RaiseEvent SearchResultsForTransferSent(Me, New EventArgs(Of Guid)(benefitFamilyId))
        End Sub
    End Class

End Namespace
