''' <summary>
''' Tarefas agendadas do projeto corrente em árvore.
''' </summary>
Public Class frmTarefa
    Inherits System.Windows.Forms.Form

    Public Id_Form As String = ""
    Public DataTable_TreeView As DataTable
    Friend WithEvents trvInfo As New TreeView

    Public Sub New()
        Me.Text = "Tarefas"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(360, 300)
        ' Fill docking keeps the tree sized to the whole client area as the form is resized.
        trvInfo.Dock = DockStyle.Fill
        Me.Controls.Add(trvInfo)
    End Sub

    ''' <summary>
    ''' Hands the tree, the clear flag, the table and the date format to
    ''' UsrCGeneral.FillTreeView_Tarefas, which builds the nodes. Filtro, ColumnOrder, NodeParent
    ''' and ImgList are not passed on.
    ''' </summary>
    Public Sub FillTreeView_Agendamento(ByVal Trv As TreeView, ByVal Filtro As String, ByVal ClearNodes As Boolean, ByVal Dt As DataTable, ByVal ColumnOrder As String, ByVal NodeParent As TreeNode, ByVal FormatDate As String, ByVal ImgList As ImageList)
        UsrCGeneral.FillTreeView_Tarefas(Trv, ClearNodes, Dt, FormatDate)
    End Sub

End Class
