' Builds an AutoCAD table from rows of "|"-separated text at a point the user picks, and lists the
' drawing's text style names. PrintLayout4_NoFormat reads its colors, text styles, margins, row
' height and scaling switch from the "Layout" section through Galravan_GetCfg. When a value is
' missing or not numeric, it substitutes a default and writes that default back with
' Galravan_SetCfg. Row 0 is styled as the title, row 1 as the subtitle and later rows as the body.
' After commit, a queued LISP SCALE command may rescale the table. ReturnArrayStyle and the LISP
' function "Fontes" both walk the TextStyleTable: the first returns the names, the second shows
' them.
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Internal
Imports Microsoft.Win32
Imports Autodesk.AutoCAD.Runtime

Partial Public Class LibraryTable

    ''' <summary>
    ''' ArrayTextInsert must support Count and index access, and it needs at least two elements
    ''' because the column count is taken from element 1. Each element's ToString is one table row,
    ''' split on "|". The function always returns Nothing.
    ''' </summary>
    Function PrintLayout4_NoFormat(ArrayTextInsert)

        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim ed As Editor = acDoc.Editor

        Dim ObjIdTable As ObjectId = New ObjectId

        Dim MSG1 As String = "Informe o ponto desejado da inserção para a inserção da tabela: "
        Dim TamanhoArray As Integer = ArrayTextInsert.Count
        Dim QtdColunas As Integer = 2

        ' The user is prompted before anything is built. On cancel the Status is not OK, so no
        ' transaction is started and nothing is drawn.
        Dim pPtRes As PromptPointResult = ed.GetPoint(vbLf + MSG1)

        Dim HeightText As Double

        HeightText = GALRAVAN_GetTextHeightCell_Table()

        ' The subtitle row fixes the column count, trailing separator included. For example,
        ' "A|B|C|" splits into four pieces, giving four columns. The last of these is the empty
        ' column removed by DeleteColumns after layout.
        QtdColunas = ArrayTextInsert(1).ToString.Split("|").Count

        If pPtRes.Status = PromptStatus.OK Then

            ' Layer 0 is made current before the table entity is created and appended.
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CLAYER", "0")

            Using tr As Transaction = acDoc.TransactionManager.StartTransaction()

                Dim IdStyleTable As ObjectId = ObjectId.Null

                Dim BordaTable As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", Diretorio)
                Dim ForeColor_PrintRelatorio4_Titulo As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", Diretorio)
                Dim ForeColor_PrintRelatorio4_Cabecalho As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", Diretorio)
                Dim PrintRelatorioColor As String = Galravan_GetCfg("Layout", "PrintRelatorioColor", Diretorio)
                Dim Estilo_PrintRelatorio4_Titulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", Diretorio)
                Dim Estilo_PrintRelatorio4_SubTitulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", Diretorio)
                Dim Estilo_PrintRelatorio4_Corpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", Diretorio)

                Dim EstiloPadrao As String = Galravan_GetCfg("Layout", "EstiloPadrao", Diretorio)
                Dim ConsiderarEstilo As String = Galravan_GetCfg("Layout", "ConsiderarEstilo", Diretorio)

                ' Empty color settings fall back to ACI indices: 7 for border, subtitle and body,
                ' and 50 for the title. These strings go through CShort below, so they must hold
                ' whole numbers.
                If BordaTable = "" Then BordaTable = "7"
                If ForeColor_PrintRelatorio4_Titulo = "" Then ForeColor_PrintRelatorio4_Titulo = "50"
                If ForeColor_PrintRelatorio4_Cabecalho = "" Then ForeColor_PrintRelatorio4_Cabecalho = "7"
                If PrintRelatorioColor = "" Then PrintRelatorioColor = "7"

                Dim _ForeColor As String = ""

                Dim CorBorda As Color = Color.FromColorIndex(ColorMethod.ByAci, CShort(BordaTable))
                Dim _ForeColor_PrintRelatorio4_Titulo As Color = Color.FromColorIndex(ColorMethod.ByAci, CShort(ForeColor_PrintRelatorio4_Titulo))
                Dim _ForeColor_PrintRelatorio4_Cabecalho As Color = Color.FromColorIndex(ColorMethod.ByAci, CShort(ForeColor_PrintRelatorio4_Cabecalho))
                Dim _ForeColorPrintRelatorioColor As Color = Color.FromColorIndex(ColorMethod.ByAci, CShort(PrintRelatorioColor))

                ' Margins, row height and the scale switch are held as Object. Each can then be
                ' swapped for a numeric default when IsNumeric rejects the configured text.
                Dim MargemEsquerda As Object = (Galravan_GetCfg("Layout", "MargemEsquerda", Diretorio)).ToString
                Dim MargemDireita As Object = (Galravan_GetCfg("Layout", "MargemDireita", Diretorio)).ToString
                Dim MargemTop As Object = (Galravan_GetCfg("Layout", "MargemTop", Diretorio)).ToString
                Dim MargemBottom As Object = (Galravan_GetCfg("Layout", "MargemBottom", Diretorio)).ToString
                Dim MargemHorizontal As Object = (Galravan_GetCfg("Layout", "MargemHorizontal", Diretorio)).ToString
                Dim MargemVertical As Object = (Galravan_GetCfg("Layout", "MargemVertical", Diretorio)).ToString

                Dim ColunaInicial As Object = (Galravan_GetCfg("Layout", "ColunaInicial", Diretorio)).ToString
                Dim LinhaInicial As Object = (Galravan_GetCfg("Layout", "LinhaInicial", Diretorio)).ToString

                Dim ConsiderarScale As Object = (Galravan_GetCfg("Layout", "ConsiderarScale", Diretorio)).ToString

                If EstiloPadrao = "" Then EstiloPadrao = "Standard"
                If ConsiderarEstilo = "" Then ConsiderarEstilo = "T"

                ' Only the exact value "SIM" enables the scaling step at the end. An empty setting
                ' becomes "SIM" and is saved, so scaling is on by default.
                If ConsiderarScale = "" Then
                    ConsiderarScale = "SIM"
                    Galravan_SetCfg("Layout", "ConsiderarScale", ConsiderarScale, Diretorio).ToString
                End If

                ' A non-numeric LinhaInicial becomes 0.1 and is saved. It is passed to
                ' SetRowHeight below as the height for every row.
                If Not IsNumeric(LinhaInicial) Then
                    LinhaInicial = 0.1
                    Galravan_SetCfg("Layout", "LinhaInicial", LinhaInicial, Diretorio).ToString
                End If

                If Not IsNumeric(ColunaInicial) Then
                    ColunaInicial = 1000
                    Galravan_SetCfg("Layout", "ColunaInicial", ColunaInicial, Diretorio).ToString
                End If

                ' Each of the six margins falls back to 0.01 and is persisted in the same way, so
                ' the next call reads a numeric value.
                If Not IsNumeric(MargemEsquerda) Then
                    MargemEsquerda = 0.01
                    Galravan_SetCfg("Layout", "MargemEsquerda", MargemEsquerda, Diretorio).ToString
                End If

                If Not IsNumeric(MargemDireita) Then
                    MargemDireita = 0.01
                    Galravan_SetCfg("Layout", "MargemDireita", MargemDireita, Diretorio).ToString
                End If

                If Not IsNumeric(MargemTop) Then
                    MargemTop = 0.01
                    Galravan_SetCfg("Layout", "MargemTop", MargemTop, Diretorio).ToString
                End If

                If Not IsNumeric(MargemBottom) Then
                    MargemBottom = 0.01
                    Galravan_SetCfg("Layout", "MargemBottom", MargemBottom, Diretorio).ToString
                End If

                If Not IsNumeric(MargemHorizontal) Then
                    MargemHorizontal = 0.01
                    Galravan_SetCfg("Layout", "MargemHorizontal", MargemHorizontal, Diretorio).ToString
                End If

                If Not IsNumeric(MargemVertical) Then
                    MargemVertical = 0.01
                    Galravan_SetCfg("Layout", "MargemVertical", MargemVertical, Diretorio).ToString
                End If

                Dim acBlkTbl As BlockTable
                acBlkTbl = tr.GetObject(acDoc.Database.BlockTableId, OpenMode.ForRead)

                Dim tb As New Table

                ' IdStyleTable is set to ObjectId.Null above and not reassigned, so the table
                ' takes the database's current table style.
                If IdStyleTable = ObjectId.Null Then
                    tb.TableStyle = acCurDb.Tablestyle
                Else
                    tb.TableStyle = IdStyleTable
                End If

                With tb

                    ' The row count equals the number of input elements and the column count
                    ' equals the piece count of element 1. A row that splits into more pieces
                    ' would index past the last column.
                    .NumRows = TamanhoArray
                    .NumColumns = QtdColunas

                    .SetRowHeight(LinhaInicial)

                    .Position = pPtRes.Value

                    tb.Cells.Borders.Left.Color = CorBorda
                    tb.Cells.Borders.Right.Color = CorBorda
                    tb.Cells.Borders.Top.Color = CorBorda
                    tb.Cells.Borders.Bottom.Color = CorBorda

                    Dim ArrayContador As Integer = 0
                    Dim ArrayContadorColuna As Integer
                    '' Código para inserir dados no título e no sub-título
                    For Each Array As Object In ArrayTextInsert

                        ArrayContadorColuna = 0

                        For Each ItemLista As Object In Array.ToString.Split("|") '' Loop que cria as colunas

                            ' In the title row every cell gets the title color, but the text style
                            ' is set only on cell (0,0), once per column pass.
                            If ArrayContador = 0 Then

                                If ArrayContador = 0 Then
                                    .Cells(0, ArrayContadorColuna).ContentColor = _ForeColor_PrintRelatorio4_Titulo
                                End If

                                Dim STYLETITULO As String = Estilo_PrintRelatorio4_Titulo

                                ' Each branch fetches the TextStyleTable again inside the same
                                ' transaction. The style lookups only read from it, even though it
                                ' is opened ForWrite.
                                Dim tTitulo As TextStyleTable = tr.GetObject(acCurDb.TextStyleTableId, OpenMode.ForWrite)

                                If STYLETITULO = "" Then
                                    STYLETITULO = EstiloPadrao
                                End If


                                ' Styles are applied only when ConsiderarEstilo trims to "T". An
                                ' empty style setting uses EstiloPadrao, which defaults to
                                ' "Standard". A configured style missing from the drawing also
                                ' falls back to EstiloPadrao and prints a notice.
                                If ConsiderarEstilo.Trim = "T" Then
                                    If tTitulo.Has(STYLETITULO) = False Then
                                        ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao & vbCrLf)
                                        tb.Cells(0, 0).Contents(0).TextStyleId = tTitulo.Item(EstiloPadrao)
                                    Else
                                        tb.Cells(0, 0).Contents(0).TextStyleId = tTitulo.Item(STYLETITULO)
                                    End If
                                End If

                            ElseIf ArrayContador = 1 Then '' Subtitulo
                                If ArrayContador = 1 Then
                                    .Cells(1, ArrayContadorColuna).ContentColor = _ForeColor_PrintRelatorio4_Cabecalho
                                End If

                                Dim STYLETITULO As String = Estilo_PrintRelatorio4_SubTitulo

                                Dim tTitulo As TextStyleTable = tr.GetObject(acCurDb.TextStyleTableId, OpenMode.ForWrite)

                                If STYLETITULO = "" Then
                                    STYLETITULO = EstiloPadrao
                                End If

                                If ConsiderarEstilo.Trim = "T" Then
                                    If tTitulo.Has(STYLETITULO) = False Then
                                        ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao & vbCrLf)
                                        tb.Cells(1, ArrayContadorColuna).Contents(0).TextStyleId = tTitulo.Item(EstiloPadrao)
                                    Else
                                        tb.Cells(1, ArrayContadorColuna).Contents(0).TextStyleId = tTitulo.Item(STYLETITULO)
                                    End If

                                End If

                            Else
                                ' Rows from index 2 onward are body rows, with the body color and
                                ' the Corpo style resolved in the same way as the title.
                                .Cells(ArrayContador, ArrayContadorColuna).ContentColor = _ForeColorPrintRelatorioColor

                                Dim STYLETITULO As String = Estilo_PrintRelatorio4_Corpo

                                Dim tTitulo As TextStyleTable = tr.GetObject(acCurDb.TextStyleTableId, OpenMode.ForWrite)

                                If STYLETITULO = "" Then
                                    STYLETITULO = EstiloPadrao
                                End If

                                If ConsiderarEstilo.Trim = "T" Then
                                    If tTitulo.Has(STYLETITULO) = False Then
                                        ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao & vbCrLf)
                                        tb.Cells(ArrayContador, ArrayContadorColuna).Contents(0).TextStyleId = tTitulo.Item(EstiloPadrao)
                                    Else
                                        tb.Cells(ArrayContador, ArrayContadorColuna).Contents(0).TextStyleId = tTitulo.Item(STYLETITULO)
                                    End If
                                End If

                            End If

                            ' The four margins are set per cell. HorizontalCellMargin and
                            ' VerticalCellMargin are table-wide, so they are reassigned with the
                            ' same values on every cell pass.
                            .SetMargin(ArrayContador, ArrayContadorColuna, CellMargins.Left, MargemEsquerda)
                            .SetMargin(ArrayContador, ArrayContadorColuna, CellMargins.Right, MargemDireita)
                            .SetMargin(ArrayContador, ArrayContadorColuna, CellMargins.Top, MargemTop)
                            .SetMargin(ArrayContador, ArrayContadorColuna, CellMargins.Bottom, MargemBottom)

                            .HorizontalCellMargin = MargemHorizontal
                            .VerticalCellMargin = MargemVertical

                            ' Every cell gets the one height from
                            ' GALRAVAN_GetTextHeightCell_Table, so height does not vary by row.
                            .SetTextHeight(ArrayContador, ArrayContadorColuna, HeightText)

                            ' Rows 0 and 1 are always centered. In body rows a "¹" marker
                            ' left-aligns and a "³" marker right-aligns. "¹" is tested first, so a
                            ' piece containing both is left-aligned, and "12,5³" is right-aligned.
                            If ArrayContador = 0 Or ArrayContador = 1 Then
                                .SetAlignment(ArrayContador, ArrayContadorColuna, CellAlignment.MiddleCenter)
                            Else

                                If ItemLista.ToString.Contains("¹") = True Then
                                    .SetAlignment(ArrayContador, ArrayContadorColuna, CellAlignment.MiddleLeft)
                                ElseIf ItemLista.ToString.Contains("³") = True Then
                                    .SetAlignment(ArrayContador, ArrayContadorColuna, CellAlignment.MiddleRight)
                                Else
                                    .SetAlignment(ArrayContador, ArrayContadorColuna, CellAlignment.MiddleCenter)
                                End If

                            End If

                            ' The markers ¹, ² and ³ are removed before the text is stored, so
                            ' "12,5³" shows as "12,5". "²" has no alignment branch, so it ends up
                            ' centered.
                            .SetTextString(ArrayContador, ArrayContadorColuna, ItemLista.ToString.Replace("¹", "").Replace("²", "").Replace("³", ""))

                            ArrayContadorColuna += 1

                        Next

                        ArrayContador += 1

                    Next

                    ' Layout is generated after all content is set and before the trailing column
                    ' is deleted.
                    .GenerateLayout()

                End With

                '' Esta linha de DeleteColumns elimina a coluna em branco serve como margem

                tb.DeleteColumns(QtdColunas - 1, 1)

                ' The finished table goes into model space and is registered with the transaction.
                ' Without AddNewlyCreatedDBObject, the transaction would not manage the new
                ' object.
                Dim acBlkTblRec As BlockTableRecord

                acBlkTblRec = tr.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                acBlkTblRec.AppendEntity(tb)

                tr.AddNewlyCreatedDBObject(tb, True)

                ObjIdTable = tb.ObjectId

                System.Windows.Forms.Application.DoEvents()

                '' Seta escala da tabela
                If ConsiderarScale = "SIM" Then

                    Dim Escala As Double = 1
                    Dim Escala2 As Double = 1
                    Dim FatorEscala As Double = 1

                    ' The handle string lets the queued LISP expression find this table through
                    ' handent.
                    Dim HandleTable As String = tb.Handle.ToString

                    ' The factor is USERR2 times USERR3, with each left at 1 if not numeric. For
                    ' example, 100 and 0.5 give 50. A product of 0 becomes 0.05.
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                        Escala = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
                    End If

                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                        Escala2 = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")
                    End If

                    FatorEscala = Escala * Escala2

                    If FatorEscala = 0 Then
                        FatorEscala = 0.05
                    End If

                    ' Only USERR2 is compared, so USERR2 = 0.001 skips scaling whatever USERR3
                    ' holds.
                    If Not Escala = 0.001 Then
                        ' The SCALE call selects the table by handle and ends selection with "".
                        ' It uses DXF group 10 from entget, the table's insertion point, as the
                        ' base point. Commas become dots so that a culture-formatted 2,5 reaches
                        ' LISP as 2.5.
                        Dim CommandString As String = "(command ""scale"" (handent """ & HandleTable & """) """" (cdr(assoc 10(entget(handent """ & HandleTable & """)))) " & FatorEscala.ToString.Replace(",", ".") & ")"

                        ' SendStringToExecute only queues the command, which runs after this
                        ' method returns. The table is committed by then, so handent can find it.
                        ' ChrW(13) submits the expression.
                        acDoc.SendStringToExecute(CommandString & ChrW(13), True, False, False)
                    End If

                End If

                ' Commit keeps the table. If an exception escapes before this point, the Using
                ' block disposes the transaction and the table is not added.
                tr.Commit()

            End Using

        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns an ArrayList of every text style name in the active drawing, or Nothing when an
    ''' AutoCAD runtime exception occurs. ValidateSymbolTable is not read.
    ''' </summary>
    Function ReturnArrayStyle()

        Dim ValidateSymbolTable As Boolean = 1

        Dim Style As String = ""

        Dim ArrayStyleReturn As New ArrayList

        Try

            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database = acDoc.Database

            ' This transaction only reads and is disposed without Commit, which loses nothing
            ' because nothing was changed.
            Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                Dim strTable As TextStyleTable

                strTable = acTrans.GetObject(acCurDb.TextStyleTableId, OpenMode.ForRead, False)

                ' Enumerating the TextStyleTable yields ObjectIds. Each one is opened to read its
                ' record's Name.
                For Each objId As ObjectId In strTable

                    Dim dbobj As DBObject = acTrans.GetObject(objId, OpenMode.ForRead)

                    Style = DirectCast(dbobj, TextStyleTableRecord).Name.ToString

                    ArrayStyleReturn.Add(Style)

                Next

            End Using

            Return ArrayStyleReturn

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Exposed to LISP as (Fontes). The ResultBuffer argument is ignored, and the function returns
    ''' Nothing, so LISP receives nil.
    ''' </summary>
    <LispFunctionAttribute("Fontes")>
    Public Function ValidateFontsCad(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim acActiveDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim acDatabase As Database = acActiveDocument.Database

        ' The transaction starts outside Try, but the Using inside Try disposes it on both normal
        ' exit and exception.
        Dim tr As Transaction = acDatabase.TransactionManager.StartTransaction

        Try

            Using tr


                Dim acBlkTbl As BlockTable
                Dim acBlkTblRec As BlockTableRecord

                acBlkTbl = TryCast(tr.GetObject(acActiveDocument.Database.BlockTableId, OpenMode.ForRead), BlockTable)
                ' Model space is opened ForWrite here but nothing is appended to it.
                acBlkTblRec = DirectCast(tr.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)


                ' Cast the ObjectId isn't required, due to Option Strict is set to Off into Visual Studio

                ' Open the Text style table record for read


                Dim acTextStyleTbl As TextStyleTable
                acTextStyleTbl = TryCast(tr.GetObject(acActiveDocument.Database.TextStyleTableId, OpenMode.ForRead), TextStyleTable)


                Dim Styles As String = ""

                For Each objId As ObjectId In acTextStyleTbl

                    Dim dbobj As DBObject = tr.GetObject(objId, OpenMode.ForRead)

                    ' Names are joined with vbCr, so the message box shows one style per line,
                    ' including a trailing line break.
                    Styles &= DirectCast(dbobj, TextStyleTableRecord).Name & vbCr

                Next

                MsgBox(Styles)


            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' AutoCAD runtime errors are reported in a message box instead of propagating to the
            ' LISP caller.
            MsgBox("Restrição de seleção de fontes para tabelas - " & ex.Message, MsgBoxStyle.Information, "Restrição")

        End Try

        Return Nothing

    End Function

End Class
