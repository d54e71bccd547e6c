' The contracts of the other modules and services that the Event Logs module calls.
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

Namespace ErrorMessageController.[Interface].BusinessEntities
    ''' <summary>
    ''' Holds the text of one numbered message. The shell joins the PublicErrorDc of every message
    ''' in a ShowMessages list into its message label, one message per line.
    ''' </summary>
    Public Class cErrorMessage
        Public Property PublicErrorDc As String
    End Class
End Namespace

Namespace ErrorMessageController.[Interface].Services
    Public Interface IErrorMessageService
        ''' <summary>A new message object on each call, so callers may format its text in place.</summary>
        Function GetErrorMessage(ByVal errorNumber As Integer) As BusinessEntities.cErrorMessage
    End Interface
End Namespace

Namespace LoginController.[Interface].Services
    Public Interface ILoginService
        Function GetStfpID() As Guid
        Function GetSessionID() As Guid
        Function GetUserNames() As Dictionary(Of Guid, String)
    End Interface
End Namespace

Namespace LAClinicCountiesController.[Interface].BusinessEntities
    Public Class cClinicList
        Public Property ID As Guid
        ''' <summary>
        ''' Starts as an empty string, not Nothing, so a clinic that was never given a name still
        ''' yields text.
        ''' </summary>
        Public Property AgencyFFID_ClinicFFID_ClinicName As String = String.Empty
    End Class

    Public Class cLocalAgency
        ''' <summary>
        ''' Each agency is created with its own empty list, so code can add to it or sort it through
        ''' ClientList.SortList without first checking for Nothing.
        ''' </summary>
        Public Property cClinicListList As New ClientList(Of cClinicList)
    End Class

    Public Class cLocalAgenciesEntity
        Public Property cLocalAgencyList As New ClientList(Of cLocalAgency)
    End Class
End Namespace

Namespace LAClinicCountiesController.[Interface].Services
    Public Interface ILocalAgencyService
        Function GetAllLocalAgencies(ByVal includeInactive As Boolean) As BusinessEntities.cLocalAgenciesEntity
    End Interface
End Namespace

Namespace Services.SystemAdministration.BusinessObjects
    ''' <summary>
    ''' This is the service form of an event-log entry. Every property here has a namesake of the
    ''' same type in the client cSearchErrorLogs, which adds the editing fields and the search's
    ''' date range.
    ''' </summary>
    Public Class SearchErrorLogs
        Public Property isNew As Boolean
        Public Property isChanged As Boolean
        Public Property ID As Guid
        Public Property FFIDGrouping As Integer
        Public Property StackTrace As String
        Public Property ErrorLogType As String
        Public Property Description As String
        Public Property Computer As String
        Public Property Name As String
        Public Property SessionID As Guid
        Public Property Source As String
        Public Property SystemName As String
        Public Property Status As String
        Public Property UserID As String
        Public Property ErrorDt As Date
        Public Property InsertDt As Date
        Public Property DBSource As String
    End Class

    ''' <summary>
    ''' SessionID has no counterpart in the client cErrorLogSearchResultsDatasetEntity, which holds
    ''' only its three lists.
    ''' </summary>
    Public Class ErrorLogSearchResultsDatasetEntity
        Public Property SessionID As Guid
        ''' <summary>
        ''' All three arrays start empty rather than Nothing, so a search that finds no rows can
        ''' still be enumerated at once. EntityTranslatorService translates such arrays one element
        ''' at a time.
        ''' </summary>
        Public Property SearchErrorLogsList As SearchErrorLogs() = New SearchErrorLogs() {}
        Public Property SearchErrorLogsDeletedList As SearchErrorLogs() = New SearchErrorLogs() {}
        Public Property ServiceMessages As String() = New String() {}
    End Class
End Namespace

Namespace SystemAdminProxyService
    Public Interface ISystemAdminProxyService
        ''' <summary>Each filter given narrows the search; Nothing, "" or Guid.Empty means none.</summary>
        Function SearchErrorLogs(ByVal groupID As Integer?, ByVal userName As String, ByVal laClinicID As Guid,
                                 ByVal startDt As Date?, ByVal endDt As Date?, ByVal computerName As String,
                                 ByVal dbSource As String) As Services.SystemAdministration.BusinessObjects.ErrorLogSearchResultsDatasetEntity
    End Interface
End Namespace
