Imports System.Data.OleDb

''' <summary>
''' Builds the project's material list when the form loads. It clears the working tables and caches
''' the reference tables. It then merges breaker circuits, saved list lines and a pipe-delimited
''' export file into AelebomTemp and collapses them into summed Aelebom rows. Each bill-of-materials
''' row is then expanded into composition header and supply lines in AeleLMts and AeleMins before
''' frmListaMat opens modally. Most state is module-level and shared: the connections, the cached
''' tables, the project id, project and drawing names, and tabErrors, which collects failed
''' dimension lookups. The steps must run in the order frmInicial_Load calls them, because each one
''' reads tables that the previous one wrote or cleared.
''' </summary>
Public Class frmInicial

    ''' <summary>
    ''' Bill-of-materials rows for the open project. ListaDeMateriais fills it from QryAeleBOM and
    ''' walks it row by row. The load handler later fills it again with a join that adds CLASCOMP.
    ''' Fill adds to the rows a table already holds rather than replacing them.
    ''' </summary>
    Private TabAeleBom As New DataTable
    ''' <summary>
    ''' Mirror of AELEMINS used by ImportaData_Detalhes_Funcionando to choose between insert and
    ''' update without querying again. That method changes this mirror in the same step as each SQL
    ''' write.
    ''' </summary>
    Private DtAeleMins As New DataTable
    ''' <summary>
    ''' Mirror of AELELMTS, kept in step with the database writes in
    ''' ImportaData_Detalhes_Funcionando in the same way as DtAeleMins.
    ''' </summary>
    Private DtAeleLmts As New DataTable
    ''' <summary>
    ''' Prefix shown in txtInfo before each progress message. The load handler joins it with a
    ''' status line, and at one step replaces it outright while the quantities are computed.
    ''' </summary>
    Private mVar_TextDefault As String = "Aguarde alguns instantes enquanto a lista de materiais está sendo calculada. Após a configuração, você poderá visualizar seus dados. Este procedimento pode levar alguns segundos..."
    ''' <summary>
    ''' Logging helper used by the Catch blocks that log an error instead of showing a message box.
    ''' It is shared, yet each constructor call replaces it with a new instance.
    ''' </summary>
    Private Shared LibError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' Class name passed to the logger, so logged errors identify this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmInicial"

    Public Sub New()

        InitializeComponent()
        ' The logger is created in the constructor, before Load can fire, so any Catch reached
        ' during loading already has it.
        LibError = New Galravan.Library.Log.LibraryError

    End Sub

    ''' <summary>
    ''' Drops the module-level reference once the form is disposed, so code that tests frm_Inicial
    ''' for Nothing sees no live instance. The Finally in the load handler clears it as well.
    ''' </summary>
    Private Sub frmInicial_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        frm_Inicial = Nothing

    End Sub

    Private Sub frmInicial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sSQL As String = ""

        ' The install directory is resolved first, because every config path below is built by
        ' joining it with a file name.
        Diretorio = GetAppInstall()
        ' The form is shown and repainted before the long database work starts, because the
        ' handler keeps the UI thread busy until the list form closes.
        Me.Visible = True
        Me.Refresh()

        Try
            ' The project id, project folder name and drawing name come from the AppData section
            ' of the application's config file. CInt throws on a blank or non-numeric id, which
            ' sends control to the Catch and disposes the form.
            Id_Tactual = CInt(Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & "Dratevio.cfg"))       'Id_Projeto que está aberto no momento
            ProjectTactual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & File_DratevioCfg)  'Projeto Aberto
            DwgTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & File_DratevioCfg)       'Desenho do projeto aberto

            ' Lets pending paint messages run, so the form is drawn before the connection is
            ' opened.
            System.Windows.Forms.Application.DoEvents()
            OpenConn()

            ' AeleLMts is emptied before anything else. ImportData_ListaMaterial calls the same
            ' method again, so the table is empty when ListaDeMateriais starts writing to it.
            ClearTable_ListaMaterial()

            ' tabErrors gets the two-column layout (element code, message) that ListaDeMateriais
            ' writes to when a dimension lookup fails.
            tabErrors = CreateDataTable("erros")

            Dim dataA As OleDbDataAdapter = Nothing

            dataA = Nothing
            ' Reference tables are cached in shared DataTables here, so later lookups use
            ' DataTable.Select instead of queries. Fill adds to existing rows. Only tabAeleConj is
            ' replaced with a fresh table first.
            dataA = New OleDbDataAdapter("Select * From AELEBASE", Conn)
            dataA.Fill(tabAeleBase)

            dataA = Nothing
            dataA = New OleDbDataAdapter("Select * From AELECOMP", Conn)
            dataA.Fill(tabAeleComp)

            dataA = Nothing
            dataA = New OleDbDataAdapter("SELECT * FROM AeleClas", Conn)
            dataA.Fill(tabAeleClas)

            tabAeleConj = Nothing
            tabAeleConj = New DataTable

            dataA = Nothing
            dataA = New OleDbDataAdapter("SELECT * FROM AeleConj", Conn)
            dataA.Fill(tabAeleConj)

            dataA = Nothing
            dataA = New OleDbDataAdapter("SELECT * FROM AeleInsu", Conn)
            dataA.Fill(tabAeleInsu)

            dataA = Nothing
            dataA = New OleDbDataAdapter("SELECT * FROM AeleUnit", Conn)
            dataA.Fill(tabAeleUnit)

            dataA = Nothing
            ' ApwrPropClas is read through the second connection, Conn_, not Conn.
            ' ListaDeMateriais uses it to learn which dimension fields a cable class carries.
            dataA = New OleDbDataAdapter("SELECT * FROM ApwrPropClas", Conn_)
            dataA.Fill(tabApwrPropClas)


            txtInfo.Text = mVar_TextDefault & vbCr & "Importando dados do projeto - Efetuando leitura, aguarde..."
            ' Rebuilds Aelebom from the staging sources. Its result is not checked: a failure
            ' there shows its own message box and loading continues.
            ImportData_ListaMaterial()

            txtInfo.Text = mVar_TextDefault & vbCr & "Carregando informações do banco de dados do projeto...."


            ' AELEERRO is emptied on the main connection before the calculation. During the
            ' calculation this form records lookup failures in the in-memory tabErrors.
            Dim Cmd As New OleDbCommand
            With Cmd
                .Connection = Conn
                .CommandText = "DELETE * FROM AELEERRO"
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
            Cmd = Nothing

            txtInfo.Text = mVar_TextDefault & vbCr & "Tratando informações da lista de material..."
            txtInfo.ForeColor = Color.DarkRed
            ' This assignment replaces the status text set just above, default prefix included.
            ' The dark red colour marks the long calculation until ListaDeMateriais returns.
            txtInfo.Text = "Aguarde alguns instantes... Calculando material utilizado e consultando dados relacionados ao projeto..."
            pBar1.Visible = True
            pBar1.Refresh()
            Me.Refresh()
            ' Runs the whole calculation: DPS lines, detail objects, then each bill-of-materials
            ' row expanded through its composition into AeleLMts and AeleMins.
            ListaDeMateriais()
            txtInfo.ForeColor = Color.SteelBlue


            txtInfo.Text = mVar_TextDefault & vbCr & "Iniciando tratamento dos componentes e insumos..."
            'Select que carrega détalhamento de fiação, de dispositivos, entre outros...

            sSQL = "SELECT AELEBOM.*, AELECLAS.CLASCOMP FROM AELEBOM INNER JOIN AELECLAS ON AELEBOM.BOMCODCLAS = AELECLAS.CODCLAS WHERE Id = " & Id_Tactual

            dataA = Nothing
            dataA = New OleDbDataAdapter(sSQL, Conn)

            dataA.Fill(TabAeleBom)

            ' An empty result ends loading: the form is disposed, and Exit Sub still passes
            ' through Finally, which clears frm_Inicial, so frmListaMat never opens. The same
            ' pattern repeats below for AELEMINS and AELELMTS.
            If TabAeleBom.Rows.Count <= 0 Then
                MsgBox("Não foram encontrados materiais para a geração da lista !", MsgBoxStyle.Information, "Lista de material vazia")
                Dispose(True)
                Exit Sub
            End If

            ' AELEMINS and AELELMTS hold what the calculation wrote. They are loaded into the
            ' shared tabAeleMIns and tabAeleLMtS, and if either is empty the calculation produced
            ' nothing and loading stops.
            sSQL = "Select * from AELEMINS"
            dataA = Nothing
            dataA = New OleDbDataAdapter(sSQL, Conn)
            dataA.Fill(tabAeleMIns)

            If tabAeleMIns.Rows.Count <= 0 Then
                MsgBox("Não foram encontrados materiais para a geração da lista !", MsgBoxStyle.Information, "Lista de material vazia")
                Dispose(True)
                Exit Sub
            End If
            sSQL = "SELECT * from AELELMTS"
            dataA = Nothing
            dataA = New OleDbDataAdapter(sSQL, Conn)
            dataA.Fill(tabAeleLMtS)

            If tabAeleLMtS.Rows.Count <= 0 Then
                MsgBox("Não foram encontrados materiais para a geração da lista !", MsgBoxStyle.Information, "Lista de material vazia")
                Dispose(True)
                Exit Sub
            End If

            ' The form hides before the list form opens. ShowDialog blocks here until frmListaMat
            ' closes, and only then does Finally run.
            frm_Inicial.Visible = False
            Me.Hide()

            frm_ListaMat = New frmListaMat
            frm_ListaMat.ShowDialog()
            frm_ListaMat = Nothing

        Catch ex As Exception
            ' Any exception not handled inside the called methods lands here. The form is disposed
            ' and Finally still runs.
            MsgBox("Ocorrência de restrição - Carregando dados da lista - " & ex.Message, MsgBoxStyle.Information, "Restrição ao carregar dados")
            Me.Dispose(True)
        Finally
            ' Runs on every exit path, including the early Exit Sub branches, and always leaves
            ' the module-level reference cleared.
            If Not frm_Inicial Is Nothing Then frm_Inicial.Visible = False
            frm_Inicial = Nothing
        End Try

    End Sub

    Private Sub txtInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInfo.TextChanged
        ' Moves the caret to the end and scrolls to it, so each appended status line stays visible
        ' as txtInfo grows.
        txtInfo.SelectionStart = txtInfo.Text.Length
        txtInfo.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Returns a new, unbound DataTable whose columns depend on TypeTable. Only "erros" is handled:
    ''' it gets the string columns CodEle and DesError in that order, which ListaDeMateriais relies
    ''' on when it writes newRow(0) and newRow(1). Any other name yields a table with no columns.
    ''' With no As clause, the declared result is Object.
    ''' </summary>
    Public Function CreateDataTable(ByVal TypeTable As String)

        Dim Tab As DataTable = Nothing
        Dim dataC As DataColumn
        Tab = New DataTable

        Try
            Select Case TypeTable
                Case "erros"

                    dataC = New DataColumn("CodEle", Type.GetType("System.String"))
                    Tab.Columns.Add(dataC)

                    dataC = New DataColumn("DesError", Type.GetType("System.String"))
                    Tab.Columns.Add(dataC)

            End Select

            Return Tab
        Catch ex As Exception
            ' Failures are logged through the shared logger, and the caller gets Nothing instead
            ' of a table.
            LibError.CreateErrorGalravan(ex, "Restrição ao criar a tabela temporária de erros - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes every row of AeleLMts, opening the shared connection first when it has not been
    ''' created. Returns True on success, or False after showing a message, so callers can carry on
    ''' either way.
    ''' </summary>
    Public Function ClearTable_ListaMaterial() As Boolean

        If Conn Is Nothing Then
            Conn = OpenConn()
        End If

        Dim Cmd As New OleDbCommand
        Try
            With Cmd
                .CommandText = "Delete From AeleLMts"
                .Connection = Conn
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
            End With
            Cmd = Nothing
            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - " & ex.Message & " (ClearTbMat)", MsgBoxStyle.Information, "Lista de material")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Turns the project's breaker circuits into AelebomTemp rows. Circuits are counted per breaker
    ''' element, protection value, board, circuit code and conductor data, multiplied by the
    ''' configured coefficient, and inserted with origin 'PROJETO'. The declared result is String,
    ''' so the Boolean returns come back as the text of True or False.
    ''' </summary>
    Public Function ImportData_Disjuntores() As String
        Dim Cmd As OleDbCommand
        Dim RegNaq As Integer
        Dim Tab As New DataTable
        Dim TabLMTS As New DataTable
        Dim I As Integer = 0
        Cmd = New OleDbCommand
        Dim Coef As Double = 1
        Dim Quadro As String = ""
        Try

            ' COEF is read from the drawing's own config file. Prefixing "0" turns a blank setting
            ' into "0", which the check below replaces with 1. For example "2" becomes "02",
            ' parsed as 2, so a group of 3 circuits gets quantity 6.
            Coef = Double.Parse("0" & Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "COEF", Diretorio & ProjectTactual & "\" & DwgTactual & ".cfg").ToString)
            Quadro = Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "SELECAOQUADRO", Diretorio & ProjectTactual & "\" & DwgTactual & ".cfg").ToString.Trim

            If Coef <= 0 Then Coef = 1

            ' SELECAOQUADRO names the selected board. When it is non-blank only that board's
            ' circuits are counted; otherwise every board of the project is.
            Dim ultimoQDC As String = Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "SELECAOQUADRO", GetAppInstall() & ProjectTactual & "\" & DwgTactual & ".cfg")
            Dim sql As String = ""
            ' The join pairs each circuit's breaker element and CIRPROT with the AelePCondPr row
            ' whose CODELE and SECAO match, and takes the element's class from AELEBASE. Count(ID)
            ' gives how many circuits share each grouped combination.
            Dim ccbSQL As String = " SELECT Count(Aelecir.ID) AS QUANT, Aelecir.CIRINTER, Aelecir.CIRPROT, Aelecir.CIRQDC, Aelecir.CIRCOD, AelePCondPr.CODCOMP, AELEBASE.CODCLAS, AelePCondPr.SECAO, AelePCondPr.NCOND " & _
                                   " FROM Aelecir INNER JOIN (AELEBASE INNER JOIN AelePCondPr ON AELEBASE.CODELE = AelePCondPr.CODELE) ON (Aelecir.CIRINTER = AelePCondPr.CODELE) AND " & _
                                   " (Aelecir.CIRPROT = AelePCondPr.SECAO) "

            If Trim(ultimoQDC) <> "" Then
                sql = " WHERE Aelecir.CIRINTER <> ''  AND Aelecir.CIRPROT Is Not Null AND Aelecir.Id = " & Id_Tactual & " AND Aelecir.CirQdc = '" & ultimoQDC & "'" & _
                                " GROUP BY Aelecir.CIRINTER, Aelecir.CIRPROT, Aelecir.CIRQDC, Aelecir.CIRCOD, AelePCondPr.CODCOMP, AELEBASE.CODCLAS, AelePCondPr.SECAO, AelePCondPr.NCOND "
            Else
                sql = " WHERE Aelecir.CIRINTER <> ''  AND Aelecir.CIRPROT Is Not Null AND Aelecir.Id = " & Id_Tactual & _
                                " GROUP BY Aelecir.CIRINTER, Aelecir.CIRPROT, Aelecir.CIRQDC, Aelecir.CIRCOD, AelePCondPr.CODCOMP, AELEBASE.CODCLAS, AelePCondPr.SECAO, AelePCondPr.NCOND "
            End If

            Dim DtaX As New OleDbDataAdapter(ccbSQL & sql, Conn)
            DtaX.Fill(Tab)

            For Each DrCabo As DataRow In Tab.Rows

                ' Grouped columns are read by name. A NULL in any of them makes the implicit
                ' conversion throw, which ends the loop through the Catch.
                Dim sCODELE As String = DrCabo("CIRINTER")
                Dim sCodclas As String = DrCabo("CODCLAS")
                Dim nLadoA As Double = 0
                Dim nLadoB As Double = 0
                Dim nSecao As Double = DrCabo("SECAO")
                Dim nNCond As Double = DrCabo("NCOND")
                Dim sTipo As String = ""
                Dim nQtd As Double = DrCabo("QUANT") * Coef
                Dim sInfQdc As String = DrCabo("CIRQDC")
                Dim sCodCir As String = DrCabo("CIRCOD")
                sTipo = ""

                ' Positional insert, so the values follow AelebomTemp's column order: project id,
                ' origin, element, class, NULL for both sides, section, conductors, empty type,
                ' scaled count, board and trimmed circuit code.
                Dim sSQL As String = "INSERT INTO AelebomTemp VALUES ( " & Id_Tactual & ", 'PROJETO', " & _
                                                                    "'" & sCODELE & "', " & _
                                                                    "'" & sCodclas & "', " & _
                                                                    "NULL, NULL, " & _
                                                                     nSecao & ", " & _
                                                                     nNCond & ", " & _
                                                                     "'', " & _
                                                                     nQtd & ", " & _
                                                                     "'" & sInfQdc & "','" & _
                                                                     Trim(sCodCir) & "')"
                With Cmd
                    .Connection = Conn
                    .CommandText = sSQL
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                End With
            Next
            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - " & ex.Message & " (ImprtDisj)", MsgBoxStyle.Information, "Lista de material")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Expands the detail objects listed in AeleLmtSC directly into AELELMTS and AELEMINS. It keeps
    ''' DtAeleLmts and DtAeleMins in step, so a repeated supply is updated instead of inserted
    ''' twice. For each object it resolves the class and its ClasPCon suffix, reads the matching
    ''' AelePCON table, and walks every supply of each composition found there.
    ''' </summary>
    Public Function ImportaData_Detalhes_Funcionando() As Boolean
        Try

            Dim Cmd As OleDbCommand
            Dim sSQL As String
            Dim Da As OleDbDataAdapter
            Dim strUnids As String
            Dim tabelaTemp As New DataTable
            Dim ret As Boolean

            ' These fallbacks let the method run even when the load handler has not set the
            ' directory or the project id.
            If Diretorio = "" Then Diretorio = GetAppInstall()
            If Id_Tactual <= 0 Then Id_Tactual = CInt(Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & "Dratevio.cfg"))

            Da = New OleDbDataAdapter("Select * From AeleLmtSC Where Id_Proj = " & Id_Tactual, Conn)
            Da.Fill(tabelaTemp)

            ' Returns False when the project has no detail objects, before any other table is
            ' touched.
            If tabelaTemp Is Nothing Then
                Return False
            Else
                If tabelaTemp.Rows.Count <= 0 Then
                    Return False
                End If
            End If

            Cmd = New OleDbCommand

            Dim sINS_AeleLMts As String = ""
            Dim sUnidBase As String = ""
            Dim sUnidDesc As String = ""
            Dim sInt As String = "Sim"
            Dim sSQLX As String = ""
            Dim sClas As String = ""
            Dim Reg As Integer = 0
            With Cmd
                .Connection = Conn
                .CommandType = CommandType.Text
            End With


            ' Each reference table is reloaded only when it is Nothing or empty, so a call after
            ' the load handler reuses the cached rows.
            Dim recBase As Boolean = False
            If tabAeleBase Is Nothing Then
                recBase = True
                tabAeleBase = New DataTable
            End If
            If tabAeleBase.Rows.Count <= 0 Then
                recBase = True
            End If
            If recBase = True Then
                Da = Nothing
                Da = New OleDbDataAdapter("Select * From AeleBase", Conn)
                Da.Fill(tabAeleBase)
            End If

            Dim recConj As Boolean = False
            If tabAeleConj Is Nothing Then
                recConj = True
                tabAeleConj = New DataTable
            End If
            If tabAeleConj.Rows.Count <= 0 Then
                recConj = True
            End If
            If recConj = True Then
                Da = Nothing
                Da = New OleDbDataAdapter("Select * From AeleConj", Conn)
                Da.Fill(tabAeleConj)
            End If

            Dim recInsu As Boolean = False
            If tabAeleInsu Is Nothing Then
                recInsu = True
                tabAeleInsu = New DataTable
            End If
            If tabAeleInsu.Rows.Count <= 0 Then
                recInsu = True
            End If
            If recInsu = True Then
                Da = Nothing
                Da = New OleDbDataAdapter("Select * From AeleInsu", Conn)
                Da.Fill(tabAeleInsu)
            End If

            Dim recUnit As Boolean = False
            If tabAeleUnit Is Nothing Then
                recUnit = True
                tabAeleUnit = New DataTable
            End If
            If tabAeleUnit.Rows.Count <= 0 Then
                recUnit = True
            End If
            If recUnit = True Then
                Da = Nothing
                Da = New OleDbDataAdapter("Select * From AeleUnit", Conn)
                Da.Fill(tabAeleUnit)
            End If

            Dim recClas As Boolean = False
            If tabAeleClas Is Nothing Then
                recClas = True
                tabAeleClas = New DataTable
            End If
            If tabAeleClas.Rows.Count <= 0 Then
                recClas = True
            End If
            If recClas = True Then
                Da = Nothing
                Da = New OleDbDataAdapter("Select * From AeleClas", Conn)
                Da.Fill(tabAeleClas)
            End If


            ' The current AELEMINS and AELELMTS contents go into the private mirrors. The loop
            ' below decides between insert and update from them.
            sSQLX = "Select * from AELEMINS"
            Da = Nothing
            Da = New OleDbDataAdapter(sSQLX, Conn)
            Da.Fill(DtAeleMins)

            sSQLX = "Select * From AELELMTS"
            Da = Nothing
            Da = New OleDbDataAdapter(sSQLX, Conn)
            Da.Fill(DtAeleLmts)

            Dim nomeclasse As String = ""
            For Each drSeccionador As DataRow In tabelaTemp.Rows

                sClas = ""
                sInt = "Sim"
                Dim drArrayBase As DataRow()
                ' The object's CODCOMP is looked up as an element code in AELEBASE to get its
                ' class and legend. With no match, sClas stays empty and nomeclasse keeps the
                ' previous object's legend.
                drArrayBase = tabAeleBase.Select("CodEle = '" & drSeccionador("CODCOMP").ToString & "'")

                If drArrayBase.Count > 0 Then
                    sClas = drArrayBase(0)("CodClas")
                    nomeclasse = drArrayBase(0)("EleLeg")
                End If

                Dim drArrayClas As DataRow()
                drArrayClas = tabAeleClas.Select("CodClas = '" & sClas & "'")
                ' ClasPCon chooses which AelePCON table holds the object's compositions. "SYM" is
                ' used when the class is unknown.
                Dim Query As String = "SYM"
                If drArrayClas.Count > 0 Then
                    Query = drArrayClas(0)("ClasPCon").ToString
                End If

                Da = Nothing
                ' The table name is the prefix plus the suffix, so suffix "SYM" reads AelePCONSYM,
                ' filtered to the object's code.
                Da = New OleDbDataAdapter("Select * From AelePCON" & Query & " Where CodEle = '" & drSeccionador("CODCOMP").ToString & "'", Conn)
                Dim tab As New DataTable
                Da.Fill(tab)

                ' found is reset for each object. It makes the object's own header line, with
                ' CODINSU '-1', be written at most once, on the first supply found.
                Dim found As Boolean = False
                For Each dr As DataRow In tab.Rows
                    'Aqui começa o despejo do conteúdo de dentro das composições!

                    Dim drArray As DataRow()
                    drArray = tabAeleConj.Select("CodComp = '" & dr("CodComp") & "'")
                    Dim dNQtdC As Double = 0

                    If drArray.Count > 0 Then
                        For Each drRow As DataRow In drArray
                            dNQtdC = 0
                            dNQtdC = drRow("InsuQte")
                            ' Supply quantity per composition times the object count: InsuQte 2
                            ' with QtdObj 3 gives 6.
                            dNQtdC = dNQtdC * drSeccionador("QtdObj")

                            Dim drRows As DataRow()
                            drRows = tabAeleInsu.Select("CodInsu = '" & drRow("CodInsu") & "'")

                            If drRows.Count > 0 Then
                                'Caso tenhamos encontrado as informações sobre o insumo....

                                Dim drUnits As DataRow()
                                drUnits = tabAeleUnit.Select("CODUNIT = '" & drRows(0)("CODUNIT").ToString & "'")

                                If drUnits.Count > 0 Then
                                    strUnids = drUnits(0)("UNITDES")
                                    sUnidBase = drUnits(0)("UNITBASE")
                                    sInt = drUnits(0)("UNITINT")
                                End If

                                ' Unit price from INSUPREC, with "0" prefixed so an empty value
                                ' parses as 0.
                                Dim FatorUnidade As Double = Double.Parse("0" & (drRows(0)("INSUPREC")).ToString)

                                Dim DrexSeccionador As DataRow()
                                If found = False Then
                                    DrexSeccionador = DtAeleLmts.Select("CODCOMP = '" & drRows(0)("CodInsu") & "' AND CODINSU = '" & drRows(0)("CodInsu") & "'")

                                    If DrexSeccionador.Count > 0 Then
                                        'INSERE SOBRE A EXISTENTE
                                        sINS_AeleLMts = "UPDATE AELELMTS SET QUANT = QUANT + " & drSeccionador("QtdObj")
                                        sINS_AeleLMts = sINS_AeleLMts & " WHERE CODCOMP = '" & drSeccionador("CODCOMP").ToString & "' AND CODINSU =  '-1'"

                                        Dim nRow As DataRow = DrexSeccionador(0)
                                        nRow.BeginEdit()
                                        nRow("QUANT") += drSeccionador("QtdObj")
                                        nRow.EndEdit()


                                    Else
                                        'INSERE UM NOVO!
                                        sINS_AeleLMts = "INSERT INTO AELELMTS (CODCOMP, CODINSU, COMPDES, COMPVOL, COMPUSER, COEFSEG, UNIDADE, QUANT, PRECOUNT, PRECO, QUANTOLD, CODCLAS, UNITINT, COMPVOLF) "
                                        sINS_AeleLMts = sINS_AeleLMts &
                                                                " VALUES ('" & drSeccionador("CODCOMP").ToString & "', '-1', '" & nomeclasse & "', '', '', 0, '" & strUnids & "', " & drSeccionador("QtdObj") & ", 0, 0" &
                                                                ", " & drSeccionador("QtdObj") & ", '" & sClas & "', '" & sInt & "', '')"
                                        Dim newRow As DataRow

                                        newRow = DtAeleLmts.NewRow
                                        newRow("CODCOMP") = drRows(0)("CodInsu")
                                        newRow("CODINSU") = drRows(0)("CodInsu")
                                        newRow("QUANT") = drSeccionador("QtdObj")
                                        DtAeleLmts.Rows.Add(newRow)
                                    End If


                                    ' Each write is preceded by an all-blank AeleLMts row. In the
                                    ' positional order used, QUANT is the eighth value and is 0,
                                    ' so such rows match the zero-quantity delete at the end of
                                    ' VerComposicao.
                                    Dim com As OleDbCommand

                                    com = Cmd
                                    com.CommandText = "Insert Into AeleLMts Values ('','','','','',0, '',0,0,0,0,'','','')"
                                    Reg = com.ExecuteNonQuery
                                    com.CommandText = sINS_AeleLMts
                                    Reg = com.ExecuteNonQuery
                                    com = Nothing

                                    found = True

                                End If


                                ' The supply line itself is keyed with CODCOMP and CODINSU both
                                ' set to the supply code. The same supply coming from different
                                ' objects therefore accumulates on one line.
                                DrexSeccionador = DtAeleLmts.Select("CODCOMP = '" & drRows(0)("CodInsu") & "' AND CODINSU = '" & drRows(0)("CodInsu") & "'")

                                If DrexSeccionador.Count > 0 Then
                                    'INSERE SOBRE A EXISTENTE
                                    sINS_AeleLMts = "UPDATE AELELMTS SET QUANT = QUANT + " & dNQtdC
                                    sINS_AeleLMts = sINS_AeleLMts & " WHERE CODCOMP = '" & drRows(0)("CodInsu") & "' AND CODINSU = '" & drRows(0)("CodInsu") & "'"
                                    Dim nRow As DataRow = DrexSeccionador(0)
                                    nRow.BeginEdit()
                                    nRow("QUANT") += dNQtdC
                                    nRow.EndEdit()
                                Else
                                    'INSERE UM NOVO!
                                    sINS_AeleLMts = "INSERT INTO AELELMTS (CODCOMP, CODINSU, COMPDES, COMPVOL, COMPUSER, COEFSEG, UNIDADE, QUANT, PRECOUNT, PRECO, QUANTOLD, CODCLAS, UNITINT, COMPVOLF) "
                                    sINS_AeleLMts = sINS_AeleLMts &
                                                            " VALUES ('" & drRows(0)("CodInsu") & "', '" & drRows(0)("CodInsu") & "', '" & drRows(0)("INSUDES").ToString & "'," &
                                                            " '', '', 0, '" & strUnids & "', " & dNQtdC & ", " & FatorUnidade & ", " & FatorUnidade & ", " & dNQtdC & ", '" & sClas & "', '" & sInt & "', '')"
                                    Dim newRow As DataRow

                                    newRow = DtAeleLmts.NewRow
                                    newRow("CODCOMP") = drRows(0)("CodInsu")
                                    newRow("CODINSU") = drRows(0)("CodInsu")
                                    newRow("QUANT") = dNQtdC
                                    DtAeleLmts.Rows.Add(newRow)

                                End If

                                Dim com2 As OleDbCommand
                                com2 = Cmd
                                com2.CommandText = "Insert Into AeleLMts Values ('','','','','',0, '',0,0,0,0,'','','')"
                                Reg = com2.ExecuteNonQuery
                                com2.CommandText = sINS_AeleLMts
                                Reg = com2.ExecuteNonQuery
                                com2 = Nothing


                                'agora em relação a inclusão no ele mins

                                Dim dgQtdInsuMins As Double = 0
                                ' AELEMINS holds one line per supply across all objects. An
                                ' existing line is updated and its mirror row changed in the same
                                ' step; otherwise a new line is inserted and mirrored.
                                Dim sDbCount As Integer = DtAeleMins.Select("CODINSU = '" & drRows(0)("CODINSU") & "'").Length
                                If sDbCount > 0 Then

                                    dgQtdInsuMins = Double.Parse("0" & DtAeleMins.Select("CODINSU = '" & drRows(0)("CodInsu").ToString & "'")(0)("INSUQTE").ToString)
                                    sINS_AeleLMts = "UPDATE AELEMINS SET INSUQTE = INSUQTE + " & dgQtdInsuMins
                                    sINS_AeleLMts = sINS_AeleLMts & " WHERE CODINSU = '" & drRows(0)("CodInsu") & "'"

                                    Dim nRowMins As DataRow = DtAeleMins.Select("CODINSU = '" & drRows(0)("CODINSU") & "'")(0)
                                    nRowMins.BeginEdit()
                                    nRowMins("INSUQTE") += dgQtdInsuMins
                                    nRowMins.EndEdit()

                                Else
                                    sINS_AeleLMts = "INSERT INTO AELEMINS (CODINSU, INSUDES, COEFSEG, UNITDES, INSUQTE, PRECOUNT, INSUPREC, QTEOLD, CODCLAS, UNITINT) "
                                    sINS_AeleLMts = sINS_AeleLMts &
                                                            " VALUES ('" & drRows(0)("CodInsu") & "', '" & drRows(0)("INSUDES").ToString & "', '0', '" & strUnids & "', " & dNQtdC & ", " & FatorUnidade & ", " & FatorUnidade & ", " & dNQtdC & ", '" & sClas & "', '" & sInt & "')"

                                    Dim newRowMins As DataRow
                                    newRowMins = DtAeleMins.NewRow
                                    newRowMins("CODINSU") = drRows(0)("CodInsu")
                                    newRowMins("INSUQTE") = dgQtdInsuMins
                                    DtAeleMins.Rows.Add(newRowMins)
                                End If


                                Dim comT As OleDbCommand
                                comT = Cmd
                                comT.CommandText = sINS_AeleLMts
                                Reg = comT.ExecuteNonQuery
                                comT = Nothing

                            End If

                        Next
                    End If
                Next

            Next drSeccionador

            ' True only after every object is processed. Any exception is logged and gives False,
            ' and whatever was written before it remains.
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de composições e insumos de detalhamento de objetos - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies each AeleLmtSC entry of the project into AELEBOM as one row, with the drawing name as
    ''' origin, the class from AELEBASE, zero dimensions and QTDOBJ as quantity. ListaDeMateriais
    ''' calls it after ApagaTabelas and before it fills TabAeleBom from QryAeleBOM.
    ''' </summary>
    Public Function ImportaData_Detalhes() As Boolean
        Try

            Dim Cmd As OleDbCommand
            Dim sSQL As String
            Dim Da As OleDbDataAdapter
            Dim tabelaTemp As New DataTable
            Dim nRegAffected As Integer
            If Diretorio = "" Then Diretorio = GetAppInstall()
            If Id_Tactual <= 0 Then Id_Tactual = CInt(Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & "Dratevio.cfg"))

            Da = New OleDbDataAdapter("Select * From AeleLmtSC Where Id_Proj = " & Id_Tactual, Conn)
            Da.Fill(tabelaTemp)

            If tabelaTemp Is Nothing Then
                Return False
            Else
                If tabelaTemp.Rows.Count <= 0 Then
                    Return False
                End If
            End If

            Cmd = New OleDbCommand

            Dim strComp As String = ""
            Dim sUnidBase As String = ""
            Dim sUnidDesc As String = ""
            Dim sInt As String = "Sim"
            Dim sSQLX As String = ""
            Dim sClas As String = ""
            Dim Reg As Integer = 0
            With Cmd
                .Connection = Conn
                .CommandType = CommandType.Text
            End With

            Dim nomeclasse As String = ""
            For Each drSeccionador As DataRow In tabelaTemp.Rows

                sClas = ""
                sInt = "Sim"
                Dim drArrayBase As DataRow()
                ' When the code is not in AELEBASE, sClas stays empty and the row is inserted with
                ' an empty class.
                drArrayBase = tabAeleBase.Select("CodEle = '" & drSeccionador("CODCOMP").ToString & "'")

                If drArrayBase.Count > 0 Then
                    sClas = drArrayBase(0)("CodClas")
                    nomeclasse = drArrayBase(0)("EleLeg")
                End If

                sSQL = "INSERT INTO AELEBOM (ID, BOMORIGEM, BOMCODELE, BOMCODCLAS, BOMLADOA, BOMLADOB, BOMSECAO, BOMNCOND, BOMTIPO, BOMQUANT) "

                sSQL = sSQL & " VALUES (" & Id_Tactual & ", '" & DwgTactual & "', '" & drSeccionador("CODCOMP").ToString & "', '" & sClas & "', 0, 0, 0, 0, '',"
                ' The comma is swapped for a dot, so a quantity formatted under a comma-decimal
                ' culture, such as "2,5", reaches the SQL text as 2.5.
                sSQL = sSQL & drSeccionador("QTDOBJ").ToString.Replace(",", ".") & ")"

                With Cmd
                    .CommandText = sSQL
                    .CommandType = CommandType.Text
                    .Connection = Conn
                    nRegAffected = .ExecuteNonQuery
                End With

            Next

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de composições e insumos de detalhamento de objetos - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one AeleLMts line per voltage and CirDps value found on the project's circuits, each
    ''' followed by a blank line. Circuits are counted, scaled by COEF and written under the DPS
    ''' element code set in the application ini file. The class comes from AELEBASE, then from the
    ''' ini file, then the literal "1001".
    ''' </summary>
    Public Function ImportaData_DPS() As Boolean
        Try

            Dim sCodComp As String = ""
            Dim sQuadrosSelecionados As String = ""

            Dim Coef As Double = 1
            ' Same COEF rule as ImportData_Disjuntores: a blank value parses as 0, and anything
            ' not above zero becomes 1 below.
            Coef = Double.Parse("0" & Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "COEF", Diretorio & ProjectTactual & "\" & DwgTactual & ".cfg").ToString)
            sQuadrosSelecionados = Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "SELECAOQUADRO", Diretorio & ProjectTactual & "\" & DwgTactual & ".cfg").ToString.Trim

            Dim strUnids As String
            Dim sUnidBase As String = ""
            Dim sUnidDesc As String = ""
            Dim sInt As String = "Sim"
            Dim ultimoQDC As String = Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "SELECAOQUADRO", GetAppInstall() & ProjectTactual & "\" & DwgTactual & ".cfg")

            If Coef <= 0 Then Coef = 1

            Dim CLasArr As String = ""
            Dim vDPS As String = Galravan_GetCfg("ListaMaterial", "ObjDps", GetAppInstall() & "Iniapp.ini")


            ' Grouping by CirTen and CirDps means two circuits with the same voltage and the same
            ' CirDps give one line with Quant 2 before scaling. The SELECAOQUADRO filter works as
            ' in ImportData_Disjuntores.
            Dim sSQL As String = "SELECT Count(AeleCir.ID) AS Quant, Aelecir.CirTen, AeleCir.CirDps FROM AeleCir "

            If Trim(ultimoQDC) <> "" Then
                sSQL = sSQL & " WHERE Aelecir.CirDps <> ''  AND Aelecir.CirDps Is Not Null AND Aelecir.Id = " & Id_Tactual & " AND Aelecir.CirQdc = '" & ultimoQDC & "'" & _
                                " GROUP BY Aelecir.CirTen, AeleCir.CirDps "
            Else
                sSQL = sSQL & " WHERE Aelecir.CirDps <> ''  AND Aelecir.CirDps Is Not Null AND Aelecir.Id = " & Id_Tactual & _
                                " GROUP BY Aelecir.CirTen, AeleCir.CirDps "
            End If

            Dim drx As DataRow
            Dim sClas As String = ""
            Dim sINS_AeleLMts As String = ""
            Dim sTipo As String = ""

            Dim nomeclasse As String = ""

            Dim Da As OleDbDataAdapter = Nothing
            Dim sSQLX As String = ""


            Dim TabResult As DataRow()

            Dim tbDPS As New DataTable
            sSQLX = ""

            ' The configured DPS element code supplies the class and the legend. The legend
            ' prefixes each line's description as legend & " - " & CirDps.
            sSQLX = "SELECT * FROM AeleBase WHERE CodEle = '" & vDPS & "'"
            Da = New OleDbDataAdapter(sSQLX, Conn)
            Da.Fill(tbDPS)
            If tbDPS.Rows.Count >= 1 Then
                drx = tbDPS.Rows(0)
                sClas = drx("CodClas")
                nomeclasse = drx("EleLeg")
            End If


            ' Class fallback order: the AELEBASE row, then the CodClasDps ini setting, then
            ' "1001".
            If sClas = "" Then
                sClas = Galravan_GetCfg("ListaMaterial", "CodClasDps", GetAppInstall() & "Iniapp.ini")
            End If


            If sClas = "" Then
                sClas = "1001"
            End If

            tbDPS = Nothing


            Dim TbAeleCir As New DataTable
            Dim RegN As Integer = 0

            Dim Comando As New OleDbCommand
            Dim Reg As Integer = 0

            Da = Nothing
            Da = New OleDbDataAdapter(sSQL, Conn)
            Da.Fill(TbAeleCir)

            Dim nDps As String = ""
            Dim sDscCirFinal As String = ""
            Dim Qtd As Double = 0
            Dim nQtdDisp As Double = 0
            Dim nQtdDispMins As Double = 0
            Dim sReg As String = ""
            Dim sCodccb As String = ""

            With TbAeleCir
                For Each drx In TbAeleCir.Rows
                    nDps = vDPS
                    sDscCirFinal = nomeclasse & " - " & drx("CirDps")
                    sCodComp = "-1"
                    ' Quantity is the circuit count times Coef. CODCOMP is the DPS element code
                    ' and CODINSU is "-1", the marker this form uses for header lines.
                    Qtd = drx("Quant") * Coef
                    nQtdDispMins = 0
                    nQtdDisp = 0

                    ' Positional insert of 14 values in the column order the explicit inserts in
                    ' this form list: the quantity is both QUANT and QUANTOLD, both prices are 0,
                    ' UNIDADE is 'Un' and UNITINT is 'Sim'.
                    sINS_AeleLMts = "INSERT INTO AeleLMts VALUES ( '" & nDps & "', '" & sCodComp & "', '" & sDscCirFinal & "', '', '', 0, 'Un', "
                    sINS_AeleLMts = sINS_AeleLMts & Qtd & ", " & nQtdDisp & ", " & nQtdDispMins & "," & Qtd & ", '" & sClas & "', 'Sim', '')"

                    With Comando
                        .Connection = Conn
                        .CommandText = sINS_AeleLMts
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                    End With

                    ' Blank separator line written after each DPS line. Its QUANT is 0.
                    sINS_AeleLMts = "INSERT INTO AeleLMts VALUES ( '', '', '', '', '', 0, '', 0, 0, 0, 0, '', '', '')"
                    With Comando
                        .CommandText = sINS_AeleLMts
                        .ExecuteNonQuery()
                    End With
                Next
            End With

            ImportaData_DPS = True
        Catch ex As Exception
            ' A failure shows a message with Err.Description and returns False. The caller does
            ' not check the result and continues.
            MsgBox("Algumas informações sobre o dispositivos DPS deste projeto podem não ter sido calculadas. Caso persista esta mensagem, verifique se o dimensionamento de quadros foi efetuado corretamente. Em caso de dúvidas, entre em contato com nosso suporte técnico." & vbCr & vbCr & "Detalhes : " & Err.Description, MsgBoxStyle.Information, "Atenção")
            ImportaData_DPS = False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds Aelebom for the open project in three stages. First it gathers lines into
    ''' AelebomTemp from breaker circuits, saved lines in ApwrLMat and the pipe-delimited export
    ''' file. Then it sums identical lines into Aelebom, and finally it reloads RsAeleBom from
    ''' Aelebom. vLinha records the last checkpoint reached and appears in the error message.
    ''' </summary>
    Public Function ImportData_ListaMaterial()

        ClearTable_ListaMaterial()

        Dim sCodComp As String = ""
        Dim Comando As OleDbCommand = Nothing
        Comando = New OleDbCommand
        Dim Qtd As Double = 0
        Dim sCodCir As String = ""
        Dim Reg As Integer
        Dim Contagem As Integer = 0

        Dim sSQL As String = ""
        Dim Ret As Boolean = False
        Dim Reg3 As Integer = 0
        Dim Linha = ""
        Dim vLinha = "Trch1"
        Dim valores(15) As String
        Dim strUnids As String
        Dim Da As OleDbDataAdapter = Nothing
        Dim tblCab As DataTable
        Dim tblCSV As DataTable

        Try

            With Comando
                .Connection = Conn

                'Limpa tabelas!
                sSQL = "DELETE FROM AelebomTemp"
                ' Both the staging table and the final table are emptied first, because the method
                ' rebuilds them completely.
                .CommandText = sSQL
                .ExecuteNonQuery()
                sSQL = "DELETE FROM Aelebom"
                .CommandText = sSQL
                .ExecuteNonQuery()
            End With

            ' Breaker circuits are read only when TypeLegenda is empty. ListaDeMateriais applies
            ' the same switch to ImportaData_DPS.
            If TypeLegenda = "" Then
                ImportData_Disjuntores()
            End If

            vLinha = "Trch2"
            tblCSV = New DataTable
            Dim sNewResult = ""
            Reg = 0
            Dim dtCsv As DataTable = New DataTable
            Da = New OleDbDataAdapter("Select * From AeleBomTemp", Conn)
            Dim SQLInserts As String = ""


            Dim valorComparacao As String

            valorComparacao = ""

            Da.Fill(dtCsv)

            Da = Nothing
            ' This project's saved lines come from ApwrLMat through Conn_ and are copied by column
            ' position: 2 and 3 as text, 4 to 7 as raw numbers, 8 as text, 9 rounded to two places
            ' with a dot decimal, 10 as text, and 11 quoted, or a single space when empty.
            Da = New OleDbDataAdapter("Select * From ApwrLMat Where Id = " & Id_Tactual, Conn_)
            Da.Fill(tblCSV)
            vLinha = "Trch3"

            For Each Row As DataRow In tblCSV.Rows
                SQLInserts = "Insert Into AeleBomTemp Values ("
                SQLInserts += CStr(Id_Tactual) & ", 'PROJETO', '" & _
                Row(2).ToString & "', '" & _
                Row(3).ToString & "', " & _
                Row(4) & ", " & Row(5) & ", " & _
                Row(6) & ", " & Row(7) & ", '" & _
                Row(8) & "', " & _
                Math.Round(Row(9), 2).ToString.Replace(",", ".") & ", '" & Row(10) & "', "

                If Row(11) = "" Then
                    valorComparacao = "' '"
                Else
                    valorComparacao = "'" & Row(11).ToString & "'"
                End If

                SQLInserts += valorComparacao + ")"

                If SQLInserts <> "" Then
                    With Comando
                        .CommandText = SQLInserts
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            vLinha = "Trch4"

            Dim vIgnorar As Object

            ' ObjIndicacao lists element codes, separated by "|", whose export lines are skipped.
            ' When the setting is empty, vIgnorar stays an empty string and the For Each below has
            ' no items to visit.
            vIgnorar = Galravan_GetCfg("ListaMaterial", "ObjIndicacao", GetAppInstall() & "IniApp.ini")

            If CStr(vIgnorar) <> "" Then
                vIgnorar = Split(CStr(vIgnorar), "|")
            End If

            Reg3 = FreeFile()

            If Diretorio = "" Then Diretorio = GetAppInstall()
            If ProjectTactual = "" Then ProjectTactual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & "Dratevio.cfg")

            ' The export file sits in the project folder under the install directory. When it does
            ' not exist, only breaker circuits and saved lines reach the staging table.
            Dim Path_CSV As String = GetAppInstall() & ProjectTactual & "\" & FileMat_Out

            vLinha = "Trch5"

            If My.Computer.FileSystem.FileExists(Path_CSV) = True Then

                ' Read with the system default encoding, one line at a time until Peek reports the
                ' end.
                Dim Ler As New System.IO.StreamReader(Path_CSV, System.Text.Encoding.Default)
                Dim Result = ""

                While Ler.Peek <> -1
                    ' Each line is split on "|", and the CRLF appended here stays on the last
                    ' field. By staging column order, fields hold element, class, side A, side B,
                    ' section, conductors, type, quantity, board and circuit code.
                    Linha = Ler.ReadLine & vbCrLf
                    Result = Linha

                    valores = Split(Result, "|")

                    ' A line whose first field equals one of the ignored codes is skipped entirely
                    ' through Continue While.
                    For Each vERRGet As Object In vIgnorar
                        If valores(0) = vERRGet Then
                            Continue While
                        End If
                    Next

                    ' Empty numeric fields become "NULL", which ValorNumericoCsv turns into
                    ' DBNull. Empty text fields 8 and 9 become a single space.
                    If valores(2) = "" Then valores(2) = "NULL"
                    If valores(3) = "" Then valores(3) = "NULL"
                    If valores(4) = "" Then valores(4) = "NULL"
                    If valores(5) = "" Then valores(5) = "NULL"
                    If valores(8) = "" Then valores(8) = " "
                    If valores(9) = "" Then valores(9) = " "
                    vLinha = "Trch6"
                    ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue
                    ' calls must stay in placeholder order.
                    SQLInserts = "INSERT INTO AelebomTemp VALUES ( " & _
                    CStr(Id_Tactual) & ", 'PROJETO', ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"


                    With Comando
                        .Connection = Conn
                        .CommandText = SQLInserts
                        ' The same command object also runs the plain-text statements before and
                        ' after this loop, so parameters are cleared before binding and again
                        ' after executing.
                        .Parameters.Clear()
                        ' Commas become dots before parsing, so "2,5" is read as 2.5 by the
                        ' invariant-culture parse. The numeric fields at indexes 5 and 7, and the
                        ' text fields at 6 and 8, also drop the text "E+".
                        .Parameters.AddWithValue("?", valores(0).Replace(",", "."))
                        .Parameters.AddWithValue("?", valores(1).Replace(",", "."))
                        .Parameters.AddWithValue("?", ValorNumericoCsv(valores(2).Replace(",", ".")))
                        .Parameters.AddWithValue("?", ValorNumericoCsv(valores(3).Replace(",", ".")))
                        .Parameters.AddWithValue("?", ValorNumericoCsv(valores(4).Replace(",", ".")))
                        .Parameters.AddWithValue("?", ValorNumericoCsv(valores(5).Replace(",", ".").Replace("E+", "")))
                        .Parameters.AddWithValue("?", valores(6).Replace(",", ".").Replace("E+", ""))
                        .Parameters.AddWithValue("?", ValorNumericoCsv(valores(7).Replace(",", ".").Replace("E+", "")))
                        .Parameters.AddWithValue("?", valores(8).Replace(",", ".").Replace("E+", ""))
                        .Parameters.AddWithValue("?", valores(9).Replace(",", "."))
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With

                End While

                Ler.Close()
            End If

            vLinha = "Trch7"

            ' Aelebom is emptied again just before the summed rows are written.
            sSQL = "DELETE * FROM Aelebom"

            With Comando
                .Connection = Conn
                .CommandText = sSQL
                .ExecuteNonQuery()
            End With


            vLinha = "Trch8"

            'Este select define o total definitivo de itens na lista de materiais

            Dim sSelectValueInsert = "SELECT DISTINCT ID, BOMORIGEM, BOMCODELE, BOMCODCLAS, BOMLADOA, BOMLADOB, BOMSECAO, BOMNCOND, BOMTIPO, SUM(BOMQUANT) AS QUANT " & _
                                " FROM AELEBOMTEMP WHERE Id = " & Id_Tactual & " GROUP BY ID, BOMORIGEM, BOMCODELE, BOMCODCLAS, BOMLADOA, BOMLADOB, BOMSECAO, BOMNCOND, BOMTIPO"

            Dim sOrderBy = " ORDER BY BOMCODELE ASC, BOMCODCLAS ASC"

            ' RsAeleBom is the shared table that ends up holding the project's Aelebom rows. Here
            ' it first receives the grouped staging rows.
            RsAeleBom = Nothing

            RsAeleBom = New DataTable
            Dim sLADOA As String = ""
            Dim sLadoB As String = ""
            Dim sSecao As String = ""
            Dim nNCOND As String = ""
            Dim sTipo As String = ""
            Dim sCirCodigo As String = ""
            Dim sQuant As String = "0"

            Da = Nothing
            ' Identical staging lines are merged: rows that share id, origin, element, class, both
            ' sides, section, conductors and type become one row whose quantity is their SUM. For
            ' example, staging quantities 3 and 2 for one cable give a single line of 5, ordered
            ' by element and then class.
            Da = New OleDbDataAdapter(sSelectValueInsert & sOrderBy, Conn)
            Da.Fill(RsAeleBom)


            For Each DrAeleBom As DataRow In RsAeleBom.Rows

                Dim com3 As OleDbCommand = Comando
                ' Each numeric column starts as the SQL word Null and is replaced only when the
                ' grouped value is non-empty, so missing dimensions stay NULL. Decimals are
                ' written with a dot and the text "E+" is removed.
                sLADOA = "Null"
                sLadoB = "Null"
                sSecao = "Null"
                nNCOND = "Null"
                If DrAeleBom("BOMLADOA").ToString <> "" Then sLADOA = Replace(DrAeleBom("BOMLADOA"), ",", ".").Replace("E+", "")
                If DrAeleBom("BOMLADOB").ToString <> "" Then sLadoB = Replace(DrAeleBom("BOMLADOB"), ",", ".").Replace("E+", "")
                If DrAeleBom("BOMSECAO").ToString <> "" Then sSecao = Replace(DrAeleBom("BOMSECAO"), ",", ".").Replace("E+", "")
                If DrAeleBom("BOMNCOND").ToString <> "" Then nNCOND = Replace(DrAeleBom("BOMNCOND"), ",", ".").Replace("E+", "")
                ' sQuant is declared before the loop, so it is replaced only when the grouped
                ' QUANT has a value.
                If DrAeleBom("QUANT").ToString <> "" Then sQuant = Replace(DrAeleBom("QUANT"), ",", ".").Replace("E+", "")

                vLinha = "Trch9"

                With com3
                    .CommandType = CommandType.Text
                    ' The grouped origin is not carried over: every row is stored with 'PROJETO'
                    ' as origin and the open project's id.
                    sSQL = "INSERT INTO Aelebom (ID, BOMORIGEM, BOMCODELE, BOMCODCLAS, BOMLADOA, BOMLADOB, " & _
                                                        "BOMSECAO, BOMNCOND, BOMTIPO, BOMQUANT)" & _
                        " VALUES (" & CStr(Id_Tactual) & ", 'PROJETO', '" & _
                                            DrAeleBom("BOMCODELE").ToString & "', '" & _
                                            DrAeleBom("BOMCODCLAS").ToString & "', " & _
                                            sLADOA & ", " & _
                                            sLadoB & ", " & _
                                            sSecao & ", " & _
                                            nNCOND & ", '" & _
                                            DrAeleBom("BOMTIPO").ToString & "', " & _
                                            " " & sQuant & ")"

                    .CommandText = sSQL
                    .ExecuteNonQuery()
                End With
            Next

            vLinha = "Trch10"
            Da = Nothing
            RsAeleBom = Nothing
            ' RsAeleBom is reloaded from Aelebom itself, so it holds what was stored rather than
            ' the grouped query result.
            Da = New OleDbDataAdapter("SELECT * FROM Aelebom WHERE Id = " & Id_Tactual & "", Conn)

            RsAeleBom = New DataTable
            Da.Fill(RsAeleBom)

            Return True
        Catch ex As Exception
            ' vLinha names the last checkpoint passed. For example, "Trch6" points to a failure
            ' while binding or inserting an export-file line.
            MsgBox("Ocorrência de restrição : " & ex.Message & " (ImprListMat - " & vLinha & ")", MsgBoxStyle.Information, "Restrição de importação")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Converts one export field into an OleDb parameter value. The text NULL, in any letter case,
    ''' gives DBNull.Value. Anything else is parsed as a Double with the invariant culture, so "2.5"
    ''' gives 2.5 and non-numeric text throws into the caller's Catch.
    ''' </summary>
    Private Shared Function ValorNumericoCsv(ByVal valor As String) As Object
        If String.Equals(valor.Trim(), "NULL", StringComparison.OrdinalIgnoreCase) Then Return DBNull.Value
        Return Double.Parse(valor, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Prepares for a new calculation: it runs a delete on AEleMIns and clears the rows of the
    ''' in-memory tabAeleLMtS and tabAeleMIns. Errors jump to ErrGet and show a message.
    ''' </summary>
    Sub ApagaTabelas()

        On Error GoTo ErrGet

        Dim Comando As New OleDbCommand()
        Dim sSQL As String
        Dim com As OleDbCommand = Comando
        sSQL = "DELETE * FROM AELELMtS"
        With com
            .Connection = Conn
            .CommandType = CommandType.Text
            sSQL = "DELETE * FROM AEleMIns"
            .CommandText = sSQL
            .ExecuteNonQuery()
        End With
        com = Nothing
        tabAeleLMtS.Rows.Clear()
        tabAeleMIns.Rows.Clear()

        Exit Sub
ErrGet:
        MsgBox("Ocorrência de restrição - " & Err.Description, MsgBoxStyle.Information, "Erro")
    End Sub

    ''' <summary>
    ''' Returns the name of an element's composition query, "QryAELEPCON" followed by its class's
    ''' CLASPCON, and passes that suffix back through sClasPCon. Both stay empty when the element or
    ''' its class is not found. The class is found through a subquery on QRYAELEBASE. On error it
    ''' shows a message, and the function result stays Nothing.
    ''' </summary>
    Function APWR_sGetQueryPCon(ByVal sCodele As String, ByRef sClasPCon As String) As String
        On Error GoTo ChkErr
        Dim sQuery As String = ""
        sClasPCon = ""
        Dim sSQL As String = "SELECT * FROM AELECLAS WHERE CODCLAS = (SELECT CODCLAS FROM QRYAELEBASE WHERE CODELE = '" & sCodele & "')"
        Dim DtAELEBASE As New OleDbDataAdapter(sSQL, Conn)
        Dim tbClas As New DataTable
        DtAELEBASE.Fill(tbClas)

        If tbClas.Rows.Count > 0 Then
            sClasPCon = tbClas.Rows(0)("CLASPCON")
            sQuery = "QryAELEPCON" & tbClas.Rows(0)("CLASPCON")

            sSQL = tbClas.Rows(0)("CLASDES").ToString
        End If

        APWR_sGetQueryPCon = sQuery
        Exit Function
ChkErr:
        MsgBox("Ocorrência de restrição (ApSgt_r) - " & Err.Description, MsgBoxStyle.Information, "Restrição cálculo")

    End Function

    ''' <summary>
    ''' Empties AelePCon and QryAelePCon, each suffixed with sClasPCon, and returns True. The
    ''' empty-suffix test runs after the deletes, so both statements execute even when False is
    ''' returned.
    ''' </summary>
    Private Function bCreateTablePConTemporary(ByVal sQueryPCon As String, ByVal sClasPCon As String) As Boolean

        Try
            Dim sTablePCon As String = "AelePCon" & sClasPCon
            Dim sQueryPCon2 As String = "QryAelePCon" & sClasPCon
            Dim comando As New OleDbCommand()

            With comando
                .Connection = Conn
                .CommandText = "Delete * From " & sTablePCon
                .CommandType = CommandType.Text
                .ExecuteNonQuery()
                .CommandText = "Delete * From " & sQueryPCon2
                .ExecuteNonQuery()
            End With

            If sClasPCon = "" Then
                bCreateTablePConTemporary = False
                Exit Function
            End If

            bCreateTablePConTemporary = True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição (BCreatTemp 1002) - " & Err.Description, MsgBoxStyle.Information, "Restrição cálculo")
            bCreateTablePConTemporary = False
        End Try
    End Function

    ''' <summary>
    ''' Empties TDefApwrAELEPCON and copies into it the rows of QryAelePCon plus the suffix for one
    ''' element. It then fills the shared grsAelePCon from that table. Errors show a message and
    ''' return.
    ''' </summary>
    Private Sub GetAelePConRecordset(ByVal sClasPCon As String, ByVal sCodele As String)

        Dim sQueryPCon As String = "QryAelePCon" & sClasPCon
        Dim sSQL As String
        Dim cmd As OleDbCommand
        Dim Da As OleDbDataAdapter

        Try
            cmd = New OleDbCommand
            sSQL = "DELETE * FROM TDefApwrAELEPCON"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = sSQL
                .Connection = Conn
                .ExecuteNonQuery()
            End With

            sSQL = "INSERT INTO TDefApwrAELEPCON" & " SELECT * FROM " & sQueryPCon & _
               " WHERE CODELE = '" & sCodele & "'"

            With cmd
                .CommandText = sSQL
                .ExecuteNonQuery()
            End With
            Da = New OleDbDataAdapter("TDefApwrAELEPCON", Conn)
            Da.Fill(grsAelePCon)
        Catch ex As Exception
            MsgBox("Ocorrência de restrição (GetAl 1003) - " & ex.Message, MsgBoxStyle.Information, "Restrição de dados")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Caches the AELEPCON table for one ClasPCon suffix in the shared DataSetTable, under
    ''' "AELEPCON" plus the suffix. A later call with the same suffix returns at once, so each table
    ''' is read from the database only once per run. The result is Object, holding True or False.
    ''' </summary>
    Public Function UpdateDataSetTable(ByVal ClasPCon As String)
        Dim Da As OleDbDataAdapter
        Try
            If ModApwr.DataSetTable.Tables.Contains("AELEPCON" & ClasPCon) = True Then
                Return True
            End If
            Dim Tabela As New DataTable
            Da = New OleDbDataAdapter("Select * From AELEPCON" & ClasPCon, Conn)
            Da.Fill(Tabela)
            ' The status line is appended only when a table is actually loaded, so txtInfo lists
            ' each suffix once.
            Me.txtInfo.Text &= "Carregando dados secundários... (" & ClasPCon & ")" & vbCr

            ' A new named table is added and the loaded rows are merged into it. Merge also brings
            ' the schema, so the cached table gets the columns of the source table.
            DataSetTable.Tables.Add("AELEPCON" & ClasPCon)
            DataSetTable.Tables.Item("AELEPCON" & ClasPCon).Merge(Tabela)
            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - () " & ex.Message, MsgBoxStyle.Information, "Restrição de consulta")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Drives the calculation. It clears the output tables, adds DPS lines and detail objects, and
    ''' loads the bill of materials. For each row of class kind O or F it finds the AELEPCON row
    ''' matching the dimensions its class uses, then expands it through VerComposicao. Misses in the
    ''' 300–999 and 600–699 ranges go to tabErrors with the dimensions sought. Misses in other
    ''' ranges are skipped without a record.
    ''' </summary>
    Public Sub ListaDeMateriais()

        Dim Qtd As Double
        Dim sClasPCon As String = "AELEPCON"
        ApagaTabelas()
        txtInfo.Text &= vbCr & "Importando dados dos dispositivos encontrados..." & vbCr
        Dim Reg As Integer

        If TypeLegenda = "" Then
            ImportaData_DPS()
        End If

        ImportaData_Detalhes()

        ' Maximum is taken from TabAeleBom's row count before the fill below. The loop's guard
        ' keeps Value below Maximum whatever the final count.
        pBar1.Maximum = TabAeleBom.Rows.Count + 2
        pBar1.Value = 0

        txtInfo.Text &= "Trantando informações das composições e insumos..." & vbCr
        Dim Registro As Integer
        Dim Lista As New DataTable
        Dim sSql As String

        Dim ImpAeleLMts As Boolean = False
        If (TabAeleBom Is Nothing) Then
            TabAeleBom = New DataTable
            ImpAeleLMts = True
        End If
        If TabAeleBom.Rows.Count <= 0 Then
            ImpAeleLMts = True
        End If
        With TabAeleBom

            ' QryAeleBOM supplies the rows to walk. Fill adds them to whatever TabAeleBom already
            ' holds, and Reg receives the number of rows added.
            Dim Da As New OleDbDataAdapter("Select * From QryAeleBOM", Conn)
            Reg = Da.Fill(TabAeleBom)

            Da = Nothing
        End With


        Try

            Dim CodEle As String = "Inicial"
            Dim NomeClas As String = ""
            Dim ClasPCon As String = ""
            Dim Campo As String = ""
            Dim Drx As DataRow
            Dim drx1 As DataRow
            Dim Ladoa As Double
            Dim LadoB As Double
            Dim Secao As Double
            Dim nCond As Double
            Dim sTipo As String
            Dim Dados As String
            Dim ClasX As String = ""
            Dim Posicao As Integer
            Dim CampoAeleAELEPCON As String = "AELEPCON"
            Dim QtdDisELen As Integer = 0

            For Each DrLev As DataRow In TabAeleBom.Rows

                Dados = ""
                drx1 = Nothing

                Dim vIgnorarInutilidade As Boolean = False

                Posicao = 0

                ' Qtd counts the rows read. It is shown in lblQtd, passed to VerComposicao for its
                ' error text, and used in the title of the failure message.
                Qtd += 1D

                Me.lblQtd.Text = "Lendo objetos - " & Qtd
                lblQtd.Refresh()
                Me.Refresh()

                If pBar1.Value + 1 < pBar1.Maximum Then pBar1.Value += 1

                pBar1.Refresh()
                Me.Refresh()

                ' Column 1 must be non-empty for the row to be considered, and column 2 gives the
                ' element code. A row skipped here keeps the previous CodEle, but drx1 is Nothing,
                ' so nothing is expanded for it.
                If Not DrLev(1).ToString = "" Then
                    CodEle = DrLev(2).ToString

                    Dados = DrLev(2).ToString
                    ClasX = DrLev("CLASCOMP").ToString

                    ' Only class kinds "O" and "F" are looked up. Other kinds fall through to the
                    ' final check with drx1 still Nothing.
                    If ClasX = "O" Or ClasX = "F" Then
                        'Os elementos principais vem do AeleCir + AelePcON (nSec)

                        If Not IsNumeric(DrLev("BOMQUANT").ToString) Then
                            ' A non-numeric quantity is written back into the row as 0, and
                            ' VerComposicao later reads that 0 from BOMQUANT.
                            DrLev.BeginEdit()
                            DrLev("BOMQUANT") = 0
                            DrLev.EndEdit()
                        End If

                        If Not DrLev("BOMCODCLAS").ToString = "" Then
                            NomeClas = DrLev("BOMCODCLAS")

                            ' Select(...)(0) expects the class to exist in AeleClas. A missing
                            ' class raises an index error that ends the whole loop through the
                            ' Catch. The ClasPCon suffix picks the cached AELEPCON table used by
                            ' every lookup below.
                            ClasPCon = tabAeleClas.Select("CODCLAS = '" & NomeClas & "'")(0)("ClasPCon")
                            Call UpdateDataSetTable(ClasPCon)

                            grsAelePCon = Nothing
                            grsAelePCon = New DataTable

                            grsAelePCon = DataSetTable.Tables(CampoAeleAELEPCON & ClasPCon)

                            drx1 = Nothing

                            ' Ranges are tested on the numeric value of the class code: "0450"
                            ' gives 450 and falls in the 300–599 range. Classes 1 to 299 match on
                            ' the element code alone and record no error on a miss.
                            If Int(NomeClas) >= 1 And Int(NomeClas) <= 299 Then

                                If grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "'").Length > 0 Then

                                    drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "'")(0)

                                End If

                            ElseIf Int(NomeClas) >= 300 And Int(NomeClas) <= 599 Or Int(NomeClas) >= 700 And Int(NomeClas) <= 999 Then
                                ' VB's And binds tighter than Or, so this branch covers 300–599
                                ' and 700–999. The dimensions that apply come from ApwrPropClas:
                                ' Des_Field containing "025" flags side A, "026" side B and "017"
                                ' diameter. A class with no ApwrPropClas row uses none of them.
                                Dim sum As Double = 0
                                Qtd += sum

                                Dim ColunaSecao As Boolean = False
                                Dim ColunaLadoA As Boolean = False 'Para cabos os campos disponíveis são: [SECAO], [LADOA], [LADOB]
                                Dim ColunaLadoB As Boolean = False
                                Dim ColunaDiametro As Boolean = False


                                ' An empty section becomes 0, so a row with no section looks for
                                ' SECAO = 0.
                                If DrLev("BOMSECAO").ToString = "" Then
                                    Secao = 0
                                Else
                                    Secao = DrLev("BOMSECAO")
                                End If

                                Dim arrPropClas As DataRow()
                                arrPropClas = tabApwrPropClas.Select("CodClas = '" & NomeClas & "'")

                                If arrPropClas.Length > 0 Then
                                    'Caso tenhamos encontrado outros parâmetros sobre as propriedades da classe...

                                    drx = arrPropClas(0)

                                    If drx("Des_Field").ToString.Contains("025") = True Then

                                        ColunaLadoA = True

                                        If DrLev("BOMLADOA").ToString = "" Then
                                            Ladoa = 0
                                        Else
                                            Ladoa = DrLev("BOMLADOA")
                                        End If

                                    End If
                                    If drx("Des_Field").ToString.Contains("026") = True Then

                                        ColunaLadoB = True

                                        If DrLev("BOMLADOB").ToString = "" Then
                                            LadoB = 0
                                        Else
                                            LadoB = DrLev("BOMLADOB")
                                        End If

                                    End If
                                    If drx("Des_Field").ToString.Contains("017") = True Then
                                        ColunaDiametro = True

                                    End If

                                End If

                                ' With both sides flagged, the match uses element, LADOA and LADOB
                                ' together. Ladoa and LadoB are assigned only when their Des_Field
                                ' code is present.
                                If (ColunaLadoA = True And ColunaLadoB = True) Then

                                    If grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND LADOA = " & CStr(Ladoa) & " AND LadoB = " & CStr(LadoB)).Length > 0 Then
                                        drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND LADOA = " & CStr(Ladoa) & " AND LadoB = " & CStr(LadoB))(0)
                                    Else
                                        ' With no match, every dimension pair stored for the
                                        ' element is listed in the error, for example "Dimensões
                                        ' disponíveis: (LadoA: 100 - LadoB: 50  /  LadoA: 200 -
                                        ' LadoB: 60)". The Replace removes the separator left
                                        ' before the closing parenthesis.
                                        Dim DescricaoDisponiveis = ""
                                        'Não encontrou o que lhe pertencia, porém pode conter x opções de dimensão no banco de dados!
                                        Dim DrQtdObj As DataRow()
                                        DrQtdObj = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "'")
                                        Dim nCodEle = ""

                                        For Each Dr As DataRow In DrQtdObj

                                            If DescricaoDisponiveis = "" Then DescricaoDisponiveis = "Dimensões disponíveis: ("
                                            DescricaoDisponiveis += "LadoA: " & Dr("LADOA") & " - LadoB: " & Dr("LADOB") & "  /  "

                                        Next

                                        If Not DescricaoDisponiveis = "" Then DescricaoDisponiveis += ")"
                                        If Not DescricaoDisponiveis = "" Then DescricaoDisponiveis = DescricaoDisponiveis.Replace("  /  )", ")")

                                        Dim NomeCir = ""

                                        Dim DrCir As DataRow()
                                        ' The element's legend from AELEBASE names the object in
                                        ' the message. It stays empty when the code is not there.
                                        DrCir = tabAeleBase.Select("CodEle = '" & CodEle & "'")

                                        If DrCir.Count > 0 Then
                                            nCodEle = DrCir(0)("EleLeg")
                                        End If

                                        Dim newRow As DataRow
                                        newRow = tabErrors.NewRow
                                        newRow(0) = CodEle
                                        newRow(1) = "Não foram encontradas as informações de LadoA (Valor: " & CStr(Ladoa) & ") e LadoB (Valor: " & CStr(LadoB) & ") para o objeto - " & nCodEle & ". " & DescricaoDisponiveis & ".Verifique se a seção está cadastrada em seu banco de dados!"
                                        tabErrors.Rows.Add(newRow)
                                    End If

                                Else

                                    ' Without both sides, a column whose name contains SECAO means
                                    ' a section match. Otherwise a diameter match on the same
                                    ' Secao value is tried when Des_Field flagged it. With
                                    ' neither, nothing is matched or recorded.
                                    For Each Coluna As DataColumn In grsAelePCon.Columns
                                        If Coluna.ColumnName.Contains("SECAO") = True Then
                                            ColunaSecao = True
                                            Exit For
                                        End If
                                    Next

                                    If ColunaSecao = True Then

                                        ' DataTable.Select expressions need a dot decimal. A
                                        ' section of 2.5 that ToString formats as "2,5" is
                                        ' therefore turned back into "2.5" in the filter.
                                        If (grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & CStr(Secao.ToString.Replace(",", ".")))).Length > 0 Then
                                            drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & CStr(Secao.ToString.Replace(",", ".")))(0)
                                        Else

                                            Dim nCodEle = ""

                                            Dim DrCir As DataRow()
                                            DrCir = tabAeleBase.Select("CodEle = '" & CodEle & "'")

                                            If DrCir.Count > 0 Then
                                                nCodEle = DrCir(0)("EleLeg")
                                            End If

                                            Dim newRow As DataRow
                                            newRow = tabErrors.NewRow
                                            newRow(0) = CodEle
                                            newRow(1) = "Não foi encontrada a seção de " & Secao.ToString & " para o objeto de descrição - " & nCodEle & ". Verifique se a seção está cadastrada em seu banco de dados!"
                                            tabErrors.Rows.Add(newRow)

                                        End If
                                    Else

                                        If ColunaDiametro = True Then
                                            If (grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND DIAMETRO = " & CStr(Secao.ToString.Replace(",", ".")))).Length > 0 Then
                                                drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND DIAMETRO = " & CStr(Secao.ToString.Replace(",", ".")))(0)
                                            Else

                                                Dim nCodEle = ""

                                                Dim DrCir As DataRow()
                                                DrCir = tabAeleBase.Select("CodEle = '" & CodEle & "'")

                                                If DrCir.Count > 0 Then
                                                    nCodEle = DrCir(0)("EleLeg")
                                                End If


                                                Dim newRow As DataRow
                                                newRow = tabErrors.NewRow
                                                newRow(0) = CodEle
                                                newRow(1) = "Não foi encontrada o diâmetro " & Secao.ToString & " para o objeto de descrição - " & nCodEle & ". Verifique se o diâmetro está cadastrado em seu banco de dados!"
                                                tabErrors.Rows.Add(newRow)
                                            End If

                                        End If
                                    End If

                                End If

                            ElseIf Int(NomeClas) >= 600 And Int(NomeClas) <= 699 Then


                                ' Classes 600–699 match on element, section and type. If the exact
                                ' type is missing, the row with type 'NENHUM' for the same section
                                ' is used, and only when both fail is an error recorded. nCond
                                ' appears only in the message.
                                If DrLev("BOMSECAO").ToString = "" Then
                                    Secao = 0
                                Else
                                    Secao = DrLev("BOMSECAO")
                                End If

                                If DrLev("BOMNCOND").ToString = "" Then
                                    nCond = 0
                                Else
                                    nCond = DrLev("BOMNCOND")
                                End If

                                If DrLev("BOMTIPO").ToString = "" Then
                                    sTipo = ""
                                Else
                                    sTipo = DrLev("BOMTIPO")
                                End If


                                If grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & Secao.ToString.Replace(",", ".") & " AND Tipo = '" & sTipo & "'").Length > 0 Then
                                    drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & Secao.ToString.Replace(",", ".") & " AND Tipo = '" & sTipo & "'")(0)
                                ElseIf grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & Secao.ToString.Replace(",", ".") & " AND Tipo = 'NENHUM'").Length > 0 Then
                                    drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & Secao.ToString.Replace(",", ".") & " AND Tipo = 'NENHUM'")(0)
                                Else

                                    Dim nCodEle = ""

                                    Dim DrCir As DataRow()
                                    DrCir = tabAeleBase.Select("CodEle = '" & CodEle & "'")

                                    If DrCir.Count > 0 Then
                                        nCodEle = DrCir(0)("EleLeg")
                                    End If

                                    Dim newRow As DataRow
                                    newRow = tabErrors.NewRow
                                    newRow(0) = CodEle
                                    newRow(1) = "Não foi encontrada a seção de " & Secao.ToString & "mm² para o fiação de descrição - " & nCodEle & " para o tipo '" & sTipo & "' e número de condutores " & CStr(nCond) & ". Verifique se a seção está cadastrada em seu banco de dados!"

                                    tabErrors.Rows.Add(newRow)
                                End If

                            ElseIf Int(NomeClas) >= 1000 And Int(NomeClas) <= 1001 Then

                                ' Classes 1000 and 1001 match on element and section. No error is
                                ' recorded on a miss.
                                If DrLev("BOMSECAO").ToString = "" Then
                                    Secao = 0
                                Else
                                    Secao = DrLev("BOMSECAO")
                                End If

                                If DrLev("BOMNCOND").ToString = "" Then
                                    nCond = 0
                                Else
                                    nCond = DrLev("BOMNCOND")
                                End If

                                If grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & CStr(Secao.ToString.Replace(",", "."))).Length > 0 Then
                                    drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "' AND SECAO = " & CStr(Secao.ToString.Replace(",", ".")))(0)
                                End If

                            ElseIf Int(NomeClas) >= 1002 And Int(NomeClas) <= 1010 Then

                                ' Classes 1002 to 1010 match on the element code alone and take
                                ' the first row found.
                                If grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "'").Length > 0 Then
                                    drx1 = grsAelePCon.Select("CODELE = '" & DrLev("BOMCODELE") & "'")(0)
                                End If

                            End If

                        End If

                    End If

                End If

                ' VerComposicao runs only when a dimension row was found. That row's CODCOMP
                ' decides which composition is expanded.
                If Not drx1 Is Nothing And Not CodEle = "" Then
                    Call VerComposicao(CodEle, DrLev, drx1, Qtd)
                End If

            Next

        Catch ex As Exception
            ' Any exception stops the whole loop. Rows already expanded stay written, and Qtd in
            ' the title tells how many rows had been read.
            MsgBox("Ocorrência de restrição na importação dos dados - " & ex.Message, MsgBoxStyle.Information, "Restrição de objeto - " & Qtd)
            Exit Sub
        Finally
            ' The progress bar is reset and hidden on every exit path.
            pBar1.Value = 0
            pBar1.Visible = False
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Expands one bill-of-materials row through its composition. It writes or updates a header
    ''' line with CODINSU '-1' and one AeleLMts line per supply of the composition. It also keeps
    ''' one AeleMins line per supply across all compositions, applying the safety percentage of the
    ''' class range. A supply's quantity is its per-unit quantity divided by the unit's conversion
    ''' factor, times the BOM quantity, and its price is that quantity times INSUPREC. Lines left at
    ''' zero quantity are then deleted from the database and from the in-memory tables.
    ''' </summary>
    Public Sub VerComposicao(ByVal CodEle As String, ByVal Dr As DataRow, ByVal DrClasPCon As DataRow, Optional ByVal CountIndexErr As Double = 0)

        Dim sSQL As String
        Dim CodClas As String
        Dim CodComp As String
        Dim QtdBOM As Double
        Dim CodInsu As String
        Dim CmdU, CmdD, CmdIU, CmdID As String
        Dim QtdInsu As Double
        Dim QtdClas As Integer
        Dim Drx As DataRow
        Dim DrxIns As DataRow = Nothing
        Dim DrxComp As DataRow
        Dim DrxUnit As DataRow
        Dim Tabela As New DataTable
        Dim DtLMts As DataRow()
        Dim InsuUnit As String = ""
        Dim FatorConv As Double
        Dim UnitInt As String = ""
        Dim PrecoUnt As Double
        Dim Erro As String = ""
        Dim Drxmuit As DataRow
        Dim TI As Boolean = True
        Dim TotalRows As Double = 0
        Dim TotalUnit As Double = 0
        Dim TotalQuant As Double = 0
        Dim QtdOrig As Double = 0
        Dim FatorRelacao As Double = 0
        Dim CmName As String = ""
        Dim FieldName As String = ""
        Dim FrmName As String = ""
        Dim Reg As Integer = 0
        Dim DelLmts As DataRow()
        Dim DelIns As DataRow()
        Dim nSeg As Double = 0
        Dim TotalQtdC As Double = 0
        Dim cmSQLIns As String = ""
        Dim cmSQLVal As String = ""
        Dim cmUpdate As String = ""
        Dim Continuar As Boolean
        Dim ListError As String = ""
        Dim nTotalInsQtd As Double = 0
        Dim UMLmts As String = ""

        CodClas = Dr("BOMCODCLAS")
        QtdBOM = Dr("BOMQUANT")
        CodComp = DrClasPCon("CODCOMP")


        ' A negative BOM quantity is made positive both in the row and locally (-4 becomes 4), so
        ' every later quantity is non-negative.
        If QtdBOM < 0 Then
            Dr.BeginEdit()
            Dr("BOMQUANT") = Dr("BOMQUANT") * (-1)
            Dr.EndEdit()
            QtdBOM = QtdBOM * (-1)
        End If

        Try
            ' AeleConj is read again into a fresh table on every call.
            tabAeleConj = Nothing
            tabAeleConj = New DataTable

            Dim DtaAeleConj As OleDbDataAdapter
            DtaAeleConj = New OleDbDataAdapter("Select * From AeleConj", Conn)
            DtaAeleConj.Fill(tabAeleConj)

            ' Class codes are compared as text. With four-digit zero-padded codes this orders like
            ' numbers, so "0450" selects SegCfg(1). Codes 1002, 1005 and 1006 reuse SegCfg(0) and
            ' 1004 reuses SegCfg(1). Any other code leaves nSeg at 0.
            If CodClas >= "0001" And CodClas <= "0299" Then
                nSeg = SegCfg(0)
            ElseIf CodClas >= "0300" And CodClas <= "0599" Then
                nSeg = SegCfg(1)
            ElseIf CodClas >= "0600" And CodClas <= "0699" Then
                nSeg = SegCfg(2)
            ElseIf CodClas >= "0700" And CodClas <= "0999" Then
                nSeg = SegCfg(3)
            ElseIf CodClas >= "1000" And CodClas <= "1001" Then
                nSeg = SegCfg(4)
            ElseIf CodClas = "1002" Or CodClas = "1005" Or CodClas = "1006" Then '1002 Conduletes
                nSeg = SegCfg(0)
            ElseIf CodClas = "1004" Then
                nSeg = SegCfg(1)
            End If

            ' Safety percentage turned into a multiplier: nSeg 10 gives 1.1.
            Dim TotalPorcentagemSeguranca As Double = 1 + (nSeg / 100)
            sSQL = "CODCOMP = '" & CodComp & "'"

            Dim SqlExAeleLmts = ""
            Dim errAeleComp = False

            Dim cm As New OleDbCommand
            CmdD = ""
            CmdU = ""
            Dim bExec1 As Boolean = True

            ' Everything below needs the composition in AeleComp. Without it a message is shown
            ' and only the zero-quantity cleanup runs.
            If tabAeleComp.Select(sSQL).Length > 0 Then
                DrxComp = tabAeleComp.Select(sSQL)(0)

                With cm
                    .Connection = Conn
                    .CommandType = CommandType.Text
                    CmdU = "Insert Into AeleLMts Values ('','','','','',0, '',0,0,0,0,'','','')"
                    bExec1 = False
                End With
                Dim fetched As Boolean

                ' fetched starts True, so AeleLmts is read into tabAeleLMtS on every call, and
                ' AeleMins is cleared and read again. Only tabAeleMIns is cleared before its fill.
                fetched = True
                If (tabAeleLMtS Is Nothing) Then
                    fetched = True
                    tabAeleLMtS = New DataTable
                End If
                If tabAeleLMtS.Rows.Count <= 0 Then
                    fetched = True
                End If
                If fetched = True Then
                    Dim da As OleDbDataAdapter
                    da = New OleDbDataAdapter(("Select * From AeleLmts"), Conn)
                    da.Fill(tabAeleLMtS)
                    da = Nothing
                End If

                If (tabAeleMIns Is Nothing) Then
                    fetched = True
                    tabAeleMIns = New DataTable
                End If
                If tabAeleMIns.Rows.Count <= 0 Then
                    fetched = True
                End If
                If fetched = True Then
                    Dim da As OleDbDataAdapter
                    da = New OleDbDataAdapter(("Select * From AeleMins"), Conn)
                    tabAeleMIns.Clear()
                    da.Fill(tabAeleMIns)
                    da = Nothing
                End If


                ' The header line is inserted only when tabAeleLMtS has no line for this
                ' composition. It carries CODINSU "-1", the description with quotes replaced by an
                ' acute accent so the SQL literal stays valid, the safety percentage as COEFSEG,
                ' unit 'Un' and the BOM quantity.
                If (tabAeleLMtS.Select(sSQL).Length <= 0) Then

                    CmdD = ""

                    CmdD = "Insert Into AeleLMts Values ('" & CodComp & "','-1','" & _
                            DrxComp("COMPDES").ToString.Replace("'", "´") & "','" & _
                            DrxComp("COMPVOL") & "','" & _
                            DrxComp("COMPUSER") & "'," & _
                            nSeg & ", 'Un'," & _
                            Dr("BOMQUANT").ToString.Replace(",", ".") & ",0,0,0,'" & _
                            CodClas & "','','" & _
                            DrxComp("COMPVOLF") & "')"

                    With cm
                        .CommandText = CmdD
                        .ExecuteNonQuery()
                    End With
                End If

                Dim nPrecoUnit As String = ""
                TotalUnit = 0



                ' Each AeleConj row of the composition names one supply and its quantity per
                ' composition unit. A missing piece in the chain (code, quantity, supply, unit or
                ' conversion factor) shows a message and skips that supply.
                For Each DrConjunto As DataRow In tabAeleConj.Select(sSQL)
                    QtdClas += 1

                    If Not DrConjunto("CODINSU").ToString = "" Then

                        If Not DrConjunto("INSUQTE").ToString = "" Then

                            CodInsu = DrConjunto("CODINSU")
                            QtdInsu = DrConjunto("INSUQTE")

                            If QtdInsu > 0 Then
                                Dim DrInsu As DataRow()
                                DrInsu = tabAeleInsu.Select("CodInsu = '" & CodInsu & "'")

                                If DrInsu.Length > 0 Then

                                    Drxmuit = DrInsu(0)

                                    Dim nUnitGet As String = ""

                                    If Not Drxmuit("CODUNIT").ToString = "" Then

                                        If Drxmuit("INSUPREC").ToString = "" Then
                                            PrecoUnt = 0
                                        Else
                                            PrecoUnt = Drxmuit("INSUPREC")
                                        End If

                                        UMLmts = Drxmuit("CODUNIT").ToString
                                        Dim DrU As DataRow()
                                        DrU = tabAeleUnit.Select("CodUnit = '" & UMLmts & "'")

                                        If DrU.Length > 0 Then

                                            DrxUnit = DrU(0)

                                            If Not DrxUnit("UNITCONV").ToString = "" Then
                                                ' FatorConv receives UNITCONV's text through
                                                ' implicit conversion. A zero factor is reported
                                                ' instead of being divided by.
                                                FatorConv = DrxUnit("UNITCONV").ToString

                                                If Not DrxUnit("UNITINT").ToString = "" Then
                                                    UnitInt = DrxUnit("UNITINT")
                                                Else
                                                    UnitInt = "Não"
                                                End If

                                                If Not FatorConv = 0 Then
                                                    ' Example: 4 supply units per composition, factor 2,
                                                    ' BOM quantity 10 and nSeg 10 give TotalQuant 20 and
                                                    ' TotalQtdC 22. With INSUPREC 3, TotalUnit grows by
                                                    ' 6 and the line's price is CTwoC of 66.
                                                    TotalUnit = TotalUnit + (QtdInsu * PrecoUnt / FatorConv)
                                                    TotalQuant = QtdInsu / FatorConv * QtdBOM
                                                    TotalQtdC = TotalQuant * TotalPorcentagemSeguranca

                                                    ' Lines are keyed by composition and supply. An
                                                    ' existing line in tabAeleLMtS turns the write into
                                                    ' an update that adds to its QUANT, PRECO and
                                                    ' QUANTOLD.
                                                    DtLMts = tabAeleLMtS.Select("CODCOMP = '" & CodComp & "' AND  CODINSU = '" & CodInsu & "'")

                                                    If DtLMts.Length <= 0 Then
                                                        SqlExAeleLmts = "Insert Into AeleLMts (CODCOMP, CODINSU, COMPDES, COEFSEG, UNIDADE,  UNITINT, CODCLAS"
                                                        cmSQLVal = " Values ('" & CodComp & "', '" & CodInsu & "', '" & Drxmuit("INSUDES").ToString.Replace("'", "´") & "', " & CStr(nSeg) & ", '" & DrxUnit("UNITDES") & "', '" & UnitInt & "', '" & CodClas & "'"
                                                        TI = True

                                                    Else
                                                        'UPDATE!
                                                        DtLMts = tabAeleLMtS.Select("CODCOMP = '" & CodComp & "' AND  CODINSU = '" & CodInsu & "'")
                                                        Drx = DtLMts(0)
                                                        cmUpdate = "Update AeleLMts Set "
                                                        TI = False

                                                    End If

                                                    ' When UNITINT is "Sim", raw quantities are written.
                                                    ' Any other value also passes the quantities through
                                                    ' CTwoC, not only the prices.
                                                    If UnitInt = "Sim" Then
                                                        SqlExAeleLmts &= " , QUANT, QUANTOLD, PRECO, PRECOUNT"

                                                        cmSQLVal &= " ," & TotalQtdC.ToString.Replace(",", ".") & ", " & TotalQuant.ToString.Replace(",", ".") & ", " & CTwoC(TotalQtdC * PrecoUnt).ToString.Replace(",", ".") & ", " & CTwoC(PrecoUnt).ToString.Replace(",", ".") & ""
                                                        TotalRows = TotalQtdC
                                                        If TI = False Then
                                                            'UPDATE!
                                                            cmUpdate = cmUpdate & " QUANT = " & (Drx("QUANT") + TotalQtdC).ToString.Replace(",", ".") & ", PRECO = " & (Drx("PRECO") + CTwoC(TotalQtdC * PrecoUnt)).ToString.Replace(",", ".") & ", PRECOUNT = " & CTwoC(PrecoUnt).ToString.Replace(",", ".")
                                                            cmUpdate = cmUpdate & " , QUANTOLD = " & (Double.Parse(Drx("QUANTOLD")) + TotalQuant).ToString.Replace(",", ".")

                                                            ' TotalRows keeps the resulting quantity of the
                                                            ' latest supply line. After the loop, that value is
                                                            ' applied to the header.
                                                            TotalRows = Drx("QUANT") + TotalQtdC
                                                        End If

                                                    Else

                                                        SqlExAeleLmts = SqlExAeleLmts & " , QUANT, QUANTOLD, PRECO, PRECOUNT"
                                                        cmSQLVal = cmSQLVal & " ," & CTwoC(TotalQtdC).ToString.Replace(",", ".") & ", " & CTwoC(TotalQuant).ToString.Replace(",", ".") & ", " & CTwoC(TotalQtdC * PrecoUnt).ToString.Replace(",", ".") & ", " & CTwoC(PrecoUnt).ToString.Replace(",", ".") & ""
                                                        TotalRows = CTwoC(TotalQtdC)
                                                        If TI = False Then
                                                            'UPDATE!
                                                            cmUpdate = cmUpdate & " QUANT = " & (Drx("QUANT") + CTwoC(TotalQtdC)).ToString.Replace(",", ".") & ", PRECO = " & (Drx("PRECO").ToString.Replace(",", ".") + CTwoC(TotalQtdC * PrecoUnt)).ToString.Replace(",", ".") & ", PRECOUNT = " & CTwoC(PrecoUnt).ToString.Replace(",", ".")

                                                            cmUpdate = cmUpdate & " , QUANTOLD = " & (Double.Parse(Drx("QUANTOLD")) + Double.Parse(TotalQuant)).ToString.Replace(",", ".")

                                                            TotalRows = Drx("QUANT") + CTwoC(TotalQtdC)

                                                            nTotalInsQtd = (Drx("QUANT") + CTwoC(TotalQtdC)).ToString.Replace(",", ".")
                                                        End If

                                                    End If

                                                    SqlExAeleLmts = SqlExAeleLmts & ")"
                                                    cmSQLVal = cmSQLVal & ")"

                                                    cmUpdate = cmUpdate & " WHERE CODCOMP = '" & CodComp & "' AND  CODINSU = '" & CodInsu & "'"

                                                    With cm

                                                        If TI = True Then
                                                            .CommandText = SqlExAeleLmts & cmSQLVal
                                                        Else
                                                            .CommandText = cmUpdate
                                                        End If
                                                        .ExecuteNonQuery()
                                                        errAeleComp = True
                                                    End With

                                                    SqlExAeleLmts = ""
                                                    cmSQLVal = ""
                                                    cmUpdate = ""


                                                    ' AeleMins is keyed by supply alone, so the same
                                                    ' supply from several compositions accumulates on
                                                    ' one line. INSUPREC there holds the accumulated
                                                    ' cost, while PRECOUNT holds the unit price.
                                                    If tabAeleMIns.Select("CODINSU = '" & CodInsu & "'").Length <= 0 Then
                                                        SqlExAeleLmts = "Insert Into AeleMIns(CODINSU, INSUDES, COEFSEG, UNITDES,  UNITINT, CODCLAS"
                                                        cmSQLVal = " Values ('" & CodInsu & "', '" & Drxmuit("INSUDES").ToString.Replace("'", "´") & "', " & CStr(nSeg) & ", '" & DrxUnit("UNITDES") & "', "
                                                        cmSQLVal += "'" & UnitInt & "', '" & CodClas & "'"
                                                        TI = True

                                                    Else
                                                        'UPDATE!
                                                        TI = False
                                                        DrxIns = tabAeleMIns.Select("CODINSU = '" & CodInsu & "'")(0)

                                                        cmUpdate = "Update AeleMins Set "
                                                    End If

                                                    SqlExAeleLmts = SqlExAeleLmts & ",INSUQTE , QTEOLD, INSUPREC, PRECOUNT"
                                                    If UnitInt = "Sim" Then
                                                        cmSQLVal = cmSQLVal & ", " & TotalQtdC.ToString.Replace(",", ".") & ",  " & TotalQuant.ToString.Replace(",", ".") & ",  " & CTwoC(TotalQtdC * PrecoUnt).ToString.Replace(",", ".") & ", " & CTwoC(PrecoUnt).ToString.Replace(",", ".")
                                                        TotalRows = TotalQtdC
                                                        If TI = False Then
                                                            'UPDATE!
                                                            cmUpdate = cmUpdate & " INSUQTE = " & (Double.Parse(DrxIns("INSUQTE")) + TotalQtdC).ToString.Replace(",", ".")
                                                            cmUpdate = cmUpdate & ", QTEOLD = " & (DrxIns("QTEOLD") + TotalQuant).ToString.Replace(",", ".")
                                                            cmUpdate = cmUpdate & ", INSUPREC = " & (Double.Parse(DrxIns("INSUPREC")) + Double.Parse(TotalQtdC * PrecoUnt)).ToString.Replace(",", ".") & ", PRECOUNT = " & CTwoC(PrecoUnt).ToString.Replace(",", ".")

                                                            TotalRows = Double.Parse(DrxIns("INSUQTE")) + TotalQtdC
                                                        End If

                                                    Else

                                                        cmSQLVal = cmSQLVal & ", " & CTwoC(TotalQtdC).ToString.Replace(",", ".") & ", " & CTwoC(TotalQuant).ToString.Replace(",", ".") & ", " & CTwoC(TotalQtdC * PrecoUnt).ToString.Replace(",", ".") & ", " & CTwoC(PrecoUnt).ToString.Replace(",", ".")

                                                        TotalRows = TotalQtdC

                                                        If TI = False Then
                                                            'UPDATE!
                                                            cmUpdate = cmUpdate & " INSUQTE = " & (Double.Parse(DrxIns("INSUQTE")) + CTwoC(TotalQtdC)).ToString.Replace(",", ".")
                                                            cmUpdate = cmUpdate & ", QTEOLD = " & (DrxIns("QTEOLD") + CTwoC(TotalQuant)).ToString.Replace(",", ".")
                                                            cmUpdate = cmUpdate & ", INSUPREC = " & (DrxIns("INSUPREC") + CTwoC(TotalQtdC * PrecoUnt)).ToString.Replace(",", ".") & ", PRECOUNT = " & CTwoC(PrecoUnt).ToString.Replace(",", ".")

                                                            TotalRows = Double.Parse(DrxIns("INSUQTE")) + CTwoC(TotalQtdC)

                                                        End If

                                                    End If

                                                    SqlExAeleLmts = SqlExAeleLmts & ")"
                                                    cmSQLVal = cmSQLVal & ")"

                                                    cmUpdate = cmUpdate & " WHERE CODINSU = '" & CodInsu & "'"
                                                    With cm
                                                        If (TI = True) Then
                                                            .CommandText = SqlExAeleLmts & cmSQLVal
                                                        Else
                                                            .CommandText = cmUpdate
                                                        End If
                                                        .ExecuteNonQuery()
                                                        errAeleComp = True
                                                    End With

                                                Else
                                                    'Erro Unit Conv

                                                    CmName = "Unidade de conversão inválida"
                                                    ' Reg is 0 here, which as a MsgBoxStyle shows only
                                                    ' an OK button.
                                                    ListError = "A unidade de conversão do insumo " & Drxmuit("INSUDES") & " da composição " & Dr("COMPDES") & " é igual a zero!"
                                                    MsgBox(ListError, Reg, CmName)

                                                End If

                                            Else
                                                'UNITCONV vazio

                                                CmName = "Unidade de conversão inválida"
                                                ListError = "A unidade de conversão do insumo " & Drxmuit("INSUDES") & " da composição " & Dr("COMPDES") & " não é válida!"
                                                MsgBox(ListError, Reg, CmName)

                                            End If
                                        Else
                                            CmName = "Unidade de conversão não encontrada"

                                            MsgBox(ListError, Reg, CmName)

                                        End If
                                    Else
                                        'Unidade não encontrada

                                        CmName = "Unidade inválida"

                                        MsgBox(ListError, Reg, CmName)

                                    End If

                                Else
                                    'insu não encontrada

                                    CmName = "Insumo não encontrado"

                                    MsgBox(ListError, Reg, CmName)
                                End If
                            Else
                                'VAZIO - INSUQTE

                                CmName = "Quantidade gasta de insumo inválida"
                                ListError = "A quantidade gasta do insumo da composição é igual a zero!"
                                MsgBox(ListError, Reg, CmName)

                            End If
                        Else
                            'VAZIO - INSU

                            CmName = "Quantidade gasta de insumo inválida"
                            ListError = "A quantidade gasta do insumo da composição não é válida!"

                            MsgBox(ListError, Reg, CmName)
                        End If

                    Else
                        ' Insumo não existe

                        CmName = "Insumo inválido"
                        ListError = "Um dos dos insumos da composição  não é válido!"

                        MsgBox(ListError, Reg, CmName)

                    End If

                Next

                ' Header totals: PRECOUNT becomes the summed unit cost, QUANT the last TotalRows
                ' times the safety factor, QUANTOLD that TotalRows, and PRECO is increased. A
                ' header inserted earlier in this same call is not yet in tabAeleLMtS, so this
                ' update applies only to headers present when the table was loaded.
                If tabAeleLMtS.Select(sSQL).Length > 0 Then

                    Dr = tabAeleLMtS.Select(sSQL)(0)
                    cmUpdate = "Update AeleLMts Set PRECOUNT = " & CTwoC(TotalUnit).ToString.Replace(",", ".")
                    TotalUnit = TotalUnit * TotalRows

                    cmUpdate = cmUpdate & ", QUANT = " & CTwoC(TotalRows * TotalPorcentagemSeguranca).ToString.Replace(",", ".")
                    cmUpdate = cmUpdate & ", QUANTOLD = " & CTwoC(TotalRows).ToString.Replace(",", ".")
                    cmUpdate = cmUpdate & ", PRECO = " & (Dr("PRECO") + (CTwoC(TotalUnit * TotalPorcentagemSeguranca))).ToString.Replace(",", ".")

                    cmUpdate = cmUpdate & " WHERE " & sSQL

                    Dim comandoZERO As OleDbCommand = cm
                    comandoZERO.CommandText = cmUpdate
                    comandoZERO.ExecuteNonQuery()
                    comandoZERO = Nothing

                    Dr.BeginEdit()
                    Dr("QUANT") = CTwoC(TotalRows * TotalPorcentagemSeguranca)
                    Dr("QUANTOLD") = CTwoC(TotalRows)
                    Dr("PRECO") = CTwoC((TotalUnit * TotalPorcentagemSeguranca))
                    Dr.EndEdit()
                End If
            Else
                'Erro COMP

                CmName = "Composição não encontrada"
                ListError = "A composição do objeto " & CodEle & " não foi encontrada no arquivo de composições!"

                MsgBox(ListError, Reg, CmName)
            End If


            Dim cmDeleteZeroed As OleDbCommand
            cmDeleteZeroed = cm
            ' Lines with zero quantity are deleted, including the all-blank rows written elsewhere
            ' in this form. The in-memory rows with QUANT 0 or INSUQTE 0 are removed to match.
            cmDeleteZeroed.CommandText = "Delete * From AeleLMts Where Quant = 0"
            cmDeleteZeroed.ExecuteNonQuery()
            cmDeleteZeroed = Nothing

            DelLmts = tabAeleLMtS.Select("QUANT = 0")

            If DelLmts.Count > 0 Then

                For Each DrLts As DataRow In DelLmts
                    tabAeleLMtS.Rows.Remove(DrLts)
                Next

            End If

            DelIns = tabAeleMIns.Select("INSUQTE = 0")

            If DelIns.Count > 0 Then

                For Each DrIns As DataRow In DelIns
                    tabAeleMIns.Rows.Remove(DrIns)
                Next

            End If

        Catch ex As Exception
            ' Errors show the last UPDATE text built and the row counter passed in by the caller.
            ' Nothing is rolled back, so writes already made by this call remain.
            MsgBox("Ocorrência de restrição no cálculo de composições (IndexErr:" & CountIndexErr & ") - (" & cmUpdate & ") - " & ex.Message, MsgBoxStyle.Information, "Restrição de composição - " & CountIndexErr)
        End Try

    End Sub

End Class
