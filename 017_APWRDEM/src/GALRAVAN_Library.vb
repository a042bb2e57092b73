Option Compare Text

Imports System.Reflection
Imports Microsoft.Win32
Imports Galravan.Library.Db
Imports Conjunto = Galravan.CadSolution.Table
Imports Galravan.Library.Component
Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Most functions here reread the AENGECAPP key from DrateVio.cfg on every call, so an edit to that
''' file takes effect at once. Because of Option Compare Text, every string test in this module is
''' case-insensitive, so "aele" matches "AELE".
''' </summary>
Module GALRAVAN_Library

    ''' <summary>
    ''' Win32 MessageBox style flags; one button flag can be combined with one icon flag.
    ''' </summary>
    Public Const MB_OK As Short = &H0S
    Public Const MB_OKCANCEL As Short = &H1S
    Public Const MB_ABORTRETRYIGNORE As Short = &H2S
    Public Const MB_YESNOCANCEL As Short = &H3S
    Public Const MB_YESNO As Short = &H4S
    Public Const MB_RETRYCANCEL As Short = &H5S
    Public Const MB_ICONSTOP As Short = &H10S
    Public Const MB_ICONQUESTION As Short = &H20S
    Public Const MB_ICONEXCLAMATION As Short = &H30S
    Public Const MB_ICONINFORMATION As Short = &H40S

    ''' <summary>
    ''' Win32 MessageBox return codes.
    ''' </summary>
    Public Const IDOK As Short = 1
    Public Const IDCANCEL As Short = 2
    Public Const IDABORT As Short = 3
    Public Const IDRETRY As Short = 4
    Public Const IDIGNORE As Short = 5
    Public Const IDYES As Short = 6
    Public Const IDNO As Short = 7

    Public Const MB_APPLICATIONMODAL As Short = &H0S
    Public Const MB_SYSTEMMODAL As Short = &H1000S

    ' Constantes para manipulação do arquivo de configuração (GALRAVAN.cfg)
    Public Const gsDratevioCFG As String = "DrateVio.cfg"
    Public Const gsProjetoCFG As String = "projeto.cfg"
    Public Const gsArquivoBDGalravan As String = "GalraVan.mdb"
    Public Const gsArquivoBDGalravan_P As String = "GALRAVAN"
    Public Const gsAppArxAELE As String = "Dratevio.arx"
    Public Const gsAppArxAHID As String = "AHIDapp30.arx"
    Public Const gsAHIDApp As String = "AHID"
    Public Const gsApwrApp As String = "APWR"
    Public Const gsAHIDCfgFile As String = "AHID.cfg"

    'Retorno do comando domodal
    Public giReturnDoModal_Class As Short

    ' Constantes para identificar se o aplicativo pode ser fechado - através da opção Close
    Public gbReadyToClose As Boolean

    ' API Win32




    ''' <summary>
    ''' Maps the DLL for resource reading only; DllMain and the rest of its code are never run.
    ''' </summary>
    Public Const LOAD_LIBRARY_AS_DATAFILE As Integer = &H2

    Private Const MF_BYPOSITION As Integer = &H400




    'GALRAVAN - DRATEVIO  - Grava as informações no Arquivo de Configuração
    Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean

        Try

            Dim iret As Integer

            ' Grava no DRATEVIO.cfg
            iret = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

            ' Zero means the write failed. The API creates the file and the section when they do
            ' not exist.
            If iret = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Return False
        Finally

        End Try

    End Function

    'GALRAVAN - DRATEVIO  - Consulta as informações do Arquivo de Configuração
    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)

        ' Without a declared type this returns Object, which callers convert to String.
        Try

            Dim lLen, lResult As Integer
            Dim sRet, sReturnedString As String

            sRet = ""
            ' The buffer is 260 spaces (MAX_PATH). The API writes at most 259 characters plus a
            ' terminator, so a longer value comes back cut to 259.
            sReturnedString = Space(MAX_PATH)
            lLen = Len(sReturnedString)
            lResult = GetPrivateProfileString(sAppName, sKeyName, sRet, sReturnedString, lLen, sFileName)

            ' lResult counts the characters copied, without the terminator. A missing file,
            ' section or key copies the "" default, so lResult is 0 and the result is "".
            sReturnedString = Mid(sReturnedString, 1, lResult)

            Return sReturnedString

        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        Finally

        End Try

    End Function

    'GALRAVAN - 13
    Public Function GALRAVAN_CTwoDecimals(ByVal Valor As Object)
        ' Uses the current culture. For example, 1234.5 gives "1,234.50" in en-US and "1.234,50"
        ' in pt-BR. A value that isn't IFormattable, such as a String, comes back unchanged, and
        ' Nothing gives "".
        GALRAVAN_CTwoDecimals = String.Format("{0:N2}", Valor)
    End Function

    ' GALRAVAN - 05
    ' Chama o help do aplicativo
    Public Function CallHelp()

        Dim HelpFile As String

        HelpFile = GetAppInstall() + "apwr.chm"

        ' If apwr.chm is missing from the executable folder, nothing is shown.
        If My.Computer.FileSystem.FileExists(HelpFile) Then
            System.Windows.Forms.Help.ShowHelp(Nothing, HelpFile)
        End If
    End Function


    'GALRAVAN - 06
    Public Function DiretorioARQUIVOS() As String
        'Retorna o Diretorio do Banco de Dados
        'Retorna Erro - 06
        On Error Resume Next
        ' Drops the last four characters, or five when the path ends in "\". This removes a
        ' three-character folder name and its separators, and the result has no trailing
        ' separator. For example, "C:\App\Bin" (10 chars) and "C:\App\Bin\" (11 chars) both give
        ' "C:\App". A path shorter than the cut makes Mid raise, and under Resume Next the
        ' function then returns Nothing.
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            DiretorioARQUIVOS = Mid(My.Application.Info.DirectoryPath, 1, Len(My.Application.Info.DirectoryPath) - 5)
        Else
            DiretorioARQUIVOS = Mid(My.Application.Info.DirectoryPath, 1, Len(My.Application.Info.DirectoryPath) - 4)
        End If

    End Function

    'GALRAVAN - 06
    Public Function GALRAVAN_sGetInstallationDirectory() As String

        GALRAVAN_sGetInstallationDirectory = DiretorioARQUIVOS()

    End Function

    'GALRAVAN - 07 - Consulta qual é o Banco de dados de trabalho de acordo com o aplicativo
    Public Function GALRAVAN_sGetCurrentDataBaseApp() As String

        ' Retorna o nome do Banco de dados corrente do Aencadapp
        ' Retorna Erro - 07

        On Error GoTo L0

        Dim sResult As String
        Dim sRet As String
        Dim sTmpDb As String = ""
        Dim sDiretorioBkpGALRAVAN As String

        sDiretorioBkpGALRAVAN = GALRAVAN_sGetInstallationDirectory()

        ' Consulta o banco de dados corrente pela chave AENGECApp
        sRet = Galravan_GetCfg("AppData", "AENGECAPP", sDiretorioBkpGALRAVAN & gsDratevioCFG)
        ' Testa para cada Aplicacao o BD Utilizado
        If sRet = "AELE" Then
            sTmpDb = "APower.mdb"
        Else
            If sRet = gsApwrApp Then
                sTmpDb = "APower.mdb"
            Else
                If sRet = gsAHIDApp Then
                    sTmpDb = "AHid.mdb"
                End If
            End If
        End If

        ' This Return keeps the normal path from running into L0. On an error, L0 returns Nothing
        ' (sResult is never set).
        Return sTmpDb

