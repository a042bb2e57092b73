' Builds an AutoCAD table in model space from pipe-delimited text rows, styles it from "Layout"
' settings, and then scales it by a factor taken from user system variables. Settings are read
' first, and defaults are written back when a value is blank, all before the document is locked.
' Inside one transaction the table is then sized, titled, filled row by row with alignment markers
' stripped, coloured, put on a configured layer, appended and committed. The scale and regen are
' only queued on the document, so they run after this method returns. Only AutoCAD runtime
' exceptions are caught and shown to the user.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports Component_Library

Partial Public Class LibraryTable
    ''' <summary>
    ''' ArrayLayoutTabela is read by index: item 2 is the row height, 3 the column width, 4 the
    ''' title flag ("N" means no title), and 5 and 6 are style options. ArrayInfoTexto must be an
    ''' ArrayList of strings with one element per table row and "|" between cells. Element 0
    ''' supplies the title, and element 1 is the header row that fixes the column count.
    ''' </summary>
    Public Sub FormatarTabela_Layout4_Original(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)

        ' Only Autodesk.AutoCAD.Runtime.Exception is handled below, so any other exception type
        ' propagates to the caller.
        Try
            Dim acDb As Database = HostApplicationServices.WorkingDatabase
            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim AppInstall As String = GetAppInstall()
            Dim LigInsert As Double = 0
            Dim ColInsert As Double = 0
            Dim BordaTabela As String = ""
            ' This value is an ACI colour index for the borders as a string. It is checked further
            ' down and falls back to "7" when it is blank or not numeric.
            BordaTabela = ModFramework.Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", GetAppInstall() + "IniApp.ini")

            Dim Estilo_PrintRelatorio4_Titulo As String = ""
            Dim Estilo_PrintRelatorio4_SubTitulo As String = ""
            Dim Estilo_PrintRelatorio4_Corpo As String = ""

            ' The title style falls back to "Standard" when blank, and the subtitle style falls
            ' back to EstiloPadrao.
            Estilo_PrintRelatorio4_Titulo = ModFramework.Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", GetAppInstall() + "IniApp.ini")
            Estilo_PrintRelatorio4_SubTitulo = ModFramework.Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", GetAppInstall() + "IniApp.ini")
            Estilo_PrintRelatorio4_Corpo = ModFramework.Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", GetAppInstall() + "IniApp.ini")

            ' This starting value is replaced by the title height divided by 10 when a title row
            ' is built. A zero there is turned back into 0.16 before row heights are set.
            Dim AlturaLinha As Double = 0.16

            Dim DialogStyleFont As New ObjectId
            Dim ConsiderarEstilo As String = ""
            Dim Estilo As String = ""

            ' "T" makes the named text styles apply to the title and every filled cell. A blank
            ' value is treated as, and saved as, "F".
            ConsiderarEstilo = ModFramework.Galravan_GetCfg("Layout", "ConsiderarEstilo", GetAppInstall() + "IniApp.ini")
            If ConsiderarEstilo.ToString().Trim() = "" Then
                ConsiderarEstilo = "F"
                ModFramework.Galravan_SetCfg("Layout", "ConsiderarEstilo", "F", GetAppInstall() + "IniApp.ini")
            End If


            ' The fallback style name, used when the title or subtitle style does not exist in the
            ' drawing.
            Estilo = ModFramework.Galravan_GetCfg("Layout", "EstiloPadrao", GetAppInstall() + "IniApp.ini")
            If Estilo = "" Then
                Estilo = "Standard"
                ModFramework.Galravan_SetCfg("Layout", "EstiloPadrao", Estilo, GetAppInstall() + "IniApp.ini")
            End If

            Dim DirAppInstall As String = GetAppInstall()
            ' When this is "T", header cells whose text starts with "¹" are rotated 90 degrees.
            Dim HabilitarRotacao As String = ModFramework.Galravan_GetCfg("Layout", "HabilitarRotacao", DirAppInstall + "IniApp.ini")
            If HabilitarRotacao = "" Then
                HabilitarRotacao = "F"
                ModFramework.Galravan_SetCfg("Layout", "HabilitarRotacao", "F", DirAppInstall + "IniApp.ini")
            End If
            Dim ed As Editor = acDoc.Editor

            ' The lock and the transaction wrap every database change. If the method leaves early
            ' through Exit Sub, the Using blocks still dispose both objects, and the uncommitted
            ' transaction adds nothing to the drawing.
            Using AcLockDoc As DocumentLock = acDoc.LockDocument
                Using ACTrans As Transaction = acDb.TransactionManager.StartTransaction

                    Dim AcBlkTbl As BlockTable
                    AcBlkTbl = ACTrans.GetObject(acDb.BlockTableId, OpenMode.ForRead)

                    Dim AcBlkTbl_ObjId As ObjectId

                    AcBlkTbl_ObjId = AcBlkTbl(BlockTableRecord.ModelSpace)

                    Dim AcBlkTblRec As BlockTableRecord

                    ' Model space is opened for write because the finished table is appended to it
                    ' near the end.
                    AcBlkTblRec = ACTrans.GetObject(AcBlkTbl_ObjId, OpenMode.ForWrite)

                    ' A new table starts from the drawing's current table style, and explicit cell
                    ' settings below override that style.
                    Dim y As New Table
                    y.TableStyle = acDb.Tablestyle

                    ' Set the number of rows and columns
                    Dim qtdLinhas As Integer = CType(ArrayInfoTexto, ArrayList).Count
                    ' The column count comes from the header row. For example, "A|B|C|" splits
                    ' into 4 parts. Because the last part is empty, qtdColunasFinal becomes 2,
                    ' which is the last column index that the loops address. The count is held in
                    ' a Byte, so the header must split into at most 255 parts.
                    Dim qtdColunas As Byte = ArrayInfoTexto(1).ToString.Split("|").Count
                    Dim qtdColunasFinal As Integer = qtdColunas - 1
                    ' A trailing "|" produces an empty last part, and that part must not become a
                    ' column.
                    If ArrayInfoTexto(1).ToString.Split("|")(qtdColunas - 1).ToString() = "" Then
                        qtdColunasFinal = qtdColunasFinal - 1
                    End If

                    ' The values are read from the ArrayList items by implicit conversion, so each
                    ' item must convert to the declared type.
                    Dim AlturaLinhaTabela As Double = ArrayLayoutTabela.Item(2)
                    Dim LarguraColuna As Double = ArrayLayoutTabela.Item(3)
                    Dim ConsiderarEstiloTabela As String = ArrayLayoutTabela.Item(5)

                    Dim TextStyleTabela As Byte = ArrayLayoutTabela.Item(6)

                    ' LigInsert is still 0 here. It is raised to 1 later only to tell the fill
                    ' loop to skip the title row.
                    y.InsertRows(LigInsert, AlturaLinhaTabela, qtdLinhas)
                    y.InsertColumns(ColInsert, LarguraColuna, qtdColunasFinal)

                    y.SetRowHeight(AlturaLinhaTabela)
                    y.SetColumnWidth(LarguraColuna)

                    ' The table width is set to a single column width, and then every column's
                    ' width is applied again.
                    y.Width = LarguraColuna
                    y.SetColumnWidth(LarguraColuna)

                    ''BORDAS
                    If BordaTabela = "" Then
                        BordaTabela = "7"
                    End If

                    Dim cellBorder As CellBorder
                    Dim DescricaoBorda = ""
                    If IsNumeric(BordaTabela) = False Then
                        BordaTabela = "7"
                    End If
                    ' The string is converted implicitly to an ACI index. The same colour is given
                    ' to the left, right, top and bottom borders of all cells.
                    Dim bc As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, BordaTabela)
                    cellBorder = y.Cells.Borders.Left
                    cellBorder.Color = bc
                    cellBorder = y.Cells.Borders.Right
                    cellBorder.Color = bc
                    cellBorder = y.Cells.Borders.Top
                    cellBorder.Color = bc
                    cellBorder = y.Cells.Borders.Bottom
                    cellBorder.Color = bc

                    Dim h As Double = 0
                    Dim AlturaTabela As Double = 0.95
                    ' Putting "0" in front lets a blank setting parse as 0, which selects the 0.95
                    ' default and saves it. For example, ".8" becomes "0.8". The value is read
                    ' from the path in Diretorio and scales MText heights in the body loop and the
                    ' column pass.
                    AlturaTabela = Double.Parse("0" & ModFramework.Galravan_GetCfg("Layout", "Ratio", Diretorio))
                    If AlturaTabela = 0 Then
                        AlturaTabela = 0.95
                        ModFramework.Galravan_SetCfg("Layout", "Ratio", 0.95, GetAppInstall() + "IniApp.ini")
                    End If
                    ''Configuração das margens
                    ''MargemEsquerda - borda esquerda do conteudo da celula
                    ''MargemDireita - borda direita do conteudo da celula
                    ''MargemTop - borda superior do conteudo da celula
                    ''MargemBottom - borda inferior do conteudo da celula
                    ''HorizontalCellMargin - Espaço padrão entre o conteúdo da celula e as bordas esquerda/direita
                    ''VerticalCellMargin - Espaço padrão entre o conteúdo da celula e as bordas superior/inferior

                    Dim MargemEsquerda
                    Dim MargemDireita
                    Dim MargemTop
                    Dim MargemBottom
                    Dim MargemHorizontal
                    Dim MargemVertical

                    ' The margins are untyped, so they hold strings here. Any non-numeric value
                    ' becomes 0.5 and is saved, and conversion happens late when the value is
                    ' passed to SetMargin or the cell-margin properties.
                    MargemEsquerda = ModFramework.Galravan_GetCfg("Layout", "MargemEsquerda", AppInstall + "IniApp.ini").ToString()
                    MargemDireita = ModFramework.Galravan_GetCfg("Layout", "MargemDireita", AppInstall + "IniApp.ini").ToString()
                    MargemTop = ModFramework.Galravan_GetCfg("Layout", "MargemTop", AppInstall + "IniApp.ini").ToString()
                    MargemBottom = ModFramework.Galravan_GetCfg("Layout", "MargemBottom", AppInstall + "IniApp.ini").ToString()
                    MargemHorizontal = ModFramework.Galravan_GetCfg("Layout", "MargemHorizontal", AppInstall + "IniApp.ini").ToString()
                    MargemVertical = ModFramework.Galravan_GetCfg("Layout", "MargemVertical", AppInstall + "IniApp.ini").ToString()
                    If Not IsNumeric(MargemEsquerda) Then
                        MargemEsquerda = 0.5
                        ModFramework.Galravan_SetCfg("Layout", "MargemEsquerda", MargemEsquerda, AppInstall + "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemDireita) Then
                        MargemDireita = 0.5
                        ModFramework.Galravan_SetCfg("Layout", "MargemDireita", MargemDireita, AppInstall + "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemTop) Then
                        MargemTop = 0.5
                        ModFramework.Galravan_SetCfg("Layout", "MargemTop", MargemTop, AppInstall + "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemBottom) Then
                        MargemBottom = 0.5
                        ModFramework.Galravan_SetCfg("Layout", "MargemBottom", MargemBottom, AppInstall + "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemHorizontal) Then
                        MargemHorizontal = 0.5
                        ModFramework.Galravan_SetCfg("Layout", "MargemHorizontal", MargemHorizontal, AppInstall + "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemVertical) Then
                        MargemVertical = 0.5
                        ModFramework.Galravan_SetCfg("Layout", "MargemVertical", MargemVertical, AppInstall + "IniApp.ini").ToString()
                    End If

                    ' Any title flag other than "N" puts the first cell of element 0 in row 0.
                    ' LigInsert then becomes 1, so the fill loop starts below the title.
                    If ArrayLayoutTabela(4).ToString() <> "N" Then
                        LigInsert = LigInsert + 1
                        y.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString()
                        ' The four margins apply only to the title cell, while the horizontal and
                        ' vertical margins below apply to the whole table.
                        y.SetMargin(0, 0, CellMargins.Left, MargemEsquerda)
                        y.SetMargin(0, 0, CellMargins.Right, MargemDireita)
                        y.SetMargin(0, 0, CellMargins.Top, MargemTop)
                        y.SetMargin(0, 0, CellMargins.Bottom, MargemBottom)
                        y.HorizontalCellMargin = MargemHorizontal
                        y.VerticalCellMargin = MargemVertical

                        ''Obter o tamanho do maior texto, para aplicar ao titulo 
                        Dim Tit_TextHeight As MText = New MText
                        ' An MText that belongs to no database measures the title with its default
                        ' text height. Its measured height and width size the title row and the
                        ' first column.
                        Tit_TextHeight.Contents = y.Cells(0, 0).TextString
                        Dim RatioTextTit As Double
                        ' The same "0" prefix rule applies here: a blank or zero RatioTit becomes
                        ' 1.15.
                        RatioTextTit = Double.Parse("0" & ModFramework.Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() + "IniApp.ini"))
                        If RatioTextTit = 0 Then
                            RatioTextTit = 1.15
                            ' The default 1.15 is used now and stored for later runs.
                            ModFramework.Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() + "IniApp.ini")
                        End If

                        ' For example, a measured height of 0.2 times 1.15 gives h = 0.23, and
                        ' AlturaLinha below becomes 0.023.
                        h = Tit_TextHeight.ActualHeight * RatioTextTit

                        ''Altura da Linha do Cabeçalho
                        AlturaLinha = h / 10

                        ' The first column is sized to the title width before row 0 is merged
                        ' across all columns.
                        y.Columns(0).Width = Tit_TextHeight.ActualWidth * RatioTextTit
                        Tit_TextHeight.Dispose()

                        ''Estilo de texto da linha superior ao cabeçalho - Titulo da tabela
                        Dim Estilo_Corpo As String = Estilo_PrintRelatorio4_Titulo
                        Dim TextStyleTable_Corpo As TextStyleTable = acTrans.GetObject(acDb.TextStyleTableId, OpenMode.ForWrite)

                        If Estilo_Corpo = "" Then
                            Estilo_Corpo = "Standard"
                        End If
                        ' With "T", a missing title style falls back to EstiloPadrao and a message
                        ' is printed.
                        If ConsiderarEstilo.Trim() = "T" Then

                            If TextStyleTable_Corpo.Has(Estilo_Corpo) = False Then
                                ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & Estilo & vbCrLf)
                                y.Cells(0, 0).Contents(0).TextStyleId = TextStyleTable_Corpo(Estilo)
                            Else
                                y.Cells(0, 0).Contents(0).TextStyleId = TextStyleTable_Corpo(Estilo_Corpo)
                            End If

                        End If

                        If TextStyleTable_Corpo.Has(Estilo_Corpo) = False Then
                            Estilo_Corpo = "Standard"
                        End If
                        y.Cells(0, 0).Contents(0).TextStyleId = TextStyleTable_Corpo(Estilo_Corpo)

                        y.Cells(0, 0).Alignment = CellAlignment.MiddleCenter

                    End If

                    ''Insere a tabela no ponto selecionado pelo usuário    
                    Dim ptRes As PromptPointResult
                    ' The prompt happens inside the lock and the open transaction. On a cancel,
                    ' the table is disposed and never appended.
                    ptRes = ed.GetPoint("Selecione o ponto de inserção da tabela : ")
                    If ptRes.Status = PromptStatus.OK Then
                        y.Position = ptRes.Value
                    Else
                        ed.WriteMessage("Comando cancelado pelo usuário...")
                        y.Dispose()
                        Exit Sub
                    End If

                    ''VALIDAR ESTILO PADRAO
                    Dim MText_Altura_Array As MText = New MText
                    Dim MText_Altura_Oficial As MText = New MText

                    Dim RatioText_Array As Double
                    ' Header cells use the same RatioTit setting and the same 1.15 default as the
                    ' title.
                    RatioText_Array = Double.Parse("0" & ModFramework.Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() + "IniApp.ini"))
                    If RatioText_Array = 0 Then
                        RatioText_Array = 1.15
                        ' Same rule as the title: 1.15 now and for later runs.
                        ModFramework.Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() + "IniApp.ini")
                    End If

                    Dim Estilo_SubTitulo As String = Estilo_PrintRelatorio4_SubTitulo
                    Dim TextStyleTable_Subtitulo As TextStyleTable = acTrans.GetObject(acDb.TextStyleTableId, OpenMode.ForWrite)
                    ' This starts at 1 and tracks the widest column seen in the header row. The
                    ' header row height is raised to that width.
                    Dim TextHeight_Subtitulo As Double = 1
                    If Estilo_SubTitulo = "" Then
                        Estilo_SubTitulo = Estilo
                    End If

                    ' Inserir as linhas no cabeçalho do texto - item [0]
                    For iCol As Integer = LigInsert To qtdLinhas - 1
                        For iRow As Integer = 0 To qtdColunasFinal

                            ' Each cell first gets height 1 and the title text as placeholder
                            ' content. The measurements below read this placeholder before the
                            ' real text is written.
                            y.Cells(iCol, iRow).TextHeight = 1

                            y.Cells(iCol, iRow).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString()

                            ' Unlike the title cell, every filled cell also gets all four margins.
                            y.SetMargin(iCol, iRow, CellMargins.Left, MargemEsquerda)
                            y.SetMargin(iCol, iRow, CellMargins.Right, MargemDireita)
                            y.SetMargin(iCol, iRow, CellMargins.Top, MargemTop)
                            y.SetMargin(iCol, iRow, CellMargins.Bottom, MargemBottom)

                            ' With "T", a missing subtitle style falls back to EstiloPadrao for
                            ' every filled cell, and the message is repeated once per cell.
                            If ConsiderarEstilo.Trim() = "T" Then

                                If TextStyleTable_Subtitulo.Has(Estilo_SubTitulo) = False Then
                                    ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & Estilo & vbCrLf)
                                    y.Cells(iCol, iRow).Contents(0).TextStyleId = TextStyleTable_Subtitulo(Estilo)
                                Else
                                    y.Cells(iCol, iRow).Contents(0).TextStyleId = TextStyleTable_Subtitulo(Estilo_SubTitulo)
                                End If

                            End If

                            ' Row 1 is always treated as the header, whether or not a title
                            ' exists. Without a title, row 0 is filled as an ordinary body row.
                            If iCol = 1 Then
                                MText_Altura_Array.Contents = y.Cells(iCol, iRow).TextString
                                ' The header text height is the placeholder's measured height
                                ' times RatioTit. For example, 0.2 × 1.15 = 0.23.
                                h = MText_Altura_Array.ActualHeight * RatioText_Array
                                y.Cells(iCol, iRow).TextHeight = h

                                ''Aplicar rotação nos itens da linha 1.
                                DescricaoBorda = ArrayInfoTexto(iCol).ToString.Split("|")(iRow).ToString
                                If HabilitarRotacao = "T" Then
                                    If DescricaoBorda.ToString().Trim() <> "" Then
                                        ' A leading "¹" rotates the cell content by π/2 radians,
                                        ' which is 90 degrees.
                                        If (DescricaoBorda.ToString().Substring(0, 1)) = "¹" Then
                                            y.Cells(iCol, iRow).Contents.Item(0).Rotation = Math.PI / 2
                                        End If

                                    End If

                                End If

                                ' All three marker characters are removed, so only the bare
                                ' caption is shown.
                                y.Cells(iCol, iRow).TextString = DescricaoBorda.Replace("¹", "").Replace("²", "").Replace("³", "").Trim()

                                ' For example, with column widths of 2 and then 3, the header row
                                ' height becomes 2 and then 3.
                                If TextHeight_Subtitulo < y.Columns(iRow).Width Then
                                    TextHeight_Subtitulo = y.Columns(iRow).Width
                                    y.Rows(iCol).Height = TextHeight_Subtitulo
                                End If

                            Else

                                ' Body cells: each part of the element's string becomes one cell,
                                ' and its first character chooses the alignment.
                                Dim Estilo_Corpo_Conteudo As String = Estilo_PrintRelatorio4_Corpo
                                Dim TextStyleTable_Cells As TextStyleTable = acTrans.GetObject(acDb.TextStyleTableId, OpenMode.ForRead)

                                MText_Altura_Oficial.Contents = y.Cells(iCol, iRow).TextString
                                h = MText_Altura_Oficial.ActualHeight * AlturaTabela
                                ' A row with fewer parts than the header leaves its extra cells
                                ' empty instead of indexing past the end of the split.
                                If ArrayInfoTexto(iCol).ToString.Split("|").Count > iRow Then
                                    DescricaoBorda = ArrayInfoTexto(iCol).ToString.Split("|")(iRow).ToString

                                Else
                                    DescricaoBorda = ""

                                End If
                                ''DescricaoBorda - Textos que preencherão as colunas

                                If Mid(DescricaoBorda, 1, 1).ToString() <> "" Then
                                    ' Count on a String counts its characters. A one-character
                                    ' cell skips the marker check and is centred.
                                    If ArrayInfoTexto(iCol).ToString.Split("|")(iRow).Count > 1 Then
                                        If AlturaLinha = 0 Then
                                            AlturaLinha = 0.16
                                        End If
                                        ' Every row that has a non-empty cell gets the
                                        ' title-derived height, or 0.16 when no title was
                                        ' measured.
                                        y.Rows(iCol).Height = AlturaLinha
                                        Select Case ArrayInfoTexto(iCol).ToString.Split("|")(iRow).ToString.Substring(0, 1)
                                            Case "¹" 'Esquerda
                                                y.Cells(iCol, iRow).Alignment = CellAlignment.MiddleLeft
                                                ' For example, "¹Pump" is left-aligned and becomes
                                                ' the SpaceBefore setting followed by "Pump" once
                                                ' the markers are stripped.
                                                DescricaoBorda = My.Settings.SpaceBefore & DescricaoBorda
                                            Case "²" 'Centro
                                                y.Cells(iCol, iRow).Alignment = CellAlignment.MiddleCenter
                                            Case "³" 'Direita
                                                y.Cells(iCol, iRow).Alignment = CellAlignment.MiddleRight
                                            Case Else
                                                y.Cells(iCol, iRow).Alignment = CellAlignment.MiddleCenter
                                        End Select
                                    Else
                                        y.Cells(iCol, iRow).Alignment = CellAlignment.MiddleCenter
                                    End If

                                    ' Markers are stripped after the alignment is chosen. The "¹"
                                    ' left marker is removed after the prefix has been added in
                                    ' front of it.
                                    DescricaoBorda = DescricaoBorda.ToString().Replace("¹", "").Replace("²", "").Replace("³", "")
                                    y.Cells(iCol, iRow).TextString = DescricaoBorda

                                    ' Row 1 must exist here, because the header cell of the same
                                    ' column is read.
                                    MText_Altura_Oficial.Contents = y.Cells(1, iRow).TextString

                                    ' Each non-empty body cell resets its column, and then all
                                    ' columns, to width 2. This replaces the widths set earlier.
                                    Dim GetTamanhoTabela As Double = 2
                                    y.Columns(iRow).Width = GetTamanhoTabela
                                    y.SetColumnWidth(2)

                                Else
                                    y.Cells(iCol, iRow).TextString = ""
                                End If

                            End If
                        Next
                    Next

                    ' The title row is merged across every column only when a title was written.
                    Dim range_Layout As CellRange
                    If ArrayLayoutTabela(4).ToString() <> "N" Then
                        range_Layout = CellRange.Create(y, 0, 0, 0, qtdColunasFinal)
                        y.MergeCells(range_Layout)
                    End If

                    ' Only rows 0 through qtdLinhas−1 are filled, so the row at index qtdLinhas is
                    ' removed.
                    y.DeleteRows(qtdLinhas, 1)

                    Dim MText_Coluna As MText = New MText
                    Dim h2 As Double = 0

                    ' The default colours are title 7 on 161 and header 7 on 142. A background of
                    ' "none", in any case, leaves that background unset.
                    Dim ForeColor_PrintRelatorio5_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", GetAppInstall() + "IniApp.ini")
                    Dim BackGroundColor_PrintRelatorio5_Titulo As String = ModFramework.Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Titulo", GetAppInstall() + "IniApp.ini")
                    Dim LarguraColuna_PrintRelatorio5 As String = ModFramework.Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio4", GetAppInstall() + "IniApp.ini")
                    Dim ForeColor_PrintRelatorio5_Cabecalho As String = ModFramework.Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", GetAppInstall() + "IniApp.ini")
                    Dim BackGroundColor_PrintRelatorio5_Cabecalho As String = ModFramework.Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Cabecalho", GetAppInstall() + "IniApp.ini")

                    If ForeColor_PrintRelatorio5_Titulo = "" Then ForeColor_PrintRelatorio5_Titulo = "7"
                    If BackGroundColor_PrintRelatorio5_Titulo = "" Then BackGroundColor_PrintRelatorio5_Titulo = "161"
                    If ForeColor_PrintRelatorio5_Cabecalho = "" Then ForeColor_PrintRelatorio5_Cabecalho = "7"
                    If BackGroundColor_PrintRelatorio5_Cabecalho = "" Then BackGroundColor_PrintRelatorio5_Cabecalho = "142"
                    If LarguraColuna_PrintRelatorio5 = "" Then LarguraColuna_PrintRelatorio5 = "60"

                    ' The title colours go to cell (0,0) even when there is no title row, in which
                    ' case (0,0) is a body cell.
                    y.Cells(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, ForeColor_PrintRelatorio5_Titulo)
                    If BackGroundColor_PrintRelatorio5_Titulo.ToLower() <> "none".ToLower() Then
                        y.Cells(0, 0).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, BackGroundColor_PrintRelatorio5_Titulo)
                    End If

                    Dim ContadorLinhas As Integer = 1

                    ' This per-column pass sets the header row's colours and alignment.
                    For iRow As Integer = 0 To qtdColunasFinal

                        h2 = 0
                        h = 0
                        ContadorLinhas = 1
                        ' A column whose header content is rotated starts its measurement at row 2
                        ' instead of row 1.
                        If y.Cells(1, iRow).Contents.Count < 1 Then
                        Else
                            If y.Cells(1, iRow).Contents(0).Rotation = 0 Then
                            Else
                                ContadorLinhas = 2
                            End If
                        End If

                        For iCol As Integer = ContadorLinhas To qtdLinhas - 1
                            MText_Coluna.Contents = y.Cells(iCol, iRow).TextString
                            h = MText_Coluna.ActualHeight * AlturaTabela

                            If iCol = 1 Then
                                ' Row 1 is coloured ACI 1 here, but the header colour set after
                                ' the loop replaces it.
                                y.Cells(1, iRow).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, 1)
                            End If

                            ' h2 ends as the character length of the longest text in the column.
                            If h2 < y.Cells(iCol, iRow).TextString.Length Then
                                h2 = y.Cells(iCol, iRow).TextString.Length
                            End If
                        Next

                        ' This sets the Rotation of the measuring MText, not of any table cell.
                        If HabilitarRotacao = "T" Then
                            MText_Coluna.Rotation = 90
                        End If
                        y.Cells(1, iRow).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, ForeColor_PrintRelatorio5_Cabecalho)

                        If BackGroundColor_PrintRelatorio5_Cabecalho.ToLower <> "none".ToLower Then
                            y.Cells(1, iRow).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, BackGroundColor_PrintRelatorio5_Cabecalho)
                        End If
                        y.Cells(1, iRow).Alignment = CellAlignment.MiddleCenter

                    Next

                    ' The layer name is compared case-insensitively with the drawing's layer
                    ' names. It is assigned only when it is non-empty and exists in the drawing,
                    ' using the configured spelling.
                    Dim PrintRelatorio As String = ModFramework.Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() + "IniApp.ini")

                    Dim oIListLayer = LayersToList(acTrans)
                    For Each sListLayer As String In oIListLayer
                        If sListLayer.ToString().ToLower = PrintRelatorio.ToLower And PrintRelatorio <> "" Then
                            y.Layer = PrintRelatorio
                            Exit For
                        End If
                    Next

                    ''adiciona visão de layout
                    y.GenerateLayout()

                    ' Add the new object to the block table record and the transaction
                    AcBlkTblRec.AppendEntity(y)
                    ' The table must be added to the transaction so that the commit writes it to
                    ' the drawing.
                    acTrans.AddNewlyCreatedDBObject(y, True)

                    ' The commit must happen before the handle is used in the queued command,
                    ' because that command finds the table in the drawing.
                    acTrans.Commit()

                    ' DoEvents lets pending window messages run before the commands are sent.
                    System.Windows.Forms.Application.DoEvents()

                    Dim scalefactty As Double = 1
                    Dim scalefactt As Double = 1
                    Dim scaleFactor As Double = 1
                    ' The handle string lets the LISP expression find the table again with
                    ' handent.
                    Dim hhand = y.Handle.ToString
                    ' USERR2 and USERR3 are multiplied together. Non-numeric values count as 1,
                    ' and a product of 0 becomes 0.05. For example, 2 × 0.5 = 1, while the default
                    ' USERR values of 0 give 0.05.
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                        scalefactty = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
                    End If
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                        scalefactt = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")
                    End If
                    scaleFactor = scalefactty * scalefactt
                    If scaleFactor = 0 Then scaleFactor = 0.05

                    Dim sCmd As String
                    ' This builds (command "scale" (handent "H") "" base factor), where the base
                    ' is group code 10 of the table's entity data, its insertion point. Commas
                    ' become dots so that a factor such as 0,05 reaches LISP as 0.05.
                    sCmd = "(command " & Chr(34) & "scale" & Chr(34) & " (handent " & Chr(34) & hhand & Chr(34) & ") " & Chr(34) & Chr(34) & " (cdr(assoc 10(entget(handent " & Chr(34) & hhand & Chr(34) & ")))) " & scaleFactor.ToString.Replace(",", ".") & ")"

                    ' SendStringToExecute only queues the text, so the scale runs after this
                    ' method finishes, followed by Regen.
                    acDoc.SendStringToExecute(sCmd & vbCr, True, False, False)
                    sCmd = "Regen" & vbCr

                    acDoc.SendStringToExecute(sCmd & vbCr, True, False, False)

                End Using


            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' The AutoCAD exception message is shown in an informational box, and no further
            ' action is taken.
            MsgBox("Restrição ao imprimir as informações relacionadas aos dados - " & ex.Message, vbInformation, "Restrição de impressão")

        End Try

    End Sub


End Class
