' Drives an error-log search screen: it loads local agencies and their clinics for a filter list,
' queries error logs through the system-admin proxy, translates the results for the view and lets
' the user pick one entry for a detail popup. Validation and search-related messages are turned
' into error-message entities and broadcast on the global "ShowMessages" topic, and status text
' goes out on "StatusUpdate". OnViewReady must run before the clinic list is read, and a
' successful SearchErrorLog must precede GetDetailErrorLog. Shared WorkItem state under
' "DetailErrorLogData" decides whether the screen opens straight to a detail record and how
' closing cleans up.
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.CompositeUI.EventBroker
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities
Imports TALMEBEX.SystemWide.ErrorLogs.Interface.Services
Imports TALMEBEX.ErrorMessageController.Interface.Services
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities

Public Class ErrorLogPresenter
    Inherits Presenter(Of IErrorLog)

#Region " fields "
    Private _systemAdminProxyService As SystemAdminProxyService.ISystemAdminProxyService
    Private _translator As IEntityTranslatorService
    ''' <summary>
    ''' Holds the last non-empty search result; a search that finds nothing does not overwrite it.
    ''' </summary>
    Private _errorLogEntity As cErrorLogSearchResultsDatasetEntity
    ''' <summary>
    ''' The entry chosen by GetDetailErrorLog or restored from WorkItem state, and the payload of
    ''' the popup event.
    ''' </summary>
    Private _detailErrorLogEntity As cSearchErrorLogs
    Private _LAClinicService As LAClinicCountiesController.Interface.Services.ILocalAgencyService 'Var for LAClinicService
    Private _LAClinicCounty As LAClinicCountiesController.Interface.BusinessEntities.cLocalAgenciesEntity 'variable for bizentities
    ''' <summary>
    ''' Collects the public text of each message as it is added to the list sent on "ShowMessages".
    ''' </summary>
    Private _strErrorMsg As StringBuilder
#End Region
#Region "event"
    <EventPublication("ShowMessages", PublicationScope.Global)> Public Event SendMessages As EventHandler(Of EventArgs(Of ClientList(Of cErrorMessage)))
    <EventPublication("Error Log PopUp", PublicationScope.Global)> Public Event LoadErrorLogPopUp As EventHandler(Of EventArgs)
    <EventPublication("StatusUpdate", PublicationScope.Global)> Public Event ShowStatusMessage As EventHandler(Of EventArgs(Of String))
