Option Strict Off
Option Explicit On


''' <summary>
''' Conexao, projeto corrente e tabelas em memoria do calculo de pontos telefonicos da edificacao.
''' </summary>
Module APPLICATION_Library

    ''' <summary>
    ''' Opened by OpenConn during Main_Renamed and kept here for the rest of the module's code to
    ''' use.
    ''' </summary>
    Public Conn As OleDb.OleDbConnection
    Public IDProj As Double
    Public TabQuantPtos As New DataTable
    Public TabContAptos As New DataTable
    Public frm_CalcPtos As frmCalcPtos

    ''' <summary>
    ''' Returns True whether or not the help file exists; the viewer opens only when it does.
    ''' </summary>
    Public Function CallHelp()
        Dim HelpFile As String = GetAppInstall() & "apwr.chm"
        If My.Computer.FileSystem.FileExists(HelpFile) Then Help.ShowHelp(Nothing, HelpFile)
        CallHelp = True
    End Function

    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        ' The buffer holds 260 characters. The API returns the count it copied, so Mid keeps just
        ' the value, and a missing key gives an empty string.
        Dim sAux As String = Space(260)
        Dim iLen As Integer = GetPrivateProfileString(sAppName, sKeyName, "", sAux, Len(sAux), sFileName)
        Galravan_GetCfg = Mid(sAux, 1, iLen)
    End Function

    Public Function OpenConn()
        Dim Objacess As New Galravan.Library.Db.LibraryConnection
        Objacess.TypeDb = "APOWER"
        Conn = Objacess.Galravan_OpenConnectionDB()
        OpenConn = Conn
    End Function

    Public Function Initialize() As Boolean
        On Error GoTo ErrBox
        Dim oValidate As New LibraryValidation
        ' True only when KeyWindows maps the configured CodeApplication to the fixed code. Any
        ' error while reading or checking goes to ErrBox, which also returns False.
        Initialize = (oValidate.KeyWindows(Galravan_GetCfg("Configuration", "CodeApplication", GetAppInstall() & "IniApp.ini")) = "HHH211")
        If Not Initialize Then MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", MsgBoxStyle.Critical, "Aplicação não configurada")
        Exit Function
ErrBox:
        MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido : Description - " & Err.Description, MsgBoxStyle.Critical, "Componentes inválidos")
        Initialize = False
    End Function

    Sub Main_Renamed()
        On Error GoTo Erro

        OpenConn()
        ' The "0" prefix turns a blank or missing value into 0 instead of a conversion error: ""
        ' becomes "0" and gives 0, while "42" becomes "042" and gives 42.
        IDProj = CDbl("0" & Trim(Galravan_GetCfg("AppData", "AENGEPROJID", APWR_Library.APWR_sGetInstallationDirectory() & "DrateVio.cfg")))
        APWR_LoadResourceMessage()

        frm_CalcPtos = New frmCalcPtos
        frm_CalcPtos.ShowDialog()
        frm_CalcPtos = Nothing
        Exit Sub
Erro:
        GALRAVAN_ShowError(Err, "0501", True)
    End Sub

End Module
