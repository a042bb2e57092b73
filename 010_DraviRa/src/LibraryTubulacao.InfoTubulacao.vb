Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class LibraryTubulacao

    ''' <summary>
    ''' Tabela completa das tubulações do desenho (mVar_DtTubulacao_FULL): uma linha por circuito
    ''' de cada grupo de tubulação (XData da aplicação), com o comprimento horizontal (polilinhas do
    ''' grupo), o vertical (CompV) e as alturas dos objetos inicial e final, em unidades do desenho.
    ''' Sem QuadroCirc, todas as tubulações; com ele, só as do quadro (índice 3 do XData).
    ''' </summary>
    Public Function ACAD_ReturnList_InfoTubulacao(ByVal QuadroCirc As String) As Object

        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim LibrarySym As New LibrarySymbol

        Try
            ' Each call replaces the shared table mVar_DtTubulacao_FULL with a new one, so rows
            ' from an earlier call are discarded. On success the same object is returned.
            mVar_DtTubulacao_FULL = CreateDataTable("tubulacaofull")

            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim dict As DBDictionary = tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead)
                Dim groupDict As DBDictionary = tr.GetObject(dict("ACAD_GROUP"), OpenMode.ForRead)

                For Each groupEntry As DBDictionaryEntry In groupDict
                    Dim group As Group = tr.GetObject(groupDict(groupEntry.Key.ToString()), OpenMode.ForRead)
                    ' Only groups that carry XData for the application name are treated as pipe
                    ' groups. Every other group in ACAD_GROUP is skipped.
                    Dim ResultXData As ResultBuffer = group.GetXDataForApplication(My.Settings.FolderApp_Name)
                    If ResultXData Is Nothing Then Continue For
                    Dim XDataTub As TypedValue() = ResultXData.AsArray
                    ' At least four values are required because indexes 1 to 3 (class code,
                    ' element code and panel) are read below. Shorter XData is skipped.
                    If XDataTub.Length < 4 Then Continue For
                    If QuadroCirc <> "" AndAlso XDataTub(3).Value.ToString <> QuadroCirc Then Continue For

                    Dim Fields As Dictionary(Of String, String) = ReturnFields_Tubulacao(XDataTub)
                    ' A missing field defaults to "0". Below, that means no start or end object
                    ' and a vertical length of zero.
                    Dim HandleIni As String = If(Fields.ContainsKey(My.Settings.Tub_ObjInicial), Fields(My.Settings.Tub_ObjInicial), "0")
                    Dim HandleFim As String = If(Fields.ContainsKey(My.Settings.Tub_ObjFinal), Fields(My.Settings.Tub_ObjFinal), "0")
                    Dim CompV As String = If(Fields.ContainsKey(My.Settings.Tub_PropComprVertical), Fields(My.Settings.Tub_PropComprVertical), "0")
                    ' A vertical length that is present but not numeric is also reduced to "0".
                    If Not IsNumeric(CompV) Then CompV = "0"

                    ' Um objeto inicial ou final "0" é nenhum: altura 0.
                    Dim AlturaIni As Object = If(HandleIni <> "0", LibrarySym.ACAD_ReturnAltura_Object(HandleIni, Nothing), 0)
                    Dim AlturaFim As Object = If(HandleFim <> "0", LibrarySym.ACAD_ReturnAltura_Object(HandleFim, Nothing), 0)
                    ' The height lookup can return a value that is not numeric. Such a value is
                    ' stored as 0.
                    If Not IsNumeric(AlturaIni) Then AlturaIni = 0
                    If Not IsNumeric(AlturaFim) Then AlturaFim = 0

                    ' CompH adds up the lengths of the polylines, lines and arcs in the group, and
                    ' other entity types add nothing. For example, a 12.5 polyline and a 3.0 arc
                    ' give 15.5.
                    Dim CompH As Double = 0
                    For Each ObjIdEnty As ObjectId In group.GetAllEntityIds()
                        Dim enty As Entity = tr.GetObject(ObjIdEnty, OpenMode.ForRead)
                        If TypeOf enty Is Polyline Then
                            CompH += CType(enty, Polyline).Length
                        ElseIf TypeOf enty Is Line Then
                            CompH += CType(enty, Line).Length
                        ElseIf TypeOf enty Is Arc Then
                            CompH += CType(enty, Arc).Length
                        End If
                    Next

                    ' Circuitos do grupo: "{código@2F1N1T0R}{...}" (fases, neutros, terras, retornos).
                    Dim ListCirc As New List(Of String())
                    For Each tvXData As TypedValue In XDataTub
                        ' Only the first string value (code 1000) that contains both "R}" and "@"
                        ' is parsed. Exit For stops the search after that one.
                        If tvXData.TypeCode = 1000 AndAlso tvXData.Value.ToString.Contains("R}") AndAlso tvXData.Value.ToString.Contains("@") Then
                            For Each li As String In tvXData.Value.ToString.Replace("{", "").Split("}")
                                If li.Trim <> "" AndAlso li.Split("@").Count > 1 Then
                                    Dim Cond As String = li.Split("@")(1)
                                    ' Each entry is split on "@", then on F, N, T and R into the
                                    ' code and the phase, neutral, earth and return counts.
                                    ' "C1@2F1N1T0R" gives {"C1","2","1","1","0"}. An entry that
                                    ' lacks F, N or T raises an index error, and the catch below
                                    ' then returns Nothing for the whole call.
                                    ListCirc.Add({li.Split("@")(0), Cond.Split("F")(0), Cond.Split("F")(1).Split("N")(0), Cond.Split("F")(1).Split("N")(1).Split("T")(0), Cond.Split("F")(1).Split("N")(1).Split("T")(1).Split("R")(0)})
                                End If
                            Next
                            Exit For
                        End If
                    Next
                    ' A group with no parsable circuit still gets one row, with an empty code and
                    ' zero counts. This way every pipe group appears at least once.
                    If ListCirc.Count <= 0 Then ListCirc.Add({"", "0", "0", "0", "0"})

                    ' The group-level values are repeated on each circuit row. A group with three
                    ' circuits gives three rows that share the same CompH, CompV and heights.
                    For Each Circ As String() In ListCirc
                        Dim rowTub As DataRow = mVar_DtTubulacao_FULL.NewRow
                        rowTub("HandleObj") = group.Handle.ToString
                        rowTub("HandleGroup") = group.Name
                        rowTub("ObjIdTub") = group.ObjectId.ToString
                        rowTub("CodClas") = XDataTub(1).Value.ToString
                        rowTub("CodEle") = XDataTub(2).Value.ToString
                        rowTub("CirQdc") = XDataTub(3).Value.ToString
                        rowTub("CompV") = CompV
                        rowTub("CompH") = CompH.ToString
                        rowTub("HandleIni") = HandleIni
                        rowTub("HandleFim") = HandleFim
                        rowTub("Altura_ObjIni") = AlturaIni.ToString
                        rowTub("Altura_ObjFim") = AlturaFim.ToString
                        rowTub("CirQdc_Circ") = XDataTub(3).Value.ToString
                        rowTub("CirCod_Circ") = Circ(0)
                        rowTub("NFase") = Circ(1)
                        rowTub("NNeutro") = Circ(2)
                        rowTub("NTerra") = Circ(3)
                        rowTub("NRetorno") = Circ(4)
                        mVar_DtTubulacao_FULL.Rows.Add(rowTub)
                    Next
                Next
                ' Commit only closes the transaction, because everything in it was opened for
                ' reading.
                tr.Commit()
            End Using

            Return mVar_DtTubulacao_FULL

        Catch ex As Exception
            ' Any exception is logged through LibError and the function returns Nothing.
            ' mVar_DtTubulacao_FULL still keeps the rows that were added before the failure.
            LibError.CreateErrorGalravan(ex, "Restrição ao ler as tubulações do desenho - " & ex.Message, False,
                                      mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "ACAD_ReturnList_InfoTubulacao", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally
            LibrarySym = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Valores das propriedades de um grupo de tubulação pelo nome do campo: DES_FIELD da classe
    ''' (índice 1 do XData) lista os campos, e o n-ésimo nome não vazio está no índice 3 + n.
    ''' </summary>
    Function ReturnFields_Tubulacao(ByVal XDataTub As TypedValue()) As Dictionary(Of String, String)

        ' DtApwrPropClas is a cached class-properties table. It is reloaded for all classes (empty
        ' CODCLAS) only when it is missing or has no rows, so later calls reuse it.
        If ApwrPropClasBLL Is Nothing Then ApwrPropClasBLL = New JalriRa.ApwrPropClasBLL
        If Not DtApwrPropClas Is Nothing Then
            If DtApwrPropClas.Rows.Count <= 0 Then DtApwrPropClas = Nothing
        End If
        If DtApwrPropClas Is Nothing Then
            ApwrPropClasBLL.CODCLAS = ""
            DtApwrPropClas = ApwrPropClasBLL.S_sp_ApwrPropClas
        End If

        Dim Fields As New Dictionary(Of String, String)
        Dim drCodClas() As DataRow = DtApwrPropClas.Select(ApwrPropClasBLL._CODCLAS & " = '" & XDataTub(1).Value.ToString & "'")
        ' Only the first row that matches the class code is used. When no row matches, the result
        ' is an empty dictionary, so the caller falls back to its "0" defaults.
        If drCodClas.Count <= 0 Then Return Fields

        Dim Pos As Integer = 0
        ' Positions are counted over non-empty names only. With DES_FIELD "A||B", A maps to XData
        ' index 3 and B maps to index 4.
        For Each NameField As String In drCodClas(0)(ApwrPropClasBLL._DES_FIELD).ToString.Split("|")
            If NameField <> "" Then
                ' A duplicate name keeps its first value but still advances the position. Names
                ' that point past the end of the XData are left out.
                If 3 + Pos < XDataTub.Length AndAlso Not Fields.ContainsKey(NameField.Trim) Then Fields(NameField.Trim) = XDataTub(3 + Pos).Value.ToString
                Pos += 1
            End If
        Next
        Return Fields

    End Function

End Class
