Imports System.Math
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Application = Autodesk.AutoCAD.ApplicationServices.Core.Application

'Essa classe será responsável pelas funções relativas a arquitetura, podendo ser definidas por ambientação, area de formas
Public Class LibraryArquiteture
    Dim LibraryError As New LibraryError()        'OBjeto das restrições

    Shared mVar_NameClass As String = "LibraryArquiteture"

#Region "Propriedades relativas aos dados extendido de ambientes"


#Region "Funções do tipo Public relativas a dados extendidos para ambientes"

    Public Sub New()

        LibraryError = New LibraryError()

    End Sub

    ''' <summary>
    ''' Sub relacionada ao armazenamento ou edição de dados extendidas do ambiente selecionado
    ''' </summary>
    ''' <param name="ObjId">ID do ambiente selecionado</param>
    ''' <param name="ArrayData">Dados que serão armazenados</param>
    ''' <returns></returns>
    Public Function SetXData_Ambiente(ByVal ObjId As ObjectId, ByVal ArrayData As ArrayList) As Object
        ' Returns True after the XData call and False if anything throws. The application name
        ' must be the same in the first buffer entry and in the SetXData call.
        Try

            Dim _LibraryCad As LibraryCad
            Dim rb As ResultBuffer

            'Instanciando os objeto de result buffer
            rb = New ResultBuffer

            'Atribuindo ao Result Buffer
            rb.Add(New TypedValue(DxfCode.ExtendedDataRegAppName, "APWRAMB"))
            ' Position alone identifies each value in the buffer, so ArrayData needs at least four
            ' items in this order. Item 1 must convert to a Double for the real slot.
            rb.Add(New TypedValue(DxfCode.ExtendedDataAsciiString, ArrayData(0)))                 'Tipo do ambiente
            rb.Add(New TypedValue(DxfCode.ExtendedDataReal, ArrayData(1)))                    'Área em m2
            rb.Add(New TypedValue(DxfCode.ExtendedDataAsciiString, ArrayData(2)))                 'CodePB vinculado, se for o caso
            rb.Add(New TypedValue(DxfCode.ExtendedDataAsciiString, ArrayData(3)))                 'lstNumPesos vinculado, se for o caso

            'Instanciando o objeto llibcad
            _LibraryCad = New LibraryCad

            'Chamando a função de gravação de XDados
            _LibraryCad.SetXData(ObjId, "APWRAMB", rb, True, Nothing)

            'Setando o objeto para nulo
            _LibraryCad = Nothing

            'Retorno da função
            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao gravar os dados do ambiente - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryArquitetura001", True, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Função relacionada a validação da descrição do ambiente e busca do código e do tipo do ambiente
    ''' </summary>
    ''' <param name="ArrayDesc">Filtro que será feito de acordo com ambientes carregados em cama de dados</param>
    ''' <param name="TotalAreaMQuad">Área total medida da forma</param>
    ''' <returns></returns>
    Public Function Validate_DescAmbiente(ByVal ArrayDesc As Object, ByVal TotalAreaMQuad As Double) As Object

        ' The result is "id|description". When nothing matches it is "0|". On any error it is ""
        ' after the error is logged.
        Try

            'Instanciando o objeto que buscará em camada de dados
            Dim data As New OleDb.OleDbDataAdapter("Select * From AENGEARQAMB", ConnGalravan)
            Dim dt As New DataTable                                                         'Objeto de tabela em memória
            Dim existChaveBusca As Boolean = False                                         'Variável de controle
            Dim busca As String = ""                                                        'Busca inicial
            Dim descbusca As String = ""                                                    'Busca inicial

            Dim idambiente As Integer = 0                                                 'Código do ambiente localizado a partir da string de busca
            Dim PctBusca As Integer = 100                                                  'percentual da busca que será efetuada iniciando por 100% (Filtro completo) até 50% (Parcial filtro). Filtro de 30% foi descartado pela sua restrição

            'Preenchendo o datatable
            data.Fill(dt)

            'Iniciando a rotina do-loop
            Do
                'Percorrendo a coleção resultante
                For Each elem As String In ArrayDesc

                    'Aplicando as restrições
                    If existChaveBusca = True Then Exit For
                    ' Only entries with at least one '|' are considered, and only their second
                    ' field is used as the key.
                    If elem.ToString.Split("|").Length >= 2 Then
                        'Buscando a string de busca
                        busca = elem.ToString.Split("|")(1)

                        Select Case PctBusca
                            Case 50
                                'Aplicando a substring para TAMANHO DE GRANULAÇÃO PARCIAL
                                Dim lg As Integer = busca.Length / 2
                                If lg = 0 Then lg = busca.Length
                                busca = busca.Substring(0, lg)
                        End Select

                        'TESTE CATEGORIA 2 - rotina responsável por identificar ambientes com descrição de extrema proximidade com os dados da camada de dados
                        If dt.Select("Des_ChaveBusca Like '%" & busca.Replace("'", "''") & "%'").Length > 0 Then

                            'Testando agora se existe mais de um ambiente passível de seleção
                            If dt.Select("Des_ChaveBusca Like '%" & busca.Replace("'", "''") & "%'").Length >= 2 Then

                                'Neste caso, será executado a checagem de qual ambientação possui área total superior a apresentada para a forma selecionada
                                Dim dataview As New DataView(dt)
                                ' Rows with zero area take no part in the area comparison below.
                                dataview.RowFilter = "Num_AreaTotal > 0 AND Des_ChaveBusca Like '%" & busca.Replace("'", "''") & "%'"

                                'Para corrigir algumas distorções de cálculos e de percentuais de piso, a correção de ambientação nessa etapa será menos restritiva
                                If dataview.ToTable.Rows.Count > 0 Then

                                    'Percorrendo o in
                                    For Each tmpRow As DataRow In dataview.ToTable.Rows
                                        ' The view holds the rows matched by the key that have a
                                        ' positive area. The last such row
                                        ' in table order whose area is below the measured area
                                        ' wins. If no row qualifies, the id stays 0.
                                        If tmpRow("Num_AreaTotal") < TotalAreaMQuad Then idambiente = CInt(tmpRow("Id_Ambiente"))
                                    Next

                                Else
                                    idambiente = dt.Select("Des_ChaveBusca Like '%" & busca.Replace("'", "''") & "%'")(0)("Id_Ambiente")
                                End If
                            Else
                                'Neste caso, pegamos o código do ambiente relacionado a string de descrição
                                idambiente = dt.Select("Des_ChaveBusca Like '%" & busca.Replace("'", "''") & "%'")(0)("Id_Ambiente")
                            End If

                            'Brekando o laço de repetição
                            existChaveBusca = True
                            If PctBusca = 100 Then
                                ' In the 100% pass the searched key and the second field are the
                                ' same text.
                                descbusca = busca
                            Else
                                ' In the 50% pass the returned description is the full second
                                ' field, not the shortened key that matched.
                                descbusca = elem.ToString.Split("|")(1)
                            End If
                            Exit For
                        End If
                    End If
                Next

                'Validando a necessidade de validar uma segunda referência de filtro
                If Not existChaveBusca And PctBusca = 100 Then
                    ' At most two passes run: first the full keys, then half of each key. A match
                    ' in the first pass skips the second.
                    PctBusca = 50
                Else
                    'Saindo do laço de repetição
                    Exit Do
                End If
            Loop

            'Retornando para função o ID do ambiente e descrição da busca tratada
            Return idambiente & "|" & descbusca


        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de busca de ambientes - Descrições - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryArquitetura001", True, "", "suporte@fornecedor.example", Nothing)
            ' "" marks a failure here, unlike the "0|" result for no match.
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Função relacionada a busca do ambiente após validação do código e descrição via camada de dados
    ''' </summary>
    ''' <returns></returns>
    Public Function ReturnLayers_AmbienteFiltro(ByVal Des_Type As String) As String

        Try

            'Verificando se o tipo retornado está carregado na tabela de configuração de layers dos ambientes
            Dim dt As New DataTable                                                             'Objeto de tabela em memória
            Dim data As New OleDb.OleDbDataAdapter("Select * From GalravanArqCam Where Des_type = ?", ConnGalravan)
            ' OleDb binds '?' placeholders by position, so the parameter name is not used. A
            ' Nothing type is sent as "" and matches only rows with an empty type.
            data.SelectCommand.Parameters.AddWithValue("@Des_type", If(Des_Type, ""))
            Dim busca As String = ""

            'Preenchendo o datatable
            data.Fill(dt)

            'Verificando o retorno
            If dt.Rows.Count > 0 Then
                ' When several rows share the type, only the first one is used.
                busca = dt.Rows(0)("Des_CamD").ToString
                Return busca
            Else
                ' "" is returned both for no match and for an error.
                Return ""
            End If

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de busca de ambientes - Descrições - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryArquitetura001", True, "", "suporte@fornecedor.example", Nothing)
            Return ""
        End Try


    End Function

