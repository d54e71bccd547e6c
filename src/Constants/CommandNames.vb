' Module command-name constants; adds nothing to the inherited infrastructure names.
Namespace Constants
    Public Class CommandNames
        Inherits TALMEBEX.Infrastructure.Interface.Constants.CommandNames


    End Class
End Namespace
