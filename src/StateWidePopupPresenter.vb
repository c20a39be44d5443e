' Presenter for a popup that shows every search result belonging to one family. When the view is
' ready and the work item state holds a FamilyId, it refills StateWideFilteredList from the
' matching entries of FilteredList and asks the view to rebind. The data entity must be set before
' then. Closing disposes the view, if it can be disposed, and then the presenter itself.
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface
Imports TALMEBEX.ClinicProxyService
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities
Imports Microsoft.Practices.CompositeUI
Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.SystemParameterController.Interface.Services
Imports TALMEBEX.CodeController.Interface.Services

Public Class StateWidePopupPresenter
    Inherits Infrastructure.Interface.Presenter(Of IStateWidePopup)
    Private ReadOnly _advancedSearchService As IClinicProxyService
    Private ReadOnly _translator As IEntityTranslatorService
    Private _advancedSearchEntity As cFamilySearchNonSimpleDatasetEntity
    Private _systemParmService As ISystemParameterService
    Private _codeService As ICodeService


    Public Sub New(<ServiceDependency()> ByVal advancedSearchService As IClinicProxyService, <ServiceDependency()> ByVal translator As IEntityTranslatorService)
        _translator = translator
        _advancedSearchService = advancedSearchService

    End Sub

    ''' <summary>
    ''' Setter injection; both parameter-reading properties below fail until this has been set.
    ''' </summary>
    <ServiceDependency()> _
    Public WriteOnly Property SystemParmService() As ISystemParameterService
        Set(ByVal value As ISystemParameterService)
            _systemParmService = value
        End Set
    End Property

    <ServiceDependency()> _
    Public WriteOnly Property CodeService() As ICodeService
        Set(ByVal value As ICodeService)
            _codeService = value
        End Set
    End Property


    ''' <summary>
    ''' Search results shared with the view; the caller sets them before OnViewReady.
    ''' </summary>
    Public Property data() As cFamilySearchNonSimpleDatasetEntity
        Get
            Return _advancedSearchEntity
        End Get
        Set(ByVal value As cFamilySearchNonSimpleDatasetEntity)
            _advancedSearchEntity = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the parameter anew on every get; nothing is cached.
    ''' </summary>
    Public ReadOnly Property FoodDeliveryMethod() As String
        Get
            Return _systemParmService.GetSystemParameter("System.FoodBenefitDeliveryMethod").CharacterValue
        End Get
    End Property

    Public ReadOnly Property HeadofHouseholdLabelToUse() As String
        Get

            Return _systemParmService.GetSystemParameter("ClinicServices.HeadofHouseholdLabelToUse").CharacterValue
        End Get
    End Property

    Public Overrides Sub OnViewReady()
        MyBase.OnViewReady()

        If WorkItem.State("FamilyId") IsNot Nothing Then
            ' Cleared first so that a repeated call does not duplicate entries.
            data.StateWideFilteredList.Clear()

            Dim familyId As Integer

            ' The state value is converted with CType, which throws if it cannot become an
            ' Integer.
            familyId = CType(WorkItem.State("FamilyId"), Integer)

            For Each entity As cFamilySearchResult In data.FilteredList

                ' Example: with FamilyId 12 and results whose ids are 12, 7 and 12, two entries
                ' are added.
                If entity.FFFamilyID = familyId Then
                    data.StateWideFilteredList.Add(entity)
                End If
            Next

            View.BindData()

        End If
    End Sub



    Public Sub OnCloseView()
        MyBase.CloseView()

        If TypeOf View Is IDisposable Then
            CType(View, IDisposable).Dispose()
        End If

        ' The presenter is disposed last, so it must not be used after this call.
        Me.Dispose()
    End Sub

    Private Sub CloseMyView(ByVal e As Infrastructure.Interface.EventArgs(Of Boolean))
        ' A False payload is ignored and the view stays open.
        If e.Data Then

            OnCloseView()
        End If
    End Sub


End Class
