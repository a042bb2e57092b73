
''' <summary>
''' The photovoltaic simulator's tables (APOWER_ database), saved and read back through the
''' business layer as the frm_FotoV_* forms do.
''' </summary>
Public Class PhotovoltaicTests

    ''' <summary>
    ''' Drives one system record through insert, rename, three partial updates and delete. Each step
    ''' relies on the row the step before it left, so the calls must stay in this order.
    ''' </summary>
    <Fact>
    Public Sub Sist_InsertsReadsUpdatesResultsAndDeletesASystem()
        ' Reset empties the table, so the first insert is expected to get id 1. Rows left from an
        ' earlier run would shift that id and make the Single() reads fail.
        Reset("APOWER_", "APWRFOTOV_SIST")
        Dim Sist As New ApwrFotoV_SistBLL
        ' ID_SIST = 0 makes IU_sp_APWRFOTOV_SIST insert and return the new id. Once a nonzero id
        ' is set, the same call updates that row and returns the id unchanged.
        Sist.ID_SIST = 0 : Sist.ID = 10 : Sist.DES_SIST = "Residência" : Sist.IDT_ATIVO = "T" : Sist.ID_CIDADE = 1
        ' IDT_TIPOMEDIA is saved blank, yet the read-back below expects "C", so saving is expected
        ' to fill a blank average type with "C".
        Sist.NUM_KWP = 2.5 : Sist.NUM_CONSUMOMES = 350.75 : Sist.IDT_TIPOMEDIA = ""
        Dim IdSist As Double = Sist.IU_sp_APWRFOTOV_SIST()
        Assert.Equal(1.0, IdSist)

        Sist.ID_SIST = IdSist : Sist.DES_SIST = "Residência nova"
        Assert.Equal(IdSist, CDbl(Sist.IU_sp_APWRFOTOV_SIST()))
        ' Each of the three U_ calls below sets its own group of columns. The read-back checks one
        ' column from each group, so every update must leave the columns of the others as they
        ' were.
        Sist.NUM_PLACA = 8 : Sist.NUM_POTKWP = 2.64
        Assert.True(CBool(Sist.U_sp_APWRFOTOV_RESULTADO()))
        Sist.NUM_DEMAISANO = 4.5 : Sist.NUM_REAJ1 = 6.25
        Assert.True(CBool(Sist.U_sp_APWRFOTOV_CONSUMOCLIENTE()))
        Sist.NUM_CONSUMOVALTARIFA = 0.92
        Assert.True(CBool(Sist.U_sp_APWRFOTOV_SIST_TARIFA()))

        ' Rows casts the Object returned to a DataTable. Single() also proves that the rename
        ' updated the row instead of adding a second one.
        Dim Row As DataRow = Rows(Sist.S_sp_APWRFOTOV_SIST()).Single()
        Assert.Equal("Residência nova", Row("DES_SIST"))
        Assert.Equal("C", Row("IDT_TIPOMEDIA"))
        Assert.Equal(2.64, CDbl(Row("NUM_POTKWP")))
        Assert.Equal(8.0, CDbl(Row("NUM_PLACA")))
        Assert.Equal(4.5, CDbl(Row("NUM_DEMAISANO")))
        Assert.Equal(0.92, CDbl(Row("NUM_CONSUMOVALTARIFA")))

        ' The delete is expected to report one row affected, and the read after it must find none.
        Assert.Equal(1, CInt(Sist.D_sp_APWRFOTOV_SIST()))
        Assert.Empty(Rows(Sist.S_sp_APWRFOTOV_SIST()))
    End Sub

    <Fact>
    Public Sub Cidade_InsertsReadsUpdatesAndDeletesACityAndItsRadiation()
        Reset("APOWER_", "APWRFOTOV_CIDADE", "APWRFOTOV_CIDADERAD")
        Dim Cidade As New ApwrFotoV_CidadeBLL
        ' The average sun value is given as text with a decimal comma, as the form's text box
        ' holds it.
        Cidade.ID_CIDADE = 0 : Cidade.DES_CIDADE = "Curitiba" : Cidade.DES_PAIS = "Brasil" : Cidade.NUM_EFICIENCIA = 0.8
        Cidade.NUM_MEDIASOLAR = "4,5" : Cidade.DES_ORIENT = "N"
        Dim IdCidade As Integer = Cidade.IU_sp_APWRFOTOV_CIDADE()
        Assert.Equal(1, IdCidade)
        Cidade.ID_CIDADE = IdCidade : Cidade.DES_CIDADE = "Curitiba - PR"
        Cidade.IU_sp_APWRFOTOV_CIDADE()
        ' The rename went through IU with the id set, so exactly one row must carry the new name.
        Assert.Equal("Curitiba - PR", Rows(Cidade.S_sp_APWRFOTOV_CIDADE_Des_Pais()).Single()("DES_CIDADE"))

        Dim Rad As New ApwrFotoV_CidadeRadBLL
        ' Radiation rows have no id of their own. The IU call returns the city id, and a second IU
        ' for the same month overwrites that month: the read below finds a single row holding 5.4.
        Rad.ID_CIDADE = IdCidade : Rad.DES_MES = "Janeiro" : Rad.NUM_VALRAD = 5.1 : Rad.NUM_ANGULO = 25
        Assert.Equal(IdCidade, CInt(Rad.IU_sp_APWRFOTOV_CIDADERAD()))
        Rad.NUM_VALRAD = 5.4
        Rad.IU_sp_APWRFOTOV_CIDADERAD()
        ' The property NUM_TOTALGERADO is read back from the column NUM_TOTALGERACAO.
        Rad.NUM_TOTALGERADO = 310.5
        Assert.True(CBool(Rad.U_sp_APWRFOTOV_CIDADERAD_RESULT()))
        Dim RadRow As DataRow = Rows(Rad.S_sp_APWRFOTOV_CIDADERAD()).Single()
        Assert.Equal(5.4, CDbl(RadRow("NUM_VALRAD")))
        Assert.Equal(310.5, CDbl(RadRow("NUM_TOTALGERACAO")))

        ' The month is cleared before the delete. The test checks only that the delete reports
        ' success.
        Rad.DES_MES = ""
        Assert.True(CBool(Rad.D_sp_APWRFOTOV_CIDADERAD()))
        Assert.True(CBool(Cidade.D_sp_APWRFOTOV_CIDADE()))
        ' The unfiltered city select must come back empty once the one city is deleted.
        Assert.Empty(Rows(Cidade.S_sp_APWRFOTOV_CIDADE()))
    End Sub

    <Fact>
    Public Sub Economia_SavesReadsAndDeletesTheYearsAndMonthsOfASystem()
        Reset("APOWER_", "APWRFOTOV_ECONANO", "APWRFOTOV_ECONMES")
        Dim Ano As New ApwrFotoV_EconAnoBLL
        Dim Mes As New ApwrFotoV_EconMesBLL
        ' Two years and two months for system 4: 1000.5 x 1 and 1000.5 x 2 give the values 1000.5
        ' and 2001.0 read back below.
        For i As Integer = 1 To 2
            ' The same objects are reused on each pass, and neither has an id, so each save is
            ' expected to add a row rather than overwrite the last one.
            Ano.ID_SIST = 4 : Ano.DES_ANO = "Ano " & i : Ano.NUM_VALORINV = 1000.5 * i
            Assert.True(CBool(Ano.IU_sp_APWRFOTOV_ECONANO()))
            Mes.ID_SIST = 4 : Mes.DES_MES = "Mês " & i : Mes.NUM_GERACAO = 280.25 * i
            Assert.True(CBool(Mes.IU_sp_APWRFOTOV_ECONMES()))
        Next

        Ano.ID_SIST = 4
        ' The values are sorted before comparing, so the order in which the select returns rows
        ' does not matter.
        Assert.Equal({1000.5, 2001.0}, Rows(Ano.S_sp_APWRFOTOV_ECONANO()).Select(Function(r) CDbl(r(Ano._NUM_VALORINV))).OrderBy(Function(v) v))
        Mes.ID_SIST = 4
        Assert.Equal(2, Rows(Mes.S_sp_APWRFOTOV_ECONMES()).Length)

        ' Both deletes are keyed only by ID_SIST, and the empty reads after them require every row
        ' of system 4 to be gone.
        Assert.True(CBool(Ano.D_sp_APWRFOTOV_ECONANO()))
        Assert.True(CBool(Mes.D_sp_APWRFOTOV_ECONMES()))
        Assert.Empty(Rows(Ano.S_sp_APWRFOTOV_ECONANO()))
        Assert.Empty(Rows(Mes.S_sp_APWRFOTOV_ECONMES()))
    End Sub

    <Fact>
    Public Sub Equip_SavesAStandardApplianceAndCopiesItIntoASystem()
        Reset("APOWER_", "APWRFOTOV_EQUIP", "APWRFOTOV_EQUIPSIS")
        Dim Equip As New ApwrFotoV_EquipBLL
        ' IDT_PADRAO "T" marks the appliance as standard, which is what the copy into a system
        ' picks up.
        Equip.ID_EQUIP = 0 : Equip.DES_EQUIP = "Geladeira" : Equip.NUM_POT = 150 : Equip.NUM_HORASDIA = 24 : Equip.IDT_PADRAO = "T"
        Dim IdEquip As Integer = Equip.IU_sp_APWRFOTOV_EQUIP()
        Assert.Equal(1, IdEquip)
        Equip.ID_EQUIP = IdEquip : Equip.NUM_POT = 180.5
        Assert.Equal(IdEquip, CInt(Equip.IU_sp_APWRFOTOV_EQUIP()))
        Assert.Equal(180.5, CDbl(Rows(Equip.S_sp_APWRFOTOV_EQUIP_ID_Equip()).Single()("NUM_POT")))

        Dim EquipSis As New ApwrFotoV_EquipSisBLL
        EquipSis.ID_FTV_SISTEMA = 5
        ' Only the system id is set: the _Padrao call copies the standard appliances into system
        ' 5.
        Assert.True(CBool(EquipSis.IU_sp_APWRFOTOV_EQUIPSIS_Padrao()))
        EquipSis.ID_EQUIP = IdEquip : EquipSis.NUM_POT = 180.5 : EquipSis.NUM_QTDAP = 2 : EquipSis.IDT_PADRAO = "T"
        ' Single() below expects one row after both the copy and this save, so the save must
        ' update the copied appliance's row rather than add another.
        EquipSis.IU_sp_APWRFOTOV_EQUIPSIS()
        ' The _Full select brings in the appliance name DES_EQUIP, which was never set on the
        ' system's own row.
        Dim Row As DataRow = Rows(EquipSis.S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema_Full()).Single()
        Assert.Equal("Geladeira", Row("DES_EQUIP"))
        Assert.Equal(2.0, CDbl(Row("NUM_QTDAP")))

        Assert.True(CBool(EquipSis.D_sp_APWRFOTOV_EQUIPSIS()))
        Assert.True(CBool(Equip.D_sp_APWRFOTOV_EQUIP()))
        Assert.Empty(Rows(EquipSis.S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema()))
    End Sub

    <Fact>
    Public Sub MedCons_SavesReadsUpdatesAndDeletesMonthlyConsumption()
        Reset("APOWER_", "APWRFOTOV_MEDCONS")
        Dim MedCons As New ApwrFotoV_MedConsBLL
        ' ID_MEDCONS = 0 inserts January as id 1.
        MedCons.ID_FTV_SISTEMA = 6 : MedCons.ID_MEDCONS = 0 : MedCons.DES_MES = "Janeiro" : MedCons.NUM_CONSUMO = 300.5
        Assert.Equal(1.0, CDbl(MedCons.IU_sp_APWRFOTOV_MEDCONS()))
        ' ID_MEDCONS is still 0, so February is inserted as a new row, id 2.
        MedCons.DES_MES = "Fevereiro" : MedCons.NUM_CONSUMO = 280
        Dim IdFev As Double = MedCons.IU_sp_APWRFOTOV_MEDCONS()
        Assert.Equal(2.0, IdFev)
        ' With id 2 set, the same call updates February's consumption instead of inserting.
        MedCons.ID_MEDCONS = IdFev : MedCons.NUM_CONSUMO = 290.25
        MedCons.IU_sp_APWRFOTOV_MEDCONS()

        MedCons.DES_MES = "Fevereiro"
        Assert.Equal(290.25, CDbl(Rows(MedCons.S_sp_APWRFOTOV_MEDCONS_DESMES()).Single()("NUM_CONSUMO")))
        ' The delete by id removes only February: the list of the system that follows still holds
        ' January alone. The delete by system then removes the rest.
        Assert.True(CBool(MedCons.D_sp_APWRFOTOV_MEDCONS()))
        Assert.Equal("Janeiro", Rows(MedCons.S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()).Single()("DES_MES"))
        Assert.True(CBool(MedCons.D_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()))
        Assert.Empty(Rows(MedCons.S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()))
    End Sub

    <Fact>
    Public Sub PlacasInst_InsertsUpdatesAndDeletesTheLayoutOfASystem()
        Reset("APOWER_", "APWRFOTOV_PLACASINST")
        Dim Placas As New ApwrFotoV_PlacasInstBLL
        ' The layout has no id of its own and is keyed by ID_SIST 7, so the second IU updates that
        ' row: Single() reads NUM_H 1.5.
        Placas.ID_SIST = 7 : Placas.NUM_H = 1.25 : Placas.NUM_POTPAINEL = 330 : Placas.NUM_FIELD2 = "A"
        ' The cable code comes back as "000061" with its leading zeros, so it is stored as text.
        Placas.mVar_COD_CABOINV = "000061"
        Assert.True(CBool(Placas.IU_sp_APWRFOTOV_PLACASINST()))
        Placas.NUM_H = 1.5
        Assert.True(CBool(Placas.IU_sp_APWRFOTOV_PLACASINST()))

        Dim Row As DataRow = Rows(Placas.S_sp_APWRFOTOV_PLACASINST()).Single()
        Assert.Equal(1.5, CDbl(Row("NUM_H")))
        Assert.Equal("000061", Row("COD_CABOINV"))
        ' Two layouts open at once, each for its own system.
        Dim Sist7 As New LantaLia.ApwrFotoV_PlacaInstDAL, Sist8 As New LantaLia.ApwrFotoV_PlacaInstDAL
        ' Setting system 8 on a second object must not change the first object's filter: Sist7
        ' still finds exactly system 7's one row.
        Sist7.ID_SIST = 7 : Sist8.ID_SIST = 8
        Assert.Single(Rows(Sist7.S_sp_APWRFOTOV_PLACASINST()))
        Assert.True(CBool(Placas.D_sp_APWRFOTOV_PLACASINST()))
        Assert.Empty(Rows(Placas.S_sp_APWRFOTOV_PLACASINST()))
    End Sub

End Class
