' Filters keystrokes and validates on leave for the layer-name text boxes of a tabbed
' configuration form. Each KeyPress handler passes the box's current text, the shared limit
' giMaxLenLayer and the typed key code to GALRAVAN_VerifyStringType, then drops a space when
' gsAcadVersion is "14". It writes the resulting code back to the event, where 0 cancels the key.
' Each Leave handler runs three checks in order: VerificaCaracteres, a blank test, then
' VerificaLayer with the box's own pair of labels. It skips them when the active control is Cancel
' or the box's own color or line-type button. A failed check shows a warning built from resource
' strings, switches SSTab1 to the box's tab and returns focus with the text selected.
Option Strict Off
Option Explicit On

Partial Friend Class frmConfig
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The Dimens Leave handlers compare the active control's Name with the literal strings
	''' "cmdTLinDimens" and "cmdCorDimens", so renaming these buttons in the designer would stop
	''' that skip from matching them.
	''' </summary>
	Public WithEvents cmdCorDimens As System.Windows.Forms.Button
	Public WithEvents cmdTLinDimens As System.Windows.Forms.Button
	''' <summary>
	''' Layer-name boxes for the dimension group. The title and text boxes are validated on tab 2
	''' when focus leaves them. In this file the border box has only a KeyPress filter, reported
	''' under code 1973.
	''' </summary>
	Public WithEvents txtLayerTitDimens As System.Windows.Forms.TextBox
	Public WithEvents txtLayerBorDimens As System.Windows.Forms.TextBox
	Public WithEvents txtLayerTxtDimens As System.Windows.Forms.TextBox
	''' <summary>
	''' These labels go to VerificaLayer in pairs with their box: labCorTitDimens and
	''' labTLinTitDimens with txtLayerTitDimens, and labCorTxtDimens and labTLinTxtDimens with
	''' txtLayerTxtDimens.
	''' </summary>
	Public WithEvents labCorTitDimens As System.Windows.Forms.Label
	Public WithEvents labCorTxtDimens As System.Windows.Forms.Label
	Public WithEvents labTLinTitDimens As System.Windows.Forms.Label
	Public WithEvents labTLinTxtDimens As System.Windows.Forms.Label
#End Region 
	
	
	''' <summary>
	''' Validates the title-dimension layer name when focus leaves the box. A failed check keeps the
	''' user on tab 2 with the name selected until it passes, unless they move to Cancel or one of
	''' the Dimens buttons.
	''' </summary>
	Private Sub txtLayerTitDimens_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerTitDimens.Leave
		Dim bExito As Boolean
		Dim sStrAux As String
		Dim sMsgRsp As String
		
		' A runtime error anywhere below, in the name test, the checks or the dialogs, jumps to
		' Err_Handler, which reports it and ends the handler without refocusing the box.
		On Error GoTo Err_Handler
		
		'** Verifica se o objeto é um botão desta forma
		If (Me.ActiveControl.Name = "cmdCancelar") Or (Me.ActiveControl.Name = "cmdTLinDimens") Or (Me.ActiveControl.Name = "cmdCorDimens") Then Exit Sub
		
		' The test above uses the form's ActiveControl, so validation is bypassed only for Cancel
		' and this group's two buttons. Moving to any other control runs all three checks on this
		' text.
		sStrAux = Me.txtLayerTitDimens.Text
		
		'-- Verifica apenas os caracteres válidos para nome de layers do ACAD
		If VerificaCaracteres(sStrAux) = False Then
			' The invalid-character warning joins five resource texts with carriage returns,
			' doubling the return after the first two so blank lines separate them. Resource
			' "2133" supplies the dialog title for every warning in these handlers.
			sMsgRsp = APWR_sGetMsgRsc("2128") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2129") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2130") & Chr(13) & APWR_sGetMsgRsc("2131") & Chr(13) & APWR_sGetMsgRsc("2132")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			' Tab 2 is brought to the front before Focus is called, since a control on a hidden
			' tab page cannot receive focus.
			Me.SSTab1.SelectedIndex = 2
			Me.txtLayerTitDimens.Focus()
			' Selecting from position 0 for the full Len of the text lets the next keystroke
			' replace the rejected name. For example, "A B" gives a selection of 3 characters.
			Me.txtLayerTitDimens.SelectionStart = 0
			Me.txtLayerTitDimens.SelectionLength = Len(Me.txtLayerTitDimens.Text)
			' Leaving here gives one warning per Leave. Without it, the blank test and
			' VerificaLayer could raise more dialogs for the same text.
			Exit Sub
		End If
		'-- Verifica se o valor é NULO
		If Trim(Me.txtLayerTitDimens.Text) = "" Then
			' Because of Trim, a box holding only spaces such as "   " counts as blank and gets
			' message "2134".
			sMsgRsp = APWR_sGetMsgRsc("2134")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 2
			Me.txtLayerTitDimens.Focus()
			Me.txtLayerTitDimens.SelectionStart = 0
			Me.txtLayerTitDimens.SelectionLength = Len(Me.txtLayerTitDimens.Text)
			Exit Sub
		End If
		'-- Verifica se o layer já foi criado, para x tabelas de cores
		If VerificaLayer(Me.txtLayerTitDimens, Me.labCorTitDimens, Me.labTLinTitDimens) = False Then
			' Reached only when the two tests above passed, since each warning ends the handler.
			' VerificaLayer must get this box's own labCor and labTLin labels.
			sMsgRsp = APWR_sGetMsgRsc("2135") & Chr(13) & APWR_sGetMsgRsc("2136")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 2
			Me.txtLayerTitDimens.Focus()
			Me.txtLayerTitDimens.SelectionStart = 0
			Me.txtLayerTitDimens.SelectionLength = Len(Me.txtLayerTitDimens.Text)
		End If
		
		' Reached both when all checks pass and after the VerificaLayer warning, which has no Exit
		' Sub of its own. Either way, it keeps execution out of Err_Handler.
		Exit Sub
