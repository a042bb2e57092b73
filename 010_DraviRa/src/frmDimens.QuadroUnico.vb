' Part of the frmDimens form: it recalculates a board's (CIRQDC) summed values and sets the form's
' controls when the current circuit row, DrAeleCir, changes. tabAeleCir_Reposition builds views
' over ModFramework.tabAeleCir for the current board (tabAeleCir2, tabAeleCir3) and for the boards
' grouped under it (tabAeleCir4, tabAeleCir5). Calcula_QuadroUnico reads tabAeleCir2 and
' tabAeleCir4, so its result depends on those views having been built for the same board. It
' writes power, demand and phase sums into SOMA rows of tabAeleCir, Inicializa reloads
' ModFramework.TabSoma1 from the database, and VerificaQtdFases writes phase counts into both
' tables. ModFramework.Repos is shared: VerificaConcessionaria and VerificaOrdemFase clear it
' while they set controls, and SelectData_Qdc and tabAeleCir_Reposition do their work only while
' it is set.
Imports Galravan.Library
Imports Galravan.Library.Component
Imports System.Windows.Forms.DataVisualization.Charting
Imports Galravan.Library.Relato
Imports Galravan.CadSolution.Table
Imports System.Data.OleDb

Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

#Region "Classes do Próprio objeto - Refere-se ao dados de Conexão da própria Classe"

