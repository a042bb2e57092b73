Imports System.IO
Imports Xunit

''' <summary>
''' 022-025: the lightning-protection dialogs over the plans of the open project (APARGERAL) and the
''' tables of the standard in APower.mdb.
''' </summary>
Public Class SpdaTests
    Inherits BrazilianCulture

    ''' <summary>
    ''' Project 3 with plan "Bloco" (20 x 10 x 5 m, 40 storm days, a house: level III) and the
    ''' occupancy factors picked from the shipped tables B.1-B.5: 1 (factory), 0,8 (steel or reinforced
    ''' concrete with metal roof), 1 (power substation), 0,4 (among taller structures), 1 (hills).
    ''' </summary>
    Private Shared Sub Plan()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "APARGERAL")
        Exec("APOWER", "Insert Into APARGERAL (ID, NOMEPLANO, COMP, LARG, ALT, IND_CER, CODNIVEL, TIPO_OCUP, TIPO_CONSTR, TIPO_EFE, TIPO_LOC, TIPO_TOP, INDEX_PLANO) Values (3, 'Bloco', 20, 10, 5, 40, '11', '13', '19', '26', '29', '33', 5)")
    End Sub

    <Fact>
    Public Sub Pani_DoModal_RatesThePlanOfTheProject()
        Plan()
        Dim Shown As String() = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmInfo", AfterLoad(Sub(f)
                                           ' The plan of the project is shown and rated on opening.
                                           Shown = {"lblNg", "lblAe", "lblNd", "lblNc", "lblResult"}.Select(Function(n) f.Controls.Find(n, True)(0).Text).ToArray()
                                           Driver.Click(f, "btnClose")
                                       End Sub))
        Dialog.Run(Sub() Call New APWRPANI.CDialogapwrpani().DoModal())

        Assert.Empty(Dialog.Messages)
        ' Ng = 0,04 x 40^1,25 = 4,02 -> 4; Ae = 200 + 200 + 100 + 78,5 -> 579; Nd = 4 x 579 x 10^-6;
        ' Nc = Nd x 1 x 0,8 x 1 x 0,4 x 1, between 10^-5 and 10^-3: decided by agreement.
        Assert.Equal({"4 km²/ano", "579 m²", "0,002316 raios por ano", "0,00074112 raios por ano"}, Shown.Take(4).ToArray())
        Assert.Contains("acordo entre projetista", Shown(4))
    End Sub

    ''' <summary>023: a second plan registered with only its occupancy and topography picked shows no other factor.</summary>
    <Fact>
    Public Sub Pani_PlanWithoutConstructionShowsNoFactorOfTheFormerPlan()
        Plan()
        Exec("APOWER", "Insert Into APARGERAL (ID, NOMEPLANO, COMP, LARG, ALT, IND_CER, CODNIVEL, TIPO_OCUP, TIPO_TOP, INDEX_PLANO) Values (3, 'Ala B', 30, 12, 9, 40, '15', '16', '32', 0)")
        Dim Shown As String() = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmInfo", AfterLoad(Sub(f)
                                           Dim Cbo As ComboBox = Driver.Ctl(Of ComboBox)(f, "cboPlano")
                                           Cbo.SelectedIndex = Cbo.FindStringExact("Ala B")
                                           Shown = {"lblConstr", "Label28", "Label26"}.Select(Function(n) f.Controls.Find(n, True)(0).Text).ToArray()
                                           Driver.Click(f, "btnClose")
                                       End Sub))
        Dialog.Run(Sub() Call New APWRPANI.CDialogapwrpani().DoModal())

        Assert.Equal({"", "", "1,7"}, Shown)
    End Sub

    ''' <summary>023: the plan register opened on a plan and closed without saving gives the form back.</summary>
    <Fact>
    Public Sub Pani_EditClosedWithoutSaving()
        Plan()
        Dim Dialog As New Driver
        Dialog.On("frmInfo", AfterLoad(Sub(f)
                                           Driver.Click(f, "btnEdit")
                                           Driver.Click(f, "btnClose")
                                       End Sub))
        Dialog.On("frmDadosGeral", Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Call New APWRPANI.CDialogapwrpani().DoModal())

        Assert.Empty(Dialog.Messages)
    End Sub

    ''' <summary>023: Calcular with no plan picked asks for one and calculates nothing.</summary>
    <Fact>
    Public Sub Pani_CalcWithNoPlanPicked_AsksForAPlan()
        Plan()
        Dim Ng As String = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmInfo", AfterLoad(Sub(f)
                                           Driver.Ctl(Of ComboBox)(f, "cboPlano").SelectedIndex = -1
                                           Driver.Click(f, "btnCalc")
                                           Ng = Driver.Ctl(Of TextBox)(f, "lblNg").Text
                                           Driver.Click(f, "btnClose")
                                       End Sub))
        Dialog.Run(Sub() Call New APWRPANI.CDialogapwrpani().DoModal())

        Assert.Contains("Informe um plano válido primeiro !", Assert.Single(Dialog.Messages))
        ' The plan's Ng of opening stays: a calculation on the cleared fields would give 0.
        Assert.Equal("4 km²/ano", Ng)
    End Sub

    ''' <summary>023: a plan typed in its register, its level and factors picked from the shipped lists.</summary>
    <Fact>
    Public Sub Pani_RegistersThePlanTypedInTheForm()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "APARGERAL")
        Dim Pick As Action(Of Form, String, String) = Sub(f, Name, Item)
                                                          Dim Cbo As ComboBox = Driver.Ctl(Of ComboBox)(f, Name)
                                                          Cbo.SelectedIndex = Cbo.FindStringExact(Item)
                                                      End Sub
        Dim Dialog As New Driver
        ' One step: the form's Load pumps messages, and the close must wait for the edit form.
        Dialog.On("frmInfo", AfterLoad(Sub(f)
                                           Driver.Click(f, "btnEdit")
                                           Driver.Click(f, "btnClose")
                                       End Sub))
        Dialog.On("frmDadosGeral",
                  Sub(f)
                      For Each Field As String() In {({"txtNome", "Ala B"}), ({"txtComp", "30"}), ({"txtLarg", "12"}), ({"txtAlt", "9"})}
                          Driver.Ctl(Of TextBox)(f, Field(0)).Text = Field(1)
                      Next
                      Driver.Ctl(Of ComboBox)(f, "cboIndice").Text = "40"
                      Pick(f, "cboNivel", "Hospitais, casas de repouso e prisões")
                      Pick(f, "cboTipo", "Escolas, hospitais, creches e outras instituições, estruturas de múltiplas atividades")
                      Pick(f, "cboTop", "Planície")
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Call New APWRPANI.CDialogapwrpani().DoModal())

        ' The plan gets type 0 (isolated area), which 022 calculates on.
        Dim Row As DataRow = Query("APOWER", "Select NOMEPLANO, IND_CER, CODNIVEL, TIPO_OCUP, TIPO_TOP, INDEX_PLANO From APARGERAL Where ID = 3").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"Ala B", "40", "15", "16", "32", "0"}, Row.ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    ''' <summary>
    ''' 022: a building plan (type 5) of a house, so level III, with a 5 m air terminal: the protective
    ''' angle of the level (45°) gives a 5 m radius, which the dialog hands back to the drawing (return 15).
    ''' </summary>
    <Fact>
    Public Sub TorroTix_DoModal_HandsTheFranklinRadiusToTheDrawing()
        Plan()
        File.WriteAllText(Path.Combine(AppFolder(), "P1", "D1.cfg"), "")

        Dim Dialog As New Driver
        Dialog.On("frmParaRaio", AfterLoad(Sub(f)
                                               Driver.Ctl(Of TextBox)(f, "txtCap1").Text = "5"
                                               Driver.Ctl(Of TextBox)(f, "txtAlt_Eletro").Text = "5"
                                               Driver.Click(f, "CommandButton6")
                                               Driver.Click(f, "CommandButton15")
                                           End Sub))
        Dim Result As Short
        Dialog.Run(Sub() Result = New TORROTIX.CDialogtorrotix().DoModal())

        Assert.Equal(15, Result)
        Assert.Equal("5", Ini("CALCULO ADICIONAL", "RAIO", "P1\D1.cfg"))
    End Sub

    ''' <summary>
    ''' 022: the same house with a 7,5 m air terminal: the level's 45 m sphere gives
    ''' R1 = √(45² - 37,5²) = 24,87, shown as 25.
    ''' </summary>
    <Fact>
    Public Sub TorroTix_RollingSphereOfADecimalAirTerminalHeight()
        Plan()
        Dim R1 As String = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmParaRaio", AfterLoad(Sub(f)
                                               Driver.Ctl(Of TextBox)(f, "txtCap1").Text = "7,5"
                                               Driver.Ctl(Of TextBox)(f, "txtAlt_Eletro").Text = "7,5"
                                               Driver.Click(f, "CommandButton6")
                                               R1 = Driver.Ctl(Of TextBox)(f, "txtR1").Text
                                               Driver.Click(f, "CommandButton1")
                                           End Sub))
        Dialog.Run(Sub() Call New TORROTIX.CDialogtorrotix().DoModal())

        Assert.Empty(Dialog.Messages)
        Assert.Equal("25", R1)
    End Sub

    ''' <summary>
    ''' 022: a 120 x 30 m court (type 9) of the house's level, with a 15 m pole: R1 = √(45² - 35²) = 28,
    ''' so a 39,6 m prism; 120 / 39,6 = 3 along the length, 30 / 39,6 = 1 along the width, made even: 2.
    ''' </summary>
    <Fact>
    Public Sub TorroTix_CourtCountsTheRollingSphereCaptorsOfItsWidth()
        Plan()
        Exec("APOWER", "Update APARGERAL Set COMP = 120, LARG = 30, DESLOC_Y = 0, INDEX_PLANO = 9")
        Dim Counts As String() = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmParaRaio", AfterLoad(Sub(f)
                                               Driver.Ctl(Of TextBox)(f, "txtCap1").Text = "26"
                                               Driver.Ctl(Of TextBox)(f, "txtAlt_Eletro").Text = "15"
                                               Driver.Click(f, "CommandButton6")
                                               Counts = {"txtNroCaptor_Eletro", "txtNroCaptorLarg_Eletro"}.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text).ToArray()
                                               Driver.Click(f, "CommandButton1")
                                           End Sub))
        Dialog.Run(Sub() Call New TORROTIX.CDialogtorrotix().DoModal())

        Assert.Empty(Dialog.Messages)
        Assert.Equal({"3", "2"}, Counts)
    End Sub

    ''' <summary>024: a 45 m rolling sphere falls in level III (the largest distance not above it).</summary>
    <Fact>
    Public Sub Panv_DoModal_FindsTheLevelOfTheRadius()
        Plan()
        Dim Shown As String() = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmCalculo", AfterLoad(Sub(f)
                                              Driver.Ctl(Of TextBox)(f, "txtRaio").Text = "45"
                                              Driver.Click(f, "cmdCalcular")
                                              Shown = {"TXTnIVEL", "txtDescarga", "lblResult", "txtEf"}.Select(Function(n) f.Controls.Find(n, True)(0).Text).ToArray()
                                              Driver.Click(f, "cmdClose")
                                          End Sub))
        Dialog.Run(Sub() Call New APWRPANV.CDialogapwrpanv().DoModal())

        ' Ef = 10 x 10^0,65 = 44,67 kA.
        Assert.Equal({"III", "10", "90", "44,67"}, Shown)
    End Sub

    ''' <summary>
    ''' 025 opened as the plug-in opens it, its fields filled, Calcular: the inductance and the potentials
    ''' of the four points shown, and the messages on the way.
    ''' </summary>
    Private Shared Function Pasi(ByVal Preenche As Action(Of Form)) As (Inductance As String, Shown As Double(), Messages As List(Of String))
        Dim Shown As Double() = Nothing
        Dim Inductance As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmDif", AfterLoad(Sub(f)
                                          Preenche(f)
                                          Driver.Click(f, "btnCalc")
                                          Inductance = Driver.Ctl(Of TextBox)(f, "txtIndut").Text
                                          Shown = {"txtPtoA", "txtPtoB", "txtPtoC", "txtPtoD"}.Select(Function(n) Math.Round(CDbl(Driver.Ctl(Of TextBox)(f, n).Text), 2)).ToArray()
                                          Driver.Click(f, "btnClose")
                                      End Sub))
        Dialog.Run(Sub() Call New APWRPASI.cdialogapwrpasi().DoModal())
        Return (Inductance, Shown, Dialog.Messages)
    End Function

    ''' <summary>
    ''' 025: an 8 mm round conductor carrying 50 % (typed after a lone sign) of a 100 kA stroke; the
    ''' potential of each point is its height times the voltage along the conductor.
    ''' </summary>
    <Fact>
    Public Sub Pasi_DoModal_GivesThePotentialOfEachPoint()
        Dim Result = Pasi(Sub(f)
                              Driver.Ctl(Of RadioButton)(f, "optCircular").Checked = True
                              Driver.Ctl(Of RadioButton)(f, "OptInformar").Checked = True
                              Driver.Ctl(Of RadioButton)(f, "OptRaio").Checked = True
                              For Each Field As String() In {({"txtDiam", "8"}), ({"txtRaio", "100"}), ({"txtEletro", "-"}), ({"txtEletro", "50"}), ({"txtCotaA", "1"}), ({"txtCotaB", "2"}), ({"txtCotaC", "3"}), ({"txtCotaD", "4"})}
                                  Driver.Ctl(Of TextBox)(f, Field(0)).Text = Field(1)
                              Next
                          End Sub)

        ' L = 0,2 x (2,303 x log(4000 / 8) - 0,75) = 1,09315 uH/m; U = L x 100 x 50 % = 54,66 kV/m.
        Assert.Equal("1,09315", Result.Inductance)
        Assert.Equal({54.66, 109.31, 163.97, 218.63}, Result.Shown)
    End Sub

    <Fact>
    Public Sub Pasi_DoModal_WithItsDefaults_TakesTheShippedInductanceOfThe16mm2Conductor()
        Dim Result = Pasi(Sub(f)
                          End Sub)

        ' 16 mm²: d = √(4 x 16 / π) = 4,514 mm, L = 0,2 x (2,303 x log(4000 / 4,514) - 0,75) = 1,20764 uH/m;
        ' level III (100 kA), 50 %: U = 60,382 kV/m at the cotas 40, 1, 3 and 20 m.
        Assert.Empty(Result.Messages)
        Assert.Equal("1,20764", Result.Inductance)
        Assert.Equal({2415.28, 60.38, 181.15, 1207.64}, Result.Shown)
    End Sub

    ''' <summary>
    ''' 022 on a project with two building plans, a house (level III, 45°) and a school (level II, 35°)
    ''' with a 5 m air terminal: the plan shown on opening is calculated with no pick, the other once picked.
    ''' </summary>
    <Fact>
    Public Sub TorroTix_CalculatesThePlanShownOnOpening()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "APARGERAL")
        Exec("APOWER", "Insert Into APARGERAL (ID, NOMEPLANO, COMP, LARG, ALT, IND_CER, CODNIVEL, INDEX_PLANO) Values (3, 'Casa', 20, 10, 5, 40, '11', 5)")
        Exec("APOWER", "Insert Into APARGERAL (ID, NOMEPLANO, COMP, LARG, ALT, IND_CER, CODNIVEL, INDEX_PLANO) Values (3, 'Escola', 20, 10, 5, 40, '13', 5)")

        Dim Radii As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmParaRaio", AfterLoad(Sub(f)
                                               Driver.Ctl(Of TextBox)(f, "txtCap1").Text = "5"
                                               Driver.Ctl(Of TextBox)(f, "txtAlt_Eletro").Text = "5"
                                               Driver.Click(f, "CommandButton6")
                                               Radii.Add(Driver.Ctl(Of TextBox)(f, "txtC1").Text)
                                               Driver.Ctl(Of ComboBox)(f, "cboPlano").SelectedIndex = 1
                                               Driver.Click(f, "CommandButton6")
                                               Radii.Add(Driver.Ctl(Of TextBox)(f, "txtC1").Text)
                                               Driver.Click(f, "CommandButton1")
                                           End Sub))
        Dialog.Run(Sub() Call New TORROTIX.CDialogtorrotix().DoModal())

        Assert.Empty(Dialog.Messages)
        ' 5 x tan 45° = 5; 5 x tan 35° = 3,5, rounded to 4.
        Assert.Equal({"5", "4"}, Radii)
    End Sub

End Class
