' Lightning-protection calculations on this form use the Franklin method (roof planes, profile,
' tower or chimney) and the electrogeometric method (plane, free area, profile). Each routine
' reads its inputs from the form's text boxes and checks them, showing a message and moving focus
' on bad input. It then writes the protected radius and captor counts back to text boxes or shared
' quantities. Most routines also read the drawing unit from the project's .cfg file and build
' Alt_CaptorPlanoAdj as "planeHeight|captorHeight|0", scaled to that unit. Every routine returns
' True when it completes and False when it stops early.
Imports Galravan.CadSolution.Utils.Windows
Imports Galravan.Library.Component
Imports Galravan
Imports Galravan.Library.Log.LibraryError
Imports Library_ObviNix.informacoes
Imports Library_ObviNix.formulario

Partial Friend Class frmParaRaio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input and result controls shared by the calculation routines below; Label106 and Label108
    ''' receive the protected or not-protected verdict of the two profile calculations.
    ''' </summary>
    Public WithEvents Label108 As System.Windows.Forms.Label
    Public WithEvents txtRaioE As System.Windows.Forms.TextBox
    Public WithEvents txtAlt_Eletro As System.Windows.Forms.TextBox
    Public WithEvents txtR1 As System.Windows.Forms.TextBox
    Public WithEvents txtNroCaptor_Eletro As System.Windows.Forms.TextBox
    Public WithEvents Label106 As System.Windows.Forms.Label
    Public WithEvents txtAng As System.Windows.Forms.TextBox
    Public WithEvents txtCap1 As System.Windows.Forms.TextBox
    Public WithEvents txtNroCaptorLarg_Frank As System.Windows.Forms.TextBox
    Public WithEvents txtNroCaptor_Frank As System.Windows.Forms.TextBox
    Public WithEvents txtC1 As System.Windows.Forms.TextBox
    Public WithEvents lblObs As System.Windows.Forms.Label

    ''' <summary>
    ''' Passed as the class name to the error log in the two Try-protected electrogeometric
    ''' routines.
    ''' </summary>
    Private Shared mVar_NameClass As String

