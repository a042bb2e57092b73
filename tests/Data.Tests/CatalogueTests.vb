
''' <summary>
''' The electrical catalogue of the APOWER database, read through the business layer as the plug-in
''' forms read it.
''' </summary>
Public Class CatalogueTests

    Private Sub SeedGroupsAndClasses()
        Reset("APOWER", "AELEGRP", "AELECLAS")
        Exec("APOWER", "Insert Into AELEGRP (CODGRP, DESGRP) Values (?, ?)", 3, "Iluminação")
        Exec("APOWER", "Insert Into AELEGRP (CODGRP, DESGRP) Values (?, ?)", 7, "Tomadas")
        Exec("APOWER", "Insert Into AELECLAS (CODCLAS, CLASDES, CLASPCON, CODGRP) Values (?, ?, ?, ?)", "0001", "Luminárias", "", 3)
        Exec("APOWER", "Insert Into AELECLAS (CODCLAS, CLASDES, CLASPCON, CODGRP) Values (?, ?, ?, ?)", "0002", "Condutores", "Con", 7)
        Exec("APOWER", "Insert Into AELECLAS (CODCLAS, CLASDES, CLASPCON, CODGRP) Values (?, ?, ?, ?)", "0009", "Quadros", "", 9)
    End Sub

    Private Sub SeedElement(ByVal Id As String, ByVal CodEle As String, ByVal CodClas As String, ByVal EleLeg As String)
        Exec("APOWER", "Insert Into AELEBASE (ID, CODELE, CODCLAS, ELEMENU, ELELEG, ELENOME, CODLAY) Values (?, ?, ?, ?, ?, ?, ?)",
             Id, CodEle, CodClas, EleLeg, EleLeg, EleLeg, "L1")
    End Sub

    <Fact>
    Public Sub AeleBase_GivesNextCodeAndFindsElementsByCodeClassAndGroup()
        SeedGroupsAndClasses()
        Reset("APOWER", "TOBJ")
        Exec("APOWER", "Delete From AELEBASE Where CODCLAS In ('0001', '0002')")
        Exec("APOWER", "Insert Into TOBJ (CODELE) Values (?)", "000042")
        SeedElement("1", "000042", "0001", "Luminária")
        SeedElement("2", "000050", "0002", "Cabo")

        Dim Base As New AeleBaseBLL
        Assert.Equal("000043", Base.S_sp_AeleBase_NextCodEle())
        Base.CODELE = "000050"
        Assert.Equal("Cabo", Rows(Base.S_sp_AeleBase_CodEle())(0)("ELELEG"))
        Base.CODGRP = 3
        Dim Grupo As DataTable = Base.S_sp_AeleBase_Grupo()
        Assert.Equal("000042", Rows(Grupo).Single()("CODELE"))
        Assert.Equal("Iluminação", Grupo.Rows(0)("DESGRP"))
        Base.CODCLASLIST = "0001,0002"
        Base.CODELELIST = ""
        Assert.Equal(2, Base.S_sp_AeleBase_ListCodClas().Rows.Count)
    End Sub

    <Fact>
    Public Sub AeleClasAndGrp_FilterClassesByGroupsAndFindGroupByName()
        SeedGroupsAndClasses()

        Dim Clas As New AeleClasBLL
        Clas.CODGRP = 3
        Clas.CODGRPAdd = 7
        Assert.Equal({"Condutores", "Luminárias"}, Rows(Clas.S_sp_AeleBase_CodGrp()).Select(Function(r) r("CLASDES").ToString()))
        Clas.CODCLAS = "0009"
        Assert.Equal("Quadros", Rows(Clas.S_sp_AeleBase_CodClas()).Single()("CLASDES"))

        Dim Grp As New AeleGrpBLL
        Grp.DESGRP = "Tomadas"
        Assert.Equal(7, CInt(Grp.S_sp_AeleBase_DesGrp()))
    End Sub

    <Fact>
    Public Sub Composition_LinksElementToCompositionsAndSavesInputQuantities()
        SeedGroupsAndClasses()
        Exec("APOWER", "Delete From AELEBASE Where CODELE = '000050'")
        Reset("APOWER", "AELEPCONCON", "AELECOMP", "AELECONJ", "AELEINSU")
        SeedElement("2", "000050", "0002", "Cabo")
        Exec("APOWER", "Insert Into AELEPCONCON (ID, CODELE, CODCOMP) Values (?, ?, ?)", 1, "000050", "000007")
        Exec("APOWER", "Insert Into AELECOMP (CODCOMP, COMPDES) Values (?, ?)", "000007", "Cabo 2,5 mm²")
        Exec("APOWER", "Insert Into AELEINSU (CODINSU, INSUDES, CODUNIT, INSUPREC) Values (?, ?, ?, ?)", "000011", "Fio de cobre", "m", 1.5)

        Dim Comp As New AeleCompBLL
        Comp.CODELE = "000050"
        Assert.Equal("Cabo 2,5 mm²", Rows(Comp.S_sp_AeleComp_AeleBase()).Single()("COMPDES"))
        Assert.Equal("000008", Comp.S_sp_AeleComp_NextCodComp())

        Dim Conj As New AeleConjBLL
        Conj.CODCOMP = "000009" : Conj.CODINSU = "000011" : Conj.INSUQTE = 1
        Assert.True(CBool(Conj.IU_sp_AeleConj()))
        Conj.CODCOMP = "000007" : Conj.INSUQTE = 2
        Assert.True(CBool(Conj.IU_sp_AeleConj()))
        Conj.INSUQTE = 3
        Assert.True(CBool(Conj.IU_sp_AeleConj()))
        Assert.Equal(3.0, CDbl(Rows(Conj.S_sp_AeleConj_CodComp()).Single()("INSUQTE")))

        Dim Insu As New AeleInsuBLL
        Insu.CODCOMP = "000007"
        Dim Insumos As DataTable = Insu.S_sp_AeleInsu_Comp()
        Assert.Equal("Fio de cobre", Rows(Insumos).Single()("INSUDES"))
        Assert.Equal(3.0, CDbl(Insumos.Rows(0)("INSUQTE")))
    End Sub

    <Fact>
    Public Sub AeleHelp_InsertsReadsAndUpdatesTheHelpText()
        Reset("APOWER", "AELEHELP")
        Dim Help As New AeleHelpBLL
        Help.ID = 1 : Help.IDHELP = "frmClient" : Help.TXTTITULO = "Clientes" : Help.TXTHELP = "Cadastro de clientes"
        Help.IU_sp_AeleHelp()
        Help.TXTTITULO = "Clientes e projetos"
        Help.IU_sp_AeleHelp()

        Dim Row As DataRow = Rows(Help.S_sp_AeleHelp_IdHelp()).Single()
        Assert.Equal("Clientes e projetos", Row("TXTTITULO"))
        Assert.Equal("Cadastro de clientes", Row("TXTHELP"))
    End Sub

    <Fact>
    Public Sub AeleLay_FindsTheLayerByCode()
        Reset("APOWER", "AELELAY")
        Exec("APOWER", "Insert Into AELELAY (CODLAY, LAYNOME, LAYLTYPE, LAYCOR) Values (?, ?, ?, ?)", "L1", "ILUMINACAO", "CONTINUOUS", "2")
        Exec("APOWER", "Insert Into AELELAY (CODLAY, LAYNOME, LAYLTYPE, LAYCOR) Values (?, ?, ?, ?)", "L2", "TOMADAS", "CONTINUOUS", "3")

        Dim Lay As New AeleLayBLL
        Lay.CODLAY = "L2"
        Assert.Equal("TOMADAS", Rows(Lay.S_sp_AeleBase_CodLay()).Single()("LAYNOME"))
    End Sub

    <Fact>
    Public Sub AeleCir_ReadsTheCircuitAndItsSizingMemorial()
        Reset("APOWER", "AELECIR")
        Exec("APOWER", "Delete From AELEBASE Where CODELE In ('000060', '000061')")
        SeedElement("1", "000060", "0002", "Eletroduto 25")
        SeedElement("2", "000061", "0002", "Cabo 4 mm²")
        ' The circuit system F+N+T as shipped.
        For Each Cod As String In {"1", "2"}
            Exec("APOWER", "Insert Into AELECIR (ID, CIRQDC, CIRCOD, CIRDESC, CIRCOND, CIRINTER, CIRESQ, CIRPOTW) Values (?, ?, ?, ?, ?, ?, ?, ?)",
                 5, "QD1", Cod, "Circuito " & Cod, "000060", "000061", "FNT", 1200)
        Next

        Dim Cir As New AELECIRBLL
        Cir.ID = 5 : Cir.CIRQDC = "QD1" : Cir.CIRCOD = "2"
        Assert.Equal("Circuito 2", Rows(Cir.S_sp_AeleCir_CirCod()).Single()("CIRDESC"))
        Dim Memorial As DataRow = Rows(Cir.S_sp_AeleCir_MemorialDimens()).Single()
        Assert.Equal("Eletroduto 25", Memorial("DESCOND"))
        Assert.Equal("Cabo 4 mm²", Memorial("CABO"))
        Assert.Equal("F+N+T", Memorial("ESQDES"))
        Cir.CIRQDC = ""
        Assert.Equal(2, Cir.S_sp_AeleCir().Rows.Count)
    End Sub

    <Fact>
    Public Sub ApwrPropAndClas_FindThePropertyAndTheClassFieldsAsked()
        Reset("APOWER_", "APWRPROP", "APWRPROPCLAS")
        Exec("APOWER_", "Insert Into APWRPROP (DES_ATT, DES_DESCRIPTION, DES_DEFAULTVALUE) Values (?, ?, ?)", "TENSAO", "Tensão", "220")
        Exec("APOWER_", "Insert Into APWRPROP (DES_ATT, DES_DESCRIPTION, DES_DEFAULTVALUE) Values (?, ?, ?)", "POTENCIA", "Potência", "100")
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
