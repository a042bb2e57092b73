' Builds a one-column AutoCAD table in model space from a list of text entries. Colours, text
' styles, widths and flags come from IniApp.ini in the install folder, and defaults are written
' back for some missing keys. The part of the first entry before "|" becomes the title cell, and
' the remaining entries are joined into one body cell. The user picks the insertion point, and
' cancelling disposes the table before it is added. After the commit, a LISP scale command is
' queued that scales the table about its position by USERR2 times USERR3.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports System.IO.Directory

Imports System.IO.StringWriter
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Windows.Forms.Application
Imports System.Windows
Imports System.Security



Imports Autodesk.AutoCAD.Publishing

Imports ACMDB = Autodesk.AutoCAD.Runtime
Imports AcAp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports AcDb = Autodesk.AutoCAD.DatabaseServices
Imports AcEd = Autodesk.AutoCAD.EditorInput
Imports AcGe = Autodesk.AutoCAD.Geometry
Imports AcGi = Autodesk.AutoCAD.GraphicsInterface
Imports AcGs = Autodesk.AutoCAD.GraphicsSystem
Imports AcPl = Autodesk.AutoCAD.PlottingServices
Imports System.Data.SqlClient
Partial Public Class LibraryTable

    ''' <summary>
    ''' ArrayLayoutTabela supplies the row height (index 2), the column width (3), item 5 and item
    ''' 6. Item 6 is stored in a Byte, so a value outside 0–255 throws an overflow exception, which
    ''' the Autodesk-only catch below does not handle. ArrayInfoTexto needs at least one entry,
    ''' because its first element is read unconditionally.
    ''' </summary>
    Sub FormatarTabela_Layout1(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)
        Dim objDB As Database = HostApplicationServices.WorkingDatabase()

        Dim StylePrintTitulo, StylePrintCorpo As String

        Dim PrintRelatorioK_ForeColor_Titulo As String
        Dim PrintRelatorioK_BackGround_Titulo As String
        Dim LarguraColuna_RelatorioK As String

        Dim BordasTabelaRelatorioK As String
        Dim PrintRelatorioK_BackGround_Corpo As String

        Dim StyleUsarPrintTitulo As Boolean
        Dim StyleUsarPrintCorpo As Boolean

        Dim PrintRelatorioK_Estilo_Titulo As String
        Dim PrintRelatorioK_Estilo_Corpo As String

        Dim RatioTabRelatorioK As String
        Dim CellMargemTabRelatorioK As String
        Dim AlturaFonteTabRelatorioK As String
        Dim LarguraColunaTabRelatorioK As String
        Dim BordaTabRelatorioK As String
        Dim ConsiderarEstilo As String

        Dim LinhaApartirCabecalho As Double = 0
        Dim ColunaApartirCabecalho As Double = 0

        ' The title and body settings are read from the "PrintRelatorio1" keys of the Layout
        ' section. Empty results are given fallbacks further down, not here.
        PrintRelatorioK_ForeColor_Titulo = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")
        PrintRelatorioK_BackGround_Titulo = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")

        LarguraColuna_RelatorioK = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio1", GetAppInstall() & "IniApp.ini")


        BordasTabelaRelatorioK = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio1", GetAppInstall() & "IniApp.ini")

        PrintRelatorioK_BackGround_Corpo = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")

        StylePrintTitulo = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")
        StylePrintCorpo = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")

        StyleUsarPrintTitulo = False
        StyleUsarPrintCorpo = False

        PrintRelatorioK_Estilo_Corpo = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        RatioTabRelatorioK = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        CellMargemTabRelatorioK = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        AlturaFonteTabRelatorioK = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        LarguraColunaTabRelatorioK = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        BordaTabRelatorioK = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        ConsiderarEstilo = Galravan_GetCfg("Layout", "ConsiderarEstilo", GetAppInstall() & "IniApp.ini")

        ' A blank ConsiderarEstilo is saved as "F". Only the exact trimmed value "T" turns on the
        ' configured-style branches for the title and body cells.
        If ConsiderarEstilo.ToString.Trim = "" Then
            ConsiderarEstilo = "F"
            Galravan_SetCfg("Layout", "ConsiderarEstilo", "F", GetAppInstall() & "IniApp.ini")
        End If

        Dim PrintRelatorioK_Estilo_Padrao As String

        PrintRelatorioK_Estilo_Padrao = Galravan_GetCfg("Layout", "EstiloPadrao", GetAppInstall() & "IniApp.ini")

        ' An empty default style name is replaced by "Standard" and saved. It is used only when
        ' ConsiderarEstilo is "T" and the requested style is missing.
        If PrintRelatorioK_Estilo_Padrao = "" Then
            PrintRelatorioK_Estilo_Padrao = "Standard"
            Galravan_SetCfg("Layout", "EstiloPadrao", PrintRelatorioK_Estilo_Padrao, GetAppInstall() & "IniApp.ini")
        End If

        Try
            '//Verifica se o conteudo e valido
            If Not IsNumeric(PrintRelatorioK_Estilo_Corpo) Then
                PrintRelatorioK_Estilo_Corpo = 1
            End If
            If Not IsNumeric(RatioTabRelatorioK) Then
                RatioTabRelatorioK = 0.5
            End If
            If Not IsNumeric(CellMargemTabRelatorioK) Then
                CellMargemTabRelatorioK = 1
            End If
            If Not IsNumeric(AlturaFonteTabRelatorioK) Then
                AlturaFonteTabRelatorioK = 1
            End If
            If Not IsNumeric(LarguraColunaTabRelatorioK) Then
                LarguraColunaTabRelatorioK = 1
            End If
            If Not IsNumeric(BordaTabRelatorioK) Then
                PrintRelatorioK_Estilo_Corpo = 1
            End If
            If Not IsNumeric(BordasTabelaRelatorioK) Then
                BordasTabelaRelatorioK = 7
            End If

            Dim ArrayNomeEstilo As New ArrayList
            Dim Doc As Document
            Dim ed As Editor

            Doc = AcAp.DocumentManager.MdiActiveDocument
            ed = Doc.Editor

            '//Carrega o array com os estilos existentes
            ArrayNomeEstilo = ReturnArrayStyle()

            ' The configured title and body style names are compared case-insensitively against
            ' the list from ReturnArrayStyle. A name that is not found is cleared to "", which
            ' later makes that cell fall back to "Standard".
            For Each iTem As String In ArrayNomeEstilo
                If iTem.ToString.ToLower = StylePrintTitulo.ToLower Then
                    StyleUsarPrintTitulo = True
                End If

                If iTem.ToString.ToLower = StylePrintCorpo.ToLower Then
                    StyleUsarPrintCorpo = True
                End If
            Next

            If StyleUsarPrintTitulo = False Then
                StylePrintTitulo = ""
            End If

            If StyleUsarPrintCorpo = False Then
                StylePrintCorpo = ""
            End If

            ' The Using block disposes the transaction on every path. On the cancel path it is
            ' never committed, so nothing is written to the drawing.
            Dim trans As Transaction = objDB.TransactionManager.StartTransaction()

            Using (trans)
                Dim objBlkT As BlockTable = trans.GetObject(objDB.BlockTableId, OpenMode.ForRead)
                ' Model space is opened for write only so that the finished table can be appended
                ' to it.
                Dim objBtr As BlockTableRecord = trans.GetObject(objBlkT.Item(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                Dim objTab As New AcDb.Table

                '//Definindo o estilo da tabela
                objTab.TableStyle = objDB.Tablestyle

                Dim NumLinha As Integer
                Dim NumColuna As Integer
                Dim NumLinhaDados As Byte

                ' Two rows and one column are inserted at index 0 of the new table. The code later
                ' addresses cells (0,0), (1,0) and (2,0) and removes column index 1.
                NumLinha = 2
                NumLinhaDados = 1
                NumColuna = 1

                Dim Altura As Double
                Altura = ArrayLayoutTabela.Item(2)
                Dim Largura As Double
                Largura = ArrayLayoutTabela.Item(3)

                Dim CorBorda As String

                CorBorda = ArrayLayoutTabela.Item(5)

                Dim Escala As Byte
                Escala = ArrayLayoutTabela.Item(6)

                objTab.InsertRows(LinhaApartirCabecalho, Altura, NumLinha)
                objTab.InsertColumns(ColunaApartirCabecalho, Largura, NumColuna)

                objTab.SetRowHeight(Altura)
                objTab.SetColumnWidth(Largura)

                '//Definir uma cor para as bordas da tabela
                If BordasTabelaRelatorioK = "" Then
                    BordasTabelaRelatorioK = "7"
                End If
                Dim BorderColor As Color
                ' The ACI index text is converted to a numeric colour index. It is numeric here
                ' because of the earlier check.
                BorderColor = Color.FromColorIndex(ColorMethod.ByAci, BordasTabelaRelatorioK)

                '//Definindo a borda das celulas da tabela
                Dim bordaTab As CellBorder

                ' Every cell's left, right, top and bottom borders get the same colour, so all
                ' grid lines share it.
                bordaTab = objTab.Cells.Borders.Left
                bordaTab.Color = BorderColor

                bordaTab = objTab.Cells.Borders.Right
                bordaTab.Color = BorderColor

                bordaTab = objTab.Cells.Borders.Top
                bordaTab.Color = BorderColor

                bordaTab = objTab.Cells.Borders.Bottom
                bordaTab.Color = BorderColor


                'Definindo o cabecalho da tabela
                LinhaApartirCabecalho += 1

                ' This MText is never added to the drawing. It only measures the title with the
                ' database's default settings so the title height can be derived from it.
                Dim text As New MText()

                Dim TextHeight As Double = 0

                text.SetDatabaseDefaults(objDB)
                text.Contents = ArrayInfoTexto(0).ToString.Split("|")(0)


                Dim iRatio As Double

                ' Prefixing "0" makes a missing key parse as 0, which triggers the 1.25 default.
                ' Example: an ActualHeight of 2.5 with ratio 1.25 gives a cell text height of
                ' 3.125.
                iRatio = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio & "IniApp.ini"))

                If iRatio = 0 Then
                    iRatio = 1.25
                    Galravan_SetCfg("Layout", "Ratio", 1.25, GetAppInstall() & "IniApp.ini")
                End If

                TextHeight = text.ActualHeight * iRatio
                objTab.Cells(0, 0).TextHeight = TextHeight

                Dim i_StyleTitulo As String
                i_StyleTitulo = StylePrintTitulo
                Dim stTextStyleTable As TextStyleTable = trans.GetObject(objDB.TextStyleTableId, 0)
                If i_StyleTitulo = "" Then
                    i_StyleTitulo = "Standard"
                End If
                Dim i_StyleTextId As ObjectId

                ' With "T", a missing title style falls back to the INI default style and a
                ' message is shown. Otherwise the configured style is used.
                If ConsiderarEstilo.Trim = "T" Then
                    If Not stTextStyleTable.Has(i_StyleTitulo) Then

                        ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & PrintRelatorioK_Estilo_Padrao & vbCrLf)
                        objTab.Cells(0, 0).Contents(0).TextStyleId = stTextStyleTable(PrintRelatorioK_Estilo_Padrao)

                    Else

                        i_StyleTextId = stTextStyleTable(i_StyleTitulo)
                        objTab.Cells(0, 0).Contents(0).TextStyleId = i_StyleTextId

                    End If
                End If

                ' This runs whatever ConsiderarEstilo holds and overwrites the style set just
                ' above. A name not in the text style table ends up as "Standard".
                If Not stTextStyleTable.Has(i_StyleTitulo) Then

                    i_StyleTitulo = "Standard"

                End If

                i_StyleTextId = stTextStyleTable(i_StyleTitulo)
                objTab.Cells(0, 0).Contents(0).TextStyleId = i_StyleTextId

                objTab.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0)


                ' The title is centred both ways. The body cell below is aligned top-left instead.
                objTab.Cells(0, 0).Alignment = CellAlignment.MiddleCenter

                objTab.DeleteColumns(1, 1)

                ' Row 2 gets the same text height as the title.
                objTab.Cells(2, 0).TextHeight = TextHeight

                Dim ResPoint As PromptPointResult
                Dim Ponto As Point3d

                Dim iPadraoCorCelula As Short = 0

                '//Selecionando o ponto de inserção

                ResPoint = ed.GetPoint("\nSelecione o ponto de inserção da tabela : ")

                ' On cancel, both in-memory objects are disposed and the method exits inside the
                ' Using block, so the transaction is discarded.
                If ResPoint.Status = PromptStatus.OK Then
                    objTab.Position = ResPoint.Value
                Else
                    ed.WriteMessage("Comando cancelado pelo usuário...")
                    text.Dispose()
                    objTab.Dispose()
                    Exit Sub
                End If

                '//Conteudo
                objTab.Cells(1, 0).TextHeight = PrintRelatorioK_Estilo_Corpo
                ' The body text height comes from PrintRelatorioK_Estilo_Corpo, which is 1
                ' whenever its INI value is not numeric.
                objTab.Cells(1, 0).Alignment = CellAlignment.TopLeft

                Dim i_Style As String
                i_Style = StylePrintCorpo

                If i_Style = "" Then
                    i_Style = "Standard"
                End If

                ' The body style is assigned only when ConsiderarEstilo is "T". Otherwise the body
                ' cell keeps whatever the table style gives it.
                If ConsiderarEstilo.Trim = "T" Then
                    If Not stTextStyleTable.Has(i_Style) Then

                        ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & PrintRelatorioK_Estilo_Padrao & vbCrLf)
                        objTab.Cells(1, 0).Contents(0).TextStyleId = stTextStyleTable(PrintRelatorioK_Estilo_Padrao)

                    Else

                        i_StyleTextId = stTextStyleTable(i_Style)
                        objTab.Cells(1, 0).Contents(0).TextStyleId = i_StyleTextId

                    End If
                End If


                ' The counter skips the first entry, which was already used as the title. Example:
                ' {"Title|x","A","B"} fills the body cell with "A", CRLF, "B", CRLF.
                For Each iTem In ArrayInfoTexto
                    If iPadraoCorCelula <> 0 Then
                        objTab.Cells(1, 0).TextString += iTem & vbCrLf
                    End If
                    iPadraoCorCelula += 1
                Next


                Dim MTxtPrintRelatorio As New MText

                Dim TextHeightPrintRelatorio As Double = 0

                'prenchendo o cabecalho com as cores da configuração inicial

                If PrintRelatorioK_ForeColor_Titulo = "" Then
                    ' Empty colour keys fall back to ACI indexes 7 and 161, and an empty width key
                    ' falls back to 60.
                    PrintRelatorioK_ForeColor_Titulo = "7"
                End If

                If PrintRelatorioK_BackGround_Titulo = "" Then
                    PrintRelatorioK_BackGround_Titulo = "161"
                End If

                If LarguraColuna_RelatorioK = "" Then
                    LarguraColuna_RelatorioK = "60"
                End If

                objTab.Cells(0, 0).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, PrintRelatorioK_ForeColor_Titulo)

                ' A background value of "none", in any letter case, leaves the title cell
                ' unfilled.
                If PrintRelatorioK_BackGround_Titulo.ToLower <> "none".ToLower Then
                    objTab.Cells(0, 0).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, PrintRelatorioK_BackGround_Titulo)
                End If

                ' The width text is implicitly converted to a number, replacing the uniform width
                ' set earlier for this column.
                objTab.Columns(0).Width = LarguraColuna_RelatorioK

                Dim LayoutPrint As String
                Dim LayerColorPrint


                LayoutPrint = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")
                LayerColorPrint = Galravan_GetCfg("Layout", "PrintRelatorioColor", GetAppInstall() & "IniApp.ini")

                ' The layer name and colour from the INI are passed to CreateAndAssignALayer
                ' before the table is added.
                CreateAndAssignALayer(LayoutPrint, LayerColorPrint)

                System.Windows.Forms.Application.DoEvents()

                ' The layout is generated after all cell contents, heights and widths are set, so
                ' cell sizes reflect the final text.
                objTab.GenerateLayout()

                '// Add the new object to the database
                objBtr.AppendEntity(objTab)
                ' The table must be registered with the transaction before Commit, or it would not
                ' be saved with the database.
                trans.AddNewlyCreatedDBObject(objTab, True)

                '// Save the new object to the database
                trans.Commit()

                System.Windows.Forms.Application.DoEvents()


                Dim EscalaCoeficiente As Double = 1
                Dim TipoFiguraDesenho As Double = 1
                Dim Resultado As Double = 1
                Dim CmdScale As String

                Dim Hndl As String
                ' The handle is read after the commit so the queued LISP can find the entity
                ' through handent.
                Hndl = objTab.Handle.ToString

                ' USERR2 and USERR3 are used only when numeric, and each otherwise stays 1.
                ' Example: 0.5 × 2 gives a factor of 1, while a product of 0 becomes 0.05.
                If IsNumeric(AcAp.GetSystemVariable("USERR2")) Then
                    EscalaCoeficiente = AcAp.GetSystemVariable("USERR2")
                End If
                If IsNumeric(AcAp.GetSystemVariable("USERR3")) Then
                    TipoFiguraDesenho = AcAp.GetSystemVariable("USERR3")
                End If

                Resultado = EscalaCoeficiente * TipoFiguraDesenho

                If Resultado = 0 Then
                    Resultado = 0.05
                End If

                ' The LISP command scales the entity found by handle. The empty string ends object
                ' selection, the base point is group code 10 (the table position), and the
                ' invariant culture keeps "." as the decimal separator.
                CmdScale = "(command " & Chr(34) & "scale" & Chr(34) & " " & "(handent " & Chr(34) & Hndl & Chr(34) & ") " & Chr(34) & Chr(34) & " (cdr(assoc 10(entget(handent " & Chr(34) & Hndl & Chr(34) & ")))) " & Resultado.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                ' The command is queued rather than run here, so the scaling happens after this
                ' method returns. It is sent without echo.
                Doc.SendStringToExecute(CmdScale & vbCr, True, False, False)
            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions reach this message box. Other exception types
            ' propagate to the caller.
            MsgBox("Restrição de impressão de tabela - " & ex.Message & ". Caso persista a mensagem entre em contato com nosso suporte técnico.", MsgBoxStyle.Information, "Restrição de impressão")

        End Try

    End Sub

End Class
