Imports System.Data.OleDb
Imports Galravan.Library.Db

''' <summary>
''' Shared state for the add-in: the connection, paths, current project and page, and the design
''' values the dialogs exchange.
''' </summary>
Module Application_Library


    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" ( _
        ByVal hwnd As Integer, _
        ByVal lpOperation As String, _
        ByVal lpFile As String, _
        ByVal lpParameters As String, _
        ByVal lpDirectory As String, _
        ByVal nShowCmd As Integer) As Integer


    ''' <summary>
    ''' With GWL_EXSTYLE, this reads the extended window style; WS_EX_LAYERED must be set there
    ''' before SetLayeredWindowAttributes with LWA_ALPHA can change a window's opacity.
    ''' </summary>
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" ( _
    ByVal hwnd As Integer, _
    ByVal nIndex As Integer) As Integer

    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" ( _
        ByVal hwnd As Integer, _
        ByVal nIndex As Integer, _
        ByVal dwNewLong As Integer) As Integer

    Private Declare Function SetLayeredWindowAttributes Lib "user32" ( _
        ByVal hwnd As Integer, _
        ByVal crKey As Integer, _
        ByVal bAlpha As Byte, _
        ByVal dwFlags As Integer) As Integer

    Private Const GWL_EXSTYLE As Short = -20
    Private Const WS_EX_LAYERED = &H80000
    Private Const LWA_ALPHA = &H2
    Public gsApwrDBDirectory As String
    ''' <summary>
    ''' Private to this module, so it is a different variable from the lResourceMsg in APWR_Library;
    ''' only code here can set it.
    ''' </summary>
    Private lResourceMsg As Integer
    Public gsTipoNav_Class As String
    Public ConnGALRAVAN As OleDbConnection
    Dim RsProj As New DataTable
    Dim RsGeral As New DataTable
    Public Conn As OleDbConnection
    Dim PathAPWR As String
    Dim PathGalravan As String
    Dim PathDraw As String
    Dim PathGalravanMDB As String
    Public IDTactual As Int16
    Public NPagTactual As Int16
    Public ProjTactual As String
    Public DrawTactual As String
    Public DrawAnt As String
    Public DrawProx As String
    Public NPagAnterior As Int16
    Public NPagProximo As Int16
    Public frm_Imp As frmImp
    Public CodPagAnterior As Int16
    Public CodPagProximo As Int16
    Public frm_Pararaio As frmParaRaio
    Public frm_SelImp As frmSelImp
    Public frm_Desenho As frmDesenho
    Dim CODPRI_PAG As Double
    Dim CODULT_PAG As Double
    Dim DRAWPRI_PAG As String
    Dim DRAWULT_PAG As String
    Dim NroPAGPRI_PAG As Int16
    Dim QUANTPAG_PROJ As Int16
    Dim NroPAGULT_PAG As Int16
    Dim CODPROX_PAG As Double
    Dim CODANT_PAG As Double
    Dim DRAWPROX_PAG As String
    Dim DRAWANT_PAG As String
    Dim NroPAGPROX_PAG As Int16
    Dim NroPAGANT_PAG As Int16
    Public Altura As String
    Public Plano As String
    Public Largura As String
    Public Comprimento As String
    Public Material As String
    Public DescNivel As String
    Public Nivel As String
    Public EspDescidas As String
    Public Aterramento As String
    Public Quantidade As String
    Public Eletrodo As String
    Public Aneis As String
    Public EspHorizontal As String
    Public Cabo As String
    Public NumeroDescidas As String
    Public EspVertical As String
    Public Conteudo As String
    Public Ocupacao As String
    Public Localizacao As String
    Public Topografia As String
    Public DiasTempestade As String
    Public NroCaptor_Eletro As String
    Public AlturaCaptor_Eletro As String
    Public MalhaComp_Eletro As String
    Public MalhaLarg_Comp As String
    Public NroCaptor2_Eletro As String
    Public MalhaComplarg_Faraday As String
    Public MalhaCompComp_Faraday As String
    Public NroConector_Faraday As String
    Public MalhalargComp_Faraday As String
    Public MalhalargLarg_Faraday As String
    Public Captor2_Frank As String
    Public Ang_Frank As String
    Public Captor1_Frank As String
    Public Captor3_Frank As String
    Public Raio_Faraday As String
    Public NroCaptor_Frank As String
    Public Largura_Faraday As String
    Public UNIDADE_MEDIDA As String
    Public ESCALA_DESENHO As String
    Public LTSCALE As String
    Public DIMSCALE As String
    ''' <summary>
    ''' The connection must open before the parameters are read. ShowDialog blocks until the dialog
    ''' closes. Resume Next continues after a failing line, so the dialog still opens even if
    ''' reading the parameters fails.
    ''' </summary>
    Sub Main_Renamed()
        On Error GoTo trata_Err

        If Not OpenConn() Then Exit Sub
        Call InicialParametros()
        frm_Pararaio = New frmParaRaio
        frm_Pararaio.ShowDialog()
        frm_Pararaio = Nothing

        Exit Sub
trata_Err:
        MsgBox(Err.Description)
        Resume Next
    End Sub
    ''' <summary>
    ''' Returns True when the typed text is the start of a list item. The key is then consumed and
    ''' the rest of the item stays selected, so the next key replaces it. Example: items "Cobre",
    ''' text "Co", key "b" gives "Cobre" with "re" selected.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As System.Windows.Forms.ComboBox, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As System.Windows.Forms.TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean
 
        Dim strTemp As String
        Dim intIdx As Integer

        'just ignore specific characters
        Select Case e.KeyChar.GetHashCode
            ' These keys return without setting e.Handled, so the combo box handles them as usual.
            Case 851981 ' DEL Key
                Return False
            Case 196611 'ENTER Key
                Return False
        End Select

        'Handle BACKSPACE 
        If e.KeyChar = ChrW(Keys.Back) Then
            ' With the caret at or before the first character, backspace clears all the text.
            ' Handled stays False.
            If cb.SelectionStart <= 1 Then
                cb.Text = ""
                Return False
            End If

            ' With no selection the last character is dropped wherever the caret is. With a
            ' selection, the character before it goes too. Example: "Cobre" with "re" selected
            ' (start 3) leaves "Co".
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
        ' FindString returns the first item that starts with the text, ignoring case, or -1.
        intIdx = cb.FindString(strTemp)

        If Not intIdx = -1 Then 'when idx<>-1 we have a matched String
            ' Setting SelectedIndex replaces the text with the whole item, and the selection then
            ' starts after the typed part.
            cb.SelectedText = ""
            cb.SelectedIndex = intIdx
            cb.SelectionStart = strTemp.Length
            cb.SelectionLength = cb.Text.Length
            ' The key is already part of the new text, so it must not be inserted again.
            e.Handled = True
            Return True
        Else
            ' With no match, blnLimitToList drops the key; otherwise the key is typed normally.
            If blnLimitToList = True Then
                'see? selection limited to list
                e.Handled = True
            Else
                'we accept new Strings
                e.Handled = False
            End If

            ' A companion text box is cleared whenever the text matches no item.
            If TxtC IsNot System.DBNull.Value And TxtC IsNot Nothing Then
                TxtC.Text = ""
            End If
            Return False

        End If

    End Function
    ''' <summary>
    ''' Returns False after showing the error; callers must stop then, as Main_Renamed does. Conn is
    ''' replaced by the connection the library returns for TypeDb "APOWER".
    ''' </summary>
    Public Function OpenConn() As Boolean
        On Error GoTo Trata_Erro

        ' Abre conexão com o banco de dados

        Dim aLibdb As New Galravan.Library.Db.LibraryConnection


        Conn = New OleDbConnection

        With aLibdb
            .TypeDb = "APOWER"
            Conn = .Galravan_OpenConnectionDB

        End With

        aLibdb = Nothing

        OpenConn = True
        Exit Function

Trata_Erro:

        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
        OpenConn = False

    End Function
    Public Function CreateErr(ByRef ErrNro As Double, ByRef ErrDesc As String)

        On Error GoTo trata_Erro

        MsgBox("Ocorrência de erro : " & ErrNro & " - " & ErrDesc, MsgBoxStyle.Information, "Erro")
        Exit Function

trata_Erro:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")


    End Function
    ''' <summary>
    ''' PathGalravan must be set before GetFieldsProject_Atual, because every config path is built
    ''' from it. Paths are joined by plain concatenation, so the install directory must end with a
    ''' separator.
    ''' </summary>
    Function InicialParametros()
        'inicializa os parametros e paths
        PathAPWR = GetAppInstall()
        PathGalravan = PathAPWR
        PathGalravanMDB = PathGalravan & "galravan.mdb"

        Call GetFieldsProject_Atual()
        Return True

    End Function
    Function GetFieldsProject_Atual()
        'resgata dados gerais do projeto corrente
        On Error GoTo trataErro

        Dim SAREA As String
        Dim sProj As String
        Dim sDraw As String

        sProj = Galravan_GetCfg("AppData", "AENGEPROJ", PathGalravan & "DrateVio.cfg")
        sDraw = Galravan_GetCfg("AppData", "AENGEDWG", PathGalravan & "DrateVio.cfg")
        SAREA = Galravan_GetCfg("AppData", "AENGEPATH", PathGalravan & "DrateVio.cfg")
        ' A non-numeric or out-of-range value fails the conversion to Int16; the error is shown
        ' and reading continues.
        IDTactual = Galravan_GetCfg("AppData", "AENGEPROJID", PathGalravan & "DrateVio.cfg")

        Dim sArquivoConf As String

        ' Example: PathGalravan "C:\App\", project "P1", drawing "D01" give
        ' "C:\App\P1\APWR\D01.cfg".
        sArquivoConf = PathGalravan & sProj & "\APWR\" & sDraw & ".cfg"

        ESCALA_DESENHO = Galravan_GetCfg("DRAWING", "ESCALA", sArquivoConf)
        UNIDADE_MEDIDA = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", sArquivoConf)

        ' An empty page number becomes 0 rather than failing the conversion.
        If Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg") <> "" Then
            NPagTactual = Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg")
        Else
            NPagTactual = 0
        End If
        ProjTactual = sProj
        DrawTactual = sDraw

        ' Returns before the handler. After an error, Resume Next goes on with the next line, so
        ' later fields are still read.
        Return True
