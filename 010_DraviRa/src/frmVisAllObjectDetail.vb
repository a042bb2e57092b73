' Lists drawing objects that carry detail extended data in a tree view, labelled with descriptions
' from two lookup tables. On load the form fills DtAeleClas and DtAeleBase from the business
' layer. The Consult button then clears the tree and adds a pipe branch, a block branch, or both,
' according to the check boxes. Each node shows a class description and an element legend, both
' found by the codes stored in the object's power extended data, and its Tag holds the drawing
' handle. GetAllObj_ComplementDetail builds detail nodes for one object from the application names
' listed in its full-detail extended data.
Imports System.Data.SqlClient
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

''' <summary>
''' Form whose tree lists every detailed pipe and block in the active drawing; its lookups only find
''' rows after the Load handler has filled the two tables.
''' </summary>
Public Class frmVisAllObjectDetail
    'Bibliotecas...
    Private Shared LibCad As LibraryCad
    ''' <summary>
    ''' These helpers are Shared but are reassigned in every constructor, so all open instances use
    ''' the ones created last.
    ''' </summary>
    Private Shared LibError As Galravan.Library.Log.LibraryError
    Private Shared LibSymbol As LibrarySymbol
    'Variáveis da BLL
    Private Shared AeleBaseBLL As JalriRa.AeleBaseBLL
    Private Shared AeleClasBLL As JalriRa.AeleClasBLL
    'Datatables Globais...
    Private DtAeleClas As DataTable
    ''' <summary>
    ''' Instance tables that stay empty until Load runs, so lookups made earlier find no row.
    ''' </summary>
    Private DtAeleBase As DataTable
    'Nome da "Classe" onde está sendo importada
    Private Shared mVar_NameClass As String = "frmVisAllObjectDetail"

    'Métodos para o Formulário...
    Public Sub New()
        InitializeComponent()
        'Definições Globais...
        'Carregando Namespaces Individuais...
        LibCad = New LibraryCad
        LibError = New Galravan.Library.Log.LibraryError
        LibSymbol = New LibrarySymbol
        'BLL...
        AeleBaseBLL = New JalriRa.AeleBaseBLL
        AeleClasBLL = New JalriRa.AeleClasBLL
        'Datatables
        DtAeleClas = New DataTable
        DtAeleBase = New DataTable
    End Sub
    ''' <summary>
    ''' The tree is cleared first so that repeated clicks rebuild it instead of appending duplicate
    ''' branches; the Boolean results of both readers are not used here.
    ''' </summary>
    Private Sub btnConsult_Click(sender As Object, e As EventArgs) Handles btnConsult.Click
        'Removendo os nós da TreeView....
        trvVisObj.Nodes.Clear()
        'Seleção de consulta de objetos detalhados...
        If chkObj.Checked Then
            'Processando informação...
            ACAD_ReadAllObjects_Detail()
        End If
        'Processando informação...
        If chkTub.Checked Then
            'Processando informação...
            ACAD_ReadAllTub_Detail()
        End If
        'Saindo...
    End Sub
    ''' <summary>
    ''' Disposing, rather than hiding, raises the Disposed event below.
    ''' </summary>
    Private Sub btnCancelSel_Click(sender As Object, e As EventArgs) Handles btnCancelSel.Click
        'Fechando Formulário
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Clearing the module reference lets the next request create a fresh form instead of reusing
    ''' this disposed one.
    ''' </summary>
    Private Sub frmVisAllObjectDetail_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        'Definindo formulario destruido...
        ModFramework2017.frm_VisAllObjectDetail = Nothing
    End Sub
    ''' <summary>
    ''' The form is shown and refreshed before the table queries, so it appears while the data
    ''' loads.
    ''' </summary>
    Private Sub frmVisAllObjectDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Habilitando Formulário
        Me.Visible = True
        'Atualizando formulário
        Me.Refresh()

        'Preenchendo DtAeleClas com dados do Banco de dados...
        DtAeleClas = AeleClasBLL.S_sp_AeleClas
        'Preenchendo DtAeleBase com dados do Banco de dados...
        DtAeleBase = AeleBaseBLL.S_sp_AeleBase
    End Sub


    ''' <summary>
    ''' Adds a pipe branch with one child per group whose name leads to a polyline; returns False
    ''' when nothing is found or an error occurs, otherwise True.
    ''' </summary>
    Public Function ACAD_ReadAllTub_Detail()
        Try
            'Processando informações...

            'Capturando os grupos...
            Dim AllObjectId() As ObjectId

            ' Unlike the block reader, this selects groups, and each group's name encodes the
            ' handle of its polyline.
            AllObjectId = LibSymbol.SelectObject_SelectWithXData_Group(My.Settings.XDataName_DetailFull)

            ' A Nothing result and an empty array both end the method with False, before the
            ' branch node is created.
            If AllObjectId Is Nothing Then
                Return False
            ElseIf AllObjectId.Count() <= 0 Then
                Return False
            Else
                Dim acDb As Database = Application.DocumentManager.MdiActiveDocument.Database
                Dim ResultBuff As ResultBuffer = Nothing

                'Declarando um objeto Transação
                Dim acTran As Transaction
                'Propriedades para o Node TreeView
                Dim CurrentNodeTree As TreeNode

                'Variável de tamanho do comprimento de tubulação
                Dim LengthTub As Double = 0

                'Criando...
                CurrentNodeTree = trvVisObj.Nodes.Add("Tubulações/Infra-Estrutura")
                'Criando uma transação para a selecão
                For Each ItemObject As ObjectId In AllObjectId
                    ' Ids whose string form is "(0)" are skipped without opening a transaction.
                    If Not ItemObject.ToString() = "(0)" Then
                        ' Each group gets its own transaction, which is never committed; leaving
                        ' the Using block disposes it, and nothing has been opened for write.
                        acTran = acDb.TransactionManager.StartTransaction
                        Using acTran
                            'Variáveis diversas
                            Dim acObj As DBObject
                            Dim VarLocInsBlock As String
                            'Variáveis para a tubulação
                            Dim mHandle As String
                            Dim mhelper As String = ""
                            Dim CodEle As String = ""
                            Dim CodClass As String = ""
                            Dim DescClass As String = ""
                            Dim DescComp As String = ""

                            'Capturando o objeto...
                            acObj = acTran.GetObject(ItemObject, OpenMode.ForRead)
                            'ObjId
                            mHandle = CType(acObj, Group).Name.ToString.Replace("AENGETUB", "")
                            'Capturando o objeto polyline...
                            Dim ObjPoly As Polyline = TryCast(LibCad.ObjectFromHandle(mHandle, Nothing), Polyline)
                            ' Groups whose handle does not resolve to a Polyline are skipped;
                            ' Continue For still leaves the Using block, so the transaction is
                            ' disposed.
                            If ObjPoly Is Nothing Then Continue For
                            'Extraindo as informações do "ResultBuffer"
                            ResultBuff = acObj.GetXDataForApplication(My.Settings.XDataName_Power)
                            'Processando informação...
                            VarLocInsBlock = "   (Tamanho: " & ObjPoly.Length.ToString() & ")"
                            ' The power data is read from the group, not the polyline; item 0 of
                            ' an XData buffer is the registered application name, so the codes
                            ' start at index 1.
                            If Not ResultBuff Is Nothing Then
                                'Base
                                CodClass = ResultBuff.AsArray()(1).Value
                                CodEle = ResultBuff.AsArray()(2).Value
                                'Pegando as informações na tabela...
                                Dim HelperNode As New TreeNode
                                'Pesquisando as informações da classe...
                                DescClass = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & CodClass & "'")(0).Item(AeleClasBLL._CLASDES)
                                'Pesquisando a etiqueta...
                                DescComp = DtAeleBase.Select(AeleBaseBLL._CODELE & " = '" & CodEle & "'")(0).Item(AeleBaseBLL._ELELEG)
                                'Tubulação.....
                                HelperNode.Text = DescClass & " - " & DescComp & VarLocInsBlock
                                ' The Tag holds the polyline's handle rather than the group's, so
                                ' selecting the node leads back to the drawn pipe.
                                HelperNode.Tag = ObjPoly.Handle.ToString
                                CurrentNodeTree.Nodes.Add(HelperNode)
                            End If
                        End Using
                        acTran = Nothing
                    End If
                Next
            End If
            'Tudo certo....
            Return True
        Catch ex As Exception
            'Restrição...
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações de tubulações com detalhes relacionados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmVisAllObjectDetail002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds a branch for block references carrying the full-detail data, with one child per block
    ''' that also has power data; returns False when nothing is found or an error occurs.
    ''' </summary>
    Public Function ACAD_ReadAllObjects_Detail()
        Try
            'Processando informações...

            'Capturando os grupos...
            Dim AllObjectId() As ObjectId
            ' The "INSERT" argument restricts the selection to block references.
            AllObjectId = LibSymbol.SelectObject_SelectWithXData(My.Settings.XDataName_DetailFull, "xdata", "INSERT")

            If AllObjectId Is Nothing Then
                Return False
            ElseIf AllObjectId.Count() <= 0 Then
                Return False
            Else
                ' The active document is used, so the tree reflects whichever drawing has focus
                ' when Consult is clicked.
                Dim acDb As Database = Application.DocumentManager.MdiActiveDocument.Database
                Dim ResultBuff As ResultBuffer

                'Factory/Composite "Variável hierarquia"
                Dim HelperNodeFact As TreeNode
                ' The branch is created even if no block ends up with power data, so it can stay
                ' empty.
                HelperNodeFact = trvVisObj.Nodes.Add("Objetos diversos - Blocos e similares")

                'Declarando um objeto Transação
                Dim acTran As Transaction
                'Criando uma transação para a selecão
                acTran = acDb.TransactionManager.StartTransaction
                ' A single transaction covers every block and is committed at the end; a lookup
                ' failure skips the commit and lets Using dispose it.
                Using acTran
                    For Each ItemObject As ObjectId In AllObjectId
                        Dim acObj As DBObject
                        Dim mhelper As String = ""
                        Dim CodEle As String = ""
                        Dim CodClass As String = ""
                        Dim DescClass As String = ""
                        Dim DescComp As String = ""
                        Dim VarLocInsBlock As String

                        'Capturando o objeto...
                        acObj = acTran.GetObject(ItemObject, OpenMode.ForRead)

                        'Extraindo as informações do "ResultBuffer"
                        VarLocInsBlock = "   (Localização: " & acObj.Bounds.Value.MinPoint.ToString() & ")"
                        ResultBuff = acObj.GetXDataForApplication(My.Settings.XDataName_Power)
                        'Processando informação...
                        If Not ResultBuff Is Nothing Then
                            'Base
                            CodClass = ResultBuff.AsArray()(1).Value
                            CodEle = ResultBuff.AsArray()(2).Value
                            'Pegando as informações na tabela...
                            Dim HelperNode As New TreeNode
                            'Pesquisando as informações da classe...
                            DescClass = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & CodClass & "'")(0).Item(AeleClasBLL._CLASDES)
                            'Pesquisando a etiqueta...
                            DescComp = DtAeleBase.Select(AeleBaseBLL._CODELE & " = '" & CodEle & "'")(0).Item(AeleBaseBLL._ELELEG)
                            'Tubulação.....
                            HelperNode.Text = DescClass & " - " & DescComp & VarLocInsBlock
                            ' The block's own handle is stored, so each node identifies the block
                            ' it describes.
                            HelperNode.Tag = acObj.Handle.ToString
                            HelperNodeFact.Nodes.Add(HelperNode)
                        End If
                    Next
                    'Saindo...
                    acTran.Commit()
                End Using
                'Saindo...
                acTran = Nothing
            End If
            'Tudo certo....
            Return True
        Catch ex As Exception
            'Restrição...
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações de objetos com detalhes relacionados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmVisAllObjectDetail001", False, "", "suporte@fornecedor.example", False)
            ' The error is logged with its message before returning False.
            Return False
        End Try
    End Function

    'Trazendo informações do objeto selecionado por "Handle" 
    Public Function GetAllObj_ComplementDetail(ByVal ObjIdSelected As ObjectId)
        ' Returns an array of detail nodes, one per application name listed in the object's
        ' full-detail data, or Nothing when an error is logged.
        Try
            Dim Idx As Integer
            ' Stays Nothing when the object has no full-detail data, so callers must handle a
            ' Nothing result.
            Dim acTRV_TubComp() As TreeNode = Nothing
            Dim CodClass As String
            Dim CodEle As String
            Dim TagObj As String
            Dim QtdObj As String
            Dim SegDesc As String
            Dim ResBuf As ResultBuffer = Nothing
            Idx = 0

            'Criando a Tag estendida....
            'Se a AeleBaseBLL está vazia
            If AeleBaseBLL Is Nothing Then
                AeleBaseBLL = New JalriRa.AeleBaseBLL
            End If
            'Definindo Database do AutoCAD
            Dim acDb As Database = Application.DocumentManager.MdiActiveDocument.Database

            'Definindo variáveis
            CodClass = ""
            CodEle = ""
            TagObj = ""
            QtdObj = ""
            SegDesc = ""
            SegDesc = ""

            'Declarando o objeto Transação
            Dim acTran As Transaction
            ' This transaction is never committed; Using disposes the object it started with even
            ' though the variable is set to Nothing inside the block.
            acTran = acDb.TransactionManager.StartTransaction
            'Contendo transação para seleção...
            Using acTran
                'Linkando informações
                Dim acObj As DBObject = acTran.GetObject(ObjIdSelected, OpenMode.ForRead) 'GetObject
                ' Collects the application names found in the full-detail data, in their stored
                ' order.
                Dim ParamList As New ArrayList

                'Definindo o "ResultBuffer
                ResBuf = acObj.GetXDataForApplication(My.Settings.XDataName_DetailFull)
                'Processando informação....
                If Not ResBuf Is Nothing Then
                    'Definindo a variável...
                    For Each XType As Object In ResBuf
                        ' Type code 1000 marks a string item; every string except the full-detail
                        ' name itself is kept as an application name.
                        If XType.TypeCode = 1000 Then
                            If XType.Value.ToString <> My.Settings.XDataName_DetailFull Then
                                ParamList.Add(XType.Value.ToString)
                            End If
                        End If
                    Next

                    'Definido 1 pq Banco de Objeto...
                    ReDim acTRV_TubComp(ParamList.Count)
                    'Rodando todos os blocos...
                    For Each Param As Object In ParamList
                        'Definindo o "ResultBuffer
                        ResBuf = Nothing
                        ' Names whose data is absent are skipped without advancing Idx, so the
                        ' filled nodes stay packed at the front.
                        ResBuf = acObj.GetXDataForApplication(Param)

                        'Processando informação....
                        If Not ResBuf Is Nothing Then
                            'Fazendo a varredura de pegas todas as informações necessárias.

                            With ResBuf
                                'Grupo Class
                                CodClass = .AsArray()(1).Value.ToString
                                'Grupo Elelib
                                CodEle = .AsArray()(2).Value.ToString
                                'Tag
                                QtdObj = .AsArray()(3).Value.ToString
                            End With
                            'Definindo informações...
                            SegDesc = ""
                            'Processando informação...
                            If Not CodClass = "" Then
                                'Definindo atributos globais
                                SegDesc = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & CodClass & "'")(0).Item(AeleClasBLL._CLASDES)
                            End If

                            'Setando....
                            Dim HelperNode As New TreeNode, DtRow As DataRow

                            '-------------------------------Nó 1-------------------------------
                            'Incluindo a descrição para a Tag...
                            DtRow = DtAeleBase.Select("CodEle = '" & CodEle & "'")(0)
                            HelperNode.Text = SegDesc & " - " & DtRow.Item(AeleBaseBLL._ELELEG).ToString
                            ' The Tag joins three parts with "|": the detail-symbol setting, the
                            ' application name and the handle, for example "SYM|APP1|1A2F".
                            HelperNode.Tag = My.Settings.XDataName_Detail_Symbol & "|" & Param & "|" & acObj.Handle.ToString
                            Dim HelperNode1 As TreeNode = HelperNode.Nodes.Add("Descrição: " & DtRow.Item(AeleBaseBLL._ELELEG).ToString & "")
                            Dim HelperNode2 As TreeNode = HelperNode.Nodes.Add("Quantidade relacionada : " & QtdObj & "")
                            '------------------------------------------------------------------

                            'Registrando no TreeView
                            acTRV_TubComp(Idx) = HelperNode
                            'Incrementando a variável auxiliar...
                            Idx = Idx + 1
                        End If
                    Next
                End If

                'Salvando...
                acTran = Nothing
            End Using
            'Retornando valor...
            Return acTRV_TubComp
            'Em caso de erro...
        Catch ex As Exception
            ' The error is logged before Nothing is returned.
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações relacionadas a tubulação em questão - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmVisAllObjectDetail001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        End Try
    End Function

End Class
