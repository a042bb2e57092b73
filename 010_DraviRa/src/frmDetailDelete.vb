Imports System.Windows.Forms.MessageBox
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
''' <summary>
''' Dialog that removes the detail tables and detailing XData from picked symbols, one at a time or
''' as a selection set. The symbols themselves are kept.
''' </summary>
Public Class frmDetailDelete

    'Chama a biblioteca de erros...
    Private LibError As LibraryError

    'Chama a biblioteca de símbolos DXF para a manipulação...
    Private LibSym As LibrarySymbol

    'Chama a biblioteca do CAD para a manipulação...
    Private LibCad As LibraryCad

    'Variável com o nome da camada que armazena os detalhamentos de objetos...
    Private Shared mVar_LayerDetailObj As String

    'Variável com o nome da camada que armazena os detalhamentos de tubulações...
    Private Shared mVar_LayerDetailTub As String

    'Nome da class para o controle de erros...
    Private Shared mVar_NameClass As String = "frmDetailDelete"

    'Construtor inicial...
    Public Sub New()

        ' Esta chamada é necessária para o Windows Form Designer.
        InitializeComponent()

        'Chama a biblioteca de erros...
        Me.LibError = New LibraryError

        'Instancia a biblioteca de símbolos
        Me.LibSym = New LibrarySymbol

        'Instancia a biblioteca do CAD
        Me.LibCad = New LibraryCad

    End Sub

    'Evento disposed
    Private Sub frmDetailDelete_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed

        'Finaliza a classe
        frm_DetailDelete = Nothing

    End Sub

    'Evento load
    Private Sub frmDetailDelete_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        'Pega o nome das camadas que armazenam os detalhamentos...
        mVar_LayerDetailObj = ModFramework.Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalhe", ModSpda.Diretorio & My.Settings.File_IniApp)
        ' Layer names come from the application ini file.
        mVar_LayerDetailTub = ModFramework.Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalheTub", ModSpda.Diretorio & My.Settings.File_IniApp)

        'Valida a existencia das camadas...
        If mVar_LayerDetailObj = "" Then mVar_LayerDetailObj = "GERENCIADOR_DETALHES"
        ' An empty or missing entry falls back to these fixed layer names.
        If mVar_LayerDetailTub = "" Then mVar_LayerDetailTub = "GERENCIADOR_DETALHESTUB"

    End Sub

    'Captura o evento de escolher os objetos para retirar os detalhamentos...
    Private Sub btnSelectObj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectObj.Click

        ' The Finally below always unlocks both detail layers, whichever way this handler exits,
        ' errors included.
        Try

            'Oculta o formulário
            Me.Visible = False

            'Exibe a mensagem de aguarde...
            Me.lblInfo.Visible = True
            Me.lblInfo.Refresh()

            'Exibe a barra...
            Me.pBar1.Visible = True
            Me.pBar1.Refresh()

            'Atualiza o formulário...
            Me.Refresh()

            'Bloqueia as camadas de detalhamento durante a seleção...
            Me.LibCad.ACAD_SetLayerLocked(True, mVar_LayerDetailObj)
            ' The layers stay locked only while picking. The multi selection rejects objects on
            ' locked layers, so the detail tables are left out of the pick.
            Me.LibCad.ACAD_SetLayerLocked(True, mVar_LayerDetailTub)

            'Cria os objetos necessarios
            Dim objSelectedId As Object = Nothing
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim ed As Editor = doc.Editor
            Dim TR As Transaction = db.TransactionManager.StartTransaction
            Dim strXDataName As String = My.Settings.XDataName_Detail_Symbol.ToString()
            ' The transaction's Using sits inside the lock's Using, so the transaction is disposed
            ' before the document is unlocked.
            Dim acDocLk As DocumentLock = doc.LockDocument()
            Using acDocLk

                Using TR
                    'Verifica o modo de seleção...
                    If Me.rdoSingle.Checked = True Then

                        'Rotina para um objeto por vez...
                        Me.pBar1.Maximum = 1

                        'Seleciona o objeto que se deseja retirar o detalhamento...
                        objSelectedId = Me.ACAD_SelectObject(vbLf & "Selecione o objeto que se deseja retirar o(s) detalhamento(s):", TR, doc)

                        'Libera as camadas...
                        Me.LibCad.ACAD_SetLayerLocked(False, mVar_LayerDetailObj)
                        ' Unlocked right after the pick, because the detail tables on these layers
                        ' are erased below.
                        Me.LibCad.ACAD_SetLayerLocked(False, mVar_LayerDetailTub)

                        'Captura o objeto selecionado...
                        If objSelectedId IsNot Nothing Then
                            ' A cancelled pick returns a default ObjectId, boxed, which is never
                            ' Nothing. This string comparison with the configured null value is
                            ' what skips it.
                            If objSelectedId.ToString() <> My.Settings.ObjectID_NullValue.ToString() Then

                                'Pega o objeto...
                                Dim dbObj As DBObject = TR.GetObject(objSelectedId, OpenMode.ForWrite)
                                If dbObj IsNot Nothing Then

                                    'Msgbox para retirar todas as informações de detalhamentos...
                                    If MsgBox("Deseja realmente retirar todos os detalhamentos de objetos e informações relacionadas ao símbolo selecionado?" & vbCrLf & vbCrLf & _
                                              "Atenção: O símbolo será mantido, apenas as informações relacionadas aos detalhamentos serão retirados e não irão mais aparecer na lista de materiais e outras funções relacionadas, mas as propriedades do símbolo original serão mantidas...",
                                              MsgBoxStyle.YesNo, "Retirar detalhes") = MsgBoxResult.No Then
                                        ' On No, the transaction is aborted and the form disposed.
                                        ' The Finally then skips restoring the form but still
                                        ' unlocks the layers.
                                        TR.Abort()
                                        Me.Dispose(True)
                                        Exit Sub
                                    End If

                                    'Concatena o nome XData complementando com o id do objeto...
                                    strXDataName = strXDataName & "_" & dbObj.Handle.ToString()

                                    'Exibe a barra...
                                    Me.pBar1.Value += 1
                                    ' Maximum is 1 here, so this single step fills the bar.
                                    Me.pBar1.Refresh()

                                    'Pega as informações do detalhamento...
                                    If strXDataName.ToString().Trim() <> "" Then

                                        'Captura o símbolo com informações de detalhamento...
                                        Dim objTab As Object = Me.LibSym.SelectObject_SelectWithXData(strXDataName, "xdata", "INSERT")
                                        ' Only the first entry returned is erased. Any other table
                                        ' matching the same name stays.
                                        If objTab IsNot Nothing Then

                                            'Captura o símbolo com detalhamento e o exclui...
                                            Dim entTab As Entity = TR.GetObject(objTab(0), OpenMode.ForWrite)
                                            entTab.Erase(True)

                                        End If

                                    End If

                                    'Retira todas as informações relacionadas...
                                    Dim rb As ResultBuffer = dbObj.XData
                                    Try
                                        If rb Is Nothing Then
                                            ed.WriteMessage(vbLf & "Não existem informações relacionadas ao objeto selecionado!")
                                        Else

                                            Dim rbItem As TypedValue
                                            Dim cont As Integer = 0

                                            ' The loop walks rb, which was read before any change,
                                            ' so replacing the XData inside the loop does not
                                            ' alter what is being iterated.
                                            For Each rbItem In rb

                                                'Caso não exista informações sobre detalhamentos, encerra as atribuições...
                                                If rbItem.TypeCode = DxfCode.ExtendedDataRegAppName Then
                                                    ' The match is a case-insensitive substring, so
                                                    ' every registered application whose name contains
                                                    ' the detail name is cleared.
                                                    If rbItem.Value.ToString.ToLower.Contains(My.Settings.XDataName_Detail.ToString.ToLower) = True Then

                                                        Dim rbDetail As New ResultBuffer
                                                        rbDetail = dbObj.GetXDataForApplication(rbItem.Value.ToString)

                                                        If rbDetail IsNot Nothing Then
                                                            If Not dbObj.IsWriteEnabled Then dbObj.UpgradeOpen()
                                                            ' Assigning a buffer that holds only the application
                                                            ' name removes that application's XData. XData of
                                                            ' other applications is left in place.
                                                            dbObj.XData = New ResultBuffer(New TypedValue() {New TypedValue(DxfCode.ExtendedDataRegAppName, rbItem.Value.ToString())})
                                                            rbDetail.Dispose()
                                                        End If
                                                    End If
                                                End If

                                            Next

                                        End If

                                    Finally
                                        ' Disposed in Finally, so the buffer is released even if
                                        ' clearing the XData throws.
                                        If rb IsNot Nothing Then
                                            rb.Dispose()
                                        End If
                                    End Try

                                End If

                            End If

                        End If


                    Else

                        'Seleciona os objetos...
                        If Not CBool(Me.ACAD_SelectMultiObjects("Selecione os objetos no desenho que se deseja excluir os detalhamentos:", TR, Me.pBar1, ed)) Then
                            TR.Abort()
                            Exit Sub
                        End If

                    End If

                    'Exibe a mensagem...
                    ed.WriteMessage(vbLf & "Ação finalizada. Informações atualizadas no projeto..." & vbLf)

                    'Salva as alterações...
                    TR.Commit()

                End Using

            End Using


        Catch ex As System.Exception
            ' The error is only reported. Nothing is rethrown, and the transaction is disposed
            ' without commit.
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao selecionar objetos para retirada de detalhamentos - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDetailDelete002", False, "", "suporte@empresa.example", Nothing)
        Finally

            ' The form is already disposed when the user answered No in single mode.
            If Not Me.IsDisposed Then

                'Reexibe o formulário
                Me.Visible = True

                'Oculta a mensagem de aguarde...
                Me.lblInfo.Visible = False
                Me.lblInfo.Refresh()

                'Oculta a barra...
                Me.pBar1.Value = 0
                Me.pBar1.Visible = False
                Me.pBar1.Refresh()

            End If

            'Libera a camada do desenho...
            Me.LibCad.ACAD_SetLayerLocked(False, mVar_LayerDetailObj)
            ' Repeated here so the layers are unlocked even when an error happened before the
            ' unlock inside the branches.
            Me.LibCad.ACAD_SetLayerLocked(False, mVar_LayerDetailTub)

        End Try

    End Sub

    'Botão para fechar o formulário
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        ' Disposing raises the Disposed handler, which clears frm_DetailDelete.
        Me.Dispose(True)
    End Sub

    'Seleciona o objeto para retirar os detalhamentos...
    Public Function ACAD_SelectObject(ByVal MsgPrompt As String, ByVal Tr As Transaction, ByVal acDoc As Document) As Object

        ' ObjectId is a structure, so Nothing here is the null ObjectId, not a null reference.
        Dim rID_Obj As ObjectId = Nothing

        Try
            If MsgPrompt = "" Then MsgPrompt = "Selecione o objeto desejado:"

            'Começa a rotina verificar a seleção do objeto...
            Dim prObjeto As Autodesk.AutoCAD.EditorInput.PromptEntityOptions = New Autodesk.AutoCAD.EditorInput.PromptEntityOptions(MsgPrompt)
            ' Enter without a pick ends the prompt. Only an OK status replaces the null id.
            prObjeto.AllowNone = True
            Dim rObjeto As Autodesk.AutoCAD.EditorInput.PromptEntityResult = acDoc.Editor.GetEntity(prObjeto)
            If rObjeto.Status = Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then rID_Obj = rObjeto.ObjectId

            Return rID_Obj

        Catch ex As System.Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao selecionar o objeto a ser retirado as informações de detalhamento - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDetailDelete001", False, "", "suporte@empresa.example", Nothing)
            ' Callers treat Nothing as nothing selected.
            Return Nothing
        End Try

    End Function

    'Função para selecionar multi objetos...
    Public Function ACAD_SelectMultiObjects(ByVal MsgPrompt As String, ByVal Tr As Transaction, ByVal PBar As ProgressBar, ByVal Ed As Editor) As Object

        Try
            If MsgPrompt = "" Then MsgPrompt = "Selecione o objeto desejado:"

            'Seleciona os objetos no desenho...
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim rSet As PromptSelectionResult

            Dim objTab As Object = Nothing
            ' This is the base name only. The handle suffix is added per object below.
            Dim strXDataName As String = My.Settings.XDataName_Detail_Symbol

            'Variáveis para filtro...
            Dim vFiltro(0) As ObjectId
            ' vFiltro starts with one slot. ReDim Preserve grows it to fKont + 1, so three tables
            ' found fill indexes 0 to 2.
            Dim fKont As Integer = 0

            'Captura as seleções...
            Dim prSelOpts As New PromptSelectionOptions
            With prSelOpts
                .MessageForAdding = "Selecione os objetos para a retirada dos detalhamentos:"
                .MessageForRemoval = "Remover objetos da seleção:"
                ' The first pick in empty space ends the selection.
                .SinglePickInSpace = True
                ' This is what keeps the locked detail layers out of the selection.
                .RejectObjectsOnLockedLayers = True
            End With

            rSet = doc.Editor.GetSelection(prSelOpts)

            'Libera a camada do desenho...
            Me.LibCad.ACAD_SetLayerLocked(False, mVar_LayerDetailObj)
            ' Unlocked before erasing, because the detail tables sit on these layers.
            Me.LibCad.ACAD_SetLayerLocked(False, mVar_LayerDetailTub)

            'Exibe o formulário de progresso...
            Me.Visible = True
            Me.Refresh()
            ' The form was hidden by the caller. It is shown again and DoEvents lets the bar
            ' repaint during the loop.
            System.Windows.Forms.Application.DoEvents()

            'Verifica se algum objeto foi selecionado...
            If rSet.Status = PromptStatus.OK Then

                'Confirma a retirada dos detalhamentos...
                If MsgBox("Deseja realmente retirar todos os detalhamentos de objetos e informações relacionadas aos símbolos selecionados?" & vbCrLf & vbCrLf & _
                              "Atenção: Os símbolos serão mantidos, apenas as informações relacionadas aos detalhamentos serão retirados e não irão mais aparecer na lista de materiais e outras funções relacionadas, mas as propriedades dos símbolos originais serão mantidas...",
                              MsgBoxStyle.YesNo, "Retirar detalhes") = MsgBoxResult.No Then
                    ' On No nothing was changed. The caller then aborts the transaction, which
                    ' is empty.
                    Return False
                End If

                ' Make a selection set  
                Dim selSet As SelectionSet = rSet.Value
                ' Each object adds 1, so the bar is full after the last object. For example, 5
                ' objects give Maximum 5.
                PBar.Maximum = selSet.Count()
                PBar.Value = 0

                'Varre os objetos do conjunto de seleção...
                For Each selSetObj As SelectedObject In selSet

                    'Exibe a barra...
                    PBar.Value += 1
                    PBar.Refresh()

                    'Pega o objeto...
                    Dim dbObj As DBObject = Tr.GetObject(selSetObj.ObjectId, OpenMode.ForRead)
                    If dbObj IsNot Nothing Then

                        'Concatena o nome XData complementando com o id do objeto...
                        strXDataName = My.Settings.XDataName_Detail_Symbol & "_" & dbObj.Handle.ToString()
                        If strXDataName.ToString().Trim() <> "" Then

                            'Captura o símbolo com informações de detalhamento...
                            Dim objTabler As Object = Me.LibSym.SelectObject_SelectWithXData(strXDataName, "xdata", "INSERT")
                            If objTabler IsNot Nothing Then

                                'Cria o filtro...
                                ReDim Preserve vFiltro(fKont)
                                vFiltro(fKont) = objTabler(0)
                                fKont = fKont + 1

                                'Captura o símbolo com detalhamento e o exclui...
                                Dim entTab As Entity = Tr.GetObject(objTabler(0), OpenMode.ForWrite)
                                entTab.Erase(True)

                            End If

                        End If

                        'Retira todas as informações relacionadas...
                        Dim rb As ResultBuffer = dbObj.XData
                        Try
                            If rb Is Nothing Then
                                ' Objects without XData are skipped. The Finally still runs.
                                Continue For
                            End If

                            Dim rbItem As TypedValue
                            Dim cont As Integer = 0

                            For Each rbItem In rb

                                'Caso não exista informações sobre detalhamentos, encerra as atribuições...
                                If rbItem.TypeCode = DxfCode.ExtendedDataRegAppName Then
                                    If rbItem.Value.ToString.ToLower.Contains(My.Settings.XDataName_Detail.ToString.ToLower) = True Then

                                        Dim rbDetail As New ResultBuffer
                                        rbDetail = dbObj.GetXDataForApplication(rbItem.Value.ToString)

                                        If rbDetail IsNot Nothing Then
                                            If Not dbObj.IsWriteEnabled Then dbObj.UpgradeOpen()
                                            dbObj.XData = New ResultBuffer(New TypedValue() {New TypedValue(DxfCode.ExtendedDataRegAppName, rbItem.Value.ToString())})
                                            rbDetail.Dispose()
                                        End If
                                    End If
                                End If

                            Next


                        Finally
                            If rb IsNot Nothing Then
                                rb.Dispose()
                            End If
                        End Try

                    End If

                Next

            End If

            ' True also covers a cancelled selection.
            Return True

        Catch ex As System.Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao retirar os detalhamentos de símbolos para lista de materiais e informações complementares - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            ' An error partway through leaves earlier changes in the transaction. The caller then
            ' aborts them.
            Return False
        End Try

    End Function


End Class
