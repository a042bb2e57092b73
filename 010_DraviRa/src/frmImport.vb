Public Class frmImport
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Importação"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