trataErro:
        CreateErr(Err.Number, Err.Description)
        Resume Next

    End Function
    ''' <summary>
    ''' Runs Sql as given on Conn and returns column Campo of the first row as text, or "" when
    ''' there are no rows.
    ''' </summary>
    Function GetCampoString(ByRef Sql As String, ByRef Campo As String)

        On Error GoTo trata_Erro


        Dim RsGeralACL As New System.Data.DataTable
        With RsGeralACL
            Dim Adapter As New OleDbDataAdapter(Sql, Conn)
            Dim dtable As New DataTable
            Adapter.Fill(dtable)
            If dtable.Rows.Count > 0 Then
                GetCampoString = dtable.Rows(0).Item(Campo).ToString
            Else
                GetCampoString = ""
            End If


        End With
        RsGeralACL = Nothing
        Exit Function
trata_Erro:
        CreateErr(Err.Number, Err.Description)
        Resume Next

    End Function
    ''' <summary>
    ''' Only selects the whole text; it does not move focus.
    ''' </summary>
    Function FocusTXT(ByRef Txt As System.Windows.Forms.TextBox)

        'Efetua o foco do text box
        Dim TxtC As System.Windows.Forms.TextBox
        TxtC = Txt
        With TxtC
            .SelectionStart = 0
            .SelectionLength = Len(.Text)

        End With

        TxtC = Nothing

        Return True

    End Function
    ''' <summary>
    ''' Empty text counts as valid. Otherwise IsNumeric decides, using the current culture's
    ''' separators, and a message is shown on failure.
    ''' </summary>
    Function SomenteNumeros(ByRef Txt As System.Windows.Forms.TextBox) As Boolean
        'Exibe somente numeros para o campo informado.
        Dim TxtC As System.Windows.Forms.TextBox
        On Error Resume Next

        SomenteNumeros = False

        TxtC = Txt

        With TxtC
            If .Text = "" Then
                SomenteNumeros = True
                Exit Function
            End If

            If IsNumeric(.Text) = False Then
                MsgBox("Informe somente valores numéricos para o campo !", MsgBoxStyle.Information, "Somente números")
                Exit Function
            End If
        End With

        TxtC = Nothing

        SomenteNumeros = True

    End Function
    Function Arredonda_direto(ByRef dblNumber As Double, ByRef IntDecimais As Short) As Double
        'A FUNÇÃO ARREDONDA_direto ARREDONDA UM VALOR BASEADO NO PARAMETRO INDICADO
        'PARAMETROS 
        'VALOR = VALOR A SER ARREDONDADO
        'DECIMAIS = CASAS DEPOIS DA VIRGULA A MANTER

        'NO SEGUINTE EXEMPLO O VALOR RETORNADO SERA 2,19 :
        'MEUVALOR = ARREDONDAR(2.19333,2)

        'NO SEGUINTE EXEMPLO O VALOR RETORNADO SERA 2,2 :
        'MEUVALOR = ARREDONDAR(2.19333,1)

        'NO SEGUINTE EXEMPLO O VALOR RETORNADO SERA 00002 :
        'MEUVALOR = ARREDONDAR(2.19333,0)
        Dim numFator As Double


        numFator = (10 ^ IntDecimais)


        ' Rounds half up: 2.19333 with 2 decimals gives Int(219.333 + 0.5) / 100 = 2.19. Int
        ' floors, so at 0 decimals -2.5 gives -2.
        Arredonda_direto = Int(dblNumber * numFator + 0.5) / numFator

        'ESTA FUNÇAO AINDA NAO RETORNA O VALOR COM ZEROSSS
        'ZERO ONDE LHE FALTAR CASAS DECIMAIS NO CASO DE NECESSITAR

    End Function

    ''' <summary>
    ''' The result is the integer part of nValor, plus 1 when the first decimal digit is not 0.
    ''' Example: 2.59 gives 3, 2.09 gives 2, and -2.5 gives -1.
    ''' </summary>
    Function Arredonda(ByRef nValor As Double, Optional ByRef nDigitos As Int16 = 0) As Double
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

        ' Only the first decimal digit is examined; the rest is ignored.
        Potencia = Left(num2, 1)

        If Potencia = "" Then
            Arredonda = CDbl(num1)
        ElseIf Potencia = "0" Then
            Arredonda = CDbl(num1)
        Else
            Arredonda = CDbl(num1) + 1
        End If

    End Function
    Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
        On Error GoTo trata_Erro

        Dim sTemp As String
        Dim sRet As String
        Dim iNumBytes As Short
        iNumBytes = 256
        ' Pre-filled buffer of 256 characters for LoadString to write into.
        sTemp = Space(iNumBytes)

        ' Read message into temporary string
        ' The handle that APWR_LoadResourceMessage sets.
        iNumBytes = LoadString(APWR_Library.lResourceMsg, iId, sTemp, iNumBytes)

        ' Check If any characters were read into the temp string
        If iNumBytes Then
            ' Trim excess chr(0)s from end of temporary string
            sRet = Trim(sTemp)

            ' Trim extra character due to VB optimizations
            APWR_sGetMsgRsc = Mid(sRet, 1, Len(sRet) - 1)
        Else
            APWR_sGetMsgRsc = ""
        End If

        Exit Function
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1316", True)

    End Function
End Module
