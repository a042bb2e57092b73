' Sets up configuration, a shared database connection and the interactive form, and supplies the
' range lookups used in sizing. Main_Renamed is the startup sequence: it sets gbInitiate, opens
' Conn through OpenConn, resolves directories, reads the drawing and project ID from DrateVio.cfg
' with Galravan_GetCfg, checks that the database file exists, loads messages and shows frmTubInter
' modally. TubulacaoSub, CaixasSubterraneas and CalculaCabo each scan a DataTable of inclusive
' PTOINI..PTOFIM ranges. They return values from the first row whose range holds the given point
' count, writing them through ByRef parameters. Trata_Keypress and Valida_Numericos filter typed
' characters, and the module-level DataTables and paths are shared program-wide state.
Option Explicit On

Imports Library_ObviNix
Imports System.Data.SqlClient
Imports System.Data
Imports Galravan.Library.Db

Module APPLICATION_Library
    ''' <summary>
    ''' SWP_NOMOVE and SWP_NOSIZE are the SetWindowPos flags that keep a window's current position
    ''' and size.
    ''' </summary>
    Public Const SWP_NOMOVE As Int16 = &H2S
    Public Const SWP_NOSIZE As Int16 = 1

    Public Const FLAGS As Boolean = SWP_NOMOVE Or SWP_NOSIZE

    ''' <summary>
    ''' HWND_TOPMOST and HWND_NOTOPMOST are the SetWindowPos insert-after values that move a window
    ''' into or out of the topmost z-order.
    ''' </summary>
    Public Const HWND_TOPMOST As Int16 = -1
    Public Const HWND_NOTOPMOST As Int16 = -2


    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Public TIPOEDIF As Int16
    Public gsApwrDBDirectory As String
    ''' <summary>
    ''' These tables are created empty when the module is first touched, so code can read Rows.Count
    ''' on them without a null check.
    ''' </summary>
    Public TabContAptos As New DataTable
    Public TabTubSub As New DataTable
    Public TabCaixaSub As New DataTable
    Public TabCaixaDis As New DataTable
    Public TabTipoCabo As New DataTable
    Public TabCaboInterno As New DataTable
    Public TabQuantPtos As New DataTable
    Public TabTrecho As New DataTable
    Public RecSet_GlobalBase As New DataTable
    Public TabAeleQuantPtos As New DataTable
    Public TabAeleContaAptos As New DataTable

    Public GridContaAptos As New DataTable
    ''' <summary>
    ''' One connection is shared by the whole program, and OpenConn replaces it with whatever the
    ''' library opens.
    ''' </summary>
    Public Conn As New OleDb.OleDbConnection

    Public Cancela As Boolean

    Public NomProj As String
    Public gsCApp As String
    Public gsCProjectID As String
    Public IDProj As Double
    Public DiretorioBD As String
    Public DiretorioCorrente As String
    Public gbCalcSecao_Class As Boolean
    Public gbInitiate As Boolean

    Public Const SecaoCFG As String = "DIMENSIONAMENTO"
    Public Const MaxSql As Int16 = 10

    Public Repos As Boolean
    Public Msg As Boolean
    Public DesenhoAtual As String
    Public frm_TubInter As frmTubInter

    ''' <summary>
    ''' WritePrivateProfileString returns zero on failure, so the result is True only for a nonzero
    ''' return. An exception shows a message and returns False.
    ''' </summary>
    Public Function Galravan_SetCfg(ByVal sAppName As String, _
                                ByVal sKeyName As String, _
                                ByVal sSetting As String, _
                                ByVal sFileName As String) As Boolean
        Try

            Dim lValueSize As Integer
            Dim lValueNeeded As Integer
            Dim sAux As String

            lValueSize = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

            If lValueSize = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Galravan_SetCfg = False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' There is no declared return type, so the result is an Object that holds the string read, or
    ''' "" after an error.
    ''' </summary>
    Public Function Galravan_GetCfg(ByVal sAppName As String, _
                             ByVal sKeyName As String, _
                             ByVal sFileName As String)
        Try
            Dim lValueSize As Integer
            Dim lValueNeeded As Integer
            Dim sAux As String
            Dim sDefault As String = ""

            ' The 260-character buffer is filled by GetPrivateProfileString, whose return value is
            ' the count of characters copied, and Mid keeps exactly that many. For a value "42"
            ' the call returns 2 and the result is "42". A missing key copies the empty default,
            ' giving "".
            sAux = Space(260)
            lValueSize = Len(sAux)

            lValueNeeded = GetPrivateProfileString(sAppName, sKeyName, sDefault, sAux, lValueSize, sFileName)

            Return Mid(sAux, 1, lValueNeeded)

        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Galravan_GetCfg = ""
        Finally

        End Try

    End Function

    ''' <summary>
    ''' The connection comes from the library with TypeDb "APOWER" and is stored in the shared Conn.
    ''' The same object is returned, so callers may ignore the result, as Main_Renamed does.
    ''' </summary>
    Public Function OpenConn()
        Dim Objacess As New Galravan.Library.Db.LibraryConnection

        With Objacess
            .TypeDb = "APOWER"
            Conn = .Galravan_OpenConnectionDB()
        End With

        Objacess = Nothing

        OpenConn = Conn

    End Function

    ''' <summary>
    ''' A character is rejected by setting KeyChar to Chr(0), which keeps it out of the control. The
    ''' function always returns True, so callers act on e, not on the result.
    ''' </summary>
    Public Function Trata_Keypress(ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                                   Optional ByVal EhMoeda As Boolean = False, _
                                   Optional ByVal PermitePonto As Boolean = True, _
                                   Optional ByVal PermiteVirgula As Boolean = True, _
                                   Optional ByRef PermiteTracoBarra As Boolean = True, _
                                   Optional ByVal EhCPF As Boolean = False, _
                                   Optional ByVal PermiteEnter As Boolean = False) As Boolean

        With e
            ' A key whose hash code equals 524296 bypasses every filter below, while all other
            ' keys go through the checks in order.
            If Not .KeyChar.GetHashCode.Equals(524296) Then
                If Not PermiteEnter Then
                    If .KeyChar.GetHashCode.Equals(851981) Then .KeyChar = Chr(0)
                End If
                If Not PermitePonto Then
                    If .KeyChar = "." Then .KeyChar = Chr(0)
                End If


                ' An apostrophe is removed whatever options are passed.
                If .KeyChar = "'" Then .KeyChar = Chr(0)

                If Not PermiteTracoBarra Then
                    If .KeyChar = "-" Or .KeyChar = "/" Or .KeyChar = "\" Or .KeyChar = "_" Then .KeyChar = Chr(0)
                End If
                If Not PermiteVirgula Then
                    If .KeyChar = "," Then .KeyChar = Chr(0)
                End If
                ' Currency mode keeps only digits, '.' and ','. A '.' already cleared above stays
                ' cleared, because Chr(0) is not numeric.
                If EhMoeda Then
                    If Not Valida_Numericos(.KeyChar, , EhMoeda) Then .KeyChar = Chr(0)
                End If
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' While ValidaPontoVirgula is True, '.' and ',' return True whether or not EhMoeda is set,
    ''' since both branches test the same thing. Any other character returns the result of
    ''' IsNumeric, so "7" gives True and "a" gives False.
    ''' </summary>
    Public Function Valida_Numericos(ByVal Caracter As String, Optional ByVal txt As System.Windows.Forms.TextBox = Nothing, Optional ByVal EhMoeda As Boolean = False, _
                                     Optional ByVal ValidaPontoVirgula As Boolean = True) As Boolean
        If ValidaPontoVirgula Then
            If EhMoeda Then
                If Caracter = "." Or Caracter = "," Then
                    Return True
                End If
            Else
                If Caracter = "." Or Caracter = "," Then
                    Return True
                End If
            End If
        End If
        If Not IsNumeric(Caracter) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' CodeApplication is read from IniApp.ini in the GetAppInstall() folder and passed to
    ''' KeyWindows. The result is True only when the returned text equals the fixed expected value.
    ''' A mismatch or any runtime error shows a critical message and returns False.
    ''' </summary>
    Public Function Initialize() As Boolean
        On Error GoTo ErrBox

        Dim CFG As String = Galravan_GetCfg("Configuration", "CodeApplication", GetAppInstall() & "IniApp.ini")

        Dim oValidate As New LibraryValidation

        Dim sValidate As String = oValidate.KeyWindows(CFG)

        With oValidate

            Initialize = True
            If sValidate <> "HHH211" Then
                MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", MsgBoxStyle.Critical, "Aplicação não configurada")
                Initialize = False
            End If
        End With

        oValidate = Nothing
        Exit Function
