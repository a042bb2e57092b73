''' <summary>
''' Propriedades do ambiente reconhecido (código, nome e área), para confirmação.
''' </summary>
Public Class frmPropAmb
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCorpo As New TextBox
    Friend WithEvents btnOk As New Button

    Public Sub New()
        Me.Text = "Propriedades do ambiente"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(380, 200)
        With txtCorpo
            .Multiline = True
            .ReadOnly = True
            .SetBounds(10, 10, 360, 140)
        End With
        ' Because DialogResult is set, clicking OK closes the form when it was opened with
        ' ShowDialog and returns OK to the caller. AcceptButton below lets Enter do the same.
        btnOk.Text = "OK" : btnOk.DialogResult = DialogResult.OK : btnOk.SetBounds(295, 162, 75, 25)
        Me.Controls.AddRange(New Control() {txtCorpo, btnOk})
        Me.AcceptButton = btnOk
    End Sub

    ''' <summary>
    ''' Reads and writes the read-only text box directly, so set it before showing the form. Line
    ''' breaks need CRLF to appear in a multiline TextBox.
    ''' </summary>
    Public Property CorpoMsg As String
        Get
            Return txtCorpo.Text
        End Get
        Set(value As String)
            txtCorpo.Text = value
        End Set
    End Property

End Class
