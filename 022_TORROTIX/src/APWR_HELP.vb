''' <summary>
''' Opens apwr.chm from the GetAppInstall directory in the help viewer, only when that file exists.
''' </summary>
Module APWR_HELP
    Public Function CallHelp()
        Dim sFilename As String

        sFilename = GetAppInstall() & "apwr.chm"

        If My.Computer.FileSystem.FileExists(sFilename) Then
            Help.ShowHelp(Nothing, sFilename)
        End If
    End Function
End Module
