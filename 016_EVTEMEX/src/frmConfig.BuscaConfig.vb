' Loads drawing, Volare and table settings from .cfg files into the form's controls and writes
' them back, choosing target files by which scope option is checked (optDesenho, optProjeto or
' neither). BuscaConfig reads most keys from the current drawing's .cfg and the two Volare keys
' from apower.cfg. It then calls VerificaCondutorUtilizado and VerificaConcesUtilizada to set the
' two combo boxes. GravaConfig resolves one or more file paths and hands each to Gravar; in
' drawing mode it also writes a few keys directly. MontaOSNAP splits an OSMODE value into single
' bits passed to MarcaOpcoes.
Imports Galravan.Library
Imports APPLICATION_Library
Imports APWR_Library

Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form

    Private Sub BuscaConfig()

        On Error GoTo Errotratar

        ' Every read below that passes sFileName targets this drawing file under ProjetoAtual;
        ' only the Volare reads use msBaseDir instead.
        Dim sFileName As String = GALRAVAN_Library.GetAppInstall & ProjetoAtual & "\" & DesenhoAtual & ".cfg"

        ' msBaseDir is a form field and holds the full path of apower.cfg, not a directory,
        ' despite its name.
        msBaseDir = GALRAVAN_sGetBaseDirectory() & "apower.cfg"

        ' The project and drawing names shown come from Dratevio.cfg, while the values below come
        ' from the ProjetoAtual/DesenhoAtual file.
        labNomeProj.Text = Galravan_GetCfg("APPDATA", "AENGEPROJ", GALRAVAN_Library.GetAppInstall & "Dratevio.cfg")
        labNomeDes.Text = Galravan_GetCfg("APPDATA", "AENGEDWG", GALRAVAN_Library.GetAppInstall & "Dratevio.cfg")

        labFormatoPapel.Text = Galravan_GetCfg(SecaoDrawing, "SELO", sFileName)

        Dim sEscalaAux As String = Galravan_GetCfg(SecaoDrawing, "ESCALA", sFileName)
        sEscalaAux = Trim(sEscalaAux)
        Select Case sEscalaAux

            Case "1", "10", "20", "25", "50", "75", "100", "125", "200", "250", "500", "1000", "2000", "5000"

            Case Else

        End Select

        CalculaComprimento()

        txtTituloDimens.Text = Galravan_GetCfg(SecaoDimens, "TITULO", sFileName)
        txtDisjuntor.Text = Galravan_GetCfg(SecaoDimens, "DISJUNTOR", sFileName)

        txtLayerTitDimens.Text = Galravan_GetCfg(SecaoDimens, "LAYER_TIT", sFileName)
        labCorTitDimens.Text = Galravan_GetCfg(SecaoDimens, "COR_TIT", sFileName)
        labTLinTitDimens.Text = Galravan_GetCfg(SecaoDimens, "TIPOLINHA_TIT", sFileName)

        txtLayerCabDimens.Text = Galravan_GetCfg(SecaoDimens, "LAYER_CAB", sFileName)
        labCorCabDimens.Text = Galravan_GetCfg(SecaoDimens, "COR_CAB", sFileName)
        labTLinCabDimens.Text = Galravan_GetCfg(SecaoDimens, "TIPOLINHA_CAB", sFileName)


        txtLayerTxtDimens.Text = Galravan_GetCfg(SecaoDimens, "LAYER_TEXT", sFileName)
        labCorTxtDimens.Text = Galravan_GetCfg(SecaoDimens, "COR_TEXT", sFileName)
        labTLinTxtDimens.Text = Galravan_GetCfg(SecaoDimens, "TIPOLINHA_TEXT", sFileName)

        txtLayerBorDimens.Text = Galravan_GetCfg(SecaoDimens, "LAYER_BORDA", sFileName)
        labCorBorDimens.Text = Galravan_GetCfg(SecaoDimens, "COR_BORDA", sFileName)
        labTLinBorDimens.Text = Galravan_GetCfg(SecaoDimens, "TIPOLINHA_BORDA", sFileName)

        txtFatorQ.Text = Galravan_GetCfg(SecaoDimens, "FATORTABELA", sFileName)
        ' An empty FATORTABELA falls back to 20; the Integer is converted to the text "20" on
        ' assignment. Any non-empty value, including "0" or non-numeric text, is kept as read.
        If txtFatorQ.Text = "" Then
            txtFatorQ.Text = 20
        End If

        ' VerificaCondutorUtilizado reads DiretorioCorrente's projeto.cfg, not sFileName, so the
        ' default conductor can come from a different file than the values around it.
        VerificaCondutorUtilizado()

        txtTituloMat.Text = Galravan_GetCfg(SecaoMateriais, "TITULO", sFileName)

        txtLayerTitMat.Text = Galravan_GetCfg(SecaoMateriais, "LAYER_TIT", sFileName)
        labCorTitMat.Text = Galravan_GetCfg(SecaoMateriais, "COR_TIT", sFileName)
        labTLinTitMat.Text = Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_TIT", sFileName)

        txtLayerCabMat.Text = Galravan_GetCfg(SecaoMateriais, "LAYER_CAB", sFileName)
        labCorCabMat.Text = Galravan_GetCfg(SecaoMateriais, "COR_CAB", sFileName)
        labTLinCabMat.Text = Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_CAB", sFileName)

        txtLayerTxtMat.Text = Galravan_GetCfg(SecaoMateriais, "LAYER_TEXT", sFileName)
        labCorTxtMat.Text = Galravan_GetCfg(SecaoMateriais, "COR_TEXT", sFileName)
        labTLinTxtMat.Text = Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_TEXT", sFileName)

        txtLayerBorMat.Text = Galravan_GetCfg(SecaoMateriais, "LAYER_BORDA", sFileName)
        labCorBorMat.Text = Galravan_GetCfg(SecaoMateriais, "COR_BORDA", sFileName)
        labTLinBorMat.Text = Galravan_GetCfg(SecaoMateriais, "TIPOLINHA_BORDA", sFileName)

        txtFatorM.Text = Galravan_GetCfg(SecaoMateriais, "FATORTABELA", sFileName)
        If txtFatorM.Text = "" Then
            txtFatorM.Text = 20
        End If

        'Volare
        msVersaoVolare = Galravan_GetCfg(SecaoVolare, "VOLVERSAO", msBaseDir)

        ' UCase makes the match case-insensitive, so "v" and "V" both select index 0. Any other
        ' value, including empty, leaves SelectedIndex and cmdProcurarVolare.Enabled as they were.
        If UCase(msVersaoVolare) = "V" Then
            cmbVersaoVolare.SelectedIndex = 0
            cmdProcurarVolare.Enabled = True

        ElseIf UCase(msVersaoVolare) = "P" Then
            cmbVersaoVolare.SelectedIndex = 1
            cmdProcurarVolare.Enabled = True

        ElseIf UCase(msVersaoVolare) = "N" Then
            cmbVersaoVolare.SelectedIndex = 2
            cmdProcurarVolare.Enabled = False
        End If

        ' The path is read for every index but 2, including an unmatched version where
        ' SelectedIndex keeps its prior value. msLocalVolare keeps the path as read, because the
        ' label's text is then replaced by what AlteraConteudoObjeto returns for it.
        If Not cmbVersaoVolare.SelectedIndex = 2 Then
            labVolareLocalValor.Text = Galravan_GetCfg(SecaoVolare, "FILEDIR", msBaseDir)
            msLocalVolare = labVolareLocalValor.Text
            labVolareLocalValor.Text = AlteraConteudoObjeto(labVolareLocalValor, 3120)
        Else
            labVolareLocalValor.Text = ""
        End If

        txtDiametroEletroduto.Text = Galravan_GetCfg(SecaoEletrodutos, "DIAMETRO_MINIMO", sFileName)

        txtTaxaO.Text = Galravan_GetCfg(SecaoEletrodutos, "TAXA_OCUPACAO", sFileName)
        ' Same fallback pattern as the table factors: an empty TAXA_OCUPACAO becomes "40".
        If txtTaxaO.Text = "" Then
            txtTaxaO.Text = 40
        End If

        txtTituloUnif.Text = Galravan_GetCfg(SecaoUnifilar, "TITULO", sFileName)

        ' ROTACAO is read up to three times and compared as exact text, so "90.0", " 90" or an
        ' empty value all fall through to opt0.
        If Galravan_GetCfg(SecaoUnifilar, "ROTACAO", sFileName) = "90" Then
            opt90.Checked = True
        ElseIf Galravan_GetCfg(SecaoUnifilar, "ROTACAO", sFileName) = "180" Then
            opt180.Checked = True
        ElseIf Galravan_GetCfg(SecaoUnifilar, "ROTACAO", sFileName) = "270" Then
            opt270.Checked = True
        Else
            opt0.Checked = True
        End If

        txtLayerUnif.Text = Galravan_GetCfg(SecaoUnifilar, "LAYER", sFileName)
        labCorUnif.Text = Galravan_GetCfg(SecaoUnifilar, "COR", sFileName)
        labTLinUnif.Text = Galravan_GetCfg(SecaoUnifilar, "TIPOLINHA", sFileName)

        txtLayerLeg.Text = Galravan_GetCfg(SecaoLegenda, "LAYER", sFileName)
        labCorLeg.Text = Galravan_GetCfg(SecaoLegenda, "COR", sFileName)
        labTLinLeg.Text = Galravan_GetCfg(SecaoLegenda, "TIPOLINHA", sFileName)

        txtTituloCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "TITULO", sFileName)

        txtLayerTitCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "LAYER_TIT", sFileName)
        labCorTitCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "COR_TIT", sFileName)
        labTLinTitCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "TIPOLINHA_TIT", sFileName)

        txtLayerTxtCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "LAYER_TEXT", sFileName)
        labCorTxtCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "COR_TEXT", sFileName)
        labTLinTxtCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "TIPOLINHA_TEXT", sFileName)

        txtLayerBorCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "LAYER_BORDA", sFileName)
        labCorBorCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "COR_BORDA", sFileName)
        labTLinBorCalcDemanda.Text = Galravan_GetCfg(SecaoDemanda, "TIPOLINHA_BORDA", sFileName)

        ' VerificaConcesUtilizada picks its own file from the scope options, which matches
        ' sFileName only when optDesenho is checked.
        VerificaConcesUtilizada()

        Exit Sub

