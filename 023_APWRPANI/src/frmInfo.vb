''' <summary>
''' Shows a stored plan for a structure and works out from it an expected yearly strike count
''' ("raios por ano"), then picks one of three conclusions about an SPDA. On load it fills lookup
''' tables from the database, puts the APARGERAL plans into cboPlano and loads the selected plan
''' through BuscaDados. BuscaDados writes the plan's dimensions, index, level and five factors into
''' labels. CalculateInfo reads those label texts back and runs CalculaNg, CalculaAe, CalculaNd and
''' CalculaNc in that order, each using the public fields the earlier ones set. The labels are
''' therefore the state shared between loading and calculating. Plan types 3, 9 and 10 disable the
''' result fields and are refused by the calculation.
''' </summary>
Friend Class frmInfo
    Inherits System.Windows.Forms.Form

    Private PathAPWR As String
    Private PathGalravan As String
    Private PathDraw As String
    Private PathGalravanMDB As String

    Private DrawAnt As String
    Private DrawProx As String
    Private NPagAnterior As Short
    Private NPagProximo As Short
    Private CodPagAnterior As Short
    Private CodPagProximo As Short

    Private RsProj As New DataTable
    Private RsGeral As New DataTable

    ''' <summary>
    ''' These hold the last calculated values. CalculaNd reads Ng and Ae, and CalculaNc reads Nd, so
    ''' each value is current only after the steps before it have run.
    ''' </summary>
    Public Nd As Double
    Public Ng As Double
    Public Ae As Double
    Public Nc As Double
    ''' <summary>
    ''' Holds the code of the plan BuscaDados last showed. Selecting a different code clears the
    ''' previous results.
    ''' </summary>
    Private UltimoPlano As String
    ''' <summary>
    ''' Read from INDEX_PLANO, and 0 when that column is blank. The values 3, 9 and 10 disable the
    ''' result fields and make CalculateInfo refuse to calculate.
    ''' </summary>
    Private IndTipo_Plano As Short

    Private Sub frmInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any failing step jumps to LIMPA_ERRO and skips everything after it, including the cfg
        ' read and the first calculation.
        On Error GoTo LIMPA_ERRO
        Dim LibComponent As New Galravan.Library.Component.LibraryComponent
        Dim cmd As OleDb.OleDbDataAdapter
        With LibComponent
            'Carrega os tipos de desconte gerados
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP", Conn)
            cmd.Fill(Dt_APARDESCOCUP)
            cmd = Nothing
            'Carrega os tipos de desconte gerados
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 1", Conn)
            cmd.Fill(Dt_APARDESCOCUP1)
            cmd = Nothing
            'Carrega os tipos de desconte gerados
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 2", Conn)
            cmd.Fill(Dt_APARDESCOCUP2)
            cmd = Nothing
            'Carrega os tipos de desconte gerados
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 3", Conn)
            cmd.Fill(Dt_APARDESCOCUP3)
            cmd = Nothing
            'Carrega os tipos de desconte gerados
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 4", Conn)
            cmd.Fill(Dt_APARDESCOCUP4)
            cmd = Nothing
            'Carrega os tipos de desconte gerados
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 5", Conn)
            cmd.Fill(Dt_APARDESCOCUP5)
            cmd = Nothing

            'Carrega os indices ceraunicos
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARINDICE", Conn)
            cmd.Fill(Dt_APARINDICE)
            cmd = Nothing
            'Carrega os coletores dos planos
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARNIVEL", Conn)
            ' BuscaDados searches this table by COD_NIVEL for the level's TIPO and NIVEL.
            cmd.Fill(Dt_APARNIVEL1)
            cmd = Nothing
            'Carrega os coletores dos planos
            cmd = New OleDb.OleDbDataAdapter("SELECT distinct NIVEL FROM APARNIVEL", Conn)
            cmd.Fill(Dt_APARNIVEL2)
            cmd = Nothing

            ' Fill adds rows to the table it is given, so a fresh table keeps an earlier load from
            ' repeating plans in the combo.
            Dt_APARGERAL = Nothing
            Dt_APARGERAL = New DataTable
            ' The "0" prefix turns an IDTactual of 3 into ID = 03, which is read as the number 3.
            ' IDTactual holds its current value here, because GetFieldsProject_Atual assigns it
            ' only further down this method.
            cmd = New OleDb.OleDbDataAdapter("SELECT * FROM APARGERAL WHERE ID = 0" & IDTactual & "", Conn)
            cmd.Fill(Dt_APARGERAL)
            cmd = Nothing

            cboPlano.DataSource = Nothing
            cboPlano.Items.Clear()
            .FillCombo(cboPlano, Dt_APARGERAL, "NOMEPLANO", "CODPLANO", False, True)
        End With
        ' Binding the combo raises no SelectedValueChanged under Mono, so the plan shown is loaded here.
        Call cboPlano_SelectedValueChanged(cboPlano, EventArgs.Empty)

        ' PathGalravan must be set before GetFieldsProject_Atual runs, because that method builds
        ' the cfg file path from it.
        PathAPWR = GALRAVAN_Library.GetAppInstall
        PathGalravan = GALRAVAN_Library.GetAppInstall

        ' Atualiza variaveis com os dados do projeto atual
        GetFieldsProject_Atual()
        ' AndAlso keeps the >= 0 comparison from running on a non-numeric SelectedValue. The inner
        ' And evaluates both of its sides.
        If IsNumeric(cboPlano.SelectedValue) AndAlso (cboPlano.Items.Count > 0 And _
            cboPlano.SelectedValue >= 0) Then
            CalculateInfo()
        End If
        Exit Sub
        '--
