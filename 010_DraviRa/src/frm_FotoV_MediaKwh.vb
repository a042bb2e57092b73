''' <summary>
''' Média de consumo (kWh) do sistema fotovoltaico ID_SIST.
''' </summary>
Public Class frm_FotoV_MediaKwh
    Inherits System.Windows.Forms.Form

    Public ID_SIST As Integer = 0

    Public Sub New()
        Me.Text = "Média de consumo (kWh)"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
