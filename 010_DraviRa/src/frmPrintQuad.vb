' Runs inside AutoCAD as a dialog with two modes chosen by the shared IdForm value. In 'memorial'
' mode it lists panel names from the circuit rows and asks the report library for a calculation
' report. In any other mode it prepares a printable schedule for one panel. The load step reads a
' query file, runs its SQL, recomputes the SOMA total rows per panel and per grouping, and fills
' DtLayoutAll and the panel combo. The print step writes the chosen panel's lines from
' DtLayoutAll, with the Cabecalho header kept from load, to the layout 4 file and calls the table
' library. Closing the form may queue a command on the active drawing.
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.ApplicationServices

Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports Galravan.CadSolution.Table
Imports Galravan.Library.Relato
Imports System.IO
Imports System.Text
Imports JalriRa

''' <summary>
''' Most state is held per form, but the mode field is Shared. Paths, project and drawing names, the
''' record Id and the database connection are read through shared names such as Diretorio,
''' mVar_NameProjTactual, Id_Tactual and ConnApower, and Load can also set some of them.
''' </summary>
Public Class frmPrintQuad
    ''' <summary>
    ''' Shared, so a mode set through IdForm on one instance is seen by every instance and keeps its
    ''' value after disposal. Both sides are compared lower-cased, and anything other than
    ''' 'memorial' selects the schedule branch in Load and Print, including this default.
    ''' </summary>
    Private Shared mVar_IdForm As String = "Print"
    '======================================================================
    Private Shared mVar_NameClass As String = "frmPrintQuad"
    '======================================================================
    'Objetos baseados em class
    Private LibError As New LibraryError
    ''' <summary>
    ''' Creates the empty DtLayoutAll table in Load through CreateTable.
    ''' </summary>
    Private LibReg As New LibraryRegister
    '======================================================================
    Dim LineCab1
    ''' <summary>
    ''' Declared without a type, so this and the field above are Object.
    ''' </summary>
    Dim LineCab2
    ''' <summary>
    ''' Rows to print, one per schedule line. Rows with an empty CodGrp are a panel's own lines.
    ''' Rows whose CodGrp holds a grouping panel's name are copies of a member panel's SOMA line,
    ''' scaled by that member's repetition. WriteLayoutQdc reads only this table, so LoadLayoutAll
    ''' must fill it first.
    ''' </summary>
    Dim DtLayoutAll As New DataTable
    ''' <summary>
    ''' Stays False while the combo is being filled, so SelectedIndexChanged does not copy every
    ''' added or restored name into txtQuadro. Load sets it only after LoadLayoutAll returns True.
    ''' </summary>
    Dim AtualizarCampo As Boolean = False
    ''' <summary>
    ''' Circuit rows used only in memorial mode, to list the distinct panel names.
    ''' </summary>
    Dim DtAeleCir As DataTable = New DataTable
    ''' <summary>
    ''' Besides running the memorial query, this object supplies the column-name constants (_CIRQDC,
    ''' _CIRCOD, _CIRREP and the total columns) that most filters, sorts and column matches in this
    ''' form use.
    ''' </summary>
    Dim AeleCirBLL As AELECIRBLL = New AELECIRBLL
    '====================================================================
    'Tabelas e campos do banco de dados
    Dim TitTabela As String = ""
    Dim Cabecalho As String = ""
    ''' <summary>
    ''' Gives each row added to DtLayoutAll an increasing COrder value, so the writer can print
    ''' member copies in the order they were created. It is reset to 0 at the start of a load.
    ''' </summary>
    Dim CountForOrder As Integer = 0
    ''' <summary>
    ''' Reads and writes the Shared mode field. It must be set before the form's Load event runs,
    ''' because that event picks its branch from the field.
    ''' </summary>
    Public Property IdForm As String
        Set(ByVal value As String)
            mVar_IdForm = value
        End Set
        Get
            Return mVar_IdForm
        End Get
    End Property
    ''' <summary>
    ''' Disposing raises the Disposed event, so the handler below also runs when the user cancels.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Memorial mode creates the calculation report for the chosen panel. Any other mode writes the
    ''' schedule file and hands it on. Errors are logged and end the click. Finally hides the
    ''' loading label in every case, including the early Exit Sub.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Both sides are lower-cased, so 'Memorial' in any letter case selects the report
            ' branch.
            Select Case mVar_IdForm.ToLower
                Case "memorial".ToLower
                    lblLoad.Visible = True
                    ' Repaints now, so the loading label appears before the report call holds the
                    ' UI thread.
                    Refresh()
                    If cboQdc.Text = "" Then
                        MsgBox("Informe um quadro válido ou uma opção válida primeiro!", MsgBoxStyle.Information, "Quadro inválido")
                        cboQdc.Focus()
                        Exit Sub
                    Else
                        Dim LibRelAuto As New LibraryReport
                        LibRelAuto.CreateReport_MemorialDimens(cboQdc.Text)
                        LibRelAuto = Nothing
                    End If
                Case Else
                    '==============================================================
                    'Caso aconteça uma falha na criação dos dados a serem
                    'gravados no documento modelo vinculado ao layout 4
                    '==============================================================
                    If WriteLayoutQdc() = False Then Exit Sub
                    '==============================================================
                    Dim TL As New LibraryTable
                    ' Runs only after WriteLayoutQdc has rewritten the layout 4 file for the
                    ' chosen panel.
                    TL.SetFileRTF_PrintLayout4(Nothing)
                    '==============================================================
                    TL = Nothing
                    ' Saves the title to the drawing's own cfg file under the section and key that
                    ' Load reads, so the next opening shows the last title used. The path is the
                    ' install folder, then the project folder, a backslash, the drawing name and
                    ' '.cfg'.
                    Galravan_SetCfg("DIMENSIONAMENTO", "TITULO", Me.txtTitulo.Text, Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg")
            End Select


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na impressão das informações de quadros - Dimensionamentos e cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False)
        Finally
            lblLoad.Visible = False
            Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every disposal, including Cancel. It reads DimenQuadro_Bitola from the application
    ''' ini.
    ''' </summary>
    Private Sub frmPrintQuad_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        '=========================================================
        Dim DocAc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim strBitola As String
        Dim strMsg As String
        '=========================================================
        'caso tenha sido feito o dimensionamento exibido como 3D e
        'em corte transversal, volte a situação original da janela
        strBitola = Galravan_GetCfg("DimenQuadro", "DimenQuadro_Bitola", Diretorio & My.MySettings.Default.File_IniApp)
        ' An empty key is stored as 'T' before the test below, so on a fresh ini the first close
        ' acts as if 'T' had been set, and so does every later close.
        If strBitola = "" Then
            strBitola = "T"
            Galravan_SetCfg("DimenQuadro", "DimenQuadro_Bitola", strBitola, Diretorio & My.MySettings.Default.File_IniApp)
        End If
        ' Only the value 'T' queues a command on the active document. The trailing vbCr acts as
        ' Enter. SendStringToExecute queues the text with the document activated and the command
        ' not echoed.
        If strBitola = "T" Then
            strMsg = "APWR_ACIR" & vbCr
            DocAc.SendStringToExecute(strMsg, True, False, False)
        End If
        '=========================================================
    End Sub

    ''' <summary>
    ''' Sets the form up for the mode in the Shared field. The form is hidden and the progress bar
    ''' shown while data loads. An error is logged and leaves the form in whatever state it had
    ''' reached.
    ''' </summary>
    Private Sub frmPrintQuad_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Row As DataRow
        Try
            lblTitPrint.Visible = False
            txtQuadro.Visible = False
            txtTitulo.Visible = False
            lblLoad.Visible = False
            Pb.Visible = True
            Pb.Refresh()
            lblPb.Visible = True
            Me.Visible = False
            Me.Refresh()
            ' Fills the shared install folder, project name and drawing name when they are empty.
            ' The values come from the AppData section of the file named in settings, and every
            ' path built later starts from them.
            If Diretorio = "" Then
                Diretorio = GetAppInstall()
            End If
            If mVar_NameProjTactual.ToString.Trim = "" Then
                mVar_NameProjTactual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & My.MySettings.Default.File_Dratevio)
            End If
            ' The drawing name is tested for Nothing first because ToString on a Nothing String
            ' throws. A blank name is then reloaded the same way.
            If mVar_NameDgwTactual Is Nothing Then
                mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.MySettings.Default.File_Dratevio)
            Else
                If mVar_NameDgwTactual.ToString.Trim = "" Then
                    mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.MySettings.Default.File_Dratevio)
                End If
            End If
            '=====================================================================================
            Select Case mVar_IdForm.ToLower
                Case "memorial".ToLower
                    lblSubTit.Text = "Impressão de memorial - Tela"
                    lblTitulo.Text = "Impressão de memorial de cálculos - Autopower"
                    lblBody.Text = "Selecione abaixo o quadro que se deseja imprimir o memorial. Caso deseje imprimir todos os quadros, selecione a opção 'Todos os quadros'. Após a seleção das opções, a tela irá aguardar qual a ação desejada pelo usuário, mas o mesmo poderá imprimir novamente posteriormente se desejar..."
                    ' Asks for the circuit rows of the current record Id, with the panel name
                    ' property set to empty before the call.
                    AeleCirBLL.ID = Id_Tactual
                    AeleCirBLL.CIRQDC = ""
                    DtAeleCir = AeleCirBLL.S_sp_AeleCir()
                    Dim dv As DataView = New DataView(DtAeleCir)
                    ' Sorting first and then taking a distinct one-column copy gives each panel
                    ' name once, in ascending order.
                    dv.Sort = AeleCirBLL._CIRQDC & " Asc"
                    ' Added before the panel names, so index 0 is this entry and SelectedIndex = 0
                    ' below selects it.
                    cboQdc.Items.Add("Todos os quadros")
                    ' ====================================================================
                    For Each Row In dv.ToTable(True, AeleCirBLL._CIRQDC).Rows
                        cboQdc.Items.Add(Row(AeleCirBLL._CIRQDC))
                    Next
                    '======================================================================
                    ValorSelecionado = "printmemorial"
                    ' Raises SelectedIndexChanged, but AtualizarCampo is still False, so txtQuadro
                    ' is not changed.
                    cboQdc.SelectedIndex = 0
                Case Else
                    lblTitulo.Text = "Impressão de quadros - DWG"
                    lblSubTit.Text = "Impressão de Quadros..."
                    lblBody.Text = "Selecione abaixo o quadro que se deseja imprimir no desenho. Caso não queira inserir mais nenhuma informação do(s) quadro(s), clique em 'Cancelar'. Após a impressão do quadro selecionado, a tela irá ser carregada novamente, para dar a opção ao usuário por mais impressões..."
                    lblTitPrint.Visible = True
                    txtQuadro.Visible = True
                    txtTitulo.Visible = True
                    Me.Visible = False
                    Me.Refresh()
                    '==============================================================================================================
                    'Realizando a leitura do nome do título a ser exibido no layout 4 - Informações monofilares do quadro
                    '==============================================================================================================
                    Dim strTitulo As String = Galravan_GetCfg("DIMENSIONAMENTO", "TITULO", Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg")
                    ' This is the same cfg file and key that Print writes. An empty value falls
                    ' back to the default title text.
                    If strTitulo = "" Then
                        strTitulo = "Quadro de carga - "
                    End If
                    txtTitulo.Text = strTitulo
                    '==============================================================================================================
                    DtLayoutAll = LibReg.CreateTable("layoutall", 20)
                    ' LoadLayoutAll returns True, False or Nothing. Nothing (an empty query
                    ' result) converts to False here, so that case also sets ValorSelecionado to
                    ' Nothing.
                    If LoadLayoutAll() Then
                        AtualizarCampo = True
                        ' WriteLayoutQdc joins txtTitulo and txtQuadro with no separator, so this
                        ' leading space divides them. For example, 'Quadro de carga - ' and ' QD1'
                        ' give 'Quadro de carga -  QD1'. Later combo changes copy the name without
                        ' this space.
                        txtQuadro.Text = " " & cboQdc.Text
                        ' The grid shows every row of DtLayoutAll, for all panels, not just the
                        ' lines of the selected one.
                        DataGridView1.DataSource = DtLayoutAll
                        ValorSelecionado = "printqdc"
                    Else
                        ValorSelecionado = Nothing
                    End If
            End Select
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações para impressão e visualização de relatórios - Dimensionamentos e cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmPrintQuad002", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cboQdc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboQdc.KeyPress
        AutoComplete(cboQdc, e, True, Nothing, False)
    End Sub

    ''' <summary>
    ''' Keeps txtQuadro equal to the chosen panel once loading has finished. WriteLayoutQdc filters
    ''' by cboQdc.Text but prints txtQuadro in the title, so editing txtQuadro by hand changes only
    ''' the title.
    ''' </summary>
    Private Sub cboQdc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQdc.SelectedIndexChanged
        If AtualizarCampo Then
            txtQuadro.Text = cboQdc.Text
        End If
    End Sub
    ''' <summary>
    ''' Fills DtLayoutAll straight from the text file in the project folder named by FileLayoutAll.
    ''' Column 0 holds a group code and column 1 the raw line. It then lists the distinct group
    ''' codes in the combo. Returns False when the file is missing or on any error, and True
    ''' otherwise.
    ''' </summary>
    Function LoadLayoutAll_FUNCIONANDO_JANEIRO()
        Try
            '======================================================================================
            '   Realiza a leitura do arquivo que contém as informações de Resumo 
            '   dos quadros de dimensionamento. Este arquivo é gravado no momento
            '   do processamento dos dados, e após lido nas rotinas subsequentes
            '======================================================================================
            Dim FileResumo As String = Diretorio & mVar_NameProjTactual & "\" & My.MySettings.Default.FileLayoutAll
            '======================================================================================
            If My.Computer.FileSystem.FileExists(FileResumo) = False Then
                ' A missing file is reported, and the load ends with False.
                MsgBox("Não foi gerado os dados relacionados aos quadros do desenho. Verifique por favor se os cálculos foram feitos corretamente...", MsgBoxStyle.Information, "Quadros não calculados")
                Return False
            End If
            '======================================================================================
            Dim IdLine As Integer = 0
            Dim LineTxt As String = ""
            Dim QdcValue As String = ""
            '======================================================================================

            Dim CodGrp As String = ""
            '========================================================================

            Dim sr As New System.IO.StreamReader(FileResumo, Encoding.Default)
            ' Peek returns -1 at end of stream, so every line is read, including a last line
            ' without a newline.
            While sr.Peek <> -1
                LineTxt = sr.ReadLine
                If LineTxt.Trim <> "" Then
                    ' Worked example: the lines 'T', 'H', 'QD1|a', '@@A|x' and 'QD2|b' give the
                    ' rows (CABFILELAYOUT, T), (CABFILELAYOUT, H) and (QD1, QD1|a). The last two
                    ' lines both get the PrintQdcSoma_Text code, because once '@@A' sets that code
                    ' the check below never replaces it.
                    Select Case IdLine
                        Case 0, 1
                            CodGrp = "CABFILELAYOUT"
                        Case Else
                            If LineTxt.ToString.Split("|")(0) = "@@A" Then
                                CodGrp = My.MySettings.Default.PrintQdcSoma_Text
                            End If
                            ' Lines without a '|' are skipped. Continue While also skips the
                            ' IdLine increment, which changes nothing here because IdLine is
                            ' already 2 or more.
                            If LineTxt.ToString.Split("|").Length >= 2 Then
                                If CodGrp <> My.MySettings.Default.PrintQdcSoma_Text Then
                                    CodGrp = LineTxt.ToString.Split("|")(0)
                                End If
                            Else
                                Continue While
                            End If
                    End Select
                    Dim row As DataRow = DtLayoutAll.NewRow()
                    row(0) = CodGrp
                    row(1) = LineTxt
                    DtLayoutAll.Rows.Add(row)

                End If
                IdLine += 1
            End While
            sr.Close()
            sr = Nothing
            ' With only the two header rows there is no panel to list. The sort and the distinct
            ' copy use the column named Quadro, and header rows are kept out of the combo.
            If DtLayoutAll.Rows.Count > 2 Then
                Dim DV As New DataView(DtLayoutAll)
                DV.Sort = "Quadro Asc"
                For Each drow As DataRow In DV.ToTable(True, "Quadro").Rows()
                    If drow(0) <> "CABFILELAYOUT" Then
                        cboQdc.Items.Add(drow("Quadro").ToString)
                    End If
                Next
            End If

            '==============================================================================================================
            'Realizando a leitura do nome do quadro com a última impressão realizada
            '==============================================================================================================
            Dim TQdc As String = Galravan_GetCfg("DimenQuadro", "TQdc", Diretorio & My.MySettings.Default.File_IniApp)
            ' Puts the last printed panel name from the application ini into the combo text when
            ' one is stored.
            If TQdc <> "" Then
                cboQdc.Text = TQdc
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura das informações relacionadas a lista de quadros disponíveis - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmPrintQuad001", False, "", "suporte@empresa.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills DtLayoutAll from the result of the SQL in the query file rather than from the file's
    ''' lines. It adds one row per query row. Then, for each panel that is a grouping in AeleSoma,
    ''' it adds rows from a second query that also returns that grouping's members' SOMA rows.
    ''' Returns True, False, or Nothing when the query yields no rows.
    ''' </summary>
    Function LoadLayoutAll_SEMTRATARGROUPS()
        Try
            '   Realiza a leitura do arquivo que contém as informações de Resumo 
            '   dos quadros de dimensionamento. Este arquivo é gravado no momento
            '   do processamento dos dados, e após lido nas rotinas subsequentes
            '======================================================================
            Dim FileResumo As String = Diretorio & My.MySettings.Default.FileLayoutSqlConsultDimens
            ' This query file sits directly in the install folder, not in the project folder.
            If My.Computer.FileSystem.FileExists(FileResumo) = False Then
                MsgBox("Não foi gerado os dados relacionados aos quadros do desenho. Verifique por favor se os cálculos foram feitos corretamente...", MsgBoxStyle.Information, "Quadros não calculados")
                Return False
            End If
            '======================================================================
            Dim IdLine As Integer = 0
            Dim LineTxt As String = ""
            Dim CodGrp As String = ""
            Dim PrintLine As String = ""
            Dim CirSoma As String = ""
            Dim sqlQdc As String = ""
            Dim Row As DataRow
            Dim Alinhamento As String = ""
            '=======================================================================
            Dim sr As New System.IO.StreamReader(FileResumo, Encoding.Default)
            Dim dtAeleSoma As New DataTable
            ' AeleSoma rows for the current Id. The filters below use CirSoma as the grouping
            ' panel's name and CirQdc as a member panel's name.
            Dim da As New OleDb.OleDbDataAdapter("Select * From AeleSoma Where Id = " & Id_Tactual, ConnApower)
            da.Fill(dtAeleSoma)
            '======================================================================================
            While sr.Peek <> -1
                LineTxt = sr.ReadLine
                If LineTxt.Trim <> "" Then
                    Select Case IdLine
                        Case 0
                            TitTabela = LineTxt.ToString
                        Case 1
                            Cabecalho = LineTxt.ToString
                        Case 2
                            'não faço nada, pois este aqui não preciso, o campo NFA=3 é o índice de N fases
                        Case 3
                            sqlQdc = LineTxt.ToString
                        Case 5
                            CodGrp = LineTxt.ToString
                        Case Else
                    End Select
                    '==================================================================
                End If
                IdLine += 1
            End While
            sr.Close()
            sr = Nothing
            Dim sqlItens As String = ""
            Dim dtAeleCir As New DataTable
            Dim AlinhSoma As String = "³"
            '==================================================================
            Dim sqlSoma As String = ""
            da = Nothing
            ' Runs the line-3 SQL exactly as written in the file.
            da = New System.Data.OleDb.OleDbDataAdapter(sqlQdc, ConnApower)
            da.Fill(dtAeleCir)
            '==================================================================
            If Galravan_GetCfg("DimenQuadro", "Alinhamento", Diretorio & My.MySettings.Default.File_IniApp).ToString = "" Then
                ' On first use the default alignment prefix is written to the application ini.
                ' After that the ini value is used, so editing it changes the prefix on every
                ' non-key column.
                Galravan_SetCfg("DimenQuadro", "Alinhamento", AlinhSoma, Diretorio & My.MySettings.Default.File_IniApp)
            Else
                AlinhSoma = Galravan_GetCfg("DimenQuadro", "Alinhamento", Diretorio & My.MySettings.Default.File_IniApp).ToString
            End If
            '==================================================================
            If dtAeleCir.Rows.Count <= 0 Then Return Nothing
            ' Builds the line text. Panel, description and code columns are written as they are,
            ' every other column gets the alignment prefix, and each field ends with '|'. For
            ' example, panel QD1, code 1 and power 1500 give 'QD1|1|', then the prefix, '1500' and
            ' '|'.
            For Each rowp As DataRow In dtAeleCir.Rows
                Row = DtLayoutAll.NewRow()
                Row(0) = rowp("CirQDc").ToString
                sqlItens = ""
                For Each col As DataColumn In dtAeleCir.Columns
                    Select Case col.ColumnName.ToString.ToLower
                        Case AeleCirBLL._CIRQDC.ToString.ToLower, AeleCirBLL._CIRDESC.ToString.ToLower, AeleCirBLL._CIRCOD.ToString.ToLower
                            sqlItens &= rowp(col.ColumnName).ToString & "|"
                        Case Else
                            sqlItens &= AlinhSoma & rowp(col.ColumnName).ToString & "|"
                    End Select
                Next
                Row(1) = sqlItens
                Row(2) = ""
                DtLayoutAll.Rows.Add(Row)
            Next
            '=========================================================================
            If DtLayoutAll.Rows.Count > 2 Then
                ' At least three rows are needed before any panel is listed. The loop walks a
                ' distinct copy, so rows added inside it do not join the iteration.
                Dim dv = New DataView(DtLayoutAll)
                dv.Sort = "Quadro Asc"
                For Each drow As DataRow In dv.ToTable(True, "Quadro").Rows()
                    If drow(0) <> "CABFILELAYOUT" Then
                        cboQdc.Items.Add(drow("Quadro").ToString())
                        '================================================================================================
                        Dim sqlFiltro = "CirSoma = '" & drow("Quadro") & "'"
                        Dim drFiltro As DataRow() = dtAeleSoma.Select(sqlFiltro)

                        '===========================================================================================================================
                        If drFiltro.Length > 0 Then
                            For Each rowFiltro As DataRow In drFiltro
                                ' This text is appended to the file's SQL, so that SQL must end
                                ' inside a WHERE clause and have no ORDER BY of its own. AND binds
                                ' before OR, so the query returns either the file's conditions
                                ' with CirQdc equal to this panel, or any SOMA row of the current
                                ' Id whose panel is a member of this grouping.
                                sqlSoma = " AND CirQdc = ? OR " &
                                                  "(Id = " & Id_Tactual & " AND CirCod = 'SOMA' AND CirQdc IN " &
                                                  "(SELECT CirQdc FROM AELESOMA WHERE Id = " & Id_Tactual & " AND CirSoma = ?)) " &
                                                  "Order By CIRPOTW ASC"

                                Dim dtAeleCirTmp As New DataTable
                                '==================================================================
                                da = Nothing
                                da = New System.Data.OleDb.OleDbDataAdapter(sqlQdc & sqlSoma, ConnApower)
                                ' OleDb fills the '?' placeholders by position, so these two
                                ' values must be added in this order. The parameter names are not
                                ' matched.
                                da.SelectCommand.Parameters.AddWithValue("@CirQdc", drow("Quadro").ToString)
                                da.SelectCommand.Parameters.AddWithValue("@CirSoma", drow("Quadro").ToString)
                                da.Fill(dtAeleCirTmp)
                                '==================================================================
                                If dtAeleCirTmp.Rows.Count > 0 Then
                                    For Each rowp As DataRow In dtAeleCirTmp.Rows
                                        Row = DtLayoutAll.NewRow()
                                        Row(0) = rowp("CirQDc").ToString
                                        sqlItens = ""
                                        ' Walks the second query's rows using the first query's
                                        ' columns. This works because both queries share the
                                        ' SELECT list taken from the file.
                                        For Each col As DataColumn In dtAeleCir.Columns
                                            Select Case col.ColumnName.ToString.ToLower
                                                Case AeleCirBLL._CIRQDC.ToString.ToLower, AeleCirBLL._CIRDESC.ToString.ToLower, AeleCirBLL._CIRCOD.ToString.ToLower
                                                    sqlItens &= rowp(col.ColumnName).ToString & "|"
                                                Case Else
                                                    sqlItens &= AlinhSoma & rowp(col.ColumnName).ToString & "|"
                                            End Select
                                        Next
                                        Row(1) = sqlItens
                                        DtLayoutAll.Rows.Add(Row)
                                    Next
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            '==============================================================================================================
            'Realizando a leitura do nome do quadro com a última impressão realizada
            '==============================================================================================================
            Dim TQdc As String = Galravan_GetCfg("DimenQuadro", "TQdc", Diretorio & My.MySettings.Default.File_IniApp)
            If TQdc <> "" Then
                cboQdc.Text = TQdc
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura das informações relacionadas a lista de quadros disponíveis - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmPrintQuad001", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Recomputes the SOMA rows of the query result and then builds DtLayoutAll. It sums each panel
    ''' in one pass over rows sorted by panel and code, adds member SOMA totals into grouping SOMA
    ''' rows in place, and builds member copies from the computed SOMA lines. Returns True, False on
    ''' a missing file or error, or Nothing for an empty result. The Finally block always hides the
    ''' progress bar.
    ''' </summary>
    Function LoadLayoutAll_FUNCIONANDO_FEVEREIRO()
        Try
            '======================================================================================
            '   Realiza a leitura do arquivo que contém as informações de Resumo 
            '   dos quadros de dimensionamento. Este arquivo é gravado no momento
            '   do processamento dos dados, e após lido nas rotinas subsequentes
            '======================================================================================
            Dim FileResumo As String = Diretorio & My.MySettings.Default.FileLayoutSqlConsultDimens
            '======================================================================================
            If My.Computer.FileSystem.FileExists(FileResumo) = False Then
                MsgBox("Não foi gerado os dados relacionados aos quadros do desenho. Verifique por favor se os cálculos foram feitos corretamente...", MsgBoxStyle.Information, "Quadros não calculados")
                Return False
            End If
            '======================================================================================
            Dim IdLine As Integer = 0
            Dim LineTxt As String = ""
            Dim QdcValue As String = ""
            '======================================================================================

            Dim CodGrp As String = ""
            Dim PrintLine As String = ""
            Dim CirSoma As String = ""
            Dim sqlQdc As String = ""
            Dim Row As DataRow
            Dim Alinhamento As String = ""
            '======================================================================================
            Dim sr As New System.IO.StreamReader(FileResumo, Encoding.Default)
            Dim dtAeleSoma As New DataTable
            Dim da As New OleDb.OleDbDataAdapter("Select * From AeleSoma Where Id = " & Id_Tactual, ConnApower)
            da.Fill(dtAeleSoma)
            '======================================================================================
            While sr.Peek <> -1
                LineTxt = sr.ReadLine
                If LineTxt.Trim <> "" Then
                    Select Case IdLine
                        Case 0
                            TitTabela = LineTxt.ToString
                        Case 1
                            Cabecalho = LineTxt.ToString
                        Case 2
                            'não faço nada, pois este aqui não preciso, o campo NFA=3 é o índice de N fases
                        Case 3
                            ' Strips the Format wrappers so the query returns raw values that the
                            ' sums can add. For example, Format(CirPotW,"Standard") loses
                            ' 'Format(', then the quotes, then ',Standard)', leaving CirPotW.
                            sqlQdc = LineTxt.ToString
                            sqlQdc = sqlQdc.Replace("Format(", "")
                            sqlQdc = sqlQdc.Replace("""", "")
                            sqlQdc = sqlQdc.Replace(",Standard)", "")
                        Case 5
                            CodGrp = LineTxt.ToString
                        Case Else
                    End Select
                    '======================================================================================
                End If
                IdLine += 1
            End While
            sr.Close()
            sr = Nothing
            Dim sqlItens As String = ""
            Dim dtAeleCir As New DataTable
            Dim AlinhSoma As String = "³"
            '======================================================================================
            Dim sqlSoma As String = ""
            da = Nothing
            da = New OleDb.OleDbDataAdapter(sqlQdc, ConnApower)
            da.Fill(dtAeleCir)
            '======================================================================================
            If Galravan_GetCfg("DimenQuadro", "Alinhamento", Diretorio & My.MySettings.Default.File_IniApp).ToString = "" Then
                Galravan_SetCfg("DimenQuadro", "Alinhamento", AlinhSoma, Diretorio & My.MySettings.Default.File_IniApp)
            Else
                AlinhSoma = Galravan_GetCfg("DimenQuadro", "Alinhamento", Diretorio & My.MySettings.Default.File_IniApp).ToString
            End If
            '======================================================================================
            If dtAeleCir.Rows.Count <= 0 Then Return Nothing

            '===============================================================================
            '===============================================================================
            CountForOrder = 0
            Dim DvTrabQuadros As New DataView(dtAeleCir)
            ' A value of -1 means no column of that kind has been seen yet. The first match sets
            ' it to 0 before adding, and only totals of 0 or more are written, so a query without
            ' that column leaves the SOMA field untouched.
            Dim TmpPot As Double = -1
            Dim TmpPotva As Double = -1
            Dim TmpIndtm As Double = -1
            Dim TmpFa As Double = -1
            Dim TmpFb As Double = -1
            Dim TmpFc As Double = -1
            Dim TmpIp As Double = -1
            Dim TmpLastQdc As String = ""
            Dim boolInitTmpPot As Boolean = False
            '
            Pb.Maximum = DvTrabQuadros.ToTable.Rows.Count + 1
            Pb.Value = 0

            ' Sorting by panel and then by code keeps each panel's rows together, so a change of
            ' panel name marks the end of the previous panel's rows.
            DvTrabQuadros.Sort = AeleCirBLL._CIRQDC & " ASC, " & AeleCirBLL._CIRCOD & " ASC"

            For Each rowDv As DataRow In DvTrabQuadros.ToTable.Rows()
                '======================================================================================================
                Pb.Value += 1
                Pb.Refresh()
                If TmpLastQdc = "" Then
                    '==================================================================================================
                    TmpLastQdc = rowDv(AeleCirBLL._CIRQDC)
                Else
                    '==================================================================================================
                    If TmpLastQdc <> rowDv(AeleCirBLL._CIRQDC) Then
                        ' When the panel changes, the finished totals go into the previous panel's
                        ' SOMA row, formatted to 2 decimals, and the sums are reset before the
                        ' current row is added below. For example, circuits of 1000 and 500.5 W
                        ' give 1500.5, written as FormatNumber(1500.5, 2).
                        Dim dr As DataRow()

                        '==================================================================================================
                        dr = dtAeleCir.Select(AeleCirBLL._CIRQDC & " = '" & TmpLastQdc & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")

                        If dr.Count > 0 Then
                            dr(0).BeginEdit()
                            If TmpPot >= 0 Then dr(0)(AeleCirBLL._CIRPOTW) = FormatNumber(TmpPot, 2)
                            If TmpPotva >= 0 Then dr(0)(AeleCirBLL._CIRPOTVA) = FormatNumber(TmpPotva, 2)
                            If TmpIndtm >= 0 Then dr(0)(AeleCirBLL._CIRDEM) = FormatNumber(TmpIndtm, 2)
                            If TmpFa >= 0 Then dr(0)(AeleCirBLL._CIRFA) = FormatNumber(TmpFa, 2)
                            If TmpFb >= 0 Then dr(0)(AeleCirBLL._CIRFB) = FormatNumber(TmpFb, 2)
                            If TmpFc >= 0 Then dr(0)(AeleCirBLL._CIRFC) = FormatNumber(TmpFc, 2)
                            If TmpIp >= 0 Then dr(0)(AeleCirBLL._CIRIP) = FormatNumber(TmpIp, 2)
                            dr(0).EndEdit()
                        End If
                        '==================================================================================================
                        TmpLastQdc = rowDv(AeleCirBLL._CIRQDC).ToString
                        TmpPot = -1
                        TmpPotva = -1
                        TmpIndtm = -1
                        TmpFa = -1
                        TmpFb = -1
                        TmpFc = -1
                        TmpIp = -1
                        '==================================================================================================
                    End If
                    '======================================================================================================
                End If
                '==================================================================================================
                For Each col As DataColumn In dtAeleCir.Columns
                    '==============================================================================================
                    If rowDv(AeleCirBLL._CIRCOD) <> "SOMA" Then
                        '==========================================================================================
                        Select Case col.ColumnName.ToString.ToLower
                            ' Only non-SOMA rows are added, so a panel's own SOMA value is never
                            ' summed into itself. DBNull values add nothing.
                            Case AeleCirBLL._CIRPOTW.ToString.ToLower
                                If TmpPot = -1 Then TmpPot = 0
                                If rowDv(AeleCirBLL._CIRPOTW) IsNot DBNull.Value Then TmpPot += rowDv(AeleCirBLL._CIRPOTW)
                            Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                                If TmpPotva = -1 Then TmpPotva = 0
                                If rowDv(AeleCirBLL._CIRPOTVA) IsNot DBNull.Value Then TmpPotva += rowDv(AeleCirBLL._CIRPOTVA)
                            Case AeleCirBLL._CIRDEM.ToString.ToLower
                                If TmpIndtm = -1 Then TmpIndtm = 0
                                If rowDv(AeleCirBLL._CIRDEM) IsNot DBNull.Value Then TmpIndtm += rowDv(AeleCirBLL._CIRDEM)

                            Case AeleCirBLL._CIRFA.ToString.ToLower
                                If TmpFa = -1 Then TmpFa = 0
                                If rowDv(AeleCirBLL._CIRFA) IsNot DBNull.Value Then TmpFa += rowDv(AeleCirBLL._CIRFA)
                            Case AeleCirBLL._CIRFB.ToString.ToLower
                                If TmpFb = -1 Then TmpFb = 0
                                If rowDv(AeleCirBLL._CIRFB) IsNot DBNull.Value Then TmpFb += rowDv(AeleCirBLL._CIRFB)
                            Case AeleCirBLL._CIRFC.ToString.ToLower
                                If TmpFc = -1 Then TmpFc = 0
                                If rowDv(AeleCirBLL._CIRFC) IsNot DBNull.Value Then TmpFc += rowDv(AeleCirBLL._CIRFC)
                            Case AeleCirBLL._CIRIP.ToString.ToLower
                                If TmpIp = -1 Then TmpIp = 0
                                If rowDv(AeleCirBLL._CIRIP) IsNot DBNull.Value Then TmpIp += rowDv(AeleCirBLL._CIRIP)
                        End Select

                    End If
                    '==============================================================================================
                Next
                '======================================================================================================
            Next
            '======================================================================================================
            Pb.Value = 0
            '======================================================================================================
            'Essa parte é para criar os agrupamentos, KVA único....
            Dim DvAeleSoma As New DataView(dtAeleSoma)
            Dim iCirRep As Integer = 1
            Pb.Maximum = DvAeleSoma.ToTable.Rows.Count + 1
            ' For each distinct triple of grouping, member and repetition, the member's SOMA
            ' totals are carried into the grouping's SOMA row.
            For Each rowDv As DataRow In DvAeleSoma.ToTable(True, "CirSoma", AeleCirBLL._CIRQDC, AeleCirBLL._CIRREP).Rows
                '======================================================================================================
                Pb.Value += 1
                Pb.Refresh()
                '======================================================================================================
                Dim tmppesquisa As New DataView(dtAeleCir)
                Dim boltmppesquisa As Boolean = True
                '===========================================================
                tmppesquisa.RowFilter = AeleCirBLL._CIRQDC & " = '" & rowDv("CirSoma") & "'"
                ' False when the grouping panel has no rows of its own in the query result.
                If tmppesquisa.Count < 1 Then boltmppesquisa = False
                '===========================================================
                Dim drCir As DataRow() = dtAeleCir.Select(AeleCirBLL._CIRQDC & " = '" & rowDv(AeleCirBLL._CIRQDC) & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")
                Dim drCir2 As DataRow() = dtAeleCir.Select(AeleCirBLL._CIRQDC & " = '" & rowDv("CirSoma") & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")
                '=======================================================================================================
                If drCir.Length > 0 Then
                    drCir2(0).BeginEdit()
                    iCirRep = CInt(rowDv(AeleCirBLL._CIRREP))
                    If iCirRep = 0 Then iCirRep = 1
                    ' The repetition is read and defaulted to 1 but then set to 1, so the totals
                    ' below are carried unscaled.
                    iCirRep = 1
                    '=======================================================================================================
                    For Each col As DataColumn In dtAeleCir.Columns
                        Select Case col.ColumnName.ToString.ToLower
                            Case AeleCirBLL._CIRPOTW.ToString.ToLower
                                If drCir(0).Item(AeleCirBLL._CIRPOTW) IsNot DBNull.Value Then
                                    ' When the grouping has its own rows, the member's value is
                                    ' added to the grouping's SOMA value. Otherwise the member's
                                    ' value replaces it.
                                    If boltmppesquisa Then
                                        drCir2(0)(AeleCirBLL._CIRPOTW) += drCir(0).Item(AeleCirBLL._CIRPOTW) * iCirRep
                                    Else
                                        drCir2(0).Item(AeleCirBLL._CIRPOTW) = drCir(0).Item(AeleCirBLL._CIRPOTW) * iCirRep
                                    End If
                                End If
                            Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                                If drCir(0).Item(AeleCirBLL._CIRPOTVA) IsNot DBNull.Value Then
                                    If boltmppesquisa Then
                                        drCir2(0)(AeleCirBLL._CIRPOTVA) += drCir(0).Item(AeleCirBLL._CIRPOTVA) * iCirRep
                                    Else
                                        drCir2(0).Item(AeleCirBLL._CIRPOTVA) = drCir(0).Item(AeleCirBLL._CIRPOTVA) * iCirRep
                                    End If
                                End If
                            Case AeleCirBLL._CIRDEM.ToString.ToLower
                                If drCir(0).Item(AeleCirBLL._CIRDEM) IsNot DBNull.Value Then
                                    If boltmppesquisa Then
                                        drCir2(0)(AeleCirBLL._CIRDEM) += drCir(0).Item(AeleCirBLL._CIRDEM) * iCirRep
                                    Else
                                        drCir2(0).Item(AeleCirBLL._CIRDEM) = drCir(0).Item(AeleCirBLL._CIRDEM) * iCirRep
                                    End If
                                End If
                            Case AeleCirBLL._CIRFA.ToString.ToLower
                                If drCir(0).Item(AeleCirBLL._CIRFA) IsNot DBNull.Value Then
                                    If boltmppesquisa Then
                                        drCir2(0)(AeleCirBLL._CIRFA) += drCir(0).Item(AeleCirBLL._CIRFA) * iCirRep
                                    Else
                                        drCir2(0).Item(AeleCirBLL._CIRFA) = drCir(0).Item(AeleCirBLL._CIRFA) * iCirRep
                                    End If
                                End If
                            Case AeleCirBLL._CIRFB.ToString.ToLower
                                If drCir(0).Item(AeleCirBLL._CIRFB) IsNot DBNull.Value Then
                                    If boltmppesquisa Then
                                        drCir2(0)(AeleCirBLL._CIRFB) += drCir(0).Item(AeleCirBLL._CIRFB) * iCirRep
                                    Else
                                        drCir2(0).Item(AeleCirBLL._CIRFB) = drCir(0).Item(AeleCirBLL._CIRFB) * iCirRep
                                    End If
                                End If
                            Case AeleCirBLL._CIRFC.ToString.ToLower
                                If drCir(0).Item(AeleCirBLL._CIRFC) IsNot DBNull.Value Then
                                    If boltmppesquisa Then
                                        drCir2(0)(AeleCirBLL._CIRFC) += drCir(0).Item(AeleCirBLL._CIRFC) * iCirRep
                                    Else
                                        drCir2(0).Item(AeleCirBLL._CIRFC) = drCir(0).Item(AeleCirBLL._CIRFC) * iCirRep
                                    End If
                                End If
                            Case AeleCirBLL._CIRIP.ToString.ToLower
                                If drCir(0).Item(AeleCirBLL._CIRIP) IsNot DBNull.Value Then
                                    If boltmppesquisa Then
                                        drCir2(0)(AeleCirBLL._CIRIP) += drCir(0).Item(AeleCirBLL._CIRIP) * iCirRep
                                    Else
                                        drCir2(0).Item(AeleCirBLL._CIRIP) = drCir(0).Item(AeleCirBLL._CIRIP) * iCirRep
                                    End If
                                End If
                        End Select
                    Next
                    '=======================================================================================================
                    drCir2(0).EndEdit()
                End If
            Next
            Pb.Value = 0
            '======================================================================================================
            Pb.Maximum = dtAeleCir.Rows.Count
            '=======================================================================================================
            Dim LastGrFilter As String = ""
            '=======================================================================================================
            For Each rowp As DataRow In dtAeleCir.Rows
                '=======================================================================================================
                Pb.Value += 1
                Pb.Refresh()
                ' One DtLayoutAll row per query row, in query order. Column 0 gets the panel name.
                Row = DtLayoutAll.NewRow()
                Row(0) = rowp("CirQDc").ToString
                sqlItens = ""
                ' Panel, description and code fields carry no prefix, and all other fields carry
                ' the alignment prefix. The code and total columns are also copied to same-named
                ' DtLayoutAll columns. Double and Integer values print with 2 decimals. Other
                ' types, such as text or Decimal, print as their ToString gives them.
                For Each col As DataColumn In dtAeleCir.Columns
                    Select Case col.ColumnName.ToString.ToLower
                        Case AeleCirBLL._CIRQDC.ToString.ToLower, AeleCirBLL._CIRDESC.ToString.ToLower
                            LastGrFilter = ""
                        Case AeleCirBLL._CIRCOD.ToString.ToLower
                            Row(AeleCirBLL._CIRCOD) = rowp(col.ColumnName).ToString.Trim
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRCOD.ToString.ToLower
                        Case AeleCirBLL._CIRPOTW.ToString.ToLower
                            Row(AeleCirBLL._CIRPOTW) = rowp(AeleCirBLL._CIRPOTW)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRPOTW.ToString.ToLower
                        Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                            Row(AeleCirBLL._CIRPOTVA) = rowp(AeleCirBLL._CIRPOTVA)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRPOTVA.ToString.ToLower
                        Case AeleCirBLL._CIRDEM.ToString.ToLower
                            Row(AeleCirBLL._CIRDEM) = rowp(AeleCirBLL._CIRDEM)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRDEM.ToString.ToLower
                        Case AeleCirBLL._CIRFA.ToString.ToLower
                            Row(AeleCirBLL._CIRFA) = rowp(AeleCirBLL._CIRFA)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRFA.ToString.ToLower
                        Case AeleCirBLL._CIRFB.ToString.ToLower
                            Row(AeleCirBLL._CIRFB) = rowp(AeleCirBLL._CIRFB)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRFB.ToString.ToLower
                        Case AeleCirBLL._CIRFC.ToString.ToLower
                            Row(AeleCirBLL._CIRFC) = rowp(AeleCirBLL._CIRFC)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRFC.ToString.ToLower
                        Case AeleCirBLL._CIRIP.ToString.ToLower
                            Row(AeleCirBLL._CIRIP) = rowp(AeleCirBLL._CIRIP)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRIP.ToString.ToLower
                        Case Else
                            LastGrFilter = ""
                            sqlItens &= AlinhSoma
                    End Select

                    If TypeOf (rowp(col.ColumnName)) Is Double Or TypeOf (rowp(col.ColumnName)) Is Integer Then
                        sqlItens &= FormatNumber(Double.Parse("0" & rowp(col.ColumnName).ToString), 2) & "|"
                    Else
                        sqlItens &= rowp(col.ColumnName).ToString & "|"
                    End If
                    LastGrFilter = ""
                Next
                Row("Linha") = sqlItens
                Row("CodGrp") = ""
                Row(AeleCirBLL._CIRREP) = 1
                ' SOMA rows get 5000 added to COrder, so while fewer than 5000 rows have been
                ' added they sort after the other rows of the same panel. For example, counter 12
                ' gives 5012 for a SOMA row and 12 for any other row.
                If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then
                    Row("COrder") = CountForOrder + 5000
                Else
                    Row("COrder") = CountForOrder
                End If
                DtLayoutAll.Rows.Add(Row)
                CountForOrder += 1
            Next
            '==========================================================================================================
            Pb.Value = 0
            Pb.Maximum = DtLayoutAll.Rows.Count
            Dim RepCir As Integer = 0
            Dim CodgrpCir As String = ""
            '======================================================================================================
            If DtLayoutAll.Rows.Count > 2 Then
                ' Second pass: for every grouping panel, each member's SOMA line is copied into a
                ' new row whose CodGrp is the grouping's name. WriteLayoutQdc prints these copies
                ' inside the grouping's schedule.
                Dim DV As New DataView(DtLayoutAll)
                DV.Sort = AeleCirBLL._CIRQDC & " Asc"
                For Each drow As DataRow In DV.ToTable(True, AeleCirBLL._CIRQDC.ToString).Rows()
                    Pb.Value += 1
                    Pb.Refresh()
                    If drow(0) <> "CABFILELAYOUT" Then
                        cboQdc.Items.Add(drow(AeleCirBLL._CIRQDC.ToString).ToString)
                        Dim drFiltro As DataRow() = dtAeleSoma.Select("CirSoma = '" & drow(AeleCirBLL._CIRQDC.ToString) & "'")
                        CodgrpCir = drow(AeleCirBLL._CIRQDC.ToString)
                        If drFiltro.Length > 0 Then
                            For Each rowFiltro As DataRow In drFiltro
                                Dim sqlNewRow As String = ""
                                ' Indexing with (0) throws when a member has no SOMA row in the
                                ' query result. The Catch then logs the error and returns False.
                                Dim drQdcForSoma As DataRow = dtAeleCir.Select(AeleCirBLL._CIRQDC & " = '" & rowFiltro(AeleCirBLL._CIRQDC).ToString & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")(0)
                                Dim drQdcForSomaPrintLayoutAll As DataRow() = DtLayoutAll.Select(AeleCirBLL._CIRQDC.ToString & " = '" & rowFiltro(AeleCirBLL._CIRQDC).ToString & "' And " & AeleCirBLL._CIRCOD.ToString & " = 'SOMA'")
                                '======================================================================================================================================================================
                                If drQdcForSomaPrintLayoutAll.Count > 0 Then
                                    '=================================================================================================================================================================
                                    iCirRep = CInt(rowFiltro(AeleCirBLL._CIRREP))
                                    sqlNewRow = ""
                                    ' Each total of the member's SOMA line is multiplied by the
                                    ' member's repetition from AeleSoma. For example, repetition 3
                                    ' and a member SOMA power of 1200 give FormatNumber(3600, 2)
                                    ' in both the row column and the line text.
                                    Dim RowNewCirSoma As DataRow = DtLayoutAll.NewRow
                                    sqlItens = ""
                                    '=================================================================================================================================================================
                                    For Each col As DataColumn In dtAeleCir.Columns
                                        Select Case col.ColumnName.ToString.ToLower
                                            Case AeleCirBLL._CIRQDC.ToString.ToLower
                                                sqlNewRow = drQdcForSoma(AeleCirBLL._CIRQDC).ToString
                                            Case AeleCirBLL._CIRCOD.ToString.ToLower
                                                sqlNewRow = "SOMA"
                                            Case AeleCirBLL._CIRDESC.ToString.ToLower
                                                sqlNewRow = drQdcForSoma(AeleCirBLL._CIRDESC).ToString
                                            Case AeleCirBLL._CIRPOTW.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTW) Is DBNull.Value Then RowNewCirSoma(AeleCirBLL._CIRPOTW) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTW).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTW).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTVA) Is DBNull.Value Then RowNewCirSoma(AeleCirBLL._CIRPOTVA) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTVA).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTVA).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRDEM.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRDEM) Is DBNull.Value Then RowNewCirSoma(AeleCirBLL._CIRDEM) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRDEM).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRDEM).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRFA.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFA) Is DBNull.Value Then RowNewCirSoma(AeleCirBLL._CIRFA) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFA).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFA).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRFB.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFB) Is DBNull.Value Then RowNewCirSoma(AeleCirBLL._CIRFB) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFB).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFB).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRFC.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFC) Is DBNull.Value Then RowNewCirSoma(AeleCirBLL._CIRFC) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFC).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFC).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRIP.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRIP) Is DBNull.Value Then RowNewCirSoma(AeleCirBLL._CIRIP) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRIP).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRIP).ToString) * iCirRep, 2).ToString
                                            Case Else
                                                sqlItens &= AlinhSoma
                                                If IsNumeric(drQdcForSoma(col.ColumnName.ToString).ToString) Then
                                                    ' Commas become dots before the other numeric fields
                                                    ' of the member's SOMA row are formatted to 2
                                                    ' decimals.
                                                    sqlNewRow = FormatNumber(drQdcForSoma(col.ColumnName.ToString).ToString.Replace(",", "."), 2).ToString
                                                Else
                                                    sqlNewRow = drQdcForSoma(col.ColumnName.ToString).ToString
                                                End If
                                        End Select
                                        sqlItens &= sqlNewRow & "|"
                                    Next
                                    '===============================================================================================================================================================
                                    RowNewCirSoma(AeleCirBLL._CIRQDC) = rowFiltro(AeleCirBLL._CIRQDC).ToString
                                    ' The copy keeps the member's panel name but gets code SOMA,
                                    ' the grouping's name as CodGrp, and the repetition. The
                                    ' writer therefore finds it by CodGrp while leaving out the
                                    ' grouping's own rows.
                                    RowNewCirSoma(AeleCirBLL._CIRCOD) = "SOMA"
                                    RowNewCirSoma("CodGrp") = CodgrpCir
                                    RowNewCirSoma("Linha") = sqlItens
                                    RowNewCirSoma("COrder") = CountForOrder
                                    RowNewCirSoma(AeleCirBLL._CIRREP) = iCirRep
                                    '===============================================================================================================================================================
                                    DtLayoutAll.Rows.Add(RowNewCirSoma)
                                    '===============================================================================================================================================================
                                    CountForOrder += 1
                                    '===============================================================================================================================================================
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            '==============================================================================================================
            'Realizando a leitura do nome do quadro com a última impressão realizada
            '==============================================================================================================
            Dim TQdc As String = Galravan_GetCfg("DimenQuadro", "TQdc", Diretorio & My.MySettings.Default.File_IniApp)
            If TQdc <> "" Then
                cboQdc.Text = TQdc
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura das informações relacionadas a lista de quadros disponíveis - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmPrintQuad001", False, "", "suporte@empresa.example", False)
            Return False
        Finally
            Pb.Value = 0
            Pb.Visible = False
            lblPb.Visible = False
            Refresh()
        End Try

    End Function
    ''' <summary>
    ''' Looks up pairs of SOMA rows in DtOriginal by panel names taken from AeleSOMA and adds six
    ''' total columns of one row into the other, editing DtOriginal in place. The same table is
    ''' returned with or without an error. A missing SOMA row makes Select(...)(0) throw, and the
    ''' error is logged.
    ''' </summary>
    Function GALRAVAN_ReturnList_QuadroAgrupado_Recursivo_AJUSTARNODATATABLE(ByVal DtOriginal As DataTable) As DataTable
        Try
            Dim da As OleDb.OleDbDataAdapter
            Dim dtQuadro As New DataTable, dt As New DataTable
            '======================================================================================================
            da = New OleDb.OleDbDataAdapter("Select Distinct CirSoma From AeleSOMA Where Id = " & Id_Tactual, ConnApower)
            da.Fill(dtQuadro)
            Dim SearchPot As String = ""
            da = Nothing
            da = New OleDb.OleDbDataAdapter("Select Distinct CirQdc from AELESOMA where Id = " & Id_Tactual, ConnApower)
            da.Fill(dt)
            Dim rowCsSoma As DataRow()
            For Each row As DataRow In dt.Rows
                ' Only panels that are listed as members and are also groupings find matches here.
                rowCsSoma = dtQuadro.Select("CirSoma = '" & row("CirQdc") & "'")
                For Each row2 As DataRow In rowCsSoma
                    Dim CirSoma As String = row2("CirSoma")
                    Dim rowCsSoma2 As DataRow() = dtQuadro.Select("CirSoma = '" & row("CirQdc") & "'")
                    If rowCsSoma2.Length > 0 Then

                        Dim drOrigin As DataRow = DtOriginal.Select("CirQDC = '" & rowCsSoma2(0)("CirSoma") & "' And CirCod = 'SOMA'")(0)
                        Dim drDestino As DataRow = DtOriginal.Select("CirQdc = '" & CirSoma & "' And CirCod = 'SOMA'")(0)

                        drDestino.BeginEdit()
                        ' The '+=' on DataRow items is late-bound. A DBNull on either side throws
                        ' and ends the whole pass through the Catch.
                        drDestino("CIRPOTW") += drOrigin("CIRPOTW")
                        drDestino("CIRPOTVA") += drOrigin("CIRPOTVA")
                        drDestino("CIRDEM") += drOrigin("CIRDEM")
                        drDestino("CIRFA") += drOrigin("CIRFA")
                        drDestino("CIRFB") += drOrigin("CIRFB")
                        drDestino("CIRFC") += drOrigin("CIRFC")
                        drDestino.EndEdit()
                    End If
                Next
            Next

            Return DtOriginal
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na validação das informações de sub-níveis de agrupamento de quadros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False)
            Return DtOriginal
        End Try

    End Function
    ''' <summary>
    ''' Overwrites the SOMA rows of grouping panels in DtOriginal with values read from one .dat
    ''' file per grouping in the project folder. Returns True when done. Returns False when a file
    ''' is missing, when no columns were read, or on an error. LoadLayoutAll ignores the result, so
    ''' rows already overwritten stay changed.
    ''' </summary>
    Function GALRAVAN_ReturnList_QuadroAgrupado_Recursivo(ByVal DtOriginal As DataTable)
        Try
            Dim dtFilesDat As New DataTable
            '=========================================================================================================================
            Dim i As Integer = 0
            Dim bolCountCol As Boolean = False
            '=========================================================================================================================
            Dim dtQdcSoma As New DataTable
            Dim dtIndex As New DataTable
            '=========================================================================================================================
            Dim da As New OleDb.OleDbDataAdapter("Select Distinct CirSoma From AeleSOMA Where Id = " & Id_Tactual, ConnApower)
            da.Fill(dtQdcSoma)
            Dim SearchPot As String = ""
            da = Nothing
            ' The UNION lists every panel name that appears as a member or as a grouping. Its
            ' single column takes the name CirQdc from the first SELECT, which is why
            ' rowIndex("CirQdc") works for both kinds of name.
            da = New OleDb.OleDbDataAdapter("Select Distinct CirQdc from AELESOMA where Id = " & Id_Tactual & " UNION Select Distinct CirSOMA from AELESOMA where Id = " & Id_Tactual, ConnApower)
            da.Fill(dtIndex)
            '=========================================================================================================================
            Dim rowCsSoma As DataRow()
            '=========================================================================================================================
            For Each rowIndex As DataRow In dtIndex.Rows
                '=========================================================================================================================
                'Pesquisa os arquivos dats para todos os quadros linkados a um determinado agrupamento
                '=========================================================================================================================
                rowCsSoma = dtQdcSoma.Select("CirSoma = '" & rowIndex("CirQdc") & "'")
                ' Only names that are groupings match, and each grouping's .dat file is read once.
                For Each rowQdcSoma As DataRow In rowCsSoma
                    '=========================================================================================================================
                    Dim CirSoma As String = rowQdcSoma("CirSoma")
                    Dim FileDat As String = Diretorio & mVar_NameProjTactual & "\" & CirSoma & ".dat"
                    ' A missing .dat file stops the method at once with a message and returns
                    ' False. Files already read are discarded with the local table.
                    If My.Computer.FileSystem.FileExists(FileDat) = False Then
                        MsgBox("Verifique por favor se no formulário de dimensionamento de quadros se o " & CirSoma & " com os agrupamentos foi calculado corretamente. Está faltando informações relacionadas ao agrupamento em questão para sua impressão!", MsgBoxStyle.Information, "Informações pendentes")
                        Return False
                    Else
                        Dim DataFile As Object
                        '=========================================================================================================================
                        Dim sr As New System.IO.StreamReader(FileDat, Encoding.Default)
                        Dim LineCount As Integer = 0
                        Try
                        '=========================================================================================================================
                        While sr.Peek <> -1
                            DataFile = sr.ReadLine
                            If DataFile.Trim <> "" Then
                                Select Case LineCount
                                    Case 0
                                        LineCount += 1
                                        ' Columns come only from the header line of the first file
                                        ' read. Later files' header lines are skipped, because
                                        ' LineCount starts at 0 for each file while bolCountCol
                                        ' stays True. Every column is typed String, and blank
                                        ' header names are dropped.
                                        If bolCountCol = False Then
                                            bolCountCol = True
                                            Dim strCab As String = DataFile.ToString
                                            Dim arrCab As Object = strCab.Split("|")
                                            For Each col As Object In arrCab
                                                If col.ToString.Trim <> "" Then dtFilesDat.Columns.Add(CStr(col), GetType(String))
                                            Next
                                        End If
                                    Case Else
                                        Dim strLin As String = DataFile.ToString
                                        Dim arrLin As Object = strLin.Split("|")
                                        i = 0
                                        Dim dr As DataRow = dtFilesDat.NewRow
                                        ' Fields are stored by position, so a line's fields must
                                        ' line up with the header columns. Numeric fields are
                                        ' parsed with commas turned into dots under the invariant
                                        ' culture, so '1234,5' becomes 1234.5.
                                        For Each item As Object In arrLin
                                            If IsNumeric(item.ToString) Then
                                                dr(i) = Double.Parse(item.ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                                            Else
                                                dr(i) = item.ToString
                                            End If
                                            i += 1
                                        Next
                                        dtFilesDat.Rows.Add(dr)
                                End Select
                            End If
                        End While
                        Finally
                            ' This inner Finally closes the reader even when a line fails to
                            ' parse.
                            sr.Close()
                        End Try
                        sr = Nothing
                    End If
                Next
            Next
            If dtFilesDat.Columns.Count <= 0 Then
                Return False
            End If
            Dim sOrdem As String = ""
            Dim dv As New DataView(dtFilesDat)
            ' Only the SOMA rows of the .dat files are used. Each one overwrites the SOMA row of
            ' the same panel in DtOriginal.
            dv.RowFilter = "CirCod = 'SOMA'"
            For Each drow As DataRow In dv.ToTable().Rows
                For Each row In DtOriginal.Select("CirCod = 'SOMA' And CirQdc = '" & drow("CirQDC") & "'")
                    row.BeginEdit()
                    For Each col In DtOriginal.Columns
                        ' Copies every DtOriginal column whose name contains upper-case 'CIR',
                        ' because the match is case-sensitive. CIRREP is left out, so the
                        ' repetition keeps its computed value. A column missing from the .dat
                        ' header throws and ends the copy through the Catch.
                        If col.ToString().Contains("CIR") And col.ToString() <> "CIRREP" Then
                            row(col.ToString()) = drow(col.ToString())
                        End If
                    Next
                    row.EndEdit()
                Next
            Next

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na validação das informações de sub-níveis de agrupamento de quadros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads the rows that WriteLayoutQdc prints. It reads the query file and runs its SQL, totals
    ''' each panel's circuits into its SOMA row, then adds member SOMA totals, each times its
    ''' repetition, into each grouping's SOMA row. Next it lets the .dat files overwrite grouping
    ''' totals. Finally it writes one DtLayoutAll row per query row plus one scaled copy per
    ''' grouping member. Returns True, False, or Nothing for an empty result.
    ''' </summary>
    Function LoadLayoutAll()
        Try
            '======================================================================================
            '   Realiza a leitura do arquivo que contém as informações de Resumo 
            '   dos quadros de dimensionamento. Este arquivo é gravado no momento
            '   do processamento dos dados, e após lido nas rotinas subsequentes
            '======================================================================================
            Dim FileResumo As String = Diretorio & My.MySettings.Default.FileLayoutSqlConsultDimens
            '======================================================================================
            If My.Computer.FileSystem.FileExists(FileResumo) = False Then
                MsgBox("Não foi gerado os dados relacionados aos quadros do desenho. Verifique por favor se os cálculos foram feitos corretamente...", MsgBoxStyle.Information, "Quadros não calculados")
                Return False
            End If
            '======================================================================================
            Dim IdLine As Integer = 0
            Dim LineTxt As String = ""
            Dim QdcValue As String = ""
            '======================================================================================

            Dim CodGrp As String = ""
            Dim PrintLine As String = ""
            Dim CirSoma As String = ""
            Dim sqlQdc As String = ""
            Dim Row As DataRow
            Dim Alinhamento As String = ""
            '======================================================================================
            Dim sr As New System.IO.StreamReader(FileResumo, Encoding.Default)
            Dim dtAeleSoma As New DataTable
            Dim dtAeleCir As New DataTable
            ' AeleSoma holds the member-to-grouping links and repetitions. AeleCir supplies the
            ' CIRNFA, CIRCONSDEC and CIRTEN values of each panel's SOMA row, which the current
            ' calculation below uses.
            Dim da As New OleDb.OleDbDataAdapter("Select * From AeleSoma Where Id = " & Id_Tactual, ConnApower)
            da.Fill(dtAeleSoma)
            da = Nothing
            da = New OleDb.OleDbDataAdapter("Select * From AeleCir Where Id = " & Id_Tactual, ConnApower)
            da.Fill(dtAeleCir)
            '======================================================================================
            Dim i As Integer = 0
            While sr.Peek <> -1
                LineTxt = sr.ReadLine
                If LineTxt.Trim <> "" Then
                    Select Case IdLine
                        Case 0
                            TitTabela = LineTxt.ToString
                        Case 1
                            Cabecalho = LineTxt.ToString
                        Case 2
                            'não faço nada, pois este aqui não preciso, o campo NFA=3 é o índice de N fases
                        Case 3
                            ' The Format wrappers are removed here too, so the totals come back as
                            ' raw values that can be summed.
                            sqlQdc = LineTxt.ToString
                            sqlQdc = sqlQdc.Replace("Format(", "")
                            sqlQdc = sqlQdc.Replace("""", "")
                            sqlQdc = sqlQdc.Replace(",Standard)", "")
                        Case 5
                            CodGrp = LineTxt.ToString
                        Case Else
                    End Select
                    '==================================================================
                End If
                IdLine += 1
            End While
            sr.Close()
            sr = Nothing
            Dim sqlItens As String = ""
            Dim dtQdc As New DataTable
            Dim AlinhSoma As String = "³"
            Dim sqlSoma As String = ""
            Dim RowNewCirSoma As DataRow
            '==================================================================
            da = Nothing
            da = New OleDb.OleDbDataAdapter(sqlQdc, ConnApower)
            da.Fill(dtQdc)
            '==================================================================
            If Galravan_GetCfg("DimenQuadro", "Alinhamento", Diretorio & My.MySettings.Default.File_IniApp).ToString = "" Then
                Galravan_SetCfg("DimenQuadro", "Alinhamento", AlinhSoma, Diretorio & My.MySettings.Default.File_IniApp)
            Else
                AlinhSoma = Galravan_GetCfg("DimenQuadro", "Alinhamento", Diretorio & My.MySettings.Default.File_IniApp).ToString
            End If
            '==================================================================
            If dtQdc.Rows.Count <= 0 Then Return Nothing
            ' COrder numbering restarts at 0 for this load.
            CountForOrder = 0
            Dim drCirSoma As DataRow()
            '===================================================================
            Dim DvTrabQuadros As New DataView(dtQdc)
            Dim TmpPot As Double = -1
            Dim TmpPotva As Double = -1
            Dim TmpIndtm As Double = -1
            Dim TmpFa As Double = -1
            Dim TmpFb As Double = -1
            Dim TmpFc As Double = -1
            Dim TmpIp As Double = -1
            Dim TmpLastQdc As String = ""
            Dim boolInitTmpPot As Boolean = False
            Dim vTmpInnt As Double = 0
            '
            Pb.Maximum = DvTrabQuadros.ToTable.Rows.Count + 1
            Pb.Value = 0

            Dim DvQdcOrdem As New DataView(dtQdc)
            DvQdcOrdem.Sort = AeleCirBLL._CIRQDC & " Asc"
            ' Step 1: each panel, in name order, is filtered out of dtQdc, its non-SOMA rows are
            ' summed, and the totals then go into that panel's SOMA row.
            For Each rowDv As DataRow In DvQdcOrdem.ToTable(True, AeleCirBLL._CIRQDC).Rows()
                DvTrabQuadros.RowFilter = AeleCirBLL._CIRQDC & " = '" & rowDv(AeleCirBLL._CIRQDC).ToString & "'"
                DvTrabQuadros.Sort = AeleCirBLL._CIRCOD & " ASC"
                For Each rowDvItens As DataRow In DvTrabQuadros.ToTable.Rows()
                    '======================================================================================================
                    Pb.Value += 1
                    Pb.Refresh()
                    ' After the inner loop this holds the panel just summed, because the view
                    ' contains only that panel's rows.
                    TmpLastQdc = rowDvItens(AeleCirBLL._CIRQDC)
                    For Each col As DataColumn In dtQdc.Columns
                        If rowDvItens(AeleCirBLL._CIRCOD) <> "SOMA" Then
                            Select Case col.ColumnName.ToString.ToLower
                                Case AeleCirBLL._CIRPOTW.ToString.ToLower
                                    If TmpPot = -1 Then TmpPot = 0
                                    If rowDvItens(AeleCirBLL._CIRPOTW) IsNot DBNull.Value Then TmpPot += rowDvItens(AeleCirBLL._CIRPOTW)
                                Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                                    If TmpPotva = -1 Then TmpPotva = 0
                                    If rowDvItens(AeleCirBLL._CIRPOTVA) IsNot DBNull.Value Then TmpPotva += rowDvItens(AeleCirBLL._CIRPOTVA)
                                Case AeleCirBLL._CIRDEM.ToString.ToLower
                                    If TmpIndtm = -1 Then TmpIndtm = 0
                                    If rowDvItens(AeleCirBLL._CIRDEM) IsNot DBNull.Value Then TmpIndtm += rowDvItens(AeleCirBLL._CIRDEM)
                                Case AeleCirBLL._CIRFA.ToString.ToLower
                                    If TmpFa = -1 Then TmpFa = 0
                                    If rowDvItens(AeleCirBLL._CIRFA) IsNot DBNull.Value Then TmpFa += rowDvItens(AeleCirBLL._CIRFA)
                                Case AeleCirBLL._CIRFB.ToString.ToLower
                                    If TmpFb = -1 Then TmpFb = 0
                                    If rowDvItens(AeleCirBLL._CIRFB) IsNot DBNull.Value Then TmpFb += rowDvItens(AeleCirBLL._CIRFB)
                                Case AeleCirBLL._CIRFC.ToString.ToLower
                                    If TmpFc = -1 Then TmpFc = 0
                                    If rowDvItens(AeleCirBLL._CIRFC) IsNot DBNull.Value Then TmpFc += rowDvItens(AeleCirBLL._CIRFC)
                                Case AeleCirBLL._CIRIP.ToString.ToLower
                                    If TmpIp = -1 Then TmpIp = 0
                                    If rowDvItens(AeleCirBLL._CIRIP) IsNot DBNull.Value Then TmpIp += rowDvItens(AeleCirBLL._CIRIP)
                            End Select
                        End If
                    Next
                Next
                ' A panel without a SOMA row gets no totals written, but its sums are still reset
                ' below.
                Dim drTmpQdcCir As DataRow() = dtQdc.Select(AeleCirBLL._CIRQDC & " = '" & TmpLastQdc & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")
                '==================================================================================================
                If drTmpQdcCir.Count > 0 Then
                    drTmpQdcCir(0).BeginEdit()
                    If TmpPot >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRPOTW) = FormatNumber(TmpPot, 2)
                    If TmpPotva >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRPOTVA) = FormatNumber(TmpPotva, 2)
                    If TmpIndtm >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRDEM) = FormatNumber(TmpIndtm, 2)
                    If TmpFa >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRFA) = FormatNumber(TmpFa, 2)
                    If TmpFb >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRFB) = FormatNumber(TmpFb, 2)
                    If TmpFc >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRFC) = FormatNumber(TmpFc, 2)
                    '==================================================================================================
                    Dim drTmpAeleCir As DataRow() = dtAeleCir.Select(AeleCirBLL._CIRQDC & " = '" & TmpLastQdc & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")
                    '==================================================================================================
                    If drTmpAeleCir.Count > 0 Then
                        ' The current column is recomputed when the AeleCir SOMA row has a numeric
                        ' CIRNFA of 3 or more. The demand is divided by CIRTEN times 1.73 when
                        ' CIRCONSDEC is 'D', and the power otherwise. For example, power 6600 with
                        ' CIRTEN 220 gives 6600 / 380.6 = 17.34. In every other case the summed
                        ' current is kept.
                        If IsNumeric(drTmpAeleCir(0)(AeleCirBLL._CIRNFA).ToString) Then
                            If drTmpAeleCir(0)(AeleCirBLL._CIRNFA) >= 3 Then
                                If drTmpAeleCir(0)(AeleCirBLL._CIRCONSDEC) = "D" Then
                                    vTmpInnt = TmpIndtm / (drTmpAeleCir(0)(AeleCirBLL._CIRTEN) * 1.73)
                                Else
                                    vTmpInnt = TmpPot / (drTmpAeleCir(0)(AeleCirBLL._CIRTEN) * 1.73)
                                End If
                                If TmpIp >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRIP) = FormatNumber(vTmpInnt, 2)

                            Else
                                If TmpIp >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRIP) = FormatNumber(TmpIp, 2)
                            End If
                        Else
                            If TmpIp >= 0 Then drTmpQdcCir(0)(AeleCirBLL._CIRIP) = FormatNumber(TmpIp, 2)
                        End If
                    End If
                    drTmpQdcCir(0).EndEdit()
                End If
                ' Reset so the next panel starts with no columns seen.
                TmpPot = -1
                TmpPotva = -1
                TmpIndtm = -1
                TmpFa = -1
                TmpFb = -1
                TmpFc = -1
                TmpIp = -1
            Next
            Pb.Value = 0
            Dim DvQdcSOMA As New DataView(dtAeleSoma)
            ' Groupings are handled in ascending name order. A grouping that is also a member of
            ' another grouping contributes whatever its SOMA row holds at the moment its parent is
            ' processed.
            DvQdcSOMA.Sort = "CirSoma ASC"
            Dim iCirRep As Integer = 1
            Dim CirSomaIndex As Integer = 0
            Dim LastCirSoma As String = ""
            Pb.Maximum = DvQdcSOMA.ToTable.Rows.Count + 1
            '========================================================================================================================
            For Each rowDv As DataRow In DvQdcSOMA.ToTable(True, "CirSoma").Rows()
                ' Step 2: for each grouping, its members' SOMA rows are summed, each multiplied by
                ' its repetition, into the grouping's SOMA row. The grouping's own SOMA row is
                ' included when it has circuits of its own.
                Dim sqlTMP As String = ""
                Dim DVfiltro As New DataView(dtAeleSoma)
                DVfiltro.RowFilter = "CirSOMA = '" & rowDv("CirSOMA") & "'"
                If DVfiltro.ToTable.Rows.Count > 0 Then
                    ' Example: grouping G, with members A and B and circuits of its own, gets a
                    ' filter that keeps only the SOMA rows whose panel is A, B or G. The trailing
                    ' 'OR )' is trimmed to ')'.
                    sqlTMP = AeleCirBLL._CIRCOD & " = 'SOMA' AND ("
                    For Each rowp As DataRow In DVfiltro.ToTable.Rows
                        If rowp("CirSoma").ToString <> "" Then
                            sqlTMP += AeleCirBLL._CIRQDC & " = '" & rowp(AeleCirBLL._CIRQDC) & "' OR "
                        End If
                    Next
                    ' The grouping's own SOMA row joins the sum only when the grouping has
                    ' non-SOMA rows, so the step-1 total of its own circuits is counted once.
                    If dtQdc.Select(AeleCirBLL._CIRQDC & " = '" & rowDv("CirSOMA") & "' And " & AeleCirBLL._CIRCOD & " <> 'SOMA'").Length > 0 Then
                        sqlTMP += AeleCirBLL._CIRQDC & " = '" & rowDv("CirSOMA") & "' OR "
                    End If
                    sqlTMP += ")"
                    sqlTMP = sqlTMP.Replace("OR )", ")")
                End If
                If sqlTMP <> "" Then
                    '===================================================================================================================================================================
                    Dim DVtmp As New DataView(dtQdc)
                    DVtmp.RowFilter = AeleCirBLL._CIRQDC & " <> '" & rowDv("CirSoma") & "'"
                    DVtmp.RowFilter = sqlTMP
                    For Each rowDvTmp As DataRow In DVtmp.ToTable.Rows()
                        Dim dvTmpCirRep As New DataView(dtAeleSoma)
                        dvTmpCirRep.RowFilter = AeleCirBLL._CIRQDC & " = '" & rowDvTmp(AeleCirBLL._CIRQDC) & "' AND CirSoma = '" & rowDv("CirSoma") & "'"
                        ' The repetition comes from the AeleSoma row for this member and grouping.
                        ' The grouping's own row has no such entry and counts once. For example, A
                        ' at 1000 W with repetition 2, B at 500 W with repetition 1, and G's own
                        ' 300 W give 2800.
                        If dvTmpCirRep.ToTable.Rows.Count <= 0 Then iCirRep = 1 Else iCirRep = dvTmpCirRep(0)(AeleCirBLL._CIRREP)
                        LastCirSoma = rowDv("CirSoma").ToString
                        For Each col As DataColumn In dtQdc.Columns()
                            Select Case col.ColumnName.ToString.ToLower
                                Case AeleCirBLL._CIRPOTW.ToString.ToLower
                                    If TmpPot = -1 Then TmpPot = 0
                                    If rowDvTmp(AeleCirBLL._CIRPOTW) IsNot DBNull.Value Then TmpPot += rowDvTmp(AeleCirBLL._CIRPOTW) * iCirRep
                                Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                                    If TmpPotva = -1 Then TmpPotva = 0
                                    If rowDvTmp(AeleCirBLL._CIRPOTVA) IsNot DBNull.Value Then TmpPotva += rowDvTmp(AeleCirBLL._CIRPOTVA) * iCirRep
                                Case AeleCirBLL._CIRDEM.ToString.ToLower
                                    If TmpIndtm = -1 Then TmpIndtm = 0
                                    If rowDvTmp(AeleCirBLL._CIRDEM) IsNot DBNull.Value Then TmpIndtm += rowDvTmp(AeleCirBLL._CIRDEM) * iCirRep
                                Case AeleCirBLL._CIRFA.ToString.ToLower
                                    If TmpFa = -1 Then TmpFa = 0
                                    If rowDvTmp(AeleCirBLL._CIRFA) IsNot DBNull.Value Then TmpFa += rowDvTmp(AeleCirBLL._CIRFA) * iCirRep
                                Case AeleCirBLL._CIRFB.ToString.ToLower
                                    If TmpFb = -1 Then TmpFb = 0
                                    If rowDvTmp(AeleCirBLL._CIRFB) IsNot DBNull.Value Then TmpFb += rowDvTmp(AeleCirBLL._CIRFB) * iCirRep
                                Case AeleCirBLL._CIRFC.ToString.ToLower
                                    If TmpFc = -1 Then TmpFc = 0
                                    If rowDvTmp(AeleCirBLL._CIRFC) IsNot DBNull.Value Then TmpFc += rowDvTmp(AeleCirBLL._CIRFC) * iCirRep
                                Case AeleCirBLL._CIRIP.ToString.ToLower
                                    If TmpIp = -1 Then TmpIp = 0
                                    If rowDvTmp(AeleCirBLL._CIRIP) IsNot DBNull.Value Then TmpIp += rowDvTmp(AeleCirBLL._CIRIP) * iCirRep
                            End Select
                        Next
                    Next
                    'Vamos efetuar o encaixe dos dados no Soma Principal....
                    Dim drQdcCirSoma As DataRow() = dtQdc.Select(AeleCirBLL._CIRQDC & " = '" & LastCirSoma & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")
                    '==================================================================================================
                    If drQdcCirSoma.Count > 0 Then
                        drQdcCirSoma(0).BeginEdit()
                        If TmpPot >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRPOTW) = FormatNumber(TmpPot, 2)
                        If TmpPotva >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRPOTVA) = FormatNumber(TmpPotva, 2)
                        If TmpIndtm >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRDEM) = FormatNumber(TmpIndtm, 2)
                        If TmpFa >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRFA) = FormatNumber(TmpFa, 2)
                        If TmpFb >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRFB) = FormatNumber(TmpFb, 2)
                        If TmpFc >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRFC) = FormatNumber(TmpFc, 2)
                        '==================================================================================================
                        Dim drTmpAeleCir As DataRow() = dtAeleCir.Select(AeleCirBLL._CIRQDC & " = '" & LastCirSoma & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")
                        '==================================================================================================
                        If drTmpAeleCir.Count > 0 Then
                            If IsNumeric(drTmpAeleCir(0)(AeleCirBLL._CIRNFA).ToString) Then
                                If drTmpAeleCir(0)(AeleCirBLL._CIRNFA) >= 3 Then
                                    If drTmpAeleCir(0)(AeleCirBLL._CIRCONSDEC) = "D" Then
                                        vTmpInnt = TmpIndtm / (drTmpAeleCir(0)(AeleCirBLL._CIRTEN) * 1.73)
                                    Else
                                        vTmpInnt = TmpPot / (drTmpAeleCir(0)(AeleCirBLL._CIRTEN) * 1.73)
                                    End If
                                    If TmpIp >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRIP) = FormatNumber(vTmpInnt, 2)
                                Else
                                    If TmpIp >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRIP) = FormatNumber(TmpIp, 2)
                                End If
                            Else
                                If TmpIp >= 0 Then drQdcCirSoma(0)(AeleCirBLL._CIRIP) = FormatNumber(TmpIp, 2)
                            End If
                        End If
                        drQdcCirSoma(0).EndEdit()
                    End If
                    TmpPot = -1
                    TmpPotva = -1
                    TmpIndtm = -1
                    TmpFa = -1
                    TmpFb = -1
                    TmpFc = -1
                    TmpIp = -1
                End If
                '=======================================================================================================
            Next

            ' Runs after the sums so that the .dat values replace the computed totals of grouping
            ' panels. Its result is not checked.
            GALRAVAN_ReturnList_QuadroAgrupado_Recursivo(dtQdc)

            Pb.Value = 0
            Pb.Maximum = dtQdc.Rows.Count
            '=======================================================================================================
            Dim LastGrFilter As String = ""
            '=======================================================================================================

            For Each rowp As DataRow In dtQdc.Rows
                '=======================================================================================================
                Pb.Value += 1
                Pb.Refresh()
                ' Step 3: one DtLayoutAll row per dtQdc row, with CodGrp left empty to mark the
                ' panel's own lines. Panel, description and code fields carry no prefix, and all
                ' other fields carry it. The code and total columns are also copied to same-named
                ' DtLayoutAll columns.
                Row = DtLayoutAll.NewRow()
                Row(0) = rowp("CirQDc").ToString
                sqlItens = ""
                '========================================================================================================================
                For Each col As DataColumn In dtQdc.Columns
                    Select Case col.ColumnName.ToString.ToLower
                        Case AeleCirBLL._CIRQDC.ToString.ToLower, AeleCirBLL._CIRDESC.ToString.ToLower
                            LastGrFilter = ""
                        Case AeleCirBLL._CIRCOD.ToString.ToLower
                            Row(AeleCirBLL._CIRCOD) = rowp(col.ColumnName).ToString.Trim
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRCOD.ToString.ToLower
                        Case AeleCirBLL._CIRPOTW.ToString.ToLower
                            Row(AeleCirBLL._CIRPOTW) = rowp(AeleCirBLL._CIRPOTW)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRPOTW.ToString.ToLower
                        Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                            Row(AeleCirBLL._CIRPOTVA) = rowp(AeleCirBLL._CIRPOTVA)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRPOTVA.ToString.ToLower
                        Case AeleCirBLL._CIRDEM.ToString.ToLower
                            Row(AeleCirBLL._CIRDEM) = rowp(AeleCirBLL._CIRDEM)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRDEM.ToString.ToLower
                        Case AeleCirBLL._CIRFA.ToString.ToLower
                            Row(AeleCirBLL._CIRFA) = rowp(AeleCirBLL._CIRFA)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRFA.ToString.ToLower
                        Case AeleCirBLL._CIRFB.ToString.ToLower
                            Row(AeleCirBLL._CIRFB) = rowp(AeleCirBLL._CIRFB)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRFB.ToString.ToLower
                        Case AeleCirBLL._CIRFC.ToString.ToLower
                            Row(AeleCirBLL._CIRFC) = rowp(AeleCirBLL._CIRFC)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRFC.ToString.ToLower
                        Case AeleCirBLL._CIRIP.ToString.ToLower
                            Row(AeleCirBLL._CIRIP) = rowp(AeleCirBLL._CIRIP)
                            sqlItens &= AlinhSoma
                            If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then LastGrFilter = AeleCirBLL._CIRIP.ToString.ToLower
                        Case Else
                            LastGrFilter = ""
                            sqlItens &= AlinhSoma
                    End Select

                    ' Only Double and Integer values are formatted to 2 decimals. The '0'
                    ' prepended before parsing leaves a non-negative value unchanged, so '12.5'
                    ' parses as 12.5.
                    If TypeOf (rowp(col.ColumnName)) Is Double Or TypeOf (rowp(col.ColumnName)) Is Integer Then
                        sqlItens &= FormatNumber(Double.Parse("0" & rowp(col.ColumnName).ToString), 2) & "|"
                    Else
                        sqlItens &= rowp(col.ColumnName).ToString & "|"
                    End If
                    LastGrFilter = ""
                Next
                Row("Linha") = sqlItens
                Row("CodGrp") = ""
                Row(AeleCirBLL._CIRREP) = 1
                ' SOMA rows get COrder plus 5000, so they sort after the other rows of the same
                ' panel while the counter stays below 5000.
                If rowp(AeleCirBLL._CIRCOD).ToString.ToLower = "SOMA".ToLower Then
                    Row("COrder") = CountForOrder + 5000
                Else
                    Row("COrder") = CountForOrder
                End If
                DtLayoutAll.Rows.Add(Row)
                CountForOrder += 1
            Next
            Pb.Value = 0
            Pb.Maximum = DtLayoutAll.Rows.Count
            Dim RepCir As Integer = 0
            Dim CodgrpCir As String = ""
            '======================================================================================================
            If DtLayoutAll.Rows.Count > 2 Then
                ' Step 4: for every grouping, each member's SOMA line is copied into a new row
                ' tagged with the grouping's name in CodGrp, with its totals multiplied by the
                ' member's repetition. A copy is made only when the member has a SOMA row in both
                ' DtLayoutAll and dtQdc.
                Dim DV As New DataView(DtLayoutAll)
                DV.Sort = AeleCirBLL._CIRQDC & " Asc"
                For Each drow As DataRow In DV.ToTable(True, AeleCirBLL._CIRQDC.ToString).Rows()
                    Pb.Value += 1
                    Pb.Refresh()
                    If drow(0) <> "CABFILELAYOUT" Then
                        cboQdc.Items.Add(drow(AeleCirBLL._CIRQDC.ToString).ToString)
                        Dim drFiltro As DataRow() = dtAeleSoma.Select("CirSoma = '" & drow(AeleCirBLL._CIRQDC.ToString) & "'")
                        CodgrpCir = drow(AeleCirBLL._CIRQDC.ToString)
                        If drFiltro.Length > 0 Then
                            For Each rowFiltro As DataRow In drFiltro
                                Dim sqlNewRow As String = ""
                                Dim drQdcForSoma As DataRow() = dtQdc.Select(AeleCirBLL._CIRQDC & " = '" & rowFiltro(AeleCirBLL._CIRQDC).ToString & "' And " & AeleCirBLL._CIRCOD & " = 'SOMA'")
                                Dim drQdcForSomaPrintLayoutAll As DataRow() = DtLayoutAll.Select(AeleCirBLL._CIRQDC.ToString & " = '" & rowFiltro(AeleCirBLL._CIRQDC).ToString & "' And " & AeleCirBLL._CIRCOD.ToString & " = 'SOMA'")
                                '======================================================================================================================================================================
                                If drQdcForSomaPrintLayoutAll.Count > 0 And drQdcForSoma.Count > 0 Then
                                    '=================================================================================================================================================================
                                    iCirRep = CInt(rowFiltro(AeleCirBLL._CIRREP))
                                    sqlNewRow = ""
                                    ' The total fields come from the member's SOMA row in
                                    ' DtLayoutAll, already updated by steps 1 and 2 and by the
                                    ' .dat files. For example, repetition 2 and a stored 1500 give
                                    ' FormatNumber(3000, 2).
                                    Dim RowNewCirSoma1 As DataRow = DtLayoutAll.NewRow
                                    sqlItens = ""
                                    '=================================================================================================================================================================
                                    For Each col As DataColumn In dtQdc.Columns
                                        Select Case col.ColumnName.ToString.ToLower
                                            Case AeleCirBLL._CIRQDC.ToString.ToLower
                                                sqlNewRow = drQdcForSoma(0)(AeleCirBLL._CIRQDC).ToString
                                            Case AeleCirBLL._CIRCOD.ToString.ToLower
                                                sqlNewRow = "SOMA"
                                            Case AeleCirBLL._CIRDESC.ToString.ToLower
                                                sqlNewRow = drQdcForSoma(0)(AeleCirBLL._CIRDESC).ToString
                                            Case AeleCirBLL._CIRPOTW.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTW) Is DBNull.Value Then RowNewCirSoma1(AeleCirBLL._CIRPOTW) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTW).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTW).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRPOTVA.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTVA) Is DBNull.Value Then RowNewCirSoma1(AeleCirBLL._CIRPOTVA) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTVA).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRPOTVA).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRDEM.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRDEM) Is DBNull.Value Then RowNewCirSoma1(AeleCirBLL._CIRDEM) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRDEM).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRDEM).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRFA.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFA) Is DBNull.Value Then RowNewCirSoma1(AeleCirBLL._CIRFA) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFA).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFA).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRFB.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFB) Is DBNull.Value Then RowNewCirSoma1(AeleCirBLL._CIRFB) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFB).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFB).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRFC.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFC) Is DBNull.Value Then RowNewCirSoma1(AeleCirBLL._CIRFC) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFC).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRFC).ToString) * iCirRep, 2).ToString
                                            Case AeleCirBLL._CIRIP.ToString.ToLower
                                                sqlItens &= AlinhSoma
                                                If Not drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRIP) Is DBNull.Value Then RowNewCirSoma1(AeleCirBLL._CIRIP) = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRIP).ToString) * iCirRep, 2)
                                                sqlNewRow = FormatNumber(Double.Parse("0" & drQdcForSomaPrintLayoutAll(0)(AeleCirBLL._CIRIP).ToString) * iCirRep, 2).ToString
                                            ' Columns that are not totals come from the member's
                                            ' SOMA row in dtQdc. Numeric text is passed to
                                            ' FormatNumber as it is, in the current culture.
                                            Case Else
                                                sqlItens &= AlinhSoma
                                                If IsNumeric(drQdcForSoma(0)(col.ColumnName.ToString).ToString) Then
                                                    sqlNewRow = FormatNumber(drQdcForSoma(0)(col.ColumnName.ToString).ToString, 2).ToString
                                                Else
                                                    sqlNewRow = drQdcForSoma(0)(col.ColumnName.ToString).ToString
                                                End If
                                        End Select
                                        sqlItens &= sqlNewRow & "|"
                                    Next
                                    '===============================================================================================================================================================
                                    RowNewCirSoma1(AeleCirBLL._CIRQDC) = rowFiltro(AeleCirBLL._CIRQDC).ToString
                                    RowNewCirSoma1(AeleCirBLL._CIRCOD) = "SOMA"
                                    RowNewCirSoma1("CodGrp") = CodgrpCir
                                    RowNewCirSoma1("Linha") = sqlItens
                                    RowNewCirSoma1("COrder") = CountForOrder
                                    RowNewCirSoma1(AeleCirBLL._CIRREP) = iCirRep
                                    '===============================================================================================================================================================
                                    DtLayoutAll.Rows.Add(RowNewCirSoma1)
                                    '===============================================================================================================================================================
                                    CountForOrder += 1
                                    '===============================================================================================================================================================
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            '==============================================================================================================
            'Realizando a leitura do nome do quadro com a última impressão realizada
            '==============================================================================================================
            Dim TQdc As String = Galravan_GetCfg("DimenQuadro", "TQdc", Diretorio & My.MySettings.Default.File_IniApp)
            If TQdc <> "" Then
                cboQdc.Text = TQdc
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura das informações relacionadas a lista de quadros disponíveis - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmPrintQuad001", False, "", "suporte@empresa.example", False)
            Return False
        Finally
            Pb.Value = 0
            Pb.Visible = False
            lblPb.Visible = False
            Refresh()
        End Try

    End Function
    '======================================================================================================================================================
    '======================================================================================================================================================
    '======================================================================================================================================================
    Function WriteLayoutQdc_FUNCIONANDO()
        ' Writes the chosen panel's schedule to the layout 4 file in the install folder: title and
        ' header first, then the panel's own lines sorted by code as text. The grouping member
        ' copies are inserted before each line that contains 'SOMA|'. Returns False when
        ' DtLayoutAll has fewer than two rows or on an error.
        Try
            Dim RowFilterViewCode As DataView
            Dim RowFilterViewName As DataView
            Dim sw As System.IO.StreamWriter
            Dim StrNewQdc As String = Diretorio & My.MySettings.Default.FileLayout4
            Dim i As Integer = 0
            Dim strLine As String = ""
            Dim StrCodgrp As String = ""
            Dim strCirCod As String = ""
            '======================================================================================
            '   Com base nas informações obtidas através da leitura do 
            '   arquivo Resumo, nós agora vamos passar as informações 
            '   para o novo arquivo txt, que formata e alinha os dados 
            '   dos itens que serão impressos no Quadro.
            '======================================================================================
            If DtLayoutAll.Rows.Count < 2 Then
                ' The count covers every panel in DtLayoutAll, not just the chosen one, so a panel
                ' with no rows still gets a file holding only its title and header.
                MsgBox("O Quadro selecionado não possui informações a serem inseridas. Verifique por favor se os cálculos foram efetuados corretamente. Em caso de dúvidas, entre em contato com nosso departamento de suporte técnico!", MsgBoxStyle.Information, "Quadro não calculado")
                Return False
            End If
            '======================================================================================
            '======================================================================================
            'Faz a iteração da leitura e, ao achar o nome do quadro procurado,
            'cria o txt com as informações deste 
            '======================================================================================
            sw = New System.IO.StreamWriter(StrNewQdc, False, System.Text.Encoding.Default)
            '===========================================================================================================================================

            sw.WriteLine(txtTitulo.Text & txtQuadro.Text)
            sw.WriteLine(Cabecalho)
            '===========================================================================================================================================

            Dim arrSoma As New ArrayList
            ' Collects the copies tagged with this panel as their grouping, in member-name and
            ' then COrder order, leaving out any row of the panel itself.
            RowFilterViewCode = New DataView(DtLayoutAll)
            RowFilterViewCode.RowFilter = "CodGrp = '" & cboQdc.Text & "' And " & AeleCirBLL._CIRQDC & " <> '" & cboQdc.Text & "'"
            RowFilterViewCode.Sort = AeleCirBLL._CIRQDC & " Asc, Corder ASC"
            If RowFilterViewCode.ToTable.Rows.Count > 0 Then
                For Each row As DataRow In RowFilterViewCode.ToTable.Rows
                    arrSoma.Add(row(1))
                Next
            End If
            '==================================================================================================
            RowFilterViewCode = New DataView(DtLayoutAll)
            RowFilterViewCode.RowFilter = AeleCirBLL._CIRQDC & " = '" & cboQdc.Text & "' And CodGrp = ''"
            ' The code is sorted as text, so '10' comes before '2'.
            RowFilterViewCode.Sort = AeleCirBLL._CIRCOD & " Asc"
            For Each row As DataRow In RowFilterViewCode.ToTable.Rows
                ' Every own line containing 'SOMA|' is preceded by all the member copies, so a
                ' panel with one SOMA line prints its members just above it.
                If row(1).ToString.Contains("SOMA|") And arrSoma.Count > 0 Then
                    For Each stritem In arrSoma
                        sw.WriteLine(stritem)
                    Next
                End If
                sw.WriteLine(row(1))

            Next
            '==================================================================================================
            sw.Close()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura das informações relacionadas a lista de quadros disponíveis - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmPrintQuad001", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Produces the same output as the writer above except for the order of the panel's own lines.
    ''' Codes that parse as decimal numbers come first, in numeric order, followed by all the
    ''' others.
    ''' </summary>
    Function WriteLayoutQdc()
        Try
            Dim RowFilterViewSumCode As DataView
            Dim RowFilterViewCode As DataView
            Dim RowFilterViewName As DataView
            Dim sw As System.IO.StreamWriter
            Dim StrNewQdc As String = Diretorio & My.MySettings.Default.FileLayout4
            Dim i As Integer = 0
            Dim strLine As String = ""
            Dim StrCodgrp As String = ""
            Dim strCirCod As String = ""
            '======================================================================================
            '   Com base nas informações obtidas através da leitura do 
            '   arquivo Resumo, nós agora vamos passar as informações 
            '   para o novo arquivo txt, que formata e alinha os dados 
            '   dos itens que serão impressos no Quadro.
            '======================================================================================
            If DtLayoutAll.Rows.Count < 2 Then
                MsgBox("O Quadro selecionado não possui informações a serem inseridas. Verifique por favor se os cálculos foram efetuados corretamente. Em caso de dúvidas, entre em contato com nosso departamento de suporte técnico!", MsgBoxStyle.Information, "Quadro não calculado")
                Return False
            End If
            '======================================================================================
            '======================================================================================
            'Faz a iteração da leitura e, ao achar o nome do quadro procurado,
            'cria o txt com as informações deste 
            '======================================================================================
            sw = New System.IO.StreamWriter(StrNewQdc, False, System.Text.Encoding.Default)
            '===========================================================================================================================================

            sw.WriteLine(txtTitulo.Text & txtQuadro.Text)
            sw.WriteLine(Cabecalho)
            '===========================================================================================================================================

            Dim arrSoma As New ArrayList
            ' Collects the member copies tagged with this panel as their grouping, sorted by
            ' member name and then by COrder.
            RowFilterViewCode = New DataView(DtLayoutAll)
            RowFilterViewCode.RowFilter = "CodGrp = '" & cboQdc.Text & "' And " & AeleCirBLL._CIRQDC & " <> '" & cboQdc.Text & "'"
            RowFilterViewCode.Sort = AeleCirBLL._CIRQDC & " Asc, Corder ASC"
            If RowFilterViewCode.ToTable.Rows.Count > 0 Then
                For Each rowCode As DataRow In RowFilterViewCode.ToTable.Rows
                    arrSoma.Add(rowCode(1))
                Next
            End If
            '==================================================================================================
            RowFilterViewSumCode = New DataView(DtLayoutAll)
            ' The panel's own lines are the rows with its name and an empty CodGrp.
            RowFilterViewSumCode.RowFilter = AeleCirBLL._CIRQDC & " = '" & cboQdc.Text & "' And CodGrp = ''"
            ' First pass: codes that Decimal.TryParse accepts in the current culture, ordered by
            ' Val, so '2' comes before '10'. Field(Of String) requires the code column to hold
            ' strings, otherwise the cast throws and the Catch returns False.
            For Each rowSum As DataRow In RowFilterViewSumCode.ToTable.AsEnumerable().Where(Function(Row) Decimal.TryParse(Row.Field(Of String)(AeleCirBLL._CIRCOD), 0)).OrderBy(Function(Row) Val(Row.Field(Of String)(AeleCirBLL._CIRCOD)))
                If rowSum(1).ToString.Contains("SOMA|") And arrSoma.Count > 0 Then
                    For Each stritem In arrSoma
                        sw.WriteLine(stritem)
                    Next
                End If
                sw.WriteLine(rowSum(1))
            Next
            '==================================================================================================

            For Each rowSum As DataRow In RowFilterViewSumCode.ToTable.AsEnumerable().Where(Function(Row) Not Decimal.TryParse(Row.Field(Of String)(AeleCirBLL._CIRCOD), 0)).OrderBy(Function(Row) Val(Row.Field(Of String)(AeleCirBLL._CIRCOD)))
                ' Second pass: codes that are not numbers, ordered by Val. For example, 'SOMA',
                ' 'R1' and '1A' give 0, 0 and 1, and OrderBy keeps table order for the tie.
                ' Because 'SOMA' falls in this pass, the member copies print after every numbered
                ' circuit, just before the panel's SOMA line.
                If rowSum(1).ToString.Contains("SOMA|") And arrSoma.Count > 0 Then
                    For Each stritem In arrSoma
                        sw.WriteLine(stritem)
                    Next
                End If
                sw.WriteLine(rowSum(1))
            Next
            '==================================================================================================

            sw.Close()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura das informações relacionadas a lista de quadros disponíveis - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmPrintQuad001", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function
End Class
