' Event handlers and data loaders for the client registration form. The client table is read once
' into the cached Dt_GalravanCli, and the pick list, the info box, field loading and deletion all
' work from that cache. In "Acomp" mode the form opens on the Acomp tab. Choosing a project there
' refills the drawing combo, and choosing a drawing reloads the Acomp data for that drawing. The
' shared tables (mVar_Dt_GalravanDef, mvar_Dt_GalravanAcomp) and the BLL objects are created
' lazily and reused between calls. FillCbo_ProjCliente only shows projects after
' GetData_ProjClient has filled mVar_Dt_GalravanDef; otherwise it leaves the combo empty.
Imports Microsoft.VisualBasic.Devices
Imports System.Drawing.Printing
Imports System.Windows
Imports Library_ObviNix
Imports APWRPAED.APWRCADPED
Imports APWRPANV.APWRCADNIV
Imports TORROTIX.APWRCADCLN
Imports APWRPANI.APWRCADNIC
Imports APWRPASI.APWRCADSIT
Imports APWRCON.APWRCADEPC
Imports APWRFUTI.APWRFUTIL
Imports APWRPRJMG.APWRPRJMG
Imports APWRIDIM.APWRIDIM
Imports APWRVIS.APWRVYS
Imports EVTEMEX
Imports APWRDEM
Imports APWRIPOT
Imports APWRLOGCAL
Imports APWRLOGDUT
Imports APWRTELE
Imports APWRTELA
Imports APWRTELC
Imports APWRTELI
Imports APWRTELT
Imports APWRMAT

Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

