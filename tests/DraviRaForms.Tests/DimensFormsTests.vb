''' <summary>
''' Circuit sizing and protection dialogs, opened as their menu functions open them once past the
''' licence check.
''' </summary>
<Collection("Plugin")>
Public Class DimensFormsTests

    ''' <summary>
    ''' The seeded row holds device code 931, so the new device is expected to be numbered 932, one
    ''' above the highest code in AeleDpDps. The three handlers are the steps taken on frmDPS: open
    ''' a new entry, fill and save it, then close.
    ''' </summary>
    <Fact>
    Public Sub DPS_SavesTheNewSurgeDeviceEnteredInTheForm()
        ' Project 93 with folder P1 and drawing D1 is opened before the plug-in starts, so the
        ' forms read that project's tables.
        OpenProject(93, "P1", "D1")
        PluginStart()
        ' Emptying AeleDpDps and seeding one known row makes the numbering of the new device
        ' predictable.
        Reset("APOWER", "AELEDPDPS")
        Exec("APOWER", "Insert Into AeleDpDps Values (931, 'DPS 275V 20kA', 0, 275, 20, 40, 0)")

        Dim Dialog As New Driver
        Dialog.On("frmDPS",
                  Sub(f) Driver.Click(f, "btnNew"),
                  Sub(f)
                      ' The description typed here is the key the query below uses to find the
                      ' saved row.
                      Driver.Ctl(Of TextBox)(f, "txtDps").Text = "DPS 175V 10kA"
                      Driver.Ctl(Of TextBox)(f, "txtTIni").Text = "0"
                      Driver.Ctl(Of TextBox)(f, "txtTFim").Text = "175"
                      Driver.Ctl(Of TextBox)(f, "txtI").Text = "10"
                      ' The expected Imax of 20 comes from this box, kept apart from the 10 typed
                      ' in txtI.
                      Driver.Ctl(Of TextBox)(f, "txtIMax").Text = "20"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Dps As New DraviRa.frmDPS
                       Dps.ShowDialog()
                   End Sub)

        ' The row is read before the table is reset, because the reset would erase the evidence.
        Dim Saved As DataTable = Query("APOWER", "Select CodDr, Vf, IndPs, Imax From AeleDpDps Where DescDr = 'DPS 175V 10kA'")
        Reset("APOWER", "AELEDPDPS")
        Assert.Equal(1, Saved.Rows.Count)
        ' This is the seeded 931 plus one.
        Assert.Equal(932.0, CDbl(Saved.Rows(0)("CodDr")))
        Assert.Equal(175.0, CDbl(Saved.Rows(0)("Vf")))
        Assert.Equal(20.0, CDbl(Saved.Rows(0)("Imax")))
    End Sub

    ''' <summary>
    ''' One header line has the ten numbers of an IESNA LM-63 file and the other only the first
    ''' eight, so the importer must read the same values from either length.
    ''' </summary>
    <Theory>
    <InlineData("2 3200 1 3 1 1 2 0 1 0")>
    <InlineData("2 3200 1 3 1 1 2 0")>
    Public Sub IES_ImportFillsTheLuminaireFromTheFile(ByVal FirstLine As String)
        OpenProject(93, "P1", "D1")
        PluginStart()
        ' The file is written into the project folder P1 and deleted after the dialog closes.
        Dim FileIes As String = Path.Combine(AppFolder(), "P1", "LUM93.ies")
        ' The LM-63 lines give 2 lamps of 3200 lumens on the line after TILT=NONE, and 72 input
        ' watts as the third value of the next line.
        File.WriteAllLines(FileIes, {"IESNA:LM-63-2002", "[MANUFAC] Fabricante 93", "[LUMINAIRE] Luminaria 93",
                                     "TILT=NONE", FirstLine, "1 1 72", "0 45 90", "0", "100 80 50"})

        Dim Campos As New Dictionary(Of String, String)
        Dim Dialog As New Driver
        Dialog.On("frmIES",
                  Sub(f)
                      ' The path is typed before Import is clicked, so the importer reads this
                      ' file.
                      Driver.Ctl(Of TextBox)(f, "txtFileIes").Text = FileIes
                      Driver.Click(f, "btnImport")
                  End Sub,
                  Sub(f)
                      ' The fields are copied out while the form is still open, because they
                      ' cannot be read after Close.
                      For Each Name As String In {"txtDescricao", "txtFabricante", "txtNroLamp", "txtLumens", "txtPot", "txtDesc"}
                          Campos(Name) = Driver.Ctl(Of TextBox)(f, Name).Text.Trim
                      Next
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub()
                       Dim Ies As New DraviRa.frmIES
                       Ies.ShowDialog()
                   End Sub)
        File.Delete(FileIes)

        Assert.Equal("Luminaria 93", Campos("txtDescricao"))
        Assert.Equal("Fabricante 93", Campos("txtFabricante"))
        ' The lumens are lamps times lumens per lamp: 2 × 3200 = 6400.
        Assert.Equal("6400", Campos("txtLumens"))
        Assert.Equal("72", Campos("txtPot"))
        ' The description joins the lamp count with the watts per lamp: 72 / 2 = 36, giving 2x36W.
        Assert.Equal("2x36W", Campos("txtDesc"))
    End Sub

    <Fact>
    Public Sub UpdateBitola_SavesTheSectionEditedInTheGridAndReturnsItForTheDrawing()
        OpenProject(93, "P1", "D1")
        PluginStart()
        ' Deleting first clears rows left by an earlier run, so the grid's first row is circuit 1
        ' of QD93.
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirFas, CirNFa, CirNNe, CirNeu, CirNTe, CirTer, CirProt, CirDesc) Values (93, 'QD93', '1', 1.5, 1, 1, 1.5, 1, 1.5, 10, 'Iluminação')")

        Dim Dialog As New Driver
        Dialog.On("frmUpdateBitola",
                  Sub(f)
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "GridCirc")
                      ' Only the phase section is edited, from 1.5 to 2.5, and the neutral is left
                      ' at 1.5.
                      Grid.Rows(0).Cells("CirFas").Value = 2.5
                      Driver.Click(f, "btnUpdate")
                  End Sub)
        Dialog.Run(Sub()
                       Dim Bitola As New DraviRa.frmUpdateBitola
                       Bitola.ShowDialog()
                   End Sub)

        ' The neutral is read with the phase section to show that the update writes the edited
        ' column only.
        Dim Cir As DataTable = Query("APOWER", "Select CirFas, CirNeu From AeleCir Where Id = 93")
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        Assert.Equal(2.5, CDbl(Cir.Rows(0)("CirFas")))
        Assert.Equal(1.5, CDbl(Cir.Rows(0)("CirNeu")))
        ' The plug-in's result buffer carries the panel and circuit joined by an asterisk in
        ' element 1 and the new section in element 2, for the drawing to use.
        Dim Returned As TypedValue() = CType(Plugin("ModFramework", "ResultBf_Bitola"), ResultBuffer).AsArray()
        Assert.Equal("QD93*1", Returned(1).Value)
        Assert.Equal(2.5, CDbl(Returned(2).Value))
    End Sub

    ''' <summary>699 circuits selected: more than the ten batches of 65 that the save builds.</summary>
    <Fact>
    Public Sub DimensDescription_SavesTheDescriptionOnTheCircuitsSelected()
        OpenProject(93, "P1", "D1")
        PluginStart()
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        ' One multi-row insert builds 700 circuits of QD93, coded 1 to 700, each described as Cir
        ' plus its code.
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirDesc) Values " &
             String.Join(", ", Enumerable.Range(1, 700).Select(Function(i) "(93, 'QD93', '" & i & "', 'Cir " & i & "')")))

        Dim Shown As Integer
        Dim Dialog As New Driver
        Dialog.On("frmDimensDescription",
                  Sub(f)
                      For Each Row As DataGridViewRow In Driver.Ctl(Of DataGridView)(f, "GridCirc").Rows
                          ' The placeholder new row is skipped, and the circuit whose code column
                          ' reads 2 is left unselected, so 699 rows are selected.
                          Row.Selected = Not Row.IsNewRow AndAlso CStr(Row.Cells(2).Value) <> "2"
                      Next
                      Driver.Click(f, "btnSaveMult")
                  End Sub,
                  Sub(f)
                      ' The second handler runs on the description prompt that btnSaveMult brings
                      ' up.
                      Driver.Ctl(Of TextBox)(f, "txtDesc").Text = "Tomadas cozinha"
                      Driver.Click(f, "btnSaveDesc")
                  End Sub,
                  Sub(f)
                      ' The board's circuits alone: the grid is built again and shows what was saved.
                      Driver.Ctl(Of CheckBox)(f, "ChkAll").Checked = False
                      ' The fourth column holds the description, and counting the rows that show
                      ' the new text checks what was reloaded from the table.
                      Shown = Driver.Ctl(Of DataGridView)(f, "GridCirc").Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(3).Value) = "Tomadas cozinha")
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub()
                       Dim Description As New DraviRa.frmDimensDescription
                       Description.ShowDialog()
                   End Sub)

        ' Only rows that did not get the new description are read, so a correct save leaves
        ' exactly one.
        Dim Cir As DataTable = Query("APOWER", "Select CirCod, CirDesc From AeleCir Where Id = 93 And CirDesc <> 'Tomadas cozinha'")
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        ' Only the circuit left out keeps its description.
        Assert.Equal({"2|Cir 2"}, Cir.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).ToArray())
        ' 699 is the 700 inserted circuits less the one left unselected.
        Assert.Equal(699, Shown)
    End Sub

    <Fact>
    Public Sub DimensConfigDes_RereadsTheDescriptionsOfTheSymbolsAsChosen()
        OpenProject(93, "P1", "D1")
        PluginStart()
        ' The DimenQuadro option is written to IniApp.ini before the command runs, so the dialog
        ' is reached with that setting.
        Kernel32.WritePrivateProfileString("DimenQuadro", "SalvarConfigDescricao", "1", Path.Combine(AppFolder(), "IniApp.ini"))
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        ' The circuit code is passed padded to six characters, so it matches the code carried by
        ' the symbol inserted below.
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirDesc) Values (93, 'QD93', ?, 'Antiga')", "1".PadLeft(6))
        ' Tomada (classe 0001) do circuito 1 do QD93.
        Dim Handle As String = InsertSymbol("0001", "000193", "QD93", "1")

        Dim Dialog As New Driver
        Dialog.On("frmDimensConfigDes",
                  Sub(f)
                      ' The reread-all option makes the command replace the existing description
                      ' Antiga with the one taken from the symbol.
                      Driver.Ctl(Of RadioButton)(f, "rdoAllREad").Checked = True
                      ' Ticking chkAway is part of the options confirmed with btnOk.
                      Driver.Ctl(Of CheckBox)(f, "chkAway").Checked = True
                      Driver.Click(f, "btnOk")
                  End Sub)
        ' The LISP command opens the dialog itself, so the test drives it through the host and
        ' does not build the form.
        Dialog.Run(Sub() Host.Run("(Filter_DescriptionObject)"))
        ' The symbol is erased so that later tests see the drawing without it.
        EraseEntity(Handle)

        Dim Cir As DataTable = Query("APOWER", "Select CirDesc From AeleCir Where Id = 93")
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        ' The chosen option is stored under OpcaoFiltro, and the reread-all choice is saved as T.
        Assert.Equal("T", Ini("DimenQuadro", "OpcaoFiltro", "IniApp.ini"))
        Assert.Equal("Tomadas", Cir.Rows(0)("CirDesc"))
    End Sub

    <Fact>
    Public Sub DescriptionObject_FillsTheEmptyDescriptionOfAPanelNamedWithAnApostrophe()
        OpenProject(93, "P1", "D1")
        PluginStart()
        Kernel32.WritePrivateProfileString("DimenQuadro", "SalvarConfigDescricao", "1", Path.Combine(AppFolder(), "IniApp.ini"))
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        ' Both the panel name with its apostrophe and the padded code go in as parameters, so the
        ' apostrophe never enters the SQL text.
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirDesc) Values (93, ?, ?, '')", "QD D'AGUA", "1".PadLeft(6))
        ' Tomada (classe 0001) do circuito 1 do quadro QD D'AGUA.
        Dim Handle As String = InsertSymbol("0001", "000193", "QD D'AGUA", "1")

        Dim Dialog As New Driver
        Dialog.On("frmDimensConfigDes",
                  Sub(f)
                      ' The keep option still fills this circuit, because its description starts
                      ' empty.
                      Driver.Ctl(Of RadioButton)(f, "rdoManterDes").Checked = True
                      Driver.Ctl(Of CheckBox)(f, "chkAway").Checked = True
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dialog.Run(Sub() Host.Run("(Filter_DescriptionObject)"))
        EraseEntity(Handle)

        Dim Cir As DataTable = Query("APOWER", "Select CirDesc From AeleCir Where Id = 93")
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        ' Tomadas is the description derived from the outlet symbol, class 0001.
        Assert.Equal("Tomadas", Cir.Rows(0)("CirDesc"))
    End Sub

    <Fact>
    Public Sub Esquema_WritesTheThreePhaseDataFileOfThePanelChosen()
        OpenProject(93, "P1", "D1")
        PluginStart()
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        Exec("APOWER", "Delete From AeleSoma Where Id = 93")
        ' The eight placeholders take, in order, CirCod, CirDesc, CirEsqTipo, CirNne, CirProt,
        ' CirDps, CirFb and CirFc, and CirFa is fixed at 1.
        Dim Insert As String = "Insert Into AeleCir (Id, CirQdc, CirCod, CirDesc, CirEsqTipo, CirNne, CirNTe, CirFas, CirProt, CirDr, CirDps, CirFa, CirFb, CirFc, CirTen, CirNeu, CirTer, CirCond, CirInter, CirPotW, CirPotVA) Values (93, 'QD93', ?, ?, ?, ?, 1, 2.5, ?, 0, ?, 1, ?, ?, 220, 2.5, 2.5, '', '', 1000, 1100)"
        ' Circuit 1 has CirFb and CirFc at 0, so phase A alone is expected at the end of its line.
        Exec("APOWER", Insert, "1".PadLeft(6), "Tomadas", "1", 1, 20, "", 0, 0)
        ' The SOMA row has all three phases set and carries the DPS 275V.
        Exec("APOWER", Insert, "SOMA", "Geral", "3", 1, 50, "DPS 275V", 1, 1)

        Dim Dialog As New Driver
        Dialog.On("frmEsquema",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtTitulo").Text = "Trifilar QD93"
                      Driver.Click(f, "btnPrint")
                  End Sub)
        Dialog.Run(Sub()
                       Dim Esquema As New DraviRa.frmEsquema
                       Esquema.ShowDialog()
                   End Sub)
        Exec("APOWER", "Delete From AeleCir Where Id = 93")

        ' The schematic data is written to QuadIn_D12.dat in the project folder, and the file is
        ' deleted after it is read.
        Dim Linhas As String() = File.ReadAllLines(Path.Combine(AppFolder(), "P1", "QuadIn_D12.dat"))
        File.Delete(Path.Combine(AppFolder(), "P1", "QuadIn_D12.dat"))
        Assert.Equal("QD93", Linhas(0))
        ' The expected circuit line ends with the DPS 275V of the SOMA row, not the circuit's own
        ' empty CirDps, and its padded code appears as 1.
        Assert.Equal("QD93|1|Tomadas|1|1|1|2.5|2.5|2.5|20|DPS 275V|0|A", Linhas(1))
        Assert.EndsWith("|DPS 275V|0|ABC", Linhas(2))
        ' A true value in the plug-in's flag shows that printing finished.
        Assert.Equal(True, Plugin("ModFramework", "RetornoBoolean"))
    End Sub

    <Fact>
    Public Sub Dimension_KeepsTheLengthAndTheShortCircuitEnteredOnTheCircuit()
        OpenProject(93, "P1", "D1")
        PluginStart()
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        ' This circuit has scheme FFFNT, 380 V and a length of 10, and the dialog must replace the
        ' length with 35.
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirEsq, CirTen, CirLen) Values (93, 'QD93', '1', 'FFFNT', 380, 10)")

        ' frmDimens hands the circuit chosen in its grid.
        Dim Cir As DataTable = Query("APOWER", "Select * From AeleCir Where Id = 93")
        ' The form takes the same DataRow it is given, so changes made by the dialog can be read
        ' from Dimens afterwards.
        Dim Dimens As New DraviRa.frmDimens With {.DrAeleCir = Cir.Rows(0)}
        SetPlugin("ModFramework", "tabAeleCir", Cir)
        ' The module globals are set before the dialog opens, because frmDimension reads them
        ' rather than taking parameters.
        SetPlugin("ModFramework2017", "Frm_Dimens", Dimens)

        Dim Dialog As New Driver
        Dialog.On("frmDimension",
                  Sub(f)
                      ' Focus enters txtLen, the text changes, and focus leaves to txtFator, as a
                      ' user typing would, so any handler tied to leaving the box sees 35.
                      Driver.Ctl(Of TextBox)(f, "txtLen").Focus()
                      Driver.Ctl(Of TextBox)(f, "txtLen").Text = "35"
                      Driver.Ctl(Of TextBox)(f, "txtFator").Focus()
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdCCircuito"),
                  Sub(f)
                      ' The 3.5 entered in frmCurtoCircuito must come back into the short-circuit
                      ' box once that dialog closes.
                      Assert.Equal("3.5", Driver.Ctl(Of TextBox)(f, "txtCCircuito").Text)
                      Driver.Click(f, "cmdCancelar")
                  End Sub)
        Dialog.On("frmCurtoCircuito",
                  Sub(f)
                      ' The values typed here must reach the circuit row as CIRIKOCC 5 and
                      ' CIRVALCC 3.5.
                      Driver.Ctl(Of TextBox)(f, "txtPresumida").Text = "5"
                      Driver.Ctl(Of TextBox)(f, "txtComprimento").Text = "35"
                      Driver.Ctl(Of TextBox)(f, "txtSecao").Text = "10"
                      Driver.Ctl(Of TextBox)(f, "txtValor").Text = "3.5"
                      Driver.Click(f, "cmdOk")
                  End Sub)
        Dialog.Run(Sub()
                       Dim Dimension As New DraviRa.frmDimension
                       ' The global is set to this instance before ShowDialog, so the plug-in code
                       ' that uses frm_Dimension reaches the open form.
                       SetPlugin("ModFramework2017", "frm_Dimension", Dimension)
                       Dimension.ShowDialog()
                   End Sub)
        Exec("APOWER", "Delete From AeleCir Where Id = 93")

        ' No message boxes may appear during the run.
        Assert.Empty(Dialog.Messages)
        Assert.Equal(35.0, CDbl(Dimens.DrAeleCir("CIRLEN")))
        Assert.Equal(5.0, CDbl(Dimens.DrAeleCir("CIRIKOCC")))
        Assert.Equal(3.5, CDbl(Dimens.DrAeleCir("CIRVALCC")))
    End Sub

    <Fact>
    Public Sub DimensIni_OpensTheSizingScreenOnThePanelsOfTheProject()
        OpenProject(93, "P1", "D1")
        PluginStart()
        Exec("APOWER", "Delete From AeleCir Where Id = 93")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirPotW, CirPotVA, CirTen) Values (93, 'QD93', '1', 1000, 1000, 127)")

        ' Opened modally, as (Load_ApwrDimens) opens it; it closes itself and opens the sizing screen.
        Dim Quadro As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmDimens",
                  Sub(f)
                      ' The first node of the panel tree must be QD93, the only panel of the
                      ' project.
                      Quadro = Driver.Ctl(Of TreeView)(f, "lstQuadro").Nodes(0).Text
                      f.Close()
                  End Sub)
        ' The form is shown modally, and the handler closes it after reading the tree.
        Dialog.Run(Sub() Call New DraviRa.frmDimensIni().ShowDialog())
        Exec("APOWER", "Delete From AeleCir Where Id = 93")

        Assert.Equal("QD93", Quadro)
    End Sub

    ''' <summary>A symbol block carrying the program's extended data (class, element, panel, circuit …); returns its handle.</summary>
    Private Shared Function InsertSymbol(ByVal CodClas As String, ByVal CodEle As String, ByVal Qdc As String, ByVal Cir As String) As String
        ' The ten extended-data strings are the four values given here followed by six empty ones.
        Dim Values As String() = {CodClas, CodEle, Qdc, Cir, "", "", "", "", "", ""}
        ' The block is named S plus the element code, and its data is the registered application
        ' name APWR (group code 1001) followed by each value as a string (group code 1000).
        Return InsertBlock("S" & CodEle, New ResultBuffer({New TypedValue(1001, "APWR")}.Concat(Values.Select(Function(v) New TypedValue(1000, v))).ToArray()))
    End Function

    Private Shared Sub EraseEntity(ByVal Handle As String)
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            ' The hexadecimal handle is parsed to a 64-bit number to get the ObjectId, and the
            ' entity is opened for write and erased.
            Tr.GetObject(Drawing().GetObjectId(False, New Handle(Convert.ToInt64(Handle, 16)), 0), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite).Erase()
            ' Without Commit the transaction ends undone when it is disposed, and the symbol would
            ' stay.
            Tr.Commit()
        End Using
    End Sub

    ''' <summary>A global of one of the plug-in's modules.</summary>
    Private Shared Function Plugin(ByVal ModuleName As String, ByVal Field As String) As Object
        ' Module fields are Shared, so reflection reads them with no instance, and the plug-in
        ' assembly is found through the frmDPS type.
        Return GetType(DraviRa.frmDPS).Assembly.GetType("DraviRa." & ModuleName).GetField(Field).GetValue(Nothing)
    End Function

    Private Shared Sub SetPlugin(ByVal ModuleName As String, ByVal Field As String, ByVal Value As Object)
        ' This writes a module global the same way Plugin reads one, so a form can be given
        ' objects it expects a caller to have set.
        GetType(DraviRa.frmDPS).Assembly.GetType("DraviRa." & ModuleName).GetField(Field).SetValue(Nothing, Value)
    End Sub

