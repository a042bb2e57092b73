
''' <summary>
''' 033: the circuits of each board of the current project (CDialogViewQuadros.DoModal).
''' </summary>
Public Class VisTests

    <Fact>
    Public Sub ViewQuadros_ListsTheBoardsAndShowsTheCircuitsOfTheChosenOne()
        ' Project 3 is made current in TACTUALPROJECT, so the circuits seeded under ID 3 belong to
        ' the current project.
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "AELECIR", "AELESOMA")
        Exec("APOWER", "Update TACTUALPROJECT Set ID = 3")
        Exec("APOWER", "Insert Into AELECIR (ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW) Values (3, 'QD1', '1', 'Iluminação', 1200)")
        Exec("APOWER", "Insert Into AELECIR (ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW) Values (3, 'QD1', '2', 'Tomadas', 1800)")
        Exec("APOWER", "Insert Into AELECIR (ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW) Values (3, 'QD2', '1', 'Chuveiro', 5400)")
        ' QD2 is totalled into QD1: its SOMA line is QD1's sum grid.
        Exec("APOWER", "Insert Into AELECIR (ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW) Values (3, 'QD2', 'SOMA', 'Soma', 5400)")
        ' This AELESOMA row names QD2 with CIRSOMA QD1 and code SOMA; it is what places QD2's SOMA
        ' line in QD1's sum grid.
        Exec("APOWER", "Insert Into AELESOMA (ID, CIRQDC, CIRSOMA, CIRCOD) Values (3, 'QD2', 'QD1', 'SOMA')")
        Dim Boards As Integer, Circuits As String = "", Columns As Integer, Detailed As Integer, Summed As Integer
        Dim Dialog As New Driver
        Dialog.On("frmView",
                  Sub(f)
                      ' Two boards are expected, QD1 and QD2, the two CIRQDC values seeded.
                      Boards = Driver.Ctl(Of ListBox)(f, "lstQuadro").Items.Count
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "tdgComp")
                      ' At opening the grid shows QD1's circuits 1 and 2, joined as "1,2".
                      Circuits = String.Join(",", DirectCast(Grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Circuito"))))
                      Columns = DirectCast(Grid.DataSource, DataTable).Columns.Count
                      ' tdgQuadros should hold a single row, QD2's line summed into QD1.
                      Summed = DirectCast(Driver.Ctl(Of DataGridView)(f, "tdgQuadros").DataSource, DataTable).Rows.Count
                      Driver.Click(f, "cmdDetalhes")
                      ' The column count is read again after cmdDetalhes and must exceed the count
                      ' taken before it.
                      Detailed = DirectCast(Driver.Ctl(Of DataGridView)(f, "tdgComp").DataSource, DataTable).Columns.Count
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Call New APWRVIS.CDialogViewQuadros().DoModal())

        Assert.Equal(2, Boards)
        Assert.Equal("1,2", Circuits)
        Assert.Equal(1, Summed)
        Assert.True(Detailed > Columns)
    End Sub

End Class

''' <summary>
''' 034: the lens dialog opened through CDialogVisao with the cameras picked in the drawing.
''' </summary>
Public Class VisaoTests

    <Fact>
    Public Sub Visao_ListsThePickedCameras()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "APWRLENTE", "ATELDADOS")
        ' Each entry is one pipe-separated camera picked in the drawing, and the two entries
        ' should become two items in cboCamera.
        Dim Cameras As New ArrayList From {"(1)|1461|Apwr_tvcammo|Câmera 1", "(2)|145D|Apwr_tvcammo|Câmera 2"}
        Dim Listed As Integer
        Dim Dialog As New Driver
        Dialog.On("frmVisao",
                  Sub(f)
                      Listed = Driver.Ctl(Of ComboBox)(f, "cboCamera").Items.Count
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Call New APWRVISAO.CDialogVisao() With {.ArrayObject = Cameras}.DoModal())

        Assert.Equal(2, Listed)
    End Sub

    <Fact>
    Public Sub Visao_GivesTheFocalSizeOfTheHalfInchFormat()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "APWRLENTE", "ATELDADOS")
        Dim Focal As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmVisao",
                  Sub(f)
                      ' Option1 selects the 1/2" format. With Text1 at 10 and Text2 at 4, Text3
                      ' should give 6.4 × 10 / 4 = 16.
                      Driver.Ctl(Of RadioButton)(f, "Option1").Checked = True
                      Driver.Ctl(Of TextBox)(f, "Text1").Text = "10"
                      Driver.Ctl(Of TextBox)(f, "Text2").Text = "4"
                      Driver.Click(f, "btnCalc")
                      Focal = Driver.Ctl(Of TextBox)(f, "Text3").Text
                      Driver.Click(f, "btnClose")
                  End Sub)
        Dialog.Run(Sub() Call New APWRVISAO.CDialogVisao() With {.ArrayObject = New ArrayList From {"(1)|1461|Apwr_tvcammo|Câmera 1"}}.DoModal())

        ' A 1/2" sensor is 6,4 mm wide: 6,4 x 10 / 4.
        Assert.Equal(16.0, CDbl(Focal))
    End Sub

    <Fact>
    Public Sub Visao_PrintsTheCalculationOfEachCamera()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "APWRLENTE")
        ' Two lenses are seeded for drawing D1; the one for Câmera 2 has an empty IDT_CCD.
        Exec("APOWER", "Insert Into APWRLENTE (ID_LENTE, ID, IDT_CCD, DES_DESCRICAOBLOCK, DES_DWG) Values (1, 3, '1', 'Câmera 1', 'D1')")
        Exec("APOWER", "Insert Into APWRLENTE (ID_LENTE, ID, IDT_CCD, DES_DESCRICAOBLOCK, DES_DWG) Values (2, 3, '', 'Câmera 2', 'D1')")
        Dim Printed As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmVisao",
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "rdoAll").Checked = True
                      ' rdoAll with btnOk prints every lens and opens frmPrint; the second
                      ' frmVisao handler then closes the dialog.
                      Driver.Click(f, "btnOk")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.On("frmPrint",
                  Sub(f)
                      Printed = Driver.Ctl(Of TextBox)(f, "RDados").Text
                      Driver.Click(f, "btnClose")
                  End Sub)
        ' The camera list is empty, so what is printed comes from the APWRLENTE rows.
        Dialog.Run(Sub() Call New APWRVISAO.CDialogVisao() With {.ArrayObject = New ArrayList}.DoModal())

        ' A camera without a CCD code shows none, not the format of the camera before it.
        Assert.Contains("Câmera 2", Printed)
        ' Splitting on the format text leaves exactly one piece after it, so "1/2 ''" appears
        ' once: Câmera 2's line carries no format copied from Câmera 1.
        Assert.Single(Printed.Split({"1/2 ''"}, StringSplitOptions.None).Skip(1))
    End Sub

End Class
