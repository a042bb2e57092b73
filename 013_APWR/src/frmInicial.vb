Imports System.Data.OleDb
Imports Microsoft.Win32
Imports AutoCAD
Imports System.Runtime.InteropServices
Public Class frmInicial

    ''' <summary>
    ''' COM reference to the running CAD, filled by whichever InitializeCad variant the ModoAbertura
    ''' setting selects. It stays Nothing when every start attempt fails, and the Load handler
    ''' checks for that before it makes CAD visible.
    ''' </summary>
    Dim RefApplication As AutoCAD.AcadApplication = Nothing
    ''' <summary>
    ''' Folder prefix joined directly with file names such as My.Settings.File_IniApp or
    ''' "IniApp.ini", so every such path assumes it ends with a separator. The Load handler sets it
    ''' first and later replaces it with LibraryApplication.Return_PathExe; methods that read config
    ''' through it depend on that order.
    ''' </summary>
    Dim Diretorio As String
    ''' <summary>
    ''' Base COM ProgID. The Load handler appends "." and the CadVersion INI value, so a value V
    ''' gives "AutoCad.Application.V". InitializeCad_Alternate1 and InitializeCad_Old use the
    ''' result.
    ''' </summary>
    Dim progID As String = "AutoCad.Application"
    ''' <summary>
    ''' A fixed 12-character slice of this value is passed as the Jet database password in
    ''' ValidateProvider.
    ''' </summary>
    Dim Reg_Sofware_HKEY_LOCAL_MACHINE As String = "XXXXXXXXXX-XXXXXXXXXX-XXXXX-YOURDBPASSWD-XXXXXXXXXXX" 'Registro de cad  LOCAL MACHINE
    Dim Reg_Sofware_HKEY_CURRENT_USER As String = "XXXXXXXXXX-XXXXXXXXXX-XXXXX-XXXXXXXXX-XXXXXXXXXXX-XXXXXXXXXXX" 'Registro de cad CURRENT USER
    Dim Reg_Sofware_HKEY_CLASSROOT As String = "XXXXXXXXXX-XXXXXXXXXX-XXXXX-XXXXXXXXX-XXXXXXXXXX-XXXXXXX" 'Registro de cad CLASS ROOT

    Private Shared mVar_NameClass As String = "frminicial"
    ''' <summary>
    ''' ProgID used by InitializeCad_2015. Because it is Shared, a change made through
    ''' EnsureAutoCadIsRunning applies to every instance of the form.
    ''' </summary>
    Private Shared _autocadClassId As String = "AutoCAD.Application"
    ''' <summary>
    ''' Shared helper that supplies the executable folder and application config. Each user creates
    ''' it when it is Nothing. LoadParameters_Application sets it back to Nothing in its Finally
    ''' block, so the next caller builds a fresh one.
    ''' </summary>
    Shared LibraryApplication As Library_ObviNix.LibraryApplication
    ''' <summary>
    ''' Shared validation helper used for the "C" licence path. The Load handler creates it on first
    ''' need and clears it in its Finally block.
    ''' </summary>
    Shared LibraryValidation As Library_ObviNix.LibraryValidation


    ''' <summary>
    ''' Decides whether startup may go past CAD version selection. It returns True when the
    ''' CarregaTelaVersao flag is "F" or when CadVersionCurrent already has a value. Otherwise it
    ''' starts the version-selector program elevated and returns False, which makes the Load handler
    ''' end the process. An exception shows a message but still returns True, so startup goes on.
    ''' </summary>
    Public Function VersionCadSelected() As Boolean

        Dim DiretorioCang As String
        Dim Diretorio As String
        Dim OpcaoSelecao As String = ""
        ' Reads through Me.Diretorio, the form field. The local Diretorio assigned below is used
        ' only for the CadVersionCurrent lookup.
        OpcaoSelecao = Galravan_GetCfg("Configuration", "CarregaTelaVersao", Me.Diretorio + My.Settings.File_IniApp) 'carregaTela versão

        ' A missing flag is saved as "F". A fresh INI therefore skips the selector until someone
        ' changes the value.
        If OpcaoSelecao.ToString() = "" Then
            OpcaoSelecao = "F"
            Galravan_SetCfg("Configuration", "CarregaTelaVersao", OpcaoSelecao, Me.Diretorio + My.Settings.File_IniApp)
        End If

        If OpcaoSelecao = "F" Then
            Return True
        End If

        If LibraryApplication Is Nothing Then
            LibraryApplication = New Library_ObviNix.LibraryApplication()
        End If

        Diretorio = LibraryApplication.Return_PathExe()

        Try

            DiretorioCang = Galravan_GetCfg("Configuration", "CadVersionCurrent", Diretorio + "IniApp.ini")
            ' Any non-blank value counts as a chosen version; its content is not checked here.
            If DiretorioCang.ToLower().Trim() <> "" Then
                Return True
            Else

                Dim proceso As New System.Diagnostics.Process()
                proceso.StartInfo.FileName = Diretorio + My.Settings.Exe_VersionCad
                ' With UseShellExecute set to True, the "runas" verb asks Windows for elevation.
                ' If the user declines the prompt, Process.Start throws, and the Catch below
                ' returns True.
                proceso.StartInfo.Verb = "runas"
                proceso.StartInfo.UseShellExecute = True
                proceso.Start()
                Return False
            End If


        Catch ex As Exception
            MsgBox("A configuração relacionada a versão do CAD a ser utilizada não foram completadas. Caso sua versão de CAD não seja reconhecida, verifique se foi informado qual o CAD a ser utilizado... Descrição : " + ex.Message + vbCr + vbCr + "ATENÇÃO : Esta configuração é necessária. Caso necessite de auxílio ou de mais informações, por favor entre contato com o suporte técnico !", MsgBoxStyle.Information, "Configuração incompleta")
            Return True
        End Try


    End Function

    ''' <summary>
    ''' Returns True when the INI's UserCurrent matches the Windows user name (trimmed,
    ''' case-insensitive) or holds "usernotset". Otherwise it starts the AppSetConfig program
    ''' elevated and returns False, and the Load handler then disposes the form and ends. Any
    ''' exception also returns False after a message. With no declared return type, the Boolean
    ''' comes back boxed in an Object.
    ''' </summary>
    Public Function SetPermission()

        If LibraryApplication Is Nothing Then
            LibraryApplication = New Library_ObviNix.LibraryApplication()
        End If

        Dim Diretorio As String = LibraryApplication.Return_PathExe()

        Try

            Dim DiretorioCang As String = Galravan_GetCfg("Configuration", "UserCurrent", Diretorio + "IniApp.ini")
            Dim UserReference As String = My.Computer.Name.ToString() + "\" + Environment.UserName.ToString()

            ' Only the bare user name is compared; the computer name plays no part. For example, a
            ' stored "Maria" matches a login "maria " after trim and lowercase.
            If Environment.UserName.ToString().ToLower().Trim() = DiretorioCang.ToLower().Trim() Then
                Return True
            Else

                If DiretorioCang.ToLower().Trim() = "usernotset".ToLower() Then
                    Return True
                End If

                Dim proceso As New System.Diagnostics.Process()
                proceso.StartInfo.FileName = Diretorio + My.Settings.AppSetConfig
                proceso.StartInfo.Verb = "runas"
                proceso.StartInfo.UseShellExecute = True
                proceso.Start()
                Return False
            End If

        Catch ex As Exception
            MsgBox("A configuração dos dados do usuário " + Environment.UserName.ToString() + " não foram completadas. Descrição : " + ex.Message + vbCr + "ATENÇÃO : Esta configuração é necessária. Caso necessite de auxílio ou de mais informações, por favor entre contato com o suporte técnico !", MsgBoxStyle.Information, "Configuração incompleta")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Final setup step run against the live CAD. Through the active document it can turn off
    ''' SECURELOAD, sets SDI and CMDECHO to 0, NETLOADs the Framework and FrameworkTable assemblies
    ''' from the executable folder, applies MENUBAR and calls Load_ApwrIni. Referencia is
    ''' late-bound, so any object with an ActiveDocument works. It returns True, or False on an
    ''' exception inside the Try; the shared helper is cleared either way.
    ''' </summary>
    Public Function LoadParameters_Application(ByVal Referencia) As Object

        Dim Path As String = ""
        Dim ComandoCAD As String = ""
        Dim Arquivo As String = ""
        Dim DataType As String = ""

        Dim ReferenciaLisp_1 As New ArrayList()
        Dim ReferenciaLisp_2 As New ArrayList()

        ' This line runs before the Try. A Nothing reference, or a CAD with no open document,
        ' therefore throws out of the method instead of returning False.
        Dim DocumentS As AutoCAD.AcadDocument = Referencia.ActiveDocument

        If LibraryApplication Is Nothing Then
            LibraryApplication = New Library_ObviNix.LibraryApplication()
        End If

        Path = LibraryApplication.Return_PathExe()

        Try


            With DocumentS

                ' SECURELOAD is set to 0 only when SecureLoadList contains the configured
                ' CadNumber; for other CAD numbers the variable is left as it is.
                If (My.Settings.SecureLoadList.Contains(My.Settings.CadNumber)) Then

                    ' Sent as an AutoLISP expression. The carriage return added on SendCommand
                    ' makes the command line run it.
                    ComandoCAD = "(SetVar ""Secureload"" 0)"
                    .SendCommand(ComandoCAD + vbCr)

                End If

                ' Pumps this application's message queue so the UI stays responsive between the
                ' commands queued to CAD.
                Application.DoEvents()

                .SetVariable("SDI", 0)
                ' CMDECHO 0 stops the (COMMAND ...) calls below from echoing their prompts. SDI 0
                ' lets CAD keep several drawings open.
                .SetVariable("CMDECHO", 0)

                ' Backslashes are turned into forward slashes because a backslash starts an escape
                ' inside an AutoLISP string. For example, C:\App\Lib.dll is sent as
                ' "C:/App/Lib.dll".
                ComandoCAD = ("(COMMAND ""NETLOAD"" """ & Path & My.Settings.Framework & """)").Replace("\", "/")

                .SendCommand(ComandoCAD + vbCr)

                ComandoCAD = ("(COMMAND ""NETLOAD"" """ & Path & My.Settings.FrameworkTable & """)").Replace("\", "/")

                DocumentS.SendCommand(ComandoCAD + vbCr)
                Application.DoEvents()

                ' A negative menubar setting leaves MENUBAR unchanged; 0 or higher is written to
                ' the variable.
                If My.Settings.menubar >= 0 Then
                    DocumentS.SetVariable("MENUBAR", My.Settings.menubar)
                End If

                ' Called as a parenthesised LISP function. LoadParameters_StartApwrIni sends the
                ' same name as a plain command instead.
                DocumentS.SendCommand("(Load_ApwrIni) " + vbCr)

                Application.DoEvents()

            End With

            Application.DoEvents()

            Return True

        Catch ex As Exception
            Return False
        Finally

            ' Runs on success as well, so the next method that needs LibraryApplication creates it
            ' again.
            LibraryApplication = Nothing
        End Try

    End Function


    ''' <summary>
    ''' NETLOADs only the FrameworkTable assembly, with the same slash conversion as
    ''' LoadParameters_Application. It returns False if anything throws, including a reference with
    ''' no ActiveDocument.
    ''' </summary>
    Public Function LoadParameters_NetTable(ByVal Referencia) As Boolean

        Try

            Dim DocumentS As AutoCAD.AcadDocument = Referencia.ActiveDocument
            Dim ComandoCad As String = ""
            Dim Path As String = ""

            If LibraryApplication Is Nothing Then
                LibraryApplication = New Library_ObviNix.LibraryApplication()
            End If

            Path = LibraryApplication.Return_PathExe()

            ComandoCad = ("(COMMAND ""NETLOAD"" """ & Path & My.Settings.FrameworkTable & """)").Replace("\", "/")

            DocumentS.SendCommand(ComandoCad + vbCr)
            Application.DoEvents()

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Applies the MENUBAR setting (ignored when negative) and sends Load_ApwrIni as a command name
    ''' followed by Enter. It returns False on any exception.
    ''' </summary>
    Public Function LoadParameters_StartApwrIni(ByVal Referencia) As Boolean

        Try

            Dim DocumentS As AutoCAD.AcadDocument = Referencia.ActiveDocument
            Dim ComandoCad As String = ""
            Dim Path As String = ""

            If LibraryApplication Is Nothing Then
                LibraryApplication = New Library_ObviNix.LibraryApplication()
            End If

            Path = LibraryApplication.Return_PathExe()

            If My.Settings.menubar >= 0 Then
                DocumentS.SetVariable("MENUBAR", My.Settings.menubar)
            End If

            ' Sent as a command name, not as a LISP expression.
            DocumentS.SendCommand("Load_ApwrIni" + vbCr)
            Application.DoEvents()

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Shows the global authorisation dialog modally with Ds in lblDias. A new dialog is built only
    ''' when the global is Nothing, so repeated calls reuse one instance. It returns True once the
    ''' dialog closes, or False after an error message.
    ''' </summary>
    Public Function LoadForm_FrmAutorizacao(ByVal Ds As String)
        Try
            If frm_Autorizacao Is Nothing Then
                frm_Autorizacao = New frmAutorizacao
            End If

            With frm_Autorizacao
                .lblDias.Text = Ds
                .ShowDialog()
            End With

            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de erro - " + ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Makes the CAD's per-user launch-language registry value match the configured language. It
    ''' maps CadNumber to an HKEY_CURRENT_USER key path, taken from the INI or from a built-in
    ''' default that is then saved. It reads the value whose name is in LastLaunchedLanguage and
    ''' writes the LangUS language when the two differ. It reads paths through the Diretorio field,
    ''' so Diretorio must be set first. Any exception makes it return False.
    ''' </summary>
    Public Function GALRAVAN_SetLanguageCad()

        Try

            Dim CadNumber As String = My.Settings.CadNumber.ToString()
            Dim CadRegister As String = ""
            Dim LanguageApp As String = Galravan_GetCfg("RegistryCad", "LangUS", Diretorio + My.Settings.File_IniApp)
            Dim CadRegLanguage As String = Galravan_GetCfg("RegistryCad", "LastLaunchedLanguage", Diretorio + My.Settings.File_IniApp)
            Dim RegisterNoExists As Boolean = False
            Dim ValueCad As String = ""
            ' Each case tries the INI override first. When the override is blank, the default path
            ' for that release is saved, and RegisterNoExists forces the language entries below
            ' back to defaults. A CadNumber outside 2014–2020 leaves CadRegister empty.
            Select Case CadNumber
                Case "2014"
                    CadRegister = Galravan_GetCfg("RegistryCad", "CadRegister2014", Diretorio + My.Settings.File_IniApp)
                    If CadRegister = "" Then
                        CadRegister = "Software\Autodesk\AutoCAD\R19.1"
                        Galravan_SetCfg("RegistryCad", "CadRegister2014", CadRegister, Diretorio + My.Settings.File_IniApp)
                        RegisterNoExists = True
                    End If
                Case "2015"
                    CadRegister = Galravan_GetCfg("RegistryCad", "CadRegister2015", Diretorio + My.Settings.File_IniApp)
                    If CadRegister = "" Then
                        CadRegister = "Software\Autodesk\AutoCAD\R20.0"
                        Galravan_SetCfg("RegistryCad", "CadRegister2015", CadRegister, Diretorio + My.Settings.File_IniApp)
                        RegisterNoExists = True
                    End If
                Case "2016"
                    CadRegister = Galravan_GetCfg("RegistryCad", "CadRegister2016", Diretorio + My.Settings.File_IniApp)
                    If CadRegister = "" Then
                        CadRegister = "Software\Autodesk\AutoCAD\R20.1"
                        Galravan_SetCfg("RegistryCad", "CadRegister2016", CadRegister, Diretorio + My.Settings.File_IniApp)
                        RegisterNoExists = True
                    End If
                Case "2017"
                    CadRegister = Galravan_GetCfg("RegistryCad", "CadRegister2017", Diretorio + My.Settings.File_IniApp)
                    If CadRegister = "" Then
                        CadRegister = "Software\Autodesk\AutoCAD\R21.0"
                        Galravan_SetCfg("RegistryCad", "CadRegister2017", CadRegister, Diretorio + My.Settings.File_IniApp)
                        RegisterNoExists = True
                    End If
                Case "2018"
                    CadRegister = Galravan_GetCfg("RegistryCad", "CadRegister2018", Diretorio + My.Settings.File_IniApp)
                    If CadRegister = "" Then
                        CadRegister = "Software\Autodesk\AutoCAD\R22.0"
                        Galravan_SetCfg("RegistryCad", "CadRegister2018", CadRegister, Diretorio + My.Settings.File_IniApp)
                        RegisterNoExists = True
                    End If
                Case "2019"
                    CadRegister = Galravan_GetCfg("RegistryCad", "CadRegister2019", Diretorio + My.Settings.File_IniApp)
                    If CadRegister = "" Then
                        CadRegister = "Software\Autodesk\AutoCAD\R23.0"
                        Galravan_SetCfg("RegistryCad", "CadRegister2019", CadRegister, Diretorio + My.Settings.File_IniApp)
                        RegisterNoExists = True
                    End If
                Case "2020"
                    CadRegister = Galravan_GetCfg("RegistryCad", "CadRegister2020", Diretorio + My.Settings.File_IniApp)
                    If CadRegister = "" Then
                        CadRegister = "Software\Autodesk\AutoCAD\R23.1"
                        Galravan_SetCfg("RegistryCad", "CadRegister2020", CadRegister, Diretorio + My.Settings.File_IniApp)
                        RegisterNoExists = True
                    End If
            End Select

            ' The reset applies when the path was just defaulted or either language entry is
            ' blank. Example: a fresh INI with CadNumber "2018" saves that release's path, then
            ' sets LangUS to "en-US" and the value name to "LastLaunchedLanguage", so the registry
            ' value of that name is checked against "en-US".
            If RegisterNoExists = True Or LanguageApp = "" Or CadRegLanguage = "" Then
                Galravan_SetCfg("RegistryCad", "LangUS", "en-US", Diretorio + My.Settings.File_IniApp)
                Galravan_SetCfg("RegistryCad", "LastLaunchedLanguage", "LastLaunchedLanguage", Diretorio + My.Settings.File_IniApp)
                CadRegLanguage = "LastLaunchedLanguage"
                LanguageApp = "en-US"
            End If

            ' The key is opened writable. If the key is missing, the resulting exception
            ' is caught and the method returns False.
            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(CadRegister, True)
            ' Convert.ToString turns a missing registry value into an empty string, which never
            ' equals the language, so the value gets written.
            ValueCad = Convert.ToString(key.GetValue(CadRegLanguage))
            If ValueCad <> LanguageApp Then
                key.SetValue(CadRegLanguage, LanguageApp)
            End If
            key.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Creates the desktop shortcut to the version selector at most once, controlled by the
    ''' CriarAtalho flag. When the flag is "N" it returns True without doing anything. The Finally
    ''' block always writes "N", so only the first call, while the flag is still blank, tries to
    ''' create the shortcut. On failure it shows a message and returns False.
    ''' </summary>
    Public Function GALRAVAN_CreateShortCut_VersionCAD() As Boolean
        Try

            Dim Esconder As String

            Try
                Esconder = Galravan_GetCfg("Configuration", "CriarAtalho", Diretorio + My.Settings.File_IniApp)

                ' Writing "N" here does not change the local Esconder. A blank first-run value
                ' therefore skips the return below and the shortcut is created.
                If Esconder.Trim() = "" Then
                    Galravan_SetCfg("Configuration", "CriarAtalho", "N", Diretorio + My.Settings.File_IniApp)
                End If

                If Esconder = "N" Then
                    Return True
                End If

                'Criando atalho na área de trabalho para seleção de CAD
                Dim Shortcut, folderDesktop, Ispecial
                ' Late-bound WScript.Shell supplies the desktop folder and the shortcut object.
                Ispecial = CreateObject("WScript.Shell")
                Ispecial = CreateObject("WScript.Shell")
                folderDesktop = Ispecial.SpecialFolders("Desktop")
                ' The .lnk is named with a fixed title and placed on the current user's desktop.
                Shortcut = Ispecial.CreateShortcut(folderDesktop & "\Seleção de versões CAD - Autopower.lnk")
                ' ExpandEnvironmentStrings resolves any %VARIABLE% in the configured path before
                ' it is stored as the target.
                Shortcut.TargetPath = Ispecial.ExpandEnvironmentStrings(Diretorio + My.Settings.Exe_VersionCad)
                ' The working folder is the selector's own folder.
                Shortcut.WorkingDirectory = Ispecial.ExpandEnvironmentStrings(Diretorio)
                Shortcut.WindowStyle = 4 ' Window type when run
                Shortcut.Save()

                Return True
            Catch ex As Exception
                MsgBox("Restrição ao criar o atalho na área de trabalho para seleção de CAD. Você poderá criar posteriormente o atalho se desejar...(" + ex.Message + ")", MsgBoxStyle.Information, "Restrição de atalho")
                Return False
            End Try

        Finally
            ' Runs on every exit, including the early return when the flag is already "N".
            Galravan_SetCfg("Configuration", "CriarAtalho", "N", Diretorio + My.Settings.File_IniApp)
        End Try

    End Function

    ''' <summary>
    ''' Runs the whole startup. Each stage sets TrechoTeste to a marker such as "Trch0B" and shows
    ''' it in lbltrecho. The error handler puts the current marker in its message, so a failure
    ''' report shows which stage it reached. Every path ends in End, either directly or through the
    ''' Finally block, so control never returns to a visible form.
    ''' </summary>
    Private Sub frmInicial_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Constr As Object()
        Dim TrechoTeste As String = "Trch0"
        Dim LibraryValidations As New Library_ObviNix.LibraryValidation
        Dim CodIngresso As String = ""
        Dim Trial As Boolean = False
        Dim IN_Provider As Boolean = False
        Dim Crp As String
        ' Set first because GALRAVAN_SetLanguageCad and the INI reads below build their paths from
        ' it.
        Diretorio = ModIni.Return_PathExe()

        Try


            ' The result is ignored, so a language failure does not stop startup.
            GALRAVAN_SetLanguageCad()  'validar a linguagem padrão do cad antes de iniciar

            Dim RegisterCadLang As String = ModIni.Galravan_GetCfg("RegistryCad", "CadRegisterAnalistics", Diretorio + My.Settings.File_IniApp).ToString()
            ' Split on "\" gives the path segments; index 5 is the sixth segment. Example: for
            ' A\B\C\D\E\F9Z the sixth segment is F9Z, whose second character "9" triggers SO_TL.
            Dim ArrayPathLngKey As Object = RegisterCadLang.Split("\")
            Dim TypeLicense As String = "C"

            ' Paths with fewer than six segments skip this check.
            If ArrayPathLngKey.length >= 6 Then

                If ArrayPathLngKey(5).ToString().Substring(1, 1) = "9" Then
                    LibraryValidations.SO_TL()
                End If

            End If

            ' The same INI value is read again to pick the licence type: a second character of "8"
            ' in the sixth segment selects "A", and any other value keeps "C".
            Dim RegisterCadLangLocation As String = ModIni.Galravan_GetCfg("RegistryCad", "CadRegisterAnalistics", Diretorio + My.Settings.File_IniApp).ToString()
            ArrayPathLngKey = RegisterCadLangLocation.Split("\")

            If ArrayPathLngKey(5).ToString().Substring(1, 1) = "8" Then
                TypeLicense = "A"
            End If

            TrechoTeste = "Trch0"
            lbltrecho.Text = TrechoTeste.ToString()
            If (frm_Config Is Nothing) Then frm_Config = New frmConfig()
            With frm_Config
                ' frm_Config serves as a progress window here: its timer is off and the info panel
                ' is visible while the checks run.
                .Timer1.Enabled = False
                .pnlInfoLoad.Visible = True
                .pnlInfoLoad.Refresh()
                .Visible = True
                .Refresh()

                TrechoTeste = "Trch0A"
                lbltrecho.Text = TrechoTeste.ToString()
                .lblInfoLoad.Text = "Verificando configurações do usuário..."
                .lblInfoLoad.Refresh()
                .lblInfoLoad.Refresh()

                'Verifica se o usuário corrente foi cadastrado no sistema
                If SetPermission() = False Then
                    Me.Dispose(True)
                    End
                End If

                TrechoTeste = "Trch0B"
                lbltrecho.Text = TrechoTeste.ToString()

                .lblInfoLoad.Text = "Verificando atualizações do software disponíveis para download..."
                .lblInfoLoad.Refresh()
                .Refresh()
                .Show()
                TrechoTeste = "Trch0C"
                lbltrecho.Text = TrechoTeste.ToString()
                Try
                    ' A True result means the provider check wants startup to stop. Exit Sub still
                    ' runs the Finally block, which ends the process. Exceptions from the check
                    ' are swallowed and startup continues.
                    IN_Provider = CBool(ValidateProvider())
                    If CBool(IN_Provider) Then
                        Me.Dispose(True)
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try

            End With


            TrechoTeste = "Trch0D"
            lbltrecho.Text = TrechoTeste.ToString()

            Dim LibraryValidar As New Library_ObviNix.LibraryValidation
            Dim ValidarCounter As Boolean = False
            ' The progress window is hidden during the serial check and shown again only if the
            ' check passes.
            frm_Config.Visible = False
            frm_Config.Refresh()
            With LibraryValidar


                ' EX_SN returning True is enough. Otherwise CF_SN decides, and False ends the
                ' process below.
                If .EX_SN() = True Then
                    ValidarCounter = True
                Else
                    ValidarCounter = .CF_SN()
                End If

            End With

            ' autorizado o login, caso contrário, encerrar a aplicação
            If ValidarCounter = False Then
                End
            End If
            frm_Config.Visible = True
            frm_Config.Refresh()

            TrechoTeste = "Trch1"
            lbltrecho.Text = TrechoTeste.ToString()

            ' The symbols update folder is created under the executable folder when it is absent.
            If (Not My.Computer.FileSystem.DirectoryExists(Diretorio + My.Settings.Folder_UpdateSymbols)) Then
                My.Computer.FileSystem.CreateDirectory(Diretorio + My.Settings.Folder_UpdateSymbols)
            End If


            ' On 64-bit systems, each of the two DLLs is copied from the install folder into
            ' WINDIR plus the System32 setting. A copy happens only when the source exists and the
            ' target does not, so nothing is overwritten. Any failure, such as missing write
            ' rights, is ignored.
            If ModIni.Is64Bit() Then

                Try

                    With My.Computer.FileSystem

                        Crp = System.Environment.GetEnvironmentVariable("WINDIR").ToString()
                        ' The separator is added so that, for example, "C:\Windows" becomes
                        ' "C:\Windows\" before the System32 setting and a trailing "\" are joined.
                        If Not Crp.EndsWith("\") Then Crp = Crp & "\"
                        Crp = Crp & My.Settings.System32 & "\"

                        If .DirectoryExists(Crp) Then
                            If .FileExists(ModIni.ReturnPathInstall() + "unrar64.dll") And Not .FileExists(Crp + "unrar64.dll") Then
                                .CopyFile(ModIni.ReturnPathInstall() + "unrar64.dll", Crp)
                            End If
                        End If

                        If .DirectoryExists(Crp) Then
                            If .FileExists(ModIni.ReturnPathInstall() + "unrar64_nocrypt.dll") And Not .FileExists(Crp + "unrar64_nocrypt.dll") Then
                                .CopyFile(ModIni.ReturnPathInstall() + "unrar64_nocrypt.dll", Crp)
                            End If
                        End If

                    End With

                Catch ex As Exception

                End Try

            End If

            ' The result is stored in ModIni.ReturnPing, which both update checks read before they
            ' contact the web service.
            ModIni.ReturnPing = ModIni.ReturnInternetAvaliable() 'validar conexão internet

            ValidateAllFolders() ' Create all folder of application

            Application.DoEvents()
            TrechoTeste = "Trch2"
            lbltrecho.Text = TrechoTeste.ToString()

            'Verifica se o programa possui atualização na internet
            Try
                Dim IN_PingOnLine As Boolean = True

                ' ValidaOnline "F" turns off both update checks. The catch at the end of this
                ' handler writes "F" after any startup failure, so one failed launch disables
                ' online checks on later runs.
                If ModIni.Galravan_GetCfg("Configuration", "ValidaOnline", Diretorio + "IniApp.ini").ToString() = "F" Then
                    IN_PingOnLine = False
                End If


                If ModIni.ReturnPing = True Then
                    If IN_PingOnLine = True Then
                        ' When the user accepts an update, ExistsUpdateApp runs the updater and
                        ' ends the process itself. This Exit Sub is taken only when a True result
                        ' comes back.
                        If ExistsUpdateApp() = True Then
                            lbltrecho.Text = TrechoTeste.ToString() + " - Update "
                            Exit Sub
                        End If
                    End If

                    If Not frm_Config Is Nothing Then
                        frm_Config.lblInfoLoad.Text = "Verificando atualizações do software disponíveis para download..."
                        frm_Config.lblInfoLoad.Refresh()
                        frm_Config.Refresh()
                    End If

                    If IN_PingOnLine = True Then
                        If ExistsUpdateApp_Personalizado() = True Then
                            lbltrecho.Text = TrechoTeste.ToString() + " - Personaliz "
                            Exit Sub
                        End If
                    End If
                End If

            Catch ex As Exception
            End Try


            TrechoTeste = "TrchNC"
            ' The result is ignored; the Finally block in that method updates the INI flag either
            ' way.
            GALRAVAN_CreateShortCut_VersionCAD()

            ' False means the version selector was just started, so this process ends.
            If VersionCadSelected() = False Then
                End
            End If

            Try

                frm_Config.lblInfoLoad.Text = "Verificando diretivas do sistema..."
                frm_Config.lblInfoLoad.Refresh()
                ' The result is ignored and any exception is swallowed.
                ValidateOleSve4()
                TrechoTeste = "Trch3"
                lbltrecho.Text = TrechoTeste.ToString()

            Catch ex As Exception
            End Try

            If LibraryApplication Is Nothing Then
                LibraryApplication = New Library_ObviNix.LibraryApplication()
            End If

            Diretorio = LibraryApplication.Return_PathExe()
            'Inicia o Cad instalado na máquina e depois chama o APP Engenharia

            Dim Versao As String = Galravan_GetCfg("Configuration", "CadVersion", Diretorio + "Iniapp.ini")

            ' A blank CadVersion leaves progID unversioned.
            If Versao.Trim() <> "" Then
                progID = progID + "." + Versao
            End If

            If LibraryValidation Is Nothing Then
                LibraryValidation = New Library_ObviNix.LibraryValidation
            End If
            If LibraryApplication Is Nothing Then
                LibraryApplication = New Library_ObviNix.LibraryApplication
            End If

            Dim RegisterCadLangPath As String = ModIni.Galravan_GetCfg("RegistryCad", "CadRegisterAnalistics", Diretorio + My.Settings.File_IniApp)

            ' The last path segment is used here, unlike the fixed index 5 above. Example: A\B\C9
            ' gives C9, whose second character "9" calls SO_TL. A last segment shorter than two
            ' characters makes Substring throw, which sends control to the outer handler.
            Dim TypeLocal As String = RegisterCadLangPath.ToString().Split("\")(RegisterCadLangPath.ToString().Split("\").Length - 1)
            If TypeLocal.ToString().Substring(1, 1) = "9" Then
                LibraryValidations.SO_TL()
            End If

            ' Licence "C" checks the code from Return_GalravanCfg with ExistSoftware. Any other
            ' type uses online activation with VA_SN as fallback, and the counters are raised only
            ' on success.
            If TypeLicense = "C" Then
                TrechoTeste = "Trch4"
                With LibraryApplication
                    ' Element 2 of the returned array is used as the access code passed to
                    ' ExistSoftware.
                    Constr = .Return_GalravanCfg(My.Settings.GalravanApplication)
                    CodIngresso = Constr(2)
                End With

                With LibraryValidation
                    ' In the array that ExistSoftware returns, element 7 is read as the pass flag
                    ' and element 4 as the text for lblDias. The whole array is handed to
                    ' CreateRegEdit before the flag is checked.
                    Dim retorno As Object() = .ExistSoftware(CodIngresso)
                    'começa a validar...
                    .CreateRegEdit(My.Settings.CodeApplication, retorno, True)

                    ' On failure the progress window is disposed and cleared before the
                    ' authorisation dialog opens. That is why frm_Config is recreated further
                    ' down.
                    If retorno(7) = False Then

                        frm_Config.Dispose()
                        frm_Config = Nothing
                        LoadForm_FrmAutorizacao(retorno(4))
                    Else
                        Ret = retorno(7)
                    End If
                End With
                TrechoTeste = "Trch5"
            Else

                Ret = LibraryValidations.ActOL_IApplicationWindows()
                If Ret = False Then

                    If Not frm_Config Is Nothing Then
                        frm_Config.Hide()
                    End If

                    ' Reached only when online activation fails. The progress window is hidden
                    ' first, and a message appears only when VA_SN fails too.
                    Ret = LibraryValidations.VA_SN()

                    If Ret = False Then
                        MsgBox("A assinatura não pode ser encontrada. Verifique por favor se os dados foram informados corretamente...", MsgBoxStyle.Information, "Assinatura não encontrada")
                    End If

                End If

                If Ret Then
                    LibraryValidations.AddQtOL_IApplicationWindows()
                    LibraryValidations.AddDtOL_IApplicationWindows()

                End If

                ' Cleared only on this branch; the "C" branch leaves the local helper in place.
                LibraryValidations = Nothing
            End If


            TrechoTeste = "Trch5"
            If Ret = False Then
                WindowsVersion()
            End If

            ' Recreated because the licence branch may have disposed it and set it to Nothing.
            If (frm_Config Is Nothing) Then frm_Config = New frmConfig()
            With frm_Config
                .Timer1.Enabled = False
                .pnlInfoLoad.Visible = True
                .pnlInfoLoad.Refresh()
                .lblInfoLoad.Text = "Carregando versão do CAD encontrada..."
                frm_Config.lblInfoLoad.Refresh()
                .Show()
                .Refresh()
                Application.DoEvents()
            End With

            TrechoTeste = "Trch6"

            Try
                Dim Ma_TaskModeF As String = "0"
                ' ModoAbertura picks how CAD is obtained. "1" uses InitializeCad_Alternate (attach
                ' or create by the ProgId setting), "3" uses InitializeCad_Alternate3 (start the
                ' executable and poll), and anything else, blank included, uses InitializeCad with
                ' its fixed CLSID. Exceptions are swallowed, which leaves RefApplication as
                ' Nothing.
                Ma_TaskModeF = Galravan_GetCfg("Configuration", "ModoAbertura", Diretorio + My.Settings.File_IniApp)
                If Ma_TaskModeF = "" Then Ma_TaskModeF = "0"
                Select Case Ma_TaskModeF
                    Case "1"
                        RefApplication = InitializeCad_Alternate()

                    Case "3"
                        RefApplication = InitializeCad_Alternate3()
                    Case Else
                        RefApplication = InitializeCad()
                End Select
            Catch ex As Exception

            End Try

            TrechoTeste = "Trch7"


            ' The progress window is disposed so the modal splash is shown alone.
            If Not frm_Config Is Nothing Then
                frm_Config.Dispose()
                frm_Config = Nothing
            End If

            Dim LoadS As New frmSplash()
            LoadS.ShowDialog()
            LoadS = Nothing

            Application.DoEvents()

            Try

                TrechoTeste = "Trch8"
                ' Shown modally with its timer enabled. The handler waits here until the user
                ' closes the window.
                If (frm_Config Is Nothing) Then frm_Config = New frmConfig()
                With frm_Config
                    .pnlInfoLoad.Visible = False
                    .Timer1.Enabled = True
                    .ShowDialog()
                End With

                TrechoTeste = "Trch9"

                ' With no CAD object, a status dialog explains the problem and End stops the
                ' process once it closes.
                If Not RefApplication Is Nothing Then

                    Trial = True

                Else

                    Dim frmStat As New frmStatus

                    With frmStat

                        .lblTitulo.Text = "CAD não configurado !"
                        .lblBody.Text = "Não foi possível carregar o CAD instalado na máquina. Antes de iniciar o aplicativo, rode seu " + My.Settings.NameAppOwner.ToString() + " isoladamente para que a configuração seja concluída. Em caso de dúvidas, entre em contato com nosso departamento de suporte. "
                        .lblConfig.Text = "CAD : " + My.Settings.NameAppOwner.ToString()
                        .Button1.Text = "Encerrar aplicação"
                        .ShowDialog()
                        End
                    End With
                    frmStat = Nothing
                End If

            Catch ex As Exception

            End Try


            With RefApplication
                .Visible = True
            End With

            TrechoTeste = "Trch10"

            Application.DoEvents()

            ' With Profile_Active set to "S", the progress window is shown while ValidateProfile
            ' switches the CAD profile. ValidateProfile reads the same flag again itself.
            Dim Ativado As String = Galravan_GetCfg("Configuration", "Profile_Active", Diretorio + My.Settings.File_IniApp)

            If Ativado = "S" Then
                If (frm_Config Is Nothing) Then frm_Config = New frmConfig()
                With frm_Config
                    .Timer1.Enabled = False
                    .pnlInfoLoad.Visible = True
                    .pnlInfoLoad.Refresh()
                    .Visible = True
                    .Refresh()
                    Application.DoEvents()
                    .lblInfoLoad.Text = "AGUARDE !!! Configurando as preferências do usuário..."
                    .lblInfoLoad.Refresh()
                    .lblInfoLoad.Refresh()
                    Application.DoEvents()
                    .Refresh()
                    .Show()
                    ValidateProfile(RefApplication)
                    frm_Config.Dispose()
                End With
            End If

            ' The result is ignored. Cleanup and End follow whether or not the commands succeeded.
            LoadParameters_Application(RefApplication)

            If Not frm_Config Is Nothing Then
                frm_Config.Dispose()
                frm_Config = Nothing
            End If

            End

        Catch ex As Exception

            If Not frm_Config Is Nothing Then frm_Config.Dispose()

            ' The message carries the marker of the last stage reached. For example, a failure
            ' during CAD start reports "(Trch6)".
            Dim informar As New frmInfo
            With informar
                .lblBody.Text = "Ocorrência de restrição : " + ex.Message + "(" + TrechoTeste + "). " + vbCr
                .lblBody.Text = .lblBody.Text + "Inicie seu CAD antes de rodar o Autopower, pois o software pode não estar reconhecendo o CAD instalado na máquina. Após iniciar o CAD, feche-o e inicie novamente o Autopower."
                .lblBody.Text = .lblBody.Text + "Caso persista esta mensagem, entre em contato com nosso departamento de suporte técnico..."
                .ShowDialog()
            End With

            ' Turns off online update checks for later runs, as described at the ValidaOnline read
            ' above.
            ModIni.Galravan_SetCfg("Configuration", "ValidaOnline", "F", Diretorio + "Iniapp.ini")
            informar = Nothing

            End
        Finally
            ' Also runs after the Exit Sub paths, so the progress window is disposed and the
            ' process ends there too.
            LibraryValidation = Nothing
            lbltrecho.Text = TrechoTeste.ToString()

            If Not frm_Config Is Nothing Then
                frm_Config.Dispose()
                frm_Config = Nothing
            End If
            Me.Dispose(True)
            End
        End Try

    End Sub


    ''' <summary>
    ''' Makes sure FolderUpdate and its FolderUpdateInfo subfolder exist under Diretorio. Existing
    ''' contents are left untouched. Errors are shown and not passed on.
    ''' </summary>
    Private Sub ValidateAllFolders()
        'Limpar pasta download que por ventura fique algo armazenado
        Dim FolderDownloadS As String
        Dim FolderDownloadSF As String

        Try

            FolderDownloadS = Diretorio + My.Settings.FolderUpdate
            FolderDownloadSF = Diretorio + My.Settings.FolderUpdate + "\" + My.Settings.FolderUpdateInfo


            With My.Computer.FileSystem

                If Not .DirectoryExists(FolderDownloadS) Then
                    .CreateDirectory(FolderDownloadS)
                End If

                If Not .DirectoryExists(FolderDownloadSF) Then
                    .CreateDirectory(FolderDownloadSF)
                End If

            End With

        Catch ex As Exception
            MsgBox("Error validating folders of application - " + ex.Message, MsgBoxStyle.Information, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when startup should stop. It first test-opens the APWRPROV database file and
    ''' only reports errors from that. It then opens a connection through LibraryConnection: if an
    ''' OleDbConnection comes back, it disposes it and returns False. If something else comes back,
    ''' or an error mentions the provider, it jumps to Instal. At Instal, if the AccessProvider
    ''' installer exists, it runs the installer and ends the process; otherwise it returns False.
    ''' </summary>
    Public Function ValidateProvider()

        Dim Return_P As Boolean = False
        Dim Ret As Boolean = False
        Try
            Try

                If LibraryApplication Is Nothing Then
                    LibraryApplication = New Library_ObviNix.LibraryApplication()
                End If

                Diretorio = LibraryApplication.Return_PathExe()

                Try

                    Dim JetEngineDatabase As String = ""
                    Dim ExecuteJetDB As OleDbConnection = New OleDbConnection()

                    ' The provider comes from the IniStringConn setting and the file is APWRPROV
                    ' in the executable folder.
                    JetEngineDatabase = "Provider=" + My.Settings.IniStringConn + ";Data Source=" + Diretorio + My.Settings.APWRPROV + ";Persist Security Info=True;Jet OLEDB:Database Password=" + Mid(Reg_Sofware_HKEY_LOCAL_MACHINE, 29, 12)
                    With ExecuteJetDB
                        .ConnectionString = JetEngineDatabase
                        .Open()
                        .Close()
                    End With

                    ' The connection is opened and closed only to prove that the file and provider
                    ' work.
                    ExecuteJetDB = Nothing

                Catch ex As Exception
                    MsgBox("Mensage for validation Autocad machine - " & ex.Message, MsgBoxStyle.OkOnly)
                End Try


                Dim libraryConnection = New Galravan.Library.Db.LibraryConnection()
                libraryConnection.TypeDb = "APOWER"
                Dim ocon As Object = libraryConnection.Galravan_OpenConnectionDB()

                ' Any result that is not an OleDbConnection, Nothing included, goes to the
                ' installer path.
                If Not TypeOf ocon Is OleDb.OleDbConnection Then
                    GoTo Instal
                End If

                DirectCast(ocon, OleDb.OleDbConnection).Dispose()
                Return False
            Catch ex As Exception

                Dim msgex As String = ex.Message.ToString
                ' A lowercase search for "ace", "prov" or "cann" sends the error to the installer
                ' path. For example, "The 'Microsoft.ACE.OLEDB.12.0' provider is not registered on
                ' the local machine." matches.
                If msgex.ToLower.Contains("ACE".ToLower) Or msgex.ToLower.Contains("prov".ToLower) Or msgex.ToLower.Contains("cann".ToLower) Then
                    Ret = True

                Else

                    ' This check is case-sensitive. A message without "cancel" returns True and
                    ' stops startup. One that contains it shows a message and then returns False
                    ' through the Ret check.
                    If Not ex.Message.ToString.Contains("cancel") Then
                        Return True
                    Else
                        MsgBox("Ocorrência de erro - GalravanConnApp - " + ex.Message, MsgBoxStyle.Information, "Configuração incompleta")
                    End If

                End If


            End Try

            If Ret = False Then
                Return False
            End If
Instal:

            'Verifica se existe o programa de senha, se sim, tenta instala-lo
            Try

                With My.Computer.FileSystem
                    ' When the installer is missing, nothing runs and Return_P, which is still
                    ' False, is returned.
                    If .FileExists(Diretorio + My.Settings.AccessProvider.ToString()) Then

                        If Not frm_Config Is Nothing Then
                            frm_Config.Visible = False
                        End If
                        Application.DoEvents()
                        Dim frmst As New frmStatus()
                        frmst.ShowDialog()
                        frmst = Nothing

                        Dim proceso As New System.Diagnostics.Process()
                        proceso.StartInfo.FileName = Diretorio + My.Settings.AccessProvider.ToString()
                        proceso.StartInfo.Verb = "runas"
                        ' "/passive" is passed to the installer, which is started elevated. End
                        ' then closes this application without waiting for the installer.
                        proceso.StartInfo.Arguments = "/passive"
                        proceso.StartInfo.UseShellExecute = True
                        proceso.Start()

                        If Not frm_Config Is Nothing Then
                            frm_Config.Dispose()
                        End If

                        End
                    End If
                End With

            Catch ex As Exception
                MsgBox("Ocorrência de erro - GalravanConnApp Int - " + ex.Message, MsgBoxStyle.Information, "Error Galravan")
            End Try

            Return Return_P

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Acts only when the OS name contains " xp". In that case it copies
    ''' Ole&lt;WindowsFormatForm&gt;.dll from the Program Files common System folder (the Portuguese
    ''' "Arquivos Comuns" name first, then "Common Files") into C:\Common Files\System\. It returns
    ''' True when the file is already there, after copying, or on any other OS. It returns False
    ''' when a folder or the file is absent or on an exception. Example: a WindowsFormatForm of "X"
    ''' looks for OleX.dll.
    ''' </summary>
    Public Function ValidateOleSve4() As Boolean

        Try

            Dim WindowsVersion As Object = My.Computer.Info.OSFullName
            Dim WindowsFormatForm As String
            ' This setting comes from the file at Return_PathCFGApplication, not from the IniApp
            ' file.
            WindowsFormatForm = Galravan_GetCfg("Configuration", "WindowsFormatForm", Return_PathCFGApplication)

            If WindowsVersion.ToString.ToLower.Contains(" xp") Then

                Dim Filter As String = "Ole" + WindowsFormatForm + ".dll"
                Dim Destine As String
                Dim Source As String
                Dim Dir As IO.DirectoryInfo
                Dim listFi As IO.FileInfo()

                Destine = "C:\Common Files\System\"
                Source = Destine + "ole" + WindowsFormatForm + ".dll"

                Dim ProgramFiles As String
                ProgramFiles = My.Computer.FileSystem.SpecialDirectories.ProgramFiles

                If Not ProgramFiles.EndsWith("\") Then ProgramFiles = ProgramFiles & "\"
                ProgramFiles = ProgramFiles & "Arquivos Comuns\System\"

                With My.Computer.FileSystem

                    If .FileExists(Source) Then
                        Return True
                    End If


                    If Not .DirectoryExists(ProgramFiles) Then
                        ProgramFiles = ProgramFiles.Replace("Arquivos Comuns", "Common Files")

                        If Not .DirectoryExists(ProgramFiles) Then
                            Return False
                        End If
                    End If


                    Dir = .GetDirectoryInfo(ProgramFiles)
                    listFi = Nothing

                    If Dir.Exists Then
                        listFi = Dir.GetFiles(Filter)
                    End If

                    ' The destination folder is never created here; if it is absent the method
                    ' returns False.
                    If Not .DirectoryExists(Destine) Then
                        Return False
                    End If

                    If listFi Is Nothing Then
                        Return False
                    End If

                    If listFi.Length <= 0 Then
                        Return False
                    End If

                    ' GetFiles matched the name as a pattern. This exact-name check must also pass
                    ' before the copy.
                    If Not .FileExists(ProgramFiles + Filter) Then
                        Return False
                    End If

                    .CopyFile(ProgramFiles + Filter, Destine + Filter)

                End With

            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Creates a new COM instance from _autocadClassId. Passing True to GetTypeFromProgID makes an
    ''' unregistered ID throw instead of returning Nothing.
    ''' </summary>
    Function InitializeCad_2015() As Object

        Dim cadType As Type = Type.GetTypeFromProgID(_autocadClassId, True)
        Dim obj As Object = Activator.CreateInstance(cadType, True)
        Return obj

    End Function

    Public Shared Sub EnsureAutoCadIsRunning(classId As String)
        ' Only changes the ProgID later used by InitializeCad_2015. A null, empty or identical
        ' value leaves it unchanged.
        If Not String.IsNullOrEmpty(classId) AndAlso (classId <> _autocadClassId) Then
            _autocadClassId = classId
        End If
    End Sub

    'Alternative 1
    Function InitializeCad() As Object

        ' InitializeCad creates CAD from the fixed class GUID, waits TimeCadRegister milliseconds
        ' (blank or 0 becomes 3000 and is saved) and, when ValidateQuiet is "T" (the default),
        ' waits for CAD to report a quiescent state. It then shows the window using the JanelaCAD
        ' state, which defaults to 3. On any exception it falls back to InitializeCad_Alternate
        ' and returns Nothing if that also fails.
        Dim Texto As String = ""

        'Catch a generic error without exiting
        Try

            Dim chamarCad As Double = 3000
            Dim chamar_Quiet As String = "T"
            ' Prefixing "0" makes a blank value parse as 0, while "1500" becomes "01500", which is
            ' 1500. A non-numeric value throws and takes the fallback path.
            chamarCad = Double.Parse("0" & Galravan_GetCfg("Configuration", "TimeCadRegister", Diretorio + My.Settings.File_IniApp))

            If chamarCad = 0 Then
                Galravan_SetCfg("Configuration", "TimeCadRegister", "3000", Diretorio + My.Settings.File_IniApp)
                chamarCad = 3000
            End If

            chamar_Quiet = Galravan_GetCfg("Configuration", "ValidateQuiet", Diretorio + My.Settings.File_IniApp)

            If chamar_Quiet.ToString() = "" Then
                Galravan_SetCfg("Configuration", "ValidateQuiet", "T", Diretorio + My.Settings.File_IniApp)
                chamar_Quiet = "T"
            End If

            If Not frm_Config Is Nothing Then
                Texto = frm_Config.lblInfoLoad.Text
                frm_Config.lblInfoLoad.Text = Texto + vbCr + "Acessando registros do CAD instalado. Aguarde..."
            End If

            '2013 GUID - 1F821BF4-A411-4EAC-AC36-BF8982E9F1DE
            '2012 GUID - 4AC6DFE1-607B-45B2-B289-D7FBCD44169C
            'In Both AutoCAD 2012 and 2013, you can find the GUID of the class object 'AutoCAD.Application', like this:HKEY_CLASSES_ROOT\CLSID\{4AC6DFE1-607B-45B2-B289-D7FBCD44169C}
            Dim acadClsid As Guid = New Guid("4AC6DFE1-607B-45B2-B289-D7FBCD44169C")
            ' Marshal.GetTypeFromCLSID plus Activator starts or connects to the COM server for
            ' that class. If the class is not registered, this throws and the Catch below takes
            ' over.
            Dim acadApp As AutoCAD.AcadApplication = CType(Activator.CreateInstance(Marshal.GetTypeFromCLSID(acadClsid)), AutoCAD.AcadApplication)
            Application.DoEvents()
            ' Blocks the UI thread for the configured time, so 3000 means about three seconds with
            ' no repainting.
            Threading.Thread.Sleep(chamarCad)

            Dim statu As AutoCAD.AcadState = acadApp.GetAcadState()

            If (chamar_Quiet = "T") Then

                ' Each pass appends a dot to the label, and five dots in a row are removed. For
                ' example, "Aguarde...." plus "." becomes "Aguarde", so the indicator cycles
                ' through zero to four dots.
                While Not (statu.IsQuiescent = True)
                    Application.DoEvents()

                    If Not frm_Config Is Nothing Then
                        frm_Config.lblInfoLoad.Text += "."
                        frm_Config.lblInfoLoad.Text = frm_Config.lblInfoLoad.Text.Replace(".....", "")
                        frm_Config.Refresh()
                    End If
                End While
            End If

            Dim Ma_TaskMode As Integer = 3
            Dim Ma_TaskModeF As String
            Ma_TaskModeF = Galravan_GetCfg("Configuration", "JanelaCAD", Diretorio + My.Settings.File_IniApp)

            If Ma_TaskModeF.ToString().Trim() = "" Then
                Ma_TaskMode = 3
                Galravan_SetCfg("Configuration", "JanelaCAD", "3", Diretorio + My.Settings.File_IniApp)
            Else
                ' Integer.Parse throws on a non-numeric value, which also sends control to the
                ' fallback in the Catch.
                Ma_TaskMode = Integer.Parse(Ma_TaskModeF)
            End If

            If Not acadApp Is Nothing Then

                acadApp.Visible = True
                acadApp.WindowState = Ma_TaskMode

                Return (acadApp)

            Else

                acadApp = InitializeCad_Alternate

                If (chamar_Quiet = "T") Then
                    While Not (statu.IsQuiescent = True)
                        Application.DoEvents()

                        If Not frm_Config Is Nothing Then
                            frm_Config.lblInfoLoad.Text += "."
                            frm_Config.lblInfoLoad.Text = frm_Config.lblInfoLoad.Text.Replace(".....", "")
                            frm_Config.Refresh()
                        End If
                    End While
                End If

                Return acadApp

            End If

        Catch ex As Exception

            If Not frm_Config Is Nothing Then
                ' Restores the text captured before this attempt and adds a line about the
                ' alternative method.
                frm_Config.lblInfoLoad.Text = Texto + vbCr + "Verificando método alternativo de verificação de registros...."
                frm_Config.Refresh()
            End If

            Dim RefApplicationAlternate As Object = InitializeCad_Alternate()

            If Not RefApplicationAlternate Is Nothing Then
                InitializeCad = RefApplicationAlternate
                Exit Function
            End If

            If Not frm_Config Is Nothing Then

                ' The progress window is hidden so it does not cover the message box, then shown
                ' again after it.
                If frm_Config.Visible = True Then
                    frm_Config.Visible = False
                End If

            End If

            ' Matches the standard .NET message "Retrieving the COM class factory for component
            ' with CLSID ... failed", which is raised when the class is not registered.
            If ex.Message.ToString().ToLower().Contains("the com".ToLower()) Then
                MsgBox("O registro do seu CAD não foi encontrado na máquina corrente. Verifique por favor se a versão foi instalada corretamente...", MsgBoxStyle.Critical, "Registro CAD não encontrado")

            End If

            If Not frm_Config Is Nothing Then
                frm_Config.Visible = True
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Uses a ProgID made from the CadVersion setting. If a running instance can be attached, it
    ''' reports that and uses it. Otherwise it starts ExePath with "/p myprofile" in c:\temp, waits
    ''' for input idle, and polls GetActiveObject until the new process registers. It then makes CAD
    ''' visible and sends "_MYCOMMAND ". Start errors show a message and return Nothing.
    ''' </summary>
    Function InitializeCad_Alternate3() As Object
        ' method: to instantiate an out-of-process AutoCAD instance
        '		First attach to an existing process,
        '		then run autocad with commandline arguments to load the Netload file

        Dim ComandoCAD As String = "AutoCAD.Application." + My.Settings.CadVersion.ToString()
        Dim AcExe As String = My.Settings.ExePath.ToString()
        Dim AcadApp As AutoCAD.AcadApplication = Nothing

        Try
            ' GetActiveObject throws when no instance is registered in the running object table;
            ' the empty Catch moves on to starting one.
            AcadApp = System.Runtime.InteropServices.Marshal.GetActiveObject(ComandoCAD)
        Catch
            ' Attempt #1 failed; try to create a new instance
        End Try

        If Not AcadApp Is Nothing Then
            MessageBox.Show("An instance of AutoCAD is already running.")
        Else

            'Try to start an AutoCAD process
            Try
                ' Start a new process for the AutoCAD executable (acad.exe)
                Dim startInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo _
                (AcExe, "/p myprofile")
                startInfo.WorkingDirectory = "c:\temp"
                ' Create a System.Diagnostics.Process object to control the AutoCAD process
                Dim proc As System.Diagnostics.Process =
                System.Diagnostics.Process.Start(startInfo)
                ' WaitForInputIdle returns once the main window accepts input. The COM object can
                ' still be unregistered at that point, which is why the loop below polls.
                proc.WaitForInputIdle()

                ' Repeatedly attempt to get the AutoCAD instance
                While AcadApp Is Nothing
                    Try
                        ' Each failed attempt pumps messages before the next try. The loop ends
                        ' only when the attach succeeds.
                        AcadApp = System.Runtime.InteropServices.Marshal.GetActiveObject(ComandoCAD)
                    Catch
                        System.Windows.Forms.Application.DoEvents()
                        'Because we just started a process (not instantiated an object),
                        ' AutoCAD is still starting; so we wait a bit longer
                    End Try
                End While
            Catch ex As System.Exception
                MessageBox.Show("Cannot create or attach to AutoCAD object: " + ex.Message)
            End Try

        End If

        If Not AcadApp Is Nothing Then
            AcadApp.Visible = True
            ' The trailing space acts as Enter and ends the command on the CAD command line.
            AcadApp.ActiveDocument.SendCommand("_MYCOMMAND ")
        End If
        InitializeCad_Alternate3 = AcadApp

    End Function

    ''' <summary>
    ''' Attaches to a running instance for the ProgId setting or creates one. When both fail it
    ''' shows a message naming the CAD owner and number, and returns Nothing.
    ''' </summary>
    Function InitializeCad_Alternate() As Object
        ' Alternative 2
        Dim progId As String = My.Settings.ProgId.ToString()
        Dim acadApp As AutoCAD.AcadApplication = Nothing
        Try
            'We first try to attach to an existing instance
            acadApp = CType(Marshal.GetActiveObject(progId), AutoCAD.AcadApplication)
        Catch exc As System.Exception
            ' autocad.exe is not currently running
            Try
                ' Create a new instance of the application object

                ' An unregistered ProgID makes CreateObject throw, which leads to the message.
                acadApp = CType(CreateObject(progId), AutoCAD.AcadApplication)
            Catch acExc As System.Exception
                MessageBox.Show("O registro do Cad não pode ser carregado. Tente novamente ! Caso esta mensagem volte a ocorrer, entre em contato com nosso suporte técnico. Versão do Cad - " + My.Settings.NameAppOwner.ToString() + " " + My.Settings.CadNumber + ". ")

            End Try
        End Try

        If acadApp Is Nothing Then
            Return (Nothing)
        Else
            Return (acadApp)
        End If

    End Function


    ''' <summary>
    ''' Uses the field progID, which the Load handler has extended with the version.
    ''' GetTypeFromProgID returns Nothing for an unknown ID, and CreateInstance then throws, which
    ''' leads to the message and a Nothing result.
    ''' </summary>
    Function InitializeCad_Alternate1() As Object

        'Attempt to load Autocad via the ProgID concatenated with the version number (ie. autocad numeric version nr.)
        Try

            Dim acadType As Type = System.Type.GetTypeFromProgID(progID)
            Dim acadApp As System.Object = System.Activator.CreateInstance(acadType)

            Dim mProperties() As System.Object = {True}
            ' Sets Visible through reflection because acadApp is a plain late-bound Object here.
            acadApp.GetType.InvokeMember("Visible", System.Reflection.BindingFlags.SetProperty, Nothing, acadApp, mProperties, Nothing)

            Return acadApp

        Catch ex As Exception
            MsgBox("O " + My.Settings.NameAppOwner + " não foi carregado corretamente. Feche todas as aplicações Dratevio, abra o CAD desejado primeiro e depois execute novamente a aplicação Dratevio desejada!", MsgBoxStyle.Information, "CAD não encontrado")
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Same attach-then-create order written in On Error Resume Next style: GetObject with no path
    ''' attaches to a running instance, and CreateObject is tried only after it fails. A second
    ''' failure returns Nothing; otherwise the object is made visible.
    ''' </summary>
    Function InitializeCad_Old() As Object

        InitializeCad_Old = New Object
        Dim NameCad As String = progID

        On Error Resume Next
        InitializeCad_Old = GetObject(, NameCad)

        ' Err is cleared after each check so the next Err.Number test sees only the following
        ' call.
        If (Err.Number > 0) Then
            Err.Clear()
            'Create an INSTANCE of this command-line required program
            InitializeCad_Old = CreateObject(NameCad)
            If Err.Number > 0 Then
                Err.Clear()

                Return Nothing
            End If
        End If

        With InitializeCad_Old
            .visible = True
        End With


    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        End
    End Sub

    ''' <summary>
    ''' Checks for an application update when ModIni.ReturnPing is True. A service reply that is
    ''' empty or starts with "@@" means no update. So does any file in the update info folder whose
    ''' name contains the reply, case-insensitive, which counts as already downloaded. Otherwise the
    ''' user is asked; Yes runs the updater and ends the process. Every other path re-shows the
    ''' progress window and returns False.
    ''' </summary>
    Public Function ExistsUpdateApp()

        Dim ComputerNAme = My.Computer.Name.ToString()
        Dim PCAdap As String = ""
        Dim ReturnURL As Object


        Try

            If ModIni.ReturnPing Then

                ' Written on every online check, whether or not an update follows.
                ModIni.Galravan_SetCfg("Configuration", "UrlServerFileName", My.Settings.UpdateFileWeb + ".txt", Diretorio + "IniApp.ini")

                If LibraryApplication Is Nothing Then
                    LibraryApplication = New Library_ObviNix.LibraryApplication()
                End If

                Dim Path As String = LibraryApplication.Return_PathExe()
                Dim WS_Service As New WSCodeAuto2018.Service
                Dim FolderDownloadS As String = Path + My.Settings.FolderUpdate + "\" + My.Settings.FolderUpdateInfo
                ' PCAdap is passed empty, which marks the general request. The personalised
                ' variant passes the serial in this position.
                ReturnURL = WS_Service.GetInfo_LastUpdateOnLineApwr2018(My.Settings.VersionApplication, My.Settings.Version.ToString(), My.Settings.CadNumber.ToString, PCAdap)

                If ReturnURL.ToString().StartsWith("@@") Then
                    Return False
                End If

                If ReturnURL.ToString() <> "" Then

                    With My.Computer.FileSystem
                        If .DirectoryExists(FolderDownloadS) Then
                            For Each currentFile In .GetFiles(FolderDownloadS)
                                ' Substring match: a reply of "Upd7" matches a stored
                                ' "upd7_info.txt", so the offer is skipped.
                                If .GetFileInfo(currentFile).Name.ToString().ToLower().Contains(ReturnURL.ToString().ToLower()) Then
                                    Return False
                                End If
                            Next
                        End If
                    End With
                Else
                    Return False
                End If

                Dim SetupUpdate As String = ModIni.Return_PathExe() + My.Settings.AppUpdateSystem

                If Not frm_Config Is Nothing Then
                    frm_Config.Visible = False
                End If

                If MsgBox("Existe uma atualização recente da aplicação " + My.Settings.NameApplication + ". Deseja baixa-la ?", MsgBoxStyle.YesNo, "Aualização disponível") = MsgBoxResult.Yes Then

                    If Not frm_Config Is Nothing Then
                        frm_Config.Dispose()
                        frm_Config = Nothing
                    End If

                    ' Shell waits, because its third argument is True, until the updater exits;
                    ' this process then ends.
                    Shell(SetupUpdate, AppWinStyle.NormalFocus, True)

                    Me.Dispose(True)
                    End

                    Return True
                End If

            End If

            If Not frm_Config Is Nothing Then
                frm_Config.Visible = True
            End If

            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    '======================================================================

    Public Function ExistsUpdateApp_Personalizado()

        ' Same flow as ExistsUpdateApp, but keyed to the serial read from section GENERAL, key
        ' US3, of Apower.cfg. Dashes and underscores are removed before the serial is used in both
        ' the saved file name and the service call, so "AB-12_C" becomes "AB12C".
        Dim ComputerNAme = My.Computer.Name.ToString()
        Dim ReturnURL As Object
        Dim NumeroDeSerie As String = ""


        Try

            If ModIni.ReturnPing Then

                ' A blank serial gives just UpdateFileWeb plus ".txt" and an empty argument, the
                ' same values as the general check.
                NumeroDeSerie = Galravan_GetCfg("GENERAL", "US3", Diretorio + "Apower.cfg")

                ModIni.Galravan_SetCfg("Configuration", "UrlServerFileName", My.Settings.UpdateFileWeb + NumeroDeSerie.Replace("-", "").Replace("_", "") + ".txt", Diretorio + "IniApp.ini")

                If LibraryApplication Is Nothing Then
                    LibraryApplication = New Library_ObviNix.LibraryApplication()
                End If

                Dim Path As String = LibraryApplication.Return_PathExe()
                Dim WS_Service As New WSCodeAuto2018.Service
                Dim FolderDownloadS As String = Path + My.Settings.FolderUpdate + "\" + My.Settings.FolderUpdateInfo

                ReturnURL = WS_Service.GetInfo_LastUpdateOnLineApwr2018(My.Settings.VersionApplication, My.Settings.Version.ToString(), My.Settings.CadNumber.ToString(), NumeroDeSerie.Replace("-", "").Replace("_", ""))

                If ReturnURL.ToString().StartsWith("@@") Then
                    Return False
                End If

                If ReturnURL.ToString() <> "" Then

                    With My.Computer.FileSystem
                        If .DirectoryExists(FolderDownloadS) Then
                            For Each currentFile In .GetFiles(FolderDownloadS)
                                If .GetFileInfo(currentFile).Name.ToString().ToLower().Contains(ReturnURL.ToString().ToLower()) Then
                                    Return False
                                End If
                            Next
                        End If
                    End With
                Else
                    Return False
                End If

                Dim SetupUpdate As String = ModIni.Return_PathExe() + My.Settings.AppUpdateSystem

                If Not frm_Config Is Nothing Then
                    frm_Config.Visible = False
                End If

                If MsgBox("Existe uma atualização PERSONALIZADA para o seu número de série relacionado ao " + My.Settings.NameApplication + ". Deseja baixa-la ?", MsgBoxStyle.YesNo, "Aualização disponível") = MsgBoxResult.Yes Then

                    If Not frm_Config Is Nothing Then
                        frm_Config.Dispose()
                        frm_Config = Nothing
                    End If

                    Shell(SetupUpdate, AppWinStyle.NormalFocus, True)

                    Me.Dispose(True)
                    End

                    Return True
                End If

            End If

            If Not frm_Config Is Nothing Then
                frm_Config.Visible = True
            End If

            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    '======================================================================

    Public Function ValidateProfile(RefApp) As Object

        ' ValidateProfile makes the CAD's active profile the one named NameApplication. If a
        ' profile with that name exists, it is activated. If not, it is copied from the
        ' Profile_Padrao profile when that exists, or from the first listed profile otherwise,
        ' whose name is then saved as Profile_Default, and the copy is activated. It returns False
        ' when the feature is off or the copy had to be created, and True when the target was
        ' already current or already existed. Errors show a message and return False.
        Dim Ativado As String = Galravan_GetCfg("Configuration", "Profile_Active", Diretorio + My.Settings.File_IniApp)
        Dim ProfileDefault As String = Galravan_GetCfg("Configuration", "Profile_Default", Diretorio + My.Settings.File_IniApp)
        Dim ProfilePadrao As String = Galravan_GetCfg("Configuration", "Profile_Padrao", Diretorio + My.Settings.File_IniApp)
        Dim ProfileTarget As String = Galravan_GetCfg("Configuration", "Profile_App", Diretorio + My.Settings.File_IniApp)

        ' A blank Profile_Padrao is filled from the setting and saved, even when the feature is
        ' off.
        If ProfilePadrao = "" Then
            ProfilePadrao = My.Settings.Profile_Padrao.ToString()
            Galravan_SetCfg("Configuration", "Profile_Padrao", ProfilePadrao, Diretorio + My.Settings.File_IniApp)
        End If

        If Ativado <> "S" Then
            Return False
        End If

        Try

            'PROCESSO RESPONSÁVEL EM ATIVAR PROFILE NO CAD, REALIZAR CÓPIA E DEIXAR COM PROFILE DRATEVIO EM ATIVADO ! 09/09/2019
            Dim Name_ProfileTarget As String = My.Settings.NameApplication.ToString()
            ' Reads the system variable named by SV_CProfile; the comparison with the target
            ' ignores case and outer spaces.
            Dim Name_ProfileCuurent As String = RefApp.ActiveDocument.GetVariable(My.Settings.SV_CProfile).ToString()

            If Name_ProfileTarget.ToLower().Trim() = Name_ProfileCuurent.ToLower().Trim() Then
                Return True
            Else

                Dim IN_TarProfileExists As Boolean = False
                Dim ObjCadRef As Object = RefApp
                Dim ObjCFG As Object = ObjCadRef.Preferences
                Dim ObjProfile As Object = ObjCFG.Profiles
                Dim ConjProfiles As String() = Nothing
                ' The array is filled through the ByRef argument. If it stays Nothing, Count
                ' throws and the Catch returns False.
                ObjProfile.GetAllProfileNames(ConjProfiles)

                If ConjProfiles.Count <= 0 Then
                    Return False
                End If

                Dim ProfileExistsDratevio As String = ""

                ' Remembers the first profile name as a fallback source and clears it once
                ' Profile_Padrao is found. Example: with profiles {"A","P"} and Profile_Padrao
                ' "P", "A" is stored first and then cleared when "P" matches, so "P" becomes the
                ' copy source.
                For Each profl As String In ConjProfiles

                    If ProfileExistsDratevio = "" Then
                        ProfileExistsDratevio = profl.ToString()
                    End If

                    If profl.ToString().ToLower().Trim() = ProfilePadrao.ToString().ToLower().Trim() Then
                        ProfileDefault = ProfilePadrao
                        ProfileExistsDratevio = ""
                        Exit For
                    End If

                Next

                For Each profl As String In ConjProfiles
                    If profl.ToString().ToLower().Trim() = Name_ProfileTarget.ToString().ToLower().Trim() Then
                        IN_TarProfileExists = True
                        Exit For
                    End If
                Next

                If IN_TarProfileExists = True Then
                    ObjProfile.ActiveProfile = Name_ProfileTarget
                Else

                    If ProfileExistsDratevio <> "" Then
                        ' Reached when Profile_Padrao was not found. The first listed profile is
                        ' copied and saved as Profile_Default for later runs.
                        ObjProfile.CopyProfile(ProfileExistsDratevio, Name_ProfileTarget)
                        Galravan_SetCfg("Configuration", "Profile_Default", ProfileExistsDratevio, Diretorio + My.Settings.File_IniApp)
                    Else
                        ObjProfile.CopyProfile(ProfileDefault, Name_ProfileTarget)
                    End If

                    ObjProfile.ActiveProfile = Name_ProfileTarget
                End If

                ' Reports whether the target existed before this call, not whether activation
                ' succeeded.
                ValidateProfile = IN_TarProfileExists

            End If

        Catch ex As Exception
            MsgBox("Houve uma restrição ao configurar seu Profile no Cad. Caso seja de sua vontade configurar um Profile mais detalhado, por favor entre em contato com nosso suporte técnico para que seja te repassado os documentos e informações sobre o procedimento." + vbCr + "Aviso - " + ex.Message, MsgBoxStyle.Information, "Configuração de profile")
            Return False
        End Try
    End Function

End Class
