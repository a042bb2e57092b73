''' <summary>
''' Forms that work on the open drawing, opened by their commands through the CAD host.
''' </summary>
<Collection("Plugin")>
Public Class DrawingTests

    ''' <summary>
    ''' A shared constructor runs once, before the first test of the class; PluginStart opens
    ''' project P1 with drawing D1 when Dratevio.cfg names no project, NETLOADs the plug-in only on
    ''' its first call, and then runs Load_ApwrIni.
    ''' </summary>
    Shared Sub New()
        PluginStart()
    End Sub

    ''' <summary>A block of the symbol code, carrying the program's extended data; returns its handle.</summary>
    Private Shared Function InsertSymbol(ByVal CodClas As String, ByVal CodEle As String) As String
        ' The block is named "S" plus the element code, so InsertSymbol("9901", "990101")
        ' references block S990101; the 1001 value is the XData application name, which
        ' InsertBlock registers, and the two 1000 strings carry the class code and then the
        ' element code.
        Return InsertBlock("S" & CodEle, New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, CodClas), New TypedValue(1000, CodEle)))
    End Function

    <Fact>
    Public Sub AlteraEscala_SetsTheScaleTypeOfTheSymbolsPicked()
        ' The delete runs first, so the two rows are exactly the ones inserted below, whatever an
        ' earlier run left behind.
        Exec("APOWER", "Delete From AeleBase Where CodEle In ('990101', '990102')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleNome, EleEsc) Values ('990101', '9901', 'TOM01', 'Real')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleNome, EleEsc) Values ('990102', '9901', 'TOM02', 'Real')")
        ' Only 990101 is drawn, so 990102 is the control row that must keep its 'Real' scale.
        Dim Handle As String = InsertSymbol("9901", "990101")

        Dim Dialog As New Driver
        ' The steps run in order, each on a later tick, and only once frmTipoEscala is the top and
        ' active form: pick, then update, then close.
        Dialog.On("frmTipoEscala",
                  Sub(f) Driver.Click(f, "btnSelect"),
                  Sub(f)
                      Driver.Ctl(Of ListBox)(f, "lstSymbol").SelectedIndex = 0
                      Driver.Ctl(Of ComboBox)(f, "cboTypeEsc").Text = "PAPEL"
                      Driver.Click(f, "btnUpdate")
                  End Sub,
                  Sub(f) f.Close())
        ' Driver.Run wraps the command so its timer can drive the modal dialog; the handle of the
        ' drawn symbol is passed to Host.Run along with the command.
        Dialog.Run(Sub() Host.Run("AlteraEscala", Handle))

        ' Ordering by CodEle makes Rows(0) hold 990101 and Rows(1) hold 990102.
        Dim Base As DataTable = Query("APOWER", "Select CodEle, EleEsc From AeleBase Where CodEle In ('990101', '990102') Order By CodEle")
        ' The rows are removed before the asserts, so a failing assert does not leave them in the
        ' database.
        Exec("APOWER", "Delete From AeleBase Where CodEle In ('990101', '990102')")
        Assert.Equal("PAPEL", Base.Rows(0)("EleEsc"))
        Assert.Equal("Real", Base.Rows(1)("EleEsc"))
    End Sub

    <Fact>
    Public Sub ConfiTubEsp3_ReturnsTheLineTypeChosenToLisp()
        Dim Dialog As New Driver
        Dialog.On("frmLineType",
                  Sub(f)
                      Dim Lista As ListBox = Driver.Ctl(Of ListBox)(f, "lstTipoLinha")
                      ' IndexOf gives -1 when "Continuous" is not listed, and that clears the
                      ' selection instead of choosing another line type.
                      Lista.SelectedIndex = Lista.Items.IndexOf("Continuous")
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dim Saida As String = ""
        Dialog.Run(Sub() Saida = Host.Run("(ConfiTubEsp3)"))

        ' The doubled quotes match "Continuous" with its quotes, the form a Lisp string takes in
        ' the output.
        Assert.Contains("""Continuous""", Saida)
    End Sub

    <Fact>
    Public Sub Detail_RelatesTheDetailChosenToTheSymbolPicked()
        ' A logic point of the shipped catalogue, and the detail of the electrical detail group.
        Dim Handle As String = InsertSymbol("0205", "000005")

        Dim Dialog As New Driver
        Dialog.On("frmDetail",
                  Sub(f)
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "gridDetail")
                      ' The step finds the grid row whose CODELE is 000011 and makes its fifth
                      ' cell current; First throws when no such row exists, and Driver.Run
                      ' rethrows that after the dialog ends.
                      Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("CODELE").Value.ToString = "000011").Cells(4)
                      Driver.Ctl(Of TextBox)(f, "txtQtd").Text = "2"
                      Driver.Ctl(Of RadioButton)(f, "rdoObj").Checked = True
                      Driver.Click(f, "btnSelectObj")
                  End Sub,
                  Sub(f) f.Close())
        ' Click looks the control up as a Button, so pnlConfirmSel must be one.
        Dialog.On("frmSelObject",
                  Sub(f) Driver.Click(f, "pnlConfirmSel"))
        Dialog.Run(Sub() Host.Run(Sub()
                                      ' The form is built inside Host.Run, with the group taken
                                      ' from the plug-in setting by CInt and GRPACTIVATE set to
                                      ' False.
                                      Dim Detail As New DraviRa.frmDetail With {.CODGRP = CInt(Setting("CodGrp_Eletrical")), .GRPACTIVATE = False}
                                      Detail.ShowDialog()
                                  End Sub, Handle))

        ' The XData application name is the setting's value followed by "_000011"; a non-null
        ' result shows the detail was stored on the symbol.
        Assert.NotNull(XData(Handle, Setting("XDataName_Detail") & "_000011"))
    End Sub

    ''' <summary>Relating the detail a second time to the same symbol asks before its detail data is replaced.</summary>
    <Fact>
    Public Sub Detail_AsksBeforeReplacingTheDetailAlreadyRelatedToTheSymbol()
        Dim Handle As String = InsertSymbol("0205", "000005")

        ' The variable is declared outside the loop, so after the loop it holds the second pass's
        ' Driver, whose Messages are checked below.
        Dim Dialog As Driver = Nothing
        For Vez As Integer = 1 To 2
            ' Each pass needs a fresh Driver, because the first one's step queues have been
            ' emptied.
            Dialog = New Driver
            Dialog.On("frmDetail",
                      Sub(f)
                          Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "gridDetail")
                          Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("CODELE").Value.ToString = "000011").Cells(4)
                          Driver.Ctl(Of TextBox)(f, "txtQtd").Text = "1"
                          Driver.Ctl(Of RadioButton)(f, "rdoObj").Checked = True
                          Driver.Click(f, "btnSelectObj")
                      End Sub,
                      Sub(f) f.Close())
            Dialog.On("frmSelObject",
                      Sub(f) Driver.Click(f, "pnlConfirmSel"))
            Dialog.Run(Sub() Host.Run(Sub() Call New DraviRa.frmDetail With {.CODGRP = CInt(Setting("CodGrp_Eletrical")), .GRPACTIVATE = False}.ShowDialog(), Handle))
        Next

        ' Driver records each unscripted form it closes as its caption followed by ": ", so the
        ' caption of the prompt must begin with this phrase.
        Assert.Contains(Dialog.Messages, Function(m) m.StartsWith("Sobrepor informações"))
    End Sub

    ''' <summary>
    ''' The detail commands (DetalheEletrico, DetalheLogico, DETALHESEGURANCA, DETALHESPDA,
    ''' DetalheAutomacao) open the form on the group of their setting once past the menu's licence
    ''' check: the group is chosen, its class listed and its details in the grid.
    ''' </summary>
    <Fact>
    Public Sub Detail_ListsTheDetailsOfTheGroupOfEachCommand()
        ' One list is shared by all five runs, so its entries follow the order of the group
        ' settings.
        Dim Listed As New List(Of String)
        For Each Grupo As String In {"CodGrp_Eletrical", "CodGrp_Logica", "CodGrp_Seguranca", "CodGrp_SPDA", "CodGrp_Automacao"}
            Dim Dialog As New Driver
            Dialog.On("frmDetail",
                      Sub(f)
                          Dim Classe As ComboBox = Driver.Ctl(Of ComboBox)(f, "cboClasse")
                          Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "gridDetail")
                          ' Each entry joins the group combo's text, the text of the last class
                          ' item and every grid row's ELELEG, separated by "|"; for example, a
                          ' single row gives "DETALHES ELÉTRICOS|Detalhes elétricos|Detalhe
                          ' elétrico".
                          Listed.Add(Driver.Ctl(Of ComboBox)(f, "cboGrupo").Text & "|" & Classe.GetItemText(Classe.Items(Classe.Items.Count - 1)) & "|" &
                                     String.Join(",", Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("ELELEG").Value)))
                          ' The form is closed within the same step: with an empty queue for a
                          ' known form name, Driver would only wait until its 30-second timeout.
                          f.Close()
                      End Sub)
            Dialog.Run(Sub() Host.Run(Sub() Call New DraviRa.frmDetail With {.CODGRP = CInt(Setting(Grupo)), .GRPACTIVATE = False}.ShowDialog()))
        Next
        Assert.Equal({"DETALHES ELÉTRICOS|Detalhes elétricos|Detalhe elétrico", "DETALHES LÓGICA|Detalhes de lógica|Detalhe de lógica",
                      "DETALHES SEGURANÇA|Detalhes de segurança|Detalhe de segurança", "DETALHES SPDA|Detalhes de SPDA|Detalhe de SPDA",
                      "DETALHES AUTOMAÇÃO|Detalhes de automação|Detalhe de automação"}, Listed)
    End Sub

    <Fact>
    Public Sub Detail_SavesANewDetail_WhoseCompositionPointsAtItsSupply()
        ' Group 98 and class 9801 are recreated from scratch, so the class combo offers exactly
        ' this class with ClasPCon 'SYM'.
        Exec("APOWER", "Delete From AeleGrp Where CodGrp = 98")
        Exec("APOWER", "Delete From AeleClas Where CodClas = '9801'")
        Exec("APOWER", "Insert Into AeleGrp (CodGrp, DesGrp) Values (98, 'Detalhes')")
        Exec("APOWER", "Insert Into AeleClas (CodClas, ClasDes, CodGrp, ClasPCon) Values ('9801', 'Caixas', 98, 'SYM')")

        Dim Codigo As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmDetail",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "cboClasse").SelectedValue = "9801"
                      Driver.Click(f, "btnGDetail")
                      Driver.Ctl(Of TextBox)(f, "txtDescRes").Text = "CX98"
                      Driver.Ctl(Of TextBox)(f, "txtDescricaoDet").Text = "Caixa de passagem 98"
                      Driver.Click(f, "btnSaveDetail")
                  End Sub,
                  Sub(f)
                      ' The second step runs on a later tick, after the save, and reads the
                      ' element code the form now shows.
                      Codigo = Driver.Ctl(Of TextBox)(f, "txtCodEleSel").Text
                      f.Close()
                  End Sub)
        ' The form is opened directly, without going through Host.Run.
        Dialog.Run(Sub() Call New DraviRa.frmDetail With {.CODGRP = 98, .GRPACTIVATE = False}.ShowDialog())

        ' The query follows the saved code's composition to its supply through CODCOMP and
        ' CODINSU, and it runs before the cleanup removes those rows.
        Dim Insumo As DataTable = Query("APOWER", "Select i.INSUDES From AelePConSym p, AeleConj c, AeleInsu i Where c.CODCOMP = p.CODCOMP And i.CODINSU = c.CODINSU And p.CODELE = '" & Codigo & "'")
        ' AeleConj rows are deleted first, because their subquery needs the AelePConSym rows that
        ' the loop below removes.
        Exec("APOWER", "Delete From AeleConj Where CodComp In (Select CodComp From AelePConSym Where CodEle = ?)", Codigo)
        For Each Tabela As String In {"AelePConSym", "AeleBase", "TObj"}
            Exec("APOWER", "Delete From " & Tabela & " Where CodEle = ?", Codigo)
        Next
        Exec("APOWER", "Delete From AeleInsu Where InsuDes = 'Caixa de passagem 98'")
        Exec("APOWER", "Delete From AeleComp Where CompDes = 'Caixa de passagem 98'")
        ' Single fails on zero rows as well as on several, so the composition must point at
        ' exactly one supply.
        Assert.Equal("Caixa de passagem 98", Insumo.Rows.Cast(Of DataRow)().Single()(0))
    End Sub

    ''' <summary>A value of the plug-in's settings.</summary>
    Private Shared Function Setting(ByVal Name As String) As String
        ' The settings class is found by name in the plug-in's assembly; Default is shared, hence
        ' GetValue(Nothing), and an unknown setting name makes GetProperty return Nothing, so the
        ' call fails.
        Dim Settings As Type = GetType(DraviRa.frmDetail).Assembly.GetType("DraviRa.My.MySettings")
        Return CStr(Settings.GetProperty(Name).GetValue(Settings.GetProperty("Default").GetValue(Nothing)))
    End Function

    ''' <summary>A block whose file is not there is not inserted, and what the next command draws still reaches the drawing.</summary>
    <Fact>
    Public Sub InsertBlock_OfAFileNotThere_LeavesNoTransactionOpen()
        ' Work happens in a new, empty drawing, and the previous drawing is made current again at
        ' End Using.
        Using New OwnDrawing()
            Host.Run(Sub() Call New DraviRa.LibrarySymbol().ACAD_InsertBlock("BLOCO93", Path.Combine(AppFolder(), "BLOCO93.dwg"), Point3d.Origin, "", New ArrayList))

            ' "+ Table" in the output of InsertTable, answered with point 0,0, shows the failed
            ' insert left the drawing usable.
            Assert.Contains("+ Table", Host.Run("(InsertTable)", "0,0"))
        End Using
    End Sub

    <Fact>
    Public Sub LegendAuto_InsertsTheSymbolsOfTheDrawingOnTheLegendLayer()
        ' The call names project 62, P1, with drawing LEG, and creates the P1 folder that the cfg
        ' below is written into.
        OpenProject(62, "P1", "LEG")
        Dim Cfg As String = Path.Combine(AppFolder(), "P1", "LEG.cfg")
        ' The legend settings are layer LEGENDA, colour 3 and an empty line type.
        File.WriteAllText(Cfg, "[INSERCAO DE LEGENDA]" & vbCrLf & "LAYER=LEGENDA" & vbCrLf & "COR=3" & vbCrLf & "TIPOLINHA=" & vbCrLf)
        Exec("APOWER", "Delete From AeleBase Where CodEle In ('990201', '990202')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleNome, EleLeg) Values ('990201', '9902', 'S990201', 'Tomada baixa')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleNome, EleLeg) Values ('990202', '9902', 'S990202', 'Interruptor')")
        InsertSymbol("9902", "990201")
        InsertSymbol("9902", "990202")

        Dim Itens As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmLegenda",
                  Sub(f)
                      For Each Item As ListViewItem In Driver.Ctl(Of ListView)(f, "lstSimbolos").Items
                          ' Only the 9902 symbols stay checked; every other listed item is
                          ' unchecked.
                          Item.Checked = Item.Text.StartsWith("9902")
                          If Item.Checked Then Itens.Add(Item.Text & " " & Item.SubItems(1).Text)
                      Next
                      Driver.Click(f, "btnOk")
                  End Sub)
        ' The point 10,20 is the answer the command gets, and it is checked as the table's
        ' position below.
        Dialog.Run(Sub() Host.Run("(LegendAuto)", "10,20"))
        Exec("APOWER", "Delete From AeleBase Where CodEle In ('990201', '990202')")
        File.Delete(Cfg)

        Assert.Equal({"990201 Tomada baixa", "990202 Interruptor"}, Itens.ToArray())
        ' The current space of the active drawing is scanned, and if it holds several tables the
        ' last one found is kept.
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(Drawing().CurrentSpaceId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Dim Legenda As Table = Nothing
            For Each Id As ObjectId In Ms
                If TypeOf Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead) Is Table Then Legenda = Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Next
            Assert.NotNull(Legenda)
            Assert.Equal("LEGENDA", Legenda.Layer)
            Assert.Equal(New Point3d(10, 20, 0), Legenda.Position)
            Dim Textos As New List(Of String)
            For R As Integer = 0 To Legenda.Rows.Count - 1
                ' Column 1 of every row is collected, so the legend texts can be found whatever
                ' their row order.
                Textos.Add(CStr(Legenda.Cells(R, 1).Value))
            Next
            Assert.Contains("Tomada baixa", Textos)
            Assert.Contains("Interruptor", Textos)
        End Using
    End Sub

End Class
