Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form

#Region "Botões de portas, janelas, paredes, layers, desenho, tomadas e parâmetros"

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        On Error GoTo ErrorHandler
        ' The new form goes into the shared APPLICATION_Library field before ShowDialog, so that
        ' field holds it for as long as the modal dialog is open. It is set back to Nothing only
        ' after ShowDialog returns; if an error jumps to the handler first, the field keeps the
        ' form.
        APPLICATION_Library.frm_Portas = New frmPortas
        APPLICATION_Library.frm_Portas.ShowDialog()
        APPLICATION_Library.frm_Portas = Nothing
        Exit Sub
ErrorHandler:
        ' Each button reports through its own code, 1940 to 1946 in button order, so the code
        ' shown identifies which handler failed.
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1940", False)
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        On Error GoTo ErrorHandler
        APPLICATION_Library.frm_Janelas = New frmJanelas
        APPLICATION_Library.frm_Janelas.ShowDialog()
        APPLICATION_Library.frm_Janelas = Nothing
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1941", False)
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error GoTo ErrorHandler
        APPLICATION_Library.frm_Paredes = New frmParedes
        APPLICATION_Library.frm_Paredes.ShowDialog()
        APPLICATION_Library.frm_Paredes = Nothing
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1942", False)
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        On Error GoTo ErrorHandler
        APPLICATION_Library.frm_Layers = New frmLayers
        APPLICATION_Library.frm_Layers.ShowDialog()
        APPLICATION_Library.frm_Layers = Nothing
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1943", False)
    End Sub

    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        On Error GoTo ErrorHandler
        APPLICATION_Library.frm_Desenho = New frmDesenho
        APPLICATION_Library.frm_Desenho.ShowDialog()
        APPLICATION_Library.frm_Desenho = Nothing
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1944", False)
    End Sub

    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        On Error GoTo ErrorHandler
        APPLICATION_Library.frm_Tomadas = New frmTomadas
        APPLICATION_Library.frm_Tomadas.ShowDialog()
        APPLICATION_Library.frm_Tomadas = Nothing
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1945", False)
    End Sub

    Private Sub Command7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
        On Error GoTo ErrorHandler
        APPLICATION_Library.frm_Parametros = New frmParametros
        APPLICATION_Library.frm_Parametros.ShowDialog()
        APPLICATION_Library.frm_Parametros = Nothing
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1946", False)
    End Sub

#End Region

