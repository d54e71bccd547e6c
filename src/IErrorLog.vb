''' <summary>
''' Implementers must supply three subs; only SetCursor takes an argument, a Windows Forms cursor.
''' </summary>
Public Interface IErrorLog
    Sub BindData()
    Sub SetCursor(ByVal theCursor As System.Windows.Forms.Cursor)
    Sub PrepareToClose()
End Interface
