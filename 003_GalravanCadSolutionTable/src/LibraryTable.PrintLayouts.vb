' Reads text report files from the application's install folder and draws their contents as
' AutoCAD tables in model space. ReadTxtPrint maps a requested file name to a path and a
' left-padding width taken from IniApp.ini, then returns the file's lines as an ArrayList. The
' PrintLayout1 and PrintLayout4 commands pass that list to formatting routines, and PrintLayout4
' chooses between two of them from the PadraoTabela setting. PrintLayout_TableTrifilar builds a
' table straight from pipe-delimited rows, sizes its columns from configuration and text length,
' and returns the new table's handle. Settings come from My.Settings and from INI values read
' through Galravan_GetCfg, and empty values are replaced by built-in defaults.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.EditorInput
Imports System.IO
Imports System.Text

Partial Public Class LibraryTable

    ''' <summary>
    ''' Returns an ArrayList of the file's lines, or Nothing after showing a message box when
    ''' reading fails. TypeFile must equal one of the three file-name settings. Any other value
    ''' leaves LogPath empty, so opening the reader fails and Nothing is returned.
    ''' </summary>
    Public Function ReadTxtPrint(ByVal TypeFile As String)
        Dim LogPath As String = ""
        Dim al As New ArrayList
        Dim countLine As Int16 = 0 ' Inicializa o contador
        Dim line As String
        Dim ListInfo As New List(Of String)
        Dim Combine As String = ""

        Dim TamTextoAjuste As Integer = 0

        Dim textEncoding As System.Text.Encoding = System.Text.Encoding.Default

        Try

            Select Case TypeFile

                ' FilePrint and PrintLayout1 share the EspacoVazio_PrintRelatorio1 padding value,
                ' and only PrintLayout4 reads its own key.
                Case My.Settings.FilePrint
                    LogPath = GetAppInstall() & My.Settings.FilePrint.ToString
                    ' Prefixing "0" lets an empty INI value parse as 0, and "5" becomes "05",
                    ' which is still 5. The INI file is read from the install folder.
                    TamTextoAjuste = Integer.Parse("0" & Galravan_GetCfg("Layout", "EspacoVazio_PrintRelatorio1", GetAppInstall() & "IniApp.ini").ToString)

                Case My.Settings.PrintLayout1
                    LogPath = GetAppInstall() & My.Settings.PrintLayout1.ToString
                    TamTextoAjuste = Integer.Parse("0" & Galravan_GetCfg("Layout", "EspacoVazio_PrintRelatorio1", GetAppInstall() & "IniApp.ini").ToString)

                Case My.Settings.PrintLayout4
                    LogPath = GetAppInstall() & My.Settings.PrintLayout4.ToString
                    TamTextoAjuste = Integer.Parse("0" & Galravan_GetCfg("Layout", "EspacoVazio_PrintRelatorio4", GetAppInstall() & "IniApp.ini").ToString)

            End Select

            ' The loop includes TamTextoAjuste itself, so the prefix is one space longer than the
            ' setting: a value of 3 gives four spaces, and an empty or 0 value still gives one
            ' space.
            For ind = 0 To TamTextoAjuste

                Combine = " " & Combine

            Next

            Using SR As New StreamReader(LogPath, textEncoding)


                line = SR.ReadLine()

                ' For PrintLayout1 the first line is read and thrown away. For the other files it
                ' becomes the first item, with no padding prefix and no TextoBody check.
                If TypeFile = My.Settings.PrintLayout1.ToString Then

                ElseIf line IsNot Nothing Then
                    al.Add(line.ToString())

                End If


                ' The condition tests the line read on the previous pass, so an empty file never
                ' enters the loop and yields an empty list. The last pass reads Nothing, adds
                ' nothing and then ends the loop.
                Do While (Not line Is Nothing)

                    line = SR.ReadLine()

                    If line IsNot Nothing Then
                        ' Lines equal to the TextoBody setting are dropped, compared
                        ' case-insensitively by lowering both sides.
                        If line.ToLower <> My.Settings.TextoBody.ToLower Then
                            al.Add(Combine & line.ToString)
                        End If

                    End If

                    countLine = countLine + 1

                Loop

                Return al

            End Using

        Catch Ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Erro de leitura de arquivo - Impressão - " & Ex.Message, MsgBoxStyle.Information, "Erro")
            Return Nothing
        Catch Ex As System.Exception
            MsgBox("Erro de leitura de arquivo - Impressão - " & Ex.Message, MsgBoxStyle.Information, "Erro")
            Return Nothing
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Reads the PrintLayout4 file and always sends it to PrintLayout4_NoFormat, whatever the
    ''' PadraoTabela setting holds.
    ''' </summary>
    Public Sub PrintLayout4_HOMOLOGACAO()
        Dim articleParagraph As New System.Collections.ArrayList
        Dim dSet As Object = ReadTxtPrint(My.Settings.PrintLayout4.ToString)
        PrintLayout4_NoFormat(dSet)
    End Sub

    ''' <summary>
    ''' Registered as the AutoCAD command PrintLayout4. A PadraoTabela value of "0" sends the lines
    ''' to PrintLayout4_NoFormat, and any other value sends them to FormatarTabela_Layout4 with the
    ''' fixed parameter list built below.
    ''' </summary>
    <CommandMethod("PrintLayout4")>
    Public Sub PrintLayout4()
        Dim articleParagraph As New System.Collections.ArrayList
        Dim dSet As Object = ReadTxtPrint(My.Settings.PrintLayout4.ToString)
        ' Unlike the padding settings, PadraoTabela is read from Diretorio as given, without
        ' appending IniApp.ini.
        Dim Definicao As String = Galravan_GetCfg("Layout", "PadraoTabela", Diretorio)

        ' An empty setting is written back as "0", so the first run stores the default and later
        ' runs read it from the file.
        If Definicao = "" Then
            Definicao = "0"

            Call ModLibraryTable.Galravan_SetCfg("Layout", "PadraoTabela", Definicao, Diretorio)

        End If

        ' The list is positional and FormatarTabela_Layout4 receives it in this order.
        ' PrintLayout1 builds the same list except for its last item.
        articleParagraph.Add(5)
        articleParagraph.Add(4)
        articleParagraph.Add(3)
        articleParagraph.Add(20)
        articleParagraph.Add("S")
        articleParagraph.Add("Titulo da tabela teste")
        articleParagraph.Add(2)


        Select Case Definicao

            Case "0"
                PrintLayout4_NoFormat(dSet)
            Case Else
                FormatarTabela_Layout4(articleParagraph, dSet)
        End Select


    End Sub

    ''' <summary>
    ''' Registered as the AutoCAD command Homologacao. It draws a sample table of three rows with
    ''' three fields each. Its position (100, 50, 0) has nonzero X and Y and a zero Z, so
    ''' PrintLayout_TableTrifilar places it there without prompting.
    ''' </summary>
    <CommandMethod("Homologacao")>
    Public Sub Homologacao()


        Dim DataSet As New ArrayList


        DataSet.Add("0|12|Testes 1")
        DataSet.Add("1|145|Testes para linhas 1 - hgdhghgdhg msndmnkmsndk")
        DataSet.Add("33|55|Testes 1 outras ultima ")

        PrintLayout_TableTrifilar(DataSet, 100, 50, 0)

    End Sub


    ''' <summary>
    ''' Builds a model-space table with one row per item and one column per pipe-separated field,
    ''' then returns the table's handle as a string. It returns Nothing for a null or empty list,
    ''' when the user cancels the point prompt, or after a message for an AutoCAD runtime error.
    ''' Other exception types reach the caller. Every row must split into no more fields than the
    ''' first row, because the columns and TabColsize are sized from the first row only.
    ''' </summary>
    Function PrintLayout_TableTrifilar(ByVal ArrayInfo As ArrayList, ByVal X As Double, ByVal Y As Double, ByVal Z As Double)

        Dim Db As Database = HostApplicationServices.WorkingDatabase

        Dim FcolorTable As String
        Dim BcolorTable As String

        Dim sizeline As Double = 0
        Dim SpacingLine As Double 'Espaço entre linhas
        Dim SizeCols As Double 'Tamanho das colunas
        Dim MarginLeft As Double = 0 'Margem esquerda

        FcolorTable = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")
        BcolorTable = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")


        Dim Letter As String = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio1", GetAppInstall() & "IniApp.ini")
        Dim ColorBorder As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio1", GetAppInstall() & "IniApp.ini")


        Dim h As String = "" 'Handle da tabela

        Try

            If ArrayInfo Is Nothing Then
                Return Nothing
            Else
                If ArrayInfo.Count <= 0 Then Return Nothing
            End If

            ' When the method returns before Commit, disposing the transaction aborts it, so no
            ' table is added to the drawing.
            Using tr As Transaction = Db.TransactionManager.StartTransaction()

                Dim bt As BlockTable, btr As BlockTableRecord
                bt = tr.GetObject(Db.BlockTableId, OpenMode.ForRead)

                Dim id As ObjectId
                id = bt(BlockTableRecord.ModelSpace)

                btr = tr.GetObject(id, OpenMode.ForWrite)

                Dim acTable As New Autodesk.AutoCAD.DatabaseServices.Table

                acTable.TableStyle = Db.Tablestyle


                Dim dr As Integer = ArrayInfo.Count
                Dim dc As Byte = 1
                ' One column fewer than the field count is inserted. The fill loop writes one cell
                ' per field, so it relies on the column the table already has to hold the last
                ' field.
                Dim ColCount As Integer = ArrayInfo(0).ToString.Split("|").Length - 1


                SpacingLine = 3
                SizeCols = 50

                Dim letraalt As Byte = 1
                Dim LineText As String = ""


                ' The first argument is the insert index, so sizeline and MarginLeft, both 0, put
                ' the new rows (height 3) and columns (width 50) at the front.
                acTable.InsertRows(sizeline, SpacingLine, dr)
                acTable.InsertColumns(MarginLeft, SizeCols, ColCount)

                acTable.SetRowHeight(SpacingLine)
                acTable.SetColumnWidth(SizeCols)


                ' ACI 7 is used when no border colour is configured. The string is converted
                ' implicitly to the colour index.
                If ColorBorder = "" Then ColorBorder = "7"

                Dim colorBK As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, ColorBorder)

                Dim border As CellBorder

                ' Setting the colour through acTable.Cells applies it to the left, right, top and
                ' bottom borders of every cell.
                border = acTable.Cells.Borders.Left
                border.Color = colorBK
                border = acTable.Cells.Borders.Right
                border.Color = colorBK
                border = acTable.Cells.Borders.Top
                border.Color = colorBK
                border = acTable.Cells.Borders.Bottom
                border.Color = colorBK

                Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Dim ed As Editor = acDoc.Editor

                Dim row As Int16 = 0

                ' A given point is used only when X and Y are both nonzero and Z is zero. For
                ' example, (100, 50, 0) is used directly, while (0, 50, 0) or (100, 50, 1) falls
                ' back to asking the user for a point.
                If X <> 0 And Y <> 0 And Z = 0 Then
                    Dim ptOrigin = New Point3d(X, Y, Z)
                    acTable.Position = ptOrigin
                Else

                    Dim SelPoint As PromptPointResult
                    SelPoint = ed.GetPoint(vbLf & "Selecione o ponto de inserção da tabela : ")
                    If SelPoint.Status = PromptStatus.OK Then
                        acTable.Position = SelPoint.Value
                    Else
                        ed.WriteMessage("Comando cancelado pelo usuário...")
                        Return Nothing
                    End If

                End If

                Dim ColIndex As Integer = 0
                Dim RowIndex As Integer = 0
                Dim ColuRedux As Integer = 0

                Dim _Width_Col1 As Double = 0
                Dim _Width_Col2 As Double = 0

                Dim TabColsize As New ArrayList

                ' Each column starts at a length of 1, so the SizeTemp > 0 check in the fill loop
                ' always holds.
                For i = 0 To ArrayInfo(0).ToString.Split("|").Length - 1

                    TabColsize.Add(1)

                Next


                ColIndex = 0

                ' The first two columns get fixed widths from the EsquemaTrifilar section, with 2
                ' and 4 used when a value is empty or 0. The fill loop resizes only columns from
                ' index 2 on, so these widths are kept.
                _Width_Col1 = Double.Parse("0" & Galravan_GetCfg("EsquemaTrifilar", "LenColuna1", Diretorio))
                _Width_Col2 = Double.Parse("0" & Galravan_GetCfg("EsquemaTrifilar", "LenColuna2", Diretorio))

                If _Width_Col1 = 0 Then _Width_Col1 = 2
                If _Width_Col2 = 0 Then _Width_Col2 = 4

                acTable.Columns(0).Width = _Width_Col1
                acTable.Columns(1).Width = _Width_Col2


                Dim ratio As Double = 0.85
                ' Ratio comes from Diretorio & "IniApp.ini" and falls back to 0.85 when it is
                ' empty or 0. This parse replaces the 0.85 set just above.
                ratio = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio & "IniApp.ini"))
                If ratio = 0 Then ratio = 0.85

                Dim mtex = New MText()

                ' TabColsize holds the longest cell text seen so far in each column, so every
                ' column from index 2 on is sized from the longest text in that column. For
                ' example, 45 characters with ActualHeight 1 and ratio 0.85 give a width of 38.25.
                Dim SizeTemp As Double = 0
                Dim WidthBufferColSize As Double = 0

                For Each col In ArrayInfo

                    For Each vItems In col.ToString().Split("|")
                        ' Every cell gets text height 1, the height the width calculation assumes.
                        acTable.Cells.Item(RowIndex, ColIndex).TextHeight = 1
                        acTable.Cells.Item(RowIndex, ColIndex).TextString = vItems

                        ' The MText serves only to measure the cell text and is never added to the
                        ' database.
                        mtex.Contents = acTable.Cells.Item(RowIndex, ColIndex).TextString
                        WidthBufferColSize = mtex.ActualHeight * ratio

                        SizeTemp = CDbl(TabColsize(ColIndex))
                        If SizeTemp < acTable.Cells.Item(RowIndex, ColIndex).TextString.Length Then

                            SizeTemp = acTable.Cells.Item(RowIndex, ColIndex).TextString.Length
                            TabColsize(ColIndex) = SizeTemp

                        End If

                        If ColIndex >= 2 Then
                            If SizeTemp > 0 Then
                                acTable.Columns(ColIndex).Width = (SizeTemp * WidthBufferColSize)
                                acTable.Columns(ColIndex).Alignment = CellAlignment.MiddleLeft
                            End If
                        End If

                        ColIndex = ColIndex + 1

                    Next

                    mtex.Rotation = (90)


                    RowIndex = RowIndex + 1
                    ColIndex = 0
                    ColuRedux = 0
                Next

                ' The rows went in ahead of the row the table already had, so after dr data rows
                ' that leftover row sits at index dr and is removed here.
                acTable.DeleteRows(dr, 1)


                If FcolorTable = "" Then FcolorTable = "7"
                If BcolorTable = "" Then BcolorTable = "161"
                If Letter = "" Then Letter = "60"

                ''====================================================
                ''Enviar objetos
                '<<<<<<<<<<<<<<<<<<<<<<<<<<<SESSÂO DE PRINT>>>>>>>>>>>>>>>>>>>>>>>>>>>
                Dim print_table_layout As String = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")
                Dim print_table_layout_color As Object = Galravan_GetCfg("Layout", "PrintRelatorioColor", GetAppInstall() & "IniApp.ini")

                System.Windows.Forms.Application.DoEvents()

                ' The layout is generated before the table is appended. The entity is then added
                ' to model space, registered with the transaction and committed.
                acTable.GenerateLayout()

                btr.AppendEntity(acTable)
                tr.AddNewlyCreatedDBObject(acTable, True)
                tr.Commit()


                Dim ScaleX As Double
                Dim ScaleY As Double
                Dim ScaleZ As Double

                System.Windows.Forms.Application.DoEvents()

                ScaleX = 1
                ScaleY = 1
                ScaleZ = 1

                ' The handle is read once the entity is in the database and is returned as its
                ' hexadecimal string.
                h = acTable.Handle().ToString

            End Using

            Return h

        Catch Ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Restrição de inserção - " & Ex.Message & " - Inserção de tabela", MsgBoxStyle.Information, "Restrição de inserção")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Registered as the AutoCAD command PrintLayout1. ReadTxtPrint drops the file's first line for
    ''' this layout. The result goes to FormatarTabela_Layout1 as it is, including Nothing after a
    ''' read error.
    ''' </summary>
    <CommandMethod("PrintLayout1")>
    Public Sub PrintLayout1()
        Dim articleParagraph As New System.Collections.ArrayList
        Dim dSet As Object = ReadTxtPrint(My.Settings.PrintLayout1.ToString)

        articleParagraph.Add(5)
        articleParagraph.Add(4)
        articleParagraph.Add(3)
        articleParagraph.Add(20)
        articleParagraph.Add("S")
        articleParagraph.Add("Titulo da tabela teste")
        articleParagraph.Add(1)


        FormatarTabela_Layout1(articleParagraph, dSet)

    End Sub

End Class
