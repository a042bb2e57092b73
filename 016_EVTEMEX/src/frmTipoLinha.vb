' Lets the user pick a line type for one of the frm_Config labels, chosen by ModoLayCor and the
' checked option buttons. On load, each line of the file from APWR_sGetACADLineFile that starts
' with "*" adds its text after the asterisk to lstTipoLinha. Any entry whose name (the text before
' the first comma, from BuscaLinha) equals the target label's current text becomes selected. OK
' runs OkTLine, which writes the selected name back into that label and closes the form. Cancel
' closes the form without writing anything.
Option Strict Off
Option Explicit On
Friend Class frmTipoLinha
	Inherits System.Windows.Forms.Form
    '----------------------------------------------------------------
    '                       FUNÇÃO AUXILIAR
    '----------------------------------------------------------------
	'!Description: Guarda o valor do tipo de linha
	'!Returns: True
	Function OkTLine() As Object
		' On success the function returns True after closing the form; on an error it shows
		' message 1917 and returns Nothing, because no value is assigned. The return statement
		' keeps the success path from running into the handler.
		On Error GoTo TrataErro
		
		Dim item As String
		Dim tempItem As String
		Dim tchar As String
		Dim ind As Short
		
		item = ""
		
		' With no selection nothing is written, but the form still closes.
		If lstTipoLinha.SelectedIndex >= 0 Then
			' Index 0 stands for "BYLAYER" in every mode except LAYER, whatever text that entry
			' holds.
			If (lstTipoLinha.SelectedIndex = 0) And (ModoLayCor <> "LAYER") Then
				item = "BYLAYER"
			Else
				' Copies characters up to the first comma or the end of the text. For example,
				' "DASHED,Dashed __ __" gives "DASHED". Past the end, Mid returns "" and the loop
				' stops.
				tempItem = lstTipoLinha.Text
				ind = 1
				tchar = Mid(tempItem, ind, 1)
				Do Until tchar = "," Or tchar = ""
					item = item & tchar
					ind = ind + 1
					tchar = Mid(tempItem, ind, 1)
				Loop 
			End If
			
			' Within a mode, only the first checked option in the order title, header, text,
			' border receives the value. If none is checked, or the mode is not one of these, no
			' label changes.
			If ModoLayCor = "CONFIGDIMENS" Then
				If frm_Config.OptTituloQuadro.Checked = True Then 
					frm_Config.labTLinTitDimens.Text = item
				Else
					If frm_Config.OptCabecalhoQuadro.Checked = True Then 
						frm_Config.labTLinCabDimens.Text = item
					Else
						If frm_Config.OptTextoQuadro.Checked = True Then 
							frm_Config.labTLinTxtDimens.Text = item
						Else
							If frm_Config.OptBordaQuadro.Checked = True Then 
								frm_Config.labTLinBorDimens.Text = item
							End If
						End If
					End If
				End If
			Else
				If ModoLayCor = "CONFIGMATERIAIS" Then
					If frm_Config.OptTituloMateriais.Checked = True Then 
						frm_Config.labTLinTitMat.Text = item
					Else
						If frm_Config.OptCabecalhoMateriais.Checked = True Then 
							frm_Config.labTLinCabMat.Text = item
						Else
							If frm_Config.OptTextoMateriais.Checked = True Then 
								frm_Config.labTLinTxtMat.Text = item
							Else
								If frm_Config.OptBordaMateriais.Checked = True Then 
									frm_Config.labTLinBorMat.Text = item
								End If
							End If
						End If
					End If							
				Else
					' The single-line and legend modes each have one label, so no option is
					' checked.
					If ModoLayCor = "CONFIGUNIFILAR" Then 
						frm_Config.labTLinUnif.Text = item
					Else
						If ModoLayCor = "CONFIGLEGENDA" Then 
							frm_Config.labTLinLeg.Text = item
						Else
							If ModoLayCor = "CONFIGDEMANDA" Then 
								' The demand mode has no header option.
								If frm_Config.optTituloCalcDemanda.Checked = True Then 
									frm_Config.labTLinTitCalcDemanda.Text = item
								Else
									If frm_Config.optTextoCalcDemanda.Checked = True Then 
										frm_Config.labTLinTxtCalcDemanda.Text = item
									Else
										If frm_Config.optBordaCalcDemanda.Checked = True Then 
											frm_Config.labTLinBorCalcDemanda.Text = item
										End If
									End If
								End If
							End If
						End If
					End If
				End If
			End If
		End If
		
		Me.Close()
		return true
		
TrataErro: 
		Call GALRAVAN_ShowError(Err, "1917", False)
		
	End Function
	
	''' <summary>
	''' The caption and description come from resource messages 2109 and 2110 each time the form is
	''' activated.
	''' </summary>
	Private Sub frmTipoLinha_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		On Error GoTo TrataErro
		
		'título
        Me.Text = APWR_sGetMsgRsc("2109")
        Me.labDescricao.Text = APWR_sGetMsgRsc("2110")
		Exit Sub
