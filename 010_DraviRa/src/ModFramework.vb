' Holds the DraviRa framework's shared state and small helpers as module-level globals:
' application constants, the extended-data application names, current project values, palette and
' user-control references, sizing DataTables, values handed back to LISP or between forms, and one
' variable per framework form. The helpers cover error logging through LibraryError, reading and
' writing keys in ini/cfg files through the Windows profile-string functions, rounding, and
' WinForms input handling. AutoComplete and Trata_Keypress run inside KeyPress handlers, and
' Trata_Keypress calls Valida_Numericos for currency fields. SelectionSetInfo prompts for a
' drawing selection, then fills and opens a form held in one of the form globals.
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>
''' Variáveis globais do framework DraviRa e leitura/gravação dos arquivos de configuração (ini/cfg).
''' </summary>
Module ModFramework
#Region "Class"
    ' Constantes de identificação da aplicação e do owner
    Public Const mVar_NameApplication As String = "DraviRa"
    Public Const mVar_NameOwner As String = "Dratevio"
    Private Const mVar_NameClass As String = "ModFramework"

    ' Nome da aplicação nos dados estendidos (XData) dos objetos
    Public mVar_AdsAppName As String = "APWR"
    Public mVar_AdsAppNameComplement As String = "APWR_COMPL"
    Public mVar_AdsAppApoli As String = "APOLI"

    ' Projeto e desenho correntes (Dratevio.cfg, seção AppData)
    Public mVar_NameProjTactual As String = ""
    Public mVar_NameDgwTactual As String = ""
    Public mVar_TitleReport As String = ""
    Public NameVersionApp As String = "2018"
    Public NameFolderApp As String = "Autopower"
    Public LayerCurrentApplication As String = ""
    Public TamanhoSubidaTub As Double = 0

    ' Paletas
    Public MyPaletteObjectType As Autodesk.AutoCAD.Windows.PaletteSet
    Public NamePaletteAutopower As String = "Autopower"
    Public NamePaletteProject As String = "Projetos"
    Public NamePaletteAgenda As String = "Agenda"
    Public NamePalettePot As String = "Quadros"
    ''' <summary>
    ''' Fixed GUID for the palette set, so its identity stays the same every time the module is
    ''' loaded.
    ''' </summary>
    Public NewGuidePalette As New Guid("5A3C4B1E-7D2F-4E8A-9C61-0B2D3E4F5A60")
    Public _UsrC_Project As UsrC_Project
    Public _UsrC_Info As UsrC_Info
    Public _UsrC_General As UsrCGeneral

    ' Tabelas do dimensionamento
    Public tabAeleCir As DataTable
    Public TabSoma1 As DataTable
    Public tabAelePVal As DataTable
    Public tabAeleEsq As DataTable
    Public tabAeleCons As DataTable
    Public tabAeleDP As DataTable
    Public tabAeleMan As DataTable
    Public tabAeleBase As DataTable
    Public tabAeleBaseProt As DataTable
    Public tabAeleCap_SMin As DataTable
    Public tabAeleCEBr As DataTable
    Public tabAeleErro As DataTable
    Public Repos As Boolean
    Public gbCalcSecao_Class As Boolean

    ' Retornos para o LISP e entre formulários
    Public ArrayHandle_ListaRetorno As String = "|"
    Public ArrayHandle_ListaParalelo As String = "|"
    Public ArrayTrifilarTable As ArrayList
    Public ArrayReturnForm As ArrayList
    Public ArrayReturnGeneral As Object
    Public ResultBf_Default As ResultBuffer
    Public ResultBf_Bitola As ResultBuffer
    Public RetornoFrmImport As Boolean
    Public RetornoBoolean As Boolean
    Public Msg As Boolean
    Public Dt_HandleTub_Circ As DataTable
    Public DtAgendamento As DataTable
    Public Dt_QdcDraw As DataTable
    Public RsQuadIn As DataTable

    ' Declaração dos formulários do framework
    Public frm_Loading As frmLoading
    Public frm_Legenda As frmLegenda
    Public frm_PrintQuad As frmPrintQuad
    Public frm_Import As frmImport
    Public frm_Lumens As frmLumens
    Public frm_Dr As frmDR
    Public frm_Dps As frmDPS
    Public frm_ConfigSpda As frmConfigSpda
    Public frm_IES As frmIES
    Public frm_Esquema As frmEsquema
    Public frm_DimensDescription As frmDimensDescription
    Public frm_UpdateBitola As frmUpdateBitola
    Public frm_HelpWeb As frmHelpWeb
    Public frm_SetAmbiente As frmSetAmbiente
    Public frm_SetTSaida As frmSetTSaida
    Public frm_Ambiente As frmAmbiente
    Public frm_TSaida As frmTSaida
    Public frm_Tarefa As frmTarefa
    Public frm_CircuitoAuto As frmCircuitoAuto
    Public frm_CircuitoInfo As frmDiagnostic
    Public frm_InfoError As frmInfoError
    Public frm_Visao As frmVisao
    Public frm_LineType As frmLineType
    Public frm_NovoDesenho As frmNovoDesenho
    Public frm_Inicial As Form
    Public frm_Info As FrmInfo