' Any error jumps here, so every control after the failing read keeps its previous content and the
' remaining combo setup is skipped.
Errotratar:
        GALRAVAN_ShowError(Err, "1963", False)


    End Sub

    Private Sub MontaOSNAP(ByRef nOpcao As Short, ByRef sOsmode As String)

        On Error GoTo Errotratar


        Dim nOsnap As Short
        Dim nValor


        ' Masking with 2047 keeps only the low 11 bits, so "4095" becomes 2047 and "2049" becomes
        ' 1. Val returns 0 for non-numeric text.
        nOsnap = CShort(Val(sOsmode)) And CShort(2047)
        nValor = 2048
        ' Splits the OSMODE bit mask into its powers of two, largest first, passing each set bit
        ' to MarcaOpcoes. Example: "37" gives 32, then 4, then 1 (37 - 32 = 5, 5 - 4 = 1). Halving
        ' starts at 1024, so every bit kept by the mask is reached in the loop.
        Do While nValor <> nOsnap
            ' nValor is untyped, so the division yields a Double; halving 2048 gives exact powers
            ' of two, which keeps the equality tests against the Short reliable. When the
            ' remainder equals the current power, nothing is subtracted and the loop ends.
            nValor = nValor / 2
            If nValor = nOsnap Then
                MarcaOpcoes(nOpcao, CShort(nValor))
            ElseIf nValor < nOsnap Then
                MarcaOpcoes(nOpcao, CShort(nValor))
                nOsnap = CShort(nOsnap - nValor)
            End If
        Loop
        ' The loop always runs and ends with nValor equal to nOsnap, so this passes the last bit
        ' a second time.
        If nValor = nOsnap Then
            MarcaOpcoes(nOpcao, CShort(nValor))
        End If

        Exit Sub


