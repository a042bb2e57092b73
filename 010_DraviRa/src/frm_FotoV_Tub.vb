Public Class frm_FotoV_Tub
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Tubulação fotovoltaica"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
