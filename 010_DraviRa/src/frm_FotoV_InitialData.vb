' A Windows Forms editor for a single photovoltaic system record. At load it fills the city and
' system combo boxes from the business-layer objects and keeps the system list in DtSist as a
' local cache. txtID_SIST is the hub: selecting a system, saving a new one or the load step writes
' an id into it, and its TextChanged handler calls GALRAVAN_GetData, which fills the inputs from
' DtSist unless LoadData is False. Saving and deleting go to stored procedures first, then mirror
' the result into DtSist so the form never re-queries the list. The remaining buttons open dialogs
' for the current system id, several of which are kept in shared variables and set to Nothing
' after they close.
Imports JalriRa
Public Class frm_FotoV_InitialData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared backing store for ID_FORM, so every instance of this form reads and writes the same
    ''' value.
    ''' </summary>
    Private Shared mVar_Id_Form As String
    ''' <summary>
    ''' Shared between instances; the constructor replaces both BLL objects with new ones, and later
    ''' methods recreate them only if they are Nothing.
    ''' </summary>
    Private Shared ApwrFotoV_CidadeBLL As ApwrFotoV_CidadeBLL
    Private Shared ApwrFotoV_SistBLL As ApwrFotoV_SistBLL
    Private LibError As Galravan.Library.Log.LibraryError
    Private LibComp As Galravan.Library.Component.LibraryComponent
    Private LibFComp As LibraryFComponent
    ''' <summary>
    ''' Holds the city table returned by FillCbo_Cidade; it is rebuilt after the city dialog closes
    ''' so that new or edited cities appear.
    ''' </summary>
    Private DtCidade As DataTable
    ''' <summary>
    ''' Local cache of the current project's systems. GALRAVAN_GetData reads records only from here,
    ''' and save and delete update it by hand after the database call.
    ''' </summary>
    Private DtSist As DataTable
    ''' <summary>
    ''' Gate checked at the top of GALRAVAN_GetData; GALRAVAN_SaveData sets it to False briefly
    ''' while it rewrites txtID_SIST.
    ''' </summary>
    Private LoadData As Boolean = True
    Private Shared mVar_NameClass As String = ""
#Region "REQUISIÇÕES PROPERTY"

    Public Property ID_FORM As String
        Get
            Return mVar_Id_Form
        End Get
        Set(ByVal Value As String)
            mVar_Id_Form = Value
        End Set
    End Property
#End Region

