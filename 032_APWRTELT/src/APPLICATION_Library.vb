' Looks up cabling and box data for a building project by its number of points, and handles the
' start-up, configuration, database connection and keyboard input that the forms rely on.
' Main_Renamed drives start-up: it opens the shared OleDb connection through OpenConn, reads the
' project id and drawing from a cfg file, checks that the project has point data, and then shows
' the calculation form modally. The Calc functions each scan a DataTable of point ranges
' (PTOINI..PTOFIM) and copy the matching row's values into the TextBoxes passed by the caller. The
' cable functions then look up a second table by the pair count found. Conn and IDProj are module
' state that must be set before any query here runs.
Imports System.Data.OleDb
Imports APWR_Library
Imports Galravan.Library.Db
Imports GALRAVAN_Library


Module APPLICATION_Library

    Public gsApwrDBDirectory As String

#Region "Variaveis publicas"

    Public Cancela As Boolean
    Public NomProj As String
    Public gsCApp As String
    Public gsCProjectID As String

    ''' <summary>
    ''' Read as text from the cfg file in Main_Renamed and converted to a number there;
    ''' BuscaDadosProjeto_Inicio binds it as the id in its query.
    ''' </summary>
    Public IDProj As Double


    ''' <summary>
    ''' Full path of APower.mdb, built in Main_Renamed by appending the file name to the database
    ''' directory; start-up stops if the file does not exist.
    ''' </summary>
    Public DiretorioBD As String
    Public DiretorioCorrente As String
    Public gbCalcSecao_Class As Boolean
    Public gbInitiate As Boolean

    Public Msg As Boolean
    ''' <summary>
    ''' The single shared connection, assigned by OpenConn. BuscaDadosProjeto_Inicio and GetIdAtual
    ''' both query through it, so OpenConn must have run before either is called.
    ''' </summary>
    Public Conn As OleDbConnection
    Public DesenhoAtual As String
    Public PathBase As String
    Public frm_Calculo As frmCalculo
    ''' <summary>
    ''' Shared tables that start out empty. Their columns have to match what the Calc functions
    ''' read, such as PTOINI, PTOFIM and DESC_NROPTOS.
    ''' </summary>
    Public TabCxPrimInterna As New DataTable
    Public TabCxSubEntrada As New DataTable
    Public TabEntradaSub As New DataTable
    Public TabTubPrim As New DataTable
    Public TabCaboInt As New DataTable
    Public TabTipoCabo As New DataTable
    Public TabDadosPadrao As New DataTable
    Public RecSet_GlobalBase As New DataTable

    Public TabQuantPtos As New DataTable
    Public TabAeleContaAptos As New DataTable
    Public GridContaAptos As New DataTable

    Public Const FLAGS As Boolean = SWP_NOMOVE Or SWP_NOSIZE
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2
    Public Const SWP_NOSIZE As Short = &H1
    Public Const SWP_NOMOVE As Short = &H2

