' Drives start-up of an AutoCAD add-in: InitializeAP reads INI settings, checks the OLE DB
' provider, validates the licence registration and the user's AutoCAD profile, and finally calls
' LoadParameters_Application to queue start-up commands in the active drawing. Settings are read
' and written with Galravan_GetCfg and Galravan_SetCfg on an INI file under Diretorio, which falls
' back to Component_Library.GetAppInstall when empty. The shared LibraryApplication and
' LibraryValidation instances are created on first use and set to Nothing in Finally blocks, so
' the methods that need them recreate them. frmConfig is reused, disposed and recreated between
' steps as a progress window. Ret, ReturnPing and the form fields carry results between methods
' and back to callers.
Imports System.ComponentModel
Imports DraviRa.Component_Library
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput

Public Class LibraryInitial
    ''' <summary>
    ''' Class name held as a shared string; no method shown here reads it.
    ''' </summary>
    Private Shared mVar_NameClass As String = "LibraryInitial"
    ''' <summary>
    ''' ValidateProvider builds the database password from this field with Mid, taking 12 characters
    ''' starting at 1-based position 29, so the length and layout of this string must be kept.
    ''' </summary>
    Public Reg_Sofware_HKEY_LOCAL_MACHINE As String = "XXXXXXXXXX-XXXXXXXXXX-XXXXX-DB_PASSWORD_-XXXXXXXXXXX"
    Dim Reg_Sofware_HKEY_CURRENT_USER As String = "<REGISTRY_KEY_CURRENT_USER>"
    Dim Reg_Sofware_HKEY_CLASSROOT As String = "<REGISTRY_KEY_CLASSROOT>"
    Public EndApplication As Boolean = True
    ''' <summary>
    ''' Read once from application settings when the instance is created.
    ''' </summary>
    Public SoftwareVersion As String = My.Settings.SoftwareVersion
    ''' <summary>
    ''' Typed Object because it receives either a Boolean from the validation library or the value
    ''' left in APWR.ModIni.Ret after the authorization dialog; InitializeAP compares it with False
    ''' and True.
    ''' </summary>
    Public Ret As Object = False
    Public RdEx As String = ""
        ''' <summary>
        ''' Written by ReturnInternetAvaliable, so it always matches that method's last result.
        ''' </summary>
        Public ReturnPing As Boolean = False

        ''' <summary>
        ''' Form instances are reused while not Nothing; InitializeAP disposes frm_Config several
        ''' times and must set it to Nothing or check IsDisposed before using it again.
        ''' </summary>
        Public frm_Info As FrmInfo
        Public frm_Autorizacao As frmAutorizacao
        Public frm_Config As frmConfig

        ''' <summary>
        ''' Shared across all instances of the class and set to Nothing after use, so every method
        ''' that uses these creates a new instance first when needed.
        ''' </summary>
        Private Shared LibraryApplication As Library_ObviNix.LibraryApplication
        Private Shared LibraryValidation As Library_ObviNix.LibraryValidation

    ''' <summary>
    ''' Any Version setting other than exactly "32", including an empty string, is treated as
    ''' 64-bit.
    ''' </summary>
    Public Shared Function Is64Bit() As Boolean
        If My.Settings.Version = "32" Then
            Return False
        Else
            Return True
        End If
    End Function


        ''' <summary>
        ''' Success only means the host name resolved through DNS; no connection is opened. Any
        ''' exception, such as no network or an unknown host, yields False. The result is also
        ''' stored in ReturnPing.
        ''' </summary>
        Public Function ReturnInternetAvaliable() As Boolean
            Try
                Dim GetResult As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry("www.vendor-site.example")
                Me.ReturnPing = True
                Return True
            Catch ex As Exception
                Me.ReturnPing = False
                Return False
            End Try
        End Function

    Public Function GetObject_AcadApplication() As Object
        Return Nothing
    End Function

    Public Sub SubMain()
    End Sub

        ''' <summary>
        ''' Returns True when CadVersionCurrent in IniApp.ini beside the executable is non-blank.
        ''' When it is blank, the version-selection executable is started elevated through the
        ''' "runas" verb and False is returned, so the caller can stop and let the user choose
        ''' first.
        ''' </summary>
        Public Function VersionCadSelected() As Boolean
            If LibraryApplication Is Nothing Then LibraryApplication = New Library_ObviNix.LibraryApplication
            Dim PathAplicacao As String = LibraryApplication.Return_PathExe
            Dim VariableCad As String
            Try
                VariableCad = Galravan_GetCfg("Configuration", "CadVersionCurrent", PathAplicacao & "IniApp.ini")
                If VariableCad.ToLower.Trim <> "" Then
                    Return True
                Else
                    Dim FileProcess = New System.Diagnostics.Process()
                    FileProcess.StartInfo.FileName = PathAplicacao & My.Settings.Exe_VersionCad
                    ' The "runas" verb only takes effect with UseShellExecute set to True; it
                    ' makes Windows ask for elevation.
                    FileProcess.StartInfo.Verb = "runas"
                    FileProcess.StartInfo.UseShellExecute = True
                    FileProcess.Start()
                    Return False
                End If

            Catch ex As Exception
                MsgBox("A configuração relacionada a versão do CAD a ser utilizada não foram completadas. Caso sua versão de CAD não seja reconhecida, verifique se foi informado qual o CAD a ser utilizado... " & "Descrição : " & ex.Message & vbCr & vbCr & "ATENÇÃO : Esta configuração é necessária. Caso necessite de auxílio ou de mais informações, por favor entre contato com o suporte técnico !", vbInformation, "Configuração incompleta")
                Return True
            End Try
        End Function

        ''' <summary>
        ''' Declared without a return type, so it returns a boxed Boolean. True when the current
        ''' Windows user name matches UserCurrent in IniApp.ini, compared trimmed and
        ''' case-insensitive; for example UserCurrent " OPERATOR " matches user "operator".
        ''' </summary>
        Public Function SetPermission()
            If LibraryApplication Is Nothing Then LibraryApplication = New Library_ObviNix.LibraryApplication
            Dim PathAplicacao As String = LibraryApplication.Return_PathExe
            Dim VariableCad As String
            Dim VariableUser As String
            Try
                VariableUser = Galravan_GetCfg("Configuration", "UserCurrent", PathAplicacao & "IniApp.ini")
                VariableCad = My.Computer.Name.ToString & "\" & Environment.UserName.ToString

                If Environment.UserName.ToString.ToLower.Trim = VariableUser.ToLower.Trim Then
                    Return True
                Else
                    ' The literal "usernotset" in the INI accepts any user without starting the
                    ' configuration tool.
                    If VariableUser.ToLower.Trim = "usernotset".ToLower Then
                        Return True
                    End If

                    ' Any other mismatch starts the AppSetConfig executable elevated and returns
                    ' False so the caller does not continue with the wrong user's configuration.
                    Dim FileProcess = New System.Diagnostics.Process()

                    FileProcess.StartInfo.FileName = PathAplicacao & My.Settings.AppSetConfig
                    FileProcess.StartInfo.Verb = "runas"
                    FileProcess.StartInfo.UseShellExecute = True
                    FileProcess.Start()
                    Return False
                End If

            Catch ex As Exception
                MsgBox("A configuração dos dados do usuário " & Environment.UserName.ToString & " não foram completadas. Descrição : " & ex.Message & vbCr & "ATENÇÃO : Esta configuração é necessária. Caso necessite de auxílio ou de mais informações, por favor entre contato com o suporte técnico !", vbInformation, "Configuração incompleta")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Queues start-up commands in the active drawing and returns True, or False on any
        ''' exception. SendStringToExecute only queues text; AutoCAD runs it when it next becomes
        ''' idle, so the commands run after this method returns, in the order they were sent.
        ''' </summary>
        Public Function LoadParameters_Application()
            Dim PathAplicacao As String = ""
            Dim VersionCad As String = ""
            Dim DirectoryApplicDefault As String = ""
            Dim ComandoCad As String = ""

            Dim ListaOn As New ArrayList
            Dim ListaOff As New ArrayList

            Dim ActiveDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

            If LibraryApplication Is Nothing Then LibraryApplication = New Library_ObviNix.LibraryApplication
            PathAplicacao = LibraryApplication.Return_PathExe
            Try

                With ActiveDocument
                    'Desativar função secureload
                    'Pegar leitura no arquivo... IniApp.ini
                    If Diretorio = "" Then Diretorio = Component_Library.GetAppInstall
                    Dim VarCadSPDA As String = Galravan_GetCfg("Configuration", "CadVersionCurrent", Diretorio & My.Settings.File_IniApp)
                    ' Secureload is set to 0 only when the configured CAD version appears in the
                    ' SecureLoadList setting; the NETLOAD queued after it depends on this to load
                    ' without a security prompt on those versions.
                    If My.Settings.SecureLoadList.Contains(VarCadSPDA) Then
                        ' The LISP string sent is (SetVar "Secureload" 0); Chr(34) supplies the
                        ' quotes and Chr(13) appended when sending acts as Enter.
                        ComandoCad = "(SetVar " & Chr(34) & "Secureload" & Chr(34) & " 0)"
                        .SendStringToExecute(ComandoCad & Chr(13), True, False, False)
                    End If

                    ' SDI 0 keeps multiple-document mode and CMDECHO 0 stops the queued commands
                    ' from being echoed at the command line.
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("SDI", 0)
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)


                    ' Backslashes are replaced with forward slashes because a backslash starts an
                    ' escape inside an AutoLISP string; for example C:\App\lib.dll is sent as
                    ' C:/App/lib.dll. The replacement runs on the whole command, so the path must
                    ' contain no other backslash meant literally.
                    ComandoCad = ("(COMMAND " & Chr(34) & "NETLOAD" & Chr(34) & " " & Chr(34) & Diretorio & My.Settings.FrameworkTable & Chr(34) & ")").ToString.Replace("\", "/")
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(ComandoCad & Chr(13), True, False, False)
                    System.Windows.Forms.Application.DoEvents()
                    ' A negative Menubar setting leaves the user's current MENUBAR value
                    ' untouched.
                    If My.Settings.Menubar >= 0 Then
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("MENUBAR", My.Settings.Menubar)
                    End If

                    Dim LibraryVBA As New LibraryVBA
                    LibraryVBA.Load_ApwrIni(Nothing)
                End With

                System.Windows.Forms.Application.DoEvents()

                Return True
            Catch ex As Exception
                Return False
            Finally
                ' Runs on success and on failure, so the shared instance never outlives this call.
                LibraryApplication = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Shows the authorization dialog modally with Ds in lblDias and then copies
        ''' APWR.ModIni.Ret into Ret. The return value only says the dialog was shown without an
        ''' exception; whether access was granted must be read from Ret.
        ''' </summary>
        Public Function LoadForm_FrmAutorizacao(ByVal Ds As String)
            Try

                If frm_Autorizacao Is Nothing Then
                    frm_Autorizacao = New frmAutorizacao
                End If
                With frm_Autorizacao
                    .lblDias.Text = Ds
                    .ShowDialog()
                    Ret = APWR.ModIni.Ret
                End With
                Return True
            Catch ex As Exception
                MsgBox("Ocorrência de erro - " & ex.Message, vbInformation, "Erro")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Creates a desktop shortcut to the CAD version selector at most once per INI file. On a
        ''' first run CriarAtalho is blank: it is set to "N" but var_IniApp still holds the blank
        ''' value, so the shortcut is created; the Finally then writes "N" again, and every later
        ''' call returns True at the "N" check.
        ''' </summary>
        Public Function GALRAVAN_CreateShortCut_VersionCAD() As Boolean

            Dim var_IniApp As String
            Try
                Try
                    var_IniApp = Galravan_GetCfg("Configuration", "CriarAtalho", Diretorio & My.Settings.File_IniApp)
                    If var_IniApp.Trim = "" Then
                        Galravan_SetCfg("Configuration", "CriarAtalho", "N", Diretorio & My.Settings.File_IniApp)
                    End If

                    If var_IniApp = "N" Then Return True
                    'Creating a shortcut
                    Dim WshShell, shortcut, desktop_path As Object
                    ' The WScript.Shell COM object is late-bound, so SpecialFolders,
                    ' CreateShortcut and the shortcut properties are resolved at run time.
                    WshShell = CreateObject("WScript.Shell")
                    WshShell = CreateObject("WScript.Shell")
                    desktop_path = WshShell.SpecialFolders("Desktop")

                    shortcut = WshShell.CreateShortcut(desktop_path & "\Seleção de versões CAD - Autopower.lnk")
                    ' ExpandEnvironmentStrings replaces any %NAME% variables in the path before it
                    ' is stored in the shortcut.
                    shortcut.TargetPath = WshShell.ExpandEnvironmentStrings(Diretorio & My.Settings.Exe_VersionCad)
                    shortcut.WorkingDirectory = WshShell.ExpandEnvironmentStrings(Diretorio)
                    shortcut.WindowStyle = 4 'Normal window 1, Maximized = 3, Minimized = 7
                    shortcut.Save()

                    Return True
                Catch ex As Exception
                    MsgBox("Restrição ao criar o atalho na área de trabalho para seleção de CAD. Você poderá criar posteriormente o atalho se desejar...(" & ex.Message & ")", vbInformation, "Restrição de atalho")
                    Return False
                End Try
            Finally
                ' Written even when creating the shortcut failed, so the user is not shown the
                ' same error on the next start.
                Galravan_SetCfg("Configuration", "CriarAtalho", "N", Diretorio & My.Settings.File_IniApp)
            End Try
        End Function

        ''' <summary>
        ''' Runs the full start-up check and returns True only when every required check passes and
        ''' the parameters were loaded, or when USERS1 and USERS2 show the add-in is already loaded.
        ''' Trch records the last checkpoint reached and is copied to ExAvVb, which the "C" licence
        ''' branch also reuses as the argument to ExistSoftware.
        ''' </summary>
        Public Function InitializeAP() As Boolean

        Dim Csx As New Library_ObviNix.LibraryValidation
            Dim Trch As String = "Trch0"
            Dim ExAvVb As String = ""
            Dim VarSoPrf As String = ""

            Dim RegCadA As Boolean = False
            Dim b As Boolean = False
            If Diretorio = "" Then Diretorio = Component_Library.GetAppInstall
            Try
                Dim VerSO As String
                ' CadRegisterAnalistics is split on backslashes. When it has at least six parts
                ' and the second character of the sixth part is "9", Csx.SO_TL is called; for
                ' example a sixth part "x9y" gives "9".
                VerSO = Galravan_GetCfg("RegistryCad", "CadRegisterAnalistics", Diretorio & My.Settings.File_IniApp).ToString
                Dim strListSO = VerSO.Split("\")
                VarSoPrf = "C"
                If strListSO.length >= 6 Then
                    If strListSO(5).ToString.Substring(1, 1) = "9" Then
                        Csx.SO_TL()
                    End If
                End If

                VerSO = Galravan_GetCfg("RegistryCad", "CadRegisterAnalistics", Diretorio & My.Settings.File_IniApp).ToString
                strListSO = VerSO.Split("\")
                ' A second character of "8" in the sixth part selects licence category "A"; every
                ' other value keeps the default "C" set just above.
                If strListSO(5).ToString.Substring(1, 1) = "8" Then
                    VarSoPrf = "A"
                End If

                Trch = "Trch0"
                ExAvVb = Trch.ToString


                ' frm_Config is shown as a progress panel with its timer off, so it stays open
                ' while the checks below update lblInfoLoad.
                If frm_Config Is Nothing Then frm_Config = New frmConfig
                With frm_Config
                    .Timer1.Enabled = False
                    .pnlInfoLoad.Visible = True
                    .pnlInfoLoad.Refresh()
                    .Visible = True
                    .Refresh()
                    Trch = "Trch0A"
                    ExAvVb = Trch.ToString
                    .lblInfoLoad.Text = "Verificando configurações do usuário..."
                    .lblInfoLoad.Refresh()
                    .lblInfoLoad.Refresh()
                End With
                Trch = "Trch0B"
                ExAvVb = Trch.ToString
                Trch = "Trch0C"
                ExAvVb = Trch.ToString

                Try
                    ' The provider check runs unless ValidaOnline is exactly "S". Only a True
                    ' result from ValidateProvider stops start-up, and any exception here is
                    ' ignored.
                    Dim OnOff As String = Galravan_GetCfg("Configuration", "ValidaOnline", Diretorio & My.Settings.File_IniApp)
                    If OnOff <> "S" Then
                        Dim ValidationProviderOleExist As Boolean = ValidateProvider()
                        If ValidationProviderOleExist = True Then
                            Return False
                        End If
                    End If

                Catch ex As Exception
                End Try

                Trch = "Trch0D"
                ExAvVb = Trch.ToString

                Dim Cs As New Library_ObviNix.LibraryValidation
                Dim VarEMCsD As Boolean = False
                ' Carregar um formulário com usuário e senha apropriados
                ' Caso o usuário possua EM_CS abortar funções e retornar deu tudo certo
                ' ValidateProvider disposes the form when it starts the provider installer; a new
                ' one is made as above, its timer off so that it does not close itself.
                If frm_Config Is Nothing Then
                    frm_Config = New frmConfig
                    frm_Config.Timer1.Enabled = False
                    frm_Config.pnlInfoLoad.Visible = True
                End If
                ' The form is hidden during the EX_SN and CF_SN checks and shown again only when
                ' one of them passes.
                frm_Config.Visible = False
                frm_Config.Refresh()


                With Cs
                    ' When EX_SN is True, CF_SN is not read at all; when both are False, start-up
                    ' stops with False.
                    If .EX_SN = True Then
                        VarEMCsD = True
                    Else
                        VarEMCsD = .CF_SN
                    End If
                End With
                If VarEMCsD = False Then Return False
                frm_Config.Visible = True
                frm_Config.Refresh()
                Trch = "Trch1"
                ExAvVb = Trch.ToString

                ' The Folder_UpdateSymbols folder under Diretorio is created when missing.
                If My.Computer.FileSystem.DirectoryExists(Diretorio & My.Settings.Folder_UpdateSymbols) = False Then
                    My.Computer.FileSystem.CreateDirectory(Diretorio & My.Settings.Folder_UpdateSymbols)
                End If
                If Is64Bit() = True Then
                    'Carregando DLLS UnRar para modelo64...
                    Try
                        Dim wFileSystem As Microsoft.VisualBasic.MyServices.FileSystemProxy = My.Computer.FileSystem

                        ' WINDIR is normalised to end with a backslash before the System32 setting
                        ' folder name is appended.
                        Dim SysDir64Bit As String = System.Environment.GetEnvironmentVariable("WINDIR").ToString
                        If SysDir64Bit.EndsWith("\") = False Then SysDir64Bit = SysDir64Bit & "\"
                        SysDir64Bit = SysDir64Bit & My.Settings.System32 & "\"

                        ' Each unrar DLL is copied into the system folder only when the source
                        ' exists in Diretorio and the target does not, so an existing copy is
                        ' never overwritten. Errors in this block are ignored, so start-up
                        ' continues without the copies.
                        If wFileSystem.DirectoryExists(SysDir64Bit) Then
                            If wFileSystem.FileExists(Diretorio & "unrar64.dll") And wFileSystem.FileExists(SysDir64Bit & "unrar64.dll") = False Then
                                wFileSystem.CopyFile(Diretorio & "unrar64.dll", SysDir64Bit & "unrar64.dll")
                            End If
                        End If
                        If wFileSystem.DirectoryExists(SysDir64Bit) Then
                            If wFileSystem.FileExists(Diretorio & "unrar64_nocrypt.dll") And wFileSystem.FileExists(SysDir64Bit & "unrar64_nocrypt.dll") = False Then
                                wFileSystem.CopyFile(Diretorio & "unrar64_nocrypt.dll", SysDir64Bit & "unrar64_nocrypt.dll")
                            End If
                        End If
                        wFileSystem = Nothing
                    Catch ex As Exception
                    End Try
                End If

            ' ReturnInternetAvaliable already sets ReturnPing, and the assignment stores the same
            ' value.
            ReturnPing = ReturnInternetAvaliable()

            ValidateAllFolders()
                System.Windows.Forms.Application.DoEvents()

                Trch = "Trch2"
                ExAvVb = Trch.ToString
                Trch = "TrchNC"
                Try
                    frm_Config.lblInfoLoad.Text = "Verificando diretivas do sistema..."
                    frm_Config.lblInfoLoad.Refresh()
                    ' Its result is not used, and exceptions are swallowed, so a failed copy never
                    ' blocks start-up.
                    ValidateOleSve4()
                    Trch = "Trch3"
                    ExAvVb = Trch.ToString
                Catch ex As Exception
                End Try
                Dim FormatCad As String = Galravan_GetCfg("Configuration", "CadVersion", Diretorio & "Iniapp.ini")


                If LibraryValidation Is Nothing Then LibraryValidation = New Library_ObviNix.LibraryValidation
                If LibraryApplication Is Nothing Then LibraryApplication = New Library_ObviNix.LibraryApplication


                'Função que verifica a licença com o cadastro cedido...
                Dim ItemRegSys = Galravan_GetCfg("RegistryCad", "CadRegisterAnalistics", Diretorio & My.Settings.File_IniApp)
                ' Here the last segment of the split path is tested, rather than the sixth; a
                ' second character of "9" calls Csx.SO_TL again.
                Dim CadProdSO As String = ItemRegSys.ToString.Split("\")(ItemRegSys.ToString.Split("\").Length - 1)
                If CadProdSO.ToString.Substring(1, 1) = "9" Then
                    Csx.SO_TL
                End If
                'Categoria única de aplicação...
                If VarSoPrf = "C" Then
                    Trch = "Trch4"

                    Dim Ar As Object()
                    Dim ExOL As Object()

                    ' The third element of the array returned for the GalravanApplication setting
                    ' is passed to ExistSoftware, and the returned array is written to the
                    ' registry under CodeApplication.
                    ExOL = LibraryApplication.Return_GalravanCfg(My.Settings.GalravanApplication)
                    ExAvVb = ExOL(2)

                    ' Validando parametros de configuração com o arquivo INI

                    Ar = LibraryValidation.ExistSoftware(ExAvVb)
                    LibraryValidation.CreateRegEdit(My.Settings.CodeApplication, Ar, True)
                    'Se existe assinatura registrada e ativa Retorna TRUE, senão FALSE
                    If Ar(7) = False Then
                        frm_Config.Dispose()
                        frm_Config = Nothing
                        Call LoadForm_FrmAutorizacao(Ar(4))

                    Else
                        Ret = Ar(7)
                    End If
                    Trch = "Trch5"
                Else
                    'Categoria restrita de aplicação...
                    Ret = LibraryValidation.ActOL_IApplicationWindows()
                    If Ret = False Then

                        If frm_Config Is Nothing = False Then
                            frm_Config.Hide()
                        End If

                        'Validando o cadastro do sistema...
                        Ret = LibraryValidation.VA_SN
                        If Ret = False Then
                            MsgBox("A assinatura não pode ser encontrada. Verifique por favor se os dados foram informados corretamente...", vbInformation, "Assinatura não encontrada")
                        End If
                    End If

                    ' The two Add calls run only after a successful check in this branch.
                    If Ret = True Then
                        LibraryValidation.AddQtOL_IApplicationWindows()
                        LibraryValidation.AddDtOL_IApplicationWindows()
                    End If
                    LibraryValidation = Nothing
                    Trch = "Trch5"
                End If

                ' Ret holds the result of whichever licence branch ran; False stops start-up here.
                If Ret = False Then
                    Return False
                End If

                Dim var_usersRv1 As String
                Dim var_usersRv2 As String

                ' When both USERS1 and USERS2 are non-blank the add-in is treated as already
                ' loaded, and True is returned without running the remaining steps or
                ' LoadParameters_Application.
                var_usersRv1 = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERS1")
                var_usersRv2 = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERS2")

                If var_usersRv1.Trim <> "" And var_usersRv2.Trim <> "" Then
                    MsgBox("O Autopower já se encontra carregado no CAD!", MsgBoxStyle.Information, "Aplicação carregada")
                    Return True
                End If
                Trch = "Trch6"

                If frm_Config Is Nothing Then
                    frm_Config = New frmConfig
                End If
                With frm_Config
                    .Timer1.Enabled = False
                    .pnlInfoLoad.Visible = True
                    .pnlInfoLoad.Refresh()
                    .lblInfoLoad.Text = "Carregando versão do CAD encontrada..."
                    frm_Config.lblInfoLoad.Refresh()
                    .Show()
                    .Refresh()
                    System.Windows.Forms.Application.DoEvents()
                End With
                Trch = "Trch7"

                ' The progress form is disposed before the splash dialog so two windows are not
                ' open at once.
                If frm_Config Is Nothing = False Then
                    frm_Config.Dispose()
                    frm_Config = Nothing
                End If

                Dim fSp = New frmSplash
                fSp.ShowDialog()
                fSp = Nothing

                System.Windows.Forms.Application.DoEvents()

                Try
                    'ADMIN DLL CONFIGURATION
                    Trch = "Trch8"
                    ' A new frmConfig is shown modally with its timer enabled and the progress
                    ' panel hidden; execution waits here until the form closes.
                    If frm_Config Is Nothing Then
                        frm_Config = New frmConfig
                    End If
                    With frm_Config
                        .pnlInfoLoad.Visible = False
                        .Timer1.Enabled = True
                    End With
                    frm_Config.ShowDialog()
                    Trch = "Trch9"
                Catch ex As Exception
                End Try

            Trch = "Trch10"
                System.Windows.Forms.Application.DoEvents()
                Dim ProfilesActive = Galravan_GetCfg("Configuration", "Profile_Active", Diretorio & My.Settings.File_IniApp)
                If ProfilesActive = "S" Then
                    If frm_Config Is Nothing = False Then
                        ' frm_Config may have been disposed without being set to Nothing, so
                        ' IsDisposed is checked before reusing it.
                        If frm_Config.IsDisposed = True Then frm_Config = Nothing
                    End If
                    If frm_Config Is Nothing Then
                        frm_Config = New frmConfig
                    End If
                    With frm_Config
                        .Timer1.Enabled = False
                        .pnlInfoLoad.Visible = True
                        .pnlInfoLoad.Refresh()
                        .Visible = True
                        .Refresh()
                        .lblInfoLoad.Text = "AGUARDE !!! Configurando as preferências do usuário..."
                        .lblInfoLoad.Refresh()
                        .lblInfoLoad.Refresh()
                        System.Windows.Forms.Application.DoEvents()
                        .Refresh()
                        .Show()
                        ' ValidateProfile reads Profile_Active again and runs only while it is
                        ' "S"; its result is not used here.
                        Call ValidateProfile()
                        frm_Config.Dispose()
                    End With
                End If


                ' Runs last so the queued LISP and NETLOAD commands are sent only after every
                ' check above has passed; its result is not checked.
                LoadParameters_Application()
                If frm_Config Is Nothing = False Then
                    frm_Config.Dispose()
                    frm_Config = Nothing
                End If

                Return True

            Catch ex As Exception
                MsgBox("Restrição ao carregar as informações do registro do Autopower e do CAD. Caso persista esta mensagem, entre em contato com nosso suporte técnico - " & ex.Message, vbInformation, "Restrição ao carregar registros...")

                If frm_Config Is Nothing = False Then
                    frm_Config.Dispose()
                End If

                ' Writing "F" makes the provider check run on the next start, since any value
                ' other than "S" triggers ValidateProvider.
                Galravan_SetCfg("Configuration", "ValidaOnline", "F", Diretorio & "Iniapp.ini")

                frm_Info = Nothing

                Return False
            Finally
                ' Runs on every exit, including the early returns, so the shared validation
                ' instance and any open frm_Config are always released.
                LibraryValidation = Nothing
                ExAvVb = Trch.ToString
                If frm_Config Is Nothing = False Then
                    frm_Config.Dispose()
                    frm_Config = Nothing
                End If
            End Try
        End Function

        ''' <summary>
        ''' The update folder and its info subfolder under Diretorio are created when missing; an
        ''' error only shows a message and start-up continues.
        ''' </summary>
        Private Sub ValidateAllFolders()
            Dim PathUpdate As String
            Dim PathUpdateInfo As String
            Try
                PathUpdate = Diretorio & My.Settings.FolderUpdate
                PathUpdateInfo = Diretorio & My.Settings.FolderUpdate & "\" & My.Settings.FolderUpdateInfo

                With My.Computer.FileSystem
                    If Not .DirectoryExists(PathUpdate) Then .CreateDirectory(PathUpdate)
                    If Not .DirectoryExists(PathUpdateInfo) Then .CreateDirectory(PathUpdateInfo)
                End With
            Catch ex As Exception
                MsgBox("Error validating folders of application - " & ex.Message, vbInformation, "Error")
            End Try
        End Sub

        ''' <summary>
        ''' Returns True only when LibraryConnection fails with a message that mentions none of
        ''' "ace", "prov" or "cann" and does not contain "cancel"; InitializeAP stops start-up in
        ''' that case. Every other path, including launching the provider installer, returns False.
        ''' </summary>
        Public Function ValidateProvider()
            Dim ConnectionCreate As Boolean = False
            Dim ConnectionProviderError As Boolean = False
            Try
                Try
                    Dim conStr As String = ""
                    Try


                        Dim conn As New OleDb.OleDbConnection
                        ' A direct test connection is opened and closed with the provider from
                        ' IniStringConn; a failure here only shows a message and the check below
                        ' still runs.
                        conStr = "Provider=" & My.Settings.IniStringConn & ";" _
                                             & "Data Source=" & Diretorio & My.Settings.APWRPROV & ";" _
                                            & "Persist Security Info=True;Jet OLEDB:Database Password=" & Mid(Reg_Sofware_HKEY_LOCAL_MACHINE, 29, 12)
                        conn.ConnectionString = conStr
                        With conn
                            .Open()
                            .Close()
                        End With
                        conn = Nothing

                    Catch ex As Exception
                        MsgBox("Mensage for validation Autocad machine - " & ex.Message)
                    End Try

                    Dim ConnectionProvider As New Galravan.Library.Db.LibraryConnection
                    ConnectionProvider.TypeDb = "APOWER"
                    Dim DataConnectionProvider As Object = ConnectionProvider.Galravan_OpenConnectionDB
                    ' Anything other than an OleDbConnection from Galravan_OpenConnectionDB is
                    ' taken as a missing provider; a real connection is disposed at once and the
                    ' check passes with False.
                    If TypeOf DataConnectionProvider Is OleDb.OleDbConnection = False Then
                        ConnectionProviderError = True
                    Else
                        DirectCast(DataConnectionProvider, OleDb.OleDbConnection).Dispose()
                        Return False
                    End If
                Catch ex As Exception
                    Dim MessageError As String = ex.Message.ToString
                    ' Messages are lowercased before matching, so "ACE" or "Provider" in any case
                    ' counts as a provider error. The "cancel" test that follows is
                    ' case-sensitive.
                    If MessageError.ToLower.Contains("ACE".ToLower) Or MessageError.ToLower.Contains("prov".ToLower) Or MessageError.ToLower.Contains("cann".ToLower) Then
                        ConnectionProviderError = True
                    Else
                        If Not ex.Message.ToString.Contains("cancel") Then Return True
                        MsgBox("Ocorrência de erro - GalravanConnApp - " & ex.Message, vbInformation, "Configuração incompleta")
                    End If
                End Try

                ' Without a provider error there is nothing to install, so the method returns
                ' False.
                If ConnectionProviderError = False Then Return False

                Try
                    Dim wFileSystem As Microsoft.VisualBasic.MyServices.FileSystemProxy = My.Computer.FileSystem
                    ' The installer runs only when the AccessProvider file exists in Diretorio:
                    ' frmStatus is shown modally first, then the installer starts elevated with
                    ' /passive, and frm_Config is disposed and set to Nothing.
                    If wFileSystem.FileExists(Diretorio & My.Settings.AccessProvider.ToString) Then
                        If frm_Config Is Nothing = False Then frm_Config.Visible = False
                        System.Windows.Forms.Application.DoEvents()
                        Dim frm_Status = New frmStatus
                        frm_Status.ShowDialog()
                        frm_Status = Nothing
                        Dim FileProcess = New System.Diagnostics.Process()
                        FileProcess.StartInfo.FileName = Diretorio & My.Settings.AccessProvider.ToString
                        FileProcess.StartInfo.Verb = "runas"
                        FileProcess.StartInfo.Arguments = "/passive"
                        FileProcess.StartInfo.UseShellExecute = True
                        FileProcess.Start()
                        If frm_Config Is Nothing = False Then
                            frm_Config.Dispose()
                            frm_Config = Nothing
                        End If
                        Return False
                    End If
                    wFileSystem = Nothing
                Catch ex As Exception
                    MsgBox("Ocorrência de erro - GalravanConnApp Int - " & ex.Message, vbInformation, "Error Galravan")
                End Try
                ' ConnectionCreate is never set to True, so this path returns False when the
                ' installer file is missing.
                Return ConnectionCreate
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Acts only when the OS name contains " xp"; on any other system it returns True at once.
        ''' On XP it copies "Ole" &amp; WindowsFormatForm &amp; ".dll" from the Common Files System
        ''' folder under Program Files into C:\Common Files\System\, and returns False when a folder
        ''' or the source file is missing or an exception occurs.
        ''' </summary>
        Public Function ValidateOleSve4() As Boolean
            Try
                Dim WinVers As Object = My.Computer.Info.OSFullName
                Dim ReDll As String = Galravan_GetCfg("Configuration", "WindowsFormatForm", Diretorio & My.Settings.File_IniApp)
                If WinVers.ToString.ToLower.Contains(" xp") Then

                    Dim SystemDll As String = "Ole" & ReDll & ".dll"
                    Dim DirectoryCommomFinal = "C:\Common Files\System\"
                    Dim DllLocationFinal As String = DirectoryCommomFinal & "ole" & ReDll & ".dll"

                    Dim DirectoryCommom As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
                    If DirectoryCommom.EndsWith("\") = False Then DirectoryCommom = DirectoryCommom & "\"

                    ' The localized folder name "Arquivos Comuns" is tried first, then "Common
                    ' Files" when it does not exist.
                    DirectoryCommom = DirectoryCommom & "Arquivos Comuns\System\"
                    Dim wFileSystem As Microsoft.VisualBasic.MyServices.FileSystemProxy = My.Computer.FileSystem

                    ' An existing target counts as done; Windows file names are case-insensitive,
                    ' so the lowercase "ole" in this path still matches the copied file.
                    If wFileSystem.FileExists(DllLocationFinal) Then Return True
                    If Not wFileSystem.DirectoryExists(DirectoryCommom) Then
                        DirectoryCommom = DirectoryCommom.Replace("Arquivos Comuns", "Common Files")
                        If Not wFileSystem.DirectoryExists(DirectoryCommom) Then Return False
                    End If

                    Dim InfoDirectory = wFileSystem.GetDirectoryInfo(DirectoryCommom)
                    Dim files As System.IO.FileInfo() = Nothing
                    If InfoDirectory.Exists Then
                        files = InfoDirectory.GetFiles(SystemDll)
                    End If

                    If Not wFileSystem.DirectoryExists(DirectoryCommomFinal) Then Return False
                    If files Is Nothing Then Return False
                    If files.Length <= 0 Then Return False
                    If Not wFileSystem.FileExists(DirectoryCommom & SystemDll) Then Return False
                    wFileSystem.CopyFile(DirectoryCommom & SystemDll, DirectoryCommomFinal & SystemDll)
                    wFileSystem = Nothing
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns False when Profile_Active is not "S". Otherwise it activates the AutoCAD profile
        ''' named by GalravanProduct, compared trimmed and case-insensitive, returning True when
        ''' that profile is already active or already exists. When it does not exist,
        ''' Profile_Default is copied under that name, activated, and False is returned, so False
        ''' does not by itself mean failure.
        ''' </summary>
        Public Function ValidateProfile()
            Dim ProfilesActive = Galravan_GetCfg("Configuration", "Profile_Active", Diretorio & My.Settings.File_IniApp)
            Dim Profiles As String
            Dim ProfileApp As String

            Profiles = Galravan_GetCfg("Configuration", "Profile_Default", Diretorio & My.Settings.File_IniApp)
            ProfileApp = Galravan_GetCfg("Configuration", "Profile_App", Diretorio & My.Settings.File_IniApp)
            If Not ProfilesActive = "S" Then Return False
            Try
                Dim objDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Dim objEd As Autodesk.AutoCAD.EditorInput.Editor = objDoc.Editor

                ' AcadApplication is a late-bound COM object, so Preferences, Profiles and their
                ' methods are resolved at run time.
                Dim objApp = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
                Dim objPrefs = objApp.Preferences
                Dim objProfs = objPrefs.Profiles
                Dim sProfile As String
                Dim bolFlag As Boolean
                Dim sAllProfiles As String()
                sAllProfiles = Nothing
                If Diretorio = "" Then Diretorio = Component_Library.GetAppInstall

                Dim StringTitleProject As String
                StringTitleProject = Galravan_GetCfg("Configuration", "GalravanProduct", Diretorio & My.Settings.File_IniApp)

                Dim ProfileCurrent As String = objProfs.ActiveProfile
                If StringTitleProject.ToLower.Trim = ProfileCurrent.ToLower.Trim Then
                    Return True
                End If

                ' Retrieve list of profile names.
                objProfs.GetAllProfileNames(sAllProfiles)
                For Each sProfile In sAllProfiles
                    If sProfile.ToString.ToLower.Trim = StringTitleProject.ToString.ToLower.Trim Then
                        bolFlag = True
                        Exit For
                    End If
                Next

                If bolFlag Then
                    objProfs.ActiveProfile = StringTitleProject
                Else
                    objProfs.CopyProfile(Profiles, StringTitleProject)
                    System.Windows.Forms.Application.DoEvents()
                    objProfs.ActiveProfile = StringTitleProject
                End If
                Return bolFlag
            Catch ex As Exception
                ' On any COM error the user is told the profile could not be set, and False is
                ' returned; InitializeAP ignores the result and continues.
                MsgBox("Houve uma restrição ao configurar seu Profile no Cad. Caso seja de sua vontade configurar um Profile mais detalhado, por favor entre em contato com nosso suporte técnico para que seja te repassado os documentos e informações sobre o procedimento." & vbCr & "Aviso - " & ex.Message, vbInformation, "Configuração de profile")

                Return False
            End Try
        End Function

End Class
