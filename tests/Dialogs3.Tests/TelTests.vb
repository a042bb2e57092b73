
''' <summary>
''' 028-032: the telephony dialogs as 010 opens them (CDialogXxx.DoModal). The building data of
''' TELE (030) is what TELA (028), TELI (031) and TELT (032) read.
''' </summary>
Public Class TelTests

    ''' <summary>
    ''' Opens project 5 and empties the five telephony tables, so each test starts in APOWER with no
    ''' building, flats or sections; the APWR folder under AppFolder is created before any dialog
    ''' runs.
    ''' </summary>
    Friend Shared Sub NewProject()
        OpenProject(5, "P1", "D1")
        IO.Directory.CreateDirectory(IO.Path.Combine(AppFolder(), "APWR"))
        Reset("APOWER", "ATELQUANTPTOS", "ATELCONTAPTOS", "ATELDADOS", "ATELTRECHOINTER")
    End Sub

    ''' <summary>Building of 10 floors, 4 flats a floor and 2 on the ground floor, 2 points a flat.</summary>
    Friend Shared Sub Building()
        ' The stored TOTAL of 84 agrees with the other columns: 10 floors × 4 flats × 2 points =
        ' 80, plus 2 ground-floor flats × 2 points = 4.
        Exec("APOWER", "Insert Into ATELQUANTPTOS (ID, INSTALACAO, PAV, QANDAR, QPAPTO, QTERREO, TOTAL) Values (5, 0, 10, 4, 2, 2, 84)")
    End Sub

    <Fact>
    Public Sub Tele_CalculatesTheBuildingPointsAndSavesThem()
        NewProject()
        Dim Total As String = ""
        Dim Dialog As New Driver
        ' The first handler fills the form, calculates and confirms on the first DoModal. The
        ' second handler sees the form of the second DoModal, so Total ends up holding the
        ' calculated total and then the one reloaded from the database.
        Dialog.On("frmCalcPtos",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "Combo1").SelectedIndex = 0
                      Driver.Ctl(Of TextBox)(f, "Text6").Text = "80,5"
                      Driver.Ctl(Of TextBox)(f, "Text1").Text = "10"
                      Driver.Ctl(Of TextBox)(f, "Text4").Text = "4"
                      Driver.Ctl(Of TextBox)(f, "Text5").Text = "2"
                      Driver.Click(f, "btnClc")
                      Total = Driver.Ctl(Of TextBox)(f, "Text10").Text
                      Driver.Click(f, "btnOk")
                  End Sub,
                  Sub(f)
                      Total &= "," & Driver.Ctl(Of TextBox)(f, "Text10").Text
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dim Result As Short
        ' A Brazilian desktop: the flat's area typed with a decimal comma.
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under pt-BR the typed "80,5" is read with the comma as the decimal separator; the
        ' Finally puts the previous culture back even when a step throws.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Dialog.Run(Sub()
                           Result = New APWRTELE.CDialogEdificacao().DoModal()
                           Call New APWRTELE.CDialogEdificacao().DoModal()
                       End Sub)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try

        ' DoModal returns 1 when the dialog is confirmed with btnOk.
        Assert.Equal(1, Result)
        Assert.Equal("84,84", Total) ' and as saved when it opens again
        Dim Row As DataRow = Query("APOWER", "Select INSTALACAO, PAV, AAPTO, TOTAL From ATELQUANTPTOS Where ID = 5").Rows.Cast(Of DataRow).Single()
        ' AAPTO of 80.5 shows the comma was taken as a decimal point, and TOTAL matches the 84 of
        ' the Building figures.
        Assert.Equal({0.0, 10.0, 80.5, 84.0}, Row.ItemArray.Select(Function(v) CDbl(v)).ToArray())
    End Sub

    <Fact>
    Public Sub Tele_ReopensTheSavedBuildingAsSaved()
        NewProject()
        ' The expected "3" and "132" are this row's stored QPAPTO and TOTAL, so the reopened
        ' dialog must show the saved values.
        Exec("APOWER", "Insert Into ATELQUANTPTOS (ID, INSTALACAO, PAV, AAPTO, QQUARTO, QANDAR, QPAPTO, QTERREO, OPTOS, TOTAL) Values (5, 0, 10, 80, 1, 4, 3, 2, 6, 132)")
        Dim Shown As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmCalcPtos",
                  Sub(f)
                      Shown = Driver.Ctl(Of RadioButton)(f, "Option1").Checked & "," & String.Join(",", {"Text3", "Text10"}.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text))
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Call New APWRTELE.CDialogEdificacao().DoModal())

        Assert.Equal("True,3,132", Shown)
    End Sub

    <Fact>
    Public Sub Tela_NumbersTheFlatsFromTheBuildingData()
        NewProject()
        Building()
        Dim Shown As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmContApto",
                  Sub(f)
                      ' These are read before btnCalcular, so they come from the row Building
                      ' stored: 10, 4, 2 and 2.
                      Shown = String.Join(",", {"Text1", "Text2", "Text3", "Text4"}.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text))
                      Driver.Click(f, "btnCalcular")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnOk"))
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELA.CDialogApto().DoModal())

        Assert.Equal(1, Result)
        Assert.Equal("10,4,2,2", Shown)
        Dim Rows As DataTable = Query("APOWER", "Select NROPAV, NROAPTO, NROPTOAPTO From ATELCONTAPTOS Where ID = 5")
        ' There are 42 rows, one per flat: 10 floors × 4 flats plus the 2 ground-floor flats, and
        ' one of those is numbered T01 on floor TERREO.
        Assert.Equal(42, Rows.Rows.Count)
        Assert.Contains(Rows.Rows.Cast(Of DataRow), Function(r) CStr(r("NROPAV")) = "TERREO" AndAlso CStr(r("NROAPTO")) = "T01")
    End Sub

    <Fact>
    Public Sub Teli_SizesTheSectionsAndInsertsANewOne()
        NewProject()
        Building()
        ' NROPTOS is inserted as the text '30', not as a number.
        Exec("APOWER", "Insert Into ATELTRECHOINTER (ID, TRECHO, NROPTOS) Values (5, 'T1', '30')")
        Dim Dialog As New Driver
        ' The section included (no points yet) comes first, and the sections after it are still sized.
        Dialog.On("frmTubInter",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "Text2").Text = "T0"
                      ' T0 is included with no points. The next two handlers run at the following
                      ' waits of frmTubInter, first calculating and then confirming.
                      Driver.Click(f, "Incluir")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdCalcular"),
                  Sub(f) Driver.Click(f, "cmdOk"))
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELI.CDialogInt().DoModal())

        Assert.Equal(1, Result)
        ' No message shown during the run may contain 3706, even with the point-less T0 present.
        Assert.DoesNotContain(Dialog.Messages, Function(m) m.Contains("3706"))
        ' 30 points take the 50-pair cable (22 to 35 points).
        Dim Rows As DataTable = Query("APOWER", "Select TRECHO, CABODES, NROPARES From ATELTRECHOINTER Where ID = 5 Order By TRECHO")
        ' Ordering by TRECHO puts T0 before T1, so row 0 is the new section and row 1 is T1 as
        ' sized.
        Assert.Equal("T0", CStr(Rows.Rows(0)("TRECHO")))
        Assert.Equal({"T1", "Cabo CI-50 50 pares", "50"}, Rows.Rows(1).ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    <Fact>
    Public Sub Telt_SizesConduitsBoxesAndCablesAndSavesThem()
        NewProject()
        Building()
        Dim Entry As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmCalculo",
                  Sub(f) Driver.Click(f, "btnCalc"),
                  Sub(f)
                      ' Text21 is read at the second wait of the form, after btnCalc has run.
                      Entry = Driver.Ctl(Of TextBox)(f, "Text21").Text
                      Driver.Click(f, "Button2")
                  End Sub)
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELT.CDialogTub().DoModal())

        Assert.Equal(1, Result)
        ' The 84 points of the building take the 200-pair cable (71 to 140 points).
        Assert.Equal("Cabo CI-50 200 pares", Entry)
        ' PTOSPREDIO is saved as 84, the building's TOTAL.
        Assert.Equal("84", CStr(Query("APOWER", "Select PTOSPREDIO From ATELDADOS Where ID = 5").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Telt_WithoutBuildingData_AsksForItAndDoesNotOpen()
        NewProject()
        Dim Dialog As New Driver
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELT.CDialogTub().DoModal())

        ' With no ATELQUANTPTOS row, DoModal returns -1 after asking for the building data. No
        ' message starting with "Cálculo" appears, so the calculation is never reached.
        Assert.Equal(-1, Result)
        Assert.Contains(Dialog.Messages, Function(m) m.Contains("Informe antes os dados da edificação !"))
        Assert.DoesNotContain(Dialog.Messages, Function(m) m.StartsWith("Cálculo"))
    End Sub

    <Fact>
    Public Sub Telc_SizesTheCablesAndTheAgsBox()
        NewProject()
        Building()
        Dim Shown As String() = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmDimens",
                  Sub(f)
                      ' Only the distribution and pass-through points are typed; the entry's 84
                      ' points come from Building.
                      Driver.Ctl(Of TextBox)(f, "txtPtosDist").Text = "30"
                      Driver.Ctl(Of TextBox)(f, "txtPtosPas").Text = "40"
                      Driver.Ctl(Of TextBox)(f, "txtBlocos").Text = "12"
                      Driver.Click(f, "btnCalc")
                      Shown = {"txtParesEnt", "txtDescEnt", "txtDescDis", "txtParesPas", "txtAGS"}.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text).ToArray()
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRTELC.CDialogCaixa().DoModal())

        Assert.Equal(1, Result)
        ' Entry 84 points: 200 pairs; distribution box 30 points: 50 pairs; pass-through box 40: 75 pairs.
        Assert.Equal({"200", "Cabo CI-50 200 pares", "Cabo CI-50 50 pares", "75", "AGS-2"}, Shown)
    End Sub

End Class