#Region "INICIALIZAR"
    ''' <summary>
    ''' Because the business objects are shared, building a new form discards any state an earlier
    ''' instance left on them. The tables stay empty until the Load handler fills them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        'Chama o método de inicialização Padrão CLASS,MODULO,MDI
        LibError = New Galravan.Library.Log.LibraryError
        LibComp = New Galravan.Library.Component.LibraryComponent
        ApwrFotoV_CidadeBLL = New ApwrFotoV_CidadeBLL
        ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL
        LibFComp = New LibraryFComponent
        'Inicializar o DatsTable
        DtCidade = New DataTable
        DtSist = New DataTable
    End Sub
#End Region

    ''' <summary>
    ''' The inverter dialog works on a saved system, so an unsaved or blank id stops here. The
    ''' dialog instance is kept after it closes, and a reopened one simply receives the new Id_Sist.
    ''' </summary>
    Private Sub btnInversor_Click(sender As Object, e As EventArgs) Handles btnInversor.Click
        If IsNumeric(txtID_SIST.Text) = False Then
            MsgBox("Informe um sistema válido primeiro ou salve os dados do sistema atual!", MsgBoxStyle.Information,
                       "Sistemas inválido")
            txtDES_SIST.Focus()
            Exit Sub
        End If

        If (frm_FotoVInversor Is Nothing) Then frm_FotoVInversor = New frm_FotoV_Inversor
        With frm_FotoVInversor
            .Id_Sist = txtID_SIST.Text
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Unlike the inverter button, this opens even without a saved system; ID_SIST is then left
    ''' unset on the dialog. The variable is cleared afterwards so the next click builds a fresh
    ''' dialog.
    ''' </summary>
    Private Sub btnSimularConsumo_Click(sender As Object, e As EventArgs) Handles btnSimularConsumo.Click
        If (frm_FotoVSimulator Is Nothing) Then frm_FotoVSimulator = New frm_FotoV_Simulator
        With frm_FotoVSimulator
            If IsNumeric(txtID_SIST.Text) = True Then .ID_SIST = txtID_SIST.Text

            .ShowDialog()
        End With
        frm_FotoVSimulator = Nothing
    End Sub

    ''' <summary>
    ''' The system is removed through the stored procedure first. Only on success is its row removed
    ''' from DtSist, followed by its yearly and monthly economy, installed panels, average
    ''' consumption and equipment records, all keyed by the same system id.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If IsNumeric(txtID_SIST.Text) = False Then
            MsgBox("Informe um sistema válido primeiro!", MsgBoxStyle.Information, "Sistema inválido")
            pnlSistema.Visible = True
            cboSistema.Focus()
            Exit Sub
        End If

        If MsgBox("Deseja realmente EXCLUIR todas as informações relacionadas ao sistema " & txtDES_SIST.Text & "?" & Chr(13) & Chr(13) & _
                      "Atenção: Ao excluir as informações do sistema, as mesmas não estarão mais disponíveis para visualização. Deseja realmente excluir os dados?",
                          MsgBoxStyle.YesNo, "Exclusão de dados") = MsgBoxResult.No Then Exit Sub

        'Método de exclusão antes de salvar com exportação de componentes (Botões...)
        With ApwrFotoV_SistBLL
            ' Id_Atual is the project id read from the configuration file in the Load handler.
            .ID = Id_Atual
            .ID_SIST = txtID_SIST.Text
            Dim RetExcl As Object = .D_sp_APWRFOTOV_SIST
            ' A False result leaves DtSist, the dependent tables and the form untouched.
            If CBool(RetExcl) = False Then Exit Sub

            ' The DataTable row and the related tables below are only cleared once the stored
            ' procedure has confirmed the deletion.
            Dim EditRows() As DataRow = DtSist.Select(._ID_SIST & " = " & txtID_SIST.Text)
            ' Delete marks the row as deleted, and DataTable.Select skips deleted rows by default,
            ' so GALRAVAN_GetData can no longer find this id.
            If EditRows.Count > 0 Then EditRows(0).Delete()
            'Exclui registros relacionados...
            Dim EconAnoBLL As New ApwrFotoV_EconAnoBLL
            With EconAnoBLL
                .ID_SIST = txtID_SIST.Text
                .D_sp_APWRFOTOV_ECONANO()
            End With

            Dim EconMesBLL As New ApwrFotoV_EconMesBLL
            With EconMesBLL
                .ID_SIST = txtID_SIST.Text
                .D_sp_APWRFOTOV_ECONMES()
            End With

            Dim PlacaInstalBLL As New ApwrFotoV_PlacasInstBLL
            With PlacaInstalBLL
                .ID_SIST = txtID_SIST.Text
                .D_sp_APWRFOTOV_PLACASINST()
            End With

            Dim MediaConsBLL As New ApwrFotoV_MedConsBLL
            With MediaConsBLL
                .ID_FTV_SISTEMA = txtID_SIST.Text
                .D_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()
            End With

            Dim EquipSisBLL As New ApwrFotoV_EquipSisBLL
            With EquipSisBLL
                .ID_FTV_SISTEMA = txtID_SIST.Text
                .ID_EQUIP = 0
                .D_sp_APWRFOTOV_EQUIPSIS()
            End With

            ' Clearing the fields also empties txtID_SIST; its TextChanged handler then reruns
            ' GALRAVAN_GetData, which disables the system-dependent tools.
            If RetExcl Then
                GALRAVAN_ClearFields()
                MsgBox("Sistema excluido com sucesso do banco de dados!", MsgBoxStyle.Information, "Sistema excluido")
                txtDES_SIST.Focus()
            End If
        End With

    End Sub

    ''' <summary>
    ''' The prefix leaves a real id unchanged: "15" becomes "015", which converts to 15 and takes
    ''' the edit path.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' A blank id becomes "0", which sends GALRAVAN_SaveData down the insert path.
        GALRAVAN_SaveData("0" & txtID_SIST.Text) 'Passando o Id se houver (Zero para novos registros)
    End Sub

    ''' <summary>
    ''' Opens the city dialog on the currently selected city, if there is one. It then reloads the
    ''' city list and reselects the previous choice, so cities added or edited in the dialog show up
    ''' at once.
    ''' </summary>
    Private Sub btnCidade_Click(sender As Object, e As EventArgs) Handles btnCidade.Click
        Try
            If (frm_FotoVCidade Is Nothing) Then frm_FotoVCidade = New frm_FotoV_Cidade
            With frm_FotoVCidade
                .ID_FORM = "initialdata" 'Entradas com a opção específica
                If IsNumeric(cboCidade.SelectedValue) = True Then
                    If cboCidade.SelectedValue > 0 Then .ID_CIDADE = cboCidade.SelectedValue
                End If
                .ShowDialog()
            End With

            'Capturar a entrada inserida e atualizar o campo com a informação criada
            Dim Id As Integer = 0
            ' The selection is captured before DataSource is set to Nothing, because resetting the
            ' data source loses it.
            If IsNumeric(cboCidade.SelectedValue) = True Then Id = cboCidade.SelectedValue
            DtCidade = Nothing : DtCidade = New DataTable
            cboCidade.DataSource = Nothing 'Reiniciando os campos
            'BLL
            If ApwrFotoV_CidadeBLL Is Nothing Then ApwrFotoV_CidadeBLL = New ApwrFotoV_CidadeBLL
            With ApwrFotoV_CidadeBLL
                .ID_CIDADE = 0 'Sem a opção qualquerUfe
                DtCidade = .FillCbo_Cidade(cboCidade, False)
            End With
            ' Only a positive id is restored; with no earlier choice, the freshly filled combo
            ' keeps its default selection.
            If Id > 0 Then cboCidade.SelectedValue = Id
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao cadastrar/alterar dados de locais - " & ex.Message, False, mVar_NameApplication,
                               mVar_NameOwner, mVar_NameClass, "frm_FotoV_InitialData005", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing empties txtID_SIST as well, so the next save is treated as an insert.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        If MsgBox("Deseja limpar os campos para novo cadastro?", MsgBoxStyle.YesNo, "Limpar campos") = MsgBoxResult.No Then
            Exit Sub
        End If
        GALRAVAN_ClearFields()
        pnlSistema.Visible = False

        txtDES_SIST.Focus()
    End Sub

    Private Sub btnConsult_Click(sender As Object, e As EventArgs) Handles btnConsult.Click
        pnlSistema.Visible = Not pnlSistema.Visible
        cboSistema.Focus()
    End Sub

    Private Sub btnCloseSelect_Click(sender As Object, e As EventArgs) Handles btnCloseSelect.Click
        pnlSistema.Visible = False
    End Sub

    ''' <summary>
    ''' Accepts only a positive numeric system id from the combo box.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim bolValido As Boolean = True

        'Validação da Seleção
        If IsNumeric(cboSistema.SelectedValue) = False Then bolValido = False
        If cboSistema.SelectedValue <= 0 Then bolValido = False
        If bolValido = False Then
            MsgBox("Informe um registro válido primeiro!", MsgBoxStyle.Information, "Registro inválido")
            cboSistema.Focus()
            Exit Sub
        End If

        ' The TextChanged handler loads the record from DtSist. Choosing the id that is already
        ' shown does not change the text, so nothing is reloaded.
        txtID_SIST.Text = cboSistema.SelectedValue
        pnlSistema.Visible = False
    End Sub

    Private Sub btnDistPlaca_Click(sender As Object, e As EventArgs) Handles btnDistPlaca.Click
        ' The field is focused before ShowDialog, so the dialog opens with that input active; the
        ' instance is cleared when it closes.
        If (frm_FotoVDistPlaca Is Nothing) Then frm_FotoVDistPlaca = New frm_FotoV_DistPlaca
        With frm_FotoVDistPlaca
            If IsNumeric(txtID_SIST.Text) = True Then .ID_SIST = txtID_SIST.Text
            .txtNUM_POTPAINEL.Focus()
            .ShowDialog()
        End With
        frm_FotoVDistPlaca = Nothing
    End Sub

    Private Sub btnMediaConsumo_Click(sender As Object, e As EventArgs) Handles btnMediaConsumo.Click
        If (frm_FotoVMediaKwh Is Nothing) Then frm_FotoVMediaKwh = New frm_FotoV_MediaKwh
        With frm_FotoVMediaKwh
            If IsNumeric(txtID_SIST.Text) = True Then .ID_SIST = txtID_SIST.Text
            .ShowDialog()
        End With
        frm_FotoVMediaKwh = Nothing
    End Sub

    Private Sub btnDistSolar_Click(sender As Object, e As EventArgs) Handles btnDistSolar.Click
        If (frm_FotoVRadiacao Is Nothing) Then frm_FotoVRadiacao = New frm_FotoV_Radiacao
        With frm_FotoVRadiacao
            If IsNumeric(txtID_SIST.Text) = True Then .ID_SIST = txtID_SIST.Text
            .ShowDialog()
        End With
        frm_FotoVRadiacao = Nothing
    End Sub

    ''' <summary>
    ''' Results need a saved system; like the inverter dialog, this instance is reused across
    ''' clicks.
    ''' </summary>
    Private Sub btnResult_Click(sender As Object, e As EventArgs) Handles btnResult.Click
        If IsNumeric(txtID_SIST.Text) = False Then
            MsgBox("Informe um sistema válido ou salve os dados do sistema que será cadastrado!", MsgBoxStyle.Information, "Sistema inválido")
            txtDES_SIST.Focus()
            Exit Sub
        End If

        If (frm_FotoVResultado Is Nothing) Then frm_FotoVResultado = New frm_FotoV_Resultado
        With frm_FotoVResultado
            .ID_SIST = txtID_SIST.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing raises the Disposed event, whose handler clears the global form reference.
        Me.Dispose(True)
    End Sub

    Private Sub frm_FotoV_InitialData_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' GALRAVAN_ClearFields clears controls through this global reference, so it must point at
        ' the live form; clearing it lets the next open create a new instance.
        frm_FotoVInitialData = Nothing
    End Sub

    ''' <summary>
    ''' Must run before any record is loaded, since it fills DtSist, which GALRAVAN_GetData
    ''' searches. Falls back to the install directory when Diretorio is empty.
    ''' </summary>
    Private Sub frm_FotoV_InitialData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Diretorio = "" Then Diretorio = GetAppInstall()
            Id_Atual = Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & My.Settings.File_Dratevio.ToString)
            ' Id_Tactual scopes the system list and is sent with every save; Id_Atual is what the
            ' delete button sends.
            Id_Tactual = Id_Atual

            'Carregar as informações necessárias...
            With ApwrFotoV_CidadeBLL
                .ID_CIDADE = 0
                DtCidade = .FillCbo_Cidade(cboCidade, True)
            End With

            With ApwrFotoV_SistBLL
                .ID_SIST = 0
                .ID = Id_Tactual
                'Definir o estado principal da consulta (Estado local)
                DtSist = .FillCbo_Sistema(cboSistema, True)

                ' A result of two rows means a blank entry plus exactly one system. For example,
                ' rows {blank, system 7} put "7" in txtID_SIST, and its TextChanged handler loads
                ' system 7 straight away.
                If DtSist.Rows.Count = 2 Then ' Verifica se há apenas 2 itens (Um em branco e o outro o item...)
                    txtID_SIST.Text = DtSist.Rows(1)(._ID_SIST).ToString
                End If
            End With

            'Verificar se há o item definido, do contrário desabilitar campos dependentes
            If IsNumeric(txtID_SIST.Text) = False Then
                ' With no system loaded there is nothing for the average-consumption tools to act
                ' on.
                rdoMedia.Enabled = False : btnMediaConsumo.Enabled = False
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações iniciais de sistemas - " & ex.Message, False, mVar_NameApplication,
                               mVar_NameOwner, mVar_NameClass, "frm_FotoV_InitialData004", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    Private Sub cboSistema_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboSistema.KeyPress
        Call AutoComplete(cboSistema, e, True, Nothing, False)
    End Sub

    Private Sub cboSistema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSistema.SelectedIndexChanged

    End Sub

    Private Sub cboCidade_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboCidade.KeyPress
        Call AutoComplete(cboCidade, e, True, Nothing, False)
    End Sub

    Private Sub cboCidade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCidade.SelectedIndexChanged

    End Sub

    Private Sub txtNUM_KWP_Leave(sender As Object, e As EventArgs) Handles txtNUM_KWP.Leave
        If IsNumeric(txtNUM_KWP.Text) = True Then
            ' Numeric input is reformatted to the configured number of decimals, while
            ' GALRAVAN_GetData formats the same field to 2. Anything else becomes a formatted
            ' zero.
            txtNUM_KWP.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_KWP.Text, My.Settings.NumDigitsAfterDecimal)
        Else
            txtNUM_KWP.Text = LibFComp.GALRAVAN_FormatDecimal(0, My.Settings.NumDigitsAfterDecimal)
        End If
    End Sub

    Private Sub txtNUM_KWP_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_KWP.TextChanged

    End Sub

    Private Sub txtNUM_VALORKWH_Leave(sender As Object, e As EventArgs) Handles txtNUM_VALORKWH.Leave
        If IsNumeric(txtNUM_VALORKWH.Text) = True Then
            txtNUM_VALORKWH.Text = LibFComp.GALRAVAN_FormatDecimal(Double.Parse(txtNUM_VALORKWH.Text), My.Settings.NumDigitsAfterDecimal)
        Else
            ' Same zero fallback; once the field has been left, GALRAVAN_ValidateFields accepts it
            ' even when the user typed nothing.
            txtNUM_VALORKWH.Text = LibFComp.GALRAVAN_FormatDecimal(0, My.Settings.NumDigitsAfterDecimal)
        End If
    End Sub

    Private Sub txtNUM_VALORKWH_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_VALORKWH.TextChanged

    End Sub

    Private Sub txtID_SIST_TextChanged(sender As Object, e As EventArgs) Handles txtID_SIST.TextChanged
        ' GALRAVAN_GetData finds the row by the textbox text itself. A blank box gives "0", which
        ' converts to 0.
        GALRAVAN_GetData("0" & txtID_SIST.Text)
    End Sub

    Private Sub rdoMedia_CheckedChanged(sender As Object, e As EventArgs) Handles rdoMedia.CheckedChanged
        btnMediaConsumo.Enabled = True
        btnSimularConsumo.Enabled = False
    End Sub

    Private Sub rdoEquip_CheckedChanged(sender As Object, e As EventArgs) Handles rdoEquip.CheckedChanged
        btnMediaConsumo.Enabled = False
        btnSimularConsumo.Enabled = True
    End Sub

    ''' <summary>
    ''' Delegates to the library component using the global form instance. ExcludeComponent names a
    ''' control to leave untouched; GALRAVAN_GetData passes txtID_SIST so the id survives the clear.
    ''' </summary>
    Private Sub GALRAVAN_ClearFields(Optional ExcludeComponent As String = "")
        If LibFComp Is Nothing Then LibFComp = New LibraryFComponent
        With LibFComp
            .GALRAVAN_ClearFields(frm_FotoVInitialData, ExcludeComponent, "")
        End With
    End Sub

    ''' <summary>
    ''' Checks only the description, city and kWh value; the other numeric inputs are guarded by
    ''' their "0" prefixes in GALRAVAN_SaveData.
    ''' </summary>
    Private Function GALRAVAN_ValidateFields() As Boolean
        'Verificar o preenchimento correto (Validação)
        If txtDES_SIST.Text = "" Then
            MsgBox("Informe a descrição do sistema primeiro!", MsgBoxStyle.Information, "Descrição inválida")
            txtDES_SIST.Focus()
            Return False
        Else
            ' Rewrites the textbox in place, for example "Casa, lote 1/2" becomes "Casa. lote 12",
            ' so the user sees the stored form.
            txtDES_SIST.Text = txtDES_SIST.Text.Replace(",", ".").Replace("'", "´").Replace("/", "").Replace("\", "")
        End If

        If IsNumeric(cboCidade.SelectedValue) = False Then
            MsgBox("Informe a localidade aonde está sendo implementado o sistema primeiro!", MsgBoxStyle.Information, "Local inválido")
            cboCidade.Focus()
            Return False
            'Verificar a consitência
        ElseIf IsNumeric(cboCidade.SelectedValue) = True Then
            ' The city must be numeric and positive; the blank entry fails this check.
            If cboCidade.SelectedValue <= 0 Then
                MsgBox("Informe a localidade aonde está sendo implementado o sistema primeiro!", MsgBoxStyle.Information, "Local inválido")
                cboCidade.Focus()
                Return False
            End If
        End If

        If IsNumeric(txtNUM_VALORKWH.Text) = False Then
            MsgBox("Informe o valor Kwh primeiro!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_VALORKWH.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' First disables every tool that needs a system and clears the inputs except the id. It then
    ''' re-enables the tools and fills the inputs from the matching DtSist row. It returns True even
    ''' when no row matches, leaving the inputs empty.
    ''' </summary>
    Public Function GALRAVAN_GetData(CodReg As Integer)
        Try
            lblSave.Visible = True

            ' Gate used by GALRAVAN_SaveData. It runs after lblSave is shown, so a suppressed call
            ' still leaves the warning visible until the insert path hides it again.
            If LoadData = False Then Return False
            btnDistPlaca.Enabled = False : btnResult.Enabled = False : btnDistSolar.Enabled = False
            btnMediaConsumo.Enabled = False : btnSimularConsumo.Enabled = False : rdoEquip.Enabled = False : rdoMedia.Enabled = False
            'Deixar os campos de inversor desabilitados
            btnInversor.Enabled = False

            GALRAVAN_ClearFields(txtID_SIST.Name.ToString)
            ' A blank or non-numeric id returns here with the tools disabled and lblSave still
            ' visible, signalling an unsaved record.
            If IsNumeric(txtID_SIST.Text) = False Then
                Return False
            Else
                lblSave.Visible = False
                btnDistPlaca.Enabled = True : btnResult.Enabled = True : btnDistSolar.Enabled = True
                rdoMedia.Enabled = True : btnInversor.Enabled = True
                rdoEquip.Enabled = True
                lblInversor.Enabled = True
                btnInversor.Enabled = True

                ' Each consumption button follows its radio button, so only the chosen mode's tool
                ' becomes active.
                If rdoMedia.Checked = True Then btnMediaConsumo.Enabled = True
                If rdoEquip.Checked = True Then btnSimularConsumo.Enabled = True

            End If

            If ApwrFotoV_SistBLL Is Nothing Then ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL
            If LibFComp Is Nothing Then LibFComp = New LibraryFComponent
            With ApwrFotoV_SistBLL
                Dim ResultRow() As DataRow = _
                       DtSist.Select(._ID_SIST & " = " & txtID_SIST.Text)
                If ResultRow.Count > 0 Then
                    txtDES_SIST.Text = ResultRow(0)(._DES_SIST).ToString
                    cboCidade.SelectedValue = ResultRow(0)(._ID_CIDADE)
                    txtNUM_CONSUMOANO.Text = LibFComp.GALRAVAN_FormatDecimal((ResultRow(0)(._NUM_CONSUMOANO).ToString), 2)
                    txtNUM_CONSUMOMES.Text = LibFComp.GALRAVAN_FormatDecimal((ResultRow(0)(._NUM_CONSUMOMES).ToString), 2)
                    txtNUM_VALORKWH.Text = LibFComp.GALRAVAN_FormatDecimal((ResultRow(0)(._NUM_VALORKWH).ToString), 2)
                    txtNUM_KWP.Text = LibFComp.GALRAVAN_FormatDecimal((ResultRow(0)(._NUM_KWP).ToString), 2)
                    ' "S" selects the equipment-simulation mode; any other stored value falls back
                    ' to average consumption.
                    If ResultRow(0)(._IDT_TIPOMEDIA).ToString = "S" Then rdoEquip.Checked = True Else rdoMedia.Checked = True
                End If
            End With

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False, mVar_NameApplication,
                               mVar_NameOwner, mVar_NameClass, "frm_FotoV_InitialData001", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates, chooses insert or edit, confirms with the user and sends the fields through the
    ''' insert/update procedure. It then writes the same values into DtSist, so the combo data
    ''' matches the database without a reload.
    ''' </summary>
    Public Function GALRAVAN_SaveData(CodReg As Integer)
        Try
            If GALRAVAN_ValidateFields() = False Then Return False
            Dim RetId As Integer = 0
            Dim bolIns As Boolean = False 'Verificar se é uma inssão de dados ou uma alteração

            ' GALRAVAN_ValidateFields has already replaced apostrophes with "´" and removed
            ' backslashes in the textbox. So only the comma, slash and Trim changes can still
            ' apply here.
            Dim _DES_SIST As String = txtDES_SIST.Text.Replace(",", ".").Replace("'", "`").Replace("/", "").Trim
            Dim _IDT_TIPOMEDIA As String = "C"

            ' Insert when no id is present: a blank box arrives as CodReg 0. An id such as 15
            ' takes the edit branch.
            If CodReg <= 0 Or IsNumeric(txtID_SIST.Text) = False Then
                If MsgBox("Deseja SALVAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then Return False
                bolIns = True
            Else
                If MsgBox("Deseja EDITAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then Return False
            End If

            If ApwrFotoV_SistBLL Is Nothing Then ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL
            With ApwrFotoV_SistBLL
                .ID = Id_Tactual
                .ID_SIST = "0" & txtID_SIST.Text
                .DES_SIST = _DES_SIST
                .ID_CIDADE = cboCidade.SelectedValue
                .NUM_VALORKWH = txtNUM_VALORKWH.Text
                .NUM_KWP = txtNUM_KWP.Text
                ' Set only on inserts, for example 5 kWp gives 0.005; edits leave it to what the
                ' update procedure keeps.
                If IsNumeric(txtNUM_KWP.Text) = True And bolIns = True Then .NUM_PRECOPERW = txtNUM_KWP.Text / 1000
                ' The update rewrites NUM_POTKWP, so an edit sends the system's stored kWp (the result sets it).
                If bolIns = False Then .NUM_POTKWP = "0" & .S_sp_APWRFOTOV_SIST().Rows(0)(._NUM_POTKWP).ToString

                If rdoMedia.Checked = True Then
                    .IDT_TIPOMEDIA = "C"
                    _IDT_TIPOMEDIA = "C"
                Else
                    .IDT_TIPOMEDIA = "S"
                    _IDT_TIPOMEDIA = "S"
                End If
                ' The prefix makes a blank box parse as 0 and leaves numbers intact, for example
                ' "350" becomes "0350", which parses to 350.
                .NUM_CONSUMOMES = Double.Parse("0" & txtNUM_CONSUMOMES.Text)
                .NUM_CONSUMOANO = Double.Parse("0" & txtNUM_CONSUMOANO.Text)

                ' RetId is the new system id on insert; the edit path does not use it.
                RetId = .IU_sp_APWRFOTOV_SIST()
                ' Suppresses GALRAVAN_GetData while txtID_SIST is rewritten just below. Otherwise
                ' its TextChanged handler would clear the inputs before they are copied into the
                ' DataTable row. It must be set back to True afterwards, or every later selection
                ' stops loading data.
                LoadData = False
                Dim newRow As DataRow
                If bolIns = True Then
                    ' Writing the new id shows the saved record, while LoadData keeps the
                    ' TextChanged reload from running.
                    txtID_SIST.Text = RetId
                    newRow = DtSist.NewRow
                Else
                    ' Finds the cached row with the same "0" prefix used elsewhere, for example
                    ' "15" becomes "ID_SIST = 015".
                    newRow = DtSist.Select(._ID_SIST & " = 0" & txtID_SIST.Text)(0)
                    newRow.BeginEdit()
                End If
                LoadData = True

                ' The DataTable row receives the textbox strings as they are, so it matches what
                ' GALRAVAN_GetData will reformat later.
                newRow(._ID_SIST) = txtID_SIST.Text
                newRow(._ID_CIDADE) = cboCidade.SelectedValue
                newRow(._DES_SIST) = _DES_SIST
                newRow(._IDT_TIPOMEDIA) = _IDT_TIPOMEDIA
                newRow(._NUM_VALORKWH) = txtNUM_VALORKWH.Text
                newRow(._NUM_KWP) = txtNUM_KWP.Text
                newRow(._NUM_CONSUMOMES) = .NUM_CONSUMOMES : newRow(._NUM_CONSUMOANO) = .NUM_CONSUMOANO
                If IsNumeric(txtNUM_KWP.Text) = True And bolIns = True Then
                    newRow(._NUM_PRECOPERW) = txtNUM_KWP.Text / 1000
                End If


                If bolIns = True Then
                    DtSist.Rows.Add(newRow)
                    ' A new record unlocks the same tools as loading an existing one, without
                    ' reloading through GALRAVAN_GetData.
                    btnDistPlaca.Enabled = True : btnResult.Enabled = True : btnDistSolar.Enabled = True
                    rdoMedia.Enabled = True : rdoEquip.Enabled = True
                    If rdoMedia.Checked = True Then btnMediaConsumo.Enabled = True
                    If rdoEquip.Checked = True Then btnSimularConsumo.Enabled = True
                    lblSave.Visible = False
                Else
                    ' Commits the edit started with BeginEdit; new rows need no EndEdit because
                    ' they are added to the table directly.
                    newRow.EndEdit()
                End If

            End With
            'Deixar os campos liberados para alterar o inversor
            lblInversor.Enabled = True
            btnInversor.Enabled = True

            MsgBox(msgbox_ConfirmSave, MsgBoxStyle.Information, msgbox_TitConfirmSave)
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication,
                               mVar_NameOwner, mVar_NameClass, "frm_FotoV_InitialData002", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rejects ids of zero or less and asks for confirmation. It then runs a plain-text OleDb
    ''' command over the shared ConnApower_ connection and shows the confirmation message once
    ''' ExecuteNonQuery returns.
    ''' </summary>
    Public Function GALRAVAN_DeleteData(CodReg As Integer)
        Try

            If CodReg <= 0 Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.Information, "Excluir dados")
                Return False
            ElseIf MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" & Chr(13) & _
                "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. " & _
                "Confirme se deseja excluir realmente os dados em questão...",
                          MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If

            Dim sqlString As String = "Delete * From "
            sqlString += " Where = " & CodReg

            Dim cmd As New OleDb.OleDbCommand, RetId As Integer
            With cmd
                .CommandText = sqlString
                .CommandType = CommandType.Text
                .Connection = ConnApower_
                RetId = .ExecuteNonQuery
            End With

            MsgBox(msgbox_ConfirmDelete, MsgBoxStyle.Information, msgbox_TitConfirmDelete)
            Return True
        Catch ex As Exception
            ' Logs with the same message and code as the save path.
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication,
                               mVar_NameOwner, mVar_NameClass, "frm_FotoV_InitialData002", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only makes sure LibComp exists and reports success; filling the combos happens in the Load
    ''' handler.
    ''' </summary>
    Public Function GALRAVAN_FillCbo()
        Try
            If LibComp Is Nothing Then LibComp = New Galravan.Library.Component.LibraryComponent
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, mVar_NameApplication,
                               mVar_NameOwner, mVar_NameClass, "frm_FotoV_InitialData003", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function



End Class