L0:     GALRAVAN_ShowError(Err, "41011", True)

        Return sResult

    End Function

    'GALRAVAN - 08 - Consulta qual é o Banco de dados de acordo com o aplicativo informado
    Public Function GALRAVAN_sGetDataBase_App(ByRef sCapp As String) As String

        ' Retorna o nome do Banco de dados corrente do Aencadapp
        ' Retorna Erro - 08

        On Error GoTo L0

        Dim sResult As String
        Dim sTmpDb As String = ""

        ' Testa para cada Aplicacao o BD Utilizado
        If sCapp = "AELE" Then
            sTmpDb = "APower.mdb"
        Else
            If sCapp = gsAHIDApp Then
                sTmpDb = "APower.mdb"
            Else
                If sCapp = gsAHIDApp Then
                    sTmpDb = "AHid.mdb"
                End If
            End If
        End If

        ' A code not tested here returns "".
        Return sTmpDb

L0:     GALRAVAN_ShowError(Err, "41012", True)

        Return sResult

    End Function

    'GALRAVAN - 09 - Consulta qual é o Banco de dados de backup do GALRAVAN
    Public Function GALRAVAN_sGetCurrentDataBaseBACKUPApp() As String

        ' Retorna o nome do Banco de dados corrente do Aencadapp
        ' Retorna Erro - 07

        On Error GoTo L0

        Dim sResult As String
        Dim sRet As String
        Dim sTmpDb As String = ""
        Dim sDiretorioBkpGALRAVAN As String

        sDiretorioBkpGALRAVAN = GALRAVAN_sGetInstallationDirectory()

        ' Consulta o banco de dados corrente pela chave AENGECApp
        sRet = Galravan_GetCfg("AppData", "AENGECAPP", sDiretorioBkpGALRAVAN & gsDratevioCFG)
        ' Testa para cada Aplicacao o BD Utilizado
        If sRet = "AELE" Then
            ' muda para o banco Bkp
            sTmpDb = "APowerBKP.mdb"
        Else
            If sRet = gsAHIDApp Then
                sTmpDb = "APowerBKP.mdb"
            Else
                If sRet = gsAHIDApp Then
                    sTmpDb = "AHidBKP.mdb"
                End If
            End If
        End If

        ' A code not tested here returns "".
        Return sTmpDb

L0:     GALRAVAN_ShowError(Err, "41013", True)

        Return sResult

    End Function

    'GALRAVAN - 10 - Consulta qual é o Banco de backup do galravan
    Public Function GALRAVAN_sGetGALRAVANDataBaseBACKUP() As String
        ' Retorna o nome do Banco de dados do GALRAVAN
        ' Retorna Erro - 07

        On Error GoTo L0

        Dim sResult As String

        ' This is a fixed name; the handler at L0 can only run if this assignment fails.
        sResult = "GalravanBKP.mdb"

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41014", True)

        Return sResult

    End Function

    'GALRAVAN - 11 - Mostra o erro baseado na mensagem do erro de VB
    Public Function GALRAVAN_ShowError(ByRef vError As Object,
                                    ByRef sOurErrorNumber As String,
                                    ByRef bExit As Boolean)

        ' Exibe o erro na Aplicacao de acordo com o Err

        ' Carrega o Erro original (um numero, como Err.Number, vale pelo Err em tratamento)
        If Not TypeOf vError Is ErrObject Then Return GALRAVAN_ShowError(Err, sOurErrorNumber, bExit)
        Dim sMsg As String = vError.Description & " (" & vError.Number & ") - " & sOurErrorNumber
        Dim eStyle As MsgBoxStyle = MsgBoxStyle.Critical
        Dim sTitle As String = "Erro"

        ' vError is late bound and must expose Number and Description, as Err does. A message
        ' reads, for example, "Description (3022) - 41011".
        Select Case vError.Number
            Case 3051       ' Arquivo já aberto
                sMsg = "Arquivo já aberto (" & vError.Number & ") - " & sOurErrorNumber
                MsgBox(sMsg, eStyle, sTitle)
            Case 3426       ' Não Foram encontrados registro
                ' This cancels the exit without a message. Because bExit is ByRef, a variable
                ' passed in by the caller is cleared too.
                bExit = False
            Case 524        ' Não consegue eliminar um registro
                bExit = False
            Case -9         ' Ocorreu um erro não identificado no sk.Storage
                MsgBox(sMsg, eStyle, sTitle)
            Case Else       ' Erro Desconhecido
                MsgBox(sMsg, eStyle, sTitle)
        End Select

        ' Verifica se Encerra ou não a Aplicacao
        If bExit Then

            MsgBox("Encerrando a execução deste programa!")

            ' Indica que o programa pode ser fechado por causa do erro encontrado.
            gbReadyToClose = True

        End If

    End Function

    'GALRAVAN - 12
    Public Function Procura(ByRef dados1 As Object,
                            ByRef Campo As String,
                            ByRef Prc As Object)

        ' Procura: <- 1 - Nome database
        '          -> 2 - Nome campo do database a procurar a informação
        '          -> 3 - Conteúdo que vai ser procurada

        On Error GoTo L0

        Dim tStr As String

        ' Finds the first record whose field is greater than or equal to the value, not an exact
        ' match. Single quotes are doubled, so "O'Neil" becomes "NOME >= 'O''Neil'". A Nothing
        ' value becomes "".
        tStr = Campo & " >= '" & Replace(Prc & "", "'", "''") & "'"
        dados1.Recordset.FindFirst(tStr)

        ' NoMatch means no record at or after the value. On an error this function returns Nothing
        ' rather than False.
        If dados1.Recordset.NoMatch = True Then
            Return False
        End If
        Return True

L0:     GALRAVAN_ShowError(Err, "41002", False)

    End Function

    ' GALRAVAN - 13 - Verifica se o valor é um número
    Public Sub VerificaReal(ByRef Str_Renamed As String,
                            ByRef NroCrc As Short,
                            ByRef KeyAscii As Short)

        Dim Numero As String

        On Error GoTo L0

        ' This tests the text already typed, not the new key. Non-numeric text falls through to
        ' L0, which cancels the key.
        If IsNumeric(Str_Renamed) Then

            Exit Sub

        End If

L0:     KeyAscii = 0
        GALRAVAN_ShowError(Err, "41005", False)
    End Sub

    'GALRAVAN - 14
    Public Sub VerificaString(ByRef Str_Renamed As String,
                              ByRef NroCrc As Short,
                              ByRef KeyAscii As Short)

        ' Verifica se o String é diferente de 0 a 9, se for letra será aceito
        ' Verifica o tamanho String, se for maior que o permitido será barrado

        On Error GoTo L0
        ' NroCrc is ByRef, so each call also lowers the caller's variable by one. After the
        ' decrement, a key is refused once the text already holds NroCrc characters. With 10, nine
        ' characters accept a tenth key and ten refuse it. Only the length is checked, and
        ' backspace (8) always passes.
        NroCrc = NroCrc - 1

        If Len(Str_Renamed) > NroCrc And KeyAscii <> 8 Then
            KeyAscii = 0
        End If

        Exit Sub

L0:     KeyAscii = 0
        GALRAVAN_ShowError(Err, "41006", False)

    End Sub

    'GALRAVAN - 73
    Public Sub GALRAVAN_VerifyStringType(ByRef sValue As String, iCaracterNumber As Short, ByRef iKeyAscii As Short)

        ' Verifica se o String é diferente de 0 a 9, se for letra será aceito
        ' Verifica o tamanho String, se for maior que o permitido será barrado

        On Error GoTo L0
        ' iCaracterNumber is ByVal here, so only the local copy is lowered. The length rule is the
        ' same as in VerificaString.
        iCaracterNumber = iCaracterNumber - 1

        If Len(sValue) > iCaracterNumber And iKeyAscii <> 8 Then
            iKeyAscii = 0
        End If

        Exit Sub

