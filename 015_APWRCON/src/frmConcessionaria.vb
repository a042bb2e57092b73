' Maintains the utility list in table AeleCebr and each utility's power ranges in table AeleCons,
' through the connection Conn that Load opens. Load reads both tables into the caches tabAeleCEBr
' and TabAeleCons and fills the list and combos. It then binds a sorted copy of the selected
' utility's ranges to the grid, and cell edits are checked against the cache for overlapping
' ranges. Saving first writes the utility row and then rewrites all its ranges from the grid. The
' stored rows are moved to code TMP, the grid rows are inserted under the real code, and what is
' left under TMP is deleted whether or not the inserts succeed. Three check boxes decide which
' columns show and which letter is stored in CebProc, and closing writes the chosen default
' utility to a config file.
Imports Galravan
Imports Galravan.Library
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Imports System.Data.OleDb


''' <summary>
''' Display and validation work on the two cached tables filled at Load and refilled after a
''' successful SetDataConcessionaria, while the database is written by direct commands.
''' </summary>
Public Class frmConcessionaria
    ''' <summary>
    ''' Install folder, set at Load; it is the prefix of the config paths written by
    ''' GravaConcesUtilizada and SetConcessionaria_Default.
    ''' </summary>
    Dim Diretorio As String = ""
    ''' <summary>
    ''' Utility code read from the drawing's config at Load; when numeric it is selected in the list
    ''' and the combo, and FillConcessionaria prefers it over the first entry.
    ''' </summary>
    Dim codCons_Default As String = ""
    ''' <summary>
    ''' File names joined to the install folder: DratevioCfg gives the project and drawing names,
    ''' and ProjetoCfg receives the default utility on close.
    ''' </summary>
    Dim DratevioCfg As String = "Dratevio.cfg"
    Dim ProjetoCfg As String = "Projeto.cfg"
    ''' <summary>
    ''' Error logger used by every Catch; the constructor creates it so it exists before Load can
    ''' fail.
    ''' </summary>
    Private LibError As LibraryError
    ''' <summary>
    ''' True only while a utility's ranges are bound to the grid; CarregaDadosConcessionaria keeps
    ''' it False during rebinding, so CellValidating does nothing while the grid is emptied and
    ''' refilled.
    ''' </summary>
    Dim AdicionarLinha As Boolean = False
    ''' <summary>
    ''' Cached copy of AeleCebr ordered by description; it feeds lstCONCES and cbdConcesUtil and is
    ''' kept in step by save and delete.
    ''' </summary>
    Private tabAeleCEBr As New DataTable
    ''' <summary>
    ''' Cached copy of the AeleCons rows of every utility; the grid shows a filtered copy of it, and
    ''' the overlap checks and the grid's row deletes work on it.
    ''' </summary>
    Private TabAeleCons As New DataTable
    Private Ds As DataSet
    Private Da As OleDb.OleDbDataAdapter
    Private builder As OleDb.OleDbCommandBuilder
    ''' <summary>
    ''' Class name passed to the error logger with each message.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmConcessionaria"

    Public Sub New()

        MyBase.New()

        'This call is required by Windows Form Designer.
        InitializeComponent()

        'Add any initialization after InitializeComponent() call.
        LibError = New LibraryError

    End Sub

    ''' <summary>
    ''' Checking chkCorrente hides the two tension columns, column 3 and column 5, and unchecks the
    ''' other two boxes; those unchecks raise their own CheckedChanged, so chkSistema hides column 3
    ''' as well. Unchecking shows the four columns again whatever the other boxes hold.
    ''' </summary>
    Private Sub chkCorrente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCorrente.CheckedChanged
        With tdgConces
            If chkCorrente.Checked Then
                .Columns.Item(1).Visible = False
                .Columns.Item(2).Visible = False
                .Columns.Item(3).Visible = False
                .Columns.Item(5).Visible = False
                chkSistema.Checked = False
                chkTensao.Checked = False
            Else
                .Columns.Item(1).Visible = True
                .Columns.Item(2).Visible = True
                .Columns.Item(3).Visible = True
                .Columns.Item(5).Visible = True
            End If
        End With
        tdgConces.Refresh()
    End Sub

    ''' <summary>
    ''' By the time Click runs the box already holds its new Checked value, so VerificaTensaoSistema
    ''' stores the letter for the new combination of boxes.
    ''' </summary>
    Private Sub chkCorrente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCorrente.Click
        VerificaTensaoSistema()
    End Sub

    ''' <summary>
    ''' Same as chkCorrente_Click: stores the new search letter for the selected utility.
    ''' </summary>
    Private Sub chkSistema_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSistema.Click
        VerificaTensaoSistema()
    End Sub

    ''' <summary>
    ''' Only column 3 follows this box at once; columns 1 and 2 follow chkTensao only when
    ''' FillDataConcessionaria rebinds the grid.
    ''' </summary>
    Private Sub chkSistema_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSistema.CheckedChanged
        If chkSistema.Checked Then
            tdgConces.Columns.Item(3).Visible = True
        Else
            tdgConces.Columns.Item(3).Visible = False
        End If
        tdgConces.Refresh()
    End Sub

    Private Sub chkTensao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTensao.CheckedChanged

    End Sub

    Private Sub chkTensao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTensao.Click
        VerificaTensaoSistema()
    End Sub

    ''' <summary>
    ''' Runs after btnClose calls Dispose; closes Conn when it is open and leaves it as Nothing.
    ''' </summary>
    Private Sub frmConcessionaria_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not Conn Is Nothing Then
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End If
        Conn = Nothing
    End Sub

    ''' <summary>
    ''' Order matters: the connection opens first, the project and drawing names are read before the
    ''' drawing's config path can be built, and both tables are filled before FillConcessionaria
    ''' binds the list. Any failure ends in one logged error and leaves the later steps undone.
    ''' </summary>
    Private Sub frmConcessionaria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            OpenConn()
            Diretorio = GetAppInstall()
            TactualProject = Galravan_GetCfg("AppData", "AENGEPROJ", GetAppInstall() & DratevioCfg)
            DwgTactual = Galravan_GetCfg("AppData", "AENGEDWG", GetAppInstall() & DratevioCfg)
            ' The default utility comes from the install folder followed by project, a backslash,
            ' drawing and ".cfg"; for project P1 and drawing D1 that is the install folder
            ' followed by P1\D1.cfg.
            codCons_Default = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", GetAppInstall() & TactualProject & "\" & DwgTactual & ".cfg")

            ' Each setting is a list split on "|". Splitting an empty string still yields one
            ' empty item, so SelectedIndex = 0 is always in range.
            Dim VecSistema As Object = My.Settings.ListSistema.Split("|")
            For Each DesSist As String In VecSistema
                cmbSistema.Items.Add(DesSist)
            Next
            ' Setting the index raises cmbSistema_SelectedIndexChanged, and below cmbDeci's
            ' handler too; both return at once because the grid has no rows yet.
            cmbSistema.SelectedIndex = 0
            For Each DesSist As String In VecSistema
                cboCONSSET.Items.Add(DesSist)
            Next
            cboCONSSET.SelectedIndex = 0
            VecSistema = Nothing
            VecSistema = My.Settings.ListDesPot.Split("|")
            For Each DesSist As String In VecSistema
                cmbDeci.Items.Add(DesSist)
            Next
            cmbDeci.SelectedIndex = 0
            For Each DesSist As String In VecSistema
                cboCONSDECI.Items.Add(DesSist)
            Next
            cboCONSDECI.SelectedIndex = 0
            VecSistema = Nothing
            VecSistema = My.Settings.ListFases.Split("|")
            For Each DesSist As String In VecSistema
                cboCONSESQTIP.Items.Add(DesSist)
            Next
            cboCONSESQTIP.SelectedIndex = 0

            ' Ordering by description gives the list its alphabetical order; AeleCons is read
            ' unordered and sorted per utility by FillDataConcessionaria.
            Dim daAeleCEBr As New OleDb.OleDbDataAdapter("Select * From AeleCebr Order By CebDesc Asc", Conn)
            daAeleCEBr.Fill(tabAeleCEBr)
            daAeleCEBr = Nothing
            daAeleCEBr = New OleDb.OleDbDataAdapter("Select * From AeleCons", Conn)
            daAeleCEBr.Fill(TabAeleCons)

            FillConcessionaria()
            ' A numeric default such as "003" is selected in the list and in the combo whose value
            ' is written on close; an empty value leaves the first entry that FillConcessionaria
            ' chose.
            If IsNumeric(codCons_Default) Then
                lstCONCES.SelectedValue = codCons_Default
                cbdConcesUtil.SelectedValue = codCons_Default
                CarregaDadosConcessionaria()
            End If

            ' Rebinds the grid for whatever ends up selected; with no numeric selection it only
            ' clears the grid.
            FillDataConcessionaria()
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar os dados relacionados as concessionárias - " & ex.Message.ToString(), False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria005", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' SetDataConcessionaria runs only when SaveConcessionaria returns True, which it does for an
    ''' existing code after the description update; a new utility returns False once its default
    ''' rows are inserted, so its ranges are not rewritten on the same click.
    ''' </summary>
    Private Sub cmdRenomear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenomear.Click
        If SaveConcessionaria() Then
            SetDataConcessionaria()
        End If
    End Sub

    Private Sub cmdApagarC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApagarC.Click
        DeleteConcessionaria()
    End Sub

    ''' <summary>
    ''' Clearing txtCodCons raises txtCodCons_TextChanged, which unbinds the grid and shows the
    ''' new-utility message; an empty code is what makes SaveConcessionaria insert instead of
    ''' update.
    ''' </summary>
    Private Sub cmdNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNova.Click
        txtCodCons.Text = ""
        txtCONCES.Text = ""
        txtCONCES.Focus()
    End Sub

    ''' <summary>
    ''' Appends a blank range row under the selected utility to the grid's bound copy; it reaches
    ''' the database only on the next save.
    ''' </summary>
    Private Sub btnSaveReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReg.Click
        SetDataNewFaixa()
    End Sub

    Private Sub btnAddData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddData.Click
        pnlAeleCons.Visible = Not pnlAeleCons.Visible
    End Sub

    Private Sub btnClosePnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosePnl.Click
        pnlAeleCons.Visible = False
    End Sub

    ''' <summary>
    ''' The default utility is written to the config before the form is disposed, and disposing
    ''' closes the connection through the Disposed handler.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        SetConcessionaria_Default()
        Dispose(True)
    End Sub

    Private Sub tdgConces_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles tdgConces.RowsAdded
        If tdgConces.Rows(e.RowIndex).Cells(0).Value Is Nothing Then Exit Sub
        If tdgConces.Rows(e.RowIndex).Cells(0).Value.ToString = "" Then Exit Sub
    End Sub

    Private Sub tdgConces_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles tdgConces.RowsRemoved

    End Sub

    ''' <summary>
    ''' Checks a cell only once a utility is loaded. Text columns are accepted as typed; every other
    ''' column must be numeric, and a non-numeric entry is zeroed, reported and kept in edit through
    ''' e.Cancel.
    ''' </summary>
    Private Sub tdgConces_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles tdgConces.CellValidating
        If Not AdicionarLinha Then Exit Sub
        Dim strNomeCampoEditado As String
        Dim Retorno As Boolean = True
        ' The column name comes from the bound table, so it equals the AeleCons field name the
        ' checks below test for.
        strNomeCampoEditado = DirectCast(DirectCast(tdgConces.CurrentCell, System.Windows.Forms.DataGridViewTextBoxCell).OwningColumn(), System.Windows.Forms.DataGridViewTextBoxColumn).Name.ToString

        With tdgConces
            Select Case strNomeCampoEditado
                Case "CODCONS", "CONSSET", "CONSDECI", "CONSELEP", "CONSELEA"
                Case Else
                    If Not IsNumeric(e.FormattedValue) Then
                        tdgConces.CurrentCell.Value = 0
                        MsgBox("Informe somente valores numéricos para o campo " & tdgConces.Columns.Item(e.ColumnIndex).HeaderText & vbCr & vbCr & "Para cancelar a edição do campo, pressione 'ESC'...", MsgBoxStyle.Information, "Caracter inválido")
                        e.Cancel = True
                        .CurrentCell.Value = 0
                    Else
                        Select Case strNomeCampoEditado
                            ' A new start is compared with the row's current end: with an end of
                            ' 300, typing 500 clears both bounds. An end of 0 means no end yet, so
                            ' the check stops there without looking for overlaps.
                            Case "CONSPOTDE"
                                If IsNumeric(.CurrentRow.Cells("CONSPOTATE").Value) Then
                                    If .CurrentRow.Cells("CONSPOTATE").Value = 0 Then Exit Sub
                                    If .CurrentRow.Cells("CONSPOTATE").Value < e.FormattedValue Then 'SE A POTENCIA ATe FOR  MENOR QUE A POTENCIA DE
                                        MsgBox("Intervalo inválido - Os valor final não pode ser menor do que o valor inicial... Os campos serão zerados para novo lançamento de valores!'", MsgBoxStyle.Information, "Intervalo inválido")
                                        e.Cancel = True
                                        .CurrentRow.Cells("CONSPOTDE").Value = 0
                                        .CurrentRow.Cells("CONSPOTATE").Value = 0
                                        .CurrentCell.Value = 0
                                        .CurrentRow.Cells("CONSPOTDE").Selected = True
                                        Exit Sub
                                    End If

                                End If
                                ' Passes the new start and the stored end; the overlap search
                                ' takes the remaining filter fields from the current grid row.
                                Retorno = ValidatePoTInserted(e.FormattedValue, .CurrentRow.Cells("CONSPOTATE").Value, .CurrentRow.Cells("CONSESQTIP").Value, .CurrentRow.Cells("CONSDECI").Value) ''same(DE, ATE, FASES, DECI)
                                If Not Retorno Then
                                    e.Cancel = True
                                    .CurrentCell.Value = 0
                                    .CurrentRow.Cells("CONSPOTDE").Value = 0
                                    .CurrentRow.Cells("CONSPOTATE").Value = 0
                                    .CurrentRow.Cells("CONSPOTDE").Selected = True
                                End If
                            ' Mirror of the start case: an end typed below the current start, such
                            ' as 200 against 300, clears both bounds and leaves the end cell
                            ' selected.
                            Case "CONSPOTATE"
                                If IsNumeric(.CurrentRow.Cells("CONSPOTDE").Value) Then
                                    If e.FormattedValue < .CurrentRow.Cells("CONSPOTDE").Value Then 'SE A POTENCIA ATE FOR  MENOR QUE A POTENCIA DE
                                        MsgBox("Intervalo inválido - Os valor final não pode ser menor do que o valor inicial... Os campos serão zerados para novo lançamento de valores!'", MsgBoxStyle.Information, "Intervalo inválido")
                                        e.Cancel = True
                                        .CurrentCell.Value = 0
                                        .CurrentRow.Cells("CONSPOTDE").Value = 0
                                        .CurrentRow.Cells("CONSPOTATE").Value = 0
                                        .CurrentRow.Cells("CONSPOTATE").Selected = True
                                        Exit Sub
                                    End If

                                End If
                                Retorno = ValidatePoTInserted(.CurrentRow.Cells("CONSPOTDE").Value, e.FormattedValue, .CurrentRow.Cells("CONSESQTIP").Value, .CurrentRow.Cells("CONSDECI").Value) ''same(DE, ATE, FASES, DECI)
                                If Not Retorno Then
                                    e.Cancel = True
                                    .CurrentCell.Value = 0
                                    .CurrentRow.Cells("CONSPOTDE").Value = 0
                                    .CurrentRow.Cells("CONSPOTATE").Value = 0
                                    .CurrentRow.Cells("CONSPOTATE").Selected = True
                                End If
                        End Select
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Columns 3 (CONSSET) and 5 (CONSDECI) are read-only in the grid. Clicking one shows the
    ''' matching combo preloaded with the cell's value, and the combo's change handler writes the
    ''' choice back into the current cell. Any other column hides both combos.
    ''' </summary>
    Private Sub tdgConces_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgConces.CellClick
        lblInfoAlter.Visible = False
        labSistema.Visible = False
        cmbSistema.Visible = False
        labDeci.Visible = False
        cmbDeci.Visible = False
        With tdgConces
            Select Case .CurrentCell.ColumnIndex
                Case 3
                    labSistema.Visible = True
                    cmbSistema.Visible = True
                    lblInfoAlter.Visible = True
                    If .CurrentCell.Value Is Nothing Then Exit Sub
                    cmbSistema.Text = .CurrentCell.Value.ToString
                Case 5
                    labDeci.Visible = True
                    cmbDeci.Visible = True
                    lblInfoAlter.Visible = True
                    If .CurrentCell.Value Is Nothing Then Exit Sub
                    cmbDeci.Text = .CurrentCell.Value.ToString
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Fills a new grid row so every column holds a value the save loop can parse; the code comes
    ''' from the selected utility, so a utility must be selected in lstCONCES.
    ''' </summary>
    Private Sub tdgConces_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles tdgConces.DefaultValuesNeeded
        Dim row As System.Windows.Forms.DataGridViewRow = e.Row

        row.Cells("CODCONS").Value = lstCONCES.SelectedValue.ToString()

        row.Cells("CONSTENFN").Value = 0
        row.Cells("CONSTENFF").Value = 0
        row.Cells("CONSSET").Value = "Estrela"
        row.Cells("CONSESQTIP").Value = 1
        row.Cells("CONSDECI").Value = "Demanda(VA)"
        row.Cells("CONSPOTDE").Value = 0
        row.Cells("CONSPOTATE").Value = 0
        row.Cells("CONSDIS").Value = 0
        row.Cells("CONSNDIS").Value = 0
        row.Cells("CONSFUS").Value = 0
        row.Cells("CONSNFUS").Value = 0
        row.Cells("CONSCHAVE").Value = 0
        row.Cells("CONSNCHAVE").Value = 0
        row.Cells("CONSFAS").Value = 0
        row.Cells("CONSNFAS").Value = 0
        row.Cells("CONSNEU").Value = 0
        row.Cells("CONSNNEU").Value = 0
        row.Cells("CONSELEP").Value = 0
        row.Cells("CONSELEA").Value = 0
        row.Cells("CONSTER").Value = 0
        row.Cells("CONSNTER").Value = 0
        row = Nothing
    End Sub

    Private Sub tdgConces_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgConces.RowValidated

    End Sub

    Private Sub tdgConces_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgConces.CellContentClick

    End Sub

    Private Sub tdgConces_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgConces.RowLeave

    End Sub

    ''' <summary>
    ''' Typing in each combo goes through the library's AutoComplete helper, with the same arguments
    ''' for every combo.
    ''' </summary>
    Private Sub cboCONSDECI_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCONSDECI.KeyPress
        AutoComplete(cboCONSDECI, e, True, Nothing, False)
    End Sub

    Private Sub cboCONSDECI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCONSDECI.SelectedIndexChanged

    End Sub

    Private Sub cboCONSESQTIP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCONSESQTIP.KeyPress
        AutoComplete(cboCONSESQTIP, e, True, Nothing, False)
    End Sub

    Private Sub cboCONSESQTIP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCONSESQTIP.SelectedIndexChanged

    End Sub

    Private Sub cboCONSSET_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCONSSET.KeyPress
        AutoComplete(cboCONSSET, e, True, Nothing, False)
    End Sub

    Private Sub cboCONSSET_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCONSSET.SelectedIndexChanged

    End Sub

    Private Sub cbdConcesUtil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbdConcesUtil.KeyPress
        AutoComplete(cbdConcesUtil, e, True, Nothing, False)
    End Sub

    Private Sub cbdConcesUtil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdConcesUtil.SelectedIndexChanged

    End Sub

    Private Sub cmbSistema_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSistema.KeyPress
        AutoComplete(cmbSistema, e, True, Nothing, False)
    End Sub

    ''' <summary>
    ''' Rows.Count includes the grid's new-row placeholder, so 1 or fewer means no data row. The
    ''' value goes into whatever cell is current, which is column 3 when CellClick showed this
    ''' combo.
    ''' </summary>
    Private Sub cmbSistema_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSistema.SelectedIndexChanged
        If tdgConces.Rows.Count <= 1 Then Exit Sub
        tdgConces.CurrentCell.Value = cmbSistema.Text
    End Sub

    Private Sub cmbDeci_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDeci.KeyPress
        AutoComplete(cmbDeci, e, True, Nothing, False)
    End Sub

    ''' <summary>
    ''' Same as cmbSistema: the chosen demand type goes into the current cell, column 5 when
    ''' CellClick showed this combo.
    ''' </summary>
    Private Sub cmbDeci_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDeci.SelectedIndexChanged
        If tdgConces.Rows.Count <= 1 Then Exit Sub
        tdgConces.CurrentCell.Value = cmbDeci.Text
    End Sub

    ''' <summary>
    ''' Each change of selection reloads the text boxes and the grid from the cache;
    ''' FillConcessionaria and SaveConcessionaria can trigger it by setting SelectedValue.
    ''' </summary>
    Private Sub lstCONCES_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCONCES.SelectedValueChanged
        CarregaDadosConcessionaria()
    End Sub

    Private Sub lstCONCES_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCONCES.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Only the empty case unbinds the grid; a non-empty code just changes the message and leaves
    ''' binding to CarregaDadosConcessionaria.
    ''' </summary>
    Private Sub txtCodCons_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodCons.TextChanged
        If txtCodCons.Text = "" Then
            lblInfo.Text = "Cadastrando nova concessionária..."
            tdgConces.DataSource = Nothing
            Exit Sub
        End If
        lblInfo.Text = "Editando concessionária existente..."
    End Sub

    ''' <summary>
    ''' Called from CellValidating; VerificaIntervalos takes the demand type, code and phase type
    ''' for its filter from the current grid row. An error is logged and counts as a rejected range.
    ''' </summary>
    Public Function ValidatePoTInserted(ByVal PotDe As Double, ByVal PotAte As Double, ByVal Fases As Integer, ByVal ConsDeci As String) As Boolean
        Try
            Return VerificaIntervalos(PotDe, PotAte)
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao verificar o intervalo informado de potência - " + ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria009", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the combo's utility to the drawing's config, the file Load reads the default from; a
    ''' failure is ignored and not logged.
    ''' </summary>
    Private Sub GravaConcesUtilizada()
        Dim Retorno As Boolean
        Try
            If IsNumeric(cbdConcesUtil.SelectedValue) Then
                Retorno = Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", cbdConcesUtil.SelectedValue.ToString(), Diretorio & TactualProject & "\" & DwgTactual & ".cfg")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the utility row only. For an empty code it inserts a new AeleCebr row and one default
    ''' AeleCons range and mirrors both in the caches; otherwise it updates the description. Returns
    ''' True only on the update path.
    ''' </summary>
    Public Function SaveConcessionaria() As Boolean
        Dim cmdConcessionaria As OleDbCommand
        Dim sqlInsert As String
        Dim sqlUpdate As String
        Dim drConcessionaria As DataRow
        Dim dvConcessionaria As DataView
        Dim isInsertDrConces As Boolean

        Try
            If MsgBox("Deseja salvar as informações da concessionária " & txtCONCES.Text & "?", MsgBoxStyle.YesNo, "Salvando dados") = MsgBoxResult.No Then Return False
            If txtCONCES.Text = "" Then
                MsgBox("Informe a descrição da concessionária primeiro !", MsgBoxStyle.Information, "Campo inválida")
                txtCONCES.Focus()
                Return False
            End If

            Dim NewCodCons As String = CompleteZero(3, 1)
            Dim CodCons As String = txtCodCons.Text
            ' The description is placed in a quoted SQL literal for inserts, so commas become dots
            ' and apostrophes become acute accents; the update passes the raw text as a parameter.
            Dim CodDesc As String = txtCONCES.Text.Replace(",", ".").Replace("'", "´")

            isInsertDrConces = False
            dvConcessionaria = New DataView(tabAeleCEBr)


            ' Descending order puts the highest code first. Codes are text, so this holds while
            ' all share one width: "010" sorts above "009", but "10" would sort below "9".
            dvConcessionaria.Sort = "CodCons Desc"

            If dvConcessionaria.ToTable.Rows.Count > 0 Then

                drConcessionaria = dvConcessionaria.ToTable().Rows(0)
                NewCodCons = dvConcessionaria.ToTable().Rows(0)("CodCons")
                ' The next code is the highest plus one at width 3, e.g. "007" gives 8. With no
                ' utility in the table, the first code is "001".
                NewCodCons = CompleteZero(3, Integer.Parse(NewCodCons) + 1)

            End If
            If txtCodCons.Text = "" Then
                CodCons = NewCodCons
                isInsertDrConces = True
            End If

            ' OleDb binds ? placeholders by position, so the single parameter added below fills
            ' CebDesc; the code is written into the statement.
            sqlUpdate = "Update AeleCebr Set CebDesc = ? Where CodCons = '" & CodCons & "'"
            sqlInsert = "Insert Into AeleCebr Values ('" & CodCons & "', '" & CodDesc & "', 'N')"

            cmdConcessionaria = New OleDbCommand
            With cmdConcessionaria
                .CommandType = CommandType.Text
                .Connection = Conn
                If isInsertDrConces Then
                    .CommandText = sqlInsert
                Else
                    .CommandText = sqlUpdate
                    .Parameters.AddWithValue("CebDesc", txtCONCES.Text)
                End If
                Dim ret As Integer = .ExecuteNonQuery()
            End With

            If isInsertDrConces Then
                ' The new range takes its tension from Projeto.cfg in the install folder; an empty
                ' or non-numeric value falls back to 220, used for both phase-neutral and
                ' phase-phase.
                Dim tenfn As String = Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", GetAppInstall() & "Projeto.cfg")
                If Not IsNumeric(tenfn) Then tenfn = "220"

                Dim DrCebr As DataRow

                ' The cached description also drops semicolons and both slashes, which the SQL
                ' insert keeps.
                DrCebr = tabAeleCEBr.NewRow
                DrCebr("CodCons") = CodCons
                DrCebr("CebDesc") = txtCONCES.Text.Replace(",", ".").Replace("'", "´").Replace(";", "").Replace("/", "").Replace("\", "")
                DrCebr("CebProc") = "N"
                'Gravar também o TabAeleCEBr
                tabAeleCEBr.Rows.Add(DrCebr)


                Dim sqlQuery As String = ""

                ' Values are positional: the 24 entries follow AeleCons's column order, the same
                ' order FillDataConcessionaria and SetDataConcessionaria index by number.
                sqlQuery = "Insert Into AeleCons Values("
                sqlQuery += "'" & CodCons & "', " & tenfn & ", " & tenfn & ", 'Estrela', '1', 'Carga Instalada(W)', 0, "
                sqlQuery += "0 , 0, 0, "
                sqlQuery += " 0, 0, 0, 0, 0, 0 , "
                sqlQuery += " 0, 0, '0', '0', 0, 0, '0', '0'"
                sqlQuery += ")"

                With cmdConcessionaria
                    .CommandText = sqlQuery
                    .ExecuteNonQuery()
                End With

                ' Mirrors the inserted range in TabAeleCons so the grid can show it without
                ' reading the database again.
                Dim DrCons As DataRow
                DrCons = TabAeleCons.NewRow()
                DrCons("CodCons") = CodCons
                DrCons("CONSTENFN") = tenfn
                DrCons("CONSTENFF") = tenfn
                DrCons("CONSSET") = "Estrela"
                DrCons("CONSESQTIP") = "1"
                DrCons("CONSDECI") = "Carga Instalada(W)" : DrCons("CONSPOTDE") = "0"
                DrCons("CONSPOTATE") = "0" : DrCons("CONSDIS") = "0" : DrCons("CONSNDIS") = "0"
                DrCons("CONSFUS") = "0" : DrCons("CONSNFUS") = "0" : DrCons("CONSCHAVE") = "0"
                DrCons("CONSNCHAVE") = "0" : DrCons("CONSFAS") = "0" : DrCons("CONSNFAS") = "0"
                DrCons("CONSNEU") = "0" : DrCons("CONSNNEU") = "0" : DrCons("CONSELEP") = "0"
                DrCons("CONSELEA") = "0" : DrCons("CONSTER") = "0" : DrCons("CONSNTER") = "0"
                DrCons("CONSELTP") = "0" : DrCons("CONSELTA") = "0"
                TabAeleCons.Rows.Add(DrCons)

                ' Setting the code switches the label to editing, and selecting the new code in
                ' the list loads its data.
                txtCodCons.Text = CodCons
                lstCONCES.SelectedValue = CodCons
                lstCONCES.Text = txtCONCES.Text
                Return False
            End If
            Return (True)
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao salvar os dados da concessionária e potências - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria011", False, "", "suportetecnico@fornecedor.example", False)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Saves the current check box combination as the CebProc letter of the selected utility, in
    ''' the cache and in the database. Select(...)(0) needs the code to be in tabAeleCEBr; a missing
    ''' code throws and is logged.
    ''' </summary>
    Private Sub VerificaTensaoSistema()
        Dim str As String, cmd As OleDb.OleDbCommand, DR As DataRow, RET As Integer
        Try
            If Not IsNumeric(lstCONCES.SelectedValue) Then Exit Sub
            str = "N"
            If tabAeleCEBr.Rows.Count > 0 Then
                DR = tabAeleCEBr.Select("CodCons = '" & lstCONCES.SelectedValue.ToString & "'")(0)
                ' The second call stores the same letter in the cached row; each call also enables
                ' or disables chkTensao and chkSistema.
                str = BuscaModoProcura()
                DR.BeginEdit()
                DR("CEBPROC") = BuscaModoProcura()
                DR.EndEdit()
                cmd = New OleDb.OleDbCommand
                With cmd
                    .CommandText = "Update AeleCeBr Set CebProc = '" & str & "' Where CodCons = '" & lstCONCES.SelectedValue.ToString & "'"
                    .Connection = Conn
                    .CommandType = CommandType.Text
                    RET = .ExecuteNonQuery()
                End With
                cmd = Nothing
                DR = Nothing
            End If
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao verificar a tensão do sistema - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria002", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the three boxes to one letter: chkCorrente checked gives "I" whatever the others hold
    ''' and disables them; otherwise both others give "A", only chkTensao gives "T", only chkSistema
    ''' gives "S", and neither gives "N". Enabling both boxes first lets unchecking chkCorrente
    ''' release them. An error yields "A".
    ''' </summary>
    Private Function BuscaModoProcura() As String
        Dim str As String
        Try
            str = "N"
            chkTensao.Enabled = True
            chkSistema.Enabled = True
            If chkCorrente.Checked = True Then
                str = "I"
                chkTensao.Enabled = False
                chkSistema.Enabled = False
            Else
                If chkTensao.Checked = True And chkSistema.Checked = True Then
                    str = "A"
                Else
                    If chkTensao.Checked = True And chkSistema.Checked = False Then
                        str = "T"
                    Else
                        If chkTensao.Checked = False And chkSistema.Checked = True Then
                            str = "S"
                        Else
                            If chkTensao.Checked = False And chkSistema.Checked = False Then
                                str = "N"
                            End If
                        End If
                    End If
                End If
            End If
            Return str
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao buscar o modo de procura da tensão - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria001", False, "", "suportetecnico@fornecedor.example", False)
            Return "A"
        End Try
    End Function

    ''' <summary>
    ''' Checks tensions only for the letters "A" and "T", that is when chkTensao is checked and
    ''' chkCorrente is not. It scans every cached range of every utility, and the first with a zero
    ''' phase-neutral or phase-phase tension stops with a message.
    ''' </summary>
    Private Function VerificaDados() As String
        Dim msg, tit, VerTipoProc As String
        Dim DR As DataRow
        Try
            VerTipoProc = BuscaModoProcura()
            tit = ""
            If TabAeleCons.Rows.Count > 0 Then
                For Each DR In TabAeleCons.Rows
                    If VerTipoProc = "A" Or VerTipoProc = "T" Then
                        If DR("CONSTENFN").ToString = 0 Then 'ver os campos com dados nulos
                            tit = "Tensão inválida"
                            msg = "Por favor, digite o valor da tensão Fase-Neutro!"
                            MsgBox(msg, vbOKOnly, tit)
                            tdgConces.Focus()
                            Return False
                        End If
                        If DR("CONSTENFF") = 0 Then 'ver os campos com dados nulos
                            tit = "Tensão inválida"
                            msg = "Por favor, digite o valor da tensão Fase-Fase!"
                            MsgBox(msg, vbOKOnly, tit)
                            tdgConces.Focus()
                            Return False
                        End If
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição na verificação dos dados relacionados a concessionária - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria003", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the current row's bounds first, so a non-numeric bound throws and returns False. With
    ''' chkCorrente unchecked the result is the overlap check of VerificaIntervalos.
    ''' </summary>
    Private Function VerificaIns() As Boolean
        Dim Ds As New DataTable
        Dim CodCons As String
        Dim Retorno As Boolean = True
        Dim strClausulaDRV As String = ""

        Dim StrClausula As String = ""
        Try
            Dim CONSPOTDE As Double = 0
            Dim CONSPOTATE As Double = 0

            CONSPOTDE = tdgConces.CurrentRow.Cells("CONSPOTDE").Value
            CONSPOTATE = tdgConces.CurrentRow.Cells("CONSPOTATE").Value

            If Not IsNumeric(lstCONCES.SelectedValue) Then Return False

            If chkCorrente.Checked = 0 Then
                Retorno = VerificaIntervalos(CONSPOTDE, CONSPOTATE)
            Else
                CodCons = lstCONCES.SelectedValue

                If IsNumeric(tdgConces.CurrentRow.Cells("CONSDIS").Value) Then strClausulaDRV = " AND CONSDIS = " & tdgConces.CurrentRow.Cells("CONSDIS").Value
                If IsNumeric(tdgConces.CurrentRow.Cells("CONSFAS").Value) Then
                    If strClausulaDRV = "" Then
                        strClausulaDRV = "CONSFAS = " & tdgConces.CurrentRow.Cells("CONSFAS").Value
                    Else
                        strClausulaDRV &= " AND CONSFAS = " & tdgConces.CurrentRow.Cells("CONSFAS").Value
                    End If
                End If

                If Not strClausulaDRV = "" Then
                    Ds = TabAeleCons.Clone
                    If Ds.Select("CODCONS = '" & CodCons & "'" & strClausulaDRV).Length > 1 Then
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks for a cached range of the same utility that overlaps the given bounds, after narrowing
    ''' candidates with a row filter on demand type, utility code and, when numeric, phase type.
    ''' Both bounds 0 mean a fresh row and pass at once.
    ''' </summary>
    Private Function VerificaIntervalos(ByVal iDe As Double, ByVal iAte As Double) As Boolean
        Dim PotDe As Double = 0
        Dim PotAte As Double = 0
        Dim DeciVal As String = ""
        Dim ds As New DataTable
        Dim strClausula As String = ""
        If iDe = 0 And iAte = 0 Then Return True

        Try
            Dim rowFilter As String = ""
            Dim TenFN As Integer = -1
            Dim TenFF As Integer = -1
            Dim EsqTip As Integer

            ' The filter values come from the current grid row, so the result depends on that row
            ' being the one under validation.
            DeciVal = tdgConces.CurrentRow.Cells("CONSDECI").Value
            strClausula = "CONSDECI = '" & DeciVal & "' And CodCons = '" & lstCONCES.SelectedValue & "'"

            If chkSistema.Checked = 1 Then
                If tdgConces.CurrentRow.Cells("CONSSET").Value.ToString = "" Then
                    If Not strClausula = "" Then strClausula &= " And "
                    rowFilter = tdgConces.CurrentRow.Cells("CONSSET").Value
                    strClausula += "CONSSET = '" & tdgConces.CurrentRow.Cells("CONSSET").Value & "'"
                End If
            End If

            If chkTensao.Checked = 1 Then
                If IsNumeric(tdgConces.CurrentRow.Cells("CONSTENFN").Value) Then TenFN = tdgConces.CurrentRow.Cells("CONSTENFN").Value
                If IsNumeric(tdgConces.CurrentRow.Cells("CONSTENFF").Value) Then TenFF = tdgConces.CurrentRow.Cells("CONSTENFF").Value
                If Not strClausula = "" Then strClausula &= " And "
                strClausula += "CONSTENFN = " & tdgConces.CurrentRow.Cells("CONSTENFN").Value & " And " & "CONSTENFF = " & tdgConces.CurrentRow.Cells("CONSTENFF").Value
            End If

            If IsNumeric(tdgConces.CurrentRow.Cells("CONSPOTDE").Value) Then PotDe = tdgConces.CurrentRow.Cells("CONSPOTDE").Value
            If IsNumeric(tdgConces.CurrentRow.Cells("CONSPOTATE").Value) Then PotAte = tdgConces.CurrentRow.Cells("CONSPOTATE").Value
            If IsNumeric(tdgConces.CurrentRow.Cells("CONSESQTIP").Value) Then
                EsqTip = tdgConces.CurrentRow.Cells("CONSESQTIP").Value
                ' CONSESQTIP is compared as a quoted string, matching the text '1' written for new
                ' utilities.
                strClausula = strClausula & " And CONSESQTIP = '" & EsqTip & "'"
            End If

            ' Filtering a DataView over the whole cache and copying it with ToTable leaves
            ' TabAeleCons itself untouched.
            Dim DrV As DataView = New DataView(TabAeleCons)
            DrV.RowFilter = strClausula
            ds = DrV.ToTable
            If ds.Rows.Count > 0 Then
                Dim DR As DataRow
                For Each DR In ds.Rows
                    ' A stored range is disjoint when the new one ends before it starts, or starts
                    ' at or after its end. For a stored range of 0 to 5000, a new range of 5000 to
                    ' 8000 is disjoint (5000 >= 5000 and 8000 > 5000), while 3000 to 4000 is not.
                    ' The row being edited holds the row's own range and is passed over.
                    If (iDe <= DR("CONSPOTDE") And iAte < DR("CONSPOTDE")) Or (iDe >= DR("CONSPOTATE") And iAte > DR("CONSPOTATE")) Then

                    Else
                        If DR("CONSPOTDE") = PotDe And DR("CONSPOTATE") = PotAte Then
                            Continue For
                        End If
                        MsgBox("Intervalo de potência inválido ! Intervalo informado já se encontra cadastrado", MsgBoxStyle.Information, "Intervalo inválido")
                        Return False
                    End If
                Next
            End If


            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao consultar os intervalos existentes da concessionária - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria004", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Variant of the overlap check: it filters only on demand type, phase type and code, then
    ''' skips non-matching rows inside the loop. Its disjoint test treats touching ranges as
    ''' separate on both sides, so for a stored 1000 to 2000 both 500 to 1000 and 2000 to 3000 pass.
    ''' </summary>
    Private Function VerificaIntervalos_Old(ByVal iDe As Double, ByVal iAte As Double) As Boolean
        Dim ds As New DataTable
        Dim DeciVal As String = ""
        If iDe = 0 And iAte = 0 Then Return True

        Try
            Dim rowFilter As String = ""
            Dim TenFN As Integer = -1
            Dim TenFF As Integer = -1
            Dim EsqTip As Integer
            If chkSistema.Checked = 1 Then
                If tdgConces.CurrentRow.Cells("CONSSET").Value.ToString = "" Then
                    rowFilter = tdgConces.CurrentRow.Cells("CONSSET").Value
                End If
            End If

            If chkTensao.Checked = 1 Then
                If IsNumeric(tdgConces.CurrentRow.Cells("CONSTENFN").Value) Then TenFN = tdgConces.CurrentRow.Cells("CONSTENFN").Value
                If IsNumeric(tdgConces.CurrentRow.Cells("CONSTENFF").Value) Then TenFF = tdgConces.CurrentRow.Cells("CONSTENFF").Value
            End If

            If IsNumeric(tdgConces.CurrentRow.Cells("CONSESQTIP").Value) Then EsqTip = tdgConces.CurrentRow.Cells("CONSESQTIP").Value
            DeciVal = tdgConces.CurrentRow.Cells("CONSDECI").Value
            Dim drV As DataView = New DataView(TabAeleCons)
            drV.RowFilter = "ConsDeci = '" & DeciVal & "' And ConsEsqTip = '" & EsqTip & "' And CodCons = '" & lstCONCES.SelectedValue & "'"
            ds = drV.ToTable
            If ds.Rows.Count > 0 Then
                Dim dc As DataRow
                For Each dc In ds.Rows
                    If Not rowFilter = "" And Not rowFilter = dc("CONSSET").ToString Then Continue For
                    ' "0" + text joins strings, so 220 becomes "0220", which compares numerically
                    ' equal to a TenFN of 220.
                    If Not TenFN = -1 And Not TenFN = "0" + dc("CONSTENFN").ToString Then Continue For
                    If Not TenFF = -1 And Not TenFF = "0" + dc("CONSTENFF").ToString Then Continue For
                    If (iDe <= dc("CONSPOTDE") And iAte <= dc("CONSPOTDE")) Or (iDe >= dc("CONSPOTATE") And iAte >= dc("CONSPOTATE")) Then
                    Else
                        MsgBox("Intervalo de potência inválido ! Intervalo informado já se encontra cadastrado", MsgBoxStyle.Information, "Intervalo inválido")
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao consultar os intervalos existentes da concessionária - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria004", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Binds lstCONCES and cbdConcesUtil to tabAeleCEBr, showing CEBDESC with CODCONS as the value.
    ''' An empty list (the last utility deleted) selects none, so the delete goes on to clear the form.
    ''' </summary>
    Function FillConcessionaria()
        Dim Lib_ As New LibraryComponent
        Dim dv As New DataView(tabAeleCEBr)
        With Lib_
            .FillListBox(lstCONCES, tabAeleCEBr, "CEBDESC", "CODCONS", False)
            .FillCombo(cbdConcesUtil, tabAeleCEBr, "CEBDESC", "CODCONS", False, True)
        End With
        Lib_ = Nothing

        ' A non-empty default wins over the first entry; changing the selection raises
        ' lstCONCES_SelectedValueChanged, which loads the utility's data.
        If Not codCons_Default = "" Then
            lstCONCES.SelectedValue = codCons_Default
        ElseIf lstCONCES.Items.Count > 0 Then
            lstCONCES.SelectedIndex = 0
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Binds a sorted copy of the selected utility's ranges, ordered by phase type, demand type,
    ''' system and start, so grid edits change only that copy until SetDataConcessionaria writes it.
    ''' Returns False with the grid cleared when no numeric code is selected.
    ''' </summary>
    Function FillDataConcessionaria()
        Try
            tdgConces.DataSource = Nothing
            If Not IsNumeric(lstCONCES.SelectedValue) Then Return (False)

            Dim Ds As New DataTable
            Dim dvConces As New DataView(TabAeleCons)

            dvConces.RowFilter = "CodCons = '" & lstCONCES.SelectedValue & "'"
            dvConces.Sort = "ConsEsqTip Asc, ConsDeci Asc, ConsSet Asc, ConsPotDe Asc"
            Ds = dvConces.ToTable

            With tdgConces
                ' Mono's grid throws when it is re-bound while its columns size to their cells.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                .DataSource = Ds
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

                ' Columns are addressed by position in AeleCons's column order, with headers taken
                ' from settings; column 0 holds the code and stays hidden, as do columns 22 and
                ' 23.
                .Columns.Item(0).HeaderText = My.Settings.NameCol_CODCONS
                .Columns.Item(0).Visible = False
                .Columns.Item(1).HeaderText = My.Settings.NameCol_CONSTENFN
                .Columns.Item(2).HeaderText = My.Settings.NameCol_CONSTENFF
                If chkTensao.Checked Then
                    .Columns.Item(1).Visible = True
                    .Columns.Item(2).Visible = True
                Else
                    .Columns.Item(1).Visible = False
                    .Columns.Item(2).Visible = False
                End If
                ' Columns 3 and 5 are read-only because their values are picked through cmbSistema
                ' and cmbDeci.
                .Columns.Item(3).HeaderText = My.Settings.NameCol_CONSSET
                .Columns.Item(3).ReadOnly = True
                If chkSistema.Checked Then
                    .Columns.Item(3).Visible = True
                Else
                    .Columns.Item(3).Visible = False
                End If
                ' chkCorrente is applied last so it overrides the tension and system settings
                ' above; unchecked, it only restores column 5.
                If chkCorrente.Checked Then
                    .Columns.Item(1).Visible = False
                    .Columns.Item(2).Visible = False
                    .Columns.Item(3).Visible = False
                    .Columns.Item(5).Visible = False
                Else
                    .Columns.Item(5).Visible = True
                End If
                .Columns.Item(4).HeaderText = My.Settings.NameCol_CONSESQTIP
                .Columns.Item(5).HeaderText = My.Settings.NameCol_CONSDECI
                .Columns.Item(5).ReadOnly = True
                .Columns.Item(6).HeaderText = My.Settings.NameCol_CONSPOTDE
                .Columns.Item(7).HeaderText = My.Settings.NameCol_CONSPOTATE
                .Columns.Item(8).HeaderText = My.Settings.NameCol_CONSDIS
                .Columns.Item(9).HeaderText = My.Settings.NameCol_CONSNDIS
                .Columns.Item(10).HeaderText = My.Settings.NameCol_CONSFUS
                .Columns.Item(11).HeaderText = My.Settings.NameCol_CONSNFUS
                .Columns.Item(12).HeaderText = My.Settings.NameCol_CONSCHAVE
                .Columns.Item(13).HeaderText = My.Settings.NameCol_CONSNCHAVE
                .Columns.Item(14).HeaderText = My.Settings.NameCol_CONSFAS
                .Columns.Item(15).HeaderText = My.Settings.NameCol_CONSNFAS
                .Columns.Item(16).HeaderText = My.Settings.NameCol_CONSNEU
                .Columns.Item(17).HeaderText = My.Settings.NameCol_CONSNNEU
                .Columns.Item(18).HeaderText = My.Settings.NameCol_CONSELEP
                .Columns.Item(19).HeaderText = My.Settings.NameCol_CONSELEA
                .Columns.Item(20).HeaderText = My.Settings.NameCol_CONSTER
                .Columns.Item(21).HeaderText = My.Settings.NameCol_CONSNTER
                .Columns.Item(22).HeaderText = ""
                .Columns.Item(22).Visible = False
                .Columns.Item(23).HeaderText = ""
                .Columns.Item(23).Visible = False
            End With
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao carregar os dados detalhados da concessionária - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria006", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets the edit state and text boxes, then, for a numeric selection, copies code and name
    ''' into the text boxes and binds the grid. AdicionarLinha stays False until the grid is bound.
    ''' </summary>
    Function CarregaDadosConcessionaria()
        tdgConces.DataSource = Nothing
        AdicionarLinha = False
        ' Clearing the code raises txtCodCons_TextChanged, which unbinds the grid; setting it
        ' again below shows the editing message.
        txtCodCons.Text = ""
        txtCONCES.Text = ""
        If Not IsNumeric(lstCONCES.SelectedValue) Then
            Return False
        Else
            txtCodCons.Text = lstCONCES.SelectedValue
            txtCONCES.Text = lstCONCES.Text
            FillDataConcessionaria()
            AdicionarLinha = True
            Return True
        End If
    End Function

    ''' <summary>
    ''' Always passes; SetDataNewFaixa calls it before adding a row.
    ''' </summary>
    Function ValidateFields() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Removes the ranges before the utility row, then drops the utility from the cache and refills
    ''' the list. The code must be numeric, so an empty code is stopped by the first check with a
    ''' warning.
    ''' </summary>
    Private Sub DeleteConcessionaria()
        Try
            If Not IsNumeric(txtCodCons.Text) Then
                MsgBox("Informe uma concessionária a ser excluida primeiro!" & vbCr & "Atenção: Ao excluir dados de concessionários, informações sobre demanda e outros cálculos serão afetados...", MsgBoxStyle.Critical, "Cuidado - Exclusão")
                Exit Sub
            End If
            If txtCodCons.Text = "" Then Exit Sub
            If MsgBox("Deseja realmente excluir as informações da concessionária " & txtCONCES.Text & "?" & vbCr & "Atenção: Cuidado, ao excluir as informações relacionadas a concessionária, dados de demanda e outros cálculos poderão ser afetados!", MsgBoxStyle.YesNo, "Exclusão de concessionária") = MsgBoxResult.No Then Exit Sub

            Dim cmd As New OleDbCommand
            Dim ret As Integer = 0

            With cmd
                .Connection = Conn
                .CommandType = CommandType.Text
                .CommandText = "Delete * From AeleCons Where CodCons = '" & txtCodCons.Text & "'"
                ret = .ExecuteNonQuery()

                .CommandText = "Delete * From AeleCebr Where CodCons = '" & txtCodCons.Text & "'"
                ret = .ExecuteNonQuery()
            End With

            Dim DR As DataRow
            ' Select(...)(0) expects the code in the cache; if it is absent the index throws and
            ' the error is logged after the database rows are already gone.
            DR = tabAeleCEBr.Select("CodCons = '" & txtCodCons.Text & "'")(0)
            tabAeleCEBr.Rows.Remove(DR)
            FillConcessionaria()

            txtCodCons.Text = "" : txtCONCES.Text = ""
            cmd = Nothing
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição na exclusão da concessionária - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria0010", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Needs the grid bound to a DataTable; with no utility loaded the DataSource is Nothing and
    ''' the add fails into the logged error.
    ''' </summary>
    Function SetDataNewFaixa()
        Try
            If Not ValidateFields() Then
                Return (False)
            End If

            ' The grid is bound to the utility's table, so the row goes there, under the utility's code.
            CType(tdgConces.DataSource, DataTable).Rows.Add(lstCONCES.SelectedValue)
            Return (True)
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição na geração do novo registro da faixa de dados - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmConcessionaria008", False, "", "suportetecnico@fornecedor.example", False)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the selected utility: updates or inserts its AeleCebr row, parks its stored
    ''' AeleCons rows under code TMP, inserts one row per grid row, then reloads both caches. The
    ''' Catch returns the parked rows and the Finally deletes whatever is still under TMP, so on
    ''' success the old rows are dropped and on failure they come back. The grid is the full set of
    ''' ranges, so a range missing from it is gone after a save.
    ''' </summary>
    Function SetDataConcessionaria() As Boolean
        Dim cmd As New OleDb.OleDbCommand

        Dim sqlInsert As String = "Insert Into AeleCons Values("
        Dim index As Integer = 1
        ' Read before the Try, so a missing selection throws out of the method instead of being
        ' logged; this code names the database rows to park and to restore.
        Dim OldCodCons As String = lstCONCES.SelectedValue.ToString
        Dim EditCodCons As String = ""
        Dim ArrDr() As DataRow = {}


        Try
            Dim CodCons As String
            Dim sqlInsertAeleCebr As String
            Dim sqlUpdateAeleCebr As String
            Dim DRConcessionaria As DataRow
            Dim DVConcessionaria As DataView
            Dim isInsertDrConces As Boolean
            Dim NewCodCons As String = ""
            CodCons = txtCodCons.Text
            Dim CodDesc As String = txtCONCES.Text.Replace(",", ".").Replace("'", "´")

            isInsertDrConces = False
            DVConcessionaria = New DataView(tabAeleCEBr)


            DVConcessionaria.Sort = "CodCons Desc"

            If DVConcessionaria.ToTable.Rows.Count > 0 Then

                DRConcessionaria = DVConcessionaria.ToTable().Rows(0)
                NewCodCons = DRConcessionaria("CodCons")
                NewCodCons = CompleteZero(3, Integer.Parse(NewCodCons.Length) + 1)

            End If
            If txtCodCons.Text = "" Then
                CodCons = NewCodCons
                isInsertDrConces = True
            End If

            sqlUpdateAeleCebr = "Update AeleCebr Set CebDesc = ? Where CodCons = '" & CodCons & "'"
            sqlInsertAeleCebr = "Insert Into AeleCebr Values ('" & CodCons & "', '" & CodDesc & "', 'N')"

            'Gravando os dados do AeleCebr
            With cmd
                .CommandType = CommandType.Text
                .Connection = Conn
                If isInsertDrConces Then
                    .CommandText = sqlInsertAeleCebr
                Else
                    .CommandText = sqlUpdateAeleCebr
                    .Parameters.AddWithValue("CebDesc", txtCONCES.Text)
                End If
                Dim ret As Integer = .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            'atualizando os dados de AeleCons

            Dim CONSTENFN As Double = 0
            Dim CONSTENFF As Double = 0
            Dim CONSSET As String = cmbSistema.Text
            Dim CONSESQTIP As String = ""
            Dim CONSDECI As String = ""
            Dim CONSPOTDE As Double = 0
            Dim CONSPOTATE As Double = 0
            Dim CONSDIS As Integer = 0
            Dim CONSNDIS As Integer = 0
            Dim CONSFUS As Integer = 0
            Dim CONSNFUS As Integer = 0
            Dim CONSCHAVE As Integer = 0
            Dim CONSNCHAVE As Integer = 0
            Dim CONSFAS As Double = 0
            Dim CONSNFAS As Integer = 0
            Dim CONSNEU As Double = 0
            Dim CONSNNEU As Integer = 0
            Dim CONSELEP As String = ""
            Dim CONSELEA As String = ""
            Dim CONSTER As Integer = 0
            Dim CONSNTER As Integer = 0
            Dim CONSELTP As String = ""
            Dim CONSELTA As String = ""

            With cmd
                Dim reg As Integer = 0
                .Connection = Conn
                .CommandType = CommandType.Text
                ' The TMP utility row is inserted only when the cache has none, giving the parked
                ' AeleCons rows an AeleCebr row with the same code.
                If Not tabAeleCEBr.Select("CodCons = 'TMP'").Length > 0 Then 'Deve-se garantir que este registro não existe de fato... e que ficará a memória eternamente...
                    .CommandText = "Insert Into AeleCebr Values ('TMP','TEMPORARIO','N')"
                    reg = .ExecuteNonQuery()
                End If
                ' Parks every stored range of the old code; nothing remains under OldCodCons until
                ' the loop below inserts the grid rows.
                .CommandText = "Update AeleCons Set CodCons = 'TMP' Where CodCons = '" & OldCodCons & "'"
                reg = .ExecuteNonQuery()

            End With
            ' The cached rows are renamed too, so the cache matches the database while the inserts
            ' run; the grid is bound to a separate copy and still shows the real code.
            ArrDr = TabAeleCons.Select("CodCons = '" & txtCodCons.Text & "'")

            'Alterando o codcons no dataset para gravar o novo código das potencias relacionadas...
            Dim ix As Integer = 0
            While ix < ArrDr.Length
                Dim DtRow As DataRow = ArrDr(ix)
                DtRow.BeginEdit()
                ' EditCodCons keeps the original code of these rows, and ArrDr the rows, for the
                ' Finally block.
                If EditCodCons = "" Then EditCodCons = DtRow("CodCons").ToString

                DtRow("CodCons") = "TMP"
                DtRow.EndEdit()
                ix += 1
            End While

            Dim td As DataGridView
            td = tdgConces
            td.Refresh()
            td.RefreshEdit()
            Dim ctt As Integer = 0
            Dim DRFound As Integer = td.Rows.GetRowCount(DataGridViewElementStates.Visible)
            While ctt <= DRFound
                ' The loop stops at the first row whose code cell is Nothing, such as a new row
                ' not yet filled.
                If td.Rows(ctt).Cells(0).Value Is Nothing Then
                    Exit While
                Else
                    If Not td.Rows(ctt).Visible Then
                        ctt += 1
                        Continue While
                    End If
                    ' Each row is written under the code in its own hidden column 0; rows added by
                    ' SetDataNewFaixa or DefaultValuesNeeded carry the selected code.
                    CodCons = td.Rows(ctt).Cells(0).Value.ToString ''Index da coluna código da concessionária
                    If CodCons.ToString.Trim = "" Then
                        ctt += 1
                        Continue While
                    End If
                    ' Numbers are parsed with a leading "0" so an empty cell gives 0: "" becomes
                    ' "0", and "220" becomes "0220", which is 220. A value starting with a minus
                    ' sign, such as "-5", becomes "0-5" and throws into the Catch.
                    CONSTENFN = Double.Parse("0" & td.Rows(ctt).Cells(1).Value.ToString) ''Posicao do valor da tensão
                    CONSTENFF = Double.Parse("0" & td.Rows(ctt).Cells(2).Value.ToString) ''Posicao do valor da tensão
                    CONSSET = td.Rows(ctt).Cells(3).Value.ToString '' Posição do valor do sistema
                    CONSESQTIP = td.Rows(ctt).Cells(4).Value.ToString
                    CONSDECI = td.Rows(ctt).Cells(5).Value.ToString ''Postição do valor da demanda
                    CONSPOTDE = Double.Parse("0" & td.Rows(ctt).Cells("CONSPOTDE").Value.ToString)
                    CONSPOTATE = Double.Parse("0" & td.Rows(ctt).Cells("CONSPOTATE").Value.ToString)
                    ' Commas become dots and parsing uses the invariant culture, so "12,5" reads
                    ' as 12.5. These fields are Integer, so the parsed Double is rounded to the
                    ' nearest whole number with halves to even: 12.5 stores 12 and 13.5 stores 14.
                    CONSDIS = Double.Parse("0" & td.Rows(ctt).Cells(8).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSNDIS = Double.Parse("0" & td.Rows(ctt).Cells(9).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSFUS = Double.Parse("0" & td.Rows(ctt).Cells(10).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSNFUS = Double.Parse("0" & td.Rows(ctt).Cells(11).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSCHAVE = Double.Parse("0" & td.Rows(ctt).Cells(12).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSNCHAVE = Double.Parse("0" & td.Rows(ctt).Cells(13).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSFAS = Double.Parse("0" & td.Rows(ctt).Cells(14).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSNFAS = Double.Parse("0" & td.Rows(ctt).Cells(15).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSNEU = Double.Parse("0" & td.Rows(ctt).Cells(16).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSNNEU = Double.Parse("0" & td.Rows(ctt).Cells(17).Value.ToString.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
                    CONSELEP = td.Rows(ctt).Cells(18).Value.ToString
                    CONSELEA = td.Rows(ctt).Cells(19).Value.ToString
                    CONSTER = Double.Parse("0" & td.Rows(ctt).Cells(20).Value.ToString)
                    CONSNTER = Double.Parse("0" & td.Rows(ctt).Cells(21).Value.ToString)
                    CONSELTP = ""
                    CONSELTA = ""

                    sqlInsert = "Insert Into AeleCons Values("
                    ' Text fields go through ? parameters; numbers are written in with commas
                    ' swapped for dots, since a comma decimal separator would split one value into
                    ' two SQL arguments.
                    sqlInsert &= "?, " & CONSTENFN.ToString.Replace(",", ".") & ", " & CONSTENFF.ToString.Replace(",", ".") & ", ?, ?, ?, " & CONSPOTDE.ToString.Replace(",", ".") & ", "
                    sqlInsert &= CONSPOTATE.ToString.Replace(",", ".") & ", " & CONSDIS & ", " & CONSNDIS & ", "
                    sqlInsert &= " " & CONSFUS & ", " & CONSNFUS & ", " & CONSCHAVE & ", " & CONSNCHAVE & ", " & CONSFAS.ToString.Replace(",", ".") & ", " & CONSNFAS & ", "
                    sqlInsert &= " " & CONSNEU.ToString.Replace(",", ".") & ", " & CONSNNEU & ", ?, ?, " & CONSTER & ", " & CONSNTER & ", '" & CONSELTP & "', '" & CONSELTA & "'"
                    sqlInsert &= ")"

                    With cmd
                        .CommandText = sqlInsert
                        .Parameters.Clear()
                        ' OleDb matches parameters by position, so these six are added in the
                        ' order their ? marks appear: code, system, phase type, demand type, then
                        ' the two text fields.
                        .Parameters.AddWithValue("CodCons", CodCons)
                        .Parameters.AddWithValue("CONSSET", CONSSET)
                        .Parameters.AddWithValue("CONSESQTIP", CONSESQTIP)
                        .Parameters.AddWithValue("CONSDECI", CONSDECI)
                        .Parameters.AddWithValue("CONSELEP", CONSELEP)
                        .Parameters.AddWithValue("CONSELEA", CONSELEA)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    ' index starts at 1 and grows with each insert, so on a failure the error
                    ' message shows the position of the failing row among those written, counting
                    ' from 1.
                    index += 1
                End If
                ctt += 1
            End While

            td = Nothing

            MsgBox("As informações relacionadas a concessionária " & txtCONCES.Text & " foram atualizadas com sucesso. Verifique sempre se a norma de sua concessionária está atualizada, pois as informações irão influenciar nos cálculos e informações dos relatórios...", MsgBoxStyle.Information, "Confirmação de atualização")

            ' Refilling both caches from the database brings in the rewritten ranges and replaces
            ' the cache tables with new objects.
            Dim daAeleCEBr As New OleDb.OleDbDataAdapter("Select * From AeleCebr Order By CebDesc Asc", Conn)
            tabAeleCEBr = Nothing
            tabAeleCEBr = New DataTable
            daAeleCEBr.Fill(tabAeleCEBr)

            TabAeleCons = Nothing
            TabAeleCons = New DataTable
            daAeleCEBr = Nothing
            daAeleCEBr = New OleDb.OleDbDataAdapter("Select * From AeleCons", Conn)
            daAeleCEBr.Fill(TabAeleCons)

            cmd = Nothing
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição de gravação de dados da concessionária (Id: " & index.ToString & ")- " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suportetecnico@fornecedor.example", False)
            ' Rollback: first deletes the rows already inserted under the old code, then returns
            ' the parked rows to it; a failure here is logged on its own.
            Try
                If cmd Is Nothing Then cmd = New OleDb.OleDbCommand

                With cmd
                    .Parameters.Clear()
                    .Connection = Conn
                    .CommandType = CommandType.Text
                    .CommandText = "Delete * From AeleCons Where CodCons = '" & OldCodCons & "'"
                    .ExecuteNonQuery()

                    .CommandText = "Update AeleCons Set CodCons = '" & OldCodCons & "' Where CodCons = 'TMP'"
                    .ExecuteNonQuery()
                End With
            Catch exL As Exception
                LibError.CreateErrorGalravan(ex, "Restrição ao atualizar o RollBack das operações de concessionários - Dados gerais - " & exL.Message.ToString(), False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "SetDataConcessionaria_Rollback", False, "", "suportetecnico@fornecedor.example", False)
            End Try
            Return False
        Finally
            ' Runs after both outcomes and deletes what is still parked under TMP in AeleCons,
            ' then the TMP utility row. After a rollback the parked rows have already gone back,
            ' so only the TMP utility row is left to delete.
            Try
                If cmd Is Nothing Then cmd = New OleDb.OleDbCommand

                With cmd
                    .Parameters.Clear()
                    .Connection = Conn
                    .CommandType = CommandType.Text

                    .CommandText = "Delete * From AeleCons Where CodCons = 'TMP'"
                    .ExecuteNonQuery()

                    .CommandText = "Delete * From AeleCebr Where CodCons = 'TMP'"
                    .ExecuteNonQuery()
                End With

                ' The rows renamed to TMP above get their code back. After a save the tables
                ' were read again, and these rows are no longer in them.
                Dim ix As Integer = 0
                While ix < ArrDr.Length
                    Dim DtRow As DataRow = ArrDr(ix)
                    DtRow.BeginEdit()
                    DtRow("CodCons") = EditCodCons
                    DtRow.EndEdit()
                    ix += 1
                End While
                ' Delete marks the cached TMP utility row as deleted, which hides it from later
                ' Select calls on the cache.
                If tabAeleCEBr.Select("CodCons = 'TMP'").Length > 0 Then
                    Dim Dr As DataRow = tabAeleCEBr.Select("CodCons = 'TMP'")(0)
                    Dr.Delete()
                End If
                ' Rebinding shows the reloaded ranges after a save, or the restored ones after a
                ' rollback.
                FillDataConcessionaria()
            Catch ex As Exception
                LibError.CreateErrorGalravan(Nothing, "Restrição ao editar os registros temporários - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "SetDataConcs", False, "", "suportetecnico@fornecedor.example", False)
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Stores the combo's utility under DIMENSIONAMENTO/CONCESSIONARIA in Projeto.cfg in the
    ''' install folder; a non-numeric or empty selection writes nothing, and the result is always
    ''' True.
    ''' </summary>
    Function SetConcessionaria_Default() As Boolean
        If IsNumeric(cbdConcesUtil.SelectedValue) Then
            Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", cbdConcesUtil.SelectedValue.ToString(), Diretorio & ProjetoCfg)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Removes the deleted grid row's match from TabAeleCons so overlap checks stop seeing it; the
    ''' database row goes only when the next save rewrites the utility. The row's values are joined
    ''' into a filter, and only the first matching cached row is removed, so one of two identical
    ''' ranges stays.
    ''' </summary>
    Private Sub tdgConces_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles tdgConces.UserDeletingRow

        If e.Row.Index > 0 Then
            Dim CodCons, CONSESQTIP, CONSDECI, CONSPOTDE, CONSPOTATE, CONSTENFN, CONSTENFF As String
            Dim CONSSET As String
            CodCons = tdgConces.CurrentRow.Cells("CODCONS").Value
            CONSTENFN = tdgConces.CurrentRow.Cells("CONSTENFN").Value
            CONSTENFF = tdgConces.CurrentRow.Cells("CONSTENFF").Value
            CONSSET = tdgConces.CurrentRow.Cells("CONSSET").Value
            CONSESQTIP = tdgConces.CurrentRow.Cells("CONSESQTIP").Value
            CONSDECI = tdgConces.CurrentRow.Cells("CONSDECI").Value
            CONSPOTDE = tdgConces.CurrentRow.Cells("CONSPOTDE").Value
            CONSPOTATE = tdgConces.CurrentRow.Cells("CONSPOTATE").Value
            Dim Sql As String = "CodCons = '" & CodCons & "' And CONSTENFN = " & CONSTENFN & " And CONSTENFF = " & CONSTENFF & " And CONSSET = '" & CONSSET & "' And CONSESQTIP = '" & CONSESQTIP & "' And CONSDECI = '" & CONSDECI & "' And CONSPOTDE = " & CONSPOTDE & " And CONSPOTATE = " & CONSPOTATE
            If TabAeleCons.Select(Sql).Length > 0 Then
                Dim dr As DataRow = TabAeleCons.Select(Sql)(0)
                TabAeleCons.Rows.Remove(dr)
            End If

        End If

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click

    End Sub

End Class
