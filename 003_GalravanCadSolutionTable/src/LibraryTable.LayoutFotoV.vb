' Builds a photo-report table as an AutoCAD Table in model space from two DataTables and places it
' at a point the user picks. The body rows are first appended to the header DataTable, and the
' merged rows then fill the table row by row. Cell text, margins, styles, colours and layer come
' from settings in IniApp.ini, and some missing values are written back as defaults. After the
' table is committed, a queued AutoLISP `scale` command resizes it by the product of the USERR2
' and USERR3 system variables.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors

Partial Public Class LibraryTable

    ''' <summary>
    ''' Metodo para desenhar a tabela referentes ao relatório de fotos
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FormatarTabela_LayoutFotoV(ByVal TitleTable As String, ByVal SubTitTable As String, ByVal ArrayLayoutCab As DataTable, ByVal ArrayLayoutBody As DataTable)
        ''====METODO PARA CRIAR A TABELA NO AUTOCAD
        Try
            Dim CfgLayoutBorda As String = ""
            Dim CfgEstiloTabelaTit As String = ""
            Dim CfgEstiloTabelaSub As String = ""
            Dim CfgEstiloTabelaCorpo As String = ""
            Dim acCurDb As Database = HostApplicationServices.WorkingDatabase
            Dim dIniGalravanApp As String = GetAppInstall()
            Dim dAltRowTab As Double = 0
            Dim dLarColTab As Double = 0
            Dim iColTotal As Byte = 0
            ' This is captured before the body rows are appended, so it marks where the header
            ' rows end inside ArrayLayoutCab.
            Dim iRowTotal As Integer = ArrayLayoutCab.Rows.Count

            ' Each setting is read from IniApp.ini in the folder that GetAppInstall returns.
            CfgLayoutBorda = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", GetAppInstall() & "IniApp.ini")
            CfgEstiloTabelaTit = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
            CfgEstiloTabelaSub = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", GetAppInstall() & "IniApp.ini")
            CfgEstiloTabelaCorpo = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", GetAppInstall() & "IniApp.ini")
            ' This is only a fallback row height. It is replaced later by one tenth of the title
            ' height.
            Dim dAlturaRowInsert As Double = 0.16

            ' Copies columns 0 to 2 of each body row onto the end of the caller's header
            ' DataTable, so the caller's table grows. Both tables need at least three columns.
            For Each RowImprime As DataRow In ArrayLayoutBody.Rows
                Dim newRow As DataRow = ArrayLayoutCab.NewRow
                newRow(0) = RowImprime(0).ToString
                newRow(1) = RowImprime(1).ToString
                newRow(2) = RowImprime(2).ToString
                ArrayLayoutCab.Rows.Add(newRow)
            Next
            ' A non-numeric border setting falls back to ACI colour 7. The value is later passed
            ' to Color.FromColorIndex as a colour index.
            If Not IsNumeric(CfgLayoutBorda) Then
                CfgLayoutBorda = 7
            End If
            ' Nothing reaches the drawing until the Commit near the end. Leaving this Using block
            ' earlier disposes the transaction without committing it.
            Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction
                Dim acBlkTbl As BlockTable
                acBlkTbl = acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForRead)
                Dim acBlkTblRec As BlockTableRecord
                acBlkTblRec =
                    acTrans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                Dim acTable As New Autodesk.AutoCAD.DatabaseServices.Table
                acTable.TableStyle = acCurDb.Tablestyle

                ' Two rows more than the merged source rows are inserted. The loop below stops at
                ' the last source row, and the row at index iRowTotalInsert is deleted after the
                ' loop.
                Dim iRowTotalInsert As Integer = ArrayLayoutCab.Rows.Count + 2
                iColTotal = 2
                Dim iColTotalInsert As Integer = iColTotal
                Dim dCelHeight As Double = 3.0
                Dim dCelWidth As Double = 20.0
                Dim oText As String = "Impressão de relatório"
                Dim CorCel As Byte = 2
                ' dAltRowTab is still 0 here, so the rows and columns are inserted starting at
                ' index 0.
                acTable.InsertRows(dAltRowTab, dCelHeight, iRowTotalInsert)
                acTable.InsertColumns(dLarColTab, dCelWidth, iColTotalInsert)
                acTable.SetRowHeight(dCelHeight)
                acTable.SetColumnWidth(dCelWidth)
                If CfgLayoutBorda = "" Then CfgLayoutBorda = "7"
                Dim TextRato As String = ""
                ' The same ACI colour is applied to the left, right, top and bottom borders of the
                ' whole table.
                Dim CorEstilo As Color = Color.FromColorIndex(ColorMethod.ByAci, CfgLayoutBorda)
                Dim CellBorder As Autodesk.AutoCAD.DatabaseServices.CellBorder
                CellBorder = acTable.Cells.Borders.Left
                CellBorder.Color = CorEstilo
                CellBorder = acTable.Cells.Borders.Right
                CellBorder.Color = CorEstilo
                CellBorder = acTable.Cells.Borders.Top
                CellBorder.Color = CorEstilo
                CellBorder = acTable.Cells.Borders.Bottom
                CellBorder.Color = CorEstilo

                Dim AlturaCorpoTitulo As Double = 0

                Dim Ratio As Double = 0.95
                'Inserindo o titulo na tabela
                Ratio = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", GetAppInstall() & "IniApp.ini"))
                ' Prefixing "0" makes an empty setting parse as 0. A zero value is replaced by the
                ' default, and the default is saved back to the ini file.
                If Ratio = 0 Then
                    Ratio = 0.95
                    Galravan_SetCfg("Layout", "Ratio", 0.95, GetAppInstall() & "IniApp.ini")
                End If

                ' Margins are read as strings. Any non-numeric margin is replaced by 0.5 and saved
                ' back, so later runs read a number.
                Dim Margin_Left As Object = Galravan_GetCfg("Layout", "MargemEsquerda", dIniGalravanApp & "IniApp.ini").ToString
                Dim Margin_Right As Object = Galravan_GetCfg("Layout", "MargemDireita", dIniGalravanApp & "IniApp.ini").ToString
                Dim Margin_Top As Object = Galravan_GetCfg("Layout", "MargemTop", dIniGalravanApp & "IniApp.ini").ToString
                Dim Margin_Bottom As Object = Galravan_GetCfg("Layout", "MargemBottom", dIniGalravanApp & "IniApp.ini").ToString
                Dim Margin_Horizontal As Object = Galravan_GetCfg("Layout", "MargemHorizontal", dIniGalravanApp & "IniApp.ini").ToString
                Dim Margin_Vertical As Object = Galravan_GetCfg("Layout", "MargemVertical", dIniGalravanApp & "IniApp.ini").ToString
                If Not IsNumeric(Margin_Left) Then
                    Margin_Left = 0.5
                    Galravan_SetCfg("Layout", "MargemEsquerda", Margin_Left, dIniGalravanApp & "IniApp.ini").ToString()
                End If
                If Not IsNumeric(Margin_Right) Then
                    Margin_Right = 0.5
                    Galravan_SetCfg("Layout", "MargemDireita", Margin_Right, dIniGalravanApp & "IniApp.ini").ToString()
                End If
                If Not IsNumeric(Margin_Top) Then
                    Margin_Top = 0.5
                    Galravan_SetCfg("Layout", "MargemTop", Margin_Top, dIniGalravanApp & "IniApp.ini").ToString()
                End If
                If Not IsNumeric(Margin_Bottom) Then
                    Margin_Bottom = 0.5
                    Galravan_SetCfg("Layout", "MargemBottom", Margin_Bottom, dIniGalravanApp & "IniApp.ini").ToString()
                End If
                If Not IsNumeric(Margin_Horizontal) Then
                    Margin_Horizontal = 0.5
                    Galravan_SetCfg("Layout", "MargemHorizontal", Margin_Horizontal, dIniGalravanApp & "IniApp.ini").ToString()
                End If
                If Not IsNumeric(Margin_Vertical) Then
                    Margin_Vertical = 0.5
                    Galravan_SetCfg("Layout", "MargemVertical", Margin_Vertical, dIniGalravanApp & "IniApp.ini").ToString()
                End If

                ' From here on, index 0 is the title row and the data loop below starts at row 1.
                dAltRowTab += 1
                acTable.Cells(0, 0).TextString = TitleTable.ToString
                acTable.SetMargin(0, 0, CellMargins.Left, Margin_Left)
                acTable.SetMargin(0, 0, CellMargins.Right, Margin_Right)
                acTable.SetMargin(0, 0, CellMargins.Top, Margin_Top)
                acTable.SetMargin(0, 0, CellMargins.Bottom, Margin_Bottom)
                ' These table-wide margins are set alongside the explicit margins on the title
                ' cell. Each data cell gets its own margins inside the loop.
                acTable.HorizontalCellMargin = Margin_Horizontal
                acTable.VerticalCellMargin = Margin_Vertical
                ' This MText is never added to the database. It is only used to measure the title
                ' text and derive a height from it.
                Dim mTextTitTemp As New MText
                mTextTitTemp.Contents = acTable.Cells(0, 0).TextString
                Dim RatioTit As Double = 0
                RatioTit = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))
                If RatioTit = 0 Then
                    RatioTit = 1.15
                    Galravan_SetCfg("Layout", "RatioTit", RatioTit, GetAppInstall() & "IniApp.ini")
                End If
                ' Example: an ActualHeight of 2 with RatioTit 1.15 gives a title text height of
                ' 2.3, and data rows 0.23 high.
                AlturaCorpoTitulo = mTextTitTemp.ActualHeight * RatioTit
                dAlturaRowInsert = AlturaCorpoTitulo / 10
                acTable.Cells(0, 0).TextHeight = AlturaCorpoTitulo

                Dim eStilo As String = CfgEstiloTabelaTit
                Dim acTextStyleTable As TextStyleTable
                acTextStyleTable = acTrans.GetObject(acCurDb.TextStyleTableId, OpenMode.ForRead)
                If eStilo = "" Then eStilo = "Standard"
                ' An empty or unknown title style name falls back to Standard, so the Item lookup
                ' always finds a record.
                If Not acTextStyleTable.Has(eStilo) Then eStilo = "Standard"
                acTable.Cells(0, 0).Contents.Item(0).TextStyleId = acTextStyleTable.Item(eStilo)
                acTable.Cells(0, 0).Alignment = Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleCenter

                'Realiza a inserção do símbolo para que o usuario selecione
                Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Dim ed As Editor
                ed = acDoc.Editor
                ' If the user cancels, Exit Sub leaves before AppendEntity and Commit, so the
                ' drawing is left without the table.
                Dim acSSPromptResult As PromptPointResult = ed.GetPoint("Selecione o ponto de inserção da tabela : ")
                If acSSPromptResult.Status = PromptStatus.OK Then
                    acTable.Position = acSSPromptResult.Value
                Else
                    ed.WriteMessage("Comando cancelado pelo usuário...")
                    Exit Sub
                End If

                Dim mTextCor As New MText
                Dim mTextCor2 As New MText
                Dim apllyMerge As Boolean = True

                Dim si As Int32
                ' RatioTit is read again with the same default, but the value is not used by the
                ' loop below.
                RatioTit = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))
                If RatioTit = 0 Then
                    RatioTit = 1.15
                    Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() & "IniApp.ini")
                End If
                Estilo = CfgEstiloTabelaSub

                Dim acTextStyleTableConte As TextStyleTable
                acTextStyleTableConte = acTrans.GetObject(acCurDb.TextStyleTableId, OpenMode.ForRead)

                Dim maxLenghText As Double
                maxLenghText = 1

                ' WriteTitleRow becomes 1 once the last header row has been written. After that,
                ' each source row lands one table row lower.
                Dim WriteTitleRow As Int32 = 0

                If Estilo = "" Then Estilo = "Standard"
                ' dAltRowTab is 1 here, so the loop starts at table row 1. Example with 3 header
                ' rows: iRowTemp 1 fills row 1, iRowTemp 2 writes header row 2 to table row 2 and
                ' then fills table row 3, and iRowTemp 3 fills table row 4.
                For iRowTemp As Integer = CInt(dAltRowTab) To iRowTotalInsert - 1
                    dAltRowTab = iRowTemp + WriteTitleRow
                    ' Stops once iRowTemp goes past the last source row, so the two extra rows
                    ' inserted above are never filled here.
                    If ArrayLayoutCab.Rows.Count <= iRowTemp Then
                        Exit For
                    End If
                    ' The last header row is written in full to three left-aligned cells.
                    ' dAltRowTab then moves down one row, so the column loop below fills the next
                    ' table row.
                    If iRowTemp = iRowTotal - 1 Then
                        TextRato = ArrayLayoutCab.Rows(dAltRowTab)(0).ToString
                        If dAlturaRowInsert = 0 Then
                            dAlturaRowInsert = 0.16
                        End If
                        acTable.Rows(dAltRowTab).Height = dAlturaRowInsert

                        acTable.Cells(dAltRowTab, 0).Alignment = Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft
                        acTable.Cells(dAltRowTab, 0).TextString = ArrayLayoutCab.Rows(dAltRowTab)(0).ToString()
                        acTable.Cells(dAltRowTab, 1).Alignment = Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft
                        acTable.Cells(dAltRowTab, 1).TextString = ArrayLayoutCab.Rows(dAltRowTab)(1).ToString()
                        acTable.Cells(dAltRowTab, 2).Alignment = Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft
                        acTable.Cells(dAltRowTab, 2).TextString = ArrayLayoutCab.Rows(dAltRowTab)(2).ToString()
                        dAltRowTab += 1
                        WriteTitleRow = 1
                    End If
                    ' The range 0 To iColTotalInsert covers columns 0, 1 and 2, which are the
                    ' three columns copied from each source row.
                    For si = 0 To iColTotalInsert
                        acTable.Cells(dAltRowTab, si).TextHeight = 1
                        acTable.SetMargin(dAltRowTab, si, CellMargins.Left, Margin_Left)
                        acTable.SetMargin(dAltRowTab, si, CellMargins.Right, Margin_Right)
                        acTable.SetMargin(dAltRowTab, si, CellMargins.Top, Margin_Top)
                        acTable.SetMargin(dAltRowTab, si, CellMargins.Bottom, Margin_Bottom)
                        ' Table row 1 gets the subtitle style when that style exists. Every column
                        ' takes its text from column 1 of header row 0, and the row is merged
                        ' across the table later.
                        If iRowTemp = 1 Then
                            If acTextStyleTableConte.Has(Estilo) Then
                                Dim acTextStyle As ObjectId = acTextStyleTableConte.Item(Estilo)
                                acTable.Cells(dAltRowTab, si).Contents.Item(0).TextStyleId = acTextStyle
                            End If
                            ' A leading "¹" in the subtitle rotates the cell content by π/2
                            ' radians (90°).
                            TextRato = ArrayLayoutCab.Rows(0)(1).ToString()

                            'Verificando se realizada rotação.
                            If TextRato.ToString.Length > 0 AndAlso TextRato.ToString.Substring(0, 1) = "¹" Then
                                'Realizando a rotação no texto 90°
                                acTable.Cells(dAltRowTab, si).Contents.Item(0).Rotation = 1.5707963267948966
                            End If
                            ' The ¹, ² and ³ markers are stripped and the result is trimmed before
                            ' it is shown.
                            acTable.Cells(dAltRowTab, si).TextString = TextRato.Replace("¹", "").Replace("²", "").Replace("³", "").Trim
                            ' maxLenghText starts at 1 and keeps the widest column seen so far.
                            ' That width becomes this row's height, which gives rotated text room.
                            If maxLenghText < acTable.Columns(si).Width Then
                                maxLenghText = acTable.Columns(si).Width
                                acTable.Rows(dAltRowTab).Height = maxLenghText
                            End If
                        Else
                            ' If the configured body style is not in the drawing, no style is
                            ' assigned here and the cell keeps its current text style.
                            Dim eStilo2 As String = CfgEstiloTabelaCorpo
                            Dim acTextStyleTable2 As TextStyleTable
                            acTextStyleTable2 = acTrans.GetObject(acCurDb.TextStyleTableId, OpenMode.ForRead)
                            If eStilo2 = "" Then eStilo2 = "Standard"
                            If acTextStyleTable2.Has(eStilo2) Then
                                Dim acTextStyle As ObjectId = acTextStyleTable2.Item(eStilo2)
                                acTable.Cells(dAltRowTab, si).Contents.Item(0).TextStyleId = acTextStyle
                            Else
                                eStilo2 = "Standard"
                            End If
                            ' Reads source row iRowTemp but writes to table row dAltRowTab. These
                            ' differ by one after the last header row.
                            TextRato = ArrayLayoutCab.Rows(iRowTemp)(si).ToString()
                            If dAlturaRowInsert = 0 Then
                                dAlturaRowInsert = 0.16
                            End If
                            acTable.Rows(dAltRowTab).Height = dAlturaRowInsert
                            acTable.Cells(dAltRowTab, si).Alignment = Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleLeft
                            ' Body text loses the ¹, ² and ³ markers but, unlike the subtitle, is
                            ' not trimmed.
                            TextRato = TextRato.ToString.Replace("¹", "").Replace("²", "").Replace("³", "")
                            acTable.Cells(dAltRowTab, si).TextString = TextRato
                        End If
                        ' For table rows above iRowTotal, columns 1 and 2 are merged. The merge
                        ' runs on every pass of the column loop with the same range.
                        If apllyMerge = True Then
                            If dAltRowTab < iRowTotal Then
                                If iRowTotal = dAltRowTab Then
                                    Dim cr As CellRange = CellRange.Create(acTable, dAltRowTab, 0, dAltRowTab, 2)
                                    acTable.MergeCells(cr)
                                Else
                                    Dim cr As CellRange = CellRange.Create(acTable, dAltRowTab, 1, dAltRowTab, 2)
                                    acTable.MergeCells(cr)
                                End If
                            End If
                        End If
                    Next
                Next
                ' Rows 0 (title) and 1 (subtitle) are merged across all columns after the loop has
                ' filled them.
                Dim cr0 As CellRange = CellRange.Create(acTable, 0, 0, 0, iColTotalInsert)
                acTable.MergeCells(cr0)
                Dim cr1 As CellRange = CellRange.Create(acTable, 1, 0, 1, iColTotalInsert)
                acTable.MergeCells(cr1)

                acTable.Cells(iRowTotalInsert, 0).TextHeight = 0.5
                ' Removes the single row at index iRowTotalInsert.
                acTable.DeleteRows(iRowTotalInsert, 1)

                Dim mTextCab As New MText
                Dim validar2 As Double = 0
                Dim RotaCor1 As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
                Dim RotaPos1 As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
                Dim RotaTam2 As String = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio4", GetAppInstall() & "IniApp.ini")
                Dim RotaCor3 As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")
                Dim RotaPos3 As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")
                ' Empty colour settings default to ACI 7 for the title text and ACI 161 for the
                ' title background.
                If RotaCor1 = "" Then RotaCor1 = "7"
                If RotaPos1 = "" Then RotaPos1 = "161"
                If RotaCor3 = "" Then RotaCor3 = "7"
                If RotaPos3 = "" Then RotaPos3 = "142"
                If RotaTam2 = "" Then RotaTam2 = "60"

                acTable.Cells(0, 0).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, RotaCor1)
                ' A background value of "none", in any letter case, leaves the title cell
                ' background unchanged.
                If RotaPos1.ToLower <> "none".ToLower Then
                    acTable.Cells(0, 0).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, RotaPos1)
                End If

                'Definindo Layer de Impressão
                Dim LayerPrint As String = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")
                Dim listofLayer As Object
                listofLayer = LayersToList()
                ' The table is moved to the configured layer only when that name, compared
                ' case-insensitively, is in the list LayersToList returns. Otherwise it keeps its
                ' default layer.
                For Each layerItem As String In listofLayer
                    If layerItem.ToString.ToLower = LayerPrint.ToLower And LayerPrint <> "" Then
                        acTable.Layer = LayerPrint
                        Exit For
                    End If
                Next
                ' The layout is generated before the table is appended. Commit then makes the
                ' table part of the drawing.
                acTable.GenerateLayout()
                acBlkTblRec.AppendEntity(acTable)
                '
                ' Add the new object to the transaction
                acTrans.AddNewlyCreatedDBObject(acTable, True)
                '
                ' Commit the transaction
                acTrans.Commit()
                ' Lets pending Windows messages run before the scale command is built and queued.
                System.Windows.Forms.Application.DoEvents()

                Dim FatorEscalaTextoX As Double = 1
                Dim FatorEscalaTextoY As Double = 1
                Dim FatorTextoFinal As Double = 1
                Dim oHandle As String = acTable.Handle.ToString
                Dim oCommand As String
                ' A non-numeric USERR2 or USERR3 leaves its factor at 1.
                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                    FatorEscalaTextoX = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
                End If
                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                    FatorEscalaTextoY = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")
                End If
                ' Example: USERR2 = 0.5 and USERR3 = 4 give a factor of 2. If either variable is
                ' 0, the product is 0 and is replaced by 0.05.
                FatorTextoFinal = FatorEscalaTextoX * FatorEscalaTextoY
                If FatorTextoFinal = 0 Then
                    FatorTextoFinal = 0.05
                End If
                ' Finds the table by its handle, reads its insertion point from DXF group 10, and
                ' scales about that point. Invariant culture keeps a decimal point in the factor
                ' whatever the system locale.
                oCommand = "(command ""scale"" (handent """ & oHandle & """) """" (cdr(assoc 10(entget(handent """ & oHandle & """)))) " & FatorTextoFinal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                ' The AutoLISP expression is queued, ending with a carriage return, and runs in
                ' the document after this method returns control to AutoCAD. By then the committed
                ' table exists.
                acDoc.SendStringToExecute(oCommand & ControlChars.Cr, True, False, False)
            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and shown to the user. Any other
            ' exception propagates to the caller.
            MsgBox("Restrição ao carregar as informações e impressão de dados - " & ex.Message, MsgBoxStyle.Information, "Imprimir tabela")
        End Try
    End Sub
End Class
