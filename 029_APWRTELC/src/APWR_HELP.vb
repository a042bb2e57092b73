' Opens apwr.chm from the install folder through Help.ShowHelp when the file exists; otherwise
' CallHelp does nothing.
Option Strict Off
Option Explicit On

Module APWR_HELP
    Public Function CallHelp()
        Dim HelpFile As String
        HelpFile = GALRAVAN_Library.GetAppInstall() & "apwr.chm"
        If My.Computer.FileSystem.FileExists(HelpFile) Then
            Help.ShowHelp(Nothing, HelpFile)
        End If
        Return Nothing
    End Function
End Module
