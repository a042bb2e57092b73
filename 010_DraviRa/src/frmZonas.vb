' Maintains the zone records of the structures under ModSpda.Id_Atual. Load reads the structures,
' the lookup tables and every zone of those structures, fills the combos, and draws a tree
' filtered by the chosen structure. Clicking a zone node writes its id into txt_ID_ZONA, whose
' TextChanged handler runs GetDataReg to copy the cached row into the fields. SaveReg and
' DeleteReg write through OleDb positional parameters, keep Dt_ApwrSpda_Zona matching the
' database, recount the zones of the affected structures into ApwrSpda_Estrut and redraw the tree.
' The Shared flag DesconsiderarConsulta lets SaveReg change the id box without a reload, and the
' Shared structure id survives new instances.
Imports System.Data.OleDb
Public Class frmZonas
    'Controles
    Private LibraryError As Galravan.Library.Log.LibraryError

    'Variáveis de trabalho
    Private Dt_ApwrSpda_C3 As New DataTable
    ''' <summary>
    ''' These lookup tables are created empty for each new form instance, so Load queries each of
    ''' them once per instance. Only ModSpda.Dt_ApwrSpda_B1 lives in the module and is reused across
    ''' instances once it has rows.
    ''' </summary>
    Private Dt_ApwrSpda_B6 As New DataTable
    Private Dt_ApwrSpda_C5 As New DataTable
    Private Dt_ApwrSpda_C4 As New DataTable
    Private Dt_ApwrSpda_C6 As New DataTable
    Private Dt_ApwrSpda_C2 As New DataTable
    ''' <summary>
    ''' Holds the zones of all structures of ModSpda.Id_Atual, plus a prefixed DES_ESTRUT column
    ''' from the join. Every filter by structure, every lookup by ID_ZONA and every zone count runs
    ''' on this cache, so SaveReg and DeleteReg must keep it in step with the database.
    ''' </summary>
    Private Dt_ApwrSpda_Zona As New DataTable
    Private Dt_ApwrSpda_C12 As New DataTable
    Private Dt_ApwrSpda_C8 As New DataTable
    ''' <summary>
    ''' Holds six entries that Load passes to ModSpda.FillTreeView. SaveReg and DeleteReg each build
    ''' an identical list of their own instead of reusing this one.
    ''' </summary>
    Private ArrayInfo As New ArrayList
    '##################################################################################################
    ' Também são utilizadas as variáveis da declaração de ModSpda para os Id's
    '##################################################################################################
    Private Shared mVar_NameClass As String = "frmZonas"
    '##################################################################################################
    '@@ Variáveis globais de trabalho : Mesmo quando o form é instanciado novamente, os valores
    '@@ ficam preservados...
    Private Shared DesconsiderarConsulta As Boolean = False 'Quando deve desprezar a consulta dos dados
    '##################################################################################################
    Private Shared mVar_ID_Estrut As Integer 'Id da estrutura informada quando abre o form

    ''' <summary>
    ''' This is an instance property over a Shared field, so a value set on one instance is still
    ''' there in the next instance. Load selects it in cboEstrut when it is above zero.
    ''' </summary>
    Public Property ID_Estrut As Integer
        Get
            Return mVar_ID_Estrut
        End Get
        Set(value As Integer)
            mVar_ID_Estrut = value
        End Set
    End Property

    ''' <summary>
    ''' LibraryError must exist before Load runs, because the catch blocks of Load, GetDataReg,
    ''' SaveReg and DeleteReg log through it.
    ''' </summary>
    Public Sub New()
        'Campos de form obrigatórios
        InitializeComponent()
        'Instancia o componente label errorr
        LibraryError = New Galravan.Library.Log.LibraryError
    End Sub

    '**************************************************************************************************
    ' Controles do treeview que mostra os dados dos registros
    '**************************************************************************************************
    Private Sub Trv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles Trv.AfterSelect
    End Sub

    ''' <summary>
    ''' Only nodes whose Tag contains NODE1 react, and the Tag is split on the pipe to read its
    ''' second piece. Any failure, such as a node without a parent or a Tag without a pipe, ends in
    ''' the message box instead of an unhandled error.
    ''' </summary>
    Private Sub Trv_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles Trv.NodeMouseClick
        Try
            'Executa a consulta
            If e.Node.Tag.ToString.Contains("NODE1") = True Then
                'Consulta os dados
                Dim Tx_DES_ESTRUT As String = e.Node.Parent.Text.ToString
                Dim Tx_ID_ESTRUT As String = e.Node.Parent.Tag.ToString.Split("|")(1).ToString
                Dim Tx_DES_ZONA As String = e.Node.Text.ToString
                ' A numeric second piece, e.g. a Tag of NODE1|42, puts 42 into the id box and so
                ' loads that zone through GetDataReg. Otherwise the id is cleared and the parent
                ' node's Tag id selects the structure in cboEstrut.
                If IsNumeric(e.Node.Tag.ToString.Split("|")(1)) = True Then
                    txt_ID_ZONA.Text = e.Node.Tag.ToString.Split("|")(1)
                Else
                    txt_ID_ZONA.Text = ""
                    cboEstrut.SelectedValue = Tx_ID_ESTRUT 'Informa no combo a estrutura selecionada...
                End If
            End If


        Catch ex As Exception
            MsgBox("Restrição de consulta - " & ex.Message, MsgBoxStyle.Information, "Registro inválido")
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the tree for the selected structure. The LO label, combo and button are shown first
    ''' and hidden only when the structure's IDT_HOSP is not SIM, so a structure missing from
    ''' ModSpda.Dt_ApwrSpda_Estrut leaves them visible. Nothing is drawn when the value is not
    ''' numeric or the zone cache is empty.
    ''' </summary>
    Private Sub cboEstrut_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboEstrut.SelectedValueChanged
        'Através do valor selecionado, filtra os dados...
        'Filtra os dados do dataset...
        Trv.ResetText()
        Trv.Nodes.Clear()
        'Causa 30/01/2020
        'Talvez seja oportuno desabilitar o combo de LO....
        Label19.Visible = True
        cboC2_lo.Visible = True
        btnc2lo.Visible = True
        If IsNumeric(cboEstrut.SelectedValue) = False Or Dt_ApwrSpda_Zona Is Nothing = True Then 'Não faz nada...
        ElseIf Dt_ApwrSpda_Zona.Rows.Count <= 0 Then 'Não faz nada...
        Else
            'Causa 30/01/2020
            'Talvez seja oportuno desabilitar o combo de LO....
            If ModSpda.Dt_ApwrSpda_Estrut.Rows.Count > 0 Then
                If ModSpda.Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & cboEstrut.SelectedValue).Length > 0 Then
                    Dim Rw_ApwrSpda_Estrut As DataRow = ModSpda.Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & cboEstrut.SelectedValue)(0)
                    If Rw_ApwrSpda_Estrut("IDT_HOSP") <> "SIM" Then
                        Label19.Visible = False
                        cboC2_lo.Visible = False
                        btnc2lo.Visible = False
                    End If
                End If
            End If
            ' Filtering a view and copying it with ToTable hands FillTreeView only the zones of
            ' this structure. The cache itself keeps every structure.
            Dim Dv_ApwrSpda_Zona As New DataView(Dt_ApwrSpda_Zona)
            Dv_ApwrSpda_Zona.RowFilter = "ID_ESTRUT = " & cboEstrut.SelectedValue
            'Valida o combo...
            Call ModSpda.FillTreeView(Trv, "", True, Dv_ApwrSpda_Zona.ToTable, ArrayInfo, "", "dd/mm/yyyy", Nothing, True)
        End If
    End Sub

    '**************************************************************************************************
    ' Controles individuais e de evento
    '**************************************************************************************************
    Private Sub cbo_ID_C2_LF_VAL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_ID_C2_LF_VAL.KeyPress
        ' Each KeyPress handler in this section passes its own combo to the shared AutoComplete
        ' helper with the same arguments. The SelectedIndexChanged handlers hold no code.
        AutoComplete(cbo_ID_C2_LF_VAL, e, True, Nothing, False)
    End Sub

    Private Sub cbo_ID_C2_LF_VAL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_ID_C2_LF_VAL.SelectedIndexChanged
        'Clique do mouse...
    End Sub

    Private Sub cbo_ID_C2_LO_VAL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_ID_C2_LO_VAL.KeyPress
        AutoComplete(cbo_ID_C2_LO_VAL, e, True, Nothing, False)
    End Sub

    Private Sub cbo_ID_C2_LO_VAL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_ID_C2_LO_VAL.SelectedIndexChanged
        'Clique do mouse...
    End Sub

    Private Sub cboC4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC4.KeyPress
        AutoComplete(cboC4, e, True, Nothing, False)
    End Sub

    Private Sub cboC4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC4.SelectedIndexChanged
        'Clique do mouse...
    End Sub

    Private Sub cboC5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC5.KeyPress
        AutoComplete(cboC5, e, True, Nothing, False)
    End Sub

    Private Sub cboC5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC5.SelectedIndexChanged
        'Clique do mouse...

    End Sub

    Private Sub cboB6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboB6.KeyPress
        AutoComplete(cboB6, e, True, Nothing, False)
    End Sub

    Private Sub cboB6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboB6.SelectedIndexChanged
    End Sub

    Private Sub cboC3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC3.KeyPress
        AutoComplete(cboC3, e, True, Nothing, False)
    End Sub

    Private Sub cboC3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC3.SelectedIndexChanged
    End Sub

    Private Sub cboEstrut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboEstrut.KeyPress
        AutoComplete(cboEstrut, e, True, Nothing, False)
    End Sub

    Private Sub cboEstrut_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEstrut.SelectedIndexChanged
        'Clique do mouse...
    End Sub

    Private Sub cboB1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboB1.KeyPress
        AutoComplete(cboB1, e, True, Nothing, False)
    End Sub

    Private Sub cboB1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboB1.SelectedIndexChanged
    End Sub

    Private Sub cboC6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC6.KeyPress
        AutoComplete(cboC6, e, True, Nothing, False)
    End Sub

    Private Sub cboC6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC6.SelectedIndexChanged
    End Sub

    Private Sub cboC2_lf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC2_lf.KeyPress
        AutoComplete(cboC2_lf, e, True, Nothing, False)
    End Sub

    Private Sub cboC2_lf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC2_lf.SelectedIndexChanged
    End Sub

    Private Sub cboC2_lo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC2_lo.KeyPress
        AutoComplete(cboC2_lo, e, True, Nothing, False)
    End Sub

    Private Sub cboC2_lo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC2_lo.SelectedIndexChanged
    End Sub

    Private Sub cboC2_lf_Pub_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC2_lf_Pub.KeyPress
        AutoComplete(cboC2_lf_Pub, e, True, Nothing, False)
    End Sub

    Private Sub cboC2_lf_Pub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC2_lf_Pub.SelectedIndexChanged
    End Sub

    Private Sub cboC2_lo_Pub_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboC2_lo_Pub.KeyPress
        AutoComplete(cboC2_lo_Pub, e, True, Nothing, False)
    End Sub

    Private Sub cboC2_lo_Pub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboC2_lo_Pub.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Opens the table lookup dialog modally with only an IdForm key and no DataTableInfo, unlike
    ''' the other lookup buttons. The module reference is released once the dialog closes.
    ''' </summary>
    Private Sub btnH10_Click(sender As Object, e As EventArgs) Handles btnH10.Click
        'btnH10
        frm_ConsultaTabela = New frmConsultaTabela 'Instancia o objeto
        With frm_ConsultaTabela
            .IdForm = "btnH10" 'Informa o Id do form
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing 'Limpa o objeto da memória...
    End Sub

    ''' <summary>
    ''' Any earlier memorial form is disposed so that a fresh one is built, and this form is hidden.
    ''' The new form gets the selected structure, TypeForm estrutura and EhRecalculo False before
    ''' being shown modally. ShowDialog blocks here until that form closes, and this handler does
    ''' not show this form again.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        'Apenas para remender que o form frmMemorial é modal e não tem como usar a regra até o .Showdialog()...
        If frm_Memorial Is Nothing = False Then
            frm_Memorial.Dispose()
        End If
        frm_Memorial = Nothing
        frm_Memorial = New frmMemorial
        Me.Visible = False
        frm_Memorial.ID_Estrut = cboEstrut.SelectedValue
        frm_Memorial.TypeForm = "estrutura"
        frm_Memorial.EhRecalculo = False
        frm_Memorial.ShowDialog()
    End Sub

    ''' <summary>
    ''' Works like btnNext, but for the line type form. It preselects the structure only when
    ''' cboEstrut holds a numeric value.
    ''' </summary>
    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        'Sempre cria uma nova instância
        Me.Visible = False
        If frm_TipoLinhaTel Is Nothing = False Then frm_TipoLinhaTel.Dispose()
        frm_TipoLinhaTel = Nothing
        If frm_TipoLinhaTel Is Nothing = True Then frm_TipoLinhaTel = New frmTipoLinhaTel
        If IsNumeric(cboEstrut.SelectedValue) = True Then frm_TipoLinhaTel.cboEstrut.SelectedValue = cboEstrut.SelectedValue
        frm_TipoLinhaTel.ShowDialog()

    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' Asks first, then clears the text boxes and the id. Combos and checkboxes keep their
        ' values for the next record.
        Call ClearFields(True)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        'Exclui o registro
        Call DeleteReg()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        '2. Salva nas referências do formulário...
        Call SaveReg()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        'Destruição da referência...
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub frmZonas_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Drops the module's reference, so ModSpda no longer holds this disposed form.
        ModSpda.frm_Zonas = Nothing
    End Sub

    ''' <summary>
    ''' Loads in a fixed order: structures, lookup tables, combos, zone cache, then tree. The
    ''' structure table is always replaced and read only for ModSpda.Id_Atual, while each lookup
    ''' table is queried only if it has no rows yet. Any error skips the remaining steps and is
    ''' logged through LibraryError.
    ''' </summary>
    Private Sub frmZonas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Descarrega e recarrega os dados
            '0. Coleta as informações de dados da tabela ApwrSpda_Estrut...
            ModSpda.Dt_ApwrSpda_Estrut = Nothing
            ModSpda.Dt_ApwrSpda_Estrut = New DataTable
            ' Builds the shared connection through ValidateConnection only when it is still
            ' Nothing. Every query and command in this form then uses it.
            If ConnApower_ Is Nothing = True Then ConnApower_ = ValidateConnection("apower_")
            Dim Da_ApwrSpda_Estrut As OleDbDataAdapter = Nothing
            Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_Estrut Where Id = " & ModSpda.Id_Atual & " Order By Des_Estrut ASC", ConnApower_)
            Da_ApwrSpda_Estrut.Fill(ModSpda.Dt_ApwrSpda_Estrut)
            If ModSpda.Dt_ApwrSpda_B1 Is Nothing = True Then ModSpda.Dt_ApwrSpda_B1 = New DataTable
            If ModSpda.Dt_ApwrSpda_B1.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_B1", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(ModSpda.Dt_ApwrSpda_B1)
            End If
            If Dt_ApwrSpda_C3 Is Nothing = True Then Dt_ApwrSpda_C3 = New DataTable
            If Dt_ApwrSpda_C3.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_C3", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_C3)
                ' Rewrites DES_C3 in the cache to DES_C3, a dash and DES_REST, e.g. X and Y give X
                ' - Y, so the combo shows both parts. It runs only right after the fill, so each
                ' row is joined once.
                For Each Rw_ApwrSpda_C3 As DataRow In Dt_ApwrSpda_C3.Rows
                    Rw_ApwrSpda_C3.BeginEdit()
                    Rw_ApwrSpda_C3("DES_C3") = Rw_ApwrSpda_C3("DES_C3") & " - " & Rw_ApwrSpda_C3("DES_REST")
                    Rw_ApwrSpda_C3.EndEdit()
                Next
            End If
            If Dt_ApwrSpda_B6 Is Nothing = True Then Dt_ApwrSpda_B6 = New DataTable
            If Dt_ApwrSpda_B6.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_B6", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_B6)
            End If
            ' These fields are created with New in their declarations, so they are tested for rows
            ' without a Nothing check.
            If Dt_ApwrSpda_C5.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_C5 Order By Des_C5 ASC, Des_QuantRisco ASC", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_C5)
                ' Joins DES_C5 and DES_QUANTRISCO the same way, after the query has sorted by both
                ' columns.
                For Each Rw_ApwrSpda_C5 As DataRow In Dt_ApwrSpda_C5.Rows
                    Rw_ApwrSpda_C5.BeginEdit()
                    Rw_ApwrSpda_C5("DES_C5") = Rw_ApwrSpda_C5("DES_C5") & " - " & Rw_ApwrSpda_C5("DES_QUANTRISCO")
                    Rw_ApwrSpda_C5.EndEdit()
                Next
            End If
            If Dt_ApwrSpda_C4.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_C4", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_C4)
            End If
            If Dt_ApwrSpda_C6.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_C6", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_C6)
            End If
            If Dt_ApwrSpda_C2.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_C2 Order By Des_C2 ASC, Des_TipoEstrut ASC", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_C2)
            End If
            If Dt_ApwrSpda_C8.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_C8 Order By Des_C8 ASC, Des_TipoEstrut ASC", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_C8)
            End If
            If Dt_ApwrSpda_C12.Rows.Count <= 0 Then
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter("Select * From ApwrSpda_C12 Order By Des_C12 ASC, Des_TipoEstrut ASC", ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_C12)
            End If
            '1. Carrega o combo com as suas informações...
            Call ModSpda.FillCbo(cboEstrut, ModSpda.Dt_ApwrSpda_Estrut, "ID_ESTRUT", "DES_ESTRUT", False, True)
            ' Setting -1 clears the selection first, and a positive ID_Estrut takes precedence. If
            ' neither leaves a selection, the first structure in DES_ESTRUT order is taken.
            cboEstrut.SelectedValue = -1
            If mVar_ID_Estrut > 0 Then cboEstrut.SelectedValue = mVar_ID_Estrut
            If cboEstrut.SelectedValue Is Nothing = True And ModSpda.Dt_ApwrSpda_Estrut.Rows.Count > 0 Then cboEstrut.SelectedValue = ModSpda.Dt_ApwrSpda_Estrut.Rows(0)("ID_ESTRUT")
            'Causa 30/01/2020
            'Talvez seja oportuno desabilitar o combo de LO....
            Dim Rw_ApwrSpda_Estrut As DataRow = ModSpda.Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & cboEstrut.SelectedValue)(0)
            If Rw_ApwrSpda_Estrut("IDT_HOSP") <> "SIM" Then
                Label19.Visible = False
                cboC2_lo.Visible = False
                btnc2lo.Visible = False
            End If
            '2. Carrega os combos de tabela...
            Call ModSpda.FillCbo(cboB1, ModSpda.Dt_ApwrSpda_B1, "ID_B1", "DES_B1", False, True)
            Call ModSpda.FillCbo(cboC3, Dt_ApwrSpda_C3, "ID_C3", "DES_C3", False, True)
            Call ModSpda.FillCbo(cboB6, Dt_ApwrSpda_B6, "ID_B6", "DES_MEDPROT", False, True)
            Call ModSpda.FillCbo(cboC5, Dt_ApwrSpda_C5, "ID_C5", "DES_C5", False, True)
            Call ModSpda.FillCbo(cboC4, Dt_ApwrSpda_C4, "ID_C4", "DES_C4", False, True)
            Call ModSpda.FillCbo(cboC6, Dt_ApwrSpda_C6, "ID_C6", "DES_C6", False, True)
            'Para dados de Nível de Proteção...
            Dim Dv_ApwrSpda_C2_LF As New DataView(Dt_ApwrSpda_C2)
            Dv_ApwrSpda_C2_LF.RowFilter = "DES_TIPO = 'LF'"
            Call ModSpda.FillCbo(cboC2_lf, Dv_ApwrSpda_C2_LF.ToTable, "ID_C2", "DES_TIPOESTRUT", False, True)
            Dim Dv_ApwrSpda_C2_LO As New DataView(Dt_ApwrSpda_C2)
            Dv_ApwrSpda_C2_LO.RowFilter = "DES_TIPO = 'LO'"
            Call ModSpda.FillCbo(cboC2_lo, Dv_ApwrSpda_C2_LO.ToTable, "ID_C2", "DES_TIPOESTRUT", False, True)
            Dim Dv_ApwrSpda_C8_LF As New DataView(Dt_ApwrSpda_C8)
            Dv_ApwrSpda_C8_LF.RowFilter = "DES_TIPO = 'LF'"
            Call ModSpda.FillCbo(cboC2_lf_Pub, Dv_ApwrSpda_C8_LF.ToTable, "ID_C8", "DES_TIPOESTRUT", False, True)
            Dim Dv_ApwrSpda_C8_LO As New DataView(Dt_ApwrSpda_C8)
            Dv_ApwrSpda_C8_LO.RowFilter = "DES_TIPO = 'LO'"
            Call ModSpda.FillCbo(cboC2_lo_Pub, Dv_ApwrSpda_C8_LO.ToTable, "ID_C8", "DES_TIPOESTRUT", False, True)
            'Para o nível de dados econômicos...
            Dim Dv_ApwrSpda_C12_LF As New DataView(Dt_ApwrSpda_C12)
            Dv_ApwrSpda_C12_LF.RowFilter = "DES_TIPO = 'LF'"
            Call ModSpda.FillCbo(cbo_ID_C2_LF_VAL, Dv_ApwrSpda_C12_LF.ToTable, "ID_C12", "DES_TIPOESTRUT", False, True)
            Dim Dv_ApwrSpda_C12_LO As New DataView(Dt_ApwrSpda_C12)
            Dv_ApwrSpda_C12_LO.RowFilter = "DES_TIPO = 'LO'"
            Call ModSpda.FillCbo(cbo_ID_C2_LO_VAL, Dv_ApwrSpda_C12_LO.ToTable, "ID_C12", "DES_TIPOESTRUT", False, True)
            '3. Carrega os registros de zonas existentes e povoa o treeview...
            If Dt_ApwrSpda_Zona.Rows.Count <= 0 Then
                Dim StrSQLZona As String = "SELECT ('Estrut: ' & APWRSPDA_ESTRUT.DES_ESTRUT) AS DES_ESTRUT, APWRSPDA_ZONA.* FROM APWRSPDA_ZONA, APWRSPDA_ESTRUT "
                StrSQLZona += " WHERE APWRSPDA_ESTRUT.ID_ESTRUT = APWRSPDA_ZONA.ID_ESTRUT AND APWRSPDA_ESTRUT.ID = " & ModSpda.Id_Atual
                StrSQLZona += " ORDER BY APWRSPDA_ESTRUT.DES_ESTRUT ASC, APWRSPDA_ZONA.DES_ZONA ASC"
                Da_ApwrSpda_Estrut = Nothing
                Da_ApwrSpda_Estrut = New OleDbDataAdapter(StrSQLZona, ConnApower_)
                Da_ApwrSpda_Estrut.Fill(Dt_ApwrSpda_Zona)
            End If
            ' FillTreeView receives these entries in this order. SaveReg and DeleteReg repeat the
            ' same six entries, so a change here must be made in all three places.
            ArrayInfo.Add("DES_ESTRUT")
            ArrayInfo.Add("ID_ESTRUT")
            ArrayInfo.Add("ID_ZONA")
            ArrayInfo.Add("DES_ZONA")
            ArrayInfo.Add("DES_ZONA")
            ArrayInfo.Add("NÃO")
            If IsNumeric(cboEstrut.SelectedValue) = True Then
                Dim Dv_ApwrSpda_Zona As New DataView(Dt_ApwrSpda_Zona)
                Dv_ApwrSpda_Zona.RowFilter = "ID_ESTRUT = " & cboEstrut.SelectedValue
                Call ModSpda.FillTreeView(Trv, "", True, Dv_ApwrSpda_Zona.ToTable, ArrayInfo, "", "dd/mm/yyyy", Nothing, True)
            End If
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar formulário de tipos de zonas - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LoadfrmZn", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the maximum value on leaving the box, turning empty text into 0. Numbers get two
    ''' decimals through FormatNumber, e.g. 1234.5 becomes 1,234.50 under a culture that groups with
    ''' commas. Other text shows a message, resets to zero and returns focus.
    ''' </summary>
    Private Sub txt_NUM_VALMAX_Leave(sender As Object, e As EventArgs) Handles txt_NUM_VALMAX.Leave
        If txt_NUM_VALMAX.Text = "" Then txt_NUM_VALMAX.Text = "0"
        If IsNumeric(txt_NUM_VALMAX.Text) = True Then
            txt_NUM_VALMAX.Text = FormatNumber(txt_NUM_VALMAX.Text, 2)
        Else
            MsgBox("Informe somente valores númericos para o campo !", MsgBoxStyle.Information, "Valor inválido")
            txt_NUM_VALMAX.Text = FormatNumber("0", 2)
            txt_NUM_VALMAX.Focus()
        End If
    End Sub

    Private Sub txt_NUM_VALMAX_TextChanged(sender As Object, e As EventArgs) Handles txt_NUM_VALMAX.TextChanged
    End Sub

    Private Sub txt_ID_ZONA_TextChanged(sender As Object, e As EventArgs) Handles txt_ID_ZONA.TextChanged
        ' Every change of the id box, whether from the tree, ClearFields or SaveReg, runs
        ' GetDataReg. This is how selecting a node fills the form.
        GetDataReg()
    End Sub

    Private Sub chkL2_CheckedChanged(sender As Object, e As EventArgs) Handles chkL2.CheckedChanged
        ' Enables or disables the L2 labels and both of their combos together. GetDataReg sets
        ' this box from IDT_L2, and SaveReg stores its state as S or N.
        If chkL2.Checked = True Then
            lblL2.Enabled = True
            lblL2_1.Enabled = True
            lblL2_2.Enabled = True
            cboC2_lf_Pub.Enabled = True
            cboC2_lo_Pub.Enabled = True
        Else
            lblL2.Enabled = False
            lblL2_1.Enabled = False
            lblL2_2.Enabled = False
            cboC2_lf_Pub.Enabled = False
            cboC2_lo_Pub.Enabled = False
        End If
    End Sub

    Private Sub chkL4_CheckedChanged(sender As Object, e As EventArgs) Handles chkL4.CheckedChanged
        'Para o nível de perdas econômicas...
        If chkL4.Checked = True Then
            lblL4.Enabled = True
            lblL4_1.Enabled = True
            lblL4_2.Enabled = True
            cbo_ID_C2_LF_VAL.Enabled = True
            cbo_ID_C2_LO_VAL.Enabled = True
        Else
            lblL4.Enabled = False
            lblL4_1.Enabled = False
            lblL4_2.Enabled = False
            cbo_ID_C2_LF_VAL.Enabled = False
            cbo_ID_C2_LO_VAL.Enabled = False
        End If
    End Sub

    '**************************************************************************************************
    ' Regras de manutenção de registro
    '**************************************************************************************************
    Public Function ValidateFields() As Boolean
        'Valida os campos abaixo...
        If txt_DES_ZONA.Text = "" Then
            ' Each rule returns False at the first failure and puts focus on that box. Some of the
            ' rules below repair a value instead of failing.
            MsgBox("Informe a descrição da zona primeiro !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_DES_ZONA.Focus()
            Return False
        End If
        ' An empty person count becomes 0 before the numeric test, so only non-numeric text fails.
        If txt_NUM_PESSOA.Text = "" Then txt_NUM_PESSOA.Text = "0"
        If IsNumeric(txt_NUM_PESSOA.Text) = False Then
            MsgBox("Informe somente caracteres numéricos para o campo 'Número de pessoas na zona' !", MsgBoxStyle.Information, "Campo inválido")
            txt_NUM_PESSOA.Focus()
            Return False
        End If
        ' A non-numeric exposure time asks whether to use My.Settings.TempoPadrao, and any answer
        ' other than No takes it and continues. The check for values above zero sits in the
        ' ElseIf, so it applies only to values typed as numbers. A numeric value of 0 or less
        ' fails.
        If IsNumeric(txt_TEMPO_EXP.Text) = False Then
            If Not MsgBox("Não foi informado o tempo de exposição válido. Deseja informar o valor padrão anual ?", MsgBoxStyle.YesNo, "Valor inválido") = MsgBoxResult.No Then
                txt_TEMPO_EXP.Text = My.Settings.TempoPadrao.ToString
            Else
                Return False
            End If
        ElseIf txt_TEMPO_EXP.Text <= 0 Then
            MsgBox("Informe um valor válido maior que 0 para o campo de tempo de exposição !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_TEMPO_EXP.Focus()
            Return False
        End If
        ' A non-numeric maximum value is replaced by 0 without a message, so SaveReg can convert
        ' it to Decimal.
        If IsNumeric(txt_NUM_VALMAX.Text) = False Then txt_NUM_VALMAX.Text = "0"
        Return True
    End Function

    Private Sub ClearFields(Optional Msg As Boolean = False, Optional ClearId As Boolean = True)
        ' With Msg True, answering No leaves every field as it is. Clearing the id fires
        ' GetDataReg, which clears the same boxes again and stops at the empty id.
        If Msg = True Then
            If MsgBox("Deseja cadastrar um novo registro de zona ?" & vbNewLine & "Obs: Os campos já povoados serão mantidos para agilizar o novo cadastro...", MsgBoxStyle.YesNo, "Novo registro") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        txt_DES_ZONA.Text = ""
        If ClearId = True Then txt_ID_ZONA.Text = ""
        txt_NUM_PESSOA.Text = ""
        txt_NUM_VALMAX.Text = ""
        txt_TEMPO_EXP.Text = ""
        txt_DES_ZONA.Focus()
    End Sub

    ''' <summary>
    ''' Copies the cached zone row for txt_ID_ZONA into the form and returns True; it returns False
    ''' when skipped, when there is no id or cache, or on error. When DesconsiderarConsulta is set,
    ''' the call only resets the flag and returns. The row must already be in Dt_ApwrSpda_Zona,
    ''' because the database is not queried here.
    ''' </summary>
    Public Function GetDataReg()
        'Traz os dados dos campos
        Try
            If DesconsiderarConsulta = True Then
                DesconsiderarConsulta = False
                Return False
            End If
            ' Clears the boxes but keeps the id, so the early returns below leave an empty form
            ' rather than the previous zone.
            ClearFields(False, False)
            If txt_ID_ZONA.Text = "" Then Return False 'Não faz nada...
            If Dt_ApwrSpda_Zona Is Nothing = True Then Return False 'Não faz nada...
            If Dt_ApwrSpda_Zona.Rows.Count <= 0 Then Return False 'Não faz nada...

            Dim StrIDT_L2 As String = ""
            Dim StrIDT_L4 As String = ""

            Dim Rw_ApwrSpda_Zona As DataRow = Dt_ApwrSpda_Zona.Select("ID_ZONA = " & txt_ID_ZONA.Text)(0)
            ' Setting the structure fires cboEstrut_SelectedValueChanged, which redraws the tree
            ' for it and resets the LO controls.
            cboEstrut.SelectedValue = Rw_ApwrSpda_Zona("ID_ESTRUT")
            txt_DES_ZONA.Text = Rw_ApwrSpda_Zona("DES_ZONA").ToString
            cboC3.SelectedValue = Rw_ApwrSpda_Zona("ID_C3")
            cboB1.SelectedValue = Rw_ApwrSpda_Zona("ID_B1")
            cboB6.SelectedValue = Rw_ApwrSpda_Zona("ID_B6")
            ' The 0 prefix turns an empty or DBNull value into 0, while 12 becomes 012 and parses
            ' to 12. The parse follows the current culture.
            txt_NUM_PESSOA.Text = Double.Parse("0" & Rw_ApwrSpda_Zona("NUM_PESSOA").ToString)
            txt_TEMPO_EXP.Text = Double.Parse("0" & Rw_ApwrSpda_Zona("NUM_TEMPO_EXP").ToString)
            cboC5.SelectedValue = Rw_ApwrSpda_Zona("ID_C5")
            cboC4.SelectedValue = Rw_ApwrSpda_Zona("ID_C4")
            ' Uses the same 0 prefix, then formats with two decimals as txt_NUM_VALMAX_Leave does.
            txt_NUM_VALMAX.Text = FormatNumber("0" & Rw_ApwrSpda_Zona("NUM_VALMAX").ToString, 2)
            cboC6.SelectedValue = Rw_ApwrSpda_Zona("ID_C6")
            'Nível de proteção...
            cboC2_lf.SelectedValue = Rw_ApwrSpda_Zona("ID_C2_LF")
            cboC2_lo.SelectedValue = Rw_ApwrSpda_Zona("ID_C2_LO")
            cboC2_lf_Pub.SelectedValue = Rw_ApwrSpda_Zona("ID_C2_LF_PUB")
            cboC2_lo_Pub.SelectedValue = Rw_ApwrSpda_Zona("ID_C2_LO_PUB")
            'Perdas econômicas
            cbo_ID_C2_LF_VAL.SelectedValue = Rw_ApwrSpda_Zona("ID_C2_LF_VAL")
            cbo_ID_C2_LO_VAL.SelectedValue = Rw_ApwrSpda_Zona("ID_C2_LO_VAL")
            'Confronto dos estados...
            StrIDT_L2 = Rw_ApwrSpda_Zona("IDT_L2")
            StrIDT_L4 = Rw_ApwrSpda_Zona("IDT_L4")
            ' Only S checks the box, and any other stored value unchecks it. The CheckedChanged
            ' handlers then enable or disable the matching combos.
            If StrIDT_L2 = "S" Then chkL2.Checked = True Else chkL2.Checked = False
            If StrIDT_L4 = "S" Then chkL4.Checked = True Else chkL4.Checked = False
            Return True 'Retorna True por ter carregado a consulta...
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de consulta de dados da zona - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetDataReg", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates and asks for confirmation, then inserts when txt_ID_ZONA is empty and otherwise
    ''' updates that id. It brings the cache up to date and stores the zone count of the chosen
    ''' structure, and of the previous structure when an update moved the zone. It then redraws the
    ''' tree and returns True only after all of this ran.
    ''' </summary>
    Public Function SaveReg() As Boolean
        'Grava ou atualiza o registro de zona...
        Try
            Dim Varáveis As ArrayList
            Dim Cmd_ApwrSpda_Zona As OleDbCommand
            Dim Rw_ApwrSpda_Zona As DataRow
            Dim Dv_ApwrSpda_Zona As DataView
            Dim StrDES_ZONA As String
            Dim Varl_L2 As String = ""
            Dim Varl_L4 As String = ""
            Dim KeySave As Boolean = False
            Dim NUM_QUANTZONA As Single
            Dim IdEstrutAnterior As Object = Nothing
            Dim S1 As String
            Dim S2 As String
            Dim S3 As String
            Dim Dec_NUM_VALMAX As Decimal
            Dim IntDoQuery As Integer
            Dim DaReg As OleDbDataAdapter
            Dim DtReg As DataTable
            Dim StrSQL As String
            '0. Valida os campos obrigatórios...
            If ValidateFields() = False Then
                Return False
            End If
            '1. Efetua o cadastro do novo registro ou atualiza os existentes...
            If txt_ID_ZONA.Text = "" Then KeySave = True
            If MsgBox("Deseja salvar os dados da zona de descrição " & txt_DES_ZONA.Text & " ?", MsgBoxStyle.YesNo, msgbox_Salvar) = MsgBoxResult.No Then
                Return False
            End If
            ' The cleaned description goes to both the database and the cache: apostrophes become
            ' ´ and commas become periods. For example, Sala 1, anexo is saved as Sala 1. anexo.
            StrDES_ZONA = txt_DES_ZONA.Text
            StrDES_ZONA = StrDES_ZONA.Replace("'", "´")
            StrDES_ZONA = StrDES_ZONA.Replace(",", ".")
            'Trata as variáveis de confronto...
            Varl_L2 = "S"
            Varl_L4 = "S"
            Dec_NUM_VALMAX = 0
            'Confronto das opções de perda...
            If chkL2.Checked = False Then Varl_L2 = "N"
            If chkL4.Checked = False Then Varl_L4 = "N"
            ' Converts the display text back to Decimal, after ValidateFields has already replaced
            ' non-numeric text with 0.
            Dec_NUM_VALMAX = txt_NUM_VALMAX.Text
            'Composição do comando insert
            S1 = "Insert Into APWRSPDA_ZONA (DES_ZONA, ID_ESTRUT, ID_C3, ID_B1, ID_B6, NUM_PESSOA, NUM_TEMPO_EXP, ID_C5, ID_C4, NUM_VALMAX, ID_C6, ID_C2_LF, ID_C2_LO, ID_C2_LF_PUB, ID_C2_LO_PUB, ID, ID_C2_LF_VAL, ID_C2_LO_VAL, "
            S1 += "IDT_L2, IDT_L4) "
            '06/01/2020 - Incluído os níveis 2 e 4 suas perdas econômicas nos comandos ApwrSpda_Zona
            S2 = " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            'Composição do comando update
            S3 = "Update APWRSPDA_ZONA SET DES_ZONA = ?, ID_ESTRUT = ?, ID_C3 = ?, ID_B1 = ?, "
            S3 += "ID_B6 = ?, NUM_PESSOA = ?, NUM_TEMPO_EXP = ?, ID_C5 = ?, ID_C4 = ?,"
            S3 += " NUM_VALMAX = ?, ID_C6 = ?, ID_C2_LF = ?, ID_C2_LO = ?,"
            S3 += " ID_C2_LF_PUB = ?, ID_C2_LO_PUB = ?, ID_C2_LF_VAL = ?, ID_C2_LO_VAL = ?"
            S3 = S3 & " , IDT_L2 = ?, IDT_L4 = ?"
            S3 += " Where ID_ZONA = ?"
            Cmd_ApwrSpda_Zona = New OleDbCommand
            With Cmd_ApwrSpda_Zona
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("?", StrDES_ZONA)
                .Parameters.AddWithValue("?", cboEstrut.SelectedValue)
                .Parameters.AddWithValue("?", cboC3.SelectedValue)
                .Parameters.AddWithValue("?", cboB1.SelectedValue)
                .Parameters.AddWithValue("?", cboB6.SelectedValue)
                .Parameters.AddWithValue("?", CDbl(txt_NUM_PESSOA.Text))
                .Parameters.AddWithValue("?", CDbl(txt_TEMPO_EXP.Text))
                .Parameters.AddWithValue("?", cboC5.SelectedValue)
                .Parameters.AddWithValue("?", cboC4.SelectedValue)
                .Parameters.AddWithValue("?", Dec_NUM_VALMAX)
                .Parameters.AddWithValue("?", cboC6.SelectedValue)
                .Parameters.AddWithValue("?", cboC2_lf.SelectedValue)
                .Parameters.AddWithValue("?", cboC2_lo.SelectedValue)
                .Parameters.AddWithValue("?", cboC2_lf_Pub.SelectedValue)
                .Parameters.AddWithValue("?", cboC2_lo_Pub.SelectedValue)
                ' ID is sent only for an insert, between ID_C2_LO_PUB and ID_C2_LF_VAL as in S1.
                ' Adding it for an update would shift every later value by one.
                If KeySave = True Then
                    .Parameters.AddWithValue("?", Id_Atual)
                End If
                .Parameters.AddWithValue("?", cbo_ID_C2_LF_VAL.SelectedValue)
                .Parameters.AddWithValue("?", cbo_ID_C2_LO_VAL.SelectedValue)
                .Parameters.AddWithValue("?", Varl_L2)
                .Parameters.AddWithValue("?", Varl_L4)
                If KeySave = True Then
                    .CommandText = S1 & S2 'insere...
                Else
                    ' The update's last marker is the WHERE on ID_ZONA, so its value is added
                    ' after the two flags.
                    .Parameters.AddWithValue("?", CInt(txt_ID_ZONA.Text))
                    .CommandText = S3 'Atualiza
                End If
                IntDoQuery = .ExecuteNonQuery
            End With
            If KeySave = True Then
                'Recupera o último id inserido...
                DaReg = New OleDbDataAdapter("Select @@Identity", ConnApower_)
                DtReg = New DataTable
                DaReg.Fill(DtReg)
                'Trata de forma a não duplicar o grid...
                DesconsiderarConsulta = True
                txt_ID_ZONA.Text = DtReg.Rows(0)(0).ToString
                DesconsiderarConsulta = False
                DaReg = Nothing
                DtReg = Nothing
                ' Dt_ApwrSpda_Zona is reread with every structure of Id_Atual, as the table
                ' built in Load.
                Dt_ApwrSpda_Zona = Nothing
                Dt_ApwrSpda_Zona = New DataTable
                ' The same join as in Load brings the prefixed structure text and the generated
                ' ID_ZONA into the cache. The tree and the zone count below read them from there.
                StrSQL = "SELECT ('Estrut: ' & APWRSPDA_ESTRUT.DES_ESTRUT) AS DES_ESTRUT, APWRSPDA_ZONA.* FROM APWRSPDA_ZONA, APWRSPDA_ESTRUT "
                StrSQL += " WHERE APWRSPDA_ESTRUT.ID_ESTRUT = APWRSPDA_ZONA.ID_ESTRUT AND APWRSPDA_ESTRUT.ID = " & ModSpda.Id_Atual
                StrSQL += " ORDER BY APWRSPDA_ESTRUT.DES_ESTRUT ASC, APWRSPDA_ZONA.DES_ZONA ASC"
                DaReg = New OleDbDataAdapter(StrSQL, ConnApower_)
                DaReg.Fill(Dt_ApwrSpda_Zona)
            Else
                ' An update changes the cached row in place. The old ID_ESTRUT is kept first, so
                ' the structure the zone left can be recounted.
                Rw_ApwrSpda_Zona = Dt_ApwrSpda_Zona.Select("ID_ZONA = " & txt_ID_ZONA.Text)(0)
                IdEstrutAnterior = Rw_ApwrSpda_Zona("ID_ESTRUT")
                Rw_ApwrSpda_Zona.BeginEdit()
                Rw_ApwrSpda_Zona("DES_ZONA") = StrDES_ZONA
                Rw_ApwrSpda_Zona("ID_ESTRUT") = cboEstrut.SelectedValue
                Rw_ApwrSpda_Zona("ID_C3") = cboC3.SelectedValue
                Rw_ApwrSpda_Zona("ID_B1") = cboB1.SelectedValue
                Rw_ApwrSpda_Zona("ID_B6") = cboB6.SelectedValue
                Rw_ApwrSpda_Zona("NUM_PESSOA") = txt_NUM_PESSOA.Text
                Rw_ApwrSpda_Zona("NUM_TEMPO_EXP") = txt_TEMPO_EXP.Text
                Rw_ApwrSpda_Zona("ID_C5") = cboC5.SelectedValue
                Rw_ApwrSpda_Zona("ID_C4") = cboC4.SelectedValue
                Rw_ApwrSpda_Zona("NUM_VALMAX") = Dec_NUM_VALMAX
                Rw_ApwrSpda_Zona("ID_C6") = cboC6.SelectedValue
                Rw_ApwrSpda_Zona("ID_C2_LF") = cboC2_lf.SelectedValue
                Rw_ApwrSpda_Zona("ID_C2_LO") = cboC2_lo.SelectedValue
                Rw_ApwrSpda_Zona("ID_C2_LF_PUB") = cboC2_lf_Pub.SelectedValue
                Rw_ApwrSpda_Zona("ID_C2_LO_PUB") = cboC2_lo_Pub.SelectedValue
                Rw_ApwrSpda_Zona("ID") = ModSpda.Id_Atual
                Rw_ApwrSpda_Zona("ID_C2_LF_VAL") = cbo_ID_C2_LF_VAL.SelectedValue
                Rw_ApwrSpda_Zona("ID_C2_LO_VAL") = cbo_ID_C2_LO_VAL.SelectedValue
                Rw_ApwrSpda_Zona("IDT_L2") = Varl_L2
                Rw_ApwrSpda_Zona("IDT_L4") = Varl_L4
                Rw_ApwrSpda_Zona.EndEdit()
            End If
            '2. Atualiza a quantidade de zonas no pai...
            NUM_QUANTZONA = 0
            Dv_ApwrSpda_Zona = New DataView(Dt_ApwrSpda_Zona)
            Dv_ApwrSpda_Zona.RowFilter = "Id_Estrut = " & cboEstrut.SelectedValue
            NUM_QUANTZONA = Dv_ApwrSpda_Zona.ToTable.Rows.Count
            'Atualiza a tabela de estruturas...
            With Cmd_ApwrSpda_Zona
                .CommandText = "Update ApwrSpda_Estrut Set NUM_QUANTZONA = ? WHERE Id_Estrut = ?"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", NUM_QUANTZONA)
                .Parameters.AddWithValue("?", cboEstrut.SelectedValue)
                .ExecuteNonQuery()
            End With
            ' Runs only when an update moved the zone, because IdEstrutAnterior stays Nothing for
            ' an insert. The command keeps the UPDATE text set above, so only its two parameters
            ' change. For example, moving a zone from structure 3 to 5 stores the new count of 5
            ' above and the reduced count of 3 here.
            If IdEstrutAnterior Is Nothing = False AndAlso IdEstrutAnterior.ToString <> cboEstrut.SelectedValue.ToString Then
                Dim Dv_Anterior As New DataView(Dt_ApwrSpda_Zona)
                Dv_Anterior.RowFilter = "Id_Estrut = " & IdEstrutAnterior.ToString
                NUM_QUANTZONA = Dv_Anterior.Count
                With Cmd_ApwrSpda_Zona
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", NUM_QUANTZONA)
                    .Parameters.AddWithValue("?", IdEstrutAnterior)
                    .ExecuteNonQuery()
                End With
            End If
            Cmd_ApwrSpda_Zona = Nothing
            'Refresca a sua lista de dados...
            Varáveis = New ArrayList
            Varáveis.Add("DES_ESTRUT")
            Varáveis.Add("ID_ESTRUT")
            Varáveis.Add("ID_ZONA")
            Varáveis.Add("DES_ZONA")
            Varáveis.Add("DES_ZONA")
            Varáveis.Add("NÃO") 'Condição para filtragem....o que estiver do LADO FONTE SERÁ REMOVIDO
            ' Redraws the tree from the view of the selected structure, so it lists only that
            ' structure's zones.
            ModSpda.FillTreeView(Trv, "", True, Dv_ApwrSpda_Zona.ToTable, Varáveis, "", "dd/mm/yyyy", Nothing, True)
            Return True 'Retorna true quando inseriu...
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao salvar os dados do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveReg", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the zone in txt_ID_ZONA after confirmation, and removes it from the cache only when
    ''' the database reports a deleted row. It then redraws the tree, recounts the structure's zones
    ''' and clears the form. It returns False when no id is set, when the user answers No, or on a
    ''' logged error.
    ''' </summary>
    Public Function DeleteReg() As Boolean
        'Remove o registro...
        Try
            If txt_ID_ZONA.Text = "" Then
                MsgBox("Informe um registro válido de zona primeiro a ser excluido !", MsgBoxStyle.Information, "Excluir registro")
                Trv.Focus()
                Return False
            End If
            If MsgBox("Deseja realmente EXCLUIR os dados da zona " & txt_DES_ZONA.Text & " ?" & vbCr & "ATENÇÃO : Ao excluir os dados, não será mais possível a visualização das suas informações...", MsgBoxStyle.YesNo, "Excluir Zona") = MsgBoxResult.No Then
                Return False
            End If
            Dim CmdReg As OleDbCommand
            Dim Cnt As Integer
            'Remove o registro...
            CmdReg = New OleDbCommand
            With CmdReg
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                .CommandText = "Delete * From APWRSPDA_ZONA Where ID_ZONA = ?"
                .Parameters.AddWithValue("?", CInt(txt_ID_ZONA.Text))
                Cnt = .ExecuteNonQuery
                If Cnt > 0 Then
                    'Remove o registro do data table...
                    Dim Rw As DataRow = Dt_ApwrSpda_Zona.Select("ID_ZONA = " & txt_ID_ZONA.Text)(0)
                    ' Delete marks the cached row as Deleted. The DataView below uses the default
                    ' row state filter, so its Count leaves this row out.
                    Rw.Delete()
                End If
            End With
            'Refresca a sua lista de dados...
            Dim Varáveis As New ArrayList
            Varáveis.Add("DES_ESTRUT")
            Varáveis.Add("ID_ESTRUT")
            Varáveis.Add("ID_ZONA")
            Varáveis.Add("DES_ZONA")
            Varáveis.Add("DES_ZONA")
            Varáveis.Add("NÃO") 'Condição para filtragem....o que estiver do LADO FONTE SERÁ REMOVIDO...
            ' Unlike Load and SaveReg, this call passes the whole zone cache rather than a view
            ' filtered by structure.
            Call ModSpda.FillTreeView(Trv, "", True, Dt_ApwrSpda_Zona, Varáveis, "", "dd/mm/yyyy", Nothing, True)
            txt_DES_ZONA.Focus()
            'Atualiza o pai
            Dim NUM_QUANTZONA As Single = 0
            Dim Dv_ApwrSpda_Zona As New DataView(Dt_ApwrSpda_Zona)
            ' Counts by the structure currently selected in cboEstrut. It matches the deleted
            ' zone's structure when that zone was loaded through GetDataReg and the combo was not
            ' changed since.
            Dv_ApwrSpda_Zona.RowFilter = "Id_Estrut = " & cboEstrut.SelectedValue
            NUM_QUANTZONA = Dv_ApwrSpda_Zona.Count
            With CmdReg
                .CommandText = "Update ApwrSpda_Estrut Set NUM_QUANTZONA = ? WHERE Id_Estrut = ?"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", NUM_QUANTZONA)
                .Parameters.AddWithValue("?", cboEstrut.SelectedValue)
                .ExecuteNonQuery()
            End With
            CmdReg = Nothing
            'Limpa os campos....
            ClearFields(False, True)
            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao excluir os dados do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "DeleteReg", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Passes the cached C6 table itself to the lookup dialog. The C2 and C8 buttons below pass
    ''' copies made with ToTable, so changes to those copies do not reach the cache.
    ''' </summary>
    Private Sub btnHc6_Click(sender As Object, e As EventArgs) Handles btnHc6.Click
        'btnHc6
        frm_ConsultaTabela = New frmConsultaTabela 'Instancia o objeto
        With frm_ConsultaTabela
            .IdForm = "btnHc6" 'Informa o Id do form
            .DataTableInfo = Dt_ApwrSpda_C6 'Informa o datatable de consulta
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing 'Limpa o objeto da memória...
    End Sub

    ''' <summary>
    ''' Shows only the LF rows of C2, the same rows that fill cboC2_lf.
    ''' </summary>
    Private Sub btnC2lf_Click(sender As Object, e As EventArgs) Handles btnC2lf.Click
        'btnC2lf
        frm_ConsultaTabela = New frmConsultaTabela 'Instancia o objeto
        Dim Dv_ApwrSpda_C2_lf As New DataView(Dt_ApwrSpda_C2)
        Dv_ApwrSpda_C2_lf.RowFilter = "DES_TIPO = 'LF'"
        With frm_ConsultaTabela
            .IdForm = "btnc2lf" 'Informa o Id do form
            .DataTableInfo = Dv_ApwrSpda_C2_lf.ToTable 'Informa o datatable de consulta
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing 'Limpa o objeto da memória...
    End Sub

    ''' <summary>
    ''' Shows only the LO rows of C2, the rows behind cboC2_lo. Its button is hidden by the IDT_HOSP
    ''' rule.
    ''' </summary>
    Private Sub btnc2lo_Click(sender As Object, e As EventArgs) Handles btnc2lo.Click
        'btnc2lo
        frm_ConsultaTabela = New frmConsultaTabela 'Instancia o objeto
        Dim Dv_ApwrSpda_C2_lo As New DataView(Dt_ApwrSpda_C2)
        Dv_ApwrSpda_C2_lo.RowFilter = "DES_TIPO = 'LO'"
        With frm_ConsultaTabela
            .IdForm = "btnc2lo" 'Informa o Id do form
            .DataTableInfo = Dv_ApwrSpda_C2_lo.ToTable 'Informa o datatable de consulta
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing 'Limpa o objeto da memória...
    End Sub

    ''' <summary>
    ''' Shows the LF rows of C8, the source of cboC2_lf_Pub.
    ''' </summary>
    Private Sub btnc2lfpub_Click(sender As Object, e As EventArgs) Handles btnc2lfpub.Click
        'btnc2lfpub
        frm_ConsultaTabela = New frmConsultaTabela 'Instancia o objeto
        Dim Dv_ApwrSpda_C8_lf As New DataView(Dt_ApwrSpda_C8)
        Dv_ApwrSpda_C8_lf.RowFilter = "DES_TIPO = 'LF'"
        With frm_ConsultaTabela
            .IdForm = "btnc2lfpub" 'Informa o Id do form
            .DataTableInfo = Dv_ApwrSpda_C8_lf.ToTable 'Informa o datatable de consulta
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing 'Limpa o objeto da memória...
    End Sub

    ''' <summary>
    ''' Shows the LO rows of C8, the source of cboC2_lo_Pub.
    ''' </summary>
    Private Sub btnc2lopub_Click(sender As Object, e As EventArgs) Handles btnc2lopub.Click
        'btnc2lopub
        frm_ConsultaTabela = New frmConsultaTabela 'Instancia o objeto
        Dim Dv_ApwrSpda_C8_lo As New DataView(Dt_ApwrSpda_C8)
        Dv_ApwrSpda_C8_lo.RowFilter = "DES_TIPO = 'LO'"
        With frm_ConsultaTabela
            .IdForm = "btnc2lopub" 'Informa o Id do form
            .DataTableInfo = Dv_ApwrSpda_C8_lo.ToTable 'Informa o datatable de consulta
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing 'Limpa o objeto da memória...
    End Sub
End Class
