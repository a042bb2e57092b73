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
        ' Names the utility C1, whose AELECONS rows give the feeder ratings.
        Kernel32.WritePrivateProfileString("DIMENSIONAMENTO", "CONCESSIONARIA", "C1", Path.Combine(AppFolder(), "Projeto.cfg"))
        Reset("APOWER", "AELEAPTO", "AELECONS")
        Exec("APOWER", "Insert Into AELEAPTO (ID, AREA, QUANTIDADE) Values (?, ?, ?)", 7, 80, 4)
        Exec("APOWER", "Insert Into AELEAPTO (ID, AREA, QUANTIDADE) Values (?, ?, ?)", 7, 60, 2)
        ' The row for project 8 must be ignored, because the open project is 7.
        Exec("APOWER", "Insert Into AELEAPTO (ID, AREA, QUANTIDADE) Values (?, ?, ?)", 8, 99, 9)
        ' Each row is a rating in VA, the protection, then conductor sizes. The ratings are out of
        ' order, so the choice cannot rest on insert order: 15000 VA is too small for 16000 VA,
        ' and 20000 VA is the smallest that covers it, giving 70 A and 16 mm².
        For Each Row As Object() In {New Object() {20000, 70, 16, 32, 25}, New Object() {30000, 100, 25, 40, 32}, New Object() {15000, 50, 10, 25, 20}}
            Exec("APOWER", "Insert Into AELECONS (CODCONS, CONSDECI, CONSESQTIP, CONSPOTATE, CONSDIS, CONSFAS, CONSELEP, CONSELEA) Values ('C1', 'Demanda(VA)', '3', ?, ?, ?, ?, ?)", Row)
        Next
        Dim Layout As String = Path.Combine(AppFolder(), "Layout1.txt")
        ' Deleted first, so the checks read only this run's file.
        File.Delete(Layout)

        Dim Dialog As New Driver
        Dialog.On("frmCalcDem",
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "opcArea").Checked = True
                      Dim Aptos As DataTable = DirectCast(Driver.Ctl(Of DataGridView)(f, "dgvAptos").DataSource, DataTable)
                      ' Factors per grid row: the 80 m² row gets 4 and 2, and the 60 m² row gets 2
                      ' and 1.5.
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
        ' 11 kVA for the apartments plus 5 kVA for the building gives 16 kVA.
        Assert.Contains("Demanda = 16 kVA", Text)
        ' The smallest rating of the utility that covers 16000 VA.
        Assert.Contains("ALIMENTADOR 16 mm²", Text)
        Assert.Contains("PROTEÇÃO GERAL : 70A", Text)
    End Sub

    <Fact>
    Public Sub DoModal_ByApartmentArea_WithDecimalComma_SizesTheFeederByTheDemand()
        OpenProject(7, "P1", "D1")
        Kernel32.WritePrivateProfileString("DIMENSIONAMENTO", "CONCESSIONARIA", "C1", Path.Combine(AppFolder(), "Projeto.cfg"))
        Reset("APOWER", "AELEAPTO", "AELECONS")
        Exec("APOWER", "Insert Into AELEAPTO (ID, AREA, QUANTIDADE) Values (?, ?, ?)", 7, 80, 4)
        For Each Row As Object() In {New Object() {20000, 70, 16, 32, 25}, New Object() {200000, 400, 95, 85, 65}}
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
                      Driver.Ctl(Of TextBox)(f, "txtFator1Area").Text = "1"
                      Driver.Ctl(Of TextBox)(f, "txtFator2").Text = "1"
                      ' Text with a decimal comma, read under the pt-BR culture set below.
                      Driver.Ctl(Of TextBox)(f, "txtDemCondominio").Text = "5,0005"
                      Driver.Click(f, "cmdCalcular")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdDesenho"))
        Dialog.On("frmDesenho", Sub(f) Driver.Click(f, "cmdInserir"))

        ' A Brazilian desktop: decimal comma, dot between thousands.
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Dialog.Run(Sub() Call New APWRDEM.CDialogCalculoDemanda().DoModal())
        Finally
            ' Put back in Finally, so later tests do not run under pt-BR.
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try

        ' D = 1 x 4 x 2 + 1 x 5,0005 = 13,0005 kVA: the rating of 20000 VA covers it.
        Dim Text As String = File.ReadAllText(Layout, System.Text.Encoding.Default)
        ' 13.0005 kVA fits the 20000 VA rating. If the comma were dropped, 50005 would be read and
        ' the demand would exceed the 200000 VA rating.
        Assert.Contains("ALIMENTADOR 16 mm²", Text)
        Assert.Contains("PROTEÇÃO GERAL : 70A", Text)
    End Sub

    <Fact>
    Public Sub DoModal_ByPanels_ListsThePanelsSummedAndAddsTheirDemands()
        OpenProject(7, "P1", "D1")
        Reset("APOWER", "AELEAPTO")
        ' Only project 7's circuits are cleared, here and again after the run.
        Exec("APOWER", "Delete From AELECIR Where ID = 7")
        ' The sizing writes a sum row (CIRCOD "SOMA") per panel after its circuits.
        For Each Row As Object() In {New Object() {"QD1", "SOMA", 12000, 0.8, 9600}, New Object() {"QD1", "1", 2000, 1, 2000}, New Object() {"QD2", "SOMA", 5000, 1, 5000}}
            Exec("APOWER", "Insert Into AELECIR (ID, CIRQDC, CIRCOD, CIRPOTVA, CIRFD, CIRDEM) Values (7, ?, ?, ?, ?, ?)", Row)
        Next

        Dim Quadros As New List(Of String)
        Dim Demanda As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmCalcDem",
                  Sub(f)
                      Dim Lista As ListBox = Driver.Ctl(Of ListBox)(f, "lstQuadros")
                      ' The panels are read before any are added, so the list shows each panel
                      ' once.
                      Quadros.AddRange(Lista.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
                      For i As Integer = 0 To Lista.Items.Count - 1
                          Lista.SelectedIndex = i
                          Driver.Click(f, "cmdAdicionar")
                      Next
                      Driver.Ctl(Of TextBox)(f, "txtFator1Cargas").Text = "1"
                      Driver.Click(f, "cmdCalcular")
                      Demanda = Driver.Ctl(Of Label)(f, "lblDemanda").Text
                      ' No step follows, so closing the form ends the modal dialog.
                      f.Close()
                  End Sub)
        Dialog.Run(Sub() Call New APWRDEM.CDialogCalculoDemanda().DoModal())
        Exec("APOWER", "Delete From AELECIR Where ID = 7")

        Assert.Equal({"QD1", "QD2"}, Quadros.ToArray())
        ' 9600 + 5000 = 14600, formatted with two decimals in the current culture.
        Assert.Equal("Demanda : " & String.Format("{0:N2}", 9600 + 5000), Demanda)
    End Sub

End Class
