Imports Xunit

''' <summary>
''' 020: conduit sizing for the cables of the project (CDialogEletroDuto.DoModal).
''' </summary>
Public Class EletroDutoTests

    ''' <summary>
    ''' Reads NRODUTOS of the ATELDADOS row with ID 7, the id passed to OpenProject; SingleOrDefault
    ''' gives 0 when that row is missing and throws if there are two.
    ''' </summary>
    Private Shared Function SavedCount() As Object
        Return Query("APOWER", "Select NRODUTOS From ATELDADOS Where ID = 7").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).SingleOrDefault()
    End Function

    <Fact>
    Public Sub DoModal_SizesTheRunAndSavesTheCableCount()
        OpenProject(7, "P1", "D1")
        Reset("APOWER", "ATELDADOS")
        Dim Straight As String = "", Bend As String = ""

        ' On the shipped table: 5 cables in a straight run, then 2 in a run with one bend.
        Dim Dialog As New Driver
        Dialog.On("frmEletroDuto",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "Text1").Text = "5"
                      Driver.Click(f, "btnCalc")
                      ' Read right after the btnCalc click, so the straight run of 5 cables is the
                      ' one that gives the "1 x 27" asserted below.
                      Straight = Driver.Ctl(Of TextBox)(f, "Text2").Text & " x " & Driver.Ctl(Of TextBox)(f, "Text3").Text
                      Driver.Ctl(Of TextBox)(f, "Text1").Text = "2"
                      ' No second btnCalc click follows, so the "1 x 21" asserted for 2 cables
                      ' with one bend depends on the form recalculating when the count or the
                      ' option changes.
                      Driver.Ctl(Of RadioButton)(f, "Check2").Checked = True
                      Bend = Driver.Ctl(Of TextBox)(f, "Text2").Text & " x " & Driver.Ctl(Of TextBox)(f, "Text3").Text
                      ' The count keyed last, 2, is the one OK stores, as SavedCount confirms.
                      Driver.Click(f, "btnOk")
                  End Sub)

        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRLOGDUT.CDialogEletroDuto().DoModal())

        Assert.Equal(1, Result)
        Assert.Equal("1 x 27", Straight)
        Assert.Equal("1 x 21", Bend)
        Assert.Equal(2, SavedCount())
    End Sub

    <Fact>
    Public Sub DoModal_EmptyCount_KeepsTheSavedCount()
        OpenProject(7, "P1", "D1")
        Reset("APOWER", "ATELDADOS")
        ' Seeds a saved count of 4, so the test can see the form load it into Text1 on opening and
        ' keep it when the field is emptied.
        Exec("APOWER", "Insert Into ATELDADOS (ID, NRODUTOS) Values (7, 4)")

        Dim Shown As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmEletroDuto",
                  Sub(f)
                      Shown = Driver.Ctl(Of TextBox)(f, "Text1").Text
                      ' An empty count still lets OK return 1, and ATELDADOS keeps the 4 seeded
                      ' above.
                      Driver.Ctl(Of TextBox)(f, "Text1").Text = ""
                      Driver.Click(f, "btnOk")
                  End Sub)

        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRLOGDUT.CDialogEletroDuto().DoModal())

        Assert.Equal(1, Result)
        Assert.Equal("4", Shown)
        Assert.Equal(4, SavedCount())
    End Sub

End Class
