Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Partial Friend Class frmConfig
	Inherits System.Windows.Forms.Form

	Private Sub txtLayerTxtMat_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtLayerTxtMat.Leave
		'*****************************************************************
		'DESCRICAO: Ativado ao sair do campo, carrega as cores e linetpes
		'           pertencentes ao layer indicado como referencia deste
		'           fundo no Edit1.
		'*****************************************************************


		Dim sLayer As String

		On Error GoTo trata_erro

		' Validation is skipped when focus moves to Cancel or to this field's linetype or color
		' button, so the user can still cancel or pick a style while the name is invalid. The
		' match is on control names, so renaming those buttons turns the skip off.
		If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinMat" Or Me.ActiveControl.Name = "cmdCorMat" Then Exit Sub


		'Carrega o nome da layer
		sLayer = txtLayerTxtMat.Text

		'Verifica se a string tem um nome válido para Layer
		If Not VerificaCaracteres(sLayer) Then
			MsgBox(APWR_sGetMsgRsc("2128") & vbCr & vbCr & APWR_sGetMsgRsc("2129") & vbCr & vbCr & APWR_sGetMsgRsc("2130") & vbCr & APWR_sGetMsgRsc("2131") & vbCr & APWR_sGetMsgRsc("2132"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))

			' Index 6 must stay the tab page that holds txtLayerTxtMat. Otherwise Focus targets a
			' control on a hidden page.
			SSTab1.SelectedIndex = 3
			txtLayerTxtMat.Focus()
			txtLayerTxtMat.SelectionStart = 0
			txtLayerTxtMat.SelectionLength = Len(txtLayerTxtMat.Text)
			Exit Sub
		End If


		' This test trims spaces, so a name made only of spaces counts as empty.
		If Trim(txtLayerTxtMat.Text) = "" Then
			MsgBox(APWR_sGetMsgRsc("2134"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
			SSTab1.SelectedIndex = 3
			txtLayerTxtMat.Focus()
			txtLayerTxtMat.SelectionStart = 0
			txtLayerTxtMat.SelectionLength = Len(txtLayerTxtMat.Text)
			Exit Sub
		End If

		If Not VerificaLayer(txtLayerTxtMat, labCorTxtMat, labTLinTxtMat) Then
			MsgBox(APWR_sGetMsgRsc("2135") & vbCr & APWR_sGetMsgRsc("2136"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
			SSTab1.SelectedIndex = 3
			txtLayerTxtMat.Focus()
			txtLayerTxtMat.SelectionStart = 0
			txtLayerTxtMat.SelectionLength = Len(txtLayerTxtMat.Text)
		End If

		Exit Sub

trata_erro:
		GALRAVAN_ShowError(Err, "2023", False)

	End Sub

	Private Sub txtLayerUnif_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerUnif.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		'*****************************************************************
		'DESCRICAO: Bloqueia o caracter Enter
		'*****************************************************************

		On Error GoTo trata_erro
		Call GALRAVAN_VerifyStringType(txtLayerUnif.Text, giMaxLenLayer, KeyAscii)

		If gsAcadVersion = "14" Then
			' Spaces (ASCII 32) are blocked in this layer name only when gsAcadVersion is "14".
			If KeyAscii = 32 Then KeyAscii = 0
		End If

		GoTo final
		'=====================================
trata_erro:

		' Any error while checking drops the keystroke instead of letting it through.
		KeyAscii = 0
		GALRAVAN_ShowError(Err, "1952", False)
		'=====================================
final:

		' Writing KeyAscii back applies any change made above. A zero also sets Handled, so the
		' TextBox never inserts that key.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtLayerUnif_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtLayerUnif.Leave
		'*****************************************************************
		'DESCRICAO: Ativado ao sair do campo, carrega as cores e linetpes
		'           pertencentes ao layer indicado como referencia deste
		'           fundo no Edit1.
		'*****************************************************************


		Dim sLayer As String

		On Error GoTo trata_erro

		If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinUnif" Or Me.ActiveControl.Name = "cmdCorUnif" Then Exit Sub


		'Carrega o nome da layer
		sLayer = txtLayerUnif.Text

		'Verifica se a string tem um nome válido para Layer
		If Not VerificaCaracteres(sLayer) Then
			MsgBox(APWR_sGetMsgRsc("2128") & vbCr & vbCr & APWR_sGetMsgRsc("2129") & vbCr & vbCr & APWR_sGetMsgRsc("2130") & vbCr & APWR_sGetMsgRsc("2131") & vbCr & APWR_sGetMsgRsc("2132"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))

			' Index 7 must stay the tab page that holds txtLayerUnif.
			SSTab1.SelectedIndex = 4
			txtLayerUnif.Focus()
			txtLayerUnif.SelectionStart = 0
			txtLayerUnif.SelectionLength = Len(txtLayerUnif.Text)
			Exit Sub
		End If


		If Trim(txtLayerUnif.Text) = "" Then
			MsgBox(APWR_sGetMsgRsc("2134"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
			SSTab1.SelectedIndex = 4
			txtLayerUnif.Focus()
			txtLayerUnif.SelectionStart = 0
			txtLayerUnif.SelectionLength = Len(txtLayerUnif.Text)
			Exit Sub
		End If

		If Not VerificaLayer(txtLayerUnif, labCorUnif, labTLinUnif) Then
			MsgBox(APWR_sGetMsgRsc("2135") & vbCr & APWR_sGetMsgRsc("2136"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
			SSTab1.SelectedIndex = 4
			txtLayerUnif.Focus()
			txtLayerUnif.SelectionStart = 0
			txtLayerUnif.SelectionLength = Len(txtLayerUnif.Text)
		End If

		Exit Sub

trata_erro:
		GALRAVAN_ShowError(Err, "2024", False)

	End Sub

	Private Sub txtTaxaO_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxaO.KeyPress
		'*****************************************************************
		'DESCRICAO: Funcao ativada quando o usuario tenta digitar algo
		'           dentro do campo. Para esse campo, so será permitida
		'           a insercao de numeros.
		'*****************************************************************
		Trata_Keypress(eventArgs, True, True, True, False, False, False)
	End Sub

	Private Sub txtTaxaO_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtTaxaO.Leave
		'*****************************************************************
		'Descricao: Ativado ao sair do campo. Caso o campo esteja em branco,
		'           insere o valor default '40'. Se esse valor e invalido,
		'           o foco volta para o campo.
		'*****************************************************************

		On Error GoTo trata_erro


		'Verifica se o campo está em branco
		If txtTaxaO.Text = "" Then
			' A blank field becomes the default 40 before the range check, so empty text never
			' reaches the numeric comparison.
			txtTaxaO.Text = CStr(40)
		End If

		'Se a taxa de ocupacao e menor ou igual a 0%
		If txtTaxaO.Text <= 0 Then
			' Because Option Strict is Off, the comparison above converts the text to a number.
			' Text that is not numeric raises an error and goes to trata_erro, which leaves the
			' text as typed.
			MsgBox(APWR_sGetMsgRsc("2098"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2095"))
			' Values at or below zero are reset to the default 40, and values above 100 are capped
			' at 100. For example, 0 becomes 40 and 150 becomes 100, while 1 through 100 are kept.
			txtTaxaO.Text = CStr(40)
			txtTaxaO.Focus()
		ElseIf txtTaxaO.Text > 100 Then
			'Se a taxa de ocupacao e maior que 100%
			MsgBox(APWR_sGetMsgRsc("2099"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2095"))
			txtTaxaO.Text = CStr(100)
			txtTaxaO.Focus()
		End If

		Exit Sub

trata_erro:
		GALRAVAN_ShowError(Err, "1986", False)

	End Sub

	Private Sub txtTituloDimens_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTituloDimens.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		'*****************************************************************
		'DESCRICAO: Bloqueia o caracter Enter
		'*****************************************************************

		On Error GoTo trata_erro
		' Titles are limited to 30 characters, while layer names use giMaxLenLayer.
		Call GALRAVAN_VerifyStringType(txtTituloDimens.Text, 30, KeyAscii)

		GoTo final
		'=====================================
trata_erro:

		KeyAscii = 0
		GALRAVAN_ShowError(Err, "1956", False)
		'=====================================
final:

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtTituloMat_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTituloMat.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		'*****************************************************************
		'DESCRICAO: Bloqueia o caracter Enter
		'*****************************************************************

		On Error GoTo trata_erro
		Call GALRAVAN_VerifyStringType(txtTituloMat.Text, 30, KeyAscii)

		GoTo final
		'=====================================
trata_erro:

		KeyAscii = 0
		GALRAVAN_ShowError(Err, "1957", False)
		'=====================================
final:

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtTituloUnif_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTituloUnif.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		'*****************************************************************
		'DESCRICAO: Bloqueia o caracter Enter
		'*****************************************************************

		On Error GoTo trata_erro
		Call GALRAVAN_VerifyStringType(txtTituloUnif.Text, 30, KeyAscii)

		GoTo final
		'=====================================
trata_erro:

		KeyAscii = 0
		GALRAVAN_ShowError(Err, "1958", False)
		'=====================================
final:

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtXI_LostFocus()

		' Errors from CalculaComprimento are ignored, so leaving the field never shows a message.
		On Error Resume Next
		Call CalculaComprimento()

	End Sub

	Private Sub txtXS_LostFocus()

		On Error Resume Next
		Call CalculaComprimento()

	End Sub

	Private Sub txtYI_LostFocus()

		On Error Resume Next
		Call CalculaComprimento()

	End Sub

End Class