L0:     iKeyAscii = 0
        GALRAVAN_ShowError(Err, "41006", False)

    End Sub


    'GALRAVAN - 15
    Public Sub VerificaInteiro(ByRef Str_Renamed As String,
                               ByRef NroCrc As Short,
                               ByRef KeyAscii As Short)

        ' Verifica se o String é diferente de 0 a 9, se for letra não é aceito
        ' Verifica o tamanho String, se for maior que o permitido será barrado

        On Error GoTo L0
        Dim KeyChar As String

        KeyChar = Chr(KeyAscii)
        ' NroCrc is ByRef, so the caller's variable is lowered by one on every call.
        NroCrc = NroCrc - 1

        ' Under Option Compare Text these character comparisons follow text sort order. A key
        ' passes only if it is a digit and the text is under the limit. For example, a limit of 3
        ' accepts a third digit after "12" but not a fourth after "123". Backspace passes
        ' regardless.
        If (KeyChar < "0" Or KeyChar > "9" Or Len(Str_Renamed) > NroCrc) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If

        Exit Sub

L0:     KeyAscii = 0
        GALRAVAN_ShowError(Err, "41004", False)

    End Sub


    'GALRAVAN - 74
    Public Sub GALRAVAN_VerifyIntegerType(ByRef sValue As String,
                                       ByRef iCaracterNumber As Short,
                                       ByRef iKeyAscii As Short)

        ' Verifica se o String é diferente de 0 a 9, se for letra não é aceito
        ' Verifica o tamanho String, se for maior que o permitido será barrado

        On Error GoTo L0
        Dim KeyChar As String

        KeyChar = Chr(iKeyAscii)
        ' iCaracterNumber is ByRef here, unlike GALRAVAN_VerifyStringType, so the caller's variable
        ' is also lowered by one.
        iCaracterNumber = iCaracterNumber - 1

        If (KeyChar < "0" Or KeyChar > "9" Or Len(sValue) > iCaracterNumber) And iKeyAscii <> 8 Then
            iKeyAscii = 0
        End If

        Exit Sub

L0:     iKeyAscii = 0
        GALRAVAN_ShowError(Err, "41004", False)

    End Sub

    'GALRAVAN - 17
    Public Sub CancelaKeyUpDown(ByRef KeyCode As Short,
                                ByRef Shift As Short)

        ' Cancela um evento de KeyUp or KeyDown
        ' Para usar: Sub Key(Down|Up) - Exemplo: Sub Key(Down|Up)(Keycode , Shift), CancelKeyUpDown (KeyCode, Shift)
        ' Return Error - 08

        On Error GoTo L0

        ' Codes 37 to 40 are the arrow keys. Shift 4 is Alt alone, so Alt plus an arrow passes,
        ' while Alt with Ctrl or Shift (another value) is cancelled.
        If (KeyCode = 37 Or KeyCode = 39 Or KeyCode = 38 Or KeyCode = 40) And Shift <> 4 Then

            KeyCode = 0

        End If

        Exit Sub

L0:     KeyCode = 0
        GALRAVAN_ShowError(Err, "41008", False)

    End Sub

    'GALRAVAN - 18
    Public Function GALRAVAN_sGetHelpFile() As String

        ' Obtém qual o é o HELP FILE corrente na pasta coloca pela aplicacao
        '         Return Error - 09

        On Error Resume Next
        Dim FileName As String = ""
        Dim sAplic As String
        Dim sCaminho As String

        sCaminho = GALRAVAN_sGetInstallationDirectory()
        sAplic = Galravan_GetCfg("AppData", "AENGECAPP", sCaminho & gsDratevioCFG)

        If sAplic = "AELE" Then
            FileName = "APower.hlp"
        Else
            If sAplic = gsAHIDApp Then
                FileName = "AHID.hlp"
            Else
                If sAplic = gsAHIDApp Then
                    FileName = "Ahid.hlp"
                End If
            End If
        End If

        FileName = sCaminho & sAplic & "\" & FileName
        GALRAVAN_sGetHelpFile = FileName

        On Error GoTo 0

    End Function

    'GALRAVAN - 19
    Public Function GALRAVAN_sGetBaseDirectory() As String

        'Retorna o Diretorio da base de dados
        'Return Error - 010

        On Error GoTo L0

        Dim Diretorio As String
        Dim sAplic As String
        Dim sCaminho As String

        sCaminho = GALRAVAN_sGetInstallationDirectory()
        sAplic = Galravan_GetCfg("AppData", "AENGECAPP", sCaminho & gsDratevioCFG)
        ' The result has no trailing separator; GALRAVAN_sGetDataBaseDirectory adds one.
        Diretorio = sCaminho & sAplic

        Return Diretorio

L0:     GALRAVAN_ShowError(Err, "41018", True)

    End Function

    'GALRAVAN - 20
    Public Function GALRAVAN_sGetDataBaseDirectory() As String

        ' Diretório corrente do Database
        '         Return Error - 011

        On Error GoTo L0

        Dim pasta As String
        Dim Pasta_APP As String

        pasta = GALRAVAN_sGetInstallationDirectory()
        Pasta_APP = Galravan_GetCfg("AppData", "AENGECAPP", pasta & gsDratevioCFG)

        pasta = pasta & Pasta_APP

        ' Ensures a trailing "\", so an empty AENGECAPP yields the installation folder plus "\".
        If Right(pasta, 1) <> "\" Then

            pasta = pasta & "\"

        End If

        Return pasta

L0:     GALRAVAN_ShowError(Err, "41019", True)
    End Function

    'GALRAVAN - 31
    Public Function GALRAVAN_sGetDataBaseDirectory_App(ByRef sCapp As String) As String

        ' Diretório corrente do Database
        ' Return Error - 011

        On Error GoTo L0

        Dim pasta As String

        pasta = GALRAVAN_sGetInstallationDirectory()
        ' The result has no trailing separator.
        pasta = pasta & sCapp

        Return pasta

L0:     GALRAVAN_ShowError(Err, "41020", True)

    End Function

    'GALRAVAN - 76
    Public Function GALRAVAN_sGetCommonDirectory() As String

        ' Diretório corrente do Database
        '         Return Error - 011

        On Error GoTo L0

        Dim sPasta As String

        sPasta = GALRAVAN_sGetInstallationDirectory()

        ' The "\" is added here because the installation folder comes without a trailing
        ' separator.
        Return sPasta & "\COM"

L0:     GALRAVAN_ShowError(Err, "41023", True)
    End Function


    ' GALRAVAN - 23
    Public Sub GALRAVAN_LoadResourceMessage()

        'Mude o app local para acessar o recurso
        'Return Error - 014

        On Error GoTo L0

        Dim sAplicacao As String
        Dim sRscPath As String
        Dim sPasta As String
        Dim sArq As String

        sArq = "AHIDRSMsg.dll"
        sPasta = GetAppInstall()
        sAplicacao = Galravan_GetCfg("AppData", "AENGECAPP", sPasta & gsDratevioCFG)
        sRscPath = sPasta & sArq

        ' The DLL is loaded from the executable's folder, not the installation folder. As a data
        ' file its code never runs; it is only mapped to read string resources.
        lResourceMsg = LoadLibraryEx(GetAppInstall() & "GalravanRSMsg.dll", 0, LOAD_LIBRARY_AS_DATAFILE)
        ' A zero handle raises -10, which goes to L0. There the Case Else message is shown and the
        ' exit is requested.
        If lResourceMsg = 0 Then
            Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
        End If

        Exit Sub

L0:     GALRAVAN_ShowError(Err, "41025", True)

    End Sub

    'GALRAVAN - 24
    Public Sub GALRAVAN_FreeResourceMessage()

        ' Libere o recurso da memória

        ' Return Error - 015

        On Error GoTo L0

        ' This frees the handle only if it is nonzero. GALRAVAN_sGetMsgRsc needs the handle while
        ' it is loaded.
        If lResourceMsg Then FreeLibrary(lResourceMsg)
        Exit Sub

