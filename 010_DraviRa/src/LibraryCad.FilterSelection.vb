' Collects AutoCAD entities that match filter lists stored in a database, and also inserts blocks,
' exports block icons and reads XData. The LISP function SelectObject_PorClass_Old asks
' FilterSelectionSet for every entity of a given type. It then reads each block reference and its
' "020" attribute, works out a legend from that attribute or from the AeleBase table, and gives
' "id|handle|name|legend" strings to a modal dialog. FilterSelectionSet reads one ApwrDefault row,
' turns its pipe-separated lists into a SelectionFilter and runs SelectAll. Both methods keep a
' database connection in a shared member and reuse it on later calls.
Imports System.IO
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Colors
Imports Galravan.Library.Db
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication
    ''' <summary>
    ''' Untyped field that holds whatever ReturnConn_DB_New returned. FilterSelectionSet asks for a
    ''' new connection only while this does not hold an OleDbConnection, so a working connection is
    ''' reused by later calls.
    ''' </summary>
    Dim ConnApwr_
#Region "3 - Blocos - Seleção de Objetos Autocad"
    ''' <summary>
    ''' Callable from LISP. The optional single argument picks the filter type, and "camera" is used
    ''' when it is absent.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("SelectObject_PorClass_Old")>
    Public Function SelectObject_PorClass_Old(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim TypeSel As String = "camera"
        Dim TableApwr As DataTable = Nothing
        Dim listOfIds_ As Object = Nothing
        ' Only a buffer with exactly one value replaces the default. Any other count keeps
        ' "camera".
        If Rbf IsNot Nothing AndAlso Rbf.AsArray.Count = 1 Then
            TypeSel = Rbf.AsArray(0).Value.ToString
        End If

        ' Nothing comes back when no entity matches or no connection could be made. The camera
        ' branch then skips reading entities, but the dialog still opens with a Nothing list.
        Dim selCams As Object = Me.FilterSelectionSet(TypeSel)
        Dim acDoc As Document = acadApp.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim BlkEle As String = ""
        Dim StringIn As String = ""
        Dim blkName As String = ""
        Dim blkHandle As String = ""
        Dim blkLegend As String = ""
        Dim number As Int16 = 1
        Dim IdObj_ As Object = Nothing

        ' The APOWER connection is opened on the first call only, and later calls reuse
        ' ConnApower.
        If ConnApower Is Nothing Then
            Dim ConnApwr As New Galravan.Library.Db.LibraryConnection
            With ConnApwr
                .TypeDb = "APOWER"
                ConnApower = .Galravan_OpenConnectionDB()
            End With

        End If

        ' Only "camera" has a branch. Other types still run the selection, but the method then
        ' returns without using it.
        Select Case TypeSel.ToLower
            Case "camera".ToLower
                Dim acTrans As Transaction

                If selCams IsNot Nothing Then
                    Dim objCamRegId As BlockReference

                    ' Reads pipe-separated element codes from the ObjetosCam key of the CampoVisao
                    ' section in the application's ini file.
                    BlkEle = ModFramework.Galravan_GetCfg("CampoVisao", "ObjetosCam", GetAppInstall() + My.Settings.File_IniApp)

                    ' Builds the contents of an SQL IN list and doubles any single quotes.
                    ' Example: "CAM1|CAM2" becomes "'CAM1','CAM2',", appending ")" gives "...',)",
                    ' and the replace removes ",)" to leave "'CAM1','CAM2'".
                    If BlkEle <> "" Then
                        For Each itm As String In BlkEle.Split("|")
                            StringIn = StringIn & "'" & itm.Replace("'", "''") & "',"
                        Next
                        StringIn = StringIn & ")"
                        StringIn = StringIn.Replace(",)", "")
                        StringIn = StringIn.Replace(")", "")
                    End If

                    ' A single transaction reads every selected reference. It is committed after
                    ' the loop even though nothing is modified.
                    acTrans = acCurDb.TransactionManager.StartTransaction()
                    Using acTrans
                        listOfIds_ = New ArrayList()
                        ' selCams is late-bound (Object), so GetObjectIds is resolved at run time
                        ' against the returned selection set.
                        For Each objCamId As ObjectId In selCams.GetObjectIds
                            ' CType throws if a selected entity is not a BlockReference.
                            objCamRegId = CType(acTrans.GetObject(objCamId, OpenMode.ForRead), BlockReference)
                            blkName = objCamRegId.Name.ToString
                            blkHandle = objCamRegId.Handle.ToString

                            IdObj_ = CType(objCamRegId, DBObject).ObjectId
                            blkLegend = ""
                            If objCamRegId.AttributeCollection Is Nothing = False Then
                                For Each objCamRegS As ObjectId In objCamRegId.AttributeCollection
                                    Dim Atrib As AttributeReference = TryCast(objCamRegS.GetObject(OpenMode.ForRead, False), AttributeReference)
                                    ' Only the "020" attribute counts. If its text is empty, the
                                    ' legend comes from AeleBase. If it has text, that text is the
                                    ' legend and the attribute loop stops.
                                    If Atrib.Tag = "020" Then
                                        If CType(Atrib, DBText).TextString = "" Then
                                            ' AeleBase is queried once per call, at the first
                                            ' empty "020" attribute, and only for the codes in
                                            ' StringIn. Later lookups filter that DataTable in
                                            ' memory.
                                            If TableApwr Is Nothing Then
                                                TableApwr = New DataTable
                                                Dim Adp As New OleDbDataAdapter("Select * From AeleBase Where CodEle in (" & StringIn & ")", ConnApower)
                                                Adp.Fill(TableApwr)
                                            End If
                                            If TableApwr.Select("CodEle = '" & blkName.Replace("'", "''") & "'").Length > 0 Then
                                                ' The legend is numbered with a running counter.
                                                ' Example: the first match gives "(1) -- " plus
                                                ' EleLeg and number becomes 2. References with no
                                                ' matching CodEle row get no legend and use no
                                                ' number.
                                                blkLegend = "(" & number & ") -- " & TableApwr.Select("CodEle = '" & blkName.Replace("'", "''") & "'")(0)("EleLeg")
                                                number = number + 1
                                            End If
                                        Else
                                            blkLegend = CType(Atrib, DBText).TextString
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If

                            ' Each entry is "ObjectId|handle|block name|legend". The legend stays
                            ' empty when there is no "020" attribute or no table match.
                            CType(listOfIds_, ArrayList).Add(objCamId.ToString & "|" & blkHandle.ToString & "|" & blkName & "|" & blkLegend)

                        Next

                        acTrans.Commit()
                    End Using
                    acTrans.Dispose()
                End If
                acTrans = Nothing

                ' The dialog is shown modally, and ArrayObject receives the collected strings.
                ModFramework.frm_Visao = New frmVisao
                With ModFramework.frm_Visao

                    .ArrayObject = listOfIds_
                    .ShowDialog()
                End With
            Case Else
        End Select

        ' The LISP caller always receives nil.
        Return Nothing


    End Function