#Region "Cálculo Franklin Quadras"

    ''' <summary>
    ''' Raises the captor height in 0.5 steps until the cone base C1 reaches half the width plus the
    ''' offset in txtY_Isolada. It then derives the minimum captor counts along length and width
    ''' from a spacing of C1 times the square root of two.
    ''' </summary>
    Function CalculaFrankling_Quadras()

        Dim x As Double
        Dim i As Double
        Dim r As Double
        Dim Cont As Double = 0
        Dim SemEncaixe As Boolean = False

        Dim cmd As String

        Dim Conv As Integer
        Dim Minu As String

        ' The captor height in txtCap1 must be strictly above the plane height in txtAlt,
        ' otherwise no positive cone height exists.
        If CDbl(txtAlt.Text) >= CDbl(txtCap1.Text) = True Then
            MsgBox("A Altura do captor deve ser maior do que a altura do plano (MÉTODO FRANKLIN). Verifique por favor !", MsgBoxStyle.Information, "MÉTODO FRANKLIN")
            txtCap1.Focus()
            Return False
        End If

        ' When the angle is blank and lblObs holds text, the routine stops without a message and
        ' sends focus to the plane selector.
        If txtAng.Text = "" _
            AndAlso lblObs.Text <> "" Then
            cboPlano.Focus()
            Return False
        End If

        If CDbl(txtAng.Text) <= 0 Then
            MsgBox("Informe um ângulo válido primeiro !", MsgBoxStyle.Information, "Angulo inválido")
            txtAng.Focus()
            Return False
        End If

        ' Each pass uses r = captor height minus plane height and C1 = r times tan(angle),
        ' rounded. For example, plane 5, captor 10 and angle 45 give r = 5 and C1 = 5; with width
        ' 10 and offset 0, the target is 5, so the loop exits on its first pass.
        Cont = 0
        i = 1
        x = CDbl(txtCap1.Text)
        Do
            r = CDbl(txtCap1.Text) - CDbl(txtAlt.Text)
            If txtCap1.Text = "" Then
                txtC1.Text = "-"
            Else
                txtC1.Text = r * Math.Tan(CDbl(txtAng.Text) * Math.PI / 180)
                txtC1.Text = ArredondaDecimal(CDbl(txtC1.Text), 0)
            End If

            ' C1 becomes a whole number here, and this value is what the loop compares and what
            ' the spacing below is built on.
            Cont = CShort(txtC1.Text)

            i = (CDbl(txtLarg.Text) / 2) + CDbl(txtY_Isolada.Text)
            ' When C1 falls short of the target, the captor field itself is raised, so the next
            ' pass and the warning below both use the new height.
            If Cont < i Then
                SemEncaixe = True
                txtCap1.Text = CDbl(txtCap1.Text) + 0.5
            Else
                Exit Do
            End If

        Loop

        x = r

        ' The warning shows the height the loop reached, which is also left in txtCap1.
        If SemEncaixe = True Then
            MsgBox("Altura informada insuficiente. Altura mínima sugerida para método Franklin deve ser " & txtCap1.Text)
        End If

        '******************************************************************************************
        '***** REFAZ O CÁLCULO PARA SABER A QUANTIDADE MÍMIMA DE CAPTORES DO COMPRIMENTO ***
        '******************************************************************************************

        Cont = Cont * Math.Sqrt(2)
        ' The spacing is C1 times the square root of two. With C1 = 5 the spacing is about 7.07,
        ' so a length of 20 gives about 2.83 before rounding.
        Dim Comp As Double = CDbl(txtComp.Text) / Cont
        txtNroCaptor_Frank.Text = Arredonda(Comp, 0)

        '**********************************************************************************************************************************************
        '***** REFAZ O CÁLCULO PARA SABER A QUANTIDADE MÍMIMA DE CAPTORES DA LARGURA SE HOUVER ************************************************
        '**********************************************************************************************************************************************

        Dim Larg As Double = CDbl(txtLarg.Text) / Cont
        txtNroCaptorLarg_Frank.Text = Arredonda(Larg, 0)
        ' The shared quantities keep the unrounded quotients, while the text boxes show the
        ' rounded counts.
        QtdComp_Frank = Comp
        QtdLarg_Frank = Larg

        '********************************************
        '*********** CALCULA FATOR DE ESCALA ********
        '*******************************************

        cmd = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg")
        ' A drawing unit of cm scales by 100 and mm by 1000; any other value keeps metres. Both
        ' sides are lower-cased, so the match ignores case. With plane 5, r = 5 and unit cm,
        ' Alt_CaptorPlanoAdj becomes "500|500|0"; its middle value is the height above the plane,
        ' not the absolute captor height.
        Conv = 1
        Minu = cmd.ToLower

        If Minu = "CM".ToLower Then
            Conv = 100

        ElseIf Minu = "MM".ToLower Then
            Conv = 1000

        Else
            Conv = 1
        End If

        '*****************************************
        Alt_CaptorPlanoAdj = (Double.Parse(txtAlt.Text) * Conv) & "|" & (r * Conv) & "|" & "0"

        Return True

    End Function

#End Region

#Region "Cálculo Franklin Perfil"

    ''' <summary>
    ''' Checks whether an existing taller object protects a lower new object at the given distance.
    ''' The height difference is used as the captor height, and the cone base is compared with that
    ''' distance.
    ''' </summary>
    Function CalculaFrankling_Perfil()

        If txtAng.Text = "" Then
            MsgBox("Informe um ângulo válido primeiro !", MsgBoxStyle.Information, "Angulo inválido")
            cboPlano.Focus()
            Return False
        End If

        ' Both heights must be numeric and the first must not be below the second, so the
        ' difference written to txtCap1 is never negative.
        If Not IsNumeric(txtAltura1_Perfil.Text) OrElse Not IsNumeric(txtAltura2_Perfil.Text) OrElse CDbl(txtAltura1_Perfil.Text) < CDbl(txtAltura2_Perfil.Text) Then
            MsgBox("Não é possível calcular se a altura do objeto existente for menor do que a altura do novo objeto !", MsgBoxStyle.Information, "Altura inválida")
            txtAltura1_Perfil.Focus()
            Return False
        End If


        ' The previous captor height in txtCap1 is overwritten with the height difference.
        txtCap1.Text = CDbl(txtAltura1_Perfil.Text) - CDbl(txtAltura2_Perfil.Text)

        If txtCap1.Text = "" Then
            txtC1.Text = "-"
        Else
            txtC1.Text = (CDbl(txtCap1.Text) * Math.Tan(CDbl(txtAng.Text) * Math.PI / 180))
            txtC1.Text = ArredondaDecimal(CDbl(txtC1.Text), 0)
        End If

        ' The comparison is strict, and a non-numeric distance always gives "not protected". For
        ' example, heights 20 and 12 at 45 degrees give C1 = 8, which protects an object at
        ' distance 6.
        If IsNumeric(txtDist_Obj.Text) AndAlso CDbl(txtC1.Text) > CDbl(txtDist_Obj.Text) Then
            Label106.Text = "O objeto 2 estará protegido"
        Else
            Label106.Text = "O objeto 2 não estará protegido"
        End If

        Return True

    End Function

