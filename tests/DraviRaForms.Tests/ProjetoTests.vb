''' <summary>
''' Clients and projects, opened by their commands through the CAD host.
''' </summary>
<Collection("Plugin")>
Public Class ProjetoTests

    <Fact>
    Public Sub CadastroCliente_SavesTheClientEnteredInTheForm()
        ' The project is opened and the plug-in started before the client table is emptied, so the
        ' row count checked below counts only what this run of the form saves.
        OpenProject(45, "P1", "D1")
        PluginStart()
        Reset("GALRAVAN", "GALRAVANCLI")

        Dim Dialog As New Driver
        ' The actions run on the form in the order listed: the first fills the name, city and
        ' e-mail and saves, and the second closes the form so the command returns and the table
        ' can be read.
        Dialog.On("frmClient",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDes_Nome").Text = "Construtora Alfa"
                      Driver.Ctl(Of TextBox)(f, "txtDES_CIDADE").Text = "Curitiba"
                      Driver.Ctl(Of TextBox)(f, "txtDES_EMAIL").Text = "obras@alfa.example"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        ' The command runs inside Dialog.Run, so the driver is there to handle frmClient when the
        ' command shows it.
        Dialog.Run(Sub() Host.Run("CadastroCliente"))

        Dim Cli As DataTable = Query("GALRAVAN", "Select * From GALRAVANCLI")
        Assert.Equal(1, Cli.Rows.Count)
        Assert.Equal("Construtora Alfa", Cli.Rows(0)("DES_NOME"))
        Assert.Equal("Curitiba", Cli.Rows(0)("DES_CIDADE"))
        Assert.Equal("obras@alfa.example", Cli.Rows(0)("DES_EMAIL"))
    End Sub

    <Fact>
    Public Sub CadastroCliente_TheClientDeletedLeavesTheFindList()
        OpenProject(45, "P1", "D1")
        PluginStart()
        Reset("GALRAVAN", "GALRAVANCLI")
        ' The client starts active with flag 'T'; the delete is expected to turn this flag into
        ' 'F' rather than remove the row.
        Exec("GALRAVAN", "Insert Into GalravanCli (ID_CLIENTE, DES_NOME, IDT_ATIVO) Values (931, 'Construtora Beta', 'T')")
        ' The client list as a new CAD session has it (not yet read).
        GetType(DraviRa.frmClient).GetField("mVar_Dt_GalravanCli", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)

        ' Listados collects the text of every item the find list holds after the delete, for the
        ' last assertion.
        Dim Listados As New List(Of String)
        Dim Dialog As New Driver
        ' The first action finds the client, picks 931, loads it and deletes it; the second runs
        ' the find again and records the list before closing.
        Dialog.On("frmClient",
                  Sub(f)
                      Driver.Click(f, "btnFindClient")
                      Driver.Ctl(Of ComboBox)(f, "cboClient").SelectedValue = 931
                      Driver.Click(f, "btnSelect")
                      Driver.Click(f, "btnDelete")
                  End Sub,
                  Sub(f)
                      Driver.Click(f, "btnFindClient")
                      Dim Lista As ComboBox = Driver.Ctl(Of ComboBox)(f, "cboClient")
                      Listados.AddRange(Lista.Items.Cast(Of Object)().Select(Function(i) Lista.GetItemText(i)))
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Host.Run("CadastroCliente"))

        ' The row is still present with IDT_ATIVO 'F', so the delete marks the client inactive,
        ' and the fresh find must leave it out of the list.
        Assert.Equal("F", Query("GALRAVAN", "Select IDT_ATIVO From GALRAVANCLI Where ID_CLIENTE = 931").Rows(0)(0))
        Assert.DoesNotContain("Construtora Beta", Listados)
    End Sub

    ''' <summary>
    ''' A new user's first run, from the program folder as installed: (Load_ApwrIni) opens the new
    ''' drawing dialog, where a client is registered and gets project 1 with its drawing (rows, cfg
    ''' files, the drawing saved by the commands sent to the CAD); (Apwr_New) adds a drawing to the
    ''' project picked in the tree and (Apwr_Open) opens the first one.
    ''' </summary>
    <Fact>
    Public Sub LoadApwrIni_FirstRun_CreatesTheFirstProjectAndItsDrawings()
        ' The project file is put back here and again at the end, so this test starts and leaves
        ' the program folder as installed.
        ProjectFileFixture.PutBack()
        Reset("GALRAVAN", "GALRAVANDES", "GALRAVANDEF", "GALRAVANCLI")
        ' A current project id of 0 marks the first run; the same table is expected to hold 1 at
        ' the end.
        Exec("APOWER", "Update TactualProject Set Id = 0")
        PluginLoad()

        Dim Dialog As New Driver
        ' The first action opens the client form, the second names project OBRA1 and drawing
        ' PLANTA1 and confirms, and the third picks the project in the tree and adds PLANTA2.
        Dialog.On("frmNovoDesenho",
                  Sub(f) Driver.Click(f, "btnCliente"),
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtProjeto").Text = "OBRA1"
                      Driver.Ctl(Of TextBox)(f, "txtDesenho").Text = "PLANTA1"
                      Driver.Click(f, "btnOk")
                  End Sub,
                  Sub(f)
                      Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "trvProjeto")
                      ' The tree's click handler is private, so it is invoked by reflection with a
                      ' left click on the first child of the first root node, the project just
                      ' created.
                      f.GetType().GetMethod("trvProjeto_NodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                          .Invoke(f, {Tree, New TreeNodeMouseClickEventArgs(Tree.Nodes(0).Nodes(0), MouseButtons.Left, 1, 0, 0)})
                      Driver.Ctl(Of TextBox)(f, "txtDesenho").Text = "PLANTA2"
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dialog.On("frmClient",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDes_Nome").Text = "Construtora Alfa"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dim Saida As String = ""
        ' Both command outputs are joined into Saida, so the ApwrInicial check passes whichever
        ' command prints it.
        Dialog.Run(Sub() Saida = Host.Run("(Load_ApwrIni)") & Host.Run("(Apwr_New)"))

        ' One project row, OBRA1 with ID 1, and both drawings carry the same ID 1, ordered by
        ' drawing name.
        Assert.Equal({"OBRA1|1"}, Query("GALRAVAN", "Select * From GALRAVANDEF").Rows.Cast(Of DataRow).Select(Function(r) r("PRJNOME") & "|" & r("ID")).ToArray())
        Assert.Equal({"PLANTA1|1", "PLANTA2|1"}, Query("GALRAVAN", "Select * From GALRAVANDES Where PRJNOME = 'OBRA1' Order By PRJDWGNOME").Rows.Cast(Of DataRow).Select(Function(r) r("PRJDWGNOME") & "|" & r("ID")).ToArray())
        Assert.Contains("Command: ApwrInicial", Saida)
        Assert.True(File.Exists(Path.Combine(AppFolder(), "OBRA1", "PLANTA1.cfg")))
        Assert.Equal("1", Ini("AppData", "AENGEPROJID", "Dratevio.cfg"))
        Assert.Equal(1, CInt(Query("APOWER", "Select Id From TactualProject").Rows(0)(0)))

        Host.Run("(Apwr_Open)", Path.Combine(AppFolder(), "OBRA1", "PLANTA1.dwg"))
        ' The file name is taken as the last part of the database file name after '/'.
        Assert.Equal("PLANTA1.dwg", Host.ActiveDocument.Database.Filename.Split("/"c).Last())
        Assert.Equal("PLANTA1", Ini("AppData", "AENGEDWG", "Dratevio.cfg"))
        ProjectFileFixture.PutBack()
    End Sub

End Class
