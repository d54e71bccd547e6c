' Stands in for the Composite UI Application Block's smart parts and workspaces: a small replacement
' written from what this program calls, not the library itself.
Imports Microsoft.Practices.CompositeUI.SmartParts

Namespace Microsoft.Practices.CompositeUI.SmartParts

    ''' <summary>Marks a view that a workspace shows.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class SmartPartAttribute
        Inherits Attribute
    End Class

    ''' <summary>How a window workspace shows a view: its window's title, and whether it is modal.</summary>
    Public Class WindowSmartPartInfo
        Public Property Title As String
        Public Property Modal As Boolean
    End Class
End Namespace

Namespace Microsoft.Practices.CompositeUI

    Public Interface IWorkspace
        ''' <summary>Shows the view; info may be Nothing.</summary>
        Sub Show(ByVal smartPart As Object, ByVal info As WindowSmartPartInfo)
        ''' <summary>Closes the view if this workspace shows it; any thread may call it.</summary>
        Sub Close(ByVal smartPart As Object)
    End Interface

    ''' <summary>Shows views inside itself, the last one shown on top.</summary>
    Public Class DeckWorkspace
        Inherits Panel
        Implements IWorkspace

        Public Overloads Sub Show(ByVal smartPart As Object, ByVal info As WindowSmartPartInfo) Implements IWorkspace.Show
            Dim view = CType(smartPart, Control)
            view.Dock = DockStyle.Fill
            Controls.Add(view)
            view.Show()
            view.BringToFront()
        End Sub

        Public Sub Close(ByVal smartPart As Object) Implements IWorkspace.Close
            If InvokeRequired Then
                Invoke(New Action(Of Object)(AddressOf Close), smartPart)
            ElseIf Controls.Contains(TryCast(smartPart, Control)) Then
                Controls.Remove(CType(smartPart, Control))
            End If
        End Sub
    End Class

    ''' <summary>Shows each view in a window of its own; Show returns when a modal one closes.</summary>
    Public Class WindowWorkspace
        Implements IWorkspace

        Private ReadOnly _owner As Form
        Private ReadOnly _windows As New Dictionary(Of Object, Form)

        Public Sub New(ByVal owner As Form)
            _owner = owner
        End Sub

        Public Sub Show(ByVal smartPart As Object, ByVal info As WindowSmartPartInfo) Implements IWorkspace.Show
            Dim view = CType(smartPart, Control)
            Dim window As New Form With {.ClientSize = view.Size, .ShowInTaskbar = False,
                                         .StartPosition = FormStartPosition.CenterParent,
                                         .Text = If(info Is Nothing, "", info.Title)}
            view.Dock = DockStyle.Fill
            window.Controls.Add(view)
            view.Show()
            SyncLock _windows
                _windows(smartPart) = window
            End SyncLock
            AddHandler window.FormClosed, Sub()
                                              SyncLock _windows
                                                  _windows.Remove(smartPart)
                                              End SyncLock
                                          End Sub
            If info IsNot Nothing AndAlso info.Modal Then
                ' Mono disables every other open form while a dialog shows, the view (a form) too.
                AddHandler window.Shown, Sub() view.Enabled = True
                window.ShowDialog(_owner)
                window.Dispose()
            Else
                window.Show(_owner)
            End If
        End Sub

        Public Sub Close(ByVal smartPart As Object) Implements IWorkspace.Close
            Dim window As Form = Nothing
            SyncLock _windows
                If Not _windows.TryGetValue(smartPart, window) Then Return
            End SyncLock
            If window.InvokeRequired Then
                window.Invoke(New Action(Of Object)(AddressOf Close), smartPart)
            Else
                window.Controls.Remove(CType(smartPart, Control))
                window.Close()
            End If
        End Sub
    End Class
End Namespace
