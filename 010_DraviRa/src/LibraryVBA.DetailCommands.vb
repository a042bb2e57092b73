' Exposes AutoCAD commands and LISP functions that open the plugin's detail, sizing, audit, symbol
' filter and registration forms. Most entry points follow one pattern: an IsMenuValid check for a
' discipline code, creation of a shared form field if it is Nothing, setting a group code, a modal
' ShowDialog, and then clearing the field. Load_ApwrDimens is the longest path. It sums existing
' drawing data, loads each panel, re-validates connections, loads component descriptions, and then
' runs a modal loading form and the initial sizing form. After that come an optional cable-gauge
' update, an optional print-layout step and a one-time conductor file update.
Imports System.Reflection.Assembly

Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCad.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices.Application

Imports Galravan.CadSolution.Table
Imports Winspool.Winspool

Imports JalriRa.GalravanDesBLL
Imports SLIDEALIB

Imports Library_ObviNix
Imports System.Data.SqlClient


Imports Galravan.Library.Db.Connection
Imports Galravan.Library.Relato
Imports System.Runtime.InteropServices.Marshal
Imports Galravan.CadSolution.Symbol
Imports System.Drawing
Imports System.CodeDom
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports System.Data.SqlTypes
Imports System.Data.Sql
Imports System.Management
Imports System.Data.DataRelation
Imports Microsoft.Office.Interop
Imports Galravan.CadSolution.Components
Imports DraviRa.LibraryTable
Imports Galravan.CadSolution.Components.LibraryComponent

Partial Public Class LibraryVBA

#Region "Detalhar objetos - Dratevio"
    ''' <summary>
    ''' The group code must be set before ShowDialog, because the form receives it only through
    ''' CODGRP; a failed "ele" menu check returns without creating the form.
    ''' </summary>
    <CommandMethod("DetalheEletrico")>
    Public Sub Load_DetEletrical()
        If IsMenuValid("ele") = False Then Exit Sub
        If frm_Detail Is Nothing Then frm_Detail = New frmDetail
        With frm_Detail
            .CODGRP = My.Settings.CodGrp_Eletrical
            .GRPACTIVATE = False
            .ShowDialog()
        End With
        ' Clearing the shared field after the modal dialog returns makes every call build a new
        ' form instead of reusing the closed one.
        frm_Detail = Nothing
    End Sub
    <CommandMethod("DetalheDiversos")>
    Public Sub Load_DetDiversos()
        ' Uses the same menu code and group code setting as the electrical detail command.
        If IsMenuValid("ele") = False Then Exit Sub
        If frm_Detail Is Nothing Then frm_Detail = New frmDetail
        With frm_Detail
            .CODGRP = My.Settings.CodGrp_Eletrical
            .GRPACTIVATE = False
            .ShowDialog()
        End With
        frm_Detail = Nothing
    End Sub
    <CommandMethod("DetalheObjeto")>
    Public Sub Load_DetObject()
        ' Unlike the group detail commands, this one opens its form without an IsMenuValid check.
        If frm_ObjDetail Is Nothing Then frm_ObjDetail = New frmObjDetail
        frm_ObjDetail.ShowDialog()
        frm_ObjDetail = Nothing
    End Sub
    <CommandMethod("VisualizaDetalheObjetos")>
    Public Sub Load_VisualizaDetalheObjetos()
        If frm_VisAllObjectDetail Is Nothing Then frm_VisAllObjectDetail = New frmVisAllObjectDetail
        frm_VisAllObjectDetail.ShowDialog()
        frm_VisAllObjectDetail = Nothing
    End Sub
#End Region

#Region "Dimensionamento e atualização de cargas do projeto"
    ''' <summary>
    ''' Called from LISP and always returns Nothing, so LISP receives nil; only a first argument
    ''' equal to 2 changes the flow, enabling the print-layout step further down.
    ''' </summary>
    <LispFunction("Load_ApwrDimens")>
    Function Load_ApwrDimens(Rbf As ResultBuffer) As ResultBuffer
        Dim RbfType As Object
        ' With a null or empty buffer RbfType stays Nothing, the later comparison with 2 is false,
        ' and the layout step is skipped.
        If Not Rbf Is Nothing AndAlso Rbf.AsArray().Length > 0 Then RbfType = Rbf.AsArray()(0).Value
        Try
            If IsMenuValid("ele") = False Then Return Nothing
            Dim Doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim ValueCfg, ArgumentList As String

