
''' <summary>The material list exported to Excel (021 frmEscolha.RelatoExcel) through the Excel.Application stand-in.</summary>
Public Class ExcelExportTests

    <Fact>
    Public Sub MaterialList_IsWrittenIntoTheCopyOfTheTemplate()
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        Dim sep As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
        Dim output As String = IO.Path.Combine(bin, "ListaMaterial")
        Dim before As String() = If(IO.Directory.Exists(output), IO.Directory.GetFiles(output), New String() {})

        ' The export reads which list the user chose from the list form.
        GetType(APWRMAT.frmEscolha).Assembly.GetType("APWRMAT.APPLICATION_Library").GetField("frm_ListaMat").SetValue(Nothing, New APWRMAT.frmListaMat)
        Dim table As New DataTable
        For Each c As String In {"COMPDES", "UNIDADE", "QUANT", "PRECOUNT", "PRECO", "INSUDES"}
            table.Columns.Add(c)
        Next
        table.Rows.Add("Cabo de cobre 10 mm²", "m", "12", "3.5", "42", "")
        table.Rows.Add("", "", "", "", "", "Isolador")
        table.Rows.Add("Haste de aterramento", "pç", "3", "20", "60", "")

        ' The shipped model: a title, and the column heads above row 13, where the rows go.
        Using frm As New APWRMAT.frmEscolha
            frm.DataTable_Report = table
            Dim result As Object = Nothing
            Assert.Empty(CloseModals(Sub() result = frm.RelatoExcel()))
            Assert.True(CBool(result))
        End Using
        Dim copy As String = IO.Directory.GetFiles(output, "Materiais_*.xls").Except(before).Single()
        Dim lines As String() = IO.File.ReadAllLines(copy)
        Assert.Equal("Lista de materiais", lines(0))
        Assert.Equal(String.Join(sep, "Cabo de cobre 10 mm²", "m", "12", "3.5", "42"), lines(12))
        ' The skipped row leaves row 14 empty.
        Assert.Equal(String.Join(sep, "Haste de aterramento", "pç", "3", "20", "60"), lines(14))
        IO.File.Delete(copy)
    End Sub

End Class