#End Region
#Region "7 - Blocos - Funções e Propriedades De Blocos"

    ''' <summary>
    ''' Picks the ApwrDefault row by TypeFilter: camera uses CodDefault 1, captor and captorfiltro
    ''' use 2, areacaptor uses 3. Any other value gets no Where clause and uses the first row of the
    ''' whole table. When XDataApwr is given, entities must also carry XData for that application.
    ''' Returns the SelectionSet, or Nothing.
    ''' </summary>
    Public Function FilterSelectionSet(ByVal TypeFilter As String, Optional ByVal XDataApwr As String = "") As Object


        Dim ListObjDefault As New ArrayList
        Dim ListLayerArea As New ArrayList
        Dim LityBlk As New ArrayList
        Dim ConnApwr As New LibraryConnection
        Dim FilterPosition As Int16 = 0
        Dim selSetTotal As Object = Nothing

        Try

            ' If the cached connection is missing, a new one is requested. If that also fails, the
            ' method returns Nothing before building any filter.
            If Not TypeOf (ConnApwr_) Is OleDbConnection Then
                With ConnApwr
                    .PathDb = "APOWER_"
                    ConnApwr_ = .ReturnConn_DB_New()
                End With
            End If
            If Not TypeOf (ConnApwr_) Is OleDbConnection Then
                Return Nothing
            End If
            Dim TableDefault As New DataTable
            Dim RowApwrDefault As DataRow
            Dim WhereApwr As String = ""
            Dim ArrayBlk, ArrayLay, ArrayEle As Object
            Select Case TypeFilter
                Case "camera"
                    WhereApwr = WhereApwr & " Where CodDefault = 1"
                Case "captor", "captorfiltro"
                    WhereApwr = WhereApwr & " Where CodDefault = 2"
                Case "areacaptor"
                    WhereApwr = WhereApwr & " Where CodDefault = 3"
            End Select

            Dim Tableadp As New OleDbDataAdapter("Select * From ApwrDefault" & WhereApwr, CType(ConnApwr_, OleDbConnection))
            Tableadp.Fill(TableDefault)
            ' If no row matches, Rows(0) throws IndexOutOfRangeException. The Catch below handles
            ' only AutoCAD runtime exceptions, so this one reaches the caller.
            RowApwrDefault = TableDefault.Rows(0)

            ' Each column is a pipe-separated list: layers, entity type names (DXF group 0) and
            ' block names. Blank pieces are dropped, so "A||B|" yields A and B.
            ArrayLay = RowApwrDefault("DesLayer_Security").ToString.Split("|")
            ArrayBlk = RowApwrDefault("DesObject_Security").ToString.Split("|")
            ArrayEle = RowApwrDefault("CodEle_Security").ToString.Split("|")
            For Each itm As String In ArrayBlk
                If itm.ToString.Trim <> "" Then
                    ListObjDefault.Add(itm)
                End If
            Next
            For Each itm2 As String In ArrayLay
                If itm2.ToString.Trim <> "" Then
                    ListLayerArea.Add(itm2)
                End If
            Next
            For Each itm1 As String In ArrayEle
                If itm1.ToString.Trim <> "" Then
                    LityBlk.Add(itm1)
                End If
            Next

            Dim acadEditor As Autodesk.AutoCAD.EditorInput.Editor = _
               Autodesk.AutoCAD.ApplicationServices.Core. _
               Application.DocumentManager.MdiActiveDocument.Editor

            Dim selRes As Autodesk.AutoCAD.EditorInput.PromptSelectionResult

            Dim UpperLimit As Int16 = 0

            ' Each list adds one slot per item, plus two more for the "<OR" and "OR>" pair when it
            ' has more than one item. Example: 1 type, 2 layers, no blocks and no XData give 1 + 2
            ' + 2 = 5 slots.
            If Not ListObjDefault Is Nothing Then
                UpperLimit = UpperLimit + ListObjDefault.Count
                If ListObjDefault.Count > 1 Then UpperLimit = UpperLimit + 2
            End If
            If Not ListLayerArea Is Nothing Then
                UpperLimit = UpperLimit + ListLayerArea.Count
                If ListLayerArea.Count > 1 Then UpperLimit = UpperLimit + 2
            End If
            If Not LityBlk Is Nothing Then
                UpperLimit = UpperLimit + LityBlk.Count
                If LityBlk.Count > 1 Then UpperLimit = UpperLimit + 2
            End If
            If XDataApwr <> "" Then
                UpperLimit = UpperLimit + 1
            End If


            ' The array is sized to exactly the entries written below. Each list of two or more
            ' items is wrapped in an OR group. Example: 2 object names, 1 layer, 3 block names and
            ' an XData app give 11 entries.
            Dim FilterList1(0) As TypedValue
            Select Case TypeFilter
                Case "areacaptor"
                    ' areacaptor keeps only the first type entry and an optional XData entry,
                    ' because the loop below jumps out after one item.
                    ReDim FilterList1(If(XDataApwr <> "", 1, 0))
                Case Else
                    ReDim FilterList1(UpperLimit - 1)
            End Select


            ' areacaptor writes no "<OR". Its GoTo after the first item also skips the matching
            ' "OR>", so the filter stays balanced.
            If ListObjDefault.Count > 1 AndAlso TypeFilter <> "areacaptor" Then
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.Operator), "<OR")
                FilterPosition = FilterPosition + 1
            End If
            For Each item As String In ListObjDefault
                ' Group 0 is the DXF entity type name, such as INSERT.
                FilterList1(FilterPosition) = New TypedValue(CInt(0), item.ToString())
                FilterPosition = FilterPosition + 1
                ' Jumps past the layer and block groups straight to the XData entry.
                If TypeFilter = "areacaptor" Then
                    GoTo SelectionObjects
                End If
            Next
            If ListObjDefault.Count > 1 Then
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.Operator), "OR>")
                FilterPosition = FilterPosition + 1
            End If

            ' The groups are written one after another with no enclosing operator, and a selection
            ' filter ANDs them. An entity must therefore match one type, one layer and one block
            ' name.
            If ListLayerArea.Count > 1 Then
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.Operator), "<OR")
                FilterPosition = FilterPosition + 1
            End If
            For Each item2 As String In ListLayerArea
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.LayerName), item2.ToString())
                FilterPosition = FilterPosition + 1
            Next
            If ListLayerArea.Count > 1 Then
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.Operator), "OR>")
                FilterPosition = FilterPosition + 1
            End If
            If LityBlk.Count > 1 Then
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.Operator), "<OR")
                FilterPosition = FilterPosition + 1
            End If
            For Each item1 As String In LityBlk
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.BlockName), item1.ToString())
                FilterPosition = FilterPosition + 1
            Next
            If LityBlk.Count > 1 Then
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.Operator), "OR>")
                FilterPosition = FilterPosition + 1
            End If
