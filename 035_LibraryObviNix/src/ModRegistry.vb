Option Strict Off
Option Explicit On

Module ModRegistry

    ''' <summary>
    ''' Holds SQL text, not a version number: every OleDbDataAdapter in this module uses it as its
    ''' select command, and the code then reads the last row of the result. Main_ModRegister assigns
    ''' it from its VERSAOExe argument.
    ''' </summary>
    Public Versao As String
    ''' <summary>
    ''' Subkey path under HKEY_CURRENT_USER for the encoded license copy (HH2&amp;A, HH34B, HA55C,
    ''' H9B44, HHHA4, H5H21), the block marker H9552, the countdown A34HH and the values A5BC2 and
    ''' ACB44. Main_ModRegister assigns it.
    ''' </summary>
    Public CHAVEREGISTRO1 As String
    ''' <summary>
    ''' Subkey path under HKEY_CURRENT_USER for the run data: FBOL, CEXEC, DATE, DR and FFA22.
    ''' ValidateKeyProduct creates it before the key in CHAVEREGISTRO1, so CreateKeyProduct can read
    ''' CEXEC from it.
    ''' </summary>
    Public CHAVEREGISTRO2 As String


    Const mVar_NameClass As String = "ModRegistry"

    ''' <summary>
    ''' Connection behind the data adapters in DBLimpa, GetDatabaseInfo, ExisteCodAutorizacao,
    ''' VerificaCampoBLOQ and CompareExpiracao. It must refer to a usable connection before those
    ''' run, or Fill raises and each of them falls into its error label.
    ''' </summary>
    Private Conn As OleDb.OleDbConnection
    Private PathBase As String

    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long
    Declare Function GetSystemMenu Lib "User" (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Declare Function ModifyMenu Lib "User" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As VariantType) As Integer

    ''' <summary>
    ''' Writes one key=value pair into a section of an INI-format file and returns True when the
    ''' Win32 profile API reports success. Any exception shows a message box and returns False, so
    ''' callers only ever see a Boolean.
    ''' </summary>
    Public Function GALRAVAN_bSetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean

        Try
            Dim lReturnCode As Integer
            ' WritePrivateProfileString returns zero on failure and nonzero on success, and it
            ' creates the file, the section and the key when they are absent.
            lReturnCode = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            If lReturnCode = 0 Then
                GALRAVAN_bSetCfg = False
            Else
                GALRAVAN_bSetCfg = True
            End If
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            GALRAVAN_bSetCfg = False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Reads one key from an INI-format file. It has no As clause, so it returns an Object that
    ''' holds a String. A missing key or section gives "", because sDef is the default the API
    ''' copies back.
    ''' </summary>
    Public Function GALRAVAN_sGetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)

        Try

            Dim lReturnCode As Integer
            Dim sRetVal As String
            Dim sDef As String = ""
            Dim lDefLen As Integer
            Dim sRet As String

            ' The API writes into this preallocated 260-character buffer, so a longer value comes
            ' back cut to the buffer minus its terminating null.
            sRetVal = Space$(260) 'max file len en windows
            lDefLen = Len(sRetVal)
            lReturnCode = GetPrivateProfileString(sAppName, sKeyName, sDef, sRetVal, lDefLen, sFileName)
            ' The return code is the count of characters copied, without the null, so Mid keeps
            ' exactly the value. For example, a stored "ABC" returns 3 and yields "ABC", and a
            ' missing key returns 0 and yields "".
            sRet = Mid(sRetVal, 1, lReturnCode)
            GALRAVAN_sGetCfg = sRet
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            GALRAVAN_sGetCfg = ""
        Finally

        End Try
    End Function


    'Constantes que podem ser utilizadas como colunos no Reg
    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4
    ''' <summary>
    ''' Standard predefined hive handle values. The .NET-based helpers below only use them as Select
    ''' Case selectors, and both branches of each helper open CurrentUser.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_USERS As Integer = &H80000003
    Public Const HKEY_CURRENT_CONFIG As Integer = &H80000004
    Public Const ERROR_NONE As Short = 0
    Public Const ERROR_BADDB As Short = 1
    Public Const ERROR_BADKEY As Short = 2
    Public Const ERROR_CANTOPEN As Short = 3
    Public Const ERROR_CANTREAD As Short = 4
    Public Const ERROR_CANTWRITE As Short = 5
    Public Const ERROR_OUTOFMEMORY As Short = 6
    Public Const ERROR_INVALID_PARAMETER As Short = 7
    Public Const ERROR_ACCESS_DENIED As Short = 8
    Public Const ERROR_INVALID_PARAMETERS As Short = 87
    Public Const ERROR_NO_MORE_ITEMS As Short = 259
    Const KEY_READ As Integer = &H20019
    Const REG_EXPAND_SZ As Short = 2
    Const REG_BINARY As Short = 3
    Const REG_MULTI_SZ As Short = 7
    Const ERROR_MORE_DATA As Short = 234
    ''' <summary>
    ''' Access mask that DeleteValue uses when it opens a key before removing a value.
    ''' </summary>
    Public Const KEY_ALL_ACCESS As Integer = &H3F
    Public Const REG_OPTION_NON_VOLATILE As Short = 0

    'Api necessárias para manipulação do Reg
    Public Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
    ''' <summary>
    ''' The three declarations alias the same RegQueryValueExA entry point and differ only in how
    ''' lpData is marshalled: a string buffer here, a by-reference Integer for DWORD data, and a
    ''' by-value Integer so that zero can be passed to ask only for the size.
    ''' </summary>
    Public Declare Function RegQueryValueExString Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Public Declare Function RegQueryValueExLong Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
    Public Declare Function RegQueryValueExNULL Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegEnumValue Lib "advapi32.dll" Alias "RegEnumValueA" (ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpValueName As String, ByRef lpcbValueName As Integer, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Object, ByRef lpcbData As Integer) As Integer
    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef dest As Object, ByRef source As Object, ByVal numBytes As Integer)

    ''' <summary>
    ''' Result code that InitializeSoftware leaves for its caller. It is 1 when a key had to be
    ''' created or a block is still counting down, and 0 when the countdown finished or an error
    ''' occurred. Otherwise it keeps its prior value, which is 0 by default.
    ''' </summary>
    Public giReturnDoModal_Class As Short '' inicialmente sem retorno
    ''' <summary>
    ''' Untyped module-level scratch values that only rand uses. They are shared across calls and
    ''' hold the last raw and scaled random values.
    ''' </summary>
    Dim randomNumber
    Dim theRand

    ''' <summary>
    ''' Resets the licensing fields on the table behind LibraryConnection.OpenConn("", "", "OLE").
    ''' It clears ATH to NULL and sets Ex and Ds to '-1', then tells the user and returns True. Any
    ''' failure while opening or running the command shows the exception text and returns False.
    ''' There is no As clause, so the Boolean is returned boxed in an Object.
    ''' </summary>
    Function Finalize_DataOperation(Optional ByVal ClearWinVersion As Boolean = True, Optional ByVal SerialPar As String = "")
        Try

            Dim Cmd As OleDb.OleDbCommand
            Dim Dr As OleDb.OleDbDataReader
            Dim CodeApplicationApp As String
            Dim SoftwareApp As String
            Dim cn As OleDb.OleDbConnection
            Dim Dir As String
            Dim Command As String
            Dim [Lib] As LibraryConnection
            Dim dl As LibraryValidation
            Dim PassWsql As String
            Dim dt As DataTable
            Dim wNumSerialDb As String
            Dim Arq As String
            Dim Tipo As String
            Dim cnSeri As OleDb.OleDbConnection
            Dim serie As String
            Dim u As String
            Dim Cmd1 As OleDb.OleDbCommand

            Dir = ModFrameworkInt.GetAppInstall()
            CodeApplicationApp = GALRAVAN_sGetCfg("Configuration", "CodeApplication", Dir & "IniApp.ini")
            PassWsql = "IDB-&ecJCKS"
            Cmd = New OleDb.OleDbCommand
            [Lib] = New LibraryConnection
            cn = [Lib].OpenConn("", "", "OLE")
            With Cmd
                ' The update has no WHERE clause, so it rewrites every row of ApwrPInfo and not
                ' only the last one that the readers below inspect.
                .CommandText = "Update ApwrPInfo Set ATH = NULL, Ex = '-1', Ds = '-1'"
                .CommandType = CommandType.Text
                .Connection = cn
                .ExecuteNonQuery()
            End With
            ' The success message appears before the connection is closed, so the connection stays
            ' open while the dialog waits for the user.
            MsgBox("A liberação do registro do software foi efetuada com sucesso utilizando o registro online de sua versão...", MsgBoxStyle.Information, "Reiniciar aplicativo")
            cn.Close()
            cn = Nothing
            Cmd = Nothing

            Return True

        Catch ex As Exception
            ' Any exception in the open, update or close lands here, and the user sees the
            ' provider's message appended to a fixed text.
            MsgBox("Restrição na execução do pedido para liberação de serial - Registro da máquina - Detalhes : " & ex.Message(), MsgBoxStyle.Information, "Restrição de pedido")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Deletes the ApwrPInfo rows whose Serial equals SerialPar, then asks the user to restart.
    ''' With the default empty SerialPar, only rows whose Serial is an empty string match. A NULL
    ''' Serial never compares equal to a parameter, so such rows survive.
    ''' </summary>
    Function ReInitialize_DataOperation(Optional ByVal ClearWinVersion As Boolean = True, Optional ByVal SerialPar As String = "")
        Try

            Dim Cmd As OleDb.OleDbCommand
            Dim Dr As OleDb.OleDbDataReader
            Dim CodeApplicationApp As String
            Dim SoftwareApp As String
            Dim cn As OleDb.OleDbConnection
            Dim Dir As String
            Dim Command As String
            Dim [Lib] As LibraryConnection
            Dim dl As LibraryValidation
            Dim PassWsql As String
            Dim dt As DataTable
            Dim wNumSerialDb As String
            Dim Arq As String
            Dim Tipo As String
            Dim cnSeri As OleDb.OleDbConnection
            Dim serie As String
            Dim u As String
            Dim Cmd1 As OleDb.OleDbCommand

            Dir = ModFrameworkInt.GetAppInstall()
            CodeApplicationApp = GALRAVAN_sGetCfg("Configuration", "CodeApplication", Dir & "IniApp.ini")
            PassWsql = "IDB-&ecJCKS"
            Cmd = New OleDb.OleDbCommand
            [Lib] = New LibraryConnection
            cn = [Lib].OpenConn("", "", "OLE")
            With Cmd
                ' Delete * From is Jet/Access SQL syntax. OLE DB binds the ? placeholders by
                ' position, so the parameter name added below is only a label and the order of
                ' AddWithValue calls is what matters.
                .CommandText = "Delete * From ApwrPInfo Where Serial = ?"
                .Parameters.AddWithValue("@Serial", SerialPar)
                .CommandType = CommandType.Text
                .Connection = cn
                .ExecuteNonQuery()
            End With
            MsgBox("A reconfiguração foi efetuada com sucesso utilizando o registro online de sua versão...", MsgBoxStyle.Information, "Reiniciar aplicativo")
            cn.Close()
            cn = Nothing
            Cmd = Nothing

            Return True

        Catch ex As Exception
            MsgBox("Restrição na execução do pedido para liberação de serial - Registro da máquina - Detalhes : " & ex.Message(), MsgBoxStyle.Information, "Restrição de pedido")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Full reset in up to three phases. It deletes up to three HKEY_CURRENT_USER keys that
    ''' LibraryValidation reports for this application code, then empties ApwrPInfo. When
    ''' ClearWinVersion is True and the setup file exists, it also deletes the matching WinVersion
    ''' row from the serial database. Any exception stops the remaining phases, shows a message and
    ''' returns False.
    ''' </summary>
    Function ClearDataOperation(Optional ByVal ClearWinVersion As Boolean = True, Optional ByVal SerialPar As String = "")

        Try

            Dim Cmd As OleDb.OleDbCommand
            Dim Dr As OleDb.OleDbDataReader
            Dim CodeApplicationApp As String
            Dim SoftwareApp As String
            Dim cn As OleDb.OleDbConnection
            Dim Dir As String
            Dim Command As String
            Dim [Lib] As LibraryConnection
            Dim dl As LibraryValidation
            Dim PassWsql As String
            Dim dt As DataTable
            Dim wNumSerialDb As String
            Dim Arq As String
            Dim Tipo As String
            Dim cnSeri As OleDb.OleDbConnection
            Dim serie As String
            Dim u As String
            Dim Cmd1 As OleDb.OleDbCommand
            Dim gAppNameSis As String
            Dim FileNameSis As String

            Dir = ModFrameworkInt.GetAppInstall()
            CodeApplicationApp = GALRAVAN_sGetCfg("Configuration", "CodeApplication", Dir & "IniApp.ini")
            dl = New LibraryValidation
            With dl
                Dim WinVersionFind As New ArrayList
                ' The returned list replaces the new ArrayList created above. Only its first three
                ' items are used, and if it is Nothing the Count test raises and the Catch handles
                ' it.
                WinVersionFind = .ReturnRegistryWindows_Version(CodeApplicationApp)

                If WinVersionFind.Count >= 1 Then
                    ' DeleteKey ignores the Win32 result, so a key that is already gone does not
                    ' stop the reset.
                    DeleteKey(HKEY_CURRENT_USER, WinVersionFind.Item(0))
                End If

                If WinVersionFind.Count >= 2 Then
                    DeleteKey(HKEY_CURRENT_USER, WinVersionFind.Item(1))
                End If
                If WinVersionFind.Count >= 3 Then
                    DeleteKey(HKEY_CURRENT_USER, WinVersionFind.Item(2))
                End If
            End With

            PassWsql = "IDB-&ecJCKS"
            Cmd = New OleDb.OleDbCommand
            [Lib] = New LibraryConnection
            cn = [Lib].OpenConn("", "", "OLE")
            With Cmd
                ' No WHERE clause, so every row is removed. DBLimpa then finds an empty table, and
                ' the readers treat an empty table as their no-data case.
                .CommandText = "Delete * From ApwrPInfo"
                .CommandType = CommandType.Text
                .Connection = cn
                .ExecuteNonQuery()
            End With

            If ClearWinVersion = True Then
                ' My.Settings.SetupWin is a file name relative to the install folder. If that file
                ' is absent, the WinVersion cleanup is skipped and only the first two phases take
                ' effect.
                If My.Computer.FileSystem.FileExists(ModFrameworkInt.GetAppInstall & My.Settings.SetupWin) = True Then

                    ' Both sides are lowered, so the match ignores case. Any unrecognised
                    ' application name falls to the Case Else file, which is the same one the
                    ' second case picks.
                    gAppNameSis = GetCfg("Configuration", "GalravanApplication", ModFrameworkInt.GetAppInstall() & "IniApp.ini")
                    FileNameSis = ""

                    Select Case gAppNameSis.ToString.ToLower
                        Case "AHID".ToLower
                            FileNameSis = "Ahid.cfg"
                        Case "APWR".ToLower
                            FileNameSis = "Apower.cfg"
                        Case Else
                            FileNameSis = "Apower.cfg"
                    End Select
                    ' Reads key Us3 in section GENERAL of the chosen cfg file. An empty value
                    ' leads to a serial made only of SoftwareApp and a dash.
                    Dim winSerO As String = GALRAVAN_sGetCfg("GENERAL", "Us3", ModFrameworkInt.GetAppInstall & FileNameSis)
                    Dim winApp As String = GALRAVAN_sGetCfg("Configuration", "SoftwareApp", ModFrameworkInt.GetAppInstall() & "IniApp.ini")
                    ' Splices the application code into the stored value. For example, winSerO
                    ' "ABCD12345678" and winApp "X" give "ABCD" & "X" & "-" & "12345678" =
                    ' "ABCDX-12345678". Mid(…, 5, 12) takes at most twelve characters.
                    Dim winSer As String = Mid(winSerO, 1, 4) & winApp & "-" & Mid(winSerO, 5, 12)
                    'Rotina para excluir as informações das bases de janela , deixa pronta para bater POL
                    cnSeri = [Lib].OpenConnSerial
                    ' A caller-supplied serial replaces the derived one, so the derived value only
                    ' matters when SerialPar is empty.
                    If SerialPar <> "" Then
                        winSer = SerialPar
                    End If
                    ' Reuses the earlier command, which is already in Text mode and has no
                    ' parameters yet, so the single ? binds to the one value added next. Only its
                    ' connection moves to the serial database.
                    With Cmd
                        .Connection = cnSeri
                        .CommandText = "Delete * From WinVersion Where NumSerial = ?"
                        .Parameters.AddWithValue("@NumSerial", winSer)
                        .ExecuteNonQuery()
                    End With
                    cnSeri.Close()
                    Cmd = Nothing
                    cnSeri = Nothing
                End If
            End If
            MsgBox("Atenção : Feche todas as telas e formulário que estejam abertos do software e reinicie-o por favor ! A reconfiguração foi efetuada com sucesso utilizando o registro online de sua versão...", MsgBoxStyle.Information, "Reiniciar aplicativo")
            ' The main connection is closed only after the optional serial-database phase, which
            ' has closed its own connection already.
            cn.Close()
            cn = Nothing
            Cmd = Nothing

            Return True

        Catch ex As Exception
            MsgBox("Restrição na execução do pedido para liberação de versão de avaliação - Dias para avaliar - Detalhes : " & ex.Message(), MsgBoxStyle.Information, "Restrição de pedido")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Calls the Win32 registry delete on the predefined handle and returns True whatever the
    ''' result, so callers cannot tell whether the key existed. The Win32 call does not remove a key
    ''' that still has subkeys.
    ''' </summary>
    Function DeleteKey(ByRef lPredefinedKey As Integer, ByRef sKeyName As String)
        Dim lRetVal As Integer
        Dim hKey As Integer

        lRetVal = RegDeleteKey(lPredefinedKey, sKeyName)
        DeleteKey = True

    End Function

    ''' <summary>
    ''' Opens the key with full access, deletes one value and closes the handle. Neither return code
    ''' is checked, and the function reports True in every case.
    ''' </summary>
    Function DeleteValue(ByRef lPredefinedKey As Integer, ByRef sKeyName As String, ByRef sValueName As String)
        Dim lRetVal As Integer
        Dim hKey As Integer

        lRetVal = RegOpenKeyEx(lPredefinedKey, sKeyName, 0, KEY_ALL_ACCESS, hKey)
        lRetVal = RegDeleteValue(hKey, sValueName)
        RegCloseKey(hKey)

        DeleteValue = True
    End Function

    ''' <summary>
    ''' Writes a value through the raw API for exactly two types. REG_SZ passes the string and its
    ''' Len, and REG_DWORD passes an Integer with a size of 4 bytes. Any other lType leaves lret at
    ''' -1 and writes nothing.
    ''' </summary>
    Function SetValueEx(ByVal hKey As Integer, ByRef sValueName As String, ByRef lType As Integer, ByRef vValue As Object) As Integer
        Dim lValue As Integer
        Dim sValue As String
        Dim lret As Integer

        lret = -1
        Select Case lType
            Case REG_SZ
                sValue = vValue
                lret = RegSetValueExString(hKey, sValueName, 0, lType, sValue, Len(sValue))
            Case REG_DWORD
                lValue = vValue
                lret = RegSetValueExLong(hKey, sValueName, 0, lType, lValue, 4)
        End Select
        SetValueEx = lret
    End Function

    ''' <summary>
    ''' Creates or opens the named subkey under CurrentUser and closes it again. Both branches are
    ''' identical, so lPredefinedKey does not change the hive. There is no error handler, so a
    ''' CreateSubKey exception reaches the caller, and otherwise the result is True.
    ''' </summary>
    Function CreateNewKey(ByRef lPredefinedKey As Integer, ByRef sNewKeyName As String)
        Dim hKey As Microsoft.Win32.RegistryKey
        Dim hKey2 As Microsoft.Win32.RegistryKey
        Select Case lPredefinedKey
            Case HKEY_CURRENT_USER
                hKey = My.Computer.Registry.CurrentUser.CreateSubKey(sNewKeyName, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                If Not (hKey Is Nothing) Then hKey.Close()
            Case Else
                hKey2 = My.Computer.Registry.CurrentUser.CreateSubKey(sNewKeyName, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                If Not (hKey2 Is Nothing) Then hKey2.Close()
        End Select
        CreateNewKey = True
    End Function

    ''' <summary>
    ''' Writes a value under an existing CurrentUser subkey, always as RegistryValueKind.String
    ''' whatever lValueType says. The HKEY_CURRENT_USER branch skips silently when the key is
    ''' missing. The other branch does not check for Nothing, so a missing key raises there. The key
    ''' is never created here; CreateNewKey must run first.
    ''' </summary>
    Function SetKeyValue(ByRef lPredefinedKey As Integer, ByRef sKeyName As String, ByRef sValueName As String, ByRef vValueSetting As Object, ByRef lValueType As Integer)
        Dim hKey As Microsoft.Win32.RegistryKey
        Dim hKey2 As Microsoft.Win32.RegistryKey
        Select Case lPredefinedKey
            Case HKEY_CURRENT_USER
                hKey = My.Computer.Registry.CurrentUser.OpenSubKey(sKeyName, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                If Not (hKey Is Nothing) Then
                    hKey.SetValue(sValueName, vValueSetting, Microsoft.Win32.RegistryValueKind.String)
                    hKey.Close()
                End If
            Case Else
                hKey2 = My.Computer.Registry.CurrentUser.OpenSubKey(sKeyName, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                hKey2.SetValue(sValueName, vValueSetting, Microsoft.Win32.RegistryValueKind.String)
                hKey2.Close()
        End Select
        SetKeyValue = True
    End Function

    ''' <summary>
    ''' Returns the value as an Object, or "" when the key is missing or anything raises. The second
    ''' argument to GetValue is the default returned for a missing value, not a type filter.
    ''' </summary>
    Function QueryValue(ByRef lPredefinedKey As Integer, ByRef sKeyName As String, ByRef sValueName As String)
        Dim hKey As Microsoft.Win32.RegistryKey
        Dim hKey2 As Microsoft.Win32.RegistryKey
        Dim sValue As Object
        Try
            Select Case lPredefinedKey
                Case HKEY_CURRENT_USER
                    hKey = My.Computer.Registry.CurrentUser.OpenSubKey(sKeyName, True)
                    If hKey Is Nothing Then
                        QueryValue = ""
                        Exit Function
                    End If
                    sValue = hKey.GetValue(sValueName, Microsoft.Win32.RegistryValueKind.String)
                    hKey.Close()
                Case Else
                    hKey2 = My.Computer.Registry.CurrentUser.OpenSubKey(sKeyName, True)
                    If hKey2 Is Nothing Then
                        QueryValue = ""
                        Exit Function
                    End If
                    sValue = hKey2.GetValue(sValueName, Microsoft.Win32.RegistryValueKind.String)
                    hKey2.Close()
            End Select

            ' A missing value comes back as the boxed RegistryValueKind.String default, whose
            ' ToString is "String", and that is turned back into "". A stored value that really is
            ' the text "String" also reads as "".
            If sValue.ToString = "String" Then
                sValue = ""
            End If

            QueryValue = sValue
        Catch ex As Exception
            QueryValue = ""
        End Try
    End Function

    ''' <summary>
    ''' True when the subkey opens under CurrentUser and False when OpenSubKey returns Nothing. It
    ''' asks for write access, so a permission exception propagates to the caller instead of giving
    ''' False. The hKey argument only chooses between two identical branches.
    ''' </summary>
    Public Function CheckRegistryKey(ByVal hKey As Integer, ByVal KeyName As String) As Boolean
        Dim KeyValue As Object = True
        Dim hKey2 As Microsoft.Win32.RegistryKey
        Dim hKey3 As Microsoft.Win32.RegistryKey

        Select Case hKey

            Case HKEY_CURRENT_USER
                hKey2 = My.Computer.Registry.CurrentUser.OpenSubKey(KeyName, True)
                If hKey2 Is Nothing Then
                    Return False
                End If
                hKey2.Close()
            Case Else
                hKey3 = My.Computer.Registry.CurrentUser.OpenSubKey(KeyName, True)
                If hKey3 Is Nothing Then
                    Return False
                End If
                hKey3.Close()
        End Select
        ' KeyValue is an Object holding True, and the Boolean return type converts it back.
        Return KeyValue
    End Function

    'Modules Privados
    Public Function VolumeSerialNumber(Optional ByRef RootPath As String = "") As String

        On Error Resume Next 'Se ocorrer erro continua execução sem interrupção ajuste dia 04/10/07

        Dim ReturnedString As String
        Dim NullPosition As Integer
        Dim HexVolumeSerialNumber As String
        Dim SerialNumber As Integer
        Dim SaveVolumeSerialNumber As String
        Dim MaxComponentLength As Integer
        Dim SystemFlags As Integer
        Dim VolumeName As String
        Dim FileSystem As String
        'Obtem o diretório base utilizado como partição de referência
        RootPath = SystemDir("I")

        If GetVolumeSerialNumber(RootPath, vbNullString, 0, SerialNumber, MaxComponentLength, SystemFlags, vbNullString, 0) Then
            ' Pads Hex to eight digits before splitting. For example, a serial of &H1A2B3C gives
            ' "1A2B3C", padded to "001A2B3C", and the result is "001A-2B3C". A negative Integer
            ' already gives eight hex digits and takes no padding.
            HexVolumeSerialNumber = StrDup(8 - Len(Hex(SerialNumber)), "0") & Hex(SerialNumber)
            ReturnedString = Left(HexVolumeSerialNumber, 4) & "-" & Right(HexVolumeSerialNumber, 4)
        Else
            ' If the volume query fails, a fixed literal is returned, so every machine where the
            ' call fails reports the same value.
            ReturnedString = "0011-2004"
        End If
        VolumeSerialNumber = ReturnedString

    End Function

    'Functions

    Public Function fGetSpecialFolder(ByRef CSIDL As Integer) As String

        Dim Res As Integer
        Dim Path As String

        Path = Space$(255)
        ' The shell call writes a null-terminated path into the 255-space buffer. Its return value
        ' is kept in Res and is not checked.
        Res = CInt(SHGetSpecialFolderPath(0, Path, CShort(CSIDL), False))
        ' remove the unwanted Chr$(0)'s
        Path = Left$(Path, InStr(Path, Chr(0), CompareMethod.Binary) - 1)
        fGetSpecialFolder = Path

        ' Also stores the path in FolderOle, so that field changes on every call and not only
        ' through the return value.
        FolderOle = Path

    End Function

    ''' <summary>
    ''' Returns the install folder for every value of Tipo. Callers that pass "I" or "C" get the
    ''' same string, and several of them add a backslash when it does not end with one. On error it
    ''' shows the error and returns Nothing.
    ''' </summary>
    Public Function SystemDir(ByRef Tipo As String) As String

        On Error GoTo err_SystemDir

        SystemDir = ModFrameworkInt.GetAppInstall()


        Exit Function
err_SystemDir:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")

    End Function

    Public Function SystemDir_Old(ByRef Tipo As String) As String

        On Error GoTo err_SystemDir

        Dim tmp As String
        Dim tmp2 As String
        Dim x As Object

        Dim AppSO As String

        x = Nothing
        tmp = x.Value 'dim the buffer.
        GetSystemDirectory(tmp, 256)

        ' Tipo "I" keeps the first three characters of the null-trimmed path, such as a drive root
        ' like "C:\". Tipo "C" returns the whole path with a trailing backslash. Any other Tipo
        ' leaves the result as Nothing.
        Select Case Tipo
            Case "I"
                tmp2 = Left(x.Value, InStr(x.Value, Chr(0)) - 1)
                SystemDir_Old = Mid(tmp2, 1, 3)
                Exit Function
            Case "C"
                tmp = Left(x.Value, InStr(x.Value, Chr(0)) - 1)
                If Right(tmp, 1) <> "\" Then
                    tmp = tmp & "\"
                End If
                SystemDir_Old = tmp
        End Select

        Exit Function
err_SystemDir:

    End Function

    ''' <summary>
    ''' Makes sure both license subkeys exist, creating each missing one through CreateKeyProduct,
    ''' and returns True only when both were already present. The key in CHAVEREGISTRO2 is checked
    ''' and created first, because the Tipo 0 path of CreateKeyProduct reads CEXEC from it.
    ''' </summary>
    Public Function ValidateKeyProduct() As Boolean

        On Error GoTo L0

        Dim Retorno As Boolean
        Dim x As Short

        Retorno = True

        '' checando a chave do segundo número serial de liberação, caso exista o valor OK !
        '' se não existir, ele cria a partir dos dados existentes
        Dim Tipo As Short

        ' A missing second key is created with its defaults (FBOL, CEXEC "0", DATE, FFA22). The
        ' check goes on so that a missing first key is handled in the same run.
        If CheckRegistryKey(HKEY_CURRENT_USER, CHAVEREGISTRO2) = False Then
            Tipo = 1
            CreateKeyProduct(Tipo) ''para checar e criar o valor da segunda chave caso não exista
            Retorno = False
        End If

        If CheckRegistryKey(HKEY_CURRENT_USER, CHAVEREGISTRO1) = False Then
            Tipo = 0
            CreateKeyProduct(Tipo) ''para checar e criar o valor da primeira chave caso não exista
            ' A missing first key returns at once after it is created. If both keys were missing,
            ' both are built in this single call.
            Return False
        End If

        Return Retorno