#End Region


    'Declaração das APIS


    Public Function CallHelp()
        ' The help file is expected in the installation directory; if it is not there, nothing is
        ' shown and no error is raised.
        Dim FileName As String
        FileName = GetAppInstall() & "apwr.chm"
        If My.Computer.FileSystem.FileExists(FileName) Then
            System.Windows.Forms.Help.ShowHelp(Nothing, FileName)
        End If
    End Function


    ''' <summary>
    ''' Writes one key of one section to an ini-style file through the Windows profile API,
    ''' returning True only when the API reports success.
    ''' </summary>
    Public Function Galravan_SetCfg(ByVal sAppName As String, _
                                    ByVal sKeyName As String, _
                                    ByVal sSetting As String, _
                                    ByVal sFileName As String) As Boolean
        Dim lpAppName As String
        Dim lpKeyName As String
        Dim lpString As String
        Dim lpFileName As String
        Dim lReturn As Integer

        Try
            lpAppName = sAppName
            lpKeyName = sKeyName
            lpString = sSetting
            lpFileName = sFileName
            ' WritePrivateProfileString returns zero on failure, so lReturn alone decides the
            ' result.
            lReturn = WritePrivateProfileString(lpAppName, lpKeyName, _
                                                    lpString, lpFileName)

            If lReturn = 0 Then
                Galravan_SetCfg = False
            Else
                Galravan_SetCfg = True
            End If

        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Galravan_SetCfg = False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns Object; in practice that is the value read, as a
    ''' String, or an empty string on a missing key or an error.
    ''' </summary>
    Public Function Galravan_GetCfg(ByVal sAppName As String, _
                                  ByVal sKeyName As String, _
                                  ByVal sFileName As String)
        Dim lpAppName As String
        Dim lpKeyName As String
        Dim lpDefault As String
        Dim lpReturnString As String
        Dim nSize As Integer
        Dim lpFileName As String
        Dim lReturn As Integer

        Try
            lpAppName = sAppName
            lpKeyName = sKeyName
            lpDefault = ""
            ' The API writes into this preallocated buffer. Values longer than 260 characters come
            ' back truncated to what fits.
            lpReturnString = Space(260)
            lpFileName = sFileName
            nSize = Len(lpReturnString)
            ' The empty default means a missing section or key gives lReturn = 0. The next line
            ' then yields an empty string.
            lReturn = GetPrivateProfileString(lpAppName, lpKeyName, _
                                                lpDefault, lpReturnString, _
                                                nSize, lpFileName)
            ' lReturn is the number of characters copied, so cutting at lReturn drops the space
            ' padding left in the buffer. For example, "ABC" gives 3 and returns "ABC", not "ABC"
            ' followed by 257 spaces.
            Galravan_GetCfg = Mid(lpReturnString, 1, lReturn)

        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Galravan_GetCfg = ""
        Finally

        End Try


    End Function



    ''' <summary>
    ''' Type-ahead for a ComboBox from a KeyPress handler. It rebuilds the text the user means to
    ''' have typed, finds the first item that starts with it, and shows that item with the untyped
    ''' rest selected. It returns True only when an item was matched.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As ComboBox, _
           ByVal e As KeyPressEventArgs, _
           Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As System.Windows.Forms.TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean
        ' Enter or Ctrl+C? Then bail.
        Select Case e.KeyChar.GetHashCode
            ' The key char's hash is compared with fixed values, and these keys leave the combo
            ' untouched and return False.
            Case 851981, 196611
                Return False

        End Select

        Dim strTypedText As String
        Dim intIdx As Integer

        ' IF a valid character was pressed.
        ' 1) Build SearchString, depending if user deleted some text in 
        '  current ComboText or if some text is selected
        ' 2) Search for SearchString, if found, then append rest of search result to ComboText 
        '  (so the RestOfSearchString is selected)


        ' IF delete or backspace key pressed
        If e.KeyChar = ChrW(Keys.Back) Then
            ' and selected text starts beyound/after FirstChar, then don't delete last char but set new end of selection 

            If cb.SelectionStart <= 1 Then
                ' Cursor before start of ComboText, reset ComboText and Setup
                cb.Text = ""
                ' The cursor is at or before the first character here, so the whole text is
                ' cleared. e.Handled is left False, so the backspace key is still processed as
                ' usual.
                Return False
            End If

            ' SearchString becomes everything before the cursor/selection minus the last char
            ' User could have pressed Backspace, such as selected some text and pressed BackSpace
            If cb.SelectionLength = 0 Then
                ' User pressed Backspace, but no text was selected, so Search string becomes current text minus the last char
                strTypedText = cb.Text.Substring(0, _
                         cb.Text.Length - 1)
            Else
                ' User pressed Backspace, and text was selected, so Search string becomes current text minus the last char
                strTypedText = cb.Text.Substring(0, _
                        cb.SelectionStart - 1)
            End If

        Else
            ' NO delete or backspace pressed so
            ' SearchString becomes everything before the cursor/selection plus the pressed Key

            ' No text selected, so Search string becomes current text plus the pressed Key
            If cb.SelectionLength = 0 Then
                ' Example: with text "Ca" and nothing selected, typing "b" gives the search text
                ' "Cab". With "Cabo" shown and "bo" selected after SelectionStart 2, typing "r"
                ' gives "Car", so the typed key replaces the autocompleted part.
                strTypedText = cb.Text + e.KeyChar
            Else
                ' Text selected, so Search string becomes current text before the selected text plus the pressed Key
                strTypedText = cb.Text.Substring(0, _
                         cb.SelectionStart) + _
                                e.KeyChar
            End If
        End If

        ' Find the SearchString in the ComboBox, return the index of the item found 
        intIdx = -1
        ' FindString matches items by prefix and returns -1 when no item starts with the search
        ' text.
        intIdx = (cb.FindString(strTypedText))

        ' On a match, the combo switches to the found item, and the characters after what the user
        ' typed become the selection. The next key then overwrites that suggested tail.
        If intIdx <> -1 Then
            cb.SelectedText = ""
            cb.SelectedIndex = intIdx
            ' For example, if "Cab" matches item "Cabo", the cursor goes after "Cab" and the
            ' selection covers "o".
            cb.SelectionStart = strTypedText.Length
            cb.SelectionLength = cb.Text.Length
            ' The key has already been accounted for through SelectedIndex. Marking it handled
            ' keeps the control from inserting the character a second time.
            e.Handled = True

            Return True

        Else
            ' Search string not found
            If blnLimitToList = True Then
                ' don't allow chars to be added when search text was not found 
                e.Handled = True
            Else
                ' allow chars to be added when search text not found 
                e.Handled = False
            End If

            ' With no match, the companion TextBox passed by the caller is cleared, if one was
            ' given.
            If Not TxtC Is System.DBNull.Value And Not TxtC Is Nothing Then
                TxtC.Text = ""
            End If

            Return False
        End If
    End Function

    '''23072008
    Public Function Trata_KeyDown(ByVal e As KeyEventArgs) As Boolean
        ' Suppressing the Delete key in KeyDown stops the control from deleting characters with
        ' it. The result is always True.
        If e.KeyCode = Keys.Delete Then
            e.SuppressKeyPress = True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Filters one typed character in place. A character that is not allowed is replaced by Chr(0),
    ''' which the control does not insert. The return value is always True; the effect is only on
    ''' e.KeyChar.
    ''' </summary>
    Public Function Trata_Keypress(ByVal e As KeyPressEventArgs, _
                                   Optional ByVal EhMoeda As Boolean = False, _
                                   Optional ByVal PermitePonto As Boolean = True, _
                                   Optional ByVal PermiteVirgula As Boolean = True, _
                                   Optional ByRef PermiteTracoBarra As Boolean = True, _
                                   Optional ByVal EhCPF As Boolean = False, _
                                   Optional ByVal PermiteEnter As Boolean = False) As Boolean
        ' For the character whose hash matches this value, every filter below is skipped, so it
        ' always passes through unchanged.
        If Not e.KeyChar.GetHashCode.Equals(524296) Then
            If Not PermiteEnter Then
                If e.KeyChar.GetHashCode.Equals(851981) Then
                    ' Unless PermiteEnter is set, the key with this hash value is swallowed.
                    e.KeyChar = Chr(0)
                End If
            End If
            If Not PermitePonto Then
                If e.KeyChar = "." Then
                    e.KeyChar = Chr(0)
                End If
            End If
            ' The apostrophe is removed whatever options are passed.
            If e.KeyChar = "'" Then
                e.KeyChar = Chr(0)
            End If

            If Not PermiteTracoBarra Then
                If e.KeyChar = "-" Or e.KeyChar = "/" Or e.KeyChar = "\" Or e.KeyChar = "_" Then
                    e.KeyChar = Chr(0)
                End If
            End If
            If Not PermiteVirgula Then
                If e.KeyChar = "," Then
                    e.KeyChar = Chr(0)
                End If
            End If
            ' Currency mode runs last, so a character already set to Chr(0) fails the numeric
            ' check too and stays blocked. Only digits, and "." or "," when not blocked above,
            ' survive.
            If EhMoeda = True Then
                If Valida_Numericos(e.KeyChar, , EhMoeda) = False Then
                    e.KeyChar = Chr(0)
                End If
            End If

        End If

        Return True
    End Function
    ''' <summary>
    ''' Accepts "." and "," outright when ValidaPontoVirgula is True; EhMoeda leads to the same
    ''' result in both branches. Any other character passes only if IsNumeric accepts it, as a
    ''' single digit does.
    ''' </summary>
    Public Function Valida_Numericos(ByVal Caracter As String, _
                                     Optional ByVal txt As System.Windows.Forms.TextBox = Nothing, _
                                     Optional ByVal EhMoeda As Boolean = False, _
                                     Optional ByVal ValidaPontoVirgula As Boolean = True) As Boolean

        If ValidaPontoVirgula = True Then
            If EhMoeda Then
                If Caracter = "." Or Caracter = "," Then
                    Valida_Numericos = True
                    Exit Function
                End If
            Else
                If Caracter = "." Or Caracter = "," Then
                    Valida_Numericos = True
                    Exit Function
                End If
            End If
        End If
        ' With ValidaPontoVirgula False, "." and "," also fall through to this check.
        If Not IsNumeric(Caracter) Then
            Valida_Numericos = False
            Exit Function
        Else
            Valida_Numericos = True
        End If

    End Function

    ''' <summary>
    ''' Checks that the application is set up by passing a code read from IniApp.ini to
    ''' LibraryValidation.KeyWindows and comparing its answer with a fixed status string. It returns
    ''' False and shows a critical message when they differ.
    ''' </summary>
    Public Function Initialize() As Boolean
        On Error GoTo HandleErr

        Dim sCodAppication As String
        Dim oLibraryValidation As New Library_ObviNix.LibraryValidation
        Dim sStatusApplication As String

        ' A missing section or key gives an empty code, which is still passed on to the
        ' validation.
        sCodAppication = Galravan_GetCfg("Configuration", "CodeApplication", GetAppInstall() & "IniApp.ini")

        sStatusApplication = oLibraryValidation.KeyWindows(sCodAppication)
        ' Set only after KeyWindows returns, so an error while reading the ini file or validating
        ' jumps to HandleErr with the result still False.
        Initialize = True
        If sStatusApplication <> "HHH211" Then

            MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", MsgBoxStyle.Critical, "Aplicação não configurada")
            Initialize = False
        End If
        oLibraryValidation = Nothing

        Exit Function

