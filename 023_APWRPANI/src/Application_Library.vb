Option Explicit

Module Application_Library

    Public gsApwrDBDirectory As String
    Public gsTipoNav_Class As String
    Public ProjTactual, DrawTactual As String
    Private Const GWL_EXSTYLE As Short = (-20)
    Private Const WS_EX_LAYERED As Integer = &H80000
    Private Const LWA_ALPHA As Integer = &H2
	'/*---------------------------------------------------------------------------------------*/
	Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

	Dim PathAPWR As String
	Dim PathGalravan As String
    Dim PathDraw As String
    Dim PathGalravanMDB As String


	' Database connection object


	Public Conn As New OleDb.OleDbConnection

	Public ConnGalravan As New OleDb.OleDbConnection

    Dim RsProj As New DataTable
    Dim RsGeral As New DataTable
	Public Dt_APARDESCOCUP1 As New DataTable
	Public Dt_APARDESCOCUP2 As New DataTable
	Public Dt_APARDESCOCUP3 As New DataTable
	Public Dt_APARDESCOCUP4 As New DataTable
	Public Dt_APARDESCOCUP5 As New DataTable
	Public Dt_APARINDICE As New DataTable
	Public Dt_APARNIVEL1 As New DataTable
	Public Dt_APARNIVEL2 As New DataTable
	Public Dt_APARGERAL As New DataTable
	Public Dt_APARDESCOCUP As New DataTable
    Public frm_Calculo As frmInfo
    Public frm_Imp As frmImp
    Public frm_DadosGeral As frmDadosGeral

    ''' <summary>
    ''' Writes one key into the settings file. Returns False when WritePrivateProfileString reports
    ''' failure by returning zero. Also returns False when the call throws, after showing a message
    ''' box.
    ''' </summary>
    Public Function Galravan_SetCfg(ByVal sAppName As String, _
                        ByVal sKeyName As String, _
                        ByVal sSetting As String, _
                        ByVal sFileName As String) As Boolean

        Try
            Dim rtn As Integer
            rtn = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

            If rtn = 0 Then
                Galravan_SetCfg = False '"Can't set config file!"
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
    ''' Reads one key from the settings file. A missing key or file gives the empty default, so the
    ''' result is "". The 260-character buffer limits a value to 259 characters, because the API
    ''' keeps one place for the terminating null.
    ''' </summary>
    Public Function Galravan_GetCfg(ByVal sAppName As String, _
                            ByVal sKeyName As String, _
                            ByVal sFileName As String)

        Try
            Dim lLen As Integer, lSize As Integer
            Dim aStr1 As String = ""
            Dim sTmp As String
            sTmp = Space(260)

            lLen = Len(sTmp)
            lSize = GetPrivateProfileString(sAppName, _
                                              sKeyName, _
                                              aStr1, _
                                              sTmp, _
                                              lLen, _
                                              sFileName)
            ' The API returns the number of characters copied, not counting the null, so this cuts
            ' off the space padding. For example, the value "PRJ01" gives lSize 5 and the result
            ' "PRJ01". A result of 0 gives "".
            Galravan_GetCfg = Mid(sTmp, 1, lSize)

        Catch ex As Exception

            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")

            Galravan_GetCfg = ""

        Finally

        End Try

    End Function
    ''' <summary>
    ''' Returns True only when the typed text is the start of a list item. In that case e.Handled is
    ''' set, so the ComboBox does not insert the character a second time. When nothing matches, TxtC
    ''' is cleared.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As ComboBox, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean
        '--Abstract: This procedure provides Auto-Complete functionality to a ComboBox by
        '--          matching the users keystrokes to the items in the ComboBox dropdown
        '--          list, as they type.  Think of it as an Incremental Search.  It handles
        '--          Backspace and Delete key events properly, and depending on the
        '--          value of the blnLimitToList argument, it can restrict the user to
        '--          making selections in the list only.
        '--
        '--    Args: cb            - the ComboBox control reference
        '--          e             - the KeyPressEventArgs from the ComboBox's KeyPress event
        '--          blnLimitToList- if set to True any invalid keys are discarded and not
        '--                          added to the ComboBox control's Text property
        Dim intMatch As Integer
        Dim strNew As String
        ' On .NET Framework, Char.GetHashCode stores the character code in both 16-bit halves.
        ' Enter (13) gives 13 + 13 * 65536 = 851981, and Ctrl+C (3) gives 3 + 3 * 65536 = 196611.
        Select Case e.KeyChar.GetHashCode
            Case 851981
                ' Is ENTER key
                Return False
            Case 196611
                ' Is CTRL+C key
                Return False
            Case Else
                If e.KeyChar = ChrW(Keys.Back) Then
                    'backspace is being used
                    If cb.SelectionStart <= 1 Then
                        cb.Text = ""
                        Return False
                    End If
                    ' Drops the last character of the text, wherever the caret is.
                    If cb.SelectionLength = 0 Then
                        'no characters selected
                        strNew = cb.Text.Substring(0, cb.Text.Length - 1)
                    Else
                        'as characters are selected, they are deleted when a key is pressed
                        strNew = cb.Text.Substring(0, cb.SelectionStart - 1)
                    End If
                Else
                    If cb.SelectionLength = 0 Then
                        strNew = cb.Text & e.KeyChar
                    Else
                        'as characters are selected, they are replaced when a key is pressed
                        strNew = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
                    End If
                End If
        End Select

        intMatch = -1
        ' FindString returns the first item that starts with strNew, ignoring case. It returns -1
        ' when no item matches.
        intMatch = cb.FindString(strNew)
        If Not intMatch = -1 Then
            'there's a match in the ComboBox (the list is sorted)
            cb.SelectedText = ""
            ' Selects the match and highlights the part past what was typed, so the next key
            ' replaces it. For example, typing "Ca" with the item "Cabo" leaves "bo" selected.
            cb.SelectedIndex = intMatch
            cb.SelectionStart = strNew.Length
            cb.SelectionLength = cb.Text.Length
            e.Handled = True
            Return True
        Else
            'there is no match 
            If blnLimitToList Then
                ' The keystroke is discarded, so the text can only become the start of a list
                ' item.
                e.Handled = True
            Else
                'accept the character and allow the ComboBox to process 
                'it as normal
                e.Handled = False
            End If
            If Not TxtC Is DBNull.Value And Not TxtC Is Nothing Then
                TxtC.Text = ""
            End If
            Return False
        End If
    End Function


	#Region "Procedure de Inicializações"


	''' <summary>
	''' Opens the connections before anything reads data, then reads the current project.
	''' InicialParametros then sets the install paths and reads the project again with them. The
	''' window opens last and modally. Any error shows the database message, and the window is not
	''' opened.
	''' </summary>
	Public Sub Main_Renamed()

		On Error GoTo Trata_Erro

		OpenConn() '*************** CONEXÃO COM OS BANCOS DE DADOS ***************
		GetFieldsProject_Atual() '************* CONSULTA O PROJETO ATUAL PARA OBTER O CODIGO DO PROJETO A SER CARREGADO
        gsApwrDBDirectory = APWR_sGetDataBaseDirectory() & "APower.mdb"
		InicialParametros() '*************** INICIALIZAÇÃO DE PARAMETROS DE PROGRAMAÇÃO ***************

        frm_Calculo = New frmInfo
        frm_Calculo.ShowDialog()

		Exit Sub

Trata_Erro:
		GALRAVAN_ShowError(Err.Number, "3067 - APower.mdb", True)

	End Sub

	''' <summary>
	''' Selects all the text so the next key typed replaces it. Always returns True.
	''' </summary>
	Public Function FocusTXT(ByRef Txt As TextBox)

		With Txt
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With

		Return True

	End Function

	''' <summary>
	''' An empty field counts as valid. Non-numeric text shows a message and returns False.
	''' IsNumeric follows the current culture for decimal and group separators.
	''' </summary>
	Public Function SomenteNumeros(ByRef Txt As TextBox) As Boolean

		SomenteNumeros = False

		With Txt

			If .Text = "" Then
				SomenteNumeros = True
			Else

				If Not IsNumeric(.Text) Then
					MsgBox("Informe somente valores numéricos para o campo !", MsgBoxStyle.Information, "Somente números")
					Exit Function
				End If

				SomenteNumeros = True

			End If

		End With

	End Function

	''' <summary>
	''' TypeDb must be set before each Galravan_OpenConnectionDB call. The same object opens both
	''' databases in turn.
	''' </summary>
	Public Function OpenConn() As Boolean

		Dim objConn As New Galravan.Library.Db.LibraryConnection

        With objConn

            .TypeDb = "APOWER"
            Conn = .Galravan_OpenConnectionDB()

            .TypeDb = "GALRAVAN"
            ConnGalravan = .Galravan_OpenConnectionDB()

        End With

	End Function

	''' <summary>
	''' If showing the first message fails, a second message reports that error instead.
	''' </summary>
	Function CreateErr(ByRef ErrNro As Double, ByRef ErrDesc As String)

		On Error GoTo Trata_Erro

		MsgBox("Ocorrência de erro : " & ErrNro & " - " & ErrDesc, MsgBoxStyle.Information, "Erro")

		Exit Function

Trata_Erro:

		MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")

	End Function

    ''' <summary>
    ''' Both paths come from GetAppInstall, so DrateVio.cfg and galravan.mdb are looked for in the
    ''' install folder. The paths are set first because GetFieldsProject_Atual builds the settings
    ''' file name from PathGalravan. GetNextPlan runs last because it needs NPagTactual.
    ''' </summary>
    Public Function InicialParametros()

        PathAPWR = GetAppInstall()
        PathGalravan = GetAppInstall()
        PathGalravanMDB = PathGalravan + "galravan.mdb"

        GetFieldsProject_Atual()
        GetDadosGerais_Projeto()
        GetNextPlan()

        Return True

    End Function
