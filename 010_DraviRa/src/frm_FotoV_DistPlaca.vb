' Windows form that edits the panel spacing data of one photovoltaic system: it holds panel
' height, real and ideal tilt angles, the sun angle, the distances D1, D2 and D derived from them,
' and an estimated yearly generated energy. Load fills cached tables of cities, city radiation,
' saved panel rows and systems, then fills the system combo. Choosing a system sets its city,
' which recalculates the energy, and then GALRAVAN_GetData fills the boxes from the cached panel
' row and the city row. Editing height or angles recalculates the distances, and GALRAVAN_SaveData
' validates, writes through the BLL and mirrors the values into the panel cache. The BLL objects
' and the chosen system id are Shared, so they outlive a single form instance.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports Galravan.Library.Component
Imports System.ComponentModel
Imports System.Data
Imports System.Resources
Imports JalriRa

Public Class frm_FotoV_DistPlaca

#Region "Declaração de variaveis"
    ''' <summary>
    ''' Passed as the class name argument to every error report in this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = ""
    Private Shared mVar_Id_Form As String

#Region "Variaveis da classe"
    ''' <summary>
    ''' The four BLL objects are Shared, so all instances of the form use the same ones. btnClose
    ''' sets two of them to Nothing, which is why each method that uses a BLL first recreates it
    ''' when it is missing.
    ''' </summary>
    Private Shared ApwrFotoV_SistBLL As New ApwrFotoV_SistBLL
    Private Shared ApwrFotoV_CidadeBLL As New ApwrFotoV_CidadeBLL
    Private Shared ApwrFotoV_CidadeRadBLL As New ApwrFotoV_CidadeRadBLL
    Private Shared ApwrFotoV_PlacasInstBLL As New ApwrFotoV_PlacasInstBLL

    ''' <summary>
    ''' System id set through ID_SIST before the form is shown. It is Shared, so a value set for one
    ''' opening stays for the next unless it is set again. When it is above zero, Load selects and
    ''' locks that system.
    ''' </summary>
    Private Shared mVar_Id_Sist As Integer


    Private LibError As New Galravan.Library.Log.LibraryError
    Private LibComp As New Galravan.Library.Component.LibraryComponent
    Private LibFComp As New LibraryFComponent

    ''' <summary>
    ''' The tables are caches filled in Load and then searched with Select or a RowFilter instead of
    ''' new queries. DtSist holds systems of the current project, dtCidadeRad holds radiation rows
    ''' later filtered per city, DtCidade holds cities with their angles and orientation, and
    ''' DtPlacas holds saved panel rows.
    ''' </summary>
    Private DtSist As New DataTable
    Private dtCidadeRad As New DataTable
    Private DtCidade As New DataTable
    Private DtPlacas As New DataTable

#End Region

#End Region

#Region "Declaração de propriedades"


    ''' <summary>
    ''' Instance property over the Shared field, so setting it on any instance changes the value
    ''' every instance reads.
    ''' </summary>
    Public Property ID_SIST() As Integer
        Get
            Return mVar_Id_Sist
        End Get
        Set(ByVal value As Integer)
            mVar_Id_Sist = value
        End Set
    End Property



#End Region