#End Region

#Region "CALCULO FRANKLIN TORRE E CHAMINÉ"

    ''' <summary>
    ''' Spaces captors around a tower or chimney. The cone base C1 comes straight from the captor
    ''' height in txtCap1, and the count is the radius divided by C1 times the square root of two.
    ''' </summary>
    Function CalculaFrankling_Torre()

        Dim cmd As String
        Dim CálculoFrank As Double
        Dim Conv As Integer
        Dim Minu As String

        ' Without a radius no count can be formed, so the routine stops before touching any result
        ' field.
        If txtRaio_Torre.Text = "" Then
            MsgBox("Não foi informado o raio da Torre/Chaminé. Verifique por favor !", MsgBoxStyle.Information, "Campo não informado")
            Return False
        End If

        If txtCap1.Text = "" Then
            txtC1.Text = "-"
        Else
            txtC1.Text = (CDbl(txtCap1.Text) * Math.Tan(CDbl(txtAng.Text) * Math.PI / 180))
            txtC1.Text = ArredondaDecimal(CDbl(txtC1.Text), 0)
        End If

        ' With captor 5 and angle 45, C1 = 5 and the spacing is about 7.07; a radius of 15 then
        ' gives about 2.12 before rounding.
        CálculoFrank = CDbl(txtC1.Text) * Math.Sqrt(2)

        '******************************************************************************************
        '***** REFAZ O CÁLCULO PARA SABER A QUANTIDADE MÍMIMA DE CAPTORES DO COMPRIMENTO ***
        '******************************************************************************************

        txtNroCaptor_Frank.Text = Arredonda(CDbl(txtRaio_Torre.Text) / CálculoFrank, 0)
        ' The whole count goes into the width quantity and the length quantity is zeroed, unlike
        ' the plane routine, which stores raw quotients in both.
        QtdComp_Frank = 0
        QtdLarg_Frank = CInt(txtNroCaptor_Frank.Text)

        '********************************************
        '*********** CALCULA FATOR DE ESCALA ********
        '*******************************************

        cmd = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg")
        ' Same unit factor as the plane routine; here the middle value of Alt_CaptorPlanoAdj is
        ' the full txtCap1 height, not a difference from the plane.
        Conv = 1
        Minu = cmd.ToLower

        If Minu = "CM".ToLower Then
            Conv = 100

        ElseIf Minu = "MM".ToLower Then
            Conv = 1000

        Else
            Conv = 1
        End If

        '*****************************************
        Alt_CaptorPlanoAdj = (Double.Parse(txtAlt.Text) * Conv) & "|" & (Double.Parse(txtCap1.Text) * Conv) & "|" & "0"
        Return True
    End Function

#End Region