#Region "Carrega dados iniciais do dimensionamento"
            ArgumentList = ""
            If frm_Loading Is Nothing Then frm_Loading = New frmLoading
            With frm_Loading
                .IDForm = "apwridim"
                .InfoText = "Calculando dados existentes no desenho. Aguarde por favor..."
                ' The loading form is modeless, so Refresh is needed to paint its message before
                ' the panel sums run on the same thread.
                .Show() : .Visible = True : .Refresh()

                ' Errors from the summing step are swallowed so that the per-panel load below
                ' still runs.
                Try
                    'Carrega dados cadastrados para cada quadro 
                    Call Filter_DimSoma(Nothing)
                Catch ex As Autodesk.AutoCAD.Runtime.Exception
                End Try
            End With

            'Carrega dados de cada quadro
            Call Load_ApwrIDimQdc(Nothing)

            System.Windows.Forms.Application.DoEvents()
            ' ConnApower is closed and released before ValidateConnection("all") is called, and
            ' only then does the description lookup run.
            ConnApower.Close()
            ConnApower = Nothing

            ValidateConnection("all")

            'Carrega descrições dos componentes existentes no desenho para os campos correspondentes
            Try
                ' An AutoCAD runtime error here is ignored, and the sizing flow continues without
                ' the descriptions.
                Call Filter_DescriptionObject(Nothing)
            Catch ex As Autodesk.AutoCAD.Runtime.Exception
            End Try

            ' The modeless loading form is disposed before a second loading form is created in the
            ' same field; RetornoFrmImport is reset to False at this point.
            frm_Loading.Dispose()
            frm_Loading = Nothing
            RetornoFrmImport = False
#End Region
            'Carrega dados do dimensionamento
#Region "Carrega dados do dimensionamento"
            If frm_Loading Is Nothing Then frm_Loading = New frmLoading
            With frm_Loading
                .IDForm = "apwrdim"
                .InfoText = "Carregando dados iniciais do dimensionamento. Aguarde por favor..."
                ' This second loading form, with IDForm "apwrdim", is modal, so the method waits
                ' for it; disposing and clearing the field inside the With block still works
                ' because the block holds its own reference.
                .ShowDialog()
                .Dispose()
                frm_Loading = Nothing
            End With
            System.Windows.Forms.Application.DoEvents()

            ' The initial sizing form opens only after the modal loading form has closed, and the
            ' field is cleared afterwards so the next run rebuilds it.
            If Frm_DimensIni Is Nothing Then Frm_DimensIni = New frmDimensIni
            With Frm_DimensIni
                .ShowDialog()
            End With
            Frm_DimensIni = Nothing

            ResultBf_Default = Nothing
            System.Windows.Forms.Application.DoEvents()

            ' ChamadaBitola from the DimenQuadro section of the app INI file gates the gauge
            ' prompt: an empty value becomes "0" and means no prompt, and only "1" asks the user,
            ' calling Load_ApwrBit on Yes.
            ValueCfg = Galravan_GetCfg("DimenQuadro", "ChamadaBitola", GetAppInstall & My.Settings.File_IniApp)
            If ValueCfg = "" Then ValueCfg = "0"
            If ValueCfg = "1" Then
                If MsgBox("Deseja atualizar a bitola dos cabos do desenho ?", MsgBoxStyle.YesNo, "Atualizar") = MsgBoxResult.Yes Then
                    Call Load_ApwrBit(Nothing)
                End If
            End If
