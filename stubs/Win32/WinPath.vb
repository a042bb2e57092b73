' Part of the stand-in for the Windows DLLs: Windows file names (backslashes, any letter case) made
' into names of this machine, and the volume facts that kernel32 GetVolumeInformationA answers.

Friend Module WinPath

    ''' <summary>Backslashes become the machine's separator.</summary>
    Public Function ToLocal(ByVal sPath As String) As String
        If Path.DirectorySeparatorChar = "\"c Then Return sPath
        Return sPath.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' The machine's name for a Windows file name: backslashes made separators, and each part that
    ''' does not exist as written matched without regard to letter case, as Windows matches it.
    ''' </summary>
    Public Function Resolve(ByVal sPath As String) As String
        Dim sLocal As String = ToLocal(sPath)
        If sLocal = "" OrElse File.Exists(sLocal) OrElse Directory.Exists(sLocal) Then Return sLocal
        Dim sSep As Char = Path.DirectorySeparatorChar
        Dim aParts As String() = sLocal.Split(sSep)
        Dim sCurrent As String = If(Path.IsPathRooted(sLocal), aParts(0) & sSep, "")
        Dim iStart As Integer = If(Path.IsPathRooted(sLocal), 1, 0)
        For i As Integer = iStart To aParts.Length - 1
            Dim sPart As String = aParts(i)
            If sPart = "" Then Continue For
            Dim sNext As String = If(sCurrent = "", sPart, Path.Combine(sCurrent, sPart))
            If Not File.Exists(sNext) AndAlso Not Directory.Exists(sNext) Then
                Dim sDir As String = If(sCurrent = "", ".", sCurrent)
                If Directory.Exists(sDir) Then
                    Dim sFound As String = Directory.GetFileSystemEntries(sDir).FirstOrDefault(Function(e) String.Equals(Path.GetFileName(e), sPart, StringComparison.OrdinalIgnoreCase))
                    If sFound IsNot Nothing Then sNext = If(sCurrent = "", Path.GetFileName(sFound), sFound)
                End If
            End If
            sCurrent = sNext
        Next
        If sLocal.EndsWith(sSep) AndAlso Not sCurrent.EndsWith(sSep) Then sCurrent &= sSep
        Return sCurrent
    End Function

End Module

Friend Class VolumeInfo
    Public Serial As Integer
    Public Label As String = ""
    Public FileSystem As String = ""

    ''' <summary>
    ''' The volume that holds the path: its file system from the mount table, its serial number from
    ''' the machine id (/etc/machine-id), which stands for the disk the system was installed on.
    ''' Nothing when the path's folder does not exist.
    ''' </summary>
    Public Shared Function [Of](ByVal sRootPath As String) As VolumeInfo
        Dim sPath As String = WinPath.Resolve(If(sRootPath, ""))
        If sPath = "" Then sPath = Directory.GetCurrentDirectory()
        If Not Directory.Exists(sPath) Then Return Nothing
        sPath = Path.GetFullPath(sPath)

        Dim oInfo As New VolumeInfo
        Dim iBest As Integer = -1
        If File.Exists("/proc/self/mounts") Then
            For Each sLine As String In File.ReadAllLines("/proc/self/mounts")
                Dim aField As String() = sLine.Split(" "c)
                If aField.Length < 3 Then Continue For
                Dim sMount As String = aField(1).Replace("\040", " ")
                If (sPath = sMount OrElse sPath.StartsWith(sMount.TrimEnd("/"c) & "/")) AndAlso sMount.Length > iBest Then
                    iBest = sMount.Length
                    oInfo.FileSystem = aField(2)
                End If
            Next
        End If

        Dim sId As String = ""
        If File.Exists("/etc/machine-id") Then sId = File.ReadAllText("/etc/machine-id").Trim()
        sId = New String(sId.Where(Function(c) Uri.IsHexDigit(c)).ToArray())
        If sId.Length >= 8 Then oInfo.Serial = BitConverter.ToInt32(BitConverter.GetBytes(Convert.ToUInt32(sId.Substring(0, 8), 16)), 0)
        Return oInfo
    End Function
End Class
