Imports System
Imports System.Diagnostics
Imports System.Data.OleDb

Imports System.Runtime.InteropServices
Imports System.Collections
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors

Imports Autodesk.AutoCAD

Imports Microsoft.VisualBasic
Imports Autodesk.AutoCAD.DatabaseServices.Table
Imports Autodesk.AutoCAD.DatabaseServices.Cell

Partial Public Class LibraryTable

    Function SetFileRTF_PrintLayout4(ByVal Doc) As Object

        ' With no document passed, the active one is used.
        If Doc Is Nothing Then Doc = Application.DocumentManager.MdiActiveDocument


        Dim tCor = CStr(Galravan_GetCfg("Layout", "PrintRelatorioColor", GetAppInstall() & "Iniapp.ini"))
        Dim tLayer = CStr(Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall() & "Iniapp.ini"))


        ' An empty setting is written back with the default ACI colour 7, so later runs read it
        ' from the file.
        If tCor = "" Then
            Galravan_SetCfg("Layout", "PrintRelatorioColor", CStr(7), GetAppInstall() & "Iniapp.ini")
            tCor = CStr(7)
        End If


        If tLayer = "" Then
            Galravan_SetCfg("Layout", "PrintRelatorio", "IMPRESSAO", GetAppInstall() & "Iniapp.ini")
            tLayer = "IMPRESSAO"
        End If


        Dim elements As Object = LayersToList()

        Dim bExiste As Boolean = False
        Try


            For Each element As String In elements
                ' Layer names are compared ignoring case and surrounding spaces, so a configured "
                ' impressao" matches an existing "IMPRESSAO".
                If element.ToString.ToLower.Trim = tLayer.ToLower.Trim Then
                    bExiste = True
                    Exit For

                End If
            Next


            If bExiste = False Then
                ' The configured colour must convert to a Short; only AutoCAD runtime exceptions
                ' are caught below.
                CreateAndAssignALayer(tLayer, CShort(tCor))
            End If

            Dim doc1 = Doc

            ' False converts to 0, turning off command echo before the command is sent.
            SetCmdEcho(False)
            ' The command is queued and runs after this function returns, so the layer already
            ' exists when printing starts.
            Doc.SendStringToExecute("printlayout4" & vbCr, False, False, False)
            doc1 = Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de erro - Impressão - " & ex.Message, MsgBoxStyle.Information, "Erro")
        End Try

        ' Returns True even when an error was reported.
        Return True

    End Function


    Function GALRAVAN_GetTextHeightCell_Table() As Object

        Dim dTextHeight As Double = 0.0

        Dim dd As Integer

        Dim dz As Double

        Try

            dd = 50
            dz = 1.0

            If IsNumeric(Application.GetSystemVariable("USERR3")) = True Then
                ' dd is an Integer, so a fractional USERR3 is rounded on assignment.
                dd = Application.GetSystemVariable("USERR3")
            End If

            If IsNumeric(Application.GetSystemVariable("USERR2")) = True Then
                dz = Application.GetSystemVariable("USERR2")
            End If

            ' A zero from either system variable falls back to the default, so the height is never
            ' zero on that account.
            If dd = 0 Then dd = 50
            If dz = 0 Then dz = 1.0

            Dim Scale As Double = dz
            ' The Double comparison is exact. Only a stored scale equal to 0.001 or 0.1 maps to 1
            ' or 10; every other value, including the default 1.0, maps to 100.
            Select Case Scale

                Case 0.001
                    dz = 1

                Case 0.1
                    dz = 10

                Case Else
                    dz = 100

            End Select

            ' Worked example: USERR3 = 50 and USERR2 = 1 give dz = 100, so (50 * 0.225 / 75) * 100
            ' = 15. With USERR2 = 0.001 the same call gives 0.15.
            dTextHeight = ((dd * 0.225) / 75) * dz

            Return dTextHeight

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return 0
        End Try

    End Function

    Function GALRAVAN_GetRowHeight_Table(ByVal THeight As Double) As Object

        Try

            Dim dHeight As Double = 0.0

            ' Row height is 70 percent of the text height, so 15 gives 10.5.
            dHeight = (70 * THeight) / 100

            Return dHeight


        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return 1


        End Try


    End Function


    <CommandMethod("AlteraLarguraColuna", "CtCw", CommandFlags.UsePickSet)> _
    Public Shared Sub AlteraLarguraColuna()
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor
        Using loc As DocumentLock = doc.LockDocument
            Try
                'Getting Table
                Dim peo As New PromptEntityOptions(vbLf +
                "Select table to fix columns")

                'Restricting the prompt result to table
                peo.SetRejectMessage(vbLf +
                "You have to select table...")
                peo.AddAllowedClass(GetType(DatabaseServices.Table), False)

                'only one table should be selected
                peo.AllowNone = False

                'Get the selected collection from Editor
                Dim prEntityRes As PromptEntityResult =
                ed.GetEntity(peo)

                'If status isn't OK then exit
                If prEntityRes.Status <> PromptStatus.OK Then
                    Return
                End If

                'Get selected table
                Dim tblId As ObjectId = prEntityRes.ObjectId


                Dim trans As Transaction = doc.TransactionManager.StartTransaction
                Using (trans)
                    'Get the Table object and cast it
                    Dim tbl As DatabaseServices.Table = TryCast(trans.GetObject(tblId,
                                        OpenMode.ForRead), DatabaseServices.Table)

                    '1st we have to get the largest element in the 
                    Dim columnList As New List(Of List(Of Double))

                    'First start loop by row from the table
                    'Get value from the column
                    'Get the Width
                    '**** data row 0 to data row count is -1 as we are calculating
                    '**** using rows from row 0 to table rows
                    'getting the height of the data row0
                    Dim firstCell As Cell = tbl.Cells(1, 0)
                    ' Row 1 is the first data row and its text height sizes every column, so the
                    ' table needs at least two rows. Row 0 is also skipped by the loop below, so
                    ' the title text sets no width.
                    Dim heightOfRow0 As Double = firstCell.TextHeight

                    'Text Height
                    Dim textHeight As Double = 1.25
                    'This is actually the calculated value expected for the height
                    Dim widthRows As Double = heightOfRow0 * textHeight

                    'Loop rows
                    For i As Integer = 1 To tbl.Rows.Count - 1
                        'Row width list
                        Dim rowList As New List(Of Double)
                        ' Width counts characters only, and an empty cell counts 0. Each character
                        ' gets heightOfRow0 * 1.25, so a 2.5 height gives 3.125 per character and
                        ' 25 for eight characters.
                        For j As Integer = 0 To tbl.Columns.Count - 1
                            'Add to the list of row elements
                            rowList.Add(If(tbl.Cells(i, j).Value IsNot Nothing,
                                            tbl.Cells(i, j).TextString.Length, 0.0))
                        Next
                        'SOme times it pots an exeeption becaus of cell 1 and 0 could be empty or nothing
                        columnList.Add(rowList)
                    Next

                    'Now that we have the list of values per column in each row and 
                    'getting the width value
                    'This widthValue is coming from the data row 0
                    Dim valueList As New List(Of Double)
                    ' For each column the widest cell wins. With no data rows columnList is empty
                    ' and Max throws, which the catch below reports.
                    For j As Integer = 0 To tbl.Columns.Count - 1
                        'Define row list
                        Dim tableRowElementList As New List(Of Double)
                        'Loop thru columnList and get each element on the selected column
                        For k As Integer = 0 To columnList.Count - 1
                            'Get row list
                            Dim rowList As List(Of Double) = columnList(k)
                            Dim width As Double = rowList(j) * widthRows
                            tableRowElementList.Add(width)
                        Next
                        'Get the first, biggest element from a mono dimentional list
                        valueList.Add(tableRowElementList.Max())
                    Next

                    'This is the way to access properties of objects
                    'Go one by one in the selected column and set the new width
                    'Step one first ----------------------------------------------
                    'Width updated
                    tbl.UpgradeOpen()
                    ' Columns get their widths first; the table width set after is their sum, so
                    ' the two agree.
                    For v As Integer = 0 To valueList.Count - 1
                        tbl.Columns(v).Width = valueList(v)
                    Next
                    '--------------------------------------------------------------

                    'Step 2 setting the Table width --------------------------------------------
                    tbl.Width = valueList.Sum()
                    If Not tbl.IsWriteEnabled Then tbl.UpgradeOpen()
                    '----------------------------------------------------------------------------


                    trans.Commit()
                End Using

            Catch ex As System.Exception
                Application.ShowAlertDialog(vbLf & ex.Message & vbLf & ex.StackTrace)
            End Try
        End Using
    End Sub


    '"CreateTableSample" is the name used to call this function
    <LispFunction("CreateTableSample")> _
    Public Function CreateTableSample(ByVal Rbf As ResultBuffer) _
            As ResultBuffer
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument

        If doc Is Nothing Then
            ' No document, or a cancelled point, returns the argument unchanged. A finished table
            ' returns Nothing.
            Return Rbf
        End If

        Dim db As Database = doc.Database
        Dim ed As Editor = doc.Editor

        'Getting the insertion point from user
        Dim ppr As PromptPointResult
        ppr = ed.GetPoint(vbLf + "Enter table insertion point")
        'Don't create any Table
        If (ppr.Status <> PromptStatus.OK) Then Return Rbf

        'Start a transaction to create the table
        Dim myTransaction As Transaction = _
            doc.TransactionManager.StartTransaction
        Dim tableObjID As String

        Using (myTransaction)
            'Get the block table from the drawing
            Dim blkTable As BlockTable =
                DirectCast(myTransaction.GetObject(db.BlockTableId, OpenMode.ForRead),
                        BlockTable)

            'Drawing the table
            Dim tbl As New DatabaseServices.Table
            tbl.TableStyle = db.Tablestyle
            tbl.SetRowHeight(3.0)
            tbl.SetColumnWidth(5.0)
            tbl.Position = ppr.Value

            'Set the name of the blocks
            Dim titleCell As Cell = tbl.Cells(0, 0)
            titleCell.Value = "Blocks"
            titleCell.Alignment = CellAlignment.MiddleCenter
            titleCell.TextHeight = 0.75

            'Inset names and blocks columns,
            'number of columns is one here
            tbl.InsertColumns(0, 5.0, 1)

            For Each layer As ObjectId In blkTable
                Dim blkTblRec As _
                    BlockTableRecord = myTransaction.GetObject _
                        (layer, OpenMode.ForRead)

                ' Layout records and anonymous blocks are left out, so only named blocks get rows.
                If Not (blkTblRec.IsLayout _
                    OrElse blkTblRec.IsAnonymous) Then

                    ' Create a new row in the table
                    tbl.InsertRows(tbl.Rows.Count, 3.0, 1)
                    ' The new row was appended after the last one, so its index is Count - 1.
                    Dim rowIndex As Integer = tbl.Rows.Count - 1

                    'Set block name for the first column
                    Dim col0 = tbl.Cells(rowIndex, 0)
                    col0.Value = blkTblRec.Name
                    col0.Alignment = CellAlignment.MiddleCenter
                    col0.TextHeight = 0.75

                    'Set block reference for second column
                    Dim col1 As Cell = tbl.Cells(rowIndex, 1)
                    ' The cell shows the block by its record id. Column 1 is there because of the
                    ' InsertColumns call above.
                    col1.BlockTableRecordId = layer
                End If

            Next

            'Add the table to the current drawing space
            Dim acBlkTblRec As BlockTableRecord =
                myTransaction.GetObject(db.CurrentSpaceId,
                                    OpenMode.ForWrite)

            ' Appending gives the table the handle that the scale script below uses to find it.
            acBlkTblRec.AppendEntity(tbl)
            myTransaction.AddNewlyCreatedDBObject(tbl, True)

            myTransaction.Commit()

            'Handle Object Access
            tableObjID = tbl.Handle.ToString
        End Using

        'Sending the scale command as a script
        Dim ScaleScript As String
        Dim oldScaleSRV As Double = 1
        Dim oldScaleTexto As Double = 1

        Dim dScale As Double = 1

        If IsNumeric(Application.GetSystemVariable("USERR2")) = True Then oldScaleSRV = CDbl(Application.GetSystemVariable("USERR2"))
        If IsNumeric(Application.GetSystemVariable("USERR3")) = True Then oldScaleTexto = CDbl(Application.GetSystemVariable("USERR3"))

        ' The scale factor is USERR2 times USERR3, so 1 * 50 = 50. A zero product falls back to
        ' 0.05 so SCALE never receives zero.
        dScale = oldScaleSRV * oldScaleTexto

        If dScale = 0 Then dScale = 0.05

        ' This builds a LISP SCALE call that selects the table by its handle and ends selection
        ' with an empty string. It uses the table's group 10 insertion point as base, so the table
        ' scales in place.
        ScaleScript = "(command ""scale"" (handent """ _
                        & tableObjID & """) """" " _
                        & "(cdr(assoc 10(entget(handent """ _
                        & tableObjID & """)))) " & dScale.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

        ' The string is queued and runs after this function returns, once the transaction above is
        ' committed and handent can find the table.
        doc.SendStringToExecute(ScaleScript & vbCr, True, False, False)

        Return Nothing
    End Function


    <CommandMethod("AlterarTabela")> _
    Public Sub AlterDataTable()

        Try


            Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
            Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database
            Dim strCompleteBlockID As String = ""

            Dim peoObj As PromptEntityOptions = New PromptEntityOptions(vbLf & _
                                                                        "Selecione uma tabela válida : ")
            Dim acObjEntidade As Object
            Dim pstResultadoObj As Object
            Dim oObjID As ObjectId

            Dim MostraTitulo As Boolean = True
            Dim MostraHeader As Boolean = True

            'define as classes de objetos permitidos
            peoObj.SetRejectMessage("Você deve selecionar uma tabela válida !" + vbNewLine)
            peoObj.AddAllowedClass(GetType(DatabaseServices.Table), False)

            ' cria a seleção dos objetos no editor
            acObjEntidade = ed.GetEntity(peoObj)

            'testa o retorno da seleção
            pstResultadoObj = acObjEntidade.Status
            Select Case pstResultadoObj

                Case PromptStatus.OK
                    Dim acTransactionManager As Transaction = db.TransactionManager.StartTransaction
                    Dim acDBObjectFound As DatabaseServices.DBObject
                    Dim acTabela As DatabaseServices.Table
                    Dim arrRegistros As New ArrayList

                    Using acTransactionManager
                        acDBObjectFound = acTransactionManager.GetObject(CType(acObjEntidade, PromptEntityResult).ObjectId,
                                                                    OpenMode.ForWrite)
                        acTabela = acDBObjectFound


                    strCompleteBlockID = acTabela.Handle.ToString
                    oObjID = acTabela.ObjectId


                    If acTabela.IsHeaderSuppressed = True Then MostraHeader = False
                    If acTabela.IsTitleSuppressed = True Then MostraTitulo = False

                    ' carrega o array de retorno
                    Dim strLinha As String
                    Dim inColumn = acTabela.Columns.Count
                    Dim inRows = acTabela.Rows.Count

                    ' Every row is read, title and header included. The two flags tell the form
                    ' whether the first rows are title or header.
                    For i As Integer = 0 To inRows - 1
                        strLinha = ""

                        For c As Integer = 0 To inColumn - 1
                            If strLinha <> "" Then strLinha = strLinha & "|"
                            ' Cells are joined with "|", so the form gets one string per row in
                            ' column order.
                            strLinha = strLinha & acTabela.Cells(i, c).TextString
                        Next

                        arrRegistros.Add(strLinha)

                    Next

                        acTransactionManager.Commit()
                    End Using

                    acTransactionManager = Nothing


                    ' Only a table with no rows reaches this message.
                    If arrRegistros.Count <= 0 Then
                        MsgBox("Não existem dados válidos na tabela selecionada. Verifique por favor...", MsgBoxStyle.Information, "Dados inválidos")
                        Exit Sub
                    End If



                    Dim frTabela = New frmEditTable

                    With frTabela
                        .ArrayData = arrRegistros
                        .ObjectIDTable = oObjID
                        .Db = db
                        .PossuiTitulo = MostraTitulo
                        .PossuiHeader = MostraHeader
                        ' The form is modal, so the command waits until it closes.
                        .ShowDialog()
                    End With

                    frTabela = Nothing

                Case PromptStatus.Cancel
                    ed.WriteMessage("Comando cancelado pelo usuário...")

                Case PromptStatus.Error
                    ed.WriteMessage("Erro ao selecionar a tabela para verificação de dados. Tente novamente !")

                Case Else

            End Select


        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Restrição de atualização de tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição de atualização")

        End Try

    End Sub


    Private Sub SetCmdEcho(ByVal NewValue As Short)
        Application.SetSystemVariable("CMDECHO", NewValue)
    End Sub


    Public Function LayersToList() As List(Of String)
        Dim currDb As Database
        Dim layTblRec As LayerTableRecord
        Dim oList As New List(Of String)
        currDb = HostApplicationServices.WorkingDatabase

        ' The open/close transaction only reads here, and names come back in layer table order.
        Using currTrans As Transaction = currDb.TransactionManager.StartOpenCloseTransaction
            Dim layTbl As LayerTable = _
            TryCast(currTrans.GetObject(currDb.LayerTableId, _
                                        OpenMode.ForRead), _
                                        LayerTable)
            For Each layerId As ObjectId In layTbl
                layTblRec = TryCast(currTrans.GetObject(layerId,
                                                        OpenMode.ForRead), _
                                                        LayerTableRecord)

                oList.Add(layTblRec.Name)

            Next

        End Using
        Return oList

    End Function

    ' Creates a layer with the given name and color, if it doesn't currently exist.

    Public Sub CreateAndAssignALayer(ByVal sLayerName As String,
                                     ByVal ColorIndex As Short)
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database

        ' Start a transaction
        Using loc As DocumentLock = doc.LockDocument
            ' This runs inside the document lock above, so the write works when the caller is not
            ' a command that locks the document itself.
            Using acTrans As Transaction = _
                db.TransactionManager.StartTransaction()

                ' Open the Layer table for read
                Dim acLyrTbl As LayerTable
                acLyrTbl = acTrans.GetObject(db.LayerTableId, _
                                             OpenMode.ForRead)

                ' When the layer already exists nothing is added and the transaction just commits.
                If Not acLyrTbl.Has(sLayerName) Then
                    Using acLyrTblRec As New LayerTableRecord
                        ' Assign the layer the ACI color index value determined above  
                        acLyrTblRec.Color = _
                            Color.FromColorIndex(ColorMethod.ByAci, _
                                                 ColorIndex)
                        ' Assign the layer name
                        acLyrTblRec.Name = sLayerName
                        ' Upgrade the Layer table for write
                        acLyrTbl.UpgradeOpen()
                        ' Add the new layer to the Layer table
                        acLyrTbl.Add(acLyrTblRec)
                        ' Add the new layer to the transaction
                        acTrans.AddNewlyCreatedDBObject(acLyrTblRec, True)
                    End Using
                End If

                ' Save the new layer to the database
                acTrans.Commit()

            End Using
        End Using

    End Sub

End Class
