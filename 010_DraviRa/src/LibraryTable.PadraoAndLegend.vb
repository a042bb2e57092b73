' Builds AutoCAD table entities in model space and sizes their columns from how many characters
' their cells hold. Each routine opens its own transaction, adds or edits the table, and commits.
' Reads always come before writes. Cell text, colours and layout come from the arguments, from
' fields of the class, or from fixed sample values. One routine ends by queuing a LISP scale
' command, which runs only after it returns. Another passes the id of its committed table to a
' width-fitting routine.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports System.Data
Imports DraviRa.START
Imports Autodesk.AutoCAD.Colors
Imports System.Collections.Generic
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Document = Autodesk.AutoCAD.ApplicationServices.Document

Partial Public Class LibraryTable

    ''' <summary>
    ''' Fits column 1 to its longest text and sets the table width to column 0's width plus that
    ''' value. Row 0 and column 0 are never measured.
    ''' </summary>
    Public Shared Sub ChangeTableColumnsWidthsLegenda(ObjIdTable As ObjectId, Doc As Document)
        ' Any failure is caught and shown in an alert with its stack trace, and nothing is
        ' committed. Failures include a missing row 1 or column 1, or an id that is not a table,
        ' which leaves Table as Nothing.
        Try

            Dim TableId As ObjectId = ObjIdTable

            Using tr As Transaction = Doc.TransactionManager.StartTransaction()
                Dim Table As Table = TryCast(tr.GetObject(TableId, OpenMode.ForRead), Table)

                Dim ColunasArrayList As New List(Of List(Of Double))

                ' The text height of cell (1,1) times 1.25 is taken as the width of one character.
                ' For example, height 2.5 gives 3.125 per character.
                Dim trd As Double = Table.Cells(1, 1).TextHeight.Value
                Dim itrd As Double = 1.25
                Dim itrd_Value As Double = trd * itrd

                ' Loops start at 1, so the title row and column 0 are never measured. A cell whose
                ' Value is Nothing counts as 0 characters.
                For row As Integer = 1 To Table.Rows.Count - 1
                    Dim ColunasList As New List(Of Double)
                    For col As Integer = 1 To Table.Columns.Count - 1
                        ColunasList.Add(If(Table.Cells(row, col).Value Is Nothing, 0, Table.Cells(row, col).TextString.Length))
                    Next
                    ColunasArrayList.Add(ColunasList)
                Next

                Dim list_ColunaArea As New List(Of Double)
                Dim list_ColunaArea_Total_Coluna_1 As New List(Of Double)
                ' Only entry 0 of each row list is used, and that entry is table column 1.
                ' Example: lengths 4, 12 and 7 at 3.125 each give 12.5, 37.5 and 21.875, and the
                ' maximum, 37.5, is kept.
                For i As Integer = 0 To ColunasArrayList.Count - 1
                    Dim list_ColunaArea_Celula As List(Of Double) = ColunasArrayList(i)
                    Dim Largura_Columa_ As Double = list_ColunaArea_Celula(0) * itrd_Value
                    list_ColunaArea_Total_Coluna_1.Add(Largura_Columa_)
                Next
                ' With no data rows this list stays empty, and indexing it two lines below throws
                ' into the Catch.
                If list_ColunaArea_Total_Coluna_1.Count > 0 Then
                    list_ColunaArea.Add(list_ColunaArea_Total_Coluna_1.Max)
                End If

                ' The table was opened for read while measuring, so it is upgraded before any
                ' width is written.
                Table.UpgradeOpen()

                Table.Columns.Item(1).Width = list_ColunaArea(0)
                ' The total is column 0's current width plus the new column-1 width, e.g. 20 +
                ' 37.5 = 57.5.
                Table.Width = Table.Columns.Item(0).Width + list_ColunaArea.Sum

                tr.Commit()
            End Using

        Catch ex As Exception
            Application.ShowAlertDialog(vblf & ex.Message & vblf & ex.StackTrace)
        Finally

        End Try
    End Sub



    ''' <summary>
    ''' ArrayLayoutTabela is read at index 2 (row height), 3 (column width), 4 (title flag, where
    ''' "N" means no title) and 6 (alignment of the title cell). ArrayInfoTexto must be an ArrayList
    ''' of strings with fields separated by '|'. Element 1 sets the column count, and the last
    ''' element is never written into the table.
    ''' </summary>
    Public Sub FormatarTabela_Padrao(ArrayLayoutTabela As ArrayList, ArrayInfoTexto As Object)

        Dim db As Database = HostApplicationServices.WorkingDatabase

        Dim tm As TransactionManager = db.TransactionManager

        Dim NumeroColunas As Byte
        Dim NumeroLinhas As Double = 0
        Dim Numero_Linhas_Inserir As Double = 0

        Dim Numero_Colunas_Inserir As Double = 0

        ' The transaction is disposed in Finally, so an exception before Commit aborts it and the
        ' drawing is left unchanged.
        Dim myT As Transaction = tm.StartTransaction()
        Try

            ' Open Block table for read
            Dim blkTbl As BlockTable

            blkTbl = myT.GetObject(db.BlockTableId, OpenMode.ForRead)

            ' Open Model space block for write
            Dim model As BlockTableRecord
            Dim modelId As ObjectId
            modelId = blkTbl(BlockTableRecord.ModelSpace)

            model = myT.GetObject(modelId, OpenMode.ForWrite)

            Dim table As New Table
            table.TableStyle = db.Tablestyle

            ' LinhaFinal is the index of the last list element. Row LinhaFinal is addressed below
            ' but is deleted before the layout is generated.
            Dim LinhaFinal As Integer = CType(ArrayInfoTexto, ArrayList).Count - 1

            ' Only element 1 decides the column count, and a trailing '|' adds an empty last field
            ' that is dropped. Example: "A|B|C|" gives 4 fields, so FinalColuna_Inserir is 2,
            ' which means three columns. NumeroColunas is a Byte, so more than 255 fields overflow
            ' it.
            NumeroColunas = ArrayInfoTexto(1).ToString.Split("|").Count

            Dim FinalColuna_Inserir As Integer = NumeroColunas - 1
            If ArrayInfoTexto(1).ToString.Split("|")(NumeroColunas - 1).ToString = "" Then
                FinalColuna_Inserir = FinalColuna_Inserir - 1
            End If


            ' Index 2 becomes the row height and index 3 the column width, as the inserts and
            ' setters below use them.
            Dim LarguraPad As Double = ArrayLayoutTabela(2)
            Dim AlturaPad As Double = ArrayLayoutTabela(3)
            Dim Orientacao As String = ArrayLayoutTabela(5)
            Dim Alinhamento As Byte = ArrayLayoutTabela(6)

            table.InsertRows(NumeroLinhas, LarguraPad, LinhaFinal)
            table.InsertColumns(Numero_Linhas_Inserir, AlturaPad, FinalColuna_Inserir)

            Dim NumeroLinhas_Inserir As Integer
            Dim NumeroColunas_Inserir As Integer

            table.SetRowHeight(LarguraPad)
            table.SetColumnWidth(AlturaPad)

            Dim borderA As CellBorder
            Dim corA As Color = Color.FromColorIndex(ColorMethod.ByAci, 7)
            borderA = table.Cells.Borders.Left
            borderA.Color = corA
            borderA = table.Cells.Borders.Right
            borderA.Color = corA
            borderA = table.Cells.Borders.Top
            borderA.Color = corA
            borderA = table.Cells.Borders.Bottom
            borderA.Color = corA

            ' Any value other than "N" enables a title. Filling then starts at row 1 instead of
            ' row 0, and the title cell takes only the first field of element 0.
            If ArrayLayoutTabela(4).ToString <> "N" Then
                NumeroLinhas += 1
                table.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString
                table.Cells(0, 0).TextHeight = 1
                ' The Byte from index 6 is applied as a CellAlignment value.
                table.Cells(0, 0).Alignment = Alinhamento
            End If


            Dim docCad As Document = Application.DocumentManager.MdiActiveDocument

            Dim ed As Editor = docCad.Editor
            Dim pPtRes As PromptPointResult
            ' Prompt for the start point
            pPtRes = ed.GetPoint(vbLf & "Selecione o ponto de inserção da tabela : ")

            ' When the point prompt is cancelled or fails, the table is placed at (10,10,0).
            If pPtRes.Status <> PromptStatus.OK Then
                Dim CoordenadaMax As Point3d = db.Extmax
                Dim CoordenadaMin As Point3d = db.Extmin
                Dim CoordenadaCentral As Double = (CoordenadaMax.Y + CoordenadaMin.Y) * 0.5
                table.Position = New Point3d(10, 10, 0)
            Else
                table.Position = pPtRes.Value
            End If

            ' Element i fills row i. Every element used needs at least FinalColuna_Inserir + 1
            ' fields, or the Split index throws. Row 1 gets two spaces on each side of every
            ' field, which widens those cells in the sizing below.
            For i As Integer = NumeroLinhas To LinhaFinal - 1

                For j As Integer = 0 To FinalColuna_Inserir
                    table.Cells(i, j).TextHeight = 1

                    If i = 1 Then
                        table.Cells(i, j).TextString = "  " & ArrayInfoTexto(i).ToString.Split("|")(j).ToString & "  "
                    Else
                        table.Cells(i, j).TextString = ArrayInfoTexto(i).ToString.Split("|")(j).ToString
                    End If

                    table.Cells(i, j).Alignment = CellAlignment.MiddleCenter

                Next
            Next

            'Diferente de N = juntar colunas
            If ArrayLayoutTabela(4).ToString <> "N" Then
                ' Row 0 is merged across columns 0 to FinalColuna_Inserir, so the title spans the
                ' full width.
                Dim MyCellRange As CellRange = CellRange.Create(table, 0, 0, 0, FinalColuna_Inserir)
                table.MergeCells(MyCellRange)
            End If
            table.Cells(LinhaFinal, 0).TextHeight = 0.5

            ' The last row matches the last list element, which was never filled, so it is
            ' removed.
            table.DeleteRows(LinhaFinal, 1)

            Dim mT_Controller As MText = New MText
            Dim LarguraColunatemp As Double = 0
            Dim AlturaLinhaTemp As Double = 0


            ' The same 1.25 factor as in ChangeTableColumnsWidthsLegenda turns a character's
            ' height into its width.
            Dim itr As Double = 1.25

            table.Cells(0, 0).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
            table.Cells(0, 0).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, 161)

            ' Measuring starts at row 1, so title text never widens a column.
            For j As Integer = 0 To FinalColuna_Inserir

                LarguraColunatemp = 0
                AlturaLinhaTemp = 0

                For i As Integer = 1 To LinhaFinal - 1

                    'Converter Texto para Mitexto

                    mT_Controller.Contents = table.Cells(i, j).TextString

                    ' The height is recomputed on every row, so the width kept is the last
                    ' height of a row with text times the longest length so far. For example, 10
                    ' characters with ActualHeight × 1.25 = 2.5 give a width of 25.
                    AlturaLinhaTemp = mT_Controller.ActualHeight * itr

                    If i = 1 Then
                        table.Cells(1, j).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 1)
                    End If

                    'Verificar na Linha qual a maior Coluna
                    If LarguraColunatemp < table.Cells(i, j).TextString.Length Then
                        LarguraColunatemp = table.Cells(i, j).TextString.Length
                    End If

                    ' A column whose cells are all empty keeps the width set by SetColumnWidth.
                    If LarguraColunatemp > 0 And AlturaLinhaTemp > 0 Then
                        table.Columns(j).Width = LarguraColunatemp * AlturaLinhaTemp
                    End If
                Next

                ' These colours are set after the row loop, so row 1 ends with ACI 7 text on an
                ' ACI 142 background. The ACI 1 set inside the loop does not remain.
                table.Cells(1, j).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                table.Cells(1, j).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, 142)
            Next


            ' The layer name is read from section "Layout", key "PrintRelatorio" of IniApp.ini in
            ' the install folder. An empty value leaves the table on the current layer.
            Dim NomeCfg As String = CStr(Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall() & "IniApp.ini"))

            If NomeCfg <> "" Then
                table.Layer = NomeCfg
            End If

            ' Layout is generated before the table is appended, so merges and widths are already
            ' in its geometry.
            table.GenerateLayout()

            model.AppendEntity(table)
            myT.AddNewlyCreatedDBObject(table, True)

            ' Save the new object to the database

            myT.Commit()


            ' Pending window messages are processed after the commit, before the system variables
            ' are read and the command is queued.
            System.Windows.Forms.Application.DoEvents()


            '--------------------------------------------------
            'Verifica qual é a Escala

            Dim ValorScalaY As Double = 1
            Dim ValorScalaX As Double = 1
            Dim ValorScalaZ As Double = 1


            'Pelo Sistema

            Dim Handle_Table As String = table.Handle.ToString

            ' The scale factor is USERR2 × USERR3, and each defaults to 1 when not numeric. A
            ' product of 0 becomes 0.05. For example, USERR2 = 0 gives 0.05, while values 2 and
            ' 0.5 give 1.
            If IsNumeric(Application.GetSystemVariable("USERR2")) Then
                ValorScalaY = Application.GetSystemVariable("USERR2")
            End If

            If IsNumeric(Application.GetSystemVariable("USERR3")) Then
                ValorScalaX = Application.GetSystemVariable("USERR3")
            End If

            ValorScalaZ = ValorScalaY * ValorScalaX
            If ValorScalaZ = 0 Then
                ValorScalaZ = 0.05
            End If


            ' Builds (command "scale" (handent H) "" base factor). handent finds the table by its
            ' handle, "" ends object selection, and DXF group 10 from entget, the insertion point,
            ' is the base point. Commas become periods so locales that use a decimal comma still
            ' pass a valid LISP number.
            Dim comando_Local As String = "(command " & Chr(34).ToString & "scale" & Chr(34).ToString + " " +
                                           "(handent " + Chr(34).ToString & Handle_Table & Chr(34).ToString + ") " + Chr(34).ToString & Chr(34).ToString + " " +
                                           "(cdr(assoc 10(entget(handent " & Chr(34).ToString & Handle_Table & Chr(34).ToString + ")))) " &
                                           ValorScalaZ.ToString.Replace(",", ".") & ")"

            ' The string is only queued, so the scale runs after this method returns. Code right
            ' after this call still sees the unscaled table.
            docCad.SendStringToExecute(comando_Local & vbCr, True, False, False)

        Finally
            If Not (myT Is Nothing) Then
                myT.Dispose()
            End If
        End Try
    End Sub

