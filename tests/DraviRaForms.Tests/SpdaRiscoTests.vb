''' <summary>
''' SPDA: the zones and telecom lines of a structure and the risk memorial (NBR 5419-2), as the
''' plug-in opens them (CDialogApwrSpda.CallForm_*, behind the menu's licence check).
''' </summary>
<Collection("Plugin")>
Public Class SpdaRiscoTests

    <Fact>
    Public Sub Zona_SavesTheZoneOnce_AndUpdatesItOnTheNextSave()
        OpenProject(46, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ZONA")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, IDT_HOSP) Values (?, ?, ?, ?)", 46, 11, "Bloco C", "SIM")

        ' The form's own Save; its question is closed without a No, so the zone is saved.
        Dim Save As Action(Of Form) = Sub(f) Driver.Click(f, "btnSave")
        Dim Dialog As New Driver
        Dialog.On("frmZonas",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_DES_ZONA").Text = "Enfermaria"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_PESSOA").Text = "20"
                      Driver.Ctl(Of TextBox)(f, "txt_TEMPO_EXP").Text = "4380"
                      Driver.Ctl(Of ComboBox)(f, "cboC2_lf").SelectedValue = 2
                      Driver.Ctl(Of ComboBox)(f, "cboC2_lo").SelectedValue = 7
                  End Sub, Save,
                  Sub(f) Driver.Ctl(Of TextBox)(f, "txt_NUM_PESSOA").Text = "25", Save,
                  Sub(f) f.Close())
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Zona())

        Dim Zona As DataTable = Query("APOWER", "Select * From APWRSPDA_ZONA")
        Assert.Equal(1, Zona.Rows.Count)
        Assert.Equal("Enfermaria", Zona.Rows(0)("DES_ZONA"))
        Assert.Equal(11, CInt(Zona.Rows(0)("ID_ESTRUT")))
        Assert.Equal(46, CInt(Zona.Rows(0)("ID")))
        Assert.Equal(25.0, CDbl(Zona.Rows(0)("NUM_PESSOA")))
        Assert.Equal(4380.0, CDbl(Zona.Rows(0)("NUM_TEMPO_EXP")))
        ' The losses of a hospital picked from the shipped table C.2 (LF 10^-1; LO 10^-2, intensive care).
        Assert.Equal(2, CInt(Zona.Rows(0)("ID_C2_LF")))
        Assert.Equal(7, CInt(Zona.Rows(0)("ID_C2_LO")))
        Assert.False(IsDBNull(Zona.Rows(0)("ID_ZONA")))
        Assert.Equal(1.0, CDbl(Query("APOWER", "Select NUM_QUANTZONA From APWRSPDA_ESTRUT").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Zona_CountsTheZonesOfEachStructure_WhenAZoneMovesToAnother()
        OpenProject(46, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ZONA")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, IDT_HOSP, NUM_QUANTZONA) Values (?, ?, ?, ?, ?)", 46, 11, "Bloco C", "SIM", 0)
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, IDT_HOSP, NUM_QUANTZONA) Values (?, ?, ?, ?, ?)", 46, 12, "Bloco D", "SIM", 1)
        Exec("APOWER", "Insert Into APWRSPDA_ZONA (DES_ZONA, ID_ESTRUT, ID) Values (?, ?, ?)", "Recepção", 12, 46)

        ' A new zone saved on Bloco C, then moved to Bloco D and saved again.
        Dim Save As Action(Of Form) = Sub(f) Driver.Click(f, "btnSave")
        Dim Dialog As New Driver
        Dialog.On("frmZonas",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "cboEstrut").SelectedValue = 11
                      Driver.Ctl(Of TextBox)(f, "txt_DES_ZONA").Text = "Enfermaria"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_PESSOA").Text = "20"
                      Driver.Ctl(Of TextBox)(f, "txt_TEMPO_EXP").Text = "4380"
                      Driver.Ctl(Of ComboBox)(f, "cboC2_lf").SelectedValue = 2
                      Driver.Ctl(Of ComboBox)(f, "cboC2_lo").SelectedValue = 7
                  End Sub, Save,
                  Sub(f) Driver.Ctl(Of ComboBox)(f, "cboEstrut").SelectedValue = 12, Save,
                  Sub(f) f.Close())
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Zona())

        Dim Estrut As DataTable = Query("APOWER", "Select ID_ESTRUT, NUM_QUANTZONA From APWRSPDA_ESTRUT Order By ID_ESTRUT")
        Assert.Equal({"11|0", "12|2"}, Estrut.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0)) & "|" & CDbl(r(1))).ToArray())
    End Sub

    <Fact>
    Public Sub TipoLinhaTel_SavesTheDataLineOnce_AndUpdatesItOnTheNextSave()
        OpenProject(47, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_LINHAS")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 47, 12, "Bloco D")

        ' The save that the wizard's Next runs once the user agrees (SaveReg without its own question).
        Dim Save As Action(Of Form) = Sub(f) CType(f, DraviRa.frmTipoLinhaTel).SaveReg(False)
        Dim Dialog As New Driver
        Dialog.On("frmTipoLinhaTel",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPRLINHA").Text = "300"
                      Driver.Ctl(Of ComboBox)(f, "cboTensao").Text = "1.5"
                  End Sub, Save,
                  Sub(f) Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPRLINHA").Text = "350", Save,
                  Sub(f) f.Close())
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_TipoLinhaTel())

        Dim Linhas As DataTable = Query("APOWER", "Select * From APWRSPDA_LINHAS")
        Assert.Equal(1, Linhas.Rows.Count)
        Assert.Equal("D", Linhas.Rows(0)("IDT_TIPOLINHA"))
        Assert.Equal(12, CInt(Linhas.Rows(0)("ID_ESTRUT")))
        Assert.Equal(350.0, CDbl(Linhas.Rows(0)("NUM_COMPRLINHA")))
        Assert.Equal(1.5, CDbl(Linhas.Rows(0)("NUM_TENSAO")))
        Assert.False(IsDBNull(Linhas.Rows(0)("ID_LINHA")))
    End Sub

    ''' <summary>Under Brazilian settings the length typed with a decimal comma is saved as typed.</summary>
    <Fact>
    Public Sub TipoLinhaTel_SavesTheLengthTypedWithADecimalComma_UnderBrazilianSettings()
        OpenProject(47, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_LINHAS")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 47, 12, "Bloco D")

        Dim Dialog As New Driver
        Dialog.On("frmTipoLinhaTel",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPRLINHA").Text = "12,5"
                      Driver.Ctl(Of ComboBox)(f, "cboTensao").Text = "1,5"
                  End Sub,
                  Sub(f) CType(f, DraviRa.frmTipoLinhaTel).SaveReg(False),
                  Sub(f) f.Close())
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_TipoLinhaTel())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try

        Dim Linhas As DataTable = Query("APOWER", "Select * From APWRSPDA_LINHAS")
        Assert.Equal(1, Linhas.Rows.Count)
        Assert.Equal(12.5, CDbl(Linhas.Rows(0)("NUM_COMPRLINHA")))
    End Sub

    <Fact>
    Public Sub TipoLinhaTel_KeepsTheDataLineOfEachStructure()
        OpenProject(47, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_LINHAS")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 47, 12, "Bloco D")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 47, 13, "Bloco E")

        Dim Save As Action(Of Form) = Sub(f) CType(f, DraviRa.frmTipoLinhaTel).SaveReg(False)
        Dim Dialog As New Driver
        Dialog.On("frmTipoLinhaTel",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPRLINHA").Text = "300"
                      Driver.Ctl(Of ComboBox)(f, "cboTensao").Text = "1.5"
                  End Sub, Save,
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "cboEstrut").SelectedValue = 13
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_COMPRLINHA").Text = "500"
                  End Sub, Save,
                  Sub(f) f.Close())
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_TipoLinhaTel())

        Dim Linhas As DataTable = Query("APOWER", "Select ID_ESTRUT, NUM_COMPRLINHA From APWRSPDA_LINHAS Order By ID_ESTRUT")
        Assert.Equal({"12|300", "13|500"}, Linhas.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0)) & "|" & CDbl(r(1))).ToArray())
    End Sub

    <Fact>
    Public Sub Memorial_CalculatesR1OfTheZone_AndPrintsIt()
        SeedHospital()
        Dim Log As String = LogText()

        Dim Report As Form = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmMemorial", Sub(f) Driver.Click(f, "btnPrint"), Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("frmReport", Sub(f)
                                   Report = f
                                   Driver.Click(f, "btnClose")
                               End Sub)
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Memorial())

        Assert.NotNull(Report)
        Assert.Empty(Dialog.Messages)
        Assert.Equal("", LogText().Substring(Log.Length))
        ' Ad = 20*10 + 2*15*30 + pi*15^2 = 1806.86; Nd = 4*0.5*Ad*1e-6 = 3.6137e-3; (Nz/Nt)(Tz/8760) = 0.5*0.5
        ' Ra = Nd * (PTA 1 * PB 0.1) * (rt 0.01 * Lt 0.01 * 0.25) = 9.0343e-9
        ' Rb = Nd * PB 0.1 * (rp 0.5 * rf 0.1 * hz 2 * LF 0.1 * 0.25 = 2.5e-3) = 9.0343e-7
        ' Rc = Nd * (1 - (1 - PSPD 0.05 * CLD 1)^2 = 0.0975) * (LO 0.01 * 0.25 = 2.5e-3) = 8.8084e-7
        ' Rm = (Nm = 4*(1000*30 + pi*250000)*1e-6 = 3.26159) * (1 - (1 - 0.05*(1*1*1*1/2.5)^2)^2 = 0.015936) * 2.5e-3 = 1.29942e-4
        ' NL = 4 * 40*L * CI 1 * CE 0.5 * CT 1 * 1e-6: 0.08 (power, 1000 m) + 0.04 (data, 500 m); NDJ = 0
        ' Ru = 0.12 * (PTU 1 * PEB 0.05 * PLD 1 * CLD 1) * 2.5e-5 = 1.5e-7;  Rv = 0.12 * 0.05 * 2.5e-3 = 1.5e-5
        ' Rw = 0.12 * (PSPD 0.05 * PLD 1 * CLD 1) * 2.5e-3 = 1.5e-5
        ' Rz = (8 * 0.05 * PLI 0.3 * CLI 1 + 4 * 0.05 * PLI 0.2 * CLI 1) * 2.5e-3 = 4e-4 (B.9: power, signal lines)
        ' R1 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz = 5.61885158e-4
        Dim R1 As Double = CDbl(Query("APOWER", "Select DES_R1 From APWRSPDA_ESTRUT").Rows(0)(0))
        Assert.Equal(0.000561885158, R1, 0.0000000001)
    End Sub

    <Fact>
    Public Sub Memorial_ListsTheVariablesFoundZero()
        SeedHospital()
        Exec("APOWER", "Update APWRSPDA_ESTRUT Set NUM_VALORESTRUT = 0")

        Dim Audit As DataTable = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmMemorial",
                  Sub(f)
                      Audit = CType(Driver.Ctl(Of DataGridView)(f, "gridVariaveis").DataSource, DataTable)
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Call New DraviRa.CDialogApwrSpda().CallForm_Memorial())

        Assert.Equal("Valor total da estrutura (Estrutura)", Assert.Single(Audit.Rows.Cast(Of DataRow)())("FieldNorma"))
    End Sub

    ''' <summary>
    ''' A hospital with one zone and its power and data lines, the coefficients picked from the shipped
    ''' tables of NBR 5419-2 by the ids the forms save.
    ''' </summary>
    Private Shared Sub SeedHospital()
        OpenProject(45, "P1", "D1")
        FreshSpda()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTADJ", "APWRSPDA_ZONA", "APWRSPDA_LINHAS")
        ' A hospital (all eight components count in R1), 20 x 10 x 5 m, Ng 4, 100 people; Cd 0.5 (A.1: 2),
        ' SPDA class III (B.2: 3, PB 0.1), DPS III-IV (B.7: 2, PEB 0.05).
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, NUM_COMPR, NUM_LARG, NUM_ALT, ID_DENDES, ID_FATORLOCAL, NUM_QUANTPES, NUM_VALORESTRUT, IDT_HOSP, IDT_ADJA, ID_SPDA, ID_DPS) " &
             "Values (45, 10, 'Hospital', 20, 10, 5, 4, 2, 100, 1000000, 'SIM', 'NÃO', 3, 2)")
        ' rt 0.01 (C.3: 1), PTA 1 (B.1: 1), PTU 1 (B.6: 1), rf 0.1 (C.5: 4), rp 0.5 (C.4: 2), hz 2 (C.6: 2),
        ' LF 0.1 (C.2: 2), LO 0.01 (C.2: 7).
        Exec("APOWER", "Insert Into APWRSPDA_ZONA (DES_ZONA, ID_ESTRUT, ID_C3, ID_B1, ID_B6, NUM_PESSOA, NUM_TEMPO_EXP, ID_C5, ID_C4, NUM_VALMAX, ID_C6, ID_C2_LF, ID_C2_LO, ID_C2_LF_PUB, ID_C2_LO_PUB, ID, ID_C2_LF_VAL, ID_C2_LO_VAL, IDT_L2, IDT_L4) " &
             "Values ('Enfermaria', 10, 1, 1, 1, 50, 4380, 4, 2, 200000, 2, 2, 7, 1, 3, 45, 2, 6, 'S', 'S')")
        ' Aerial (A.2: 1, CI 1), power or signal (A.3: 1, CT 1), suburban (A.4: 2, CE 0.5), unshielded (B.8: 1,
        ' PLD 1; B.4: 1, CLD = CLI = 1), unshielded wiring (B.5: 1, KS3 1), DPS III-IV (B.3: 2, PSPD 0.05), Uw 2.5 kV.
        Exec("APOWER", "Insert Into APWRSPDA_LINHAS (IDT_TIPOLINHA, ID_ESTRUT, DES_LINHA, NUM_COMPRLINHA, ID_A2, ID_A3, ID_A4, ID_B8, NUM_TENSAO, ID_B4, ID_B5, ID_B3, IDT_ADJ, IDT_BLINDAGEM) " &
             "Values ('E', 10, '', 1000, 1, 1, 2, 1, 2.5, 1, 1, 2, 'NÃO', 'NÃO'), ('D', 10, '', 500, 1, 1, 2, 1, 2.5, 1, 1, 2, 'NÃO', 'NÃO')")
    End Sub

    Private Shared Function LogText() As String
        Dim LogFile As String = Galravan.Library.Log.LibraryError.LogFile
        Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
    End Function

End Class
