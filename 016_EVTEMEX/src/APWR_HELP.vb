' Opens apwr.chm from the installation directory in the help viewer if the file exists.
Imports Galravan.Library

Module APWR_HELP
    Function CallHelp()
        Dim aHelpFile As String
        aHelpFile = GALRAVAN_Library.GetAppInstall() & "apwr.chm"

        If My.Computer.FileSystem.FileExists(aHelpFile) Then
            Help.ShowHelp(Nothing, aHelpFile)
        End If
        Return Nothing
    End Function
End Module