#Region "Eventos do formulário"

    ''' <summary>
    ''' Opens the help topic registered for this form through the framework help call.
    ''' </summary>
    Private Sub btnPotGerada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPotGerada.Click
        '*Chama a ajuda relacionada
        ModFramework2017.CallHelpSystem("FRMFOTOVDISTPLACA001")
    End Sub

    ''' <summary>
    ''' Passes 0, which GALRAVAN_SaveData does not use; the save always targets the system selected
    ''' in cboSistema.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call GALRAVAN_SaveData(0)
    End Sub

    Private Sub btnNewCidade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewCidade.Click
        Try
            ' The city form lives in a framework-wide variable and is created only when absent, so
            ' the same instance is reused on later clicks.
            If ModFramework2017.frm_FotoVCidade Is Nothing Then ModFramework2017.frm_FotoVCidade = New frm_FotoV_Cidade
            With ModFramework2017.frm_FotoVCidade
                .ShowDialog()
            End With

            '*Recarrega as informações do combo
            Dim _IdCidade As Integer = 0
            ' Remembers the current city before rebinding, because clearing the DataSource on the
            ' next lines drops the selection.
            If IsNumeric(cboCidade.SelectedValue) Then _IdCidade = CInt(cboCidade.SelectedValue)

            DtCidade = Nothing
            DtCidade = New DataTable
            ' Unbinding before the refill keeps the combo from pointing at the discarded DtCidade
            ' while the new table is bound.
            cboCidade.DataSource = Nothing

            If ApwrFotoV_CidadeBLL Is Nothing Then ApwrFotoV_CidadeBLL = New ApwrFotoV_CidadeBLL
            With ApwrFotoV_CidadeBLL
                .ID_CIDADE = 0
                ' Refills the combo and replaces DtCidade with the list as it stands after the
                ' city dialog, so GALRAVAN_GetData filters against the new cities.
                DtCidade = .FillCbo_Cidade(cboCidade, False)
            End With
            ' Restoring the remembered city fires cboCidade_SelectedValueChanged, which
            ' recalculates the yearly energy for that city.
            If _IdCidade > 0 Then cboCidade.SelectedValue = _IdCidade
        Catch ex As Exception
            'Trata o erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao cadastrar/alterar dados de locais - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "frm_FotoV_DistPlaca005", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        '*Fecha o formulário
        ApwrFotoV_SistBLL = Nothing
        ' cboSistema_SelectedValueChanged copes with a Nothing DtSist by creating an empty table
        ' and querying the systems again.
        DtSist = Nothing
        ApwrFotoV_PlacasInstBLL = Nothing

        ' Cancel is what a caller's ShowDialog receives. Dispose(True) raises Disposed, whose
        ' handler clears the framework reference to this form.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub frm_FotoV_DistPlaca_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clearing the framework reference makes the next opener create a fresh form instead of
        ' reusing a disposed one. GALRAVAN_ClearFields also targets this reference.
        ModFramework2017.frm_FotoVDistPlaca = Nothing
    End Sub

    Private Sub frm_FotoV_DistPlaca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '*Abre e povoa as informações do formulário
            cboSistema.Enabled = True

            '****Verifica se o diretório não está informado
            If ModSpda.Diretorio = "" Then
                ' Fills in the install directory when none is set, because the configuration path
                ' read next is built from it.
                ModSpda.Diretorio = Component_Library.GetAppInstall
            End If

            '***Obtem o ID_ATUAL
            If ModSpda.Id_Atual = 0 Then ModSpda.Id_Atual = ModFramework.Galravan_GetCfg("AppData", "AENGEPROJID", (ModSpda.Diretorio & My.Settings.File_Dratevio))

            ' Recreated here because btnClose sets the Shared BLL objects to Nothing, and a later
            ' opening would otherwise call members on Nothing.
            If ApwrFotoV_CidadeBLL Is Nothing Then ApwrFotoV_CidadeBLL = New ApwrFotoV_CidadeBLL
            If ApwrFotoV_CidadeRadBLL Is Nothing Then ApwrFotoV_CidadeRadBLL = New ApwrFotoV_CidadeRadBLL
            If ApwrFotoV_PlacasInstBLL Is Nothing Then ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL
            If ApwrFotoV_SistBLL Is Nothing Then ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL

            ' Cities and the radiation table must be loaded before the system combo is filled.
            ' Selecting index 0 there fires cboSistema_SelectedValueChanged, which sets the city
            ' and calls GALRAVAN_GetData, and both read DtCidade and dtCidadeRad.
            With ApwrFotoV_CidadeBLL
                .ID_CIDADE = 0

                DtCidade = .FillCbo_Cidade(cboCidade, True)
            End With
            With ApwrFotoV_CidadeRadBLL
                .ID_CIDADE = 0
                dtCidadeRad = .S_sp_APWRFOTOV_CIDADERAD()
            End With
            With ApwrFotoV_PlacasInstBLL
                .ID_SIST = mVar_Id_Sist
                ' Loaded with the ID_SIST given before showing. GALRAVAN_GetData re-queries it for
                ' the selected system only while it has no rows.
                DtPlacas = .S_sp_APWRFOTOV_PLACASINST()
            End With

            '***Obtem um novo data_table
            DtSist = Nothing
            ' A fresh table, so the system combo fill below starts from an empty cache.
            DtSist = New DataTable

            '***Obtem o ID_ATUAL
            ModSpda.Id_Atual = ModFramework.Galravan_GetCfg("AppData", "AENGEPROJID", (ModSpda.Diretorio & My.Settings.File_Dratevio.ToString))

            '***Povoa o combo de sistemas
            With ApwrFotoV_SistBLL
                ' The system list is restricted to the project id just read from configuration,
                ' with ID_SIST passed as 0.
                .ID = ModSpda.Id_Atual
                .ID_SIST = 0
                DtSist = .FillCbo_Sistema(cboSistema, False)
                If cboSistema.Items.Count > 0 Then cboSistema.SelectedIndex = 0
            End With

            '**Valida se foi encontrado um sistema relacionado e sai
            If DtSist.Rows.Count <= 0 Then
                ' With no system there is nothing to edit, so the form closes itself once Load has
                ' returned, and the caller's ShowDialog returns.
                MsgBox("Não foi encontrado nenhum sistema relacionado ou cadastrado. Verifique por favor se os dados relacionados ao sistema foram salvos!", MsgBoxStyle.Information, "Sistema inválido")
                Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
                Exit Sub
            End If

            '***Valida se a informação de ID_SISTEMA foi informada é válida
            If mVar_Id_Sist > 0 Then
                ' Assigning the preset system fires SelectedValueChanged again. Disabling the
                ' combo keeps the user on that one system for this opening.
                cboSistema.SelectedValue = mVar_Id_Sist
                cboSistema.Enabled = False
            End If
            ' Binding the combo raises no SelectedValueChanged under Mono, so the system shown is loaded here.
            Call cboSistema_SelectedValueChanged(cboSistema, EventArgs.Empty)

        Catch ex As Exception
            ' Any failure during Load is reported and the form stays open with whatever was filled
            ' before the exception.
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de distância entre as placas - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "frm_FotoV_DistPlaca004", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Typing in the system combo jumps to the matching entry through the shared AutoComplete
    ''' helper.
    ''' </summary>
    Private Sub cboSistema_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSistema.KeyPress
        'Ajuste para AutoCompletar!
        AutoComplete(cboSistema, e, True, Nothing, False)
    End Sub

    Private Sub cboSistema_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSistema.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Clears the boxes first, so every exit below leaves an empty form. It then selects the
    ''' system's city and calls GALRAVAN_GetData to fill the boxes.
    ''' </summary>
    Private Sub cboSistema_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSistema.SelectedValueChanged
        Try
            '*Obtem os dados de acordo com o que foi selecionado
            '*Abre o BLL

            Call GALRAVAN_ClearFields()

            ' The value is compared with zero only after IsNumeric passes. Under Option Strict Off
            ' the comparison is late bound.
            If Not IsNumeric(cboSistema.SelectedValue) Then Exit Sub
            If cboSistema.SelectedValue <= 0 Then Exit Sub

            '*Verifica se a informação já existe
            Dim _IsNew As Boolean = False
            ' DtSist is Nothing after btnClose. A new table is made here so the row count test
            ' below can run and trigger a requery.
            If DtSist Is Nothing Then
                _IsNew = True
                DtSist = New DataTable
            End If

            '**Monta a conexão para obter as informações!
            With ApwrFotoV_SistBLL
                ' Queried again only when the cache is empty; Load has normally filled it already
                ' through FillCbo_Sistema.
                If DtSist.Rows.Count <= 0 Then
                    If ApwrFotoV_SistBLL Is Nothing Then ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL 'Instanciação

                    .ID = ModSpda.Id_Atual
                    .ID_SIST = 0
                    DtSist = .S_sp_APWRFOTOV_SIST()
                End If

                Dim drArray() As DataRow
                ' Builds a filter of the form "<system id column> = 7" from the BLL's column name
                ' and the selected value; only the first matching row is used.
                drArray = DtSist.Select(._ID_SIST & " = " & CStr(cboSistema.SelectedValue))
                '***obtem as informações básicas'''

                If drArray.Count > 0 Then
                    ' If the row has no numeric city id, the city combo keeps its previous value
                    ' and GALRAVAN_GetData uses that city.
                    If IsNumeric(drArray(0).Item(._ID_CIDADE)) Then
                        ' Setting the city fires cboCidade_SelectedValueChanged, so the annual
                        ' energy is recalculated before GALRAVAN_GetData runs.
                        cboCidade.SelectedValue = (drArray(0).Item(._ID_CIDADE))
                    End If
                End If

                '*Executa a função de obtenção de dados e carga
                GALRAVAN_GetData(1)
            End With

        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações" _
                                               & " relacionadas ao sistema selecionado - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "frm_FotoV_DistPlaca006", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Same incremental completion as the system combo.
    ''' </summary>
    Private Sub cboCidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCidade.KeyPress
        'Ajuste para AutoCompletar!
        AutoComplete(cboCidade, e, True, Nothing, False)
    End Sub

    Private Sub cboCidade_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCidade.MouseClick
    End Sub

    Private Sub cboCidade_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCidade.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs on every city change, including the ones made in code by system selection or by the
    ''' combo refill, and overwrites txtNUM_POTGERADO. GALRAVAN_GetData runs later and puts back a
    ''' saved nonzero value.
    ''' </summary>
    Private Sub cboCidade_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCidade.SelectedValueChanged
        '*Ao selecionar um novo valor verifica qual é a estimativa de energia gerada
        Call GALRAVAN_CalcPotGeradoAno()
    End Sub

    ''' <summary>
    ''' GALRAVAN_GetData fills the sun angle after the stored real angle and height, so the
    ''' distances are recomputed once the city values arrive.
    ''' </summary>
    Private Sub txtNUM_ANGSOL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_ANGSOL.TextChanged
        '*Executa o calculo!
        Call GALRAVAN_CalcValues()
    End Sub

    Private Sub txtNUM_BREAL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_BREAL.Leave
        ' Reformatting changes Text, which raises TextChanged and so recalculates the distances
        ' with the rounded value.
        txtNUM_BREAL.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_BREAL.Text, My.Settings.NumDigitsAfterDecimal)
    End Sub

    Private Sub txtNUM_BREAL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_BREAL.TextChanged
        '*Executa o calculo!
        Call GALRAVAN_CalcValues()
    End Sub

    Private Sub txtNUM_POTPAINEL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_POTPAINEL.Leave
        txtNUM_POTPAINEL.Text = txtNUM_POTPAINEL.Text
    End Sub

    Private Sub txtNUM_POTPAINEL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_POTPAINEL.TextChanged

    End Sub

    Private Sub txtNUM_H_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_H.Leave
        ' Same rounding on leaving the box, which also triggers a recalculation through
        ' TextChanged.
        txtNUM_H.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_H.Text, My.Settings.NumDigitsAfterDecimal)
    End Sub

    Private Sub txtNUM_H_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_H.TextChanged
        '*Executa o calculo!
        Call GALRAVAN_CalcValues()
    End Sub

    Private Sub txtNUM_BIDEAL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_BIDEAL.Leave
        ' Rounds the ideal angle. Its TextChanged does nothing, so this box alone does not drive
        ' the distance calculation.
        txtNUM_BIDEAL.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_BIDEAL.Text, My.Settings.NumDigitsAfterDecimal)
    End Sub

    Private Sub txtNUM_BIDEAL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_BIDEAL.TextChanged

    End Sub

    Private Sub txtNUM_POTGERADO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_POTGERADO.Leave
    End Sub

    Private Sub txtNUM_POTGERADO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_POTGERADO.TextChanged

    End Sub

    Private Sub txtNUM_C_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_C.Leave
        txtNUM_C.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_C.Text, My.Settings.NumDigitsAfterDecimal)
    End Sub

    Private Sub txtNUM_C_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_C.TextChanged
        '*Executa o calculo!
        Call GALRAVAN_CalcValues()
    End Sub

    Private Sub txtNUM_D1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_D1.Leave
        ' D1, D2 and D are normally written by GALRAVAN_CalcValues; a value typed here is only
        ' rounded and is replaced at the next recalculation.
        txtNUM_D1.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_D1.Text, My.Settings.NumDigitsAfterDecimal)
    End Sub

    Private Sub txtNUM_D1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_D1.TextChanged
    End Sub

    Private Sub txtNUM_D2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_D2.Leave
        txtNUM_D2.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_D2.Text, My.Settings.NumDigitsAfterDecimal)
    End Sub

    Private Sub txtNUM_D2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_D2.TextChanged
    End Sub

    Private Sub txtNUM_D_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_D.Leave
        txtNUM_D.Text = LibFComp.GALRAVAN_FormatDecimal(txtNUM_D.Text, My.Settings.NumDigitsAfterDecimal)
    End Sub

    Private Sub txtNUM_D_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNUM_D.TextChanged
    End Sub


