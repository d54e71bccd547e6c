' Loads the error-log module: the shell injects its root work item, and Load adds a child work
' item controlled by ModuleController and starts it with Run.
Imports Microsoft.Practices.ObjectBuilder
Imports Microsoft.Practices.CompositeUI
Imports TALMEBEX.SystemWide.ErrorLogs.Interface
Imports TALMEBEX.SystemWide.ErrorLogs.Constants
Imports TALMEBEX.Infrastructure.Interface


Public Class ModuleInitializer
    Inherits ModuleInit

    <InjectionConstructor()> _
    Public Sub New(<ServiceDependency()> ByVal rootWorkItem As WorkItem)
        MyBase.New()
        m_rootWorkItem = rootWorkItem
    End Sub

    Private m_rootWorkItem As WorkItem
    Public Overrides Sub Load()
        MyBase.Load()
        ' Each Load call adds a new child work item under the root.
        Dim controlledWorkItem As ControlledWorkItem(Of ModuleController) = m_rootWorkItem.WorkItems.AddNew(Of ControlledWorkItem(Of ModuleController))()
        controlledWorkItem.Controller.Run()
    End Sub

End Class
