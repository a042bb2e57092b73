Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class LibrarySymbol

    ''' <summary>
    ''' Ids dos objetos do desenho com XData da aplicação appName, filtrados pelo tipo de objeto
    ''' ("xdata", "qdc": TypeValue é o tipo DXF, como INSERT) ou pelo layer ("lay": TypeValue é o
    ''' nome do layer). Nothing quando nenhum objeto é encontrado.
    ''' </summary>
    Public Function SelectObject_SelectWithXData(ByVal appName As String, ByVal TypeFilter As String, ByVal TypeValue As String) As ObjectId()
        Dim ed As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim Filter As New List(Of TypedValue)
        Filter.Add(New TypedValue(CInt(DxfCode.ExtendedDataRegAppName), appName))
        ' With an empty TypeValue only the XData application filter applies. Any TypeFilter other
        ' than "lay" (compared in lower case) treats TypeValue as the object type code, so
        ' "INSERT" keeps only block references.
        If TypeValue <> "" Then
            If LCase(TypeFilter) = "lay" Then
                Filter.Add(New TypedValue(CInt(DxfCode.LayerName), TypeValue))
            Else
                Filter.Add(New TypedValue(CInt(DxfCode.Start), TypeValue))
            End If
        End If
        ' SelectAll scans the whole drawing without prompting the user. The filter entries are
        ' combined, so an object must match every one of them.
        Dim Result As PromptSelectionResult = ed.SelectAll(New SelectionFilter(Filter.ToArray))
        ' A failed or empty selection returns Nothing rather than an empty array, so callers must
        ' test for Nothing, as ACAD_ApwrLMat_Retorno does.
        If Result.Status <> PromptStatus.OK OrElse Result.Value Is Nothing Then Return Nothing
        Return Result.Value.GetObjectIds()
    End Function

    ''' <summary>
    ''' Descrição do objeto escolhido pelo usuário: o código do elemento (índice 2 do XData da
    ''' aplicação) é procurado no cadastro (AeleBase) e sua legenda é escrita no editor.
    ''' </summary>
    Public Sub ReadObjectDescription()
        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor
        Dim per As PromptEntityResult = ed.GetEntity(vbLf & "Selecione o objeto: ")
        If per.Status <> PromptStatus.OK Then Exit Sub
        Dim XDataObj As ResultBuffer
        Using tr As Transaction = doc.TransactionManager.StartTransaction
            ' The XData is read inside a short transaction, and the returned buffer is still used
            ' after the commit.
            XDataObj = tr.GetObject(per.ObjectId, OpenMode.ForRead).GetXDataForApplication(My.Settings.XDataName_Power)
            tr.Commit()
        End Using
        ' At least three items are needed because index 2 holds the element code. An object
        ' without this application's XData gives Nothing and gets the same message.
        If XDataObj Is Nothing OrElse XDataObj.AsArray.Length <= 2 Then
            ed.WriteMessage(vbLf & "O objeto selecionado não é um objeto do software.")
            Exit Sub
        End If
        Dim CodEle As String = XDataObj.AsArray(2).Value.ToString
        ' A row of Nothing means the code has no record, which is reported instead of the legend.
        Dim RowEle As DataRow = GetRow_CodEle(CodEle)
        If RowEle Is Nothing Then
            ed.WriteMessage(vbLf & "Elemento " & CodEle & " não cadastrado.")
        Else
            ed.WriteMessage(vbLf & CodEle & " - " & RowEle("EleLeg").ToString)
        End If
    End Sub

    ''' <summary>
    ''' Arquivo dos materiais do desenho, na pasta do projeto, lido pela lista de materiais (APWRMAT).
    ''' </summary>
    Public Const FileMat_Out As String = "ApwrLMat.txt"

    ''' <summary>
    ''' Grava os materiais do desenho para a lista de materiais (FileMat_Out): uma linha por símbolo
    ''' (XData XDataName_Power, quantidade 1) e por tubulação (comprimento horizontal em metros),
    ''' "CodEle|CodClas|LadoA|LadoB|Seção|NCond|Tipo|Quantidade|Field1|Field2".
    ''' </summary>
    Public Sub ACAD_ApwrLMat_Retorno()
        Dim LbRef As New LibraryReference
        ' The project folder is the install folder plus the current project name. If that folder
        ' is missing, nothing is written.
        Dim PathProject As String = GetAppInstall() & LbRef.Return_TactualProject
        If My.Computer.FileSystem.DirectoryExists(PathProject) = False Then Exit Sub

        ' Unidade do desenho (cfg do desenho): mm e cm são levados a metros.
        Dim FactorUnit As Double = 1
        ' The unit setting comes from a .cfg file named after the current drawing, inside the
        ' project folder.
        Dim ArchiveLocation As String = PathProject & "\" & LbRef.Return_TactualDrawing & ".cfg"
        If My.Computer.FileSystem.FileExists(ArchiveLocation) Then
            ' A missing file or any other unit leaves the factor at 1, so lengths are written
            ' unchanged. With "mm", a length of 2500 becomes 2.5.
            Select Case Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", ArchiveLocation).ToString.Trim.ToLower
                Case "mm" : FactorUnit = 1 / 1000
                Case "cm" : FactorUnit = 1 / 100
            End Select
        End If

        Dim ListMat As New List(Of String)
        Dim ObjIds() As ObjectId = SelectObject_SelectWithXData(My.Settings.XDataName_Power, "xdata", "INSERT")
        If ObjIds IsNot Nothing Then
            Using tr As Transaction = Core.Application.DocumentManager.MdiActiveDocument.TransactionManager.StartTransaction
                For Each ObjId As ObjectId In ObjIds
                    Dim XDataObj As ResultBuffer = tr.GetObject(ObjId, OpenMode.ForRead).GetXDataForApplication(My.Settings.XDataName_Power)
                    ' Index 2 gives CodEle and index 1 gives CodClas. Each block counts as
                    ' quantity 1 in the eighth of the ten fields. Blocks with fewer than three
                    ' XData items are skipped.
                    If XDataObj.AsArray.Length > 2 Then ListMat.Add(String.Join("|", {XDataObj.AsArray(2).Value.ToString, XDataObj.AsArray(1).Value.ToString, "", "", "", "", "", "1", "", ""}))
                Next
                tr.Commit()
            End Using
        End If

        Dim DtTub As DataTable = New LibraryTubulacao().ACAD_ReturnList_InfoTubulacao("")
        If DtTub IsNot Nothing Then
            ' ToTable(True, ...) keeps only distinct rows over these four columns. Repeated rows
            ' for the same conduit therefore add its length once. Example: CompH 3500 with "cm"
            ' becomes 35.
            For Each RowTub As DataRow In DtTub.DefaultView.ToTable(True, "HandleObj", "CodEle", "CodClas", "CompH").Rows
                ' The invariant culture writes the length with a dot decimal, whatever the
                ' machine's regional setting.
                ListMat.Add(String.Join("|", {RowTub("CodEle").ToString, RowTub("CodClas").ToString, "", "", "", "", "", (CDbl(RowTub("CompH")) * FactorUnit).ToString(Globalization.CultureInfo.InvariantCulture), "", ""}))
            Next
        End If

        ' The file is overwritten on each run, even when the list is empty.
        IO.File.WriteAllLines(PathProject & "\" & FileMat_Out, ListMat, System.Text.Encoding.Default)
    End Sub

    ''' <summary>
    ''' Vista 3D das subidas e descidas: em cada tubulação, uma linha vertical no objeto inicial e
    ''' no final, da altura do objeto até a altura da tubulação (CompV).
    ''' </summary>
    Public Function ACAD_SetAll3dSettingsTub_Vert()
        ' CountM counts the groups visited, so the error message shows how far the loop got before
        ' failing.
        Dim CountM As Double = 0
        Dim acDoc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim LibTub As New LibraryTubulacao
        Try
            Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                Dim gs As DBDictionary = acTrans.GetObject(acCurDb.NamedObjectsDictionaryId, OpenMode.ForRead)
                ' Groups are kept in the ACAD_GROUP dictionary inside the named objects
                ' dictionary.
                Dim GroupDict As DBDictionary = acTrans.GetObject(gs.GetAt("ACAD_GROUP"), OpenMode.ForRead)
                ' Model space is opened for write because the vertical lines are appended to it.
                Dim ModelSpace As BlockTableRecord = acTrans.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(acCurDb), OpenMode.ForWrite)
                For Each newAdd As DBDictionaryEntry In GroupDict
                    CountM += 1
                    Dim Gr As Group = acTrans.GetObject(newAdd.Value, OpenMode.ForRead)
                    Dim Data As ResultBuffer = Gr.GetXDataForApplication(My.Settings.FolderApp_Name)
                    ' Only groups carrying at least four XData items for FolderApp_Name are
                    ' treated as conduits.
                    If Data Is Nothing OrElse Data.AsArray.Length < 4 Then Continue For
                    Dim Fields As Dictionary(Of String, String) = LibTub.ReturnFields_Tubulacao(Data.AsArray)
                    If Not Fields.ContainsKey(My.Settings.Tub_PropComprVertical) OrElse Not IsNumeric(Fields(My.Settings.Tub_PropComprVertical)) Then Continue For
                    ' The numeric text is converted implicitly to Double. It is the Z coordinate
                    ' where each vertical line ends.
                    Dim AlturaTub As Double = Fields(My.Settings.Tub_PropComprVertical)
                    Dim LayerTub As String = ""
                    ' The lines take the layer of the group's first entity. An empty group leaves
                    ' them on the current layer.
                    If Gr.NumEntities > 0 Then LayerTub = CType(acTrans.GetObject(Gr.GetAllEntityIds()(0), OpenMode.ForRead), Entity).Layer

                    For Each NameField As String In {My.Settings.Tub_ObjInicial, My.Settings.Tub_ObjFinal}
                        ' A value of "0" or an empty value means that end of the conduit has no
                        ' object.
                        If Not Fields.ContainsKey(NameField) OrElse Fields(NameField) = "0" OrElse Fields(NameField) = "" Then Continue For
                        ' The stored handle is hexadecimal text, so "2A" becomes 42. Ends that are
                        ' not block references are skipped.
                        Dim ObjEnd As BlockReference = TryCast(acTrans.GetObject(acCurDb.GetObjectId(False, New Handle(Convert.ToInt64(Fields(NameField), 16)), 0), OpenMode.ForRead), BlockReference)
                        If ObjEnd Is Nothing Then Continue For
                        Dim AlturaObj As Object = ACAD_ReturnAltura_Object(Fields(NameField), Nothing)
                        ' A non-numeric object height makes the line start at Z = 0.
                        If Not IsNumeric(AlturaObj) Then AlturaObj = 0
                        ' The line is vertical at the block's X and Y, running from the object
                        ' height to the conduit height.
                        Dim LineVert As New Line(New Autodesk.AutoCAD.Geometry.Point3d(ObjEnd.Position.X, ObjEnd.Position.Y, CDbl(AlturaObj)), New Autodesk.AutoCAD.Geometry.Point3d(ObjEnd.Position.X, ObjEnd.Position.Y, AlturaTub))
                        If LayerTub <> "" Then LineVert.Layer = LayerTub
                        ModelSpace.AppendEntity(LineVert)
                        acTrans.AddNewlyCreatedDBObject(LineVert, True)
                    Next
                Next
                ' There is a single commit for all groups. An exception before it leaves the
                ' transaction uncommitted, so no lines are added.
                acTrans.Commit()
            End Using
            Return True
        Catch ex As Exception
            ' The failure is logged with the group count and the method returns False instead of
            ' throwing.
            Call LibraryError.CreateErrorGalravan(ex, "Restrição ao atualizar as informações 3D das subidas e descidas das tubulações do projeto - (" & CountM.ToString & ") " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol005", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

End Class
