''' <summary>
''' Numbers with decimals saved through the business layer as the forms save them, under the
''' Brazilian settings (decimal comma) the program runs with.
''' </summary>
Public Class BrazilianNumbersTests
    Inherits BrazilianCulture

    <Fact>
    Public Sub AComp_KeepsTheEntriesWithFractionalHours()
        Reset("GALRAVAN_", "GALRAVANACOMP")
        Dim AComp As New GalravanACompBLL
        ' As frmClient's Memorial saves two entries typed as "3" and "1,5".
        For Each Horas As String In {"3", "1,5"}
            AComp.ID_ACOMP = 0 : AComp.ID = 20 : AComp.PRJDWGNOME = "Planta baixa" : AComp.DES_ACOMP = "Revisão"
            AComp.DT_ACOMP = "14/12/2026" : AComp.NUM_HORAS = CDbl(Horas) : AComp.IDT_ATIVO = "T" : AComp.ID_CLIENTE = 3
            AComp.IU_sp_GalravanAcomp()
        Next

        Assert.Equal({3.0, 1.5}, Rows(AComp.S_sp_GalravanAComp_ProjDwg()).Select(Function(r) CDbl(r("NUM_HORAS"))).OrderByDescending(Function(h) h))
    End Sub

    <Fact>
    Public Sub FotoV_SavesTheSystemsTariffsThePanelDistanceAndTheSimulation()
        Reset("APOWER_", "APWRFOTOV_SIST", "APWRFOTOV_PLACASINST", "APWRFOTOV_EQUIPSIS")
        ' As frm_FotoV_InitialData saves two systems.
        Dim Sist As New ApwrFotoV_SistBLL
        Dim IdSist As Double
        For Each Tarifa As String In {"0,85", "0,92"}
            Sist.ID_SIST = 0 : Sist.ID = 10 : Sist.DES_SIST = "Casa " & Tarifa : Sist.ID_CIDADE = 1
            Sist.NUM_VALORKWH = CDbl(Tarifa) : Sist.NUM_KWP = 4.5
            IdSist = Sist.IU_sp_APWRFOTOV_SIST()
        Next
        ' As frm_FotoV_Simulator saves the tariff and an appliance of the second.
        Sist.ID_SIST = IdSist : Sist.NUM_CONSUMOVALTARIFA = 0.92
        Assert.True(CBool(Sist.U_sp_APWRFOTOV_SIST_TARIFA()))
        Dim Equip As New ApwrFotoV_EquipSisBLL
        Equip.ID_FTV_SISTEMA = IdSist : Equip.ID_EQUIP = 1 : Equip.NUM_POT = 180.5 : Equip.NUM_HORASDIA = 2.5 : Equip.IDT_PADRAO = "F"
        Equip.IU_sp_APWRFOTOV_EQUIPSIS()
        ' As frm_FotoV_DistPlaca saves its panel row.
        Dim Placas As New ApwrFotoV_PlacasInstBLL
        Placas.ID_SIST = IdSist : Placas.NUM_D = 1366.04 : Placas.NUM_FIELD1 = 8.5
        Assert.True(CBool(Placas.IU_sp_APWRFOTOV_PLACASINST()))

        Dim Sistemas As DataRow() = Rows(Sist.S_sp_APWRFOTOV_SIST())
        Sist.ID_SIST = 0
        Assert.Equal({0.85, 0.92}, Rows(Sist.S_sp_APWRFOTOV_SIST()).Select(Function(r) CDbl(r("NUM_VALORKWH"))).OrderBy(Function(v) v))
        Assert.Equal(0.92, CDbl(Sistemas.Single()("NUM_CONSUMOVALTARIFA")))
        Assert.Equal(2.5, CDbl(Rows(Equip.S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema()).Single()("NUM_HORASDIA")))
        Assert.Equal(1366.04, CDbl(Rows(Placas.S_sp_APWRFOTOV_PLACASINST()).Single()("NUM_D")))
    End Sub

End Class
