' Holds the shared OleDb connection and lookup tables, reads and writes INI-style settings through
' the Windows profile-string API, checks the installation, and starts the program by resolving
' directories, project ID and drawing name before showing frmDimens modally. The cable, curvature,
' splice and clamp helpers each scan a DataTable for the first row whose point range or capacity
' covers a given count, then copy that row's columns into the TextBoxes they are given.
' Trata_Keypress and Valida_Numericos filter keystrokes for numeric fields. Main_Renamed calls
' OpenConn before anything else uses Conn. TabBrac and TabRaioC must hold rows before Bracadeira
' and RaioCurvatura run, otherwise those helpers only report an empty table.
Option Strict Off
Option Explicit On 

Imports APWRTELC.APWR_Library
Imports System.Data.OleDb
Imports Galravan.Library.Db
Imports Library_ObviNix

Module APPLICATION_Library

    ''' <summary>
    ''' Shared connection that OpenConn replaces; Main_Renamed calls OpenConn before any other
    ''' startup work.
    ''' </summary>
    Public Conn As New OleDb.OleDbConnection
    Public RecSet_GlobalBase As New DataTable
    Public TabAeleQuantPtos As New DataTable
    Public TabAeleContaAptos As New DataTable
    Public GridContaAptos As New DataTable

    ''' <summary>
    ''' Rows scanned by Bracadeira, matched on their PTOINI..PTOFIM range, with COD copied out.
    ''' </summary>
    Public TabBrac As New DataTable
    ''' <summary>
    ''' Rows scanned by RaioCurvatura, matched against CAPAC, with CI and CTP_APL copied out.
    ''' </summary>
    Public TabRaioC As New DataTable



    ''' <summary>
    ''' Writes one key under a section of an INI file. WritePrivateProfileString returns zero on
    ''' failure, and that zero maps to False. Any exception shows a message box and also yields
    ''' False.
    ''' </summary>
    Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Try
            Dim ls As Integer

            ls = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            If ls = 0 Then 'Não setou as informações
                Galravan_SetCfg = False
            Else
                Galravan_SetCfg = True
            End If
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Galravan Error")
            Galravan_SetCfg = False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Reads one key into a space-filled buffer of 260 characters. GetPrivateProfileString returns
    ''' the number of characters it copied, so Mid keeps only that prefix and drops the padding. A
    ''' missing key yields the empty default. Values longer than the buffer come back cut short.
    ''' There is no As clause, so the result is typed Object.
    ''' </summary>
    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        Try
            Dim ls_Default As String = ""
            Dim ls_ReturnedString As String
            Dim ln_nSize As Integer
            Dim ln_Return As Integer

            ls_ReturnedString = Space(260)
            ln_nSize = Len(ls_ReturnedString)
            ln_Return = GetPrivateProfileString(sAppName, sKeyName, ls_Default, ls_ReturnedString, ln_nSize, sFileName)
            Galravan_GetCfg = Mid(ls_ReturnedString, 1, ln_Return)
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Galravan Error")
            Galravan_GetCfg = ""
        Finally
        End Try
    End Function

    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOSIZE As Short = 1
    Public Const FLAGS As Boolean = SWP_NOMOVE Or SWP_NOSIZE
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2

    Public gsApwrDBDirectory As String
    Public frm_Dimens As frmDimens
    Public Cancela As Boolean
    Public gsCApp As String
    Public gsCProjectID As String
    Public IDProj As Double
    Public DiretorioBD As String
    Public DiretorioCorrente As String
    'Campos de calculo
    Public gbCalcSecao_Class As Boolean

    Public gbInitiate As Boolean
    Public Msg As Boolean

    Public DesenhoAtual As String

    ''' <summary>
    ''' Reads CodeApplication from IniApp.ini in the install folder and passes it to
    ''' LibraryValidation.KeyWindows. The installation is accepted only when the result equals the
    ''' fixed key. A mismatch or any runtime error shows a critical message and returns False.
    ''' </summary>
    Public Function Initialize() As Boolean
        On Error GoTo TrataErro
        Dim ls_codApp As String
        ls_codApp = Galravan_GetCfg("Configuration", "CodeApplication", GALRAVAN_Library.GetAppInstall & "IniApp.ini")
        Dim Keys_Application As New LibraryValidation
        Dim ls_KeyG As String
        ls_KeyG = Keys_Application.KeyWindows(ls_codApp)
        ' True is set before the check, so only the mismatch branch has to change it.
        Initialize = True
        If ls_KeyG <> "HHH211" Then
            MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", MsgBoxStyle.Critical, "Aplicação não configurada")
            Initialize = False
        End If
        Keys_Application = Nothing
        Exit Function

