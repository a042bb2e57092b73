Imports System.IO
Imports Xunit

''' <summary>
''' 026: the project manager as 010 opens it (CDialogPrjManager.DoModal), over the projects and
''' drawings of GalraVan.mdb and the project folders.
''' </summary>
Public Class PrjManagerTests
    Inherits BrazilianCulture

    ''' <summary>Client 1 with project P1 (id 3) and its drawings D1 (the open one) and D2.</summary>
    Private Shared Sub Projects()
        ' OpenProject makes project 3, named P1, the current one with D1 as its open drawing. That
        ' is what lets the refusal test tell D1 apart from D2.
        OpenProject(3, "P1", "D1")
        ' The four GALRAVAN tables are reset before any row is inserted, so each test starts from
        ' only the rows written below.
        Reset("GALRAVAN", "GalravanDes", "GalravanDef", "GalravanCli")
        ' Client 1 is inserted with IDT_ATIVO 'T'. Its DES_NOME 'Cliente' is the root text that
        ' the tree paths below start from.
        Exec("GALRAVAN", "Insert Into GalravanCli (ID_CLIENTE, DES_NOME, IDT_ATIVO) Values (1, 'Cliente', 'T')")
        ' Project P1 gets Id 3, the id passed to OpenProject, and is tied to client 1 through
        ' Id_Cliente.
        Exec("GALRAVAN", "Insert Into GalravanDef (PrjTipo, PrjNome, Id, Version, Id_Cliente) Values ('apwr', 'P1', 3, '2012', 1)")
        For Each Dwg As String In {"D1", "D2"}
            ' The drawing path and name go in as the two ? parameters. The path is stored relative
            ' to the application folder, as "P1\D1.dwg".
            Exec("GALRAVAN", "Insert Into GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, Id) Values ('P1', 'apwr', ?, ?, 3)", "P1\" & Dwg & ".dwg", Dwg)
            ' Each drawing gets an empty file under the application folder's P1, so the delete,
            ' rename and missing-file tests have real files to act on or remove.
            File.WriteAllText(Path.Combine(AppFolder(), "P1", Dwg & ".dwg"), "")
        Next
    End Sub

    ''' <summary>Chooses the drawing in the tree (client\project\drawing) as the mouse does, clicks Excluir desenho (or the button given) and leaves.</summary>
    Private Shared Sub DeleteDrawing(ByVal f As Form, ByVal NodePath As String, Optional ByVal Button As String = "btnDeleteDes")
        Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "trvProjeto")
        Dim Node As TreeNode = Nothing
        For Each Name As String In NodePath.Split("\"c)
            ' The first segment is matched among the root nodes and each later one among the
            ' children of the node before. Single throws when a name is absent or repeated, so a
            ' wrong path fails the test instead of acting on another node.
            Node = If(Node Is Nothing, Tree.Nodes, Node.Nodes).Cast(Of TreeNode)().Single(Function(n) n.Text = Name)
        Next
        ' trvProjeto_NodeMouseClick is a non-public instance method, so it is found by reflection.
        ' It is invoked with a single left click on the chosen node, the same arguments the tree
        ' would raise.
        f.GetType().GetMethod("trvProjeto_NodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(f, {Tree, New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 1, 0, 0)})
        ' Button defaults to the delete button. The rename tests pass btnRenameDes and reuse the
        ' same node choice.
        Driver.Click(f, Button)
        ' Leaving closes the manager so that DoModal returns and Run can finish.
        Driver.Click(f, "btnSair")
    End Sub

    <Fact>
    Public Sub DoModal_DeletesTheChosenDrawingAndItsFiles()
        Projects()
        Dim Dialog As New Driver
        Dialog.On("frmGerProjetos", AfterLoad(Sub(f) DeleteDrawing(f, "Cliente\P1\D2")))
        ' Handlers registered under an empty name answer the prompts. Here the confirmation of the
        ' deletion is answered with AgendaTests.Yes.
        Dialog.On("", AddressOf AgendaTests.Yes)
        Dialog.Run(Sub() Call New APWRPRJMG.CDialogPrjManager().DoModal())

        Assert.Equal({"D1"}, Query("GALRAVAN", "Select PrjDwgNome From GalravanDes").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.False(File.Exists(Path.Combine(AppFolder(), "P1", "D2.dwg")))
        Assert.True(File.Exists(Path.Combine(AppFolder(), "P1", "D1.dwg")))
    End Sub

    <Fact>
    Public Sub DoModal_RefusesToDeleteTheOpenDrawing()
        Projects()
        Dim Dialog As New Driver
        Dialog.On("frmGerProjetos", AfterLoad(Sub(f) DeleteDrawing(f, "Cliente\P1\D1")))
        ' No prompt handler is registered, because the open drawing must be refused before any
        ' confirmation.
        Dialog.Run(Sub() Call New APWRPRJMG.CDialogPrjManager().DoModal())

        ' The refusal is read from the messages the driver collected during the run.
        Assert.Contains(Dialog.Messages, Function(m) m.Contains("desenho atual"))
        Assert.Equal(2, Query("GALRAVAN", "Select * From GalravanDes").Rows.Count)
        Assert.True(File.Exists(Path.Combine(AppFolder(), "P1", "D1.dwg")))
    End Sub

    <Fact>
    Public Sub DoModal_LeavesTheRecordOfADrawingWhoseFileIsMissingUnrenamed()
        Projects()
        ' D2 keeps its record but loses its file before the rename is tried.
        File.Delete(Path.Combine(AppFolder(), "P1", "D2.dwg"))
        Dim Dialog As New Driver
        Dialog.On("frmGerProjetos", AfterLoad(Sub(f) DeleteDrawing(f, "Cliente\P1\D2", "btnRenameDes")))
        Dialog.On("frmRenomear",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtNomeNovo").Text = "D3"
                      Driver.Click(f, "cmdConfirmar")
                  End Sub)
        ' Two answers are registered, one for each prompt the rename of a drawing without a file
        ' may raise.
        Dialog.On("", AddressOf AgendaTests.Yes, AddressOf AgendaTests.Yes)
        Dialog.Run(Sub() Call New APWRPRJMG.CDialogPrjManager().DoModal())

        ' The record still reads D2: a missing file leaves the name in the table unchanged.
        Assert.Equal({"D1", "D2"}, Query("GALRAVAN", "Select PrjDwgNome From GalravanDes Order By PrjDwgNome").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub DoModal_RenamesADrawingTypedWithItsExtension()
        Projects()
        Dim Dialog As New Driver
        Dialog.On("frmGerProjetos", AfterLoad(Sub(f) DeleteDrawing(f, "Cliente\P1\D2", "btnRenameDes")))
        Dialog.On("frmRenomear",
                  Sub(f)
                      ' The new name is typed with an upper-case extension to check that it is not
                      ' appended a second time.
                      Driver.Ctl(Of TextBox)(f, "txtNomeNovo").Text = "D3.DWG"
                      Driver.Click(f, "cmdConfirmar")
                  End Sub)
        Dialog.On("", AddressOf AgendaTests.Yes)
        Dialog.Run(Sub() Call New APWRPRJMG.CDialogPrjManager().DoModal())

        ' Exactly one file matching D3*.dwg must exist, and its name must be D3.dwg. A doubled
        ' name such as D3.DWG.dwg would fail this check.
        Assert.Equal({"D3.dwg"}, Directory.GetFiles(Path.Combine(AppFolder(), "P1"), "D3*.dwg").Select(AddressOf Path.GetFileName))
        Assert.Equal({"D1", "D3"}, Query("GALRAVAN", "Select PrjDwgNome From GalravanDes Order By PrjDwgNome").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>The backup of drawing D2 picked as the file dialog does and restored into P1, where D2 is listed.</summary>
    <Fact>
    Public Sub DoModal_RestoresADrawingListedInTheProjectWithoutASecondRecord()
        Projects()
        Dim Backup As String = Path.Combine(Path.GetTempPath(), "PrjManagerTests")
        Directory.CreateDirectory(Backup)
        File.WriteAllText(Path.Combine(Backup, "D2.dwg"), "")
        Dim Dialog As New Driver
        Dialog.On("frmGerProjetos", AfterLoad(Sub(f)
                                                  Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "trvProjeto")
                                                  ' The project node P1 is chosen here, not a drawing
                                                  ' node, because the restore targets the project.
                                                  Dim Node As TreeNode = Tree.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Cliente").Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "P1")
                                                  f.GetType().GetMethod("trvProjeto_NodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                                                      .Invoke(f, {Tree, New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 1, 0, 0)})
                                                  Driver.Ctl(Of RadioButton)(f, "rdoDesenho").Checked = True
                                                  ' The backup path is typed into txtLocal_Origem in
                                                  ' place of picking it in the file dialog.
                                                  Driver.Ctl(Of TextBox)(f, "txtLocal_Origem").Text = Path.Combine(Backup, "D2.dwg")
                                                  Driver.Click(f, "btnRestProjDes")
                                                  Driver.Click(f, "btnSair")
                                              End Sub))
        Dialog.On("", AddressOf AgendaTests.Yes, AddressOf AgendaTests.Yes, AddressOf AgendaTests.Yes)
        Dialog.Run(Sub() Call New APWRPRJMG.CDialogPrjManager().DoModal())

        ' Only D1 and D2 are listed: restoring D2, already present in P1, adds no second record.
        Assert.Equal({"D1", "D2"}, Query("GALRAVAN", "Select PrjDwgNome From GalravanDes Order By PrjDwgNome").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

End Class
