' The example host: it does the smart-client shell's part for the Event Logs module and no more. It
' holds the services and workspaces in the root work item, loads the module, publishes the menu's
' topics and shows the status text, the messages and the open screen's message.
Imports System.Threading
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.Constants
Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Infrastructure.Library.EntityTranslators

''' <summary>
''' Start builds the shell through the root work item's Items.AddNew. That is how its published
''' events and its subscriptions get joined to the event broker.
''' </summary>
Public Class ShellForm
    Inherits Form

    Public ReadOnly MainWorkspace As New DeckWorkspace With {.Dock = DockStyle.Fill}
    Public ReadOnly Messages As New Label With {.Dock = DockStyle.Top, .AutoSize = True, .ForeColor = Color.DarkRed}
    Public ReadOnly Status As New ToolStripStatusLabel("Ready")
    Public ReadOnly SystemMessage As New ToolStripStatusLabel With {.Spring = True, .TextAlign = ContentAlignment.MiddleRight}
    Public ReadOnly ShellMenu As New MenuStrip

    <EventPublication("Event Logs", PublicationScope.Global)> Public Event EventLogs As EventHandler
    <EventPublication("CloseYourView", PublicationScope.Global)> Public Event CloseYourView As EventHandler(Of EventArgs(Of Boolean))
    <EventPublication("Close", PublicationScope.Global)> Public Event CloseAll As EventHandler(Of EventArgs(Of Boolean))

    Public Sub New()
        Text = "Event Logs example shell"
        ClientSize = New Size(800, 600)
        ' Each menu item raises a published event whose topic text must match the module's
        ' subscriptions exactly. The close topics always carry True.
        ShellMenu.Items.Add("Event Logs", Nothing, Sub() RaiseEvent EventLogs(Me, System.EventArgs.Empty))
        ShellMenu.Items.Add("Close", Nothing, Sub() RaiseEvent CloseYourView(Me, New EventArgs(Of Boolean)(True)))
        ShellMenu.Items.Add("Close All", Nothing, Sub() RaiseEvent CloseAll(Me, New EventArgs(Of Boolean)(True)))
        Dim statusBar As New StatusStrip
        statusBar.Items.AddRange(New ToolStripItem() {Status, SystemMessage})
        ' The fill workspace comes first because docking is laid out from the last control
        ' backwards. The status bar and menu take their edges, the messages sit below the menu,
        ' and the workspace gets the space that is left.
        Controls.AddRange(New Control() {MainWorkspace, Messages, ShellMenu, statusBar})
    End Sub

    ''' <summary>Joins the module to the shell: services, workspaces, then the module's start.</summary>
    Public Shared Function Start() As ShellForm
        ' The broker sends UserInterface handlers through the SynchronizationContext that is
        ' current when each subscriber is registered. A Windows Forms context must therefore be in
        ' place before any item is added.
        If Not TypeOf SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Dim rootWorkItem As New WorkItem
        ' The services go in before any item, so the shell, the controllers and the presenters can
        ' have their service dependencies filled from the root work item.
        rootWorkItem.Services.Add(Of IEntityTranslatorService)(New EntityTranslatorService)
        rootWorkItem.Services.Add(Of LoginController.Interface.Services.ILoginService)(New LoginController.Services.LoginService)
        rootWorkItem.Services.Add(Of ErrorMessageController.Interface.Services.IErrorMessageService)(New ErrorMessageController.Services.ErrorMessageService)
        rootWorkItem.Services.Add(Of LAClinicCountiesController.Interface.Services.ILocalAgencyService)(New LAClinicCountiesController.Services.LocalAgencyService)
        rootWorkItem.Services.Add(Of SystemAdminProxyService.ISystemAdminProxyService)(New SystemAdminProxyService.SystemAdminProxy)
        Dim shell = rootWorkItem.Items.AddNew(Of ShellForm)()
        ' These are the WorkspaceNames that WorkItemController.ShowViewInWorkspace looks up. Both
        ' workspaces must exist before the module loads and shows anything.
        rootWorkItem.Workspaces.Add(shell.MainWorkspace, WorkspaceNames.MainWorkspace)
        rootWorkItem.Workspaces.Add(New WindowWorkspace(shell), WorkspaceNames.ModalWindows)
        rootWorkItem.Items.AddNew(Of SystemWide.ErrorLogs.ModuleInitializer)().Load()
        Return shell
    End Function

    <STAThread()> Public Shared Sub Main()
        Application.Run(Start())
    End Sub

    <EventSubscription(EventTopicNames.StatusUpdate, Thread:=ThreadOption.UserInterface)>
    Public Sub OnStatusUpdate(ByVal sender As Object, ByVal e As EventArgs(Of String))
        Status.Text = e.Data
    End Sub

    ''' <summary>Shows each message's text; an empty list clears them.</summary>
    <EventSubscription(EventTopicNames.ShowMessages, Thread:=ThreadOption.UserInterface)>
    Public Sub OnShowMessages(ByVal sender As Object, ByVal e As EventArgs(Of ClientList(Of cErrorMessage)))
        ' For example, two messages give two lines, and an empty list gives an empty string that
        ' clears the label.
        Messages.Text = String.Join(Environment.NewLine, e.Data.Select(Function(m) m.PublicErrorDc))
    End Sub

    <EventSubscription(EventTopicNames.SystemMessage, Thread:=ThreadOption.UserInterface)>
    Public Sub OnSystemMessage(ByVal sender As Object, ByVal e As EventArgs(Of String))
        ' Presenters send an empty string when their screen closes, and that clears the text.
        SystemMessage.Text = e.Data
    End Sub
End Class
