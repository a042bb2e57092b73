Imports Galravan.Library.Db
Imports Library_ObviNix

''' <summary>
''' Shared state and helpers for the apartment-count dialog. Main_Renamed is the entry point and
''' fills these paths, the project id and Conn before the form opens.
''' </summary>
Module APPLICATION_Library

    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOSIZE As Short = 1
    Public Const FLAGS As Boolean = SWP_NOMOVE Or SWP_NOSIZE
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2
    Public IDProj As Double
    Public DiretorioBD As String
    Public DiretorioCorrente As String
    Public gbCalcSecao_Class As Boolean
    Public gbInitiate As Boolean
    Public frm_ContApto As frmContApto
    ''' <summary>
    ''' Section of apower.cfg that LimpaCFG empties before every run.
    ''' </summary>
    Public Const SecaoCFG As String = "DIMENSIONAMENTO"
    Public Const CirNulo As String = "     ."
    ''' <summary>
    ''' LimpaCFG clears the numbered keys SQL1 to SQL10 from this value, besides the plain SQL
    ''' key.
    ''' </summary>
    Public Const MaxSql As Short = 10
    Public DesenhoAtual As String

    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Public RsUltimosDados As DataTable = New DataTable ' RECORDSET : ULTIMOS DADOS DOS APTOS
    '
    ' mudanças feitas para colocar DataTable no Lugar de recordset
    Public TabAeleQuantPtos As DataTable = New DataTable
    ' RECORDSET : QUANTIDADE DE PONTOS PARA CADA TIPO DE VENTILADOR
    Public TabAeleContaAptos As DataTable = New DataTable ' RECORDSET : AUXILIA CONTAGEM DE APTOS EXISTENTES
    Public GridContaAptos As DataTable = New DataTable ' RECORDSET : MANIPULA ALTERACAO DE QUANTIDADE DE APARELHOS EM APTOS

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '
    '   AUTO COMPLETE : QUALQUER COMBO DA JANELA
    '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function AutoComplete(ByRef cb As ComboBox, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean

        'Esta rotina implementa a função de auto-completeção
        'conforme o usuário vai preenchendo a combobox.
        '
        'Argumentos:
        '   cb: a combobox
        '  e: O parâmetro e.KeyChar da combobox em questão
        'blnLimit: Dependendo do valor dado, a função vai
        '          limitar ao usuário a digitação somente de itens
        '          contidos na lista da combobox.
        '
        '          blnLimit = False (Default) : Usuário pode digitar
        '                                       QUALQUER COISA na combobox.
        '
        '          blnLimit = True: usuário só pode digitar itens
        '                           da lista
        '
        'Retorno:
        '          True: Se  e.KeyChar for válido (ou seja, existe um item na
        '                combobox que começa com  e.KeyChar), retorna-se TRUE.
        '          False: O resto dos casos, inclusive Enter.
        '
        '
        Dim intChosenIndex As Integer   'índice do item na combobox que começa com o texto
        ' Text the combo would hold after this key. Typing "s" at the end of "Casa" gives
        ' "Casas"; with "ab" typed and "cd" selected, "x" gives "abx". Backspace on "Casa"
        ' with no selection gives "Cas"; with a selection starting at 3 it gives "Ca".
        Dim strSearch As String 'String a buscar na combobox
        'Verifica se o KeyChar não é um Enter
        '
        Select Case e.KeyChar.GetHashCode

            ' Char hash codes here are the character code in both halves, so carriage return
            ' (13) hashes to 13 Or (13 << 16) = 851981.
            Case 851981 'Enter   Enter
                '
                'Como AutoComplete NãO PROCESSA AUTOCOMPLETE, 
                'Retornar FALSO   neste caso significa : Se usuario digitou enter , então
                ' dever-se-à ele verificar se a entrada dele no combo está
                ' contido na lista de itens do combo, pois isto nunca se verificaria
                ' aqui na AUTOCOMPLETE.
                '
                Return (False)

            ' A key hashing to 196611 also returns False before any search is made.
            Case 196611     'SHIFT+Enter       Mudanca de linha
                '
                'Como AutoComplete NãO PROCESSA AUTOCOMPLETE, 
                'Retornar FALSO   neste caso significa : Se usuario digitou enter , então
                ' dever-se-à ele verificar se a entrada dele no combo está
                ' contido na lista de itens do combo, pois isto nunca se verificaria
                ' aqui na AUTOCOMPLETE.
                '
                Return (False)


            Case Else
                'A) FAZ OUTROS TEST
        End Select

        '
        ''     A)   Se é backspace, entra aqui. Se é delete, não


        If e.KeyChar = ChrW(8) Then
            '
            ' I       Obtém a string a ser buscado

            'Se o backspace no índice 1, retorna "" à combo
            '
            If cb.SelectionStart <= 1 Then
                ' Backspace at position 0 or 1 empties the combo and returns False without
                ' setting Handled.
                cb.Text = ""
                Return (False)
            End If
            '
            ' PARA POSICOES DIFERENTE DE 0 OU 1 , FAZ ISTO:

            If cb.SelectionLength = 0 Then strSearch = cb.Text.Substring(0, cb.Text.Length - 1) _
            Else strSearch = cb.Text.Substring(0, cb.SelectionStart - 1)
        Else
            If cb.SelectionLength = 0 Then strSearch = cb.Text & e.KeyChar _
            Else strSearch = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
        End If

        'B) PROCURA O TEXTO NA COMBO

        'C) ENCONTRA UM ITEM DA COMBO QUE COMECE COM
        '   STRINGSEARCH.
        intChosenIndex = -1
        ' FindString matches the first item that starts with strSearch, ignoring case, and
        ' gives -1 when none does.
        intChosenIndex = cb.FindString(strSearch)

        If Not (intChosenIndex = -1) Then
            'Se um item é encontrado, seleciona o resto do texto.
            '
            cb.SelectedText = ""
            ' Selecting the item replaces Text with the whole item. The part after strSearch
            ' is then highlighted, so typing "Ca" against "Casa" leaves "sa" selected for the
            ' next key to overwrite.
            cb.SelectedIndex = intChosenIndex
            cb.SelectionStart = strSearch.Length
            cb.SelectionLength = cb.Text.Length
            ' The typed character is already part of the selected item, so it must not also
            ' reach the text.
            e.Handled = True
            Return (True)
        Else
            'Se não, anula a tecla pressionada
            '
            If blnLimitToList Then
                ' With blnLimitToList a key that matches no item is dropped; otherwise it is
                ' typed as usual.
                e.Handled = True
            Else
                e.Handled = False
            End If
            '
            'Dechama daqui dentro o tratamento p/ campo sem entrada de letra matching
            '
            If Not TxtC Is System.DBNull.Value And TxtC Is Nothing = False Then TxtC.Text = ""
            '
            Return (False)
        End If

    End Function

    ''' <summary>
    ''' Delete is always suppressed at KeyDown, so text can only be removed by keys that reach
    ''' KeyPress. The result is always True.
    ''' </summary>
    Public Function Trata_KeyDown(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean

        If e.KeyCode = System.Windows.Forms.Keys.Delete Then e.SuppressKeyPress = True

        Return True

    End Function

    ''' <summary>
    ''' Filters one typed character by overwriting e.KeyChar rather than setting Handled. A key
    ''' hashing to 524296 skips every filter. The steps run in order: Enter, point, apostrophe,
    ''' dash and slashes, comma, then the currency check, so a later step sees a character
    ''' already blanked by an earlier one. Returns True in every case.
    ''' </summary>
    Public Function Trata_Keypress(ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal EhMoeda As Boolean = False, Optional ByVal PermitePonto As Boolean = True, Optional ByVal PermiteVirgula As Boolean = True, Optional ByRef PermiteTracoBarra As Boolean = True, Optional ByVal EhCPF As Boolean = False, Optional ByVal PermiteEnter As Boolean = False) As Boolean

        '
        ' ESPAÇO EM BRANCO

        If e.KeyChar.GetHashCode.Equals(524296) Then
            '
        Else
            '''''''''''''''''''''''''''''''''''''''''''''''
            '                                             '
            '   ENTER   ENTER   ENTER   ENTER   ENTER   '                  
            '                                             '
            '''''''''''''''''''''''''''''''''''''''''''''''

            Select Case PermiteEnter
                Case False
                    Select Case e.KeyChar.GetHashCode
                        Case 851981 'Enter
                            e.KeyChar = ""
                        Case Else
                            '
                    End Select
                Case True
                    '
                    'PERMITE QUEBRA DE LINHA

            End Select


            '''''''''''''''''''''''''''''''''''
            '                                  '
            '    ACEITA PONTO             '
            '       OU NAO                       '
            '                                  '
            '''''''''''''''''''''''''''''''''
            Select Case PermitePonto
                Case False

                    If e.KeyChar = "." Then
                        e.KeyChar = ""
                    End If

                Case Else
                    '    NADA : VALE SUA DIGITAÇÃO 
            End Select

            '''''''''''''''''''''''''''''''''''
            '                                  '
            '   INTERCEPTA   O APOSTROFO
            '                                  '
            '''''''''''''''''''''''''''''''''
            If e.KeyChar = "'" Then
                ' The apostrophe is removed whatever the flags say.
                e.KeyChar = ""
            End If
            '
            '''''''''''''''''''''''''''''''''''
            '                                  '
            '       ACEITA OU NÃO TRAÇO      '
            '              BARRA    _          '
            '                                  '
            '''''''''''''''''''''''''''''''''
            Select Case PermiteTracoBarra
                Case False

                    ' One flag governs hyphen, slash, backslash and underscore together.
                    If e.KeyChar = "-" Or e.KeyChar = "/" Or e.KeyChar = "\" Or e.KeyChar = "_" Then
                        e.KeyChar = ""
                    End If

                Case Else
                    'Nada - Trata
            End Select

            '''''''''''''''''''''''''''''''''''
            '                                  '
            '       VIRGULAS : SIM/NÃO       '
            '                                  '
            '''''''''''''''''''''''''''''''''
            Select Case PermiteVirgula

                Case False
                    If e.KeyChar = "," Then
                        e.KeyChar = ""
                    End If

                Case Else
                    'Nada - Trata
            End Select
            '
            Select Case EhMoeda
                Case True
                    ' Only with EhMoeda is the character checked as numeric; the other flags
                    ' alone let letters through.
                    If Not Valida_Numericos(e.KeyChar, EhMoeda:=EhMoeda) Then e.KeyChar = ""

                Case Else
                    'Nada - Trata
            End Select

        End If

        Return (True)

    End Function

    ''' <summary>
    ''' '.' and ',' pass whenever ValidaPontoVirgula is True, in both EhMoeda cases. Any other
    ''' character passes only if IsNumeric accepts it, so "7" passes and "a" fails.
    ''' </summary>
    Public Function Valida_Numericos(ByVal Caracter As String, Optional ByVal txt As TextBox = Nothing, Optional ByVal EhMoeda As Boolean = False, Optional ByVal ValidaPontoVirgula As Boolean = True) As Boolean
        '
        '   Esta rotina recebe um caractere e procura validar se
        '     a digitação é um numerico
        '**************************************************
        Dim txtNumerico As TextBox = txt

        If ValidaPontoVirgula = True Then
            '
            '' ACEITA VIRGULA NO MEIO
            If EhMoeda = True Then
                If Caracter = "." Or Caracter = "," Then
                    Return (True)
                End If
            Else
                '' ACEITA VIRGULA NO MEIO
                '
                If Caracter = "." Or Caracter = "," Then

                    Return (True)
                End If
            End If
        End If
        '
        '''''''''''
        '   VALIDAÇÃO, AGORA , DOS CARACTERES NUMERICOS
        '
        If Not IsNumeric(Caracter) Then
            Return (False)
        Else
            Return (True)
        End If

    End Function

    ''' <summary>
    ''' Reads CodeApplication from IniApp.ini in the install folder and passes it to
    ''' LibraryValidation.KeyWindows. Succeeds only when the result equals strSubApp.
    ''' </summary>
    Public Function Initialize() As Boolean

        On Error GoTo Problema
        '
        ' Checa Chave de Registro dos Componentes das Bibliotecas ObviNix
        Const strSubApp As String = "HHH211"  'Informa ID único aqui
        Dim objValidate As LibraryValidation
        Dim strRetorno As String
        Dim strSubAppAtivo As String
        Dim strIniApp As String
        '
        '   IDENTIFICA O  APP.INI
        strIniApp = APWR_Library.Galravan_GetCfg("Configuration", "CodeApplication", GALRAVAN_library.GetAppInstall() & "IniApp.ini")
        objValidate = New LibraryValidation
        '   PASSAGEM DO NOME DO ARQUIVO DE VALIDACAO
        strSubAppAtivo = objValidate.KeyWindows(strIniApp)
        '
        Initialize = True

        ' A mismatch shows a critical message and returns False.
        If Not strSubAppAtivo = strSubApp Then
            MsgBox("Arquivos não carregados corretamente ! A aplicação será finalizada !", MsgBoxStyle.Critical, "Aplicação não configurada")
            Initialize = False
        End If

        objValidate = Nothing
        '
