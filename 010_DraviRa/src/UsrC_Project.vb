''' <summary>
''' Painel dos desenhos do projeto corrente (paleta Projetos): árvore dos desenhos e miniatura.
''' </summary>
Public Class UsrC_Project
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents trvDraw As New TreeView
    Friend WithEvents lblNameDwg As New Label
    Friend WithEvents Dwg As New PictureBox
    ''' <summary>
    ''' Set once by the constructor. When False, FillTreeView_DrawProject adds the project node
    ''' without drawing children.
    ''' </summary>
    Private mVar_ShowDrawings As Boolean = True

    Public Sub New()
        ' The parameterless constructor shows drawings.
        Me.New(True)
    End Sub

    Public Sub New(ByVal ShowDrawings As Boolean)
        mVar_ShowDrawings = ShowDrawings
        Dwg.Dock = DockStyle.Bottom
        Dwg.Height = 120
        Dwg.SizeMode = PictureBoxSizeMode.Zoom
        lblNameDwg.Dock = DockStyle.Bottom
        trvDraw.Dock = DockStyle.Fill
        ' trvDraw goes first in the collection and docking is laid out from the last control, so
        ' Dwg takes the bottom 120 pixels, the label sits above it, and the tree fills the rest.
        Me.Controls.AddRange(New Control() {trvDraw, lblNameDwg, Dwg})
    End Sub

    ''' <summary>
    ''' Desenhos do projeto corrente (GalravanDes).
    ''' </summary>
    Public Sub FillTreeView_DrawProject(ByVal Trv As TreeView, ByVal Filtro As String, ByVal ClearNodes As Boolean, ByVal NameProject As String, ByVal NodeParent As TreeNode)
        If ClearNodes Then Trv.Nodes.Clear()
        ' An empty name falls back to the current project name from LibraryRegister.
        If NameProject = "" Then NameProject = LibraryRegister.GetNameProject_Tactual()
        ' The project node goes at the root of Trv, so each call without ClearNodes adds another
        ' root.
        Dim NodeProject As TreeNode = Trv.Nodes.Add(NameProject)
        If mVar_ShowDrawings Then
            ' One child node per drawing name, in the order LibraryRegister returns them.
            For Each NameDwg As String In LibraryRegister.RetunAllDraw_Project("array")
                NodeProject.Nodes.Add(NameDwg)
            Next
        End If
        NodeProject.Expand()
        ' The label always shows the current drawing, whatever tree was filled.
        lblNameDwg.Text = LibraryRegister.GetNameDWG_Tactual()
    End Sub

End Class
