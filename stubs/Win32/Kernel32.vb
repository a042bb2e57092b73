' Stand-in for kernel32.dll functions that the code declares (Declare ... Lib "kernel32").
' Each function keeps the Declare's name and parameters; string buffers are ByRef, as a Declare
' passes them, and are filled the way the ANSI function fills them (text, a null, then the rest of
' the caller's buffer).

Public Module Kernel32

    Private ReadOnly IniLock As New Object

    ' ------------------------------------------------------------------------------------------
    ' Initialization files (GetPrivateProfileStringA / WritePrivateProfileStringA)
    ' ------------------------------------------------------------------------------------------

    Public Function GetPrivateProfileString(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim sValue As String
        Dim bList As Boolean = False

        SyncLock IniLock
            Dim oIni As IniFile = IniFile.Load(lpFileName)
            If lpSectionName Is Nothing Then
                ' Names of all sections, each followed by a null.
                sValue = String.Concat(oIni.Sections.Select(Function(s) s.Name & vbNullChar))
                bList = True
            ElseIf lpKeyName Is Nothing Then
                ' Names of all keys of the section, each followed by a null.
                Dim oSection As IniSection = oIni.Find(lpSectionName)
                sValue = If(oSection Is Nothing, "", String.Concat(oSection.Keys.Select(Function(k) k.Key & vbNullChar)))
                bList = True
            Else
                Dim oSection As IniSection = oIni.Find(lpSectionName)
                Dim oKey As IniKey = If(oSection Is Nothing, Nothing, oSection.Find(lpKeyName))
                If oKey Is Nothing Then
                    sValue = If(lpDefault, "").TrimEnd(" "c)
                Else
                    sValue = oKey.Value
                End If
            End If
        End SyncLock

        Return FillBuffer(lpReturnedString, nSize, sValue, bList)
    End Function

    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        If lpApplicationName Is Nothing OrElse lpFileName Is Nothing Then Return 0
        Try
            SyncLock IniLock
                Dim oIni As IniFile = IniFile.Load(lpFileName)
                If lpKeyName Is Nothing Then
                    ' No key: the whole section is deleted.
                    oIni.RemoveSection(lpApplicationName)
                ElseIf lpString Is Nothing Then
                    ' No value: the key is deleted.
                    Dim oSection As IniSection = oIni.Find(lpApplicationName)
                    If oSection IsNot Nothing Then oSection.Remove(lpKeyName)
                Else
                    oIni.SetValue(lpApplicationName, lpKeyName, lpString)
                End If
                oIni.Save()
            End SyncLock
            Return 1
        Catch ex As IOException
            Return 0
        Catch ex As UnauthorizedAccessException
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Copies a result into the caller's buffer as the ANSI function does: at most nSize - 1
    ''' characters, then a null (a list ends with two nulls), the rest of the buffer unchanged.
    ''' Returns the number of characters copied without the last null.
    ''' </summary>
    Friend Function FillBuffer(ByRef sBuffer As String, ByVal nSize As Integer, ByVal sValue As String, Optional ByVal bList As Boolean = False) As Integer
        Dim sOld As String = If(sBuffer, "")
        Dim iMax As Integer = Math.Min(nSize, sOld.Length)
        If iMax <= 0 Then Return 0

        Dim sText As String = sValue
        Dim iCount As Integer
        If bList Then
            ' A list keeps its final extra null; when cut short, the last two characters are nulls.
            sText = sValue & vbNullChar
            If sText.Length > iMax Then
                If iMax < 2 Then
                    sText = New String(ChrW(0), iMax)
                Else
                    sText = sText.Substring(0, iMax - 2) & vbNullChar & vbNullChar
                End If
                iCount = iMax - 2
            Else
                iCount = sText.Length - 1
            End If
            sBuffer = sText & sOld.Substring(sText.Length)
            Return Math.Max(iCount, 0)
        End If

        If sText.Length > iMax - 1 Then sText = sText.Substring(0, iMax - 1)
        sBuffer = sText & vbNullChar & sOld.Substring(sText.Length + 1)
        Return sText.Length
    End Function

    ' ------------------------------------------------------------------------------------------
    ' Volume, system folder and locale
    ' ------------------------------------------------------------------------------------------

    ' GetVolumeInformationA declared with the serial number and flags ByRef (001, 035).
    Public Function GetVolumeSerialNumber(ByVal lpRootPathName As String, ByRef lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByRef lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
        Dim oVolume As VolumeInfo = VolumeInfo.Of(lpRootPathName)
        If oVolume Is Nothing Then Return 0
        lpVolumeSerialNumber = oVolume.Serial
        ' The maximum name length is always 255 and the flags always 0 here, whereas Windows
        ' reports the volume's own values, such as its case and compression flags.
        lpMaximumComponentLength = 255
        lpFileSystemFlags = 0
        If nVolumeNameSize > 0 Then FillBuffer(lpVolumeNameBuffer, nVolumeNameSize, oVolume.Label)
        If nFileSystemNameSize > 0 Then FillBuffer(lpFileSystemNameBuffer, nFileSystemNameSize, oVolume.FileSystem)
        Return 1
    End Function

    ' GetVolumeInformationA declared with every number ByVal As Long (007): the numbers are passed
    ' by value, so only the buffers can come back.
    Public Function GetVolumeSerialNumber(ByVal lpRootPathName As String, ByRef lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Long, ByVal lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Long, ByVal lpFileSystemFlags As Long, ByRef lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Long) As Long
        Dim iSerial, iMax, iFlags As Integer
        Return GetVolumeSerialNumber(lpRootPathName, lpVolumeNameBuffer, CInt(nVolumeNameSize), iSerial, iMax, iFlags, lpFileSystemNameBuffer, CInt(nFileSystemNameSize))
    End Function

    Public Function GetSystemDirectory(ByRef lpBuffer As String, ByVal nSize As Integer) As Integer
        Dim sDir As String = Environment.SystemDirectory
        ' Where the runtime gives no system folder, the folder of the core runtime assembly is
        ' returned, which is not a Windows system folder.
        If String.IsNullOrEmpty(sDir) Then sDir = Path.GetDirectoryName(GetType(Object).Assembly.Location)
        If sDir.Length + 1 > nSize Then Return sDir.Length + 1
        Return FillBuffer(lpBuffer, nSize, sDir)
    End Function

    Public Function GetUserDefaultLCID() As Integer
        Return Globalization.CultureInfo.CurrentCulture.LCID
    End Function

    Public Function GetLocaleInfo(ByVal Locale As Integer, ByVal LCType As Integer, ByRef lpLCData As String, ByVal cchData As Integer) As Integer
        Const LOCALE_SDECIMAL As Integer = &HE
        Dim oCulture As Globalization.CultureInfo
        Try
            oCulture = New Globalization.CultureInfo(Locale)
        Catch ex As ArgumentException
            Return 0
        End Try

        Dim sValue As String
        Select Case LCType
            Case LOCALE_SDECIMAL
                sValue = oCulture.NumberFormat.NumberDecimalSeparator
            ' Only the decimal separator is answered; every other LCType fails with 0, including
            ' LOCALE_SDECIMAL combined with a flag such as LOCALE_NOUSEROVERRIDE, whereas Windows
            ' answers them all.
            Case Else
                Return 0
        End Select
        ' With no buffer size the function answers the size needed, null included.
        If cchData = 0 Then Return sValue.Length + 1
        If sValue.Length + 1 > cchData Then Return 0
        Return FillBuffer(lpLCData, cchData, sValue) + 1
    End Function

    ' ------------------------------------------------------------------------------------------
    ' Message DLL (LoadLibraryExA / FreeLibrary): the resource DLL can't be had here; the handle
    ' stands for the file asked for, and user32 LoadString reads the message table shipped for it.
    ' ------------------------------------------------------------------------------------------

    Friend ReadOnly Libraries As New Dictionary(Of Integer, String)
    Private NextLibrary As Integer = &H10000000

    Public Function LoadLibraryEx(ByVal lpLibFileName As String, ByVal hFile As Integer, ByVal dwFlags As Integer) As Integer
        ' Any non-empty name gets a new handle without the file being looked for, whereas Windows
        ' returns 0 for a library it can't find; two loads of one name give two handles here, not
        ' one module with a raised count.
        If String.IsNullOrEmpty(lpLibFileName) Then Return 0
        SyncLock Libraries
            NextLibrary += &H10000
            Libraries(NextLibrary) = lpLibFileName
            Return NextLibrary
        End SyncLock
    End Function

    Public Function FreeLibrary(ByVal hLibModule As Integer) As Integer
        SyncLock Libraries
            Return If(Libraries.Remove(hLibModule), 1, 0)
        End SyncLock
    End Function

    ' ------------------------------------------------------------------------------------------
    ' Directory search (FindFirstFileA / FindNextFileA / FindClose / GetFileAttributesA).
    ' The caller's WIN32_FIND_DATA structure is filled by its field names.
    ' ------------------------------------------------------------------------------------------

    Private Const INVALID_HANDLE_VALUE As Integer = -1
    Private ReadOnly Searches As New Dictionary(Of Integer, Queue(Of String))
    Private NextSearch As Integer = 1

    Public Function FindFirstFile(Of T)(ByVal lpFileName As String, ByRef lpFindFileData As T) As Integer
        If String.IsNullOrEmpty(lpFileName) Then Return INVALID_HANDLE_VALUE
        Dim sPath As String = WinPath.ToLocal(lpFileName)
        Dim sDir As String = Path.GetDirectoryName(sPath)
        Dim sPattern As String = Path.GetFileName(sPath)
        If String.IsNullOrEmpty(sDir) Then sDir = "."
        sDir = WinPath.Resolve(sDir)
        If Not Directory.Exists(sDir) OrElse sPattern = "" Then Return INVALID_HANDLE_VALUE

        Dim oNames As New Queue(Of String)
        ' As on Windows, a wildcard search of a folder that is not a root lists "." and "..".
        If (sPattern.Contains("*") OrElse sPattern.Contains("?")) AndAlso Path.GetPathRoot(Path.GetFullPath(sDir)) <> Path.GetFullPath(sDir) Then
            If LikeWindows(".", sPattern) Then oNames.Enqueue(Path.Combine(sDir, "."))
            If LikeWindows("..", sPattern) Then oNames.Enqueue(Path.Combine(sDir, ".."))
        End If
        For Each sEntry As String In Directory.GetFileSystemEntries(sDir).OrderBy(Function(s) s, StringComparer.OrdinalIgnoreCase)
            If LikeWindows(Path.GetFileName(sEntry), sPattern) Then oNames.Enqueue(sEntry)
        Next
        If oNames.Count = 0 Then Return INVALID_HANDLE_VALUE

        FillFindData(lpFindFileData, oNames.Dequeue())
        SyncLock Searches
            NextSearch += 1
            Searches(NextSearch) = oNames
            Return NextSearch
        End SyncLock
    End Function

    Public Function FindNextFile(Of T)(ByVal hFindFile As Integer, ByRef lpFindFileData As T) As Integer
        Dim oNames As Queue(Of String) = Nothing
        SyncLock Searches
            If Not Searches.TryGetValue(hFindFile, oNames) Then Return 0
        End SyncLock
        If oNames.Count = 0 Then Return 0
        FillFindData(lpFindFileData, oNames.Dequeue())
        Return 1
    End Function

    Public Function FindClose(ByVal hFindFile As Integer) As Integer
        SyncLock Searches
            Return If(Searches.Remove(hFindFile), 1, 0)
        End SyncLock
    End Function

    Public Function GetFileAttributes(ByVal lpFileName As String) As Integer
        If String.IsNullOrEmpty(lpFileName) Then Return -1
        Dim sPath As String = WinPath.Resolve(lpFileName)
        If Directory.Exists(sPath) Then Return Attributes(New DirectoryInfo(sPath))
        If File.Exists(sPath) Then Return Attributes(New FileInfo(sPath))
        Return -1
    End Function

    Private Function Attributes(ByVal oInfo As FileSystemInfo) As Integer
        Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
        Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
        Dim iAttr As Integer = CInt(oInfo.Attributes) And &H7FFF
        If TypeOf oInfo Is DirectoryInfo Then iAttr = iAttr Or FILE_ATTRIBUTE_DIRECTORY
        If iAttr = 0 Then iAttr = FILE_ATTRIBUTE_NORMAL
        Return iAttr
    End Function

    Private Sub FillFindData(Of T)(ByRef oData As T, ByVal sEntry As String)
        Dim oBoxed As Object = oData
        Dim oType As Type = GetType(T)
        Dim sName As String = Path.GetFileName(sEntry)
        Dim oInfo As FileSystemInfo = If(Directory.Exists(sEntry), CType(New DirectoryInfo(sEntry), FileSystemInfo), New FileInfo(sEntry))
        Dim lSize As Long = If(TypeOf oInfo Is FileInfo AndAlso oInfo.Exists, CType(oInfo, FileInfo).Length, 0L)

        ' Only the attributes, size and names are written, so the creation, access and write times
        ' stay as the caller's structure held them, whereas Windows fills them.
        SetField(oBoxed, oType, "dwFileAttributes", Attributes(oInfo))
        SetField(oBoxed, oType, "nFileSizeHigh", CInt(lSize >> 32))
        SetField(oBoxed, oType, "nFileSizeLow", BitConverter.ToInt32(BitConverter.GetBytes(lSize), 0))
        SetField(oBoxed, oType, "cFileName", FixedChars(sName, 260))
        ' The short name is always empty here, whereas Windows gives the 8.3 name when it differs
        ' from the long one.
        SetField(oBoxed, oType, "cAlternate", FixedChars("", 14))
        oData = CType(oBoxed, T)
    End Sub

    Private Sub SetField(ByVal oBoxed As Object, ByVal oType As Type, ByVal sName As String, ByVal oValue As Object)
        Dim oField As Reflection.FieldInfo = oType.GetField(sName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
        If oField Is Nothing Then Return
        If oField.FieldType Is GetType(String) AndAlso TypeOf oValue Is Char() Then oValue = New String(CType(oValue, Char()))
        oField.SetValue(oBoxed, oValue)
    End Sub

    Private Function FixedChars(ByVal sText As String, ByVal iLength As Integer) As Char()
        Dim aChars(iLength - 1) As Char
        sText.CopyTo(0, aChars, 0, Math.Min(sText.Length, iLength - 1))
        Return aChars
    End Function

    ' File-name match with the Windows wildcards * and ?, case-insensitive.
    Private Function LikeWindows(ByVal sName As String, ByVal sPattern As String) As Boolean
        If sPattern = "*" OrElse sPattern = "*.*" Then Return True
        Dim sRegex As String = "^" & Text.RegularExpressions.Regex.Escape(sPattern).Replace("\*", ".*").Replace("\?", ".") & "$"
        Return Text.RegularExpressions.Regex.IsMatch(sName, sRegex, Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function

End Module
