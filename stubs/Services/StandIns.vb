' Stand-ins for the sign-in and for the servers behind the module's contracts: they do the servers'
' work on the rows of StandInData.xml, shipped beside this assembly.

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
