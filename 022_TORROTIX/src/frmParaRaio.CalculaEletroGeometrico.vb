Imports Galravan.Library.Db

Partial Class frmParaRaio
    Inherits System.Windows.Forms.Form

    Function CalculaEletroGeometrico()
        On Error GoTo L0


        Dim R As Double
        Dim EspCap2 As Double
        Dim NumCapAlt As Double
        Dim EspCap As Double
        Dim AuxCalc As Double
        Dim ProdR1Rq2 As Double

        'Obtém o raio informado para o método eletrogeométrico, o comprimento e largura do plano

        If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
            ' A blank or non-numeric radius returns False with no message. Only a numeric zero is
            ' reported to the user.
            CalculaEletroGeometrico = False
            Exit Function
        End If

        ' The code box is compared with the number 6, so its text is converted to a number. Text
        ' that cannot be converted raises an error, and control goes to L0.
        If txtCodTPlano.Text = 6 Then
            If (CDbl(txtAlt_Eletro.Text) < CDbl(txtAlt.Text)) Then
                MsgBox("A altura do captor não pode ser menor do que a altura do plano. Verifique por favor !", MsgBoxStyle.Information, "Altura inválida")
                txtAlt_Eletro.Focus()
                CalculaEletroGeometrico = False
                Exit Function
            End If
        End If


        If (txtRaioE.Text = 0) Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE.Focus()
            CalculaEletroGeometrico = False
            Exit Function
        Else
            R = CDbl(txtRaioE.Text)
        End If

        'Obtém o raio do Captor subtraindo A_total = H1 - H2
        ' ONDE:
        'H1 = ALTURA DO CAPTOR (VERTICE DO CONE)
        'H2 = ALTURA TOTAL DO PLANO (equiv. altura do conta-quilômetro da estação a ser analisada)
        'R =  RAIO DO CONE (CIRCUNFERÊNCIA DE ÁREA PROTEGIDA NO SOLO) para o caso do eletrogeométrico
        'A_total = altura de atuação do captor
        '+------------------------------------------------------------------------------------------------------------+

        If txtAlt_Eletro.Text = "" Then
            txtR1.Text = "-"
        Else
            If txtCodTPlano.Text = 6 Then
                AuxCalc = CDbl(txtAlt_Eletro.Text) - CDbl(txtAlt.Text)
                ' The earlier check rejects only a captor below the plane. This one also rejects
                ' equal heights, which would make R1 zero.
                If AuxCalc <= 0 Then
                    MsgBox("A Altura do captor não pode ser igual ou menor do que a altura do plano no método ELETROGEOMÉTRICO. Verifique por favor !", MsgBoxStyle.Information, "Altura do captor inválida")
                    txtCap1.Focus()
                    CalculaEletroGeometrico = False
                    Exit Function
                End If
            Else
                ' For every other plane code the captor height is used as measured, without
                ' subtracting the plane height.
                AuxCalc = CDbl(txtAlt_Eletro.Text)
            End If

            ' R1 is the horizontal reach of a sphere of radius R that rests on the plane and
            ' touches the captor tip h above it: sqrt(R² − (R − h)²). Example: R = 45 and h = 10
            ' give sqrt(2025 − 1225) = sqrt(800) ≈ 28.28. R1 grows with h up to R1 = R at h = R
            ' and shrinks above that. For h above 2R the argument is negative, and Math.Sqrt
            ' returns NaN.
            txtR1.Text = Math.Sqrt(Math.Pow(R, 2) - Math.Pow((R - AuxCalc), 2))
            ' The result is stored as text and read back with CDbl by the prism step, so the prism
            ' size comes from this stored value, not from the raw square root.
            txtR1.Text = Arredonda(CDbl(txtR1.Text), 0)
        End If
        'CODPLANO 6 SIGNIFICA QUE O PLANO ESCOLHIDO FOI ÁREA LIVRE. NESSE CASO, A ALTURA DO OBJETO DEVE SER INDICADA (IDÊNTICA À ALTURA DO PLANO DE REFERÊNCIA)

        '+------------------------------------------------------------------------------------------------------------+

        'Calcula o raio do prisma (RQ2) = VAR. AUXILIAR

        ProdR1Rq2 = CShort(CDbl(txtR1.Text) * Math.Sqrt(2))

        'Calcula o comprimento do prisma (EspCap) = COMP / (R1*RAIZQ(2))

        EspCap = CDbl(txtComp.Text) / ProdR1Rq2

        'Calcula a largura do prisma (EspCap2) = LARG / (R1*RAIZQ(2))

        EspCap2 = CDbl(txtLarg.Text) / ProdR1Rq2

        'Verifica o número de captores com a variável NumCapAlt:

        NumCapAlt = EspCap2 * EspCap
        NumCapAlt = Arredonda(NumCapAlt, 0)

        ' One or two captors are reported as calculated. A larger odd count is raised to the next
        ' even number, so 3 becomes 4 and 5 becomes 6.
        If (NumCapAlt <= 2) Then
            txtNroCaptor_Eletro.Text = NumCapAlt
        Else
            If NumCapAlt Mod 2 = 0 Then
                txtNroCaptor_Eletro.Text = NumCapAlt
            Else
                txtNroCaptor_Eletro.Text = NumCapAlt + 1
            End If
        End If

        '+------------------------------------------------------------------------------------------------------------+
        CalculaEletroGeometrico = True
        Exit Function