#Region "Rotinas de Eventos Frm"

    Private Sub frmClient_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The cached client table has to exist before cboClient is bound to it below. Any
            ' error in this handler goes to the catch, which logs it.
            FillData_DtGalravanCli()

            ' Puts the client ID received by the form into the text box, or leaves the box blank
            ' when no client was passed in (ID 0).
            If Not Id_Cliente = 0 Then
                txtID_CLIENTE.Text = Id_Cliente
            Else
                txtID_CLIENTE.Text = ""
            End If

            Dim clsLibComp As New Galravan.Library.Component.LibraryComponent

            clsLibComp.FillCombo(cboClient, Dt_GalravanCli, "Des_Nome", "Id_Cliente", True, True)
            clsLibComp = Nothing

            ' Project and drawing names come from the configuration file only when no caller set
            ' them already. A value set before loading is kept.
            If mVar_NameProjTactual = "" Then mVar_NameProjTactual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & My.Settings.File_Dratevio)
            If mVar_NameDgwTactual = "" Then mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.Settings.File_Dratevio)

            ' Both sides are lowercased, so the mode names match whatever their casing.
            Select Case mVar_Id_Formatacao.ToLower
                Case "Acomp".ToLower
                    tbCliente.SelectedTab = tbAcomp
                    btnFindClient.Enabled = False
                    btnDelete.Enabled = False
                    btnNew.Enabled = False
                    lblInfoSave.Visible = True
                    tbCliente.Refresh()
                    ' Setting the project value raises the project combo's change events, which
                    ' refill the drawing combo. This must happen before the drawing value is set,
                    ' so that the drawing can be found in the list.
                    cboProjClient.SelectedValue = Id_Tactual
                    If Not mVar_NameDgwTactual.ToString = "" Then cboDwgProj.SelectedValue = mVar_NameDgwTactual
            End Select

            ' The "0" prefix lets an empty box parse as 0 (for example "" becomes "0", and "12"
            ' becomes "012", which is 12). Project and drawing names are therefore shown only for
            ' a real client ID above zero.
            If IsNumeric(txtID_CLIENTE.Text) And Int32.Parse("0" & txtID_CLIENTE.Text) > 0 Then
                cboProjClient.Text = mVar_NameProjTactual
                cboDwgProj.Text = mVar_NameDgwTactual
            End If

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário" + " de cadastro e manutenção de dados de clientes - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient006", False, "", "suportetecnico@suporte.example", False)
        End Try

    End Sub

    Private Sub rdoCpf_CheckedChanged(sender As Object, e As EventArgs) Handles rdoCpf.CheckedChanged
        ' The masked box takes the CPF or CNPJ layout from the application settings, depending on
        ' which radio button is checked.
        mskDES_CPFCNPJ.Mask = My.Settings.CPFMask
    End Sub

    Private Sub rdoCnpj_CheckedChanged(sender As Object, e As EventArgs) Handles rdoCnpj.CheckedChanged
        mskDES_CPFCNPJ.Mask = My.Settings.CNPJMask
    End Sub

    Private Sub btnMemorial_Click(sender As Object, e As EventArgs) Handles btnMemorial.Click
        ' The Acomp report is built by LibraryReport itself and takes no input from this form.
        Dim clsLibReport As New LibraryReport

        With clsLibReport
            .CreateReport_MemorialAcomp()
        End With

        clsLibReport = Nothing
    End Sub

    Private Sub btnSaveAcomp_Click(sender As Object, e As EventArgs) Handles btnSaveAcomp.Click
        SaveAcompanhamento()
    End Sub

    Private Sub btnDelAcomp_Click(sender As Object, e As EventArgs) Handles btnDelAcomp.Click
        DeleteAcompanhamento()
    End Sub

    Private Sub btnNewAcomp_Click(sender As Object, e As EventArgs) Handles btnNewAcomp.Click
        NovoAcomp()
    End Sub

    Private Sub btnCancelAcomp_Click(sender As Object, e As EventArgs) Handles btnCancelAcomp.Click
        ' Cancel only hides the Acomp panel. Whatever was typed stays in its fields until
        ' NovoAcomp clears them.
        pnlAcomp.Visible = False
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' A selection is accepted only if its value is numeric and greater than zero. Otherwise
        ' the user gets a message and focus returns to the combo.
        If IsNumeric(cboClient.SelectedValue) Then
            If cboClient.SelectedValue <= 0 Then
                MsgBox("Informe um cliente válido primeiro!", vbInformation, "Cliente inválido")
                cboClient.Focus()
            Else
                txtID_CLIENTE.Text = cboClient.SelectedValue
                pnlFind.Visible = False
            End If
        Else
            MsgBox("Informe um cliente válido primeiro!", vbInformation, "Cliente inválido")
            cboClient.Focus()
        End If
    End Sub

    Private Sub btnCloseFind_Click(sender As Object, e As EventArgs) Handles btnCloseFind.Click
        pnlFind.Visible = False
    End Sub

    Private Sub btnFindClient_Click(sender As Object, e As EventArgs) Handles btnFindClient.Click
        ' The find panel is toggled. When shown, it is brought to the front so it is drawn above
        ' the tab controls.
        pnlFind.Visible = Not pnlFind.Visible
        If pnlFind.Visible Then
            pnlFind.BringToFront()
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveClient()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim Resp As Object = MsgBox("Deseja limpar os campos para o cadastro de um novo cliente?", MsgBoxStyle.YesNo, "Novo registro")

        ' A No answer leaves the current fields unchanged.
        If Resp = MsgBoxResult.No Then Exit Sub

        ClearFields_Client()

        txtID_CLIENTE.Text = ""
        txtDes_Nome.Focus()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            ' A delete needs a numeric client ID in the box. An empty box stops here with a
            ' message.
            If Not IsNumeric(txtID_CLIENTE.Text) Then
                MsgBox("Informe um cliente válido a ser excluido primeiro!", vbInformation, "Cliente inválido")
                Exit Sub
            End If

            Dim Resp As Object = MsgBox("Deseja realmente excluir as informações do cliente" & " " & txtDes_Nome.Text + "?" & vbNewLine & vbNewLine &
                                        "ATENÇÃO: A exclusão de registros poderá não ser revertida depois. Certifique-se que os dados a serem excluidos foram" &
                                        " selecionados corretamente...", MsgBoxStyle.YesNo, "Exckuir dados")

            ' Resp is reused: first it holds the dialog answer, then the result returned by
            ' D_sp_GalravanCli.
            If Resp = MsgBoxResult.No Then Exit Sub

            With GalravanCliBLL
                ' The BLL object is shared, so both properties are set right before the call. The
                ' "0" prefix turns ID 7 into the string "07".
                .IDT_ATIVO = "F"
                .ID_CLIENTE = "0" & txtID_CLIENTE.Text
                Resp = .D_sp_GalravanCli
            End With

            ' Success is reported only when the delete call returns the Boolean True. Any other
            ' result shows no message.
            If TypeOf Resp Is Boolean Then
                If Resp = True Then MsgBox("Informações do cliente excluidas com sucesso!", vbInformation, "Dados atualizados")
            End If

            ' The client is only deactivated (IDT_ATIVO "F"), so its row is taken out of the cached
            ' list that the find panel shows.
            If TypeOf Resp Is Boolean AndAlso Resp = True Then
                ' Select returns an array of matching rows, so rows can be removed from the table
                ' inside this loop without disturbing the iteration.
                For Each DtR As DataRow In Dt_GalravanCli.Select("Id_Cliente = " & CInt(txtID_CLIENTE.Text))
                    Dt_GalravanCli.Rows.Remove(DtR)
                Next
            End If

            ClearFields_Client()

            txtDes_Nome.Focus()

            ' This flag tells btnClose_Click that the client list changed, so the calling drawing
            ' form reloads its client combo.
            ExistRegAlterClient = True

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao excluir as informações de clientes - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suportetecnico@suporte.example", False)
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' Only when the form was opened from the new-drawing form does closing push data back to
        ' it. Its client list is reloaded if clients changed, and the current client is selected
        ' there.
        Select Case mVar_Id_Formatacao.ToLower
            Case "frmNovoDesenho".ToLower
                If ExistRegAlterClient Then
                    If Not frm_NovoDesenho Is Nothing Then
                        With frm_NovoDesenho
                            .Dt_GalravanCli = Nothing
                            .FillCbo_Cliente()
                        End With
                    End If
                End If

                If Not frm_NovoDesenho Is Nothing Then
                    If IsNumeric(txtID_CLIENTE.Text) Then frm_NovoDesenho.cboCliente.SelectedValue = CInt(txtID_CLIENTE.Text)
                End If
        End Select

        ' The dialog result is always Cancel. Callers learn the chosen client through
        ' frm_NovoDesenho.cboCliente, not through the result.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub cboDwgProj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDwgProj.SelectedIndexChanged

    End Sub

    Private Sub cboDwgProj_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboDwgProj.SelectedValueChanged
        ' Each change of drawing reloads the Acomp data shown for it.
        GetData_ProjAcomp()
    End Sub

    Private Sub cboDES_ESTADO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDES_ESTADO.KeyPress
        ' Typing in the state combo completes the entry from its list.
        AutoComplete(cboDES_ESTADO, e, True, Nothing, False)
    End Sub

    Private Sub cboDES_ESTADO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDES_ESTADO.SelectedIndexChanged

    End Sub

    Private Sub cboClient_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboClient.SelectedValueChanged
        Try
            ' The info box is reset first, so a missing table, a non-numeric value or an unknown
            ' ID leaves the placeholder text.
            txtInfoClient.Text = "Informações complementares " & Chr(13) & "Dados do cliente selecionado: ---"

            If Dt_GalravanCli Is Nothing Then Exit Sub
            If Dt_GalravanCli.Rows.Count <= 0 Then Exit Sub
            If Not IsNumeric(cboClient.SelectedValue) Then Exit Sub

            Dim DtR_GalravanCli As DataRow

            ' Only the first row matching the selected ID is shown. The phone line is written as
            ' "(DDD) number" for both the home and the mobile phone.
            If Dt_GalravanCli.Select("Id_Cliente = " & cboClient.SelectedValue).Length > 0 Then
                DtR_GalravanCli = Dt_GalravanCli.Select("Id_Cliente = " & cboClient.SelectedValue)(0)

                txtInfoClient.Text = "Nome fantasia: " & DtR_GalravanCli("DES_FANTASIA").ToString & vbNewLine
                txtInfoClient.Text &= "Endereço:" & DtR_GalravanCli("DES_ENDERECO").ToString & "   Nro: " & DtR_GalravanCli("DES_NUM").ToString & vbNewLine
                txtInfoClient.Text += "Telefone: (" & DtR_GalravanCli("NUM_DDDRES") & ") " & DtR_GalravanCli("NUM_TELRES") & "    -   Celular: (" & DtR_GalravanCli("NUM_DDDCEL") & ") " & DtR_GalravanCli("NUM_TELCEL")

            End If

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao consultar as informações do cliente selecionado - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho0010", False, "", "suportetecnico@suporte.example", False)
        End Try

    End Sub

    Private Sub cboClient_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboClient.KeyPress
        ' Typing in the client combo completes the entry from its list of names.
        AutoComplete(cboClient, e, True, Nothing, False)
    End Sub

    Private Sub cboClient_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboClient.SelectedIndexChanged

    End Sub

    Private Sub cboProjClient_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProjClient.SelectedIndexChanged
        ' A change of project index refills the drawing combo for the selected project ID.
        FillCbo_ProjDwgCliente()
    End Sub

    Private Sub cboProjClient_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboProjClient.SelectedValueChanged
        ' A change of project value reloads the client's Acomp table.
        FillData_ProjAcomp()
    End Sub

    Private Sub gridProjAcomp_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridProjAcomp.CellContentClick

    End Sub

    Private Sub gridProjAcomp_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridProjAcomp.CellDoubleClick
        ' The first cell of the row holds the Acomp ID. Only a numeric ID opens the panel, which
        ' then edits that record.
        If gridProjAcomp.CurrentRow.Cells(0).Value Is Nothing Then Exit Sub

        If IsNumeric(gridProjAcomp.CurrentRow.Cells(0).Value) Then
            pnlAcomp.Visible = True
            txtID_Acomp.Text = gridProjAcomp.CurrentRow.Cells(0).Value
        End If

    End Sub

    Private Sub gridProjeto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridProjeto.CellContentClick

    End Sub

