
''' <summary>
''' 029, 031 and 032 on the shipped range tables: the cable, box and conduit each form looks up for
''' the points typed.
''' </summary>
Public Class TelRangeTests

    ''' <summary>031 sizes the sections (name, points) of the building's project 5 and saves them; the messages shown.</summary>
    Private Shared Function Teli(ParamArray Sections As String()()) As List(Of String)
        TelTests.NewProject()
        TelTests.Building()
        For Each Section As String() In Sections
            ' Each section is inserted for project 5 with its name and point count passed as the ?
            ' parameters.
            Exec("APOWER", "Insert Into ATELTRECHOINTER (ID, TRECHO, NROPTOS) Values (5, ?, ?)", Section(0), Section(1))
        Next
        Dim Dialog As New Driver
        ' Two steps are registered for frmTubInter: Calcular first, then OK, which saves the
        ' sizing.
        Dialog.On("frmTubInter", Sub(f) Driver.Click(f, "cmdCalcular"), Sub(f) Driver.Click(f, "cmdOk"))
        Dialog.Run(Sub() Call New APWRTELI.CDialogInt().DoModal())
        Return Dialog.Messages
    End Function

    <Fact>
    Public Sub Teli_ASectionWithoutPointsGetsNoCable()
        ' T0 and T2 carry zero points and sit between sections that do have points.
        Dim Messages As List(Of String) = Teli({"T0", "0"}, {"T1", "30"}, {"T2", "0"}, {"T3", "120"})

        ' The section sorted first has no points, and no error stops the sizing.
        Assert.Empty(Messages)
        ' Rows are read in TRECHO order. DBNull.ToString gives "", so a section left without a
        ' pair count shows as an empty string.
        Dim Pairs As String() = Query("APOWER", "Select NROPARES From ATELTRECHOINTER Where ID = 5 Order By TRECHO").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
        ' 30 points give 50 pairs and 120 give 200, while both zero-point sections stay empty.
        Assert.Equal({"", "50", "", "200"}, Pairs)
    End Sub

    <Fact>
    Public Sub Telc_FivePassPointsGetTheirCable()
        TelTests.NewProject()
        TelTests.Building()
        Dim Shown As String() = Nothing
        Dim Dialog As New Driver
        Dialog.On("frmDimens",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtPtosDist").Text = "30"
                      Driver.Ctl(Of TextBox)(f, "txtPtosPas").Text = "5"
                      Driver.Click(f, "btnCalc")
                      Shown = {"txtParesPas", "txtDescPas"}.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text).ToArray()
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dialog.Run(Sub() Call New APWRTELC.CDialogCaixa().DoModal())

        Assert.Empty(Dialog.Messages)
        ' Five pass points give 10 pairs, and that size is named in the cable description.
        Assert.Equal({"10", "Cabo CI-50 10 pares"}, Shown)
    End Sub

    <Fact>
    Public Sub Telc_SizesTheCableDiameterBendSpliceAndClamp()
        TelTests.NewProject()
        TelTests.Building()
        ' After each calculation these six fields are read and joined with spaces, giving one
        ' string per pass.
        Dim Fields As String() = {"txtDExt", "txtCNom", "txtCI", "txtCTP", "txtEmenda", "txtBrac"}
        Dim Shown As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmDimens",
                  Sub(f)
                      ' The building's 84 points at the entry, then 30 typed there.
                      For Each Points As String() In {({"84", "30"}), ({"30", "10"})}
                          ' Both passes run on the same open form. The second string therefore
                          ' shows that the fields are recalculated, not left over from the first
                          ' pass.
                          Driver.Ctl(Of TextBox)(f, "txtPtosEnt").Text = Points(0)
                          Driver.Ctl(Of TextBox)(f, "txtPtosDist").Text = Points(1)
                          Driver.Ctl(Of TextBox)(f, "txtPtosPas").Text = "40"
                          Driver.Click(f, "btnCalc")
                          Shown.Add(String.Join(" ", Fields.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text)))
                      Next
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dialog.Run(Sub() Call New APWRTELC.CDialogCaixa().DoModal())

        Assert.Empty(Dialog.Messages)
        ' Entry cables of 200 and 50 pairs; distribution cables of 50 and 20 pairs.
        Assert.Equal({"15 500 222 370 450 BR-37", "11 500 120 200 300 BR-20"}, Shown)
    End Sub

    <Fact>
    Public Sub Teli_SizesTheBoxesConduitAndCableOfTheSections()
        Assert.Empty(Teli({"T1", "10"}, {"T2", "200"}))
        ' Each row's columns, NROCD through COMPR in the order selected, are joined with spaces,
        ' one string per section sorted by TRECHO.
        Dim Rows As String() = Query("APOWER", "Select NROCD, DIMCD, TIPOCAIXA, DNOMINAL, QUANT, NROPARES, DIAMETRO, COMPR From ATELTRECHOINTER Where ID = 5 Order By TRECHO").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
        ' T1's 10 points and T2's 200 points give 20 and 300 pairs, each with its own box size and
        ' box type.
        Assert.Equal({"1 400x400x120 R1 50 2 20 11 500", "1 1200x1200x120 R3 75 2 300 32 500"}, Rows)
    End Sub

    <Fact>
    Public Sub Telt_SizesTheBoxesAndConduits()
        TelTests.NewProject()
        TelTests.Building()
        Dim Fields As String() = {"Text5", "Text16", "Text4", "Text17", "Text7", "Text14", "Text9", "Text10", "Text18", "Text19", "Text6", "Text15", "Text8", "Text20", "Text21", "Text22", "Text23"}
        Dim Shown As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmCalculo",
                  Sub(f)
                      ' The building's 84 points (30 at the distribution box, 40 at the pass box), then 5 everywhere.
                      For Each Points As String() In {({"84", "30", "40"}), ({"5", "5", "5"})}
                          ' Text2 takes the entry points, Text1 the distribution box points and
                          ' Text3 the pass box points.
                          Driver.Ctl(Of TextBox)(f, "Text2").Text = Points(0)
                          Driver.Ctl(Of TextBox)(f, "Text1").Text = Points(1)
                          Driver.Ctl(Of TextBox)(f, "Text3").Text = Points(2)
                          Driver.Click(f, "btnCalc")
                          ' The seventeen fields are joined in the order listed, so the expected
                          ' strings follow that order.
                          Shown.Add(String.Join(" ", Fields.Select(Function(n) Driver.Ctl(Of TextBox)(f, n).Text)))
                      Next
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Call New APWRTELT.CDialogTub().DoModal())

        Assert.Empty(Dialog.Messages)
        ' With 5 points everywhere, the three cable fields show FIOS FI instead of a CI-50 cable,
        ' and the boxes shrink.
        Assert.Equal({"1 1200x1200x120 1 400x400x120 1 600x600x120 R2 107 52 50 25 2 75 2 Cabo CI-50 200 pares Cabo CI-50 50 pares Cabo CI-50 75 pares",
                      "1 400x400x120 1 200x200x120 1 200x200x120 R1 60 35 50 25 2 50 2 FIOS FI FIOS FI FIOS FI"}, Shown)
    End Sub

End Class
