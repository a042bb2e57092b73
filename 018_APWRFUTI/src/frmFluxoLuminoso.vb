' Edits the horizontal and vertical luminous flux values of each luminaire, kept in the
' TFluxoLuminoso table, through the OleDb connection Conn. On load it fills a cache of
' TFluxoLuminoso rows, a combo of luminaires, and a grid of luminaires joined with their fluxes.
' The shared table mVar_DtAelebase backs that grid and the DtAeleBase property. Changes arrive by
' three paths: editing a grid row, which updates on row validation; saving from the text boxes,
' which inserts or updates; and deleting the selected luminaire. After each database write the
' same change is copied into the in-memory tables, so the views stay in step without a reload.
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class frmFluxoLuminoso
    ''' <summary>
    ''' Class name passed to every error log call, so the entries point back to this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmFluxoLuminoso"
    'Criação da classe de componentes
    Dim Dt_TIntensidadeLuminosa As New DataTable
    ''' <summary>
    ''' Cache of the TFluxoLuminoso rows, loaded on form load. Lookups by CodEle here fill the text
    ''' boxes on selection and decide between insert and update in SaveReg.
    ''' </summary>
    Dim DtFluxoLuminoso As New DataTable
    Dim LibError As Galravan.Library.Log.LibraryError

    ''' <summary>
    ''' Exposes the shared grid table. Because the backing field is Shared, every instance of this
    ''' form reads and writes the same table.
    ''' </summary>
    Public Property DtAeleBase() As DataTable
        Get
            Return mVar_DtAelebase
        End Get
        Set(ByVal value As DataTable)
            mVar_DtAelebase = value
        End Set
    End Property

    ''' <summary>
    ''' Filled by FillDg_FluxoLuminoso with the joined luminaire and flux rows. Text filters later
    ''' work on it in memory instead of querying again.
    ''' </summary>
    Private Shared mVar_DtAelebase As DataTable

    Sub New()
        ' Esta chamada é necessária ao designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Declaração dos componentes
        LibError = New Galravan.Library.Log.LibraryError
    End Sub

    Private Sub dbgFluxoLuminoso_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbgFluxoLuminoso.CellClick
        ' Only a numeric CodEle is pushed to the combo, which is the same test the selection
        ' handler applies before it reads the cache.
        If IsNumeric(dbgFluxoLuminoso.CurrentRow.Cells("CodEle").Value) Then
            ' Setting SelectedValue raises SelectedValueChanged only when the value changes, so the
            ' handler is also called here to fill both flux text boxes from the cache.
            cbdLuminaria.SelectedValue = dbgFluxoLuminoso.CurrentRow.Cells("CodEle").Value.ToString
            cbdLuminaria_SelectedValueChanged(cbdLuminaria, EventArgs.Empty)
        End If
    End Sub

    Private Sub dbgFluxoLuminoso_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbgFluxoLuminoso.CellContentClick

    End Sub

    ''' <summary>
    ''' Runs after the user leaves an edited grid row and writes only the flux columns that hold
    ''' numbers. For example, with only the vertical cell numeric the text becomes Update
    ''' TFluxoLuminoso Set FluxoVer = ? Where CodEle = ? with two parameters; with both cells
    ''' numeric it becomes Set FluxoHor = ?, FluxoVer = ?.
    ''' </summary>
    Private Sub dbgFluxoLuminoso_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dbgFluxoLuminoso.RowValidated
        'Antes de validar a linha, tem que fazer uma validação na celula
        'definindo previamente os valores da célula
        Try
            Dim StrEstatistica As String = "Update TFluxoLuminoso "

            With dbgFluxoLuminoso
                Dim ValoresFluxo As New System.Collections.Generic.List(Of Object)
                ' Cells are read by position, following the grid layout set in
                ' FillDg_FluxoLuminoso: 0 is CodEle, 2 is the horizontal flux and 3 is the
                ' vertical flux.
                If IsNumeric(.CurrentRow.Cells(2).Value) Then 'Fluxo luminoso horizontal
                    StrEstatistica += " Set FluxoHor = ?"
                    ValoresFluxo.Add(.CurrentRow.Cells(2).Value)
                End If
                If IsNumeric(.CurrentRow.Cells(3).Value) Then 'Fluxo luminoso vertical
                    ' Whether a comma or the SET keyword comes first depends on whether the
                    ' horizontal value was already added.
                    StrEstatistica += If(ValoresFluxo.Count > 0, ",", " Set") & " FluxoVer = ?"
                    ValoresFluxo.Add(.CurrentRow.Cells(3).Value)
                End If
                If ValoresFluxo.Count = 0 Then StrEstatistica = ""

                ' An empty string means no statement applies: neither flux value is numeric.
                If Not StrEstatistica = "" Then
                    Dim CmdEstatistica As New OleDbCommand
                    With CmdEstatistica
                        .Connection = Conn
                        .CommandType = CommandType.Text
                        StrEstatistica += " Where CodEle = ?"
                        .CommandText = StrEstatistica
                        ' The first ? marks are the fluxes in the SET clause and the last is CodEle in
                        ' the WHERE clause. OleDb ignores the names, so this order must stay.
                        For Each ValorFluxo As Object In ValoresFluxo
                            ' The names come out as @Fluxo0 and @Fluxo1 from the running count;
                            ' only their order matters.
                            .Parameters.AddWithValue("@Fluxo" & .Parameters.Count, ValorFluxo)
                        Next
                        .Parameters.AddWithValue("@CodEle", dbgFluxoLuminoso.CurrentRow.Cells(0).Value.ToString)
                        Dim Retorno As Integer = .ExecuteNonQuery
                        ' A positive row count means a stored record changed, so the
                        ' Update_GalravanDt3 flag is raised. Zero rows, meaning no TFluxoLuminoso
                        ' record for this CodEle, leaves the flag and the cache untouched.
                        If Retorno > 0 Then Update_GalravanDt3 = True
                        If Retorno > 0 Then
                            ' The cache row gets the same values, so choosing this luminaire in
                            ' the combo afterwards shows what was just stored.
                            Dim CacheFluxo As DataRow() = DtFluxoLuminoso.Select("CodEle = '" & dbgFluxoLuminoso.CurrentRow.Cells(0).Value.ToString & "'")
                            If CacheFluxo.Length > 0 Then
                                If IsNumeric(dbgFluxoLuminoso.CurrentRow.Cells(2).Value) Then CacheFluxo(0)("FluxoHor") = dbgFluxoLuminoso.CurrentRow.Cells(2).Value
                                If IsNumeric(dbgFluxoLuminoso.CurrentRow.Cells(3).Value) Then CacheFluxo(0)("FluxoVer") = dbgFluxoLuminoso.CurrentRow.Cells(3).Value
                            End If
                        End If
                    End With
                    CmdEstatistica = Nothing
                End If
            End With

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao atualizar os valores da tabela de fluxo luminoso - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFluxoLuminoso002", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub dbgFluxoLuminoso_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dbgFluxoLuminoso.CellLeave

    End Sub

    ''' <summary>
    ''' Blocks leaving a flux cell whose typed text is not numeric. Cancelling keeps the focus in
    ''' the cell, and the cell value is set to 0. Other columns pass without a check.
    ''' </summary>
    Private Sub dbgFluxoLuminoso_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dbgFluxoLuminoso.CellValidating
        'Evento de antes de sair da celula
        With dbgFluxoLuminoso
            Select Case e.ColumnIndex
                Case 2, 3 'Se é alguma das células de fluxo luminoso
                    If Not IsNumeric(e.FormattedValue) Then
                        MsgBox("Informe somente valores numéricos para o campo!", MsgBoxStyle.Information, "Campo inválido")
                        e.Cancel = True
                        .CurrentCell.Value = "0"
                    End If
            End Select
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteReg()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveReg()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing closes the form and its controls; the Shared grid table outlives it.
        Me.Dispose(True)
    End Sub

    Private Sub txtEleLeg_TextChanged(sender As Object, e As EventArgs) Handles txtEleLeg.TextChanged
        ' Each change of the text reruns the grid fill. An empty box reloads from the database,
        ' and any other text filters the table already loaded.
        FillDg_FluxoLuminoso(txtEleLeg.Text)
    End Sub

    Private Sub frmFluxoLuminoso_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The cache is filled before the combo is bound, because binding can raise
        ' SelectedValueChanged, and that handler reads the cache. The grid fill with an empty
        ' filter then creates the shared table that later text filters need.
        FillDt_FluxoLuminoso()
        FillCbo_Luminaria()
        FillDg_FluxoLuminoso("")
    End Sub

    Private Sub cbdLuminaria_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbdLuminaria.SelectedValueChanged
        ' A non-numeric selection leaves both text boxes as they are.
        If Not IsNumeric(cbdLuminaria.SelectedValue) Then Exit Sub

        ' The cache is searched with CodEle as a quoted text value. With no match both boxes are
        ' cleared, ready for new values.
        If DtFluxoLuminoso.Select("CodEle = '" & cbdLuminaria.SelectedValue & "'").Length > 0 Then
            Dim dtRow As DataRow = DtFluxoLuminoso.Select("CodEle = '" & cbdLuminaria.SelectedValue & "'")(0)
            txtFluxoHor.Text = dtRow("FluxoHor").ToString
            TxtFluxoVer.Text = dtRow("FluxoVer").ToString
        Else
            txtFluxoHor.Text = ""
            TxtFluxoVer.Text = ""
        End If
    End Sub

    Private Sub cbdLuminaria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbdLuminaria.KeyPress
        AutoComplete(cbdLuminaria, e, True, Nothing, False)
    End Sub

    Private Sub cbdLuminaria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdLuminaria.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Loads the TFluxoLuminoso rows into the cache and returns that same table. Fill adds to
    ''' whatever the table already holds, and this form calls it once, from its Load handler.
    ''' </summary>
    Public Function FillDt_FluxoLuminoso()
        Dim Adp As New OleDbDataAdapter("Select * From TFluxoLuminoso", Conn)

        Adp.Fill(DtFluxoLuminoso)

        Return DtFluxoLuminoso
    End Function


    ''' <summary>
    ''' Função para preenchimento da lista de luminárias
    '''Para preencher o objeto: cbdLuminaria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FillCbo_Luminaria()
        'Declaração da classe de componentes
        Dim comp As New Galravan.Library.Component.LibraryComponent
        With comp
            ' Passes datAeleBase with the EleLeg and CodEle column names. The rest of the form
            ' treats the combo's SelectedValue as a CodEle.
            .FillCombo(cbdLuminaria, datAeleBase, "EleLeg", "CodEle", False, True)
        End With

        comp = Nothing
        ' Returns True whenever FillCombo raises no exception; an exception reaches the caller.
        Return True
    End Function

    ''' <summary>
    ''' Função para preenchimento da lista com dados de fluxo luminoso
    '''Para preencher o objeto: dbgFluxoLuminoso
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FillDg_FluxoLuminoso(ByVal Filtro As String)
        ' Returns False when the grid was filled and True after a logged error. This is the
        ' reverse of SaveReg and DeleteReg, which return True on success.
        Try
            Dim dtLista As New DataTable()
            'Se não foi informado nenhum filtro na digitação da luminária, seleciona todos os registros
            If Filtro = "" Then
                ' An empty filter discards the shared table and queries again. Because of the
                ' inner join, the grid shows only luminaires that have a TFluxoLuminoso row,
                ' ordered by CodEle.
                mVar_DtAelebase = Nothing
                Dim StrSelect As String = "SELECT AELEBASE.CODELE AS CODELE, AELEBASE.ELELEG, TFLUXOLUMINOSO.FLUXOHOR, " & _
                           "TFLUXOLUMINOSO.FLUXOVER FROM AELEBASE INNER JOIN TFLUXOLUMINOSO ON AELEBASE.CODELE = TFLUXOLUMINOSO.CODELE " & _
                           "ORDER BY AELEBASE.CODELE"

                Dim DaTFluxoLuminosoCodEle As New OleDbDataAdapter(StrSelect, Conn)

                If mVar_DtAelebase Is Nothing Then mVar_DtAelebase = New DataTable
                DaTFluxoLuminosoCodEle.Fill(mVar_DtAelebase)

                ' Without a filter the grid is bound directly to the shared table, so rows added
                ' to or removed from that table show in the grid at once.
                dtLista = mVar_DtAelebase
            Else
                'Caso tenha sido informado um filtro basta aplicar este, em cima do data table já carregado
                Dim dvFluxoLuminoso As New DataView(mVar_DtAelebase)
                ' The pattern is read from the text box with single quotes doubled, so typing a'b
                ' gives ELELEG Like '%a''b%'. ToTable copies the matching rows, and the grid is
                ' then bound to that separate copy.
                dvFluxoLuminoso.RowFilter = "ELELEG Like '%" & txtEleLeg.Text.Replace("'", "''") & "%'"
                'Só realiza o filtro da lista e atualiza, as propriedades de aparência da lista
                dtLista = dvFluxoLuminoso.ToTable
            End If

            'Aqui vai estar o filtro a ser aplicado para
            'preencher também os outros campos do formulário
            With dbgFluxoLuminoso
                ' Columns are configured after binding. Positions 0 to 3 follow the SELECT order,
                ' and the other handlers read cells by these positions.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .DataSource = dtLista
                ' CodEle stays in the grid, hidden, because row validation reads it from cell 0
                ' for the WHERE clause.
                .Columns(0).Visible = False
                .Columns(0).ReadOnly = True
                .Columns(1).HeaderText = "Descrição da luminária"
                .Columns(2).HeaderText = "Fluxo luminoso horizontal"
                .Columns(3).HeaderText = "Fluxo luminoso vertical"
            End With

            Return False
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição de consulta de dados - Fluxos luminosos - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFluxoLuminoso001", False, "", "suporte@empresa.example", False)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Função para apagar os dados do fluxo luminoso referente a luminária
    ''' selecionada
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteReg()
        Try
            'Se não foi informada uma luminária válida, 
            If Not IsNumeric(cbdLuminaria.SelectedValue) Then
                MsgBox("Informe uma luminária (Objeto) válido primeiro na lista!", MsgBoxStyle.Information, "Objeto inválido")
                cbdLuminaria.Focus()
                Return False
            End If
            'Se o usuário confirmar a operação realizada
            If MsgBox("Deseja realmente excluir as informações de fluxos luminosos do objeto " & cbdLuminaria.Text & "?" & vbNewLine & _
            "Atenção: Ao excluir os dados de fluxos luminosos, alguns cálculos automáticos poderão ser impactados. Tenha cuidado ao excluir registros do sistema...", MsgBoxStyle.YesNo, "Confirmar EXCLUSÃO") = MsgBoxResult.No Then
                Return False
            End If
            Dim cmdAeleUti As New OleDbCommand
            Dim varRetorno As Integer = 0
            ' Deleta as informações de TFluxoLuminoso
            With cmdAeleUti
                .Connection = Conn
                ' Only the flux record is deleted in the database; the AELEBASE row is left in
                ' place.
                .CommandText = "Delete From TFluxoLuminoso Where Codele = ?"
                .Parameters.AddWithValue("@CodEle", cbdLuminaria.SelectedValue.ToString)
                .CommandType = CommandType.Text
                varRetorno = .ExecuteNonQuery()
            End With

            ' Memory is updated only when the delete hit a row. Delete marks the cache row, so
            ' later Select calls skip it, while the grid table row is removed outright.
            If varRetorno > 0 Then
                Dim DtRowTFluxoLuminoso As DataRow()
                DtRowTFluxoLuminoso = DtFluxoLuminoso.Select("CodEle = '" & cbdLuminaria.SelectedValue.ToString & "'")
                If DtRowTFluxoLuminoso.Count > 0 Then DtRowTFluxoLuminoso(0).Delete()

                Dim DtRow As DataRow()
                DtRow = mVar_DtAelebase.Select("CodEle = '" & cbdLuminaria.SelectedValue.ToString & "'")
                If DtRow.Count > 0 Then mVar_DtAelebase.Rows.Remove(DtRow(0))

                ' Deleta as informações de AeleBase
                Dim DtRowAeleBase As DataRow()
                DtRowAeleBase = DtAeleBase.Select("CodEle = '" & cbdLuminaria.SelectedValue.ToString & "'")
                If DtRowAeleBase.Count > 0 Then DtAeleBase.Rows.Remove(DtRowAeleBase(0))
            End If

            ' True also covers a delete that matched no row. Only a refusal or an exception
            ' returns False.
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao excluir as informações relacionadas a fluxo luminosos - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFluxoLuminoso004", False, "", "suporte@empresa.example", False)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Função para salvar os dados do fluxo luminoso referente a luminária
    ''' selecionada
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveReg()
        Try
            ' Both boxes are checked before anything is written, so the CDbl conversions below
            ' receive numeric text.
            If Not IsNumeric(txtFluxoHor.Text) Then
                MsgBox("Informe o valor do Fluxo Luminoso Horizontal primeiro!", MsgBoxStyle.Information, "Campo inválido")
                txtFluxoHor.Focus()
                Return False
            End If

            If Not IsNumeric(TxtFluxoVer.Text) Then
                MsgBox("Informe o valor do Fluxo Luminoso Vertical primeiro!", MsgBoxStyle.Information, "Campo inválido")
                TxtFluxoVer.Focus()
                Return False
            End If

            'Criação dos objetos
            Dim cmdFluxoLuminoso As New OleDbCommand()
            Dim DtFluxoLuminosoRow As DataRow
            Dim DtAeleBaseRow As DataRow
            ' Set when the cache has no row for the selected CodEle. It then selects the INSERT
            ' statement and a new row in the in-memory tables.
            Dim Adiciona As Boolean = False
            Dim StrInsert As String = ""
            Dim StrUpdate As String = ""

            'Se não exitir o registro que está sendo Editado
            StrInsert = "Insert into TFluxoLuminoso Values (?, ?, ?)"
            ' The insert names no columns, so its three values fill the table's columns in their
            ' defined order. In each branch below, the parameters are added in the order of that
            ' statement's ? marks, with CodEle first for the insert and last for the update.
            StrUpdate = "Update TFluxoLuminoso Set FluxoHor = ?, FluxoVer = ?" & _
                        " Where CodEle = ?"

            'Actives de alteração ou inclusão do usuário
            If DtFluxoLuminoso.Select("CodEle = '" & cbdLuminaria.SelectedValue & "'").Length <= 0 Then Adiciona = True

            'Executa o insert ou update
            With cmdFluxoLuminoso
                .CommandType = CommandType.Text
                If Adiciona Then
                    .CommandText = StrInsert
                    ' Concatenating with the empty string turns the selected value into text for
                    ' the parameter.
                    .Parameters.AddWithValue("@CodEle", "" & cbdLuminaria.SelectedValue)
                    .Parameters.AddWithValue("@FluxoHor", CDbl(txtFluxoHor.Text))
                    .Parameters.AddWithValue("@FluxoVer", CDbl(TxtFluxoVer.Text))
                Else
                    .CommandText = StrUpdate
                    .Parameters.AddWithValue("@FluxoHor", CDbl(txtFluxoHor.Text))
                    .Parameters.AddWithValue("@FluxoVer", CDbl(TxtFluxoVer.Text))
                    .Parameters.AddWithValue("@CodEle", "" & cbdLuminaria.SelectedValue)
                End If

                .Connection = Conn
                .ExecuteNonQuery()
            End With
            cmdFluxoLuminoso = Nothing


            'Logo abaixo será realizado o update no DT_TFluxoLuminoso
            If Adiciona Then
                DtFluxoLuminosoRow = DtFluxoLuminoso.NewRow()
            Else
                ' An existing cache row is changed between BeginEdit and EndEdit, so its three
                ' fields are committed together.
                DtFluxoLuminosoRow = DtFluxoLuminoso.Select("CodEle = '" & cbdLuminaria.SelectedValue & "'")(0)
                DtFluxoLuminosoRow.BeginEdit()
            End If
            DtFluxoLuminosoRow("CodEle") = cbdLuminaria.SelectedValue
            ' The text box text is assigned as is, and the DataTable converts it to the column's
            ' type.
            DtFluxoLuminosoRow("FluxoHor") = txtFluxoHor.Text
            DtFluxoLuminosoRow("FluxoVer") = TxtFluxoVer.Text

            If Adiciona Then
                DtFluxoLuminoso.Rows.Add(DtFluxoLuminosoRow)
            Else
                DtFluxoLuminosoRow.EndEdit()
            End If


            'Logo abaixo será realizado o update no DT_AeleBase
            If mVar_DtAelebase.Select("CodEle = '" & cbdLuminaria.SelectedValue & "'").Length <= 0 Then Adiciona = True

            ' Adiciona keeps its value from the flux step, so a newly inserted flux record always
            ' gets a new grid row as well. Otherwise a grid row is added only when none exists for
            ' this CodEle.
            If Adiciona Then
                DtAeleBaseRow = mVar_DtAelebase.NewRow()
            Else
                DtAeleBaseRow = mVar_DtAelebase.Select("CodEle = '" & cbdLuminaria.SelectedValue.ToString & "'")(0)
                DtAeleBaseRow.BeginEdit()
            End If
            DtAeleBaseRow("CodEle") = cbdLuminaria.SelectedValue
            DtAeleBaseRow("FluxoHor") = txtFluxoHor.Text
            DtAeleBaseRow("FluxoVer") = TxtFluxoVer.Text
            ' EleLeg is taken from the combo's displayed text, so a new grid row shows the
            ' luminaire description.
            DtAeleBaseRow("EleLeg") = cbdLuminaria.Text

            If Adiciona Then
                mVar_DtAelebase.Rows.Add(DtAeleBaseRow)
            Else
                DtAeleBaseRow.EndEdit()
            End If

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações relacionadas a fluxo luminosos - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFluxoLuminoso003", False, "", "suporte@empresa.example", False)
            Return False
        End Try


    End Function
End Class
