''' <summary>
''' Conduits of the drawing: the detail of a conduit picked (Load_ApwrTubDetail) and the logic
''' indication placed on a conduit (Load_IndicacaoInsert and its properties form).
''' </summary>
<Collection("Plugin")>
Public Class TubDetailTests

    Shared Sub New()
        PluginStart()
    End Sub

    ''' <summary>Conduit 930601 and box 930602 (class 9306); logic point 930603 (class 9307, layer 9306).</summary>
    Private Shared Sub Catalogue()
        DropCatalogue()
        Exec("APOWER", "Insert Into AeleClas (CodClas, ClasDes, ClasPCon, CodGrp) Values ('9306', 'Eletrodutos', 'CEE', 93)")
        Exec("APOWER", "Insert Into AeleClas (CodClas, ClasDes, ClasPCon, CodGrp) Values ('9307', 'Pontos de lógica', 'CEL', 93)")
        Exec("APOWER", "Insert Into AeleLay (CodLay, LayNome, LayCor) Values ('9306', 'LOG93', '3')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleLeg, EleNome, CodLay) Values ('930601', '9306', 'Eletroduto 25 mm', 'ELE25', '9306')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleLeg, EleNome, CodLay) Values ('930602', '9306', 'Caixa de passagem', 'CXP', '9306')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleLeg, EleNome, CodLay) Values ('930603', '9307', 'Ponto de rede', 'RJ45', '9306')")
    End Sub

    Private Shared Sub DropCatalogue()
        Exec("APOWER", "Delete From AeleClas Where CodClas In ('9306', '9307')")
        Exec("APOWER", "Delete From AeleLay Where CodLay = '9306'")
        Exec("APOWER", "Delete From AeleBase Where CodEle In ('930601', '930602', '930603')")
        Exec("APOWER", "Delete From ApwrProp Where Des_Att In ('I93', 'D93', 'L93')")
        Exec("APOWER", "Delete From ApwrPropClas Where CodClas = '9307'")
    End Sub

    ''' <summary>
    ''' A conduit 930601 as the drawing holds it: its polyline in the group AENGETUB + handle, whose
    ''' XData carries class, element, panel, title, diameter, lengths and rise, circuits; when a
    ''' detail is given, the group carries it (quantity 2) and the marker block of the conduit is
    ''' placed, as the detail form relates them. Returns the polyline, group and marker handles.
    ''' </summary>
    Private Shared Function Conduit(ByVal Detail As String) As String()
        Dim Marker As New BlockReference(New Point3d(10.06, 0.06, 0), ObjectId.Null)
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            RegApp(Tr, "APWR", "APWR_DETFULL", "APWR_DETTUB")
            Dim Bt As BlockTable = Tr.GetObject(Drawing().BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Ms As BlockTableRecord = Tr.GetObject(Bt(BlockTableRecord.ModelSpace), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Pl As New Polyline
            Pl.AddVertexAt(0, New Point2d(0, 0), 0, 0, 0)
            Pl.AddVertexAt(1, New Point2d(10, 0), 0, 0, 0)
            Ms.AppendEntity(Pl)
            Tr.AddNewlyCreatedDBObject(Pl, True)
            Dim Groups As DBDictionary = Tr.GetObject(Drawing().GroupDictionaryId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Grupo As New Group("Tubulação", True)
            Groups.SetAt("AENGETUB" & Pl.Handle.ToString, Grupo)
            Tr.AddNewlyCreatedDBObject(Grupo, True)
            Grupo.Append(Pl.ObjectId)
            Dim Data As New List(Of TypedValue) From {
                New TypedValue(1001, "APWR"), New TypedValue(1000, "9306"), New TypedValue(1000, "930601"), New TypedValue(1000, "QDC1"),
                New TypedValue(1000, "T1"), New TypedValue(1040, 25.0), New TypedValue(1040, 10.0), New TypedValue(1040, 1.2),
                New TypedValue(1000, ""), New TypedValue(1000, "")}
            If Detail <> "" Then
                RegApp(Tr, "APWR_DET_" & Detail, "APWR_DETTUB_" & Pl.Handle.ToString)
                Data.AddRange({New TypedValue(1001, "APWR_DETFULL"), New TypedValue(1000, "APWR_DET_" & Detail),
                               New TypedValue(1001, "APWR_DET_" & Detail), New TypedValue(1000, "9306"), New TypedValue(1000, Detail), New TypedValue(1040, 2.0)})
                Marker = New BlockReference(New Point3d(10.06, 0.06, 0), BlockDef(Tr, "DETTUB93"))
                Ms.AppendEntity(Marker)
                Tr.AddNewlyCreatedDBObject(Marker, True)
                Marker.XData = New ResultBuffer(New TypedValue(1001, "APWR_DETTUB"), New TypedValue(1000, "9306"), New TypedValue(1000, Detail), New TypedValue(1005, Pl.Handle.ToString),
                                                New TypedValue(1001, "APWR_DETTUB_" & Pl.Handle.ToString), New TypedValue(1000, "9306"), New TypedValue(1000, Detail), New TypedValue(1005, Pl.Handle.ToString))
            End If
            Grupo.XData = New ResultBuffer(Data.ToArray())
            Tr.Commit()
            Return {Pl.Handle.ToString, Grupo.Handle.ToString, Marker.Handle.ToString}
        End Using
    End Function

    ''' <summary>The tool window opened by its Lisp function, driven until it closes (or stays hidden after a failed pick); picks answer its prompts.</summary>
    Private Shared Sub TubDetail(ByVal Dialog As Driver, ParamArray Picks() As String)
        Dialog.Run(Sub() Host.Run(Sub()
                                      Host.Execute("(Load_ApwrTubDetail)")
                                      While Application.OpenForms.OfType(Of DraviRa.frmTubDetail)().Any(Function(f) f.Visible)
                                          Application.DoEvents()
                                          Threading.Thread.Sleep(10)
                                      End While
                                  End Sub, Picks))
    End Sub

    ''' <summary>Picks the conduit, chooses the detail listed under it and opens its edit panel.</summary>
    Private Shared Sub ChooseDetail(ByVal f As Form)
        Driver.Click(f, "btnSelect")
        Dim Tree As TreeView = Driver.Ctl(Of TreeView)(f, "trvData")
        Tree.SelectedNode = Tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Tag IsNot Nothing)
        Driver.Click(f, "btnUpdateDetail")
    End Sub

    <Fact>
    Public Sub TubDetail_ChangesTheQuantityOfTheDetailOfTheConduitPicked()
        Catalogue()
        Dim Tub() As String = Conduit("930602")

        Dim Itens As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmTubDetail",
                  Sub(f)
                      ChooseDetail(f)
                      Itens.AddRange(Driver.Ctl(Of TreeView)(f, "trvData").Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                      Driver.Ctl(Of TextBox)(f, "txtQuant").Text = "5"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        TubDetail(Dialog, Tub(0))
        DropCatalogue()

        Assert.Contains("Descrição - Eletroduto 25 mm", Itens)
        Assert.Contains("Eletrodutos - Caixa de passagem", Itens)
        Assert.Equal(5.0, CDbl(XData(Tub(1), "APWR_DET_930602")(3).Value))
    End Sub

    <Fact>
    Public Sub TubDetail_DeletesTheDetailOfTheConduitPickedAndItsMarker()
        Catalogue()
        Dim Tub() As String = Conduit("930602")

        Dim Dialog As New Driver
        Dialog.On("frmTubDetail",
                  Sub(f)
                      ChooseDetail(f)
                      Driver.Click(f, "btnDelete")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        TubDetail(Dialog, Tub(0))
        DropCatalogue()

        Assert.Null(XData(Tub(1), "APWR_DET_930602"))
        Assert.Null(XData(Tub(1), "APWR_DETFULL"))
        Assert.NotNull(XData(Tub(1), "APWR"))
        Assert.Contains(Dialog.Messages, Function(m) m.Contains("Detalhe excluido com sucesso!"))
        Assert.True(Drawing().GetObjectId(False, New Handle(Convert.ToInt64(Tub(2), 16)), 0).IsErased)
    End Sub

    <Fact>
    Public Sub Prop_GivesTheIndicationPlacedTheDataEnteredAndTheConduitChosen()
        Catalogue()
        Exec("APOWER", "Insert Into ApwrPropClas (CodClas, Des_Field, Des_XData) Values ('9307', 'I93|D93|L93', '1000|1000|1000')")
        Exec("APOWER", "Insert Into ApwrProp (Des_Att, Des_Description) Values ('I93', 'Identificação')")
        Exec("APOWER", "Insert Into ApwrProp (Des_Att, Des_Description) Values ('D93', 'Descrição')")
        Exec("APOWER", "Insert Into ApwrProp (Des_Att, Des_Description) Values ('L93', 'Local')")
        Dim Tub() As String = Conduit("")

        Dim Dialog As New Driver
        Dialog.On("frmProp",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "Txt1").Text = "SW1-P01"
                      Driver.Ctl(Of TextBox)(f, "Txt2").Text = "Ponto de rede"
                      Driver.Ctl(Of TextBox)(f, "Txt3").Text = "Sala 3"
                      Driver.Click(f, "btnOk")
                  End Sub)
        ' The properties are asked first, then the conduit is picked; the symbol is then placed by the Lisp it queues (InsertBlockEdit).
        Dialog.Run(Sub() Host.Run("(Load_IndicacaoInsert ""930603|RJ45"")", Tub(0)))
        DropCatalogue()

        ' InsertBlockEdit inserts the symbol and hands its handle to EditXDataProp.
        Dim Symbol As String = InsertBlock("RJ45_" & Tub(0), Nothing, Position:=New Point3d(10, 0, 0))
        Assert.Contains("""T""", Host.Run("(EditXDataProp """ & Symbol & """)"))

        Dim Data() As TypedValue = XData(Symbol, "APWR")
        Assert.Equal({"9307", "930603", "SW1-P01", "Sala 3"}, Data.Skip(1).Select(Function(v) CStr(v.Value)).ToArray())
        Dim Compl() As TypedValue = XData(Symbol, "APWR_COMPL")
        Assert.Equal({"9307", "930603", "SW1-P01", Tub(0), Tub(1), "AENGETUB" & Tub(0)}, Compl.Skip(1).Take(6).Select(Function(v) CStr(v.Value)).ToArray())
        Assert.Equal(1.2, CDbl(Compl(7).Value))
    End Sub

    ''' <summary>Under Brazilian settings (decimal comma) the insertion queued for the CAD gives its scale with a decimal point.</summary>
    <Fact>
    Public Sub Prop_QueuesTheIndicationsScaleWithADecimalPoint_UnderBrazilianSettings()
        Catalogue()
        Exec("APOWER", "Insert Into ApwrPropClas (CodClas, Des_Field, Des_XData) Values ('9307', 'I93', '1000')")
        Exec("APOWER", "Insert Into ApwrProp (Des_Att, Des_Description) Values ('I93', 'Identificação')")
        Dim Tub() As String = Conduit("")

        Dim Dialog As New Driver
        Dialog.On("frmProp",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "Txt1").Text = "SW1-P02"
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dim Saida As String = ""
        Dim Previous As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Dialog.Run(Sub() Saida = Host.Run("(Load_IndicacaoInsert ""930603|RJ45"")", Tub(0)))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Previous
            DropCatalogue()
        End Try

        ' The conduit's handle, then the scale: here the fallback 0.05, as USERR2 times USERR3 gives 0.
        Assert.Contains("(InsertBlockEdit ", Saida)
        Assert.Contains("""" & Tub(0) & """ 0.05)", Saida)
    End Sub

    ''' <summary>Each indication type queues the insertion of its outlet of the shipped catalogue (settings CodEle_C*), on its element's layer.</summary>
    <Fact>
    Public Sub Indicacao_QueuesTheOutletOfEachIndicationType()
        Dim Saida As String = ""
        ' The conduit is not picked, so each insertion ends there.
        Call New Driver().Run(Sub()
                                  For Each Tipo As String In {"logica", "telefone", "alarme", "cftv"}
                                      Saida &= Host.Run("(Load_Indicacao """ & Tipo & """)")
                                  Next
                              End Sub)
        For Each Esperado As String In {"000005|RJ45", "000006|RJ11", "000007|ALARME", "000008|CFTV"}
            Assert.Contains("(Load_IndicacaoInsert """ & Esperado & """)", Saida)
        Next
        Assert.Contains("(Command ""CLAYER"" ""LOG"")", Saida)
    End Sub

End Class
