''' <summary>
''' Parâmetros de inicialização do dimensionamento: tensão e sistema (seção DIMENSIONAMENTO).
''' </summary>
Friend Class frmParametros
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section name shared by BuscaConfig and Grava, so both read and write the same TENSAO and
    ''' SISTEMA keys.
    ''' </summary>
    Private Const SecaoDimens As String = "DIMENSIONAMENTO"

    Private Sub BuscaConfig()

        On Error GoTo Erro

        Dim Arquivo As String
        ' Values are read only from the current drawing's file (install folder, then ProjetoAtual,
        ' then DesenhoAtual.cfg), whichever scope they were last saved to.
        Arquivo = GetAppInstall() & ProjetoAtual & "\" & DesenhoAtual & ".cfg"
        txtTensao.Text = Galravan_GetCfg(SecaoDimens, "TENSAO", Arquivo)
        txtSistema.Text = Galravan_GetCfg(SecaoDimens, "SISTEMA", Arquivo)
        Exit Sub

Erro:
        ' A failure while reading is reported under code 1969, and the boxes keep whatever text
        ' they already had.
        GALRAVAN_ShowError(Err, "1969", False)

    End Sub

    ''' <summary>
    ''' Grava no arquivo da abrangência escolhida em frm_Config (desenho, projeto ou todos) e no
    ''' Projeto.cfg da pasta de instalação, como GravaJanelas.
    ''' </summary>
    Public Function Grava() As Boolean

        Dim arq_config As String
        Dim arq_config_pr As String
        Dim ret As Boolean

        ' Every save also goes to the install folder's Projeto.cfg. When optTodos is checked, both
        ' paths name that same file, so each key is written there twice.
        arq_config_pr = GetAppInstall() & "Projeto.cfg"
        If frm_Config.optTodos.Checked = True Then
            arq_config = GetAppInstall() & "Projeto.cfg"
        ElseIf frm_Config.optProjeto.Checked = True Then
            arq_config = GetAppInstall() & ProjetoAtual & "\Projeto.cfg"
        Else
            arq_config = GetAppInstall() & ProjetoAtual & "\" & DesenhoAtual & ".cfg"
        End If

        ' LTrim strips only leading spaces, so trailing spaces are saved as typed.
        ret = Galravan_SetCfg(SecaoDimens, "TENSAO", LTrim(txtTensao.Text), arq_config)
        ret = Galravan_SetCfg(SecaoDimens, "SISTEMA", LTrim(txtSistema.Text), arq_config)

        ret = Galravan_SetCfg(SecaoDimens, "TENSAO", LTrim(txtTensao.Text), arq_config_pr)
        ret = Galravan_SetCfg(SecaoDimens, "SISTEMA", LTrim(txtSistema.Text), arq_config_pr)

        Return True
    End Function

    Private Sub frmParametros_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        BuscaConfig()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Grava reads the text boxes, so it has to run before the form is disposed.
        Grava()
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub
End Class
