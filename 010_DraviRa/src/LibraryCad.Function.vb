Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication


#Region "Function Generic"

#End Region

#Region "Functions CircuitoAuto"
#Region "Permite manipular uma lista em ordem para criar layout"
    ''' <summary>
    ''' Cria uma copoa da lista de circuitos para que o usuário possa customizar a ordem do circuito
    ''' </summary>
    ''' <param name="ArrayInfo">Tabela com os caminhos que serão usados</param>
    ''' <returns>Lista com os caminhos e circuitos na nova ordem.</returns>
    ''' <remarks></remarks>
    Function CircuitoAuto_CreateCircuitOrder(ArrayInfo As System.Data.DataTable) As Object
        Try
            Dim tmpCount As Short = 0
            Dim ArrayListPath As New ArrayList
            'Gera uma lista temporária com o nome do circuito respectivo a posição 
            Dim CurrentQdc As String = ""
            Dim ObjCurr As String = ""
            Dim CircObjOld As String = ""
            Dim ItemTree As Object
            Dim ItemCircTree As Object
            Dim ItemPath As Object = Nothing
            Dim HandleNext As String = ""
            Dim HandleNextAux As String = ""
            Dim RBf As New ResultBuffer
            Dim HandleCircAtu As String = ""
            Dim HandleQdc As Object = Nothing
            Dim arrInfo As TypedValue()
            Dim FilhasTubulacao As String = ""
            Dim HandleFilhaQdc As System.Data.DataRow
            Dim HandleFilhaCurr As System.Data.DataRow
            Dim HandleCorte As String = ""
            Dim TypeCorte As String = ""
            Dim NameRede As String = ""
            Dim ListComp As Object
            Dim ListCaminho As Object
            Dim ArrayHandleCircuit As Object
            Dim TabCircuitTemp As System.Data.DataTable = CreateDataTable("listcircuit")
            Dim TipoCircuito As String
            Dim TypeFilhaCurr As String = "T"
            Dim DocEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim db As Database = HostApplicationServices.WorkingDatabase
            Dim CurrentPVModelDrawing As Object = Nothing


            ' Text values are wrapped as LispDataType lists: 5016 opens a list, 5017 closes one
            ' and 5005 is a text item. The outer list opened here is closed only at the very end.
            ' The list opened next holds one group per input row and is closed after the row loop.
            RBf.Add(New TypedValue(LispDataType.ListBegin))
            RBf.Add(New TypedValue(LispDataType.ListBegin)) 'Adiciona um Type de ponto para ter um espaco e um vazio 


            ''Trabalha os dados gerando um ordenamento conforme caminho + prioridade do filtro
            For Each row As System.Data.DataRow In ArrayInfo.Rows
                tmpCount = 0
                ArrayListPath.Clear()
                FilhasTubulacao = ""
                CurrentPVModelDrawing = Nothing
                HandleQdc = Nothing
                CircObjOld = ""
                HandleNext = ""
                HandleNextAux = ""

                'Separa cada linha pela quantidade de objetos existentes
                ItemCircTree = row("PathTree").ToString.Split("|")
                For Each ItemTree In ItemCircTree
                    'Separa a posição do ponto onde existe o objeto [tubulacao,conduite,bandej]@c:\dwg\caminho@handlecuitopaiT
                    ItemPath = ItemTree.ToString.Split("@")
                    If UBound(ItemPath) <= 0 Then
                        Continue For
                    End If
                    TypeCorte = ItemPath(0).ToString
                    HandleCorte = ItemPath(1).ToString
                    ObjCurr = ItemPath(2).ToString
                    HandleCircAtu = ItemPath(3).ToString
                    ' These items are skipped before tmpCount changes, so they can never become
                    ' the QDC head.
                    If ObjCurr.Equals("NOC") Or ObjCurr.Equals("AENGENOC") Then Continue For

                    'Neste condicional é necessário pegar o ponto da qdc e seus filhos
                    If tmpCount = 0 Then

                        CircObjOld = ObjCurr 'Precisamos guardar para encontrar os circuitos filhos desses
                        'Responsável por adquirir os dados da QDC
                        CurrentPVModelDrawing = ObjectFromHandle(HandleCorte, Nothing) 'No caso é o Handle do Corte que é a própria QDC
                        'O Group deve estar ligado ao objeto real da QDC
                        If Not (CurrentPVModelDrawing.GetType.Name.ToString.ToLower = "Group".ToLower) Then Continue For
                        'Pega as informações do objeto dentro do DWG
                        HandleQdc = CurrentPVModelDrawing.GetXDataForApplication("APWR")

                        If Not HandleQdc Is Nothing Then
                            arrInfo = CType(HandleQdc, ResultBuffer).AsArray

                            For Each RBfItem As Object In arrInfo
                                If CurrentQdc = "" Then
                                    ' CurrentQdc is not reset per row. The name comes from element
                                    ' 3 of the first APWR xdata read, and that single name goes to
                                    ' the dialog.
                                    CurrentQdc = CType(HandleQdc.AsArray, TypedValue())(3).Value.ToString
                                End If

                                ' 1005 is the xdata handle group code. Only the first two handles
                                ' are kept, as HandleNext and HandleNextAux.
                                If CType(RBfItem, TypedValue).TypeCode = 1005 Then
                                    'Aqui é na verdade buscado o handle e não o nome, se for um bloco podemos pegar o mesmo nome, mas se for um traço precisa retirar o número identificatório
                                    If HandleNext = "" Then
                                        HandleNext = CType(RBfItem, TypedValue).Value.ToString
                                    ElseIf HandleNextAux = "" Then
                                        HandleNextAux = CType(RBfItem, TypedValue).Value.ToString
                                    End If
                                End If
                            Next
                        End If

                        ' If the second handle is the circuit of this path item, the first one is
                        ' used, so the lookup goes to the other linked object.
                        If HandleCircAtu.ToLower = HandleNextAux.ToLower Then HandleNextAux = HandleNext
                        If DtMapeamento.Select("HandleObj = '" & HandleNextAux & "'").Length > 0 Then
                            HandleFilhaQdc = DtMapeamento.Select("HandleObj = '" & HandleNextAux & "'")(0)
                            If Not FilhasTubulacao.Contains("|" & HandleFilhaQdc("CircObj").ToString) And Not ObjCurr.ToString = "NOC" Then FilhasTubulacao = "|" & ObjCurr.ToString & FilhasTubulacao
                        End If
                        tmpCount = tmpCount + 1
                        ' Each path entry is the cut handle followed by the circuit names gathered
                        ' so far, e.g. "2A4|C2|C1". The entry is later split on "|" into one Lisp
                        ' list with the handle first.
                        ArrayListPath.Add(HandleCorte & FilhasTubulacao)
                    Else
                        'Primeiro ver o nome do filho e a tubulação na lista de correlação
                        If DtMapeamento.Select("HandleTub = '" & HandleCorte & "'").Length > 0 Then
                            HandleFilhaCurr = DtMapeamento.Select("HandleTub = '" & HandleCorte & "'")(0)
                            ' Essa condicional evita que o filho de um item da tubulação ligado a um componente quebre o circuito que esta na cabeça
                            If Not FilhasTubulacao.Contains("|" & CircObjOld) And Not CircObjOld = "NOC" Then
                                ' Names are prepended as "|" & name, so Contains("|" & name) keeps
                                ' each name once per row.
                                FilhasTubulacao = "|" & CircObjOld & FilhasTubulacao
                            End If
                            ' The previous circuit is added before CircObjOld moves on. A circuit
                            ' found on this segment therefore enters the list only when a later
                            ' mapped segment follows.
                            CircObjOld = HandleFilhaCurr("CircObj").ToString
                        End If
                        tmpCount = tmpCount + 1
                        ArrayListPath.Add(HandleCorte & FilhasTubulacao)
                    End If
                Next


                'Criar tabela com variaveis reservadas do sistema
                TipoCircuito = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERS5").ToString
                Dim CircFilha As String = ""
                If TipoCircuito.ToString.Split("|").Count > 1 Then
                    CircFilha = TipoCircuito.ToString.Split("|")(1).ToString.Trim
                    TipoCircuito = TipoCircuito.ToString.Split("|")(0).ToString.Trim
                End If

                ListComp = FilhasTubulacao.Split("|")
                For Each ItemPathComp As Object In ListComp
                    If ItemPathComp.trim <> "" Then
                        ' In "selecao" mode only the circuit named in USERS5 is listed.
                        If TipoCircuito.ToLower = "selecao".ToLower Then
                            If Not CircFilha = ItemPathComp.ToString.Trim Then
                                Continue For
                            End If
                        End If
                        ' TabCircuitTemp lives across all rows, so a circuit reached from several
                        ' paths gets one row.
                        If TabCircuitTemp.Select("Circuito = '" & ItemPathComp.ToString.Trim & "'").Length <= 0 Then
                            Dim CircuitoNewRow As System.Data.DataRow = TabCircuitTemp.NewRow 'Cria um novo registros na tabela criada
                            CircuitoNewRow("Circuito") = ItemPathComp.ToString.Trim
                            ' New circuits start with zero conductors of each kind and 2.5
                            ' sections. The user edits these in the dialog.
                            CircuitoNewRow("Fase") = "0"
                            CircuitoNewRow("SecaoFase") = CStr(2.5)
                            CircuitoNewRow("Neutro") = "0"
                            CircuitoNewRow("SecaoNeutro") = CStr(2.5)
                            CircuitoNewRow("Terra") = "0"
                            CircuitoNewRow("SecaoTerra") = CStr(2.5)
                            CircuitoNewRow("CodEle") = My.Settings.CircAuto_DefaultCondutor
                            TabCircuitTemp.Rows.Add(CircuitoNewRow) 'Adiciona o novo registro a tabela
                        End If
                    End If
                Next

                'Armazena os caminhos da linha com os circuitos filhos
                With RBf
                    .Add(New TypedValue(LispDataType.ListBegin))
                    For Each ItemListPath As Object In ArrayListPath
                        ListCaminho = ItemListPath.ToString.Split("|")
                        .Add(New TypedValue(LispDataType.ListBegin))
                        For Each ItemPathHandle As Object In ListCaminho
                            .Add(New TypedValue(LispDataType.Text, ItemPathHandle.ToString))
                        Next
                        .Add(New TypedValue(LispDataType.ListEnd))
                    Next
                    .Add(New TypedValue(LispDataType.ListEnd))
                End With
                FilhasTubulacao = ""
            Next

            RBf.Add(New TypedValue(LispDataType.ListEnd))

            Dim dv As New DataView(TabCircuitTemp)
            Dim dv2 As New DataView(DtMapeamento)

            ' This is a text sort, so "C10" comes before "C2".
            dv.Sort = "Circuito ASC"
            If frm_CircuitoAuto Is Nothing Then
                frm_CircuitoAuto = New frmCircuitoAuto
            End If
            With frm_CircuitoAuto
                ' dv2 is a view over DtMapeamento itself, while DtGrid_DataSource gets a copy made
                ' by ToTable.
                .DtMapeamento_Temp = dv2
                .CurrentQdc = CurrentQdc
                .DtGrid_DataSource = dv.ToTable
                .ShowDialog()
            End With
            ' Save and Cancel dispose the form, and its Disposed handler clears the field; a form
            ' closed from its title bar is disposed here. Clearing the field makes the next call
            ' build a new form instead of reusing this one's state.
            If frm_CircuitoAuto IsNot Nothing Then frm_CircuitoAuto.Dispose()
            frm_CircuitoAuto = Nothing

            ' When ArrayReturnGeneral is Nothing, the caller gets Nothing rather than a buffer
            ' holding only the paths.
            If Not ArrayReturnGeneral Is Nothing Then
                With RBf
                    .Add(New TypedValue(LispDataType.ListBegin))
                    For Each ItemReturn As Object In ArrayReturnGeneral
                        ArrayHandleCircuit = ItemReturn.ToString.Split("|")
                        .Add(New TypedValue(LispDataType.ListBegin))
                        For Each ItemHandle As Object In ArrayHandleCircuit
                            .Add(New TypedValue(LispDataType.Text, ItemHandle.ToString))
                        Next
                        .Add(New TypedValue(LispDataType.ListEnd))
                    Next
                    .Add(New TypedValue(LispDataType.ListEnd))
                End With
                ' This closes the outer list opened first, which balances the buffer.
                RBf.Add(New TypedValue(LispDataType.ListEnd))
            Else
                RBf = Nothing
            End If

            Return RBf
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error create circuit order path - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad009", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Transfer the path order the drawings and the Circuit number for the param
    ''' </summary>
    ''' <param name="Rbf">param1:Path Commands</param>
    ''' <returns>The next path line of the selected item</returns>
    ''' <example>This is an example reference.
    ''' <code>getnextpath(Path)</code>
    ''' </example>
    ''' <remarks></remarks>
    <LispFunction("OrderList_HandleCircuit")> _
    Function OrderList_HandleCircuit(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim tmpCount As Short = 0
        Dim ArrayListPath As New ArrayList
        Dim tmpState As Boolean = False
        Dim tmpPathSplit As System.Data.DataTable = New System.Data.DataTable

        Dim tmpTable As System.Data.DataTable = New System.Data.DataTable
        Dim ArrayCircuit As New ArrayList
        Dim CircuitOrderGeneral As New System.Data.DataTable
        Dim CircOrderGeneralView As DataView
        Dim tmpCountLine As Short
        Dim RBF_ReturnCircuit As ResultBuffer
        Dim StrPathReturn As String
        Dim HandleCircuit As System.Data.DataRow
        Dim Circobject As System.Data.DataRow
        Try

            'Captura as informações de todos os componentes
            CircuitOrderGeneral = CreateDataTable("orderlistcircauto")
            ' Values before the second list marker are taken as handles and values after the third
            ' as circuit strings. Two list arguments (h1 h2 ...) (c1 c2 ...) fit this. Empty
            ' values are dropped, so pairing is by position among the non-empty values only.
            For Each ItemRbf In Rbf.AsArray
                If tmpCount < 2 And Not ItemRbf.TypeCode = 5016 And Not ItemRbf.TypeCode = 5017 Then
                    If Not ItemRbf.Value.ToString = "" Then ArrayListPath.Add(ItemRbf.Value.ToString)
                Else
                    If ItemRbf.TypeCode = 5016 Or ItemRbf.TypeCode = 5017 Then tmpCount = tmpCount + 1
                    If tmpCount >= 3 Then
                        If Not ItemRbf.TypeCode = 5016 And Not ItemRbf.TypeCode = 5017 Then
                            If Not ItemRbf.Value.ToString = "" Then ArrayCircuit.Add(ItemRbf.Value.ToString)
                        End If
                    End If
                End If
            Next
            'Pegar apenas os circuitos
            tmpCountLine = 0
            For Each ItemCurr As Object In ArrayListPath
                Dim tmpAddRow As System.Data.DataRow = CircuitOrderGeneral.NewRow

                ' Handles beyond the number of circuit strings have no pair and are left out of
                ' the result.
                If tmpCountLine < ArrayCircuit.Count Then
                    tmpAddRow("Handle") = ArrayListPath.Item(tmpCountLine)
                    ' The padded name is only used as the sort key. The returned string is rebuilt
                    ' with leading spaces removed.
                    tmpAddRow("Circuito") = CompleteString(ArrayCircuit.Item(tmpCountLine).ToString.Split("@")(0).ToString, My.Settings.Circ_LenChar, " ", True)
                    ' A circuit string reads name@<F>F<N>N<T>T<R>R. For example, "C1@2F1N1T0R"
                    ' gives Fase "2", Neutro "1", Terra "1" and Retorno "0".
                    tmpAddRow("Fase") = ArrayCircuit.Item(tmpCountLine).ToString.Split("@")(1).ToString.Split("F")(0).ToString
                    tmpAddRow("Neutro") = ArrayCircuit.Item(tmpCountLine).ToString.Split("@")(1).ToString.Split("F")(1).ToString.Split("N")(0).ToString
                    tmpAddRow("Terra") = ArrayCircuit.Item(tmpCountLine).ToString.Split("@")(1).ToString.Split("F")(1).ToString.Split("N")(1).ToString.Split("T")(0).ToString
                    tmpAddRow("Retorno") = ArrayCircuit.Item(tmpCountLine).ToString.Split("@")(1).ToString.Split("F")(1).ToString.Split("N")(1).ToString.Split("T")(1).ToString.Split("R")(0).ToString
                    tmpAddRow("Completo") = ArrayCircuit.Item(tmpCountLine)
                    CircuitOrderGeneral.Rows.Add(tmpAddRow)
                End If
                tmpCountLine = tmpCountLine + 1
            Next
            'Ordena por Columa
            CircOrderGeneralView = New DataView(CircuitOrderGeneral)
            ' Rows of the same circuit are ordered by higher Fase first, then Neutro, Terra and
            ' Retorno as tie-breakers.
            CircOrderGeneralView.Sort = "Circuito ASC, Fase DESC, Neutro DESC, Terra DESC, Retorno DESC"

            RBF_ReturnCircuit = New ResultBuffer
            With RBF_ReturnCircuit
                ' The result is ((handles) (circuit strings)). Both inner lists come from the same
                ' sorted view, so item n of one matches item n of the other.
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.ListBegin))

                For Each HandleCircuit In CircOrderGeneralView.ToTable.Rows
                    .Add(New TypedValue(LispDataType.Text, CStr(HandleCircuit("Handle").ToString)))
                Next
                .Add(New TypedValue(LispDataType.ListEnd))
                StrPathReturn = ""
                .Add(New TypedValue(LispDataType.ListBegin))

                For Each Circobject In CircOrderGeneralView.ToTable.Rows
                    ' The rebuilt string keeps the input format, so callers can parse it the same
                    ' way.
                    StrPathReturn = LTrim(Circobject("Circuito").ToString) & "@" & Circobject("Fase").ToString & "F" & Circobject("Neutro").ToString & _
                        "N" & Circobject("Terra").ToString & "T" & Circobject("Retorno").ToString & "R"
                    .Add(New TypedValue(LispDataType.Text, StrPathReturn))
                Next
                .Add(New TypedValue(LispDataType.ListEnd))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With
            Return RBF_ReturnCircuit

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are logged here and turned into Nothing. Other
            ' exceptions, such as a circuit string missing one of its letters, pass to the caller.
            LibraryError.CreateErrorGalravan(Err, "Error orderlist - handlecirc - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad011", False, "", "suporte@empresa.example", Nothing)
        End Try
        Return Nothing
    End Function
#End Region

#End Region

End Class
