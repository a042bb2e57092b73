' Maintains the unit records of the AeleUnit table through an OleDb connection named ConnApower,
' with DtAeleUnit as an in-memory copy that is loaded once when the form opens. Saves and deletes
' write to the database first and then apply the same change to DtAeleUnit, so the table is not
' read again. After each change the lookup combo is rebuilt from DtAeleUnit. Writing a code into
' txtCodUnit, whether from the lookup panel, a save or a clear, fires its TextChanged handler,
' which fills the edit fields from the matching row.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Galravan.Library.Component
Imports Galravan.Library.Log

Public Class frmUnit
    Private LibError As LibraryError
    Private Shared mVar_NameClass As String = "frmUnit"

    ''' <summary>
    ''' Shared by every method of the form; it holds the rows read at load plus every insert, update
    ''' and delete made since.
    ''' </summary>
    Dim DtAeleUnit As New DataTable

    Public Sub New()
        InitializeComponent()
        LibError = New LibraryError
    End Sub

    Private Sub frmUnit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Sets the frm_Unit reference to Nothing when this form is disposed.
        frm_Unit = Nothing
    End Sub

    Private Sub frmUnit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The data must be loaded before the combo is filled, because the combo is bound to
        ' DtAeleUnit.
        GetData_DtAeleUni()
        FillCbo_AeleUnit()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        pnlConsult.Visible = Not pnlConsult.Visible
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveReg()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        DeleteReg()
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' Setting the code text fires txtCodUnit_TextChanged, which copies the chosen unit's
        ' values into the edit fields.
        txtCodUnit.Text = cboAeleUnit.SelectedValue
        pnlConsult.Visible = False
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        pnlConsult.Visible = False
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        If ClearFields(True) = True Then
            txtUnitDes.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when Msg is True and the user answers No; otherwise it resets every field
    ''' and returns True.
    ''' </summary>
    Public Function ClearFields(ByVal Msg As Boolean) As Boolean
        If Msg = True Then
            If MsgBox("Deseja limpar os campos do formulário para novo cadastro?", MsgBoxStyle.YesNo, "Limpar campos") = MsgBoxResult.No Then
                Return False
            End If
        End If
        ' An empty code makes the TextChanged handler exit at once, and it makes SaveReg insert
        ' rather than update.
        txtCodUnit.Text = ""
        txtUnitConv.Text = ""
        txtUnitDes.Text = ""
        cboUnitBase.SelectedIndex = 0
        ' Stored as "NAO" once SaveReg replaces the accented letters.
        cboUnitInt.Text = "NÃO"
        Return True
    End Function

    Public Function SaveReg() As Boolean
        Try
            ' Checks run in order: description, then numeric conversion factor, then confirmation,
            ' and each failure returns False before anything is written.
            If txtUnitDes.Text.Trim = "" Then
                MsgBox("Informe uma descrição válida primeiro para a unidade!", MsgBoxStyle.Information, "Descrição inválida")
                txtUnitDes.Focus()
                Return False
            End If

            If IsNumeric(txtUnitConv.Text) = False Then
                MsgBox("Informe um valor válido primeiro! (Valores numéricos para este campo)", MsgBoxStyle.Information, "Descrição inválida")
                txtUnitConv.Focus()
                Return False
            End If

            If MsgBox("Deseja salvar os dados da unidade '" & txtUnitDes.Text & "'?", MsgBoxStyle.YesNo, "Salvando dados") = MsgBoxResult.No Then
                Return False
            End If

            ' The database gets this cleaned text, with commas removed and apostrophes changed to
            ' an acute accent, while the in-memory row below gets the text as typed.
            Dim UnitNew As String = txtUnitDes.Text.Replace(",", "").Replace("'", "´")

            Dim SqlUpdate As String = "Update AeleUnit Set UnitDes = ?, UnitConv = ?, UnitBase = ?, UnitInt = ? Where CodUnit = ?"
            Dim SqlIns As String = "Insert Into AeleUnit Values (?, ?, ?, ?, ?, 'un')"

            Dim IsIns As Boolean = True
            ' A numeric code means an existing record, so the save becomes an update; an empty or
            ' non-numeric code means a new record.
            If IsNumeric(txtCodUnit.Text) Then
                IsIns = False
            End If

            Dim DvAeleUnit As New DataView(DtAeleUnit)
            DvAeleUnit.Sort = "CodUnit Desc"
            ' The new code is the highest CodUnit plus one, left-padded with zeros to five
            ' characters. For example, a highest code of 00012 gives 13, which becomes 00013. With
            ' no unit in the table, the first code is 00001. The code is
            ' worked out on updates too, but it is used only for inserts.
            Dim CodUnit As String = If(DvAeleUnit.Count = 0, 0, DvAeleUnit.ToTable.Rows(0).Item("CodUnit")) + 1
            For K = CodUnit.ToString.Length To 4
                CodUnit = "0" & CodUnit
            Next

            'Rotina de alteração
            Dim CmdSql As New OleDbCommand
            With CmdSql
                .Connection = ConnApower
                .CommandType = CommandType.Text
                If IsIns = True Then
                    .CommandText = SqlIns
                    ' OleDb matches parameters by position, not by name, so these five must follow
                    ' the order of the placeholders; the sixth column always gets the literal
                    ' 'un'.
                    .Parameters.AddWithValue("@CodUnit", CodUnit)
                    .Parameters.AddWithValue("@UnitDes", UnitNew)
                    .Parameters.AddWithValue("@UnitConv", CDbl(txtUnitConv.Text))
                    .Parameters.AddWithValue("@UnitBase", cboUnitBase.Text)
                    .Parameters.AddWithValue("@UnitInt", cboUnitInt.Text.Replace("ã", "a").Replace("Ã", "A"))
                Else
                    .CommandText = SqlUpdate
                    ' The order follows the four SET placeholders, then the WHERE code.
                    .Parameters.AddWithValue("@UnitDes", UnitNew)
                    .Parameters.AddWithValue("@UnitConv", CDbl(txtUnitConv.Text))
                    .Parameters.AddWithValue("@UnitBase", cboUnitBase.Text)
                    .Parameters.AddWithValue("@UnitInt", cboUnitInt.Text.Replace("ã", "a").Replace("Ã", "A"))
                    .Parameters.AddWithValue("@CodUnit", txtCodUnit.Text)
                End If
                ' The database is changed here; if a later step throws, the catch returns False
                ' after the write has already been made.
                .ExecuteNonQuery()
            End With

            Dim DrEdit As DataRow
            If IsIns Then
                DrEdit = DtAeleUnit.NewRow
                DrEdit.Item("CodUnit") = CodUnit
            Else
                ' Expects the code to exist in DtAeleUnit, so that Select returns at least one
                ' row.
                DrEdit = DtAeleUnit.Select("CodUnit = '" & txtCodUnit.Text & "'")(0)
                DrEdit.BeginEdit()
            End If
            DrEdit.Item("UnitDes") = txtUnitDes.Text
            DrEdit.Item("UnitConv") = txtUnitConv.Text
            DrEdit.Item("UnitBase") = cboUnitBase.Text
            DrEdit.Item("UnitInt") = cboUnitInt.Text.Replace("ã", "a").Replace("Ã", "A")
            ' Matches the fixed 'un' written by the insert statement.
            DrEdit.Item("UniVol") = "un"
            If IsIns Then
                DtAeleUnit.Rows.Add(DrEdit)
            Else
                DrEdit.EndEdit()
            End If

            FillCbo_AeleUnit()
            If IsIns Then
                ' Writing the new code fires TextChanged, which reloads the fields from the row
                ' just added.
                txtCodUnit.Text = CodUnit
            End If
            Return True

        Catch ex As Exception
            ' Any exception in the save is passed to LibError with the identifier frmUnit001, and
            ' the method returns False.
            LibError.CreateErrorGalravan(ex, "Ocorrência de restrição ao salvar os dados do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmUnit001", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function

    Public Function DeleteReg() As Boolean
        Try
            If IsNumeric(txtCodUnit.Text) = False Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.Information, "Registro inválido")
                Return False
            End If

            If MsgBox("Deseja excluir realmente os dados do registro de unidade '" & txtUnitDes.Text & "'?", MsgBoxStyle.YesNo, "Confirmação de exclusão") = MsgBoxResult.No Then
                Return False
            End If

            ' Access accepts the asterisk in this DELETE form; the single placeholder takes the
            ' code.
            Dim SqlDelete As String = "Delete * From AeleUnit Where CodUnit = ?"

            'Criando comando para executar no Access
            Dim CmdSql As New OleDbCommand
            With CmdSql
                .CommandText = SqlDelete
                .Parameters.AddWithValue("@CodUnit", txtCodUnit.Text)
                .CommandType = CommandType.Text
                .Connection = ConnApower
                .ExecuteNonQuery()
            End With
            CmdSql = Nothing

            'Excluindo linha da tabela em memória...
            Dim DrEdit As DataRow = DtAeleUnit.Select("CodUnit = '" & txtCodUnit.Text & "'")(0)
            DtAeleUnit.Rows.Remove(DrEdit)
            ' False skips the confirmation prompt, as the user has already confirmed the deletion.
            ClearFields(False)

            FillCbo_AeleUnit()
            txtUnitDes.Focus()
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Ocorrência de restrição ao excluir os dados do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmUnit002", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function

    Public Function FillCbo_AeleUnit() As Boolean
        ' The data source is cleared before Items.Clear, because WinForms does not allow the items
        ' of a bound combo to be cleared.
        cboAeleUnit.DataSource = Nothing
        cboAeleUnit.Items.Clear()
        Dim LibComponent As New LibraryComponent
        With LibComponent
            ' Binds the combo to DtAeleUnit using the UnitDes and CodUnit columns, so
            ' SelectedValue in btnSelect_Click gives the unit code.
            .FillCombo(cboAeleUnit, DtAeleUnit, "UnitDes", "CodUnit", False, True)
        End With
        LibComponent = Nothing
        Return True
    End Function

    Public Function GetData_DtAeleUni() 'Método para recuperar os dados do sql na memória...
        Dim Da As New OleDbDataAdapter("Select * From AeleUnit", ConnApower)
        ' Fill appends rows to DtAeleUnit, so the form calls this once, at load. The function has
        ' no declared type, so it returns True as an Object.
        Da.Fill(DtAeleUnit)
        Da = Nothing
        Return True
    End Function

    Private Sub txtCodUnit_TextChanged(sender As Object, e As EventArgs) Handles txtCodUnit.TextChanged
        ' Cleared fields leave the text empty, and nothing is looked up then.
        If txtCodUnit.Text = "" Then Exit Sub
        ' Any non-empty text is treated as a code that must already be in DtAeleUnit, so that
        ' index 0 exists.
        Dim DrEdit As DataRow = DtAeleUnit.Select("CodUnit = '" & txtCodUnit.Text & "'")(0)
        txtUnitDes.Text = DrEdit.Item("UnitDes")
        txtUnitConv.Text = DrEdit.Item("UnitConv")
        cboUnitBase.Text = DrEdit.Item("UnitBase")
        cboUnitInt.Text = DrEdit.Item("UnitInt")
    End Sub
End Class
