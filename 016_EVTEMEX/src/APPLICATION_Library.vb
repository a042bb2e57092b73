' Holds the application's shared state, its start-up sequence and keyboard helpers for form
' controls. Main_Renamed opens both database connections through OpenConn and loads the message
' resources. It then fills the directory and project globals from DrateVio.cfg in the installation
' directory, checks that APower.mdb exists and shows frmConfig modally. CDialogApwrCfg.DoModal
' sets its own globals before calling Main_Renamed. AutoComplete, Trata_KeyDown and Trata_Keypress
' work only by changing the key event arguments they receive.
Imports System.Data.OleDb
Imports Galravan.Library
Imports Galravan.Library.Db
Imports Galravan.Library.Component

Module APPLICATION_Library


    'Nomes  de  Arquivos
    Public FileIniApp As String = "IniApp.ini"

    'Diretórios Comuns 
    Public DiretorioCorrente, DiretorioBD, DiretorioGeral, ModoLayCor As String

    'Parametros 
    Public DesenhoAtual, ProjetoAtual As String
    ''' <summary>
    ''' Set from the bInitialForm argument of CDialogApwrCfg.DoModal before Main_Renamed runs.
    ''' </summary>
    Public gbFormInicial_Class As Boolean
    ''' <summary>
    ''' Backing store for CDialogApwrCfg.m_bApowerDraft, so all instances of that class share one
    ''' value.
    ''' </summary>
    Public gbApowerDraft_Class As Boolean
    Public gsAcadVersion As String
    Public giMaxLenLayer As Short


    Public PathBase As String
    Public gsDBPasswordAPWR As String
    Public tabAELEBASE As New DataTable

    Public tabGalravanDes As New DataTable
    Public tabAeleCEBr As New DataTable
    Public tabGalravanDef As New DataTable
    Public IdTactual As Short
    Public CorSelecionada As Object
    Public PicCorSelecionada As PictureBox

    ''' <summary>
    ''' Filled by OpenConn: Conn for the "APOWER" database type, ConnGalravan for the type named by
    ''' TGalravan in Iniapp.ini.
    ''' </summary>
    Public Conn As OleDbConnection
    Public ConnGalravan As OleDbConnection

    Public frm_Layers As frmLayers
    Public frm_Portas As frmPortas
    Public frm_Cores As frmCores
    Public frm_Desenho As frmDesenho
    Public frm_Paredes As frmParedes
    Public frm_TipoLinha As frmTipoLinha
    Public frm_Tomadas As frmTomadas
    Public frm_Janelas As frmJanelas
    Public frm_Parametros As frmParametros
    Public frm_Config As frmConfig

    ''' <summary>
    ''' AcadApp holds whatever CDialogApwrCfg.DoModal receives; through the loader LISP function
    ''' that is the active AutoCAD document.
    ''' </summary>
    Public AcadApp, AcadColorCAD As Object
    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOSIZE As Short = 1
    Public Const FLAGS = True
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2


    ''' <summary>
    ''' Shows the number passed in with the current Err object's description, then returns True.
    ''' </summary>
    Function CreateErr(ByRef nro As Double, ByRef descr As String)
        MsgBox("Ocorrência de erro : " & nro & " - " & Err.Description, _
        MsgBoxStyle.Information, "Erro")
        Return True
    End Function

    ''' <summary>
    ''' Opens both connections and stores them in Conn and ConnGalravan, but only Conn is returned.
    ''' </summary>
    Function OpenConn()

        ' The TGalravan value selects the database type for the second connection; an empty value
        ' gets the default below, which is also saved.
        Dim strTipoCfg As String = GALRAVAN_Library.Galravan_GetCfg("Configuration", "TGalravan", GALRAVAN_Library.GetAppInstall() & "Iniapp.ini")

        If strTipoCfg = "" Then ' Ainda não foi criado no INI
            strTipoCfg = "GALRAVAN_"
            ' Writing the default back means later runs read "GALRAVAN_" from the file instead of
            ' falling through here again.
            GALRAVAN_Library.Galravan_SetCfg("Configuration", "TGalravan", strTipoCfg, GALRAVAN_Library.GetAppInstall() & "Iniapp.ini")
        End If

        Dim oLibraryConnection As New LibraryConnection

        ' One LibraryConnection opens both connections, and TypeDb must be set before each
        ' Galravan_OpenConnectionDB call: the first call opens "APOWER", the second the configured
        ' type.
        With oLibraryConnection
            .TypeDb = "APOWER"
            Conn = CType(.Galravan_OpenConnectionDB, OleDbConnection)

            .TypeDb = strTipoCfg
            ConnGalravan = .Galravan_OpenConnectionDB
        End With
        oLibraryConnection = Nothing

        Return Conn

    End Function





    Function GetIdAtual() As String
        Return GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGEPROJID", GALRAVAN_Library.GetAppInstall & "Dratevio.cfg")
    End Function

    Sub Main_Renamed()
        Dim nId As Integer
        Dim sMessage As String
        Dim sDratevioPath As String
        Dim sAPwrCFG As String
        Dim sArq As String
        Dim sConn As String


        ' Any failure below, including the raised missing-database error, jumps to Trata_Erro,
        ' which reports it and ends the sub without showing frmConfig.
        On Error GoTo Trata_Erro

        'Abre a conexao default
        OpenConn()

        'Carrega o arquivo de mensagens.
        ' Loads the message DLL that APWR_sGetMsgRsc reads from.
        APWR_Library.APWR_LoadResourceMessage()
        nId = "2113"
        sMessage = APWR_Library.APWR_sGetMsgRsc(nId)

        sDratevioPath = APWR_Library.APWR_sGetInstallationDirectory
        ' Adds a trailing backslash so the appended file names form paths, e.g. "X" becomes "X\"
        ' and the config path "X\DrateVio.cfg".
        If Strings.Right$(sDratevioPath, 1) <> "\" Then
            sDratevioPath = sDratevioPath & "\"
        End If

        sAPwrCFG = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGECAPP", sDratevioPath & "DrateVio.cfg")

        DiretorioGeral = sDratevioPath
        gsAcadVersion = APWR_Library.APWR_sGetAcadVersion()
        DesenhoAtual = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGEDWG", sDratevioPath & "DrateVio.cfg")
        ProjetoAtual = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGEPROJ", sDratevioPath & "DrateVio.cfg")

        'DIRETORIO CORRENTE DO PROJETO
        DiretorioCorrente = APWR_Library.APWR_sGetProjectAppDirectory()

        'DIRETORIO BASE DE DADOS
        DiretorioBD = APWR_Library.APWR_sGetDataBaseDirectory & "APower.mdb"

        ' Dir returns an empty string when the file is absent, which becomes error -10001 carrying
        ' the text of resource message 2112.
        sArq = Dir(DiretorioBD)
        If sArq = "" Then
            nId = "2112"
            Err.Raise(-10001, , APWR_Library.APWR_sGetMsgRsc(nId))
        End If

        ' Shown modally only after every global above is set; the reference is dropped once the
        ' dialog closes.
        frm_Config = New frmConfig
        frm_Config.ShowDialog()
        frm_Config = Nothing

        Exit Sub

Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), " - APower.mdb", True)

    End Sub

    ''' <summary>
    ''' Works out the text the combo would hold after this key, selects the first item starting with
    ''' it and highlights the untyped remainder. Returns True only when a match was found and the
    ''' key consumed.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As ComboBox, ByVal e As KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean
        'Adaptado do ComboAB02.mdb (Circular Simetrica CSimetrica_Acad.ClassPMontagem)

        Select Case e.KeyChar.GetHashCode
            Case 851981, 196611
                Return False
        End Select
        Dim strSearch As String
        ' Backspace at position 0 or 1 clears the text. Otherwise one character is dropped: from
        ' the end with no selection, or just before the selection start, e.g. SelectionStart 3 in
        ' "Parede" gives "Pa".
        If e.KeyChar = ChrW(8) Then
            If cb.SelectionStart <= 1 Then
                cb.Text = ""
                Return False
            End If
            If cb.SelectionLength = 0 Then
                strSearch = cb.Text.Substring(0, cb.Text.Length - 1)
            Else
                strSearch = cb.Text.Substring(0, cb.SelectionStart - 1)
            End If
        Else
            ' A selected tail is replaced by the typed key, e.g. text "Parede" with SelectionStart
            ' 2 and key "r" searches for "Par".
            If cb.SelectionLength = 0 Then
                strSearch = cb.Text & e.KeyChar
            Else
                strSearch = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
            End If
        End If
        Dim intIdx As Integer = -1
        intIdx = cb.FindString(strSearch)
        If intIdx <> -1 Then
            ' The caret goes after the typed part and the rest is selected, so the next key
            ' overwrites the suggestion; Handled keeps the key from being inserted again.
            cb.SelectedText = ""
            cb.SelectedIndex = intIdx
            cb.SelectionStart = strSearch.Length
            cb.SelectionLength = cb.Text.Length
            e.Handled = True
            Return True
        Else
            ' With no match, blnLimitToList swallows the key, otherwise the ComboBox handles it; a
            ' given TxtC is cleared in both cases.
            If blnLimitToList = True Then
                e.Handled = True
            Else
                e.Handled = False
                'nop desabilita o keyhandler e deixa o comportamento nativo
            End If
            If Not TxtC Is System.DBNull.Value And Not TxtC Is Nothing Then
                TxtC.Text = ""
            End If
            Return False
        End If
    End Function

    Function Trata_KeyDown(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Delete Then e.SuppressKeyPress = True
        Return True
    End Function

    ''' <summary>
    ''' Blanks each disallowed key by setting e.KeyChar to Nothing (character 0). Filters run in
    ''' order, so a '.' already removed by PermitePonto fails the currency check too. Always returns
    ''' True.
    ''' </summary>
    Function Trata_Keypress(ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                            Optional ByVal EhMoeda As Boolean = False, _
                            Optional ByVal PermitePonto As Boolean = True, _
                            Optional ByVal PermiteVirgula As Boolean = True, _
            Optional ByRef PermiteTracoBarra As Boolean = True, Optional ByVal EhCPF As Boolean = False, _
            Optional ByVal PermiteEnter As Boolean = False) As Boolean
        Dim bOK As Boolean

        ' The key with hash code 524296 skips every filter below.
        If Not e.KeyChar.GetHashCode.Equals(524296) Then
            If Not PermiteEnter Then
                If e.KeyChar.GetHashCode.Equals(851981) Then 'Enter 
                    e.KeyChar = Nothing
                End If
            End If
            If Not PermitePonto Then
                If e.KeyChar = "." Then
                    e.KeyChar = Nothing
                End If
            End If

            ' Apostrophes are removed whatever the options are.
            If e.KeyChar = "'" Then
                e.KeyChar = Nothing
            End If

            If Not PermiteTracoBarra Then
                If e.KeyChar = "-" Or e.KeyChar = "/" Or e.KeyChar = "\" Or e.KeyChar = "_" Then
                    e.KeyChar = Nothing
                End If
            End If
            If Not PermiteVirgula Then
                If e.KeyChar = "," Then
                    e.KeyChar = Nothing
                End If
            End If

            ' For currency input only digits, '.' and ',' survive, because ValidaPontoVirgula is
            ' passed as True.
            If EhMoeda Then

                bOK = APPLICATION_Library.Valida_Numericos(e.KeyChar, , EhMoeda, True)
                If Not bOK Then
                    e.KeyChar = Nothing
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True for '.' or ',' when ValidaPontoVirgula is set, whatever EhMoeda is; otherwise
    ''' IsNumeric decides, e.g. "7" gives True and "a" False.
    ''' </summary>
    Function Valida_Numericos(ByVal Caracter As String, Optional ByVal txt As TextBox = Nothing, Optional ByVal EhMoeda As Boolean = False, Optional ByVal ValidaPontoVirgula As Boolean = True) As Boolean
        Dim tt As TextBox
        tt = txt
        If ValidaPontoVirgula Then
            If EhMoeda Then
                If Caracter = "." Or Caracter = "," Then Return True
            Else
                If Caracter = "." Or Caracter = "," Then Return True
            End If
        End If
        If Not IsNumeric(Caracter) Then
            Return False
        Else
            Return True
        End If
    End Function


End Module
