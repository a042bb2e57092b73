Public Class frmLegenda
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Legenda"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
