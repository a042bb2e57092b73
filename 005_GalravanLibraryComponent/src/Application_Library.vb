''' <summary>
''' Nome da aplicação e do licenciante usados no registro de erros, e leitura das configurações do
''' framework (IniApp.ini na pasta do programa).
''' </summary>
Module Application_Library

    Public mVar_NameAplication As String = My.Application.Info.ProductName
    Public mVar_NameOwner As String = My.Application.Info.CompanyName

    'Funcao que retorna o caminho do arquivo de configuracao do framework
    Public Function Return_PathConfigFramework() As String
        Return New DraviRa.LibraryReference().ReturnPathApplication() & "IniApp.ini"
    End Function

    Public Function Gartetor_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As String
        Dim sBuffer As String = Space(260)
        Dim lLen As Int32 = GetPrivateProfileString(sAppName, sKeyName, "", sBuffer, Len(sBuffer), sFileName)
        Return Mid(sBuffer, 1, lLen)
    End Function


    Public Function Gartetor_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Return WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName) <> 0
    End Function

End Module
