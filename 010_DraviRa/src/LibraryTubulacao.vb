Imports System.Data.OleDb
Imports Galravan.Library.Db
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports JalriRa
Imports Galravan.Library.Log
Imports Autodesk.AutoCAD.Windows

Partial Public Class LibraryTubulacao

    ''' <summary>
    ''' Passed as the class name in each LibError call below, so logged entries can be traced to
    ''' this class.
    ''' </summary>
    Dim mvar_NameClass As String = "LibraryTubulacao"
    ''' <summary>
    ''' Shared error reporter; methods that log through it then return a failure value (False,
    ''' Nothing or a one-item list) instead of rethrowing.
    ''' </summary>
    Private LibError As New LibraryError

    ''' <summary>
    ''' Builds an empty DataTable whose columns depend on TypeName; the match is exact, and any
    ''' other name returns a table with no columns. "tubulacao" and "tubulacaocirc" are filled by
    ''' the group scans in this class, and "tubulacaofull" carries the columns that
    ''' APWR_Dimens_GetLengthCircuito reads from mVar_DtTubulacao_FULL (CirQdc_Circ, CirCod_Circ,
    ''' NFase, CompV, CompH, Altura_ObjIni, Altura_ObjFim).
    ''' </summary>
    Function CreateDataTable(ByVal TypeName As String) As DataTable

        Dim dt As New DataTable
        Select Case TypeName
            ' Three string columns: the group's 4th XData value, a handle, and the conduit group
            ' name; in ACAD_ReturnList_InfoTubulacao_CircAuto HandleTub can grow into a "|"-joined
            ' list of group names.
            Case "tubulacao"
                Dim CirQdc As New DataColumn("CirQdc", Type.GetType("System.String"))
                Dim HandleObj As New DataColumn("HandleObj", Type.GetType("System.String"))
                Dim HandleTub As New DataColumn("HandleTub", Type.GetType("System.String"))

                'Adicionando DataColumns no DataTable
                dt.Columns.Add(CirQdc)
                dt.Columns.Add(HandleObj)
                dt.Columns.Add(HandleTub)

            ' InfoCirc holds the circuit codes seen in one group as "|C1|C2|", and QtdCircAgrup
            ' holds the number of distinct codes in it.
            Case "tubulacaocirc"
                Dim CirQdc As New DataColumn("CirQdc", Type.GetType("System.String"))
                Dim HandleObj As New DataColumn("HandleObj", Type.GetType("System.String"))
                Dim HandleTub As New DataColumn("HandleTub", Type.GetType("System.String"))
                Dim InfoCirc As New DataColumn("InfoCirc", Type.GetType("System.String"))
                Dim InfoDefault As New DataColumn("InfoDefault", Type.GetType("System.String"))
                ' QtdCircAgrup is Double, so a row can be incremented in place with += and sorted
                ' numerically in a DataView.
                Dim QtdCircAgrup As New DataColumn("QtdCircAgrup", Type.GetType("System.Double"))

                'Adicionando DataColumns no DataTable
                dt.Columns.Add(CirQdc)
                dt.Columns.Add(HandleObj)
                dt.Columns.Add(HandleTub)
                dt.Columns.Add(InfoCirc)
                dt.Columns.Add(InfoDefault)
                dt.Columns.Add(QtdCircAgrup)

            ' Every column here is String, so arithmetic on CompV, CompH and the heights relies on
            ' implicit conversion when the values are read.
            Case "tubulacaofull"

                Dim HandleObj As New DataColumn("HandleObj", Type.GetType("System.String"))
                Dim HandleGroup As New DataColumn("HandleGroup", Type.GetType("System.String"))
                Dim ObjIdTub As New DataColumn("ObjIdTub", Type.GetType("System.String"))
                Dim CodEle As New DataColumn("CodEle", Type.GetType("System.String"))
                Dim CirQdc As New DataColumn("CirQdc", Type.GetType("System.String"))
                Dim Altura As New DataColumn("Altura", Type.GetType("System.String"))
                Dim Diametro As New DataColumn("Diametro", Type.GetType("System.String"))
                Dim Largura As New DataColumn("Largura", Type.GetType("System.String"))
                Dim CompV As New DataColumn("CompV", Type.GetType("System.String"))
                Dim CompH As New DataColumn("CompH", Type.GetType("System.String"))
                Dim Curva45 As New DataColumn("Curva45", Type.GetType("System.String"))
                Dim Curva90 As New DataColumn("Curva90", Type.GetType("System.String"))
                Dim HandleIni As New DataColumn("HandleIni", Type.GetType("System.String"))
                Dim CodEleIni As New DataColumn("CodEleIni", Type.GetType("System.String"))
                Dim HandleFim As New DataColumn("HandleFim", Type.GetType("System.String"))
                Dim CodEleFim As New DataColumn("CodEleFim", Type.GetType("System.String"))
                Dim CirQdc_Circ As New DataColumn("CirQdc_Circ", Type.GetType("System.String"))
                Dim CirCod_Circ As New DataColumn("CirCod_Circ", Type.GetType("System.String"))
                Dim Altura_ObjIni As New DataColumn("Altura_ObjIni", Type.GetType("System.String"))
                Dim Altura_ObjFim As New DataColumn("Altura_ObjFim", Type.GetType("System.String"))
                Dim NFase As New DataColumn("NFase", Type.GetType("System.String"))
                Dim NNeutro As New DataColumn("NNeutro", Type.GetType("System.String"))
                Dim NTerra As New DataColumn("NTerra", Type.GetType("System.String"))
                Dim NRetorno As New DataColumn("NRetorno", Type.GetType("System.String"))
                Dim ListHandle_Circ As New DataColumn("ListHandle_Circ", Type.GetType("System.String"))
                Dim ListCirc_Circ As New DataColumn("ListCirc_Circ", Type.GetType("System.String"))
                Dim HandleCirc As New DataColumn("HandleCirc", Type.GetType("System.String"))
                Dim CodClas As New DataColumn("CodClas", Type.GetType("System.String"))

                'Adicionando DataColumns no DataTable
                dt.Columns.Add(HandleObj)
                dt.Columns.Add(HandleGroup)
                dt.Columns.Add(ObjIdTub)
                dt.Columns.Add(CodEle)
                dt.Columns.Add(CirQdc)
                dt.Columns.Add(Altura)
                dt.Columns.Add(Diametro)
                dt.Columns.Add(Largura)
                dt.Columns.Add(CompV)
                dt.Columns.Add(CompH)
                dt.Columns.Add(Curva45)
                dt.Columns.Add(Curva90)
                dt.Columns.Add(HandleIni)
                dt.Columns.Add(CodEleIni)
                dt.Columns.Add(HandleFim)
                dt.Columns.Add(CodEleFim)
                dt.Columns.Add(CirQdc_Circ)
                dt.Columns.Add(CirCod_Circ)
                dt.Columns.Add(Altura_ObjIni)
                dt.Columns.Add(Altura_ObjFim)
                dt.Columns.Add(NFase)
                dt.Columns.Add(NNeutro)
                dt.Columns.Add(NTerra)
                dt.Columns.Add(NRetorno)
                dt.Columns.Add(ListHandle_Circ)
                dt.Columns.Add(ListCirc_Circ)
                dt.Columns.Add(HandleCirc)
                dt.Columns.Add(CodClas)

        End Select

        Return dt
    End Function

    ''' <summary>
    ''' Works in two phases. First, each group in ACAD_GROUP whose application XData has at least
    ''' four values is keyed by that 4th value plus its name without the literal prefix, and the
    ''' circuit codes in its first qualifying string value are gathered into one "tubulacaocirc"
    ''' row. Second, each Aelecir row of the current project gets CirNCir set to the largest
    ''' QtdCircAgrup among the groups that list its code. Returns True, or False after logging any
    ''' exception.
    ''' </summary>
    Function APWR_Dimens_GetAgrupCircuito()
        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim objIdTub() As ObjectId = Nothing
        Dim AreaTub As Double = 0
        Dim nroc As Integer = 0
        ' AugiBLL supplies the column-name constants _CIRQDC and _CIRCOD used in the second phase.
        Dim AugiBLL As New AELECIRBLL
        Try

            'Buscando qual foi o cfg selecionado
            Dim strSel As String = ""
            Dim dtTubulacaoCirc As New DataTable
            Dim dtCircCirc As DataTable
            ' Schema comes from CreateDataTable; the scan below adds at most one row per (strSel,
            ' group name) pair.
            dtTubulacaoCirc = CreateDataTable("tubulacaocirc")

            ' Read-only pass: every object is opened ForRead, so the commit at the end changes
            ' nothing in the drawing.
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim dict As DBDictionary
                Dim groupDict As DBDictionary
                dict = tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead)
                ' The ACAD_GROUP entry must exist in the named objects dictionary; if the lookup
                ' throws, the catch logs and returns False.
                groupDict = tr.GetObject(dict("ACAD_GROUP"), OpenMode.ForRead)

                Dim groupList As New ArrayList()

                'Loop through the group dictionary
                For Each groupEntry As DBDictionaryEntry In groupDict
                    ' Each dictionary key is a group name, and that name without the literal
                    ' prefix is what HandleTub stores.
                    Dim group As Group = tr.GetObject(groupDict(groupEntry.Key.ToString()), OpenMode.ForRead)
                    ' Nothing when the group has no XData for the application name held in
                    ' settings, so such groups are skipped.
                    Dim ResultXData As Object = group.GetXDataForApplication(My.Settings.FolderApp_Name)
                    If Not ResultXData Is Nothing Then
                        ' Index 3 is read next, so a group with fewer than four values is skipped.
                        If ResultXData.AsArray.length >= 4 Then
                            ' The 4th XData value becomes this group's CirQdc key; the second
                            ' phase matches it against Aelecir's panel column.
                            strSel = ResultXData.AsArray(3).Value.ToString
                            For Each tvXData As Object In ResultXData.AsArray
                                ' nroc counts every XData value visited across all groups and is
                                ' used only in the error message, to show how far the scan got.
                                nroc += 1
                                ' Type code 1000 is an XData string; only strings containing both
                                ' "R}" and "@" are treated as the circuit list.
                                If tvXData.TypeCode = 1000 And tvXData.Value.ToString.Contains("R}") And tvXData.Value.ToString.Contains("@") Then

                                    ' Braces are removed and "}" becomes the item separator.
                                    ' Example: "{C1@aR}{C2@bR}" becomes "C1@aR}C2@bR}", which
                                    ' splits into "C1@aR", "C2@bR" and a trailing empty item that
                                    ' the blank check skips.
                                    Dim ResValue As String = tvXData.value.ToString.Replace("{", "")
                                    Dim splitZX = ResValue.ToString.Split("}")

                                    If Not tvXData.Value.ToString = "" Then
                                        For Each li As Object In splitZX
                                            If Not li.ToString.Trim = "" Then

                                                ' The circuit code is the text before the first "@",
                                                ' so "C1@aR" yields "C1".
                                                Dim InfoListOBJ As String = li.ToString.Split("@")(0).ToString
                                                ' Items without "@" add nothing to the table.
                                                If li.ToString.Split("@").Count > 1 Then

                                                    Dim lineSelRow = li.ToString.Split("@")(1).ToString.Split("F")(0)
                                                    ' Looks for this group's existing row. The key is
                                                    ' strSel plus the group name, so each group
                                                    ' contributes one row at most.
                                                    Dim rowcirc() As DataRow = dtTubulacaoCirc.Select("CirQdc = '" & strSel & "' And HandleTub = '" & group.Name.ToString.Replace("AENGETUB", "") & "'")
                                                    ' The first code in a group starts InfoCirc as
                                                    ' "|C1|" with a count of 1; the surrounding pipes
                                                    ' let the later Like tests match whole codes only.
                                                    If rowcirc.Count <= 0 Then

                                                        Dim rowCFG As DataRow = dtTubulacaoCirc.NewRow
                                                        rowCFG("CirQdc") = strSel
                                                        rowCFG("HandleObj") = group.Handle.ToString
                                                        rowCFG("HandleTub") = group.Name.ToString.Replace("AENGETUB", "")
                                                        rowCFG("InfoCirc") = "|" & InfoListOBJ & "|"
                                                        rowCFG("QtdCircAgrup") = 1
                                                        dtTubulacaoCirc.Rows.Add(rowCFG)
                                                    Else

                                                        Dim AddLinha As Boolean = False

                                                        ' Adds the code only if "|code|" is not already in
                                                        ' InfoCirc, so a code repeated within the same group
                                                        ' counts once. Continuing the example, "C2" turns
                                                        ' "|C1|" into "|C1|C2|" and the count into 2.
                                                        If dtTubulacaoCirc.Select("CirQdc = '" & strSel & "' And HandleTub = '" & group.Name.ToString.Replace("AENGETUB", "") & "' And InfoCirc Like '%|" & InfoListOBJ & "|%'").Length <= 0 Then
                                                            rowcirc(0).BeginEdit()
                                                            rowcirc(0)("InfoCirc") += InfoListOBJ & "|"
                                                            rowcirc(0)("QtdCircAgrup") += 1
                                                            rowcirc(0).EndEdit()
                                                        End If

                                                    End If

                                                End If

                                            End If
                                        Next
                                        ' Leaves the XData loop after the first qualifying string,
                                        ' so later matching strings in the same group are not
                                        ' read.
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
                tr.Commit()
            End Using

            'Este código é necessário para verificar /atualizar a qtd de circuitos agrupados
            dtCircCirc = New DataTable
            Dim CirQdc As String = ""
            Dim CirCod As String = ""
            ' Second phase: loads the Aelecir rows of the current project (Id_Tactual) through the
            ' shared connection; the parameter is positional, matching the single ?.
            Dim AugiCirCirc As New OleDbDataAdapter("Select Id, CirQdc, CirCod, CirNCir From Aelecir Where Id = ?", ConnApower)
            AugiCirCirc.SelectCommand.Parameters.AddWithValue("@Id", Id_Tactual)
            AugiCirCirc.Fill(dtCircCirc)
            ' One command object is reused for every update, and its parameters are cleared before
            ' each use.
            Dim cmd As New OleDbCommand

            With cmd
                .Connection = ConnApower
                .CommandType = CommandType.Text
            End With
            For Each drCirc_Circ As DataRow In dtCircCirc.Rows

                CirQdc = drCirc_Circ(AugiBLL._CIRQDC).ToString.Trim
                ' Codes are trimmed before the filter so that padded database values still match
                ' the codes taken from XData.
                CirCod = drCirc_Circ(AugiBLL._CIRCOD).ToString.Trim

                Dim dv As New DataView(dtTubulacaoCirc)
                ' Selects groups of the same panel whose InfoCirc contains "|CirCod|", which
                ' matches the whole code between pipes and not a prefix of a longer code.
                dv.RowFilter = AugiBLL._CIRQDC & " = '" & CirQdc & "' And InfoCirc Like '%|" & CirCod & "|%'"

                ' Circuits found in no group keep their current CirNCir.
                If dv.ToTable.Rows.Count > 0 Then
                    ' The descending sort puts the largest count in row 0. Example: if C1 sits in
                    ' one group holding 3 codes and another holding 2, CirNCir becomes 3.
                    dv.Sort = "QtdCircAgrup DESC"
                    If IsNumeric(dv.ToTable.Rows(0)("QtdCircAgrup")) Then

                        With cmd
                            ' OleDb uses positional ? markers, so the four AddWithValue calls must
                            ' stay in this order: count, Id, panel, circuit.
                            .CommandText = "Update Aelecir Set CirNCir = ? Where Id = ? And " & AugiBLL._CIRQDC & " = ? And " & AugiBLL._CIRCOD & " = ?"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@CirNCir", dv.ToTable.Rows(0)("QtdCircAgrup"))
                            .Parameters.AddWithValue("@Id", Id_Tactual)
                            .Parameters.AddWithValue("@CirQdc", drCirc_Circ(AugiBLL._CIRQDC).ToString)
                            .Parameters.AddWithValue("@CirCod", drCirc_Circ(AugiBLL._CIRCOD).ToString)
                            Dim qtd = .ExecuteNonQuery()
                        End With

                    End If

                End If

            Next


            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao verificar o agrupamento de circuitos do projeto (" & nroc & ") - " & ex.Message, False,
                                      mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "LibraryTubulacao004", False, "", "suporte@empresa.example", Nothing)
            Return False
        Finally

            AugiBLL = Nothing

        End Try
    End Function

    ''' <summary>
    ''' Returns the Group that contains Ent by walking Ent's persistent reactors, because a group
    ''' registers itself as a persistent reactor on each of its members. If Ent belongs to several
    ''' groups, the last one in the reactor list is returned. Returns Nothing when no group is found
    ''' or when any exception occurs.
    ''' </summary>
    Function FindGroup(ByVal Ent As Entity, ByVal Db As Database) As Group

        Dim HandleGroup As String = ""
        Dim GroupRef As Group = Nothing

        Try
            Using tr As Transaction = Db.TransactionManager.StartTransaction()

                Dim objIds As ObjectIdCollection
                objIds = Ent.GetPersistentReactorIds
                Dim bFindGroup As Boolean = False
                For Each obj As ObjectId In objIds
                    ' Reactors that are not groups are opened but ignored.
                    Dim ObjRef As DBObject = tr.GetObject(obj, OpenMode.ForRead)
                    If TypeOf ObjRef Is Group Then
                        Dim gRef = TryCast(ObjRef, Group)
                        bFindGroup = True
                        HandleGroup = gRef.Name
                        GroupRef = gRef
                    End If
                Next
                tr.Commit()

                ' Returning inside the Using block still disposes the transaction, after the
                ' Commit above.
                Return GroupRef

            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Scans the groups whose 4th XData value equals QuadroCirc and, for each database handle in
    ''' their XData, records in a "tubulacao" table which groups reference it, one row per handle.
    ''' The ResultBuffer returned holds a single TypedValue with type code 5019 and no value. On an
    ''' exception a message box shows the error and Nothing is returned.
    ''' </summary>
    Function ACAD_ReturnList_InfoTubulacao_CircAuto(ByVal QuadroCirc As String) As ResultBuffer

        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim objIdTub() As ObjectId = Nothing
        Dim AreaTub As Double = 0

        Try

            Dim dtTubulacao As DataTable
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim dict As DBDictionary
                Dim groupDict As DBDictionary
                dict = tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead)
                ' As in the other scans, a drawing without an ACAD_GROUP entry throws here and
                ' ends in the catch.
                groupDict = tr.GetObject(dict("ACAD_GROUP"), OpenMode.ForRead)

                dtTubulacao = New DataTable
                Dim AreaCirCod As String = ""
                dtTubulacao = CreateDataTable("tubulacao")

                Dim groupList As New ArrayList()

                'Loop through the group dictionary
                For Each groupEntry As DBDictionaryEntry In groupDict
                    Dim group As Group = tr.GetObject(groupDict(groupEntry.Key.ToString()), OpenMode.ForRead)
                    ' Groups without the application's XData are skipped.
                    Dim ResultXData As Object = group.GetXDataForApplication(My.Settings.FolderApp_Name)
                    If Not ResultXData Is Nothing Then

                        ' Index 3 is read without a length check, so a group with fewer than four
                        ' values raises an exception that ends the whole scan in the catch.
                        AreaCirCod = ResultXData.AsArray(3).Value.ToString
                        If AreaCirCod = QuadroCirc Then
                            For Each li As Object In ResultXData.AsArray


                                ' Type code 1005 is an XData database handle.
                                If li.TypeCode = 1005 Then
                                    ' A handle already seen from another group gets that group's
                                    ' name appended, so HandleTub becomes "T1|T2" for a handle
                                    ' referenced by groups T1 and T2.
                                    Dim foudSel() As DataRow = dtTubulacao.Select("HandleObj = '" & li.Value.ToString & "'")
                                    If foudSel.Count > 0 Then
                                        foudSel(0).BeginEdit()
                                        foudSel(0)("HandleTub") += "|" & group.Name.ToString.Replace("AENGETUB", "")
                                        foudSel(0).EndEdit()
                                    Else


                                        ' Empty handle values create no row.
                                        If Not li.Value.ToString = "" Then
                                            Dim rowCFG As DataRow = dtTubulacao.NewRow
                                            rowCFG("CirQdc") = AreaCirCod
                                            rowCFG("HandleObj") = li.Value.ToString
                                            rowCFG("HandleTub") = group.Name.ToString.Replace("AENGETUB", "")
                                            dtTubulacao.Rows.Add(rowCFG)

                                        End If
                                    End If

                                End If
                            Next
                        End If

                    End If

                Next
                tr.Commit()
            End Using


            Dim rsbNewVisualization As New ResultBuffer
            Dim exiExec As Boolean = False

            'Código inserido por causa do agrupamento  no Autopower
            rsbNewVisualization.Add(New TypedValue(5019, Nothing))

            Return rsbNewVisualization
        Catch ex As Exception
            ' Errors here are shown to the user and are not logged.
            MsgBox(ex.Message)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Esta rotina irá encontrar a Altura e Length da Tubulacao - Automático - considerando a Tubulação principal (Primeira inserida para o projeto)
    ''' </summary>
    ''' <param name="HandleTub">Informar o Handle do Bloco de Tubulação para buscar a altura</param>
    ''' <param name="ObjIdTub">Id do Objeto de Tubulação</param>
    ''' <returns>Lista com os comprimentos calculados da Tubulação</returns>
    ''' <remarks></remarks>
    Function ACAD_ReturnAlturaLength_Tubulacao(ByVal HandleTub As String, ByVal NameGroupTub As String, Optional ByVal ObjIdTub As ObjectId = Nothing)


        ' Reads one conduit group's XData by group name and computes its vertical run. The
        ' positions of the configured field names are found in the class's "|"-separated field
        ' list, and values are then read at XData index 3 + position. Returns an ArrayList of five
        ' values (vertical total, CompV, side A, side B, Comprimento). Returns an empty list when
        ' the group has no XData, and a list holding only 0 after a logged error.
        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim objIdTubList() As ObjectId = Nothing
        Dim AreaTub As Double = 0
        Dim nroc As Integer = 0
        Dim AugiBLL As New AELECIRBLL
        Dim listInfoCirc As New ArrayList


        ' LibrarySym provides object heights through ACAD_ReturnAltura_Object.
        Dim LibrarySym As New LibrarySymbol
        Try

            ' The class property table is loaded lazily and cached in shared state. An empty
            ' cached table counts as not loaded and is fetched again with an empty class code.
            If ApwrPropClasBLL Is Nothing Then ApwrPropClasBLL = New JalriRa.ApwrPropClasBLL

            If Not DtApwrPropClas Is Nothing Then
                If DtApwrPropClas.Rows.Count <= 0 Then DtApwrPropClas = Nothing
            End If

            If DtApwrPropClas Is Nothing Then
                DtApwrPropClas = New DataTable
                ApwrPropClasBLL.CODCLAS = ""

                DtApwrPropClas = ApwrPropClasBLL.S_sp_ApwrPropClas

            End If

            'Buscando qual foi o cfg selecionado
            Dim strSel As String = ""

            ' Nothing is changed in the drawing, so the transaction simply ends uncommitted at End
            ' Using.
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim dict As DBDictionary
                Dim groupDict As DBDictionary
                dict = tr.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead)
                groupDict = tr.GetObject(dict("ACAD_GROUP"), OpenMode.ForRead)

                Dim ResultXData, ResultXDataMaster As Object
                ResultXDataMaster = Nothing
                ResultXData = Nothing
                ' The group is looked up by name; a name missing from ACAD_GROUP throws, and the
                ' catch returns the one-item list {0}.
                Dim group As Group = tr.GetObject(groupDict(NameGroupTub), OpenMode.ForRead)
                ResultXData = group.GetXDataForApplication(My.Settings.FolderApp_Name)

                If Not ResultXData Is Nothing Then

                    ' XData index 1 is the class code used to find the field list, and index 2 is
                    ' read as the circuit code.
                    Dim CirQdc As String = CType(ResultXData.AsArray, TypedValue())(1).Value.ToString
                    Dim CirCod As String = CType(ResultXData.AsArray, TypedValue())(2).Value.ToString
                    ' Rows whose class code equals XData index 1; only the first match is used.
                    Dim drCodEle() As DataRow = DtApwrPropClas.Select(ApwrPropClasBLL._CODCLAS & " = '" & CirQdc & "'")
                    Dim LenObjIni As String = ""
                    Dim LenObjFim As String = ""
                    Dim ListCodEle As Object = Nothing
                    Dim PosCompV As Integer = 0
                    Dim PosObjIni As Integer = 0
                    Dim PosObjFim As Integer = 0
                    Dim LadoA As Integer = 0
                    Dim LadoB As Integer = 0
                    Dim FindLadoA As Boolean = False
                    Dim FindLadoB As Boolean = False
                    Dim FindObjFim As Boolean = False
                    Dim PosCompHLadoA As Double = 0
                    Dim PosCompHLadoB As Double = 0
                    Dim Comprimento As Double = 0

                    PosObjFim = 0
                    LadoA = 0
                    LadoB = 0
                    PosObjIni = 0


                    ' With no matching class every position stays 0, so all the reads below use
                    ' XData index 3.
                    If drCodEle.Count > 0 Then

                        ' Empty entries are skipped and do not advance the counters, so a position
                        ' equals the number of non-empty names before the match.
                        ListCodEle = drCodEle(0)(ApwrPropClasBLL._DES_FIELD).ToString.Split("|")

                        ' Position of the vertical length field. If the name is absent, PosCompV
                        ' ends as the count of non-empty names and points past the listed fields.
                        For Each li As Object In ListCodEle
                            If li.ToString <> "" Then
                                If li.ToString.Trim = My.Settings.Tub_PropComprVertical Then
                                    Exit For
                                Else
                                    PosCompV += 1
                                End If
                            End If
                        Next
                        PosObjIni = 0
                        ' Start-object position, found by the same rule as PosCompV.
                        For Each li As Object In ListCodEle
                            If li.ToString <> "" Then
                                If li.ToString.Trim = My.Settings.Tub_ObjInicial Then
                                    Exit For
                                Else
                                    PosObjIni += 1
                                End If
                            End If
                        Next
                        PosObjFim = 0
                        LadoA = 0
                        LadoB = 0
                        ' One pass finds side A, side B and the end object, and each counter stops
                        ' once its name is seen. Example: for the list "V|I|A|F", where the
                        ' settings name V, I, A and F, the positions are PosCompV 0, PosObjIni 1,
                        ' LadoA 2 and PosObjFim 3, read at XData indices 3, 4, 5 and 6; LadoB runs
                        ' to 4 and is reset below.
                        For Each li As Object In ListCodEle
                            If li.ToString <> "" Then
                                If FindLadoA = False Then
                                    If li.ToString.Trim = My.Settings.Tub_LadoA Then
                                        FindLadoA = True
                                    Else
                                        LadoA += 1
                                    End If
                                End If

                                If FindLadoB = False Then
                                    If li.ToString.Trim = My.Settings.Tub_LadoB Then
                                        FindLadoB = True
                                    Else
                                        LadoB += 1
                                    End If
                                End If


                                If FindObjFim = False Then
                                    If li.ToString.Trim = My.Settings.Tub_ObjFinal Then
                                        FindObjFim = True
                                    Else
                                        PosObjFim += 1
                                    End If
                                End If
                            End If
                        Next


                    End If

                    ' Sides that were not found read as 0, which the > 0 tests below treat as
                    ' absent; a side found at position 0 is treated the same way.
                    If Not FindLadoA Then LadoA = 0
                    If Not FindLadoB Then LadoB = 0

                    AreaTub = 0

                    ' LenCompV keeps the text of the value, and the arithmetic later converts it
                    ' implicitly.
                    Dim LenCompV As Object = CType(ResultXData.AsArray, TypedValue())(3 + PosCompV).Value.ToString

                    If LadoA > 0 Then
                        ' Assigning the text to a Double converts it, and a non-numeric value
                        ' throws into the catch.
                        PosCompHLadoA = CType(ResultXData.AsArray, TypedValue())(3 + LadoA).Value.ToString
                    End If

                    If LadoB > 0 Then
                        PosCompHLadoB = CType(ResultXData.AsArray, TypedValue())(3 + LadoB).Value.ToString
                    End If

                    ' The start-object value is passed to ACAD_ReturnAltura_Object to get a
                    ' height; "0" means no object and leaves that height at 0.
                    LenObjIni = CType(ResultXData.AsArray, TypedValue())(3 + PosObjIni).Value.ToString


                    ''Calculando a altura do objeto inicial
                    Dim FindCompV As Object = 0

                    If LenObjIni.ToString <> "0" Then
                        FindCompV = LibrarySym.ACAD_ReturnAltura_Object(LenObjIni, Nothing)
                    End If

                    ' The end-object value is handled the same way: "0" skips the height lookup.
                    LenObjFim = CType(ResultXData.AsArray, TypedValue())(3 + PosObjFim).Value.ToString


                    ''Calculando a altura do ObjLengh - Final ou Conexão
                    Dim PosCompVFinal As Object = 0
                    If LenObjFim.ToString <> "0" Then
                        PosCompVFinal = LibrarySym.ACAD_ReturnAltura_Object(LenObjFim, Nothing)
                    End If

                    'Calculando a diferença da altura do vertice selecionado com o obj Final
                    Dim Calc1 As Double = 0    ''Subtração do CompV com ObjInicio
                    Dim Calc2 As Double = 0


                    ''Calculando o "length" que deverá ser somado com o comprimento do objeto selecionado
                    If IsNumeric(LenCompV) And IsNumeric(FindCompV) Then Calc1 = LenCompV - FindCompV
                    If IsNumeric(LenCompV) And IsNumeric(PosCompVFinal) Then Calc2 = LenCompV - PosCompVFinal

                    If Calc2 < 0 Then Calc2 = Calc2 * -1
                    If Calc1 < 0 Then Calc1 = Calc1 * -1

                    Calc1 = Calc1 + Calc2


                    Dim FileCheck As New LibraryReference
                    Dim ArchiveLocation As String = ""
                    ' The drawing's .cfg file sits under the install folder, in a subfolder named
                    ' after the current project, with the drawing name as its file name.
                    ArchiveLocation = GetAppInstall() & FileCheck.Return_TactualProject & "\" & FileCheck.Return_TactualDrawing & ".cfg"
                    Dim UnidMedida As Double
                    ' UNIDADE_MEDIDA "mm" maps to 1, "cm" to 0.1 and any other text to 0.01; when
                    ' the file is missing, UnidMedida stays 0.
                    If My.Computer.FileSystem.FileExists(ArchiveLocation) Then
                        Dim UnidMedidaPro As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", ArchiveLocation).ToString.Trim.ToLower
                        If UnidMedidaPro = "MM".ToLower Then
                            UnidMedida = 1
                        ElseIf UnidMedidaPro = "CM".ToLower Then
                            UnidMedida = 0.1
                        Else
                            UnidMedida = 0.01
                        End If
                    End If

                    ' Only 1 and 0.1 rescale: millimetre values are divided by 1000 and centimetre
                    ' values by 100, so 2100 mm becomes 2.1. For 0.01 or 0 the values pass through
                    ' unchanged.
                    Select Case UnidMedida
                        Case 0.1
                            Calc1 = Calc1 / 100
                            LenCompV = LenCompV / 100
                        Case 1
                            Calc1 = Calc1 / 1000
                            LenCompV = LenCompV / 1000
                    End Select

                    ' This order defines what each index of the returned list holds.
                    listInfoCirc.Add(Calc1)
                    listInfoCirc.Add(LenCompV)
                    listInfoCirc.Add(PosCompHLadoA)
                    listInfoCirc.Add(PosCompHLadoB)
                    listInfoCirc.Add(Comprimento)

                End If
            End Using


            Return listInfoCirc

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao verificar o agrupamento de circuitos do projeto (" & nroc & ") - " & ex.Message, False,
                                      mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "LibraryTubulacao004", False, "", "suporte@empresa.example", Nothing)
            ' On error the list is replaced by a single 0, so callers can tell it apart from the
            ' five-value result by its Count.
            listInfoCirc = New ArrayList
            listInfoCirc.Add(0)
            Return listInfoCirc

        Finally

            AugiBLL = Nothing
            LibrarySym = Nothing
        End Try


    End Function

    ''' <summary>
    ''' Esta rotina tem por finalidade calcular o comprimento dos circuitos e preencher as informações no Banco de dados
    ''' </summary>
    ''' <remarks></remarks>
    Function APWR_Dimens_GetLengthCircuito()
        ' Adds up the length of each circuit from the rows of mVar_DtTubulacao_FULL and stores it
        ' in Aelecir.CirLen for the current project. Rows are sorted by panel and circuit, so one
        ' circuit's rows are adjacent. A running total is written each time the panel|circuit key
        ' changes and once more after the loop. Each row contributes CompH plus |CompV −
        ' Altura_ObjIni| + |CompV − Altura_ObjFim|. Returns True, or False after logging an
        ' exception.
        Try
            'Esta rotina irá atualizar os dados do banco de dados
            Dim UpDtBD As Boolean = False


            ' The shared table is rebuilt through ACAD_ReturnList_InfoTubulacao when it is Nothing
            ' or empty; a table that has rows is reused as it stands.
            If mVar_DtTubulacao_FULL Is Nothing Then
                UpDtBD = True
            ElseIf Not mVar_DtTubulacao_FULL Is Nothing Then
                If mVar_DtTubulacao_FULL.Rows.Count <= 0 Then
                    UpDtBD = True
                End If
            End If
            If UpDtBD = True Then ACAD_ReturnList_InfoTubulacao(Nothing)

            ' A table that is still empty after the rebuild means there is nothing to write. If
            ' the rebuild left it Nothing, this line throws into the catch.
            If mVar_DtTubulacao_FULL.Rows.Count <= 0 Then Return True

            Dim dv As New DataView(mVar_DtTubulacao_FULL)
            ' Skips rows of the panel named by Dimens_QdcFilter, rows without phases and rows
            ' without a circuit code.
            dv.RowFilter = "CirQdc_Circ <> '" & My.Settings.Dimens_QdcFilter & "' And NFase > 0 And CirCod_Circ <> ''"
            ' This sort is required, because the control break below assumes all rows of one
            ' circuit are adjacent.
            dv.Sort = "CirQdc_Circ Asc, CirCod_Circ Asc"

            ' The shared loading form is created on demand, and its bar gets one step per row plus
            ' one.
            If frm_Loading Is Nothing Then
                frm_Loading = New frmLoading
            End If
            With frm_Loading
                .IDForm = "apwrinfotub"
                .InfoText = "Calculando informações relacionadas ao dimensionamento - Autopower - Aguarde..." & vbNewLine
                .PBar.Visible = True
                .PBar.Maximum = dv.ToTable.Rows.Count + 1
                .PBar.Visible = True
                .Show()
                .Visible = True
                .Refresh()

            End With


            ''Esta parte irá verificar a unid de medida que está gravado na cfg do DWG 
            Dim FileCheck As New LibraryReference
            Dim ArchiveLocation As String = ""
            ' Same .cfg lookup as ACAD_ReturnAlturaLength_Tubulacao: mm maps to 1, cm to 0.1,
            ' other text to 0.01, and a missing file leaves 0, which means no scaling.
            ArchiveLocation = GetAppInstall() & FileCheck.Return_TactualProject & "\" & FileCheck.Return_TactualDrawing & ".cfg"
            Dim UnidMedida As Double
            If My.Computer.FileSystem.FileExists(ArchiveLocation) Then
                Dim UnidMedidaPro As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", ArchiveLocation).ToString.Trim.ToLower
                If UnidMedidaPro = "MM".ToLower Then
                    UnidMedida = 1
                ElseIf UnidMedidaPro = "CM".ToLower Then
                    UnidMedida = 0.1
                Else
                    UnidMedida = 0.01
                End If
            End If


            Dim strObjSel As String = ""
            Dim strTubSel As String = ""
            Dim LenComprimento As Double = 0
            Dim current As Double = 0
            Dim compV As Double = 0
            Dim newLength As Double = 0

            Dim LenAltITOR As Double = 0
            Dim LenAltFTOR As Double = 0
            Dim newCircAnt As String = ""

            ' dv.ToTable builds the filtered, sorted copy once, and the loop walks that copy.
            For Each dr As DataRow In dv.ToTable.Rows

                If frm_Loading Is Nothing Then frm_Loading = New frmLoading
                With frm_Loading
                    .txtInfo.Text += "Calculando informações relacionadas ao dimensionamento - Autopower..." & vbNewLine
                    .txtInfo.Text = "Aguarde por favor. Atualizando dados - " & current
                    .PBar.Value += 1
                    .PBar.Refresh()
                    .txtInfo.Refresh()
                    .Refresh()
                    current += 1
                End With


                ' Row values are strings converted implicitly to Double, so a non-numeric cell
                ' throws into the catch.
                LenAltITOR = dr("Altura_ObjIni")
                LenAltFTOR = dr("Altura_ObjFim")
                compV = dr("CompV")
                ' Worked example for one circuit with two rows. Row 1 (CompV 3000, start 1100, end
                ' 2800, CompH 5000) adds 1900 + 200 + 5000 = 7100. Row 2 (CompV 2500, start 2500,
                ' end 300, CompH 4000) adds 0 + 2200 + 4000 = 6200. The total of 13300 is written
                ' as 13.3 when the unit is mm.
                newLength = compV - LenAltITOR
                If newLength < 0 Then newLength = newLength * -1

                If compV - LenAltFTOR < 0 Then
                    newLength += ((compV - LenAltFTOR) * -1)
                Else
                    newLength += (compV - LenAltFTOR)
                End If

                ' On a key change the previous circuit's total is written and a new total starts;
                ' the first row only starts a total, because newCircAnt is still empty.
                If newCircAnt <> dr("CirQdc_Circ") & "|" & dr("CirCod_Circ") Then
                    If Not newCircAnt = "" Then

                        ' Scaling is applied once per circuit, to the finished total, not to each
                        ' row.
                        Select Case (UnidMedida)
                            Case 0.1
                                LenComprimento = LenComprimento / 100
                            Case 1
                                LenComprimento = LenComprimento / 1000
                        End Select

                        Dim cmd As New OleDbCommand
                        With cmd
                            .Connection = ConnApower
                            .CommandType = CommandType.Text
                        End With
                        With cmd
                            ' Parameters are positional: the length rounded to 2 decimals, then
                            ' Id, panel and circuit. Panel and circuit are recovered by splitting
                            ' the key on "|", which assumes neither code contains "|".
                            .CommandText = "Update AeleCir Set CirLen = ? Where Id = ? And CirQdc = ? And CirCod = ?"
                            .Parameters.AddWithValue("@CirLen", System.Math.Round(LenComprimento, 2))
                            .Parameters.AddWithValue("@Id", Id_Tactual)
                            .Parameters.AddWithValue("@CirQdc", newCircAnt.Split("|")(0))
                            .Parameters.AddWithValue("@CirCod", newCircAnt.Split("|")(1))
                            Dim qtd = .ExecuteNonQuery()
                        End With
                    End If
                    ' The new key and its first row's contribution start the next total.
                    newCircAnt = dr("CirQdc_Circ") & "|" & dr("CirCod_Circ")
                    LenComprimento = dr("CompH") + newLength
                Else
                    LenComprimento += dr("CompH") + newLength
                End If

            Next

            'Grava o comprimento do último circuito percorrido
            If Not newCircAnt = "" Then
                ' The last circuit never meets a key change, so its total is written here with the
                ' same scaling and the same update.
                Select Case (UnidMedida)
                    Case 0.1
                        LenComprimento = LenComprimento / 100
                    Case 1
                        LenComprimento = LenComprimento / 1000
                End Select

                Dim cmdLast As New OleDbCommand
                With cmdLast
                    .Connection = ConnApower
                    .CommandType = CommandType.Text
                    .CommandText = "Update AeleCir Set CirLen = ? Where Id = ? And CirQdc = ? And CirCod = ?"
                    .Parameters.AddWithValue("@CirLen", System.Math.Round(LenComprimento, 2))
                    .Parameters.AddWithValue("@Id", Id_Tactual)
                    .Parameters.AddWithValue("@CirQdc", newCircAnt.Split("|")(0))
                    .Parameters.AddWithValue("@CirCod", newCircAnt.Split("|")(1))
                    Dim qtdLast = .ExecuteNonQuery()
                End With
            End If

            ' The progress bar is hidden and reset, while the form itself stays shown.
            With frm_Loading
                .PBar.Visible = False
                .PBar.Value = 0
                .Refresh()
            End With

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao verificar os tamanhos dos circuitos - " & ex.Message, False,
                                      mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "APWR_Dimens_GetLengthCircuito", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Entry point for drawing a Faraday cage. The base point is the lower-left bound of the
    ''' polyline at HandleArea, or a point picked by the user when that lookup returns Nothing;
    ''' cancelling the prompt ends without drawing. The line drawer returns corner points (item 0)
    ''' and grid-line end points (item 1). The Double line counts are converted to Integer when
    ''' passed, so 2.5 becomes 2.
    ''' </summary>
    Sub APWR_SPDA_DrawGaiolaFaraday(ByVal LenComprimento As Double, ByVal LenLargura As Double, ByVal QtdLinhaLargura As Double, ByVal QtdLinhaComprimento As Double, ByVal LenAltura As Double, ByVal CodEle_Tub As String, ByVal CodEle_Captor As String, ByVal XDataCaptor As ResultBuffer, ByVal XDataTub As ResultBuffer, ByVal HandleArea As String, ByVal InsertCaptorLateral As Boolean, ByVal NroDescidas As Integer)

        Dim ArrayPoint As Object = CalculateRectanguleArea(HandleArea)
        If ArrayPoint Is Nothing Then
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim ed As Editor = doc.Editor
            Dim ptKeyWords As PromptPointResult = ed.GetPoint(vbLf & "Informe o ponto de inserção para visualização da Gaiola de Faraday: ")
            If Not ptKeyWords.Status = PromptStatus.OK Then Exit Sub
            ' The picked point's X and Y are used, and the line drawer replaces Z with LenAltura.
            ArrayPoint = ptKeyWords.Value
        End If

        Dim ArrayList_Sel As New ArrayList
        ArrayList_Sel = APWR_SPDA_LinesGaiolaFaraday(ArrayPoint, QtdLinhaComprimento, QtdLinhaLargura, LenComprimento, LenLargura, LenAltura, CodEle_Tub, XDataTub, NroDescidas)
        ' Nothing means the line drawer hit an exception and has already logged it.
        If ArrayList_Sel Is Nothing Then Exit Sub
        ' Without lateral captors, only the four corners receive captor blocks.
        If InsertCaptorLateral = False Then ArrayList_Sel(1) = Nothing

        APWR_SPDA_CaptoresGaiolaFaraday(ArrayList_Sel(0), ArrayList_Sel(1), CodEle_Captor, XDataCaptor)

    End Sub

    ''' <summary>
    ''' Inserts one captor block per "x|y|z" point string. The element code gives a layer code and a
    ''' drawing file named after the element, and the layer code gives the layer name; without a
    ''' layer code, layer "0" is used. Each inserted block receives XDataCaptor under
    ''' XDataName_Power. Returns True, or False after logging.
    ''' </summary>
    Function APWR_SPDA_CaptoresGaiolaFaraday(ByVal ArrayPtoInsert As ArrayList, ByVal ArrayPtoInsertLateral As ArrayList, ByVal CodEle As String, ByVal XDataCaptor As ResultBuffer)
        Try

            Dim LibrarySym As New LibrarySymbol

            Dim layer As String = ""
            Dim LayName As String = ""
            Dim SlideName As String = ""
            Dim NameDwg As String = ""
            Dim AugiBL As New AeleBaseBLL
            Dim AugiLY As New AeleLayBLL

            AugiBL.CODELE = CodEle
            Dim dt As New DataTable
            ' Only the first element row is used. With no row, the layer stays empty (so layer "0"
            ' is used) and the block file name is empty.
            dt = AugiBL.S_sp_AeleBase_CodEle

            If dt.Rows.Count > 0 Then
                Dim DrCFG As DataRow = dt.Rows(0)
                layer = DrCFG(AugiBL._CODLAY).ToString
                SlideName = DrCFG(AugiBL._ELENOME).ToString & ".dwg"

            End If

            If Not layer = "" Then
                With AugiLY
                    .CODLAY = layer
                    Dim dtLay As New DataTable

                    dtLay = .S_sp_AeleBase_CodLay
                    If dtLay.Rows.Count > 0 Then
                        LayName = dtLay.Rows(0)(AugiLY._LAYNOME).ToString
                        NameDwg = dtLay.Rows(0)(AugiLY._LAYCOR).ToString
                    End If
                End With

            Else
                NameDwg = "0"
                LayName = "0"

            End If
            Dim ObjId As Object
            For Each pt As Object In ArrayPtoInsert
                ' Entries with fewer than three parts are skipped. The "|" separator does not
                ' clash with a comma decimal separator, and the text is parsed back with the same
                ' culture that formatted it.
                If pt.ToString.Split("|").Count >= 3 Then
                    Dim xC As New Double
                    Dim yC As Double
                    Dim zC As Double

                    xC = pt.ToString.Split("|")(0)
                    yC = pt.ToString.Split("|")(1)
                    zC = pt.ToString.Split("|")(2)

                    'Esta linha irá inserir o simbolo do Captor da Gaiola de Faraday
                    ObjId = LibrarySym.ACAD_InsertBlock(My.Settings.Spda_CapFaradayBlock.ToString, Diretorio & My.Settings.Folder_Dwg & SlideName, New Point3d(xC, yC, zC), LayName, New ArrayList)

                    'Se conseguiu inserir o simbolo
                    If Not ObjId Is Nothing Then
                        'Com a técnica implantada abaixo, os símbolos serão inseridor como VIVOS.
                        Dim libCad As New LibraryCad
                        ' The insert result is indexed and its item 1 is the id given to SetXData;
                        ' a Nothing result skips the XData.
                        libCad.SetXData(ObjId(1), My.Settings.XDataName_Power, XDataCaptor)
                    End If
                End If

            Next
            ObjId = Nothing
            ' The lateral list may be Nothing (set so by the caller) or empty, and both cases skip
            ' the second pass.
            If Not ArrayPtoInsertLateral Is Nothing Then
                If ArrayPtoInsertLateral.Count > 0 Then
                    For Each pt As Object In ArrayPtoInsertLateral
                        If pt.ToString.Split("|").Count >= 3 Then
                            Dim xC As Double
                            Dim yC As Double
                            Dim zC As Double
                            xC = pt.ToString.Split("|")(0)
                            yC = pt.ToString.Split("|")(1)
                            zC = pt.ToString.Split("|")(2)

                            'Esta linha irá inserir o simbolo do Captor da Gaiola de Faraday
                            ObjId = LibrarySym.ACAD_InsertBlock(My.Settings.Spda_CapFaradayBlock.ToString, Diretorio & My.Settings.Folder_Dwg & SlideName, New Point3d(xC, yC, zC), LayName, New ArrayList)

                            'Se conseguiu inserir o simbolo
                            If Not ObjId Is Nothing Then
                                'Com a técnica implantada abaixo, os símbolos serão inseridor como VIVOS.
                                Dim libCad As New LibraryCad
                                libCad.SetXData(ObjId(1), My.Settings.XDataName_Power, XDataCaptor)
                            End If
                        End If
                    Next
                End If
            End If


            LibrarySym = Nothing
            AugiBL = Nothing

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição no traçado da Gaiola de Faraday - " & ex.Message.ToString, False,
                                   mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Esta rotina tem por finalidade desenhar ou apresentar o desenho da gaiola de faraday
    ''' Nesta rotina pode-se definir também, quantas descidas existe no projeto e de forma automática os pontos serão calculados e montados para desenhar as descidas
    ''' </summary>
    ''' <param name="PtoInsert">Informar apenas o ponto inicial de inserção da Gaiola de Faraday</param>
    ''' <param name="QtdLinhaComprimento">Informar a quantidade de linhas que deverá ter na gaiola de acordo com o COMPRIMENTO DO AMBIENTE</param>
    ''' <param name="QtdLinhaLargura">Informar a quantidade de linhas que deverá ter na gaiola de acordo com a LARGURA DO AMBIENTE </param>
    ''' <param name="LenComprimento">Informar a dimensão do comprimento do ambiente - Valor de CALC_COMPH_AREPR</param>
    ''' <param name="LenLargura">Informar a dimensão da largura do ambiente - Valor de Calc_ALtura_AREPR</param>
    ''' <param name="Altura">Informar a altura que a Gaiola ficará em relação ao ambiente</param>
    ''' <param name="CodEle">Informar o codigo do elemento que será usado ou foi usado para inserir a Gaiola de Faraday</param>
    ''' <param name="NroDescidas">Informar a quantidade de linhas que deverão ser tracejadas </param>
    ''' <remarks></remarks>
    Function APWR_SPDA_LinesGaiolaFaraday(ByVal PtoInsert As Object, ByVal QtdLinhaComprimento As Integer, ByVal QtdLinhaLargura As Integer, ByVal LenComprimento As Double, ByVal LenLargura As Double,
                                          ByVal Altura As Double, ByVal CodEle As String, ByVal XDataTub As ResultBuffer, ByVal NroDescidas As Integer)
        ' Draws the cage in model space at height Altura: four perimeter edges from PtoInsert,
        ' inner lines that split the length into QtdLinhaComprimento − 1 and the width into
        ' QtdLinhaLargura − 1 equal bays, and a drop line from each corner and each inner-line end
        ' down to Z = 0. Each line goes in its own group named Tub_PrefixSel plus its handle and
        ' tagged with XDataTub, except drop lines past the first NroDescidas. Returns two lists of
        ' "x|y|z" strings, or Nothing after a logged error.
        Try

            'Esta rotina irá inserir as linhas e objetos da Gaiola
            Dim LibCad As New LibraryCad
            Dim CurrentTypeL As String = "ByLayer"

            'Esta variável irá definir o Tipo de Linha que será usado para as linhas tracejadas
            Dim ListTypeL As Object = Nothing
            ' The descent linetype is used only if the drawing already lists it; otherwise
            ' SPDA_LineTypeDefault is used.
            ListTypeL = LibCad.LineTypeToList
            If Not ListTypeL Is Nothing Then
                For Each li As String In ListTypeL
                    If li.ToString = My.Settings.SPDA_LineTypeDescida Then
                        CurrentTypeL = li.ToString
                        Exit For
                    End If
                Next
            End If
            If CurrentTypeL <> My.Settings.SPDA_LineTypeDescida Then CurrentTypeL = My.Settings.SPDA_LineTypeDefault

            Dim AugiBL As New AeleBaseBLL
            Dim AugiLY As New AeleLayBLL
            Dim StrLayer As String = ""
            Dim StrLayName As String = ""
            Dim StrLayColor As String = ""
            Dim ListPointBase As New DataTable
            Dim CountNroDrawLine45 As Integer = 0
            With AugiBL

                .CODELE = CodEle
                ListPointBase = .S_sp_AeleBase_CodEle
                If ListPointBase.Rows.Count > 0 Then
                    StrLayer = ListPointBase.Rows(0)(AugiBL._CODLAY)
                End If

            End With
            ' The layer name comes from the element's layer code; without a code, the lines go on
            ' layer "0".
            If Not StrLayer = "" Then
                With AugiLY
                    .CODLAY = StrLayer

                    Dim DtLay As New DataTable


                    DtLay = .S_sp_AeleBase_CodLay
                    If DtLay.Rows.Count > 0 Then
                        StrLayName = DtLay.Rows(0)(AugiLY._LAYNOME).ToString
                        StrLayColor = DtLay.Rows(0)(AugiLY._LAYCOR).ToString
                    End If
                End With
                System.Windows.Forms.Application.DoEvents()

            Else
                StrLayColor = "0"
                StrLayName = "0"
            End If

            Dim Portion As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = Portion.Database
            Dim Ed As Editor = Portion.Editor

            Dim DocLock As DocumentLock
            ' The document is locked for writing. The lock is released by the Using DocLock block
            ' and is also passed to each SetXData call.
            DocLock = Ed.Document.LockDocument(DocumentLockMode.ProtectedAutoWrite, Nothing, Nothing, False)

            Dim ArrayListLineStart As New ArrayList
            Dim ArrayListLineFinal As New ArrayList
            Dim DBObjCollection As New DBObjectCollection
            Dim ArrayList_Circ_MeiaHoraFor As New ArrayList
            Dim LibraryFramework As New LibraryFrameworkCad
            Dim ArrayList_Circ_45Degree As New ArrayList

            Using DocLock
                ' One transaction holds all the lines; if an exception escapes before Commit, the
                ' lines appended through it are not kept.
                Using Trans As Transaction = db.TransactionManager.StartTransaction
                    Dim BlktblOBJ As BlockTable = Trans.GetObject(db.BlockTableId, OpenMode.ForRead)
                    Dim BlkTblRecModelOBJ As BlockTableRecord = Trans.GetObject(BlktblOBJ(BlockTableRecord.ModelSpace),
                                                                                 OpenMode.ForWrite)

                    ' The first corner is PtoInsert raised to Altura. PtoInsert is read late-bound
                    ' through .x and .y, so it must expose those members, as a Point3d does.
                    Dim Pn_StartDrawSnkAssistP3D As New Point3d(PtoInsert.x, PtoInsert.y, Altura)
                    Dim Pn_StartDrawAuxLine As Point3d = Pn_StartDrawSnkAssistP3D
                    Dim Pn_EndDrawAuxLine As New Point3d(Pn_StartDrawAuxLine.X + LenComprimento, Pn_StartDrawAuxLine.Y,
                                                         Altura)
                    Dim Pn_EndDrawAuxLineZ As New Point3d(Pn_StartDrawAuxLine.X, Pn_StartDrawAuxLine.Y, 0)


                    ' Four passes, one per edge, counter-clockwise: (x,y) to (x+L,y), to
                    ' (x+L,y+W), to (x,y+W), then back to (x,y), with L = LenComprimento and W =
                    ' LenLargura. Each pass also drops a line from its start corner to Z = 0.
                    For i As Integer = 1 To 4
                        Select Case i
                            Case 1

                                Using AuxLine As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLine)
                                    AuxLine.Layer = StrLayName
                                    BlkTblRecModelOBJ.AppendEntity(AuxLine)
                                    Trans.AddNewlyCreatedDBObject(AuxLine, True)

                                    'Adição de Lista de pontos dos objetos 
                                    ArrayListLineStart.Add(Pn_StartDrawAuxLine.X.ToString & "|" & Pn_StartDrawAuxLine.Y.ToString & "|" & Pn_StartDrawAuxLine.Z.ToString)
                                    ArrayListLineStart.Add(Pn_EndDrawAuxLine.X.ToString & "|" & Pn_EndDrawAuxLine.Y.ToString & "|" & Pn_EndDrawAuxLine.Z.ToString)

                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLine)
                                    ' Each line gets its own group, and the XData is written on
                                    ' the group rather than on the line.
                                    Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLine.Handle.ToString, DBObjCollection)

                                    LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)
                                End Using


                                ' CountNroDrawLine45 counts the drop lines drawn so far. The
                                ' linetype test reads it before the increment, the grouping test
                                ' reads it after, and only grouped drops carry XData.
                                Using AuxLineDescida As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLineZ)
                                    AuxLineDescida.Layer = StrLayName
                                    If NroDescidas < CountNroDrawLine45 Then
                                        AuxLineDescida.Linetype = CurrentTypeL
                                    End If

                                    BlkTblRecModelOBJ.AppendEntity(AuxLineDescida)
                                    Trans.AddNewlyCreatedDBObject(AuxLineDescida, True)

                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLineDescida)

                                    ' Drop order example with L = 20, W = 10, 3 length lines and 2
                                    ' width lines: (x,y), (x+10,y), (x+10,y+10), (x+20,y),
                                    ' (x+20,y+10), (x,y+10), for six drops; with NroDescidas = 4
                                    ' the first four are grouped.
                                    CountNroDrawLine45 = CountNroDrawLine45 + 1
                                    If NroDescidas >= CountNroDrawLine45 Then
                                        Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida.Handle.ToString, DBObjCollection)

                                        LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                    End If
                                End Using
                                ' Inner lines are drawn only when more than two are asked for,
                                ' since the two perimeter edges count as lines; this also avoids
                                ' dividing by zero when the count is 1. Example: L = 20 with 3
                                ' lines gives a spacing of 10 and one inner line at x + 10
                                ' spanning the width.
                                If QtdLinhaComprimento > 2 Then

                                    'Esta rotina irá verificar qual a metragem em Y das linhas verticais que deverá criar a quantidade de LinhaVertical 

                                    Dim lenghtYorizontalLine As Double = LenComprimento / (QtdLinhaComprimento - 1)

                                    Dim PtoStartVerticalLine As New Point3d(Pn_StartDrawAuxLine.X + lenghtYorizontalLine, Pn_StartDrawAuxLine.Y, Altura)
                                    Dim PtoEndVerticalLine As New Point3d(Pn_StartDrawAuxLine.X + lenghtYorizontalLine, Pn_StartDrawAuxLine.Y + LenLargura, Altura)

                                    ' Each inner line gets drops at both of its ends, and then
                                    ' both end points move one spacing along X.
                                    For j As Integer = 1 To QtdLinhaComprimento - 2

                                        Using VerticalLine As Line = New Line(PtoStartVerticalLine, PtoEndVerticalLine)

                                            VerticalLine.Layer = StrLayName
                                            BlkTblRecModelOBJ.AppendEntity(VerticalLine)
                                            Trans.AddNewlyCreatedDBObject(VerticalLine, True)

                                            DBObjCollection.Clear()
                                            DBObjCollection.Add(VerticalLine)

                                            Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & VerticalLine.Handle.ToString, DBObjCollection)

                                            LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                            'Adição de Lista de pontos dos objetos 
                                            ArrayList_Circ_MeiaHoraFor.Add(PtoStartVerticalLine.X.ToString & "|" & PtoStartVerticalLine.Y.ToString & "|" & PtoStartVerticalLine.Z.ToString)
                                            ArrayList_Circ_MeiaHoraFor.Add(PtoEndVerticalLine.X.ToString & "|" & PtoEndVerticalLine.Y.ToString & "|" & PtoEndVerticalLine.Z.ToString)
                                        End Using

                                        'Esta parte do laço faz a inserção das extremidades X
                                        Pn_EndDrawAuxLineZ = Nothing
                                        ' The drop from the inner line's start ends directly below
                                        ' it at Z = 0.
                                        Pn_EndDrawAuxLineZ = New Point3d(PtoStartVerticalLine.X, PtoStartVerticalLine.Y, 0)
                                        Using AuxLineDescida As Line = New Line(PtoStartVerticalLine, Pn_EndDrawAuxLineZ)
                                            AuxLineDescida.Layer = StrLayName
                                            If NroDescidas < CountNroDrawLine45 Then
                                                AuxLineDescida.Linetype = CurrentTypeL
                                            End If
                                            BlkTblRecModelOBJ.AppendEntity(AuxLineDescida)
                                            Trans.AddNewlyCreatedDBObject(AuxLineDescida, True)
                                            DBObjCollection.Clear()
                                            DBObjCollection.Add(AuxLineDescida)
                                            CountNroDrawLine45 = CountNroDrawLine45 + 1
                                            If NroDescidas >= CountNroDrawLine45 Then
                                                Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida.Handle.ToString, DBObjCollection)
                                                LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)
                                            End If
                                        End Using

                                        Pn_EndDrawAuxLineZ = Nothing
                                        Pn_EndDrawAuxLineZ = New Point3d(PtoEndVerticalLine.X, PtoEndVerticalLine.Y, 0)
                                        Using AuxLineDescida2 As Line = New Line(PtoEndVerticalLine, Pn_EndDrawAuxLineZ)
                                            AuxLineDescida2.Layer = StrLayName
                                            If NroDescidas < CountNroDrawLine45 Then
                                                AuxLineDescida2.Linetype = CurrentTypeL
                                            End If
                                            BlkTblRecModelOBJ.AppendEntity(AuxLineDescida2)
                                            Trans.AddNewlyCreatedDBObject(AuxLineDescida2, True)
                                            DBObjCollection.Clear()
                                            DBObjCollection.Add(AuxLineDescida2)
                                            CountNroDrawLine45 = CountNroDrawLine45 + 1
                                            If NroDescidas >= CountNroDrawLine45 Then
                                                Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida2.Handle.ToString, DBObjCollection)
                                                LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)
                                            End If
                                        End Using

                                        'Atualiza e grava os valores do PtoInicial para o PtoFinal
                                        Dim PtoAuxInsertInc As New Point3d(PtoStartVerticalLine.X + lenghtYorizontalLine, Pn_StartDrawAuxLine.Y, Altura)


                                        PtoStartVerticalLine = Nothing
                                        PtoStartVerticalLine = Nothing
                                        PtoStartVerticalLine = PtoAuxInsertInc


                                        PtoAuxInsertInc = Nothing
                                        PtoAuxInsertInc = New Point3d(PtoEndVerticalLine.X + lenghtYorizontalLine, PtoEndVerticalLine.Y, Altura)
                                        PtoEndVerticalLine = Nothing
                                        PtoEndVerticalLine = Nothing
                                        PtoEndVerticalLine = PtoAuxInsertInc

                                    Next
                                End If


                            ' The second edge starts where the first ended, at (x+L, y).
                            Case 2
                                'Esta linha irá fazer a conexão do segmento da largura
                                Pn_StartDrawAuxLine = Pn_EndDrawAuxLine
                                Pn_EndDrawAuxLine = Nothing
                                Pn_EndDrawAuxLine = New Point3d(Pn_StartDrawAuxLine.X, Pn_StartDrawAuxLine.Y + LenLargura, Altura)

                                Using AuxLine As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLine)
                                    AuxLine.Layer = StrLayName
                                    BlkTblRecModelOBJ.AppendEntity(AuxLine)
                                    Trans.AddNewlyCreatedDBObject(AuxLine, True)

                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLine)

                                    Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLine.Handle.ToString, DBObjCollection)

                                    LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                    'Adição de Lista de pontos dos objetos 
                                    ArrayListLineStart.Add(Pn_EndDrawAuxLine.X.ToString & "|" & Pn_EndDrawAuxLine.Y.ToString & "|" & Pn_EndDrawAuxLine.Z.ToString)
                                End Using

                                Pn_EndDrawAuxLineZ = Nothing
                                Pn_EndDrawAuxLineZ = New Point3d(Pn_StartDrawAuxLine.X, Pn_StartDrawAuxLine.Y, 0)
                                Using AuxLineDescida As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLineZ)
                                    AuxLineDescida.Layer = StrLayName
                                    If NroDescidas < CountNroDrawLine45 Then
                                        AuxLineDescida.Linetype = CurrentTypeL
                                    End If
                                    BlkTblRecModelOBJ.AppendEntity(AuxLineDescida)
                                    Trans.AddNewlyCreatedDBObject(AuxLineDescida, True)


                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLineDescida)

                                    CountNroDrawLine45 = CountNroDrawLine45 + 1
                                    If NroDescidas >= CountNroDrawLine45 Then
                                        Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida.Handle.ToString, DBObjCollection)
                                        LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                    End If
                                End Using


                                ' The same scheme is applied across the width: lines run from the
                                ' right edge back to x, at y + k·W/(QtdLinhaLargura − 1) for k = 1
                                ' to QtdLinhaLargura − 2, with drops at both ends.
                                If QtdLinhaLargura > 2 Then

                                    'Esta rotina irá verificar qual a metragem em Y das linhas verticais que deverá criar a quantidade de LinhaVertical 

                                    Dim lenghtYorizontalLine As Double = LenLargura / (QtdLinhaLargura - 1)

                                    ' The start point lies on the right edge; the end point is
                                    ' LenComprimento to the left at the same Y.
                                    Dim PtoStartVerticalLine As New Point3d(Pn_StartDrawAuxLine.X, Pn_StartDrawAuxLine.Y + lenghtYorizontalLine, Altura)
                                    Dim PtoEndVerticalLine As New Point3d(Pn_StartDrawAuxLine.X - LenComprimento, PtoStartVerticalLine.Y, Altura)

                                    For j As Integer = 1 To QtdLinhaLargura - 2

                                        Using VerticalLine As Line = New Line(PtoStartVerticalLine, PtoEndVerticalLine)

                                            VerticalLine.Layer = StrLayName
                                            BlkTblRecModelOBJ.AppendEntity(VerticalLine)
                                            Trans.AddNewlyCreatedDBObject(VerticalLine, True)

                                            DBObjCollection.Clear()
                                            DBObjCollection.Add(VerticalLine)
                                            Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & VerticalLine.Handle.ToString, DBObjCollection)
                                            LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                            'Adição de Lista de pontos dos objetos 
                                            ArrayList_Circ_MeiaHoraFor.Add(PtoStartVerticalLine.X.ToString & "|" & PtoStartVerticalLine.Y.ToString & "|" & PtoStartVerticalLine.Z.ToString)
                                            ArrayList_Circ_MeiaHoraFor.Add(PtoEndVerticalLine.X.ToString & "|" & PtoEndVerticalLine.Y.ToString & "|" & PtoEndVerticalLine.Z.ToString)
                                        End Using

                                        Pn_EndDrawAuxLineZ = Nothing
                                        Pn_EndDrawAuxLineZ = New Point3d(PtoStartVerticalLine.X, PtoStartVerticalLine.Y, 0)
                                        Using AuxLineDescida As Line = New Line(PtoStartVerticalLine, Pn_EndDrawAuxLineZ)
                                            AuxLineDescida.Layer = StrLayName
                                            If NroDescidas < CountNroDrawLine45 Then
                                                AuxLineDescida.Linetype = CurrentTypeL
                                            End If

                                            BlkTblRecModelOBJ.AppendEntity(AuxLineDescida)
                                            Trans.AddNewlyCreatedDBObject(AuxLineDescida, True)

                                            DBObjCollection.Clear()
                                            DBObjCollection.Add(AuxLineDescida)

                                            CountNroDrawLine45 = CountNroDrawLine45 + 1
                                            If NroDescidas >= CountNroDrawLine45 Then
                                                Dim objIdArea2 As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida.Handle.ToString, DBObjCollection)
                                                LibCad.SetXData(objIdArea2, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                            End If
                                        End Using

                                        Pn_EndDrawAuxLineZ = Nothing
                                        Pn_EndDrawAuxLineZ = New Point3d(PtoEndVerticalLine.X, PtoEndVerticalLine.Y, 0)
                                        Using AuxLineDescida As Line = New Line(PtoEndVerticalLine, Pn_EndDrawAuxLineZ)
                                            AuxLineDescida.Layer = StrLayName
                                            If NroDescidas < CountNroDrawLine45 Then
                                                AuxLineDescida.Linetype = CurrentTypeL
                                            End If

                                            BlkTblRecModelOBJ.AppendEntity(AuxLineDescida)
                                            Trans.AddNewlyCreatedDBObject(AuxLineDescida, True)

                                            DBObjCollection.Clear()
                                            DBObjCollection.Add(AuxLineDescida)

                                            CountNroDrawLine45 = CountNroDrawLine45 + 1
                                            If NroDescidas >= CountNroDrawLine45 Then
                                                Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida.Handle.ToString, DBObjCollection)
                                                LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                            End If
                                        End Using


                                        'Atualiza e grava os valores do PtoInicial para o PtoFinal

                                        Dim PtoAuxInsertInc As New Point3d(PtoStartVerticalLine.X, PtoStartVerticalLine.Y + lenghtYorizontalLine, Altura)

                                        PtoStartVerticalLine = Nothing
                                        PtoStartVerticalLine = Nothing
                                        PtoStartVerticalLine = PtoAuxInsertInc


                                        PtoAuxInsertInc = Nothing
                                        PtoAuxInsertInc = New Point3d(PtoEndVerticalLine.X, PtoStartVerticalLine.Y, Altura)
                                        PtoEndVerticalLine = Nothing
                                        PtoEndVerticalLine = Nothing
                                        PtoEndVerticalLine = PtoAuxInsertInc

                                    Next
                                End If

                            ' The third edge runs from (x+L, y+W) back to (x, y+W); its drop
                            ' starts at (x+L, y+W).
                            Case 3
                                'Esta linha irá fazer a conexão do segmento do comprimento
                                Pn_StartDrawAuxLine = Pn_EndDrawAuxLine
                                Pn_EndDrawAuxLine = Nothing
                                Pn_EndDrawAuxLine = New Point3d(Pn_StartDrawAuxLine.X - LenComprimento, Pn_StartDrawAuxLine.Y, Altura)

                                Using AuxLine As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLine)
                                    AuxLine.Layer = StrLayName
                                    BlkTblRecModelOBJ.AppendEntity(AuxLine)
                                    Trans.AddNewlyCreatedDBObject(AuxLine, True)

                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLine)

                                    Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLine.Handle.ToString, DBObjCollection)
                                    LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                    'Adição de Lista de pontos dos objetos 
                                    ArrayListLineStart.Add(Pn_EndDrawAuxLine.X.ToString & "|" & Pn_EndDrawAuxLine.Y.ToString & "|" & Pn_EndDrawAuxLine.Z.ToString)
                                End Using

                                Pn_EndDrawAuxLineZ = Nothing
                                Pn_EndDrawAuxLineZ = New Point3d(Pn_StartDrawAuxLine.X, Pn_StartDrawAuxLine.Y, 0)
                                Using AuxLineDescida As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLineZ)
                                    AuxLineDescida.Layer = StrLayName
                                    If NroDescidas < CountNroDrawLine45 Then
                                        AuxLineDescida.Linetype = CurrentTypeL
                                    End If
                                    BlkTblRecModelOBJ.AppendEntity(AuxLineDescida)
                                    Trans.AddNewlyCreatedDBObject(AuxLineDescida, True)

                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLineDescida)

                                    CountNroDrawLine45 = CountNroDrawLine45 + 1
                                    If NroDescidas >= CountNroDrawLine45 Then
                                        Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida.Handle.ToString, DBObjCollection)
                                        LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                    End If
                                End Using

                            ' Closes the rectangle at the first corner; this pass's drop starts at
                            ' (x, y+W), and no corner point is added because (x,y) is already
                            ' first in the list.
                            Case 4
                                'Esta linha irá fazer a conexão do segmento da largura
                                Pn_StartDrawAuxLine = Pn_EndDrawAuxLine
                                Pn_EndDrawAuxLine = Pn_StartDrawSnkAssistP3D
                                Using AuxLine As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLine)
                                    AuxLine.Layer = StrLayName
                                    BlkTblRecModelOBJ.AppendEntity(AuxLine)
                                    Trans.AddNewlyCreatedDBObject(AuxLine, True)

                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLine)
                                    Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLine.Handle.ToString, DBObjCollection)
                                    LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)
                                End Using

                                Pn_EndDrawAuxLineZ = Nothing
                                Pn_EndDrawAuxLineZ = New Point3d(Pn_StartDrawAuxLine.X, Pn_StartDrawAuxLine.Y, 0)
                                Using AuxLineDescida As Line = New Line(Pn_StartDrawAuxLine, Pn_EndDrawAuxLineZ)
                                    AuxLineDescida.Layer = StrLayName
                                    If NroDescidas < CountNroDrawLine45 Then
                                        AuxLineDescida.Linetype = CurrentTypeL
                                    End If
                                    BlkTblRecModelOBJ.AppendEntity(AuxLineDescida)
                                    Trans.AddNewlyCreatedDBObject(AuxLineDescida, True)

                                    DBObjCollection.Clear()
                                    DBObjCollection.Add(AuxLineDescida)

                                    CountNroDrawLine45 = CountNroDrawLine45 + 1
                                    If NroDescidas >= CountNroDrawLine45 Then
                                        Dim objIdArea As ObjectId = LibraryFramework.GALRAVAN_CreateGroup(My.Settings.Tub_PrefixSel & AuxLineDescida.Handle.ToString, DBObjCollection)
                                        LibCad.SetXData(objIdArea, My.Settings.XDataName_SPDA_TubFaraday, XDataTub, True, DocLock)

                                    End If
                                End Using


                        End Select

                    Next


                    Trans.Commit()
                End Using
            End Using

            ' Item 0 holds the four corners in the order (x,y), (x+L,y), (x+L,y+W), (x,y+W); item
            ' 1 holds two points per inner line.
            ArrayList_Circ_45Degree.Add(ArrayListLineStart)
            ArrayList_Circ_45Degree.Add(ArrayList_Circ_MeiaHoraFor)

            Return ArrayList_Circ_45Degree
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição no traçado da Gaiola de Faraday - " & ex.Message.ToString, False,
                                   mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds, in memory only, a closed four-vertex polyline with corners (0,0), (750,0), (750,500)
    ''' and (0,500). It is not added to the drawing, so the caller owns it. Returns Nothing after a
    ''' logged error.
    ''' </summary>
    Function APWR_SPDA_LinesGaiolaFaraday_VETOR(ByVal QtdLinhaComprimento As Integer, ByVal QtdLinhaLargura As Integer, ByVal LenComprimento As Double, ByVal LenLargura As Double)

        Try

            'Esta parte cria um objeto "Polyline"
            Dim ObjPoly As New Polyline(4)

            Dim LowwerLeft As Point2d
            Dim UpperRight As Point2d


            'Esta linha cria as 4 extremidades do LINE do objet POLYLINE
            LowwerLeft = Point2d.Origin
            UpperRight = Point2d.Origin

            ObjPoly.AddVertexAt(0, LowwerLeft, 0, 0, 0)
            LowwerLeft = LowwerLeft + New Vector2d(750, 0)

            ObjPoly.AddVertexAt(1, LowwerLeft, 0, 0, 0)

            Dim countRepeatLine As Integer = QtdLinhaComprimento - 1
            If Not countRepeatLine > 1 Then countRepeatLine = 0


            LowwerLeft = LowwerLeft + New Vector2d(0, 500)
            ObjPoly.AddVertexAt(2, LowwerLeft, 0, 0, 0)

            LowwerLeft = LowwerLeft + New Vector2d(-750, 0)
            ObjPoly.AddVertexAt(3, LowwerLeft, 0, 0, 0)

            'Esta linha irá fechar a linha do polyline
            ObjPoly.Closed = True

            Return ObjPoly
        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações e desenho da Gaiola de Faraday - " & ex.Message, False,
                                      mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "LibraryTubulacao002", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Esta rotina tem por finalidade, calcular os pontos maximos e minimos obtidos na seleção afim de verificar qual a área a qual irá operar a conferencia
    ''' </summary>
    ''' <remarks></remarks>
    Function CalculateRectanguleArea(ByVal HandleObj As Object)
        ' Returns the lower-left corner (the MinPoint of Bounds) of the entity with handle
        ' HandleObj, which must be a Polyline. Returns Nothing when the handle resolves to
        ' nothing, which makes APWR_SPDA_DrawGaiolaFaraday prompt for a point. A non-polyline, or
        ' an entity without bounds, throws and is logged, and Nothing is returned as well.
        Dim MinPt As Point3d
        Dim MaxPt As Point3d
        Dim PtOrigin As Point3d
        Dim PtFinal As Point3d

        Try
            'Esta rotina irá buscar o handle do circuito ou item/objeto que necessita ser buscado e usado como referência
            Dim LibraryAugiDraw As New LibraryCad

            Dim items As New ArrayList
            'Como anteriormente foi visto que só iria usar a parte X e Y do ponto, acredito não ser necessário trabalhar com o Z

            Dim objECol As Entity

            ' Handle lookup is delegated to LibraryCad; a handle that resolves to nothing returns
            ' Nothing at once.
            objECol = LibraryAugiDraw.ObjectFromHandle(HandleObj, Nothing)

            Dim list As Integer = 1

            If objECol Is Nothing Then
                Return Nothing

            Else

                Dim AuxCalc As Object = MinPt.DistanceTo(MaxPt)
                Dim AuxCalC3 As Object = MinPt.DistanceTo(PtFinal)

                'Esta rotina faz os calculos para descobrir o menor ponto Min do objeto, e posteriormente dele poder alcançar todos os pontos
                ''Esta rotina está relacionada com o vetor de coordenadas que existe em cada PTO do MinPT e do MaxPT 

                Dim MoreLeftoriginPoint As Point3d
                Dim CoordRef As String = "T"
                If System.Math.Round(MinPt.X, 2) <> System.Math.Round(MinPt.X, 2) And System.Math.Round(MinPt.Y, 2) <> System.Math.Round(MinPt.Y, 2) Then
                    CoordRef = "F"

                End If

                MoreLeftoriginPoint = MinPt
                If MaxPt.X <= MoreLeftoriginPoint.X And MaxPt.Y <= MoreLeftoriginPoint.Y Then MoreLeftoriginPoint = MaxPt
                If PtOrigin.X <= MoreLeftoriginPoint.X And PtOrigin.Y <= MoreLeftoriginPoint.Y Then MoreLeftoriginPoint = PtOrigin
                If PtFinal.X <= MoreLeftoriginPoint.X And PtFinal.Y <= MoreLeftoriginPoint.Y Then MoreLeftoriginPoint = PtFinal


                ' DirectCast throws for any entity that is not a Polyline. Bounds is Nullable, and
                ' .Value throws when it holds no extents.
                Dim boundTp As System.Nullable(Of Extents3d) = DirectCast(objECol, Polyline).Bounds
                Dim boundT As Extents3d = boundTp.Value

                Return boundT.MinPoint

            End If


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Ocorrência de restrição de seleção - area de visualização - " & ex.Message, False,
                                      mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "LibraryTubulacao003", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try


    End Function


End Class