TrataErro:
        MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido" & " : Description - " & Err.Description, MsgBoxStyle.Critical, "Componentes inválidos")
        Initialize = False
    End Function

    ''' <summary>
    ''' Has LibraryConnection open the APOWER database, stores the connection in the shared Conn and
    ''' also returns it, so callers such as Main_Renamed can ignore the return value.
    ''' </summary>
    Public Function OpenConn()
        Dim ConnectDb As New Galravan.Library.Db.LibraryConnection
        With ConnectDb
            .TypeDb = "APOWER"
            Conn = .Galravan_OpenConnectionDB()
        End With
        ConnectDb = Nothing
        OpenConn = Conn
    End Function
    ''' <summary>
    ''' Startup runs in this order: connection, directories, values from DrateVio.cfg, database file
    ''' check, project ID, resource messages, then the modal form. Any error, including the raised
    ''' missing-database error, goes to GALRAVAN_ShowError with code 0501.
    ''' </summary>
    Public Sub Main_Renamed()
        On Error GoTo TrataErro
        gbInitiate = True
        Dim Nam_Table As String

        Dim NomeDir As String
        Dim base_CX As String
        Dim ResultNameRsc(22) As String

        OpenConn()

        'Inicializando a variavel com local do projeto

        NomeDir = APWR_sGetInstallationDirectory()
        ' Ensures a trailing backslash so the cfg file name can be appended directly.
        If Right(NomeDir, 1) <> "\" Then NomeDir = NomeDir & "\"

        DiretorioCorrente = APWR_sGetProjectAppDirectory()
        DiretorioBD = APWR_sGetDataBaseDirectory() & "APower.mdb"
        DesenhoAtual = Trim(Galravan_GetCfg("AppData", "AENGEDWG", NomeDir & "DrateVio.cfg"))

        ' Only a numeric AENGEPROJID from the cfg replaces IDProj; otherwise IDProj keeps its
        ' previous value.
        If IsNumeric(Trim(Galravan_GetCfg("AppData", "AENGEPROJID", NomeDir & "DrateVio.cfg"))) Then
            IDProj = Trim(Galravan_GetCfg("AppData", "AENGEPROJID", NomeDir & "DrateVio.cfg"))
        End If


        'Verificando se o objeto existe
        base_CX = Dir(DiretorioBD, vbNormal)
        ' Dir returns an empty string when APower.mdb is not in the database directory. Startup
        ' then aborts with resource message 6159 instead of showing the form.
        If base_CX = "" Then
            Err.Raise(-10, , APWR_sGetMsgRsc(CInt("6159")))
        End If

        ' This runs after the DrateVio.cfg read, so a numeric project ID from here takes priority
        ' over it.
        If IsNumeric(APWR_sGetProjectID) Then
            IDProj = APWR_sGetProjectID()
        End If
        APWR_LoadResourceMessage()

        ' ShowDialog blocks until the form closes. After that the reference is released and
        ' startup ends.
        frm_Dimens = New frmDimens
        With frm_Dimens
            .ShowDialog()
        End With

        frm_Dimens = Nothing
        Exit Sub
TrataErro:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "0501 - " & Nam_Table, True)
    End Sub

    ''' <summary>
    ''' Finds the first RsCaboInt row whose PTOINI..PTOFIM range contains NroPtos and takes its ALT1
    ''' as the pair count. That count is then looked up in RsTipoCabo's NROPARES, and the first
    ''' match fills txtDesc and txtNroPares. Example: NroPtos 15 against a row 11..20 with ALT1 30
    ''' selects NROPARES = 30. With no covering row Pares stays 0; with an empty ALT1 it becomes -1.
    ''' Returns False when either table is empty and True after a fill.
    ''' </summary>
    Public Function CalcCaboEntGeral(ByRef RsCaboInt As DataTable, ByRef RsTipoCabo As DataTable, ByRef NroPtos As Double, ByRef txtNroPares As TextBox, ByRef txtDesc As TextBox)
        On Error GoTo Tratar_Erro
        Dim Pares As Short
        Dim RsTpC As DataRow
        Dim Rs As DataRow

        With RsCaboInt
            If .Rows.Count > 0 Then
                For Each Rs In RsCaboInt.Rows
                    If NroPtos >= Rs("PTOINI") Then
                        If NroPtos <= Rs("PTOFIM") Then
                            If Rs("ALT1").ToString.Trim <> "" Then
                                Pares = Rs("ALT1")
                            Else
                                Pares = -1
                                CalcCaboEntGeral = True
                            End If
                            Exit For
                        End If
                    End If
                Next
            Else
                ' An empty range table clears both boxes and reports False without reading
                ' RsTipoCabo.
                txtNroPares.Text = ""
                txtDesc.Text = ""
                CalcCaboEntGeral = False
                Exit Function
            End If
        End With

        With RsTipoCabo
            If RsTipoCabo.Rows.Count > 0 Then
                ' When no type row has that pair count, both boxes are cleared and the function
                ' exits early.
                If .Select("NROPARES = " & Pares & "").Length > 0 Then
                    RsTpC = .Select("NROPARES = " & Pares & "")(0)
                Else
                    txtDesc.Text = ""
                    txtNroPares.Text = ""
                    Exit Function
                End If
                If RsTpC("DESC_CABO").ToString.Trim <> "" Then
                    txtDesc.Text = RsTpC("DESC_CABO").ToString
                Else
                    txtDesc.Text = ""
                End If
                If RsTpC("NROPARES").ToString.Trim <> "" Then
                    txtNroPares.Text = RsTpC("NROPARES").ToString
                Else
                    txtNroPares.Text = ""
                End If

            Else
                CalcCaboEntGeral = False
                Exit Function
            End If
        End With
        CalcCaboEntGeral = True
        Exit Function
