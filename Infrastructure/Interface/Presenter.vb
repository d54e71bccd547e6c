Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports TALMEBEX.Infrastructure.Interface.Constants

Namespace Infrastructure.[Interface]
    ''' <summary>The logic behind one view; the view gets it built in the same work item.</summary>
    Public MustInherit Class Presenter(Of TView)
        Implements IDisposable

        Public Property View As TView
        <ServiceDependency()> Public Property WorkItem As WorkItem

        ''' <summary>Carries the screen's message: its title while it is open, "" once it closed.</summary>
        <EventPublication(EventTopicNames.SystemMessage, PublicationScope.Global)>
        Public Event SystemMessage As EventHandler(Of EventArgs(Of String))

        Public Overridable Sub OnViewReady()
        End Sub

        Protected Overridable Sub PrepareToClose()
        End Sub

        ''' <summary>Runs PrepareToClose, then closes the view in the workspace that shows it.</summary>
        Public Sub CloseView()
            PrepareToClose()
            For Each workspace In WorkItem.Workspaces
                workspace.Close(View)
            Next
        End Sub

        Protected Sub ShowSystemMessage()
            RaiseEvent SystemMessage(Me, New EventArgs(Of String)(CType(CObj(View), System.Windows.Forms.Control).Text))
        End Sub

        Protected Sub RemoveSystemMessage()
            RaiseEvent SystemMessage(Me, New EventArgs(Of String)(String.Empty))
        End Sub

        ''' <summary>Takes the presenter out of its work item, so no event reaches it any more.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            WorkItem.Items.Remove(Me)
        End Sub
    End Class

    Public Class EventArgs(Of T)
        Inherits System.EventArgs

        Public Sub New(ByVal data As T)
            Me.Data = data
        End Sub

        Public ReadOnly Property Data As T
    End Class

    ''' <summary>A broken rule: Message holds the message number as text, Parameters its placeholder values.</summary>
    Public Class WICValidationResult
        Public Sub New(ByVal message As String, ByVal ParamArray parameters As Object())
            Me.Message = message
            Me.Parameters = parameters
        End Sub

        Public ReadOnly Property Message As String
        Public ReadOnly Property Parameters As Object()
    End Class
End Namespace

Namespace Infrastructure.[Interface].Constants
    Public Class CommandNames
    End Class

    Public Class EventTopicNames
        Public Const StatusUpdate As String = "StatusUpdate"
        Public Const ShowMessages As String = "ShowMessages"
        Public Const SystemMessage As String = "SystemMessage"
    End Class

    Public Class UIExtensionSiteNames
    End Class

    Public Class WorkspaceNames
        Public Const MainWorkspace As String = "MainWorkspace"
        Public Const ModalWindows As String = "ModalWindows"
    End Class
End Namespace