#End Region

    ''' <summary>
    ''' Counts, for each non-SOMA circuit of the board in TabSoma1, how many of CIRFA, CIRFB and
    ''' CIRFC hold numbers, and stores that count (0 to 3) in CIRNFA of the matching row in both
    ''' TabSoma1 and tabAeleCir. Returns False for an empty code, when no circuit matches, or on any
    ''' error.
    ''' </summary>
    Private Function VerificaQtdFases(ByVal CirQdc As String) As Boolean
        Dim QtdFases As Object
        Dim dvSoma As DataView
        Dim drEdit As DataRow
        Try
            If CirQdc = "" Then
                Return False
            End If
            QtdFases = 0
            dvSoma = New DataView(ModFramework.TabSoma1)
            With dvSoma
                .RowFilter = "CIRQDC ='" & CirQdc & "' AND CIRCOD <> 'SOMA'"
            End With
            ' With no circuits there is nothing to write, and the caller gets False rather than
            ' True.
            If dvSoma.ToTable().Rows.Count <= 0 Then
                Return False
            End If
            For Each drCir As DataRow In dvSoma.ToTable().Rows
                ' The count restarts for each circuit. For example, CIRFA "10", CIRFB empty and
                ' CIRFC "5" give 2.
                QtdFases = 0
                If IsNumeric(drCir("CIRFA").ToString()) Then QtdFases += 1
                If IsNumeric(drCir("CIRFB").ToString()) Then QtdFases += 1
                If IsNumeric(drCir("CIRFC").ToString()) Then QtdFases += 1

                ' Select(...)(0) requires a matching row in each table. If tabAeleCir lacks one,
                ' the exception is caught and False is returned, and rows already written in
                ' earlier passes keep their new counts.
                drEdit = ModFramework.TabSoma1.Select("CIRQDC ='" & CirQdc & "' And CIRCOD = '" & drCir("CIRCOD") & "'")(0)
                drEdit.BeginEdit()
                drEdit("CIRNFA") = QtdFases
                drEdit.EndEdit()

                drEdit = ModFramework.tabAeleCir.Select("CIRQDC ='" & CirQdc & "' And CIRCOD = '" & drCir("CIRCOD") & "'")(0)
                drEdit.BeginEdit()
                drEdit("CIRNFA") = QtdFases
                drEdit.EndEdit()
            Next
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular a verificação de fases - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Recomputes the current board's sums first, then replaces ModFramework.TabSoma1 with a fresh
    ''' database read of that board's circuits plus the SOMA rows of the boards grouped under it.
    ''' </summary>
    Private Function Inicializa() As Boolean
        Dim daSoma As OleDbDataAdapter
        Dim Sql As String
        Try
            Calcula_QuadroUnico(DrAeleCir("CIRQDC").ToString())

            ' Three parts joined by UNION: the board's own circuits, the SOMA rows of boards
            ' listed in QryAELESOMA with CIRSOMA equal to this board, and the same SOMA rows again
            ' through an explicit column list with GROUP BY. UNION drops duplicate rows, and the
            ' result is ordered by circuit code, then power.
            Sql = "SELECT * FROM QryAELECIR WHERE CIRQDC = ?" & _
                " UNION SELECT * FROM QryAELECIR WHERE CIRQDC in (SELECT CIRQDC FROM QryAELESOMA WHERE CIRSOMA = ?)" & _
                " AND CIRCOD = 'SOMA' UNION SELECT ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW, CIRPOTVA, CirFP, CIRFD, CirDem, CIRTEN, CirNFa, CirFas,CirNNe, CirNeu, CirNTe, CirTer, CirProt, CIRFA, CIRFB, CIRFC,CIRCOND, CIRESQ, CIRNCIR, CirMan, CIRIP, CIRF1, CIRF2, CIRF3,CIRORDBF, CirEsqTipo, CirInter, CirLen, CirQTMax, CIRSCRIT, CIRCTESP, CIRESPAC, CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD,CIRNCIRPAR, CIRTIPO, CIRNXFAS, CIRNXNEU, CIRNXTER, CirFCorIN, CirCritQT, CirCritPS,CirCritCC, CirCritCI, CIRSOCC, CIRLOCC, CIRIKOCC, CirValCC, CirManCod, CIRCALCONS,CirConsDec, CIRNCARGAS, CirManCD,CIRMANREF,CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, CirEsqAter, CirHar, CIRDPKEY, CIRDR, CIRDPS FROM QryAELECIR WHERE CIRQDC in (SELECT CIRQDC FROM QryAELESOMA WHERE CIRSOMA = ?)" & _
                " AND CIRCOD = 'SOMA' GROUP BY ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW, CIRPOTVA, CirFP, CIRFD, CirDem, CIRTEN, CirNFa, CirFas,CirNNe, CirNeu, CirNTe, CirTer, CirProt, CIRFA, CIRFB, CIRFC,CIRCOND, CIRESQ, CIRNCIR, CirMan, CIRIP, CIRF1, CIRF2, CIRF3,CIRORDBF, CirEsqTipo, CirInter, CirLen, CirQTMax, CIRSCRIT, CIRCTESP, CIRESPAC, CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD,CIRNCIRPAR, CIRTIPO, CIRNXFAS, CIRNXNEU, CIRNXTER, CirFCorIN, CirCritQT, CirCritPS,CirCritCC, CirCritCI, CIRSOCC, CIRLOCC, CIRIKOCC, CirValCC, CirManCod, CIRCALCONS,CirConsDec, CIRNCARGAS, CirManCD,CIRMANREF, CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, CirEsqAter, CirHar, CIRDPKEY, CIRDR, CIRDPS ORDER BY CIRCOD, CIRPOTW"

            ' A new DataTable is assigned, so any code holding the old TabSoma1 object keeps the
            ' old rows.
            ModFramework.TabSoma1 = Nothing
            ModFramework.TabSoma1 = New DataTable()
            daSoma = New OleDbDataAdapter(Sql, Component_Library.ConnApower)
            ' OleDb binds "?" markers by position, so these three values must stay in the order of
            ' the markers in Sql. The first value has a space appended to the board code; the
            ' other two do not.
            daSoma.SelectCommand.Parameters.AddWithValue("?", DrAeleCir("CIRQDC").ToString() & " ")
            daSoma.SelectCommand.Parameters.AddWithValue("?", DrAeleCir("CIRQDC").ToString())
            daSoma.SelectCommand.Parameters.AddWithValue("?", DrAeleCir("CIRQDC").ToString())
            daSoma.Fill(ModFramework.TabSoma1)

            tdgQuadros.Visible = False
            tdgComp.Visible = False
            tdgQuadros.Visible = False
            tdgComp.Visible = False
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição de erro na inicialização dos cálculos de dimensionamento - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDimens006", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sums power in W and VA, demand, and the numeric phase values of non-SOMA circuits,
    ''' multiplies them by the CIRREP factor from TabAeleSoma, and stores the products in the
    ''' matching SOMA row of tabAeleCir. SomaFinal then runs whether or not anything was summed.
    ''' Returns True, or False after any error.
    ''' </summary>
    Private Function Calcula_QuadroUnico(ByVal CirQdc As String) As Object
        Dim SomaPotW As Double = 0
        Dim SomaPotVA As Double = 0
        Dim SomaDem As Double = 0
        Dim SomaFA As Double = 0
        Dim SomaFB As Double = 0
        Dim SomaFC As Double = 0
        Dim Rep As Object
        Dim dvSoma As DataView
        Dim ListaQdc As String
        Dim dvCir As DataView
        Dim dvQuadro As DataView
        Dim drSomaQdc As DataRow
        Dim dvCirSoma As DataView
        Try
            ListaQdc = ""
            dvSoma = New DataView(TabAeleSoma)
            If TabAeleSoma.Rows.Count > 0 Then
                dvSoma.RowFilter = "CirSoma = '" & DrAeleCir("CirQdc").ToString() & "' And CirCod <> 'SOMA'"
                ' The list takes its codes from every row of TabAeleSoma; the filter set on dvSoma
                ' does not limit it. A comma is added before each row is checked, so rows with an
                ' empty code still add a separator.
                For Each drSoma As DataRow In TabAeleSoma.Rows
                    If ListaQdc <> "" Then ListaQdc &= ","
                    If drSoma("CirQdc").ToString() <> "" Then ListaQdc = ListaQdc & "'" & drSoma("CirQdc").ToString() & "'"
                Next

                dvCir = New DataView(ModFramework.tabAeleCir)
                dvCir.RowFilter = "CIRQDC IN (" & ListaQdc & ")"

                RsSoma5 = Nothing
                RsSoma5 = New DataView(ModFramework.tabAeleCir)
                RsSoma5.RowFilter = "CIRQDC IN (" & ListaQdc & ")"

                ' Summing only happens when the current board's view has exactly one row and the
                ' grouped-board view has at least one. Both views come from tabAeleCir_Reposition.
                If tabAeleCir2.ToTable().Rows.Count = 1 Then
                    If tabAeleCir4.ToTable().Rows.Count >= 1 Then
                        For Each drCir4 As DataRow In tabAeleCir4.ToTable().Rows
                            dvQuadro = New DataView(TabAeleSoma)
                            ' Picks the TabAeleSoma rows whose CIRSOMA is this board and whose
                            ' CIRQDC is the text SOMA. The inner work is repeated once for each
                            ' row of tabAeleCir4.
                            dvQuadro.RowFilter = "CIRSOMA = '" & CirQdc & "' AND CIRQDC ='SOMA'"
                            For Each drQuadro As DataRow In dvQuadro.ToTable().Rows
                                ' Rep holds a string. The multiplications below convert it at run
                                ' time, so a non-numeric CIRREP raises an error and ends the
                                ' calculation in the Catch.
                                Rep = drQuadro("CIRREP").ToString()
                                ' Totals restart for each grouped row, so one row's sums never
                                ' carry into the next.
                                SomaPotW = 0 : SomaPotVA = 0 : SomaDem = 0 : SomaFA = 0 : SomaFB = 0 : SomaFC = 0
                                If RsSoma5.ToTable().Rows.Count > 0 Then
                                    dvCirSoma = New DataView(ModFramework.tabAeleCir)
                                    dvCirSoma.RowFilter = "CIRQDC = '" & drQuadro("CIRQDC").ToString() & "' AND CIRCOD <> 'SOMA'"
                                    For Each drCir As DataRow In dvCirSoma.ToTable().Rows
                                        ' Power and demand are added without a numeric check, so
                                        ' an empty or DBNull value here raises an error. Phase
                                        ' values are skipped when not numeric.
                                        SomaPotW += drCir("CIRPOTW")
                                        SomaPotVA += drCir("CIRPOTVA")
                                        SomaDem += drCir("CIRDEM")
                                        If IsNumeric(drCir("CIRFA").ToString()) Then SomaFA += drCir("CIRFA")
                                        If IsNumeric(drCir("CIRFB").ToString()) Then SomaFB += drCir("CIRFB")
                                        If IsNumeric(drCir("CIRFC").ToString()) Then SomaFC += drCir("CIRFC")
                                    Next
                                End If
                                ' Worked example: circuits of 1000 W and 500 W with Rep "2" store
                                ' 3000 in CIRPOTW. A missing SOMA row makes (0) raise an error.
                                drSomaQdc = ModFramework.tabAeleCir.Select("CIRQDC = '" & drQuadro("CIRQDC").ToString() & "' AND CIRCOD = 'SOMA'")(0)
                                drSomaQdc.BeginEdit()
                                drSomaQdc("CIRPOTW") = SomaPotW * Rep
                                drSomaQdc("CIRPOTVA") = SomaPotVA * Rep
                                drSomaQdc("CIRDEM") = SomaDem * Rep
                                drSomaQdc("CIRFA") = SomaFA * Rep
                                drSomaQdc("CIRFB") = SomaFB * Rep
                                drSomaQdc("CIRFC") = SomaFC * Rep
                                drSomaQdc.EndEdit()
                            Next
                        Next
                    End If
                End If
            End If
            SomaFinal()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações do Quadro unico - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDimens002", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves DrAeleCir to the first row of the given board, and of the given circuit code when one
    ''' is passed, then recalculates. The grid, the ChkDemTodos box and the phase counts are
    ''' refreshed even when Repos is clear.
    ''' </summary>
    Public Function SelectData_Qdc(ByVal CirQdc As String, ByVal CirCod As String) As Object
        Dim Filtro As String
        Try
            If ModFramework.Repos Then
                Filtro = "CIRQDC = '" & CirQdc & "'"
                If CirCod <> "" Then Filtro = Filtro & " And CirCod = '" & CirCod & "'"
                ' With no matching row, DrAeleCir keeps its previous row, and the rest of the
                ' method works on that row.
                If ModFramework.tabAeleCir.Select(Filtro).Length > 0 Then DrAeleCir = ModFramework.tabAeleCir.Select(Filtro)(0)
                Calcula_QuadroUnico(CirQdc)
                Soma_Agrupados()
            End If
            Atualiza_GridGeral()
            ' ChkDemTodos is checked only for the exact value "D"; an empty or any other value
            ' clears it.
            If DrAeleCir("CIRCONSDEC").ToString() = "D" Then
                ChkDemTodos.Checked = True
            Else
                ChkDemTodos.Checked = False
            End If
            ' The False result of VerificaQtdFases does not change this method's return value.
            VerificaQtdFases(CirQdc)
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do quadro selecionado - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDimens0011", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the views that describe the current board and its grouped boards, then enables or
    ''' disables the drawing, section and phase controls and refreshes the supplier settings. Does
    ''' nothing while Repos is clear.
    ''' </summary>
    Private Sub tabAeleCir_Reposition()
        Dim dvSoma As DataView
        Dim ListaQdc As String
        Try
            If ModFramework.Repos Then
                ' VerificaOrdemFase clears Repos and sets it again before returning, so the check
                ' above still holds for the rest of this block.
                VerificaOrdemFase()

                tabAeleCir3 = Nothing
                tabAeleCir3 = New DataView(ModFramework.tabAeleCir)
                tabAeleCir3.RowFilter = "CIRQDC = '" & DrAeleCir("CIRQDC").ToString() & "'"
                ' tabAeleCir3 lists the board's circuits by scheme type descending, then apparent
                ' power descending; tabAeleCir2 lists them by circuit code.
                tabAeleCir3.Sort = "CIRQDC ASC, CIRESQTIPO DESC, CIRPOTVA DESC"

                tabAeleCir2 = Nothing
                tabAeleCir2 = New DataView(ModFramework.tabAeleCir)
                tabAeleCir2.RowFilter = "CIRQDC = '" & DrAeleCir("CIRQDC").ToString() & "'"
                tabAeleCir2.Sort = "CIRQDC Asc, CIRCOD Asc"

                ListaQdc = ""
                dvSoma = New DataView(TabAeleSoma)
                ' When TabAeleSoma is empty, tabAeleCir4 and tabAeleCir5 are not rebuilt and keep
                ' the board they were last built for.
                If TabAeleSoma.Rows.Count > 0 Then
                    With dvSoma
                        .RowFilter = "CirSoma = '" & DrAeleCir("CirQdc").ToString() & "' And CirCod = '" & "SOMA".ToString() & "'"
                    End With
                    ' Builds a quoted, comma-separated list for the IN filters. For example,
                    ' grouped boards Q1 and Q2 give 'Q1','Q2'. Codes that are blank after trimming
                    ' are not added.
                    For Each drSoma As DataRow In dvSoma.ToTable().Rows
                        If ListaQdc <> "" Then ListaQdc &= ","
                        If drSoma("CirQdc").ToString().Trim() <> "" Then ListaQdc = ListaQdc & "'" & drSoma("CirQdc").ToString() & "'"
                    Next
                    ' A board with no grouped sub-board gets the empty code, which no board has, so
                    ' the IN filters below stay valid and match nothing.
                    If ListaQdc = "" Then ListaQdc = "''"

                    tabAeleCir4 = Nothing
                    tabAeleCir4 = New DataView(ModFramework.tabAeleCir)
                    tabAeleCir4.RowFilter = "CirQdc In (" & ListaQdc & ")"

                    tabAeleCir5 = Nothing
                    tabAeleCir5 = New DataView(ModFramework.tabAeleCir)
                    tabAeleCir5.RowFilter = "CirQdc In (" & ListaQdc & ")"

                    If tabAeleCir4.ToTable().Rows.Count > 0 Then
                        tdgQuadros.Visible = False
                    Else
                        tdgQuadros.Visible = False
                    End If
                End If

                ' The drawing and phase controls are usable only when the board has circuits. The
                ' section button also requires mbCalcSecao.
                If tabAeleCir2.ToTable().Rows.Count > 0 Then
                    cmdDesenhar.Enabled = True
                    If mbCalcSecao Then cmdSecao.Enabled = True
                    cmbFase.Enabled = True
                    ' PosicionaDispositivo runs only when ModFramework.gbCalcSecao_Class is false.
                    If Not ModFramework.gbCalcSecao_Class Then PosicionaDispositivo()
                Else
                    cmdDesenhar.Enabled = False
                    cmdSecao.Enabled = False
                    cmbFase.Enabled = False
                End If
                VerificaConcessionaria()
            End If
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao validar a reposição de dados no formulário - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDimens007", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the board's SOMA row from tabAeleCir2 and sets the supplier panel, the demand check
    ''' box, the criterion combo and the protection selection from CIRCALCONS, CIRCONSDEC and
    ''' CIRINTER. Nothing changes if the board has no SOMA row.
    ''' </summary>
    Private Sub VerificaConcessionaria()
        Dim CalCons As Integer
        Dim ConsDec As String
        Dim Filtro As String
        Dim drSoma As DataRow
        Try
            If tabAeleCir2.ToTable().Rows.Count > 0 Then
                Filtro = "CIRCOD = 'SOMA'"
                If tabAeleCir2.ToTable().Select(Filtro).Length > 0 Then
                    drSoma = tabAeleCir2.ToTable().Select(Filtro)(0)

                    If drSoma("CIRCALCONS").ToString() <> "" Then
                        ' CInt raises an error for non-numeric text, which ends the method before
                        ' any control is changed. An empty value counts as 0.
                        CalCons = CInt(drSoma("CIRCALCONS").ToString())
                    Else
                        CalCons = 0
                    End If

                    If drSoma("CIRCONSDEC").ToString() <> "" Then
                        ConsDec = drSoma("CIRCONSDEC").ToString()
                    Else
                        ConsDec = CStr(0)
                    End If

                    ' Repos is cleared while the controls below are set and restored afterwards,
                    ' so SelectData_Qdc and tabAeleCir_Reposition skip their work during these
                    ' changes.
                    ModFramework.Repos = False
                    ' A non-zero CIRCALCONS shows and checks the supplier panel only when
                    ' gbCalcSecao_Class is set. Otherwise the panel is hidden and chkDem follows
                    ' CIRCONSDEC.
                    If CalCons <> 0 Then
                        If ModFramework.gbCalcSecao_Class Then
                            panCons.Visible = True
                            chkCons.Checked = True
                        End If
                    Else
                        If ConsDec = "D" Then
                            chkDem.Checked = True
                        Else
                            chkDem.Checked = False
                        End If
                        panCons.Visible = False
                        chkCons.Checked = False
                    End If

                    ' An empty CIRCONSDEC was replaced by "0", so it selects index 1, the same as
                    ' any other value except "D".
                    If ConsDec = "D" Then
                        cmbCriCons.SelectedIndex = 0
                    Else
                        cmbCriCons.SelectedIndex = 1
                    End If

                    ' The protection combo is set only when CIRINTER matches a CODELE in
                    ' TabAeleBaseProt. With no match, the current selection stays.
                    If drSoma("CIRINTER").ToString() <> "" And TabAeleBaseProt.Rows.Count > 0 Then
                        Filtro = "CODELE = '" & drSoma("CIRINTER").ToString() & "'"
                        If TabAeleBaseProt.Select(Filtro).Length > 0 Then cbdProtecao.SelectedValue = TabAeleBaseProt.Select(Filtro)(0)("CODELE").ToString()
                    End If
                    ModFramework.Repos = True
                End If
            End If
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na validação de dados de concessionária - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDimens003", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the phase combo with the choices for the current circuit's scheme type and selects the
    ''' entry that matches CIRORDBF. Repos is cleared while this happens.
    ''' </summary>
    Private Sub VerificaOrdemFase()
        Dim EsqTipo As String
        Dim OrdFase As String
        Try
            ModFramework.Repos = False
            cmbFase.Items.Clear()
            ' If either field is empty, the combo stays cleared and the visibility of the label
            ' and combo is left as it was.
            If DrAeleCir("CIRORDBF").ToString() <> "" And DrAeleCir("CIRESQTIPO").ToString() <> "" Then
                OrdFase = DrAeleCir("CIRORDBF").ToString()
                EsqTipo = DrAeleCir("CIRESQTIPO").ToString()
                If EsqTipo <> "3" Then
                    If ModFramework.gbCalcSecao_Class Then
                        labFase.Visible = True
                        cmbFase.Visible = True
                    End If
                    ' Scheme type "2" offers the pairs AB, BC and CA; type "1" offers An, Bn and
                    ' Cn. Any other type except "3" leaves the combo empty, with no selection.
                    If EsqTipo = "2" Then
                        cmbFase.Items.Add("AB")
                        cmbFase.Items.Add("BC")
                        cmbFase.Items.Add("CA")
                    ElseIf EsqTipo = "1" Then
                        cmbFase.Items.Add("An")
                        cmbFase.Items.Add("Bn")
                        cmbFase.Items.Add("Cn")
                    End If
                    If cmbFase.Items.Count <> 0 Then
                        ' Selection is by position, so for type "1" an order of "CA" selects "Cn"
                        ' and "BC" selects "Bn". Any other order, including "AB", selects the
                        ' first entry.
                        If OrdFase = "CA" Then
                            cmbFase.SelectedIndex = 2
                        ElseIf OrdFase = "BC" Then
                            cmbFase.SelectedIndex = 1
                        Else
                            cmbFase.SelectedIndex = 0
                        End If
                    End If
                Else
                    labFase.Visible = False
                    cmbFase.Visible = False
                End If
            End If
            ModFramework.Repos = True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na validação de ordens de fases - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDimens004", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub
End Class