L0:     GALRAVAN_ShowError(Err, "41026", True)
    End Sub

    'GALRAVAN - 25
    Public Function GALRAVAN_sGetMsgRsc(ByRef iId As Integer) As String

        ' Lê uma constante (Mensagem, Título, etc.) de um arquivo Resource File
        ' Return Error - 016

        On Error GoTo L0

        Dim iCnt As Short
        Dim iRet As Short
        Const cGALRAVAN_MAX_STRING = 256
        Dim sMsgBuf As String

        ' Messages are read into 256 characters, so longer resources come back cut.
        iCnt = cGALRAVAN_MAX_STRING
        sMsgBuf = Space(iCnt)
        ' The Integer and Short arguments bind to the Integer overload, since Integer is the
        ' narrowest widening target. A return of 0 means there is no string with this ID, or no
        ' resource file is loaded.
        iRet = LoadString(lResourceMsg, iId, sMsgBuf, iCnt)

        ' Trim also removes leading spaces of the resource text, and then one more trailing
        ' character is dropped.
        If iRet Then
            Dim str As String = Trim(sMsgBuf)
            Return Mid(str, 1, Len(str) - 1)

        End If

        Return ""

L0:     GALRAVAN_ShowError(Err, "41027", True)
    End Function

    'GALRAVAN - 26
    Public Function GALRAVAN_sGetApplicationName() As String

        ' Retorna o nome do Aplicativo de acordo com a Dll
        ' Return Error - 035

        On Error GoTo L0

        Dim sAplicacao As String = ""
        Dim sAplicacao1 As String
        Dim sAplic As String
        Dim sCaminho As String

        sCaminho = GALRAVAN_sGetInstallationDirectory()
        sAplicacao1 = Galravan_GetCfg("AppData", "AENGECAPP", sCaminho & gsDratevioCFG)

        If sAplicacao1 = "AELE" Then
            sAplicacao = "Autopower"
        Else
            If sAplicacao1 = gsAHIDApp Then
                sAplicacao = "Autopower"
            Else
                If sAplicacao1 = gsAHIDApp Then
                    sAplicacao = "Autohidro"
                End If
            End If
        End If

        Return sAplicacao

L0:     GALRAVAN_ShowError(Err, "41028", False)
    End Function

    'GALRAVAN - 27
    Public Function GALRAVAN_sGetCurrentArxApp() As String

        ' Retorna o nome do ARX desta aplicação
        ' Retorno do erro - 037

        On Error GoTo L0

        Dim sAplicacao As String = ""
        Dim sAplicacao1 As String
        Dim sAplic As String
        Dim sCaminho As String

        sCaminho = GALRAVAN_sGetInstallationDirectory()
        sAplicacao1 = Galravan_GetCfg("AppData", "AENGECAPP", sCaminho & gsDratevioCFG)

        If sAplicacao1 = "AELE" Then
            sAplicacao = gsAppArxAELE
        Else
            If sAplicacao1 = gsAHIDApp Then
                sAplicacao = gsAppArxAHID
            Else
                If sAplicacao1 = gsAHIDApp Then
                    sAplicacao = "Ahidapp10.arx"
                End If
            End If
        End If

        Return sAplicacao

L0:     GALRAVAN_ShowError(Err, "41029", False)
    End Function

    'GALRAVAN - 28
    Public Function GALRAVAN_sGetProjectAppDirectory()

        ' Retorna o diretório do App de acordo com o Aplicativo e o Projeto
        ' Retorno do Erro - 039

        On Error GoTo L0

        Dim sAplic As String
        Dim sCaminho As String
        Dim sDirProjeto As String

        sCaminho = GALRAVAN_sGetInstallationDirectory()
        sAplic = Galravan_GetCfg("AppData", "AENGECAPP", sCaminho & gsDratevioCFG)

        sDirProjeto = Galravan_GetCfg("AppData", "AENGEPROJ", sCaminho & gsDratevioCFG)

        ' The result is built as <install><AENGEPROJ>\<app>. Callers append "\" and the file name.
        Return sCaminho & sDirProjeto & "\" & sAplic

L0:     GALRAVAN_ShowError(Err, "41030", True)
    End Function

    'GALRAVAN - 29
    Public Function GALRAVAN_sGetCurrentDraw() As String

        ' Consulta o Desenho Default

        On Error GoTo L0

        Dim sAplic As String
        Dim sCaminho As String

        sCaminho = GALRAVAN_sGetInstallationDirectory()
        ' Reads AENGEDWG as stored. A missing key gives "".
        sAplic = Galravan_GetCfg("AppData", "AENGEDWG", sCaminho & gsDratevioCFG)

        Return sAplic

L0:     GALRAVAN_ShowError(Err, "41031", True)

    End Function

    'GALRAVAN - 30
    Public Sub GALRAVAN_CancelKeyUpDown(ByRef KeyCode As Short,
                                     ByRef Shift As Short)

        ' Cancela um evento de KeyUp or KeyDown
        ' Para usar: Sub Key(Down|Up) - Exemplo: Sub Key(Down|Up)(Keycode , Shift), CancelKeyUpDown (KeyCode, Shift)

        On Error GoTo L0

        ' The rule is the same as CancelaKeyUpDown: arrows are cancelled unless Shift is exactly
        ' 4.
        If (KeyCode = 37 Or KeyCode = 39 Or KeyCode = 38 Or KeyCode = 40) And Shift <> 4 Then

            KeyCode = 0

        End If

        Exit Sub

L0:     KeyCode = 0
        GALRAVAN_ShowError(Err, "41008", False)

    End Sub

    ' GALRAVAN - 21
    Private Function StripNulls(ByRef OriginalStr As String) As String

        'Exclua os valores nulos de uma string. Se ele puder encontrar um nulo.
        'Não use esta função a menos que a string contenha valores nulos

        On Error GoTo L0

        ' Keeps only the text before the first null. OriginalStr is ByRef, so the caller's string
        ' is shortened too.
        If InStr(OriginalStr, vbNullChar) > 0 Then
            OriginalStr = Mid(OriginalStr, 1, InStr(OriginalStr, vbNullChar) - 1)
        End If

        StripNulls = OriginalStr
        Exit Function

' After an error the function returns Nothing.
L0:
    End Function


    ' GALRAVAN - 41
    Public Function GALRAVAN_AlteraString(ByRef vObject As Object,
                                       ByRef iTam As Short) As String

        ' Retorna Erro - 000

        On Error GoTo L1
        Dim sCaption As String

        On Error GoTo L0
        ' Controls without a Caption fail this late-bound read. L0 then takes Text, and Resume
        ' Next continues at the following line.
        sCaption = vObject.Caption
        On Error GoTo L1

        ' A long caption is cut to iTam - 4 characters plus " ...", making iTam characters in all,
        ' and the full text goes to the tooltip. For example, with iTam 10, "Transformador"
        ' becomes "Transf ...". An iTam below 4 makes Mid raise, which is handled at L1.
        If Len(sCaption) > iTam Then

            vObject.ToolTipText = sCaption
            sCaption = Mid$(sCaption, 1, iTam - 4)
            sCaption = sCaption + " ..."

        Else

            ' A caption that fits clears any tooltip left from an earlier, longer caption.
            vObject.ToolTipText = ""

        End If

        GALRAVAN_AlteraString = sCaption
        Exit Function

L0:     sCaption = vObject.Text
        Resume Next

