Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Xunit
Imports Autodesk.AutoCAD.DatabaseServices
Imports AutoCADHost

''' <summary>
''' The plug-in's jobs run as the CAD runs them: DraviRa NETLOADed by the host, its Lisp functions
''' and commands dispatched from input lines, the drawing and the files read back.
''' </summary>
Public Class HostTests

    Private Shared ReadOnly Pasta As String = Path.GetDirectoryName(GetType(HostTests).Assembly.Location)

    Shared Sub New()
        Host.NetLoad(Path.Combine(Pasta, "DraviRa.dll"))
    End Sub

    ''' <summary>Runs the lines while every window that opens is read and closed by Escape.</summary>
    Private Shared Function RunClosingWindows(ByVal Titulos As List(Of String), ParamArray lines() As String) As String
        Dim AoOcioso As EventHandler =
            Sub(s, e)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Visible AndAlso f.Modal Then
                        Titulos.Add(f.Text & "|" & String.Join("|", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                        f.DialogResult = DialogResult.Cancel
                        f.Close()
                    End If
                Next
            End Sub
        AddHandler Application.Idle, AoOcioso
        Try
            Return Host.Run(lines)
        Finally
            RemoveHandler Application.Idle, AoOcioso
        End Try
    End Function

    ''' <summary>Runs SQL on the program's APower database.</summary>
    Private Shared Sub Banco(ParamArray Sqls() As String)
        Using Conn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Pasta, "APower.mdb"))
            Conn.Open()
            For Each Sql As String In Sqls
                Using Cmd As New OleDbCommand(Sql, Conn)
                    Cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ReturnPath_Install_GivesTheProgramFolder()
        Dim Saida As String = Host.Run("(ReturnPath_Install)")

        Assert.Contains("""" & Pasta, Saida)
    End Sub

    <Fact>
    Public Sub MenuDialog_IsRefused_WhenNoLicenceIsRegistered()
        Dim Janelas As New List(Of String)

        Dim Saida As String = RunClosingWindows(Janelas, "(Load_Apwrcon)")

        Assert.Contains(Janelas, Function(j) j.StartsWith("Software nao válidado|"))
        Assert.DoesNotContain(Janelas, Function(j) j.StartsWith("Concession"))
        Assert.Contains("nil", Saida)
    End Sub

    <Fact>
    Public Sub CriaArco_DrawsTheArcThroughThreePickedPoints()
        Dim Saida As String = Host.Run("cra3p", "0,0", "10,10", "20,0")

        Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Host.ActiveDocument.Database).GetObject(OpenMode.ForRead)
        Dim Arco As Arc = Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Arc)().Last()
        Assert.Contains("+ Arc", Saida)
        Assert.Equal(10, Arco.Radius, 6)
        Assert.Equal(New Autodesk.AutoCAD.Geometry.Point3d(10, 0, 0), Arco.Center)
    End Sub

    <Fact>
    Public Sub ReturnData_GalravanDt_WritesTheSymbolsOfTheCodeToTheExchangeFile()
        Dim Arquivo As String = Path.Combine(Pasta, "GalravanDt.dll")
        If File.Exists(Arquivo) Then File.Delete(Arquivo)
        Banco("INSERT INTO AeleClas (CodClas, ClasDes) VALUES ('9901', 'Tomada teste')",
              "INSERT INTO AeleBase (CodEle, CodClas, EleLeg, EleNome) VALUES ('990001', '9901', 'TUG 100VA', 'TOM01')")
        Try
            Host.Run("(ReturnData_GalravanDt ""990001"")")
        Finally
            Banco("DELETE FROM AeleBase WHERE CodEle = '990001'", "DELETE FROM AeleClas WHERE CodClas = '9901'")
        End Try

        Dim Linhas As String() = File.ReadAllLines(Arquivo, System.Text.Encoding.Default)
        Assert.Equal("CODSYMB||CLASSE|DESCR|??????|DWGFILE", Linhas(0))
        Assert.Equal("990001|9901|Tomada teste|TUG 100VA|TOM01|TOM01.dwg", Linhas(1))
    End Sub

End Class
