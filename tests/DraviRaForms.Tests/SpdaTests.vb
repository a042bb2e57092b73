''' <summary>
''' SPDA: the memorial of a structure as the plug-in opens it (CDialogApwrSpda.CallForm_Memorial,
''' behind the menu's licence check) and, from it, the air-termination sizing (frmParaRaio).
''' </summary>
<Collection("Plugin")>
Public Class SpdaTests

    <Fact>
    Public Sub Planos_SavesTheStructureEnteredInTheForm()
        ' FreshSpda and Reset empty the SPDA tables that the form writes, so the row count checked
        ' below counts only this form's saves.
        OpenProject(42, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTADJ")

        Dim Dialog As New Driver
        ' The actions fill the fields, save, save again and close; the second save must update the
        ' row the first one inserted, so one row is expected.
        Dialog.On("frmPlanos",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_DES_ESTRUT").Text = "Bloco A"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPR").Text = "30"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_LARG").Text = "12"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_ALT").Text = "9"
                      Driver.Ctl(Of TextBox)(f, "txt_ID_DENDES").Text = "4"
                      ' The location factor and SPDA are picked by their ids, SelectedValue 3 and
                      ' 4, not by their list positions.
                      Driver.Ctl(Of ComboBox)(f, "cbo_FatorLocal").SelectedValue = 3
                      Driver.Ctl(Of ComboBox)(f, "cbo_SPDA").SelectedValue = 4
                  End Sub,
                  Sub(f) Driver.Click(f, "btnSave"),
                  Sub(f) Driver.Click(f, "btnSave"),
                  Sub(f) f.Close())
        ' CallForm_Estrutura is given an empty ArrayList.
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Estrutura(New ArrayList))

        Dim Estrut As DataTable = Query("APOWER", "Select * From APWRSPDA_ESTRUT")
        Assert.Equal(1, Estrut.Rows.Count)
        Assert.Equal("Bloco A", Estrut.Rows(0)("DES_ESTRUT"))
        ' ID holds the number of the project opened, 42.
        Assert.Equal(42, CInt(Estrut.Rows(0)("ID")))
        Assert.Equal(9.0, CDbl(Estrut.Rows(0)("NUM_ALT")))
        Assert.Equal(4.0, CDbl(Estrut.Rows(0)("ID_DENDES")))
        ' The form re-reads the structure saved, so the second save keeps its location factor.
        Assert.Equal(3, CInt(Estrut.Rows(0)("ID_FATORLOCAL")))
        ' No level is typed; the form stores 'II' for SPDA id 4.
        Assert.Equal("II", Estrut.Rows(0)("DES_NIVELPROT"))
        Assert.False(IsDBNull(Estrut.Rows(0)("ID_ESTRUT")))
    End Sub

    ''' <summary>A structure entered after deleting the one shown is saved as a new one, with its adjacent structure.</summary>
    <Fact>
    Public Sub Planos_SavesTheStructureEnteredAfterDeletingTheOneShown()
        OpenProject(42, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTADJ")

        ' Entra fills the same structure fields for any description, so the two structures entered
        ' differ only in name.
        Dim Entra As Action(Of Form, String) = Sub(f, Descricao)
                                                   Driver.Ctl(Of TextBox)(f, "txt_DES_ESTRUT").Text = Descricao
                                                   Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPR").Text = "30"
                                                   Driver.Ctl(Of TextBox)(f, "txt_NUM_LARG").Text = "12"
                                                   Driver.Ctl(Of TextBox)(f, "txt_NUM_ALT").Text = "9"
                                                   Driver.Ctl(Of TextBox)(f, "txt_ID_DENDES").Text = "4"
                                                   Driver.Ctl(Of ComboBox)(f, "cbo_FatorLocal").SelectedValue = 3
                                                   Driver.Ctl(Of ComboBox)(f, "cbo_SPDA").SelectedValue = 4
                                               End Sub
        Dim Dialog As New Driver
        ' The actions enter Bloco A, save, delete, enter Bloco B with an adjacent structure, save
        ' and close.
        Dialog.On("frmPlanos",
                  Sub(f) Entra(f, "Bloco A"),
                  Sub(f) Driver.Click(f, "btnSave"),
                  Sub(f) Driver.Click(f, "btnDelete"),
                  Sub(f)
                      Entra(f, "Bloco B")
                      ' Index 0 of cboTemAdj is the choice under which the form saves an adjacent
                      ' row, as the check on APWRSPDA_ESTRUTADJ requires.
                      Driver.Ctl(Of ComboBox)(f, "cboTemAdj").SelectedIndex = 0
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPR_ADJ").Text = "20"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_LARG_ADJ").Text = "8"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_ALT_ADJ").Text = "5"
                      Driver.Ctl(Of ComboBox)(f, "cbo_FatorLocal_Adj").SelectedValue = 3
                  End Sub,
                  Sub(f) Driver.Click(f, "btnSave"),
                  Sub(f) f.Close())
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Estrutura(New ArrayList))

        Dim Estrut As DataTable = Query("APOWER", "Select * From APWRSPDA_ESTRUT")
        Dim Adj As DataTable = Query("APOWER", "Select * From APWRSPDA_ESTRUTADJ")
        ' Only Bloco B remains: the delete removed Bloco A's row, and the next save inserted a new
        ' row instead of writing over the deleted one.
        Assert.Equal({"Bloco B"}, Estrut.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DES_ESTRUT"))))
        Assert.Equal(1, Adj.Rows.Count)
        ' The adjacent row is linked to the new structure through its ID_ESTRUT.
        Assert.Equal(CInt(Estrut.Rows(0)("ID_ESTRUT")), CInt(Adj.Rows(0)("ID_ESTRUT")))
        Assert.Equal(20.0, CDbl(Adj.Rows(0)("NUM_COMPRADJ")))
    End Sub

    <Fact>
    Public Sub Planos_DrawsTheAreaOfTheStructure_KeepingTheAreaOfAnother()
        OpenProject(44, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTADJ")
        ' The view layers saved as the SPDA settings (frmConfigSpda) offer them.
        Dim IniFile As String = Path.Combine(AppFolder(), "IniApp.ini")
        ' The ini text is kept before frmConfigSpda saves over it and is written back in the
        ' Finally, so the layer settings do not carry into other tests.
        Dim Original As String = File.ReadAllText(IniFile)
        Dim Config As New Driver
        Config.On("frmConfigSpda", Sub(f) Driver.Click(f, "btnSave"), Sub(f) Driver.Click(f, "btnClose"))
        Config.Run(Sub() Call New DraviRa.frmConfigSpda().ShowDialog())
        Dim Propria As New OwnDrawing()
        ' The area to protect drawn for another structure (99), as UpdateXdata_ProtSpda marks it.
        Dim Outra As New Polyline()
        ' The polyline is built and committed in its own transaction before the form runs, so it
        ' is already in model space when the area button looks at the drawing.
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Drawing()), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            ' The rectangle is 30 x 12, the same size as Bloco A below, so only its XData tells
            ' the two areas apart.
            Dim Cantos As Point2d() = {New Point2d(0, 0), New Point2d(30, 0), New Point2d(30, 12), New Point2d(0, 12)}
            For i As Integer = 0 To Cantos.Length - 1
                Outra.AddVertexAt(i, Cantos(i), 0, 0, 0)
            Next
            Outra.Closed = True
            Ms.AppendEntity(Outra)
            Tr.AddNewlyCreatedDBObject(Outra, True)
            ' The XData holds the application name APWR_SPDA, the tag AreaProt, the structure
            ' number 99 as a group 1040 real (hence 99.0) and the description.
            Outra.XData = New ResultBuffer(New TypedValue(1001, "APWR_SPDA"), New TypedValue(1000, "AreaProt"), New TypedValue(1040, 99.0), New TypedValue(1000, "Bloco B"))
            Tr.Commit()
        End Using

        Dim Dialog As New Driver
        Dialog.On("frmPlanos",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_DES_ESTRUT").Text = "Bloco A"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPR").Text = "30"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_LARG").Text = "12"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_ALT").Text = "9"
                      Driver.Ctl(Of TextBox)(f, "txt_ID_DENDES").Text = "4"
                      Driver.Ctl(Of ComboBox)(f, "cbo_FatorLocal").SelectedValue = 3
                      Driver.Ctl(Of ComboBox)(f, "cbo_SPDA").SelectedValue = 4
                      ' The save comes before btnArea, so the structure exists in the table when
                      ' the area is drawn.
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnArea"))
        Try
            Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Estrutura(New ArrayList))
        Finally
            ' OwnDrawing is disposed and the ini restored even if the dialog throws.
            Propria.Dispose()
            File.WriteAllText(IniFile, Original)
        End Try

        ' The structure saved has no area yet: nothing is asked and the other structure's area stays.
        Assert.DoesNotContain(Dialog.Messages, Function(m) m.Contains("Já existe uma área a proteger"))
        ' Outra still being live means drawing Bloco A's area did not erase the area marked for
        ' structure 99.
        Assert.False(Outra.IsErased)
    End Sub

    <Fact>
    Public Sub InsertSymbol_InsertsTheCaptorFromTheDrawingsFolder()
        ' The shipped captor of IniApp.ini's [SPDA] ObjetosCaptor.
        Dim IniFile As String = Path.Combine(AppFolder(), "IniApp.ini")
        Dim Original As String = File.ReadAllText(IniFile)

        Dim Saida As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmInsertSymbol",
                  Sub(f)
                      ' The first symbol in the list is picked with a height of 3, then drawn.
                      Driver.Ctl(Of ListBox)(f, "lstSymbol").SelectedIndex = 0
                      Driver.Ctl(Of TextBox)(f, "txtAltura").Text = "3"
                      Driver.Click(f, "btnDraw")
                  End Sub)
        Try
            ' Host.Run with a lambda returns the text sent to the CAD while the dialog is open;
            ' the path in it is checked with doubled backslashes and a closing quote, as a Lisp
            ' string holds it.
            Dialog.Run(Sub() Saida = Host.Run(Sub() Call New DraviRa.frmInsertSymbol With {.TypeForm = "captor"}.ShowDialog()))
        Finally
            File.WriteAllText(IniFile, Original)
        End Try

        ' The Lisp that inserts the captor gets the block file of the program's Dwg folder.
        Assert.Contains("\\Dwg\\CAPT01.dwg""", Saida)
    End Sub

    <Fact>
    Public Sub ParaRaio_FromTheMemorial_SizesByFranklinAndSavesTheCalculation()
        OpenProject(41, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTCALC", "APWRSPDA_ZONA")
        ' A 40 x 10 x 6 m shed with no zones; the memorial opens frmParaRaio through its btnSpda
        ' button.
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, NUM_COMPR, NUM_LARG, NUM_ALT) Values (?, ?, ?, ?, ?, ?)", 41, 5, "Galpão", 40, 10, 6)

        Dim Dialog As New Driver
        ' The memorial's second action closes it after frmParaRaio has returned.
        Dialog.On("frmMemorial", Sub(f) Driver.Click(f, "btnSpda"), Sub(f) f.Close())
        Dialog.On("frmParaRaio",
                  Sub(f)
                      ' txtTPlano is a ComboBox; the index picked, 7, is what INDEX_PLANO must
                      ' hold.
                      Driver.Ctl(Of ComboBox)(f, "txtTPlano").SelectedIndex = 7
                      Driver.Ctl(Of TextBox)(f, "txtCap1").Text = "11"
                      Driver.Ctl(Of ComboBox)(f, "cboNivel").Text = "II"
                  End Sub,
                  Sub(f) Driver.Click(f, "btnCalculate"),
                  Sub(f) Driver.Click(f, "CommandButton2"),
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Memorial())

        Dim Calc As DataTable = Query("APOWER", "Select * From APWRSPDA_ESTRUTCALC")
        Assert.Equal(1, Calc.Rows.Count)
        Assert.Equal(5, CInt(Calc.Rows(0)("ID_ESTRUT")))
        Assert.Equal(41, CInt(Calc.Rows(0)("ID")))
        ' Level II up to 20 m protects at 35° (NBR 5419 table 1): 5 m above the 6 m roof cover 3.5 m, so
        ' the form raises the 11 m terminal by 0.5 m steps to 12.5 m (6.5 x tan 35° = 4.55, 5 m rounded).
        Assert.Equal("35", Calc.Rows(0)("ANGULO").ToString)
        Assert.Equal(12.5, CDbl(Calc.Rows(0)("CAP1")))
        Assert.Equal(5.0, CDbl(Calc.Rows(0)("RCAP1")))
        ' The plan index saved is the combo index chosen, 7.
        Assert.Equal(7, CInt(Calc.Rows(0)("INDEX_PLANO")))
    End Sub

    <Fact>
    Public Sub TipoLinha_SavesThePowerLineOnce_AndUpdatesItOnTheNextSave()
        OpenProject(43, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_LINHAS")
        ' Structure 8 belongs to project 43, the one opened, so the line saved must carry
        ' ID_ESTRUT 8.
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 43, 8, "Bloco B")

        ' The save that the wizard's Next runs once the user agrees (SaveReg without its own question).
        Dim Save As Action(Of Form) = Sub(f) CType(f, DraviRa.frmTipoLinha).SaveReg(False)
        Dim Dialog As New Driver
        ' Lengths 120 then 150 are saved; a single row holding 150 means the second SaveReg
        ' updated the row that the first one inserted.
        Dialog.On("frmTipoLinha",
                  Sub(f) Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPRLINHA").Text = "120", Save,
                  Sub(f) Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPRLINHA").Text = "150", Save,
                  Sub(f) f.Close())
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_TipoLinha())

        Dim Linhas As DataTable = Query("APOWER", "Select * From APWRSPDA_LINHAS")
        Assert.Equal(1, Linhas.Rows.Count)
        Assert.Equal(8, CInt(Linhas.Rows(0)("ID_ESTRUT")))
        Assert.Equal(150.0, CDbl(Linhas.Rows(0)("NUM_COMPRLINHA")))
        Assert.False(IsDBNull(Linhas.Rows(0)("ID_LINHA")))
    End Sub

End Class

''' <summary>
''' The air-termination sizing under Brazilian settings, as its users run it.
''' </summary>
<Collection("Plugin")>
Public Class SpdaBrazilianTests
    Inherits BrazilianCulture

    <Fact>
    Public Sub ParaRaio_Franklin_CountsTheWidthTerminalsByTheirSpacing()
        ' The class inherits BrazilianCulture, so the terminal counts are read as text formatted
        ' under those settings.
        OpenProject(41, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTCALC", "APWRSPDA_ZONA")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, NUM_COMPR, NUM_LARG, NUM_ALT) Values (?, ?, ?, ?, ?, ?)", 41, 5, "Galpão", 40, 10, 6)

        ' Comprimento and Largura keep the counts exactly as the form's text boxes show them after
        ' the calculation.
        Dim Comprimento As String = "", Largura As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmMemorial", Sub(f) Driver.Click(f, "btnSpda"), Sub(f) f.Close())
        Dialog.On("frmParaRaio",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "txtTPlano").SelectedIndex = 7
                      Driver.Ctl(Of TextBox)(f, "txtCap1").Text = "11"
                      Driver.Ctl(Of ComboBox)(f, "cboNivel").Text = "II"
                  End Sub,
                  Sub(f) Driver.Click(f, "btnCalculate"),
                  Sub(f)
                      ' The counts are read in the step after btnCalculate, before the form is
                      ' closed.
                      Comprimento = Driver.Ctl(Of TextBox)(f, "txtNroCaptor_Frank").Text
                      Largura = Driver.Ctl(Of TextBox)(f, "txtNroCaptorLarg_Frank").Text
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Memorial())

        ' Radius 5 m, so the terminals stand 5 x 1,41 = 7,07 m apart: 40 m take 5,66 and 10 m take 1,41,
        ' which the form rounds up.
        Assert.Equal("6", Comprimento)
        Assert.Equal("2", Largura)
    End Sub

End Class