Errotratar:
        GALRAVAN_ShowError(Err, "2004", False)

    End Sub

    Private Sub MarcaOpcoes(ByRef nOpcao As Object, ByRef nOsnap As Short)
    End Sub

    Private Sub VerificaCondutorUtilizado()

        On Error GoTo Errotratar


        Dim sCondutorPadrao As String
        Dim objDestino As DataRow

        ' sCondutorPadrao comes from projeto.cfg in DiretorioCorrente, independent of ProjetoAtual
        ' and the scope options.
        sCondutorPadrao = Galravan_GetCfg(SecaoDimens, "CONDUTOR_PADRAO", DiretorioCorrente & "projeto.cfg")

        ' The combo is set only when tabAELEBASE has rows and the key is non-empty; otherwise its
        ' current selection is left alone.
        If tabAELEBASE.Rows.Count > 0 Then
            If sCondutorPadrao <> "" Then
                ' Single quotes are doubled to keep the filter a valid string literal. On a match,
                ' the value is replaced by the row's own CODELE, which can differ in case because
                ' DataTable filters compare case-insensitively by default. Without a match, the
                ' raw config value is still assigned to SelectedValue.
                If tabAELEBASE.Select("CODELE = '" & Replace(sCondutorPadrao, "'", "''") & "'").Length > 0 Then
                    objDestino = tabAELEBASE.Select("CODELE = '" & Replace(sCondutorPadrao, "'", "''") & "'")(0)
                    sCondutorPadrao = objDestino.Item("CODELE")
                End If
                cbdCondutorPadrao.SelectedValue = sCondutorPadrao

            End If

        End If


        Exit Sub


