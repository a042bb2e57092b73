' Loads one project's circuit records from the database, reshapes them into the shared RsQuadIn
' table, and writes the selected panel's circuits to a pipe-delimited .dat file. Loading reads the
' project id and connection, then GetData_EsquemaTrifilar fills RsQuadIn and the combos are built
' from it. Selecting a panel fills the DPS combo and the circuit and SOMA grids, and each grid
' refill or cell edit runs ValidateFieldsGrid. CreateTxtQuadIn reads back from the grids, not from
' RsQuadIn, so edits made in the grids are what reach the file. FaseSomaGeral is set during
' validation and later shapes the spare-breaker rows that CreateReservas adds and CreateTxtQuadIn
' appends to the file.
Imports System.Data.OleDb
Imports Galravan.Library.Db
Imports System.IO
Imports Galravan.Library.Component

''' <summary>
''' RsQuadIn, ConnApower, RetornoBoolean and the mVar_ variables are declared outside this class and
''' shared with it; this form reads and replaces them.
''' </summary>
Public Class frmEsquema

    ''' <summary>
    ''' Filled once during load with every row of AELEDPDPS; FillCboDPS runs its own filtered query
    ''' instead of reading this table.
    ''' </summary>
    Private RsAELEDPDPS As New DataTable
    ''' <summary>
    ''' Spare-breaker rows built by CreateReservas and bound to GridReserva. It is Nothing until
    ''' spares are generated and again after they are cleared.
    ''' </summary>
    Private RsReserva As DataTable
    ''' <summary>
    ''' Holds the SOMA rows of AeleCir for one panel at a time. FillCboDPS replaces it with a fresh
    ''' table whenever the selected panel has no SOMA row in it.
    ''' </summary>
    Private RsAeleCir As DataTable = Nothing
    ''' <summary>
    ''' Passed to the error logger as the class name when writing the file fails.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmEsquema"
    ''' <summary>
    ''' Phase letters of the selected panel's SOMA row, copied during validation. CreateReservas
    ''' takes spare-breaker phases from it and falls back to fixed phases while it is empty.
    ''' </summary>
    Private FaseSomaGeral As String = ""
    ''' <summary>
    ''' Read from IniApp.ini during load.
    ''' </summary>
    Private AutoQdcInfo As String
    Private Diretorio As String
    Private LibraryError As New LibraryError
    ''' <summary>
    ''' Project id read from the configuration file during load; every query in this form filters on
    ''' it.
    ''' </summary>
    Private IdAtual As Integer
    ''' <summary>
    ''' DPS value of the last SOMA row read by GetData_EsquemaTrifilar. FillCboDPS uses it when the
    ''' selected panel has no DPS of its own.
    ''' </summary>
    Private CirDpsCurrent As String = ""
    ''' <summary>
    ''' Conductor value of the last SOMA row read, reapplied to cboCondutor each time the panel
    ''' changes.
    ''' </summary>
    Private CirCond As String = ""
    Private CirInter As String = ""
    ''' <summary>
    ''' Set to False when CreateTxtQuadIn starts and to True only after its writer has closed
    ''' without an exception.
    ''' </summary>
    Private ArquivoGerado As Boolean = False
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        CallHelp()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        ' Rebuilds RsQuadIn from the grids and writes the file. It must run before Dispose because
        ' it reads the grid and combo controls.
        CreateTxtQuadIn()
        mVar_TitleReport = txtTitulo.Text

        Application.DoEvents()
        ' This reports whether CreateTxtQuadIn wrote the data file completely.
        RetornoBoolean = ArquivoGerado
        ' RetornoBoolean and the title are assigned before the form is disposed, because the
        ' controls that supply them are released here.
        Me.Dispose(True)

    End Sub

    Private Sub btnrReserva_Click(sender As Object, e As EventArgs) Handles btnrReserva.Click
        CreateReservas()


    End Sub

    Private Sub btnClearReserva_Click(sender As Object, e As EventArgs) Handles btnClearReserva.Click

        ' Nothing to clear when no spares have been generated, so the confirmation prompt is
        ' skipped.
        If RsReserva Is Nothing Then
            Exit Sub
        Else

            If MsgBox("Deseja limpar as informações dos disjuntores de reserva ?", vbInformation + vbYesNo, "Limpar dados") = vbNo Then
                Exit Sub
            Else
                ' With the table dropped and the grid unbound, GridReserva.RowCount becomes 0, so
                ' CreateTxtQuadIn writes no spare lines.
                RsReserva = Nothing
                GridReserva.DataSource = Nothing


            End If

        End If

    End Sub


    Private Sub frmEsquema_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Holds a short tag for the step in progress, so the error message in the catch block
        ' shows where loading stopped.
        Dim Cl As String = ""

        Try

            Dim objRegister As New LibraryRegister

            Cl = "IdT"
            ' The project id comes from the AppData section of the configuration file in the
            ' install folder.
            IdAtual = Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & FileDratevio)
            Cl = "Conn"
            ' The shared connection is opened only once and then reused by every query in this
            ' form.
            If ConnApower Is Nothing Then
                Dim objDBConn As New LibraryConnection
                With objDBConn
                    .TypeDb = "APOWER"
                    ConnApower = .Galravan_OpenConnectionDB()
                End With
                objDBConn = Nothing
            End If

            Cl = "RsQd"
            ' RsQuadIn starts as an empty table with the quadin layout, so GetData_EsquemaTrifilar
            ' can append rows to it.
            RsQuadIn = objRegister.CreateTable("quadin", 20)

            Cl = "GTET"
            ' Needs IdAtual, ConnApower and the empty RsQuadIn from the steps above. cboCondutor
            ' has not been filled yet, so each row's conductor column gets whatever text the combo
            ' holds at this point.
            GetData_EsquemaTrifilar()
            Cl = "Dps"
            FillRs_AELEDPDPS()
            Cl = "CbQdc"
            ' Must follow GetData_EsquemaTrifilar because the panel list is taken from the rows in
            ' RsQuadIn.
            FillCboQdc()
            Cl = "CbDisj"
            FillCboDisjuntor()
            Cl = "Dir"
            Diretorio = GetAppInstall()
            ' Setting SelectedIndex raises SelectedValueChanged, which fills the DPS combo and
            ' both grids for the first panel.
            If cboQdc.Items.Count > 0 Then
                cboQdc.SelectedIndex = 0
            End If

            ' Runs after the selection handler has applied CirCond, so a non-empty CirInter
            ' becomes the final conductor choice.
            If CirInter <> "" Then
                cboCondutor.SelectedValue = CirInter
            End If


            Cl = "TitS"
            ' The panel name is appended after " - ". cboQdc_SelectedValueChanged splits on '-' to
            ' swap that suffix when the panel changes.
            Dim Tit As String = Galravan_GetCfg("EsquemaTrifilar", "Titulo", Diretorio & "IniApp.ini")
            txtTitulo.Text = Tit

            If cboQdc.Text <> "" Then
                txtTitulo.Text &= " - " & cboQdc.Text
            End If

            ' Default wire gauge from the ini file; CreateReservas replaces it with 2.5 if it is
            ' not numeric.
            txtBitolaPadrao.Text = Galravan_GetCfg("EsquemaTrifilar", "Bitola", Diretorio & "IniApp.ini")

            AutoQdcInfo = Galravan_GetCfg("EsquemaTrifilar", "AutoQdcInfo", Diretorio & "Iniapp.ini")


        Catch ex As Exception

            ' Any failure stops loading at the step named in Cl, and the form stays open with
            ' whatever had been filled.
            MsgBox("Restrição de trifilar - " & ex.Message & " - Trc (" & Cl & ")", MsgBoxStyle.Information, Title:="Restrição de informações")

        End Try


    End Sub

    ''' <summary>
    ''' Both sort options re-query the grids. RdoOrder2's CheckedChanged also fires when it becomes
    ''' unchecked, so switching to option 1 can refill the grids twice.
    ''' </summary>
    Private Sub rdoOrder1_Click(sender As Object, e As EventArgs) Handles rdoOrder1.Click
        FillGridCirc()

    End Sub

    Private Sub RdoOrder2_CheckedChanged(sender As Object, e As EventArgs) Handles RdoOrder2.CheckedChanged
        FillGridCirc()


    End Sub

    Private Sub cboDispProt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDispProt.KeyPress
        AutoComplete(cboDispProt, e, True, Nothing, False)

    End Sub

    Private Sub cboDispProt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDispProt.SelectedIndexChanged

    End Sub

    Private Sub cboCondutor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboCondutor.KeyPress
        AutoComplete(cboCondutor, e, True, Nothing, False)

    End Sub

    Private Sub cboCondutor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCondutor.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' False reports that no file was produced for this session.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        RetornoBoolean = False
        Me.Dispose(True)

    End Sub


    Private Sub cboQdc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboQdc.KeyPress
        AutoComplete(cboQdc, e, True, Nothing, False)

    End Sub
    Private Sub cboQdc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQdc.SelectedIndexChanged

    End Sub

    Private Sub cboQdc_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboQdc.SelectedValueChanged

        ' The title is rewritten only when it already contains '-'. For example, "Esquema - QD1"
        ' becomes "Esquema - QD2", while "A-B - QD1" becomes "A - QD2" because only the text
        ' before the first '-' is kept.
        If cboQdc.Text <> "" Then
            If txtTitulo.Text.Split("-").Length > 1 Then
                txtTitulo.Text = txtTitulo.Text.Split("-")(0).Trim() & " - " & cboQdc.Text

            End If

        End If

        ' The DPS combo is filled before the grids; FillGridCirc then runs validation for the new
        ' panel.
        FillCboDPS()
        FillGridCirc()

        ' The conductor from the last SOMA row read during load is reapplied after each panel
        ' change.
        If CirCond <> "" Then
            cboCondutor.SelectedValue = CirCond
        End If


    End Sub


    Private Sub GridCircuito_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GridCircuito.CellValueChanged
        ' A row index of -1 is the header row, so there is no data to revalidate.
        If e.RowIndex < 0 Then Exit Sub

        ' Validation only changes row colours and the message box, so it does not raise
        ' CellValueChanged again.
        ValidateFieldsGrid()

    End Sub

    Private Sub GridReserva_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridReserva.CellContentClick
    End Sub

    Private Sub GridReserva_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles GridReserva.CellValidating

        ' Columns 3 to 5 are the phase, neutral and earth counts. A non-numeric entry is reset to
        ' 0, and cancelling keeps focus on the cell.
        If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then

            If Not IsNumeric(e.FormattedValue) Then
                MsgBox("Informe somente caracteres numéricos para o campo !", vbInformation, "Campo inválido")
                GridReserva.CurrentCell.Value = 0
                e.Cancel = True

            End If

        End If


    End Sub

    Private Sub GridCircuito_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridCircuito.CellContentClick


    End Sub

    Private Sub GridCircuito_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles GridCircuito.CellValidating

        ' The same numeric rule as GridReserva, applied to the circuit grid's count columns 3 to
        ' 5.
        If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then

            If Not IsNumeric(e.FormattedValue) Then
                MsgBox("Informe somente caracteres numéricos para o campo !", vbInformation, "Campo inválido")
                GridCircuito.CurrentCell.Value = 0
                e.Cancel = True

            End If

        End If

    End Sub


    Private Sub FillCboDisjuntor()


        Try
            ' CODCLAS bounds are quoted literals. The rows fill cboCondutor, with ELELEG as the
            ' visible text and CODELE as the SelectedValue matched against CirCond and CirInter.
            Dim cAdp2 As New OleDb.OleDbDataAdapter("select CODELE, ELELEG from QryAELEBASE where CODCLAS >= '1000' AND CODCLAS <= '1100' order by ELELEG", ConnApower)
            Dim dt2 As New DataTable
            cAdp2.Fill(dt2)

            Dim objLibraryComponent As New LibraryComponent

            With objLibraryComponent
                .FillCombo(cboCondutor, dt2, "EleLeg", "CodEle", True, True)
            End With

            objLibraryComponent = Nothing

        Catch ex As Exception
            MsgBox("Falha ao carregar as informações de condutores - " & ex.Message, vbInformation, "Dados não carregados - Condutor")

        End Try


    End Sub


    ''' <summary>
    ''' Builds both grids from RsQuadIn for the selected panel: ordinary circuits in GridCircuito
    ''' and the SOMA row in GridSoma.
    ''' </summary>
    Private Sub FillGridCirc()

        ' The grids are unbound before the empty-panel check, so a blank panel leaves both grids
        ' empty.
        GridCircuito.DataSource = Nothing
        GridSoma.DataSource = Nothing

        If cboQdc.Text = "" Then Exit Sub


        'Adição do filtro de quadro

        Dim FiltroQdc As New DataView(RsQuadIn)
        ' Circuit codes are stored padded by CompleteString, so Trim is needed for the SOMA
        ' comparison to match.
        FiltroQdc.RowFilter = "Quadro = '" & cboQdc.Text & "' And Trim(Circuito) <> 'SOMA'"

        If rdoOrder1.Checked = True Then
            ' Option 1 orders by phase count, then by power, both descending; otherwise rows are
            ' ordered by panel and circuit code.
            FiltroQdc.Sort = "QtdFase Desc, PotW DESC"
        Else
            FiltroQdc.Sort = "Quadro Asc, Circuito Asc"
        End If

        ' ToTable makes a copy, so edits in the grid do not touch RsQuadIn. CreateTxtQuadIn
        ' therefore reads values back from the grid cells.
        GridCircuito.DataSource = FiltroQdc.ToTable

        Dim FiltroSoma As New DataView(RsQuadIn)
        FiltroSoma.RowFilter = "Quadro = '" & cboQdc.Text & "' And Trim(Circuito) = 'SOMA'"

        GridSoma.DataSource = FiltroSoma.ToTable


        ' Columns are addressed by position in the quadin layout, which must have at least 17
        ' columns. Columns 0, 11 to 14 and 16 are hidden, so the panel name, line voltage and
        ' conductor are kept but not shown.
        With GridCircuito

            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Circuito"
            .Columns(1).ReadOnly = True
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(2).HeaderText = "Descrição"
            .Columns(2).ReadOnly = False
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(3).HeaderText = "Qtd Fase"
            .Columns(3).ReadOnly = True
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(4).HeaderText = "Qtd Neutro"
            .Columns(4).ReadOnly = True
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(5).HeaderText = "Qtd Terra"
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(6).HeaderText = "Bitola"
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).ReadOnly = True

            .Columns(7).HeaderText = "Proteção"
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(8).HeaderText = "Dr"
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(9).HeaderText = "Fases"
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(9).ReadOnly = True

            .Columns(10).Visible = True
            .Columns(10).ReadOnly = True
            .Columns(10).HeaderText = "Tensão"
            .Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).HeaderText = "Potência W"
            .Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(16).Visible = False

        End With


        ' GridSoma uses the same positional layout, but its counts in columns 3 to 5 stay editable
        ' while its description is read-only.
        With GridSoma

            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Circuito"
            .Columns(1).ReadOnly = True
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(2).HeaderText = "Descrição"
            .Columns(2).ReadOnly = True
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(3).HeaderText = "Qtd Fase"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(4).HeaderText = "Qtd Neutro"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(5).HeaderText = "Qtd Terra"
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(6).HeaderText = "Bitola"
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).ReadOnly = True


            .Columns(7).HeaderText = "Proteção"
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(8).HeaderText = "Dr"
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(9).HeaderText = "Fases"
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(9).ReadOnly = True

            .Columns(10).Visible = True
            .Columns(10).ReadOnly = True
            .Columns(10).HeaderText = "Tensão"
            .Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).HeaderText = "Potência W"
            .Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(16).Visible = False

        End With


        ' Each refill is validated immediately, so highlights and messages always match the panel
        ' on screen.
        ValidateFieldsGrid()

    End Sub

    Private Sub FillRs_AELEDPDPS()

        Try


            Dim cAdp As New OleDb.OleDbDataAdapter("Select * From AELEDPDPS", ConnApower)
            ' Any exception is swallowed, leaving the table empty or partly filled.
            cAdp.Fill(RsAELEDPDPS)
            cAdp = Nothing
        Catch ex As Exception


        End Try


    End Sub

    Private Sub FillCboDPS()

        Dim RsDps As New DataTable
        Dim vVF As Decimal = 0.0
        Dim CirDps As String = ""

        ' The combo is reset and re-enabled first, so a previously disabled state does not carry
        ' over to the new panel.
        cboDispProt.DataSource = Nothing
        cboDispProt.Text = ""
        cboDispProt.Enabled = True

        Try

            ' The panel voltage is the Tensao value of the first RsQuadIn row for that panel. If
            ' the panel has no rows or its voltage is 0, the combo is disabled and its text
            ' becomes the explanation.
            If RsQuadIn.Select("quadro = '" & cboQdc.Text & "'").Length > 0 Then
                vVF = RsQuadIn.Select("quadro = '" & cboQdc.Text & "'")(0)("Tensao")

            End If

            If vVF <= 0 Then
                cboDispProt.Enabled = False
                cboDispProt.Text = "Não foram encontrados dispositivos DPS para a tensão do quadro selecionado..."
                Exit Sub
            End If

            ' The table is reloaded, filtered to the selected panel, whenever it holds no SOMA row
            ' for that panel. If the panel has none, CirDpsCurrent is used instead.
            If RsAeleCir Is Nothing OrElse RsAeleCir.Select("CirQdc = '" & cboQdc.Text & "' AND CirCod = 'SOMA'").Length = 0 Then
                RsAeleCir = New DataTable

                ' OleDb parameters are positional, so the two AddWithValue calls must stay in the
                ' order of the question marks; their names are ignored.
                Dim cAdp3 As New OleDb.OleDbDataAdapter("Select CirQdc, CirCod, CirDPS From AeleCir Where Id = ? And CirQdc = ? And CirCod = 'SOMA'", ConnApower)
                cAdp3.SelectCommand.Parameters.AddWithValue("@Id", IdAtual)
                cAdp3.SelectCommand.Parameters.AddWithValue("@CirQdc", cboQdc.Text)
                cAdp3.Fill(RsAeleCir)
                cAdp3 = Nothing
            End If

            ' A stored DPS on this panel's SOMA row takes priority over CirDpsCurrent below.
            If RsAeleCir.Select("CirQdc = '" & cboQdc.Text & "' AND CirCod = 'SOMA'").Length > 0 Then
                CirDps = RsAeleCir.Select("CirQdc = '" & cboQdc.Text & "' AND CirCod = 'SOMA'")(0)("CirDps").ToString()
            End If

            ' Only devices rated at or above the panel voltage are offered. With a 220 panel, rows
            ' with VF 220 or 380 are kept and a row with VF 127 is left out.
            Dim cAdp As New OleDb.OleDbDataAdapter("Select * FROM AELEDPDPS WHERE VF >= ? Order By DescDr ASC", ConnApower)
            cAdp.SelectCommand.Parameters.AddWithValue("@VF", vVF)
            cAdp.Fill(RsDps)

            Dim DpsFil As New DataView(RsDps)

            cboDispProt.Items.Clear()
            ' The blank first entry lets the user choose no device.
            cboDispProt.Items.Add(" ")

            ' ToTable(True, "DescDr") keeps one row per distinct description, still in ascending
            ' DescDr order.
            For Each r As DataRow In DpsFil.ToTable(True, "DescDr").Rows

                With cboDispProt
                    .Items.Add(r("DescDr").ToString)
                End With

            Next

            ' Setting Text selects a matching item or leaves free text. The fallback CirDpsCurrent
            ' comes from the last SOMA row read, which may belong to another panel.
            If CirDps <> "" Then
                cboDispProt.Text = CirDps
            Else
                If CirDpsCurrent <> "" Then cboDispProt.Text = CirDpsCurrent

            End If


            RsDps = Nothing

        Catch ex As Exception
            MsgBox("Falha ao carregar as informações de dispositivos de proteção - " & ex.Message, vbInformation, "Disp. proteção")

        End Try


    End Sub

    Private Sub FillCboQdc()


        ' One entry per distinct panel name in RsQuadIn, sorted ascending. This includes the
        ' summary panels named by AeleSoma's CirSoma values.
        Dim FiltroQdc As New DataView(RsQuadIn)
        FiltroQdc.Sort = "quadro ASC"
        Dim DtCboQ As DataTable = FiltroQdc.ToTable(True, "quadro")


        cboQdc.Items.Clear()


        For Each r As DataRow In DtCboQ.Rows
            cboQdc.Items.Add(r("quadro"))
        Next

    End Sub

    Private Sub GetData_AELEDPDPS()

        Try
            Dim ValInt As Int16 = 0

            ' A non-numeric selected value leaves ValInt at 0, so the method returns; conversion
            ' errors are swallowed.
            If IsNumeric(cboDispProt.SelectedValue) Then
                ValInt = cboDispProt.SelectedValue
            End If


            If ValInt <= 0 Then
                Exit Sub
            End If


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns True or False boxed as Object. It appends one
    ''' RsQuadIn row per Aelecir circuit, plus one row per AeleSoma link.
    ''' </summary>
    Public Function GetData_EsquemaTrifilar()

        Try
            Dim xTable1 As New DataTable
            Dim vPotW As Decimal
            Dim vPotVa As Decimal
            Dim vVfn As Decimal

            vPotW = 0.0
            vPotVa = 0.0
            vVfn = 0.0

            'Exportar trifilar

            Dim sSql2 As String = _
                "SELECT CirQdc, CirCod, CirDesc, CirEsqTipo, CirNne, " & _
                "CirNTe, CirFas, CirProt, CirDr, CirDps, CirFa, " & _
                "CirFb, CirFc, CirTen, CirNeu, CirTer, CirCond, CirInter, CirPotW, " & _
                "CirPotVA " & _
              "FROM Aelecir  " & _
              "WHERE " & _
                "Id = ? " & _
              "ORDER BY " & _
                "CirQdc ASC, " & _
                "CirCod ASC"


            ' These are overwritten by each SOMA row in turn. Because rows arrive ordered by
            ' panel, the values left at the end come from the last panel that has a SOMA row.
            CirDpsCurrent = ""
            CirCond = ""

            Dim objRegister As New LibraryRegister

            Dim cAdp3 As New OleDbDataAdapter(sSql2, ConnApower)
            cAdp3.SelectCommand.Parameters.AddWithValue("@Id", IdAtual)
            ' Column positions in xTable1 follow the SELECT list: 0 CirQdc through 19 CirPotVA.
            ' The code below indexes by those positions.
            cAdp3.Fill(xTable1)

            ' The exportatrifilar layout is expected to have at least 18 columns, including ones
            ' named CirQdc and CirCod, which the filter further down relies on.
            Dim xTable2 As DataTable = objRegister.CreateTable("exportatrifilar", 20)

            Dim xNewRow As DataRow
            For Each xRow1 As DataRow In xTable1.Rows
                xNewRow = xTable2.NewRow

                xNewRow(0) = xRow1(0)
                ' A SOMA code, in any case, is stored as "99999" so the text sort below places it
                ' after ordinary codes; for example, "12" sorts before "99999".
                If UCase(xRow1(1)) = UCase("SOMA") Then
                    xNewRow(1) = "99999"
                    CirDpsCurrent = xRow1("CirDps").ToString()
                    CirCond = xRow1("CirCond").ToString()
                    CirInter = xRow1("CirInter").ToString()
                Else
                    xNewRow(1) = xRow1(1)


                End If

                ' Database nulls arrive as DBNull.Value, which is not Nothing, so these IIf tests
                ' copy DBNull through. The ToString checks in the next loop treat it as empty.
                xNewRow(2) = IIf(xRow1(2) Is Nothing, " ", xRow1(2))
                xNewRow(3) = IIf(xRow1(3) Is Nothing, " ", xRow1(3)) 'Tipo'
                xNewRow(4) = IIf(xRow1(4) Is Nothing, 0, xRow1(4))
                xNewRow(5) = IIf(xRow1(5) Is Nothing, 0, xRow1(5))
                xNewRow(6) = IIf(xRow1(6) Is Nothing, 0, xRow1(6))
                xNewRow(7) = IIf(xRow1(7) Is Nothing, 0, xRow1(7))
                xNewRow(8) = IIf(xRow1(8) Is Nothing, 0, xRow1(8))
                xNewRow(9) = IIf(xRow1(9) Is Nothing, " ", xRow1(9))
                xNewRow(10) = IIf(xRow1(10) Is Nothing, 0, xRow1(10))
                xNewRow(11) = IIf(xRow1(11) Is Nothing, 0, xRow1(11))
                xNewRow(12) = IIf(xRow1(12) Is Nothing, 0, xRow1(12))
                xNewRow(13) = IIf(xRow1(16) Is Nothing, 0, xRow1(13))
                xNewRow(14) = IIf(xRow1(14) Is Nothing, 0, xRow1(14))
                xNewRow(15) = IIf(xRow1(15) Is Nothing, 0, xRow1(15))

                ' Prefixing "0" lets an empty or null power parse as 0. For example, "" becomes
                ' "0" and gives 0, and "1500" becomes "01500" and gives 1500; a negative value
                ' would throw and end in the catch block.
                xNewRow(16) = Decimal.Parse("0" & xRow1(18).ToString) 'CirPotW'
                xNewRow(17) = Decimal.Parse("0" & xRow1(19).ToString) 'CirPotVA'

                xTable2.Rows.Add(xNewRow)

            Next


            'Incluir Itens soma
            Dim xViewExp As New DataView(xTable2)
            ' Sorting groups each panel's circuits together, with its SOMA row (code 99999) last.
            xViewExp.Sort = "CirQdc ASC, CirCod ASC"

            Dim Condut As String = ""
            Dim xTable2Sorted As DataTable = xViewExp.ToTable()

            For Each xRow2 As DataRow In xTable2Sorted.Rows
                With xRow2

                    Dim vEsq As String = " "
                    Dim vFab As String = " "
                    Dim vFcbc As String = " "
                    Dim vArt As String = " "
                    Dim vNne As Double = 0.0
                    Dim vNTe As Double = 0.0
                    Dim vNtr As Double = 0.0
                    Dim vNint As Double = 0.0
                    Dim vNCad As String = 0
                    Dim vTub As String = " "
                    Dim vNmTCli As Double = 0.0
                    Dim vNoTCli As Double = 0.0
                    Dim vPotI As Double = 0.0
                    Dim vIb As Double = 0.0
                    Dim vIn As Decimal = 0
                    Dim vDr As Decimal = 0
                    vPotW = 0
                    vPotVa = 0

                    ' Each optional value is taken only when its text is non-empty, so DBNull
                    ' keeps the default of " " or 0 set above.
                    If .Item(3).ToString <> "" Then
                        vFab = .Item(3)
                    End If
                    If .Item(4).ToString <> "" Then
                        vFcbc = .Item(4)
                    End If
                    If .Item(5).ToString <> "" Then
                        vNne = .Item(5)
                    End If
                    If .Item(6).ToString <> "" Then
                        vNTe = .Item(6)
                    End If

                    If .Item(7).ToString <> "" Then
                        vNint = .Item(7)
                    End If
                    If .Item(8).ToString <> "" Then
                        vNtr = .Item(8)
                    End If
                    If .Item(9).ToString <> "" Then
                        vNCad = .Item(9)
                    End If
                    If .Item(10).ToString <> "" Then
                        vNmTCli = .Item(10)
                    End If
                    If .Item(11).ToString <> "" Then
                        vNoTCli = .Item(11)
                    End If
                    If .Item(12).ToString <> "" Then
                        vPotI = .Item(12)
                    End If
                    If .Item(13).ToString <> "" Then
                        vVfn = Decimal.Parse("0" & .Item(13).ToString)
                    End If
                    If .Item(14).ToString <> "" Then
                        vIn = Decimal.Parse("0" & .Item(14).ToString)
                    End If
                    If .Item(15).ToString <> "" Then
                        vDr = Decimal.Parse("0" & .Item(15).ToString)
                    End If
                    If .Item(16).ToString <> "" Then
                        vPotW = Decimal.Parse("0" & .Item(16).ToString)
                    End If
                    If .Item(17).ToString <> "" Then
                        vPotVa = Decimal.Parse("0" & .Item(17).ToString)
                    End If

                    If vEsq = "" Then vEsq = " "
                    ' Blank text values become "0" so the count columns never receive empty
                    ' strings.
                    If vFab.Trim = "" Then vFab = "0"
                    If vFcbc.Trim = "" Then vFcbc = "0"

                    'Define a quantidade de fases com Base nas fases selecionadas'

                    Dim vQtdFase As String = ""

                    ' The phase string is built from the CirFa, CirFb and CirFc positions (10 to
                    ' 12). For example, 1, 0, 1 gives "AC" and 1, 1, 1 gives "ABC".
                    If vNmTCli <> 0 Then vQtdFase = "A"
                    If vNoTCli <> 0 Then vQtdFase &= "B"
                    If vPotI <> 0 Then vQtdFase &= "C"
                    If vIb <> 0 Then vQtdFase &= "N"


                    Dim xNewRow_RsQdc As DataRow = RsQuadIn.NewRow()
                    xNewRow_RsQdc(0) = xRow2(0) 'Quadro'
                    ' Ordinary codes are padded by CompleteString to the configured length with
                    ' spaces; the 99999 marker goes back to "SOMA".
                    If LCase(xRow2(1)) <> LCase("99999") Then
                        xNewRow_RsQdc(1) = CompleteString(xRow2(1), My.Settings.Circ_LenChar, " ", True)  'Circuito'
                    Else
                        xNewRow_RsQdc(1) = "SOMA"
                    End If
                    xNewRow_RsQdc(2) = xRow2(2) 'Descrição'
                    ' The target positions take CirEsqTipo, CirNne, CirNTe, CirFas, CirProt and
                    ' CirDr in that order, whatever the grid headers call them.
                    xNewRow_RsQdc(3) = vFab  'Qtd Fase'
                    xNewRow_RsQdc(4) = vFcbc  'Qtd Neutro'
                    xNewRow_RsQdc(5) = vNne  'Qtd Terra'
                    xNewRow_RsQdc(6) = vNTe  'Bitola'
                    xNewRow_RsQdc(7) = vNint  'Protecao'
                    xNewRow_RsQdc(8) = vNtr  'DR'
                    xNewRow_RsQdc(9) = vQtdFase  'Fases'
                    xNewRow_RsQdc(10) = vVfn  'Tensão'
                    xNewRow_RsQdc(11) = vIn
                    xNewRow_RsQdc(12) = vDr
                    ' Every row takes the conductor text the combo holds at the time this method
                    ' runs.
                    xNewRow_RsQdc(13) = cboCondutor.Text.ToString  'Tipo de condutor'
                    xNewRow_RsQdc(14) = vPotW
                    xNewRow_RsQdc(15) = vPotVa

                    RsQuadIn.Rows.Add(xNewRow_RsQdc)
                End With

            Next


            Dim Rs As New DataTable

            cAdp3 = Nothing
            ' Each AeleSoma row links a source panel (CirQdc) to a summary panel (CirSoma).
            cAdp3 = New OleDbDataAdapter("SELECT * FROM AeleSoma WHERE Id = ?", ConnApower)
            cAdp3.SelectCommand.Parameters.AddWithValue("@Id", IdAtual)
            cAdp3.Fill(Rs)

            For Each Row As DataRow In Rs.Rows
                xViewExp = Nothing
                xViewExp = New DataView(xTable2)
                ' Finds the source panel's SOMA row by the 99999 marker. Links whose panel has no
                ' SOMA row are skipped.
                xViewExp.RowFilter = "CirQdc = '" & Row("CirQdc") & "' AND CirCod = '99999'"

                If xViewExp.ToTable.Rows.Count > 0 Then

                    Dim RowFx As DataRow = xViewExp.ToTable.Rows(0)
                    Dim vEsq As String = " "
                    Dim vFab As String = " "
                    Dim vFcbc As String = " "
                    Dim vArt As String = " "

                    Dim vNne As Double = 0.0
                    Dim vNTe As Double = 0.0
                    Dim vNtr As Double = 0.0
                    Dim vNint As Double = 0.0
                    Dim vNCad As String = 0
                    Dim vTub As String = " "
                    Dim vNmTCli As Double = 0.0
                    Dim vNoTCli As Double = 0.0
                    Dim vPotI As Double = 0.0
                    Dim vIb As Double = 0.0
                    Dim vIn As Decimal = 0
                    Dim vDr As Decimal = 0
                    vPotW = 0
                    vPotVa = 0


                    If Not (RowFx(3)) Is Nothing Then
                        vFab = RowFx.Item(3).ToString
                    End If
                    If Not (RowFx(4)) Is Nothing Then
                        vFcbc = RowFx.Item(4).ToString
                    End If
                    If Not (RowFx(5)) Is Nothing Then
                        vNne = RowFx.Item(5)
                    End If
                    If Not (RowFx(6)) Is Nothing Then
                        vNTe = RowFx.Item(6)
                    End If

                    If Not (RowFx(7)) Is Nothing Then
                        vNint = RowFx.Item(7)
                    End If
                    If Not (RowFx(8)) Is Nothing Then
                        vNtr = RowFx.Item(8)
                    End If
                    If Not (RowFx(9)) Is Nothing Then
                        vNCad = RowFx.Item(9)
                    End If
                    If Not (RowFx(10)) Is Nothing Then
                        ' Concatenating "0" with DBNull gives "0", so a null flag parses as 0 and
                        ' that phase letter is left out.
                        vNmTCli = Double.Parse("0" & RowFx.Item(10))
                    End If
                    If Not (RowFx(11)) Is Nothing Then
                        vNoTCli = Double.Parse("0" & RowFx.Item(11))
                    End If
                    If Not (RowFx(12)) Is Nothing Then
                        vPotI = Double.Parse("0" & RowFx.Item(12))
                    End If
                    If Not (RowFx(13)) Is Nothing Then
                        vVfn = Decimal.Parse("0" & RowFx.Item(13).ToString)
                    End If
                    If RowFx.Item(14).ToString <> "" Then
                        vIn = Decimal.Parse("0" & RowFx.Item(14).ToString)
                    End If
                    If RowFx.Item(15).ToString <> "" Then
                        vDr = Decimal.Parse("0" & RowFx.Item(15).ToString)
                    End If
                    If RowFx.Item(16).ToString <> "" Then
                        vPotW = Decimal.Parse("0" & RowFx.Item(16))
                    End If
                    If RowFx.Item(17).ToString <> "" Then
                        vPotVa = Decimal.Parse("0" & RowFx.Item(17))
                    End If

                    If vEsq = "" Then vEsq = " "
                    If vFab.Trim = "" Then vFab = "0"
                    If vFcbc.Trim = "" Then vFcbc = "0"

                    'Define a quantidade de fases com Base nas fases selecionadas'

                    Dim vQtdFase As String = ""

                    If vNmTCli <> 0 Then vQtdFase = "A"
                    If vNoTCli <> 0 Then vQtdFase &= "B"
                    If vPotI <> 0 Then vQtdFase &= "C"
                    If vIb <> 0 Then vQtdFase &= "N"


                    Dim xNewRow_RsQdc As DataRow = RsQuadIn.NewRow()
                    ' The summary panel becomes Quadro and the source panel name becomes Circuito.
                    ' Selecting the summary panel therefore lists each feeding panel's totals as a
                    ' circuit row.
                    xNewRow_RsQdc(0) = CStr(Row("CirSoma"))
                    xNewRow_RsQdc(1) = RowFx.Item(0)  'Quadro'
                    xNewRow_RsQdc(2) = RowFx.Item(2) 'Descrição'
                    xNewRow_RsQdc(3) = vFab  'Qtd Fase'
                    xNewRow_RsQdc(4) = vFcbc  'Qtd Neutro'
                    xNewRow_RsQdc(5) = vNne  'Qtd Terra'
                    xNewRow_RsQdc(6) = vNTe  'Bitola'
                    xNewRow_RsQdc(7) = vNint  'Protecao'
                    xNewRow_RsQdc(8) = vNtr  'DR'
                    xNewRow_RsQdc(9) = vQtdFase  'Fases'
                    xNewRow_RsQdc(10) = vVfn  'Tensão'
                    xNewRow_RsQdc(11) = vIn
                    xNewRow_RsQdc(12) = vDr
                    xNewRow_RsQdc(13) = cboCondutor.Text.ToString  'Tipo de condutor'
                    xNewRow_RsQdc(14) = vPotW
                    xNewRow_RsQdc(15) = vPotVa

                    RsQuadIn.Rows.Add(xNewRow_RsQdc)

                End If

            Next

            xTable1 = Nothing

            Return True

        Catch ex As Exception
            ' Any exception ends the pass, leaving RsQuadIn with the rows added so far, and the
            ' method returns False.
            MsgBox("Erro ao exportar informações do esquema Unifilar !" & Err.Description, vbInformation, "Erro - Exportação")
            Return False
        End Try

    End Function

    Private Sub CreateTxtQuadIn()

        ' Reset first, so a failure at any later step leaves the flag False for btnPrint_Click.
        ArquivoGerado = False

        ' RsQuadIn is only Nothing if loading failed before the table was created.
        If RsQuadIn Is Nothing Then
            MsgBox("Informe um quadro válido primeiro para a geração do esquema trifilar !", vbInformation, "Quadro inválido")
            cboQdc.Focus()
            Exit Sub

        End If


        'Gera o txt para que o usuário possa validar as informações

        Dim CirDps As String = ""

        Try

            Dim NomeArq As String = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.Settings.File_Dratevio)
            ' The file name is the configured prefix, then the AENGEDWG value, then "2.dat". For
            ' example, prefix "X" and "Plan" give "XPlan2.dat" inside the project folder under
            ' Diretorio.
            Dim NomeQuad As String = My.Settings.Quad_In_Desc & NomeArq & "2.dat"

            ' The project folder name is read from the configuration only when the shared variable
            ' is still empty.
            If mVar_NameProjTactual = "" Then
                mVar_NameProjTactual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & My.Settings.File_Dratevio)
            End If

            Dim Arquivo As String = Diretorio & mVar_NameProjTactual & "\" & NomeQuad


            ' False overwrites any earlier file, and the text is written in the system's default
            ' ANSI encoding. The first line is the panel name.
            Using sw As New StreamWriter(Arquivo, False, System.Text.Encoding.Default)
            sw.WriteLine(cboQdc.Text)

            Dim NumCir As String = ""
            Dim NCircuit As String = ""
            Dim DescCir As String = ""
            Dim NumFases As String = ""
            Dim Qd As String = ""
            Dim Qn As String = ""
            Dim Bitola As String = ""
            Dim Tipo As String = ""
            Dim DescDr As String = ""
            Dim Atenua As String = ""
            Dim Tensao As String = ""
            Dim TensaoLinha As String
            Dim Condutor As String
            Dim Cod As String


            TensaoLinha = "0" : Condutor = "0"
            Cod = ""
            ' The DPS text is written only when the combo is enabled; otherwise the DPS field of
            ' every line is empty.
            If cboDispProt.Enabled Then CirDps = cboDispProt.Text

            Dim objRegister As New LibraryRegister
            ' RsQuadIn is replaced, so afterwards it holds only the rows written for this panel,
            ' taken from the grid cells including any edits.
            RsQuadIn = Nothing
            RsQuadIn = objRegister.CreateTable("quadin", 20)

            Dim NewRow As DataRow
            ' Gravar todos os circuitos comuns

            For lc As Int16 = 0 To GridCircuito.RowCount - 1

                NewRow = RsQuadIn.NewRow()

                NumCir = GridCircuito.Rows(lc).Cells(0).Value.ToString
                NewRow(0) = NumCir

                NCircuit = LTrim(GridCircuito.Rows(lc).Cells(1).Value.ToString)

                NewRow(1) = LTrim(NCircuit)
                DescCir = GridCircuito.Rows(lc).Cells(2).Value.ToString

                ' An empty description is replaced by a single space so the field is never empty
                ' in the file.
                If DescCir = "" Then
                    DescCir = " "
                End If

                NewRow(2) = DescCir
                NumFases = GridCircuito.Rows(lc).Cells(3).Value.ToString
                NewRow(3) = NumFases
                Qd = GridCircuito.Rows(lc).Cells(4).Value.ToString
                NewRow(4) = Qd
                Qn = GridCircuito.Rows(lc).Cells(5).Value.ToString
                NewRow(5) = Qn
                Bitola = GridCircuito.Rows(lc).Cells(6).Value.ToString
                NewRow(6) = Bitola
                Tipo = GridCircuito.Rows(lc).Cells(7).Value.ToString
                NewRow(7) = Tipo
                DescDr = GridCircuito.Rows(lc).Cells(8).Value.ToString
                NewRow(8) = DescDr
                Atenua = GridCircuito.Rows(lc).Cells(9).Value.ToString
                NewRow(9) = Atenua
                Tensao = GridCircuito.Rows(lc).Cells(10).Value.ToString
                NewRow(10) = Tensao
                TensaoLinha = GridCircuito.Rows(lc).Cells(11).Value.ToString
                NewRow(11) = TensaoLinha
                Condutor = GridCircuito.Rows(lc).Cells(12).Value.ToString
                NewRow(12) = Condutor
                Cod = cboCondutor.Text
                NewRow(13) = Cod
                NewRow("CirDps") = CirDps

                RsQuadIn.Rows.Add(NewRow)

                ' Circuit lines have 13 fields: panel, circuit, description, columns 3 to 6,
                ' columns 11 and 12, column 7, DPS, column 8 and column 9. Column 10 is stored in
                ' the row but not written.
                sw.WriteLine(NumCir & "|" & NCircuit & "|" & DescCir & "|" & NumFases & "|" & Qd & "|" & Qn & "|" & Bitola & "|" & TensaoLinha & "|" & Condutor & "|" & Tipo & "|" & CirDps & "|" & DescDr & "|" & Atenua)

            Next


            'Gravar todos os valores da soma

            For l As Int16 = 0 To GridSoma.RowCount - 1

                NewRow = RsQuadIn.NewRow()

                NumCir = GridSoma.Rows(l).Cells(0).Value.ToString
                NewRow(0) = NumCir

                ' Unlike ordinary circuits, the SOMA circuit text is written to the file without
                ' LTrim; only the table copy is trimmed.
                NCircuit = GridSoma.Rows(l).Cells(1).Value.ToString

                NewRow(1) = LTrim(NCircuit)
                DescCir = GridSoma.Rows(l).Cells(2).Value.ToString

                If DescCir = "" Then
                    DescCir = " "
                End If

                NewRow(2) = DescCir
                NumFases = GridSoma.Rows(l).Cells(3).Value.ToString
                NewRow(3) = NumFases
                Qd = GridSoma.Rows(l).Cells(4).Value.ToString
                NewRow(4) = Qd
                Qn = GridSoma.Rows(l).Cells(5).Value.ToString
                NewRow(5) = Qn
                Bitola = GridSoma.Rows(l).Cells(6).Value.ToString
                NewRow(6) = Bitola
                Tipo = GridSoma.Rows(l).Cells(7).Value.ToString
                NewRow(7) = Tipo
                DescDr = GridSoma.Rows(l).Cells(8).Value.ToString
                NewRow(8) = DescDr
                Atenua = GridSoma.Rows(l).Cells(9).Value.ToString
                NewRow(9) = Atenua
                Tensao = GridSoma.Rows(l).Cells(10).Value.ToString
                NewRow(10) = Tensao
                TensaoLinha = GridSoma.Rows(l).Cells(11).Value.ToString
                NewRow(11) = TensaoLinha
                Condutor = GridSoma.Rows(l).Cells(12).Value.ToString
                NewRow(12) = Condutor
                Cod = cboCondutor.Text
                NewRow(13) = Cod
                NewRow("CirDps") = CirDps

                RsQuadIn.Rows.Add(NewRow)

                sw.WriteLine(NumCir & "|" & NCircuit & "|" & DescCir & "|" & NumFases & "|" & Qd & "|" & Qn & "|" & Bitola & "|" & TensaoLinha & "|" & Condutor & "|" & Tipo & "|" & CirDps & "|" & DescDr & "|" & Atenua)

            Next

            'Reserva
            If GridReserva.RowCount >= 1 Then

                ' Spare lines carry only the first ten grid columns. Their table rows reuse the
                ' Tensao value left over from the previous loop.
                For l As Int16 = 0 To GridReserva.RowCount - 1

                    NumCir = GridReserva.Rows(l).Cells(0).Value.ToString

                    NCircuit = LTrim(GridReserva.Rows(l).Cells(1).Value.ToString)

                    DescCir = GridReserva.Rows(l).Cells(2).Value.ToString

                    NumFases = GridReserva.Rows(l).Cells(3).Value.ToString

                    Qd = GridReserva.Rows(l).Cells(4).Value.ToString

                    Qn = GridReserva.Rows(l).Cells(5).Value.ToString

                    Bitola = GridReserva.Rows(l).Cells(6).Value.ToString

                    Tipo = GridReserva.Rows(l).Cells(7).Value.ToString

                    DescDr = GridReserva.Rows(l).Cells(8).Value.ToString

                    Atenua = GridReserva.Rows(l).Cells(9).Value.ToString

                    Dim newRowReserva As DataRow

                    newRowReserva = RsQuadIn.NewRow()
                    newRowReserva(0) = NumCir
                    newRowReserva(1) = NCircuit
                    newRowReserva(2) = DescCir
                    newRowReserva(3) = NumFases
                    newRowReserva(4) = Qd
                    newRowReserva(5) = Qn
                    newRowReserva(6) = Bitola
                    newRowReserva(7) = Tipo
                    newRowReserva(8) = DescDr
                    newRowReserva(9) = Atenua
                    newRowReserva(10) = Tensao
                    Cod = cboCondutor.Text
                    newRowReserva(13) = Cod

                    newRowReserva.Item("CirDps") = CirDps

                    RsQuadIn.Rows.Add(newRowReserva)

                    ' Spare lines have 10 fields: the same order as circuit lines but without the
                    ' line-voltage, conductor and DPS fields.
                    sw.WriteLine(NumCir & "|" & NCircuit & "|" & DescCir & "|" & NumFases & "|" & Qd & "|" & Qn & "|" & Bitola & "|" & Tipo & "|" & DescDr & "|" & Atenua)

                Next

            End If

            sw.Close()
            End Using
            ' Reached only after the writer has been closed and disposed, so True means every loop
            ' finished.
            ArquivoGerado = True

        Catch ex As Exception
            ' Failures are reported through the library error logger with this form's class name
            ' and a fixed error code; no message box is shown here.
            With LibraryError
                .CreateErrorGalravan(ex,
                                  ex.Message,
                                  False,
                                  mVar_NameApplication,
                                  mVar_NameOwner,
                                  mVar_NameClass,
                                  "LibraryFrmEsquema001",
                                  False,
                                  "",
                                  "suporte@fornecedor.example",
                                  Nothing)

            End With

        End Try


    End Sub


    Private Sub CreateReservas()

        Dim CodRes As Integer = 0
        Dim NewRowReserva As DataRow


        Try

            ' Only literal "0" counts as empty. A blank box passes this check, and CDbl below then
            ' throws into the catch block.
            If txtFase1.Text.Trim = "0" And
                    txtFase2.Text.Trim = "0" And txtFase3.Text.Trim = "0" Then

                MsgBox("Não foi informado nenhum disjuntor. Verifique por favor !", vbInformation, "Dados vazios")
                txtFase1.Focus()
                Exit Sub

            End If

            Dim objRegister As New LibraryRegister

            ' A fresh table replaces earlier spares, so each click discards the previous batch.
            RsReserva = objRegister.CreateTable("quadin", 20)


            ' A non-numeric default gauge is replaced by 2.5 before any row copies it.
            If IsNumeric(txtBitolaPadrao.Text) Then
            Else : txtBitolaPadrao.Text = "2.5"
            End If

            ' CDbl decides whether to loop and CInt sets the count. For example, "0.4" passes the
            ' > 0 test, but CInt gives 0, so no rows are added.
            If CDbl(txtFase1.Text) > 0 Then

                For CodRes = 1 To CInt(txtFase1.Text)

                    NewRowReserva = RsReserva.NewRow
                    NewRowReserva.Item("quadro") = cboQdc.Text
                    NewRowReserva.Item("circuito") = "--"
                    NewRowReserva.Item("descrição") = txtDesReserva.Text
                    NewRowReserva.Item("qtdfase") = "1"
                    NewRowReserva.Item("qtdneutro") = "1"
                    NewRowReserva.Item("qtdterra") = "0"
                    NewRowReserva.Item("bitola") = txtBitolaPadrao.Text
                    NewRowReserva.Item("protecao") = "0"
                    NewRowReserva.Item("dr") = "0"

                    ' Single-phase spares use the first SOMA phase plus neutral. For example, "BC"
                    ' gives "BN"; without validated SOMA phases it falls back to "AN".
                    If FaseSomaGeral = "" Then
                        NewRowReserva.Item("fases") = "AN"
                    Else
                        NewRowReserva.Item("fases") = FaseSomaGeral.Substring(0, 1) & "N"
                    End If

                    NewRowReserva.Item("tensao") = "0"
                    NewRowReserva.Item("CirDps") = "0"
                    NewRowReserva.Item("PotW") = 0
                    NewRowReserva.Item("PotVA") = 0

                    RsReserva.Rows.Add(NewRowReserva)

                Next

            End If


            If CDbl(txtFase2.Text) > 0 Then

                For CodRes = 1 To CInt(txtFase2.Text)

                    NewRowReserva = RsReserva.NewRow
                    NewRowReserva.Item("quadro") = cboQdc.Text
                    NewRowReserva.Item("circuito") = "--"
                    NewRowReserva.Item("descrição") = txtDesReserva.Text
                    NewRowReserva.Item("qtdfase") = "2"
                    NewRowReserva.Item("qtdneutro") = "0"
                    NewRowReserva.Item("qtdterra") = "0"
                    NewRowReserva.Item("bitola") = txtBitolaPadrao.Text
                    NewRowReserva.Item("protecao") = "0"
                    NewRowReserva.Item("dr") = "0"

                    ' Two-phase spares take the first two SOMA phases. For example, "ABC" gives
                    ' "AB", and fewer than two letters fall back to "AB".
                    If FaseSomaGeral.ToString.Length < 2 Then
                        NewRowReserva.Item("fases") = "AB"
                    Else
                        NewRowReserva.Item("fases") = FaseSomaGeral.Substring(0, 2)
                    End If


                    NewRowReserva.Item("tensao") = "0"
                    NewRowReserva.Item("CirDps") = "0"

                    NewRowReserva.Item("PotW") = 0
                    NewRowReserva.Item("PotVA") = 0

                    RsReserva.Rows.Add(NewRowReserva)

                Next

            End If


            If CDbl(txtFase3.Text) > 0 Then

                For CodRes = 1 To CInt(txtFase3.Text)

                    NewRowReserva = RsReserva.NewRow
                    NewRowReserva.Item("quadro") = cboQdc.Text
                    NewRowReserva.Item("circuito") = "--"
                    NewRowReserva.Item("descrição") = txtDesReserva.Text
                    NewRowReserva.Item("qtdfase") = "3"
                    NewRowReserva.Item("qtdneutro") = "0"
                    NewRowReserva.Item("qtdterra") = "0"
                    NewRowReserva.Item("bitola") = txtBitolaPadrao.Text
                    NewRowReserva.Item("protecao") = "0"
                    NewRowReserva.Item("dr") = "0"

                    NewRowReserva.Item("fases") = "ABC"


                    NewRowReserva.Item("tensao") = "0"
                    NewRowReserva.Item("CirDps") = "0"

                    NewRowReserva.Item("PotW") = 0
                    NewRowReserva.Item("PotVA") = 0

                    RsReserva.Rows.Add(NewRowReserva)

                Next

            End If

            objRegister = Nothing

            ' Unbinding before rebinding makes the grid regenerate its columns from RsReserva's
            ' schema.
            GridReserva.DataSource = Nothing

            With GridReserva
                .DataSource = RsReserva

                ' Same positional quadin layout as the circuit grid. Here the protection column is
                ' hidden and Dr stays editable.
                .Columns(0).HeaderText = "Quadro"
                .Columns(0).ReadOnly = True
                .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(1).HeaderText = "Circuito"
                .Columns(1).ReadOnly = True
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(2).HeaderText = "Descrição"
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(3).HeaderText = "Qtd Fase"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(4).HeaderText = "Qtd Neutro"
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(5).HeaderText = "Qtd Terra"
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(6).HeaderText = "Bitola"
                .Columns(6).ReadOnly = True
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(7).HeaderText = "Proteção"
                .Columns(7).Visible = False

                .Columns(8).HeaderText = "Dr"
                .Columns(8).ReadOnly = False

                .Columns(9).HeaderText = "Fases"
                .Columns(9).ReadOnly = True
                .Columns(10).Visible = True
                .Columns(10).ReadOnly = True
                .Columns(10).HeaderText = "Tensão"

                .Columns(11).Visible = False
                .Columns(12).Visible = False
                .Columns(13).Visible = False
                .Columns(14).Visible = False
                .Columns(15).Visible = False
                .Columns(16).Visible = False

            End With

        Catch ex As Exception
            MsgBox("Restrição ao gerar as informações de disjuntores de reservas - " & ex.Message, vbInformation, "Atenção - restrição")

        End Try


    End Sub

    Public Function ValidateFieldsGrid() As Boolean

        ' With validation switched off it returns False at once, leaving txtInfo, row colours and
        ' FaseSomaGeral unchanged.
        If chkValidate.Checked = False Then
            Return False
        Else
            lblInfo.Visible = True
            lblInfoRep.Visible = True
            Me.Refresh()
            lblInfo.Refresh()
            lblInfoRep.Refresh()
        End If

        ' Running number that prefixes each message in txtInfo, starting at 1.
        Dim m As Int16 = 1

        Dim cellStyle1 As New DataGridViewCellStyle()
        Dim cellStyle2 As New DataGridViewCellStyle()

        Dim Fases As Int16 = 0
        Dim Neutro As Int16 = 0
        Dim NFases As String = ""
        Dim FasesSoma As String = ""
        Dim Alerta As String = ""

        Try

            txtInfo.Text = ""

            lblInfoRep.Text = "Carregando informações calculadas..."
            lblInfoRep.Refresh()


            ' All rows are reset to white first, so highlights from the previous run are cleared
            ' before new ones are applied.
            With GridCircuito
                cellStyle2.BackColor = Color.White

                For lb As Int16 = 0 To GridCircuito.RowCount - 1
                    .Rows(lb).DefaultCellStyle = cellStyle2
                    lblInfoRep.Text = "Carregando informações calculadas... (" & lb.ToString & ")"
                    lblInfoRep.Refresh()
                    Me.Refresh()

                Next

            End With

            Me.Refresh()


            'SOMA ------------------------------------------'------------------------------------------'

            lblInfoRep.Text = "Validando informações do soma..."
            lblInfoRep.Refresh()

            With GridSoma

                ' Without a SOMA row, FasesSoma stays empty, so every phase letter in the checks
                ' below fails the SOMA test.
                If .Rows.Count <= 0 Then
                    txtInfo.Text &= m & ") " & "Não foi encontrado o circuito SOMA para o quadro selecionado. Verifique se foram calculados corretamente os dados do quadro !" & vbNewLine & vbNewLine
                    m += 1

                Else
                    ' Column 9 holds the SOMA row's phase letters. A DBNull here fails the string
                    ' conversion, and the method returns False.
                    FasesSoma = .Rows(0).Cells(9).Value

                End If
            End With


            lblInfoRep.Text = "Validando informações de circuitos..."
            lblInfoRep.Refresh()

            'CIRCUITOS ------------------------------------------'------------------------------------------'

            With GridCircuito


                cellStyle1.BackColor = Color.IndianRed


                For lc As Int16 = 0 To GridCircuito.RowCount - 1
                    Fases = 0
                    Neutro = 0
                    NFases = ""
                    Alerta = ""

                    'SE AS COLUNAS NÃO FOREM NUMEROS'
                    If Not IsNumeric(.Rows(lc).Cells(3).Value) Or .Rows(lc).Cells(3).Value.ToString.Trim = "0" Then
                        txtInfo.Text &= CStr(m) & ") No circuito " & GridCircuito.Rows(lc).Cells(1).Value.ToString & " não foi informado um número válido de quantidade de fases. Verificar por favor se a quantidade de fases foram informadas corretamente..." & vbNewLine & vbNewLine
                        .Rows(lc).DefaultCellStyle = cellStyle1
                        m += 1
                    Else
                        If IsNumeric(.Rows(lc).Cells(4).Value) Then
                            Neutro = .Rows(lc).Cells(4).Value
                        End If

                        Fases = .Rows(lc).Cells(3).Value

                        ' A single phase with a neutral count of 0 is flagged as missing a
                        ' neutral.
                        If .Rows(lc).Cells(3).Value <= 1 And .Rows(lc).Cells(4).Value = 0 Then
                            GridCircuito.Rows(lc).DefaultCellStyle = cellStyle1
                            txtInfo.Text &= CStr(m) & ") No circuito " & GridCircuito.Rows(lc).Cells(1).Value.ToString & " está cadastrado apenas uma fase sem um neutro informado. Verifique por favor se não existe mesmo um neutro para este circuito..." & vbNewLine & vbNewLine
                            m += 1

                        End If

                    End If

                    NFases = .Rows(lc).Cells(9).Value
                    lblInfoRep.Text = "Validando circuito " & GridCircuito.Rows(lc).Cells(1).Value.ToString
                    lblInfoRep.Refresh()

                    If Fases > 3 Then
                        .Rows(lc).DefaultCellStyle = cellStyle1
                        txtInfo.Text &= CStr(m) & ") No circuito " & GridCircuito.Rows(lc).Cells(1).Value.ToString & " a quantidade de fases (" & Fases & ") excede a quantidade de 3 Fases. Verifique por favor..." & vbNewLine & vbNewLine
                        m += 1

                    End If


                    ' The phase count must equal the number of phase letters. For example, 3 with
                    ' "AB" is flagged, while 2 with "AB" passes.
                    If Fases <> NFases.Length Then
                        .Rows(lc).DefaultCellStyle = cellStyle1
                        txtInfo.Text &= CStr(m) & ") No circuito " & GridCircuito.Rows(lc).Cells(1).Value.ToString & " a quantidade de fases (" & Fases & ") é diferente das fases selecionadas - FASES : " & NFases & ". Verifique por favor..." & vbNewLine & vbNewLine
                        m += 1

                    End If


                    'Verificar se existe as fases do circuito no soma
                    FaseSomaGeral = FasesSoma

                    Dim ExSoma As Boolean = True

                    ' Each letter other than N must appear in the SOMA phases, and Contains is
                    ' case-sensitive. For example, with SOMA "AB", a circuit with "AC" raises the
                    ' alert because C is missing.
                    For Each charr2 As Char In NFases
                        If charr2.ToString.ToLower <> "N".ToLower And Not FasesSoma.Contains(charr2) Then ExSoma = False
                    Next

                    If ExSoma = False Then
                        .Rows(lc).DefaultCellStyle = cellStyle1
                        txtInfo.Text &= CStr(m) & ") ALERTA !!! No circuito " & GridCircuito.Rows(lc).Cells(1).Value.ToString & " a fase informada (" & NFases & ") não se encontra relacionada na lista de FASES do circuito SOMA (" & FasesSoma & "). Verifique por favor..." & vbNewLine & vbNewLine
                        m += 1

                    End If

                Next
            End With

            Return True

        Catch ex As Exception
            ' Any exception ends validation and returns False, leaving later rows unchecked and
            ' earlier messages in place.
            Return False

        Finally
            ' The progress labels are hidden whether validation finished or failed.
            lblInfo.Visible = False
            lblInfoRep.Visible = False
            Me.Refresh()
            lblInfo.Refresh()
            lblInfoRep.Refresh()

        End Try

    End Function

    Private Sub GridSoma_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridSoma.CellContentClick

    End Sub


End Class