ErrBox:
        MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido : Description - " & Err.Description, MsgBoxStyle.Critical, "Componentes inválidos")
        Initialize = False

    End Function

    Sub Main_Renamed()
        On Error GoTo Erro

        Dim aux As String
        Dim aux_acess As String
        Dim dirfam(22) As String
        Dim DirBase As String
        Dim DirBase_oracle As String
        Dim pathntq As String
        Dim nomentq As String
        Dim DirApl As String
        Dim PathPrj As String
        Dim vtipo As String


        gbInitiate = True 'Validação para acessar apenas pelo apower

        ' The connection is opened before any directory or file check, so Conn is already set even
        ' if a later step raises.
        OpenConn()


        aux = APWR_Library.APWR_sGetInstallationDirectory

        ' A trailing backslash lets file names be appended directly, so "C:\App" plus DrateVio.cfg
        ' gives "C:\App\DrateVio.cfg".
        If Microsoft.VisualBasic.Right$(aux, 1) <> "\" Then
            aux = aux & "\"
        End If

        DiretorioCorrente = APWR_Library.APWR_sGetProjectAppDirectory

        ' DiretorioBD is the full path of APower.mdb inside the folder that GetAppInstall returns.
        DiretorioBD = APWR_Library.APWR_sGetDataBaseDirectory() & gsArquivoBD

        ' DesenhoAtual and IDProj both come from the AppData section of DrateVio.cfg. The "0"
        ' prefix lets an empty project ID convert to 0, and "15" becomes "015", which is 15.
        DesenhoAtual = Trim(Galravan_GetCfg("AppData", "AENGEDWG", aux & "DrateVio.cfg"))

        'Recupera o ID do Projeto corrente
        IDProj = CDbl("0" & Trim(Galravan_GetCfg("AppData", "AENGEPROJID", aux & "DrateVio.cfg")))
        'Inicializa as variaveis globais

        ' Trabalha com a verificacao de existencia do banco de dados

        Dim nomefile As String = Dir(DiretorioBD)

        ' Dir returns an empty string when no file matches the path, so a missing database raises
        ' error -10 and jumps to Erro.
        If nomefile = vbNullString Then
            Err.Raise(-10, , APWR_sGetMsgRsc("6159"))
        End If

        ' Carrega o arquivo de mensagens
        APWR_LoadResourceMessage()

        ' ShowDialog blocks until the form closes, and the reference is cleared afterwards.
        frm_TubInter = New frmTubInter
        frm_TubInter.ShowDialog()
        frm_TubInter = Nothing

        Exit Sub
