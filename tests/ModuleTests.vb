Imports System.ComponentModel
Imports Microsoft.Practices.CompositeUI
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Infrastructure.Library.EntityTranslators
Imports TALMEBEX.LoginController.Interface.Services
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.SystemWide.ErrorLogs
Imports TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities

''' <summary>
''' Tests the module's translator, validation and sorting without opening a shell window.
''' </summary>
Public Class ModuleTests
    ''' <summary>A root work item holding a login service and the translator service, with the module loaded.</summary>
    Private Shared Function LoadModule() As WorkItem
        ' A fresh root work item for each test, so services and state from one test never reach
        ' another.
        Dim rootWorkItem As New WorkItem
        rootWorkItem.Services.Add(Of ILoginService)(New LoginController.Services.LoginService)
        rootWorkItem.Services.Add(Of IEntityTranslatorService)(New EntityTranslatorService)
        ' Built through the work item, so the builder can fill any constructor parameter or
        ' ServiceDependency property from the two services added above; Load runs only after that.
        rootWorkItem.Items.AddNew(Of ModuleInitializer)().Load()
        Return rootWorkItem
    End Function

    <Fact>
    Public Sub LoadedModuleTranslatesServiceResultsToClientEntries()
        Dim translator = LoadModule().Services.Get(Of IEntityTranslatorService)(True)
        ' Kind is Utc, so the expected LocalInsertDt is what ToLocalTime makes of it on whichever
        ' machine runs the test.
        Dim inserted = New Date(2026, 11, 5, 12, 0, 0, DateTimeKind.Utc)
        Dim service As New ErrorLogSearchResultsDatasetEntity With {.SearchErrorLogsList = {
            New SearchErrorLogs With {.ID = Guid.NewGuid(), .FFIDGrouping = 7, .UserID = "asmith", .InsertDt = inserted},
            New SearchErrorLogs With {.ID = Guid.NewGuid(), .FFIDGrouping = 8, .UserID = "bjones", .InsertDt = inserted}}}

        Dim client = translator.Translate(Of cErrorLogSearchResultsDatasetEntity)(service)

        ' Entries keep their order through the translation, and each client entry records its
        ' source values under the property's name in OriginalValues.
        Assert.Equal({7, 8}, client.cSearchErrorLogsList.Select(Function(e) e.FFIDGrouping))
        Dim first = client.cSearchErrorLogsList(0)
        Assert.Equal(service.SearchErrorLogsList(0).ID, first.OriginalValues("ID"))
        Assert.Equal("asmith", first.OriginalValues("UserID"))
        Assert.Equal(inserted.ToLocalTime(), first.LocalInsertDt)
        Assert.Empty(client.cSearchErrorLogsDeletedList)
    End Sub

    <Fact>
    Public Sub LoadedModuleTranslatesNewClientEntryToServiceWithSessionAndUtcInsertDate()
        Dim rootWorkItem = LoadModule()
        Dim translator = rootWorkItem.Services.Get(Of IEntityTranslatorService)(True)
        Dim client As New cErrorLogSearchResultsDatasetEntity
        ' isNew marks an entry to send back. Its 2020 InsertDt is expected to be replaced by the
        ' current UTC time, which the asserts bound between before and the moment after
        ' translating.
        client.cSearchErrorLogsList.Add(New cSearchErrorLogs With {.isNew = True, .UserID = "cwong", .InsertDt = New Date(2020, 1, 1)})
        Dim before = Date.UtcNow

        Dim service = translator.Translate(Of ErrorLogSearchResultsDatasetEntity)(client)

        Assert.Equal(rootWorkItem.Services.Get(Of ILoginService)(True).GetSessionID(), service.SessionID)
        Dim entry = Assert.Single(service.SearchErrorLogsList)
        Assert.Equal("cwong", entry.UserID)
        Assert.InRange(entry.InsertDt, before, Date.UtcNow)
        Assert.Equal(DateTimeKind.Utc, entry.InsertDt.Kind)
        Assert.Empty(service.SearchErrorLogsDeletedList)
    End Sub

    <Fact>
    Public Sub ValidateRejectsEndBeforeStartOnlyWhenAnEndDateIsSet()
        ' Start is 15:00 on a day. An end one day earlier must fail with message 9007, whose
        ' parameters name the two fields with the end first.
        Dim start = New Date(2026, 12, 10, 15, 0, 0)
        Dim result = Assert.IsType(Of WICValidationResult)(Assert.Single(
            New cSearchErrorLogs With {.startDt = start, .EndDt = start.AddDays(-1)}.Validate(New ArrayList)))
        Assert.Equal("9007", result.Message)
        Assert.Equal(New Object() {"End Date", "Start Date"}, result.Parameters)

        ' An end at midnight of the start's own date passes although it is earlier than 15:00, so
        ' the check is expected to compare dates, not times.
        Assert.Empty(New cSearchErrorLogs With {.startDt = start, .EndDt = start.Date}.Validate(New ArrayList))
        ' Nothing for a Date is Date.MinValue, so this case and the next check the same unset end.
        Assert.Empty(New cSearchErrorLogs With {.startDt = start, .EndDt = Nothing}.Validate(New ArrayList))
        Assert.Empty(New cSearchErrorLogs With {.startDt = start, .EndDt = Date.MinValue}.Validate(New ArrayList))
    End Sub

    <Fact>
    Public Sub SortListOrdersByTheNamedPropertyBothWays()
        Dim list As New ClientList(Of cSearchErrorLogs)({
            New cSearchErrorLogs With {.UserID = "bjones", .FFIDGrouping = 2},
            New cSearchErrorLogs With {.UserID = "asmith", .FFIDGrouping = 3},
            New cSearchErrorLogs With {.UserID = "cwong", .FFIDGrouping = 1}})

        ' SortList takes the property's name as a string. The second sort shows that the order
        ' follows the last call only: 3, 2, 1 descending.
        list.SortList("UserID", ListSortDirection.Ascending)
        Assert.Equal({"asmith", "bjones", "cwong"}, list.Select(Function(e) e.UserID))
        list.SortList("FFIDGrouping", ListSortDirection.Descending)
        Assert.Equal({3, 2, 1}, list.Select(Function(e) e.FFIDGrouping))
    End Sub
End Class
