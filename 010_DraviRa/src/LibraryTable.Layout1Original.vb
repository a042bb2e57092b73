' Builds a boxed AutoCAD table in model space with a title cell and a multi-line body cell, then
' scales it about its insertion point. Colours, border, column width, text heights and text styles
' come from the "Layout" section of IniApp.ini through Galravan_GetCfg; when some keys are empty,
' a default is passed back through Galravan_SetCfg. Configured style names are checked against
' ReturnArrayStyle before any style is applied. The table is built inside one transaction, and the
' user picks the insertion point before it is appended. After the commit, its handle feeds a LISP
' scale command that is queued on the active document.
Imports System.Data.SqlClient
Imports System.Drawing

Partial Public Class LibraryTable

    ''' <summary>
    ''' ArrayLayoutTabela must hold convertible values at indexes 2 (row height), 3 (width of the
    ''' inserted column), 5 and 6. ArrayInfoTexto is indexed and enumerated late-bound: element 0
    ''' carries the title before any "|", and every later element becomes one body line.
    ''' </summary>
    Public Sub FormatarTabela_Layout1_Original(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)

        ' The table is created in the working database, while the prompt and the final command go
        ' through the active document's editor.
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
        ' Both are Double but are used as zero-based table indexes, so they start at 0.
        Dim linhas, colunas As Double
        Dim qtdColunas, rowiCount, columnCount As Byte
        linhas = 0
        colunas = 0


        Dim _foreColor_PrintRelatorio1_Titulo As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio1_Titulo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _backGroundColor_PrintRelatorio1_Titulo As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Titulo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _largura_PrintRelatorio1 As String = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio1", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _bordaTabela_PrintRelatorio1 As String = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio1", Component_Library.GetAppInstall & "IniApp.ini")

        Dim _BackGroundColor_PrintRelatorio1_Corpo As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")

        Dim _Estilo_PrintRelatorio1_Titulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Titulo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _Estilo_PrintRelatorio1_Corpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim boTitulo As Boolean = False
        Dim boCorpo As Boolean = False


        Dim _txtHeightT As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _txtHeightC As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _estiloCorpo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _ratio As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _estiloTitulo As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _Fat_Aument As String = Galravan_GetCfg("Layout", "Estilo_PrintRelatorio1_Corpo", Component_Library.GetAppInstall & "IniApp.ini")
        Dim _estiloTexto As String = Galravan_GetCfg("Layout", "ConsiderarEstilo", Component_Library.GetAppInstall & "IniApp.ini")

        ' ConsiderarEstilo acts as a flag: only "T" makes the code assign text styles to the title
        ' and body cells, and an empty value is stored as "F".
        If _estiloTexto.ToString.Trim = "" Then
            _estiloTexto = "F"
            Galravan_SetCfg("Layout", "ConsiderarEstilo", "F", Component_Library.GetAppInstall & "IniApp.ini")
        End If
        ' EstiloPadrao names the fallback style that is applied when style assignment is on but
        ' the configured title or body style is missing from the drawing.
        Dim Estilo_PrintRelatorio1_Padrao As String = Galravan_GetCfg("Layout", "EstiloPadrao", Component_Library.GetAppInstall & "IniApp.ini")
        If Estilo_PrintRelatorio1_Padrao = "" Then
            Estilo_PrintRelatorio1_Padrao = "Standard"
            Galravan_SetCfg("Layout", "EstiloPadrao", Estilo_PrintRelatorio1_Padrao, Component_Library.GetAppInstall & "IniApp.ini")
        End If

        Try

            ' Non-numeric entries are replaced with numeric defaults so the later CDbl and CShort
            ' conversions succeed. Because IsNumeric("") is False, an empty border entry also
            ' becomes ACI 7 here.
            If IsNumeric(_txtHeightT) = False Then
                _txtHeightT = 1
            End If

            If IsNumeric(_txtHeightC) = False Then
                _txtHeightC = 0.5
            End If
            If IsNumeric(_estiloCorpo) = False Then
                _estiloCorpo = 1
            End If
            If IsNumeric(_ratio) = False Then
                _ratio = 1
            End If
            If IsNumeric(_estiloTitulo) = False Then
                _estiloTitulo = 1
            End If
            If IsNumeric(_Fat_Aument) = False Then
                _txtHeightT = 1
            End If
            If IsNumeric(_bordaTabela_PrintRelatorio1) = False Then
                _bordaTabela_PrintRelatorio1 = 7
            End If

            Dim mtxt As String
            Dim arrayEstiloTabela As ArrayList = New ArrayList
            Dim cadDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim Ed As Autodesk.AutoCAD.EditorInput.Editor = cadDoc.Editor


            arrayEstiloTabela = ReturnArrayStyle()

            ' The style check ignores case: a configured "arial" matches "Arial" in the list.
            For Each mtxt In arrayEstiloTabela


                If mtxt.ToString.ToLower = _Estilo_PrintRelatorio1_Titulo.ToLower Then
                    boTitulo = True

                End If
                If mtxt.ToString.ToLower = _Estilo_PrintRelatorio1_Corpo.ToLower Then
                    boCorpo = True
                End If

            Next

            ' A style name that is not in the list is blanked, and the later checks turn a blank
            ' into "Standard".
            If boTitulo = False Then
                _Estilo_PrintRelatorio1_Titulo = ""
            End If

            If boCorpo = False Then
                _Estilo_PrintRelatorio1_Corpo = ""
            End If

            ' Every exit from this block without reaching Commit, including the cancelled point
            ' prompt, disposes the transaction and writes nothing to the drawing.
            Using transaction As Autodesk.AutoCAD.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

                Dim blockTable As Autodesk.AutoCAD.DatabaseServices.BlockTable
                blockTable = transaction.GetObject(db.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)

                Dim blockTableRecord As Autodesk.AutoCAD.DatabaseServices.BlockTableRecord
                ' Model space is opened for write because the finished table is appended to it.
                blockTableRecord = transaction.GetObject(blockTable(Autodesk.AutoCAD.DatabaseServices.BlockTableRecord.ModelSpace), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)

                Dim table As Autodesk.AutoCAD.DatabaseServices.Table = New Autodesk.AutoCAD.DatabaseServices.Table
                table.TableStyle = db.Tablestyle

                '//************************************************************************
                '// Dados variaveis
                '//************************************************************************
                qtdColunas = 2
                rowiCount = 1
                columnCount = 1
                Dim rowHeight, textHeight As Double
                Dim Name_TableStyle As String
                Dim Alignment As Byte

                ' CDbl, CStr and CByte throw ordinary conversion exceptions on bad items. The
                ' Catch below handles only AutoCAD runtime exceptions, so those conversion errors
                ' reach the caller.
                rowHeight = CDbl(ArrayLayoutTabela.Item(2))
                textHeight = CDbl(ArrayLayoutTabela.Item(3))
                Name_TableStyle = CStr(ArrayLayoutTabela.Item(5))
                Alignment = CByte(ArrayLayoutTabela.Item(6))

                '//************************************************************************
                '// FIM dos Dados variaveis
                '//************************************************************************

                table.InsertRows(linhas, rowHeight, qtdColunas)
                ' The value read as textHeight is passed in the width position of InsertColumns.
                ' One column is inserted at index 0.
                table.InsertColumns(colunas, textHeight, columnCount)
                table.SetRowHeight(rowHeight)

                If _bordaTabela_PrintRelatorio1 = "" Then
                    _bordaTabela_PrintRelatorio1 = "7"
                End If

                ' The border setting is read as an AutoCAD Color Index, so "7" gives colour index
                ' 7.
                Dim _bordaLineWeight As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(_bordaTabela_PrintRelatorio1))

                ' One CellBorder variable is reused to give all four outer sides of the table's
                ' cell range the same colour.
                Dim borderBottom As Autodesk.AutoCAD.DatabaseServices.CellBorder = table.Cells.Borders.Left
                borderBottom.Color = _bordaLineWeight
                borderBottom = table.Cells.Borders.Right
                borderBottom.Color = _bordaLineWeight
                borderBottom = table.Cells.Borders.Top
                borderBottom.Color = _bordaLineWeight
                borderBottom = table.Cells.Borders.Bottom
                borderBottom.Color = _bordaLineWeight


                linhas = linhas + 1
                '// ****************** INSERE O TITULO
                Dim ActualHeight = New Autodesk.AutoCAD.DatabaseServices.MText()
                Dim rowIndice As Double = 0

                ' The title cell's current text is loaded into a scratch MText so its rendered
                ' height can be measured.
                ActualHeight.Contents = table.Cells(0, 0).TextString

                Dim CalcRow As Double
                ' Prefixing "0" lets an empty entry parse as 0, which triggers the 1.25 default.
                ' For example, "" becomes "0", which gives 0 and then 1.25, while "1.5" becomes
                ' "01.5", which gives 1.5.
                CalcRow = Double.Parse("0" & Galravan_GetCfg("Layout", "Ratio", Diretorio))

                If CalcRow = 0 Then
                    CalcRow = 1.25
                    Galravan_SetCfg("Layout", "Ratio", 1.25, Component_Library.GetAppInstall & "IniApp.ini")
                End If
                ' The measured MText height is multiplied by the ratio. With a height of 2 and the
                ' default ratio, rowIndice is 2 × 1.25 = 2.5.
                rowIndice = ActualHeight.ActualHeight * CalcRow

                ' The title takes its height from _txtHeightT, which defaults to 1.
                table.Cells(0, 0).TextHeight = CDbl(_txtHeightT)

                Dim _textStyle As String = _Estilo_PrintRelatorio1_Titulo
                Dim oTextStyleTable As Autodesk.AutoCAD.DatabaseServices.TextStyleTable = transaction.GetObject(db.TextStyleTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)

                If _textStyle = "" Then
                    _textStyle = "Standard"
                End If
                ' When assignment is on, a style missing from the drawing's text style table is
                ' replaced by EstiloPadrao, and the user gets a message. The title cell's first
                ' content item takes the style id.
                If _estiloTexto.Trim = "T" Then
                    If Not oTextStyleTable.Has(_textStyle) Then
                        Ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & Estilo_PrintRelatorio1_Padrao & vbNewLine)
                        table.Cells(0, 0).Contents.Item(0).TextStyleId = oTextStyleTable.Item(Estilo_PrintRelatorio1_Padrao)
                    Else
                        Dim oCellTextStyle As Autodesk.AutoCAD.DatabaseServices.ObjectId = oTextStyleTable.Item(_textStyle)
                        table.Cells(0, 0).Contents.Item(0).TextStyleId = oCellTextStyle

                    End If

                End If
                ' _textStyle is brought back to "Standard" whenever the name cannot be found in
                ' the style table, before the id is looked up.
                If Not oTextStyleTable.Has(_textStyle) Then
                    _textStyle = "Standard"
                End If

                Dim oCellTextStyle2 As Autodesk.AutoCAD.DatabaseServices.ObjectId = oTextStyleTable.Item(_textStyle)

                ' Only the part before the first "|" is shown. An element "Resumo|extra" puts
                ' "Resumo" in the title.
                table.Cells(0, 0).TextString = ArrayInfoTexto(0).ToString.Split("|")(0).ToString()
                table.Cells(0, 0).Alignment = Autodesk.AutoCAD.DatabaseServices.CellAlignment.MiddleCenter

                ' Removing the column at index 1 leaves column 0 as the table's only column, and
                ' the title and body cells live in it.
                table.DeleteColumns(1, 1)

                '' Fim das informações do titulo

                table.Cells(2, 0).TextHeight = CDbl(_txtHeightC)
                ' This counter lets the fill loop below skip element 0, which already went into
                ' the title.
                Dim indexArray As Int16 = 0

                ' The point is requested before the table is appended. On cancel or any other
                ' non-OK status, the scratch MText and the unattached table are disposed and the
                ' method returns without committing.
                Dim PP1 As Autodesk.AutoCAD.EditorInput.PromptPointResult = Ed.GetPoint("\nSelecione o ponto de inserção da tabela : ")
                If PP1.Status = Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then
                    table.Position = PP1.Value
                Else
                    Ed.WriteMessage("Comando cancelado pelo usuário...")
                    ActualHeight.Dispose()
                    table.Dispose()
                    Exit Sub

                End If
                ' The body cell also takes _txtHeightT as its text height.
                table.Cells(1, 0).TextHeight = CDbl(_txtHeightT)


                ' Top-left alignment makes the body lines start at the cell's upper-left corner.
                table.Cells(1, 0).Alignment = Autodesk.AutoCAD.DatabaseServices.CellAlignment.TopLeft
                _textStyle = _Estilo_PrintRelatorio1_Corpo

                If _textStyle = "" Then
                    _textStyle = "Standard"
                End If

                ' The body cell follows the same style rules as the title, but it uses the
                ' configured body style.
                If _estiloTexto.Trim = "T" Then
                    If Not oTextStyleTable.Has(_textStyle) Then
                        Ed.WriteMessage("Estilo padrão foi selecionado para a tabela - " & Estilo_PrintRelatorio1_Padrao & vbNewLine)
                        table.Cells(1, 0).Contents.Item(0).TextStyleId = oTextStyleTable.Item(Estilo_PrintRelatorio1_Padrao)
                    Else
                        Dim oCellTextStyle As Autodesk.AutoCAD.DatabaseServices.ObjectId = oTextStyleTable.Item(_textStyle)
                        table.Cells(1, 0).Contents.Item(0).TextStyleId = oCellTextStyle
                    End If
                End If

                ' Each element after the first is appended with a line break. For
                ' {"T|x","L1","L2"}, the body becomes "L1" + newline + "L2" + newline.
                For Each obj In ArrayInfoTexto

                    If indexArray <> 0 Then
                        table.Cells(1, 0).TextString += obj & vbNewLine
                    End If

                    indexArray += 1
                Next


                Dim ActualHeight_item = New Autodesk.AutoCAD.DatabaseServices.MText()
                Dim rowIndice_item As Double = 0

                '//***** FORMATAÇÃO DAS COLUNAS
                If _foreColor_PrintRelatorio1_Titulo = "" Then
                    ' The defaults used when the entries are empty are ACI 7 for the title text,
                    ' ACI 161 for the title fill and 60 for the column width.
                    _foreColor_PrintRelatorio1_Titulo = "7"
                End If
                If _backGroundColor_PrintRelatorio1_Titulo = "" Then
                    _backGroundColor_PrintRelatorio1_Titulo = "161"
                End If
                If _largura_PrintRelatorio1 = "" Then
                    _largura_PrintRelatorio1 = "60"
                End If


                '// linha do campo 1
                table.Cells(0, 0).ContentColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(_foreColor_PrintRelatorio1_Titulo))
                ' The value "none", in any case, leaves the title cell without a background fill.
                ' Any other value is converted to an ACI index.
                If _backGroundColor_PrintRelatorio1_Titulo.ToLower <> "none".ToLower Then
                    table.Cells(0, 0).BackgroundColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(_backGroundColor_PrintRelatorio1_Titulo))
                End If

                table.Columns(0).Width = CDbl(_largura_PrintRelatorio1)

                Dim _Layer As String = Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall & "IniApp.ini")
                Dim _Color As Object = Galravan_GetCfg("Layout", "PrintRelatorioColor", Component_Library.GetAppInstall & "IniApp.ini")

                ' The layer name and colour from the PrintRelatorio keys are handed to
                ' CreateAndAssignALayer before the table is appended.
                CreateAndAssignALayer(_Layer, _Color)

                Application.DoEvents()
                '//**** Despeja os dados na tabela
                table.GenerateLayout()

                '//**** Finaliza inserido a tabela no DWG
                blockTableRecord.AppendEntity(table)
                ' The new table has to be registered with the transaction as well as appended;
                ' only then does Commit keep it.
                transaction.AddNewlyCreatedDBObject(table, True)

                transaction.Commit()
                '//************************************************************************
                '// Efetuando o scale no desenho
                '//************************************************************************
                Application.DoEvents()

                Dim USERR2, USERR3, FatorScale As Double
                Dim Handle_Id, RevCMD As String

                USERR2 = 1
                USERR3 = 1
                FatorScale = 1

                ' The handle is read after the commit, once the table is in the database. The
                ' queued LISP command relies on it to find the entity.
                Handle_Id = table.Handle.ToString()

                ' USERR2 and USERR3 each default to 1 when they do not read as numeric.
                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                    USERR2 = CDbl(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2"))
                End If

                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                    USERR3 = CDbl(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3"))
                End If

                ' The factor is the product of the two variables. Values of 2 and 0.5 give 1,
                ' while a product of 0 is replaced by 0.05.
                FatorScale = USERR2 * USERR3
                If FatorScale = 0 Then
                    FatorScale = 0.05
                End If

                ' The command selects the table by handle, ends selection with "", and uses the
                ' table's group-10 point (its insertion point) as the base. A comma decimal
                ' separator is rewritten as a dot, so "0,05" is sent as 0.05.
                RevCMD = "(command " & Chr(34) & "scale" & Chr(34) & _
                        " (handent " & Chr(34) & Handle_Id & Chr(34) & ") " & Chr(34) & Chr(34) & _
                        " (cdr(assoc 10(entget(handent " & Chr(34) & Handle_Id & Chr(34) & ")))) " & FatorScale.ToString().Replace(",", ".") & ")"

                ' The string is queued on the active document with a trailing carriage return so
                ' it submits. Command echo is turned off.
                cadDoc.SendStringToExecute(RevCMD & vbCr, True, False, False)

            End Using


        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions end up in this message box. Any change already
            ' committed stays in the drawing.
            MsgBox("Restrição de impressão de tabela - " & ex.Message & ". Caso persista a mensagem entre em contato com nosso suporte técnico.", MsgBoxStyle.Information, "Restrição de impressão")

        End Try

    End Sub

End Class
