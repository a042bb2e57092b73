''' <summary>
''' Rooms of the building automation: assigned to the objects picked, listed for the report.
''' </summary>
<Collection("Plugin")>
Public Class AutomacaoTests

    ''' <summary>
    ''' The shared constructor starts the plug-in once, before the first test of the class runs, so
    ''' every test below can open projects and show the plug-in's forms.
    ''' </summary>
    Shared Sub New()
        PluginStart()
    End Sub

    <Fact>
    Public Sub SelectionSetInfo_AssignsTheRoomChosenToTheObjectsPicked()
        ' Project 61 is opened first so that the rows with ID 61, which this test writes into the
        ' room table, belong to the project being worked on.
        OpenProject(61, "P1", "D1")
        ' Deleting before inserting leaves exactly one room named "Sala automação" for project 61,
        ' even after an earlier run that failed before its own cleanup.
        Exec("APOWER", "Delete From AELEAMB Where ID = 61")
        Exec("APOWER", "Insert Into AELEAMB (ID, DES_AMB) Values (61, ?)", "Sala automação")
        ' In the block's xdata, group code 1001 names the registered application "APWR" and the
        ' 1000 entries are its string fields. InsertBlock returns the block's handle, which is
        ' both the object picked below and the key looked up in the report.
        Dim Handle As String = InsertBlock("SAUT0005", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "000501")))

        ' Two handlers are given for frmAmbiente. The first picks the room and confirms. The
        ' second only closes the form if it is shown again.
        Dim Dialog As New Driver
        Dialog.On("frmAmbiente",
                  Sub(f)
                      ' Setting Text on a ListBox selects the item with that text, which is how
                      ' the room is chosen here.
                      Driver.Ctl(Of ListBox)(f, "lstAmbiente").Text = "Sala automação"
                      Driver.Click(f, "btnOk")
                  End Sub,
                  Sub(f) f.Close())
        ' SelectionSetInfo is found through the assembly that holds frmSetAmbiente, by the type
        ' name DraviRa.ModFramework. It is called as a shared method with a single empty string
        ' argument.
        Dim Selection = GetType(DraviRa.frmSetAmbiente).Assembly.GetType("DraviRa.ModFramework").GetMethod("SelectionSetInfo")
        ' Host.Run runs the call inside the CAD and passes Handle as input to the command.
        ' Dialog.Run wraps it so the forms opened on the way are handled by the handlers above.
        Dialog.Run(Sub() Host.Run(Sub() Selection.Invoke(Nothing, {""}), Handle))

        Dim Relato As New DraviRa.frmSetAmbiente
        ' The private report method is called on a fresh form with the arguments False, True. It
        ' returns a table with one row per object, keyed by the Handle column and giving the room
        ' in Ambiente.
        Dim Rs As DataTable = GetType(DraviRa.frmSetAmbiente).GetMethod("PrintAllObjects_AutomationOut", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Relato, {False, True})
        ' The form is disposed and the room row deleted before the assert, so a failing assert
        ' still leaves the database as it was found.
        Relato.Dispose()
        Exec("APOWER", "Delete From AELEAMB Where ID = 61")
        ' Single fails the test both when the block is missing from the report and when it appears
        ' more than once.
        Assert.Equal("Sala automação", Rs.Select("Handle = '" & Handle & "'").Single()("Ambiente"))
    End Sub

    ''' <summary>A text of the drawing picked as a room's name is saved, also where a listed room starts with it.</summary>
    <Fact>
    Public Sub Textos_SavesTheRoomNamedByTheTextPicked()
        OpenProject(61, "P1", "D1")
        Exec("APOWER", "Delete From AELEAMB Where ID = 61")
        Exec("APOWER", "Insert Into AELEAMB (ID, DES_AMB) Values (61, ?)", "Sala automação")
        Dim Handle As String
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Drawing()), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Texto As New DBText With {.TextString = "Sala"}
            Ms.AppendEntity(Texto)
            Tr.AddNewlyCreatedDBObject(Texto, True)
            Tr.Commit()
            Handle = Texto.Handle.ToString()
        End Using

        Dim Dialog As New Driver
        Dialog.On("frmAmbiente",
                  Sub(f) Driver.Ctl(Of ToolStrip)(f, "ToolStrip1").Items("btnTextos1").PerformClick(),
                  Sub(f) f.Close())
        Dialog.On("FrmInfo",
                  Sub(f)
                      Driver.Ctl(Of ListBox)(f, "lstReg").Text = "Sala"
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dim Selection = GetType(DraviRa.frmSetAmbiente).Assembly.GetType("DraviRa.ModFramework").GetMethod("SelectionSetInfo")
        Dialog.Run(Sub() Host.Run(Sub() Selection.Invoke(Nothing, {""}), Handle))

        Dim Salas As DataTable = Query("APOWER", "Select DES_AMB From AELEAMB Where ID = 61")
        Exec("APOWER", "Delete From AELEAMB Where ID = 61")
        Assert.Contains("Sala", Salas.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Sub

    ''' <summary>
    ''' The report by room as Apwr_AuRel opens it exports the outputs, then the inputs, into copies of
    ''' the shipped models: each export closes the dialog and the CAD takes the next command.
    ''' </summary>
    <Fact>
    Public Sub SetAmbiente_ExportsAndGivesTheCadBack()
        OpenProject(61, "P1", "D1")
        InsertBlock("SAUT6101", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "006101"), New TypedValue(1001, "APWR_TSAIDA"), New TypedValue(1000, "Relé 61")),
                    Attributes:={New AttributeReference With {.Tag = "009", .TextString = "C61"}, New AttributeReference With {.Tag = "030", .TextString = "r61"}})
        InsertBlock("SAUT6102", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "006102")),
                    Attributes:={New AttributeReference With {.Tag = "009", .TextString = "C62"}, New AttributeReference With {.Tag = "030", .TextString = "r62"}})
        Dim Pasta As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim Antes As String() = Directory.GetFiles(Pasta, "Automacao*_*.xls")

        Dim Dialog As New Driver
        Dialog.On("frmSetAmbiente",
                  Sub(f) Driver.Click(f, "btnExportar"),
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "optEntrada").Checked = True
                      Driver.Click(f, "btnExportar")
                  End Sub)
        Dim Saida As String = ""
        Dialog.Run(Sub() Saida = Host.Run(Sub()
                                              For Each Vez As Integer In {1, 2}
                                                  Call New DraviRa.frmSetAmbiente With {.UpdateLst_AmbienteSaida = False}.ShowDialog()
                                              Next
                                          End Sub, "(getvar ""CLAYER"")"))

        Dim Copias As String() = Directory.GetFiles(Pasta, "Automacao*_*.xls").Except(Antes).ToArray()
        Dim Linhas = Copias.ToDictionary(Function(c) Path.GetFileName(c).Split("_"c)(0), Function(c) File.ReadAllLines(c))
        For Each Copia As String In Copias
            File.Delete(Copia)
        Next
        Assert.Contains("(getvar ""CLAYER"")" & vbLf & """0""", Saida)
        Dim Sep As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
        Assert.Contains(String.Join(Sep, "r61", "Relé 61", "C61", "006101", ""), Linhas("AutomacaoOut"))
        Assert.Contains(String.Join(Sep, "r62", "", "C62", "006102", ""), Linhas("AutomacaoIn"))
    End Sub

    ''' <summary>An export that finds no objects leaves the report dialog open, so the user can go on.</summary>
    <Fact>
    Public Sub SetAmbiente_StaysOpenWhenTheExportFindsNoObjects()
        OpenProject(61, "P1", "D1")
        Dim Aberto As Boolean = False
        Dim Dialog As New Driver
        Dialog.On("frmSetAmbiente",
                  Sub(f) Driver.Click(f, "btnExportar"),
                  Sub(f)
                      Aberto = True
                      Driver.Click(f, "btnCancel")
                  End Sub)
        Using Vazio As New OwnDrawing()
            Dialog.Run(Sub() Host.Run(Sub() Call New DraviRa.frmSetAmbiente With {.UpdateLst_AmbienteSaida = False}.ShowDialog()))
        End Using

        Assert.Contains(Dialog.Messages, Function(m) m.Contains("Não foram encontrados objetos para a exportação"))
        Assert.True(Aberto)
    End Sub

End Class
