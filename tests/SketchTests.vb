Imports Shell
Imports TALMEBEX.ClinicServices.AdvancedSearch

Public Class SketchTests

    <Fact>
    Public Sub StatewideSketchOpensThePopupOnTheChosenFamily()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   ' Checking chkPartSketch retitles the results label. A click on a person ID
                   ' cell then opens StateWideSketchPopupView rather than the family.
                   Ui.Field(Of CheckBox)(screen, "chkPartSketch").Checked = True
                   Assert.Equal("Search Results (Statewide Sketch)", Ui.Field(Of Label)(screen, "lblSearchResults").Text)
                   Ui.Search(screen, "S%")
                   Dim row As Integer = Ui.Cells(screen, "PersonIdColumn").IndexOf("1021")
                   Ui.ClickCell(Ui.Field(Of DataGridView)(screen, "grdAdvancedSearch"), "PersonIdColumn", row)

                   ' OpenForm also looks inside other windows, so it finds the popup wherever it
                   ' is shown.
                   Dim popup As StateWideSketchPopupView = Ui.OpenForm(Of StateWideSketchPopupView)()
                   Assert.True(popup.Visible)
                   ' Only family 102's rows, with the sketch fields of the current one.
                   Dim rows = Ui.Field(Of BindingSource)(popup, "bsStatewideSearch")
                   Assert.Equal(2, rows.Count)
                   Assert.Equal("102", Ui.Field(Of Label)(popup, "lblfamilyId").Text)
                   ' With the delivery method at its usual "FI", the card number and certification
                   ' end date are filled in.
                   Assert.NotEqual("", Ui.Field(Of Label)(popup, "lblCertEndDate").Text)
                   Assert.NotEqual("", Ui.Field(Of Label)(popup, "lblCardNo").Text)
                   Assert.Equal("Endorser :", Ui.Field(Of Label)(popup, "lblEndorserText").Text)

                   ' The Close button disposes the popup, after which OpenForm finds none open.
                   Ui.Click(Ui.Field(Of Button)(popup, "btnClose"))
                   Assert.True(popup.IsDisposed)
                   Assert.Null(Ui.OpenForm(Of StateWideSketchPopupView)())
               End Sub)
    End Sub

    <Fact>
    Public Sub FamilyWithoutBenefitFamilyOpensThePopupAndHidesTheCardUnlessFI()
        ' The shared delivery-method parameter is set to "EBT" before the UI runs. The Finally
        ' restores "FI" because SharedData outlives every test.
        Dim parameter As DataRow = ClinicServer.ClinicServerData.SharedData.Tables("Parameter").Select("Name = 'System.FoodBenefitDeliveryMethod'")(0)
        parameter("CharacterValue") = "EBT"
        Try
            Ui.Run(Sub()
                       Dim shell As ShellForm = Nothing
                       Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                       Ui.Search(screen, "Silva")
                       ' A family ID click on the Silva family opens the sketch popup for family
                       ' 105. With "EBT" set, its card number is left blank.
                       Ui.ClickCell(Ui.Field(Of DataGridView)(screen, "grdAdvancedSearch"), "FamilyIdColumn", 0)
                       Dim popup As StateWideSketchPopupView = Ui.OpenForm(Of StateWideSketchPopupView)()
                       Assert.Equal("105", Ui.Field(Of Label)(popup, "lblfamilyId").Text)
                       Assert.Equal("", Ui.Field(Of Label)(popup, "lblCardNo").Text)
                   End Sub)
        Finally
            parameter("CharacterValue") = "FI"
        End Try
    End Sub

End Class