' After CreateErr the function ends without assigning a result, so callers receive Nothing rather
' than False.
L0:
        CreateErr(Err.Number, Err.Description)

    End Function

    ''' <summary>
    ''' Same steps as CalculaEletroGeometrico, but the plane height is always subtracted, and the
    ''' count is not raised to an even number.
    ''' </summary>
    Function CalculaEletroGeometrico_AreaLivre()
        On Error GoTo L0


        Dim R As Double
        Dim EspCap2 As Double
        Dim NumCapAlt As Double
        Dim EspCap As Double
        Dim AuxCalc As Double
        Dim ProdR1Rq2 As Double

        'Obtém o raio informado para o método eletrogeométrico, o comprimento e largura do plano

        If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
            CalculaEletroGeometrico_AreaLivre = False
            Exit Function
        End If

        If (txtRaioE.Text = 0) Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE.Focus()
            CalculaEletroGeometrico_AreaLivre = False
            Exit Function
        Else
            R = CDbl(txtRaioE.Text)
        End If

        'Obtém o raio do Captor subtraindo A_total = H1 - H2
        ' ONDE:
        'H1 = ALTURA DO CAPTOR (VERTICE DO CONE)
        'H2 = ALTURA TOTAL DO PLANO (equiv. altura do conta-quilômetro da estação a ser analisada)
        'R =  RAIO DO CONE (CIRCUNFERÊNCIA DE ÁREA PROTEGIDA NO SOLO) para o caso do eletrogeométrico
        'A_total = altura de atuação do captor
        '+------------------------------------------------------------------------------------------------------------+

        If txtAlt_Eletro.Text = "" Then
            txtR1.Text = "-"
        Else
            ' With the captor at or below the plane height, AuxCalc is zero or negative. That
            ' would give R1 = 0 or a negative square root argument, so the calculation stops.
            AuxCalc = CDbl(txtAlt_Eletro.Text) - CDbl(txtAlt.Text)
            If AuxCalc <= 0 Then
                MsgBox("A Altura do captor não pode ser igual ou menor do que a altura do plano no método ELETROGEOMÉTRICO. Verifique por favor !", MsgBoxStyle.Information, "Altura do captor inválida")
                txtAlt_Eletro.Focus()
                CalculaEletroGeometrico_AreaLivre = False
                Exit Function
            End If
            txtR1.Text = Math.Sqrt(Math.Pow(R, 2) - Math.Pow((R - AuxCalc), 2))
            txtR1.Text = Arredonda(CDbl(txtR1.Text), 0)
        End If

        '+------------------------------------------------------------------------------------------------------------+

        'Calcula o raio do prisma (RQ2) = VAR. AUXILIAR

        ProdR1Rq2 = CShort(CDbl(txtR1.Text) * Math.Sqrt(2))

        'Calcula o comprimento do prisma (EspCap) = COMP / (R1*RAIZQ(2))

        EspCap = CDbl(txtComp.Text) / ProdR1Rq2

        'Calcula a largura do prisma (EspCap2) = LARG / (R1*RAIZQ(2))

        EspCap2 = CDbl(txtLarg.Text) / ProdR1Rq2

        'Verifica o número de captores com a variável NumCapAlt:

        NumCapAlt = EspCap2 * EspCap
        NumCapAlt = Arredonda(NumCapAlt, 0)

        txtNroCaptor_Eletro.Text = NumCapAlt


        '+------------------------------------------------------------------------------------------------------------+
        CalculaEletroGeometrico_AreaLivre = True
        Exit Function

