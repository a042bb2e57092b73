' Event handlers and helpers for the lightning-protection form: picking a plan type code
' reconfigures which panels and dimension inputs are active, and changing the protection level
' looks up the descent spacing, captor count and radius. The c2 button runs the grounding and
' descent-count calculations and copies the results into Application_Library. SaveDadosGeral
' writes dimensions and results back to the APARGERAL row of the selected plan. Text boxes carry
' the shared state between steps: txtEsp, filled when the level changes, is read later by
' CalculaResultados. Several buttons either open frmDesenho with an IDDraw key or pass a radius to
' SetaRaio and close the form with return code 15.
Imports System.Data.OleDb
Imports System.Math
Imports Galravan.Library
Imports Galravan.Library.Component
Partial Friend Class frmParaRaio
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' txtCodTPlano holds the plan type code, using the same 0–10 codes as GetTipoPlano. When it is
	''' empty, only PicGeral is shown. Otherwise the handler clears the cached calculation values
	''' and resets every panel, label and input to its default, then the Select Case applies only
	''' what differs for the chosen type. A code outside 0–10 therefore leaves all type panels
	''' hidden.
	''' </summary>
	Private Sub txtCodTPlano_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCodTPlano.TextChanged
		If txtCodTPlano.Text = "" Then
			PicGeral.Visible = True
		Else
			
			'07/11/2012 - Limpeza dos campos de cálculo
			Material = ""
			EspDescidas = ""
			Quantidade = ""
			Eletrodo = ""
			Aterramento = ""
			Aneis = ""
			Cabo = ""
			NumeroDescidas = ""
			
			' Hide every type-specific panel so that the selected case alone decides which one
			' reappears.
			PicGeral.Visible = False
			PicPredioCom.Visible = False
			picQuadra.Visible = False
			picAreaIsolada.Visible = False
			picTorre.Visible = False
			picPerfil.Visible = False
			PicRes_Eletro.Visible = False
            PicRes_Frankling.Visible = False
            '08/02/2010
            Label67.Text = "Altura do plano : "
            Label110.Visible = False
            Label111.Visible = False
            Me.Label8.Text = "Qtd. Min. de captores :"
            Me.Label16.Text = "Qtd. Min. captores :"
            Me.txtNroCaptorLarg_Frank.Visible = False
            Me.txtNroCaptorLarg_Eletro.Visible = False

            ' Re-enable the dimension inputs and their labels, because types 3 and 10 disable them
            ' and switching to another type has to undo that.
            Me.Label68.Enabled = True
            Me.Label69.Enabled = True
            Me.Label9.Enabled = True
            Me.Label36.Enabled = True

            Me.txtLarg.Enabled = True
            Me.txtComp.Enabled = True
            Me.txtAlt.Enabled = True

            Me.Label67.Enabled = True
            Me.Label68.Enabled = True
            Me.Label69.Enabled = True
            Me.Label9.Enabled = True
            Me.Label10.Enabled = True
            Me.Label36.Enabled = True
            Me.Image5.Visible = False


            ' Example: code 4 sets the height caption to building height and shows Frame3 and
            ' PicPredioCom, while PicGeral stays hidden from the reset above.
            Select Case CShort(txtCodTPlano.Text)
                        
				Case 0
					'AREA ISOLADA
                    Me.Image5.Visible = True
                    Frame3.Visible = False
                    Me.Label8.Text = "Qtd. Min. de Captores em cada lateral no comprimento :"
                    Me.Label16.Text = "Qtd. Min. de Captores em cada lateral no comprimento :"
                    picAreaIsolada.Visible = True
                    Me.Label1.Text = "Altura Captor (poste):"

				Case 1
					'AREA LIVRE (CERCA ELÉTRICA)
                    Me.Image5.Visible = True
					Frame3.Visible = True
					PicGeral.Visible = True
					PicPredioCom.Visible = False
				
				Case 2
					'AREA PLANA (CASA)
                    Label67.Text = "Altura da casa : "
					Frame3.Visible = True
					PicGeral.Visible = True
					PicPredioCom.Visible = False
				
				Case 3
					'PERFIL
					Frame3.Visible = False
					picPerfil.Visible = True
					PicRes_Eletro.Visible = True
                    PicRes_Frankling.Visible = True
                    '07/06/2010 - DESABILITAR CAMPO
                    Me.txtComp.Enabled = False
                    Me.txtLarg.Enabled = False
                    Me.txtAlt.Enabled = False

                    Me.Label67.Enabled = False
                    Me.Label68.Enabled = False
                    Me.Label69.Enabled = False
                    Me.Label9.Enabled = False
                    Me.Label10.Enabled = False
                    Me.Label36.Enabled = False

				Case 4
					'PREDIO COM CAIXA DÁGUA NO TOPO
                    Label67.Text = "Altura do prédio : "
					Frame3.Visible = True
					PicPredioCom.Visible = True
				
				Case 5
					'PREDIO SEM CAIXA DÁGUA NO TOPO
                    Label67.Text = "Altura do prédio : "
					Frame3.Visible = True
					PicGeral.Visible = True
					PicPredioCom.Visible = False
				
				Case 6
					'ESTACIONAMENTO
                    Me.Image5.Visible = True
                    Frame3.Visible = False
                    PicGeral.Visible = True
                    PicPredioCom.Visible = False
				
				Case 7
					'GALPÃO
                    Label67.Text = "Altura do galpão : "
					Frame3.Visible = True
                    Label1.Text = "Altura do Captor :"
                    PicGeral.Visible = True
                    PicPredioCom.Visible = False

                Case 8
                    'CAIXA D'AGUA ISOLADA
                    Label67.Text = "Altura da Caixa : "
                    Frame3.Visible = True
                    PicGeral.Visible = True
                    PicPredioCom.Visible = False


                Case 9
                    'QUADRAS
                    Me.Image5.Visible = True
                    Frame3.Visible = False
                    picQuadra.Visible = True
                    Label1.Text = "Altura Captor (poste):"
                    Me.Label8.Text = "Qtd. Min. de Captores em cada lateral no comprimento :"
                    Me.Label16.Text = "Qtd. Min. de Captores em cada lateral no comprimento :"

                ' Torre/Chaminé disables width and length but leaves txtAlt enabled, because only
                ' the height applies to this type.
                Case 10
                    Label67.Text = "Altura da Torre/Chaminé : "
                    Frame3.Visible = False
                    picTorre.Visible = True
                    '07/06/2010 - DESABILITAR CAMPO
                    Me.Label68.Enabled = False
                    Me.Label69.Enabled = False
                    Me.Label9.Enabled = False
                    Me.Label36.Enabled = False
                    Me.txtLarg.Enabled = False
                    Me.txtComp.Enabled = False

			End Select
			
		End If
		
	End Sub
	
	Private Sub txtComp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComp.Enter
		FocusTXT(txtComp)
	End Sub
	
	Private Sub txtLarg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLarg.Enter
		FocusTXT(txtLarg)
	End Sub
	
	''' <summary>
	''' Empty level text clears the angle. Otherwise CalculaDescidas first refreshes txtEsp for this
	''' level. "III ou IV" is then reduced to "III" for the captor and radius lookups, so levels III
	''' and IV share the same table rows. The height comes from txtAlt_Eletro_PredioCom for plan
	''' type 4 and from txtAlt_Eletro for every other type. GetRaio is skipped while that height is
	''' not numeric.
	''' </summary>
	Private Sub TXTnIVEL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTnIVEL.TextChanged
		Dim tb As TextBox = TXTnIVEL
		If TXTnIVEL.Text = "" Then
			txtAng.Text = ""
		Else
		
			Call CalculaDescidas()
		
			If tb.Text = "III ou IV" Then
				Call GetCaptoresNivelProt("III")
				'FRANKLING Altura
				If txtCodTPlano.Text = "4" Then
					If IsNumeric(txtAlt_Eletro_PredioCom.Text) Then Call GetRaio("III", CDbl(txtAlt_Eletro_PredioCom.Text))
				Else
					If IsNumeric(txtAlt_Eletro.Text) Then Call GetRaio("III", CDbl(txtAlt_Eletro.Text))
				End If

			Else

				Call GetCaptoresNivelProt(tb.Text)
				'FRANKLING Altura
				If txtCodTPlano.Text = "4" Then
					If IsNumeric(txtAlt_Eletro_PredioCom.Text) Then Call GetRaio(tb.Text, CDbl(txtAlt_Eletro_PredioCom.Text))
				Else
					If IsNumeric(txtAlt_Eletro.Text) Then Call GetRaio(tb.Text, CDbl(txtAlt_Eletro.Text))
				End If

			End If
		End If
		
		tb = Nothing
	End Sub


    ''' <summary>
    ''' The save requires a selected plan and the user's confirmation. Cancelling or having no plan
    ''' exits with Nothing rather than False. The row is updated only when it already exists; the
    ''' method never inserts. Any runtime error jumps to bd, which reports through CreateErr and
    ''' returns False.
    ''' </summary>
    Public Function SaveDadosGeral() '08/06/2010 - NOVO MÉTODO
        ' On an error, CreateErr reports it and the function returns False without the success
        ' message.
        On Error GoTo bd
        If txtCodPlano.Text <> "" Then
            If MsgBox("Deseja salvar os dados dos cálculos de Para-Raios ?", MsgBoxStyle.YesNo, "Editar") = MsgBoxResult.No Then
                Exit Function
            End If
        Else
            MsgBox("Informe um registro válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
            cboPlano.Focus()
            Exit Function
        End If

        Dim cmdGeral As New OleDbCommand, SQL As String
        Dim DtAdGeral As OleDbDataAdapter, DtTblGeral As DataTable
        SQL = "Update AparGeral "

        'Abre a tabela
        DtTblGeral = New DataTable
        With cmdGeral
            .Connection = Conn
            .CommandType = CommandType.Text
            ' This adapter reads the plan's row only to check that it exists before the update is
            ' built.
            DtAdGeral = New OleDbDataAdapter("select * from APARGERAL where CODPLANO = ?", Conn)
            DtAdGeral.SelectCommand.Parameters.AddWithValue("@CODPLANO", Val(txtCodPlano.Text))
            DtAdGeral.Fill(DtTblGeral)
            If DtTblGeral.Rows.Count > 0 Then
                ' OleDb binds parameters by position, not by name, so each AddWithValue must come
                ' in the same order as its ? in the growing SQL text. COMP, LARG, ALT and ANGULO
                ' are stored as the raw text; the other columns go through Val.
                SQL = SQL & " Set [COMP] = ?, LARG = ?, [ALT] = ?, CAP1 = ?, "
                .Parameters.AddWithValue("@COMP", txtComp.Text)
                .Parameters.AddWithValue("@LARG", txtLarg.Text)
                .Parameters.AddWithValue("@ALT", txtAlt.Text)
                .Parameters.AddWithValue("@CAP1", Val(txtCap1.Text))
                SQL = SQL & " ANGULO = ?"
                .Parameters.AddWithValue("@ANGULO", txtAng.Text)
                ' Optional columns are added only when their text box is filled, so a blank field
                ' keeps the stored value. Val reads only up to the first character it can't parse,
                ' so "12,5" is saved as 12.
                If txtC1.Text <> "" Then
                    SQL = SQL + ", RCAP1 = ?"
                    .Parameters.AddWithValue("@RCAP1", Val(txtC1.Text))
                End If
                If txtC2.Text <> "" Then
                    SQL = SQL + ", RCAP2 = ?"
                    .Parameters.AddWithValue("@RCAP2", Val(txtC2.Text))
                End If
                If txtC3.Text <> "" Then
                    SQL = SQL + ", RCAP3 = ?"
                    .Parameters.AddWithValue("@RCAP3", Val(txtC3.Text))
                End If
                If txtRaioE.Text <> "" Then
                    SQL = SQL + ", RAIOE = ?"
                    .Parameters.AddWithValue("@RAIOE", Val(txtRaioE.Text))
                End If
                If txtDistC.Text <> "" Then
                    SQL = SQL + ", [DISTR] = ?"
                    .Parameters.AddWithValue("@DISTR", Val(txtDistC.Text))
                End If
                If txtR1.Text <> "" Then
                    SQL = SQL + ", R1 = ?"
                    .Parameters.AddWithValue("@R1", Val(txtR1.Text))
                End If
                If txtRaioF.Text <> "" Then
                    SQL = SQL + ", RAIOF = ?"
                    .Parameters.AddWithValue("@RAIOF", Val(txtRaioF.Text))
                End If
                If txtLargura.Text <> "" Then
                    SQL = SQL + ", LARGURA = ?"
                    .Parameters.AddWithValue("@LARGURA", Val(txtLargura.Text))
                End If
                If txtCompFaraday.Text <> "" Then
                    SQL = SQL + ", LINHA_COMP = ?"
                    .Parameters.AddWithValue("@LINHA_COMP", Val(txtCompFaraday.Text))
                End If
                If txtLargFaraday.Text <> "" Then
                    SQL = SQL + ", LINHA_LARG = ?"
                    .Parameters.AddWithValue("@LINHA_LARG", Val(txtLargFaraday.Text))
                End If
                If txtCompMalha.Text <> "" Then
                    SQL = SQL + ", MALHA_COMP = ?"
                    .Parameters.AddWithValue("@MALHA_COMP", Val(txtCompMalha.Text))
                End If
                If txtLargMalha.Text <> "" Then
                    SQL = SQL + ", MALHA_LARG = ?"
                    .Parameters.AddWithValue("@MALHA_LARG", Val(txtLargMalha.Text))
                End If
                ' The key parameter is added last because its ? is the last one in the statement.
                SQL = SQL + " Where CODPLANO = ?"
                .Parameters.AddWithValue("@CODPLANO", Val(txtCodPlano.Text))
                .CommandText = SQL
                .ExecuteNonQuery()
            End If
        End With

        MsgBox("Dados dos registros salvos com sucesso !", MsgBoxStyle.Information, "Salvo")
        cmdGeral = Nothing
        Return True
bd:
        CreateErr(Err.Number, Err.Description)
        Return False

    End Function

    ''' <summary>
    ''' Translates a plan type code into its display name; any unknown code gives "". Tipo is passed
    ''' ByRef but is not changed.
    ''' </summary>
    Public Function GetTipoPlano(ByRef Tipo As Short) As String
        Select Case Tipo
            Case 0
                GetTipoPlano = "Área Isolada"
            Case 1
                GetTipoPlano = "Área Livre"
            Case 2
                GetTipoPlano = "Casa"
            Case 3
                GetTipoPlano = "Perfil"
            Case 4
                GetTipoPlano = "Prédio com caixa d'agua no topo"
            Case 5
                GetTipoPlano = "Prédio sem caixa d'agua no topo"
            Case 6
                GetTipoPlano = "Estacionamento"
            Case 7
                GetTipoPlano = "Galpão"
            Case 8
                GetTipoPlano = "Caixa D'água isolada"
            Case 9
                GetTipoPlano = "Quadras"
            Case 10
                GetTipoPlano = "Torre / Chaminé"
            Case Else
                GetTipoPlano = ""
        End Select
    End Function

	''' <summary>
	''' Reads the first APARDESCNAT row whose NIVEL equals the level text and puts its ESPACO value
	''' into txtEsp. When that row has an empty ESPACO, the descent counts txtNC, txtNL and txtNT
	''' are cleared as well, so no stale counts remain. When no row matches, only txtEsp is cleared.
	''' It returns True on success; an error goes to CreateErr.
	''' </summary>
	Public Function CalculaDescidas()
		On Error GoTo bd
		
		Dim DataTable1 As New DataTable
		With DataTable1
			Dim DataAdapter2 As New OleDbDataAdapter("select * from APARDESCNAT WHERE NIVEL = ?", Conn)
			DataAdapter2.SelectCommand.Parameters.AddWithValue("@NIVEL", TXTnIVEL.Text)
			Dim dt2 As New DataTable
			DataAdapter2.Fill(dt2)

			Dim regtc As DataRow
			
			If dt2.Rows.Count > 0 Then
				
				regtc = dt2.Rows.Item(0)

				If regtc.Item("ESPACO").ToString <> "" Then
					txtEsp.Text = regtc.Item("ESPACO").ToString
				Else
					txtEsp.Text = ""
					txtNC.Text = ""
					txtNL.Text = ""
					txtNT.Text = ""
				End If
				
			Else
				txtEsp.Text = ""
				
			End If

		End With
		
		DataTable1 = Nothing
        Return True
bd:
        CreateErr(Err.Number, Err.Description)
	End Function
	
	''' <summary>
	''' Descents per side equal the side length divided by the spacing. A width up to the spacing
	''' counts as 1. A length below the spacing counts as 0, and a length equal to it counts as 1.
	''' Example: width 30, length 45, spacing 15 gives NL 2, NC 3 and NT 2×2 + 3×2 = 10. With width
	''' 10, length 10 and spacing 15, the result is NL 1, NC 0, NT 2. Because of On Error Resume
	''' Next, a failed conversion (such as an empty txtEsp) skips that statement and leaves the old
	''' text.
	''' </summary>
	Public Function CalculaResultados()
		On Error Resume Next

		If CDbl(txtLarg.Text) <= CDbl(txtEsp.Text) Then
			txtNL.Text = 1
		Else
			' Dividing two strings makes VB convert both to Double, so a result can be fractional.
			' Only the total below is passed to Arredonda.
			txtNL.Text = txtLarg.Text / txtEsp.Text
		End If
		
		If CDbl(txtComp.Text) < CDbl(txtEsp.Text) Then
			txtNC.Text = 0
		ElseIf CDbl(txtComp.Text) = CDbl(txtEsp.Text) Then 
			txtNC.Text = 1
		Else
			txtNC.Text = txtComp.Text / txtEsp.Text
		End If
		
		txtNT.Text = Arredonda((CDbl(txtNL.Text) * 2) + (CDbl(txtNC.Text) * 2), 0)
		
	End Function
	
	''' <summary>
	''' Needs a numeric material key from cboMat. The first APARSECSPDA row for that material
	''' supplies ELETRO to txtEletro and CAPTOR to txtAneis. It also supplies DESCINF or DESCSUP to
	''' txtEletrodo, depending on the height. Errors are reported, and Resume Next then continues
	''' after the failing statement.
	''' </summary>
	Public Function CalculaAterramento()
		On Error GoTo bd
		
		If Not IsNumeric(cboMat.SelectedValue) Then
			txtEletro.Text = ""
			Exit Function
		End If
		
		Dim DataTable1 As New DataTable
		With DataTable1
			' The key is appended after a literal 0, so a value of 5 produces COD_MAT = 05, which
			' the query reads as the number 5.
			Dim DataAdapter2 As New OleDbDataAdapter("select * from APARSECSPDA WHERE COD_MAT = 0" & cboMat.SelectedValue & "", Conn)
			Dim dt2 As New DataTable
			DataAdapter2.Fill(dt2)

			Dim regtc As DataRow
			
			If dt2.Rows.Count > 0 Then
				
				regtc = dt2.Rows.Item(0)

				If regtc.Item("ELETRO").ToString <> "" Then
					txtEletro.Text = regtc.Item("ELETRO").ToString
				Else
					txtEletro.Text = ""
				End If
				
				If regtc.Item("CAPTOR").ToString <> "" Then
					txtAneis.Text = regtc.Item("CAPTOR").ToString
				Else
					txtAneis.Text = ""
				End If
				
				' An empty height is replaced by "0" after warning the user, so the CDbl below has
				' a number to convert.
				If txtAlt.Text = "" Then
					MsgBox("Não foi informado nenhum valor para a altura do plano. " & _
						"Foi assumido o valor zero inicialmente. Verifique por favor !", MsgBoxStyle.Information, "ATENÇÃO")
					txtAlt.Text = "0"
				End If
				
				' The 20 m limit is strict: a height of 19.9 uses DESCINF, while exactly 20 uses
				' DESCSUP.
				If CDbl(txtAlt.Text) < 20 Then
					If regtc.Item("DESCINF").ToString <> "" Then
						txtEletrodo.Text = regtc.Item("DESCINF").ToString
					Else
						txtEletrodo.Text = ""
					End If
					LBLInfo.Text = "Para estruturas de altura até de 20 m"
				Else
					If regtc.Item("DESCSUP").ToString <> "" Then
						txtEletrodo.Text = regtc.Item("DESCSUP").ToString
					Else
						txtEletrodo.Text = ""
					End If
					LBLInfo.Text = "Para estruturas de altura superior a 20 m"
				End If
			Else
				txtEletro.Text = ""
				LBLInfo.Text = ""
			End If
			dt2 = Nothing
		End With
		
		' A stored zero for the electrode is displayed as "-".
		If txtEletro.Text = "0" Then
			txtEletro.Text = "-"
		End If
		
		DataTable1 = Nothing
		Return True
bd:
        CreateErr(Err.Number, Err.Description)
        Resume Next
	End Function
	
	''' <summary>
	''' Asks the drawing application referenced by AcadRef for points. At each point it draws two
	''' red circles, one with a fixed radius of 5 and one with radius Raio, then scales both by
	''' 1/ESC_X around that point. Example: ESCALA_DESENHO 50 and Raio 30 give radii 0.1 and 0.6. It
	''' keeps asking while the user answers Yes, and any error ends the loop with a message. Raio is
	''' not changed.
	''' </summary>
	Public Function DesenhaVisualização(ByRef Raio As Double)
		' Buffer used to pass the location to AutoCAD
		Dim varPoint1 As Object
		
		Dim objCH1 As Object 'Item do círculo
		Dim objCH2 As Object 'Item do círculo
		Dim acRed As Object
		acRed = 1 ' AutoCAD color index for red
		
		Dim ESC_X As Double

        Dim RAIO_TESTE As Double
		
		
		
		' A scale that is missing or not numeric falls back to 1, which leaves the circles
		' unscaled.
		If IsNumeric(ESCALA_DESENHO) Then
			ESC_X = CDbl(ESCALA_DESENHO) * 1
		Else
			ESC_X = 1
		End If
		
		' Display the AutoCAD window
		AcadRef.Visible = True
		' DoEvents lets the window become visible before the point prompt appears.
		System.Windows.Forms.Application.DoEvents()

		'Delayed Binding
		ThisDrawing = AcadRef.ActiveDocument
		RAIO_TESTE = 5
		
' The loop re-enters at this label, so the error handler is set again on every pass.
L_0001:
		On Error GoTo L_0002
		
		' Ask the user to select a point
		varPoint1 = ThisDrawing.Utility.GetPoint(, "Informe o ponto para visualização :")
		
		objCH1 = ThisDrawing.ModelSpace.AddCircle(varPoint1, RAIO_TESTE)
		
		objCH2 = ThisDrawing.ModelSpace.AddCircle(varPoint1, Raio)
		
		'************************************************
		'***** LIBERTA O DESENHO NO AUTOCAD      *********
		'************************************************
		objCH1.Color = acRed
		objCH2.Color = acRed
		
		objCH1.ScaleEntity(varPoint1, 1 / ESC_X)
		objCH2.ScaleEntity(varPoint1, 1 / ESC_X)
		
		'************************************************
		'******FIM DA LIBERAÇÃO *********
		'************************************************
		
		If MsgBox("Deseja inserir outro ponto de visualização ?", MsgBoxStyle.YesNo, "Inserção de pontos") = MsgBoxResult.Yes Then
			GoTo L_0001
		End If
		
		Exit Function
L_0002: 
		MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
		Exit Function
	End Function
	
	Private Sub cboNivel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNivel.SelectedIndexChanged
		Call FatorNivel()
	End Sub
	
	Private Sub cboPlano_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPlano.KeyPress
		Call AutoComplete(cboPlano, e, True, Nothing, False)
	End Sub
	
	''' <summary>
	''' While the combo box is being bound, SelectedValue can be the row object itself. Its text
	''' then contains "DataRowView", so such values are ignored and only real plan keys reach
	''' txtCodPlano.
	''' </summary>
	Private Sub cboPlano_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlano.SelectedValueChanged
		
		If cboPlano.SelectedValue Is Nothing Then
			Exit Sub
		End If
		
		If cboPlano.SelectedValue.ToString.ToLower.Contains("DataRowView".ToLower) Then
			Exit Sub
		End If
		
		
		If cboPlano.SelectedValue.ToString <> "" Then
			txtCodPlano.Text = cboPlano.SelectedValue
		Else
			txtCodPlano.Text = ""
		End If
		
	End Sub
	
	''' <summary>
	''' Closes the form without setting the return code or the ready flag, unlike the SetaRaio
	''' buttons.
	''' </summary>
	Private Sub CommandButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
        Me.Dispose(True)
	End Sub
	
	Private Sub Image5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image5.Click
		PicAltura.Visible = Not PicAltura.Visible
	End Sub
	
	''' <summary>
	''' The order matters: VerificaCamposVirgula runs first, and CalculaAterramento may set an empty
	''' height to "0" before CalculaResultados uses the spacing loaded when the level changed.
	''' Because of On Error Resume Next, a failure in one step does not stop the results from being
	''' published. Both Quantidade and NumeroDescidas receive txtNT. The handler then marks the
	''' additional calculations as done, stops Timer1 and resets the colour of CommandButton3.
	''' </summary>
	Private Sub c2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c2.Click
		On Error Resume Next
		
		'VALIDAÇÃO DO MATERIAL
		If cboMat.Text = "" Then
			MsgBox("Informe um tipo de material primeiro !", MsgBoxStyle.Information, "Tipo inválido")
			cboMat.Focus()
			Exit Sub
		End If
		
		Call VerificaCamposVirgula()
		Call CalculaAterramento()
		Call CalculaResultados()
		
		
		'07/11/2012
		Application_Library.Material = cboMat.Text
        Application_Library.EspDescidas = txtEsp.Text
		Application_Library.Quantidade = txtNT.Text
		Application_Library.Eletrodo = txtEletrodo.Text
        Application_Library.Aterramento = txtEletro.Text
		Application_Library.Aneis = txtAneis.Text
		Application_Library.NumeroDescidas = txtNT.Text
		Application_Library.EspVertical = Label117.Text
		
		CalculouAdicionais = True
		Timer1.Enabled = False
		CommandButton3.ForeColor = System.Drawing.Color.Black
	End Sub
	
	Private Sub CommandButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton9.Click
		PicDetalhe.Visible = False
	End Sub
	
	''' <summary>
	''' Only when SetaRaio accepts the value does the form set return code 15, flag itself ready to
	''' close and dispose. Buttons 10, 11, 13 and 15 differ only in the text box passed:
	''' txtC1_PredioCom, txtR1_PredioCom, txtR1 and txtC1.
	''' </summary>
	Private Sub CommandButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton10.Click
		If Not SetaRaio(txtC1_PredioCom.Text) Then
			Exit Sub
		End If
		
		giReturnDoModal_Class = 15
		gbReadyToClose = True
        Me.Dispose(True)
	End Sub
	
	Private Sub CommandButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton11.Click
		If Not SetaRaio(txtR1_PredioCom.Text) Then
			Exit Sub
		End If
		
		giReturnDoModal_Class = 15
		gbReadyToClose = True
        Me.Dispose(True)
	End Sub
	
	''' <summary>
	''' Opens frmDesenho modally with the key "eletro"; buttons 4 and 14 open it with "frank". The
	''' reference is cleared once the dialog closes.
	''' </summary>
	Private Sub CommandButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton12.Click
		frm_Desenho = New frmDesenho
		With frm_Desenho
			.IDDraw = "eletro"
			.ShowDialog()
		End With
		
		frm_Desenho = Nothing
	End Sub
	
	Private Sub CommandButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton13.Click
		If Not SetaRaio(txtR1.Text) Then
			Exit Sub
		End If
		
		giReturnDoModal_Class = 15
		gbReadyToClose = True
        Me.Dispose(True)
	End Sub
	
	Private Sub CommandButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
		frm_Desenho = New frmDesenho
		With frm_Desenho
			.IDDraw = "frank"
			.ShowDialog()
		End With
		frm_Desenho = Nothing
	End Sub
	
	Private Sub CommandButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton14.Click
		frm_Desenho = New frmDesenho
		With frm_Desenho
			.IDDraw = "frank"
			.ShowDialog()
		End With
		frm_Desenho = Nothing
	End Sub
	
	Private Sub CommandButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton15.Click
		If Not SetaRaio(txtC1.Text) Then
			Exit Sub
		End If
		
		giReturnDoModal_Class = 15
		gbReadyToClose = True
        Me.Dispose(True)
	End Sub
	
	Private Sub CommandButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton16.Click
		PInfoFaraday.Visible = Not PInfoFaraday.Visible
	End Sub
	
    ''' <summary>
    ''' The return value is ignored here, because SaveDadosGeral shows its own confirmation, success
    ''' and error messages.
    ''' </summary>
    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        SaveDadosGeral()
    End Sub
End Class
