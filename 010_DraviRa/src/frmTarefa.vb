Public Class frmTarefa
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Tarefas"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