' Any error returns the flag as it stood, which is True unless the second key had been missing.
L0:
        Return Retorno
    End Function

    ''' <summary>
    ''' Creates one of the two license subkeys. Tipo 1 builds the run-data key in CHAVEREGISTRO2.
    ''' Tipo 0 either copies the last database row, encoded, into the .dat side file and the key in
    ''' CHAVEREGISTRO1, or bumps CEXEC when no row data is taken. Resume Next skips any failing
    ''' statement, so the function still reaches Return True.
    ''' </summary>
    Public Function CreateKeyProduct(Optional ByRef Tipo As Short = 0)

        On Error GoTo L0

        Dim wNumSerial As String = ""
        Dim wATH As String

        Dim wDI, wDE, wEX, wDS As String
        Dim bGetRegistryOle As Boolean
        Dim retorno As Boolean

        Dim objRegistryValidation As LibraryValidation
        Dim NumSerialEncript As DataRow


        bGetRegistryOle = False


        Dim CExecEncript, ExEncript, DsEncript, AthEncript, DeEncript, DiEncript As String
        Dim SerialEncript As String

        wDI = ""
        wDE = ""
        wEX = ""
        wDS = ""
        wATH = ""
        CExecEncript = ""
        ExEncript = ""
        DsEncript = ""
        AthEncript = ""
        DeEncript = ""
        DiEncript = ""
        SerialEncript = ""

        bGetRegistryOle = False

        If Not DBLimpa() Then
            ' Runs only when DBLimpa reports False. Tipo 1 makes GetDatabaseInfo copy the last
            ' row's SERIAL, DI, EX, DS and ATH into these ByRef locals. It does not assign the DE
            ' argument, so wDE stays "".
            Call GetDatabaseInfo(1, wNumSerial, wDI, wDE, wEX, wDS, wATH)
            bGetRegistryOle = True
        End If

        Dim DtToday As String
        ' Today's date as digits only, day then month then four-digit year.
        ' IncrementaDiasExpiracao builds the same form and compares DATE with it.
        DtToday = Today.ToString("dd/MM/yyyy").Replace("/", "")

        Dim wLinhas As String
        Select Case Tipo
            Case 0 ''Registro 1
                '**************************************************
                ''veriicando se o registro do Ole existe e eliminando
                ''se o registro já foi excluido com a versão -> não tem o que excluior logo o registro é prenchido apenas com os dados existentes
                ''servira para recuperação pois o sistema armazena os dados criptografado
                '***************************************************
                If bGetRegistryOle Then

                    wNumSerial = EncriptKeyNumber(wNumSerial)
                    wDI = EncriptKeyNumber(wDI)
                    wDE = EncriptKeyNumber(wDE)
                    wEX = EncriptKeyNumber(wEX)
                    wDS = EncriptKeyNumber(wDS)
                    wATH = EncriptKeyNumber(wATH)

                    ' The side file sits in the install folder, because SystemDir ignores its
                    ' argument. GetDatabaseInfo builds the same path to read it back.
                    Dim DirTemp As String = SystemDir("C")
                    If Right(DirTemp, 1) <> "\" Then
                        DirTemp = DirTemp + "\msnconf.dat"
                    Else
                        DirTemp = DirTemp + "msnconf.dat"
                    End If

                    If My.Computer.FileSystem.FileExists(DirTemp) = False Then
                        ' File.Create returns an open stream. It is closed at once so that the
                        ' profile API can open the new empty file.
                        System.IO.File.Create(DirTemp).Close()
                    End If

                    ' Six encoded values go under section HXCC1. Each result overwrites retorno,
                    ' and a failed write does not stop the rest.
                    retorno = SetaCFG("HXCC1", "SD", Trim(wNumSerial), DirTemp)
                    retorno = SetaCFG("HXCC1", "DID", Trim(wDI), DirTemp)
                    retorno = SetaCFG("HXCC1", "DED", Trim(wDE), DirTemp)
                    retorno = SetaCFG("HXCC1", "EXD", Trim(wEX), DirTemp)
                    retorno = SetaCFG("HXCC1", "DSD", Trim(wDS), DirTemp)
                    retorno = SetaCFG("HXCC1", "ATHD", Trim(wATH), DirTemp)

                    ' Marker stored in H9552. VerificaCampoBLOQ treats only the other marker, the
                    ' one BloqRegistry writes, as blocked, and LibRegistry restores this one.
                    SerialEncript = "A235B" 'bloq serial
                    ' Both variables are still "" here, so encoding leaves them "", and the blank
                    ' checks below store a single space for them.
                    DeEncript = EncriptKeyNumber(DeEncript)
                    DiEncript = EncriptKeyNumber(DiEncript)
                    DtToday = EncriptKeyNumber(DtToday)

                    ' Empty values become one space before they are written. On the way back, a
                    ' space decodes to "#" and callers strip "#", so it reads back as "" again.
                    If wNumSerial = "" Then
                        wNumSerial = " "
                    End If
                    If wDI = "" Then
                        wDI = " "
                    End If
                    If wEX = "" Then
                        wEX = " "
                    End If
                    If wDS = "" Then
                        wDS = " "
                    End If
                    If wATH = "" Then
                        wATH = " "
                    End If

                    If DeEncript = "" Then
                        DeEncript = " "
                    End If

                    If DiEncript = "" Then
                        DiEncript = " "
                    End If

                    If wDE = "" Then
                        wDE = " "
                    End If

                    If DtToday = "" Then
                        DtToday = " "
                    End If

                    ' CreateNewKey must come first, because SetKeyValue only opens an existing key
                    ' and skips the write when it is missing.
                    Call CreateNewKey(HKEY_CURRENT_USER, CHAVEREGISTRO1)

                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HH2&A", wNumSerial, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HH34B", wDI, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HA55C", wDE, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H9B44", wEX, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HHHA4", wDS, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H5H21", wATH, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H9552", SerialEncript, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "A34HH", DeEncript, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "A5BC2", DiEncript, REG_SZ)
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "ACB44", DtToday, REG_SZ)
                Else

                    ' Adds one to the run count in the second key. An empty or non-numeric CEXEC,
                    ' or a value above the Short range, makes CShort fail. Resume Next then skips
                    ' the increment, and the old text is written back unchanged. For example, "0"
                    ' becomes "1".
                    wLinhas = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "CEXEC")
                    wLinhas = CShort(wLinhas) + 1
                    Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "CEXEC", wLinhas, REG_SZ)

                End If

            Case 1 ''recurso para gerar os segundos números de liberação do Ole que não use BD

                ' Default run data: the format flag, a zero run count, today's digit date as the
                ' first DATE, and FFA22 holding the encoded "0".
                Call CreateNewKey(HKEY_CURRENT_USER, CHAVEREGISTRO2)
                Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "FBOL", "True", REG_SZ)
                Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "CEXEC", "0", REG_SZ)
                Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DATE", DtToday, REG_SZ)
                Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "FFA22", EncriptKeyNumber("0"), REG_SZ)

        End Select

        Return True
