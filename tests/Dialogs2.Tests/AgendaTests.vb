Imports Xunit

''' <summary>
''' 027: the task schedule as 010 opens it (CDialogAgenda.DoModal(True)).
''' </summary>
Public Class AgendaTests
    Inherits BrazilianCulture

    <Fact>
    Public Sub DoModal_SavesTheTaskOfTheChosenDrawing()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "TTarefas")
        Reset("GALRAVAN", "GalravanDes", "GalravanDef")
        ' GALRAVAN registers project P1 with id 3 and its drawing D1, which the form lists once
        ' the project is chosen.
        Exec("GALRAVAN", "Insert Into GalravanDef (PrjTipo, PrjNome, Id) Values ('apwr', 'P1', 3)")
        Exec("GALRAVAN", "Insert Into GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, Id) Values ('P1', 'apwr', 'P1\D1.dwg', 'D1', 3)")

        Dim Dialog As New Driver
        Dialog.On("frmAgenda",
                  Sub(f)
                      ' The project is chosen again, which lists its drawings.
                      Driver.Ctl(Of ComboBox)(f, "cmbProjeto").SelectedIndex = -1
                      ' Going through -1 first makes index 0 a real change, so choosing the
                      ' project again fills cmbDesenho with D1.
                      Driver.Ctl(Of ComboBox)(f, "cmbProjeto").SelectedIndex = 0
                      ' Choosing the drawing is what puts the "(Desenho : D1) - " prefix on the
                      ' subject saved.
                      Driver.Ctl(Of ComboBox)(f, "cmbDesenho").SelectedItem = "D1"
                      Driver.Ctl(Of TextBox)(f, "txtAssunto").Text = "Rever"
                      Driver.Ctl(Of RichTextBox)(f, "txtDescricao").Text = "Rever quadros"
                      Driver.Click(f, "cmdAgendarTarefas")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' The handlers registered with an empty name answer the question boxes that come up, Yes
        ' or OK, one per box.
        Dialog.On("", AddressOf Yes, AddressOf Yes)
        Dialog.Run(Sub() Call New APWRSCH.CDialogAgenda().DoModal(True))

        Dim Row As DataRow = Query("APOWER", "Select Id, IdTarefa, Assunto, Descricao From TTarefas").Rows.Cast(Of DataRow).Single()
        ' Id is the project's 3, and IdTarefa is 1 because the table was emptied before this first
        ' task.
        Assert.Equal({"3", "1", "(Desenho : D1) - Rever", "Rever quadros"}, Row.ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    <Fact>
    Public Sub Consult_EditsAndDeletesTheTaskPicked()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "TTarefas")
        ' Dated today and not concluded, so the all-dates filter lists it as the grid's only row.
        Exec("APOWER", "Insert Into TTarefas (Id, IdTarefa, Data, Hora, Assunto, Descricao, Concluida) Values (3, 7, ?, '10:30:00', 'Rever', 'Rever quadros', False)", Date.Today)

        ' The task is listed (all dates) and picked in the grid, as a click on its select cell does.
        Dim Pick As Action(Of Form) = Sub(f)
                                          Driver.Ctl(Of RadioButton)(f, "rdoDtTodos").Checked = True
                                          Driver.Click(f, "btnConsultarFiltro")
                                          Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "GridConsult")
                                          ' The select column is found by its lower-cased name, so
                                          ' the casing of the column name does not matter.
                                          Dim Col As Integer = Grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Name.ToLower = "colselect").Index
                                          ' OnCellClick is protected, so it is invoked through
                                          ' reflection to raise CellClick on row 0 as a real click
                                          ' does.
                                          GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {New DataGridViewCellEventArgs(Col, 0)})
                                      End Sub
        Dim Edited As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmAgenda",
                  Sub(f)
                      Driver.Click(f, "cmdConsultarTarefas")
                      Pick(f)
                      Driver.Ctl(Of TextBox)(f, "txtAssunto").Text = "Rever já"
                      ' Saving after a pick changes that task, and it keeps IdTarefa 7, as Edited
                      ' shows.
                      Driver.Click(f, "cmdAgendarTarefas")
                  End Sub,
                  Sub(f)
                      ' Read between the two steps, so it holds the table after the edit and
                      ' before the delete.
                      Edited = String.Join(",", Query("APOWER", "Select IdTarefa, Assunto From TTarefas").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & r(1).ToString))
                      Driver.Click(f, "cmdConsultarTarefas")
                      Pick(f)
                      ' The delete needs the task picked again, because the consult is opened
                      ' afresh before it.
                      Driver.Click(f, "btnExcluir")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("", AddressOf Yes, AddressOf Yes, AddressOf Yes, AddressOf Yes, AddressOf Yes, AddressOf Yes)
        Dialog.Run(Sub() Call New APWRSCH.CDialogAgenda().DoModal(True))

        Assert.Equal("7 Rever já", Edited)
        Assert.Equal(0, Query("APOWER", "Select * From TTarefas").Rows.Count)
    End Sub

    ''' <summary>
    ''' Two tasks keyed in as a user types them (the date into the masked field that New clears),
    ''' the list consulted before (empty: no row to pick) and after.
    ''' </summary>
    <Fact>
    Public Sub DoModal_SavesTheTasksTypedAndListsThem()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "TTarefas")

        Dim Listed As New List(Of Integer)
        ' Opens the consult panel, lists all dates, records how many rows the grid shows and
        ' closes the panel.
        Dim Consult As Action(Of Form) = Sub(f)
                                             Driver.Click(f, "cmdConsultarTarefas")
                                             Driver.Ctl(Of RadioButton)(f, "rdoDtTodos").Checked = True
                                             Driver.Click(f, "btnConsultarFiltro")
                                             ' The first consult runs on the empty table, so 0
                                             ' rows, and the second after both tasks, so 2.
                                             Listed.Add(Driver.Ctl(Of DataGridView)(f, "GridConsult").Rows.Count)
                                             Driver.Click(f, "btnCloseConsult")
                                         End Sub
        ' btnNew clears the fields, the masked date among them, before each task is typed.
        Dim Clear As Action(Of Form) = Sub(f) Driver.Click(f, "btnNew")
        Dim Task As Func(Of String, Action(Of Form)) = Function(Keys) Sub(f)
                                                                          ' The date goes in as keystrokes into the focused
                                                                          ' mask, so "21122026" is typed as a user would type
                                                                          ' 21/12/2026.
                                                                          Driver.Ctl(Of MaskedTextBox)(f, "txtData").Focus()
                                                                          SendKeys.SendWait(Keys)
                                                                          Driver.Ctl(Of TextBox)(f, "txtAssunto").Text = "Rever"
                                                                          Driver.Ctl(Of RichTextBox)(f, "txtDescricao").Text = "Rever quadros"
                                                                          Driver.Click(f, "cmdAgendarTarefas")
                                                                      End Sub
        Dim Dialog As New Driver
        Dialog.On("frmAgenda", Consult, Clear, Task("21122026"), Clear, Task("22122026"), Consult, Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("", AddressOf Yes, AddressOf Yes, AddressOf Yes, AddressOf Yes, AddressOf Yes, AddressOf Yes)
        Dialog.Run(Sub() Call New APWRSCH.CDialogAgenda().DoModal(True))

        Assert.Equal({0, 2}, Listed)
        ' Visual Basic date literals are month/day/year, so #12/21/2026# is 21 December 2026,
        ' matching the keys typed above.
        Assert.Equal({#12/21/2026#, #12/22/2026#}, Query("APOWER", "Select Data From TTarefas Order By Data").Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0))).ToArray())
    End Sub

    ''' <summary>A task of drawing D-1 saved without a time, picked in the list and saved again.</summary>
    <Fact>
    Public Sub Consult_KeepsTheDrawingAndTheNoTimeOfTheTaskPicked()
        OpenProject(3, "P1", "D-1")
        Reset("APOWER", "TTarefas")
        Reset("GALRAVAN", "GalravanDes", "GalravanDef")
        Exec("GALRAVAN", "Insert Into GalravanDef (PrjTipo, PrjNome, Id) Values ('apwr', 'P1', 3)")
        Exec("GALRAVAN", "Insert Into GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, Id) Values ('P1', 'apwr', 'P1\D-1.dwg', 'D-1', 3)")
        ' Saved with time 00:00:00 and with the subject already carrying the drawing prefix.
        Exec("APOWER", "Insert Into TTarefas (Id, IdTarefa, Data, Hora, Assunto, Descricao, Concluida) Values (3, 7, ?, '00:00:00', '(Desenho : D-1) - Rever', 'Rever quadros', False)", Date.Today)

        Dim NoTime As Boolean
        Dim Dialog As New Driver
        Dialog.On("frmAgenda",
                  Sub(f)
                      ' The project is chosen again, which lists its drawings.
                      Driver.Ctl(Of ComboBox)(f, "cmbProjeto").SelectedIndex = -1
                      Driver.Ctl(Of ComboBox)(f, "cmbProjeto").SelectedIndex = 0
                      Driver.Click(f, "cmdConsultarTarefas")
                      Driver.Ctl(Of RadioButton)(f, "rdoDtTodos").Checked = True
                      Driver.Click(f, "btnConsultarFiltro")
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "GridConsult")
                      Dim Col As Integer = Grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Name.ToLower = "colselect").Index
                      GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {New DataGridViewCellEventArgs(Col, 0)})
                      ' Read right after the pick; for a task at 00:00:00 the test expects chkHora
                      ' ticked.
                      NoTime = Driver.Ctl(Of CheckBox)(f, "chkHora").Checked
                      Driver.Click(f, "cmdAgendarTarefas")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("", AddressOf Yes, AddressOf Yes)
        Dialog.Run(Sub() Call New APWRSCH.CDialogAgenda().DoModal(True))

        Assert.True(NoTime)
        ' Saving again keeps a single drawing prefix on the subject and keeps the time at
        ' 00:00:00.
        Assert.Equal({"(Desenho : D-1) - Rever", "00:00:00"}, Query("APOWER", "Select Assunto, Hora From TTarefas").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    ''' <summary>Answers Yes to the question box on top (and OK to a notice).</summary>
    Friend Shared Sub Yes(ByVal f As Form)
        ' Mnemonic ampersands are stripped before the text is compared, and First throws when
        ' neither button is there, which fails the test.
        f.Controls.OfType(Of Button)().First(Function(b) {"Yes", "OK"}.Contains(b.Text.Replace("&", ""))).PerformClick()
    End Sub

End Class
