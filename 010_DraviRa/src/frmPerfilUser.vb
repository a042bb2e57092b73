' Windows Forms screen for maintaining profile/user records and moving projects between them. On
' load, the full user list is queried once into DtGalravanUser. That cached table feeds the grid,
' the origin combo and the edit fields. Save and delete call the business layer first, then update
' the cache and rebuild the grid and combos from it. Typing or selecting an id in txtID_USER
' drives the edit fields through its TextChanged handler. The transfer panel lists each user's
' projects in checked lists and reassigns the checked ones to the destination user, one call per
' project.
Imports System.Windows.Forms

Public Class frmPerfilUser
    ''' <summary>
    ''' These are Shared, so every open instance of this form uses the same business objects, and
    ''' each constructor call replaces them for all instances.
    ''' </summary>
    Shared GalravanUserBLL As JalriRa.GalravanUserBLL
    Shared GalravanDefBLL As JalriRa.GalravanDefBLL
    Dim LibError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' In-memory copy of the user rows. It is read by the grid, the origin combo and
    ''' GetFields_GalravanUser, and patched after each save or delete so that no re-query is needed.
    ''' </summary>
    Dim DtGalravanUser As DataTable
    Dim LibComp As Galravan.Library.Component.LibraryComponent
    ''' <summary>
    ''' Class name passed to every error log call so logged errors can be traced to this form.
    ''' </summary>
    Shared mVar_NameClass As String = "frmPerfilUser"

#Region "Form"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LibError = New Galravan.Library.Log.LibraryError
        ' The other methods recreate these objects when they are Nothing, so the form keeps
        ' working if a Shared field is cleared elsewhere.
        GalravanUserBLL = New JalriRa.GalravanUserBLL
        DtGalravanUser = New DataTable
        LibComp = New Galravan.Library.Component.LibraryComponent
        GalravanDefBLL = New JalriRa.GalravanDefBLL()
    End Sub
    Private Sub btnTransfer_Click(sender As Object, e As EventArgs) Handles btnTransfer.Click
        'Transferência de projetos
        If cboDestino.Text = cboOrigem.Text Then
            MsgBox("Não se pode transferir projetos entre Perfil/Usuário de mesmo nome. Verifique por favor!", MsgBoxStyle.Information, "Procedimento inválido")
            cboOrigem.Focus()
            Exit Sub
        End If

        Dim chkItem As Object
        If chkList_Origem.CheckedItems.Count <= 0 Then
            MsgBox("Selecione pelo menos um projeto válido para a transferência de projetos - Perfil de origem", MsgBoxStyle.Information, "Projeto não selecionado")
            chkList_Origem.Focus()
            Exit Sub
        Else
            ' The transfer proceeds only after the user answers Yes; No leaves every project
            ' unchanged.
            If MsgBox("Deseja realmente transferir os projetos selecionados do perfil " & cboOrigem.Text & " para o perfil " & cboDestino.Text & "?", MsgBoxStyle.YesNo, "Transferência") = MsgBoxResult.No Then
                Exit Sub
            End If
            If GalravanDefBLL Is Nothing Then GalravanDefBLL = New JalriRa.GalravanDefBLL
            ' Each checked project is moved with its own U_sp_TransferProj call, so an exception
            ' partway leaves the earlier projects already moved.
            For Each chkItem In chkList_Origem.CheckedItems
                ' The third column of the project row is the id passed to the transfer. This
                ' depends on the column order from S_sp_GalravanDef_IdUser.
                Dim chkItem_ID As Object = CType(chkItem, DataRowView).Row.ItemArray(2)
                With GalravanDefBLL
                    .ID = chkItem_ID
                    ' Every checked project receives the destination combo's selected id as its
                    ' new owner.
                    .ID_USER = cboDestino.SelectedValue
                    .U_sp_TransferProj()
                End With
            Next
            MsgBox("Projetos migrados com sucesso!", MsgBoxStyle.Information, "Migração")
            ' Both lists are refilled so the moved projects disappear from the origin list and
            ' appear in the destination list.
            FillChk_Projeto_Id_User(cboOrigem.SelectedValue, chkList_Origem)
            FillChk_Projeto_Id_User(cboDestino.SelectedValue, chkList_Destino)
        End If
    End Sub
    Private Sub btnConfigTransfer_Click(sender As Object, e As EventArgs) Handles btnConfigTransfer.Click
        ' The button toggles the transfer panel, while the cancel button below only hides it.
        pnlTransfer.Visible = Not pnlTransfer.Visible
    End Sub
    Private Sub btnCancelTranfer_Click(sender As Object, e As EventArgs) Handles btnCancelTranfer.Click
        pnlTransfer.Visible = False
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Save_GalravanUser()
    End Sub
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' The fields are cleared only after confirmation.
        If MsgBox("Limpar campos para novo cadastro?", MsgBoxStyle.YesNo, "Limpar campos") = MsgBoxResult.No Then
            Exit Sub
        Else
            ClearFields()
            ' Emptying the id raises TextChanged, which sets the button to "Salvar". Because the
            ' id is no longer numeric, GetFields_GalravanUser clears the fields and returns.
            txtID_USER.Text = ""
            txtDES_USER.Focus()
        End If
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Delete_GalravanUser()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Dispose(True)
    End Sub
    ''' <summary>
    ''' The order matters because the grid and the origin combo both read DtGalravanUser, which
    ''' FillDtGalravanUser fills.
    ''' </summary>
    Private Sub frmPerfilUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillDtGalravanUser()
        FillDtGrid_GalravanUser()
        FillCbo_Transfer()
    End Sub
#End Region

#Region "GalravanUser"
    Private Sub txtID_USER_TextChanged(sender As Object, e As EventArgs) Handles txtID_USER.TextChanged
        ' A numeric id means an existing record is loaded. The button caption switches between
        ' edit and save, and Save_GalravanUser uses the same IsNumeric test to choose between the
        ' two modes.
        If IsNumeric(txtID_USER.Text) Then
            btnSave.Text = "Editar"
        Else
            btnSave.Text = "Salvar"
        End If
        GetFields_GalravanUser()
    End Sub
    Private Sub gridPerfil_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPerfil.CellContentClick
        With gridPerfil
            ' The clicked cell's value is compared with the button text "Selecionar", so only
            ' clicks on the select button column load a record.
            Select Case .CurrentRow.Cells(e.ColumnIndex).Value
                Case "Selecionar"
                    ' Only the id is set here. The TextChanged handler on txtID_USER loads the
                    ' other fields from DtGalravanUser.
                    txtID_USER.Text = .CurrentRow.Cells(GalravanUserBLL._ID_USER).Value.ToString
            End Select
        End With
    End Sub
    Private Sub cboOrigem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboOrigem.KeyPress
        ' Both combos forward key presses to AutoComplete with the same arguments.
        AutoComplete(cboOrigem, e, True, Nothing, False)
    End Sub
    Private Sub cboOrigem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboOrigem.SelectedIndexChanged
    End Sub
    Private Sub cboDestino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDestino.KeyPress
        AutoComplete(cboDestino, e, True, Nothing, False)
    End Sub
    Private Sub cboDestino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDestino.SelectedIndexChanged
    End Sub
    Private Sub cboOrigem_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboOrigem.SelectedValueChanged
        ' The IsNumeric guard skips values that are not numeric, such as Nothing when the combo
        ' has no selection.
        If IsNumeric(cboOrigem.SelectedValue) Then
            FillChk_Projeto_Id_User(cboOrigem.SelectedValue, chkList_Origem)
        End If
    End Sub
    Private Sub cboDestino_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboDestino.SelectedValueChanged
        If IsNumeric(cboDestino.SelectedValue) Then
            FillChk_Projeto_Id_User(cboDestino.SelectedValue, chkList_Destino)
        End If
    End Sub
    ''' <summary>
    ''' The function has no As clause, so it returns Object. It returns True after a fill and False
    ''' after an error is logged.
    ''' </summary>
    Function FillChk_Projeto_Id_User(ByVal Id_User As Integer, ByVal ChkList As CheckedListBox)
        Try
            ' Unbinding first empties the list, so an old user's projects do not remain if the
            ' query fails.
            ChkList.DataSource = Nothing
            If GalravanDefBLL Is Nothing Then GalravanDefBLL = New JalriRa.GalravanDefBLL
            If LibComp Is Nothing Then LibComp = New Galravan.Library.Component.LibraryComponent
            Dim DtGalravanDef As New DataTable
            With GalravanDefBLL
                .ID_USER = Id_User
                ' Queries the projects owned by Id_User.
                DtGalravanDef = .S_sp_GalravanDef_IdUser()
            End With
            ' Project names are displayed and project ids are the values. The transfer reads the
            ' id from the bound row rather than from this value.
            LibComp.FillCheckBoxList(ChkList, DtGalravanDef, GalravanDefBLL._PRJNOME, GalravanDefBLL._ID, False, True)
            Return True
        Catch ex As Exception
            ' Each method logs with its own code (FRMPERFILUSER001 to 006), which identifies the
            ' failing operation.
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar os dados dos projetos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMPERFILUSER006", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Has no Try block, so a query failure propagates to the caller. On load that is the form's
    ''' Load handler.
    ''' </summary>
    Function FillDtGalravanUser()
        If GalravanUserBLL Is Nothing Then GalravanUserBLL = New JalriRa.GalravanUserBLL
        With GalravanUserBLL
            ' Sets ID_USER to 0 before the query. The whole result replaces the cached table.
            .ID_USER = 0
            DtGalravanUser = .S_sp_GalravanUser
        End With
        Return True
    End Function
    ''' <summary>
    ''' The origin combo shares the cached table, while cboDestino gets its own freshly queried
    ''' table.
    ''' </summary>
    Function FillCbo_Transfer() As Boolean
        Try
            If GalravanUserBLL Is Nothing Then GalravanUserBLL = New JalriRa.GalravanUserBLL
            ' This relies on FillDtGalravanUser having run first to fill DtGalravanUser. ID_USER is
            ' set to 0 for the second query below, since a save or delete may have changed it.
            LibComp.FillCombo(cboOrigem, DtGalravanUser, GalravanUserBLL._DES_USER, GalravanUserBLL._ID_USER, False, True)
            Dim dtAux As New DataTable
            With GalravanUserBLL
                .ID_USER = 0
                dtAux = .S_sp_GalravanUser
            End With
            LibComp.FillCombo(cboDestino, dtAux, GalravanUserBLL._DES_USER, GalravanUserBLL._ID_USER, False, True)
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar os dados do perfil/usuário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMPERFILUSER005", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the grid from DtGalravanUser, filtered to active rows and sorted by description.
    ''' </summary>
    Function FillDtGrid_GalravanUser()
        ' Kept at 0. It shifts every column index below by the same amount if leading columns
        ' change.
        Dim colIndex As Integer = 0
        Try
            gridPerfil.DataSource = Nothing
            Dim dvwAus As New DataView(DtGalravanUser)
            ' Rows with IDT_ATIVO "F" stay in DtGalravanUser but are hidden from the grid. A
            ' profile saved as inactive disappears from the list.
            dvwAus.RowFilter = GalravanUserBLL._IDT_ATIVO & " <> 'F'"
            dvwAus.Sort = GalravanUserBLL._DES_USER & " ASC"
            With gridPerfil
                ' ToTable copies the filtered rows, so later edits to DtGalravanUser show only
                ' after this method runs again.
                .DataSource = dvwAus.ToTable
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                ' Column 0 is the btnSelect button column added in the designer, so data columns
                ' start at 1. These indexes depend on the column order returned by
                ' S_sp_GalravanUser.
                .Columns(1 + colIndex).Visible = False
                .Columns(2 + colIndex).HeaderText = "Descrição"
                .Columns(3 + colIndex).Visible = False
                .Columns(4 + colIndex).HeaderText = "Ativo"
                .Columns(5 + colIndex).HeaderText = "Observações"
                .Columns(6 + colIndex).Visible = False
                .Columns(7 + colIndex).Visible = False
            End With
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do perfil/usuário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMPERFILUSER002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Id 1 is the system's default profile. Save and delete both refuse to act on it.
    ''' </summary>
    Function IsUserDefault() As Boolean
        If IsNumeric(txtID_USER.Text) Then
            If txtID_USER.Text = "1" Then Return True
        End If
        Return False
    End Function
    Function GetFields_GalravanUser()
        Try
            ClearFields()
            ' A non-numeric id, such as empty text for a new record, leaves the fields cleared and
            ' returns False without logging.
            If Not IsNumeric(txtID_USER.Text) Then Return False
            ' Select returns no row if the id typed in is not in DtGalravanUser, and the (0) index
            ' then throws. The Catch logs that case and leaves the fields cleared.
            Dim dr As DataRow = DtGalravanUser.Select(GalravanUserBLL._ID_USER & " = " & txtID_USER.Text)(0)
            txtDES_OBS.Text = dr(GalravanUserBLL._DES_OBS).ToString
            txtDES_PASS.Text = dr(GalravanUserBLL._DES_PASS).ToString
            txtDES_USER.Text = dr(GalravanUserBLL._DES_USER).ToString
            ' Only "T" ticks the active box. Any other stored value, including "F", leaves it
            ' unticked.
            If dr(GalravanUserBLL._IDT_ATIVO) = "T" Then
                chkIDT_ATIVO.Checked = True
            Else
                chkIDT_ATIVO.Checked = False
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar os dados do perfil/usuário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMPERFILUSER004", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    Function ClearFields()
        txtDES_OBS.Text = ""
        txtDES_PASS.Text = ""
        txtDES_USER.Text = ""
        ' The active box defaults to ticked, so new records are saved as "T" unless the user
        ' unticks it.
        chkIDT_ATIVO.Checked = True
        Return True
    End Function
    ''' <summary>
    ''' Only the description is required. The password and notes may be empty.
    ''' </summary>
    Function ValidateFields() As Boolean
        If txtDES_USER.Text = "" Then
            MsgBox("Informe a descrição do Perfil/Usuário primeiro!", MsgBoxStyle.Information, "Descrição inválida")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Deletes the record in the database first, then removes it from the cache and refreshes the
    ''' grid, the combos and the fields.
    ''' </summary>
    Function Delete_GalravanUser()
        Try
            If IsUserDefault() Then
                MsgBox("O Perfil/Usuário padrão do sistema não pode ser Excluido/Alterado!", MsgBoxStyle.Information, "Perfil/Usuário padrão")
                Return False
            End If
            If Not IsNumeric(txtID_USER.Text) Then
                MsgBox("Informe um Perfil/Usuário válido primeiro!", MsgBoxStyle.Information, "Perfil inválido")
                gridPerfil.Focus()
                Return False
            End If
            If MsgBox("Deseja realmente EXCLUIR o Perfil/Usuário selecionado?" & vbCrLf & _
                      "ATENÇÃO: Ao excluir um Perfil/Usuário, seus projetos que não foram migrados serão desativados. " & _
                      "Os arquivos não serão excluidos, mas os projetos não estarão " & _
                      "acessíveis na lista de visualização...", _
                      MsgBoxStyle.YesNo, "Desativando perfil/usuário") = MsgBoxResult.No Then
                Return False
            End If
            If GalravanUserBLL Is Nothing Then GalravanUserBLL = New JalriRa.GalravanUserBLL
            With GalravanUserBLL
                ' The text has already passed IsNumeric, so assigning it to ID_USER converts it
                ' implicitly to a number.
                .ID_USER = txtID_USER.Text
                .D_sp_GalravanUser()
            End With
            Dim dr As DataRow = DtGalravanUser.Select(GalravanUserBLL._ID_USER & " = " & txtID_USER.Text)(0)
            ' Deleting the cached row excludes it from the DataView in FillDtGrid_GalravanUser, so
            ' the refresh below no longer shows it.
            dr.Delete()
            FillDtGrid_GalravanUser()
            FillCbo_Transfer()
            ClearFields()
            ' Emptying the id also resets the button caption to "Salvar" through TextChanged.
            txtID_USER.Text = ""
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao excluir os dados do perfil/usuário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMPERFILUSER003", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the fields to IU_sp_GalravanUser, then mirrors the same values into DtGalravanUser: a
    ''' new row for an insert, or the existing row for an edit.
    ''' </summary>
    Function Save_GalravanUser()
        Try
            If IsUserDefault() Then
                MsgBox("O Perfil/Usuário padrão do sistema não pode ser Excluido/Alterado!", MsgBoxStyle.Information, "Perfil/Usuário padrão")
                Return False
            End If
            ' Decides between adding a new row to DtGalravanUser and editing the cached one.
            Dim isNewadd As Boolean = False    'Registra se a edição é somente para editar ou adicionar um novo registro
            If ValidateFields() = False Then Return False
            If GalravanUserBLL Is Nothing Then GalravanUserBLL = New JalriRa.GalravanUserBLL
            ' A numeric id means edit mode. Anything else, normally empty text, means a new
            ' record.
            If IsNumeric(txtID_USER.Text) Then
                If MsgBox("Deseja EDITAR os dados do Perfil/Usuário selecionado?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then
                    Return False
                End If
            Else
                If MsgBox("Deseja SALVAR os dados do Perfil/Usuário?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                    Return False
                End If
                isNewadd = True
            End If
            Dim ID_USER As Object = Nothing
            With GalravanUserBLL
                .DES_FIELD1 = ""
                .DES_FIELD2 = ""
                ' Commas become periods and apostrophes become ´. The cached row below receives
                ' the same substitution, so the cache matches what was sent.
                .DES_OBS = txtDES_OBS.Text.Replace(",", ".").Replace("'", "´")
                .DES_PASS = txtDES_PASS.Text.Replace(",", ".").Replace("'", "´")
                .DES_USER = txtDES_USER.Text.Replace(",", ".").Replace("'", "´")
                ' The "0" prefix makes empty text parse as 0. For example, "" becomes "0" and
                ' gives 0 for a new record, while "12" becomes "012" and gives 12.
                .ID_USER = Double.Parse("0" & txtID_USER.Text)
                If chkIDT_ATIVO.Checked Then
                    .IDT_ATIVO = "T"
                Else
                    .IDT_ATIVO = "F"
                End If
                ' Its return value is taken as the record's id. For a new record, this becomes the
                ' id of the cached row and of txtID_USER.
                ID_USER = .IU_sp_GalravanUser()
            End With
            Dim dr As DataRow
            If isNewadd Then
                ' The row is created detached and is only added to the table after all its columns
                ' are set.
                dr = DtGalravanUser.NewRow
                dr(GalravanUserBLL._ID_USER) = ID_USER
            Else
                ' In edit mode, the cached row with the current id is edited inside
                ' BeginEdit/EndEdit.
                dr = DtGalravanUser.Select(GalravanUserBLL._ID_USER & " = " & txtID_USER.Text)(0)
                dr.BeginEdit()
            End If
            dr(GalravanUserBLL._DES_FIELD1) = ""
            dr(GalravanUserBLL._DES_FIELD2) = ""
            dr(GalravanUserBLL._DES_OBS) = txtDES_OBS.Text.Replace(",", ".").Replace("'", "´")
            dr(GalravanUserBLL._DES_PASS) = txtDES_PASS.Text.Replace(",", ".").Replace("'", "´")
            dr(GalravanUserBLL._DES_USER) = txtDES_USER.Text.Replace(",", ".").Replace("'", "´")
            If chkIDT_ATIVO.Checked Then
                dr(GalravanUserBLL._IDT_ATIVO) = "T"
            Else
                dr(GalravanUserBLL._IDT_ATIVO) = "F"
            End If
            If isNewadd Then
                DtGalravanUser.Rows.Add(dr)
            Else
                dr.EndEdit()
            End If
            ' Setting the text raises TextChanged, which switches the button to "Editar" and
            ' reloads the fields from DtGalravanUser. The new row must therefore be added (above)
            ' before this line.
            If IsNumeric(ID_USER) Then txtID_USER.Text = ID_USER
            ' The grid and combos are rebuilt from the updated cache, so a row saved as inactive
            ' drops out of the grid at this point.
            FillDtGrid_GalravanUser()
            FillCbo_Transfer()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar dados do perfil/usuário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMPERFILUSER001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
#End Region

End Class
