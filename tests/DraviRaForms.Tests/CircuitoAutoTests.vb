''' <summary>
''' The automatic circuit set-up (frmCircuitoAuto), opened by the Lisp CircuitoAuto_CreatePathTree
''' once the conduit map (CircuitoAuto_CreateTree) and the circuit of each object (MapCircuit_Object)
''' are loaded.
''' </summary>
<Collection("Plugin")>
Public Class CircuitoAutoTests

    ''' <summary>A block of the drawing; returns its handle.</summary>
    Private Shared Function Simbolo(ByVal Tr As Transaction, ByVal Ms As BlockTableRecord) As String
        Dim Br As New BlockReference(Point3d.Origin, Ms.ObjectId)
        Ms.AppendEntity(Br)
        Tr.AddNewlyCreatedDBObject(Br, True)
        Return Br.Handle.ToString()
    End Function

    ''' <summary>A conduit: its polyline in a group carrying panel Q1 and the handles of the objects at both ends; returns the group's handle.</summary>
    Private Shared Function Conduto(ByVal Tr As Transaction, ByVal Ms As BlockTableRecord, ByVal Db As Database, ByVal De As String, ByVal Para As String) As String
        Dim Tubo As New Polyline()
        Tubo.AddVertexAt(0, New Point2d(0, 0), 0, 0, 0)
        Tubo.AddVertexAt(1, New Point2d(3000, 0), 0, 0, 0)
        Ms.AppendEntity(Tubo)
        Tr.AddNewlyCreatedDBObject(Tubo, True)
        Dim Grupo As New Group("", True)
        CType(Tr.GetObject(Db.GroupDictionaryId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite), DBDictionary).SetAt("AENGETUB" & Tubo.Handle.ToString, Grupo)
        Tr.AddNewlyCreatedDBObject(Grupo, True)
        Grupo.Append(Tubo.ObjectId)
        Grupo.XData = New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9360"), New TypedValue(1000, "936001"), New TypedValue(1000, "Q1"),
                                       New TypedValue(1005, De), New TypedValue(1005, Para))
        Return Grupo.Handle.ToString()
    End Function

    ''' <summary>
    ''' Panel Q feeds socket S1 through conduit G1, S1 feeds socket S2 through G2, all on circuit C1: the
    ''' Lisp maps them and opens the dialog, which takes the step given; returns what goes back to the script.
    ''' </summary>
    Friend Shared Function Traca(ByVal Passo As Action(Of Form)) As String
        Dim Db As Database = Host.ActiveDocument.Database
        Dim Q, S1, S2, G1, G2 As String
        Using Tr As Transaction = Db.TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Db), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Q = Simbolo(Tr, Ms) : S1 = Simbolo(Tr, Ms) : S2 = Simbolo(Tr, Ms)
            G1 = Conduto(Tr, Ms, Db, Q, S1) : G2 = Conduto(Tr, Ms, Db, S1, S2)
            Tr.Commit()
        End Using

        Dim Saida As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmCircuitoAuto", Passo)
        Dialog.Run(Sub() Saida = Host.Run(
            "(CircuitoAuto_CreateTree ""0"" """ & Q & """ ""C1"" ""T"" ""N|"" """ & G1 & "|C1"")",
            "(CircuitoAuto_CreateTree ""1"" """ & S1 & """ ""C1"" ""T"" ""N|"" """ & G2 & "|C1"")",
            "(CircuitoAuto_CreateTree ""1.1"" """ & S2 & """ ""C1"" ""T"" ""N|"")",
            "(MapCircuit_Object """ & S1 & "@C1"" """ & S2 & "@C1"")",
            "(CircuitoAuto_CreatePathTree """ & G1 & """ """ & G2 & """)"))

        Assert.Empty(Dialog.Messages)
        Return Saida
    End Function

    <Fact>
    Public Sub CreatePathTree_WritesThePhasesGroundAndConductorChosenForTheCircuit()
        OpenProject(93, "P1", "CIRC")
        PluginStart()
        Dim Arquivo As String = Path.Combine(AppFolder(), "P1", "QUAD_TER_CIRC.dat")
        File.Delete(Arquivo)
        Dim Saida As String = Traca(Sub(f)
                                        Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "GridRegister")
                                        Assert.Equal("C1", Grid.Rows(0).Cells(1).Value)
                                        ' The conductors of the shipped catalogue, the first one as the default.
                                        Assert.Equal("060001", Grid.Rows(0).Cells("cboCondutor").Value)
                                        Assert.Equal({"Fase-Fase", "Fase-Neutro"}, Driver.Ctl(Of ComboBox)(f, "cboFase").Items.Cast(Of String)())
                                        Driver.Ctl(Of ComboBox)(f, "cboTerra").SelectedIndex = 1
                                        Driver.Click(f, "btnSave")
                                    End Sub)

        ' Circuit|phases|section|neutral|section|ground|section|conductor, returned to the drawing script.
        Assert.Contains("(""C1"" ""2"" ""2.5"" ""0"" ""2.5"" ""1"" ""2.5"" ""060001"")", Saida)
        Assert.Equal({"Q1|C1|2F|0N|1T|0R|"}, File.ReadAllLines(Arquivo).Where(Function(l) l <> "").ToArray())
    End Sub

    ''' <summary>In selection mode (USERS5 "SELECAO|circuit", as the drawing script sets it) the dialog lists the circuit named.</summary>
    <Fact>
    Public Sub CreatePathTree_ListsTheCircuitNamed_InSelectionMode()
        OpenProject(93, "P1", "CIRC")
        PluginStart()
        Dim Users5 As Object = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERS5")
        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("USERS5", "SELECAO|C1")
        Dim Circuitos As String() = Nothing
        Try
            Traca(Sub(f)
                      Circuitos = Driver.Ctl(Of DataGridView)(f, "GridRegister").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
                      Driver.Click(f, "btnCancel")
                  End Sub)
        Finally
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("USERS5", Users5)
        End Try

        Assert.Equal({"C1"}, Circuitos)
    End Sub

End Class

''' <summary>
''' The same dialog under Brazilian settings, as its users run it.
''' </summary>
<Collection("Plugin")>
Public Class CircuitoAutoBrazilianTests
    Inherits BrazilianCulture

    ''' <summary>The ground's default section comes back as 2,5, the phase's and neutral's typed 4 and 1,5 as typed.</summary>
    <Fact>
    Public Sub CreatePathTree_ReturnsTheDefaultAndTypedSections_UnderBrazilianSettings()
        OpenProject(93, "P1", "CIRC")
        PluginStart()
        Dim Saida As String = CircuitoAutoTests.Traca(Sub(f)
                                                          Dim Linha As DataGridViewRow = Driver.Ctl(Of DataGridView)(f, "GridRegister").Rows(0)
                                                          Linha.Cells(3).Value = "4" : Linha.Cells(5).Value = "1,5"
                                                          Driver.Click(f, "btnSave")
                                                      End Sub)

        Assert.Contains("(""C1"" ""2"" ""4"" ""0"" ""1,5"" ""1"" ""2,5"" ""060001"")", Saida)
    End Sub

End Class
