' Validates the layer-name text boxes on the configuration form. Each Leave handler runs three
' checks in turn: the characters (VerificaCaracteres), a blank value, and the layer itself
' (VerificaLayer, given the box plus its colour and line-type labels). On the first failure it
' shows a message, selects the box's tab, puts focus back and selects all its text. Each KeyPress
' handler passes the typed key, the current text and APPLICATION_Library.giMaxLenLayer to
' GALRAVAN_VerifyStringType, rejects spaces when gsAcadVersion is "14", and writes the resulting
' key back. Errors go to GALRAVAN_ShowError with a code unique to each handler.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Validates txtLayerBorMat when it loses focus, on tab index 3, reporting errors as "2011".
    ''' The checks run in a fixed order and each ends the handler, so only the first failure is
    ''' shown. Empty text therefore reaches VerificaCaracteres before the blank-value message can
    ''' appear.
    ''' </summary>
    Private Sub txtLayerBorMat_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerBorMat.Leave
        On Error GoTo ErrorHandler
        ' Moving to Cancel or to this group's line-type or colour button skips validation, so the
        ' user is not trapped in the box. The Or operands are all evaluated, and if ActiveControl
        ' is Nothing, reading Name raises an error that jumps to ErrorHandler.
        If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinMat" Or Me.ActiveControl.Name = "cmdCorMat" Then
            Exit Sub
        End If

        Dim bValLayer As Boolean
        Dim Texto As String

        Texto = txtLayerBorMat.Text
        If Not VerificaCaracteres(Texto) Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2128) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2129) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2130) & vbCr & APWR_Library.APWR_sGetMsgRsc(2131) & vbCr & APWR_Library.APWR_sGetMsgRsc(2132), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            ' The tab is selected before Focus so the box is on the visible page and can take
            ' focus. Selecting the whole text lets the next keystroke replace the bad name.
            SSTab1.SelectedIndex = 3
            Call txtLayerBorMat.Focus()
            txtLayerBorMat.SelectionStart = 0
            txtLayerBorMat.SelectionLength = Len(txtLayerBorMat.Text)
            Exit Sub
        End If

        ' Trim makes a whitespace-only name such as "   " count as blank and show message 2134.
        If Trim(txtLayerBorMat.Text) = "" Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2134), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 3
            Call txtLayerBorMat.Focus()
            txtLayerBorMat.SelectionStart = 0
            txtLayerBorMat.SelectionLength = Len(txtLayerBorMat.Text)
            Exit Sub
        End If

        'Verificar se o Layer existe
        bValLayer = VerificaLayer(txtLayerBorMat, labCorBorMat, labTLinBorMat)

        ' No Exit Sub is needed in this branch, because it falls through to the Exit Sub below
        ' anyway.
        If Not bValLayer Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2135) & vbCr & APWR_Library.APWR_sGetMsgRsc(2136), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 3
            Call txtLayerBorMat.Focus()
            txtLayerBorMat.SelectionStart = 0
            txtLayerBorMat.SelectionLength = Len(txtLayerBorMat.Text)
        End If

        ' Keeps the normal path from running into the error handler.
        Exit Sub

ErrorHandler:
        ' "2011" ties the report to this handler. Because the handler ends here, the user is not
        ' sent back to the box.
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "2011", False)

    End Sub
    ''' <summary>
    ''' Same three-step validation for txtLayerCabDimens, on tab index 2 with the Dimens buttons
    ''' exempt and error code "2012".
    ''' </summary>
    Private Sub txtLayerCabDimens_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerCabDimens.Leave
        On Error GoTo ErrorHandler
        ' Exempts Cancel and the Dimens line-type and colour buttons, so choosing them does not
        ' trigger validation.
        If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinDimens" Or Me.ActiveControl.Name = "cmdCorDimens" Then
            Exit Sub
        End If

        Dim bValLayer As Boolean
        Dim Texto As String

        Texto = txtLayerCabDimens.Text
        If Not VerificaCaracteres(Texto) Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2128) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2129) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2130) & vbCr & APWR_Library.APWR_sGetMsgRsc(2131) & vbCr & APWR_Library.APWR_sGetMsgRsc(2132), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            ' Index 2 is the page holding txtLayerCabDimens. A wrong index would leave focus on a
            ' hidden control.
            SSTab1.SelectedIndex = 2
            Call txtLayerCabDimens.Focus()
            txtLayerCabDimens.SelectionStart = 0
            txtLayerCabDimens.SelectionLength = Len(txtLayerCabDimens.Text)
            Exit Sub
        End If

        If Trim(txtLayerCabDimens.Text) = "" Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2134), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 2
            Call txtLayerCabDimens.Focus()
            txtLayerCabDimens.SelectionStart = 0
            txtLayerCabDimens.SelectionLength = Len(txtLayerCabDimens.Text)
            Exit Sub
        End If

        'Verificar se o Layer existe
        bValLayer = VerificaLayer(txtLayerCabDimens, labCorCabDimens, labTLinCabDimens)

        ' VerificaLayer is given this group's own colour and line-type labels, so each box is
        ' checked against its own pair.
        If Not bValLayer Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2135) & vbCr & APWR_Library.APWR_sGetMsgRsc(2136), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 2
            Call txtLayerCabDimens.Focus()
            txtLayerCabDimens.SelectionStart = 0
            txtLayerCabDimens.SelectionLength = Len(txtLayerCabDimens.Text)
        End If

        Exit Sub

