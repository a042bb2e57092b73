Imports System.IO
Imports Xunit

''' <summary>
''' 017: demand calculation (CDialogCalculoDemanda.DoModal), from the apartments of the project to
''' the table file the plug-in prints (Layout1.txt, return code 2).
''' </summary>
Public Class DemandaTests

    <Fact>
    Public Sub DoModal_ByApartmentArea_WritesDemandAndFeederSize()
        OpenProject(7, "P1", "D1")
        Kernel32.WritePrivateProfileString("DIMENSIONAMENTO", "CONCESSIONARIA", "C1", Path.Combine(AppFolder(), "Projeto.cfg"))
        Reset("APOWER", "AELEAPTO", "AELECONS")
        Exec("APOWER", "Insert Into AELEAPTO (ID, AREA, QUANTIDADE) Values (?, ?, ?)", 7, 80, 4)
        Exec("APOWER", "Insert Into AELEAPTO (ID, AREA, QUANTIDADE) Values (?, ?, ?)", 7, 60, 2)
        Exec("APOWER", "Insert Into AELEAPTO (ID, AREA, QUANTIDADE) Values (?, ?, ?)", 8, 99, 9)
        For Each Row As Object() In {New Object() {20000, 70, 16, 32, 25}, New Object() {30000, 100, 25, 40, 32}, New Object() {15000, 50, 10, 25, 20}}
            Exec("APOWER", "Insert Into AELECONS (CODCONS, CONSDECI, CONSESQTIP, CONSPOTATE, CONSDIS, CONSFAS, CONSELEP, CONSELEA) Values ('C1', 'Demanda(VA)', '3', ?, ?, ?, ?, ?)", Row)
        Next
        Dim Layout As String = Path.Combine(AppFolder(), "Layout1.txt")
        File.Delete(Layout)

        Dim Dialog As New Driver
        Dialog.On("frmCalcDem",
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "opcArea").Checked = True
                      Dim Aptos As DataTable = DirectCast(Driver.Ctl(Of DataGridView)(f, "dgvAptos").DataSource, DataTable)
                      Aptos.Rows(0)("FF") = 4 : Aptos.Rows(0)("FA") = 2
                      Aptos.Rows(1)("FF") = 2 : Aptos.Rows(1)("FA") = 1.5
                      Driver.Ctl(Of TextBox)(f, "txtFator1Area").Text = "1"
                      Driver.Ctl(Of TextBox)(f, "txtFator2").Text = "1"
                      Driver.Ctl(Of TextBox)(f, "txtDemCondominio").Text = "5"
                      Driver.Click(f, "cmdCalcular")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdDesenho"))
        Dialog.On("frmDesenho", Sub(f) Driver.Click(f, "cmdInserir"))

        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRDEM.CDialogCalculoDemanda().DoModal())

        Assert.Equal(2, Result)
        Dim Text As String = File.ReadAllText(Layout, System.Text.Encoding.Default)
        ' D(apto) = 1 x 4 x 2 + 1 x 2 x 1,5 = 11 kVA; D(cond) = 1 x 5 = 5 kVA.
        Assert.Contains("D(apto) = 11", Text)
        Assert.Contains("Demanda = 16 kVA", Text)
        ' The smallest rating of the utility that covers 16000 VA.
        Assert.Contains("ALIMENTADOR 16 mm²", Text)
        Assert.Contains("PROTEÇÃO GERAL : 70A", Text)
    End Sub

End Class
