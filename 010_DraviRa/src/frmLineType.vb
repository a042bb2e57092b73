Public Class frmLineType
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Tipo de linha"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
