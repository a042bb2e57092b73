#Region "FORM of DrateVio - APower.vbp - frmCALCDEM.frm - v: 1.00"
''' <summary>
''' Cálculo da demanda: pelos quadros de distribuição (linhas de soma da AELECIR) ou pela área dos
''' apartamentos (AELEAPTO). O resultado fica nas variáveis do módulo, que frmDesenho lê para
''' montar a tabela.
''' </summary>
Friend Class frmCalcDem
    Inherits System.Windows.Forms.Form

#Region "Form Variables:"

    ''' <summary>
    ''' Quadros do projeto: CIRQDC, CIRPOTVA, CIRFD e CIRDEM das linhas de soma (CIRCOD = CirSoma).
    ''' </summary>
    Private tabQuadros As New DataTable
    ''' <summary>
    ''' Apartamentos do projeto (AELEAPTO), com as colunas FF e FA informadas na grade.
    ''' </summary>
    Public tabAELEAPTO As New DataTable

#End Region

#Region "Constructor:"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

#Region "Form Events:"

    Private Sub frmCalcDem_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        Dim bTu As OleDb.OleDbDataAdapter

        'QUADROS DO PROJETO (LINHA DE SOMA DE CADA QUADRO)
        bTu = New OleDb.OleDbDataAdapter("Select CIRQDC, CIRPOTVA, CIRFD, CIRDEM from AELECIR where ID = ? AND CIRCOD = ? ORDER BY CIRQDC", Conn)
        bTu.SelectCommand.Parameters.AddWithValue("@ID", CLng("0" & IdAtual))
        bTu.SelectCommand.Parameters.AddWithValue("@CIRCOD", If(CirSoma, ""))
        bTu.Fill(tabQuadros)
        lstQuadros.Items.Clear()
        For Each rQuadro As DataRow In tabQuadros.Rows
            lstQuadros.Items.Add(rQuadro.Item("CIRQDC").ToString)
        Next

        'APARTAMENTOS DO PROJETO
        bTu = New OleDb.OleDbDataAdapter("Select * from AELEAPTO where ID = ?", Conn)
        bTu.SelectCommand.Parameters.AddWithValue("@ID", CLng("0" & IdAtual))
        bTu.Fill(tabAELEAPTO)
        If Not tabAELEAPTO.Columns.Contains("FF") Then tabAELEAPTO.Columns.Add("FF", GetType(Double))
        If Not tabAELEAPTO.Columns.Contains("FA") Then tabAELEAPTO.Columns.Add("FA", GetType(Double))
        dgvAptos.DataSource = tabAELEAPTO

        txtFator1Cargas.Text = "1"
        txtFator1Area.Text = "1"
        txtFator2.Text = "1"
        txtDemCondominio.Text = "0"

        ' Sem quadros no projeto, o cálculo abre pela área dos apartamentos.
        If lstQuadros.Items.Count = 0 And tabAELEAPTO.Rows.Count > 0 Then
            opcArea.Checked = True
        Else
            opcQuadros.Checked = True
        End If
        HabilitaOpcao()
        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2660", False)
    End Sub

    Private Sub frmCalcDem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        frm_CalcDem = Nothing
    End Sub

    Private Sub opcArea_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opcArea.CheckedChanged
        HabilitaOpcao()
    End Sub

    Private Sub opcQuadros_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opcQuadros.CheckedChanged
        HabilitaOpcao()
    End Sub

    Private Sub HabilitaOpcao()
        fraQuadros.Enabled = opcQuadros.Checked
        fraAptos.Enabled = opcArea.Checked
        lblDemanda.Text = ""
        cmdDesenho.Enabled = False
    End Sub

    ''' <summary>
    ''' Passa o quadro selecionado para a lista dos escolhidos, com sua potência (VA), fator de
    ''' demanda e demanda nas listas paralelas.
    ''' </summary>
    Private Sub cmdAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdicionar.Click
        On Error GoTo ErrorHandler
        If lstQuadros.SelectedIndex < 0 Then Exit Sub
        If lstQuadrosEscolhidos.Items.Contains(lstQuadros.Text) Then Exit Sub

        Dim rQuadro As DataRow = tabQuadros.Rows(lstQuadros.SelectedIndex)
        lstQuadrosEscolhidos.Items.Add(rQuadro.Item("CIRQDC").ToString)
        lstPOTVA.Items.Add(rQuadro.Item("CIRPOTVA").ToString)
        lstFD.Items.Add(rQuadro.Item("CIRFD").ToString)
        lstCargas.Items.Add(rQuadro.Item("CIRDEM").ToString)
        cmdDesenho.Enabled = False
        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2661", False)
    End Sub

    Private Sub cmdRemover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemover.Click
        Dim Pos As Integer = lstQuadrosEscolhidos.SelectedIndex
        If Pos < 0 Then Exit Sub
        lstQuadrosEscolhidos.Items.RemoveAt(Pos)
        lstPOTVA.Items.RemoveAt(Pos)
        lstFD.Items.RemoveAt(Pos)
        lstCargas.Items.RemoveAt(Pos)
        cmdDesenho.Enabled = False
    End Sub

    Private Sub txtFator_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFator1Cargas.KeyPress, txtFator1Area.KeyPress, txtFator2.KeyPress, txtDemCondominio.KeyPress
        Call Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub cmdCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcular.Click
        cmdDesenho.Enabled = CalculaDemanda()
    End Sub

    ''' <summary>
    ''' Pelos quadros: Demanda = Fator de diversidade x soma das demandas dos quadros escolhidos.
    ''' Pela área: D(apto) = Fs x Ff x Fa de cada tipo de apartamento, D(cond) = Fc x DemCond e
    ''' Demanda = D(apto) + D(cond), em kVA.
    ''' </summary>
    Public Function CalculaDemanda() As Boolean
        On Error GoTo ErrorHandler
        Dim Demcont As Short

        Demanda = 0

        If opcQuadros.Checked Then
            If lstQuadrosEscolhidos.Items.Count = 0 Then
                MsgBox("Escolha ao menos um quadro para o cálculo da demanda !", MsgBoxStyle.Information, Me.Text)
                Return False
            End If
            If Not IsNumeric(txtFator1Cargas.Text) Then
                MsgBox("Informe o fator de diversidade !", MsgBoxStyle.Information, Me.Text)
                txtFator1Cargas.Focus()
                Return False
            End If
            Fator1Cargas = CDbl(txtFator1Cargas.Text)
            SUMDemandaQuadros = 0
            For Demcont = 0 To lstCargas.Items.Count - 1
                If IsNumeric(lstCargas.Items(Demcont)) Then SUMDemandaQuadros = SUMDemandaQuadros + CDbl(lstCargas.Items(Demcont))
            Next Demcont
            Demanda = Fator1Cargas * SUMDemandaQuadros
        Else
            If tabAELEAPTO.Rows.Count = 0 Then
                MsgBox("Não foram encontrados dados sobre os apartamentos do projeto !", MsgBoxStyle.Information, Me.Text)
                Return False
            End If
            If Not IsNumeric(txtFator1Area.Text) Or Not IsNumeric(txtFator2.Text) Or Not IsNumeric(txtDemCondominio.Text) Then
                MsgBox("Informe os fatores e a demanda do condomínio !", MsgBoxStyle.Information, Me.Text)
                Return False
            End If
            Fator1Area = CDbl(txtFator1Area.Text)
            Fator2 = CDbl(txtFator2.Text)
            DemCondominio = CDbl(txtDemCondominio.Text)

            ReDim DadosAptoDesc(tabAELEAPTO.Rows.Count)
            ReDim DadosAptoDem(tabAELEAPTO.Rows.Count)
            NroApto = 0
            DemAptoTotal = 0
            For Demcont = 0 To tabAELEAPTO.Rows.Count - 1
                With tabAELEAPTO.Rows(Demcont)
                    If IsDBNull(.Item("FF")) Or IsDBNull(.Item("FA")) Then
                        MsgBox("Informe os fatores Ff e Fa de todos os apartamentos !", MsgBoxStyle.Information, Me.Text)
                        Return False
                    End If
                    NroApto = NroApto + CShort(Val(.Item("QUANTIDADE").ToString))
                    DemApto = Fator1Area * CDbl(.Item("FF")) * CDbl(.Item("FA"))
                    DadosAptoDesc(Demcont + 1) = "Tipo " & (Demcont + 1) & " - " & .Item("AREA").ToString & " m²"
                    DadosAptoDem(Demcont + 1) = CStr(DemApto)
                    DemAptoTotal = DemAptoTotal + DemApto
                End With
            Next Demcont
            Demanda = DemAptoTotal + Fator2 * DemCondominio
        End If

        lblDemanda.Text = "Demanda : " & GALRAVAN_CTwoDecimals(Demanda)
        Return True

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2662", False)
        Return False
    End Function

    Private Sub cmdDesenho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDesenho.Click
        On Error GoTo ErrorHandler
        mbCmdDesenho = True
        ' Aberto sobre este formulário (Owner); ao inserir a tabela, frmDesenho descarta os dois.
        frm_Desenho = New frmDesenho
        frm_Desenho.Show(Me)
        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2663", False)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        GALRAVAN_Library.giReturnDoModal_Class = 0
        Dispose(True)
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        CallHelp()
    End Sub

#End Region

End Class
#End Region
