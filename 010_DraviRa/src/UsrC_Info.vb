''' <summary>
''' Painel das potências por quadro (paleta Quadros): lista a tabela DtRegister.
''' </summary>
Public Class UsrC_Info
    Inherits System.Windows.Forms.UserControl

    Public Id_Form As String = ""
    Public DtRegister As DataTable
    Friend WithEvents dgvInfo As New DataGridView

    Public Sub New()
        Me.New("")
    End Sub

    Public Sub New(ByVal IdForm As String)
        Id_Form = IdForm
        dgvInfo.Dock = DockStyle.Fill
        dgvInfo.ReadOnly = True
        dgvInfo.AllowUserToAddRows = False
        Me.Controls.Add(dgvInfo)
    End Sub

    ''' <summary>
    ''' Mostra os quadros de DtRegister.
    ''' </summary>
    Public Sub FunctionQdc()
        dgvInfo.DataSource = DtRegister
    End Sub

End Class
