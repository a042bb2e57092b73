''' <summary>
''' Photovoltaic catalogue registers (cities with their radiation, appliances, conduit filter list),
''' opened as their Lisp functions or the forms that call them open them.
''' </summary>
<Collection("Plugin")>
Public Class FotoVoltaicoCadastroTests

    <Fact>
    Public Sub Cidade_SavesTheCityAndItsMonthlyRadiation()
        PluginStart()
        ' The row counts asserted below, one city and twelve months, hold only if these tables
        ' start with no rows.
        Reset("APOWER", "APWRFOTOV_CIDADE", "APWRFOTOV_CIDADERAD")

        Dim Dialog As New Driver
        ' The handlers act on the form in the order given. The header save comes first, the
        ' radiation grid is checked and saved only after it, and the close comes last.
        Dialog.On("frm_FotoV_Cidade",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDES_CIDADE").Text = "Londrina"
                      Driver.Ctl(Of TextBox)(f, "txtDES_PAIS").Text = "Brasil"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_ANGSOL").Text = "23"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_EFICIENCIA").Text = "0.8"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_ANGULO").Text = "25"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f)
                      ' The grid is read after the header save, and it must offer exactly twelve
                      ' rows before any radiation is typed.
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "GridRadiacao")
                      Assert.Equal(12, Grid.Rows.Count)
                      ' Row 0 is matched to 'JAN' and row 11 to 'DEZ' below, so the grid lists the
                      ' months in calendar order. The other ten months are left as the grid offers
                      ' them and still count among the twelve stored rows.
                      Grid.Rows(0).Cells("NUM_VALRAD").Value = 5.2
                      Grid.Rows(11).Cells("NUM_VALRAD").Value = 5.75
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' As FotoVoltaico_CadastroCidade opens it once past the menu's licence check.
        Dialog.Run(Sub()
                       ' With ID_CIDADE 0 no existing city is loaded, so the save adds a row. The
                       ' single row in APWRFOTOV_CIDADE afterwards shows this.
                       Dim Form As New DraviRa.frm_FotoV_Cidade With {.ID_CIDADE = 0}
                       Form.ShowDialog()
                   End Sub)
        Dim Cidade As DataTable = Query("APOWER", "Select * From APWRFOTOV_CIDADE")
        Assert.Equal(1, Cidade.Rows.Count)
        Assert.Equal("Londrina", Cidade.Rows(0)("DES_CIDADE"))
        Dim Rad As DataTable = Query("APOWER", "Select * From APWRFOTOV_CIDADERAD")
        Assert.Equal(12, Rad.Rows.Count)
        ' Months are stored under their Portuguese three-letter names, so December is looked up as
        ' 'DEZ'.
        Assert.Equal(5.2, CDbl(Rad.Select("DES_MES = 'JAN'")(0)("NUM_VALRAD")))
        Assert.Equal(5.75, CDbl(Rad.Select("DES_MES = 'DEZ'")(0)("NUM_VALRAD")))
    End Sub

    ''' <summary>
    ''' The city is saved with no country typed, unlike the first test. The second save clears one
    ''' month first.
    ''' </summary>
    <Fact>
    Public Sub Cidade_AMonthLeftBlank_IsNotReportedAsSaved()
        PluginStart()
        Reset("APOWER", "APWRFOTOV_CIDADE", "APWRFOTOV_CIDADERAD")

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Cidade",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDES_CIDADE").Text = "Londrina"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_ANGSOL").Text = "23"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_EFICIENCIA").Text = "0.8"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_ANGULO").Text = "25"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f)
                      ' DBNull is what an emptied bound cell holds. January is cleared after the
                      ' first save has already stored all twelve months.
                      Driver.Ctl(Of DataGridView)(f, "GridRadiacao").Rows(0).Cells("NUM_VALRAD").Value = DBNull.Value
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_Cidade With {.ID_CIDADE = 0}
                       Form.ShowDialog()
                   End Sub)

        ' Only the first save, with every month given, is reported as saved, and its months stay.
        Assert.Single(Dialog.Messages, Function(m) m.Contains("salvas com sucesso"))
        ' Twelve rows remain, so the rejected second save removed none of the months the first
        ' save stored.
        Assert.Equal(12, Query("APOWER", "Select * From APWRFOTOV_CIDADERAD").Rows.Count)
    End Sub

    ''' <summary>
    ''' The form opens on city 1 and deletes it, then looks up city 2 through the consult list. This
    ''' checks that city 2's stored radiation and orientation load correctly after the delete.
    ''' </summary>
    <Fact>
    Public Sub Cidade_AfterDeletingACity_AnotherCityOpensWithItsStoredRadiation()
        PluginStart()
        Reset("APOWER", "APWRFOTOV_CIDADE", "APWRFOTOV_CIDADERAD")
        ' The two cities differ in orientation, NORTE against SUL. This lets the assertion tell
        ' which city's data reached the orientation box.
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADE (ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_ORIENT, NUM_BIDEAL) Values (1, 'Londrina', 0.8, 23, 'NORTE', 25)")
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADE (ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_ORIENT, NUM_BIDEAL) Values (2, 'Maringá', 0.8, 23, 'SUL', 25)")
        ' Each city gets one January value, 5.1 and 5.4, so the grid's first cell shows whose
        ' radiation was loaded. Both radiation rows carry 'NORTE', so an expected 'SUL' can only
        ' come from the city row.
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADERAD (ID_CIDADE, NUM_ANGULO, DES_MES, NUM_VALRAD, NUM_EFICIENCIA, DES_ORIENT) Values (1, 25, 'JAN', 5.1, 0.8, 'NORTE')")
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADERAD (ID_CIDADE, NUM_ANGULO, DES_MES, NUM_VALRAD, NUM_EFICIENCIA, DES_ORIENT) Values (2, 25, 'JAN', 5.4, 0.8, 'NORTE')")

        ' These are written inside the handler because the form closes before the assertions run.
        Dim Radiation As Object = Nothing, Orientacao As String = ""
        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Cidade",
                  Sub(f) Driver.Click(f, "btnDelete"),
                  Sub(f)
                      Driver.Click(f, "btnConsult")
                      ' Setting SelectedValue to 2 picks Maringá by its ID_CIDADE. btnSelCid then
                      ' loads that city into the form.
                      Driver.Ctl(Of ComboBox)(f, "cboCidade").SelectedValue = 2
                      Driver.Click(f, "btnSelCid")
                      Radiation = Driver.Ctl(Of DataGridView)(f, "GridRadiacao").Rows(0).Cells("NUM_VALRAD").Value
                      Orientacao = Driver.Ctl(Of ComboBox)(f, "cboDES_ORIENT").Text
                      Driver.Click(f, "btnClose")
                  End Sub)
        ' As frm_FotoV_InitialData's city button opens it with the city chosen there.
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_Cidade With {.ID_CIDADE = 1}
                       Form.ShowDialog()
                   End Sub)
        ' Deleting city 1 also removed its radiation rows, while city 2's value of 5.4 was still
        ' found afterwards.
        Assert.Equal(0, Query("APOWER", "Select * From APWRFOTOV_CIDADERAD Where ID_CIDADE = 1").Rows.Count)
        Assert.Equal(5.4, CDbl(Radiation))
        Assert.Equal("SUL", Orientacao)
    End Sub

    ''' <summary>
    ''' The consumption shown is derived from power, hours per day and days of use. The check box is
    ''' stored as a 'T' flag.
    ''' </summary>
    <Fact>
    Public Sub Equip_SavesTheApplianceWithItsMonthlyConsumption()
        PluginStart()
        Reset("APOWER", "APWRFOTOV_EQUIP")

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Equip",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDES_EQUIP").Text = "Geladeira"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_POT").Text = "100"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_HORASDIA").Text = "5"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_USOMES").Text = "30"
                      Driver.Ctl(Of CheckBox)(f, "chkPadrao").Checked = True
                      ' 100 W × 5 h × 30 days / 1000 = 15 kWh. The field is already filled before
                      ' btnSave is pressed.
                      Assert.Equal(15.0, CDbl(Driver.Ctl(Of TextBox)(f, "txtNUM_CONSUMO").Text))
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' As FotoVoltaico_CadastroEquipamento opens it once past the menu's licence check.
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_Equip
                       Form.ShowDialog()
                   End Sub)
        Dim Equip As DataTable = Query("APOWER", "Select * From APWRFOTOV_EQUIP")
        Assert.Equal(1, Equip.Rows.Count)
        Assert.Equal("Geladeira", Equip.Rows(0)("DES_EQUIP"))
        Assert.Equal(15.0, CDbl(Equip.Rows(0)("NUM_CONSUMO")))
        ' The checked chkPadrao is saved as "T" in IDT_PADRAO.
        Assert.Equal("T", Equip.Rows(0)("IDT_PADRAO"))
    End Sub

    ''' <summary>
    ''' The generation grid is filled from the chosen system's kWp and the radiation of the system's
    ''' city.
    ''' </summary>
    <Fact>
    Public Sub Radiacao_ShowsTheMonthlyGenerationOfTheSystemAtItsCity()
        ' The systems are inserted under ID 45, the same number passed to OpenProject here.
        OpenProject(45, "P1", "D1")
        PluginStart()
        FreshSpda()
        Reset("APOWER", "APWRFOTOV_SIST", "APWRFOTOV_CIDADE", "APWRFOTOV_CIDADERAD")
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADE (ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_ORIENT, NUM_BIDEAL) Values (3, 'Curitiba', 0.8, 25, 'NORTE', 25)")
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADERAD (ID_CIDADE, NUM_ANGULO, DES_MES, NUM_VALRAD, NUM_EFICIENCIA, DES_ORIENT) Values (3, 25, 'JAN', 5.2, 0.8, 'NORTE')")
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADERAD (ID_CIDADE, NUM_ANGULO, DES_MES, NUM_VALRAD, NUM_EFICIENCIA, DES_ORIENT) Values (3, 25, 'FEV', 5, 0.8, 'NORTE')")
        ' System 8 has no city or kWp. Inserted first, it keeps system 9 off the first item of the
        ' list, so choosing 9 raises the change the existing comment needs.
        Exec("APOWER", "Insert Into APWRFOTOV_SIST (ID, ID_SIST, DES_SIST) Values (45, 8, 'Casa')")
        Exec("APOWER", "Insert Into APWRFOTOV_SIST (ID, ID_SIST, DES_SIST, ID_CIDADE, NUM_POTKWP) Values (45, 9, 'Galpão', 3, 5)")

        Dim Generation As New Dictionary(Of String, Double)
        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Radiacao",
                  Sub(f)
                      ' Picked in the list: under Mono binding the list raises no change for its first item.
                      Driver.Ctl(Of ComboBox)(f, "cboSistema").SelectedValue = 9
                      ' The city box follows the chosen system's ID_CIDADE 3, which is Curitiba.
                      Assert.Equal("Curitiba", Driver.Ctl(Of ComboBox)(f, "cboCidade").Text)
                      For Each r As DataGridViewRow In Driver.Ctl(Of DataGridView)(f, "gridConsumo").Rows
                          ' Generation is keyed by month name, so each assertion picks its month
                          ' regardless of grid order.
                          Generation(r.Cells("DES_MES").Value.ToString) = CDbl(r.Cells("NUM_TOTALGERACAO").Value)
                      Next
                      Driver.Click(f, "btnClose")
                  End Sub)
        ' As FotoVoltaico_Radiacao opens it once past the menu's licence check.
        Dialog.Run(Sub()
                       ' ID_SIST 0 leaves the system to be picked in the form's own list.
                       Dim Form As New DraviRa.frm_FotoV_Radiacao With {.ID_SIST = 0}
                       Form.ShowDialog()
                   End Sub)

        ' kWp × days of the month × radiation × efficiency.
        Assert.Equal(644.8, Generation("JAN"))
        ' February counts 28 days: 5 kWp × 28 × 5 × 0.8 = 560.
        Assert.Equal(560.0, Generation("FEV"))
    End Sub

    ''' <summary>
    ''' The form edits the ListTubCode key of IniApp.ini in the application folder. The file's text
    ''' is kept so it can be put back.
    ''' </summary>
    <Fact>
    Public Sub ConfigTub_WritesTheConduitsChosenToTheFilterList()
        PluginStart()
        Dim IniFile As String = Path.Combine(AppFolder(), "IniApp.ini")
        ' The whole file is read before the form runs, so every key, not just the list, can be
        ' restored.
        Dim Original As String = File.ReadAllText(IniFile)

        ' The shipped list holds the conduit of the shipped photovoltaic conduit class (Ftv_ListClasTub); it is taken off.
        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_ConfigTub",
                  Sub(f)
                      ' Exactly one conduit is listed at start. Removing "000010" therefore leaves
                      ' the list empty.
                      Assert.Equal(1, Driver.Ctl(Of ListBox)(f, "lstTub").Items.Count)
                      Driver.Ctl(Of ListBox)(f, "lstTub").SelectedValue = "000010"
                      Driver.Click(f, "btnDelete")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' Nothing in the code opens this form (frm_FotoVConfigTub is never set); it is shown as the other registers are.
        Dialog.Run(Sub() Call New DraviRa.frm_FotoV_ConfigTub().ShowDialog())
        Dim Lista As String = Ini("Fotovoltaico", "ListTubCode", "IniApp.ini")
        ' The file is restored before the assertion, so a failed check still leaves the shipped
        ' list for later tests.
        File.WriteAllText(IniFile, Original)
        Assert.Equal("", Lista)
    End Sub

End Class
