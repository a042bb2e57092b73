Option Explicit On


Imports Galravan.Library.Db

Module APPLICATION_Library

    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOSIZE As Short = 1
    Public Const FLAGS As Boolean = CBool(SWP_NOMOVE Or SWP_NOSIZE)
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2
    Public Const FilePrint As String = "layout1.txt"
    Public Const GalravanFile As String = "Dratevio.cfg"
    Public DadosAptoDesc() As String
    Public DadosAptoDem() As String
    Public frm_CalcDem As frmCalcDem
    Public frm_Desenho As frmDesenho
    Public Fator1Cargas As Double
    Public Fator1Area As Double
    Public Fator2 As Double
    Public DemArea As Double
    Public DemApto As Double
    Public DemAptoTotal As Double
    Public DemCondominio As Double
    Public NroApto As Short
    Public AreaApto As Double
    Public Fdiv As Double
    Public NroAptoTotal As Short
    Public AreaAptoTotal As Double
    Public Demanda As Double
    Public SUMDemandaQuadros As Double
    Public DiretorioBD As String
    Public mbCmdDesenho As Boolean
    Public gsDBPasswordAPWR As String
    Public PathBase As String
    Public CirSoma As String
    Public IdAtual As String
    Public Conn As OleDb.OleDbConnection
    Public DiretorioCorrente As String

    ''' <summary>
    ''' Opens the APOWER database into the shared Conn. On any error the message box is shown and
    ''' the function falls out with its default False, so Main_Renamed stops before using Conn.
    ''' </summary>
    Function OpenConn() As Boolean
        On Error GoTo Mensagem_Error
        Conn = New OleDb.OleDbConnection
        Dim ClDb As New LibraryConnection

        With ClDb
            .TypeDb = "APOWER"
            Conn = DirectCast(.Galravan_OpenConnectionDB(), OleDb.OleDbConnection)
        End With
        ClDb = Nothing

        ' Reached only after Conn has been assigned; this Return keeps the success path out of the
        ' error handler below.
        Return True