L1:     GALRAVAN_ShowError(Err, "41032", False)

    End Function

    ' GALRAVAN - 32
    Public Function GALRAVAN_sGetCurrentConcessionaria() As String

        ' Retorna qual o nome da Concessionária inserida no projeto
        'Retorno do erro - 040

        On Error GoTo L0

        Dim sResult As String
        Dim sRet As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        ' The project folder is computed after the application code is read, and it reads
        ' DrateVio.cfg again.
        sPath = GALRAVAN_sGetProjectAppDirectory()

        ' Existe concessionaria na base das APOWER e AHID
        ' Na Autohidro não existe concessionaria e sim um delimitador onde no mesmo é setado o nome da Concessionária

        If sDratevioApp = "AELE" Then
            ' Acessa o banco pela chave abaixo
            sRet = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sPath & "\" & gsProjetoCFG)
        Else
            If sDratevioApp = gsAHIDApp Then
                ' Acessa o banco pela chave abaixo
                sRet = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sPath & "\" & gsProjetoCFG)
            Else
                If sDratevioApp = gsAHIDApp Then
                    ' Acessa o banco pela chave abaixo
                    sRet = Galravan_GetCfg("GENERAL", "CONCESSIONARIA", sPath & "\" & gsProjetoCFG)
                End If

            End If
        End If

        ' An unmatched code leaves sRet unset, so Nothing is returned. VB string comparisons treat
        ' Nothing as "", but member calls on it fail. The same holds for every sResult declared
        ' without a value here.
        Return sRet

L0:     GALRAVAN_ShowError(Err, "41033", True)

        Return sResult

    End Function

    'GALRAVAN - 42
    Public Function GALRAVAN_bSetCurrentConcessionaria(ByRef sCodCons As String) As Boolean

        ' Seta qual é a Concessionária do Projeto corrente
        ' Retornar Erro - 079
        On Error GoTo L0

        Dim sResult As Boolean
        Dim sAplic As String
        Dim sCaminho As String

        sCaminho = GALRAVAN_sGetInstallationDirectory()
        sAplic = Galravan_GetCfg("AppData", "AENGECAPP", sCaminho & gsDratevioCFG)
        sCaminho = GALRAVAN_sGetProjectAppDirectory()

        ' Validar Concessionária
        If sAplic = "AELE" Then
            ' força gravação do objeto
            sResult = Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sCodCons, sCaminho & "\" & gsProjetoCFG)
        Else

            If sAplic = gsAHIDApp Then
                ' força gravação do objeto
                sResult = Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sCodCons, sCaminho & "\" & gsProjetoCFG)
            Else

                If sAplic = gsAHIDApp Then
                    ' forca gravação do objeto
                    sResult = Galravan_SetCfg("GENERAL", "CONCESSIONARIA", sCodCons, sCaminho & "\" & gsProjetoCFG)
                End If

            End If
        End If

        ' This is False when the code is unmatched or the write fails.
        Return sResult

L0:     GALRAVAN_ShowError(Err, "41034", True)
    End Function

    'GALRAVAN - 43
    Public Function GALRAVAN_sGetProjectConcessionaria(ByRef sProjectDir As String) As String

        ' Retorna qual é a Concessionária do Projeto informado
        'Retorno do Erro - 042

        On Error GoTo L0

        Dim sResult As String
        Dim sRet As String
        Dim sPath As String
        Dim sApp As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        ' sProjectDir is ByRef and gets "\" plus the application code appended, so the caller's
        ' variable changes too.
        sProjectDir = sProjectDir & "\" & sApp

        If sApp = "AELE" Then
            ' Acessa o banco pela chave abaixo
            sRet = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\" & gsProjetoCFG)
        Else
            If sApp = gsAHIDApp Then
                ' Acessa o banco pela chave abaixo
                sRet = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\" & gsProjetoCFG)
            Else
                If sApp = gsAHIDApp Then
                    ' Acessa o banco pela chave abaixo
                    sRet = ""
                End If

            End If
        End If

        Return sRet

L0:     GALRAVAN_ShowError(Err, "41035", True)

        Return sResult

    End Function

    'GALRAVAN - 44
    Public Function GALRAVAN_sGetBASETable() As String

        ' Dado o aplicativo, retorna o nome da tabela.
        ' Return Error - 0045

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEBASE"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEBASE"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJBASE"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41036", True)

    End Function

    'GALRAVAN - 45
    Public Function GALRAVAN_sGetBASEQuery() As String

        ' Para cada Aplicativo dado o nome da consulta que
        ' Contém as colunas ID e Descr da Tabela de Legendas.
        '        Nota: Caso para o aplicativo ABase o nome da consulta e realiza
        '              um tratamento para poder trazer o registro original
        '        Return ERROR - 0046

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            ' For "AELE" an inline SELECT is returned. The other codes get the name of a saved
            ' query, so callers must accept either form.
            sResult = "SELECT * FROM AELEBASE"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEBASE"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJBASE"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41037", True)

    End Function

    'GALRAVAN - 46
    Public Function GALRAVAN_sGetBASEQuery_ID(ByRef iId As Short) As String

        ' Para cada Aplicativo dado o nome da consulta que
        ' Contém as colunas ID e Descr da Tabela de Legendas
        '        Nota: Caso para o aplicativo GalraVan o nome da consulta e realiza
        '              um tratamento para poder trazer o registro original
        '        Return ERROR - 0047

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            ' For "AELE" iId is not applied and the whole table is selected. The same holds for
            ' every _Query_ID function.
            sResult = "SELECT * FROM AELEBASE"
        Else

            If sDratevioApp = gsAHIDApp Then
                ' Selects the rows of iId plus the ID 0 rows whose CODELE has no row under iId.
                ' For example, if iId 5 has code A and ID 0 has codes A and B, the result is 5/A
                ' and 0/B. NOT ERASED applies to both sets. The subquery does not test ERASED, so
                ' an erased row under iId still hides the ID 0 row with the same code.
                sResult = "SELECT * From AELEBASE " &
                 "WHERE (ID = " & (iId) & " OR " &
                 "(ID = 0 AND CODELE NOT IN (" &
                 "SELECT CODELE FROM AELEBASE WHERE ID = " & (iId) & " ))) AND NOT ERASED"
            Else

                If sDratevioApp = gsAHIDApp Then
                    ' This is the same override rule as the AELEBASE query, keyed by CODOBJ over
                    ' TOBJBASE.
                    sResult = "SELECT * From TOBJBASE " &
                     "WHERE (ID = " & (iId) & " OR " &
                     "(ID = 0 AND CODOBJ NOT IN (" &
                     "SELECT CODOBJ FROM TOBJBASE WHERE ID = " & (iId) & "))) AND NOT ERASED"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41038", True)

    End Function

    'GALRAVAN - 47
    Public Function GALRAVAN_sGetPVALTable() As String

        ' Dado o aplicativo, retorna o nome da tabela de Projeto Vale.
        '    Note: Utilizar no AHID dois cadastros de acordo com o delimitador
        '     Return Error - 048

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEPVAL"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEPVAL"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJPVAL"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41039", True)

    End Function


    'GALRAVAN - 48
    Public Function GALRAVAN_sGetPVALQuery() As String

        ' Retorna qual a consulta para cada aplicativo
        '    Note: Headers
        ' Return Error - 0049

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        ' Buscar o recordset de cada app

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEPVAL"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEPVAL"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJPVAL"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41040", True)

    End Function

    'GALRAVAN - 49
    Public Function GALRAVAN_sGetPVALQuery_ID(ByRef iId As Short) As String

        ' Busca o recordset  de acordo com o ID em tabela de projeto vale.
        ' Return Error - 050

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEPVAL"
        Else

            If sDratevioApp = gsAHIDApp Then
                ' This uses the same iId-over-ID-0 override as the BASE query, but it has no
                ' ERASED filter, so erased rows are returned too.
                sResult = "SELECT * From AELEPVAL " &
                          "WHERE ID = " & (iId) & " OR " &
                          "(ID = 0 AND CODELE NOT IN (" &
                          "SELECT CODELE FROM AELEPVAL WHERE ID = " & (iId) & "))"
            Else

                If sDratevioApp = gsAHIDApp Then
                    ' CODOBJ version of the override query, with no ERASED filter.
                    sResult = "SELECT * From TOBJPVAL " &
                              "WHERE ID = " & (iId) & " OR " &
                              "(ID = 0 AND CODOBJ NOT IN (" &
                              "SELECT CODOBJ FROM TOBJPVAL WHERE ID = " & (iId) & "))"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41041", True)

    End Function

    'GALRAVAN - 50
    Public Function GALRAVAN_sGetBOMTable() As String

        ' Retorna a tabelada Bom de acordo com o aplicativo
        ' Return Error - 0051

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then

            sResult = "AELEBOM"
        Else
            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEBOM"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJBOM"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41042", True)

    End Function

    'GALRAVAN - 52
    Public Function GALRAVAN_sGetBOMQuery() As String

        ' BOM Consulta de acordo com o aplicativo
        ' Return Error - 0053

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEBOM"
        Else
            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEBOM"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJBOM"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41043", True)

    End Function

    'GALRAVAN - 53
    Public Function GALRAVAN_sGetBOMQuery_ID(ByRef iId As Short) As String

        ' Buscar o recordset  de acordo com o ID em tabela de 
        ' BOM (kit de itens).
        ' Return Error - 0054

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEBOM"

        Else

            If sDratevioApp = gsAHIDApp Then
                ' This matches the exact ID only. Unlike BASE, PVAL, PCON, DUTOCON and UTIL, rows
                ' under ID 0 are not merged in.
                sResult = "SELECT * From AELEBOM WHERE ID = " & (iId)
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "SELECT * From TOBJBOM WHERE ID = " & (iId)
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41044", True)

    End Function

    'GALRAVAN - 54
    Public Function GALRAVAN_sGetDUTOCONTable() As String

        ' Retorna a tabelada  do Delta Vazão
        ' Return Error - 0055

        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEDUTOCON"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEDUTOCON"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41045", True)

    End Function

    'GALRAVAN - 55
    Public Function GALRAVAN_sGetDUTOCONQuery() As String

        ' Retorna a consulta em formato de string (SQL) da tabela de Delta Vazão
        ' conforme o aplicativo.
        ' Return Error - 0057
        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        'Buscar o recordset
        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEDUTOCON"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEDUTOCON"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41046", True)

    End Function

    'GALRAVAN - 56
    Public Function GALRAVAN_sGetDUTOCONQuery_ID(ByRef iId As Short) As String

        ' Buscar o recordset  de acordo com o ID em tabela de 
        ' BOM (kit de itens).
        ' Return Error - 0058

        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEDUTOCON"

        Else

            If sDratevioApp = gsAHIDApp Then
                ' This uses the iId-over-ID-0 override on AELEDUTOCON, keyed by CODELE.
                sResult = "SELECT * FROM AELEDUTOCON WHERE ID = " & (iId) & " OR " &
                          "(ID = 0 AND CODELE NOT IN (" &
                          "SELECT CODELE FROM AELEDUTOCON WHERE ID = " & (iId) & "))"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41047", True)
    End Function

    'GALRAVAN - 57
    Public Function GALRAVAN_sGetPCONTable(ByRef sClasPCon As String) As String

        ' Retorna a tabelada de Pconjunto conforme o aplicativo e a classe
        ' Return Error - 0057

        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEPCON"
        Else

            If sDratevioApp = gsAHIDApp Then
                ' The class is appended to the table name for the non-AELE codes only.
                sResult = "AELEPCON" & sClasPCon
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJPCON" & sClasPCon
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41048", True)

    End Function

    'GALRAVAN - 58
    Public Function GALRAVAN_sGetPCONQuery(ByRef sClasPCon As String) As String


        ' Para cada Aplicativo dado o nome da consulta que
        ' Contém as colunas ID e Descr da Tabela de Pconj.
        ' Return Error - 0059

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        'Buscar o recordset
        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEPCON"
        Else

            If sDratevioApp = gsAHIDApp Then
                ' The class is appended to the query name; "AELE" gets the whole AELEPCON table.
                sResult = "QryAELEPCON" & sClasPCon
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJPCON" & sClasPCon
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41049", True)

    End Function

    'GALRAVAN - 59
    Public Function GALRAVAN_sGetPCONQuery_ID(ByRef iId As Short,
                                           ByRef sClasPCon As String) As String

        ' Para cada Aplicativo dado o nome da consulta que
        ' Contém as colunas ID e Descr da Tabela de Pconj. filtrada por ID,
        ' ja que se trata de um ponteiro (tabela igual legenda, com delimitador ID)
        '    Note: Headers
        ' Return Error - 0060

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEPCON"
        Else

            If sDratevioApp = gsAHIDApp Then
                ' The class suffix is part of the table name in both the outer query and the
                ' subquery. For example, class "02" with iId 3 reads AELEPCON02, taking rows with
                ' ID 3 and the ID 0 rows whose CODELE is not under 3.
                sResult = "SELECT * FROM AELEPCON" & sClasPCon & " WHERE ID = " & (iId) & " OR " &
                                    "(ID = 0 AND CODELE NOT IN (" &
                                    "SELECT CODELE FROM AELEPCON" & sClasPCon & " WHERE ID = " & (iId) & "))"
            Else

                If sDratevioApp = gsAHIDApp Then
                    ' This is the TOBJPCON version of the suffixed override query, keyed by
                    ' CODOBJ.
                    sResult = "SELECT * FROM TOBJPCON" & sClasPCon & " WHERE ID = " & (iId) &
                    " OR (ID = 0 AND CODOBJ NOT IN (" &
                    "SELECT CODOBJ FROM TOBJPCON" & sClasPCon & " WHERE ID = " & (iId) & "))"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41050", True)

    End Function

    'GALRAVAN - 60
    Public Function GALRAVAN_sGetSOMATable() As String

        ' Retorna a tabelada de Somas conforme o aplicativo
        ' Return Error - 0061

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELESOMA"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELESOMA"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41051", True)

    End Function

    'GALRAVAN - 61
    Public Function GALRAVAN_sGetSOMAQuery() As String

        ' Retorna a tabelada de somas conforme o aplicativo
        ' Return Error - 0062

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        'Buscar o recordset
        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELESOMA"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELESOMA"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41052", True)

    End Function

    'GALRAVAN - 62
    Public Function GALRAVAN_sGetSOMAQuery_ID(ByRef iId As Short) As String

        ' Retorna o nome da consulta de somas conforme o aplicativo e 
        ' ID (Cd. Concessionária), caso seja ponteiro, ou seja noo cadastro bem
        ' suprido nesta tabela.
        ' Return Error - 0063

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELESOMA"

        Else

            If sDratevioApp = gsAHIDApp Then
                ' This matches the exact ID only, with no ID 0 rows.
                sResult = "SELECT * FROM AELESOMA WHERE ID = " & (iId)
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41053", True)

    End Function

    'GALRAVAN - 63
    Public Function GALRAVAN_sGetUSEDTable() As String

        ' Retorna qual o nome da tabela Verificação de uso conforme o Aplicativo
        ' Return Erro - 64

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEUSED"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEUSED"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJUSED"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41054", True)

    End Function

    'GALRAVAN - 64
    Public Function GALRAVAN_sGetUSEDQuery() As String

        ' Retorna a tabelada utilizada conforme o aplicativo
        '         Return Error - 0065
        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEUSED"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEUSED"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJUSED"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41055", True)

    End Function

    'GALRAVAN - 65
    Public Function GALRAVAN_sGetUSEDQuery_ID(ByRef iId As Short) As String

        On Error GoTo L0

        ' Retorna o nome da consulta de USEDação (ERC) conforme o aplicativo e 
        ' ID (Cd. Concessionária), caso seja ponteiro, ou seja noo cadastro bem
        ' suprido nesta tabela.
        ' Return Error - 0066
        '
        '    Note: conjunta

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEUSED"

        Else
            If sDratevioApp = gsAHIDApp Then
                ' This matches the exact ID only, with no ID 0 rows.
                sResult = "SELECT * From AELEUSED WHERE ID = " & (iId)
            Else

                'Buscar o recordset
                If sDratevioApp = gsAHIDApp Then
                    sResult = "SELECT * From TOBJUSED WHERE ID = " & (iId)
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41056", True)

    End Function

    'GALRAVAN - 69
    Public Function GALRAVAN_sGetUTILTable() As String

        ' Retorna a tabelada de Utilização conforme o aplicativo
        '   Return error - 072
        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEUTIL"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEUTIL"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41057", True)

    End Function

    'GALRAVAN - 70
    Public Function GALRAVAN_sGetUTILQuery() As String

        ' Retorna a tabelada em Resources conforme o aplicativo
        ' Return Error - 073
        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEUTIL"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEUTIL"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41058", True)

    End Function

    'GALRAVAN - 71
    Public Function GALRAVAN_sGetUTILQuery_ID(ByRef iId As Short) As String

        ' Retorna o nome da consulta em Resources conforme o aplicativo e 
        ' ID (Cd. Concessionária), caso seja ponteiro, ou seja noo cadastro bem
        ' suprido nesta tabela.
        ' Return Error - 0060
        '
        ' Note: conjunta
        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEUTIL"

        Else

            If sDratevioApp = gsAHIDApp Then
                ' This uses the iId-over-ID-0 override on AELEUTIL, keyed by CODELE.
                sResult = "SELECT * From AELEUTIL " &
                          "WHERE ID = " & (iId) & " OR " &
                          "(ID = 0 AND CODELE NOT IN (" &
                          "SELECT CODELE FROM AELEUTIL WHERE ID = " & (iId) & "))"
            Else

                'Buscar o recordset
                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41059", True)

    End Function

    'GALRAVAN - 78 - TABELA DE FIGURAS DE CIRCUITOS .ARX
    Public Function GALRAVAN_sGetCIRTable() As String

        ' Retorna a tabelada de Figuras de Circuitos Elétricos
        '   Return error - 079
        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELECIR"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELECIR"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41060", True)

    End Function

    'GALRAVAN - 79 - QUERY DA TABELA DE FIGURAS DE CIRCUITOS .ARX
    Public Function GALRAVAN_sGetCIRQuery() As String

        ' Retorna a tabelada em Resources de figuras de circuitos conforme 
        ' o aplicativo
        ' Return Error - 080
        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELECIR"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELECIR"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41061", True)

    End Function

    'GALRAVAN - 80 - TABELA DE FIGURAS DE CIRCUITOS .ARX
    Public Function GALRAVAN_sGetCIRQuery_ID(ByRef iId As Short) As String

        ' Retorna o nome da consulta em Resources de figuras de circuitos
        ' de um determinado ID conforme o aplicativo
        ' Return Error - 0081
        '
        ' Note: conjunta
        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELECIR"

        Else

            If sDratevioApp = gsAHIDApp Then
                ' This matches the exact ID only, with no ID 0 rows.
                sResult = "SELECT * FROM AELECIR WHERE ID = " & (iId)
            Else

                'Buscar o recordset
                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41062", True)

    End Function

    'GALRAVAN - 83
    Public Function GALRAVAN_sGetCONJTable() As String

        ' Retorna a tabelada Conjunta conforme o aplicativo
        ' Return Error - 0064

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then

            sResult = "AELECONJ"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELECONJ"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJCONJ"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41063", True)

    End Function

    'GALRAVAN - 84
    Public Function GALRAVAN_sGetCONJQuery() As String

        ' Retorna a tabelada de somas conforme o aplicativo
        ' Return Error - 0065
        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        'Buscar o recordset
        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELECONJ"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELECONJ"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJCONJ"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41064", True)

    End Function

    'GALRAVAN - 85
    Public Function GALRAVAN_sGetINSUTable() As String

        ' Retorna o nome da tabela Durabilidade conforme o aplicativo
        ' Return Error - 0066
        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEINSU"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEINSU"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJINSU"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41065", True)

    End Function

    'GALRAVAN - 86
    Public Function GALRAVAN_sGetINSUQuery() As String

        ' Retorna a tabelada de Durabilidade conforme o aplicativo
        ' Return Error - 0067
        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        'Buscar o recordset
        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEINSU"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEINSU"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJINSU"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41066", True)

    End Function

    'GALRAVAN - 87
    Public Function GALRAVAN_sGetUNITTable() As String

        ' Retorna a tabelada de Unidades de Comprimento conforme o aplicativo
        '         Return Error - 0068


        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELEUNIT"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELEUNIT"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TOBJUNIT"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41067", True)

    End Function

    'GALRAVAN - 88
    Public Function GALRAVAN_sGetUNITQuery() As String

        ' Retorna a tabelada de Unidades de Comprimento conforme o aplicativo
        ' Return Error - 0069
        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEUNIT"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEUNIT"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJUNIT"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41068", True)

    End Function

    'GALRAVAN - 89
    Public Function GALRAVAN_sGetCEBRTable() As String

        ' Retorna a tabelada de comprimento de enrolamento de bobina por pólo conforme o aplicativo
        ' Return Error - 0070

        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELECEBR"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELECEBR"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41069", True)

    End Function

    'GALRAVAN - 90
    Public Function GALRAVAN_sGetCONSTable() As String

        ' Retorna a tabelada de constantes conforme o aplicativo
        ' Return Error - 0071
        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "AELECONS"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "AELECONS"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = ""
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41070", True)

    End Function

    'GALRAVAN - 91
    Public Function GALRAVAN_sGetACTUALPROJECTTable() As String

        ' Retorna a tabelada de Projeto Ativo conforme o aplicativo
        ' Return Error - 0072
        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()

        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            ' "AELE" has no active-project table and gets "".
            sResult = ""
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "TACTUALPROJECT"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "TACTUALPROJECT"
                End If

            End If
        End If


        Return sResult

