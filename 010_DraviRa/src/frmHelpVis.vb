Public Class frmHelpVis
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Ajuda"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
