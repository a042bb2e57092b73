Public Class frmHomologation
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Homologação"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
