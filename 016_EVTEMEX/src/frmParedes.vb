' Edits wall settings and one value from the GENERAL section, all kept in a .cfg file for the
' current drawing. On load, BuscaConfig reads the PAREDES keys (ESPESSURA, EIXO, LAYER, COR) and
' GENERAL/PEDIREITO into the controls. On OK, the PEDIREITO text is checked and GravaParedes
' writes every value back to the same file, then the form is disposed. Key-press and Leave
' handlers filter and check the typed text, and the colour button stores an ACI index as text in
' labCorParede, which both the file routines and the swatch colour use.
Option Strict Off
Option Explicit On
Imports Autodesk.AutoCAD.Colors
Friend Class frmParedes
	Inherits System.Windows.Forms.Form
    
	''' <summary>
	''' Section names in the .cfg file; BuscaConfig and GravaParedes must use the same names, or
	''' reads and writes land in different sections.
	''' </summary>
	Private Const SecaoParedes As String = "PAREDES"
    Private Const SecaoGeneral As String = "GENERAL"

  Private Sub BuscaConfig()
    '+------------------------------------------------------------------------------+
    '¦   Nome:   BuscaConfig                                                          ¦
    '+------------------------------------------------------------------------------+
    '¦   Função: Recupera informacoes das configurações de paredes no arquivo       ¦
    '¦         : de configuração do desenho                                         ¦
    '+------------------------------------------------------------------------------+
    On Error GoTo ErrorHandler

    Dim sPath As String
    Dim sArquivoCFG As String


    ' GravaParedes builds the same path; for example project P1 and drawing D1 give the install
    ' folder followed by P1\D1.cfg, and both routines must keep this expression identical.
    sPath = GALRAVAN_Library.GetAppInstall + APPLICATION_Library.ProjetoAtual + "\"
    sArquivoCFG = sPath + APPLICATION_Library.DesenhoAtual + ".cfg"

    txtEspParede.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoParedes, "ESPESSURA", sArquivoCFG)
    ' Anything other than ESQUERDA or DIREITA, including an empty or missing value, selects the
    ' centre option, so a new file defaults to CENTRO.
    If GALRAVAN_Library.Galravan_GetCfg(SecaoParedes, "EIXO", sArquivoCFG) = "ESQUERDA" Then
      optEsquerda.Checked = True
    Else
      If GALRAVAN_Library.Galravan_GetCfg(SecaoParedes, "EIXO", sArquivoCFG) = "DIREITA" Then
        optDireita.Checked = True
      Else
        OptCentro.Checked = True
      End If
    End If
    txtLayerParede.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoParedes, "LAYER", sArquivoCFG)
    labCorParede.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoParedes, "COR", sArquivoCFG)
    txtPeDireito.Text = GALRAVAN_Library.Galravan_GetCfg(SecaoGeneral, "PEDIREITO", sArquivoCFG)

    ' An empty COR becomes index 1 so CShort below has a number; a non-numeric COR still raises
    ' and jumps to the handler, leaving the swatch unchanged.
    If labCorParede.Text = "" Then labCorParede.Text = "1"

    'Seta a cor
    labCorParede.BackColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, CShort(labCorParede.Text)).ColorValue

    ' Keeps normal flow from falling into the error handler.
    Exit Sub

