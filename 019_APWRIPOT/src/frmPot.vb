' Counts the electrical load of the open drawing's blocks and turns it into a load table per
' distribution board, which can be written out as a report file. Loading the form opens the
' database connection and reads the current project id and reference tables. btnCalc clears the
' project's AeleGer and AelePot rows, then GetAllBlocksDraw scans every block insert and calls
' SalvaTomDados once per scanned entity, which keeps a running count of identical items in
' AelePot. Calcula_Cargas then reads AelePot back into GridPot and lblTotal. InsertData_Print
' turns the grid rows into a pipe-separated text file. Every step depends on Conn and IdAtual,
' which are set during Load.
Imports Autodesk.AutoCAD.DatabaseServices
Public Class frmPot
    ''' <summary>
    ''' Created lazily in frmPot_Load, and reused by SalvaTomDados to reopen Conn if it is Nothing.
    ''' </summary>
    Private LibraryConnection As Galravan.Library.Db.LibraryConnection
    Private LibraryError As Galravan.Library.Log.LibraryError

    ''' <summary>
    ''' Shared OLE DB connection for every query on this form; it is opened in Load and closed in
    ''' the Disposed handler.
    ''' </summary>
    Dim Conn As System.Data.OleDb.OleDbConnection
    Dim DtAeleClass As New DataTable
    ''' <summary>
    ''' Id of the current project, read from the first row of TactualProject. It stays 0 when that
    ''' table is empty, and Calcula_Cargas refuses to run in that case.
    ''' </summary>
    Dim IdAtual As Int16
    Dim DtAeleBase As New DataTable
    Dim DtAelePot As New DataTable
    ''' <summary>
    ''' Gets one row per AelePot row each time Calcula_Cargas runs; its schema comes from
    ''' CreateDataTable("rspot").
    ''' </summary>
    Dim RsLista As New DataTable
    ''' <summary>
    ''' Result of the last Calcula_Cargas query; it is bound to GridPot, and InsertData_Print checks
    ''' it for rows before printing.
    ''' </summary>
    Dim RsPot As New DataTable
    Dim RsTotal As New DataTable
    ''' <summary>
    ''' Set to True only at the end of a successful Load, so option and list events fired while the
    ''' form is still being built do not start a calculation.
    ''' </summary>
    Dim CanCalcPot As Boolean = False

    ''' <summary>
    ''' Class identifier passed to every error-log call; each call site adds its own code (frmPot001
    ''' to frmPot007).
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmPot"

    Public Sub New()
        InitializeComponent()
        LibraryError = New Galravan.Library.Log.LibraryError
    End Sub

