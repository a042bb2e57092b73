''' <summary>
''' Form that only sets its title and centres itself on screen.
''' </summary>
Public Class frmHelpWeb
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Novidades"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