Problema:
        ' The success path also falls into this label. Err.Number is 0 then, so the value set
        ' above is returned. Any runtime error ends here with False.
        If Err.Number Then
            MsgBox("Ocorrência de erro : Inicializando componentes do software - Registro inválido : Description - " & Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Componentes inválidos")
            Return (False)
        End If


    End Function

    ''' <summary>
    ''' Stores the connection in the module-level Conn and also returns it. Main_Renamed ignores
    ''' the return and relies on Conn.
    ''' </summary>
    Public Function OpenConn() As Object

        Dim oConn As Galravan.Library.Db.LibraryConnection = New Galravan.Library.Db.LibraryConnection

        With oConn
            '
            ''  SETA DB
            .TypeDb = APWR_Library.gsArquivoBD_P
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            Conn = .Galravan_OpenConnectionDB
            '''''''''''''''''''''''''''''''''''''''''''''''''
        End With

        ' Only the LibraryConnection wrapper is released; the connection stays referenced by
        ' Conn.
        oConn = Nothing


        Return (Conn)

    End Function

    Public Conn As Data.OleDb.OleDbConnection
    Public Repos As Boolean
    Public Msg As Boolean


    ''' <summary>
    ''' Order matters: the cfg section is cleared before any paths are read, the database file
    ''' is checked before messages load, and the form opens last. Any failure jumps to
    ''' ANALISA_ERRO, so the dialog is not shown.
    ''' </summary>
    Public Sub Main_Renamed()
        '
        On Error GoTo ANALISA_ERRO
        '************************
        '
        Dim sSql() As String = New String(22) {}
        Dim oRsModelo As Object
        Dim DiretorioAutocad As String
        '
        Dim strNomeDesenhoAtual As String

        Const strNameRoutine As String = ""
        ''  gbINITIATE INICIADO EM TRUE NA APPLICATION
        gbInitiate = True
        ' 
        OpenConn()
        '
        '   Pega diretório base da instalação
        DiretorioAutocad = APWR_Library.APWR_sGetInstallationDirectory
        ' Later paths are built by plain concatenation, so the directory must end in a
        ' backslash: "Base" becomes "Base\" and then "Base\DrateVio.cfg".
        If Right(DiretorioAutocad, 1) <> "\" Then
            DiretorioAutocad = DiretorioAutocad & "\"
        End If
        '
        'INIT SYSTEM
        '   Apaga Infos Antigas Da Secao CFG Para Nova Execucao
        LimpaCFG()
        '
        'Carrega Paths como default para execução!

        DiretorioCorrente = APWR_Library.APWR_sGetProjectAppDirectory
        ' Full path of APower.mdb. No separator is added here, so the database directory must
        ' already end in one.
        DiretorioBD = APWR_Library.APWR_sGetDataBaseDirectory & APWR_Library.gsArquivoBD
        '
        ' pega a informação do projeto corrente do AENGEDWG no 'C:\AENGEPRG\DrateVio.cfg'
        DesenhoAtual = Trim$(APWR_Library.Galravan_GetCfg("AppData", "AENGEDWG", DiretorioAutocad & "DrateVio.cfg"))

        ' IDProj is a Double, so the trimmed text is converted; an empty or non-numeric value
        ' raises and lands in ANALISA_ERRO.
        IDProj = Trim$(APWR_Library.Galravan_GetCfg("AppData", "AENGEPROJID", DiretorioAutocad & "DrateVio.cfg"))
        '
        Dim sFileName2 As String
        '
        sFileName2 = Dir(DiretorioBD, Microsoft.VisualBasic.FileAttribute.Normal)
        '
        If sFileName2 = "" Then
            ' Dir returns an empty string when the database file is missing. Raising here
            ' stops the routine before the form is created.
            Err.Raise(-10, , APWR_Library.APWR_sGetMsgRsc(6159))
        End If

        APWR_Library.APWR_LoadResourceMessage()

        ' Mostra a Tela

        frm_ContApto = New frmContApto

        ' ShowDialog blocks until the form closes; the reference is then cleared.
        With frm_ContApto
            '
            .ShowDialog()
        End With
        frm_ContApto = Nothing
        '
        Exit Sub
        '
ANALISA_ERRO:
        '
        Dim NameRoutine As String = ""
        ' Every error in this routine is reported here under code 0501. NameRoutine is empty,
        ' so only the code appears.
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "0501 - " & NameRoutine, True)

    End Sub
    '

    Public Sub LimpaCFG()

        ' Empties the DIMENSIONAMENTO keys in the apower.cfg found in the folder named by
        ' AENGECAPP under the install directory. WritePrivateProfileString with an empty
        ' string keeps each key with an empty value rather than deleting it.
        On Error GoTo ANALISA_ERRO

        Dim NameRoutine As String = ""
        Dim i As Short
        Dim DiretorioCfg As String
        Dim DiretorioAutocad, Diretorio As String
        Dim bErro As Boolean

        DiretorioAutocad = APWR_Library.APWR_sGetInstallationDirectory
        If Right(DiretorioAutocad, 1) <> "\" Then
            DiretorioAutocad = DiretorioAutocad & "\"
        End If
        DiretorioCfg = APWR_Library.Galravan_GetCfg("AppData", "AENGECAPP", DiretorioAutocad & "DrateVio.cfg")
        Diretorio = DiretorioAutocad & DiretorioCfg & "\"
        '
        ''''''
        ' BORRA ANTES DE  INIT SYSTEM.
        ''''''
        'Não foram copiados. Isto deve ser feito para evitar
        '  mostrar "Reserva/Ultimo Dimensionado : S/N".
        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "SQL", "", Diretorio & "apower.cfg")

        ' Clears SQL1 through SQL10.
        For i = 1 To MaxSql
            ' Each result overwrites bErro, so a failed write does not stop the remaining
            ' keys.
            bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, ("SQL" & CStr(i)), "", Diretorio & "apower.cfg")
        Next

        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "LISTA", "", Diretorio & "apower.cfg")
        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "ANGULO", "", Diretorio & "apower.cfg")
        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "FORMATO", "", Diretorio & "apower.cfg")
        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "VALORNULO", "", Diretorio & "apower.cfg")
        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "TITULO", "", Diretorio & "apower.cfg")
        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "QUADRO", "", Diretorio & "apower.cfg")

        bErro = APWR_Library.Galravan_SetCfg(SecaoCFG, "FORMATABELA", "", Diretorio & "apower.cfg")
        '
        Exit Sub
        '
ANALISA_ERRO:
        '
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "0518", True)

    End Sub

End Module
