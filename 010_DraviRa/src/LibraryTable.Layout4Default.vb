' Builds an AutoCAD table in model space from pipe-delimited text rows and then rescales it around
' its insertion point. FormatarTabela_Layout4_ComFormatacaoDefault reads layout settings from
' IniApp.ini in the install folder, and writes a default back for each one found empty or invalid,
' so later runs see the same values. Inside a document lock and a single transaction it fills an
' optional merged title in row 0, a header band in row 1 and the body rows. Midway it asks the
' user for the insertion point, and it abandons the whole table if that prompt is cancelled. The
' table is committed before scaling, because the scale is queued as a command string that finds
' the entity by its handle.
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Partial Public Class LibraryTable

    ''' <summary>
    ''' ArrayInfoTexto must be an ArrayList with at least two entries: entry 0 holds the title in
    ''' its first pipe field, entry 1 fixes the column count, and each entry maps to one row.
    ''' ArrayLayoutTabela is read at indexes 4 to 6, so it needs at least seven items; an item 4 of
    ''' "N" suppresses the title row.
    ''' </summary>
    Public Sub FormatarTabela_Layout4_ComFormatacaoDefault(ByVal ArrayLayoutTabela As ArrayList, ArrayInfoTexto As Object)
        Try


#Region "Variaveis"


            Dim currentDatabase As Database = HostApplicationServices.WorkingDatabase         'Pega o database aberto e armazena a referencia.
            Dim acDoc As Document = Core.Application.DocumentManager.MdiActiveDocument        'Pega a documento ativo
            Dim DiretorioApp = Component_Library.GetAppInstall()
            Dim StyleColuna As Double = 0
            Dim AlturaTexto As Double = 0
            ' Each Galravan_GetCfg call reads a key from the Layout section, and the checks that
            ' follow treat an empty result as unset.
            Dim BordaTabela As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio4", Component_Library.GetAppInstall & "IniApp.ini")
            Dim EstiloTitulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Titulo", Component_Library.GetAppInstall & "IniApp.ini")
            Dim EstiloSubTitulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_SubTitulo", Component_Library.GetAppInstall & "IniApp.ini")
            Dim EstiloCorpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio4_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
            Dim AlturaTitulo As Double = 0.16
            Dim AlturaTextoCorpo As New ObjectId
            ' Only the value "T", after trimming, turns on the title and subtitle style selection
            ' below; an empty setting is stored as "F".
            Dim ConsiderarEstilo As String = Galravan_GetCfg("Layout", "ConsiderarEstilo", Component_Library.GetAppInstall & "IniApp.ini")
            If ConsiderarEstilo.ToString.Trim = "" Then
                ConsiderarEstilo = "F"
                Galravan_SetCfg("Layout", "ConsiderarEstilo", "F", Component_Library.GetAppInstall & "IniApp.ini")
            End If
            ' EstiloPadrao is the fallback style name used when a chosen style is missing from the
            ' drawing; it defaults to Standard and is saved.
            Dim EstiloPadrao As String = Galravan_GetCfg("Layout", "EstiloPadrao", Component_Library.GetAppInstall & "IniApp.ini")
            If EstiloPadrao = "" Then
                EstiloPadrao = "Standard"
                Galravan_SetCfg("Layout", "EstiloPadrao", EstiloPadrao, Component_Library.GetAppInstall & "IniApp.ini")
            End If
            Dim ValRotacao As String = Component_Library.GetAppInstall()
            ' A value of "T" lets header-band fields that start with ¹ be drawn rotated 90
            ' degrees; an empty setting is stored as "F".
            Dim HabilitarRotacao As String = Galravan_GetCfg("Layout", "HabilitarRotacao", ValRotacao & "IniApp.ini")
            If HabilitarRotacao = "" Then
                HabilitarRotacao = "F"
                Galravan_SetCfg("Layout", "HabilitarRotacao", "F", ValRotacao & "IniApp.ini")
            End If
            Dim oEd As Editor
            oEd = acDoc.Editor

