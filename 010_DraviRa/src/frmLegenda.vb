''' <summary>
''' Inserção de legenda: o cabeçalho (Cab_Legenda) indica a legenda pedida.
''' </summary>
Public Class frmLegenda
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCabecalho As New Label
    Friend WithEvents btnClose As New Button

    Public Sub New()
        Me.Text = "Legenda"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(360, 110)
        lblCabecalho.SetBounds(10, 15, 340, 40)
        btnClose.Text = "Fechar" : btnClose.DialogResult = DialogResult.Cancel : btnClose.SetBounds(275, 72, 75, 25)
        Me.Controls.AddRange(New Control() {lblCabecalho, btnClose})
        Me.CancelButton = btnClose
    End Sub

    Public Property Cab_Legenda As String
        Get
            Return lblCabecalho.Text
        End Get
        Set(value As String)
            lblCabecalho.Text = value
        End Set
    End Property

End Class