Errotratar:
        GALRAVAN_ShowError(Err, "1980", False)

    End Sub

    Private Sub VerificaConcesUtilizada()

        On Error GoTo Errotratar

        Dim sConcessionaria As String
        Dim sCfgFile As String

        ' The same three-way scope choice as GravaConfig: drawing file, project projeto.cfg, or
        ' the default projeto.cfg in the install folder.
        If optDesenho.Checked Then
            sCfgFile = GALRAVAN_Library.GetAppInstall & ProjetoAtual & "\" & DesenhoAtual & ".cfg"             'Caminho do Arquivo Config. de <Desenho>
        Else
            If optProjeto.Checked Then
                sCfgFile = GALRAVAN_Library.GetAppInstall & ProjetoAtual & "\projeto.cfg"                      'Caminho do Arquivo Config. de <Projeto>
            Else
                sCfgFile = GALRAVAN_Library.GetAppInstall & "projeto.cfg"                                      'Caminho do Arquivo Config. <Default>
            End If
        End If

        sConcessionaria = Trim(Galravan_GetCfg(SecaoDimens, "CONCESSIONARIA", sCfgFile))
        ' A blank value sets SelectedValue to -1 rather than leaving the previous selection in
        ' place.
        If sConcessionaria.ToString.Trim <> "" Then
            cbdConcesUtil.SelectedValue = sConcessionaria
        Else
            cbdConcesUtil.SelectedValue = -1
        End If

        Exit Sub