#End Region

#End Region

#Region "Funções de LAYER"

    ''' <summary>
    ''' Restaura os layers de acordo com o estado salvo
    ''' </summary>
    Public Sub RestoreLayerState()
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim layerStateManager As LayerStateManager = doc.Database.LayerStateManager
        ' The name "ColorLinetype" is shared by save, restore, export and import and by the .las
        ' file name, so all must stay identical. Only color and linetype are restored, and nothing
        ' happens when the state is absent.
        Dim layerStateName As String = "ColorLinetype"

        'Testando se existe o layerstate
        If layerStateManager.HasLayerState(layerStateName) = True Then
            'Restaurando o layerstate
            layerStateManager.RestoreLayerState(layerStateName, ObjectId.Null, 1, LayerStateMasks.Color Or LayerStateMasks.LineType)
        End If
    End Sub

    ''' <summary>
    ''' Salva na memória o layerstate de ColorLinetype
    ''' </summary>
    Public Sub SaveLayerColorAndLinetype()
        Try
            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim layerStateManager As LayerStateManager = doc.Database.LayerStateManager
            ' An existing state is never overwritten, so the first saved colors and linetypes stay
            ' until the state is deleted.
            Dim layerStateName As String = "ColorLinetype"

            'Testando se existe o layerstate
            If layerStateManager.HasLayerState(layerStateName) = False Then
                'Salvando o layerstate
                layerStateManager.SaveLayerState(layerStateName, LayerStateMasks.Color Or LayerStateMasks.LineType, ObjectId.Null)
            End If
        Catch ex As Exception
            MsgBox("Restrição ao salvar os dados dos layers corrente da aplicação - " & ex.Message, MsgBoxStyle.Information, "Salva layers (LibraryCad029)")
        End Try
    End Sub

    ''' <summary>
    ''' Exporta o layerstate de ColorLinetype para o caminho da aplicação
    ''' </summary>
    Public Sub ExportLayerState()
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim AppInstall = GetAppInstall()
        Dim layerStateManager As LayerStateManager = doc.Database.LayerStateManager
        Dim layerStateName As String = "ColorLinetype"

        'Verificando se o layerstate existe
        If layerStateManager.HasLayerState(layerStateName) = False Then
            ' Save reports its own errors in a message box and returns normally, so existence is
            ' checked again before exporting.
            SaveLayerColorAndLinetype()
        End If

        'Exportando o layerstate
        If layerStateManager.HasLayerState(layerStateName) = True Then
            ' The folder from GetAppInstall is joined without a separator, so it must end with
            ' one. ImportLayerState reads the same path.
            layerStateManager.ExportLayerState(layerStateName, AppInstall & layerStateName & ".las")
        End If

    End Sub

    ''' <summary>
    ''' Importa o layerstate de ColorLinetype para o AutoCAD
    ''' </summary>
    Public Sub ImportLayerState()
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim layerStateManager As LayerStateManager = doc.Database.LayerStateManager

        'Arquivo de layerstate
        Dim AppInstall As String = GetAppInstall() & "ColorLinetype.las"

        ' A missing file is skipped silently. Only AutoCAD runtime exceptions from the import are
        ' caught; others reach the caller.
        If System.IO.File.Exists(AppInstall) Then

            Try
                'Importando o layerstate
                layerStateManager.ImportLayerState(AppInstall)

            Catch ex As Autodesk.AutoCAD.Runtime.Exception
                Application.ShowAlertDialog(ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Sub responsável por identificar os nomes dos layers cadastrados como paredes e gerar somente esses layers como ativos em um desenho
    ''' </summary>
    ''' <param name="ListLayerActivated">Lista de layers ativos para montagem no desenho em questão</param>
    Public Sub IsolateLayers(ByVal ListLayerActivated As String)
        'Variáveis de tabela de layer
        Dim OpcoesLayer As Object = Nothing
        Dim opFinal As Boolean = False

        'Para não dá conflito de validação, será definido um laço de seleção aqui para os layers duplicados na string recebida pela função
        Dim tmpListLayerActivated As String
        Dim tmpListLayer As New List(Of String)

        Dim LayerAtivo As Object = ""
        ' Each layer adds "name\IsOff|", for example "Walls\False|". AutoCAD layer names cannot
        ' contain '\' or '|', so both separators are unambiguous. The list is saved in Finally, so
        ' an error during the loop stores a partial list.
        Dim lstLayerOff As String = ""
        Dim hasLayerParede As String = ""

        Try
            ' ListLayerActivated is a ';'-separated list of layer names.
            OpcoesLayer = ListLayerActivated.Split(";")

            'Definindo um laço para validar os layers duplicados
            For Each tmpListLayerActivated In OpcoesLayer
                ' Each non-blank name is appended with a trailing ';' to the original string, so
                ' "A;B" becomes "A;BA;B;". This way the last listed name also ends in ';', as the
                ' membership test below requires.
                If tmpListLayerActivated.Trim <> "" Then ListLayerActivated &= tmpListLayerActivated & ";"
            Next

            OpcoesLayer = ListLayerActivated.Split(";")

            'Definindo as variáveis de layer
            Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database
            Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor


            'Gravando o layer corrente
            Dim layer_currente As String = Application.GetSystemVariable("CLayer").ToString
            ' The current layer is written to the ini file before any layer changes.
            Galravan_SetCfg("Layer", "LayerCurrent", layer_currente, GetAppInstall() & My.Settings.File_IniApp)

            'USando um transaction
            Using tr As Transaction = db.TransactionManager.StartTransaction

                Dim LayerTbl As LayerTable = TryCast(tr.GetObject(db.LayerTableId, OpenMode.ForRead), LayerTable)

                'Consulta no arquivo de configuração do AutoCAD se os layers de consulta, caso for encontrado, será atribuído o layer corrente de acordo com o primeiro layer encontrado
                Try
                    For Each LayerOpt As String In OpcoesLayer
                        ' A layer that cannot be made current (a frozen one, say) is skipped
                        ' and the next listed layer is tried.
                        Try
                            If LayerOpt.ToString.Trim <> "" Then
                                If LayerTbl.Has(LayerOpt.ToString.Trim) = True Then
                                    'Setando o layer corrente
                                    db.Clayer = LayerTbl.Item(LayerOpt.ToString)
                                    hasLayerParede = LayerOpt.ToString
                                    opFinal = True
                                    Exit For
                                End If
                            End If
                        Catch exOpt As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try

                'Sai do comando, pois o layer em questão não está carregado em camada de dados
                If opFinal = False Then
                    ' If no wall layer is found, no layer is changed. Finally still saves an empty
                    ' list, which makes ReturnLayers exit without touching layers.
                    MsgBox("Os layers definidos como paredes não foram encontrados no projeto em questão. Verifique por favor nas configurações de importação de arquitetura se os dados foram informados corretamente...", MsgBoxStyle.Information, "Paredes inválidas")
                    Exit Sub
                End If

                'Atribuindo a habilitação do layer conforme lista de layers do desenhosad
                For Each layerId As ObjectId In LayerTbl
                    ' Open the Layer Table record

                    Dim layer_Id As LayerTableRecord = TryCast(tr.GetObject(layerId, OpenMode.ForWrite), LayerTableRecord)

                    'Armazenando a lista de layers off
                    lstLayerOff &= layer_Id.Name & "\" & layer_Id.IsOff.ToString & "|"

                    'Testando para desbloquear os layers necessários
                    If (";" & ListLayerActivated.ToLower).Contains(";" & layer_Id.Name.ToLower & ";") = True Then
                        'Retirando o layer do estado de bloqueio
                        layer_Id.IsLocked = False

                        'Resolvendo o conflito do layer de parede corrente na habilitação dos layers
                        If hasLayerParede.ToLower <> layer_Id.Name.ToLower Then layer_Id.IsOff = False
                    Else
                        ' Membership is a case-insensitive substring test for ';' plus the name plus ';'.
                        ' Listed layers are unlocked and turned on, except the new current layer,
                        ' whose on/off state is left as it was. Unlisted layers are turned off and
                        ' keep their lock state.
                        layer_Id.IsOff = True

                    End If

                    'Desbloqueando o layer frizado, caso seja um layers criado por Galravan
                    layer_Id.IsOff = layer_Id.IsOff

                Next

                'Salvando as operações
                tr.Commit()

                'Executando o regen
                ed.Regen()

            End Using

        Catch ex As Exception
            MsgBox("Ocorrência de restrição de layers - " & ex.Message, MsgBoxStyle.Information, "Isolando layers")
        Finally
            'Gravando o estado do layer corrente da aplicação
            Galravan_SetCfg("Layer", "LstLayerOff", lstLayerOff, GetAppInstall() & My.Settings.File_IniApp)
        End Try
    End Sub


    ''' <summary>
    ''' Retorna as configurações iniciais de layers
    ''' </summary>
    Public Sub ReturnLayers()
        Dim OpcoesLayer As Object = Nothing
        Dim layerOff As String       'Fizer da layer
        Dim filtroLayerOff As Object

        Dim AppInstall = GetAppInstall()

        'Gravando o layer corrente
        Dim layerCurrente As String

        Dim lstLayerActive As New List(Of String)      'Armazena de forma temporária o layer da sessão anterior para retornar suas configurações

        'Guardando o layer corrente
        Dim LayerAtivo As Object = ""

        Try
            'Lendo a última sessão de layers visíveis
            filtroLayerOff = Galravan_GetCfg("Layer", "LstLayerOff", AppInstall & My.Settings.File_IniApp)
            layerCurrente = CStr(Galravan_GetCfg("Layer", "LayerCurrent", AppInstall & My.Settings.File_IniApp))

            'Validando o property
            Dim arrFiltroLayerOff As Object = filtroLayerOff.Split("|")
            ' An empty stored list means there is nothing to restore.
            If filtroLayerOff = "" Then Exit Sub

            'Definindo as variáveis de layer
            Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database
            Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor

            'Passando pelo filtro a fim de gerar o array com as informações de layers isolados na sessão anterior
            Using tr As Transaction = db.TransactionManager.StartTransaction

                Dim LayerTbl As LayerTable = TryCast(tr.GetObject(db.LayerTableId, OpenMode.ForRead), LayerTable)

                'Percorrendo a tabela de layer
                For Each layerId As ObjectId In LayerTbl

                    Dim layer As LayerTableRecord = _
                               TryCast(tr.GetObject(layerId, OpenMode.ForWrite), LayerTableRecord)
                    Dim filterLayer As Object


                    'USando o loop para definir os layers
                    For Each filterLayer In arrFiltroLayerOff
                        ' Each stored entry is "name\flag", and names compare case-insensitively.
                        ' The empty entry after the final '|' matches no layer.
                        If filterLayer.ToString.Split("\")(0).ToLower = layer.Name.ToLower Then
                            'Habilitando o bloqueio del layer para ser editado para os layers off na sessão anterior
                            layer.IsLocked = False

                            ' The stored flag decides IsOff: "False" turns the layer on, and any
                            ' other value turns it off. Layers missing from the stored list are
                            ' left as they are.
                            If filterLayer.ToString.Split("\")(1).ToString.ToLower = "False".ToLower Then
                                layer.IsOff = False
                            Else
                                layer.IsOff = True
                            End If

                            'Desbloqueando o layer frizado, caso seja um layers criado por Galravan
                            layer.IsOff = layer.IsOff
                        End If
                    Next

                Next

                'Restaurando o layer corrente
                If layerCurrente <> "" AndAlso LayerTbl.Has(layerCurrente) Then db.Clayer = LayerTbl.Item(layerCurrente)

                'Salvando as operações
                tr.Commit()

            End Using

            'Executando o regen
            ed.Regen()
        Catch ex As Exception
            MsgBox("Ocorrência de restrição de layers - restaurando os configurações iniciais - " & ex.Message, MsgBoxStyle.Information, "Restaurando layers")
        Finally
        End Try

    End Sub

#End Region

#Region "Funções relacionadas ao desenho da área"

    ''' <summary>
    ''' Monta uma Linha Polyline que será utilzada com limites para a área do ambiente. Modo Seleção por pontos
    ''' </summary>
    ''' <returns></returns>
    Public Function DrawAreaPL_Dinamic() As Object()

        Try

            'Instanciando a camada de documento e de banco de dados
            Dim TotalArea As Double = 0
            Dim Doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim Db As Database = Doc.Database

            'Objeto de saída
            Dim ObjOutput As Object

            'VAriáveis reposnáveis pela área e vertices
            Dim AreaHandle As String = ""
            Dim AreaObjectId As ObjectId = Nothing
            Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor

            Dim AreaCurve As Double = 0
            Dim p0 As Autodesk.AutoCAD.Geometry.Point3d
            Dim pCentroide As Autodesk.AutoCAD.Geometry.Point3d

            'Instanciando um objeto de opções que será utilizara para definição dos pontos
            Dim pntOptions As New PromptPointOptions("")
            pntOptions.Message = vbLf & "Informe o ponto inicial da área a ser definida: "
            pntOptions.Keywords.Add("Fechar")
            pntOptions.Keywords.Add("Cancelar")
            pntOptions.Keywords.Add("Finalizar")

            'variáveis de preenchimento de insumo
            Dim LstVertices As New ArrayList        'Armazenamento de Array com as informações dos vértices
            Dim AreaOptVertice As String = ""
            Dim NumVertice As Integer = 0
            Dim VerticeBase As Autodesk.AutoCAD.Geometry.Point2d        'Vértice base de controle para uma prévia de montagem do desenho
            Dim PrimeiroVertice As Autodesk.AutoCAD.Geometry.Point2d    'Primeiro vértice, usado para fechar a área

            'Resultado do ponto indicado pelo usuário
            Dim rPnt As PromptPointResult

            'Montando o poligno
            Using trans As Transaction = Db.TransactionManager.StartTransaction()
                Dim bt As BlockTable = CType(trans.GetObject(Db.BlockTableId, OpenMode.ForRead), BlockTable)
                Dim btr As BlockTableRecord = CType(trans.GetObject(bt.Item(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

                Using pl As New Polyline()

                    ' The loop ends at the first reply that is not a point. Fechar and Finalizar
                    ' both repeat the first vertex to close the outline; the Closed flag is not
                    ' set.
                    Do


                        'Recebendo o ponto indicado pelo usuário
                        rPnt = ed.GetPoint(pntOptions)

                        If rPnt.Status = PromptStatus.OK Then
                            p0 = rPnt.Value
                            'Definindo o vértice base
                            VerticeBase = New Autodesk.AutoCAD.Geometry.Point2d(p0.X, p0.Y)     'Definindo o vgérti base para prévia de montagem do desenho

                            If NumVertice = 0 Then PrimeiroVertice = VerticeBase
                            ' Only picked points go into LstVertices, so the closing vertex is not
                            ' in the returned vertex string.
                            LstVertices.Add(p0)
                            ' The vertex index equals the count so far, so each point is appended
                            ' at the end.
                            pl.AddVertexAt(NumVertice, VerticeBase, 0.0, 0.0, 0.0)

                            'Atribuindo a quantidade de vértice
                            NumVertice = NumVertice + 1
                            pntOptions.Message = vbLf & "Informe o próximo ponto da área a ser definida (Ponto número " & NumVertice + 1 & "):"

                        ElseIf rPnt.Status = PromptStatus.Keyword Then
                            'Testando se a keyword informada pelo usuário se encaixa com as keywords pré definidas
                            Select Case rPnt.StringResult.ToString.ToLower
                                Case "Fechar".ToLower, "Finalizar".ToLower
                                    pl.AddVertexAt(NumVertice, PrimeiroVertice, 0.0, 0.0, 0.0)
                                Case "Cancelar".ToLower
                                    'Cancela a transaction
                                    ed.WriteMessage(vbLf & "Comando cancelado pelo usuário...")
                                    ' Aborting before AppendEntity leaves the drawing unchanged,
                                    ' and the Using block disposes the unsaved polyline.
                                    trans.Abort()
                                    Return Nothing
                            End Select
                        ElseIf rPnt.Status = PromptStatus.Cancel Then
                            'Cancela a transaction
                            ed.WriteMessage(vbLf & "Comando cancelado pelo usuário...")
                            trans.Abort()
                            Return Nothing
                        ElseIf rPnt.Status = PromptStatus.Error Then
                            MsgBox("Ocorrência de restrição na definição da área - " & rPnt.StringResult.ToString, MsgBoxStyle.Information, "Restrição de definição de área")
                            trans.Abort()
                            Return Nothing
                        End If
                    Loop Until rPnt.Status <> PromptStatus.OK

                    'Definindo a cor da polyline baseada na configuração de ambientação
                    Dim AreaColor As Short = Short.Parse("0" & Galravan_GetCfg("Arquitetura", "ColorAmbient", Diretorio & My.Settings.File_IniApp))
                    ' The "0" prefix makes an empty setting parse as 0, which is replaced by 10
                    ' and written back; "3" parses as "03" = 3. Color 0 is therefore never
                    ' applied. A non-numeric setting throws, and the command ends with a message
                    ' box.
                    If AreaColor = 0 Then
                        Galravan_SetCfg("Arquitetura", "ColorAmbient", 10, Diretorio & My.Settings.File_IniApp)
                        AreaColor = 10
                    End If

                    'Setando a cor do polyline
                    pl.ColorIndex = AreaColor
                    ' Handle and ObjectId are read only after the polyline is added to the
                    ' database, since it has neither before that.
                    btr.AppendEntity(pl)
                    trans.AddNewlyCreatedDBObject(pl, True)

                    'Setando os identificadores da área
                    AreaHandle = pl.Handle.ToString
                    AreaObjectId = pl.ObjectId

                    'Setando a area do poligno
                    AreaCurve = pl.Area
                    TotalArea = 0

                    'Obtendo o centro relacionado a area do ambiente
                    pCentroide = GetPseudoCentroid(pl)
                End Using

                'Gravando
                trans.Commit()
            End Using

            'Preparando o insumo dos vértices
            Dim AreaVertices As String = ""

            'Montando o insumo de areas a ser redirecionado para o módulo de carga e montagem dos dados
            For Each pointCalc As Autodesk.AutoCAD.Geometry.Point3d In LstVertices
                ' Each picked point becomes "x|y|z@", so (0,0,0) and (10,5,0) give
                ' "0|0|0@10|5|0@". Doubles are converted with the current culture, so the decimal
                ' separator follows the system settings.
                AreaVertices &= pointCalc.X & "|" & pointCalc.Y & "|" & pointCalc.Z & "@"
            Next

            'Montando o insumo de retorno
            ObjOutput = New Object
            ' Output layout: 0 handle, 1 vertex string, 2 polyline area in drawing units squared,
            ' 3 ObjectId, 4 bounding-box centre, 5 TotalArea, which is always 0 here.
            ObjOutput = New Object(5) {}
            ObjOutput(0) = AreaHandle
            ObjOutput(1) = AreaVertices
            ObjOutput(2) = AreaCurve
            ObjOutput(3) = AreaObjectId
            ObjOutput(4) = pCentroide
            ObjOutput(5) = TotalArea
            ' Lets pending Windows messages run before the result goes back to the caller.
            System.Windows.Forms.Application.DoEvents()

            'Retornando ao acervo do módulo
            Return ObjOutput

        Catch ex As Exception
            'Restrição do módulo
            MsgBox("Restrição de desenho de áreas - " & ex.Message, MsgBoxStyle.Information, "Restrição de desenho")
            ' Nothing is also the result of a cancel, so callers cannot tell an error from a
            ' cancel.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Retorna o pseudo centroide geompetricao da área de um ambiente. Trata-se de um ponto de média de distâncias máximas e mínimas de uma determinada área
    ''' </summary>
    ''' <param name="pline">Polyline que será refernciada como ambiente</param>
    ''' <returns></returns>
    Public Function GetPseudoCentroid(ByVal pline As Polyline) As Autodesk.AutoCAD.Geometry.Point3d
        Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        GetPseudoCentroid = New Autodesk.AutoCAD.Geometry.Point3d

        'Iniciando as tratativas de definição de ponto
        Try
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim ptMax, ptMin As Autodesk.AutoCAD.Geometry.Point3d

                'Definindo os pontos máximo e mínimo
                ptMax = pline.GeometricExtents.MaxPoint
                ' The result is the centre of the bounding box, so extents (0,0)-(10,4) give
                ' (5,2). For L- or U-shaped rooms this point can lie outside the outline.
                ptMin = pline.GeometricExtents.MinPoint

                'Setando o ponto central
                GetPseudoCentroid = New Autodesk.AutoCAD.Geometry.Point3d((ptMax.X + ptMin.X) / 2, (ptMax.Y + ptMin.Y) / 2, (ptMax.Z + ptMin.Z) / 2)
                tr.Commit()

                Return GetPseudoCentroid
            End Using

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao adquirir o ponto central do ambiente selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad028", True, "", "suporte@fornecedor.example", Nothing)
            ' Nothing for a Point3d is (0,0,0), so an error looks like a real centre at the
            ' origin.
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Sub responsável apenas pela seleção automático de áreas. Retorno do Boolean como True caso a ação obtenha sucesso. OBS: Essa nova vertente de definição automática de áreas via Trace de layers está direcionando futuramente para a EOL deste módulo.
    ''' </summary>
    ''' <returns></returns> 
    Public Function DrawAreaPL_Automatic()
        Try
            Dim Doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim Db As Database = Doc.Database
            Dim Ed As Editor = Doc.Editor

            'Prompt a user to select a point within a closed area
            Dim pPtOpts As PromptPointOptions = New _
              PromptPointOptions("Selecione um ponto no interior do ambiente:")
            pPtOpts.AllowNone = False
            Dim pPtRes As PromptPointResult = Ed.GetPoint(pPtOpts)
            ' Any result other than OK, including Escape, returns False after both a command-line
            ' message and a dialog.
            If pPtRes.Status <> PromptStatus.OK Then
                Ed.WriteMessage(vbLf & "Comando cancelado pelo" & _
                 " usuário...")
                MsgBox("Comando cancelado pelo usuário...", MsgBoxStyle.Information, "Comando cancelado")
                Return False
            End If
            'Get the DBObject collection for the boundary
            Dim DB_Objects As DBObjectCollection = Ed.TraceBoundary(pPtRes.Value, True)

            ' TraceBoundary with island detection returns objects that are not in the database.
            ' Only the first Entity among them is added to model space, in color 1 (red); the rest
            ' are not added.
            Using tr As Transaction = Db.TransactionManager.StartTransaction()
                Dim objId As ObjectId = SymbolUtilityServices.GetBlockModelSpaceId(Db)
                Dim btr As BlockTableRecord = TryCast(tr.GetObject(objId, OpenMode.ForWrite), BlockTableRecord)
                For Each dbo As DBObject In DB_Objects
                    Dim ent As Entity = TryCast(dbo, Entity)
                    If ent IsNot Nothing Then
                        ent.ColorIndex = 1
                        btr.AppendEntity(ent)
                        tr.AddNewlyCreatedDBObject(ent, True)
                        Exit For
                    End If
                Next

                'Validando a informação de objetos totais promissores
                If DB_Objects.Count <= 0 Then
                    ' An empty boundary only shows this dialog, and the transaction is still
                    ' committed with nothing added.
                    frm_Dialog = New frmDialog
                    With frm_Dialog
                        .Titulo = "Seleção automática de ambiente"
                        .CorpoMsg = "Atenção: Não foi possível selecionar a área relacionada ao ambiente. Alguns dos motivos abaixo podem ter ocorridos:" & vbCrLf & vbCrLf
                        .CorpoMsg += "1) A área selecionada possui espaços não preenchidos, não sendo possível definir uma área para o ambiente" & vbCrLf
                        .CorpoMsg += "2) O ambiente desejado não se encontra desenhado de forma uniforme" & vbCrLf
                        .CorpoMsg += "3) Os layers selecionados na configuração de arquitetura não estão definidos corretamente para o desenho em questão. (Para maiores informações, ir em configurações de ambientes"
                        .ShowDialog()
                    End With
                    frm_Dialog = Nothing
                End If

                'Commitar as modificações feitas na transação
                tr.Commit()
            End Using
            For Each tmpDbo As DBObject In DB_Objects
                If tmpDbo.ObjectId.IsNull Then tmpDbo.Dispose()
            Next
            Return DB_Objects.Count > 0
        Catch ex As Exception
            MsgBox("Restrição de seleção automática de áreas - " & ex.Message, MsgBoxStyle.Information, "Restrição de seleção")
        End Try

    End Function

#End Region

End Class