SelectionObjects:
            If XDataApwr <> "" Then
                ' Group 1001 keeps only entities that have XData registered under this application
                ' name.
                FilterList1(FilterPosition) = New TypedValue(CInt(DxfCode.ExtendedDataRegAppName), XDataApwr)
                FilterPosition = FilterPosition + 1
            End If


            ' Assign the filter list to a SelectionFilter object
            Dim selFilter1 As New SelectionFilter(FilterList1)

            ' Request for objects to be selected in the drawing area
            selRes = acadEditor.SelectAll(selFilter1)

            ' If the prompt status is OK, objects were selected
            If selRes.Status = PromptStatus.OK Then
                ' SelectAll searches the whole drawing without prompting the user. If nothing
                ' matches, the status is not OK and Nothing is returned.
                selSetTotal = selRes.Value
                Return selSetTotal
            Else
                Return Nothing
            End If
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are shown here, and any other exception propagates.
            MsgBox("Não foi possível selecionar os objetos - FSel - " & ex.Message, MsgBoxStyle.Information, "Seleção")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Goes through the block table, skips layouts and anonymous blocks, and asks for a preview
    ''' icon where one is missing. Each available icon is saved as a bitmap named after its block
    ''' under Path, and the number saved is reported.
    ''' </summary>
    Public Function GenerateBlockPreviews(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim ed As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor
        Dim doc As Document = Nothing

        Try
            ' If the active document cannot be read, a message is written and the method stops.
            doc = acadApp.DocumentManager.MdiActiveDocument
        Catch
            ed.WriteMessage(vbLf & "Unable to read drawing.")
            Return Nothing
        End Try

        Dim db As Database = doc.Database
        Dim PathToSave As String = "E:\Home\"
        Dim FileToSave As String = "Teste.dwg"
        Dim Path As String = "E:\Home\"

        Dim iconCount As Integer
        iconCount = 0

        Using trans As Transaction = doc.TransactionManager.StartTransaction()

            Dim blkTable As BlockTable
            blkTable = trans.GetObject(db.BlockTableId, OpenMode.ForRead)

            'Iterate through the records in the block table
            Dim varOBJECT
            Dim CmdArgs As Object()
            Dim idObj As ObjectId
            Dim _btr As BlockTableRecord

            For Each itm In blkTable
                idObj = itm
                _btr = trans.GetObject(idObj, OpenMode.ForRead)

                ' GoTo Skip moves on to the next block table record.
                If _btr.IsLayout = True Or _btr.IsAnonymous = True Then
                    GoTo Skip
                End If

                'Check if the block already has a preview icon and try to generate one if it doesn't
                If _btr.PreviewIcon Is Nothing Then
                    ' The COM document is late-bound, so SendCommand is called through reflection.
                    ' The trailing line feed submits the block name to BLOCKICON.
                    varOBJECT = acadApp.DocumentManager.MdiActiveDocument.GetAcadDocument()
                    CmdArgs = New Object() {"_.BLOCKICON " & _btr.Name & vbLf}
                    varOBJECT.GetType().InvokeMember("SendCommand", System.Reflection.BindingFlags.InvokeMethod, Nothing, varOBJECT, CmdArgs)
                End If

                ' The icon is checked again after the command. Only blocks that end up with an
                ' icon are saved and counted.
                If _btr.PreviewIcon Is Nothing = False Then

                    'Get the icon and save it to disk if the directory exists
                    If Directory.Exists(Path) = False Then
                        Directory.CreateDirectory(Path)
                    End If

                    _btr.PreviewIcon.Save(Path & "\" & _btr.Name & ".bmp")

                    iconCount = iconCount + 1
                End If
Skip:
            Next
            trans.Commit()
        End Using

        MsgBox(String.Format(vbLf + "{0} block icons saved to ""{1}"".", iconCount, Path), MsgBoxStyle.Information, "Informação")
        Return Nothing

    End Function
    ''' <summary>
    ''' Inserts nothing directly. It builds a LISP call (InsertBlockEdit path x y z block tag type
    ''' handle scale) and queues it on the active document. It returns True once the call is queued,
    ''' not after the insertion runs.
    ''' </summary>
    Public Function InsertObj(ByVal PathDwg As String, Optional ByVal Pto As ArrayList = Nothing, Optional ByVal ArrayGroup As ArrayList = Nothing, Optional ByVal TypeInsert As String = "", Optional ByVal HandleTub As String = "", Optional ByVal TipoEscala As String = "PAPEL") As Object
        ' Backslashes are doubled because LISP strings treat a backslash as an escape, so C:\a.dwg
        ' becomes C:\\a.dwg.
        PathDwg = PathDwg.Replace("\", "\\")
        Dim strAllLine As String

        Dim IdXData As ResultBuffer = Nothing

        strAllLine = ""
        ' When Pto is Nothing, -1 is sent for each coordinate. Otherwise Pto must have at least
        ' three items.
        Dim X As Double = -1
        Dim Y As Double = -1
        Dim Z As Double = -1
        Dim BlkName As String = ""
        Dim TagName As String = ""
        Dim DwgBox As String = "F"

        If Not Pto Is Nothing Then
            X = Pto(0)
            Y = Pto(1)
            Z = Pto(2)
        End If
        ' Items 0 and 1 of ArrayGroup give the block name and the tag. Missing items leave empty
        ' strings.
        If Not ArrayGroup Is Nothing Then
            If ArrayGroup.Count >= 1 Then
                BlkName = ArrayGroup(0)
            End If
            If ArrayGroup.Count >= 2 Then
                TagName = ArrayGroup(1)
            End If

        End If
        Dim ScaleX As Double = 1
        Dim ScaleY As Double = 1
        Dim ScaleE As Double = 1
        ' Scale factors come from the USERR2 and USERR3 system variables, and each stays 1 when
        ' its value is not numeric.
        If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
            ScaleX = CDbl(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2"))
        End If
        If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
            ScaleY = CDbl(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3"))
        End If

        If TipoEscala = "" Then
            TipoEscala = "PAPEL"
        End If

        ' Example: with PAPEL, USERR2=50 and USERR3=0.02 give 1. Any other mode uses USERR2 alone,
        ' giving 50. A zero result, for instance when USERR3 is 0, becomes 0.05.
        If TipoEscala = "PAPEL" Then
            ScaleE = ScaleX * ScaleY
        Else
            ScaleE = ScaleX
        End If
        If ScaleE = 0 Then
            ScaleE = 0.05
        End If
        ' Invariant culture makes numbers use "." whatever the locale. String arguments are quoted
        ' but their contents are not escaped.
        strAllLine = "(InsertBlockEdit " & Chr(34) & PathDwg & Chr(34) & " " & X.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & Y.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & Z.ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & Chr(34) & BlkName & Chr(34) & " " & Chr(34) & TagName & Chr(34) & " " & Chr(34) & TypeInsert & Chr(34) & " " & Chr(34) & HandleTub & Chr(34) & " " & ScaleE.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
        ' The trailing carriage return submits the expression to the command line.
        strAllLine = strAllLine & vbCr
        Try
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            ' The string is queued and runs once AutoCAD is idle, with echo turned off. An
            ' exception here returns False after a message.
            doc.SendStringToExecute(strAllLine, True, False, False)
            Return True
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns the XData stored on the entity under adsAppName, or Nothing when it has none or any
    ''' error occurs.
    ''' </summary>
    Public Function GetXData(ByVal Id As ObjectId, ByVal adsAppName As String) As ResultBuffer
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim trans As Transaction = db.TransactionManager.StartTransaction
        Dim ed As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor

        Try

            If IsDBNull(Id) Then
                Dim opt As PromptEntityOptions = New PromptEntityOptions("Selecione o objeto : ")
                Dim res As PromptEntityResult = ed.GetEntity(opt)
            End If

            ' The entity is opened for write. The transaction is committed only when data is
            ' found. Otherwise it is disposed without a commit, which aborts it.
            Dim e As Entity = trans.GetObject(Id, OpenMode.ForWrite)
            Dim data As ResultBuffer = e.GetXDataForApplication(adsAppName)

            If data Is Nothing Then
                Return Nothing
            Else
                trans.Commit()
                Return data
            End If

        Catch
            Return Nothing
        Finally
            ' Disposal runs on every path, including after Commit.
            trans.Dispose()
        End Try


    End Function

#End Region
End Class
