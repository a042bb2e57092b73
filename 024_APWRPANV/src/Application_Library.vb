Option Strict Off
Option Explicit On
''' <summary>
''' Set only when APWR_sGetProjectID returns a non-empty string, which is converted implicitly to
''' Short; otherwise it keeps its current value, which starts at 0.
''' </summary>
Module Application_Library
'*************************************************************************************************************************************
'OBJETIVO : Variaveis e rotinas de uso geral do calculo do nivel de protecao (conexao, projeto corrente, abertura do formulario)
'*************************************************************************************************************************************

Public Conn As OleDb.OleDbConnection
Public IDTactual As Short
Public frm_Calculo As frmCalculo

''' <summary>
''' Shows frmCalculo modally only after OpenConn succeeds. Any error shows its description and then
''' Resume Next carries on at the following statement.
''' </summary>
Sub Main_Renamed()
    On Error GoTo TrateErro_Main_Renamed

    If Not OpenConn() Then Exit Sub
    ' APWR_sGetProjectID is called twice here: once for the empty check and once for the value
    ' that is assigned.
    If APWR_sGetProjectID() <> "" Then IDTactual = APWR_sGetProjectID()

    frm_Calculo = New frmCalculo
    frm_Calculo.ShowDialog()
    Exit Sub

TrateErro_Main_Renamed:
    MsgBox(Err.Description)
    Resume Next
End Sub

''' <summary>
''' Returns True only if Galravan_OpenConnectionDB returns without raising an error. The connection
''' is kept in the module-level Conn for the other code to use.
''' </summary>
Function OpenConn() As Boolean
On Error GoTo Err_Connect
    Dim db As New Galravan.Library.Db.LibraryConnection
    db.TypeDb = "APOWER"
    Conn = db.Galravan_OpenConnectionDB
    OpenConn = True
Exit Function

Err_Connect:
    MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, vbInformation, "Erro")
    OpenConn = False
End Function

''' <summary>
''' Reads the CodeApplication key from IniApp.ini in the install folder, passes it to KeyWindows and
''' compares the result with a fixed string. Any mismatch or error returns False after showing a
''' message.
''' </summary>
Function Initialize() As Boolean
    On Error GoTo Err_Sistem
    Dim objDb As New Library_ObviNix.LibraryValidation
    Initialize = (objDb.KeyWindows(Galravan_GetCfg("Configuration", "CodeApplication", GALRAVAN_Library.GetAppInstall & "IniApp.ini")) = "HHH211")
    If Not Initialize Then MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", vbCritical, "Aplicação não configurada")
Exit Function
Err_Sistem:
    MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido : Description - " & Err.Description, vbCritical, "Componentes inválidos")
    Initialize = False
End Function

''' <summary>
''' The help file opens only if apwr.chm exists; the function returns True either way.
''' </summary>
Function CallHelp()
    Dim HelpFile As String = GALRAVAN_Library.GetAppInstall() & "apwr.chm"
    If My.Computer.FileSystem.FileExists(HelpFile) Then Help.ShowHelp(Nothing, HelpFile)
    CallHelp = True
End Function

Function CreateErr(ByRef ErrNro As Double, ByRef ErrDesc As String)
    MsgBox("Ocorrência de erro : " & ErrNro & " - " & ErrDesc, vbInformation + vbOKOnly, "Erro")
    CreateErr = True
End Function

''' <summary>
''' Rounds half-up: nValor 1.26 with 1 digit gives Int(12.6 + 0.5) = 13, so 1.3. Because Int floors,
''' -1.25 gives Int(-12.5 + 0.5) = -12, so -1.2.
''' </summary>
Function Arredonda(ByRef nValor As Double, ByRef nDigitos As Short) As Double
    Arredonda = Int((nValor * (10 ^ nDigitos)) + 0.5) / (10 ^ nDigitos)
End Function

''' <summary>
''' Bloqueia o caractere digitado (KeyChar = Chr(0)) conforme o que o campo aceita; o apostrofo nunca passa.
''' </summary>
Function Trata_Keypress(ByVal e As KeyPressEventArgs, Optional ByVal EhMoeda As Boolean = False, Optional ByVal PermitePonto As Boolean = True, Optional ByVal PermiteVirgula As Boolean = True, Optional ByRef PermiteTracoBarra As Boolean = True, Optional ByVal EhCPF As Boolean = False, Optional ByVal PermiteEnter As Boolean = False) As Boolean
    Dim c As Char = e.KeyChar
    If c = ControlChars.Back Then Return True
    ' The checks are ORed, so any one rule blocks the key. With EhMoeda True and PermitePonto
    ' False, a dot is still blocked even though the currency rule accepts it.
    If (c = ControlChars.Cr And Not PermiteEnter) Or c = "'"c Or (c = "."c And Not PermitePonto) Or (c = ","c And Not PermiteVirgula) _
       Or ("-/\_".Contains(c) And Not PermiteTracoBarra) Or (EhMoeda And Not (Char.IsDigit(c) Or c = "."c Or c = ","c)) Then
        e.KeyChar = ChrW(0)
    End If
    ' Always returns True; the only effect callers see is the changed e.KeyChar.
    Return True
End Function

End Module
