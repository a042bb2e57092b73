' Builds a one-column AutoCAD table in model space from a list of text lines, styles it with
' settings read from IniApp.ini, and places it at a point the user picks. The part of the first
' ArrayInfoTexto entry before any "|" becomes the title cell in row 0. Every later entry is
' appended as a line of the body cell in row 1. Settings missing from the INI file fall back to
' built-in defaults, and a few of those defaults are written back to the file. After the
' transaction commits, a LISP SCALE command and a REGEN are queued, so the table is scaled about
' its insertion point by USERR2 times USERR3.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Data.SqlClient

Partial Public Class LibraryTable

#Region "Propriedades e Atributos"

#End Region


    ''' <summary>
    ''' Inserir tabela de mediçao em layout
    ''' </summary>
    ''' <param name="ArrayLayoutTabela"></param>
    ''' <param name="ArrayInfoTexto"></param>
    ''' <remarks></remarks>
    Public Sub FormatarTabela_Layout1(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)

        ' Declara um objeto de direto para banco de dados.
        Dim oDb As Autodesk.AutoCAD.DatabaseServices.Database
        ' Pega a referencia do banco de dados ativo.
        oDb = HostApplicationServices.WorkingDatabase

        Dim NumColunas As Byte
        ' Linha and Coluna are still 0 when they are passed as insertion indices below, so the new
        ' rows and the new column go at the start of the table.
        Dim Linha As Double = 0
        Dim Coluna As Double = 0

        ''Criar parâmetro de Borda de paramentro
        Dim EspessuraBorda As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio1", GetAppInstall() & "IniApp.ini")
        Dim CorTextoTitulo As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")
        Dim CorBackTitulo As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")
        Dim LarguraColuna As String = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio1", GetAppInstall() & "IniApp.ini") 'anteriormente 60

        Dim CorBackCorpo As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")

        'Cria o novo parâmetro para criar novos estilos de texto para a impressão do relatório 1
        Dim EstiloPrintRelatorio1_Titulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Titulo", GetAppInstall() & "IniApp.ini")
        Dim EstiloPrintRelatorio1_Corpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        ' These flags record whether the configured title and body style names appear in the list
        ' returned by ReturnArrayStyle.
        Dim lEstiloPrintRelatorio1_Titulo As Boolean = False
        Dim lEstiloPrintRelatorio1_Corpo As Boolean = False

        ' These six values are read from the Estilo_PrintRelatorio1_Corpo key, and any value that
        ' is not numeric is replaced by a default inside the Try block.
        Dim AlturaTextoPrintRelatorio1_Titulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        Dim AlturaTextoPrintRelatorio1_Corpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        Dim AlturaTextoPrintRelatorio2 As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        Dim LinhaNegativoPrintRelatorio2 As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        Dim ColunaNegativoPrintRelatorio2 As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        Dim TextoEntreLinhas As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", GetAppInstall() & "IniApp.ini")
        Dim ConsiderarEstilo As String = Galravan_GetCfg("Layout", "ConsiderarEstilo", GetAppInstall() & "IniApp.ini")

        ' A blank ConsiderarEstilo is saved as "F", so later runs skip the style assignments
        ' guarded by the "T" test until the INI file is edited.
        If ConsiderarEstilo.ToString.Trim = "" Then
            ConsiderarEstilo = "F"
            Galravan_SetCfg("Layout", "ConsiderarEstilo", "F", GetAppInstall() & "IniApp.ini")
        End If

        ' EstiloPadrao is the fallback text style used when ConsiderarEstilo is "T" and the
        ' configured style is not in the drawing; a blank value is stored back as Standard.
        Dim EstiloPadrao As String = Galravan_GetCfg("Layout", "EstiloPadrao", GetAppInstall() & "IniApp.ini")
        If EstiloPadrao = "" Then
            EstiloPadrao = "Standard"
            Galravan_SetCfg("Layout", "EstiloPadrao", EstiloPadrao, GetAppInstall() & "IniApp.ini")
        End If


        Try

            ' The defaults are assigned to String variables, so they become strings here and are
            ' converted back to numbers implicitly where they are later assigned to cell heights.
            If Not IsNumeric(AlturaTextoPrintRelatorio1_Titulo) Then
                AlturaTextoPrintRelatorio1_Titulo = 1
            End If

            If Not IsNumeric(AlturaTextoPrintRelatorio1_Corpo) Then
                AlturaTextoPrintRelatorio1_Corpo = 0.5
            End If

            If Not IsNumeric(AlturaTextoPrintRelatorio2) Then
                AlturaTextoPrintRelatorio2 = 1
            End If

            If Not IsNumeric(LinhaNegativoPrintRelatorio2) Then
                LinhaNegativoPrintRelatorio2 = 1
            End If

            If Not IsNumeric(ColunaNegativoPrintRelatorio2) Then
                ColunaNegativoPrintRelatorio2 = 1
            End If

            If Not IsNumeric(TextoEntreLinhas) Then
                TextoEntreLinhas = 1
            End If

            ' EspessuraBorda is used further down as the ACI color index of the table borders, so
            ' the default 7 selects color index 7.
            If Not IsNumeric(EspessuraBorda) Then
                EspessuraBorda = 7
            End If

            'Verifica se os estilos existem
            Dim Estilos As New ArrayList()

            ' Dwg serves both the Editor prompts and the command strings queued at the end of the
            ' method.
            Dim Dwg As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim ed As Editor = Dwg.Editor

            ' The configured title and body style names are compared with this list without regard
            ' to case; a name that is not found is cleared to "" and later treated as Standard.
            Estilos = ReturnArrayStyle()

            For Each Str As String In Estilos
                If Str.ToString.ToLower = EstiloPrintRelatorio1_Titulo.ToLower Then
                    lEstiloPrintRelatorio1_Titulo = True
                End If
                If Str.ToString.ToLower = EstiloPrintRelatorio1_Corpo.ToLower Then
                    lEstiloPrintRelatorio1_Corpo = True
                End If
            Next

            If lEstiloPrintRelatorio1_Titulo = False Then
                EstiloPrintRelatorio1_Titulo = ""
            End If

            If lEstiloPrintRelatorio1_Corpo = False Then
                EstiloPrintRelatorio1_Corpo = ""
            End If

            ' Everything up to the Commit runs inside this transaction. Leaving early, through a
            ' cancelled point prompt or an AutoCAD exception, disposes the transaction without
            ' committing, so nothing is added to the drawing.
            Dim acTrans As Transaction = oDb.TransactionManager.StartTransaction()
            Using acTrans

                Dim acBlkTbl As BlockTable = acTrans.GetObject _
                            (oDb.BlockTableId, OpenMode.ForRead)
                ' Model space is opened for write because the finished table is appended to it, so
                ' the table always goes to model space.
                Dim acBlkTblRec As BlockTableRecord = acTrans.GetObject _
                    (acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                Dim MTextTable As New Autodesk.AutoCAD.DatabaseServices.Table()

                MTextTable.TableStyle = oDb.Tablestyle

                '=================================
                'Variáveis de controle do usuario
                '=================================
                Dim LinhasRepetir As Integer = 2
                Dim ColunasRepetir As Byte = 1
                Dim NumberInsertLines As Integer = 1
                ' Only items 2, 3, 5 and 6 of ArrayLayoutTabela are read, so the list must hold at
                ' least seven entries convertible to these types. Otherwise an exception that is
                ' not an AutoCAD exception escapes the method.
                Dim TextHeight As Double = ArrayLayoutTabela.Item(2)
                Dim ColumnWidth As Double = ArrayLayoutTabela.Item(3)
                Dim StyleName As String = ArrayLayoutTabela.Item(5)
                Dim ByteEspessuraBorda As Byte = ArrayLayoutTabela.Item(6)

                ' Two rows of height TextHeight and one column of width ColumnWidth are inserted
                ' at index 0; later code addresses rows 0, 1 and 2 of column 0.
                MTextTable.InsertRows(Linha, TextHeight, LinhasRepetir)
                MTextTable.InsertColumns(Coluna, ColumnWidth, NumberInsertLines)

                'Pega o tamanho das linhas
                MTextTable.SetRowHeight(TextHeight)

                'Pega o peso da borda da tabela
                If EspessuraBorda = "" Then
                    EspessuraBorda = "7"
                End If
                Dim cb As CellBorder

                'Pega a cor da borda da tabela
                Dim CorBorda As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, EspessuraBorda)

                ' The same color is applied to the left, right, top and bottom borders through the
                ' table's Cells range.
                cb = MTextTable.Cells.Borders.Left
                cb.Color = CorBorda
                cb = MTextTable.Cells.Borders.Right
                cb.Color = CorBorda
                cb = MTextTable.Cells.Borders.Top
                cb.Color = CorBorda
                cb = MTextTable.Cells.Borders.Bottom
                cb.Color = CorBorda

                'Margem celular
                Dim Margin
                ' The MargemDireita setting is applied to all four margins of cell (0,0) only; a
                ' blank or non-numeric value leaves the margins from the table style in place.
                Margin = Galravan_GetCfg("Layout", "MargemDireita", GetAppInstall() & "IniApp.ini").ToString()
                If IsNumeric(Margin) Then
                    MTextTable.SetMargin(0, 0, CellMargins.Right, Margin)
                    MTextTable.SetMargin(0, 0, CellMargins.Left, Margin)
                    MTextTable.SetMargin(0, 0, CellMargins.Top, Margin)
                    MTextTable.SetMargin(0, 0, CellMargins.Bottom, Margin)
                End If

                '===================================================================
                ' Inserindo o Título
                Linha += 1

                Dim TitleText As New Autodesk.AutoCAD.DatabaseServices.MText
                Dim TextHeightTitleText As Double = 0

                TitleText.Contents = MTextTable.Cells(0, 0).TextString
                ' The "0" prefix makes a blank Ratio parse as 0, which triggers the 1.25 default;
                ' a stored "2" becomes "02" and still parses as 2. The read uses the path in
                ' Diretorio, while the default is written to IniApp.ini.
                Dim RatioF2 As Double = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio))
                If RatioF2 = 0 Then
                    RatioF2 = 1.25
                    Galravan_SetCfg("Layout", "Ratio", 1.25, GetAppInstall() & "IniApp.ini")
                End If
                TextHeightTitleText = TitleText.ActualHeight * RatioF2
                ' The title height comes from the INI-derived value, not from TextHeight, which
                ' only sized the inserted rows.
                MTextTable.Cells.Item(0, 0).TextHeight = AlturaTextoPrintRelatorio1_Titulo

                '================================================
                ' Coloquei uma condição para verificar se existe o
                ' estilo, senão existir ele não muda o estilo.
                Dim EstiloTitulo As String = EstiloPrintRelatorio1_Titulo
                Dim TextStyleTable2 As Autodesk.AutoCAD.DatabaseServices.TextStyleTable
                Dim TextStyleId2 As Autodesk.AutoCAD.DatabaseServices.ObjectId

                TextStyleTable2 = acTrans.GetObject(oDb.TextStyleTableId, OpenMode.ForRead)

                If EstiloTitulo = "" Then
                    EstiloTitulo = "Standard"
                End If

                'Verifica se o estilo dos layouts serão considerados pela customização
                If ConsiderarEstilo.Trim = "T" Then

                    ' With ConsiderarEstilo "T", the first content of the title cell gets the
                    ' configured style if the drawing has it, and EstiloPadrao otherwise. With any
                    ' other value, the cell keeps whatever the table style gives it.
                    If Not TextStyleTable2.Has(EstiloTitulo) Then
                        ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao + vbNewLine)
                        MTextTable.Cells.Item(0, 0).Contents.Item(0).TextStyleId = TextStyleTable2(EstiloPadrao)
                    Else
                        TextStyleId2 = TextStyleTable2(EstiloTitulo)
                        MTextTable.Cells.Item(0, 0).Contents.Item(0).TextStyleId = TextStyleId2
                    End If
                End If

                ' This second check only guarantees that EstiloTitulo names an entry of the style
                ' table before its id is looked up.
                If Not TextStyleTable2.Has(EstiloTitulo) Then
                    EstiloTitulo = "Standard"
                End If

                TextStyleId2 = TextStyleTable2(EstiloTitulo)

                ' Only the text before the first "|" of the first entry is shown, so
                ' "Medição|extra" puts "Medição" in the title.
                MTextTable.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString

                '====================================================
                ' Verificar o alinhamento que o usuário deseja para
                ' esse cabeçalho
                MTextTable.Cells.Item(0, 0).Alignment = CellAlignment.MiddleCenter
                ' Removing column 1 leaves column 0 as the only column that the cell accesses
                ' below use.
                MTextTable.DeleteColumns(1, 1)
                MTextTable.Cells.Item(2, 0).TextHeight = AlturaTextoPrintRelatorio1_Corpo

                Dim cont As Int16 = 0

                ' Pergunta para usuario qual o ponto que ele deseja inserir a
                ' tabela, menos o cabeçalho.
                Dim prPoint As PromptPointResult
                Dim centerPoint As Point3d
                ' When the status is not OK, both objects that were never added are disposed and
                ' the method leaves before anything is committed.
                prPoint = ed.GetPoint("\nSelecione o ponto de inserção da tabela : ")

                'se a opção escolhida foi um ponto, faz a ação
                If prPoint.Status = Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then
                    centerPoint = prPoint.Value
                    'já a opção avesso, exibe o texto falado e finaliza a rotina
                Else
                    ed.WriteMessage("Comando cancelado pelo usuário...")
                    TitleText.Dispose()
                    MTextTable.Dispose()
                    Exit Sub
                End If

                ' The picked point becomes the table position, which is also the base point the
                ' queued SCALE command reads back later.
                MTextTable.Position = centerPoint

                MTextTable.Cells.Item(1, 0).TextHeight = AlturaTextoPrintRelatorio1_Corpo

                'Justificação da linha
                MTextTable.Cells.Item(1, 0).Alignment = CellAlignment.TopLeft

                EstiloTitulo = EstiloPrintRelatorio1_Corpo

                If EstiloTitulo = "" Then
                    EstiloTitulo = "Standard"
                End If

                If ConsiderarEstilo.Trim = "T" Then

                    If Not TextStyleTable2.Has(EstiloTitulo) Then
                        ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & EstiloPadrao + vbNewLine)
                        MTextTable.Cells.Item(1, 0).Contents.Item(0).TextStyleId = TextStyleTable2(EstiloPadrao)
                    Else
                        TextStyleId2 = TextStyleTable2(EstiloTitulo)
                        MTextTable.Cells.Item(1, 0).Contents.Item(0).TextStyleId = TextStyleId2
                    End If

                End If

                ' The first entry is skipped because it already supplied the title. Each later
                ' entry is appended followed by a line break, so {"T|x", "A", "B"} produces body
                ' text that ends with "A", a line break, "B" and a line break.
                For Each Item In ArrayInfoTexto
                    If cont <> 0 Then
                        'Está dando erro por falta de linha
                        MTextTable.Cells.Item(1, 0).TextString += Item & vbNewLine
                    End If
                    cont += 1
                Next


                Dim TextoTabela As New Autodesk.AutoCAD.DatabaseServices.MText
                Dim TextHeightFeature As Double = 0

                ' Both the title cell and the body cell take their text color from CorTextoTitulo.
                If CorTextoTitulo = "" Then
                    CorTextoTitulo = "7"
                End If

                If CorBackTitulo = "" Then
                    CorBackTitulo = "161"
                End If

                ' A blank width falls back to 60, and this width replaces the ColumnWidth taken
                ' from ArrayLayoutTabela.
                If LarguraColuna = "" Then
                    LarguraColuna = "60"
                End If


                'Insere a cor do texto titulo
                MTextTable.Cells.Item(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CorTextoTitulo)

                'Insere a cor do texto do estado ativo
                MTextTable.Cells.Item(1, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CorTextoTitulo)

                'Insere a cor do fundo titulo
                If CorBackTitulo.ToLower <> "none".ToLower Then
                    ' A background setting of "none", in any letter case, leaves the title cell
                    ' without a background color of its own.
                    MTextTable.Cells.Item(0, 0).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CorBackTitulo)
                End If

                'Teste largura Coluna
                MTextTable.Columns.Item(0).Width = LarguraColuna

                'Obtém as variaveis para o layout da tabela 
                Dim NamePrintRelatorio1Layout As String = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "IniApp.ini")
                Dim ColorPrintRelatorio1Layout = Galravan_GetCfg("Layout", "PrintRelatorioColor", GetAppInstall() & "IniApp.ini")

                ' The layer name and color come from the PrintRelatorio settings, and this call
                ' runs before the table is appended.
                CreateAndAssignALayer(NamePrintRelatorio1Layout, ColorPrintRelatorio1Layout)

                System.Windows.Forms.Application.DoEvents()

                ' GenerateLayout computes the table geometry before the table joins model space.
                ' AddNewlyCreatedDBObject has to follow AppendEntity so the transaction tracks the
                ' new object, and Commit makes the table permanent.
                MTextTable.GenerateLayout()
                acBlkTblRec.AppendEntity(MTextTable)
                acTrans.AddNewlyCreatedDBObject(MTextTable, True)
                acTrans.Commit()

                System.Windows.Forms.Application.DoEvents()

                ' These factors stay at 1 when USERR2 or USERR3 is not numeric.
                Dim ScaleOnTextValueUserR2 As Double = 1 * 1

                Dim ScaleOnTextValueUserR3 As Double = 1

                Dim ScaleOnTextValue As Double = 1

                ' The handle is read after the commit so that the queued LISP command can find the
                ' table by it.
                Dim TableHandle As String = MTextTable.Handle.ToString()

                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                    ScaleOnTextValueUserR2 = CDbl(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2"))
                End If

                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                    ScaleOnTextValueUserR3 = CDbl(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3"))
                End If

                ' The two user variables are multiplied; for example, 2 and 0.5 give a factor of
                ' 1. A zero in either variable gives 0, which SCALE cannot use, so 0.05 replaces
                ' it.
                ScaleOnTextValue = ScaleOnTextValueUserR2 * ScaleOnTextValueUserR3

                If ScaleOnTextValue = 0 Then
                    ScaleOnTextValue = 0.05
                End If

                ' The LISP expression runs SCALE on the entity found by its handle and ends the
                ' selection with an empty string. It uses DXF group 10 of the entity, its
                ' insertion point, as the base point. Commas become dots because ToString follows
                ' the current culture while LISP needs a dot, so 0,05 is sent as 0.05.
                Dim SScaleCmd As String = "(command ""scale"" (handent """ & TableHandle & """) """" (cdr(assoc 10(entget(handent """ & TableHandle & """)))) " & ScaleOnTextValue.ToString.Replace(",", ".") & ")"
                ' SendStringToExecute only queues the command, so scaling happens after this
                ' method returns; the REGEN below is queued behind it without echo.
                Dwg.SendStringToExecute(SScaleCmd & vbCr, True, False, True)

                SScaleCmd = "Regen" + vbCr
                Dwg.SendStringToExecute(SScaleCmd & vbCr, True, False, False)

            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and shown in a message box; exceptions of
            ' other types propagate to the caller.
            MsgBox("Restrição de impressão de tabela - " & ex.Message & ". Caso persista a mensagem entre em contato com nosso suporte técnico.", MsgBoxStyle.Information, "Restrição de impressão")
            Exit Sub
        End Try
    End Sub

End Class
