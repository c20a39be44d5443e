Imports Microsoft.Practices.CompositeUI
Imports Shell
Imports TALMEBEX.ClinicServices.AdvancedSearch
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Infrastructure.Library

Public Class ModuleTests

    <Fact>
    Public Sub LoadRegistersTheTranslatorsAndTheSubscription()
        Ui.Run(Sub()
                   Dim root As New WorkItem()
                   Dim translator As New EntityTranslatorService()
                   root.Services.Add(Of IEntityTranslatorService)(translator)
                   Dim server = New ClinicServer.ClinicProxyStandIn().AdvancedSearch(Nothing, Nothing, False, False, Nothing, "smi%", Nothing, Nothing, Nothing, Nothing, Nothing)
                   Assert.Throws(Of InvalidOperationException)(Sub() translator.Translate(Of cFamilySearchNonSimpleDatasetEntity)(server))

                   root.Items.AddNew(Of ModuleInitializer)().Load()
                   Dim results = translator.Translate(Of cFamilySearchNonSimpleDatasetEntity)(server).cFamilySearchResultList
                   Assert.Equal({1011, 1012, 1013, 1014}, results.Select(Function(r) r.FFMemberID.Value))
                   Assert.Equal("BW", results(0).Part_TypeCd)
                   Assert.Equal(4, results(0).ResultCount)

                   ' The topic reaches the controller, which cannot build the screen without the
                   ' shell's services.
                   Dim shell As ShellForm = root.Items.AddNew(Of ShellForm)()
                   Assert.Throws(Of ArgumentException)(Sub() shell.AdvancedSearchClick(Nothing, EventArgs.Empty))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheScreenPreparesPresenterThenView()
        Ui.Run(Sub()
                   Dim shell As ShellForm = Nothing
                   ' OpenScreen starts the shell through Program.Start and hands it back through
                   ' the ByRef argument, so the test can close it afterwards.
                   Dim screen As AdvancedSearch = Ui.OpenScreen(shell)
                   Dim presenter As AdvancedSearchViewPresenter = Ui.Field(Of AdvancedSearchViewPresenter)(screen, "_presenter")
                   Ui.Search(screen, "smi%")
                   ' Closing the shell has to tear the screen down. The asserts read through
                   ' reflection that the screen's binding source and its extBase field are both
                   ' Nothing, and that the presenter has left its work item's items.
                   shell.Close()
                   Assert.Null(Ui.Field(Of BindingSource)(screen, "bsAdvancedSearch"))
                   Assert.Null(Ui.Field(Of Object)(screen, "extBase"))
                   Assert.False(presenter.WorkItem.Items.Contains(presenter))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClientListMatchesByPropertyValues()
        ' Three rows are used: Smith and Stone share agency 1, and Smyth has agency 2. The target
        ' starts out holding Smyth. After the first find it holds exactly members 1 and 2, not 2,
        ' 1, 2, which shows FindIntheList replaces the target's contents rather than adding to
        ' them.
        Dim list As New ClientList(Of cFamilySearchResult)
        list.Add(New cFamilySearchResult With {.LastName = "Smith", .FFLocalAgencyID = 1, .FFMemberID = 1})
        list.Add(New cFamilySearchResult With {.LastName = "Smyth", .FFLocalAgencyID = 2, .FFMemberID = 2})
        list.Add(New cFamilySearchResult With {.LastName = "Stone", .FFLocalAgencyID = 1, .FFMemberID = 3})
        Dim target As New ClientList(Of cFamilySearchResult)
        target.Add(list(1))

        ' The upper-case "SM%" matches both mixed-case "Smith" and "Smyth", so the match ignores
        ' case. The % stands for any trailing text.
        list.FindIntheList(New Hashtable From {{"LastName", "SM%"}}, target)
        Assert.Equal({1, 2}, target.Select(Function(r) r.FFMemberID.Value))
        ' The keys must all match. "s%th" fits Smith and Smyth but not Stone, and of those only
        ' Smith has agency 1, which leaves member 1.
        list.FindIntheList(New Hashtable From {{"LastName", "s%th"}, {"FFLocalAgencyID", 1}}, target)
        Assert.Equal({1}, target.Select(Function(r) r.FFMemberID.Value))
        ' Without a %, "Smi" must equal the whole value. No row does, so the target ends up empty.
        list.FindIntheList(New Hashtable From {{"LastName", "Smi"}}, target)
        Assert.Empty(target)
        ' FindFirstInTheList returns the first matching row, or Nothing when no row matches, as
        ' member 4 shows.
        Assert.Equal(3, list.FindFirstInTheList(New Hashtable From {{"FFMemberID", 3}}).FFMemberID)
        Assert.Null(list.FindFirstInTheList(New Hashtable From {{"FFMemberID", 4}}))
    End Sub

End Class
