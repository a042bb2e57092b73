' Builds an AutoCAD table in model space from a title and two DataTables, then queues a command
' that rescales it. A second part is a command that resizes a table's columns to fit their text.
' FormatarTabela_LayoutFotoV first appends the first three fields of each body row to the header
' DataTable, so one row list drives the whole layout. That layout is a merged title row, a merged
' row showing the second field of the first data row, then one table row per data row. Text
' styles, margins, colours, ratios and the target layer come from IniApp.ini in the install
' folder, and several empty values are written back as defaults. ChangeTableColumnsWidths can be
' run as a command or called with an ObjectId, and it sets each column width to the longest text
' length times a per-character width taken from cell (1,0).
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime.__GsRx
Imports System.Reflection.MethodBase
Imports System.Net.Mime.MediaTypeNames

Partial Public Class LibraryTable
    ''' <summary>
    ''' Requires at least three fields in every row of both DataTables, since indexes 0 to 2 are
    ''' read. ArrayLayoutCab is changed in place: the body rows stay appended to it after the call.
    ''' </summary>
    Public Sub FormatarTabela_LayoutFotoV(TitleTable As String, SubTitTable As String, ArrayLayoutCab As DataTable, ArrayLayoutBody As DataTable)

        ' Only AutoCAD runtime exceptions are caught and shown in a message box; any other
        ' exception type propagates to the caller.
        Try

            '------------------------------------- Cria a tabela no CAD ---------------------------
            Dim db As Database = HostApplicationServices.WorkingDatabase

            ' Install path used as the folder prefix of IniApp.ini for the margin settings below.
            Dim pAppInstall As String = Component_Library.GetAppInstall()
            '-------------------------------------- fim --------------------------------------

            '-------------------------------------------------------------------------

            '------------------------------------ Inicio montar coluunas para totais --------Vincular dados ao CAD
            Dim CountLin As Double = 0
            ' Insertion indexes for the new rows and columns; CountLin later tracks which table
            ' row is being written.
            Dim CountCol As Double = 0
            ' Captured before the body rows are appended, so it counts only the header rows.
            ' Example: 3 header rows and 5 body rows give CountLinCab = 3, while Rows.Count
            ' becomes 8.
            Dim CountLinCab As Integer = ArrayLayoutCab.Rows.Count
            ' Each setting is read from section Layout of IniApp.ini; the code below treats an
            ' empty result as unset.
            Dim BordaTabela As String = ModFramework.Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", Component_Library.GetAppInstall + "IniApp.ini")
            Dim Estilo_PrintRelatorio4_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", Component_Library.GetAppInstall + "IniApp.ini")
            Dim Estilo_PrintRelatorio4_SubTitulo As String = ModFramework.Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", Component_Library.GetAppInstall + "IniApp.ini")
            Dim Estilo_PrintRelatorio4_Corpo As String = ModFramework.Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", Component_Library.GetAppInstall + "IniApp.ini")

            ' Starting data-row height; it is replaced by a tenth of the title text height once
            ' the title is measured.
            Dim LarguraColuna_PrintRelatorio4 As Double = 0.16
            '.................................................................
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim ed As Editor = doc.Editor

            ' Copies the first three fields of each body row to the end of the header table, so
            ' headers and body share one row list indexed by the fill loop.
            For Each RowTitle As DataRow In ArrayLayoutBody.Rows
                Dim row As DataRow = ArrayLayoutCab.NewRow()
                row(0) = RowTitle(0).ToString()
                row(1) = RowTitle(1).ToString()
                row(2) = RowTitle(2).ToString()
                ArrayLayoutCab.Rows.Add(row)
            Next

            '-------------------------------------Definindo tamanho da célula cab-------------------
            If Not IsNumeric(BordaTabela) Then
                ' Assigning 7 stores the string "7", so an empty or non-numeric border setting
                ' falls back to ACI colour 7.
                BordaTabela = 7
            End If
            '..................................................................................................
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim bt As BlockTable = DirectCast(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                ' Opened for write because the finished table is appended to model space.
                Dim btr As BlockTableRecord = DirectCast(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

                Dim tb As Table = New Table
                tb.TableStyle = db.Tablestyle
                ' Number of data rows plus two; row 0 holds the title, and the row at index MaxRow
                ' is never filled by the loop and is deleted after the merges.
                Dim MaxRow As Integer = ArrayLayoutCab.Rows.Count + 2
                ' Column count passed to InsertColumns; the fill loops address columns 0 to ColA,
                ' so three columns are written per row.
                Dim nc As Byte = 2
                Dim ColA As Integer = nc
                ' Initial size of every cell; row heights are overridden per row, and the column
                ' width of 20 later sets the height of row 1.
                Dim AltCelula As Double = 3
                Dim LargCelula As Double = 20

                'Determinando como faz o calculo da tabela
                Dim TextoFormatacaoSup As String = "Impressão de relatório"
                Dim CorFonte As Byte = 2

                ' CountLin and CountCol are still 0 here, so the rows and columns go in at the
                ' start of the table.
                tb.InsertRows(CountLin, AltCelula, MaxRow)
                tb.InsertColumns(CountCol, LargCelula, ColA)

                tb.SetRowHeight(AltCelula)
                tb.SetColumnWidth(LargCelula)

                '-------------------------------Fim das modificações--------------------------
                '........... deu trabalho... kkk

                '........................... Geração automatizada final .......................


                '-------------------------------------- inicio definir espessura borda da tabela -----------------------

                '.........configurando borda padrão...................
                If BordaTabela = "" Then
                    BordaTabela = "7"
                End If

                'isso é importante para mudanças nas bordas...fica como padrão por enquanto
                Dim pColortable As String = ""

                '------------------------fim -------------------------------

                '................................................................
                'adicionando title wwwwww daqui pra baixo
                Dim vllColor As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, BordaTabela)


                ' The same ACI colour, converted from the BordaTabela string, is applied to the
                ' left, right, top and bottom borders of the whole cell range.
                Dim objBorder As Autodesk.AutoCAD.DatabaseServices.CellBorder

                objBorder = tb.Cells.Borders.Left
                objBorder.Color = vllColor

                objBorder = tb.Cells.Borders.Right
                objBorder.Color = vllColor

                objBorder = tb.Cells.Borders.Top
                objBorder.Color = vllColor

                objBorder = tb.Cells.Borders.Bottom
                objBorder.Color = vllColor

                '......................definindo espaços internos nas células..............................
                Dim EspacoLinhas As Double = 0
                '......obtendo espaços define no arquivo de configuração.....
                Dim EspacoLinha = 0.95
                ' Prefixing "0" makes an empty setting parse as 0, which selects the 0.95 default
                ' and saves it back. A value such as "1.2" becomes "01.2" and still parses as 1.2.
                EspacoLinha = Double.Parse("0" & ModFramework.Galravan_GetCfg("Layout", "Ratio", Component_Library.GetAppInstall + "IniApp.ini"))
                If EspacoLinha = 0 Then
                    EspacoLinha = 0.95
                    ModFramework.Galravan_SetCfg("Layout", "Ratio", 0.95, Component_Library.GetAppInstall + "IniApp.ini")
                End If
                '.........................................

                Dim MargemEsquerda As Object = ModFramework.Galravan_GetCfg("Layout", "MargemEsquerda", pAppInstall + "IniApp.ini").ToString()
                ' Margins are kept as the strings read from the file and converted to Double where
                ' they are passed to SetMargin and the cell-margin properties.
                Dim MargemDireita As Object = ModFramework.Galravan_GetCfg("Layout", "MargemDireita", pAppInstall + "IniApp.ini").ToString()
                Dim MargemTop As Object = ModFramework.Galravan_GetCfg("Layout", "MargemTop", pAppInstall + "IniApp.ini").ToString()
                Dim MargemBottom As Object = ModFramework.Galravan_GetCfg("Layout", "MargemBottom", pAppInstall + "IniApp.ini").ToString()
                Dim MargemHorizontal As Object = ModFramework.Galravan_GetCfg("Layout", "MargemHorizontal", pAppInstall + "IniApp.ini").ToString()
                Dim MargemVertical As Object = ModFramework.Galravan_GetCfg("Layout", "MargemVertical", pAppInstall + "IniApp.ini").ToString()

                '......se for vazio atribui valor...
                If Not (IsNumeric(MargemEsquerda)) Then
                    ' An empty or non-numeric margin becomes 0.5 and is saved, so the next run
                    ' reads a numeric value; the same applies to each margin below.
                    MargemEsquerda = 0.5
                    ModFramework.Galravan_SetCfg("Layout", "MargemEsquerda", MargemEsquerda, pAppInstall + "IniApp.ini").ToString()
                End If

                If Not (IsNumeric(MargemDireita)) Then
                    MargemDireita = 0.5
                    ModFramework.Galravan_SetCfg("Layout", "MargemDireita", MargemDireita, pAppInstall + "IniApp.ini").ToString()
                End If

                If Not (IsNumeric(MargemTop)) Then
                    MargemTop = 0.5
                    ModFramework.Galravan_SetCfg("Layout", "MargemTop", MargemTop, pAppInstall + "IniApp.ini").ToString()
                End If

                If Not (IsNumeric(MargemBottom)) Then
                    MargemBottom = 0.5
                    ModFramework.Galravan_SetCfg("Layout", "MargemBottom", MargemBottom, pAppInstall + "IniApp.ini").ToString()
                End If

                If Not (IsNumeric(MargemHorizontal)) Then
                    MargemHorizontal = 0.5
                    ModFramework.Galravan_SetCfg("Layout", "MargemHorizontal", MargemHorizontal, pAppInstall + "IniApp.ini").ToString()
                End If

                If Not (IsNumeric(MargemVertical)) Then
                    MargemVertical = 0.5
                    ModFramework.Galravan_SetCfg("Layout", "MargemVertical", MargemVertical, pAppInstall + "IniApp.ini").ToString()
                End If
                '..............................
                CountLin += 1

                ' Row 0 holds the title with its own four margins, while the horizontal and
                ' vertical cell margins are set for the whole table.
                tb.Cells(0, 0).TextString = TitleTable.ToString()
                tb.SetMargin(0, 0, CellMargins.Left, MargemEsquerda)
                tb.SetMargin(0, 0, CellMargins.Right, MargemDireita)
                tb.SetMargin(0, 0, CellMargins.Top, MargemTop)
                tb.SetMargin(0, 0, CellMargins.Bottom, MargemBottom)
                tb.HorizontalCellMargin = MargemHorizontal
                tb.VerticalCellMargin = MargemVertical

                ' A detached MText holding the title is used only to measure its ActualHeight.
                Dim mtxTitle As New MText
                mtxTitle.Contents = tb.Cells(0, 0).TextString
                ' Parsed with the same "0" prefix as Ratio; an empty or zero value falls back to
                ' 1.15, which is saved back.
                Dim RatioTit = Double.Parse("0" & ModFramework.Galravan_GetCfg("Layout", "RatioTit", Component_Library.GetAppInstall + "IniApp.ini"))
                If RatioTit = 0 Then
                    RatioTit = 1.15
                    ModFramework.Galravan_SetCfg("Layout", "RatioTit", 1.15, Component_Library.GetAppInstall + "IniApp.ini")
                End If
                ' The title text height is the measured height times RatioTit, and data rows get a
                ' tenth of that. With ActualHeight 2 and RatioTit 1.15, the title is 2.3 high and
                ' the data rows 0.23. A measured height of 0 makes both 0, and the rows then fall
                ' back to 0.16.
                EspacoLinhas = mtxTitle.ActualHeight * RatioTit
                LarguraColuna_PrintRelatorio4 = EspacoLinhas / 10
                DirectCast(tb.Cells(0, 0), Autodesk.AutoCAD.DatabaseServices.CellRange).TextHeight = New System.Nullable(Of Double)(EspacoLinhas)

                '..................Definindo estilos.......................
                ' Set the text style
                Dim pTextStyle As String = Estilo_PrintRelatorio4_Titulo
                ' The title style falls back to Standard when the setting is empty or no style of
                ' that name exists in the drawing.
                Dim txtStyleTable As TextStyleTable =
                    CType(tr.GetObject(db.TextStyleTableId, OpenMode.ForRead), TextStyleTable)

                If pTextStyle = "" Then pTextStyle = "Standard"
                If (Not txtStyleTable.Has(pTextStyle)) Then
                    pTextStyle = "Standard"
                Else

                End If

                Dim textStyleId As ObjectId

                tb.Cells(0, 0).Contents(0).TextStyleId = txtStyleTable(pTextStyle)
                '..............................................


                ' Assign an alignment to the cell (A cell rage of 1 is used)

                DirectCast(tb.Cells(0, 0), Autodesk.AutoCAD.DatabaseServices.CellRange).Alignment = New System.Nullable(Of CellAlignment)(Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleCenter)
                ' Get the point to insert the table at
                Dim insPtRes As PromptPointResult =
                ed.GetPoint("Selecione o ponto de inserção da tabela : ")
                ' If the insertion point is valid, assign it to the new # table
                If (insPtRes.Status = PromptStatus.OK) Then
                    ' On any status other than OK, the table is disposed and the method leaves.
                    ' The Using block then ends the transaction without a commit, so nothing is
                    ' added to the drawing.
                    tb.Position = insPtRes.Value
                Else
                    ed.WriteMessage("Comando cancelado pelo usuário...")
                    tb.Dispose()
                    Exit Sub
                End If
                '.....................Fim  esta parte....................

                '-------------------------------------Definindo tamanho da célula-------------------
                '........................... Geração automatizada final .......................
                Dim mtext As New MText
                Dim mTextAux As New MText
                Dim pPrintTitle As Boolean = True

                Dim RatioTitAux = Double.Parse("0" & ModFramework.Galravan_GetCfg("Layout", "RatioTit", Component_Library.GetAppInstall + "IniApp.ini"))
                If RatioTitAux = 0 Then
                    RatioTitAux = 1.15
                    ModFramework.Galravan_SetCfg("Layout", "RatioTit", 1.15, Component_Library.GetAppInstall + "IniApp.ini")
                End If


                ' Header and body styles are looked up per cell; an empty header setting becomes
                ' Standard, and a style missing from the drawing leaves the cell's current style.
                Dim pTextStyleCab As String = Estilo_PrintRelatorio4_SubTitulo
                Dim txtStyleTableCab As TextStyleTable =
                    CType(tr.GetObject(db.TextStyleTableId, OpenMode.ForRead), TextStyleTable)
                Dim textStyleIdCab As ObjectId
                ' Running maximum of the column widths for the row filled at i = 1. It starts at
                ' 1, so this rule never lowers that row below 1.
                Dim HeightRowWithPhoto As Double = 1
                ' Becomes 1 once the last header row has been written, shifting every later table
                ' row down by one relative to i.
                Dim countDelete As Integer = 0

                If pTextStyleCab = "" Then pTextStyleCab = "Standard"
                '.......................................................
                For i As Integer = CountLin To MaxRow - 1
                    ' Before the last header row, the table row equals i; from then on it is i +
                    ' 1.
                    CountLin = i + countDelete
                    ' Table row i (after the title) holds data row i - 1. This stops at the end of
                    ' the data, so the last value of MaxRow - 1 is never reached.
                    If ArrayLayoutCab.Rows.Count < i Then Exit For
                    ' At the last header row, its three fields are written left-aligned to table
                    ' row i, and CountLin advances. The column loop below then writes the same
                    ' data row again into row i + 1. Example: with CountLinCab = 3, data row 2
                    ' lands in table rows 3 and 4, and data row 3 in table row 5.
                    If i = CountLinCab Then
                        TextoFormatacaoSup = ArrayLayoutCab.Rows(i - 1)(0).ToString()

                        ' A zero height left by the title measurement falls back to 0.16.
                        If LarguraColuna_PrintRelatorio4 = 0 Then
                            LarguraColuna_PrintRelatorio4 = 0.16
                        End If

                        tb.Rows(CountLin).Height = LarguraColuna_PrintRelatorio4

                        DirectCast(tb.Cells(CountLin, 0), Autodesk.AutoCAD.DatabaseServices.CellRange).Alignment = New System.Nullable(Of CellAlignment)(Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft)
                        tb.Cells(CountLin, 0).TextString = ArrayLayoutCab.Rows(i - 1)(0).ToString()
                        DirectCast(tb.Cells(CountLin, 1), Autodesk.AutoCAD.DatabaseServices.CellRange).Alignment = New System.Nullable(Of CellAlignment)(Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft)
                        tb.Cells(CountLin, 1).TextString = ArrayLayoutCab.Rows(i - 1)(1).ToString()
                        DirectCast(tb.Cells(CountLin, 2), Autodesk.AutoCAD.DatabaseServices.CellRange).Alignment = New System.Nullable(Of CellAlignment)(Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft)
                        tb.Cells(CountLin, 2).TextString = ArrayLayoutCab.Rows(i - 1)(2).ToString()
                        CountLin += 1
                        countDelete = 1
                    End If

                    '..............................................

                    For nColuna As Integer = 0 To ColA
                        ' Every cell of the current row starts at text height 1 before its style
                        ' and content are set.
                        DirectCast(tb.Cells(CountLin, nColuna), Autodesk.AutoCAD.DatabaseServices.CellRange).TextHeight = New System.Nullable(Of Double)(1)

                        ' '....................Definindo o espaço interno da linha.................................

                        tb.SetMargin(CountLin, nColuna, CellMargins.Left, MargemEsquerda)
                        tb.SetMargin(CountLin, nColuna, CellMargins.Right, MargemDireita)
                        tb.SetMargin(CountLin, nColuna, CellMargins.Top, MargemTop)
                        tb.SetMargin(CountLin, nColuna, CellMargins.Bottom, MargemBottom)


                        ' The row filled at i = 1 takes the header style and shows the second
                        ' field of data row 0 in all three columns. A leading ¹ turns the content
                        ' a quarter turn, and the markers ¹ ² ³ are removed and the text trimmed.
                        ' An empty field makes Substring throw an exception that the AutoCAD-only
                        ' catch does not handle.
                        If i = 1 Then
                            If txtStyleTableCab.Has(pTextStyleCab) Then
                                textStyleIdCab = txtStyleTableCab(pTextStyleCab)
                                tb.Cells(CountLin, nColuna).Contents(0).TextStyleId = textStyleIdCab
                            End If
                            TextoFormatacaoSup = ArrayLayoutCab.Rows(0)(1).ToString()

                            If TextoFormatacaoSup.ToString().Substring(0, 1) = "¹" Then
                                tb.Cells(CountLin, nColuna).Contents(0).Rotation = Math.PI / 2
                            End If

                            tb.Cells(CountLin, nColuna).TextString = TextoFormatacaoSup.Replace("¹", "").Replace("²", "").Replace("³", "").Trim()


                            ' The row height grows to the widest column seen so far; with every
                            ' column 20 wide, the row becomes 20 high, giving square cells.
                            If HeightRowWithPhoto < tb.Columns(nColuna).Width Then
                                HeightRowWithPhoto = tb.Columns(nColuna).Width
                                tb.Rows(CountLin).Height = HeightRowWithPhoto
                            End If
                        Else


                            ' Body cells use the configured body style when it exists; otherwise
                            ' the cell keeps its current style.
                            pTextStyle = Estilo_PrintRelatorio4_Corpo
                            txtStyleTable = CType(tr.GetObject(db.TextStyleTableId, OpenMode.ForRead), TextStyleTable)

                            If pTextStyle = "" Then pTextStyle = "Standard"
                            If (txtStyleTable.Has(pTextStyle)) Then
                                textStyleId = txtStyleTable(pTextStyle)
                                tb.Cells(CountLin, nColuna).Contents(0).TextStyleId = textStyleId
                            Else
                                pTextStyle = "Standard"
                            End If
                            ' Fields are taken from data row i - 1 by column index, so after the
                            ' shift, table row i + 1 shows data row i - 1.
                            TextoFormatacaoSup = ArrayLayoutCab.Rows(i - 1)(nColuna).ToString
                            If LarguraColuna_PrintRelatorio4 = 0 Then
                                LarguraColuna_PrintRelatorio4 = 0.16
                            End If

                            tb.Rows(CountLin).Height = LarguraColuna_PrintRelatorio4

                            DirectCast(tb.Cells(CountLin, nColuna), Autodesk.AutoCAD.DatabaseServices.CellRange).Alignment = New System.Nullable(Of CellAlignment)(Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft)
                            ' The superscript markers are stripped here too, but unlike the row
                            ' filled at i = 1 the text is neither trimmed nor rotated.
                            TextoFormatacaoSup = TextoFormatacaoSup.ToString().Replace("¹", "").Replace("²", "").Replace("³", "")
                            tb.Cells(CountLin, nColuna).TextString = TextoFormatacaoSup

                        End If 'If i = 1 Then

                        '....................Merge as linhas de colunas cabeçalhos fora da linha 1..........
                        If pPrintTitle Then
                            ' Rows above the last header row get columns 1 and 2 merged, leaving
                            ' column 0 as a separate cell; the merge is issued on each column
                            ' pass.
                            If CountLin < CountLinCab Then
                                Dim mergCell As CellRange
                                If CountLinCab = CountLin Then
                                    mergCell = CellRange.Create(tb, CountLin, 0, CountLin, 2)
                                Else
                                    mergCell = CellRange.Create(tb, CountLin, 1, CountLin, 2)
                                End If

                                tb.MergeCells(mergCell)
                                '' Perform the merge
                            End If
                        End If
                        '.........................................
                    Next nColuna
                Next i
                '............. Configurando o cabeçalho ...................
                '.............merging content ....................

                '.................Finalizando mergindo a tabela......
                Dim MergeAction As CellRange
                ' Rows 0 and 1 are merged across all columns only after filling, so each shows as
                ' one cell spanning the table width.
                MergeAction = CellRange.Create(tb, 0, 0, 0, ColA)
                tb.MergeCells(MergeAction)

                Dim MergeAction2 As CellRange
                MergeAction2 = CellRange.Create(tb, 1, 0, 1, ColA)
                tb.MergeCells(MergeAction2)
                '..............................................
                DirectCast(tb.Cells(MaxRow, 0), Autodesk.AutoCAD.DatabaseServices.CellRange).TextHeight = New System.Nullable(Of Double)(0.5)
                ' Removes row index MaxRow, which the fill loop never writes.
                tb.DeleteRows(MaxRow, 1)

                '.........configurando for color

                '.........configurando background color
                Dim mtxSet As New MText
                Dim EspacoLinhasSet As Double = 0
                ' Title text and background colours are ACI numbers from the settings, defaulting
                ' to 7 and 161. These values are kept as strings and converted when passed to
                ' FromColorIndex.
                Dim ColorFont_PrintRelatorio4_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", Component_Library.GetAppInstall + "IniApp.ini")
                Dim BkgColorFont_PrintRelatorio4_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Titulo", Component_Library.GetAppInstall + "IniApp.ini")
                Dim LarguraCelulaConfig As String = ModFramework.Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio4", Component_Library.GetAppInstall + "IniApp.ini")
                '..............

                Dim ColorFont_PrintRelatorio4_Cabecalho As String = ModFramework.Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", Component_Library.GetAppInstall + "IniApp.ini")
                Dim BkgColorFont_PrintRelatorio4_Cabecalho As String = ModFramework.Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Cabecalho", Component_Library.GetAppInstall + "IniApp.ini")

                '...................................
                If ColorFont_PrintRelatorio4_Titulo = "" Then
                    ColorFont_PrintRelatorio4_Titulo = 7
                End If

                If BkgColorFont_PrintRelatorio4_Titulo = "" Then
                    BkgColorFont_PrintRelatorio4_Titulo = 161
                End If


                If ColorFont_PrintRelatorio4_Cabecalho = "" Then
                    ColorFont_PrintRelatorio4_Cabecalho = 7
                End If

                If BkgColorFont_PrintRelatorio4_Cabecalho = "" Then
                    BkgColorFont_PrintRelatorio4_Cabecalho = 142
                End If

                's.........................................
                If LarguraCelulaConfig = "" Then
                    LarguraCelulaConfig = 60
                End If
                '..................................Implementando setagem da cor de fundo  com base na configuração do estilo............................
                tb.Cells(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, ColorFont_PrintRelatorio4_Titulo)

                ' A background setting of none, in any letter case, leaves the title cell
                ' background unchanged.
                If BkgColorFont_PrintRelatorio4_Titulo.ToLower() <> "none".ToLower() Then
                    tb.Cells(0, 0).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, BkgColorFont_PrintRelatorio4_Titulo)
                End If

                '.........pegando nome da layer.....
                Dim PrintRelatorio As String = ModFramework.Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall + "IniApp.ini")
                Dim ListLayerList As Object
                '.....se existir........
                ListLayerList = LayersToList(Nothing)
                ' The table goes on the configured layer only when the setting is non-empty and a
                ' layer of that name, compared case-insensitively, is among the names returned by
                ' LayersToList; otherwise no layer is assigned here.
                For Each Layername As String In ListLayerList
                    If (Layername.ToString().ToLower = PrintRelatorio.ToLower And Not (PrintRelatorio = "")) Then
                        tb.Layer = PrintRelatorio
                        Exit For
                    End If
                Next
                '................Gera....
                tb.GenerateLayout()

                ' Add the new object to the block table record and the transaction
                btr.AppendEntity(tb)
                ' Registering the new table with the transaction lets the commit below keep it
                ' together with the model space change.
                tr.AddNewlyCreatedDBObject(tb, True)

                ' Fecha a transaçao salvado as mudaças na tabela de blocos (bt)
                'e adicionando nova entidade 'tb' na tabela in modelspace
                tr.Commit()

                ' Processes pending Windows messages before the scale step is prepared.
                System.Windows.Forms.Application.DoEvents()
                '....................................................
                Dim ScaleByPlot As Double = 1
                Dim scale As Double = 1
                Dim ImageProp As Double = 1
                '.... recuperando scale da imagem inserido no CAD
                Dim CurrentHandleImage As String = tb.Handle.ToString()

                ' USERR2 and USERR3 are user real system variables; each replaces its default of 1
                ' only when it reads as numeric.
                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                    ScaleByPlot = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
                End If

                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                    scale = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")
                End If
                '.....definindo escala na imagem...Reduz para 5%
                '....a final eh multiplicar o Print do scale da imagem por finaScale, isso reduz

                ImageProp = ScaleByPlot * scale
                ' A product of 0 falls back to 0.05. Example: USERR2 = 2 and USERR3 = 0.25 give a
                ' factor of 0.5.
                If (ImageProp = 0) Then
                    ImageProp = 0.05
                End If
                ' Builds a LISP expression that runs SCALE on the table found by its handle and
                ' ends the selection with an empty string. The base point is the table's insertion
                ' point from DXF group 10. The factor is written with a dot so that a comma
                ' decimal locale still yields a valid number.
                Dim ScaleByViewport As String = "(command ""scale"" (handent """ & CurrentHandleImage & """) """" (cdr(assoc 10(entget(handent """ & CurrentHandleImage & """)))) " & ImageProp.ToString.Replace(",", ".") & ")"
                ' SendStringToExecute queues the expression without echo, so the scaling runs
                ' after this method returns and outside the committed transaction.
                doc.SendStringToExecute(ScaleByViewport & vbCr, True, False, False)
            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            MsgBox("Restrição ao carregar as informações e impressão de dados - " + ex.Message, MsgBoxStyle.Information, "Imprimir tabela")

        End Try
    End Sub

    ''' <summary>
    ''' Command entry point; it asks for a table and passes it with the active document to the
    ''' overload below.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("ChangeTableColumnsWidths")>
    Public Shared Sub ChangeTableColumnsWidths()
        Dim Doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim peo As New PromptEntityOptions(vbLf & "Select table to fix columns")
        peo.SetRejectMessage(vbLf & "You have to select table...")
        ' False also accepts classes derived from Table; any other entity gets the reject message
        ' and the prompt repeats.
        peo.AddAllowedClass(GetType(Table), False)
        Dim per As PromptEntityResult = Doc.Editor.GetEntity(peo)
        ' A cancel or any other non-OK result ends the command without changes.
        If per.Status = PromptStatus.OK Then ChangeTableColumnsWidths(per.ObjectId, Doc)
    End Sub

    ''' <summary>
    ''' Sets each column width to the longest cell text in that column, counted in characters, times
    ''' an estimated character width; row 0 is left out of the measurement.
    ''' </summary>
    Public Shared Sub ChangeTableColumnsWidths(ByVal ObjIdTable As ObjectId, Doc As Document)
        Try
            Try

                Dim TableId As ObjectId = ObjIdTable
                ' Disposed by the Using block below, so an exception raised inside that block
                ' leaves the table uncommitted.
                Dim current_transaction As Transaction = Doc.TransactionManager.StartTransaction()
                Dim ColumnRatio As String = ModFramework.Galravan_GetCfg("Layout", "RatioColumn", Component_Library.GetAppInstall + "IniApp.ini").ToString()
                ' An empty RatioColumn is saved as 1; a non-numeric value is used as 1.25 for this
                ' run only, without being saved.
                If (ColumnRatio.ToString = "") Then
                    ColumnRatio = "1"
                    ModFramework.Galravan_SetCfg("Layout", "RatioColumn", ColumnRatio, Component_Library.GetAppInstall + "IniApp.ini")
                End If
                If Not (IsNumeric(ColumnRatio)) Then
                    ColumnRatio = CStr(1.25)
                End If

                Using current_transaction

                    'Get get the table object from the ObjectId
                    Dim table_object As Table = TryCast(current_transaction.GetObject(TableId, OpenMode.ForRead), Table)
                    Dim cellValue As New List(Of List(Of Double))

                    Dim tamCellText As Cell
                    ' The text height of cell (1,0) sets the scale for every column; if that cell
                    ' has no height value, .Value throws and the alert dialog shows it.
                    tamCellText = table_object.Cells(1, 0)
                    Dim textHeaderHeight = tamCellText.TextHeight.Value
                    Dim rateModelW As Double = Double.Parse(ColumnRatio)
                    ' Estimated width of one character. Example: text height 0.5 and ratio 1.25
                    ' give 0.625 per character.
                    Dim GlobalScaleWidth = textHeaderHeight * rateModelW

                    ' Starts at row 1 so the title in row 0 never sets a column width.
                    For i As Integer = 1 To table_object.Rows.Count - 1
                        Dim rowList As New List(Of Double)
                        For j As Integer = 0 To table_object.Columns.Count - 1
                            ' A cell with no value counts as length 0; otherwise the length of its
                            ' text string is used.
                            rowList.Add(If(table_object.Cells(i, j).Value Is Nothing, 0, table_object.Cells(i, j).TextString.Length))
                        Next
                        cellValue.Add(rowList)
                    Next

                    Dim fatorCaractre As New List(Of Double)
                    '.......ajustando a largura das colunas....

                    For j As Integer = 0 To table_object.Columns.Count - 1
                        Dim listColumn As New List(Of Double)
                        For n As Integer = 0 To cellValue.Count - 1
                            Dim aux As List(Of Double) = cellValue(n)
                            ' Width needed by cell n in column j; 12 characters at 0.625 each give
                            ' 7.5.
                            Dim RealWidthTextCell = aux(j) * GlobalScaleWidth
                            listColumn.Add(RealWidthTextCell)
                        Next

                        ' Each column takes the width of its longest cell; a table with only row 0
                        ' leaves the list empty, and Max throws.
                        fatorCaractre.Add(listColumn.Max())
                    Next
                    ' Switched to write only after every measurement has been read.
                    table_object.UpgradeOpen()

                    For i As Integer = 0 To fatorCaractre.Count - 1
                        ' A column whose cells are all empty would get width 0, so it is set to 1
                        ' instead.
                        If fatorCaractre(i) = 0 Then
                            fatorCaractre(i) = 1
                        End If
                        table_object.Columns(i).Width = fatorCaractre(i)
                    Next

                    ' The table width is set to the sum so it matches the new column widths.
                    table_object.Width = fatorCaractre.Sum()
                    current_transaction.Commit()
                End Using
            Catch ex As Exception
                ' Any exception, AutoCAD ones included, shows its message and stack trace, and
                ' nothing is committed.
                Autodesk.AutoCAD.ApplicationServices.Core.Application.ShowAlertDialog(vbLf & ex.Message & vbLf & ex.StackTrace)
            End Try
        Finally

        End Try

    End Sub
End Class