ErrorHandler:
    GALRAVAN_Library.GALRAVAN_ShowError(Err, "1963", False)
  End Sub

  ''' <summary>
  ''' Always returns True whatever the writes report; cmdOk_Click ignores the result.
  ''' </summary>
  Public Function GravaParedes() As Object
    '+------------------------------------------------------------------------------+
    '¦   Nome:   GravaParedes                                                         ¦
    '+------------------------------------------------------------------------------+
    '¦   Função: Grava informacoes das configurações de paredes                       ¦
    '+------------------------------------------------------------------------------+

    'Variaveis utilizadas
    Dim sPath As String
    Dim sArquivoCFG As String
    Dim lValor As Boolean

    sPath = GALRAVAN_Library.GetAppInstall + APPLICATION_Library.ProjetoAtual + "\"
    sArquivoCFG = sPath + APPLICATION_Library.DesenhoAtual + ".cfg"


      ' LTrim strips only leading spaces, so trailing spaces are saved as typed, while PEDIREITO
      ' below uses Trim on both sides.
      lValor = GALRAVAN_Library.Galravan_SetCfg(SecaoParedes, "ESPESSURA", LTrim(txtEspParede.Text), sArquivoCFG)

      If optEsquerda.Checked = True Then
          lValor = GALRAVAN_Library.Galravan_SetCfg(SecaoParedes, "EIXO", "ESQUERDA", sArquivoCFG)
      ElseIf optDireita.Checked = True Then
          lValor = GALRAVAN_Library.Galravan_SetCfg(SecaoParedes, "EIXO", "DIREITA", sArquivoCFG)
      Else
          lValor = GALRAVAN_Library.Galravan_SetCfg(SecaoParedes, "EIXO", "CENTRO", sArquivoCFG)
      End If

      lValor = GALRAVAN_Library.Galravan_SetCfg(SecaoParedes, "LAYER", LTrim(txtLayerParede.Text), sArquivoCFG)
      lValor = GALRAVAN_Library.Galravan_SetCfg(SecaoParedes, "COR", LTrim(labCorParede.Text), sArquivoCFG)

      'Só configura pé direito no config se for numérico
      If IsNumeric(txtPeDireito.Text) Then
          lValor = GALRAVAN_Library.Galravan_SetCfg(SecaoGeneral, "PEDIREITO", txtPeDireito.Text.Trim(), sArquivoCFG)
      End If

      ' Each Galravan_SetCfg result is overwritten by the next, so none of them affects this value.
      GravaParedes = True


  End Function

  Private Sub frmParedes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    BuscaConfig()
  End Sub

  Private Sub txtLayerParede_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerParede.KeyPress
        ' The key is held as a Short so it can be set to zero; at EventExitSub a zero key is
        ' written back and marked Handled, which discards the keystroke.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        On Error GoTo ErrorHandler
        GALRAVAN_Library.GALRAVAN_VerifyStringType(txtLayerParede.Text, APPLICATION_Library.giMaxLenLayer, KeyAscii)
        ' When gsAcadVersion is "14", a space typed into the layer name is dropped.
        If APPLICATION_Library.gsAcadVersion = "14" Then
            If KeyAscii = System.Windows.Forms.Keys.Space Then
                KeyAscii = 0
            End If
        End If
        GoTo EventExitSub
ErrorHandler:
        KeyAscii = 0
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1950", False)
        Exit Sub
EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtLayerParede_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerParede.Leave
        On Error GoTo ErrorHandler
        ' Leaving for Cancel or the colour button skips validation, so the user can cancel or pick
        ' a colour without being sent back to this box.
        If ActiveControl.Name = "cmdCancelar" Or ActiveControl.Name = "cmdCorParede" Then Exit Sub
        Dim lRetorno As Integer
        ' An empty name shows message 2134 and returns focus, then falls through to VerificaLayer,
        ' which returns True for empty text, so only one message appears.
        If Trim(txtLayerParede.Text) = "" Then
            lRetorno = CInt("2134")
            'UPGRADE_WARNING: MsgBox Style graphical values have changed '4096' to '0'. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="79B15851-F6B5-403D-ACAB-1E57802B882E"'
            MsgBox(APWR_Library.APWR_sGetMsgRsc(lRetorno), CInt("48") + 0, APWR_Library.APWR_sGetMsgRsc(CInt("2133")))
            txtLayerParede.Focus()
            txtLayerParede.SelectionStart = 0
            txtLayerParede.SelectionLength = Len(txtLayerParede.Text)
        End If
        ' On a mismatch, messages 2135 and 2136 are joined by a carriage return, and the whole
        ' text is selected so typing replaces it.
        If VerificaLayer(txtLayerParede, labCorParede, labCorParede) = False Then
            lRetorno = CInt("2135")
            'UPGRADE_WARNING: MsgBox Style graphical values have changed '4096' to '0'. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="79B15851-F6B5-403D-ACAB-1E57802B882E"'
            MsgBox(APWR_Library.APWR_sGetMsgRsc(lRetorno) + vbCr + APWR_Library.APWR_sGetMsgRsc(CInt("2136")), CInt("48") + 0, APWR_Library.APWR_sGetMsgRsc(CInt("2133")))
            txtLayerParede.Focus()
            txtLayerParede.SelectionStart = 0
            txtLayerParede.SelectionLength = Len(txtLayerParede.Text)
        End If
        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2016", False)
        Exit Sub
  End Sub

  Private Sub txtPeDireito_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPeDireito.KeyPress
    ' Uses the same Trata_Keypress flags as txtEspParede, so both numeric fields accept the same
    ' keys.
    APPLICATION_Library.Trata_Keypress(eventArgs, True, True, True, False, False, False)
  End Sub

  ''' <summary>
  ''' Returns True for empty text. Only when the given box is a different control from
  ''' txtLayerParede but holds the same layer name (case-insensitive) are colours compared: if
  ''' labCorParede.Text differs from either label's Caption, the result is False. For example,
  ''' another box holding the same layer with Caption "3" while labCorParede is "1" gives False.
  ''' After an error the handler runs and the function returns its default, False.
  ''' </summary>
  Function VerificaLayer(ByRef txtObjeto As Object, ByRef lblObjetoCor As Object, ByRef lblObjetoLin As Object) As Boolean
    '+------------------------------------------------------------------------------+
    '¦   Nome:   VerificaLayer                                                        ¦
    '+------------------------------------------------------------------------------+
    '¦   Função: Verifica se o layer digitado é compatível com a cor configurada     ¦
    '+------------------------------------------------------------------------------+

    On Error GoTo ErrorHandler

    If txtObjeto.Text = "" Then Return (True)

    If UCase(txtObjeto.Name) <> UCase(txtLayerParede.Name) Then
        If UCase(txtObjeto.Text) = UCase(txtLayerParede.Text) Then
            ' Caption is resolved late-bound under Option Strict Off, so the objects passed in
            ' must expose a Caption property at run time.
            If (UCase(labCorParede.Text) <> UCase(lblObjetoCor.Caption)) Or (UCase(labCorParede.Text) <> UCase(lblObjetoLin.Caption)) Then
                Return (False)
            End If
        End If
    End If

    Return (True)

