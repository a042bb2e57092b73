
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

End Class
