Imports Shell
Imports TALMEBEX.ClinicServices.AdvancedSearch

Public Class SearchTests

    <Fact>
    Public Sub SearchListsWholeFamiliesWithDescriptions()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Ui.Search(screen, "smi%")
                   ' Family 101: the deceased child and the over-age member stay hidden.
                   Assert.Equal({"Smith, Mary", "Smith, Liam"}, Ui.Cells(screen, "DataGridViewTextBoxColumn9"))
                   ' Each row describes the member's part type. The phone column is blank for Mary
                   ' and formatted for Liam.
                   Assert.Equal({"Breastfeeding Woman", "Infant"}, Ui.Cells(screen, "DataGridViewTextBoxColumn10"))
                   Assert.Equal("Active", Ui.Cells(screen, "DataGridViewTextBoxColumn1")(1))
                   Assert.Equal({"", "(612) 555-0101"}, Ui.Cells(screen, "PhoneTextBoxColumn"))
                   ' A search that succeeds leaves the status at "Ready" and adds no message.
                   Assert.Equal("Ready", shell.lblStatus.Text)
                   Assert.Empty(Ui.Messages(shell))
               End Sub)
    End Sub

    <Fact>
    Public Sub EachInputRuleShowsItsMessage()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Ui.Search(screen, "S%")
                   Assert.Equal(Ui.MessageText(9029), Ui.Messages(shell).Single())
                   Ui.Search(screen, "Nobody")
                   Assert.Equal(Ui.MessageText(9032), Ui.Messages(shell).Single())
                   Assert.Equal(0, Ui.Cells(screen, "PersonIdColumn").Count)
                   Ui.Search(screen, "S%m%")
                   Assert.Equal(Ui.MessageText(9037), Ui.Messages(shell).Single())
                   ' The wildcard first name passes while Soundex is off. The same search with
                   ' Soundex on gives 9038, which shows the rule depends on that box.
                   Ui.Search(screen, "Smith", "M%")
                   Ui.Field(Of CheckBox)(screen, "chkSondex").Checked = True
                   Ui.Search(screen, "Smith", "M%")
                   Assert.Equal(Ui.MessageText(9038), Ui.Messages(shell).Single())
                   Ui.Field(Of CheckBox)(screen, "chkSondex").Checked = False
                   ' A three-digit ZIP gives 9056 and six phone digits give 9055. MessageText puts
                   ' the field's label where the text holds {0}, and each field is cleared again
                   ' so the next check sees only its own rule.
                   Ui.Field(Of TextBox)(screen, "txtZipCode").Text = "551"
                   Ui.Search(screen, "Smith")
                   Assert.Equal(Ui.MessageText(9056, "ZIP Code"), Ui.Messages(shell).Single())
                   Ui.Field(Of TextBox)(screen, "txtZipCode").Text = ""
                   Ui.Field(Of MaskedTextBox)(screen, "txtPhone").Text = "612555"
                   Ui.Search(screen, "Smith")
                   Assert.Equal(Ui.MessageText(9055, "Primary Phone Number"), Ui.Messages(shell).Single())
                   Ui.Field(Of MaskedTextBox)(screen, "txtPhone").Text = ""
                   ' No criterion: the form is cleared and 9030 shows.
                   Ui.Field(Of CheckBox)(screen, "chkAliasName").Checked = True
                   Ui.Search(screen, "")
                   Assert.Equal(Ui.MessageText(9030), Ui.Messages(shell).Single())
                   Assert.False(Ui.Field(Of CheckBox)(screen, "chkAliasName").Checked)

                   Dim presenter As AdvancedSearchViewPresenter = Ui.Field(Of AdvancedSearchViewPresenter)(screen, "_presenter")
                   ' ValidateDate accepts 6 June 2079 and refuses the day after. Its refusal adds
                   ' message 9008, naming the field and the expected format.
                   Assert.True(presenter.ValidateDate(New Date(2079, 6, 6)))
                   Assert.False(presenter.ValidateDate(New Date(2079, 6, 7)))
                   ' Message 9008 takes two values, so the expected text is built with
                   ' String.Format rather than MessageText's single {0} replacement.
                   Assert.Equal(String.Format(New ClinicServer.ErrorMessageStandIn().GetErrorMessage(9008).PublicErrorDc, "Date of Birth", "System Short Date"), Ui.Messages(shell).Single())
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowAllFamilyMembersNarrowsToTheCriteria()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Dim showAll As CheckBox = Ui.Field(Of CheckBox)(screen, "chkShowAllFamily")
                   ' A first name alone is enough to search on. With Show All checked, Liam's
                   ' whole family is listed.
                   Ui.Search(screen, "", "liam")
                   Assert.Equal({"Smith, Mary", "Smith, Liam"}, Ui.Cells(screen, "DataGridViewTextBoxColumn9"))
                   ' Unchecking Show All narrows the rows already shown to the member who matched,
                   ' with no new search. Checking it again brings both rows back.
                   showAll.Checked = False
                   Assert.Equal({"Smith, Liam"}, Ui.Cells(screen, "DataGridViewTextBoxColumn9"))
                   showAll.Checked = True
                   Assert.Equal(2, Ui.Cells(screen, "PersonIdColumn").Count)

                   ' Soundex finds the alike name and locks Show All on.
                   Ui.Field(Of CheckBox)(screen, "chkSondex").Checked = True
                   Ui.Search(screen, "Smith")
                   Assert.Contains("Smyth, Sarah", Ui.Cells(screen, "DataGridViewTextBoxColumn9"))
                   Assert.True(showAll.Checked)
                   Assert.False(showAll.Enabled)
                   Ui.Field(Of CheckBox)(screen, "chkSondex").Checked = False

                   ' An alias search finds the member by the alias and locks Show All on.
                   Ui.Field(Of CheckBox)(screen, "chkAliasName").Checked = True
                   Ui.Search(screen, "Brown", "Susie")
                   Assert.Equal({"Stone, Susan", "Stone, Ava"}, Ui.Cells(screen, "DataGridViewTextBoxColumn9"))
                   Assert.False(showAll.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub OverAgeAndDeceasedShowOnlyWhenTheFlagIsOn()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Ui.Search(screen, "smi%")
                   Assert.Equal(2, Ui.Cells(screen, "PersonIdColumn").Count)
                   ' The shell menu item toggles the flag, and the grid follows without a new
                   ' search. Turned on, it shows members 1011 to 1014, and turned off again it
                   ' goes back to 1011 and 1012.
                   shell.mnuShowOverAgeAndDeceased.PerformClick()
                   Assert.Equal({"1011", "1012", "1013", "1014"}, Ui.Cells(screen, "PersonIdColumn"))
                   shell.mnuShowOverAgeAndDeceased.PerformClick()
                   Assert.Equal({"1011", "1012"}, Ui.Cells(screen, "PersonIdColumn"))
               End Sub)
    End Sub

    <Fact>
    Public Sub HeaderClicksSortAndReverse()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Dim grid As DataGridView = Ui.Field(Of DataGridView)(screen, "grdAdvancedSearch")
                   Ui.Search(screen, "S%")
                   ' The order shown after the "S%" search is captured first, so each header click
                   ' can be compared with it.
                   Dim ids As List(Of Integer) = Ui.Cells(screen, "PersonIdColumn").Select(Function(x) CInt(x)).ToList()
                   ' Row index -1 marks a header click. OnColumnHeaderMouseClick is protected, so
                   ' it is reached through reflection. The first click sorts ascending and the
                   ' second reverses the order.
                   Dim header As New DataGridViewCellMouseEventArgs(grid.Columns("PersonIdColumn").Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Dim onHeaderClick = GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                   onHeaderClick.Invoke(grid, New Object() {header})
                   Assert.Equal(ids.OrderBy(Function(x) x), Ui.Cells(screen, "PersonIdColumn").Select(Function(x) CInt(x)))
                   onHeaderClick.Invoke(grid, New Object() {header})
                   Assert.Equal(ids.OrderByDescending(Function(x) x), Ui.Cells(screen, "PersonIdColumn").Select(Function(x) CInt(x)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesCriteriaGridAndMessages()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Dim birthDate = Ui.Field(Of TALMEBEX.Infrastructure.Control.WICDateTimePicker)(screen, "dtmBirthDate")
                   birthDate.NullableValue = New Date(2020, 1, 1)
                   ' The same pattern is searched with a birth date and then without one. After
                   ' the second search at least one message is shown, which Clear must then empty.
                   Ui.Search(screen, "S%")
                   birthDate.NullableValue = Nothing
                   Ui.Search(screen, "S%")
                   Assert.NotEmpty(Ui.Messages(shell))
                   birthDate.NullableValue = New Date(2020, 1, 1)
                   ' Clear resets the last name, the nullable birth date, the grid and the message
                   ' list. Once cleared, the picker's plain Value falls back to Date.MinValue.
                   Ui.Click(Ui.Field(Of Button)(screen, "btnClear"))
                   Assert.Equal("", Ui.Field(Of TextBox)(screen, "txtLastName").Text)
                   Assert.False(birthDate.NullableValue.HasValue)
                   Assert.Equal(Date.MinValue, birthDate.Value)
                   Assert.Empty(Ui.Cells(screen, "PersonIdColumn"))
                   Assert.Empty(Ui.Messages(shell))
               End Sub)
    End Sub

End Class