#End Region

    ''' <summary>
    ''' Registra o erro no log da aplicação (LibraryError).
    ''' </summary>
    Public Sub CreateErrorGalravan(ByVal ErrorObject As Object, ByVal Message As String, ByVal ShowMessage As Boolean,
                                   ByVal NameApplication As String, ByVal NameOwner As String, ByVal NameClass As String,
                                   ByVal CodeError As String, Optional ByVal SendMail As Boolean = False,
                                   Optional ByVal FileAttach As String = "", Optional ByVal EmailSupport As String = "",
                                   Optional ByVal Connection As Object = Nothing)
        ' A new LibraryError is created on every call, and all arguments, including the optional
        ' mail and connection values, are passed through unchanged.
        Dim LibraryError As New LibraryError
        LibraryError.CreateErrorGalravan(ErrorObject, Message, ShowMessage, NameApplication, NameOwner, NameClass, CodeError, SendMail, FileAttach, EmailSupport, Connection)
    End Sub

    Public Function Is64Bit() As Boolean
        Return LibraryInitial.Is64Bit()
    End Function

    ''' <summary>
    ''' Writes one key into a section of the given file; the return value is True only when the
    ''' profile call reports nonzero, and any exception shows a message box and returns False.
    ''' </summary>
    Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Try
            'Set cfg key
            Dim PA As Integer = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            If Not PA = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a String inside an Object. A missing key yields the empty default, so the result is
    ''' "" rather than Nothing.
    ''' </summary>
    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As Object
        Try
            'Get key of the cfg
            Dim sNull As String = ""
            ' The 260-space buffer is the most the call can fill, so longer values come back cut
            ' off at the buffer size.
            Dim sSetting As String = Space(260)
            Dim iAppLen As Integer = Len(sSetting)
            Dim iAppReturnValue As Integer = GetPrivateProfileString(sAppName, sKeyName, sNull, sSetting, iAppLen, sFileName)
            ' The profile call returns the number of characters copied, and Mid keeps only that
            ' prefix, dropping the unused padding spaces; a count of 0 gives "".
            Dim AppValue As String = Mid(sSetting, 1, iAppReturnValue)
            Return AppValue
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cfg", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Arredonda o valor para o número de casas decimais indicado.
    ''' </summary>
    Public Function ArredondaDecimal(ByVal nValor As Double, ByVal nDigitos As Integer) As Double
        ' Math.Round with no mode argument rounds a midpoint to the even neighbour, so
        ' ArredondaDecimal(2.5, 0) returns 2 and ArredondaDecimal(3.5, 0) returns 4.
        Return Math.Round(nValor, nDigitos)
    End Function

    ''' <summary>
    ''' Call this from the combo box's KeyPress handler. It builds the text the keystroke would
    ''' produce, and if an item starts with that text it selects the item and highlights the untyped
    ''' rest. Returns True only when a match was applied.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As System.Windows.Forms.ComboBox, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As System.Windows.Forms.TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean
 
        Dim strTemp As String
        Dim intIdx As Integer

        'just ignore specific characters
        Select Case e.KeyChar.GetHashCode
            ' Keys whose hash matches these values return False at once, leaving e.Handled
            ' untouched so the control processes them normally.
            Case 851981 ' DEL Key
                Return False
            Case 196611 'ENTER Key
                Return False
        End Select

        'Handle BACKSPACE 
        If e.KeyChar = ChrW(Keys.Back) Then
            ' With the caret at position 0 or 1, backspace clears the whole text and stops, so no
            ' match is searched for.
            If cb.SelectionStart <= 1 Then
                cb.Text = ""
                Return False
            End If

            ' With no selection the last character is dropped; with a selection the text is cut to
            ' one character before the selection start, removing both the selection and the
            ' character before it.
            If cb.SelectionLength = 0 Then
                'get text long with one char less(not remove)
                strTemp = cb.Text.Substring(0, cb.Text.Length - 1)
            Else
                'remove selection
                strTemp = cb.Text.Substring(0, cb.SelectionStart - 1)
            End If
        Else
            'Get new string 
            If cb.SelectionLength = 0 Then
                'add pressed key to texts end 
                strTemp = cb.Text & e.KeyChar
            Else
                'replace highlighted selection
                strTemp = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
            End If
        End If
 
        'get match
        intIdx = -1
        ' FindString returns the first item beginning with strTemp, ignoring case, or -1.
        intIdx = cb.FindString(strTemp)

        ' Example: items "Cobre" and "Cabo", text "C", key "o" gives strTemp "Co", which matches
        ' index 0. The text becomes "Cobre", with "bre" highlighted from position 2.
        If Not intIdx = -1 Then 'when idx<>-1 we have a matched String
            cb.SelectedText = ""
            cb.SelectedIndex = intIdx
            ' Selecting from the typed length to the end highlights only the completed part, so
            ' the next keystroke replaces it.
            cb.SelectionStart = strTemp.Length
            cb.SelectionLength = cb.Text.Length
            ' Marking the key handled stops the control from inserting the typed character,
            ' because the typed text is already part of the selected item.
            e.Handled = True
            Return True
        Else
            ' With no match, blnLimitToList decides whether the keystroke is swallowed or typed as
            ' free text.
            If blnLimitToList = True Then
                'see? selection limited to list
                e.Handled = True
            Else
                'we accept new Strings
                e.Handled = False
            End If

            ' A companion text box tied to the combo is cleared when nothing matches.
            If TxtC IsNot System.DBNull.Value And TxtC IsNot Nothing Then
                TxtC.Text = ""
            End If
            Return False

        End If

    End Function

    ''' <summary>
    ''' Filters one keystroke in place by blanking e.KeyChar, in this order: Enter, dot, apostrophe
    ''' (always blanked), dash/slash/backslash/underscore, comma, then the currency check. A key
    ''' blanked by an earlier step can no longer match a later one. A key with hash 524296 skips all
    ''' of these steps.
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
                    ' This hash check runs only when PermiteEnter is False; with True the key
                    ' passes through.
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
                ' The apostrophe is blanked whatever the flags say.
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

                    ' PermiteTracoBarra is declared ByRef, but the routine only reads it.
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
                    ' Currency fields keep only digits and, unless blanked above, "." or ",";
                    ' every other character is blanked.
                    If Not Valida_Numericos(e.KeyChar, EhMoeda:=EhMoeda) Then e.KeyChar = ""

                Case Else
                    'Nada - Trata
            End Select

        End If

        ' The result is always True; the filtering is returned only through e.KeyChar.
        Return (True)

    End Function

    ''' <summary>
    ''' Pads Str with CharStr until it reaches Qtd characters, for example CompleteString("7", 3,
    ''' "0", True) gives "007". If Str is already Qtd long or longer the loop does not run and Str
    ''' is returned unchanged. A CharStr of several characters is added once per missing position,
    ''' so the result can be longer than Qtd.
    ''' </summary>
    Public Function CompleteString(ByVal [Str] As String, ByVal Qtd As Integer, ByVal CharStr As String, Optional ByVal IsLeft As Boolean = False) As String

        'FUNCAO PARA PREENCHER O TEXTO COM O CARACTER INFORMADO (À ESQUERDA OU À DIREITA) ATÉ COMPLETAR
        Dim sAux As String = [Str]

        Try

            Dim tamD As Integer
            ' The loop count is fixed when the loop starts, from the original length of Str; a
            ' Nothing Str throws here and the Catch returns "".
            For tamD = 1 To (Qtd - Str.Length)
                If IsLeft Then
                    sAux = CharStr & sAux
                Else
                    sAux &= CharStr
                End If
            Next

            Return sAux

        Catch ex As Exception

            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Takes the integer part and adds 1 when the first decimal digit is not zero. Traced: 214.2545
    ''' splits into "214" and "2545", first digit "2", result 215; 2.09333 has first digit "0",
    ''' result 2. nDigitos does not enter the calculation.
    ''' </summary>
    Public Function Arredonda(ByRef nValor As Double, Optional ByRef nDigitos As Int16 = 0) As Double
        'A Função Arredonda arredonda um valor baseado no parametro indicado

        'Parametros:
        'Valor = Valor a ser arredondado
        'Digitos = Casas depois da virgula a manter

        'No seguinte exemplo o valor retornado sera 2,1 :
        'meuvalor = arredonda(2.09333,1)

        'No seguinte exemplo o valor retornado sera 214,255 :
        'meuvalor = arredonda(214.2545,3)

        'No seguinte exemplo o valor retornado sera 0.09 :
        'meuvalor = arredonda(0.09,1)

        Dim num1 As String
        Dim num2 As String
        Dim Potencia As String
        Dim i As Int16
        Dim F As Boolean
        Dim nTam As Int16
        Dim Valor As String
        num1 = ""
        num2 = ""
        F = False

        ' CStr uses the current culture, so the split below takes "," or "." as the separator.
        Valor = CStr(nValor)
        nTam = Len(Valor)
        ' Every character after the first separator goes to num2, so num2 holds only the decimal
        ' digits.
        For i = 1 To nTam
            If Mid(Valor, i, 1) = "," Or Mid(Valor, i, 1) = "." Then
                F = True
            Else
                If Not F Then
                    num1 = num1 & Mid(Valor, i, 1)
                Else
                    num2 = num2 & Mid(Valor, i, 1)
                End If
            End If
        Next

        ' Only the first decimal digit decides the result; later digits never affect it.
        Potencia = Left(num2, 1)

        ' Whole numbers have no separator in their text, so num2 is empty and the integer part is
        ' returned as it is.
        If Potencia = "" Then
            Arredonda = CDbl(num1)
        ElseIf Potencia = "0" Then
            Arredonda = CDbl(num1)
        Else
            ' For negatives the sign stays in num1, so -2.5 gives -2 + 1 = -1.
            Arredonda = CDbl(num1) + 1
        End If

    End Function
    ''' <summary>
    ''' Checks a single character: "." and "," are accepted whenever ValidaPontoVirgula is True,
    ''' whatever EhMoeda is; anything else is accepted only if IsNumeric accepts it.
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
            ' With ValidaPontoVirgula False, "." and "," reach this point and are judged by
            ' IsNumeric alone.
            Return (False)
        Else
            Return (True)
        End If

    End Function

    ''' <summary>
    ''' Only colors the text box: white when valid, LightCoral when invalid. The return value is
    ''' True on every path, so callers must read BackColor to learn the result.
    ''' </summary>
    Public Function ConfiguraTxt_ValorValido(ByVal Txt As TextBox, ByVal IsNumber As Boolean, Optional ByVal PermiteMaior1 As Boolean = True, Optional ByVal ValMaximoPermitido As Decimal = 0, Optional ByVal PermiteZero As Boolean = False) As Boolean
      ' Reset first so a field corrected since the last check loses its old red color.
      Txt.BackColor = Color.White
      With Txt
        If IsNumber = True Then
          If IsNumeric(Txt.Text) = False Then
            Txt.BackColor = Color.LightCoral
          Else
            ' With PermiteZero, exactly "0" returns straight away and stays white; "0.0" still
            ' goes on to the checks below.
            If PermiteZero = True Then If Txt.Text = "0" Then Return True
            ' Zero and negative values are marked invalid unless the early return above has
            ' already accepted them.
            If Double.Parse(Txt.Text) <= 0 Then Txt.BackColor = Color.LightCoral
            ' PermiteMaior1 False limits the value to the range above 0 and up to 1, and the
            ' ValMaximoPermitido check is skipped; example "1.5" is marked LightCoral.
            If PermiteMaior1 = False Then
              If Decimal.Parse(Txt.Text) > 1 Then Txt.BackColor = Color.LightCoral
            ElseIf ValMaximoPermitido <> 0 Then
              If Decimal.Parse(Txt.Text) > ValMaximoPermitido Then Txt.BackColor = Color.LightCoral
            End If
          End If
        Else
          If Txt.Text.Trim = "" Then Txt.BackColor = Color.LightCoral
        End If
      End With
      ' For text fields, only an empty or all-space value is marked invalid.
      Return True
    End Function

    ''' <summary>
    ''' Abre o cadastro de tipos de saída ("tsaida") ou o de ambientes.
    ''' </summary>
    Public Sub SelectionSetInfo(ByVal TypeForm As String)
        ' Os formulários filtram os objetos que o usuário seleciona no desenho (SSetProject)
        Dim SSetIds As Autodesk.AutoCAD.DatabaseServices.ObjectId() = {}
        ' Prompts in the active document's editor; if the user cancels or selects nothing, the
        ' form still opens with an empty id array.
        Dim SSetResult As Autodesk.AutoCAD.EditorInput.PromptSelectionResult = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetSelection()
        If SSetResult.Status = Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then SSetIds = SSetResult.Value.GetObjectIds()
        ' Matching ignores case, and any value other than "tsaida" opens the environments form.
        If LCase(TypeForm) = "tsaida" Then
            frm_TSaida = New frmTSaida
            frm_TSaida.SSetProject = SSetIds
            ' ShowDialog blocks until the form closes, so the global is set to Nothing only after
            ' the user is done with it.
            frm_TSaida.ShowDialog()
            frm_TSaida = Nothing
        Else
            frm_Ambiente = New frmAmbiente
            frm_Ambiente.SSetProject = SSetIds
            frm_Ambiente.ShowDialog()
            frm_Ambiente = Nothing
        End If
    End Sub

End Module
