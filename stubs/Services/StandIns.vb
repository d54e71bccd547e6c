' Stand-ins for the sign-in and for the servers behind the module's contracts: they do the servers'
' work on the rows of StandInData.xml, shipped beside this assembly.
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.LAClinicCountiesController.Interface.BusinessEntities
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects

Friend Module StandInData
    Public ReadOnly Document As XDocument = XDocument.Load(Path.Combine(Path.GetDirectoryName(GetType(StandInData).Assembly.Location), "StandInData.xml"))
End Module

Namespace LoginController.Services
    ''' <summary>Stands in for the sign-in: ids made once per run, and the data file's user names.</summary>
    Public Class LoginService
        Implements LoginController.Interface.Services.ILoginService

        Private Shared ReadOnly StfpID As Guid = Guid.NewGuid()
        Private Shared ReadOnly SessionID As Guid = Guid.NewGuid()
        Private Shared ReadOnly UserNames As Dictionary(Of Guid, String) = StandInData.Document...<user>.ToDictionary(Function(u) Guid.NewGuid(), Function(u) u.@name)

        Public Function GetStfpID() As Guid Implements LoginController.Interface.Services.ILoginService.GetStfpID
            Return StfpID
        End Function

        Public Function GetSessionID() As Guid Implements LoginController.Interface.Services.ILoginService.GetSessionID
            Return SessionID
        End Function

        Public Function GetUserNames() As Dictionary(Of Guid, String) Implements LoginController.Interface.Services.ILoginService.GetUserNames
            Return New Dictionary(Of Guid, String)(UserNames)
        End Function
    End Class
End Namespace

Namespace ErrorMessageController.Services
    ''' <summary>Stands in for the message server: the data file's message table.</summary>
    Public Class ErrorMessageService
        Implements ErrorMessageController.Interface.Services.IErrorMessageService

        Public Function GetErrorMessage(ByVal errorNumber As Integer) As cErrorMessage Implements ErrorMessageController.Interface.Services.IErrorMessageService.GetErrorMessage
            Dim text = StandInData.Document...<message>.Where(Function(m) CInt(m.@id) = errorNumber).Select(Function(m) m.Value).Single()
            Return New cErrorMessage With {.PublicErrorDc = text}
        End Function
    End Class
End Namespace

Namespace LAClinicCountiesController.Services
    ''' <summary>Stands in for the local agency server: the data file's agencies and their clinics.</summary>
    Public Class LocalAgencyService
        Implements LAClinicCountiesController.Interface.Services.ILocalAgencyService

        ''' <summary>The data file holds active agencies only, so includeInactive changes nothing.</summary>
        Public Function GetAllLocalAgencies(ByVal includeInactive As Boolean) As cLocalAgenciesEntity Implements LAClinicCountiesController.Interface.Services.ILocalAgencyService.GetAllLocalAgencies
            Dim result As New cLocalAgenciesEntity
            For Each agency In StandInData.Document...<agency>
                Dim item As New cLocalAgency
                For Each clinic In agency.<clinic>
                    item.cClinicListList.Add(New cClinicList With {.ID = New Guid(clinic.@id),
                        .AgencyFFID_ClinicFFID_ClinicName = agency.@ffid & "-" & clinic.@ffid & "-" & clinic.@name})
                Next
                result.cLocalAgencyList.Add(item)
            Next
            Return result
        End Function
    End Class
End Namespace

Namespace SystemAdminProxyService
    ''' <summary>Stands in for the system administration server: searches the data file's event-log rows.</summary>
    Public Class SystemAdminProxy
        Implements ISystemAdminProxyService

        ''' <summary>Each filter given narrows; the dates run from the start to the end date inclusive.</summary>
        Public Function SearchErrorLogs(ByVal groupID As Integer?, ByVal userName As String, ByVal laClinicID As Guid,
                                        ByVal startDt As Date?, ByVal endDt As Date?, ByVal computerName As String,
                                        ByVal dbSource As String) As ErrorLogSearchResultsDatasetEntity Implements ISystemAdminProxyService.SearchErrorLogs
            Dim clinicNames = StandInData.Document...<clinic>.ToDictionary(Function(c) New Guid(c.@id), Function(c) c.@name)
            Dim rows = From row In StandInData.Document...<errorLog>
                       Let errorDt = Date.Parse(row.@date, CultureInfo.InvariantCulture)
                       Where (Not groupID.HasValue OrElse CInt(row.@group) = groupID.Value) AndAlso Matches(row.@user, userName) AndAlso
                             (laClinicID = Guid.Empty OrElse New Guid(row.@clinic) = laClinicID) AndAlso
                             (Not startDt.HasValue OrElse errorDt >= startDt.Value) AndAlso (Not endDt.HasValue OrElse errorDt.Date <= endDt.Value.Date) AndAlso
                             Matches(row.@computer, computerName) AndAlso Matches(row.@db, dbSource)
                       Select New SearchErrorLogs With {.ID = New Guid(row.@id), .FFIDGrouping = CInt(row.@group), .UserID = row.@user,
                           .Name = clinicNames(New Guid(row.@clinic)), .Computer = row.@computer, .DBSource = row.@db, .ErrorDt = errorDt,
                           .InsertDt = errorDt, .ErrorLogType = row.@type, .SystemName = row.@system, .Source = row.@source,
                           .Description = row.@description, .StackTrace = row.@stack}
            Return New ErrorLogSearchResultsDatasetEntity With {.SearchErrorLogsList = rows.ToArray()}
        End Function

        Private Shared Function Matches(ByVal value As String, ByVal filter As String) As Boolean
            Return String.IsNullOrEmpty(filter) OrElse String.Equals(value, filter, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class
End Namespace