L0:
        ' Resume Next returns to the statement after the one that failed, so an error never ends
        ' this function early.
        Resume Next

    End Function

    ''' <summary>
    ''' Copies the six license values from the first key into the ByRef arguments, still in encoded
    ''' form. A missing value arrives as "" through QueryValue. Callers decode them themselves.
    ''' </summary>
    Public Function GetRegistryDados(ByRef Serial As String, ByRef DI As String, ByRef De As String, ByRef Ex As String, ByRef Ds As String, ByRef Ath As String)

        On Error GoTo L0

        Serial = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HH2&A")
        DI = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HH34B")
        De = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HA55C")
        Ex = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H9B44")
        Ds = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HHHA4")
        Ath = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H5H21")

        Exit Function
L0:

    End Function

    ''' <summary>
    ''' Copies FBOL, CEXEC and DATE from the second key into the ByRef arguments as raw strings.
    ''' Missing values arrive as "".
    ''' </summary>
    Public Function GetRegistryDadosConf(ByRef Formata As String, ByRef CExec As String, ByRef Dia As String)

        On Error GoTo L0

        Formata = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "FBOL")
        CExec = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "CEXEC")
        Dia = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DATE")

        Exit Function
L0:

    End Function

    ''' <summary>
    ''' Compares the decoded registry copy of the license with the last row of the Versao query and
    ''' returns False when SERIAL or DI disagree. An empty result set returns True. With Tipo 1 it
    ''' also copies the row's fields out through the ByRef arguments, which CreateKeyProduct relies
    ''' on.
    ''' </summary>
    Public Function GetDatabaseInfo(Optional ByRef Tipo As Short = 0, Optional ByRef nroserial As String = "", Optional ByRef Did As String = "", Optional ByRef Ded As String = "", Optional ByRef Exd As String = "", Optional ByRef Dsd As String = "", Optional ByRef Athd As String = "") As Boolean

        On Error GoTo L0

        Dim TableLeitura As New DataTable
        Dim DirTemp As String
        Dim SerialTemp, SerialTempReg As String, DiTemp, DiTempReg As String, DeTemp As String, DeTempReg As String, ExTemp As String, ExTempReg As String, DsTemp As String, DsTempReg As String, AthTemp As String, AthTempReg As String
        Dim SerialCfg, DiCfg, DeCfg, ExCfg, DsCfg, AthCfg As String
        Dim ArqFile As String
        Dim retorno As Boolean
        Dim sql As String
        Dim PassWsql As String

        Dim Dr As DataRow
        Dim da As OleDb.OleDbDataAdapter

        retorno = True

        DirTemp = SystemDir("C")
        If Right(DirTemp, 1) <> "\" Then
            ArqFile = DirTemp + "\msnconf.dat"
            DirTemp = DirTemp & "\" & GetOleApplication()
        Else
            ArqFile = DirTemp + "msnconf.dat"
            DirTemp += GetOleApplication()
        End If

        PassWsql = "IDB-&ecJCKS"

        Call GetRegistryDados(SerialTemp, DiTemp, DeTemp, ExTemp, DsTemp, AthTemp)
        ' Characters outside the substitution table decode to "#". Removing "#" drops them, along
        ' with the spaces stored for empty values.
        SerialTemp = Replace(DecriptKeyNumber(SerialTemp), "#", "")
        DiTemp = Replace(DecriptKeyNumber(DiTemp), "#", "")
        DeTemp = Replace(DecriptKeyNumber(DeTemp), "#", "")
        ExTemp = Replace(DecriptKeyNumber(ExTemp), "#", "")
        DsTemp = Replace(DecriptKeyNumber(DsTemp), "#", "")
        AthTemp = Replace(DecriptKeyNumber(AthTemp), "#", "")

        ' Reads the same six fields back from the HXCC1 section of the side file, trimmed and then
        ' decoded like the registry copy.
        SerialCfg = Trim(GetCfg("HXCC1", "SD", ArqFile))
        DiCfg = Trim(GetCfg("HXCC1", "DID", ArqFile))
        DeCfg = Trim(GetCfg("HXCC1", "DED", ArqFile))
        ExCfg = Trim(GetCfg("HXCC1", "EXD", ArqFile))
        DsCfg = Trim(GetCfg("HXCC1", "DSD", ArqFile))
        AthCfg = Trim(GetCfg("HXCC1", "ATHD", ArqFile))

        'Descriptografar dados do arquivo de configuração
        SerialCfg = Replace(DecriptKeyNumber(SerialCfg), "#", "")
        DiCfg = Replace(DecriptKeyNumber(DiCfg), "#", "")
        DeCfg = Replace(DecriptKeyNumber(DeCfg), "#", "")
        ExCfg = Replace(DecriptKeyNumber(ExCfg), "#", "")
        DsCfg = Replace(DecriptKeyNumber(DsCfg), "#", "")
        AthCfg = Replace(DecriptKeyNumber(AthCfg), "#", "")

        ' The last row of the result set is taken as the current license record, so the order of
        ' the rows returned by the Versao query decides which row is checked.
        da = New OleDb.OleDbDataAdapter(Versao, Conn) ' Ajuste no código para Multi-User 
        da.Fill(TableLeitura)
        With TableLeitura
            If .Rows.Count > 0 Then
                Dr = TableLeitura.Rows(.Rows.Count - 1) ''pega o último e verifique se será alterado
            Else
                Return retorno
            End If
        End With

        If IsDBNull(Dr("SERIAL").ToString) Then
            SerialTempReg = ""
            If SerialTemp <> "" Then
                retorno = False 'faz o update com registro 
            End If
            If Tipo = 1 Then
                nroserial = ""
            End If
        Else
            SerialTempReg = Trim(Dr("SERIAL").ToString)
            ' The registry serial is cut to the database length before comparing, so only a prefix
            ' has to match. For example, a row "1234" with a registry "123456" compares "1234" =
            ' "1234" and passes.
            SerialTemp = Mid(SerialTemp, 1, Len(SerialTempReg))
            If SerialTempReg <> SerialTemp Then
                retorno = False 'faz o update com registro 
            End If
            If Tipo = 1 Then
                ' The ByRef output gets the untrimmed column text, while the comparison above used
                ' the trimmed copy.
                nroserial = Dr("SERIAL").ToString
            End If

        End If
        If IsDBNull(Dr("DI").ToString) Then
            DiTempReg = ""
            If DiTemp <> "" Then
                retorno = False 'faz o update com registro 
            End If
            If Tipo = 1 Then
                Did = ""
            End If
        Else
            DiTempReg = Dr("DI").ToString
            ' DI follows the same prefix rule as SERIAL. For EX, DS and ATH the branch below only
            ' copies the column out when Tipo is 1, with no comparison.
            DiTemp = Mid(DiTemp, 1, Len(DiTempReg))
            If DiTempReg <> DiTemp Then
                retorno = False 'faz o update com registro 
            End If
            If Tipo = 1 Then
                Did = Dr("DI").ToString
            End If
        End If

        If IsDBNull(Dr("EX").ToString) Then
            ExTempReg = ""
            If ExTemp <> "" Then
                retorno = False 'faz o update com registro 
            End If
            If Tipo = 1 Then
                Exd = ""
            End If
        Else
            ExTempReg = Dr("EX").ToString
            If Tipo = 1 Then
                Exd = Dr("EX").ToString
            End If
        End If

        If IsDBNull(Dr("DS").ToString) Then
            DsTempReg = ""
            If DsTemp <> "" Then
                retorno = False 'faz o update com registro 
            End If
            If Tipo = 1 Then
                Dsd = ""
            End If
        Else
            DsTempReg = Dr("DS").ToString
            If Tipo = 1 Then
                Dsd = Dr("DS").ToString
            End If
        End If

        If IsDBNull(Dr("ATH").ToString) Then
            AthTempReg = ""
            If AthTemp <> "" Then
                retorno = False 'faz o update com registro 
            End If
            If Tipo = 1 Then
                Athd = ""
            End If
        Else
            AthTempReg = Dr("ATH").ToString
            If Tipo = 1 Then
                Athd = Dr("ATH").ToString
            End If
        End If

        Return retorno
