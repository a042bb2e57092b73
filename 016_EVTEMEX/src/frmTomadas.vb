''' <summary>
''' Layer e cor das tomadas (seção TOMADAS do arquivo de configuração).
''' </summary>
Friend Class frmTomadas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section name shared by BuscaConfig and Grava for the LAYER and COR keys.
    ''' </summary>
    Private Const SecaoTomadas As String = "TOMADAS"

    Private Sub BuscaConfig()

        On Error GoTo Erro

        Dim Arquivo As String
        ' Loading always reads the current drawing's .cfg, whichever scope the values were saved
        ' to.
        Arquivo = GetAppInstall() & ProjetoAtual & "\" & DesenhoAtual & ".cfg"
        txtLayerTomada.Text = Galravan_GetCfg(SecaoTomadas, "LAYER", Arquivo)
        labCorTomada.Text = Galravan_GetCfg(SecaoTomadas, "COR", Arquivo)
        Exit Sub

Erro:
        ' A failure while reading is reported under code 1962.
        GALRAVAN_ShowError(Err, "1962", False)

    End Sub

    ''' <summary>
    ''' Grava no arquivo da abrangência escolhida em frm_Config (desenho, projeto ou todos) e no
    ''' Projeto.cfg da pasta de instalação, como GravaJanelas.
    ''' </summary>
    Public Function Grava() As Boolean

        Dim arq_config As String
        Dim arq_config_pr As String
        Dim ret As Boolean

        ' The install-folder Projeto.cfg is written on every save. The second target comes from
        ' frm_Config: the global, project or drawing file, in that order of precedence.
        arq_config_pr = GetAppInstall() & "Projeto.cfg"
        If frm_Config.optTodos.Checked = True Then
            arq_config = GetAppInstall() & "Projeto.cfg"
        ElseIf frm_Config.optProjeto.Checked = True Then
            arq_config = GetAppInstall() & ProjetoAtual & "\Projeto.cfg"
        Else
            arq_config = GetAppInstall() & ProjetoAtual & "\" & DesenhoAtual & ".cfg"
        End If

        ret = Galravan_SetCfg(SecaoTomadas, "LAYER", LTrim(txtLayerTomada.Text), arq_config)
        ret = Galravan_SetCfg(SecaoTomadas, "COR", LTrim(labCorTomada.Text), arq_config)

        ret = Galravan_SetCfg(SecaoTomadas, "LAYER", LTrim(txtLayerTomada.Text), arq_config_pr)
        ret = Galravan_SetCfg(SecaoTomadas, "COR", LTrim(labCorTomada.Text), arq_config_pr)

        Return True
    End Function

    Private Sub frmTomadas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        BuscaConfig()
    End Sub

    Private Sub cmdCorTomada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorTomada.Click
        On Error GoTo Trap
        ' Uses the AutoCAD colour dialog directly, instead of the shared colour form used
        ' elsewhere.
        Dim newColorDialog As New Autodesk.AutoCAD.Windows.ColorDialog
        newColorDialog.ShowDialog()
        ' When the dialog leaves no colour, the label keeps its previous value.
        If newColorDialog.Color Is Nothing Then Exit Sub
        ' Only the index colour number is stored, as text (for example "1"). Grava later saves
        ' that text under COR.
        labCorTomada.Text = newColorDialog.Color.ColorIndex.ToString
        Exit Sub
Trap:
        GALRAVAN_ShowError(Err, "1968", False)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Values are saved before Dispose, because Grava reads them from the controls.
        Grava()
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Cancel closes the form without writing any file.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub
End Class
