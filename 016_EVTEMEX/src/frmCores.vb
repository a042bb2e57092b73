' A colour-picker dialog that lets the user choose a palette index from 1 to 255, or the value 256
' shown as BYLAYER, and passes the choice back to the form that opened it. The value of ModoLayCor
' tells the dialog which form that is. On load the current colour is read from that form's label,
' and SetValues_Form writes the result back to it. Every way of choosing ends in VerCor: a swatch
' click, typed text checked by OkCor, or the value read at load. VerCor updates the preview
' picture, txtCor's Text and Tag, CorSelecionada and PicCorSelecionada, and hands anything outside
' 1 to 255 to cmdBYLAYER_Click. Option Strict Off is what lets txtCor.Tag, an Object holding
' either a number or the text BYLAYER, be compared with numbers and assigned to label text without
' casts.
Option Strict Off
Option Explicit On
Partial Friend Class frmCores
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Declared WithEvents so the Handles clauses on cmdOk_Click and cmdCancelar_Click can bind to
	''' these buttons' Click events.
	''' </summary>
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdCancelar As System.Windows.Forms.Button

	''' <summary>
	''' Validates txtCor and returns True or False as an Object. The text is first read with Val,
	''' which takes only leading digits, so "12abc" gives 12 and a colour name gives 0. Anything
	''' outside 1 to 255 is then matched against the localized names for 1 to 7, and finally against
	''' bylayer. A valid entry is applied through VerCor; an invalid one clears the preview, warns
	''' and puts focus back in txtCor.
	''' </summary>
	Private Function OkCor() As Object
        On Error GoTo ErrorHandler

        Dim CorIn As String
        Dim ProbCorAlt As Integer
        Dim CorValida As Boolean
		Dim StrMsg As String
		Dim StrTit As String
        Dim l_iStyle As Short

        ' The warning text and title are fetched before validation so the failure branch below
        ' only has to show them.
        StrMsg = APWR_sGetMsgRsc("2107")
        l_iStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
        StrTit = APWR_sGetMsgRsc("2108")
		
		
		CorIn = txtCor.Text
		ProbCorAlt = Val(CorIn)
        CorValida = True
		
		' Numbers from 1 to 255 skip the name checks. For example, "300" gives 300, falls into the
		' Select, matches no name, is not bylayer, and so is rejected.
		If (ProbCorAlt < 1 Or ProbCorAlt > 255) Then
			Select Case CorIn
				Case APWR_sGetMsgRsc("62041")
					ProbCorAlt = 1
					
				Case APWR_sGetMsgRsc("62042")
					ProbCorAlt = 2
					
				Case APWR_sGetMsgRsc("62043")
					ProbCorAlt = 3
					
				Case APWR_sGetMsgRsc("62044")
					ProbCorAlt = 4
					
				Case APWR_sGetMsgRsc("62045")
					ProbCorAlt = 5
					
				Case APWR_sGetMsgRsc("62046")
					ProbCorAlt = 6
					
				Case APWR_sGetMsgRsc("62047")
					ProbCorAlt = 7
					
				' BYLAYER is accepted only while cmdBYLAYER is enabled, so disabling that button
				' also blocks typing it. The comparison ignores case. ProbCorAlt stays 0 in this
				' branch, which decides what VerCor does below.
				Case Else
                    If (cmdBYLAYER.Enabled = True) Then
                        If CorIn.ToLower = "bylayer".ToLower Then
                            CorSelecionada = 256
                        Else
                            CorValida = False
                        End If
                    Else
                        CorValida = False
                    End If
            End Select
        End If

        If CorValida = False Then
            _Image1_0.Image = Nothing
            MsgBox(StrMsg, l_iStyle, StrTit)
            txtCor.Focus()
            OkCor = False
        Else
            ' For a bylayer entry ProbCorAlt is 0, so VerCor falls through to cmdBYLAYER_Click,
            ' which sets Text, Tag and CorSelecionada to the 256 state.
            Call VerCor(ProbCorAlt)
            OkCor = CorValida
        End If

        Exit Function


' When an unexpected error lands here, the function returns without its result having been
' assigned.
ErrorHandler:
        GALRAVAN_ShowError(Err(), "1900", False)
    End Function
	
	''' <summary>
	''' Applies palette index i. For 1 to 255 it finds the swatch named _Image1_ plus i and copies
	''' that swatch's image into the preview _Image1_0. It then records i in txtCor.Tag and
	''' CorSelecionada, and the swatch control itself in PicCorSelecionada. Any other value,
	''' including 0 and 256, is handed to cmdBYLAYER_Click.
	''' </summary>
	Private Sub VerCor(ByVal i As Integer)
		
		Dim pic As System.Windows.Forms.PictureBox
		
		Try
			If i > 0 And i < 256 Then
			
				' The second argument True makes Controls.Find search nested containers too. If no
				' control has that name the returned array is empty and indexing it throws, so the
				' Catch below shows its message before anything on the form has changed.
				pic = CType(Controls.Find("_Image1_" & i.ToString, True)(0), System.Windows.Forms.PictureBox)

                _Image1_0.Image = pic.Image

                ' Tag keeps the index as an Integer. SetValues_Form reads the chosen colour from
                ' Tag, not from the visible text.
                txtCor.Tag = i

                CorSelecionada = i
                
                PicCorSelecionada = pic
				
				' Indexes 1 to 7 are shown by the same resource names that OkCor accepts, so a
				' name displayed here passes OkCor's name check when the user confirms. Other
				' indexes are shown as digits, for example 90 shows "90".
				Select Case i
					Case 1
                        'RED
                        txtCor.Text = APWR_sGetMsgRsc("62041")

                    Case 2
                        'YELLOW
                        txtCor.Text = APWR_sGetMsgRsc("62042")
					
					Case 3
                        'GREEN
                        txtCor.Text = APWR_sGetMsgRsc("62043")

                    Case 4
                        'CYAN
                        txtCor.Text = APWR_sGetMsgRsc("62044")
					
					Case 5
                        'BLUE
                        txtCor.Text = APWR_sGetMsgRsc("62045")

                    Case 6
                        'MAGENTA
                        txtCor.Text = APWR_sGetMsgRsc("62046")

                    Case 7
                        'WHITE
                        txtCor.Text = APWR_sGetMsgRsc("62047")
				Case Else
					txtCor.Text = CStr(i)
				End Select
			Else
				Call cmdBYLAYER_Click(cmdBYLAYER, New System.EventArgs())
			End If
		Catch ex As Exception
			' Any failure, including a missing swatch, is reported here and leaves the current
			' selection as it was.
			MsgBox("Ocorrência de erro - " & ex.Message, MsgBoxStyle.Information, "Erro - seleção de cores")
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Puts the dialog into the 256 state: no preview image, Tag 256 and the text BYLAYER, which
    ''' OkCor accepts in any case. PicCorSelecionada keeps whatever swatch it last held.
    ''' </summary>
    Private Sub cmdBYLAYER_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBYLAYER.Click
        On Error GoTo ErrorHandler

        _Image1_0.Image = Nothing

        txtCor.Tag = 256

        txtCor.Text = "BYLAYER"

        CorSelecionada = 256

        Exit Sub

ErrorHandler:
        GALRAVAN_ShowError(Err(), "1902", False)

    End Sub
	
	''' <summary>
	''' Confirms the choice, copies it to the form selected by ModoLayCor, then closes the dialog.
	''' CorSelecionada is first set from the raw text. On every valid path OkCor then overwrites it
	''' with the number, through VerCor or cmdBYLAYER_Click. If OkCor returns False nothing is
	''' copied and the dialog stays open.
	''' </summary>
	Public Function SetValues_Form() As Object
        On Error GoTo ErrorHandler

        CorSelecionada = txtCor.Text

        If OkCor() Then

            ' Each CONFIG branch follows one rule: copy Tag only when it lies from 1 to 256, and
            ' write 256 as the text BYLAYER so frmCores_Load can read it back and turn it into 256
            ' again. Tag is overwritten in place, so from then on it holds a string.
            If ModoLayCor = "CONFIGPORTA" Then
                If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                    If txtCor.Tag = 256 Then
                        txtCor.Tag = "BYLAYER"
                    End If
                    frm_Portas.labCorPorta.Text = txtCor.Tag
                End If
            Else
                ' Layers mode copies the preview image and the displayed text (a name, digits or
                ' BYLAYER) rather than Tag, and closes the dialog straight away.
                If ModoLayCor = "LAYERS" Then
                    frm_Layers.Image1.Image = _Image1_0.Image
                    frm_Layers.Text2.Text = txtCor.Text
                    Me.Close()
                Else
                    If ModoLayCor = "CONFIGJANELA" Then
                        If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                            If txtCor.Tag = 256 Then
                                txtCor.Tag = "BYLAYER"
                            End If
                            frm_Janelas.labCorJanela.Text = txtCor.Tag
                        End If
                    Else
                        If ModoLayCor = "CONFIGPAREDE" Then
                            If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                                If txtCor.Tag = 256 Then
                                    txtCor.Tag = "BYLAYER"
                                End If
                                frm_Paredes.labCorParede.Text = txtCor.Tag
                            End If
                        Else
                            If ModoLayCor = "CONFIGDIMENS" Then
                                If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                                    If txtCor.Tag = 256 Then
                                        txtCor.Tag = "BYLAYER"
                                    End If
                                    ' The checked option button on frm_Config decides which of the
                                    ' four labels receives the colour. If none is checked, nothing
                                    ' is written but the dialog still closes.
                                    If frm_Config.OptTituloQuadro.Checked Then
                                        frm_Config.labCorTitDimens.Text = txtCor.Tag
                                    ElseIf frm_Config.OptCabecalhoQuadro.Checked Then
                                        frm_Config.labCorCabDimens.Text = txtCor.Tag
                                    ElseIf frm_Config.OptTextoQuadro.Checked Then
                                        frm_Config.labCorTxtDimens.Text = txtCor.Tag
                                    ElseIf frm_Config.OptBordaQuadro.Checked Then
                                        frm_Config.labCorBorDimens.Text = txtCor.Tag
                                    End If
                                End If
                            Else
                                If ModoLayCor = "CONFIGMATERIAIS" Then
                                    If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                                        If txtCor.Tag = 256 Then
                                            txtCor.Tag = "BYLAYER"
                                        End If
                                        If frm_Config.OptTituloMateriais.Checked Then
                                            frm_Config.labCorTitMat.Text = txtCor.Tag
                                        ElseIf frm_Config.OptCabecalhoMateriais.Checked Then
                                            frm_Config.labCorCabMat.Text = txtCor.Tag
                                        ElseIf frm_Config.OptTextoMateriais.Checked Then
                                            frm_Config.labCorTxtMat.Text = txtCor.Tag
                                        ElseIf frm_Config.OptBordaMateriais.Checked Then
                                            frm_Config.labCorBorMat.Text = txtCor.Tag
                                        End If
                                    End If
                                Else
                                    If ModoLayCor = "CONFIGUNIFILAR" Then
                                        If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                                            If txtCor.Tag = 256 Then
                                                txtCor.Tag = "BYLAYER"
                                            End If
                                            frm_Config.labCorUnif.Text = txtCor.Tag
                                        End If
                                    Else
                                        If ModoLayCor = "CONFIGLEGENDA" Then
                                            If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                                                If txtCor.Tag = 256 Then
                                                    txtCor.Tag = "BYLAYER"
                                                End If
                                                frm_Config.labCorLeg.Text = txtCor.Tag
                                            End If
                                        Else
                                            If ModoLayCor = "CONFIGDEMANDA" Then
                                                If txtCor.Tag > 0 And txtCor.Tag < 257 Then
                                                    If txtCor.Tag = 256 Then
                                                        txtCor.Tag = "BYLAYER"
                                                    End If
                                                    ' This mode has three option buttons. If none of
                                                    ' them is checked, no label is written.
                                                    If frm_Config.optTituloCalcDemanda.Checked Then
                                                        frm_Config.labCorTitCalcDemanda.Text = txtCor.Tag
                                                    Else
                                                        If frm_Config.optTextoCalcDemanda.Checked Then
                                                            frm_Config.labCorTxtCalcDemanda.Text = txtCor.Tag
                                                        Else
                                                            If frm_Config.optBordaCalcDemanda.Checked Then
                                                                frm_Config.labCorBorCalcDemanda.Text = txtCor.Tag
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The dialog closes after every mode. A mode that no branch above matches, such as
            ' LAYERDETAIL, which frmCores_Load does read, gets nothing written back here.
            Me.Close()
        End If

        Exit Function

ErrorHandler:
        GALRAVAN_ShowError(Err(), "1904", False)

    End Function
	''' <summary>
	''' The captions are reloaded from the resources on each activation, so they are set again every
	''' time the dialog regains focus, not only when it first opens.
	''' </summary>
	Private Sub frmCores_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        On Error GoTo ErrorHandler

        Me.cmdBYLAYER.Text = APWR_sGetMsgRsc("62034")
        Me.fraCinza.Text = APWR_sGetMsgRsc("2102")
		Me.Frame1.Text = APWR_sGetMsgRsc("2103")
        Me.fraPadroes.Text = APWR_sGetMsgRsc("2104")
        Me.fraPaleta.Text = APWR_sGetMsgRsc("2105")
        Me.Text = APWR_sGetMsgRsc("2100")
        Me.labCor.Text = APWR_sGetMsgRsc("2101")

        Exit Sub

ErrorHandler:
        GALRAVAN_ShowError(Err(), "1988", False)
    End Sub
	
    ''' <summary>
    ''' Picks the starting colour from the calling form's label for the current ModoLayCor and shows
    ''' it through VerCor. The default is "256" when the mode matches no branch or the label is
    ''' empty.
    ''' </summary>
    Private Sub frmCores_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ProbCor As String
        Dim CorNum As Integer

        On Error GoTo ErrorHandler

        ProbCor = "256"

        If ModoLayCor = "CONFIGPORTA" Then
            If frm_Portas.labCorPorta.Text <> "" Then
                ProbCor = frm_Portas.labCorPorta.Text
            End If
        Else
            If ModoLayCor = "CONFIGJANELA" Then
                If frm_Janelas.labCorJanela.Text <> "" Then
                    ProbCor = frm_Janelas.labCorJanela.Text
                End If
            Else
                If ModoLayCor = "CONFIGPAREDE" Then
                    If frm_Paredes.labCorParede.Text <> "" Then
                        ProbCor = frm_Paredes.labCorParede.Text
                    End If
                Else
                    If ModoLayCor = "CONFIGDIMENS" Then
                        ' Only the label belonging to the checked option button is read. If no
                        ' option is checked, ProbCor stays "256".
                        If frm_Config.OptTituloQuadro.Checked Then
                            If frm_Config.labCorTitDimens.Text <> "" Then
                                ProbCor = frm_Config.labCorTitDimens.Text
                            End If
                        Else
                            If frm_Config.OptCabecalhoQuadro.Checked Then
                                If frm_Config.labCorCabDimens.Text <> "" Then
                                    ProbCor = frm_Config.labCorCabDimens.Text
                                End If
                            Else
                                If frm_Config.OptTextoQuadro.Checked Then
                                    If frm_Config.labCorTxtDimens.Text <> "" Then
                                        ProbCor = frm_Config.labCorTxtDimens.Text
                                    End If
                                Else
                                    If frm_Config.OptBordaQuadro.Checked Then
                                        If frm_Config.labCorBorDimens.Text <> "" Then
                                            ProbCor = frm_Config.labCorBorDimens.Text
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If ModoLayCor = "CONFIGMATERIAIS" Then
                            If frm_Config.OptTituloMateriais.Checked Then
                                If frm_Config.labCorTitMat.Text <> "" Then
                                    ProbCor = frm_Config.labCorTitMat.Text
                                End If
                            Else
                                If frm_Config.OptCabecalhoMateriais.Checked Then
                                    If frm_Config.labCorCabMat.Text <> "" Then
                                        ProbCor = frm_Config.labCorCabMat.Text
                                    End If
                                Else
                                    If frm_Config.OptTextoMateriais.Checked Then
                                        If frm_Config.labCorTxtMat.Text <> "" Then
                                            ProbCor = frm_Config.labCorTxtMat.Text
                                        End If
                                    Else
                                        ' In this mode the last fallback reads the border label
                                        ' without checking its option button, so it is read
                                        ' whenever the other three options are unchecked.
                                        If frm_Config.labCorBorMat.Text <> "" Then
                                            ProbCor = frm_Config.labCorBorMat.Text
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            If ModoLayCor = "CONFIGUNIFILAR" Then
                                If frm_Config.labCorUnif.Text <> "" Then
                                    ProbCor = frm_Config.labCorUnif.Text
                                End If
                            Else
                                If ModoLayCor = "CONFIGLEGENDA" Then
                                    If frm_Config.labCorLeg.Text <> "" Then
                                        ProbCor = frm_Config.labCorLeg.Text
                                    End If
                                Else
                                    If ModoLayCor = "CONFIGDEMANDA" Then
                                        If frm_Config.optTituloCalcDemanda.Checked Then
                                            If frm_Config.labCorTitCalcDemanda.Text <> "" Then
                                                ProbCor = frm_Config.labCorTitCalcDemanda.Text
                                            End If
                                        Else
                                            If frm_Config.optTextoCalcDemanda.Checked Then
                                                If frm_Config.labCorTxtCalcDemanda.Text <> "" Then
                                                    ProbCor = frm_Config.labCorTxtCalcDemanda.Text
                                                End If
                                            Else
                                                ' The same fallback as in the materials branch: the
                                                ' border label is read whenever neither the title
                                                ' nor the text option is checked.
                                                If frm_Config.labCorBorCalcDemanda.Text <> "" Then
                                                    ProbCor = frm_Config.labCorBorCalcDemanda.Text
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' LAYERDETAIL is tested after the chain above and takes the layer form's text as it is. An
        ' empty string then fails CDbl below.
        If ModoLayCor = "LAYERDETAIL" Then
            If Not frm_Layers Is Nothing Then
                ProbCor = frm_Layers.txtColorDetail.Text
            End If
        End If

        ' Turns the text that SetValues_Form writes for 256 back into its number, so a BYLAYER
        ' label reopens the dialog in the BYLAYER state.
        If ProbCor = "BYLAYER" Then
            ProbCor = "256"
        End If

        ' From here on any error jumps to Sair. Text that CDbl cannot parse therefore ends the
        ' load with no colour applied and no message shown.
        On Error GoTo Sair

        ' The Double returned by CDbl is converted into the Integer, so "12" gives 12.
        CorNum = CDbl(ProbCor)

        ' Values below 0 or above 255 become 256, for example "300" becomes 256. A value of 0 is
        ' kept as it is. Both 0 and 256 reach VerCor's else branch and select BYLAYER.
        If CorNum < 0 Or CorNum > 255 Then
            CorNum = 256
        End If

        VerCor(CorNum)