L0:     GALRAVAN_ShowError(Err, "41071", True)

    End Function

    'GALRAVAN - 92
    Public Function GALRAVAN_sGetDWGQuery() As String

        ' Retorna a consulta em formato de string (SQL) 
        ' Essa string será mostrada no Property Grid da Legenda
        ' conforme o aplicativo
        ' Return Error - 0073
        On Error GoTo L0

        Dim sResult As String

        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "SELECT * FROM AELEBASE"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "QryAELEBASE"
            Else

                'Buscar o recordset
                If sDratevioApp = gsAHIDApp Then
                    sResult = "QryTOBJBASE_VIEW"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41072", True)

    End Function

    'GALRAVAN - 93 - Descrição da Tabela Legenda - elelg  ou obj_elelg
    Public Function GALRAVAN_sGetLEGBASEField() As String

        ' Retorna a descrição da tabela legenda principalmente para o Grafite
        ' Return Error - 0074
        '
        ' Note: conjunta

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "ELELEG"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "ELELEG"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "OBJLEG"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41073", True)

    End Function

    'GALRAVAN - 94 41074
    Public Function GALRAVAN_sGetCODBASEField() As String

        ' Retorna qual é a chave composta a ser utilizada nas tabelas
        ' de base, pvale, pconj e suas filhas
        ' Retorna Error - 88
        '
        ' Note: conjunta

        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "CODELE"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "CODELE"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "CODOBJ"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41074", True)

    End Function

    'GALRAVAN - 96
    Public Function GALRAVAN_sGetSELOCodClas() As String

        ' Retorna qual é o Seccionalizador para comparação de Corrente
        ' Return Error - 090


        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            ' These codes are returned as strings so the leading zeros are kept.
            sResult = "0039"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "0039"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "1580"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41075", True)

    End Function

    'GALRAVAN - 98
    Public Function GALRAVAN_sGetCurrentVersion() As String

        ' Retorna a versão corrente
        ' Return Error - 0092


        On Error GoTo L0

        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = "AELE" Then
            sResult = "5.0"
        Else

            If sDratevioApp = gsAHIDApp Then
                sResult = "5.0"
            Else

                If sDratevioApp = gsAHIDApp Then
                    sResult = "5.0"
                End If

            End If
        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41077", True)

    End Function

    'GALRAVAN - 101
    Public Function GALRAVAN_sGetProjectID() As String
        'Retorna o ID do Projeto
        'Return Erro - 0100

        On Error GoTo L0

        Dim sResult As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        ' Reads AENGEPROJID as stored. A missing key gives "".
        sResult = Galravan_GetCfg("AppData", "AENGEPROJID", sPath & gsDratevioCFG)

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41078", True)

    End Function

    'GALRAVAN - 102

    Public Function GALRAVAN_sGetCAppStringAHID10() As String

        ' Retorna a string do AHID10 do Autocad.cfg
        ' Erro - 0101

        On Error GoTo L0

        Dim sResult As String

        ' This is a fixed code that does not depend on any settings file.
        sResult = "AELE"

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41079", True)
    End Function

    'GALRAVAN - 103
    Public Function GALRAVAN_sGetCAppStringAHID20() As String

        ' Retorna a string do AHID20 do Autocad.cfg
        ' Erro - 0102

        On Error GoTo L0

        Dim sResult As String

        sResult = "AELE"

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41080", True)

    End Function

    'GALRAVAN - 104
    Public Function GALRAVAN_sGetCAppStringAHID30() As String

        ' Retorna a string do AHID30 do Autocad.cfg
        ' Erro - 0103

        On Error GoTo L0
        Dim sResult As String

        ' Returns the AHID code constant.
        sResult = gsAHIDApp

        Return sResult

