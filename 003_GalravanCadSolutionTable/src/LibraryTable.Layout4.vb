' Builds an AutoCAD table in model space from pipe-delimited text rows, styles it from settings in
' IniApp.ini under the install directory, and scales it after insertion. FormatarTabela_Layout4
' reads its settings first, filling blanks with defaults and writing several of them back. It then
' locks the document and, inside one transaction, sizes the grid from the header entry and fills
' an optional merged title row, a header row and the body rows. After that it colors the title and
' header, picks a layer and commits. Text heights and column widths come from MText objects that
' are only used to measure text, and a SCALE command built from USERR2 and USERR3 is queued at the
' end.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class LibraryTable
    ''' <summary>
    ''' ArrayInfoTexto must be an ArrayList of strings with at least two entries. Entry 0 holds the
    ''' title in its first field, entry 1 holds the column headers, and later entries hold body
    ''' rows, with fields separated by '|'. In body rows a field starting with ¹, ² or ³ picks left,
    ''' center or right alignment; in the header, ¹ marks rotation when rotation is enabled.
    ''' ArrayLayoutTabela(4) equal to "N" drops the title row.
    ''' </summary>
    Public Sub FormatarTabela_Layout4(ArrayLayoutTabela As ArrayList, ArrayInfoTexto As Object)
        ' Only AutoCAD runtime exceptions are caught and shown in a message box; other exception
        ' types leave the method.
        Try
            Dim db As Database = HostApplicationServices.WorkingDatabase

            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            ' Install directory; the Ratio setting is read through it.
            Dim Diretorio As String = GetAppInstall()
            Dim Galravan_Layer As String
            Dim ed As Editor
            Dim EstiloTexto As String

            Dim Linhas As Double = 0
            Dim Colunas As Double = 0
            ' Every setting lives in section Layout of IniApp.ini in the install directory. A
            ' blank or non-numeric border value becomes ACI 7 further down.
            Dim BordaTabela As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", GetAppInstall() & "IniApp.ini")
            Dim EstiloTexto_Titulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
            Dim EstiloTexto_SubTitulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", GetAppInstall() & "IniApp.ini")
            Dim EstiloTexto_Corpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", GetAppInstall() & "IniApp.ini")
            ' Holds the number of '|' fields in the header entry, so that count must stay within a
            ' Byte, 0 to 255.
            Dim ColunasTexto As Byte
            Dim Ratio_TEXTOVARIAVEL As Double
            Dim Ratio_TEXTOVARIAVELPADRAO As Double
            Dim Ratio_TITULOVARIAVEL As Double
            ' Body row height used when there is no title row.
            Dim ALTURATEXTOMAX As Double = 0.16
            Dim ALTURATITULOMAX As Double
            Dim LarguraLinha As Byte
            ' ConsiderarEstilo equal to "T" turns on the branches that apply title and subtitle
            ' styles with EstiloPadrao as fallback; a blank value is replaced by "F" and saved.
            Dim MensagemTexto As String = Galravan_GetCfg("Layout", "ConsiderarEstilo", GetAppInstall() & "IniApp.ini")
            If MensagemTexto.ToString.Trim = "" Then
                MensagemTexto = "F"
                Galravan_SetCfg("Layout", "ConsiderarEstilo", MensagemTexto, GetAppInstall() & "IniApp.ini")
            End If
            ' EstiloPadrao is the fallback style name, saved as Standard when blank.
            EstiloTexto = Galravan_GetCfg("Layout", "EstiloPadrao", GetAppInstall() & "IniApp.ini")
            '"Estilo Padrao
            If EstiloTexto = "" Then
                EstiloTexto = "Standard"
                Galravan_SetCfg("Layout", "EstiloPadrao", EstiloTexto, GetAppInstall() & "IniApp.ini")
            End If

            'Layer Destino
            Galravan_Layer = GetAppInstall()
            ' Galravan_Layer holds the install directory here, not a layer name. HabilitarRotacao
            ' equal to "T" lets header fields that start with ¹ be rotated; blank is saved as "F".
            Dim StatusRotacao As String = Galravan_GetCfg("Layout", "HabilitarRotacao", Galravan_Layer & "IniApp.ini")
            If StatusRotacao = "" Then
                StatusRotacao = "F"
                Galravan_SetCfg("Layout", "HabilitarRotacao", "F", Galravan_Layer & "IniApp.ini")
            End If
            ed = doc.Editor
            ' All edits happen under this lock and transaction. Leaving either Using block without
            ' Commit, as the cancelled point prompt does, disposes the transaction, so the table
            ' is never added.
            Using docLock As Autodesk.AutoCAD.ApplicationServices.DocumentLock = doc.LockDocument()
                Using TR As Transaction = db.TransactionManager.StartTransaction()
                    Dim btr As BlockTable = DirectCast(TR.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                    ' Model space is opened for write because the finished table is appended to
                    ' it.
                    Dim btrAcDBBlockTableRecordspace As BlockTableRecord = DirectCast(TR.GetObject(btr(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)


                    '----------------------------------------------------------------------\\
                    '          CRIANDO A TABELA E DEFININDO A CELULA DO CABEÇALHO          \\
                    '----------------------------------------------------------------------\\
                    Dim AcadTable = New Autodesk.AutoCAD.DatabaseServices.Table()
                    ' Starts from the drawing's current table style; heights, margins and text
                    ' styles set below override it per cell.
                    AcadTable.TableStyle = db.Tablestyle


                    Dim LinhasTab As Integer
                    ' One table row per entry of ArrayInfoTexto, the title entry included.
                    LinhasTab = CType(ArrayInfoTexto, ArrayList).Count

                    ' The column count comes only from the header entry. Body rows with fewer
                    ' fields get empty cells, and extra fields beyond the last column are ignored.
                    ColunasTexto = ArrayInfoTexto(1).ToString.Split("|").Count
                    Dim ColunasTextoFim As Integer
                    ColunasTextoFim = ColunasTexto - 1
                    ' A trailing '|' leaves an empty last field that is not counted. For "A|B|C|"
                    ' the split gives 4 fields, ColunasTextoFim goes from 3 to 2, and columns 0 to
                    ' 2 are filled.
                    If ArrayInfoTexto(1).ToString.Split("|")(ColunasTexto - 1).ToString = "" Then
                        ColunasTextoFim = ColunasTextoFim - 1
                    End If

                    'Calcular Altura Titulo
                    ALTURATITULOMAX = 0.1
                    Dim ColunasTextoMax As Double = 0.1
                    'Criando a Linha Inicial.
                    Dim BordaTabelaLayout As String
                    BordaTabelaLayout = ArrayLayoutTabela(5)
                    LarguraLinha = ArrayLayoutTabela(6)

                    ' Inserts LinhasTab rows at index 0 with height 0.1. The row left below them,
                    ' at index LinhasTab, is removed after filling.
                    AcadTable.InsertRows(Linhas, ALTURATITULOMAX, LinhasTab)

                    'Acha a quanidade de colunas pela texto
                    Dim TextoColuna As String
                    ' Inserts ColunasTextoFim columns at index 0, while the loops address columns
                    ' 0 to ColunasTextoFim, one more than inserted.
                    AcadTable.InsertColumns(Colunas, ColunasTextoMax, ColunasTextoFim)
                    ' All rows and columns start at 0.1; heights and widths are recomputed from
                    ' the text later.
                    AcadTable.SetRowHeight(ALTURATITULOMAX)
                    AcadTable.SetColumnWidth(ColunasTextoMax)
                    If BordaTabela = "" Then
                        BordaTabela = "7"
                    End If
                    TextoColuna = ""
                    If IsNumeric(BordaTabela) = False Then
                        BordaTabela = "7"
                    End If
                    ' The string is converted to an ACI index. The checks above only ensure that
                    ' it is numeric.
                    Dim BordaCor As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, BordaTabela)

                    ' The same ACI color is given to the left, right, top and bottom borders of
                    ' the table's cells.
                    Dim BordaColuna As Autodesk.AutoCAD.DatabaseServices.CellBorder = AcadTable.Cells.Borders.Left
                    BordaColuna.Color = BordaCor


                    BordaColuna = AcadTable.Cells.Borders.Right

                    BordaColuna.Color = BordaCor

                    BordaColuna = AcadTable.Cells.Borders.Top


                    BordaColuna.Color = BordaCor

                    BordaColuna = AcadTable.Cells.Borders.Bottom

                    BordaColuna.Color = BordaCor
                    Dim ALTURATITULO As Double = 0.0

                    Ratio_TEXTOVARIAVEL = 0.95
                    ' Prefixing "0" makes a blank setting parse as 0, which is then replaced by
                    ' 0.95 and saved; "0.9" becomes "00.9" and parses unchanged. This ratio scales
                    ' the measured height of body text.
                    Ratio_TEXTOVARIAVEL = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio & "IniApp.ini"))

                    If Ratio_TEXTOVARIAVEL = 0 Then
                        Ratio_TEXTOVARIAVEL = 0.95
                        Galravan_SetCfg("Layout", "Ratio", 0.95, GetAppInstall() & "IniApp.ini")
                    End If
                    Dim MargemEsquerda
                    Dim MargemDireita

                    Dim MargemTop
                    Dim MargemBottom
                    Dim MargemHorizontal
                    Dim MargemVertical
                    ' Margins are kept as strings in untyped variables and passed on as they are.
                    ' Any value failing IsNumeric becomes 0.5 and is saved.
                    MargemEsquerda = Galravan_GetCfg("Layout", "MargemEsquerda", GetAppInstall() & "IniApp.ini").ToString
                    MargemDireita = Galravan_GetCfg("Layout", "MargemDireita", GetAppInstall() & "IniApp.ini").ToString
                    MargemTop = Galravan_GetCfg("Layout", "MargemTop", GetAppInstall() & "IniApp.ini").ToString
                    MargemBottom = Galravan_GetCfg("Layout", "MargemBottom", GetAppInstall() & "IniApp.ini").ToString
                    MargemHorizontal = Galravan_GetCfg("Layout", "MargemHorizontal", GetAppInstall() & "IniApp.ini").ToString
                    MargemVertical = Galravan_GetCfg("Layout", "MargemVertical", GetAppInstall() & "IniApp.ini").ToString

                    If Not IsNumeric(MargemEsquerda) Then
                        MargemEsquerda = 0.5
                        Galravan_SetCfg("Layout", "MargemEsquerda", MargemEsquerda, GetAppInstall() & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemDireita) Then
                        MargemDireita = 0.5
                        Galravan_SetCfg("Layout", "MargemDireita", MargemDireita, GetAppInstall() & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemTop) Then
                        MargemTop = 0.5
                        Galravan_SetCfg("Layout", "MargemTop", MargemTop, GetAppInstall() & "IniApp.ini").ToString()
                    End If

                    If Not IsNumeric(MargemBottom) Then
                        MargemBottom = 0.5
                        Galravan_SetCfg("Layout", "MargemBottom", MargemBottom, GetAppInstall() & "IniApp.ini").ToString()
                    End If

                    If Not IsNumeric(MargemHorizontal) Then
                        MargemHorizontal = 0.5
                        Galravan_SetCfg("Layout", "MargemHorizontal", MargemHorizontal, GetAppInstall() & "IniApp.ini").ToString()
                    End If
                    If Not IsNumeric(MargemVertical) Then
                        MargemVertical = 0.5
                        Galravan_SetCfg("Layout", "MargemVertical", MargemVertical, GetAppInstall() & "IniApp.ini").ToString()
                    End If
                    ' Reads as (ArrayLayoutTabela(4) = "N") = False, so any value other than "N"
                    ' builds the title row. Linhas becomes 1, so the filling loop starts below the
                    ' title.
                    If ArrayLayoutTabela(4).ToString = "N" = False Then
                        Linhas += 1
                        AcadTable.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString
                        AcadTable.SetMargin(0, 0, CellMargins.Left, MargemEsquerda)
                        AcadTable.SetMargin(0, 0, CellMargins.Right, MargemDireita)
                        AcadTable.SetMargin(0, 0, CellMargins.Top, MargemTop)
                        AcadTable.SetMargin(0, 0, CellMargins.Bottom, MargemBottom)
                        ' The table-wide horizontal and vertical cell margins are only set when
                        ' there is a title row.
                        AcadTable.HorizontalCellMargin = MargemHorizontal
                        AcadTable.VerticalCellMargin = MargemVertical
                        ' MTextoTit is never added to the drawing; it only measures the title's
                        ' height.
                        Dim MTextoTit As New MText
                        'acrescentando o texto, para que possamos calcular o tamanho dele...
                        MTextoTit.Contents = AcadTable.Cells(0, 0).TextString

                        ' RatioTit defaults to 1.15 in the same way Ratio defaults to 0.95. The
                        ' header row reads the same key later.
                        Ratio_TITULOVARIAVEL = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))

                        If Ratio_TITULOVARIAVEL = 0 Then
                            Ratio_TITULOVARIAVEL = 1.15
                            Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() & "IniApp.ini")
                        End If
                        '....e nós setamos o tamanho delegal agora...
                        ALTURATITULO = MTextoTit.ActualHeight * Ratio_TITULOVARIAVEL
                        ' A title height of 2.5 gives 0.25, which later becomes the height of
                        ' the body rows.
                        ALTURATEXTOMAX = ALTURATITULO / 10
                        AcadTable.Cells(0, 0).TextHeight = ALTURATITULO

                        'Alterando o estilo do TITULO
                        Dim NomeEstiloTitulo As String = EstiloTexto_Titulo
                        ' Set the style of the title cell...
                        Dim acStyleTable As TextStyleTable
                        acStyleTable = TR.GetObject(db.TextStyleTableId, OpenMode.ForWrite)     ' Get the Table object
                        If NomeEstiloTitulo = "" Then
                            NomeEstiloTitulo = "Standard"
                        End If

                        ' With ConsiderarEstilo "T", a missing title style falls back to
                        ' EstiloPadrao here. The assignment after this block sets the style again,
                        ' so the title cell ends with its own style when that style exists and
                        ' with Standard otherwise.
                        If MensagemTexto.Trim = "T" Then
                            If acStyleTable.Has(NomeEstiloTitulo) = False Then
                                ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloTexto & vbNewLine)
                                AcadTable.Cells(0, 0).Contents(0).TextStyleId = acStyleTable.Item(EstiloTexto)
                            Else
                                AcadTable.Cells(0, 0).Contents(0).TextStyleId = acStyleTable.Item(NomeEstiloTitulo)
                            End If
                        End If

                        If acStyleTable.Has(NomeEstiloTitulo) = False Then
                            NomeEstiloTitulo = "Standard"
                        End If
                        AcadTable.Cells(0, 0).Contents(0).TextStyleId = acStyleTable.Item(NomeEstiloTitulo)
                        AcadTable.Cells(0, 0).Alignment = CellAlignment.MiddleCenter

                    End If


                    '----------------------------------------------------------------\\
                    '          PRENCHENDO AS CELULAS NA PRIMEIRA LINHA               \\
                    '----------------------------------------------------------------\\
                    Dim resPoint As PromptPointResult = ed.GetPoint(
                        "Selecione o ponto de inserção da tabela : "
                    )
                    ' Any status other than OK, such as Esc, exits before anything is added, and
                    ' the transaction is disposed uncommitted.
                    If resPoint.Status <> Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then
                        ed.WriteMessage("Comando cancelado pelo usuário...")
                        Exit Sub
                    End If
                    ' The picked point becomes the table's position, and the queued scale command
                    ' later uses it as its base point.
                    AcadTable.Position = resPoint.Value

                    Dim Texto_Titulo As New MText
                    Dim Texto_Coluna As New MText


                    ' The header row scales its measured height with RatioTit, not with Ratio.
                    Ratio_TEXTOVARIAVELPADRAO = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", GetAppInstall() & "IniApp.ini"))
                    If Ratio_TEXTOVARIAVELPADRAO = 0 Then
                        Ratio_TEXTOVARIAVELPADRAO = 1.15
                        Galravan_SetCfg("Layout", "RatioTit", 1.15, GetAppInstall() & "IniApp.ini")
                    End If
                    Dim NomeEstiloTexto As String
                    NomeEstiloTexto = EstiloTexto_SubTitulo

                    Dim acStyleTableLinha As TextStyleTable
                    acStyleTableLinha = TR.GetObject(db.TextStyleTableId, OpenMode.ForWrite)
                    'Setando a altura máxima
                    Dim AlturaMaxima As Double
                    ' Running maximum for the header row height. It only grows when a column is
                    ' wider than the current value.
                    AlturaMaxima = 1.0
                    'Setando o estilo da linha caso não exista nenhum.
                    If NomeEstiloTexto = "" Then
                        ' With no subtitle style configured, the ConsiderarEstilo branch below
                        ' falls back to EstiloPadrao.
                        NomeEstiloTexto = EstiloTexto
                    End If
                    ' Starts at row 1 with a title and at row 0 without. Each cell first gets
                    ' height 1 and the configured margins, before its text is set.
                    For y As Integer = Linhas To LinhasTab - 1
                        For x As Integer = 0 To ColunasTextoFim
                            AcadTable.Cells(y, x).TextHeight = 1

                            AcadTable.SetMargin(y, x, CellMargins.Left, MargemEsquerda)
                            AcadTable.SetMargin(y, x, CellMargins.Right, MargemDireita)
                            AcadTable.SetMargin(y, x, CellMargins.Top, MargemTop)
                            AcadTable.SetMargin(y, x, CellMargins.Bottom, MargemBottom)

                            ' A style set here is replaced in the body branch below whenever the
                            ' body style exists.
                            If MensagemTexto.Trim = "T" Then
                                If acStyleTableLinha.Has(NomeEstiloTexto) = False Then

                                    ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloTexto & vbNewLine)
                                    AcadTable.Cells(y, x).Contents(0).TextStyleId = acStyleTableLinha.Item(EstiloTexto)

                                Else
                                    AcadTable.Cells(y, x).Contents(0).TextStyleId = acStyleTableLinha.Item(NomeEstiloTexto)
                                End If
                            End If

                            ' Row 1 is always treated as the header, whether or not row 0 holds a
                            ' title. Without a title, row 0 goes through the body branch.
                            If y = 1 Then
                                ' The height is measured from the text the cell holds before this
                                ' row's field is written into it.
                                Texto_Titulo.Contents = AcadTable.Cells(y, x).TextString
                                ALTURATITULO = Texto_Titulo.ActualHeight * Ratio_TEXTOVARIAVELPADRAO
                                AcadTable.Cells(y, x).TextHeight = ALTURATITULO

                                ' Unlike body rows, the header indexes its split without a bounds
                                ' check. Every index exists because the columns were counted from
                                ' this same entry.
                                TextoColuna = ArrayInfoTexto(y).ToString.Split("|")(x).ToString
                                If StatusRotacao = "T" Then
                                    If Not TextoColuna.ToString.Trim = "" Then
                                        If TextoColuna.ToString.Substring(0, 1) = "¹" Then
                                            ' Rotation is in radians: 90 * π / 180 gives π/2, a
                                            ' quarter turn.
                                            AcadTable.Cells(y, x).Contents(0).Rotation = (90 * System.Math.PI / 180)
                                        End If
                                    End If
                                End If

                                ' Every ¹, ² and ³ is removed anywhere in the field, not only at
                                ' its start, and the result is trimmed.
                                AcadTable.Cells(y, x).TextString = TextoColuna.Replace("¹", "").Replace("²", "").Replace("³", "").Trim

                                If AlturaMaxima < AcadTable.Columns(x).Width Then
                                    AlturaMaxima = AcadTable.Columns(x).Width
                                    ' The header row becomes as tall as the widest column found so
                                    ' far, but only once a width exceeds the starting value of
                                    ' 1.0.
                                    AcadTable.Rows(y).Height = AlturaMaxima
                                End If
                            Else
                                ' The style to be applied when formatting the table cells
                                Dim acStyleName As String
                                acStyleName = EstiloTexto_Corpo
                                Dim acStyleTable2 As TextStyleTable
                                ' The body style name defaults to Standard when blank.
                                acStyleTable2 = TR.GetObject(db.TextStyleTableId, OpenMode.ForRead) ' Open the Table for read

                                Texto_Coluna.Contents = AcadTable.Cells(y, x).TextString
                                ALTURATITULO = Texto_Coluna.ActualHeight * Ratio_TEXTOVARIAVEL
                                AcadTable.Cells(y, x).TextHeight = ALTURATITULO

                                If acStyleName = "" Then
                                    acStyleName = "Standard"
                                End If

                                ' When the body style exists, it overrides any style from the
                                ' ConsiderarEstilo branch. When it is missing, only the name is
                                ' reset and nothing is applied, so the cell keeps its earlier
                                ' style.
                                If acStyleTable2.Has(acStyleName) Then             'does acStyleTable contain the style?
                                    Dim styleId As ObjectId = acStyleTable2.Item(acStyleName)        'get the styleId if it does
                                    AcadTable.Cells(y, x).Contents(0).TextStyleId = styleId
                                Else
                                    acStyleName = "Standard"
                                End If

                                ' A body row shorter than the header yields an empty field, and an
                                ' empty field leaves the cell without text.
                                If ArrayInfoTexto(y).ToString.Split("|").Count() <= x Then
                                    TextoColuna = ""
                                Else
                                    TextoColuna = ArrayInfoTexto(y).ToString.Split("|")(x).ToString
                                End If
                                If Not Mid(TextoColuna, 1, 1).ToString = "" Then
                                    ' Only fields longer than one character set the row height and
                                    ' read a marker; a single-character field is centered as it
                                    ' is.
                                    If ArrayInfoTexto(y).ToString.Split("|")(x).Count > 1 Then
                                        ' ALTURATEXTOMAX is 0 when the measured title height was
                                        ' 0; it then falls back to 0.16.
                                        If ALTURATEXTOMAX = 0 Then
                                            ALTURATEXTOMAX = 0.16
                                        End If

                                        ' Sets row y to ALTURATEXTOMAX. That is 0.16 without a
                                        ' title, otherwise a tenth of the title height.
                                        AcadTable.Rows(y).Height = ALTURATEXTOMAX
                                        Dim TipoTexto As String
                                        ' The marker is the first character of the raw field, read
                                        ' before SpaceBefore is prepended.
                                        TipoTexto = ArrayInfoTexto(y).ToString.Split("|")(x).ToString.Substring(0, 1)

                                        If TipoTexto = "¹" Then
                                            AcadTable.Cells(y, x).Alignment = CellAlignment.MiddleLeft
                                            ' Left-aligned fields get My.Settings.SpaceBefore in
                                            ' front, before the markers are stripped.
                                            TextoColuna = My.Settings.SpaceBefore & TextoColuna
                                        ElseIf TipoTexto = "²" Then
                                            AcadTable.Cells(y, x).Alignment = CellAlignment.MiddleCenter
                                        ElseIf TipoTexto = "³" Then
                                            AcadTable.Cells(y, x).Alignment = CellAlignment.MiddleRight
                                        Else
                                            AcadTable.Cells(y, x).Alignment = CellAlignment.MiddleCenter
                                        End If
                                    Else
                                        AcadTable.Cells(y, x).Alignment = CellAlignment.MiddleCenter
                                    End If
                                    TextoColuna = TextoColuna.ToString.Replace("¹", "").Replace("²", "").Replace("³", "")
                                    AcadTable.Cells(y, x).TextString = TextoColuna
                                End If

                            End If
                        Next
                    Next
                    ' The title text sits in cell (0,0), and merging row 0 across columns 0 to
                    ' ColunasTextoFim spans it over the whole table.
                    If ArrayLayoutTabela(4).ToString = "N" = False Then
                        '....Aqui nós mesclamos as células do cabeçalho, 
                        'então isso setamos conforme abaixo. A linha 0 significa
                        'que as células da 1ª linha do cabeçalho serão mescladas.
                        Dim cRange As CellRange = CellRange.Create(AcadTable, 0, 0, 0, ColunasTextoFim)
                        AcadTable.MergeCells(cRange)

                    End If
                    ' Row LinhasTab is the one below the filled rows; deleting it leaves exactly
                    ' one row per ArrayInfoTexto entry.
                    AcadTable.Cells(LinhasTab, 0).TextHeight = 0.5
                    AcadTable.DeleteRows(LinhasTab, 1)
                    Dim MTexto As New MText
                    Dim MaiorAltura As Double = 0

                    Dim ForeColor_Titulo As String
                    ForeColor_Titulo = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")

                    Dim BackGroundColor_Titulo As String
                    BackGroundColor_Titulo = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")

                    Dim LarguraColuna_PrintRelatorio4 As String
                    LarguraColuna_PrintRelatorio4 = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio4", GetAppInstall() & "IniApp.ini")

                    Dim ForeColor_Cabecalho As String
                    ForeColor_Cabecalho = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")

                    Dim BackGroundColor_Cabecalho As String
                    BackGroundColor_Cabecalho = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Cabecalho", GetAppInstall() & "IniApp.ini")

                    ' Blank color settings fall back to ACI 7 for text, and to 161 and 142 for the
                    ' title and header backgrounds. These defaults are not saved.
                    If ForeColor_Titulo = "" Then
                        ForeColor_Titulo = "7"
                    End If
                    If BackGroundColor_Titulo = "" Then
                        BackGroundColor_Titulo = "161"
                    End If
                    If ForeColor_Cabecalho = "" Then
                        ForeColor_Cabecalho = "7"
                    End If
                    If BackGroundColor_Cabecalho = "" Then
                        BackGroundColor_Cabecalho = "142"
                    End If
                    If LarguraColuna_PrintRelatorio4 = "" Then
                        LarguraColuna_PrintRelatorio4 = "60"
                    End If


                    ' Title colors go to cell (0,0) in every case. When no title row was built,
                    ' that cell holds the first field of row 0.
                    AcadTable.Cells(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, ForeColor_Titulo)
                    ' A background of "none", in any letter case, leaves the cell background as it
                    ' is.
                    If Not BackGroundColor_Titulo.ToLower = "none".ToLower Then
                        AcadTable.Cells(0, 0).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, BackGroundColor_Titulo)
                    End If

                    Dim ContLinha As Integer = 1
                    ' Here y walks columns. Each column's width is recomputed from its cells,
                    ' starting at row 2 when the header cell is rotated, so rotated header text
                    ' does not widen the column.
                    For y As Integer = 0 To ColunasTextoFim
                        MaiorAltura = 0
                        ALTURATITULO = 0

                        ContLinha = 1
                        If AcadTable.Cells(1, y).Contents.Count >= 1 Then
                            If AcadTable.Cells(1, y).Contents(0).Rotation <> 0 Then
                                ContLinha = 2
                            End If
                        End If

                        For z As Integer = ContLinha To LinhasTab - 1

                            MTexto.Contents = AcadTable.Cells(z, y).TextString
                            ALTURATITULO = MTexto.ActualHeight * Ratio_TEXTOVARIAVEL
                            ' The red ACI 1 given to the header cell here is replaced by
                            ' ForeColor_Cabecalho after the loop.
                            If z = 1 Then
                                AcadTable.Cells(1, y).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 1)
                            End If
                            ' Lengths count characters of the stripped cell text, including any
                            ' SpaceBefore prefix.
                            If MaiorAltura < AcadTable.Cells(z, y).TextString.Length Then
                                MaiorAltura = AcadTable.Cells(z, y).TextString.Length
                            End If
                            If MaiorAltura > 0 And ALTURATITULO > 0 Then
                                ' The width is the longest text length so far times the height
                                ' measured for the current row, and it is reassigned on every row
                                ' whose text has a height. For example, 12 characters at 0.2 give 2.4.
                                AcadTable.Columns(y).Width = MaiorAltura * ALTURATITULO
                            End If
                        Next
                        ' MTexto is shared across columns, so this rotation stays on it for the
                        ' measurements of later columns.
                        If StatusRotacao = "T" Then
                            MTexto.Rotation = 90
                        End If

                        ' Header colors and centering are applied per column after that column's
                        ' width is fixed.
                        AcadTable.Cells(1, y).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, ForeColor_Cabecalho)
                        If Not BackGroundColor_Cabecalho.ToLower = "none".ToLower Then
                            AcadTable.Cells(1, y).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, BackGroundColor_Cabecalho)
                        End If
                        AcadTable.Cells(1, y).Alignment = CellAlignment.MiddleCenter


                    Next

                    Dim Layer_Relatorio As String
                    Layer_Relatorio = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")

                    ' Retorno da Função List
                    Dim ArrayLayer
                    ' The table goes on the PrintRelatorio layer only when that name matches an
                    ' existing layer, ignoring case. Otherwise this code does not set its layer.
                    ArrayLayer = LayersToList()
                    For Each Dado As String In ArrayLayer
                        If Dado.ToString.ToLower = Layer_Relatorio.ToLower And Layer_Relatorio <> "" Then
                            AcadTable.Layer = Layer_Relatorio
                            Exit For
                        End If
                    Next

                    ' Add the table to the drawing.
                    AcadTable.GenerateLayout()
                    ' GenerateLayout, AppendEntity and AddNewlyCreatedDBObject must all run before
                    ' Commit for the table to become part of the drawing.
                    btrAcDBBlockTableRecordspace.AppendEntity(AcadTable)
                    TR.AddNewlyCreatedDBObject(AcadTable, True)
                    ' After Commit the table has a handle in the database, which the queued
                    ' command looks up.
                    TR.Commit()
                    ' Lets pending window messages run before the scale command is built.
                    System.Windows.Forms.Application.DoEvents()
                    Dim FatorColuna As Double = 1
                    Dim FatorLinha As Double = 1
                    Dim FatorEscala As Double = 1
                    Dim CmdScale As String
                    Dim HandleItem As String

                    HandleItem = AcadTable.Handle.ToString

                    ' USERR2 and USERR3 are multiplied into the scale factor when numeric. For 2
                    ' and 0.5 the factor is 1; when either is 0, the product 0 becomes 0.05.
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) = True Then
                        FatorLinha = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
                    End If

                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) = True Then
                        FatorColuna = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")
                    End If

                    FatorEscala = FatorLinha * FatorColuna
                    If FatorEscala = 0 Then
                        FatorEscala = 0.05
                    End If

                    ' Builds an AutoLISP call to SCALE. handent finds the table by its handle, the
                    ' empty string ends object selection, group code 10 of its entity data gives
                    ' the base point, and the factor is written with a dot as decimal separator.
                    ' For handle 2A3 and factor 0.05 this gives (command "scale" (handent "2A3")
                    ' "" (cdr(assoc 10(entget(handent "2A3")))) 0.05).
                    CmdScale = "(command " & Chr(34) & "scale" & Chr(34) & " " & "(handent " & Chr(34) & HandleItem & Chr(34) & ") " & Chr(34) & Chr(34) & " (cdr(assoc 10(entget(handent " & Chr(34) & HandleItem & Chr(34) & ")))) " & FatorEscala.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    ' SendStringToExecute only queues the string, so the scaling runs after this
                    ' method returns, with the document activated and without echo.
                    doc.SendStringToExecute(CmdScale & vbCr, True, False, False)
                End Using
            End Using

        Catch x As Autodesk.AutoCAD.Runtime.Exception
            ' Any AutoCAD error raised while building the table ends up here, and the transaction
            ' is disposed without Commit.
            MsgBox("Restrição ao imprimir as informações relacionadas aos dados - " & x.Message, MsgBoxStyle.Information, "Restrição de impressão")
        End Try

    End Sub
End Class
