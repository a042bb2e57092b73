
''' <summary>
''' The electrical catalogue of the APOWER database, read through the business layer as the plug-in
''' forms read it.
''' </summary>
Public Class CatalogueTests

    <Fact>
    Public Sub AeleBase_GivesNextCodeAndFindsElementsByCodeClassAndGroup()
        ' A code of 999998 is placed in TOBJ so that the next code is that one plus 1, kept at six
        ' digits: 999999.
        Exec("APOWER", "Insert Into TOBJ (CODELE) Values (?)", "999998")
        Dim Base As New AeleBaseBLL
        Assert.Equal("999999", Base.S_sp_AeleBase_NextCodEle())
        ' The row is removed again, so the shipped catalogue stays as the other tests read it.
        Exec("APOWER", "Delete From TOBJ Where CODELE = ?", "999998")
        ' The shipped catalogue: conductor 060001, the detail of the SPDA detail group, the indications.
        Base.CODELE = "060001"
        Assert.Equal("Condutor de cobre isolado em PVC 450/750 V", Rows(Base.S_sp_AeleBase_CodEle())(0)("ELELEG"))
        ' Group 14 holds exactly one element, 000014, and its row carries the group's description.
        Base.CODGRP = 14
        Dim Grupo As DataTable = Base.S_sp_AeleBase_Grupo()
        Assert.Equal("000014", Rows(Grupo).Single()("CODELE"))
        Assert.Equal("DETALHES SPDA", Grupo.Rows(0)("DESGRP"))
        ' CODCLASLIST is a comma-separated list of class codes; with CODELELIST empty, the two
        ' listed classes give two rows.
        Base.CODCLASLIST = "0205,0206"
        Base.CODELELIST = ""
        Assert.Equal(2, Base.S_sp_AeleBase_ListCodClas().Rows.Count)
    End Sub

    <Fact>
    Public Sub AeleClasAndGrp_FilterClassesByGroupsAndFindGroupByName()
        Dim Clas As New AeleClasBLL
        ' Classes of both groups 11 and 12 are asked for, and their descriptions must come back in
        ' this order.
        Clas.CODGRP = 11
        Clas.CODGRPAdd = 12
        Assert.Equal({"Detalhes de lógica", "Detalhes elétricos"}, Rows(Clas.S_sp_AeleBase_CodGrp()).Select(Function(r) r("CLASDES").ToString()))
        Clas.CODCLAS = "0600"
        Assert.Equal("Condutores", Rows(Clas.S_sp_AeleBase_CodClas()).Single()("CLASDES"))

        ' DetalheFotoVoltaico finds its group by this name.
        Dim Grp As New AeleGrpBLL
        Grp.DESGRP = "DETALHES FOTOVOLTAICO"
        Assert.Equal(16, CInt(Grp.S_sp_AeleBase_DesGrp()))
    End Sub

    <Fact>
    Public Sub Composition_LinksElementToCompositionsAndSavesInputQuantities()
        ' Reset empties these tables, so the next codes and the quantities depend only on the rows
        ' inserted here.
        Reset("APOWER", "AELEPCONCON", "AELECOMP", "AELECONJ", "AELEINSU")
        Exec("APOWER", "Insert Into AELEPCONCON (ID, CODELE, CODCOMP) Values (?, ?, ?)", 1, "060001", "000007")
        Exec("APOWER", "Insert Into AELECOMP (CODCOMP, COMPDES) Values (?, ?)", "000007", "Cabo 2,5 mm²")
        Exec("APOWER", "Insert Into AELEINSU (CODINSU, INSUDES, CODUNIT, INSUPREC) Values (?, ?, ?, ?)", "000011", "Fio de cobre", "m", 1.5)

        Dim Comp As New AeleCompBLL
        Comp.CODELE = "060001"
        Assert.Equal("Cabo 2,5 mm²", Rows(Comp.S_sp_AeleComp_AeleBase()).Single()("COMPDES"))
        ' The next composition code is one past the highest one present: 000007 gives 000008.
        Assert.Equal("000008", Comp.S_sp_AeleComp_NextCodComp())

        Dim Conj As New AeleConjBLL
        ' A second composition, 000009, uses the same input with quantity 1, so a wrong join would
        ' show 1 instead of 3.
        Conj.CODCOMP = "000009" : Conj.CODINSU = "000011" : Conj.INSUQTE = 1
        Assert.True(CBool(Conj.IU_sp_AeleConj()))
        ' Saving 000007 with input 000011 twice more updates its one row, first to 2 and then to
        ' 3, instead of adding rows.
        Conj.CODCOMP = "000007" : Conj.INSUQTE = 2
        Assert.True(CBool(Conj.IU_sp_AeleConj()))
        Conj.INSUQTE = 3
        Assert.True(CBool(Conj.IU_sp_AeleConj()))
        Assert.Equal(3.0, CDbl(Rows(Conj.S_sp_AeleConj_CodComp()).Single()("INSUQTE")))

        Dim Insu As New AeleInsuBLL
        Insu.CODCOMP = "000007"
        ' The input is read through composition 000007 and carries that composition's quantity, 3.
        Dim Insumos As DataTable = Insu.S_sp_AeleInsu_Comp()
        Assert.Equal("Fio de cobre", Rows(Insumos).Single()("INSUDES"))
        Assert.Equal(3.0, CDbl(Insumos.Rows(0)("INSUQTE")))
    End Sub

    <Fact>
    Public Sub AeleHelp_InsertsReadsAndUpdatesTheHelpText()
        Reset("APOWER", "AELEHELP")
        Dim Help As New AeleHelpBLL
        Help.ID = 1 : Help.IDHELP = "frmClient" : Help.TXTTITULO = "Clientes" : Help.TXTHELP = "Cadastro de clientes"
        ' The second save has the same ID and IDHELP, so it updates the row: the title changes and
        ' the help text stays.
        Help.IU_sp_AeleHelp()
        Help.TXTTITULO = "Clientes e projetos"
        Help.IU_sp_AeleHelp()

        Dim Row As DataRow = Rows(Help.S_sp_AeleHelp_IdHelp()).Single()
        Assert.Equal("Clientes e projetos", Row("TXTTITULO"))
        Assert.Equal("Cadastro de clientes", Row("TXTHELP"))
    End Sub

    <Fact>
    Public Sub AeleLay_FindsTheLayerByCode()
        Dim Lay As New AeleLayBLL
        Lay.CODLAY = "0001"
        Assert.Equal("LOG", Rows(Lay.S_sp_AeleBase_CodLay()).Single()("LAYNOME"))
    End Sub

    <Fact>
    Public Sub AeleCir_ReadsTheCircuitAndItsSizingMemorial()
        Reset("APOWER", "AELECIR")
        ' Two circuits, 1 and 2, are inserted under the same project ID and panel QD1.
        For Each Cod As String In {"1", "2"}
            Exec("APOWER", "Insert Into AELECIR (ID, CIRQDC, CIRCOD, CIRDESC, CIRCOND, CIRINTER, CIRESQ, CIRPOTW) Values (?, ?, ?, ?, ?, ?, ?, ?)",
                 5, "QD1", Cod, "Circuito " & Cod, "060001", "000002", "FNT", 1200)
        Next

        Dim Cir As New AELECIRBLL
        Cir.ID = 5 : Cir.CIRQDC = "QD1" : Cir.CIRCOD = "2"
        Assert.Equal("Circuito 2", Rows(Cir.S_sp_AeleCir_CirCod()).Single()("CIRDESC"))
        ' The memorial row joins the conductor code 060001, the breaker code 000002 and the scheme
        ' FNT to their descriptions.
        Dim Memorial As DataRow = Rows(Cir.S_sp_AeleCir_MemorialDimens()).Single()
        Assert.Equal("Condutor de cobre isolado em PVC 450/750 V", Memorial("DESCOND"))
        Assert.Equal("Disjuntor termomagnético", Memorial("CABO"))
        Assert.Equal("F+N+T", Memorial("ESQDES"))
        ' With the panel left empty, every circuit of project 5 is listed: both of them.
        Cir.CIRQDC = ""
        Assert.Equal(2, Cir.S_sp_AeleCir().Rows.Count)
    End Sub

    <Fact>
    Public Sub ApwrPropAndClas_FindThePropertyAndTheClassFieldsAsked()
        Reset("APOWER_", "APWRPROP", "APWRPROPCLAS")
        Exec("APOWER_", "Insert Into APWRPROP (DES_ATT, DES_DESCRIPTION, DES_DEFAULTVALUE) Values (?, ?, ?)", "TENSAO", "Tensão", "220")
        Exec("APOWER_", "Insert Into APWRPROP (DES_ATT, DES_DESCRIPTION, DES_DEFAULTVALUE) Values (?, ?, ?)", "POTENCIA", "Potência", "100")
        ' Each class row names its property by DES_ATT, and DES_FIELD holds a code and that
        ' attribute, separated by "|".
        Exec("APOWER_", "Insert Into APWRPROPCLAS (CODCLAS, DES_FIELD, DES_XDATA, DES_ATT) Values (?, ?, ?, ?)", "0001", "1040|POTENCIA", "", "POTENCIA")
        Exec("APOWER_", "Insert Into APWRPROPCLAS (CODCLAS, DES_FIELD, DES_XDATA, DES_ATT) Values (?, ?, ?, ?)", "0002", "1040|TENSAO", "", "TENSAO")

        Dim Prop As New ApwrPropBLL
        Prop.DES_ATT = "POTENCIA"
        Assert.Equal("Potência", Rows(Prop.S_sp_ApwrPropClas_DesAtt()).Single()("DES_DESCRIPTION"))
        Dim PropClas As New ApwrPropClasBLL
        PropClas.CODCLAS = "0002"
        Assert.Equal("1040|TENSAO", Rows(PropClas.S_sp_ApwrPropClas_CodClas()).Single()("DES_FIELD"))
    End Sub

End Class
