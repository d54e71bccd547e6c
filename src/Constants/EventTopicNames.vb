' Module event-topic names: the inherited infrastructure topics plus one error-log popup topic.
Namespace Constants
    Public Class EventTopicNames
        Inherits TALMEBEX.Infrastructure.Interface.Constants.EventTopicNames


        Public Const ErrorLogPopUp As String = "Error Log Pop Up"


    End Class
End Namespace
