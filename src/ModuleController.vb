' Wires the error-log module into the composite UI shell. Run registers the two error-log entity
' translators and then calls the remaining setup steps in a fixed order. Two event-broker
' subscriptions, both delivered on the UI thread, open views: the error-log list in the
' "MainWorkspace" workspace, and a modal details dialog in "ModalWindows" that gets its entry
' through work item state.
Imports TALMEBEX.Infrastructure.Interface
Imports Microsoft.Practices.CompositeUI
Imports TALMEBEX.SystemWide.ErrorLogs.Interface
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports TALMEBEX.SystemWide.ErrorLogs.Library.UI
Imports TALMEBEX.Infrastructure.Library.UI
Imports TALMEBEX.Infrastructure.Library
Imports TALMEBEX.Infrastructure.Interface.Constants
Imports TALMEBEX.LoginController.Interface.Services
Imports TALMEBEX.Infrastructure.Interface.Services
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities
Imports TALMEBEX.SystemWide.ErrorLogs.Constants
Imports TALMEBEX.Services.SystemAdministration
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects

Public Class ModuleController
    Inherits TALMEBEX.Infrastructure.Interface.WorkItemController



    Public Sub New()
        MyBase.New()
    End Sub


    Public Overrides Sub Run()
        RegisterEntityTranslators()
        'Add services required by module.
        AddServices()
        'Add Menu items.
        ExtendMenu()
        'Add Toolstrip items.
        ExtendToolStrip()
        'Add views
        AddViews()

    End Sub


    Private Sub AddServices()
    End Sub

    Private Sub ExtendMenu()
    End Sub

    Private Sub ExtendToolStrip()
    End Sub
    Private Sub AddViews()

    End Sub

    ''' <summary>
    ''' Handles the "Event Logs" topic; any failure while showing the view is reported only as a
    ''' message box and is not rethrown.
    ''' </summary>
    <EventSubscription("Event Logs", Thread:=ThreadOption.UserInterface)> Public Sub OnShowErrorLog(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim smartpart As ErrorLogs = ShowViewInWorkspace(Of ErrorLogs)("MainWorkspace")
            WorkItem.SmartParts.Remove(smartpart)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exceptions here are not caught, unlike in OnShowErrorLog.
    ''' </summary>
    <EventSubscription("Error Log PopUp", Thread:=ThreadOption.UserInterface)> Public Sub onErrorLogPopup(ByVal sender As Object, ByVal e As EventArgs(Of cSearchErrorLogs))
        ' The entry is stored under "DetailErrorLogData" before the dialog is shown; that key
        ' string is the only link to whatever reads it.
        WorkItem.State("DetailErrorLogData") = e.Data


        Dim ErrorLogPopUp As WindowSmartPartInfo = New DialogSmartPartInfo
        ErrorLogPopUp.Title = "Event Log Details"

        Dim smartpart As ErrorLogDetailsPopUp = ShowViewInWorkspace(Of ErrorLogDetailsPopUp)(ErrorLogPopUp, "ModalWindows")
        WorkItem.SmartParts.Remove(smartpart)
    End Sub

    Private Sub RegisterEntityTranslators()

        'Get the current LoginID and put it on the broker.
        Dim loginService As ILoginService = WorkItem.Services.Get(Of ILoginService)(True)
        Dim currentStfpID As Guid = loginService.GetStfpID()
        Dim sessionId As Guid = loginService.GetSessionID

        'Register our translators.
        Dim translatorService As IEntityTranslatorService = WorkItem.Services.Get(Of IEntityTranslatorService)(True)
        ' Both translators use their parameterless constructors, so their session and staff IDs
        ' stay empty and they fall back to a new LoginService when they need them.
        translatorService.RegisterEntityTranslator(New EntityTranslators.SearchErrorLogsTranslator)
        translatorService.RegisterEntityTranslator(New EntityTranslators.ErrorLogSearchResultsDatasetTranslator)

    End Sub

End Class
