' Loads the drawing, project or global configuration file picked by the scope options into the
' form's controls, and saves them back when the user confirms. GetValueCFG_Draw reads each key
' from the chosen .cfg file and from the application-wide Iniapp.ini. cmdOk_Click calls
' GravaConfig, then SetValueCFG on every .cfg file in the chosen scope, then GravaLayoutTabela.
' The OK and Cancel handlers report the outcome through the shared GALRAVAN_Library flags
' giReturnDoModal_Class and gbReadyToClose. The remaining handlers pick colours through a shared
' colour dialog and bring to front the layer, line type and colour controls of the table element
' the user selects.
Imports APWR_Library.APWR_DwgSetup
Imports Autodesk.AutoCAD.Windows
Imports Galravan.Library
Imports APPLICATION_Library
Imports GALRAVAN_Library
Imports APWR_Library
Imports APWR_HELP.APWR_HELP

Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form

#Region "Variáveis de controle"

#End Region

#Region "Seções do arquivo de configuração"
#End Region

#Region "Trata os get das configurações"

    ''' <summary>
    ''' ''Trata os get das configurações
    ''' </summary>
    Public Function GetValueCFG_Draw()
        ' The current project and drawing names are joined to the installation directory to build
        ' the file path, so Diretorio must already end with a path separator. For example,
        ' Diretorio "<dir>\", project "P1" and drawing "D1" give "<dir>\P1\D1.cfg".
        Dim Projeto As String = APWR_Library.APWR_sGetCurrentProject()
        Dim Desenho As String = APWR_Library.APWR_sGetCurrentDraw()
        Dim Caminho As String
        Dim Diretorio As String = APWR_Library.APWR_sGetInstallationDirectory
        ' Scope order: the drawing option wins over the project option. With neither checked, the
        ' "all drawings" case reads the single Projeto.cfg in the installation root, not a file
        ' inside a project folder.
        If optDesenho.Checked = True Then
            Caminho = Diretorio & Projeto & "\" & Desenho & ".cfg"
        ElseIf optProjeto.Checked = True Then
            Caminho = Diretorio & Projeto & "\" & "Projeto.cfg"
        Else
            'aplica a todos os desenhos
            Caminho = Diretorio & "Projeto.cfg"
        End If
        ' *******************************************************************************************************
        '  CARREGAR DADOS DE DIMENSIONAMENTO 
        ' *******************************************************************************************************

        cbdConcesUtil.SelectedValue = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "CONCESSIONARIA", Caminho)
        ' The combo boxes are matched by SelectedValue, so the stored text must equal an item
        ' value exactly for an entry to be selected.
        cbdCondutorPadrao.SelectedValue = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "CONDUTOR_PADRAO", Caminho)
        ' Diameter and occupancy rate are copied as raw text; no number check is made here, so
        ' whatever the file holds, including an empty string, goes into the text boxes.
        txtDiametroEletroduto.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoEletrodutos, "DIAMETRO_MINIMO", Caminho)
        txtTaxaO.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoEletrodutos, "TAXA_OCUPACAO", Caminho)
        txtTituloMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "TITULO", Caminho)
        ' *******************************************************************************************************

        Dim SisPadrao As String = ""
        ' *******************************************************************************************************
        '  CARREGAR DADOS DO UNIFILAR
        ' *******************************************************************************************************

        SisPadrao = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "SISTEMAPADRAO", Caminho)
        ' The single-line diagram settings come from their own section; colour and line type are
        ' held in labels, not editable boxes.
        txtLayerUnif.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoUnifilar, "LAYER", Caminho)
        labCorUnif.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoUnifilar, "COR", Caminho)
        labTLinUnif.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoUnifilar, "TIPOLINHA", Caminho)
        txtTituloUnif.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoUnifilar, "TITULO", Caminho)
        ' *******************************************************************************************************
        'trabalha a rotação
        Dim rot As String
        ' Only the exact strings "0", "90", "180" and "270" select their option. Any other value,
        ' such as "45", " 90" or an empty key, falls to Case Else and checks the 0-degree option,
        ' so exactly one rotation option always ends up checked.
        rot = GALRAVAN_Library.Galravan_GetCfg(SecaoUnifilar, "ROTACAO", Caminho)
        Select Case rot
            Case "0"
                opt0.Checked = True
            Case "90"
                opt90.Checked = True
            Case "180"
                opt180.Checked = True
            Case "270"
                opt270.Checked = True
            Case Else
                opt0.Checked = True
        End Select
        ' *******************************************************************************************************
        '  CARREGAR DADOS DO DIMENSIONAMENTO 
        ' *******************************************************************************************************
        labCorTitDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "COR_TIT", Caminho)
        labCorCabDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "COR_CAB", Caminho)
        labCorTxtDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "COR_TEXT", Caminho)
        labCorBorDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "COR_BORDA", Caminho)
        labTLinTitDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "TIPOLINHA_TIT", Caminho)
        labTLinCabDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "TIPOLINHA_CAB", Caminho)
        labTLinTxtDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "TIPOLINHA_TEXT", Caminho)
        labTLinBorDimens.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDimens, "TIPOLINHA_BORDA", Caminho)
        ' *******************************************************************************************************
        '  CARREGAR DADOS DO QUANTITATIVO
        ' *******************************************************************************************************
        labCorTitMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "COR_TIT", Caminho)
        labCorCabMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "COR_CAB", Caminho)
        labCorTxtMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "COR_TEXT", Caminho)
        labCorBorMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "COR_BORDA", Caminho)
        labTLinTitMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_TIT", Caminho)
        labTLinCabMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_CAB", Caminho)
        labTLinTxtMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_TEXT", Caminho)
        labTLinBorMat.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_BORDA", Caminho)
        ' *******************************************************************************************************
        '  CARREGAR DADOS DE COR E TIPO DE LINHA ÁREA DE INSERÇÃO DE LEGENDA
        ' *******************************************************************************************************
        labCorLeg.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoLegenda, "COR", Caminho)
        labTLinLeg.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoLegenda, "TIPOLINHA", Caminho)
        ' *******************************************************************************************************
        '  CARREGAR DADOS DO CALCULO DEMADA
        ' *******************************************************************************************************
        labCorTitCalcDemanda.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDemanda, "COR_TIT", Caminho)
        labCorBorCalcDemanda.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDemanda, "COR_BORDA", Caminho)
        labCorTxtCalcDemanda.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDemanda, "COR_TEXT", Caminho)
        labTLinTitCalcDemanda.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDemanda, "TIPOLINHA_TIT", Caminho)
        labTLinBorCalcDemanda.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDemanda, "TIPOLINHA_BORDA", Caminho)
        labTLinTxtCalcDemanda.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoDemanda, "TIPOLINHA_TEXT", Caminho)
        ' *******************************************************************************************************


        Dim valor_validaquadro As String = ""
        Dim valordisp2mt As String = ""
        Dim Caminho_Iniapp As String = ""
        ' The settings below come from the application-wide Iniapp.ini in the install folder. They
        ' are therefore the same whichever scope option is checked.
        Caminho_Iniapp = GALRAVAN_Library.GetAppInstall() & "Iniapp.ini"
        valor_validaquadro = GALRAVAN_Library.Galravan_GetCfg("Configuration", "ValidateFiled", Caminho_Iniapp)
        valordisp2mt = GALRAVAN_Library.Galravan_GetCfg("Configuration", "ValidateSideWall", Caminho_Iniapp)

        ' The comparison is case-sensitive: only "T" checks the box. "t", "True" or a missing key
        ' all leave it unchecked.
        If valor_validaquadro = "T" Then
            ChkFiled.Checked = True
        Else
            ChkFiled.Checked = False
        End If
        ' This mapping is reversed compared with the one above: a stored "T" clears ChkCurvaTub,
        ' and any other value, including an empty one, checks it.
        If valordisp2mt = "T" Then
            ChkCurvaTub.Checked = False
        Else
            ChkCurvaTub.Checked = True
        End If
        ' The breaker range is read from the DimenQuadro section of Iniapp.ini, not from the
        ' per-drawing file.
        txtFaixaDisjuntor.Text = GALRAVAN_Library.Galravan_GetCfg("DimenQuadro", "FProt", Caminho_Iniapp)


        txtProfCad.Text = GALRAVAN_Library.Galravan_GetCfg("Configuration", "Profile_Default", Caminho_Iniapp)
        txtProfPower.Text = GALRAVAN_Library.Galravan_GetCfg("Configuration", "Profile_App", Caminho_Iniapp)

        Dim ValPrfl As String
        ValPrfl = GALRAVAN_Library.Galravan_GetCfg("Configuration", "Profile_Active", Caminho_Iniapp)
        ' A missing or empty Profile_Active is treated as "S", so the profile box starts checked.
        ' Only a stored value other than "S" clears it.
        If ValPrfl = "" Then
            ValPrfl = "S"
        End If
        If ValPrfl = "S" Then
            chkProf.Checked = True
        Else
            chkProf.Checked = False
        End If

        Dim sValOnline As String
        sValOnline = GALRAVAN_Library.Galravan_GetCfg("Configuration", "ValidaOnline", Caminho_Iniapp)
        ' ValidaOnline follows the same pattern, with default "T": an empty key checks the box,
        ' and only a value that is present and not "T" clears it.
        If sValOnline = "" Then
            sValOnline = "T"
        End If
        If sValOnline = "T" Then
            chkOnline.Checked = True
        Else
            chkOnline.Checked = False
        End If

        ' With no As clause, the function returns Object, here a boxed True. It has no error
        ' handler, so any exception from the library reads goes straight to the caller, and the
        ' controls filled so far keep their new values.
        Return True
    End Function
#End Region

    ' *******************************************************************************************************
    '   TRATAMENTO DOS EVENTOS DO FORMULÁRIO:
    ' *******************************************************************************************************
#Region "Eventos dos botões de comando"

#Region " Tratamento de botões de controle "
    ''' <summary>
    ''' Cancel stores Cancel in the shared library flag and marks the form ready to close before
    ''' disposing it. An error on the way is shown with code "1926" instead of being raised.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        On Error GoTo ErrorHandler
        GALRAVAN_Library.giReturnDoModal_Class = Windows.Forms.DialogResult.Cancel
        GALRAVAN_Library.gbReadyToClose = True
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1926", False)
    End Sub

    ''' <summary>
    ''' The progress panel is shown and repainted before the work starts because the saves run on
    ''' the UI thread; without the explicit Refresh it would not be drawn until the handler returns.
    ''' </summary>
    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        pnlUpdate.Visible = True
        pnlUpdate.Refresh()
        Me.Refresh()
        Try
            ' GravaConfig runs before any per-file write. If it throws, no .cfg file is touched
            ' and the Catch block reports the error.
            GravaConfig()
            Dim prjName As String = ""
            Dim drawname As String = ""
            Dim dirinst As String = ""
            Dim Caminho As String = ""

            prjName = APWR_Library.APWR_sGetCurrentProject
            drawname = APWR_Library.APWR_sGetCurrentDraw
            dirinst = GALRAVAN_Library.GetAppInstall
            ' The drawing path here uses the DesenhoAtual field, not the drawname read just above,
            ' and builds it from GetAppInstall rather than the installation directory used when
            ' loading.
            Caminho = dirinst & prjName & "\" & DesenhoAtual & ".cfg"
            Dim cAux = dirinst & prjName
            Dim cAux2 As String = dirinst & "Projeto.cfg"
            ' For all drawings, only the immediate subfolders of the install directory are
            ' scanned, one level deep. Loose .cfg files in the root itself, such as Projeto.cfg,
            ' are not passed to SetValueCFG by this loop.
            If optTodos.Checked Then
                For Each directory2 In My.Computer.FileSystem.GetDirectories(dirinst)
                    For Each file2 In My.Computer.FileSystem.GetFiles(directory2)
                        ' The extension test lower-cases the extension and strips the dot, so
                        ' "D1.CFG" and "D1.Cfg" both match, while "D1.cfg.bak" (extension ".bak")
                        ' does not.
                        If My.Computer.FileSystem.GetFileInfo(file2).Extension.ToString.ToLower.Replace(".", "") = "cfg".ToLower Then
                            SetValueCFG(file2)
                        End If
                    Next
                Next

            ElseIf optProjeto.Checked Then
                ' The project folder path has no trailing separator, which GetFiles accepts. If
                ' the folder does not exist, GetFiles throws and the Catch block shows the
                ' message.
                For Each file1 In My.Computer.FileSystem.GetFiles(cAux)
                    If My.Computer.FileSystem.GetFileInfo(file1).Extension.ToString.ToLower.Replace(".", "") = "cfg".ToLower Then
                        SetValueCFG(file1)
                    End If
                Next
            Else
                ' When none of the three scope options is checked, no per-file write happens, but
                ' the steps after it still run.
                If optDesenho.Checked Then
                    SetValueCFG(Caminho)
                End If

            End If
            GravaLayoutTabela()
            'faz a gravação da cor da tabela
            If chkformat.Checked Then
                ' A checked format box stores "0" and an unchecked one stores "1". The file name
                ' differs from Iniapp.ini only in case, which Windows paths ignore.
                GALRAVAN_Library.Galravan_SetCfg("Layout", "PadraoTabela", "0", GALRAVAN_Library.GetAppInstall & "IniApp.ini")
            Else
                GALRAVAN_Library.Galravan_SetCfg("Layout", "PadraoTabela", "1", GALRAVAN_Library.GetAppInstall & "IniApp.ini")
            End If

            ' Success is signalled only through the library flag, set to 1, the value of
            ' DialogResult.OK. The form's own DialogResult stays Cancel, so callers must read
            ' giReturnDoModal_Class to tell OK from Cancel.
            GALRAVAN_Library.giReturnDoModal_Class = 1
            GALRAVAN_Library.gbReadyToClose = True
            Me.DialogResult = DialogResult.Cancel
            Me.Dispose(True)
        Catch ex As Exception
            ' An exception skips the remaining writes and the closing flags, so the form stays
            ' open. Files already written before the failure keep their new values.
            MsgBox("Ocorrência de restrição - Atualizando informações dos projetos - " & ex.Message, MsgBoxStyle.Information, "Restrição de informações")
        Finally
            pnlUpdate.Visible = False
            Me.Refresh()
        End Try

    End Sub

    Private Sub cmdHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmdHelp.Click
        CallHelp()
    End Sub

    ' *******************************************************************************************************
    '    BOTÕES DE COR E TIPO DE LINHA
    ' *******************************************************************************************************

    Private Sub cmdCorDimens_Click(sender As System.Object, e As System.EventArgs) Handles cmdCorDimens.Click
        ' ModoLayCor is set before the colour dialog opens, and the shared frm_Cores reference is
        ' cleared after it closes. The chosen colour is read from the shared CorSelecionada
        ' afterwards.
        On Error GoTo ErrorHandler
        APPLICATION_Library.ModoLayCor = "CONFIGDIMENS"
        APPLICATION_Library.frm_Cores = New frmCores
        APPLICATION_Library.frm_Cores.ShowDialog()
        APPLICATION_Library.frm_Cores = Nothing
        ' The colour goes to the label of each table part whose option is checked. If none is
        ' checked, the pick is discarded; failures are shown with code "1927".
        If OptTituloQuadro.Checked Then labCorTitDimens.Text = APPLICATION_Library.CorSelecionada
        If OptTextoQuadro.Checked Then labCorTxtDimens.Text = APPLICATION_Library.CorSelecionada
        If OptBordaQuadro.Checked Then labCorBorDimens.Text = APPLICATION_Library.CorSelecionada
        If OptCabecalhoQuadro.Checked Then labCorCabDimens.Text = APPLICATION_Library.CorSelecionada
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1927", False)
    End Sub

