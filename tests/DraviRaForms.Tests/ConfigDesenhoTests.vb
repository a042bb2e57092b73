''' <summary>
''' Drawing set-up, printing and queries of the plug-in: architecture layers, text styles, units,
''' user profiles, object lists, audit, SPDA look-ups and printing into the drawing.
''' </summary>
<Collection("Plugin")>
Public Class ConfigDesenhoTests

    ''' <summary>
    ''' The shared constructor starts the plug-in before any test of the class runs. Some tests call
    ''' PluginStart again after OpenProject, before opening their forms.
    ''' </summary>
    Shared Sub New()
        PluginStart()
    End Sub

    ''' <summary>Clicks a node of the tree as the user does (NodeMouseClick).</summary>
    Private Shared Sub ClickNode(ByVal Tree As TreeView, ByVal Node As TreeNode)
        ' Setting SelectedNode alone does not raise NodeMouseClick, so the handler the form
        ' attaches to that event would not run.
        Tree.SelectedNode = Node
        ' OnNodeMouseClick is protected, so it is reached through reflection on TreeView and
        ' called on the given tree.
        Dim OnClick As Reflection.MethodInfo = GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' The event arguments describe one left-button click at (0, 0) on the node, the way a
        ' user's click reaches the form.
        OnClick.Invoke(Tree, {New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 1, 0, 0)})
    End Sub

    Private Shared Function AllNodes(ByVal Nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' Flattens the tree depth first, each node before its children, so a node can be found by
        ' its Text at any level.
        Return Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

    <Fact>
    Public Sub RecArq_SavesTheWallLayersPickedInTheLayerList()
        ' Project 93 with drawing ARQ93: the saved row must carry the name ARQ93 as PRJDWGNOME and
        ' 93 as ID.
        OpenProject(93, "P1", "ARQ93")
        PluginStart()
        ' The architecture tables are emptied so that the single "parede" row counted below can
        ' only come from this test.
        Reset("GALRAVAN", "GALRAVANARQCAM", "GALRAVANARQDEF")
        ' The layer must exist in the drawing for frmLayers to list it.
        AddLayer("ARQ-PAREDE")

        Dim Dialog As New Driver
        ' The first showing of frmRecArq opens the layer picker through btnLay_Parede. The second
        ' ticks chkMobiliario and closes.
        Dialog.On("frmRecArq",
                  Sub(f) Driver.Click(f, "btnLay_Parede"),
                  Sub(f)
                      Driver.Ctl(Of CheckBox)(f, "chkMobiliario").Checked = True
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.On("frmLayers",
                  Sub(f)
                      Dim Lista As ListBox = Driver.Ctl(Of ListBox)(f, "lstLayer")
                      Lista.SelectedItem = "ARQ-PAREDE"
                      ' The layer selected in lstLayer is handed back to frmRecArq by btnSelect.
                      Driver.Click(f, "btnSelect")
                  End Sub)
        Dialog.Run(Sub() Host.Run("(Load_ApwrRecArq)"))

        Dim Cam As DataTable = Query("GALRAVAN", "Select * From GALRAVANARQCAM Where DES_TYPE = 'parede'")
        Dim Def As DataTable = Query("GALRAVAN", "Select * From GALRAVANARQDEF")
        Assert.Equal(1, Cam.Rows.Count)
        ' The saved list ends in ";". For one layer this gives "ARQ-PAREDE;", the same form
        ' IsolateLayers is given in the next test.
        Assert.Equal("ARQ-PAREDE;", Cam.Rows(0)("DES_CAMD"))
        Assert.Equal("ARQ93", Cam.Rows(0)("PRJDWGNOME"))
        Assert.Equal(93, CInt(Cam.Rows(0)("ID")))
        Assert.Equal("T", Def.Rows(0)("IDT_DECTAMB"))
    End Sub

    ''' <summary>
    ''' Room recognition (ReconhecerAmbiente) shows only the wall layers while the room is picked, then
    ''' puts the layers back: a layer that was off stays off and the layer current before is current again.
    ''' </summary>
    <Fact>
    Public Sub ReconhecerAmbiente_PutsTheLayersBackAsTheyWere_AfterShowingTheWallsOnly()
        ' IniApp.ini is read in full so it can be written back in the Finally block, whatever the
        ' layer calls write into it.
        Dim IniFile As String = Path.Combine(AppFolder(), "IniApp.ini")
        Dim IniBefore As String = File.ReadAllText(IniFile)
        Using New OwnDrawing()
            ' ARQ-COTA is switched off before isolating, so the check below shows that
            ' ReturnLayers restores each layer's own state rather than turning every layer on.
            AddLayer("ARQ-PAREDE", "ARQ-COTA")
            Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
                Dim Lt As LayerTable = Tr.GetObject(Drawing().LayerTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                CType(Tr.GetObject(Lt("ARQ-COTA"), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite), LayerTableRecord).IsOff = True
                Tr.Commit()
            End Using
            Try
                ' Isolate and return run inside one Host.Run call, the way room recognition pairs
                ' them around the pick.
                Host.Run(Sub()
                             Dim Arquitetura As New DraviRa.LibraryArquiteture
                             Arquitetura.IsolateLayers("ARQ-PAREDE;")
                             Arquitetura.ReturnLayers()
                         End Sub)
            Finally
                File.WriteAllText(IniFile, IniBefore)
            End Try

            Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
                Dim Lt As LayerTable = Tr.GetObject(Drawing().LayerTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                Assert.True(CType(Tr.GetObject(Lt("ARQ-COTA"), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), LayerTableRecord).IsOff)
                ' Layer 0, on before, must be on again after the walls-only view.
                Assert.False(CType(Tr.GetObject(Lt("0"), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), LayerTableRecord).IsOff)
            End Using
            ' CLAYER names the current layer. The new drawing starts on "0", so the layer current
            ' before isolation must be current again afterwards.
            Assert.Equal("0", Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("CLAYER"))
        End Using
    End Sub

    ''' <summary>
    ''' Both style tests read and write this one file, and each removes it when done.
    ''' </summary>
    Private Shared Function StyleFile() As String
        Return Path.Combine(AppFolder(), "Estilos", "Estilos.txt")
    End Function

    ''' <summary>
    ''' The saved style COTA93 is imported. One that the drawing cannot take (COTA94, its width left
    ''' empty) is refused with a message and leaves the drawing free: what is drawn next is committed.
    ''' </summary>
    <Fact>
    Public Sub EstiloTexto_ImportsTheSavedStyleIntoTheDrawing()
        Directory.CreateDirectory(Path.GetDirectoryName(StyleFile()))
        ' Each line has 17 pipe-separated fields, the last one empty. For COTA93, field 4 (0.8)
        ' becomes XScale and field 5 (3) becomes TextSize. COTA94 has field 4 empty, which makes
        ' it the style the drawing refuses.
        File.WriteAllLines(StyleFile(), {"COTA94|romans.shx|2.5|0||3|False|False|Arial|False|False|0|34|0|0|0|", "COTA93|romans.shx|2.5|0|0.8|3|False|False|Arial|False|False|0|34|0|0|0|"})

        Dim Dialog As New Driver
        Dialog.On("frmStyle",
                  Sub(f) Driver.Click(f, "btnImport"),
                  Sub(f) Driver.Click(f, "btnClose"))
        ' EstiloTexto opens frmStyle. The first handler imports from the file and the second
        ' closes the dialog.
        Dialog.Run(Sub() Host.Run("EstiloTexto"))
        ' The style file is removed before the asserts so that a failure does not leave it behind
        ' for the export test.
        File.Delete(StyleFile())

        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim St As TextStyleTable = Tr.GetObject(Drawing().TextStyleTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Assert.True(St.Has("COTA93"))
            Dim Style As TextStyleTableRecord = Tr.GetObject(St("COTA93"), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Assert.Equal("romans.shx", Style.FileName)
            Assert.Equal(3.0, Style.TextSize)
            Assert.Equal(0.8, Style.XScale)
            Assert.False(St.Has("COTA94"))
        End Using
        ' A plain line is drawn after the refused import. A "+ Line" in the output shows the
        ' drawing still takes and commits new entities.
        Dim Saida As String = Host.Run(Sub() ObjetoTests.PlainLine())

        ' The refusal of COTA94 shows up as a message beginning with "Restrição".
        Assert.Contains(Dialog.Messages, Function(m) m.StartsWith("Restrição"))
        Assert.Contains("+ Line", Saida)
    End Sub

    <Fact>
    Public Sub EstiloTexto_ExportsTheStylesOfTheDrawingToTheStyleFile()
        ' Starting without the file means every line read below was written by the export.
        If File.Exists(StyleFile()) Then File.Delete(StyleFile())
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim St As TextStyleTable = Tr.GetObject(Drawing().TextStyleTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            ' The Has check lets the test run again on the same drawing without adding a second
            ' NOTA93.
            If Not St.Has("NOTA93") Then
                Dim Style As New TextStyleTableRecord With {.Name = "NOTA93", .FileName = "arial.ttf", .TextSize = 1.8}
                St.Add(Style)
                Tr.AddNewlyCreatedDBObject(Style, True)
            End If
            Tr.Commit()
        End Using

        Dim Dialog As New Driver
        Dialog.On("frmStyle",
                  Sub(f) Driver.Click(f, "btnExport"),
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("EstiloTexto"))

        ' The file is read, then deleted, before any assert, so a failure does not leave it
        ' behind.
        Dim Linhas As String() = File.ReadAllLines(StyleFile())
        File.Delete(StyleFile())
        ' Single fails if the export writes NOTA93 more than once.
        Dim Nota As String() = Linhas.Single(Function(l) l.StartsWith("NOTA93|")).Split("|"c)
        ' 17 fields: the same layout the import test writes.
        Assert.Equal(17, Nota.Length)
        Assert.Equal("arial.ttf", Nota(1))
        ' Field 5 holds the text size written in the current culture's number format. Parsing with
        ' CurrentCulture gives 1.8 whether the separator is a point or a comma.
        Assert.Equal(1.8, Double.Parse(Nota(5), Globalization.CultureInfo.CurrentCulture))
    End Sub

    <Fact>
    Public Sub Unit_FromTheSupplies_SavesTheNewUnitWithTheNextCode()
        ' The next unit code follows the highest one: the table holds only this test's rows.
        Dim Installed As DataTable = Query("APOWER", "Select * From AeleUnit")
        ' The installed rows are read above, before the table is emptied, so they can be put back
        ' at the end.
        Reset("APOWER", "AeleUnit")
        ' With 93000 as the only code, the unit saved by the form should receive 93001, which is
        ' queried below.
        Exec("APOWER", "Insert Into AeleUnit Values ('93000', 'Peça', 1, 'UN', 'NAO', 'un')")

        Dim Lista As String() = {}
        Dim Dialog As New Driver
        ' frmInsumo only opens frmUnit through btnUnidade, then is closed once frmUnit is done.
        Dialog.On("frmInsumo", Sub(f) Driver.Click(f, "btnUnidade"), Sub(f) f.Close())
        Dialog.On("frmUnit",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtUnitDes").Text = "Metro linear"
                      Driver.Ctl(Of TextBox)(f, "txtUnitConv").Text = "100"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f)
                      ' GetItemText returns the text shown for each item, so the check works
                      ' whatever object type the combo holds.
                      Lista = Driver.Ctl(Of ComboBox)(f, "cboAeleUnit").Items.Cast(Of Object)().Select(Function(i) Driver.Ctl(Of ComboBox)(f, "cboAeleUnit").GetItemText(i)).ToArray()
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Host.Run(Sub()
                                      Dim Insumo As New DraviRa.frmInsumo With {.Id_Formatacao = "insumodetalhe"}
                                      Insumo.ShowDialog()
                                  End Sub))

        Dim Unit As DataTable = Query("APOWER", "Select * From AeleUnit Where CodUnit = '93001'")
        ' The table is emptied again before the restore so the test's rows are not mixed with the
        ' installed ones.
        Reset("APOWER", "AeleUnit")
        ' The units installed are put back.
        For Each Row As DataRow In Installed.Rows
            ' ItemArray supplies the six values in column order, matching the six placeholders.
            Exec("APOWER", "Insert Into AeleUnit Values (?, ?, ?, ?, ?, ?)", Row.ItemArray)
        Next
        Assert.Equal(1, Unit.Rows.Count)
        Assert.Equal("Metro linear", Unit.Rows(0)("UNITDES"))
        Assert.Equal(100.0, CDbl(Unit.Rows(0)("UNITCONV")))
        ' The list of the form takes the unit saved.
        Assert.Contains("Metro linear", Lista)
    End Sub

    <Fact>
    Public Sub PerfilUsuario_SavesTheProfileEntered()
        ' Deleting first keeps the single-row count below true across reruns.
        Exec("GALRAVAN", "Delete From GALRAVANUSER Where DES_USER = 'Projetista 93'")

        Dim Dialog As New Driver
        Dialog.On("frmPerfilUser",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDES_USER").Text = "Projetista 93"
                      Driver.Ctl(Of TextBox)(f, "txtDES_OBS").Text = "Equipe elétrica"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("CadastroPerfilUsuario"))

        Dim User As DataTable = Query("GALRAVAN", "Select * From GALRAVANUSER Where DES_USER = 'Projetista 93'")
        Exec("GALRAVAN", "Delete From GALRAVANUSER Where DES_USER = 'Projetista 93'")
        Assert.Equal(1, User.Rows.Count)
        Assert.Equal("Equipe elétrica", User.Rows(0)("DES_OBS"))
        ' IDT_ATIVO "T" and a non-null ID_USER are set even though the form was given neither.
        Assert.Equal("T", User.Rows(0)("IDT_ATIVO"))
        Assert.False(IsDBNull(User.Rows(0)("ID_USER")))
    End Sub

    <Fact>
    Public Sub PerfilUsuario_TransfersTheProjectsCheckedToTheOtherProfile()
        ' Any rows left by an earlier run are removed before the two profiles and the project
        ' owned by 9301 are inserted.
        Exec("GALRAVAN", "Delete From GALRAVANUSER Where ID_USER In (9301, 9302)")
        Exec("GALRAVAN", "Delete From GALRAVANDEF Where ID = 9301")
        Exec("GALRAVAN", "Insert Into GALRAVANUSER (ID_USER, DES_USER, IDT_ATIVO) Values (9301, 'Origem 93', 'T')")
        Exec("GALRAVAN", "Insert Into GALRAVANUSER (ID_USER, DES_USER, IDT_ATIVO) Values (9302, 'Destino 93', 'T')")
        ' Project "Obra 93" belongs to 9301, so it is the only item in the origin list and index 0
        ' in the handler below.
        Exec("GALRAVAN", "Insert Into GALRAVANDEF (PRJTIPO, PRJNOME, ID, ID_USER) Values ('APWR', 'Obra 93', 9301, 9301)")

        Dim Dialog As New Driver
        Dialog.On("frmPerfilUser",
                  Sub(f) Driver.Click(f, "btnConfigTransfer"),
                  Sub(f)
                      ' SelectedValue takes the profile IDs. Choosing the origin fills
                      ' chkList_Origem with that profile's projects.
                      Driver.Ctl(Of ComboBox)(f, "cboOrigem").SelectedValue = 9301
                      Driver.Ctl(Of ComboBox)(f, "cboDestino").SelectedValue = 9302
                      Dim Origem As CheckedListBox = Driver.Ctl(Of CheckedListBox)(f, "chkList_Origem")
                      Origem.SetItemChecked(0, True)
                      Driver.Click(f, "btnTransfer")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("CadastroPerfilUsuario"))

        Dim Def As DataTable = Query("GALRAVAN", "Select ID_USER From GALRAVANDEF Where ID = 9301")
        Exec("GALRAVAN", "Delete From GALRAVANUSER Where ID_USER In (9301, 9302)")
        Exec("GALRAVAN", "Delete From GALRAVANDEF Where ID = 9301")
        Assert.Equal(9302, CInt(Def.Rows(0)("ID_USER")))
    End Sub

    <Fact>
    Public Sub SelectCam_SavesTheCameraObjectChosenInTheSettingsFile()
        ' The cameras listed are those of the shipped camera class; the list saved starts empty here.
        Dim IniFile As String = Path.Combine(AppFolder(), "IniApp.ini")
        Dim Original As String = File.ReadAllText(IniFile)
        ' The saved camera list is emptied first, so the value read back holds only what this test
        ' adds.
        Kernel32.WritePrivateProfileString("CampoVisao", "ObjetosCam", "", IniFile)

        Dim Dialog As New Driver
        Dialog.On("frmSelectCam",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "cboObjeto").SelectedValue = "000003"
                      Driver.Click(f, "btnAdd")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run(Sub()
                                      With New DraviRa.frmSelectCam
                                          .TypeForm = "visao"
                                          .ShowDialog()
                                      End With
                                  End Sub))

        ' Ini reads the key back from IniApp.ini before the original text is restored over it.
        Dim Objetos As String = Ini("CampoVisao", "ObjetosCam", "IniApp.ini")
        File.WriteAllText(IniFile, Original)
        Assert.Equal("000003", Objetos)
    End Sub

    <Fact>
    Public Sub Audit_ListsTheCircuitGroupWhosePointWasErased()
        Dim GroupName As String = "TUB93"
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            ' APWR is registered so the group can carry xdata under that application name.
            RegApp(Tr, "APWR")
            Dim Groups As DBDictionary = Tr.GetObject(Drawing().GroupDictionaryId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            ' The group is created only if it is missing, so the test can run again on the same
            ' drawing.
            If Not Groups.Contains(GroupName) Then
                Dim Grupo As New Group("Circuito", True)
                Groups.SetAt(GroupName, Grupo)
                Tr.AddNewlyCreatedDBObject(Grupo, True)
                ' The circuit's points follow the "R}@" marker; FFFF93 is no longer in the drawing.
                Grupo.XData = New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "QDC1"), New TypedValue(1000, "C93"),
                                               New TypedValue(1000, "93"), New TypedValue(1000, "R}@"), New TypedValue(1000, "{FFFF93}"))
            End If
            Tr.Commit()
        End Using

        Dim Achados As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmAudit",
                  Sub(f)
                      ' Only the second option is ticked before auditing.
                      Driver.Ctl(Of CheckedListBox)(f, "lstOptions").SetItemChecked(1, True)
                      Driver.Click(f, "btnAudit")
                  End Sub,
                  Sub(f)
                      Achados.AddRange(AllNodes(Driver.Ctl(Of TreeView)(f, "trvAuditResult").Nodes).Select(Function(n) n.Text))
                      Driver.Click(f, "btnClose")
                  End Sub)
        ' Host.Run returns while the audit is still open. The loop keeps pumping window messages
        ' so the handlers run and the form can close, and Sleep keeps it from spinning at full
        ' speed.
        Dialog.Run(Sub()
                       Host.Run("AuditoriaProjeto")
                       ' The audit is shown modeless; it is used until it is closed.
                       While Application.OpenForms.OfType(Of DraviRa.frmAudit)().Any()
                           Application.DoEvents()
                           Threading.Thread.Sleep(10)
                       End While
                   End Sub)

        Assert.Contains("Objetos corrompidos ou excluídos - Circuitos e fiação", Achados)
        Assert.Contains(Achados, Function(t) t.Contains("tubulação " & GroupName & " foi excluido"))
    End Sub

    <Fact>
    Public Sub Cidade_FromThePlans_GivesTheStructureTheDensityOfTheCityChosen()
        ' Project 94 and a fresh SPDA set-up keep the structure and the default city apart from
        ' the other SPDA tests.
        OpenProject(94, "P1", "D1")
        FreshSpda()
        ' Two cities are inserted, each under its own ID. Filtering by "Maring" must leave Maringá
        ' findable, and its density 6.5 is asserted below.
        Exec("APOWER", "Delete From APWRSPDA_DENS Where ID_DENS In (93001, 93002)")
        Exec("APOWER", "Insert Into APWRSPDA_DENS (ID_DENS, DES_CIDADE, DES_UF, NUM_AREA, NUM_POP, NUM_MRAIO, NUM_DENSANO) Values (93001, 'Maringá', 'PR', 487, 430000, 2, 6.5)")
        Exec("APOWER", "Insert Into APWRSPDA_DENS (ID_DENS, DES_CIDADE, DES_UF, NUM_AREA, NUM_POP, NUM_MRAIO, NUM_DENSANO) Values (93002, 'Londrina', 'PR', 1650, 580000, 3, 7.2)")
        ' The default city is read before the test so it can be written back afterwards.
        Dim Antes As String = Ini("SPDA", "Cidade_Padrao", "IniApp.ini")

        Dim Densidade As String = "", Cidade As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmPlanos",
                  Sub(f) Driver.Click(f, "btnDescarga"),
                  Sub(f)
                      Densidade = Driver.Ctl(Of TextBox)(f, "txt_ID_DENDES").Text
                      Cidade = Driver.Ctl(Of Label)(f, "lblCidade").Text
                      f.Close()
                  End Sub)
        Dialog.On("frmCidade",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtCidade").Text = "Maring"
                      Driver.Click(f, "btnFilter")
                      Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "Trv")
                      ' The city is picked with ClickNode because the form reacts to the node
                      ' click, not to the selection alone.
                      ClickNode(Tree, AllNodes(Tree.Nodes).Single(Function(n) n.Text = "Maringá"))
                      ' chkDefault makes the choice the default city, saved as ID 93001 under
                      ' SPDA/Cidade_Padrao.
                      Driver.Ctl(Of CheckBox)(f, "chkDefault").Checked = True
                      Driver.Click(f, "btnSelect")
                  End Sub)
        ' The SPDA structure form is opened directly with an empty ArrayList, not through
        ' Host.Run.
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Estrutura(New ArrayList))

        Dim Padrao As String = Ini("SPDA", "Cidade_Padrao", "IniApp.ini")
        ' The earlier default city is restored and the test's cities are deleted before the
        ' asserts.
        Kernel32.WritePrivateProfileString("SPDA", "Cidade_Padrao", Antes, Path.Combine(AppFolder(), "IniApp.ini"))
        Exec("APOWER", "Delete From APWRSPDA_DENS Where ID_DENS In (93001, 93002)")
        Assert.Equal(6.5, Double.Parse(Densidade, Globalization.CultureInfo.CurrentCulture))
        Assert.Equal("Cidade : Maringá (PR)", Cidade)
        Assert.Equal("93001", Padrao)
    End Sub

    <Fact>
    Public Sub Consulta_OpensTheMemorialOfTheStructureChosen()
        OpenProject(95, "P1", "D1")
        PluginStart()
        FreshSpda()
        ' Emptying the structure table leaves exactly the two structures inserted next in the
        ' tree.
        Reset("APOWER", "APWRSPDA_ESTRUT")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 95, 931, "Bloco 931")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 95, 932, "Bloco 932")

        Dim Dialog As New Driver
        Dialog.On("frmConsulta",
                  Sub(f)
                      Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "Trv")
                      ' The second structure is picked so that the ID read back, 932, cannot come
                      ' from a first-item default.
                      ClickNode(Tree, AllNodes(Tree.Nodes).Single(Function(n) n.Text = "Bloco 932"))
                      Driver.Click(f, "btnSelect")
                  End Sub)
        Dialog.On("frmMemorial", Sub(f) f.Close())
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Memorial())

        Dim M As Type = GetType(DraviRa.CDialogApwrSpda).Assembly.GetType("DraviRa.ModSpda")
        ' Id_Estrutura is a shared field of DraviRa.ModSpda, read through reflection after the
        ' memorial closes.
        Assert.Equal(932, CInt(M.GetField("Id_Estrutura").GetValue(Nothing)))
        Assert.DoesNotContain(Dialog.Messages, Function(t) t.Contains("Não foi selecionada nenhuma estrutura"))
    End Sub

    <Fact>
    Public Sub Print_FromTheEarthing_DrawsTheCalculationsInTheDrawing()
        OpenProject(96, "P1", "D1")
        FreshSpda()

        Dim Dialog As New Driver
        Dialog.On("frmAterramentoSpda",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_DES_ATERRAMENTO").Text = "Malha 93"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnPrint"))
        Dialog.On("frmPrint", Sub(f) Driver.Click(f, "btnInsert"))
        ' "0,0" is passed as input to the command for the printed table, after btnInsert is
        ' clicked.
        Dialog.Run(Sub() Host.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Aterramento(), "0,0"))
        ' The earthing row is deleted right after the run. The drawing is checked afterwards.
        Exec("APOWER", "Delete From APWRSPDA_DATERRAMENTO Where ID = 96")

        Dim Tabela As Table = Nothing
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(Drawing().CurrentSpaceId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            For Each Id As ObjectId In Ms
                ' Each Table found replaces the previous one, so the last Table in the current
                ' space is the one checked.
                If TypeOf Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead) Is Table Then Tabela = Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Next
        End Using
        Assert.NotNull(Tabela)
        ' The title cell is trimmed before comparing, so spacing around the text does not affect
        ' the check.
        Assert.Equal("Memorial de cálculos - Aterramento SPDA", Tabela.Cells(0, 0).TextString.Trim())
        Assert.Contains("ATERRAMENTO: Malha 93", Tabela.Cells(1, 0).TextString)
    End Sub

