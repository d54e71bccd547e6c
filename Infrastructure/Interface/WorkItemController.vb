Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.SmartParts

Namespace Infrastructure.[Interface]
    ''' <summary>A module's controller: runs in its own work item and shows the module's views.</summary>
    Public Class WorkItemController
        <ServiceDependency()> Public Property WorkItem As WorkItem

        Public Overridable Sub Run()
        End Sub

        Protected Function ShowViewInWorkspace(Of TView)(ByVal workspaceName As String) As TView
            Return ShowViewInWorkspace(Of TView)(Nothing, workspaceName)
        End Function

        ''' <summary>Builds the view in this controller's work item and shows it in the named workspace.</summary>
        Protected Function ShowViewInWorkspace(Of TView)(ByVal info As WindowSmartPartInfo, ByVal workspaceName As String) As TView
            Dim view As TView = WorkItem.SmartParts.AddNew(Of TView)()
            WorkItem.Workspaces(workspaceName).Show(view, info)
            Return view
        End Function
    End Class
End Namespace
