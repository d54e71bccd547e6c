Namespace Infrastructure.Layout
    ''' <summary>A screen hosted in the shell: its header text shown across the top.</summary>
    Public Class BaseClass_Form
        Inherits Form
        Implements IDisposable

        Private ReadOnly lblHeader As New Label With {.Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft,
                                                      .BackColor = Color.MidnightBlue, .ForeColor = Color.WhiteSmoke,
                                                      .Font = New Font("Tahoma", 10.0!, FontStyle.Bold)}
        Protected WithEvents lblModifiedUser As New Label With {.AutoSize = True}
        Protected WithEvents lblmodifiedDate As New Label With {.AutoSize = True}
        ''' <summary>Takes the focus off the fields; it lies outside the visible area.</summary>
        Protected WithEvents txtFocus As New TextBox With {.Location = New Point(-100, -100), .Size = New Size(1, 1)}

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            Controls.AddRange(New System.Windows.Forms.Control() {txtFocus, lblModifiedUser, lblmodifiedDate, lblHeader})
        End Sub

        ''' <summary>Shown at the top of the form; it is the form's text as well.</summary>
        Public Property HeaderText As String
            Get
                Return lblHeader.Text
            End Get
            Set(ByVal value As String)
                lblHeader.Text = value
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' A view closed by a handler on a pool thread (ThreadOption.Background) would be disposed there while
        ''' the UI thread may still paint it; so the form, its components included, is disposed on its own UI thread.
        ''' </summary>
        Private Sub DisposeOnUIThread() Implements IDisposable.Dispose
            If InvokeRequired Then
                Invoke(New Action(AddressOf DisposeOnUIThread))
            Else
                Dispose()
            End If
        End Sub
    End Class

    ''' <summary>A window's content with the modified user and date at its foot.</summary>
    Public Class BaseClass_Simple_Popup
        Inherits Form

        Protected WithEvents lblModifiedUser As New Label With {.AutoSize = True}
        Protected WithEvents lblModifiedDate As New Label With {.AutoSize = True}

        Public Sub New()
            Controls.AddRange(New System.Windows.Forms.Control() {lblModifiedUser, lblModifiedDate})
        End Sub
    End Class
End Namespace
