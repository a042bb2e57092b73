Module APWR_HELP

    'It is called help from current context.
    '
    Public Function CallHelp()
        ' If apwr.chm is missing from the install folder, no help opens.
        Dim sHTML As String

        '
        sHTML = GALRAVAN_library.GetAppInstall() & "apwr.chm"
        '
        If My.Computer.FileSystem.FileExists(sHTML) Then
            Help.ShowHelp(Nothing, sHTML)
        End If

    End Function
End Module
