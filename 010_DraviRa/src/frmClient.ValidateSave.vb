' Handles a client's details and the client's progress entries: it loads entries into a grid with
' an hour total, checks input, and saves or deletes records. Each save first calls a stored
' procedure through GalravanCliBLL or GalravanACompBLL, then writes the same values into the
' in-memory table (Dt_GalravanCli or mvar_Dt_GalravanAcomp), so the form shows the change without
' reloading. Saving and deleting an entry both end with GetData_ProjAcomp, which rebuilds the grid
' from the cached table, then hide pnlAcomp and clear the entry fields. ConsultaInfoCli is set
' False while an id textbox is written in code and True afterwards. Errors are logged through
' LibError.CreateErrorGalravan and returned as False.
Imports System.Windows.Forms
Imports System.Data
Imports Galravan.Library.Component.phl
Imports Galravan.Library.Relato.Relatorio
Imports JalriRa
Imports System.Math
Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

    ' Noma da Classe

    Public Function GetData_ProjAcomp() As Object
        ' The grid and the total are reset before any check, so a rejected client id leaves an
        ' empty grid showing 0 hours instead of the previous client's entries.
        Try
            txtTotalHoras.Text = "0"
            gridProjAcomp.DataSource = Nothing

            ' Only a numeric, nonzero client id is queried, so an unsaved client with a blank or 0
            ' id returns False.
            If Not IsNumeric(txtID_CLIENTE.Text) Then
                Return False
            End If

            If CDbl(txtID_CLIENTE.Text) = 0 Then
                Return False
            End If

            ' The entry table is filled once by FillData_ProjAcomp and then cached; later calls
            ' only filter it, and the save and delete methods keep it current by editing it
            ' directly.
            If mvar_Dt_GalravanAcomp Is Nothing Then
                mvar_Dt_GalravanAcomp = New DataTable
                FillData_ProjAcomp()
            End If

            ' The BLL object is created on demand here because its column-name members build the
            ' filter and sort strings below.
            If GalravanACompBLL Is Nothing Then GalravanACompBLL = New JalriRa.GalravanACompBLL

            Dim dv As DataView = New DataView(mvar_Dt_GalravanAcomp)

            Dim RowFilter As String = ""
            ' The project filter is added only for a numeric combo value; for example, project 12
            ' with drawing A'1 gives "_ID column = 12 And _PRJDWGNOME column = 'A''1'".
            If Not cboProjClient.SelectedValue Is Nothing Then
                If IsNumeric(cboProjClient.SelectedValue) Then
                    RowFilter = GalravanACompBLL._ID & " = " & cboProjClient.SelectedValue
                End If
            End If
            If Not cboDwgProj.SelectedValue Is Nothing Then
                ' Skips blank values and DataRowView items, so only a real drawing name becomes
                ' a filter.
                If cboDwgProj.SelectedValue.ToString <> "" And Not TypeOf cboDwgProj.SelectedValue Is DataRowView Then
                    If RowFilter <> "" Then RowFilter &= " And "
                    ' Single quotes are doubled so that a drawing name containing an apostrophe
                    ' stays a valid RowFilter literal.
                    RowFilter &= GalravanACompBLL._PRJDWGNOME & " = '" & cboDwgProj.SelectedValue.ToString.Replace("'", "''") & "'"
                End If
            End If
            ' When neither combo gives a value, no filter is set and every cached entry is shown.
            If RowFilter <> "" Then dv.RowFilter = RowFilter

            ' Rows are sorted by entry date, oldest first; ToTable copies the filtered, sorted
            ' view, so the grid is bound to a snapshot and not to the cached table.
            dv.Sort = GalravanACompBLL._DT_ACOMP & " ASC"
            With gridProjAcomp
                .DataSource = dv.ToTable
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

                ' Columns are set up by position, so this relies on the cached table's column
                ' order and on at least 11 columns; a missing index throws, and the catch returns
                ' False.
                .Columns(0).Visible = False
                .Columns(1).HeaderText = "Descrição - Acompanhamento..."
                .Columns(2).HeaderText = "Data"
                .Columns(3).HeaderText = "Responsável"
                .Columns(4).HeaderText = "Qtd. horas"
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
                .Columns(8).HeaderText = "Desenho"
                .Columns(9).Visible = False
                .Columns(10).Visible = False
            End With

            Dim TotalHoras As Double = 0
            ' Hours are summed over the same filtered rows, skipping non-numeric values; for
            ' example, 2.5, a blank and 4 total 6.5.
            For Each dr_ As DataRow In dv.ToTable.Rows
                If IsNumeric(dr_.Item(GalravanACompBLL._NUM_HORAS)) Then TotalHoras += dr_.Item(GalravanACompBLL._NUM_HORAS)
            Next
            txtTotalHoras.Text = TotalHoras


            'Retorno
            Return True
        Catch ex As Exception
            ' Failures are logged with the code frmClient002 and returned as False, which the
            ' caller sees the same way as a rejected id.
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações dos projetos relacionados ao cliente - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient002", False, "", "suporte@empresa.example", False) 'Erro de sistema
            Return False
        End Try
    End Function

    Public Function ValidateFieldsAcomp() As Boolean

        Dim EXIT_ As Boolean = False
        ' The one-line Else If runs only for a numeric value, so the <= 0 test never sees text; a
        ' project id of 0 or less counts as none chosen.
        If Not IsNumeric(cboProjClient.SelectedValue) Then EXIT_ = True Else If cboProjClient.SelectedValue <= 0 Then EXIT_ = True
        ' Checks run in order and stop at the first failure, which shows a message and moves focus
        ' to the field at fault.
        If EXIT_ Then
            MsgBox("Informe um projeto/desenho para que o acompanhamento do mesmo possa ser salvo!", MsgBoxStyle.Information, "Campo inválido") : cboProjClient.Focus() : Return False
        End If

        If txtDes_Acomp.Text = "" Then
            MsgBox("Informe a descrição do acompanhamento/registro primeiro!", MsgBoxStyle.Information, "Campo inválido") : txtDes_Acomp.Focus() : Return False
        End If

        If Not IsNumeric(txtNum_Horas.Text) Then
            MsgBox("Informe somente caracteres numéricos para o campo 'Horas gastas'!", MsgBoxStyle.Information, "Campo inválido") : txtNum_Horas.Focus() : Return False
        End If

        ' A missing or invalid date is not an error; it becomes today's date in
        ' My.Settings.FormatDate, so the save below gets a parseable date.
        If Not IsDate(txtDt_Acomp.Text) Then txtDt_Acomp.Text = Date.Today.ToString(My.Settings.FormatDate)

        'Retorno
        Return True
    End Function

    Public Function ValidateFields() As Boolean
        ' Only the client name is required; every other client field may be blank.
        If txtDes_Nome.Text = "" Then
            MsgBox("Informe o Nome/Razão Social do cliente primeiro!", MsgBoxStyle.Information, "Campo inválido") : txtDes_Nome.Focus() : Return False
        End If

        'Retorno
        Return True
    End Function

    ''' <summary>
    ''' Resets the entry editor: the date goes back to today and the active box is checked. Callers
    ''' clear txtID_Acomp themselves so that the next save inserts a new entry.
    ''' </summary>
    Private Sub ClearFields_Acomp()
        txtDes_Acomp.Text = ""
        txtDt_Acomp.Text = Date.Today.ToString(My.Settings.FormatDate)
        txtNum_Horas.Text = ""
        txtDes_Resp.Text = ""
        chkIdt_Ativo.Checked = True

        txtDes_Acomp.Focus()

        txtIdProj_Acomp.Text = ""
        txtPrjNomeDwg.Text = ""
    End Sub

    ''' <summary>
    ''' Blanks the client detail controls only; txtID_CLIENTE is left unchanged.
    ''' </summary>
    Private Sub ClearFields_Client()

        txtDes_Nome.Text = ""
        txtDes_Fantasia.Text = ""
        cboDes_Sexo.Text = ""
        mskDES_CPFCNPJ.Clear()
        txtDES_ENDERECO.Text = ""
        txtDES_NUM.Text = ""
        txtDES_COMPL.Text = ""
        txtNUM_CEP.Text = ""
        txtDES_BAIRRO.Text = ""
        txtDES_CIDADE.Text = ""
        cboDES_ESTADO.Text = ""
        txtDES_PAIS.Text = ""
        txtNUM_DDDRES.Text = ""
        txtNUM_TELRES.Text = ""
        txtNUM_DDDCOM.Text = ""
        txtNUM_TELCOM.Text = ""
        txtNUM_DDDCEL.Text = ""
        txtNUM_TELCEL.Text = ""
        txtDES_EMAIL.Text = ""
        txtDES_OBS.Text = ""
    End Sub

    Public Function SaveClient() As Object
        Try
            ' Returns False after a failed check, a No answer or an error, and True after the
            ' database call and the local table update both succeed.
            If Not ValidateFields() Then Return False
            If MsgBox("Deseja salvar as informações do cliente " & txtDes_Nome.Text & "?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then Return False

            Dim IdCli As Object
            With GalravanCliBLL
                .IDT_ATIVO = "T"
                ' Putting "0" in front turns a blank id into 0, the value a new client is sent
                ' with; "15" becomes "015", which is 15.
                .ID_CLIENTE = CInt("0" & txtID_CLIENTE.Text)
                .DES_NOME = txtDes_Nome.Text
                .DES_FANTASIA = txtDes_Fantasia.Text
                .DES_SEXO = cboDes_Sexo.Text
                .DES_CPFCNPJ = mskDES_CPFCNPJ.Text
                .DES_ENDERECO = txtDES_ENDERECO.Text
                .DES_NUM = txtDES_NUM.Text
                .DES_COMPL = txtDES_COMPL.Text
                .NUM_CEP = txtNUM_CEP.Text
                .DES_BAIRRO = txtDES_BAIRRO.Text
                .DES_CIDADE = txtDES_CIDADE.Text
                .DES_ESTADO = cboDES_ESTADO.Text
                .DES_PAIS = txtDES_PAIS.Text
                .NUM_DDDRES = txtNUM_DDDRES.Text
                .NUM_TELRES = txtNUM_TELRES.Text
                .NUM_DDDCOM = txtNUM_DDDCOM.Text
                .NUM_TELCOM = txtNUM_TELCOM.Text
                .NUM_DDDCEL = txtNUM_DDDCEL.Text
                .NUM_TELCEL = txtNUM_TELCEL.Text
                .DES_EMAIL = txtDES_EMAIL.Text
                .DES_OBS = txtDES_OBS.Text
                .IDT_PADRAO = "F"
                IdCli = .IU_sp_GalravanCli()
            End With
            ConsultaInfoCli = False
            ' Only a client with no id yet (blank or 0) takes the id returned by
            ' IU_sp_GalravanCli; an existing id is kept.
            If IsNumeric(IdCli) And Double.Parse("0" & txtID_CLIENTE.Text) <= 0 Then txtID_CLIENTE.Text = IdCli
            ConsultaInfoCli = True
            ExistRegAlterClient = True

            Dim newRow As DataRow
            Dim IdNew As Boolean = True
            ' If the id is already in the local table, that row is edited in place; otherwise a
            ' new row is built, so the client list matches what was saved.
            If Dt_GalravanCli.Select("ID_CLIENTE = " & txtID_CLIENTE.Text).Length <= 0 Then
                newRow = Dt_GalravanCli.NewRow
                newRow("ID_CLIENTE") = "0" & txtID_CLIENTE.Text
            Else
                newRow = Dt_GalravanCli.Select("ID_CLIENTE = " & txtID_CLIENTE.Text)(0)
                newRow.BeginEdit()
                IdNew = False
            End If
            newRow("IDT_ATIVO") = "T"
            newRow("DES_NOME") = txtDes_Nome.Text
            newRow("DES_FANTASIA") = txtDes_Fantasia.Text
            newRow("DES_SEXO") = cboDes_Sexo.Text
            newRow("DES_CPFCNPJ") = mskDES_CPFCNPJ.Text
            newRow("DES_ENDERECO") = txtDES_ENDERECO.Text
            newRow("DES_NUM") = txtDES_NUM.Text
            newRow("DES_COMPL") = txtDES_COMPL.Text
            newRow("NUM_CEP") = txtNUM_CEP.Text
            newRow("DES_BAIRRO") = txtDES_BAIRRO.Text
            newRow("DES_CIDADE") = txtDES_CIDADE.Text
            newRow("DES_ESTADO") = cboDES_ESTADO.Text
            newRow("DES_PAIS") = txtDES_PAIS.Text
            newRow("NUM_DDDRES") = txtNUM_DDDRES.Text
            newRow("NUM_TELRES") = txtNUM_TELRES.Text
            newRow("NUM_DDDCOM") = txtNUM_DDDCOM.Text
            newRow("NUM_TELCOM") = txtNUM_TELCOM.Text
            newRow("NUM_DDDCEL") = txtNUM_DDDCEL.Text
            newRow("NUM_TELCEL") = txtNUM_TELCEL.Text
            newRow("DES_EMAIL") = txtDES_EMAIL.Text
            newRow("DES_OBS") = txtDES_OBS.Text
            newRow("IDT_PADRAO") = "F"
            ' A new row is added only after all its fields are set; an existing row is committed
            ' with EndEdit to close its BeginEdit.
            If IdNew Then Dt_GalravanCli.Rows.Add(newRow) Else newRow.EndEdit()

            'Retorno
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações de clientes - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False) 'Erro de sistema
            Return False
        End Try
    End Function

    Public Function SaveAcompanhamento() As Object
        Try
            If Not ValidateFieldsAcomp() Then Return False
            If MsgBox("Deseja salvar as informações do acompanhamento do projeto " & cboProjClient.Text & "?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then Return False

            Dim IDT_ATIVO As String = "T"
            ' Clearing the active box saves the entry as inactive ("F").
            If Not chkIdt_Ativo.Checked Then IDT_ATIVO = "F"

            If GalravanACompBLL Is Nothing Then GalravanACompBLL = New JalriRa.GalravanACompBLL

            Dim IdReg As Object
            With GalravanACompBLL
                ' A blank entry id becomes 0, which IU_sp_GalravanAcomp receives for a new entry;
                ' a numeric id is sent for an existing one.
                .ID_ACOMP = CDbl("0" & txtID_Acomp.Text)
                .DES_ACOMP = txtDes_Acomp.Text
                .DT_ACOMP = txtDt_Acomp.Text
                .DES_RESP = txtDes_Resp.Text
                .NUM_HORAS = CDbl(txtNum_Horas.Text)
                ' The project id is set only when numeric, so a blank field leaves whatever .ID
                ' the shared BLL object already holds.
                If IsNumeric(txtIdProj_Acomp.Text) Then .ID = CInt(txtIdProj_Acomp.Text)
                .DES_FIELD1 = ""
                .DES_FIELD2 = ""
                .PRJDWGNOME = txtPrjNomeDwg.Text
                ' A non-empty value in the drawing combo replaces the drawing name taken from
                ' txtPrjNomeDwg.
                If Not cboDwgProj.SelectedValue Is Nothing Then
                    If cboDwgProj.SelectedValue.ToString <> "" Then .PRJDWGNOME = cboDwgProj.SelectedValue
                End If
                .IDT_ATIVO = IDT_ATIVO
                .ID_CLIENTE = CInt("0" & txtID_CLIENTE.Text)

                IdReg = .IU_sp_GalravanAcomp()
            End With


            Dim newRow As DataRow
            ' A non-numeric txtID_Acomp means a new cached row keyed by the returned id; otherwise
            ' the cached row with that id is edited, and if none exists, Select(...)(0) throws
            ' into the catch.
            If Not IsNumeric(txtID_Acomp.Text) Then
                newRow = mvar_Dt_GalravanAcomp.NewRow
                newRow("ID_ACOMP") = IdReg
            Else
                newRow = mvar_Dt_GalravanAcomp.Select(GalravanACompBLL._ID_ACOMP & " = " & txtID_Acomp.Text)(0)
                newRow.BeginEdit()
            End If
            newRow("DES_ACOMP") = txtDes_Acomp.Text
            newRow("DT_ACOMP") = txtDt_Acomp.Text
            newRow("DES_RESP") = txtDes_Resp.Text
            newRow("NUM_HORAS") = txtNum_Horas.Text
            ' The "0" prefix stores 0 when the project id field is blank.
            newRow("ID") = Integer.Parse("0" & txtIdProj_Acomp.Text)
            newRow("DES_FIELD1") = ""
            newRow("DES_FIELD2") = ""
            newRow("PRJDWGNOME") = txtPrjNomeDwg.Text
            If Not cboDwgProj.SelectedValue Is Nothing AndAlso cboDwgProj.SelectedValue.ToString <> "" Then newRow("PRJDWGNOME") = cboDwgProj.SelectedValue
            newRow("IDT_ATIVO") = IDT_ATIVO
            newRow("ID_CLIENTE") = "0" & txtID_CLIENTE.Text
            If Not IsNumeric(txtID_Acomp.Text) Then mvar_Dt_GalravanAcomp.Rows.Add(newRow) Else newRow.EndEdit()

            ConsultaInfoCli = False
            If IsNumeric(IdReg) And Double.Parse("0" & txtID_Acomp.Text) <= 0 Then txtID_Acomp.Text = IdReg
            ConsultaInfoCli = True
            ExistRegAlterClient = True

            ' Refreshing after the cache edit puts the saved entry into the grid and the hour
            ' total before the panel closes and the fields clear.
            GetData_ProjAcomp()
            pnlAcomp.Visible = False
            ClearFields_Acomp() : txtID_Acomp.Text = ""

            'Retorno
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações de clientes - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False) 'Erro de sistema
            Return False
        End Try
    End Function

    Public Function DeleteAcompanhamento() As Object
        Try
            ' A numeric entry id is required; the stored procedure is called with IDT_ATIVO "F"
            ' before the row leaves the cache.
            If Not IsNumeric(txtID_Acomp.Text) Then
                MsgBox("Informe um registro de acompanhamento válido primeiro!", MsgBoxStyle.Information, "Registro inválido") : gridProjAcomp.Focus() : Return False
            End If
            If MsgBox("Deseja realmente excluir as informações do acompanhamento do projeto " & cboProjClient.Text & "?", MsgBoxStyle.YesNo, "Excluir dados") = MsgBoxResult.No Then Return False


            If GalravanACompBLL Is Nothing Then GalravanACompBLL = New JalriRa.GalravanACompBLL

            With GalravanACompBLL
                .ID_ACOMP = CDbl("0" & txtID_Acomp.Text)
                .IDT_ATIVO = "F"
                Dim IdReg As Object = .D_sp_GalravanAComp()
            End With


            ' The row is removed from the cached table, not just filtered out, so the later
            ' refresh drops it from both the grid and the hour total.
            Dim dr_ As DataRow = mvar_Dt_GalravanAcomp.Select(GalravanACompBLL._ID_ACOMP & " = " & txtID_Acomp.Text)(0)
            mvar_Dt_GalravanAcomp.Rows.Remove(dr_)

            GetData_ProjAcomp()
            pnlAcomp.Visible = False
            ClearFields_Acomp() : txtID_Acomp.Text = ""

            'Retorno
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações de clientes - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False) 'Erro de sistema
            Return False
        End Try
    End Function

End Class
