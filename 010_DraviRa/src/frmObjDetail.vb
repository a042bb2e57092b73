' Shows in a tree what the database holds about one drawing object the user picks in AutoCAD, and
' lets the user change the quantity of, or delete, the detail records stored as xdata on it.
' ACAD_SelectObject prompts for the entity and, if it is a detail symbol, follows it to the object
' it points at. It reads that object's power xdata to list the description, the class properties
' and the element's compositions and inputs, then appends one node per detail returned by
' GetAllObj_ComplementDetail. Selecting a detail node sets NodePai, which the update panel, save
' and delete handlers all read. That node's Tag carries the detail's xdata application name and
' the owning object's handle.
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.Filters
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports AutoCAD = Autodesk.AutoCAD

Public Class frmObjDetail

    ''' <summary>
    ''' Passed to the error log as the class name in every handler's catch block.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmDetailTub"
    ''' <summary>
    ''' Shared, so a value set before the form is created survives into the new instance and is read
    ''' in Load to start picking at once.
    ''' </summary>
    Private Shared mVar_SelectDirect As Boolean = False
    ''' <summary>
    ''' Cached element table, filled on first use and reloaded whenever it is found empty.
    ''' </summary>
    Private DtAeleBase As DataTable = Nothing
    Private LibSymbol As LibrarySymbol
    Private LibError As Galravan.Library.Log.LibraryError
    Private LibCad As LibraryCad
    Private DtAeleClas As DataTable
    Private DtAeleComp As DataTable
    Private DtAeleConj As DataTable
    Private DtAeleInsu As DataTable
    Private Descricao_CaboLogica As String
    Private Descricao_CaboAlarme As String
    Private Descricao_CaboTelefone As String
    Private Descricao_CaboCFTV As String
    Private DtApwrPropClas As DataTable
    Private DtApwrProp As DataTable
    ''' <summary>
    ''' The detail node currently being edited, set by trvData_AfterSelect; save, delete and the
    ''' update panel all read it, so one of those detail nodes must have been selected first.
    ''' </summary>
    Private NodePai As TreeNode = Nothing
    ''' <summary>
    ''' Stays False until Load ends, so setting chkVisual in Load does not fire a config write from
    ''' chkVisual_CheckedChanged.
    ''' </summary>
    Private LoadAllFunctions As Boolean = False
    ''' <summary>
    ''' The business objects are Shared, so each new form replaces the instances any earlier form
    ''' used.
    ''' </summary>
    Private Shared AeleBaseBLL As JalriRa.AeleBaseBLL
    Private Shared AeleClasBLL As JalriRa.AeleClasBLL
    Private Shared AeleCompBLL As JalriRa.AeleCompBLL
    Private Shared AeleConjBLL As JalriRa.AeleConjBLL
    Private Shared AeleInsuBLL As JalriRa.AeleInsuBLL
    Private Shared ApwrPropClasBLL As JalriRa.ApwrPropClasBLL
    Private Shared ApwrPropBLL As JalriRa.ApwrPropBLL

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LibSymbol = New LibrarySymbol
        LibError = New Galravan.Library.Log.LibraryError
        LibCad = New LibraryCad
        AeleBaseBLL = New JalriRa.AeleBaseBLL
        AeleCompBLL = New JalriRa.AeleCompBLL
        AeleClasBLL = New JalriRa.AeleClasBLL
        AeleConjBLL = New JalriRa.AeleConjBLL
        AeleInsuBLL = New JalriRa.AeleInsuBLL
        ApwrPropClasBLL = New JalriRa.ApwrPropClasBLL
        ApwrPropBLL = New JalriRa.ApwrPropBLL
    End Sub

    Public Property SelectDirect() As Boolean
        Get
            Return mVar_SelectDirect
        End Get
        Set(ByVal Value As Boolean)
            mVar_SelectDirect = Value
        End Set
    End Property

    Private Sub frmTubDetail_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frm_ObjDetail = Nothing
    End Sub

    Private Sub frmTubDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sConfigLayerDetalheName As String = ""
        Dim sConfigLayerDetalheColor As String = ""
        Dim sVisDetalhe As String = ""

        DtAeleClas = New System.Data.DataTable
        ' The class, property-class and property tables are loaded once per form and are not
        ' reloaded, unlike the element and composition tables.
        DtAeleClas = AeleClasBLL.S_sp_AeleClas
        DtApwrPropClas = New System.Data.DataTable
        DtApwrPropClas = ApwrPropClasBLL.S_sp_ApwrPropClas
        DtApwrProp = New System.Data.DataTable
        DtApwrProp = ApwrPropBLL.S_sp_ApwrProp

        ' All three settings come from the DETALHAMENTO section of the application INI file in the
        ' module's directory.
        sConfigLayerDetalheName = Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalhe", ModSpda.Diretorio & My.Settings.File_IniApp)
        sConfigLayerDetalheColor = Galravan_GetCfg("DETALHAMENTO", "LayerColorDetalhe", ModSpda.Diretorio & My.Settings.File_IniApp)
        sVisDetalhe = Galravan_GetCfg("DETALHAMENTO", "VisDetalhe", ModSpda.Diretorio & My.Settings.File_IniApp)

        ' Only an explicit "F" hides details; any other stored value, including a missing one,
        ' leaves the checkbox as designed.
        If sVisDetalhe = "F" Then chkVisual.Checked = False

        ' When no layer name is stored, defaults are written and used; when a name is stored, the
        ' stored colour is used as is and must be numeric for CShort below.
        If sConfigLayerDetalheName = "" Then
            Galravan_SetCfg("DETALHAMENTO", "LayerNameDetalhe", "GERENCIADOR_DETALHES", ModSpda.Diretorio & My.Settings.File_IniApp)
            Galravan_SetCfg("DETALHAMENTO", "LayerColorDetalhe", "50", ModSpda.Diretorio & My.Settings.File_IniApp)
            sConfigLayerDetalheName = "GERENCIADOR_DETALHES"
            sConfigLayerDetalheColor = "50"
        End If

        ' The detail layer is created if needed and assigned before any object is picked.
        LibCad.CreateAndAssignALayer(sConfigLayerDetalheName, CShort(sConfigLayerDetalheColor), True)

        LoadAllFunctions = True

        ' Set only now, after the layer exists and the tables are loaded, so an immediate pick can
        ' use them.
        If mVar_SelectDirect = True Then ACAD_SelectObject()

    End Sub

    ''' <summary>
    ''' Replaces the quantity in the selected detail's xdata with the value typed in txtQuant and
    ''' updates the tree label to match.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim Xdata_Handle As String = ""
            Dim Tub_Handle As String = ""
            Dim Tub_ObjId As ObjectId
            Dim dbObj As DBObject = Nothing

            Dim xDataNovo As ResultBuffer = Nothing
            Dim xDataDtl As ResultBuffer = Nothing

            Dim ObjIds_TubAtualizadas() As ObjectId
            Dim sNewText As String = ""


            ' A non-numeric entry would make CDbl below throw, so it is rejected before the
            ' confirmation prompt.
            If IsNumeric(txtQuant.Text) = False Then
                MsgBox("Informe um valor númerico para o campo quantidade!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Campo inválido")
                txtQuant.Focus()
                Exit Sub
            End If

            If MsgBox("Deseja alterar a quantidade para " & txtQuant.Text & " relacionadas ao detalhe " & txtDescricaoEdit.Text & "?", MsgBoxStyle.YesNo, "Alterar dados") = MsgBoxResult.No Then
                Exit Sub
            End If

            xDataNovo = New ResultBuffer
            xDataDtl = New ResultBuffer

            ObjIds_TubAtualizadas = New ObjectId(1) {}
            ' txtXData holds the Tag built in GetAllObj_ComplementDetail, "symbol|app|handle";
            ' index 1 is the detail's xdata application name and index 2 the owner's handle.
            Xdata_Handle = txtXData.Text.Split("|")(1)
            Tub_Handle = txtXData.Text.Split("|")(2)

            dbObj = LibCad.ObjectFromHandle(Tub_Handle, Nothing)
            Tub_ObjId = dbObj.ObjectId

            ' Each entry is copied into a new buffer, and only entries with type code 1040 take
            ' the new quantity, so the application name and codes keep their order.
            xDataDtl = dbObj.GetXDataForApplication(Xdata_Handle)
            If Not xDataDtl Is Nothing Then
                For Each item As Object In xDataDtl
                    If item.TypeCode = 1040 Then
                        xDataNovo.Add(New TypedValue(item.TypeCode, CDbl(txtQuant.Text)))
                    Else
                        xDataNovo.Add(New TypedValue(item.TypeCode, item.Value))
                    End If
                Next
                ' The old xdata is removed before the rebuilt buffer is written under the same
                ' application name.
                LibCad.DelXData(Tub_ObjId, Xdata_Handle, Nothing)
                LibCad.SetXData(Tub_ObjId, Xdata_Handle, xDataNovo, True, Nothing)

            End If

            MsgBox("Alterações salvar com sucesso!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Alteração de dados")

            pnlDetalhes.Visible = False

            'Modificar a descrição para o nó em evidência:
            sNewText = ""
            ' The last child reads "Quantidade relacionada : 5"; its text before the colon is
            ' kept, so entering 7 gives "Quantidade relacionada : 7".
            sNewText = NodePai.LastNode.Text.Split(":")(0) & ": " & txtQuant.Text
            NodePai.LastNode.Text = sNewText
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao atualizar as informações relacionadas aos detalhes de tubulações e infra-estrutura - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmTubDetail002", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected detail's xdata from its owning object, drops the detail's name from the
    ''' list of details, and erases the detail symbol when no detail remains.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim xData As ResultBuffer = Nothing
            Dim xDataNovo As ResultBuffer = Nothing
            Dim Xdata_Handle As String = ""
            Dim Tub_Handle As String = ""
            Dim Tub_ObjId As ObjectId
            Dim cont As Integer
            Dim dbObj As DBObject = Nothing

            Dim ObjIds_TubAtualizadas() As ObjectId

            If MsgBox("Deseja realmente EXCLUIR os dados relacionadas ao detalhe " & txtDescricaoEdit.Text & "?", MsgBoxStyle.YesNo, "Excluir dados") = MsgBoxResult.No Then
                Exit Sub
            End If

            xDataNovo = New ResultBuffer
            xData = New ResultBuffer

            Xdata_Handle = txtXData.Text.Split("|")(1)
            Tub_Handle = txtXData.Text.Split("|")(2)

            dbObj = LibCad.ObjectFromHandle(Tub_Handle, Nothing)
            Tub_ObjId = dbObj.ObjectId

            ' Absent xdata means there is nothing to delete under that name, but the detail list
            ' below is still cleaned.
            xData = dbObj.GetXDataForApplication(Xdata_Handle)

            If Not xData Is Nothing Then
                LibCad.DelXData(Tub_ObjId, Xdata_Handle, Nothing)
            End If

            'Pesquisa se há mais de um detalhamento:
            xData = dbObj.GetXDataForApplication(My.Settings.XDataName_DetailFull)
            cont = 0
            If Not xData Is Nothing Then
                For Each item As Object In xData
                    If item.Value <> Xdata_Handle Then
                        xDataNovo.Add(New TypedValue(item.TypeCode, item.Value))
                        cont = cont + 1
                    End If
                Next

                ' The registered application name heading the buffer also survives the filter.
                ' With [name, "A", "B"], deleting "A" leaves 2 entries and the list is rewritten.
                ' With [name, "A"], only 1 entry is left and the whole list is deleted.
                If cont > 1 Then
                    LibCad.SetXData(Tub_ObjId, My.Settings.XDataName_DetailFull, xDataNovo, True, Nothing)
                Else
                    'Se for o último detalhamento, apagar a informação do último detalhamento:
                    LibCad.DelXData(Tub_ObjId, My.Settings.XDataName_DetailFull, Nothing)

                    'Apagar a sinalização de objeto relacionado:
                    ObjIds_TubAtualizadas = LibSymbol.SelectObject_SelectWithXData(My.Settings.XDataName_Detail_Symbol & "_" & Tub_Handle, "xdata", "INSERT")
                    If ObjIds_TubAtualizadas.Count > 0 Then
                        LibCad.EraseObjectFromObjectId(ObjIds_TubAtualizadas(0))
                    End If
                End If


            End If

            MsgBox("Detalhe excluido com sucesso!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Exclusão de dados")

            pnlDetalhes.Visible = False
            ' NodePai is the detail node itself, so removing it takes its description and quantity
            ' children with it.
            NodePai.Remove()
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao excluir as informações relacionadas aos detalhes de tubulações e infra-estrutura - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmTubDetail003", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Only hides the edit panel; nothing typed there is written back.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        pnlDetalhes.Visible = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Toggles the edit panel; when opening it, the panel is filled from NodePai's Tag and from the
    ''' values after the colon in its first and last children.
    ''' </summary>
    Private Sub btnUpdateDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateDetail.Click
        Dim nTubSelect As TreeNode

        If pnlDetalhes.Visible = True Then
            pnlDetalhes.Visible = False
            Exit Sub
        End If

        pnlDetalhes.Visible = True
        nTubSelect = NodePai

        txtXData.Text = nTubSelect.Tag.ToString
        ' The first child reads "Descrição: X" and the last "Quantidade relacionada : 5", so index
        ' 1 after splitting on ":" gives the value, trimmed.
        txtDescricaoEdit.Text = nTubSelect.FirstNode.Text.Split(":")(1).ToString.Trim
        txtQuant.Text = nTubSelect.LastNode.Text.Split(":")(1).ToString.Trim

        ' The root's first child is the "DESCRIÇÃO: ..." node only when the element was found; the
        ' count check skips the structure field when the text has no colon.
        If trvData.Nodes(0).FirstNode.Text.Split(":").Count >= 2 Then
            txtEstrut.Text = trvData.Nodes(0).FirstNode.Text.Split(":")(1).Trim
        End If

        nTubSelect = Nothing

        Exit Sub
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing raises Disposed, which clears frm_ObjDetail.
        Dispose(True)


        Exit Sub
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ACAD_SelectObject()
    End Sub

    ''' <summary>
    ''' Decides whether the chosen node belongs to a detail: a detail node is recognised by the
    ''' detail symbol name in its Tag, and a child of such a node leads to its parent.
    ''' </summary>
    Private Sub trvData_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvData.AfterSelect
        Try
            btnUpdateDetail.Visible = False
            ' Cleared first so a node outside any detail leaves the edit handlers with nothing to
            ' act on.
            NodePai = Nothing

            If trvData.Nodes.Count <= 0 Then Exit Sub

            'Controlar a alterações dos dados:
            If Not e.Node.Parent Is Nothing Then
                If Not e.Node.Parent.Tag Is Nothing Then
                    If e.Node.Parent.Tag.ToString.Contains(My.Settings.XDataName_Detail_Symbol) Then
                        btnUpdateDetail.Visible = True
                        NodePai = e.Node.Parent
                    End If
                End If
            End If

            ' Checked after the parent, so when both match, the clicked node itself becomes
            ' NodePai.
            If Not e.Node.Tag Is Nothing Then
                If e.Node.Tag.ToString.Contains(My.Settings.XDataName_Detail_Symbol) Then
                    btnUpdateDetail.Visible = True
                    NodePai = e.Node
                End If
            End If


        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns the detail layer on or off from the checkbox and stores the choice as "T" or "F" for
    ''' the next Load.
    ''' </summary>
    Private Sub chkVisual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisual.CheckedChanged
        Dim sConfigLayer As String
        Dim sVisualDetalhe As String

        If LoadAllFunctions = False Then Exit Sub

        ' The library is recreated if missing so the layer call below cannot meet a null field.
        If LibCad Is Nothing Then LibCad = New LibraryCad

        ' The layer name is read again from the INI file rather than kept from Load, so the
        ' handler uses whatever name is stored now.
        sConfigLayer = Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalhe", ModSpda.Diretorio & My.Settings.File_IniApp)
        sVisualDetalhe = "T"

        LibCad.ACAD_SetLayerOnOff(CBool(Not chkVisual.Checked), sConfigLayer)

        If Not chkVisual.Checked Then sVisualDetalhe = "F"

        Galravan_SetCfg("DETALHAMENTO", "VisDetalhe", sVisualDetalhe, ModSpda.Diretorio & My.Settings.File_IniApp)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Builds one tree node per detail listed in the object's DetailFull xdata and returns them as
    ''' an array. It returns Nothing when the object has no such list or when any lookup throws; the
    ''' error is logged first.
    ''' </summary>
    Public Function GetAllObj_ComplementDetail(ByVal ObjIdSelected As ObjectId)
        Try
            Dim AllTreeNode() As TreeNode = Nothing
            Dim CodClass As String
            Dim CodBase As String
            Dim CodCompss As String
            Dim QteTotl As String
            Dim cont As Integer = 0

            'Verifica se há alguma conexão aberta:
            If AeleBaseBLL Is Nothing Then AeleBaseBLL = New JalriRa.AeleBaseBLL
            ' An empty cached table counts as not loaded and is fetched again with an empty
            ' element code.
            If Not DtAeleBase Is Nothing Then
                If DtAeleBase.Rows.Count <= 0 Then DtAeleBase = Nothing
            End If

            If DtAeleBase Is Nothing Then
                DtAeleBase = New DataTable
                AeleBaseBLL.CODELE = ""
                DtAeleBase = AeleBaseBLL.S_sp_AeleBase
            End If

            Dim db As Database = AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database

            CodClass = ""
            CodBase = ""
            QteTotl = ""
            CodCompss = ""
            Dim _Tub_Layer As String = ""

            Using AcadTrans As Transaction = db.TransactionManager.StartTransaction()
                Dim dbObj As DBObject = Nothing

                dbObj = AcadTrans.GetObject(ObjIdSelected, OpenMode.ForRead)

                'Recuperar todos os códigos do componentes:
                Dim sXdataNames As New ArrayList
                Dim XData As ResultBuffer = dbObj.GetXDataForApplication(My.Settings.XDataName_DetailFull)

                If Not XData Is Nothing Then
                    For Each item As Object In XData

                        ' Only string entries are detail names; the entry equal to the list's own
                        ' name is skipped.
                        If item.TypeCode = 1000 Then
                            If item.Value.ToString() <> My.Settings.XDataName_DetailFull Then
                                sXdataNames.Add(item.Value.ToString)
                            End If
                        End If
                    Next
                    ' ReDim to the count gives count + 1 slots, so the last slot stays Nothing;
                    ' the caller skips Nothing entries.
                    ReDim AllTreeNode(sXdataNames.Count)
                    For Each sNmApp As Object In sXdataNames
                        XData = Nothing
                        XData = dbObj.GetXDataForApplication(sNmApp)

                        If Not XData Is Nothing Then
                            With XData
                                ' In each detail buffer index 0 is the application name, then the
                                ' class code, the element code and the quantity.
                                CodClass = .AsArray(1).Value.ToString
                                CodBase = .AsArray(2).Value.ToString
                                QteTotl = .AsArray(3).Value.ToString
                            End With

                            Dim Dscrtn As String = ""
                            ' Select(...)(0) throws when the code has no row; the catch then makes
                            ' the whole call return Nothing.
                            If CodClass <> "" Then Dscrtn = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & CodClass & "'")(0).Item(AeleClasBLL._CLASDES)


                            Dim _Tub As New TreeNode

                            Dim drAeleBase As DataRow = DtAeleBase.Select("CodEle = '" & CodBase & "'")(0)

                            _Tub.Text = Dscrtn & " - " & drAeleBase.Item(AeleBaseBLL._ELELEG).ToString
                            ' The Tag format read back by the save and delete handlers and by
                            ' trvData_AfterSelect: the detail symbol name, the detail's
                            ' application name and the owning object's handle.
                            _Tub.Tag = My.Settings.XDataName_Detail_Symbol & "|" & sNmApp & "|" & dbObj.Handle.ToString
                            Dim _Subtub_01 As TreeNode = _Tub.Nodes.Add("Descrição: " & drAeleBase.Item(AeleBaseBLL._ELELEG).ToString & "")
                            Dim _Subtub_02 As TreeNode = _Tub.Nodes.Add("Quantidade relacionada : " & QteTotl & "")

                            AllTreeNode(cont) = _Tub
                            cont = cont + 1
                        End If

                    Next
                End If

            End Using
            Return AllTreeNode
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações relacionadas a tubulação em questão - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmObjDetail001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Hides the form, asks the user to pick an entity and rebuilds the tree for it. Returns True
    ''' after a pick and Nothing after a cancel, an error or any other status, showing the form
    ''' again in each case.
    ''' </summary>
    Public Function ACAD_SelectObject()
        Dim ed As Editor = AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database
        Dim peoOptions As Autodesk.AutoCAD.EditorInput.PromptEntityOptions
        Dim YesOrNo As String
        Dim NumNovaCota As Double
        Dim cont As Integer

        Dim ed_obj() As ObjectId
        Dim flagReadAgain As Boolean = False
        Dim nTree As TreeNode = Nothing

        peoOptions = New Autodesk.AutoCAD.EditorInput.PromptEntityOptions(vbLf & "Selecione o objeto desejado para detalhamento: ")

        YesOrNo = ""
        NumNovaCota = 0
        ed_obj = Nothing


        peoOptions.SetRejectMessage("Você deve selecionar um objeto válido!" & vbCrLf)

        ' The tree is cleared before the prompt, so a cancelled pick leaves it empty.
        trvData.Nodes.Clear()

        ' Hidden so the drawing can receive the pick; every branch of the Select below makes the
        ' form visible again.
        Me.Hide()

        Dim pPtEntRes As Object = ed.GetEntity(peoOptions)

        Select Case pPtEntRes.Status
            Case PromptStatus.OK

                Dim Tub_Poly As Polyline = Nothing
                Dim SelTubId As ObjectId = pPtEntRes.ObjectId
                Dim _trans As Transaction = db.TransactionManager.StartTransaction()

                Using AcadTrans As Transaction = _trans
                    Dim dbObj As DBObject = _trans.GetObject(SelTubId, OpenMode.ForRead)


                    If TypeOf (dbObj) Is Polyline Then
                        Tub_Poly = dbObj
                    End If

                    Dim sCodClass As String
                    Dim sCodEle As String
                    Dim lstTub As ArrayList = Nothing

                    sCodClass = ""
                    sCodEle = ""

                    Dim Tub_Handle As String

                    Dim LibSymbol As New LibrarySymbol

                    With LibSymbol

                        ' A polyline that IsTubulacao recognises gets a root text pointing to the
                        ' pipe detail menu; every other object gets the generic root.
                        If TypeOf (dbObj) Is Polyline Then
                            lstTub = .IsTubulacao(Tub_Poly, db)

                            If Not lstTub Is Nothing Then
                                nTree = trvData.Nodes.Add("O objeto selecionado é uma tubulação. Para visualizar mais detalhes, vá ao menu 'Detalhamento de tubulação...'")
                            Else
                                nTree = trvData.Nodes.Add("Informações relacionadas ao objeto:")
                            End If
                        Else
                            nTree = trvData.Nodes.Add("Informações relacionadas ao objeto:")
                        End If

                        'Encontrar o Polyfline em questão:
                        Dim TubsXdata1 As ResultBuffer = dbObj.GetXDataForApplication(My.Settings.XDataName_Detail_Symbol)
                        Dim TubSel_Handle As String = ""

                        If Not TubsXdata1 Is Nothing Then
                            TubSel_Handle = TubsXdata1.AsArray()(3).Value.ToString()
                        End If

                        If TubSel_Handle <> "" Then
                            dbObj = Nothing
                            dbObj = LibCad.ObjectFromHandle(TubSel_Handle, Nothing)
                            ' SelTubId is switched too, so the detail list appended after the
                            ' transaction is also that object's.
                            SelTubId = dbObj.ObjectId
                        End If


                        'Pegar informações relacionadas a estrutura:
                        Dim TubsXdata As ResultBuffer = dbObj.GetXDataForApplication(My.Settings.XDataName_Power)
                        Dim XD_CodClass_BufferStructured As String
                        Dim XD_CodBase_BufferStructured As String
                        If Not TubsXdata Is Nothing Then
                            XD_CodClass_BufferStructured = TubsXdata.AsArray()(1).Value.ToString()
                            XD_CodBase_BufferStructured = TubsXdata.AsArray()(2).Value.ToString()

                            cont = 3
                            flagReadAgain = False

                            ' flagReadAgain is not reset between tables, so once one table needs
                            ' reloading, every table after it is reloaded as well.
                            If DtAeleComp Is Nothing Then
                                flagReadAgain = True
                                DtAeleComp = New DataTable
                            End If
                            If DtAeleComp.Rows.Count <= 0 Then flagReadAgain = True
                            If flagReadAgain = True Then
                                If AeleCompBLL Is Nothing Then AeleCompBLL = New JalriRa.AeleCompBLL
                                DtAeleComp = AeleCompBLL.S_sp_AeleComp
                            End If

                            If DtAeleConj Is Nothing Then
                                flagReadAgain = True
                                DtAeleConj = New DataTable
                            End If
                            If DtAeleConj.Rows.Count <= 0 Then flagReadAgain = True
                            If flagReadAgain = True Then
                                If AeleConjBLL Is Nothing Then AeleConjBLL = New JalriRa.AeleConjBLL
                                DtAeleConj = AeleConjBLL.S_sp_AeleConj
                            End If

                            If DtAeleInsu Is Nothing Then
                                flagReadAgain = True
                                DtAeleInsu = New DataTable
                            End If
                            If DtAeleInsu.Rows.Count <= 0 Then flagReadAgain = True
                            If flagReadAgain = True Then
                                If AeleInsuBLL Is Nothing Then AeleInsuBLL = New JalriRa.AeleInsuBLL
                                DtAeleInsu = AeleInsuBLL.S_sp_AeleInsu
                            End If


                            If XD_CodClass_BufferStructured <> "" Then
                                Dim availablesAelePropList As New ArrayList
                                Dim CmdSql As String = ""

                                ' When the element table has not been loaded through
                                ' GetAllObj_ComplementDetail, it is filled directly over the
                                ' shared OleDb connection, opened first if missing.
                                If DtAeleBase Is Nothing Then
                                    DtAeleBase = New DataTable
                                    If Component_Library.ConnApower Is Nothing Then
                                        Component_Library.ValidateConnection("all")
                                    End If

                                    Dim oleDbData As OleDbDataAdapter = Nothing
                                    oleDbData = New OleDbDataAdapter("Select * From AeleBase", Component_Library.ConnApower)
                                    oleDbData.Fill(DtAeleBase)
                                End If

                                ' An element code with no AeleBase row leaves drEle Nothing, and
                                ' its description and properties are not listed.
                                Dim drEle As DataRow = Nothing
                                If DtAeleBase.Select("CodEle = '" & XD_CodBase_BufferStructured & "'").Length > 0 Then drEle = DtAeleBase.Select("CodEle = '" & XD_CodBase_BufferStructured & "'")(0)

                                'Apesquisar o código do Apower:
                                Dim AelePCon As String = "AelePCon"
                                Dim Symb_Ext As String = "SYM"
                                ' The class row supplies the suffix of the composition table's
                                ' name; without it the suffix stays "SYM" and no description or
                                ' property nodes are added.
                                If drEle IsNot Nothing AndAlso DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & drEle.Item(AeleClasBLL._CODCLAS) & "'").Length > 0 Then
                                    Dim drAeleClas As DataRow = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & drEle.Item(AeleClasBLL._CODCLAS) & "'")(0)
                                    Symb_Ext = drAeleClas.Item(AeleClasBLL._CLASPCON)

                                    Dim _Tub As TreeNode = nTree.Nodes.Add("DESCRIÇÃO: " & drEle.Item(AeleBaseBLL._ELELEG).ToString)

                                    Dim _Subtub_04 As TreeNode = _Tub.Nodes.Add("Tipo - " & drAeleClas.Item(AeleClasBLL._CLASDES).ToString)

                                    'Adicionar as propriedades de potência:
                                    If DtApwrPropClas.Select(ApwrPropClasBLL._CODCLAS & " = '" & drEle.Item(AeleClasBLL._CODCLAS) & "'").Length > 0 Then
                                        Dim drv_ApwrPropClas As DataRow = DtApwrPropClas.Select(ApwrPropClasBLL._CODCLAS & " = '" & drEle.Item(AeleClasBLL._CODCLAS) & "'")(0)
                                        Dim sPropObr As String = drv_ApwrPropClas.Item(ApwrPropClasBLL._DES_FIELD).ToString
                                        For Each str As String In sPropObr.Split("|")
                                            If str.ToString.Trim <> "" Then
                                                If DtApwrProp.Select(ApwrPropBLL._DES_ATT & " = '" & str & "'").Length > 0 Then
                                                    Dim drVwApwrProp = DtApwrProp.Select(ApwrPropBLL._DES_ATT & " = '" & str & "'")(0)
                                                    ' Codes beyond the end of the xdata buffer are
                                                    ' listed without a node, and codes missing from
                                                    ' DtApwrProp do not advance cont.
                                                    If cont <= TubsXdata.AsArray.Count - 1 Then
                                                        Select Case str
                                                            Case "020"
                                                                Dim _Subtub_05 As TreeNode = _Tub.Nodes.Add(drVwApwrProp.Item(ApwrPropBLL._DES_DESCRIPTION).ToString.ToLower & " - " & drEle.Item(AeleBaseBLL._ELELEG).ToString)
                                                                cont = cont + 1
                                                            Case Else
                                                                Dim _Subtub_05 As TreeNode = _Tub.Nodes.Add(drVwApwrProp.Item(ApwrPropBLL._DES_DESCRIPTION).ToString.ToLower & " - " & TubsXdata.AsArray(cont).Value)
                                                                cont = cont + 1
                                                        End Select

                                                    End If


                                                End If
                                            End If
                                        Next
                                    End If
                                End If


                                nTree.Expand()

                                'Pegar o componente - conjunto-insumo:
                                Dim _olecmd As OleDbDataAdapter = Nothing
                                ' The table name is "AelePCon" plus the class suffix, so suffix
                                ' XYZ reads AelePConXYZ; the element code goes in as a positional
                                ' OleDb parameter, so the name given to AddWithValue does not
                                ' matter.
                                _olecmd = New OleDbDataAdapter("Select * From " & AelePCon & Symb_Ext & " Where " & AeleBaseBLL._CODELE & " = ?", Component_Library.ConnApower)
                                _olecmd.SelectCommand.Parameters.AddWithValue(AeleBaseBLL._CODELE, XD_CodBase_BufferStructured)
                                Dim _DtEquipment As New DataTable()
                                _olecmd.Fill(_DtEquipment)

                                If _DtEquipment.Rows.Count > 0 Then
                                    Dim nNo_Comp As TreeNode = nTree.Nodes.Add("COMPOSIÇÕES E INSUMOS")

                                    For Each itmAeleCod As DataRow In _DtEquipment.Rows
                                        ' A composition or input code with no row of its own is skipped.
                                        If DtAeleComp.Select(AeleCompBLL._CODCOMP & " = '" & itmAeleCod.Item(AeleCompBLL._CODCOMP) & "'").Length = 0 Then Continue For
                                        Dim _Drv_AeleComp As DataRow = DtAeleComp.Select(AeleCompBLL._CODCOMP & " = '" & itmAeleCod.Item(AeleCompBLL._CODCOMP) & "'")(0)
                                        Dim nNo_Comp_01 As TreeNode = nNo_Comp.Nodes.Add("Composição - " & _Drv_AeleComp.Item(AeleCompBLL._COMPDES).ToString)

                                        ' Each composition lists its inputs with quantities;
                                        ' inputs without a row in DtAeleInsu are skipped like
                                        ' unknown compositions.
                                        If DtAeleConj.Select(AeleConjBLL._CODCOMP & " = '" & _Drv_AeleComp.Item(AeleConjBLL._CODCOMP) & "'").Length > 0 Then
                                            Dim drv_Aeleconj As DataRow() = DtAeleConj.Select(AeleConjBLL._CODCOMP & " = '" & _Drv_AeleComp.Item(AeleConjBLL._CODCOMP) & "'")

                                            For Each itmAele As DataRow In drv_Aeleconj
                                                If DtAeleInsu.Select(AeleInsuBLL._CODINSU & " = '" & itmAele.Item(AeleInsuBLL._CODINSU) & "'").Length = 0 Then Continue For
                                                Dim drv_AeleInsu As DataRow = DtAeleInsu.Select(AeleInsuBLL._CODINSU & " = '" & itmAele.Item(AeleInsuBLL._CODINSU) & "'")(0)

                                                Dim nNo_Comp_01_Insu_01 As TreeNode = nNo_Comp_01.Nodes.Add("Insumo - " & drv_AeleInsu.Item(AeleInsuBLL._INSUDES).ToString & " / Quantidade: " & itmAele.Item(AeleConjBLL._INSUQTE).ToString)
                                            Next
                                        End If

                                    Next
                                End If


                            End If
                        End If


                        ' Only reads were made here, so committing just ends the transaction
                        ' before GetAllObj_ComplementDetail opens its own.
                        AcadTrans.Commit()
                    End With
                End Using
                _trans = Nothing

                'Pegar os detalhes do objeto:
                Dim nDatasetSrc As TreeNode() = GetAllObj_ComplementDetail(SelTubId)
                If Not nDatasetSrc Is Nothing And Not nTree Is Nothing Then
                    For Each ndtt As TreeNode In nDatasetSrc
                        If Not ndtt Is Nothing Then
                            nTree.Nodes.Add(ndtt)
                        End If
                    Next
                End If

                Me.Visible = True
            Case PromptStatus.Cancel
                ed.WriteMessage("Comando cancelado pelo usuário...")
                Me.Visible = True
                Return Nothing
            Case PromptStatus.Error
                ed.WriteMessage("Erro ao selecionar o objeto no projeto. Tente novamente !")
                Me.Visible = True
                Return Nothing
            Case Else
                Me.Visible = True
                Return Nothing
        End Select


        ' Reached only by the OK branch; the other branches have already returned Nothing.
        Return True
    End Function

End Class
