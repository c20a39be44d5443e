' Stand-in for the Composite UI Application Block library: the work item, which holds services,
' objects, views, child work items, workspaces and state, builds objects with their dependencies,
' and connects their events through the event broker.
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports Microsoft.Practices.ObjectBuilder

Namespace Microsoft.Practices.CompositeUI

    Public Class WorkItem
        Private _parent As WorkItem
        Private _broker As New EventBrokerService()
        Private ReadOnly _services As New ServiceCollection(Me)
        Private ReadOnly _items As New ManagedObjectCollection(Me)
        Private ReadOnly _smartParts As New ManagedObjectCollection(Me)
        Private ReadOnly _workItems As New ManagedObjectCollection(Me)
        Private ReadOnly _workspaces As New WorkspaceCollection(Me)
        Private ReadOnly _state As New State()

        Public ReadOnly Property Parent() As WorkItem
            Get
                Return _parent
            End Get
        End Property

        Public ReadOnly Property Services() As ServiceCollection
            Get
                Return _services
            End Get
        End Property

        Public ReadOnly Property Items() As ManagedObjectCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property SmartParts() As ManagedObjectCollection
            Get
                Return _smartParts
            End Get
        End Property

        Public ReadOnly Property WorkItems() As ManagedObjectCollection
            Get
                Return _workItems
            End Get
        End Property

        Public ReadOnly Property Workspaces() As WorkspaceCollection
            Get
                Return _workspaces
            End Get
        End Property

        Public ReadOnly Property State() As State
            Get
                Return _state
            End Get
        End Property

        Friend ReadOnly Property Broker() As EventBrokerService
            Get
                Return _broker
            End Get
        End Property

        ''' <summary>
        ''' Builds an object: the InjectionConstructor (or the only public constructor) with its
        ''' dependencies, then ServiceDependency and CreateNew properties, then its events.
        ''' </summary>
        Friend Function Build(ByVal type As Type) As Object
            Dim ctors() As ConstructorInfo = type.GetConstructors()
            Dim ctor As ConstructorInfo = Array.Find(ctors, Function(c) c.IsDefined(GetType(InjectionConstructorAttribute), False))
            If ctor Is Nothing Then ctor = ctors(0)
            Dim args As New List(Of Object)
            For Each p As ParameterInfo In ctor.GetParameters()
                args.Add(Dependency(p.ParameterType))
            Next
            Dim instance As Object = ctor.Invoke(args.ToArray())
            If TypeOf instance Is WorkItem Then
                Dim child As WorkItem = CType(instance, WorkItem)
                child._parent = Me
                child._broker = _broker
                child.BuildUp(child)
            Else
                BuildUp(instance)
            End If
            Return instance
        End Function

        Private Sub BuildUp(ByVal instance As Object)
            For Each p As PropertyInfo In instance.GetType().GetProperties()
                If p.IsDefined(GetType(ServiceDependencyAttribute), True) Then
                    p.SetValue(instance, Dependency(p.PropertyType), Nothing)
                ElseIf p.IsDefined(GetType(CreateNewAttribute), True) Then
                    p.SetValue(instance, Items.AddNew(p.PropertyType), Nothing)
                End If
            Next
            _broker.Register(instance)
        End Sub

        Private Function Dependency(ByVal type As Type) As Object
            If type.IsAssignableFrom(GetType(WorkItem)) OrElse type.IsInstanceOfType(Me) Then Return Me
            Return Services.Get(type, True)
        End Function

        Friend Sub TearDown(ByVal instance As Object)
            _broker.Unregister(instance)
        End Sub
    End Class

    ''' <summary>The objects a work item builds or holds; they stay wired to the event broker.</summary>
    Public Class ManagedObjectCollection
        Private ReadOnly _owner As WorkItem
        Private ReadOnly _list As New List(Of Object)

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Function AddNew(Of T)() As T
            Return CType(AddNew(GetType(T)), T)
        End Function

        Friend Function AddNew(ByVal type As Type) As Object
            Dim instance As Object = _owner.Build(type)
            _list.Add(instance)
            Return instance
        End Function

        ''' <summary>Holds an object built elsewhere and connects its events.</summary>
        Public Sub Add(ByVal instance As Object)
            _list.Add(instance)
            ' Add only connects the object's events, so the ServiceDependency and CreateNew
            ' properties of an object added here are not set. In the Composite UI Application
            ' Block, Add also builds up the object.
            _owner.Broker.Register(instance)
        End Sub

        Public Sub Remove(ByVal instance As Object)
            If _list.Remove(instance) Then _owner.TearDown(instance)
        End Sub

        Public Function Contains(ByVal instance As Object) As Boolean
            Return _list.Contains(instance)
        End Function
    End Class

    Public Class ServiceCollection
        Private ReadOnly _owner As WorkItem
        Private ReadOnly _services As New Dictionary(Of Type, Object)

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Sub Add(Of TService)(ByVal service As TService)
            ' A second service of the same type replaces the first here. The Composite UI
            ' Application Block throws an ArgumentException when the type is already registered in
            ' the work item.
            _services(GetType(TService)) = service
        End Sub

        Public Function [Get](Of TService)() As TService
            Return CType([Get](GetType(TService), False), TService)
        End Function

        Public Function [Get](Of TService)(ByVal ensureExists As Boolean) As TService
            Return CType([Get](GetType(TService), ensureExists), TService)
        End Function

        ''' <summary>Looks the service up here, then in the parent work items.</summary>
        Public Function [Get](ByVal serviceType As Type, ByVal ensureExists As Boolean) As Object
            Dim item As WorkItem = _owner
            While item IsNot Nothing
                If item.Services._services.ContainsKey(serviceType) Then Return item.Services._services(serviceType)
                item = item.Parent
            End While
            ' This stub throws an InvalidOperationException where the Composite UI Application
            ' Block throws a ServiceMissingException, so only a handler for the former catches it
            ' here.
            If ensureExists Then Throw New InvalidOperationException("Service " & serviceType.FullName & " is not available.")
            Return Nothing
        End Function
    End Class

    Public Class WorkspaceCollection
        Private ReadOnly _owner As WorkItem
        Private ReadOnly _workspaces As New Dictionary(Of String, IWorkspace)

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Sub Add(ByVal workspace As IWorkspace, ByVal name As String)
            _workspaces(name) = workspace
        End Sub

        ''' <summary>The named workspace, found here or in the parent work items; Nothing when absent.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As IWorkspace
            Get
                If _workspaces.ContainsKey(name) Then Return _workspaces(name)
                If _owner.Parent Is Nothing Then Return Nothing
                Return _owner.Parent.Workspaces(name)
            End Get
        End Property

        ''' <summary>The workspaces of this work item and its parents.</summary>
        Public Function All() As List(Of IWorkspace)
            Dim result As New List(Of IWorkspace)(_workspaces.Values)
            If _owner.Parent IsNot Nothing Then result.AddRange(_owner.Parent.Workspaces.All())
            Return result
        End Function
    End Class

    Public Class State
        Private ReadOnly _values As New Dictionary(Of String, Object)

        Default Public Property Item(ByVal key As String) As Object
            Get
                If _values.ContainsKey(key) Then Return _values(key)
                Return Nothing
            End Get
            Set(ByVal value As Object)
                _values(key) = value
            End Set
        End Property
    End Class

End Namespace
