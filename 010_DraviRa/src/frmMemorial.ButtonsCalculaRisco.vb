' Handles the memorial form's buttons and builds its risk memorial text. CalculaRisco loads the
' structure row, its zones, its energy and data lines, any adjacent structure and several lookup
' tables over the OleDb connection. It writes a structure header into the full memorial, copies
' that header into the simplified memorial and fills the annex box. It then runs
' CalcMemorial_Resultado once per zone, saves and displays R1 to R4, and appends the same
' conclusion to both memorials. Data moves between steps through fields such as Dr_ESTRUT,
' Dr_ZONA, the Dt_ApwrSpda_* tables and the frm_* form references, not through parameters.
Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form

#Region "VARIAVEIS DO FORMULARIO"


    ''' <summary>
    ''' Shared, so one value serves every instance of frmMemorial; btnSpda_Click passes it to
    ''' frmParaRaio instead of the instance ID_Estrut.
    ''' </summary>
    Private Shared mVar_Id_Estrut As Integer
    ''' <summary>
    ''' Shared like the id; CalculaRisco compares it with "estrutura_memorial" to decide whether the
    ''' Previous button is offered.
    ''' </summary>
    Private Shared mVar_TypeForm As String

#End Region


#Region "BOTOES PADROES DE OPERACAO NO FORMULARIO"

    Private Sub btnVarZero_Click(sender As Object, e As EventArgs) Handles btnVarZero.Click

        ' Toggles instead of setting a fixed value, so one button both opens and closes the
        ' variables panel.
        pnlVariaveis.Visible = Not pnlVariaveis.Visible

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Only hides the config panel; btnConfig_Click is the handler that can show it again.
        pnlConfig.Visible = False

    End Sub

    Private Sub btnConfig_Click(sender As Object, e As EventArgs) Handles btnConfig.Click

        pnlConfig.Visible = Not pnlConfig.Visible

    End Sub

    Private Sub btnDraw_Click(sender As Object, e As EventArgs) Handles btnDraw.Click

        'Carrega os calculos do memorial 
        If rdoCompleto.Checked = True Then
            ' The full radio button selects the complete output and any other choice selects the
            ' simplified one; both print routines are expected to read the text built by
            ' CalculaRisco.
            PrintInfo()
        Else
            PrintInfoSimplificado()
        End If

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        PrintReport()

    End Sub

    Private Sub btnSpda_Click(sender As Object, e As EventArgs) Handles btnSpda.Click

        ' A new frmParaRaio is built on every click, so no state from an earlier session carries
        ' over.
        frm_ParaRaio = New frmParaRaio
        frm_ParaRaio.ID_Estrut = mVar_Id_Estrut
        ' ShowDialog blocks here until the user closes the lightning-protection form, so the
        ' reference is cleared only after that form is done.
        frm_ParaRaio.ShowDialog()
        frm_ParaRaio = Nothing

    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click

        ' Reuses an existing zones form when there is one, so its state survives going back and
        ' forth.
        If frm_Zonas Is Nothing Then
            frm_Zonas = New frmZonas
        End If

        ' Hides this form instead of closing it, so the memorial stays in memory and can be shown
        ' again.
        Me.Visible = False
        ' Passes the id before making the form visible, so the zones form already has it when it
        ' appears.
        frm_Zonas.ID_Estrut = ID_Estrut
        frm_Zonas.Visible = True

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' Setting Cancel first means a caller that opened this form with ShowDialog receives
        ' Cancel as the result.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub

    Private Sub RdoVisCompleto_CheckedChanged(sender As Object, e As EventArgs) Handles RdoVisCompleto.CheckedChanged

        ' Shows only the full memorial box; the simplified box is hidden so the two never appear
        ' at the same time.
        txtMemorial.Visible = True
        TxtMemorialSimplificado.Visible = False

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RdoVisSimplificado.CheckedChanged

        ' Mirror of the full-view handler: the simplified box is shown and the full box is hidden.
        txtMemorial.Visible = False
        TxtMemorialSimplificado.Visible = True

    End Sub

