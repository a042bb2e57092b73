' Drives the circuit-dimensioning calculations of this form over the in-memory circuit table
' tabAeleCir and writes totals back through ConnApower. CarregaDados_FrmInicial either runs the
' full chain or only fills protection factors. The full chain is CalculaSecaoGeral per circuit
' row, then phase balancing, then grouped panels. Soma_Agrupados totals one panel into its SOMA
' row, both in memory and in AeleCir, and Atualiza_GridGeral reloads TabSoma1 and refills the
' grid. Most methods work on the shared current row DrAeleCir, which VerificaQuadro picks, and
' TabAeleSoma says which panels are grouped into which.
Imports System
Imports System.Data.OleDb

Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk
Imports Autodesk.AutoCAD

Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the chosen path finishes and False after the error is logged. The
    ''' gbCalcSecao_Class flag picks the full section chain or only the protection-factor pass, and
    ''' the full chain runs sections, phase balancing and grouped panels in that order.
    ''' </summary>
    Public Function CarregaDados_FrmInicial()

        Try
            '*** 18-09-2018
            '*** Alterei: popular também os fatores de proteções como tinha sido antes
            '***          Também passei a verificação da tabela de clientes para verificar se existe carga
            If gbCalcSecao_Class = True Then

                ' Progress text is shown only when the form instance exists and its loading panel
                ' is visible, so the calculation can also run without touching the screen.
                If Not Frm_Dimens Is Nothing Then
                    If Frm_Dimens.pnlLoad.Visible = True Then
                        Frm_Dimens.lblInfoCompl.Text = "Calculando seção geral. Aguarde..."
                        ' The work runs on the UI thread without pumping messages, so the label
                        ' and form are repainted explicitly or the new text would not appear until
                        ' the end.
                        Frm_Dimens.lblInfoCompl.Refresh()
                        Frm_Dimens.Refresh()
                    End If
                End If

                '*** Calcula as seções para todo o projeto
                CalculaSecaoGeral()

                If Not Frm_Dimens Is Nothing Then
                    If Frm_Dimens.pnlLoad.Visible = True Then
                        Frm_Dimens.lblInfoCompl.Text = "Calculando balanceamento de fases. Aguarde..."
                        Frm_Dimens.lblInfoCompl.Refresh()
                        Frm_Dimens.Refresh()
                    End If
                End If

                '*** Calcula o balanceamento de fases
                BalanceamentoFases(tabAeleCir)

                If Not Frm_Dimens Is Nothing Then
                    If Frm_Dimens.pnlLoad.Visible = True Then
                        Frm_Dimens.lblInfoCompl.Text = "Calculando quadros agrupados. Aguarde..."
                        Frm_Dimens.lblInfoCompl.Refresh()
                        Frm_Dimens.Refresh()
                    End If
                End If

                '*** Calcula os quadros agrupados
                CalculoQuadrosAgrupados()

            Else

                If Not Frm_Dimens Is Nothing Then
                    If Frm_Dimens.pnlLoad.Visible = True Then
                        Frm_Dimens.lblInfoCompl.Text = "Calculando fatores de proteções e cálculos adicionais. Aguarde..."
                        Frm_Dimens.lblInfoCompl.Refresh()
                        Frm_Dimens.Refresh()
                    End If
                End If

                '*** Caso não seja escolhido o cálculo da seção por parte do usuário
                If tabAeleCir.Rows.Count > 0 Then
                    ' Fallback when the user did not ask for section calculation: only
                    ' GravaProtecaoFatorIN is run for each circuit row, using the same
                    ' base-protection and value tables as the full chain.
                    For Each DrAeleCir As DataRow In tabAeleCir.Rows
                        '*** Primeiramente populo a proteção
                        Call GravaProtecaoFatorIN(DrAeleCir, TabAeleBaseProt, tabAelePVal)
                    Next
                End If

            End If

            Return True
        Catch ex As System.Exception

            ' The exception is logged and swallowed here, so callers learn of the failure only
            ' through the False return.
            Call LibError.CreateErrorGalravan(ex, "Ocorrência de restrição - " &
                                           "Carregando os dados principais dos cálculos - " & ex.Message,
                                           False, mVar_NameApplication, mVar_NameOwner,
                                           mVar_NameClass, "frmDimens0022", False, "", "suporte@empresa.example", Nothing)

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Runs the per-circuit calculation chain for every row of tabAeleCir in a fixed order.
    ''' Clearing results, null circuits, demand, protection, power factor, maximum quantity, section
    ''' criterion, defaults and installation method all come before the final section step. An
    ''' exception stops the loop at the failing row and is only logged; rows already processed keep
    ''' their results.
    ''' </summary>
    Private Sub CalculaSecaoGeral()

        Dim strCmd As String
        Dim tabAeleSMin As DataTable
        Dim dAdapter As OleDbDataAdapter

        Try

            strCmd = ""

            '*** Carrego as seções mínimas
            tabAeleSMin = New DataTable
            ' The minimum-section table is read once, ordered by SMINCOD, and handed unchanged to
            ' BuscaGravaSecao for every row.
            dAdapter = New OleDbDataAdapter("select * from AELESMIN order by SMINCOD", ConnApower)
            dAdapter.Fill(tabAeleSMin)

            ' Each step receives the same DataRow, so the ones run later see whatever the earlier
            ' ones stored in it.
            For Each DrAeleCir As DataRow In tabAeleCir.Rows

                ' Labels here belong to this instance (Me), unlike CarregaDados_FrmInicial, which
                ' goes through Frm_Dimens.
                lblInfoCompl.Text = "Inicializando resultados. Aguarde..."
                lblInfoCompl.Refresh()
                Me.Refresh()

                '*** Primeiramente zero os resultados para os próximos cálculos
                strCmd = ZeraResultados(DrAeleCir)

                lblInfoCompl.Text = "Gravando circuitos. Aguarde..."
                lblInfoCompl.Refresh()
                Me.Refresh()

                '*** Primeiramente grava os circuitos nulo para os próximos cálculos
                strCmd = strCmd & GravaCircuitoNulo(DrAeleCir)

                lblInfoCompl.Text = "Gravando demanda. Aguarde..."
                lblInfoCompl.Refresh()
                Me.Refresh()

                '*** Recupera a demanda para os próximos cálculos
                strCmd = strCmd & GravaDemanda(DrAeleCir)

                lblInfoCompl.Text = "Gravando fatores de proteção. Aguarde..."
                lblInfoCompl.Refresh()
                Me.Refresh()

                ' The same protection call the fallback path in CarregaDados_FrmInicial uses, so
                ' both paths fill protection factors the same way.
                strCmd = strCmd & GravaProtecaoFatorIN(DrAeleCir, TabAeleBaseProt, tabAelePVal)

                '*** Grava os dados de fatores de potência
                strCmd = strCmd & GravaFatorPot(DrAeleCir)

                lblInfoCompl.Text = "Calculando critérios. Aguarde..."
                lblInfoCompl.Refresh()
                Me.Refresh()

                '*** Grava a quantidade de circuitos máximos
                strCmd = strCmd & GravaQTMax(DrAeleCir)

                '*** Calcula e guarda as seções
                strCmd = strCmd & GravaCriterioSecao(DrAeleCir, "")

                lblInfoCompl.Text = "Gravando valores padrões. Aguarde..."
                lblInfoCompl.Refresh()
                Me.Refresh()

                '*** Adicionado para popular os valores padrões nos dados
                strCmd = strCmd & GravaValoresDefault(DrAeleCir)

                '*** Adicionado a faixa de valores, levando em consideração a seção
                '*** juntamente com a corrente do IN para correção da manobra
                strCmd = strCmd & GravaManeira(DrAeleCir, tabAeleMan)

                ' The final step chooses how the section is stored. A SOMA row with a nonzero
                ' CIRCALCONS goes to CalculaConcessionaria with the consumer table. Every other
                ' row, including a SOMA row whose CIRCALCONS is 0, goes to BuscaGravaSecao with
                ' the minimum sections.
                lblInfoCompl.Text = "Calculando concessionárias e gravando seções. Aguarde..."
                lblInfoCompl.Refresh()
                Me.Refresh()

                '*** Grava as seções definitivas para o SOMA
                If (DrAeleCir("CIRCOD") = "SOMA") And (DrAeleCir("CIRCALCONS") <> 0) Then
                    Call CalculaConcessionaria(DrAeleCir, tabAeleEsq, tabAelePVal, tabAeleCons)
                Else
                    Call BuscaGravaSecao(DrAeleCir, tabAeleBase, tabAeleEsq, tabAelePVal, tabAeleSMin)
                End If

            Next

        Catch ex As System.Exception
            Call LibError.CreateErrorGalravan(ex, "Ocorrência de restrição - " &
                                           "CalculaSecaoGeral - " & ex.Message,
                                           False, mVar_NameApplication, mVar_NameOwner,
                                           mVar_NameClass, "frmDimens0021", False, "", "suporte@empresa.example", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Has no effect besides always returning True.
    ''' </summary>
    Public Function SetSistemaPadrao()

        Return True

    End Function

    ''' <summary>
    ''' Builds a comma-separated, single-quoted list of the panel codes that TabAeleSoma groups
    ''' under CirQdc, ready for an IN clause. For example, rows QD1 and QD2 with CIRSOMA QG give
    ''' 'QD1','QD2'. Returns an empty string when the table is Nothing, has no rows, or has no
    ''' match.
    ''' </summary>
    Public Function ReturnaLista_QuadroAgrupado(CirQdc As String) As String

        Dim dvAeleSoma As DataView
        Dim strCirQdc As String

        If TabAeleSoma Is Nothing Then Return ""

        dvAeleSoma = New DataView(TabAeleSoma)
        strCirQdc = ""

        If TabAeleSoma.Rows.Count <= 0 Then Return ""

        dvAeleSoma.RowFilter = "CIRSOMA = '" & CirQdc & "'"

        For Each DtAeleSoma As DataRow In dvAeleSoma.ToTable.Rows

            ' The separator is added before each item after the first, so the list never starts
            ' with a comma.
            If strCirQdc <> "" Then
                strCirQdc = strCirQdc & ","
            End If

            If DtAeleSoma("CirQdc") <> "" Then
                strCirQdc += "'" & DtAeleSoma("CirQdc") & "'"
            End If
        Next

        Return strCirQdc

    End Function

    ''' <summary>
    ''' Totals the current panel's load into its SOMA row: W and VA power, demand and the FA/FB/FC
    ''' phase values of its own circuits, plus the SOMA rows of panels grouped into it. It then
    ''' derives the demand factor, writes everything to the row and to AeleCir, and refreshes the
    ''' grid. It returns False with SomAgrup set when the panel has no circuits of its own, and
    ''' False after logging any error.
    ''' </summary>
    Private Function Soma_Agrupados()

        Dim CircuitoSoma As String
        Dim DevAeleCir, DevAeleCir1 As DataView
        Dim DrAeleCirSoma As DataRow
        Dim indexCir As Integer
        Dim Comando As String
        Dim CmdAeleCir As OleDbCommand
        Dim PotWSom, PotVASom, DemSom, FASom, FBSom, FCSom, fdsom, fp, PotWSom1, PotVASom1, DemSom1, FASom1, FBSom1, FCSom1, fdsom1 As Double
        Dim strValor As String

        Try

            '*** Inicialização de valores zerados para as somas
            PotWSom = 0
            PotVASom = 0
            DemSom = 0
            FASom = 0
            FBSom = 0
            FCSom = 0
            PotWSom1 = 0
            PotVASom1 = 0
            DemSom1 = 0
            FASom1 = 0
            FBSom1 = 0
            FCSom1 = 0
            fdsom = 0

            fp = 0
            fdsom1 = 0
            strValor = ""

            '*** Monto a view para pegar os circuito que fazem parte do quadro agrupado
            DevAeleCir = New DataView(tabAeleCir)
            ' The SOMA row itself is filtered out, otherwise its previous total would be added
            ' into the new one.
            DevAeleCir.RowFilter = "CIRQDC = '" & DrAeleCir("CIRQDC").ToString & "' AND CIRCOD <>'SOMA'"
            DevAeleCir.Sort = "CIRQDC Asc, CIRCOD Asc"

            '****** Armazena todos os circuitos em lista para posterior gravação
            If DevAeleCir.ToTable.Rows.Count <= 0 Then

                ' SomAgrup is set even on this early exit, so the grouped step counts as done
                ' although nothing was summed.
                SomAgrup = True

                Return False

            End If

            ' Panels grouped into this one contribute only through their own SOMA rows, which
            ' already hold their totals.
            CircuitoSoma = ReturnaLista_QuadroAgrupado(DrAeleCir("CIRQDC").ToString)
            DevAeleCir1 = New DataView(tabAeleCir)

            If CircuitoSoma <> "" Then
                DevAeleCir1.RowFilter = "CirCod = 'SOMA' And CIRQDC in (" & CircuitoSoma & ")"

                For Each Dr As DataRow In DevAeleCir1.ToTable.Rows
                    PotWSom1 = PotWSom1 + Dr("CIRPOTW")
                    PotVASom1 = PotVASom1 + Dr("CIRPOTVA")
                    DemSom1 = DemSom1 + Dr("CIRDEM")
                    ' Phase values are added only when their text is numeric, so blank or null
                    ' phase cells count as zero.
                    If IsNumeric(Dr("CIRFA").ToString) Then FASom1 = FASom1 + Dr("CIRFA")
                    If IsNumeric(Dr("CIRFB").ToString) Then FBSom1 = FBSom1 + Dr("CIRFB")
                    If IsNumeric(Dr("CIRFC").ToString) Then FCSom1 = FCSom1 + Dr("CIRFC")
                Next
            End If

            If DevAeleCir.ToTable.Rows.Count > 0 Then
                For Each Dr As DataRow In DevAeleCir.ToTable.Rows
                    PotWSom = PotWSom + Dr("CIRPOTW")
                    PotVASom = PotVASom + Dr("CIRPOTVA")
                    DemSom = DemSom + Dr("CIRDEM")
                    If IsNumeric(Dr("CIRFA").ToString) Then FASom = FASom + Dr("CIRFA")
                    If IsNumeric(Dr("CIRFB").ToString) Then FBSom = FBSom + Dr("CIRFB")
                    If IsNumeric(Dr("CIRFC").ToString) Then FCSom = FCSom + Dr("CIRFC")
                Next
            End If

            ' Takes the first SOMA row of the panel; if none exists, indexing (0) throws, and the
            ' Catch logs it and returns False.
            DrAeleCirSoma = tabAeleCir.Select("CIRQDC = '" & DrAeleCir("CIRQDC").ToString & "' AND CIRCOD ='SOMA'")(0)
            DrAeleCirSoma.BeginEdit()
            DrAeleCirSoma("CIRPOTW") = PotWSom + PotWSom1
            DrAeleCirSoma("CIRPOTVA") = PotVASom + PotVASom1
            DrAeleCirSoma("CIRDEM") = DemSom + DemSom1
            DrAeleCirSoma("CIRFA") = FASom + FASom1
            DrAeleCirSoma("CIRFB") = FBSom + FBSom1
            DrAeleCirSoma("CIRFC") = FCSom + FCSom1

            ' fp here holds total VA, not a power factor. The demand factor is total demand over
            ' total VA, fixed to three decimals through Format and then rounded to two: 8456 /
            ' 10000 gives "0.846", then 0.85.
            fp = PotVASom + PotVASom1
            fdsom = DemSom + DemSom1
            fdsom1 = Format(fdsom / fp, "0.000")
            fdsom1 = Math.Round(fdsom1, 2)

            DrAeleCirSoma("CIRFD") = fdsom1

            '*** Grava o value no comando
            CmdAeleCir = New OleDbCommand
            indexCir = 0

            ' OleDb binds ? placeholders by position, so the AddWithValue calls must follow the
            ' order of the placeholders; the parameter names are not used for binding.
            Comando = "Update AeleCir Set CIRPOTW = ?, CIRPOTVA = ?, CIRFA = ?, CIRFB = ?, CIRFC = ?"
            CmdAeleCir.Parameters.AddWithValue("@CIRPOTW", PotWSom + PotWSom1)
            CmdAeleCir.Parameters.AddWithValue("@CIRPOTVA", PotVASom + PotVASom1)
            CmdAeleCir.Parameters.AddWithValue("@CIRFA", FASom + FASom1)
            CmdAeleCir.Parameters.AddWithValue("@CIRFB", FBSom + FBSom1)
            CmdAeleCir.Parameters.AddWithValue("@CIRFC", FCSom + FCSom1)

            strValor = fdsom1

            ' When the factor rounds to exactly 1, CIRDEM is set to total VA instead of total
            ' demand. For example, 9960 / 10000 gives 0.996 and rounds to 1.00, so 10000 is
            ' stored. The in-memory row and the update get the same value.
            If strValor = 1 Then
                DrAeleCirSoma("CIRDEM") = PotVASom + PotVASom1
                Comando = Comando & ", CIRDEM = ?"
                CmdAeleCir.Parameters.AddWithValue("@CIRDEM", PotVASom + PotVASom1)
            Else
                Comando = Comando & ", CIRDEM = ?"
                CmdAeleCir.Parameters.AddWithValue("@CIRDEM", DemSom + DemSom1)
            End If

            ' The row is matched by Id_Tactual, the panel code and the literal SOMA code; the
            ' literal needs no parameter, so the positional order stays intact.
            Comando = Comando & " Where Id = ? And CirQdc = ?"
            CmdAeleCir.Parameters.AddWithValue("@Id", Id_Tactual)
            CmdAeleCir.Parameters.AddWithValue("@CirQdc", DrAeleCir("CirQdc").ToString)
            Comando = Comando & " And CirCod = 'SOMA'"
            ' The in-memory edit is committed before the database update runs, so if
            ' ExecuteNonQuery throws, the row in tabAeleCir already holds the new totals.
            DrAeleCirSoma.EndEdit()

            With CmdAeleCir
                .CommandType = CommandType.Text
                .CommandText = Comando
                .Connection = ConnApower
                indexCir = .ExecuteNonQuery
            End With

            SomAgrup = True

            Call Atualiza_GridGeral()

            Return True

        Catch ex As System.Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações " &
                                           "dos agrupamentos de quadros - " & ex.Message,
                                           False, mVar_NameApplication, mVar_NameOwner,
                                           mVar_NameClass, "frmDimens0012", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sets the SOMA row of the current panel to demand ("D") when chkDem is checked, otherwise to
    ''' "C", and resets CIRCALCONS to 0. It then recomputes that row's section and refreshes the
    ''' grid. With CIRCALCONS at 0, a later CalculaSecaoGeral sends this SOMA row to
    ''' BuscaGravaSecao, not CalculaConcessionaria. The change is made only to the DataRow here.
    ''' </summary>
    Private Sub chkDem_Click()

        Dim Circuito As String
        Dim QuadroSoma As String
        Dim DevAeleCir As DataView
        Dim DrAeleCirSoma As DataRow

        Try

            ' The view only tests whether the SOMA row exists; Select repeats the same filter to
            ' get the row for editing.
            DevAeleCir = New DataView(tabAeleCir)
            DevAeleCir.RowFilter = "CIRQDC = '" & DrAeleCir("CIRQDC").ToString & "' And CirCod = 'SOMA'"
            DevAeleCir.Sort = "CIRQDC Asc, CIRCOD Asc"

            QuadroSoma = DrAeleCir("CIRQDC")
            Circuito = DrAeleCir("CIRCOD")

            If DevAeleCir.ToTable.Rows.Count > 0 Then
                DrAeleCirSoma = tabAeleCir.Select("CIRQDC = '" & DrAeleCir("CIRQDC").ToString & "' And CirCod = 'SOMA'")(0)
                DrAeleCirSoma.BeginEdit()
                If chkDem.Checked Then
                    DrAeleCirSoma("CIRCONSDEC") = "D"
                    DrAeleCirSoma("CIRCALCONS") = 0
                Else
                    DrAeleCirSoma("CIRCONSDEC") = "C"
                    DrAeleCirSoma("CIRCALCONS") = 0
                End If
                DrAeleCirSoma.EndEdit()

                ' tabAeleSMin here cannot be the local table of CalculaSecaoGeral, so it refers to
                ' the minimum-section table held outside that method.
                Call BuscaGravaSecao(DrAeleCirSoma, tabAeleBase, tabAeleEsq, tabAelePVal, tabAeleSMin)

            End If

            '*** Chamo a rotia que irá pegar todo o grid e irá atualizar todos os valores
            Call Atualiza_GridGeral()

        Catch ex As System.Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao atualizar as informações " &
                                           "de demanda e seleção de dados - " & ex.Message,
                                           False, mVar_NameApplication, mVar_NameOwner,
                                           mVar_NameClass, "frmDimens008", False, "", "suporte@empresa.example", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads TabSoma1 for the current panel and refills the grid. The query returns the panel's
    ''' own rows, the SOMA rows of panels grouped into it, and those SOMA rows again grouped with
    ''' CIRPOTW summed. Both branches build the same query text. The only difference is that
    ''' Calcula_QuadroUnico runs first when no panel is grouped into this one. Returns False after
    ''' logging on any error.
    ''' </summary>
    Private Function Atualiza_GridGeral()

        Dim SomaQuadrosCirAgr As Boolean
        Dim strQuadro As String

        Try

            strQuadro = ""
            SomaQuadrosCirAgr = False

            ' A panel counts as a grouping panel when some TabAeleSoma row names it in CIRSOMA.
            If TabAeleSoma.Select("CIRSOMA = '" & DrAeleCir("CIRQDC").ToString & "'").Length > 0 Then
                SomaQuadrosCirAgr = True
            End If

            If SomaQuadrosCirAgr = False Then

                '*** Calculo somente o quadro único
                Call Calcula_QuadroUnico(DrAeleCir("CIRQDC").ToString)

                '*** Monto o select para filtrar somente com os que são projetos
                '*** Montei essas duas rotinas do select, pois quando pega-se somente o SOMA, o programa
                '*** não considera todos os dados, apenas os parâmetros que foram feitos a atualização,
                '*** então, para trazer todos os dados é necessário montar o array então para a recuperação dos mesmos
                strQuadro = "SELECT * FROM QryAELECIR WHERE CIRQDC = ?" &
                            " UNION SELECT * FROM QryAELECIR WHERE CIRQDC IN " &
                            "(SELECT CIRQDC FROM QryAELESOMA WHERE CIRSOMA = ?" &
                            ") AND CIRCOD = 'SOMA' UNION SELECT ID, CIRQDC, CIRCOD, CIRDESC, SUM(CIRPOTW), CIRPOTVA, " &
                            "CirFP, CIRFD, CirDem, CIRTEN, CirNFa, CirFas,CirNNe, CirNeu, CirNTe, CirTer, CirProt, " &
                            "CIRFA, CIRFB, CIRFC,CIRCOND, CIRESQ, CIRNCIR, CirMan, CIRIP, CIRF1, CIRF2, CIRF3," &
                            "CIRORDBF, CirEsqTipo, CirInter, CirLen, CirQTMax, CIRSCRIT, CIRCTESP, CIRESPAC, " &
                            "CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD," &
                            "CIRNCIRPAR, CIRTIPO, CIRNXFAS, CIRNXNEU, CIRNXTER, CirFCorIN, CirCritQT, CirCritPS," &
                            "CirCritCC, CirCritCI, CIRSOCC, CIRLOCC, CIRIKOCC, CirValCC, CirManCod, CIRCALCONS," &
                            "CirConsDec, CIRNCARGAS, CirManCD,CIRMANREF,CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, " &
                            "CirEsqAter, CirHar, CIRDPKEY, CIRDR, CIRDPS FROM QryAELECIR" &
                            " WHERE CIRQDC in (SELECT CIRQDC FROM QryAELESOMA WHERE CIRSOMA = ?" &
                            ") AND CIRCOD = 'SOMA' GROUP BY ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW, CIRPOTVA, " &
                            "CirFP, CIRFD, CirDem, CIRTEN, CirNFa, CirFas,CirNNe, CirNeu, CirNTe, CirTer, CirProt, " &
                            "CIRFA, CIRFB, CIRFC,CIRCOND, CIRESQ, CIRNCIR, CirMan, CIRIP, CIRF1, CIRF2, CIRF3," &
                            "CIRORDBF, CirEsqTipo, CirInter, CirLen, CirQTMax, CIRSCRIT, CIRCTESP, CIRESPAC, " &
                            "CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD," &
                            "CIRNCIRPAR, CIRTIPO, CIRNXFAS, CIRNXNEU, CIRNXTER, CirFCorIN, CirCritQT, CirCritPS," &
                            "CirCritCC, CirCritCI, CIRSOCC, CIRLOCC, CIRIKOCC, CirValCC, CirManCod, CIRCALCONS," &
                            "CirConsDec, CIRNCARGAS, CirManCD,CIRMANREF, CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, " &
                            "CirEsqAter, CirHar, CIRDPKEY, CIRDR, CIRDPS ORDER BY CIRCOD, CIRPOTW"

            Else

                '*** Monto o select para filtrar somente com os que são projetos
                strQuadro = "SELECT * FROM QryAELECIR WHERE CIRQDC = ?" &
                            " UNION SELECT * FROM QryAELECIR WHERE CIRQDC IN " &
                            "(SELECT CIRQDC FROM QryAELESOMA WHERE CIRSOMA = ?" &
                            ") AND CIRCOD = 'SOMA' UNION SELECT ID, CIRQDC, CIRCOD, CIRDESC, SUM(CIRPOTW), CIRPOTVA, " &
                            "CirFP, CIRFD, CirDem, CIRTEN, CirNFa, CirFas,CirNNe, CirNeu, CirNTe, CirTer, CirProt, " &
                            "CIRFA, CIRFB, CIRFC,CIRCOND, CIRESQ, CIRNCIR, CirMan, CIRIP, CIRF1, CIRF2, CIRF3," &
                            "CIRORDBF, CirEsqTipo, CirInter, CirLen, CirQTMax, CIRSCRIT, CIRCTESP, CIRESPAC, " &
                            "CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD," &
                            "CIRNCIRPAR, CIRTIPO, CIRNXFAS, CIRNXNEU, CIRNXTER, CirFCorIN, CirCritQT, CirCritPS," &
                            "CirCritCC, CirCritCI, CIRSOCC, CIRLOCC, CIRIKOCC, CirValCC, CirManCod, CIRCALCONS," &
                            "CirConsDec, CIRNCARGAS, CirManCD,CIRMANREF,CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, " &
                            "CirEsqAter, CirHar, CIRDPKEY, CIRDR, CIRDPS FROM QryAELECIR" &
                            " WHERE CIRQDC in (SELECT CIRQDC FROM QryAELESOMA WHERE CIRSOMA = ?" &
                            ") AND CIRCOD = 'SOMA' GROUP BY ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW, CIRPOTVA, " &
                            "CirFP, CIRFD, CirDem, CIRTEN, CirNFa, CirFas,CirNNe, CirNeu, CirNTe, CirTer, CirProt, " &
                            "CIRFA, CIRFB, CIRFC,CIRCOND, CIRESQ, CIRNCIR, CirMan, CIRIP, CIRF1, CIRF2, CIRF3," &
                            "CIRORDBF, CirEsqTipo, CirInter, CirLen, CirQTMax, CIRSCRIT, CIRCTESP, CIRESPAC, " &
                            "CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD," &
                            "CIRNCIRPAR, CIRTIPO, CIRNXFAS, CIRNXNEU, CIRNXTER, CirFCorIN, CirCritQT, CirCritPS," &
                            "CirCritCC, CirCritCI, CIRSOCC, CIRLOCC, CIRIKOCC, CirValCC, CirManCod, CIRCALCONS," &
                            "CirConsDec, CIRNCARGAS, CirManCD,CIRMANREF, CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, " &
                            "CirEsqAter, CirHar, CIRDPKEY, CIRDR, CIRDPS ORDER BY CIRCOD, CIRPOTW"

            End If

            ' A fresh table replaces TabSoma1 on every call, so rows from the previously shown
            ' panel never carry over.
            TabSoma1 = Nothing

            TabSoma1 = New DataTable
            Dim DatAdpAeleSom As New OleDbDataAdapter(strQuadro, ConnApower)
            ' The three placeholders are filled positionally. The first is the panel filter of the
            ' first SELECT, and the next two are the CIRSOMA filters of the two subqueries.
            DatAdpAeleSom.SelectCommand.Parameters.AddWithValue("@CIRQDC", DrAeleCir("CIRQDC").ToString & " ")
            DatAdpAeleSom.SelectCommand.Parameters.AddWithValue("@CIRSOMA1", DrAeleCir("CIRQDC").ToString)
            DatAdpAeleSom.SelectCommand.Parameters.AddWithValue("@CIRSOMA2", DrAeleCir("CIRQDC").ToString)
            DatAdpAeleSom.Fill(TabSoma1)

            Call FillGridDimens()

            ' After the refill, only the dimensioning grid stays visible; the panel and
            ' composition grids are hidden.
            tdgQuadros.Visible = False
            tdgComp.Visible = False

            Return True

        Catch ex As System.Exception

            Call LibError.CreateErrorGalravan(ex, "Restrição na atualização dos dados para a visualização em tela - " & ex.Message,
                                           False, mVar_NameApplication, mVar_NameOwner,
                                           mVar_NameClass, "frmDimens009", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Chooses the current row DrAeleCir from the panel code stored under DIMENSIONAMENTO/QUADRO in
    ''' projeto.cfg. If that code is empty or not found in tabAeleCir, it falls back to the first
    ''' row. When the table is empty, DrAeleCir is left as it was. The methods above read DrAeleCir,
    ''' so it has to be set before they run.
    ''' </summary>
    Private Sub VerificaQuadro()

        Dim strQDC As String
        Dim Cond As String

        Try
            strQDC = Galravan_GetCfg("DIMENSIONAMENTO", "QUADRO", Diretorio & "projeto.cfg")
            If strQDC <> "" Then
                Cond = "CIRQDC = '" & strQDC & "'"
                ' Select is run once to test for a match and again to take the first matching row.
                If tabAeleCir.Select(Cond).Length > 0 Then
                    DrAeleCir = tabAeleCir.Select(Cond)(0)
                Else
                    If tabAeleCir.Rows.Count > 0 Then
                        DrAeleCir = tabAeleCir.Rows(0)
                    End If
                End If
            Else
                If tabAeleCir.Rows.Count > 0 Then
                    DrAeleCir = tabAeleCir.Rows(0)
                End If
            End If
        Catch ex As System.Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carrega as informações " &
                                           "de verificação de quadros - " & ex.Message,
                                           False, mVar_NameApplication, mVar_NameOwner,
                                           mVar_NameClass, "frmDimens001", False, "", "suporte@empresa.example", Nothing)
        End Try

    End Sub

End Class
