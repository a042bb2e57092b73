' Builds, for the AutoCAD Lisp function CircuitoAuto_CreatePathTree, a table of path strings that
' lead from each selected conduit handle up its dotted key chain, then passes that table to
' CircuitoAuto_CreateCircuitOrder and returns that result buffer. Data comes from the mapping
' table DtMapeamento, which CircuitoAuto_UpdateTubCircTomada refreshes first. From it the function
' rebuilds DtParalelo with parallel-circuit rows, and it joins the handles from the incoming
' ResultBuffer back to the mapping. The pipe-delimited strings ArrayHandle_ListaParalelo and
' ArrayHandle_ListaRetorno on ModFramework are reset at each call and filled here, keeping their
' contents after the call returns. The USERS5 system variable decides whether rows marked ULTIMO
' add extra paths.
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.OleDb
Imports Root
Imports System.Security.Permissions
Imports Microsoft.VisualBasic.Logging

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Runtime.Exception
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports System.IO
Imports Autodesk.AutoCAD.UserSystemVariable

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication


#Region "Lisp Functions para a Agregar"

#Region "Verificar quais tomadas também existe dentro do circuito - Levando em consideração os Circuitos no Paralelo"
    ''' <summary>
    ''' NAME:    CircuitoAuto_CreatePathTree.lsp
    ''' OBJECT:  Criar a Arvore de caminho de cada tomada perguntando para outros circuitos paralelos
    ''' PARAM:   rbf  = Circuito Atual (Tupla)
    ''' RETURN:  retorna as tomadas filtradas por circuito
    ''' ERRORS:  gera excessão
    ''' </summary>
    <LispFunction("CircuitoAuto_CreatePathTree")>
    Public Function CircuitoAuto_CreatePathTree(rbf As ResultBuffer) As ResultBuffer

        ' Both lists hold handles wrapped in "|" separators, so starting them as "|" lets a test
        ' like Contains("|" & h & "|") match whole entries only; e.g. "|2AF|" matches 2AF but not
        ' 2A. They are reset even when the function returns early below.
        ModFramework.ArrayHandle_ListaParalelo = "|"
        ModFramework.ArrayHandle_ListaRetorno = "|"

        ' Without a mapping table there is nothing to trace, and Lisp receives nil.
        If DtMapeamento Is Nothing Then Return Nothing

        CircuitoAuto_UpdateTubCircTomada()

        Dim DvMapeamento As New DataView(DtMapeamento)
        Dim DrUltimoTomada As DataRow = Nothing
        Dim Chave As String
        Dim ArrayHandle_Paralelo_Atual As String = ""
        Dim ArrayExclude_HandleParalelo As Object = Nothing
        Dim ArrayCircObjTemp_Atual As String = ""
        Dim ArrayIsTomadaTemp_Atual As String = ""
        Dim DrCircObj_Original As DataRow = Nothing
        Dim mVar_UseType As String = ""
        Dim mVar_Ramal As String = ""
        Dim FirstTomada_Circuito As String = "T"
        Dim WhileCount As Int16 = 0
        Dim HandleObjReturn As String = "|"

        '################################################################################
        mVar_UseType = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERS5").ToString
        ' USERS5 is read as "type|branch". For example, "SELECAO|2" gives use type SELECAO and
        ' mVar_Ramal 2. A value with no "|" is kept whole as the use type and leaves mVar_Ramal
        ' empty.
        If mVar_UseType.Split("|").Count > 1 Then
            mVar_Ramal = mVar_UseType.Split("|")(1)
            mVar_UseType = mVar_UseType.Split("|")(0)
        End If
        '################################################################################

        '################################################################################
        'FUNCAO PARA POPULAR UM DATATABLE PARELO COM OS DADOS QUE ENTRARAM NO PARAELEO
        DtParalelo = Nothing
        ' DtParalelo was just set to Nothing, so this branch runs on every call and the parallel
        ' table never carries rows over from an earlier call; the empty DataTable is replaced at
        ' once by the CreateDataTable result.
        If DtParalelo Is Nothing Then
            Me.DtParalelo = New DataTable
            Me.DtParalelo = CreateDataTable("mapeamento")
        End If

        '################################################################################

        '################################################################################
        'Filtrando todos os circuitos que estao paralelad


        Dim DvMapeamentoParalelo As New DataView(DtMapeamento)
        ' Parallel rows are recognised by a Luminaria value that begins with "P|".
        DvMapeamentoParalelo.RowFilter = "Luminaria LIKE 'P|%'"

        If DvMapeamentoParalelo.Count > 0 Then
            For Each DrFilterParalelo As DataRow In DvMapeamentoParalelo.ToTable.Rows
                Dim ArrayMapCircuito = DvMapeamentoParalelo.ToTable.Select("CircObj = '" & DrFilterParalelo("CircObj") & "' AND Luminaria = '" & DrFilterParalelo("Luminaria") & "'")
                WhileCount = UBound(ArrayMapCircuito) + 1

                ' A Luminaria group with only one row in its circuit is not treated as a parallel
                ' and is skipped.
                If UBound(ArrayMapCircuito) + 1 <= 1 Then
                    Continue For
                End If

                FirstTomada_Circuito = "T"

                Chave = DrFilterParalelo("Chave").ToString
                ' The key of the filtered row may end with a dot; e.g. "1.2." becomes "1.2", and
                ' the first mapping row with that trimmed key is the one copied.
                If Chave.EndsWith(".") Then Chave = Chave.Substring(0, Chave.Length - 1)
                Dim DrMapeametoParalelo = DtMapeamento.Select("Chave = '" & Chave & "'")(0)

                ' Each HandleObj, CircObj and Luminaria combination is copied only once, so
                ' repeats met in the outer loop do not grow DtParalelo.
                If DtParalelo.Select("HandleObj = '" & DrMapeametoParalelo("HandleObj") & "' AND CircObj = '" & DrMapeametoParalelo("CircObj") & "' AND Luminaria = '" & DrMapeametoParalelo("Luminaria") & "'").Length > 0 Then Continue For

                Dim DrParalelo As DataRow = DtParalelo.NewRow

                ' Every mapping column is copied by name, so DtParalelo must have the same columns
                ' as DtMapeamento. Flag is set from FirstTomada_Circuito instead, which is "T" on
                ' every pass because it is reset at the top of each iteration.
                For Each Column As DataColumn In DtMapeamento.Columns

                    If Column.ColumnName = "Flag" Then
                        DrParalelo("Flag") = FirstTomada_Circuito
                        If FirstTomada_Circuito = "T" Then
                            ' Handles that contain "ULTIMO" are kept out of the parallel list, so
                            ' the parallel check in the path loop never fires for them.
                            If Not DrMapeametoParalelo("HandleTub").ToString.Contains("ULTIMO") Then
                                ModFramework.ArrayHandle_ListaParalelo = ModFramework.ArrayHandle_ListaParalelo & DrMapeametoParalelo("HandleTub").ToString & "|"
                            End If
                        End If
                    Else
                        DrParalelo(Column.ColumnName) = DrMapeametoParalelo(Column.ColumnName)
                    End If
                Next

                DtParalelo.Rows.Add(DrParalelo)

            Next
        End If


        '################################################################################

        WhileCount = 0
        Dim DtHandleSelected As DataTable = New DataTable
        Dim dtPathTree As DataTable = New DataTable
        Dim dtPathTreeLoop As DataTable = New DataTable
        Dim IsTomadaTemp As String = "T"
        Dim ValueBuffer As String = ""
        Dim ArrayExclude_HandleParalelo_Atual As Object = "|"
        DtHandleSelected = CreateDataTable("handleselected")
        dtPathTree = CreateDataTable("pathcad")

        Try
            Dim CircObj_MainAtual As String

            '################################################################################
            'Filtro RESULTBUFER gerando a tabela temporaria
            For Each oValue As TypedValue In rbf.AsArray
                ' Type codes 5016 and 5017 are the Lisp list-begin and list-end markers, so only
                ' the list's contents become rows; blank values are skipped too.
                If Not oValue.TypeCode = 5016 And Not oValue.TypeCode = 5017 Then
                    If Not oValue.Value.ToString = "" Then
                        Dim DrHandleSelected As DataRow
                        DrHandleSelected = DtHandleSelected.NewRow
                        ValueBuffer = oValue.Value.ToString
                        ' Each item is read as "handle|mark". A non-blank second part puts the
                        ' handle into ArrayExclude_HandleParalelo_Atual; e.g. "2AF|X" appends
                        ' "2AF|". Only the first part is stored as HandleTub.
                        If ValueBuffer.Split("|").Count >= 2 Then
                            If Not ValueBuffer.Split("|")(1).ToString.Trim = "" Then
                                ArrayExclude_HandleParalelo_Atual += ValueBuffer.Split("|")(0).ToString & "|"
                            End If
                        End If

                        DrHandleSelected("HandleTub") = ValueBuffer.Split("|")(0)
                        ' Every selected handle gets Flag "F", so the ordering in the join below
                        ' finds no "T" rows; LINQ ordering is stable, so rows keep their join
                        ' order.
                        DrHandleSelected("Flag") = "F"
                        DtHandleSelected.Rows.Add(DrHandleSelected)
                    End If
                End If
            Next

            '################################################################################
            'Pega os handles com CircObj_Original para poder ordenar
            '################################################################################
            Dim CircuitoSelecionado = (From DrMap As DataRow In DtMapeamento.AsEnumerable()
                                       Join DrHandle As DataRow In DtHandleSelected.AsEnumerable()
                                       On DrMap("HandleTub") Equals DrHandle("HandleTub")
                                       Select CircObj = DrMap("CircObj"),
                                        Chave_Map = DrMap("Chave"),
                                        HandleTub = DrMap("HandleTub"),
                                        HandleObj = DrMap("HandleObj"),
                                        CircObj_Prox = DrMap("CircObj_Prox"),
                                        CircObjTemp_Map = DrMap("CircObj"),
                                        IsTomadaTemp_Map = DrMap("EhTomada"),
                                        Luminaria_Map = DrMap("Luminaria"),
                                        CircObj_Original = DrMap("CircObj_Original"),
                                        IsUltimaTub_Map = DrHandle("Flag"),
                                        IsCircObj_Prox_Map = DrMap("CircObj_Prox")
                                       Order By If(IsUltimaTub_Map.ToString = "T", 1, 0) Descending).ToList

            '################################################################################
            'Monta o path tree tupla
            '################################################################################
            Dim pathTree As String = ""
            Dim IndexHandleTub As Int16 = 0
            Dim HandleTubAtual As Object = Nothing
            Dim ArrayCircuitoAtual As New ArrayList
            Dim buf As New ResultBuffer
            Dim IsCircuitoAtual As Boolean = True
            Dim CircObjTemp As String = ""
            Dim HandleObjAtual As String = ""
            Dim Luminaria As String = ""
            Dim CircObj_Original_Atual As String = ""
            Dim IsUltimaTub As String = "F"
            Dim IsCircObj_Prox As String = ""
            Dim VarArrayCircTemp As Boolean = True
            Dim FirstConsulta As Boolean = True
            Dim CountPathTree As Int16 = 0

            ' Only rows flagged "T" are visible here, sorted by CircObj_Original and then
            ' Luminaria, so the parallel matches for a handle are visited in that order.
            Dim DvParalelo As New DataView(Me.DtParalelo)
            DvParalelo.RowFilter = "Flag = 'T'"
            DvParalelo.Sort = "CircObj_Original ASC, Luminaria ASC"

            ' Each selected row starts a fresh path string. HandleObjReturn and the ModFramework
            ' lists persist across rows, so handles claimed by an earlier row change what later
            ' rows add.
            For Each RowObjPath As Object In CircuitoSelecionado
                pathTree = ""
                IsCircuitoAtual = True
                CircObj_MainAtual = ""
                HandleTubAtual = ""
                Dim IndexHandle As Int16 = 1
                HandleObjAtual = ""
                ArrayCircuitoAtual.Clear()

                'Pega o Circuito do Mapeamento Original, se tiver mais de um não pode pegar os valores abaixo
                '####################################################################################
                CircObj_MainAtual = RowObjPath.ToString().Split(",")(1).Replace("Chave_Map = ", "").Trim()
                ' Fields are read back by splitting the anonymous row's ToString text, such as "{
                ' CircObj = 1, Chave_Map = 1.2.3, HandleTub = 2AF, ... }", on commas and stripping
                ' each "Name = " prefix. Each index must therefore match the Select order, and a
                ' value containing a comma would shift every later field. The line above takes
                ' Chave_Map, not CircObj, as the current key.
                CircObjTemp = RowObjPath.ToString().Split(",")(5).Replace("CircObjTemp_Map = ", "").Trim.Replace("}", "").Trim
                HandleTubAtual = RowObjPath.ToString().Split(",")(2).Replace("HandleTub = ", "").Trim
                HandleObjAtual = RowObjPath.ToString().Split(",")(3).Replace("HandleObj = ", "").Trim
                IsTomadaTemp = RowObjPath.ToString().Split(",")(6).Replace("IsTomadaTemp_Map = ", "").Trim.Replace("}", "").Trim
                Luminaria = RowObjPath.ToString().Split(",")(7).Replace("Luminaria_Map = ", "").Trim.Replace("}", "").Trim
                'CircObj_Original_Atual, sempre pega o Circuito original da tomada
                CircObj_Original_Atual = RowObjPath.ToString().Split(",")(8).Replace("CircObj_Original = ", "").Trim.Replace("}", "").Trim
                IsUltimaTub = RowObjPath.ToString().Split(",")(9).Replace("IsUltimaTub_Map = ", "").Trim.Replace("}", "").Trim
                IsCircObj_Prox = RowObjPath.ToString().Split(",")(10).Replace("IsCircObj_Prox_Map = ", "").Trim.Replace("}", "").Trim

                '####################################################################################
                VarArrayCircTemp = True
                WhileCount = 0

                '################################################################################
                'Quer dizer que a tomada já foi mapeada com o circuito paralelo, mas ela é do circuito ATUAL,
                'nao adiciona ao HandleObjRetorno para me nao conferilas novamente (isso para evitar erro de loop)
                If ModFramework.ArrayHandle_ListaParalelo.Contains("|" & HandleTubAtual & "|") And Not HandleObjReturn.Contains("|" & HandleTubAtual & "|") Then
                    ' When the handle is a parallel head that has not yet been claimed, every
                    ' parallel head with the same original circuit and Luminaria is visited. The
                    ' current handle adds its segment and is recorded in ArrayHandle_ListaRetorno,
                    ' while the other handles go into HandleObjReturn, so their own rows later add
                    ' no direct segment.
                    Dim ArrayParalelo = DvParalelo.ToTable.Select("CircObj_Original = '" & CircObj_Original_Atual & "' and Luminaria = '" & Luminaria & "'")
                    For Each CircInf As DataRow In ArrayParalelo
                        If CircInf("HandleTub").ToString = HandleTubAtual Then
                            If ArrayExclude_HandleParalelo_Atual.ToString.Contains("|" & HandleTubAtual & "|") Then
                                ' Each segment has the form
                                ' "key@HandleTub@CircObj_Prox@HandleObj@EhTomada|", and a path
                                ' tree is these segments joined in order.
                                pathTree += CircObj_MainAtual & "@" & HandleTubAtual & "@" & IsCircObj_Prox & "@" & HandleObjAtual & "@" & IsTomadaTemp & "|"
                            Else
                                pathTree += CircObj_MainAtual & "@" & HandleTubAtual & "@" & IsCircObj_Prox & "@" & HandleObjAtual & "@" & IsTomadaTemp & "|"
                            End If
                            ModFramework.ArrayHandle_ListaRetorno = ModFramework.ArrayHandle_ListaRetorno & CircInf("HandleTub").ToString & "|"
                        Else
                            HandleObjReturn = HandleObjReturn & CircInf("HandleTub").ToString & "|"
                        End If
                    Next

                    ' Clearing VarArrayCircTemp stops the default segment below from being added a
                    ' second time for this handle.
                    VarArrayCircTemp = False

                End If

                ' A handle already claimed by another parallel head adds no direct segment.
                If HandleObjReturn.Contains("|" & HandleTubAtual & "|") Then VarArrayCircTemp = False


                If VarArrayCircTemp Then
                    ' A row whose CircObj_Prox is "AENGENOC" adds no segment of its own, here or
                    ' in the walk below.
                    If Not IsCircObj_Prox = "AENGENOC" Then
                        pathTree += CircObj_MainAtual & "@" & HandleTubAtual & "@" & IsCircObj_Prox & "@" & HandleObjAtual & "@" & IsTomadaTemp & "|"
                    End If

                End If


                ' The loop walks up the dotted key one level per pass. For "1.2.3", the first pass
                ' only trims to "1.2" and looks up its handle. The second pass adds "1.2@..." and
                ' trims to "1". The third adds "1@..." and stops, because "1" is at most two
                ' characters. Ancestor segments reuse the starting row's CircObj_Prox, HandleObj
                ' and EhTomada; only the key and handle change.
                Dim CircObjTempToArray = CircObj_MainAtual.Split(".")
                Dim IndexPathTree As Int16 = UBound(CircObjTempToArray)
                While IndexPathTree >= 0
                    ArrayCircuitoAtual.Add(HandleTubAtual)
                    If IndexHandle > 1 Then
                        If Not IsCircObj_Prox = "AENGENOC" Then
                            pathTree += CircObj_MainAtual & "@" & HandleTubAtual & "@" & IsCircObj_Prox & "@" & HandleObjAtual & "@" & IsTomadaTemp & "|"
                        End If
                        ' The length test stops before trimming a key of one or two characters,
                        ' which counts as the top level; a starting key such as "12" therefore
                        ' adds no ancestors.
                        If CircObj_MainAtual.Length > 2 Then
                            CircObj_MainAtual = CircObj_MainAtual.Substring(0, CircObj_MainAtual.Length - (CircObjTempToArray(IndexPathTree).ToString.Length + 1))
                        Else
                            Exit While
                        End If
                    Else
                        If CircObj_MainAtual.Length > 2 Then
                            CircObj_MainAtual = CircObj_MainAtual.Substring(0, CircObj_MainAtual.Length - (CircObjTempToArray(IndexPathTree).ToString.Length + 1))
                        Else
                            Exit While
                        End If
                    End If
                    IndexHandle += 1

                    ' The parent's handle becomes the HandleTub of the last row in descending
                    ' CircObj order, that is, the row with the lowest CircObj. If no row has that
                    ' key, the previous handle is kept.
                    Dim DrTomada = DtMapeamento.AsEnumerable().Where(Function(x) x("Chave").ToString = CircObj_MainAtual).Select(Function(x) New With {.Chave = x("Chave"), .CircObj = x("CircObj"), .HandleTub = x("HandleTub"), .HandleObj = x("HandleObj"), .CircObj_Prox = x("CircObj_Prox")}).OrderByDescending(Function(x) x.CircObj).ToList
                    For Each HandleTubAtual In DrTomada
                        HandleTubAtual = HandleTubAtual.ToString.Split(",")(2).Replace("HandleTub = ", "").Trim
                    Next
                    IndexPathTree -= 1

                End While

                If ArrayCircuitoAtual.Count <= 0 Then ArrayCircuitoAtual.Add(HandleTubAtual)

                If dtPathTree.Rows.Count > 0 Then
                    ' A path that is already contained in any stored path, tested as a substring
                    ' through LIKE, is not stored again. An empty path matches every row, so it is
                    ' stored only while the table is still empty.
                    If dtPathTree.Select("PathTree LIKE '%" & pathTree & "%'").Length <= 0 Then
                        Dim DrPathTree As DataRow = dtPathTree.NewRow
                        DrPathTree("PathTree") = pathTree
                        dtPathTree.Rows.Add(DrPathTree)
                    Else
                        IsCircuitoAtual = False
                    End If
                Else
                    Dim DrPathTree As DataRow = dtPathTree.NewRow
                    DrPathTree("PathTree") = pathTree
                    dtPathTree.Rows.Add(DrPathTree)
                End If

                '####################################################################################
            Next

            '################################################################################
            'IsUltimoTub Tupla
            If Not mVar_UseType.ToLower = "SELECAO".ToLower Then
                ' Unless USERS5 selects SELECAO (compared case-insensitively), each
                ' three-character key such as "1.2" whose HandleTub is "ULTIMO" adds one more
                ' path. That path uses the handle of the top-level row "1" and the ULTIMO row's
                ' own CircObj_Prox, HandleObj and EhTomada. It has no trailing "|" and skips the
                ' containment check used above.
                Dim ArrayEncontrados = DtMapeamento.Select("LEN(Chave) = 3 AND HandleTub = 'ULTIMO'")
                For Each DrEncontrados As DataRow In ArrayEncontrados
                    Dim DrtoBuscarHandle = DtMapeamento.Select("Chave = '" & DrEncontrados("Chave").ToString.Split(".")(0).ToString & "'")(0)
                    ' A row whose own CircObj_Prox is "0" adds no segment.
                    If Not DrEncontrados("CircObj_Prox").ToString = "0" Then
                        pathTree = DrEncontrados("Chave").ToString.Split(".")(0) & "@" & DrtoBuscarHandle("HandleTub").ToString & "@" & DrEncontrados("CircObj_Prox").ToString & "@" & DrEncontrados("HandleObj").ToString & "@" & DrEncontrados("EhTomada").ToString
                        Dim DrPathTree As DataRow = dtPathTree.NewRow
                        DrPathTree("PathTree") = pathTree
                        dtPathTree.Rows.Add(DrPathTree)
                    End If
                Next
            End If
            '################################################################################

            buf = CircuitoAuto_CreateCircuitOrder(dtPathTree)
            ' When the ordering step returns Nothing, Lisp receives the list ("CANCELADO"), which
            ' differs from the nil returned on an error or when the mapping table is missing.
            If buf Is Nothing Then
                buf = New ResultBuffer
                With buf
                    .Add(New TypedValue(LispDataType.ListBegin))
                    .Add(New TypedValue(LispDataType.Text, "CANCELADO"))
                    .Add(New TypedValue(LispDataType.ListEnd))
                End With
            End If

            Return buf

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here. They are logged through
            ' LibraryError under the code LibraryCad008 and Lisp receives nil, while exceptions of
            ' any other type propagate to the caller.
            Me.LibraryError.CreateErrorGalravan(Err, "Error create path tree - Lisp function - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryCad008", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function


#End Region


#End Region

End Class