Tratar_Erro:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "3810", False)
    End Function

    ''' <summary>
    ''' Filters a KeyPress in place. Backspace passes untouched. Each disabled option removes its
    ''' character by overwriting KeyChar with an empty string, and a single quote is removed in
    ''' every case. When EhMoeda is set, any key Valida_Numericos rejects is removed too. The
    ''' function returns only True, so callers depend on the changed event args.
    ''' </summary>
    Public Function Trata_Keypress(ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal EhMoeda As Boolean = False, Optional ByVal PermitePonto As Boolean = True, Optional ByVal PermiteVirgula As Boolean = True, Optional ByRef PermiteTracoBarra As Boolean = True, Optional ByVal EhCPF As Boolean = False, Optional ByVal PermiteEnter As Boolean = False) As Boolean
        'Rotina que trata o keypress dos campos, impedindo de pressionar outras teclas não numericas

        If Not e.KeyChar.GetHashCode.Equals(524296) Then 'essa é a chave apagar, nao mude nunca
            ' Enter is recognised by hash code, the same way the backspace test above works.
            If Not PermiteEnter Then If e.KeyChar.GetHashCode.Equals(851981) Then e.KeyChar = ""
            If Not PermitePonto Then If e.KeyChar = "." Then e.KeyChar = ""
            If e.KeyChar = "'" Then e.KeyChar = ""
            If Not PermiteTracoBarra Then If e.KeyChar = "-" Or _
               e.KeyChar = "/" Or e.KeyChar = "\" Or e.KeyChar = "_" Then e.KeyChar = ""
            If Not PermiteVirgula Then If e.KeyChar = "," Then e.KeyChar = ""
            If EhMoeda Then If Not Valida_Numericos(e.KeyChar, , EhMoeda) Then e.KeyChar = ""
        End If
        Return True
    End Function

    ''' <summary>
    ''' Decides whether one typed character is acceptable. A period or comma passes whenever
    ''' ValidaPontoVirgula is True, whatever EhMoeda is. Otherwise IsNumeric decides, so digits pass
    ''' and letters fail.
    ''' </summary>
    Public Function Valida_Numericos(ByVal Caracter As String, Optional ByVal txt As TextBox = Nothing, Optional ByVal EhMoeda As Boolean = False, Optional ByVal ValidaPontoVirgula As Boolean = True) As Boolean
        'Função que valida os dados pressionados pelo usuário e se for diferente de 1 valor numerico ele não aceita
        With txt
            If ValidaPontoVirgula Then
                If EhMoeda Then
                    If Caracter = "." Or Caracter = "," Then Return True
                Else
                    If Caracter = "." Or Caracter = "," Then Return True
                End If
            End If
            If Not IsNumeric(Caracter) Then Return False
            Return True
        End With
    End Function

    ''' <summary>
    ''' Does the same range-then-type lookup as CalcCaboEntGeral, but over RsCaboDist, and also
    ''' fills the diameter and length boxes from DIAMETRO and COMPR. Pares is a string starting at
    ''' "0", so an ALT1 of FIOS FI survives the loop and gets special handling.
    ''' </summary>
    Public Function CalcCaboCxDist(ByRef RsCaboDist As DataTable, ByRef RsTipoCab As DataTable, ByRef NroPtosDis As Double, ByRef txtNroParesDis As TextBox, ByRef txtDescDis As TextBox, Optional ByRef txtDExt As TextBox = Nothing, Optional ByRef txtCNom As TextBox = Nothing)
        On Error GoTo Tratar_Erro
        Dim Pares As String = "0"
        Dim RsTpC As DataRow
        Dim Rs As DataRow

        With RsCaboDist
            If .Rows.Count > 0 Then
                For Each Rs In RsCaboDist.Rows
                    If NroPtosDis >= Rs("PTOINI") Then
                        If NroPtosDis <= Rs("PTOFIM") Then
                            If Rs("ALT1").ToString.Trim <> "" Then
                                Pares = Rs("ALT1")
                            Else
                                Pares = -1
                                CalcCaboCxDist = True
                            End If
                            Exit For
                        End If
                    End If
                Next
            Else
                txtNroParesDis.Text = ""
                txtDescDis.Text = ""
                txtDExt.Text = ""
                txtCNom.Text = ""
                CalcCaboCxDist = False
                Exit Function
            End If
        End With

        With RsTipoCab
            If RsTipoCab.Rows.Count > 0 Then
                ' FIOS FI is written straight into the description and the other boxes are
                ' cleared, instead of being looked up by NROPARES.
                If Pares = "FIOS FI" Then
                    txtDescDis.Text = "FIOS FI"
                    txtNroParesDis.Text = ""
                    txtDExt.Text = ""
                    txtCNom.Text = ""
                Else
                    If .Select("NROPARES = " & Pares & "").Length > 0 Then
                        RsTpC = .Select("NROPARES = " & Pares & "")(0)
                    Else
                        txtDescDis.Text = ""
                        txtNroParesDis.Text = ""
                        txtDExt.Text = ""
                        txtCNom.Text = ""
                        Exit Function
                    End If
                    If RsTpC("DESC_CABO").ToString.Trim <> "" Then
                        txtDescDis.Text = RsTpC("DESC_CABO").ToString
                    Else
                        txtDescDis.Text = ""
                    End If
                    If RsTpC("NROPARES").ToString.Trim <> "" Then
                        txtNroParesDis.Text = RsTpC("NROPARES").ToString
                    Else
                        txtNroParesDis.Text = ""
                    End If
                    If RsTpC("DIAMETRO").ToString.Trim <> "" Then
                        txtDExt.Text = RsTpC("DIAMETRO").ToString
                    Else
                        txtDExt.Text = ""
                    End If
                    If RsTpC("COMPR").ToString.Trim <> "" Then
                        txtCNom.Text = RsTpC("COMPR").ToString
                    Else
                        txtCNom.Text = ""
                    End If
                End If
            Else
                CalcCaboCxDist = False
                Exit Function
            End If
        End With
        CalcCaboCxDist = True
        Exit Function
