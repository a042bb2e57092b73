''' <summary>
''' Photovoltaic sizing: consumption simulator, panel rows, inverters, results and their memorial, opened
''' as the system register (frm_FotoV_InitialData) and the Lisp functions open them once past the menu's
''' licence check.
''' </summary>
<Collection("Plugin")>
Public Class FotoVoltaicoCalculoTests
    Implements IDisposable

    ''' <summary>
    ''' One number serves as both system id and city id. It is the value that Dispose and SeedSystem
    ''' delete by.
    ''' </summary>
    Private Const Sist As Integer = 930001
    Private Const Cidade As Integer = 930001

    ''' <summary>The city and equipment rows the tests added leave the catalogue.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Exec("APOWER", "Delete From APWRFOTOV_CIDADE Where ID_CIDADE = ?", Cidade)
        Exec("APOWER", "Delete From APWRFOTOV_CIDADERAD Where ID_CIDADE = ?", Cidade)
        Exec("APOWER", "Delete From APWRFOTOV_EQUIP Where ID_EQUIP = 930001")
    End Sub

    ''' <summary>A system of project 93 in a city with radiation for January and February.</summary>
    Private Shared Sub SeedSystem()
        OpenProject(93, "P1", "D1")
        PluginStart()
        Reset("APOWER", "APWRFOTOV_SIST", "APWRFOTOV_MEDCONS", "APWRFOTOV_PLACASINST", "APWRFOTOV_ECONANO", "APWRFOTOV_ECONMES", "APWRFOTOV_EQUIPSIS")
        Exec("APOWER", "Delete From APWRFOTOV_CIDADE Where ID_CIDADE = ?", Cidade)
        Exec("APOWER", "Delete From APWRFOTOV_CIDADERAD Where ID_CIDADE = ?", Cidade)
        ' NUM_ANGSOL 45 is the α that DistPlaca reads from the city.
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADE (ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_ORIENT, NUM_BIDEAL, NUM_MEDIASOLAR) Values (?, 'Cidade teste', 0.8, 45, 'Norte', 25, '5')", Cidade)
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADERAD (ID_CIDADE, DES_MES, NUM_VALRAD, NUM_EFICIENCIA) Values (?, 'JAN', 5, 0.8)", Cidade)
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADERAD (ID_CIDADE, DES_MES, NUM_VALRAD, NUM_EFICIENCIA) Values (?, 'FEV', 4, 0.8)", Cidade)
        ' These seeded figures appear in the worked numbers below. NUM_CONSUMOANO 6000 feeds PUS,
        ' 0.8 R$/kWh and NUM_BVERM 10 give the savings factor 0.8 × 1.1, and NUM_KWP 4000 gives
        ' the value 3.3 × 4000. IDT_TIPOMEDIA starts as 'C'.
        Exec("APOWER", "Insert Into APWRFOTOV_SIST (ID, ID_SIST, DES_SIST, ID_CIDADE, NUM_CONSUMOMES, NUM_CONSUMOANO, NUM_VALORKWH, NUM_KWP, NUM_BVERM, NUM_PERDAEF, NUM_REAJ1, NUM_REAJ2, NUM_DEMAISANO, NUM_TXAA, IDT_TIPOMEDIA) " &
             "Values (93, ?, 'Residência teste', ?, 500, 6000, 0.8, 4000, 10, 0.5, 5, 5, 5, 1, 'C')", Sist, Cidade)
    End Sub

    ''' <summary>Panels of 1 m × 2 m, 330 W, and the consumption of January and February.</summary>
    Private Shared Sub SeedPanels()
        ' Sizes are in millimetres: 1000 × 2000 is the 1 m × 2 m panel and NUM_D 1500 is the 1.5 m
        ' of the sloped-roof area. NUM_POTGERADO 1400 multiplies kWp into yearly energy.
        Exec("APOWER", "Insert Into APWRFOTOV_PLACASINST (ID_SIST, NUM_H, NUM_C, NUM_D, NUM_POTPAINEL, NUM_POTGERADO) Values (?, 1000, 2000, 1500, 330, 1400)", Sist)
        Exec("APOWER", "Insert Into APWRFOTOV_MEDCONS (ID_MEDCONS, ID_FTV_SISTEMA, DES_MES, NUM_CONSUMO) Values (1, ?, 'JAN', 520)", Sist)
        Exec("APOWER", "Insert Into APWRFOTOV_MEDCONS (ID_MEDCONS, ID_FTV_SISTEMA, DES_MES, NUM_CONSUMO) Values (2, ?, 'FEV', 480)", Sist)
    End Sub

    ''' <summary>The plug-in's global of that form, as its opener sets it.</summary>
    Private Shared Sub SetGlobal(ByVal Name As String, ByVal Value As Object)
        GetType(DraviRa.frm_FotoV_DistPlaca).Assembly.GetType("DraviRa.ModFramework2017").GetField(Name).SetValue(Nothing, Value)
    End Sub

    ''' <summary>As FotoVoltaico_CadastroSistema opens the register.</summary>
    Private Shared Sub OpenRegister()
        Dim Form As New DraviRa.frm_FotoV_InitialData
        ' The global is set before ShowDialog because the register's own code may reach the form
        ' through it while it is open.
        SetGlobal("frm_FotoVInitialData", Form)
        Form.ShowDialog()
        ' The global is cleared after the dialog returns, so it does not outlive the form.
        SetGlobal("frm_FotoVInitialData", Nothing)
    End Sub

    ''' <summary>
    ''' Tests take this text before acting and compare only the part added afterwards. A
    ''' LibraryError entry written during the test makes that tail non-empty.
    ''' </summary>
    Private Shared Function LogText() As String
        Dim LogFile As String = Galravan.Library.Log.LibraryError.LogFile
        ' With no log file yet the text is empty, so the Substring after it starts from the whole
        ' file.
        Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
    End Function

    ''' <summary>
    ''' The system is loaded through the consult list and switched to equipment mode, and the
    ''' simulator is opened from there. The register is saved only after the simulator closes,
    ''' taking over the simulated consumption.
    ''' </summary>
    <Fact>
    Public Sub Simulator_SumsTheEquipmentConsumption_AndTheSystemRegisterSavesIt()
        SeedSystem()
        Exec("APOWER", "Delete From APWRFOTOV_EQUIP Where ID_EQUIP = 930001")
        ' NUM_CONSUMO and NUM_VALORMES are seeded as 0, so the 30 kWh and 24 R$ asserted below are
        ' computed by the simulator, not copied.
        Exec("APOWER", "Insert Into APWRFOTOV_EQUIP (ID_EQUIP, DES_EQUIP, NUM_POT, NUM_QTDAP, NUM_HORASDIA, NUM_USOMES, NUM_CONSUMO, NUM_VALORMES, NUM_TENSAO, IDT_PADRAO) Values (930001, 'Geladeira teste', 100, 2, 5, 30, 0, 0, 220, 'T')")
        Dim Log As String = LogText()

        Dim Dialog As New Driver
        ' The register's second and third handlers run after the simulator's two handlers have
        ' saved and closed it.
        Dialog.On("frm_FotoV_InitialData",
                  Sub(f)
                      Driver.Click(f, "btnConsult")
                      Driver.Ctl(Of ComboBox)(f, "cboSistema").SelectedValue = Sist
                      Driver.Click(f, "btnSelect")
                      Driver.Ctl(Of RadioButton)(f, "rdoEquip").Checked = True
                      Driver.Click(f, "btnSimularConsumo")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnSave"),
                  Sub(f) Driver.Click(f, "btnClose"))
        ' The equipment is added, picked by ID_EQUIP, and priced at 0.8 R$/kWh before the save.
        Dialog.On("frm_FotoV_Simulator",
                  Sub(f)
                      Driver.Click(f, "btnAdd")
                      Driver.Ctl(Of ComboBox)(f, "cboEquip").SelectedValue = 930001
                      Driver.Click(f, "btnSelEquip")
                      Driver.Ctl(Of TextBox)(f, "txtTarifa").Text = "0.8"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' OpenRegister sets and clears the form global around this run.
        Dialog.Run(AddressOf OpenRegister)

        ' No library error may be logged during the whole run.
        Assert.Equal("", LogText().Substring(Log.Length))
        ' 2 × (100 W / 1000 × 5 h × 60 × 30 days) / 60 = 30 kWh/month; at 0.8 R$/kWh = 24 R$/month
        Dim Equip As DataRow = Query("APOWER", "Select * From APWRFOTOV_EQUIPSIS").Rows(0)
        Assert.Equal(Sist, CInt(Equip("ID_FTV_SISTEMA")))
        Assert.Equal(30.0, CDbl(Equip("NUM_CONSUMO")))
        Assert.Equal(24.0, CDbl(Equip("NUM_VALORMES")))
        Dim Saved As DataRow = Query("APOWER", "Select * From APWRFOTOV_SIST").Rows(0)
        Assert.Equal(0.8, CDbl(Saved("NUM_CONSUMOVALTARIFA")))
        Assert.Equal(30.0, CDbl(Saved("NUM_CONSUMOMES")))
        ' The yearly figure is twelve times the monthly one: 30 × 12 = 360.
        Assert.Equal(360.0, CDbl(Saved("NUM_CONSUMOANO")))
        ' Saving after the simulation changes the mode from the seeded 'C' to 'S'.
        Assert.Equal("S", Saved("IDT_TIPOMEDIA"))
    End Sub

    <Fact>
    Public Sub InitialData_EditingTheTariffKeepsTheSystemsKwp()
        ' This test saves a tariff change without opening the result form and checks that the
        ' seeded kWp of 3.63 survives.
        SeedSystem()
        Exec("APOWER", "Update APWRFOTOV_SIST Set NUM_POTKWP = 3.63")
        ' As in a new process: no result saved yet, so the systems' shared kWp is at its default.
        Dim Sistemas As New JalriRa.ApwrFotoV_SistBLL With {.NUM_POTKWP = 0}

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_InitialData",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtNUM_VALORKWH").Text = "0.95"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' The register opens on the only seeded system, since no consult is made.
        Dialog.Run(AddressOf OpenRegister)

        Dim Saved As DataRow = Query("APOWER", "Select * From APWRFOTOV_SIST").Rows(0)
        Assert.Equal(0.95, CDbl(Saved("NUM_VALORKWH")))
        ' The stored 3.63 is kept even though the shared object's NUM_POTKWP is 0.
        Assert.Equal(3.63, CDbl(Saved("NUM_POTKWP")))
    End Sub

    <Fact>
    Public Sub DistPlaca_ComputesTheRowDistanceAndYearlyGeneration_AndSavesThePanel()
        SeedSystem()
        Dim Log As String = LogText()

        Dim Shown As New Dictionary(Of String, String)
        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_DistPlaca",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtNUM_POTPAINEL").Text = "330"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_TPLACA").Text = "40"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_FIELD1").Text = "8.5"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_C").Text = "2000"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_H").Text = "1000"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_BREAL").Text = "30"
                      ' The derived fields are read after every input is typed and before the
                      ' save.
                      For Each Name As String In {"txtNUM_ANGSOL", "txtNUM_D1", "txtNUM_D2", "txtNUM_D", "txtNUM_POTGERADO"}
                          Shown(Name) = Driver.Ctl(Of TextBox)(f, Name).Text
                      Next
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' As FotoVoltaico_CadastroDistanciaPlacas opens it (the project's first system is chosen).
        Dialog.Run(Sub()
                       ' ID_SIST 0 makes the form take the project's first system, which is the
                       ' seeded 930001.
                       Dim Form As New DraviRa.frm_FotoV_DistPlaca With {.ID_SIST = 0}
                       SetGlobal("frm_FotoVDistPlaca", Form)
                       Form.ShowDialog()
                   End Sub)

        Assert.Equal("", LogText().Substring(Log.Length))
        ' α = 45° from the city; with π taken as 3.1415: D1 = 1000 cos 30° = 866.03,
        ' D2 = 1000 sin 30° / tan 45° = 500.01, D = 1366.04
        ' generation = mean radiation (5 + 4) / 2 × efficiency 0.8 × Ftv_MediaAno 12 = 43.2
        Assert.Equal(45.0, CDbl(Shown("txtNUM_ANGSOL")))
        Assert.Equal(866.03, CDbl(Shown("txtNUM_D1")))
        Assert.Equal(500.01, CDbl(Shown("txtNUM_D2")))
        ' D is the sum of the two parts: 866.03 + 500.01 = 1366.04.
        Assert.Equal(1366.04, CDbl(Shown("txtNUM_D")))
        Assert.Equal(43.2, CDbl(Shown("txtNUM_POTGERADO")))
        Dim Placa As DataRow = Query("APOWER", "Select * From APWRFOTOV_PLACASINST").Rows(0)
        Assert.Equal(Sist, CInt(Placa("ID_SIST")))
        Assert.Equal(1366.04, CDbl(Placa("NUM_D")))
        Assert.Equal(43.2, CDbl(Placa("NUM_POTGERADO")))
        Assert.Equal(330.0, CDbl(Placa("NUM_POTPAINEL")))
        Assert.Equal(8.5, CDbl(Placa("NUM_FIELD1")))
    End Sub

    ''' <summary>
    ''' When the project has no system, the form reports it instead of opening on a system.
    ''' </summary>
    <Fact>
    Public Sub DistPlaca_WithNoSystemSaved_SaysSoAndCloses()
        SeedSystem()
        ' Every system row is removed after seeding, so ID_SIST 0 finds none.
        Exec("APOWER", "Delete From APWRFOTOV_SIST")

        Dim Dialog As New Driver
        ' As FotoVoltaico_CadastroDistanciaPlacas opens it.
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_DistPlaca With {.ID_SIST = 0}
                       SetGlobal("frm_FotoVDistPlaca", Form)
                       Form.ShowDialog()
                       SetGlobal("frm_FotoVDistPlaca", Nothing)
                   End Sub)

        ' Dialog.Messages holds the message texts shown during the run. One of them begins with
        ' "Sistema inválido".
        Assert.Contains(Dialog.Messages, Function(m) m.StartsWith("Sistema inválido"))
    End Sub

    ''' <summary>
    ''' Inverter sizing is computed from per-panel power and voltage, then saved back to the
    ''' system's panel row.
    ''' </summary>
    <Fact>
    Public Sub Inversor_SizesTheStringsAndTheVoltageDrop_AndSavesThem()
        SeedSystem()
        ' The panel row supplies the 400 W and 40 V per panel used in the worked figures.
        Exec("APOWER", "Insert Into APWRFOTOV_PLACASINST (ID_SIST, NUM_POTPAINEL, NUM_TPLACA, NUM_FIELD1) Values (?, 400, 40, 10)", Sist)

        Dim Shown As New Dictionary(Of String, String)
        Dim Dialog As New Driver
        ' All nine inputs are typed before any label or the drop field is read.
        Dialog.On("frm_FotoV_Inversor",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtTensaoProj").Text = "220"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_PLACASTRING").Text = "10"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_STRINGINV").Text = "3"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_INVERSOR").Text = "2"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_FIELD2").Text = "1"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_DISTSTRING").Text = "20"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_SECAOSTRING").Text = "4"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_DISTINV").Text = "50"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_SECAOINV").Text = "6"
                      For Each Name As String In {"lblTotalPotString", "lblTensaoTotalString", "lblPotTotalInversor", "lblTotalCorrenteOperacao", "lblTotalGeral"}
                          Shown(Name) = Driver.Ctl(Of Label)(f, Name).Text
                      Next
                      Shown("txtNUM_QTENSAOINV") = Driver.Ctl(Of TextBox)(f, "txtNUM_QTENSAOINV").Text
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' As the system register's Inversor button opens it.
        Dialog.Run(Sub()
                       ' The system is passed directly through Id_Sist rather than taken from a
                       ' list.
                       Dim Form As New DraviRa.frm_FotoV_Inversor With {.Id_Sist = Sist}
                       Form.ShowDialog()
                   End Sub)

        ' string: 10 × 400 W = 4000 W, 10 × 40 V = 400 V; inverter: 3 strings = 12000 W, 12000 / (1 × 220 V) = 54.55 A
        ' 2 inverters = 24000 W; drop to the board: 2 × (0.0172 × 50 m / 6 mm²) × 10 A × 1 = 2.867 V = 1.303 % of 220 V
        Assert.Equal(4000.0, CDbl(Shown("lblTotalPotString")))
        Assert.Equal(400.0, CDbl(Shown("lblTensaoTotalString")))
        Assert.Equal(12000.0, CDbl(Shown("lblPotTotalInversor")))
        ' 12000 / 220 = 54.545…, shown rounded to two decimals.
        Assert.Equal(54.55, CDbl(Shown("lblTotalCorrenteOperacao")))
        Assert.Equal(24000.0, CDbl(Shown("lblTotalGeral")))
        ' 0.0172 × 50 / 6 = 0.14333; × 2 = 0.28667; × 10 = 2.8667 V; / 220 = 1.303 %.
        Assert.Equal(1.303, CDbl(Shown("txtNUM_QTENSAOINV")))
        Dim Placa As DataRow = Query("APOWER", "Select * From APWRFOTOV_PLACASINST").Rows(0)
        Assert.Equal(10.0, CDbl(Placa("NUM_PLACASTRING")))
        Assert.Equal(3.0, CDbl(Placa("NUM_STRINGINV")))
        Assert.Equal(2.0, CDbl(Placa("NUM_INVERSOR")))
        Assert.Equal(1.303, CDbl(Placa("NUM_QTENSAOINV")))
        Assert.Equal(6.0, CDbl(Placa("NUM_SECAOINV")))
    End Sub

    ''' <summary>
    ''' The panel count, kWp, energy, roof areas and value are derived from the seeded consumption,
    ''' radiation and panel row. Monthly and yearly savings rows are also saved.
    ''' </summary>
    <Fact>
    Public Sub Resultado_SizesThePanelsAndSavingsFromTheConsumptionAndRadiation_AndSavesThem()
        SeedSystem()
        SeedPanels()
        Dim Log As String = LogText()

        Dim Shown As New Dictionary(Of String, String)
        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Resultado",
                  Sub(f)
                      ' Names are read as they stand in the form, including the upper-case
                      ' TXTNUM_PAINEL.
                      For Each Name As String In {"txtNUM_PUS", "TXTNUM_PAINEL", "txtNUM_POTSISTKWP", "txtNUM_ENERGIAPRODANO", "txtNUM_SUPINCLINADA", "txtNUM_SUPPLANO", "txtNUM_VALOR", "txtNUM_TOTALECON"}
                          Shown(Name) = Driver.Ctl(Of TextBox)(f, Name).Text
                      Next
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' As FotoVoltaico_Resultado opens it when the project has one system.
        Dialog.Run(Sub()
                       ' The system is passed by ID_SIST, as the opener does when the project has
                       ' only one system.
                       Dim Form As New DraviRa.frm_FotoV_Resultado With {.ID_SIST = Sist}
                       Form.ShowDialog()
                   End Sub)

        Assert.Equal("", LogText().Substring(Log.Length))
        ' PUS = 6000 kWh/year / (1 m × 2 m × 1000) = 3; panels = 3 × 1000 / 330 W = 9.09 -> 10
        ' installed = 10 × 330 / 1000 = 3.3 kWp; energy = 3.3 × 1400 = 4620 kWh/year
        ' sloped roof = 10 × 1.5 m × 2 m = 30; flat roof = 1 × 2 × (3.3 × 1000 / 330) = 20; value = 3.3 × 4000 = 13200
        ' January = 3.3 × 31 × 5 × 0.8 = 409.2 kWh, February = 3.3 × 28 × 4 × 0.8 = 295.68 kWh
        ' savings = (409.2 + 295.68) × 0.8 R$/kWh × (1 + 10 / 100) = 620.2944
        Assert.Equal(3.0, CDbl(Shown("txtNUM_PUS")))
        ' 9.09 panels are rounded up to 10, not to the nearest whole number.
        Assert.Equal(10.0, CDbl(Shown("TXTNUM_PAINEL")))
        Assert.Equal(3.3, CDbl(Shown("txtNUM_POTSISTKWP")))
        Assert.Equal(4620.0, CDbl(Shown("txtNUM_ENERGIAPRODANO")))
        Assert.Equal(30.0, CDbl(Shown("txtNUM_SUPINCLINADA")))
        Assert.Equal(20.0, CDbl(Shown("txtNUM_SUPPLANO")))
        Assert.Equal(13200.0, CDbl(Shown("txtNUM_VALOR")))
        ' 620.2944 is shown with two decimals.
        Assert.Equal(620.29, CDbl(Shown("txtNUM_TOTALECON")))

        Dim Saved As DataRow = Query("APOWER", "Select * From APWRFOTOV_SIST").Rows(0)
        Assert.Equal(10.0, CDbl(Saved("NUM_PLACA")))
        Assert.Equal(3.3, CDbl(Saved("NUM_POTKWP")))
        Assert.Equal(4620.0, CDbl(Saved("NUM_ENERGANO")))
        ' Only the two months that have radiation produce rows. Sorting by DES_MES makes the order
        ' fixed.
        Dim Mes As DataTable = Query("APOWER", "Select * From APWRFOTOV_ECONMES Order By DES_MES")
        Assert.Equal(2, Mes.Rows.Count)
        Assert.Equal(409.2, CDbl(Mes.Select("DES_MES = 'JAN'")(0)("NUM_GERACAO")))
        ' 409.2 × 0.8 × 1.1 = 360.096, stored rounded to 360.1.
        Assert.Equal(360.1, CDbl(Mes.Select("DES_MES = 'JAN'")(0)("NUM_CONSUMO")))
        ' Year 2: savings 620.29 × 1.01 + 620.29 = 1246.78; economy 620.29 × 1.05 × 0.995 = 648.05
        Dim Ano As DataTable = Query("APOWER", "Select * From APWRFOTOV_ECONANO Where DES_ANO = '2'")
        Assert.Equal(1246.78, CDbl(Ano.Rows(0)("NUM_POUP")))
        Assert.Equal(648.05, CDbl(Ano.Rows(0)("NUM_VALOR")))
    End Sub

    ''' <summary>
    ''' Opening and closing the result form without saving must not replace or add yearly savings
    ''' rows.
    ''' </summary>
    <Fact>
    Public Sub Resultado_OpenedAndClosed_KeepsTheSavedYearlySavings()
        SeedSystem()
        SeedPanels()
        ' A single year-1 row stands in as the saved result, so the count after closing must still
        ' be 1.
        Exec("APOWER", "Insert Into APWRFOTOV_ECONANO (ID_SIST, DES_ANO, NUM_POUP, NUM_VALOR, NUM_VALORINV) Values (?, '1', 620.29, 620.29, 13200)", Sist)

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Resultado", Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_Resultado With {.ID_SIST = Sist}
                       Form.ShowDialog()
                   End Sub)

        ' The only row is the seeded one.
        Assert.Equal(1, Query("APOWER", "Select * From APWRFOTOV_ECONANO").Rows.Count)
    End Sub

    ''' <summary>
    ''' Saving the result must keep the system's own 'C' mode even after another system was saved in
    ''' 'S' mode.
    ''' </summary>
    <Fact>
    Public Sub Resultado_SavesTheResultWithTheSystemsOwnConsumptionMode()
        SeedSystem()
        SeedPanels()
        ' As the register leaves its object after saving another system simulated by equipment.
        Dim Outro As New JalriRa.ApwrFotoV_SistBLL With {.IDT_TIPOMEDIA = "S"}

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Resultado", Sub(f) Driver.Click(f, "btnSave"), Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_Resultado With {.ID_SIST = Sist}
                       Form.ShowDialog()
                   End Sub)

        Dim Saved As DataRow = Query("APOWER", "Select * From APWRFOTOV_SIST").Rows(0)
        Assert.Equal(3.3, CDbl(Saved("NUM_POTKWP")))
        ' The seeded 'C' is kept despite the other object's "S".
        Assert.Equal("C", Saved("IDT_TIPOMEDIA"))
    End Sub

    ''' <summary>
    ''' The memorial goes through the report form. It is rendered as Excel data and searched as text
    ''' for the system, the city and January's figures.
    ''' </summary>
    <Fact>
    Public Sub Resultado_PrintsTheMemorialThroughTheReportForm()
        SeedSystem()
        SeedPanels()
        Dim Log As String = LogText()

        Dim Relatorio As String = ""
        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Resultado",
                  Sub(f) Driver.Click(f, "btReport"),
                  Sub(f) Driver.Click(f, "btnPrint"),
                  Sub(f) Driver.Click(f, "btnClose"))
        ' The report handler closes its form, so control returns to the result form's third
        ' handler.
        Dialog.On("frmRelato",
                  Sub(f)
                      ' Viewer is declared Object, so the LocalReport.Render call is resolved at
                      ' run time.
                      Dim Viewer As Object = f.Controls.Find("RptViewer", True).Single()
                      ' The rendered bytes are decoded as UTF-8 only so the expected strings can
                      ' be searched for.
                      Relatorio = System.Text.Encoding.UTF8.GetString(Viewer.LocalReport.Render("EXCEL"))
                      f.Close()
                  End Sub)
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_Resultado With {.ID_SIST = Sist}
                       Form.ShowDialog()
                   End Sub)

        Assert.Equal("", LogText().Substring(Log.Length))
        ' No message box appeared during the whole run.
        Assert.Empty(Dialog.Messages)
        Assert.Contains("Residência teste", Relatorio)
        Assert.Contains("Cidade teste", Relatorio)
        ' January: 3.3 kWp × 31 × 5 × 0.8 = 409.2 kWh, saving 409.2 × 0.8 × 1.1 = 360.10
        Assert.Contains("409.2", Relatorio)
        ' The saving is printed with two decimals, 360.10, while the stored value is 360.1.
        Assert.Contains("360.10", Relatorio)
    End Sub

    <Fact>
    Public Sub Print_DrawsTheResultTableWhereTheUserPicks()
        SeedSystem()
        SeedPanels()

        ' A drawing of its own: what is committed there is reported.
        Using New OwnDrawing()
            ' The result form's draw button opens frm_FotoV_Print, whose own draw button does the
            ' drawing. The result form is closed afterwards.
            Dim Dialog As New Driver
            Dialog.On("frm_FotoV_Resultado",
                      Sub(f) Driver.Click(f, "btnDraw"),
                      Sub(f) Driver.Click(f, "btnClose"))
            Dialog.On("frm_FotoV_Print", Sub(f) Driver.Click(f, "btnDraw"))
            Dim Saida As String = ""
            ' Host.Run receives the form run together with "30,40". Saida is what it returns, and
            ' the "+ Table" check reads it.
            Dialog.Run(Sub() Saida = Host.Run(Sub()
                                                  Dim Form As New DraviRa.frm_FotoV_Resultado With {.ID_SIST = Sist}
                                                  Form.ShowDialog()
                                              End Sub, "30,40"))

            ' Committed (the layer list read on the way opens and leaves an open/close transaction).
            Assert.Contains("+ Table", Saida)
            ' A separate transaction is opened in read mode to inspect what was committed in the
            ' current space.
            Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
                Dim Ms As BlockTableRecord = Tr.GetObject(Drawing().CurrentSpaceId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                Dim Tabela As Table = Nothing
                ' If the space holds more than one table, the last one found is kept.
                For Each Id As ObjectId In Ms
                    If TypeOf Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead) Is Table Then Tabela = Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                Next
                Assert.NotNull(Tabela)
                Dim Textos As New List(Of String)
                ' Each row is flattened to "first cell|second cell" so rows can be compared as
                ' strings.
                For R As Integer = 0 To Tabela.Rows.Count - 1
                    Textos.Add(CStr(Tabela.Cells(R, 0).Value) & "|" & CStr(Tabela.Cells(R, 1).Value))
                Next
                ' 10 panels of 330 W (see the result test); January generation 409.2 kWh
                Assert.Contains("Quantidade de placas solares:|10", Textos)
                Assert.Contains("JAN|409.2", Textos)
                ' Under the title and the memorial's heading, the first line of the memorial; the last month ends the table.
                Assert.Equal("Sistema:|Residência teste", Textos(2))
                ' 3.3 × 28 × 4 × 0.8 = 295.68, and February is the last row.
                Assert.Equal("FEV|295.68", Textos.Last())
            End Using
        End Using
    End Sub

End Class
