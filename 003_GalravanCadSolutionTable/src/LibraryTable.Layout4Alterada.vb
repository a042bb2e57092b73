' Builds an AutoCAD table from pipe-separated text rows and places it in model space of the active
' drawing, at a point the user picks. Layout settings come from IniApp.ini in the install folder:
' border and cell colours, text styles, margins, whether rotation is enabled and a target layer;
' blank or invalid entries are written back with defaults. The table is built inside a document
' lock and one transaction. Cell texts are set and column widths are sized from the longest text,
' and then the table is committed. After the commit, a queued LISP `scale` command resizes the
' table by the product of USERR2 and USERR3.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class LibraryTable
    ''' <summary>
    ''' ArrayInfoTexto is treated as an ArrayList of strings, one per table row, with fields
    ''' separated by "|". Row 0 field 0 is the merged top cell, row 1 holds the header fields, and
    ''' later rows are body cells. When ArrayLayoutTabela(4) is "N", no top-cell title is written.
    ''' Elements 5 and 6 of ArrayLayoutTabela are also read, so that list must have at least seven
    ''' items.
    ''' </summary>
    Public Sub FormatarTabela_Layout4_ALTERADA(ArrayLayoutTabela As ArrayList, ArrayInfoTexto As Object)
        Try
            Dim Banco As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim bt As BlockTable
            Dim btr As BlockTableRecord
            Dim Editor_DWG As Editor

            Dim StrEstFonteTitulo As String
            Dim LibPath As String = GetAppInstall()

            Dim QtdColunas As Byte
            Dim QtdLinhas As Double = 0
            Dim QtdColunasTotal As Double = 0
            Dim Largura_RR As Double
            Dim AuxColor As Autodesk.AutoCAD.Colors.Color
            Dim AuxQtdColunas As Byte

            Dim celBorda As CellBorder
            Dim AuxDouble As Double
            Dim LayoutTabela As String
            Dim ForeColor_Titulo As String
            Dim BackGroundColor_Titulo As String
            Dim LarguraColuna As String
            Dim ForeColor As String
            Dim BackGroundColor As String
            Dim QtdMerge As Integer
            Dim QtdLinhasTitulo As Integer
            Dim LinhaInicio As Integer

            ' Every configuration lookup in this method uses the "Layout" section of IniApp.ini
            ' under GetAppInstall(). The one exception is the "Ratio" key, which is read from the
            ' path in Diretorio.
            Dim BordaTabela_PrintRelatorio4 As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", GetAppInstall() & "IniApp.ini")
            Dim StyleTitulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
            Dim StyleCabecalho As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", GetAppInstall() & "IniApp.ini")
            Dim StyleCorpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", GetAppInstall() & "IniApp.ini")
            ' TextHeightBarra starts at 0.16. If the title block runs, it is recomputed as one
            ' tenth of the cell text height.
            Dim TextHeightBarra As Double = 0.16
            Dim TextHeightCell As Double = GALRAVAN_GetTextHeightCell_Table()

            '---------------------- PEGANDO AS MARGENS DA TABELA --------------

            Dim MargemEsquerda As Object
            Dim MargemDireita As Object
            Dim MargemTopo As Object
            Dim MargemBottom As Object
            Dim MargemHorizontal As Object
            Dim MargemVertical As Object

            Dim TituloID As ObjectId
            Dim TextoCel1 As MText
            Dim TextoCel2 As MText
            Dim TituloTexto As MText
            Dim AuxDouble2 As Double
            Dim TabelaDM As Autodesk.AutoCAD.DatabaseServices.Table
            Dim TextHeightDM As Double
            Dim EstilosTexto As String
            Dim TextoCel_Table As MText
            Dim Version_Font As Double
            Dim AtualizaEstilo As String = Galravan_GetCfg("Layout", "ConsiderarEstilo", GetAppInstall() & "IniApp.ini")

            Dim EstilosTextoTitulo As String
            Dim EstilosTextoCorpo As String
            Dim StrTextoCelTitulo As String
            Dim TextStyleTables As TextStyleTable
            Dim TextStyleTablesTitulo As TextStyleTable
            Dim TextStyleTablesCorpo As TextStyleTable

            Dim IDEntidadeTextStyleCorpo As ObjectId

            Dim StaticX As String
            Dim AutoscalerGalraVanFactorX As Double
            Dim HandleTable As String

            ' A blank ConsiderarEstilo is treated as "F" and saved, so later runs find an explicit
            ' value. Only the exact value "T" (after trimming) makes the style-override branches
            ' below apply styles.
            If AtualizaEstilo.ToString.Trim = "" Then
                AtualizaEstilo = "F"
                Galravan_SetCfg("Layout", "ConsiderarEstilo", "F", GetAppInstall() & "IniApp.ini")
            End If
            ' EstilosPadrao is the fallback text style used when a configured title or header
            ' style name is not in the drawing's text style table.
            Dim EstilosPadrao As String = Galravan_GetCfg("Layout", "EstiloPadrao", GetAppInstall() & "IniApp.ini")
            If EstilosPadrao = "" Then
                EstilosPadrao = "Standard"
                Galravan_SetCfg("Layout", "EstiloPadrao", EstilosPadrao, GetAppInstall() & "IniApp.ini")
            End If
            Dim AppPath As String = GetAppInstall()
            Dim HabilitaRotacao As String = Galravan_GetCfg("Layout", "HabilitarRotacao", AppPath & "IniApp.ini")
            If HabilitaRotacao = "" Then
                HabilitaRotacao = "F"
                Galravan_SetCfg("Layout", "HabilitarRotacao", "F", AppPath & "IniApp.ini")
            End If

            Editor_DWG = doc.Editor
            ' The lock is required because the table is added to model space from code that may
            ' run outside the document's command context. Disposing it at the end of the Using
            ' releases the document.
            Dim doclock As DocumentLock = doc.LockDocument()
            Using doclock

                Using acTrans As Autodesk.AutoCAD.DatabaseServices.Transaction = Banco.TransactionManager.StartTransaction

                    bt = acTrans.GetObject(Banco.BlockTableId, OpenMode.ForRead)
                    ' The model-space record is opened ForWrite because the finished table is
                    ' appended to it before commit.
                    TituloID = bt(BlockTableRecord.ModelSpace)
                    btr = acTrans.GetObject(TituloID, OpenMode.ForWrite)


                    TabelaDM = New Autodesk.AutoCAD.DatabaseServices.Table()
                    ' The new table takes the drawing's current table style before any cell
                    ' overrides are applied.
                    TabelaDM.TableStyle = Banco.Tablestyle
                    ' The row count comes from the number of strings in ArrayInfoTexto, so a title
                    ' row, a header row and every body row each become one table row.
                    QtdLinhasTitulo = CType(ArrayInfoTexto, ArrayList).Count
                    ' The column count is taken from the header row (index 1) only. For example,
                    ' "A|B|C|" splits into 4 fields, so QtdColunas is 4 and QtdMerge is 3. Because
                    ' the last field is empty, QtdMerge drops to 2, and the loops below address
                    ' columns 0 to 2.
                    QtdColunas = ArrayInfoTexto(1).ToString.Split("|").Count
                    QtdMerge = QtdColunas - 1
                    If ArrayInfoTexto(1).ToString.Split("|")(QtdColunas - 1).ToString = "" Then
                        QtdMerge = QtdMerge - 1
                    End If
                    TextHeightDM = TextHeightCell
                    Largura_RR = 1.75
                    LayoutTabela = ArrayLayoutTabela(5)
                    AuxQtdColunas = CType(ArrayLayoutTabela(6), Byte)

                    TabelaDM.Cells.ClearStyleOverrides()
                    ' The rows are inserted at index 0, ahead of the row the new table already
                    ' holds, so the data occupies rows 0 to QtdLinhasTitulo-1. The leftover row
                    ' ends up at index QtdLinhasTitulo and is deleted after the cells are filled.
                    TabelaDM.InsertRows(QtdLinhas, TextHeightDM, QtdLinhasTitulo)
                    ' QtdMerge columns are added beside the existing column, which gives
                    ' QtdMerge+1 columns, the range used by every column loop in this method.
                    TabelaDM.InsertColumns(QtdColunasTotal, Largura_RR, QtdMerge)
                    TabelaDM.SetRowHeight(TextHeightDM)
                    TabelaDM.SetColumnWidth(Largura_RR)


                    ' An empty or non-numeric border setting falls back to ACI colour 7. The value
                    ' is used as an ACI index for all four outer borders.
                    If BordaTabela_PrintRelatorio4 = "" Then
                        BordaTabela_PrintRelatorio4 = "7"
                    End If
                    StrTextoCelTitulo = ""
                    If Not IsNumeric(BordaTabela_PrintRelatorio4) Then
                        BordaTabela_PrintRelatorio4 = "7"
                    End If
                    AuxColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CType(BordaTabela_PrintRelatorio4, Short))


                    celBorda = TabelaDM.Cells.Borders.Left
                    celBorda.Color = AuxColor

                    celBorda = TabelaDM.Cells.Borders.Right
                    celBorda.Color = AuxColor

                    celBorda = TabelaDM.Cells.Borders.Top
                    celBorda.Color = AuxColor

                    celBorda = TabelaDM.Cells.Borders.Bottom
                    celBorda.Color = AuxColor

                    AuxDouble = TextHeightCell

                    Version_Font = 0.95
                    ' A "0" is prefixed so that an empty setting parses as 0 instead of throwing.
                    ' For example, "0.95" becomes "00.95", which still parses to 0.95, and a zero
                    ' result stores 0.95 back as the default.
                    Version_Font = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio))
                    If Version_Font = 0 Then
                        Version_Font = 0.95
                        Galravan_SetCfg("Layout", "Ratio", 0.95, GetAppInstall() & "IniApp.ini")
                    End If

                    'ENCONTRANDO AS MARGENS DA TABELA
                    MargemEsquerda = Galravan_GetCfg("Layout", "MargemEsquerda", LibPath & "IniApp.ini").ToString()
                    MargemDireita = Galravan_GetCfg("Layout", "MargemDireita", LibPath & "IniApp.ini").ToString()
                    MargemTopo = Galravan_GetCfg("Layout", "MargemTop", LibPath & "IniApp.ini").ToString()
                    MargemBottom = Galravan_GetCfg("Layout", "MargemBottom", LibPath & "IniApp.ini").ToString()
                    MargemHorizontal = Galravan_GetCfg("Layout", "MargemHorizontal", LibPath & "IniApp.ini").ToString()
                    MargemVertical = Galravan_GetCfg("Layout", "MargemVertical", LibPath & "IniApp.ini").ToString()

                    ' Each margin is kept as text and replaced by 0.5 (then saved) when it is not
                    ' numeric. The value reaches SetMargin and the cell-margin properties through
                    ' late-bound conversion from Object.
                    If Not IsNumeric(MargemEsquerda) Then
                        MargemEsquerda = 0.5
                        Galravan_SetCfg("Layout", "MargemEsquerda", MargemEsquerda, LibPath & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemDireita) Then
                        MargemDireita = 0.5
                        Galravan_SetCfg("Layout", "MargemDireita", MargemDireita, LibPath & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemTopo) Then
                        MargemTopo = 0.5
                        Galravan_SetCfg("Layout", "MargemTop", MargemTopo, LibPath & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemBottom) Then
                        MargemBottom = 0.5
                        Galravan_SetCfg("Layout", "MargemBottom", MargemBottom, LibPath & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemHorizontal) Then
                        MargemHorizontal = 0.5
                        Galravan_SetCfg("Layout", "MargemHorizontal", MargemHorizontal, LibPath & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemVertical) Then
                        MargemVertical = 0.5
                        Galravan_SetCfg("Layout", "MargemVertical", MargemVertical, LibPath & "IniApp.ini").ToString()
                    End If

                    'Formatação do título da planilha:

                    If ArrayLayoutTabela(4).ToString <> "N" Then
                        QtdLinhas = QtdLinhas + 1
                        TabelaDM.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString
                        TabelaDM.SetMargin(0, 0, CellMargins.Left, MargemEsquerda)
                        TabelaDM.SetMargin(0, 0, CellMargins.Right, MargemDireita)
                        TabelaDM.SetMargin(0, 0, CellMargins.Top, MargemTopo)
                        TabelaDM.SetMargin(0, 0, CellMargins.Bottom, MargemBottom)
                        ' These two assignments set the horizontal and vertical cell margins for
                        ' the whole table, not only for the title cell.
                        TabelaDM.HorizontalCellMargin = MargemHorizontal
                        TabelaDM.VerticalCellMargin = MargemVertical


                        TextoCel_Table = New MText
                        TextoCel_Table.Contents = TabelaDM.Cells(0, 0).TextString

                        Dim VersionTit As Double
                        ' A blank or zero RatioTit is replaced by 1.15 and written back to the
                        ' configuration.
                        VersionTit = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))
                        If VersionTit = 0 Then
                            VersionTit = 1.15
                            Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() & "IniApp.ini")
                        End If

                        AuxDouble = TextHeightCell
                        TextHeightBarra = AuxDouble / 10
                        'Define o altura da célula de texto:
                        TabelaDM.Cells(0, 0).TextHeight = AuxDouble


                        EstilosTexto = StyleTitulo
                        TextStyleTables = acTrans.GetObject(Banco.TextStyleTableId, OpenMode.ForWrite)
                        If EstilosTexto = "" Then
                            EstilosTexto = "Standard"
                        End If
                        ' With ConsiderarEstilo "T", the title style is chosen here with
                        ' EstilosPadrao as the fallback. The unconditional assignment a few lines
                        ' below runs afterwards, using "Standard" as its fallback, and its style
                        ' is the one left on the cell.
                        If AtualizaEstilo.Trim() = "T" Then
                            If TextStyleTables.Has(EstilosTexto) = False Then
                                Editor_DWG.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstilosPadrao & vbNewLine)
                                TabelaDM.Cells(0, 0).Contents(0).TextStyleId = TextStyleTables(EstilosPadrao)
                            Else
                                TabelaDM.Cells(0, 0).Contents(0).TextStyleId = TextStyleTables(EstilosTexto)
                            End If
                        End If

                        If TextStyleTables.Has(EstilosTexto) = False Then
                            EstilosTexto = "Standard"
                        End If
                        TabelaDM.Cells(0, 0).Contents(0).TextStyleId = TextStyleTables(EstilosTexto)

                        TabelaDM.Cells(0, 0).Alignment = CellAlignment.MiddleCenter

                    End If
                    Dim textResx As Autodesk.AutoCAD.EditorInput.PromptPointResult
                    ' The insertion point is asked for while the transaction is open. On cancel,
                    ' Exit Sub leaves both Using blocks, so the transaction is disposed without a
                    ' commit, nothing is added to the drawing, and the lock is released.
                    textResx = Editor_DWG.GetPoint("Selecione o ponto de inserção da tabela : ")
                    If textResx.Status = PromptStatus.OK Then
                        TabelaDM.Position = textResx.Value
                    Else
                        Editor_DWG.WriteMessage("Comando cancelado pelo usuário...")
                        Exit Sub
                    End If
                    TextoCel1 = New MText
                    TextoCel2 = New MText


                    Dim VersionTit_2 As Double
                    VersionTit_2 = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))
                    If VersionTit_2 = 0 Then
                        VersionTit_2 = 1.15
                        Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() & "IniApp.ini")
                    End If

                    ' The header style falls back to EstilosPadrao when its setting is blank. It
                    ' is applied only when ConsiderarEstilo is "T".
                    EstilosTextoTitulo = StyleCabecalho
                    TextStyleTablesTitulo = acTrans.GetObject(Banco.TextStyleTableId, OpenMode.ForWrite)
                    'RETIRADO AUTOSCALER
                    AutoscalerGalraVanFactorX = 1
                    If EstilosTextoTitulo = "" Then
                        EstilosTextoTitulo = EstilosPadrao
                    End If


                    ' Rows run from QtdLinhas (0 without a title, 1 with one) to the last data
                    ' row, and columns run from 0 to QtdMerge. Every visited cell receives the
                    ' base text height and the four configured margins.
                    For QtdLinhas_Tit = CType(QtdLinhas, Integer) To QtdLinhasTitulo - 1

                        For QtdColunas_Loop = 0 To QtdMerge

                            'Define a altura da célula de texto:
                            TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).TextHeight = TextHeightCell
                            TabelaDM.SetMargin(QtdLinhas_Tit, QtdColunas_Loop, CellMargins.Left, MargemEsquerda)
                            TabelaDM.SetMargin(QtdLinhas_Tit, QtdColunas_Loop, CellMargins.Right, MargemDireita)
                            TabelaDM.SetMargin(QtdLinhas_Tit, QtdColunas_Loop, CellMargins.Top, MargemTopo)
                            TabelaDM.SetMargin(QtdLinhas_Tit, QtdColunas_Loop, CellMargins.Bottom, MargemBottom)

                            If AtualizaEstilo.Trim = "T" Then
                                If TextStyleTablesTitulo.Has(EstilosTextoTitulo) = False Then
                                    Editor_DWG.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstilosPadrao & vbNewLine)
                                    TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Contents(0).TextStyleId = TextStyleTablesTitulo(EstilosPadrao)
                                Else
                                    TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Contents(0).TextStyleId = TextStyleTablesTitulo(EstilosTextoTitulo)
                                End If
                            End If


                            ' Row 1 is treated as the header row. Every other visited row,
                            ' including row 0 when there is no title, takes the body branch below.
                            If QtdLinhas_Tit = 1 Then

                                TextoCel1.Contents = TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).TextString

                                'Define o tamanho das células de título da tabela:
                                AuxDouble = TextHeightCell
                                TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).TextHeight = AuxDouble
                                ' Indexing the header fields by column is in range, because the
                                ' column count was derived from this same row.
                                StrTextoCelTitulo = ArrayInfoTexto(QtdLinhas_Tit).ToString.Split("|")(QtdColunas_Loop).ToString

                                If HabilitaRotacao = "T" Then

                                    If StrTextoCelTitulo.ToString.Trim <> "" Then
                                        ' A leading "¹" marks a header text to be set vertical,
                                        ' and only when HabilitarRotacao is "T". The rotation is
                                        ' stored on the cell content and is later used to leave
                                        ' this cell out of column-width sizing.
                                        If StrTextoCelTitulo.ToString.Substring(0, 1) = "¹" Then
                                            TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Contents(0).Rotation = Math.PI / 2
                                        End If
                                    End If

                                End If
                                ' The markers ¹, ² and ³ are removed from header texts wherever
                                ' they appear, and the text is trimmed, so header alignment is not
                                ' driven by these markers.
                                TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).TextString = StrTextoCelTitulo.Replace("¹", "").Replace("²", "").Replace("³", "").Trim()


                            Else
                                EstilosTextoCorpo = StyleCorpo
                                ' The body style is applied only when it exists in the drawing.
                                ' Otherwise the cell keeps whatever style the header branch or the
                                ' table style gave it.
                                TextStyleTablesCorpo = acTrans.GetObject(Banco.TextStyleTableId, OpenMode.ForRead)
                                TextoCel2.Contents = TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).TextString
                                AuxDouble = TextHeightCell
                                TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).TextHeight = AuxDouble


                                If EstilosTextoCorpo = "" Then
                                    EstilosTextoCorpo = "Standard"
                                End If
                                If TextStyleTablesCorpo.Has(EstilosTextoCorpo) = True Then
                                    IDEntidadeTextStyleCorpo = TextStyleTablesCorpo(EstilosTextoCorpo)
                                    TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Contents(0).TextStyleId = IDEntidadeTextStyleCorpo
                                Else
                                    EstilosTextoCorpo = "Standard"
                                End If

                                ' A body row with fewer fields than the header yields an empty
                                ' string for the missing columns instead of an index error.
                                If ArrayInfoTexto(QtdLinhas_Tit).ToString.Split("|").Count <= QtdColunas_Loop Then
                                    StrTextoCelTitulo = ""
                                Else
                                    StrTextoCelTitulo = ArrayInfoTexto(QtdLinhas_Tit).ToString.Split("|")(QtdColunas_Loop).ToString
                                End If

                                ' Only non-empty fields are written. Because an empty string is
                                ' substituted for a missing field above, passing this check also
                                ' guarantees that the indexed field below exists.
                                If Mid(StrTextoCelTitulo, 1, 1).ToString <> "" Then

                                    ' A one-character field cannot carry a marker plus text, so it
                                    ' is simply centred.
                                    If ArrayInfoTexto(QtdLinhas_Tit).ToString.Split("|")(QtdColunas_Loop).Count > 1 Then

                                        If TextHeightBarra = 0 Then
                                            TextHeightBarra = 0.16
                                        End If


                                        StrEstFonteTitulo = ArrayInfoTexto(QtdLinhas_Tit).ToString.Split("|")(QtdColunas_Loop).ToString.Substring(0, 1)

                                        ' The first character selects the alignment: "¹" gives
                                        ' left alignment and adds My.Settings.SpaceBefore in
                                        ' front, "²" gives centre, "³" gives right, and anything
                                        ' else gives centre. For example, "³12,5" becomes
                                        ' right-aligned "12,5", and "¹Total" becomes left-aligned
                                        ' SpaceBefore followed by "Total".
                                        If StrEstFonteTitulo = "¹" Then
                                            TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Alignment = CellAlignment.MiddleLeft
                                            StrTextoCelTitulo = My.Settings.SpaceBefore & StrTextoCelTitulo
                                        ElseIf StrEstFonteTitulo = "²" Then
                                            TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Alignment = CellAlignment.MiddleCenter
                                        ElseIf StrEstFonteTitulo = "³" Then
                                            TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Alignment = CellAlignment.MiddleRight
                                        Else
                                            TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Alignment = CellAlignment.MiddleCenter
                                        End If

                                    Else
                                        TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).Alignment = CellAlignment.MiddleCenter
                                    End If

                                    ' All marker characters are stripped after the alignment is
                                    ' chosen, so none of them appear in the cell text.
                                    StrTextoCelTitulo = StrTextoCelTitulo.ToString.Replace("¹", "").Replace("²", "").Replace("³", "")

                                    TabelaDM.Cells(QtdLinhas_Tit, QtdColunas_Loop).TextString = StrTextoCelTitulo
                                End If
                            End If



                        Next
                    Next


                    ' The title cell is merged across every data column, 0 to QtdMerge, only when
                    ' a title was written.
                    If ArrayLayoutTabela(4).ToString <> "N" Then
                        Dim cellRangeHorizontal As CellRange
                        cellRangeHorizontal = CellRange.Create(TabelaDM, 0, 0, 0, QtdMerge)
                        TabelaDM.MergeCells(cellRangeHorizontal)
                    End If


                    TabelaDM.Cells(QtdLinhasTitulo, 0).TextHeight = GALRAVAN_GetTextHeightCell_Table()
                    ' This removes the leftover row that the new table held before the inserts, so
                    ' the table ends with exactly QtdLinhasTitulo rows.
                    TabelaDM.DeleteRows(QtdLinhasTitulo, 1)

                    TituloTexto = New MText
                    AuxDouble2 = 0

                    ForeColor_Titulo = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
                    BackGroundColor_Titulo = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
                    LarguraColuna = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio4", GetAppInstall() & "IniApp.ini")
                    ForeColor = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")
                    BackGroundColor = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")

                    'Formatação do Título da Tabela:

                    If ForeColor_Titulo = "" Then
                        ForeColor_Titulo = "7"
                    End If
                    If BackGroundColor_Titulo = "" Then
                        BackGroundColor_Titulo = "161"
                    End If
                    If ForeColor = "" Then
                        ForeColor = "7"
                    End If
                    If BackGroundColor = "" Then
                        BackGroundColor = "142"
                    End If

                    If LarguraColuna = "" Then
                        LarguraColuna = "60"
                    End If
                    TabelaDM.Cells(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CType(ForeColor_Titulo, Short))


                    ' A background setting of "none", in any letter case, leaves the cell
                    ' background untouched. Any other value must convert to a Short ACI index.
                    If BackGroundColor_Titulo.ToLower <> "none".ToLower Then TabelaDM.Cells(0, 0).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CType(BackGroundColor_Titulo, Short))
                    LinhaInicio = 1
                    ' Each column is sized from the longest text among its rows from LinhaInicio
                    ' downward. The counters are reset per column, so one column's width does not
                    ' carry over to the next.
                    For Loop_QtdColunasTotal = 0 To QtdMerge
                        AuxDouble2 = 0
                        AuxDouble = 0
                        LinhaInicio = 1
                        ' A rotated header in row 1 is left out of the measurement by starting at
                        ' row 2, because its text runs vertically and should not widen the column.
                        If TabelaDM.Cells(1, Loop_QtdColunasTotal).Contents.Count >= 1 Then
                            If Not TabelaDM.Cells(1, Loop_QtdColunasTotal).Contents(0).Rotation = 0 Then
                                LinhaInicio = 2
                            End If
                        End If


                        For Loop_QtdLinhas = LinhaInicio To QtdLinhasTitulo - 1
                            TituloTexto.Contents = TabelaDM.Cells(Loop_QtdLinhas, Loop_QtdColunasTotal).TextString
                            AuxDouble = GALRAVAN_GetTextHeightCell_Table()

                            If Loop_QtdLinhas = 1 Then
                                ' This red content colour on row 1 is replaced by the configured
                                ' header colour once the row loop for this column has finished.
                                TabelaDM.Cells(1, Loop_QtdColunasTotal).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CType(1, Short))
                            End If
                            ' The width is the character count of the longest text times the cell
                            ' text height. For example, 12 characters at height 0.25 give a width
                            ' of 3.0. A column whose visited cells are all empty keeps its
                            ' inserted width of 1.75.
                            If AuxDouble2 < TabelaDM.Cells(Loop_QtdLinhas, Loop_QtdColunasTotal).TextString.Length Then
                                AuxDouble2 = TabelaDM.Cells(Loop_QtdLinhas, Loop_QtdColunasTotal).TextString.Length
                            End If
                            If AuxDouble2 > 0 Then
                                TabelaDM.Columns(Loop_QtdColunasTotal).Width = AuxDouble2 * AuxDouble

                            End If
                        Next Loop_QtdLinhas
                        ' TituloTexto is a scratch MText that is never added to the drawing, so
                        ' setting its rotation does not change the table.
                        If HabilitaRotacao = "T" Then
                            TituloTexto.Rotation = 90
                        End If
                        ' The header cell of every column gets the configured text colour, the
                        ' optional background and centred alignment, after the width pass.
                        TabelaDM.Cells(1, Loop_QtdColunasTotal).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CType(ForeColor, Short))
                        If BackGroundColor.ToLower <> "none".ToLower Then TabelaDM.Cells(1, Loop_QtdColunasTotal).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CType(BackGroundColor, Short))
                        TabelaDM.Cells(1, Loop_QtdColunasTotal).Alignment = CellAlignment.MiddleCenter

                    Next

                    Dim SwapLayerPrint As String
                    SwapLayerPrint = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")

                    ' The table goes on the PrintRelatorio layer only when that setting is
                    ' non-empty and matches an existing layer name, compared without case.
                    ' Otherwise it stays on the current layer.
                    For Each str As String In LayersToList()
                        If str.ToString.ToLower = SwapLayerPrint.ToLower And SwapLayerPrint <> "" Then
                            TabelaDM.Layer = SwapLayerPrint
                            Exit For
                        End If
                    Next
                    ' GenerateLayout recalculates the table after all the row, column and cell
                    ' changes, before it is appended.
                    TabelaDM.GenerateLayout()

                    btr.AppendEntity(TabelaDM)
                    acTrans.AddNewlyCreatedDBObject(TabelaDM, True)
                    ' The table must be committed before the scale command runs, because that
                    ' command looks the table up by its handle in the drawing.
                    acTrans.Commit()
                    System.Windows.Forms.Application.DoEvents()

                    Dim ScaleXFactor As Double = 1
                    Dim ScaleYFactor As Double = 1
                    Dim MultScale_Factor As Double = 1

                    ' The handle is read after the commit, when the table is in the database and
                    ' its handle is assigned.
                    HandleTable = TabelaDM.Handle.ToString()


                    ' USERR2 and USERR3 are used as scale factors only when they read as numeric.
                    ' Otherwise each factor stays at 1.
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                        ScaleXFactor = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2"), Double)
                    End If
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                        ScaleYFactor = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3"), Double)
                    End If

                    ' The table is scaled by the product of both factors. For example, 0.5 and 0.1
                    ' give 0.05. A zero product, such as when either variable is 0, is replaced by
                    ' 0.05 so the table is never scaled to nothing.
                    MultScale_Factor = ScaleXFactor * ScaleYFactor
                    If MultScale_Factor = 0 Then

                        MultScale_Factor = 0.05

                    End If

                    ' The LISP scales the entity found by handle, about its group-code-10
                    ' insertion point, with the empty string ending object selection. The factor
                    ' is formatted with the invariant culture so the decimal separator is always a
                    ' dot, whatever the system locale.
                    StaticX = "(command " + Chr(34) & "scale" & Chr(34) & " " + "(handent " & Chr(34) & HandleTable & Chr(34) + ")" & " " & Chr(34) & Chr(34) & " " + "(cdr(assoc 10(entget(handent " & Chr(34) & HandleTable & Chr(34) + ")))) " & MultScale_Factor.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                    ' SendStringToExecute queues the command instead of running it here. The
                    ' scaling therefore happens after this method returns and the lock is
                    ' released, and it is not echoed on the command line.
                    doc.SendStringToExecute(StaticX & vbCr, True, False, False)

                End Using
            End Using
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and shown in a message box. Any other
            ' exception type, such as a failed string-to-number conversion, passes to the caller.
            MsgBox("Restrição ao imprimir as informações relacionadas aos dados - " & ex.Message, MsgBoxStyle.Information, "Restrição de impressão")
        End Try
    End Sub
End Class
