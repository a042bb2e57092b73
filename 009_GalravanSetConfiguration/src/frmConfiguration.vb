Imports System.IO
Imports System.Security.AccessControl

Public Class frmConfiguration

    '
    ' Funções para trabalhar com o arquivo INI
    '

    'O parâmetro "lpSectionName" é o cabeçalho do arquivo *sem* os
    'colchetes ou de qualquer outro indicador. Deve ser colocada,
    'com aspas, a string comprida como cabeçalho. Não há exemplos disto.

    'lpKeyName é a string da chave para obter. *Não* inclua o sinal "=".

    'lpDefault é o valor que será retornado caso a sub não encontre
    'o valor "chave/seção". Não deixe isto vazio. Ou, por exemplo,
    'se não houver arquivo. Caso lpDefault = "", lpReturnedString será = "".

    'lpReturnedString é a string que será retornada. Depois de
    'usar as funções abaixo, esta string será automaticamente truncada.

    'nSize é o tamanho da string retornada (lpReturnedString)

    'lpFileName é o path do arquivo. P.ex.: "C:\Meu Diretório\Arquivo.ini"



    'API
    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" _
            (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long

    Private NameFile_IniApp As String = "IniApp.ini" ' Nome do arquivo de configuração a ser manipulado
    Private Diretorio As String = GetAppInstall() ' Diretório da aplicação
    Public Reg_Sofware_HKEY_LOCAL_MACHINE As String = "YOUR-SOFTWARE-REGISTRATION-KEY"


    Public Declare Function GetSystemMenu Lib "User" _
    (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Public Declare Function ModifyMenu Lib "User" _
                      (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As VariantType) As Integer


    Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Dim lRetVal As Integer

        Try

            lRetVal = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            If lRetVal = 0 Then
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


    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        Try
            Dim sDefault As String = ""          'Caso a sub não encontre o valor "chave/seção", ela irá retornar este. P.ex.:
            'chave: "Processador", seção: "Setup", valor a ser obt: 1. Chave/seção não existe. ele retorna: "0"
            Dim sRetorno As String = Space(260)  'O que será retornado
            Dim lNumCaracteresEncontrados As Integer                'Se achar o valor, retorna o número de caracteres.
            Dim lTamanhoMaxString As Integer        'Tamanho máximo da string.
            '
            lTamanhoMaxString = Len(sRetorno)
            lNumCaracteresEncontrados = GetPrivateProfileString(sAppName, sKeyName, sDefault, sRetorno, lTamanhoMaxString, sFileName)
            '
            ' Truncamento da String
            '----------------------
            Dim TextoTuncado As String = Mid(sRetorno, 1, lNumCaracteresEncontrados)
            Galravan_GetCfg = TextoTuncado
            Exit Function
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Galravan_GetCfg = ""
            Exit Function
        Finally

        End Try
    End Function
    Function GetInfoMachine()

        txtNameMachine.Text = My.Computer.Name.ToString
        txtNameUser.Text = Environment.UserName.ToString
        txtDiretorio.Text = GetAppInstall()

        ' Identificando a aplicação instalada
        Dim sApp As String = Gartetor_GetCfg("Configuration", "GalravanApplication", Diretorio & NameFile_IniApp).ToString
        If sApp = "AHID" Then
            txtSoftware.Text = "AUTOHIDRO - Versão " & Gartetor_GetCfg("Configuration", "CadVersion", Diretorio & NameFile_IniApp)
        ElseIf sApp = "APWR" Then
            txtSoftware.Text = "AUTOPOWER - Versão " & Gartetor_GetCfg("Configuration", "CadVersion", Diretorio & NameFile_IniApp)
        Else
            txtSoftware.Text = "Applications CAD - Versão " & Gartetor_GetCfg("Configuration", "CadVersion", Diretorio & NameFile_IniApp)
        End If

        txtVersion.Text = "App Version Number - " & Gartetor_GetCfg("Configuration", "VerAp", Diretorio & NameFile_IniApp)
        Return True
    End Function

    Function ReStartApplication(Optional ByVal EhAdministrador As Byte = 1)
        Dim nomeArquivo As String
        Try
            Dim p As New Process()
            nomeArquivo = ""
            nomeArquivo = Gartetor_GetCfg("Configuration", "GalravanApplication", GetAppInstall() & "IniApp.ini")
            If String.IsNullOrEmpty(nomeArquivo) OrElse nomeArquivo.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
                Throw New ArgumentException("GalravanApplication")
            End If
            p.StartInfo.FileName = GetAppInstall() & nomeArquivo & ".exe"
            p.StartInfo.Verb = "runas"


            Select Case EhAdministrador
                Case 1
                    p.StartInfo.UseShellExecute = True
                Case Else
                    Shell(Chr(34) & GetAppInstall() & nomeArquivo & ".exe" & Chr(34), vbNormalFocus, False)
                    Return True
            End Select

            p.Start()
            Return True
        Catch ex As Exception
            MsgBox("A aplicação não pode ser reinicializada automaticamente. Alguma restrição do Windows pode ter sido implementada. Reinicie manualmente por favor !", MsgBoxStyle.Information, "Reiniciar aplicação")
            Return False
        End Try
    End Function

    Function SetPermission()
        Dim sDiretorio As String = GetAppInstall()

        Dim sEnd As String = Environment.UserDomainName & "\" & txtNameUser.Text
        Try

            ' // Aplicando permissão para o diretório
            Dim dDir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(sDiretorio)

            ' // Seleciona que ação o usuário poderá fazer (regras de acesso do Windows; fora dele valem as permissões da própria pasta)
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Dim dSecurity As DirectorySecurity = dDir.GetAccessControl()
                dSecurity.AddAccessRule(New FileSystemAccessRule(sEnd, FileSystemRights.Modify, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow))

                dDir.SetAccessControl(dSecurity)
            End If
            Galravan_SetCfg("Configuration", "UserCurrent", Environment.UserName.ToString, sDiretorio & "IniApp.ini")


        Catch ex As Exception
            MsgBox("Houve uma falha de permissão ao configurar os dados da máquina " & txtNameUser.Text & ". " & "Descrição : " + ex.Message, MsgBoxStyle.Information, "Erro")
            Try
                Galravan_SetCfg("Configuration", "UserCurrent", "usernotset", sDiretorio & "IniApp.ini")
            Catch ex2 As Exception
            End Try
            Return False

        End Try
    End Function

    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim StatusForm As New frmStatus
        StatusForm.Show()
        StatusForm.Visible = True
        StatusForm.Refresh()
        Application.DoEvents()


        Me.Visible = False

        Try
            GetInfoMachine()


            SetPermission()

            Dim EhAdm As Byte = 0
            EhAdm = Gartetor_GetCfg("Configuration", "EhAdministrador", GetAppInstall() & "IniApp.ini")
            Select Case EhAdm
                Case 1
                    ReStartApplication(1)
                Case Else
                    ReStartApplication(0)
            End Select

            End

        Catch ex As Exception
        Finally
            StatusForm.Dispose()
            StatusForm = Nothing

        End Try
        End
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        End
    End Sub

    Private Sub btnSetPermission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPermission.Click
        If SetPermission() = True Then
        End If
    End Sub

End Class
