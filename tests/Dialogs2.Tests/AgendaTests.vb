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
        Exec("GALRAVAN", "Insert Into GalravanDef (PrjTipo, PrjNome, Id) Values ('apwr', 'P1', 3)")
        Exec("GALRAVAN", "Insert Into GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, Id) Values ('P1', 'apwr', 'P1\D1.dwg', 'D1', 3)")

        Dim Dialog As New Driver
        Dialog.On("frmAgenda",
                  Sub(f)
                      ' The project is chosen again, which lists its drawings.
                      Driver.Ctl(Of ComboBox)(f, "cmbProjeto").SelectedIndex = -1
                      Driver.Ctl(Of ComboBox)(f, "cmbProjeto").SelectedIndex = 0
                      Driver.Ctl(Of ComboBox)(f, "cmbDesenho").SelectedItem = "D1"
                      Driver.Ctl(Of TextBox)(f, "txtAssunto").Text = "Rever"
                      Driver.Ctl(Of RichTextBox)(f, "txtDescricao").Text = "Rever quadros"
                      Driver.Click(f, "cmdAgendarTarefas")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("", AddressOf Yes, AddressOf Yes)
        Dialog.Run(Sub() Call New APWRSCH.CDialogAgenda().DoModal(True))

        Dim Row As DataRow = Query("APOWER", "Select Id, IdTarefa, Assunto, Descricao From TTarefas").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"3", "1", "(Desenho : D1) - Rever", "Rever quadros"}, Row.ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    ''' <summary>Answers Yes to the question box on top (and OK to a notice).</summary>
    Friend Shared Sub Yes(ByVal f As Form)
        f.Controls.OfType(Of Button)().First(Function(b) {"Yes", "OK"}.Contains(b.Text.Replace("&", ""))).PerformClick()
    End Sub

End Class
