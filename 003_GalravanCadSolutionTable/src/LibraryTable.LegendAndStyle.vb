' Builds AutoCAD table entities in model space at a point the user picks. One routine draws a
' six-row, two-column comparison legend: it finds or creates a named table style, fills each row
' from text members of the class and colors each row with the color passed in for that status. The
' other, callable from AutoLISP, draws a fixed five-by-three table in the drawing's current table
' style, then passes the new table's ObjectId to ChangeTableColumnsWidths after the commit. Both
' follow the same order: prompt for a point, open a transaction, build and lay out the table,
' append it to model space, register it, commit.
Imports Galravan.CadSolution
Imports Galravan.CadSolution.Basic
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry

Partial Public Class LibraryTable

    ''' <summary>
    ''' Draws the legend only if the user picks a point, but returns True whether the point was
    ''' picked or the prompt was cancelled, so the result does not tell the caller whether a table
    ''' was created.
    ''' </summary>
    Public Function CreateTable_LegendCompare(ByVal PromptInsert As String, ByVal ColorAdicionado As Color, ByVal ColorExcluido As Color, ByVal ColorInalterado As Color, ByVal ColorAlterado_Original As Color, ByVal ColorAlterado_Comparar As Color)

        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        ' Cell content is later scaled by the drawing's current entity linetype scale, so the same
        ' legend comes out larger in a drawing with a larger CELTSCALE.
        Dim TableScale As Double = db.Celtscale
        ' The lock is held for the whole prompt-and-write sequence, which lets the method modify
        ' the database when called outside a command context, such as from a modeless dialog.
        Dim objLock As DocumentLock = doc.LockDocument


        Using objLock

            Dim objEd As Editor = doc.Editor
            Dim prPoint As PromptPointResult
            prPoint = objEd.GetPoint(vbLf & PromptInsert)


            If prPoint.Status = PromptStatus.OK Then

                Using Trans As Transaction = doc.TransactionManager.StartTransaction
                    Dim AcTable As Autodesk.AutoCAD.DatabaseServices.Table

                    ' A blank StyleName is replaced by the default legend style name, and the new
                    ' value stays on the class member for later calls.
                    If StyleName.ToString.Trim = "" Then StyleName = "Legenda - Comparação de objetos"

                    Dim TableStyleId As ObjectId = ObjectId.Null
                    Dim TableStyleDict As DBDictionary = Trans.GetObject(db.TableStyleDictionaryId, OpenMode.ForRead)
                    ' An existing style with this name is reused unchanged, so ForeColorHeader,
                    ' ForeColorTitle and ForeColorCell only take effect the first time the style
                    ' is created in a drawing.
                    If TableStyleDict.Contains(StyleName) Then
                        TableStyleId = TableStyleDict.GetAt(StyleName)
                    Else
                        ' *************************************************
                        ' Criando estilo da tabela.
                        ' *************************************************
                        Dim newTableStyle As TableStyle = New TableStyle()
                        ' Each ForeColor member is read as an ACI index and applied to one row
                        ' type: header, title or data.
                        newTableStyle.SetColor(Color.FromColorIndex(ColorMethod.ByAci, Color.FromColorIndex(ColorMethod.ByAci, CType(ForeColorHeader, Short)).ColorIndex), RowType.HeaderRow) 'COR HEADER
                        newTableStyle.SetColor(Color.FromColorIndex(ColorMethod.ByAci, CType(ForeColorTitle, Short)), RowType.TitleRow)
                        newTableStyle.SetColor(Color.FromColorIndex(ColorMethod.ByAci, CType(ForeColorCell, Short)), RowType.DataRow)

                        ' The dictionary was opened for read, so it must be upgraded before SetAt
                        ' can add the style; it is downgraded again once the style is registered
                        ' with the transaction.
                        TableStyleDict.UpgradeOpen()
                        TableStyleId = TableStyleDict.SetAt(StyleName, newTableStyle)
                        Trans.AddNewlyCreatedDBObject(newTableStyle, True)
                        TableStyleDict.DowngradeOpen()
                    End If

                    ' Open the Block table for read.
                    Dim acBlkTbl As BlockTable = Trans.GetObject(doc.Database.BlockTableId, OpenMode.ForRead)

                    ' Create table for legend object.
                    AcTable = New Autodesk.AutoCAD.DatabaseServices.Table()
                    ' Both branches above assign an id, so the current database style is used only
                    ' if that id comes back null.
                    If TableStyleId = ObjectId.Null Then
                        AcTable.TableStyle = db.Tablestyle
                    Else
                        AcTable.TableStyle = TableStyleId
                    End If

                    ' Six rows match the six entries filled in CellValue and the 0 To 5 scaling
                    ' loop below; all three must change together.
                    AcTable.NumRows = 6
                    AcTable.NumColumns = 2
                    ' These overloads apply one height to every row and one width to every column.
                    AcTable.SetRowHeight(2.0)
                    AcTable.SetColumnWidth(30.0)
                    AcTable.Position = prPoint.Value
                    Dim RowIndex As Integer
                    Dim ColumnIndex As Integer
                    Dim RowIndex2 As Integer

                    ' Fill the table.
                    Dim CellValue(5, 2) As String


                    ' Row 0 holds the title, and rows 1 to 5 each pair a label in column 0 with a
                    ' note in column 1.
                    CellValue(0, 0) = TextoTitle
                    CellValue(0, 1) = ObsTitle

                    CellValue(1, 0) = TextoAdicionado
                    CellValue(1, 1) = ObsAdicionado

                    CellValue(2, 0) = TextoExcluido
                    CellValue(2, 1) = ObsExcluido

                    CellValue(3, 0) = TextoInalterado
                    CellValue(3, 1) = ObsInalterado

                    CellValue(4, 0) = TextoAlteradoOr
                    CellValue(4, 1) = ObsAlteradoOr

                    CellValue(5, 0) = TextoAlteradoComp
                    CellValue(5, 1) = ObsAlteradoComp

                    ' *************************************************
                    ' Changing table header or title
                    ' *************************************************
                    RowIndex = 0 ' Definir a linha 0 da tabela
                    ' Row 0 uses the title colors from the class members, while rows 1 to 5 take
                    ' the five color parameters in order: ColorAdicionado, ColorExcluido,
                    ' ColorInalterado, ColorAlterado_Original, ColorAlterado_Comparar.
                    With AcTable


                        ' Only column 0 of the title row receives text and colors; column 1 of
                        ' that row is left as the style made it.
                        .SetTextHeight(0, 0, 1.0)
                        .SetTextString(0, 0, CellValue(0, 0))
                        .SetAlignment(0, 0, CellAlignment.MiddleLeft)
                        .SetBackgroundColor(0, 0, Color.FromColorIndex(ColorMethod.ByAci, CType(ColorTitle, Short)))
                        ' The third argument selects content index 0, the text, of the cell.
                        .SetContentColor(0, 0, 0, Color.FromColorIndex(ColorMethod.ByAci, CType(ForeColorTitle, Short))) 'COR TITLE DA TABELA

                        'Primeira linha com borda do Título
                        RowIndex = RowIndex + 1

                        .SetTextHeight(RowIndex, 0, 1.0)
                        .SetTextString(RowIndex, 0, CellValue(RowIndex, 0))
                        .SetAlignment(RowIndex, 0, CellAlignment.TopLeft)
                        ' Both cells in a row get the same color, so a row reads as one status in
                        ' the legend.
                        .SetContentColor(RowIndex, 0, 0, ColorAdicionado)

                        .SetTextHeight(RowIndex, 1, 1.0)
                        .SetTextString(RowIndex, 1, CellValue(RowIndex, 1))
                        .SetAlignment(RowIndex, 1, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 1, 0, ColorAdicionado)


                        RowIndex = RowIndex + 1

                        .SetTextHeight(RowIndex, 0, 1.0)
                        .SetTextString(RowIndex, 0, CellValue(RowIndex, 0))
                        .SetAlignment(RowIndex, 0, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 0, 0, ColorExcluido)

                        .SetTextHeight(RowIndex, 1, 1.0)
                        .SetTextString(RowIndex, 1, CellValue(RowIndex, 1))
                        .SetAlignment(RowIndex, 1, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 1, 0, ColorExcluido)


                        RowIndex = RowIndex + 1

                        .SetTextHeight(RowIndex, 0, 1.0)
                        .SetTextString(RowIndex, 0, CellValue(RowIndex, 0))
                        .SetAlignment(RowIndex, 0, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 0, 0, ColorInalterado)

                        .SetTextHeight(RowIndex, 1, 1.0)
                        .SetTextString(RowIndex, 1, CellValue(RowIndex, 1))
                        .SetAlignment(RowIndex, 1, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 1, 0, ColorInalterado)


                        RowIndex = RowIndex + 1

                        .SetTextHeight(RowIndex, 0, 1.0)
                        .SetTextString(RowIndex, 0, CellValue(RowIndex, 0))
                        .SetAlignment(RowIndex, 0, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 0, 0, ColorAlterado_Original) 'ALTERADO_ORIGINAL

                        .SetTextHeight(RowIndex, 1, 1.0)
                        .SetTextString(RowIndex, 1, CellValue(RowIndex, 1))
                        .SetAlignment(RowIndex, 1, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 1, 0, ColorAlterado_Original) 'ALTERADO_ORIGINAL


                        RowIndex = RowIndex + 1

                        .SetTextHeight(RowIndex, 0, 1.0)
                        .SetTextString(RowIndex, 0, CellValue(RowIndex, 0))
                        .SetAlignment(RowIndex, 0, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 0, 0, ColorAlterado_Comparar) 'ALTERADO_COMPARAR

                        .SetTextHeight(RowIndex, 1, 1.0)
                        .SetTextString(RowIndex, 1, CellValue(RowIndex, 1))
                        .SetAlignment(RowIndex, 1, CellAlignment.TopLeft)
                        .SetContentColor(RowIndex, 1, 0, ColorAlterado_Comparar) 'ALTERADO_COMPARAR

                    End With

                    ' Covers every cell of the 6-by-2 table, including the empty title-row column,
                    ' and applies TableScale to content 0 of each cell.
                    For RowIndex2 = 0 To 5
                        For ColumnIndex = 0 To 1
                            AcTable.SetAutoScale(RowIndex2, ColumnIndex, True)
                            AcTable.SetScale(RowIndex2, ColumnIndex, 0, TableScale)
                        Next
                    Next


                    ' Layout is generated after all text, heights and scales are set, so the row
                    ' and column sizes reflect the final content before the table goes into model
                    ' space.
                    AcTable.GenerateLayout()

                    ' Add the new object to Model space and the transaction.
                    Dim blkTblRec As BlockTableRecord = Trans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
                    ' The table must be appended to model space before AddNewlyCreatedDBObject,
                    ' and both must happen before Commit; otherwise the transaction does not take
                    ' ownership of the new entity.
                    blkTblRec.AppendEntity(AcTable)

                    Trans.AddNewlyCreatedDBObject(AcTable, True)
                    Trans.Commit()
                End Using
            End If
        End Using

        Return True
    End Function
    ''' <summary>
    ''' Registers this method as the AutoLISP function InsertTable, run from the command line as
    ''' (InsertTable).
    ''' </summary>
    <LispFunction("InsertTable")>
    Public Function CreateTableWithStyle(ByVal Rbf As ResultBuffer) As ResultBuffer


        ' Get the current drawing and database.
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database

        ' *************************************************
        ' Getting the insertion point of the table.
        ' *************************************************
        Dim objEd As Editor = doc.Editor
        ' Holds the committed table's id so it can be passed on once the transaction has written
        ' the table.
        Dim tableObjectId As ObjectId = Nothing

        Dim prPrpt As String = "Inserção de tabela : "
        Dim prPtVal As Point3d
        Dim sclFctr As Integer = 5 ' Scale factor for inserting the table
        Dim tblRwCol As Integer = 2 ' Table row and columns count. 
        Dim prPoint As PromptPointResult
        prPoint = objEd.GetPoint(vbLf & prPrpt)

        If prPoint.Status = PromptStatus.OK Then

            ' *************************************************
            ' Creating a new table.
            ' *************************************************
            Using Trans As Transaction = doc.TransactionManager.StartTransaction

                Dim TableStyleId As ObjectId = ObjectId.Null


                ' Open the Block table for read.
                Dim acBlkTbl As BlockTable = Trans.GetObject(doc.Database.BlockTableId, OpenMode.ForRead)


                ' Create a table.
                Dim tblTbl As Autodesk.AutoCAD.DatabaseServices.Table = New Autodesk.AutoCAD.DatabaseServices.Table()
                ' Nothing assigns TableStyleId before this test, so the table always takes the
                ' database's current table style.
                If TableStyleId = ObjectId.Null Then
                    tblTbl.TableStyle = db.Tablestyle
                Else
                    tblTbl.TableStyle = TableStyleId
                End If

                ' Set row and column number. The number of rows and columns cannot be negative
                ' or can't be less than two.
                tblTbl.NumRows = 5
                ' Five rows and three columns match the 0 To 4 and 0 To 2 fill loops below.
                tblTbl.NumColumns = 3

                ' Set the row and column width. The minimum column width
                ' and row heights are limited by the text height and borders.
                tblTbl.SetRowHeight(0.15)
                ' With row height equal to the 0.15 text height set in the loop, the rows are as
                ' short as that text allows.
                tblTbl.SetColumnWidth(1.0)

                tblTbl.Position = prPoint.Value

                Dim rwIndx As Integer
                Dim clmIndx As Integer

                ' Fill the table.
                Dim cellValue(4, 3) As String

                ' Row 0 holds the column headings, and rows 1 to 4 hold one part each.
                cellValue(0, 0) = "Part No."
                cellValue(0, 1) = "Name "
                cellValue(0, 2) = "Material "

                cellValue(1, 0) = "1876-1"
                cellValue(1, 1) = "Flange"
                cellValue(1, 2) = "Perspex"


                cellValue(2, 0) = "0985-4"
                cellValue(2, 1) = "Bolt"
                cellValue(2, 2) = "Steel"

                cellValue(3, 0) = "3476-K"
                cellValue(3, 1) = "Tile"
                cellValue(3, 2) = "Ceramic"

                cellValue(4, 0) = "8734-3"
                cellValue(4, 1) = "Dale"
                cellValue(4, 2) = "Mostly water"




                ' Each cell gets the same text height and top-left alignment; column 3 of
                ' cellValue is never read, because only columns 0 to 2 exist in the table.
                For rwIndx = 0 To 4
                    For clmIndx = 0 To 2
                        tblTbl.SetTextHeight(rwIndx, clmIndx, 0.15)
                        tblTbl.SetTextString(rwIndx, clmIndx, cellValue(rwIndx, clmIndx))
                        tblTbl.SetAlignment(rwIndx, clmIndx, CellAlignment.TopLeft)
                    Next
                Next

                ' Layout is generated after the text is set, so row heights can grow to fit the
                ' content before the table is appended.
                tblTbl.GenerateLayout()

                Dim blkTblRec As BlockTableRecord = Trans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
                blkTblRec.AppendEntity(tblTbl)

                Trans.AddNewlyCreatedDBObject(tblTbl, True)

                ' The table has its ObjectId once it is appended to model space, and the id stays
                ' valid after the commit.
                tableObjectId = tblTbl.ObjectId
                Trans.Commit()
                ' Called after Commit, so ChangeTableColumnsWidths works on the table as it now
                ' exists in the drawing, given only its id and the document.
                ChangeTableColumnsWidths(tableObjectId, doc)
            End Using
        End If

    End Function


End Class
