' Handles the configuration form's events. Load fills the combo boxes from OLE DB tables and reads
' settings from the .cfg and .ini files. Activated finishes the layout once, and per-field
' KeyPress and Leave handlers filter keystrokes and check the factor and layer entries. Load sets
' mbActivate to False and Activated sets it to True, so Activated's setup block runs only on the
' first activation after each Load. giMaxLenLayer is set in Activated from gsAcadVersion and is
' shared by the layer TextBoxes' MaxLength and the layer KeyPress check. When a check fails, the
' handler shows a message from APWR_sGetMsgRsc, switches SSTab1 to the field's tab and puts focus
' back on the field.
Imports EVTEMEX.APPLICATION_Library
Imports EVTEMEX.APWR_Library
Imports EVTEMEX.GALRAVAN_Library
Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form
    '====================================================================
    '------------
    '--------------------------------------------------------------------
    Private Sub frmConfig_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Under Resume Next a failing step, such as a config read, is passed over and the
        ' remaining setup still runs, including setting mbActivate at the end.
        On Error Resume Next
        Dim sTipoArea As String
        '-----------------------------------------------------------------
        If Not mbActivate Then
            Call GetValueCFG_Draw()
            Call BuscaConfig()
            '------------------
            optDesenho.Checked = True
            ' Each option button is checked, and the BringToFront calls raise the matching layer
            ' TextBox and its line-type and colour labels to the top of the z-order, so they draw
            ' above any overlapping controls.
            OptTituloQuadro.Checked = True
            txtLayerTitDimens.BringToFront()
            labTLinTitDimens.BringToFront()
            labCorTitDimens.BringToFront()
            OptTituloMateriais.Checked = True
            txtLayerTitMat.BringToFront()
            labTLinTitMat.BringToFront()
            labCorTitMat.BringToFront()
            optTituloCalcDemanda.Checked = True
            txtLayerTitCalcDemanda.BringToFront()
            labTLinTitCalcDemanda.BringToFront()
            labCorTitCalcDemanda.BringToFront()
            '------------------------------------------
            If gsAcadVersion = "14" Then
                ' A version of "14" limits layer names to 31 characters and any other value allows
                ' 255. For example, gsAcadVersion "15" gives 255. The limit feeds the MaxLength
                ' settings below and the layer KeyPress check.
                giMaxLenLayer = 31
            Else
                giMaxLenLayer = 255
            End If

            Dim sDirFile As String
            Dim sDirIniGalravan As String
            Dim sDirApower As String
            sDirFile = APWR_sGetInstallationDirectory()
            sDirIniGalravan = CStr(Galravan_GetCfg("AppData", "AENGECAPP", sDirFile & "DrateVio.cfg"))
            sDirApower = sDirFile & "apower.cfg"
            ' The LANGUAGE value from apower.cfg is what the branch below compares against.
            sTipoArea = CStr(Galravan_GetCfg(SecaoGeneral, "LANGUAGE", sDirApower))

            If Not gbApowerDraft_Class Then
                If sTipoArea = "535041" Then
                    cbdConcesUtil.Enabled = True
                Else
                    cbdConcesUtil.Enabled = True
                End If
            Else
                Me.cbdConcesUtil.Enabled = True
            End If

            ' The same limit goes to each of the thirteen layer TextBoxes, so pasted text is cut
            ' to the same length the KeyPress check enforces.
            txtLayerBorCalcDemanda.MaxLength = giMaxLenLayer
            txtLayerBorDimens.MaxLength = giMaxLenLayer
            txtLayerBorMat.MaxLength = giMaxLenLayer
            txtLayerCabDimens.MaxLength = giMaxLenLayer
            txtLayerCabMat.MaxLength = giMaxLenLayer
            txtLayerLeg.MaxLength = giMaxLenLayer
            txtLayerTitCalcDemanda.MaxLength = giMaxLenLayer
            txtLayerTitDimens.MaxLength = giMaxLenLayer
            txtLayerTitMat.MaxLength = giMaxLenLayer
            txtLayerTxtCalcDemanda.MaxLength = giMaxLenLayer
            txtLayerTxtDimens.MaxLength = giMaxLenLayer
            txtLayerTxtMat.MaxLength = giMaxLenLayer
            txtLayerUnif.MaxLength = giMaxLenLayer
        End If
        ' This sits outside the If, so it is set on every activation, and it is what keeps the
        ' block above from running again.
        mbActivate = True
    End Sub

    Private Sub frmConfig_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Dim sArchivoSys As String
            Dim sArchivoCfg As String
            Dim sSerial As String
            Dim sUS5Serial As String
            Dim sSoftwareApp As String
            Dim sSerialComplete As String
            '----------------------------------
            Me.SSTab1.TabPages(2).Visible = False
            Me.SSTab1.TabPages(3).Visible = False
            Me.SSTab1.TabPages(4).Visible = False
            Me.SSTab1.SelectedIndex = 0
            mbActivate = False
            gbReadyToClose = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            sArchivoSys = APWR_sGetInstallationDirectory()
            ' A trailing backslash is added so that appending names such as "Apower.cfg" yields a
            ' file inside the installation directory. A path that already ends in "\" is left
            ' alone.
            If Microsoft.VisualBasic.Right(sArchivoSys, 1) <> "\" Then
                sArchivoSys = sArchivoSys & "\"
            End If
            sArchivoCfg = APWR_sGetCommonDirectory() & "GalraVan.mdb"
            Dim sPrjTipo As String
            ' The AENGECAPP value read here is the PRJTIPO filter for both the AENGEDES and
            ' AENGEDEF queries below.
            sPrjTipo = CStr(Galravan_GetCfg("AppData", "AENGECAPP", sArchivoSys & "DrateVio.cfg"))
            lblVersionSoft.Text = Galravan_GetCfg("Configuration", "NameApplication", sArchivoSys & "Iniapp.ini").ToString & " " & Galravan_GetCfg("Configuration", "VerAp", sArchivoSys & "Iniapp.ini").ToString
            '------------
            'NOTA: No cambiar de posicion
            sSerial = CStr(Galravan_GetCfg(SecaoGeneral, "US3", sArchivoSys & "Apower.cfg"))
            sUS5Serial = CStr(Galravan_GetCfg(SecaoGeneral, "US5", sArchivoSys & "Apower.cfg"))
            sSoftwareApp = CStr(Galravan_GetCfg("Configuration", "SoftwareApp", sArchivoSys & "IniApp.ini"))
            ' The first four characters of US3 come first, then SoftwareApp, then up to nine
            ' characters starting at position 4. For example, "ABCDEFGHIJKL" with app "X" gives
            ' "ABCDXDEFGHIJKL".
            sSerialComplete = Mid(sSerial, 1, 4) & sSoftwareApp & Mid(sSerial, 4, 9)
            lblSerial.Text = sSerialComplete & " / " & sUS5Serial
            ' AELECEBR rows sorted by CEBDESC fill tabAeleCEBr, which FillCombo then binds to
            ' cbdConcesUtil with CEBDESC and CODCONS as its column arguments.
            Dim adoAeleCebr As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AELECEBR order by CEBDESC", Conn)
            Call adoAeleCebr.Fill(tabAeleCEBr)
            Dim objLibraryComponent As New Galravan.Library.Component.LibraryComponent
            With objLibraryComponent
                Call .FillCombo(cbdConcesUtil, tabAeleCEBr, "CEBDESC", "CODCONS", True, True)
            End With
            ' Releasing the adapter drops only the reference. The rows already copied into
            ' tabAeleCEBr by Fill stay in the table.
            adoAeleCebr = Nothing
            '-------------------------------------------
            Dim adoGalravanDes As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AENGEDES WHERE PRJTIPO = ? ORDER BY PRJNOME", ConnGalravan)
            ' OLE DB binds "?" markers by position, so the parameter name is ignored and the order
            ' of the AddWithValue calls must match the markers. If(...) binds "" when sPrjTipo is
            ' Nothing.
            adoGalravanDes.SelectCommand.Parameters.AddWithValue("?", If(sPrjTipo, ""))
            Call adoGalravanDes.Fill(tabGalravanDes)
            adoGalravanDes = Nothing
            Dim adoGalravanDef As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AENGEDEF WHERE PRJTIPO = ? ORDER BY PRJNOME", ConnGalravan)
            adoGalravanDef.SelectCommand.Parameters.AddWithValue("?", If(sPrjTipo, ""))
            Call adoGalravanDef.Fill(tabGalravanDef)
            adoGalravanDef = Nothing
            '---------------------------------
            Dim adoAeleBase As New System.Data.OleDb.OleDbDataAdapter("SELECT CODELE,ELELEG FROM QryAELEBASE WHERE CODCLAS >= '0600' AND CODCLAS <= '0699'", Conn)
            Call adoAeleBase.Fill(tabAELEBASE)
            With objLibraryComponent
                Call .FillCombo(Me.cbdCondutorPadrao, tabAELEBASE, "ELELEG", "CODELE", True, True)
            End With
            adoAeleBase = Nothing
            Dim sPaletteQuadro As String
            Dim sPaletteProj As String
            MenuTactual = CStr(Galravan_GetCfg(SecaoGeneral, "MENU", sArchivoSys & "DrateVio.cfg"))
            sPaletteProj = CStr(Galravan_GetCfg(SecaoGeneral, "PALETTEPROJ", sArchivoSys & "DrateVio.cfg"))
            sPaletteQuadro = CStr(Galravan_GetCfg(SecaoGeneral, "PALETTEQDC", sArchivoSys & "DrateVio.cfg"))
            ' Missing settings default to menu style 1 and palette 0 before being used as list
            ' indexes.
            If MenuTactual = "" Then MenuTactual = "1"
            If sPaletteProj = "" Then sPaletteProj = "0"
            If sPaletteQuadro = "" Then sPaletteQuadro = "0"
            ' CShort turns the stored text into an index. Text like "abc", or an index beyond the
            ' combo's items, raises an exception. Control then jumps to Catch, and the table type
            ' and the two GetValue calls below are skipped.
            cboEstiloMenu.SelectedIndex = CShort(MenuTactual)
            cboPaletteProj.SelectedIndex = CShort(sPaletteProj)
            cboPaletteQuadro.SelectedIndex = CShort(sPaletteQuadro)
            cboTypeTable.SelectedIndex = 1
            ' This runs after every combo has been filled and its index set, so the values it
            ' reads are already in place.
            GetValueTable_Config()
            Call GetValueCFG_Draw()
        Catch ex As Exception
            ' The exception is only reported, so the form stays open with whatever loaded before
            ' the failure.
            MsgBox("Ocorrência de restrição ao carregar as informações relacionadas ao formulário de configurações - " & ex.Message, MsgBoxStyle.Information, "Restrição ao carregar")
        End Try
    End Sub

    Private Sub frmConfig_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo Trata_Err

        Exit Sub
