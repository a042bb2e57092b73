''' <summary>
''' Sets up and launches the view dialog. Main_Renamed runs the startup sequence: it opens the
''' shared OleDb connection through OpenConn and reads the drawing and project id from DrateVio.cfg
''' into module-level globals. It then checks that the database file exists, loads the message
''' resource library and shows frmVisao modally. Initialize separately checks the application code
''' read from IniApp.ini. ConfiguraTxt_ValorValido marks invalid TextBox input by colour for the
''' forms.
''' </summary>
Module APPLICATION_Library
Public TabDadosVisao As New DataTable
Public Const SWP_NOMOVE As Short = 2
Public Const SWP_NOSIZE As Short = 1
Public Const FLAGS As Boolean = SWP_NOMOVE Or SWP_NOSIZE
Public Const HWND_TOPMOST As Short = -1
Public Const HWND_NOTOPMOST As Short = -2
Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
Public gsApwrDBDirectory As String
Public Cancela As Boolean
Public IDProj As Double, gsCApp As String, gsCProjectID As String, DiretorioBD As String, DiretorioCorrente As String
Public TabLentes As New DataTable
Public gbInitiate As Boolean
Public Const MaxSql As Short = 10
Public DesenhoAtual As String
Public RecSet_GlobalBase As New DataTable
''' <summary>
''' Replaced, not reused, each time OpenConn runs.
''' </summary>
Public Conn As New OleDb.OleDbConnection
Public TabAeleQuantPtos As New DataTable
Public TabAeleContaAptos As New DataTable
Public GridContaAptos As New DataTable

''' <summary>
''' Returns True on every path, so callers must read Txt.BackColor: LightCoral means invalid, White
''' means valid. With PermiteMaior1 False, "1.5" turns coral because it exceeds 1. A
''' ValMaximoPermitido of 0 means no upper limit, and that limit applies only while PermiteMaior1 is
''' True.
''' </summary>
Public Function ConfiguraTxt_ValorValido(ByVal Txt As TextBox, ByVal IsNumber As Boolean, Optional ByVal PermiteMaior1 As Boolean = True, Optional ByVal ValMaximoPermitido As Decimal = 0, Optional ByVal PermiteZero As Boolean = False) As Boolean
  ' Resetting to white first clears the mark left by an earlier failed check.
  Txt.BackColor = Color.White
  With Txt
    If IsNumber = True Then
      If IsNumeric(Txt.Text) = False Then
        Txt.BackColor = Color.LightCoral
      Else
        ' Exactly "0" exits here while still white. Without PermiteZero, the <= 0 test below marks
        ' zero as coral.
        If PermiteZero = True Then If Txt.Text = "0" Then Return True
        If Double.Parse(Txt.Text) <= 0 Then Txt.BackColor = Color.LightCoral
        If PermiteMaior1 = False Then
          If Decimal.Parse(Txt.Text) > 1 Then Txt.BackColor = Color.LightCoral
        ElseIf ValMaximoPermitido <> 0 Then
          If Decimal.Parse(Txt.Text) > ValMaximoPermitido Then Txt.BackColor = Color.LightCoral
        End If
      End If
    Else
      ' For text fields only blank or whitespace-only content is invalid.
      If Txt.Text.Trim = "" Then Txt.BackColor = Color.LightCoral
    End If
  End With
  Return True
End Function
''' <summary>
''' Returns True regardless of whether the library produced an open connection.
''' </summary>
Public Function OpenConn()
  Dim ConnectionBase As New Galravan.Library.Db.LibraryConnection
  With ConnectionBase
    .TypeDb = "APOWER"
    Conn = .Galravan_OpenConnectionDB()
  End With
  ConnectionBase = Nothing
  Return True
End Function
Public Function Initialize() As Boolean
  On Error GoTo ErrFunction
  Dim CodeApp As String = Galravan_GetCfg("Configuration", "CodeApplication", GALRAVAN_Library.GetAppInstall() & "IniApp.ini")
  Dim TestConsist As New Library_ObviNix.LibraryValidation
  ' The key derived from the configured application code must equal the fixed value below.
  ' Otherwise the user is warned and Initialize reports False.
  Dim Test As String = TestConsist.KeyWindows(CodeApp)
  Initialize = True
  If Test <> "HHH211" Then MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", MsgBoxStyle.Critical, "Aplicação não configurada") : Initialize = False
  TestConsist = Nothing
  Exit Function

' Any exception while reading the ini file or validating also yields False, with the error text
' shown.
ErrFunction:
  Initialize = False
  MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido : Description - " & Err.Description, MsgBoxStyle.Critical, "Componentes inválidos")
End Function
Public frm_Visao As frmVisao, frm_Imp As frmImp
''' <summary>
''' Order matters: connection, directories, drawing and project from DrateVio.cfg, database file
''' check, message library, then the dialog. Any error jumps to the handler and the dialog is not
''' shown.
''' </summary>
Public Sub Main_Renamed(ByVal ArrayObject As Object, ByVal CadApplication As Object)
  On Error GoTo ErrFunction
  Dim gsInstall As String
  ' Nothing in these files clears this flag again.
  gbInitiate = True
  'define a connection QM usuario - com nao conctar a usuario qm db, pode estar ocorrendo de aparece uma msg dizendo que a base APower quebrou
  OpenConn()
  Dim sInstall As String = APWR_sGetInstallationDirectory()
  Dim sAeleData(22) As String
  ' Ensures the trailing backslash before "DrateVio.cfg" is appended to form the path.
  If Right$(sInstall, 1) <> "\" Then sInstall = sInstall & "\"
  gsInstall = sInstall
  DiretorioCorrente = APWR_sGetProjectAppDirectory()
  DiretorioBD = APWR_sGetDataBaseDirectory() & "\" & "APower.mdb"
  DesenhoAtual = Trim(Galravan_GetCfg("AppData", "AENGEDWG", sInstall + "DrateVio.cfg"))
  ' IDProj is a Double, so a blank or non-numeric AENGEPROJID raises a conversion error that lands
  ' in the handler.
  IDProj = Trim(Galravan_GetCfg("AppData", "AENGEPROJID", sInstall + "DrateVio.cfg"))
  ' Dir returns an empty string when APower.mdb is absent, which aborts startup before the dialog.
  If Dir(DiretorioBD, FileAttribute.Normal) = "" Then
    Err.Raise(-10, , APWR_sGetMsgRsc("6159"))
  End If
  APWR_LoadResourceMessage()

  frm_Visao = New frmVisao
  With frm_Visao
    ' Only ArrayObject reaches the form; TopMost keeps it above the CAD window, and ShowDialog
    ' blocks until it closes.
    .ArrayObject = ArrayObject
    .TopMost = True
    .ShowDialog()
  End With
  Exit Sub
ErrFunction:
  GALRAVAN_ShowError(Err, "4059 - " & gsInstall, True)
End Sub

End Module