Err_Handler: 
		' Each handler passes its own code to GALRAVAN_ShowError. The codes shown are all distinct,
		' so a report names one handler.
		bExito = GALRAVAN_ShowError(Err, "2019", False)
	End Sub
	
	
	
	''' <summary>
	''' Applies the same three checks to the title-material box on tab 3. The skip list here uses
	''' the material buttons cmdTLinMat and cmdCorMat instead of the Dimens ones, and errors report
	''' code 2020.
	''' </summary>
	Private Sub txtLayerTitMat_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerTitMat.Leave
		Dim bExito As Boolean
		Dim sStrAux As String
		Dim sMsgRsp As String
		
		On Error GoTo Err_Handler
		
		'** Verifica se o objeto é um botão desta forma
		If (Me.ActiveControl.Name = "cmdCancelar") Or (Me.ActiveControl.Name = "cmdTLinMat") Or (Me.ActiveControl.Name = "cmdCorMat") Then Exit Sub
		
		sStrAux = Me.txtLayerTitMat.Text
		
		'-- Verifica apenas os caracteres válidos para nome de layers do ACAD
		If VerificaCaracteres(sStrAux) = False Then
			sMsgRsp = APWR_sGetMsgRsc("2128") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2129") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2130") & Chr(13) & APWR_sGetMsgRsc("2131") & Chr(13) & APWR_sGetMsgRsc("2132")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			' Material boxes live on tab 3, so every warning in this handler selects index 3
			' before refocusing.
			Me.SSTab1.SelectedIndex = 3
			Me.txtLayerTitMat.Focus()
			Me.txtLayerTitMat.SelectionStart = 0
			Me.txtLayerTitMat.SelectionLength = Len(Me.txtLayerTitMat.Text)
			Exit Sub
		End If
		'-- Verifica se o valor é NULO
		If Trim(Me.txtLayerTitMat.Text) = "" Then
			sMsgRsp = APWR_sGetMsgRsc("2134")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 3
			Me.txtLayerTitMat.Focus()
			Me.txtLayerTitMat.SelectionStart = 0
			Me.txtLayerTitMat.SelectionLength = Len(Me.txtLayerTitMat.Text)
			Exit Sub
		End If
		'-- Verifica se o layer já foi criado, para x tabelas de cores
		If VerificaLayer(Me.txtLayerTitMat, Me.labCorTitMat, Me.labTLinTitMat) = False Then
			' Reached when VerificaLayer returns False for this box with labCorTitMat and
			' labTLinTitMat. The two-part message is shown, but the method then falls through to
			' Exit Sub.
			sMsgRsp = APWR_sGetMsgRsc("2135") & Chr(13) & APWR_sGetMsgRsc("2136")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 3
			Me.txtLayerTitMat.Focus()
			Me.txtLayerTitMat.SelectionStart = 0
			Me.txtLayerTitMat.SelectionLength = Len(Me.txtLayerTitMat.Text)
		End If
		
		Exit Sub
Err_Handler: 
		bExito = GALRAVAN_ShowError(Err, "2020", False)
	End Sub
	
	
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerTxtCalcDemanda_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 25/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerTxtCalcDemanda_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerTxtCalcDemanda.KeyPress
		' KeyAscii holds the typed character's code as a Short; for example, "A" gives 65 and the
		' space bar 32. The handler edits this copy and copies it back to eventArgs at
		' Exit_Handler.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerTxtCalcDemanda.Text
		' KeyPress fires before the character is inserted, so sStrAux holds the text without the
		' new key. KeyAscii is read again after this call, and the event receives whatever it
		' holds then.
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		' When gsAcadVersion is "14", spaces are refused on top of the other checks. Pressing the
		' space bar gives 32, which becomes 0 and is cancelled at Exit_Handler.
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		' Jumps over Err_Handler so the normal path neither zeroes the key nor reports an error.
		GoTo Exit_Handler
		
Err_Handler: 
		' After a runtime error the key is dropped by zeroing it. Execution then falls into
		' Exit_Handler, which applies that cancellation.
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "2032", False)
		
Exit_Handler: 
		' Writing Chr(KeyAscii) back lets any replaced code take effect. With 0, the character
		' becomes Chr(0) and Handled stops the box from inserting anything.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	
	
	''' <summary>
	''' Validates the demand-calculation text layer name on leave, on tab 6. It skips the checks for
	''' Cancel, cmdTLinCalcDemanda and cmdCorCalcDemanda, and reports errors as 2021.
	''' </summary>
	Private Sub txtLayerTxtCalcDemanda_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerTxtCalcDemanda.Leave
		Dim bExito As Boolean
		Dim sStrAux As String
		Dim sMsgRsp As String
		
		On Error GoTo Err_Handler
		
		'** Verifica se o objeto é um botão desta forma
		If (Me.ActiveControl.Name = "cmdCancelar") Or (Me.ActiveControl.Name = "cmdTLinCalcDemanda") Or (Me.ActiveControl.Name = "cmdCorCalcDemanda") Then Exit Sub
		
		sStrAux = Me.txtLayerTxtCalcDemanda.Text
		
		'-- Verifica apenas os caracteres válidos para nome de layers do ACAD
		If VerificaCaracteres(sStrAux) = False Then
			sMsgRsp = APWR_sGetMsgRsc("2128") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2129") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2130") & Chr(13) & APWR_sGetMsgRsc("2131") & Chr(13) & APWR_sGetMsgRsc("2132")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			' This box sits on tab 6, the index each of its three warnings selects.
			Me.SSTab1.SelectedIndex = 6
			Me.txtLayerTxtCalcDemanda.Focus()
			Me.txtLayerTxtCalcDemanda.SelectionStart = 0
			Me.txtLayerTxtCalcDemanda.SelectionLength = Len(Me.txtLayerTxtCalcDemanda.Text)
			Exit Sub
		End If
		'-- Verifica se o valor é NULO
		If Trim(Me.txtLayerTxtCalcDemanda.Text) = "" Then
			sMsgRsp = APWR_sGetMsgRsc("2134")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 6
			Me.txtLayerTxtCalcDemanda.Focus()
			Me.txtLayerTxtCalcDemanda.SelectionStart = 0
			Me.txtLayerTxtCalcDemanda.SelectionLength = Len(Me.txtLayerTxtCalcDemanda.Text)
			Exit Sub
		End If
		'-- Verifica se o layer já foi criado, para x tabelas de cores
		If VerificaLayer(Me.txtLayerTxtCalcDemanda, Me.labCorTxtCalcDemanda, Me.labTLinTxtCalcDemanda) = False Then
			sMsgRsp = APWR_sGetMsgRsc("2135") & Chr(13) & APWR_sGetMsgRsc("2136")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 6
			Me.txtLayerTxtCalcDemanda.Focus()
			Me.txtLayerTxtCalcDemanda.SelectionStart = 0
			Me.txtLayerTxtCalcDemanda.SelectionLength = Len(Me.txtLayerTxtCalcDemanda.Text)
		End If
		
		Exit Sub
Err_Handler: 
		bExito = GALRAVAN_ShowError(Err, "2021", False)
	End Sub
	
	
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerTxtDimens_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 26/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerTxtDimens_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerTxtDimens.KeyPress
		' Same keystroke filter as txtLayerTxtCalcDemanda_KeyPress, applied to the dimension-text
		' box, with error code 1972.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerTxtDimens.Text
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		GoTo Exit_Handler
		
Err_Handler: 
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "1972", False)
		
Exit_Handler: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerBorDimens_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 25/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerBorDimens_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerBorDimens.KeyPress
		' Keystroke filter for the dimension-border box: same limit, same space rule when
		' gsAcadVersion is "14", error code 1973.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerBorDimens.Text
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		GoTo Exit_Handler
		
Err_Handler: 
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "1973", False)
		
Exit_Handler: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerLeg_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 06/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerLeg_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerLeg.KeyPress
		' Keystroke filter for the legend layer box. It follows the same path through
		' GALRAVAN_VerifyStringType and Exit_Handler and reports errors as 1948.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerLeg.Text
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		GoTo Exit_Handler
		
Err_Handler: 
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "1948", False)
		
Exit_Handler: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerTitMat_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 06/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerTitMat_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerTitMat.KeyPress
		' Keystroke filter for the title-material box, reported as 1949. The same box is also
		' validated on leave by txtLayerTitMat_Leave above.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerTitMat.Text
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		GoTo Exit_Handler
		
Err_Handler: 
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "1949", False)
		
Exit_Handler: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerCabMat_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 06/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerCabMat_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerCabMat.KeyPress
		' Keystroke filter for the material-header box, error code 1974. A key is cancelled only
		' when KeyAscii ends at 0.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerCabMat.Text
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		GoTo Exit_Handler
		
Err_Handler: 
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "1974", False)
		
Exit_Handler: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerTxtDimens_Leave()
	'* OBJETIVO: Verifica se o textbox está em branco e foca no objeto sem valor
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 25/04/2004
	'*****************************************************************************************************************************************
	Private Sub txtLayerTxtDimens_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerTxtDimens.Leave
		' Validates the dimension-text layer name on leave. It shares tab 2 and the Dimens button
		' skip with the title-dimension handler, but passes labCorTxtDimens and labTLinTxtDimens
		' to VerificaLayer and reports errors as 2022.
		Dim bExito As Boolean
		Dim sStrAux As String
		Dim sMsgRsp As String
		
		On Error GoTo Err_Handler
		
		'** Verifica se o objeto é um botão desta forma
		If (Me.ActiveControl.Name = "cmdCancelar") Or (Me.ActiveControl.Name = "cmdTLinDimens") Or (Me.ActiveControl.Name = "cmdCorDimens") Then Exit Sub
		
		sStrAux = Me.txtLayerTxtDimens.Text
		
		'-- Verifica apenas os caracteres válidos para nome de layers do ACAD
		If VerificaCaracteres(sStrAux) = False Then
			' Same five-part invalid-character message as the other Leave handlers, so a change to
			' its resource keys must be made in each handler.
			sMsgRsp = APWR_sGetMsgRsc("2128") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2129") & Chr(13) & Chr(13) & APWR_sGetMsgRsc("2130") & Chr(13) & APWR_sGetMsgRsc("2131") & Chr(13) & APWR_sGetMsgRsc("2132")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 2
			Me.txtLayerTxtDimens.Focus()
			Me.txtLayerTxtDimens.SelectionStart = 0
			Me.txtLayerTxtDimens.SelectionLength = Len(Me.txtLayerTxtDimens.Text)
			Exit Sub
		End If
		'-- Verifica se o valor é NULO
		If Trim(Me.txtLayerTxtDimens.Text) = "" Then
			sMsgRsp = APWR_sGetMsgRsc("2134")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 2
			Me.txtLayerTxtDimens.Focus()
			Me.txtLayerTxtDimens.SelectionStart = 0
			Me.txtLayerTxtDimens.SelectionLength = Len(Me.txtLayerTxtDimens.Text)
			Exit Sub
		End If
		'-- Verifica se o layer já foi criado, para x tabelas de cores
		If VerificaLayer(Me.txtLayerTxtDimens, Me.labCorTxtDimens, Me.labTLinTxtDimens) = False Then
			sMsgRsp = APWR_sGetMsgRsc("2135") & Chr(13) & APWR_sGetMsgRsc("2136")
			MsgBox(sMsgRsp, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, APWR_sGetMsgRsc("2133"))
			Me.SSTab1.SelectedIndex = 2
			Me.txtLayerTxtDimens.Focus()
			Me.txtLayerTxtDimens.SelectionStart = 0
			Me.txtLayerTxtDimens.SelectionLength = Len(Me.txtLayerTxtDimens.Text)
		End If
		
		Exit Sub
Err_Handler: 
		bExito = GALRAVAN_ShowError(Err, "2022", False)
	End Sub
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerTxtMat_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 06/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerTxtMat_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerTxtMat.KeyPress
		' Keystroke filter for the material-text box, error code 1975.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerTxtMat.Text
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		GoTo Exit_Handler
		
Err_Handler: 
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "1975", False)
		
Exit_Handler: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	
	'*****************************************************************************************************************************************
	'* FUNÇÃO: txtLayerBorMat_KeyPress()
	'* OBJETIVO: Verifica o tipo correto do caracter "digitado"
	'* VERSÃO: 1.0 - Original da primeira versão
	'* DATA: 25/01/2005
	'*****************************************************************************************************************************************
	Private Sub txtLayerBorMat_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerBorMat.KeyPress
		' Keystroke filter for the material-border box, error code 1976. As in the other filters,
		' an error drops the key rather than letting it through.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim bExito As Boolean
		Dim sStrAux As String
		
		On Error GoTo Err_Handler
		
		sStrAux = Me.txtLayerBorMat.Text
		GALRAVAN_VerifyStringType(sStrAux, giMaxLenLayer, KeyAscii)
		If gsAcadVersion = "14" Then
			If KeyAscii = 32 Then
				KeyAscii = 0
			End If
		End If
		
		GoTo Exit_Handler
		
Err_Handler: 
		KeyAscii = 0
		bExito = GALRAVAN_ShowError(Err, "1976", False)
		
Exit_Handler: 
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
