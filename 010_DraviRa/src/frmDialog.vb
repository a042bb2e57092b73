Public Class frmDialog
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Autopower"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
