' The infrastructure that every module builds on: controllers, presenters, event arguments,
' access levels, the entity translator contract and the bindable list.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports Microsoft.Practices.ObjectBuilder

Namespace Infrastructure.Interface

    ''' <summary>Runs a module's work item and shows its views.</summary>
    Public MustInherit Class WorkItemController
        <ServiceDependency()> _
        Public Property WorkItem As WorkItem

        Public Overridable Sub Run()
        End Sub

        ''' <summary>Builds the view through the work item and shows it in the named workspace.</summary>
        Protected Function ShowViewInWorkspace(Of TView)(ByVal workspaceName As String) As TView
            Dim view As TView = WorkItem.SmartParts.AddNew(Of TView)()
            WorkItem.Workspaces(workspaceName).Show(view)
            Return view
        End Function
    End Class

    ''' <summary>A child work item that builds its controller.</summary>
    Public Class ControlledWorkItem(Of TController)
        Inherits WorkItem

        <CreateNew()> _
        Public Property Controller As TController
    End Class

    Public MustInherit Class Presenter(Of TView)
        Implements IDisposable

        Public Property View As TView

        <ServiceDependency()> _
        Public Property WorkItem As WorkItem

        Public Overridable Sub OnViewReady()
        End Sub

        ''' <summary>Closes the view in whichever workspace shows it.</summary>
        Public Sub CloseView()
            For Each workspace As IWorkspace In WorkItem.Workspaces.All()
                workspace.Close(View)
            Next
        End Sub

        ''' <summary>Takes the presenter out of its work item, which ends its event subscriptions.</summary>
        Public Overridable Sub Dispose() Implements IDisposable.Dispose
            WorkItem.Items.Remove(Me)
        End Sub
    End Class

    Public Class EventArgs(Of T)
        Inherits System.EventArgs

        Public ReadOnly Property Data As T

        Public Sub New(ByVal data As T)
            Me.Data = data
        End Sub
    End Class

    Public Class EventArgs(Of T1, T2)
        Inherits System.EventArgs

        Public ReadOnly Property Data1 As T1
        Public ReadOnly Property Data2 As T2

        Public Sub New(ByVal data1 As T1, ByVal data2 As T2)
            Me.Data1 = data1
            Me.Data2 = data2
        End Sub
    End Class

    Public Enum Level
        None
        View
        Update
    End Enum

    ''' <summary>A user's access to one task at one agency and clinic.</summary>
    Public Interface IUnitAccess
        ReadOnly Property UpdateLevel As Level
    End Interface

End Namespace

Namespace Infrastructure.Interface.Services

    ''' <summary>Turns one kind of entity into another.</summary>
    Public Interface IEntityTranslator
        Function CanTranslate(ByVal targetType As Type, ByVal sourceType As Type) As Boolean
        Function Translate(ByVal service As IEntityTranslatorService, ByVal targetType As Type, ByVal source As Object) As Object
    End Interface

    Public Interface IEntityTranslatorService
        Sub RegisterEntityTranslator(ByVal translator As IEntityTranslator)
        Function Translate(Of T)(ByVal source As Object) As T
    End Interface

End Namespace

Namespace Infrastructure.Interface.BusinessEntities

    ''' <summary>A list that grids and binding sources bind to, with look-ups by property values.</summary>
    Public Class ClientList(Of T)
        Inherits BindingList(Of T)

        ''' <summary>
        ''' Empties target and fills it with the items whose property named by each key matches the
        ''' value: strings case-insensitively with % matching any run of characters, other values
        ''' by value.
        ''' </summary>
        Public Sub FindIntheList(ByVal criteria As Hashtable, ByVal target As ClientList(Of T))
            Dim found As List(Of T) = Me.Where(Function(item) Matches(item, criteria)).ToList()
            target.Clear()
            For Each item As T In found
                target.Add(item)
            Next
        End Sub

        Public Function FindFirstInTheList(ByVal criteria As Hashtable) As T
            Return Me.FirstOrDefault(Function(item) Matches(item, criteria))
        End Function

        Private Shared Function Matches(ByVal item As T, ByVal criteria As Hashtable) As Boolean
            For Each entry As DictionaryEntry In criteria
                Dim value As Object = GetType(T).GetProperty(CStr(entry.Key)).GetValue(item, Nothing)
                If TypeOf entry.Value Is String Then
                    Dim pattern As String = "^" & String.Join(".*", CStr(entry.Value).Split("%"c).Select(Function(part) Regex.Escape(part))) & "$"
                    If value Is Nothing OrElse Not Regex.IsMatch(value.ToString(), pattern, RegexOptions.IgnoreCase) Then Return False
                ElseIf Not Object.Equals(value, entry.Value) Then
                    Return False
                End If
            Next
            Return True
        End Function
    End Class

End Namespace
