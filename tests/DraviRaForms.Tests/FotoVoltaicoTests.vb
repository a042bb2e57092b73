''' <summary>
''' Photovoltaic registers, opened as their Lisp functions open them once past the menu's licence
''' check.
''' </summary>
<Collection("Plugin")>
Public Class FotoVoltaicoTests

    <Fact>
    Public Sub MediaKwh_SavesTheMonthlyConsumptionOfTheSystemChosen()
        OpenProject(44, "P1", "D1")
        PluginStart()
        Reset("APOWER", "APWRFOTOV_SIST", "APWRFOTOV_MEDCONS")
        Exec("APOWER", "Insert Into APWRFOTOV_SIST (ID, ID_SIST, DES_SIST) Values (44, 7, 'Residência')")

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_MediaKwh",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "cboSistema").SelectedIndex = 0
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "GridConsumo")
                      Grid.Rows(0).Cells(1).Value = 350
                      Grid.Rows(11).Cells(1).Value = 410.5
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) f.Close())
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_MediaKwh With {.ID_SIST = 0}
                       Form.ShowDialog()
                   End Sub)

        Dim MedCons As DataTable = Query("APOWER", "Select * From APWRFOTOV_MEDCONS Order By ID_MEDCONS")
        Assert.Equal(12, MedCons.Rows.Count)
        Assert.All(MedCons.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(7, CInt(r("ID_FTV_SISTEMA"))))
        Assert.Equal(350.0, CDbl(MedCons.Select("DES_MES = 'JAN'")(0)("NUM_CONSUMO")))
        Assert.Equal(410.5, CDbl(MedCons.Select("DES_MES = 'DEZ'")(0)("NUM_CONSUMO")))
        Assert.Equal(0.0, CDbl(MedCons.Select("DES_MES = 'JUN'")(0)("NUM_CONSUMO")))
    End Sub

    <Fact>
    Public Sub InitialData_SavesTheSystemAndOpensItsConsumptionAverages()
        OpenProject(49, "P1", "D1")
        PluginStart()
        Reset("APOWER", "APWRFOTOV_SIST", "APWRFOTOV_MEDCONS", "APWRFOTOV_CIDADE")
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADE (ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA) Values (3, 'Curitiba', 0.8)")

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_InitialData",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDES_SIST").Text = "Galpão norte"
                      Driver.Ctl(Of ComboBox)(f, "cboCidade").SelectedValue = 3
                      Driver.Ctl(Of TextBox)(f, "txtNUM_VALORKWH").Text = "0.85"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_KWP").Text = "5000"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnMediaConsumo"),
                  Sub(f) f.Close())
        Dialog.On("frm_FotoV_MediaKwh",
                  Sub(f)
                      Driver.Ctl(Of DataGridView)(f, "GridConsumo").Rows(6).Cells(1).Value = 275
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_InitialData
                       Form.ShowDialog()
                   End Sub)

        Dim Sist As DataTable = Query("APOWER", "Select * From APWRFOTOV_SIST")
        Assert.Equal(1, Sist.Rows.Count)
        Assert.Equal("Galpão norte", Sist.Rows(0)("DES_SIST"))
        Assert.Equal(3, CInt(Sist.Rows(0)("ID_CIDADE")))
        Dim MedCons As DataTable = Query("APOWER", "Select * From APWRFOTOV_MEDCONS Where DES_MES = 'JUL'")
        Assert.Equal(1, MedCons.Rows.Count)
        Assert.Equal(CInt(Sist.Rows(0)("ID_SIST")), CInt(MedCons.Rows(0)("ID_FTV_SISTEMA")))
        Assert.Equal(275.0, CDbl(MedCons.Rows(0)("NUM_CONSUMO")))
    End Sub

End Class
