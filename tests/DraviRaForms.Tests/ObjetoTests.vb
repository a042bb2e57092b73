''' <summary>
''' Drawing objects and their details: the forms that show, edit and remove the details related to
''' a symbol, and the materials related to it, opened by their commands through the CAD host, under
''' Brazilian settings (decimal comma), as their users run them.
''' </summary>
<Collection("Plugin")>
Public Class ObjetoTests
    Inherits BrazilianCulture

    ''' <summary>
    ''' The shared constructor starts the plugin once for the class before any of its tests runs.
    ''' </summary>
    Shared Sub New()
        PluginStart()
    End Sub

    ''' <summary>The catalogue rows of one detailed symbol (class 9301, symbol 930101, detail 930001).</summary>
    Private Shared Sub Catalogue()
        ' Deleting before inserting lets a rerun succeed even when a failed test left these rows
        ' behind.
        Exec("APOWER", "Delete From AeleClas Where CodClas = '9301'")
        Exec("APOWER", "Delete From AeleBase Where CodEle In ('930001', '930101')")
        ' ClasDes 'Caixas' and EleLeg 'Tomada' make up the "Caixas - Tomada" text that the detail
        ' overview test looks for.
        Exec("APOWER", "Insert Into AeleClas (CodClas, ClasDes, ClasPCon, CodGrp) Values ('9301', 'Caixas', 'CEL', 93)")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleLeg, EleNome) Values ('930001', '9301', 'Caixa 4x2', 'CX42')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleLeg, EleNome) Values ('930101', '9301', 'Tomada', 'TOM')")
    End Sub

    ''' <summary>
    ''' This removes only the rows Catalogue inserted; tests call it before their asserts so a
    ''' failing assert leaves no catalogue rows.
    ''' </summary>
    Private Shared Sub DropCatalogue()
        Exec("APOWER", "Delete From AeleClas Where CodClas = '9301'")
        Exec("APOWER", "Delete From AeleBase Where CodEle In ('930001', '930101')")
    End Sub

    ''' <summary>The symbol 930101 carrying the detail 930001 (quantity 3) as the detail form relates it; returns its handle.</summary>
    Private Shared Function DetailedSymbol() As String
        ' The layers of the detail markers, as the drawing has them once details were made.
        AddLayer("GERENCIADOR_DETALHES", "GERENCIADOR_DETALHESTUB")
        ' APWR_DET_930001 holds the app name, class, element and then the 1040 real quantity. That
        ' makes index 3 the quantity the update test reads, and APWR_DETFULL names the detail
        ' group.
        Return InsertBlock("S930101", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9301"), New TypedValue(1000, "930101"),
                                                       New TypedValue(1001, "APWR_DETFULL"), New TypedValue(1000, "APWR_DET_930001"),
                                                       New TypedValue(1001, "APWR_DET_930001"), New TypedValue(1000, "9301"), New TypedValue(1000, "930001"), New TypedValue(1040, 3.0)),
                           Position:=New Point3d(5, 5, 0))
    End Function

    ''' <summary>The catalogue, the material 930201 (unit 93) and the symbol 930101 with no material; its handle.</summary>
    Private Shared Function MaterialSymbol() As String
        ' DropMaterials runs before the inserts, so unit 93 and material 930201 can be inserted
        ' again without clashing with leftovers.
        Catalogue()
        DropMaterials()
        Exec("APOWER", "Insert Into AeleUnit (CodUnit, UnitDes, UnitBase) Values ('93', 'Peça', 'pç')")
        Exec("APOWER", "Insert Into AeleInsu (CodInsu, InsuDes, InsuVol, CodUnit, InsuPrec) Values ('930201', 'Parafuso 4x40', '-', '93', 0.5)")
        Return DetailedSymbol()
    End Function

    Private Shared Sub DropMaterials()
        Exec("APOWER", "Delete From AeleLMtsC Where CodEle = '930101'")
        Exec("APOWER", "Delete From AeleInsu Where CodInsu Like '9302%'")
        Exec("APOWER", "Delete From AeleUnit Where CodUnit = '93'")
    End Sub

    ''' <summary>A line of the drawing, no object of the project; returns its handle.</summary>
    Friend Shared Function PlainLine() As String
        ' The line is appended to model space and committed inside its own transaction, so its
        ' handle exists in the drawing before it is returned as a pick.
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Drawing()), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim L As New Line(New Point3d(0, 0, 0), New Point3d(10, 0, 0))
            Ms.AppendEntity(L)
            Tr.AddNewlyCreatedDBObject(L, True)
            Tr.Commit()
            Return L.Handle.ToString()
        End Using
    End Function

    ''' <summary>A modeless form opened by its Lisp function, driven until it closes.</summary>
    Private Shared Sub Modeless(ByVal Lisp As String, ByVal FormName As String, ParamArray Picks() As String)
        ' The Lisp call starts a modeless form and returns. The loop then pumps messages, letting
        ' the Driver handlers act, until no undisposed form with that name is open; the 10 ms
        ' sleep keeps the wait from spinning.
        Host.Run(Sub()
                     Host.Execute(Lisp)
                     While Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = FormName AndAlso Not f.IsDisposed)
                         Application.DoEvents()
                         Threading.Thread.Sleep(10)
                     End While
                 End Sub, Picks)
    End Sub

    <Fact>
    Public Sub ObjDetail_ChangesTheQuantityOfTheDetailOfTheObjectPicked()
        Catalogue()
        Dim Handle As String = DetailedSymbol()

        Dim Dialog As New Driver
        Dialog.On("frmObjDetail",
                  Sub(f)
                      Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "trvData")
                      ' The first child of the root node that carries a Tag is taken as the detail
                      ' to edit. First throws if the tree shows none.
                      Tree.SelectedNode = Tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Tag IsNot Nothing)
                      Driver.Click(f, "btnUpdateDetail")
                      Driver.Ctl(Of TextBox)(f, "txtQuant").Text = "7"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("PropriedadesObjeto", Handle))
        DropCatalogue()

        ' The quantity sits at index 3 of the detail's xdata, so saving "7" replaces the 3.0
        ' written by DetailedSymbol.
        Assert.Equal(7.0, CDbl(XData(Handle, "APWR_DET_930001")(3).Value))
    End Sub

    <Fact>
    Public Sub ObjDetail_DeletesTheDetailOfTheObjectPicked()
        Catalogue()
        Dim Handle As String = DetailedSymbol()

        Dim Dialog As New Driver
        Dialog.On("frmObjDetail",
                  Sub(f)
                      Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "trvData")
                      Tree.SelectedNode = Tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Tag IsNot Nothing)
                      Driver.Click(f, "btnUpdateDetail")
                      Driver.Click(f, "btnDelete")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("PropriedadesObjeto", Handle))
        DropCatalogue()

        ' Deleting the detail removes both its own group and the APWR_DETFULL list, while the APWR
        ' point data stays on the block.
        Assert.Null(XData(Handle, "APWR_DET_930001"))
        Assert.Null(XData(Handle, "APWR_DETFULL"))
        Assert.NotNull(XData(Handle, "APWR"))
    End Sub

    <Fact>
    Public Sub ObjDetail_ShowsTheObjectPicked_WhoseElementIsNotInTheCatalogue()
        Catalogue()
        ' Element 930199 has no AeleBase row, so the form must still open on a block whose element
        ' the catalogue lacks.
        Dim Handle As String = InsertBlock("S930199", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9301"), New TypedValue(1000, "930199")),
                                           Position:=New Point3d(5, 5, 0))

        Dim Shown As String = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmObjDetail",
                  Sub(f)
                      Shown = Driver.Ctl(Of TreeView)(f, "trvData").Nodes(0).Text
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Host.Run("PropriedadesObjeto", Handle))
        DropCatalogue()

        Assert.Equal("Informações relacionadas ao objeto:", Shown)
    End Sub

    <Fact>
    Public Sub VisAllObjectDetail_ListsTheDetailedObjectsOfTheDrawing()
        Catalogue()
        DetailedSymbol()

        Dim Itens As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmVisAllObjectDetail",
                  Sub(f)
                      ' Only objects are checked, not conduits, so the consult lists the detailed
                      ' symbols.
                      Driver.Ctl(Of CheckBox)(f, "chkObj").Checked = True
                      Driver.Ctl(Of CheckBox)(f, "chkTub").Checked = False
                      Driver.Click(f, "btnConsult")
                      For Each Node As TreeNode In Driver.Ctl(Of TreeView)(f, "trvVisObj").Nodes(0).Nodes
                          Itens.Add(Node.Text)
                      Next
                  End Sub,
                  Sub(f) Driver.Click(f, "btnCancelSel"))
        Dialog.Run(Sub() Host.Run("VisualizaDetalheObjetos"))
        DropCatalogue()

        Assert.Contains(Itens, Function(t) t.StartsWith("Caixas - Tomada"))
    End Sub

    <Fact>
    Public Sub DetailDelete_RemovesTheDetailsOfTheSymbolPicked()
        Catalogue()
        Dim Handle As String = DetailedSymbol()

        Dim Dialog As New Driver
        Dialog.On("frmDetailDelete",
                  Sub(f)
                      ' rdoSingle selects a single object; the handle passed to Modeless answers
                      ' the pick made by btnSelectObj.
                      Driver.Ctl(Of RadioButton)(f, "rdoSingle").Checked = True
                      Driver.Click(f, "btnSelectObj")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Modeless("(APWR_DETAIL_DeleteObject)", "frmDetailDelete", Handle))
        DropCatalogue()

        Assert.Null(XData(Handle, "APWR_DET_930001"))
        Assert.Null(XData(Handle, "APWR_DETFULL"))
        Assert.NotNull(XData(Handle, "APWR"))
    End Sub

    <Fact>
    Public Sub LMatDetalhe_RelatesTheMaterialChosenToTheObjectPicked()
        Dim Handle As String = MaterialSymbol()
        Exec("APOWER", "Insert Into AeleInsu (CodInsu, InsuDes, InsuVol, CodUnit, InsuPrec) Values ('930202', 'Bucha 6mm', '-', '93', 0.2)")

        ' Two saves in a row, the grid painted after each (Mono's grid throws when re-bound while it sizes its columns to their cells).
        Dim Salva = Function(Codigo As String, Quantidade As String) As Action(Of Form)
                        Return Sub(f)
                                   Driver.Ctl(Of ComboBox)(f, "cboInsumo").SelectedValue = Codigo
                                   Driver.Ctl(Of TextBox)(f, "txtQtdObj").Text = Quantidade
                                   Driver.Ctl(Of TextBox)(f, "txtDesNota").Text = "Fixação"
                                   Driver.Click(f, "btnAdd")
                                   Driver.Ctl(Of DataGridView)(f, "DGridLista").Refresh()
                               End Sub
                    End Function
        ' The second quantity of 930201 edits its relation.
        Dim Dialog As New Driver
        ' The saves are 4 of 930201, 2,5 of 930202, then 12,5 of 930201. Two rows are expected,
        ' with 930201 at 12,5 rather than 4.
        Dialog.On("frmLMatDetalhe", Salva("930201", "4"), Salva("930202", "2,5"), Salva("930201", "12,5"), Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("(Load_ApwrDetailMat)", Handle))

        ' The table is read before DropMaterials, which deletes these same AeleLMtsC rows.
        Dim Lista As DataTable = Query("APOWER", "Select * From AeleLMtsC Where CodEle = '930101' Order By CodInsu")
        DropMaterials()
        DropCatalogue()
        Assert.Equal(2, Lista.Rows.Count)
        Assert.Equal("930201", Lista.Rows(0)("CodInsu"))
        Assert.Equal(12.5, CDbl(Lista.Rows(0)("QtdObj")))
        Assert.Equal(Handle, Lista.Rows(0)("Des_Handle"))
        Assert.Equal("930202", Lista.Rows(1)("CodInsu"))
        Assert.Equal(2.5, CDbl(Lista.Rows(1)("QtdObj")))
    End Sub

    <Fact>
    Public Sub Insumo_SavesTheMaterialEnteredInTheForm()
        Catalogue()
        ' The next material code follows the highest one: the table holds only this test's rows, and
        ' the form reads them as in a new CAD session.
        Reset("APOWER", "AeleInsu")
        ' The static field is found by name through reflection. If frmInsumo no longer has a field
        ' called mVar_DtAeleInsu, GetField returns Nothing and this line throws.
        GetType(DraviRa.frmInsumo).GetField("mVar_DtAeleInsu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Exec("APOWER", "Insert Into AeleUnit (CodUnit, UnitDes, UnitBase) Values ('93', 'Peça', 'pç')")
        Exec("APOWER", "Insert Into AeleInsu (CodInsu, InsuDes, InsuVol, CodUnit, InsuPrec) Values ('930201', 'Parafuso 4x40', '-', '93', 0.5)")
        Dim Handle As String = DetailedSymbol()

        ' Saved with no price (0,00), then edited to 0,50, then picked again.
        Dim Preco As String = ""
        Dim Dialog As New Driver
        ' On its first showing frmLMatDetalhe opens frmInsumo through btnInsumo; it is closed on
        ' its second showing.
        Dialog.On("frmLMatDetalhe",
                  Sub(f) Driver.Click(f, "btnInsumo"),
                  Sub(f) Driver.Click(f, "btnClose"))
        ' frmInsumo is shown three times: to save a new material, to edit its price, and to find
        ' it again. With 930201 as the highest code, the new material takes 930202, which the
        ' third handler selects.
        Dialog.On("frmInsumo",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtInsuDes").Text = "Bucha 6mm"
                      Driver.Ctl(Of ComboBox)(f, "cboCodUnit").SelectedValue = "93"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtInsuPrec").Text = "0,50"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f)
                      Driver.Click(f, "btnNew")
                      Driver.Click(f, "btnSearch")
                      Driver.Ctl(Of ComboBox)(f, "cboInsu").SelectedValue = "930202"
                      Driver.Click(f, "btnSelect")
                      ' Preco keeps the text shown after selecting 930202; "0,50" converts to 0.5
                      ' under the Brazilian culture.
                      Preco = Driver.Ctl(Of TextBox)(f, "txtInsuPrec").Text
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("(Load_ApwrDetailMat)", Handle))

        Dim Insumo As DataTable = Query("APOWER", "Select * From AeleInsu Where InsuDes = 'Bucha 6mm'")
        Exec("APOWER", "Delete From AeleInsu Where InsuDes In ('Bucha 6mm', 'Parafuso 4x40')")
        Exec("APOWER", "Delete From AeleUnit Where CodUnit = '93'")
        DropCatalogue()
        Assert.Equal(1, Insumo.Rows.Count)
        Assert.Equal("93", Insumo.Rows(0)("CodUnit"))
        Assert.Equal(0.5, CDbl(Insumo.Rows(0)("InsuPrec")))
        Assert.Equal(0.5, CDbl(Preco))
    End Sub

    <Fact>
    Public Sub Insumo_SavesTheFirstUnitAndMaterialOfEmptyTables()
        Catalogue()
        ' The installed units are read before Reset so they can be written back once the test has
        ' checked its own rows.
        Dim Installed As DataTable = Query("APOWER", "Select * From AeleUnit")
        Reset("APOWER", "AeleUnit", "AeleInsu")
        Dim Handle As String = DetailedSymbol()

        Dim Dialog As New Driver
        Dialog.On("frmLMatDetalhe", Sub(f) Driver.Click(f, "btnInsumo"), Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("frmInsumo",
                  Sub(f) Driver.Click(f, "btnUnidade"),
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtInsuDes").Text = "Bucha 6mm"
                      ' On an empty AeleUnit, the unit saved through btnUnidade gets code 00001,
                      ' and the material saved next gets 000001.
                      Driver.Ctl(Of ComboBox)(f, "cboCodUnit").SelectedValue = "00001"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("frmUnit",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtUnitDes").Text = "Peça"
                      Driver.Ctl(Of TextBox)(f, "txtUnitConv").Text = "2,5"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("(Load_ApwrDetailMat)", Handle))

        Dim Unit As DataTable = Query("APOWER", "Select CodUnit, UnitDes, UnitConv From AeleUnit")
        Dim Insumo As DataTable = Query("APOWER", "Select CodInsu, CodUnit From AeleInsu")
        Reset("APOWER", "AeleUnit", "AeleInsu")
        ' The units installed are put back.
        For Each Row As DataRow In Installed.Rows
            ' The restore inserts each saved row positionally, assuming AeleUnit still has the six
            ' columns in the order ItemArray returned them.
            Exec("APOWER", "Insert Into AeleUnit Values (?, ?, ?, ?, ?, ?)", Row.ItemArray)
        Next
        DropCatalogue()
        Assert.Equal({"00001|Peça"}, Unit.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
        ' The factor typed with the decimal comma is saved whole.
        Assert.Equal(2.5, CDbl(Unit.Rows(0)("UnitConv")))
        Assert.Equal({"000001|00001"}, Insumo.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
    End Sub

    <Fact>
    Public Sub ListaMaterial_ListsAndDrawsTheMaterialsOfTheSymbolsDrawnAndOfTheirDetails()
        ' Project 97 is opened and the plugin restarted, so the catalogue rows below belong to
        ' that project's APOWER tables.
        OpenProject(97, "P1", "LMAT97")
        PluginStart()
        ' Sockets (class 0093, composed by AelePConSym), each with a detail of two boxes; each composition has one supply.
        For Each Tabela As String In {"AeleClas Where CodClas", "AeleBase Where CodClas", "AelePConSym Where CodComp Like", "AeleComp Where CodComp Like", "AeleConj Where CodComp Like", "AeleInsu Where CodUnit", "AeleUnit Where CodUnit"}
            ' Each table entry gets its own condition. Entries ending in "Like" take 'C93%', those
            ' ending in CodClas take = '0093', and the rest take = 'U93'; for example, "AeleInsu
            ' Where CodUnit" becomes "= 'U93'".
            Exec("APOWER", "Delete From " & Tabela & If(Tabela.EndsWith("Like"), " 'C93%'", If(Tabela.EndsWith("CodClas"), " = '0093'", " = 'U93'")))
        Next
        Exec("APOWER", "Insert Into AeleClas (CodClas, ClasDes, ClasPCon, ClasComp, CodGrp) Values ('0093', 'Tomadas', 'SYM', 'O', 93)")
        Exec("APOWER", "Insert Into AeleUnit Values ('U93', 'Unidade', 1, 'un', 'Sim', 'un')")
        ' There are two elements: socket 930301 with composition C93001 and supply I93001, and box
        ' 930302 with composition C93002 and supply I93002.
        For Each Item As String() In {New String() {"930301", "C93001", "Ponto de tomada", "I93001", "Tomada 10 A"}, New String() {"930302", "C93002", "Caixa 4x2", "I93002", "Caixa PVC"}}
            Exec("APOWER", "Insert Into AeleBase (ID, CodEle, CodClas, EleLeg, EleNome) Values (0, ?, '0093', ?, ?)", Item(0), Item(2), "S" & Item(0))
            Exec("APOWER", "Insert Into AelePConSym (ID, CodEle, CodComp) Values (0, ?, ?)", Item(0), Item(1))
            Exec("APOWER", "Insert Into AeleComp (CodComp, CompDes, CompVol, CompVolF, CompUser) Values (?, ?, '1', '1', 'U')", Item(1), Item(2))
            Exec("APOWER", "Insert Into AeleConj (CodComp, CodInsu, InsuQte) Values (?, ?, 1)", Item(1), Item(3))
            Exec("APOWER", "Insert Into AeleInsu (CodInsu, InsuDes, InsuVol, CodUnit, InsuPrec) Values (?, ?, '-', 'U93', 5)", Item(3), Item(4))
        Next
        ' A drawing of its own, holding just the three sockets.
        Dim Propria As New OwnDrawing()
        For i As Integer = 1 To 3
            ' Each socket carries a detail of box 930302 with quantity 2.0, so three sockets count
            ' 3 sockets and 3 × 2 = 6 boxes.
            InsertBlock("S930301", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0093"), New TypedValue(1000, "930301"),
                                                   New TypedValue(1001, "APWR_DETFULL"), New TypedValue(1000, "APWR_DET_930302"),
                                                   New TypedValue(1001, "APWR_DET_930302"), New TypedValue(1000, "0093"), New TypedValue(1000, "930302"), New TypedValue(1040, 2.0), New TypedValue(1000, "0")),
                        Position:=New Point3d(10 * i, 0, 0))
        Next
        Dim Table As String = Path.Combine(AppFolder(), "Layout4.txt")
        ' The old table file is deleted so the text read after the run comes only from this
        ' drawing.
        File.Delete(Table)

        Dim Linhas As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmInicial")
        Dialog.On("frmListaMat",
                  Sub(f)
                      For Each Linha As DataGridViewRow In Driver.Ctl(Of DataGridView)(f, "tdgLmts").Rows
                          ' Only the first eight cells of each row are joined; CStr turns each
                          ' value into text under the current culture.
                          Linhas.Add(String.Join("|", Linha.Cells.Cast(Of DataGridViewCell)().Take(8).Select(Function(c) CStr(c.Value))))
                      Next
                      ' cmdDesenhar leads to frmEscolha, whose handler chooses the table's columns
                      ' and inserts it.
                      Driver.Click(f, "cmdDesenhar")
                  End Sub)
        Dialog.On("frmEscolha",
                  Sub(f)
                      ' Columns of the table: code and description of each composition.
                      For i As Integer = 1 To 2
                          Driver.Ctl(Of ListBox)(f, "lstInicial").SelectedIndex = 0
                          Driver.Click(f, "btnAddItem")
                      Next
                      Driver.Click(f, "btnInsertTable")
                  End Sub)
        Dim Result As Short
        ' Load_ApwrLMat behind the licence check: the details' totals and the drawing's materials, then the list.
        Try
            Dialog.Run(Sub() Host.Run(Sub()
                                          Host.Execute("(Load_ApwrLMat_Details)")
                                          Host.Execute("(Load_ApwrLMat_Retorno)")
                                          Result = New APWRMAT.CDialogListaMaterial().DoModal()
                                      End Sub))
        Finally
            Propria.Dispose()
        End Try

        ' Drawing the table makes DoModal return 2, where cancelling the list returns 0.
        Assert.Equal(2, Result)
        ' The sorted rows give C93001 a quantity of 3 (one per socket) and C93002 a quantity of 6
        ' (two boxes on each of the three sockets).
        Assert.Equal({"C93001|-1|Ponto de tomada|1|U|0|Un|3", "C93002|-1|Caixa 4x2|1|U|0|Un|6"}, Linhas.OrderBy(Function(l) l).ToArray())
        ' The file is read with the system's default encoding, and the drawn table must contain
        ' the code and description of each composition.
        Dim Desenho As String = File.ReadAllText(Table, System.Text.Encoding.Default)
        Assert.Contains("C93001|Ponto de tomada|", Desenho)
        Assert.Contains("C93002|Caixa 4x2|", Desenho)
    End Sub

    ''' <summary>
    ''' The material detail on a plain line says the object is not one of the project's and gives the
    ''' CAD back; the one opened next on the symbol saves.
    ''' </summary>
    <Fact>
    Public Sub LMatDetalhe_OnAPlainLineSaysSoAndTheNextOneSaves()
        Dim Handle As String = MaterialSymbol()
        Dim Linha As String = PlainLine()

        Dim Saida As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmLMatDetalhe",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "cboInsumo").SelectedValue = "930201"
                      Driver.Ctl(Of TextBox)(f, "txtQtdObj").Text = "4"
                      Driver.Click(f, "btnAdd")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' Host.Run gets two Lisp calls, each followed by its pick: first the line, then the
        ' symbol. The first frmLMatDetalhe handler therefore acts on the symbol's form, and Saida
        ' holds the host output checked for "; error".
        Dialog.Run(Sub() Saida = Host.Run("(Load_ApwrDetailMat)", Linha, "(Load_ApwrDetailMat)", Handle))

        Dim Lista As DataTable = Query("APOWER", "Select * From AeleLMtsC Where CodEle = '930101'")
        DropMaterials()
        DropCatalogue()
        Assert.StartsWith("Objeto inválido: ", Dialog.Messages(0))
        Assert.DoesNotContain("; error", Saida)
        ' Exactly one AeleLMtsC row, with the symbol's handle, shows that the save after the
        ' rejected line still reached the symbol.
        Assert.Equal(Handle, Lista.Rows.Cast(Of DataRow)().Single()("Des_Handle"))
    End Sub

    <Fact>
    Public Sub LMatDetalhe_OnAPlainLinePickedAfterTheSymbolSaysSo()
        Dim Handle As String = MaterialSymbol()
        Dim Linha As String = PlainLine()

        Dim Dialog As New Driver
        ' The second close stands for the form that would open on the line.
        Dialog.On("frmLMatDetalhe", Sub(f) Driver.Click(f, "btnClose"), Sub(f) Driver.Click(f, "btnClose"))
        ' Here the symbol is picked first and the line second; the single message must come from
        ' the line.
        Dialog.Run(Sub() Host.Run("(Load_ApwrDetailMat)", Handle, "(Load_ApwrDetailMat)", Linha))
        DropMaterials()
        DropCatalogue()
        Assert.StartsWith("Objeto inválido: ", Dialog.Messages.Single())
    End Sub

    <Fact>
    Public Sub LMatDetalhe_ListsEachMaterialOnceOnItsThirdOpening()
        Dim Handle As String = MaterialSymbol()

        Dim Materiais As New List(Of String)
        Dim Dialog As New Driver
        ' The material form is opened three times on the same handle; only the third opening reads
        ' the combo's materials.
        Dialog.On("frmLMatDetalhe", Sub(f) Driver.Click(f, "btnClose"), Sub(f) Driver.Click(f, "btnClose"),
                  Sub(f)
                      Materiais.AddRange(Driver.Ctl(Of ComboBox)(f, "cboInsumo").Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("CodInsu"))))
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Host.Run("(Load_ApwrDetailMat)", Handle, "(Load_ApwrDetailMat)", Handle, "(Load_ApwrDetailMat)", Handle))
        DropMaterials()
        DropCatalogue()
        Assert.Contains("930201", Materiais)
        ' Comparing the list with its Distinct sequence shows that repeated openings did not add
        ' any material twice to cboInsumo.
        Assert.Equal(Materiais.Distinct(), Materiais)
    End Sub

End Class
