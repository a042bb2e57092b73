''' <summary>
''' A form that lets the user pick between two licensing options, rdoAssinatura and rdoSerial, and
''' saves the choice when it closes. All saving happens in FormClosing, so the choice is stored
''' however the form is closed. The choice is written as one status character into the
''' CadRegisterAnalistics value in Iniapp.ini.
''' </summary>
Public Class frmSelectTypeLinc

    Private OpcaoSelecionada As Boolean = False
    Private ExecutarConfig As Boolean = True

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Close()
    End Sub

    Private Sub frmSelectTypeLinc_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub frmSelectTypeLinc_FormClosing(ByVal sender As Object, _
                   ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' If neither option is checked, rdoSerial is forced on, so the status character written
        ' below is "B".
        If Not (Me.rdoAssinatura.Checked) And Not (Me.rdoSerial.Checked) Then
            MsgBox("Nenhuma opção foi selecionada! Por padrão, será selecionada a opção de código de autorização. Caso queria alterar futuramente a opção, basta rodar a opção 'Alterando forma de licenciamento'...", MsgBoxStyle.Information, "Opção não selecionada")
            Me.rdoSerial.Checked = True
        End If

        ' The Finally block clears frm_SelectTypeLinc whether or not the write succeeds.
        Try

            ''Adicionando o status da licença atual!
            Dim gcStatusReg As String = "B"
            If Me.rdoAssinatura.Checked Then
                gcStatusReg = "8"
            End If

            Dim gcAppPath As String = GetAppInstall()
            Dim gcSaveCode As String = GALRAVAN_sGetCfg("RegistryCad", "CadRegisterAnalistics", gcAppPath & "Iniapp.ini")
            Dim gcArrayTabs = gcSaveCode.Split("\")
            Dim gcLastPath = gcSaveCode.Split("\")(gcSaveCode.Split("\").Length - 1)

            Dim gcCurPath As Object = gcLastPath.ToString.Substring(1, 1)
            ' The new value keeps the first five backslash segments and replaces the second
            ' character of the last segment: with rdoAssinatura checked, a last segment of "X1YZ"
            ' becomes "X8YZ".
            Dim gcNewTabGet As String = gcArrayTabs(0) & "\" & _
                        gcArrayTabs(1) & "\" & _
                        gcArrayTabs(2) & "\" & _
                        gcArrayTabs(3) & "\" & _
                        gcArrayTabs(4) & "\" & _
                        gcLastPath.ToString.Substring(0, 1) & _
                        gcStatusReg & _
                        gcLastPath.ToString.Substring(2, gcLastPath.ToString.Length - 2)

            GALRAVAN_bSetCfg("RegistryCad", "CadRegisterAnalistics", gcNewTabGet, gcAppPath & "Iniapp.ini")

        Catch ex As Exception
            ' A value with fewer than five segments, or a last segment shorter than two
            ' characters, throws here. The form still closes and Iniapp.ini is not changed.
            MsgBox("Restrição ao setar a opção de licenciamento - " & ex.Message, MsgBoxStyle.Information, "Restrição ao salvar")
        Finally
            ''Finalizando...
            frm_SelectTypeLinc = Nothing
        End Try

    End Sub

    Private Sub frmSelectTypeLinc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