#End Region

#Region "Métodos"

    ''' <summary>
    ''' The chart is filled from a fixed 2×4 array. Each row becomes one bar series: "myArray 0"
    ''' gets 32, 2, 12, 59 and "myArray 1" gets 18, 74, 44, 27.
    ''' </summary>
    Private Sub FillChart_ProjCliente()
        Try
            '-----Array bidimencional.
            Dim myArray(1, 3) As Integer
            '-----Setando valores manualmente para exemplo.
            myArray(0, 0) = 32 : myArray(0, 1) = 2 : myArray(0, 2) = 12 : myArray(0, 3) = 59
            myArray(1, 0) = 18 : myArray(1, 1) = 74 : myArray(1, 2) = 44 : myArray(1, 3) = 27

            ' The chart's first series is removed before the new series are added. If the chart
            ' has no series, this throws and the catch logs the error.
            grafProj.Series.RemoveAt(0)

            Dim i As Integer, j As Integer
            Dim nome_serie As String

            For i = 0 To myArray.GetLength(0) - 1
                nome_serie = "myArray " & i.ToString

                grafProj.Series.Add(nome_serie)
                grafProj.Series(nome_serie).ChartType = DataVisualization.Charting.SeriesChartType.Bar

                For j = 0 To myArray.GetLength(1) - 1
                    grafProj.Series(nome_serie).Points.AddY(myArray(i, j))
                Next
            Next

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao consultar as informações relacionadas aos gráficos de projetos - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient009", False, "", "suportetecnico@suporte.example", False)
        End Try
    End Sub

    Private Sub FillCbo_ProjCliente()
        Try
            ' DataSource is cleared first because Items.Clear throws while a data source is bound.
            cboProjClient.DataSource = Nothing
            cboProjClient.Items.Clear()

            ' With no project table loaded (GetData_ProjClient not yet run) or an empty one, the
            ' combo stays empty.
            If mVar_Dt_GalravanDef Is Nothing Then Exit Sub
            If mVar_Dt_GalravanDef.Rows.Count <= 0 Then Exit Sub

            Dim viewDT As DataView = New DataView(mVar_Dt_GalravanDef)

            ' The filter is built as text with a "0" prefix. Client 5 gives "Id_Cliente = 05", and
            ' an empty box gives "Id_Cliente = 0".
            viewDT.RowFilter = "Id_Cliente" + " = " + "0" & txtID_CLIENTE.Text

            Dim clsLibComp As New Galravan.Library.Component.LibraryComponent

            ' ToTable(True, ...) keeps distinct name/ID pairs, so a project with several drawings
            ' appears once.
            clsLibComp.FillCombo(cboProjClient, viewDT.ToTable(True, "PrjNome", "ID"), "PrjNome", "ID", False, True)
            clsLibComp = Nothing
            ' The combo is left with no project chosen when no project has ID -1, so the user must
            ' choose one.
            cboProjClient.SelectedValue = -1

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao consultar as informações de projetos do cliente - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient003", False, "", "suportetecnico@suporte.example", False)
        End Try
    End Sub

    Private Sub FillCbo_ProjDwgCliente()
        Try
            cboDwgProj.DataSource = Nothing
            cboDwgProj.Items.Clear()

            ' Without a numeric project selection, the drawing combo is left empty.
            If cboProjClient.SelectedValue Is Nothing Then Exit Sub
            If Not IsNumeric(cboProjClient.SelectedValue) Then Exit Sub

            Dim Dt_GalravanDwg As New DataTable

            ' The drawing BLL is created on first use and kept for later calls. Its ID property
            ' carries the project ID into the query.
            If GalravanDESBLL Is Nothing Then GalravanDESBLL = New JalriRa.GalravanDesBLL
            With GalravanDESBLL
                .ID = cboProjClient.SelectedValue
                Dt_GalravanDwg = .S_sp_GalravanDes_IDProj
            End With

            Dim clsLibComp As New Galravan.Library.Component.LibraryComponent

            ' Drawings are bound with their name as both text and value. That is why NovoAcomp can
            ' copy the drawing's SelectedValue into the drawing-name field.
            clsLibComp.FillCombo(cboDwgProj, Dt_GalravanDwg, GalravanDESBLL._PRJDWGNOME, GalravanDESBLL._PRJDWGNOME, True, True)

            If GalravanACompBLL Is Nothing Then GalravanACompBLL = New JalriRa.GalravanACompBLL

            With GalravanACompBLL
                ' The Acomp table is queried here only if nothing is cached yet.
                ' FillData_ProjAcomp replaces it whenever the project value changes.
                If mvar_Dt_GalravanAcomp Is Nothing Then
                    mvar_Dt_GalravanAcomp = New DataTable
                    .ID_CLIENTE = txtID_CLIENTE.Text
                    mvar_Dt_GalravanAcomp = .S_sp_GalravanAComp_IDCliente
                End If

                GetData_ProjAcomp()

            End With

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao consultar as informações de projetos do cliente - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient003", False, "", "suportetecnico@suporte.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new Acomp record: the fields and ID are blanked, then the current project ID and
    ''' drawing name are copied in before the panel opens.
    ''' </summary>
    Private Sub NovoAcomp()
        ClearFields_Acomp()
        txtID_Acomp.Text = ""
        If Not cboProjClient.SelectedValue Is Nothing Then txtIdProj_Acomp.Text = cboProjClient.SelectedValue
        ' The drawing name is copied only when the selected value is not DBNull.
        If Not cboDwgProj.SelectedValue Is DBNull.Value Then txtPrjNomeDwg.Text = cboDwgProj.SelectedValue
        pnlAcomp.Visible = True
    End Sub

