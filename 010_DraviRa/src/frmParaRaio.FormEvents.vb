Partial Class frmParaRaio

    ''' <summary>
    ''' Estrutura (ApwrSpda_Estrut) do cálculo; definida por frmMemorial ao abrir o formulário.
    ''' </summary>
    Public Property ID_Estrut As Integer
        Get
            Return mVar_ID_Estrut
        End Get
        Set(value As Integer)
            ' The value is only stored here, and frmParaRaio_Load reads it once to preselect the
            ' plan, so it has to be set before the form is loaded.
            mVar_ID_Estrut = value
        End Set
    End Property

    ''' <summary>
    ''' A malha só pode ser desenhada com as cinco medidas numéricas e maiores que zero.
    ''' </summary>
    Private Sub GALRAVAN_ValidateFieldsPrintCaptor_Malha()
        ' The flag starts True and any bad field turns it off. The loop does not stop early, so
        ' all five boxes are checked on each call: "0", "-3" or "abc" in any one of them disables
        ' the button.
        Dim Valido As Boolean = True
        For Each Txt As TextBox In {txtLargura, txtCompFaraday, txtLargFaraday, txtComp, txtLarg}
            ' OrElse keeps CDbl from being reached with non-numeric text, where it would throw.
            If Not IsNumeric(Txt.Text) OrElse CDbl(Txt.Text) <= 0 Then Valido = False
        Next
        ' The button state is this method's only output, and it is recomputed on every text change
        ' of the five fields.
        btnMalha.Enabled = Valido
    End Sub

    ''' <summary>
    ''' Refaz o memorial da estrutura depois de alterado o DPS (frmAlteraDPS): o cálculo de risco
    ''' roda em modo de recálculo e os resultados ajustados vão para frm_Memorial e para este
    ''' formulário.
    ''' </summary>
    Public Sub RecalcularMemorial()
        ' A new frmMemorial is used only for its calculation and is not shown here.
        Dim frm_Recalculo As New frmMemorial
        Try
            frm_Recalculo.ID_Estrut = cboPlano.SelectedValue
            ' The flag is set before CalculaRisco so that the call runs in recalculation mode.
            frm_Recalculo.EhRecalculo = True
            frm_Recalculo.CalculaRisco()
        Finally
            frm_Recalculo.EhRecalculo = False
            frm_Recalculo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The order of steps matters here. The project fields come first because Id_Atual filters both
    ''' queries. The plan combo is filled only after both tables are loaded, because selecting a
    ''' plan fires handlers that read DtPlano and Dt_ApwrSpda_EstrutCalc.
    ''' </summary>
    Private Sub frmParaRaio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim Da As OleDb.OleDbDataAdapter

        Try

            ' Neste momento, indicamos que não foram efetuados os cálculos adicionais
            CalculouAdicionais = False
            ' No level is chosen yet, and cboNivel_SelectedIndexChanged sets this flag again once
            ' one is picked.
            CodNivelInformado = False
            mVar_NameClass = Me.Name

            GetFieldsProject_Atual()

            'Níveis de proteção
            Dim DtNivel As New DataTable
            Da = New OleDb.OleDbDataAdapter("SELECT DISTINCT NIVEL FROM APARNIVEL", ConnApower_)
            Da.Fill(DtNivel)
            FillCbo(cboNivel, DtNivel, "NIVEL", "NIVEL", False, False)
            ' Any selection left by the fill is cleared, so the user has to pick a level.
            cboNivel.SelectedIndex = -1

            'Estruturas do projeto (planos)
            DtPlano = New DataTable
            ' The ? placeholder is bound by position to the current project Id, so only that
            ' project's structures are listed, sorted by description.
            Da = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_Estrut Where Id = ? Order By Des_Estrut ASC", ConnApower_)
            Da.SelectCommand.Parameters.AddWithValue("?", Id_Atual)
            Da.Fill(DtPlano)

            'Cálculos já salvos do projeto
            Dt_ApwrSpda_EstrutCalc = New DataTable
            Da = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_EstrutCalc Where Id = ?", ConnApower_)
            Da.SelectCommand.Parameters.AddWithValue("?", Id_Atual)
            Da.Fill(Dt_ApwrSpda_EstrutCalc)
            Da = Nothing

            FillCbo(cboPlano, DtPlano, "ID_ESTRUT", "DES_ESTRUT", False, True)
            ' Clearing first means the plan comes only from ID_Estrut. A value of 0 leaves the
            ' combo empty, and any other value starts the chain that loads that plan's fields.
            cboPlano.SelectedIndex = -1
            If ID_Estrut <> 0 Then cboPlano.SelectedValue = ID_Estrut

            ' The result is ignored here, and the call only refreshes the captor list when one
            ' exists.
            ObtemCaptores()

        Catch ex As Exception
            ' A failure in any load is reported and the form still opens, with whatever was filled
            ' before the error.
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar o cálculo de Para-Raios - " & ex.Message, True, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmParaRaio_Load", False, "", "suporte@fornecedor.example", False)
        End Try

    End Sub

    Private Sub frmParaRaio_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' frmImp fecha este formulário por Dispose; quem lê frm_ParaRaio depois verifica Nothing.
        If frm_ParaRaio Is Me Then frm_ParaRaio = Nothing
    End Sub

    Private Sub cboPlano_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlano.SelectedIndexChanged
        ' A SelectedValue that is not numeric clears the code in the same way as having no
        ' selection.
        If cboPlano.SelectedIndex < 0 OrElse Not IsNumeric(cboPlano.SelectedValue) Then
            txtCodPlano.Text = ""
        Else
            ' When the text changes, txtCodPlano_TextChanged loads the plan's dimensions and its
            ' saved results.
            txtCodPlano.Text = cboPlano.SelectedValue.ToString
        End If
    End Sub

    Private Sub txtTPlano_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTPlano.SelectedIndexChanged
        If txtTPlano.SelectedIndex < 0 Then
            txtCodTPlano.Text = ""
        Else
            ' The code is the list position, so the type cases used in this file (0, 1, 3, 4, 6, 9
            ' and 10) depend on the order of the items in txtTPlano.
            txtCodTPlano.Text = txtTPlano.SelectedIndex
        End If
    End Sub

    Private Sub cboNivel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNivel.SelectedIndexChanged
        TXTnIVEL.Text = cboNivel.Text
        ' Any non-empty level text counts as informed.
        CodNivelInformado = (TXTnIVEL.Text <> "")
    End Sub

    ''' <summary>
    ''' A troca de plano traz as medidas da estrutura e os cálculos já salvos dela, e os cálculos
    ''' adicionais passam a não estar feitos.
    ''' </summary>
    Private Sub txtCodPlano_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodPlano.TextChanged

        ' This reset comes before the empty check, so even clearing the plan marks the additional
        ' calculations as not done.
        CalculouAdicionais = False
        If txtCodPlano.Text = "" Then Exit Sub

        ' The text normally comes from the numeric check in cboPlano_SelectedIndexChanged, which
        ' keeps CInt from failing on that path.
        Dim Estrut() As DataRow = DtPlano.Select("ID_ESTRUT = " & CInt(txtCodPlano.Text))
        ' With no matching row, the boxes keep the previous plan's dimensions, and txtComp and
        ' txtLarg re-run the mesh check as they change.
        If Estrut.Length > 0 Then
            txtComp.Text = Estrut(0)("NUM_COMPR").ToString
            txtLarg.Text = Estrut(0)("NUM_LARG").ToString
            txtAlt.Text = Estrut(0)("NUM_ALT").ToString
        End If

        Dim Calc() As DataRow = Dt_ApwrSpda_EstrutCalc.Select("ID_ESTRUT = " & CInt(txtCodPlano.Text))
        ' Only the first saved row is used. With none, these fields keep the values of the
        ' previously selected plan.
        If Calc.Length > 0 Then
            With Calc(0)
                ' Setting the index raises txtTPlano_SelectedIndexChanged, which updates
                ' txtCodTPlano and so the visible panel. An empty INDEX_PLANO leaves the type
                ' unchanged.
                If .Item("INDEX_PLANO").ToString <> "" Then txtTPlano.SelectedIndex = .Item("INDEX_PLANO")
                txtCap1.Text = .Item("CAP1").ToString
                txtAng.Text = .Item("ANGULO").ToString
                txtC1.Text = .Item("RCAP1").ToString
                txtC2.Text = .Item("RCAP2").ToString
                txtC3.Text = .Item("RCAP3").ToString
                txtRaioE.Text = .Item("RAIOE").ToString
                txtDistC.Text = .Item("DISTR").ToString
                txtR1.Text = .Item("R1").ToString
                txtRaioF.Text = .Item("RAIOF").ToString
                txtLargura.Text = .Item("LARGURA").ToString
                txtCompFaraday.Text = .Item("LINHA_COMP").ToString
                txtLargFaraday.Text = .Item("LINHA_LARG").ToString
                txtCompMalha.Text = .Item("MALHA_COMP").ToString
                txtLargMalha.Text = .Item("MALHA_LARG").ToString
            End With
        End If

    End Sub

    ''' <summary>
    ''' Cada tipo de plano mostra o quadro das suas medidas; sem tipo, o quadro geral.
    ''' </summary>
    Private Sub txtCodTPlano_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodTPlano.TextChanged

        ' All specific panels are hidden first, so at most one is visible after the switch.
        PicPredioCom.Visible = False
        picQuadra.Visible = False
        picAreaIsolada.Visible = False
        picTorre.Visible = False
        picPerfil.Visible = False

        If txtCodTPlano.Text = "" Then
            PicGeral.Visible = True
            Exit Sub
        End If

        ' Codes with no case here, such as 1 or 6, leave all five specific panels hidden.
        Select Case CShort(txtCodTPlano.Text)
            Case 0 : picAreaIsolada.Visible = True
            Case 3 : picPerfil.Visible = True
            Case 4 : PicPredioCom.Visible = True
            Case 9 : picQuadra.Visible = True
            Case 10 : picTorre.Visible = True
        End Select

    End Sub

    Private Sub TXTnIVEL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTnIVEL.TextChanged
        ' An empty level clears the angle without a lookup. Otherwise the lookup fills txtAng from
        ' the table.
        If TXTnIVEL.Text = "" Then
            txtAng.Text = ""
        ElseIf TXTnIVEL.Text = "III ou IV" Then
            ' O nível combinado "III ou IV" é consultado como nível III.
            GetCaptoresNivelProt("III")
        Else
            GetCaptoresNivelProt((TXTnIVEL.Text))
        End If
    End Sub

    Private Sub txtAlt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlt.Leave
        ' The lookup is repeated on leaving the field, because txtAlt_TextChanged may have changed
        ' txtCap1, which is the height the lookup uses.
        GetCaptoresNivelProt((TXTnIVEL.Text))
    End Sub

    ''' <summary>
    ''' Em telhados e topos (tipos 0, 1, 6 e 9) o captor fica, por padrão, um metro acima do plano.
    ''' </summary>
    Private Sub txtAlt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlt.TextChanged
        CalculouAdicionais = False
        ' The check for a number also covers intermediate states while typing, such as an empty
        ' box.
        If Not IsNumeric(txtAlt.Text) Then Exit Sub
        If txtCodTPlano.Text = "0" Or txtCodTPlano.Text = "1" Or txtCodTPlano.Text = "6" Or txtCodTPlano.Text = "9" Then
            ' For example, a height of 12 on type 0 puts 13 in both fields. For other types both
            ' fields keep their current text.
            txtAlt_Eletro.Text = CDbl(txtAlt.Text) + 1
            txtCap1.Text = CDbl(txtAlt.Text) + 1
        End If
    End Sub

    ''' <summary>
    ''' Calcula pelo método do tipo de plano: perfil, torre, área livre ou, nos demais, telhado.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click

        ' Both guards return before any calculation, so the methods below can rely on a plan and a
        ' type being set.
        If txtCodPlano.Text = "" Then
            MsgBox("Informe um plano válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
            cboPlano.Focus()
            Exit Sub
        End If
        If txtCodTPlano.Text = "" Then
            MsgBox("Informe o tipo de plano primeiro !", MsgBoxStyle.Information, "Tipo inválido")
            txtTPlano.Focus()
            Exit Sub
        End If

        ' The angle is refreshed first so that the methods use the current level and height.
        GetCaptoresNivelProt((TXTnIVEL.Text))

        ' Type 3 runs both profile methods, type 10 only the tower method and type 1 only the
        ' free-area method.
        Select Case CShort(txtCodTPlano.Text)
            Case 3
                CalculaFrankling_Perfil()
                CalculaEletroGeometrico_Perfil()
            Case 10
                CalculaFrankling_Torre()
            Case 1
                CalculaEletroGeometrico_AreaLivre()
            Case Else
                ' Here the electro-geometric step runs only when the Franklin step returns True.
                If CalculaFrankling_Quadras() Then CalculaEletroGeometrico()
        End Select

    End Sub

    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ' The result is ignored because SaveDadosGeral shows its own messages.
        SaveDadosGeral()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        CallHelp()
    End Sub

    Private Sub CommandButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton9.Click
        PicDetalhe.Visible = False
    End Sub

    Private Sub btnDPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDPS.Click
        ' The DPS dialog needs a plan, so it is refused without one.
        If txtCodPlano.Text = "" Then
            MsgBox("Informe um plano válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
            cboPlano.Focus()
            Exit Sub
        End If
        frm_AlteraDPS = New frmAlteraDPS
        frm_AlteraDPS.ShowDialog()
    End Sub

    Private Sub CommandButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton8.Click
        frm_SelImp = New frmSelImp
        frm_SelImp.ShowDialog()
        ' The shared reference is cleared once the modal dialog closes.
        frm_SelImp = Nothing
    End Sub

    Private Sub btnCaptor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaptor.Click
        ' The panel toggles only when the list was loaded. Without captors, the click changes
        ' nothing visible.
        If ObtemCaptores() Then pnlCaptor.Visible = Not pnlCaptor.Visible
    End Sub

    ''' <summary>
    ''' Botões "Modelo": a figura do método.
    ''' </summary>
    Private Sub Modelo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton4.Click, CommandButton14.Click, CommandButton5.Click, CommandButton12.Click, CommandButton7.Click
        frm_Desenho = New frmDesenho
        With frm_Desenho
            ' CommandButton7 shows the cage figure, CommandButton5 and 12 the electro-geometric
            ' one, and the other handled buttons (4 and 14) the Franklin one.
            If sender Is CommandButton7 Then
                .IDDraw = "gaiola"
            ElseIf sender Is CommandButton5 Or sender Is CommandButton12 Then
                .IDDraw = "eletro"
            Else
                .IDDraw = "frank"
            End If
            .ShowDialog()
        End With
        ' The reference is dropped after the modal dialog closes.
        frm_Desenho = Nothing
    End Sub

    ''' <summary>
    ''' Botões "Desenhar captores": os círculos de proteção com o raio calculado no quadro do método.
    ''' </summary>
    Private Sub DesenharCaptores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton15.Click, CommandButton13.Click, CommandButton10.Click, CommandButton11.Click
        Dim Raio As String
        ' Each button reads the radius from its own panel's result box.
        If sender Is CommandButton15 Then
            Raio = txtC1.Text
        ElseIf sender Is CommandButton13 Then
            Raio = txtR1.Text
        ElseIf sender Is CommandButton10 Then
            Raio = txtC1_PredioCom.Text
        Else
            Raio = txtR1_PredioCom.Text
        End If
        ' An empty or non-numeric radius means the calculation has not run, so nothing is drawn.
        If Not IsNumeric(Raio) Then
            MsgBox("Efetue os cálculos primeiro !", MsgBoxStyle.Information, "Raio inválido")
            Exit Sub
        End If
        ' The AutoCAD reference is fetched once and reused by later clicks.
        If AcadRef Is Nothing Then AcadRef = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
        ' CDbl and IsNumeric both use the current culture, so they agree on which decimal
        ' separator the radius may use.
        DesenhaVisualização(CDbl(Raio))
    End Sub

End Class