End Class

''' <summary>
''' The SPDA earthing calculation under Brazilian settings, as its users run it.
''' </summary>
<Collection("Plugin")>
Public Class AterramentoBrazilianTests
    Inherits BrazilianCulture

    ''' <summary>A soil resistivity typed with the thousands point is saved as the number typed.</summary>
    <Fact>
    Public Sub Aterramento_SavesTheResistivityTypedWithAThousandsPoint()
        ' Project 97 keeps this earthing row apart from the print test's project 96.
        OpenProject(97, "P1", "D1")
        PluginStart()
        FreshSpda()

        Dim Dialog As New Driver
        Dialog.On("frmAterramentoSpda",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_DES_ATERRAMENTO").Text = "Malha 97"
                      ' Under Brazilian settings the point groups thousands, so "1.500" is one
                      ' thousand five hundred.
                      Driver.Ctl(Of TextBox)(f, "txt_ResSolo").Text = "1.500"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Aterramento())

        Dim Saved As DataTable = Query("APOWER", "Select NUM_RESSOLO_HASTE From APWRSPDA_DATERRAMENTO Where ID = 97")
        Exec("APOWER", "Delete From APWRSPDA_DATERRAMENTO Where ID = 97")
        ' The value stored is 1500, not 1.5.
        Assert.Equal(1500.0, CDbl(Saved.Rows(0)(0)))
    End Sub

End Class
