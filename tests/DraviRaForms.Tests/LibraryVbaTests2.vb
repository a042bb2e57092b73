''' <summary>
''' Lisp functions of the plug-in that work on the drawing, run through the CAD host.
''' </summary>
<Collection("Plugin")>
Public Class LibraryVbaTests2

    Shared Sub New()
        ' Runs once for the class, before its first test.
        PluginStart()
    End Sub

    <Fact>
    Public Sub EditBlock_SeloLsp_FillsTheTitleBlockFromTheDrawingSettings()
        OpenProject(63, "P1", "SELO")
        Dim Cfg As String = Path.Combine(AppFolder(), "P1", "SELO.cfg")
        ' The cfg is written before the plug-in starts again at the next step.
        File.WriteAllText(Cfg, "[GENERAL]" & vbCrLf & "TITULO=Residência Silva" & vbCrLf)
        PluginStart()
        ' FOLHA is a tag of the block that the drawing settings do not fill.
        Dim Handle As String = InsertBlock("SELO93", Nothing, Attributes:={New AttributeReference With {.Tag = "FOLHA", .TextString = "-"},
                                                                          New AttributeReference With {.Tag = "TITULO", .TextString = "-"}})

        Host.Run("(EditBlock_SeloLsp """ & Handle & """ ""SELO93"")")
        File.Delete(Cfg)

        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Selo As BlockReference = Tr.GetObject(Drawing().GetObjectId(False, New Handle(Convert.ToInt64(Handle, 16)), 0), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            ' Single throws unless exactly one TITULO attribute exists.
            Dim Titulo As AttributeReference = Selo.AttributeCollection.Cast(Of ObjectId)().Select(Function(i) DirectCast(Tr.GetObject(i, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), AttributeReference)).Single(Function(a) a.Tag = "TITULO")
            Assert.Equal("Residência Silva", Titulo.TextString)
        End Using
    End Sub

    <Fact>
    Public Sub ValidateUsers_SetsTheUnitFactorOfTheDrawingInCentimetres_UnderBrazilianSettings()
        OpenProject(63, "P1", "UNID")
        Dim Cfg As String = Path.Combine(AppFolder(), "P1", "UNID.cfg")
        File.WriteAllText(Cfg, "[DRAWING]" & vbCrLf & "UNIDADE_MEDIDA=CM" & vbCrLf & "ESCALA=50" & vbCrLf)
        Dim R2 As Object = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
        Dim R3 As Object = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")
        ' USERR2 and USERR3 are saved above and zeroed here, so the value read back is set by
        ' ValidateUsers. Both are restored in Finally.
        Host.Run("(setvar ""USERR2"" 0.0)", "(setvar ""USERR3"" 0.0)")
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' pt-BR uses a comma as decimal separator, the setting this test runs under.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Dim Fator As Object
        Try
            Host.Run("(ValidateUsers)")
            Fator = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("USERR2", R2)
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("USERR3", R3)
            File.Delete(Cfg)
        End Try

        ' 0.1 is compared to 6 decimal places.
        Assert.Equal(0.1, CDbl(Fator), 6)
    End Sub

    <Fact>
    Public Sub ReturnQdc_ListPot_ReturnsTheCircuitsAndPowersOfThePanelNamed()
        ' The class lists the panel (002), circuit (001), power (004), factor (005) and voltage (007).
        Exec("APOWER", "Delete From ApwrPropClas Where CodClas = '9312'")
        Exec("APOWER", "Insert Into ApwrPropClas (CodClas, Des_Field) Values ('9312', '002|001|004|005|007')")
        ' Two blocks are on panel QD9312 and one is on QD9313, which must not appear in the
        ' result.
        For Each Campos As String() In {({"QD9312", "C1", "1000", "0.92", "127"}), ({"QD9312", "C2", "600", "1", "220"}), ({"QD9313", "C1", "1500", "1", "220"})}
            ' After the app name, class and code, the five values follow in the order Des_Field
            ' lists.
            InsertBlock("S931201", New ResultBuffer({New TypedValue(1001, "APWR"), New TypedValue(1000, "9312"), New TypedValue(1000, "931201")}.Concat(Campos.Select(Function(c) New TypedValue(1000, c))).ToArray()))
        Next

        Dim Lista As String = Host.Run("(ReturnQdc_ListPot ""QD9312"")")
        Dim ListaS As String = Host.Run("(ReturnQdc_ListPotS ""QD9312"")")
        Exec("APOWER", "Delete From ApwrPropClas Where CodClas = '9312'")

        ' C1 gives 1000 × 0.92 = 920.0 beside 1000.0 and 127.0. C2 gives 600 × 1 = 600.0.
        Assert.Contains("((""C1"" 920.0 1000.0 127.0) (""C2"" 600.0 600.0 220.0))", Lista)
        ' The S variant returns the two powers as strings with two decimals, and the voltage stays
        ' a number.
        Assert.Contains("((""C1"" ""920.00"" ""1000.00"" 127.0) (""C2"" ""600.00"" ""600.00"" 220.0))", ListaS)
    End Sub

    <Fact>
    Public Sub Load_ApwrLMat_ReadLegenda_DrawsTheLegendOfThePhotovoltaicSymbols()
        ' A module of the shipped photovoltaic class (FtV_ListClass), drawn as its block.
        InsertBlock("FTV01", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0900"), New TypedValue(1000, "000009")))
        ' A photovoltaic conduit adds its note row below the symbols.
        InsertBlock("T930101", New ResultBuffer(New TypedValue(1001, "APWR_FTVTUB"), New TypedValue(1000, "CB1")))

        ' "50,50" is passed as further input after the call.
        Host.Run("(Load_ApwrLMat_ReadLegenda)", "50,50")

        Dim Textos As New List(Of String)
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Bt As BlockTable = Tr.GetObject(Drawing().BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            ' Model space and the current space are both searched for tables.
            For Each Space As ObjectId In {Bt(BlockTableRecord.ModelSpace), Drawing().CurrentSpaceId}
                For Each Id As ObjectId In DirectCast(Tr.GetObject(Space, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), BlockTableRecord)
                    Dim Tabela As Table = TryCast(Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Table)
                    If Tabela Is Nothing Then Continue For
                    For R As Integer = 0 To Tabela.Rows.Count - 1
                        For C As Integer = 0 To Tabela.Columns.Count - 1
                            ' Every cell's text is collected, so the assertions do not depend on
                            ' row or column positions.
                            Textos.Add(Tabela.Cells(R, C).TextString)
                        Next
                    Next
                Next
            Next
        End Using
        Assert.Contains("Módulo fotovoltaico", Textos)
        Assert.Contains("Representação de tubulação - Fotovoltaico", Textos)
    End Sub

    ''' <summary>
    ''' With NewColor 0 the layer is only read. The record is opened for write in both cases, and
    ''' the index returned is the one after any change.
    ''' </summary>
    Private Shared Function LayerColor(ByVal Name As String, Optional ByVal NewColor As Short = 0) As Short
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Lt As LayerTable = Tr.GetObject(Drawing().LayerTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Dim Layer As LayerTableRecord = Tr.GetObject(Lt(Name), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            If NewColor > 0 Then Layer.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, NewColor)
            Tr.Commit()
            Return Layer.Color.ColorIndex
        End Using
    End Function

    <Fact>
    Public Sub SaveLayerState_ThenRestoreLayerState_BringsBackTheLayerColours()
        AddLayer("ESTADO93")
        LayerColor("ESTADO93", 3)

        Host.Run("(SaveLayerState)")
        LayerColor("ESTADO93", 5)
        Host.Run("(RestoreLayerState)")

        ' The colour saved was 3. The change to 5 made after saving is undone by the restore.
        Assert.Equal(3S, LayerColor("ESTADO93"))
    End Sub

    <Fact>
    Public Sub Color_SelectByUser_ReturnsTheColourPickedInTheDialog()
        Dim Saida As String = ""
        Dim Dialog As New Driver
        ' The colour dialog (no name): the green swatch, then OK.
        Dialog.On("", Sub(f)
                          Dim Base As Control = f.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "BaseColorControl")
                          ' The swatch is found by its control type names and by its InternalColor
                          ' matching Lime.
                          Dim Verde As Control = Base.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "SmallColorControl" AndAlso CType(c.GetType().GetProperty("InternalColor").GetValue(c), System.Drawing.Color).ToArgb() = System.Drawing.Color.Lime.ToArgb())
                          For Each Evento As String In {"OnMouseDown", "OnMouseUp"}
                              ' The mouse handlers are protected, so they are invoked through
                              ' reflection to simulate a press and release.
                              Verde.GetType().GetMethod(Evento, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Verde, {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
                          Next
                          Verde.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Verde, {EventArgs.Empty})
                          f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                      End Sub)
        Dialog.Run(Sub() Saida = Host.Run("(Color_SelectByUser)"))

        ' The Lime swatch comes back as colour index 3, printed on the line after the echoed call.
        Assert.Contains("(Color_SelectByUser)" & vbLf & "3" & vbLf, Saida)
    End Sub

End Class