Errotratar:
        GALRAVAN_ShowError(Err, "1964", False)


    End Sub

    Private Sub GravaConfig()

        On Error GoTo Errotratar

        Dim bRetorno As Boolean
        Dim sFileName As String
        Dim sInstallPath As String

        ' A missing trailing backslash is appended so the file name joins correctly, e.g. "C:\App"
        ' becomes "C:\App\". This path is used only to locate DrateVio.cfg.
        sInstallPath = APWR_sGetInstallationDirectory()
        If Microsoft.VisualBasic.Right(sInstallPath, 1) <> "\" Then
            sInstallPath = sInstallPath & "\"
        End If

        ' sPrjNome, taken from DrateVio.cfg, names the project folder in every branch below,
        ' except the drawing file of drawing mode, which uses ProjetoAtual.
        Dim sPrjNome As String = Galravan_GetCfg("AppData", "AENGEPROJ", sInstallPath & "DrateVio.cfg")
        Dim sDwgNome As String
        Dim sDrawDir As String
        Dim sAux As String
        Dim objDwgItem
        Dim objPrjRow As DataRow
        Dim sPrjTipo As String

        If optDesenho.Checked Then
            sDrawDir = GALRAVAN_Library.GetAppInstall & ProjetoAtual & "\"
            sFileName = sDrawDir & DesenhoAtual & ".cfg"
            Gravar(sFileName)
            ' In drawing mode, the breaker, utility, default conductor and conduit values go to
            ' projeto.cfg of the project named in DrateVio.cfg, not to the drawing file just
            ' written by Gravar.
            sFileName = GALRAVAN_Library.GetAppInstall & sPrjNome & "\projeto.cfg"

            bRetorno = Galravan_SetCfg(SecaoDimens, "DISJUNTOR", LTrim(txtDisjuntor.Text), sFileName)

            'Concessionária
            If cbdConcesUtil.SelectedValue IsNot Nothing Then
                If cbdConcesUtil.SelectedValue.ToString <> "" Then
                    bRetorno = Galravan_SetCfg(SecaoDimens, "CONCESSIONARIA", LTrim(cbdConcesUtil.SelectedValue), sFileName)
                End If
            End If

            'Condutor Padrão
            If cbdCondutorPadrao.SelectedValue IsNot Nothing Then
                If cbdCondutorPadrao.SelectedValue.ToString <> "" Then
                    bRetorno = Galravan_SetCfg(SecaoDimens, "CONDUTOR_PADRAO", LTrim(cbdCondutorPadrao.SelectedValue), sFileName)
                End If
            End If


            bRetorno = Galravan_SetCfg(SecaoEletrodutos, "DIAMETRO_MINIMO", LTrim(txtDiametroEletroduto.Text), sFileName)
            bRetorno = Galravan_SetCfg(SecaoEletrodutos, "TAXA_OCUPACAO", txtTaxaO.Text, sFileName)

        Else
            If optProjeto.Checked Then
                sFileName = GALRAVAN_Library.GetAppInstall() & sPrjNome & "\projeto.cfg"
                Gravar(sFileName)

                ' Project mode writes projeto.cfg, then each drawing of that project listed in
                ' tabGalravanDes. Single quotes in the name are doubled so the DataTable.Select
                ' filter stays a valid string literal.
                For Each objDwgItem In tabGalravanDes.Select("PRJNOME = '" & Replace(sPrjNome, "'", "''") & "'")

                    sAux = objDwgItem("PRJDWG").ToString
                    sDwgNome = BuscaNomeDwg(sAux)
                    sFileName = GALRAVAN_Library.GetAppInstall() & sPrjNome & "\" & sDwgNome & ".cfg"
                    Gravar(sFileName)
                Next

            Else
                sFileName = GALRAVAN_Library.GetAppInstall() & "projeto.cfg"                                          'Caminho do Arquivo Config. <Default>
                Gravar(sFileName)

                ' Default mode writes the install-level projeto.cfg, then one .cfg for every
                ' drawing row in tabGalravanDes across all projects, then each project's
                ' projeto.cfg listed in tabGalravanDef.
                For Each objPrjRow In tabGalravanDes.Rows
                    sDwgNome = BuscaNomeDwg(objPrjRow.Item("PRJDWG"))
                    sPrjNome = objPrjRow.Item("PRJNOME")
                    sPrjTipo = objPrjRow.Item("PRJTIPO")
                    sFileName = GALRAVAN_Library.GetAppInstall & sPrjNome & "\" & sDwgNome & ".cfg"                   'Caminho do Arquivo Config. de <Desenho>
                    Gravar(sFileName)
                Next

                For Each objPrjRow In tabGalravanDef.Rows
                    sPrjNome = objPrjRow.Item("PRJNOME")
                    sPrjTipo = objPrjRow.Item("PRJTIPO")
                    sFileName = GALRAVAN_Library.GetAppInstall & sPrjNome & "\projeto.cfg"                  'Caminho do Arquivo Config. de <Projeto>
                    Gravar(sFileName)
                Next

            End If

        End If

        Exit Sub


Errotratar:
        ' Error 13 (type mismatch, e.g. a DBNull row item assigned to a String) resumes at the
        ' next statement. The variable keeps its earlier value and the loop carries on instead of
        ' stopping with a message.
        If Err.Number = 13 Then
            Resume Next
        End If
        GALRAVAN_ShowError(Err, "1965", False)


    End Sub


End Class