' Any error, including a missing column, returns the flag as it stood, so a partial comparison can
' still report True.
L0:
        Return retorno
    End Function

    ''' <summary>
    ''' Builds the name of a file in the install folder. An empty WindowsFormatForm value gives a
    ''' fixed default name; otherwise the value is wrapped, so "abc" becomes "oleabc.dll". Callers
    ''' prefix the install folder, and VerificaCampoBLOQ deletes that file.
    ''' </summary>
    Public Function GetOleApplication() As String

        On Error Resume Next


        Dim nApp As String

        nApp = GALRAVAN_sGetCfg("Configuration", "WindowsFormatForm", ModFrameworkInt.GetAppInstall() & "IniApp.ini")

        If nApp = "" Then
            nApp = "olesve1.dll"
        Else
            nApp = "ole" & nApp & ".dll"
        End If

        Return nApp

    End Function

    ''' <summary>
    ''' True when the last row of the Versao query has a non-empty ATH. An empty result set or any
    ''' error gives False. The earlier GetDatabaseInfo call runs with Tipo 0 and its result is
    ''' discarded.
    ''' </summary>
    Public Function ExisteCodAutorizacao() As Boolean

        On Error GoTo L0

        Dim da As OleDb.OleDbDataAdapter
        Dim dr As DataRow
        Dim ATHTempReg As String
        Dim Pass As String
        Dim DirTemp As String
        Dim ds As New DataTable

        Call GetDatabaseInfo()

        DirTemp = SystemDir("C")
        If Right(DirTemp, 1) <> "\" Then
            DirTemp = DirTemp & "\" & GetOleApplication()
        Else
            DirTemp += GetOleApplication()
        End If

        Pass = "IDB-&ecJCKS"

        da = New OleDb.OleDbDataAdapter(Versao, Conn) ' Ajuste no código para Multi-User 
        da.Fill(ds)

        With ds
            If .Rows.Count > 0 Then
                dr = ds.Rows(.Rows.Count - 1)
            Else
                Return False
            End If

            If IsDBNull(dr("ATH").ToString) Then
                ExisteCodAutorizacao = False
            Else
                ' DBNull.ToString is "", so a NULL ATH, such as the one Finalize_DataOperation
                ' writes, ends here as False.
                If dr("ATH").ToString = "" Then
                    ExisteCodAutorizacao = False
                Else
                    ExisteCodAutorizacao = True
                End If
            End If
        End With

        Exit Function
