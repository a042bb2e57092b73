' Lets the user pick one installed CAD release and a 32- or 64-bit mode, then registers a loader
' entry for that release under the current user's registry, records the choice in the INI
' settings, copies release-specific files into the install folder and starts the main application
' elevated before ending. On load, ValidateInfoCurrent enables the release buttons whose
' R-numbered subkeys it finds under the current user's CAD key. btnSelect_Click drives the
' sequence. GALRAVAN_RegCADApplications seeds the release's registry path in the settings file and
' creates the key, KillAllProcess closes running CAD processes, DeleteInitial removes that
' release's loader keys, and GALRAVAN_RegCADApplications runs again to recreate them. The settings
' file (install folder plus FileIniApp) is the shared state that tells DeleteInitial which paths
' the registration step used.
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Security.AccessControl

Public Class frmConfigureCad

    ''' <summary>
    ''' Captured once when the form is built; GALRAVAN_RegCADApplications builds both the settings
    ''' path and the LOADER value from it, while the other methods call GetAppInstall() again.
    ''' </summary>
    Dim Diretorio As String = GetAppInstall()

#Region "Configurar frame "

    ''' <summary>
    ''' Opens frmLiberaSerial modally and reads nothing back from it; the form reference is dropped
    ''' once the dialog closes.
    ''' </summary>
    Private Sub btnChangeMaquina_Click(sender As Object, e As EventArgs) Handles btnChangeMaquina.Click

        'Caso ocorra mudança de máquina

        Dim FrmChange As New Library_ObviNix.frmLiberaSerial
        With FrmChange
            .ShowDialog()
        End With
        FrmChange = Nothing

    End Sub

    ''' <summary>
    ''' Removes the loader keys for whatever rows the user selected in the panel's list.
    ''' </summary>
    Private Sub btnRet_Click(sender As Object, e As EventArgs) Handles btnRet.Click
        DeleteInitial()
    End Sub

    ''' <summary>
    ''' For each selected row it maps the row text to a CadRegisterNNN entry in the settings file,
    ''' reads the stored registry path and deletes, under the current user hive, the two subkeys
    ''' built by appending product names to that path. With no function type it returns Object,
    ''' holding True or False. An unmatched row text or an empty entry ends the loop at that row, so
    ''' rows handled earlier are already removed and no success message appears.
    ''' </summary>
    Function DeleteInitial()

        ' No selection: warn, put focus back on the list and leave without touching the registry.
        If lstVersionCad.SelectedItems.Count <= 0 Then
            MsgBox("Informe pelo menos uam versão de CAD desejado para a retirada da inicialização automática!",
                   vbInformation, "Nenhum item selecionado")
            lstVersionCad.Focus()
            Return False
        End If

        'Inicializacao
        Dim Obj As Object
        Dim IdVersion As String = ""
        Dim AenginePruduct As String = ""
        Dim ProductName As String = "Autopower 10.0"
        Dim KeyCad As String = ""
        Dim RegistryCad As String = ""
        ' The same settings file that GALRAVAN_RegCADApplications seeds with the CadRegister
        ' entries.
        Dim SrcInit As String = GetAppInstall() & My.Settings.FileIniApp


        With lstVersionCad
            'Varre os itens selecionados

            For Each Obj In .SelectedItems

                ' Reset for each row so that text matching no Case leaves it empty and triggers
                ' the early return below.
                IdVersion = ""

                ' The text must match exactly, e.g. "AUTOCAD 2018" reads CadRegister220; these are
                ' the same entry names GALRAVAN_RegCADApplications fills.
                Select Case Obj.ToString
                    Case "AUTOCAD 2014"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister191", SrcInit).ToString
                    Case "AUTOCAD 2015"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister200", SrcInit).ToString
                    Case "AUTOCAD 2016"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister201", SrcInit).ToString
                    Case "AUTOCAD 2017"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister210", SrcInit).ToString
                    Case "AUTOCAD 2018"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister220", SrcInit).ToString
                    Case "AUTOCAD 2019"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister230", SrcInit).ToString
                    Case "AUTOCAD 2020"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister231", SrcInit).ToString
                    Case "AUTOCAD 2021"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister240", SrcInit).ToString
                    Case "AUTOCAD 2022"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister241", SrcInit).ToString
                    Case "AUTOCAD 2023"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister242", SrcInit).ToString
                    Case "AUTOCAD 2024"
                        IdVersion = Galravan_GetCfg("RegistryCad", "CadRegister243", SrcInit).ToString
                End Select

                ' An empty entry means no path was ever stored for this release, so nothing can be
                ' located to delete.
                If IdVersion = "" Then Return False

                'Recupera o nome do produto
                AenginePruduct = Galravan_GetCfg("Configuration", "GalravanProduct", SrcInit).ToString.ToLower

                ' Two keys are removed per version. One is named after the product in the settings
                ' file, as GALRAVAN_RegCADApplications creates it. The other uses the fixed name,
                ' "Autopower 10.0" becoming "Autopower10.0".
                KeyCad = IdVersion & AenginePruduct.Replace(" ", "").Trim
                ' The stored path ends in a backslash, so the product name becomes the last path
                ' segment; a product "My Tool" gives "...\Applications\mytool". Registry names
                ' ignore case, so when both names agree after spaces are removed they point to one
                ' key, and the second check simply finds it already gone.
                RegistryCad = IdVersion & ProductName.Replace(" ", "").Trim

                ' The read-only open only tests existence. DeleteSubKey raises an exception for a
                ' key that has subkeys, and there is no handler here, so that exception reaches
                ' the caller.
                Using KeyExists As RegistryKey = Registry.CurrentUser.OpenSubKey(KeyCad)
                    If KeyExists IsNot Nothing Then Registry.CurrentUser.DeleteSubKey(KeyCad)
                End Using
                Using KeyExists As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryCad)
                    If KeyExists IsNot Nothing Then Registry.CurrentUser.DeleteSubKey(RegistryCad)
                End Using

            Next 'Próximo item selecionad do list

        End With 'Final de lista

        ' Shown after every selected row was processed, even if none of the keys existed.
        MsgBox("Itens atualizados com sucesso!", vbInformation, "Configuração de inicialização")

        Return True

    End Function

    ''' <summary>
    ''' Only hides the removal panel; the list selection is kept.
    ''' </summary>
    Private Sub btnClosePn_Click(sender As Object, e As EventArgs) Handles btnClosePn.Click
        pnlRetirada.Visible = False
    End Sub

    ''' <summary>
    ''' The same button opens and closes the panel.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        'Caso selecione retirar a inicialização automática
        pnlRetirada.Visible = Not pnlRetirada.Visible
        ' Puts the panel above overlapping controls so it is visible when shown.
        pnlRetirada.BringToFront()
    End Sub

    ''' <summary>
    ''' Runs the whole configuration on the UI thread. The Refresh calls paint the info label before
    ''' the blocking work starts, since no messages are pumped until the handler returns or DoEvents
    ''' is called.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        lblInfo.Visible = True
        lblInfo.Refresh()
        Refresh()

        ' Any exception not handled by the inner blocks is reported with its message and ends the
        ' sequence.
        Try

            'Valida se algum cad foi selecionado
            If Not rdoCad2014.Checked And Not rdoCad2015.Checked And Not rdoCad2016.Checked And Not rdoCad2017.Checked _
                And Not rdoCad2018.Checked And Not rdoCad2019.Checked And Not rdoCad2020.Checked And Not rdoCad2021.Checked _
                And Not rdoCad2022.Checked And Not rdoCad2023.Checked And Not rdoCad2024.Checked Then
                ' Nothing has been written yet when this check fails.
                MsgBox("Selecione qual a versão do CAD que deseja configurar na máquina primeiro!", vbInformation, "CAD não selecionado")
                Exit Sub
            End If

            'Registrando as informações do CAD e Administrador no registro
            'Após essa definicação, são feitos as chaves de diretório do CAD
            GALRAVAN_RegCADApplications()

            'Inicializa as variaveis
            Dim VersionCAD As Integer = 2013
            ' Becomes the install folder plus NameFolderVersion plus mode and year, e.g. 64-bit
            ' 2018 gives "<install><NameFolderVersion>\64\2018".
            Dim FolderVersionCad As String = ""
            ' Initial value stays only if no release matched below, which the check above rules
            ' out; the chosen value is written as CadVersion.
            Dim CadIdVersion As String = "19"
            ' Holds the text "64" unless rdo32 is checked; it feeds the folder path, the prompts
            ' and the update URLs.
            Dim WindowsMode As String = 64
            Dim FolderCAD As String = My.Settings.NameFolderVersion
            Dim DIR As String = GetAppInstall()

            'Versões do Autocad
            If rdoCad2014.Checked Then VersionCAD = 2014 : CadIdVersion = "19.1"
            ' Each test stands alone, so if more than one button were checked the last matching
            ' line would win.
            If rdoCad2015.Checked Then VersionCAD = 2015 : CadIdVersion = "20"
            If rdoCad2016.Checked Then VersionCAD = 2016 : CadIdVersion = "20.1"
            If rdoCad2017.Checked Then VersionCAD = 2017 : CadIdVersion = "21.0"
            If rdoCad2018.Checked Then VersionCAD = 2018 : CadIdVersion = "22"
            If rdoCad2019.Checked Then VersionCAD = 2019 : CadIdVersion = "23"
            If rdoCad2020.Checked Then VersionCAD = 2020 : CadIdVersion = "23.1"
            If rdoCad2021.Checked Then VersionCAD = 2021 : CadIdVersion = "24.0"
            If rdoCad2022.Checked Then VersionCAD = 2022 : CadIdVersion = "24.1"
            If rdoCad2023.Checked Then VersionCAD = 2023 : CadIdVersion = "24.2"
            If rdoCad2024.Checked Then VersionCAD = 2024 : CadIdVersion = "24.3"


            'Sistemas operacionais
            If rdo32.Checked Then WindowsMode = 32

            'Efetua a configuração
            FolderVersionCad = GetAppInstall() & FolderCAD & "\" & WindowsMode.ToString & "\" & VersionCAD.ToString

            ' Answering No here leaves the registry key and the settings entries already written
            ' by GALRAVAN_RegCADApplications in place. Only the remaining steps are skipped.
            If MsgBox("Deseja selecionar a configuração - Autocad " & VersionCAD.ToString & " para Windows " & WindowsMode.ToString & "? ", vbYesNo, "Seleção de CAD") = MsgBoxResult.No Then Exit Sub

            'Finaliza qualquer processo de CAD que esteja em execução atualmente na máquina do usuário
            'Solicita a permissão do usuário para finalizar
            If Not KillAllProcess() Then Exit Sub

            'Seleciona a opção para exclusão de InitApps - Caso generico
            Try

                ' Select Case True takes the first checked button and selects the list row at the
                ' same position, so DeleteInitial acts on that release; rows 0 to 10 must stay in
                ' year order 2014 to 2024 for this to match.
                Select Case True

                    Case rdoCad2014.Checked : lstVersionCad.SetSelected(0, True)
                    Case rdoCad2015.Checked : lstVersionCad.SetSelected(1, True)
                    Case rdoCad2016.Checked : lstVersionCad.SetSelected(2, True)
                    Case rdoCad2017.Checked : lstVersionCad.SetSelected(3, True)
                    Case rdoCad2018.Checked : lstVersionCad.SetSelected(4, True)
                    Case rdoCad2019.Checked : lstVersionCad.SetSelected(5, True)
                    Case rdoCad2020.Checked : lstVersionCad.SetSelected(6, True)
                    Case rdoCad2021.Checked : lstVersionCad.SetSelected(7, True)
                    Case rdoCad2022.Checked : lstVersionCad.SetSelected(8, True)
                    Case rdoCad2023.Checked : lstVersionCad.SetSelected(9, True)
                    Case rdoCad2024.Checked : lstVersionCad.SetSelected(10, True)

                End Select

                'Finaliza as retiradas de inicializacao
                DeleteInitial()
                ' Recreates the key just deleted, so the loader entry ends up freshly written.
                ' Errors in this block are swallowed, so the settings writes below still run.
                GALRAVAN_RegCADApplications()

            Catch ex As Exception

            End Try

            'Escreve no arquivo InitApp a versão do AutoCAD selecionada
            Galravan_SetCfg("Configuration", "CadVersion", CadIdVersion.ToString, GetAppInstall() & "Iniapp.ini")
            ' These writes use the fixed name Iniapp.ini in the install folder, not the FileIniApp
            ' setting used by the registration methods.
            Galravan_SetCfg("Configuration", "CadVersionCurrent", VersionCAD.ToString, GetAppInstall() & "Iniapp.ini")

            'Define as Url's disponíveis para atualização deste produtos
            Dim ServerValidation As String = "http://www.dratevio.example/UpdateSystem/galravan/autopower/autocad/2018/"
            Dim ServerApp As String = "http://www.dratevio.example/UpdateSystem/galravan/autopower/autocad/2018/"

            ' Mode and year form the last segment, e.g. 64 and 2018 append "64b_2018/"; both
            ' entries end up with the same value.
            ServerValidation &= WindowsMode.ToString & "b_" & VersionCAD.ToString & "/"
            ServerApp &= WindowsMode.ToString & "b_" & VersionCAD.ToString & "/"

            Galravan_SetCfg("RegistryCad", "UrlServerValidation", ServerValidation, GetAppInstall() & "Iniapp.ini")
            Galravan_SetCfg("RegistryCad", "UrlServer", ServerApp, GetAppInstall() & "Iniapp.ini")

            Try

                ' Copies every file directly inside the release folder into the install folder,
                ' overwriting existing ones. Any failure, including a missing folder, shows the
                ' permission message, and files copied before the failure stay.
                Dim myFiles As IEnumerable(Of String)
                Dim myFile As String
                Dim myFileName As String
                With My.Computer.FileSystem
                    'Seleciona todos os arquivos
                    myFiles = .GetFiles(FolderVersionCad)

                    For Each myFile In myFiles
                        myFileName = .GetFileInfo(myFile).Name.ToString()
                        .CopyFile(myFile, DIR & myFileName, True)
                    Next
                End With

            Catch ex As Exception
                MsgBox("Será necessário a permissão para a cópia de alguns arquivos. " &
                       "Verifique por gentileza se seu usuário possui as permissões de administrador na máquina!", vbInformation, "Acesso negado para cópia de arquivos")
            End Try

            ' Lets pending paint messages run before the next modal box.
            Application.DoEvents()

            'Solicita a inicialização do sistema a ser iniciado
            If MsgBox("Configuração efetuada com sucesso. " &
                      "Verifique abaixo os dados configurados para seu CAD. Em caso de dúvidas, entre em contato com nosso departamento de suporte técnico..." & vbCr &
                      "Autocad selecionado: " & VersionCAD.ToString & vbCr &
                      "Versão do Windows:" & WindowsMode.ToString & vbCr & vbCr &
                      "Configuração efetuada com sucesso...", vbInformation, "Sucesso na configuração") = MsgBoxResult.No Then Exit Sub

            ' The box above offers only OK, so it never returns No and execution always reaches
            ' this point.
            Dim NameApp As String = Galravan_GetCfg("Configuration", "GalravanApplication", GetAppInstall() & "Iniapp.ini")


            ' An empty GalravanApplication entry falls back to the NameExe setting.
            If NameApp = "" Then NameApp = My.Settings.NameExe

            ' The "runas" verb only works with UseShellExecute set to True and asks the user for
            ' elevation. If the user declines, Start raises an exception, the outer handler
            ' reports it and the application keeps running.
            Dim p As Diagnostics.Process = New Diagnostics.Process
            ' ChangeExtension adds or replaces the extension, so "Tool" and "Tool.dll" both become
            ' "Tool.exe".
            p.StartInfo.FileName = GetAppInstall() & IO.Path.ChangeExtension(NameApp, "exe")
            p.StartInfo.Verb = "runas"
            p.StartInfo.Arguments = ""
            p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            p.StartInfo.UseShellExecute = True
            p.Start()

            ' After the launch, End stops this configurator at once, so nothing after it in this
            ' handler runs.
            Application.DoEvents()

            'Finaliza o processo
            End

        Catch ex As Exception
            ' Error messages are shown as information boxes with the exception text appended.
            MsgBox("Ocorrência de restrição - Configuração Cad - " & ex.Message, vbInformation, "Restrição de configuração")

        Finally
            ' Hides the info label after an Exit Sub or a handled error.
            lblInfo.Visible = False
            lblInfo.Refresh()
            Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' End terminates the whole process immediately rather than just closing this form.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        End
    End Sub

    ''' <summary>
    ''' Runs before the form is shown, so the release buttons reflect the registry from the start.
    ''' </summary>
    Private Sub frmConfigureCad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Carrega as informações dos Acad's instalados na máquina do usuário
        ValidateInfoCurrent()
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when the button is unchecked, so this runs on both changes. It
    ''' disables 2021 to 2024 regardless of whether those releases are installed.
    ''' </summary>
    Private Sub rdo32_CheckedChanged(sender As Object, e As EventArgs) Handles rdo32.CheckedChanged
        'Desabilita as versões do Autocad que não rodam em 32 bits
        Disable32Bits()
    End Sub

    ''' <summary>
    ''' Enables 2021 to 2024 even if ValidateInfoCurrent did not find them in the registry.
    ''' </summary>
    Private Sub rdo64_CheckedChanged(sender As Object, e As EventArgs) Handles rdo64.CheckedChanged
        'Habilita as versões do Autocad que não rodam em 32 bits
        Enable64Bits()
    End Sub


    ''' <summary>
    ''' On a 32-bit OS it forces the 32-bit mode first. It then lists the subkey names of the
    ''' current user's CAD key and enables the button and label of each recognised release,
    ''' colouring the label blue. Returns False with a message if anything fails, including a
    ''' missing CAD key, in which case no release is enabled.
    ''' </summary>
    Public Function ValidateInfoCurrent() As Boolean

        Try

            'Desabilitando o 32 bits por Default
            If Not Eh64Bits() Then
                ' If this changes the value, the CheckedChanged handler runs Disable32Bits at
                ' once; the loop below can still re-enable 2021 to 2024 when their subkeys are
                ' present.
                rdo32.Checked = True
                rdo32.Enabled = True
            End If

            'Inicializa as variaveis
            Dim RegistrySource As String = "SOFTWARE\Autodesk\AutoCAD"
            ' When the key does not exist this returns Nothing and GetSubKeyNames raises an
            ' exception, which the handler below turns into the message and False.
            Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistrySource, True)
            Dim RegistryInfo As String() = reg.GetSubKeyNames()
            reg.Close()
            Dim IdCad As Integer = 0

            'Percorre o registro de sistema para definir quais versões do Autocad estão instaladas
            For Each SubKey As String In RegistryInfo

                'Recupera o valor destas instalações
                Select Case SubKey.ToString.ToLower
                    ' Both sides are lower-cased, so the case used in the registry does not
                    ' matter; e.g. "r22.0" enables 2018. Some releases accept both the short and
                    ' the ".0" form.
                    Case "R19.1".ToLower
                        rdoCad2014.Enabled = True
                        lbl14.Enabled = True
                        lbl14.ForeColor = Color.Blue
                    Case "R20.0".ToLower, "R20".ToLower
                        rdoCad2015.Enabled = True
                        lbl15.Enabled = True
                        lbl15.ForeColor = Color.Blue
                    Case "R20.1".ToLower
                        rdoCad2016.Enabled = True
                        lbl16.Enabled = True
                        lbl16.ForeColor = Color.Blue
                    Case "R21.0".ToLower, "R21".ToLower
                        rdoCad2017.Enabled = True
                        lbl17.Enabled = True
                        lbl17.ForeColor = Color.Blue
                    Case "R22".ToLower, "R22.0".ToLower
                        rdoCad2018.Enabled = True
                        lbl18.Enabled = True
                        lbl18.ForeColor = Color.Blue
                    Case "R23".ToLower, "R23.0".ToLower
                        rdoCad2019.Enabled = True
                        lbl19.Enabled = True
                        lbl19.ForeColor = Color.Blue
                    Case "R23.1".ToLower
                        rdoCad2020.Enabled = True
                        lbl20.Enabled = True
                        lbl20.ForeColor = Color.Blue
                    Case "R24.0".ToLower
                        rdoCad2021.Enabled = True
                        lbl21.Enabled = True
                        lbl21.ForeColor = Color.Blue
                    Case "R24.1".ToLower
                        rdoCad2022.Enabled = True
                        lbl22.Enabled = True
                        lbl22.ForeColor = Color.Blue
                    Case "R24.2".ToLower
                        rdoCad2023.Enabled = True
                        lbl23.Enabled = True
                        lbl23.ForeColor = Color.Blue
                    Case "R24.3".ToLower
                        rdoCad2024.Enabled = True
                        lbl24.Enabled = True
                        lbl24.ForeColor = Color.Blue
                End Select

                IdCad += 1

            Next

            ' True means the key was read, even if no release was recognised.
            Return True

        Catch ex As Exception
            MsgBox("Ocorrência de restrição ao verificar as versões de CAD instaladas na máquina - " & ex.Message,
                   vbInformation, "Restrição de verificação")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Counterpart to Disable32Bits; it changes only the Enabled state, not the label colour.
    ''' </summary>
    Private Sub Enable64Bits()
        rdoCad2021.Enabled = True
        lbl21.Enabled = True
        rdoCad2022.Enabled = True
        lbl22.Enabled = True
        rdoCad2023.Enabled = True
        lbl23.Enabled = True
        rdoCad2024.Enabled = True
        lbl24.Enabled = True
    End Sub

    ''' <summary>
    ''' Leaves any checked state as it is; only Enabled changes.
    ''' </summary>
    Private Sub Disable32Bits()
        rdoCad2021.Enabled = False
        lbl21.Enabled = False
        rdoCad2022.Enabled = False
        lbl22.Enabled = False
        rdoCad2023.Enabled = False
        lbl23.Enabled = False
        rdoCad2024.Enabled = False
        lbl24.Enabled = False
    End Sub

    'Identifica qual o tipo de sistema operacional exato
    Public Function Eh64Bits() As Boolean
        ' Reports the operating system, not whether this process runs as 64-bit.
        If Environment.Is64BitOperatingSystem Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' NameProcess holds process names separated by "|", each looked up by GetProcessesByName. The
    ''' user is asked once for every running instance; Yes kills it, No stops both loops and returns
    ''' False. Returns True when nothing is running. Any exception, such as a kill being refused,
    ''' returns False, so btnSelect_Click stops.
    ''' </summary>
    Public Function KillAllProcess() As Boolean

        Try
            Dim KillProcess As Boolean = True
            Dim NomesProcesso As Object = My.Settings.NameProcess.ToString.Split("|")

            'Após coloque uma varredura em todos os processos de CAD efetuados no computador
            For Each NomeProcesso As String In NomesProcesso
                For Each Process As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName(NomeProcesso)
                    If MsgBox("A aplicação CAD está sendo utilizada em sua máquina. Deseja finalizar o sistema para que possa ser feita a configuração ?" & vbCr &
                              "ATENÇÃO : Caso selecione 'SIM', os dados não salvos no sistema serão perdidos.", vbYesNo, "Aplicação aberta") = vbNo Then
                        ' Exit For leaves only the inner loop; the test after it leaves the outer
                        ' one.
                        KillProcess = False : Exit For
                    Else : Process.Kill() : KillProcess = True
                    End If
                Next
                If Not KillProcess Then Exit For
            Next

            Return KillProcess

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' For the checked release it reads the CadRegisterNNN path from the settings file; when the
    ''' entry is empty it stores the default path and uses that. Only if that path already exists
    ''' under the current user hive does it create the product subkey and write DESCRIPTION,
    ''' LOADCTRLS, LOADER and MANAGED. It returns Object holding True, or False after showing a
    ''' message.
    ''' </summary>
    Public Function GALRAVAN_RegCADApplications()

        Try
            'Inicializações
            Dim CadVersaoRegistro As String = "2016"

            Dim SrcInit As String = Diretorio & My.Settings.FileIniApp
            Dim AenginePruduct As String = Galravan_GetCfg("Configuration", "GalravanProduct", SrcInit).ToString.ToLower

            Dim VersaoCadChave As String = ""
            Dim CadSubLevel As String = ""
            Dim CadKeyVersion As String = ""

            'Efetua a configuração do Cad no registro de acordo com a seleção de versão
            If rdoCad2014.Checked Then CadVersaoRegistro = "2014"

            ' E.g. 2014 checked with CadRegister191 empty: the default path is stored and used, so
            ' a later DeleteInitial can find the same path.
            If rdoCad2014.Checked Then

                If Galravan_GetCfg("RegistryCad", "CadRegister191", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister191", "SOFTWARE\Autodesk\AutoCAD\R19.1\ACAD-D001:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R19.1\ACAD-D001:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister191", SrcInit).ToString
                End If

            End If

            If rdoCad2015.Checked Then

                'Define a versão de chave para o CAD 2015
                CadVersaoRegistro = "2015"

                If Galravan_GetCfg("RegistryCad", "CadRegister200", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister200", "SOFTWARE\Autodesk\AutoCAD\R20.0\ACAD-E001:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R20.0\ACAD-E001:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister200", SrcInit).ToString
                End If

            End If

            If rdoCad2016.Checked Then

                'Define a versão de chave para o CAD 2016
                CadVersaoRegistro = "2016"

                If Galravan_GetCfg("RegistryCad", "CadRegister201", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister201", "SOFTWARE\Autodesk\AutoCAD\R20.1\ACAD-F001:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R20.1\ACAD-F001:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister201", SrcInit).ToString
                End If

            End If

            If rdoCad2017.Checked Then

                'Define a versão de chave para o CAD 2017
                CadVersaoRegistro = "2017"

                If Galravan_GetCfg("RegistryCad", "CadRegister210", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister210", "SOFTWARE\Autodesk\AutoCAD\R21.0\ACAD-0001:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R21.0\ACAD-0001:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister210", SrcInit).ToString
                End If

            End If

            If rdoCad2018.Checked Then

                'Define a versão de chave para o CAD 2018
                CadVersaoRegistro = "2018"

                If Galravan_GetCfg("RegistryCad", "CadRegister220", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister220", "SOFTWARE\Autodesk\AutoCAD\R22.0\ACAD-1001:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R22.0\ACAD-1001:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister220", SrcInit).ToString
                End If

            End If

            If rdoCad2019.Checked Then

                'Define a versão de chave para o CAD 2019
                CadVersaoRegistro = "2019"

                If Galravan_GetCfg("RegistryCad", "CadRegister230", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister230", "SOFTWARE\Autodesk\AutoCAD\R23.0\ACAD-2001:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R23.0\ACAD-2001:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister230", SrcInit).ToString
                End If

            End If

            If rdoCad2020.Checked Then

                'Define a versão de chave para o CAD 2020
                CadVersaoRegistro = "2020"

                If Galravan_GetCfg("RegistryCad", "CadRegister231", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister231", "SOFTWARE\Autodesk\AutoCAD\R23.1\ACAD-3001:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R23.1\ACAD-3001:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister231", SrcInit).ToString
                End If

            End If

            If rdoCad2021.Checked Then

                'Define a versão de chave para o CAD 2021
                CadVersaoRegistro = "2021"

                If Galravan_GetCfg("RegistryCad", "CadRegister240", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister240", "SOFTWARE\Autodesk\AutoCAD\R24.0\ACAD-4101:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R24.0\ACAD-4101:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister240", SrcInit).ToString
                End If

            End If

            If rdoCad2022.Checked Then

                'Define a versão de chave para o CAD 2022
                CadVersaoRegistro = "2022"

                If Galravan_GetCfg("RegistryCad", "CadRegister241", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister241", "SOFTWARE\Autodesk\AutoCAD\R24.1\ACAD-5101:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R24.1\ACAD-5101:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister241", SrcInit).ToString
                End If

            End If

            If rdoCad2023.Checked Then

                'Define a versão de chave para o CAD 2023
                CadVersaoRegistro = "2023"

                If Galravan_GetCfg("RegistryCad", "CadRegister242", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister242", "SOFTWARE\Autodesk\AutoCAD\R24.2\ACAD-6101:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R24.2\ACAD-6101:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister242", SrcInit).ToString
                End If

            End If


            If rdoCad2024.Checked Then

                'Define a versão de chave para o CAD 2024
                CadVersaoRegistro = "2024"

                If Galravan_GetCfg("RegistryCad", "CadRegister243", SrcInit).ToString = "" Then
                    Galravan_SetCfg("RegistryCad", "CadRegister243", "SOFTWARE\Autodesk\AutoCAD\R24.3\ACAD-7101:409\Applications\", SrcInit)
                    VersaoCadChave = "SOFTWARE\Autodesk\AutoCAD\R24.3\ACAD-7101:409\Applications\"
                Else
                    VersaoCadChave = Galravan_GetCfg("RegistryCad", "CadRegister243", SrcInit).ToString
                End If

            End If

            'Executa a criação das permissões no sistema do usuário

            If Registry.CurrentUser.OpenSubKey(VersaoCadChave) IsNot Nothing Then
                ' Reached only when the release's Applications key already exists; otherwise the
                ' settings may have been updated but no registry value is written.
                Dim LoadCtrlsValue As Integer = 14 ' Código para AutoCAD 2010/11/12/13/14/15/16
                Dim ManagedValue As Integer = 1  ' Código para C++ e NET

                ' A missing or non-numeric entry gets the default written back; a numeric one such
                ' as "14" is converted to Integer and used.
                If Not IsNumeric(Galravan_GetCfg("RegistryCad", "LoadCtrLsValue", SrcInit).ToString) Then
                    Galravan_SetCfg("RegistryCad", "LoadCtrLsValue", LoadCtrlsValue, SrcInit)
                Else
                    LoadCtrlsValue = Galravan_GetCfg("RegistryCad", "LoadCtrLsValue", SrcInit)
                End If

                If Not IsNumeric(Galravan_GetCfg("RegistryCad", "ManagedValue", SrcInit).ToString) Then
                    Galravan_SetCfg("RegistryCad", "ManagedValue", ManagedValue, SrcInit)
                Else
                    ManagedValue = Galravan_GetCfg("RegistryCad", "ManagedValue", SrcInit)
                End If

                ' Creates the product subkey only when absent; the key returned by CreateSubKey is
                ' closed straight away because it is reopened below.
                Using KeyExists As RegistryKey = Registry.CurrentUser.OpenSubKey(VersaoCadChave & AenginePruduct.Replace(" ", "").Trim)
                    If KeyExists Is Nothing Then Registry.CurrentUser.CreateSubKey(VersaoCadChave & AenginePruduct.Replace(" ", "").Trim).Close()
                End Using

                'Define qual o nome do diretório correto para esta localização do produto
                Dim regKey = Registry.CurrentUser.OpenSubKey(VersaoCadChave & AenginePruduct.Replace(" ", "").Trim, RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.FullControl)
                regKey.SetValue("DESCRIPTION", AenginePruduct, RegistryValueKind.String)
                regKey.SetValue("LOADCTRLS", LoadCtrlsValue, RegistryValueKind.DWord)
                ' Points at the install folder plus FrameWorkName, the file the CAD is to load
                ' from this entry.
                regKey.SetValue("LOADER", Diretorio & My.Settings.FrameWorkName, RegistryValueKind.String)
                regKey.SetValue("MANAGED", ManagedValue, RegistryValueKind.DWord)
                regKey.Close()
            End If

            ' True also when the Applications key was absent and nothing was written to the
            ' registry.
            Return True

        Catch ex As Exception
            MsgBox("Ocorrência de restrição ao carregar as configurações de registro do CAD - " & ex.Message, vbInformation, "Restrição de registros")
            Return False
        End Try

    End Function

#End Region

End Class
