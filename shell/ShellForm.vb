Imports Microsoft.Practices.CompositeUI.WinForms
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.ClinicServicesDataModule.Interface.Services
Imports TALMEBEX.ClinicServices.AdvancedSearch

''' <summary>
''' The main window: menu, MainWorkspace, message area, the line of what the module sends out,
''' and the status strip.
''' </summary>
Public Class ShellForm
    Inherits Form

    ''' <summary>
    ''' Program.Start registers it as "MainWorkspace" after the form is built; views shown there are
    ''' stacked with the latest on top.
    ''' </summary>
    Public ReadOnly MainWorkspace As New DeckWorkspace()
    Public ReadOnly lstMessages As New ListBox()
    ''' <summary>
    ''' Shows only the last thing sent; each handler overwrites it.
    ''' </summary>
    Public ReadOnly lblSent As New Label()
    Public ReadOnly lblStatus As New ToolStripStatusLabel()
    Public ReadOnly mnuShowOverAgeAndDeceased As New ToolStripMenuItem("Show Over Age and Deceased")
    ''' <summary>
    ''' Not added to the work item's workspaces, so the presenter's CloseView loop does not reach
    ''' views shown here; they close with their own window.
    ''' </summary>
    Private ReadOnly _popupWorkspace As New WindowWorkspace()

    ''' <summary>
    ''' Raised by the Advanced Search menu item; subscribers elsewhere open the search.
    ''' </summary>
    <EventPublication("nodeClinicServicesSearchAdvanced", PublicationScope.Global)> _
    Public Event ShowAdvancedSearch As EventHandler

    <EventPublication("ShowOverAgeAndDeceased", PublicationScope.Global)> _
    Public Event ShowOverAgeAndDeceased As EventHandler

    ''' <summary>
    ''' Injected when Program.Start builds the form through root.Items.AddNew, so it is Nothing
    ''' inside the constructor and only the handlers use it.
    ''' </summary>
    <ServiceDependency()> _
    Public Property WorkItem As WorkItem

    Public Sub New()
        Text = "Clinic Services"
        ClientSize = New Size(820, 720)
        Dim menu As New MenuStrip()
        Dim search As New ToolStripMenuItem("Search")
        search.DropDownItems.Add("Advanced Search", Nothing, AddressOf AdvancedSearchClick)
        search.DropDownItems.Add("Search (Schedule Appointment)", Nothing, AddressOf ScheduleAppointmentSearchClick)
        mnuShowOverAgeAndDeceased.CheckOnClick = True
        AddHandler mnuShowOverAgeAndDeceased.Click, AddressOf ShowOverAgeAndDeceasedClick
        search.DropDownItems.Add(mnuShowOverAgeAndDeceased)
        menu.Items.Add(search)
        MainWorkspace.Dock = DockStyle.Fill
        lstMessages.Dock = DockStyle.Bottom
        lstMessages.Height = 60
        lstMessages.ForeColor = Color.DarkRed
        lblSent.Dock = DockStyle.Bottom
        lblSent.Height = 20
        Dim status As New StatusStrip()
        status.Items.Add(lblStatus)
        ' MainWorkspace is added first and so docks last, taking the space left after the menu
        ' docks at the top and the other controls at the bottom.
        Controls.AddRange(New Control() {MainWorkspace, lstMessages, lblSent, status, menu})
        MainMenuStrip = menu
    End Sub

    Public Sub AdvancedSearchClick(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent ShowAdvancedSearch(Me, EventArgs.Empty)
    End Sub

    ''' <summary>What the scheduling module does: the search in popup mode, in a window.</summary>
    Public Function ScheduleAppointmentSearchClick(ByVal sender As Object, ByVal e As EventArgs) As AdvancedSearch
        ' Built through the work item so the view's dependencies are injected; PopupMode is set
        ' before the view is shown, and the view is returned so a caller can keep it.
        Dim view As AdvancedSearch = WorkItem.SmartParts.AddNew(Of AdvancedSearch)()
        view.PopupMode = True
        _popupWorkspace.Show(view)
        Return view
    End Function

    ''' <summary>What the module owning the flag does: sets it and tells the screens.</summary>
    Public Sub ShowOverAgeAndDeceasedClick(ByVal sender As Object, ByVal e As EventArgs)
        ' CheckOnClick has already flipped Checked when Click runs, so the new state is stored
        ' first and then announced, and subscribers read it.
        WorkItem.Services.Get(Of IClinicServicesDataModuleService)(True).ShowingOverAgeAndDeceased = mnuShowOverAgeAndDeceased.Checked
        RaiseEvent ShowOverAgeAndDeceased(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Delivered on the UI thread, so a publisher on any thread can update the label.
    ''' </summary>
    <EventSubscription("StatusUpdate", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnStatusUpdate(ByVal sender As Object, ByVal e As EventArgs(Of String))
        lblStatus.Text = e.Data
    End Sub

    <EventSubscription("DisplayErrorMessages", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnDisplayErrorMessages(ByVal sender As Object, ByVal e As EventArgs(Of ClientList(Of cErrorMessage)))
        ' Each new list replaces the previous messages, one line per PublicErrorDc.
        lstMessages.Items.Clear()
        For Each message As cErrorMessage In e.Data
            lstMessages.Items.Add(message.PublicErrorDc)
        Next
    End Sub

    <EventSubscription("ClinicServicesSearchResultsId", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnSearchResultsId(ByVal sender As Object, ByVal e As EventArgs(Of Guid, Integer?))
        ' The member ID is read at display time from the shared service; with no value stored, the
        ' nullable boxes to Nothing and "member" is followed by nothing.
        lblSent.Text = String.Format("Family screen: family {0} (ID {1}), member {2}", e.Data1, e.Data2, _
            WorkItem.Services.Get(Of IClinicServicesDataModuleService)(True).SearchSelectedFFMemberId)
    End Sub

    <EventSubscription("ClinicServicesSearchResultsForTransfer", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnSearchResultsForTransfer(ByVal sender As Object, ByVal e As EventArgs(Of Guid))
        lblSent.Text = String.Format("Transfer: family {0}", e.Data)
    End Sub

    <EventSubscription("SendFamilyIDFromSearch", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnSendFamilyIDFromSearch(ByVal sender As Object, ByVal e As EventArgs(Of Guid))
        lblSent.Text = String.Format("Schedule appointment: family {0}", e.Data)
    End Sub

End Class
