Imports System.IO
Imports Xunit
Imports Autodesk.AutoCAD.DatabaseServices
Imports AutoCADHost

''' <summary>
''' The table scale queued to the CAD under the Brazilian settings (decimal comma) the plug-in runs with.
''' </summary>
<Collection("Plugin")>
Public Class TableScaleTests
    Inherits BrazilianCulture

    Shared Sub New()
        Host.NetLoad(Path.Combine(Path.GetDirectoryName(GetType(TableScaleTests).Assembly.Location), "DraviRa.dll"))
    End Sub

    <Fact>
    Public Sub CreateTableSample_ScalesItsTableByUserR2TimesUserR3_UnderBrazilianSettings()
        Host.Run("(setvar ""USERR2"" 2.0)", "(setvar ""USERR3"" 0.75)")
        Host.Run("(CreateTableSample)", "0,0")

        Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Host.ActiveDocument.Database).GetObject(OpenMode.ForRead)
        Dim Tabela As Table = Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Table)().Last()
        ' Columns of 5 units scaled by 2 × 0,75 = 1,5.
        Assert.Equal(Tabela.Columns.Count * 5 * 1.5, Tabela.Width, 6)
    End Sub

    ''' <summary>
    ''' What draws the table at 0,0: the legends, LegendAuto's form; the photovoltaic result, its result and
    ''' print forms as FotoVoltaico_Resultado opens them past the menu's check, on a system saved and then
    ''' deleted as the system register does; the table layouts that no command of the plug-in calls, the class.
    ''' </summary>
    Private Shared Function Drawer(ByVal Kind As String) As Action
        Dim Layout As New ArrayList From {5, 4, 3, 20, "S", "Titulo da tabela", 1}
        Dim Lines As New ArrayList From {"TITULO|", "Coluna A|Coluna B|", "1|2|", "3|4|"}
        Select Case Kind
            Case "Legenda"
                Return Sub() Call New Driver().On("frmLegenda", Sub(f) Driver.Click(f, "btnOk")).Run(Sub() Host.Run("(LegendAuto)", "0,0"))
            Case "FotoVoltaico"
                Return Sub()
                           Dim Sist As New JalriRa.ApwrFotoV_SistBLL With {.ID = 36, .ID_SIST = 0, .DES_SIST = "Sistema 36"}
                           Dim Id As Integer = Sist.IU_sp_APWRFOTOV_SIST()
                           Call New Driver().On("frm_FotoV_Resultado", Sub(f) Driver.Click(f, "btnDraw"), Sub(f) Driver.Click(f, "btnClose")) _
                                            .On("frm_FotoV_Print", Sub(f) Driver.Click(f, "btnDraw")) _
                                            .Run(Sub() Host.Run(Sub() Call New DraviRa.frm_FotoV_Resultado With {.ID_SIST = Id}.ShowDialog(), "0,0"))
                           Sist.ID_SIST = Id
                           Sist.D_sp_APWRFOTOV_SIST()
                       End Sub
            Case "Legenda1"
                Return Sub() Host.Run(Sub() Call New DraviRa.LibraryTable().FormatarTabela_Legenda1(Layout, Lines), "0,0")
            Case "Layout4"
                Return Sub() Host.Run(Sub() Call New DraviRa.LibraryTable().FormatarTabela_Layout4_ComFormatacaoDefault(Layout, Lines), "0,0")
            Case "Padrao"
                Return Sub() Host.Run(Sub() Call New DraviRa.LibraryTable().FormatarTabela_Padrao(Layout, Lines), "0,0")
            Case Else
                Return Sub() Host.Run(Sub() Call New DraviRa.LibraryTable().PrintLayout4_NoFormat(Lines), "0,0")
        End Select
    End Function

    ' LibraryTable.Layout4NoFormat (NoFormat) leaves the table unscaled when USERR2 is 0,001.
    <Theory>
    <InlineData("Legenda", 0.001, 50.0, 0.05)>
    <InlineData("FotoVoltaico", 0.001, 50.0, 0.05)>
    <InlineData("Legenda1", 0.001, 50.0, 0.05)>
    <InlineData("Layout4", 0.001, 50.0, 0.05)>
    <InlineData("Padrao", 0.001, 50.0, 0.05)>
    <InlineData("NoFormat", 2.0, 0.75, 1.5)>
    Public Sub Table_IsScaledByUserR2TimesUserR3_UnderBrazilianSettings(ByVal Kind As String, ByVal R2 As Double, ByVal R3 As Double, ByVal Factor As Double)
        OpenProject(36, "P1", "D1")
        PluginStart()
        Using New OwnDrawing()
            ' A symbol of the program in the drawing, for the legend.
            InsertBlock("S990201", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9902"), New TypedValue(1000, "990201")))
            Dim Draw As Action = Drawer(Kind)
            Dim Widths As New List(Of Double)
            For Each Pair As Double() In {New Double() {1, 1}, New Double() {R2, R3}}
                Host.Run("(setvar ""USERR2"" " & Pair(0).ToString(Globalization.CultureInfo.InvariantCulture) & ")", "(setvar ""USERR3"" " & Pair(1).ToString(Globalization.CultureInfo.InvariantCulture) & ")")
                Draw()
                Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Host.ActiveDocument.Database).GetObject(OpenMode.ForRead)
                Widths.Add(Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Table)().Last().Width)
            Next
            Assert.Equal(Factor * Widths(0), Widths(1), 6)
        End Using
    End Sub

    <Fact>
    Public Sub Legend_KeepsItsSymbolColumn_AndFitsItsTextColumnToTheLongestText()
        OpenProject(36, "P1", "D1")
        PluginStart()
        Using New OwnDrawing()
            InsertBlock("S990201", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9902"), New TypedValue(1000, "990201")))
            Host.Run("(setvar ""USERR2"" 1.0)", "(setvar ""USERR3"" 1.0)")
            Drawer("Legenda")()
            Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Host.ActiveDocument.Database).GetObject(OpenMode.ForRead)
            Dim Legenda As Table = Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Table)().Last()
            Dim Maior As Integer = Enumerable.Range(1, Legenda.Rows.Count - 1).Max(Function(r) Legenda.Cells(r, 1).TextString.Length)
            ' The symbol column keeps the width 5 it is made with; the text column takes 1,25 × the
            ' text height 0,75 per character of its longest text.
            Assert.Equal(5, Legenda.Columns(0).Width, 6)
            Assert.Equal(Maior * 0.75 * 1.25, Legenda.Columns(1).Width, 6)
        End Using
    End Sub

End Class