L0:     GALRAVAN_ShowError(Err, "41081", True)

    End Function

    'GALRAVAN - 105
    Public Function GALRAVAN_sGetAcadVersion() As String

        ' Retorna qual o Número da versão do Autocad
        ' Para o Autocad ELE Não existe o cfg de Autocad, logo retornar o ""
        '          Return erro - 0104

        On Error GoTo L0


        Dim sResult As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)
        sPath = sPath & sDratevioApp

        If sDratevioApp = gsAHIDApp Then

            ' This reads [AUTOCAD] VERSION from AHID.cfg in <install><app>\. Other codes return
            ' Nothing.
            sResult = Galravan_GetCfg("AUTOCAD", "VERSION", sPath & "\AHID.cfg")

        Else

            If sDratevioApp = gsAHIDApp Then

                sResult = Galravan_GetCfg("AUTOCAD", "VERSION", sPath & "\ahid.cfg")

            End If


        End If

        Return sResult

L0:     GALRAVAN_ShowError(Err, "", False)

    End Function

    ' Funcao para retornar o arquivo de configuração do Autocad Conforme o APP
    ' Sem retorno de erro para esta funcao.
    Public Function Galravan_GetCfgFile() As String

        On Error GoTo L0

        Dim Result As String
        Dim sDratevioApp As String
        Dim sPath As String

        sPath = GALRAVAN_sGetInstallationDirectory()
        sDratevioApp = Galravan_GetCfg("AppData", "AENGECAPP", sPath & gsDratevioCFG)

        If sDratevioApp = gsAHIDApp Then
            ' Only the AHID code has a file name; any other code reaches Exit Function and returns
            ' Nothing.
            Return gsAHIDCfgFile
        Else

            If sDratevioApp = gsAHIDApp Then
                Return gsAHIDCfgFile

            End If
        End If

        ' Exit Function keeps the normal path out of L0.
        Exit Function

