' Builds an AutoCAD legend table and starts a print-layout command, using settings read from an
' INI file in the application install folder. The legend function makes sure a print layer exists
' and loads the named blocks. It then asks for an insertion point and builds a Table with one
' icon-and-description row per usable block and one row per observation entry. After adding the
' table to the current space and committing, it adjusts column widths and queues a LISP scale
' command. The second function ensures a layer from a different INI section and queues the
' "printlayout1" command.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors

Partial Public Class LibraryTable

    ''' <summary>
    ''' Declared before the other fields because VB runs field initializers in textual order, and
    ''' every initializer below reads this path.
    ''' </summary>
    Dim Diretorio As String = ModLibraryTable.GetAppInstall & "IniApp.ini"

    ''' <summary>
    ''' These TABLELEGEND values are read once, when an instance is constructed, so later INI edits
    ''' are not seen by an existing instance.
    ''' </summary>
    Dim StyleName As String = Galravan_GetCfg("TABLELEGEND", "StyleName", Diretorio)
    Dim ColorHeader As String = Galravan_GetCfg("TABLELEGEND", "ColorHeader", Diretorio)
    Dim ForeColorHeader As String = Galravan_GetCfg("TABLELEGEND", "ForeColorHeader", Diretorio)

    Dim ColorTitle As String = Galravan_GetCfg("TABLELEGEND", "ColorTitle", Diretorio)
    Dim ForeColorTitle As String = Galravan_GetCfg("TABLELEGEND", "ForeColorTitle", Diretorio)

    Dim ColorCell As String = Galravan_GetCfg("TABLELEGEND", "ColorCell", Diretorio)
    Dim ForeColorCell As String = Galravan_GetCfg("TABLELEGEND", "ForeColorCell", Diretorio)


    Dim TextoAdicionado As String = Galravan_GetCfg("TABLELEGEND", "TextoAdicionado", Diretorio)
    Dim ObsAdicionado = Galravan_GetCfg("TABLELEGEND", "ObsAdicionado", Diretorio)
    Dim TextoExcluido = Galravan_GetCfg("TABLELEGEND", "TextoExcluido", Diretorio)
    Dim ObsExcluido = Galravan_GetCfg("TABLELEGEND", "ObsExcluido", Diretorio)
    Dim TextoInalterado = Galravan_GetCfg("TABLELEGEND", "TextoInalterado", Diretorio)
    Dim ObsInalterado = Galravan_GetCfg("TABLELEGEND", "ObsInalterado", Diretorio)
    Dim TextoAlteradoOr = Galravan_GetCfg("TABLELEGEND", "TextoAlteradoOr", Diretorio)
    Dim ObsAlteradoOr = Galravan_GetCfg("TABLELEGEND", "ObsAlteradoOr", Diretorio)
    Dim TextoAlteradoComp = Galravan_GetCfg("TABLELEGEND", "TextoAlteradoComp", Diretorio)
    Dim ObsAlteradoComp = Galravan_GetCfg("TABLELEGEND", "ObsAlteradoComp", Diretorio)

    Dim TextoTitle As String = Galravan_GetCfg("TABLELEGEND", "TextoTitle", Diretorio)
    Dim ObsTitle As String = Galravan_GetCfg("TABLELEGEND", "ObsTitle", Diretorio)

    ''' <summary>
    ''' Shared backing field, so a title set through any instance is seen by every instance even
    ''' though the property is per-instance.
    ''' </summary>
    Private Shared mVar_TitleTable As String = String.Empty

    Public Property TitleTable As String
        Get
            Return mVar_TitleTable
        End Get
        Set(value As String)
            mVar_TitleTable = value
        End Set
    End Property


    ''' <summary>
    ''' ArrayInfoBlock entries are pipe-separated with the block name in field 0 and the description
    ''' in field 2. ArrayInfoObs entries use field 0 as a marker and field 2 as the description, so
    ''' each entry needs at least three fields. Returns True after queuing the scale command.
    ''' Returns False when there is no active document, the point prompt is not OK, or an AutoCAD
    ''' runtime exception occurs.
    ''' </summary>
    Public Function SetFileRTF_PrintLayoutLeg(ByVal lblTitLegenda As String, ByVal ArrayInfoBlock As ArrayList, ByVal ArrayInfoObs As ArrayList)
        Try
            'Cria e/ou define a cor das bordas.
            Dim PrintRelatorioColor As String = Galravan_GetCfg("LegendaFotoVoltaico", "PrintRelatorioColor", GetAppInstall() & "Iniapp.ini")
            'Cria e/ou define o layer de impressão
            Dim PrintRelatorio As String = Galravan_GetCfg("LegendaFotoVoltaico", "PrintRelatorio", GetAppInstall() & "Iniapp.ini")
            ' An empty setting is written back to the INI as 7, so the next call reads a stored
            ' value instead of defaulting again.
            If PrintRelatorioColor = "" Then
                Galravan_SetCfg("LegendaFotoVoltaico", "PrintRelatorioColor", CStr(7), GetAppInstall() & "Iniapp.ini")
                PrintRelatorioColor = 7
            End If
            If PrintRelatorio = "" Then
                Galravan_SetCfg("LegendaFotoVoltaico", "PrintRelatorio", "IMPRESSAO", GetAppInstall() & "Iniapp.ini")
                PrintRelatorio = "IMPRESSAO"
            End If
            ' Layer names are compared trimmed and case-insensitively, so " Impressao " matches
            ' "IMPRESSAO", and the layer is only created when no name matches.
            Dim Objlayer = LayersToList()
            Dim result As Boolean = False
            For Each items In Objlayer
                Dim item As String = items
                If item.ToString.ToLower.Trim = PrintRelatorio.ToLower.Trim Then
                    result = True
                    Exit For
                End If
            Next
            If result = False Then
                CreateAndAssignALayer(PrintRelatorio, PrintRelatorioColor)
            End If

            ' ACI index used for the table and its borders; an empty value becomes 7 before use,
            ' and it must be numeric to convert to a color index.
            Dim corTabela As String = Galravan_GetCfg("LegendaFotoVoltaico", "BordaTabela_PrintRelatorio4", GetAppInstall() & "IniApp.ini")
            Dim EstiloTexto_PrintRelatorio2_Titulo As String = Galravan_GetCfg("LegendaFotoVoltaico", "Estilo_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
            Dim EstiloTexto_PrintRelatorio1_SubTitulo As String = Galravan_GetCfg("LegendaFotoVoltaico", "Estilo_PrintRelatorio4_SubTitulo", GetAppInstall() & "IniApp.ini")
            Dim EstiloTexto_PrintRelatorio1_Corpo As String = Galravan_GetCfg("LegendaFotoVoltaico", "Estilo_PrintRelatorio4_Corpo", GetAppInstall() & "IniApp.ini")
            Dim ForeColorPRint As String = Galravan_GetCfg("LegendaFotoVoltaico", "ForeColor_PrintRelatorio4_Titulo", GetAppInstall() & "IniApp.ini")
            Dim valorSCALE As Double = 0.16
            If ForeColorPRint = "" Then ForeColorPRint = "10"

            Dim acDocLayo As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            ' Leaves before any prompt or transaction is started.
            If acDocLayo Is Nothing Then Return False
            Dim acCurDb As Database = acDocLayo.Database
            Dim acCurEd As Editor = acDocLayo.Editor
            Using tr As Transaction = acDocLayo.TransactionManager.StartTransaction()
                Dim btLayo As BlockTable = tr.GetObject(acCurDb.BlockTableId, OpenMode.ForRead)
                '*********************************************************************************
                'Alimenta 1 array com os blocos informados
                '*********************************************************************************
                Dim BTRCollec(ArrayInfoBlock.Count - 1) As BlockTableRecord
                ' The count keeps BTRCollec positions aligned with ArrayInfoBlock. Missing blocks
                ' are stored as Nothing rather than skipped, because the row loop later reads the
                ' description at the same index.
                Dim count As Integer = 0
                For Each InfoBtr As String In ArrayInfoBlock
                    ' Only the text before the first pipe is looked up; an entry with no pipe uses
                    ' the whole string as the block name.
                    If btLayo.Has(InfoBtr.Split("|")(0)) Then
                        Dim _BlockTableRecord As BlockTableRecord = tr.GetObject(btLayo(InfoBtr.Split("|")(0)), OpenMode.ForRead)
                        BTRCollec(count) = _BlockTableRecord
                    Else
                        BTRCollec(count) = Nothing
                    End If
                    count = count + 1
                Next
                'Pede para o usuário onde ele quer que seja inserida a tabela.
                Dim ptResult As PromptPointResult = acCurEd.GetPoint(vbLf & "Informe o ponto de inserção:")
                ' On cancel, the Using block disposes the transaction without Commit, so nothing
                ' is added to the drawing.
                If ptResult.Status <> PromptStatus.OK Then Return False

                If corTabela = "" Then corTabela = "7"

                'Cria a tabela
                Dim strColor As String = ""
                Dim vpCol As Color = Color.FromColorIndex(ColorMethod.ByAci, corTabela)

                Dim acBlkTbl As BlockTable = tr.GetObject(acCurDb.BlockTableId, OpenMode.ForRead)
                ' The new table takes the drawing's current table style, with a default row height
                ' of 3 and column width of 5.
                Dim acTable As New Autodesk.AutoCAD.DatabaseServices.Table
                acTable.TableStyle = acCurDb.Tablestyle
                acTable.SetRowHeight(3)
                acTable.SetColumnWidth(5)

                acTable.Position = ptResult.Value
                acTable.Color = vpCol
                Dim cellTitle As Autodesk.AutoCAD.DatabaseServices.Cell
                cellTitle = acTable.Cells(0, 0)


                '----------
                cellTitle.Value = lblTitLegenda
                cellTitle.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                cellTitle.Alignment = CellAlignment.MiddleCenter
                cellTitle.TextHeight = 0.75
                '-----------

                acTable.InsertColumns(0, 5, 1)

                Dim borda9 As CellBorder
                ' Colors the left, right, top and bottom borders of the whole cell range with the
                ' table color.
                borda9 = acTable.Cells.Borders.Left
                borda9.Color = vpCol
                borda9 = acTable.Cells.Borders.Right
                borda9.Color = vpCol
                borda9 = acTable.Cells.Borders.Top
                borda9.Color = vpCol
                borda9 = acTable.Cells.Borders.Bottom
                borda9.Color = vpCol

                count = 0
                For Each BtrColl As Object In BTRCollec
                    If BtrColl IsNot Nothing Then
                        ' Layout and anonymous block records get no row, but count still advances
                        ' below so later descriptions stay matched to their blocks.
                        If Not BtrColl.IsLayout AndAlso Not BtrColl.IsAnonymous Then
                            ' Appends one row of height 3 at the end, and er is that new row's
                            ' index.
                            acTable.InsertRows(acTable.Rows.Count, 3, 1)

                            Dim er = acTable.Rows.Count - 1
                            Dim cellDescricaoBloco = acTable.Cells(er, 1)
                            cellDescricaoBloco.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                            cellDescricaoBloco.Value = ArrayInfoBlock(count).ToString.Split("|")(2)
                            cellDescricaoBloco.Alignment = CellAlignment.MiddleCenter
                            cellDescricaoBloco.TextHeight = 0.75

                            Dim cellIco = acTable.Cells(er, 0)
                            ' Column 0 shows the block definition itself as the cell content.
                            cellIco.BlockTableRecordId = BtrColl.ObjectId
                        End If
                    End If
                    count = count + 1
                Next

                count = 0 'contador pra andar no array de observações
                Dim corTub As String = Galravan_GetCfg("FotoVoltaico", "CorTub", Diretorio)
                ' A non-numeric CorTub value falls back to ACI 7.
                If Not IsNumeric(corTub) Then corTub = 7
                For Each item In ArrayInfoObs
                    acTable.InsertRows(acTable.Rows.Count, 3, 1)

                    Dim er = acTable.Rows.Count - 1
                    Dim cellObs = acTable.Cells(er, 0)
                    ' The marker is compared case-insensitively; for example "@TUB|x|Cable" gives
                    ' a "_____" line in the CorTub color with "Cable" beside it, while any other
                    ' marker leaves column 0 blank.
                    If ArrayInfoObs(count).ToString.Split("|")(0).ToLower = "@Tub".ToLower Then
                        cellObs.Value = "_____"
                        cellObs.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, corTub)
                    Else
                        cellObs.Value = ""
                        cellObs.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                    End If

                    cellObs.Alignment = CellAlignment.MiddleCenter
                    cellObs.TextHeight = 0.75

                    Dim cellDescricaoObs = acTable.Cells(er, 1)
                    cellDescricaoObs.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                    cellDescricaoObs.Value = ArrayInfoObs(count).ToString.Split("|")(2)
                    cellDescricaoObs.Alignment = CellAlignment.MiddleCenter
                    cellDescricaoObs.TextHeight = 0.75

                    count = count + 1
                Next

                ' The table is appended to the current space (model or paper) and registered with
                ' the transaction before Commit, so it is saved with the drawing.
                Dim acBlkTblRec As BlockTableRecord = tr.GetObject(acCurDb.CurrentSpaceId, OpenMode.ForWrite)

                acBlkTblRec.AppendEntity(acTable)
                tr.AddNewlyCreatedDBObject(acTable, True)

                tr.Commit()

                ' Called only after Commit, so the table already exists in the database under its
                ' ObjectId.
                ChangeTableColumnsWidthsLegenda(acTable.ObjectId, acDocLayo)

                ' Pumps pending Windows messages before the scale command is queued.
                System.Windows.Forms.Application.DoEvents()

                Dim valorX As Double = 1.0
                Dim valorY As Double = 1.0
                Dim vScalePersonalizado As Double = 1.0
                Dim han As Handle = acTable.Handle
                Dim acHandText As String = han.ToString
                ' The scale factor is USERR2 times USERR3, with each staying 1.0 unless numeric.
                ' For example, 2 and 0.5 give 1.0, while a product of 0 is replaced by 0.05.
                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable("USERR2")) Then valorX = CDbl(Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable("USERR2"))
                If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable("USERR3")) Then valorY = CDbl(Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable("USERR3"))

                vScalePersonalizado = valorX * valorY
                If vScalePersonalizado = 0 Then vScalePersonalizado = 0.05

                ' The LISP call selects the table by its handle, ends the selection with "", and
                ' uses the table's group 10 point as the base. The factor is formatted with the
                ' invariant culture so it always carries a decimal point.
                Dim cmd As String = "(command """ & "scale" & """ (handent """ & acHandText & """) """" (cdr(assoc 10(entget(handent """ & acHandText & """))" & ")) " & vScalePersonalizado.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                ' The string is only queued, so the scaling runs after this function returns and
                ' the transaction is gone; the trailing carriage return submits it.
                acDocLayo.SendStringToExecute(cmd & ChrW(13), True, False, False)
            End Using
            Return True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here; any other exception type reaches
            ' the caller.
            MsgBox("Ocorrência de restrição - Impressão de tabela legenda - " & ex.Message, MsgBoxStyle.Information, "Restrição de impressão")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Doc is untyped; when Nothing, the active document is used. The function returns True even
    ''' when the Catch runs, so callers cannot detect failure from its result.
    ''' </summary>
    Public Function SetFileRTF_PrintLayout1(ByVal Doc)
        If Doc Is Nothing Then Doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        'Cria e/ou define a cor das bordas.
        Dim PrintRelatorioColor As String = Galravan_GetCfg("Layout", "PrintRelatorioColor", GetAppInstall() & "Iniapp.ini")
        'Cria e/ou define o layer de impressão
        Dim PrintRelatorio As String = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "Iniapp.ini")
        ' Same defaulting as the legend function, but stored in the "Layout" section of the INI.
        If PrintRelatorioColor = "" Then
            Galravan_SetCfg("Layout", "PrintRelatorioColor", CStr(7), GetAppInstall() & "Iniapp.ini")
            PrintRelatorioColor = 7
        End If
        If PrintRelatorio = "" Then
            Galravan_SetCfg("Layout", "PrintRelatorio", "IMPRESSAO", GetAppInstall() & "Iniapp.ini")
            PrintRelatorio = "IMPRESSAO"
        End If

        ' The layer list is read outside the Try, so any exception from this call is not handled
        ' by the Catch below.
        Dim Objlayer = LayersToList()

        Dim result As Boolean = False
        Try
            For Each items In Objlayer
                Dim item As String = items
                If item.ToString.ToLower.Trim = PrintRelatorio.ToLower.Trim Then
                    result = True
                    Exit For
                End If
            Next

            If result = False Then
                CreateAndAssignALayer(PrintRelatorio, PrintRelatorioColor)
            End If

            With Doc

                SetCmdEcho(0)
                ' The command is only queued, so errors raised while "printlayout1" runs are not
                ' caught by this Catch.
                Doc.SendStringToExecute("printlayout1" & vbCr, False, False, False)
            End With

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de erro - Impressão - " & ex.Message, vbInformation, "Erro")
        End Try
        Return True
    End Function

End Class
