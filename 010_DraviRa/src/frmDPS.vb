' Maintains the surge protection device (DPS) records of the AeleDpDps table through the shared
' OleDb connection ConnApower. FillDispDps loads every row into DtDps and binds it to GridDps. A
' grid click copies the selected row into the text boxes, and txtCodDr then decides the mode: an
' empty code means a new record, a filled one means an edit or delete of that record. SaveDps and
' DeleteDps run their SQL first, then adjust DtDps, then reload it from the database, so the grid
' always ends showing the stored table.
Imports System.Data.OleDb
Public Class frmDPS

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' Passing True makes ClearFields ask first; the focus moves to the description box even
        ' when the user answers No.
        ClearFields(True)
        txtDps.Focus()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveDps()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        DeleteDps()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        CallHelp()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing raises the Disposed event, whose handler clears the frm_Dps reference.
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' In-memory copy of AeleDpDps, with columns in table order (0 = CodDr ... 6). It is bound to
    ''' the grid, searched for duplicate descriptions, and used to derive the next CodDr.
    ''' </summary>
    Private DtDps As New DataTable

    Private Sub txtTIni_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTIni.KeyPress
        ' The same Trata_Keypress flag set is used on all four value boxes, whose text is later
        ' parsed as Double.
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub
    Private Sub txtTIni_TextChanged(sender As Object, e As EventArgs) Handles txtTIni.TextChanged

    End Sub

    Private Sub txtTFim_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTFim.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub
    Private Sub txtTFim_TextChanged(sender As Object, e As EventArgs) Handles txtTFim.TextChanged

    End Sub

    Private Sub txtI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtI.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub
    Private Sub txtI_TextChanged(sender As Object, e As EventArgs) Handles txtI.TextChanged

    End Sub
    Private Sub txtIMax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIMax.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub
    Private Sub txtIMax_TextChanged(sender As Object, e As EventArgs) Handles txtIMax.TextChanged

    End Sub

    Private Sub frmDPS_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Drops the shared frm_Dps reference however the form gets disposed, not only through the
        ' Close button.
        frm_Dps = Nothing
    End Sub

    Private Sub frmDPS_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillDispDps()
    End Sub

    Private Sub GridDps_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridDps.CellClick

        ' Clears without a prompt, so a click on the header row (RowIndex -1) leaves every field
        ' empty.
        ClearFields()

        With GridDps
            If e.RowIndex >= 0 Then
                ' Cell indexes follow the Select * column order; cell 0 is the hidden CodDr key,
                ' which puts the form in edit mode.
                txtCodDr.Text = .CurrentRow.Cells(0).Value.ToString
                txtDps.Text = .CurrentRow.Cells(1).Value.ToString
                txtTIni.Text = .CurrentRow.Cells(2).Value.ToString
                txtTFim.Text = .CurrentRow.Cells(3).Value.ToString
                txtI.Text = .CurrentRow.Cells(4).Value.ToString
                txtIMax.Text = .CurrentRow.Cells(5).Value.ToString
            End If
        End With

    End Sub

    Private Sub GridDps_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridDps.CellContentClick

    End Sub

    ''' <summary>
    ''' Returns True after a successful load, or shows the error and returns False; the connection
    ''' is only validated when ConnApower is Nothing.
    ''' </summary>
    Public Function FillDispDps()

        Try

            ' Verificacao da validade da conexao do banco de dados
            If ConnApower Is Nothing Then ValidateConnection("all")

            ' The grid is detached before DtDps is cleared and refilled, then rebound to it.
            GridDps.DataSource = Nothing
            Dim DaDps As New OleDbDataAdapter("Select * From AeleDpDps", ConnApower)
            DtDps.Clear()
            DaDps.Fill(DtDps)

            With GridDps
                .DataSource = DtDps

                ' CodDr stays in the table for CellClick and Select lookups but is hidden from the
                ' user.
                .Columns(0).Visible = False

                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(1).HeaderText = "Descrição"

                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(2).HeaderText = "T. Inicial"

                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(3).HeaderText = "T. Final"

                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(4).HeaderText = "In"

                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(5).HeaderText = "Imax"

                ' The seventh column, which new records receive as 0, is not shown or edited here.
                .Columns(6).Visible = False

            End With
            Return True
        Catch ex As Exception
            MsgBox("Restrição de consulta de dispositivos de proteção - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' With Msg True, answering No returns False and keeps every field; otherwise all six boxes are
    ''' emptied and True is returned.
    ''' </summary>
    Public Function ClearFields(Optional Msg As Boolean = False)
        If Msg = True Then
            If MsgBox("Deseja limpar os campos do formulário ?", MsgBoxStyle.YesNo, "Limpar campos") = MsgBoxResult.No Then
                Return False
            End If
        End If
        txtCodDr.Text = ""
        txtDps.Text = ""
        txtTIni.Text = ""
        txtTFim.Text = ""
        txtI.Text = ""
        txtIMax.Text = ""
        Return True
    End Function

    Public Function ValidateFields() As Boolean

        If txtDps.Text = "" Then
            MsgBox("Informe uma descrição do dispositivo de proteção contra surto (DPS) primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDps.Focus()
            Return False
        End If

        If Not DtDps Is Nothing Then
            ' Quotes are doubled for the DataTable expression syntax. When editing, the record's
            ' own code is excluded: description Tipo 'A' with code 5 gives "DescDr = 'Tipo ''A'''
            ' And CodDr <> 5". A new record is checked against all rows.
            If DtDps.Select("DescDr = '" & txtDps.Text.Replace("'", "''") & "'" & If(txtCodDr.Text = "", "", " And CodDr <> " & txtCodDr.Text)).Length > 0 Then
                MsgBox("O dispositivo DPS com a descrição " & txtDps.Text & " já se encontra cadastrado. Informe uma descrição diferente por favor !", MsgBoxStyle.Information, "Descrição existente")
                txtDps.Focus()
                Return False
            End If
        End If

        If txtTIni.Text = "" Then
            MsgBox("Informe o valor da tensão inicial para verificação do intervalo de tensão aceitável para o dispositivo !", MsgBoxStyle.Information, "Campo inválido")
            txtTIni.Focus()
            Return False
        End If

        If txtTFim.Text = "" Then
            MsgBox("Informe o valor da tensão final para verificação do intervalo de tensão aceitável para o dispositivo !", MsgBoxStyle.Information, "Campo inválido")
            txtTFim.Focus()
            Return False
        End If

        ' Equal bounds pass, for example 127 and 127; only a start above the end is rejected.
        If Double.Parse(txtTIni.Text) > Double.Parse(txtTFim.Text) Then
            MsgBox("O intervalo de tensão é inválido. O valor da tensão inicial tem que ser menor ou igual a tensão final de verificação !", MsgBoxStyle.Information, "Intervalo inválido")
            txtTIni.Focus()
            Return False
        End If

        If txtI.Text = "" Then
            MsgBox("Informe o valor da corrente nominal !", MsgBoxStyle.Information, "Campo inválido")
            txtI.Focus()
            Return False
        End If

        If txtIMax.Text = "" Then
            MsgBox("Informe o valor da corrente nominal máxima !", MsgBoxStyle.Information, "Campo inválido")
            txtIMax.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Requires a selected code and refuses code 1, which the code treats as the system default.
    ''' After confirmation it deletes by a positional parameter and returns True, or False on
    ''' refusal or error.
    ''' </summary>
    Public Function DeleteDps()
        Try

            If txtCodDr.Text = "" Then
                MsgBox("Informe um registro válido a ser excluido primeiro !", MsgBoxStyle.Information, "Registro inválido")
                GridDps.Focus()
                Return False
            End If

            ' Valida se o registro e padrao do sistema.

            If txtCodDr.Text = "1" Then
                MsgBox("O registro selecionado é padrão do sistema. Não é possível excluir suas informações !", MsgBoxStyle.Information, "Registro inválido")
                GridDps.Focus()
                Return False
            End If

            If MsgBox("Deseja realmente excluir os dados do dispositivo DPS ?", MsgBoxStyle.YesNo, "Exclusão de registros") = MsgBoxResult.No Then
                Return False
            End If

            Dim StrDelete As String
            ' The ? placeholder is positional, so the parameter name only labels it.
            StrDelete = "Delete * From AeleDpDps Where CodDr = ?"

            Dim Cmd As New OleDbCommand
            With Cmd
                .Connection = ConnApower
                .CommandText = StrDelete
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@CodDr", CDbl(txtCodDr.Text))
                Dim RegsAfec As Integer = .ExecuteNonQuery()
                ' The local row is removed only when the database reports affected rows;
                ' FillDispDps reloads DtDps afterwards in any case.
                If RegsAfec > 0 And Not DtDps Is Nothing Then
                    Dim dR As DataRow = DtDps.Select("CodDr = " & txtCodDr.Text)(0)
                    dR.Delete()
                    ClearFields()
                End If
            End With

            ' Atualiza a tabela de dispositivos DPS
            FillDispDps()

            Return True
        Catch ex As Exception
            MsgBox("Ocorreu uma restrição na hora da exclusão das informações do DPS. Detalhes da restrição : " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates, asks to confirm either an insert or an update depending on txtCodDr, then runs
    ''' the SQL. It mirrors the change into DtDps and reloads the grid; it returns False on refusal
    ''' or error.
    ''' </summary>
    Public Function SaveDps()

        Try

            If ValidateFields() = False Then
                Return False
            End If

            If txtCodDr.Text = "" Then
                If MsgBox("Deseja salvar os dados do novo dispositivo DPS ?", MsgBoxStyle.YesNo, "Novo dispositivo") = MsgBoxResult.No Then
                    Return False
                End If
            Else
                If MsgBox("Deseja editar os dados do dispositivo DPS ?", MsgBoxStyle.YesNo, "Editar dispositivo") = MsgBoxResult.No Then
                    Return False
                End If
            End If

            ' Define a string SQL
            Dim StrSQL As String = ""

            ' Only used for inserts; stays 0 on updates.
            Dim Cod As Double = 0

            If txtCodDr.Text = "" Then

                ' Obtem o novo codigo do dispositivo
                Dim dv As New DataView(DtDps)
                ' The new code is the highest existing CodDr plus one; existing codes 1, 2 and 5
                ' give 6.
                dv.Sort = "CodDr Desc"
                Cod = dv.ToTable(True, "CodDr")(0)("CodDr") + 1

                ' Define a string SQL de insert
                StrSQL = "Insert Into AeleDPDps Values (?, ?, ?, ?, ?, ?, 0)"

            Else

                ' Define a string SQL de update
                StrSQL = "Update AeleDpDps Set DescDr = ?, Vi = ?, VF = ?, IndPs = ?, Imax = ? Where CodDr = ?"

            End If

            ' Cria o objeto command
            Dim Cmd As New OleDbCommand()

            With Cmd
                .CommandText = StrSQL
                .CommandType = CommandType.Text
                .Connection = ConnApower

                ' OleDb binds parameters by position, so CodDr is added first for the insert and
                ' last for the update to match the ? order.
                If txtCodDr.Text = "" Then .Parameters.AddWithValue("@CodDr", Cod)
                .Parameters.AddWithValue("@DescDr", txtDps.Text)
                ' Values are parsed with the current culture, the same culture that ValidateFields
                ' compared them in.
                .Parameters.AddWithValue("@Vi", Double.Parse(txtTIni.Text, Globalization.CultureInfo.CurrentCulture))
                .Parameters.AddWithValue("@VF", Double.Parse(txtTFim.Text, Globalization.CultureInfo.CurrentCulture))
                .Parameters.AddWithValue("@IndPs", Double.Parse(txtI.Text, Globalization.CultureInfo.CurrentCulture))
                .Parameters.AddWithValue("@Imax", Double.Parse(txtIMax.Text, Globalization.CultureInfo.CurrentCulture))
                If txtCodDr.Text <> "" Then .Parameters.AddWithValue("@CodDr", CDbl(txtCodDr.Text))

                Dim RegsAfet As Integer = .ExecuteNonQuery()

                ' Local edits are followed by a full reload through FillDispDps, which rebuilds
                ' DtDps from the database.
                If RegsAfet > 0 And Not DtDps Is Nothing Then

                    If txtCodDr.Text = "" Then
                        ' Storing the new code switches the form to edit mode, so a second Save
                        ' updates this record instead of inserting again.
                        txtCodDr.Text = Cod
                        Dim NDr As DataRow = DtDps.NewRow
                        NDr(0) = Cod
                        NDr(1) = txtDps.Text
                        NDr(2) = txtTIni.Text
                        NDr(3) = txtTFim.Text
                        NDr(4) = txtI.Text
                        NDr(5) = txtIMax.Text
                        NDr(6) = 0
                        DtDps.Rows.Add(NDr)
                    Else
                        ' Finds the edited row by its code and rewrites the five editable columns
                        ' inside BeginEdit/EndEdit.
                        Dim dR As DataRow = DtDps.Select("CodDr = " & txtCodDr.Text)(0)
                        dR.BeginEdit()
                        dR(1) = txtDps.Text
                        dR(2) = txtTIni.Text
                        dR(3) = txtTFim.Text
                        dR(4) = txtI.Text
                        dR(5) = txtIMax.Text
                        dR.EndEdit()
                    End If

                End If

            End With

            ' Atualiza a tabela de dispositivos DPS
            FillDispDps()

            Return True

        Catch ex As Exception
            ' Any failure in this method ends here, including a parse of a value box or a command
            ' error, and Save returns False.
            MsgBox("Ocorreu uma restrição na hora do cadastro das informações do DPS. Detalhes da restrição : " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False
        End Try

    End Function

End Class
