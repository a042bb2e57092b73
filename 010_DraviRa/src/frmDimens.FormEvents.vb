' Runs the dimensioning form for the drawing identified by Id_Tactual. On load it fills shared
' DataTables through the OLE DB connection ConnApower, builds a two-level tree of panels (CirQdc)
' and circuits (CirCod), and binds the grid to TabSoma1. Selecting a tree node sets the shared row
' DrAeleCir, which the calculation, DPS and consumption handlers then read or replace before
' calling routines such as tabAeleCir_Reposition and Atualiza_GridGeral. CalculaQuadro reloads
' TabSoma1 for one panel and runs its steps in a fixed order. Flags such as Repos,
' bPosicionaRecord and IsCalculateDr pass state between these handlers.
Imports System.Data.OleDb

Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads data, builds the panel tree, sets up controls and binds the grid. Any exception goes
    ''' to LibError.CreateErrorGalravan, and the Finally block hides pnlLoad even after a failure.
    ''' </summary>
    Private Sub frmDimens_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form and the loading panel are made visible and repainted first so they show
            ' while the queries below block the UI thread.
            Me.Visible = True
            pnlLoad.Visible = True
            pnlLoad.Refresh()
            Me.Refresh()

            ' TabSoma1 is queried only when it is still Nothing, so a table that is already set is
            ' kept. CalculaQuadro later replaces it with the rows of one panel.
            If TabSoma1 Is Nothing Then
                TabSoma1 = New DataTable
                Dim DtaSoma1 As New OleDbDataAdapter("Select * From AeleCir Where Id = " & Id_Tactual, ConnApower)
                DtaSoma1.Fill(TabSoma1)
                DtaSoma1 = Nothing
            End If

            ' Loaded once under the same guard. Its CIRSOMA column is tested further down to
            ' decide whether the circuit check is skipped.
            If TabAeleSoma Is Nothing Then
                TabAeleSoma = New DataTable
                Dim DtaSoma As New OleDbDataAdapter("Select * From AeleSoma Where Id = " & Id_Tactual, ConnApower)
                DtaSoma.Fill(TabAeleSoma)
                DtaSoma = Nothing
            End If

            ' CODCLAS is compared as text. The rows fill TabAeleBaseProt, which decides whether
            ' panCons is shown and feeds the device lookup in
            ' cbdDispositivoDraft_SelectedValueChanged.
            Dim DtaAeleBaseProt As New OleDbDataAdapter("Select CODELE, ELELEG from AELEBASE where CODCLAS >= '1000' AND CODCLAS <= '1100' order by ELELEG", ConnApower)
            DtaAeleBaseProt.Fill(TabAeleBaseProt)
            DtaAeleBaseProt = Nothing

            Dim DtaSminTab As New OleDbDataAdapter("select * from AELESMIN order by SMINCOD", ConnApower)
            DtaSminTab.Fill(tabAeleSMin)

            ' Sorting by panel and then circuit matters. ToTable(True, ...) keeps distinct pairs
            ' in that order, and FillTreeView_Quadros only starts a new panel node when CirQdc
            ' changes from one row to the next. For example, rows (Q1,C2), (Q2,C1) and (Q1,C1)
            ' become Q1/C1, Q1/C2, Q2/C1, which gives two panel nodes.
            Dim ViewCir = New DataView(tabAeleCir)
            ViewCir.Sort = "CirQdc ASC, CirCod ASC"
            FillCriterioDimens()
            ConsultaQuadrosDimens()
            FillTreeView_Quadros(lstQuadro, "", True, ViewCir.ToTable(True, "CirQDC", "CIRCOD"), "", Nothing, "dd/mm/yyyy", Nothing)

            CalcRepeticoes = False
            SomAgrup = False
            ExecutaSomaFinal = True

            ' Repos stays False until the panCons setup below is done. chkCons_CheckedChanged only
            ' edits rows when Repos is True.
            bPosicionaRecord = True
            Repos = False
            FormLoaded = True
            ' When section calculation is off and protection devices exist, the consumption panel
            ' is shown and the phase controls are hidden.
            If gbCalcSecao_Class = False Then
                If TabAeleBaseProt.Rows.Count > 0 Then
                    panCons.Visible = True
                    labFase.Visible = False
                    cmbFase.Visible = False
                End If
            End If
            Repos = True
            VerificaQuadro()

            ' Only the first tabAeleCEBr row is read. A DBNull value is not Nothing, so it passes
            ' the test and its ToString is compared with "I".
            If tabAeleCEBr.Rows.Count > 0 Then
                Dim DrCeb = tabAeleCEBr.Rows(0)
                If DrCeb("CEBPROC") IsNot Nothing Then
                    If DrCeb("CEBPROC").ToString = "I" Then
                        cmbCriCons.Visible = False : labCriCons.Visible = False
                    End If
                End If
            End If
            ' mbCalcSecao copies the global flag, and cmdSecao is enabled only when that flag is
            ' True.
            mbCalcSecao = gbCalcSecao_Class
            If mbCalcSecao = False Then
                cmdSecao.Enabled = False
            Else
                cmdSecao.Enabled = True
            End If
            If tabAeleErro.Rows.Count > 0 Then
                cmdErros.Visible = True
            Else
                cmdErros.Visible = False
            End If
            ' After the tree is filled, the selected node is a circuit node, so VerificaQtdFases
            ' receives a circuit code here.
            If lstQuadro.SelectedNode IsNot Nothing Then VerificaQtdFases(lstQuadro.SelectedNode.Text)
            Inicializa()
            ' chkDem_Click is called directly so that a box already checked at load takes effect
            ' without a click.
            If chkDem.Checked Then
                chkDem_Click()
            End If
            Dim bPrintMsgBoxDps As Boolean = False
            Dim SQlFilter As String = "'"
            Msg = True
            ' When the current panel appears in TabAeleSoma.CIRSOMA, the empty-table and circuit
            ' checks below are skipped.
            If DrAeleCir IsNot Nothing AndAlso TabAeleSoma.Select("CIRSOMA = '" & DrAeleCir("CIRQDC").ToString & "'").Length > 0 Then
                bPrintMsgBoxDps = True
            End If
            If bPrintMsgBoxDps = False Then
                If tabAeleCir.Rows.Count > 0 Then
                    ' VB's And evaluates both sides. VerificaOrdemFase runs only when both the
                    ' panel and the circuit code of DrAeleCir are non-empty.
                    If Not (DrAeleCir("CIRQDC").ToString = "") And Not (DrAeleCir("CIRCOD").ToString = "") Then
                        SQlFilter = "CIRQDC = '" & DrAeleCir("CIRQDC").ToString & "' AND CIRCOD = '" & DrAeleCir("CIRCOD").ToString & "'"
                        VerificaOrdemFase()
                    End If
                Else
                    ' An empty tabAeleCir means there are no circuits. gbReadyToClose is set and
                    ' the form is disposed.
                    Dim msgErro As String = "Não há circuitos cadastrados!"
                    Dim Msg As String = "Arquivo de Circuitos vazio"
                    MsgBox(msgErro, MsgBoxStyle.Information, Msg)
                    gbReadyToClose = True
                    Dispose(True)
                End If
            End If
            ' bPosicionaRecord is cleared before the final reposition, then the grid is bound and
            ' the DPS voltage is read.
            bPosicionaRecord = False
            tabAeleCir_Reposition()
            FillGridDimens()
            GetTensaoDPS()
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Ocorrência de restrição de chamada do formulário de dimensionamento - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LoadForm", False, "", "suporte@empresa.example", Nothing)
        Finally
            pnlLoad.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' The prefix of the node Tag, set by FillTreeView_Quadros, tells panel nodes ("NODE0") from
    ''' circuit nodes ("NODE1"). DrAeleCir comes from ToTable, which is a new copied table, so edits
    ''' to it here do not reach tabAeleCir.
    ''' </summary>
    Private Sub lstQuadro_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles lstQuadro.AfterSelect
        Dim TextQuadro, TextCircuito As String
        Dim Key As String = e.Node.Tag.ToString
        TextQuadro = "" : TextCircuito = ""
        Dim ViewCir = New DataView(tabAeleCir)

        lblQuadro.Text = "Quadro Selecionado: "
        Select Case Key.Substring(0, 5)
            ' A panel node takes the first row of that panel in tabAeleCir's own order.
            Case "NODE0"
                TextQuadro = e.Node.Text
                ViewCir.RowFilter = "CirQdc = '" & TextQuadro & "'"
                DrAeleCir = ViewCir.ToTable.Rows(0)
            Case "NODE1"
                TextQuadro = e.Node.Parent.Text : TextCircuito = e.Node.Text
                ViewCir.RowFilter = "CirQdc = '" & TextQuadro & "' And CirCod = '" & TextCircuito & "'"
                DrAeleCir = ViewCir.ToTable.Rows(0)
            ' Other tags clear the grid. TextQuadro stays empty, so the label shows no panel.
            Case Else
                tdbGeral.DataSource = Nothing
                Exit Select
        End Select
        lblQuadro.Text = "Quadro Selecionado: " & TextQuadro
        tabAeleCir_Reposition()
        SelectData_Qdc(TextQuadro, TextCircuito)
        ' VB identifiers ignore case, so quadroatual is the same field as QuadroAtual, which is
        ' set at the end of this method. Moving from Q1 to Q2 marks DR for recalculation, while
        ' picking another circuit of Q1 does not.
        If quadroatual <> TextQuadro Then
            IsCalculateDr = True
        End If
        ' Scans the grid for the circuit and scrolls to it. If several rows match, the last one
        ' becomes the current cell.
        If TextCircuito <> "" Then
            Dim dgv As DataGridView
            dgv = tdbGeral
            Dim rownum As Integer
            For rownum = 0 To dgv.RowCount - 1
                If Not dgv.Rows(rownum).Cells("CirCod").Value Is Nothing Then
                    If dgv.Rows(rownum).Cells("CirCod").Value.ToString = TextCircuito Then
                        dgv.Rows(rownum).Selected = True
                        dgv.FirstDisplayedScrollingRowIndex = rownum
                        dgv.CurrentCell = dgv.Rows(rownum).Cells("CirCod")
                    End If
                End If
            Next
            dgv = Nothing
        End If

        QuadroAtual = TextQuadro
    End Sub

    Private Sub cbdDispositivoDraft_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdDispositivoDraft.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' These three buttons only delegate to their calculation or save routines.
    ''' </summary>
    Private Sub cmdSecao_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSecao.Click
        CalculaSecaoBtn()
    End Sub
    Private Sub btnDispDr_Click(sender As Object, e As EventArgs) Handles btnDispDr.Click
        CalculaDispDR()
    End Sub

    Private Sub btnSaveDPS_Click(sender As Object, e As EventArgs) Handles btnSaveDPS.Click
        SalvaDpsQuadro()
    End Sub
    ''' <summary>
    ''' Clears the DPS flag (CirDps = 0) in the database, then mirrors the change in the in-memory
    ''' tables so the grid matches.
    ''' </summary>
    Private Sub btnDeleteDps_Click(sender As Object, e As EventArgs) Handles btnDeleteDps.Click
        Try
            Dim Quadro As String = ""
            Dim nula As Boolean = False
            Dim Msg As String
            If lstQuadro.SelectedNode Is Nothing Then
                nula = True
            ElseIf lstQuadro.Nodes.Count <= 0 Then
                nula = True
            End If
            If nula = True Then
                MsgBox("Informe um quadro válido primeiro para que se possa fazer a atualização das informações do DPS!", MsgBoxStyle.Information, "Quadro inválido")
                lstQuadro.Focus()
                Exit Sub
            End If
            ' A circuit node stands for its parent panel.
            If lstQuadro.SelectedNode.Tag.ToString.Contains("NODE1") Then
                Quadro = lstQuadro.SelectedNode.Parent.Text
            Else
                Quadro = lstQuadro.SelectedNode.Text
            End If
            Msg = "Deseja realmente retirar as informações do Dispositivo DPS do quadro " & Quadro & " ?"
            If optQdcAll.Checked = True Then Msg = "Deseja realmente retirar as informações dos Dispositivos DPS de todos os quadros do desenho ?"
            If MsgBox(Msg, MsgBoxStyle.YesNo, "Retirar DPS") = MsgBoxResult.No Then Exit Sub

            ' Excluindo as informações do DPS 

            Dim CmdDeletePps As New OleDbCommand()
            Dim ii As Integer
            ' The scope depends on optQdc alone. When it is checked, the panel is bound to the
            ' positional ? parameter. Otherwise every panel of Id_Tactual is cleared.
            Dim Sql As String = "Update AeleCir Set CirDps = 0 Where Id = " & Id_Tactual
            If optQdc.Checked = True Then Sql = Sql & " And CirQdc = ?"

            With CmdDeletePps
                .CommandText = Sql
                .CommandType = CommandType.Text
                .Connection = ConnApower
                If optQdc.Checked = True Then .Parameters.AddWithValue("@CirQdc", Quadro)
                ii = .ExecuteNonQuery
            End With
            CmdDeletePps = Nothing
            ' The local tables are only changed when the database reported affected rows. For
            ' example, a panel with 5 circuits gives ii = 5.
            If ii > 0 Then
                MsgBox("As informações relacionadas aos dispositivos DPS foram atualizadas com sucesso !", MsgBoxStyle.Information, "Informações atualizada ")

                If tabAeleCir.Rows.Count > 0 Then
                    Dim View1 As New DataView(tabAeleCir)
                    If optQdc.Checked = True Then View1.RowFilter = "CirQdc = '" & Quadro & "'"

                    ' With no RowFilter the view covers every row. The string "0" is converted to
                    ' the column's type by DataRow.
                    For Each Drv As DataRowView In View1
                        Drv.Row.BeginEdit()
                        Drv.Row("CirDps") = "0"
                        Drv.Row.EndEdit()
                    Next

                End If

                ' TabSoma1 is the grid's data source, so it is updated as well for the refresh to
                ' show the cleared flag.
                If TabSoma1.Rows.Count > 0 Then
                    Dim View1 As New DataView(TabSoma1)
                    If optQdc.Checked = True Then View1.RowFilter = "CirQdc = '" & Quadro & "'"

                    For Each Drv As DataRowView In View1
                        Drv.Row.BeginEdit()
                        Drv.Row("CirDps") = "0"
                        Drv.Row.EndEdit()
                    Next
                End If
            End If
            tdbGeral.Refresh()

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao excluir as informações do DPS - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0023", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    Private Sub cmdCalc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCalc.Click
        CalculaQuadro()
    End Sub
    Private Sub btnCriterios_Click(sender As Object, e As EventArgs) Handles btnCriterios.Click
        ' A single frmCriterios instance is created on first use and reused. CriterioGeral is set
        ' before each modal show.
        If frm_Criterios Is Nothing Then frm_Criterios = New frmCriterios
        With frm_Criterios
            .CriterioGeral = "geral"
            .ShowDialog()
        End With
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancelar.Click
        ' DialogResult is set before Dispose so the caller sees Cancel.
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub
#Region "Informações de Seções Mínimas"

    ''' <summary>
    ''' Each option handler in this region only sets IsCalculateDr. Nothing is recalculated inside
    ''' the handlers.
    ''' </summary>
    Private Sub Option4_CheckedChanged(sender As Object, e As EventArgs) Handles Option4.CheckedChanged
        IsCalculateDr = True
    End Sub
    Private Sub Option5_CheckedChanged(sender As Object, e As EventArgs) Handles Option5.CheckedChanged
        IsCalculateDr = True
    End Sub
    Private Sub Option6_CheckedChanged(sender As Object, e As EventArgs) Handles Option6.CheckedChanged
        IsCalculateDr = True
    End Sub
    Private Sub Option7_CheckedChanged(sender As Object, e As EventArgs) Handles Option7.CheckedChanged
        IsCalculateDr = True
    End Sub

    Private Sub Option1_CheckedChanged(sender As Object, e As EventArgs) Handles Option1.CheckedChanged
        IsCalculateDr = True
    End Sub

    Private Sub Option2_CheckedChanged(sender As Object, e As EventArgs) Handles Option2.CheckedChanged
        IsCalculateDr = True
    End Sub

    Private Sub Option3_CheckedChanged(sender As Object, e As EventArgs) Handles Option3.CheckedChanged
        IsCalculateDr = True
    End Sub

    Private Sub optSoma_CheckedChanged(sender As Object, e As EventArgs) Handles optSoma.CheckedChanged
        IsCalculateDr = True
    End Sub

    ''' <summary>
    ''' Runs only when Area is 2. DrAeleBaseProt takes the first TabAeleBaseProt row whose CODELE
    ''' equals the selected value and keeps its old value when nothing matches.
    ''' </summary>
    Private Sub cbdDispositivoDraft_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbdDispositivoDraft.SelectedValueChanged
        If Area = 2 Then ' Somente para condutores de baixa tensão
            Dim Filter As String
            If TabAeleBaseProt.Rows.Count > 0 Then
                Filter = "CODELE = '" + cbdDispositivoDraft.SelectedValue + "'"
                If TabAeleBaseProt.Select(Filter).Length > 0 Then
                    DrAeleBaseProt = TabAeleBaseProt.Select(Filter)(0)
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Checking chkCons disables Check1 and ChkDemTodos. The rest runs only when Repos is True,
    ''' that is, after Load has finished its setup.
    ''' </summary>
    Private Sub chkCons_CheckedChanged(sender As Object, e As EventArgs) Handles chkCons.CheckedChanged
        If chkCons.Checked = True Then
            Check1.Enabled = False : ChkDemTodos.Enabled = False
        Else
            Check1.Enabled = True : ChkDemTodos.Enabled = True
        End If
        Dim cirqdc As String
        Dim cirCod As String
        Try
            If Repos = True Then
                panCons.Visible = False
                If ModFramework.tabAeleCir.Rows.Count > 0 Then
                    ' The circuit's keys are kept so that DrAeleCir can be restored at the end.
                    ' For example, Q1/C3 moves to Q1/SOMA and then back to Q1/C3.
                    cirqdc = DrAeleCir("CIRQDC")
                    cirCod = DrAeleCir("CIRCOD")
                    If tabAeleCir.Select("CirCod = 'SOMA' And CirQdc = '" & cirqdc & "' And Id = " & Id_Tactual).Length > 0 Then
                        DrAeleCir = tabAeleCir.Select("CirCod = 'SOMA' And CirQdc = '" & cirqdc & "' And Id = " & Id_Tactual)(0)
                        DrAeleCir.BeginEdit()
                        ' The CheckState enum is stored as its number: 0 for Unchecked, 1 for
                        ' Checked, 2 for Indeterminate.
                        DrAeleCir("CIRCALCONS") = chkCons.CheckState
                        DrAeleCir.EndEdit()
                        ' Any state other than Unchecked triggers the concessionaire calculation,
                        ' but only when section calculation is on. Unchecking also clears chkDem
                        ' and applies that change.
                        If chkCons.CheckState <> CheckState.Unchecked Then ' Eh Cheked ou Indeterminate...
                            If gbCalcSecao_Class <> False Then
                                panCons.Visible = True
                                CalculaConcessionaria(DrAeleCir, ModFramework.tabAeleEsq, ModFramework.tabAelePVal, ModFramework.tabAeleCons)
                            End If
                        Else
                            chkDem.Checked = False
                            chkDem_Click()
                        End If
                    End If
                    ' The restore runs whether or not a SOMA row was found and expects the
                    ' original circuit row to still exist in tabAeleCir.
                    DrAeleCir = tabAeleCir.Select("CirCod = '" & cirCod & "' And CirQdc = '" & cirqdc & "' And Id = " & Id_Tactual)(0)
                End If
            End If
            ' The grid is refreshed even when Repos is False.
            Atualiza_GridGeral()
            tdbGeral.Refresh()
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações e posicionamento dos dispositivos de proteção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0027", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the current TabSoma1 and hides its first column. It returns True or False
    ''' as Object, and errors are logged rather than thrown.
    ''' </summary>
    Public Function FillGridDimens() As Object
        Try
            tdbGeral.DataSource = TabSoma1
            With tdbGeral
                .Columns(0).Visible = False
            End With
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição de visualização dos dados do dimensionamento - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0010", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds panel nodes tagged "NODE0|&lt;panel&gt;", each with circuit children tagged
    ''' "NODE1|CIRCOD". The handlers only test these prefixes and read the code from Text. Only Trv,
    ''' ClearTView and Dtbl are read.
    ''' </summary>
    Public Function FillTreeView_Quadros(ByVal Trv As TreeView, ByVal sSql As String, Optional ByVal ClearTView As Boolean = True, Optional ByVal Dtbl As DataTable = Nothing, Optional ByVal TypeData As String = "", Optional ByVal ArrayColumns As String() = Nothing, Optional ByVal FormatoDt As String = "dd/mm/yyyy", Optional ByVal LstImg As ImageList = Nothing) As Boolean
        ' The tree is cleared before the Dtbl check, so a Nothing table leaves an empty tree and
        ' returns False.
        If ClearTView Then
            Trv.ResetText()
            Trv.Nodes.Clear()
        End If
        Dim QuadroAnterior As String = ""
        Dim CircuitoAnterior As String = ""
        Dim PrimeiroNode As TreeNode = Nothing
        Try
            If Dtbl Is Nothing Then
                Return False
            End If
            Dim Reader As DataTableReader = Dtbl.CreateDataReader()
            Dim NodeQuadro As TreeNode = Nothing
            Dim NodeCircuito As TreeNode = Nothing
            While Reader.Read()
                With Trv
                    .ShowNodeToolTips = True
                    ' Grouping is by consecutive rows. A change in CirQdc opens a new panel node
                    ' together with its first circuit, and a change in CirCod alone adds a circuit
                    ' to the current panel. Unsorted input would repeat panel nodes.
                    If QuadroAnterior <> Reader("CirQdc").ToString Then
                        NodeQuadro = New TreeNode()
                        NodeQuadro.Text = Reader("CirQdc").ToString
                        NodeQuadro.ForeColor = Color.Blue
                        NodeQuadro.Tag = "NODE0|" & Reader("CirQdc").ToString
                        .ShowNodeToolTips = True
                        .Nodes.Add(NodeQuadro)
                        QuadroAnterior = Reader("CirQdc").ToString
                        NodeCircuito = New TreeNode()
                        With NodeCircuito
                            .Tag = "NODE1|CIRCOD"
                            .ToolTipText = Reader("CirCod").ToString & vbCr
                            .Text = Reader("CirCod").ToString
                            .ForeColor = Color.Black
                        End With
                        CircuitoAnterior = Reader("CirCod").ToString
                        NodeQuadro.Nodes.Add(NodeCircuito)
                        If PrimeiroNode Is Nothing Then PrimeiroNode = NodeCircuito
                    ElseIf CircuitoAnterior <> Reader("CirCod").ToString Then
                        NodeCircuito = New TreeNode()
                        With NodeCircuito
                            .Tag = "NODE1|CIRCOD"
                            .ToolTipText = Reader("CirCod").ToString & vbCr
                            .Text = Reader("CirCod").ToString
                            .ForeColor = Color.Black
                            ' PrimeiroNode is already set by the first circuit of the first panel.
                            If PrimeiroNode Is Nothing Then PrimeiroNode = NodeCircuito
                        End With
                        CircuitoAnterior = Reader("CirCod").ToString
                        NodeQuadro.Nodes.Add(NodeCircuito)
                    End If
                End With
            End While
            Trv.ExpandAll()
            ' Setting SelectedNode raises AfterSelect, which loads DrAeleCir for that node, so
            ' Load can read DrAeleCir only after this call. Selection lands on the first circuit
            ' of the first panel. For panels Q1{C1} and Q2{C1, C2} it selects Q1/C1. With no
            ' rows, nothing is selected.
            Trv.SelectedNode = PrimeiroNode
            Return True
        Catch ex As Exception
            Dim ErroLib As New LibraryError()
            ErroLib.CreateErrorGalravan(ex, "Restrição de leitura de quadros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FillTreeView_Quadros", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds another layout: one root node "Quadros" tagged NODE0 and one child per distinct
    ''' consecutive CirQdc, tagged "NODE1|CIRQDC". It uses the same reader loop and error handling
    ''' as FillTreeView_Quadros.
    ''' </summary>
    Public Function FillTreeView_Quadros_FUNCIONA(ByVal Trv As TreeView, ByVal sSql As String, Optional ByVal ClearTView As Boolean = True, Optional ByVal Dtbl As DataTable = Nothing, Optional ByVal TypeData As String = "", Optional ByVal ArrayColumns As String() = Nothing, Optional ByVal FormatoDt As String = "dd/mm/yyyy", Optional ByVal LstImg As ImageList = Nothing) As Boolean
        If ClearTView Then
            Trv.ResetText()
            Trv.Nodes.Clear()
        End If
        Dim RaizAnterior As String = ""
        Dim QuadroAnterior As String = ""
        Dim PrimeiroNode As TreeNode = Nothing
        Try
            If Dtbl Is Nothing Then
                Return False
            End If
            Dim Reader As DataTableReader = Dtbl.CreateDataReader()
            Dim NodeRaiz As TreeNode = Nothing
            Dim NodeQuadro As TreeNode = Nothing
            While Reader.Read()
                With Trv
                    .ShowNodeToolTips = True
                    If RaizAnterior <> "Quadros" Then
                        NodeRaiz = New TreeNode()
                        NodeRaiz.Text = "Quadros"
                        NodeRaiz.ForeColor = Color.Blue
                        NodeRaiz.Tag = "NODE0|Quadro"
                        .ShowNodeToolTips = True
                        .Nodes.Add(NodeRaiz)
                        RaizAnterior = "Quadros"
                        NodeQuadro = New TreeNode()
                        With NodeQuadro
                            .Tag = "NODE1|CIRQDC"
                            .ToolTipText = Reader("CirQdc").ToString & vbCr
                            .Text = Reader("CirQdc").ToString
                            .ForeColor = Color.Black
                        End With
                        QuadroAnterior = Reader("CirQdc").ToString
                        NodeRaiz.Nodes.Add(NodeQuadro)
                    ElseIf QuadroAnterior <> Reader("CirQdc").ToString Then
                        NodeQuadro = New TreeNode()
                        With NodeQuadro
                            .Tag = "NODE1|CIRQDC"
                            .ToolTipText = Reader("CirQdc").ToString & vbCr
                            .Text = Reader("CirQdc").ToString
                            .ForeColor = Color.Black
                            If PrimeiroNode Is Nothing Then PrimeiroNode = NodeQuadro
                        End With
                        QuadroAnterior = Reader("CirQdc").ToString
                        NodeRaiz.Nodes.Add(NodeQuadro)
                    End If
                End With
            End While
            Trv.ExpandAll()
            Trv.SelectedNode = PrimeiroNode
            Return True
        Catch ex As Exception
            Dim ErroLib As New LibraryError()
            ErroLib.CreateErrorGalravan(ex, "Restrição de leitura de quadros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FillTreeView_Quadros", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Calculates one panel. It finds the panel's SOMA row, repositions on it, reloads the initial
    ''' data, replaces TabSoma1 with that panel's rows, then runs phases, grouped sums, the panel
    ''' calculation and the grid update in that order.
    ''' </summary>
    Public Function CalculaQuadro() As Object
        Try
            Dim Quadro As String = ""
            pnlLoad.Visible = True
            pnlLoad.Refresh()
            lblInfoCompl.Text = "Calculando informações do(s) quadro(s). Aguarde alguns segundos..."
            lblInfoCompl.Refresh()
            Me.Refresh()
            ' The panel calculated is the one selected in the tree, through its SOMA row. Without
            ' that SOMA row nothing is calculated.
            If lstQuadro.SelectedNode IsNot Nothing Then
                If lstQuadro.SelectedNode.Tag.ToString.Contains("NODE1") Then
                    Quadro = lstQuadro.SelectedNode.Parent.Text
                Else
                    Quadro = lstQuadro.SelectedNode.Text
                End If
            End If
            ' With no node selected, Quadro stays empty and the lookup searches for a SOMA row
            ' whose panel is empty.
            If tabAeleCir.Select("CirCod = 'SOMA' And CirQdc = '" & Quadro & "'").Length > 0 Then
                DrAeleCir = tabAeleCir.Select("CirCod = 'SOMA' And CirQdc = '" & Quadro & "'")(0)
            Else
                MsgBox("Selecione o quadro a ser calculado primeiro !", MsgBoxStyle.Information, "Quadro inválido")
                lstQuadro.Focus()
                Return False
            End If
            tabAeleCir_Reposition()
            ' Quadro is re-read from the SOMA row so the later steps use the stored panel value.
            Quadro = DrAeleCir("CirQdc").ToString
            lblInfoCompl.Text = "Carregando informações relacionadas ao quadro. Aguarde alguns segundos..."
            lblInfoCompl.Refresh()
            Me.Refresh()
            CarregaDados_FrmInicial()
            ' TabSoma1 is replaced by a new table holding only this panel's rows, ordered by panel
            ' and circuit. OLE DB binds the parameter by its position at the ?, not by its name.
            TabSoma1 = Nothing
            TabSoma1 = New DataTable
            Dim DtaSoma As New OleDbDataAdapter("Select * From AeleCir Where Id = " & Id_Tactual & " And CirQdc = ? Order By CirQdc Asc, CirCod Asc", ConnApower)
            DtaSoma.SelectCommand.Parameters.AddWithValue("@CirQdc", DrAeleCir("CirQdc").ToString)
            DtaSoma.Fill(TabSoma1)
            lblInfoCompl.Text = "Calculando dados carregados. Aguarde alguns segundos..."
            lblInfoCompl.Refresh()
            Me.Refresh()
            ' VerificaQtdFases receives the panel code here, whereas Load passes a circuit code.
            VerificaQtdFases(Quadro)
            Soma_Agrupados()
            Calcula_QuadroUnico(Quadro)
            Atualiza_GridGeral()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações dos quadros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens020", False, "", "suporte@empresa.example", Nothing)
            Return False
        Finally
            ' Finally also runs on the early Return False, so the loading panel is always hidden
            ' and the status label reset to "-".
            pnlLoad.Visible = False
            lblInfoCompl.Text = "-"
            Me.Refresh()
        End Try
    End Function
End Class