#End Region


    ''' <summary>
    ''' Reads the current project, drawing and page from DrateVio.cfg. Resume Next continues after a
    ''' failed line. So a value that cannot become a Short, either non-numeric or outside -32768 to
    ''' 32767, leaves its field unchanged.
    ''' </summary>
    Function GetFieldsProject_Atual()

        On Error GoTo Trata_Erro

        Dim d_Cod_Proj As String
        Dim sDrawProj As String
        Dim Path As String

        d_Cod_Proj = Galravan_GetCfg("AppData", "AENGEPROJ", PathGalravan & "DrateVio.cfg")
        sDrawProj = Galravan_GetCfg("AppData", "AENGEDWG", PathGalravan & "DrateVio.cfg")

        Path = Galravan_GetCfg("AppData", "AENGEPATH", PathGalravan & "DrateVio.cfg")

        ' Reset before reading, so an empty key or a failed conversion leaves 0.
        IDTactual = 0
        If Galravan_GetCfg("AppData", "AENGEPROJID", PathGalravan & "DrateVio.cfg") <> "" Then
            IDTactual = Galravan_GetCfg("AppData", "AENGEPROJID", PathGalravan & "DrateVio.cfg")
        End If

        If Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg") <> "" Then
            NPagTactual = Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg")
        Else
            NPagTactual = 0
        End If

        ProjTactual = d_Cod_Proj
        DrawTactual = sDrawProj

        Exit Function

Trata_Erro:

        CreateErr(Err.Number, Err.Description)

        Resume Next

    End Function

#Region "Localiza Plano"
	Public NPagTactual As Short
    Dim DrawAnt As String
    Dim DrawProx As String
    Dim NPagAnterior As Short
    Dim NPagProximo As Short
    Dim CodPagAnterior As Short
    Dim CodPagProximo As Short

    Dim CODPRI_PAG As Double
    Dim CODULT_PAG As Double
    Dim DRAWPRI_PAG As String
    Dim DRAWULT_PAG As String
    Dim NroPAGPRI_PAG As Short
    Dim QUANTPAG_PROJ As Short
    Dim NroPAGULT_PAG As Short


    Dim CODPROX_PAG As Double
    Dim CODANT_PAG As Double
    Dim DRAWPROX_PAG As String
    Dim DRAWANT_PAG As String
    Dim NroPAGPROX_PAG As Short
    Dim NroPAGANT_PAG As Short

	Public IDTactual As Short

	''' <summary>
	''' Goes through RsProj in row order, comparing page numbers as text. The ANT fields keep the
	''' last row before the row whose NRO_PAG equals NPagTactual. The PROX fields are taken from the
	''' row after the one where the loop stopped, when there is one. For example, with pages 1, 2, 3
	''' and current page 2, ANT comes from page 1 and PROX from page 3. An empty table changes nothing.
	''' </summary>
	Function GetNextPlan() As Boolean

        Dim row As DataRow

		On Error GoTo Trata_Erro

		With RsProj
			If .Rows.Count > 0 Then

                For Each row In .Rows
                    If NPagTactual.ToString = row("NRO_PAG").ToString Then
                        Exit For
                    End If
                    CODANT_PAG = row("COD_PAG")
                    DRAWANT_PAG = row("PRJDWGNOME")
                    NroPAGANT_PAG = row("NRO_PAG")
                Next

                Dim idxProx As Integer = .Rows.IndexOf(row) + 1
                If idxProx < .Rows.Count Then row = .Rows(idxProx)

                CODPROX_PAG = row("COD_PAG")
                DRAWPROX_PAG = row("PRJDWGNOME")
                NroPAGPROX_PAG = row("NRO_PAG")

            End If
		End With

		Exit Function

Trata_Erro:
        CreateErr(err.Number, err.Description)

		Resume Next

	End Function

    Function GetDadosGerais_Projeto() As Boolean

        Exit Function

    End Function

#End Region

    ''' <summary>
    ''' Suppresses Delete so the control never receives it. Every other key passes through. Always
    ''' returns True.
    ''' </summary>
    Public Function Trata_KeyDown(ByVal e As KeyEventArgs) As Boolean

        If e.KeyCode = Keys.Delete Then

            e.SuppressKeyPress = True

        End If

        Return True

    End Function

    ''' <summary>
    ''' Blocks a character by replacing KeyChar with Chr(0), which the control does not insert. The
    ''' apostrophe is always blocked. The return value is always True.
    ''' </summary>
    Public Function Trata_Keypress(ByVal e As KeyPressEventArgs, Optional ByVal EhMoeda As Boolean = False, Optional ByVal PermitePonto As Boolean = True, Optional ByVal PermiteVirgula As Boolean = True, Optional ByRef PermiteTracoBarra As Boolean = True, Optional ByVal EhCPF As Boolean = False, Optional ByVal PermiteEnter As Boolean = False) As Boolean

        ' A character with this hash code skips every filter below.
        If Not e.KeyChar.GetHashCode.Equals(524296) Then '/*---------------- DESABILITAR TECLAS ESPECIAS OU OUTRAS

            If Not PermiteEnter Then
                Dim HK As Integer
                HK = e.KeyChar.GetHashCode
                If HK.Equals(851981) Then ' ENTER - RETURN ENABLE
                    e.KeyChar = ChrW(Nothing)
                End If
            End If

            If Not PermitePonto Then
                If e.KeyChar = "." Then e.KeyChar = ChrW(Nothing)
            End If

            If e.KeyChar = "'" Then e.KeyChar = ChrW(Nothing)

            If Not PermiteTracoBarra Then
                If e.KeyChar = "-" Or e.KeyChar = "/" Or e.KeyChar = "\" Or e.KeyChar = "_" Then e.KeyChar = ChrW(Nothing)
            End If

            If Not PermiteVirgula Then
                If e.KeyChar = "," Then e.KeyChar = ChrW(Nothing)
            End If

            ' Runs last, so a character already cleared above stays cleared, since Chr(0) is not
            ' numeric. With EhMoeda set, only digits, "." and "," remain.
            If EhMoeda Then
                If Not Valida_Numericos(e.KeyChar, Nothing, EhMoeda, True) Then
                    e.KeyChar = ChrW(Nothing)
                End If
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' With ValidaPontoVirgula set, "." and "," return True whatever EhMoeda is. Any other
    ''' character returns True only if IsNumeric accepts it. For example, "5" gives True, "," gives
    ''' True and "a" gives False.
    ''' </summary>
    Public Function Valida_Numericos(ByVal Caracter As String, _
                                     Optional ByVal txt As TextBox = Nothing, _
                                     Optional ByVal EhMoeda As Boolean = False, _
                                     Optional ByVal ValidaPontoVirgula As Boolean = True) As Boolean

        With txt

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
            End If

            Return True

        End With

    End Function

End Module
