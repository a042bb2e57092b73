Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Xunit
Imports DraviRa

''' <summary>
''' Sizing of panels and circuits (ModDimensionamento): the job as frmDimensIni runs it against the
''' database, then the rules on hand-made tables as the forms hand them over.
''' </summary>
Public Class DimensTests

    Private Const Projeto As Integer = 913

    Shared Sub New()
        ValidateConnection("apower")
    End Sub

    Private Shared Sub Exec(ByVal Sql As String, ParamArray Valores() As Object)
        Using Cmd As New OleDbCommand(Sql, ConnApower)
            For Each Valor As Object In Valores
                Cmd.Parameters.AddWithValue("?", Valor)
            Next
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Le(ByVal Sql As String) As DataTable
        Dim Tab As New DataTable
        Call New OleDbDataAdapter(Sql, ConnApower).Fill(Tab)
        Return Tab
    End Function

    ''' <summary>A table of capacities (A) for copper/PVC, method B1: sections and currents given.</summary>
    Private Shared Function Capacidades(ByVal NroCond As String, ParamArray SecaoCorrente() As Double) As DataTable
        Dim Tab As DataTable = Le("Select * From AELECAP Where 1 = 0")
        For i As Integer = 0 To SecaoCorrente.Length - 1 Step 2
            Tab.Rows.Add("Cu", "PVC", "B1", NroCond, SecaoCorrente(i), SecaoCorrente(i + 1))
        Next
        Return Tab
    End Function

    Private Shared Function Circuito(ByVal Tab As DataTable, ByVal Quadro As String, ByVal Cod As String) As DataRow
        Dim Dr As DataRow = Tab.NewRow()
        Dr("ID") = Projeto : Dr("CIRQDC") = Quadro : Dr("CIRCOD") = Cod
        Tab.Rows.Add(Dr)
        Return Dr
    End Function

    ''' <summary>
    ''' The project 913 of the test below: its breaker (as frmDR saves it) and its circuits on the shipped
    ''' PVC copper conductor (060001), system F+N+T and installation method 7 (reference B1).
    ''' </summary>
    Private Shared Sub Semeia()
        For Each Tabela As String In {"AeleCir Where Id = 913", "AeleSoma Where Id = 913", "AELEBASE Where CODELE = '913101'", "AeleDp Where DpCod = '913101'"}
            Exec("Delete From " & Tabela)
        Next
        Exec("Insert Into AELEBASE (CODELE, CODCLAS, ELELEG) Values ('913101', '1000', 'Disjuntor')")
        For Each Nominal As Double In {16, 20, 25}
            Exec("Insert Into AeleDp (DpCod, DpTen, DpIn, DpIrup, DpIt5s, DpAlfa, DpDr) Values ('913101', 127, ?, 3, 0, 0, 0)", Nominal)
        Next
        Exec("Insert Into AeleSoma (ID, CIRQDC, CIRSOMA, CIRCOD) Values (913, 'QD2', 'QD1', 'SOMA')")
        For Each C As Object() In {New Object() {"QD1", "SOMA", 0, 0}, New Object() {"QD1", "1", 2540, 20}, New Object() {"QD1", "2", 1270, 0},
                                  New Object() {"QD1", "3", 1000, 0}, New Object() {"QD2", "SOMA", 0, 0}, New Object() {"QD2", "1", 900, 0}}
            Exec("Insert Into AeleCir (ID, CIRQDC, CIRCOD, CIRPOTW, CIRPOTVA, CIRTEN, CIRLEN, CIRCOND, CIRESQ, CIRESQTIPO, CIRINTER, CIRMANCOD) " &
                 "Values (913, ?, ?, ?, ?, 127, ?, ?, 'FNT', '1', '913101', '7')", C(0), C(1), C(2), C(2), C(3), If(C(1) = "SOMA", "", "060001"))
        Next
    End Sub

    ''' <summary>
    ''' Sizes the project's circuits as frmDimensIni does when it opens; the modal windows are closed
    ''' (or handled by the step given) once they wait.
    ''' </summary>
    Private Shared Sub AbreDimensionamento(ByVal Id As Integer, Optional ByVal AoEsperar As EventHandler = Nothing)
        If AoEsperar Is Nothing Then AoEsperar = AddressOf Fechar
        Id_Tactual = Id
        AddHandler Application.Idle, AoEsperar
        Try
            Frm_DimensIni = New frmDimensIni
            Frm_DimensIni.Show()
        Finally
            RemoveHandler Application.Idle, AoEsperar
            Frm_DimensIni = Nothing
        End Try
    End Sub

    ''' <summary>Closes the modal windows (the sizing screen, message boxes) once they wait.</summary>
    Private Shared Sub Fechar(ByVal s As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal Then f.Close()
        Next
    End Sub

    ''' <summary>
    ''' QD1: circuits 1 (2540 VA, 20 m), 2 (1270 VA) and 3 (1000 VA), phase-neutral 127 V, PVC copper,
    ''' method B1 (NBR 5410 table 36, 2 loaded conductors); QD2 (one 900 VA circuit) is grouped into QD1.
    ''' Circuit 1: Ip = 2540/127 = 20 A, F1 = F2 = F3 = 1, so 2.5 mm² (24 A) by capacity; its drop
    ''' 2·(1/56)·20·20/2.5/127 = 4.50% exceeds 4%, 4 mm² gives 2.81%: 4 mm², "Queda de tensão";
    ''' breaker In = 20 A (first of 16/20/25 not below 20 A); neutral 4, earth 4 (≤ 16: same).
    ''' Balancing, largest first: 2540 → A ("AB"), 1270 → B ("BC"), 1000 → C ("CA"); QD2's 900 → A.
    ''' QD1 sum: 2540 + 1270 + 1000 + 900 = 5710 VA, phase A 2540 + 900 = 3440, B 1270, C 1000.
    ''' </summary>
    <Fact>
    Public Sub FrmDimensIni_SizesCircuits_BalancesPhases_AndSumsGroupedPanels()
        Semeia()
        AbreDimensionamento(Projeto)

        Assert.True(gbCalcSecao_Class)
        Dim Cir As DataTable = Le("Select * From AeleCir Where Id = 913 Order By CirQdc, CirCod")
        Dim C1 As DataRow = Cir.Select("CIRQDC = 'QD1' AND CIRCOD = '1'")(0)
        Assert.Equal({4.0, 4.0, 4.0, 20.0, 20.0}, {C1("CIRFAS"), C1("CIRNEU"), C1("CIRTER"), C1("CIRPROT"), C1("CIRIP")}.Select(Function(v) CDbl(v)))
        Assert.Equal("Queda de tensão", C1("CIRSCRIT"))
        Assert.Equal(1.5, CDbl(Cir.Select("CIRQDC = 'QD1' AND CIRCOD = '2'")(0)("CIRFAS")))
        Assert.Equal({"AB", "BC", "CA"}, Cir.Select("CIRQDC = 'QD1' AND CIRCOD <> 'SOMA'", "CIRCOD").Select(Function(r) r("CIRORDBF").ToString))
        Dim Soma As DataRow = Cir.Select("CIRQDC = 'QD1' AND CIRCOD = 'SOMA'")(0)
        Assert.Equal({5710.0, 3440.0, 1270.0, 1000.0}, {Soma("CIRPOTVA"), Soma("CIRFA"), Soma("CIRFB"), Soma("CIRFC")}.Select(Function(v) CDbl(v)))
    End Sub

    ''' <summary>
    ''' F1 (PVC, 70 °C): air 40 °C √(30/40) = 0.87; buried (reference D) 30 °C √(40/50) = 0.89.
    ''' F3 = 1/√n: 4 circuits 0.5; 2 per layer × 3 layers = 6 → 0.41.
    ''' Ip 30 A, F1 0.87, 4 circuits: 30/(0.87·0.5) = 68.97 A → 16 mm² (76 A; 10 mm² has 57).
    ''' Ip 150 A exceeds 25 mm² (101 A): ⌈150/101⌉ = 2 in parallel, 2 × 76 = 152 ≥ 150 → "2x16".
    ''' 3rd harmonic above 15%: Ip 60/0.86 = 69.77 A → 16 mm².
    ''' </summary>
    <Fact>
    Public Sub Secao_ByCorrectedCurrent_WithTemperatureAndGroupingFactors_AndParallelAboveTheLargest()
        tabAeleMan = Nothing
        tabAeleCap_SMin = Capacidades("3", 10, 57, 16, 76, 25, 101)
        Dim F1, F2, F3, IpCor, Secao As Double, NroSecoes As Integer

        Assert.True(CalculaFuncTemp(70, "B1", "Q", "1", 40, F1)) : Assert.Equal(0.87, F1)
        Dim F1Solo As Double
        Assert.True(CalculaFuncTemp(70, "D", "Q", "1", 30, F1Solo)) : Assert.Equal(0.89, F1Solo)
        Assert.False(CalculaFuncTemp(70, "B1", "Q", "1", 70, F1Solo))
        Assert.True(CalculaFuncResistTerm("B1", "1", F2)) : Assert.Equal(1.0, F2)
        Assert.True(CalculaFuncAgrup("B1", 1, "", "", "", "", "", 3, "1", "Q", F3, 2, 1)) : Assert.Equal(0.41, F3)

        Assert.True(CalculaSecao(F1, 1, F3, "Cu", "PVC", "B1", "B1", "3", "", "", "", "", "", "", 1, "1", "Q", 25, 4, 30, IpCor, Secao, NroSecoes, 0, 1, 1))
        Assert.Equal({0.5, 68.97, 16.0, 1.0}, {F3, IpCor, Secao, CDbl(NroSecoes)})

        Assert.True(CalculaSecao(1, 1, F3, "Cu", "PVC", "B1", "B1", "3", "", "", "", "", "", "", 1, "1", "Q", 25, 1, 150, IpCor, Secao, NroSecoes, 0, 1, 1))
        Assert.Equal("2x16", CriaNroXSecao(NroSecoes, Secao))

        Assert.True(CalculaSecao(1, 1, F3, "Cu", "PVC", "B1", "B1", "3", "", "", "", "", "", "", 1, "1", "Q", 25, 1, 60, IpCor, Secao, NroSecoes, 20, 1, 1))
        Assert.Equal({69.77, 16.0, 1.0}, {IpCor, Secao, CDbl(NroSecoes)})
    End Sub

    ''' <summary>
    ''' Voltage drop, three-phase 380 V, 100 m, 50 A, copper: 10 mm² gives √3·(1/56)·100·50/10/380 =
    ''' 4.07%, plus 1% upstream = 5.07% > 4% → 16 mm²: 2.54 + 1 = 3.54%.
    ''' Overload: 52 A takes the 63 A breaker (50 is below); 10 mm² carries 57 A < 63 → 16 mm² (76 A).
    ''' Short circuit: I²t 10⁶ A²s, PVC copper k = 115: S ≥ 1000/115 = 8.7 → 6 mm² becomes 10.
    ''' Indirect contact, 127 V phase-neutral, Ia(5 s) 200 A, 60 m: with 4 mm² (PE 4)
    ''' 200·(1/56)·60·(1/4 + 1/4) = 107.1 V > 0.8·127 = 101.6 V; 6 mm²: 71.4 V → 6 mm².
    ''' </summary>
    <Fact>
    Public Sub Comparisons_RaiseTheSection_UntilVoltageDropProtectionAndFaultRulesHold()
        tabAeleCap_SMin = Capacidades("3", 4, 32, 6, 41, 10, 57, 16, 76, 25, 101)
        For Each Linha As DataRow In Capacidades("2", 4, 32, 6, 41, 10, 57).Rows
            tabAeleCap_SMin.ImportRow(Linha)
        Next
        tabAelePVal = Le("Select * From QryAELEPVAL Where 1 = 0")
        tabAelePVal.Rows.Add(Nothing, "T13CU", "PVC", "Cu")
        tabAeleDP = Le("Select * From AeleDp Where 1 = 0")
        tabAeleDP.Rows.Add("T13D", 380, 50, 10, 0, 0, 0)
        tabAeleDP.Rows.Add("T13D", 380, 63, 10, 0, 0, 0)
        tabAeleDP.Rows.Add("T13D", 127, 20, 3, 200, 0, 0)
        Dim Tab As DataTable = Le("Select * From AeleCir Where 1 = 0")
        Dim Dr As DataRow = Circuito(Tab, "Q13", "1")
        Dr("CIRCOND") = "T13CU" : Dr("CIRMANREF") = "B1" : Dr("CIRFCORIN") = 1
        Dim Queda, IpInt, Tempo As Double
        Dim Secao As Double = 10, NroSecoes As Integer = 1

        Assert.True(ComparaQuedaTensao(Dr, "", "3", "mm²", "m", "4", "", "", "", "", "", 1, "1", "Q13", "", 380, Queda, 50, 1, 100, 1, 3, "3", 25, 1, 1, Secao, NroSecoes, 1, 1, 1))
        Assert.Equal({16.0, 3.54}, {Secao, Math.Round(Queda, 2)})
        Assert.Equal("Queda de tensão", Dr("CIRSCRIT"))

        Secao = 10
        Assert.True(ComparaSobrecarga(Dr, "", "B1", "Cu", "PVC", "", "", "", "", "", 1, "1", "Q13", "T13D", "3", "", 52, IpInt, 25, 1, 1, 1, 1, 1, 380, Tempo, Secao, NroSecoes, 1, 1, 1))
        Assert.Equal({63.0, 16.0}, {IpInt, Secao})
        Assert.Equal("Sobrecarga", Dr("CIRSCRIT"))

        Exec("Delete From AeleDpI2t Where DpCod = 'T13D'")
        Exec("Insert Into AeleDpI2t (DpKey, DpCod, DpTen, DpIn, DpIcc, DpI2t) Values ('T13', 'T13D', 380, 63, 10, 1000000)")
        Secao = 6
        Assert.True(ComparaCurtoCircuito(tabAelePVal, Dr, "", "B1", "Cu", "PVC", "", "", "", "", "", 1, "1", "Q13", "T13D", "3", "", 52, 63, 25, 1, 1, 1, 1, 380, 0, Secao, NroSecoes, 1, 1, 50, "", 1, 1, "3", "", 5, 1, 1, 1))
        Assert.Equal(10.0, Secao)

        Secao = 4
        Assert.True(ComparaContatosIndiretos(Dr, "", "", "", "", "", "", 1, "1", "Q13", "T13D", "2", "", 15, 20, 10, 1, 1, 1, 1, 127, 0, Secao, NroSecoes, 1, 1, 60, "", 1, 1, "1", "", 0, 1, 1))
        Assert.Equal(6.0, Secao)
        Assert.Equal("Contatos indiretos", Dr("CIRSCRIT"))
    End Sub

    ''' <summary>
    ''' Largest first: 3000 VA three-phase → 1000 on A, B, C ("ABC"); 2000 VA two-phase → the first
    ''' lightest pair, AB (A 2000, B 2000); 1500 VA → C, the lightest ("CA", C 2500); 1000 VA → A
    ''' ("AB", A 3000). Phases not used stay empty, CIRNFA is the phase count.
    ''' </summary>
    <Fact>
    Public Sub BalanceamentoFases_PutsEachCircuitOnTheLightestPhases()
        Dim Tab As DataTable = Le("Select * From AeleCir Where 1 = 0")
        Circuito(Tab, "Q9", "SOMA")
        For Each C As Object() In {New Object() {"1", "3", 3000}, New Object() {"2", "2", 2000}, New Object() {"3", "1", 1500}, New Object() {"4", "1", 1000}}
            Dim Dr As DataRow = Circuito(Tab, "Q9", C(0))
            Dr("CIRESQTIPO") = C(1) : Dr("CIRPOTVA") = C(2)
        Next

        Assert.True(BalanceamentoFases(Tab))

        Dim Fases = Tab.Select("CIRCOD <> 'SOMA'", "CIRCOD").Select(Function(r) r("CIRORDBF") & ":" & r("CIRFA").ToString & "/" & r("CIRFB").ToString & "/" & r("CIRFC").ToString & ":" & r("CIRNFA").ToString)
        Assert.Equal({"ABC:1000/1000/1000:3", "AB:1000/1000/:2", "CA://1500:1", "AB:1000//:1"}, Fases)
    End Sub

    ''' <summary>
    ''' Utility entrance, three-phase 220 V: ranges "Demanda" 0–15000 VA → 10 mm², 15001–30000 → 25 mm²
    ''' (breaker 100 A), "Carga Instalada" 0–15000 W → 16 mm². Demand 20000 VA picks 25 mm², 3 phases
    ''' "3x25", Ip = 20000/(√3·220) = 52.49 A; by load (CIRCONSDEC "C") 12000 W picks 16 mm².
    ''' </summary>
    <Fact>
    Public Sub CalculaConcessionaria_TakesTheRangeOfTheDemandOrOfTheLoad()
        Dim Cod As String = CStr(Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", GetAppInstall() & "projeto.cfg"))
        Dim Cons As DataTable = Le("Select * From AELECONS Where 1 = 0")
        Cons.Rows.Add(Cod, 127, 220, "Estrela", "3", "Demanda(VA)", 0, 15000, 63, 1, 0, 0, 0, 0, 10, 3, 10, 1, "E10", "", 10, 1, "", "")
        Cons.Rows.Add(Cod, 127, 220, "Estrela", "3", "Demanda(VA)", 15001, 30000, 100, 1, 0, 0, 0, 0, 25, 3, 25, 1, "E25", "", 16, 1, "", "")
        Cons.Rows.Add(Cod, 127, 220, "Estrela", "3", "Carga Instalada(W)", 0, 15000, 80, 1, 0, 0, 0, 0, 16, 3, 16, 1, "E16", "", 16, 1, "", "")
        Dim Tab As DataTable = Le("Select * From AeleCir Where 1 = 0")
        Dim Dr As DataRow = Circuito(Tab, "Q8", "SOMA")
        Dr("CIRESQTIPO") = "3" : Dr("CIRTEN") = 220 : Dr("CIRDEM") = 20000 : Dr("CIRPOTW") = 12000 : Dr("CIRCONSDEC") = "D"

        Assert.True(CalculaConcessionaria(Dr, Nothing, Nothing, Cons))
        Assert.Equal({"E25", "25", "3x25", "100", "52.49"}, {Dr("CIRCOND"), Dr("CIRFAS"), Dr("CIRNXFAS"), Dr("CIRPROT"), Dr("CIRIP")}.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))

        Dr("CIRCONSDEC") = "C"
        Assert.True(CalculaConcessionaria(Dr, Nothing, Nothing, Cons))
        Assert.Equal("E16", Dr("CIRCOND"))
    End Sub

    ''' <summary>
    ''' Before sizing: demand 2000 VA × 0.8 = 1600; power factor 1800/2000 = 0.9; voltage drop limit
    ''' 4%; empty values become 0; an unchecked criterion (0) stays, an empty one becomes checked;
    ''' a device that is not a breaker takes IN factor 1.
    ''' </summary>
    <Fact>
    Public Sub GravacoesPrevias_FillDemandPowerFactorLimitsAndDefaults()
        Dim Tab As DataTable = Le("Select * From AeleCir Where 1 = 0")
        Dim Dr As DataRow = Circuito(Tab, "Q7", "1")
        Dr("CIRPOTVA") = 2000 : Dr("CIRPOTW") = 1800 : Dr("CIRFD") = 0.8 : Dr("CIRCRITQT") = 0 : Dr("CIRINTER") = "T13F" : Dr("CIRFCORIN") = 0.9
        Dim PVal As DataTable = Le("Select * From QryAELEPVAL Where 1 = 0")
        PVal.Rows.Add(Nothing, "T13F", "FUSIVEL")

        GravaCircuitoNulo(Dr) : GravaDemanda(Dr) : GravaFatorPot(Dr) : GravaQTMax(Dr) : GravaValoresDefault(Dr)
        GravaProtecaoFatorIN(Dr, Nothing, PVal)

        Assert.Equal({1600.0, 0.9, 4.0, 0.0, 0.0, 1.0, 1.0, 30.0, 1.0}, {Dr("CIRDEM"), Dr("CIRFP"), Dr("CIRQTMAX"), Dr("CIRLEN"), Dr("CIRCRITQT"), Dr("CIRCRITPS"), Dr("CIRNCIR"), Dr("CIRTEMP"), Dr("CIRFCORIN")}.Select(Function(v) CDbl(v)))
    End Sub

    ''' <summary>
    ''' Project 914 (or 915) in panel QD1 on the shipped breaker (000002) and PVC copper conductor
    ''' (060001), method 7 (B1): the feeder (SOMA) and circuits given as quadro, code, VA, volts,
    ''' system, metres; sized as frmDimensIni sizes them, the rows read back.
    ''' </summary>
    Private Shared Function Dimensiona(ByVal Id As Integer, ParamArray Circuitos As Object()()) As DataTable
        Exec("Delete From AeleCir Where Id = ?", Id)
        For Each C As Object() In Circuitos
            Exec("Insert Into AeleCir (ID, CIRQDC, CIRCOD, CIRPOTW, CIRPOTVA, CIRTEN, CIRESQ, CIRESQTIPO, CIRLEN, CIRCOND, CIRINTER, CIRMANCOD) " &
                 "Values (?, 'QD1', ?, ?, ?, ?, ?, ?, ?, '060001', '000002', '7')", Id, C(0), C(1), C(1), C(2), C(3), C(4), C(5))
        Next
        AbreDimensionamento(Id)
        Return Le("Select * From AeleCir Where Id = " & Id & " Order By CirCod")
    End Function

    ''' <summary>
    ''' 1778 VA at 127 V: Ip = 14 A takes the shipped 16 A rating (13 A is below), 1.5 mm² (17.5 A).
    ''' </summary>
    <Fact>
    Public Sub FrmDimensIni_GivesTheCircuitTheSmallestShippedBreakerRatingNotBelowItsCurrent()
        Dim C1 As DataRow = Dimensiona(914, {"1", 1778, 127, "FNT", "1", 10}).Rows(0)

        Assert.Equal({14.0, 16.0, 1.5}, {C1("CIRIP"), C1("CIRPROT"), C1("CIRFAS")}.Select(Function(v) CDbl(v)))
    End Sub

    ''' <summary>
    ''' Circuits of 4400, 2540 and 2270 VA: the feeder (3F+N+T, 220 V, 15 m) is sized from the panel's
    ''' 9210 VA on the first sizing: Ip = 9210/(√3·220) = 24.17 A, 4 mm² (28 A, 3 loaded conductors),
    ''' breaker 25 A; its drop √3·(1/56)·15·24.17/4/220 = 1.27% goes into its circuits' drop on that
    ''' sizing too. Circuit 1 (127 V, 23 m): Ip = 34.65 A, breaker 40 A, 6 mm² (41 A) by capacity;
    ''' its drop 2·(1/56)·23·34.65/6/127 = 3.74% + 1.27% exceeds 4%, 10 mm² gives 2.24% + 1.27%: 10 mm².
    ''' </summary>
    <Fact>
    Public Sub FrmDimensIni_SizesTheFeederFromThePanelTotalOnTheFirstSizing_AndAddsItsDropToItsCircuits()
        Dim Cir As DataTable = Dimensiona(915, {"SOMA", 0, 220, "FFFNT", "3", 15}, {"1", 4400, 127, "FNT", "1", 23},
                                          {"2", 2540, 127, "FNT", "1", 0}, {"3", 2270, 127, "FNT", "1", 0})
        Dim Soma As DataRow = Cir.Select("CIRCOD = 'SOMA'")(0)

        Assert.Equal({9210.0, 24.17, 4.0, 25.0}, {Soma("CIRPOTVA"), Soma("CIRIP"), Soma("CIRFAS"), Soma("CIRPROT")}.Select(Function(v) CDbl(v)))
        Assert.Equal(10.0, CDbl(Cir.Select("CIRCOD = '1'")(0)("CIRFAS")))
    End Sub

    ''' <summary>
    ''' Project 916: QDA groups QDB, QDC stands alone. The sizing screen's grid on the panel picked
    ''' (the screen looks the panel up with a trailing space, which Jet's comparison ignores), and the
    ''' panel's demand criterion (QDC's sum row is by demand).
    ''' </summary>
    <Fact>
    Public Sub FrmDimens_ListsThePanelPickedWithTheFeedersGroupedIntoIt()
        Exec("Delete From AeleSoma Where Id = 916")
        Exec("Insert Into AeleSoma (ID, CIRQDC, CIRSOMA, CIRCOD) Values (916, 'QDB', 'QDA', 'SOMA')")
        Exec("Delete From AeleCir Where Id = 916")
        For Each C As String() In {New String() {"QDA", "SOMA"}, New String() {"QDA", "1"}, New String() {"QDB", "SOMA"}, New String() {"QDB", "1"}, New String() {"QDC", "SOMA"}, New String() {"QDC", "1"}}
            Exec("Insert Into AeleCir (ID, CIRQDC, CIRCOD, CIRPOTW, CIRPOTVA, CIRTEN, CIRESQ, CIRESQTIPO, CIRLEN, CIRCOND, CIRINTER, CIRMANCOD) " &
                 "Values (916, ?, ?, 1000, 1000, 127, 'FNT', '1', 0, '060001', '000002', '7')", C(0), C(1))
        Next
        Exec("Update AeleCir Set CIRCONSDEC = 'D' Where Id = 916 And CIRQDC = 'QDC' And CIRCOD = 'SOMA'")

        Dim Grade As New Dictionary(Of String, String())
        Dim Criterio As String = ""
        Dim Escolhe As EventHandler =
            Sub(s, e)
                Dim Tela As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f Is frmDimens AndAlso f.Visible AndAlso f.Modal)
                If Tela IsNot Nothing AndAlso Grade.Count = 0 Then
                    Dim Quadros As TreeView = DirectCast(Tela.Controls.Find("lstQuadro", True)(0), TreeView)
                    For Each Quadro As String In {"QDC", "QDA"}
                        Quadros.SelectedNode = Quadros.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = Quadro)
                        Grade(Quadro) = DirectCast(Tela.Controls.Find("tdbGeral", True)(0), DataGridView).Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow) _
                            .Select(Function(r) CStr(r.Cells("CIRQDC").Value & "|" & r.Cells("CIRCOD").Value)).OrderBy(Function(l) l).ToArray()
                        Criterio &= Quadro & "=" & DirectCast(Tela.Controls.Find("cmbCriCons", True)(0), ComboBox).SelectedIndex & " "
                    Next
                End If
                Fechar(s, e)
            End Sub
        AbreDimensionamento(916, Escolhe)

        Assert.Equal({"QDA|1", "QDA|SOMA", "QDB|SOMA"}, Grade("QDA"))
        Assert.Equal({"QDC|1", "QDC|SOMA"}, Grade("QDC"))
        Assert.Equal("QDC=0 QDA=1 ", Criterio)
    End Sub

    ''' <summary>Project 917: panels Q917A and Q917C. Calcular Quadros works on the panel picked in the tree, Q917C.</summary>
    <Fact>
    Public Sub FrmDimens_CalculatesThePanelPicked()
        Exec("Delete From AeleSoma Where Id = 917")
        Exec("Delete From AeleCir Where Id = 917")
        For Each C As String() In {New String() {"Q917A", "SOMA"}, New String() {"Q917A", "1"}, New String() {"Q917C", "SOMA"}, New String() {"Q917C", "1"}}
            Exec("Insert Into AeleCir (ID, CIRQDC, CIRCOD, CIRPOTW, CIRPOTVA, CIRTEN, CIRESQ, CIRESQTIPO, CIRLEN, CIRCOND, CIRINTER, CIRMANCOD) " &
                 "Values (917, ?, ?, 1000, 1000, 127, 'FNT', '1', 0, '060001', '000002', '7')", C(0), C(1))
        Next

        Dim Grade As String() = Nothing
        Dim Calcula As EventHandler =
            Sub(s, e)
                Dim Tela As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f Is frmDimens AndAlso f.Visible AndAlso f.Modal)
                If Tela IsNot Nothing AndAlso Grade Is Nothing Then
                    Dim Quadros As TreeView = DirectCast(Tela.Controls.Find("lstQuadro", True)(0), TreeView)
                    Quadros.SelectedNode = Quadros.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Q917C")
                    DirectCast(Tela.Controls.Find("cmdCalc", True)(0), Button).PerformClick()
                    Grade = DirectCast(Tela.Controls.Find("tdbGeral", True)(0), DataGridView).Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow) _
                        .Select(Function(r) CStr(r.Cells("CIRQDC").Value & "|" & r.Cells("CIRCOD").Value)).OrderBy(Function(l) l).ToArray()
                End If
                Fechar(s, e)
            End Sub
        AbreDimensionamento(917, Calcula)

        Assert.Equal({"Q917C|1", "Q917C|SOMA"}, Grade)
    End Sub

End Class
