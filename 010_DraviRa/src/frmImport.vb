''' <summary>
''' Importação dos dados do dimensionamento: o painel pnlDimens mostra a espera e o Timer1 fecha a
''' janela depois de exibida.
''' </summary>
Public Class frmImport
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlDimens As New Panel
    Friend WithEvents lblInfo As New Label
    Friend WithEvents Timer1 As New Timer

    Public Sub New()
        Me.Text = "Importação"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(360, 90)
        pnlDimens.SetBounds(0, 0, 360, 90)
        pnlDimens.Visible = False
        lblInfo.Text = "Importando dados do dimensionamento. Aguarde por favor..."
        lblInfo.SetBounds(10, 30, 340, 30)
        pnlDimens.Controls.Add(lblInfo)
        Me.Controls.Add(pnlDimens)
        Timer1.Interval = 200
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        RetornoFrmImport = True
        Me.Close()
    End Sub

End Class
