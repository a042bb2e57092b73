
''' <summary>
''' 029, 031 and 032 on the shipped range tables: the cable, box and conduit each form looks up for
''' the points typed.
''' </summary>
Public Class TelRangeTests

    <Fact>
    Public Sub Teli_ASectionWithoutPointsGetsNoCable()
        TelTests.NewProject()
        TelTests.Building()
        For Each Section As String() In {({"T0", "0"}), ({"T1", "30"}), ({"T2", "0"}), ({"T3", "120"})}
            Exec("APOWER", "Insert Into ATELTRECHOINTER (ID, TRECHO, NROPTOS) Values (5, ?, ?)", Section(0), Section(1))
        Next
        Dim Dialog As New Driver
        Dialog.On("frmTubInter", Sub(f) Driver.Click(f, "cmdCalcular"), Sub(f) Driver.Click(f, "cmdOk"))
        Dialog.Run(Sub() Call New APWRTELI.CDialogInt().DoModal())

        ' The section sorted first has no points, and no error stops the sizing.
        Assert.Empty(Dialog.Messages)
        Dim Pairs As String() = Query("APOWER", "Select NROPARES From ATELTRECHOINTER Where ID = 5 Order By TRECHO").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray()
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
        Assert.Equal({"10", "Cabo CI-50 10 pares"}, Shown)
    End Sub

End Class
