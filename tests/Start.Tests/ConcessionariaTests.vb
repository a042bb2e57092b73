
''' <summary>
''' 015's utility editor, opened as 010's Load_Apwrcon opens it (CDialogConcessionaria.DoModal).
''' </summary>
Public Class ConcessionariaTests

    ''' <summary>
    ''' Opens the editor, does Act on it and closes it with Fechar, which writes the project's
    ''' utility into the Projeto.cfg of the program folder: that file is put back afterwards.
    ''' </summary>
    Private Shared Sub Abrir(ByVal Act As Action(Of Form))
        Dim Projeto As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Projeto.cfg")
        Dim Antes As String = If(IO.File.Exists(Projeto), IO.File.ReadAllText(Projeto), Nothing)
        Try
            Using d As New Dialogs(Function(f)
                                       If f.Name <> "frmConcessionaria" Then Return True
                                       Act(f)
                                       CType(f.Controls.Find("btnClose", True)(0), Button).PerformClick()
                                       Return False
                                   End Function)
                Call New APWRCON.CDialogConcessionaria().DoModal()
            End Using
        Finally
            If Antes Is Nothing Then IO.File.Delete(Projeto) Else IO.File.WriteAllText(Projeto, Antes)
        End Try
    End Sub

    ''' <summary>The only utility, 001 Copel, with one range.</summary>
    Private Shared Sub Copel()
        Banco.Exec("Delete From AeleCebr")
        Banco.Exec("Insert Into AeleCebr (CodCons, CebDesc, CebProc) Values (?, ?, ?)", "001", "Copel", "N")
        Banco.Exec("Insert Into AeleCons (CodCons, ConsTenFN, ConsTenFF, ConsSet, ConsEsqTip, ConsDeci, ConsPotDe, ConsPotAte) Values (?, 127, 220, ?, 1, ?, 0, 5000)", "001", "Estrela", "Carga Instalada(W)")
    End Sub

    ''' <summary>
    ''' Ticking "tensão" stores the utility's search mode "T" in AeleCebr.
    ''' </summary>
    <Fact>
    Public Sub ModoDeProcura_IsSavedInAeleCebr()
        Banco.Exec("Insert Into AeleCebr (CodCons, CebDesc, CebProc) Values (?, ?, ?)", "990", "0 Concessionária de teste", "N")
        Try
            Dim Selecionada As Object = Nothing
            Abrir(Sub(f)
                      Selecionada = CType(f.Controls.Find("lstCONCES", True)(0), ListBox).SelectedValue
                      Dim Tensao As CheckBox = f.Controls.Find("chkTensao", True)(0)
                      GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tensao, {EventArgs.Empty})
                  End Sub)

            Assert.Equal("990", Selecionada)
            Assert.Equal("T", Banco.Valor("Select CebProc From AeleCebr Where CodCons = ?", "990"))
        Finally
            Banco.Exec("Delete From AeleCebr Where CodCons = ?", "990")
        End Try
    End Sub

    ''' <summary>
    ''' On an empty table the first utility saved gets the code's first code, "001".
    ''' </summary>
    <Fact>
    Public Sub Nova_OnAnEmptyTableTakesTheFirstCode()
        Banco.Exec("Delete From AeleCebr")
        Try
            Abrir(Sub(f)
                      CType(f.Controls.Find("cmdNova", True)(0), Button).PerformClick()
                      CType(f.Controls.Find("txtCONCES", True)(0), TextBox).Text = "Copel"
                      CType(f.Controls.Find("cmdRenomear", True)(0), Button).PerformClick()
                  End Sub)

            Assert.Equal("001", Banco.Valor("Select CodCons From AeleCebr Where CebDesc = ?", "Copel"))
        Finally
            Banco.Exec("Delete From AeleCebr")
        End Try
    End Sub

    ''' <summary>
    ''' Two utilities added, the second renamed and the first deleted, the grid painted after each
    ''' step as the open dialog paints it (Mono's grid throws when re-bound while it sizes its
    ''' columns to their cells).
    ''' </summary>
    <Fact>
    Public Sub NovaRenomearApagar_WorkWithTheGridPainted()
        Banco.Exec("Delete From AeleCebr")
        Try
            Abrir(Sub(f)
                      Dim Clica = Sub(Nome As String) CType(f.Controls.Find(Nome, True)(0), Button).PerformClick()
                      Dim Descricao As TextBox = f.Controls.Find("txtCONCES", True)(0)
                      Dim Grade As DataGridView = f.Controls.Find("tdgConces", True)(0)
                      For Each Nome As String In {"Copel", "Cemig"}
                          Clica("cmdNova") : Descricao.Text = Nome : Clica("cmdRenomear") : Grade.Refresh()
                      Next
                      Descricao.Text = "Cemig MG" : Clica("cmdRenomear") : Grade.Refresh()
                      CType(f.Controls.Find("lstCONCES", True)(0), ListBox).SelectedIndex = 0
                      Clica("cmdApagarC") : Grade.Refresh()
                  End Sub)

            Assert.Equal("Cemig MG", Banco.Valor("Select CebDesc From AeleCebr Where CodCons = ?", "002"))
            Assert.Null(Banco.Valor("Select CebDesc From AeleCebr Where CodCons = ?", "001"))
        Finally
            Banco.Exec("Delete From AeleCebr")
            Banco.Exec("Delete From AeleCons")
        End Try
    End Sub

    ''' <summary>
    ''' Deleting the last utility empties the form: its name and its grid (the list left empty).
    ''' </summary>
    <Fact>
    Public Sub Apagar_TheLastUtilityClearsTheForm()
        Copel()
        Try
            Dim Restam As String = Nothing
            Abrir(Sub(f)
                      CType(f.Controls.Find("cmdApagarC", True)(0), Button).PerformClick()
                      Restam = f.Controls.Find("txtCONCES", True)(0).Text & "|" & CType(f.Controls.Find("tdgConces", True)(0), DataGridView).Rows.Count
                  End Sub)

            Assert.Equal("|0", Restam)
            Assert.Null(Banco.Valor("Select CebDesc From AeleCebr Where CodCons = ?", "001"))
        Finally
            Banco.Exec("Delete From AeleCebr")
            Banco.Exec("Delete From AeleCons")
        End Try
    End Sub

    ''' <summary>
    ''' A phase and a neutral section typed with the decimal comma, under Brazilian settings, are saved
    ''' as typed when the utility is saved.
    ''' </summary>
    <Fact>
    Public Sub Renomear_SavesTheRangesSectionsTypedWithADecimalComma()
        Copel()
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Abrir(Sub(f)
                      Dim Grade As DataGridView = f.Controls.Find("tdgConces", True)(0)
                      Grade.Rows(0).Cells("CONSFAS").Value = "2,5"
                      Grade.Rows(0).Cells("CONSNEU").Value = "2,5"
                      CType(f.Controls.Find("cmdRenomear", True)(0), Button).PerformClick()
                  End Sub)

            Assert.Equal(2.5, CDbl(Banco.Valor("Select ConsFas From AeleCons Where CodCons = ?", "001")))
            Assert.Equal(2.5, CDbl(Banco.Valor("Select ConsNeu From AeleCons Where CodCons = ?", "001")))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            Banco.Exec("Delete From AeleCebr")
            Banco.Exec("Delete From AeleCons")
        End Try
    End Sub

    ''' <summary>
    ''' A save that fails on a range (a negative number of breakers) puts the utility's ranges back,
    ''' in the database and in the grid.
    ''' </summary>
    <Fact>
    Public Sub Renomear_AFailedSaveKeepsTheRangesInTheGrid()
        Copel()
        Try
            Dim Linhas As Integer = -1
            Abrir(Sub(f)
                      Dim Grade As DataGridView = f.Controls.Find("tdgConces", True)(0)
                      Grade.Rows(0).Cells("CONSNDIS").Value = "-1"
                      CType(f.Controls.Find("cmdRenomear", True)(0), Button).PerformClick()
                      Linhas = Grade.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                  End Sub)

            Assert.Equal(1, Linhas)
            Assert.Equal(1, CInt(Banco.Valor("Select Count(*) From AeleCons Where CodCons = ?", "001")))
        Finally
            Banco.Exec("Delete From AeleCebr")
            Banco.Exec("Delete From AeleCons")
        End Try
    End Sub

    ''' <summary>
    ''' The panel's Salvar adds a range row to the loaded utility's grid, saved with the utility.
    ''' </summary>
    <Fact>
    Public Sub NovaFaixa_AddsARowThatIsSaved()
        Copel()
        Try
            Abrir(Sub(f)
                      GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls.Find("btnSaveReg", True)(0), {EventArgs.Empty})
                      CType(f.Controls.Find("cmdRenomear", True)(0), Button).PerformClick()
                  End Sub)

            Assert.Equal(2, CInt(Banco.Valor("Select Count(*) From AeleCons Where CodCons = ?", "001")))
        Finally
            Banco.Exec("Delete From AeleCebr")
            Banco.Exec("Delete From AeleCons")
        End Try
    End Sub

    ''' <summary>
    ''' A range typed over another range of the utility on the same basis is refused, and its bounds
    ''' are zeroed for new values.
    ''' </summary>
    <Fact>
    Public Sub Grade_RefusesARangeTypedOverAnotherOfTheSameBasis()
        Banco.Exec("Delete From AeleCebr")
        Banco.Exec("Insert Into AeleCebr (CodCons, CebDesc, CebProc) Values (?, ?, ?)", "001", "Copel", "N")
        For Each Faixa As Integer() In {({0, 5000}), ({6000, 10000})}
            Banco.Exec("Insert Into AeleCons (CodCons, ConsTenFN, ConsTenFF, ConsSet, ConsEsqTip, ConsDeci, ConsPotDe, ConsPotAte) Values (?, 127, 220, ?, 1, ?, ?, ?)", "001", "Estrela", "Carga Instalada(W)", Faixa(0), Faixa(1))
        Next
        Try
            Dim Ate As Object = Nothing
            Abrir(Sub(f)
                      Dim Grade As DataGridView = f.Controls.Find("tdgConces", True)(0)
                      Dim Linha As DataGridViewRow = Grade.Rows.Cast(Of DataGridViewRow).First(Function(r) CDbl(r.Cells("CONSPOTDE").Value) = 6000)
                      Grade.CurrentCell = Linha.Cells("CONSPOTDE")
                      Grade.BeginEdit(True)
                      Grade.EditingControl.Text = "3000"
                      Grade.EndEdit()
                      Ate = Linha.Cells("CONSPOTATE").Value
                  End Sub)

            Assert.Equal(0.0, CDbl(Ate))
        Finally
            Banco.Exec("Delete From AeleCebr")
            Banco.Exec("Delete From AeleCons")
        End Try
    End Sub

End Class
