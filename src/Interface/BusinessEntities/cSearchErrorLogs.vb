Imports TALMEBEX.Infrastructure.Interface

Namespace [Interface].BusinessEntities
    ''' <summary>
    ''' One event-log entry, and the search's date range. The Event Logs screen makes a table column
    ''' of each property, so every property type is a System type or Hashtable.
    ''' </summary>
    Public Class cSearchErrorLogs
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
        Public Property LocalInsertDt As Date
        Public Property DBSource As String
        Public Property isNew As Boolean
        Public Property isChanged As Boolean
        Public Property OriginalValues As New Hashtable
        Public Property ModifiedUserName As String
        Public Property ModifiedDate As Date
        Public Property startDt As Date
        Public Property EndDt As Nullable(Of Date)
        Public Property DetailsID As Guid

        ''' <summary>
        ''' Adds message 9007 when the end date is before the start date; an end date of Nothing or
        ''' Date.MinValue is unset and passes.
        ''' </summary>
        Public Function Validate(ByVal results As ArrayList) As ArrayList
            If EndDt.HasValue AndAlso EndDt.Value <> Date.MinValue AndAlso EndDt.Value.Date < startDt.Date Then
                results.Add(New WICValidationResult("9007", "End Date", "Start Date"))
            End If
            Return results
        End Function
    End Class
End Namespace
