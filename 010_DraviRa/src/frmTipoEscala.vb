' Lets the user set the scale type of one or more selected symbols. Selecting in lstSymbol shows
' that symbol's EleEsc and EleLeg values from the cached DtAeleBase table. btnUpdate writes the
' cboTypeEsc text into the EleEsc column of the AeleBase table for every selected code, over the
' shared ConnApower connection. After a successful update the same codes are also changed in
' DtAeleBase, so the labels shown on the next selection match the database.
Imports System.Data.OleDb

Public Class frmTipoEscala

    Shared mVar_NameClass As String = "frmTipoEscala"

    Dim LibraryError As New LibraryError

    Dim DtObjects As DataTable
    Dim DtAeleBase As New DataTable

#Region "Métodos do Formulário"

    Public Sub New()

        ' Esta chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adiciona qualquer inicialização após a chamada InitializeComponent().
        LibraryError = New LibraryError
    End Sub

    Private Sub lstSymbol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSymbol.SelectedIndexChanged

    End Sub

    'Ativa estes eventos quando a seleção de um bloco de símbolo da grid, sendo visualizadas as informações do símbolo selecionado...
    Private Sub lstSymbol_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstSymbol.SelectedValueChanged

        Dim drs As DataRow

        ' The labels are reset first, so any early exit below leaves "-" instead of the values of
        ' a previously selected symbol.
        lblEleEsc.Text = "-"
        lblEleLeg.Text = "-"

        If (DtAeleBase Is Nothing) Then Exit Sub

        If (DtAeleBase.Rows.Count <= 0) Then Exit Sub

        If (Me.lstSymbol.SelectedValue Is Nothing) Then Exit Sub
        ' While the list is being bound, SelectedValue can be the DataRowView itself rather than a
        ' code, and its text then contains the type name, so that case is skipped.
        If (Me.lstSymbol.SelectedValue.ToString().ToLower().Contains("DataRowView".ToLower())) Then Exit Sub

        If (lstSymbol.SelectedItems.Count > 1) Then
            lblEleEsc.Text = "-"
            lblEleLeg.Text = "Mais de um símbolo selecionado !"

        ElseIf (DtAeleBase.Select("CodEle = '" & lstSymbol.SelectedValue.ToString() & "'").Length > 0) Then
            ' Only the first cached row with this CodEle is shown; with no match the labels keep
            ' "-".
            drs = DtAeleBase.Select("CodEle = '" & lstSymbol.SelectedValue.ToString() & "'")(0)

            lblEleEsc.Text = drs("EleEsc").ToString()
            lblEleLeg.Text = drs("EleLeg").ToString()

        End If

    End Sub

    Private Sub cboTypeEsc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTypeEsc.KeyPress

        Call AutoComplete(cboTypeEsc, e, True, Nothing, False)

    End Sub

    Private Sub cboTypeEsc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTypeEsc.SelectedIndexChanged

    End Sub

    Private Sub frmTipoEscala_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' EditEleEsc uses ConnApower directly, so the connection is checked when the form loads.
        If (ConnApower Is Nothing) Then ValidateConnection("all")

    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click

        Call EditEleEsc()

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Call Dispose(True)

    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click

        Call SelectObjectScale()

    End Sub

#End Region

#Region "Métodos de Leitura e Obtenção da Forma de Inserção de Símbolos"

    Public Function EditEleEsc()

        Try
            ' An empty selection ends with False before any confirmation or database work.
            If (lstSymbol.SelectedItems.Count <= 0) Then

                MsgBox("Selecione um símbolo válido para a atualização de suas informações relacionadas a Escala 'Papel' ou 'Real'. Verifique se foi selecionado algum símbolo válido em seu projeto...", MsgBoxStyle.Information, "Símbolo não selecionado")

                Call btnSelect.Focus()

                Return False
            End If

            If (MsgBox("Deseja realmente atualizar as informações dos símbolos selecionados para o tipo de escala " + cboTypeEsc.Text + "?", MsgBoxStyle.YesNo, "Atualizar símbolos") = MsgBoxResult.No) Then Return False

            Dim StrSql As String
            Dim PchOleDbCommand As New OleDbCommand
            Dim StrWhere As String = ""
            Dim item
            Dim drs As DataRow
            Dim ArrListCodEle As New ArrayList

            ' Each selected item adds one placeholder and its code, taken from the second column
            ' of the bound row, so placeholders and codes stay in the same order.
            For Each item In lstSymbol.SelectedItems
                StrWhere += " CodEle = ? Or"
                ArrListCodEle.Add(DirectCast(CType(item, DataRowView).Row.ItemArray(1), String))
            Next

            ' Example with codes A1 and B2: " CodEle = ? Or CodEle = ? Or" becomes "... Or)", and
            ' the Replace strips the trailing "Or)", leaving " CodEle = ? Or CodEle = ? ".
            StrWhere += ")"
            StrWhere = StrWhere.Replace("Or)", "")

            If (StrWhere = "") Then Return Nothing

            Dim TotReg As Integer

            StrSql = "Update AeleBase Set EleEsc = ? Where " + StrWhere

            With PchOleDbCommand
                .CommandText = StrSql
                .CommandType = CommandType.Text
                .Connection = ConnApower
                ' OleDb binds "?" placeholders by position, not by name, so EleEsc must be added
                ' first and the codes after it, in list order.
                .Parameters.AddWithValue("@EleEsc", cboTypeEsc.Text)
                For Each CodEle As Object In ArrListCodEle
                    .Parameters.AddWithValue("@CodEle", CodEle)
                Next

                TotReg = .ExecuteNonQuery()

                If (TotReg > 0) Then

                    MsgBox("Foram atualizados com sucesso " + CStr(TotReg) + " dados de símbolos, que agora estão no formato " + cboTypeEsc.Text + " !", MsgBoxStyle.Information, "Atualizados")

                    ' The cached rows are updated only when the database reported changed rows,
                    ' keeping DtAeleBase consistent with AeleBase for
                    ' lstSymbol_SelectedValueChanged.
                    For Each CodEle In ArrListCodEle

                        If (DtAeleBase.Select("CodEle = '" + CodEle.ToString() + "'").Length > 0) Then

                            drs = DtAeleBase.Select("CodEle = '" + CodEle.ToString() + "'")(0)

                            drs.BeginEdit()

                            drs.Item("EleEsc") = cboTypeEsc.Text

                            drs.EndEdit()

                        End If

                    Next

                End If

            End With

            PchOleDbCommand = Nothing

            Return True

        Catch ex As Exception
            ' Any error is passed to LibraryError with this class and method name, and the
            ' function returns False.
            Call LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "EditEleEsc", True, "", "suporte@fornecedor.example", Nothing)

            Return False
        End Try
    End Function

#End Region

End Class
