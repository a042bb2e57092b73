' Drives the detail management form: the group and class combos, the symbol grid, a panel for
' editing one detail and a panel for compositions. On load it fills the combos and grid, applies a
' preset group, reads the two layer names and colours from the application ini (writing defaults
' when missing), creates both layers, and sets the unit labels from the drawing's cfg file. Typing
' an element code in txtCodEleSel looks the code up in DtAeleBase and loads its texts, dwg path
' and png preview. The composition panel fills cboComp for the grid's current row, and
' btnInsertInsumo needs a value from that combo before it opens the supply picker.
Imports System.ComponentModel
Imports Galravan.Library.Component
Imports DraviRa.ModFramework
Imports DraviRa.ModFramework2017

Partial Public Class frmDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Class name passed to the error logger in every catch block so that logged errors identify
    ''' this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmDetail"
    ''' <summary>
    ''' Creates the logger and the business and helper objects once, after designer setup. The
    ''' handlers below use them directly; LibError in particular is needed by every catch block.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LibError = New Galravan.Library.Log.LibraryError
        AeleBaseBLL = New JalriRa.AeleBaseBLL
        LibCad = New LibraryCad
        LibComp = New LibraryComponent
        AeleCompBLL = New JalriRa.AeleCompBLL
        AeleInsuBLL = New JalriRa.AeleInsuBLL
        LibSymbol = New LibrarySymbol
        AeleConjBLL = New JalriRa.AeleConjBLL
    End Sub

    ''' <summary>
    ''' Read only in frmDetail_Load, where it sets cboGrupo.Enabled, so it must be set before the
    ''' form is shown.
    ''' </summary>
    Public Property GRPACTIVATE As Boolean

        Get
            Return mVar_GRPACTIVATE
        End Get
        Set
            mVar_GRPACTIVATE = Value
        End Set
    End Property

    ''' <summary>
    ''' Applied to cboGrupo only in frmDetail_Load and only when greater than zero; zero or a
    ''' negative value keeps whatever selection filling the combo produced.
    ''' </summary>
    Public Property CODGRP As Integer

        Get
            Return mVar_CodGrp
        End Get
        Set
            mVar_CodGrp = Value
        End Set
    End Property

    ''' <summary>
    ''' Table searched by txtCodEleSel_TextChanged; it starts empty, so a lookup made before it is
    ''' filled finds no row.
    ''' </summary>
    Private DtAeleBase As DataTable = New DataTable()
    ''' <summary>
    ''' Reset to False at the start of each load, held False while the group and class combos fill,
    ''' and set True before the symbol table and grid are filled.
    ''' </summary>
    Private IsEndLoad As Boolean = False

    ''' <summary>
    ''' Layer names and colours for object details and tube details, read from the application ini
    ''' in frmDetail_Load and passed to CreateAndAssignALayer.
    ''' </summary>
    Private mVar_LayNome As String = ""
    Private mVar_LayCor As String = ""
    Private mVar_LayNomeTub As String = ""
    Private mVar_LayCorTub As String = ""
    ''' <summary>
    ''' Starts True and gates txtCodEleSel_TextChanged: when False, a code change neither clears the
    ''' detail fields nor looks the code up.
    ''' </summary>
    Private EhConsultaDetalhe As Boolean = True


    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so the Else branch disables the
    ''' horizontal and vertical quantity inputs and their labels whenever this option is left.
    ''' </summary>
    Private Sub rdoTypeTubTrecho_CheckedChanged(sender As Object, e As EventArgs) Handles rdoTypeTubTrecho.CheckedChanged

        If rdoTypeTubTrecho.Checked Then

            txtQtdHorizontal.Enabled = True
            txtQtdvertical.Enabled = True
            lblHor.Enabled = True
            lblVert.Enabled = True
            lblinfohor.Enabled = True
            lblinfover.Enabled = True
        Else

            txtQtdHorizontal.Enabled = False
            txtQtdvertical.Enabled = False
            lblHor.Enabled = False
            lblVert.Enabled = False
            lblinfohor.Enabled = False
            lblinfover.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Does not test Checked, so it also runs when rdoObj is being unchecked.
    ''' </summary>
    Private Sub rdoObj_CheckedChanged(sender As Object, e As EventArgs) Handles rdoObj.CheckedChanged

        chkSelAll.Enabled = True
        pnlTub.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears and locks the select-all and multiple checks so tube mode never keeps an object-mode
    ''' selection; like rdoObj, it does not test Checked.
    ''' </summary>
    Private Sub rdoTub_CheckedChanged(sender As Object, e As EventArgs) Handles rdoTub.CheckedChanged

        chkSelAll.Checked = False
        chkSelAll.Enabled = False
        chkMultiplo.Checked = False
        pnlTub.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the shared reference so code that tests it for Nothing makes a new form and does not
    ''' reuse a disposed one.
    ''' </summary>
    Private Sub frmDetail_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        frm_Detail = Nothing
    End Sub
    Private Sub frmDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            IsEndLoad = False

            ' Combos are filled while IsEndLoad is False; the symbol table and an unfiltered grid
            ' (empty search text) are loaded after it turns True.
            FillCbo_Grupo()
            FillCbo_Classe()
            IsEndLoad = True
            FillDt_Simbolo()
            FillDG_Simbolos("", "")

            ' CODGRP is applied only after cboGrupo has been filled, so the value can match an
            ' item.
            If mVar_CodGrp > 0 Then
                cboGrupo.SelectedValue = mVar_CodGrp
            End If
            cboGrupo.Enabled = mVar_GRPACTIVATE

            ' All four keys come from the DETALHAMENTO section of the ini in Diretorio.
            mVar_LayNome = Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalhe", Diretorio & My.Settings.File_IniApp)
            mVar_LayCor = Galravan_GetCfg("DETALHAMENTO", "LayerColorDetalhe", Diretorio & My.Settings.File_IniApp)
            mVar_LayNomeTub = Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalheTub", Diretorio & My.Settings.File_IniApp)
            mVar_LayCorTub = Galravan_GetCfg("DETALHAMENTO", "LayerColorDetalheTub", Diretorio & My.Settings.File_IniApp)
            ' Only the name is tested: an empty name replaces both name and colour with defaults,
            ' but a present name with an empty colour leaves the colour empty.
            If mVar_LayNome = "" Then
                Galravan_SetCfg("DETALHAMENTO", "LayerNameDetalhe", "GERENCIADOR_DETALHES", Diretorio & My.Settings.File_IniApp)
                Galravan_SetCfg("DETALHAMENTO", "LayerColorDetalhe", "50", Diretorio & My.Settings.File_IniApp)
                mVar_LayNome = "GERENCIADOR_DETALHES"
                mVar_LayCor = "50"
            End If
            If mVar_LayNomeTub = "" Then
                Galravan_SetCfg("DETALHAMENTO", "LayerNameDetalheTub", "GERENCIADOR_DETALHESTUB", Diretorio & My.Settings.File_IniApp)
                Galravan_SetCfg("DETALHAMENTO", "LayerColorDetalheTub", "100", Diretorio & My.Settings.File_IniApp)
                mVar_LayNomeTub = "GERENCIADOR_DETALHESTUB"
                mVar_LayCorTub = "100"
            End If

            ' Both layers are created on every load, whether their values came from the ini or
            ' from the defaults.
            LibCad.CreateAndAssignALayer(mVar_LayNome, mVar_LayCor, True)
            LibCad.CreateAndAssignALayer(mVar_LayNomeTub, mVar_LayCorTub, True)

            ' Values already set on the drawing and project names win. The Dratevio file is read
            ' only when they are empty.
            If mVar_NameDgwTactual = "" Then
                mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.Settings.File_Dratevio)
            End If

            If mVar_NameProjTactual = "" Then
                mVar_NameProjTactual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & My.Settings.File_Dratevio)
            End If

            ' The install path is joined directly to the project name, so it must end with a
            ' separator; with project P1 and drawing D1 the result is <install>P1\D1.cfg.
            Dim Local_File_CFG As String = Component_Library.GetAppInstall() & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg"
            ' With no cfg file the unit labels keep their designer text.
            If My.Computer.FileSystem.FileExists(Local_File_CFG) Then
                Dim Unidade_Medida As String = "metros"
                ' The value is lowercased before comparing: "CM" or "cm" selects centimetres, "M"
                ' selects metres, and anything else, including an empty value, selects
                ' millimetres.
                Dim Get_Und_Medida As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Local_File_CFG).ToString.ToLower
                If Get_Und_Medida = "CM".ToLower Then
                    lblinfohor.Text = "cm, inserir um detalhe"
                    lblinfover.Text = "cm, inserir um detalhe"

                ElseIf Get_Und_Medida = "M".ToLower Then
                    lblinfohor.Text = "metros, inserir um detalhe"
                    lblinfover.Text = "metros, inserir um detalhe"
                Else
                    lblinfohor.Text = "mm, inserir um detalhe"
                    lblinfover.Text = "mm, inserir um detalhe"
                End If
            End If

            ' Processes pending window messages so the filled controls repaint before the load
            ' ends.
            Application.DoEvents()
        Catch ex As Exception
            ' Any failure stops the remaining load steps and is logged with code frmDetail003; the
            ' form stays open in a partly loaded state.
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do forumlário de detalhes - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail003", True, "", "suportetecnico@empresa.example", False)
        End Try

    End Sub

    Private Sub btnDeleteDetail_Click(sender As Object, e As EventArgs) Handles btnDeleteDetail.Click

        GALRAVAN_DeleteDetail()
    End Sub

    Private Sub btnSaveDetail_Click(sender As Object, e As EventArgs) Handles btnSaveDetail.Click

        GALRAVAN_SaveDetail()
    End Sub

    Private Sub txtCodEleSel_TextChanged(sender As Object, e As EventArgs) Handles txtCodEleSel.TextChanged

        ' When enabled, the fields below are cleared on every change, even when the new text is
        ' not a number.
        If EhConsultaDetalhe = False Then Exit Sub

        lblinfoDetail.Text = "NOVO DETALHE"
        txtDescRes.Text = ""
        txtDescricaoDet.Text = ""
        txtDwgPath.Text = ""
        ' An image from Image.FromFile keeps its file locked until disposed, so the previous
        ' preview is released before it is replaced.
        If PicDetailCad.Image IsNot Nothing Then PicDetailCad.Image.Dispose()
        PicDetailCad.Image = Nothing
        ' Non-numeric text leaves the fields cleared and the label at NOVO DETALHE.
        If Not IsNumeric(txtCodEleSel.Text) Then Exit Sub
        Try
            ' The code is embedded in quotes in a DataTable.Select filter, for example a code of
            ' 15 gives "<code column> = '15'"; only the first matching row is used.
            Dim row As DataRow() = DtAeleBase.Select(AeleBaseBLL._CODELE & " = '" & txtCodEleSel.Text & "'")
            If row.Count > 0 Then
                txtDescRes.Text = row(0)(AeleBaseBLL._ELEMENU).ToString
                txtDescricaoDet.Text = row(0)(AeleBaseBLL._ELELEG).ToString

                ' With a file name, the dwg and the png are each looked for in Folder_Dwg and
                ' shown only if present; with a blank name, the default block path and preview are
                ' used without an existence check.
                If row(0)(AeleBaseBLL._ELENOME).ToString.Trim <> "" Then

                    If My.Computer.FileSystem.FileExists(Diretorio & My.Settings.Folder_Dwg & "\" & row(0)(AeleBaseBLL._ELENOME).ToString & ".dwg".ToString) Then

                        txtDwgPath.Text = Diretorio & My.Settings.Folder_Dwg & "\" & row(0)(AeleBaseBLL._ELENOME).ToString & ".dwg".ToString
                    End If
                    If My.Computer.FileSystem.FileExists(Diretorio & My.Settings.Folder_Dwg & "\" & row(0)(AeleBaseBLL._ELENOME).ToString & ".png".ToString) Then

                        PicDetailCad.Image = Image.FromFile(IO.Path.GetFullPath(Diretorio & My.Settings.Folder_Dwg & "\" & row(0)(AeleBaseBLL._ELENOME).ToString & ".png".ToString))
                    End If
                Else
                    txtDwgPath.Text = Diretorio & My.Settings.Folder_Dwg & "\" & My.Settings.Detail_BlockDefault.ToString
                    PicDetailCad.Image = Image.FromFile(IO.Path.GetFullPath(Diretorio & My.Settings.Folder_Dwg & "\" & My.Settings.Detail_BlockDefaultPng.ToString))
                End If
                ' The label changes to editing only when a row with this code exists.
                lblinfoDetail.Text = "EDITANDO DETALHE"

            End If
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações relacionadas ao detalhamento selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the edit panel and gives selection back to btnSelectObj, which btnGDetail disables
    ''' while the panel is open.
    ''' </summary>
    Private Sub btnCloseCad_Click(sender As Object, e As EventArgs) Handles btnCloseCad.Click

        pnlDetail.Visible = False
        btnSelectObj.Enabled = True

    End Sub

    Private Sub btnGDetail_Click(sender As Object, e As EventArgs) Handles btnGDetail.Click
        Try
            ' btnSelectObj is disabled before the checks; the branch below re-enables it when the
            ' panel is closed by this same button.
            pnlDetail.BringToFront()
            btnSelectObj.Enabled = False

            If pnlDetail.Visible = True Then
                pnlDetail.Visible = False
                btnSelectObj.Enabled = True
                Exit Sub
            End If

            If IsNumeric(cboGrupo.SelectedValue) = False Then
                MsgBox("Informe um grupo válido primeiro para que cadastrar/editar/excluir um determinado detalhe!", MsgBoxStyle.Information, "Grupo inválida")
                cboGrupo.Focus()
                Exit Sub
            End If
            If IsNumeric(cboClasse.SelectedValue) = False Then
                MsgBox("Informe uma classe válida primeiro para que cadastrar/editar/excluir um determinado detalhe!", MsgBoxStyle.Information, "Classe inválida")
                cboClasse.Focus()
                Exit Sub
            End If
            ' A numeric class value of zero or less is rejected as well, so only a positive class
            ' opens the panel.
            If cboClasse.SelectedValue <= 0 Then
                MsgBox("Informe uma classe válida primeiro para que cadastrar/editar/excluir um determinado detalhe!", MsgBoxStyle.Information, "Classe inválida")
                cboClasse.Focus()
                Exit Sub
            End If

            lblGrupo.Text = cboGrupo.Text
            lblClasse.Text = cboClasse.Text
            ' The panel is known to be hidden here, so the toggle always shows it.
            pnlDetail.Visible = Not pnlDetail.Visible

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar informações para edição de dados de detalhes - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub
    Private Sub btnNewDetail_Click(sender As Object, e As EventArgs) Handles btnNewDetail.Click

        ' Answering No keeps every field unchanged.
        If MsgBox("Deseja realmente limpar os campos para cadastro de novo detalhamento?", vbYesNo, "Limpar campos") = vbNo Then
            Exit Sub
        End If
        ' Clearing the code raises txtCodEleSel_TextChanged, which clears the same fields and
        ' stops at the numeric check.
        txtCodEleSel.Text = ""
        txtDescricaoDet.Text = ""
        If PicDetailCad.Image IsNot Nothing Then PicDetailCad.Image.Dispose()
        PicDetailCad.Image = Nothing
        txtDwgPath.Text = ""
        txtDescRes.Text = ""
        txtDescricaoDet.Focus()

        ' The default block path is set without checking that it exists; the preview is loaded
        ' only when the default png exists.
        txtDwgPath.Text = Diretorio & My.Settings.Folder_Dwg & "\" & My.Settings.Detail_BlockDefault.ToString
        If My.Computer.FileSystem.FileExists(Diretorio & My.Settings.Folder_Dwg & "\" & My.Settings.Detail_BlockDefaultPng.ToString) Then
            PicDetailCad.Image = Image.FromFile(IO.Path.GetFullPath(Diretorio & My.Settings.Folder_Dwg & "\" & My.Settings.Detail_BlockDefaultPng.ToString))
        End If

    End Sub

    ''' <summary>
    ''' Each help button opens its own topic key.
    ''' </summary>
    Private Sub btnHelp_FRMDETAIL001_Click(sender As Object, e As EventArgs) Handles btnHelp_FRMDETAIL001.Click

        CallHelpSystem("FRMDETAIL001")
    End Sub

    Private Sub btnHelp_FRMDETAIL002_Click(sender As Object, e As EventArgs) Handles btnHelp_FRMDETAIL002.Click

        CallHelpSystem("FRMDETAIL002")
    End Sub

    Private Sub btnHelp_FRMDETAIL003_Click(sender As Object, e As EventArgs) Handles btnHelp_FRMDETAIL003.Click

        CallHelpSystem("FRMDETAIL003")
    End Sub

    Private Sub btnHelp_FRMDETAIL004_Click(sender As Object, e As EventArgs) Handles btnHelp_FRMDETAIL004.Click

        CallHelpSystem("FRMDETAIL004")
    End Sub

    Private Sub btnSelectObj_Click(sender As Object, e As EventArgs) Handles btnSelectObj.Click

        ' Object mode runs the object detail routine; any other choice runs the tube routine.
        If rdoObj.Checked = True Then
            ACAD_SetObjectDetail()
        Else
            ACAD_SetTubDetail()
        End If
    End Sub

    Private Sub btnInsertInsumo_Click(sender As Object, e As EventArgs) Handles btnInsertInsumo.Click
        ' cboComp is filled only by btnComposicao_Click, so compositions must be loaded first.
        If IsNumeric(cboComp.SelectedValue) = False Then
            MsgBox("Informe uma composição válida primeiro para que se possa fazer o relacionamento com um insumo!", MsgBoxStyle.Information, "Composição inválida")
            cboComp.Focus()
            Exit Sub
        End If

        If frm_Insumo Is Nothing Then
            frm_Insumo = New frmInsumo()
        End If

        ' The picker is tagged with this Id_Formatacao and shown modally, then disposed and
        ' released so the next click makes a new one.
        frm_Insumo.Id_Formatacao = "insumodetalhe"
        frm_Insumo.ShowDialog()
        If frm_Insumo IsNot Nothing Then frm_Insumo.Dispose()
        frm_Insumo = Nothing

        ' The shared ValorSelecionado is read after the picker closes; Nothing ends the click
        ' without inserting anything.
        If ValorSelecionado Is Nothing Then Exit Sub


        InsertInsumoComp(ValorSelecionado)
    End Sub


    Private Sub btnCloseComp_Click(sender As Object, e As EventArgs) Handles btnCloseComp.Click

        pnlComp.Visible = False
    End Sub

    Private Sub btnComposicao_Click(sender As Object, e As EventArgs) Handles btnComposicao.Click

        ' The panel is toggled first; every failed check below hides it again so it never stays
        ' open without data.
        pnlComp.Visible = Not pnlComp.Visible

        If pnlComp.Visible = False Then Exit Sub
        Try

            If gridDetail.CurrentRow Is Nothing Then
                pnlComp.Visible = False
                MsgBox("Informe ou consulte um objeto válido primeiro para que seja possível visualizar suas compsições e insumos...", MsgBoxStyle.Information, "Objeto inválido")
                txtSearch.Focus()
                Exit Sub
            End If

            If gridDetail.RowCount < 0 Then
                pnlComp.Visible = False
                MsgBox("Informe ou consulte um objeto válido primeiro para que seja possível visualizar suas compsições e insumos...", MsgBoxStyle.Information, "Objeto inválido")
                txtSearch.Focus()
                Exit Sub
            End If

            Dim CodEle As String = ""
            Dim DescEle As String = ""

            If AeleBaseBLL Is Nothing Then AeleBaseBLL = New JalriRa.AeleBaseBLL()

            ' Code and description come from the grid's current row, using the business layer's
            ' column names.
            CodEle = gridDetail.CurrentRow.Cells(AeleBaseBLL._CODELE).Value
            DescEle = gridDetail.CurrentRow.Cells(AeleBaseBLL._ELELEG).Value
            txtDetalhe.Text = DescEle

            txtCodEle.Text = CodEle

            If Not IsNumeric(CodEle) Then
                pnlComp.Visible = False
                MsgBox("Informe um item válido na lista primeiro!", MsgBoxStyle.Information, "Item inválido")
                gridDetail.Focus()
                Exit Sub
            End If

            ' The table is replaced on each opening; a Nothing result from the stored-procedure
            ' call is taken to mean no compositions exist.
            DtAeleComp = Nothing
            DtAeleComp = New DataTable()
            AeleCompBLL.CODELE = CodEle
            DtAeleComp = AeleCompBLL.S_sp_AeleComp_AeleBase()

            If DtAeleComp Is Nothing Then
                pnlComp.Visible = False
                MsgBox("Não existem composições relacionadas ao objeto " & DescEle & ". Verifique por favor ou selecione outro objeto...", MsgBoxStyle.Information, "Sem composição")
                gridDetail.Focus()
                Exit Sub
            End If

            If LibComp Is Nothing Then LibComp = New Galravan.Library.Component.LibraryComponent
            ' The description is shown and the composition code becomes SelectedValue, which
            ' btnInsertInsumo_Click tests with IsNumeric.
            LibComp.FillCombo(cboComp, DtAeleComp, AeleCompBLL._COMPDES, AeleCompBLL._CODCOMP, False, True)

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações das composições - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail007", True, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' Disposing raises frmDetail_Disposed, which clears the shared form reference.
        Me.Dispose()
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

        ' Each keystroke refills the grid using the current search text.
        FillDG_Simbolos(txtSearch.Text, "")
    End Sub


End Class
