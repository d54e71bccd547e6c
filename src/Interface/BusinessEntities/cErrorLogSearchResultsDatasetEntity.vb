Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

Namespace [Interface].BusinessEntities
    ''' <summary>The result of an event-log search as the Event Logs screen holds it.</summary>
    Public Class cErrorLogSearchResultsDatasetEntity
        Public Property cSearchErrorLogsList As New ClientList(Of cSearchErrorLogs)
        Public Property cSearchErrorLogsDeletedList As New ClientList(Of cSearchErrorLogs)
        Public Property cServiceMessages As New ClientList(Of String)
    End Class
End Namespace
