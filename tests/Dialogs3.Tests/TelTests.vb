
''' <summary>
''' 028-032: the telephony dialogs as 010 opens them (CDialogXxx.DoModal). The building data of
''' TELE (030) is what TELA (028), TELI (031) and TELT (032) read.
''' </summary>
Public Class TelTests

    Private Shared Sub NewProject()
        OpenProject(5, "P1", "D1")
        IO.Directory.CreateDirectory(IO.Path.Combine(AppFolder(), "APWR"))
        Reset("APOWER", "ATELQUANTPTOS", "ATELCONTAPTOS", "ATELDADOS", "ATELTRECHOINTER", "ATELDCABOINT", "ATELDTIPOCABO",
              "ATELDCAIXAPRIM", "ATELDCAIXAGERAL", "ATELDCSUBINT", "ATELDCAIXASUB", "ATELDTENTSUB", "ATELDTPRIM", "ATELDEMENDA", "ATELDRAIOC", "ATELDBRAC")
    End Sub

    ''' <summary>Building of 10 floors, 4 flats a floor and 2 on the ground floor, 2 points a flat.</summary>
    Private Shared Sub Building()
        Exec("APOWER", "Insert Into ATELQUANTPTOS (ID, INSTALACAO, PAV, QANDAR, QPAPTO, QTERREO, TOTAL) Values (5, 0, 10, 4, 2, 2, 84)")
    End Sub

    Private Shared Sub CableTables()
        Exec("APOWER", "Insert Into ATELDCABOINT (TIPOEDIFICIO, PTOINI, PTOFIM, ALT1) Values ('0', 1, 6, 'FIOS FI')")
        Exec("APOWER", "Insert Into ATELDCABOINT (TIPOEDIFICIO, PTOINI, PTOFIM, ALT1) Values ('0', 7, 70, '50')")
        Exec("APOWER", "Insert Into ATELDCABOINT (TIPOEDIFICIO, PTOINI, PTOFIM, ALT1) Values ('0', 71, 140, '100')")
        Exec("APOWER", "Insert Into ATELDTIPOCABO (NROPARES, DESC_CABO, DIAMETRO, COMPR) Values (50, 'CI 50x10', '16', '1000')")
        Exec("APOWER", "Insert Into ATELDTIPOCABO (NROPARES, DESC_CABO, DIAMETRO, COMPR) Values (100, 'CI 100x10', '21', '1000')")
    End Sub

    <Fact>
    Public Sub Tele_CalculatesTheBuildingPointsAndSavesThem()
        NewProject()
        Dim Total As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmCalcPtos",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "Combo1").SelectedIndex = 0
                      Driver.Ctl(Of TextBox)(f, "Text6").Text = "80"
                      Driver.Ctl(Of TextBox)(f, "Text1").Text = "10"
                      Driver.Ctl(Of TextBox)(f, "Text4").Text = "4"
                      Driver.Ctl(Of TextBox)(f, "Text5").Text = "2"
                      Driver.Click(f, "btnClc")
                      Total = Driver.Ctl(Of TextBox)(f, "Text10").Text
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELE.CDialogEdificacao().DoModal())

        Assert.Equal(1, Result)
        Assert.Equal("84", Total)
        Dim Row As DataRow = Query("APOWER", "Select INSTALACAO, PAV, TOTAL From ATELQUANTPTOS Where ID = 5").Rows.Cast(Of DataRow).Single()
        Assert.Equal({0.0, 10.0, 84.0}, Row.ItemArray.Select(Function(v) CDbl(v)).ToArray())
    End Sub

    <Fact>
    Public Sub Tela_NumbersTheFlatsFromTheBuildingData()
        NewProject()
        Building()
        Dim Shown As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmContApto",
                  Sub(f)
                      Shown = String.Join(",", {"Text1", "Text2", "Text3", "Text4"}.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text))
                      Driver.Click(f, "btnCalcular")
                  End Sub,
                  Sub(f) f.Hide())
        ' Ok and Sair dispose the modal form, which under Mono leaves ShowDialog waiting: the
        ' dialog is left by hiding it, after the job has written its rows.
        Dialog.Run(Sub() Call New APWRTELA.CDialogApto().DoModal())

        Assert.Equal("10,4,2,2", Shown)
        Dim Rows As DataTable = Query("APOWER", "Select NROPAV, NROAPTO, NROPTOAPTO From ATELCONTAPTOS Where ID = 5")
        Assert.Equal(42, Rows.Rows.Count)
        Assert.Contains(Rows.Rows.Cast(Of DataRow), Function(r) CStr(r("NROPAV")) = "TERREO" AndAlso CStr(r("NROAPTO")) = "T01")
    End Sub

    <Fact>
    Public Sub Teli_SizesTheSectionsAndInsertsANewOne()
        NewProject()
        Building()
        CableTables()
        Exec("APOWER", "Insert Into ATELDCAIXAPRIM (TIPOEDIFICIO, PTOINI, PTOFIM, CDNRO, CDDIM) Values ('0', 1, 100, '3', '60x60x12')")
        Exec("APOWER", "Insert Into ATELTRECHOINTER (ID, TRECHO, NROPTOS) Values (5, 'T1', '30')")
        Dim Dialog As New Driver
        Dialog.On("frmTubInter",
                  Sub(f) Driver.Click(f, "cmdCalcular"),
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "Text2").Text = "T2"
                      Driver.Click(f, "Incluir")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdOk"))
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELI.CDialogInt().DoModal())

        Assert.Equal(1, Result)
        Dim Rows As DataTable = Query("APOWER", "Select TRECHO, NROCD, DIMCD, CABODES, NROPARES From ATELTRECHOINTER Where ID = 5 Order By TRECHO")
        Assert.Equal({"T1", "3", "60x60x12", "CI 50x10", "50"}, Rows.Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
        Assert.Equal("T2", CStr(Rows.Rows(1)("TRECHO")))
    End Sub

    <Fact>
    Public Sub Telt_SizesConduitsBoxesAndCablesAndSavesThem()
        NewProject()
        Building()
        CableTables()
        Exec("APOWER", "Insert Into ATELDCAIXAPRIM (TIPOEDIFICIO, PTOINI, PTOFIM, DGNRO, DGDIM, CDNRO, CDDIM, CPNRO, CPDIM) Values ('0', 1, 100, '4', '80x80x12', '3', '60x60x12', '2', '40x40x12')")
        Dim Entry As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmCalculo",
                  Sub(f) Driver.Click(f, "btnCalc"),
                  Sub(f)
                      Entry = Driver.Ctl(Of TextBox)(f, "Text21").Text
                      Driver.Click(f, "Button2")
                  End Sub)
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELT.CDialogTub().DoModal())

        Assert.Equal(1, Result)
        Assert.Equal("CI 100x10", Entry)
        Assert.Equal("84", CStr(Query("APOWER", "Select PTOSPREDIO From ATELDADOS Where ID = 5").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Telt_WithoutBuildingData_AsksForItAndDoesNotOpen()
        NewProject()
        Dim Dialog As New Driver
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELT.CDialogTub().DoModal())

        Assert.Equal(-1, Result)
        Assert.Contains(Dialog.Messages, Function(m) m.Contains("Informe antes os dados da edificação !"))
        Assert.DoesNotContain(Dialog.Messages, Function(m) m.StartsWith("Cálculo"))
    End Sub

    <Fact>
    Public Sub Telc_SizesTheCablesAndTheAgsBox()
        NewProject()
        Building()
        CableTables()
        Exec("APOWER", "Insert Into ATELDRAIOC (CAPAC, CI, CTP_APL) Values (50, '150', '200')")
        Exec("APOWER", "Insert Into ATELDRAIOC (CAPAC, CI, CTP_APL) Values (100, '200', '300')")
        Exec("APOWER", "Insert Into ATELDEMENDA (CAPAC, COMPR) Values (100, '450')")
        Exec("APOWER", "Insert Into ATELDBRAC (PTOINI, PTOFIM, COD) Values (71, 140, 'B-2')")
        Dim Shown As String() = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmDimens",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtPtosDist").Text = "30"
                      Driver.Ctl(Of TextBox)(f, "txtPtosPas").Text = "40"
                      Driver.Ctl(Of TextBox)(f, "txtBlocos").Text = "12"
                      Driver.Click(f, "btnCalc")
                      Shown = {"txtParesEnt", "txtDescEnt", "txtDescDis", "txtDExt", "txtCI", "txtEmenda", "txtBrac", "txtAGS"}.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text).ToArray()
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELC.CDialogCaixa().DoModal())

        Assert.Equal(1, Result)
        Assert.Equal({"100", "CI 100x10", "CI 50x10", "16", "200", "450", "B-2", "AGS-2"}, Shown)
    End Sub

End Class