#Region "Criar tabela legenda de comparar objetos"
    Public Function CreateTable_LegendCompare(PromptInsert As String, ColorAdicionado As Color, ColorExcluido As Color, ColorInalterado As Color, ColorAlterado_Original As Color, ColorAlterado_Comparar As Color)

        Dim docCad As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = docCad.Database

        ' CELTSCALE is read once here and later becomes the content scale of every cell.
        Dim Scala_Altura As Double = db.Celtscale

        Using docCad.LockDocument


            Dim ed As Editor = docCad.Editor
            Dim pPtRes As PromptPointResult
            ' Prompt for the start point
            pPtRes = ed.GetPoint(vbLf & PromptInsert)
            ' Continue only if the user picked a point


            If pPtRes.Status = PromptStatus.OK Then

                Using myT As Transaction = docCad.TransactionManager.StartTransaction()


                    'Criar o estilo da tabela tipo cor de fundo, cor do texto!
                    If StyleName.ToString.Trim = "" Then
                        StyleName = "Legenda - Comparação de objetos"
                    End If


                    Dim tableStyleId As ObjectId = ObjectId.Null

                    ' Get the Table Style table

                    Dim tableStyles As DBDictionary = DirectCast(myT.GetObject(db.TableStyleDictionaryId, OpenMode.ForRead), DBDictionary)


                    ' If the table style already exists, get its objectId

                    If tableStyles.Contains(StyleName) Then
                        tableStyleId = tableStyles.GetAt(StyleName)
                    Else

                        Dim tableStyle As New TableStyle()

                        ' The header, title and data row colours of a new style come from
                        ' ForeColorHeader, ForeColorTitle and ForeColorCell as ACI indices.
                        tableStyle.SetColor(Color.FromColorIndex(ColorMethod.ByAci, Color.FromColorIndex(ColorMethod.ByAci, ForeColorHeader).ColorIndex), RowType.HeaderRow)
                        tableStyle.SetColor(Color.FromColorIndex(ColorMethod.ByAci, ForeColorTitle), RowType.TitleRow)
                        tableStyle.SetColor(Color.FromColorIndex(ColorMethod.ByAci, ForeColorCell), RowType.DataRow)


                        ' The dictionary is opened for write only to add the new style, then set
                        ' back to read.
                        tableStyles.UpgradeOpen()
                        tableStyleId = tableStyles.SetAt(StyleName, tableStyle)
                        myT.AddNewlyCreatedDBObject(tableStyle, True)
                        tableStyles.DowngradeOpen()
                    End If


                    ' Open Block table for read
                    Dim blkTbl As BlockTable

                    blkTbl = myT.GetObject(docCad.Database.BlockTableId, OpenMode.ForRead)

                    ' Create a table and set it's position
                    ' to an entity object.
                    Dim table As New Table

                    If tableStyleId = ObjectId.Null Then
                        table.TableStyle = db.Tablestyle
                    Else
                        table.TableStyle = tableStyleId
                    End If


                    ' Row 0 holds the title only in cell (0,0) and is not merged, so cell (0,1)
                    ' stays empty. Rows 1 to 5 follow the order of the colour parameters:
                    ' Adicionado, Excluido, Inalterado, Alterado_Original, Alterado_Comparar.
                    table.NumRows = 6
                    table.NumColumns = 2

                    table.SetRowHeight(2)
                    table.SetColumnWidth(30)

                    table.Position = pPtRes.Value

                    Dim TextosLegenda(5, 2) As String

                    TextosLegenda(0, 0) = TextoTitle
                    TextosLegenda(0, 1) = ObsTitle

                    TextosLegenda(1, 0) = TextoAdicionado
                    TextosLegenda(1, 1) = ObsAdicionado

                    TextosLegenda(2, 0) = TextoExcluido
                    TextosLegenda(2, 1) = ObsExcluido

                    TextosLegenda(3, 0) = TextoInalterado
                    TextosLegenda(3, 1) = ObsInalterado

                    TextosLegenda(4, 0) = TextoAlteradoOr
                    TextosLegenda(4, 1) = ObsAlteradoOr

                    TextosLegenda(5, 0) = TextoAlteradoComp
                    TextosLegenda(5, 1) = ObsAlteradoComp


                    Dim row As Integer = 0
                    With table

                        .SetTextHeight(0, 0, 1)
                        .SetTextString(0, 0, TextosLegenda(0, 0))
                        .SetAlignment(0, 0, CellAlignment.MiddleLeft)
                        ' The title cell takes ColorTitle as its background and ForeColorTitle as
                        ' its text colour, both ACI indices. Each later row uses its colour
                        ' parameter directly for both of its cells.
                        .SetBackgroundColor(0, 0, Color.FromColorIndex(ColorMethod.ByAci, ColorTitle))
                        .SetContentColor(0, 0, 0, Color.FromColorIndex(ColorMethod.ByAci, ForeColorTitle))
                        row += 1

                        .SetTextHeight(row, 0, 1)
                        .SetTextString(row, 0, TextosLegenda(row, 0))
                        .SetAlignment(row, 0, CellAlignment.TopLeft)
                        .SetContentColor(row, 0, 0, ColorAdicionado)

                        .SetTextHeight(row, 1, 1)
                        .SetTextString(row, 1, TextosLegenda(row, 1))
                        .SetAlignment(row, 1, CellAlignment.TopLeft)
                        .SetContentColor(row, 1, 0, ColorAdicionado)

                        row += 1


                        .SetTextHeight(row, 0, 1)
                        .SetTextString(row, 0, TextosLegenda(row, 0))
                        .SetAlignment(row, 0, CellAlignment.TopLeft)
                        .SetContentColor(row, 0, 0, ColorExcluido)

                        .SetTextHeight(row, 1, 1)
                        .SetTextString(row, 1, TextosLegenda(row, 1))
                        .SetAlignment(row, 1, CellAlignment.TopLeft)
                        .SetContentColor(row, 1, 0, ColorExcluido)

                        row += 1

                        .SetTextHeight(row, 0, 1)
                        .SetTextString(row, 0, TextosLegenda(row, 0))
                        .SetAlignment(row, 0, CellAlignment.TopLeft)
                        .SetContentColor(row, 0, 0, ColorInalterado)

                        .SetTextHeight(row, 1, 1)
                        .SetTextString(row, 1, TextosLegenda(row, 1))
                        .SetAlignment(row, 1, CellAlignment.TopLeft)
                        .SetContentColor(row, 1, 0, ColorInalterado)

                        row += 1

                        .SetTextHeight(row, 0, 1)
                        .SetTextString(row, 0, TextosLegenda(row, 0))
                        .SetAlignment(row, 0, CellAlignment.TopLeft)
                        .SetContentColor(row, 0, 0, ColorAlterado_Original)

                        .SetTextHeight(row, 1, 1)
                        .SetTextString(row, 1, TextosLegenda(row, 1))
                        .SetAlignment(row, 1, CellAlignment.TopLeft)
                        .SetContentColor(row, 1, 0, ColorAlterado_Original)

                        row += 1


                        .SetTextHeight(row, 0, 1)
                        .SetTextString(row, 0, TextosLegenda(row, 0))
                        .SetAlignment(row, 0, CellAlignment.TopLeft)
                        .SetContentColor(row, 0, 0, ColorAlterado_Comparar)

                        .SetTextHeight(row, 1, 1)
                        .SetTextString(row, 1, TextosLegenda(row, 1))
                        .SetAlignment(row, 1, CellAlignment.TopLeft)
                        .SetContentColor(row, 1, 0, ColorAlterado_Comparar)


                    End With


                    ' Set the scale of the cells in our table
                    Dim rCnt As Integer = 0
                    ' Each of the 12 cells gets auto-scale and a content scale equal to CELTSCALE.
                    ' The loop bounds must match NumRows and NumColumns.
                    While rCnt < 6
                        Dim cCnt As Integer = 0

                        While cCnt < 2

                            'Não perderão altura
                            table.SetAutoScale(rCnt, cCnt, True)
                            table.SetScale(rCnt, cCnt, 0, Scala_Altura)
                            cCnt = cCnt + 1
                        End While

                        rCnt = rCnt + 1
                    End While

                    table.GenerateLayout()

                    ' Add the new table to the model space and the transaction
                    Dim modelSpaceBlockTableRecord As BlockTableRecord

                    modelSpaceBlockTableRecord = myT.GetObject(blkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                    modelSpaceBlockTableRecord.AppendEntity(table)
                    myT.AddNewlyCreatedDBObject(table, True)
                    myT.Commit()

                End Using

            End If

        End Using

        Return True
    End Function
#End Region

#Region "corrigido 20tabelas culpa do Cad - gambiarra, importa as cores"
#Region "Criar Tabela"
    ''' <summary>
    ''' Exposed to LISP as InsertTable. Rbf is ignored, and no value is assigned, so the function
    ''' returns Nothing. A cancelled point prompt creates nothing.
    ''' </summary>
    <LispFunction("InsertTable")>
    Public Function CreateTableWithStyle(Rbf As ResultBuffer) As ResultBuffer
        Dim docCad As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = docCad.Database

        Dim ed As Editor = docCad.Editor

        Dim tableId As ObjectId = New ObjectId
        ' Prompt for the start point
        Dim pPtOpts As String = "Inserção de tabela : "
        Dim numRows As Integer = 5
        Dim numCols As Integer = 2

        Dim pPtRes As PromptPointResult = ed.GetPoint(vbLf & pPtOpts)
        If pPtRes.Status = PromptStatus.OK Then
            Using myT As Transaction = docCad.TransactionManager.StartTransaction()
                ' tableStyleId is never reassigned, so the database's current table style is
                ' always used.
                Dim tableStyleId As ObjectId = ObjectId.Null
                ' Open Block table for read
                Dim blkTbl As BlockTable

                blkTbl = myT.GetObject(docCad.Database.BlockTableId, OpenMode.ForRead)

                ' Create a table and set it's position
                ' to an entity object.
                Dim table As New Table

                If tableStyleId = ObjectId.Null Then
                    table.TableStyle = db.Tablestyle
                Else
                    table.TableStyle = tableStyleId
                End If


                ' Five rows by three columns, with row height 0.15 and column width 1. Every cell
                ' gets fixed sample text at height 0.15.
                table.NumRows = 5
                table.NumColumns = 3

                table.SetRowHeight(0.15)
                table.SetColumnWidth(1)

                table.Position = pPtRes.Value

                ' The array is 5 by 4, and only columns 0 to 2 are read by the fill loop.
                Dim myDataBaseORT(4, 3) As String

                myDataBaseORT(0, 0) = "Part No."
                myDataBaseORT(0, 1) = "Name "
                myDataBaseORT(0, 2) = "Material "

                myDataBaseORT(1, 0) = "1876-1"
                myDataBaseORT(1, 1) = "Flange"
                myDataBaseORT(1, 2) = "Perspex"

                myDataBaseORT(2, 0) = "0985-4"
                myDataBaseORT(2, 1) = "Bolt"
                myDataBaseORT(2, 2) = "Steel"

                myDataBaseORT(3, 0) = "3476-K"
                myDataBaseORT(3, 1) = "Tile"
                myDataBaseORT(3, 2) = "Ceramic"

                myDataBaseORT(4, 0) = "8734-3"
                myDataBaseORT(4, 1) = "Robin"
                myDataBaseORT(4, 2) = "Mostly water"
                ' Set the data in our table
                Dim rCnt As Integer = 0
                While rCnt < 5
                    Dim cCnt As Integer = 0
                    While cCnt < 3
                        table.SetTextHeight(rCnt, cCnt, 0.15)
                        table.SetTextString(rCnt, cCnt, myDataBaseORT(rCnt, cCnt))
                        table.SetAlignment(rCnt, cCnt, CellAlignment.TopLeft)
                        cCnt = cCnt + 1
                    End While

                    rCnt = rCnt + 1
                End While

                table.GenerateLayout()

                ' Add the new table to the model space and the transaction
                Dim modelSpaceBlockTableRecord As BlockTableRecord

                modelSpaceBlockTableRecord = _
                myT.GetObject(blkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                modelSpaceBlockTableRecord.AppendEntity(table)
                myT.AddNewlyCreatedDBObject(table, True)
                tableId = table.ObjectId
                myT.Commit()
                ' The id was captured before Commit and is passed only after it, so it refers to a
                ' table already saved in the database.
                ChangeTableColumnsWidths(tableId, docCad)
            End Using
        End If
    End Function
#End Region

#End Region
End Class