#End Region

            ' Command echo is turned off before the optional print-layout step, which runs only
            ' when the caller passed 2.
            SetCmdEcho(0)
            If RbfType = 2 Then
                Dim LibraryTable As New LibraryTable
                LibraryTable.SetFileRTF_PrintLayout4(Nothing)
                LibraryTable = Nothing
            End If

            With My.Computer.FileSystem
                ' The conductor file is applied to the drawing and then deleted, so its contents
                ' are applied once and later runs skip this step; if Update_CondutorDwg fails,
                ' the file stays and is applied again next time.
                If .FileExists(GetAppInstall() & My.Settings.File_Condutor) = True Then
                    If CBool(Update_CondutorDwg(GetAppInstall() & My.Settings.File_Condutor)) Then .DeleteFile(GetAppInstall() & My.Settings.File_Condutor)
                End If
            End With
            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' On an AutoCAD runtime exception, any loading form still open is disposed before
            ' logging so no window stays on screen; other exception types are not caught here.
            If Not frm_Loading Is Nothing Then
                frm_Loading.Dispose()
                frm_Loading = Nothing
            End If
            If LibraryError Is Nothing Then LibraryError = New LibraryError
            LibraryError.CreateErrorGalravan(Err, "Restrição ao carregar os dados do dimensionamento e leitura dos dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@helpdesk.example")
            Return Nothing
        End Try

    End Function
#End Region

#Region "Detalhar material informado"
    ''' <summary>
    ''' Prompts for one INSERT (block reference) in the drawing; a Nothing result ends the function
    ''' without opening the form.
    ''' </summary>
    <LispFunction("Load_ApwrDetailMat")>
    Function Load_ApwrDetailMat(Rbf As ResultBuffer) As ResultBuffer
        Try
            Dim ArrayResult As ArrayList
            With New LibraryCad
                ArrayResult = .SelectObject_Drawing("Selecione o objeto: ", "INSERT",
                                                "Não foi selecionado um objeto válido...", "APWR")
            End With
            If ArrayResult Is Nothing Then Return Nothing
            If frm_LmatDetalhe Is Nothing Then frm_LmatDetalhe = New frmLMatDetalhe
            With frm_LmatDetalhe
                ' The selection list is handed to the material detail form before ShowDialog, so
                ' the form has it when it opens.
                .ArrayResult = ArrayResult
                .ShowDialog()
            End With
            frm_LmatDetalhe = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao selecionar objetos para setar informações de propriedades - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0027")
        End Try
        Return Nothing
    End Function
#End Region

#Region "Detalhes de perfuração e dimensionamento do projeto"
    ''' <summary>
    ''' The tubing detail form is shown modelessly and the field is never cleared, so later calls
    ''' reuse and re-show the same instance while it exists.
    ''' </summary>
    <LispFunction("Load_ApwrTubDetail")>
    Function Load_ApwrTubDetail(rbf As ResultBuffer) As ResultBuffer
        If frm_TubDetail Is Nothing Then frm_TubDetail = New frmTubDetail
        frm_TubDetail.Show()
        Return Nothing
    End Function
#End Region

#Region "Auditoria"
    ''' <summary>
    ''' The audit form is modeless and the field is cleared right after Show, so each call creates a
    ''' new instance while earlier ones may still be open.
    ''' </summary>
    <CommandMethod("AuditoriaProjeto")>
    Public Sub Load_ApwrAudit()
        If frm_Audit Is Nothing Then frm_Audit = New frmAudit
        frm_Audit.Show()
        frm_Audit = Nothing
    End Sub
#End Region