#End Region

#End Region

#Region "Controle de interface"

#Region "Procura Volare"
    ' *******************************************************************************************************
    '   ABRE TELA PARA ESCOLHER O VOLARE  
    ' *******************************************************************************************************
    Private Sub cmdProcurarVolare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcurarVolare.Click

        ' The Volare search itself lives in ProcurarVolare; this handler only forwards the click.
        ProcurarVolare()

    End Sub

#End Region
    ' *******************************************************************************************************
    ' EVENTO DE TROCA DE DIAMETRO E GRAVAÇÃO
    ' *******************************************************************************************************
    Private Sub txtDiametroEletroduto_TextChanged(sender As System.Object, e As System.EventArgs) _
            Handles txtDiametroEletroduto.TextChanged
    End Sub


#Region "Controle de interface"

    ''' <summary>
    ''' The layer, line type and colour controls for each table part are stacked in one place, and
    ''' BringToFront reveals the set for the chosen part. CheckedChanged fires on both checking and
    ''' unchecking, and the handler does not test Checked.
    ''' </summary>
    Private Sub OptTituloQuadro_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptTituloQuadro.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerTitDimens.BringToFront()
        labTLinTitDimens.BringToFront()
        labCorTitDimens.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2002", False)
    End Sub

    ''' <summary>
    ''' Same stacking pattern for the header controls; each handler passes its own error code to
    ''' ShowError, so a reported code identifies the handler that failed.
    ''' </summary>
    Private Sub OptCabecalhoQuadro_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptCabecalhoQuadro.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerCabDimens.BringToFront()
        labTLinCabDimens.BringToFront()
        labCorCabDimens.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1994", False)
    End Sub

    Private Sub OptTextoQuadro_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptTextoQuadro.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerTxtDimens.BringToFront()
        labTLinTxtDimens.BringToFront()
        labCorTxtDimens.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1999", False)
    End Sub

    Private Sub OptBordaQuadro_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptBordaQuadro.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerBorDimens.BringToFront()
        labTLinBorDimens.BringToFront()
        labCorBorDimens.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1992", False)
    End Sub

    Private Sub Frame12_Enter(sender As System.Object, e As System.EventArgs) Handles Frame12.Enter

    End Sub

    ''' <summary>
    ''' The materials frame repeats the sizing pattern with its own title, header, text and border
    ''' control sets.
    ''' </summary>
    Private Sub OptTituloMateriais_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptTituloMateriais.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerTitMat.BringToFront()
        labTLinTitMat.BringToFront()
        labCorTitMat.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2001", False)
    End Sub

    Private Sub OptCabecalhoMateriais_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptCabecalhoMateriais.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerCabMat.BringToFront()
        labTLinCabMat.BringToFront()
        labCorCabMat.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1993", False)
    End Sub

    Private Sub OptTextoMateriais_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptTextoMateriais.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerTxtMat.BringToFront()
        labTLinTxtMat.BringToFront()
        labCorTxtMat.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1998", False)
    End Sub

    Private Sub OptBordaMateriais_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles OptBordaMateriais.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerBorMat.BringToFront()
        labTLinBorMat.BringToFront()
        labCorBorMat.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1991", False)
    End Sub

    ''' <summary>
    ''' The demand table has only title, border and text sets, so it has three handlers instead of
    ''' four.
    ''' </summary>
    Private Sub optTituloCalcDemanda_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles optTituloCalcDemanda.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerTitCalcDemanda.BringToFront()
        labTLinTitCalcDemanda.BringToFront()
        labCorTitCalcDemanda.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2000", False)
    End Sub

    Private Sub optBordaCalcDemanda_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles optBordaCalcDemanda.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerBorCalcDemanda.BringToFront()
        labTLinBorCalcDemanda.BringToFront()
        labCorBorCalcDemanda.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1990", False)
    End Sub

    Private Sub optTextoCalcDemanda_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles optTextoCalcDemanda.CheckedChanged
        On Error GoTo ErrorHandler
        txtLayerTxtCalcDemanda.BringToFront()
        labTLinTxtCalcDemanda.BringToFront()
        labCorTxtCalcDemanda.BringToFront()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1997", False)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler. Its body
    ''' does nothing but set up the error trap with code "2003".
    ''' </summary>
    Private Sub optTubulacoes_CheckedChanged(sender As System.Object, e As System.EventArgs)
        On Error GoTo ErrorHandler
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2003", False)
    End Sub

    Private Sub optInsercaoCargas_CheckedChanged(sender As System.Object, e As System.EventArgs)
        On Error GoTo ErrorHandler
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1995", False)
    End Sub

    Private Sub optInsercaoCondutores_CheckedChanged(sender As System.Object, e As System.EventArgs)
        On Error GoTo ErrorHandler
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1996", False)
    End Sub

#End Region

#End Region

End Class