Erro:
        ' Any error raised during startup ends it here and is reported with code "0501".
        GALRAVAN_ShowError(Err, "0501 - " & aux_acess, True)
    End Sub

    ''' <summary>
    ''' Zero points skip the scan. Otherwise the first row whose inclusive PTOINI..PTOFIM range
    ''' holds nropto supplies DNOM and QUANTELE, with blank cells giving 0. With rows 1–10 and
    ''' 11–20, nropto 12 reads the second row.
    ''' </summary>
    Public Sub TubulacaoSub(ByRef Rs As DataTable, ByRef nropto As Double, ByRef diametro As Double, ByRef quant As Double)
        Dim Ponto As Double
        Dim rec As DataRow

        On Error GoTo Erro
        If nropto = 0 Then

        Else
            With Rs
                If .Rows.Count > 0 Then
                    For Each rec In .Rows
                        If nropto >= rec("PTOINI") Then
                            If nropto <= rec("PTOFIM") Then
                                If Not rec("DNOM").ToString.Trim = "" Then
                                    diametro = rec("DNOM")
                                Else
                                    diametro = 0
                                End If

                                If Not rec("QUANTELE").ToString.Trim = "" Then
                                    quant = rec("QUANTELE")
                                Else
                                    quant = 0
                                End If
                                Exit Sub
                            End If
                        End If
                    Next
                End If
            End With
        End If

        ' This point is reached when nropto is zero or no range matches, and both outputs are
        ' reset to 0.
        quant = 0
        diametro = 0
        Exit Sub
Erro:
        ' After an error, the outputs keep whatever values were written before the failure.
        GALRAVAN_ShowError(Err, "3708", False)
    End Sub

    ''' <summary>
    ''' The first row whose range holds nropto supplies TIPOC, and an unmatched count gives "".
    ''' </summary>
    Public Sub CaixasSubterraneas(ByRef Rs As DataTable, ByRef nropto As Double, ByRef tipo As String)
        Dim Ponto As Double
        Dim rec As DataRow

        On Error GoTo Erro
        With Rs
            If .Rows.Count > 0 Then
                For Each rec In .Rows
                    ' Rows whose bounds are not numeric are skipped, so a blank or text bound is
                    ' never compared with the point count.
                    If IsNumeric(rec("PTOINI")) And IsNumeric(rec("PTOFIM")) Then
                        If nropto >= rec("PTOINI") Then
                            If nropto <= rec("PTOFIM") Then
                                If Not rec("TIPOC").ToString.Trim = "" Then
                                    tipo = rec("TIPOC")
                                Else
                                    ' Assigning 0 to the String gives "0", so a blank TIPOC is
                                    ' distinguishable from no match, which gives "".
                                    tipo = 0
                                End If
                                Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        End With

        tipo = ""
        Exit Sub
