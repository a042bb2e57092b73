Public Class frm_FotoV_MediaKwh
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Média de consumo (kWh)"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