Mensagem_Error:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
        Exit Function
    End Function

    ''' <summary>
    ''' Start-up order is install directory, database connection, project id, database file check,
    ''' message resources, settings reset and then the modal demand dialog. Any raised error ends
    ''' the sequence in GALRAVAN_ShowError.
    ''' </summary>
    Public Sub Main_Renamed()
        On Error GoTo ErrorHandler

        'Atribui diretóriocorrente
        DiretorioCorrente = APWR_sGetProjectAppDirectory()

        Dim ClDb As New LibraryConnection
        If Not OpenConn() Then Exit Sub

        'Get Id Atual
        IdAtual = GetIdAtual()

        ' Verifica se o arquivo de banco de dados padrão do AutoPower, no formato Microsoft Access foi instalado
        DiretorioBD = APWR_sGetDataBaseDirectory() & gsArquivoBD

        'Essa parte é para informar a pasta do banco de dados caso ela seja alterada
        Dim sTmp As String

        ' Dir returns an empty string when the file is absent, which raises error -10 and skips
        ' the dialog.
        sTmp = Dir(DiretorioBD, vbNormal)

        If sTmp = "" Then
            Err.Raise(-10, , APWR_sGetMsgRsc("91"))
        End If

        'Carrega as mensagens contidas no arquivo de recursos de mensagens de erro
        APWR_LoadResourceMessage()

        ' Read after APWR_LoadResourceMessage, since the message texts come from the resource DLL
        ' loaded there.
        CirSoma = APWR_sGetMsgRsc("94")

        'Limpa as Opções de Parametros do AutoCAD

        Call LimpaCFG()

        'Mostra o Formulario para Que o Usuario Realize o Cálculo da Demanda

        frm_CalcDem = New frmCalcDem
        ' ShowDialog blocks, so Main_Renamed returns only after the form closes.
        frm_CalcDem.ShowDialog()

        Exit Sub

ErrorHandler:
        GALRAVAN_ShowError(Err, " - " & gsArquivoBD, True)

    End Sub

    ''' <summary>
    ''' Empties the CALCULO DEMANDA keys of the user's apower.cfg so the demand dialog opens with no
    ''' saved SQL, title, list, angle, format, null value or table form.
    ''' </summary>
    Private Sub LimpaCFG()

        On Error GoTo ErrorHandler

        'Vaiável que guarda o diretório do usuário
        Dim strUsProjCFG As String

        'Variavel que guarda o diteiro do DrateVioAPower
        Dim strDirInstalacao As String

        ' The cfg path is the installation directory, then the application folder read from
        ' AENGECAPP, then "\apower.cfg". With "C:\Inst\" and "APP" it is "C:\Inst\APP\apower.cfg".
        strDirInstalacao = APWR_sGetInstallationDirectory()

        'Ler o arquivo de configuração para buscar o nome do usuário
        strUsProjCFG = Galravan_GetCfg("APPDATA", "AENGECAPP", strDirInstalacao & "DrateVio.cfg")

        'Variável responsável por verificar se limpou as opções

        Dim bSetCfg As Boolean

        'Limpa as opções da seção CALCULO DEMANDA
        bSetCfg = Galravan_SetCfg("CALCULO DEMANDA", "SQL", "", strDirInstalacao & strUsProjCFG & "\" & gsAPwrCFG)
        bSetCfg = Galravan_SetCfg("CALCULO DEMANDA", "TITULO", "", strDirInstalacao & strUsProjCFG & "\" & gsAPwrCFG)
        bSetCfg = Galravan_SetCfg("CALCULO DEMANDA", "LISTA", "", strDirInstalacao & strUsProjCFG & "\" & gsAPwrCFG)
        bSetCfg = Galravan_SetCfg("CALCULO DEMANDA", "ANGULO", "", strDirInstalacao & strUsProjCFG & "\" & gsAPwrCFG)
        bSetCfg = Galravan_SetCfg("CALCULO DEMANDA", "FORMATO", "", strDirInstalacao & strUsProjCFG & "\" & gsAPwrCFG)
        bSetCfg = Galravan_SetCfg("CALCULO DEMANDA", "VALORNULO", "", strDirInstalacao & strUsProjCFG & "\" & gsAPwrCFG)
        bSetCfg = Galravan_SetCfg("CALCULO DEMANDA", "FORMATABELA", "", strDirInstalacao & strUsProjCFG & "\" & gsAPwrCFG)

        Exit Sub

ErrorHandler:
        GALRAVAN_ShowError(Err, "2650" & gsArquivoBD, True)

    End Sub


    ''' <summary>
    ''' Closes only an open connection, so calling it when Conn is already closed does nothing.
    ''' Always returns True.
    ''' </summary>
    Public Function CloseConn()
        If Conn.State = ConnectionState.Open Then Conn.Close()
        Return True
    End Function

    ''' <summary>
    ''' Project id comes from the AENGEPROJID key of the AppData section in Dratevio.cfg in the
    ''' install directory.
    ''' </summary>
    Function GetIdAtual() As String
        Return Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & GalravanFile)
    End Function

    ''' <summary>
    ''' Returns True only when the typed text matched an item. With blnLimitToList, keys that match
    ''' nothing are swallowed. TxtC, when given, is emptied on a miss.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As System.Windows.Forms.ComboBox,
                     ByVal e As System.Windows.Forms.KeyPressEventArgs, _
 Optional ByVal blnLimitToList As Boolean = False, _
 Optional ByVal TxtC As System.Windows.Forms.TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean

        'This function should be called from the KeyPress event. 

        'Call this function on the key press event of a combobox, 
        Dim intIdx As Integer
        Dim strTemp As String

        'Ignore these keys. 
        Select Case e.KeyChar.GetHashCode

            ' Char.GetHashCode repeats the character code in both 16-bit halves, so each case
            ' matches exactly one character. These two keys leave the combo untouched.
            Case 851981
                Return False
            Case 196611
                Return False
        End Select

        'Check for the backspace key, and select the proper text for
        'searching. 
        If e.KeyChar = Chr(8) Then
            ' With the caret at or before the first character, backspace clears the whole text
            ' instead of searching.
            With cb
                If .SelectionStart <= 1 Then
                    .Text = ""
                    Return False
                End If

                ' With no selection the last character is dropped. With a selection, the search
                ' text ends one before the selection start, e.g. "Cabo" with selection from 3
                ' searches "Ca".
                If .SelectionLength = 0 Then
                    strTemp = .Text.Substring(0, .Text.Length - 1)
                Else
                    strTemp = .Text.Substring(0, .SelectionStart - 1)
                End If
            End With
        Else

            ' The typed character is appended, or it replaces the highlighted tail left by a
            ' previous match.
            With cb
                If .SelectionLength = 0 Then
                    strTemp = .Text & e.KeyChar
                Else
                    strTemp = .Text.Substring(0, .SelectionStart) & e.KeyChar
                End If
            End With
        End If

        'Search for, and select the item.   

        intIdx = -1
        ' FindString matches items that start with strTemp, ignoring case, and returns -1 when
        ' none does.
        intIdx = cb.FindString(strTemp)

        If intIdx <> -1 Then

            With cb

                ' Selecting the item and highlighting the part past strTemp lets the next key
                ' overwrite the suggested tail. Handled stops the key from being inserted a second
                ' time.
                .SelectedText = ""
                .SelectedIndex = intIdx

                .SelectionStart = strTemp.Length
                .SelectionLength = .Text.Length

                e.Handled = True
                Return True
            End With
        Else

            If blnLimitToList Then
                e.Handled = True
            Else
                e.Handled = False
            End If

            If TxtC IsNot DBNull.Value And TxtC IsNot Nothing Then TxtC.Text = ""
            Return False
        End If
    End Function

    ''' <summary>
    ''' Delete is suppressed so it never reaches the control. The result is always True.
    ''' </summary>
    Public Function Trata_KeyDown(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        '        Função para tratamento de e.KeyDown nos demais formulários.

        If e.KeyCode = Keys.Delete Then
            e.SuppressKeyPress = True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Filters one key in place by replacing rejected characters with an empty char value. Always
    ''' returns True.
    ''' </summary>
    Public Function Trata_Keypress(ByVal e As System.Windows.Forms.KeyPressEventArgs,
            Optional ByVal EhMoeda As Boolean = False,
            Optional ByVal PermitePonto As Boolean = True,
            Optional ByVal PermiteVirgula As Boolean = True,
            Optional ByRef PermiteTracoBarra As Boolean = True,
            Optional ByVal EhCPF As Boolean = False, Optional ByVal PermiteEnter As Boolean = False) As Boolean


        'Esta função deve ser chamada por eventos KeyPress
        'Trata a entrada de dados para os textbox e combo, entre outros


        'Quando é um textbox multilinhas, ao pressionar enter permanece na linha de baixo
        'Então se este parametro estiver como falso, o enter sera ignorado

        Select Case e.KeyChar.GetHashCode

        ' Backspace is never filtered, whatever the options.
        Case 524296 ' BACKSPACE

        Case Else

            If Not PermiteEnter Then
                Select Case e.KeyChar.GetHashCode
                    Case 851981
                        e.KeyChar = ""
                End Select
            End If

            If Not PermitePonto Then
                If e.KeyChar = "." Then e.KeyChar = ""
            End If

            ' The apostrophe is removed under every option combination.
            If e.KeyChar = "'" Then e.KeyChar = ""

            If Not PermiteTracoBarra Then
                If e.KeyChar = "-" Or e.KeyChar = "/" Or e.KeyChar = "\" Or
                        e.KeyChar = "_" Then e.KeyChar = ""
            End If


            If Not PermiteVirgula Then
                If e.KeyChar = "," Then e.KeyChar = ""
            End If

            ' The currency check runs last, so only digits, '.' and ',' that survived the earlier
            ' filters remain.
            If EhMoeda Then
                If Not Valida_Numericos(e.KeyChar, EhMoeda:=EhMoeda) Then e.KeyChar = ""
            End If

        End Select

        Return True


    End Function

    ''' <summary>
    ''' A single character passes if IsNumeric accepts it, or if it is '.' or ',' while
    ''' ValidaPontoVirgula is True. EhMoeda gives the same result either way.
    ''' </summary>
    Public Function Valida_Numericos(ByVal Caracter As String, Optional ByVal txt As TextBox = Nothing, Optional ByVal EhMoeda As Boolean = False, Optional ByVal ValidaPontoVirgula As Boolean = True) As Boolean

        Dim oTxt As TextBox = txt
        ' Valida campos numericos
        'Campos que aceitam , são aqueles que tem coordenadas de curvas horárias, bem como sensibilidade, fluxos etc.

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
