' Part of the COM stand-ins: a Windows file name (backslashes, any letter case) as a name of this machine.

Friend Module LocalPath

    Public Function Resolve(ByVal sPath As String) As String
        Dim sLocal As String = If(sPath, "").Replace("\"c, Path.DirectorySeparatorChar)
        If sLocal = "" OrElse File.Exists(sLocal) OrElse Directory.Exists(sLocal) Then Return sLocal
        ' The parts that don't exist as written are matched without regard to letter case.
        Dim sDir As String = Path.GetDirectoryName(sLocal)
        If String.IsNullOrEmpty(sDir) Then Return sLocal
        sDir = Resolve(sDir)
        Dim sName As String = Path.GetFileName(sLocal)
        If Directory.Exists(sDir) Then
            Dim sFound As String = Directory.GetFileSystemEntries(sDir).FirstOrDefault(Function(e) String.Equals(Path.GetFileName(e), sName, StringComparison.OrdinalIgnoreCase))
            If sFound IsNot Nothing Then Return sFound
        End If
        Return Path.Combine(sDir, sName)
    End Function

End Module
