''' <summary>
''' The import of the drawing's blocks (command ImportarDwg) and the conduit parameters (Lisp
''' TubEletrica), opened through the CAD host.
''' </summary>
<Collection("Plugin")>
Public Class ImportTubTests

    ''' <summary>A block reference on that layer, with one attribute and, if asked, the program's extended data.</summary>
    Private Shared Sub ImportBlock(ByVal Name As String, ByVal Layer As String, ByVal Symbol As Boolean)
        ' Only when Symbol is set does the block carry the APWR XData with two string values.
        ' Otherwise it has none.
        Dim Data As ResultBuffer = If(Symbol, New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9601"), New TypedValue(1000, "960101")), Nothing)
        ' The attribute's text is "5" and its tag CIRC, which the import lists as "CIRC|5@".
        InsertBlock(Name, Data, Layer, Attributes:={New AttributeReference(Point3d.Origin, "5", "CIRC", ObjectId.Null)})
    End Sub

    <Fact>
    Public Sub ImportarDwg_ListsTheBlocksOfTheLayersChosenThatAreNoSymbolsYet()
        OpenProject(72, "P1", "IMP")
        PluginStart()
        ' IMP_A is plain on IMP_ELE, IMP_B is on the other layer, and IMP_C is on IMP_ELE but
        ' carries the data. Only IMP_A is expected in the list.
        ImportBlock("IMP_A", "IMP_ELE", False)
        ImportBlock("IMP_B", "IMP_ARQ", False)
        ImportBlock("IMP_C", "IMP_ELE", True)

        Dim Lidos As DataTable = Nothing
        Dim Linhas As Integer
        Dim Dialog As New Driver
        Dialog.On("frmImportObject",
                  Sub(f)
                      Dim Layers As CheckedListBox = Driver.Ctl(Of CheckedListBox)(f, "chkLayer")
                      ' The layer filter is switched on and only IMP_ELE is checked, which is what
                      ' leaves IMP_B out.
                      Driver.Ctl(Of CheckBox)(f, "chkLayerFilter").Checked = True
                      Layers.SetItemChecked(Layers.Items.IndexOf("IMP_ELE"), True)
                      Driver.Click(f, "btnRead")
                  End Sub,
                  Sub(f)
                      ' The grid read is painted, then its new row (an empty picture) is entered and painted.
                      Dim Grade As DataGridView = Driver.Ctl(Of DataGridView)(f, "gridSymbol")
                      Grade.Refresh()
                      ' The count is taken after painting and includes the grid's new row, so one
                      ' block read gives 2.
                      Linhas = Grade.Rows.Count
                      ' The bound table is copied before the new row is entered, so the assertions
                      ' see only what the read produced.
                      Lidos = DirectCast(DirectCast(Grade.DataSource, BindingSource).DataSource, DataTable).Copy()
                      ' Making a cell of the new row current enters that row, which is then
                      ' painted with its empty picture.
                      Grade.CurrentCell = Grade.Rows(Grade.NewRowIndex).Cells(1)
                      Grade.Refresh()
                      Driver.Click(f, "btnClose")
                  End Sub)
        ' ImportarDwg is sent as a command name, not a Lisp call.
        Dialog.Run(Sub() Host.Run("ImportarDwg"))

        Assert.Equal(2, Linhas)
        Assert.Equal(1, Lidos.Rows.Count)
        Assert.Equal("IMP_A", Lidos.Rows(0)("NameBlock"))
        Assert.Equal("CIRC|5@", Lidos.Rows(0)("ListaAtt"))
        Assert.Equal("IMP_ELE", Lidos.Rows(0)("CodLay"))
        ' The description is "Descrição - " followed by the block name.
        Assert.Equal("Descrição - IMP_A", Lidos.Rows(0)("EleLeg"))
        ' The picture column holds a Bitmap, not a path or bytes.
        Assert.IsType(Of System.Drawing.Bitmap)(Lidos.Rows(0)("ImgBlock"))
    End Sub

    ''' <summary>The conduit group of the plug-in's settings (Tub_CodClas_Eletrica), which TubEletrica gives the form.</summary>
    Private Shared Function GrupoConduto() As Integer
        Dim Settings As Type = GetType(DraviRa.frmTubulacao).Assembly.GetType("DraviRa.My.MySettings")
        ' Default is a shared property, so it is read with no instance, then the setting is read
        ' from the object it returns.
        Return CInt(Settings.GetProperty("Tub_CodClas_Eletrica").GetValue(Settings.GetProperty("Default").GetValue(Nothing)))
    End Function

    <Fact>
    Public Sub TubEletrica_WritesTheConduitChosenToTheDrawingCfg_AndLoadsItBack()
        OpenProject(71, "P1", "TUB")
        PluginStart()
        ' The cfg path stays relative because Ini takes it that way. The absolute file is deleted
        ' so the values checked are written by this run.
        Dim Cfg As String = Path.Combine("P1", "TUB.cfg")
        File.Delete(Path.Combine(AppFolder(), Cfg))
        Dim Grupo As Integer = GrupoConduto()
        ' Old rows are deleted before the inserts so a rerun does not hit existing keys.
        Exec("APOWER", "Delete From AeleGrp Where CodGrp = ?", Grupo)
        Exec("APOWER", "Delete From AeleClas Where CodGrp = ?", Grupo)
        Exec("APOWER", "Delete From AeleBase Where CodClas In ('9701', '9702')")
        Exec("APOWER", "Insert Into AeleGrp (CodGrp, DesGrp) Values (?, 'Tubulações')", Grupo)
        Exec("APOWER", "Insert Into AeleClas (CodClas, ClasDes, CodGrp) Values ('9701', 'Eletroduto', ?)", Grupo)
        Exec("APOWER", "Insert Into AeleClas (CodClas, ClasDes, CodGrp) Values ('9702', 'Eletrocalha', ?)", Grupo)
        ' Both conduits belong to class 9701, and class 9702 gets none.
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleLeg, EleNome) Values ('970101', '9701', 'Eletroduto 25 mm', 'ELE25')")
        Exec("APOWER", "Insert Into AeleBase (CodEle, CodClas, EleLeg, EleNome) Values ('970102', '9701', 'Eletroduto 32 mm', 'ELE32')")

        Dim Dialog As New Driver
        Dialog.On("frmTubulacao",
                  Sub(f)
                      ' Tipo is set before Conduto, whose value 970102 is a conduit of class 9701.
                      Driver.Ctl(Of ComboBox)(f, "Tipo").SelectedValue = "9701"
                      Driver.Ctl(Of ListBox)(f, "Conduto").SelectedValue = "970102"
                      Driver.Ctl(Of TextBox)(f, "Diametro").Text = "32"
                      Driver.Ctl(Of TextBox)(f, "Altura").Text = "0.3"
                      Driver.Ctl(Of RadioButton)(f, "Teto").Checked = True
                      Driver.Click(f, "Configuracoes")
                  End Sub,
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "CorPiso").Text = "1"
                      Driver.Ctl(Of TextBox)(f, "TetoCor").Text = "5"
                      Driver.Ctl(Of TextBox)(f, "TipoTeto").Text = "DASHED"
                      Driver.Click(f, "btnOk")
                      Driver.Click(f, "Button15")
                  End Sub)
        Dialog.Run(Sub() Host.Run("(TubEletrica)"))

        Assert.Equal("9701", Ini("TUBULACOES", "TIPO", Cfg))
        Assert.Equal("970102", Ini("TUBULACOES", "CONDUTO", Cfg))
        Assert.Equal("32", Ini("TUBULACOES", "DIAMETRO", Cfg))
        Assert.Equal("0.3", Ini("TUBULACOES", "ALTURA", Cfg))
        ' With Teto checked, the layout is stored as TRACADO 2.
        Assert.Equal("2", Ini("TUBULACOES", "TRACADO", Cfg))
        Assert.Equal("1", Ini("TUBULACOES", "PISOCOR", Cfg))
        Assert.Equal("5", Ini("TUBULACOES", "TETOCOR", Cfg))
        ' The line type typed in TipoTeto is stored under TETOLTY.
        Assert.Equal("DASHED", Ini("TUBULACOES", "TETOLTY", Cfg))

        Dim Lidos As String = ""
        Dialog = New Driver
        Dialog.On("frmTubulacao",
                  Sub(f)
                      ' The second open's values are read into one string. Checked prints as True.
                      Lidos = Driver.Ctl(Of ComboBox)(f, "Tipo").SelectedValue.ToString & " " & Driver.Ctl(Of ListBox)(f, "Conduto").SelectedValue.ToString & " " &
                              Driver.Ctl(Of TextBox)(f, "Diametro").Text & " " & Driver.Ctl(Of RadioButton)(f, "Teto").Checked & " " & Driver.Ctl(Of TextBox)(f, "TipoTeto").Text
                      Driver.Click(f, "Ca_Ca")
                  End Sub)
        Dialog.Run(Sub() Host.Run("(TubEletrica)"))
        ' Cleanup deletes in the reverse order of the inserts: elements, then classes, then the
        ' group.
        Exec("APOWER", "Delete From AeleBase Where CodClas In ('9701', '9702')")
        Exec("APOWER", "Delete From AeleClas Where CodGrp = ?", Grupo)
        Exec("APOWER", "Delete From AeleGrp Where CodGrp = ?", Grupo)

        Assert.Equal("9701 970102 32 True DASHED", Lidos)
    End Sub

End Class