L0:
        Return False

    End Function

    ''' <summary>
    ''' Sets the day counter DR in the second key to 176 and then blocks the license through
    ''' BloqRegistry. The Tipo argument is ignored. If an error occurs it returns False, the Boolean
    ''' default.
    ''' </summary>
    Public Function EditDatabaseRegistry(Optional ByRef Tipo As String = "") As Boolean

        On Error GoTo L0

        ' DR is the counter that IncrementaDiasExpiracao raises once per new day and that
        ' ExpirarCodigo reads.
        Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DR", "176", REG_SZ)

        Call BloqRegistry()

        Return True
L0:
    End Function

    ''' <summary>
    ''' Puts the license into the blocked state by writing the block marker and an encoded countdown
    ''' of 3. VerificaCampoBLOQ decrements the countdown on each start. From 3, the first three
    ''' starts leave 2, 1 and 0, and the fourth deletes the file named by GetOleApplication.
    ''' </summary>
    Public Function BloqRegistry() As Boolean

        On Error GoTo L0

        Dim lValue As String

        lValue = "3"
        lValue = EncriptKeyNumber(lValue)

        'Bloqueia o serial de acesso para leitura do banco de dados
        Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H9552", "ZXW45", REG_SZ)
        Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "A34HH", lValue, REG_SZ)

        Return True
L0:
    End Function

    ''' <summary>
    ''' Writes the unblocked marker back. The countdown in A34HH is left as it is, so blocking again
    ''' through BloqRegistry resets it to 3.
    ''' </summary>
    Public Function LibRegistry() As Boolean

        On Error GoTo L0

        Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H9552", "A235B", REG_SZ)

        Return True
