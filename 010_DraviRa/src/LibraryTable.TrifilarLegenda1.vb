' Builds AutoCAD Table entities in model space from lists of text rows, where each row's columns
' are separated by "|". Styling comes from IniApp.ini in the install folder and from the settings
' file read through Diretorio, and each empty value falls back to a fixed default.
' PrintLayout_TableTrifilar builds a multi-column grid, sizes its columns from the text they hold,
' and returns the new table's handle. FormatarTabela_Legenda1 builds a one-column legend with a
' title cell and a body cell, then queues a LISP scale command for the committed table. Each
' method does its database work inside a single transaction that it commits before reading the
' handle.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Runtime

Imports GsApp = Autodesk.AutoCAD.ApplicationServices
Imports GsDb = Autodesk.AutoCAD.DatabaseServices
Imports GsGe = Autodesk.AutoCAD.Geometry
Imports GsRx = Autodesk.AutoCAD.Runtime

Partial Public Class LibraryTable

#Region "Definiilı;☼ỏ◄ão de tabelas com layout"
    ''' <summary>
    ''' Writes one table row per ArrayInfo entry and one column per "|" piece, inside its own
    ''' transaction, and returns the handle string. It returns Nothing on empty input, when the user
    ''' cancels the point prompt, or on an AutoCAD runtime exception.
    ''' </summary>
    Public Function PrintLayout_TableTrifilar(ByVal ArrayInfo As ArrayList, _
                                              ByVal X As Double, _
                                              ByVal Y As Double, _
                                              ByVal Z As Double) As Object
        '*-----------------------------------------------------------------------------3
        Dim Db As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
        Dim linhaselecionada As Byte
        Dim contcollunm As Double = 0.0
        Dim controw As Double = 0.0

        ' These four values are read up front, and an empty value is replaced by a default further
        ' down before it is used.
        Dim ForeColor_PrintRelatorio1_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio1_Titulo", Component_Library.GetAppInstall() & "IniApp.ini")
        Dim BackGroundColor_PrintRelatorio1_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Titulo", Component_Library.GetAppInstall() & "IniApp.ini")
        Dim LarguraColuna_PrintRelatorio1 As String = ModFramework.Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio1", Component_Library.GetAppInstall() & "IniApp.ini")
        Dim BordaTabela_PrintRelatorio1 As String = ModFramework.Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio1", Component_Library.GetAppInstall() & "IniApp.ini")

        Dim returnhandle As String = ""
        Try
            ' Both empty checks return before any transaction opens, so nothing is added to the
            ' drawing.
            If ArrayInfo Is Nothing Then
                Return Nothing
            ElseIf ArrayInfo.Count <= 0 Then
                Return Nothing
            End If

            ' Anything not committed is rolled back when this Using block ends, including on the
            ' early Return after a cancelled prompt.
            Using ta As Transaction = Db.TransactionManager.StartTransaction()
                ' Choose the block table for reading
                Dim bt As BlockTable = _
                    CType(ta.GetObject(Db.BlockTableId, OpenMode.ForRead), BlockTable)

                Dim BTR As BlockTableRecord
                Dim ms As ObjectId = bt(BlockTableRecord.ModelSpace)

                ' The layout will be inserted in ModelSpace
                BTR = CType(ta.GetObject(ms, OpenMode.ForWrite), BlockTableRecord)
                Dim table As New Table
                table.TableStyle = Db.Tablestyle

                Dim QuantidadeRows As Integer = ArrayInfo.Count
                linhaselecionada = 1
                ' The column count is the number of pieces in the first row minus one, so "a|b|c"
                ' gives 2.
                Dim QuantidadeCollunmns As Integer = ArrayInfo(0).ToString.Split("|").Length - 1
                Dim LarguraRow As Double = 3.0
                Dim LarguraCollunm As Double = 50.0
                Dim TextoCellRowHeader As String = ""
                Dim contador As Byte = 1
                'Insert rows and columns


                table.InsertRows(controw, LarguraRow, QuantidadeRows)
                ' One height and one width are applied to all rows and columns here, and the
                ' column widths are overridden per column later.
                table.InsertColumns(contcollunm, LarguraCollunm, QuantidadeCollunmns)
                table.SetRowHeight(LarguraRow)
                table.SetColumnWidth(LarguraCollunm)


                '*Fixando bored 
                If BordaTabela_PrintRelatorio1 = "" Then BordaTabela_PrintRelatorio1 = "7"
                ' The border value is an ACI color index converted with CShort, and an empty value
                ' becomes 7. A non-numeric value raises a conversion error, which the Autodesk
                ' exception handler below does not catch.
                Dim _Color__ As Color
                _Color__ = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(BordaTabela_PrintRelatorio1))
                Dim bord As CellBorder
                bord = table.Cells.Borders.Left
                bord.Color = _Color__
                bord = table.Cells.Borders.Right
                bord.Color = _Color__
                bord = table.Cells.Borders.Top
                bord.Color = _Color__
                bord = table.Cells.Borders.Bottom
                bord.Color = _Color__


                Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
                Dim ed As Editor = doc.Editor
                Dim cont2 As Short = 0

                Dim origin As Point3d


                ' The given point is used only when X and Y are both nonzero and Z is zero, so (0,
                ' 5, 0) or (3, 4, 1) brings up the prompt instead. Because `And` is used, all
                ' three tests are always evaluated.
                If X <> 0 And Y <> 0 And Z = 0 Then
                    origin = New Point3d(X, Y, Z)
                    table.Position = origin
                Else
                    Dim ptr As PromptPointResult = _
                        ed.GetPoint("\nSelecione o ponto de inserção da tabela : ")
                    ' On cancel the unappended table is disposed and Nothing is returned, and the
                    ' transaction ends without a commit.
                    If ptr.Status = PromptStatus.OK Then
                        table.Position = ptr.Value
                    Else
                        ed.WriteMessage("Comando cancelado pelo usuário...")
                        table.Dispose()
                        Return Nothing
                    End If
                End If
                Dim I As Integer = 0
                Dim E As Integer = 0
                Dim cel As Integer = 0
                Dim LenColunaAT As Double = 0.0
                Dim LenColunaDP As Double = 0.0
                Dim ListaTamanhoColuna As New ArrayList

                ' This keeps one running maximum text length per piece of the first row, each
                ' seeded at 1. A later row with more pieces than the first would index past the
                ' end of this list.
                Dim colCount As Integer = ArrayInfo(0).ToString.Split("|").Length - 1
                For E = 0 To colCount
                    ListaTamanhoColuna.Add(1)
                Next
                'Parte da estimativa de altura das columnas
                E = 0
                ' Prefixing "0" lets an empty setting parse as 0 and take the default, while "3.5"
                ' becomes "03.5" and still parses as 3.5.
                LenColunaAT = Double.Parse("0" & (ModFramework.Galravan_GetCfg("EsquemaTrifilar", "LenColuna1", Diretorio)))
                LenColunaDP = Double.Parse("0" & (ModFramework.Galravan_GetCfg("EsquemaTrifilar", "LenColuna2", Diretorio)))
                If LenColunaAT = 0 Then LenColunaAT = 2.0
                If LenColunaDP = 0 Then LenColunaDP = 4.0
                ' Columns 0 and 1 keep these configured widths, and only columns from index 2 on
                ' are resized from their text.
                table.Columns(0).Width = LenColunaAT
                table.Columns(1).Width = LenColunaDP

                Dim _Ratio_ As Double = 0.85
                ' A missing value gives 0 and falls back to 0.85.
                _Ratio_ = Double.Parse("0" & (ModFramework.Galravan_GetCfg("Layout", "Ratio", Diretorio)))
                If _Ratio_ = 0 Then _Ratio_ = 0.85
                Dim mtInstance As New MText
                Dim Unit As Double = 0.0
                Dim MediaColuna As Double = 0.0
                For Each col In ArrayInfo

                    Dim Linha() As String = col.ToString.Split("|")
                    For Each _item In Linha

                        table.Cells(I, E).TextHeight = 1
                        table.Cells(I, E).TextString = _item
                        ' The MText is never added to the drawing. It only measures the cell text,
                        ' and its ActualHeight times the ratio becomes the width given to each
                        ' character.
                        mtInstance.Contents = table.Cells(I, E).TextString
                        MediaColuna = mtInstance.ActualHeight * _Ratio_

                        ' ListaTamanhoColuna holds the longest text seen so far in each column,
                        ' so each column from index 2 on is sized from its own text. With Unit 12
                        ' and MediaColuna 0.85 the width is 10.2.
                        Unit = ListaTamanhoColuna(E)
                        If Unit < table.Cells(I, E).TextString.Length Then
                            Unit = table.Cells(I, E).TextString.Length
                            ListaTamanhoColuna(E) = Unit
                        End If

                        If E >= 2 Then
                            If Unit > 0 Then
                                ' The width is rewritten on every row from the running maximum but
                                ' with the current cell's MediaColuna. The final width is
                                ' therefore the longest length times the measure taken from the
                                ' last row.
                                table.Columns(E).Width = Unit * MediaColuna
                                table.Columns(E).Alignment = CellAlignment.MiddleLeft

                            End If
                        End If
                        E += 1
                    Next

                    mtInstance.Rotation = 90

                    I += 1
                    ' E goes back to 0 so the next row starts filling from the first column.
                    E = 0
                    cel = 0
                Next

                ' The row the new table started with sits after the inserted rows and is
                ' removed.
                table.DeleteRows(QuantidadeRows, 1)

                'Colorindo a tabela
                If ForeColor_PrintRelatorio1_Titulo = "" Then ForeColor_PrintRelatorio1_Titulo = "7"

                'Fixando a cor do fundo
                If BackGroundColor_PrintRelatorio1_Titulo = "" Then BackGroundColor_PrintRelatorio1_Titulo = "161"   'Verde

                'Fixando largura da coluna
                If LarguraColuna_PrintRelatorio1 = "" Then LarguraColuna_PrintRelatorio1 = "60"

                Dim Layer_Relatorio As String = ModFramework.Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall() & "IniApp.ini")
                Dim Color_Relatorio As Object
                Color_Relatorio = ModFramework.Galravan_GetCfg("Layout", "PrintRelatorioColor", Component_Library.GetAppInstall() & "IniApp.ini")

                System.Windows.Forms.Application.DoEvents()
                ' The cell layout is computed before the table is appended and the transaction
                ' commits.
                table.GenerateLayout()

                ' The table must be added to model space and registered with the transaction
                ' before Commit, or it would not persist.
                BTR.AppendEntity(table)
                ta.AddNewlyCreatedDBObject(table, True)
                ta.Commit()
                System.Windows.Forms.Application.DoEvents()

                Dim Scala1 As Double = 1.0
                Dim ScalaSaveX As Double = 1.0
                Dim ScalaSaveY As Double = 1.0
                returnhandle = table.Handle.ToString()
            End Using
            ' The handle comes back as a string inside an Object.
            Return returnhandle
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Restrição de inserção - " & ex.Message & " - Inserção de tabela", MsgBoxStyle.Information, "Restrição de inserção")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' This LISP entry point ignores its argument and runs the same work as the PrintLayout1
    ''' command.
    ''' </summary>
    <GsRx.LispFunction("printlayout1")> _
    <Obsolete()> _
    Public Sub PrintLayout1L(Optional ByVal Rbf As ResultBuffer = Nothing)
        PrintLayout1()
    End Sub
    <GsRx.CommandMethod("PrintLayout1")> _
    <Obsolete()> _
    Public Sub PrintLayout1()
        Dim ArrayRowcoll As New ArrayList
        ' The text rows are read through ReadTxtPrint from the path stored in the PrintLayout1
        ' setting.
        Dim ReadTextArray As Object = ReadTxtPrint(My.Settings.PrintLayout1.ToString)
        ' The list is positional. FormatarTabela_Legenda1 reads index 2 as row height, 3 as column
        ' width, 5 as header text and 6 as a byte.
        ArrayRowcoll.Add(5)   'AlturaCell
        ArrayRowcoll.Add(4)   'Quantidade de linhas
        ArrayRowcoll.Add(3)   'Quantidade de linhas
        ArrayRowcoll.Add(20)   'Largura da coluna
        ArrayRowcoll.Add("S") 'Adiciona texto lateral
        ArrayRowcoll.Add("Titulo da tabela") 'Titulo tabela lateral
        ArrayRowcoll.Add(1)  'Linhas tabela

        FormatarTabela_Layout1(ArrayRowcoll, ReadTextArray)
    End Sub

    ''' <summary>
    ''' Builds a two-row legend: row 0 holds a title and row 1 holds every remaining text line.
    ''' After committing, it scales the table through a queued LISP command.
    ''' </summary>
    Public Sub FormatarTabela_Legenda1(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)

        Dim Db As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
        Dim linhaselecionada As Byte
        Dim contcollunm As Double = 0.0
        Dim controw As Double = 0.0

        Dim ForeColor_PrintRelatorio1_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio1_Titulo", Component_Library.GetAppInstall() + "IniApp.ini")
        Dim BackGroundColor_PrintRelatorio1_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Titulo", Component_Library.GetAppInstall() + "IniApp.ini")
        Dim LarguraColuna_PrintRelatorio1 As String = ModFramework.Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio1", Component_Library.GetAppInstall() + "IniApp.ini")
        Dim BordaTabela_PrintRelatorio1 As String = ModFramework.Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio1", Component_Library.GetAppInstall() + "IniApp.ini")

        Using ta As Transaction = Db.TransactionManager.StartTransaction()
            ' Choose the block table for reading
            Dim bt As BlockTable = _
                CType(ta.GetObject(Db.BlockTableId, OpenMode.ForRead), BlockTable)

            Dim BTR As BlockTableRecord
            Dim ms As ObjectId = bt(BlockTableRecord.ModelSpace)

            ' The layout will be inserted in ModelSpace
            BTR = CType(ta.GetObject(ms, OpenMode.ForWrite), BlockTableRecord)
            Dim table As New Table
            table.TableStyle = Db.Tablestyle

            Dim QuantidadeRows As Integer = 2
            linhaselecionada = 1
            Dim QuantidadeCollunmns As Integer = 1
            ' The layout list needs at least seven entries, and index 6 must convert to a Byte in
            ' the range 0 to 255.
            Dim LarguraRow As Double = CDbl(ArrayLayoutTabela(2))
            Dim LarguraCollunm As Double = CDbl(ArrayLayoutTabela(3))
            Dim TextoCellRowHeader As String = CStr(ArrayLayoutTabela(5))
            Dim linhaheader As Byte = CByte(ArrayLayoutTabela(6))

            'Insert rows and columns
            table.InsertRows(controw, LarguraRow, QuantidadeRows)
            table.InsertColumns(contcollunm, LarguraCollunm, QuantidadeCollunmns)
            table.SetRowHeight(LarguraRow)
            table.SetColumnWidth(LarguraCollunm)


            '*Fixando bored 
            If BordaTabela_PrintRelatorio1 = "" Then BordaTabela_PrintRelatorio1 = "7"
            Dim _Color__ As Color
            _Color__ = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(BordaTabela_PrintRelatorio1))
            Dim bord As CellBorder
            bord = table.Cells.Borders.Left
            bord.Color = _Color__
            bord = table.Cells.Borders.Right
            bord.Color = _Color__
            bord = table.Cells.Borders.Top
            bord.Color = _Color__
            bord = table.Cells.Borders.Bottom
            bord.Color = _Color__

            controw += 1
            ' Only the first "|" piece of the first element becomes the title, and any other
            ' pieces of that element are dropped.
            table.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString
            table.Cells(0, 0).TextHeight = 1
            table.Cells(0, 0).Alignment = CellAlignment.MiddleCenter

            ' Every later write targets column 0 only.
            table.DeleteColumns(1, 1)
            table.Cells(2, 0).TextHeight = 0.5 'Tamanho da letra

            Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
            Dim ed As Editor = doc.Editor
            Dim cont2 As Short = 0

            Dim ptr As PromptPointResult = _
                ed.GetPoint("\nSelecione o ponto de inserção da tabela : ")
            ' Unlike PrintLayout_TableTrifilar, cancelling the prompt does not abort. The table is
            ' placed at (10, 10, 0) instead.
            If ptr.Status = PromptStatus.OK Then
                table.Position = ptr.Value
            Else
                Dim PosX As Point3d = Db.Extmax
                Dim PosY As Point3d = Db.Extmin
                Dim PXY As Double = (PosX.Y + PosY.Y) * 0.5
                table.Position = New Point3d(10, 10, 0)
            End If


            table.Cells(1, 0).TextHeight = 1
            table.Cells(1, 0).Alignment = CellAlignment.TopLeft

            ' The first element is skipped because it is the title, and each remaining element is
            ' followed by a line break. For example, {"T|x", "a", "b"} gives the title "T" and the
            ' body "a", "b", each on its own line with a trailing break.
            For Each col In ArrayInfoTexto
                If cont2 <> 0 Then
                    table.Cells(1, 0).TextString += col & vbCrLf
                End If
                cont2 += 1
            Next


            Dim mtInstance As New MText
            Dim Unit As Double = 0.0
            Dim MediaColuna As Double = 0.0
            Dim Ratio As Double = 1.25


            'Colorindo a tabela
            If ForeColor_PrintRelatorio1_Titulo = "" Then ForeColor_PrintRelatorio1_Titulo = "7"
            If BackGroundColor_PrintRelatorio1_Titulo = "" Then BackGroundColor_PrintRelatorio1_Titulo = "161"   'Verde
            If LarguraColuna_PrintRelatorio1 = "" Then LarguraColuna_PrintRelatorio1 = "60"
            ' Text and background colors are ACI indexes from the config, with defaults of 7 and
            ' 161, and they are applied to the title cell only.
            table.Cells(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(ForeColor_PrintRelatorio1_Titulo))

            'Fixando a cor do fundo
            table.Cells(0, 0).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, CShort(BackGroundColor_PrintRelatorio1_Titulo))

            'Fixando largura da coluna
            table.Columns(0).Width = LarguraColuna_PrintRelatorio1

            ' The layer is changed only when a layer name is configured, and otherwise the table
            ' keeps its default layer.
            Dim Layer_Relatorio As String = ModFramework.Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall() + "IniApp.ini")
            If Layer_Relatorio <> "" Then table.Layer = Layer_Relatorio

            table.GenerateLayout()
            BTR.AppendEntity(table)
            ta.AddNewlyCreatedDBObject(table, True)
            ta.Commit()
            System.Windows.Forms.Application.DoEvents()

            Dim Scala1 As Double = 1.0
            Dim ScalaSaveX As Double = 1.0
            Dim ScalaSaveY As Double = 1.0
            Dim returnhandle As String = table.Handle.ToString()

            ' USERR2 and USERR3 are read only when they are numeric, and their product becomes the
            ' scale factor.
            If IsNumeric(GsApp.Core.Application.GetSystemVariable("USERR2")) Then Scala1 = GsApp.Core.Application.GetSystemVariable("USERR2")
            If IsNumeric(GsApp.Core.Application.GetSystemVariable("USERR3")) Then ScalaSaveX = GsApp.Core.Application.GetSystemVariable("USERR3")

            '-----------------------------------3
            ScalaSaveY = Scala1 * ScalaSaveX
            ' Both variables default to 0, which makes the product 0, so the factor falls back to
            ' 0.05. With USERR2 set to 2 and USERR3 set to 0.5, the factor is 1.
            If ScalaSaveY = 0 Then ScalaSaveY = 0.05
            ' The LISP scales the table selected by its handle. The empty string ends the
            ' selection, and the base point is the entity's DXF group 10 insertion point. The
            ' comma is swapped for a dot so LISP reads the number. SendStringToExecute queues the
            ' command to run after this method returns, when the table has already been committed.
            Dim sring1 As String = "(command ""scale"" (handent """ & returnhandle & """) """" (cdr(assoc 10(entget(handent """ & returnhandle & """)))) " & ScalaSaveY.ToString.Replace(",", ".") & ")"
            '-----------------------------------3
            doc.SendStringToExecute(sring1 & vbCr, True, False, False)
        End Using
    End Sub
#End Region

End Class
