Imports System.Data.OleDb

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Dimens.Tests")>

''' <summary>
''' Rotinas do cálculo de dimensionamento chamadas por frmDimensIni, frmDimens e frmDimension:
''' carga dos dados, gravações prévias de cada circuito, seção do condutor pela capacidade de
''' condução de corrente (NBR 5410), seção mínima, queda de tensão, proteção contra sobrecarga,
''' curto-circuito e contatos indiretos, balanceamento de fases e somas dos quadros agrupados.
''' </summary>
Module ModDimensionamento
    Private Const mVar_NameClass As String = "ModDimensionamento"

    'Resistividade dos condutores (ohm.mm²/m) usada na queda de tensão e na impedância do laço
    Private Const RoCobre As Double = 1 / 56
    Private Const RoAluminio As Double = 1 / 32

#Region "Carga dos dados"
    ''' <summary>
    ''' Carrega as tabelas do dimensionamento do projeto corrente (Id_Tactual). O cálculo de seção
    ''' (gbCalcSecao_Class) só fica ativo quando pedido e quando há capacidades de condução (AELECAP).
    ''' </summary>
    Public Function LoadDimensData(ByVal CalculaSecao As Boolean) As Boolean
        Try
            ValidateConnection("apower")

            Dim CmdCir As New OleDbCommand("Select * From AeleCir Where Id = ? Order By CirQdc, CirCod", ConnApower)
            CmdCir.Parameters.AddWithValue("@Id", Id_Tactual)
            tabAeleCir = New DataTable
            Call New OleDbDataAdapter(CmdCir).Fill(tabAeleCir)

            'A tela de dimensionamento relê as somas do projeto corrente
            TabSoma1 = Nothing

            tabAelePVal = LeTabela("Select * From QryAELEPVAL")
            tabAeleEsq = LeTabela("Select * From AELEESQ")
            tabAeleCons = LeTabela("Select * From AELECONS")
            tabAeleDP = LeTabela("Select * From AeleDp Order By DpCod, DpTen, DpIn")
            tabAeleMan = LeTabela("Select * From AELEMAN")
            tabAeleBase = LeTabela("Select CODELE, ELELEG From QryAELEBASE Where CODCLAS = '0600'")
            tabAeleBaseProt = LeTabela("Select CODELE, ELELEG From QryAELEBASE Where CODCLAS >= '1000' AND CODCLAS <= '1100' Order By ELELEG")
            tabAeleCap_SMin = LeTabela("Select * From AELECAP Order By CAPMAT, CAPISO, CAPMAN, CAPNCOND, CAPSEC")
            tabAeleErro = LeTabela("Select * From AELEERRO")

            Dim CmdCeb As New OleDbCommand("Select * From AELECEBR Where CODCONS = ?", ConnApower)
            CmdCeb.Parameters.AddWithValue("@CODCONS", CodigoConcessionaria())
            tabAeleCEBr = New DataTable
            Call New OleDbDataAdapter(CmdCeb).Fill(tabAeleCEBr)

            gbCalcSecao_Class = CalculaSecao And tabAeleCap_SMin.Rows.Count > 0
            Return True
        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao carregar os dados do dimensionamento - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LoadDimensData", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    Private Function LeTabela(ByVal Sql As String) As DataTable
        Dim Tab As New DataTable
        Call New OleDbDataAdapter(Sql, ConnApower).Fill(Tab)
        Return Tab
    End Function

    Private Function CodigoConcessionaria() As String
        Return CStr(Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", GetAppInstall() & "projeto.cfg"))
    End Function
#End Region

#Region "Gravações prévias do circuito"
    ''' <summary>Apaga os resultados do cálculo de seção do circuito.</summary>
    Public Function ZeraResultados(ByVal Dr As DataRow) As String
        For Each Campo As String In {"CIRIP", "CIRF1", "CIRF2", "CIRF3", "CIRFAS", "CIRNEU", "CIRTER", "CIRPROT", "CIRNCIRPAR"}
            Dr(Campo) = 0
        Next
        For Each Campo As String In {"CIRNXFAS", "CIRNXNEU", "CIRNXTER", "CIRSCRIT"}
            Dr(Campo) = ""
        Next
        Return ""
    End Function

    ''' <summary>Grava zero nos valores do circuito que estão nulos, para as somas e cálculos seguintes.</summary>
    Public Function GravaCircuitoNulo(ByVal Dr As DataRow) As String
        For Each Campo As String In {"CIRPOTW", "CIRPOTVA", "CIRDEM", "CIRFD", "CIRFP", "CIRTEN", "CIRLEN", "CIRCALCONS", "CIRVALCC", "CIRHAR"}
            If IsDBNull(Dr(Campo)) Then Dr(Campo) = 0
        Next
        Return ""
    End Function

    ''' <summary>Demanda do circuito: potência aparente × fator de demanda (sem fator, 1). O SOMA vem das somas.</summary>
    Public Function GravaDemanda(ByVal Dr As DataRow) As String
        If Dr("CIRCOD").ToString = "SOMA" Then Return ""
        If Num(Dr("CIRFD")) <= 0 Then Dr("CIRFD") = 1
        Dr("CIRDEM") = Num(Dr("CIRPOTVA")) * Num(Dr("CIRFD"))
        Return ""
    End Function

    ''' <summary>Fator de potência = potência ativa / aparente, com duas casas.</summary>
    Public Function GravaFatorPot(ByVal Dr As DataRow) As String
        If Num(Dr("CIRPOTVA")) > 0 Then Dr("CIRFP") = Math.Round(Num(Dr("CIRPOTW")) / Num(Dr("CIRPOTVA")), 2)
        Return ""
    End Function

    ''' <summary>Queda de tensão máxima (%): sem valor, 4 (alimentada por ramal de baixa tensão).</summary>
    Public Function GravaQTMax(ByVal Dr As DataRow) As String
        If Num(Dr("CIRQTMAX")) <= 0 Then Dr("CIRQTMAX") = 4
        Return ""
    End Function

    Public Function GravaCriterioSecao(ByVal Dr As DataRow, ByVal Criterio As String) As String
        Dr("CIRSCRIT") = Criterio
        Return ""
    End Function

    ''' <summary>Valores padrões da tela de seção para os campos vazios.</summary>
    Public Function GravaValoresDefault(ByVal Dr As DataRow) As String
        For Each Campo As String In {"CIRNCIR", "CIRNROCA", "CIRNCIRPCAM", "CIRNCAMHORIZ"}
            If Num(Dr(Campo)) <= 0 Then Dr(Campo) = 1
        Next
        'Critérios (frmCriterios): sem valor, todos verificados
        For Each Campo As String In {"CIRCRITQT", "CIRCRITPS", "CIRCRITCC", "CIRCRITCI"}
            If IsDBNull(Dr(Campo)) Then Dr(Campo) = 1
        Next
        If Num(Dr("CIRTEMP")) <= 0 Then Dr("CIRTEMP") = 30
        If Dr("CIRRESISTTERM").ToString = "" Then Dr("CIRRESISTTERM") = "2.5"
        Return ""
    End Function

    ''' <summary>Completa a categoria e a referência da maneira de instalação (AELEMAN) do circuito.</summary>
    Public Function GravaManeira(ByVal Dr As DataRow, ByVal tabAeleMan As DataTable) As String
        If tabAeleMan Is Nothing OrElse tabAeleMan.Rows.Count = 0 Then Return ""
        Dim DrMan As DataRow = tabAeleMan.Rows(0)
        If Dr("CIRMANCOD").ToString <> "" Then
            Dim Linhas() As DataRow = tabAeleMan.Select("CODMAN = '" & Dr("CIRMANCOD").ToString.Replace("'", "''") & "'")
            If Linhas.Length = 0 Then Return ""
            DrMan = Linhas(0)
        End If
        Dr("CIRMANCOD") = DrMan("CODMAN")
        Dr("CIRMANCD") = DrMan("MANCAT")
        Dr("CIRMANREF") = DrMan("MANREF")
        Return ""
    End Function

    ''' <summary>
    ''' Proteção do circuito: sem dispositivo, o primeiro da lista. O fator de correção do IN só vale
    ''' para disjuntor (PROP0 = "DISJUNTOR"); nos demais, e quando vazio, é 1.
    ''' </summary>
    Public Function GravaProtecaoFatorIN(ByVal Dr As DataRow, ByVal TabAeleBaseProt As DataTable, ByVal tabAelePVal As DataTable) As String
        If Dr("CIRINTER").ToString = "" And Not TabAeleBaseProt Is Nothing Then
            If TabAeleBaseProt.Rows.Count > 0 Then Dr("CIRINTER") = TabAeleBaseProt.Rows(0)("CODELE")
        End If
        Dim Disjuntor As Boolean = False
        If Not tabAelePVal Is Nothing And Dr("CIRINTER").ToString <> "" Then
            Dim Linhas() As DataRow = tabAelePVal.Select("CODELE = '" & Dr("CIRINTER").ToString.Replace("'", "''") & "'")
            If Linhas.Length > 0 Then Disjuntor = (Linhas(0)("PROP0").ToString = "DISJUNTOR")
        End If
        If Not Disjuntor Or Num(Dr("CIRFCORIN")) <= 0 Then Dr("CIRFCORIN") = 1
        Return ""
    End Function

    Public Function GravaSecaoMinima(ByVal Dr As DataRow, ByVal CodSMin As Object, ByVal Secao As Double) As String
        Dr("CIRSMCOD") = If(CodSMin Is Nothing, "", CodSMin.ToString)
        Dr("CIRSMIN") = Secao
        Return ""
    End Function
#End Region

#Region "Dados do circuito, esquema e condutor"
    ''' <summary>Lê do circuito os dados do cálculo; falso quando falta condutor, esquema, maneira ou tensão.</summary>
    Public Function VerificaTabCir(ByVal Dr As DataRow, ByRef Quadro As String, ByRef Circuito As String, ByRef Maneira As String,
                                   ByRef Referencia As String, ByRef CodEle As String, ByRef Barra As String, ByRef Esq As String,
                                   ByRef ContEsp As String, ByRef Dist As String, ByRef HorVer As String, ByRef Camada As String,
                                   ByRef Espac As String, ByRef UnComprimento As String, ByRef CodSMin As String, ByRef NroCamada As Integer,
                                   ByRef TempAmbiente As Integer, ByRef LimiteQueda As Integer, ByRef ContCurto As Integer,
                                   ByRef VerifCurto As Integer, ByRef VerifContatos As Integer, ByRef Potencia As Double,
                                   ByRef FatorPotencia As Double, ByRef Tensao As Double, ByRef NroCir As Double, ByRef Comprimento As Double,
                                   ByRef FatDemanda As Double, ByRef QuedaAnterior As Double, ByRef TempCir As Double, ByRef Ajuste As Double,
                                   ByRef NroCirPCam As Integer, ByRef NroCamHoriz As Integer, ByRef ResistTerm As String,
                                   ByRef QuedaAdm As String, ByRef Objeto As String, ByRef FatHarm As Double, ByRef CorrenteCurto As Double) As Boolean
        Quadro = Dr("CIRQDC").ToString
        Circuito = Dr("CIRCOD").ToString
        Maneira = Dr("CIRMANCOD").ToString
        Referencia = Dr("CIRMANREF").ToString
        CodEle = Dr("CIRCOND").ToString
        Barra = Dr("CIRINTER").ToString
        Esq = Dr("CIRESQ").ToString
        ContEsp = Dr("CIRCTESP").ToString
        Dist = Dr("CIRDIST").ToString
        HorVer = Dr("CIRDISPO").ToString
        Camada = Dr("CIRCAMAD").ToString
        Espac = Dr("CIRESPAC").ToString
        UnComprimento = "m"
        CodSMin = Dr("CIRSMCOD").ToString
        NroCamada = Math.Max(1, CInt(Num(Dr("CIRNROCA"))))
        TempAmbiente = If(Num(Dr("CIRTEMP")) > 0, CInt(Num(Dr("CIRTEMP"))), 30)
        LimiteQueda = CInt(Num(Dr("CIRCRITQT")))
        ContCurto = CInt(Num(Dr("CIRCRITPS")))
        VerifCurto = CInt(Num(Dr("CIRCRITCC")))
        VerifContatos = CInt(Num(Dr("CIRCRITCI")))
        'A corrente de projeto vem da demanda; sem demanda, da potência aparente
        Potencia = If(Num(Dr("CIRDEM")) > 0, Num(Dr("CIRDEM")), Num(Dr("CIRPOTVA")))
        FatorPotencia = Num(Dr("CIRFP"))
        Tensao = Num(Dr("CIRTEN"))
        NroCir = Math.Max(1, Num(Dr("CIRNCIR")))
        Comprimento = Num(Dr("CIRLEN"))
        FatDemanda = Num(Dr("CIRFD"))
        TempCir = TempAmbiente
        Ajuste = If(Num(Dr("CIRFCORIN")) > 0, Num(Dr("CIRFCORIN")), 1)
        NroCirPCam = Math.Max(1, CInt(Num(Dr("CIRNCIRPCAM"))))
        NroCamHoriz = Math.Max(1, CInt(Num(Dr("CIRNCAMHORIZ"))))
        ResistTerm = If(Dr("CIRRESISTTERM").ToString = "", "2.5", Dr("CIRRESISTTERM").ToString)
        QuedaAdm = If(Num(Dr("CIRQTMAX")) > 0, Num(Dr("CIRQTMAX")).ToString(Globalization.CultureInfo.InvariantCulture), "4")
        Objeto = Dr("CIRTIPO").ToString
        FatHarm = Num(Dr("CIRHAR"))
        CorrenteCurto = Num(Dr("CIRVALCC"))
        QuedaAnterior = QuedaAlimentador(Dr)

        Return CodEle <> "" And Esq <> "" And Referencia <> "" And Tensao > 0
    End Function

    ''' <summary>Queda de tensão (%) do alimentador (SOMA) do quadro do circuito, já calculado.</summary>
    Private Function QuedaAlimentador(ByVal Dr As DataRow) As Double
        If Dr("CIRCOD").ToString = "SOMA" Or Dr.Table Is Nothing Then Return 0
        Dim Soma() As DataRow = Dr.Table.Select("CIRQDC = '" & Dr("CIRQDC").ToString.Replace("'", "''") & "' AND CIRCOD = 'SOMA'")
        If Soma.Length = 0 Then Return 0
        Dim S As Double = Num(Soma(0)("CIRFAS")) * Math.Max(1, Num(Soma(0)("CIRNCIRPAR")))
        If S <= 0 Or Num(Soma(0)("CIRTEN")) <= 0 Then Return 0
        Dim Material As String = ""
        If Not tabAelePVal Is Nothing Then
            Dim Pv() As DataRow = tabAelePVal.Select("CODELE = '" & Soma(0)("CIRCOND").ToString.Replace("'", "''") & "'")
            If Pv.Length > 0 Then Material = Pv(0)("PROP1").ToString
        End If
        Return QuedaPercentual(Soma(0)("CIRESQTIPO").ToString, Material, Num(Soma(0)("CIRLEN")), Num(Soma(0)("CIRIP")), S, Num(Soma(0)("CIRTEN")))
    End Function

    ''' <summary>Legenda (ELELEG) do condutor em AELEBASE.</summary>
    Public Function BuscaDescEle(ByVal tabAeleBase As DataTable, ByVal CodEle As String) As String
        If tabAeleBase Is Nothing Then Return CodEle
        Dim Linhas() As DataRow = tabAeleBase.Select("CODELE = '" & CodEle.Replace("'", "''") & "'")
        If Linhas.Length = 0 Then Return CodEle
        Return Linhas(0)("ELELEG").ToString
    End Function

    ''' <summary>
    ''' Dados do esquema (AELEESQ): fases, neutro, terra e condutores carregados: fase-neutro 2,
    ''' duas fases 2, duas fases com neutro e trifásico 3 (o neutro do trifásico não conta).
    ''' </summary>
    Public Function VerificaTabEsq(ByVal tabAeleEsq As DataTable, ByVal Esq As String, ByRef EsqTipo As String, ByRef Fases As Double,
                                   ByRef Neutro As Double, ByRef Terra As Double, ByRef EsqCondutor As String, ByRef NroCondEsq As Integer,
                                   ByVal Quadro As String, ByVal Circuito As String, ByRef NroCond As String, ByVal Maneira As String) As Boolean
        If tabAeleEsq Is Nothing Then Return False
        Dim Linhas() As DataRow = tabAeleEsq.Select("CODESQ = '" & Esq.Replace("'", "''") & "'")
        If Linhas.Length = 0 Then Return False
        EsqTipo = Linhas(0)("ESQTIPO").ToString
        Fases = Num(Linhas(0)("ESQTIPO"))
        Neutro = Num(Linhas(0)("ESQNEU"))
        Terra = Num(Linhas(0)("ESQTER"))
        EsqCondutor = Linhas(0)("ESQSET").ToString
        NroCondEsq = CInt(Num(Linhas(0)("ESQNCOND")))
        If Fases < 1 Then Return False
        NroCond = CStr(Math.Min(3, Math.Max(2, Fases + Neutro)))
        Return True
    End Function

    ''' <summary>
    ''' Dados do condutor (AELEPVAL): PROP0 isolação, PROP1 material, PROP5 tipo do cabo. Temperatura
    ''' máxima de serviço: 90 °C para EPR/XLPE, 70 °C para PVC. Seção máxima: a maior de AELECAP.
    ''' </summary>
    Public Function VerificaTabPVal(ByVal tabAelePVal As DataTable, ByVal Maneira As String, ByVal Referencia As String, ByVal CodEle As String,
                                    ByVal CodEleDes As String, ByVal Quadro As String, ByVal Circuito As String, ByRef Isolacao As String,
                                    ByRef Material As String, ByRef Temperatura As Double, ByRef SecaoMaxima As Double, ByRef TipoCond As String,
                                    ByRef UnCondutor As String) As Boolean
        If tabAelePVal Is Nothing Then Return False
        Dim Linhas() As DataRow = tabAelePVal.Select("CODELE = '" & CodEle.Replace("'", "''") & "'")
        If Linhas.Length = 0 Then Return False
        Isolacao = Linhas(0)("PROP0").ToString
        Material = Linhas(0)("PROP1").ToString
        TipoCond = Linhas(0)("PROP5").ToString
        UnCondutor = "mm²"
        Temperatura = If(Isolacao = "EPR" Or Isolacao = "XLPE", 90, 70)
        Dim Secoes As List(Of Double) = SecoesDisponiveis(Material, Isolacao, Referencia, "")
        If Secoes.Count = 0 Then Return False
        SecaoMaxima = Secoes(Secoes.Count - 1)
        Return True
    End Function

    ''' <summary>O número de condutores carregados do esquema deve existir nas capacidades (2 ou 3).</summary>
    Public Function VerNroCondCarreg(ByVal Maneira As String, ByVal Referencia As String, ByVal TipoCond As String, ByVal ContEsp As String,
                                     ByVal HorVer As String, ByVal Circuito As String, ByVal Quadro As String, ByVal NroCond As String,
                                     ByRef CondCarreg As String) As Boolean
        CondCarreg = Trim(NroCond)
        Return CondCarreg = "2" Or CondCarreg = "3"
    End Function

    ''' <summary>
    ''' Esquema do alimentador do quadro (linha SOMA): o tipo (fases) e a ordem de fases. Os
    ''' circuitos do quadro não podem ter mais fases que ele.
    ''' </summary>
    Public Function VerEsqSoma(ByRef EsqTipo As String, ByRef LetraSoma As String, ByVal Quadro As String, ByVal MostraMsg As Boolean) As Boolean
        If tabAeleCir Is Nothing Then Return False
        Dim Soma() As DataRow = tabAeleCir.Select("CIRQDC = '" & Quadro.Replace("'", "''") & "' AND CIRCOD = 'SOMA'")
        If Soma.Length > 0 AndAlso Soma(0)("CIRESQTIPO").ToString <> "" Then
            EsqTipo = Soma(0)("CIRESQTIPO").ToString
            LetraSoma = Soma(0)("CIRORDBF").ToString
            Return True
        End If
        If MostraMsg Then MsgBox("O alimentador do quadro " & Quadro & " não tem esquema definido!", MsgBoxStyle.Exclamation, "Esquema")
        Return False
    End Function
#End Region

#Region "Corrente e fatores de correção"
    ''' <summary>Corrente de projeto: P / V (uma ou duas fases) ou P / (√3 V) (trifásico).</summary>
    Public Function CalculaIp(ByVal Potencia As Double, ByVal Tensao As Double, ByVal Fases As Double, ByVal Quadro As String,
                              ByVal Circuito As String, ByRef Ip As Double) As Boolean
        If Tensao <= 0 Then Return False
        Ip = If(Fases >= 3, Potencia / (Math.Sqrt(3) * Tensao), Potencia / Tensao)
        Return True
    End Function

    ''' <summary>
    ''' F1, fator de temperatura (NBR 5410, tabela 40): raiz((θmax − θamb) / (θmax − θref)), θref de
    ''' 30 °C no ar e 20 °C no solo (referência D).
    ''' </summary>
    Public Function CalculaFuncTemp(ByVal Temperatura As Double, ByVal Maneira As String, ByVal Quadro As String, ByVal Circuito As String,
                                    ByVal TempAmbiente As Integer, ByRef F1 As Double) As Boolean
        Dim TempRef As Double = If(Enterrado(Maneira), 20, 30)
        If TempAmbiente >= Temperatura Then Return False
        F1 = Math.Round(Math.Sqrt((Temperatura - TempAmbiente) / (Temperatura - TempRef)), 2)
        Return True
    End Function

    ''' <summary>
    ''' F2, fator da resistividade térmica do solo: só nas linhas enterradas (referência D); 2,5 K.m/W
    ''' é a referência (1). Os demais valores vêm de AELEFRES.
    ''' </summary>
    Public Function CalculaFuncResistTerm(ByVal Maneira As String, ByVal ResistTerm As String, ByRef F2 As Double) As Boolean
        F2 = 1
        Dim Resist As Double = Val(ResistTerm)
        If Not Enterrado(Maneira) Or Resist = 0 Or Resist = 2.5 Then Return True
        Dim Tab As DataTable = LeTabela("Select * From AELEFRES Where FRESVAL = " & Str(Resist))
        If Tab.Rows.Count = 0 Then Return False
        F2 = Num(Tab.Rows(0)("FRESFAT"))
        Return True
    End Function

    ''' <summary>
    ''' F3, fator de agrupamento: F = 1/√n (NBR 5410, 6.2.5.5.5), n os circuitos agrupados; em
    ''' camadas, circuitos por camada × camadas.
    ''' </summary>
    Public Function CalculaFuncAgrup(ByVal Maneira As String, ByVal NroCir As Double, ByVal TipoCond As String, ByVal ContEsp As String,
                                     ByVal Camada As String, ByVal Espac As String, ByVal Dist As String, ByVal NroCamada As Integer,
                                     ByVal Circuito As String, ByVal Quadro As String, ByRef F3 As Double, ByVal NroCirPCam As Integer,
                                     ByVal NroCamHoriz As Integer) As Boolean
        Dim n As Double = NroCir
        If NroCamada > 1 Or NroCamHoriz > 1 Then n = Math.Max(1, NroCirPCam) * Math.Max(NroCamada, NroCamHoriz)
        If n < 1 Then n = 1
        F3 = Math.Round(1 / Math.Sqrt(n), 2)
        Return True
    End Function

    Private Function Enterrado(ByVal Maneira As String) As Boolean
        Dim Ref As String = Maneira
        If Not tabAeleMan Is Nothing And Maneira <> "" Then
            Dim Linhas() As DataRow = tabAeleMan.Select("CODMAN = '" & Maneira.Replace("'", "''") & "'")
            If Linhas.Length > 0 Then Ref = Linhas(0)("MANREF").ToString
        End If
        Return UCase(Left(Ref, 1)) = "D"
    End Function
#End Region

#Region "Seção"
    ''' <summary>
    ''' Seção pela capacidade de condução de corrente: Ip corrigida = Ip / (F1 F2 F3), e com mais de
    ''' 15% de harmônicas o neutro é carregado (fator 0,86). Menor seção de AELECAP que conduz a
    ''' corrente corrigida; acima da maior, condutores em paralelo.
    ''' </summary>
    Public Function CalculaSecao(ByVal F1 As Double, ByVal F2 As Double, ByRef F3 As Double, ByVal Material As String, ByVal Isolacao As String,
                                 ByVal Maneira As String, ByVal Referencia As String, ByVal NroCond As String, ByVal CodEleDes As String,
                                 ByVal TipoCond As String, ByVal ContEsp As String, ByVal Camada As String, ByVal Espac As String,
                                 ByVal Dist As String, ByVal NroCamada As Integer, ByVal Circuito As String, ByVal Quadro As String,
                                 ByVal SecaoMaxima As Double, ByVal NroCir As Double, ByVal Ip As Double, ByRef IpCor As Double,
                                 ByRef Secao As Double, ByRef NroSecoes As Integer, ByVal FatHarm As Double, ByVal NroCirPCam As Integer,
                                 ByVal NroCamHoriz As Integer) As Boolean
        If Not CalculaFuncAgrup(Maneira, NroCir, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, F3, NroCirPCam, NroCamHoriz) Then Return False
        Dim Fator As Double = F1 * F2 * F3
        If FatHarm > 15 Then Fator = Fator * 0.86
        If Fator <= 0 Then Return False
        IpCor = Math.Round(Ip / Fator, 2)

        Dim Secoes As List(Of Double) = SecoesDisponiveis(Material, Isolacao, Referencia, NroCond)
        If Secoes.Count = 0 Then Return False
        Dim CapMax As Double = Capacidade(Material, Isolacao, Referencia, NroCond, Secoes(Secoes.Count - 1))
        If CapMax <= 0 Then Return False
        NroSecoes = Math.Max(1, CInt(Math.Ceiling(IpCor / CapMax)))
        For Each S As Double In Secoes
            If Capacidade(Material, Isolacao, Referencia, NroCond, S) * NroSecoes >= IpCor Then
                Secao = S
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>Texto da seção: "25" ou, com condutores em paralelo, "2x25".</summary>
    Public Function CriaNroXSecao(ByVal NroSecoes As Integer, ByVal Secao As Object) As String
        If NroSecoes > 1 Then Return NroSecoes & "x" & Secao.ToString
        Return Secao.ToString
    End Function

    ''' <summary>Seções de AELECAP do material, isolação (XLPE como EPR) e referência, em ordem crescente.</summary>
    Private Function SecoesDisponiveis(ByVal Material As String, ByVal Isolacao As String, ByVal Referencia As String, ByVal NroCond As String) As List(Of Double)
        Dim Lista As New List(Of Double)
        If tabAeleCap_SMin Is Nothing Then Return Lista
        Dim Filtro As String = FiltroCap(Material, Isolacao, Referencia, NroCond)
        For Each DrCap As DataRow In tabAeleCap_SMin.Select(Filtro)
            If Not Lista.Contains(Num(DrCap("CAPSEC"))) Then Lista.Add(Num(DrCap("CAPSEC")))
        Next
        Lista.Sort()
        Return Lista
    End Function

    Private Function Capacidade(ByVal Material As String, ByVal Isolacao As String, ByVal Referencia As String, ByVal NroCond As String, ByVal Secao As Double) As Double
        Dim Linhas() As DataRow = tabAeleCap_SMin.Select(FiltroCap(Material, Isolacao, Referencia, NroCond) & " AND CAPSEC = " & Str(Secao))
        If Linhas.Length = 0 Then Return 0
        Return Num(Linhas(0)("CAPCOR"))
    End Function

    Private Function FiltroCap(ByVal Material As String, ByVal Isolacao As String, ByVal Referencia As String, ByVal NroCond As String) As String
        If Isolacao = "XLPE" Then Isolacao = "EPR"
        Dim Filtro As String = "CAPMAT = '" & Material.Replace("'", "''") & "' AND CAPISO = '" & Isolacao.Replace("'", "''") & "' AND CAPMAN = '" & Referencia.Replace("'", "''") & "'"
        If Trim(NroCond) <> "" Then Filtro &= " AND CAPNCOND = '" & Trim(NroCond) & "'"
        Return Filtro
    End Function

    ''' <summary>Próxima seção de AELECAP acima de Secao; a própria quando já é a maior.</summary>
    Private Function ProximaSecao(ByVal Material As String, ByVal Isolacao As String, ByVal Referencia As String, ByVal NroCond As String, ByVal Secao As Double) As Double
        For Each S As Double In SecoesDisponiveis(Material, Isolacao, Referencia, NroCond)
            If S > Secao Then Return S
        Next
        Return Secao
    End Function

    ''' <summary>
    ''' Aumenta a seção para a próxima da tabela; na maior, passa a mais um condutor em paralelo
    ''' começando da menor seção. Falso quando já são 10 em paralelo.
    ''' </summary>
    Private Function AumentaSecao(ByVal Material As String, ByVal Isolacao As String, ByVal Referencia As String, ByVal NroCond As String,
                                  ByRef Secao As Double, ByRef NroSecoes As Integer) As Boolean
        Dim Proxima As Double = ProximaSecao(Material, Isolacao, Referencia, NroCond, Secao)
        If Proxima > Secao Then
            Secao = Proxima
            Return True
        End If
        If NroSecoes >= 10 Then Return False
        NroSecoes += 1
        Secao = SecoesDisponiveis(Material, Isolacao, Referencia, NroCond)(0)
        Return True
    End Function

    ''' <summary>Queda de tensão (%): k ρ L I / (S V) × 100, k = 2 (uma ou duas fases) ou √3 (trifásico).</summary>
    Private Function QuedaPercentual(ByVal EsqTipo As String, ByVal Material As String, ByVal Comprimento As Double, ByVal Ip As Double,
                                     ByVal SecaoTotal As Double, ByVal Tensao As Double) As Double
        If SecaoTotal <= 0 Or Tensao <= 0 Then Return 0
        Dim k As Double = If(Val(EsqTipo) >= 3, Math.Sqrt(3), 2)
        Return k * Resistividade(Material) * Comprimento * Ip / SecaoTotal / Tensao * 100
    End Function

    Private Function Resistividade(ByVal Material As String) As Double
        If UCase(Left(Trim(Material), 2)) = "AL" Then Return RoAluminio
        Return RoCobre
    End Function
#End Region

#Region "Comparações"
    ''' <summary>
    ''' Queda de tensão do circuito somada à do alimentador deve ficar no limite (CIRQTMAX); com o
    ''' critério ligado (CIRCRITQT) a seção aumenta até atender.
    ''' </summary>
    Public Function ComparaQuedaTensao(ByVal Dr As DataRow, ByVal Maneira As String, ByVal EsqTipo As String, ByVal UnCondutor As String,
                                       ByVal UnComprimento As String, ByVal QuedaAdm As String, ByVal TipoCond As String, ByVal ContEsp As String,
                                       ByVal Camada As String, ByVal Espac As String, ByVal Dist As String, ByVal NroCamada As Integer,
                                       ByVal Circuito As String, ByVal Quadro As String, ByVal CodEleDes As String, ByVal Tensao As Double,
                                       ByRef QuedaTensao As Double, ByVal Ip As Double, ByVal QuedaAnterior As Double, ByVal Comprimento As Double,
                                       ByVal FatDemanda As Double, ByVal Fases As Double, ByVal CondCarreg As String, ByVal SecaoMaxima As Double,
                                       ByVal NroCir As Double, ByVal F3 As Double, ByRef Secao As Double, ByRef NroSecoes As Integer,
                                       ByVal LimiteQueda As Integer, ByVal NroCirPCam As Integer, ByVal NroCamHoriz As Integer) As Boolean
        Dim Material As String = "", Isolacao As String = "", Referencia As String = ""
        DadosCondutor(Dr, Material, Isolacao, Referencia)
        Dim Limite As Double = Val(QuedaAdm)
        QuedaTensao = QuedaAnterior + QuedaPercentual(EsqTipo, Material, Comprimento, Ip, Secao * NroSecoes, Tensao)
        If LimiteQueda = 0 Or Limite <= 0 Then Return True
        Dim Aumentou As Boolean = False
        Do While QuedaTensao > Limite
            If Not AumentaSecao(Material, Isolacao, Referencia, CondCarreg, Secao, NroSecoes) Then Return False
            Aumentou = True
            QuedaTensao = QuedaAnterior + QuedaPercentual(EsqTipo, Material, Comprimento, Ip, Secao * NroSecoes, Tensao)
        Loop
        If Aumentou Then GravaCriterioSecao(Dr, "Queda de tensão")
        Return True
    End Function

    ''' <summary>
    ''' Sobrecarga (Ip ≤ In ≤ Iz): In é o menor nominal do dispositivo (AELEDP, mesma tensão) que,
    ''' corrigido pelo fator do IN, não é menor que Ip; Iz = capacidade × F1 F2 F3 × paralelos. Com o
    ''' critério ligado (CIRCRITPS) a seção aumenta até Iz ≥ In.
    ''' </summary>
    Public Function ComparaSobrecarga(ByVal Dr As DataRow, ByVal Maneira As String, ByVal Referencia As String, ByVal Material As String,
                                      ByVal Isolacao As String, ByVal TipoCond As String, ByVal ContEsp As String, ByVal Camada As String,
                                      ByVal Espac As String, ByVal Dist As String, ByVal NroCamada As Integer, ByVal Circuito As String,
                                      ByVal Quadro As String, ByVal Barra As String, ByVal NroCond As String, ByVal CodEleDes As String,
                                      ByVal Ip As Double, ByRef IpInterruptor As Double, ByVal SecaoMaxima As Double, ByVal NroCir As Double,
                                      ByVal F1 As Double, ByVal F2 As Double, ByVal F3 As Double, ByVal Ajuste As Double, ByVal Tensao As Double,
                                      ByRef TempoAtuacao As Double, ByRef Secao As Double, ByRef NroSecoes As Integer, ByVal ContCurto As Integer,
                                      ByVal NroCirPCam As Integer, ByVal NroCamHoriz As Integer) As Boolean
        If Ajuste <= 0 Then Ajuste = 1
        Dim DrDp As DataRow = Dispositivo(Barra, Tensao, Ip / Ajuste)
        'Sem dispositivo cadastrado para a tensão e a corrente não há nominal a comparar
        If DrDp Is Nothing Then Return True
        IpInterruptor = Num(DrDp("DPIN")) * Ajuste
        If ContCurto = 0 Then Return True
        Dim Aumentou As Boolean = False
        Do While Capacidade(Material, Isolacao, Referencia, NroCond, Secao) * F1 * F2 * F3 * NroSecoes < IpInterruptor
            If Not AumentaSecao(Material, Isolacao, Referencia, NroCond, Secao, NroSecoes) Then Return False
            Aumentou = True
        Loop
        If Aumentou Then GravaCriterioSecao(Dr, "Sobrecarga")
        Return True
    End Function

    ''' <summary>
    ''' Curto-circuito (I²t ≤ k²S²): a energia que o dispositivo deixa passar (AELEDPI2T, para a
    ''' corrente de curto do circuito, CIRVALCC em kA) limita a seção mínima S = √(I²t) / k, com k
    ''' de 115 (PVC) e 143 (EPR/XLPE) no cobre, 76 e 94 no alumínio (NBR 5410, tabela 30).
    ''' </summary>
    Public Function ComparaCurtoCircuito(ByVal tabAelePVal As DataTable, ByVal Dr As DataRow, ByVal Maneira As String, ByVal Referencia As String,
                                         ByVal Material As String, ByVal Isolacao As String, ByVal TipoCond As String, ByVal ContEsp As String,
                                         ByVal Camada As String, ByVal Espac As String, ByVal Dist As String, ByVal NroCamada As Integer,
                                         ByVal Circuito As String, ByVal Quadro As String, ByVal Barra As String, ByVal NroCond As String,
                                         ByVal CodEleDes As String, ByVal Ip As Double, ByVal IpInterruptor As Double, ByVal SecaoMaxima As Double,
                                         ByVal NroCir As Double, ByVal F1 As Double, ByVal F2 As Double, ByVal F3 As Double, ByVal Tensao As Double,
                                         ByVal TempoAtuacao As Double, ByRef Secao As Double, ByRef NroSecoes As Integer, ByVal VerifCurto As Integer,
                                         ByVal ContCurto As Integer, ByVal Comprimento As Double, ByVal Objeto As String, ByVal Neutro As Double,
                                         ByVal Terra As Double, ByVal EsqTipo As String, ByVal EsqCondutor As String, ByVal CorrenteCurto As Double,
                                         ByVal Ajuste As Double, ByVal NroCirPCam As Integer, ByVal NroCamHoriz As Integer) As Boolean
        If VerifCurto = 0 Or CorrenteCurto <= 0 Or Barra = "" Then Return True
        Dim Cmd As New OleDbCommand("Select DPI2T From AeleDpI2t Where DpCod = ? And DpTen = ? And DpIn = ? And DpIcc >= ? Order By DpIcc", ConnApower)
        Cmd.Parameters.AddWithValue("@DpCod", Barra)
        Cmd.Parameters.AddWithValue("@DpTen", Tensao)
        Cmd.Parameters.AddWithValue("@DpIn", If(Ajuste > 0, IpInterruptor / Ajuste, IpInterruptor))
        Cmd.Parameters.AddWithValue("@DpIcc", CorrenteCurto)
        Dim Energia As Object = Cmd.ExecuteScalar()
        If Energia Is Nothing OrElse IsDBNull(Energia) Then Return True

        Dim Cobre As Boolean = Resistividade(Material) = RoCobre
        Dim k As Double
        If Isolacao = "EPR" Or Isolacao = "XLPE" Then k = If(Cobre, 143, 94) Else k = If(Cobre, 115, 76)
        Dim SMin As Double = Math.Sqrt(CDbl(Energia)) / k
        Dim Aumentou As Boolean = False
        Do While Secao * NroSecoes < SMin
            If Not AumentaSecao(Material, Isolacao, Referencia, NroCond, Secao, NroSecoes) Then Return False
            Aumentou = True
        Loop
        If Aumentou Then GravaCriterioSecao(Dr, "Curto-circuito")
        Return True
    End Function

    ''' <summary>
    ''' Contatos indiretos (TN, método convencional): 0,8 U0 ≥ Ia ρ L (1/Sf + 1/Spe), Ia a corrente
    ''' de atuação em 5 s do dispositivo (DPIT5S); com o critério ligado (CIRCRITCI) a seção aumenta.
    ''' </summary>
    Public Function ComparaContatosIndiretos(ByVal Dr As DataRow, ByVal Maneira As String, ByVal TipoCond As String, ByVal ContEsp As String,
                                             ByVal Camada As String, ByVal Espac As String, ByVal Dist As String, ByVal NroCamada As Integer,
                                             ByVal Circuito As String, ByVal Quadro As String, ByVal Barra As String, ByVal NroCond As String,
                                             ByVal CodEleDes As String, ByVal Ip As Double, ByVal IpInterruptor As Double, ByVal SecaoMaxima As Double,
                                             ByVal NroCir As Double, ByVal F1 As Double, ByVal F2 As Double, ByVal F3 As Double, ByVal Tensao As Double,
                                             ByVal TempoAtuacao As Double, ByRef Secao As Double, ByRef NroSecoes As Integer, ByVal VerifContatos As Integer,
                                             ByVal ContCurto As Integer, ByVal Comprimento As Double, ByVal Objeto As String, ByVal Neutro As Double,
                                             ByVal Terra As Double, ByVal EsqTipo As String, ByVal EsqCondutor As String, ByVal FatHarm As Double,
                                             ByVal NroCirPCam As Integer, ByVal NroCamHoriz As Integer) As Boolean
        If VerifContatos = 0 Or Terra < 1 Or Comprimento <= 0 Then Return True
        Dim DrDp As DataRow = Dispositivo(Barra, Tensao, IpInterruptor / Math.Max(Num(Dr("CIRFCORIN")), 1))
        If DrDp Is Nothing Then Return True
        Dim Ia As Double = Num(DrDp("DPIT5S"))
        If Ia <= 0 Then Return True
        Dim Material As String = "", Isolacao As String = "", Referencia As String = ""
        DadosCondutor(Dr, Material, Isolacao, Referencia)
        Dim U0 As Double = If(Val(EsqTipo) <= 1, Tensao, Tensao / Math.Sqrt(3))
        Dim Aumentou As Boolean = False
        Do While Ia * Resistividade(Material) * Comprimento * (1 / (Secao * NroSecoes) + 1 / (SecaoTerra(Secao, Material, Isolacao, Referencia, NroCond) * NroSecoes)) > 0.8 * U0
            If Not AumentaSecao(Material, Isolacao, Referencia, NroCond, Secao, NroSecoes) Then Return False
            Aumentou = True
        Loop
        If Aumentou Then GravaCriterioSecao(Dr, "Contatos indiretos")
        Return True
    End Function

    ''' <summary>Menor nominal do dispositivo (AELEDP) na tensão que não é menor que a corrente.</summary>
    Private Function Dispositivo(ByVal Barra As String, ByVal Tensao As Double, ByVal Corrente As Double) As DataRow
        If tabAeleDP Is Nothing Or Barra = "" Then Return Nothing
        Dim Linhas() As DataRow = tabAeleDP.Select("DPCOD = '" & Barra.Replace("'", "''") & "' AND DPTEN = " & Str(Tensao) & " AND DPIN >= " & Str(Math.Round(Corrente, 6)), "DPIN ASC")
        If Linhas.Length = 0 Then Return Nothing
        Return Linhas(0)
    End Function

    ''' <summary>Material, isolação e referência do condutor do circuito.</summary>
    Private Sub DadosCondutor(ByVal Dr As DataRow, ByRef Material As String, ByRef Isolacao As String, ByRef Referencia As String)
        Referencia = Dr("CIRMANREF").ToString
        If tabAelePVal Is Nothing Then Exit Sub
        Dim Linhas() As DataRow = tabAelePVal.Select("CODELE = '" & Dr("CIRCOND").ToString.Replace("'", "''") & "'")
        If Linhas.Length = 0 Then Exit Sub
        Isolacao = Linhas(0)("PROP0").ToString
        Material = Linhas(0)("PROP1").ToString
    End Sub

    ''' <summary>
    ''' Seção do condutor de proteção (NBR 5410, tabela 58): S ≤ 16, a mesma; até 35, 16; acima,
    ''' S/2 levada à seção seguinte de AELECAP.
    ''' </summary>
    Private Function SecaoTerra(ByVal Secao As Double, ByVal Material As String, ByVal Isolacao As String, ByVal Referencia As String, ByVal NroCond As String) As Double
        If Secao <= 16 Then Return Secao
        If Secao <= 35 Then Return 16
        For Each S As Double In SecoesDisponiveis(Material, Isolacao, Referencia, NroCond)
            If S >= Secao / 2 Then Return S
        Next
        Return Secao / 2
    End Function
