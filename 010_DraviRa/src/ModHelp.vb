''' <summary>
''' Ajuda da aplicação (apwr.chm na pasta do programa).
''' </summary>
Module ModHelp

    Public Function CallHelp() As Object
        Dim LibraryCad As New LibraryCad
        Return LibraryCad.CallHelp(Nothing)
    End Function

End Module
