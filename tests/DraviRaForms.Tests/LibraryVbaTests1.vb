''' <summary>
''' Lisp functions of LibraryVBA that export the lighting catalogue to GalravanDt3.dll, called through the CAD host.
''' </summary>
<Collection("Plugin")>
Public Class LibraryVbaTests1

    Shared Sub New()
        ' Runs once for the class, before its first test.
        PluginStart()
    End Sub

    Private Shared Function Dt3() As String
        ' The export file is read as plain text despite its .dll extension.
        Return File.ReadAllText(Path.Combine(AppFolder(), "GalravanDt3.dll"))
    End Function

    <Fact>
    Public Sub Aengedt3_Full_ExportsIlluminanceAndIntensityRows()
        Exec("APOWER", "Delete From AeleLux Where CodLux = '93L'")
        Exec("APOWER", "Delete From TIntensidadeLuminosa Where CodEle = '930101'")
        Exec("APOWER", "Insert Into AeleLux (CodLux, Descricao, Lux) Values ('93L', 'Sala', 300)")
        ' With no column list, the values must follow the table's column order: element, then the
        ' two numbers.
        Exec("APOWER", "Insert Into TIntensidadeLuminosa Values ('930101', 10, 100)")

        Dim Saida As String = Host.Run("(Aengedt3_Full)")

        ' Rows are removed before asserting, so a failed assertion leaves no test data behind.
        Exec("APOWER", "Delete From AeleLux Where CodLux = '93L'")
        Exec("APOWER", "Delete From TIntensidadeLuminosa Where CodEle = '930101'")
        Assert.DoesNotContain("error", Saida)
        Assert.Contains("93L|Sala|300", Dt3())
        Assert.Contains("930101|10|100", Dt3())
    End Sub

    <Fact>
    Public Sub Aengedt3_Full_GivesEveryLuminaireWithoutIntensitiesTheSameAngles()
        Exec("APOWER", "Delete From TFluxoLuminoso Where CodEle In ('930101', '930102')")
        Exec("APOWER", "Delete From TIntensidadeLuminosa Where CodEle In ('930101', '930102')")
        ' Both luminaires get a flux row, and their intensities were deleted just above.
        Exec("APOWER", "Insert Into TFluxoLuminoso Values ('930101', 10, 20)")
        Exec("APOWER", "Insert Into TFluxoLuminoso Values ('930102', 10, 20)")

        Dim Saida As String = Host.Run("(Aengedt3_Full)")

        Exec("APOWER", "Delete From TFluxoLuminoso Where CodEle In ('930101', '930102')")
        Assert.DoesNotContain("error", Saida)
        Dim Linhas As String() = Dt3().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        For Each CodEle As String In {"930101", "930102"}
            ' Each luminaire is expected to get eight lines, angles 10 to 80 in steps of 10, each
            ' ending in "|0". The filter keeps only lines that start with that code and end in
            ' "|0".
            Assert.Equal({10, 20, 30, 40, 50, 60, 70, 80}.Select(Function(a) CodEle & "|" & a & "|0"),
                         Linhas.Where(Function(l) l.StartsWith(CodEle & "|") AndAlso l.EndsWith("|0")))
        Next
    End Sub

    <Fact>
    Public Sub ReturnData_GalravanDt3_EmptyLuxExportsWithoutThatFilter()
        Exec("APOWER", "Delete From AeleLux Where CodLux = '93L'")
        Exec("APOWER", "Insert Into AeleLux (CodLux, Descricao, Lux) Values ('93L', 'Sala', 300)")

        ' The third field, the lux value, is left empty, so only the code filters the table.
        Dim Saida As String = Host.Run("(ReturnData_GalravanDt3 ""tab_aelelux|93L||"")")

        Exec("APOWER", "Delete From AeleLux Where CodLux = '93L'")
        Assert.DoesNotContain("error", Saida)
        ' The joined lines read: the table header, the row's fields, then the closing "[]".
        Assert.Equal("[TAB_AELELUX]|93L|Sala|300|[]", String.Join("|", Dt3().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)))
    End Sub

    <Fact>
    Public Sub ReturnData_GalravanDt3_Luminoso_FiltersByBothFluxes()
        Exec("APOWER", "Delete From TFluxoLuminoso Where CodEle = '930101'")
        Exec("APOWER", "Insert Into TFluxoLuminoso Values ('930101', 10, 20)")
        Exec("APOWER", "Insert Into TFluxoLuminoso Values ('930101', 10, 30)")

        ' Fluxes 10 and 30 select only the second inserted row. 10 and 20 is left out.
        Dim Saida As String = Host.Run("(ReturnData_GalravanDt3 ""tab_luminoso|930101|10|30"")")

        Exec("APOWER", "Delete From TFluxoLuminoso Where CodEle = '930101'")
        Assert.DoesNotContain("error", Saida)
        Assert.Equal("[TAB_LUMINOSO]|930101|10|30|[]", String.Join("|", Dt3().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)))
    End Sub

    <Fact>
    Public Sub ReturnData_GalravanDt3_AeleReg_FindsTheRegionByAMarkedPartOfItsName()
        Exec("APOWER", "Delete From AeleReg Where CodReg = '93R'")
        Exec("APOWER", "Insert Into AeleReg (CodReg, RegNome) Values ('93R', 'Zona Sul 93')")

        Dim Saida As String = Host.Run("(ReturnData_GalravanDt3 ""tab_aelereg||** Sul 93|"")")

        Exec("APOWER", "Delete From AeleReg Where CodReg = '93R'")
        Assert.DoesNotContain("error", Saida)
        ' Index 1 is the first line after the table header.
        Assert.StartsWith("93R|Zona Sul 93|", Dt3().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)(1))
    End Sub

    <Fact>
    Public Sub ReturnData_GalravanDt3_AeleUtil_LogsAFileThatCannotBeWritten()
        Dim Arquivo As String = Path.Combine(AppFolder(), "GalravanDt3.dll")
        File.Delete(Arquivo)
        ' A directory with the file's name makes the export's write fail. Finally removes it even
        ' if the run throws.
        Directory.CreateDirectory(Arquivo)
        Dim Saida As String
        Try
            Saida = Host.Run("(ReturnData_GalravanDt3 ""tab_aeleutil|||"")")
        Finally
            Directory.Delete(Arquivo)
        End Try

        Assert.DoesNotContain("error", Saida)
        ' The failure shows up in the error log rather than as an error in the host output.
        Assert.Contains("GalravanD3_AeleUtil", File.ReadAllText(Path.Combine(AppFolder(), "Log", "GalravanError.log")))
    End Sub

End Class
