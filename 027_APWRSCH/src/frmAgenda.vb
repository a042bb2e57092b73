' Drives a task-scheduling form that stores tasks in the TTarefas table of one database and reads
' project and drawing names from another. Calendar picks and grid clicks fill the edit fields.
' SaveAgenda inserts or updates a row from those fields, DeleteAgenda removes the loaded row, and
' ConsultGridAgenda refills GridConsult according to the selected consult tab. The id in
' txtIdTarefa is the state they share: empty or "0" means a new task, any other value names the
' row to update, delete or complete. Both connections are shared fields opened on first use, and
' two combo indexes are kept in an ini file between sessions.
Imports Galravan.Library.Component, Galravan.Library.Log, Galravan.Library.Db, System.IO

Public Class frmAgenda

    Dim LibraryComponent As New LibraryComponent
    Dim LibraryError As New LibraryError
    ''' <summary>
    ''' Project id read at load from the cfg file, used only by the "current project" consult
    ''' filter. It stays 0 when the key is empty.
    ''' </summary>
    Dim IdTactual As Int16 = 0

    ''' <summary>
    ''' Class name passed to every CreateErrorGalravan call so logged errors can be traced to this
    ''' form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmAgenda"


    'FUNÇÕES USAR CLASSE AGENDA
    Private Sub Calendario_DateChanged(sender As Object, e As DateRangeEventArgs) Handles Calendario.DateChanged
        ' The returned string is ignored here because SelectDateCalendar already writes
        ' txtDtSelect and txtData itself.
        Call SelectDateCalendar()
    End Sub
    Private Sub btnAjuda_Click(sender As System.Object, e As System.EventArgs) Handles btnAjuda.Click
        Call CallHelp()
    End Sub
    Private Sub btnConsultarFiltro_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultarFiltro.Click
        Call ConsultGridAgenda()
    End Sub
    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        Call DeleteAgenda()
    End Sub
    Private Sub btnCloseConsult_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseConsult.Click
        pnlConsult.Visible = False
    End Sub
    Private Sub cmdConsultarTarefas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultarTarefas.Click
        ' The grid is emptied only when the panel is about to open, so each opening starts blank
        ' until a new consult is run.
        If pnlConsult.Visible = False Then GridConsult.DataSource = Nothing
        pnlConsult.Visible = Not pnlConsult.Visible
    End Sub
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        If MsgBox("Limpar campos para novo cadastro ?", vbYesNo, ":Limpar campos") = vbNo Then Exit Sub
        ' Resets the edit fields, including txtIdTarefa, so the next save inserts instead of
        ' updating.
        Call ClearFields()
    End Sub
    Private Sub cmdAgendarTarefas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgendarTarefas.Click
        Call SaveAgenda()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Persists the two combo indexes before the form is disposed, while the controls still
        ' hold their values.
        Call SaveConfigForm()
        Call Me.Dispose(True)
    End Sub
    Private Sub frmAgenda_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the outside reference to this instance, so it no longer points to a disposed
        ' form.
        frm_Agenda = Nothing
    End Sub
    Private Sub frmAgenda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim AenNameApp As String = " - Galravan"
        Dim AenApp As String = ""

        Try

            'Nome da empresa
            AenNameApp = Galravan_GetCfg("Configuration", "GalravanApplicationName", GetAppInstall & "Iniapp.ini")

            'Qual a empresa em questão ?
            AenApp = Galravan_GetCfg("Configuration", "GalravanApplication", GetAppInstall & "Iniapp.ini")

            ' The calendar and mask must be set before SelectDateCalendar runs, because it reads
            ' SelectionStart and writes into txtData.
            Calendario.SelectionStart = Date.Today
            txtDtSelect.Text = Date.Today.ToShortDateString
            txtData.Mask = "99/99/9999"
            txtData.Text = SelectDateCalendar()
            cboModoAlerta.SelectedIndex = 0
            cboVisualizacao.SelectedIndex = 0

            ' Only a configured application code of "ahid" selects Autohidro. Anything else,
            ' including an empty value, falls back to Autopower.
            Select Case AenApp.ToLower
                Case "ahid".ToLower
                    cmbAplicacao.Text = "Autohidro"
                Case Else
                    cmbAplicacao.Text = "Autopower"
            End Select

            'Nome da empresa
            If AenNameApp = "" Then AenNameApp = " - Galravan" Else AenNameApp = " - " & AenNameApp

            lblSubTit1.Text = "Agendamento de tarefas " & AenNameApp
            txtHor.Value = Date.Now.Hour.ToString
            txtMin.Value = Date.Now.Minute.ToString

            txtDtTactual.Text = Date.Today.ToShortDateString.ToString
            ' The "0" prefix makes an empty cfg value convert to 0 instead of failing; "12"
            ' becomes "012", which converts to 12.
            IdTactual = "0" & Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall & "Dratevio.cfg")

            ' Setting SelectedIndex inside FillCbo_Project fires the project combos' change
            ' handlers, so the drawing combos are also filled here. GetConfigForm runs last so
            ' saved indexes override the zero defaults set above.
            FillCbo_Project()
            GetConfigForm()

        Catch ex As Exception

            ' Any failure while loading, including a bad saved index parsed in GetConfigForm, is
            ' logged here and the form stays open.
            LibraryError.CreateErrorGalravan(ex, "Erro ao carregar as informações do formulário de agendamentos - " & ex.Message, False, "APWRSCH", "Dratevio", mVar_NameClass, "", False, "", "suporte@empresa.example", False)

        End Try

    End Sub
    Private Sub cmbProjetoConsult_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbProjetoConsult.SelectedIndexChanged
        ' Each project combo refills only its own drawing combo, so the edit area and the consult
        ' panel stay independent.
        Call FillCbo_Dwg(cmbProjetoConsult, cmbDesenhoConsult)
    End Sub
    Private Sub cmbProjeto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProjeto.SelectedIndexChanged
        Call FillCbo_Dwg(cmbProjeto, cmbDesenho)
    End Sub
    Private Sub chkHora_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHora.CheckedChanged
        ' SaveAgenda checks txtHor.Enabled, not the checkbox, to decide whether the task gets a
        ' time or 00:00:00.
        If chkHora.Checked = True Then
            txtHor.Enabled = False : txtMin.Enabled = False
        Else
            txtHor.Enabled = True : txtMin.Enabled = True
        End If
    End Sub
    Private Sub GridConsult_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridConsult.CellContentClick

    End Sub
    Private Sub GridConsult_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridConsult.CellClick

        ' A click with a negative column index matches the empty first branch and does nothing;
        ' header-row clicks leave through the second branch.
        If e.ColumnIndex < 0 Then
        ElseIf e.RowIndex < 0 Then
            Exit Sub
        Else

            With Me.GridConsult

                ' The row is rejected when the cell in grid column index 1 is empty, before any
                ' field is cleared.
                If Convert.ToString(.Item(1, e.RowIndex).Value) = "" Then
                    MsgBox("Selecione um registro válido por favor !", vbInformation, "Registro inválido") : Exit Sub
                End If

                ' Clearing first means that a row with an empty drawing prefix leaves cmbDesenho
                ' untouched from a reset state, and txtIdTarefa is always replaced by the clicked
                ' row's id.
                Call ClearFields()

                Select Case .Columns(e.ColumnIndex).Name.ToLower

                    Case "colselect".ToLower

                        txtAssunto.Text = .Item("Assunto", e.RowIndex).Value.ToString
                        txtData.Text = .Item("Data", e.RowIndex).Value.ToString
                        txtDescricao.Text = .Item("Descricao", e.RowIndex).Value.ToString

                        ' An empty Hora, or a Hora of 00:00, means the task was saved without a set time.
                        If .Item("Hora", e.RowIndex).Value.ToString = "" OrElse (IsDate(.Item("Hora", e.RowIndex).Value) AndAlso CDate(.Item("Hora", e.RowIndex).Value).TimeOfDay = TimeSpan.Zero) Then
                            chkHora.Checked = True : txtHor.Enabled = False : txtMin.Enabled = False : txtHor.Value = 0 : txtMin.Value = 0
                        Else
                            chkHora.Checked = False
                            ' Takes the hour from the text before the first ":", keeping what
                            ' follows the last space. A value whose text is "30/12/1899 14:30:00"
                            ' splits into "30/12/1899 14", "30" and "00", giving hour "14" and
                            ' minute "30".
                            If .Item("Hora", e.RowIndex).Value.ToString.Split(":").Count >= 1 Then txtHor.Text = .Item("Hora", e.RowIndex).Value.ToString.Split(":")(0).Substring(.Item("Hora", e.RowIndex).Value.ToString.Split(":")(0).LastIndexOf(" ") + 1)
                            If .Item("Hora", e.RowIndex).Value.ToString.Split(":").Count >= 2 Then txtMin.Text = .Item("Hora", e.RowIndex).Value.ToString.Split(":")(1)
                        End If

                        txtIdTarefa.Text = .Item("IDTAREFA", e.RowIndex).Value.ToString
                        ' Selecting the project by its ID fires cmbProjeto's change handler, which
                        ' rebuilds cmbDesenho before the drawing name is written into it below.
                        cmbProjeto.SelectedValue = .Item("ID", e.RowIndex).Value
                        ' Concluida is assigned straight from the cell value to the checkbox's
                        ' Boolean.
                        chkAgendamento.Checked = .Item("Concluida", e.RowIndex).Value

                        Dim AssuntoDwg As String = ""

                        If (txtAssunto.Text.StartsWith("(Desenho : ")) Then AssuntoDwg = txtAssunto.Text

                        If AssuntoDwg <> "" Then
                            ' The drawing name is the text before the first ")", with the prefix
                            ' removed.
                            AssuntoDwg = AssuntoDwg.Split(")")(0).Replace("(Desenho : ", "").Trim
                            cmbDesenho.Text = AssuntoDwg
                        End If

                        ' Removes the drawing prefix SaveAgenda adds. "(Desenho : D1) - Fix"
                        ' splits at ")" into " - Fix", and skipping the first 3 characters leaves
                        ' "Fix".
                        If (txtAssunto.Text.StartsWith("(Desenho : ")) Then txtAssunto.Text = txtAssunto.Text.Split(")")(1).Substring(3, txtAssunto.Text.Split(")")(1).ToString.Length - 3)

                        '****************************************************************
                        pnlConsult.Visible = False
                        '****************************************************************

                    Case "colend".ToLower

                        ' The completion branch needs only the id; it does not load the other
                        ' fields into the form.
                        txtIdTarefa.Text = .Item("IDTAREFA", e.RowIndex).Value.ToString

                        Dim CommandEnd As New OleDb.OleDbCommand

                        Call ValidateConnection()

                        With CommandEnd
                            ' A completion date is written only when none exists yet, so marking
                            ' an already finished task again keeps its first completion date. Jet
                            ' date literals between # signs are read month first, hence
                            ' MM/dd/yyyy.
                            If GridConsult.Item("DataConclusao", e.RowIndex).Value.ToString = "" Then
                                .CommandText = "Update TTarefas Set Concluida = True, DataConclusao = #" & Date.Today.ToString("MM/dd/yyyy") & "# Where IdTarefa = " & txtIdTarefa.Text
                            Else
                                .CommandText = "Update TTarefas Set Concluida = True Where IdTarefa = " & txtIdTarefa.Text
                            End If

                            .CommandType = CommandType.Text
                            .Connection = ConnApwr

                            Dim _Tot As Int16 = .ExecuteNonQuery
                        End With

                        ' The grid is requeried so the completed state and date show at once.
                        Call ConsultGridAgenda()

                End Select

            End With
        End If

    End Sub
    ''' <summary>
    ''' Opens the shared task-database connection only when the field is still Nothing. Later calls
    ''' reuse whatever connection is already held.
    ''' </summary>
    Private Sub ValidateConnection()

        If ConnApwr Is Nothing Then
            Dim TypeDatabase As New LibraryConnection

            TypeDatabase.TypeDb = "APOWER"
            ConnApwr = TypeDatabase.Galravan_OpenConnectionDB
            TypeDatabase = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Used after new, save and delete, and before a grid row is loaded. It always empties
    ''' txtIdTarefa, which turns the next save into an insert.
    ''' </summary>
    Private Sub ClearFields()
        txtData.Clear()
        ' Mono's masked box keeps the caret after the date cleared, where the digits typed are refused.
        txtData.SelectionStart = 0
        txtAssunto.Text = ""
        txtMin.Value = Date.Now.Minute
        ' Pads a single-digit hour with a leading zero; 7 becomes "07" before it is assigned to
        ' the hour box.
        txtHor.Value = IIf(Date.Now.Hour.ToString.Length <= 1, "0" & Date.Now.Hour, Date.Now.Hour)
        txtDescricao.Text = ""
        txtIdTarefa.Text = ""
        ' Both checkboxes return to unchecked, so the time boxes are re-enabled through chkHora's
        ' change handler.
        chkAgendamento.Checked = False
        chkHora.Checked = False
        txtData.Focus()
    End Sub
    ''' <summary>
    ''' Checks date, subject and description in that order and stops at the first failure, focusing
    ''' that field. Any exception also yields False, so SaveAgenda saves nothing.
    ''' </summary>
    Public Function ValidateFields() As Boolean

        Try

            If Not IsDate(txtData.Text) Then
                MsgBox("Informe a data do agendamento primeiro !", vbInformation, "Data inválida")
                txtData.Focus() : Return False
            End If

            If txtAssunto.Text = "" Then
                MsgBox("Informe o assunto primeiro !", vbInformation, "Assunto inválido")
                txtAssunto.Focus() : Return False
            End If

            If txtDescricao.Text = "" Then
                MsgBox("Informe a descrição primeiro !", vbInformation, "Assunto inválido")
                txtDescricao.Focus() : Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Builds a zero-padded day/month/year string that fits txtData's 99/99/9999 mask; 5 March 2024
    ''' gives "05/03/2024". It also writes txtDtSelect in short-date form and txtData, so callers
    ''' need not use the result.
    ''' </summary>
    Public Function SelectDateCalendar() As String
        Dim Dia As String = "" : Dim Mes As String = "" : Dim Ano As String = "" : SelectDateCalendar = ""

        If IsDate(Calendario.SelectionStart) Then
            Dia = CStr(Calendario.SelectionStart.Day)
            Mes = CStr(Calendario.SelectionStart.Month)
            Ano = CStr(Calendario.SelectionStart.Year)

            If Dia.Length <= 1 Then Dia = "0" & Dia
            If Mes.Length <= 1 Then Mes = "0" & Mes

            SelectDateCalendar = Dia & "/" & Mes & "/" & Ano
            txtDtSelect.Text = Calendario.SelectionStart.ToShortDateString
            txtData.Text = SelectDateCalendar
        Else
            txtDtSelect.Text = ""
            txtData.Text = ""
        End If

        Return SelectDateCalendar
    End Function
    ''' <summary>
    ''' Builds one SELECT on TTarefas from the active consult tab and its radio buttons, adds an
    ''' ORDER BY, fills a DataTable and binds it to GridConsult. Returns False after logging when
    ''' the query or the grid layout fails.
    ''' </summary>
    Public Function ConsultGridAgenda() As Boolean

        Try

            Dim FilterWhere As String = "'"
            Dim FilterLike As String = ""

            '**********************************************************************************
            GridConsult.DataSource = Nothing
            '**********************************************************************************

            Select Case tbConsult.SelectedTab.Name.ToLower

                '###########################################################################################  
                Case "tpdata".ToLower

                    If rdoDtHoje.Checked Then
                        ' The date is formatted month first for the Jet # literal, whatever the
                        ' machine's short-date order.
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE Data = #" & CDate(Date.Today.ToShortDateString).ToString("MM/dd/yyyy") & "#"
                    ElseIf rdoDtTodos.Checked Then
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS"
                    Else
                        Dim Inicial As Object = CDate(DtInicial.Value.ToShortDateString).ToString("MM/dd/yyyy")
                        Dim Final As Object = CDate(DtFinal.Value.ToShortDateString).ToString("MM/dd/yyyy")
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE Data BETWEEN #" & Inicial & "# AND #" & Final & "#"
                    End If

                    FilterWhere = FilterWhere & " ORDER BY Data ASC, Hora ASC, Assunto ASC, Descricao ASC"

                    '###########################################################################################  
                Case "tbprojeto".ToLower

                    If rdoAllProj.Checked Then
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS"
                    ElseIf rdoProjTactual.Checked Then
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE ID = " & IdTactual
                    Else
                        If cmbDesenhoConsult.Text <> "" And cmbDesenhoConsult.Text <> "TODOS" Then
                            FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE ID = " & cmbProjetoConsult.SelectedValue & " AND Assunto Like ?"
                            ' Matches the prefix SaveAgenda writes before the subject, so only
                            ' tasks saved with this drawing are listed.
                            FilterLike = "(Desenho : " & cmbDesenhoConsult.Text & ") -%"
                        Else
                            FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE ID = " & cmbProjetoConsult.SelectedValue
                        End If

                    End If

                    FilterWhere = FilterWhere & " ORDER BY Data ASC, Hora ASC, Assunto ASC"

                    '###########################################################################################  
                Case "tbassunto".ToLower

                    If rdoAllAssunto.Checked Then
                        ' "WHERE 1 = 1" lets the optional subject filter below always be appended
                        ' with AND.
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE 1 = 1 "
                    ElseIf rdoConcl.Checked Then
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE Concluida = TRUE "
                    Else
                        FilterWhere = "SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE Concluida = FALSE"
                    End If

                    ' The subject text goes in as a parameter wrapped in % wildcards, so any
                    ' subject containing it matches.
                    If txtAssuntoCons.Text <> "" Then FilterWhere = FilterWhere & " AND Assunto Like ?" : FilterLike = "%" & txtAssuntoCons.Text & "%"

                    FilterWhere = FilterWhere & " ORDER BY Assunto ASC, Data ASC, Hora ASC"

                Case Else

            End Select

            Call ValidateConnection()

            Dim AdapterGrid As New OleDb.OleDbDataAdapter(FilterWhere, ConnApwr)
            ' OLE DB binds "?" placeholders by position, not by name. At most one "?" is ever in
            ' the query, so this single parameter fills it.
            If FilterLike <> "" Then AdapterGrid.SelectCommand.Parameters.AddWithValue("@Assunto", FilterLike)
            ' NumCamp offsets the data columns past the two columns that come before them in the
            ' grid, so grid column 2 is ID and column 9 is DataConclusao, matching the SELECT
            ' order.
            Dim DtTableGrid As New DataTable : Dim NumCamp As Int16 = 2 '--------------------> Sempre corrigir o número de colunas escondidas que deseja na grid

            'Preenche a tabela no adapter com os dados do banco de dados 
            AdapterGrid.Fill(DtTableGrid)

            'Joga a tabela com os dados para a grid
            With Me.GridConsult

                .DataSource = DtTableGrid

                'Esconder colunas da grid
                .Columns(0 + NumCamp).Visible = False                                                       'Id
                .Columns(1 + NumCamp).Visible = False                                                       'IdTarefa
                .Columns(2 + NumCamp).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells                'Data
                .Columns(2 + NumCamp).HeaderText = "Data"                                                   'Data label
                .Columns(3 + NumCamp).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells                'Hora
                .Columns(3 + NumCamp).HeaderText = "Hora"                                                   'Hora label
                ' Shows only hours and minutes, so the date part stored with Hora is hidden.
                .Columns(3 + NumCamp).DefaultCellStyle.Format = "HH:mm"
                .Columns(4 + NumCamp).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells                'Assunto
                .Columns(4 + NumCamp).HeaderText = "Assunto"                                                'Assunto label
                .Columns(5 + NumCamp).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells                'Descricao
                .Columns(5 + NumCamp).HeaderText = "Descrição"                                              'Descricao label
                .Columns(6 + NumCamp).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells                'Concluida
                .Columns(6 + NumCamp).HeaderText = "Concluida"                                              'Concluida label
                .Columns(7 + NumCamp).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells                'DataConclusao
                .Columns(7 + NumCamp).HeaderText = "Data conclusão"                                         'DataConclusao label

            End With

            Return True

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar os dados de agendamento - " & ex.Message, False, "APWRSCH", "Dratevio", mVar_NameClass, "", False, "", "suporte@empresa.example", False)
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Loads distinct project names with their IDs into both project combos and selects the first
    ''' one in each, which fires the drawing refresh. Returns False without logging on any error.
    ''' </summary>
    Public Function FillCbo_Project()
        Try

            ' Opens the shared project-database connection on first use only.
            If ConnGalravan Is Nothing Then
                Dim Connect As New LibraryConnection

                Connect.TypeDb = "GALRAVAN"
                ConnGalravan = Connect.Galravan_OpenConnectionDB
            End If

            Dim DaProject As New OleDb.OleDbDataAdapter("SELECT DISTINCT AENGEDES.PRJNOME, AENGEDEF.ID FROM AENGEDEF INNER JOIN AENGEDES ON AENGEDEF.PRJNOME = AENGEDES.PRJNOME ORDER BY AENGEDES.PrjNome ASC", ConnGalravan)
            Dim DtTableFamily As New DataTable
            Dim DtTableFamilyConsult As New DataTable

            DtTableFamily = New DataTable
            DtTableFamilyConsult = New DataTable

            'Preenche a tabela no adapter com os dados do banco de dados 
            DaProject.Fill(DtTableFamily)
            ' Each combo gets its own filled table instead of one table fed to both.
            DaProject.Fill(DtTableFamilyConsult)

            Call SetData_ComboBox(cmbProjeto, DtTableFamily, "PrjNome", "Id", False, True)
            Call SetData_ComboBox(cmbProjetoConsult, DtTableFamilyConsult, "PrjNome", "Id", False, True)

            If cmbProjeto.Items.Count > 0 Then cmbProjeto.SelectedIndex = 0
            If cmbProjetoConsult.Items.Count > 0 Then cmbProjetoConsult.SelectedIndex = 0

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function FillCbo_Dwg(ByVal cbo As ComboBox, ByVal cboDes As ComboBox)

        Try

            If cbo.Text = "" Then Return False

            cboDes.Items.Clear()

            If ConnGalravan Is Nothing Then
                Dim Connect As New LibraryConnection

                Connect.TypeDb = "GALRAVAN"
                ConnGalravan = Connect.Galravan_OpenConnectionDB
            End If

            Dim DaDwg As New OleDb.OleDbDataAdapter("SELECT PrjDwgNome FROM GalravanDes WHERE PrjNome = ? ORDER BY PrjDwgNome ASC", ConnGalravan)
            ' Passed as a parameter so project names with quotes do not break the query.
            DaDwg.SelectCommand.Parameters.AddWithValue("@PrjNome", cbo.Text)
            Dim DtTableDwg As New DataTable
            DtTableDwg = New DataTable

            'Preenche a tabela no adapter com os dados do banco de dados
            DaDwg.Fill(DtTableDwg)

            With cboDes
                .Items.Add("")
                .Items.Add("TODOS")

                For Each R As DataRow In DtTableDwg.Rows
                    Dim Num As Integer = .Items.Add(R("PrjDwgNome"))
                    Num.ToString()
                Next

                If .Items.Count > 0 Then .SelectedIndex = 0

            End With

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao carregar os desenhos do projeto - " & ex.Message, False, "APWRSCH", "Dratevio", mVar_NameClass, "", False, "", "suporte@empresa.example", False)
            Return False
        End Try

    End Function
    Public Function ConsultAgenda() As Boolean
    End Function
    ''' <summary>
    ''' Reads the saved alert and view indexes and applies them only when present. This method has
    ''' no Try, so a non-numeric value makes Int16.Parse throw to the caller.
    ''' </summary>
    Public Function GetConfigForm() As Boolean
        Dim Apwrsch_ModeAgend, Apwrsch_ModeVis As Object

        Dim IniApp As String = GetAppInstall() & "IniApp.ini"
        Apwrsch_ModeAgend = Galravan_GetCfg("Configuration", "Apwrsch_ModeAgend", IniApp)
        Apwrsch_ModeVis = Galravan_GetCfg("Configuration", "Apwrsch_ModeVis", IniApp)

        If Apwrsch_ModeAgend.ToString <> "" Then cboModoAlerta.SelectedIndex = Int16.Parse(Apwrsch_ModeAgend)
        If Apwrsch_ModeVis.ToString <> "" Then cboVisualizacao.SelectedIndex = Int16.Parse(Apwrsch_ModeVis)

        Return True
    End Function
    ''' <summary>
    ''' Saves the current alert and view indexes. It returns True even when the write fails and the
    ''' error has been logged.
    ''' </summary>
    Public Function SaveConfigForm() As Boolean

        Dim IniApp As String = GetAppInstall() & "Iniapp.ini"

        Try

            Galravan_SetCfg("Configuration", "Apwrsch_ModeAgend", cboModoAlerta.SelectedIndex.ToString, IniApp)
            Galravan_SetCfg("Configuration", "Apwrsch_ModeVis", cboVisualizacao.SelectedIndex.ToString, IniApp)

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao salvar os dados de configuracoes do agendamento - " & ex.Message, False, "APWRSCH", "Dratevio", mVar_NameClass, "", False, "", "suporte@empresa.example", False)

        End Try

        Return True
    End Function
    ''' <summary>
    ''' Deletes the task whose id is in txtIdTarefa after a confirmation. The id is set only by
    ''' choosing a row in the consult grid, and "" or "0" are refused.
    ''' </summary>
    Public Function DeleteAgenda() As Boolean

        Try

            If txtIdTarefa.Text = "" Or txtIdTarefa.Text = "0" Then
                MsgBox("Informe um registro válido de agendamento primeiro !", vbInformation, "Registro inválido")
                ConsultAgenda() : GridConsult.Focus() : Return False
            End If

            If MsgBox("Deseja realmente excluir o agendamento selecionado ?", vbYesNo, "Excluir registro") = vbNo Then Return False

            Dim CommandDelete As New OleDb.OleDbCommand

            Call ValidateConnection()

            With CommandDelete
                ' The id is concatenated as a number into the statement, so txtIdTarefa must hold
                ' digits only.
                .CommandText = "Delete From TTarefas Where IdTarefa = " & txtIdTarefa.Text
                .CommandType = CommandType.Text
                .Connection = ConnApwr

                Dim _Tot As Int16 = .ExecuteNonQuery
            End With

            ' Clearing the fields drops the deleted id, so a following save cannot target the
            ' removed row.
            Call ClearFields()

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao excluir dados do agendmento - " & ex.Message, False, "APWRSCH", "Dratevio", mVar_NameClass, "", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Validates and confirms, then builds either an UPDATE for an existing id or an INSERT with a
    ''' new id, and runs it with subject and description as parameters. On success the fields are
    ''' cleared; failures are logged and return False.
    ''' </summary>
    Public Function SaveAgenda() As Boolean
        Try
            If Not ValidateFields() Then Return False
            If MsgBox("Deseja salvar os dados do agendamento de tarefas ?", vbYesNo, "Salvar dados") = vbNo Then Return False

            '##########################################################################################################''
            Dim AgendamentoConcluido As String = "False"
            Dim HoraTarefa As String = ""
            Dim AssuntoTarefa As String = ""
            Dim DescricaoTarefa As String = ""
            Dim CommandSave As OleDb.OleDbCommand
            Dim DaTarefas As OleDb.OleDbDataAdapter
            Dim DtTableTarefas As DataTable
            Dim IdTarefa As Int32 : Dim IdProject As Int16

            ' Becomes "True" or "False", which is written unquoted into the SQL as a Boolean
            ' literal.
            AgendamentoConcluido = chkAgendamento.Checked.ToString
            If txtHor.Enabled = True Then
                ' Despite the names, Minutos takes the hour box and Horas the minute box. With
                ' hour 9 and minute 5 the result is "09:05:00".
                Dim Minutos As String = txtHor.Value.ToString : Dim Horas As String = txtMin.Value.ToString

                If Minutos.Length <= 1 Then Minutos = "0" & Minutos
                If Horas.Length <= 1 Then Horas = "0" & Horas

                HoraTarefa = Minutos & ":" & Horas & ":" & "00"
            Else
                ' A task without a set time is stored as midnight, which the grid click reads back
                ' as "no time".
                HoraTarefa = "00:00:00"
            End If

            AssuntoTarefa = txtAssunto.Text

            'Verifica se há desenho indicado e adiciona campo ao assunto
            If cmbDesenho.Text.Trim <> "" Then AssuntoTarefa = "(Desenho : " & cmbDesenho.Text & ") - " & AssuntoTarefa

            DescricaoTarefa = txtDescricao.Text
            ' Taken from the project combo's selected value, but used only by the INSERT; an
            ' update keeps the row's project.
            IdProject = cmbProjeto.SelectedValue

            '********************************************************************************************************************''
            '##********************************************************************************************************************
            IdTarefa = "0" & txtIdTarefa.Text

            Call ValidateConnection()

            'Cria a consulta ao banco de dados
            If IdTarefa = 0 Then

                'Cria a consulta ao banco de dados
                DaTarefas = New OleDb.OleDbDataAdapter("Select Max(IdTarefa) as IdTarefa From TTarefas", ConnApwr)
                ' A new id is one more than the highest stored. An empty table gives a null
                ' maximum, so the id stays 1.
                DtTableTarefas = New DataTable : DaTarefas.Fill(DtTableTarefas)

                IdTarefa = 1

                If DtTableTarefas.Rows.Count > 0 Then
                    If DtTableTarefas.Rows(0).Item("IdTarefa").ToString <> "" Then
                        IdTarefa = DtTableTarefas.Rows(0).Item("IdTarefa") + 1
                    End If
                End If

            End If

            Dim SqlInsert As String = ""

            ' Same test as DeleteAgenda: only a non-empty id other than "0" updates an existing
            ' row.
            If (txtIdTarefa.Text <> "" And txtIdTarefa.Text <> "0") Then

                ' Date.Parse reads txtData under the current culture, and the result is written
                ' month first with a two-digit year for the Jet literal.
                SqlInsert = "Update TTarefas Set Data = #" & Date.Parse(txtData.Text).ToString("MM/dd/yy") & "#, Hora = #" & HoraTarefa & "#, Assunto = ?, Descricao = ?, Concluida = " & AgendamentoConcluido & " Where IdTarefa = " & txtIdTarefa.Text & ""

                If chkAgendamento.Checked = True Then

                    DaTarefas = Nothing
                    DaTarefas = New OleDb.OleDbDataAdapter("Select * From TTarefas Where IdTarefa = " & "0" & txtIdTarefa.Text, ConnApwr)
                    DtTableTarefas = New DataTable
                    DaTarefas.Fill(DtTableTarefas)

                    If DtTableTarefas.Rows.Count > 0 Then

                        ' The completion date is added only when the stored row has none yet, so
                        ' re-saving a finished task keeps its first completion date.
                        If DtTableTarefas.Rows(0).Item("DataConclusao").ToString = "" Then
                            SqlInsert = "Update TTarefas Set Data = #" & Date.Parse(txtData.Text).ToString("MM/dd/yy") & "#, Hora = #" & HoraTarefa & "#, Assunto = ?, Descricao = ?, DataConclusao = #" & Date.Today.ToString("MM/dd/yyyy") & "#, Concluida = " & AgendamentoConcluido & " Where IdTarefa = " & txtIdTarefa.Text & ""
                        End If

                    End If

                    DaTarefas = Nothing
                    DtTableTarefas = Nothing

                End If

            Else

                ' The INSERT carries the project id and the computed new id. DataConclusao is not
                ' set here, even when the task is saved as finished.
                SqlInsert = "Insert Into TTarefas (Id, IdTarefa, Data, Hora, Assunto, Descricao, Concluida) Values (" & IdProject & ", " & IdTarefa & ", #" & Date.Parse(txtData.Text).ToString("MM/dd/yy") & "#, " & " #" & HoraTarefa & "#, ?, ?, " & AgendamentoConcluido & ")"

            End If
            '##********************************************************************************************************************

            'Etapa de criação do objeto com os dados da consulta acima
            CommandSave = New OleDb.OleDbCommand

            With CommandSave
                .CommandText = SqlInsert
                .CommandType = CommandType.Text
                .Connection = ConnApwr
                ' The two parameters are added in the order of the two "?" placeholders, subject
                ' then description. Both the UPDATE and the INSERT text place them that way.
                .Parameters.AddWithValue("@Assunto", AssuntoTarefa)
                .Parameters.AddWithValue("@Descricao", DescricaoTarefa)

                Dim _Tot As Int16 = .ExecuteNonQuery
            End With

            MsgBox("Agendamento efetuado com sucesso !", vbInformation, "Registro salvo")

            ' Clearing empties txtIdTarefa, so saving again creates a new task instead of changing
            ' this one.
            Call ClearFields()

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao salvar os dados do agendamento - " & ex.Message, False, "APWRSCH", "Dratevio", mVar_NameClass, "", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function

End Class