TrataErro: 
		Call GALRAVAN_ShowError(Err, "1919", False)
		
	End Sub
	
	Private Sub frmTipoLinha_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo TrataErro
		
		Dim ResultSearch As String
		Dim item As String
		Dim texto As String
		Dim tchar As Object
		Dim cont As Integer
		
		' The file always uses file number 1. Any error jumps to an empty handler, so loading
		' stops silently, unlike the other handlers, which show a message.
		FileOpen(1, APWR_sGetACADLineFile, OpenMode.Input)
		
		Do Until EOF(1)
			texto = LineInput(1)
			tchar = Mid(texto, 1, 1)
			' Only lines starting with "*" are read. The text after the asterisk, commas included,
			' becomes the list entry.
			If tchar = "*" Then
				For cont = 2 To Len(texto)
					tchar = Mid(texto, cont, 1)
					item = item & tchar
				Next cont
				' A line that is only "*" yields an empty item and adds nothing.
				If item <> "" Then
					lstTipoLinha.Items.Add(item)
					' Only the name before the comma is compared with the label.
					ResultSearch = BuscaLinha(item)
					
					' Each match selects the entry just added, so a later match in the file
					' replaces an earlier one.
					If ModoLayCor = "CONFIGDIMENS" Then
						' Labels are tried in the order title, header, text, border. A label
						' counts only when its option is checked.
						If ResultSearch = frm_Config.labTLinTitDimens.Text And frm_Config.OptTituloQuadro.Checked = True Then 
							If frm_Config.OptTituloQuadro.Checked = True Then 
								lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
							End If
						Else
							If ResultSearch = frm_Config.labTLinCabDimens.Text And frm_Config.OptCabecalhoQuadro.Checked = True Then 
								If frm_Config.OptCabecalhoQuadro.Checked = True Then 
									lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
								End If
							Else
								If ResultSearch = frm_Config.labTLinTxtDimens.Text And frm_Config.OptTextoQuadro.Checked = True Then 
									If frm_Config.OptTextoQuadro.Checked = True Then 
										lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
									End If
								Else
									' The border test checks the option only after the label
									' matches. A border match with the option unchecked selects
									' nothing.
									If ResultSearch = frm_Config.labTLinBorDimens.Text Then 
										If frm_Config.OptBordaQuadro.Checked = True Then 
											lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
										End If
									End If
								End If
							End If
						End If
						
						' This runs after every item, so in this mode the first entry is selected
						' at once until a match overrides it. The other modes have no such
						' default: the list can stay unselected, and OkTLine then writes nothing.
						If lstTipoLinha.SelectedIndex = -1 Then 
							lstTipoLinha.SelectedIndex = 0
						End If
					Else
						If ModoLayCor = "CONFIGMATERIAIS" Then
							If ResultSearch = frm_Config.labTLinTitMat.Text And frm_Config.OptTituloMateriais.Checked = True Then 
								If frm_Config.OptTituloMateriais.Checked = True Then 
									lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
								End If
							Else
								If ResultSearch = frm_Config.labTLinCabMat.Text And frm_Config.OptCabecalhoMateriais.Checked = True Then 
									If frm_Config.OptCabecalhoMateriais.Checked = True Then 
										lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
									End If
								Else
									If ResultSearch = frm_Config.labTLinTxtMat.Text And frm_Config.OptTextoMateriais.Checked = True Then 
										If frm_Config.OptTextoMateriais.Checked = True Then 
											lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
										End If
									Else
										If ResultSearch = frm_Config.labTLinBorMat.Text Then 
											If frm_Config.OptBordaMateriais.Checked = True Then 
												lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
											End If
										End If
									End If
								End If
							End If
						Else
							If ModoLayCor = "CONFIGDEMANDA" Then
								If ResultSearch = frm_Config.labTLinTitCalcDemanda.Text And frm_Config.optTituloCalcDemanda.Checked = True Then 
									If frm_Config.optTituloCalcDemanda.Checked = True Then 
										lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
									End If
								Else
									If ResultSearch = frm_Config.labTLinTxtCalcDemanda.Text And frm_Config.optTextoCalcDemanda.Checked = True Then 
										If frm_Config.optTextoCalcDemanda.Checked = True Then 
											lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
										End If
									Else
										If ResultSearch = frm_Config.labTLinBorCalcDemanda.Text Then 
											If frm_Config.optBordaCalcDemanda.Checked = True Then 
												lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
											End If
										End If
									End If
								End If
							Else
								' The single-line and legend modes match on their one label
								' without any option check.
								If ModoLayCor = "CONFIGUNIFILAR" Then
									If ResultSearch = frm_Config.labTLinUnif.Text Then 
										lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
									End If
								Else
									If ModoLayCor = "CONFIGLEGENDA" Then
										If ResultSearch = frm_Config.labTLinLeg.Text Then 
											lstTipoLinha.SelectedIndex = lstTipoLinha.Items.Count - 1
										End If
									End If
								End If
							End If
						End If
					End If
				End If
				' item is cleared after every "*" line, so entries do not run together.
				item = ""
			End If
		Loop 
		
		FileClose(1)
		
		Exit Sub
TrataErro: 
	End Sub
	
	''' <summary>
	''' Uses the same comma cut as OkTLine and leaves desc unchanged. On an error it returns
	''' "BYLAYER" before showing message 1916 is skipped and 1918 is shown.
	''' </summary>
	Function BuscaLinha(ByRef desc As String) As Object
		On Error GoTo TrataErro
		
		Dim tchar As Object
		Dim lin As String = ""
		Dim ind As Short
		ind = 1
		tchar = Mid(desc, ind, 1)
		Do Until tchar = "," Or tchar = ""
			lin = lin & tchar
			ind = ind + 1
			tchar = Mid(desc, ind, 1)
		Loop 
		BuscaLinha = lin
		
		Exit Function
TrataErro: 
        BuscaLinha = "BYLAYER"
		Call GALRAVAN_ShowError(Err, "1918", False)
		
	End Function
	
	Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
		On Error GoTo TrataErro
		
		' The form is disposed without touching any frm_Config label, so the previous value stays.
		Me.DialogResult = DialogResult.Cancel
		Me.Dispose()
		Exit Sub
TrataErro: 
		Call GALRAVAN_ShowError(Err, "1916", False)
		
	End Sub
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		' The True or Nothing result of OkTLine is ignored here.
		OkTLine()
	End Sub
End Class
