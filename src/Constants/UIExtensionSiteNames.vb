' Module UI extension site names, the same set as the inherited infrastructure names.
Namespace Constants
    Public Class UIExtensionSiteNames
        Inherits TALMEBEX.Infrastructure.Interface.Constants.UIExtensionSiteNames
       
    End Class
End Namespace