Erro:
        GALRAVAN_ShowError(Err, "3709", False)
    End Sub

    ''' <summary>
    ''' Two-step lookup. The inclusive PTOINI..PTOFIM range that holds nroptos gives the pair count
    ''' as text (ALT1). That count then selects DESC_CABO, DIAMETRO and COMPR in rsTipo. A blank
    ''' ALT1 sets "-1" and returns at once, leaving the other outputs untouched. If no range
    ''' matches (a section with no points), NroPares is blank and so are the other outputs.
    ''' </summary>
    Public Sub CalculaCabo(ByRef Rs As DataTable, ByRef rsTipo As DataTable, ByRef nroptos As Double, ByRef Designacao As String, ByRef diametroex As Double, ByRef NroPares As String, ByRef ComprBobina As Double)
        Dim Ponto As Double
        Dim rec As DataRow
        Dim rec1 As DataRow

        On Error GoTo Erro

        ' NroPares is cleared first, so when no range matches it stays blank.
        NroPares = ""
        With Rs
            If .Rows.Count > 0 Then
                For Each rec In .Rows
                    If nroptos >= rec("PTOINI") Then
                        If nroptos <= rec("PTOFIM") Then
                            If Not rec("ALT1").ToString.Trim = "" Then
                                NroPares = rec("ALT1")
                            Else
                                NroPares = "-1"
                                Exit Sub
                            End If
                            ' Exit For keeps the first matching range, and any later overlapping
                            ' range is ignored.
                            Exit For
                        End If
                    End If
                Next

            Else

                ' An empty Rs stores 0 as the text "0", so the lookup below searches for NROPARES
                ' = 0.
                NroPares = 0
            End If
        End With

        With rsTipo


            ' An empty rsTipo leaves Designacao, diametroex and ComprBobina unchanged.
            If .Rows.Count > 0 Then
                If NroPares = "FIOS FI" Or NroPares = "" Then
                    Designacao = ""
                    diametroex = 0
                    ComprBobina = 0
                    Exit Sub
                End If

                ' The filter is built from the numeric value, so "25" gives "NROPARES = 25", and
                ' only the first selected row is used. Text that CDbl cannot convert raises an
                ' error and jumps to Erro.
                If .Select("NROPARES = " & CDbl(NroPares) & "").Length > 0 Then
                    rec1 = .Select("NROPARES = " & CDbl(NroPares) & "")(0)
                    If Not rec1("DESC_CABO").ToString.Trim = "" Then
                        Designacao = rec1("DESC_CABO")
                    Else
                        Designacao = ""
                    End If

                    If Not rec1("DIAMETRO").ToString.Trim = "" Then
                        diametroex = rec1("DIAMETRO")
                    Else
                        diametroex = 0
                    End If

                    If Not rec1("COMPR").ToString.Trim = "" Then
                        ComprBobina = rec1("COMPR")
                    Else
                        ComprBobina = 0
                    End If
                Else
                    Designacao = ""
                    diametroex = 0
                    ComprBobina = 0
                End If

            End If
        End With

        Exit Sub
Erro:
        GALRAVAN_ShowError(Err, "3711", False)
    End Sub

End Module