#End Region


            Using acLckDocCur As DocumentLock = acDoc.LockDocument

                Using tr As Transaction = currentDatabase.TransactionManager.StartTransaction()
                    Dim bt As BlockTable = tr.GetObject(currentDatabase.BlockTableId, OpenMode.ForRead)

                    'get the block model space
                    Dim btr As BlockTableRecord = tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                    'creates a new table and add it to the modelspace
                    Dim tbl As Table = New Table
                    ' The new table starts from the drawing's current table style, taken from the
                    ' database's Tablestyle property.
                    tbl.TableStyle = currentDatabase.Tablestyle

                    '#Check

                    Dim RowTable As Integer = CType(ArrayInfoTexto, ArrayList).Count  'Linhas abaixo do título
                    ' QtdCampos counts the pipe fields in entry 1. For "A|B|C|", Split gives 4, so
                    ' ColTable starts at 3 and drops to 2 because the last field is empty, and the
                    ' loops cover columns 0 to 2. ColTable is used as the last column index, not
                    ' as a count. Being a Byte, QtdCampos overflows past 255 fields.
                    Dim QtdCampos As Byte = ArrayInfoTexto(1).ToString.Split("|").Count
                    Dim ColTable As Integer = QtdCampos - 1                       'Colunas
                    If ArrayInfoTexto(1).ToString.Split("|")(QtdCampos - 1).ToString = "" Then
                        ColTable = ColTable - 1
                    End If

                    Dim HalturaLinha As Double = 0.1
                    Dim LarguraColuna As Double = 0.1
                    Dim TipoFormat As String = ArrayLayoutTabela(5)
                    Dim CorBorda As Byte = ArrayLayoutTabela(6)

                    ' StyleColuna and AlturaTexto are still 0 here, so RowTable rows of height 0.1
                    ' and ColTable columns of width 0.1 are inserted at index 0.
                    tbl.InsertRows(StyleColuna, HalturaLinha, RowTable)
                    tbl.InsertColumns(AlturaTexto, LarguraColuna, ColTable)
                    tbl.SetRowHeight(HalturaLinha)

                    ' The border color is an ACI index; an empty or non-numeric setting becomes 7.
                    If BordaTabela = "" Then BordaTabela = "7"
                    Dim ValtxtColuna As String = ""
                    If IsNumeric(BordaTabela) = False Then BordaTabela = "7"
                    Dim AseColor As Color = Color.FromColorIndex(ColorMethod.ByAci, BordaTabela)
                    Dim cborder As CellBorder
                    cborder = tbl.Cells.Borders.Left
                    cborder.Color = AseColor
                    cborder = tbl.Cells.Borders.Right
                    cborder.Color = AseColor
                    cborder = tbl.Cells.Borders.Top
                    cborder.Color = AseColor
                    cborder = tbl.Cells.Borders.Bottom
                    cborder.Color = AseColor

                    '(Propriedade nova)
                    Dim Ratio2 As String
                    Dim AlturaLinha As Double = 0
                    Dim FatorReducao As Double = 0.95

                    ' Prefixing "0" lets an empty setting parse as 0 and keeps a value such as
                    ' ".95" valid as "0.95"; "1.2" becomes "01.2", which is still 1.2. A zero
                    ' result falls back to 0.95, which is then stored. Parsing follows the current
                    ' culture's decimal separator, and this ratio scales the body text heights
                    ' measured later.
                    FatorReducao = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio))
                    If FatorReducao = 0 Then
                        'Grava o valor default da configuração
                        FatorReducao = 0.95
                        Galravan_SetCfg("Layout", "Ratio", 0.95, Component_Library.GetAppInstall & "IniApp.ini")
                    End If

                    '#Margens
                    Dim MargemEsquerda As Object = Galravan_GetCfg("Layout", "MargemEsquerda", DiretorioApp & "IniApp.ini").ToString
                    Dim MargemDireita As Object = Galravan_GetCfg("Layout", "MargemDireita", DiretorioApp & "IniApp.ini").ToString
                    Dim MargemCima As Object = Galravan_GetCfg("Layout", "MargemTop", DiretorioApp & "IniApp.ini").ToString
                    Dim MargemBaixo As Object = Galravan_GetCfg("Layout", "MargemBottom", DiretorioApp & "IniApp.ini").ToString

                    Dim MargemHorizontal As Object = Galravan_GetCfg("Layout", "MargemHorizontal", DiretorioApp & "IniApp.ini").ToString
                    Dim MargemVertical As Object = Galravan_GetCfg("Layout", "MargemVertical", DiretorioApp & "IniApp.ini").ToString
                    ' The margins are kept as Object strings. Any non-numeric value, empty
                    ' included, becomes 0.5 and is written back before being passed to SetMargin
                    ' and to the table's cell margins.
                    If IsNumeric(MargemEsquerda) = False Then
                        MargemEsquerda = 0.5
                        Galravan_SetCfg("Layout", "MargemEsquerda", MargemEsquerda, DiretorioApp & "IniApp.ini").ToString
                    End If
                    If IsNumeric(MargemDireita) = False Then
                        MargemDireita = 0.5
                        Galravan_SetCfg("Layout", "MargemDireita", MargemDireita, DiretorioApp & "IniApp.ini").ToString
                    End If
                    If IsNumeric(MargemCima) = False Then
                        MargemCima = 0.5
                        Galravan_SetCfg("Layout", "MargemTop", MargemCima, DiretorioApp & "IniApp.ini").ToString
                    End If
                    If IsNumeric(MargemBaixo) = False Then
                        MargemBaixo = 0.5
                        Galravan_SetCfg("Layout", "MargemBottom", MargemBaixo, DiretorioApp & "IniApp.ini").ToString
                    End If
                    If IsNumeric(MargemHorizontal) = False Then
                        MargemHorizontal = 0.5
                        Galravan_SetCfg("Layout", "MargemHorizontal", MargemHorizontal, DiretorioApp & "IniApp.ini").ToString
                    End If
                    If IsNumeric(MargemVertical) = False Then
                        MargemVertical = 0.5
                        Galravan_SetCfg("Layout", "MargemVertical", MargemVertical, DiretorioApp & "IniApp.ini").ToString
                    End If
                    '#End Margens

                    '#Title

                    If ArrayLayoutTabela(4).ToString <> "N" Then
                        ' With a title, StyleColuna becomes 1, so the body loop starts after row
                        ' 0; without one, row 0 is handled as a body row.
                        StyleColuna = StyleColuna + 1
                        '#Config Cabeçalho Texto

                        tbl.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString

                        ' These margins apply to the title cell alone, while HorizontalCellMargin
                        ' and VerticalCellMargin apply to the whole table.
                        tbl.SetMargin(0, 0, CellMargins.Left, MargemEsquerda)
                        tbl.SetMargin(0, 0, CellMargins.Right, MargemDireita)
                        tbl.SetMargin(0, 0, CellMargins.Top, MargemCima)
                        tbl.SetMargin(0, 0, CellMargins.Bottom, MargemBaixo)
                        tbl.HorizontalCellMargin = MargemHorizontal
                        tbl.VerticalCellMargin = MargemVertical

                        ' A detached MText holding the title text is used only to measure its
                        ' height; it is never added to the drawing.
                        Dim MTextTitulo As New MText
                        MTextTitulo.Contents = tbl.Cells(0, 0).TextString

                        Dim RatioTit As String
                        Dim FatorReducaoTit As Double
                        ' RatioTit uses the same "0"-prefix parse as Ratio and defaults to 1.15
                        ' when it is empty or zero.
                        FatorReducaoTit = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", Component_Library.GetAppInstall & "IniApp.ini"))
                        If FatorReducaoTit = 0 Then
                            'Grava o valor default da configuração
                            FatorReducaoTit = 1.15
                            Galravan_SetCfg("Layout", "RatioTit", 1.15, Component_Library.GetAppInstall & "IniApp.ini")
                        End If


                        ' Title height is the measured MText height times RatioTit. A tenth of it
                        ' becomes the height of the body rows with text.
                        AlturaTexto = MTextTitulo.ActualHeight * FatorReducaoTit
                        AlturaTitulo = AlturaTexto / 10

                        tbl.Cells(0, 0).TextHeight = AlturaTexto
                        '#Fim Cabeçalho Texto

                        'Define Estilo                
                        Dim EstiloTextoSelec As String = EstiloTitulo
                        Dim TextStyleTable As TextStyleTable

                        TextStyleTable = tr.GetObject(currentDatabase.TextStyleTableId, OpenMode.ForWrite)

                        If EstiloTextoSelec = "" Then EstiloTextoSelec = "Standard"
                        ' When ConsiderarEstilo is T and the drawing lacks EstiloTitulo, the title
                        ' falls back to EstiloPadrao and a message is written to the command line.
                        If ConsiderarEstilo.Trim = "T" Then
                            If TextStyleTable.Has(EstiloTextoSelec) = False Then
                                oEd.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao & vbCrLf)
                                tbl.Cells(0, 0).Contents(0).TextStyleId = TextStyleTable.Item(EstiloPadrao)
                            Else
                                tbl.Cells(0, 0).Contents(0).TextStyleId = TextStyleTable.Item(EstiloTextoSelec)
                            End If

                        End If


                        ' This runs whether or not ConsiderarEstilo is T and replaces the style
                        ' set above. The title therefore ends with EstiloTitulo when the drawing
                        ' defines it, and with Standard otherwise.
                        If TextStyleTable.Has(EstiloTextoSelec) = False Then
                            EstiloTextoSelec = "Standard"
                        End If

                        tbl.Cells(0, 0).Contents(0).TextStyleId = TextStyleTable.Item(EstiloTextoSelec)
                        tbl.Cells(0, 0).Alignment = CellAlignment.MiddleCenter

                    End If

                    '#End Title


                    '##############################################################


                    ' set the postion
                    Dim pr As PromptPointResult = oEd.GetPoint("Selecione o ponto de inserção da tabela : ")
                    ' On cancel the table was never added to the database, so it is disposed here.
                    ' Leaving through Exit Sub disposes the uncommitted transaction and releases
                    ' the document lock, so no drawing change is kept, although settings already
                    ' written to IniApp.ini stay.
                    If pr.Status = PromptStatus.OK Then
                        tbl.Position = pr.Value
                    Else
                        oEd.WriteMessage("Comando cancelado pelo usuário...")
                        tbl.Dispose()
                        Exit Sub
                    End If

                    '#Config Tabela

                    '#Formatar altura - Text
                    Dim ValOneText As Double

                    Dim MtexText As New MText
                    Dim TextoCarac As New MText

                    Dim RatioText As String
                    Dim FatorReducaoText As Double
                    ' The header band in row 1 uses the RatioTit key and its 1.15 default, the
                    ' same as the title, rather than Ratio.
                    FatorReducaoText = Double.Parse("0" & Galravan_GetCfg("Layout", "RatioTit", Component_Library.GetAppInstall & "IniApp.ini"))
                    If FatorReducaoText = 0 Then
                        'Grava o valor default da configuração
                        FatorReducaoText = 1.15
                        Galravan_SetCfg("Layout", "RatioTit", 1.15, Component_Library.GetAppInstall & "IniApp.ini")
                    End If



                    '#Seta Estilo
                    Dim EstiloTextoSelecSubT As String = EstiloSubTitulo
                    Dim TextStyleTableSubT As TextStyleTable

                    TextStyleTableSubT = tr.GetObject(currentDatabase.TextStyleTableId, OpenMode.ForWrite)

                    Dim alturaEstiloSubT As Double = 1
                    ' An empty subtitle style falls back to EstiloPadrao, whereas the title and
                    ' body fall back to Standard.
                    If EstiloTextoSelecSubT = "" Then EstiloTextoSelecSubT = EstiloPadrao  'Estilo Padrão Pegando do arquivo de configuração

                    '#Fim Seta Estilo



                    For intLin As Integer = StyleColuna To RowTable - 1
                        ' Visits every cell from row StyleColuna to RowTable-1 and column 0 to
                        ' ColTable. Each cell starts with text height 1 and the configured margins
                        ' before the row-specific sizing below.
                        For intCol = 0 To ColTable
                            tbl.Cells(intLin, intCol).TextHeight = 1


                            tbl.SetMargin(intLin, intCol, CellMargins.Left, MargemEsquerda)
                            tbl.SetMargin(intLin, intCol, CellMargins.Right, MargemDireita)
                            tbl.SetMargin(intLin, intCol, CellMargins.Top, MargemCima)
                            tbl.SetMargin(intLin, intCol, CellMargins.Bottom, MargemBaixo)

                            '#Seta Estilo

                            If ConsiderarEstilo.Trim = "T" Then
                                If TextStyleTableSubT.Has(EstiloTextoSelecSubT) = False Then
                                    oEd.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao & vbCrLf)
                                    tbl.Cells(intLin, intCol).Contents(0).TextStyleId = TextStyleTableSubT.Item(EstiloPadrao)
                                Else
                                    tbl.Cells(intLin, intCol).Contents(0).TextStyleId = TextStyleTableSubT.Item(EstiloTextoSelecSubT)
                                End If
                            End If

                            '#Fim Seta Estilo


                            If intLin = 1 Then
                                ' Row 1 is the header band. Its height is measured from the text
                                ' the cell holds before this branch writes the field, and is then
                                ' scaled by RatioTit.
                                MtexText.Contents = tbl.Cells(intLin, intCol).TextString
                                ValOneText = MtexText.ActualHeight * FatorReducaoText
                                tbl.Cells(intLin, intCol).TextHeight = ValOneText


                                'Rotação
                                Dim TestoRota As String = ArrayInfoTexto(intLin).ToString.Split("|")(intCol).ToString
                                If HabilitarRotacao = "T" Then
                                    If TestoRota.ToString.Trim <> "" Then
                                        ' Only ¹ triggers rotation; (90/180)·π is π/2 radians.
                                        If TestoRota.ToString.Substring(0, 1) = "¹" Then
                                            tbl.Cells(intLin, intCol).Contents(0).Rotation = (90 / 180) * Math.PI
                                        End If

                                    End If
                                End If
                                'Fim Rotação


                                tbl.Cells(intLin, intCol).TextString = TestoRota.Replace("¹", "").Replace("²", "").Replace("³", "").Trim
                            Else


                                '#Seta Estilo Text
                                Dim EstiloTextoSelecText As String = EstiloCorpo
                                Dim TextStyleTableText As TextStyleTable

                                TextStyleTableText = tr.GetObject(currentDatabase.TextStyleTableId, OpenMode.ForRead)

                                ' Body height is measured from the text the cell holds before this
                                ' branch writes it, and is scaled by Ratio (FatorReducao).
                                TextoCarac.Contents = tbl.Cells(intLin, intCol).TextString
                                ValOneText = TextoCarac.ActualHeight * FatorReducao
                                tbl.Cells(intLin, intCol).TextHeight = ValOneText

                                If EstiloTextoSelecText = "" Then EstiloTextoSelecText = "Standard"

                                ' If the drawing does not define EstiloCorpo, the cell keeps the
                                ' style it already has.
                                If TextStyleTableText.Has(EstiloTextoSelecText) Then
                                    Dim newTextStyleId As ObjectId = TextStyleTableText.Item(EstiloTextoSelecText)
                                    tbl.Cells(intLin, intCol).Contents(0).TextStyleId = newTextStyleId
                                Else
                                    EstiloTextoSelecText = "Standard"
                                End If

                                ' Entries with fewer fields than entry 1 yield an empty string for
                                ' the missing columns, which leaves those cells without text.
                                If ArrayInfoTexto(intLin).ToString.Split("|").Count - 1 >= intCol Then
                                    ValtxtColuna = ArrayInfoTexto(intLin).ToString.Split("|")(intCol).ToString
                                Else
                                    ValtxtColuna = ""
                                End If
                                ' Only non-empty fields are written. A one-character field keeps
                                ' its row height and is centred, while a longer field also sets
                                ' the row height.
                                If Mid(ValtxtColuna, 1, 1).ToString <> "" Then
                                    If ArrayInfoTexto(intLin).ToString.Split("|")(intCol).Count > 1 Then
                                        If AlturaTitulo = Nothing Then
                                            AlturaTitulo = 0.16
                                        End If

                                        ' Each body row with text gets AlturaTitulo as its height.
                                        ' An AlturaTitulo of 0 falls back to 0.16, and without a
                                        ' title it keeps its initial 0.16.
                                        tbl.Rows(intLin).Height = AlturaTitulo
                                        Dim ComponenteSpec = ArrayInfoTexto(intLin).ToString.Split("|")(intCol).ToString.Substring(0, 1)
                                        ' The first character picks the alignment: ¹ is left with
                                        ' My.Settings.SpaceBefore prefixed, ² is centre, ³ is
                                        ' right, and anything else is centre. For "³12,50" the
                                        ' cell is right-aligned and shows "12,50".
                                        Select Case ComponenteSpec
                                            Case "¹"
                                                tbl.Cells(intLin, intCol).Alignment = CellAlignment.MiddleLeft
                                                ' The prefix is added before the markers are
                                                ' stripped, so "¹Pump" becomes SpaceBefore followed
                                                ' by "Pump".
                                                ValtxtColuna = My.Settings.SpaceBefore & ValtxtColuna

                                            Case "²"
                                                tbl.Cells(intLin, intCol).Alignment = CellAlignment.MiddleCenter
                                            Case "³"
                                                tbl.Cells(intLin, intCol).Alignment = CellAlignment.MiddleRight
                                            Case Else
                                                tbl.Cells(intLin, intCol).Alignment = CellAlignment.MiddleCenter
                                        End Select

                                    Else
                                        tbl.Cells(intLin, intCol).Alignment = CellAlignment.MiddleCenter
                                    End If


                                    ValtxtColuna = ValtxtColuna.ToString.Replace("¹", "").Replace("²", "").Replace("³", "")
                                    tbl.Cells(intLin, intCol).TextString = ValtxtColuna

                                End If

                            End If

                        Next
                    Next

                    ' merge cells
                    If ArrayLayoutTabela(4).ToString <> "N" Then
                        ' Merges row 0 across columns 0 to ColTable so the title spans the full
                        ' table width.
                        Dim range1 As CellRange = CellRange.Create(tbl, 0, 0, 0, ColTable)
                        tbl.MergeCells(range1)
                    End If
                    tbl.Cells(RowTable, 0).TextHeight = 0.5
                    ' Removes the row at index RowTable, one past the last row the loops filled.
                    tbl.DeleteRows(RowTable, 1)

                    ' #########################################################

                    Dim AlturaMtext = New MText
                    Dim Tamanho As Double = 0

                    ' These colors are ACI indexes. Both fonts default to 7, the title background
                    ' to 161 and the band background to 142. A background set to none, in any
                    ' case, leaves that cell's background unchanged.
                    Dim CorFonteInfoCabecalho As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Titulo", Component_Library.GetAppInstall & "IniApp.ini")
                    Dim BackGroundColorInfoCabecalho As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Titulo", Component_Library.GetAppInstall & "IniApp.ini")
                    Dim LarguraColunaInfoCabecalho As String = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio4", Component_Library.GetAppInstall & "IniApp.ini")
                    Dim CorFonteFaixaInfoCabecalho As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio4_Cabecalho", Component_Library.GetAppInstall & "IniApp.ini")
                    Dim CorFundoFaixaInfoCabecalho As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio4_Cabecalho", Component_Library.GetAppInstall & "IniApp.ini")

                    If CorFonteInfoCabecalho = "" Then CorFonteInfoCabecalho = "7"
                    If BackGroundColorInfoCabecalho = "" Then BackGroundColorInfoCabecalho = "161"

                    If CorFonteFaixaInfoCabecalho = "" Then CorFonteFaixaInfoCabecalho = "7"
                    If CorFundoFaixaInfoCabecalho = "" Then CorFundoFaixaInfoCabecalho = "142"

                    If LarguraColunaInfoCabecalho = "" Then LarguraColunaInfoCabecalho = "60"

                    ' Cell (0, 0) gets these colors even without a title, in which case row 0 is a
                    ' body row.
                    tbl.Cells(0, 0).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CorFonteInfoCabecalho)
                    If BackGroundColorInfoCabecalho.ToLower() <> "none".ToLower Then
                        tbl.Cells(0, 0).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, BackGroundColorInfoCabecalho)
                    End If

                    Dim Init As Integer = 1

                    For intColun = 0 To ColTable
                        Tamanho = 0
                        AlturaTexto = 0
                        Init = 1
                        ' When the row-1 cell is rotated, the column scan starts at row 2 instead
                        ' of row 1.
                        If tbl.Cells(1, intColun).Contents.Count >= 1 Then


                            If tbl.Cells(1, intColun).Contents(0).Rotation <> 0 Then
                                Init = 2

                            End If
                        End If

                        For intLin = Init To RowTable - 1
                            AlturaMtext.Contents = tbl.Cells(intLin, intColun).TextString
                            AlturaTexto = AlturaMtext.ActualHeight * FatorReducao
                            If intLin = 1 Then
                                tbl.Cells(1, intColun).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 1)
                            End If

                            If Tamanho < tbl.Cells(intLin, intColun).TextString.Length Then
                                Tamanho = tbl.Cells(intLin, intColun).TextString.Length
                            End If

                        Next

                        If HabilitarRotacao = "T" Then
                            AlturaMtext.Rotation = 90
                        End If

                        ' This runs after the scan, so the band font color replaces the ACI 1 set
                        ' inside the scan for row 1.
                        tbl.Cells(1, intColun).ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CorFonteFaixaInfoCabecalho)


                        If CorFundoFaixaInfoCabecalho.ToLower() <> "none".ToLower Then
                            tbl.Cells(1, intColun).BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, CorFundoFaixaInfoCabecalho)
                        End If
                        tbl.Cells(1, intColun).Alignment = CellAlignment.MiddleCenter

                    Next

                    '################### Propriedade Impressão #######################

                    Dim PrintRelatorio As String = Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall() & "IniApp.ini")

                    ' The table goes on the PrintRelatorio layer only if LayersToList returns a
                    ' name matching it without regard to case. Otherwise the table's layer is left
                    ' as it is.
                    Dim opts = LayersToList(tr)
                    For Each val As String In opts
                        If val.ToString.ToLower = PrintRelatorio.ToLower And PrintRelatorio <> "" Then
                            tbl.Layer = PrintRelatorio
                            Exit For
                        End If
                    Next

                    ' GenerateLayout runs before the table joins model space. The commit then
                    ' saves the table and all its cell settings together.
                    tbl.GenerateLayout()
                    btr.AppendEntity(tbl)
                    tr.AddNewlyCreatedDBObject(tbl, True)

                    tr.Commit()

                    '#End Add Table

                    System.Windows.Forms.Application.DoEvents()
                    Dim ScaleX As Double = 1
                    Dim ScaleY As Double = 1
                    Dim CalcScale As Double = 1
                    ' The handle is read after the commit and passed to a LISP expression, which
                    ' locates the table through handent.
                    Dim HandleTable = tbl.Handle.ToString
                    ' USERR2 and USERR3 are user real system variables, and each defaults to 1
                    ' here if it is not numeric. Their product is the scale factor, and a product
                    ' of 0 becomes 0.05; for USERR2 = 2 and USERR3 = 0.25 the factor is 0.5.
                    If IsNumeric(Core.Application.GetSystemVariable("USERR2")) Then
                        ScaleX = Core.Application.GetSystemVariable("USERR2")
                    End If
                    If IsNumeric(Core.Application.GetSystemVariable("USERR3")) Then
                        ScaleY = Core.Application.GetSystemVariable("USERR3")
                    End If
                    CalcScale = ScaleX * ScaleY
                    If CalcScale = 0 Then CalcScale = 0.05
                    ' The base point of the scale is DXF group 10 of the table, its insertion
                    ' point. Commas become dots, so a culture with comma decimals still sends
                    ' "0.05" rather than "0,05" to the command line.
                    Dim cmd = "(command ""scale"" (handent """ & HandleTable & """) """" (cdr(assoc 10(entget(handent """ & HandleTable & """)))) " & CalcScale.ToString.Replace(",", ".") & ")"
                    ' SendStringToExecute queues the command to run after this method returns, so
                    ' the scaling happens outside this transaction and lock.
                    acDoc.SendStringToExecute(cmd & vbCr, True, False, False)

                End Using

            End Using
        Catch ex As Runtime.Exception
            ' Only Runtime.Exception is caught here; its message is shown in a message box and the
            ' method ends.
            MsgBox("Restrição ao imprimir as informações relacionadas aos dados - " & ex.Message, vbInformation, "Restrição de impressão")
        End Try
    End Sub

End Class
