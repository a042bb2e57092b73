Public Class frmPropAmb
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Propriedades do ambiente"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
