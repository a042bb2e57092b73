''' <summary>
''' Panel dimensioning dialogs, opened as frmDimens opens them.
''' </summary>
<Collection("Plugin")>
Public Class DimensTests

    <Fact>
    Public Sub Criterios_Geral_SavesTheCriteriaOnEveryCircuitOfTheProject()
        ' Project 46 is the open one, and the rows with Id 47 stand for another project.
        OpenProject(46, "P1", "D1")
        PluginStart()
        ' The three circuits start with only CirCritPs set, so every other 1 in the results comes
        ' from the dialog.
        Exec("APOWER", "Delete From AeleCir Where Id In (46, 47)")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirCritQt, CirCritPs, CirCritCc, CirCritCi) Values (46, 'QDC1', '1', 0, 1, 0, 0)")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirCritQt, CirCritPs, CirCritCc, CirCritCi) Values (46, 'QDC1', '2', 0, 1, 0, 0)")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirCritQt, CirCritPs, CirCritCc, CirCritCi) Values (47, 'QDC1', '1', 0, 1, 0, 0)")

        Dim Dialog As New Driver
        Dialog.On("frmCriterios",
                  Sub(f)
                      Driver.Ctl(Of CheckBox)(f, "chkQuedaTensao").Checked = True
                      Driver.Ctl(Of CheckBox)(f, "chkCurtoCircuito").Checked = True
                      Driver.Click(f, "cmdOk")
                  End Sub)
        Dialog.Run(Sub()
                       ' CriterioGeral set to geral applies the criteria to every circuit of the
                       ' open project rather than to a single circuit.
                       Dim Criterios As New DraviRa.frmCriterios With {.CriterioGeral = "geral"}
                       Criterios.ShowDialog()
                   End Sub)

        ' Ordering by Id and CirCod puts project 46's two circuits at rows 0 and 1, and project
        ' 47's circuit at row 2.
        Dim Cir As DataTable = Query("APOWER", "Select Id, CirCritQt, CirCritPs, CirCritCc, CirCritCi From AeleCir Where Id In (46, 47) Order By Id, CirCod")
        Exec("APOWER", "Delete From AeleCir Where Id In (46, 47)")
        For i As Integer = 0 To 1
            Assert.Equal(1, CInt(Cir.Rows(i)("CirCritQt")))
            ' CirCritPs stays 1 because the form kept the value it loaded, and CirCritCi stays 0
            ' because its box was never ticked.
            Assert.Equal(1, CInt(Cir.Rows(i)("CirCritPs")))
            Assert.Equal(1, CInt(Cir.Rows(i)("CirCritCc")))
            Assert.Equal(0, CInt(Cir.Rows(i)("CirCritCi")))
        Next
        ' Another project's circuits keep their criteria.
        Assert.Equal(0, CInt(Cir.Rows(2)("CirCritQt")))
    End Sub

    <Fact>
    Public Sub DR_SavesTheNewProtectiveDeviceEnteredInTheForm()
        OpenProject(46, "P1", "D1")
        PluginStart()
        ' Earlier runs may have left a device with this name, so its curve data and base rows are
        ' removed first.
        Exec("APOWER", "Delete From AeleDp Where DpCod In (Select CodEle From AeleBase Where EleLeg = 'DJ 20A curva C')")
        Exec("APOWER", "Delete From AeleBase Where EleLeg = 'DJ 20A curva C'")

        Dim Dialog As New Driver
        Dialog.On("frmDR",
                  Sub(f) Driver.Click(f, "btnNew"),
                  Sub(f)
                      ' The device type of the shipped breaker class (DispDr_CodClas_Disjuntor).
                      Driver.Ctl(Of ListBox)(f, "lstTipoDisp").Text = "DISJUNTOR"
                      Driver.Ctl(Of TextBox)(f, "txtDispositivo").Text = "DJ 20A curva C"
                      Driver.Ctl(Of TextBox)(f, "txtTensao").Text = "220"
                      Driver.Ctl(Of TextBox)(f, "txtCapacidade").Text = "20"
                      Driver.Ctl(Of TextBox)(f, "txtRuptura").Text = "5000"
                      Driver.Ctl(Of TextBox)(f, "txt5seg").Text = "200"
                      Driver.Ctl(Of TextBox)(f, "txtFatorCaract").Text = "1.5"
                      Driver.Click(f, "btnSaveDisp")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Dr As New DraviRa.frmDR
                       Dr.ShowDialog()
                   End Sub)

        ' A breaker is saved in AeleBase under class 1000 with menu DISJUNTOR, which ties it to
        ' the device type chosen in the list.
        Dim Base As DataTable = Query("APOWER", "Select CodEle, EleLeg From AeleBase Where CodClas = '1000' And EleMenu = 'DISJUNTOR' And EleLeg = 'DJ 20A curva C'")
        Dim Dp As DataTable = Query("APOWER", "Select * From AeleDp Where DpCod In (Select CodEle From AeleBase Where EleLeg = 'DJ 20A curva C')")
        Exec("APOWER", "Delete From AeleDp Where DpCod In (Select CodEle From AeleBase Where EleLeg = 'DJ 20A curva C')")
        Exec("APOWER", "Delete From AeleBase Where EleLeg = 'DJ 20A curva C'")
        Assert.Equal(1, Base.Rows.Count)
        ' The new element code must be six characters long.
        Assert.Equal(6, Base.Rows(0)("CodEle").ToString.Length)
        Assert.Equal(1, Dp.Rows.Count)
        ' The AeleDp row is linked to the base row through DPCOD, which equals CodEle.
        Assert.Equal(Base.Rows(0)("CodEle"), Dp.Rows(0)("DPCOD"))
        Assert.Equal(220.0, CDbl(Dp.Rows(0)("DPTEN")))
        Assert.Equal(20.0, CDbl(Dp.Rows(0)("DPIN")))
    End Sub

    ''' <summary>The first I²t curve point of a device is saved while no curve exists yet.</summary>
    <Fact>
    Public Sub DR_SavesTheFirstCurvePointOfTheDevice()
        OpenProject(46, "P1", "D1")
        PluginStart()
        ' Emptying AeleDpI2t makes sure no curve exists when the first point is saved.
        Reset("APOWER", "AELEDPI2T")
        Exec("APOWER", "Delete From AeleDp Where DpCod In (Select CodEle From AeleBase Where EleLeg = 'DJ 25A curva B')")
        Exec("APOWER", "Delete From AeleBase Where EleLeg = 'DJ 25A curva B'")

        Dim Dialog As New Driver
        Dialog.On("frmDR",
                  Sub(f) Driver.Click(f, "btnNew"),
                  Sub(f)
                      Driver.Ctl(Of ListBox)(f, "lstTipoDisp").Text = "DISJUNTOR"
                      Driver.Ctl(Of TextBox)(f, "txtDispositivo").Text = "DJ 25A curva B"
                      Driver.Ctl(Of TextBox)(f, "txtTensao").Text = "220"
                      Driver.Ctl(Of TextBox)(f, "txtCapacidade").Text = "25"
                      Driver.Ctl(Of TextBox)(f, "txtRuptura").Text = "5000"
                      Driver.Ctl(Of TextBox)(f, "txtFatorCaract").Text = "1.5"
                      Driver.Ctl(Of TextBox)(f, "txt5seg").Text = "200"
                      Driver.Click(f, "btnSaveDisp")
                  End Sub,
                  Sub(f)
                      Dim Dispositivos As ComboBox = Driver.Ctl(Of ComboBox)(f, "cbdDispositivos")
                      ' The new device is picked from the combo by its exact text, and the
                      ' voltages list is then filled for it.
                      Dispositivos.SelectedIndex = Dispositivos.FindStringExact("DJ 25A curva B")
                  End Sub,
                  Sub(f) Driver.Ctl(Of ListBox)(f, "lbdTensoes").SelectedIndex = 0,
                  Sub(f) Driver.Click(f, "btnNewCurve"),
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDpIcc").Text = "3000"
                      Driver.Ctl(Of TextBox)(f, "txtDpi2t").Text = "45000"
                      Driver.Click(f, "btnSaveCurve")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Dr As New DraviRa.frmDR
                       Dr.ShowDialog()
                   End Sub)

        Dim Curva As DataTable = Query("APOWER", "Select DpKey, DpTen, DpIn, DpIcc, DpI2t From AeleDpI2t Where DpCod In (Select CodEle From AeleBase Where EleLeg = 'DJ 25A curva B')")
        Reset("APOWER", "AELEDPI2T")
        Exec("APOWER", "Delete From AeleDp Where DpCod In (Select CodEle From AeleBase Where EleLeg = 'DJ 25A curva B')")
        Exec("APOWER", "Delete From AeleBase Where EleLeg = 'DJ 25A curva B'")
        ' The first point gets key 000001 and takes voltage 220 and current 25 from the device,
        ' with Icc 3000 and I²t 45000 as typed.
        Assert.Equal({"000001", "220", "25", "3000", "45000"}, Curva.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) v.ToString))
    End Sub

    <Fact>
    Public Sub Lumens_PrintsTheMemorialOfTheRoomsSaved()
        OpenProject(50, "P1", "D1")
        PluginStart()
        Exec("APOWER", "Delete From ApwrLumens Where Id = 50")
        ' The seeded room must appear in the memorial by its room name and luminaire name.
        Exec("APOWER", "Insert Into ApwrLumens (ID, ID_REG, DES_AMBIENTE, NUM_COMPR, NUM_LARG, NUM_ALT, NUM_LUX, DES_LUMINARIA, NUM_LUMINARIA) Values (50, 1, 'Sala de reuniões', 6, 4, 2.8, 500, 'Luminária 2x32W', 6)")

        Dim Relatorio As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmLumens",
                  Sub(f)
                      ' Choosing screen output makes btnPrint open frmRelato, which the second
                      ' registered form handles.
                      Driver.Ctl(Of RadioButton)(f, "rdoScreen").Checked = True
                      Driver.Click(f, "btnPrint")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("frmRelato",
                  Sub(f)
                      ' The viewer is reached late-bound through an Object, so the test needs no
                      ' reference to the report viewer assembly.
                      Dim Viewer As Object = f.Controls.Find("RptViewer", True).Single()
                      ' The report is rendered to bytes, which are decoded as UTF-8 so the text
                      ' can be searched for the names.
                      Relatorio = System.Text.Encoding.UTF8.GetString(Viewer.LocalReport.Render("EXCEL"))
                      f.Close()
                  End Sub)
        Dialog.Run(Sub()
                       Dim Lumens As New DraviRa.frmLumens
                       Lumens.ShowDialog()
                   End Sub)
        Exec("APOWER", "Delete From ApwrLumens Where Id = 50")

        Assert.Contains("Sala de reuniões", Relatorio)
        Assert.Contains("Luminária 2x32W", Relatorio)
    End Sub

