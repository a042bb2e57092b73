' Starts the application and holds shared helpers. Main_Renamed opens the database connection,
' checks that the database file exists, loads the current project fields from DrateVio.cfg into
' public variables through InicialParametros, and then shows frmDif modally. Galravan_GetCfg and
' Galravan_SetCfg wrap the Win32 private-profile functions that every cfg and ini read here goes
' through. APWR_sGetMsgRsc turns resource ids into message text using the handle loaded in
' APWR_Library. The other functions select text, check that a TextBox holds a number, and round
' values.
Option Strict Off
Option Explicit On
Module Application_Library
Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
'*************************************************************************************************************************************
'OBJETIVO : Fazer declaraçõe  de procedures, funcoes e conjunto de variaveis de uso geral na Aplicação
'*************************************************************************************************************************************

Public gsApwrDBDirectory As String
' Variaveis de instâncias de form.
Public frm_Dif As frmDif
Public frm_Imp As frmImp
'
' Handle do resource de mensagens da Aplicação
'
Private lResourceMsg As Integer
'
' variavel utilizada para manipular o tipo de navegador de diagramas
'
Public gsTipoNav_Class As String
''' <summary>
''' Set by OpenConn. It stays Nothing when OpenConn fails.
''' </summary>
Public Conn As OleDb.OleDbConnection
Public ConnGALRAVAN As OleDb.OleDbConnection

Private PathAPWR  As String
Private PathGalravan As String
Private PathDraw  As String
Private PathGalravanMDB As String
''' <summary>
''' IDTactual, NPagTactual, ProjTactual and DrawTactual are filled from DrateVio.cfg by
''' GetFieldsProject_Atual.
''' </summary>
Public IDTactual As Short
Public NPagTactual As Short
Public ProjTactual As String
Public DrawTactual As String
Public DrawAnt As String
Public DrawProx As String
Public NPagAnterior As Short
Public NPagProximo As Short
Public CodPagAnterior As Short
Public CodPagProximo As Short

Private CODPRI_PAG As Double
Private CODULT_PAG As Double
Private DRAWPRI_PAG As String
Private DRAWULT_PAG As String
Private NroPAGPRI_PAG As Short
Private QUANTPAG_PROJ As Short
Private NroPAGULT_PAG As Short

Private CODPROX_PAG As Double
Private CODANT_PAG As Double
Private DRAWPROX_PAG As String
Private DRAWANT_PAG As String
Private NroPAGPROX_PAG As Short
Private NroPAGANT_PAG As Short
Public Function CallHelp()
    Dim HelpFile As String
    
    HelpFile = GALRAVAN_Library.GetAppInstall() & "apwr.chm"
 
    ' When apwr.chm is missing, nothing is shown and no error is raised.
    If My.Computer.FileSystem.FileExists(HelpFile) Then
        Help.ShowHelp(Nothing, HelpFile)
    End If
End Function
Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
    Dim lRet As Integer
    Galravan_SetCfg = True
    On Error GoTo galravan_SetCfg_Err
    ' WritePrivateProfileString returns 0 on failure, which becomes False. An exception shows a
    ' message and also returns False.
    lRet = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
    If lRet = 0 Then
       Galravan_SetCfg = False
       Exit Function
    End If
    Exit Function
galravan_SetCfg_Err:
    MsgBox("Erro ao setar as informações do Cfg !", vbInformation, "Galravan Error")
    Galravan_SetCfg = False
    Exit Function
End Function
Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
On Error GoTo galravan_GetCfg_Err
Dim lLen As Integer
Dim size As Integer
Dim lres As String
Dim sbuff As String
lres = ""
' 260-character buffer with "" as the default, so a missing key or section gives lLen 0 and an
' empty result. Longer values are cut to fit the buffer.
sbuff = Space(260)
size = Len(sbuff)
lLen = GetPrivateProfileString(sAppName, sKeyName, lres, sbuff, size, sFileName)
' lLen is the number of characters copied. Taking only those drops the space padding, so "PID"
' comes back as "PID" rather than a 260-character string.
Galravan_GetCfg = Mid(sbuff, 1, lLen)
Exit Function

galravan_GetCfg_Err:
    MsgBox("Erro ao consultar as informações cadastradas no Cf", vbInformation, "Galravan Error")
    Galravan_GetCfg = ""
    Exit Function
End Function
Public Function Initialize() As Boolean
    On Error GoTo Err_Sistem
    Dim ACTUAL_DIR As String
    Dim objDb As Library_ObviNix.LibraryValidation

    ACTUAL_DIR = Galravan_GetCfg("Configuration", "CodeApplication", GetAppInstall & "IniApp.ini")
    objDb = New Library_ObviNix.LibraryValidation
    ' Returns True only when KeyWindows, given the CodeApplication value from IniApp.ini, answers
    ' with the expected code. Any exception shows its description and returns False.
    If objDb.KeyWindows(ACTUAL_DIR) <> "HHH211" Then
        MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", vbCritical, "Aplicação não configurada")
        Initialize = False
    Else
        Initialize = True
    End If
    objDb = Nothing
Exit Function
Err_Sistem:
    MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido : Description - " & Err.Description, vbCritical, "Componentes inválidos")
    Initialize = False
End Function
Sub Main_Renamed()

  On Error GoTo TrateErro_Main_Renamed
  
  Dim strFileName   As String
  
  ' Essa funcao deveria ser inicialmente chamada, antes de qualquer rotina
  ' que utilize as bibliotecas Galravan.
  If Not Application_Library.OpenConn() Then Exit Sub
  
  
  ' Relies on APWR_sGetDataBaseDirectory ending with a backslash, for example "C:\Galravan\" plus
  ' "APower.mdb".
  gsApwrDBDirectory = APWR_sGetDataBaseDirectory & APWR_LIBRARY.gsArquivoBD
    
  strFileName = Dir(gsApwrDBDirectory, FileAttribute.Normal)
  ' Dir returns "" when the file is absent. Error -10, whose text comes from resource 62027, makes
  ' the handler exit without showing the form.
  If strFileName = "" Then Err.Raise(-10, , APWR_sGetMsgRsc(62027))

  ' Must run before frmDif opens, because it fills the public project fields.
  Call Application_Library.InicialParametros()
  
  frm_Dif = New frmDif
  frm_Dif.ShowDialog()
  Exit Sub

TrateErro_Main_Renamed:
    MsgBox(Err.Description)
    If Err.Number = -10 Then Exit Sub
    ' Any error other than -10 is shown and then skipped, and execution continues at the next
    ' statement.
    Resume Next
End Sub

Function OpenConn() As Boolean
On Error GoTo Err_Connect
'       Abrir Conexao com Banco de dados
    Dim db As Galravan.Library.Db.LibraryConnection
    db = New Galravan.Library.Db.LibraryConnection
    With db
        .TypeDb = "APOWER"
        ' TypeDb "APOWER" is set before Galravan_OpenConnectionDB is called, and the connection it
        ' returns is kept in Conn. Any exception returns False, which stops Main_Renamed.
        Conn = .Galravan_OpenConnectionDB
    End With
    db = Nothing
    
    
    
  OpenConn = True
Exit Function

Err_Connect:
    MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, vbInformation, "Erro")
    OpenConn = False
    Exit Function
End Function

Function CreateErr(ByRef ErrNro As Double, ByRef ErrDesc As String)
    On Error GoTo TrataErro_CreateErr
  
    MsgBox("Ocorrência de erro : " & ErrNro & " - " & ErrDesc, vbInformation + vbOKOnly, "Erro")
    ' The result is True after the message is shown. If the message itself fails, the result is
    ' left unset.
    CreateErr = True
    
    Exit Function
    
TrataErro_CreateErr:
    MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, vbInformation + vbOKOnly, "Erro")
    
    Exit Function
End Function

''' <summary>
''' PathGalravan must be set before GetFieldsProject_Atual, which builds the DrateVio.cfg path from it.
''' </summary>
Function InicialParametros()
    PathAPWR = GetAppInstall
    ' Both paths are the install directory, and GetFieldsProject_Atual builds the DrateVio.cfg
    ' path from PathGalravan.
    PathGalravan = GetAppInstall
    PathGalravanMDB = PathGalravan & "galravan.mdb"
    GetFieldsProject_Atual()
    
    InicialParametros = True