Trata_Err:
        Call GALRAVAN_ShowError(Err, "2008", False)

    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Sub txtDiametroEletroduto_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDiametroEletroduto.KeyPress

        Call Trata_Keypress(eventArgs, True, True, False, True, False, False)

    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Sub txtDisjuntor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDisjuntor.KeyPress
        ' The key code is handled as a number. Zero means "reject this key" in the pattern shared
        ' by every KeyPress handler here.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error GoTo bDisjun
        Call GALRAVAN_VerifyIntegerType(txtDisjuntor.Text, 30, KeyAscii)
        GoTo eDisjun
' If the check raises an error, the key is zeroed, so it is rejected and the error is shown with
' code 1979.
bDisjun:
        KeyAscii = 0
        Call GALRAVAN_ShowError(Err, "1979", False)
        '------------------------------------------------
eDisjun:
        ' Writing the code back and setting Handled for 0 stops the TextBox from inserting the
        ' character.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke filter as txtDisjuntor, with a limit argument of 3 and error code 1981.
    ''' </summary>
    Private Sub txtFatorM_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFatorM.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error GoTo bFactorm
        Call GALRAVAN_VerifyIntegerType(txtFatorM.Text, 3, KeyAscii)
        GoTo eFactorm
bFactorm:
        KeyAscii = 0
        Call GALRAVAN_ShowError(Err, "1981", False)
eFactorm:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtFatorM_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFatorM.Leave
        Dim iRespMsg As Integer
        On Error GoTo bFactorm
        ' On leaving the field, empty text becomes 20, values below 20 reset to 20 and values
        ' above 100 reset to 100, each with a warning. For example, "5" becomes 20, "150" becomes
        ' 100 and "55" is kept.
        If txtFatorM.Text = "" Then
            txtFatorM.Text = CStr(20)
        End If
        ' CDbl raises an error on non-numeric text, which jumps to bFactorm and shows error 1982
        ' without changing the text.
        If CDbl(txtFatorM.Text) < 20 Then
            iRespMsg = "2094"
            Call MsgBox(APWR_sGetMsgRsc(iRespMsg), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2095"))
            txtFatorM.Text = CStr(20)
            ' Focus goes back to the field so the corrected value is seen before moving on. Exit
            ' Sub prevents the upper-bound check from running on the reset value.
            txtFatorM.Focus()
            Exit Sub
        End If
        If CDbl(txtFatorM.Text) > 100 Then
            iRespMsg = "2096"
            Call MsgBox(APWR_sGetMsgRsc(iRespMsg), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2095"))
            txtFatorM.Text = CStr(100)
            txtFatorM.Focus()
            Exit Sub
        End If
        Exit Sub
bFactorm:
        Call GALRAVAN_ShowError(Err, "1982", False)
    End Sub

    Private Sub txtFatorQ_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFatorQ.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error GoTo bFactorq
        Call GALRAVAN_VerifyIntegerType(txtFatorQ.Text, 3, KeyAscii)
        GoTo eFactorq
bFactorq:
        KeyAscii = 0
        Call GALRAVAN_ShowError(Err, "1983", False)
eFactorq:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This applies the same 20 to 100 clamp as txtFatorM_Leave, using the same messages, but
    ''' reports errors with code 1984.
    ''' </summary>
    Private Sub txtFatorQ_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFatorQ.Leave
        Dim iRespMsg As Integer
        On Error GoTo bFactorq
        If txtFatorQ.Text = "" Then
            txtFatorQ.Text = CStr(20)
        End If
        If CDbl(txtFatorQ.Text) < 20 Then
            iRespMsg = "2094"
            Call MsgBox(APWR_sGetMsgRsc(iRespMsg), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2095"))
            txtFatorQ.Text = CStr(20)
            txtFatorQ.Focus()
            Exit Sub
        End If
        If CDbl(txtFatorQ.Text) > 100 Then
            iRespMsg = "2096"
            Call MsgBox(APWR_sGetMsgRsc(iRespMsg), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2095"))
            txtFatorQ.Text = CStr(100)
            txtFatorQ.Focus()
            Exit Sub
        End If
        Exit Sub
bFactorq:
        Call GALRAVAN_ShowError(Err, "1984", False)
    End Sub

    ''' <summary>
    ''' The layer-name filter checks the length against giMaxLenLayer, so the limit that applies
    ''' depends on the version read in Activated.
    ''' </summary>
    Private Sub txtLayerBorCalcDemanda_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerBorCalcDemanda.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error GoTo Trata_Erro
        Call GALRAVAN_VerifyStringType(Me.txtLayerBorCalcDemanda.Text, giMaxLenLayer, KeyAscii)
        ' For version "14", space (code 32) is also rejected, so layer names typed there contain
        ' no spaces.
        If (gsAcadVersion = "14") Then
            If KeyAscii = 32 Then
                KeyAscii = 0
            End If
        End If

        GoTo Trata_Exit
Trata_Erro:
        ' Any error in the checks rejects the key and reports code 2030.
        KeyAscii = 0
        Call GALRAVAN_ShowError(Err, "2030", False)
Trata_Exit:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtLayerBorCalcDemanda_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerBorCalcDemanda.Leave
        Dim iRespMsg As Integer
        Dim sMsg As String
        On Error GoTo bBorcaldem
        ' The code treats ActiveControl as the control gaining focus. Validation is skipped when
        ' that is Cancel or this group's line-type or colour button, so the user can cancel or
        ' pick a style without being held in the field.
        If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinCalcDemanda" Or _
            Me.ActiveControl.Name = "cmdCorCalcDemanda" Then
            Exit Sub
        End If
        ' The three checks run in turn, and the first one that fails ends the handler, so a bad
        ' entry raises one message.
        If Not VerificaCaracteres(Me.txtLayerBorCalcDemanda.Text) Then
            sMsg = APWR_sGetMsgRsc("2128") & vbCr & vbCr & APWR_sGetMsgRsc("2129") & vbCr & vbCr & _
            APWR_sGetMsgRsc("2130") & vbCr & APWR_sGetMsgRsc("2131") & vbCr & _
            APWR_sGetMsgRsc("2132")
            iRespMsg = "2133"
            Call MsgBox(sMsg, MsgBoxStyle.Exclamation, APWR_sGetMsgRsc(iRespMsg))
            ' Tab 6 is selected before focusing, so the field is on the visible page when the user
            ' is sent back to it.
            SSTab1.SelectedIndex = 6
            Me.txtLayerBorCalcDemanda.Focus()
            ' Selecting the whole text lets the next keystroke replace the rejected name.
            Me.txtLayerBorCalcDemanda.SelectionStart = 0
            Me.txtLayerBorCalcDemanda.SelectionLength = Len(Me.txtLayerBorCalcDemanda.Text)
            Exit Sub
        End If
        If Trim(Me.txtLayerBorCalcDemanda.Text) = "" Then
            iRespMsg = "2134"
            Call MsgBox(APWR_sGetMsgRsc(iRespMsg), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
            SSTab1.SelectedIndex = 6
            Me.txtLayerBorCalcDemanda.Focus()
            Me.txtLayerBorCalcDemanda.SelectionStart = 0
            Me.txtLayerBorCalcDemanda.SelectionLength = Len(Me.txtLayerBorCalcDemanda.Text)
            Exit Sub

        End If
        ' The layer check is given the group's colour and line-type labels together with the
        ' TextBox. It runs only after the name has passed the character check and is non-empty.
        If Not VerificaLayer(Me.txtLayerBorCalcDemanda, Me.labCorBorCalcDemanda, Me.labTLinBorCalcDemanda) Then
            iRespMsg = "2135"
            sMsg = APWR_sGetMsgRsc(iRespMsg) & vbCr & APWR_sGetMsgRsc("2136")
            iRespMsg = "2133"
            Call MsgBox(sMsg, MsgBoxStyle.Exclamation, APWR_sGetMsgRsc(iRespMsg))
            SSTab1.SelectedIndex = 6
            Me.txtLayerBorCalcDemanda.Focus()
            Me.txtLayerBorCalcDemanda.SelectionStart = 0
            Me.txtLayerBorCalcDemanda.SelectionLength = Len(Me.txtLayerBorCalcDemanda.Text)
        End If
        Exit Sub
bBorcaldem:
        Call GALRAVAN_ShowError(Err, "2009", False)
    End Sub

    ''' <summary>
    ''' Same three-step validation as txtLayerBorCalcDemanda_Leave, but for the dimensions group: it
    ''' skips on cmdTLinDimens or cmdCorDimens, returns to tab 2 and reports errors as 2010.
    ''' </summary>
    Private Sub txtLayerBorDimens_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerBorDimens.Leave
        Dim iRespMsg As Integer
        Dim sMsg As String
        On Error GoTo bBorDimen
        If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinDimens" Or _
            Me.ActiveControl.Name = "cmdCorDimens" Then
            Exit Sub
        End If
        If Not VerificaCaracteres(Me.txtLayerBorDimens.Text) Then
            sMsg = APWR_sGetMsgRsc("2128") & vbCr & vbCr & APWR_sGetMsgRsc("2129") & vbCr & vbCr & _
            APWR_sGetMsgRsc("2130") & vbCr & APWR_sGetMsgRsc("2131") & vbCr & _
            APWR_sGetMsgRsc("2132")
            iRespMsg = "2133"
            Call MsgBox(sMsg, MsgBoxStyle.Exclamation, APWR_sGetMsgRsc(iRespMsg))
            ' Tab 2 is the page this field sits on, so selecting it makes the refocused field
            ' visible.
            SSTab1.SelectedIndex = 2
            Me.txtLayerBorDimens.Focus()
            Me.txtLayerBorDimens.SelectionStart = 0
            Me.txtLayerBorDimens.SelectionLength = Len(Me.txtLayerBorDimens.Text)
            Exit Sub
        End If
        If Trim(Me.txtLayerBorDimens.Text) = "" Then
            iRespMsg = "2134"
            Call MsgBox(APWR_sGetMsgRsc(iRespMsg), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
            SSTab1.SelectedIndex = 2
            Me.txtLayerBorDimens.Focus()
            Me.txtLayerBorDimens.SelectionStart = 0
            Me.txtLayerBorDimens.SelectionLength = Len(Me.txtLayerBorDimens.Text)
            Exit Sub
        End If
        ' When the layer check fails, the field stays focused with its text selected, like the two
        ' earlier failures. This is the last check, so the Exit Sub after it ends the handler
        ' either way.
        If Not VerificaLayer(Me.txtLayerBorDimens, Me.labCorBorDimens, Me.labTLinBorDimens) Then
            iRespMsg = "2135"
            sMsg = APWR_sGetMsgRsc(iRespMsg) & vbCr & APWR_sGetMsgRsc("2136")
            iRespMsg = "2133"
            Call MsgBox(sMsg, MsgBoxStyle.Exclamation, APWR_sGetMsgRsc(iRespMsg))
            SSTab1.SelectedIndex = 2
            Me.txtLayerBorDimens.Focus()
            Me.txtLayerBorDimens.SelectionStart = 0
            Me.txtLayerBorDimens.SelectionLength = Len(Me.txtLayerBorDimens.Text)
        End If
        Exit Sub
bBorDimen:
        Call GALRAVAN_ShowError(Err, "2010", False)
    End Sub
End Class
