Imports Xunit

''' <summary>
''' 020: conduit sizing for the cables of the project (CDialogEletroDuto.DoModal).
''' </summary>
Public Class EletroDutoTests

    Private Shared Sub SeedTable()
        Reset("APOWER", "ATELELETRODUTO", "ATELDADOS")
        Exec("APOWER", "Insert Into ATELELETRODUTO (COD, CABOINI, CABOFIM, TIPO, QUANT, DIMENSAO) Values (1, 1, 10, 'Lance reto', 1, 25)")
        Exec("APOWER", "Insert Into ATELELETRODUTO (COD, CABOINI, CABOFIM, TIPO, QUANT, DIMENSAO) Values (2, 11, 20, 'Lance reto', 2, 32)")
        Exec("APOWER", "Insert Into ATELELETRODUTO (COD, CABOINI, CABOFIM, TIPO, QUANT, DIMENSAO) Values (3, 11, 20, 'Com uma curva', 3, 40)")
    End Sub

    Private Shared Function SavedCount() As Object
        Return Query("APOWER", "Select NRODUTOS From ATELDADOS Where ID = 7").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).SingleOrDefault()
    End Function

    <Fact>
    Public Sub DoModal_SizesTheRunAndSavesTheCableCount()
        OpenProject(7, "P1", "D1")
        SeedTable()
        Dim Quant As String = "", Dimensao As String = ""

        Dim Dialog As New Driver
        Dialog.On("frmEletroDuto",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "Text1").Text = "12"
                      Driver.Ctl(Of RadioButton)(f, "Check2").Checked = True
                      Driver.Ctl(Of RadioButton)(f, "Check1").Checked = True
                      Quant = Driver.Ctl(Of TextBox)(f, "Text2").Text
                      Dimensao = Driver.Ctl(Of TextBox)(f, "Text3").Text
                      Driver.Click(f, "btnOk")
                  End Sub)

        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRLOGDUT.CDialogEletroDuto().DoModal())

        Assert.Equal(1, Result)
        Assert.Equal("2", Quant)
        Assert.Equal("32", Dimensao)
        Assert.Equal(12, SavedCount())
    End Sub

    <Fact>
    Public Sub DoModal_EmptyCount_KeepsTheSavedCount()
        OpenProject(7, "P1", "D1")
        SeedTable()
        Exec("APOWER", "Insert Into ATELDADOS (ID, NRODUTOS) Values (7, 4)")

        Dim Shown As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmEletroDuto",
                  Sub(f)
                      Shown = Driver.Ctl(Of TextBox)(f, "Text1").Text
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