#End Region
#Region "methods"
    ''' <summary>
    ''' Agencies are fetched before binding, so LAClinicCounty has data by the time the view binds.
    ''' A stored "DetailErrorLogData" entry means the screen was opened for one record, so that
    ''' record is restored and no system message is shown.
    ''' </summary>
    Public Overrides Sub OnViewReady()
        MyBase.OnViewReady()
        'bind LA/Clinic
        _LAClinicCounty = _LAClinicService.GetAllLocalAgencies(False)

        If WorkItem.State("DetailErrorLogData") IsNot Nothing Then
            DetailErrorLogData = CType(WorkItem.State("DetailErrorLogData"), cSearchErrorLogs)
            View.BindData()
        Else
            View.BindData()
            ShowSystemMessage()
        End If

    End Sub

    ''' <summary>
    ''' Both services are supplied by the CompositeUI container through the ServiceDependency
    ''' attributes; the agency service arrives separately through the LAClinic setter.
    ''' </summary>
    Public Sub New( _
    <ServiceDependency()> ByVal systemAdminProxyService As SystemAdminProxyService.ISystemAdminProxyService, _
    <ServiceDependency()> ByVal translator As IEntityTranslatorService)

        _translator = translator
        _systemAdminProxyService = systemAdminProxyService

    End Sub

    <ServiceDependency()> Public WriteOnly Property LAClinic() As LAClinicCountiesController.Interface.Services.ILocalAgencyService
        Set(ByVal value As LAClinicCountiesController.Interface.Services.ILocalAgencyService)
            _LAClinicService = value
        End Set
    End Property

    Public ReadOnly Property Data() As cErrorLogSearchResultsDatasetEntity
        Get
            Return _errorLogEntity
        End Get
    End Property

    Public Property DetailErrorLogData As cSearchErrorLogs
        Get
            Return _detailErrorLogEntity
        End Get
        Set(ByVal value As cSearchErrorLogs)
            _detailErrorLogEntity = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new list on every read: one blank item first, so the filter can stand for no
    ''' clinic, then every clinic of every agency, flattened in agency order. It reads
    ''' _LAClinicCounty, so it depends on OnViewReady having run.
    ''' </summary>
    Public ReadOnly Property LAClinicCounty() As ClientList(Of LAClinicCountiesController.Interface.BusinessEntities.cClinicList)
        Get
            Dim blankItem As LAClinicCountiesController.Interface.BusinessEntities.cClinicList

            Dim returnValue As New ClientList(Of LAClinicCountiesController.Interface.BusinessEntities.cClinicList)

            returnValue.Clear()

            blankItem = New LAClinicCountiesController.Interface.BusinessEntities.cClinicList
            returnValue.Add(blankItem)

            'Append Clinic and LACText
            For Each agency In _LAClinicCounty.cLocalAgencyList
                For Each CareProv In agency.cClinicListList
                    returnValue.Add(CareProv)
                Next
            Next agency


            Return returnValue
        End Get
    End Property

    Public Sub ErrorLogPopup()
        ' The argument is an EventArgs(Of cSearchErrorLogs) carrying the current detail entry,
        ' which subscribers can read despite the plain EventArgs signature.
        RaiseEvent LoadErrorLogPopUp(Me, New EventArgs(Of cSearchErrorLogs)(DetailErrorLogData))
    End Sub

    ''' <summary>
    ''' Returns True only when at least one log entry comes back. A missing end date stays Nothing,
    ''' because the comparison with MinValue yields Nothing and the branch is skipped.
    ''' </summary>
    Public Function SearchErrorLog(ByVal LAClinicName As Guid, ByVal UserName As String, ByVal StartDt As Nullable(Of DateTime), ByVal EndDt As Nullable(Of DateTime), ByVal CompName As String, ByVal GroupID As Nullable(Of Integer), ByVal DbSource As String) As Boolean
        Dim errorLogResult As TALMEBEX.Services.SystemAdministration.BusinessObjects.ErrorLogSearchResultsDatasetEntity
        Dim recordCount As Integer

        RaiseEvent ShowStatusMessage(Me, New EventArgs(Of String)("Getting Event Log..."))
        ' Lets the status text repaint before the blocking service call; it is repeated after the
        ' call for "Ready".
        Application.DoEvents()
        View.SetCursor(Cursors.WaitCursor)

        ' MinValue is treated as "no end date entered" and replaced with the current time.
        If EndDt = System.DateTime.MinValue Then
            EndDt = Now()
        End If

        'convert incoming date to unspecified type 
        If StartDt.HasValue Then StartDt = System.DateTime.SpecifyKind(StartDt, DateTimeKind.Unspecified)
        If EndDt.HasValue Then EndDt = System.DateTime.SpecifyKind(EndDt, DateTimeKind.Unspecified)

        'search for error logs
        'unspecified type of start and end date time needs to be passed in
        'return specified type in translation
        If Not StartDt.HasValue OrElse StartDt.Value = DateTime.MinValue Then
            errorLogResult = _systemAdminProxyService.SearchErrorLogs(GroupID, UserName, LAClinicName, Nothing, EndDt, CompName, DbSource)
        Else
            errorLogResult = _systemAdminProxyService.SearchErrorLogs(GroupID, UserName, LAClinicName, StartDt.Value.Date, EndDt, CompName, DbSource)
        End If

        ' On an empty result _errorLogEntity keeps the previous search's data, so Data may still
        ' show earlier rows.
        If errorLogResult.SearchErrorLogsList.Length = 0 Then
            recordCount = 0
        Else
            _errorLogEntity = _translator.Translate(Of cErrorLogSearchResultsDatasetEntity)(errorLogResult)
            recordCount = errorLogResult.SearchErrorLogsList.Length()
        End If

        RaiseEvent ShowStatusMessage(Me, New EventArgs(Of String)("Ready"))
        Application.DoEvents()
        View.SetCursor(Cursors.Default)

        Return recordCount <> 0
    End Function

    Public Sub ShowErrorMessages(ByVal errors As ClientList(Of cErrorMessage))
        RaiseEvent SendMessages(Me, New EventArgs(Of ClientList(Of cErrorMessage))(errors))

    End Sub

    ''' <summary>
    ''' Linear scan by ID; the first match wins. If nothing matches, the previous detail entry is
    ''' left as it was.
    ''' </summary>
    Public Sub GetDetailErrorLog(ByVal selectedID As System.Guid)
        For Each detailErrorLogBO In _errorLogEntity.cSearchErrorLogsList

            If selectedID = detailErrorLogBO.ID Then
                Me._detailErrorLogEntity = detailErrorLogBO

                Exit Sub
            End If
        Next

    End Sub


    ''' <summary>
    ''' Always publishes at least one message: 9030 when blnParameters is True, else 9032. It adds
    ''' 9007 when the start date is later than the end date. Only the date parts are compared, so
    ''' the same day with a later start time does not trigger it.
    ''' </summary>
    Private Sub raiseErrorMessage(ByVal blnParameters As Boolean, ByVal startDt As DateTime, ByVal endDt As DateTime)
        'bring in message controller
        Dim cErrorMessage As cErrorMessage
        _strErrorMsg = New StringBuilder
        Dim _sysErrorMessageService As IErrorMessageService = WorkItem.Services.Get(Of IErrorMessageService)(True)
        Dim _sysErrorMessages As New ClientList(Of cErrorMessage)

        _sysErrorMessages.Clear()

        If blnParameters Then
            cErrorMessage = _sysErrorMessageService.GetErrorMessage(9030)
            _sysErrorMessages.Add(cErrorMessage)
            _strErrorMsg.AppendLine(cErrorMessage.PublicErrorDc)
        Else
            cErrorMessage = _sysErrorMessageService.GetErrorMessage(9032)
            _sysErrorMessages.Add(cErrorMessage)
            _strErrorMsg.AppendLine(cErrorMessage.PublicErrorDc)
        End If
        'system error Message - 9007
        'bring in message controller
        If startDt.Date > endDt.Date Then
            Dim cErrorMessage1 As cErrorMessage = _sysErrorMessageService.GetErrorMessage(9007)
            ' Fills the message's format placeholders with the field names, end first and start
            ' second.
            cErrorMessage1.PublicErrorDc = String.Format(cErrorMessage1.PublicErrorDc, "End Date", "Start Date")
            _sysErrorMessages.Add(cErrorMessage1)
            _strErrorMsg.AppendLine(cErrorMessage1.PublicErrorDc)
        End If

        RaiseEvent SendMessages(Me, New EventArgs(Of ClientList(Of cErrorMessage))(_sysErrorMessages))
    End Sub

    ''' <summary>
    ''' Rules live in the entity's own Validate. Each result carries a message number as text, which
    ''' is converted to an Int32 and looked up, then its Parameters are formatted into the message.
    ''' </summary>
    Public Function Validate(ByVal startDt As DateTime, ByVal Enddt As Nullable(Of DateTime)) As Boolean

        Dim validationResultList As New ArrayList
        Dim boErrorMsg As cErrorMessage
        Dim _validationResult As WICValidationResult
        Dim _sysErrorMessageService As IErrorMessageService
        Dim _sysErrorMessages As ClientList(Of cErrorMessage)
        Dim _simpleSearchErrorEntity As New cSearchErrorLogs With {.startDt = startDt, .EndDt = Enddt}

        validationResultList = _simpleSearchErrorEntity.Validate(validationResultList)

        _sysErrorMessageService = WorkItem.Services.Get(Of IErrorMessageService)(True)
        _sysErrorMessages = New ClientList(Of cErrorMessage)

        ' Reuses the builder by clearing it, so text from an earlier validation or search message
        ' is not carried over.
        If _strErrorMsg Is Nothing Then
            _strErrorMsg = New StringBuilder
        Else
            _strErrorMsg.Length = 0
        End If
        
        For Each _validationResult In validationResultList
            boErrorMsg = _sysErrorMessageService.GetErrorMessage(Convert.ToInt32(_validationResult.Message))
            boErrorMsg.PublicErrorDc = String.Format(boErrorMsg.PublicErrorDc, _validationResult.Parameters)
            _strErrorMsg.AppendLine(boErrorMsg.PublicErrorDc)
            _sysErrorMessages.Add(boErrorMsg)
        Next
        ' Published even when the list is empty. The return value is True only when no rule
        ' failed.
        RaiseEvent SendMessages(Me, New EventArgs(Of ClientList(Of cErrorMessage))(_sysErrorMessages))

        Return _sysErrorMessages.Count = 0
    End Function

    Protected Overrides Sub PrepareToClose()
        MyBase.PrepareToClose()

        View.PrepareToClose()
    End Sub


    ''' <summary>
    ''' The view is closed first. When no detail record was stored, the system message is removed.
    ''' Otherwise the state key is cleared, so a later OnViewReady in the same WorkItem takes the
    ''' normal path. The view and then the presenter are disposed last.
    ''' </summary>
    Public Sub OnCloseView()
        CloseView()

        If WorkItem.State("DetailErrorLogData") Is Nothing Then
            RemoveSystemMessage()
        Else
            WorkItem.State("DetailErrorLogData") = Nothing
        End If

        If TypeOf View Is IDisposable Then
            CType(View, IDisposable).Dispose()
        End If

        Me.Dispose()
    End Sub

    Private Sub CloseMyView(ByVal e As EventArgs(Of Boolean))
        OnCloseView()

    End Sub

    ''' <summary>
    ''' Both "Close" and "CloseYourView" end in OnCloseView on the UI thread; the Boolean argument
    ''' is ignored in both paths.
    ''' </summary>
    <EventSubscription("Close", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnClose(ByVal sender As Object, ByVal e As EventArgs(Of Boolean))
        OnCloseView()
    End Sub


    <EventSubscription("CloseYourView", Thread:=ThreadOption.UserInterface)> _
    Public Sub OnCloseMyView(ByVal sender As Object, ByVal e As EventArgs(Of Boolean))
        CloseMyView(e)
    End Sub

#End Region
End Class
