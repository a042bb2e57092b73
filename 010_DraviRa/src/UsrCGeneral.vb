''' <summary>
''' Painel das tarefas agendadas (paleta Agenda).
''' </summary>
Public Class UsrCGeneral
    Inherits System.Windows.Forms.UserControl

    Public Id_Form As String = ""
    ''' <summary>
    ''' The tree is created here and docked in the constructor, but the fill methods write to
    ''' whatever TreeView they are given.
    ''' </summary>
    Friend WithEvents trvInfo As New TreeView

    Public Sub New()
        trvInfo.Dock = DockStyle.Fill
        Me.Controls.Add(trvInfo)
    End Sub

    Public Sub FillTreeView_Agendamento(ByVal Trv As TreeView, ByVal Filtro As String, ByVal ClearNodes As Boolean, ByVal Dt As DataTable, ByVal ColumnOrder As String, ByVal NodeParent As TreeNode, ByVal FormatDate As String, ByVal ImgList As ImageList)
        ' Delegates to FillTreeView_Tarefas, so the nodes are added at the root of Trv.
        FillTreeView_Tarefas(Trv, ClearNodes, Dt, FormatDate)
    End Sub

    ''' <summary>
    ''' Um nó por tarefa, com os campos da linha (datas no formato indicado).
    ''' </summary>
    Friend Shared Sub FillTreeView_Tarefas(ByVal Trv As TreeView, ByVal ClearNodes As Boolean, ByVal Dt As DataTable, ByVal FormatDate As String)
        ' Clearing comes before the Nothing check, so ClearNodes with no table leaves the tree
        ' empty.
        If ClearNodes Then Trv.Nodes.Clear()
        If Dt Is Nothing Then Exit Sub
        For Each row As DataRow In Dt.Rows
            Dim Campos As New List(Of String)
            For Each Col As DataColumn In Dt.Columns
                ' Null columns are dropped, not shown as blanks: values A, null, C give the node
                ' "A - C".
                If IsDBNull(row(Col)) Then Continue For
                If TypeOf row(Col) Is Date Then
                    ' Only Date values use FormatDate. Every other type uses ToString.
                    Campos.Add(Format(CDate(row(Col)), FormatDate))
                Else
                    Campos.Add(row(Col).ToString)
                End If
            Next
            ' One root node per row. A row whose columns are all null gives a node with empty
            ' text.
            Trv.Nodes.Add(String.Join(" - ", Campos))
        Next
    End Sub

End Class