Tratar_Erro:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "3811", False)
    End Function

    ''' <summary>
    ''' Range-then-type lookup over RsCaboPas. Unlike the other two cable helpers, an empty range
    ''' table fills both boxes with "--" and returns True. An empty ALT1 sets False first, and that
    ''' result stands if the later -1 lookup finds no type row.
    ''' </summary>
    Public Function CalcCaboCxPas(ByRef RsCaboPas As DataTable, ByRef RsTipoCab As DataTable, ByRef NroPtosPas As Double, ByRef txtNroParesPas As TextBox, ByRef txtDescPas As TextBox)
        On Error GoTo Tratar_Erro
        Dim Pares As Short
        Dim RsTpC As DataRow
        Dim Rs As DataRow

        With RsCaboPas
            If .Rows.Count > 0 Then
                For Each Rs In RsCaboPas.Rows
                    If NroPtosPas >= Rs("PTOINI") Then
                        If NroPtosPas <= Rs("PTOFIM") Then
                            If Rs("ALT1").ToString.Trim <> "" Then
                                Pares = Rs("ALT1")
                            Else
                                Pares = -1
                                CalcCaboCxPas = False
                            End If
                            Exit For
                        End If
                    End If
                Next
            Else
                txtNroParesPas.Text = "--"
                txtDescPas.Text = "--"
                CalcCaboCxPas = True
                Exit Function
            End If
        End With

        With RsTipoCab
            If .Rows.Count > 0 Then
                If .Select("NROPARES = " & Pares & "").Length > 0 Then
                    RsTpC = .Select("NROPARES = " & Pares & "")(0)
                Else
                    txtDescPas.Text = ""
                    txtNroParesPas.Text = ""
                    Exit Function
                End If
                If RsTpC("DESC_CABO").ToString.Trim <> "" Then
                    txtDescPas.Text = RsTpC("DESC_CABO").ToString
                Else
                    txtDescPas.Text = ""
                End If
                If RsTpC("NROPARES").ToString.Trim <> "" Then
                    txtNroParesPas.Text = RsTpC("NROPARES").ToString
                Else
                    txtNroParesPas.Text = ""
                End If
            Else
                CalcCaboCxPas = False
                Exit Function
            End If
        End With
        CalcCaboCxPas = True
        Exit Function
Tratar_Erro:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "3812", False)
    End Function

    ''' <summary>
    ''' Picks the first TabRaioC row whose CAPAC is at least NroPares, so rows must be in ascending
    ''' CAPAC order for the smallest fitting capacity to win. Example: CAPAC 50, 100, 200 with
    ''' NroPares 75 picks the 100 row. Returns False after filling, True when the table is empty,
    ''' and no value when no row covers the count.
    ''' </summary>
    Public Function RaioCurvatura(ByRef NroPares As Double, ByRef txtCI As TextBox, ByRef txtCTP_APL As TextBox)
        On Error GoTo Tratar_Erro
        Dim Rs As DataRow
        With TabRaioC
            If .Rows.Count > 0 Then
                For Each Rs In TabRaioC.Rows
                    If NroPares <= Rs("CAPAC") Then
                        If Rs("CI").ToString.Trim <> "" Then
                            txtCI.Text = Rs("CI")
                        Else
                            txtCI.Text = ""
                        End If
                        If Not IsDBNull(Rs("CTP_APL")) Then
                            txtCTP_APL.Text = Rs("CTP_APL")
                        Else
                            txtCTP_APL.Text = ""
                        End If
                        RaioCurvatura = False
                        Exit Function
                    End If
                Next
            Else
                txtCI.Text = ""
                txtCTP_APL.Text = ""
                RaioCurvatura = True
                Exit Function
            End If
        End With
        Exit Function
Tratar_Erro:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "3813", False)
    End Function

    ''' <summary>
    ''' Uses the same first-fitting-capacity scan as RaioCurvatura, over the RsEmenda table passed
    ''' in, and copies COMPR. Results follow the same pattern: False on a match, True on an empty
    ''' table.
    ''' </summary>
    Public Function ComprEmenda(ByRef RsEmenda As DataTable, ByRef NroPares As Double, ByRef txtEmenda As TextBox)
        On Error GoTo Tratar_Erro
        Dim Rs As DataRow
        With RsEmenda
            If .Rows.Count > 0 Then
                For Each Rs In RsEmenda.Rows
                    If NroPares <= Rs("CAPAC") Then
                        If Rs("COMPR").ToString.Trim <> "" Then
                            txtEmenda.Text = Rs("COMPR").ToString
                        Else
                            txtEmenda.Text = ""
                        End If
                        ComprEmenda = False
                        Exit Function
                    End If
                Next
            Else
                txtEmenda.Text = ""
                ComprEmenda = True
                Exit Function
            End If
        End With
        Exit Function