L0:

    End Function

    ''' <summary>
    ''' Maps one character to one substitute through a fixed table covering digits, upper-case
    ''' letters and the dash. Anything else, including lower case, spaces, "" and strings longer
    ''' than one character, becomes "#". Select Case compares strings here case-sensitively.
    ''' </summary>
    Public Function CodificaDados(ByRef ValRec As String) As String

        On Error Resume Next


        Select Case ValRec

            Case "0"
                CodificaDados = "A"
            Case "1"
                CodificaDados = "C"
            Case "2"
                CodificaDados = "F"
            Case "3"
                CodificaDados = "4"
            Case "4"
                CodificaDados = "G"
            Case "5"
                CodificaDados = "O"
            Case "6"
                CodificaDados = "T"
            Case "7"
                CodificaDados = "X"
            Case "8"
                CodificaDados = "1"
            Case "9"
                CodificaDados = "V"
            Case "A"
                CodificaDados = "Y"
            Case "B"
                CodificaDados = "I"
            Case "C"
                CodificaDados = "N"
            Case "D"
                CodificaDados = "B"
            Case "E"
                CodificaDados = "K"
            Case "F"
                CodificaDados = "7"
            Case "G"
                CodificaDados = "W"
            Case "H"
                CodificaDados = "U"
            Case "I"
                CodificaDados = "3"
            Case "J"
                CodificaDados = "D"
            Case "K"
                CodificaDados = "P"
            Case "L"
                CodificaDados = "M"
            Case "M"
                CodificaDados = "9"
            Case "N"
                CodificaDados = "O"
            Case "O"
                CodificaDados = "5"
            Case "P"
                CodificaDados = "J"
            Case "Q"
                CodificaDados = "8"
            Case "R"
                CodificaDados = "H"
            Case "S"
                CodificaDados = "R"
            Case "T"
                CodificaDados = "6"
            Case "U"
                CodificaDados = "S"
            Case "V"
                CodificaDados = "2"
            Case "X"
                CodificaDados = "L"
            Case "Y"
                CodificaDados = "Q"
            Case "Z"
                CodificaDados = "@"
            Case "W"
                CodificaDados = "Z"
            Case "-"
                CodificaDados = "%"
            Case Else
                CodificaDados = "#"
        End Select

    End Function

    ''' <summary>
    ''' Reverse lookup used by DecriptKeyNumber, one character in and one out. Anything not listed
    ''' becomes "#", which callers strip with Replace.
    ''' </summary>
    Public Function DecodificaDados(ByRef ValRec As String) As String

        On Error Resume Next


        Select Case ValRec

            Case "A"
                DecodificaDados = "0"
            Case "C"
                DecodificaDados = "1"
            Case "F"
                DecodificaDados = "2"
            Case "4"
                DecodificaDados = "3"
            Case "G"
                DecodificaDados = "4"
            Case "O"
                DecodificaDados = "5"
            Case "T"
                DecodificaDados = "6"
            Case "X"
                DecodificaDados = "7"
            Case "1"
                DecodificaDados = "8"
            Case "V"
                DecodificaDados = "9"
            Case "Y"
                DecodificaDados = "A"
            Case "I"
                DecodificaDados = "B"
            Case "N"
                DecodificaDados = "C"
            Case "B"
                DecodificaDados = "D"
            Case "K"
                DecodificaDados = "E"
            Case "7"
                DecodificaDados = "F"
            Case "W"
                DecodificaDados = "G"
            Case "U"
                DecodificaDados = "H"
            Case "3"
                DecodificaDados = "I"
            Case "D"
                DecodificaDados = "J"
            Case "P"
                DecodificaDados = "K"
            Case "M"
                DecodificaDados = "L"
            Case "9"
                DecodificaDados = "M"
            Case "O"
                DecodificaDados = "N"
            Case "5"
                DecodificaDados = "O"
            Case "J"
                DecodificaDados = "P"
            Case "Q"
                DecodificaDados = "8"
            Case "H"
                DecodificaDados = "R"
            Case "R"
                DecodificaDados = "S"
            Case "6"
                DecodificaDados = "T"
            Case "S"
                DecodificaDados = "U"
            Case "2"
                DecodificaDados = "V"
            Case "L"
                DecodificaDados = "X"
            Case "Q"
                DecodificaDados = "Y"
            Case "@"
                DecodificaDados = "Z"
            Case "Z"
                DecodificaDados = "W"
            Case "%"
                DecodificaDados = "-"
            Case Else
                DecodificaDados = "#"
        End Select

    End Function

    ''' <summary>
    ''' Start-up check run by Main_ModRegister. It stops with giReturnDoModal_Class = 1 when a key
    ''' had to be created, and it stops when VerificaCampoBLOQ reports the blocked marker. Otherwise
    ''' it compares the registry copy with the database and blocks through EditDatabaseRegistry on a
    ''' mismatch. Any error sets the code to 0.
    ''' </summary>
    Public Function InitializeSoftware()

        On Error GoTo L0

        'Função para iniciar algumas chaves de validação do sistema para o uso do sistema.

        Dim Campos As Boolean
        Dim boolSetupPre As Boolean

        Dim Forma As String

        Dim ValidateKeyOk As Boolean = False ''verificar se a chave de registro existe

        '' configurar valores defaults na base de registro e bd do sistema quando é instalado pela
        '' primeira vez

        If Not ValidateKeyProduct() Then
            ' Reached right after ValidateKeyProduct created a missing key. The block and
            ' consistency checks are skipped on this run.
            ValidateKeyOk = True
            giReturnDoModal_Class = 1
            Exit Function
        End If

        If VerificaCampoBLOQ(boolSetupPre) = False Then
            ' Finalizar stays False while the countdown is still running, which gives 1. It
            ' becomes True once the countdown hit zero and the file was deleted, which gives 0.
            If boolSetupPre = False Then
                giReturnDoModal_Class = 1
            Else
                giReturnDoModal_Class = 0
            End If
            Exit Function
        End If
        'Criptografando Número Registro 
        If ValidateKeyOk = False Then
            Dim PasCFG As Short
            Dim wNumSerial, wATH, wDI, wDE, wEX, wDS As String
            PasCFG = 0
            wNumSerial = ""
            wATH = ""
            wDI = ""
            wDE = ""
            wEX = ""
            wDS = ""

            ' Tipo 0 means only the comparison result matters and nothing is copied out. A
            ' mismatch writes DR and blocks the license.
            If Not GetDatabaseInfo(PasCFG, wNumSerial, wDI, wDE, wEX, wDS, wATH) Then
                EditDatabaseRegistry()
            End If
        End If
        Exit Function

L0:

        ' Any runtime error in the checks above ends here with code 0, the same code as the
        ' finished countdown.
        giReturnDoModal_Class = 0
        Exit Function

    End Function

    ''' <summary>
    ''' Returns True when the first five characters of H9552 are not the block marker. When blocked,
    ''' it either decrements the encoded countdown in A34HH and returns False, or, at zero, deletes
    ''' the file named by GetOleApplication, sets Finalizar to True and returns False.
    ''' </summary>
    Public Function VerificaCampoBLOQ(Optional ByRef Finalizar As Boolean = False) As Boolean

        On Error GoTo L0

        Dim Pas As String
        Dim DirTemp As String
        Dim n As String
        Dim da As OleDb.OleDbDataAdapter
        Dim dr As DataRow
        Dim PasCFG As String
        Dim nErr As String

        Dim dt As DataTable
        Dim bGo As Boolean

        bGo = True
        Finalizar = False

        PasCFG = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H9552")
        nErr = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "A34HH")

        ' Decodes the countdown. A missing value gives "", and a stored space decodes to "#",
        ' which is removed.
        nErr = Replace(DecriptKeyNumber(nErr), "#", "")

        ' Only the first five characters count, so extra trailing text after the marker still
        ' matches.
        PasCFG = Mid(PasCFG, 1, 5)

        dt = New DataTable

        If PasCFG = "ZXW45" Then
            ' Resume Next makes an empty or non-numeric countdown leave TotComparador at 0, so
            ' such a value goes straight to the deletion branch.
            On Error Resume Next
            Dim TotComparador As Short
            TotComparador = CShort(nErr)

            If TotComparador = 0 Then
                bGo = False
                ' Errors jump to L0 again from here on, so a failure in the steps below returns
                ' False without reaching Finalizar = True.
                On Error GoTo L0
                DirTemp = SystemDir("C")
                If Right(DirTemp, 1) <> "\" Then
                    DirTemp = DirTemp & "\" & GetOleApplication()
                Else
                    DirTemp += GetOleApplication()
                End If

                Pas = "IDB-&ecJCKS"

                da = New OleDb.OleDbDataAdapter(Versao, Conn) ' Ajuste no código para Multi-User 
                da.Fill(dt)
                With dt
                    ' If the query returns no rows, the index is -1 and this raises. Control goes
                    ' to L0 before Finalizar is set and before the file is deleted.
                    dr = dt.Rows(.Rows.Count - 1)
                End With
                Finalizar = True
                ' Kill removes the file built from the install folder and GetOleApplication. If
                ' the file is already missing, Kill raises and L0 returns False with Finalizar
                ' already True.
                Kill(DirTemp)
            Else
                ' Counts one start down and stores the new value encoded. For example, a stored
                ' countdown of 2 becomes 1.
                TotComparador -= 1
                n = CStr(TotComparador)
                nErr = EncriptKeyNumber(n)
                If nErr = "" Then
                    nErr = " "
                End If
                Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "A34HH", nErr, REG_SZ)
                Finalizar = False
            End If
            bGo = False
        End If
        Return bGo
