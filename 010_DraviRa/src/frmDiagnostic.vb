''' <summary>
''' Diagnóstico do circuito automático: lista a tabela do mapeamento.
''' </summary>
Public Class frmDiagnostic
    Inherits System.Windows.Forms.Form

    Public TypeFunction As String = ""
    Friend WithEvents dgvDiagnostic As New DataGridView

    Public Sub New()
        Me.Text = "Diagnóstico do circuito"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 360)
        dgvDiagnostic.Dock = DockStyle.Fill
        ' ReadOnly together with AllowUserToAddRows False means the grid only shows the bound
        ' table's rows and accepts no edits or new rows.
        dgvDiagnostic.ReadOnly = True
        dgvDiagnostic.AllowUserToAddRows = False
        Me.Controls.Add(dgvDiagnostic)
    End Sub

    Public Property DataTable_Diagnostic As DataTable
        Get
            ' TryCast gives Nothing, not an exception, when no source is bound or the source is
            ' not a DataTable.
            Return TryCast(dgvDiagnostic.DataSource, DataTable)
        End Get
        Set(value As DataTable)
            dgvDiagnostic.DataSource = value
        End Set
    End Property

End Class
