' Builds AutoCAD table entities from lists of text lines, adds them to model space at a point the
' user picks, then scales each table by the product of the USERR2 and USERR3 system variables. The
' scaling runs through a LISP scale command queued on the active document. Layout4 splits
' pipe-delimited rows into cells, formats numeric cells to two decimals and styles the first two
' rows apart from the rest. Layout1 puts each line in a single-column table sized from the longest
' line. AdjustColumnWidths widens an existing table's columns to fit measured text, and the module
' adds a DataTable factory keyed by a type name plus user32 declarations.
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.SymbolTable
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.EditorInput
Imports Application = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Document = Autodesk.AutoCAD.ApplicationServices.Document
Imports DBObject = Autodesk.AutoCAD.DatabaseServices.DBObject
Imports PromptResult = Autodesk.AutoCAD.EditorInput.PromptResult

Partial Public Class LibraryTable

#Region "Criação de tabelas de texto"

    Public Enum ColorCad
        White = 1
    End Enum

    ''' <summary>
    ''' Expects ArrayInfoTexto to be late-bound, with Count and indexing: item 0 is the title and
    ''' later items are pipe-delimited rows, and item 1 decides the column count. The point is
    ''' prompted first, but its status is only checked inside the document lock, so a cancelled pick
    ''' still parses every row before the routine exits without adding anything.
    ''' </summary>
    <Obsolete()> _
    Public Shared Sub CreateTableReport_Layout4(ByVal ArrayInfoTexto)

        Dim icad As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = icad.Database
        Dim ed As Editor = icad.Editor

        Dim ptres As PromptPointResult = ed.GetPoint(vbLf & "Informe o ponto de inserção da tabela: ")
        Dim colsWidth As New ArrayList
        Dim countLine As Integer = 0
        Dim countColumn As Integer

        'Obter escala
        Dim tscale As Decimal
        ' If the USERR2 text does not parse in the current culture, TryParse leaves tscale at 0,
        ' which the next check turns into 1.
        Decimal.TryParse(Application.GetSystemVariable("USERR2").ToString, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture, tscale)

        'Caso não existirmos valor de escala inicial será 1
        'Inserindo escala de 1:1 para inserção (Escala inicial)
        If tscale = 0 Then
            tscale = 1
        End If

        'Validando o maior tamanho de coluna para cada coluna existente
        If ArrayInfoTexto.Count >= 2 Then
            ' Column slots come from row 1 alone, so "A|B|C" gives three zero widths. With fewer
            ' than two items colsWidth stays empty. Every row must have no more segments than row
            ' 1, since colsWidth has exactly that many slots.
            Dim cols() As String = ArrayInfoTexto(1).ToString.Split("|")
            For Each col As String In cols
                colsWidth.Add(0)
            Next
        End If

        'Dimensionando array com número linhas e número de colunas
        Dim ArrayLayout1(ArrayInfoTexto.Count, colsWidth.Count) As String

        ' Row 0 is the title and fills only cell (0,0). Every other row is split into cells stored
        ' at its own row index, so the title and data share one grid.
        For Each row As String In ArrayInfoTexto

            'Caso não seja titulo linhas CORPO / RODAPE
            If countLine <> 0 Then

                countColumn = 0

                For Each col As String In row.Split("|")

                    ' IsNumeric and FormatNumber follow the current culture. For example, "1234.5"
                    ' becomes "1,234.50" under en-US, with grouping, and that formatted length is
                    ' what gets measured and stored.
                    If IsNumeric(col) Then col = FormatNumber(CDbl(col), 2)

                    ' colsWidth keeps the longest formatted text length seen in each column.
                    If colsWidth(countColumn) < col.Length Then
                        colsWidth(countColumn) = col.Length
                    End If

                    ArrayLayout1(countLine, countColumn) = col

                    'Incrementa colunas
                    countColumn += 1

                Next

            Else
                'Titulo
                ArrayLayout1(0, 0) = ArrayInfoTexto(0).ToString()

            End If

            'Incrementa linhas
            countLine += 1

        Next

        ' The lock is held across table creation, the transaction and the queued scale command,
        ' because the document is modified from outside a command context.
        Using icadlock As DocumentLock = icad.LockDocument

            'Dimensionando tabela
            Dim acTable As Table = New Table()

            If ptres.Status = PromptStatus.OK Then

                ' The table takes the drawing's current table style, and each cell below takes the
                ' current text style.
                acTable.TableStyle = db.Tablestyle

                ' Rows count the title too. Columns are one fewer than the segments in row 1, and
                ' both loops below stop at Count - 2 to match, so the last segment of each row is
                ' not written into the table.
                acTable.NumRows = ArrayInfoTexto.Count
                acTable.NumColumns = colsWidth.Count - 1 'Número de colunas

                acTable.Position = ptres.Value


                ' Sets one height for all rows. Every column gets the fixed width of 11, so
                ' colsWidth supplies only the column count here.
                acTable.SetRowHeight(0.5)

                Dim intval As Double = 11

                For countColumn = 0 To colsWidth.Count - 2
                    acTable.SetColumnWidth(countColumn, intval)
                Next

                'Setando dados da tabela
                For lin = 0 To ArrayInfoTexto.Count - 1
                    For col = 0 To colsWidth.Count - 2

                        Dim txt_st As New ObjectId
                        txt_st = db.Textstyle

                        acTable.SetTextStyle(lin, col, txt_st)

                        ' Superscript one and three characters are stripped from each cell text
                        ' before it is written.
                        ArrayLayout1(lin, col) = Replace(ArrayLayout1(lin, col), "¹", "")
                        ArrayLayout1(lin, col) = Replace(ArrayLayout1(lin, col), "³", "")

                        ' Rows 0 and 1 (title and first data row) get height 1.0 and centred text.
                        ' Later rows get 0.8 and bottom-right alignment. In the title row, cells
                        ' other than (0,0) hold no text.
                        If lin = 0 Or lin = 1 Then
                            acTable.SetTextHeight(lin, col, 1.0)
                            acTable.SetTextString(lin, col, ArrayLayout1(lin, col))
                            acTable.SetAlignment(lin, col, CellAlignment.MiddleCenter)
                        Else
                            acTable.SetTextHeight(lin, col, 0.8)
                            acTable.SetTextString(lin, col, ArrayLayout1(lin, col))
                            acTable.SetAlignment(lin, col, CellAlignment.BottomRight)
                        End If


                    Next
                Next


                'Gerando tabela com o estilo aplicado
                acTable.GenerateLayout()

                'Adicionando texto
                Using acTrans As Transaction = icad.TransactionManager.StartTransaction()

                    ' The table is appended to model space and registered with the transaction.
                    ' The commit makes it part of the drawing, which gives it the handle that the
                    ' scale command below needs.
                    Dim acBlkTbl As BlockTable
                    acBlkTbl = acTrans.GetObject(icad.Database.BlockTableId, OpenMode.ForRead)

                    Dim acBlkTblRec As BlockTableRecord
                    acBlkTblRec = acTrans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                    acBlkTblRec.AppendEntity(acTable)
                    acTrans.AddNewlyCreatedDBObject(acTable, True)

                    acTrans.Commit()

                End Using
            Else
                ' On a cancelled pick the table was never added to the database, so it is disposed
                ' directly. Exit Sub still releases the document lock through Using.
                acTable.Dispose()
                Exit Sub
            End If

            'Definindo todos valores X/Y/Z : 1,0
            Dim varX As Double = 1.0
            Dim varY As Double = 1.0
            Dim varZ As Double = 1.0

            'Define o handle
            Dim handleStr As String = (acTable.Handle).ToString

            'Caso tenhamos valor nestas variaveis alteramos
            If IsNumeric(Application.GetSystemVariable("USERR2")) Then
                ' USERR2 and USERR3 feed the scale factor. For example, USERR2 = 50 and USERR3 = 2
                ' give varZ = 100. If either is 0, the product 0 is replaced by 0.1 below.
                varX = CType(Application.GetSystemVariable("USERR2"), Double)
            End If
            If IsNumeric(Application.GetSystemVariable("USERR3")) Then
                varY = CType(Application.GetSystemVariable("USERR3"), Double)
            End If

            'Multiplica as variáveis X e Y para gerar uma Z
            varZ = varX * varY

            'A variavel Z nunca será 0
            If varZ = 0 Then
                varZ = 0.1
            End If

            ' Builds (command "scale" (handent h) "" base factor). The empty string ends object
            ' selection, and the base point is group code 10, the table's insertion point, so the
            ' table scales about where it was placed. The comma is swapped for a period because
            ' LISP reads reals with period decimals, for example "2,5" becomes "2.5".
            Dim acString As String = "(command ""scale"" (handent """ & handleStr & """) """" " & "(cdr(assoc 10(entget(handent """ & handleStr & """)))) " & varZ.ToString.Replace(",", ".") & ")"

            ' SendStringToExecute only queues the string, so the scale runs after this routine
            ' returns. Here the echo argument is True, while Layout1 passes False.
            icad.SendStringToExecute(acString & vbCr, True, False, True)


        End Using

    End Sub

    ''' <summary>
    ''' Instance method that grows column widths to fit text. ReturnFunction is never assigned, so
    ''' the result is Nothing.
    ''' </summary>
    Public Function AdjustColumnWidths(ByVal acTable As Table)
        Dim ReturnFunction

        Dim thisTextWidth As Double
        Dim thisMText As MText
        Dim dblLeft0Margin(2) As Double
        dblLeft0Margin(0) = 0
        dblLeft0Margin(1) = 0
        dblLeft0Margin(2) = 0
        ' Creates a real MText through the COM application's model space at the origin with width
        ' 0, so text does not wrap and its extents give single-line width. It is hidden and erased
        ' at the end.
        thisMText = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ModelSpace.AddMText(dblLeft0Margin, 0, "")
        thisMText.Visible = False
        Dim ColWidths() As Double
        ' ReDim with Columns.Count as the upper bound gives one slot per column plus one spare.
        ReDim ColWidths(acTable.Columns.Count)

        Dim row As Integer = 0
        Dim MinPoint, MaxPoint
        Do Until acTable.Rows.Count <= row
            Dim col As Integer = 0
            ' Row 0 is skipped, so the title never drives width. For each later row the code
            ' measures every column, applies the widths, resets row heights and regenerates.
            ' ColWidths persists across rows, so widths only grow.
            If row > 0 Then
                Do Until acTable.Columns.Count <= col
                    If ColWidths(col) = 0 Then
                        ' Each column is seeded with its current width the first time, so a column
                        ' never ends narrower than it started.
                        ColWidths(col) = acTable.ColumnWidth(col)
                    End If
                    thisMText.Contents = acTable.GetTextString(row, col, 0)
                    thisMText.Height = acTable.TextHeight(row, col)
                    MinPoint = thisMText.GeometricExtents.MinPoint
                    MaxPoint = thisMText.GeometricExtents.MaxPoint
                    ' Width is the horizontal span of the MText extents plus the margin read with
                    ' index 0, added twice. For example, a span of 10.0 with margin 0.5 gives
                    ' 11.0, which replaces a column width of 9 but not 12.
                    thisTextWidth = MaxPoint(0) - MinPoint(0) + acTable.GetMargin(row, col, 0) + acTable.GetMargin(row, col, 0)
                    If thisTextWidth > ColWidths(col) Then
                        ColWidths(col) = thisTextWidth
                    End If
                    col = col + 1
                Loop
                col = 0
                Do Until acTable.Columns.Count <= col
                    acTable.SetColumnWidth(col, ColWidths(col))
                    col = col + 1
                Loop
                ' Rows from index 2 onward are forced to height 3. Rows 0 and 1 keep their
                ' heights.
                Dim hRow As Integer = 2
                Do Until acTable.Rows.Count <= hRow
                    If acTable.RowHeight(hRow) <> 3 Then
                        acTable.SetRowHeight(hRow, 3)
                    End If
                    hRow = hRow + 1
                Loop
                ' Regenerates the table block so that the new widths and heights show.
                acTable.RecomputeTableBlock(True)
            End If
            row = row + 1
        Loop
        ' Removes the temporary measuring MText from model space.
        thisMText.Erase()
        thisMText = Nothing
        Return ReturnFunction
    End Function

    ''' <summary>
    ''' Single-column variant: each item becomes one row without splitting, and the column width is
    ''' derived from the longest item. A cancelled point pick creates nothing.
    ''' </summary>
    <Obsolete()> _
    Public Shared Sub CreateTableReport_Layout1(ByVal ArrayInfoTexto)

        Dim icad As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = icad.Database
        Dim ed As Editor = icad.Editor

        Dim ptres As PromptPointResult = ed.GetPoint(vbLf & "Informe o ponto de inserção da tabela: ")

        'countChar - Verifica maior tamanho de texto para posteriormente configurar o tamanho da coluna
        Dim countChar As Integer = 0
        Dim countLine As Integer = 0
        Dim countColumn As Integer = 0

        'Dimensionando array com número linhas e número de colunas
        Dim ArrayLayout1(ArrayInfoTexto.Count, 1) As String

        ' Each item is read as a String and stored in column 0. countChar tracks the longest item
        ' length for the width calculation.
        For Each line As String In ArrayInfoTexto

            If countChar < line.Length Then
                countChar = line.Length
            End If

            ArrayLayout1(countLine, countColumn) = line
            countLine += 1
        Next

        Dim col As Integer = 0

        If ptres.Status = PromptStatus.OK Then
            'Dimensionando tabela
            Dim acTable As Table = New Table()

            acTable.TableStyle = db.Tablestyle

            acTable.NumRows = ArrayInfoTexto.Count
            acTable.NumColumns = 1

            ' Sets one height of 3 for all rows before any text is placed.
            acTable.SetRowHeight(3)

            acTable.Position = ptres.Value

            'Setando dados da tabela
            For lin = 0 To ArrayInfoTexto.Count - 1
                acTable.SetTextHeight(lin, col, 1.0)
                acTable.SetTextString(lin, col, ArrayLayout1(lin, col))
                acTable.SetAlignment(lin, col, CellAlignment.MiddleCenter)

                ' Width is 4.4 per character of the longest line: 20 characters give "0" & 88 =
                ' "088", which parses to 88. Formatting and parsing both use the current culture,
                ' so decimals such as 57.2 round-trip. The same width is reapplied on every row.
                Dim ColumnWidth As Double = Double.Parse("0" & (countChar * 4.4))
                acTable.SetColumnWidth(col, ColumnWidth)
            Next

            'Gerando tabela com o estilo aplicado
            acTable.GenerateLayout()

            'Adicionando texto
            Using acTrans As Transaction = icad.TransactionManager.StartTransaction()

                Dim acBlkTbl As BlockTable
                acBlkTbl = acTrans.GetObject(icad.Database.BlockTableId, OpenMode.ForRead)

                Dim acBlkTblRec As BlockTableRecord
                acBlkTblRec = acTrans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                acBlkTblRec.AppendEntity(acTable)
                acTrans.AddNewlyCreatedDBObject(acTable, True)

                acTrans.Commit()

            End Using

            'Criando variavel X, Y, Z
            Dim varX As Double = 1
            Dim varY As Double = 1
            Dim varZ As Double = 1

            Dim handleStr As String = (acTable.Handle).ToString

            'Obter Varíaveis
            If IsNumeric(Application.GetSystemVariable("USERR2")) Then
                varX = CType(Application.GetSystemVariable("USERR2"), Double)
            End If
            If IsNumeric(Application.GetSystemVariable("USERR3")) Then
                varY = CType(Application.GetSystemVariable("USERR3"), Double)
            End If

            'Multiplica as variáveis X e Y para gerar uma Z
            varZ = varX * varY

            'A variavel Z nunca será 0
            If varZ = 0 Then
                ' The floor here is 0.05, while Layout4 uses 0.1.
                varZ = 0.05
            End If

            Dim acString As String = "(command ""scale"" (handent """ & handleStr & """) """" " & "(cdr(assoc 10(entget(handent """ & handleStr & """)))) " & varZ.ToString.Replace(",", ".") & ")"

            'Atualizado comando de SCALE
            icad.SendStringToExecute(acString & vbCr, True, False, False)

            ' REGEN is queued after the scale command and runs in order after it, with echo off.
            acString = "Regen" & vbCr

            icad.SendStringToExecute(acString & vbCr, True, False, False)
        End If

    End Sub

#End Region

End Class

Module ModLibraryTable

    ''' <summary>
    ''' Declare binds these user32 exports at first call. GetSystemMenu and ModifyMenu are Public so
    ''' other project code can reach them.
    ''' </summary>
    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long
    Public Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Public Declare Function ModifyMenu Lib "user32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As VariantType) As Integer

    ''' <summary>
    ''' Only "dtaeleobjc" adds columns. Any other name returns an empty DataTable with no columns.
    ''' Any exception shows a message box and returns Nothing.
    ''' </summary>
    Public Function CreateDataTable(ByVal TypeTable As String) As DataTable

        Dim dtb As DataTable = Nothing
        Dim drwRow As DataRow = Nothing

        dtb = New DataTable

        Try
            Select Case TypeTable
                Case "dtaeleobjc"
                    ' ObjectId is Int16, so stored values must fit between -32768 and 32767.
                    Dim column1 As DataColumn = New DataColumn("ObjectId", System.Type.GetType("System.Int16"))
                    Dim column2 As DataColumn = New DataColumn("NameBlock", System.Type.GetType("System.String"))
                    Dim column3 As DataColumn = New DataColumn("Handle", System.Type.GetType("System.String"))

                    ' FIELD1 has no matching TYPE1, while TYPE2 through TYPE20 each pair with a
                    ' FIELD column, giving 42 columns in all.
                    Dim columnDType1 As DataColumn = New DataColumn("FIELD1", System.Type.GetType("System.String"))
                    Dim columnDType2 As DataColumn = New DataColumn("TYPE2", System.Type.GetType("System.String"))
                    Dim columnDField2 As DataColumn = New DataColumn("FIELD2", System.Type.GetType("System.String"))
                    Dim columnDType3 As DataColumn = New DataColumn("TYPE3", System.Type.GetType("System.String"))
                    Dim columnDField3 As DataColumn = New DataColumn("FIELD3", System.Type.GetType("System.String"))
                    Dim columnDType4 As DataColumn = New DataColumn("TYPE4", System.Type.GetType("System.String"))
                    Dim columnDField4 As DataColumn = New DataColumn("FIELD4", System.Type.GetType("System.String"))
                    Dim columnDType5 As DataColumn = New DataColumn("TYPE5", System.Type.GetType("System.String"))
                    Dim columnDField5 As DataColumn = New DataColumn("FIELD5", System.Type.GetType("System.String"))
                    Dim columnDType6 As DataColumn = New DataColumn("TYPE6", System.Type.GetType("System.String"))
                    Dim columnDField6 As DataColumn = New DataColumn("FIELD6", System.Type.GetType("System.String"))
                    Dim columnDType7 As DataColumn = New DataColumn("TYPE7", System.Type.GetType("System.String"))
                    Dim columnDField7 As DataColumn = New DataColumn("FIELD7", System.Type.GetType("System.String"))
                    Dim columnDType8 As DataColumn = New DataColumn("TYPE8", System.Type.GetType("System.String"))
                    Dim columnDField8 As DataColumn = New DataColumn("FIELD8", System.Type.GetType("System.String"))
                    Dim columnDType9 As DataColumn = New DataColumn("TYPE9", System.Type.GetType("System.String"))
                    Dim columnDField9 As DataColumn = New DataColumn("FIELD9", System.Type.GetType("System.String"))
                    Dim columnDType10 As DataColumn = New DataColumn("TYPE10", System.Type.GetType("System.String"))
                    Dim columnDField10 As DataColumn = New DataColumn("FIELD10", System.Type.GetType("System.String"))
                    Dim columnDType11 As DataColumn = New DataColumn("TYPE11", System.Type.GetType("System.String"))
                    Dim columnDField11 As DataColumn = New DataColumn("FIELD11", System.Type.GetType("System.String"))
                    Dim columnDType12 As DataColumn = New DataColumn("TYPE12", System.Type.GetType("System.String"))
                    Dim columnDField12 As DataColumn = New DataColumn("FIELD12", System.Type.GetType("System.String"))
                    Dim columnDType13 As DataColumn = New DataColumn("TYPE13", System.Type.GetType("System.String"))
                    Dim columnDField13 As DataColumn = New DataColumn("FIELD13", System.Type.GetType("System.String"))
                    Dim columnDType14 As DataColumn = New DataColumn("TYPE14", System.Type.GetType("System.String"))
                    Dim columnDField14 As DataColumn = New DataColumn("FIELD14", System.Type.GetType("System.String"))
                    Dim columnDType15 As DataColumn = New DataColumn("TYPE15", System.Type.GetType("System.String"))
                    Dim columnDField15 As DataColumn = New DataColumn("FIELD15", System.Type.GetType("System.String"))
                    Dim columnDType16 As DataColumn = New DataColumn("TYPE16", System.Type.GetType("System.String"))
                    Dim columnDField16 As DataColumn = New DataColumn("FIELD16", System.Type.GetType("System.String"))
                    Dim columnDType17 As DataColumn = New DataColumn("TYPE17", System.Type.GetType("System.String"))
                    Dim columnDField17 As DataColumn = New DataColumn("FIELD17", System.Type.GetType("System.String"))
                    Dim columnDType18 As DataColumn = New DataColumn("TYPE18", System.Type.GetType("System.String"))
                    Dim columnDField18 As DataColumn = New DataColumn("FIELD18", System.Type.GetType("System.String"))
                    Dim columnDType19 As DataColumn = New DataColumn("TYPE19", System.Type.GetType("System.String"))
                    Dim columnDField19 As DataColumn = New DataColumn("FIELD19", System.Type.GetType("System.String"))
                    Dim columnDType20 As DataColumn = New DataColumn("TYPE20", System.Type.GetType("System.String"))
                    Dim columnDField20 As DataColumn = New DataColumn("FIELD20", System.Type.GetType("System.String"))

                    ' The order of Add fixes ordinal positions: ObjectId, NameBlock, Handle,
                    ' FIELD1, then TYPE2, FIELD2 and so on up to FIELD20. Code reading columns by
                    ' index depends on this order.
                    dtb.Columns.Add(column1)
                    dtb.Columns.Add(column2)
                    dtb.Columns.Add(column3)

                    dtb.Columns.Add(columnDType1)
                    dtb.Columns.Add(columnDType2)
                    dtb.Columns.Add(columnDField2)
                    dtb.Columns.Add(columnDType3)
                    dtb.Columns.Add(columnDField3)
                    dtb.Columns.Add(columnDType4)
                    dtb.Columns.Add(columnDField4)
                    dtb.Columns.Add(columnDType5)
                    dtb.Columns.Add(columnDField5)
                    dtb.Columns.Add(columnDType6)
                    dtb.Columns.Add(columnDField6)
                    dtb.Columns.Add(columnDType7)
                    dtb.Columns.Add(columnDField7)
                    dtb.Columns.Add(columnDType8)
                    dtb.Columns.Add(columnDField8)
                    dtb.Columns.Add(columnDType9)
                    dtb.Columns.Add(columnDField9)
                    dtb.Columns.Add(columnDType10)
                    dtb.Columns.Add(columnDField10)
                    dtb.Columns.Add(columnDType11)
                    dtb.Columns.Add(columnDField11)
                    dtb.Columns.Add(columnDType12)
                    dtb.Columns.Add(columnDField12)
                    dtb.Columns.Add(columnDType13)
                    dtb.Columns.Add(columnDField13)
                    dtb.Columns.Add(columnDType14)
                    dtb.Columns.Add(columnDField14)
                    dtb.Columns.Add(columnDType15)
                    dtb.Columns.Add(columnDField15)
                    dtb.Columns.Add(columnDType16)
                    dtb.Columns.Add(columnDField16)
                    dtb.Columns.Add(columnDType17)
                    dtb.Columns.Add(columnDField17)
                    dtb.Columns.Add(columnDType18)
                    dtb.Columns.Add(columnDField18)
                    dtb.Columns.Add(columnDType19)
                    dtb.Columns.Add(columnDField19)
                    dtb.Columns.Add(columnDType20)
                    dtb.Columns.Add(columnDField20)

            End Select

            ' The result is assigned inside Try, so a failure while building columns never returns
            ' a half-built table.
            CreateDataTable = dtb
        Catch ex As System.Exception
            MsgBox("Error in datatable info creating - " & ex.Message, vbInformation, "CDat-ModLib-Table")
            CreateDataTable = Nothing
        End Try

    End Function

End Module
