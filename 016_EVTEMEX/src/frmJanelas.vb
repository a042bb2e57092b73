' Loads, edits and saves the window settings (width, layer name and ACI color index) kept under
' the JANELAS section of the program's .cfg files. On load, BuscaConfig fills the fields from the
' current drawing's .cfg file. Keystroke handlers filter what the width and layer boxes accept,
' and leaving the layer box checks that it is filled in and passes VerificaLayer. The color button
' stores the chosen index as the label's text and shows its color as the label's background. OK
' writes the fields through GravaJanelas, and both buttons then dispose the form.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Friend Class frmJanelas
    Inherits System.Windows.Forms.Form

    Private Const SecaoJanelas As String = "JANELAS"

    Private Sub BuscaConfig()

        On Error GoTo Erro

        Dim Arquivo As String
        Dim CaminhoProjeto As String
        ' The settings are read from <install folder><current project>\<current drawing>.cfg,
        ' which is the third of GravaJanelas's save targets.
        CaminhoProjeto = GetAppInstall() & ProjetoAtual & "\"

        Arquivo = CaminhoProjeto & DesenhoAtual & ".cfg"
        txtLarguraJanela.Text = Galravan_GetCfg(SecaoJanelas, "LARGURA", Arquivo)
        txtLayerJanela.Text = Galravan_GetCfg(SecaoJanelas, "LAYER", Arquivo)
        labCorJanela.Text = Galravan_GetCfg(SecaoJanelas, "COR", Arquivo)
        ' CShort raises an error if the COR value is empty or not a number, which jumps to Erro.
        ' Width, layer and the color text read before that point keep their values. For example,
        ' "1" becomes ACI index 1 and the label is painted with that color's RGB value.
        labCorJanela.BackColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(labCorJanela.Text.ToString)).ColorValue
        Exit Sub

Erro:
        GALRAVAN_ShowError(Err, "1963", False)

    End Sub

    ''' <summary>
    ''' The result depends on which option is checked on frm_Config. optTodos targets the
    ''' install-level Projeto.cfg, optProjeto targets the project's Projeto.cfg, and anything else
    ''' targets the drawing's .cfg file. The install-level Projeto.cfg is written in every case, and
    ''' the function returns True whatever Galravan_SetCfg reports.
    ''' </summary>
    Public Function GravaJanelas()

        Dim arq_config As String
        Dim arq_config_pr As String
        Dim local As String
        Dim ret As Boolean

        arq_config_pr = GetAppInstall & "Projeto.cfg"
        ' With optTodos checked, arq_config and arq_config_pr are the same path, so each key is
        ' written twice to one file.
        If frm_Config.optTodos.Checked = True Then
            local = (GetAppInstall)
            arq_config = local & "Projeto.cfg"
        ElseIf frm_Config.optProjeto.Checked = True Then
            local = GetAppInstall & ProjetoAtual & "\"
            arq_config = local & "Projeto.cfg"
        Else
            local = GetAppInstall & ProjetoAtual & "\"
            arq_config = local & DesenhoAtual & ".cfg"
        End If

        'arquivo/padrão
        ret = Galravan_SetCfg(SecaoJanelas, "LARGURA", LTrim(txtLarguraJanela.Text), arq_config)

        ret = Galravan_SetCfg(SecaoJanelas, "LAYER", LTrim(txtLayerJanela.Text), arq_config)

        ret = Galravan_SetCfg(SecaoJanelas, "COR", LTrim(labCorJanela.Text), arq_config)

        'arquivo/projeto - TODOS e Projeto
        ret = Galravan_SetCfg(SecaoJanelas, "LARGURA", LTrim(txtLarguraJanela.Text), arq_config_pr)

        ret = Galravan_SetCfg(SecaoJanelas, "LAYER", LTrim(txtLayerJanela.Text), arq_config_pr)

        ret = Galravan_SetCfg(SecaoJanelas, "COR", LTrim(labCorJanela.Text), arq_config_pr)

        Return (True)
    End Function

    Private Sub frmJanelas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        BuscaConfig()

    End Sub

    Private Sub txtLayerJanela_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayerJanela.KeyPress
        ' A KeyAscii of 0 at the sai label means the keystroke is rejected.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error GoTo erro
        GALRAVAN_VerifyStringType((txtLayerJanela.Text), giMaxLenLayer, KeyAscii)

        ' Under AutoCAD version "14", spaces (key code 32) are refused in layer names.
        If gsAcadVersion = "14" Then
            If KeyAscii = System.Windows.Forms.Keys.Space Then
                KeyAscii = 0
            End If
        End If

        GoTo sai

