Imports System.IO
Imports Xunit
Imports Autodesk.AutoCAD.DatabaseServices
Imports AutoCADHost

''' <summary>
''' The table scale queued to the CAD under the Brazilian settings (decimal comma) the plug-in runs with.
''' </summary>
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

End Class
