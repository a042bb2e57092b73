Public Class frmDiagnostic
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Diagnóstico do circuito"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
