' Builds and prints legend material in the active CAD drawing, and supplies sizing values for
' tables. Each print entry point first reads a print layer name and color from the application INI
' file, writes defaults back when they are blank, and creates the layer when the drawing lacks it.
' The legend routine then asks for an insertion point and fills a two-column table from block and
' observation lists. It adds the table to the current space and queues a LISP scale command sized
' by the USERR2 and USERR3 system variables. The two helper functions turn those same variables
' into a cell text height and a matching row height.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Imports Galravan.Library.Component
Imports System.Security.Cryptography.X509Certificates

Partial Public Class LibraryTable

    ''' <summary>
    ''' INI path used by the field reads below and by the CorTub lookup in the legend routine. Every
    ''' field is read once, when an instance is created, so that instance does not see later edits
    ''' to the file.
    ''' </summary>
    Dim Diretorio As String = Component_Library.GetAppInstall() & "IniApp.ini"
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
    ''' Shared backing field, so a TitleTable value set through any instance is the value every
    ''' instance reads.
    ''' </summary>
    Private Shared mVar_TitleTable As String = String.Empty
    Public Property TitleTable() As String
        Get
            TitleTable = mVar_TitleTable
        End Get
        Set(ByVal setValue As String)
            mVar_TitleTable = setValue
        End Set
    End Property

    ''' <summary>
    ''' Each ArrayInfoBlock entry is a pipe-separated string: the first field is a block name and
    ''' the third is its label. Each ArrayInfoObs entry uses its first field as a marker and its
    ''' third as the label, so both kinds need at least three fields. Returns True once the table is
    ''' committed and the scale command is queued. Returns False when there is no active document,
    ''' the point prompt is not accepted, or a CAD runtime exception occurs.
    ''' </summary>
    Public Function SetFileRTF_PrintLayoutLeg(lblTitLegenda As String, ArrayInfoBlock As ArrayList, ArrayInfoObs As ArrayList)
        Try

            Dim CurrentColor As String = Galravan_GetCfg("LegendaFotoVoltaico", "PrintRelatorioColor", Component_Library.GetAppInstall() & "Iniapp.ini")
            Dim CurrentLayer As String = Galravan_GetCfg("LegendaFotoVoltaico", "PrintRelatorio", Component_Library.GetAppInstall() & "Iniapp.ini")

            ' Blank settings are written back to the INI file so the next run finds the defaults:
            ' ACI color 7 and layer IMPRESSAO.
            If CurrentColor = "" Then
                Galravan_SetCfg("LegendaFotoVoltaico", "PrintRelatorioColor", 7, Component_Library.GetAppInstall() & "Iniapp.ini")
                CurrentColor = CStr(7)
            End If

            If CurrentLayer = "" Then
                Call Galravan_SetCfg("LegendaFotoVoltaico", "PrintRelatorio", "IMPRESSAO", Component_Library.GetAppInstall() & "Iniapp.ini")
                CurrentLayer = "IMPRESSAO"
            End If

            ' Layer names are compared trimmed and case-insensitively, so "Impressao " matches
            ' "IMPRESSAO". The layer is created only when no name matches.
            Dim VAR_Layers = LayersToList(Nothing)
            Dim VAR_LayerExist As Boolean = False

            'Verifica se o Layer existe.
            For Each var As String In VAR_Layers
                If var.ToString.ToLower.Trim = CurrentLayer.ToLower.Trim Then
                    VAR_LayerExist = True
                    Exit For
                End If
            Next

            If Not VAR_LayerExist Then
                Call CreateAndAssignALayer(CurrentLayer, CurrentColor)
            End If

            Dim Border_TableRel As String = Galravan_GetCfg("LegendaFotoVoltaico", "BordaTabela_PrintRelatorio4", Component_Library.GetAppInstall() & "IniApp.ini")
            Dim Estilo_PrintRelatorio4_Titulo As String = Galravan_GetCfg("LegendaFotoVoltaico", "Estilo_PrintRelatorio4_Titulo", Component_Library.GetAppInstall() & "IniApp.ini")
            Dim Estilo_PrintRelatorio4_SubTitulo As String = Galravan_GetCfg("LegendaFotoVoltaico", "Estilo_PrintRelatorio4_SubTitulo", Component_Library.GetAppInstall() & "IniApp.ini")
            Dim Estilo_PrintRelatorio4_Corpo As String = Galravan_GetCfg("LegendaFotoVoltaico", "Estilo_PrintRelatorio4_Corpo", Component_Library.GetAppInstall() & "IniApp.ini")
            Dim ForeColor_PrintRelatorio4_Titulo As String = Galravan_GetCfg("LegendaFotoVoltaico", "ForeColor_PrintRelatorio4_Titulo", Component_Library.GetAppInstall() & "IniApp.ini")
            Dim TextHeight_Title As Double = 0.16


            If ForeColor_PrintRelatorio4_Titulo = "" Then ForeColor_PrintRelatorio4_Titulo = "10"

            Dim docCurrent As Document = Application.DocumentManager.MdiActiveDocument

            ' Without an active document there is nothing to read or draw in, so the method stops
            ' before opening a transaction.
            If docCurrent Is Nothing Then
                Return False
            Else
                Dim db As Database = docCurrent.Database
                Dim ed As Editor = docCurrent.Editor

                Using trans As Transaction = docCurrent.TransactionManager.StartTransaction()

                    Dim bt As BlockTable = CType(trans.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                    ' One slot per ArrayInfoBlock entry; an empty list gives an empty array. Slot
                    ' i holds the definition named by entry i, or Nothing when the drawing has no
                    ' such block, which keeps the index aligned with the label list.
                    Dim ArraybtrBlock(ArrayInfoBlock.Count - 1) As BlockTableRecord

                    Dim NumObjLeg = 0
                    For Each var As String In ArrayInfoBlock
                        If bt.Has(var.Split("|")(0)) Then
                            Dim btr As BlockTableRecord = trans.GetObject(bt(var.Split("|")(0)), 0)
                            ArraybtrBlock(NumObjLeg) = btr
                        Else
                            ArraybtrBlock(NumObjLeg) = Nothing
                        End If
                        NumObjLeg = NumObjLeg + 1
                    Next

                    ' The prompt runs while the transaction is open. If it is not accepted, the
                    ' Using block disposes the transaction without committing, so the drawing is
                    ' left unchanged.
                    Dim ptLeg As PromptPointResult = ed.GetPoint(vbLf & "Informe o ponto de inserção:")

                    If ptLeg.Status = PromptStatus.OK Then

                        If Border_TableRel = "" Then Border_TableRel = "7"
                        Dim StyleStringLegenda As String = ""
                        ' The border setting is an ACI index string that defaults to 7 when blank.
                        ' It colors the table and all four outer borders.
                        Dim ColorString As Color = Color.FromColorIndex(ColorMethod.ByAci, Border_TableRel)

                        Dim btrLegenda As BlockTable = trans.GetObject(db.BlockTableId, OpenMode.ForRead)
                        Dim TableData As Table = New Table
                        TableData.TableStyle = db.Tablestyle

                        ' Rows inserted later pass their own height of 3. The width of 5 matches
                        ' the column inserted at index 0 below.
                        TableData.SetRowHeight(3)
                        TableData.SetColumnWidth(5)

                        TableData.Position = ptLeg.Value
                        TableData.Color = ColorString

                        Dim header As Cell = TableData.Cells(0, 0)
                        header.Value = lblTitLegenda
                        header.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                        header.Alignment = CellAlignment.MiddleCenter
                        header.TextHeight = 0.75
                        ' Inserting one column at index 0 gives the two columns every later row
                        ' uses: column 0 holds the block preview or line sample, and column 1
                        ' holds the label text.
                        TableData.InsertColumns(0, 5, 1)

                        Dim border = TableData.Cells.Borders.Left
                        border.Color = ColorString
                        border = TableData.Cells.Borders.Right
                        border.Color = ColorString
                        border = TableData.Cells.Borders.Top
                        border.Color = ColorString
                        border = TableData.Cells.Borders.Bottom
                        border.Color = ColorString

                        NumObjLeg = 0
                        ' NumObjLeg advances for every entry, including missing, layout and
                        ' anonymous blocks that get no row, so ArrayInfoBlock(NumObjLeg) always
                        ' holds the label for the current block. For example, if the second of
                        ' three names is missing, the table gets two rows labelled from entries
                        ' one and three.
                        For Each btr As Object In ArraybtrBlock

                            If btr IsNot Nothing Then
                                If Not btr.IsLayout AndAlso Not btr.IsAnonymous Then
                                    TableData.InsertRows(TableData.Rows.Count, 3, 1)
                                    Dim NRowInfoBlock As Integer = TableData.Rows.Count - 1
                                    Dim cell = TableData.Cells(NRowInfoBlock, 1)
                                    cell.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                                    cell.Value = ArrayInfoBlock(NumObjLeg).ToString.Split("|")(2)
                                    cell.Alignment = CellAlignment.MiddleCenter
                                    cell.TextHeight = 0.75
                                    ' Setting the block table record id makes column 0 show the
                                    ' block definition itself as the cell content.
                                    TableData.Cells(NRowInfoBlock, 0).BlockTableRecordId = btr.ObjectId
                                End If
                            End If

                            NumObjLeg = NumObjLeg + 1
                        Next

                        NumObjLeg = 0
                        Dim CorTub As String = Galravan_GetCfg("FotoVoltaico", "CorTub", Diretorio)
                        ' A blank or non-numeric CorTub setting falls back to ACI 7, so the color
                        ' conversion below receives a number.
                        If Not IsNumeric(CorTub) Then CorTub = CStr(7)

                        For Each var In ArrayInfoObs
                            TableData.InsertRows(TableData.Rows.Count, 3, 1)
                            Dim NRowInfoObs As Integer = TableData.Rows.Count - 1
                            Dim cell = TableData.Cells(NRowInfoObs, 0)
                            ' An entry whose first field is @Tub, in any case, draws a short
                            ' underscore line in the CorTub color as a sample. Every other
                            ' observation leaves column 0 empty.
                            If ArrayInfoObs(NumObjLeg).ToString.Split("|")(0).ToLower = "@Tub".ToLower Then
                                cell.Value = "_____"
                                cell.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CorTub)
                            Else
                                cell.Value = ""
                                cell.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                            End If
                            cell.Alignment = CellAlignment.MiddleCenter
                            cell.TextHeight = 0.75
                            cell = TableData.Cells(NRowInfoObs, 1)
                            cell.ContentColor = Color.FromColorIndex(ColorMethod.ByAci, 7)
                            cell.Value = ArrayInfoObs(NumObjLeg).ToString.Split("|")(2)
                            cell.Alignment = CellAlignment.MiddleCenter
                            cell.TextHeight = 0.75
                            NumObjLeg = NumObjLeg + 1
                        Next

                        ' The table goes into whichever space is current. It must be committed
                        ' before its ObjectId and Handle are used by the column adjustment and the
                        ' scale command.
                        Dim btr1 = CType(trans.GetObject(docCurrent.Database.CurrentSpaceId, OpenMode.ForWrite), BlockTableRecord)
                        btr1.AppendEntity(TableData)
                        trans.AddNewlyCreatedDBObject(TableData, True)
                        trans.Commit()

                        'Insere método para correção das colunas de todas as tabelas do Relato.
                        Call ChangeTableColumnsWidthsLegenda(TableData.ObjectId, docCurrent)

                        System.Windows.Forms.Application.DoEvents()

                        Dim USERR2 As Double = 1
                        Dim USERR3 As Double = 1
                        Dim DWUSERR2R3 As Double = 1

                        Dim handle As String = TableData.Handle.ToString

                        If IsNumeric(Application.GetSystemVariable("USERR2")) Then USERR2 = CDbl(Application.GetSystemVariable("USERR2"))
                        If IsNumeric(Application.GetSystemVariable("USERR3")) Then USERR3 = CDbl(Application.GetSystemVariable("USERR3"))

                        ' The scale factor is the product of the two user variables, each
                        ' defaulting to 1 when not numeric; a zero product becomes 0.05. For
                        ' example, USERR2 = 0.001 and USERR3 = 50 give 0.05.
                        DWUSERR2R3 = USERR2 * USERR3

                        If DWUSERR2R3 = 0 Then DWUSERR2R3 = 0.05

                        ' LISP expression that scales the table by the factor about its own
                        ' insertion point, read from DXF group 10 of the entity found by its
                        ' handle. The comma is replaced because LISP needs a dot as decimal
                        ' separator: on a comma locale, "0,05" becomes "0.05".
                        Dim SCALE_LGD = "(command " & """scale"" (handent " & """" & handle & """) """" (cdr(assoc 10(entget(handent " & """" & handle & """)))) " & DWUSERR2R3.ToString.Replace(",", ".") & ")"
                        ' The string is queued, so the scaling runs only after the current call
                        ' has finished.
                        docCurrent.SendStringToExecute(SCALE_LGD & vbCr, True, False, False)

                    Else
                        Return False
                    End If
                    Return True

                End Using
            End If

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only CAD runtime exceptions are caught; the message is shown and the method returns
            ' False.
            MsgBox("Ocorrência de restrição - Impressão de tabela legenda - " & ex.Message, MsgBoxStyle.Information, "Restrição de impressão")
            Return False

        End Try
    End Function
    ''' <summary>
    ''' Makes sure the print layer named in the Layout section exists, then queues the LISP call
    ''' (printlayout1) with echo on. Doc is untyped and defaults to the active document. The method
    ''' returns True whether or not an exception was caught.
    ''' </summary>
    <Obsolete>
    Public Function SetFileRTF_PrintLayout1(Doc)
        'Imprime o Relato do Projeto -
        If Doc Is Nothing Then Doc = Application.DocumentManager.MdiActiveDocument

        Dim CurrentColor As String = Galravan_GetCfg("Layout", "PrintRelatorioColor", Component_Library.GetAppInstall() & "Iniapp.ini")
        Dim CurrentLayer As String = Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall() & "Iniapp.ini")

        If CurrentColor = "" Then
            Galravan_SetCfg("Layout", "PrintRelatorioColor", 7, Component_Library.GetAppInstall() & "Iniapp.ini")
            CurrentColor = CStr(7)
        End If

        If CurrentLayer = "" Then
            Call Galravan_SetCfg("Layout", "PrintRelatorio", "IMPRESSAO", Component_Library.GetAppInstall() & "Iniapp.ini")
            CurrentLayer = "IMPRESSAO"
        End If

        ' The layer list is read before the Try, so a failure here is not caught by the handler
        ' below.
        Dim VAR_Layers = LayersToList(Nothing)
        Dim VAR_LayerExist As Boolean = False

        Try

            'Verifica se o Layer existe.
            For Each var As String In VAR_Layers
                If var.ToString.ToLower.Trim = CurrentLayer.ToLower.Trim Then
                    VAR_LayerExist = True
                    Exit For
                End If
            Next

            If Not VAR_LayerExist Then
                Call CreateAndAssignALayer(CurrentLayer, CurrentColor)
            End If

            With Doc
                'Aqui ativar o comando Printlayout1
                SetCmdEcho(0)
                ' Sent as a LISP expression whose trailing space submits it; it runs after this
                ' method returns.
                .SendStringToExecute("(printlayout1) ", False, False, True)
            End With

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de erro - Impressão - " & ex.Message, MsgBoxStyle.Information, "Erro")
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Makes sure the print layer exists and runs PrintLayout4. It always returns True, even after
    ''' a CAD runtime exception.
    ''' </summary>
    Public Function SetFileRTF_PrintLayout4(Doc)
        'Imprime Fichas de Materiais -

        If Doc Is Nothing Then Doc = Application.DocumentManager.MdiActiveDocument

        ' Uses the same Layout section keys as the report routine, so both share one print layer
        ' and color.
        Dim CurrentColor As String = Galravan_GetCfg("Layout", "PrintRelatorioColor", Component_Library.GetAppInstall() & "Iniapp.ini")
        Dim CurrentLayer As String = Galravan_GetCfg("Layout", "PrintRelatorio", Component_Library.GetAppInstall() & "Iniapp.ini")

        If CurrentColor = "" Then
            Galravan_SetCfg("Layout", "PrintRelatorioColor", 7, Component_Library.GetAppInstall() & "Iniapp.ini")
            CurrentColor = CStr(7)
        End If

        If CurrentLayer = "" Then
            Call Galravan_SetCfg("Layout", "PrintRelatorio", "IMPRESSAO", Component_Library.GetAppInstall() & "Iniapp.ini")
            CurrentLayer = "IMPRESSAO"
        End If

        Dim VAR_Layers = LayersToList(Nothing)
        Dim VAR_LayerExist As Boolean = False

        Try

            'Verifica se o Layer existe.
            For Each var As String In VAR_Layers
                If var.ToString.ToLower.Trim = CurrentLayer.ToLower.Trim Then
                    VAR_LayerExist = True
                    Exit For
                End If
            Next

            If Not VAR_LayerExist Then
                Call CreateAndAssignALayer(CurrentLayer, CurrentColor)
            End If

            With Doc
                'Aqui ativar o comando Printlayout4
                SetCmdEcho(0)
                ' Here the name is sent as a command ending in a carriage return, without echo,
                ' rather than as a LISP expression.
                .SendStringToExecute("printlayout4" & vbCr, False, False, False)
            End With

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de erro - Impressão - " & ex.Message, MsgBoxStyle.Information, "Erro")
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Text height is the USERR3 scale times 0.225 / 75 times a unit factor taken from USERR2. For
    ''' example, scale 50 in meters gives 50 * 0.225 / 75 * 100 = 15, and scale 50 in millimeters
    ''' gives 0.15. Returns 0 on a CAD runtime exception.
    ''' </summary>
    Public Function GALRAVAN_GetTextHeightCell_Table()
        Dim TextHeight As Double = 0.0#
        Try

            Dim CurrentScale As Integer = 50
            Dim CurrentUserR2 As Double = 1

            ' CurrentScale is an Integer, so a fractional USERR3 is rounded when assigned. A zero
            ' or non-numeric value falls back to 50.
            If IsNumeric(Application.GetSystemVariable("USERR3")) Then CurrentScale = Application.GetSystemVariable("USERR3")
            If IsNumeric(Application.GetSystemVariable("USERR2")) Then CurrentUserR2 = Application.GetSystemVariable("USERR2")

            If CurrentScale = 0 Then CurrentScale = 50
            If CurrentUserR2 = 0 Then CurrentUserR2 = 1

            ' Values are matched exactly as Doubles: only 0.001 and 0.1 get factors 1 and 10.
            ' Every other value, including the default 1, gets 100.
            Select Case CurrentUserR2
                Case 0.001 'Milimetros
                    CurrentUserR2 = 1
                Case 0.1 'Centimetros
                    CurrentUserR2 = 10
                Case Else '1, Metros
                    CurrentUserR2 = 100
            End Select

            TextHeight = (CurrentScale * 0.225 / 75) * CurrentUserR2

            Return TextHeight

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Row height is 70 percent of the given text height, so 15 gives 10.5. Returns 1 if a CAD
    ''' runtime exception is caught.
    ''' </summary>
    Public Function GALRAVAN_GetRowHeight_Table(ByVal THeight As Double)
        Try

            Dim RowHeight As Double = 0.0#

            RowHeight = (70 * THeight / 100)

            Return RowHeight

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return 1
        End Try
    End Function

End Class