' Any error while checking the key discards the keystroke before the error is reported.
erro:
        KeyAscii = 0
        GALRAVAN_ShowError(Err(), "1947", False)

sai:
        ' Handled is set only for a rejected key, so the text box never receives it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtLayerJanela_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayerJanela.Leave

        On Error GoTo Erro

        ' Moving focus to Cancel or the color button skips validation, so the user can cancel or
        ' pick a color while the layer name is still invalid.
        If ActiveControl.Name = "cmdCancelar" Or ActiveControl.Name = "cmdCorJanela" Then
            Exit Sub
        End If

        'Não existe
        If Trim(txtLayerJanela.Text) = "" Then
            MsgBox(APWR_sGetMsgRsc("2134"), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
            txtLayerJanela.Focus()
            txtLayerJanela.SelectionStart = 0
            txtLayerJanela.SelectionLength = Len(txtLayerJanela.Text)
        End If

        'verificação de layer QUE NÃO EXISTE
        If Not VerificaLayer(txtLayerJanela, labCorJanela, labCorJanela) Then
            MsgBox(APWR_sGetMsgRsc("2135") & Chr(13) & APWR_sGetMsgRsc("2136"), MsgBoxStyle.Exclamation, APWR_sGetMsgRsc("2133"))
            txtLayerJanela.Focus()
            txtLayerJanela.SelectionStart = 0
            txtLayerJanela.SelectionLength = Len(txtLayerJanela.Text)
        End If

        Exit Sub

Erro:
        GALRAVAN_ShowError(Err(), "2014", False)
    End Sub

    ''' <summary>
    ''' Returns False only when txtObjeto is a different control whose text matches this form's
    ''' layer name, and the color label differs from either of the passed captions. When passed
    ''' txtLayerJanela itself, the name check skips the comparison, so the result is True. On an
    ''' error the function returns its default value, False.
    ''' </summary>
    Public Function VerificaLayer(ByRef txtObjeto As Object, ByRef lblObjetoCor As Object, ByRef lblObjetoLin As Object) As Boolean

        On Error GoTo erro
        Dim StrObj As String

        If txtObjeto.Text = "" Then
            VerificaLayer = True
            Exit Function
        End If

        If UCase(txtObjeto.Name) <> UCase(txtLayerJanela.Name) Then
            StrObj = UCase(txtLayerJanela.Text)
            If StrObj = UCase(txtObjeto.Text) Then
                If UCase(labCorJanela.Text) <> UCase(lblObjetoCor.Caption) Or _
                                    UCase(labCorJanela.Text) <> UCase(lblObjetoLin.Caption) Then
                    VerificaLayer = False
                    Exit Function
                End If
            End If
        End If

        VerificaLayer = True
        Exit Function

erro:

        GALRAVAN_ShowError(Err(), "2025", False)
        Exit Function
    End Function

    Private Sub cmdCorJanela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorJanela.Click
        On Error GoTo Trap
        Dim newColorDialog As New Autodesk.AutoCAD.Windows.ColorDialog
        Dim arrColorReturn As New ArrayList

        Dim dr As Object
        ' The dialog result is not examined. Only whether a Color was produced decides what
        ' happens.
        dr = newColorDialog.ShowDialog()

        ' With no color chosen, the label keeps its earlier index and background.
        If newColorDialog.Color Is Nothing Then
            MsgBox("Não foi selecionada uma cor válida! Permanecerá o valor padrão anterior para a cor...", MsgBoxStyle.Information, "Cor não selecionada")
            Exit Sub
        End If

        ' The label's text holds the ACI index that GravaJanelas saves as COR. Its background
        ' shows that index's RGB value for display only.
        labCorJanela.Text = newColorDialog.Color.ColorIndex.ToString
        labCorJanela.BackColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, newColorDialog.Color.ColorIndex).ColorValue

        Exit Sub
Trap:
        GALRAVAN_ShowError(Err, "1928", False)

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        GravaJanelas()
        Me.DialogResult = DialogResult.Cancel
        ' The form is disposed after the save, so it cannot be reopened or read afterwards.
        Me.Dispose(True)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub txtLarguraJanela_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLarguraJanela.KeyPress
        ' The width box's key filtering is delegated to Trata_Keypress, which is given these fixed
        ' flags.
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtLarguraJanela_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLarguraJanela.TextChanged

    End Sub

    Private Sub _labLayerJanela1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _labLayerJanela1_2.Click

    End Sub
End Class
