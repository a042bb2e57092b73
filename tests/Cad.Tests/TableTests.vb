Imports System.IO
Imports Xunit
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.DatabaseServices
Imports AutoCADHost

''' <summary>
''' The table jobs run as the CAD runs them: the plug-in NETLOADed by the host, its commands and
''' Lisp functions dispatched from input lines, the tables read back from the in-memory drawing.
''' </summary>
Public Class TableTests

    ''' <summary>
    ''' The test assembly's folder: DraviRa.dll is loaded from here, and the tests write Layout1.txt
    ''' and IniApp.ini here for the plug-in to read.
    ''' </summary>
    Private Shared ReadOnly Pasta As String = Path.GetDirectoryName(GetType(TableTests).Assembly.Location)

    ''' <summary>
    ''' Runs once, before the first test of the class, so the plug-in's commands and Lisp functions
    ''' are registered before any Host.Run dispatches input to them.
    ''' </summary>
    Shared Sub New()
        Host.NetLoad(Path.Combine(Pasta, "DraviRa.dll"))
    End Sub

    ''' <summary>The last table drawn in model space.</summary>
    Private Shared Function UltimaTabela() As Table
        ' Walks every object of model space, opens each for read and keeps the Table entities; the
        ' newest table is taken as the last one, and Last throws when the drawing holds no table
        ' at all.
        Dim Db As Database = Host.ActiveDocument.Database
        Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Db).GetObject(OpenMode.ForRead)
        Return Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Table)().Last()
    End Function

    <Fact>
    Public Sub InsertTable_DrawsThePartsTable_WithColumnsSizedToTheirLongestText()
        ' "10,20" answers the insertion-point prompt; the returned text is the command line
        ' output, which is checked for the plug-in's echo below.
        Dim Saida As String = Host.Run("(InsertTable)", "10,20")

        Dim Tabela As Table = UltimaTabela()
        Assert.Contains("+ Table", Saida)
        Assert.Equal(New Autodesk.AutoCAD.Geometry.Point3d(10, 20, 0), Tabela.Position)
        ' Five rows: the title, the header, and the three data rows the AlterarTabela test lists
        ' from the grid.
        Assert.Equal(5, Tabela.Rows.Count)
        Assert.Equal(3, Tabela.Columns.Count)
        ' Row 4 is the last data row, and column 2 holds its material, the longest text of the
        ' table.
        Assert.Equal("Mostly water", Tabela.Cells(4, 2).TextString)
        ' "Mostly water" has twice the characters of the longest text of column 0 ("1876-1").
        Assert.Equal(2 * Tabela.Columns(0).Width, Tabela.Columns(2).Width, 6)
    End Sub

    <Fact>
    Public Sub CtCw_SetsEachColumnToItsLongestTextTimesTheRowTextHeight()
        ' Insertion point 0,0 is used because only the column widths are checked here.
        Host.Run("(InsertTable)", "0,0")
        Dim Tabela As Table = UltimaTabela()

        ' CtCw is given the table's handle as its answer to the selection prompt, so it works on
        ' this table and not on a picked one.
        Host.Run("CtCw", Tabela.Handle.ToString())

        ' Six characters at text height 0.15, 1.25 per unit of height.
        Assert.Equal(6 * 0.15 * 1.25, Tabela.Columns(0).Width, 6)
        ' "Mostly water" has 12 characters: 12 × 0.15 × 1.25 = 2.25.
        Assert.Equal(12 * 0.15 * 1.25, Tabela.Columns(2).Width, 6)
        ' After the resize, the table's width must equal the sum of its columns' widths.
        Assert.Equal(Tabela.Columns.Cast(Of Column)().Sum(Function(c) c.Width), Tabela.Width, 6)
    End Sub

    <Fact>
    Public Sub AlterarTabela_ListsTheDataRowsAndWritesTheEditedCellsBackToTheirRows()
        Host.Run("(InsertTable)", "0,0")
        Dim Tabela As Table = UltimaTabela()
        Dim Editor As Form = Nothing
        Dim Linhas As New List(Of String)
        ' AlterarTabela shows its form modally, so the test drives the form from Application.Idle,
        ' which fires inside the modal loop; message boxes are closed with their first button, and
        ' Editor guards against driving the form again on later Idle events.
        Dim AoOcioso As EventHandler =
            Sub(s, e)
                ' OpenForms is copied first because clicking buttons can close forms while the
                ' loop runs.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        f.Controls.OfType(Of Button)().First().PerformClick()
                    ElseIf f.Name = "frmEditTable" AndAlso Editor Is Nothing Then
                        Editor = f
                        ' Find searches child controls recursively, so the grid is found inside
                        ' any panel; index 0 is its first match.
                        Dim Grade As DataGridView = f.Controls.Find("GridTable", True)(0)
                        For Each Linha As DataGridViewRow In Grade.Rows
                            Linhas.Add(String.Join("|", Linha.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                        Next
                        ' A cell edited in the grid goes to its row at once (CellEndEdit), the grid to the table on Atualizar.
                        Grade.Rows(1).Cells(2).Value = "Granito"
                        ' Setting Value in code does not raise CellEndEdit, so the form's private
                        ' handler is invoked by reflection for column 2, row 1, as the grid would
                        ' raise it after a typed edit.
                        Grade.CurrentCell = Grade.Rows(1).Cells(2)
                        f.GetType().GetMethod("GridTable_CellEndEdit", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Grade, New DataGridViewCellEventArgs(2, 1)})
                        ' This edit gets no CellEndEdit; it reaches the table only through the
                        ' write-back on btnUpdateTable.
                        Grade.Rows(0).Cells(0).Value = "9999-Z"
                        CType(f.Controls.Find("btnUpdateTable", True)(0), Button).PerformClick()
                    End If
                Next
            End Sub
        ' The handler is attached only while the command runs and is removed in Finally, so it
        ' cannot drive forms opened by later tests.
        AddHandler Application.Idle, AoOcioso
        Try
            Host.Run("AlterarTabela", Tabela.Handle.ToString())
        Finally
            RemoveHandler Application.Idle, AoOcioso
        End Try

        ' A null Editor means the edit form never opened.
        Assert.NotNull(Editor)
        ' The title row is one cell (the table style's), the header names the columns: the grid lists the three data rows.
        Assert.Equal({"0985-4|Bolt|Steel", "3476-K|Tile|Ceramic", "8734-3|Robin|Mostly water"}, Linhas.ToArray())
        ' Grid row n is written to table row n + 2: grid row 0 goes to row 2 and grid row 1 to row
        ' 3, while the title and header rows keep their texts.
        Assert.Equal("Part No.", Tabela.Cells(0, 0).TextString)
        Assert.Equal("Flange", Tabela.Cells(1, 1).TextString)
        Assert.Equal("9999-Z", Tabela.Cells(2, 0).TextString)
        Assert.Equal("Bolt", Tabela.Cells(2, 1).TextString)
        Assert.Equal("Granito", Tabela.Cells(3, 2).TextString)
        Assert.Equal("3476-K", Tabela.Cells(3, 0).TextString)
        Assert.Equal("Mostly water", Tabela.Cells(4, 2).TextString)
    End Sub

    <Fact>
    Public Sub AlterarTabela_WritesTheGridBack_WhenTheTableHoldsABlankRow()
        Host.Run("(InsertTable)", "0,0")
        Dim Tabela As Table = UltimaTabela()
        ' A data row left blank in the drawing: the grid lists it with no values.
        For Coluna As Integer = 0 To Tabela.Columns.Count - 1
            ' Table row 3 becomes grid row 1, which has no values.
            Tabela.Cells(3, Coluna).TextString = ""
        Next
        Dim Editado As Boolean = False
        Dim AoOcioso As EventHandler =
            Sub(s, e)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        f.Controls.OfType(Of Button)().First().PerformClick()
                    ElseIf f.Name = "frmEditTable" AndAlso Not Editado Then
                        Editado = True
                        Dim Grade As DataGridView = f.Controls.Find("GridTable", True)(0)
                        ' Grid row 2 maps to table row 4, so "Sabiá" replaces "Robin" in the Name
                        ' column.
                        Grade.Rows(2).Cells(1).Value = "Sabiá"
                        CType(f.Controls.Find("btnUpdateTable", True)(0), Button).PerformClick()
                    End If
                Next
            End Sub
        AddHandler Application.Idle, AoOcioso
        Try
            Host.Run("AlterarTabela", Tabela.Handle.ToString())
        Finally
            RemoveHandler Application.Idle, AoOcioso
        End Try

        Assert.True(Editado)
        Assert.Equal("Sabiá", Tabela.Cells(4, 1).TextString)
        ' The blank row is written back blank, and the row before it keeps its values.
        Assert.Equal("", Tabela.Cells(3, 0).TextString)
        Assert.Equal("0985-4", Tabela.Cells(2, 0).TextString)
    End Sub

    <Fact>
    Public Sub AlterarTabela_ListsTheDataRows_WhenTheFirstRowHasSeveralTexts()
        ' A table drawn with no title: its first row holds a text in each column.
        Dim Textos As String()() = {({"Lista", "de", "peças"}), ({"Part No.", "Name", "Material"}), ({"0985-4", "Bolt", "Steel"}), ({"3476-K", "Tile", "Ceramic"})}
        ' The table is built straight in the database, with its title suppressed, so its first row
        ' is an ordinary row with three texts.
        Dim Tabela As New Table With {.IsTitleSuppressed = True}
        Using Tr As Transaction = Host.ActiveDocument.Database.TransactionManager.StartTransaction()
            Tabela.SetSize(Textos.Length, 3)
            For l As Integer = 0 To Textos.Length - 1
                For c As Integer = 0 To 2
                    Tabela.Cells(l, c).TextString = Textos(l)(c)
                Next
            Next
            ' The table is appended to model space and registered with the transaction; after the
            ' commit it has the handle that AlterarTabela is given.
            CType(Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Host.ActiveDocument.Database), OpenMode.ForWrite), BlockTableRecord).AppendEntity(Tabela)
            Tr.AddNewlyCreatedDBObject(Tabela, True)
            Tr.Commit()
        End Using
        Dim Linhas As New List(Of String)
        Dim AoOcioso As EventHandler =
            Sub(s, e)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        f.Controls.OfType(Of Button)().First().PerformClick()
                    ElseIf f.Name = "frmEditTable" AndAlso Linhas.Count = 0 Then
                        Dim Grade As DataGridView = f.Controls.Find("GridTable", True)(0)
                        For Each Linha As DataGridViewRow In Grade.Rows
                            Linhas.Add(String.Join("|", Linha.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                        Next
                        Grade.Rows(1).Cells(2).Value = "Granito"
                        CType(f.Controls.Find("btnUpdateTable", True)(0), Button).PerformClick()
                    End If
                Next
            End Sub
        AddHandler Application.Idle, AoOcioso
        Try
            Host.Run("AlterarTabela", Tabela.Handle.ToString())
        Finally
            RemoveHandler Application.Idle, AoOcioso
        End Try

        ' Neither the first row ("Lista de peças") nor the header is listed; grid row 1 still maps
        ' to table row 3.
        Assert.Equal({"0985-4|Bolt|Steel", "3476-K|Tile|Ceramic"}, Linhas.ToArray())
        Assert.Equal("Granito", Tabela.Cells(3, 2).TextString)
        Assert.Equal("Steel", Tabela.Cells(2, 2).TextString)
    End Sub

    <Fact>
    Public Sub PrintLayout1_DrawsTheLayoutFile_OnThePrintLayer_ScaledByUserR2TimesUserR3()
        ' *HEAD* and *BODY* mark the title and body sections of the layout file; only the texts
        ' after each marker reach the table.
        File.WriteAllLines(Path.Combine(Pasta, "Layout1.txt"), {"*HEAD*", "RELATORIO DE TESTE", "*BODY*", "Linha um", "Linha dois"}, Text.Encoding.Default)

        Host.Run("(setvar ""USERR2"" 1.0)", "(setvar ""USERR3"" 1.0)")
        ' Drawn first at scale 1 × 1, which gives the reference width.
        Host.Run(Sub() Call New DraviRa.LibraryTable().SetFileRTF_PrintLayout1(Nothing), "0,0")
        Dim Largura As Double = UltimaTabela().Width

        ' 2.0 × 1.5 = 3, so the second table must be three times as wide.
        Host.Run("(setvar ""USERR2"" 2.0)", "(setvar ""USERR3"" 1.5)")
        Dim Saida As String = Host.Run(Sub() Call New DraviRa.LibraryTable().SetFileRTF_PrintLayout1(Nothing), "5,5")

        Dim Tabela As Table = UltimaTabela()
        Assert.Contains("printlayout1", Saida)
        ' The title is trimmed because ReadTxtPrint indents every line by the blank space setting
        ' in the ini.
        Assert.Equal("RELATORIO DE TESTE", Tabela.Cells(0, 0).TextString.Trim())
        Dim Corpo As String = Tabela.Cells(1, 0).TextString
        Assert.Contains("Linha um", Corpo)
        Assert.Contains("Linha dois", Corpo)
        Assert.DoesNotContain("*BODY*", Corpo)
        Assert.Equal(3 * Largura, Tabela.Width, 6)
        Dim Camadas As LayerTable = Host.ActiveDocument.Database.LayerTableId.GetObject(OpenMode.ForRead)
        ' The table is drawn on the IMPRESSAO layer, so that layer must exist afterwards.
        Assert.True(Camadas.Has("IMPRESSAO"))
    End Sub

    <Fact>
    Public Sub ReadTxtPrint_IndentsTheBodyByTheBlankSpaceSetInTheProgramIni()
        File.WriteAllLines(Path.Combine(Pasta, "Layout1.txt"), {"*HEAD*", "TITULO", "corpo"}, Text.Encoding.Default)
        Dim Ini As String = Path.Combine(Pasta, "IniApp.ini")
        ' Writes the indent setting into the ini file the plug-in reads from the test folder.
        Kernel32.WritePrivateProfileString("Layout", "EspacoVazio_PrintRelatorio1", "2", Ini)
        Try
            Dim Linhas As ArrayList = New DraviRa.LibraryTable().ReadTxtPrint("Layout1.txt")

            ' The setting plus one space: "2" gives three.
            Assert.Equal({"   TITULO", "   corpo"}, Linhas.Cast(Of String)().ToArray())
        Finally
            ' The key is written back empty, so the tests that follow do not read an indent of 2.
            Kernel32.WritePrivateProfileString("Layout", "EspacoVazio_PrintRelatorio1", "", Ini)
        End Try
    End Sub

End Class