#Region "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO"

    ''' <summary>
    ''' Computes the electrogeometric protected radius R1 = sqrt(R² − (R − h)²) for a plane, then
    ''' the captor count over length and width, and rounds odd totals above two up to even.
    ''' </summary>
    Function CalculaEletroGeometrico()
        Try
            Dim AltEletro As Double

            '*** VALIDA SE O RAIO INFORMADO NÃO É NUMERICO
            If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
                Return False
            End If

            ' Plane type code 6 treats the captor height as absolute and measures h from the plane
            ' height; other codes use the captor height directly as h.
            If CDbl(txtCodTPlano.Text) = 6 Then
                If CDbl(txtAlt_Eletro.Text) < CDbl(txtAlt.Text) Then
                    MsgBox("A altura do captor não pode ser menor do que a altura do plano. Verifique por favor !", MsgBoxStyle.Information, "Altura inválida")
                    txtAlt_Eletro.Focus()
                    Return False
                End If
            End If

            ' The text is converted to a number for this comparison, so any zero radius is
            ' rejected.
            If txtRaioE.Text = 0 Then
                MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
                txtRaioE.Focus()
                Return False
            End If

            Dim RaioE As Double = txtRaioE.Text

            If txtAlt_Eletro.Text = "" Then
                txtR1.Text = "-"

            Else

                If CDbl(txtCodTPlano.Text) = 6 Then

                    AltEletro = (CDbl(txtAlt_Eletro.Text.Replace(",", "."))) - (CDbl(txtAlt.Text.Replace(",", ".")))

                    ' A captor at exactly plane height gives h = 0 and is rejected together with
                    ' lower captors.
                    If AltEletro <= 0 Then
                        MsgBox("A Altura do captor não pode ser igual ou menor do que a altura do plano no método ELETROGEOMÉTRICO. Verifique por favor !", MsgBoxStyle.Information, "Altura do captor inválida")
                        txtCap1.Focus()
                        Return False
                    End If

                Else

                    AltEletro = (CDbl(txtAlt_Eletro.Text.Replace(",", ".")))
                End If

                ' With R = 45 and h = 5, R1 = sqrt(2025 − 1600) = sqrt(425), about 20.6 before
                ' rounding.
                txtR1.Text = Math.Sqrt(Math.Pow(RaioE, 2) - Math.Pow(RaioE - AltEletro, 2))
                txtR1.Text = ArredondaDecimal(CDbl(txtR1.Text), 0)

            End If

            '********************************************
            '*********** CALCULA FATOR DE ESCALA ********
            '*******************************************

            Dim cmd As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & "" & mVar_NameProjTactual & "" & "\" & mVar_NameDgwTactual & ".cfg")

            ' The unit factor scales both parts of Alt_CaptorPlanoAdj; its middle value is h as
            ' measured above.
            Dim Conv As Integer = 1
            Dim Minu As String = cmd.ToLower

            If Minu = "CM".ToLower Then
                Conv = 100

            ElseIf Minu = "MM".ToLower Then
                Conv = 1000

            Else
                Conv = 1
            End If

            '*****************************************
            Alt_CaptorPlanoAdj = (Double.Parse(txtAlt.Text) * Conv) & "|" & (AltEletro * Conv) & "|" & "0"

            '*************************************************************************************************************
            '**** OBS: NA MONTAGEM DO MODELO SERÁ USADO A ENVOLTÓRIA SEGUNDO O MANUAL EM INGLÊS. ENTÃO, PARA CALCULAR A QUANTIDADE MÍNIMA O CÁLCULO SERÁ = R1/RAIZ DE 2
            '************************************************************************************************************

            Dim Num As Double = CShort(CDbl(txtR1.Text) * Math.Sqrt(2))
            ' The spacing Num is R1 times the square root of two, rounded to an integer. With R1 =
            ' 21, Num = 30; length 90 and width 90 then give 3 × 3 = 9, which is odd and above 2,
            ' so 10 is shown.
            QtdComp = CDbl(txtComp.Text) / Num
            QtdLarg = CDbl(txtLarg.Text) / Num
            Dim Total As Double = (QtdLarg * QtdComp)
            Total = Arredonda(Total, 0)
            ' Totals of 0, 1 or 2 are shown unchanged; larger odd totals get one more captor.
            If Total <= 2 Then
                txtNroCaptor_Eletro.Text = Total
            ElseIf Total Mod 2 = 0 Then
                txtNroCaptor_Eletro.Text = Total
            Else
                txtNroCaptor_Eletro.Text = (Total + 1)
            End If

            Return True

        Catch ex As Exception
            ' Any conversion or math error is logged with this method's name, and the routine
            ' reports failure.
            LibraryError.CreateErrorGalravan(Nothing, "Restrição no cálculo eletrogeometrico - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalculaEletroGeometrico", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try

    End Function

#End Region

#Region "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO PARA ÁREA LIVRE"

    ''' <summary>
    ''' Free-area variant of the electrogeometric calculation. A missing or non-positive captor
    ''' height is replaced by 4, and h is the captor height minus AlturaPadrao.
    ''' </summary>
    Function CalculaEletroGeometrico_AreaLivre()
        Try
            Dim AltEletro As Double

            If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
                Return False
            End If

            If IsNumeric(txtAlt_Eletro.Text) = False Then
                MsgBox("Não foi informado uma altura válida do captor para o método eletrogeométrico. O sistema irá adotar a altura padrão de 4 metros (Sendo 3 metros do padrão + 1 metro de haste do captor...")
                txtAlt_Eletro.Text = "4"
            End If

            ' The text is compared numerically after the numeric check above, so zero or negative
            ' heights also fall back to 4.
            If txtAlt_Eletro.Text <= 0 Then
                MsgBox("Não foi informado uma altura válida do captor para o método eletrogeométrico. O sistema irá adotar a altura padrão de 4 metros (Sendo 3 metros do padrão + 1 metro de haste do captor...")
                txtAlt_Eletro.Text = "4"
            End If

            If txtRaioE.Text = 0 Then
                MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
                txtRaioE.Focus()
                Return False
            End If

            Dim RaioE As Double = txtRaioE.Text

            If txtAlt_Eletro.Text = "" Then
                txtR1.Text = "-"

            Else
                AltEletro = (CDbl(txtAlt_Eletro.Text.Replace(",", "."))) - AlturaPadrao

                ' When the captor does not rise above AlturaPadrao, h becomes AlturaPadrao plus
                ' one, so R1 is still computed with a positive h.
                If AltEletro <= 0 Then AltEletro = AlturaPadrao + 1

                txtR1.Text = Math.Sqrt(Math.Pow(RaioE, 2) - Math.Pow(RaioE - AltEletro, 2))
                txtR1.Text = ArredondaDecimal(CDbl(txtR1.Text), 0)

            End If

            '********************************************
            '*********** CALCULA FATOR DE ESCALA ********
            '*******************************************

            Dim Num As Double = CShort(CDbl(txtR1.Text) * Math.Sqrt(2))

            '*****************************************
            Dim cmd As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & "" & mVar_NameProjTactual & "" & "\" & mVar_NameDgwTactual & ".cfg")

            ' The unit factor here also scales h into the second field of Alt_CaptorPlanoAdj.
            Dim Conv As Integer = 1
            Dim Minu As String = cmd.ToLower

            If Minu = "CM".ToLower Then
                Conv = 100

            ElseIf Minu = "MM".ToLower Then
                Conv = 1000

            Else
                Conv = 1
            End If
            '*****************************************

            Alt_CaptorPlanoAdj = (Double.Parse(txtAlt.Text) * Conv) & "|" & (AltEletro * Conv) & "|" & "0"

            '*************************************************************************************************************
            '**** OBS: NA MONTAGEM DO MODELO SERÁ USADO A ENVOLTÓRIA SEGUNDO O MANUAL EM INGLÊS. ENTÃO, PARA CALCULAR A QUANTIDADE MÍNIMA O CÁLCULO SERÁ = R1/RAIZ DE 2
            '************************************************************************************************************

            QtdComp = CDbl(txtComp.Text) / Num
            ' The length and width quotients use the same spacing as the plane routine.
            QtdLarg = CDbl(txtLarg.Text) / Num
            Dim Total As Double = (QtdLarg * QtdComp)
            Total = Arredonda(Total, 0)
            ' Unlike the plane routine, this total is shown without the rounding up from odd to
            ' even.
            txtNroCaptor_Eletro.Text = Total

            Return True

        Catch ex As Exception
            ' Errors are logged under this method's name, and the routine returns False.
            LibraryError.CreateErrorGalravan(Nothing, "Restrição no cálculo eletrogeometrico - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalculaEletroGeometrico_AreaLivre", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function

#End Region

#Region "CÁLCULO DO MÉTODO ELETROGEOMÉTRICO PARA PERFIL"

    ''' <summary>
    ''' Electrogeometric check for a lower new object beside an existing taller one. The height
    ''' difference is h, R1 follows from the sphere radius, and R1 is compared with the distance
    ''' between the objects.
    ''' </summary>
    Function CalculaEletroGeometrico_Perfil()

        If txtRaioE.Text = "" Or IsNumeric(txtRaioE.Text) = False Then
            Return False
        End If

        If txtRaioE.Text = 0 Then
            MsgBox("Informe um raio válido primeiro para o método eletrogeométrico !", MsgBoxStyle.Information, "Raio inválido")
            txtRaioE.Focus()
            Return False
        End If

        Dim RaioE As Double = txtRaioE.Text

        If Not IsNumeric(txtAltura1_Perfil.Text) OrElse Not IsNumeric(txtAltura2_Perfil.Text) OrElse CDbl(txtAltura1_Perfil.Text) < CDbl(txtAltura2_Perfil.Text) Then
            MsgBox("Não é possível calcular se a altura do objeto existente for menor do que a altura do novo objeto !", MsgBoxStyle.Information, "Altura inválida")
            txtAltura1_Perfil.Focus()
            Return False
        End If

        ' The height difference is written into txtAlt_Eletro, replacing any captor height typed
        ' there.
        txtAlt_Eletro.Text = CDbl(txtAltura1_Perfil.Text.Replace(",", ".")) - CDbl(txtAltura2_Perfil.Text.Replace(",", "."))

        If txtAlt_Eletro.Text = "" Then
            txtR1.Text = "-"

        Else
            ' For example, R = 45 with heights 20 and 12 gives h = 8 and R1 = sqrt(2025 − 1369),
            ' about 25.6 before rounding.
            txtR1.Text = Math.Sqrt(Math.Pow(RaioE, 2) - Math.Pow(RaioE - (CDbl(txtAlt_Eletro.Text.Replace(",", "."))), 2))
            txtR1.Text = ArredondaDecimal(CDbl(txtR1.Text), 0)

        End If

        '********************************************
        '*********** CALCULA FATOR DE ESCALA ********
        '*******************************************

        Dim cmd As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg")

        Dim Conv As Integer = 1
        Dim Minu As String = cmd.ToLower

        If Minu = "CM".ToLower Then
            Conv = 100
        ElseIf Minu = "MM".ToLower Then
            Conv = 1000
        Else
            Conv = 1
        End If

        '*****************************************
        Alt_CaptorPlanoAdj = (Double.Parse(txtAlt.Text) * Conv) & "|" & (Double.Parse("0" & txtAlt_Eletro.Text) * Conv) & "|" & "0"

        ' The comparison is strict, and a non-numeric distance gives "not protected"; the verdict
        ' goes to Label108 rather than Label106.
        If IsNumeric(txtDist_Obj.Text) AndAlso CDbl(txtR1.Text) > CDbl(txtDist_Obj.Text) Then
            Label108.Text = "O objeto 2 estará protegido"
        Else
            Label108.Text = "O objeto 2 não estará protegido"
        End If

        Return True

    End Function

#End Region

End Class