#Region "Funções matemáticas / condição "
    ''' <summary>
    ''' Follows the same modeless pattern as the audit command, here for the symbol filter form.
    ''' </summary>
    <LispFunction("Load_ApwrFunctions")>
    Function Load_ApwrFunctions(rbf As ResultBuffer) As ResultBuffer
        If frm_FilterSymbol Is Nothing Then frm_FilterSymbol = New frmFilterSymbol
        frm_FilterSymbol.Show()
        frm_FilterSymbol = Nothing
        Return Nothing
    End Function
#End Region

#Region "Estudo e detalhe lógico para sincronismo"
    <CommandMethod("DetalheLogico")>
    Public Sub Load_DetCab()
        ' Logic group detail, gated by the "cab" menu code and using the CodGrp_Logica group.
        If IsMenuValid("cab") = False Then Exit Sub
        If frm_Detail Is Nothing Then frm_Detail = New frmDetail

        With frm_Detail
            .CODGRP = My.Settings.CodGrp_Logica
            .GRPACTIVATE = False
            .ShowDialog()
        End With
        frm_Detail = Nothing
    End Sub
#End Region

#Region "Detalhes de segurança patrimonial"
    <CommandMethod("DETALHESEGURANCA")>
    Public Sub Load_DetTel()
        ' Security group detail, gated by the "seg" menu code.
        If IsMenuValid("seg") = False Then Exit Sub
        If frm_Detail Is Nothing Then frm_Detail = New frmDetail

        With frm_Detail
            .CODGRP = My.Settings.CodGrp_Seguranca
            .GRPACTIVATE = False
            .ShowDialog()
        End With
        frm_Detail = Nothing
    End Sub
#End Region

#Region "Detalhes SPDA"
    <CommandMethod("DETALHESPDA")>
    Public Sub Load_DetSPDA()
        ' SPDA group detail, gated by the "spda" menu code.
        If IsMenuValid("spda") = False Then Exit Sub
        If frm_Detail Is Nothing Then frm_Detail = New frmDetail

        With frm_Detail
            .CODGRP = My.Settings.CodGrp_SPDA
            .GRPACTIVATE = False
            .ShowDialog()
        End With
        frm_Detail = Nothing
    End Sub
#End Region

#Region "Detalhes Automação"
    <CommandMethod("DetalheAutomacao")>
    Public Sub Load_DetAutomacao()
        ' Automation group detail, gated by the "auto" menu code.
        If IsMenuValid("auto") = False Then Exit Sub
        If frm_Detail Is Nothing Then frm_Detail = New frmDetail
        With frm_Detail
            .CODGRP = My.Settings.CodGrp_Automacao
            .GRPACTIVATE = False
            .ShowDialog()
        End With
        frm_Detail = Nothing
    End Sub
#End Region

#Region "Cadastro de pefil de usário "
    <CommandMethod("CadastroPerfilUsuario")>
    Public Sub Load_CadastroPerfilUsuario()
        If frm_PerfilUsuario Is Nothing Then frm_PerfilUsuario = New frmPerfilUser
        ' The local alias and the shared field both point to the same form; both are cleared after
        ' the modal dialog closes.
        Dim frm As frmPerfilUser = frm_PerfilUsuario
        frm.ShowDialog()
        frm = Nothing
        frm_PerfilUsuario = Nothing
    End Sub
#End Region

#Region "Cadastro de cliente"
    ''' <summary>
    ''' Finds the client of the current project and opens the client form in "cadcliente" mode with
    ''' that client code; when no project row or no numeric client is found, the form opens with
    ''' code 0.
    ''' </summary>
    <CommandMethod("CadastroCliente")>
    Public Sub Load_CadastroCliente()
        Try
            Dim CodClient As Integer = 0
            Dim ProjBLL As New JalriRa.GalravanDesBLL
            Dim ProjTable As New DataTable
            Dim Row As DataRow

            ' An Id_Atual of "0" means no project is loaded yet, so the project ID is read from
            ' the Dratevio configuration file.
            If Id_Atual.ToString = "0" Then Id_Atual = Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & My.Settings.File_Dratevio)
            ProjBLL.ID = Id_Atual
            ' Looks up the project by Id_Atual; an empty table leaves CodClient at 0.
            ProjTable = ProjBLL.S_sp_GalravanDes_IDProj

            If ProjTable.Rows.Count > 0 Then
                Row = ProjTable.Rows.Item(0)
                ' Only the first row is read: a client column holding "15" gives CodClient 15,
                ' while DBNull gives "" from ToString, fails IsNumeric and keeps 0.
                If IsNumeric(Row(ProjBLL._ID_CLIENTE).ToString) = True Then CodClient = Row(ProjBLL._ID_CLIENTE).ToString
            End If

            If frm_Client Is Nothing Then frm_Client = New frmClient

            With frm_Client
                .Id_Cliente = CodClient
                .Id_Formatacao = "cadcliente"
                .ShowDialog()
            End With
            ' Cleared after the modal dialog so the next call builds a new client form.
            frm_Client = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao chamar o cadastro e manutenção de clientes - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0030")
        End Try
    End Sub
#End Region

End Class
