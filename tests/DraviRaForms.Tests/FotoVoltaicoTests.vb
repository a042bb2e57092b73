''' <summary>
''' Photovoltaic registers, opened as their Lisp functions open them once past the menu's licence
''' check.
''' </summary>
<Collection("Plugin")>
Public Class FotoVoltaicoTests

    <Fact>
    Public Sub MediaKwh_SavesTheMonthlyConsumptionOfTheSystemChosen()
        ' The system row inserted below carries ID 44, the same number as the project opened here.
        OpenProject(44, "P1", "D1")
        PluginStart()
        ' Both tables are emptied first, so the twelve-row count and the month lookups below see
        ' only what this test saves.
        Reset("APOWER", "APWRFOTOV_SIST", "APWRFOTOV_MEDCONS")
        Exec("APOWER", "Insert Into APWRFOTOV_SIST (ID, ID_SIST, DES_SIST) Values (44, 7, 'Residência')")

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_MediaKwh",
                  Sub(f)
                      ' Index 0 is the only system inserted (ID_SIST 7), which is why every saved
                      ' row is later expected to carry 7.
                      Driver.Ctl(Of ComboBox)(f, "cboSistema").SelectedIndex = 0
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "GridConsumo")
                      ' Row 0 is January and row 11 is December, as the DES_MES lookups below
                      ' check. Months left untouched are still saved, with 0.
                      Grid.Rows(0).Cells(1).Value = 350
                      Grid.Rows(11).Cells(1).Value = 410.5
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) f.Close())
        ' The two actions given to On for this form fill and save first, then close the form.
        Dialog.Run(Sub()
                       ' ID_SIST starts at 0. The system saved comes from the combo choice, as the
                       ' ID_FTV_SISTEMA assertion of 7 shows.
                       Dim Form As New DraviRa.frm_FotoV_MediaKwh With {.ID_SIST = 0}
                       Form.ShowDialog()
                   End Sub)

        Dim MedCons As DataTable = Query("APOWER", "Select * From APWRFOTOV_MEDCONS Order By ID_MEDCONS")
        ' Twelve rows are saved even though only two cells were typed: one per month.
        Assert.Equal(12, MedCons.Rows.Count)
        Assert.All(MedCons.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(7, CInt(r("ID_FTV_SISTEMA"))))
        Assert.Equal(350.0, CDbl(MedCons.Select("DES_MES = 'JAN'")(0)("NUM_CONSUMO")))
        Assert.Equal(410.5, CDbl(MedCons.Select("DES_MES = 'DEZ'")(0)("NUM_CONSUMO")))
        ' June was never typed, so its consumption is expected as 0.
        Assert.Equal(0.0, CDbl(MedCons.Select("DES_MES = 'JUN'")(0)("NUM_CONSUMO")))
    End Sub

    <Fact>
    Public Sub InitialData_SavesTheSystemAndOpensItsConsumptionAverages()
        OpenProject(49, "P1", "D1")
        PluginStart()
        ' The city table is reset too, so city 3 inserted next is the one cboCidade can select by
        ' value.
        Reset("APOWER", "APWRFOTOV_SIST", "APWRFOTOV_MEDCONS", "APWRFOTOV_CIDADE")
        Exec("APOWER", "Insert Into APWRFOTOV_CIDADE (ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA) Values (3, 'Curitiba', 0.8)")

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_InitialData",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDES_SIST").Text = "Galpão norte"
                      Driver.Ctl(Of ComboBox)(f, "cboCidade").SelectedValue = 3
                      ' The price is typed with a decimal point.
                      Driver.Ctl(Of TextBox)(f, "txtNUM_VALORKWH").Text = "0.85"
                      Driver.Ctl(Of TextBox)(f, "txtNUM_KWP").Text = "5000"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnMediaConsumo"),
                  Sub(f) f.Close())
        ' This form is reached from btnMediaConsumo of the system form, after the system has been
        ' saved. Row 6 is July, the month queried below.
        Dialog.On("frm_FotoV_MediaKwh",
                  Sub(f)
                      Driver.Ctl(Of DataGridView)(f, "GridConsumo").Rows(6).Cells(1).Value = 275
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub()
                       Dim Form As New DraviRa.frm_FotoV_InitialData
                       Form.ShowDialog()
                   End Sub)

        Dim Sist As DataTable = Query("APOWER", "Select * From APWRFOTOV_SIST")
        ' A single save produced exactly one system row.
        Assert.Equal(1, Sist.Rows.Count)
        Assert.Equal("Galpão norte", Sist.Rows(0)("DES_SIST"))
        Assert.Equal(3, CInt(Sist.Rows(0)("ID_CIDADE")))
        Dim MedCons As DataTable = Query("APOWER", "Select * From APWRFOTOV_MEDCONS Where DES_MES = 'JUL'")
        Assert.Equal(1, MedCons.Rows.Count)
        ' The July row links to the ID_SIST the system save generated, so the consumption form
        ' received the new system's key.
        Assert.Equal(CInt(Sist.Rows(0)("ID_SIST")), CInt(MedCons.Rows(0)("ID_FTV_SISTEMA")))
        Assert.Equal(275.0, CDbl(MedCons.Rows(0)("NUM_CONSUMO")))
    End Sub

    ''' <summary>A conduit polyline carrying the photovoltaic conduit XData (APWR_FTVTUB) with these values; returns its handle.</summary>
    Private Shared Function DrawConduit(ParamArray Values() As String) As String
        ' The polyline is built and its XData attached in one transaction, and its handle is read
        ' after the commit.
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            ' The application name is registered before XData carrying it is attached, as AutoCAD
            ' requires.
            RegApp(Tr, "APWR_FTVTUB")
            Dim Bt As BlockTable = Tr.GetObject(Drawing().BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Dim Ms As BlockTableRecord = Tr.GetObject(Bt(BlockTableRecord.ModelSpace), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Pl As New Polyline
            Pl.AddVertexAt(0, New Point2d(0, 0), 0, 0, 0)
            Pl.AddVertexAt(1, New Point2d(10, 0), 0, 0, 0)
            Ms.AppendEntity(Pl)
            Tr.AddNewlyCreatedDBObject(Pl, True)
            ' The XData is set only after the entity is in model space. It is the 1001 app name
            ' followed by each value as a 1000 string. With no values the polyline gets no XData.
            If Values.Length > 0 Then Pl.XData = New ResultBuffer({New TypedValue(1001, "APWR_FTVTUB")}.Concat(Values.Select(Function(v) New TypedValue(1000, v))).ToArray())
            Tr.Commit()
            ' The handle comes back as hexadecimal text. Lisp takes it as is, and Convert.ToInt64
            ' with base 16 turns it back into a Handle.
            Return Pl.Handle.ToString()
        End Using
    End Function

    Private Shared Function Selected() As Reflection.FieldInfo
        ' ValorSelecionado is a shared field, read through reflection with no instance. The Tub
        ' form leaves its result there, such as "@C" or "@D|…".
        Return GetType(DraviRa.frm_FotoV_Tub).Assembly.GetType("DraviRa.ModFramework2017").GetField("ValorSelecionado")
    End Function

    <Fact>
    Public Sub Tub_EditsTheConduitDataThatTheUnifilarListReads()
        PluginStart()
        ' The conduit of the shipped filter list (ListTubCode) and the cable of the shipped cable class.
        Dim Stored() As String = {"1", "U1", "CB1", "1,5mm²", "", "000010", "10", "", "F3_N1_T1", "060001", "MAT1"}
        ' The same values become the polyline's XData and, after the app name, the form's Info
        ' list, so both sources agree.
        Dim Handle As String = DrawConduit(Stored)

        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Tub",
                  Sub(f)
                      ' The combos come preloaded from Stored: "000010" is Stored(5) and "060001"
                      ' is Stored(9).
                      Assert.Equal("000010", Driver.Ctl(Of ComboBox)(f, "cboTub").SelectedValue.ToString)
                      Assert.Equal("060001", Driver.Ctl(Of ComboBox)(f, "cboCabo").SelectedValue.ToString)
                      ' Length 12 and conductors F2_N1_T1 replace Stored(6) "10" and Stored(8)
                      ' "F3_N1_T1".
                      Driver.Ctl(Of TextBox)(f, "txtComprimento").Text = "12"
                      Driver.Ctl(Of TextBox)(f, "txtCondutores").Text = "F2_N1_T1"
                      Driver.Click(f, "btnOk")
                  End Sub)
        ' As Load_EditTubulacaoFotoVoltaico opens it once past the menu's licence check, and writes what it returns.
        Dialog.Run(Sub() Host.Run(Sub()
                                      ' The app name is put first, giving the list the shape of a
                                      ' ResultBuffer read back: name, then values.
                                      Dim Info As New ArrayList({"APWR_FTVTUB"}.Concat(Stored).ToList())
                                      Dim Form As New DraviRa.frm_FotoV_Tub With {.GALRAVAN_ArrayInfoTub = Info, .GALRAVAN_Handle_Tub = Handle, .GALRAVAN_Id_Form = "edit"}
                                      Form.ShowDialog()
                                      ' What the form left in ValorSelecionado is written back
                                      ' through the library routine inside the host run, where the
                                      ' drawing is reachable.
                                      Call New DraviRa.LibraryCad().GALRAVAN_StringToArrayForXData(Selected().GetValue(Nothing))
                                  End Sub))

        Dim Lista As String = Host.Run("(Load_FotoVoltaico_ReadTubUnifilar)")
        ' Length 12 replaces 10 in the conduit record. In the cable records, FASE 24 is the 2
        ' phases of F2_N1_T1 times 12, and TERRA 12 is the single earth times 12.
        Assert.Contains("CB1|U1|0|0|000010|||12||", Lista)
        Assert.Contains("060001|0600|||MAT1|1|FASE|24|1,5mm²|0", Lista)
        Assert.Contains("060001|0600|||MAT1|1|TERRA|12|1,5mm²|0", Lista)
    End Sub

    <Fact>
    Public Sub Tub_NewConduit_ReturnsToLispTheDataItsXDataIsWrittenFrom_AndCancelReturnsC()
        PluginStart()
        Dim Dialog As New Driver
        Dialog.On("frm_FotoV_Tub",
                  Sub(f)
                      ' "abc" with no conduit chosen brings up the validation message instead of
                      ' closing. The second action then cancels the form.
                      Driver.Ctl(Of TextBox)(f, "txtComprimento").Text = "abc"
                      Driver.Click(f, "btnOk")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnCancel"))
        Dialog.Run(Sub() Call New DraviRa.frm_FotoV_Tub With {.GALRAVAN_Id_Form = "new"}.ShowDialog())
        ' Cancelling leaves "@C" for Lisp.
        Assert.Equal("@C", Selected().GetValue(Nothing))
        Assert.Contains(Dialog.Messages, Function(m) m.Contains("Selecione uma tubulação válida"))

        ' A fresh Driver, so the messages and handlers of the cancelled run do not carry over.
        Dialog = New Driver
        Dialog.On("frm_FotoV_Tub",
                  Sub(f)
                      Driver.Ctl(Of ComboBox)(f, "cboTub").SelectedValue = "000010"
                      Driver.Ctl(Of TextBox)(f, "txtChave").Text = "CB2"
                      Driver.Ctl(Of TextBox)(f, "txtComprimento").Text = "7"
                      Driver.Click(f, "btnOk")
                  End Sub)
        Dialog.Run(Sub() Call New DraviRa.frm_FotoV_Tub With {.GALRAVAN_Id_Form = "new"}.ShowDialog())
        Dim Returned As String = Selected().GetValue(Nothing)
        ' An accepted new conduit returns its data prefixed by "@D|".
        Assert.StartsWith("@D|", Returned)

        ' The Lisp that draws the conduit writes its XData from what it got back.
        Dim Handle As String = DrawConduit()
        ' Substring(3) strips "@D|". The rest, the handle and the app name are quoted as Lisp
        ' strings.
        Host.Run("(GALRAVAN_StringToArrayForXData """ & Returned.Substring(3) & """ """ & Handle & """ ""APWR_FTVTUB"")")
        ' Compared with the edit case "CB1|U1|…", the second field is empty here because the form
        ' was given no value for it.
        Assert.Contains("CB2||0|0|000010|||7||", Host.Run("(Load_FotoVoltaico_ReadTubUnifilar)"))
    End Sub

End Class
