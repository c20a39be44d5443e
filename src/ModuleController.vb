Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports TALMEBEX.Infrastructure.Interface


'Controls the Module
Public Class ModuleController
    Inherits WorkItemController

    ''' <summary>
    ''' Translators are registered first so the presenter's Translate call can find them for any
    ''' search. AddViews adds the window workspace of the statewide popup; the other steps are empty.
    ''' </summary>
    Public Overrides Sub Run()

        RegisterEntityTranslators()
        AddServices()
        ExtendMenu()
        ExtendToolStrip()
        AddViews()
    End Sub
    'Add the Services to the Work Item here
    Private Sub AddServices()
    End Sub
    'Add Menu items to Application
    Private Sub ExtendMenu()


    End Sub
    'Add Items to te ToolStrip
    Private Sub ExtendToolStrip()
    End Sub

    'Add Views/Work Spaces to the Work Item here
    Private Sub AddViews()
        WorkItem.Workspaces.Add(New WinForms.WindowWorkspace(), "StateWidePopupWorkspace")
    End Sub
    <EventSubscription("nodeClinicServicesSearchAdvanced", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnShowAdvancedSearch(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The view is shown in MainWorkspace and then removed from this work item's
            ' SmartParts.
            Dim ui As AdvancedSearch = ShowViewInWorkspace(Of AdvancedSearch)("MainWorkspace")

            WorkItem.SmartParts.Remove(ui)
        Catch ex As Exception
            ' Any failure is rethrown as ArgumentException with only the message. The original
            ' exception type and stack trace are not kept.
            Throw (New ArgumentException(ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Opens the statewide sketch popup on the chosen family, with the search presenter's results.
    ''' </summary>
    <EventSubscription("StateWideSketchPopUp", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnStateWideSketchPopUp(ByVal sender As Object, ByVal e As Infrastructure.Interface.EventArgs(Of Integer, Boolean))
        WorkItem.State("FamilyId") = e.Data1
        Dim presenter As StateWidePopupPresenter = WorkItem.Items.AddNew(Of StateWidePopupPresenter)()
        presenter.data = CType(sender, AdvancedSearchViewPresenter).data
        Dim view As New StateWideSketchPopupView
        view.Presenter = presenter
        WorkItem.Workspaces("StateWidePopupWorkspace").Show(view)
    End Sub
    Private Sub RegisterEntityTranslators()
        ' set up the translator service by registering translators
        Dim translator As Infrastructure.Interface.Services.IEntityTranslatorService = _
            Me.WorkItem.Services.Get(Of Infrastructure.Interface.Services.IEntityTranslatorService)(True)
        ' Bindvalues relies on these two translators to turn the search dataset into result
        ' entities.
        translator.RegisterEntityTranslator(New EntityTranslators.FamilySearchNonSimpleDatasetTranslator)
        translator.RegisterEntityTranslator(New EntityTranslators.FamilySearchResultTranslator)

    End Sub
End Class