HandleErr:
        MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido : Description - " & Err.Description, MsgBoxStyle.Critical, "Componentes inválidos")
        Exit Function

    End Function

    ''' <summary>
    ''' Start-up sequence. It opens the connection, resolves the installation, project and database
    ''' paths, reads the current drawing and project id, and checks that the database file exists.
    ''' It refuses to continue if the project has no point data. Finally it shows the calculation
    ''' form and blocks until that form closes.
    ''' </summary>
    Sub Main_Renamed()
        On Error GoTo L_Err
        Dim FldArray(22) As String
        Dim NomeMod As String
        Dim DiretorioApwr As String
        gbInitiate = True
        ' Opened before anything else, so the project check further down can query.
        OpenConn()

        DiretorioApwr = APWR_sGetInstallationDirectory()

        ' Later paths are built by plain concatenation, so the directory must end with a
        ' backslash; for example, C:\Apwr becomes C:\Apwr\ before DrateVio.cfg is appended.
        If Right(DiretorioApwr, 1) <> "\" Then
            DiretorioApwr = DiretorioApwr & "\"
        End If

        DiretorioCorrente = APWR_sGetProjectAppDirectory()
        DiretorioBD = APWR_sGetDataBaseDirectory() & "APower.mdb"
        DesenhoAtual = Trim(Galravan_GetCfg("AppData", "AENGEDWG", DiretorioApwr & "DrateVio.cfg"))
        ' IDProj is numeric, so the text read is converted on assignment. Text that does not
        ' convert raises an error, which the handler reports before start-up carries on.
        IDProj = Trim(Galravan_GetCfg("AppData", "AENGEPROJID", DiretorioApwr & "DrateVio.cfg"))
        ' Dir$ returns an empty string when no file matches the path, and that is used here as the
        ' existence test for the database.
        Dim NomeDB As String = Dir$(DiretorioBD, vbNormal)
        If NomeDB = "" Then
            Err.Raise(vbObjectError + 20000, , APWR_sGetMsgRsc(6159))
        End If

        APWR_LoadResourceMessage()

        ' Reopens the connection if it is not set at this point.
        If Conn Is Nothing Then OpenConn()

        ' A project id with no row in ATELQUANTPTOS ends start-up with a message, before the form
        ' is created.
        If Not BuscaDadosProjeto_Inicio() Then
            MsgBox("Informe antes os dados da edificação !", MsgBoxStyle.Information)
            Exit Sub
        End If
        BuscaDadosProjeto_Inicio()
        Application.EnableVisualStyles()
        Application.DoEvents()


        frm_Calculo = New frmCalculo
        ' ShowDialog blocks until the user closes the form, and only then is the module reference
        ' cleared.
        frm_Calculo.ShowDialog()
        frm_Calculo = Nothing

        Exit Sub
