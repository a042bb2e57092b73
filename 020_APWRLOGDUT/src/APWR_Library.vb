''' <summary>
''' Loads the application's message strings from a resource library in the install folder, loading
''' it on first use, and opens the help file when it is present. The library handle is kept in
''' lResourceMsg, which APWR_sGetMsgRsc fills before each lookup when it is still 0.
''' </summary>
Module APWR_Library

    Public Const gsArquivoBD_P As String = "APOWER"

    ''' <summary>
    ''' Handle of the message library; 0 until APWR_LoadResourceMessage succeeds.
    ''' </summary>
    Private lResourceMsg As Integer

    Public Sub APWR_LoadResourceMessage()
        ' The flags load the library as a data file and image resource, so its strings can be read
        ' without running its code.
        lResourceMsg = LoadLibraryEx(GetAppInstall() & "ApowerRSMsg.dll", 0, &H2 Or &H20)
    End Sub

    Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
        On Error GoTo ERROR_APWR_sGetMsgRsc

        Const ciSzBuf As Short = 256
        Dim siSzMsgText As Short
        Dim sMsgText As String
        Dim sBuffer As String

        If lResourceMsg = 0 Then APWR_LoadResourceMessage()

        sBuffer = Space(ciSzBuf)
        siSzMsgText = CType(LoadString(lResourceMsg, iId, sBuffer, ciSzBuf), Short)

        ' A zero length means no string has that id, so the result is empty.
        If siSzMsgText Then
            sMsgText = Trim(sBuffer)
            ' Trim removes the space padding, then Mid drops the last remaining character: trimmed
            ' text "Abc?" yields "Abc".
            APWR_sGetMsgRsc = Mid(sMsgText, 1, Len(sMsgText) - 1)
        Else
            APWR_sGetMsgRsc = ""
        End If

        Exit Function

' Error code "1316" is shown with bExit False, so the program keeps running and the function
' returns its default value.
ERROR_APWR_sGetMsgRsc:
        GALRAVAN_ShowError(Err(), "1316", False)
    End Function

    Public Function CallHelp()
        Dim FileName As String
        FileName = GetAppInstall() & "apwr.chm"
        If My.Computer.FileSystem.FileExists(FileName) Then
            System.Windows.Forms.Help.ShowHelp(Nothing, FileName)
        End If
    End Function

End Module