#Region " - INICIO PROCEDIMENTOS FORMULARIO - "
    Private Sub btnInsert_Click(sender As System.Object, e As System.EventArgs) Handles btnInsert.Click
        ' Writes the report from the current grid contents and then closes the form.
        InsertData_Print()
    End Sub
    Private Sub btnCalc_Click(sender As System.Object, e As System.EventArgs) Handles btnCalc.Click
        Try
            Dim cmd As New System.Data.OleDb.OleDbCommand
            With cmd
                .CommandType = CommandType.Text
                .Connection = Conn

                ' Both of the project's tables are emptied first because SalvaTomDados increments
                ' existing AelePot rows; without this, a second calculation would add its counts
                ' on top of the first run's.
                .CommandText = "DELETE FROM AeleGer WHERE Id = " & IdAtual
                .ExecuteNonQuery()

                .CommandText = "DELETE FROM AelePot WHERE Id = " & IdAtual
                .ExecuteNonQuery()
            End With
            cmd = Nothing

            ' Shows the "reading" panel while the drawing is scanned; the Finally block hides it
            ' again even if the scan fails.
            pnlRead.Visible = True
            pnlRead.Refresh()

            GridPot.DataSource = Nothing
            lstQUADRO.DataSource = Nothing

            ' The board list is refilled only when the scan succeeds, because FillList_Qdc reads
            ' the AelePot rows that the scan wrote.
            If GetAllBlocksDraw() = True Then
                FillList_Qdc()
            End If
        Catch ex As Exception
        Finally
            pnlRead.Visible = False
            pnlRead.Refresh()
        End Try

    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Disposing fires frmPot_Disposed, which closes the connection.
        Me.Dispose(True)
    End Sub
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Call CallHelp()
    End Sub
    Private Sub frmPot_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Closes the connection only when it is still open, so disposing a form whose Load failed
        ' does not throw.
        If Conn IsNot Nothing AndAlso Conn.State = ConnectionState.Open Then
            Conn.Close()
            Conn = Nothing
        End If
        LibraryError = Nothing
        LibraryConnection = Nothing

        DtAeleBase = Nothing
        ' Clears the frm_Pot reference so nothing keeps pointing at the disposed form.
        frm_Pot = Nothing
    End Sub
    Private Sub frmPot_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
            ' Selects which database the library connection opens before the connection is
            ' requested.
            LibraryConnection.TypeDb = "APOWER"
            Conn = LibraryConnection.Galravan_OpenConnectionDB()

            Dim Adapter As New OleDb.OleDbDataAdapter("SELECT * FROM AeleClas", Conn)
            Adapter.Fill(DtAeleClass)
            Adapter = Nothing

            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM TactualProject", Conn)
            Dim DtLoad As New DataTable
            Adapter.Fill(DtLoad)

            ' Only the first TactualProject row is used as the current project; with no rows,
            ' IdAtual keeps its default of 0.
            If DtLoad.Rows.Count > 0 Then
                Dim Row As DataRow = DtLoad.Rows(0)
                IdAtual = Row("ID")
            End If
            Adapter = Nothing

            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM AeleBase", Conn)
            Adapter.Fill(DtAeleBase)
            Adapter = Nothing

            Adapter = New OleDb.OleDbDataAdapter("SELECT * FROM AelePot", Conn)
            Adapter.Fill(DtAelePot)
            Adapter = Nothing

            DtLoad = Nothing
            ' Builds the four-column schema (Quant, Desc_Ilu, Desc_Obj, Pot) before Calcula_Cargas
            ' adds rows to RsLista.
            RsLista = CreateDataTable("rspot")
            ' Set last, so a failure in any query above leaves calculation disabled.
            CanCalcPot = True

            Dim Component As New Galravan.Library.Component.LibraryComponent
            Component.ConfigFont_Component(frm_Pot)
            Component = Nothing
        Catch ex As Exception
            ' Load errors are logged and the form stays open without data, with CanCalcPot still
            ' False.
            LibraryError.CreateErrorGalravan(ex,
                                             "Error load form - " & ex.Message,
                                             False, "Galravan - APWRIPOT",
                                             "Dratevio",
                                             mVar_NameClass, "frmPot002", False, "",
                                             "suporte@fornecedor.example", False)
            Exit Sub
        End Try
    End Sub
    Private Sub lstQUADRO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstQUADRO.SelectedIndexChanged
        ' While the list is being bound, its Text can briefly be the row object's type name or
        ' empty, so both are skipped to avoid a query for a board that does not exist.
        If lstQUADRO.Text <> "System.Data.DataRowView" And lstQUADRO.Text <> "" Then
            Call Calcula_Cargas()

            If optAll.Checked = True Then
                txtTitulo.Text = "Carga instalada do quadro - TODOS"
            Else
                txtTitulo.Text = "Carga instalada do quadro - " & lstQUADRO.Text & ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selecting "all boards" disables the board picker and recalculates without a board filter.
    ''' </summary>
    Private Sub optAll_CheckedChanged(sender As Object, e As EventArgs) Handles optAll.CheckedChanged
        txtTitulo.Text = "Carga instalada do quadro - TODOS"
        lblQuadro.Enabled = False
        lstQUADRO.Enabled = False
        Call Calcula_Cargas()
    End Sub
    ''' <summary>
    ''' Selecting "one board" enables the picker and recalculates for whichever board is currently
    ''' shown in the list.
    ''' </summary>
    Private Sub optQdc_CheckedChanged(sender As Object, e As EventArgs) Handles optQdc.CheckedChanged
        txtTitulo.Text = "Carga instalada do quadro - " & lstQUADRO.Text & ""
        lblQuadro.Enabled = True
        lstQUADRO.Enabled = True
        Call Calcula_Cargas()
    End Sub
#End Region '   - FINAL PROCEDIMENTOS FORMULARIO - 

#Region " - INICIO PROCEDIMENTOS - "
    ''' <summary>
    ''' Deletes every row of AELEDEM with no project filter; failures are logged rather than raised.
    ''' </summary>
    Private Sub ClearTable_Dem()
        Dim cmd As New OleDb.OleDbCommand
        Try
            With cmd
                .CommandText = "Delete * from AELEDEM"
                .CommandType = CommandType.Text
                .Connection = Conn
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                             "Error clear DM - " & ex.Message,
                                             False, "Galravan - APWRIPOT",
                                             "Dratevio",
                                             mVar_NameClass, "frmPot001", False, "",
                                             "suporte@fornecedor.example", False)
            Exit Sub
        Finally
            cmd = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Returns an empty DataTable for any TypeTable other than "rspot", compared without regard to
    ''' case, and returns Nothing only if building the columns throws.
    ''' </summary>
    Public Function CreateDataTable(ByVal TypeTable As String) As DataTable
        Dim RetVal As DataTable = Nothing
        Dim Row As DataRow = Nothing

        RetVal = New DataTable
        Try
            Select Case TypeTable.ToLower
                Case "rspot".ToLower
                    ' Column types matter because rows copied in from AelePot are converted to
                    ' Int16 and Double when they are assigned.
                    Dim QUANT As New DataColumn("Quant", System.Type.GetType("System.Int16"))
                    Dim Desc_Ilu As New DataColumn("Desc_Ilu", System.Type.GetType("System.String"))
                    Dim DESC_OB As New DataColumn("Desc_Obj", System.Type.GetType("System.String"))
                    Dim POT As New DataColumn("Pot", System.Type.GetType("System.Double"))

                    RetVal.Columns.Add(QUANT)
                    RetVal.Columns.Add(Desc_Ilu)
                    RetVal.Columns.Add(DESC_OB)
                    RetVal.Columns.Add(POT)
            End Select
            Return RetVal

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                              "Error in datatable info creating - " & ex.Message,
                                              False, "Galravan - APWRIPOT",
                                              "Dratevio",
                                              mVar_NameClass, "LibraryCad006", False, "",
                                              "suporte@fornecedor.example", False)
            Return Nothing
        End Try
    End Function

    Private Sub FillList_Qdc()
        ' Lists each non-empty board name in the project once; the "0" written before IdAtual
        ' keeps the literal numeric, so an id of 12 becomes 012.
        Dim Qry As String = "Select DISTINCT(QDC) from AELEPOT where ID = 0" & IdAtual & " AND QDC <> ''"
        Dim Adapter As New OleDb.OleDbDataAdapter(Qry, Conn)
        Dim Dt As New DataTable

        Try
            Adapter.Fill(Dt)

            ' DataSource is cleared before Items.Clear because a ListBox does not allow its Items
            ' collection to be changed while it is data-bound.
            lstQUADRO.DataSource = Nothing
            lstQUADRO.Items.Clear()

            Dim Component As New Galravan.Library.Component.LibraryComponent
            ' Binds the list with QDC as both the shown text and the value, so lstQUADRO.Text is
            ' the board name used later as the query filter.
            Component.SetData_ListBox(lstQUADRO, Dt, "QDC", "QDC", , "")
            Component = Nothing
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                              "Error FillLst - " & ex.Message,
                                              False, "Galravan - APWRIPOT", "Dratevio",
                                              mVar_NameClass, "frmPot005", False, "",
                                              "suporte@fornecedor.example", False)

        End Try
    End Sub
    ''' <summary>
    ''' Maps an APWR class code to a load type: 0001 and 0004 give T, 0003 gives TE, 0005 and 0006
    ''' give I, 0011 gives M, and any other code gives an empty string.
    ''' </summary>
    Public Function GetTipoclassbloco(ByVal ClassTipo) As String
        Dim tipo As String = ""
        Select Case ClassTipo
            Case "0001"
                tipo = "T"
            Case "0003"
                tipo = "TE"
            Case "0004"
                tipo = "T"
            Case "0005"
                tipo = "I"
            Case "0006"
                tipo = "I"
            Case "0011"
                tipo = "M"
        End Select

        Return tipo
    End Function
    ''' <summary>
    ''' Looks up the block name in AeleBase and returns its EleMenu text, or EleLeg when EleMenu is
    ''' empty, with commas changed to dots. An unknown block returns a "not registered" message that
    ''' includes the name. CountIndex is used only in the error message box.
    ''' </summary>
    Public Function GetDescTomadaEspecifica(ByVal NameBloco As String, ByVal CountIndex As Double) As String
        Dim Retorno As String
        Try
            ' Reloads AeleBase only when the table reference is Nothing; the copy filled in Load
            ' is normally reused.
            If DtAeleBase Is Nothing Then
                Dim Adapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AeleBase", Conn)
                Adapter.Fill(DtAeleBase)
            End If

            If DtAeleBase.Select("EleNome = '" & NameBloco & "'").Length > 0 Then
                Dim Row As DataRow = DtAeleBase.Select("EleNome = '" & NameBloco & "'")(0)
                If Row("EleMenu").ToString = "" Then
                    Retorno = Row("EleLeg").ToString.Replace(",", ".")
                Else
                    Retorno = Row("EleMenu").ToString.Replace(",", ".")
                End If
            Else
                Retorno = "Objeto não cadastrado no sistema - (" & NameBloco & ")"
            End If
        Catch ex As Exception
            MsgBox("Restrição de leitura - TomEsp - " & ex.Message & " - Index : " & CountIndex, vbInformation, "Restrição")
            Retorno = ""
        End Try
        Return Retorno
    End Function
    ''' <summary>
    ''' Turns a load type code (T, TE, I, TI, M) into its Portuguese label; any other code returns
    ''' an empty string.
    ''' </summary>
    Public Function GetDescClassbloco(ByVal Tipo) As String
        Dim tipostr As String = ""
        Select Case Tipo
            Case "T"
                tipostr = "Tomadas"
            Case "TE"
                tipostr = "Tomadas específicas"
            Case "I"
                tipostr = "Iluminação"
            Case "TI"
                tipostr = "Tomadas e Iluminação"
            Case "M"
                tipostr = "Motores e Similares"
        End Select

        Return tipostr
    End Function
    ''' <summary>
    ''' Scans every block insert in the active drawing and writes one AeleGer row per circuit and
    ''' board pair. It also calls SalvaTomDados once per scanned entity to add the item to the
    ''' AelePot counts. It returns False when nothing is selected or any step throws; the error is
    ''' logged with the last stage reached.
    ''' </summary>
    Public Function GetAllBlocksDraw() As Boolean
        ' Stage marker (Trch0 to Trch13) that is updated as the scan advances and added to the
        ' error message, so a logged failure shows where it happened.
        Dim TrcTeste As String = "Trch0"
        Dim Id As Integer = 0

        Dim ATUALPOT As Double = 0


        Try
            Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim acDocEd As Autodesk.AutoCAD.EditorInput.Editor = acDoc.Editor

            Dim dt As New DataTable

            Dim acCurDb As Database = New Database(False, True)

            Dim acSSet As Autodesk.AutoCAD.EditorInput.SelectionSet = Nothing
            Dim DescStr As String = ""
            Dim aTypes(0) As Autodesk.AutoCAD.DatabaseServices.TypedValue

            Dim objClass As Object = Nothing
            Dim StrClass As String = ""
            Dim QDC As String = ""
            ' Board and circuit hold their last value between iterations; they are only
            ' overwritten when the block's XData is long enough to contain them.
            Dim Circuito As String = "'"
            Dim IncludeNewRow As Boolean = False
            Dim ClassTBloco As String = ""
            Dim DescClassBloc As String = ""



            ' The selection filter on DXF entity type INSERT limits SelectAll to block references.
            aTypes(0) = New Autodesk.AutoCAD.DatabaseServices.TypedValue(DxfCode.Start, "INSERT")

            Dim acSSPrompt As Autodesk.AutoCAD.EditorInput.PromptSelectionResult
            Dim ATUALSIZE As Object
            Dim Potencia2 As Object
            acSSPrompt = acDocEd.SelectAll(New Autodesk.AutoCAD.EditorInput.SelectionFilter(aTypes))
            acSSet = acSSPrompt.Value

            ' With no matching entities, SelectAll returns no selection set, so the user is warned
            ' and the form is shown again.
            If acSSet Is Nothing Then
                MsgBox("Não foi encontrado nenhum objeto. Por favor, verifique se foram inseridos objetos do Autopower válidos no projeto !", vbOKOnly, "Objetos não encontrados")
                acSSet = Nothing
                Me.Visible = True
                Return False
            End If

            TrcTeste = "Trch1"
            Application.DoEvents()

            ' The progress bar counts one step per selected entity, including entities that are
            ' skipped later.
            Pb1.Maximum = acSSet.Count

            Dim Adapter As OleDb.OleDbDataAdapter
            Dim DSDR As New DataSet
            Dim Command As New OleDb.OleDbCommand
            With Command
                ' Clears the project's AeleGer rows again so the DataSet filled below starts
                ' empty, and every matched row comes from this scan.
                .CommandText = "DELETE FROM AeleGer WHERE Id = " & IdAtual & ""
                .CommandType = CommandType.Text
                .Connection = Conn

                .ExecuteNonQuery()
            End With

            Adapter = New OleDb.OleDbDataAdapter("SELECT ID, ELENOME, HANDLE, OBJ_CLASS, OBJ_DESC, CIRC, QDC, TIPO, TP1, TP2, TP3, TPESP, LI1, LI2, LIESP, LF1, LF2, LF3, LFESP FROM AeleGer WHERE ID = 0" & IdAtual & "", Conn)
            Adapter.Fill(DSDR, "AELEGER")

            TrcTeste = "Trch2"

            Using acCurDb
                acCurDb = acDoc.Database
                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                    ' For each entity the loop reads its APWR XData, checks the class, works out
                    ' its power, then inserts or updates the AeleGer row, and finally adds the
                    ' item to AelePot.
                    For Each acSSObj In acSSet
                        ' Per-item values are reset at the start of each iteration so one block's
                        ' power or class is never carried into the next.
                        ATUALPOT = 0
                        Id += 1
                        StrClass = ""
                        objClass = ""
                        IncludeNewRow = False
                        DescStr = ""
                        Potencia2 = 0
                        ATUALSIZE = 0
                        Dim acEnt As Entity = acTrans.GetObject(acSSObj.objectId, OpenMode.ForRead)
                        TrcTeste = "Trch3"

                        If TypeOf (acEnt) Is BlockReference Then
                            ' Only blocks that carry XData registered under APWR are treated as
                            ' electrical items; the others go straight to the progress step.
                            Dim datainfo As Object = acEnt.GetXDataForApplication("APWR")
                            If datainfo Is Nothing Then
                                GoTo Skip
                            End If

                            ' XData layout as read here: index 1 is the class code, 3 the board, 4
                            ' the circuit, 5 the size or motor power, and 6 the lighting power.
                            ' Each read is guarded by the array length.
                            If UBound(datainfo.asarray) >= 1 Then
                                objClass = datainfo.asArray(1).Value
                            End If

                            If UBound(datainfo.asarray) >= 3 Then
                                QDC = datainfo.asArray(3).Value
                            End If

                            If UBound(datainfo.asarray) >= 4 Then
                                Circuito = datainfo.asArray(4).Value
                            End If

                            DescStr = DirectCast(acEnt, Autodesk.AutoCAD.DatabaseServices.BlockReference).Name

                            TrcTeste = "Trch4"
                            ' The allowed classes are stored in one pipe-delimited setting, and
                            ' the code is wrapped in pipes before the search. With a setting of
                            ' |0001|0005|, class 0001 matches but 001 does not.
                            If My.Settings.ListClass_Validate.Contains("|" & objClass & "|") = False Then
                                GoTo Skip
                            End If

                            ' Chooses the power source by class: outlets use index 5, lighting
                            ' uses index 6, and motors multiply index 5 by the PotCv setting. A
                            ' non-numeric value leaves the power at 0.
                            Select Case objClass
                                Case "0001", "0003", "0004"
                                    If IsNumeric(datainfo.AsArray(5).Value) Then
                                        ATUALSIZE = datainfo.AsArray(5).Value
                                    End If

                                Case "0005", "0006"
                                    If IsNumeric(datainfo.AsArray(6).Value) Then
                                        Potencia2 = datainfo.AsArray(6).Value
                                    End If

                                Case "0011"
                                    If IsNumeric(datainfo.AsArray(5).Value) Then
                                        ATUALPOT = datainfo.AsArray(5).Value
                                    End If
                                    ATUALSIZE = ATUALPOT * My.Settings.PotCv
                            End Select

                            TrcTeste = "Trch5"
                            StrClass = GetTipoclassbloco(objClass)
                            Dim RowIns As DataRow
                            ' Looks for an existing row for the same project, circuit and board;
                            ' single quotes are doubled so that names containing quotes do not
                            ' break the DataTable filter.
                            If DSDR.Tables("AeleGer").Select("ID = 0" & IdAtual & " AND CIRC = '" & Circuito.Replace("'", "''") & "' AND QDC = '" & QDC.Replace("'", "''") & "'").Length > 0 Then
                                RowIns = DSDR.Tables("AeleGer").Select("ID = 0" & IdAtual & " AND CIRC = '" & Circuito.Replace("'", "''") & "' AND QDC = '" & QDC.Replace("'", "''") & "'")(0)
                            Else
                                RowIns = DSDR.Tables("AeleGer").NewRow
                                IncludeNewRow = True
                            End If

                            TrcTeste = "Trch6"
                            If RowIns("TIPO").ToString <> "" Then
                                ClassTBloco = RowIns("TIPO")
                            Else
                                ClassTBloco = StrClass
                            End If

                            If objClass.Equals("0003") Or objClass.Equals("0004") Then
                                ClassTBloco = "TE"
                                ' Specific outlets and lighting take their description from the
                                ' AeleBase entry for the block name, not from a generic label.
                                DescClassBloc = GetDescTomadaEspecifica(DescStr, Id)
                            End If

                            If objClass.Equals("0005") Or objClass.Equals("0006") Then
                                ClassTBloco = "I"
                                DescClassBloc = GetDescTomadaEspecifica(DescStr, Id)
                            End If

                            If objClass.Equals("0011") Then
                                ClassTBloco = "M"
                            End If

                            Select Case ClassTBloco
                                Case "T"
                                    DescClassBloc = GetDescClassbloco("T")
                                Case "I"
                                Case "M"
                                    DescClassBloc = GetDescClassbloco("M")
                                Case "TE"
                                Case Is = ""
                                    DescClassBloc = GetDescClassbloco(StrClass)

                            End Select

                            TrcTeste = "Trch7"
                            RowIns("ID") = IdAtual
                            RowIns("ELENOME") = DescStr
                            RowIns("HANDLE") = DirectCast(acEnt, Autodesk.AutoCAD.DatabaseServices.BlockReference).Handle
                            RowIns("OBJ_CLASS") = objClass
                            RowIns("OBJ_DESC") = DescClassBloc
                            RowIns("CIRC") = Circuito
                            RowIns("QDC") = QDC
                            ' When no type could be worked out, the class-derived type is stored
                            ' and also used for the SQL parameters below.
                            If ClassTBloco <> "" Then
                                RowIns("TIPO") = ClassTBloco
                            Else
                                RowIns("TIPO") = StrClass
                                ClassTBloco = StrClass
                            End If

                            ' The phase and line columns are reset to 0 on every pass, both in the
                            ' DataSet row and before the row is shown in the grid.
                            RowIns("TP1") = 0
                            RowIns("TP2") = 0
                            RowIns("TP3") = 0
                            RowIns("TPESP") = 0
                            RowIns("LI1") = 0
                            RowIns("LI2") = 0
                            RowIns("LIESP") = 0
                            RowIns("LF1") = 0
                            RowIns("LF2") = 0
                            RowIns("LF3") = 0
                            RowIns("LFESP") = 0

                            TrcTeste = "Trch8"
                            If IncludeNewRow = True Then
                                ' The new row is added to the DataSet so that later blocks on the
                                ' same circuit and board find it and take the update branch.
                                DSDR.Tables("AeleGer").Rows.Add(RowIns)

                                With Command
                                    ' OLE DB parameters are matched by position to the ? marks, so
                                    ' the AddWithValue calls must follow the column order in the
                                    ' SQL.
                                    .CommandText = ("INSERT INTO AeleGer (ID, ELENOME, HANDLE, OBJ_CLASS, OBJ_DESC, CIRC, QDC, TIPO) VALUES  (" & IdAtual & ", ?, ?, ?, ?, ?, ?, ?)")
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@ELENOME", DescStr)
                                    .Parameters.AddWithValue("@HANDLE", DirectCast(acEnt, Autodesk.AutoCAD.DatabaseServices.BlockReference).Handle.ToString)
                                    .Parameters.AddWithValue("@OBJ_CLASS", CStr(objClass))
                                    .Parameters.AddWithValue("@OBJ_DESC", DescClassBloc)
                                    .Parameters.AddWithValue("@CIRC", Circuito.Replace(",", "."))
                                    .Parameters.AddWithValue("@QDC", QDC.Replace(",", "."))
                                    .Parameters.AddWithValue("@TIPO", ClassTBloco.Replace(",", "."))

                                    .Connection = Conn
                                    .CommandType = CommandType.Text
                                    .ExecuteNonQuery()
                                End With

                                TrcTeste = "Trch9"
                            Else
                                With Command
                                    ' Updates the one row for this circuit and board; the last two
                                    ' parameters fill the WHERE placeholders and must stay after
                                    ' the seven SET values.
                                    .CommandText = ("UPDATE AeleGer SET ID = " & IdAtual & ", ELENOME = ?, HANDLE = ?, OBJ_CLASS = ?, OBJ_DESC = ?, CIRC = ?, QDC = ?, TIPO = ? WHERE ID = 0" & IdAtual & " AND CIRC = ? AND QDC = ?")
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@ELENOME", DescStr)
                                    .Parameters.AddWithValue("@HANDLE", DirectCast(acEnt, Autodesk.AutoCAD.DatabaseServices.BlockReference).Handle.ToString)
                                    .Parameters.AddWithValue("@OBJ_CLASS", CStr(objClass))
                                    .Parameters.AddWithValue("@OBJ_DESC", DescClassBloc.Replace(",", "."))
                                    .Parameters.AddWithValue("@CIRC", Circuito.Replace(",", "."))
                                    .Parameters.AddWithValue("@QDC", QDC.Replace(",", "."))
                                    .Parameters.AddWithValue("@TIPO", ClassTBloco.Replace(",", "."))
                                    .Parameters.AddWithValue("@WCIRC", Circuito.Replace(",", "."))
                                    .Parameters.AddWithValue("@WQDC", QDC.Replace(",", "."))
                                    .Connection = Conn
                                    .CommandType = CommandType.Text
                                    .ExecuteNonQuery()
                                End With

                            End If


                        End If

                        TrcTeste = "Trch10"
                        Application.DoEvents()
                        ' Each scanned entity is added to AelePot with the power chosen above:
                        ' lighting uses Potencia2, and every other class uses ATUALSIZE.
                        Select Case objClass
                            Case "0001", "0003", ",0004"
                                Call SalvaTomDados(QDC, DescClassBloc, ATUALSIZE, objClass, "")
                            Case "0005", "0006"
                                Call SalvaTomDados(QDC, DescClassBloc, Potencia2, objClass, "")
                            Case "0011"
                                Call SalvaTomDados(QDC, DescClassBloc, ATUALSIZE, objClass, "")
                            Case Else
                                Call SalvaTomDados(QDC, DescClassBloc, ATUALSIZE, objClass, "")
                        End Select
                        TrcTeste = "Trch11"
Skip:
                        ' The guard keeps Value from going past Maximum, which would make the
                        ' progress bar throw.
                        If Pb1.Value < Pb1.Maximum Then Pb1.Value += 1

                        ' Lets the form repaint the progress bar during a long scan.
                        Application.DoEvents()
                        TrcTeste = "Trch12"
                    Next
                End Using
            End Using
            TrcTeste = "Trch13"
            Pb1.Value = 0
            ' Shows the AeleGer rows built by this scan until Calcula_Cargas rebinds the grid to
            ' AelePot.
            GridPot.DataSource = DSDR.Tables("AeleGer")

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                                 "Error getallDr - " & ex.Message & " - " & TrcTeste & " - Id : " & Id,
                                                 False, "Galravan - APWRIPOT", "Dratevio",
                                                 mVar_NameClass, "frmPot003", False, "",
                                                 "suporte@fornecedor.example", False)
            Return False
        Finally
            pnlRead.Visible = False
        End Try
    End Function
    ''' <summary>
    ''' Loads the AelePot counts for the project, either for one board or for all boards, into
    ''' GridPot. It also puts the summed power in lblTotal and sets the column headers.
    ''' </summary>
    Private Sub Calcula_Cargas()
        Try
            ' Returns early until Load has finished successfully, so option events fired during
            ' startup do nothing.
            If CanCalcPot = False Then Exit Sub
            If IdAtual = 0 Then
                MsgBox("O projeto atual náo foi configurado corretamente. Salve e feche o projeto atual. Caso persista esta mensagem, por favor entre em contato com nosso suporte técnico !", MsgBoxStyle.Information, "Configuração inválida")
                Exit Sub
            End If

            Dim Qry1 As String = ""
            Dim Qry2 As String = ""
            Dim QdcFiltro As String = Nothing

            GridPot.DataSource = Nothing
            Dim RowQtd_Total As Integer = 0
            Dim RowDB_Total As Double = 0
            RsPot = Nothing
            RsPot = New DataTable
            RsTotal = Nothing
            RsTotal = New DataTable
            If optQdc.Checked = True Then
                ' Column order here fixes the grid indexes used below: 0 Quant, 1 Desc_Obj, 2 Pot,
                ' 3 Total, 4 Circ, 5 ClassObj, 6 Qdc, 7 Id, 8 Desc_Ilu. Total is Pot times Quant,
                ' for example 3 items at 100 W give 300.
                Qry1 = "SELECT Quant, (Desc_Obj + '' + Desc_Ilu) AS Desc_Obj, Pot, (Pot * Quant) AS Total, Circ, ClassObj, Qdc, Id, Desc_Ilu FROM AelePot WHERE Qdc = ? AND ID = " & IdAtual & " ORDER BY DESC_OBJ ASC"

                Qry2 = "Select SUM(Pot * Quant) as Total from AelePot WHERE qdc = ? AND id = 0" & IdAtual & ""
                ' A non-Nothing QdcFiltro is what tells both adapters to add the board parameter;
                ' in all-boards mode it stays Nothing and no parameter is added.
                QdcFiltro = lstQUADRO.Text
            Else
                Qry1 = "SELECT Quant, (Desc_Obj + '' + Desc_Ilu) AS Desc_Obj, Pot, (Pot * Quant) AS Total, Circ, ClassObj, Qdc, Id, Desc_Ilu FROM AelePot WHERE ID = " & IdAtual & " ORDER BY DESC_OBJ ASC"
                Qry2 = "Select SUM(Pot * Quant) as Total from AelePot WHERE Id = 0" & IdAtual & ""
            End If
            Dim Ads1 As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(Qry1, Conn)
            If QdcFiltro IsNot Nothing Then Ads1.SelectCommand.Parameters.AddWithValue("@Qdc", QdcFiltro)
            Ads1.Fill(RsPot)
            If RsPot.Rows.Count > 0 Then
                ' Each AelePot row is also copied into RsLista, which keeps growing across calls
                ' because it is never cleared here.
                For Each row As DataRow In RsPot.Rows
                    Dim RowNew As DataRow = RsLista.NewRow
                    RowNew("Quant") = row("QUANT")
                    RowNew("Desc_Ilu") = row("DESC_ILU")
                    RowNew("Desc_Obj") = row("DESC_OBJ")
                    RowNew("Pot") = row("POT")

                    RsLista.Rows.Add(RowNew)
                Next
            End If
            Ads1 = Nothing

            Ads1 = New OleDb.OleDbDataAdapter(Qry2, Conn)
            If QdcFiltro IsNot Nothing Then Ads1.SelectCommand.Parameters.AddWithValue("@Qdc", QdcFiltro)
            Ads1.Fill(RsTotal)

            If RsTotal.Rows.Count > 0 Then
                ' Shows the total of Pot times Quant across the filtered rows, followed by the
                ' unit W.
                lblTotal.Text = RsTotal.Rows(0).Item("Total") & " W"
            Else
                lblTotal.Text = "-"
            End If

            With GridPot
                .DataSource = RsPot
                .Columns(0).HeaderText = "Quant."
                .Columns(0).ReadOnly = True
                .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(1).HeaderText = "Descrição"
                ' Only the description column can be edited, and InsertData_Print reads the grid
                ' cells, so edits made here appear in the report.
                .Columns(1).ReadOnly = False
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(2).HeaderText = "Potência (W)"
                .Columns(2).ReadOnly = True
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(3).HeaderText = "Total (W)"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(3).ReadOnly = True

                .Columns(4).Visible = False
                .Columns(5).Visible = False
                ' The board column is shown only in all-boards mode; with a single board every row
                ' would repeat the same value.
                If optAll.Checked = True Then
                    .Columns(6).HeaderText = "Quadro"
                    .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Else
                    .Columns(6).Visible = False
                End If
                .Columns(7).Visible = False
                .Columns(8).Visible = False


            End With

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                             "Error CalCarg - " & ex.Message,
                                             False, "Galravan - APWRIPOT", "Dratevio",
                                             mVar_NameClass, "frmPot006", False, "",
                                             "suporte@fornecedor.example", False)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Adds one item to the AelePot count that groups items by project, board, power and class, and
    ''' also by Desc_Ilu for lighting. A matching row has its QUANT increased by 1; otherwise a row
    ''' is inserted with QUANT 1. For example, three 100 W outlets on board QD1 leave one row with
    ''' QUANT 3. It returns False after logging any error.
    ''' </summary>
    Public Function SalvaTomDados(ByVal QUADRO As String, ByVal DescOBJ As String, ByVal POTw As Double, ByVal ClasseOBjeto As String, Optional ByVal descILU As String = "") As Boolean
        Try
            Dim Str As String
            Dim str2 As String
            Dim ParamStr As New List(Of String)
            Dim ParamStr2 As New List(Of String)

            Dim dr As New DataTable
            Select Case ClasseOBjeto
                Case "0005"
                    ' Power is inlined with its decimal comma turned into a dot, so 1,5 becomes
                    ' 01.5 after the leading 0 and is read as a number. The text values go through
                    ' ? parameters.
                    Str = "Select * from AELEPOT where Id = " & IdAtual & " AND QDC = ? and POT = 0" & POTw.ToString.Replace(",", ".") & " AND DESC_ILU = ? AND CLASSOBJ = ?"
                    ParamStr.AddRange(New String() {QUADRO.Replace(",", "."), descILU.ToString.Replace(",", "."), ClasseOBjeto})
                    str2 = "where Id = " & IdAtual & " AND QDC = ? and POT = 0" & POTw.ToString.Replace(",", ".") & " AND DESC_ILU = ? AND CLASSOBJ = ?"
                    ParamStr2.AddRange(New String() {QUADRO.Replace(",", "."), descILU.Replace(",", "."), ClasseOBjeto})
                Case "0006"
                    Str = "Select * from AELEPOT where Id = " & IdAtual & " AND QDC = ? and POT = 0" & POTw.ToString.Replace(",", ".") & " AND DESC_ILU = ? AND CLASSOBJ = ?"
                    ParamStr.AddRange(New String() {QUADRO.Replace(",", "."), descILU.ToString.Replace(",", "."), ClasseOBjeto})
                    str2 = "where Id = " & IdAtual & " AND QDC = ? and POT = 0" & POTw.ToString.Replace(",", ".") & " AND DESC_ILU = ? AND CLASSOBJ = ?"
                    ParamStr2.AddRange(New String() {QUADRO.Replace(",", "."), descILU.Replace(",", "."), ClasseOBjeto})

                Case Else
                    ' Classes other than lighting are grouped without Desc_Ilu, so items with
                    ' different descriptions but the same board, power and class share one row.
                    Str = "Select * from AELEPOT where Id = " & IdAtual & " AND QDC = ? and POT = 0" & POTw.ToString.Replace(",", ".") & " AND CLASSOBJ = ?"
                    ParamStr.AddRange(New String() {QUADRO.Replace(",", "."), ClasseOBjeto})
                    str2 = "where Id = " & IdAtual & " AND QDC = ? and POT = 0" & POTw.ToString.Replace(",", ".") & " AND CLASSOBJ = ?"
                    ParamStr2.AddRange(New String() {QUADRO.Replace(",", "."), ClasseOBjeto})
            End Select

            ' Reopens the connection when it is Nothing, which requires LibraryConnection to have
            ' been created in Load.
            If Conn Is Nothing Then
                LibraryConnection.TypeDb = "APOWER"
                Conn = LibraryConnection.Galravan_OpenConnectionDB()
            End If

            Dim IncludeNewRow As Boolean = False
            Dim cmd As New OleDb.OleDbCommand
            Dim adp As New OleDb.OleDbDataAdapter(Str, Conn)
            For Each Valor As String In ParamStr
                ' Parameters get generated names (@P0, @P1, ...) in list order, because OLE DB
                ' binds them by position to the ? marks in Str.
                adp.SelectCommand.Parameters.AddWithValue("@P" & adp.SelectCommand.Parameters.Count, Valor)
            Next
            adp.Fill(dr)

            With dr
                If .Rows.Count > 0 Then
                    Dim row As DataRow = dr.Rows(0)
                    With cmd
                        ' The new QUANT is computed in code from the row just read and inlined;
                        ' the four SET parameters come first, then the WHERE values from
                        ' ParamStr2, in the same order as the ? marks.
                        .CommandText = "UPDATE AELEPOT SET QDC = ?, DESC_OBJ = ?, DESC_ILU = ?, POT = " & POTw.ToString.Replace(",", ".") &
                            ", QUANT = " & (row.Item("QUANT") + 1) & ", CLASSOBJ = ? " & str2
                        .Parameters.AddWithValue("@QDC", QUADRO.ToString.Replace(",", "."))
                        .Parameters.AddWithValue("@DESC_OBJ", DescOBJ.ToString.Replace(",", "."))
                        .Parameters.AddWithValue("@DESC_ILU", descILU.ToString.Replace(",", "."))
                        .Parameters.AddWithValue("@CLASSOBJ", ClasseOBjeto)
                        For Each Valor As String In ParamStr2
                            .Parameters.AddWithValue("@P" & .Parameters.Count, Valor)
                        Next
                    End With
                Else
                    With cmd
                        ' New groups start at QUANT 1, with project id and power inlined and the
                        ' four text columns passed as positional parameters.
                        .CommandText = "INSERT INTO AELEPOT (ID, QUANT,QDC,DESC_OBJ,POT,DESC_ILU,CLASSOBJ) VALUES (" & IdAtual & ",1,?,?, " & POTw.ToString.Replace(",", ".") & ", ?, ?)"
                        .Parameters.AddWithValue("@QDC", QUADRO.ToString.Replace(",", "."))
                        .Parameters.AddWithValue("@DESC_OBJ", DescOBJ)
                        .Parameters.AddWithValue("@DESC_ILU", descILU.ToString.Replace(",", "."))
                        .Parameters.AddWithValue("@CLASSOBJ", ClasseOBjeto)
                    End With
                End If
            End With

            With cmd
                .CommandType = CommandType.Text
                .Connection = Conn
                .ExecuteNonQuery()
            End With

            dr = Nothing

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                             "Error SaveTData - " & ex.Message,
                                             False, "Galravan - APWRIPOT", "Dratevio",
                                             mVar_NameClass, "frmPot004", False, "",
                                             "suporte@fornecedor.example", False)
            Return False

        End Try
    End Function
    ''' <summary>
    ''' Builds the same pipe-separated report as InsertData_Print, but reads the rows from RsPot
    ''' sorted by board and description rather than from the grid cells. As a result, descriptions
    ''' edited in the grid are not included.
    ''' </summary>
    Private Sub InsertData_Print_ORIGINAL()
        Dim ListRel As New ArrayList

        Dim QTDLIG As String
        Dim LOCAL As String
        Dim DESCR As String
        Dim POT As String


        Dim TOTALTOT As Decimal = 0
        Dim ATUALQDC As String = ""

        Dim TOTALPOT As Decimal = 0

        Dim TOTALTOTPRINT As Decimal = 0

        Dim DtSorted As System.Data.DataView

        ' Refuses to print until a calculation has filled RsPot.
        If RsPot.Rows.Count <= 0 Then
            MsgBox("Não foram carregadas as informações para o cálculo. Clique em calcular antes ou verifique se o DWG foi povoado com quadros válidos !", vbInformation, "Informações inválidas")
            Exit Sub
        End If

        DtSorted = New DataView(RsPot)
        DtSorted.Sort = "Qdc ASC, Desc_Obj ASC"

        Try
            ListRel.Add(txtTitulo.Text)

            If optAll.Checked = True Then
                ListRel.Add("Quadro|Qtd|Descrição|Potência|Total|")
            Else
                ListRel.Add("Qtd|Descrição|Potência|Total|")
            End If


            Dim AgruPot As Double = 0


            TOTALTOT = 0
            TOTALPOT = 0
            TOTALTOTPRINT = 0

            Dim WTTEXT As Double = 0
            For Each dg As DataRow In DtSorted.ToTable.Rows

                If optQdc.Checked = True Then
                    ' In one-board mode, rows for other boards are skipped using a comparison that
                    ' ignores case and surrounding spaces.
                    If dg.Item("Qdc").ToString.Trim.ToLower <> lstQUADRO.Text.ToString.Trim.ToLower Then Continue For
                End If

                ATUALQDC = dg.Item("Qdc")
                QTDLIG = dg.Item("Quant")
                LOCAL = dg.Item("Desc_Ilu")
                DESCR = dg.Item("Desc_Obj")
                TOTALTOT = dg.Item("Total")
                POT = dg.Item("Pot") & My.Settings.StrPot

                If IsNumeric(dg.Item("Quant")) = True And IsNumeric(dg.Item("Pot")) = True Then
                    ' WTTEXT adds Pot times Quant per row and is shown in lblTotal; the two sums
                    ' below add the row Totals and the unit powers separately.
                    WTTEXT += Double.Parse(dg.Item("Pot")) * Double.Parse(dg.Item("Quant"))
                End If

                If IsNumeric(dg.Item("Total")) = True Then TOTALTOTPRINT += Double.Parse(dg.Item("Total"))
                If IsNumeric(dg.Item("Pot")) = True Then TOTALPOT += Double.Parse(dg.Item("Pot"))


                If optAll.Checked = True Then
                    ListRel.Add(IIf(ATUALQDC = "", " ", ATUALQDC) & " | " & IIf(QTDLIG = "", " ", QTDLIG) & " | " & IIf(DESCR = "", " ", DESCR) & " | " & IIf(POT = "", " ", POT) & " | " & TOTALTOT & My.Settings.StrPot & " | ")
                Else
                    ListRel.Add(IIf(QTDLIG = "", " ", QTDLIG) & " | " & IIf(DESCR = "", " ", DESCR) & " | " & IIf(POT = "", " ", POT) & " | " & TOTALTOT & My.Settings.StrPot & " | ")
                End If
            Next

            QTDLIG = "Total"
            DESCR = ""

            lblTotal.Text = WTTEXT & My.Settings.StrPot

            If optAll.Checked = True Then
                ListRel.Add("Total| |" & IIf(DESCR = "", " ", DESCR) & "|" & TOTALPOT & My.Settings.StrPot & "|" & TOTALTOTPRINT & My.Settings.StrPot & " | ")
            Else
                ListRel.Add(IIf(QTDLIG = "", " ", QTDLIG) & " | " & IIf(DESCR = "", " ", DESCR) & " | " & TOTALPOT & My.Settings.StrPot & " | " & TOTALTOTPRINT & My.Settings.StrPot & " | ")
            End If

            ' End marker; the write loop stops when it reaches a line that begins with it, so the
            ' marker itself is never written.
            ListRel.Add("**END**")

            Dim ArquivoRetorno As String
            Dim Arquivo As Long

            ArquivoRetorno = APPLICATION_Library.ReturnPathApplication() & My.Settings.FilePrint
            Arquivo = FreeFile()

            Dim fs As New System.IO.StreamWriter(ArquivoRetorno, False, System.Text.Encoding.Default)
            For Each linha In ListRel
                If Mid(linha, 1, 7) = "**END**" Then Exit For
                fs.WriteLine(linha.ToString)
            Next
            fs.Close()

            APPLICATION_Library.giReturnDoModal_Class = 2

            Application.DoEvents()
            Me.Dispose(True)
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                             "Error InsertDataP - " & ex.Message,
                                             False, "Galravan - APWRIPOT", "Dratevio",
                                             mVar_NameClass, "frmPot007", False, "",
                                             "suporte@fornecedor.example", False)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Writes the report from the rows currently shown in GridPot. It starts with the title and a
    ''' header, then one pipe-separated line per row and a totals line, saves the file to the
    ''' application folder, and closes the form.
    ''' </summary>
    Private Sub InsertData_Print()
        Dim ListRel As New ArrayList

        Dim QTDLIG As String
        Dim LOCAL As String
        Dim DESCR As String
        Dim POT As String


        Dim TOTALTOT As Decimal = 0
        Dim ATUALQDC As String = ""

        Dim TOTALPOT As Decimal = 0

        Dim TOTALTOTPRINT As Decimal = 0

        Dim DtSorted As System.Data.DataView

        ' Printing requires a calculation to have filled RsPot, even though the lines themselves
        ' are read from the grid.
        If RsPot.Rows.Count <= 0 Then
            MsgBox("Não foram carregadas as informações para o cálculo. Clique em calcular antes ou verifique se o DWG foi povoado com quadros válidos !", vbInformation, "Informações inválidas")
            Exit Sub
        End If

        DtSorted = New DataView(RsPot)
        DtSorted.Sort = "Qdc ASC, Desc_Obj ASC"

        Try
            ListRel.Add(txtTitulo.Text)

            If optAll.Checked = True Then
                ListRel.Add("Quadro|Qtd|Descrição|Potência|Total|")
            Else
                ListRel.Add("Qtd|Descrição|Potência|Total|")
            End If


            Dim AgruPot As Double = 0


            TOTALTOT = 0
            TOTALPOT = 0
            TOTALTOTPRINT = 0

            Dim WTTEXT As Double = 0
            ' Reads the grid rather than RsPot, so the description column is taken as edited by
            ' the user.
            For Each DataRow As DataGridViewRow In GridPot.Rows

                If optQdc.Checked = True Then
                    ' In one-board mode, rows whose Qdc differs from the selected board are left
                    ' out; the comparison ignores case and surrounding spaces.
                    If DataRow.Cells("Qdc").Value.ToString.Trim.ToLower <> lstQUADRO.Text.ToString.Trim.ToLower Then Continue For
                End If

                ATUALQDC = DataRow.Cells("Qdc").Value
                QTDLIG = DataRow.Cells("Quant").Value
                LOCAL = DataRow.Cells("Desc_Ilu").Value
                DESCR = DataRow.Cells("Desc_Obj").Value
                TOTALTOT = DataRow.Cells("Total").Value
                POT = DataRow.Cells("Pot").Value & My.Settings.StrPot

                If IsNumeric(DataRow.Cells("Quant").Value) = True And IsNumeric(DataRow.Cells("Pot").Value) = True Then
                    ' WTTEXT totals Pot times Quant. TOTALTOTPRINT totals the Total column, and
                    ' TOTALPOT totals the unit powers. For rows (2 at 100) and (3 at 60), TOTALPOT
                    ' is 160 and TOTALTOTPRINT is 380.
                    WTTEXT += Double.Parse(DataRow.Cells("Pot").Value) * Double.Parse(DataRow.Cells("Quant").Value)
                End If

                If IsNumeric(DataRow.Cells("Total").Value) = True Then TOTALTOTPRINT += Double.Parse(DataRow.Cells("Total").Value)
                If IsNumeric(DataRow.Cells("Pot").Value) = True Then TOTALPOT += Double.Parse(DataRow.Cells("Pot").Value)


                If optAll.Checked = True Then
                    ' The all-boards line starts with the board name; an empty cell is written as
                    ' one space so every column stays present between the pipes.
                    ListRel.Add(IIf(ATUALQDC = "", " ", ATUALQDC) & " | " & IIf(QTDLIG = "", " ", QTDLIG) & " | " & IIf(DESCR = "", " ", DESCR) & " | " & IIf(POT = "", " ", POT) & " | " & TOTALTOT & My.Settings.StrPot & " | ")
                Else
                    ListRel.Add(IIf(QTDLIG = "", " ", QTDLIG) & " | " & IIf(DESCR = "", " ", DESCR) & " | " & IIf(POT = "", " ", POT) & " | " & TOTALTOT & My.Settings.StrPot & " | ")
                End If
            Next

            QTDLIG = "Total"
            DESCR = ""

            ' Overwrites the on-screen total with the sum computed from the rows that were
            ' printed.
            lblTotal.Text = WTTEXT & My.Settings.StrPot

            If optAll.Checked = True Then
                ' The totals line shows the summed unit power under Potência and the summed totals
                ' under Total.
                ListRel.Add("Total| |" & IIf(DESCR = "", " ", DESCR) & "|" & TOTALPOT & My.Settings.StrPot & "|" & TOTALTOTPRINT & My.Settings.StrPot & " | ")
            Else
                ListRel.Add(IIf(QTDLIG = "", " ", QTDLIG) & " | " & IIf(DESCR = "", " ", DESCR) & " | " & TOTALPOT & My.Settings.StrPot & " | " & TOTALTOTPRINT & My.Settings.StrPot & " | ")
            End If

            ListRel.Add("**END**")

            Dim ArquivoRetorno As String
            Dim Arquivo As Long

            ' The target path is the application folder followed by the FilePrint setting; passing
            ' False to the StreamWriter replaces any earlier file.
            ArquivoRetorno = APPLICATION_Library.ReturnPathApplication() & My.Settings.FilePrint
            Arquivo = FreeFile()

            Dim fs As New System.IO.StreamWriter(ArquivoRetorno, False, System.Text.Encoding.Default)
            For Each linha In ListRel
                ' Writing stops at the end marker, so it acts as the last entry of the list.
                If Mid(linha, 1, 7) = "**END**" Then Exit For
                fs.WriteLine(linha.ToString)
            Next
            fs.Close()

            ' Sets the return code on the shared application library to 2 just before the form
            ' disposes itself.
            APPLICATION_Library.giReturnDoModal_Class = 2

            Application.DoEvents()
            ' Disposing here closes the form and, through the Disposed handler, its database
            ' connection.
            Me.Dispose(True)
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                             "Error InsertDataP - " & ex.Message,
                                             False, "Galravan - APWRIPOT", "Dratevio",
                                             mVar_NameClass, "frmPot007", False, "",
                                             "suporte@fornecedor.example", False)
            Exit Sub
        End Try
    End Sub

#End Region '    - FINAL PROCEDIMENTOS -

End Class
