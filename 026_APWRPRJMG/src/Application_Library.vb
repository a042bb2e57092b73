Option Strict Off
Option Explicit On

''' <summary>
''' Variaveis e rotinas de uso geral do gerenciador de projetos: pasta dos projetos, conexao com o banco
''' Galravan, projeto e desenho correntes e dados da aplicacao.
''' </summary>
Module Application_Library

    Public Const mVar_NameApplication As String = "APWRPRJMG"
    Public Const mVar_NameOwner As String = "Dratevio"

    Public frm_GerProjetos As frmGerProjetos
    Public frm_Renomear As frmRenomear

    Public ConnGalravan As OleDb.OleDbConnection
    ''' <summary>
    ''' Install folder, which always ends with a backslash, used as the base path for the
    ''' configuration files read below.
    ''' </summary>
    Public Diretorio As String
    Public ProjetoAtual As String
    Public DesenhoAtual As String
    Public GalravanProj As String
    Public TypeGalravanApp As String
    Public VersionGalravan As String

    ''' <summary>
    ''' Fills the global project, drawing and application values before opening the connection and
    ''' the modal form. Nothing here traps errors, so a failure reaches the caller.
    ''' </summary>
    Sub Main_Renamed()
        Diretorio = Component_Library.GetAppInstall()
        ProjetoAtual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & "DrateVio.cfg")
        DesenhoAtual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & "DrateVio.cfg")
        TypeGalravanApp = Galravan_GetCfg("Configuration", "GalravanApplication", Diretorio & My.Settings.FileDratevioIni)
        ' Holds the same value as TypeGalravanApp.
        GalravanProj = TypeGalravanApp
        ' The appended "_" makes sure Split yields at least two parts, so index 1 always exists.
        ' For example, "ABC_7" gives "7", and "ABC" gives "".
        VersionGalravan = (Galravan_GetCfg("Configuration", "CodeApplication", Diretorio & My.Settings.FileDratevioIni) & "_").Split("_")(1)

        Dim db As New Galravan.Library.Db.LibraryConnection
        db.TypeDb = "GALRAVAN_"
        ConnGalravan = db.Galravan_OpenConnectionDB

        frm_GerProjetos = New frmGerProjetos
        frm_GerProjetos.ShowDialog()
    End Sub

    Public Function CallHelp()
        Dim HelpFile As String = Component_Library.GetAppInstall() & "apwr.chm"
        If My.Computer.FileSystem.FileExists(HelpFile) Then Help.ShowHelp(Nothing, HelpFile)
        CallHelp = True
    End Function

    ''' <summary>
    ''' GetPrivateProfileString returns the number of characters it copied into the 260-space
    ''' buffer, and Mid keeps only those. A missing key therefore gives "", and longer values come
    ''' back cut to the buffer size.
    ''' </summary>
    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        Dim sSetting As String = Space(260)
        Dim iLen As Integer = GetPrivateProfileString(sAppName, sKeyName, "", sSetting, Len(sSetting), sFileName)
        Galravan_GetCfg = Mid(sSetting, 1, iLen)
    End Function

End Module