L0:     GALRAVAN_ShowError(Err, "", False)

    End Function


    'GALRAVAN -  107
    Public Function GALRAVAN_sGetLayerValidCaracters(ByVal KeyAscii As Short) As Boolean

        ' Função que valida cada caractere inserido nas chaves de Camadas das legendas conforme o cad
        ' Sem erro
        On Error GoTo L0

        Dim iCad As String
        Dim blValida As Boolean

        'Se o caracter foi comum
        If KeyAscii = 8 Then
            blValida = True
            Return blValida
        End If

        ' This reads two settings files on every key press. Applications other than AHID get
        ' Nothing here, which never equals "14", so they use the blacklist.
        iCad = GALRAVAN_sGetAcadVersion()
        blValida = True

        If iCad = "14" Then

            ' Whitelist for CAD version "14". The only accepted codes are 36 "$", 45 "-", 48 to 57
            ' digits, 65 to 90 upper case, 95 "_" and 97 to 122 lower case. And binds tighter than
            ' Or, which gives these ranges.
            If (KeyAscii = 32 Or _
                KeyAscii < 36 Or KeyAscii > 36 And KeyAscii < 45 Or KeyAscii > 45 And _
                KeyAscii < 48 Or KeyAscii > 57 And KeyAscii < 65 Or KeyAscii > 90 And _
                KeyAscii < 95 Or KeyAscii > 90 And KeyAscii < 95 Or KeyAscii > 95 And _
                KeyAscii < 97 Or KeyAscii > 122) Then
                blValida = False
            End If
        Else

            ' Other versions use a blacklist: < > / \ " : * | , = and the single quote. Every
            ' other code passes.
            If (KeyAscii = 60 Or KeyAscii = 62 Or KeyAscii = 47 Or KeyAscii = 92 Or _
                KeyAscii = 34 Or KeyAscii = 58 Or KeyAscii = 62 Or KeyAscii = 42 Or _
                KeyAscii = 124 Or KeyAscii = 44 Or KeyAscii = 61 Or KeyAscii = 39) Then
                blValida = False
            End If
        End If

        Return blValida

L0:     GALRAVAN_ShowError(Err, "", False)

    End Function

    ' Retorna o diretório de instalação do aplicativo, terminado em \
    Public Function GetAppInstall() As String

        On Error Resume Next

        Dim sAppPath As Object = My.Application.Info.DirectoryPath

        ' Unlike DiretorioARQUIVOS, this returns the executable's own folder and always ends it
        ' with "\".
        If Right(sAppPath, 1) <> "\" Then
            sAppPath = sAppPath & "\"
        End If

        Return sAppPath

    End Function

    '
    ' FUNÇÕES GENERICAS DE MANIPULAÇÂO DE ARQUIVOS ...
    '

    'Defines
    Private Const MAX_PATH As Short = 260

    ''' <summary>
    ''' Data4 stays Nothing until Initialize is called; VBFixedArray does not allocate it.
    ''' </summary>
    Public Structure GUID
        Public Data1 As Integer
        Public Data2 As Short
        Public Data3 As Short
        <VBFixedArray(7)> Public Data4() As Byte

        Public Sub Initialize()
            ReDim Data4(7)
        End Sub
    End Structure

    ''' <summary>
    ''' A 64-bit count of 100-nanosecond intervals, split into two 32-bit halves.
    ''' </summary>
    Public Structure FILETIME
        Public dwLowDateTime As Integer
        Public dwHighDateTime As Integer
    End Structure

    Public Structure PicBmp
        Public Size As Integer
        Public [Type] As Integer
        Public hBmp As Integer
        Public hPal As Integer
        Public Reserved As Integer
    End Structure

    ''' <summary>
    ''' The field order and the fixed sizes (260 and 14 characters) must match the Win32 layout for
    ''' marshaling.
    ''' </summary>
    Public Structure WIN32_FIND_DATA

        Public dwFileAttributes As Integer
        Public ftCreationTime As FILETIME
        Public ftLastAccessTime As FILETIME
        Public ftLastWriteTime As FILETIME
        Public nFileSizeHigh As Integer
        Public nFileSizeLow As Integer
        Public dwReserved0 As Integer
        Public dwReserved1 As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=MAX_PATH), VBFixedString(260)> Public cFileName() As Char
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=14), VBFixedString(14)> Public cAlternate() As Char

    End Structure

    Private Const MAXDWORD As Integer = &HFFFF
    Private Const INVALID_HANDLE_VALUE As Short = -1
    Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
    Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Private Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
    Private Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100
    ''' <summary>
    ''' Module-wide handle from LoadLibraryEx. It is 0 until GALRAVAN_LoadResourceMessage succeeds.
    ''' </summary>
    Private lResourceMsg As Integer

    Public gsAppArxAPWR As String

End Module