ErrorHandler:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "2012", False)

    End Sub
    ''' <summary>
    ''' Same validation for txtLayerCabMat, with error code "2013". It shares tab index 3 and the
    ''' exempt cmdTLinMat/cmdCorMat buttons with txtLayerBorMat.
    ''' </summary>
    Private Sub txtLayerCabMat_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerCabMat.Leave
        On Error GoTo ErrorHandler
        ' These are the same two buttons exempted for txtLayerBorMat, so either box can be left
        ' for them without a message.
        If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinMat" Or Me.ActiveControl.Name = "cmdCorMat" Then
            Exit Sub
        End If

        Dim bValLayer As Boolean
        Dim Texto As String

        Texto = txtLayerCabMat.Text
        If Not VerificaCaracteres(Texto) Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2128) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2129) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2130) & vbCr & APWR_Library.APWR_sGetMsgRsc(2131) & vbCr & APWR_Library.APWR_sGetMsgRsc(2132), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 3
            Call txtLayerCabMat.Focus()
            txtLayerCabMat.SelectionStart = 0
            txtLayerCabMat.SelectionLength = Len(txtLayerCabMat.Text)
            Exit Sub
        End If

        If Trim(txtLayerCabMat.Text) = "" Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2134), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 3
            Call txtLayerCabMat.Focus()
            txtLayerCabMat.SelectionStart = 0
            txtLayerCabMat.SelectionLength = Len(txtLayerCabMat.Text)
            Exit Sub
        End If

        'Verificar se o Layer existe
        bValLayer = VerificaLayer(txtLayerCabMat, labCorCabMat, labTLinCabMat)

        If Not bValLayer Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2135) & vbCr & APWR_Library.APWR_sGetMsgRsc(2136), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 3
            Call txtLayerCabMat.Focus()
            txtLayerCabMat.SelectionStart = 0
            txtLayerCabMat.SelectionLength = Len(txtLayerCabMat.Text)
        End If

        Exit Sub

ErrorHandler:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "2013", False)

    End Sub
    ''' <summary>
    ''' Same validation for txtLayerLeg, on tab index 5 with the Leg buttons exempt and error code
    ''' "2015".
    ''' </summary>
    Private Sub txtLayerLeg_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerLeg.Leave
        On Error GoTo ErrorHandler
        If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinLeg" Or Me.ActiveControl.Name = "cmdCorLeg" Then
            Exit Sub
        End If

        Dim bValLayer As Boolean
        Dim Texto As String

        Texto = txtLayerLeg.Text
        If Not VerificaCaracteres(Texto) Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2128) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2129) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2130) & vbCr & APWR_Library.APWR_sGetMsgRsc(2131) & vbCr & APWR_Library.APWR_sGetMsgRsc(2132), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 5
            Call txtLayerLeg.Focus()
            txtLayerLeg.SelectionStart = 0
            txtLayerLeg.SelectionLength = Len(txtLayerLeg.Text)
            Exit Sub
        End If

        If Trim(txtLayerLeg.Text) = "" Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2134), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 5
            Call txtLayerLeg.Focus()
            txtLayerLeg.SelectionStart = 0
            txtLayerLeg.SelectionLength = Len(txtLayerLeg.Text)
            Exit Sub
        End If

        'Verificar se o Layer existe
        bValLayer = VerificaLayer(txtLayerLeg, labCorLeg, labTLinLeg)

        If Not bValLayer Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2135) & vbCr & APWR_Library.APWR_sGetMsgRsc(2136), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 5
            Call txtLayerLeg.Focus()
            txtLayerLeg.SelectionStart = 0
            txtLayerLeg.SelectionLength = Len(txtLayerLeg.Text)
        End If

        Exit Sub

ErrorHandler:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "2015", False)

    End Sub



    ''' <summary>
    ''' Filters keys typed into txtLayerTitCalcDemanda. KeyAscii holds the key's code and is written
    ''' back at cleanup, and a value of 0 means the key is discarded.
    ''' </summary>
    Private Sub txtLayerTitCalcDemanda_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerTitCalcDemanda.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler

        ' Receives the current text before the key is inserted, together with the maximum
        ' layer-name length. KeyAscii is passed so the library can act on the key.
        GALRAVAN_Library.GALRAVAN_VerifyStringType(txtLayerTitCalcDemanda.Text, APPLICATION_Library.giMaxLenLayer, KeyAscii)

        ' With gsAcadVersion "14", a space (32) becomes 0. For example, typing a space gives 32,
        ' then 0, then Chr(0) with Handled True, so nothing is inserted.
        If APPLICATION_Library.gsAcadVersion = "14" Then
            If KeyAscii = 32 Then KeyAscii = 0
        End If

        ' Jumps past the error branch so a valid key reaches cleanup unchanged.
        GoTo cleanup