#Region "Botões de cor e tipo de linha"

    ''' <summary>
    ''' Abre a tela de cores no modo indicado; a cor escolhida fica em CorSelecionada.
    ''' </summary>
    Private Sub EscolheCor(ByVal sModo As String)
        ' ModoLayCor is set before frmCores is created and shown, so the mode is already in place
        ' for the whole dialog. EscolheCor has no handler of its own, so any error inside it goes
        ' to the On Error handler of the click event that called it.
        APPLICATION_Library.ModoLayCor = sModo
        APPLICATION_Library.frm_Cores = New frmCores
        APPLICATION_Library.frm_Cores.ShowDialog()
        APPLICATION_Library.frm_Cores = Nothing
    End Sub

    ''' <summary>
    ''' Abre a lista de tipos de linha, que grava o tipo escolhido no rótulo do modo indicado.
    ''' </summary>
    Private Sub EscolheTipoLinha(ByVal sModo As String)
        APPLICATION_Library.ModoLayCor = sModo
        APPLICATION_Library.frm_TipoLinha = New frmTipoLinha
        APPLICATION_Library.frm_TipoLinha.ShowDialog()
        APPLICATION_Library.frm_TipoLinha = Nothing
    End Sub

    Private Sub cmdCorMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorMat.Click
        On Error GoTo ErrorHandler
        EscolheCor("CONFIGMATERIAIS")
        ' The checks are independent Ifs: each checked option copies the color into its own label,
        ' and if none is checked the chosen color is read but no label changes.
        If OptTituloMateriais.Checked Then labCorTitMat.Text = APPLICATION_Library.CorSelecionada
        If OptTextoMateriais.Checked Then labCorTxtMat.Text = APPLICATION_Library.CorSelecionada
        If OptBordaMateriais.Checked Then labCorBorMat.Text = APPLICATION_Library.CorSelecionada
        If OptCabecalhoMateriais.Checked Then labCorCabMat.Text = APPLICATION_Library.CorSelecionada
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1929", False)
    End Sub

    Private Sub cmdCorUnif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorUnif.Click
        On Error GoTo ErrorHandler
        EscolheCor("CONFIGUNIFILAR")
        ' No option decides the target here, so the label always takes the value of CorSelecionada
        ' once the dialog closes.
        labCorUnif.Text = APPLICATION_Library.CorSelecionada
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1930", False)
    End Sub

    Private Sub cmdCorLeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorLeg.Click
        On Error GoTo ErrorHandler
        EscolheCor("CONFIGLEGENDA")
        labCorLeg.Text = APPLICATION_Library.CorSelecionada
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1931", False)
    End Sub

    Private Sub cmdCorCalcDemanda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorCalcDemanda.Click
        On Error GoTo ErrorHandler
        ' The demand section has no header option, so there is no header color label to update.
        ' The handler covers only title, text and border.
        EscolheCor("CONFIGDEMANDA")
        If optTituloCalcDemanda.Checked Then labCorTitCalcDemanda.Text = APPLICATION_Library.CorSelecionada
        If optTextoCalcDemanda.Checked Then labCorTxtCalcDemanda.Text = APPLICATION_Library.CorSelecionada
        If optBordaCalcDemanda.Checked Then labCorBorCalcDemanda.Text = APPLICATION_Library.CorSelecionada
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1932", False)
    End Sub

    Private Sub cmdTLinDimens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTLinDimens.Click
        On Error GoTo ErrorHandler
        ' Unlike the color buttons, nothing is copied here after the dialog closes. The mode
        ' string alone tells frmTipoLinha which label to fill.
        EscolheTipoLinha("CONFIGDIMENS")
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1933", False)
    End Sub

    Private Sub cmdTLinMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTLinMat.Click
        On Error GoTo ErrorHandler
        EscolheTipoLinha("CONFIGMATERIAIS")
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1934", False)
    End Sub

    Private Sub cmdTLinUnif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTLinUnif.Click
        On Error GoTo ErrorHandler
        EscolheTipoLinha("CONFIGUNIFILAR")
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1935", False)
    End Sub

    Private Sub cmdTLinLeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTLinLeg.Click
        On Error GoTo ErrorHandler
        EscolheTipoLinha("CONFIGLEGENDA")
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1936", False)
    End Sub

    Private Sub cmdTLinCalcDemanda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTLinCalcDemanda.Click
        On Error GoTo ErrorHandler
        EscolheTipoLinha("CONFIGDEMANDA")
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1937", False)
    End Sub

#End Region

#Region "Volare"

    ''' <summary>
    ''' SelectedIndexChanged also fires when BuscaConfig sets SelectedIndex in code, so loading "N"
    ''' runs the case 2 branch as well. Index -1 matches no case and leaves msVersaoVolare as it
    ''' was.
    ''' </summary>
    Private Sub cmbVersaoVolare_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVersaoVolare.SelectedIndexChanged
        ' Mesmo mapeamento da leitura em BuscaConfig: 0 = "V", 1 = "P", 2 = "N" (sem localização).
        Select Case cmbVersaoVolare.SelectedIndex
            Case 0
                msVersaoVolare = "V"
                cmdProcurarVolare.Enabled = True
            ' Cases 0 and 1 do not touch msLocalVolare. Switching from "N" back to "V" or "P"
            ' therefore keeps the empty path until a folder is picked.
            Case 1
                msVersaoVolare = "P"
                cmdProcurarVolare.Enabled = True
            Case 2
                msVersaoVolare = "N"
                cmdProcurarVolare.Enabled = False
                ' Clearing msLocalVolare as well as the label keeps the two in step with the empty
                ' FILEDIR that "N" uses in BuscaConfig.
                msLocalVolare = ""
                labVolareLocalValor.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Escolhe um arquivo na pasta do Volare e guarda a pasta em msLocalVolare (FILEDIR).
    ''' </summary>
    Private Sub ProcurarVolare()
        On Error GoTo ErrorHandler
        With dlgProcuraVolareOpen
            .Title = labVolareLocal.Text
            ' FileName is cleared so an earlier pick is not preselected. InitialDirectory is set
            ' only when a path is known, so an empty msLocalVolare keeps whatever folder the
            ' dialog already had.
            .FileName = ""
            If msLocalVolare <> "" Then .InitialDirectory = msLocalVolare
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Only the folder of the chosen file is kept. Cancelling the dialog leaves
                ' msLocalVolare and the label unchanged.
                msLocalVolare = RetornaCaminhoArquivo(.FileName)
                ' The label gets the full path first because AlteraConteudoObjeto receives the
                ' label itself and its result then replaces the text. msLocalVolare keeps the full
                ' path, as it does in BuscaConfig.
                labVolareLocalValor.Text = msLocalVolare
                labVolareLocalValor.Text = AlteraConteudoObjeto(labVolareLocalValor, 3120)
            End If
        End With
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1938", False)
    End Sub

