' Saves the settings shown on a configuration form and derives a drawing name from a file path.
' Gravar copies the values of text boxes, labels, combo boxes and rotation options into named
' sections of a configuration store, one Galravan_SetCfg call per key. BuscaNomeDwg takes a full
' path, keeps the part after the last backslash and drops its last four characters. Each routine
' catches its own errors with On Error and reports them through GALRAVAN_ShowError under its own
' code.
Partial Friend Class frmConfig
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most values are passed through LTrim, which removes leading spaces but not trailing ones.
    ''' Each result is written to Ret and overwritten by the next call without being checked, so a
    ''' write that returns False does not stop the writes after it.
    ''' </summary>
    Private Sub Gravar(ByRef Cfg As String)

        ' A type-mismatch error skips only the failing statement; any other error stops the save
        ' at that point.
        On Error GoTo Erro_Renamed

        Dim Ret As Boolean


        Ret = Galravan_SetCfg(SecaoDimens, "TITULO", LTrim(txtTituloDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "DISJUNTOR", LTrim(txtDisjuntor.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "LAYER_TIT", LTrim(txtLayerTitDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "LAYER_CAB", LTrim(txtLayerCabDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "LAYER_TEXT", LTrim(txtLayerTxtDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "LAYER_BORDA", LTrim(txtLayerBorDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "COR_TIT", LTrim(labCorTitDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "COR_CAB", LTrim(labCorCabDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "COR_TEXT", LTrim(labCorTxtDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "COR_BORDA", LTrim(labCorBorDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "TIPOLINHA_TIT", LTrim(labTLinTitDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "TIPOLINHA_CAB", LTrim(labTLinCabDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "TIPOLINHA_TEXT", LTrim(labTLinTxtDimens.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDimens, "TIPOLINHA_BORDA", LTrim(labTLinBorDimens.Text), Cfg)
        ' FATORTABELA gets the raw text without LTrim, so its leading spaces are kept, unlike the
        ' keys above it.
        Ret = Galravan_SetCfg(SecaoDimens, "FATORTABELA", txtFatorQ.Text, Cfg)
        ' A combo box value is written only when a non-empty item is selected; otherwise the
        ' stored CONCESSIONARIA value is left unchanged. CONDUTOR_PADRAO below follows the same
        ' rule.
        If Me.cbdConcesUtil.SelectedValue IsNot Nothing Then
            If Me.cbdConcesUtil.SelectedValue.ToString <> "" Then
                Ret = Galravan_SetCfg(SecaoDimens, "CONCESSIONARIA", LTrim(CStr(Me.cbdConcesUtil.SelectedValue)), Cfg)
            End If
        End If
        If Me.cbdCondutorPadrao.SelectedValue IsNot Nothing Then
            If Me.cbdCondutorPadrao.SelectedValue.ToString <> "" Then
                Ret = Galravan_SetCfg(SecaoDimens, "CONDUTOR_PADRAO", LTrim(CStr(Me.cbdCondutorPadrao.SelectedValue)), Cfg)
            End If
        End If

        Ret = Galravan_SetCfg(SecaoMateriais, "TITULO", LTrim(txtTituloMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "LAYER_TIT", LTrim(txtLayerTitMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "LAYER_CAB", LTrim(txtLayerCabMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "LAYER_TEXT", LTrim(txtLayerTxtMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "LAYER_BORDA", LTrim(txtLayerBorMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "COR_TIT", LTrim(labCorTitMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "COR_CAB", LTrim(labCorCabMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "COR_TEXT", LTrim(labCorTxtMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "COR_BORDA", LTrim(labCorBorMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_TIT", LTrim(labTLinTitMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_CAB", LTrim(labTLinCabMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_TEXT", LTrim(labTLinTxtMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_BORDA", LTrim(labTLinBorMat.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoMateriais, "FATORTABELA", txtFatorM.Text, Cfg)

        ' These two keys take their values from msVersaoVolare and msLocalVolare rather than from
        ' controls, and are sent to msBaseDir instead of Cfg.
        Ret = Galravan_SetCfg(SecaoVolare, "VOLVERSAO", msVersaoVolare, msBaseDir)
        Ret = Galravan_SetCfg(SecaoVolare, "FILEDIR", msLocalVolare, msBaseDir)

        Ret = Galravan_SetCfg(SecaoEletrodutos, "DIAMETRO_MINIMO", LTrim(txtDiametroEletroduto.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoEletrodutos, "TAXA_OCUPACAO", txtTaxaO.Text, Cfg)

        Ret = Galravan_SetCfg(SecaoUnifilar, "TITULO", LTrim(txtTituloUnif.Text), Cfg)
        ' The options are tested in the order 90, 180, 270, and the first checked one wins; when
        ' none is checked, "0" is stored.
        If Me.opt90.Checked Then
            Ret = Galravan_SetCfg(SecaoUnifilar, "ROTACAO", "90", Cfg)
        ElseIf Me.opt180.Checked Then
            Ret = Galravan_SetCfg(SecaoUnifilar, "ROTACAO", "180", Cfg)
        ElseIf Me.opt270.Checked Then
            Ret = Galravan_SetCfg(SecaoUnifilar, "ROTACAO", "270", Cfg)
        Else
            Ret = Galravan_SetCfg(SecaoUnifilar, "ROTACAO", "0", Cfg)
        End If

        Ret = Galravan_SetCfg(SecaoUnifilar, "LAYER", LTrim(txtLayerUnif.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoUnifilar, "COR", LTrim(labCorUnif.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoUnifilar, "TIPOLINHA", LTrim(labTLinUnif.Text), Cfg)

        Ret = Galravan_SetCfg(SecaoLegenda, "LAYER", LTrim(txtLayerLeg.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoLegenda, "COR", LTrim(labCorLeg.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoLegenda, "TIPOLINHA", LTrim(labTLinLeg.Text), Cfg)

        Ret = Galravan_SetCfg(SecaoDemanda, "TITULO", LTrim(txtTituloCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "LAYER_TIT", LTrim(txtLayerTitCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "LAYER_TEXT", LTrim(txtLayerTxtCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "LAYER_BORDA", LTrim(txtLayerBorCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "COR_TIT", LTrim(labCorTitCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "COR_TEXT", LTrim(labCorTxtCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "COR_BORDA", LTrim(labCorBorCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "TIPOLINHA_TIT", LTrim(labTLinTitCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "TIPOLINHA_TEXT", LTrim(labTLinTxtCalcDemanda.Text), Cfg)
        Ret = Galravan_SetCfg(SecaoDemanda, "TIPOLINHA_BORDA", LTrim(labTLinBorCalcDemanda.Text), Cfg)

        SomaSelecoes()

        Exit Sub

Erro_Renamed:

        ' Error 13 is a type mismatch; Resume Next continues at the statement after the failing
        ' one, so the remaining settings are still written.
        If Err.Number = 13 Then
            Resume Next
        End If

        ' Any other error is reported with code "1966" and the routine ends, so keys after the
        ' failing statement are not written.
        GALRAVAN_ShowError(Err, "1966", False)

    End Sub

    Private Sub SomaSelecoes()

    End Sub

    ''' <summary>
    ''' Returns the last path segment minus its final four characters; for a three-letter extension,
    ''' this removes the extension and its dot.
    ''' </summary>
    Public Function BuscaNomeDwg(ByRef NomeComp As String) As String

        Dim I As Short
        Dim J As Short
        Dim NomeDwgComp As String = NomeComp

        On Error GoTo Erro_Renamed

        ' An empty path gives J = 0, so the Mid call below gets start 0 and raises an error that
        ' goes to the handler. A path longer than a Short can hold overflows here and also goes to
        ' the handler.
        J = Len(NomeDwgComp)

        I = J
        Dim NomeDwg As String = Mid(NomeDwgComp, I, 1)

        ' The loop scans backward from the last character and stops at the last backslash, or at I
        ' = 0 when there is none. For "C:\a\b.dwg" (length 10), it stops at I = 5.
        Do Until NomeDwg = "\" OrElse I = 0
            I = I - 1
            If I > 0 Then NomeDwg = Mid(NomeDwgComp, I, 1)
        Loop

        NomeDwg = Microsoft.VisualBasic.Right(NomeDwgComp, J - I)

        J = Len(NomeDwg)

        ' This drops the last four characters, so "b.dwg" becomes "b". A segment shorter than four
        ' characters gives a negative length, which raises an error and goes to the handler.
        BuscaNomeDwg = Microsoft.VisualBasic.Left(NomeDwg, J - 4)

        Exit Function

Erro_Renamed:

        ' The error is reported with code "1967", and the function returns Nothing because no
        ' result was assigned before the error.
        GALRAVAN_ShowError(Err, "1967", False)

    End Function

    Public Sub CalculaComprimento()

        On Error Resume Next

    End Sub

    Private Sub txtYS_LostFocus()

        On Error Resume Next

        CalculaComprimento()

    End Sub

    Private Sub AVI(ByRef iOp As Short)
    End Sub

End Class