L_Err:
        ' The error raised for a missing database file ends start-up once it is reported.
        If Err.Number = vbObjectError + 20000 Then Call GALRAVAN_ShowError(Err, "0501 - " & NomeMod, True) : Exit Sub
        Call GALRAVAN_ShowError(Err, "0501 - " & NomeMod, True)
        ' Resume Next carries on at the statement after the one that failed, so each other error
        ' is reported and start-up continues.
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns True when ATELQUANTPTOS has at least one row whose id equals IDProj, and False when
    ''' it has none. Conn must already be open.
    ''' </summary>
    Public Function BuscaDadosProjeto_Inicio() As Boolean
        On Error GoTo L_Err
        Dim RsDados As New DataTable
        Dim DtDados As OleDbDataAdapter
        Dim RetDados As Boolean

        RetDados = False
        ' OleDb binds parameters by position, so the single "?" takes the one value added next,
        ' whatever name it is given.
        DtDados = New OleDbDataAdapter("select * from ATELQUANTPTOS where id = ?", Conn)
        DtDados.SelectCommand.Parameters.AddWithValue("@id", IDProj)
        DtDados.Fill(RsDados)
        ' False is set before the row check, so an empty result leaves the function at Exit
        ' Function with False.
        BuscaDadosProjeto_Inicio = False
        With RsDados
            If Not .Rows.Count > 0 Then
                Exit Function
            End If
        End With
        RetDados = True
        RsDados = Nothing
        Return RetDados
L_Err:
        ' After an error is reported, control falls through to End Function, which returns the
        ' False set above; if the error happens before that assignment, the default is also False.
        Call GALRAVAN_ShowError(Err, "3754", False)
    End Function