L0:
        Return bGo

    End Function

    ''' <summary>
    ''' Compares the last database row's EX and DS with the digit characters of the still-encoded
    ''' registry values H9B44 and HHHA4. It returns False when the database number is smaller, and
    ''' True when neither is smaller or the result set is empty.
    ''' </summary>
    Public Function CompareExpiracao() As Boolean

        On Error GoTo L0

        Dim TableLeitura As New DataTable
        Dim DirTemp As String
        Dim Pass As String
        Dim EXdc As String
        Dim DeEncript As String
        Dim ExEncript As String
        Dim DeForm As String
        Dim CExec As String
        Dim Retorno As Boolean
        Dim De As String
        Dim Tot As Double
        Dim Ex As String
        Dim wTotDias As Double
        Dim wTotInc As Double
        Dim Serial, Di, Ds, Ath As String
        Dim Formata, Dia As String
        Dim ExNum, DsNum As String

        Dim dr As DataRow
        Dim da As OleDb.OleDbDataAdapter

        Retorno = True

        DirTemp = SystemDir("C")
        If Right(DirTemp, 1) <> "\" Then
            DirTemp = DirTemp & "\" & GetOleApplication()
        Else
            DirTemp += GetOleApplication()
        End If

        Pass = "IDB-&ecJCKS"

        Call GetRegistryDados(Serial, Di, De, Ex, Ds, Ath)
        Call GetRegistryDadosConf(Formata, CExec, Dia)

        da = New OleDb.OleDbDataAdapter(Versao, Conn) ' Ajuste no código para Multi-User 
        da.Fill(TableLeitura)
        With TableLeitura
            If .Rows.Count > 0 Then
                dr = .Rows(.Rows.Count - 1) ''pega o último e verifique se será alterado
            Else
                Return Retorno
            End If

            ' DBNull.ToString is "", so these columns are copied as text, and a NULL becomes "".
            If Not IsDBNull(dr("EX").ToString) Then
                ExEncript = dr("EX").ToString
            Else
                ExEncript = 0
            End If
            If Not IsDBNull(dr("DS").ToString) Then
                DeEncript = dr("DS").ToString
            Else
                DeEncript = 0
            End If
        End With

        ' Keeps only the digit characters of the encoded string, in order. Letters and symbols
        ' from the substitution are dropped before the numeric comparison.
        For Tot = 1 To Len(Ex)
            If IsNumeric(Mid(Ex, Tot, 1)) Then
                ExNum += Mid(Ex, Tot, 1)
            End If
        Next Tot

        For Tot = 1 To Len(Ds)
            If IsNumeric(Mid(Ds, Tot, 1)) Then
                DsNum += Mid(Ds, Tot, 1)
            End If
        Next Tot

        ' For example, EX "10" against registry digits "12" gives 10 < 12, so the result is False.
        ' If either side is not numeric, CDbl raises and L0 returns the flag as it stood.
        If CDbl(ExEncript) < CDbl(ExNum) Then
            Retorno = False  'False = Anda | True = Não anda
        End If

        ' A smaller DS returns False at once, whatever the EX check decided.
        If CDbl(DeEncript) < CDbl(DsNum) Then
            Return False 'False = Expirou
        End If

        Return Retorno
L0:
        Return Retorno

    End Function

    ''' <summary>
    ''' Raises the DR counter in the second key once per calendar day. When DATE differs from
    ''' today's digit date, DR becomes its digits plus one and DATE becomes today. An empty or
    ''' digit-free DR starts from 0, so the first new day writes "1", and a DR of "176" becomes
    ''' "177".
    ''' </summary>
    Public Function IncrementaDiasExpiracao() As Boolean

        On Error GoTo L0

        Dim Dia As String = ""
        Dim DIa2 As String = ""
        Dim IncTot As Double
        Dim ReadInc As String = ""
        Dim DIA2Tot As Double
        Dim DiaStr As String = ""
        Dim ValBloq As String = ""

        Dia = Today.ToString("dd/MM/yyyy").Replace("/", "")

        DIa2 = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DATE")

        ReadInc = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DR")

        ValBloq = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "A34HH")

        ' Collects only the digit characters of DR, so any other text in the stored value is
        ' ignored.
        For IncTot = 1 To Len(ReadInc)
            If IsNumeric(Mid(ReadInc, IncTot, 1)) Then
                DiaStr += Mid(ReadInc, IncTot, 1)
            End If
        Next

        If DiaStr <> "" Then
            DIA2Tot = DiaStr
        Else
            DIA2Tot = 0
        End If

        ' The stored date is cut to today's length before comparing, so trailing text after the
        ' eight digits does not cause a new increment.
        DIa2 = Mid(DIa2, 1, Len(Dia))

        If DIa2 <> Dia Then
            DIA2Tot += 1
            DiaStr = CStr(DIA2Tot)

            If DiaStr = "" Then
                DiaStr = " "
            End If
            If Dia = "" Then
                Dia = " "
            End If

            Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DR", DiaStr, REG_SZ)
            Call SetKeyValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DATE", Dia, REG_SZ)
        End If

        Exit Function
L0:
        Resume Next

    End Function

    ''' <summary>
    ''' Reads DR and reduces it modulo 240. The result is True only when 240 minus that remainder is
    ''' 0. Resume Next skips any failing statement and lets the function reach its Return.
    ''' </summary>
    Public Function ExpirarCodigo() As Boolean

        On Error GoTo L0

        Dim ExEncript As String
        Dim DeEncript As String
        Dim Dt1 As String
        Dim Dt2 As String
        Dim ExTot As Double
        Dim DeTot As Double
        Dim Retorno As Boolean
        Dim Tot As Short
        Dim Auc As Double
        Dim Resto As Double
        Dim Aex As String
        Retorno = False

        ExEncript = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "H9B44")
        DeEncript = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO1, "HHHA4")
        Dt2 = QueryValue(HKEY_CURRENT_USER, CHAVEREGISTRO2, "DR")

        For Tot = 1 To Len(ExEncript)
            If IsNumeric(Mid(ExEncript, Tot, 1)) Then
                Aex += Mid(ExEncript, Tot, 1)
            End If
        Next

        For Tot = 1 To Len(DeEncript)
            If IsNumeric(Mid(DeEncript, Tot, 1)) Then
                Dt1 += Mid(DeEncript, Tot, 1)
            End If
        Next

        For Tot = 1 To Len(Dt2)
            If IsNumeric(Mid(Dt2, Tot, 1)) Then
                ' Auc is a Double, so each &= joins text and converts back to a number. For DR
                ' "176" the steps are "0"&"1" = 1, then "1"&"7" = 17, then "17"&"6" = 176.
                Auc &= Mid(Dt2, Tot, 1)
            End If
        Next

        If Aex <> "" Then
            ExTot = CDbl(Aex)
        End If

        If Dt1 <> "" Then
            DeTot = CDbl(Dt1)
        End If

        ' For Auc 176: 176 Mod 240 = 176, so Resto = 64, and the result stays False.
        Resto = 240 - (Auc Mod 240)

        If Resto = 0 Then
            Retorno = True
        End If

        Return Retorno
L0:
        Resume Next
    End Function

    ''' <summary>
    ''' Returns a random whole number between lowNum and highNum. Rnd gives a value in [0, 1), which
    ''' is scaled by the range, shifted by lowNum and rounded with Math.Round's round-half-to-even
    ''' rule. For example, low 1000, high 9999 and Rnd 0.5 give 4499.5 + 1000 = 5499.5, which rounds
    ''' to 5500.
    ''' </summary>
    Public Function rand(ByRef lowNum As Object, ByRef highNum As Object) As Double

        ' A method for getting a random number
        On Error GoTo L0
        theRand = Rnd()
        randomNumber = theRand * (highNum - lowNum)
        randomNumber = randomNumber + lowNum
        rand = Math.Round(randomNumber)
        Exit Function
L0:
        Resume Next
    End Function

    ''' <summary>
    ''' Encodes a string one character at a time through CodificaDados, so the output has the same
    ''' length as the input. An empty input leaves Totscan as Nothing, which VB's = "" treats as
    ''' equal, so the blank checks in CreateKeyProduct still catch it.
    ''' </summary>
    Public Function EncriptKeyNumber(ByRef KNumber As String) As String

        On Error Resume Next

        Dim a As Short
        Dim scan As String
        Dim Totscan As String
        For a = 1 To Len(KNumber)
            scan = Mid(KNumber, a, 1)
            scan = CodificaDados(scan)
            Totscan += scan
            scan = ""
        Next
        EncriptKeyNumber = Totscan

    End Function

    ''' <summary>
    ''' Decodes one character at a time through DecodificaDados. Characters outside the table become
    ''' "#", and callers strip "#" afterwards. Empty input returns Nothing.
    ''' </summary>
    Public Function DecriptKeyNumber(ByRef KNumber As String) As String

        On Error Resume Next

        Dim a As Short
        Dim scan As String
        Dim Totscan As String
        For a = 1 To Len(KNumber)
            scan = Mid(KNumber, a, 1)
            scan = DecodificaDados(scan)
            Totscan += scan
            scan = ""
        Next
        DecriptKeyNumber = Totscan

    End Function

    ''' <summary>
    ''' Builds six four-digit groups joined by dashes: one group before the loop and five inside it,
    ''' as n runs from 1 to 5. That is the layout ValidateSerialNumber splits apart. Each group
    ''' comes from rand(1000, 9999), so it always has four digits.
    ''' </summary>
    Public Function CreateKeyNumber() As String

        'Parte 1. Processo para criar um número de autorização, está parte esta sendo utilizada em software desatualizados 
        'para prover um número para a liberação

        On Error GoTo L0

        Dim highNum As Object
        Dim lowNum As Object
        Dim n As Short
        Dim RandNum As String
        Dim NumRand As Double
        n = 1

        lowNum = 1000
        highNum = 9999
        NumRand = rand(lowNum, highNum)

        RandNum = CStr(NumRand)
        While n <> 6
            lowNum = 1000
            highNum = 9999
            NumRand = rand(lowNum, highNum)
            RandNum = RandNum & "-" & CStr(NumRand)
            n += 1
        End While
        CreateKeyNumber = RandNum
        Exit Function
L0:
        Resume Next
    End Function

    ''' <summary>
    ''' Splits a serial into six four-character groups, a, b, f, c, d and E in that order, then
    ''' computes fourteen absolute values from digits picked by position. Their decimal texts are
    ''' concatenated. Each group goes through CShort first, so a group like "0123" becomes "123" and
    ''' the digit positions shift. A non-numeric group makes CShort fail, and Resume Next skips that
    ''' statement.
    ''' </summary>
    Public Function ValidateSerialNumber(ByRef NSerie As String) As String

        'Parte 1. Processo que valida o número serial através de cálculos matemáticos que em tempo de processamento é 
        'stático, entenda-se que esse valor exibidos e seus resultados são dependendo do Número gerado. Esse número
        'normalmente é verificado no tempo de inicialização do sistema para a criação de uma chave Serial.

        On Error GoTo L0

        Dim x As Short
        Dim Ex4a As Double
        Dim Exd1 As Double
        Dim Exd2 As Double
        Dim Exd3 As Double
        Dim Exd4 As Double
        Dim Exd5 As Double
        Dim Exd6 As Double
        Dim Exd7 As Double
        Dim Exd8 As Double
        Dim D4 As Double
        Dim D3 As Double
        Dim D2 As Double
        Dim D1 As Double
        Dim di As Double
        Dim a As String
        Dim x3 As Short
        Dim x4 As Short
        Dim x5 As Short
        Dim x6 As Short
        Dim d As String
        Dim b As String
        Dim c As String
        Dim f As String
        Dim E As String
        Dim ValidateSerial As String

        x = Len(NSerie)

        x3 = 1
        Dim Letra As Short
        Dim Tot As Short
        Tot = 0

        ' Dashes are skipped and every four other characters move to the next group, so separators
        ' are optional. Past the end of the string, Mid returns "", which is not "-" and still
        ' counts, so a short input cannot loop forever.
        Do While Tot <> 6 'Divide os grupos de caracteres contidos na string
            Select Case Tot
                Case 0
                    If Mid(NSerie, x3, 1) <> "-" Then
                        a = a & Mid(NSerie, x3, 1)
                        Letra += 1
                    End If
                Case 1
                    If Mid(NSerie, x3, 1) <> "-" Then
                        b = b & Mid(NSerie, x3, 1)
                        Letra += 1
                    End If
                Case 2
                    If Mid(NSerie, x3, 1) <> "-" Then
                        f = f & Mid(NSerie, x3, 1)
                        Letra += 1
                    End If
                Case 3
                    If Mid(NSerie, x3, 1) <> "-" Then
                        c = c & Mid(NSerie, x3, 1)
                        Letra += 1
                    End If
                Case 4
                    If Mid(NSerie, x3, 1) <> "-" Then
                        d = d & Mid(NSerie, x3, 1)
                        Letra += 1
                    End If
                Case 5
                    If Mid(NSerie, x3, 1) <> "-" Then
                        E = E & Mid(NSerie, x3, 1)
                        Letra += 1
                    End If

            End Select
            If Letra = 4 Then
                Tot += 1
                Letra = 0
            End If
            x3 += 1
        Loop

        ' For example, b = "2345" and f = "6789" give 4 * 5 - 6 = 14, and Abs keeps 14.
        Ex4a = CDbl(Mid(CStr(CShort(b)), 3, 1)) * CDbl(Mid(CStr(CShort(b)), 4, 1)) - CDbl(Mid(CStr(CShort(f)), 1, 1))

        Ex4a = Math.Abs(Ex4a)

        Exd4 = CDbl(Mid(CStr(CShort(a)), 4, 1) & Mid(CStr(CShort(f)), 3, 1)) - CDbl(Mid(CStr(CShort(d)), 4, 1)) * CDbl(Mid(CStr(CShort(E)), 1, 1))

        Exd4 = Math.Abs(Exd4)

        Exd3 = CDbl(Mid(CStr(CShort(b)), 1, 1)) - CDbl(Mid(CStr(CShort(b)), 3, 1)) + CDbl(Mid(CStr(CShort(c)), 3, 1)) * CDbl(Mid(CStr(CShort(d)), 1, 1))

        Exd3 = Math.Abs(Exd3)

        Exd2 = CDbl(Mid(CStr(CShort(f)), 2, 1)) - CDbl(Mid(CStr(CShort(d)), 1, 1)) + CDbl(Mid(CStr(CShort(a)), 4, 1)) * CDbl(Mid(CStr(CShort(E)), 3, 1))

        Exd2 = Math.Abs(Exd2)

        Exd5 = CDbl(Mid(CStr(CShort(E)), 4, 1) & Mid(CStr(CShort(E)), 4, 1)) - CDbl(Mid(CStr(CShort(d)), 1, 1)) * CDbl(Mid(CStr(CShort(b)), 2, 1))

        Exd5 = Math.Abs(Exd5)

        Exd6 = CDbl(Mid(CStr(CShort(a)), 1, 1)) * CDbl(Mid(CStr(CShort(d)), 4, 1)) + CDbl(Mid(CStr(CShort(b)), 2, 1) & Mid(CStr(CShort(a)), 1, 1))

        Exd6 = Math.Abs(Exd6)

        Exd7 = CDbl(Mid(CStr(CShort(b)), 3, 1) & Mid(CStr(CShort(a)), 2, 1)) - CDbl(Mid(CStr(CShort(E)), 4, 1)) * CDbl(Mid(CStr(CShort(d)), 1, 1))

        Exd7 = Math.Abs(Exd7)

        Exd8 = CDbl(Mid(CStr(CShort(d)), 4, 1)) * CDbl(Mid(CStr(CShort(E)), 1, 1)) * (CDbl(Mid(CStr(CShort(b)), 2, 1)) - CDbl(Mid(CStr(CShort(E)), 3, 1)))

        Exd8 = Math.Abs(Exd8)

        Exd1 = CDbl(Mid(CStr(CShort(f)), 2, 1) & Mid(CStr(CShort(a)), 3, 1)) - CDbl(Mid(CStr(CShort(E)), 1, 1) & Mid(CStr(CShort(c)), 4, 1))

        Exd1 = Math.Abs(Exd1)

        '' implementação
        D1 = CDbl(Mid(CStr(CShort(a)), 2, 1)) - CDbl(Mid(CStr(CShort(d)), 1, 1)) + CDbl(Mid(CStr(CShort(b)), 3, 1) & Mid(CStr(CShort(c)), 1, 1))

        D1 = Math.Abs(D1)

        D2 = CDbl(Mid(CStr(CShort(d)), 4, 1)) * CDbl(Mid(CStr(CShort(c)), 2, 1)) - (CDbl(Mid(CStr(CShort(a)), 3, 1)) - CDbl(Mid(CStr(CShort(f)), 1, 1)))

        D2 = Math.Abs(D2)

        D3 = CDbl(Mid(CStr(CShort(E)), 3, 1)) - CDbl(Mid(CStr(CShort(a)), 2, 1)) + CDbl(Mid(CStr(CShort(f)), 1, 1)) * CDbl(Mid(CStr(CShort(E)), 4, 1))

        D3 = Math.Abs(D3)

        D4 = CDbl(Mid(CStr(CShort(a)), 1, 1) & Mid(CStr(CShort(b)), 4, 1)) - (CDbl(Mid(CStr(CShort(b)), 3, 1)) - CDbl(Mid(CStr(CShort(f)), 1, 1)))

        D4 = Math.Abs(D4)

        di = CDbl(Mid(CStr(CShort(f)), 4, 1) & Mid(CStr(CShort(f)), 4, 1)) - (CDbl(Mid(CStr(CShort(c)), 3, 1)) - CDbl(Mid(CStr(CShort(b)), 1, 1)))

        di = Math.Abs(di)

        ' The fourteen numbers are joined with no separator, so the length of the result varies
        ' with how many digits each value has.
        ValidateSerial = CStr(Ex4a) & CStr(Exd4) & CStr(Exd3) & CStr(Exd2) & CStr(Exd5) & CStr(Exd6) & CStr(Exd7) & CStr(Exd8) & CStr(Exd1) & CStr(D1) & CStr(D2) & CStr(D3) & CStr(D4) & CStr(di)

        ValidateSerialNumber = ValidateSerial
        Exit Function