LIMPA_ERRO:
        Call CreateErr(Err.Number, Err.Description)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, with wording that depends on whether txtCodProj is empty. It then
    ''' reads the APARGERAL row with that code and writes it back through commands generated from
    ''' the select.
    ''' </summary>
    Function SaveRegistro()
        On Error GoTo LIMPA_ERRO
        Dim cmddados As OleDb.OleDbDataAdapter
        Dim i As System.Data.DataRow
        Dim Apanele As System.Data.OleDb.OleDbCommandBuilder
        Dim ds As System.Data.DataSet
        Dim dt As System.Data.DataTable
        Dim txtNomePlano As Object

        If txtCodProj.Text = "" Then
            If MsgBox("Salvar dados do novo registro ?", MsgBoxStyle.YesNo, "Salvar") = MsgBoxResult.No _
            Then Exit Function
        Else
            If MsgBox("Editar dados do registro ?", MsgBoxStyle.YesNo, "Editar") = MsgBoxResult.No _
            Then Exit Function
        End If
        '
        'Atualiza novo registro no banco de dados
        '
        cmddados = New OleDb.OleDbDataAdapter("Select * from APARGERAL WHERE CODPLANO = ?", Conn)
        ' Val("0" & text) turns an empty box into 0 and "15" into 15. OleDb binds parameters by
        ' position to the ? placeholder.
        cmddados.SelectCommand.Parameters.AddWithValue("CODPLANO", Val("0" & txtCodProj.Text))
        ds = New DataSet("Galravan")
        ' FillSchema loads the columns and the key before Fill. NewRow then has the table's
        ' columns, and the command builder has a key to build its update command on.
        cmddados.FillSchema(ds, SchemaType.Source, "APARGERAL")
        cmddados.Fill(ds, "APARGERAL")
        dt = ds.Tables("APARGERAL")
        'Adiciona novo registro
        ' An existing code edits the row read above; otherwise a new row is added.
        If dt.Rows.Count > 0 Then i = dt.Rows(0) Else i = dt.NewRow
        i("ID") = IDTactual
        i("NOMEPLANO") = txtNomePlano.Text 'Plano
        ' DTCAD is stored as today's date in short text form, in the current culture's format.
        i("DTCAD") = Today.ToShortDateString
        ' A row from NewRow stays Detached until it is added. A row read from the database is
        ' already in the table and must not be added again.
        If i.RowState = DataRowState.Detached Then dt.Rows.Add(i)
        'Salva novo registro
        Apanele = New OleDb.OleDbCommandBuilder(cmddados)
        cmddados.Update(ds, "APARGERAL")
        Exit Function
        '--
LIMPA_ERRO:
        Call CreateErr(Err.Number, Err.Description)
    End Function

    ''' <summary>
    ''' Reads the current project from section AppData of DrateVio.cfg in the install folder. It
    ''' fills the shared IDTactual, NPagTactual, ProjTactual and DrawTactual.
    ''' </summary>
    Function GetFieldsProject_Atual()
        On Error GoTo LIMPA_ERRO
        Dim MyPath As String
        Dim MyPathDraw As String
        Dim MyProj As String

        'Le parametros na secao AppData
        MyProj = Galravan_GetCfg("AppData", "AENGEPROJ", PathGalravan & "DrateVio.cfg")
        MyPathDraw = Galravan_GetCfg("AppData", "AENGEDWG", PathGalravan & "DrateVio.cfg")
        MyPath = Galravan_GetCfg("AppData", "AENGEPATH", PathGalravan & "DrateVio.cfg")

        ' Projeto atual
        IDTactual = 1
        If Galravan_GetCfg("AppData", "AENGEPROJID", PathGalravan & "DrateVio.cfg") <> "" Then
            IDTactual = Galravan_GetCfg("AppData", "AENGEPROJID", PathGalravan & "DrateVio.cfg")
        End If
        If Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg") <> "" Then
            NPagTactual = Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg")
        Else
            NPagTactual = 0
        End If

        ProjTactual = MyProj
        DrawTactual = MyPathDraw
        '
        Exit Function
        '---
LIMPA_ERRO:
        Call CreateErr(Err.Number, Err.Description)
        ' Resume Next carries on with the statement after the one that failed, so a bad key does
        ' not stop the remaining assignments.
        Resume Next
    End Function

    ''' <summary>
    ''' Emptying a non-empty txtCodProj raises txtCodProj_TextChanged. That handler sets Label20 to
    ''' the new-record text and calls this method again, where the box is already empty and raises
    ''' nothing more.
    ''' </summary>
    Function ClearForm()
        lblcomp.Text = ""
        lblLarg.Text = ""
        lblAlt.Text = ""
        lblTipo.Text = ""
        lblConstr.Text = ""
        lblProt.Text = ""
        lblLoc.Text = ""
        lblTop.Text = ""
        lblNivel.Text = ""
        lblIndice.Text = ""
        txtCodProj.Text = ""
    End Function

    ''' <summary>
    ''' Also returns the three conclusion labels to black, so no earlier conclusion stays
    ''' highlighted.
    ''' </summary>
    Function ClearResults()
        lblNg.Text = ""
        lblAe.Text = ""
        lblNd.Text = ""
        lblNc.Text = ""
        lblResult.Text = ""
        Label49.ForeColor = System.Drawing.Color.Black
        Label50.ForeColor = System.Drawing.Color.Black
        Label51.ForeColor = System.Drawing.Color.Black
    End Function

    ''' <summary>
    ''' The box only sets the mode: empty means new and text means edit. BuscaDados reloads from the
    ''' combo's selection, not from the box's text.
    ''' </summary>
    Private Sub txtCodProj_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCodProj.TextChanged
        If txtCodProj.Text = "" Then
            Label20.Text = "SALVANDO dados do novo projeto a ser protegido"
            Call ClearForm()
        Else
            Label20.Text = "EDITANDO dados do projeto a ser protegido"
            BuscaDados()
        End If
    End Sub


    ''' <summary>
    ''' Returns False for a non-numeric or negative selection and on error. It returns True when the
    ''' plan loads and also when no row matches.
    ''' </summary>
    Function BuscaDados()
        Dim Rs As DataTable
        Dim cmddados As OleDb.OleDbDataAdapter
        Dim i, j, x, y, w As DataRow
        If Not IsNumeric(cboPlano.SelectedValue) Then
            ClearForm()
            FormataCampos("ativa")
            Return False
        ElseIf cboPlano.SelectedValue < 0 Then
            ClearForm()
            FormataCampos("ativa")
            Return False
        End If
        Rs = New DataTable
        ' The prefix turns a selected value of 12 into 012, which compares as 12.
        cmddados = New OleDb.OleDbDataAdapter("Select * from APARGERAL where CODPLANO = 0" & _
                                            cboPlano.SelectedValue & "", Conn)
        cmddados.Fill(Rs)
        Try
            If Rs.Rows.Count <= 0 Then
                Call ClearForm()
                FormataCampos("ativa")
                Return True
            End If
            ' Reselecting the same plan keeps the shown results; only a different code clears
            ' them.
            If UltimoPlano <> cboPlano.SelectedValue Then
                Call ClearResults()
            End If
            ' Busca detalhes no banco de dados
            i = Rs.Rows(0)
            If i("INDEX_PLANO").ToString.Trim <> "" Then
                IndTipo_Plano = i("INDEX_PLANO")
                ' Habilita - desabilita caixas para Quadras e Perfil
                If IndTipo_Plano = 3 Or IndTipo_Plano = 9 Or IndTipo_Plano = 10 Then
                    FormataCampos("desativa")
                Else
                    FormataCampos("ativa")
                End If
            Else
                IndTipo_Plano = 0
                FormataCampos("ativa")
            End If
            UltimoPlano = cboPlano.SelectedValue
            ' Mostra dados do plano selecionado
            lblcomp.Text = i("COMP")
            lblLarg.Text = i("LARG")
            lblAlt.Text = i("ALT")
            lblIndice.Text = i("IND_CER")
            ' Unlike the factor lookups below, this one has no count test. A CODNIVEL with no
            ' match fails on (0) and ends in the Catch, with False returned and the labels filled
            ' so far left in place.
            x = Dt_APARNIVEL1.Select("COD_NIVEL = 0" & i("CODNIVEL") & "")(0)
            lblNivel.Text = x("TIPO")
            lblProt.Text = x("NIVEL")
            ' The descriptions and factors are blanked first, so a code with no matching row
            ' shows none and its factor counts as 0, not the previous plan's.
            lblTipo.Text = ""
            Label26.Text = ""
            lblConstr.Text = ""
            Label28.Text = ""
            lblCont.Text = ""
            Label30.Text = ""
            lblLoc.Text = ""
            Label32.Text = ""
            lblTop.Text = ""
            Label34.Text = ""
            ' Label26, 28, 30, 32 and 34 take the FATOR of TIPO_OCUP, TIPO_CONSTR, TIPO_EFE,
            ' TIPO_LOC and TIPO_TOP. CalculaNc multiplies these five.
            If Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_OCUP") & "").Length > 0 Then
                w = Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_OCUP") & "")(0)
                lblTipo.Text = w("DESCRICAO")
                Label26.Text = w("FATOR")
            End If

            If Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_CONSTR") & "").Length > 0 Then
                y = Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_CONSTR") & "")(0)
                lblConstr.Text = y("DESCRICAO")
                Label28.Text = y("FATOR")
            End If

            If Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_EFE") & "").Length > 0 Then
                x = Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_EFE") & "")(0)
                lblCont.Text = x("DESCRICAO")
                Label30.Text = x("FATOR")
            End If
            If Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_LOC") & "").Length > 0 Then
                y = Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_LOC") & "")(0)
                lblLoc.Text = y("DESCRICAO")
                Label32.Text = y("FATOR")
            End If

            If Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_TOP") & "").Length > 0 Then
                x = Dt_APARDESCOCUP.Select("COD_DESC = 0" & i("TIPO_TOP") & "")(0)
                lblTop.Text = x("DESCRICAO")
                Label34.Text = x("FATOR")
            End If
            Return True
        Catch ex As Exception
            MsgBox("Ocorrencia de erro : " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rounds up to a whole number by reading the text of nValor, whatever nDigitos is. Only the
    ''' first decimal digit is checked: 3.27 splits into "3" and "27", and "2" gives 4; 3.05 gives
    ''' 3; 7 has no decimals and stays 7.
    ''' </summary>
    Function Arredonda(ByVal nValor As Double, ByVal nDigitos As Integer) As Double
        Dim txt As String
        Dim bCasa As String
        Dim nTamanho As Integer
        Dim i As Integer
        Dim nResult As Double = 0
        Dim nCont As Integer = 0
        Dim lAchei As Boolean = False
        Dim bInteiros As String

        txt = CStr(nValor)

        nTamanho = Len(txt)
        '
        For i = 1 To nTamanho
            ' CStr uses the current culture, so "," or "." counts as the decimal separator.
            If Mid(txt, i, 1) = "," Or Mid(txt, i, 1) = "." Then
                lAchei = True
            Else
                If Not lAchei Then
                    bInteiros = bInteiros & Mid(txt, i, 1)
                Else
                    bCasa = bCasa & Mid(txt, i, 1)
                End If
            End If
        Next
        '
        Select Case Mid(bCasa, 1, 1)
            Case Is = ""
                Arredonda = CDbl(bInteiros)
            Case Is = "0"
                Arredonda = CDbl(bInteiros)
            Case Else
                Arredonda = CDbl(bInteiros) + 1
        End Select
    End Function

    ''' <summary>
    ''' An empty index is written back as 0, which gives Ng 0. For an index of 50, 50^1.25 ≈ 132.96,
    ''' times 0.04 ≈ 5.32, and the first decimal 3 rounds it up to Ng = 6.
    ''' </summary>
    Function CalculaNg()
        If lblIndice.Text = "" Then lblIndice.Text = 0
        Ng = 0.04 * lblIndice.Text ^ 1.25
        Ng = Arredonda(Ng, 2)
        lblNg.Text = Ng & " km²/ano"
        Exit Function
    End Function

    ''' <summary>
    ''' For 20, 10 and 5: 200 + 200 + 100 + 78.54 = 578.54, which Arredonda turns into 579. An empty
    ''' dimension label makes CDbl throw, which ends in CalculateInfo's Catch before Nd and Nc are
    ''' updated.
    ''' </summary>
    Function CalculaAe()
        Ae = (CDbl(lblcomp.Text) * CDbl(lblLarg.Text)) + (2 * CDbl(lblcomp.Text) * CDbl(lblAlt.Text)) + _
                    (2 * CDbl(lblLarg.Text) * CDbl(lblAlt.Text)) + (3.1415 * (CDbl(lblAlt.Text) ^ 2))
        Ae = Arredonda(Ae, 2)
        lblAe.Text = Ae & " m²"
        Exit Function
    End Function

    Function CalculaNd()
        ' Not rounded. Ng 6 and Ae 579 give 6 × 579 × 10^-6 = 0.003474.
        Nd = Ng * Ae * (1 * 10 ^ -6)
        lblNd.Text = Nd & " raios por ano"
        Exit Function
    End Function

    Function CalculaNc()
        Dim A, B, C, D, E As Double

        ' Empty factors become 0 so that CDbl cannot fail. Any zero factor makes Nc 0, which falls
        ' into the last branch.
        If Label26.Text = "" Then Label26.Text = 0
        If Label28.Text = "" Then Label28.Text = 0
        If Label30.Text = "" Then Label30.Text = 0
        If Label32.Text = "" Then Label32.Text = 0
        If Label34.Text = "" Then Label34.Text = 0

        A = CDbl(Label26.Text)
        B = CDbl(Label28.Text)
        C = CDbl(Label30.Text)
        D = CDbl(Label32.Text)
        E = CDbl(Label34.Text)

        Nc = Nd * A * B * C * D * E

        lblNc.Text = Nc & " raios por ano"

        Label49.ForeColor = System.Drawing.Color.Black
        Label50.ForeColor = System.Drawing.Color.Black
        Label51.ForeColor = System.Drawing.Color.Black

        ' Nc ≥ 0.001 marks Label49; a value strictly between 10^-5 and 10^-3 marks Label50; 10^-5
        ' or less, including exactly 10^-5, marks Label51. With Nd 0.003474 and all five factors
        ' 1, Nc is 0.003474 and takes the first branch.
        If Nc >= (1 * 10 ^ -3) Then
            Label49.ForeColor = System.Drawing.Color.Blue
            lblResult.Text = "Como o resultado obtido é " & lblNc.Text & ", a estrutura requer um SPDA"
        ElseIf ((1 * 10 ^ -3) > Nc And (1 * 10 ^ -5) < Nc) Then
            Label50.ForeColor = System.Drawing.Color.Blue
            lblResult.Text = "Como o resultado obtido é " & lblNc.Text & ", o uso de um SPDA " & vbNewLine
            lblResult.Text = lblResult.Text + "deve ser decidida por acordo entre projetista e usuário;" & vbNewLine
        ElseIf Nc <= (1 * 10 ^ -5) Then
            Label51.ForeColor = System.Drawing.Color.Blue
            lblResult.Text = "Como o resultado obtido é " & lblNc.Text & ", a estrutura dispensa um SPDA;"
        End If
        Return True

    End Function

    ''' <summary>
    ''' "ativa" enables the labels and hides PicAlerta; any other text disables them and shows it.
    ''' DoEvents processes pending messages so the picture change appears at once.
    ''' </summary>
    Function FormataCampos(Optional ByRef Tipo As String = "ativa")
        If Tipo = "ativa" Then
            PicAlerta.Visible = False
            System.Windows.Forms.Application.DoEvents()
            Label5.Enabled = True
            Label7.Enabled = True
            Label8.Enabled = True
            Label1.Enabled = True
            Label44.Enabled = True
            Label46.Enabled = True
            Label40.Enabled = True
            Label41.Enabled = True
            Label42.Enabled = True
            Label43.Enabled = True
            Label48.Enabled = True
            Label49.Enabled = True
            Label50.Enabled = True
            Label51.Enabled = True
            Label55.Enabled = True
            lblResult.Enabled = True
            lblNg.Enabled = True
            lblNc.Enabled = True
            lblNd.Enabled = True
            lblAe.Enabled = True
            lblcomp.Enabled = True
            lblLarg.Enabled = True
            lblAlt.Enabled = True

        Else
            PicAlerta.Visible = True
            System.Windows.Forms.Application.DoEvents()
            Label5.Enabled = False
            Label7.Enabled = False
            Label8.Enabled = False
            Label1.Enabled = False
            Label44.Enabled = False
            Label46.Enabled = False
            Label40.Enabled = False
            Label41.Enabled = False
            Label42.Enabled = False
            Label43.Enabled = False
            Label48.Enabled = False
            Label49.Enabled = False
            Label50.Enabled = False
            Label51.Enabled = False
            Label55.Enabled = False
            lblResult.Enabled = False
            lblNg.Enabled = False
            lblNc.Enabled = False
            lblNd.Enabled = False
            lblAe.Enabled = False
            lblcomp.Enabled = False
            lblLarg.Enabled = False
            lblAlt.Enabled = False


        End If
        Return True

    End Function

    ''' <summary>
    ''' Opens frmImp modally through the shared frm_Imp variable, which is cleared once it closes.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        frm_Imp = New frmImp
        frm_Imp.ShowDialog()
        frm_Imp = Nothing
    End Sub

    ''' <summary>
    ''' Checks in turn for an empty combo, a refused plan type and a blank selection. Only these
    ''' checks return False; a caught error still returns True. The four calculations must keep
    ''' their order because each reads fields set by the ones before it.
    ''' </summary>
    Function CalculateInfo() As Boolean
        Try
            If cboPlano.Items.Count <= 0 Then
                MsgBox("Não existem planos cadastrados. Cadastre um plano válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
                cboPlano.Focus()
                Return False
            End If
            If IndTipo_Plano = 3 Or IndTipo_Plano = 9 Or IndTipo_Plano = 10 Then
                MsgBox("Cálculos não efetuados para os tipos de planos selecionados !", MsgBoxStyle.Information, "Cálculos não válidos")
                Return False
            End If
            If Trim(cboPlano.SelectedValue & "") = "" Then
                MsgBox("Informe um plano válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
                cboPlano.Focus()
                Return False
            End If

            Call CalculaNg()
            Call CalculaAe()
            Call CalculaNd()
            Call CalculaNc()
            '
        Catch ex As Exception
            MsgBox("Ocorrência de erro - Calculando dados - " & ex.Message, MsgBoxStyle.Information, "Erro")
        End Try
        Return True
    End Function

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        CalculateInfo()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call CallHelp()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing the form closes it and releases it directly.
        Me.Dispose(True)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        frm_DadosGeral = New frmDadosGeral
        With frm_DadosGeral
            .ShowDialog()
            ' Sair disposes the form; under Mono its list holds no selected plan and its box raises TextChanged for Nothing.
            If Not .IsDisposed Then .txtCodProj.Text = cboPlano.SelectedValue
        End With
        frm_DadosGeral = Nothing
    End Sub

    Private Sub cboPlano_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPlano.KeyPress
        AutoComplete(cboPlano, e, True, Nothing, False)
    End Sub

    Private Sub cboPlano_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlano.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Every selection change reloads the plan labels. The results are cleared only when the code
    ''' differs from UltimoPlano.
    ''' </summary>
    Private Sub cboPlano_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlano.SelectedValueChanged
        BuscaDados()
    End Sub

    Private Sub lblcomp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblcomp.KeyPress
        ' The three dimension boxes share the same Trata_Keypress arguments, and their text
        ' reaches CalculaAe through CDbl.
        Call Trata_Keypress(e, True, False, True, False, False, False)
    End Sub

    Private Sub lblcomp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcomp.TextChanged

    End Sub

    Private Sub lblLarg_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblLarg.KeyPress
        Call Trata_Keypress(e, True, False, True, False, False, False)
    End Sub

    Private Sub lblLarg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLarg.TextChanged

    End Sub

    Private Sub lblAlt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblAlt.KeyPress
        Call Trata_Keypress(e, True, False, True, False, False, False)
    End Sub

    Private Sub lblAlt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAlt.TextChanged

    End Sub
End Class
