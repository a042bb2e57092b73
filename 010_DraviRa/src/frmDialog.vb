''' <summary>
''' Mensagem com título e corpo de texto; OK confirma e Cancelar recusa.
''' </summary>
Public Class frmDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCorpo As New TextBox
    Friend WithEvents btnOk As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Me.Text = "Autopower"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(460, 250)
        With txtCorpo
            .Multiline = True
            .ReadOnly = True
            .ScrollBars = ScrollBars.Vertical
            .SetBounds(10, 10, 440, 190)
        End With
        ' Setting DialogResult on the button closes a modal form with OK when clicked, so no Click
        ' handler is needed.
        btnOk.Text = "OK" : btnOk.DialogResult = DialogResult.OK : btnOk.SetBounds(290, 212, 75, 25)
        btnCancel.Text = "Cancelar" : btnCancel.DialogResult = DialogResult.Cancel : btnCancel.SetBounds(375, 212, 75, 25)
        Me.Controls.AddRange(New Control() {txtCorpo, btnOk, btnCancel})
        ' Enter presses OK and Esc presses Cancel, which closes with Cancel.
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Titulo is the window caption, so setting it replaces the "Autopower" set in the constructor.
    ''' </summary>
    Public Property Titulo As String
        Get
            Return Me.Text
        End Get
        Set(value As String)
            Me.Text = value
        End Set
    End Property

    ''' <summary>
    ''' CorpoMsg reads and writes the read-only text box directly, so only code can change the shown
    ''' message.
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