End Function
Function GetFieldsProject_Atual()
    On Error GoTo Error_GetField
        Dim ResultPath As String
    Dim ResultGalravan As String
    Dim ProjAtual As String
    Dim DrawAtual As String
    
    ProjAtual = Galravan_GetCfg("AppData", "AENGEPROJ", PathGalravan & "DrateVio.cfg")
    DrawAtual = Galravan_GetCfg("AppData", "AENGEDWG", PathGalravan & "DrateVio.cfg")
    ResultPath = Galravan_GetCfg("AppData", "AENGEPATH", PathGalravan & "DrateVio.cfg")
    ' The text is converted implicitly to Short. An empty or non-numeric AENGEPROJID raises a
    ' conversion error, CreateErr shows it, and Resume Next continues with IDTactual unchanged.
    IDTactual = Galravan_GetCfg("AppData", "AENGEPROJID", PathGalravan & "DrateVio.cfg")
    
    ' AENGENPAG is checked for "" first, so a missing page number becomes 0 instead of a
    ' conversion error. A value of "3" gives 3.
    If Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg") <> "" Then
        NPagTactual = Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg")
    Else
        NPagTactual = 0
    End If
    
    ProjTactual = ProjAtual
    DrawTactual = DrawAtual
    
    
    GetFieldsProject_Atual = True

    Exit Function