Sair:
        Exit Sub

' Resume Next continues with the statement after the one that failed. An error while reading a
' caller's label is reported and loading goes on with ProbCor as it stood.
ErrorHandler:
        GALRAVAN_ShowError(Err(), "1905", False)
        Resume Next

    End Sub
	
    ''' <summary>
    ''' Sets a Cancel result and disposes the form without writing anything to the calling form.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        On Error GoTo ErrorHandler

        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
        Exit Sub

ErrorHandler:
        GALRAVAN_ShowError(Err(), "1903", False)

    End Sub
	
    ''' <summary>
    ''' Each swatch handler passes the number in its control's name to VerCor. VerCor finds the same
    ''' control again by that name, so the number here must match an existing _Image1_ control.
    ''' </summary>
    Private Sub _Image1_90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_90.Click
        VerCor(90)
    End Sub


    ''' <summary>
    ''' Runs OkCor for validation and preview and ignores its result. The form is then disposed with
    ''' a Cancel result either way, and this handler does not call SetValues_Form. If validation
    ''' fails, OkCor's warning still appears before the form is disposed.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        OkCor()
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub
    ''' <summary>
    ''' Same pattern as the handler for swatch 90. This group passes the indexes 18 to 88 in steps
    ''' of ten.
    ''' </summary>
    Private Sub _Image1_18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_18.Click
        VerCor(18)
    End Sub
    Private Sub _Image1_28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_28.Click
        VerCor(28)
    End Sub
    Private Sub _Image1_38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_38.Click
        VerCor(38)
    End Sub
    Private Sub _Image1_48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_48.Click
        VerCor(48)
    End Sub
    Private Sub _Image1_58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_58.Click
        VerCor(58)
    End Sub
    Private Sub _Image1_68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_68.Click
        VerCor(68)
    End Sub
    Private Sub _Image1_78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_78.Click
        VerCor(78)
    End Sub
    Private Sub _Image1_88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_88.Click
        VerCor(88)
    End Sub
    ''' <summary>
    ''' This group passes the indexes 16 to 86 in steps of ten, each matching its control's name.
    ''' </summary>
    Private Sub _Image1_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_16.Click
        VerCor(16)
    End Sub
    Private Sub _Image1_26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_26.Click
        VerCor(26)
    End Sub
    Private Sub _Image1_36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_36.Click
        VerCor(36)
    End Sub
    Private Sub _Image1_46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_46.Click
        VerCor(46)
    End Sub
    Private Sub _Image1_56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_56.Click
        VerCor(56)
    End Sub
    Private Sub _Image1_66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_66.Click
        VerCor(66)
    End Sub
    Private Sub _Image1_76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_76.Click
        VerCor(76)
    End Sub
    Private Sub _Image1_86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_86.Click
        VerCor(86)
    End Sub
    ''' <summary>
    ''' This group passes the indexes 14 to 84 in steps of ten, each matching its control's name.
    ''' </summary>
    Private Sub _Image1_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_14.Click
        VerCor(14)
    End Sub
    Private Sub _Image1_24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_24.Click
        VerCor(24)
    End Sub
    Private Sub _Image1_34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_34.Click
        VerCor(34)
    End Sub
    Private Sub _Image1_44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_44.Click
        VerCor(44)
    End Sub
    Private Sub _Image1_54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_54.Click
        VerCor(54)
    End Sub
    Private Sub _Image1_64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_64.Click
        VerCor(64)
    End Sub
    Private Sub _Image1_74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_74.Click
        VerCor(74)
    End Sub
    Private Sub _Image1_84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_84.Click
        VerCor(84)
    End Sub
    ''' <summary>
    ''' This group passes 12, 22 and 32. As with every handler here, the chosen swatch is then
    ''' previewed and recorded in txtCor.Tag and CorSelecionada.
    ''' </summary>
    Private Sub _Image1_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_12.Click
        VerCor(12)
    End Sub
    Private Sub _Image1_22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_22.Click
        VerCor(22)
    End Sub
    Private Sub _Image1_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Image1_32.Click
        VerCor(32)
    End Sub
End Class
