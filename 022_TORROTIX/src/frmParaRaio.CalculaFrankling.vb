' Sizes Franklin-style lightning protection for several plane types by reading heights, an angle
' and plan dimensions from the form's text boxes and writing captor counts back to them. Each
' routine turns a captor height into a horizontal reach, which is the height times the tangent of
' the angle in degrees. It writes that reach to txtC1, or to txtC1_PredioCom and txtC2_PredioCom,
' and then reads it back from the text box. Most routines then multiply the reach by √2 to get an
' operating radius and divide the plan length and width by it. The text boxes are the only shared
' state, so each reach must be written before anything is derived from it. The functions return
' False when they stop early and True after writing results.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmParaRaio

    Inherits System.Windows.Forms.Form

    Public WithEvents txtY_Isolada As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Plane-type code read as text; the routines branch on the values 6, 4 and 0.
    ''' </summary>
    Public WithEvents txtCodTPlano As System.Windows.Forms.TextBox
    Public WithEvents txtRaio_Torre As System.Windows.Forms.TextBox
    Public WithEvents txtAlt As System.Windows.Forms.TextBox
    Public WithEvents txtLarg As System.Windows.Forms.TextBox
    Public WithEvents txtComp As System.Windows.Forms.TextBox
    Public WithEvents txtY_Area As System.Windows.Forms.TextBox
    Public WithEvents txtX_Area As System.Windows.Forms.TextBox
    Public WithEvents txtDist_Obj As System.Windows.Forms.TextBox
    Public WithEvents txtAltura1_Perfil As System.Windows.Forms.TextBox
    Public WithEvents txtAltura2_Perfil As System.Windows.Forms.TextBox
    Public WithEvents Label106 As System.Windows.Forms.Label
    Public WithEvents txtAng As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Captor height. CalculaFrankling_AreaIsolada and CalculaFrankling_Quadras may raise it in 0.5
    ''' steps, and CalculaFrankling_Perfil overwrites it with a height difference.
    ''' </summary>
    Public WithEvents txtCap1 As System.Windows.Forms.TextBox
    Public WithEvents txtNroCaptorLarg_Frank As System.Windows.Forms.TextBox
    Public WithEvents txtNroCaptor_Frank As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Rounded reach written by each routine and then read back with CDbl to derive the operating
    ''' radius, so it is both an output and an intermediate input.
    ''' </summary>
    Public WithEvents txtC1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When the angle box is blank, a non-empty lblObs makes several routines return False with the
    ''' focus on cboPlano.
    ''' </summary>
    Public WithEvents lblObs As System.Windows.Forms.Label

    ''' <summary>
    ''' For code 6 the captor height is measured above the plane. The first check rejects a captor
    ''' lower than the plane, and the later CAtracc &lt;= 0 check also catches equal heights. Other
    ''' codes use the full captor height.
    ''' </summary>
    Function CalculaFrankling()
        Dim CAtracc As Double
        Dim NLargesc As Double
        Dim NCompesc As Double
        Dim NroUnidadesC As Double
        Dim Raio_opt As Short

        If CDbl(txtCodTPlano.Text) = 6 Then
            If CDbl(txtCap1.Text) < CDbl(txtAlt.Text) Then
                MsgBox("A altura do captor não pode ser menor do que a altura do plano. Verifique por favor !", MsgBoxStyle.Information, "Altura inválida")
                txtCap1.Focus()
                Return False
            End If
        End If

        If txtAng.Text = "" Then
            If lblObs.Text <> "" Then
                cboPlano.Focus()
                Return False
            End If
        End If

        If txtCap1.Text = "" Then
            txtC1.Text = "-"
        Else
            If CDbl(txtCodTPlano.Text) = 6 Then 'Cobertura
                CAtracc = CDbl(txtCap1.Text) - CDbl(txtAlt.Text)
                If CAtracc <= 0 Then
                    MsgBox("A Altura do captor não pode ser igual ou menor do que a altura do plano no MÉTODO FRANKLING. Verifique por favor !", MsgBoxStyle.Information, "Altura do captor inválida")
                    txtCap1.Focus()
                    Return False
                End If
            Else
                CAtracc = CDbl(txtCap1.Text)
            End If
            txtC1.Text = CAtracc * Math.Tan(CDbl(txtAng.Text) * 3.14153 / 180)
            txtC1.Text = Arredonda(CDbl(txtC1.Text))
        End If
        ' Raio_opt is a Short, so the Double product is rounded to a whole number on assignment; a
        ' reach of 6 gives 6 × 1.4142 = 8.49, which is stored as 8.
        Raio_opt = CDbl(txtC1.Text) * Math.Sqrt(2) 'Raio operante
        'Largura Incidente
        NLargesc = CDbl(txtComp.Text) / Raio_opt
        NCompesc = CDbl(txtLarg.Text) / Raio_opt
        'Determinando o número de penetrações
        NroUnidadesC = NCompesc * NLargesc
        NroUnidadesC = Arredonda(NroUnidadesC)
        'Calculo das Vigas
        If NroUnidadesC <= 2 Then
            txtNroCaptor_Frank.Text = NroUnidadesC

        Else
            ' Counts above 2 are made even. With txtComp 40, txtLarg 24 and Raio_opt 8 the product
            ' is 5 × 3 = 15, which is odd, so 16 is shown. Counts of 2 or fewer are shown
            ' unchanged.
            If NroUnidadesC Mod 2 = 0 Then
                txtNroCaptor_Frank.Text = NroUnidadesC

            Else
                txtNroCaptor_Frank.Text = NroUnidadesC + 1
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Uses the same reach and count steps as CalculaFrankling, but the captor height is always
    ''' taken above txtAlt and the rounded count is written without the even adjustment.
    ''' </summary>
    Public Function CalculaFrankling_AreaLivre()
        Dim CAtracc As Double
        Dim NLargesc As Double
        Dim NCompesc As Double
        Dim NroUnidadesC As Double
        Dim Raio_opt As Short
        Dim CAtracc1 As Double  'Altura do captor Nivel 1

        If txtAng.Text = "" Then
            If lblObs.Text <> "" Then
                cboPlano.Focus()
                Return False
            End If
        End If

        ' A captor equal to or lower than the plane is rejected before any value is written, which
        ' keeps CAtracc1 positive.
        If CDbl(txtAlt.Text) >= CDbl(txtCap1.Text) Then
            MsgBox("A Altura do captor deve ser maior do que a altura do plano (MÉTODO FRANKLING). Verifique por favor !", MsgBoxStyle.Information, "MÉTODO FRANKLING")
            txtCap1.Focus()
            Return False
        Else

            CAtracc = 0
            CAtracc1 = CDbl(txtCap1.Text) - CDbl(txtAlt.Text)
            If txtCap1.Text = "" Then
                txtC1.Text = "-"
            Else
                txtC1.Text = CAtracc1 * Math.Tan(CDbl(txtAng.Text) * 3.14153 / 180)
                txtC1.Text = Arredonda(CDbl(txtC1.Text))
            End If
            Raio_opt = CDbl(txtC1.Text) * Math.Sqrt(2) 'Raio operante
            'Largura Incidente
            NLargesc = CDbl(txtComp.Text) / Raio_opt
            NCompesc = CDbl(txtLarg.Text) / Raio_opt
            'Determinando o número de penetrações
            NroUnidadesC = NCompesc * NLargesc
            NroUnidadesC = Arredonda(NroUnidadesC)

            txtNroCaptor_Frank.Text = NroUnidadesC

            Return True

        End If

    End Function
    ''' <summary>
    ''' Works with two captor heights. C1 uses their sum and C2 only the second, each times the
    ''' tangent of txtAng_PredioCom, which is used whichever plane code passed the angle check. The
    ''' count inside the first operating radius goes to txtNroCaptor_Frank_PredioCom and the count
    ''' for the remaining area goes to txtNroCaptor_Frank_PredioComFora.
    ''' </summary>
    Public Function CalculaFrankling_PredioCom()
        Dim AlturasMaior As Double
        Dim NroUnidadesC_fora As Double
        Dim NLargesc As Double
        Dim NCompesc As Double
        Dim NroUnidadesC As Double
        Dim AproxC1 As Double
        Dim AproxC2 As Double
        Dim ProtegidaC1 As Double
        Dim ProtegidaC2 As Double
        Dim NLargesc_temp As Double
        Dim NCompesc_temp As Double

        If txtCodTPlano.Text = "4" Then
            If txtAng_PredioCom.Text = "" Then
                MsgBox("Angulo não informado !", MsgBoxStyle.Information, "Atenção")
                txtAng_PredioCom.Focus()
                Return False
            End If
        Else
            If txtAng.Text = "" Then
                MsgBox("Angulo não informado !", MsgBoxStyle.Information, "Atenção")
                cboPlano.Focus()
                Return False
            End If
        End If

        ' Blank heights are stored back as "0", so the sum and products below treat a missing
        ' captor as zero height.
        If txtCap1_PredioCom.Text = "" Then
            txtCap1_PredioCom.Text = "0"
        End If
        If txtCap2_PredioCom.Text = "" Then
            txtCap2_PredioCom.Text = "0"
        End If
        'Soma das alturas
        AlturasMaior = CDbl(txtCap1_PredioCom.Text) + CDbl(txtCap2_PredioCom.Text)
        'Altura do Captor 1

        If txtCap1_PredioCom.Text = "" Then
            txtC1_PredioCom.Text = "-"
        Else
            txtC1_PredioCom.Text = AlturasMaior * Math.Tan(CDbl(txtAng_PredioCom.Text) * 3.14153 / 180)
            txtC1_PredioCom.Text = Arredonda(CDbl(txtC1_PredioCom.Text))
        End If
        'Altura do Captor 2
        If txtCap2_PredioCom.Text = "" Then
            txtC2_PredioCom.Text = "-"
        Else
            txtC2_PredioCom.Text = CDbl(txtCap2_PredioCom.Text) * Math.Tan(CDbl(txtAng_PredioCom.Text) * 3.14153 / 180)
            txtC2_PredioCom.Text = Arredonda(CDbl(txtC2_PredioCom.Text))
        End If

        'Se o raio operante está dentro da área protegida pela placa faz-se a conta normal
        AproxC1 = CDbl(txtC1_PredioCom.Text) * Math.Sqrt(2)
        AproxC2 = CDbl(txtC2_PredioCom.Text) * Math.Sqrt(2)
        'Largura Incidente
        NLargesc = CDbl(txtComp.Text) / AproxC1
        NCompesc = CDbl(txtLarg.Text) / AproxC1
        'Determinando o número de penetrações
        NroUnidadesC = NCompesc * NLargesc 'X*Y
        NroUnidadesC = Arredonda(NroUnidadesC)
        ' When the first radius covers the width (>=) and exceeds the length (>), nothing lies
        ' outside. Otherwise the length and width left beyond AproxC1 are each divided by AproxC2
        ' and multiplied. Example: C1 10 and C2 4 give radii 14.14 and 5.66; with length 40 and
        ' width 30 the inside count is 2.83 × 2.12 = 6.0 and the outside count is 4.57 × 2.80 =
        ' 12.8 before Arredonda.
        If AproxC1 >= CDbl(txtLarg.Text) And AproxC1 > CDbl(txtComp.Text) Then
            NroUnidadesC_fora = 0
        Else
            NroUnidadesC_fora = NroUnidadesC_fora - NroUnidadesC
            NLargesc_temp = CDbl(txtComp.Text) - AproxC1
            NCompesc_temp = CDbl(txtLarg.Text) - AproxC1
            ProtegidaC1 = NLargesc_temp / AproxC2
            ProtegidaC2 = NCompesc_temp / AproxC2
            NroUnidadesC_fora = ProtegidaC2 * ProtegidaC1
            NroUnidadesC_fora = Arredonda(NroUnidadesC_fora)
        End If

        txtNroCaptor_Frank_PredioCom.Text = CStr(NroUnidadesC)
        txtNroCaptor_Frank_PredioComFora.Text = CStr(NroUnidadesC_fora)

        Return True

    End Function
    ''' <summary>
    ''' Plane code 4 is checked against txtAng_PredioCom. Code "0" is handed to
    ''' CalculaFrankling_Quadras, after which False is returned whatever that call produced.
    ''' </summary>
    Function CalculaFrankling_AreaIsolada()
        Dim BControl As Boolean
        Dim CLarg As Double
        Dim LLarg As Double
        Dim LComp As Double
        Dim NroUnidadesC As Double
        Dim NcompLarg As Double
        Dim Raio_opt As Double

        If txtCodTPlano.Text = "4" Then
            If txtAng_PredioCom.Text = "" Then
                MsgBox("Angulo não informado. Verifique por favor !", MsgBoxStyle.Information, "Campo inválido")
                cboPlano.Focus()
                Return False
            End If
        Else
            If txtAng.Text = "" Then
                MsgBox("Angulo não informado. Verifique por favor !", MsgBoxStyle.Information, "Campo inválido")
                cboPlano.Focus()
                Return False
            End If
            'Plano livre
            If txtCodTPlano.Text = "0" Then
                CalculaFrankling_Quadras()
                Return False
            End If
        End If

        BControl = False
        Raio_opt = 0
        LLarg = 1
        LComp = 1

        ' Raises txtCap1 by 0.5 until the operating radius reaches either half-extent plus its
        ' offset (txtY_Area for width, txtX_Area for length). Example: width 20 and Y 2 give 12,
        ' and length 30 and X 3 give 18. A reach of 8 gives a radius of 11.31, below both, so the
        ' height rises; a reach of 8.5 gives 12.02, which ends the loop.
        Do
            If txtCap1.Text = "" Then
                txtC1.Text = "-"
            Else
                txtC1.Text = CDbl(txtCap1.Text) * Math.Tan((CDbl(txtAng.Text) * 3.14153 / 180))
                txtC1.Text = Arredonda(CDbl(txtC1.Text))
            End If

            LLarg = CDbl(txtLarg.Text) / 2 + CDbl(txtY_Area.Text)
            LComp = CDbl(txtComp.Text) / 2 + CDbl(txtX_Area.Text)
            Raio_opt = CDbl(txtC1.Text) * Math.Sqrt(2) 'Raio operante

            If Raio_opt < LLarg And Raio_opt < LComp Then
                BControl = True
                txtCap1.Text = CDbl(txtCap1.Text) + 0.5
            Else
                Exit Do
            End If
        Loop
        ' BControl records that the entered height was raised, so the message reports the adjusted
        ' txtCap1.
        If BControl Then
            MsgBox("Altura informada insuficiente. Altura mínima sugerida para método Frankling deve ser " & txtCap1.Text)
        End If
        If CDbl(txtCodTPlano.Text) = 0 Then 'Plano livre
            CLarg = (CDbl(txtC1.Text) - CDbl(txtAlt.Text)) * Math.Sqrt(2)
            NcompLarg = CDbl(txtComp.Text) / CLarg
            NroUnidadesC = NcompLarg * 2
            NroUnidadesC = Arredonda(NroUnidadesC, 1)
            txtNroCaptor_Frank.Text = CStr(NroUnidadesC)

            NcompLarg = CDbl(txtLarg.Text) / CLarg
            NroUnidadesC = NcompLarg * 2
            NroUnidadesC = Arredonda(NroUnidadesC, 1)
            txtNroCaptorLarg_Frank.Text = CStr(NroUnidadesC)

        Else

            ' Counts are twice each dimension over the operating radius left by the loop, e.g. 30
            ' / 12.02 × 2 = 4.99 before Arredonda.
            NcompLarg = CDbl(txtComp.Text) / Raio_opt
            NroUnidadesC = NcompLarg * 2
            NroUnidadesC = Arredonda(NroUnidadesC)
            txtNroCaptor_Frank.Text = CStr(NroUnidadesC)

            NcompLarg = CDbl(txtLarg.Text) / Raio_opt
            NroUnidadesC = NcompLarg * 2
            NroUnidadesC = Arredonda(NroUnidadesC)
            txtNroCaptorLarg_Frank.Text = CStr(NroUnidadesC)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Follows the loop in CalculaFrankling_AreaIsolada, with three differences. The reach is taken
    ''' above txtAlt, it is compared as a whole number against half the width plus txtY_Isolada, and
    ''' the counts are each dimension over reach × √2 with no doubling.
    ''' </summary>
    Function CalculaFrankling_Quadras()
        Dim BControl As Boolean
        Dim AtracC As Double
        Dim DistAtracC As Double
        Dim limiteBase As Double
        Dim LLarg As Double
        Dim LComp As Double

        BControl = False

        If CDbl(txtAlt.Text) >= CDbl(txtCap1.Text) Then
            MsgBox("A Altura do captor deve ser maior do que a altura do plano (MÉTODO FRANKLING). Verifique por favor !", MsgBoxStyle.Information, "MÉTODO FRANKLING")
            txtCap1.Focus()
            Return False
        End If

        If txtAng.Text = "" Then
            If lblObs.Text <> "" Then
                cboPlano.Focus()
                Return False
            End If
        End If

        ' Zero or negative angles are rejected as well as a blank one, because their tangent gives
        ' no positive reach for the loop below to grow.
        If CDbl(txtAng.Text) <= 0 Then
            MsgBox("Informe um ângulo válido primeiro !", MsgBoxStyle.Information, "Angulo inválido")
            txtAng.Focus()
            Return False
        End If

        limiteBase = 0
        DistAtracC = 1
        AtracC = CDbl(txtCap1.Text)

        Do
            AtracC = CDbl(txtCap1.Text) - CDbl(txtAlt.Text)
            If txtCap1.Text = "" Then
                txtC1.Text = "-"
            Else
                txtC1.Text = AtracC * Math.Tan((CDbl(txtAng.Text) * 3.14153 / 180))
                txtC1.Text = Arredonda(CDbl(txtC1.Text))
            End If
            ' CShort rounds the reach to a whole number before comparing. Example: width 20 and
            ' txtY_Isolada 3 give 13. A captor of 15 over a plane of 3 gives a reach of about 12,
            ' then 12.5, which CShort takes as 12 (ties go to even). A second 0.5 step is
            ' therefore needed before a reach of 13 ends the loop.
            limiteBase = CShort(txtC1.Text)

            DistAtracC = CDbl(txtLarg.Text) / 2 + CDbl(txtY_Isolada.Text)

            If limiteBase < DistAtracC Then
                BControl = True
                txtCap1.Text = CDbl(txtCap1.Text) + 0.5
            Else
                Exit Do
            End If
        Loop
        DistAtracC = AtracC

        If BControl Then
            MsgBox("Altura informada insuficiente. Altura mínima sugerida para método Frankling deve ser " & txtCap1.Text)
        End If
        ' The length and width counts are the length and the width over the operating radius.
        limiteBase = limiteBase * Math.Sqrt(2)
        LComp = CDbl(txtComp.Text) / limiteBase
        ' With a reach of 13 the radius is 18.38, so a length of 40 gives 2.18 before Arredonda is
        ' applied with 0 as its second argument.
        txtNroCaptor_Frank.Text = CStr(Arredonda(LComp, 0))

        LLarg = CDbl(txtLarg.Text) / limiteBase
        txtNroCaptorLarg_Frank.Text = CStr(Arredonda(LLarg, 0))

        Return True
    End Function

    ''' <summary>
    ''' Checks whether a second object lies within the reach of the first. The height difference
    ''' goes into txtCap1 and its reach at the given angle goes into txtC1. Label106 reports the
    ''' object as protected when txtC1 compares above txtDist_Obj. Example: heights 30 and 10 at 45°
    ''' give a reach of about 20, so a distance of 15 is protected.
    ''' </summary>
    Function CalculaFrankling_Perfil()

        If txtAng.Text = "" Then
            MsgBox("Informe um ângulo válido primeiro !", MsgBoxStyle.Information, "Angulo inválido")
            cboPlano.Focus()
            Return False
        End If

        If txtAltura1_Perfil.Text < txtAltura2_Perfil.Text Then
            MsgBox("Não é possível calcular se a altura do objeto existente for menor do que a altura do novo objeto !", MsgBoxStyle.Information, "Altura inválida")
            txtAltura1_Perfil.Focus()
            Return False
        End If
        txtCap1.Text = CDbl(txtAltura1_Perfil.Text) - CDbl(txtAltura2_Perfil.Text)
        If txtCap1.Text = "" Then
            txtC1.Text = "-"
        Else
            txtC1.Text = CDbl(txtCap1.Text) * Math.Tan(CDbl(txtAng.Text) * 3.14153 / 180)
            txtC1.Text = Arredonda(CDbl(txtC1.Text))
        End If
        If txtC1.Text > txtDist_Obj.Text Then
            Label106.Text = "O objeto 2 estará protegido"
        Else
            Label106.Text = "O objeto 2 não estará protegido"
        End If
        Return True

    End Function
    ''' <summary>
    ''' Requires the tower radius and divides it by the operating radius of the captor reach.
    ''' Example: a captor of 5 at 45° gives a reach near 5 and an operating radius of 7.07, so a
    ''' tower radius of 3 gives 0.42 before Arredonda.
    ''' </summary>
    Public Function CalculaFrankling_Torre()
        Dim Raio_opt As Double

        If txtRaio_Torre.Text = "" Then
            MsgBox("Não foi informado o raio da Torre/Chaminé. Verifique por favor !", MsgBoxStyle.Information, "Campo não informado")
            Return False
        End If
        If txtCap1.Text = "" Then
            txtC1.Text = "-"
        Else
            txtC1.Text = CDbl(txtCap1.Text) * Math.Tan(CDbl(txtAng.Text) * 3.14153 / 180)
            txtC1.Text = Arredonda(CDbl(txtC1.Text))
        End If
        Raio_opt = CDbl(txtC1.Text) * Math.Sqrt(2) 'Raio operante
        txtNroCaptor_Frank.Text = Arredonda(CDbl(txtRaio_Torre.Text) / Raio_opt)
        Return True
    End Function

End Class