ErrorHandler:
    GALRAVAN_Library.GALRAVAN_ShowError(Err, "2025", False)

  End Function

  ''' <summary>
  ''' The ArrayList and the Resultado value are not read afterwards; only cDialog.Color decides what
  ''' happens.
  ''' </summary>
  Private Sub cmdCorParede_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorParede.Click
        On Error GoTo ErrorHandler

        'VARIAVEL DECLARADA PARA ACESSO AS FUNÇÕES DA LIB.
        Dim cDialog As New Autodesk.AutoCAD.Windows.ColorDialog()

        'inicializando o array que irá receber a cor
        Dim alCores As New ArrayList
        'RODA A DLG DE COR.
        Dim Resultado As Object = cDialog.ShowDialog()
        'SE ELE RETORNAR UMA COR ATRIBUIMOS.
        If cDialog.Color Is Nothing Then
            ' With no colour returned, the colour text and swatch keep their previous values.
            MsgBox("Não foi selecionada uma cor válida! Permanecerá o valor padrão anterior para a cor...", MsgBoxStyle.Information, "Cor não selecionada")
        Else
            ' The ACI index is stored as text so that GravaParedes saves it as COR and BuscaConfig
            ' can turn it back into a swatch with CShort.
            labCorParede.Text = cDialog.Color.ColorIndex.ToString
            'Configura cor no botão baseando-se no layer selecionado
            labCorParede.BackColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(ColorMethod.ByAci, cDialog.Color.ColorIndex).ColorValue
        End If

        Exit Sub
ErrorHandler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1931", False)
        ' Resume Next continues at the statement after the failing one, so an error in ShowDialog
        ' still reaches the Color test.
        Resume Next

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)    'Descarrega o formulário
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'Valida o valor para pé-direito para obrigar sempre um preenchido
        If Not IsNumeric(txtPeDireito.Text) Then
            MsgBox("Informe um valor numérico a ser adotado para o pé-direito!", MsgBoxStyle.Information, "Campo inválido")
            txtPeDireito.Focus()
            Exit Sub
        End If
        GravaParedes()

        ' OK and Cancel both set DialogResult.Cancel, so the saved settings can be found only by
        ' reading the .cfg file again.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)    'Descarrega o formulário
    End Sub

    Private Sub txtEspParede_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEspParede.KeyPress
        APPLICATION_Library.Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtEspParede_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEspParede.TextChanged
    End Sub

    Private Sub txtPeDireito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeDireito.TextChanged
    End Sub
End Class