Tratar_Erro:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "3814", False)
    End Function
    ''' <summary>
    ''' Finds the first TabBrac row whose PTOINI..PTOFIM range contains NroPtos and copies COD into
    ''' txtcod. An empty table returns True without touching txtcod, unlike the other helpers, which
    ''' clear their boxes.
    ''' </summary>
    Public Function Bracadeira(ByRef NroPtos As Double, ByRef txtcod As TextBox)
        On Error GoTo Tratar_Erro
        Dim Rs As DataRow
        With TabBrac
            If .Rows.Count > 0 Then
                For Each Rs In TabBrac.Rows
                    If NroPtos >= Rs("PTOINI") Then
                        If NroPtos <= Rs("PTOFIM") Then
                            If Rs("COD").ToString.Trim <> "" Then
                                txtcod.Text = Rs("COD").ToString
                            Else
                                txtcod.Text = ""
                            End If
                            Bracadeira = False
                            Exit Function
                        End If
                    End If
                Next
            Else
                Bracadeira = True
                Exit Function
            End If
        End With
        Exit Function
Tratar_Erro:
        Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "3815", False)
    End Function


    ''' <summary>
    ''' Chooses one of three fixed sizes by Blocos: up to 3 gives AGS-1, above 3 through 20 gives
    ''' AGS-2, and anything larger gives AGS-3. Example: 12 blocks fills AGS-2 with 40, 75, 20 and
    ''' "4,2". On Error Resume Next lets the remaining boxes be filled even if one assignment fails.
    ''' </summary>
    Public Sub CalculaAGS(ByRef Blocos As Double, ByRef txtcod As TextBox, ByRef txtD As TextBox, ByRef txtL As TextBox, ByRef txtA As TextBox, ByRef txtO As TextBox)
        On Error Resume Next
        If Blocos <= 3 Then
            txtcod.Text = "AGS-1"
            txtD.Text = "25"
            txtL.Text = "60"
            txtA.Text = "20"
            txtO.Text = "4,2"
        Else
            If Blocos <= 20 Then
                txtcod.Text = "AGS-2"
                txtD.Text = "40"
                txtL.Text = "75"
                txtA.Text = "20"
                txtO.Text = "4,2"
            Else
                txtcod.Text = "AGS-3"
                txtD.Text = "60"
                txtL.Text = "105"
                txtA.Text = "25"
                txtO.Text = "4,7"
            End If
        End If
    End Sub

End Module
