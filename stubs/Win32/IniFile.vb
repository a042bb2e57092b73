' Part of the stand-in for kernel32.dll: an initialization (.ini) file as GetPrivateProfileStringA
' and WritePrivateProfileStringA read and write it. Section and key names are case-insensitive;
' values lose surrounding blanks and one pair of enclosing quotes; lines before the first section
' and lines starting with ";" are kept but not read; the file's own lines and line ends are kept
' when it is written back.

Friend Class IniKey
    Public Key As String
    Public Value As String
    Public Line As Integer
End Class

Friend Class IniSection
    Public Name As String
    Public Line As Integer
    Public LastLine As Integer
    Public ReadOnly Keys As New List(Of IniKey)
    Public Owner As IniFile

    Public Function Find(ByVal sKey As String) As IniKey
        Dim sName As String = sKey.Trim()
        Return Keys.FirstOrDefault(Function(k) String.Equals(k.Key, sName, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Sub Remove(ByVal sKey As String)
        Dim oKey As IniKey = Find(sKey)
        If oKey IsNot Nothing Then
            Owner.Lines.RemoveAt(oKey.Line)
            Owner.Parse()
        End If
    End Sub
End Class

Friend Class IniFile
    Public ReadOnly Lines As New List(Of String)
    Public ReadOnly Sections As New List(Of IniSection)
    Private ReadOnly FileName As String
    Private NewLine As String = vbCrLf
    Private FileEncoding As Encoding = Ansi

    Private Sub New(ByVal sFileName As String)
        FileName = sFileName
    End Sub

    Private Shared ReadOnly Property Ansi As Encoding
        Get
            Try
                Return Encoding.GetEncoding(1252)
            Catch ex As Exception
                Return Encoding.GetEncoding(28591)
            End Try
        End Get
    End Property

    Public Shared Function Load(ByVal sFileName As String) As IniFile
        Dim oIni As New IniFile(WinPath.Resolve(If(sFileName, "")))
        If oIni.FileName <> "" AndAlso File.Exists(oIni.FileName) Then
            Dim aBytes As Byte() = File.ReadAllBytes(oIni.FileName)
            Dim sText As String
            Try
                ' UTF-8 when the bytes are valid UTF-8, else the Windows ANSI code page.
                sText = New UTF8Encoding(False, True).GetString(aBytes)
                If sText.Length > 0 AndAlso sText(0) = ChrW(&HFEFF) Then
                    sText = sText.Substring(1)
                    oIni.FileEncoding = New UTF8Encoding(True)
                Else
                    ' Windows' ANSI profile functions read a file with no UTF-16 byte order mark
                    ' in the ANSI code page and write it back that way, whereas this stub reads
                    ' valid UTF-8 as UTF-8 and writes the file back as UTF-8 when any byte was
                    ' &H80 or more; it also reads no UTF-16 file, which Windows does when the file
                    ' starts with a UTF-16 byte order mark.
                    oIni.FileEncoding = If(aBytes.Any(Function(b) b >= &H80), New UTF8Encoding(False), Ansi)
                End If
            Catch ex As DecoderFallbackException
                sText = Ansi.GetString(aBytes)
            End Try
            If sText.Contains(vbCrLf) Then
                oIni.NewLine = vbCrLf
            ElseIf sText.Contains(vbLf) Then
                oIni.NewLine = vbLf
            End If
            oIni.Lines.AddRange(sText.Replace(vbCrLf, vbLf).Split(ChrW(10)))
            ' The text after the last line end is an empty piece, not a line.
            If oIni.Lines.Count > 0 AndAlso oIni.Lines(oIni.Lines.Count - 1) = "" Then oIni.Lines.RemoveAt(oIni.Lines.Count - 1)
        End If
        oIni.Parse()
        Return oIni
    End Function

    Public Sub Parse()
        Sections.Clear()
        Dim oCurrent As IniSection = Nothing
        For i As Integer = 0 To Lines.Count - 1
            Dim sLine As String = Lines(i).Trim()
            If sLine.StartsWith("[") Then
                Dim iEnd As Integer = sLine.IndexOf("]"c)
                oCurrent = New IniSection With {.Name = If(iEnd > 0, sLine.Substring(1, iEnd - 1), sLine.Substring(1)).Trim(), .Line = i, .LastLine = i, .Owner = Me}
                Sections.Add(oCurrent)
            ElseIf oCurrent IsNot Nothing AndAlso sLine <> "" AndAlso Not sLine.StartsWith(";") Then
                Dim iEqual As Integer = sLine.IndexOf("="c)
                Dim oKey As New IniKey With {.Line = i}
                If iEqual < 0 Then
                    oKey.Key = sLine
                    oKey.Value = ""
                Else
                    oKey.Key = sLine.Substring(0, iEqual).Trim()
                    oKey.Value = Unquote(sLine.Substring(iEqual + 1).Trim())
                End If
                oCurrent.Keys.Add(oKey)
                oCurrent.LastLine = i
            End If
        Next
    End Sub

    Private Shared Function Unquote(ByVal sValue As String) As String
        If sValue.Length >= 2 AndAlso (sValue(0) = """"c OrElse sValue(0) = "'"c) AndAlso sValue(sValue.Length - 1) = sValue(0) Then
            Return sValue.Substring(1, sValue.Length - 2)
        End If
        Return sValue
    End Function

    ' The first section of that name, as Windows reads it.
    Public Function Find(ByVal sSection As String) As IniSection
        Dim sName As String = sSection.Trim()
        Return Sections.FirstOrDefault(Function(s) String.Equals(s.Name, sName, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Sub SetValue(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        Dim oSection As IniSection = Find(sSection)
        Dim sLine As String = sKey.Trim() & "=" & sValue
        If oSection Is Nothing Then
            Lines.Add("[" & sSection.Trim() & "]")
            Lines.Add(sLine)
        Else
            Dim oKey As IniKey = oSection.Find(sKey)
            If oKey Is Nothing Then
                Lines.Insert(oSection.LastLine + 1, sLine)
            Else
                Lines(oKey.Line) = sLine
            End If
        End If
        Parse()
    End Sub

    Public Sub RemoveSection(ByVal sSection As String)
        Dim oSection As IniSection = Find(sSection)
        If oSection Is Nothing Then Return
        Dim iNext As Integer = Lines.Count
        Dim iIndex As Integer = Sections.IndexOf(oSection)
        If iIndex < Sections.Count - 1 Then iNext = Sections(iIndex + 1).Line
        Lines.RemoveRange(oSection.Line, iNext - oSection.Line)
        Parse()
    End Sub

    Public Sub Save()
        If FileName = "" Then Throw New IOException("no file")
        Dim sText As New StringBuilder
        For Each sLine As String In Lines
            sText.Append(sLine).Append(NewLine)
        Next
        File.WriteAllText(FileName, sText.ToString(), FileEncoding)
    End Sub
End Class