Error_GetField:
    Call CreateErr(Err.Number, Err.Description)
    Resume Next

End Function

Function FocusTXT(ByRef txt As System.Windows.Forms.TextBox)
    With txt
         .SelectionStart = 0
         ' Selects the whole text so the next keystroke replaces it. Focus below does the same.
         .SelectionLength = Len(.Text)
     End With
    FocusTXT = True
End Function

Function SomenteNumeros(ByRef txt As System.Windows.Forms.TextBox) As Boolean
 
    SomenteNumeros = False
    ' An empty box counts as valid and returns True.
    If txt.Text = "" Then
     SomenteNumeros = True
     GoTo SaindoN
    End If
    
    If IsNumeric(txt.Text) = False Then
       MsgBox("Informe somente valores numéricos para o campo !", MsgBoxStyle.Information, "Somente números")
       ' Leaves before SaindoN, so non-numeric text such as "12a" returns False after the message.
       Exit Function
    End If
SaindoN:
    
  SomenteNumeros = True
    
End Function
Function Arredonda(ByRef nValor As Double, ByRef nDigitos As Short) As Double

    ' Rounds half up to nDigitos decimals. For 1.25 with 1 digit, Int(12.5 + 0.5) / 10 gives 1.3.
    ' For -1.25, Int(-12) / 10 gives -1.2, because halves move toward positive infinity.
    Arredonda = Int((nValor * (10 ^ nDigitos)) + 0.5) / (10 ^ nDigitos)

End Function
Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
    Dim sString As String
    Dim nLen As Short
    Dim lAux As Short
    
    On Error GoTo TrateErro_APWR_sGetMsgRsc
    
    nLen = 256
    sString = Space(nLen)
    ' The handle that APWR_LoadResourceMessage sets.
    lAux = LoadString(APWR_Library.lResourceMsg, iId, sString, nLen)
    
    If lAux Then
        APWR_sGetMsgRsc = Trim(sString)
        APWR_sGetMsgRsc = Mid((APWR_sGetMsgRsc), 1, (Len(APWR_sGetMsgRsc) - 1))
    Else
        APWR_sGetMsgRsc = ""
    End If
    
    Exit Function
    
TrateErro_APWR_sGetMsgRsc:
    
    GALRAVAN_ShowError(Err.Number, "1316", True)
    
End Function

Public Function Focus(ByRef txt As System.Windows.Forms.TextBox)
    With txt
         .SelectionStart = 0
         .SelectionLength = Len(.Text)
     End With
    Focus = True
End Function

Public Function EhNumero(ByRef txt As System.Windows.Forms.TextBox) As Boolean
    EhNumero = True
    If txt.Text = "" Then
        ' ok valor aberto
        Exit Function
        Else
            ' Non-numeric text shows a message, clears the box and returns False. Empty text keeps
            ' True.
            If Not IsNumeric(txt.Text) Then
                MsgBox("Informe somente números para o campo !", MsgBoxStyle.Information, "Campo inválido")
                EhNumero = False
               txt.Text = ""
              
            End If
    End If
    
End Function
End Module
