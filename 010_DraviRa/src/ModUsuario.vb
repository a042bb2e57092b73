''' <summary>
''' Ações do usuário sobre projetos.
''' </summary>
Module ModUsuario

    ''' <summary>
    ''' Novo projeto: abre o cadastro de desenho/projeto.
    ''' </summary>
    Public Sub NewProject()
        Component_Library.Main("new")
    End Sub

End Module
