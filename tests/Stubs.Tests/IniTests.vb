
''' <summary>Configuration files read and written through 035's own Galravan Get/SetCfg (kernel32 INI stand-in).</summary>
Public Class IniTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, named by a fresh GUID, so no two
    ''' tests share an INI file; Dispose removes it.
    ''' </summary>
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "stubs-ini-" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The existence check covers tests that never called TempIni; the recursive delete removes
        ' the INI inside.
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Finds ModRegistry by name in the library's assembly and invokes a static member, public or
    ''' not; args must match its parameters in order.
    ''' </summary>
    Private Shared Function CallModRegistry(ByVal name As String, ParamArray args As Object()) As Object
        Dim m As Type = GetType(Library_ObviNix.LibraryApplication).Assembly.GetType("Library_ObviNix.ModRegistry")
        Return m.GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    Private Function TempIni() As String
        ' The folder must exist first, because the tests write the file into it directly.
        IO.Directory.CreateDirectory(dir)
        ' A Windows name, as the code builds it.
        Return dir & "\IniApp.ini"
    End Function

    <Fact>
    Public Sub SetCfg_ThenGetCfg_RoundTripsThroughTheFile()
        Dim file As String = TempIni()
        ' Two sections written one after the other; the expected text shows each new section
        ' appended after the last, in call order.
        Assert.True(CBool(CallModRegistry("GALRAVAN_bSetCfg", "Configuration", "CodeApplication", "AP_2016", file)))
        Assert.True(CBool(CallModRegistry("GALRAVAN_bSetCfg", "AppData", "AENGECAPP", "AELE", file)))
        Assert.Equal("AP_2016", CallModRegistry("GALRAVAN_sGetCfg", "Configuration", "CodeApplication", file))
        Assert.Equal("[Configuration]" & vbCrLf & "CodeApplication=AP_2016" & vbCrLf & "[AppData]" & vbCrLf & "AENGECAPP=AELE" & vbCrLf,
                     IO.File.ReadAllText(file.Replace("\"c, IO.Path.DirectorySeparatorChar)))
    End Sub

    <Fact>
    Public Sub GetCfg_FollowsWindowsRules_CaseBlanksQuotesMissingKeys_AndSetCfgUpdatesInPlace()
        Dim file As String = TempIni()
        IO.File.WriteAllText(file.Replace("\"c, IO.Path.DirectorySeparatorChar),
                             "; comentário" & vbCrLf & "[Configuration]" & vbCrLf & "  WinVersion =  ""Windows 10""  " & vbCrLf & "CodeApplication=AP_2015" & vbCrLf & vbCrLf & "[Caracteres]" & vbCrLf & "ActiveCultureInfo=F" & vbCrLf)
        ' Section and key match regardless of case, and the value loses its surrounding blanks and
        ' quotes: the padded, quoted "Windows 10" line reads back as Windows 10.
        Assert.Equal("Windows 10", CallModRegistry("GALRAVAN_sGetCfg", "CONFIGURATION", "winversion", file))
        ' A missing key and a missing section both give an empty string.
        Assert.Equal("", CallModRegistry("GALRAVAN_sGetCfg", "Configuration", "SoftwareApp", file))
        Assert.Equal("", CallModRegistry("GALRAVAN_sGetCfg", "Nada", "WinVersion", file))
        ' The expected text shows the existing line rewritten with the key as spelled here
        ' ("codeapplication"), while the comment, the blank line and the other section stay as
        ' they were.
        Assert.True(CBool(CallModRegistry("GALRAVAN_bSetCfg", "configuration", "codeapplication", "AP_2016", file)))
        ' The new key is placed at the end of its section, before the blank line that ends it.
        Assert.True(CBool(CallModRegistry("GALRAVAN_bSetCfg", "Configuration", "SoftwareApp", "APWR", file)))
        Assert.Equal("; comentário" & vbCrLf & "[Configuration]" & vbCrLf & "  WinVersion =  ""Windows 10""  " & vbCrLf & "codeapplication=AP_2016" & vbCrLf & "SoftwareApp=APWR" & vbCrLf & vbCrLf & "[Caracteres]" & vbCrLf & "ActiveCultureInfo=F" & vbCrLf,
                     IO.File.ReadAllText(file.Replace("\"c, IO.Path.DirectorySeparatorChar)))
        ' A folder that does not exist: the write fails, as the API's zero result tells.
        Assert.False(CBool(CallModRegistry("GALRAVAN_bSetCfg", "Configuration", "X", "1", file & "\nada\IniApp.ini")))
    End Sub

End Class
