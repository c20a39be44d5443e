' Stand-in for the Composite UI Application Block library: the attributes that mark what the
' work item builds and wires, and the module base class.
Namespace Microsoft.Practices.ObjectBuilder

    ''' <summary>Marks the constructor that the work item uses to build the class.</summary>
    <AttributeUsage(AttributeTargets.Constructor)> _
    Public Class InjectionConstructorAttribute
        Inherits Attribute
    End Class

    ''' <summary>Marks a property that gets a new object built by the same work item.</summary>
    <AttributeUsage(AttributeTargets.Property)> _
    Public Class CreateNewAttribute
        Inherits Attribute
    End Class

End Namespace

Namespace Microsoft.Practices.CompositeUI

    ''' <summary>Marks a parameter or property that gets a service of the work item.</summary>
    <AttributeUsage(AttributeTargets.Parameter Or AttributeTargets.Property)> _
    Public Class ServiceDependencyAttribute
        Inherits Attribute
    End Class

    ''' <summary>Base of a module's initializer, which the host calls to load the module.</summary>
    Public Class ModuleInit
        Public Overridable Sub Load()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Practices.CompositeUI.SmartParts

    ''' <summary>Marks a view that is shown in a workspace.</summary>
    <AttributeUsage(AttributeTargets.Class)> _
    Public Class SmartPartAttribute
        Inherits Attribute
    End Class

End Namespace

Namespace Microsoft.Practices.CompositeUI.EventBroker

    Public Enum PublicationScope
        [Global]
    End Enum

    Public Enum ThreadOption
        Publisher
        UserInterface
    End Enum

    ''' <summary>Makes an event fire the named topic.</summary>
    <AttributeUsage(AttributeTargets.Event)> _
    Public Class EventPublicationAttribute
        Inherits Attribute

        Public ReadOnly Topic As String
        Public ReadOnly Scope As PublicationScope

        Public Sub New(ByVal topic As String, ByVal scope As PublicationScope)
            Me.Topic = topic
            Me.Scope = scope
        End Sub
    End Class

    ''' <summary>Makes a method handle the named topic.</summary>
    <AttributeUsage(AttributeTargets.Method)> _
    Public Class EventSubscriptionAttribute
        Inherits Attribute

        Public ReadOnly Topic As String
        Public Thread As ThreadOption = ThreadOption.Publisher

        Public Sub New(ByVal topic As String)
            Me.Topic = topic
        End Sub
    End Class

End Namespace