#End Region

#Region "CALCULOS / CARREGAMENTO DOS DADOS"

    Private Sub chkread_CheckedChanged(sender As Object, e As EventArgs) Handles chkread.CheckedChanged

        ' Checking the box unlocks the adjusted text and both memorial boxes for hand editing;
        ' unchecking locks all three again.
        If chkread.Checked = True Then

            txtAjustado.ReadOnly = False
            txtMemorial.ReadOnly = False
            TxtMemorialSimplificado.ReadOnly = False

        Else

            txtAjustado.ReadOnly = True
            txtMemorial.ReadOnly = True
            TxtMemorialSimplificado.ReadOnly = True

        End If

    End Sub

    ''' <summary>
    ''' Returns True after the memorial is fully built and saved, and False if any step throws,
    ''' because the Catch logs the error and does not rethrow it. The structure must already be
    ''' present in Dt_ApwrSpda_Estrut, and it needs one energy line and one data line, or the
    ''' first-row access throws and the call ends with False.
    ''' </summary>
    Public Function CalculaRisco() As Boolean
        'Carrega os dados da estrutura 
        Dim Dt_Zona As New DataTable

        'INICIA CONTADOR DE ZONAS
        Dim NumZonas As Integer = 0
        ' All loading, calculation and text building sit inside one Try, so a failure at any step
        ' ends in the same logged False result.
        Try

            ' On a recalculation the form is hidden for the whole run; this method does not show
            ' it again.
            If mVar_EhRecalculo = True Then
                Me.Visible = False
            End If

            'DEFINE VARIAVEIS DE RISCO PADRAO
            R1 = 0
            ' All four values are zeroed before the zone loop, so a second call to CalculaRisco
            ' starts from 0 instead of reusing the last results.
            R2 = 0
            R3 = 0
            R4 = 0


            ' Only the "estrutura_memorial" mode hides Previous; every other value of
            ' mVar_TypeForm keeps it visible.
            If mVar_TypeForm = "estrutura_memorial" Then
                btnPrevious.Visible = False
            Else
                btnPrevious.Visible = True
            End If

            'INICIA TEXTO DE AVISO 
            lblStatus.Text = "Carregando os dados cadastrados..."
            ' The work below runs on the UI thread and blocks painting, so the explicit Refresh
            ' calls are what make the status text appear before the queries start.
            lblStatus.Refresh()
            Me.Refresh()

            'LIMPA CAMPO DE INFORMAÇÕES
            txtMemorial.Text = ""

            ' The tolerable-value labels are filled from My.Settings defaults at the start of
            ' every run, and the conclusion text later quotes these labels.
            lblR1.Text = ReturnStringPot(My.Settings.R1_Default.ToString, True)
            lblR2.Text = ReturnStringPot(My.Settings.R2_Default.ToString, True)
            lblR3.Text = ReturnStringPot(My.Settings.R3_Default.ToString, True)
            lblR4.Text = ReturnStringPot(My.Settings.R4_Default.ToString, True)

            lblR1_Rec.Text = ReturnStringPot(My.Settings.R1_Default.ToString, True)
            lblR2_Rec.Text = ReturnStringPot(My.Settings.R2_Default.ToString, True)
            lblR3_Rec.Text = ReturnStringPot(My.Settings.R3_Default.ToString, True)
            lblR4_Rec.Text = ReturnStringPot(My.Settings.R4_Default.ToString, True)

            'DEFINE LINHAS COM INFORMAÇÕES AUXILIARES DA ESTRUTURA
            Dr_ESTRUT = Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & ID_Estrut)(0)

            'FILTRA ZONAS 
            Dim EstruturaAdapter As New OleDb.OleDbDataAdapter("Select * From APWRSPDA_ZONA WHERE ID_ESTRUT = ?", Component_Library.ConnApower_)
            ' OleDb matches "?" placeholders by position, not by name, so parameters must be added
            ' in placeholder order; the "@" name is only a label.
            EstruturaAdapter.SelectCommand.Parameters.AddWithValue("@ID_ESTRUT", ID_Estrut)
            ' Fill adds every zone row of the structure; the count of these rows becomes NumZonas
            ' and sets how many times the zone loop runs.
            EstruturaAdapter.Fill(Dt_Zona)


            'DEFINE LINHAS COM INFORMAÇÕES AUXILIARES DA ESTRUTURA
            Dim Dt_LinhaEnergia As New DataTable
            'FILTRA LINHAS DE ENERGIA 
            EstruturaAdapter = Nothing
            EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_LINHAS WHERE Id_Estrut = ? And Idt_TipoLinha = 'E'", Component_Library.ConnApower_)
            EstruturaAdapter.SelectCommand.Parameters.AddWithValue("@Id_Estrut", Dr_ESTRUT("ID_ESTRUT"))
            EstruturaAdapter.Fill(Dt_LinhaEnergia)
            ' Only the first energy line row is kept; with no such row this access throws and
            ' control goes to the Catch.
            Dr_LINHAENERGIA = Dt_LinhaEnergia(0)


            'DEFINE LINHAS COM DADOS 
            Dim Dt_LinhaDados As New DataTable
            'FILTRA LINHAS DE DADOS 
            EstruturaAdapter = Nothing
            EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_LINHAS WHERE Id_Estrut = ? And Idt_TipoLinha = 'D'", Component_Library.ConnApower_)
            EstruturaAdapter.SelectCommand.Parameters.AddWithValue("@Id_Estrut", Dr_ESTRUT("ID_ESTRUT"))
            EstruturaAdapter.Fill(Dt_LinhaDados)
            ' As with energy, only the first data line row is used, and a structure with no data
            ' line fails the whole calculation.
            Dr_LINHADADOS = Dt_LinhaDados(0)

            'TRAZ CAMPOS DE apwrspda_c8 
            If Dt_ApwrSpda_C8 Is Nothing Then
                ' C8, C12, B6 and B9 are created once if missing and then filled again on every
                ' call, unlike B2 and B7 below.
                Dt_ApwrSpda_C8 = New DataTable
            End If
            EstruturaAdapter = Nothing
            EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_C8", Component_Library.ConnApower_)
            EstruturaAdapter.Fill(Dt_ApwrSpda_C8)

            'TRAZ CAMPOS DE apwrspda_c12 
            If Dt_ApwrSpda_C12 Is Nothing Then
                Dt_ApwrSpda_C12 = New DataTable
            End If
            EstruturaAdapter = Nothing
            EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_C12", Component_Library.ConnApower_)
            EstruturaAdapter.Fill(Dt_ApwrSpda_C12)

            'TRAZ CAMPOS DE apwrspda_B6 
            If Dt_ApwrSpda_B6 Is Nothing Then
                Dt_ApwrSpda_B6 = New DataTable
            End If
            EstruturaAdapter = Nothing
            EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_B6", Component_Library.ConnApower_)
            EstruturaAdapter.Fill(Dt_ApwrSpda_B6)

            'TRAZ CAMPOS DE apwrspda_b9 
            If Dt_ApwrSpda_B9 Is Nothing Then
                Dt_ApwrSpda_B9 = New DataTable
            End If
            EstruturaAdapter = Nothing
            EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_B9", Component_Library.ConnApower_)
            EstruturaAdapter.Fill(Dt_ApwrSpda_B9)

            'INICIA VARIAVEIS PARA VERIFICAR SE ESTRUTURA TEM ESTRUTURAS ADJUACENETS 
            Dim Dt_EstAdj As New DataTable
            EstruturaAdapter = Nothing
            EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_ESTRUTADJ WHERE Id_Estrut = ?", Component_Library.ConnApower_)
            EstruturaAdapter.SelectCommand.Parameters.AddWithValue("@Id_Estrut", Dr_ESTRUT("ID_ESTRUT"))
            ' Adjacent structures are optional, so this query may return no rows without causing
            ' an error.
            EstruturaAdapter.Fill(Dt_EstAdj)

            ''VERIFICA SE ESTRUTURA TEM ESTRUTURAS ADJUACENETS
            If Dt_EstAdj.Rows.Count > 0 Then
                ' Only the first adjacent record is used; Dr_ESTRUTADJ is Nothing when there is
                ' none, so code that reads it has to handle both cases.
                Dr_ESTRUTADJ = Dt_EstAdj(0)
            Else
                Dr_ESTRUTADJ = Nothing
            End If

            ''DEFINE O NUMERO TOTAL DE ZONAS
            NumZonas = Dt_Zona.Rows.Count

            'INICI LINHA DE SEPARACAO 
            Dim Linha As String = ""

            'INCIA VERIFICAÇÃO PARA TABELA DE APWRSPDA_B2 
            Dim RecriaTab As Boolean = False

            ' B2 is loaded only when the table is missing or empty, so once it holds rows it is
            ' reused by later calls without another query.
            If Dt_ApwrSpda_B2 Is Nothing Then
                Dt_ApwrSpda_B2 = New DataTable
                RecriaTab = True
            Else
                If Dt_ApwrSpda_B2.Rows.Count <= 0 Then
                    RecriaTab = True
                End If
            End If

            If RecriaTab = True Then
                EstruturaAdapter = Nothing
                EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_B2", Component_Library.ConnApower_)
                EstruturaAdapter.Fill(Dt_ApwrSpda_B2)
            End If


            'INCIA VERIFICAÇÃO PARA TABELA DE APWRSPDA_B7
            RecriaTab = False

            ' B7 follows the same load-only-if-missing-or-empty rule as B2.
            If Dt_ApwrSpda_B7 Is Nothing Then
                Dt_ApwrSpda_B7 = New DataTable
                RecriaTab = True
            Else
                If Dt_ApwrSpda_B7.Rows.Count <= 0 Then
                    RecriaTab = True
                End If
            End If

            If RecriaTab = True Then
                EstruturaAdapter = Nothing
                EstruturaAdapter = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_B7", Component_Library.ConnApower_)
                EstruturaAdapter.Fill(Dt_ApwrSpda_B7)
            End If


            'CRIA O MEMORIAL INICIAL COM OS DADOS DA ESTRUTURA
            With txtMemorial
                ' The full memorial header is built from Dr_ESTRUT fields; txtMemorial was emptied
                ' earlier, so this text starts the memorial.
                .Text &= My.Settings.SeparatorTextError & vbCrLf
                .Text &= "DADOS DA ESTRUTURA" & vbCrLf
                .Text &= "Descrição do plano: " & Dr_ESTRUT("DES_ESTRUT").ToString & vbCrLf & vbCrLf
                .Text &= "DIMENSÕES " & vbCrLf
                .Text += "Comprimento: " & Dr_ESTRUT("NUM_COMPR").ToString & " (m)   /   Largura : " & Dr_ESTRUT("NUM_LARG") & " (m)  /  Altura : " & Dr_ESTRUT("NUM_ALT") & " (m) " & vbCrLf
                .Text &= "O plano possui estrutura adjacente: " & Dr_ESTRUT("IDT_ADJA").ToString & vbCrLf
                .Text &= "Densidade de descargas: " & Dr_ESTRUT("ID_DENDES").ToString & vbCrLf
                .Text &= "Quantidade de zonas (regiões) cadastradas:" & NumZonas.ToString & vbCrLf
                .Text += "Valor da estrutura: " & Dr_ESTRUT("NUM_VALORESTRUT").ToString & "  /  Número de pessoa(s) atendida(s):" & Dr_ESTRUT("NUM_QUANTPES").ToString & vbCrLf
                ' Adds the warning line only when the field equals exactly "SIM"; any other value
                ' just prints the field on the next line.
                If Dr_ESTRUT("IDT_HOSP") = "SIM" Then
                    .Text &= "Atenção!  A opção de hospital/risco de explosão foi selecionada. Pela norma, os cálculos de R1 e R4 sempre considera os parâmetros Rc, Rm, Rz e Rw para os resultados. Quando não está selecionada está opção no cadastro da estrutura, os mesmos não são considerados..." & vbCrLf
                End If
                .Text &= "Hospital / Risco de explosão: " & Dr_ESTRUT("IDT_HOSP").ToString & vbCrLf & vbCrLf
                .Text &= "DETALHES DA PROTEÇÃO ATUAL" & vbCrLf

                ' The B2 description is looked up by ID_SPDA; with no matching row the text reads
                ' "Não informada" instead of failing.
                If Dt_ApwrSpda_B2.Select("ID_B2 = " & Dr_ESTRUT("ID_SPDA")).Length <= 0 Then
                    .Text &= "Característica da estrutura: Não informada" & vbCrLf
                Else
                    .Text &= "Característica da estrutura: " & Dt_ApwrSpda_B2.Select("ID_B2 = " & Dr_ESTRUT("ID_SPDA"))(0)("DES_B2").ToString & vbCrLf
                End If

                ' The protection value is looked up the same way, B7 by ID_DPS, with the same "Não
                ' informada" fallback.
                If Dt_ApwrSpda_B7.Select("ID_B7 = " & Dr_ESTRUT("ID_DPS")).Length <= 0 Then
                    .Text &= "Valor de DPS projetado: Não informada" & vbCrLf
                Else
                    .Text &= "Valor de DPS projetado: " & Dt_ApwrSpda_B7.Select("ID_B7 = " & Dr_ESTRUT("ID_DPS"))(0)("DES_NP").ToString & vbCrLf
                End If

                .Text &= My.Settings.SeparatorTextError & vbCrLf & vbCrLf
            End With

            ' The simplified memorial receives a copy of the finished header, so both memorials
            ' open with identical structure data and then grow apart.
            TxtMemorialSimplificado.Text = txtMemorial.Text


            With txtAnexo
                ' The first assignment uses = instead of &=, which replaces the previous annex
                ' text; each run therefore rebuilds the annex from scratch.
                .Text = Linha & "MEMORIAL - SPDA (Cálculos e riscos Norma 5419-2015)" & vbCrLf & vbCrLf
                .Text &= Linha & "Segue abaixo o detalhamento dos cálculos e variáveis a serem impressas. A seguir temos as informações detalhadas de cada variavél." & vbCrLf
                .Text &= Linha & "Após os detalhes, será visualizado os resultados para cada uma das zonas cadastradas na estrutura." & vbCrLf & vbCrLf
                .Text &= Linha & "RISCOS E VARIÁVEIS:" & vbCrLf & vbCrLf
                .Text &= Linha & "(S1) Análise dos componentes de risco devido às descargas atmosféricas na estrutura" & vbCrLf
                .Text &= Linha & "(RA) Componente relacionado a ferimentos a seres vivos por choque elétrico" & vbCrLf
                .Text &= Linha & "(RB) Componente relacionado a danos físicos" & vbCrLf
                .Text &= Linha & "(RC) Componente relacionado à falha de sistemas internos" & vbCrLf
                .Text &= Linha & "-------------" & vbCrLf
                .Text &= Linha & "(S2) Análise dos componentes de risco devido às descargas atmosféricas perto da estrutura" & vbCrLf
                .Text &= Linha & "(RM) Componente relacionado à falha dos sistemas internos" & vbCrLf
                .Text &= Linha & "-------------" & vbCrLf
                .Text &= Linha & "(S3) Análise dos componentes de risco devido às descargas atmosféricas em uma linha conectada à estrutura" & vbCrLf
                .Text &= Linha & "Observação : Se a linha tiver mais de uma seção (ver 6.8), os valores de RU, RV e RW são a soma dos valores relevantes de RU, RV e RW para cada seção da linha. " & vbCrLf
                .Text &= Linha & "As seções a serem consideradas são aquelas entre a estrutura e o primeiro nó." & vbCrLf
                .Text &= Linha & "(RU) Componente relacionado a ferimentos a seres vivos por choque elétrico" & vbCrLf
                .Text &= Linha & "(RV) Componente relacionado a danos físicos " & vbCrLf
                .Text &= Linha & "(RW) Componente relacionado à falha dos sistemas internos" & vbCrLf
                .Text &= Linha & "-------------" & vbCrLf & vbCrLf
                .Text &= Linha & "Análise dos componentes de risco devido às descargas atmosféricas perto de uma linha conectada à estrutura (S4)" & vbCrLf
                .Text &= Linha & "Observação : Se a linha tiver mais de uma seção, o valor de RZ é a soma dos componentes relevantes de RZ para cada seção da linha. As seções a serem consideradas" & vbCrLf
                .Text &= Linha & "são aquelas entre a estrutura e o primeiro nó." & vbCrLf
                .Text &= Linha & "(RZ) Componente relacionado à falha dos sistemas internos" & vbCrLf
            End With

            'INICIA CALCULOS 
            For Each Dr_ZONA In Dt_Zona.Rows
                ' On each pass the current zone row is bound to Dr_ZONA and CalcMemorial_Resultado
                ' is called with no arguments; with zero zones the loop body never runs.
                CalcMemorial_Resultado()
            Next


            'SALVA OS DADOS DO MEMORIAL 
            Dim ArrayVar As New ArrayList()
            ' The values are stored in the fixed order R1, R2, R3, R4, and SaveReg receives them
            ' in that order.
            ArrayVar.Add(R1)
            ArrayVar.Add(R2)
            ArrayVar.Add(R3)
            ArrayVar.Add(R4)

            SaveReg(ArrayVar)

            ' ConfigRisco runs before the conclusion is written, so the lblRes labels quoted below
            ' hold whatever that call leaves in them.
            ConfigRisco(R1, R2, R3, R4)


            With txtMemorial
                ' The same conclusion block is appended to both memorials; a wording change here
                ' should also be made in the simplified block below.
                .Text &= vbCrLf & LinhaDivisoria & vbCrLf
                'Conclusao do memorial 
                .Text &= "Cálculos dos riscos efetuado com sucesso. Caso tenha cadastrado mais de uma zona no seu cálculo, o resultado final sempre será as somas de todas as zonas calculadas. "
                .Text &= "Este memorial foi gerado considerando um número total de " & Dt_Zona.Rows.Count & " zona(s). Maiores informações sobre os cálculos visualizar a parte de "
                .Text &= "anexos deste memorial..." & vbCrLf & vbCrLf

                .Text &= LinhaDivisoriaConclusao & vbCrLf

                'FINALIZA O MEMORIAL COM TODOS OS RESULTADOS
                .Text &= "RESULTADOS SOBRE OS RISCOS - (CONSIDERANDO TODAS AS ZONAS): " & vbCrLf
                .Text &= "Resultado de R1 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz   (Risco de perda de vida humana):" & vbCrLf
                ' Each result pairs the tolerable label set from My.Settings at the start with the
                ' calculated label set after the zone loop.
                .Text &= "Valor tolerável: " & lblR1.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR1.Text & vbCrLf & vbCrLf

                .Text &= "Resultado de R2 = Rb + Rc + Rm + Rv + Rw + Rz   (Risco de perda de serviço ao público):" & vbCrLf
                .Text &= "Valor tolerável: " & lblR2.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR2.Text & vbCrLf & vbCrLf

                .Text &= "Resultado de R3 =  Rb + Rv   (Risco de perda de patrimonial cultural ):" & vbCrLf
                .Text &= "Valor tolerável: " & lblR3.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR3.Text & vbCrLf & vbCrLf

                .Text &= "Resultado de R4 =  Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz   (Risco de perda de valores econômicos ):" & vbCrLf
                .Text &= "Valor tolerável: " & lblR4.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR4.Text & vbCrLf & vbCrLf

            End With

            With TxtMemorialSimplificado
                ' Copy of the full-memorial conclusion, kept in step so that both views end with
                ' the same results.
                .Text &= vbCrLf & LinhaDivisoria & vbCrLf
                'Conclusao do memorial 
                .Text &= "Cálculos dos riscos efetuado com sucesso. Caso tenha cadastrado mais de uma zona no seu cálculo, o resultado final sempre será as somas de todas as zonas calculadas. "
                .Text &= "Este memorial foi gerado considerando um número total de " & Dt_Zona.Rows.Count & " zona(s). Maiores informações sobre os cálculos visualizar a parte de "
                .Text &= "anexos deste memorial..." & vbCrLf & vbCrLf

                .Text &= LinhaDivisoriaConclusao + vbCrLf

                'FINALIZA O MEMORIAL COM TODOS OS RESULTADOS
                .Text &= "RESULTADOS SOBRE OS RISCOS - (CONSIDERANDO TODAS AS ZONAS): " & vbCrLf
                .Text &= "Resultado de R1 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz   (Risco de perda de vida humana):" & vbCrLf
                .Text &= "Valor tolerável: " & lblR1.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR1.Text & vbCrLf & vbCrLf

                .Text &= "Resultado de R2 = Rb + Rc + Rm + Rv + Rw + Rz   (Risco de perda de serviço ao público):" & vbCrLf
                .Text &= "Valor tolerável: " & lblR2.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR2.Text & vbCrLf & vbCrLf

                .Text &= "Resultado de R3 =  Rb + Rv   (Risco de perda de patrimonial cultural ):" & vbCrLf
                .Text &= "Valor tolerável: " & lblR3.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR3.Text & vbCrLf & vbCrLf

                .Text &= "Resultado de R4 =  Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz   (Risco de perda de valores econômicos ):" & vbCrLf
                .Text &= "Valor tolerável: " & lblR4.Text & vbCrLf
                .Text &= "Risco calculado: " & lblResR4.Text & vbCrLf & vbCrLf

            End With

            ' A recalculation sends the results to ConfigRisco_Recalc and shows the
            ' adjusted-results panel on frm_Memorial, which may be a different instance from Me.
            If mVar_EhRecalculo = True Then
                If Not frm_Memorial Is Nothing Then
                    ConfigRisco_Recalc(R1, R2, R3, R4)
                    With frm_Memorial
                        .pnLResultAjust.Visible = True
                    End With
                End If
            Else
                'SE FOR O CASO, ALTERA O CAMPO DE AJUSTES DO MEMORIAL
                If frm_Memorial.txtAjustado.Text = "" Then
                    frm_Memorial.txtAjustado.Text = "Não foram utilizados cálculos adicionais para o cálculo da estrutura em questão." & vbCrLf
                    frm_Memorial.txtAjustado.Text &= "Caso seja necessário, clique em 'Calculo SPDA' e altere os dados do DPS utilizado no projeto. Após alterar e salvar o DPS a ser utilizado, os dados serão atualizados nos campos abaixos..." & vbCrLf & vbCrLf
                    frm_Memorial.txtAjustado.Text &= ""
                End If
            End If

            Return True
        Catch ex As Exception
            'SE DER ERRO EM ALGUM DADO, REGISTRA O ERRO COM AVISO 
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar as informações do Memorial - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmMoLoad", False, "", "suporte@support.example", False)
            Return False
        Finally
            ' Finally runs on success and on failure alike, so this status text and the zone count
            ' appear in both cases; the count is 0 when the failure came before the zones were
            ' counted.
            lblStatus.Text = "Dados do memorial calculados com sucesso !" & vbCr &
                             "Numeros de zonas utilizadas : " & NumZonas

        End Try
    End Function

#End Region

End Class
