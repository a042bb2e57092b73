''' <summary>
''' Largura, layer e cor das portas (seção PORTAS do arquivo de configuração).
''' </summary>
Friend Class frmPortas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section name shared by BuscaConfig and Grava for the LARGURA, LAYER and COR keys.
    ''' </summary>
    Private Const SecaoPortas As String = "PORTAS"

    Private Sub BuscaConfig()

        On Error GoTo Erro

        Dim Arquivo As String
        ' Loading always uses the current drawing's .cfg, even when the last save went to the
        ' project or global scope.
        Arquivo = GetAppInstall() & ProjetoAtual & "\" & DesenhoAtual & ".cfg"
        txtLarguraPorta.Text = Galravan_GetCfg(SecaoPortas, "LARGURA", Arquivo)
        txtLayerPorta.Text = Galravan_GetCfg(SecaoPortas, "LAYER", Arquivo)
        ' The colour is kept as text in labCorPorta, so both reading and writing go through the
        ' label rather than a colour value.
        labCorPorta.Text = Galravan_GetCfg(SecaoPortas, "COR", Arquivo)
        Exit Sub

Erro:
        ' A failure while reading is reported under code 1960, and the controls keep their
        ' previous text.
        GALRAVAN_ShowError(Err, "1960", False)

    End Sub

    ''' <summary>
    ''' Grava no arquivo da abrangência escolhida em frm_Config (desenho, projeto ou todos) e no
    ''' Projeto.cfg da pasta de instalação, como GravaJanelas.
    ''' </summary>
    Public Function Grava() As Boolean

        Dim arq_config As String
        Dim arq_config_pr As String
        Dim ret As Boolean

        ' The scope follows frm_Config's option buttons. For example, with optProjeto checked and
        ' ProjetoAtual "P1", the target is the install folder's P1\Projeto.cfg.
        arq_config_pr = GetAppInstall() & "Projeto.cfg"
        If frm_Config.optTodos.Checked = True Then
            arq_config = GetAppInstall() & "Projeto.cfg"
        ElseIf frm_Config.optProjeto.Checked = True Then
            arq_config = GetAppInstall() & ProjetoAtual & "\Projeto.cfg"
        Else
            arq_config = GetAppInstall() & ProjetoAtual & "\" & DesenhoAtual & ".cfg"
        End If

        ' All three keys go to the chosen file and then, in the same order, to the install-folder
        ' Projeto.cfg. With optTodos checked, that is the same file written twice.
        ret = Galravan_SetCfg(SecaoPortas, "LARGURA", LTrim(txtLarguraPorta.Text), arq_config)
        ret = Galravan_SetCfg(SecaoPortas, "LAYER", LTrim(txtLayerPorta.Text), arq_config)
        ret = Galravan_SetCfg(SecaoPortas, "COR", LTrim(labCorPorta.Text), arq_config)

        ret = Galravan_SetCfg(SecaoPortas, "LARGURA", LTrim(txtLarguraPorta.Text), arq_config_pr)
        ret = Galravan_SetCfg(SecaoPortas, "LAYER", LTrim(txtLayerPorta.Text), arq_config_pr)
        ret = Galravan_SetCfg(SecaoPortas, "COR", LTrim(labCorPorta.Text), arq_config_pr)

        Return True
    End Function

    Private Sub frmPortas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        BuscaConfig()
    End Sub

    Private Sub txtLarguraPorta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLarguraPorta.KeyPress
        ' Each key typed into the width box passes through Trata_Keypress with these positional
        ' flags before it reaches the text.
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub cmdCorPorta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorPorta.Click
        On Error GoTo Trap
        ' frmCores lê e devolve a cor de labCorPorta no modo CONFIGPORTA.
        ModoLayCor = "CONFIGPORTA"
        ' ModoLayCor is set before ShowDialog, so the mode is already in place when frmCores runs.
        frm_Cores = New frmCores
        frm_Cores.ShowDialog()
        frm_Cores = Nothing
        ' CorSelecionada is read unconditionally after the dialog closes, so whatever the dialog
        ' left there replaces the label text.
        labCorPorta.Text = CorSelecionada
        Exit Sub
Trap:
        ' Errors from opening the colour dialog are reported under code 1961.
        GALRAVAN_ShowError(Err, "1961", False)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Grava reads the width, layer and colour controls, so it runs before Dispose.
        Grava()
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancel disposes the form without writing, so every file keeps its earlier values.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub
End Class
