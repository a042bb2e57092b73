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
        FreshSpdaTables()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ZONA", "APWRSPDA_B1", "APWRSPDA_B6", "APWRSPDA_C2", "APWRSPDA_C3", "APWRSPDA_C4", "APWRSPDA_C5", "APWRSPDA_C6", "APWRSPDA_C8", "APWRSPDA_C12")
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, IDT_HOSP) Values (?, ?, ?, ?)", 46, 11, "Bloco C", "SIM")
        Exec("APOWER", "Insert Into APWRSPDA_B1 (ID_B1, DES_B1, NUM_B1) Values (1, 'Nenhuma medida de proteção', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_B6 (ID_B6, DES_MEDPROT, PTU) Values (1, 'Nenhuma medida de proteção', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_C3 (ID_C3, DES_C3, DES_REST, NUM_RT) Values (1, 'Concreto', 'Agricultura', 0.01)")
        Exec("APOWER", "Insert Into APWRSPDA_C4 (ID_C4, DES_C4, NUM_C4) Values (1, 'Extintores', 0.5)")
        Exec("APOWER", "Insert Into APWRSPDA_C5 (ID_C5, DES_C5, DES_QUANTRISCO, NUM_RF) Values (1, 'Incêndio', 'Normal', 0.01)")
        Exec("APOWER", "Insert Into APWRSPDA_C6 (ID_C6, DES_C6, NUM_C6) Values (1, 'Nenhum perigo especial', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_C2 (ID_C2, DES_C2, NUM_C2, DES_TIPOESTRUT, DES_TIPO) Values (1, 'D3', 0.1, 'Hospital', 'LF'), (2, 'D3', 0.01, 'Hospital', 'LO')")
        Exec("APOWER", "Insert Into APWRSPDA_C8 (ID_C8, DES_C8, NUM_C8, DES_TIPOESTRUT, DES_TIPO) Values (1, 'D2', 0.1, 'Gás', 'LF'), (2, 'D2', 0.01, 'Gás', 'LO')")
        Exec("APOWER", "Insert Into APWRSPDA_C12 (ID_C12, DES_C12, NUM_C12, DES_TIPOESTRUT, DES_TIPO) Values (1, 'D2', 0.5, 'Hospital', 'LF'), (2, 'D2', 0.01, 'Hospital', 'LO')")

        ' The form's own Save; its question is closed without a No, so the zone is saved.
        Dim Save As Action(Of Form) = Sub(f) Driver.Click(f, "btnSave")
        Dim Dialog As New Driver
        Dialog.On("frmZonas",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txt_DES_ZONA").Text = "Enfermaria"
                      Driver.Ctl(Of TextBox)(f, "txt_NUM_PESSOA").Text = "20"
                      Driver.Ctl(Of TextBox)(f, "txt_TEMPO_EXP").Text = "4380"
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
        Assert.Equal(1, CInt(Zona.Rows(0)("ID_C3")))
        Assert.Equal(1, CInt(Zona.Rows(0)("ID_C2_LF")))
        Assert.Equal(2, CInt(Zona.Rows(0)("ID_C2_LO")))
        Assert.False(IsDBNull(Zona.Rows(0)("ID_ZONA")))
        Assert.Equal(1.0, CDbl(Query("APOWER", "Select NUM_QUANTZONA From APWRSPDA_ESTRUT").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub TipoLinhaTel_SavesTheDataLineOnce_AndUpdatesItOnTheNextSave()
        OpenProject(47, "P1", "D1")
        FreshSpda()
        FreshSpdaTables()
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

    <Fact>
    Public Sub TipoLinhaTel_KeepsTheDataLineOfEachStructure()
        OpenProject(47, "P1", "D1")
        FreshSpda()
        FreshSpdaTables()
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
        ' Ru = 0.12 * (PTU 1 * PEB 0.02 * PLD 1 * CLD 1) * 2.5e-5 = 6e-8;  Rv = 0.12 * 0.02 * 2.5e-3 = 6e-6
        ' Rw = 0.12 * (PSPD 0.05 * PLD 1 * CLD 1) * 2.5e-3 = 1.5e-5
        ' Rz = (8 * 0.05 * PLI 0.3 * CLI 1 + 4 * 0.05 * PLI 0.5 * CLI 1) * 2.5e-3 = 5.5e-4
        ' R1 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz = 7.02795158e-4 (the form keeps LO as Single: 2 parts in 10^8 less)
        Dim R1 As Double = CDbl(Query("APOWER", "Select DES_R1 From APWRSPDA_ESTRUT").Rows(0)(0))
        Assert.Equal(0.000702795158, R1, 0.0000000001)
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

    ''' <summary>A hospital with one zone, its power and data lines and the coefficient rows the memorial reads.</summary>
    Private Shared Sub SeedHospital()
        OpenProject(45, "P1", "D1")
        FreshSpda()
        FreshSpdaTables()
        Reset("APOWER", "APWRSPDA_ESTRUT", "APWRSPDA_ESTRUTADJ", "APWRSPDA_ZONA", "APWRSPDA_LINHAS",
              "APWRSPDA_A1", "APWRSPDA_A2", "APWRSPDA_A3", "APWRSPDA_A4", "APWRSPDA_B1", "APWRSPDA_B2", "APWRSPDA_B3", "APWRSPDA_B4", "APWRSPDA_B5",
              "APWRSPDA_B6", "APWRSPDA_B7", "APWRSPDA_B8", "APWRSPDA_B9", "APWRSPDA_C2", "APWRSPDA_C3", "APWRSPDA_C4", "APWRSPDA_C5", "APWRSPDA_C6", "APWRSPDA_C8", "APWRSPDA_C12")
        ' A hospital (all eight components count in R1), 20 x 10 x 5 m, Ng 4, 100 people.
        Exec("APOWER", "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT, NUM_COMPR, NUM_LARG, NUM_ALT, ID_DENDES, ID_FATORLOCAL, NUM_QUANTPES, NUM_VALORESTRUT, IDT_HOSP, IDT_ADJA, ID_SPDA, ID_DPS) " &
             "Values (45, 10, 'Hospital', 20, 10, 5, 4, 1, 100, 1000000, 'SIM', 'NÃO', 1, 1)")
        Exec("APOWER", "Insert Into APWRSPDA_ZONA (DES_ZONA, ID_ESTRUT, ID_C3, ID_B1, ID_B6, NUM_PESSOA, NUM_TEMPO_EXP, ID_C5, ID_C4, NUM_VALMAX, ID_C6, ID_C2_LF, ID_C2_LO, ID_C2_LF_PUB, ID_C2_LO_PUB, ID, ID_C2_LF_VAL, ID_C2_LO_VAL, IDT_L2, IDT_L4) " &
             "Values ('Enfermaria', 10, 1, 1, 1, 50, 4380, 1, 1, 200000, 1, 1, 2, 1, 2, 45, 1, 2, 'S', 'S')")
        Exec("APOWER", "Insert Into APWRSPDA_LINHAS (IDT_TIPOLINHA, ID_ESTRUT, DES_LINHA, NUM_COMPRLINHA, ID_A2, ID_A3, ID_A4, ID_B8, NUM_TENSAO, ID_B4, ID_B5, ID_B3, IDT_ADJ, IDT_BLINDAGEM) " &
             "Values ('E', 10, '', 1000, 1, 1, 1, 1, 2.5, 1, 1, 1, 'NÃO', 'NÃO'), ('D', 10, '', 500, 1, 1, 1, 1, 2.5, 1, 1, 1, 'NÃO', 'NÃO')")
        Exec("APOWER", "Insert Into APWRSPDA_A1 (ID_A1, DES_A1, NUM_CD) Values (1, 'Cercada por objetos da mesma altura', 0.5)")
        Exec("APOWER", "Insert Into APWRSPDA_A2 (ID_A2, DES_A2, NUM_A2) Values (1, 'Aérea', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_A3 (ID_A3, DES_A3, NUM_A3) Values (1, 'Linha de energia ou sinal', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_A4 (ID_A4, DES_A4, NUM_A4) Values (1, 'Suburbano', 0.5)")
        Exec("APOWER", "Insert Into APWRSPDA_B1 (ID_B1, DES_B1, NUM_B1) Values (1, 'Nenhuma medida de proteção', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_B2 (ID_B2, DES_B2, NUM_PB, DES_CLASSE) Values (1, 'SPDA classe III', 0.1, 'III')")
        Exec("APOWER", "Insert Into APWRSPDA_B3 (ID_B3, DES_NP, NUM_PSPD) Values (1, 'III-IV', 0.05)")
        Exec("APOWER", "Insert Into APWRSPDA_B4 (ID_B4, DES_TLINHA, DES_CONENT, NUM_CLD, NUM_CLI) Values (1, 'Aérea não blindada', 'Indefinida', 1, 1)")
        Exec("APOWER", "Insert Into APWRSPDA_B5 (ID_B5, DES_FIACAOINT, KS3) Values (1, 'Cabo não blindado', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_B6 (ID_B6, DES_MEDPROT, PTU) Values (1, 'Nenhuma medida de proteção', 1)")
        Exec("APOWER", "Insert Into APWRSPDA_B7 (ID_B7, DES_NP, NUM_PEB) Values (1, 'III-IV', 0.02)")
        Exec("APOWER", "Insert Into APWRSPDA_B8 (ID_B8, DES_COND, NUM_TUK1, NUM_TUK15, NUM_TUK25, NUM_TUK4, NUM_TUK6) Values (1, 'Aérea ou enterrada', 1, 1, 1, 1, 1)")
        Exec("APOWER", "Insert Into APWRSPDA_B9 (ID_B9, NUM_UW1, NUM_UW15, NUM_UW25, NUM_UW4, NUM_UW6) Values (1, 1, 0.6, 0.3, 0.16, 0.1), (2, 1, 1, 0.5, 0.2, 0.1)")
        Exec("APOWER", "Insert Into APWRSPDA_C2 (ID_C2, DES_C2, NUM_C2, DES_TIPOESTRUT, DES_TIPO) Values (1, 'D3', 0.1, 'Hospital', 'LF'), (2, 'D3', 0.01, 'Hospital', 'LO')")
        Exec("APOWER", "Insert Into APWRSPDA_C3 (ID_C3, DES_C3, DES_REST, NUM_RT) Values (1, 'Concreto', 'Agricultura', 0.01)")
        Exec("APOWER", "Insert Into APWRSPDA_C4 (ID_C4, DES_C4, NUM_C4) Values (1, 'Extintores', 0.5)")
        Exec("APOWER", "Insert Into APWRSPDA_C5 (ID_C5, DES_C5, DES_QUANTRISCO, NUM_RF) Values (1, 'Incêndio', 'Alto', 0.1)")
        Exec("APOWER", "Insert Into APWRSPDA_C6 (ID_C6, DES_C6, NUM_C6) Values (1, 'Nível médio de pânico', 2)")
        Exec("APOWER", "Insert Into APWRSPDA_C8 (ID_C8, DES_C8, NUM_C8, DES_TIPOESTRUT, DES_TIPO) Values (1, 'D2', 0.1, 'Gás', 'LF'), (2, 'D2', 0.01, 'Gás', 'LO')")
        Exec("APOWER", "Insert Into APWRSPDA_C12 (ID_C12, DES_C12, NUM_C12, DES_TIPOESTRUT, DES_TIPO) Values (1, 'D2', 0.5, 'Hospital', 'LF'), (2, 'D2', 0.01, 'Hospital', 'LO')")
    End Sub

    ''' <summary>The SPDA coefficient tables the plug-in keeps between dialogs, as a new CAD session has them.</summary>
    Private Shared Sub FreshSpdaTables()
        Dim M As Type = GetType(DraviRa.CDialogApwrSpda).Assembly.GetType("DraviRa.ModSpda")
        For Each Name As String In {"Dt_ApwrSpda_A2", "Dt_ApwrSpda_A3", "Dt_ApwrSpda_A4", "Dt_ApwrSpda_B1", "Dt_ApwrSpda_B3", "Dt_ApwrSpda_B4", "Dt_ApwrSpda_B5", "Dt_ApwrSpda_B8"}
            M.GetField(Name).SetValue(Nothing, Nothing)
        Next
        M.GetField("Dt_ApwrSpda_A1").SetValue(Nothing, New DataTable)
        M.GetField("Dt_ApwrSpda_B7").SetValue(Nothing, New DataTable)
    End Sub

    Private Shared Function LogText() As String
        Dim LogFile As String = Galravan.Library.Log.LibraryError.LogFile
        Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
    End Function

End Class
