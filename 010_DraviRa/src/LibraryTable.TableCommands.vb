' Adds AutoCAD commands and LISP functions to LibraryTable for working with drawing tables: it
' fits column widths to cell text, builds a table that lists block definitions, loads a table's
' cell text into an editing form, and offers helpers for layers, system variables and print-layout
' text files. Commands prompt through the active document's Editor, then read or change entities
' inside a transaction that is committed only when every step succeeds. CreateTableSample commits
' its new table first and then queues a SCALE command, so the scaling runs after the LISP function
' has returned. ReadTxtPrint supplies the lines that PrintLayout4 hands to
' CreateTableReport_Layout4.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Runtime
Imports Application = Autodesk.AutoCAD.ApplicationServices.Core.Application

Partial Public Class LibraryTable

    ''' <summary>
    ''' Sets each column's width to its longest cell text, measured as character count × row 1 text
    ''' height × 1.25; with text height 2.5 and a longest cell of 8 characters the column becomes 8
    ''' × 2.5 × 1.25 = 25 units wide.
    ''' </summary>
    <CommandMethod("AlteraLarguraColuna", "CtCw", CommandFlags.UsePickSet)>
    Public Shared Sub AlteraLarguraColuna()

        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor
        Try

            ' Create the options to set the initial rejection criteria
            ' and rejection message for our PromptEntityOptions.
            Dim peo As PromptEntityOptions = New PromptEntityOptions(vbLf & "Select table to fix columns")
            ' AutoCAD requires the reject message to be set before AddAllowedClass is called, so
            ' these two lines must stay in this order.
            peo.SetRejectMessage(vbLf & "You have to select table...")
            ' Passing False for exact match also accepts classes derived from Table.
            peo.AddAllowedClass(GetType(Table), False)
            peo.AllowNone = False
            Dim per As PromptEntityResult = ed.GetEntity(peo)
            ' A cancelled or failed pick leaves before any transaction is opened, so the drawing
            ' is untouched.
            If per.Status <> PromptStatus.OK Then Exit Sub

            ' We can assume the returned ObjectId is of the
            ' proper class, but will check if we did want to.
            Dim id As ObjectId = per.ObjectId

            Using tr As Transaction = doc.TransactionManager.StartTransaction()

                Dim tbl As Table = TryCast(tr.GetObject(id, OpenMode.ForRead), Table)

                Dim tableCellsWidths As New List(Of List(Of Double))
                ' The text height of row 1, column 0 is the only size basis for every cell; row 0
                ' is also skipped by the loops below, so its text never affects widths.
                Dim celltext = tbl.Cells(1, 0)

                Dim CellHeight = celltext.TextHeight.Value
                Dim TextHeigthCof As Double = 1.25
                Dim cellSingleChar As Double = CellHeight * TextHeigthCof

                ' all cell texts are uploaded to their respective rows
                Dim tempList As List(Of Double)
                For eachRow As Integer = 1 To tbl.Rows.Count - 1
                    tempList = New List(Of Double)
                    For eachCol As Integer = 0 To tbl.Columns.Count - 1
                        ' An empty cell counts as zero characters, otherwise the length of its
                        ' displayed text string is stored.
                        tempList.Add(If(tbl.Cells(eachRow, eachCol).Value Is Nothing, 0, tbl.Cells(eachRow, eachCol).TextString.Length))
                    Next
                    tableCellsWidths.Add(tempList)
                Next

                ' firts we find the longest text then the substitute the text values for their lenghts
                Dim listOfMaxes As New List(Of Double)
                For CountCols As Integer = 0 To tbl.Columns.Count - 1
                    ' Every row is a temp list
                    Dim tempListRow As List(Of Double)
                    tempListRow = New List(Of Double)

                    For CountRows As Integer = 0 To tableCellsWidths.Count - 1
                        Dim rowData As List(Of Double)
                        rowData = tableCellsWidths.Item(CountRows)
                        Dim cell As Double
                        ' Converts a character count into drawing units with the per-character
                        ' width computed above.
                        cell = rowData.Item(CountCols) * cellSingleChar
                        tempListRow.Add(cell)
                    Next

                    ' The column's width is the largest converted length over all rows from row 1
                    ' onward.
                    listOfMaxes.Add(tempListRow.Max)

                Next

                ' The table was opened for read, so it has to be upgraded before widths can be
                ' written.
                tbl.UpgradeOpen()
                For CountCols As Integer = 0 To listOfMaxes.Count - 1
                    tbl.Columns(CountCols).Width = listOfMaxes.Item(CountCols)

                Next
                ' Setting the overall width to the sum keeps the table's total width equal to its
                ' columns.
                tbl.Width = listOfMaxes.Sum
                tr.Commit()
            End Using
        Catch ex As System.Exception
            ' On any error the transaction is disposed without Commit, so no width changes
            ' persist.
            Application.ShowAlertDialog(vbLf + ex.Message + vbLf + ex.StackTrace)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Builds a table whose rows hold each named block's name and a cell showing that block, places
    ''' it at a picked point, then scales it; the function always returns Nothing, which LISP
    ''' receives as nil.
    ''' </summary>
    <LispFunction("CreateTableSample")> ' to add a name to the function call, add a string as LispFunction attribute 
    Public Function CreateTableSample(Rbf As ResultBuffer) As ResultBuffer

        Dim docCurent As Document = Application.DocumentManager.MdiActiveDocument

        If docCurent Is Nothing Then Return Nothing

        Dim dbCurent As Database = docCurent.Database
        Dim edd As Editor = docCurent.Editor
        Dim pPtRes As PromptPointResult
        pPtRes = edd.GetPoint(vbLf & "Enter table insertion point")
        ' If the point prompt is cancelled nothing is created.
        If pPtRes.Status <> PromptStatus.OK Then Return Nothing

        ' Start a transaction
        Dim scale As Double = 1.0
        Dim scaleX As Double = 1.0
        Dim scaleY As Double = 1.0
        Dim TabInserted As String
        Using acTrans As Transaction = docCurent.TransactionManager.StartTransaction()

            Dim bt As BlockTable = Nothing
            bt = acTrans.GetObject(dbCurent.BlockTableId, OpenMode.ForRead)

            'Next we create the table, insert it, set its row height and
            'column width (so the text fits nicely) and set its style
            '(recalling the last style used - again, just for simplicity):

            Dim tb As New Table()
            ' The new table takes the database's current table style.
            tb.TableStyle = dbCurent.Tablestyle

            tb.SetRowHeight(3.0)
            tb.SetColumnWidth(5.0)
            tb.Position = pPtRes.Value

            'create block name as title

            Dim Cellc = tb.Cells(0, 0)
            Cellc.Value = "Blocks"
            Cellc.Alignment = CellAlignment.MiddleCenter
            Cellc.TextHeight = 0.75
            ' Adds one 5-unit column at index 0; the loop below writes names into column 0 and
            ' block references into column 1.
            tb.InsertColumns(0, 5.0, 1)
            Dim Row_1 As Integer
            For Each record_0 As Object In bt
                Dim btr As BlockTableRecord =
                    CType(acTrans.GetObject(record_0,
                                            OpenMode.ForRead),
                          BlockTableRecord)
                ' Layout blocks (model and paper space) and anonymous blocks are skipped, so only
                ' named user blocks are listed.
                If Not btr.IsLayout AndAlso Not btr.IsAnonymous Then
                    ' Each listed block appends one 3-unit-high row at the end, and the new last
                    ' row index receives the data.
                    tb.InsertRows(tb.Rows.Count, 3.0, 1)

                    Row_1 = tb.Rows.Count - 1
                    Dim Cell_1 = tb.Cells(Row_1, 0)
                    Cell_1.Value = btr.Name
                    Cell_1.Alignment = CellAlignment.MiddleCenter
                    Cell_1.TextHeight = 0.75
                    Dim Cell_2 = tb.Cells(Row_1, 1)
                    ' Assigning the block's ObjectId makes the cell display that block definition.
                    Cell_2.BlockTableRecordId = record_0

                End If
            Next
            Dim btrScale As BlockTableRecord
            ' The table goes into the current space, which must be opened for write to append it.
            btrScale = acTrans.GetObject(dbCurent.CurrentSpaceId, OpenMode.ForWrite)

            btrScale.AppendEntity(tb)
            acTrans.AddNewlyCreatedDBObject(tb, True)
            acTrans.Commit()

            ' The handle exists once the table is added to the database; it is kept as text so the
            ' LISP script below can find the same entity.
            TabInserted = tb.Handle.ToString
        End Using

        ' The user real system variables USERR2 and USERR3 act as scale factors and default to 1
        ' when not numeric.
        If IsNumeric(Application.GetSystemVariable("USERR2")) Then scaleX = CDbl(Application.GetSystemVariable("USERR2"))
        If IsNumeric(Application.GetSystemVariable("USERR3")) Then scaleY = CDbl(Application.GetSystemVariable("USERR3"))

        ' Relação entre unidade de mapa e impressão 

        ' Alterado formula, para definir a proporção
        scale = scaleX * scaleY

        ' A zero product falls back to 0.05; for example USERR2 = 0.5 and USERR3 = 0.1 give 0.05
        ' as well.
        If (scale = 0) Then scale = 0.05

        ' Produces, for handle "2A3" and scale 0.05, (command "scale" (handent "2A3") ""
        ' (cdr(assoc 10(entget(handent "2A3")))) 0.05): the empty string ends object selection and
        ' DXF group 10, the table's insertion point, is the base point; invariant culture keeps a
        ' dot as decimal separator.
        Dim script As String =
                    "(command " &
                    """scale"" " &
                    "(handent """ & TabInserted & """)" & " """" " &
                    "(cdr(assoc 10(entget(handent """ & TabInserted & """)))) " &
                    scale.ToString(Globalization.CultureInfo.InvariantCulture) & ")"
        ' The string is queued and runs only after this function returns; the trailing carriage
        ' return submits it, and False for echo keeps it off the command line.
        docCurent.SendStringToExecute(script & vbCr, True, False, False)

        Return Nothing

    End Function
    ''' <summary>
    ''' Reads every cell of a picked table into "|"-joined row strings and opens frmEditTable
    ''' modally with them, the table's ObjectId, the database and whether title and header rows are
    ''' shown.
    ''' </summary>
    <CommandMethod("AlterarTabela")>
    Public Sub AlterDataTable()
        Try
            Dim activeEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
            Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database

            ' Declared without a type, both are Object, so the members used on them are resolved
            ' at run time.
            Dim ent, tableResult
            Dim selectTableOption As PromptEntityOptions = New PromptEntityOptions(vbLf & "Selecione uma tabela válida : ")
            Dim TableID As String = ""
            Dim selectTableStatus As PromptStatus
            Dim objectIDTable As ObjectId
            Dim ta As Transaction
            Dim possuiTituloTable As Boolean = True
            Dim possuiHeaderTable As Boolean = True

            selectTableOption.SetRejectMessage("Você deve selecionar uma tabela válida !" & vbCrLf)
            selectTableOption.AddAllowedClass(GetType(Table), False)
            ent = activeEditor.GetEntity(selectTableOption)
            tableResult = ent.Status
            Select Case tableResult
                Case PromptStatus.OK
                    ta = db.TransactionManager.StartTransaction
                    Dim dbObject As DBObject
                    Dim tableSelected As Table
                    Dim arrayData As New ArrayList
                    Using ta
                        ' Opening for write means a table that cannot be written, such as one on a
                        ' locked layer, raises an AutoCAD exception that the handler at the end
                        ' reports.
                        dbObject = ta.GetObject(CType(ent, PromptEntityResult).ObjectId, OpenMode.ForWrite)
                        tableSelected = dbObject

                        TableID = tableSelected.Handle.ToString
                        objectIDTable = tableSelected.ObjectId
                        If tableSelected.IsHeaderSuppressed Then possuiHeaderTable = False
                        ' possuiTituloTable only records whether the title row is shown and is passed on as
                        ' PossuiTitulo.
                        If tableSelected.IsTitleSuppressed Then possuiTituloTable = False
                        Dim celDadosColunas As Integer = tableSelected.Columns.Count
                        Dim celDadosLinhas As Integer = tableSelected.Rows.Count
                        Dim linha As String
                        ' Every row, including title and header rows, becomes one string; cells
                        ' "A", "B", "C" give "A|B|C", and a separator is only added once the line
                        ' is non-empty, so leading empty cells add none.
                        For l As Integer = 0 To celDadosLinhas - 1
                            linha = ""
                            For c As Integer = 0 To celDadosColunas - 1
                                If linha <> "" Then linha = linha & "|"
                                linha = linha & tableSelected.Cells(l, c).TextString
                            Next
                            arrayData.Add(linha)
                        Next
                        ta.Commit()
                    End Using
                    ta = Nothing
                    ' The list is empty only when the table has no rows.
                    If arrayData.Count <= 0 Then
                        MsgBox("Não existem dados válidos na tabela selecionada. Verifique por favor...", vbInformation, "Dados inválidos")
                    Else
                        With New frmEditTable
                            .ArrayData = arrayData
                            .ObjectIDTable = objectIDTable
                            .Db = db
                            .PossuiTitulo = possuiTituloTable
                            .PossuiHeader = possuiHeaderTable

                            .ShowDialog()

                        End With
                    End If
                Case PromptStatus.Cancel
                    activeEditor.WriteMessage("Comando cancelado pelo usuário...")
                Case PromptStatus.Error
                    activeEditor.WriteMessage("Erro ao selecionar a tabela para verificação de dados. Tente novamente !")
                ' Other prompt statuses are ignored silently.
                Case Else

            End Select
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here; other exceptions propagate to the
            ' caller.
            MsgBox("Restrição de atualização de tabela - " & ex.Message, vbInformation, "Restrição de atualização")
        End Try

    End Sub

    ''' <summary>
    ''' Writes the CMDECHO system variable, which controls whether commands sent to the command line
    ''' echo their prompts.
    ''' </summary>
    Private Sub SetCmdEcho(ByVal NewValue As Short)
        Application.SetSystemVariable("CMDECHO", NewValue)

    End Sub

    ''' <summary>
    ''' Returns the names of all layers of the working database in layer table order; when no
    ''' transaction is passed, it opens its own open-close transaction for the reads.
    ''' </summary>
    Public Function LayersToList(Optional Tr As Transaction = Nothing) As List(Of String)
        Dim lArray As New List(Of String)
        Dim ltr As LayerTableRecord
        Dim db As Database = HostApplicationServices.WorkingDatabase
        If Tr Is Nothing Then
            Tr = db.TransactionManager.StartOpenCloseTransaction
        End If
        Dim lt As LayerTable = TryCast(Tr.GetObject(db.LayerTableId,
                                            OpenMode.ForRead), LayerTable)
        Using ltt = lt.GetEnumerator
            While ltt.MoveNext
                ltr = TryCast(Tr.GetObject(ltt.Current, OpenMode.ForRead), LayerTableRecord)
                lArray.Add(ltr.Name)
            End While
        End Using

        Return lArray

    End Function

    ''' <summary>
    ''' Creates the named layer with the given ACI color only if it does not exist; an existing
    ''' layer keeps its color, and no layer is made current.
    ''' </summary>
    Public Sub CreateAndAssignALayer(ByVal sLayerName As String, _
    ByVal ColorIndex As Short)
        Dim Doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = Doc.Database

        ' The document lock allows this to change the database when called outside a command
        ' context, such as from a form.
        Using docLock As DocumentLock = Doc.LockDocument()

            'Start a transaction
            Using acTrans As Transaction = db.TransactionManager.StartTransaction()

                Dim acLyrTbl As LayerTable
                acLyrTbl = acTrans.GetObject(db.LayerTableId, OpenMode.ForRead)

                If acLyrTbl.Has(sLayerName) = False Then
                    ' Create our new layer table record...
                    Using acLyrTblRec As New LayerTableRecord

                        ' ... set its properties...
                        acLyrTblRec.Color = Color.FromColorIndex(ColorMethod.ByAci, ColorIndex)
                        ' ... and set its name
                        acLyrTblRec.Name = sLayerName

                        ' Add the new layer to the layer table
                        acLyrTbl.UpgradeOpen()
                        ' The layer table was opened for read, so it is upgraded just before the
                        ' new record is added.
                        acLyrTbl.Add(acLyrTblRec)
                        ' Registering the new record with the transaction lets Commit make it
                        ' permanent.
                        acTrans.AddNewlyCreatedDBObject(acLyrTblRec, True)
                    End Using
                End If

                'Commit the transaction
                acTrans.Commit()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the installed text file matching TypeFile into an ArrayList, prefixing lines after the
    ''' first with spaces taken from configuration and dropping lines equal to TextoBody; any error
    ''' shows a message and returns Nothing.
    ''' </summary>
    Public Function ReadTxtPrint(TypeFile As String)

        Dim sFileActual As String = ""
        Dim sLine As String
        Dim LibraryAL As New ArrayList
        Dim separatorList As New List(Of String)
        Dim ParseNum As Short = 0
        Dim miEncoding As System.Text.Encoding
        Dim espazos_branco As String = ""

        'Define a codificação padrão
        miEncoding = System.Text.Encoding.Default
        Dim espazos_vazios As Integer = 0

        Try

            ' Leitura do espaço vazio do layout

            Select Case TypeFile
                ' FilePrint and PrintLayout1 both read the EspacoVazio_PrintRelatorio1 setting.
                Case My.Settings.FilePrint
                    sFileActual = Component_Library.GetAppInstall & My.Settings.FilePrint.ToString
                    ' Prefixing "0" lets an empty setting parse as 0; a setting of "3" parses from
                    ' "03" to 3.
                    espazos_vazios = Integer.Parse("0" & Galravan_GetCfg("Layout", "EspacoVazio_PrintRelatorio1", Diretorio).ToString)
                Case My.Settings.PrintLayout1
                    sFileActual = Component_Library.GetAppInstall & My.Settings.PrintLayout1.ToString
                    espazos_vazios = Integer.Parse("0" & Galravan_GetCfg("Layout", "EspacoVazio_PrintRelatorio1", Diretorio).ToString)
                Case My.Settings.PrintLayout4
                    sFileActual = Component_Library.GetAppInstall & My.Settings.PrintLayout4.ToString
                    espazos_vazios = Integer.Parse("0" & Galravan_GetCfg("Layout", "EspacoVazio_PrintRelatorio4", Diretorio).ToString)
            End Select

            ' The loop runs from 0 to the count inclusive, so a setting of 3 yields four spaces
            ' and 0 yields one.
            For i = 0 To espazos_vazios
                espazos_branco = " " & espazos_branco
            Next
            'Cria a stream com o arquivo e a codificação
            Using objReader As New System.IO.StreamReader(sFileActual, miEncoding)
                'Ler primeira linha
                sLine = objReader.ReadLine()

                ' For PrintLayout1 the first line is dropped; other types keep it without padding.
                Select Case TypeFile 'exception for the layout1
                    Case My.Settings.PrintLayout1.ToString
                    Case Else
                        ' An empty file gives a Nothing first line, so this call throws and the
                        ' handler returns Nothing.
                        LibraryAL.Add(sLine.ToString)
                End Select
                'Enquanto a linha for diferente de nada
                Do While Not sLine Is Nothing
                    sLine = objReader.ReadLine()
                    If Not sLine Is Nothing Then
                        ' Lines matching TextoBody, ignoring case, are left out.
                        If sLine.ToLower <> My.Settings.TextoBody.ToLower Then
                            LibraryAL.Add(espazos_branco & sLine.ToString)
                        End If
                    End If
                    ParseNum = ParseNum + 1

                Loop
            End Using
            ' An unmatched TypeFile leaves the path as the empty string, so opening the reader
            ' fails and the handler returns Nothing instead.
            ReadTxtPrint = LibraryAL

        Catch ex As System.Exception
            MsgBox("Erro de leitura de arquivo - Impressão - " & ex.Message, vbInformation, "Erro")
            Return Nothing
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Loads the Layout4 text lines, makes sure the PadraoTabela setting exists, then builds the
    ''' report table from those lines.
    ''' </summary>
    <CommandMethod("PrintLayout4")>
    <Obsolete>
    Public Sub PrintLayout4()

        Dim LabelOptions As New ArrayList
        Dim ReadTextArray As Object
        Dim PadraoTabela As String

        ReadTextArray = ReadTxtPrint(My.Settings.PrintLayout4.ToString)

        PadraoTabela = Galravan_GetCfg("Layout", "PadraoTabela", Diretorio)
        ' An empty PadraoTabela is stored as "0" so later reads find a value.
        If PadraoTabela = "" Then
            PadraoTabela = "0"
            Galravan_SetCfg("Layout", "PadraoTabela", PadraoTabela, Diretorio)
        End If

        ' ReadTextArray can be Nothing when reading failed, and is passed on as it is.
        CreateTableReport_Layout4(ReadTextArray)

    End Sub

End Class
