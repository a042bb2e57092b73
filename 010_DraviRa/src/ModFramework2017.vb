' Holds application-wide shared state as module-level globals: one info form instance, a data
' table with its business-layer object, status flags, and one field per dialog form. Callers set a
' form field when they need the form and can clear it afterwards; only CallHelpSystem does this
' inside this module. The module also provides a two-level tree-node lookup by tag, directory
' getters that all resolve to the install folder, and a help launcher that shows its form modally
' and then disposes it.
Imports acmgd
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Imports System.Windows.Forms

Module ModFramework2017
    ''' <summary>
    ''' Declared without a type, so Ret is an Object that starts out holding the Boolean True.
    ''' </summary>
    Public Ret = True
    Public Frm_InfoGeneral As New DraviRa.frmInfoGeneral
    Public DtApwrPropClas As New System.Data.DataTable
    Public ApwrPropClasBLL As New JalriRa.ApwrPropClasBLL
    Public EndApplication As Boolean = True
    Public ValidateFormNew As Boolean = True
    ''' <summary>
    ''' Has no declared type, so it is an Object and stays Nothing until some caller assigns it.
    ''' </summary>
    Public ValorSelecionado
    Public CountGlobal As Integer = 0
    Public DtAeleLay As System.Data.DataTable = Nothing

    Public frm_RecArq As frmRecArq
    Public frm_Layers As frmLayers
    Public frm_Dialog As frmDialog
    Public frm_TubDetail As frmTubDetail
    Public frm_ImportObject As frmImportObject
    Public frm_FotoVTub As frm_FotoV_Tub
    Public frm_FilterSymbol As frmFilterSymbol
    Public frm_Audit As frmAudit
    Public Frm_Dimens As frmDimens
    Public Frm_DimensIni As frmDimensIni
    Public frm_Dimension As frmDimension
    Public frm_FotoVResultado As frm_FotoV_Resultado
    Public frm_Insumo As frmInsumo
    Public frm_Unit As frmUnit
    Public frm_LmatDetalhe As frmLMatDetalhe
    Public frm_Criterios As frmCriterios
    Public frm_CurtoCircuito As frmCurtoCircuito
    Public frm_FotoVRadiacao As frm_FotoV_Radiacao
    Public frm_LoadingMini As frmLoadingMini
    Public frm_ImportAtt As frmImportAtt
    Public frm_Client As frmClient
    Public frm_Detail As frmDetail
    Public frm_SelObject As frmSelObject
    Public frm_FotoVInitialData As frm_FotoV_InitialData
    Public frm_HelpVis As frmHelpVis
    Public frm_ObjDetail As frmObjDetail
    Public frm_ArCond_InitialData As frmArCond_InitialData
    Public frm_PerfilUsuario As frmPerfilUser
    Public frm_FotoVMediaKwh As frm_FotoV_MediaKwh
    Public frm_FotoVInversor As frm_FotoV_Inversor
    Public frm_VisAllObjectDetail As frmVisAllObjectDetail
    Public frm_FotoVEquip As frm_FotoV_Equip
    Public frm_FotoVCidade As frm_FotoV_Cidade
    Public frm_FotoVSimulator As frm_FotoV_Simulator
    Public frm_FotoVDistPlaca As frm_FotoV_DistPlaca
    Public frm_DetailDelete As frmDetailDelete
    Public frm_FotoVConfigTub As frm_FotoV_ConfigTub
    Public mVar_DtTubulacao_FULL As System.Data.DataTable

    Public frm_DimensConfigDes As frmDimensConfigDes
    Public frm_Config As frmConfig
    Public frm_Autorizacao As frmAutorizacao

    ''' <summary>
    ''' Looks only at root nodes and their direct children, so deeper nodes are never found, and
    ''' returns the first match in tree order or Nothing. Matching is on Tag.ToString, so any
    ''' visited node whose Tag is Nothing throws. Root nodes match whatever NodeParent is. When
    ''' NodeParent is given, a child matches only if its root's Text equals NodeParent.Text.
    ''' </summary>
    Public Function Searchnode(nodetext As String, trv As TreeView, Optional NodeParent As TreeNode = Nothing) As TreeNode
        For Each nodeOne As TreeNode In trv.Nodes
            If nodeOne.Tag.ToString = nodetext Then
                Return nodeOne
            End If
            For Each NodeT As TreeNode In nodeOne.Nodes
                If NodeParent Is Nothing Then
                    If NodeT.Tag.ToString = nodetext Then
                        Return NodeT
                    End If
                Else
                    ' And is not short-circuiting, so both comparisons run every time.
                    If NodeT.Tag.ToString = nodetext And nodeOne.Text = NodeParent.Text Then
                        Return NodeT
                    End If
                End If

            Next
        Next
        Return Nothing
    End Function
#Region "Diretorios do Sistema"

    ''' <summary>
    ''' Every directory getter in this region returns the same GetAppInstall() result.
    ''' </summary>
    Public Function GALRAVAN_sGetBaseDirectory() As String
        Return GetAppInstall()
    End Function
    Public Function GALRAVAN_sGetDataBaseDirectory() As String
        Return GetAppInstall()
    End Function
    Public Function GALRAVAN_sGetDataBaseDirectory_App() As String
        Return GetAppInstall()
    End Function
    Public Function GALRAVAN_sGetDataBasePassword() As String
        Return ""
    End Function
    Public Function GALRAVAN_sGetDataBasePassword_App() As String
        Return ""
    End Function
    Public Function GALRAVAN_sGetCommonDirectory() As String
        Return GetAppInstall()
    End Function

#End Region

#Region "Senha do Sistema"

    Public Function GALRAVAN_sGetGALRAVANDataBasePassword() As String
        Return ""
    End Function

#End Region

#Region "Gerenciamento de Recursos"

    Public Sub GALRAVAN_LoadResourceMessage()
    End Sub
    Public Sub GALRAVAN_FreeResourceMessage()
    End Sub
    Public Function GALRAVAN_sGetMsgRsc() As String
        Return ""
    End Function

#End Region

#Region "Gerenciamento da Aplicação"

    Public Function GALRAVAN_sGetApplicationName() As String
        ' Assigning to the function name sets the value returned when the function ends.
        GALRAVAN_sGetApplicationName = "APWR"
    End Function

#End Region

#Region "Gerenciamento do Help"

    ''' <summary>
    ''' Reuses frm_HelpVis if it is already set, otherwise creates it, and shows it modally and on
    ''' top with the given help id. Any exception is swallowed.
    ''' </summary>
    Public Function CallHelpSystem(ByVal IdHelpT As String) As Boolean
        Try
            If frm_HelpVis Is Nothing Then frm_HelpVis = New frmHelpVis
            With frm_HelpVis
                .IDHELP = IdHelpT
                .TopMost = True
                .ShowDialog()
            End With
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            ' Clearing the field makes the next call build a fresh form.
            frm_HelpVis.Dispose()
            frm_HelpVis = Nothing
        Catch ex As Exception
        End Try
    End Function

#End Region
End Module