L0:
        CreateErr(Err.Number, Err.Description)

    End Function
    ''' <summary>
    ''' There is no error handler here, so a conversion failure raises to the caller. The captor
    ''' height box is overwritten with the difference between the two object heights.
    ''' </summary>
    Function CalculaEletroGeometrico_Perfil()
        Dim R As Double

        If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
            CalculaEletroGeometrico_Perfil = False
            Exit Function
        End If

        If (txtRaioE.Text = 0) Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE.Focus()
            CalculaEletroGeometrico_Perfil = False
            Exit Function
        Else
            R = CDbl(txtRaioE.Text)
        End If

        ' Val reads blank or non-numeric text as 0, while the next step uses CDbl, which raises an
        ' error for such text.
        If Val(txtAltura1_Perfil.Text) < Val(txtAltura2_Perfil.Text) Then
            MsgBox("Não é possível calcular se a altura do objeto existente for menor do que a altura do novo objeto !", MsgBoxStyle.Information, "Altura inválida")
            txtAltura1_Perfil.Focus()
            CalculaEletroGeometrico_Perfil = False
            Exit Function
        End If


        'Altura do captor = altura do objeto 1 - altura do objeto 2 (que demanda proteção)

        txtAlt_Eletro.Text = CDbl(txtAltura1_Perfil.Text) - CDbl(txtAltura2_Perfil.Text)

        If txtAlt_Eletro.Text = "" Then
            txtR1.Text = "-"
        Else
            txtR1.Text = Math.Sqrt(Math.Pow(R, 2) - Math.Pow((R - CDbl(txtAlt_Eletro.Text)), 2))
            txtR1.Text = Arredonda(CDbl(txtR1.Text), 0)
        End If

        ' The second object counts as protected only when R1 is strictly greater than the
        ' distance. An equal distance is reported as not protected. Example: heights 20 and 10
        ' with R = 45 give h = 10 and R1 from sqrt(800) ≈ 28.28.
        If Val(txtR1.Text) > Val(txtDist_Obj.Text) Then
            Label108.Text = "O objeto 2 estará protegido"
        Else
            Label108.Text = "O objeto 2 não estará protegido"
        End If

        CalculaEletroGeometrico_Perfil = True
        Exit Function

    End Function
    ''' <summary>
    ''' There is no error handler, so non-numeric heights, width or offset raise to the caller. The
    ''' height comparison runs before the zero-radius check.
    ''' </summary>
    Function CalculaEletroGeometrico_Quadras()

        Dim h1 As Double
        Dim R As Double
        Dim NroCapt As Double
        Dim NroCapt2 As Double
        Dim auxr1, y As Double
        Dim Flag As Boolean
        Dim AuxCalc As Double

        Flag = False

        'Obtém o raio informado para o método eletrogeométrico, o comprimento e largura do plano

        If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
            CalculaEletroGeometrico_Quadras = False
            Exit Function
        End If

        If (CDbl(txtAlt.Text) >= CDbl(txtAlt_Eletro.Text)) Then
            MsgBox("A Altura do captor deve ser maior do que a altura do plano (MÉTODO ELETROGEOMÉTRICO). Verifique por favor !", MsgBoxStyle.Information, "MÉTODO ELETROGEOMÉTRICO")
            txtAlt_Eletro.Focus()
            CalculaEletroGeometrico_Quadras = False
            Exit Function
        End If

        If (CDbl(txtRaioE.Text) = 0) Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE.Focus()
            CalculaEletroGeometrico_Quadras = False
            Exit Function
        Else
            R = CDbl(txtRaioE.Text)
        End If

        '+------------------------------------------------------------------------------------------------------------+

        auxr1 = 0
        y = 1 '##################### NAO INFORME VALOR NULO. O zero significa que nao esta protegido, somente uma aproximacao antes de entrar no loop
        h1 = CDbl(txtAlt_Eletro.Text)

        ' Each pass raises the captor by 0.5 until R1 reaches half the width plus the Y offset. R1
        ' never exceeds R, so raising the height cannot meet a target above R. Once the captor is
        ' more than R above the plane, R1 starts to fall.
        Do

            ' This is recomputed from the text box on every pass, so each 0.5 increment written
            ' back below is picked up here.
            AuxCalc = CDbl(txtAlt_Eletro.Text) - CDbl(txtAlt.Text)

            'Obtém o raio do Captor subtraindo A_total = H1 - H2
            ' ONDE:
            'H1 = ALTURA DO CAPTOR (VERTICE DO CONE)
            'H2 = ALTURA TOTAL DO PLANO (equiv. altura do conta-quilômetro da estação a ser analisada)
            'R =  RAIO DO CONE (CIRCUNFERÊNCIA DE ÁREA PROTEGIDA NO SOLO) para o caso do eletrogeométrico
            'A_total = altura de atuação do captor
            '+------------------------------------------------------------------------------------------------------------+
            If txtAlt_Eletro.Text = "" Then
                txtR1.Text = "-"
            Else
                'R1 = RAIO DA CIRCUNFERÊNCIA QUE FICARÁ PROTEGIDA (COM ALTURA AJUSTADA PELO USUÁRIO)
                'R1 = RAIZQ(R²-(R-ALTURA_TOTAL)²), onde a altura_total é a diferença entre a altura ajustada pelo usuário
                'e a altura total do plano de referência
                txtR1.Text = Math.Sqrt(Math.Pow(R, 2) - Math.Pow((R - AuxCalc), 2))
                txtR1.Text = Arredonda(CDbl(txtR1.Text), 0)
            End If
            'Atribui a variável auxr1 o valor calculado de r1
            auxr1 = CDbl(txtR1.Text)

            y = (CDbl(txtLarg.Text) / 2) + CDbl(txtY_Isolada.Text)

            'enquanto o raio calculado for menor do que a metade da largura somada a y_isolada,
            'a altura do captor é incrementada em 0,5
            If auxr1 < y Then
                If AuxCalc >= R Then
                    MsgBox("O raio informado não alcança a metade da largura somada a Y (MÉTODO ELETROGEOMÉTRICO). Verifique por favor !", MsgBoxStyle.Information, "MÉTODO ELETROGEOMÉTRICO")
                    txtRaioE.Focus()
                    CalculaEletroGeometrico_Quadras = False
                    Exit Function
                End If
                Flag = True
                ' The raised height is written into the input box itself. After the loop that box
                ' holds the suggested minimum shown in the message.
                txtAlt_Eletro.Text = CDbl(txtAlt_Eletro.Text) + 0.5
            Else
                Exit Do
            End If
        Loop

        h1 = AuxCalc

        If Flag Then
            MsgBox("Altura informada insuficiente. Altura mínima sugerida o método EletroGeométrico deve ser " & txtAlt_Eletro.Text, MsgBoxStyle.OkOnly)
        End If

        '+------------------------------------------------------------------------------------------------------------+
        'Calcula o raio do prisma = R1 * RAIZQ(2)
        auxr1 = auxr1 * Math.Sqrt(2)

        'Número de captores no comprimento e na largura
        NroCapt = CDbl(txtComp.Text) / auxr1
        txtNroCaptor_Eletro.Text = Arredonda(NroCapt, 0)
        ' The second count is the width over the same prism. Example: Comp = 50, Larg = 30 and
        ' R1 = 30 give 50 / 42.43 ≈ 1.18 and 30 / 42.43 ≈ 0.71.
        NroCapt2 = CDbl(txtLarg.Text) / auxr1
        txtNroCaptorLarg_Eletro.Text = Arredonda(NroCapt2, 0)

        ' An odd second count is raised by one, so it always ends up even.
        If Not (CDbl(txtNroCaptorLarg_Eletro.Text) Mod 2 = 0) Then
            txtNroCaptorLarg_Eletro.Text = CDbl(txtNroCaptorLarg_Eletro.Text) + 1
        End If

        CalculaEletroGeometrico_Quadras = True

    End Function

    Function CalculaEletroGeometrico_Torre()
        ' With Resume Next any failing statement is skipped and the function still reaches True,
        ' leaving earlier values in the fields.
        On Error Resume Next
        Dim r As Double
        Dim rq2 As Double

        'Obtém o raio informado para o método eletrogeométrico, o comprimento e largura do plano

        If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
            CalculaEletroGeometrico_Torre = False
            Exit Function
        End If

        If (txtRaioE.Text = 0) Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE.Focus()
            CalculaEletroGeometrico_Torre = False
            Exit Function
        Else
            r = CDbl(txtRaioE.Text)
        End If

        'Obtém o raio do Captor subtraindo A_total = H1 - H2
        ' ONDE:
        'H1 = ALTURA DO CAPTOR (VERTICE DO CONE)
        'H2 = ALTURA TOTAL DO PLANO (equiv. altura do conta-quilômetro da estação a ser analisada)
        'R =  RAIO DO CONE (CIRCUNFERÊNCIA DE ÁREA PROTEGIDA NO SOLO) para o caso do eletrogeométrico
        'A_total = altura de atuação do captor
        '+------------------------------------------------------------------------------------------------------------+

        If txtAlt_Eletro.Text = "" Or IsNumeric(txtAlt_Eletro.Text) = False Then
            CalculaEletroGeometrico_Torre = False
            Exit Function
        End If

        If txtAlt_Eletro.Text = "" Then
            txtR1.Text = "-"
        Else
            ' The captor height is used as is, without subtracting the plane height.
            txtR1.Text = Math.Sqrt(Math.Pow(r, 2) - Math.Pow((r - CDbl(txtAlt_Eletro.Text)), 2))
            txtR1.Text = Arredonda(CDbl(txtR1.Text), 0)
        End If

        '+------------------------------------------------------------------------------------------------------------+

        'Calcula o raio do prisma (RQ2) = VAR. AUXILIAR

        rq2 = CShort(CDbl(txtR1.Text) * Math.Sqrt(2))

        'Calcula o número de captores = RAIO DA TORRE / (R1*RAIZQ(2))

        If txtRaio_Torre.Text = "" Then
            ' A blank tower radius is stored as 0, so the count is zero whenever rq2 is not zero.
            txtRaio_Torre.Text = 0
        End If
        txtNroCaptor_Eletro.Text = Arredonda(CDbl(txtRaio_Torre.Text) / rq2, 0)

        '+------------------------------------------------------------------------------------------------------------+
        CalculaEletroGeometrico_Torre = True

    End Function

    Function CalculaEletroGeometrico_AreaIsolada()
        On Error GoTo L0


        Dim y_calc As Double
        Dim Flag As Boolean
        Dim R As Double
        Dim x_captor As Double
        Dim RaioPrisma As Double
        Dim x_calc As Object
        Dim Qtd1, Qtd2 As Double


        'Obtém o raio informado para o método eletrogeométrico, o comprimento e largura do plano
        If txtCodTPlano.Text = "0" Then
            CalculaEletroGeometrico_Quadras()
            CalculaEletroGeometrico_AreaIsolada = False
            Exit Function
        End If

        If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
            CalculaEletroGeometrico_AreaIsolada = False
            Exit Function
        End If

        If (txtRaioE.Text = 0) Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE.Focus()
            CalculaEletroGeometrico_AreaIsolada = False
            Exit Function
        End If

        R = CDbl(txtRaioE.Text)

        If txtAlt_Eletro.Text = "" Or IsNumeric(txtAlt_Eletro.Text) = False Then
            CalculaEletroGeometrico_AreaIsolada = False
            Exit Function
        End If

        Flag = False

        RaioPrisma = 0

        y_calc = 1
        x_captor = 1

        Do

            'Obtém o raio do Captor subtraindo A_total = H1 - H2
            ' ONDE:
            'H1 = ALTURA DO CAPTOR (VERTICE DO CONE)
            'H2 = ALTURA TOTAL DO PLANO (equiv. altura do conta-quilômetro da estação a ser analisada)
            'R =  RAIO DO CONE (CIRCUNFERÊNCIA DE ÁREA PROTEGIDA NO SOLO) para o caso do eletrogeométrico
            'A_total = altura de atuação do captor
            '+------------------------------------------------------------------------------------------------------------+

            If txtAlt_Eletro.Text = "" Then
                txtR1.Text = "-"
            Else
                txtR1.Text = Math.Sqrt(Math.Pow(R, 2) - Math.Pow((R - CDbl(txtAlt_Eletro.Text)), 2))
                txtR1.Text = Arredonda(CDbl(txtR1.Text), 0)
            End If

            '+------------------------------------------------------------------------------------------------------------+

            y_calc = CDbl(txtLarg.Text) / 2 + CDbl(txtY_Area.Text)
            x_captor = CDbl(txtComp.Text) / 2 + CDbl(txtX_Area.Text)

            RaioPrisma = CDbl(txtR1.Text) * Math.Sqrt(2)

            'Enquanto o raio do prisma não alcançar a largura nem o comprimento calculados,
            'a altura do captor é incrementada em 0,5
            If RaioPrisma < y_calc And RaioPrisma < x_captor Then
                Flag = True
                txtAlt_Eletro.Text = CDbl(txtAlt_Eletro.Text) + 0.5
            Else
                Exit Do
            End If

        Loop

        If Flag Then
            MsgBox("Altura informada insuficiente. Altura mínima sugerida para método Frankling deve ser " & txtAlt_Eletro.Text, MsgBoxStyle.OkOnly)
        End If

        ' This is reached only for text that converts to zero but is not exactly "0", because that
        ' text returned at the top. This branch subtracts the plane height from R1 before scaling
        ' by √2.
        If CDbl(txtCodTPlano.Text) = 0 Then
            x_calc = (CDbl(txtR1.Text) - CDbl(txtAlt.Text)) * Math.Sqrt(2)

            Qtd1 = CDbl(txtComp.Text) / x_calc
            ' Each count is twice the span divided by the prism size. Example: Comp = 60 and a
            ' prism of 40 give 60 / 40 × 2 = 3.
            txtNroCaptor_Eletro.Text = Arredonda(Qtd1 * 2, 0)
            Qtd2 = CDbl(txtLarg.Text) / x_calc
            txtNroCaptorLarg_Eletro.Text = Arredonda(Qtd2 * 2, 0)
        Else
            Qtd1 = CDbl(txtComp.Text) / RaioPrisma
            txtNroCaptor_Eletro.Text = Arredonda(Qtd1 * 2, 0)
            Qtd2 = CDbl(txtLarg.Text) / RaioPrisma
            txtNroCaptorLarg_Eletro.Text = Arredonda(Qtd2 * 2, 0)
        End If


        CalculaEletroGeometrico_AreaIsolada = True

        Exit Function

