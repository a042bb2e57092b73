Imports System.Data.OleDb
Imports System.Globalization
Imports Galravan.Library.Component
Imports Galravan.Library.Relato
Imports Autodesk.AutoCAD.ApplicationServices.Core

''' <summary>
''' Form that lists, edits, saves and deletes ApwrLumens rows (room size, lux, depreciation,
''' luminaire data) for the id from Return_TactualID. It can prefill fields from the shared
''' ArrayInfoLisp list and can print through frmPrint or a report.
''' </summary>
Public Class frmLumens

    Dim Library_Reference As New LibraryReference()    'Nova instância de código
    Dim LibraryConnection As New LibraryConnection
    Dim LibraryComponent As New Galravan.Library.Component.LibraryComponent


    Private ConnApwr_ As OleDbConnection           'Conexão geral de dados
    ''' <summary>
    ''' Rows of ApwrLumens for IdTactual. Save and delete set it to Nothing so that the next
    ''' Validate_TB_Lumens call reloads it from the database.
    ''' </summary>
    Dim TB_APWRLUMENS As New DataTable
    ''' <summary>
    ''' Stays 0 until frmLumens_Load reads it, so every query built from it depends on Load having
    ''' run first.
    ''' </summary>
    Dim IdTactual As Integer = 0                        'Id de entidade para gravação

    Dim LibraryReport As New Galravan.Library.Relato.LibraryRelato

    Dim LibraryError As LibraryError

    ''' <summary>
    ''' Shared, so a value assigned before the form is created, or on another instance, is seen by
    ''' every instance. It also stays set after the form closes.
    ''' </summary>
    Private Shared mVar_ArrayInfoLisp As Object

    Public Sub New()

        InitializeComponent()

        Me.LibraryError = New LibraryError()

    End Sub

    ''' <summary>
    ''' Must hold an ArrayList when it is set, because frmLumens_Load casts it with CType and reads
    ''' positions by index.
    ''' </summary>
    Public Property ArrayInfoLisp() As Object
        Get
            Return mVar_ArrayInfoLisp
        End Get
        Set(ByVal value As Object)
            mVar_ArrayInfoLisp = value
        End Set
    End Property

    Private Sub lstAmbiente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAmbiente.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Loads the selected room's saved row into the text boxes. This also fires when SaveRegister
    ''' reselects an entry by its text.
    ''' </summary>
    Private Sub lstAmbiente_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstAmbiente.SelectedValueChanged

        ' Clearing first means every early exit below leaves the fields blank instead of showing
        ' the previously selected room.
        ClearFields()
        ' The table is Nothing after a save or delete, so it is reloaded here before it is
        ' searched.
        If TB_APWRLUMENS Is Nothing Then
            Validate_TB_Lumens()

        End If

        ' Skips any selected value that is not numeric, since the filter string below needs a
        ' number.
        If Not IsNumeric(lstAmbiente.SelectedValue) Then Exit Sub
        If lstAmbiente.SelectedValue <= 0 Then Exit Sub

        'Pesquisando informação do ambiente e listando abaixo
        If TB_APWRLUMENS.Select("Id_Reg = " & lstAmbiente.SelectedValue).Length <= 0 Then
            Exit Sub
        End If
        ' The filter is built by concatenation, so SelectedValue 7 gives "Id_Reg = 7". The first
        ' matching row is used.
        Dim _Row = TB_APWRLUMENS.Select("Id_Reg = " & lstAmbiente.SelectedValue)(0)

        TxtDES_AMBIENTE.Text = _Row("DES_AMBIENTE").ToString()
        TxtID_REG.Text = _Row("ID_REG").ToString()
        TxtNUM_COMPR.Text = _Row("NUM_COMPR").ToString()
        TxtNUM_LARG.Text = _Row("NUM_LARG").ToString()
        TxtNUM_ALT.Text = _Row("NUM_ALT").ToString()
        TxtNUM_LUX.Text = _Row("NUM_LUX").ToString()
        TxtNUM_DEPRE.Text = _Row("NUM_DEPRE").ToString()
        TxtDES_LUMINARIA.Text = _Row("DES_LUMINARIA").ToString()
        TxtNUM_FATUTIL.Text = _Row("NUM_FATUTIL").ToString()
        TxtNUM_LUMINARIA.Text = _Row("NUM_LUMINARIA").ToString()
        TxtNUM_LUXREAL.Text = _Row("NUM_LUXREAL").ToString()
        TxtDES_OBS.Text = _Row("DES_OBS").ToString()

    End Sub

    Private Sub frmLumens_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        ' Closes the connection opened in Load only if it exists and is still open, then drops the
        ' reference.
        If (TypeOf ConnApwr_ Is OleDbConnection) Then
            If (ConnApwr_.State = ConnectionState.Open) Then
                ConnApwr_.Close()
            End If
        End If
        ConnApwr_ = Nothing

    End Sub

    Private Sub frmLumens_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With LibraryConnection
            ' ReturnConn_DB_New opens the connection against the path set just before it, so
            ' PathDb must be assigned first.
            .PathDb = "APOWER_"
            ConnApwr_ = .ReturnConn_DB_New()
        End With

        ' Without a usable connection the form disposes itself at once and skips all loading.
        If Not (TypeOf ConnApwr_ Is OleDbConnection) Then Me.Dispose(True) : Exit Sub

        'Pegar Id da tela
        IdTactual = Library_Reference.Return_TactualID()

        ' Same column list as Validate_TB_Lumens and FillQGAmbiente. The field and grid code reads
        ' these column names, so all three queries must stay in step.
        Dim Da_CTO As New OleDbDataAdapter _
                       ("Select ID_REG, ID, NUM_COMPR, NUM_LARG, NUM_ALT, DES_NIVELILU, NUM_LUX, NUM_DEPRE, DES_LUMINARIA, NUM_FATUTIL, NUM_LUMINARIA, NUM_LUXREAL, NUM_LUM_COMPR, DES_AMBIENTE, DES_OBS " _
                      & "From ApwrLumens Where Id = " & IdTactual, ConnApwr_)

        Da_CTO.Fill(TB_APWRLUMENS)

        'Caso disponível, trazer dados capturados dos Lumens
        FillLstAmbiente()

        'Capturando informações da linha correta
        If mVar_ArrayInfoLisp IsNot Nothing Then

            ' The cast throws InvalidCastException if the shared value is not an ArrayList.
            ' Positions 3 and 8 are never read, and each later position is used only when the list
            ' is long enough.
            Dim _CountArray As Int16 = CType(mVar_ArrayInfoLisp, ArrayList).Count
            Dim _AuxValorStr As String = ""

            'Pegar dados do array e jogar na tela

            'Capturando informações do Comprimento do Ambiente
            If _CountArray >= 1 Then TxtNUM_COMPR.Text = mVar_ArrayInfoLisp(0)

            'Capturando informações do Largura do Ambiente
            If _CountArray >= 2 Then TxtNUM_LARG.Text = mVar_ArrayInfoLisp(1)

            'Capturando informações da Altura do Ambiente
            If _CountArray >= 3 Then TxtNUM_ALT.Text = mVar_ArrayInfoLisp(2)

            'Capturando informações do Nível de iluminamento do Ambiente
            If _CountArray >= 5 Then TxtNUM_LUX.Text = mVar_ArrayInfoLisp(4)

            'Capturando informações do Fator de depreciação do Ambiente
            If _CountArray >= 6 Then TxtNUM_DEPRE.Text = mVar_ArrayInfoLisp(5)

            'Capturando informações da Luminária do Ambiente
            If _CountArray >= 7 Then _AuxValorStr = mVar_ArrayInfoLisp(6)

            'Capturando informações do Fator de Utilização do Ambiente
            If _CountArray >= 8 Then TxtNUM_FATUTIL.Text = mVar_ArrayInfoLisp(7)

            'Capturando informações do Lux Real do Ambiente
            If _CountArray >= 10 Then TxtNUM_LUXREAL.Text = mVar_ArrayInfoLisp(9)

            'Capturando informações do Número de Luminárias do Ambiente
            If _CountArray >= 11 Then TxtNUM_LUMINARIA.Text = mVar_ArrayInfoLisp(10)

            ' The luminaire box is cleared even when position 6 is missing, so the stored value
            ' never mixes with prefilled data.
            TxtDES_LUMINARIA.Text = ""

            If _AuxValorStr <> "" Then

                ' Keeps only the text after the last backslash, so "blocks\LUM01.sld" gives
                ' "LUM01". A value with no backslash is kept whole.
                Dim _AuxCountArray As Int16 = _AuxValorStr.Split("\").Count
                Dim _AuxNewNome As String = _AuxValorStr.Split("\")(_AuxCountArray - 1)

                ' Only the exact suffixes ".sld" and ".SLD" are removed, so "LUM01.Sld" stays
                ' unchanged and will not match EleNome.
                _AuxNewNome = _AuxNewNome.Replace(".sld", "").Replace(".SLD", "")

                ' This lookup uses Component_Library.ConnApower, not the form's own ConnApwr_.
                Dim _DataAdapter_Lumen As New OleDbDataAdapter _
                    ("Select * From AeleBase Where EleNome = ?", Component_Library.ConnApower)
                _DataAdapter_Lumen.SelectCommand.Parameters.AddWithValue("?", _AuxNewNome)

                Dim _TB_Lumen As New DataTable
                _DataAdapter_Lumen.Fill(_TB_Lumen)

                ' When several AeleBase rows share the name, the legend of the first one is shown.
                ' When none match, the box stays empty.
                If _TB_Lumen.Rows.Count > 0 Then
                    TxtDES_LUMINARIA.Text = _TB_Lumen.Rows(0)("EleLeg").ToString
                End If

            End If

        End If

    End Sub

    Private Sub btnPrint_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        Try

            ' The drawing option opens frmPrint. The other option builds a report from the table.
            If rdoDwg.Checked Then
                PrintReport_Dwg()
            Else

                ' The panel is shown and repainted before the report work starts, so it is visible
                ' while the report is built.
                pnlInfo.Visible = True
                pnlInfo.Refresh()
                Me.Refresh()

                If TB_APWRLUMENS Is Nothing Then
                    MsgBox("Não existem dados a serem visualizados. Verifique por favor se os cálculos foram efetuados com sucesso e salvos !", vbInformation, "Visualização não disponível")
                    Exit Sub
                End If

                If TB_APWRLUMENS.Rows.Count <= 0 Then
                    MsgBox("Não existem dados a serem visualizados. Verifique por favor se os cálculos foram efetuados com sucesso e salvos !", vbInformation, "Visualização não disponível")
                    Exit Sub
                End If

                Dim DtSource As New DataTable
                ' The report gets a copy made by DataTable.Copy, so nothing it does can change the
                ' form's table.
                DtSource = TB_APWRLUMENS.Copy

                With LibraryReport

                    ' Dir returns the bare file name when the drawing exists on disk and an empty
                    ' string otherwise. The name is then uppercased and ".DWG" is removed.
                    .TitleReport = "Projeto " & Application.GetSystemVariable("Users1") & _
                                   " - Desenho : " & UCase(Dir(Application.DocumentManager.MdiActiveDocument.Name, vbNormal)).Replace(".DWG", "")

                    .BodyText = ""
                    .Dt_Source = DtSource
                    .TableReport = "DtApwrLumens"
                    .TypeReport = My.Settings.TypeReport
                    ' TableReport, TypeReport and the data source are all assigned before
                    ' FillReport_DataSource is called with the report name from settings.
                    .FillReport_DataSource(My.Settings.RptName_MLumens)

                End With

            End If

        Catch ex As Exception
            MsgBox("Visualização de cálculos do memorial luminotécnico não disponível - " & ex.Message, MsgBoxStyle.Information, "Visualização não disponível")
        Finally
            ' Finally also runs on the Exit Sub paths above, so the panel is always hidden again.
            pnlInfo.Visible = False
            pnlInfo.Refresh()
            Me.Refresh()
        End Try

    End Sub

    Private Sub btnCloseSearch_Click(sender As Object, e As EventArgs) Handles btnCloseSearch.Click

        pnlConsulta.Visible = False

    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        ' Toggles the search panel. The grid is rebuilt from the table each time the panel opens,
        ' so it shows the current data.
        pnlConsulta.Visible = Not pnlConsulta.Visible

        If pnlConsulta.Visible Then
            'Alimentar a lista
            FillQGAmbiente()
        End If

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click

        ModHelp.CallHelp()

    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        If MsgBox("Deseja cadastrar novo ambiente com os dados da tela ?", MsgBoxStyle.YesNo, "Novo registro") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The measurement fields are kept and only the name, id and notes are cleared. With an
        ' empty id, SaveRegister treats the next save as an insert unless the name already exists.
        TxtDES_AMBIENTE.Text = ""
        TxtID_REG.Text = ""
        TxtDES_OBS.Text = ""

        TxtDES_AMBIENTE.Focus()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose(True)
    End Sub

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click

        DeleteRegister()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveRegister()

    End Sub

    Private Sub gridData_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridData.CellContentClick
    End Sub

    ''' <summary>
    ''' Saves an inline grid edit straight to the database. The column indices follow the layout set
    ''' in FillQGAmbiente (0 id, 1 room, 2 luminaire, 3 notes, 4 quantity).
    ''' </summary>
    Private Sub gridData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridData.CellEndEdit

        Dim _sqlupdate As String = ""
        Dim _Nome_Campo = "Des_Ambiente"
        Dim _msg_info = "Informe a descrição do ambiente para que os dados possam ser atualizados !"
        Dim _valor_gravacao As String = ""
        Dim _ok_action As Boolean = True

        ' Only the room and notes columns are written. The other columns are read-only or hidden,
        ' and any other index does nothing.
        Select Case e.ColumnIndex

            Case 1 'Des_Ambiente
                _sqlupdate = "Update ApwrLumens Set Des_Ambiente = ?"

            Case 3 'Des_Obs
                _sqlupdate = "Update ApwrLumens Set Des_Obs = ?"
                _Nome_Campo = "Des_Obs"

            Case Else
                _ok_action = False

        End Select

        If _ok_action Then

            With gridData

                _valor_gravacao = Convert.ToString(.CurrentCell.Value)

                ' An empty room name is rejected, but empty notes (column 3) are allowed.
                If _valor_gravacao.Trim = "" And e.ColumnIndex <> 3 Then
                    MsgBox(_msg_info, MsgBoxStyle.Information, "Campo inválido")
                    Exit Sub
                End If

                ' The row id comes from hidden column 0 of the current row, and only the edited
                ' value is passed as a parameter.
                _sqlupdate += " Where Id_Reg = " & .CurrentRow.Cells(0).Value

                Dim cmd_update As OleDbCommand

                cmd_update = New OleDbCommand

                With cmd_update
                    .CommandText = _sqlupdate
                    .CommandType = CommandType.Text
                    .Connection = ConnApwr_
                    .Parameters.AddWithValue("?", _valor_gravacao)
                    ' Runs on ConnApwr_ without a Try, so a database error here is not caught in
                    ' this handler.
                    .ExecuteNonQuery()
                End With

                cmd_update = Nothing

                'Editando e salvando em TB
                Dim _Row = TB_APWRLUMENS.Select("Id_Reg = " & .CurrentRow.Cells(0).Value)(0)

                'Editando
                _Row.BeginEdit()
                ' The in-memory row is updated too, so the list refresh below shows the new name
                ' without a reload. A matching Id_Reg row must exist in the table, or the (0)
                ' index throws.
                _Row(_Nome_Campo) = _valor_gravacao
                _Row.EndEdit()

                FillLstAmbiente()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Reloads the table only when it is Nothing and always returns True. It is the shared way to
    ''' make sure the table exists before use.
    ''' </summary>
    Function Validate_TB_Lumens()

        If TB_APWRLUMENS Is Nothing Then

            TB_APWRLUMENS = New DataTable

            Dim _Da As New OleDbDataAdapter _
                          ("Select ID_REG, ID, NUM_COMPR, NUM_LARG, NUM_ALT, DES_NIVELILU, NUM_LUX, NUM_DEPRE, DES_LUMINARIA, NUM_FATUTIL, NUM_LUMINARIA, NUM_LUXREAL, NUM_LUM_COMPR, DES_AMBIENTE, DES_OBS " _
                         & "From ApwrLumens Where Id = " & IdTactual, ConnApwr_)

            _Da.Fill(TB_APWRLUMENS)

        End If

        Return True

    End Function

    Function FillQGAmbiente()

        Try

            ' The grid is detached before its new source is built, so it never shows the previous
            ' table during the rebuild.
            gridData.DataSource = Nothing

            If TB_APWRLUMENS Is Nothing Then

                Dim _Da As New OleDbDataAdapter _
                                ("Select ID_REG, ID, NUM_COMPR, NUM_LARG, NUM_ALT, DES_NIVELILU, NUM_LUX, NUM_DEPRE, DES_LUMINARIA, NUM_FATUTIL, NUM_LUMINARIA, NUM_LUXREAL, NUM_LUM_COMPR, DES_AMBIENTE, DES_OBS " _
                               & "From ApwrLumens Where Id = " & IdTactual, ConnApwr_)

                _Da.Fill(TB_APWRLUMENS)

            End If

            Dim Dv_Lumens As New DataView(TB_APWRLUMENS)
            ' Sorting by room name makes the grid list rooms alphabetically.
            Dv_Lumens.Sort = "Des_Ambiente ASC"

            'Definindo fonte de dados
            Dim _TB_visualizacao As New DataTable
            ' ToTable with True keeps distinct rows over these five columns. ID_REG is included,
            ' so rows differing only by id still appear separately.
            _TB_visualizacao = Dv_Lumens.ToTable(True, New String() {"ID_REG", "DES_AMBIENTE", "DES_LUMINARIA", "DES_OBS", "NUM_LUMINARIA"})

            With gridData

                'Mudar DataSource com as informações atuais do DWG
                .DataSource = _TB_visualizacao

                'ID_REG
                .Columns(0).Visible = False
                .Columns(0).ReadOnly = True

                ' The editable columns are 1 and 3, and gridData_CellEndEdit relies on these
                ' positions.
                .Columns(1).HeaderText = "Ambiente"
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(2).HeaderText = "Luminária"
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(2).ReadOnly = True


                .Columns(3).HeaderText = "Observações"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(4).HeaderText = "Qtd. Luminária"
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(4).ReadOnly = True

            End With

            Return True

        Catch ex As Exception
            MsgBox("Restrição ao consultar os dados de memorial luminotécnico. Caso persista a mensagem, por favor entre em contato com nosso suporte técnico (" & ex.Message & ")", vbInformation, "Atenção")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rebinds the room list from the table, reloading the table first if needed. Each entry shows
    ''' Des_Ambiente and carries Id_Reg as its value.
    ''' </summary>
    Function FillLstAmbiente()

        Validate_TB_Lumens()

        Dim Dv_Ambientes As New DataView(TB_APWRLUMENS)

        ' Clearing DataSource first makes sure the list is rebound from the fresh table.
        lstAmbiente.DataSource = Nothing

        With LibraryComponent
            .FillListBox(lstAmbiente, Dv_Ambientes.ToTable(True, New String() {"Id_Reg", "Des_Ambiente"}), "Des_Ambiente", "Id_Reg", False)
        End With

        Return True

    End Function

    ''' <summary>
    ''' Returns False after showing a message on the first failing check. Checks run in order: name,
    ''' required measurements, then duplicate name.
    ''' </summary>
    Function ValidateFields() As Boolean

        If TxtDES_AMBIENTE.Text.Trim = "" Then
            MsgBox("Informe uma descrição do ambiente primeiro !", MsgBoxStyle.Information, "Campo inválido")
            TxtDES_AMBIENTE.Focus()
            Return False
        End If

        ' Lux, depreciation and the other numeric fields are not required here. Empty ones are
        ' saved as 0 through NumericValue.
        If TxtNUM_ALT.Text = "" Or
            TxtNUM_COMPR.Text = "" Or
            TxtNUM_LARG.Text = "" Or
            TxtDES_LUMINARIA.Text = "" Then

            MsgBox("Os dados do ambiente que se deseja salvar não se encontram disponíveis (dados como comprimento, largura, altura e luminárias por exemplo...). Verifique por favor se o ambiente foi selecionado e salvo corretamente no método dos lumens. Em caso de dúvidas, consulte nossa ajuda Online, tópico Memorial Luminotécnico...", MsgBoxStyle.Information, "Campos inválidos")
            Return False
        End If

        ' The id is appended to a literal 0, so id "12" gives "Id_Reg <> 012" (that is, 12),
        ' excluding the row itself. An empty id gives "Id_Reg <> 0". Quotes are doubled, so
        ' "O'Hara" is searched as "O''Hara".
        If TB_APWRLUMENS.Select("Des_Ambiente = '" & TxtDES_AMBIENTE.Text.Replace("'", "''") & "' and Id_Reg <> 0" & TxtID_REG.Text & "").Length > 0 Then
            MsgBox("Já existe uma descrição de ambiente cadastrada com o nome de " & TxtDES_AMBIENTE.Text & ". Por favor selecione outra descrição por favor !", MsgBoxStyle.Information, "Descrição inválida")
            TxtDES_AMBIENTE.Focus()
            Return False
        End If

        Return True

    End Function

    Function ClearFields()

        TxtDES_AMBIENTE.Text = ""
        TxtDES_LUMINARIA.Text = ""
        TxtDES_OBS.Text = ""
        TxtID_REG.Text = ""
        TxtNUM_ALT.Text = ""
        TxtNUM_COMPR.Text = ""
        TxtNUM_DEPRE.Text = ""
        TxtNUM_FATUTIL.Text = ""
        TxtNUM_LARG.Text = ""
        TxtNUM_LUMINARIA.Text = ""
        TxtNUM_LUX.Text = ""
        TxtNUM_LUXREAL.Text = ""

        ' Focus goes to the name box so the user can type a room right after clearing.
        TxtDES_AMBIENTE.Focus()

        Return True

    End Function

    ''' <summary>
    ''' Inserts or updates the room on screen and then reloads the list. It returns False on a
    ''' failed check, a refusal or an error.
    ''' </summary>
    Function SaveRegister()

        ' The name is kept before ClearFields empties the box, so the saved room can be reselected
        ' afterwards.
        Dim OldText As String = TxtDES_AMBIENTE.Text
        Dim IsNew As Boolean = True

        ' Default target is the row shown on screen. This is replaced below when the match is
        ' found by name instead.
        Dim sqlwhere As String = " Where Id_Reg = " & TxtID_REG.Text

        Try

            If Not ValidateFields() Then Return False

            ' Looks for a row with the same name under Component_Library.Id_Tactual to decide
            ' between insert and update.
            Dim tempsql As String = "Select * from ApwrLumens Where Id = " & Component_Library.Id_Tactual & " And Des_Ambiente = ?"

            If Component_Library.ConnApower_ Is Nothing Then
                Component_Library.ConnApower_ = Component_Library.ValidateConnection("apower_")
            End If

            Dim Da_Dt As New OleDbDataAdapter(tempsql, Component_Library.ConnApower_)
            Da_Dt.SelectCommand.Parameters.AddWithValue("?", TxtDES_AMBIENTE.Text)
            Dim Dt As New DataTable

            Da_Dt.Fill(Dt)

            ' A filled id means update by Id_Reg. No id but an existing name means update by name.
            ' Anything else is an insert.
            If TxtID_REG.Text <> "" Then

                IsNew = False

            ElseIf Dt.Rows.Count > 0 Then

                IsNew = False
                ' This WHERE adds one more positional parameter, which the extra parameter added
                ' later supplies.
                sqlwhere = " Where Id = " & Component_Library.Id_Tactual & " And Des_Ambiente = ?"

            End If

            If IsNew Then

                If MsgBox("Deseja salvar os dados do Ambiente " & TxtDES_AMBIENTE.Text & " ?", MsgBoxStyle.YesNo, "Salvar registro") = MsgBoxResult.No Then
                    Return False
                End If

            Else

                If MsgBox("Deseja editar os dados do Ambiente " & TxtDES_AMBIENTE.Text & " ?", MsgBoxStyle.YesNo, "Editando registro") = MsgBoxResult.No Then
                    Return False
                End If

            End If

            ' OleDb parameters are positional. The 11 placeholders take the values in the order
            ' added below, while DES_NIVELILU is fixed to '' and NUM_LUM_COMPR to 0.
            Dim SqlInsert = "Insert Into ApwrLumens(Id, NUM_COMPR, NUM_LARG, NUM_ALT, DES_NIVELILU, NUM_LUX, NUM_DEPRE, " & _
                            "DES_LUMINARIA, NUM_FATUTIL, NUM_LUMINARIA, NUM_LUXREAL, NUM_LUM_COMPR, DES_AMBIENTE, DES_OBS) " _
                            & "Values (" & IdTactual & ", ?, ?, ?" & _
                            ", '', ?, ?" & _
                            ", ?, ?, ?, ?" & _
                            ",0,?,?)"


            ' Uses the same 11 values in the same order as the insert, so one parameter list
            ' serves both statements.
            Dim SqlUpdate = "Update ApwrLumens " & _
                "Set NUM_COMPR = ?, NUM_LARG = ?, NUM_ALT = ?, NUM_LUX = ?, " & _
                "NUM_DEPRE = ?, DES_LUMINARIA = ?, NUM_FATUTIL = ?, NUM_LUMINARIA = ?, " & _
                "NUM_LUXREAL = ?, DES_AMBIENTE = ?, DES_OBS = ?" & sqlwhere

            Dim cmd_save_Dv As New OleDbCommand

            With cmd_save_Dv

                .CommandType = CommandType.Text

                If IsNew Then
                    .CommandText = SqlInsert
                Else
                    .CommandText = SqlUpdate
                End If

                ' Each value must stay in this order to match the placeholders in both statements.
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_COMPR.Text))
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_LARG.Text))
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_ALT.Text))
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_LUX.Text))
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_DEPRE.Text))
                .Parameters.AddWithValue("?", TxtDES_LUMINARIA.Text)
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_FATUTIL.Text))
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_LUMINARIA.Text))
                .Parameters.AddWithValue("?", NumericValue(TxtNUM_LUXREAL.Text))
                .Parameters.AddWithValue("?", TxtDES_AMBIENTE.Text)
                .Parameters.AddWithValue("?", TxtDES_OBS.Text)
                ' Added only for the update-by-name case, to fill the Des_Ambiente placeholder in
                ' its WHERE.
                If Not IsNew AndAlso TxtID_REG.Text = "" Then .Parameters.AddWithValue("?", TxtDES_AMBIENTE.Text)

                .Connection = ConnApwr_
                .ExecuteNonQuery()

            End With

            cmd_save_Dv = Nothing

            MsgBox("Ambiente salvo com sucesso !", MsgBoxStyle.Information, "Salvo")

            ClearFields()

            ' Dropping the table forces FillLstAmbiente to reload it from the database, so the
            ' list includes the saved row.
            TB_APWRLUMENS = Nothing
            FillLstAmbiente()

            lstAmbiente.Focus()
            ' Setting Text selects the list entry with that exact text, which fires the selection
            ' handler and shows the saved row again.
            lstAmbiente.Text = OldText

            Return True

        Catch ex As Exception
            ' Errors are passed to the error library with the class name and "SaveRegister"
            ' instead of a message box.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveRegister", True, "", "suporte@softwarehouse.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row shown on screen by its Id_Reg after confirmation, then clears the fields and
    ''' reloads the list.
    ''' </summary>
    Function DeleteRegister()

        If TxtID_REG.Text = "" Then
            MsgBox("Informe um ambiente válido primeiro a ser excluido !", MsgBoxStyle.Information, "Registro inválido")
            Return False
        End If

        If MsgBox("Deseja realmente excluir o ambiente " & TxtDES_AMBIENTE.Text & " ?", MsgBoxStyle.YesNo, "Exclusão !") = MsgBoxResult.No Then
            Return False
        End If

        ' The id text goes straight into the statement, so it must hold a numeric Id_Reg from a
        ' selected row.
        Dim SqlDelete = "Delete From ApwrLumens Where Id_Reg = " & TxtID_REG.Text
        Dim cmd_Del_Dv As New OleDbCommand

        With cmd_Del_Dv
            .CommandText = SqlDelete
            .CommandType = CommandType.Text
            .Connection = ConnApwr_
            .ExecuteNonQuery()
        End With

        cmd_Del_Dv = Nothing
        ClearFields()

        MsgBox("Ambiente excluido com sucesso !", MsgBoxStyle.Information, "Excluido")

        ' The table is reset here, as after a save, so the deleted room drops out of the list.
        TB_APWRLUMENS = Nothing
        FillLstAmbiente()

        Return True

    End Function

    Function PrintReport_Dwg()

        Try

            'Vetorizar agora o layout atual
            Dim FormPrint As New frmPrint()
            With FormPrint
                ' frmPrint receives the form's own table, not a copy as the report path uses, and
                ' is shown modally.
                .DataSource = TB_APWRLUMENS
                .TypePrint = "printlayout1"
                .TypeForm = "Lumens".ToLower
                .ShowDialog()
            End With

            Return True
        Catch ex As Exception
            MsgBox("Impressão inválida - Caso persista esta mensagem entre em contato com nosso departamento de suporte técnico ! " & ex.Message, MsgBoxStyle.Information, "Impressão inválida")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Turns a text box value into a Double for saving.
    ''' </summary>
    Private Shared Function NumericValue(ByVal text As String) As Double
        ' Blank or whitespace text counts as 0.
        If text.Trim() = "" Then Return 0
        Dim value As Double
        ' The current culture is tried first. Under a culture with a decimal comma, "3,5" gives
        ' 3.5.
        If Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, value) Then Return value
        ' Falls back to the invariant culture, so "3.5" still gives 3.5 when the current culture
        ' rejects it. Text that fails both throws FormatException, which SaveRegister catches.
        Return Double.Parse(text, NumberStyles.Float, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Class name passed to the error library in SaveRegister.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmLumens"


End Class
