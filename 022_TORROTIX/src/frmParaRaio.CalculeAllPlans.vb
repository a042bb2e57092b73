' Checks the form's input fields, calculates the protection results for the selected plan type and
' saves a radius value to a per-drawing configuration file. CalculeAllPlans first requires a plan
' code and calls VerificaCamposVirgula, so every later read with CDbl sees commas as decimal
' separators. It then checks the heights the plan type needs and fetches captors and a radius for
' the level. Finally it runs a type-specific pair of Frankling and EletroGeometrico routines, plus
' CalculaFaraday for most types. SetaRaio works separately and only writes the radius it is given.
Imports System.windows.forms
Partial Friend Class frmParaRaio
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns False when the radius is empty, exactly "0" or not numeric. Otherwise it writes the
	''' radius under section "CALCULO ADICIONAL", key "RAIO", and returns True. If an error occurs,
	''' it is reported through CreateErr and the function returns its default False.
	''' </summary>
	Public Function SetaRaio(ByRef Raio As String) As Boolean
		On Error GoTo TrataErro
		
		Dim x As Object
		

Dim strPATH As String
Dim strAPPDATA As String
Dim APLICACAO As String
Dim PROJETO As String
Dim DESENHO As String

		If Raio = "" Or Raio = "0" Or Not IsNumeric(Raio) Then
			MsgBox("Você deve calcular o raio dá área de visualização primeiro. Clique em 'Calcular'", MsgBoxStyle.Information, "Raio inválido")
			SetaRaio = False
			Exit Function
		End If

      ' The path parts are joined as given. For example, project "P1" and drawing "D1" give
      ' strPATH & "P1\D1.cfg", so the drawing file sits under the project folder next to
      ' DrateVio.cfg's directory.
      strPATH = APWR_sGetInstallationDirectory()
APLICACAO = Galravan_GetCfg("APPDATA", "AENGECAPP", strPATH & "DrateVio.cfg")
PROJETO = Galravan_GetCfg("APPDATA", "AENGEPROJ", strPATH & "DrateVio.cfg")
DESENHO = Galravan_GetCfg("APPDATA", "AENGEDWG", strPATH & "DrateVio.cfg")
strAPPDATA = strPATH & PROJETO & "\" & DESENHO & ".cfg"

		x = Galravan_SetCfg("CALCULO ADICIONAL", "RAIO", Raio, strAPPDATA)
		
		SetaRaio = True
		
Exit Function

TrataErro: 
		Call CreateErr(Err.Number, Err.Description)
	End Function

	''' <summary>
	''' Each listed box has every "." replaced by ",", so "2.5" becomes "2,5". Boxes not listed here
	''' keep their text unchanged.
	''' </summary>
	Function VerificaCamposVirgula()
		txtAlt.Text = Replace(txtAlt.Text, ".", ",")
		txtComp.Text = Replace(txtComp.Text, ".", ",")
		txtLarg.Text = Replace(txtLarg.Text, ".", ",")
		txtX_CCaixa.Text = Replace(txtX_CCaixa.Text, ".", ",")
		txtY_CCaixa.Text = Replace(txtY_CCaixa.Text, ".", ",")
		txtAlt_CCaixa.Text = Replace(txtAlt_CCaixa.Text, ".", ",")
		txtAltura2_Perfil.Text = Replace(txtAltura2_Perfil.Text, ".", ",")
		txtAltura1_Perfil.Text = Replace(txtAltura1_Perfil.Text, ".", ",")
		txtDist_Obj.Text = Replace(txtDist_Obj.Text, ".", ",")
		txtX_Area.Text = Replace(txtX_Area.Text, ".", ",")
		txtY_Area.Text = Replace(txtY_Area.Text, ".", ",")
		txtY_Isolada.Text = Replace(txtY_Isolada.Text, ".", ",")
		txtAlt_Eletro_PredioCom.Text = Replace(txtAlt_Eletro_PredioCom.Text, ".", ",")
		txtEsp.Text = Replace(txtEsp.Text, ".", ",")
		
		txtNT.Text = Replace(txtNT.Text, ".", ",")
		txtEletrodo.Text = Replace(txtEletrodo.Text, ".", ",")
		txtEletro.Text = Replace(txtEletro.Text, ".", ",")
		txtAneis.Text = Replace(txtAneis.Text, ".", ",")
		txtAlt2_Eletro_PredioCom.Text = Replace(txtAlt2_Eletro_PredioCom.Text, ".", ",")
		txtRaioE_PredioCom.Text = Replace(txtRaioE_PredioCom.Text, ".", ",")
		txtR1_PredioCom.Text = Replace(txtR1_PredioCom.Text, ".", ",")
		txtCap1_PredioCom.Text = Replace(txtCap1_PredioCom.Text, ".", ",")
		txtCap2_PredioCom.Text = Replace(txtCap2_PredioCom.Text, ".", ",")
		txtAng_PredioCom.Text = Replace(txtAng_PredioCom.Text, ".", ",")
		txtRaioF.Text = Replace(txtRaioF.Text, ".", ",")
		
		
		
		txtLargura.Text = Replace(txtLargura.Text, ".", ",")
		
		txtAlt_Eletro.Text = Replace(txtAlt_Eletro.Text, ".", ",")
		txtRaioE.Text = Replace(txtRaioE.Text, ".", ",")
		txtCap1.Text = Replace(txtCap1.Text, ".", ",")
	End Function
	
	
	
	''' <summary>
	''' The order matters: plan check, separator fix, field checks, captors and radius, the
	''' plan-type pair, then Faraday.
	''' </summary>
	Private Sub CalculeAllPlans()

		On Error GoTo TrataErro
		
		If txtCodPlano.Text = "" Then
			MsgBox("Informe um plano válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
			cboPlano.Focus()
			Exit Sub
		End If
		
		' This runs before the checks and before any CDbl, so the typed values are parsed with a
		' comma separator.
		Call VerificaCamposVirgula()
		
		' Plan type "4" needs four separate heights. Every other type only needs txtCap1. Only the
		' exact text "" or "0" is rejected here.
		If txtCodTPlano.Text = "4" Then
			If txtCap1_PredioCom.Text = "" Or txtCap1_PredioCom.Text = "0" Then
				MsgBox("Informe uma altura válida para o captor !", MsgBoxStyle.Information, "Campo inválido")
				txtCap1_PredioCom.Focus()
				Exit Sub
			ElseIf txtCap2_PredioCom.Text = "" Or txtCap2_PredioCom.Text = "0" Then 
				MsgBox("Informe uma altura válida para o captor fora !", MsgBoxStyle.Information, "Campo inválido")
				txtCap2_PredioCom.Focus()
				Exit Sub
			ElseIf txtAlt_Eletro_PredioCom.Text = "" Or txtAlt_Eletro_PredioCom.Text = "0" Then 
				MsgBox("Informe uma altura válida para o captor !", MsgBoxStyle.Information, "Campo inválido")
				txtAlt_Eletro_PredioCom.Focus()
				Exit Sub
			ElseIf txtAlt2_Eletro_PredioCom.Text = "" Or txtAlt2_Eletro_PredioCom.Text = "0" Then 
				MsgBox("Informe uma altura válida para o captor fora !", MsgBoxStyle.Information, "Campo inválido")
				txtAlt2_Eletro_PredioCom.Focus()
				Exit Sub
			End If
		Else
			If txtCap1.Text = "" Or txtCap1.Text = "0" Then
				MsgBox("Informe uma altura válida para o captor !", MsgBoxStyle.Information, "Campo inválido")
				txtCap1.Focus()
				Exit Sub
			End If
		End If
  
		' Captors come first, then the radius. Its height comes from txtAlt_Eletro_PredioCom for
		' type 4 and from txtAlt_Eletro otherwise, and CDbl raises an error, handled below, if
		' that text is not numeric.
		GetCaptoresNivelProt((TXTnIVEL.Text))
		If txtCodTPlano.Text = "4" Then
			GetRaio((TXTnIVEL.Text), CDbl(txtAlt_Eletro_PredioCom.Text))
		Else
			GetRaio((TXTnIVEL.Text), CDbl(txtAlt_Eletro.Text))
		End If
		
		' Codes 2, 5, 6, 7 and 8, and any code not listed, use the general pair of routines. A
		' code CShort cannot convert jumps to TrataErro.
		Select Case CShort(txtCodTPlano.Text)
			Case 0
				CalculaFrankling_AreaIsolada()
				CalculaEletroGeometrico_AreaIsolada()
			Case 1
				CalculaFrankling_AreaLivre()
				CalculaEletroGeometrico_AreaLivre()
			Case 2, 5, 6, 7, 8
				CalculaFrankling()
				CalculaEletroGeometrico()
			Case 3
				CalculaFrankling_Perfil()
				CalculaEletroGeometrico_Perfil()
			Case 4
				CalculaFrankling_PredioCom()
				CalculaEletroGeometrico_PredioCom()
			Case 9
				CalculaFrankling_Quadras()
				CalculaEletroGeometrico_Quadras()
			Case 10
				CalculaFrankling_Torre()
				CalculaEletroGeometrico_Torre()
			Case Else
				CalculaFrankling()
				CalculaEletroGeometrico()
		End Select
		
		' Faraday is skipped for types 0, 3, 9 and 10. For example, type 4 runs its PredioCom pair
		' and then CalculaFaraday.
		If txtCodTPlano.Text <> "0" And txtCodTPlano.Text <> "3" And txtCodTPlano.Text <> "9" And txtCodTPlano.Text <> "10" Then
			CalculaFaraday()
		End If
		
Exit Sub

TrataErro: 
		Call CreateErr(Err.Number, Err.Description)
		' After an error is reported, the calculation stops, so later steps do not run on
		' values that were never computed.
		Exit Sub
	End Sub
	
End Class