#End Region

#Region "Funções e subs privadas auxiliares"
    ''' <summary>
    ''' Delegates to the library with the form instance held in ModFramework2017.frm_FotoVDistPlaca
    ''' rather than Me, the optional name to exclude, and the "textbox" kind.
    ''' </summary>
    Private Sub GALRAVAN_ClearFields(Optional ByVal ExcludeComponent As String = "")
        If LibFComp Is Nothing Then LibFComp = New LibraryFComponent
        Call LibFComp.GALRAVAN_ClearFields(ModFramework2017.frm_FotoVDistPlaca, ExcludeComponent, "textbox")
    End Sub

    ''' <summary>
    ''' Checks the boxes in a fixed order. The first non-numeric one gets a message and the focus,
    ''' and the function returns False with nothing saved. Once all pass, it fills a missing
    ''' generated energy and a missing orientation before returning True.
    ''' </summary>
    Private Function GALRAVAN_ValidateFields() As Boolean
        If Not IsNumeric(txtNUM_POTPAINEL.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de potência do painel (placa)!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_POTPAINEL.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_TPLACA.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de tensão do painel (placa)!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_TPLACA.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_FIELD1.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de corrente de operação do painel (placa)!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_FIELD1.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_POTPAINEL.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de potência do painel!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_POTPAINEL.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_H.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de altura!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_H.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_ANGSOL.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de ângulo!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_ANGSOL.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_BREAL.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de ângulo real!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_BREAL.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_BIDEAL.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de ângulo ideal!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_BIDEAL.Focus()
            Return False
        End If
        If Not IsNumeric(txtNUM_C.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo de comprimento!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_C.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_D1.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo D1!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_D1.Focus()
            Return False
        End If
        If Not IsNumeric(txtNUM_D2.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo D2!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_D2.Focus()
            Return False
        End If
        If Not IsNumeric(txtNUM_D.Text) Then
            MsgBox("Informe somente caracteres númericos para o campo D!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_D.Focus()
            Return False
        End If

        '*Valida a Pot. total gerada e se não estiver informada calcula
        If Not IsNumeric(txtNUM_POTGERADO.Text) OrElse CDbl(txtNUM_POTGERADO.Text) <= 0 Then
            '*Calcula o valor utilizando os parametros de c e h
            If IsNumeric(txtNUM_C.Text) And IsNumeric(txtNUM_H.Text) Then
                ' Converts C and H from thousandths, multiplies them and scales by 1000, so C 2000
                ' and H 1500 give 2 × 1.5 × 1000 = 3000, rounded to NumDigitsAfterDecimal.
                txtNUM_POTGERADO.Text = LibFComp.GALRAVAN_FormatDecimal((CDbl(txtNUM_C.Text) / 1000) * (CDbl(txtNUM_H.Text) / 1000) * 1000, My.Settings.NumDigitsAfterDecimal)
            Else
                txtNUM_POTGERADO.Text = "0"
            End If
        End If

        ' An empty orientation falls back to the portrait value from settings, the same default
        ' GALRAVAN_GetData applies.
        If txtDES_ORIENT.Text = "" Then txtDES_ORIENT.Text = My.Settings.FtV_Portrait.ToString

        Return True
    End Function
    ''' <summary>
    ''' Declared without a return type, so under Option Strict Off it returns Object holding True or
    ''' False. CodReg is not read. It fills the panel boxes from the cached DtPlacas row of the
    ''' selected system, then the sun angle, ideal angle and orientation from the DtCidade row of
    ''' the selected city.
    ''' </summary>
    Public Function GALRAVAN_GetData(ByVal CodReg As Integer)
        '****Função para obter informações
        Try
            '****Limpa os campos de componentes
            Call GALRAVAN_ClearFields()

            '*Valida o sistema
            If Not IsNumeric(cboSistema.SelectedValue) Then
                ' Each failed precondition returns False with the boxes already cleared. Both
                ' combos must hold positive numeric ids and the city cache must have rows.
                Return False
            End If

            If Not IsNumeric(cboCidade.SelectedValue) Then
                Return False
            End If

            If cboCidade.SelectedValue <= 0 Then
                Return False
            End If

            If cboSistema.SelectedValue <= 0 Then
                Return False
            End If

            If DtCidade Is Nothing Then
                Return False
            End If

            If DtCidade.Rows.Count <= 0 Then
                Return False
            End If

            '*Abre o BLL para obter os dados relacionados ao registro
            If LibFComp Is Nothing Then LibFComp = New LibraryFComponent
            ' Recreated because btnClose may have set the Shared BLL to Nothing.
            If ApwrFotoV_PlacasInstBLL Is Nothing Then ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL

            Dim drArray() As DataRow
            With ApwrFotoV_PlacasInstBLL
                ' The cache is queried only while it is empty. After that, rows are found by
                ' filtering on ID_SIST, and GALRAVAN_SaveData keeps the cache in step.
                If DtPlacas.Rows.Count <= 0 Then
                    .ID_SIST = CInt(cboSistema.SelectedValue)
                    DtPlacas = .S_sp_APWRFOTOV_PLACASINST()
                End If
                ' Only the first row for the system is read. With no row, the panel boxes stay
                ' cleared and the real angle later falls back to the ideal angle.
                drArray = DtPlacas.Select(._ID_SIST & " = " & CStr(cboSistema.SelectedValue))

                If drArray.Count > 0 Then
                    ' Each value passes through ToString and is rounded to NumDigitsAfterDecimal,
                    ' so a DBNull column becomes an empty string before formatting.
                    txtNUM_BREAL.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_BREAL).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_C.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_C).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_D.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_D).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_D1.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_D1).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_D2.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_D2).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_H.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_H).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_TPLACA.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_TPLACA).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_FIELD1.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_FIELD1).ToString, My.Settings.NumDigitsAfterDecimal)

                    ' The generated energy is shown as stored, without rounding, so a saved value
                    ' keeps the digits it was saved with.
                    txtNUM_POTGERADO.Text = drArray(0).Item(._NUM_POTGERADO).ToString
                    txtNUM_POTPAINEL.Text = LibFComp.GALRAVAN_FormatDecimal( _
                       drArray(0).Item(._NUM_POTPAINEL).ToString, My.Settings.NumDigitsAfterDecimal)
                End If
            End With

            ' Prefixing "0" makes an empty box parse as 0. A missing or zero stored energy is then
            ' replaced by the radiation-based estimate for the city.
            If Not IsNumeric(txtNUM_POTGERADO.Text) Or Double.Parse("0" & txtNUM_POTGERADO.Text) = 0 Then GALRAVAN_CalcPotGeradoAno()

            '*Carrega as informações relacionadas à cidade selecionada
            With ApwrFotoV_CidadeBLL
                ' The city row overwrites the sun angle, ideal angle and orientation, so
                ' orientation always comes from the city and not from the saved panel row.
                drArray = DtCidade.Select(._ID_CIDADE & " = " & CStr(cboCidade.SelectedValue))

                If drArray.Count > 0 Then
                    txtNUM_ANGSOL.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_ANGSOL).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_BIDEAL.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        drArray(0).Item(._NUM_BIDEAL).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtDES_ORIENT.Text = drArray(0).Item(._DES_ORIENT).ToString
                End If

            End With

            '*Se o Ângulo_Real não estiver informado, consider o angulo ideal
            If Not IsNumeric(txtNUM_BREAL.Text) Then txtNUM_BREAL.Text = txtNUM_BIDEAL.Text
            ' A real angle of 0 or below counts as not given. With an empty real angle and an
            ' ideal angle of 25, the box ends up holding 25.
            If CDbl(txtNUM_BREAL.Text) <= 0 Then txtNUM_BREAL.Text = txtNUM_BIDEAL.Text

            '*Caso não tenha (ainda) utiliza uma padrão inicial(Portrait)
            If txtDES_ORIENT.Text = "" Then txtDES_ORIENT.Text = My.Settings.FtV_Portrait.ToString

            ' Reached whether or not a saved panel row existed for the system.
            Return True
        Catch ex As Exception
            'Trata o erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_DistPlaca001", False, "", "suportetecnico@empresa.example", False)
            ' The error is reported and False returned, leaving the boxes as far as they were
            ' filled.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Validates, asks for confirmation, writes through the BLL procedure, then mirrors the values
    ''' into DtPlacas so a later GALRAVAN_GetData sees them without a new query. Returns False on
    ''' invalid input, on refusal or on error.
    ''' </summary>
    Public Function GALRAVAN_SaveData(ByVal CodReg As Integer)
        '****Função para salvar ou alterar informações
        Dim ExecComand As Object
        Dim drArray() As DataRow
        Dim drRow As DataRow

        Try
            '****Valida as informações do formulário
            If Not GALRAVAN_ValidateFields() Then
                Return False
            End If

            ' A No answer returns False before anything is written, and the cache is left
            ' untouched.
            If MsgBox("Deseja salvar as informações relacionadas à cidade " & cboCidade.Text & "?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If

            ExecComand = Nothing

            If ApwrFotoV_PlacasInstBLL Is Nothing Then ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL
            With ApwrFotoV_PlacasInstBLL
                '****Preenche as informações do objeto
                .ID_SIST = CInt(cboSistema.SelectedValue)

                ' CDbl reads the text in the current culture. Validation has already confirmed
                ' every one of these boxes is numeric.
                .NUM_BREAL = CDbl(txtNUM_BREAL.Text)
                .NUM_C = CDbl(txtNUM_C.Text)
                .NUM_D = CDbl(txtNUM_D.Text)
                .NUM_D1 = CDbl(txtNUM_D1.Text)
                .NUM_D2 = CDbl(txtNUM_D2.Text)
                .NUM_H = CDbl(txtNUM_H.Text)
                .DES_ORIENT = txtDES_ORIENT.Text
                .NUM_POTGERADO = CDbl(txtNUM_POTGERADO.Text)
                .NUM_POTPAINEL = CDbl(txtNUM_POTPAINEL.Text)
                ' The "0" prefix turns an empty string into 0, and "12.5" becomes "012.5", which
                ' still parses to 12.5.
                .NUM_TPLACA = Double.Parse("0" & txtNUM_TPLACA.Text)
                .NUM_FIELD1 = Double.Parse("0" & txtNUM_FIELD1.Text)

                ' The stored procedure call writes the values; the cache update below runs only if
                ' this call does not throw.
                ExecComand = .IU_sp_APWRFOTOV_PLACASINST()

                '*Atualiza as informações do Datatable!
                '*Obtem as informações 
                drArray = DtPlacas.Select(._ID_SIST & " = " & CStr(cboSistema.SelectedValue))

                '***Obtem as informações básicas'''
                If drArray.Count <= 0 Then
                    ' The cached row keeps the text as typed. DES_ORIENT is not cached because
                    ' GALRAVAN_GetData reads orientation from the city.
                    drRow = DtPlacas.NewRow
                    ' A new cache row is added when the system had none, so later GALRAVAN_GetData
                    ' calls find it without querying again.
                    drRow(._ID_SIST) = cboSistema.SelectedValue
                    drRow(._NUM_BREAL) = txtNUM_BREAL.Text
                    drRow(._NUM_C) = txtNUM_C.Text
                    drRow(._NUM_D) = txtNUM_D.Text
                    drRow(._NUM_D1) = txtNUM_D1.Text
                    drRow(._NUM_D2) = txtNUM_D2.Text
                    drRow(._NUM_H) = txtNUM_H.Text
                    drRow(._NUM_POTPAINEL) = txtNUM_POTPAINEL.Text
                    drRow(._NUM_POTGERADO) = txtNUM_POTGERADO.Text
                    drRow(._NUM_TPLACA) = txtNUM_TPLACA.Text
                    drRow(._NUM_FIELD1) = txtNUM_FIELD1.Text
                    DtPlacas.Rows.Add(drRow)
                Else
                    ' BeginEdit and EndEdit apply the field changes to the existing cached row as
                    ' one edit.
                    drArray(0).BeginEdit()

                    drArray(0).Item(._NUM_BREAL) = txtNUM_BREAL.Text
                    drArray(0).Item(._NUM_C) = txtNUM_C.Text
                    drArray(0).Item(._NUM_D) = txtNUM_D.Text
                    drArray(0).Item(._NUM_D1) = txtNUM_D1.Text
                    drArray(0).Item(._NUM_D2) = txtNUM_D2.Text
                    drArray(0).Item(._NUM_H) = txtNUM_H.Text

                    drArray(0).Item(._NUM_POTPAINEL) = txtNUM_POTPAINEL.Text
                    drArray(0).Item(._NUM_POTGERADO) = txtNUM_POTGERADO.Text

                    drArray(0).Item(._NUM_TPLACA) = txtNUM_TPLACA.Text
                    drArray(0).Item(._NUM_FIELD1) = txtNUM_FIELD1.Text

                    drArray(0).EndEdit()
                End If
            End With

            ' Success is reported only after both the database write and the cache update have
            ' completed.
            MsgBox("Informações salvas com sucesso!", MsgBoxStyle.Information, "Dados salvos")
            Return True
        Catch ex As Exception
            'Trata o erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, _
                                           False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, _
                                           "frm_FotoV_DistPlaca002", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object holding True or False.
    ''' </summary>
    Public Function GALRAVAN_DeleteData(ByVal CodReg As Integer)
        '****Função para excluir informações
        Dim SQLComand As String
        Dim OleComand As OleDbCommand
        Dim ExecComand As Object

        Try
            '****Valida as informações do formulário
            If CodReg <= 0 Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.Information, "Excluir dados")
                Return False
            End If

            ' Deletion needs an explicit Yes; No returns False with nothing executed.
            If MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" + vbCr + _
                      "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...", _
                      MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If

            SQLComand = "Delete * From "

            '****Finaliza a estrutura do exclude
            SQLComand = SQLComand + " Where = " & CodReg

            OleComand = New OleDbCommand
            With OleComand

                .CommandText = SQLComand
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower_
                ExecComand = .ExecuteNonQuery()
            End With

            OleComand = Nothing
            Return True
        Catch ex As Exception
            'Trata o erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_DistPlaca002", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try

    End Function

#End Region

#Region "Funções auxiliares"
    Public Function GALRAVAN_FillCbo()
        '*Objetivos desta função: PREPARAR uma CBO de um formulário (NomeDoForm + CBO solicitada)
        '*dados existentes da tabela DtSist

        '**Abre uma nova instância da GLob. para utilizar
        Try
            If LibComp Is Nothing Then LibComp = New Galravan.Library.Component.LibraryComponent

            Return True

        Catch ex As Exception
            'Trata o erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "frm_FotoV_DistPlaca003", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Estimates generated energy for the selected city: it averages that city's radiation rows,
    ''' then multiplies the average by the efficiency of the first row and by
    ''' My.Settings.Ftv_MediaAno. The result goes into txtNUM_POTGERADO.
    ''' </summary>
    Public Function GALRAVAN_CalcPotGeradoAno()
        '*Calcula a energia gerada de acordo com o valor escolhido
        Try
            '**Valida o tipo de selecao dos dados
            If Not IsNumeric(cboCidade.SelectedValue) Then Return False

            '***************Variaveis de controle do laço
            Dim _numMeses As Integer = 12
            ' The average radiation and the efficiency factor both stay 0 when the city has no
            ' rows, so the result is then 0.
            Dim _valMedio As Double = 0
            Dim _vMediaMeses As Double = 0

            ' An empty radiation cache is queried again with ID_CIDADE 0 before filtering.
            If dtCidadeRad.Rows.Count <= 0 Then
                ApwrFotoV_CidadeRadBLL.ID_CIDADE = 0
                dtCidadeRad = ApwrFotoV_CidadeRadBLL.S_sp_APWRFOTOV_CIDADERAD()
            End If

            If Not dtCidadeRad Is Nothing Then
                Dim view As DataView = New DataView(dtCidadeRad)

                ' The filter restricts the view to the selected city's rows, for example "<city
                ' column> = 3".
                view.RowFilter = ApwrFotoV_CidadeRadBLL._ID_CIDADE & " = " & CStr(cboCidade.SelectedValue)
                ' The divisor is the number of rows for the city, which replaces the initial 12.
                ' Rows whose radiation is not numeric still count in it.
                _numMeses = view.ToTable.Rows.Count

                'Efetua os cálculos!
                For Each dr As DataRow In view.ToTable.Rows
                    ' Efficiency comes from the first row with a nonzero value. A later row is
                    ' consulted only while the factor is still 0.
                    If _vMediaMeses = 0 Then _vMediaMeses = dr.Item(ApwrFotoV_CidadeRadBLL._NUM_EFICIENCIA)
                    ' Only numeric radiation values are added. With 12 rows summing 60, the
                    ' average is 5.
                    If IsNumeric(dr.Item(ApwrFotoV_CidadeRadBLL._NUM_VALRAD)) Then
                        _valMedio += dr.Item(ApwrFotoV_CidadeRadBLL._NUM_VALRAD)
                    End If
                Next
                '###Tira a média
                If _numMeses > 0 Then _valMedio = _valMedio / _numMeses
            End If

            ' With an average of 5 and an efficiency of 0.15, the box receives 0.75 times
            ' Ftv_MediaAno, rounded to NumDigitsAfterDecimal.
            txtNUM_POTGERADO.Text = LibFComp.GALRAVAN_FormatDecimal( _
                        ((_valMedio * _vMediaMeses * My.Settings.Ftv_MediaAno)), My.Settings.NumDigitsAfterDecimal)
            Return True
        Catch ex As Exception
            'Trata o erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao calcular a geração anual de energia na região - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, _
                                            "frm_FotoV_DistPlaca008", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Recomputes the distances from height H, real angle B and sun angle A, with degrees converted
    ''' to radians using 3.1415. D1 = H·cos(B), D2 = H·sin(B)/tan(A) and D = D1 + D2. Writing D, D1
    ''' and D2 does not recurse, because their TextChanged handlers are empty.
    ''' </summary>
    Public Function GALRAVAN_CalcValues()
        Try
            Dim _D As Double = 0
            Dim _d2aid As Double = 0
            Dim _d1aid As Double = 0

            '**Calcula o D1 e D2 se estiver OK (H e ÂNGULO REAL)
            If IsNumeric(txtNUM_H.Text) And IsNumeric(txtNUM_BREAL.Text) And IsNumeric(txtNUM_ANGSOL.Text) Then
                ' For H 1, B 30 and A 45, sin(B) is about 0.5 and tan(A) about 1, so D2 is about
                ' 0.5. A sun angle of 0 makes tan 0 and the division unbounded.
                _d2aid = CDbl(txtNUM_H.Text) * (Sin(CDbl(txtNUM_BREAL.Text) * 3.1415 / 180) / Tan(CDbl(txtNUM_ANGSOL.Text) * 3.1415 / 180))
                ' For the same H 1 and B 30, D1 is about 0.866, so D is about 1.366.
                _d1aid = CDbl(txtNUM_H.Text) * Cos(CDbl(txtNUM_BREAL.Text) * 3.1415 / 180)
                _D = _d1aid + _d2aid
            End If

            ' If any of H, B or A is not numeric, all three distances are written as 0.
            txtNUM_D.Text = LibFComp.GALRAVAN_FormatDecimal(_D, My.Settings.NumDigitsAfterDecimal)
            txtNUM_D1.Text = LibFComp.GALRAVAN_FormatDecimal(_d1aid, My.Settings.NumDigitsAfterDecimal)
            txtNUM_D2.Text = LibFComp.GALRAVAN_FormatDecimal(_d2aid, My.Settings.NumDigitsAfterDecimal)

            Return True
        Catch ex As Exception
            'Trata o erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao calcular as variaveis de distâncias e outros padrões - " & ex.Message, _
                                            False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, _
                                            "frm_FotoV_DistPlaca007", False, "", "suportetecnico@empresa.example", False)
            ' Errors, for example from formatting, are reported and the distance boxes keep their
            ' previous text.
            Return False
        End Try

    End Function
#End Region

End Class