ErrorHandler:
        ' Any error rejects the key, so a failed check never lets a character through.
        KeyAscii = 0
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "2031", False)

cleanup:
        ' Both paths arrive here. Setting Handled stops the text box from inserting the suppressed
        ' key.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' Same validation for txtLayerTitCalcDemanda, on tab index 6 with the CalcDemanda buttons
    ''' exempt and error code "2018".
    ''' </summary>
    Private Sub txtLayerTitCalcDemanda_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerTitCalcDemanda.Leave
        On Error GoTo ErrorHandler
        If Me.ActiveControl.Name = "cmdCancelar" Or Me.ActiveControl.Name = "cmdTLinCalcDemanda" Or Me.ActiveControl.Name = "cmdCorCalcDemanda" Then
            Exit Sub
        End If

        Dim bValLayer As Boolean
        Dim Texto As String

        Texto = txtLayerTitCalcDemanda.Text
        If Not VerificaCaracteres(Texto) Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2128) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2129) & vbCr & vbCr & APWR_Library.APWR_sGetMsgRsc(2130) & vbCr & APWR_Library.APWR_sGetMsgRsc(2131) & vbCr & APWR_Library.APWR_sGetMsgRsc(2132), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            ' Index 6 is the page holding this box. All three failure branches use it, so they
            ' must change together.
            SSTab1.SelectedIndex = 6
            Call txtLayerTitCalcDemanda.Focus()
            txtLayerTitCalcDemanda.SelectionStart = 0
            txtLayerTitCalcDemanda.SelectionLength = Len(txtLayerTitCalcDemanda.Text)
            Exit Sub
        End If

        If Trim(txtLayerTitCalcDemanda.Text) = "" Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2134), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 6
            Call txtLayerTitCalcDemanda.Focus()
            txtLayerTitCalcDemanda.SelectionStart = 0
            txtLayerTitCalcDemanda.SelectionLength = Len(txtLayerTitCalcDemanda.Text)
            Exit Sub
        End If

        'Verificar se o Layer existe
        bValLayer = VerificaLayer(txtLayerTitCalcDemanda, labCorTitCalcDemanda, labTLinTitCalcDemanda)

        ' On a failed layer check the handler ends through the Exit Sub below, leaving focus in
        ' the box with its text selected.
        If Not bValLayer Then
            MsgBox(APWR_Library.APWR_sGetMsgRsc(2135) & vbCr & APWR_Library.APWR_sGetMsgRsc(2136), MsgBoxStyle.Exclamation, APWR_Library.APWR_sGetMsgRsc(2133))
            SSTab1.SelectedIndex = 6
            Call txtLayerTitCalcDemanda.Focus()
            txtLayerTitCalcDemanda.SelectionStart = 0
            txtLayerTitCalcDemanda.SelectionLength = Len(txtLayerTitCalcDemanda.Text)
        End If

        Exit Sub
ErrorHandler:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "2018", False)
    End Sub
    ''' <summary>
    ''' Same key filter as txtLayerTitCalcDemanda, applied to txtLayerTitDimens with error code
    ''' "1946".
    ''' </summary>
    Private Sub txtLayerTitDimens_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerTitDimens.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler

        GALRAVAN_Library.GALRAVAN_VerifyStringType(txtLayerTitDimens.Text, APPLICATION_Library.giMaxLenLayer, KeyAscii)

        ' Only the exact string "14" triggers suppression. Other version values, or an empty one,
        ' let spaces through to GALRAVAN_VerifyStringType's result.
        If APPLICATION_Library.gsAcadVersion = "14" Then
            If KeyAscii = 32 Then KeyAscii = 0
        End If

        GoTo cleanup

ErrorHandler:
        KeyAscii = 0
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "1946", False)

cleanup:
        ' Chr(0) clears the character, and Handled keeps the box from acting on it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Same key filter for txtLayerCabDimens with error code "1971". It pairs with the Leave
    ''' handler above, which validates the finished name.
    ''' </summary>
    Private Sub txtLayerCabDimens_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerCabDimens.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler

        GALRAVAN_Library.GALRAVAN_VerifyStringType(txtLayerCabDimens.Text, APPLICATION_Library.giMaxLenLayer, KeyAscii)

        If APPLICATION_Library.gsAcadVersion = "14" Then
            If KeyAscii = 32 Then KeyAscii = 0
        End If

        GoTo cleanup

ErrorHandler:
        ' Zeroing before reporting means the key is dropped even if GALRAVAN_ShowError returns
        ' normally.
        KeyAscii = 0
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "1971", False)

cleanup:
        ' Writes the possibly changed code back. Unchanged keys are passed on as typed.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
End Class
