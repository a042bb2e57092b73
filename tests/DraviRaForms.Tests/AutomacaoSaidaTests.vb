''' <summary>
''' Output types of the building automation (assigned to the objects picked, listed for print), the
''' automatic circuit's conductors, the SPDA drawing settings and the choice of methods to print.
''' </summary>
<Collection("Plugin")>
Public Class AutomacaoSaidaTests

    Shared Sub New()
        ' Runs once before the first test of the class.
        PluginStart()
    End Sub

    ''' <summary>An automation block (class 0005) in model space, with its xdata; its handle.</summary>
    Private Shared Function AutomationBlock(ParamArray XData() As TypedValue) As String
        ' One transaction registers both XData application names, APWR and APWR_TSAIDA, before the
        ' XData that uses them is set, then commits.
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            RegApp(Tr, "APWR", "APWR_TSAIDA")
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Drawing()), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Br As New BlockReference(Point3d.Origin, BlockDef(Tr, "SAUT9305"))
            Ms.AppendEntity(Br)
            Tr.AddNewlyCreatedDBObject(Br, True)
            Br.XData = New ResultBuffer(XData)
            Tr.Commit()
            ' The handle is returned as text so it can be given as the answer to an
            ' object-selection prompt.
            Return Br.Handle.ToString()
        End Using
    End Function

    <Fact>
    Public Sub TSaida_RegistersTheOutputTypeAndAssignsItToTheObjectsPicked()
        OpenProject(93, "P1", "D1")
        Exec("APOWER", "Delete From AELETSAIDA Where DES_TSAIDA = ?", "Saída teste 93")
        ' An automation object with class 0005 and code 000501 and no output type yet.
        Dim Handle As String = AutomationBlock(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "000501"))

        Dim Dialog As New Driver
        ' The set-type form first opens the type register, and when it is shown again, it is
        ' cancelled.
        Dialog.On("frmSetTSaida", Sub(f) Driver.Click(f, "btnSelectTSaida"), Sub(f) Driver.Click(f, "btnCancel"))
        ' In the register, the new type is typed in and added; it is then chosen in the list and
        ' confirmed with OK.
        Dialog.On("frmTSaida",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtTipoSaida").Text = "Saída teste 93"
                      Driver.Ctl(Of ToolStrip)(f, "tBarAmbiente").Items("tbtnnew").PerformClick()
                  End Sub,
                  Sub(f)
                      Driver.Ctl(Of ListBox)(f, "lstTipoSaida").Text = "Saída teste 93"
                      Driver.Click(f, "btnOk")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnCancel"))
        ' The handle is passed as input to the pick the set-type form asks for.
        Dialog.Run(Sub() Host.Run(Sub() Call New DraviRa.frmSetTSaida().ShowDialog(), Handle))

        Dim Tipos As DataTable = Query("APOWER", "Select * From AELETSAIDA Where DES_TSAIDA = 'Saída teste 93'")
        Exec("APOWER", "Delete From AELETSAIDA Where DES_TSAIDA = ?", "Saída teste 93")
        ' Exactly one row has this name, and its ID is the current project, 93.
        Assert.Equal(93, CInt(Tipos.Rows.Cast(Of DataRow)().Single()("ID")))
        ' Value 1 of the APWR_TSAIDA XData, after the application name, is the type assigned.
        Assert.Equal("Saída teste 93", CStr(XData(Handle, "APWR_TSAIDA")(1).Value))
    End Sub

    <Fact>
    Public Sub SetTSaida_PrintsTheObjectsWithTheirOutputType()
        OpenProject(93, "P1", "D1")
        AutomationBlock(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "000593"),
                        New TypedValue(1001, "APWR_TSAIDA"), New TypedValue(1000, "Relé 93"))
        Dim Layout As String = Path.Combine(AppFolder(), "layout4.txt")
        ' The stale layout file is removed so the lines read below are written by this print.
        If File.Exists(Layout) Then File.Delete(Layout)

        Dim Dialog As New Driver
        Dialog.On("frmSetTSaida",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtTitulo").Text = "Saídas 93"
                      Driver.Click(f, "btnPrint")
                  End Sub)
        ' "20,30" answers the point prompt, and the table is placed there.
        Dialog.Run(Sub() Host.Run(Sub() Call New DraviRa.frmSetTSaida().ShowDialog(), "20,30"))

        Dim Lines As String() = File.ReadAllLines(Layout)
        Assert.Equal("Saídas 93", Lines(0))
        ' The print line carries the output type in its second field and the object's code in its
        ' fourth.
        Assert.Contains("|Relé 93||000593||", Lines)
        ' The print draws the file as a table where the user picks.
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(Drawing().CurrentSpaceId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Dim Tabela As Table = Ms.Cast(Of ObjectId)().Select(Function(i) Tr.GetObject(i, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)).OfType(Of Table)().Last()
            Assert.Equal(New Point3d(20, 30, 0), Tabela.Position)
            ' Cell (0,0) holds the title typed in the form, and column 1 lists the output types.
            Assert.Equal("Saídas 93", Tabela.Cells(0, 0).TextString.Trim())
            Assert.Contains("Relé 93", Enumerable.Range(0, Tabela.Rows.Count).Select(Function(r) Tabela.Cells(r, 1).TextString.Trim()))
        End Using
    End Sub

    <Fact>
    Public Sub SetTSaida_ExportsTheInputsIntoACopyOfTheShippedModel()
        OpenProject(93, "P1", "D1")
        InsertBlock("SAUT9306", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "000594")),
                    Attributes:={New AttributeReference With {.Tag = "009", .TextString = "C93"}, New AttributeReference With {.Tag = "030", .TextString = "r93"}})
        Dim Pasta As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' The copies present before the export are listed, so the one added by this run can be
        ' found by Except. Single fails if none or more than one is new.
        Dim Antes As String() = Directory.GetFiles(Pasta, "AutomacaoIn_*.xls")

        Dim Dialog As New Driver
        Dialog.On("frmSetTSaida",
                  Sub(f)
                      ' Inputs are chosen, so the copy is named AutomacaoIn_.
                      Driver.Ctl(Of RadioButton)(f, "optEntrada").Checked = True
                      Driver.Click(f, "btnExportar")
                  End Sub)
        Dialog.Run(Sub() Call New DraviRa.frmSetTSaida().ShowDialog())

        Dim Copia As String = Directory.GetFiles(Pasta, "AutomacaoIn_*.xls").Except(Antes).Single()
        Dim Linhas As String() = File.ReadAllLines(Copia)
        File.Delete(Copia)
        Assert.Equal("Automação - entradas", Linhas(0))
        ' Fields are joined with the current culture's list separator. In order they are the "030"
        ' attribute, an empty field, the "009" attribute, the code and an empty field.
        Assert.Contains(String.Join(Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator, "r93", "", "C93", "000594", ""), Linhas)
    End Sub

    ''' <summary>Each output is written once, on one row, whatever the columns of the list.</summary>
    <Fact>
    Public Sub SetTSaida_ExportsEachOutputOnceIntoACopyOfTheShippedModel()
        OpenProject(93, "P1", "D1")
        InsertBlock("SAUT9306", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "000595"),
                                                 New TypedValue(1001, "APWR_TSAIDA"), New TypedValue(1000, "Relé 95")),
                    Attributes:={New AttributeReference With {.Tag = "009", .TextString = "C95"}, New AttributeReference With {.Tag = "030", .TextString = "r95"}})
        Dim Pasta As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim Antes As String() = Directory.GetFiles(Pasta, "AutomacaoOut_*.xls")

        Dim Dialog As New Driver
        ' Left at its default, the form exports outputs into AutomacaoOut_ copies.
        Dialog.On("frmSetTSaida", Sub(f) Driver.Click(f, "btnExportar"))
        Dialog.Run(Sub() Call New DraviRa.frmSetTSaida().ShowDialog())

        Dim Copia As String = Directory.GetFiles(Pasta, "AutomacaoOut_*.xls").Except(Antes).Single()
        Dim Linhas As String() = File.ReadAllLines(Copia)
        File.Delete(Copia)
        ' The second field now holds the object's output type, and exactly one line mentions r95.
        Assert.Equal(String.Join(Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator, "r95", "Relé 95", "C95", "000595", ""),
                     Assert.Single(Linhas, Function(l) l.Contains("r95")))
    End Sub

    <Fact>
    Public Sub ConfigSpda_WritesTheLayersColoursAndHatchesToTheIni()
        Dim IniFile As String = Path.Combine(AppFolder(), "IniApp.ini")
        ' The ini text is saved and written back in Finally, so the settings saved here do not
        ' leak into other tests.
        Dim Original As String = File.ReadAllText(IniFile)
        Dim Dialog As New Driver
        Dialog.On("frmConfigSpda",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtLayerF").Text = "SPDA FRANKLIN 93"
                      Driver.Ctl(Of TextBox)(f, "txtColor2").Text = "3"
                      Driver.Ctl(Of TextBox)(f, "txtHachura").Text = "net"
                      Driver.Ctl(Of CheckBox)(f, "chkVis").Checked = False
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Try
            Dialog.Run(Sub() Call New DraviRa.frmConfigSpda().ShowDialog())

            Assert.Equal("SPDA FRANKLIN 93", Ini("SPDA", "LayerNameVis", "IniApp.ini"))
            Assert.Equal("3", Ini("SPDA", "LayerColorVis", "IniApp.ini"))
            Assert.Equal("net", Ini("SPDA", "Hachura", "IniApp.ini"))
            ' Unticking the visibility box is stored as "F".
            Assert.Equal("F", Ini("SPDA", "VisualizarProt", "IniApp.ini"))
            ' The electrogeometric layer name is not edited, but it is still written on save, with
            ' the value the form shows.
            Assert.Equal("VISUALIZACAO DE PROTECAO - EletroGeometrico", Ini("SPDA", "LayerNameVisE", "IniApp.ini"))
        Finally
            File.WriteAllText(IniFile, Original)
        End Try
    End Sub

    <Fact>
    Public Sub SelImp_PrintsOnlyTheMethodsChosen()
        OpenProject(94, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTCALC", "APWRSPDA_ZONA")
        ' Structure 5 of project 94, "Galpão", is 40 long, 10 wide and 6 high. The remaining
        ' values fill ID_DENDES, ID_FATORLOCAL and ID_SPDA in that order.
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, NUM_COMPR, NUM_LARG, NUM_ALT, ID_DENDES, ID_FATORLOCAL, ID_SPDA) Values (?, ?, ?, ?, ?, ?, ?, ?, ?)", 94, 5, "Galpão", 40, 10, 6, 4, 1, 1)
        ' The location factors as the session holds them once the structures register has been opened.
        GetType(DraviRa.CDialogApwrSpda).Assembly.GetType("DraviRa.ModSpda").GetField("Dt_ApwrSpda_A1").SetValue(Nothing, Query("APOWER", "Select * From APWRSPDA_A1"))
        Dim Summary As String = ""
        Dim Dialog As New Driver
        ' The memorial opens the SPDA form, and when it is shown again, it is closed.
        Dialog.On("frmMemorial", Sub(f) Driver.Click(f, "btnSpda"), Sub(f) f.Close())
        Dialog.On("frmParaRaio",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "txtTPlano").SelectedIndex = 7
                      Driver.Ctl(Of TextBox)(f, "txtCap1").Text = "11"
                      Driver.Ctl(Of ComboBox)(f, "cboNivel").Text = "II"
                  End Sub,
                  Sub(f) Driver.Click(f, "btnCalculate"),
                  Sub(f) Driver.Click(f, "CommandButton8"),
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("frmSelImp",
                  Sub(f)
                      ' Only CheckBox1 is ticked before printing.
                      Driver.Ctl(Of CheckBox)(f, "CheckBox1").Checked = True
                      Driver.Click(f, "cmdPrint")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdClose"))
        ' The summary that frmImp prints (Layout1.txt), built from the methods chosen.
        Dialog.On("frmImp",
                  Sub(f)
                      Summary = Driver.Ctl(Of RichTextBox)(f, "RDados").Text
                      Driver.Click(f, "cmdClose")
                  End Sub)
        ' CallForm_Memorial opens frmMemorial, which leads to the other forms answered above.
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Memorial())

        Assert.Contains("CÁLCULO PELO MÉTODO FRANKLIN", Summary)
        Assert.Contains("Ângulo de proteção: 35°", Summary)
        ' No electrogeometric section is printed, since that method was not chosen.
        Assert.DoesNotContain("ELETROGEOMÉTRICO", Summary)
    End Sub

End Class
