' Stand-in for Windows Script Host's WScript.Shell (wshom.ocx): special folders, environment strings
' and shortcuts, which are written as Windows shell link (.lnk) files.

Namespace WScript

    <ProgId("WScript.Shell")>
    Public Class Shell

        ' WshShell.SpecialFolders(name): the folder's path, "" for a name it doesn't know.
        Public ReadOnly Property SpecialFolders(ByVal Index As Object) As String
            Get
                Dim oFolder As Environment.SpecialFolder
                Select Case CStr(Index).ToLowerInvariant()
                    Case "desktop" : oFolder = Environment.SpecialFolder.DesktopDirectory
                    Case "mydocuments" : oFolder = Environment.SpecialFolder.Personal
                    Case "programs" : oFolder = Environment.SpecialFolder.Programs
                    Case "startmenu" : oFolder = Environment.SpecialFolder.StartMenu
                    Case "startup" : oFolder = Environment.SpecialFolder.Startup
                    Case "favorites" : oFolder = Environment.SpecialFolder.Favorites
                    Case "fonts" : oFolder = Environment.SpecialFolder.Fonts
                    Case "templates" : oFolder = Environment.SpecialFolder.Templates
                    Case "appdata" : oFolder = Environment.SpecialFolder.ApplicationData
                    Case Else : Return ""
                End Select
                ' On Windows these folders always exist; here they are made when first asked for.
                Dim sPath As String = Environment.GetFolderPath(oFolder)
                If sPath <> "" Then Directory.CreateDirectory(sPath)
                Return sPath
            End Get
        End Property

        Public Function ExpandEnvironmentStrings(ByVal Src As String) As String
            Return Environment.ExpandEnvironmentVariables(Src)
        End Function

        Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
            Return New WshShortcut(PathLink)
        End Function

    End Class

    Public Class WshShortcut
        Public ReadOnly Property FullName As String
        Public Property TargetPath As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property WindowStyle As Integer = 1

        Friend Sub New(ByVal sPathLink As String)
            FullName = sPathLink
        End Sub

        ''' <summary>
        ''' Writes the shortcut as a shell link file: header, link info with the target as local
        ''' base path, and the working folder.
        ''' </summary>
        Public Sub Save()
            Const HAS_LINK_INFO As Integer = &H2
            Const HAS_WORKING_DIR As Integer = &H10
            Const IS_UNICODE As Integer = &H80
            Dim oAnsi As Encoding = Encoding.GetEncoding(28591)
            Dim aTarget As Byte() = oAnsi.GetBytes(TargetPath & vbNullChar)

            Using oStream As New MemoryStream, oOut As New BinaryWriter(oStream)
                ' ShellLinkHeader
                oOut.Write(&H4C)
                oOut.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
                oOut.Write(HAS_LINK_INFO Or HAS_WORKING_DIR Or IS_UNICODE)
                oOut.Write(0)                 ' file attributes
                oOut.Write(New Byte(23) {})   ' creation, access and write times
                oOut.Write(0)                 ' file size
                oOut.Write(0)                 ' icon index
                oOut.Write(If(WindowStyle = 3 OrElse WindowStyle = 7, WindowStyle, 1))
                oOut.Write(New Byte(11) {})   ' hot key and reserved

                ' LinkInfo: VolumeID (fixed drive, empty label) and LocalBasePath
                Dim iVolumeSize As Integer = 16 + 1
                Dim iHeader As Integer = &H1C
                Dim iSize As Integer = iHeader + iVolumeSize + aTarget.Length + 1
                oOut.Write(iSize)
                oOut.Write(iHeader)
                oOut.Write(1)                                   ' VolumeIDAndLocalBasePath
                oOut.Write(iHeader)                             ' VolumeID offset
                oOut.Write(iHeader + iVolumeSize)               ' LocalBasePath offset
                oOut.Write(0)                                   ' no network link
                oOut.Write(iHeader + iVolumeSize + aTarget.Length) ' common path suffix offset
                oOut.Write(iVolumeSize)
                oOut.Write(3)                                   ' DRIVE_FIXED
                oOut.Write(0)                                   ' drive serial number
                oOut.Write(&H10)                                ' volume label offset
                oOut.Write(CByte(0))                            ' empty label
                oOut.Write(aTarget)
                oOut.Write(CByte(0))                            ' empty common path suffix

                ' StringData: WORKING_DIR
                oOut.Write(CShort(WorkingDirectory.Length))
                oOut.Write(Encoding.Unicode.GetBytes(WorkingDirectory))
                oOut.Write(0)                                   ' terminal block
                oOut.Flush()
                File.WriteAllBytes(LocalPath.Resolve(FullName), oStream.ToArray())
            End Using
        End Sub
    End Class

End Namespace