L0:
        Resume Next
    End Function

    ''' <summary>
    ''' Entry point. It stores the query text and the two key paths in the shared fields and then
    ''' runs InitializeSoftware. It must run before anything else in the module that reads Versao,
    ''' CHAVEREGISTRO1 or CHAVEREGISTRO2, since those stay Nothing until it does.
    ''' </summary>
    Public Sub Main_ModRegister(Optional ByRef VERSAOExe As String = "", Optional ByRef CHAVEReg As String = "", Optional ByRef CHAVEReg2 As String = "")

        'Rotina para o cadastramento das chaves e verificação para controle do sistema.
        Dim n As String
        n = SystemDir("C")

        If Right(n, 1) <> "\" Then
            n = n & "\" & GetOleApplication()
        Else
            n += GetOleApplication()
        End If

        ' Versao becomes the select text for every data adapter in the module.
        Versao = VERSAOExe
        CHAVEREGISTRO1 = CHAVEReg
        CHAVEREGISTRO2 = CHAVEReg2
        InitializeSoftware()

    End Sub

    ''' <summary>
    ''' Reads the last row of the Versao query and marks whether SERIAL, DI, DE, EX or DS is empty.
    ''' An empty result set returns True at once. CreateKeyProduct copies database values into the
    ''' side file and first key only when this returns False.
    ''' </summary>
    Public Function DBLimpa() As Boolean

        On Error GoTo L0

        Dim TableLeitura As New DataTable
        Dim DirTemp As String
        Dim Pass As String
        Dim dr As DataRow
        Dim da As OleDb.OleDbDataAdapter
        Dim Retorno As Boolean

        DirTemp = SystemDir("C")
        If Right(DirTemp, 1) <> "\" Then
            DirTemp = DirTemp & "\" & GetOleApplication()
        Else
            DirTemp += GetOleApplication()
        End If

        Pass = "IDB-&ecJCKS"
        Retorno = False

        da = New OleDb.OleDbDataAdapter(Versao, Conn) ' Ajuste no código para Multi-User 
        da.Fill(TableLeitura)
        With TableLeitura
            If Not (.Rows.Count > 0) Then
                Return True
            End If
            dr = .Rows(.Rows.Count - 1)

            If IsDBNull(dr("SERIAL").ToString) Then
                Retorno = True 'Não existe registro cadastrado não definir como valor OK
            Else
                If dr("SERIAL").ToString = "" Then
                    Retorno = True 'Não existe registro cadastrado não definir como valor OK
                End If
            End If


            If IsDBNull(dr("DI").ToString) Then
                Retorno = True
            Else
                If dr("DI").ToString = "" Then
                    Retorno = True 'Não existe registro cadastrado não definir como valor OK
                End If
            End If

            If IsDBNull(dr("DE").ToString) Then
                Retorno = True
            Else
                If dr("DE").ToString = "" Then
                    Retorno = True 'Não existe registro cadastrado não definir como valor OK
                End If
            End If

            If IsDBNull(dr("EX").ToString) Then
                Retorno = True
            Else
                If dr("EX").ToString = "" Then
                    Retorno = True 'Não existe registro cadastrado não definir como valor OK
                End If
            End If

            If IsDBNull(dr("DS").ToString) Then
                Retorno = True
            Else
                If dr("DS").ToString = "" Then
                    Retorno = True 'Não existe registro cadastrado não definir como valor OK
                End If
            End If
        End With

        Return True

L0:
        ' Shows the error text and resumes at the next statement, so a failing Fill or a missing
        ' column does not end the function.
        MsgBox(Err.Description)
        Resume Next
    End Function

    ''' <summary>
    ''' Same profile write as the first wrapper, with a Short return code and ByRef arguments.
    ''' Success returns True and a zero result returns False. An error shows a fixed security
    ''' message and returns the default False.
    ''' </summary>
    Public Function SetaCFG(ByRef lpAppName As String, ByRef lpKeyName As String, ByRef Setting As String, ByRef lpFileName As String) As Boolean

        On Error GoTo L0

        Dim lReturnCode As Short

        lReturnCode = WritePrivateProfileString(lpAppName, lpKeyName, Setting, lpFileName)

        If lReturnCode = 0 Then
            Return False
        End If

        Return True
L0:
        MsgBox("Galravan - Security Inválid !", MsgBoxStyle.Critical, "Entre em contato com o suporte técnico")
        Exit Function

    End Function

    ''' <summary>
    ''' Same profile read as the second wrapper, with a Short buffer length and ByRef arguments. A
    ''' missing key gives "". An error shows a fixed security message and returns Nothing.
    ''' </summary>
    Public Function GetCfg(ByRef sAppName As String, ByRef sKeyName As String, ByRef sFileName As String)

        On Error GoTo L0

        Dim lReturnCode As Short
        Dim sRetVal As String
        Dim sDef As String = ""
        Dim lDefLen As Short
        Dim sRet As String

        sRetVal = Space(260) 'max file len en windows
        lDefLen = Len(sRetVal)
        lReturnCode = GetPrivateProfileString(sAppName, sKeyName, sDef, sRetVal, lDefLen, sFileName)
        sRet = Mid(sRetVal, 1, lReturnCode)
        Return sRet
L0:
        MsgBox("Galravan - Security Inválid !", MsgBoxStyle.Critical, "Entre em contato com o suporte técnico")
        Exit Function
    End Function

    ''' <summary>
    ''' Shows the given number with the description of the current global Err object, so the text
    ''' belongs to the last raised error and not to descr.
    ''' </summary>
    Public Function CreateErr(ByRef nro As Double, ByRef descr As String)

        MsgBox("Ocorrência de erro : " & nro & " - " & Err.Description, MsgBoxStyle.Information, "Erro")

    End Function

End Module