#End Region

#Region "Gravação dos resultados"
    ''' <summary>
    ''' Grava no circuito a seção de fase, neutro (igual à fase) e terra (tabela 58), os fatores, a
    ''' corrente de projeto e a do dispositivo, e salva em AeleCir.
    ''' </summary>
    Public Function GravaResultados(ByVal Dr As DataRow, ByVal Secao As Double, ByVal F1 As Double, ByVal F2 As Double, ByVal F3 As Double,
                                    ByVal Ip As Double, ByVal IpInterruptor As Double, ByVal Neutro As Double, ByVal Terra As Double,
                                    ByVal EsqTipo As String, ByVal NroCir As Double, ByVal NroSecoes As Integer, ByVal FatHarm As Double) As Boolean
        Dim Material As String = "", Isolacao As String = "", Referencia As String = ""
        DadosCondutor(Dr, Material, Isolacao, Referencia)
        Dr.BeginEdit()
        Dr("CIRFAS") = Secao
        Dr("CIRNCIRPAR") = NroSecoes
        Dr("CIRNXFAS") = CriaNroXSecao(NroSecoes, Secao)
        Dr("CIRNEU") = If(Neutro >= 1, Secao, 0)
        Dr("CIRNXNEU") = If(Neutro >= 1, CriaNroXSecao(NroSecoes, Secao), "")
        Dim Spe As Double = If(Terra >= 1, SecaoTerra(Secao, Material, Isolacao, Referencia, ""), 0)
        Dr("CIRTER") = Spe
        Dr("CIRNXTER") = If(Terra >= 1, CriaNroXSecao(NroSecoes, Spe), "")
        Dr("CIRNNE") = Neutro
        Dr("CIRNTE") = Terra
        Dr("CIRF1") = F1
        Dr("CIRF2") = F2
        Dr("CIRF3") = F3
        Dr("CIRIP") = Math.Round(Ip, 2)
        Dr("CIRPROT") = IpInterruptor
        Dr.EndEdit()
        Return SalvaCircuito(Dr)
    End Function

    ''' <summary>Salva em AeleCir os valores calculados do circuito (Id, quadro e circuito da linha).</summary>
    Private Function SalvaCircuito(ByVal Dr As DataRow) As Boolean
        If ConnApower Is Nothing Then Return False
        Dim Campos() As String = {"CIRPOTW", "CIRPOTVA", "CIRFP", "CIRFD", "CIRDEM", "CIRNFA", "CIRFAS", "CIRNNE", "CIRNEU", "CIRNTE", "CIRTER",
                                  "CIRPROT", "CIRFA", "CIRFB", "CIRFC", "CIRCOND", "CIRINTER", "CIRIP", "CIRF1", "CIRF2", "CIRF3", "CIRORDBF",
                                  "CIRQTMAX", "CIRSCRIT", "CIRSMIN", "CIRSMCOD", "CIRNCIRPAR", "CIRNXFAS", "CIRNXNEU", "CIRNXTER", "CIRFCORIN",
                                  "CIRMANCOD", "CIRMANCD", "CIRMANREF"}
        Dim Cmd As New OleDbCommand("Update AeleCir Set " & String.Join(" = ?, ", Campos) & " = ? Where Id = ? And CirQdc = ? And CirCod = ?", ConnApower)
        For Each Campo As String In Campos
            Cmd.Parameters.AddWithValue("@" & Campo, Dr(Campo))
        Next
        Cmd.Parameters.AddWithValue("@Id", Dr("ID"))
        Cmd.Parameters.AddWithValue("@CirQdc", Dr("CIRQDC"))
        Cmd.Parameters.AddWithValue("@CirCod", Dr("CIRCOD"))
        Return Cmd.ExecuteNonQuery() > 0
    End Function

    ''' <summary>
    ''' Cálculo completo da seção de um circuito (sem tela): capacidade de condução, seção mínima
    ''' (CIRSMIN ou a de AELESMIN do código CIRSMCOD), queda de tensão, sobrecarga, curto-circuito e
    ''' contatos indiretos; grava os resultados.
    ''' </summary>
    Public Function BuscaGravaSecao(ByVal Dr As DataRow, ByVal tabAeleBase As DataTable, ByVal tabAeleEsq As DataTable,
                                    ByVal tabAelePVal As DataTable, ByVal tabAeleSMin As DataTable) As Boolean
        Try
            Dim Quadro, Circuito, Maneira, Referencia, CodEle, Barra, Esq, ContEsp, Dist, HorVer, Camada, Espac, UnComprimento, CodSMin As String
            Dim ResistTerm, QuedaAdm, Objeto, EsqTipo, EsqCondutor, NroCond, CondCarreg, Isolacao, Material, TipoCond, UnCondutor As String
            Dim NroCamada, TempAmbiente, LimiteQueda, ContCurto, VerifCurto, VerifContatos, NroCirPCam, NroCamHoriz, NroCondEsq As Integer
            Dim Potencia, FatorPotencia, Tensao, NroCir, Comprimento, FatDemanda, QuedaAnterior, TempCir, Ajuste, FatHarm, CorrenteCurto As Double
            Dim Fases, Neutro, Terra, Temperatura, SecaoMaxima, Ip, IpCor, F1, F2, F3, Secao, QuedaTensao, IpInterruptor, TempoAtuacao As Double
            Dim NroSecoes As Integer = 1

            If Not VerificaTabCir(Dr, Quadro, Circuito, Maneira, Referencia, CodEle, Barra, Esq, ContEsp, Dist, HorVer, Camada, Espac, UnComprimento, CodSMin, NroCamada, TempAmbiente, LimiteQueda, ContCurto, VerifCurto, VerifContatos, Potencia, FatorPotencia, Tensao, NroCir, Comprimento, FatDemanda, QuedaAnterior, TempCir, Ajuste, NroCirPCam, NroCamHoriz, ResistTerm, QuedaAdm, Objeto, FatHarm, CorrenteCurto) Then Return False
            Dim CodEleDes As String = BuscaDescEle(tabAeleBase, CodEle)
            If Not VerificaTabEsq(tabAeleEsq, Esq, EsqTipo, Fases, Neutro, Terra, EsqCondutor, NroCondEsq, Quadro, Circuito, NroCond, Maneira) Then Return False
            If Not VerificaTabPVal(tabAelePVal, Maneira, Referencia, CodEle, CodEleDes, Quadro, Circuito, Isolacao, Material, Temperatura, SecaoMaxima, TipoCond, UnCondutor) Then Return False
            If Not CalculaIp(Potencia, Tensao, Fases, Quadro, Circuito, Ip) Then Return False
            If Not CalculaFuncTemp(Temperatura, Maneira, Quadro, Circuito, TempAmbiente, F1) Then Return False
            If Not CalculaFuncResistTerm(Maneira, ResistTerm, F2) Then Return False
            If Not VerNroCondCarreg(Maneira, Referencia, TipoCond, ContEsp, HorVer, Circuito, Quadro, NroCond, CondCarreg) Then Return False
            If Not CalculaSecao(F1, F2, F3, Material, Isolacao, Maneira, Referencia, NroCond, CodEleDes, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, SecaoMaxima, NroCir, Ip, IpCor, Secao, NroSecoes, FatHarm, NroCirPCam, NroCamHoriz) Then Return False
            GravaCriterioSecao(Dr, "Capacidade de condução de corrente")

            'Seção mínima: a do circuito, ou a do código de seção mínima
            Dim SMin As Double = Num(Dr("CIRSMIN"))
            If SMin <= 0 And CodSMin <> "" And Not tabAeleSMin Is Nothing Then
                Dim Linhas() As DataRow = tabAeleSMin.Select("SMINCOD = '" & CodSMin.Replace("'", "''") & "'")
                If Linhas.Length > 0 Then SMin = Num(Linhas(0)("SMINVAL"))
            End If
            If SMin > Secao * NroSecoes And SMin <= SecaoMaxima Then
                For Each S As Double In SecoesDisponiveis(Material, Isolacao, Referencia, NroCond)
                    If S >= SMin Then
                        Secao = S
                        NroSecoes = 1
                        GravaCriterioSecao(Dr, "Seção Mínima")
                        Exit For
                    End If
                Next
            End If

            If Not ComparaQuedaTensao(Dr, Maneira, EsqTipo, UnCondutor, UnComprimento, QuedaAdm, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, CodEleDes, Tensao, QuedaTensao, Ip, QuedaAnterior, Comprimento, FatDemanda, Fases, CondCarreg, SecaoMaxima, NroCir, F3, Secao, NroSecoes, LimiteQueda, NroCirPCam, NroCamHoriz) Then Return False
            If Not ComparaSobrecarga(Dr, Maneira, Referencia, Material, Isolacao, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, Barra, NroCond, CodEleDes, Ip, IpInterruptor, SecaoMaxima, NroCir, F1, F2, F3, Ajuste, Tensao, TempoAtuacao, Secao, NroSecoes, ContCurto, NroCirPCam, NroCamHoriz) Then Return False
            If Not ComparaCurtoCircuito(tabAelePVal, Dr, Maneira, Referencia, Material, Isolacao, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, Barra, NroCond, CodEleDes, Ip, IpInterruptor, SecaoMaxima, NroCir, F1, F2, F3, Tensao, TempoAtuacao, Secao, NroSecoes, VerifCurto, ContCurto, Comprimento, Objeto, Neutro, Terra, EsqTipo, EsqCondutor, CorrenteCurto, Ajuste, NroCirPCam, NroCamHoriz) Then Return False
            If Not ComparaContatosIndiretos(Dr, Maneira, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, Barra, NroCond, CodEleDes, Ip, IpInterruptor, SecaoMaxima, NroCir, F1, F2, F3, Tensao, TempoAtuacao, Secao, NroSecoes, VerifContatos, ContCurto, Comprimento, Objeto, Neutro, Terra, EsqTipo, EsqCondutor, FatHarm, NroCirPCam, NroCamHoriz) Then Return False

            Return GravaResultados(Dr, Secao, F1, F2, F3, Ip, IpInterruptor, Neutro, Terra, EsqTipo, NroCir, NroSecoes, FatHarm)
        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição no cálculo da seção do circuito - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "BuscaGravaSecao", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ramal de concessionária (linha SOMA com CIRCALCONS): a faixa de AELECONS da concessionária do
    ''' projeto, com a tensão e as fases do quadro, que contém a demanda (VA, CIRCONSDEC "D") ou a
    ''' carga instalada (W, "C"), dá o condutor, as seções e a proteção do ramal.
    ''' </summary>
    Public Function CalculaConcessionaria(ByVal Dr As DataRow, ByVal tabAeleEsq As DataTable, ByVal tabAelePVal As DataTable, ByVal tabAeleCons As DataTable) As Boolean
        Try
            If tabAeleCons Is Nothing Then Return False
            Dim Fases As String = Dr("CIRESQTIPO").ToString
            If Fases = "" And Not tabAeleEsq Is Nothing Then
                Dim Esq() As DataRow = tabAeleEsq.Select("CODESQ = '" & Dr("CIRESQ").ToString.Replace("'", "''") & "'")
                If Esq.Length > 0 Then Fases = Esq(0)("ESQTIPO").ToString
            End If
            Dim PorCarga As Boolean = (Dr("CIRCONSDEC").ToString = "C")
            Dim Potencia As Double = If(PorCarga, Num(Dr("CIRPOTW")), Num(Dr("CIRDEM")))
            Dim Tensao As Double = Num(Dr("CIRTEN"))
            Dim Cod As String = CodigoConcessionaria()

            For Each DrCons As DataRow In tabAeleCons.Select("", "CONSPOTDE ASC")
                If Cod <> "" And DrCons("CODCONS").ToString <> Cod Then Continue For
                If DrCons("CONSESQTIP").ToString <> Fases Then Continue For
                If Num(DrCons("CONSTENFF")) <> Tensao And Num(DrCons("CONSTENFN")) <> Tensao Then Continue For
                If UCase(Left(DrCons("CONSDECI").ToString, 1)) <> If(PorCarga, "C", "D") Then Continue For
                If Potencia < Num(DrCons("CONSPOTDE")) Or Potencia > Num(DrCons("CONSPOTATE")) Then Continue For

                Dim Ip As Double
                CalculaIp(Num(Dr("CIRDEM")), Tensao, Val(Fases), Dr("CIRQDC").ToString, "SOMA", Ip)
                Dr.BeginEdit()
                Dr("CIRCOND") = DrCons("CONSELEP")
                Dr("CIRFAS") = Num(DrCons("CONSFAS"))
                Dr("CIRNXFAS") = CriaNroXSecao(CInt(Num(DrCons("CONSNFAS"))), Num(DrCons("CONSFAS")))
                Dr("CIRNEU") = Num(DrCons("CONSNEU"))
                Dr("CIRNXNEU") = CriaNroXSecao(CInt(Num(DrCons("CONSNNEU"))), Num(DrCons("CONSNEU")))
                Dr("CIRTER") = Num(DrCons("CONSTER"))
                Dr("CIRNXTER") = CriaNroXSecao(CInt(Num(DrCons("CONSNTER"))), Num(DrCons("CONSTER")))
                Dr("CIRPROT") = If(Num(DrCons("CONSDIS")) > 0, Num(DrCons("CONSDIS")), Num(DrCons("CONSFUS")))
                Dr("CIRIP") = Math.Round(Ip, 2)
                Dr("CIRSCRIT") = "Concessionária"
                Dr.EndEdit()
                SalvaCircuito(Dr)
                Return True
            Next
            Return False
        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição no cálculo da concessionária - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalculaConcessionaria", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function
#End Region

#Region "Balanceamento e quadros agrupados"
    ''' <summary>
    ''' Distribui os circuitos de cada quadro nas fases, do maior para o menor (potência aparente):
    ''' monofásico na fase menos carregada (ordem "AB", "BC", "CA" para A, B, C), bifásico no par
    ''' menos carregado (metade em cada), trifásico um terço em cada ("ABC").
    ''' </summary>
    Public Function BalanceamentoFases(ByVal tabAeleCir As DataTable) As Boolean
        Try
            If tabAeleCir Is Nothing Then Return False
            Dim Colunas() As String = {"CIRFA", "CIRFB", "CIRFC"}
            Dim Ordens() As String = {"AB", "BC", "CA"}
            For Each Quadro As DataRow In New DataView(tabAeleCir).ToTable(True, "CIRQDC").Rows
                Dim Carga(2) As Double
                For Each Dr As DataRow In tabAeleCir.Select("CIRQDC = '" & Quadro("CIRQDC").ToString.Replace("'", "''") & "' AND CIRCOD <> 'SOMA'", "CIRPOTVA DESC, CIRCOD ASC")
                    Dim Tipo As Integer = CInt(Val(Dr("CIRESQTIPO").ToString))
                    If Tipo < 1 Or Tipo > 3 Then Continue For
                    Dim Pot As Double = Num(Dr("CIRPOTVA"))
                    Dim Valores() As Object = {DBNull.Value, DBNull.Value, DBNull.Value}
                    If Tipo = 3 Then
                        For i As Integer = 0 To 2
                            Carga(i) += Pot / 3 : Valores(i) = Pot / 3
                        Next
                        Dr("CIRORDBF") = "ABC"
                    Else
                        'Fase (ou par de fases i, i+1) menos carregada
                        Dim Melhor As Integer = 0
                        For i As Integer = 1 To 2
                            If CargaFases(Carga, i, Tipo) < CargaFases(Carga, Melhor, Tipo) Then Melhor = i
                        Next
                        For j As Integer = 0 To Tipo - 1
                            Carga((Melhor + j) Mod 3) += Pot / Tipo : Valores((Melhor + j) Mod 3) = Pot / Tipo
                        Next
                        Dr("CIRORDBF") = Ordens(Melhor)
                    End If
                    For i As Integer = 0 To 2
                        Dr(Colunas(i)) = Valores(i)
                    Next
                    Dr("CIRNFA") = Tipo
                    SalvaCircuito(Dr)
                Next
            Next
            Return True
        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição no balanceamento de fases - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "BalanceamentoFases", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    Private Function CargaFases(ByVal Carga() As Double, ByVal Fase As Integer, ByVal Tipo As Integer) As Double
        Dim Soma As Double = 0
        For j As Integer = 0 To Tipo - 1
            Soma += Carga((Fase + j) Mod 3)
        Next
        Return Soma
    End Function

    ''' <summary>
    ''' Soma de cada quadro (linha SOMA): os seus circuitos mais as somas dos quadros agrupados nele
    ''' (AELESOMA, vezes a repetição CIRREP do quadro), dos quadros de baixo para cima; grava a
    ''' potência, demanda, fases e os fatores de demanda e de potência.
    ''' </summary>
    Public Function CalculoQuadrosAgrupados() As Boolean
        Try
            If tabAeleCir Is Nothing Then Return False
            Dim Cmd As New OleDbCommand("Select * From AeleSoma Where Id = ?", ConnApower)
            Cmd.Parameters.AddWithValue("@Id", Id_Tactual)
            Dim TabSoma As New DataTable
            Call New OleDbDataAdapter(Cmd).Fill(TabSoma)

            Dim Feitos As New List(Of String)
            For Each Soma As DataRow In tabAeleCir.Select("CIRCOD = 'SOMA'")
                SomaQuadro(Soma("CIRQDC").ToString, TabSoma, Feitos, 0)
            Next
            Return True
        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição no cálculo dos quadros agrupados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalculoQuadrosAgrupados", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    Private Sub SomaQuadro(ByVal Quadro As String, ByVal TabSoma As DataTable, ByVal Feitos As List(Of String), ByVal Nivel As Integer)
        If Feitos.Contains(Quadro) Or Nivel > 50 Then Exit Sub
        Dim Qdc As String = Quadro.Replace("'", "''")
        Dim Somas() As DataRow = tabAeleCir.Select("CIRQDC = '" & Qdc & "' AND CIRCOD = 'SOMA'")
        If Somas.Length = 0 Then Exit Sub
        Dim Campos() As String = {"CIRPOTW", "CIRPOTVA", "CIRDEM", "CIRFA", "CIRFB", "CIRFC"}
        Dim Total(5) As Double

        For Each Dr As DataRow In tabAeleCir.Select("CIRQDC = '" & Qdc & "' AND CIRCOD <> 'SOMA'")
            For i As Integer = 0 To 5
                Total(i) += Num(Dr(Campos(i)))
            Next
        Next
        For Each Agrupado As DataRow In TabSoma.Select("CIRSOMA = '" & Qdc & "'")
            Dim Filho As String = Agrupado("CIRQDC").ToString
            If Filho = Quadro Then Continue For
            SomaQuadro(Filho, TabSoma, Feitos, Nivel + 1)
            For Each DrFilho As DataRow In tabAeleCir.Select("CIRQDC = '" & Filho.Replace("'", "''") & "' AND CIRCOD = 'SOMA'")
                Dim Rep As Double = If(Val(DrFilho("CIRREP").ToString) > 0, Val(DrFilho("CIRREP").ToString), 1)
                For i As Integer = 0 To 5
                    Total(i) += Num(DrFilho(Campos(i))) * Rep
                Next
            Next
        Next

        Dim Soma As DataRow = Somas(0)
        Soma.BeginEdit()
        For i As Integer = 0 To 5
            Soma(Campos(i)) = Total(i)
        Next
        If Total(1) > 0 Then
            Soma("CIRFD") = Math.Round(Total(2) / Total(1), 2)
            Soma("CIRFP") = Math.Round(Total(0) / Total(1), 2)
        End If
        Soma.EndEdit()
        SalvaCircuito(Soma)
        Feitos.Add(Quadro)
    End Sub
#End Region

    ''' <summary>Valor numérico de um campo (nulo ou vazio, 0; texto com ponto decimal).</summary>
    Private Function Num(ByVal Valor As Object) As Double
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return 0
        If TypeOf Valor Is String Then Return Val(Valor)
        Return CDbl(Valor)
    End Function

End Module
