Imports TALMEBEX.SystemWide.ErrorLogs.Interface
Imports TALMEBEX.Services.SystemAdministration
Imports TALMEBEX.Services.SystemAdministration.BusinessObjects
Imports TALMEBEX.SystemWide.ErrorLogs.Interface.BusinessEntities
Imports TALMEBEX.LoginController.Interface.Services

Namespace EntityTranslators
    ''' <summary>
    ''' Maps the search results dataset between the client entity and the service entity. Both the
    ''' active and the deleted result lists are carried across.
    ''' </summary>
    Public Class ErrorLogSearchResultsDatasetTranslator
        Inherits TALMEBEX.Infrastructure.Library.EntityTranslators.EntityMapperTranslator(Of cErrorLogSearchResultsDatasetEntity, ErrorLogSearchResultsDatasetEntity)

#Region "Parameters"

#Region "Methods"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A given session id is used as is. An empty one leaves the lookup to GetSessionID.
        ''' </summary>
        Public Sub New(ByVal sessionId As Guid)
            MyBase.New()
            Me._sessionId = sessionId
        End Sub

        Private _sessionId As Guid

        Public Overridable Property SessionID() As Guid
            Get
                Return Me._sessionId
            End Get
            Set(ByVal Value As Guid)
                Me._sessionId = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored session id, or asks a new login service for the current one when none
        ''' was set. An unassigned Guid is Guid.Empty, so an instance built with the parameterless
        ''' constructor always falls back to the login service.
        ''' </summary>
        Private Function GetSessionID() As Guid
            Dim result As Guid = Guid.Empty
            Dim nullGuid As Guid
            If Me._sessionId.Equals(nullGuid) OrElse Me._sessionId.Equals(Guid.Empty) Then
                Dim service As ILoginService = New TALMEBEX.LoginController.Services.LoginService
                result = service.GetSessionID
            Else
                result = Me._sessionId
            End If
            Return result
        End Function

#End Region 'Methods

#End Region 'Parameters

#Region "Functions"

        ''' <summary>
        ''' The session id always comes from GetSessionID and never from value. Both client lists
        ''' must be non-null, because ToArray is called on each of them. Service messages are not
        ''' sent back to the service.
        ''' </summary>
        Protected Overrides Function BusinessToService(ByVal service As Infrastructure.Interface.Services.IEntityTranslatorService, ByVal value As cErrorLogSearchResultsDatasetEntity) As ErrorLogSearchResultsDatasetEntity

            ' Create a new instance of a ErrorLogSearchResultsDatasetEntity entity.
            Dim myNewErrorLogSearchResultsDataset As ErrorLogSearchResultsDatasetEntity = New ErrorLogSearchResultsDatasetEntity

            ' Translate the sessionID.
            myNewErrorLogSearchResultsDataset.SessionID = Me.GetSessionID

            'Translate the Collection of active (non-deleted) search results.
            myNewErrorLogSearchResultsDataset.SearchErrorLogsList = service.Translate(Of SearchErrorLogs())(value.cSearchErrorLogsList.ToArray)

            'Translate the Collection of deleted search results.
            myNewErrorLogSearchResultsDataset.SearchErrorLogsDeletedList = service.Translate(Of SearchErrorLogs())(value.cSearchErrorLogsDeletedList.ToArray)

            Return myNewErrorLogSearchResultsDataset

        End Function

        ''' <summary>
        ''' Service messages only travel from the service to the client. The session id is not
        ''' copied onto the client dataset.
        ''' </summary>
        Protected Overrides Function ServiceToBusiness(ByVal service As Infrastructure.Interface.Services.IEntityTranslatorService, ByVal value As ErrorLogSearchResultsDatasetEntity) As cErrorLogSearchResultsDatasetEntity

            ' Create a new instance of a ErrorLogSearchResultsDataset client entity.
            Dim myNewErrorLogSearchResultsDataset As cErrorLogSearchResultsDatasetEntity = New cErrorLogSearchResultsDatasetEntity()

            'Translate the service messages.
            myNewErrorLogSearchResultsDataset.cServiceMessages = New Infrastructure.Interface.BusinessEntities.ClientList(Of String)(value.ServiceMessages)

            'get the cSearchErrorLogs client list from the service object.
            Dim mySearchErrorLogsList As cSearchErrorLogs() = service.Translate(Of cSearchErrorLogs())(value.SearchErrorLogsList)

            'Set the dataset's List to the list we just got.
            myNewErrorLogSearchResultsDataset.cSearchErrorLogsList = New Infrastructure.Interface.BusinessEntities.ClientList(Of cSearchErrorLogs)(mySearchErrorLogsList)


            'get the deleted cSearchErrorLogs client list from the service object.
            Dim mySearchErrorLogsDeletedList As cSearchErrorLogs() = service.Translate(Of cSearchErrorLogs())(value.SearchErrorLogsDeletedList)

            'Set the dataset's DeletedList to the list we just got.
            myNewErrorLogSearchResultsDataset.cSearchErrorLogsDeletedList = New Infrastructure.Interface.BusinessEntities.ClientList(Of cSearchErrorLogs)(mySearchErrorLogsDeletedList)

            Return myNewErrorLogSearchResultsDataset

        End Function

#End Region 'Functions

    End Class
End Namespace
