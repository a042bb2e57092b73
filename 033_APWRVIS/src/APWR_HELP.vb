Option Explicit On
Module APWR_HELP

    ''' <summary>
    ''' Abre o arquivo de ajuda da aplicação (CHM) no tópico pedido.
    ''' </summary>
    Public Function HelpMe(ByVal uCommand As Integer, ByVal pszFile As String, ByVal dwData As Object) As Integer
        Help.ShowHelp(Nothing, pszFile)
        HelpMe = 1
    End Function

    ''' <summary>
    ''' Texto devolvido pelas funções da API: corta no primeiro Chr(0), tira os espaços das pontas e
    ''' deixa um só espaço entre as palavras.
    ''' </summary>
    Public Function Remove_Extra_Spaces(ByVal sTexto As String) As String
        Dim iPos As Integer = InStr(sTexto & "", Chr(0))
        If iPos > 0 Then sTexto = Left(sTexto, iPos - 1)
        sTexto = Trim(sTexto & "")
        Do While InStr(sTexto, "  ") > 0
            sTexto = Replace(sTexto, "  ", " ")
        Loop
        Remove_Extra_Spaces = sTexto
    End Function

End Module