End Class

''' <summary>
''' The lighting memorial under Brazilian settings, as its users run it.
''' </summary>
<Collection("Plugin")>
Public Class DimensBrazilianTests
    Inherits BrazilianCulture

    ''' <summary>A room measured with the decimal comma is saved with its measures.</summary>
    <Fact>
    Public Sub Lumens_SavesTheRoomTypedWithADecimalComma()
        OpenProject(50, "P1", "D1")
        PluginStart()
        ' The room table starts empty for project 50, so the save below must create the only row.
        Exec("APOWER", "Delete From ApwrLumens Where Id = 50")

        Dim Dialog As New Driver
        Dialog.On("frmLumens",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "TxtDES_AMBIENTE").Text = "Sala de reuniões"
                      ' Under the Brazilian culture, 6,5 and 2,8 must be stored as 6.5 and 2.8,
                      ' not as 65 and 28.
                      Driver.Ctl(Of TextBox)(f, "TxtNUM_COMPR").Text = "6,5"
                      Driver.Ctl(Of TextBox)(f, "TxtNUM_LARG").Text = "4"
                      Driver.Ctl(Of TextBox)(f, "TxtNUM_ALT").Text = "2,8"
                      Driver.Ctl(Of TextBox)(f, "TxtNUM_LUX").Text = "500"
                      Driver.Ctl(Of TextBox)(f, "TxtDES_LUMINARIA").Text = "Luminária 2x32W"
                      Driver.Ctl(Of TextBox)(f, "TxtNUM_LUMINARIA").Text = "6"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Lumens As New DraviRa.frmLumens
                       Lumens.ShowDialog()
                   End Sub)

        ' ID_REG is read as well, because the form must have given the new room its own register
        ' number.
        Dim Salvo As DataTable = Query("APOWER", "Select ID_REG, NUM_COMPR, NUM_ALT From ApwrLumens Where Id = 50")
        Exec("APOWER", "Delete From ApwrLumens Where Id = 50")
        Assert.Equal(1, Salvo.Rows.Count)
        Assert.Equal(6.5, CDbl(Salvo.Rows(0)("NUM_COMPR")))
        Assert.Equal(2.8, CDbl(Salvo.Rows(0)("NUM_ALT")))
        ' The room gets its own Id_Reg, by which the list picks it again.
        Assert.False(IsDBNull(Salvo.Rows(0)("ID_REG")))
    End Sub

End Class
