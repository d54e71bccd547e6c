' Stands in for the Composite UI Application Block's work items: a small replacement written from
' what this program calls, not the library itself.
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports Microsoft.Practices.ObjectBuilder

Namespace Microsoft.Practices.CompositeUI

    ''' <summary>
    ''' Marks a constructor parameter or property that the builder fills from the work item's services;
    ''' one of type WorkItem gets the work item that builds the object.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Parameter Or AttributeTargets.Property)>
    Public Class ServiceDependencyAttribute
        Inherits Attribute
    End Class

    ''' <summary>
    ''' Holds services, state, built objects, child work items and workspaces. Services and workspaces
    ''' are looked up through the parent work items; all work items of one tree share one event broker.
    ''' </summary>
    Public Class WorkItem
        Private ReadOnly _broker As New Broker
        Private ReadOnly _state As New Dictionary(Of String, Object)

        Public Sub New()
            Services = New ServiceCollection(Me)
            Items = New ItemCollection(Me)
            SmartParts = New ItemCollection(Me)
            WorkItems = New WorkItemCollection(Me)
            Workspaces = New WorkspaceCollection(Me)
        End Sub

        Public ReadOnly Property Services As ServiceCollection
        Public ReadOnly Property Items As ItemCollection
        Public ReadOnly Property SmartParts As ItemCollection
        Public ReadOnly Property WorkItems As WorkItemCollection
        Public ReadOnly Property Workspaces As WorkspaceCollection

        ''' <summary>Nothing for a key that was never set.</summary>
        Public Property State(ByVal key As String) As Object
            Get
                SyncLock _state
                    Dim value As Object = Nothing
                    _state.TryGetValue(key, value)
                    Return value
                End SyncLock
            End Get
            Set(ByVal value As Object)
                SyncLock _state
                    _state(key) = value
                End SyncLock
            End Set
        End Property

        Friend Property Parent As WorkItem

        Friend ReadOnly Property Broker As Broker
            Get
                Return If(Parent Is Nothing, _broker, Parent.Broker)
            End Get
        End Property

        ''' <summary>Runs once the work item has its parent.</summary>
        Protected Friend Overridable Sub OnAdded()
        End Sub
    End Class

    ''' <summary>A work item that creates its controller in itself.</summary>
    Public Class ControlledWorkItem(Of TController)
        Inherits WorkItem

        Public ReadOnly Property Controller As TController

        Protected Friend Overrides Sub OnAdded()
            _Controller = Items.AddNew(Of TController)()
        End Sub
    End Class

    ''' <summary>A module's start; the host builds it in the root work item and calls Load.</summary>
    Public Class ModuleInit
        Public Overridable Sub Load()
        End Sub
    End Class

    Public Class ServiceCollection
        Private ReadOnly _owner As WorkItem
        Private ReadOnly _services As New Dictionary(Of Type, Object)

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Sub Add(Of TService)(ByVal service As TService)
            _services(GetType(TService)) = service
        End Sub

        Public Function [Get](Of TService)(ByVal ensureExists As Boolean) As TService
            Return CType([Get](GetType(TService), ensureExists), TService)
        End Function

        Friend Function [Get](ByVal serviceType As Type, ByVal ensureExists As Boolean) As Object
            Dim workItem As WorkItem = _owner
            Do While workItem IsNot Nothing
                Dim service As Object = Nothing
                If workItem.Services._services.TryGetValue(serviceType, service) Then Return service
                workItem = workItem.Parent
            Loop
            If ensureExists Then Throw New InvalidOperationException("The service " & serviceType.FullName & " is not available.")
            Return Nothing
        End Function
    End Class

    ''' <summary>Builds objects in a work item; removing one takes it off the event broker.</summary>
    Public Class ItemCollection
        Private ReadOnly _owner As WorkItem

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Function AddNew(Of TItem)() As TItem
            Return CType(AddNew(GetType(TItem)), TItem)
        End Function

        Friend Function AddNew(ByVal itemType As Type) As Object
            Return Builder.Build(itemType, _owner)
        End Function

        Public Sub Remove(ByVal item As Object)
            _owner.Broker.Unregister(item)
        End Sub
    End Class

    Public Class WorkItemCollection
        Private ReadOnly _owner As WorkItem

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Function AddNew(Of TWorkItem As {WorkItem, New})() As TWorkItem
            Dim child As New TWorkItem With {.Parent = _owner}
            child.OnAdded()
            Return child
        End Function
    End Class

    ''' <summary>Workspaces by name, looked up through the parent work items.</summary>
    Public Class WorkspaceCollection
        Implements IEnumerable(Of IWorkspace)

        Private ReadOnly _owner As WorkItem
        Private ReadOnly _workspaces As New Dictionary(Of String, IWorkspace)

        Friend Sub New(ByVal owner As WorkItem)
            _owner = owner
        End Sub

        Public Sub Add(ByVal workspace As IWorkspace, ByVal name As String)
            _workspaces(name) = workspace
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As IWorkspace
            Get
                Dim workItem As WorkItem = _owner
                Do While workItem IsNot Nothing
                    Dim workspace As IWorkspace = Nothing
                    If workItem.Workspaces._workspaces.TryGetValue(name, workspace) Then Return workspace
                    workItem = workItem.Parent
                Loop
                Throw New KeyNotFoundException("No workspace is named " & name & ".")
            End Get
        End Property

        Public Iterator Function GetEnumerator() As IEnumerator(Of IWorkspace) Implements IEnumerable(Of IWorkspace).GetEnumerator
            Dim workItem As WorkItem = _owner
            Do While workItem IsNot Nothing
                For Each workspace In workItem.Workspaces._workspaces.Values
                    Yield workspace
                Next
                workItem = workItem.Parent
            Loop
        End Function

        Private Function GetNonGenericEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
