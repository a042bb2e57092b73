''' <summary>
''' Gives the program folder with a trailing separator and reads one key from an INI-style file,
''' showing any exception in a message box and returning "".
''' </summary>
Module ModSetConfiguration

    Public Function GetAppInstall() As String
        Dim Ok As String

        ' Sempre termina em barra, para que o nome do arquivo seja concatenado direto.
        If Right$(My.Application.Info.DirectoryPath, 1) <> IO.Path.DirectorySeparatorChar Then
            Ok = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        Else
            Ok = My.Application.Info.DirectoryPath
        End If

        GetAppInstall = Ok

    End Function

    Public Function Gartetor_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        Try
            Dim sBuffer As String = Space(260)
            ' The API returns how many characters it copied, so Mid keeps just those; a missing
            ' key copies the "" default and gives "".
            Dim lLen As Int32 = GetPrivateProfileString(sAppName, sKeyName, "", sBuffer, Len(sBuffer), sFileName)
            Return Mid(sBuffer, 1, lLen)
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        End Try
    End Function

End Module