' Resume Next continues after the statement that failed, so the function can still go on and
' return True after an error.
L0:
        CreateErr(Err.Number, Err.Description)
        Resume Next

    End Function

    ''' <summary>
    ''' There is no error handler, so non-numeric heights or dimensions raise to the caller.
    ''' </summary>
    Public Function CalculaEletroGeometrico_PredioCom() As Object

        Dim H As Double

        Dim NC1, NC2, P1Vert, P1Hor, R1Vert, R1Hor, NC3, NCFora As Double
        Dim R1, R2 As Double
        Dim Raio As Double


        If txtRaioE_PredioCom.Text = "" Or IsNumeric(txtRaioE_PredioCom.Text) = False Then
            CalculaEletroGeometrico_PredioCom = False
            Exit Function
        End If


        'SE A ÁREA DE PROTEÇÃO FOR ZERO, NEM TEMOS RAIO DA CIRCULAÇÃO DA AREA
        If txtRaioE_PredioCom.Text = 0 Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE_PredioCom.Focus()
            CalculaEletroGeometrico_PredioCom = False
            Exit Function
        Else
            Raio = CDbl(txtRaioE_PredioCom.Text)
        End If

        'Obtém o raio do Captor subtraindo A_total = H1 - H2
        ' ONDE:
        'H1 = ALTURA DO CAPTOR (VERTICE DO CONE) ## PONTO DE MAIOR ALTURA TOTAL DO 1º PAR PLANO-PREDIO
        'H2_NEW = ALTURA TOTAL DO PLANO (equiv. altura do conta-quilômetro da estação a ser analisada) ## PONTO DE MENOR ALTURA TOTAL DO 2º PAR PLANO-PREDIO
        'R =  RAIO DO CONE (CIRCUNFERÊNCIA DE ÁREA PROTEGIDA NO SOLO) para o caso do eletrogeométrico
        'A_total = altura de atuação do captor
        '+------------------------------------------------------------------------------------------------------------+

        'Calcula o raio Interno da circunferência da superior do predio.... primeiro ajusta as altura caso não informadas
        If txtAlt_Eletro_PredioCom.Text = "" Then txtAlt_Eletro_PredioCom.Text = "0"
        ' Blank heights become "0" so the CDbl calls below do not fail on empty text.
        If txtAlt2_Eletro_PredioCom.Text = "" Then txtAlt2_Eletro_PredioCom.Text = "0"

        'Primeiro raio (aq. à esq no desenho)
        'Soma a altura do captor com a altura do segundo prédio (PONTO H1 NO DESENHO)
        H = CDbl(txtAlt_Eletro_PredioCom.Text) + CDbl(txtAlt2_Eletro_PredioCom.Text)

        'Obtém o raio do Captor subtraindo A_total = H1 - H2 (PONTO 1 DESENHO - PONTO DO MEIO DESENHO)
        ' A_total = altura de atuação do captor
        '+------------------------------------------------------------------------------------------------------------+

        If txtAlt_Eletro_PredioCom.Text = "" Then
            txtR1_PredioCom.Text = "-"
        Else
            'Calculo do Raio (1) (Pitágoras)
            txtR1_PredioCom.Text = Math.Sqrt(Math.Pow(Raio, 2) - Math.Pow((Raio - H), 2))
            ' H adds the captor height to the second building height. Example: Raio = 45, captor 5
            ' and building 10 give H = 15 and sqrt(2025 − 900) ≈ 33.54.
            txtR1_PredioCom.Text = Arredonda(CDbl(txtR1_PredioCom.Text), 0)
        End If

        'Segundo raio (aq. à dir no desenho)
        'REPARE QUE O PONTO 3 NO DESENHO ESTÁ SUSPENSO NO AR, PORQUE CASO TENHA PRÉDIOS TRASEIROS NAQUELE EIXO, O PONTO 3 AO 5 DEVE
        'PODER SER PROTEGIDO POR PONTOS MAIORES DO QUE O 3, PENSAR QUE NA VISÃO FRONTAL O 3 NÃO PODE SER CONSIDERADO O PONTO MAIS ALTO, E
        'DEVE SER AQUI TAO IMPORTANTE QUANTO O DE MENOR ALTURA(PONTO 5). COM ESTE PRIMEIRO RAIO JÁ TENHO OS DOIS PONTOS NO 3D E VIRIA A SOBRA
        If txtAlt2_Eletro_PredioCom.Text = "" Then
            txtR2_PredioCom.Text = "-"
        Else
            txtR2_PredioCom.Text = Math.Sqrt(Math.Pow(Raio, 2) - Math.Pow((Raio - CDbl(txtAlt2_Eletro_PredioCom.Text)), 2))
            txtR2_PredioCom.Text = Arredonda(CDbl(txtR2_PredioCom.Text), 0)
        End If

        'Cálculo do Perímetro Interno (Raio x 1.4) 'Raio 2 é o menor entre os 2 conforme desenho
        'OBS.: RAIO 1 = R1_PREDIOCOM.TEXT * 1.41 (RAIZQ2 APROX)
        'OBS.: RAIO 2 = R2_PREDIOCOM.TEXT * 1.41 (RAIZQ2 APROX)
        R1 = CDbl(txtR1_PredioCom.Text) * Math.Sqrt(2)
        ' R1 and R2 are the prism sizes of the two circles. R1 sets the main count, and R2 is used
        ' only for the count outside.
        R2 = (CDbl(txtR2_PredioCom.Text) * Math.Sqrt(2))

        'FAZ A CONTA COMO SE FOSSE UM PLANO RETANGULAR ESPECÍFICO
        NC1 = CDbl(txtComp.Text) / R1
        NC2 = CDbl(txtLarg.Text) / R1
        NC3 = NC2 * NC1
        NC3 = Arredonda(NC3, 0)

        'Se o raio 1 cobre a largura e o comprimento, não há necessidade de captores fora; caso contrário,
        'o próximo passo é verificar os raios de proteção individuais
        If R1 >= CDbl(txtLarg.Text) And R1 >= CDbl(txtComp.Text) Then
            NCFora = 0
        Else


            'confirmar as necessidades de captores, para tal, o próximo passo é verificar os raios de proteção indivíduais
            'NO SEGUNDO PRÉDIO, INDEPENDENTEMENTE DAS DIMENSÕES, SERÁ SEMPRE MENOR OU IGUAL À ALTURA TOTAL DO PRIMEIRO PRÉDIO
            If R2 = 0 Then
                MsgBox("Informe uma altura válida para o segundo prédio !", MsgBoxStyle.Information, "Altura inválida")
                txtAlt2_Eletro_PredioCom.Focus()
                CalculaEletroGeometrico_PredioCom = False
                Exit Function
            End If
            P1Vert = Math.Max(CDbl(txtComp.Text) - R1, 0)
            P1Hor = Math.Max(CDbl(txtLarg.Text) - R1, 0)
            R1Vert = P1Vert / R2
            R1Hor = P1Hor / R2
            NCFora = R1Hor * R1Vert
            NCFora = Arredonda(NCFora, 0)
        End If


        ' NC3 is the count for the whole rectangle using R1, as in CalculaEletroGeometrico, but
        ' odd counts are not raised to even.
        txtNroCaptor_Eletro_PredioCom.Text = NC3
        txtNroCaptor_Eletro_PredioComFora.Text = NCFora
        CalculaEletroGeometrico_PredioCom = True

    End Function


End Class
