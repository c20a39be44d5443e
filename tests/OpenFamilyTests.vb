Imports Shell
Imports TALMEBEX.ClinicServices.AdvancedSearch
Imports TALMEBEX.ClinicServicesDataModule.Interface.Services

Public Class OpenFamilyTests

    ''' <summary>
    ''' Finds the row by the person ID shown in the grid, then raises a content click on that row's
    ''' family ID cell. An ID that is not shown gives row index -1.
    ''' </summary>
    Private Shared Sub ClickFamily(ByVal screen As AdvancedSearch, ByVal personId As String)
        Ui.ClickCell(Ui.Field(Of DataGridView)(screen, "grdAdvancedSearch"), "FamilyIdColumn", Ui.Cells(screen, "PersonIdColumn").IndexOf(personId))
    End Sub

    <Fact>
    Public Sub FamilyAtTheUsersClinicIsSentWithTheMember()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Ui.Search(screen, "smi%")
                   ClickFamily(screen, "1012")
                   ' The family opens straight away, with no question asked. lblSent records the
                   ' family's GUID, its number and the member that was clicked.
                   Assert.Equal("Family screen: family b0000000-0000-0000-0000-000000000101 (ID 101), member 1012", shell.lblSent.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FamilyAtAnotherClinicAsksForATransfer()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Dim service = shell.WorkItem.Services.Get(Of IClinicServicesDataModuleService)()
                   Dim captions As New List(Of String)
                   Ui.Search(screen, "Smyth")
                   ' Answering No to the "Question" box sends nothing and leaves the service's
                   ' transfer-only flag false.
                   Using Ui.AnswerMessageBoxes(DialogResult.No, captions)
                       ClickFamily(screen, "1021")
                   End Using
                   Assert.Equal({"Question"}, captions)
                   Assert.Equal("", shell.lblSent.Text)
                   Assert.False(service.HasAccessOnlyToTransferFamily)

                   ' The same click answered Yes sends a transfer carrying only the family GUID,
                   ' and it sets HasAccessOnlyToTransferFamily.
                   Using Ui.AnswerMessageBoxes(DialogResult.Yes, captions)
                       ClickFamily(screen, "1021")
                   End Using
                   Assert.Equal("Transfer: family b0000000-0000-0000-0000-000000000102", shell.lblSent.Text)
                   Assert.True(service.HasAccessOnlyToTransferFamily)

                   ' The next family the user may open resets the transfer-only flag.
                   Ui.Search(screen, "smi%")
                   ClickFamily(screen, "1011")
                   Assert.False(service.HasAccessOnlyToTransferFamily)
               End Sub)
    End Sub

    <Fact>
    Public Sub InvestigatorFamilyNeedsTheInvestigatorTask()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Dim captions As New List(Of String)
                   Ui.Search(screen, "Sanchez")
                   Using Ui.AnswerMessageBoxes(DialogResult.OK, captions)
                       ClickFamily(screen, "1031")
                   End Using
                   Assert.Equal({""}, captions)
                   Assert.Equal("", shell.lblSent.Text)

                   Dim presenter As AdvancedSearchViewPresenter = Ui.Field(Of AdvancedSearchViewPresenter)(screen, "_presenter")
                   ' These calls pin down the access rule: 1 and 1 pass, 1 and 2 fail, and a
                   ' fourth argument of "F1" fails even with 1 and 1 until the task is granted.
                   Assert.True(presenter.UserCanAccessFamily(Guid.Empty, 1, 1, Nothing))
                   Assert.False(presenter.UserCanAccessFamily(Guid.Empty, 1, 2, Nothing))
                   Assert.False(presenter.UserCanAccessFamily(Guid.Empty, 1, 1, "F1"))
                   ' Adding an "IN - Family Investigator" row at Update level to the shared
                   ' TaskLevel table grants the task. The Finally removes the row, because
                   ' SharedData outlives this test and later tests would otherwise still see the
                   ' grant.
                   Dim levels As DataTable = ClinicServer.ClinicServerData.SharedData.Tables("TaskLevel")
                   Dim investigator As DataRow = levels.Rows.Add()
                   investigator("Task") = "IN - Family Investigator"
                   investigator("Level") = "Update"
                   Try
                       Assert.True(presenter.UserCanAccessFamily(Guid.Empty, 1, 1, "F1"))
                       Using Ui.AnswerMessageBoxes(DialogResult.No, captions)
                           ClickFamily(screen, "1031")
                       End Using
                       ' With the task granted, the same click passes the investigator check and
                       ' reaches the transfer question, so the last recorded caption is
                       ' "Question".
                       Assert.Equal("Question", captions.Last())
                   Finally
                       levels.Rows.Remove(investigator)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub PopupModeSendsTheFamilyToTheCaller()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Program.Start()
                   shell.Show()
                   ' Opening the screen from the schedule-appointment handler puts it in popup
                   ' mode. The handler returns the screen, whose header names the caller and which
                   ' hides the sketch and alias boxes.
                   Dim screen As AdvancedSearch = shell.ScheduleAppointmentSearchClick(Nothing, EventArgs.Empty)
                   Application.DoEvents()
                   Assert.Equal("Search (Schedule Appointment)", screen.HeaderText)
                   Assert.False(Ui.Field(Of CheckBox)(screen, "chkPartSketch").Visible)
                   Assert.False(Ui.Field(Of CheckBox)(screen, "chkAliasName").Visible)
                   Ui.Search(screen, "smi%")
                   ' In popup mode the chosen family goes back to the schedule-appointment caller
                   ' with only its GUID, instead of opening the family screen.
                   ClickFamily(screen, "1011")
                   Assert.Equal("Schedule appointment: family b0000000-0000-0000-0000-000000000101", shell.lblSent.Text)
               End Sub)
    End Sub

End Class
