' Works out the application's folders and cfg file paths and reads and writes INI-style cfg
' entries through the Windows profile-string functions. Return_PathExe gives the executable
' directory with a trailing backslash, and Return_PathInstalation trims that down to the
' installation root. The folder and cfg-path methods append fixed names to one of these two.
' Return_PathCfgProjectDraw and Return_PathCfgDraw read entries from the application cfg through
' GALRAVAN_sGetCfg and combine them into per-project paths. Return_GalravanCfg reads six GENERAL
' entries from a cfg beside the executable. Errors in the cfg and validation methods are logged
' through LibraryError and turned into an empty, False or Nothing result instead of being
' rethrown.
Imports Microsoft.VisualBasic
Imports Galravan.Library.FrameworkInt.ModFrameworkInt
Imports Galravan.Library.Log
Imports System.Data.OleDb
Imports System.String
Imports System.IO

Public Class LibraryApplication
    ''' <summary>
    ''' Used in each Catch block to log the failure with a message, this class's name and an error
    ''' code; the exception is never rethrown to the caller.
    ''' </summary>
    Private LibraryError As LibraryError = New LibraryError
    ''' <summary>
    ''' Shared by all instances. ValidateVersion_Application creates it on demand and sets it back
    ''' to Nothing in its Finally block, so it only holds a value during that call.
    ''' </summary>
    Private Shared LibraryValidation As LibraryValidation

    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long
    Declare Function GetSystemMenu Lib "User" (ByVal HWND As Integer, ByVal bRevert As Integer) As Integer
    Declare Function ModifyMenu Lib "User" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As VariantType) As Integer

    ''' <summary>
    ''' Class name passed to every error log written from this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "LibraryApplication"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Writes sSetting under key sKeyName in section sAppName of sFileName. A zero result from the
    ''' API maps to False and a nonzero result to True. If an exception is thrown it is logged, and
    ''' the function returns its default value, False.
    ''' </summary>
    Public Function GALRAVAN_bSetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Try
            Dim ReturnString As Integer

            ReturnString = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            If ReturnString = 0 Then
                GALRAVAN_bSetCfg = False
            Else
                GALRAVAN_bSetCfg = True
            End If

        Catch Ex As Exception
            'Gera log de erro
            LibraryError.CreateErrorGalravan(Err(), "Erro ao setar as informações do Cfg !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBAPP002", False, "", "suporte@empresa.example")
        End Try
    End Function

    Public Function GALRAVAN_sGetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As Object
        Try
            Dim sDefault As String = ""                         ' Variável de valor default
            ' This 260-character buffer is what the API writes into; a longer stored value comes
            ' back truncated to fit.
            Dim sReturnString As String = Space(260)            ' tamanho máximo do path
            Dim iRtn As Integer                                 ' tamanho da variável a ser retornada
            Dim sValor As String                                ' Variável final formatada
            iRtn = Len(sReturnString)                           ' verificando o tamanho da variável de retorno
            ' chamada da API que retorna o valor da variável desejada
            iRtn = GetPrivateProfileString(sAppName, sKeyName, sDefault, sReturnString, iRtn, sFileName)
            ' Keeps only the copied characters and drops the space padding; for example, a stored
            ' value "Eng" gives a count of 3, so sValor is "Eng".
            sValor = Mid(sReturnString, 1, iRtn)

            'RETURN
            GALRAVAN_sGetCfg = sValor

        Catch Ex As Exception
            'Gera log de erro
            LibraryError.CreateErrorGalravan(Err(), "Erro ao consultar as informações cadastradas no Cfg", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBAPP001", False, "", "suporte@empresa.example")
            ' On failure the caller gets "", the same as for a missing key, so the two cases look
            ' alike.
            GALRAVAN_sGetCfg = ""
        Finally

        End Try
    End Function

    Public Function Return_PathExe() As String
        Dim PathExe As String
        PathExe = ""
        ' Whether or not BaseDirectory ends in a backslash, the result always does; for example,
        ' "C:\App\Bin" becomes "C:\App\Bin\".
        If Right(System.AppDomain.CurrentDomain.BaseDirectory, 1) <> "\" Then
            PathExe = System.AppDomain.CurrentDomain.BaseDirectory + "\"
        Else
            PathExe = System.AppDomain.CurrentDomain.BaseDirectory
        End If
        Return PathExe
    End Function

    Public Function Return_PathInstalation() As String
        Dim StringReturn As String = ""
        Dim PathInstalacao As String = ""
        Dim vCont As Integer

        vCont = 4

        'Carrega o retorno da função retorna pathexe
        StringReturn = Return_PathExe()
        'Carrega a variável vFat com o tamalho da string de retorno
        Dim vFat As Integer
        vFat = StringReturn.Length

        'Percorre a string de retorno para verificar se tem uma barra no final do path
        'Se tiver 5 vezes o valor da variável vCont, caso não tenha, 4 vezes o valor da variável vCont vai ser subtraido de vFat
        If Right(StringReturn, 1) = "\" Then
            ' Return_PathExe always ends in "\", so this branch is always taken and vCont is 5.
            vCont = 5
        End If
        'Subtrai de vFat o valor de vCont
        PathInstalacao = Mid(StringReturn, 1, vFat - vCont)
        'Agora que o path de instalação já está ajustado, é feita a verificação, se tem a barra no final do path
        If Right(PathInstalacao, 1) <> "\" Then
            'Se não tiver barra, concatena ela no final do path
            PathInstalacao = PathInstalacao & "\"
        End If
        'Return Path Ok
        Return PathInstalacao
    End Function
    Public Function Return_PathCFGApplication() As String
        'Return path cfg da aplicação ********************************************************************************************************
        Dim ReturnPath As String = ""
        Dim StringTemp As String

        ReturnPath = ""
        StringTemp = ""

        'Return Path
        StringTemp = Return_PathInstalation()
        ' The application cfg sits in the installation root, for example "C:\App\Dratevio.cfg";
        ' the cfg-driven path methods below read their entries from it.
        ReturnPath = StringTemp & "Dratevio.cfg"

        Return ReturnPath
    End Function

    Public Function Return_PathFolderDWG() As String
        Dim StringReturn As String = ""
        Dim PathFolderDWG As String = ""

        StringReturn = ""
        PathFolderDWG = ""

        ' The DWG folder is based on the executable directory, whereas the COM and APWR folders
        ' are based on the installation root.
        StringReturn = Return_PathExe() & "Dwg\"
        Return StringReturn
    End Function

    Public Function Return_PathFolderCOM() As String
        Dim PathFolderCOM As String = ""
        Dim PathFolder As String = ""

        PathFolderCOM = ""
        PathFolder = ""

        PathFolder = Return_PathInstalation() & "COM\"
        Return PathFolder
    End Function

    Public Function Return_PathFolderAPWR() As String
        Dim PathFolderAPWR As String = ""
        Dim PathFolder As String = ""

        PathFolderAPWR = ""
        PathFolder = ""

        PathFolder = Return_PathInstalation() & "APWR\"

        Return PathFolder
    End Function

    Public Function Return_File() As String
        Dim PathFolder As String = ""
        Dim FullPathFolderAPWR As String = ""

        PathFolder = ""
        FullPathFolderAPWR = ""

        PathFolder = Return_PathInstalation() & "APWR\"

        Return FullPathFolderAPWR
    End Function

    'Path do arquivo Cfg do desenho do projeto ***************************************************************
    Public Function Return_PathCfgProjectDraw() As String
        Dim Path As String = ""
        Dim PathCfg As String = ""
        Dim PathCFGApp As String

        Dim PathInstalacao As String = ""
        Dim PathApp As String = ""
        Dim PathDrawing As String = ""
        Dim ExtensionCfg As String = ""
        Dim IdProjeto As Object
        Dim CodeLanguage As String = ""
        Dim ValueLang As String = ""


        'Return Path Cfg Application
        PathCFGApp = ""
        PathCFGApp = Return_PathCFGApplication()

        'Return path instalacao
        PathInstalacao = ""
        PathInstalacao = Return_PathInstalation()

        'Return configuracoes da aplicacao
        PathApp = ""
        PathDrawing = ""
        ValueLang = ""
        IdProjeto = Nothing
        CodeLanguage = ""

        ' All four entries come from section AppData of the application cfg; a missing key comes
        ' back as "".
        PathApp = GALRAVAN_sGetCfg("AppData", "AENGEPROJ", PathCFGApp)
        PathDrawing = GALRAVAN_sGetCfg("AppData", "AENGEDWG", PathCFGApp)
        CodeLanguage = GALRAVAN_sGetCfg("AppData", "AENGECAPP", PathCFGApp)
        IdProjeto = GALRAVAN_sGetCfg("AppData", "AENGEPROJID", PathCFGApp)

        ' Only the project folder and the language code go into the path: install root "C:\App\",
        ' AENGEPROJ "Eng" and AENGECAPP "PT" give "C:\App\Eng\PT\Projeto.Cfg". An empty entry
        ' leaves a doubled backslash in the path.
        PathCfg = PathInstalacao & PathApp & "\" & CodeLanguage & "\Projeto.Cfg"

        Path = PathCfg

        Return Path
    End Function

    'Path do arquivo Cfg do desenho della *******************************************************************
    Public Function Return_PathCfgDraw() As String
        'Return path do desenho ********************************************************************************************
        Dim Path As String = ""
        Dim PathCfg As String = ""
        Dim PathCFGApp As String

        Dim PathInstalacao As String = ""
        Dim PathApp As String = ""
        Dim PathDrawing As String = ""
        Dim ExtensionCfg As String = ""
        Dim IdProjeto As Object
        Dim CodeLanguage As String = ""
        Dim ValueLang As String = ""

        'Return Path Cfg Application
        PathCFGApp = ""
        PathCFGApp = Return_PathCFGApplication()

        'Return path instalacao
        PathInstalacao = ""
        PathInstalacao = Return_PathInstalation()

        'Return configuracoes da aplicacao
        PathApp = ""
        PathDrawing = ""
        ValueLang = ""
        IdProjeto = Nothing
        CodeLanguage = ""

        PathApp = GALRAVAN_sGetCfg("AppData", "AENGEPROJ", PathCFGApp)
        PathDrawing = GALRAVAN_sGetCfg("AppData", "AENGEDWG", PathCFGApp)
        CodeLanguage = GALRAVAN_sGetCfg("AppData", "AENGECAPP", PathCFGApp)
        IdProjeto = GALRAVAN_sGetCfg("AppData", "AENGEPROJID", PathCFGApp)

        ' Same layout as Return_PathCfgProjectDraw, except the file name is the AENGEDWG entry:
        ' AENGEDWG "Plant1" gives "C:\App\Eng\PT\Plant1.Cfg".
        PathCfg = PathInstalacao & PathApp & "\" & CodeLanguage & "\" & PathDrawing & ".Cfg"

        Path = PathCfg
        Return Path
    End Function

    Public Function Return_GalravanCfg(ByVal DesApplication) As Object()
        Dim Path As String = ""
        Dim ReturnListOrd As String()


        'Return Path Aplication
        ReturnListOrd = Nothing
        Path = ""
        ' The cfg sits beside the executable and takes its name from DesApplication; for example,
        ' "Apower" gives the executable directory plus "Apower.cfg".
        Path = Return_PathExe() & DesApplication & ".cfg"

        ' An upper bound of 5 gives six slots, filled in order from keys US1 to US6 of section
        ' GENERAL; a missing key leaves "" in its slot.
        ReturnListOrd = New String(5) {}
        Try
            Dim US1 As String = GALRAVAN_sGetCfg("GENERAL", "US1", Path)
            Dim US2 As String = GALRAVAN_sGetCfg("GENERAL", "US2", Path)
            Dim US3 As String = GALRAVAN_sGetCfg("GENERAL", "US3", Path)
            Dim US4 As String = GALRAVAN_sGetCfg("GENERAL", "US4", Path)
            Dim US5 As String = GALRAVAN_sGetCfg("GENERAL", "US5", Path)
            Dim US6 As String = GALRAVAN_sGetCfg("GENERAL", "US6", Path)
            ReturnListOrd(0) = US1
            ReturnListOrd(1) = US2
            ReturnListOrd(2) = US3
            ReturnListOrd(3) = US4
            ReturnListOrd(4) = US5
            ReturnListOrd(5) = US6
            Return ReturnListOrd
        Catch Ex As Exception
            LibraryError.CreateErrorGalravan(Err(), "Erro ao carregar e retornar as informações do arquivo CFG (Apower) !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example")
            ' Nothing is the failure result, so callers must check for it before indexing the
            ' array.
            Return Nothing
        End Try

    End Function

    Public Function ValidateVersion_Application(ByVal NroSerie As String, ByVal CodInstalacao As String, ByVal CodAutorizacao As String, ByVal CodP As String) As Object
        Dim getListLiberation As Object
        Dim CodLanguage As String = ""
        Dim Language As String = ""

        Try

            'Nova versão 2.6.7.0 Libray Application
            If LibraryValidation Is Nothing Then
                ' Created on the shared field only when it is empty; the Finally block below
                ' clears it again.
                LibraryValidation = New LibraryValidation
            End If
            With LibraryValidation
                getListLiberation = .ValidateCodeAutorization(CodInstalacao, CodAutorizacao, CodP)
            End With
            Return getListLiberation
        Catch Ex As Exception
            LibraryError.CreateErrorGalravan(Err(), "Erro ao validar as informações da versão do software !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMAUTORIZACAO001", False, "", "suporte@empresa.example")
            ' On an exception the caller receives a boxed False instead of the validation result,
            ' so the Object return has to be checked for its type.
            Return False
        Finally
            ' Runs after both success and failure, so every call builds a new LibraryValidation.
            LibraryValidation = Nothing
        End Try
    End Function
End Class
