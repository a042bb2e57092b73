' Builds an AutoCAD table in model space from rows of "|"-separated text, at a point the user
' picks. Row 0 is styled as a title, row 1 as a header, and every later row as body text. Layout
' settings are read through GALRAVAN_GetCfg, and a blank or non-numeric value is replaced by a
' default that is written back with GALRAVAN_SetCfg. The table is committed in one transaction and
' then handed to ChangeTableColumnsWidths. When ConsiderarScale is "SIM", a LISP scale command is
' queued to run after the method returns.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Internal
Imports System.Linq

Partial Public Class LibraryTable

    Enum ColorCad
        White = 1
    End Enum

    ''' <summary>
    ''' Each entry of ArrayTextInsert is one table row whose cells are separated by "|". Small
    ''' markers in a body cell choose its alignment: "¹" aligns left, "³" aligns right, and anything
    ''' else centres the text. The function has no Return statement, so callers receive Nothing.
    ''' </summary>
    Public Function PrintLayout4_NoFormat(ArrayTextInsert) As Object
        Dim DWG As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = DWG.Database

        Dim ed As Editor = DWG.Editor

        Dim ObjIdTabela As ObjectId = Nothing

        Dim Pres As PromptPointResult

        Dim Frase As String = "Informe o ponto desejado da inserção para a inserção da tabela: "

        Dim qtdeRowsTotal As Integer = ArrayTextInsert.Count
        Dim qtdeColunmsTotal As Integer = 2

        Pres = ed.GetPoint(vbLf & Frase)

        ' One text height is used for every cell, whatever row type the cell is in.
        Dim TextHeightCell As Double = GALRAVAN_GetTextHeightCell_Table()

        qtdeColunmsTotal = ArrayTextInsert(1).ToString().Split(New Char() {"|"}).Count()

        If Pres.Status = PromptStatus.OK Then

            ' Layer 0 is made current before the table is built.
            Application.SetSystemVariable("CLAYER", "0")

            Dim oTr As Transaction = DWG.TransactionManager.StartTransaction

            ' Disposing an uncommitted transaction aborts it, so an exception before Commit leaves
            ' the drawing unchanged.
            Using tr As Transaction = oTr

                Dim idBloco As ObjectId = Nothing
                Dim oBt As BlockTable
                Dim oBtr As BlockTableRecord

                Dim idObjCriado As ObjectId
                Dim layout As String

                Dim Titulo, SubTitulo, Corpo As String
                Dim tiPadrao, tiPadrao1, tiPadrao2 As String
                Dim esPadrao, BordPadrao As String
                Dim Estilo_PrintRelatorio4_Titulo, Estilo_PrintRelatorio4_SubTitulo, Estilo_PrintRelatorio4_Corpo As String
                Dim EstiloPadrao As String
                Dim ConsiderarEstilo As String

                Dim Self As String

                ' Reads the colour indices for the borders, title text, header text and body text,
                ' then the text style names for each row type.
                BordPadrao = GALRAVAN_GetCfg("Layout", "BordaTabela_PrintRelatorio4", Diretorio)

                tiPadrao2 = GALRAVAN_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", Diretorio)
                tiPadrao = GALRAVAN_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", Diretorio)
                tiPadrao1 = GALRAVAN_GetCfg("Layout", "PrintRelatorioColor", Diretorio)

                Estilo_PrintRelatorio4_Titulo = GALRAVAN_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", Diretorio)
                Estilo_PrintRelatorio4_SubTitulo = GALRAVAN_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", Diretorio)
                Estilo_PrintRelatorio4_Corpo = GALRAVAN_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", Diretorio)

                EstiloPadrao = GALRAVAN_GetCfg("Layout", "EstiloPadrao", Diretorio)
                ConsiderarEstilo = GALRAVAN_GetCfg("Layout", "ConsiderarEstilo", Diretorio)

                Dim MargemE, MargemD, MargemT, MargemB, MargemH, MargemV As Object
                Dim ColunaInicial As Object
                Dim LinhaInicial As Object

                Dim ConsiderarScale As Object

                ' Blank colours fall back to ACI indices: 7 for the borders, header and body, and
                ' 50 for the title.
                If BordPadrao = "" Then BordPadrao = "7"
                If tiPadrao2 = "" Then tiPadrao2 = "50"
                If tiPadrao = "" Then tiPadrao = "7"
                If tiPadrao1 = "" Then tiPadrao1 = "7"

                Self = ""

                ' Each colour string must convert to Short, because a non-numeric value throws
                ' here inside the transaction.
                Dim ColorBordPadrao As Color = Color.FromColorIndex(ColorMethod.ByAci, CType(BordPadrao, Short))

                Dim ColorTiPadrao2 As Color = Color.FromColorIndex(ColorMethod.ByAci, CType(tiPadrao2, Short))
                Dim ColorTiPadrao As Color = Color.FromColorIndex(ColorMethod.ByAci, CType(tiPadrao, Short))
                Dim ColorTiPadrao1 As Color = Color.FromColorIndex(ColorMethod.ByAci, CType(tiPadrao1, Short))

                ' The margins, the starting row height and column width, and the scale switch are
                ' kept as strings and checked with IsNumeric below.
                MargemE = GALRAVAN_GetCfg("Layout", "MargemEsquerda", Diretorio).ToString()
                MargemD = GALRAVAN_GetCfg("Layout", "MargemDireita", Diretorio).ToString()
                MargemT = GALRAVAN_GetCfg("Layout", "MargemTop", Diretorio).ToString()
                MargemB = GALRAVAN_GetCfg("Layout", "MargemBottom", Diretorio).ToString()
                MargemH = GALRAVAN_GetCfg("Layout", "MargemHorizontal", Diretorio).ToString()
                MargemV = GALRAVAN_GetCfg("Layout", "MargemVertical", Diretorio).ToString()

                ColunaInicial = GALRAVAN_GetCfg("Layout", "ColunaInicial", Diretorio).ToString()
                LinhaInicial = GALRAVAN_GetCfg("Layout", "LinhaInicial", Diretorio).ToString()

                ConsiderarScale = GALRAVAN_GetCfg("Layout", "ConsiderarScale", Diretorio).ToString()

                If EstiloPadrao = "" Then EstiloPadrao = "Standard"
                If ConsiderarEstilo = "" Then ConsiderarEstilo = "T"

                If ConsiderarScale = "" Then
                    ConsiderarScale = "SIM"
                    'Rotina que vai gravar na variável e pronto vai usar sempre o sim já nas outras telas e no relatório também
                    GALRAVAN_SetCfg("Layout", "ConsiderarScale", ConsiderarScale, Diretorio).ToString()

                End If

                ' Each invalid number is replaced with a default and saved, so the next call reads
                ' a valid value. A blank LinhaInicial, for example, gives a row height of 0.1 and
                ' a blank ColunaInicial gives a column width of 1000.
                If Not IsNumeric(LinhaInicial) Then
                    LinhaInicial = 0.1
                    GALRAVAN_SetCfg("Layout", "LinhaInicial", LinhaInicial, Diretorio).ToString()
                End If

                If Not IsNumeric(ColunaInicial) Then
                    ColunaInicial = 1000
                    GALRAVAN_SetCfg("Layout", "ColunaInicial", ColunaInicial, Diretorio).ToString()
                End If

                If Not IsNumeric(MargemE) Then
                    MargemE = 0.01
                    GALRAVAN_SetCfg("Layout", "MargemEsquerda", MargemE, Diretorio).ToString()
                End If

                If Not IsNumeric(MargemD) Then
                    MargemD = 0.01
                    GALRAVAN_SetCfg("Layout", "MargemDireita", MargemD, Diretorio).ToString()
                End If

                If Not IsNumeric(MargemT) Then
                    MargemT = 0.01
                    GALRAVAN_SetCfg("Layout", "MargemTop", MargemT, Diretorio).ToString()
                End If

                If Not IsNumeric(MargemB) Then
                    MargemB = 0.01
                    GALRAVAN_SetCfg("Layout", "MargemBottom", MargemB, Diretorio).ToString()
                End If

                If Not IsNumeric(MargemH) Then
                    MargemH = 0.01
                    GALRAVAN_SetCfg("Layout", "MargemHorizontal", MargemH, Diretorio).ToString()
                End If

                If Not IsNumeric(MargemV) Then
                    MargemV = 0.01
                    GALRAVAN_SetCfg("Layout", "MargemVertical", MargemV, Diretorio).ToString()
                End If

                oBt = oTr.GetObject(DWG.Database.BlockTableId, OpenMode.ForRead)

                Dim myTable As New Autodesk.AutoCAD.DatabaseServices.Table

                ' idBloco stays Null in this method, so the table takes the drawing's current
                ' table style.
                If idBloco = ObjectId.Null Then
                    myTable.TableStyle = db.Tablestyle
                Else
                    myTable.TableStyle = idBloco
                End If

                ' Every row starts at the same height and every column at the same width. The
                ' picked point becomes the table's insertion point.
                With myTable
                    .NumRows = qtdeRowsTotal
                    .NumColumns = qtdeColunmsTotal
                    .SetRowHeight(LinhaInicial)
                    .SetColumnWidth(ColunaInicial)
                    .Position = Pres.Value
                End With


                ' Applies the single border colour to all four sides of the cells.
                myTable.Cells.Borders.Left.Color = ColorBordPadrao
                myTable.Cells.Borders.Right.Color = ColorBordPadrao
                myTable.Cells.Borders.Top.Color = ColorBordPadrao
                myTable.Cells.Borders.Bottom.Color = ColorBordPadrao

                ' i is not set explicitly, so it starts at VB's default of 0. It runs across all
                ' rows, while j restarts at 0 for each row.
                Dim i As Integer 'Linha
                Dim j As Integer 'Coluna

                For Each linha In ArrayTextInsert
                    j = 0

                    ' A row with fewer items than the column count leaves its remaining cells
                    ' empty.
                    For Each item In linha.ToString().Split(New Char() {"|"})


                        'Seleciona a cor que será atribuida
                        Select Case i
                            ' Title row: it uses the title colour and the title text style,
                            ' falling back to EstiloPadrao when the configured name is blank.
                            Case 0


                                If i = 0 Then
                                    myTable.Cells(0, j).ContentColor = ColorTiPadrao2
                                End If


                                Titulo = Estilo_PrintRelatorio4_Titulo
                                Dim acadTextStyleTableTitulo As TextStyleTable

                                ' The text style table is only read here, through Has and the name
                                ' indexer.
                                acadTextStyleTableTitulo = oTr.GetObject(db.TextStyleTableId, OpenMode.ForWrite)


                                If Titulo = "" Then
                                    Titulo = EstiloPadrao

                                End If


                                ' Styles are applied only when ConsiderarEstilo trims to "T".
                                ' Otherwise the cells keep the table style's own text style.
                                If ConsiderarEstilo.Trim = "T" Then
                                    ' If the named style is not defined in the drawing, a message
                                    ' is written and EstiloPadrao is used instead.
                                    If Not acadTextStyleTableTitulo.Has(Titulo) Then

                                        DWG.Editor.WriteMessage("Estilo padrão foi selecionado para a tabela - " + EstiloPadrao + vbCrLf)

                                        myTable.Cells(0, 0).Contents(0).TextStyleId = acadTextStyleTableTitulo(EstiloPadrao)
                                    Else
                                        myTable.Cells(0, 0).Contents(0).TextStyleId = acadTextStyleTableTitulo(Titulo)
                                    End If
                                End If

                                Exit Select
                            ' Header row: it uses the header colour and the subtitle style, with
                            ' the same fallback as the title row.
                            Case 1
                                If i = 1 Then
                                    myTable.Cells(1, j).ContentColor = ColorTiPadrao
                                End If

                                SubTitulo = Estilo_PrintRelatorio4_SubTitulo
                                Dim acadTextStyleTableSubTitulo As TextStyleTable
                                acadTextStyleTableSubTitulo = oTr.GetObject(db.TextStyleTableId, OpenMode.ForWrite)


                                If SubTitulo = "" Then
                                    SubTitulo = EstiloPadrao
                                End If


                                If ConsiderarEstilo.Trim = "T" Then
                                    If Not acadTextStyleTableSubTitulo.Has(SubTitulo) Then
                                        DWG.Editor.WriteMessage("Estilo padrão foi selecionado para a tabela - " + EstiloPadrao + vbCrLf)
                                        myTable.Cells(1, j).Contents(0).TextStyleId = acadTextStyleTableSubTitulo(EstiloPadrao)
                                    Else
                                        myTable.Cells(1, j).Contents(0).TextStyleId = acadTextStyleTableSubTitulo(SubTitulo)
                                    End If
                                End If


                                Exit Select
                            ' Every row from index 2 on is body text, with the body colour and the
                            ' body style.
                            Case Else

                                myTable.Cells(i, j).ContentColor = ColorTiPadrao1
                                Corpo = Estilo_PrintRelatorio4_Corpo
                                Dim acadTextStyleTableCorpo As TextStyleTable
                                acadTextStyleTableCorpo = oTr.GetObject(db.TextStyleTableId, OpenMode.ForWrite)
                                If Corpo = "" Then
                                    Corpo = EstiloPadrao
                                End If


                                If ConsiderarEstilo.Trim = "T" Then
                                    If Not acadTextStyleTableCorpo.Has(Corpo) Then

                                        DWG.Editor.WriteMessage("Estilo padrão foi selecionado para a tabela - " + EstiloPadrao + vbCrLf)

                                        myTable.Cells(i, j).Contents(0).TextStyleId = acadTextStyleTableCorpo(EstiloPadrao)
                                    Else
                                        myTable.Cells(i, j).Contents(0).TextStyleId = acadTextStyleTableCorpo(Corpo)
                                    End If
                                End If

                                Exit Select
                        End Select


                        ' Margins are set per cell. HorizontalCellMargin and VerticalCellMargin
                        ' apply to the whole table and are reassigned with the same values on
                        ' every cell.
                        myTable.SetMargin(i, j, CellMargins.Left, MargemE)
                        myTable.SetMargin(i, j, CellMargins.Right, MargemD)
                        myTable.SetMargin(i, j, CellMargins.Top, MargemT)
                        myTable.SetMargin(i, j, CellMargins.Bottom, MargemB)
                        myTable.HorizontalCellMargin = MargemH

                        myTable.VerticalCellMargin = MargemV

                        myTable.SetTextHeight(i, j, TextHeightCell)

                        ' Title and header cells are always centred. The markers only affect
                        ' alignment in body rows.
                        If i = 0 Or i = 1 Then
                            myTable.SetAlignment(i, j, CellAlignment.MiddleCenter)

                        Else
                            ' A cell holding both markers is aligned left, because "¹" is tested
                            ' first.
                            If item.ToString.Contains("¹") Then
                                myTable.SetAlignment(i, j, CellAlignment.MiddleLeft)
                            ElseIf item.ToString.Contains("³") Then
                                myTable.SetAlignment(i, j, CellAlignment.MiddleRight)
                            Else
                                myTable.SetAlignment(i, j, CellAlignment.MiddleCenter)
                            End If
                        End If

                        ' All three markers are removed before the text is stored, so "²" only
                        ' serves to request centring. For example, "³12.5" is shown as "12.5"
                        ' aligned right.
                        myTable.SetTextString(i, j, item.ToString.Replace("¹", "").Replace("²", "").Replace("³", ""))
                        j = j + 1
                    Next

                    i = i + 1
                Next
                ' The layout is regenerated from the filled cells before the trailing column is
                ' removed.
                myTable.GenerateLayout()

                ' Deletes the last column, the one counted from the item after the final "|".
                myTable.DeleteColumns(qtdeColunmsTotal - 1, 1)

                ' The table is appended to model space and registered with the transaction, so it
                ' gets the ObjectId that is stored next.
                oBtr = oTr.GetObject(oBt(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
                oBtr.AppendEntity(myTable)
                oTr.AddNewlyCreatedDBObject(myTable, True)

                ObjIdTabela = myTable.ObjectId

                ' Commits first, so ChangeTableColumnsWidths receives the ObjectId of a table that
                ' is already in the database. DoEvents then lets pending window messages run.
                oTr.Commit()
                ChangeTableColumnsWidths(ObjIdTabela, DWG)
                System.Windows.Forms.Application.DoEvents()

                If ConsiderarScale = "SIM" Then
                    Dim textScaleXDWG As Double = 1 : Dim textScaleYDWG As Double = 1

                    Dim textScaleDWG As Double = 1

                    Dim tamTexto As String
                    ' The table's handle string is what the LISP expression uses to find the
                    ' entity through handent.
                    tamTexto = myTable.Handle.ToString

                    ' USERR2 and USERR3 supply the X and Y factors, and each stays 1 unless the
                    ' variable holds a number.
                    If IsNumeric(Application.GetSystemVariable("USERR2")) = True Then
                        textScaleXDWG = CType(Application.GetSystemVariable("USERR2"), Double)
                    End If

                    If IsNumeric(Application.GetSystemVariable("USERR3")) = True Then
                        textScaleYDWG = CType(Application.GetSystemVariable("USERR3"), Double)
                    End If

                    ' The two factors are multiplied, so USERR2 = 2 and USERR3 = 0.5 give a factor
                    ' of 1. A product of 0 becomes 0.05, which means USERR2 = 0 scales the table
                    ' to 0.05.
                    textScaleDWG = textScaleXDWG * textScaleYDWG 'ESCALA MEDIA
                    If textScaleDWG = 0 Then textScaleDWG = 0.05

                    If (textScaleXDWG <> 0.001) Then 'It checks that the SCALE does not correspond to that added in the print layout function (ConfigPage...), to then make the SCALE
                        ' Builds (command "scale" (handent h) "" (cdr (assoc 10 (entget (handent
                        ' h)))) f). The empty string ends the selection, group code 10 is the
                        ' table's insertion point used as the base point, and InvariantCulture
                        ' keeps a dot as the decimal separator.
                        Dim strcomandScale As String = "(command " + Chr(34) + "scale" + Chr(34) + " " + "(handent " + Chr(34) + tamTexto + Chr(34) + ")" + " " + Chr(34) + Chr(34) + " (cdr(assoc 10(entget(handent " + Chr(34) + tamTexto + Chr(34) + ")))) " & textScaleDWG.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        ' The command is only queued and runs after this function returns. The
                        ' trailing vbCr submits it.
                        DWG.SendStringToExecute(strcomandScale + vbCr, True, False, False)
                    End If
                End If

            End Using
        End If
    End Function

End Class
