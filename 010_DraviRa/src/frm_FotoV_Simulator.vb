''' <summary>
''' Simulates the monthly and yearly electricity consumption and cost of a chosen system. Each grid
''' row holds one appliance's power, quantity, hours per day and days of use per month, from which
''' the row's consumption and its monthly cost at the system's tariff are derived and summed into
''' four total boxes. Choosing a system in cboSistema runs GALRAVAN_GetData, which reads the tariff
''' from the cached DTSist table, binds the system's equipment list DtEquipSis to GridEquip and lets
''' GALRAVAN_ConfigGridEquip recompute rows and totals through GALRAVAN_ValidateFields_GridEquip.
''' Rows are added from the equipment catalog DtEquip, removed through a "Retirar" cell or filled in
''' bulk with a default value. btnSave stores the tariff and replaces every stored equipment link of
''' the system with the grid rows. The BLL objects and the system id are Shared, so every instance
''' of the form uses the same ones.
''' </summary>
Public Class frm_FotoV_Simulator
    'Classe e variaveis relativas ao nome do formulário
    Private Shared mVar_Id_Form As String
    'Relaciona o campo  Id Registro
    Private Shared mVar_NameClass As String = ""
    ''' <summary>
    ''' Shared, so each new instance's constructor replaces these objects for all instances; the
    ''' handlers below still re-create them when they find Nothing before use.
    ''' </summary>
    Private Shared ApwrFotoV_SisTBLL As JalriRa.ApwrFotoV_SistBLL
    Private Shared ApwrFotoV_EquipSisBLL As JalriRa.ApwrFotoV_EquipSisBLL
    Private Shared ApwrFotoV_EquipBLL As JalriRa.ApwrFotoV_EquipBLL
    ''' <summary>
    ''' Shared as well: a nonzero id set through ID_SIST stays for later instances and, in Load,
    ''' preselects that system and locks cboSistema.
    ''' </summary>
    Private Shared mVar_ID_SIST As Integer
    Private LibError As Galravan.Library.Log.LibraryError
    Private LibComp As Galravan.Library.Component.LibraryComponent
    ''' <summary>
    ''' Cache of the project's systems; GALRAVAN_GetData queries it only when it is Nothing or
    ''' empty, and btnClear sets it to Nothing to force a reload.
    ''' </summary>
    Private DTSist As DataTable
    ''' <summary>
    ''' Equipment rows of the selected system, bound to GridEquip; btnSelEquip adds rows to it and
    ''' the Retirar cell marks rows deleted in it.
    ''' </summary>
    Private DtEquipSis As DataTable
    ''' <summary>
    ''' Equipment catalog from which btnSelEquip copies default values; it is loaded when Nothing or
    ''' empty and kept afterwards.
    ''' </summary>
    Private DtEquip As DataTable
    ''' <summary>
    ''' Set only after a successful save; btnClose hands the consumption totals to the initial data
    ''' form only when this is True.
    ''' </summary>
    Private Atualizar_FormResult As Boolean = False

    ''' <summary>
    ''' DTSist starts as an empty table, so the first GALRAVAN_GetData call loads the systems from
    ''' the database.
    ''' </summary>
    Public Sub New()
        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        'Inicializa o log de erro
        LibError = New Galravan.Library.Log.LibraryError
        LibComp = New Galravan.Library.Component.LibraryComponent
        ApwrFotoV_SisTBLL = New JalriRa.ApwrFotoV_SistBLL
        ApwrFotoV_EquipSisBLL = New JalriRa.ApwrFotoV_EquipSisBLL
        ApwrFotoV_EquipBLL = New JalriRa.ApwrFotoV_EquipBLL
        DTSist = New DataTable
        DtEquipSis = New DataTable
        DtEquip = New DataTable
    End Sub

    ''' <summary>
    ''' Must be set before the form loads for Load to preselect the system; the value lives in a
    ''' Shared field and outlasts this instance.
    ''' </summary>
    Public Property ID_SIST As Integer
        Get
            Return mVar_ID_SIST
        End Get
        Set(value As Integer)
            mVar_ID_SIST = value
        End Set
    End Property


    ''' <summary>
    ''' Backed by a Shared field, so the value is common to every instance of the form.
    ''' </summary>
    Public Property ID_FORM() As String
        Get
            Return mVar_Id_Form
        End Get
        Set(value As String)
            mVar_Id_Form = value
        End Set
    End Property

    ''' <summary>
    ''' Removes every equipment link of the selected system from the database and drops the local
    ''' copies, leaving the grid unbound.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Try
            '---------------------------------------------------------------------------------------
            'Solicita a confirmação da exclusão para evitar a exclusão sem intenção do usuário...
            If MsgBox("Deseja limpar a lista com os equipamentos relacionados ao sistema " & cboSistema.Text & "?", vbYesNo, "Limpar lista") = MsgBoxResult.No Then
                'Se verificar que houve engano ou alterar de idéia nenhuma ação será realizada
                Exit Sub
            End If
            '===============================================================================================================
            '***************************************************************************************************************
            'deleta todas as informações cadastradas ao sistema
            '===============================================================================================================
            If ApwrFotoV_EquipSisBLL Is Nothing Then ApwrFotoV_EquipSisBLL = New JalriRa.ApwrFotoV_EquipSisBLL
            With ApwrFotoV_EquipSisBLL
                .ID_FTV_SISTEMA = cboSistema.SelectedValue
                ' The delete runs with ID_EQUIP 0 and the system id, the same call btnSave makes
                ' before it re-inserts the grid rows.
                .ID_EQUIP = 0
                .D_sp_APWRFOTOV_EQUIPSIS()
            End With
            '===============================================================================================================
            'Limpamos a Lista
            DTSist = Nothing
            ' With DTSist Nothing the next GALRAVAN_GetData reloads the systems, and with
            ' DtEquipSis Nothing the next btnSelEquip fetches the system's stored list before
            ' adding its row.
            DtEquipSis = Nothing
            ' Once DataSource is Nothing, GALRAVAN_ConfigGridEquip returns at once, so the totals
            ' boxes keep their last values.
            GridEquip.DataSource = Nothing
            '----------------------------------------------------------------------------------------------------
            'configura os campos a de visualização dos valores da lista
            Call GALRAVAN_ConfigGridEquip()
            ' pnlInfo is the panel GALRAVAN_GetData shows for a system with no equipment and that
            ' GALRAVAN_SaveData_EquipPadrao hides after loading the default list.
            pnlInfo.Visible = True
            '****************************************************************************************************************
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao limpar a lista de equipamentos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator011", False, "", "suportetecnico@helpdesk.example", False)
        End Try

    End Sub

    ''' <summary>
    ''' Swaps the default-value panel for the equipment selection panel.
    ''' </summary>
    Private Sub btnInsertOne_Click(sender As Object, e As EventArgs) Handles btnInsertOne.Click
        pnlDefault.Visible = False
        pnlEquip.Visible = True
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            '=======================================================================================================================================================
            If Not IsNumeric(txtTarifa.Text) Then
                MsgBox("Informe caracteres numéricos para o campo de tarifas!", MsgBoxStyle.Information, "Campo inválido")
                txtTarifa.Focus()
                Exit Sub
            End If
            '------------------------------------------------------------------------------------------------------------------------------------
            lblCalc.Visible = True
            lblCalc.Refresh()
            '------------------------------------------------------------------------------------------------------------------------------------
            Call GALRAVAN_ValidateFields_GridEquip(1)
            '=======================================================================================================================================================
            If MsgBox("Deseja salvar todas as informações relacionadas ao simulador de consumo?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                ' Exit Sub inside the Try still runs Finally, so lblCalc is hidden again when the
                ' user declines.
                Exit Sub
            End If
            '=======================================================================================================================================================
            'Salvamos os dados do sistema
            '=======================================================================================================================================================
            If ApwrFotoV_SisTBLL Is Nothing Then ApwrFotoV_SisTBLL = New JalriRa.ApwrFotoV_SistBLL
            If ApwrFotoV_EquipSisBLL Is Nothing Then ApwrFotoV_EquipSisBLL = New JalriRa.ApwrFotoV_EquipSisBLL
            '--------------------------------------------------------------------------------------------------------------------------------------------------------
            With ApwrFotoV_SisTBLL
                .NUM_CONSUMOVALTARIFA = txtTarifa.Text
                .ID_SIST = cboSistema.SelectedValue
                .U_sp_APWRFOTOV_SIST_TARIFA()
                ' The cached DTSist row gets the new tariff here. GALRAVAN_GetData only queries
                ' DTSist again when it is empty, so without this the old tariff would come back
                ' when the system is reselected.
                Dim DT As DataRow() = If(DTSist Is Nothing, New DataRow() {}, DTSist.Select(ApwrFotoV_SisTBLL._ID_SIST & " = " & cboSistema.SelectedValue))
                ' Only the first matching row is changed; a system absent from the cache leaves
                ' the cache untouched.
                If DT.Count > 0 Then
                    DT(0).BeginEdit()
                    DT(0)(ApwrFotoV_SisTBLL._NUM_CONSUMOVALTARIFA) = txtTarifa.Text
                End If
            End With
            '-------------------------------------------------------------------------------------------------------------------------------------------------------
            With ApwrFotoV_EquipSisBLL
                .ID_FTV_SISTEMA = cboSistema.SelectedValue
                .ID_EQUIP = 0
                ' Every stored link of the system is deleted first and then each grid row is
                ' inserted, so afterwards the database holds exactly the rows the grid shows.
                .D_sp_APWRFOTOV_EQUIPSIS()
                ' Ct shifts the numeric columns by one: 3 + 1 reads column 4 (NUM_POT) and 9 + 1
                ' reads column 10 (NUM_TENSAO), while columns 1 and 2 give the equipment and
                ' system ids, so the grid's column order must match this mapping.
                Dim Ct As Integer = 1
                For Each Row As DataGridViewRow In GridEquip.Rows
                    .ID_EQUIP = Row.Cells(1).Value
                    .ID_FTV_SISTEMA = Row.Cells(2).Value
                    .NUM_POT = Row.Cells(3 + Ct).Value
                    .NUM_QTDAP = Row.Cells(4 + Ct).Value
                    .NUM_HORASDIA = Row.Cells(5 + Ct).Value
                    .NUM_USOMES = Row.Cells(6 + Ct).Value
                    .NUM_CONSUMO = Row.Cells(7 + Ct).Value
                    .NUM_VALORMES = Row.Cells(8 + Ct).Value
                    .NUM_TENSAO = Row.Cells(9 + Ct).Value
                    ' Every row is stored with IDT_PADRAO "T", whatever value the row held.
                    .IDT_PADRAO = "T"
                    .IU_sp_APWRFOTOV_EQUIPSIS()
                Next
            End With
            '---------------------------------------------------------------------------------------------------------------------------------------------------------
            Atualizar_FormResult = True
            MsgBox(msgbox_ConfirmSave, MsgBoxStyle.Information, msgbox_TitConfirmSave)
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações do simulador de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator010", False, "", "suportetecnico@helpdesk.example", False)
        Finally
            lblCalc.Visible = False
            lblCalc.Refresh()
        End Try
        '-------------------------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Toggles the default-value panel and raises it above the other controls when shown.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefault.Click
        pnlDefault.Visible = Not pnlDefault.Visible

        If pnlDefault.Visible Then
            pnlDefault.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Writes one value into the chosen numeric column of every grid row.
    ''' </summary>
    Private Sub btnDefaultValue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDefaultValue.Click
        Try
            ' SE VALOR RECEBEU PONTO TROCAR POR VÍRGULA----------------------
            Dim M_index As Object = Nothing
            '----------------------------------------------------------------------------------------------------
            If txtValDefault.Text = "" Then
                MsgBox("Informe o valor do campo a ser preenchido!", MsgBoxStyle.Information, "Campo inválido")
                txtValDefault.Focus()
                Exit Sub
            End If
            ' Commas and periods become the locale's decimal separator before IsNumeric, so both separators are accepted as input.
            txtValDefault.Text = txtValDefault.Text.Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            ' Under a culture whose decimal separator is a comma, "2.5" has become "2,5"; text
            ' holding both separators, such as "1.234,5", ends up with two of the same and fails
            ' this check.
            If Not IsNumeric(txtValDefault.Text) Then
                MsgBox("Informe valores numéricos para o campo!", MsgBoxStyle.Information, "Apenas números")
                txtValDefault.Focus()
                Exit Sub
            End If
            '-------------------------------------------------------------------------------------------------------------------
            Dim Index As Integer = 4
            If cboField.SelectedIndex < 0 Then
                MsgBox("Selecione o campo a ser preenchido!", MsgBoxStyle.Information, "Campo inválido")
                cboField.Focus()
                Exit Sub
            End If
            ' Only the chosen cells are written and recolored; consumption, monthly value and the
            ' totals stay as they were until btnCalcCons or a save recomputes them.
            For Each Row As DataGridViewRow In GridEquip.Rows
                Row.Cells(Index + cboField.SelectedIndex).Value = txtValDefault.Text
                Call GALRAVAN_ConfigGridCell(Row.Index, Index + cboField.SelectedIndex)
            Next
            MsgBox("Campos padronizados com sucesso!", MsgBoxStyle.Information, "Padronização")
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao setar os valores padrões para os campos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator009", False, "", "suportetecnico@helpdesk.example", False)
        End Try

    End Sub

    Private Sub btnCancelDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelDefault.Click
        pnlDefault.Visible = False
    End Sub

    ''' <summary>
    ''' Recomputes every row and the four total boxes on demand.
    ''' </summary>
    Private Sub btnCalcCons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalcCons.Click
        Call GALRAVAN_ValidateFields_GridEquip(0)
    End Sub

    Private Sub btnCancelEquip_Click(sender As Object, e As EventArgs) Handles btnCancelEquip.Click
        pnlEquip.Visible = False
    End Sub

    ''' <summary>
    ''' Adds the equipment chosen in cboEquip to the selected system's list, copying its default
    ''' values from the catalog.
    ''' </summary>
    Private Sub btnSelEquip_Click(sender As Object, e As EventArgs) Handles btnSelEquip.Click
        Try
            ' A non-numeric SelectedValue means no catalog item is selected.
            If Not IsNumeric(cboEquip.SelectedValue) Then
                MsgBox("Selecione um equipamento válido primeiro que não se encontre já inserido na lista!", MsgBoxStyle.Information, "Equipamento inválido")
                cboEquip.Focus()
                Exit Sub
            End If
            Dim ID_EQIP As Integer = cboEquip.SelectedValue
            ' The duplicate check runs against the local table only; an id already present is
            ' rejected before anything is loaded.
            If DtEquipSis IsNot Nothing Then
                If DtEquipSis.Select(ApwrFotoV_EquipSisBLL._ID_EQUIP & " = " & ID_EQIP).Length > 0 Then
                    MsgBox("O equipamento " & cboEquip.Text & " já se encontra inserido na lista. Selecione outro equipamento por favor!", MsgBoxStyle.Information, "Equipamento já relacionado")
                    cboEquip.Focus()
                    Exit Sub
                End If
            End If
            '------------------------------------------------------------------------------------------------------------------------------
            Dim ValidateReload As Boolean = False
            If ApwrFotoV_EquipBLL Is Nothing Then ApwrFotoV_EquipBLL = New JalriRa.ApwrFotoV_EquipBLL
            If DtEquip Is Nothing Then
                DtEquip = New DataTable
                ValidateReload = True 'habilita o carregamento dos equipamentos cadastrados
            End If
            ' An empty catalog counts as not loaded, so an empty first load is retried on the next
            ' click.
            If DtEquip.Rows.Count <= 0 Then ValidateReload = True
            '------------------------------------------------------------------------------------------------------------------------------
            If ValidateReload Then
                'Aqui caso o carregamento ainda não tenha sido realizado faremos toda a carga da lista
                ApwrFotoV_EquipBLL.ID_EQUIP = 0
                ' The whole catalog is read into DtEquip and kept for later clicks.
                DtEquip = ApwrFotoV_EquipBLL.S_sp_APWRFOTOV_EQUIP()
            End If
            '=======================================================================================================
            '=======================================================================================================
            Dim AAENGE_Vals(10) As Object
            With ApwrFotoV_EquipBLL
                ' Takes the first catalog row with that id; when none exists, indexing with (0)
                ' throws and the error is logged with no row added.
                Dim Dtr As DataRow = DtEquip.Select(ApwrFotoV_EquipBLL._ID_EQUIP & " = " & cboEquip.SelectedValue)(0)
                ' After btnClear DtEquipSis is Nothing, so the system's stored list is fetched
                ' first and the new row joins that table.
                If DtEquipSis Is Nothing Then ApwrFotoV_EquipSisBLL.ID_FTV_SISTEMA = cboSistema.SelectedValue : DtEquipSis = ApwrFotoV_EquipSisBLL.S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema_Full()
                ' NewRow gives the row the table's schema, so the column names assigned below must
                ' exist in the list loaded for the system.
                Dim NRow As DataRow = DtEquipSis.NewRow()
                'Perfaz a inserção de novo registro no Grid enviado
                'o comando NewRow() inicializa automáticamente o registro com seus valores padrões
                NRow("ID_EQUIP") = ID_EQIP : AAENGE_Vals(0) = ID_EQIP
                NRow("ID_FTV_SISTEMA") = cboSistema.SelectedValue : AAENGE_Vals(1) = cboSistema.SelectedValue
                NRow("DES_EQUIP") = cboEquip.Text : AAENGE_Vals(2) = cboEquip.Text
                NRow("NUM_POT") = Dtr.Item(._NUM_POT) : AAENGE_Vals(3) = Dtr.Item(._NUM_POT)
                NRow("NUM_QTDAP") = Dtr.Item(._NUM_QTDAP) : AAENGE_Vals(4) = Dtr.Item(._NUM_QTDAP)
                NRow("NUM_HORASDIA") = Dtr.Item(._NUM_HORASDIA) : AAENGE_Vals(5) = Dtr.Item(._NUM_HORASDIA)
                NRow("NUM_USOMES") = Dtr.Item(._NUM_USOMES) : AAENGE_Vals(6) = Dtr.Item(._NUM_USOMES)
                NRow("NUM_CONSUMO") = Dtr.Item(._NUM_CONSUMO) : AAENGE_Vals(7) = Dtr.Item(._NUM_CONSUMO)
                NRow("NUM_VALORMES") = Dtr.Item(._NUM_VALORMES) : AAENGE_Vals(8) = Dtr.Item(._NUM_VALORMES)
                NRow("NUM_TENSAO") = Dtr.Item(._NUM_TENSAO) : AAENGE_Vals(9) = Dtr.Item(._NUM_TENSAO)
                NRow("IDT_PADRAO") = Dtr.Item(._IDT_PADRAO) : AAENGE_Vals(10) = Dtr.Item(._IDT_PADRAO)
                ' While the grid is bound to DtEquipSis the added row shows through binding,
                ' carrying the catalog's stored consumption and monthly value until the next
                ' recalculation.
                DtEquipSis.Rows.Add(NRow)
            End With
            '---------------------------------------------------------------------------------------------
            '---------------------------------------------------------------------------------------------
            If GridEquip.Rows.Count <= 1 Then
                'recarrega o DataGrid com as informações SomentLeitura
                'fecha as informações e recarrega a lista inicial...
                GridEquip.DataSource = Nothing
                ' Rebinding happens only when the grid has at most one row, which covers the
                ' unbound grid left by btnClear; GALRAVAN_ConfigGridEquip then recomputes rows and
                ' totals.
                GridEquip.DataSource = DtEquipSis
                '--------------------------------------------------------------
                'configura os campos a serem alterados pelo usuário.
                'Nos quais será possível editar informações
                '--------------------------------------------------------------
                Call GALRAVAN_ConfigGridEquip()
                '------------------------------------------------------------------------
            End If
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao relacionar o equipamento com a lista para simulação - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator006", False, "", "suportetecnico@helpdesk.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the equipment selection panel and brings it to the front when shown.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        '====================================================================================
        'exibe ou oculta o painel de inserção de equipamentos
        '====================================================================================
        pnlEquip.Visible = Not pnlEquip.Visible
        If pnlEquip.Visible Then
            'aqui trazemos o panel de cadastro de equipamentos para frente
            pnlEquip.BringToFront()
        End If
    End Sub

    Private Sub btnInsertPadrao_Click(sender As Object, e As EventArgs) Handles btnInsertPadrao.Click
        Call GALRAVAN_SaveData_EquipPadrao()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Only after a save, and only when the initial data form exists, are its monthly and
        ' yearly consumption boxes given this form's totals; the form closes with DialogResult
        ' Cancel in every case.
        If frm_FotoVInitialData IsNot Nothing And Atualizar_FormResult Then
            With frm_FotoVInitialData
                .txtNUM_CONSUMOMES.Text = txtConsumoMes.Text
                .txtNUM_CONSUMOANO.Text = txtTotalAno.Text
            End With
        End If
        Me.DialogResult = DialogResult.Cancel
        ' Dispose closes and releases this instance; the Shared fields keep their values for the
        ' next one.
        Me.Dispose(True)
    End Sub

    '############################################################################################################################
#Region "Contantes para manipulação e controle do formulário do Grid"

    ''' <summary>
    ''' WithEvents, so each assignment in GridEquip_EditingControlShowing moves the KeyPress handler
    ''' onto the grid's current editing control.
    ''' </summary>
    Private WithEvents txtNumeric As New DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' Colors the edited cell and, for the input columns, recomputes that row's consumption and
    ''' monthly value.
    ''' </summary>
    Private Sub GridEquip_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridEquip.CellEndEdit
        ' The cell starts coral and turns white only for a numeric value above zero, the same rule
        ' GALRAVAN_ConfigGridCell applies.
        GridEquip.CurrentCell.Style.BackColor = Color.LightCoral
        If IsNumeric(GridEquip.CurrentCell.Value) Then
            If GridEquip.CurrentCell.Value > 0 Then GridEquip.CurrentCell.Style.BackColor = Color.White
        End If
        Select Case e.ColumnIndex
            ' Column 9 is in the list, so a value typed into the monthly value cell is overwritten
            ' by tariff times consumption; edits to columns 8 and 10 recompute nothing.
            Case 4, 5, 6, 7, 9 'Aqui Verificamos as células que desejamos validar os dados
                Dim VAL_POT As Double = 0
                Dim VAL_QTD As Double = 0
                Dim VAL_HORAS As Double = 0
                Dim VAL_USOMES As Double = 0
                Dim VAL_CONSUMO As Double = 0
                Dim VAL_MES As Double = 0
                Dim VAL_TAR As Double = 0
                With GridEquip.Rows(e.RowIndex)
                    '======================================================================
                    'Calcula os valores e insere os resultados nas células apropriadas...
                    '------------------------------------------------------------------------------------------
                    If IsNumeric(.Cells(4).Value) Then VAL_POT = .Cells(4).Value
                    If IsNumeric(.Cells(5).Value) Then VAL_QTD = .Cells(5).Value
                    If IsNumeric(.Cells(6).Value) Then VAL_HORAS = .Cells(6).Value
                    If IsNumeric(.Cells(7).Value) Then VAL_USOMES = .Cells(7).Value
                    If IsNumeric(txtTarifa.Text) Then VAL_TAR = txtTarifa.Text
                    ' The minutes cancel out, leaving QTD × POT/1000 × HORAS × USOMES. Example: 2
                    ' units of 100 W used 5 hours a day on 30 days give 2 × (0.1 × 300 × 30) / 60
                    ' = 30; at a tariff of 0.80 the monthly value is 24.00.
                    VAL_CONSUMO = VAL_QTD * (VAL_POT / 1000 * (VAL_HORAS * 60) * VAL_USOMES) / 60
                    ' Results are stored as text formatted to two decimals; later reads convert
                    ' that text back to a number implicitly.
                    .Cells(8).Value = FormatNumber(VAL_CONSUMO, 2)
                    VAL_MES = VAL_TAR * VAL_CONSUMO
                    .Cells(9).Value = FormatNumber(VAL_MES, 2)
                    Call GALRAVAN_ConfigGridCell(e.RowIndex, 8)
                    Call GALRAVAN_ConfigGridCell(e.RowIndex, 9)
                    '==========================================================================
                End With

        End Select
        ' Commits the current cell's value; the four total boxes are not updated by cell edits.
        GridEquip.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' DirectCast requires a text box editing control, so every editable column must be a text
    ''' column; any other control type throws here.
    ''' </summary>
    Private Sub GridEquip_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GridEquip.EditingControlShowing
        txtNumeric = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
    End Sub
    'Criação de eventos para a inserção de apenas valores numéricos
    ' Dentro do evento KeyPress, se o valor não for número, ponto, vírgula nem tecla de controle,
    ' a tecla é ignorada
    Private Sub txtNumeric_KeyPress(ByVal sender As System.Object, _
         ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumeric.KeyPress

        'recebe o índice da coluna atual
        Dim lvar_Index As Integer = GridEquip.CurrentCell.ColumnIndex

        ' Columns below 4 are left unfiltered; from column 4 on only digits, control keys, '.' and
        ' ',' get through.
        If lvar_Index < 4 Then
            'se a coluna atual selecionada for menor  que 4 o limite de campos editáveis
            'nós saímos.
            Exit Sub
        End If

        Dim Validate As Boolean

        ' Control characters such as Backspace stay allowed so entries can still be erased.
        Validate = Not Char.IsControl(e.KeyChar) And _
             Not Char.IsDigit(e.KeyChar) And _
             Not e.KeyChar = "." And _
             Not e.KeyChar = ","
        If Validate = True Then
            e.Handled = True
            Exit Sub
        End If

        'Não aceita mais de uma virgula
        Validate = e.KeyChar = "." And txtNumeric.Text.Contains(".") Or _
                   e.KeyChar = "," And txtNumeric.Text.Contains(",")
        If Validate = True Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click on a cell whose value reads "Retirar" in any letter case removes that equipment from
    ''' the system, first in the database and then in the local table.
    ''' </summary>
    Private Sub GridEquip_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridEquip.CellContentClick
        Try
            Dim have As Object = Nothing
            With GridEquip
                ' Matching is on the cell's text only, so any cell showing that text acts as the
                ' remove action.
                Select Case .CurrentCell.Value.ToString.ToLower
                    Case "Retirar".ToLower
                        '-------------------------------------------------------
                        'Deleta a Ftv_Sistema alterado
                        'Verificando se a célula em questão se refere a uma deleção do registro em questão...
                        '==========================================
                        'Verificando se o sistema foi preenchido
                        If Not IsNumeric(cboSistema.SelectedValue) Then
                            MsgBox("Não foi informado um sistema válido. Verifique por favor!", MsgBoxStyle.Information, "Sistema inválido")
                            cboSistema.Focus()
                            Exit Sub
                        End If
                        '-----------------------------------------------------------------------
                        Dim ID_EQUIP As Integer = 0
                        Dim ID_FTV_SISTEMA As Integer = 0
                        Dim DES_EQUIP As String = ""
                        ' Cells are looked up by the column names the BLL exposes, which must
                        ' match the grid's column names.
                        ID_EQUIP = .Rows(e.RowIndex).Cells(ApwrFotoV_EquipSisBLL._ID_EQUIP).Value
                        DES_EQUIP = .Rows(e.RowIndex).Cells(ApwrFotoV_EquipSisBLL._DES_EQUIP).Value
                        '--------------------------------------------------------------------------------------------------------------------------
                        If MsgBox("Deseja retirar do simulador de consumo o equipamento " & DES_EQUIP & "?", MsgBoxStyle.YesNo, "Retirar equipamento") = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        '------------------------------------------------------------------------------------------------------------------------------------------
                        '--------------------------------------------------------------------------------------------------------------------------
                        If Not ApwrFotoV_EquipSisBLL Is Nothing Then
                            ApwrFotoV_EquipSisBLL.ID_EQUIP = ID_EQUIP
                            ApwrFotoV_EquipSisBLL.ID_FTV_SISTEMA = cboSistema.SelectedValue
                            ' The delete result is used as a Boolean; the local row is removed
                            ' only when it reports success, so a failed delete leaves the grid as
                            ' it was.
                            have = ApwrFotoV_EquipSisBLL.D_sp_APWRFOTOV_EQUIPSIS()
                            If have Then
                                '----------------------------------------------------------------------------------------------------------------------------
                                'retira o registro da lista apenas se as informações tiverem sido excluídas do banco
                                Dim ContDT As DataRow = DtEquipSis.Select(ApwrFotoV_EquipSisBLL._ID_EQUIP & " = " & ID_EQUIP & " And " & ApwrFotoV_EquipSisBLL._ID_FTV_SISTEMA & " = " & cboSistema.SelectedValue)(0)
                                ContDT.Delete()
                            End If
                        End If
                End Select
            End With
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao retirar o equipamento da lista para simulação de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator007", False, "", "suportetecnico@helpdesk.example", False)
        End Try
    End Sub

#End Region

    '############################################################################################################################
#Region "Formulário de informações iniciais do Simulador"

    Private Sub frm_FotoV_Simulator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            cboSistema.Enabled = True
            ' The install directory and the project id are resolved only while still empty or
            ' zero; the project id filters the systems loaded by GALRAVAN_FillCbo and
            ' GALRAVAN_GetData.
            If Diretorio = "" Then Diretorio = GetAppInstall()
            If Id_Tactual = 0 Then Id_Tactual = Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & My.Settings.File_Dratevio)
            ' Filling or setting cboSistema may raise SelectedValueChanged and run
            ' GALRAVAN_GetData more than once; the DTSist cache limits the systems query to the
            ' first run, while the equipment list is fetched on each.
            Call GALRAVAN_FillCbo() 'Carrega o combobox de sistemas cadastrados 
            If ApwrFotoV_EquipBLL Is Nothing Then ApwrFotoV_EquipBLL = New JalriRa.ApwrFotoV_EquipBLL
            ApwrFotoV_EquipBLL.FillCbo_Sistema(cboEquip, False)
            ' A preset system is selected and the combo locked, so the form then works on that
            ' system only.
            If mVar_ID_SIST > 0 Then
                cboSistema.SelectedValue = mVar_ID_SIST
                cboSistema.Enabled = False
            End If
            ' Binding the combo raises no SelectedValueChanged under Mono, so the system shown is loaded here.
            Call GALRAVAN_GetData(0)
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de simulação de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator008", False, "", "suportetecnico@helpdesk.example", False)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Each of the three combo KeyPress handlers hands its combo to AutoComplete through a local
    ''' variable and assigns it back to the field afterwards.
    ''' </summary>
    Private Sub cboEquip_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboEquip.KeyPress
        Dim Cboobj As ComboBox = cboEquip
        AutoComplete(Cboobj, e, True, Nothing, False)
        cboEquip = Cboobj
    End Sub

    Private Sub cboEquip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEquip.SelectedIndexChanged
    End Sub

    Private Sub cboField_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboField.KeyPress
        Dim Cboobj As ComboBox = cboField
        AutoComplete(Cboobj, e, True, Nothing, False)
        cboField = Cboobj
    End Sub

    Private Sub cboField_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboField.SelectedIndexChanged
    End Sub

    Private Sub cboSistema_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboSistema.KeyPress
        Dim Cboobj As ComboBox = cboSistema
        AutoComplete(Cboobj, e, True, Nothing, False)
        cboSistema = Cboobj
    End Sub

    Private Sub cboSistema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSistema.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Every change of selected system reloads the tariff and equipment list; when the new system
    ''' is in DTSist, unsaved grid edits of the previous one are replaced.
    ''' </summary>
    Private Sub cboSistema_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboSistema.SelectedValueChanged
        Call GALRAVAN_GetData(0)
    End Sub

    ''' <summary>
    ''' Recomputes every row of GridEquip, repairs and colors the numeric cells, and writes the four
    ''' totals; returns True, or False after logging an error.
    ''' </summary>
    Public Function GALRAVAN_ValidateFields_GridEquip(ByVal IndexCol As Integer)
        Try
            '-----------------------------------------------------------------------------------------------------------
            lblCalc.Visible = True
            lblCalc.Refresh()
            Dim VAL_DOUBLE As Double = 0
            Dim VAL_QT As Double = 0 'FORMULA=Qtd_APare*(Pot_unit/1000*Horas_dia*60*Qt_diamês)/60
            Dim VAL_TAR As Double = 0
            Dim VAL_TOT As Double = 0
            Dim VAL_Cons As Double = 0
            Dim VAL_MES As Double = 0
            ' A non-numeric tariff counts as 0, which makes every monthly value 0.
            If IsNumeric(txtTarifa.Text) Then VAL_TAR = txtTarifa.Text

            '#######################################################################################################################
            With GridEquip
                ' Columns 4 to 10 run in order within each row, and the order matters: cells 4 to
                ' 7 have already been replaced by 0 when not numeric before column 8 computes
                ' consumption from them, and column 9 reads the consumption just written to column
                ' 8.
                For i As Integer = 0 To .RowCount - 1
                    'Teste se é numérico
                    For k As Integer = 4 To 10
                        '-------------------------------------------------------------------------------------------------------------------------------------------
                        .Rows(i).Cells(k).Style.BackColor = Color.White
                        Select Case .Rows(i).Cells(k).ColumnIndex
                            Case 4
                                If IsNumeric(.Rows(i).Cells(k).Value) Then VAL_Cons += .Rows(i).Cells(k).Value
                            Case 5
                                If IsNumeric(.Rows(i).Cells(k).Value) Then VAL_DOUBLE += .Rows(i).Cells(k).Value
                            Case 8
                                ' VAL_QT adds the row's monthly consumption with the same formula
                                ' as GridEquip_CellEndEdit but reads cells by column name, so the
                                ' bound columns must be named NUM_QTDAP, NUM_POT, NUM_HORASDIA and
                                ' NUM_USOMES.
                                If IsNumeric(.Rows(i).Cells(6).Value) And IsNumeric(.Rows(i).Cells(7).Value) Then _
                                    VAL_QT = VAL_QT + ((.Rows(i).Cells("NUM_QTDAP").Value) * ((((.Rows(i).Cells("NUM_POT").Value) / 1000) * ((.Rows(i).Cells("NUM_HORASDIA").Value) * 60)) * (.Rows(i).Cells("NUM_USOMES").Value))) / 60
                                ' Written unformatted, unlike column 9 here and the consumption
                                ' set in GridEquip_CellEndEdit.
                                .Rows(i).Cells(k).Value = ((.Rows(i).Cells("NUM_QTDAP").Value) * ((((.Rows(i).Cells("NUM_POT").Value) / 1000) * ((.Rows(i).Cells("NUM_HORASDIA").Value) * 60)) * (.Rows(i).Cells("NUM_USOMES").Value))) / 60
                            Case 9 ' Valor em R$/mês de um aparelho com certo consumo
                                ' Example: consumption 30 at tariff 0.80 gives 24.00, which is
                                ' also added to VAL_TOT.
                                VAL_MES = VAL_TAR * (.Rows(i).Cells(8).Value)
                                .Rows(i).Cells(k).Value = FormatNumber(VAL_MES, 2)
                                If IsNumeric(.Rows(i).Cells(k).Value) Then VAL_TOT += .Rows(i).Cells(k).Value
                        End Select
                        ' A cell still not numeric is set to 0 and colored coral; zero or negative
                        ' values keep their value but are colored coral too.
                        If Not IsNumeric(.Rows(i).Cells(k).Value) Then
                            .Rows(i).Cells(k).Value = 0
                            .Rows(i).Cells(k).Style.BackColor = Color.LightCoral
                        ElseIf .Rows(i).Cells(k).Value <= 0 Then
                            'caso seja menor ou igual a zero com sinal negativo
                            .Rows(i).Cells(k).Style.BackColor = Color.LightCoral
                        End If
                    Next
                Next
                '#######################################################################################################################
            End With

            '#######################################################################################################################
            'Aqui faremos os cálculos dos totais após os calculos totais do GridEquip...
            txtConsumoMes.Text = FormatNumber(VAL_QT, 2)
            ' Yearly figures are twelve times the monthly ones: a monthly consumption of 30 gives
            ' 360.00 and a monthly value of 24.00 gives 288.00.
            txtTotalAno.Text = FormatNumber(VAL_QT * 12, 2)
            txtValMes.Text = FormatNumber(VAL_TOT, 2)
            txtValAno.Text = FormatNumber(VAL_TOT * 12, 2)
            Return True
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao validar os campos de equipamentos para simulação - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator008", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        Finally
            ' The progress label shown at the start is hidden again whether the loop succeeded or
            ' failed.
            lblCalc.Visible = False
            lblCalc.Refresh()
        End Try
    End Function

    ''' <summary>
    ''' Resets the form's top-level controls except the one named by ExcludeComponent: text boxes
    ''' emptied, check boxes checked, combo boxes given SelectedValue -1. Only Me.Controls is
    ''' walked, so controls inside panels are left alone, and matching is on the exact type name, so
    ''' subclasses of these controls are skipped.
    ''' </summary>
    Private Sub GALRAVAN_ClearFields(Optional ByVal ExcludeComponent As String = "")
        For Each Ctrl As Control In Me.Controls 'Here Me is nothing but the form object
            If Not Ctrl.Name.ToLower = ExcludeComponent.ToLower Then
                Dim TypeName As String = Ctrl.GetType.Name.ToLower
                If TypeName = "textbox".ToLower Then
                    DirectCast(Ctrl, TextBox).Text = ""
                ElseIf TypeName = "checkbox".ToLower Then
                    DirectCast(Ctrl, CheckBox).Checked = True
                ElseIf TypeName = "combobox".ToLower Then
                    Dim CMB As ComboBox = DirectCast(Ctrl, ComboBox)
                    CMB.SelectedValue = -1
                End If
            End If
        Next
    End Sub

    Private Function GALRAVAN_ValidateFields() As Boolean

    End Function

    ''' <summary>
    ''' Loads the selected system's tariff and equipment list and binds the list to the grid;
    ''' returns False when no numeric system is selected or on error, True otherwise.
    ''' </summary>
    Public Function GALRAVAN_GetData(ByVal CodReg As Integer)
        Try
            pnlInfo.Visible = False
            Dim ValidateReload As Boolean = False
            If ApwrFotoV_SisTBLL Is Nothing Then ApwrFotoV_SisTBLL = New JalriRa.ApwrFotoV_SistBLL
            If ApwrFotoV_EquipSisBLL Is Nothing Then ApwrFotoV_EquipSisBLL = New JalriRa.ApwrFotoV_EquipSisBLL
            '----------------------------------------------------------------------------------------------------------------------------------------
            Call GALRAVAN_ClearFields(cboSistema.Name.ToString)
            txtConsumoMes.Text = "0"
            txtTotalAno.Text = "0"
            txtValAno.Text = FormatNumber("0", 2)
            txtValMes.Text = FormatNumber("0", 2)
            'Verifico a necessidade de carregar as informações da Tab localmente:
            If DTSist Is Nothing Then DTSist = New DataTable : ValidateReload = True 'habilita o carregamento do sistema caso a variável me dt ainda não tenha sido inicializado
            If DTSist.Rows.Count <= 0 Then ValidateReload = True
            'So carregamos o DT se não foi iniciado 
            If ValidateReload Then
                'Aqui caso o carregamento ainda não tenha sido realizado faremos toda a carga da lista
                With ApwrFotoV_SisTBLL
                    .ID = Id_Tactual
                    'Aqui trazemos São Carregadas as informações necessárias.............
                    DTSist = .S_sp_APWRFOTOV_SIST
                End With
            End If
            '======================================================================================================================
            '=======================================================================================================================================================
            If Not IsNumeric(cboSistema.SelectedValue) Then Return False
            ' The system row is found by id in the cache; when it is missing, the grid and
            ' DtEquipSis keep the previous list while the totals stay zeroed.
            Dim DT As DataRow() = DTSist.Select(ApwrFotoV_SisTBLL._ID_SIST & " = " & cboSistema.SelectedValue.ToString)
            If DT.Count > 0 Then
                ' Prefixing "0" turns an empty or null tariff into "0", which parses to 0; a
                ' stored 12 becomes "012" and still parses to 12. Double.Parse follows the current
                ' culture's separators.
                txtTarifa.Text = FormatNumber(Double.Parse("0" & DT(0)(ApwrFotoV_SisTBLL._NUM_CONSUMOVALTARIFA).ToString).ToString, 2)
                '--------------------------------------------------------------------------
                'carrega, armazena e preenche a lista de equipamentos relacionados a este Sistema
                With ApwrFotoV_EquipSisBLL
                    .ID_FTV_SISTEMA = cboSistema.SelectedValue
                    ' The list is fetched from the database on every call rather than cached like
                    ' DTSist.
                    DtEquipSis = .S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema_Full()

                    '---------------------------------------------------------------------------------------------------------------------
                    'recarrega o DataGrid com as informações salvas no banco
                    GridEquip.DataSource = DtEquipSis
                    'configura os campos a de visualização dos valores da lista
                    Call GALRAVAN_ConfigGridEquip()
                    '-----------------------------------------------------------------------------------------------------------
                    If DtEquipSis.Rows.Count <= 0 Then
                        'caso não exista nenhum equipamento lista relacionado ao sistema exibimos o formulário de cadastro...
                        pnlInfo.Visible = True
                    End If
                End With
            End If
            Return True
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator001", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        End Try

    End Function

    Public Function GALRAVAN_SaveData(ByVal CodReg As Integer)
        Try
            If Not GALRAVAN_ValidateFields() Then Return False
            '=======================================================================================================
            If CodReg <= 0 Then
                If MsgBox("Deseja SALVAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                    Return False
                End If
            Else
                If MsgBox("Deseja EDITAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then
                    Return False
                End If
            End If
            Return True
            '#######################################################################################################################
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator002", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Asks the BLL to insert the default equipment list for the selected system; when that reports
    ''' True, pnlInfo is hidden and the list is reloaded, rebound and recalculated.
    ''' </summary>
    Public Function GALRAVAN_SaveData_EquipPadrao()
        Try
            '=================================================================================
            If Not IsNumeric(cboSistema.SelectedValue) Then
                MsgBox("Informe um sistema válido primeiro!", MsgBoxStyle.Information, "Sistema inválido")
                cboSistema.Focus()
                Return False
            End If
            If ApwrFotoV_EquipSisBLL Is Nothing Then ApwrFotoV_EquipSisBLL = New JalriRa.ApwrFotoV_EquipSisBLL
            Dim VarRet As Object
            With ApwrFotoV_EquipSisBLL
                .ID_FTV_SISTEMA = cboSistema.SelectedValue
                .IDT_PADRAO = "T"
                VarRet = .IU_sp_APWRFOTOV_EQUIPSIS_Padrao()
                ' Any result other than True leaves the grid and pnlInfo unchanged and shows no
                ' message.
                If VarRet = True Then
                    pnlInfo.Visible = False
                    MsgBox("Lista padrão de equipamentos relacionados com sucesso!", MsgBoxStyle.Information, "Dados relacionados")
                    DtEquipSis = .S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema_Full
                    GridEquip.DataSource = DtEquipSis
                    'configura os campos a de visualização dos valores da lista
                    Call GALRAVAN_ConfigGridEquip()
                End If
            End With

            Return True
            '#######################################################################################################################
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator002", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        End Try

    End Function

    Public Function GALRAVAN_DeleteData(ByVal CodReg As Integer)
        Try
            If CodReg <= 0 Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.Information, "Excluir dados")
                Return False
            End If
            If MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" & vbCr & _
                      "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If
            'Iniciamos o comando de exclusão
            Dim strsql As String = "Delete * From "
            strsql &= " Where = " & CodReg
            Dim InCommand As New OleDb.OleDbCommand
            With InCommand
                .CommandText = strsql
                .CommandType = CommandType.Text
                .Connection = ConnApower_
                'variável que armazena o número de registros afetados
                Dim rowsAffected As Integer = .ExecuteNonQuery
            End With
            InCommand = Nothing
            Return True
            '#######################################################################################################################
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator002", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills cboSistema with the systems of the project in Id_Tactual, with ID_SIST reset to 0
    ''' before the fill.
    ''' </summary>
    Public Function GALRAVAN_FillCbo()
        Try
            If ApwrFotoV_SisTBLL Is Nothing Then ApwrFotoV_SisTBLL = New JalriRa.ApwrFotoV_SistBLL
            With ApwrFotoV_SisTBLL
                .ID = Id_Tactual
                '-------------------------------------------------------------------------------------
                .ID_SIST = 0 'void cbo sistema
                .FillCbo_Sistema(cboSistema, False)

            End With
            Return True
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas aos sistemas cadastrados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator003", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Colors one cell: white for a numeric value above zero, coral for zero, negative or
    ''' non-numeric; the value is read through ToString, so the cell must hold a value.
    ''' </summary>
    Public Function GALRAVAN_ConfigGridCell(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer)
        '--------------------------------------------------------------------------------------------------------------
        If IsNumeric(GridEquip.Rows(RowIndex).Cells(ColumnIndex).Value.ToString) Then
            If GridEquip.Rows(RowIndex).Cells(ColumnIndex).Value > 0 Then
                GridEquip.Rows(RowIndex).Cells(ColumnIndex).Style.BackColor = Color.White
            Else
                GridEquip.Rows(RowIndex).Cells(ColumnIndex).Style.BackColor = Color.LightCoral
            End If
        Else
            GridEquip.Rows(RowIndex).Cells(ColumnIndex).Style.BackColor = Color.LightCoral
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fits the columns to their content and recalculates the grid; an unbound grid returns False
    ''' without any recalculation.
    ''' </summary>
    Public Function GALRAVAN_ConfigGridEquip()
        Try
            Dim ValueNothing As Integer = 0
            If GridEquip.DataSource Is Nothing Then Return False
            With GridEquip
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            End With
            'Vamos verificar se existe algum valor inválido nos campos numéricos
            Call GALRAVAN_ValidateFields_GridEquip(0)
            Return True
        Catch ex As Exception
            'log de erro Galravan_BaseErro
            LibError.CreateErrorGalravan(ex, "Restrição ao configurar os campos de visualização dos dados de equipamentos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Simulator004", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        End Try

    End Function


End Class
