Imports TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities
Imports TALMEBEX.Services.SystemAdministration
Imports TALMEBEX.LoginController.Interface.Services

Namespace EntityTranslators
    ''' <summary>
    ''' Maps a single error-log search record between client and service form. Client records also
    ''' get an OriginalValues snapshot and a local-time insert date.
    ''' </summary>
    Public Class SearchErrorLogsTranslator
        Inherits Infrastructure.Library.EntityTranslators.EntityMapperTranslator(Of cSearchErrorLogs, Services.SystemAdministration.BusinessObjects.SearchErrorLogs)

#Region "Parameters"

#Region "Methods"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passing the stfp id and the user-name map here avoids asking the login service later. An
        ''' empty Guid or a Nothing map still falls back to the service.
        ''' </summary>
        Public Sub New(ByVal stfpId As Guid, ByVal users As Dictionary(Of Guid, String))
            MyBase.New()
            Me._stfpId = stfpId
            Me._users = users
        End Sub

        Private _stfpId As Guid

        Public Overridable Property StfpID() As Guid
            Get
                Return Me._stfpId
            End Get
            Set(ByVal value As Guid)
                Me._stfpId = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored stfp id, or the login service's current one when none was set. An
        ''' unassigned Guid equals Guid.Empty, so both checks catch the same case.
        ''' </summary>
        Private Function GetStfpID() As Guid
            Dim result As Guid = Guid.Empty
            Dim nullGuid As Guid
            If Me._stfpId.Equals(nullGuid) OrElse Me._stfpId.Equals(Guid.Empty) Then
                Dim service As ILoginService = New TALMEBEX.LoginController.Services.LoginService
                result = service.GetStfpID
            Else
                result = Me._stfpId
            End If
            Return result
        End Function

        Private _users As Dictionary(Of Guid, String)

        ''' <summary>
        ''' Loads the user-name map from the login service on first use and keeps it for later
        ''' calls. An unknown id, or a map that is still Nothing after loading, gives an empty
        ''' string rather than an error.
        ''' </summary>
        Private Function GetUserName(ByVal id As Guid) As String
            Dim result As String = String.Empty
            If Me._users Is Nothing Then
                Dim service As ILoginService = New TALMEBEX.LoginController.Services.LoginService
                Me._users = service.GetUserNames
            End If
            If Me._users IsNot Nothing Then
                If Me._users.ContainsKey(id) Then
                    result = Me._users.Item(id)
                End If
            End If
            Return result
        End Function

#End Region 'Methods

#End Region 'Parameters

#Region "Functions"

        ''' <summary>
        ''' LocalInsertDt is not sent, so the service only ever receives InsertDt.
        ''' </summary>
        Protected Overrides Function BusinessToService(ByVal service As Infrastructure.Interface.Services.IEntityTranslatorService, ByVal value As cSearchErrorLogs) As Services.SystemAdministration.BusinessObjects.SearchErrorLogs
            ' Create a new instance of a SearchErrorLogs entity.
            Dim mySearchErrorLogs As TALMEBEX.Services.SystemAdministration.BusinessObjects.SearchErrorLogs = New TALMEBEX.Services.SystemAdministration.BusinessObjects.SearchErrorLogs

            'Translate common WIC Business Object parameters from client to service.
            mySearchErrorLogs.isNew = value.isNew
            mySearchErrorLogs.isChanged = value.isChanged

            ' No need to do anything special for the ID field.
            mySearchErrorLogs.ID = value.ID

            mySearchErrorLogs.FFIDGrouping = value.FFIDGrouping

            mySearchErrorLogs.StackTrace = value.StackTrace

            ' No need to do anything special for the ErrorLogType field.
            mySearchErrorLogs.ErrorLogType = value.ErrorLogType

            mySearchErrorLogs.Description = value.Description

            mySearchErrorLogs.Computer = value.Computer

            ' No need to do anything special for the Name field.
            mySearchErrorLogs.Name = value.Name

            ' No need to do anything special for the SessionID field.
            mySearchErrorLogs.SessionID = value.SessionID

            ' No need to do anything special for the Source field.
            mySearchErrorLogs.Source = value.Source

            ' No need to do anything special for the SystemName field.
            mySearchErrorLogs.SystemName = value.SystemName

            ' No need to do anything special for the Status field.
            mySearchErrorLogs.Status = value.Status

            ' No need to do anything special for the UserID field.
            mySearchErrorLogs.UserID = value.UserID

            ' No need to do anything special for the ErrorDt field.
            mySearchErrorLogs.ErrorDt = value.ErrorDt


            ' A new record is stamped with the current UTC time. An existing record keeps its
            ' stored insert date, so saving it again does not move that date.
            If value.isNew Then
                mySearchErrorLogs.InsertDt = Date.UtcNow
            Else
                mySearchErrorLogs.InsertDt = value.InsertDt
            End If

            mySearchErrorLogs.DBSource = value.DBSource

            Return mySearchErrorLogs

        End Function

        ''' <summary>
        ''' OriginalValues is cleared first so that it only holds this record's values as received.
        ''' Each value is keyed by its property name, which lets later edits be compared against it.
        ''' </summary>
        Protected Overrides Function ServiceToBusiness(ByVal service As Infrastructure.Interface.Services.IEntityTranslatorService, ByVal value As Services.SystemAdministration.BusinessObjects.SearchErrorLogs) As cSearchErrorLogs
            'Create a new SearchErrorLogs client entity.
            Dim mySearchErrorLogs As cSearchErrorLogs = New cSearchErrorLogs


            'Clear the originalValues collection.
            mySearchErrorLogs.OriginalValues.Clear()


            ' No need to do anything special for the ID field.
            mySearchErrorLogs.ID = value.ID
            mySearchErrorLogs.OriginalValues.Add("ID", value.ID)

            mySearchErrorLogs.FFIDGrouping = value.FFIDGrouping
            mySearchErrorLogs.OriginalValues.Add("FFIDGrouping", value.FFIDGrouping)

            mySearchErrorLogs.StackTrace = value.StackTrace
            mySearchErrorLogs.OriginalValues.Add("StackTrace", value.StackTrace)

            ' No need to do anything special for the ErrorLogType field.
            mySearchErrorLogs.ErrorLogType = value.ErrorLogType
            mySearchErrorLogs.OriginalValues.Add("ErrorLogType", value.ErrorLogType)

            mySearchErrorLogs.Description = value.Description
            mySearchErrorLogs.OriginalValues.Add("Description", value.Description)

            mySearchErrorLogs.Computer = value.Computer
            mySearchErrorLogs.OriginalValues.Add("Computer", value.Computer)

            ' No need to do anything special for the Name field.
            mySearchErrorLogs.Name = value.Name
            mySearchErrorLogs.OriginalValues.Add("Name", value.Name)

            ' No need to do anything special for the SessionID field.
            mySearchErrorLogs.SessionID = value.SessionID
            mySearchErrorLogs.OriginalValues.Add("SessionID", value.SessionID)

            ' No need to do anything special for the Source field.
            mySearchErrorLogs.Source = value.Source
            mySearchErrorLogs.OriginalValues.Add("Source", value.Source)

            ' No need to do anything special for the SystemName field.
            mySearchErrorLogs.SystemName = value.SystemName
            mySearchErrorLogs.OriginalValues.Add("SystemName", value.SystemName)

            ' No need to do anything special for the Status field.
            mySearchErrorLogs.Status = value.Status
            mySearchErrorLogs.OriginalValues.Add("Status", value.Status)

            ' No need to do anything special for the UserID field.
            mySearchErrorLogs.UserID = value.UserID
            mySearchErrorLogs.OriginalValues.Add("UserID", value.UserID)

            ' No need to do anything special for the ErrorDt field.
            mySearchErrorLogs.ErrorDt = value.ErrorDt
            mySearchErrorLogs.OriginalValues.Add("ErrorDt", value.ErrorDt)

            'No need to do anything special for the InsertDt field.
            mySearchErrorLogs.InsertDt = value.InsertDt
            mySearchErrorLogs.OriginalValues.Add("InsertDt", value.InsertDt)

            ' LocalInsertDt is for display only and gets no OriginalValues entry. ToLocalTime
            ' treats an unspecified-kind value as UTC, so 12:00 UTC shows as 14:00 on a UTC+2
            ' machine.
            mySearchErrorLogs.LocalInsertDt = value.InsertDt.ToLocalTime()

            mySearchErrorLogs.DBSource = value.DBSource
            mySearchErrorLogs.OriginalValues.Add("DBSource", value.DBSource)

            Return mySearchErrorLogs

        End Function

#End Region 'Functions

    End Class
End Namespace