#Region "Funções Internas"

    ''' <summary>
    ''' Shows the number passed in with the description of the current Err object, and always
    ''' returns True.
    ''' </summary>
    Public Function CreateErr(ByRef nro As Double, ByRef descr As String)
        MsgBox("Ocorrência de erro : " & nro & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
        Return True
    End Function

    ''' <summary>
    ''' Builds a connection through LibraryConnection configured for the "APOWER" database type. It
    ''' stores the result in the shared Conn and returns the same object.
    ''' </summary>
    Public Function OpenConn()

        Dim objConn As Galravan.Library.Db.LibraryConnection
        '' *
        '' * Instanciate Class Connection
        '' * 
        objConn = New Galravan.Library.Db.LibraryConnection

        '' *
        '' * (f) - Define a configuration to control model
        '' *
        With objConn
            .TypeDb = "APOWER"
            ' CType raises an InvalidCastException if the object returned is not an
            ' OleDbConnection, and Conn keeps its earlier value in that case.
            Conn = CType(.Galravan_OpenConnectionDB(), OleDb.OleDbConnection)
        End With

        '' *
        '' * Clean all variables
        '' * 
        objConn = Nothing

        Return Conn
    End Function

    ''' <summary>
    ''' Reads TACTUALPROJECT through the shared Conn and returns the ID of its first row as a
    ''' String.
    ''' </summary>
    Public Function GetIdAtual() As String
        Dim RsAtu As New DataTable
        Dim DtAtu As OleDbDataAdapter
        Dim IdAtu As Object

        ' Returned when the table has no rows; because the return type is String, the caller gets
        ' "0".
        IdAtu = 0

        DtAtu = New OleDbDataAdapter("SELECT * FROM TACTUALPROJECT", Conn)
        DtAtu.Fill(RsAtu)
        With RsAtu
            If .Rows.Count > 0 Then
                IdAtu = RsAtu.Rows(0)("ID")
            End If
        End With
        RsAtu = Nothing
        Return IdAtu
    End Function

#End Region

#Region "Calculo de Seções"
    ''' <summary>
    ''' Range lookup by number of points. The first row with PTOINI &lt;= NroPtos &lt;= PTOFIM
    ''' supplies the diameter and duct count for the two TextBoxes. For example, with rows 1-10 and
    ''' 11-20, 15 picks the second row and 10 the first, since both bounds count.
    ''' </summary>
    Public Function CalculaTubEntrada(ByRef RsTEntr As DataTable, ByRef NroPtos As Double, ByRef txtDiam As TextBox, ByRef txtDutos As TextBox, Optional ByRef descr As String = "")
        On Error GoTo L_Err
        Dim cRows As DataRow
        With RsTEntr
            For Each cRows In .Rows
                ' The rows are checked in table order and the loop returns at the first match, so
                ' when ranges overlap the earlier row wins.
                If NroPtos >= cRows("PTOINI") Then
                    If NroPtos <= cRows("PTOFIM") Then
                        If cRows("DIAMETRO").ToString.Trim <> "" Then
                            txtDiam.Text = cRows("DIAMETRO").ToString
                        Else
                            txtDiam.Text = ""
                        End If
                        If cRows("NRODUTOS").ToString.Trim <> "" Then
                            txtDutos.Text = cRows("NRODUTOS").ToString
                        Else
                            txtDutos.Text = ""
                        End If
                        ' descr works as an in/out flag. The caller gets DESC_NROPTOS back only if
                        ' it passed a non-blank descr, and a blank descr stays blank.
                        If descr.ToString.Trim <> "" Then
                            descr = cRows("DESC_NROPTOS").ToString
                        Else
                            descr = ""
                        End If
                        Return True
                    End If
                End If
            Next
        End With
        ' Reached when no range contains NroPtos, or when the table is empty. The TextBoxes then
        ' keep their earlier text and the result is still True.
        Return True
L_Err:
        ' After reporting, the function ends without a Return, so it gives Nothing rather than
        ' True or False.
        Call GALRAVAN_ShowError(Err, "3758", False)
    End Function
    ''' <summary>
    ''' Same range lookup as CalculaTubEntrada, filling diameter and duct count. It differs in one
    ''' case: an empty table returns False, while no matching range still returns True and leaves
    ''' the TextBoxes as they were.
    ''' </summary>
    Public Function CalcTubIntPrimaria(ByRef RsTubPrim As DataTable, ByRef NroPt As Double, ByRef txtDiam As TextBox, ByRef txtDutos As TextBox, Optional ByRef descr As String = "")
        On Error GoTo L_Err
        Dim CRows As DataRow
        With RsTubPrim
            If .Rows.Count > 0 Then
                For Each CRows In .Rows
                    If NroPt >= CRows("PTOINI") Then
                        If NroPt <= CRows("PTOFIM") Then
                            If CRows("DIAMETRO").ToString.Trim <> "" Then
                                txtDiam.Text = CRows("DIAMETRO").ToString
                            Else
                                txtDiam.Text = ""
                            End If
                            If CRows("NRODUTOS").ToString.Trim <> "" Then
                                txtDutos.Text = CRows("NRODUTOS").ToString
                            Else
                                txtDutos.Text = ""
                            End If
                            If descr.ToString.Trim <> "" Then
                                descr = CRows("DESC_NROPTOS").ToString
                            Else
                                descr = ""
                            End If
                            Return True
                        End If
                    End If
                Next
            Else
                Return False
            End If
        End With
        Return True
L_Err:
        Call GALRAVAN_ShowError(Err, "3759", False)
    End Function
    ''' <summary>
    ''' Fills the DG box count (DGNRO) and dimension (DGDIM) from the first row whose range contains
    ''' NroPto. An empty table returns False, while no matching range returns True with the
    ''' TextBoxes unchanged.
    ''' </summary>
    Public Function CalcCaixaDG(ByRef RsCxPrimInt As DataTable, ByRef NroPto As Double, ByRef txtNDG As TextBox, ByRef txtDimDG As TextBox, Optional ByRef descr As String = "")
        On Error GoTo L_Err
        ' Zero points return False before the table is read, so the TextBoxes keep their earlier
        ' text.
        If NroPto = 0 Then Return False
        Dim cRows As DataRow
        With RsCxPrimInt
            If .Rows.Count > 0 Then
                For Each cRows In .Rows
                    If NroPto >= cRows("PTOINI") Then
                        If NroPto <= cRows("PTOFIM") Then
                            If cRows("DGNRO").ToString.Trim <> "" Then
                                txtNDG.Text = cRows("DGNRO").ToString
                            Else
                                txtNDG.Text = ""
                            End If
                            If cRows("DGDIM").ToString.Trim <> "" Then
                                txtDimDG.Text = cRows("DGDIM").ToString
                            Else
                                txtDimDG.Text = ""
                            End If
                            If descr.ToString.Trim <> "" Then
                                descr = cRows("DESC_NROPTOS").ToString
                            Else
                                descr = ""
                            End If
                            Return True
                        End If
                    End If
                Next
            Else
                Return False
            End If
        End With
        Return True
L_Err:

        Call GALRAVAN_ShowError(Err, "3760", False)
    End Function
    ''' <summary>
    ''' Same lookup as CalcCaixaDG, on the CDNRO and CDDIM columns, with the same result rules,
    ''' including False for zero points.
    ''' </summary>
    Public Function CalcCaixaDistribuicao(ByRef RsCxPrimInt As DataTable, ByRef NroPto As Double, ByRef txtNDis As TextBox, ByRef txtDimDis As TextBox, Optional ByRef descr As String = "")
        On Error GoTo L_Err
        If NroPto = 0 Then Return False
        Dim cRows As DataRow
        With RsCxPrimInt
            If .Rows.Count > 0 Then
                For Each cRows In .Rows
                    If NroPto >= cRows("PTOINI") Then
                        If NroPto <= cRows("PTOFIM") Then
                            If cRows("CDNRO").ToString.Trim <> "" Then

                                txtNDis.Text = cRows("CDNRO").ToString
                            Else
                                txtNDis.Text = ""
                            End If
                            If cRows("CDDIM").ToString.Trim <> "" Then
                                txtDimDis.Text = cRows("CDDIM").ToString
                            Else
                                txtDimDis.Text = ""
                            End If
                            If descr.ToString.Trim <> "" Then
                                descr = cRows("DESC_NROPTOS").ToString
                            Else
                                descr = ""
                            End If
                            Return True
                        End If
                    End If
                Next
            Else
                Return False
            End If
        End With
        Return True
L_Err:
        Call GALRAVAN_ShowError(Err, "3761", False)
    End Function
    ''' <summary>
    ''' Same lookup as CalcCaixaDG, on the CPNRO and CPDIM columns, with the same result rules.
    ''' </summary>
    Public Function CalcCaixaPassagem(ByRef RsCxPrimInt As DataTable, ByRef NroPto As Double, ByRef txtNCP As TextBox, ByRef txtDimCP As TextBox, Optional ByRef descr As String = "")
        On Error GoTo L_Err
        If NroPto = 0 Then Return False
        Dim cRows As DataRow
        With RsCxPrimInt
            If .Rows.Count > 0 Then
                For Each cRows In .Rows
                    If NroPto >= cRows("PTOINI") Then
                        If NroPto <= cRows("PTOFIM") Then
                            If cRows("CPNRO").ToString.Trim <> "" Then
                                txtNCP.Text = cRows("CPNRO").ToString
                            Else
                                txtNCP.Text = ""
                            End If
                            If cRows("CPDIM").ToString.Trim <> "" Then
                                txtDimCP.Text = cRows("CPDIM").ToString
                            Else
                                txtDimCP.Text = ""

                            End If
                            If descr.ToString.Trim <> "" Then
                                descr = cRows("DESC_NROPTOS").ToString
                            Else
                                descr = ""
                            End If
                            Return True
                        End If
                    End If
                Next
            Else
                Return False
            End If
        End With
        Return True
L_Err:
        Call GALRAVAN_ShowError(Err, "3762", False)
    End Function

    '*************************************************************************************
    ' Função calcula o rateio das caixas de sub-entrada, passando o registro para os 
    ' componentes tela.
    '*************************************************************************************
    Public Function CalcCxSubEntrada(ByRef RsCxSubEntrada As DataTable, ByRef NroPto As Double, _
                ByRef txtTipo As TextBox, ByRef txtComp As TextBox, ByRef txtLarg As TextBox, ByRef txtProfun As TextBox, Optional ByRef descr As String = "")
        ' Copies four columns (TIPOC, COMPR, LARG, PROFUN) from the first matching range row.
        ' Unlike the box functions, it has no zero-points check, so 0 is searched like any other
        ' count.
        On Error GoTo L_Err
        Dim cRows As DataRow
        With RsCxSubEntrada
            If .Rows.Count > 0 Then
                For Each cRows In .Rows
                    If NroPto >= cRows("PTOINI") Then
                        If NroPto <= cRows("PTOFIM") Then
                            If cRows("TIPOC").ToString.Trim <> "" Then
                                txtTipo.Text = cRows("TIPOC").ToString
                            Else
                                txtTipo.Text = ""
                            End If
                            If cRows("COMPR").ToString.Trim <> "" Then
                                txtComp.Text = cRows("COMPR").ToString
                            Else
                                txtComp.Text = ""
                            End If
                            If cRows("LARG").ToString.Trim <> "" Then
                                txtLarg.Text = cRows("LARG").ToString
                            Else
                                txtLarg.Text = ""
                            End If
                            If cRows("PROFUN").ToString.Trim <> "" Then
                                txtProfun.Text = cRows("PROFUN").ToString
                            Else
                                txtProfun.Text = ""
                            End If
                            If descr.ToString.Trim <> "" Then
                                descr = cRows("DESC_NROPTOS").ToString
                            Else
                                descr = ""
                            End If
                            Return True
                        End If
                    End If
                Next
            Else
                Return False
            End If
        End With
        Return True
L_Err:
        Call GALRAVAN_ShowError(Err, "3763", False)

    End Function

    '*************************************************************************************
    ' Função calcula o rateio do tipo de cabo entrada geral
    '*************************************************************************************
    '----------------------------------------------------------------
    '26102007
    '-----------------------------------------------------------------
    '20072007
    Public Function CalcCaboEntGeral(ByRef RsCaboInt As DataTable, _
                                        ByRef RsTipoCabo As DataTable, _
                                        ByRef NroPtos As Double, _
                                        ByRef txtNroPares As TextBox, _
                                        ByRef txtDesc As TextBox)
        ' Works in two steps. The range row gives a pair count in ALT1, and that count then
        ' selects the cable row in RsTipoCabo whose NROPARES holds its description.
        On Error GoTo L_Err
        Dim cRows As DataRow
        Dim sTipo As Short
        Dim cRowsTipoC As DataRow
        With RsCaboInt
            ' An empty range table returns False before any TextBox is touched.
            If Not .Rows.Count > 0 Then Return False
            For Each cRows In .Rows
                If NroPtos >= cRows("PTOINI") Then
                    If NroPtos <= cRows("PTOFIM") Then
                        If cRows("ALT1").ToString.Trim <> "" Then
                            ' The text is converted to Short on assignment. A value that is not a
                            ' whole number in Short's range raises an error and goes to L_Err.
                            sTipo = cRows("ALT1").ToString
                        Else
                            sTipo = -1
                            Return False
                        End If
                        ' Only the first matching range is used.
                        Exit For
                    End If
                End If
            Next
        End With
        ' sTipo also stays 0 when no range contains NroPtos. That case is treated like ALT1 = 0:
        ' both TextBoxes are cleared and the result is True.
        If sTipo = 0 Then
            txtNroPares.Text = ""
            txtDesc.Text = ""
            Return True
        End If

        Dim RvCaboT As DataTable
        RvCaboT = RsTipoCabo
        With RvCaboT
            If .Rows.Count > 0 Then

                ' The filter is built by concatenating the pair count; for example, 50 gives
                ' "NROPARES = 50". When several cable rows match, the first one is used.
                If RvCaboT.Select("NROPARES = " & sTipo & "").Length > 0 Then
                    cRowsTipoC = RvCaboT.Select("NROPARES = " & sTipo & "")(0)
                    If cRowsTipoC("DESC_CABO").ToString.Trim <> "" Then
                        txtDesc.Text = cRowsTipoC("DESC_CABO").ToString
                    Else
                        txtDesc.Text = ""
                    End If
                    If cRowsTipoC("NROPARES").ToString.Trim <> "" Then
                        txtNroPares.Text = cRowsTipoC("NROPARES").ToString
                    Else
                        txtNroPares.Text = ""
                    End If
                Else
                    txtDesc.Text = ""
                    txtNroPares.Text = ""
                End If
            Else
                ' An empty cable-type table returns False and leaves the TextBoxes as they were.
                Return False
            End If
        End With
        Return True

L_Err:
        Call GALRAVAN_ShowError(Err, "3764", False)
    End Function

    '*************************************************************************************
    ' Função calcula o rateio do tipo de cabo entrada distribuição
    '*************************************************************************************
    '-----------------------------------------------------------------------------
    '26102007
    '------------------------------------------------------------------------------------
    '20072007
    Public Function CalcCaboCxDist(ByRef RsCaboDist As DataTable, _
                                    ByRef RsTipoCab As DataTable, _
                                    ByRef NroPtosDis As Double, _
                                    ByRef txtNroParesDis As TextBox, _
                                    ByRef txtDescDis As TextBox)
        ' Same two-step lookup as CalcCaboEntGeral, for the distribution box. ALT1 is converted to
        ' Short implicitly, and a blank ALT1 returns False.
        On Error GoTo L_Err
        Dim cRows As DataRow
        Dim sTipo As Short
        Dim cRowsTipoC As DataRow
        With RsCaboDist
            If Not .Rows.Count > 0 Then Return False
            For Each cRows In .Rows
                If NroPtosDis >= cRows("PTOINI") Then
                    If NroPtosDis <= cRows("PTOFIM") Then
                        If cRows("ALT1").ToString.Trim <> "" Then
                            sTipo = cRows("ALT1")
                        Else
                            sTipo = -1
                            '-----------------------------------------------------------------------------------
                            ' Esta linha adicionada pode proboco erro durante o calculo 
                            ' Foi identificado que caso não existe tipo btb (alt1) não carrgaa nada
                            'e mesmo com faixa de pontos definidas as quantidades ficavam zeradas.
                            ' A Princípio não a coloquei, pois estava causando um erro
                            ' na validação da quantidade de pontos, durante o calculo.
                            ' pode ser que por ela não passem todas as caixas
                            ' ,observar !
                            '----------------------------------------------------------
                            Return False
                        End If
                        Exit For
                    End If
                End If
            Next
        End With

        ' A pair count of 0, or no matching range, clears both TextBoxes and returns True.
        If sTipo = 0 Then
            txtNroParesDis.Text = ""
            txtDescDis.Text = ""
            Return True
        End If


        Dim RvCaboT As DataTable
        RvCaboT = RsTipoCab
        With RvCaboT
            If .Rows.Count > 0 Then

                If RvCaboT.Select("NROPARES = " & sTipo & "").Length > 0 Then
                    cRowsTipoC = RvCaboT.Select("NROPARES = " & sTipo & "")(0)
                    If cRowsTipoC("DESC_CABO").ToString.Trim <> "" Then
                        txtDescDis.Text = cRowsTipoC("DESC_CABO").ToString
                    Else
                        txtDescDis.Text = ""
                    End If
                    If cRowsTipoC("NROPARES").ToString.Trim <> "" Then

                        txtNroParesDis.Text = cRowsTipoC("NROPARES").ToString
                    Else
                        txtNroParesDis.Text = ""
                    End If
                Else
                    txtDescDis.Text = ""
                    txtNroParesDis.Text = ""
                End If
            Else
                Return False
            End If
        End With
        Return True

L_Err:
        Call GALRAVAN_ShowError(Err, "3765", False)
    End Function

    '*************************************************************************************
    ' Função calcula o rateio do tipo de cabo entrada passagem
    '*************************************************************************************
    '20072007
    Public Function CalcCaboCxPas(ByRef RsCaboPas As DataTable, ByRef RsTipoCab As DataTable, _
                            ByRef NroPtosPas As Double, _
                                ByRef txtNroParesPas As TextBox, _
                                    ByRef txtDescPas As TextBox)
        ' Same two-step lookup as CalcCaboEntGeral, for the pass-through box, with two different
        ' outcomes described below.
        On Error GoTo L_Err
        Dim cRows As DataRow
        Dim sTipo As Short
        Dim cRowsTipoC As DataRow
        With RsCaboPas
            If Not .Rows.Count > 0 Then Return False
            For Each cRows In .Rows
                If NroPtosPas >= cRows("PTOINI") Then
                    If NroPtosPas <= cRows("PTOFIM") Then
                        If cRows("ALT1").ToString.Trim <> "" Then
                            sTipo = cRows("ALT1")
                        Else
                            sTipo = -1
                            ' Here a blank ALT1 returns True and leaves both TextBoxes unchanged,
                            ' where the other two cable functions return False.
                            Return True
                        End If
                        Exit For
                    End If
                End If
            Next
        End With

        ' A pair count of 0, which includes no matching range, shows "--" in both TextBoxes
        ' instead of clearing them.
        If sTipo = 0 Then
            txtNroParesPas.Text = "--"
            txtDescPas.Text = "--"
            Return True
        End If

        Dim RvCaboT As DataTable
        RvCaboT = RsTipoCab
        With RvCaboT
            If .Rows.Count > 0 Then

                If RvCaboT.Select("NROPARES = " & sTipo & "").Length > 0 Then
                    cRowsTipoC = RvCaboT.Select("NROPARES = " & sTipo & "")(0)
                    If cRowsTipoC("DESC_CABO").ToString.Trim <> "" Then
                        txtDescPas.Text = cRowsTipoC("DESC_CABO").ToString
                    Else
                        txtDescPas.Text = ""
                    End If
                    If cRowsTipoC("NROPARES").ToString.Trim <> "" Then
                        txtNroParesPas.Text = cRowsTipoC("NROPARES").ToString
                    Else
                        txtNroParesPas.Text = ""
                    End If
                Else
                    txtDescPas.Text = ""
                    txtNroParesPas.Text = ""
                End If

            Else
                Return False
            End If
        End With
        Return True
L_Err:

        Call GALRAVAN_ShowError(Err, "3766", False)

    End Function

#End Region


End Module
