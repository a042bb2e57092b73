Module ModLibraryRelato

    ''' <summary>
    ''' Pasta do programa, sempre terminada em barra, para que a pasta e o nome do relatório sejam
    ''' concatenados direto.
    ''' </summary>
    Public Function GetAppInstall() As String
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            Return My.Application.Info.DirectoryPath
        Else
            Return My.Application.Info.DirectoryPath & "\"
        End If
    End Function

End Module
