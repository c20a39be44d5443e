Imports Shell
Imports TALMEBEX.ClinicServices.AdvancedSearch
Imports TALMEBEX.LAClinicCountiesController.Interface.BusinessEntities

Public Class OpenScreenTests

    <Fact>
    Public Sub AdvancedSearchOpensInMainWorkspaceFilled()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Dim agencies = Ui.Field(Of ComboBox)(screen, "cboLocalAgency")
                   Dim clinics = Ui.Field(Of ComboBox)(screen, "cboClinic")
                   Assert.True(screen.Visible)
                   Assert.Equal(String.Empty, agencies.GetItemText(agencies.Items(0)))
                   Assert.True(agencies.Items.Count >= 3)
                   Assert.False(clinics.Enabled)
                   Assert.True(Ui.Field(Of CheckBox)(screen, "chkShowAllFamily").Checked)

                   ' Choosing agency 1 fills the clinic list from that agency's cClinicListList
                   ' after an empty first item, so n clinics give n + 1 items shown by
                   ' Clinicnumberinstring. DoEvents lets the selection handlers run first.
                   agencies.SelectedIndex = 1
                   Application.DoEvents()
                   Assert.True(clinics.Enabled)
                   Dim agency = CType(agencies.SelectedItem, cLocalAgency)
                   Assert.Equal(agency.cClinicListList.Count + 1, clinics.Items.Count)
                   Assert.Equal(String.Empty, clinics.GetItemText(clinics.Items(0)))
                   Assert.Equal(agency.cClinicListList(0).Clinicnumberinstring, clinics.GetItemText(clinics.Items(1)))

                   ' Going back to the empty agency disables the clinic list again.
                   agencies.SelectedIndex = 0
                   Application.DoEvents()
                   Assert.False(clinics.Enabled)
               End Sub)
    End Sub

End Class
