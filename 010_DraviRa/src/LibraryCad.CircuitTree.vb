' Builds in-memory maps of an electrical circuit layout in AutoCAD and hands them to AutoLISP
' through DataTable fields that the methods share. getGroupIds scans drawing groups carrying APWR
' xdata into DtTub, one row per group with the two object handles it links, and the
' CircuitoAutomatico command uses that table to find the groups touching a picked panel.
' CircuitoAuto_CreateTree is meant to be called repeatedly from Lisp: each call appends tube rows
' to DtMapeamento and then takes the most recently added unvisited row, so pending rows are
' consumed last-in, first-out. MapCircuit_Object fills DtCircuito from "handle@circuit@return"
' strings. CircuitoAuto_TubWithReturn returns the handles in Dt_HandleTub_Circ grouped by circuit
' as nested Lisp lists.
Imports Galravan.Library.Log
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Runtime
Partial Public Class LibraryCad : Implements IExtensionApplication
    ''' <summary>
    ''' Tree rows built by CircuitoAuto_CreateTree. The table persists between Lisp calls and is
    ''' only reset when a call's first argument is "0".
    ''' </summary>
    Public DtMapeamento As DataTable
    ''' <summary>
    ''' One row per APWR-tagged group, rebuilt from scratch on every getGroupIds call.
    ''' </summary>
    Public DtTub As DataTable
    ''' <summary>
    ''' Handle-to-circuit rows, replaced wholesale by each MapCircuit_Object call.
    ''' </summary>
    Public DtCircuito As DataTable

    <CommandMethod("CircuitoAutomatico")>
    Public Sub SelectQdc_CircuitoAuto()
        Dim trans As Transaction
        Dim block As BlockTable
        Dim intcont As Short
        Dim dbcircuito As Database

        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        ed = DocumentManager.MdiActiveDocument.Editor

        Dim p1Res As PromptEntityResult
        p1Res = ed.GetEntity("Selecione o quadro principal : ")
        If p1Res.Status <> PromptStatus.OK Then Exit Sub

        ' Refreshes DtTub before the lookup below, so the search reflects the groups currently in
        ' the drawing rather than a previous run.
        getGroupIds()

        Dim obj As ObjectId = p1Res.ObjectId
        dbcircuito = HostApplicationServices.WorkingDatabase
        trans = dbcircuito.TransactionManager.StartTransaction()
        intcont = 0
        Dim Handle_Qdc As String
        Dim IdGroup As String = ""
        Dim Handleobj2 As String = ""
        dbcircuito = HostApplicationServices.WorkingDatabase
        Using trans
            block = DirectCast(trans.GetObject(dbcircuito.BlockTableId, OpenMode.ForRead), BlockTable)
            Try
                Dim strIdGroup As String = ""
                Dim objBref As BlockReference = trans.GetObject(obj, OpenMode.ForRead)
                ' Handles are hexadecimal strings with no quotes, so concatenating them into the
                ' DataTable filter needs no escaping.
                Handle_Qdc = objBref.Handle.ToString
                ' A panel can appear at either end of a group's link, so both handle columns are
                ' matched.
                If DtTub.Select("HandleObj1 = '" & Handle_Qdc & "' OR HandleObj2 = '" & Handle_Qdc & "'").Length > 0 Then
                    Dim rowx As DataRow
                    For Each row In DtTub.Select("HandleObj1 = '" & Handle_Qdc & "' OR HandleObj2 = '" & Handle_Qdc & "'")
                        rowx = row
                        ' Only the first matching row sets the group handle; later rows leave it
                        ' unchanged.
                        If strIdGroup = "" Then strIdGroup = rowx("HandleGroup")
                        If intcont = 0 Then
                            intcont = 1
                        Else
                        End If

                        ' The first matching row supplies IdGroup from its HandleObj1, and the
                        ' second row supplies Handleobj2. Any rows after that change neither
                        ' value.
                        If IdGroup = "" Then
                            If IdGroup = "" Then IdGroup = rowx("Handleobj1")
                        Else
                            If Handleobj2 = "" Then
                                Handleobj2 = rowx("Handleobj2")
                            End If
                        End If
                        ' DtMapeamento may still be Nothing if no Lisp call has created it yet.
                        If DtMapeamento Is Nothing Then DtMapeamento = CreateDataTable("mapeamento")
                        Dim RowMapeamento As DataRow
                        RowMapeamento = DtMapeamento.NewRow
                        RowMapeamento.Item("Qdc") = ""
                        RowMapeamento.Item("Chave") = ""
                        RowMapeamento.Item("HandleTub") = ""
                        RowMapeamento.Item("HandleObj") = ""
                        RowMapeamento.Item("Flag") = "F"
                    Next
                Else
                    MsgBox("Não achou")
                End If
            Catch ex As Exception
                ed.WriteMessage(vbLf & ex.Message)
            End Try
            ' The commit is reached whether or not the catch ran, because the catch only reports
            ' the message.
            trans.Commit()
        End Using
    End Sub

    <CommandMethod("getGroupIds")>
    Public Sub getGroupIds()
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        ed = DocumentManager.MdiActiveDocument.Editor

        Dim dbGroups As Database
        dbGroups = HostApplicationServices.WorkingDatabase
        Dim tx As Transaction = dbGroups.TransactionManager.StartTransaction
        DtTub = Nothing
        DtTub = CreateDataTable("mapeamento_tub")

        Try
            Dim groupsList As New ArrayList()

            ' Groups live in the ACAD_GROUP entry of the named objects dictionary. If that entry
            ' is absent, the indexer throws.
            Dim dictGroup As DBDictionary = tx.GetObject(dbGroups.NamedObjectsDictionaryId, OpenMode.ForRead)
            Dim dictionary As DBDictionary = tx.GetObject(dictGroup("ACAD_GROUP"), OpenMode.ForRead)

            Dim currentGroup As Group

            Dim objId As Object
            For Each objId In dictionary
                Dim dbEntry As DBDictionaryEntry
                ' Each entry is re-read by its key to open the Group object itself.
                currentGroup = tx.GetObject(dictionary(CType(objId, DBDictionaryEntry).Key.ToString()), OpenMode.ForRead)
                groupsList.Add(currentGroup.Name.ToString())
                ' Only groups with xdata registered under APWR produce a row; every other group
                ' contributes only its name to groupsList.
                Dim bf As Object = currentGroup.GetXDataForApplication("APWR")
                dbEntry = objId
                If bf IsNot Nothing Then
                    Dim Row As DataRow
                    Row = DtTub.NewRow
                    Row("HandleGroup") = currentGroup.Handle.ToString
                    Row("ObjectIdGroup") = currentGroup.ObjectId.ToString
                    Row("HandleTub") = ""
                    For Each tv As Object In CType(bf, ResultBuffer).AsArray()
                        Dim row2 As TypedValue = tv
                        ' Group code 1005 marks an xdata database handle. The first such value
                        ' fills HandleObj1, the second fills HandleObj2, and any further handles
                        ' are ignored.
                        If row2.TypeCode = 1005 Then
                            If Row("HandleObj1") Is DBNull.Value Then
                                Row("HandleObj1") = CType(tv, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                            Else
                                If Row("HandleObj2") Is DBNull.Value Then
                                    Row("HandleObj2") = CType(tv, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                                End If
                            End If
                        End If
                    Next
                    DtTub.Rows.Add(Row)
                End If
            Next
            ' The commit only happens if the whole scan succeeds. Only AutoCAD runtime exceptions
            ' are caught here; any other exception leaves the method after the Finally has
            ' disposed the transaction.
            tx.Commit()

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox(ex.Message)
        Finally
            tx.Dispose()
        End Try
    End Sub

    <LispFunction("CircuitoAuto_CreateTree")>
    Public Function CircuitoAuto_CreateTree(rbf As ResultBuffer) As ResultBuffer
        Dim rb As ResultBuffer = New ResultBuffer
        Dim Count As Short = 0
        Dim Circuito_Lista As New ArrayList
        Dim intcont As Short = 0
        Dim strHandle_Qdc As String = ""
        Dim strHandle_Obj As String = ""
        Dim strHandle_Tub As String = ""
        Dim intcont_mapear As Short = 1
        Dim strCircObj As String = ""
        Dim strCircObj_CALC As String = ""
        Dim strEhTomada As String = "T"
        Dim strLuminaria As String = "N|"
        Dim intRow As Integer = 0
        Try

            ' Arguments are read by position, with list markers 5016 and 5017 skipped. The order
            ' is: panel key, object handle, object circuit, EhTomada, Luminaria, then any number
            ' of tube entries of the form "handle|nextCircuit".
            For Each result As Object In rbf.AsArray()
                If CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).TypeCode <> 5016 And CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).TypeCode <> 5017 Then
                    Select Case intcont
                        Case = 0
                            strHandle_Qdc = CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                            intcont = intcont + 1
                            'Começa com criação de dataTable para mapear objetos
                            If strHandle_Qdc = "0" Then
                                If DtMapeamento Is Nothing Then
                                    DtMapeamento = New DataTable
                                    DtMapeamento = CreateDataTable("mapeamento")
                                Else
                                    DtMapeamento.Rows.Clear()
                                End If
                            End If
                        Case = 1
                            strHandle_Obj = CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                            intcont = intcont + 1

                            ' A panel key and an object handle both equal to "F" (in any case)
                            ' signal the final call. No rows are added, and the pending-row search
                            ' below runs on what is already stored.
                            If strHandle_Qdc.ToString.ToLower = "F".ToLower And strHandle_Obj.ToString.ToLower = "F".ToLower Then Exit For 'Se os dois handles forem findados, significa que é a última rotina.
                        Case = 2
                            strCircObj = CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                            intcont = intcont + 1
                        Case = 3
                            strEhTomada = CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                            intcont = intcont + 1
                        Case = 4
                            strLuminaria = CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                            intcont = intcont + 1
                        Case Else
                            strHandle_Tub = CType(result, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                            ' When this tube is already mapped for this object, the method stops
                            ' reading arguments. Tube entries after it in the same call are not
                            ' recorded. If no table exists yet, the Select throws and the catch
                            ' returns Nothing.
                            If DtMapeamento.Select("HandleTub = '" & strHandle_Tub.Split("|")(0) & "' AND HandleObj = '" & strHandle_Obj & "'").Length > 0 Then Exit For
                            Dim Row As DataRow = DtMapeamento.NewRow
                            Row.Item("Qdc") = ""

                            ' Child keys nest under the given panel key. For example, panel key
                            ' "2.1" with two tubes yields "2.1.1" and "2.1.2", while panel key "0"
                            ' yields "1" and "2".
                            If strHandle_Qdc = "0" Then
                                Row.Item("Chave") = intcont_mapear
                            Else
                                Row.Item("Chave") = strHandle_Qdc + "." + intcont_mapear.ToString
                            End If
                            intRow = intRow + 1
                            intcont_mapear = intcont_mapear + 1
                            Row.Item("Handletub") = strHandle_Tub.Split("|")(0)
                            Row.Item("Handleobj") = strHandle_Obj
                            Row.Item("Circobj") = strCircObj
                            Row.Item("Flag") = "F"
                            Row.Item("EhTomada") = strEhTomada
                            Row.Item("Luminaria") = strLuminaria
                            Row.Item("CircObj_Original") = strCircObj
                            Row.Item("EhUltimaTub") = "F"
                            ' The text after the pipe is the next circuit. Without a pipe, the
                            ' fixed marker "AENGENOC" is stored instead.
                            If strHandle_Tub.Split("|").Count >= 2 Then
                                Row.Item("CircObj_Prox") = strHandle_Tub.Split("|")(1)
                            Else
                                Row.Item("CircObj_Prox") = "AENGENOC"
                            End If
                            ' TamChave stores the key length. For example, "2.1.3" gives 5, which
                            ' reflects how deep the key is nested.
                            Row.Item("TamChave") = Row("Chave").ToString.Length
                            DtMapeamento.Rows.Add(Row)
                            intcont = intcont + 1
                            strHandle_Tub = strHandle_Tub.Split("|")(0)
                    End Select
                End If

            Next
            intRow = 1
            With DtMapeamento
                ' The last row returned for Flag 'F' is marked 'T' and returned. As a result, rows
                ' added by the latest call are visited before older pending rows.
                Dim dataOrder As DataRow() = DtMapeamento.Select("Flag = 'F'")
                Dim max = dataOrder.Count - 1
                If dataOrder.Count > 0 Then
                    dataOrder(max).BeginEdit()
                    dataOrder(max).Item("Flag") = "T"
                    dataOrder(max).EndEdit()
                    strHandle_Obj = dataOrder(max).Item("Handleobj")
                    strHandle_Tub = dataOrder(max).Item("Handletub")
                    strHandle_Qdc = dataOrder(max).Item("Chave")
                Else
                    ' When no unvisited row is left, all three results are "F", which marks the
                    ' end of the walk.
                    strHandle_Obj = "F"
                    strHandle_Tub = "F"
                    strHandle_Qdc = "F"
                End If
            End With
            ' Ensures that a tube value of "" alongside "F" handles is still reported as "F".
            If strHandle_Obj = "F" And strHandle_Qdc = "F" And strHandle_Tub = "" Then
                strHandle_Tub = "F"
            End If

            With rb
                ' The result is one Lisp list: (objectHandle tubeHandle key).
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.Text, strHandle_Obj.ToString))
                .Add(New TypedValue(LispDataType.Text, strHandle_Tub.ToString))
                .Add(New TypedValue(LispDataType.Text, strHandle_Qdc.ToString))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With
            Return rb
        Catch ex As Exception
            ' On any failure, the error is logged and Lisp receives nil.
            LibraryError.CreateErrorGalravan(Err(), "Error getlist for class return - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad005", False)
            Return Nothing
        End Try
    End Function

    <LispFunction("MapCircuit_Object")>
    Public Function MapCircuit_Object(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim strHandle As String = ""
        Dim strCircuit As String = ""
        Try
            DtCircuito = Nothing
            DtCircuito = New DataTable
            DtCircuito = CreateDataTable("handlecircuito")

            Dim rbItem As [Object]
            ' Each item is "handle@circuit" or "handle@circuit@return". Empty strings and strings
            ' without an "@" are skipped.
            For Each rbItem In rbf.AsArray()
                If CType(rbItem, Autodesk.AutoCAD.DatabaseServices.TypedValue).TypeCode <> 5016 And CType(rbItem, Autodesk.AutoCAD.DatabaseServices.TypedValue).TypeCode <> 5017 Then
                    strHandle = CType(rbItem, Autodesk.AutoCAD.DatabaseServices.TypedValue).Value.ToString
                    If strHandle.ToString <> "" And strHandle.ToString.Split("@").Length >= 2 Then
                        Dim Row As DataRow = DtCircuito.NewRow
                        Row.Item("Handle") = strHandle.ToString.Split("@")(0)
                        Row.Item("Circuito") = strHandle.ToString.Split("@")(1)
                        ' The return part is made to end with "|" and then has "||" collapsed. For
                        ' example, "1A3@C2@7F|8B" becomes Handle 1A3, Circuito C2 and Retorno
                        ' "7F|8B|".
                        If UBound(strHandle.ToString.Split("@")) >= 2 Then
                            strCircuit = strHandle.ToString.Split("@")(2)
                            If Not strCircuit.EndsWith("|") Then
                                strCircuit = strCircuit & "|"
                            End If
                            Row.Item("Retorno") = strCircuit.ToString.Replace("||", "|")
                        Else
                            Row.Item("Retorno") = ""
                        End If
                        DtCircuito.Rows.Add(Row)
                    End If
                End If
            Next
            ' The table is the only output; Lisp always receives nil, including after an error.
            Return Nothing
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err(), "Error getlist for circuit handles - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad005", False)
            Return Nothing
        End Try
    End Function

    <LispFunction("CircuitoAuto_TubWithReturn")>
    Public Function CircuitoAuto_TubWithReturn(rbf As ResultBuffer) As ResultBuffer
        Dim rb As ResultBuffer
        rb = New ResultBuffer
        Dim dvCircuitoRetorno As DataView = New DataView(Dt_HandleTub_Circ)
        Dim strCirc As String = ""
        Dim boolCircMudouOrdem As Boolean = False
        Try
            ' A missing or empty source table makes the function return nil to Lisp.
            If Dt_HandleTub_Circ Is Nothing OrElse Dt_HandleTub_Circ.Rows.Count <= 0 Then Return Nothing

            ' Sorting by circuit puts rows of the same circuit next to each other, so each circuit
            ' needs only one sublist. Rows with an empty circuit sort first and go straight into
            ' the outer list.
            dvCircuitoRetorno.Sort = "Circuito ASC"
            With rb
                .Add(New TypedValue(LispDataType.ListBegin))
                For Each row As DataRow In dvCircuitoRetorno.ToTable().Rows
                    ' Because the rows are sorted, a change of circuit closes the current sublist.
                    ' For example, rows (h1,""), (h2,C1), (h3,C1) and (h4,C2) produce (h1 (C1 h2
                    ' h3) (C2 h4)).
                    If (strCirc <> "" And row("Circuito").ToString <> strCirc) Then
                        .Add(New TypedValue(LispDataType.ListEnd))
                        strCirc = ""
                    End If
                    If (strCirc = "" And row("Circuito").ToString <> "") Then
                        .Add(New TypedValue(LispDataType.ListBegin))
                        strCirc = row("Circuito").ToString
                        .Add(New TypedValue(LispDataType.Text, strCirc))
                    End If
                    .Add(New TypedValue(LispDataType.Text, row("Handle").ToString))
                Next
                ' When a sublist is open, the first marker closes it, and the second closes the
                ' outer list.
                If strCirc <> "" Then .Add(New TypedValue(LispDataType.ListEnd))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With
            Return rb
        Catch ex As Exception
            ' On any failure, the error is logged and Lisp receives nil.
            LibraryError.CreateErrorGalravan(Err(), "Error return order list ret - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad016", False)
            Return Nothing
        End Try
    End Function

End Class