End Class

''' <summary>
''' The surge device register under Brazilian settings, as its users run it.
''' </summary>
<Collection("Plugin")>
Public Class DimensFormsBrazilianTests
    Inherits BrazilianCulture

    ''' <summary>A current typed with the decimal comma is stored as typed, not ten times larger.</summary>
    <Fact>
    Public Sub DPS_SavesTheCurrentTypedWithADecimalComma()
        OpenProject(93, "P1", "D1")
        PluginStart()
        Reset("APOWER", "AELEDPDPS")
        Exec("APOWER", "Insert Into AeleDpDps Values (931, 'DPS 275V 20kA', 0, 275, 20, 40, 0)")

        Dim Dialog As New Driver
        Dialog.On("frmDPS",
                  Sub(f) Driver.Click(f, "btnNew"),
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDps").Text = "DPS 175V 12,5kA"
                      Driver.Ctl(Of TextBox)(f, "txtTIni").Text = "0"
                      Driver.Ctl(Of TextBox)(f, "txtTFim").Text = "175"
                      ' With the Brazilian culture, 12,5 must be read as twelve and a half.
                      Driver.Ctl(Of TextBox)(f, "txtI").Text = "12,5"
                      Driver.Ctl(Of TextBox)(f, "txtIMax").Text = "25"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Dps As New DraviRa.frmDPS
                       Dps.ShowDialog()
                   End Sub)

        ' IndPs is the column that receives txtI.
        Dim Saved As DataTable = Query("APOWER", "Select IndPs From AeleDpDps Where DescDr = 'DPS 175V 12,5kA'")
        Reset("APOWER", "AELEDPDPS")
        Assert.Equal(12.5, CDbl(Saved.Rows(0)("IndPs")))
    End Sub

End Class