#End Region

#Region "Abrangência (desenho, projeto ou todos)"

    ''' <summary>
    ''' CheckedChanged fires on both the option being cleared and the one being checked. The Checked
    ''' test makes the reload run once per switch, for the newly selected scope.
    ''' </summary>
    Private Sub optDesenho_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDesenho.CheckedChanged
        If optDesenho.Checked Then RecarregaAbrangencia()
    End Sub

    Private Sub optProjeto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProjeto.CheckedChanged
        If optProjeto.Checked Then RecarregaAbrangencia()
    End Sub

    Private Sub optTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTodos.CheckedChanged
        If optTodos.Checked Then RecarregaAbrangencia()
    End Sub

    ''' <summary>
    ''' Relê as configurações do arquivo da abrangência escolhida.
    ''' </summary>
    Private Sub RecarregaAbrangencia()
        ' Antes da primeira ativação os dados ainda não foram carregados.
        If Not mbActivate Then Exit Sub
        ' The handler is set after the mbActivate guard, so an early exit there never reaches the
        ' error report.
        On Error GoTo ErrorHandler
        GetValueCFG_Draw()
        ' VerificaConcesUtilizada picks its file from whichever option is checked now. It has to
        ' run here, after Checked has already changed, to read the new scope's file.
        VerificaConcesUtilizada()
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1939", False)
    End Sub

#End Region

#Region "Configuração das tabelas de impressão ([Layout] do IniApp.ini)"

    Private Sub rdoLayout1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoLayout1.CheckedChanged
        ' As with the scope options, only the button that becomes checked refills lstLayout, with
        ' 1 or 4.
        If rdoLayout1.Checked Then FillLstLayout(1)
    End Sub

    Private Sub rdoLayout4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoLayout4.CheckedChanged
        If rdoLayout4.Checked Then FillLstLayout(4)
    End Sub

    ''' <summary>
    ''' Linha de DtConfigTable da propriedade selecionada em lstLayout, ou Nothing.
    ''' </summary>
    Private Function LinhaLayoutSelecionada() As DataRow
        ' With no selection or no value it returns Nothing, and every caller exits on that. Single
        ' quotes are doubled so the Select filter stays a valid string literal. If several rows
        ' match, only the first is used.
        If lstLayout.SelectedIndex < 0 Or lstLayout.SelectedValue Is Nothing Then Return Nothing
        Dim Rows() As DataRow = DtConfigTable.Select("IdFieldTable = '" & lstLayout.SelectedValue.ToString.Replace("'", "''") & "'")
        If Rows.Length = 0 Then Return Nothing
        Return Rows(0)
    End Function

    ''' <summary>
    ''' Cores (ForeColor, BackGroundColor, BordaTabela) são editadas no painel de cores; os demais
    ''' valores (espaçamento, estilo) no painel de valor.
    ''' </summary>
    Private Sub lstLayout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLayout.SelectedIndexChanged
        Dim Row As DataRow = LinhaLayoutSelecionada()
        If Row Is Nothing Then Exit Sub

        Dim sId As String = Row("IdFieldTable").ToString
        lblCampoTabela.Text = Row("DesFieldTable").ToString
        ' String.Contains and StartsWith compare case by case here. For example, "ForeColor" or
        ' "BordaTabela" opens the color panel, while "forecolor" would open the value panel.
        If sId.Contains("Color") Or sId.StartsWith("BordaTabela") Then
            pnlColorTable.Visible = True
            pnlValueTable.Visible = False
            ' The transparent box is checked only when the stored value is exactly "None". Any
            ' other text, such as a color index, leaves it cleared.
            chkColorTransp.Checked = (Row("ValueFieldTable").ToString = "None")
            txtCorTabela.Text = Row("ValueFieldTable").ToString
        Else
            pnlColorTable.Visible = False
            pnlValueTable.Visible = True
            ' Setting this text raises txtValueFieldTable_TextChanged. Because the list selection
            ' has already moved, that handler writes the same value back into the newly selected
            ' row, which leaves it unchanged.
            txtValueFieldTable.Text = Row("ValueFieldTable").ToString
        End If
    End Sub

    Private Sub txtValueFieldTable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValueFieldTable.TextChanged
        Dim Row As DataRow = LinhaLayoutSelecionada()
        If Row Is Nothing Then Exit Sub
        ' Every edit goes straight into the row, so DtConfigTable always holds what the box shows,
        ' with no separate save step before GravaLayoutTabela.
        Row("ValueFieldTable") = txtValueFieldTable.Text
    End Sub

    Private Sub txtValueFieldTable_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValueFieldTable.Leave
        ' If trimming changes the text, TextChanged fires again and the row also gets the trimmed
        ' value.
        txtValueFieldTable.Text = txtValueFieldTable.Text.Trim
    End Sub

    ''' <summary>
    ''' Com "Transparente" marcado grava "None"; senão abre a tela de cores do AutoCAD.
    ''' </summary>
    Private Sub btnSelCorTabela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelCorTabela.Click
        On Error GoTo ErrorHandler
        Dim Row As DataRow = LinhaLayoutSelecionada()
        If Row Is Nothing Then Exit Sub

        If chkColorTransp.Checked Then
            ' With "Transparente" checked the color dialog is never opened, and the row gets
            ' "None".
            txtCorTabela.Text = "None"
        Else
            Dim Cd As New Autodesk.AutoCAD.Windows.ColorDialog
            ' The dialog result is not checked. The code relies only on Color being Nothing to
            ' leave the row as it was.
            Cd.ShowDialog()
            If Cd.Color Is Nothing Then Exit Sub
            ' Only the color index is stored, as a decimal string such as "7". Any other kind of
            ' color chosen is reduced to its index.
            txtCorTabela.Text = Cd.Color.ColorIndex.ToString
        End If
        ' The row is written from txtCorTabela, so both the "None" branch and the index branch end
        ' up in DtConfigTable the same way.
        Row("ValueFieldTable") = txtCorTabela.Text
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1948", False)
    End Sub

    ''' <summary>
    ''' Troca os valores padrão de DtConfigTable pelos já gravados no IniApp.ini [Layout].
    ''' </summary>
    Private Sub LeLayoutTabela()
        Dim sValor As String
        For Each Row As DataRow In DtConfigTable.Rows
            ' IniApp.ini in the install folder holds one key in the [Layout] section for each
            ' IdFieldTable.
            sValor = CStr(GALRAVAN_Library.Galravan_GetCfg("Layout", Row("IdFieldTable").ToString, GALRAVAN_Library.GetAppInstall() & "IniApp.ini"))
            ' An empty or missing key keeps the default already in the row. A stored empty value
            ' therefore cannot override a default.
            If sValor <> "" Then Row("ValueFieldTable") = sValor
        Next
    End Sub

    ''' <summary>
    ''' Grava cada propriedade de DtConfigTable no IniApp.ini [Layout], onde a impressão das
    ''' tabelas as lê.
    ''' </summary>
    Private Sub GravaLayoutTabela()
        For Each Row As DataRow In DtConfigTable.Rows
            ' Every row is written, including those still holding defaults. After a save, each
            ' property has its own key in [Layout].
            GALRAVAN_Library.Galravan_SetCfg("Layout", Row("IdFieldTable").ToString, Row("ValueFieldTable").ToString, GALRAVAN_Library.GetAppInstall() & "IniApp.ini")
        Next
    End Sub

#End Region

End Class
