Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports Galravan.Library.Relato
Imports Galravan.Library.Db
Imports Microsoft.Reporting.WinForms

Imports Galravan.Library.Component
Imports Galravan.CadSolution.Table
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Ra = Nd * Pa * La.
    ''' </summary>
    Public Function Calc_RA() As Double

        Dim NumRa As Double = 0
        Dim NumND As Double = 0
        Dim NumPA As Double = 0
        Dim NumLA As Double = 0

        Try

            NumND = Calc_ND()
            NumPA = Calc_PA()
            NumLA = Calc_LA()

            ' Each factor returns 0 on any caught error, so a failure in any of Nd, Pa or La makes
            ' Ra 0. Only the error log tells that apart from a genuine zero risk.
            NumRa = NumND * NumPA * NumLA
            Return NumRa

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RA", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Rt is read from table C3 by the zone's ID_C3.
    ''' </summary>
    Public Function Calc_RT() As Decimal

        Dim v_Rt As Decimal = New Decimal()

        Try

            Dim DrSelect As DataRow

            ' The lookup table is read once and then reused for every later call on this form.
            If Dt_ApwrSpda_C3 Is Nothing Then
                Dt_ApwrSpda_C3 = New DataTable
                Dim DaReader As New OleDbDataAdapter("Select * From APWRSPDA_C3", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_C3)
            End If

            ' Select(...)(0) throws when no row matches ID_C3, and so does a DBNull ID in the
            ' filter. The Catch then logs the error and returns 0, so a missing lookup zeroes the
            ' risk rather than stopping the calculation.
            DrSelect = Dt_ApwrSpda_C3.Select("ID_C3 = " & Dr_ZONA("ID_C3"))(0)

            v_Rt = DrSelect("NUM_RT")

            Return v_Rt

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RT", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Lt is a fixed value and is not read from any table.
    ''' </summary>
    Public Function Calc_LT() As Decimal
        Dim v_Lt As Decimal = New Decimal()

        Try

            v_Lt = 0.01D
            Return v_Lt

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_LT", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' La = (Rt * Lt) * (Nz / Nt) * (Tz / 8760). It reads Nz, Nt and Tz straight from the rows, so
    ''' its audit notes are tagged Ra/Ru.
    ''' </summary>
    Public Function Calc_LA() As Double
        Dim ResultLa As Double = 0
        Dim NumRt As Double = 0
        Dim NumLt As Double = 0
        Dim NumNz As Double = 0
        Dim NumNt As Double = 0
        Dim NumTz As Double = 0

        Try
            NumRt = Calc_RT()
            NumLt = Calc_LT()
            NumNz = Dr_ZONA("NUM_PESSOA")

            ' The zero checks only write audit notes and never stop the calculation. Each call
            ' writes the note again.
            If NumNz = 0 Then SaveRegAudit("Ra/Ru", " (Rt * Lt) * (Nz / Nt) * (Tz / 8760)", "Número de pessoas (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas como 0")

            NumNt = Dr_ESTRUT("NUM_QUANTPES")
            If NumNt = 0 Then SaveRegAudit("Ra/Ru", " (Rt * Lt) * (Nz / Nt) * (Tz / 8760)", "Número total de pessoas do plano (Estrutura)", "0", "Campo informado no formulário de cadastro e manutenção de planos como 0")

            NumTz = Dr_ZONA("NUM_TEMPO_EXP")
            If NumTz = 0 Then SaveRegAudit("Ra/Ru", " (Rt * Lt) * (Nz / Nt) * (Tz / 8760)", "Tempo de exposição em local perigoso (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas como 0")

            ' Only Nt is guarded. Double division by zero gives Infinity or NaN instead of
            ' throwing, so without this return the result would carry Infinity or NaN. Zero Nz or
            ' Tz just makes La 0, after the audit entries above.
            If NumNt = 0 Then Return 0

            ' For example, Rt = 0.01, Lt = 0.01, Nz = 10, Nt = 100 and Tz = 876 give 0.0001 * 0.1
            ' * 0.1 = 0.000001. 8760 is the number of hours in a year, so Tz / 8760 is the yearly
            ' fraction of exposure.
            ResultLa = (NumRt * NumLt) * (NumNz / NumNt) * (NumTz / 8760)

            Return ResultLa
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_LA", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Nd is the yearly number of strikes on the structure. It is built from flash density, the
    ''' location factor Cd from table A1, and the collection area.
    ''' </summary>
    Public Function Calc_ND() As Double

        Dim ResultNd, I_f As Double
        Dim DrSelect As DataRow
        Dim DaReader As OleDbDataAdapter

        Try

            I_f = Dr_ESTRUT("ID_DENDES") 'Densidade de descargas (Ng)

            If I_f = 0 Then SaveRegAudit("Ra/Rb/Rc", "Nd = Ng x Ad x Cd x 10^-6", "Densidade de descargas (Estrutura)", "0", "Informar um valor para o campo de densidade de descargas no cadastro do plano a proteger!")

            ' A1 is reloaded only when it has no rows. It is never created here, so it must
            ' already exist before this call.
            If Dt_ApwrSpda_A1.Rows.Count <= 0 Then
                DaReader = New OleDbDataAdapter("Select * From ApwrSpda_A1", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_A1)
                DaReader = Nothing
            End If

            DrSelect = Dt_ApwrSpda_A1.Select("ID_A1 = " & Dr_ESTRUT("ID_FATORLOCAL"))(0)

            Dim ageNum_Cd As Double = DrSelect("NUM_CD") 'Fator de localização (Cd) - (Apwr_Spda Tabela A.1)
            ' Collection area uses 3 * H around the footprint. For L = 10, W = 20, H = 5: 200 + 2
            ' * 15 * 30 + PI * 15^2 = 200 + 900 + 706.86, about 1806.86.
            Dim NumArea As Double = (Dr_ESTRUT("NUM_COMPR") * Dr_ESTRUT("NUM_LARG")) + (2 * (3 * Dr_ESTRUT("NUM_ALT")) * (Dr_ESTRUT("NUM_COMPR") + Dr_ESTRUT("NUM_LARG"))) + (Math.PI * ((3 * Dr_ESTRUT("NUM_ALT")) ^ 2)) 'Increase area (A)

            If NumArea = 0 Then SaveRegAudit("Ra/Rb/Rc", "Ad = L * W + 2 * (3 * H) * (L + W) + PI * (3 * H)2", "Cálculo ND (Estrutura)", "0", "Verificar se os campos comprimento/largura/altura da estrutura podem estar zeradas!")

            Dim CalcND As Double

            ' Nd = Ng * Cd * Ad * 10^-6. With Ng = 4, Cd = 1 and Ad = 1806.86, Nd is about
            ' 0.00723.
            ResultNd = I_f * ageNum_Cd * NumArea * 0.000001

            CalcND = ResultNd

            Return CalcND
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_ND", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    'Nome Método:Calc_PA() 'Padronizado
    'Objetivo: Utilizado para definir a probabilidade de uma descarga atmosférica ocasionar choques
    Public Function Calc_PA() As Double
        Dim PaResult As Double = 0
        Dim ResultPTA, ResultPB As Double

        Try
            'ARQUIVO - B1 - APWR_SPDA_B1
            'VARIÁVEL - PTA 

            ResultPTA = Calc_PTA()
            ResultPB = Calc_PB()

            ' Pa = PTA * PB, so a zero from either lookup gives Pa = 0.
            PaResult = (ResultPTA * ResultPB)

            Return PaResult
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_PA", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    Public Function Calc_PTA() As Double

        Dim intListB1 As Double
        Dim DrSelect As DataRow
        Dim DaReader As OleDbDataAdapter
        Dim ResultPTA As Double
        Dim Bex As Boolean = False
        Try


            ' B1 and B2 are reloaded when the cached table is missing or empty. C2 to C6 are
            ' loaded only when Nothing, so an empty result stays cached for the life of the form.
            If Dt_ApwrSpda_B1 Is Nothing Then
                Bex = True
                Dt_ApwrSpda_B1 = New DataTable()
            ElseIf Dt_ApwrSpda_B1.Rows.Count <= 0 Then
                Bex = True
            End If
            If Bex = True Then
                DaReader = New OleDbDataAdapter("Select * From ApwrSpda_B1", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_B1)
                DaReader = Nothing
            End If
            DrSelect = Dt_ApwrSpda_B1.Select("ID_B1 = " & Dr_ZONA("ID_B1"))(0)

            intListB1 = DrSelect("NUM_B1") ' Pegar o valor de B1 (Apwr_Spda Tabela B1)

            If intListB1 = 0 Then SaveRegAudit("Ra", "Cálculo PTA", "Proteção contra choque (Zonas)", "0", "Campo informado da norma foi 'Restrições físicas ou estrutura do edifício utilizada como subsistema de descida, de valor 0'")

            ResultPTA = intListB1

            Return ResultPTA
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_PB", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Pb is looked up in table B2 by the structure's protection system ID.
    ''' </summary>
    Public Function Calc_PB() As Decimal
        Dim DrSelect As DataRow
        Dim DaReader As OleDbDataAdapter
        Dim NumPb As Decimal = New Decimal()
        Dim Bex As Boolean = False

        Try
            'A_PB = Probabilidade de uma descarga em uma estrutura provocar um choque devido a tensões de toque e de passo (PB) - (Apwr_Spda Tabela A.Rp)
            'a) Máxima Segurança (classe 1),
            'b) Alta Segurança (classe 2),
            'c) Segurança Normal (classe 3),
            'd) Segurança Normal (classe 4),

            If Dt_ApwrSpda_B2 Is Nothing Then
                Bex = True
                Dt_ApwrSpda_B2 = New DataTable()
            ElseIf Dt_ApwrSpda_B2.Rows.Count <= 0 Then
                Bex = True
            End If
            If Bex = True Then
                DaReader = New OleDbDataAdapter("Select * From ApwrSpda_B2", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_B2)
                DaReader = Nothing
            End If

            ' In recalculation mode the protection system ID comes from ID_SPDA_REC instead of
            ' ID_SPDA.
            If mVar_EhRecalculo Then
                If Dt_ApwrSpda_B2.Select("ID_B2 = 0" & Dr_ESTRUT("ID_SPDA_REC")).Length > 0 Then
                    DrSelect = Dt_ApwrSpda_B2.Select("ID_B2 = " & Dr_ESTRUT("ID_SPDA_REC"))(0)
                Else
                    DrSelect = Nothing
                End If
            Else
                DrSelect = Dt_ApwrSpda_B2.Select("ID_B2 = " & Dr_ESTRUT("ID_SPDA"))(0)
            End If

            ' When recalculation finds no row, DrSelect is Nothing and Pb stays at its initial 0,
            ' with no error and no audit entry.
            If DrSelect IsNot Nothing Then
                NumPb = DrSelect("NUM_PB")
            End If
            Return NumPb
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_PB", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Rp is read from table C4 by the zone's ID_C4. A value of 0 zeroes every Lb that uses it.
    ''' </summary>
    Public Function Calc_RP() As Decimal
        Dim DrSelect As DataRow
        Dim DaReader As OleDbDataAdapter
        Dim Num_C4 As Decimal

        Try
            ' Rp - Redução dos Danos físicos por meio de medidas para proteção contra incêndios.
            ' Carga de incêndio
            'Rp = 1 -  não proteção,
            '0,5 - quando válido um atributo, como extintores, sistema de detecção de incêndio, sistema de alarme de incêndio, hidrantes, compartimentos contra fogo, rotas de fuga e compartimentos contra fogo;
            '0,2 - quando mais de um atributo é válido, observando os requisitos da norma citada acima;
            '0,05 - hhen um sistema automático de extinção de incêndio é aplicado (válido para chuveiros automáticos);
            '0,02 - quando mais de um sistema é válido (chuveiros e bombeiro do corpo de bombeiros).
            ' Pegar o valor de Rp (Apwr_Spda Tabela C4) Depende da norma não espeficica número)
            If Dt_ApwrSpda_C4 Is Nothing Then
                Dt_ApwrSpda_C4 = New DataTable()
                DaReader = New OleDbDataAdapter("Select * From APWRSPDA_C4", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_C4)
                DaReader = Nothing
            End If
            DrSelect = Dt_ApwrSpda_C4.Select("ID_C4 = " & Dr_ZONA("ID_C4"))(0)
            Num_C4 = DrSelect("NUM_C4")

            If Num_C4 = 0 Then SaveRegAudit("Rb/Rv", "Cálculo RP", "Proteção contra incêndios (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas como 0")

            Return Num_C4
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_PB", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    Public Function Calc_RF() As Decimal
        Dim DrSelect As DataRow
        Dim DaReader As OleDbDataAdapter
        Dim Num_C5 As Decimal

        Try

            'Riscos de incêndio – Leva em conta as características do risco de incêndio (Apwr_Spda Tabela C5)
            'Explosão ou incêndio – Nenhum
            'Explosão ou Incêndio – Baixo
            'Explosão ou Incêndio – Normal
            'Explosão ou Incêndio – Alto

            If Dt_ApwrSpda_C5 Is Nothing Then
                Dt_ApwrSpda_C5 = New DataTable()
                DaReader = New OleDbDataAdapter("Select * From APWRSPDA_C5", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_C5)
                DaReader = Nothing
            End If


            ' Rf is read from table C5 by the zone's ID_C5. A risk of "none" stores 0, which
            ' zeroes Lb.
            DrSelect = Dt_ApwrSpda_C5.Select("ID_C5 = " & Dr_ZONA("ID_C5"))(0)
            Num_C5 = DrSelect("NUM_RF")

            If Num_C5 = 0 Then SaveRegAudit("Rb/Rv", "Cálculo RF", "Risco de incêndio (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas foi 'Explosão ou incêndio - Nenhum' de valor 0 na norma")

            Calc_RF = Num_C5
            Return Calc_RF
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RF", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    'Objetivo: Utilizado para definir o fator de impacto sobre os elementos prejudiciais
    Public Function Calc_Hz() As Double

        Try
            Dim NumCodigoFc As Double
            Dim DrSelect As DataRow
            Dim DaReader As OleDbDataAdapter

            If Dt_ApwrSpda_C6 Is Nothing Then
                Dt_ApwrSpda_C6 = New DataTable()
                DaReader = New OleDbDataAdapter("Select * From APWRSPDA_C6", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_C6)
                DaReader = Nothing
            End If

            ' Hz is read from table C6 by the zone's ID_C6. Unlike Rp and Rf, a zero here is not
            ' audited.
            DrSelect = Dt_ApwrSpda_C6.Select("ID_C6 = " & Dr_ZONA("ID_C6"))(0)

            NumCodigoFc = DrSelect("NUM_C6")  ' Pegar o valor do campo Hz da zona "Fator de impacto" (APWR_SPDA Tabela C6)

            Calc_Hz = NumCodigoFc

            Return Calc_Hz
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_PB", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Picks the loss table by type: "r1" uses C2, "r2" uses C8 and "r4" uses C12. Only C2 is
    ''' loaded by this method, and only the "r1" branch audits a zero value.
    ''' </summary>
    Public Function Calc_LF(ByVal [Type] As String) As Single
        Dim DrSelect As DataRow
        Dim DaReader As OleDbDataAdapter
        Dim ValueLf As Single

        Try

            'Lf - Valores típicos de perda física de planos expostos a danos físicos
            'Lf valores = d1-priorizado pela gerencia,
            'Lf - valores não aplicáveis = 0 -
            'Lf valores  - extremidades da cúpula de neve antes que a neve esteja agregada 

            If Dt_ApwrSpda_C2 Is Nothing Then

                Dt_ApwrSpda_C2 = New DataTable()
                DaReader = New OleDbDataAdapter("Select * From APWRSPDA_C2", ConnApower_)
                DaReader.Fill(Dt_ApwrSpda_C2)
                DaReader = Nothing
            End If


            If [Type] = "r1" Then
                DrSelect = Dt_ApwrSpda_C2.Select("ID_C2 = " & Dr_ZONA("ID_C2_LF"))(0)
                ValueLf = DrSelect("NUM_C2")
                If ValueLf = 0 Then SaveRegAudit("Rb/Rv", "Cálculo LF", "Valor de perda típico (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas foi 'Não aplicável' de valor 0 na norma")
            ElseIf [Type] = "r2" Then
                DrSelect = Dt_ApwrSpda_C8.Select("ID_C8 = " & Dr_ZONA("ID_C2_LF_PUB"))(0)
                ValueLf = DrSelect("NUM_C8")
            ElseIf [Type] = "r4" Then
                DrSelect = Dt_ApwrSpda_C12.Select("ID_C12 = " & Dr_ZONA("ID_C2_LF_VAL"))(0)
                ValueLf = DrSelect("NUM_C12") '0.1-1000
            Else
                ValueLf = 0.1
            End If

            Return ValueLf
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_LF", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' There is no Try here. A DBNull or non-numeric field raises an exception to the caller, whose
    ''' Catch returns 0. The same applies to Calc_Tz and Calc_Nt.
    ''' </summary>
    Public Function Calc_Nz() As Double

        Calc_Nz = Dr_ZONA("NUM_PESSOA") '  Número total de pessoas na zona
        If Calc_Nz = 0 Then SaveRegAudit("Rb/Rc/Rv/Rw/Rz", "Cálculo Nz", "Quantidade de pessoas (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas foi de valor 0.")

    End Function

    Public Function Calc_Tz() As Double
        Calc_Tz = Dr_ZONA("NUM_TEMPO_EXP") '  Tempo medido em horas por ano que existe a presença das pessoas
        If Calc_Tz = 0 Then SaveRegAudit("Rb/Rc/Rv/Rw/Rz", "Cálculo Tz", "Tempo de exposição local perigoso (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas foi de valor 0.")

    End Function

    Public Function Calc_Nt() As Double

        Calc_Nt = Dr_ESTRUT("NUM_QUANTPES") '  Número total de pessoas
        If Calc_Nt = 0 Then SaveRegAudit("Rb/Rc/Rv/Rw/Rz", "Cálculo Nt", "Quantidade de pessoas (Estrutura)", "0", "Campo informado no formulário de cadastro e manutenção de planos (estruturas) foi de valor 0.")

    End Function

    'Nome Método:Calc_LB() 'Padronizado
    'Objetivo: Utilizado para definir a perda de danos físicos correspondente a um ponto de impacto
    '''<summary>
    '''RP - Redução da perda eventual de medidas de proteção contra incêndio
    '''RF - Probabilidade de um dano físico
    '''Hz - Fator aumentativo de perdas em função da presença de perigos especiais
    '''LF - Perda em um ponto de danos físicos (Função da estrutura t de proteção)
    '''Nz - Número de pessoas na zona
    '''Nt - Número total de pessoas no interior e 
    '''Tz - Tempo que as pessoas permanecem ou estar dentro da zona.
    '''LFr1 - Tipo R1 perda de vida humana em uma estrutura ou zona 
    '''LFr2 - Tipo R2 perda de valores de serviço públicos
    '''LFr4 - Tipo R4 perda econômica
    '''</summary>
    '''<remarks>
    ''' LB = Rp * Rf * Hz * Lf * Nz / Nt * Tz / 8760
    '''</remarks>
    Public Function Calc_LB(ByVal TypeR As String) As Double

        ' Lb = Rp * Rf * Hz * Lf * (Nz / Nt) * (Tz / 8760), with Lf chosen by TypeR.
        Dim LbValue As Double = 0
        Dim Lf As Single
        Dim Nz, Nt, Hz As Double
        Dim Rp As Double
        Dim Rf As Decimal
        Dim Tz As Double

        Try
            Rp = Calc_RP()
            Rf = Calc_RF()
            Hz = Calc_Hz()
            Lf = Calc_LF(TypeR)
            Nz = Calc_Nz()
            Nt = Calc_Nt()
            Tz = Calc_Tz()

            ' Guards the Nz / Nt division in the same way as Calc_LA. Zero Nz or Tz is allowed and
            ' yields 0.
            If Nt = 0 Then Return 0
            ' For example, Rp = 0.5, Rf = 0.01, Hz = 2, Lf = 0.1, Nz = 10, Nt = 100 and Tz = 876
            ' give 0.00001.
            LbValue = Rp * Rf * Hz * Lf * (Nz / Nt) * (Tz / 8760)
            Calc_LB = LbValue

            Return Calc_LB
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_PB", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unlike Calc_LB, this omits Hz and the Tz / 8760 exposure term and always uses the "r2" loss
    ''' value.
    ''' </summary>
    Public Function Calc_LB_R2() As Double
        Dim Lf As Single
        Dim Nz, Nt As Double
        Dim Rp As Double
        Dim Rf As Single
        Dim LbValue As Double = 0
        'R2 =  Rp * Rf * Lf * Nz/Nt
        Try
            Rp = Calc_RP()
            Rf = Calc_RF()
            Lf = Calc_LF("r2")
            Nz = Calc_Nz()
            Nt = Calc_Nt()
            ' Returns 0 before dividing by a zero Nt.
            If Nt = 0 Then Return 0
            LbValue = Rp * Rf * Lf * (Nz / Nt)

            Calc_LB_R2 = LbValue

            Return Calc_LB_R2
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_LB_R2", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Cz is the cultural heritage value in the zone. Zero is audited but still returned.
    ''' </summary>
    Public Function Calc_Cz() As Double
        Dim NumCz As Double = 0

        Try

            NumCz = Dr_ZONA("NUM_VALMAX") '  Valor do patrimônio cultural na zona
            If NumCz = 0 Then SaveRegAudit("Cz", "Cálculo Cz", "Valor do patrimônio cultural na zona (Zonas)", "0", "Campo informado pode ter sido de valor 0'")

            Return NumCz
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Cz", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Ct is the total value of the structure. It is the divisor in Calc_LB_R3.
    ''' </summary>
    Public Function Calc_Ct() As Double
        Dim NumCt As Double = 0

        Try
            NumCt = Dr_ESTRUT("NUM_VALORESTRUT") '  Valor total da estrutura
            If NumCt = 0 Then SaveRegAudit("Ct", "Cálculo Ct", "Valor total da estrutura (Estrutura)", "0", "Campo informado pode ter sido de valor 0'")

            Return NumCt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_CT", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

    Public Function Calc_LB_R3() As Double

        Dim Lf As Double
        Dim Rp As Double
        Dim Rf As Double
        Dim Cz, Ct As Double
        Dim LbValue As Double = 0
        'R3 =  Rp * Rf * Lf * (Cz/Ct)
        Try
            Rp = Calc_RP()
            Rf = Calc_RF()
            ' "r3" matches no branch in Calc_LF, so Lf here is always the fallback 0.1.
            Lf = Calc_LF("r3")
            Cz = Calc_Cz()
            Ct = Calc_Ct()
            ' Returns 0 before dividing by a zero Ct. A zero Cz only yields 0.
            If Ct = 0 Then Return 0
            ' For example, Rp = 0.5, Rf = 0.01, Lf = 0.1, Cz = 200000 and Ct = 1000000 give 0.0005
            ' * 0.2 = 0.0001.
            LbValue = (Rp * Rf * Lf) * (Cz / Ct)
            Calc_LB_R3 = LbValue

            Return Calc_LB_R3
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_LB_R3", False, "", "suporte@fornecedor.example", False)
            Return 0
        End Try
    End Function

End Class
