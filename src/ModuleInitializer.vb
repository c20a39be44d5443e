' Loads the module by adding a child work item controlled by ModuleController under the injected
' root work item, then running that controller so its translators and workspace are registered.
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.ObjectBuilder
Imports TALMEBEX.Infrastructure.Interface

'registers a module controller listed below:
Public Class ModuleInitializer
    Inherits ModuleInit

    Dim _rootWorkItem As WorkItem

    <InjectionConstructor()> _
    Public Sub New( _
        <ServiceDependency()> ByVal rootWorkItem As WorkItem)
        ' rootWorkItem service dependency '
        _rootWorkItem = rootWorkItem
    End Sub


    Public Overrides Sub Load()
        MyBase.Load()

        _rootWorkItem.WorkItems.AddNew(Of ControlledWorkItem(Of ModuleController))().Controller.Run()
    End Sub

End Class
