' Builds an AutoCAD table in model space from pipe-separated text rows, styled by settings read
' from IniApp.ini in the install folder, with defaults written back when a setting is missing. Row
' 0 is an optional title merged across every column; row 1 is the header; later rows are body
' cells whose first character may be an alignment marker (¹ left, ² centre, ³ right). The user
' picks the insertion point. After the transaction commits, column widths, colours and layer are
' already set, and a queued LISP scale command resizes the table by USERR2 times USERR3.
Imports Autodesk.AutoCAD.ApplicationServices
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.EditorInput
Imports System.ComponentModel
Imports Autodesk.AutoCAD.Windows
Imports System.Windows.Forms

Partial Public Class LibraryTable

    ''' <summary>
    ''' ArrayInfoTexto holds one string per table row, with fields split on "|". ArrayLayoutTabela
    ''' index 3 is the table width and index 4 turns the title off when it is "N". ArrayInfoTexto
    ''' must have at least two entries, because the column count is taken from entry 1.
    ''' </summary>
    Sub FormatarTabela_Layout4(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)

        Try
            Dim db As Database = HostApplicationServices.WorkingDatabase
            Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
            Dim Install As String = GetAppInstall()

            ' Set to 1 when a title row is present, so the body loop starts below the title; it
            ' stays 0 otherwise, and row 0 is then filled like a body row.
            Dim intinicial As Double = 0
            Dim intContLinha As Double = 0

            Dim strBordaTabela As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", GetAppInstall() & "IniApp.ini")

            Dim Estilo_PrintRelatorio4_Titulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
            Dim Estilo_PrintRelatorio4_SubTitulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", GetAppInstall() & "IniApp.ini")
            Dim Estilo_PrintRelatorio4_Corpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", GetAppInstall() & "IniApp.ini")

            ' Row height for body rows with text. It is replaced by a value derived from the title
            ' when a title exists, and 0.16 is used again if that value comes out as zero.
            Dim desAlturaLinha As Double = 0.16
            Dim idBloco As ObjectId = Nothing

            Dim ConsiderarEstilo As String = Galravan_GetCfg("Layout", "ConsiderarEstilo", GetAppInstall() & "IniApp.ini")
            ' A blank ConsiderarEstilo is stored as "F", so the style branches below that test for
            ' "T" are skipped by default.
            If ConsiderarEstilo.ToString.Trim = "" Then ConsiderarEstilo = "F" : Galravan_SetCfg("Layout", "ConsiderarEstilo", "F", GetAppInstall() & "IniApp.ini")

            Dim EstiloPadrao As String = Galravan_GetCfg("Layout", "EstiloPadrao", GetAppInstall() & "IniApp.ini")
            If EstiloPadrao = "" Then EstiloPadrao = "Standard" : Galravan_SetCfg("Layout", "EstiloPadrao", EstiloPadrao, GetAppInstall() & "IniApp.ini")

            Dim Install2 As String = GetAppInstall()
            Dim HabilitarRotacao As String = Galravan_GetCfg("Layout", "HabilitarRotacao", Install2 & "IniApp.ini")
            If HabilitarRotacao = "" Then HabilitarRotacao = "F" : Galravan_SetCfg("Layout", "HabilitarRotacao", "F", Install2 & "IniApp.ini")

            Dim ed As Editor = doc.Editor

            Using docLock As DocumentLock = doc.LockDocument()
                Using tr As Transaction = db.TransactionManager.StartTransaction()

                    Dim bt As BlockTable = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                    Dim modelSpace As ObjectId = bt(BlockTableRecord.ModelSpace)
                    Dim btr As BlockTableRecord = CType(tr.GetObject(modelSpace, OpenMode.ForWrite), BlockTableRecord)

                    Dim Tbl As New Table()
                    Tbl.TableStyle = db.Tablestyle
                    Dim intQtLinhas As Integer = CType(ArrayInfoTexto, ArrayList).Count
                    ' Columns are counted on the header row, entry 1, not on the title row. A
                    ' trailing "|" leaves an empty last field, which is dropped: "A|B|C|" splits
                    ' into 4 parts and gives 3 columns.
                    Dim KqtColuna As Byte = ArrayInfoTexto(1).ToString.Split("|").Count
                    Dim intQtColunas As Integer = KqtColuna

                    If ArrayInfoTexto(1).ToString.Split("|")(KqtColuna - 1).ToString = "" Then intQtColunas -= 1

                    Dim DoubleLarguraRestricao As Double = ArrayLayoutTabela(2)
                    Dim DoubleLarguraTotalTabela As Double = ArrayLayoutTabela(3)
                    Dim StringEstiloTabela As String = ArrayLayoutTabela(5)
                    Dim ByteNumeroCasas As Byte = ArrayLayoutTabela(6)
                    ' Rows and columns are sized before any cell is addressed; every later
                    ' Cells(r, c) call relies on these counts.
                    Tbl.NumRows = intQtLinhas
                    Tbl.NumColumns = intQtColunas

                    Tbl.Width = DoubleLarguraTotalTabela

                    Dim corBorder As Color

                    ' A blank or non-numeric border setting falls back to ACI colour 7 before the
                    ' Short conversion below, so that conversion only ever sees digits.
                    If strBordaTabela = "" Then strBordaTabela = "7"


                    Dim BorderColor As String = ""


                    If IsNumeric(strBordaTabela) = False Then
                        strBordaTabela = "7"
                    End If

                    corBorder = Color.FromColorIndex(ColorMethod.ByAci, CType(strBordaTabela, Short))

                    Dim celBorderLeft As CellBorder = Tbl.Cells.Borders.Left
                    celBorderLeft.Color = corBorder

                    Dim celBorderRight As CellBorder = Tbl.Cells.Borders.Right
                    celBorderRight.Color = corBorder

                    Dim celBorderTop As CellBorder = Tbl.Cells.Borders.Top
                    celBorderTop.Color = corBorder

                    Dim celBorderBottom As CellBorder = Tbl.Cells.Borders.Bottom
                    celBorderBottom.Color = corBorder

                    Dim doubleMaxWidthCelula As Double = 0

                    Dim doubleRatio As Double = 0.95
                    ' The "0" prefix lets an empty setting parse as 0, and ".9" becomes "0.9". A
                    ' zero result is replaced by 0.95, and that default is saved.
                    doubleRatio = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio))

                    If doubleRatio = 0 Then
                        doubleRatio = 0.95
                        Galravan_SetCfg("Layout", "Ratio", 0.95, GetAppInstall() & "IniApp.ini")
                    End If

                    Dim MargemEsquerda As Object = Galravan_GetCfg("Layout", "MargemEsquerda", Install & "IniApp.ini").ToString
                    Dim MargemDireita As Object = Galravan_GetCfg("Layout", "MargemDireita", Install & "IniApp.ini").ToString
                    Dim MargemTop As Object = Galravan_GetCfg("Layout", "MargemTop", Install & "IniApp.ini").ToString
                    Dim MargemBottom As Object = Galravan_GetCfg("Layout", "MargemBottom", Install & "IniApp.ini").ToString
                    Dim MargemHorizontal As Object = Galravan_GetCfg("Layout", "MargemHorizontal", Install & "IniApp.ini").ToString
                    Dim MargemVertical As Object = Galravan_GetCfg("Layout", "MargemVertical", Install & "IniApp.ini").ToString

                    ' Each non-numeric margin becomes 0.5 and is persisted, so later runs read the
                    ' stored value instead.
                    If Not IsNumeric(MargemEsquerda) Then
                        MargemEsquerda = 0.5 : Galravan_SetCfg("Layout", "MargemEsquerda", MargemEsquerda, Install & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemDireita) Then
                        MargemDireita = 0.5 : Galravan_SetCfg("Layout", "MargemDireita", MargemDireita, Install & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemTop) Then
                        MargemTop = 0.5 : Galravan_SetCfg("Layout", "MargemTop", MargemTop, Install & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemBottom) Then
                        MargemBottom = 0.5 : Galravan_SetCfg("Layout", "MargemBottom", MargemBottom, Install & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemHorizontal) Then
                        MargemHorizontal = 0.5 : Galravan_SetCfg("Layout", "MargemHorizontal", MargemHorizontal, Install & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemVertical) Then
                        MargemVertical = 0.5 : Galravan_SetCfg("Layout", "MargemVertical", MargemVertical, Install & "IniApp.ini").ToString()
                    End If

                    '<Trata Titulo>
                    If ArrayLayoutTabela(4).ToString <> "N" Then
                        intinicial += 1
                        ' The title text is only the first field of entry 0; any other fields in
                        ' that entry are ignored.
                        Tbl.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString
                        Tbl.SetMargin(0, 0, CellMargins.Left, MargemEsquerda)
                        Tbl.SetMargin(0, 0, CellMargins.Right, MargemDireita)
                        Tbl.SetMargin(0, 0, CellMargins.Top, MargemTop)
                        Tbl.SetMargin(0, 0, CellMargins.Bottom, MargemBottom)

                        Tbl.HorizontalCellMargin = MargemHorizontal
                        Tbl.VerticalCellMargin = MargemVertical

                        Dim celText As MText = New MText
                        celText.Contents = Tbl.Cells(0, 0).TextString.Trim
                        Dim ratioTit As Double = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))

                        If ratioTit = 0 Then
                            ratioTit = 1.15
                            Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() & "IniApp.ini")
                        End If

                        ' The measured title height times RatioTit gives the title scale. For
                        ' example, a measured height of 1 with RatioTit 1.15 gives 1.15, and body
                        ' rows then get a height of 0.115.
                        doubleMaxWidthCelula = celText.ActualHeight * ratioTit

                        desAlturaLinha = doubleMaxWidthCelula / 10

                        Tbl.Cells(0, 0).TextHeight = 1
                        ' Column 0 is sized to the title width here, before the body loop and the
                        ' final width pass may resize it.
                        Tbl.Columns(0).Width = celText.ActualWidth * ratioTit

                        Dim EstiloTexto As String = Estilo_PrintRelatorio4_Titulo

                        Dim tsTit = CType(tr.GetObject(db.TextStyleTableId, OpenMode.ForWrite), TextStyleTable)
                        If EstiloTexto = "" Then EstiloTexto = "Standard"
                        ' With ConsiderarEstilo "T", a missing title style is reported and
                        ' EstiloPadrao is applied. The two lines after this block then set the
                        ' style again: the title style if it exists, otherwise "Standard".
                        If ConsiderarEstilo.Trim = "T" Then
                            If tsTit.Has(EstiloTexto) = False Then
                                ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao & vbCrLf)
                                Tbl.Cells(0, 0).Contents.Item(0).TextStyleId = tsTit.Item(EstiloPadrao)
                            Else
                                Tbl.Cells(0, 0).Contents.Item(0).TextStyleId = tsTit.Item(EstiloTexto)
                            End If
                        End If

                        If tsTit.Has(EstiloTexto) = False Then EstiloTexto = "Standard"
                        Tbl.Cells(0, 0).Contents.Item(0).TextStyleId = tsTit.Item(EstiloTexto)

                        Tbl.Cells(0, 0).Alignment = CellAlignment.MiddleCenter
                    End If
                    '</Trata Titulo>

                    Dim ptInsertView As PromptPointResult = ed.GetPoint("Selecione o ponto de inserção da tabela : ")

                    ' On cancel, the table is disposed and the method returns from inside the
                    ' transaction's Using block. The transaction is disposed without Commit, so
                    ' nothing is added to the drawing.
                    If ptInsertView.Status = PromptStatus.OK Then
                        Tbl.Position = ptInsertView.Value
                    Else
                        ed.WriteMessage("Comando cancelado pelo usuário...")
                        Tbl.Dispose()
                        Exit Sub
                    End If

                    Dim cell As New MText()
                    Dim celltest As New MText

                    ' Read again for the header row; a zero value gets the same 1.15 default as
                    ' the title.
                    Dim ratiotittab As Double = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))

                    If ratiotittab = 0 Then
                        ratiotittab = 1.15
                        Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() & "IniApp.ini")
                    End If

                    Dim EstiloTexto2 As String = Estilo_PrintRelatorio4_SubTitulo

                    Dim ts As TextStyleTable = CType(tr.GetObject(db.TextStyleTableId, OpenMode.ForWrite), TextStyleTable)
                    Dim DoubleRatioPadrao As Double = 1

                    ' A blank subtitle style falls back to EstiloPadrao, which is itself
                    ' "Standard" when unset.
                    If EstiloTexto2 = "" Then EstiloTexto2 = EstiloPadrao

                    Dim intC As Integer = CType(intinicial, Integer)
                    Dim intA As Integer = intQtLinhas - 1

                    For intC = intinicial To intA
                        For intb = 0 To intQtColunas - 1

                            Tbl.Cells(intC, intb).TextHeight = 1
                            Tbl.Cells(intC, intb).TextString = ArrayInfoTexto(intC).ToString.Split("|")(intb).ToString
                            Tbl.SetMargin(intC, intb, CellMargins.Left, MargemEsquerda)
                            Tbl.SetMargin(intC, intb, CellMargins.Right, MargemDireita)
                            Tbl.SetMargin(intC, intb, CellMargins.Top, MargemTop)
                            Tbl.SetMargin(intC, intb, CellMargins.Bottom, MargemBottom)

                            If ConsiderarEstilo.Trim = "T" Then
                                If ts.Has(EstiloTexto2) = False Then
                                    ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao & vbCrLf)
                                    Tbl.Cells(intC, intb).Contents.Item(0).TextStyleId = ts.Item(EstiloPadrao)
                                Else
                                    Tbl.Cells(intC, intb).Contents.Item(0).TextStyleId = ts.Item(EstiloTexto2)
                                End If
                            End If

                            ' Row 1 is the header. Its markers are stripped, and its column width
                            ' is first set to the raw field length in characters, marker included.
                            ' For example, "¹Nome" gives 5.
                            If intC = 1 Then

                                cell.Contents = Tbl.Cells(intC, intb).TextString
                                doubleMaxWidthCelula = cell.ActualHeight * ratiotittab
                                Tbl.Cells(intC, intb).TextHeight = 1

                                Dim strTextoLinha2 As String = ArrayInfoTexto(intC).ToString.Split("|")(intb).ToString

                                ' Rotation by 90 degrees, in radians, applies only to header
                                ' fields starting with "¹" while HabilitarRotacao is "T". The
                                ' final width pass later skips such rotated header cells when it
                                ' measures.
                                If HabilitarRotacao = "T" Then
                                    If strTextoLinha2.ToString.Trim <> "" Then
                                        If strTextoLinha2.ToString.Substring(0, 1) = "¹" Then
                                            Tbl.Cells(intC, intb).Contents.Item(0).Rotation = 90 / 180 * Math.PI

                                        End If
                                    End If

                                End If

                                Tbl.Cells(intC, intb).TextString = strTextoLinha2.Replace("¹", "").Replace("²", "").Replace("³", "").Trim

                                Tbl.Columns(intb).Width = strTextoLinha2.Length

                            Else

                                Dim EstiloCorpo As String = Estilo_PrintRelatorio4_Corpo

                                Dim ts2 = CType(tr.GetObject(db.TextStyleTableId, OpenMode.ForRead), TextStyleTable)

                                celltest.Contents = Tbl.Cells(intC, intb).TextString
                                doubleMaxWidthCelula = celltest.ActualHeight * doubleRatio

                                Dim strTextoLinha As String


                                ' A body row with fewer fields than the header gives an empty
                                ' string here, and the cell is left as set above.
                                If ArrayInfoTexto(intC).ToString.Split("|").Count <= intb Then

                                    strTextoLinha = ""

                                Else

                                    strTextoLinha = ArrayInfoTexto(intC).ToString.Split("|")(intb).ToString.Trim

                                End If


                                ' Empty fields keep the default alignment and do not change the
                                ' row height or the column width.
                                If Mid(strTextoLinha, 1, 1).ToString = "" Then


                                Else
                                    ' Count here is the character count of the untrimmed field. A
                                    ' field of one character is centred without checking for a
                                    ' marker, so a lone "¹" is treated as plain text.
                                    If ArrayInfoTexto(intC).ToString.Split("|")(intb).Count > 1 Then

                                        If desAlturaLinha = 0 Then
                                            desAlturaLinha = 0.16
                                        End If

                                        Tbl.Rows(intC).Height = desAlturaLinha

                                        Select Case ArrayInfoTexto(intC).ToString.Split("|")(intb).ToString.Substring(0, 1)
                                            Case "¹"
                                                Tbl.Cells(intC, intb).Alignment = CellAlignment.MiddleLeft
                                                ' Left-aligned cells get My.Settings.SpaceBefore
                                                ' prepended before the markers are removed below.
                                                strTextoLinha = My.Settings.SpaceBefore & strTextoLinha

                                            Case "²"
                                                Tbl.Cells(intC, intb).Alignment = CellAlignment.MiddleCenter

                                            Case "³"
                                                Tbl.Cells(intC, intb).Alignment = CellAlignment.MiddleRight

                                            Case Else
                                                Tbl.Cells(intC, intb).Alignment = CellAlignment.MiddleCenter
                                        End Select


                                    Else
                                        Tbl.Cells(intC, intb).Alignment = CellAlignment.MiddleCenter
                                    End If

                                    strTextoLinha = strTextoLinha.ToString.Replace("¹", "").Replace("²", "").Replace("³", "")
                                    Tbl.Cells(intC, intb).TextString = strTextoLinha.Trim
                                    celltest.Contents = Tbl.Cells(intC, intb).TextString
                                    ' The column width follows the measured width of this cell
                                    ' times Ratio. Each later non-empty row in the same column
                                    ' overwrites it, so the last such row wins until the final
                                    ' width pass.
                                    Dim DoubleMaxColuna As Double = celltest.ActualWidth * doubleRatio

                                    Tbl.Columns(intb).Width = DoubleMaxColuna

                                End If

                            End If

                        Next

                    Next


                    ' The title row is merged across all columns only after every cell has been
                    ' filled, so the title keeps the text written into cell (0, 0).
                    If ArrayLayoutTabela(4).ToString <> "N" Then
                        Dim gMerge As CellRange = CellRange.Create(Tbl, 0, 0, 0, intQtColunas - 1)
                        Tbl.MergeCells(gMerge)
                    End If

                    'LINHA DE ARREMATE
                    If Tbl.NumRows > intQtLinhas Then Tbl.DeleteRows(intQtLinhas, 1)

                    Dim cel As MText = New MText


                    Dim desMaxwidthfinal As Double = 0

                    Dim ccTit As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
                    Dim cbTit As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
                    Dim cwTit As String = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio4", GetAppInstall() & "IniApp.ini")

                    Dim ccSub As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")
                    Dim cbSub As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")

                    ' Default colours are ACI numbers: title text 7 on 161, and header text 7 on
                    ' 142. A background of "none", in any case, leaves the background unset.
                    If ccTit = "" Then ccTit = "7"
                    If cbTit = "" Then cbTit = "161"

                    If ccSub = "" Then ccSub = "7"
                    If cbSub = "" Then cbSub = "142"


                    If cwTit = "" Then cwTit = "60"

                    Tbl.Cells(0, 0).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CType(ccTit, Short))

                    If cbTit.ToLower = "none".ToLower = False Then Tbl.Cells(0, 0).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, CType(cbTit, Short))

                    Dim ValidadorTitulo As Integer = 1

                    For y As Integer = 0 To intQtColunas - 1

                        desMaxwidthfinal = 0
                        doubleMaxWidthCelula = 0
                        ValidadorTitulo = 1

                        ' If the header cell was rotated, measuring starts at row 2, so the
                        ' vertical header text does not drive the column width.
                        If Tbl.Cells(1, y).Contents.Count >= 1 Then
                            If Tbl.Cells(1, y).Contents(0).Rotation <> 0 Then
                                ValidadorTitulo = 2
                            End If
                        End If

                        ' Final width pass for column y, which replaces the widths set in the fill
                        ' loop. Each row's text is measured with a reused MText to get its height
                        ' times Ratio.
                        For x As Integer = ValidadorTitulo To intQtLinhas - 1

                            cel.Contents = Tbl.Cells(x, y).TextString
                            doubleMaxWidthCelula = cel.ActualHeight * doubleRatio

                            If x = 1 Then Tbl.Cells(1, y).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CType(1, Short))

                            ' Width is the longest text in characters times the height of the row
                            ' just measured times Ratio; a row whose text has no height leaves it.
                            ' For example, 12 characters at height 1 with Ratio 0.95 give 11.4.
                            If desMaxwidthfinal < Tbl.Cells(x, y).TextString.Length Then
                                desMaxwidthfinal = Tbl.Cells(x, y).TextString.Length
                            End If

                            ' Each step colours the following row with the header text colour.
                            ' Rows below the first one measured therefore end up with ccSub.
                            If x + 1 < intQtLinhas Then Tbl.Cells(x + 1, y).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CType(ccSub, Short))
                            If desMaxwidthfinal > 0 And doubleMaxWidthCelula > 0 Then
                                Tbl.Columns(y).Width = desMaxwidthfinal * doubleMaxWidthCelula
                            End If

                        Next

                        ' This rotates only the measuring MText, not any table cell.
                        If HabilitarRotacao = "T" Then
                            cel.Rotation = 90
                        End If

                        ' The header cell's colour is set last, replacing the ACI 1 given to it
                        ' inside the row loop.
                        Tbl.Cells(1, y).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CType(ccSub, Short))

                        If cbSub.ToLower = "none".ToLower = False Then
                            Tbl.Cells(1, y).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, CType(cbSub, Short))
                        End If

                        Tbl.Cells(1, y).Alignment = CellAlignment.MiddleCenter

                    Next

                    ' Adiciona Layer
                    Dim strlayer As String = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")

                    ' The layer from the PrintRelatorio setting is assigned only when a name from
                    ' LayersToList matches it, ignoring case, and the setting is not empty.
                    ' Otherwise the table keeps the current layer.
                    For Each strnomeLayer As String In LayersToList(tr)
                        If strnomeLayer.ToString.ToLower = strlayer.ToLower And strlayer <> "" Then
                            Tbl.Layer = strlayer
                            Exit For
                        End If
                    Next

                    ' The layout is generated before the table is appended, so the table is added
                    ' with its cells already arranged.
                    Tbl.GenerateLayout()

                    ' Add the new object to the block table record and the transaction
                    btr.AppendEntity(Tbl)
                    ' The transaction takes ownership of the new table once it is appended to
                    ' model space. After Commit, its handle is valid for the command strings
                    ' below.
                    tr.AddNewlyCreatedDBObject(Tbl, True)

                    ' Commit the changes
                    tr.Commit()

                    ' Lets pending window messages run after the commit and before the scale
                    ' command is queued.
                    System.Windows.Forms.Application.DoEvents()

                    Dim dblReducao As Double = 1
                    Dim userR2 As Double = 1
                    Dim userR3 As Double = 1

                    Dim strHandle5 As String = Tbl.Handle.ToString
                    ' USERR2 and USERR3 each default to 1 when not numeric, and their product is
                    ' the scale factor. For example, 2 and 0.5 give 1; a product of 0 is replaced
                    ' by 0.05.
                    If IsNumeric(Core.Application.GetSystemVariable("USERR2")) = True Then userR2 = Core.Application.GetSystemVariable("USERR2")
                    If IsNumeric(Core.Application.GetSystemVariable("USERR3")) = True Then userR3 = Core.Application.GetSystemVariable("USERR3")

                    dblReducao = userR2 * userR3

                    If dblReducao = 0.00 Then
                        dblReducao = 0.05

                    End If

                    Dim strBase5 As String
                    ' Builds the LISP string that scales the table by its handle, using its DXF
                    ' group 10 insertion point as the base. Decimal commas become dots for LISP,
                    ' so 0,05 is sent as 0.05.
                    strBase5 = "(command ""scale"" (handent """ & strHandle5 & """) """" (cdr(assoc 10(entget(handent """ & strHandle5 & """)))) " & dblReducao.ToString.Replace(",", ".") & ")"
                    ' SendStringToExecute only queues the command. It runs after this method
                    ' returns control to AutoCAD, which is after the transaction has committed.
                    doc.SendStringToExecute(strBase5 & vbCr, True, False, False)


                    strBase5 = "Regen" & vbCr
                    ' A Regen is queued after the scale command and runs after it, so the display
                    ' is refreshed once the table has been scaled.
                    doc.SendStringToExecute(strBase5 & vbCr, True, False, False)


                End Using

            End Using


        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and shown in a message box; any other
            ' exception propagates to the caller.
            MsgBox("Restrição ao imprimir as informações relacionadas aos dados - " & ex.Message, MsgBoxStyle.Information, "Restrição de impressão")
        End Try

    End Sub

End Class
