' Evaluates four lightning-risk totals (R1 to R4) and shows whether each stays within a tolerated
' limit. Calc_R1, Calc_R2 and Calc_R3 each build an ArrayList of component risks followed by their
' sum. CalcMemorial_Resultado reads those lists by fixed index to write the report text into
' txtMemorial and add each sum into the R1..R4 totals kept outside these methods. ConfigRisco and
' ConfigRisco_Recalc then compare each total against its My.Settings default and colour the result
' labels. The index layout written by the Calc_ functions must match the indexes read in
' CalcMemorial_Resultado.
Imports System.Windows.Forms
Imports Galravan.Library.Log
Imports System.Data
Imports Galravan.Library.DB

Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the four result labels on the frm_Memorial instance and mirrors the same text and
    ''' colour onto frm_ParaRaio's labels when that form exists. The parameters are unnamed Decimal
    ''' totals; the return value is a boxed Boolean because the function has no As clause.
    ''' </summary>
    Public Function ConfigRisco_Recalc(ByVal R1 As Decimal, ByVal R2 As Decimal, ByVal R3 As Decimal, ByVal R4 As Decimal)
        Try

            ' With no memorial form open there are no labels to update, so the method reports
            ' False without touching frm_ParaRaio either.
            If frm_Memorial Is Nothing Then
                Return False
            Else

                With frm_Memorial
                    '   ------------------------- REGRAS DO CALCULO DE RISCO -----------------------------------
                    ' - Se o resultado for menor que o RISCO TOLERADO, está PROTEGIDO
                    ' - Se o resultado for maior que o RISCO TOLERADO, está EM RISCO
                    '   ----------------------------------------------------------------------------------------
                    .lblResR1_Rec.Text = "R1: Não calculado..."
                    ' Each label is first reset to black "not calculated" text, so an exception
                    ' partway through leaves the remaining labels in this neutral state rather
                    ' than showing stale results.
                    .lblResR1_Rec.ForeColor = System.Drawing.Color.Black
                    .lblResR2_Rec.Text = "R2: Não calculado..."
                    .lblResR2_Rec.ForeColor = System.Drawing.Color.Black
                    .lblResR3_Rec.Text = "R3: Não calculado..."
                    .lblResR3_Rec.ForeColor = System.Drawing.Color.Black
                    .lblResR4_Rec.Text = "R4: Não calculado..."
                    .lblResR4_Rec.ForeColor = System.Drawing.Color.Black

                    ' A strict less-than test: a value equal to the tolerated default counts as
                    ' protected (blue). For example, with a setting of 1E-05, R1 = 2E-05 is shown
                    ' in red as still at risk, and R1 = 1E-05 is shown in blue.
                    If My.Settings.R1_Default < R1 Then
                        .lblResR1_Rec.Text = "Resultado = " & ReturnStringPot(R1, True) & "  (A estrutura ainda corre risco...)"
                        .lblResR1_Rec.ForeColor = System.Drawing.Color.Red
                        ' frm_ParaRaio is checked separately on every line because it may be
                        ' closed while the memorial form is open; its labels carry no _Rec suffix.
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR1.Text = "Resultado = " & ReturnStringPot(R1, True) & "  (A estrutura ainda corre risco...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR1.ForeColor = System.Drawing.Color.Red
                    Else
                        .lblResR1_Rec.Text = "Resultado = " & ReturnStringPot(R1, True) & "  (Estrutura protegida...)"
                        .lblResR1_Rec.ForeColor = System.Drawing.Color.Blue
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR1.Text = "Resultado = " & ReturnStringPot(R1, True) & "  (Estrutura protegida...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR1.ForeColor = System.Drawing.Color.Blue
                    End If

                    If My.Settings.R2_Default < R2 Then
                        .lblResR2_Rec.Text = "Resultado = " & ReturnStringPot(R2, True) & "  (A estrutura ainda corre risco...)"
                        .lblResR2_Rec.ForeColor = System.Drawing.Color.Red
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR2.Text = "Resultado = " & ReturnStringPot(R2, True) & "  (A estrutura ainda corre risco...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR2.ForeColor = System.Drawing.Color.Red

                    Else
                        .lblResR2_Rec.Text = "Resultado = " & ReturnStringPot(R2, True) & "  (Estrutura protegida...)"
                        .lblResR2_Rec.ForeColor = System.Drawing.Color.Blue
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR2.Text = "Resultado = " & ReturnStringPot(R2, True) & "  (Estrutura protegida...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR2.ForeColor = System.Drawing.Color.Blue

                    End If

                    If My.Settings.R3_Default < R3 Then
                        .lblResR3_Rec.Text = "Resultado = " & ReturnStringPot(R3, True) & "  (A estrutura ainda corre risco...)"
                        .lblResR3_Rec.ForeColor = System.Drawing.Color.Red
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR3.Text = "Resultado = " & ReturnStringPot(R3, True) & "  (A estrutura ainda corre risco...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR3.ForeColor = System.Drawing.Color.Red

                    Else
                        .lblResR3_Rec.Text = "Resultado = " & ReturnStringPot(R3, True) & "  (Estrutura protegida...)"
                        .lblResR3_Rec.ForeColor = System.Drawing.Color.Blue
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR3.Text = "Resultado = " & ReturnStringPot(R3, True) & "  (Estrutura protegida...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR3.ForeColor = System.Drawing.Color.Blue

                    End If

                    If My.Settings.R4_Default < R4 Then
                        .lblResR4_Rec.Text = "Resultado = " & ReturnStringPot(R4, True) & "  (A estrutura ainda corre risco...)"
                        .lblResR4_Rec.ForeColor = System.Drawing.Color.Red
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR4.Text = "Resultado = " & ReturnStringPot(R4, True) & "  (A estrutura ainda corre risco...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR4.ForeColor = System.Drawing.Color.Red

                    Else
                        .lblResR4_Rec.Text = "Resultado = " & ReturnStringPot(R4, True) & "  (Estrutura protegida...)"
                        .lblResR4_Rec.ForeColor = System.Drawing.Color.Blue
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR4.Text = "Resultado = " & ReturnStringPot(R4, True) & "  (Estrutura protegida...)"
                        If Not frm_ParaRaio Is Nothing Then frm_ParaRaio.lblResR4.ForeColor = System.Drawing.Color.Blue


                    End If

                End With
                ' True means the labels were written, not that the structure is protected; the red
                ' or blue colours carry that outcome.
                Return True
            End If

        Catch ex As System.Exception

            ' Any failure is logged through the shared error library under the name "CalcRisco"
            ' and reported to the caller as False.
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição na hora de validar os dados dos riscos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalcRisco", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same comparison as ConfigRisco_Recalc, but it writes only to this form's own result labels
    ''' and never touches frm_ParaRaio.
    ''' </summary>
    Public Function ConfigRisco(ByVal R1 As Decimal, ByVal R2 As Decimal, ByVal R3 As Decimal, ByVal R4 As Decimal)
        Try

            '   ------------------------- REGRAS DO CALCULO DE RISCO -----------------------------------
            ' - Se o resultado for menor que o RISCO TOLERADO, está PROTEGIDO
            ' - Se o resultado for maior que o RISCO TOLERADO, está EM RISCO
            '   ----------------------------------------------------------------------------------------
            lblResR1.Text = "R1: Não calculado..."
            ' Labels start from a black "not calculated" state so a failure mid-way does not leave
            ' results from an earlier run on screen.
            lblResR1.ForeColor = System.Drawing.Color.Black
            lblResR2.Text = "R2: Não calculado..."
            lblResR2.ForeColor = System.Drawing.Color.Black
            lblResR3.Text = "R3: Não calculado..."
            lblResR3.ForeColor = System.Drawing.Color.Black
            lblResR4.Text = "R4: Não calculado..."
            lblResR4.ForeColor = System.Drawing.Color.Black

            Dim _ConfigOK As Boolean = True
            ' A total strictly above its My.Settings tolerated value is marked red (at risk);
            ' equal or lower is marked blue (protected).
            If My.Settings.R1_Default < R1 Then
                lblResR1.Text = "Resultado = " & ReturnStringPot(R1, True) & "  (A estrutura ainda corre risco...)"
                lblResR1.ForeColor = System.Drawing.Color.Red
                _ConfigOK = False
            Else
                lblResR1.Text = "Resultado = " & ReturnStringPot(R1, True) & "  (Estrutura protegida...)"
                lblResR1.ForeColor = System.Drawing.Color.Blue
            End If

            If My.Settings.R2_Default < R2 Then
                lblResR2.Text = "Resultado = " & ReturnStringPot(R2, True) & "  (A estrutura ainda corre risco...)"
                lblResR2.ForeColor = System.Drawing.Color.Red
                _ConfigOK = False
            Else
                lblResR2.Text = "Resultado = " & ReturnStringPot(R2, True) & "  (Estrutura protegida...)"
                lblResR2.ForeColor = System.Drawing.Color.Blue
            End If

            If My.Settings.R3_Default < R3 Then
                lblResR3.Text = "Resultado = " & ReturnStringPot(R3, True) & "  (A estrutura ainda corre risco...)"
                lblResR3.ForeColor = System.Drawing.Color.Red
                _ConfigOK = False
            Else
                lblResR3.Text = "Resultado = " & ReturnStringPot(R3, True) & "  (Estrutura protegida...)"
                lblResR3.ForeColor = System.Drawing.Color.Blue
            End If

            If My.Settings.R4_Default < R4 Then
                lblResR4.Text = "Resultado = " & ReturnStringPot(R4, True) & "  (A estrutura ainda corre risco...)"
                lblResR4.ForeColor = System.Drawing.Color.Red
                _ConfigOK = False
            Else
                lblResR4.Text = "Resultado = " & ReturnStringPot(R4, True) & "  (Estrutura protegida...)"
                lblResR4.ForeColor = System.Drawing.Color.Blue
            End If

            ' Returns True whenever all four labels were written, whatever colours they ended up
            ' with.
            Return True

        Catch ex As System.Exception

            ' Logged under "CalcRisco", the same name used by ConfigRisco_Recalc, so log entries
            ' do not tell the two methods apart.
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição na hora de validar os dados dos riscos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalcRisco", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds the calculation report by appending text to txtMemorial for the current zone row
    ''' Dr_ZONA. It computes R1, R2, R3 and R4 in that order and adds each total into the R1..R4
    ''' values held outside this method. Because it appends and adds, repeated calls extend the text
    ''' and accumulate the totals; any reset must happen before calling. It returns True on success
    ''' and False after logging any exception.
    ''' </summary>
    Public Function CalcMemorial_Resultado()

        ' These lists are replaced by the lists returned from the Calc_ functions; the New
        ' instances only give them a value before the Try.
        Dim _arrRiscoR1 As New ArrayList
        Dim _arrRiscoR2 As New ArrayList
        Dim _arrRiscoR3 As New ArrayList
        Dim _arrRiscoR4 As New ArrayList
        Try
            '---- Rotina do cálculo do risco R1  -------
            _arrRiscoR1 = Calc_R1()
            ' Calc_R1 returns Nothing on error, so the index reads below would throw and the Catch
            ' would log and return False, leaving the memorial partly written.
            With txtMemorial
                .Text &= "Resultados da zona: " & Dr_ZONA.Item("DES_ZONA").ToString & vbCrLf & vbCrLf
                .Text &= "Cálculo do R1 (Perda de vida humana ou ferimentos permanentes) relacionados a zona cadastrada..." & vbCrLf
                .Text &= "Análise dos componentes de risco devido às descargas atmosféricas na estrutura (S1)" & vbCrLf
                ' Indexes 0 to 7 of the R1 list are, in order, RA, RB, RC, RM, RU, RV, RW and RZ,
                ' matching the order Calc_R1 adds them.
                .Text &= "Resultado do RA: " & ReturnStringPot(_arrRiscoR1(0), True) & vbCrLf
                .Text &= "Resultado do RB: " & ReturnStringPot(_arrRiscoR1(1), True) & vbCrLf
                .Text &= "Resultado do RC: " & ReturnStringPot(_arrRiscoR1(2), True) & vbCrLf & vbCrLf
                .Text &= "Análise dos componentes de risco devido às descargas atmosféricas perto da estrutura (S2)" & vbCrLf
                .Text &= "Resultado do RM: " & ReturnStringPot(_arrRiscoR1(3), True) & vbCrLf & vbCrLf
                .Text &= "Análise dos componentes de risco devido às descargas atmosféricas em uma linha conectada à estrutura (S3)" & vbCrLf
                .Text &= "Resultado do Ru: " & ReturnStringPot(_arrRiscoR1(4), True) & vbCrLf
                .Text &= "Resultado do Rv : " & ReturnStringPot(_arrRiscoR1(5), True) & vbCrLf
                .Text &= "Resultado do Rw : " & ReturnStringPot(_arrRiscoR1(6), True) & vbCrLf & vbCrLf
                .Text &= "Análise dos componentes de risco devido às descargas atmosféricas perto de uma linha conectada à estrutura (S4)" & vbCrLf
                .Text &= "Resultado do RZ : " & ReturnStringPot(_arrRiscoR1(7), True) & vbCrLf & vbCrLf
                .Text &= "Resultado R1 - Formula de R1 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz" & vbCrLf
                ' Index 8 holds the sum chosen by Calc_R1, which may leave out Rc, Rm, Rw and Rz
                ' even though the line above prints the full formula.
                .Text &= "RESULTADO DE R1 = " & ReturnStringPot(_arrRiscoR1(8), True) & vbCrLf & vbCrLf
            End With
            ' Adds the R1 sum into the running R1 only when all nine entries are present;
            ' otherwise R1 is left unchanged.
            If _arrRiscoR1.Count >= 9 Then R1 += _arrRiscoR1(8) Else R1 += 0

            '---- Rotina do cálculo do risco R2  -------
            _arrRiscoR2 = Calc_R2()
            ' LinhaDivisoria is written before each of the R2, R3 and R4 sections to separate them
            ' in the report.
            With txtMemorial
                .Text &= LinhaDivisoria & vbCrLf
                ' Calc_R2 returns a single message string when the zone has IDT_L2 = "N", so a
                ' list of one or fewer entries means R2 was not applied to this zone.
                If _arrRiscoR2.Count <= 1 Then  ' ---- se for no cadastro da zona, no campo IDT_L2 igual a N
                    .Text &= "Cálculo do R2 (Risco de Perda de Serviço ao Público (R2))" & vbCrLf
                    .Text &= "RESULTADO DE R2 = Desconsiderado no cadastro da zona" & vbCrLf & vbCrLf
                Else
                    .Text &= "Cálculo do R2 (Risco de Perda de Serviço ao Público (R2))" & vbCrLf
                    .Text &= "R2 = Rb + Rc + Rm + Rv + Rw + Rz" & vbCrLf
                    ' Indexes 0 to 5 of the R2 list are Rb, Rc, Rm, Rv, Rw and Rz, and index 6 is
                    ' their sum.
                    .Text &= "Resultado do Rb : " & ReturnStringPot(_arrRiscoR2(0), True) & vbCrLf
                    .Text &= "Resultado do Rc : " & ReturnStringPot(_arrRiscoR2(1), True) & vbCrLf
                    .Text &= "Resultado do Rm : " & ReturnStringPot(_arrRiscoR2(2), True) & vbCrLf
                    .Text &= "Resultado do Rv : " & ReturnStringPot(_arrRiscoR2(3), True) & vbCrLf
                    .Text &= "Resultado do Rw : " & ReturnStringPot(_arrRiscoR2(4), True) & vbCrLf
                    .Text &= "Resultado do Rz : " & ReturnStringPot(_arrRiscoR2(5), True) & vbCrLf
                    .Text &= "RESULTADO DE R2 = " & ReturnStringPot(_arrRiscoR2(6), True) & vbCrLf & vbCrLf
                End If
            End With
            ' A one-entry "not applied" list fails the Count check, so nothing is added to R2 for
            ' zones that exclude it.
            If _arrRiscoR2.Count >= 7 Then R2 += _arrRiscoR2(6) Else R2 += 0

            '---- Rotina do cálculo do risco R3  -------
            _arrRiscoR3 = Calc_R3()
            ' Calc_R3 has no "not applied" case, so this section always reads indexes 0 to 2: Rb,
            ' Rv and their sum.
            With txtMemorial
                .Text &= LinhaDivisoria & vbCrLf
                .Text &= "Cálculo do R3 (Risco de Perda de patrimônio Cultural (R3))" & vbCrLf
                .Text &= "R3 = Rb + Rv" & vbCrLf & vbCrLf
                .Text &= "Resultado do Rb : " & ReturnStringPot(_arrRiscoR3(0), True) & vbCrLf
                .Text &= "Resultado do Rv : " & ReturnStringPot(_arrRiscoR3(1), True) & vbCrLf
                .Text &= "RESULTADO DE R3 = " & ReturnStringPot(_arrRiscoR3(2), True) & vbCrLf & vbCrLf
            End With
            ' Adds the R3 sum at index 2 into the running R3.
            If _arrRiscoR3.Count >= 3 Then R3 += _arrRiscoR3(2) Else R3 += 0

            '---- Rotina do cálculo do risco R4  -------
            _arrRiscoR4 = Calc_R4()
            With txtMemorial
                .Text &= LinhaDivisoria & vbCrLf
                .Text &= "Cálculo do R4 (Risco de Perda de valor econômico (R4))" & vbCrLf
                ' A list of one or fewer entries means R4 was excluded for this zone, mirroring
                ' the R2 test above.
                If _arrRiscoR4.Count <= 1 Then
                    .Text &= "RESULTADO DE R4 = Desconsiderado no cadastro da zona" & vbCrLf & vbCrLf
                Else
                    ' HospitalEstrutRisco picks the full eight-term formula. This must agree with
                    ' how the R4 sum at index 8 was built, or the printed formula will not match
                    ' the printed result.
                    If HospitalEstrutRisco() Then    ' ---- monta memorial baseado no que é hospital ou tem risco de explosivo
                        .Text &= "R4 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz" & vbCrLf & vbCrLf
                        .Text &= "Resultado do Ra : " & ReturnStringPot(_arrRiscoR4(0), True) & vbCrLf
                        .Text &= "Resultado do Rb : " & ReturnStringPot(_arrRiscoR4(1), True) & vbCrLf
                        .Text &= "Resultado do Rc : " & ReturnStringPot(_arrRiscoR4(2), True) & vbCrLf
                        .Text &= "Resultado do Rm : " & ReturnStringPot(_arrRiscoR4(3), True) & vbCrLf
                        .Text &= "Resultado do Ru : " & ReturnStringPot(_arrRiscoR4(4), True) & vbCrLf
                        .Text &= "Resultado do Rv : " & ReturnStringPot(_arrRiscoR4(5), True) & vbCrLf
                        .Text &= "Resultado do Rw : " & ReturnStringPot(_arrRiscoR4(6), True) & vbCrLf
                        .Text &= "Resultado do Rz : " & ReturnStringPot(_arrRiscoR4(7), True) & vbCrLf
                        .Text &= "RESULTADO DE R4 = " & ReturnStringPot(_arrRiscoR4(8), True) & vbCrLf & vbCrLf
                    Else        ' ---- se não, monta com algumas parcelas como não consideradas
                        ' In this branch only indexes 0, 1, 4 and 5 (Ra, Rb, Ru, Rv) are printed;
                        ' the other components are listed as not considered, but their slots are
                        ' still skipped by index.
                        .Text &= "R4 = Ra + Rb + Ru + Rv" & vbCrLf & vbCrLf
                        .Text &= "Resultado do Ra : " & ReturnStringPot(_arrRiscoR4(0), True) & vbCrLf
                        .Text &= "Resultado do Rb : " & ReturnStringPot(_arrRiscoR4(1), True) & vbCrLf
                        .Text &= "Resultado do Rc : " & " Não considerada!" & vbCrLf
                        .Text &= "Resultado do Rm : " & " Não considerada!" & vbCrLf
                        .Text &= "Resultado do Ru : " & ReturnStringPot(_arrRiscoR4(4), True) & vbCrLf
                        .Text &= "Resultado do Rv : " & ReturnStringPot(_arrRiscoR4(5), True) & vbCrLf
                        .Text &= "Resultado do Rw : " & " Não considerada! " & vbCrLf
                        .Text &= "Resultado do Rz : " & " Não considerada! " & vbCrLf
                        .Text &= "Atenção! Por não ser hospital ou estrutura com risco de explosão, as variáveis (Rc,Rm,Rz e Rw) não são consideradas no cálculo conforme a norma!" & vbCrLf
                        ' The R4 total is read from index 8 in both branches, so the R4 list keeps
                        ' all eight component slots before its sum.
                        .Text &= "RESULTADO DE R4 = " & ReturnStringPot(_arrRiscoR4(8), True) & vbCrLf & vbCrLf
                    End If
                End If
            End With
            ' Adds the index-8 R4 total into the running R4; an excluded-zone list of one entry
            ' adds nothing.
            If _arrRiscoR4.Count >= 8 Then R4 += _arrRiscoR4(8) Else R4 += 0

            Return True

        Catch ex As Exception

            ' Logs under "CalcMemorial_Resultado" and returns False. Text already appended to
            ' txtMemorial and totals already added stay as they are.
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição ao gerar as informações do Memorial - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalcMemorial_Resultado", False, "", "suportetecnico@fornecedor.example", False)
            Return False

        End Try

    End Function

    '// cálculo do R1 - perda de vida humana e ferimento permanentes
    Public Function Calc_R1()
        ' Components are held as Object and summed with late binding, so each Calc_ function may
        ' return any numeric type that supports +.
        Dim _Ra As Object, _Rb As Object, _Rc As Object, _Rm As Object, _Ru As Object, _Rv As Object, _Rw As Object, _Rz As Object
        ' The sum is a Double, so it is stored at index 8 as a Double even when the components are
        ' Decimal.
        Dim _Soma_R1 As Double = 0.0
        Dim _arrRiscoR1 As New ArrayList
        Try
            ' calcula o RA
            _Ra = Calc_RA()
            ' The Add order fixes the index layout 0 to 7 (RA, RB, RC, RM, RU, RV, RW, RZ) that
            ' CalcMemorial_Resultado reads.
            _arrRiscoR1.Add(_Ra)

            ' calcula o RB
            _Rb = Calc_RB("r1")
            ' Calc_RB and Calc_RV receive "r1" here, while R2 and R3 call their own _R2 and _R3
            ' variants instead.
            _arrRiscoR1.Add(_Rb)

            ' calcula o RC
            _Rc = Calc_RC()
            _arrRiscoR1.Add(_Rc)

            ' calcula o RM
            _Rm = Calc_RM()
            _arrRiscoR1.Add(_Rm)

            ' calcula o RU
            _Ru = Calc_RU
            _arrRiscoR1.Add(_Ru)

            ' calcula o RV
            _Rv = Calc_RV("r1")
            _arrRiscoR1.Add(_Rv)

            ' calcula o RW
            _Rw = Calc_RW
            _arrRiscoR1.Add(_Rw)

            ' calcula o RZ
            _Rz = Calc_RZ
            _arrRiscoR1.Add(_Rz)

            ' calcula o R1
            ' o cálculo muda caso seja hospital ou estrutura com risco, conforme abaixo.
            ' " R1 = Ra + Rb + Rc + Rm + Ru(d1) + Rv + Rw(d1) + Rz(d1) "
            ' " R1= Ra + Rb + Ru(d1) + Rv "
            If HospitalEstrutRisco() Then
                ' Hospital or risk structures sum all eight components.
                _Soma_R1 = _Ra + _Rb + _Rc + _Rm + _Ru + _Rv + _Rw + _Rz
            Else
                ' Other structures sum only Ra, Rb, Ru and Rv; Rc, Rm, Rw and Rz are still stored
                ' in the list but left out of the total. For example, Ra = 1E-06, Rb = 2E-06, Ru =
                ' 0 and Rv = 3E-06 give R1 = 6E-06 whatever Rc holds.
                _Soma_R1 = _Ra + _Rb + _Ru + _Rv
            End If
            ' The sum goes last, at index 8, where callers expect the R1 total.
            _arrRiscoR1.Add(_Soma_R1)

            Return _arrRiscoR1

        Catch ex As Exception

            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_R1", False, "", "suportetecnico@fornecedor.example", False)
            ' Returning Nothing, not an empty list, makes any caller that indexes the result throw
            ' in turn.
            Return Nothing

        End Try

    End Function

    '// cálculo do R2 - falha de serviço ao público
    Public Function Calc_R2()
        ' Public-service risk uses six components and has no RA or RU term.
        Dim _Rb As Object, _Rc As Object, _Rm As Object, _Rv As Object, _Rw As Object, _Rz As Object
        Dim _Soma_R2 As Double = 0.0
        Dim _arrRiscoR2 As New ArrayList
        Try
            ' A zone flagged "N" in IDT_L2 gets a one-item list holding only a message string;
            ' callers detect this by Count, not by type.
            If Dr_ZONA.Item("IDT_L2") = "N" Then
                _arrRiscoR2.Add("Não aplicado - Desconsiderado no cadastro da Zona")
                Return _arrRiscoR2
            End If

            ' calcula o RB
            _Rb = Calc_RB_R2()
            ' The Add order gives indexes 0 to 5 for Rb, Rc, Rm, Rv, Rw and Rz, which
            ' CalcMemorial_Resultado prints in the same order.
            _arrRiscoR2.Add(_Rb)

            ' calcula o RC
            _Rc = Calc_RC_R2()
            _arrRiscoR2.Add(_Rc)

            ' calcula o RM
            _Rm = Calc_RM_R2()
            _arrRiscoR2.Add(_Rm)

            ' calcula o RV
            _Rv = Calc_RV_R2()
            _arrRiscoR2.Add(_Rv)

            ' calcula o RW
            _Rw = Calc_RW_R2()
            _arrRiscoR2.Add(_Rw)

            ' calcula o RZ
            _Rz = Calc_RZ_R2()
            _arrRiscoR2.Add(_Rz)

            ' calcula o R2
            ' R2 = Rb + Rc + Rm + Rv + Rw + Rz
            _Soma_R2 = _Rb + _Rc + _Rm + _Rv + _Rw + _Rz

            ' The total is placed at index 6, the position the R2 section reads and adds into R2.
            _arrRiscoR2.Add(_Soma_R2)
            Return _arrRiscoR2

        Catch ex As Exception

            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_R2", False, "", "suportetecnico@fornecedor.example", False)
            ' On error the caller receives Nothing instead of a list.
            Return Nothing

        End Try

    End Function

    '// cálculo do R3 - perda de patrimônio
    Public Function Calc_R3()
        ' Cultural-heritage risk uses only the RB and RV components, each computed by its own _R3
        ' variant.
        Dim _Rb As Object, _Rv As Object
        Dim _Soma_R3 As Double = 0.0
        Dim _arrRiscoR3 As New ArrayList
        Try

            '// cálculo do RB
            _Rb = Calc_RB_R3()
            _arrRiscoR3.Add(_Rb)

            '// cálculo do RV
            _Rv = Calc_RV_R3()
            _arrRiscoR3.Add(_Rv)
            '// cálculo do R3
            _Soma_R3 = _Rb + _Rv
            ' Layout is Rb at 0, Rv at 1 and their Double sum at 2; for example, Rb = 4E-06 and Rv
            ' = 1E-06 give 5E-06 at index 2.
            _arrRiscoR3.Add(_Soma_R3)

            Return _arrRiscoR3

        Catch ex As Exception

            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_R3", False, "", "suportetecnico@fornecedor.example", False)
            ' Returns Nothing after logging, so the R3 section of CalcMemorial_Resultado then
            ' throws on its first index read and is caught there.
            Return Nothing

        End Try

    End Function

End Class
