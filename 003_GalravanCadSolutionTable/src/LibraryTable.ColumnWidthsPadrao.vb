' Sizes the columns of AutoCAD tables from the character counts of their cell text, and builds a
' new model-space table from pipe-delimited rows. A command prompts for a table and passes its
' ObjectId to the shared overload. That overload sizes every column to its longest text, using a
' ratio read from IniApp.ini. The Legenda variant resizes only column 1, with a fixed ratio.
' FormatarTabela_Padrao opens its own transaction on the working database, then fills and colours
' the table, asks for an insertion point and commits. It then queues a LISP scale command that
' finds the table by handle, so the scaling runs only after the commit. Both ObjectId overloads
' catch exceptions and show them in an alert dialog instead of rethrowing.
Imports Autodesk.AutoCAD.Geometry, Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime

Partial Public Class LibraryTable

    ''' <summary>
    ''' Only Table entities (derived classes included, since exactMatch is False) can be picked; a
    ''' cancelled or failed pick does nothing.
    ''' </summary>
    <CommandMethod("ChangeTableColumnsWidths")> _
    Public Shared Sub ChangeTableColumnsWidths()
        Dim Doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim peo As New PromptEntityOptions(vbLf & "Select table to fix columns")
        peo.SetRejectMessage(vbLf & "You have to select table...")
        peo.AddAllowedClass(GetType(Autodesk.AutoCAD.DatabaseServices.Table), False)
        Dim per As PromptEntityResult = Doc.Editor.GetEntity(peo)
        If per.Status = PromptStatus.OK Then ChangeTableColumnsWidths(per.ObjectId, Doc)
    End Sub

    ''' <summary>
    ''' Each column width is the longest character count in rows 1 onward, times the text height of
    ''' cell (1,0), times the ratio; row 0 is left out as the title. Example: height 2.5, ratio 1
    ''' and texts of 4 and 10 characters give 10 and 25, so the column becomes 25.
    ''' </summary>
    Public Shared Sub ChangeTableColumnsWidths(ByVal ObjIdTable As ObjectId, ByVal Doc As Document)
        Try
            Dim TableObjId As ObjectId = ObjIdTable

            Dim tr As Transaction = Doc.TransactionManager.StartTransaction()

            ' An empty RatioColumn is written back as "1" so the key exists on the next run; a
            ' non-numeric value is replaced by 1.25 for this run only, without saving.
            Dim strRatioColumn As String = Galravan_GetCfg("Layout", "RatioColumn", GetAppInstall() & "IniApp.ini").ToString
            If strRatioColumn = "" Then
                strRatioColumn = "1"
                Galravan_SetCfg("Layout", "RatioColumn", strRatioColumn, GetAppInstall() & "IniApp.ini")
            End If
            If IsNumeric(strRatioColumn) = False Then
                strRatioColumn = CStr(1.25)
            End If

            Using tr
                Dim MyTable As Autodesk.AutoCAD.DatabaseServices.Table
                ' TryCast gives Nothing when the id is not a table, so the next member access
                ' throws and the catch below reports it.
                MyTable = TryCast(tr.GetObject(TableObjId, OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.Table)
                Dim ListaColunas As List(Of List(Of Double)) = New List(Of List(Of Double))

                '-------------------------------------------------------------------
                Dim Celula As Cell = MyTable.Cells(1, 0)
                ' One height, taken only from row 1 column 0, is used for every column, so the
                ' table needs at least two rows.
                Dim AlturaCelula As Double = Celula.TextHeight
                Dim RatioConstante As Double = Double.Parse(strRatioColumn)
                Dim LarguraColuna As Double = AlturaCelula * RatioConstante

                'CARREGO OS VALORES REFERENTES AO NUMEROS DE CARACTERES EXISTENTES EM CADA LINHA
                For i As Integer = 1 To MyTable.Rows.Count - 1

                    Dim ListaRows As List(Of Double) = New List(Of Double)

                    For j As Integer = 0 To MyTable.Columns.Count - 1

                        ' A cell whose Value is Nothing counts as 0 characters.
                        ListaRows.Add(If(MyTable.Cells(i, j).Value IsNot Nothing, MyTable.Cells(i, j).TextString.Length, 0))

                    Next
                    ' Despite its name, ListaColunas holds one list per data row, indexed as [row
                    ' - 1][column].
                    ListaColunas.Add(ListaRows)

                Next

                Dim ListaLarguraColunas As New List(Of Double)

                For _c As Integer = 0 To MyTable.Columns.Count - 1

                    Dim ListaNovaColunas As List(Of Double) = New List(Of Double)

                    For i As Integer = 0 To ListaColunas.Count - 1
                        Dim ListaLinhas As List(Of Double) = ListaColunas(i)
                        Dim NovaDist = ListaLinhas(_c) * LarguraColuna
                        ListaNovaColunas.Add(NovaDist)
                    Next

                    ' The widest row value decides the column width.
                    ListaLarguraColunas.Add(ListaNovaColunas.Max)

                Next

                ' The table was opened for read, and width changes need write mode.
                MyTable.UpgradeOpen()

                For l As Integer = 0 To ListaLarguraColunas.Count - 1
                    ' A column whose cells are all empty would get width 0, so it is given 1.0
                    ' instead.
                    If ListaLarguraColunas(l) = 0.0 Then
                        ListaLarguraColunas(l) = 1.0
                    End If
                    MyTable.Columns(l).Width = ListaLarguraColunas(l)
                Next
                ' The table width is set to the sum, so it matches the new column widths.
                MyTable.Width = ListaLarguraColunas.Sum
                If Not MyTable.IsWriteEnabled Then MyTable.UpgradeOpen()
                ' Without Commit, disposing the transaction aborts it and the widths are
                ' discarded.
                tr.Commit()
            End Using

        Catch ex As System.Exception
            ' The message and stack trace are only shown; nothing is rethrown, so callers cannot
            ' tell that the resize failed.
            Application.ShowAlertDialog(vbLf & ex.Message & vbLf & ex.StackTrace)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Only column 1 is resized; column 0 keeps its width. The ratio is fixed at 1.25 and the
    ''' height comes from cell (1,1). Example: height 2 and a longest text of 8 characters give 8 ×
    ''' 2.5 = 20.
    ''' </summary>
    Public Shared Sub ChangeTableColumnsWidthsLegenda(ByVal ObjIdTable As ObjectId, ByVal Doc As Document)
        Try
            Dim TableObjId As ObjectId = ObjIdTable

            Dim tr As Transaction = Doc.TransactionManager.StartTransaction()

            Using tr
                Dim MyTable As Autodesk.AutoCAD.DatabaseServices.Table
                MyTable = TryCast(tr.GetObject(TableObjId, OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.Table)
                Dim ListaColunas As List(Of List(Of Double)) = New List(Of List(Of Double))

                '-------------------------------------------------------------------
                Dim Celula As Cell = MyTable.Cells(1, 1)
                Dim AlturaCelula As Double = Celula.TextHeight
                Dim RatioConstante As Double = 1.25
                Dim LarguraColuna As Double = AlturaCelula * RatioConstante

                'CARREGO OS VALORES REFERENTES AO NUMEROS DE CARACTERES EXISTENTES EM CADA LINHA
                For i As Integer = 1 To MyTable.Rows.Count - 1

                    Dim ListaRows As List(Of Double) = New List(Of Double)

                    ' Counting starts at column 1, so index 0 of each row list is table column 1.
                    For j As Integer = 1 To MyTable.Columns.Count - 1

                        ListaRows.Add(If(MyTable.Cells(i, j).Value IsNot Nothing, MyTable.Cells(i, j).TextString.Length, 0))

                    Next
                    ListaColunas.Add(ListaRows)

                Next

                Dim ListaLarguraColunas As New List(Of Double)

                Dim ListaLarguraColuna_1 As New List(Of Double)

                For _c As Integer = 0 To ListaColunas.Count - 1

                    Dim ListaLinhas As List(Of Double) = ListaColunas(_c)
                    ' Index 0 is table column 1, the only one sized here.
                    Dim NovaDist = ListaLinhas(0) * LarguraColuna
                    ListaLarguraColuna_1.Add(NovaDist)

                Next

                If ListaLarguraColuna_1.Count > 0 Then
                    ListaLarguraColunas.Add(ListaLarguraColuna_1.Max)
                End If

                MyTable.UpgradeOpen()

                MyTable.Columns(1).Width = ListaLarguraColunas(0)
                ' Only columns 0 and 1 enter the new table width.
                MyTable.Width = MyTable.Columns(0).Width + ListaLarguraColunas.Sum
                If Not MyTable.IsWriteEnabled Then MyTable.UpgradeOpen()
                tr.Commit()
            End Using

        Catch ex As System.Exception
            Application.ShowAlertDialog(vbLf & ex.Message & vbLf & ex.StackTrace)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' ArrayInfoTexto is an ArrayList with one row per element, fields separated by "|".
    ''' ArrayLayoutTabela gives the row height at 2, the column width at 3, the title flag at 4 ("N"
    ''' means no title) and the alignment at 6. The last element of ArrayInfoTexto is never written.
    ''' </summary>
    Public Sub FormatarTabela_Padrao(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)
        Dim db As Database = HostApplicationServices.WorkingDatabase
        '---------------------------------------------------
        Dim TransacAddToDB As Transaction = db.TransactionManager.StartTransaction
        Using TransacAddToDB
            '-----------------------------------------------

            ' Abre o bloco para leitura 
            Dim acBlkTbl As BlockTable
            acBlkTbl = TransacAddToDB.GetObject(db.BlockTableId,
                                               OpenMode.ForRead)

            ' Abre o espaço modelo para escrita 
            Dim ObjIdBlkTbl As ObjectId
            ' The table always goes to model space, whatever space is current.
            ObjIdBlkTbl = acBlkTbl(BlockTableRecord.ModelSpace)

            Dim acBlkTblRec As BlockTableRecord
            acBlkTblRec = TransacAddToDB.GetObject(ObjIdBlkTbl, OpenMode.ForWrite)

            'variaveis
            '---------------------------------------------
            Dim ValorFila As Double = 0.0
            Dim ValorColuna As Double = 0.0

            'Create a table object
            Dim TableEnt As Autodesk.AutoCAD.DatabaseServices.Table = New Autodesk.AutoCAD.DatabaseServices.Table()
            TableEnt.TableStyle = db.Tablestyle

            'num. de linhas, coluna, texto 
            Dim nFila, nColuna As Integer
            Dim NumColunas As Byte
            nFila = CType(ArrayInfoTexto, ArrayList).Count - 1
            ' The column count comes from element 1 only, and every row is split against it. It is
            ' held in a Byte, so it must stay within 0 to 255.
            NumColunas = ArrayInfoTexto(1).ToString.Split("|").Count
            nColuna = NumColunas - 1
            'verifica se o ultimo elemento do array esta vazio
            'em caso de o -1 esta em branco diminui uma coluna 
            If ArrayInfoTexto(1).ToString.Split("|")(NumColunas - 1).ToString = "" Then
                nColuna = nColuna - 1
            End If


            Dim AlturaLinhaGeral As Double = ArrayLayoutTabela(2)
            Dim LarguraColunaGeral As Double = ArrayLayoutTabela(3)
            'estilo tabela
            Dim StyleTabela As String = ArrayLayoutTabela(5)
            'posicao do texto
            Dim PosicionamentoTexto As Byte = ArrayLayoutTabela(6)
            '---------------------------------------------
            'inserir linha - (linha, altura, num linhas) 
            TableEnt.InsertRows(ValorFila, AlturaLinhaGeral, nFila)
            'inserir coluna - (coluna, largura, num colunas)
            TableEnt.InsertColumns(ValorColuna, LarguraColunaGeral, nColuna)

            'definirhx
            TableEnt.SetRowHeight(AlturaLinhaGeral)
            ' These give every row and every column the same height and width from the layout
            ' array.
            TableEnt.SetColumnWidth(LarguraColunaGeral)

            '---------------------------------------------
            Dim ColorGeneric As Color = Color.FromColorIndex(ColorMethod.ByAci, 7)

            ' Each border edge of the table's cells gets colour ACI 7.
            Dim BorderObj As CellBorder
            BorderObj = TableEnt.Cells.Borders.Left
            BorderObj.Color = ColorGeneric
            BorderObj = TableEnt.Cells.Borders.Right
            BorderObj.Color = ColorGeneric
            BorderObj = TableEnt.Cells.Borders.Top
            BorderObj.Color = ColorGeneric
            BorderObj = TableEnt.Cells.Borders.Bottom
            BorderObj.Color = ColorGeneric
            '---------------------------------------------
            If ArrayLayoutTabela(4).ToString <> "N" Then
                'ADICIONANDO PRIMEIRA LINHA COM TITULO EXTERIOR 
                ValorFila = ValorFila + 1

                ' With a title, element 0 supplies only its first field, and ValorFila = 1 makes
                ' the fill loop start at row 1. With "N", row 0 is filled from element 0 like any
                ' other row.
                TableEnt.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString
                TableEnt.Cells(0, 0).TextHeight = 1
                TableEnt.Cells(0, 0).Alignment = PosicionamentoTexto

            End If
            '--------------------------------------------
            'ADICIONANDO RESTANTES LINHAS 
            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim ed As Editor = doc.Editor
            Dim res As PromptPointResult

            ' If the point prompt is cancelled or fails, the table goes to a fixed position
            ' instead.
            res = ed.GetPoint("\nSelecione o ponto de inserção da tabela : ")
            If res.Status = PromptStatus.OK Then
                TableEnt.Position = res.Value
            Else
                Dim Ponto3d As Point3d = db.Extmax
                Dim Ponto3d2 As Point3d = db.Extmin
                Dim YCenterDWG As Double = (Ponto3d.Y + Ponto3d2.Y) * 0.5

                TableEnt.Position = New Point3d(10, 10, 0)
            End If

            ' Element i fills row i; each field b goes into column b.
            For i As Integer = ValorFila To nFila - 1
                '------------------------------------------
                For b As Integer = 0 To nColuna

                    TableEnt.Cells(i, b).TextHeight = 1.0

                    If i = 1 Then
                        ' Header cells are padded with two spaces on each side, which also adds 4
                        ' to the character count used for the width below.
                        TableEnt.Cells(i, b).TextString = "  " & ArrayInfoTexto(i).ToString.Split("|")(b).ToString & "  "
                    Else
                        TableEnt.Cells(i, b).TextString = ArrayInfoTexto(i).ToString.Split("|")(b).ToString
                    End If

                    TableEnt.Cells(i, b).Alignment = CellAlignment.MiddleCenter

                Next
            Next

            If ArrayLayoutTabela(4).ToString <> "N" Then
                Dim cellRangeForTitle As CellRange
                ' Row 0 is merged across all columns so the title spans the table.
                cellRangeForTitle = CellRange.Create(TableEnt, 0, 0, 0, nColuna)
                TableEnt.MergeCells(cellRangeForTitle)
            End If


            TableEnt.Cells(nFila, 0).TextHeight = 0.5
            ' Row nFila received no text from the fill loop and is removed here.
            TableEnt.DeleteRows(nFila, 1)
            '---------------------------------------------
            Dim mt As New MText
            Dim largAux As Double = 0
            Dim articleHead As Double = 0.0
            ' This factor is applied to the measured MText height in the width loop.
            Dim ValorEstimativo As Double = 1.25
            ' The title cell gets content colour ACI 7 on background ACI 161.
            TableEnt.Cells(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 7)
            TableEnt.Cells(0, 0).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 161)
            For j As Integer = 0 To nColuna
                largAux = 0.0
                articleHead = 0.0
                For i As Integer = 1 To nFila - 1
                    ' The same MText is reused only to measure each cell's text; it is never added
                    ' to the database.
                    mt.Contents = TableEnt.Cells(i, j).TextString
                    articleHead = mt.ActualHeight * ValorEstimativo
                    If (i = 1) Then
                        ' The red set here is overwritten after the loop, so header text ends up
                        ' at ACI 7.
                        TableEnt.Cells(1, j).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 1)
                    End If
                    If largAux < TableEnt.Cells(i, j).TextString.Length Then
                        largAux = TableEnt.Cells(i, j).TextString.Length
                    End If
                    If largAux > 0.0 And articleHead > 0.0 Then
                        ' Width is the longest text so far times the current cell's MText height
                        ' times 1.25. It is reassigned each row whose text has a height, so the
                        ' last such row's height wins.
                        ' For example, 10 characters at height 1 give 12.5.
                        TableEnt.Columns(j).Width = largAux * articleHead
                    End If
                Next
                ' Final header colours: content ACI 7 on background ACI 142.
                TableEnt.Cells(1, j).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 7)
                TableEnt.Cells(1, j).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 142)
            Next

            ' An empty PrintRelatorio value leaves the table on its default layer.
            Dim Layer As String = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")
            If Layer <> "" Then
                'muda o layer para o carimbo - que não imprime
                TableEnt.Layer = Layer
            End If
            '---------------------------------------------
            'GERAR LAYOUT E RECOLOCAR OBJTABELA EM CAD 
            TableEnt.GenerateLayout()
            ' The table is added to model space only after GenerateLayout has laid out its cells.
            acBlkTblRec.AppendEntity(TableEnt)
            TransacAddToDB.AddNewlyCreatedDBObject(TableEnt, True)
            TransacAddToDB.Commit()
            ' Pending window messages are processed before the scale command is queued.
            System.Windows.Forms.Application.DoEvents()
            '-------------------------------------------------

            Dim SX As Double = 1.0
            Dim SY As Double = 1.0
            Dim SCALE As Double = 1.0
            ' The handle is read after the commit, so the LISP below can find the table with
            ' handent.
            Dim strHand As String = TableEnt.Handle.ToString

            ' USERR2 and USERR3 are user real system variables, and their product is the scale
            ' factor. Example: 2 and 0.5 give 1; if either is 0, the factor becomes 0.05.
            If IsNumeric(Application.GetSystemVariable("USERR2")) = True Then
                SX = Application.GetSystemVariable("USERR2")
            End If

            If IsNumeric(Application.GetSystemVariable("USERR3")) = True Then
                SY = Application.GetSystemVariable("USERR3")
            End If
            SCALE = SX * SY
            If SCALE = 0 Then SCALE = 0.05

            ' The LISP scales the entity found by its handle, ends the selection with "", and uses
            ' group code 10, the insertion point, as the base point. The factor is written in the
            ' invariant culture so its decimal point is "." whatever the locale.
            Dim stringSCALE As String = "(command ""scale"" (handent """ & strHand & """) """" (cdr(assoc 10(entget(handent """ & strHand & """)))) " & SCALE.ToString(Globalization.CultureInfo.InvariantCulture) & ")"
            ' SendStringToExecute only queues the command, so the scaling runs after this method
            ' returns, with echo turned off.
            doc.SendStringToExecute(stringSCALE & vbCr, True, False, False)

        End Using
    End Sub


End Class