#End Region

#Region "Funções"

    ''' <summary>
    ''' Returns False and leaves the Acomp table as Nothing when the client ID is not numeric.
    ''' Otherwise it reloads every Acomp row of the client and returns True.
    ''' </summary>
    Public Function FillData_ProjAcomp()
        mvar_Dt_GalravanAcomp = Nothing

        If Not IsNumeric(txtID_CLIENTE.Text) Then Return False
        mvar_Dt_GalravanAcomp = New DataTable

        If GalravanACompBLL Is Nothing Then GalravanACompBLL = New JalriRa.GalravanACompBLL
        With GalravanACompBLL
            ' ID and PRJDWGNOME are reset on the shared BLL so that values left from earlier calls
            ' do not narrow this client query.
            .ID = 0
            .PRJDWGNOME = ""
            .ID_CLIENTE = txtID_CLIENTE.Text
            mvar_Dt_GalravanAcomp = .S_sp_GalravanAComp_IDCliente
        End With

        Return True
    End Function

    Public Function FillData_DtGalravanCli()
        ' The client table is loaded once and then reused. Changes made in the database after that
        ' are not seen until Dt_GalravanCli is set back to Nothing.
        If Dt_GalravanCli Is Nothing Then
            Dt_GalravanCli = New DataTable

            ' Rows come sorted by Des_Nome, which gives the client pick list its alphabetical
            ' order. The adapter opens and closes ConnGalravan itself when the connection is
            ' closed.
            Dim newTrans As New OleDb.OleDbDataAdapter("Select * From GalravanCli Order By Des_Nome ASC", ConnGalravan)

            newTrans.Fill(Dt_GalravanCli)
            newTrans = Nothing
        End If

        ' The cached table is returned, so callers can also read it through Dt_GalravanCli.
        Return Dt_GalravanCli
    End Function

    Public Function GetData_Client()
        Try
            ' When ConsultaInfoCli is off, nothing is loaded and the function returns False.
            If Not ConsultaInfoCli Then Return False
            ' Despite its name, this variable holds the client ID. A non-numeric box leaves it at
            ' 0.
            Dim mVar_Id_Acomp As Integer = 0
            If IsNumeric(txtID_CLIENTE.Text) Then mVar_Id_Acomp = txtID_CLIENTE.Text

            FillData_DtGalravanCli()

            ' Fields are cleared before the lookup, so a client ID with no matching row leaves the
            ' form blank instead of showing the previous client.
            ClearFields_Client()

            If Dt_GalravanCli.Select("Id_Cliente = " & mVar_Id_Acomp).Length > 0 Then
                Dim DtR_Cliente As DataRow = Dt_GalravanCli.Select("Id_Cliente = " & mVar_Id_Acomp)(0)

                With DtR_Cliente
                    txtDes_Nome.Text = .Item("DES_NOME").ToString
                    txtDes_Fantasia.Text = .Item("DES_FANTASIA").ToString
                    cboDes_Sexo.Text = .Item("DES_SEXO").ToString
                    mskDES_CPFCNPJ.Text = .Item("DES_CPFCNPJ").ToString
                    txtDES_ENDERECO.Text = .Item("DES_ENDERECO").ToString
                    txtDES_NUM.Text = .Item("DES_NUM").ToString
                    txtDES_COMPL.Text = .Item("DES_COMPL").ToString
                    txtNUM_CEP.Text = .Item("NUM_CEP").ToString
                    txtDES_BAIRRO.Text = .Item("DES_BAIRRO").ToString
                    txtDES_CIDADE.Text = .Item("DES_CIDADE").ToString
                    cboDES_ESTADO.Text = .Item("DES_ESTADO").ToString
                    txtDES_PAIS.Text = .Item("DES_PAIS").ToString
                    txtNUM_DDDRES.Text = .Item("NUM_DDDRES").ToString
                    txtNUM_TELRES.Text = .Item("NUM_TELRES").ToString
                    txtNUM_DDDCOM.Text = .Item("NUM_DDDCOM").ToString
                    txtNUM_TELCOM.Text = .Item("NUM_TELCOM").ToString
                    txtNUM_DDDCEL.Text = .Item("NUM_DDDCEL").ToString
                    txtNUM_TELCEL.Text = .Item("NUM_TELCEL").ToString
                    txtDES_EMAIL.Text = .Item("DES_EMAIL").ToString
                    txtDES_OBS.Text = .Item("DES_OBS").ToString
                    Dim idtAtivo As String = .Item("IDT_ATIVO").ToString
                    Dim idtPadrao As String = .Item("IDT_PADRAO").ToString
                End With
            End If

            Return True

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao consultar as informações do cliente - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient001", False, "", "suportetecnico@suporte.example", False)
            Return False
        End Try
    End Function

    Public Function GetData_ProjClient()
        Try
            ' Counters and grid are reset first, so every early return below leaves them showing
            ' zero and no data.
            lblQtdProjeto.Text = "0"
            lblQtdDesenho.Text = "0"

            gridProjeto.DataSource = Nothing

            If Not IsNumeric(txtID_CLIENTE.Text) Then Return False
            ' The text is compared with the number 0, so "0" ends the load here as well as a
            ' non-numeric ID.
            If txtID_CLIENTE.Text = 0 Then Return False
            If mVar_Dt_GalravanDef Is Nothing Then mVar_Dt_GalravanDef = New DataTable

            If GalravanDESBLL Is Nothing Then GalravanDESBLL = New JalriRa.GalravanDesBLL
            With GalravanDESBLL
                .ID_CLIENTE = txtID_CLIENTE.Text
                mVar_Dt_GalravanDef = .S_sp_GalravanDes_Cliente
            End With

            With gridProjeto
                .DataSource = mVar_Dt_GalravanDef
                ' The column indexes follow the column order returned by S_sp_GalravanDes_Cliente.
                ' Changing that order moves the headers and hidden columns.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .Columns(0).HeaderText = "Projeto"
                .Columns(1).Visible = False                    '----------Obs.: Na coluna 1 está o ID do preojeto.
                .Columns(2).HeaderText = "Diretório"
                .Columns(3).HeaderText = "Desenho"
                .Columns(4).HeaderText = "Cadastro"
                .Columns(5).Visible = False                    '----------Obs.: Na coluna 5 está o ID do desenho.
                .Columns(6).HeaderText = "Versão"
                .Columns(7).Visible = False                    '----------Obs.: Na coluna 7 está a data de alteração.
            End With

            If mVar_Dt_GalravanDef.Rows.Count > 0 Then
                Dim viewDT As DataView = New DataView(mVar_Dt_GalravanDef)

                ' Counts distinct drawing names and distinct project names. Rows (P1,D1), (P1,D2)
                ' and (P2,D1) give 2 drawings and 2 projects.
                lblQtdDesenho.Text = viewDT.ToTable(True, GalravanDESBLL._PRJDWGNOME).Rows.Count.ToString
                lblQtdProjeto.Text = viewDT.ToTable(True, GalravanDESBLL._PRJNOME).Rows.Count.ToString
            End If

            Return True

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição ao consultar as informações dos projetos relacionados ao cliente - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient002", False, "", "suportetecnico@suporte.example", False)
            Return False
        End Try
    End Function

#End Region

End Class
