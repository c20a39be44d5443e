Imports System.Windows.Forms
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface
Imports TALMEBEX.Infrastructure.Layout
Imports Microsoft.Practices.ObjectBuilder
Public Class StateWideSketchPopupView
	Inherits BaseClass_Simple_Popup
    Implements IStateWidePopup


#Region " Instance Variables "

    ''' <summary>
    ''' Stays Nothing until the Presenter property is injected; OnLoad, BindData and the Close
    ''' handler dereference it without a check.
    ''' </summary>
    Private _presenter As StateWidePopupPresenter = Nothing
    Private _familyId As Integer

#End Region

#Region " Constructor Method "

    ' Method to initialize the class
    Public Sub New()

        ' Inform the Infrastructure that the window is not top level (not MDI)
        MyBase.TopLevel = False

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Properties "

    Public Property FamilyId() As Integer
        Get
            Return _familyId
        End Get
        Set(ByVal Value As Integer)
            _familyId = Value
        End Set
    End Property

#End Region

#Region " Presenter Properties "

    ' Define Presenter property
    <CreateNew()> _
    Public WriteOnly Property Presenter() As StateWidePopupPresenter
        Set(ByVal value As StateWidePopupPresenter)
            _presenter = value

            ' Give a reference of this view instance to the presenter.
            ' This will allow the presenter to access the view 
            ' through an abstract interface (good decoupling).
            _presenter.View = Me
        End Set
    End Property

#End Region

#Region "Overridden Methods"

    ' Method overrides
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        ' Tell the presenter that the view is ready
        Me._presenter.OnViewReady()

        MyBase.OnLoad(e)

    End Sub

#End Region

#Region " IStateWidePopup Implementation "

    ' Bind the data into the controls.
    Public Sub BindData() Implements IStateWidePopup.BindData

        Me.bsStatewideSearch.DataSource = Me._presenter.data.StateWideFilteredList
        showData()
    End Sub

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me._presenter.OnCloseView()
    End Sub

    Private Sub showData()
        ' The card number stays only when the delivery method is exactly "FI" (case-sensitive);
        ' any other value, including "EBT", hides it. The binding is cleared, not just the text,
        ' so later binding updates cannot refill the label.
        If ((Not _presenter.FoodDeliveryMethod.Equals("FI")) Or _presenter.FoodDeliveryMethod.Equals("EBT")) Then
            Me.lblCardNo.DataBindings.Clear()
            Me.lblCardNo.Text = String.Empty
        End If

        ' The trailing " :" matches the fixed captions such as "Family Id :".
        Me.lblEndorserText.Text = Me._presenter.HeadofHouseholdLabelToUse + " :"
    End Sub

End Class
