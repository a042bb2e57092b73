Public Class frmLoading
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Carregando"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
