Imports System.Management

Public Class frmValidateAssign
    Private LibVal As LibraryValidation
#Region "Load Form"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        LibVal = New LibraryValidation
    End Sub
    Private Sub frmValidateAssign_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the shared frm_ValidateAssign reference once this form is disposed, so that
        ' reference does not point to a disposed form.
        frm_ValidateAssign = Nothing
    End Sub
    Private Sub frmValidateAssign_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ReadInfoMachine fills the machine fields here, including txtCodAssign, which
        ' btnAssignOff_Click later checks the typed validation code against.
        ReadInfoMachine()
    End Sub
#End Region
    Private Diretorio As String
#Region "Events of button, and other actions..."
    ''' <summary>
    ''' Offline path: the user receives a validation code for the request code shown in txtCodAssign
    ''' and types it into txtCodValidate. The code is accepted only if it equals
    ''' CreateVL_IApplicationWindows(txtCodAssign.Text) exactly. Only the empty check trims, so the
    ''' comparison uses the text as typed.
    ''' </summary>
    Private Sub btnAssignOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignOff.Click
        Try
            If txtCodValidate.Text.Trim = "" Then
                MsgBox("Informe o código de autorização da assinatura primeiro !", MsgBoxStyle.Information, "Código não informado")
                txtCodValidate.Focus()
                Exit Sub
            End If
            Dim objLibVal As New LibraryValidation
            With objLibVal
                Dim strCodeVal As String = .CreateVL_IApplicationWindows(txtCodAssign.Text)
                If strCodeVal <> txtCodValidate.Text Then
                    MsgBox("O código de validação da assinatura não é válido. Verifique por favor...", MsgBoxStyle.Critical, "Código inválido")
                    txtCodValidate.Focus()
                    ' On a mismatch the shared flag is left False and the form stays open so the
                    ' user can retry.
                    IsAssignValid = False
                    Exit Sub
                End If
                MsgBox("Assinatura validada com sucesso para o período informado!", MsgBoxStyle.Information, "Assinatura válida")
                ' The offline path always passes a fixed 1, while the online path passes the day
                ' count parsed from the server reply. ClrQtOL_IApplicationWindows is then called
                ' after the date is added, in the same order as the online path.
                .AddDtPOL_IApplicationWindows(1)
                .ClrQtOL_IApplicationWindows()
                Library_ObviNix.IsAssignValid = True
                ' Disposing raises Disposed, which clears frm_ValidateAssign, after IsAssignValid
                ' has already been set.
                Me.Dispose(True)

            End With

        Catch ex As Exception
            ' Any exception from the validation library ends up here. In that case IsAssignValid
            ' is not changed by this handler.
            MsgBox("Restrição na requisição da validação da assinatura - " & ex.Message, MsgBoxStyle.Information, "Restrição de autorização")
        End Try
    End Sub

    Private Sub btnCloseOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseOff.Click
        pnlOffline.Visible = False
    End Sub

    Private Sub lblInfoOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfoOffline.Click
        ' The label toggles the offline panel, while btnCloseOff only hides it.
        pnlOffline.Visible = Not pnlOffline.Visible
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dispose(True)
    End Sub

    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        Try

            ' The explicit Refresh calls repaint the label before the web service call runs and
            ' blocks the UI thread.
            Me.lblweb.Visible = True
            lblweb.Refresh()
            Refresh()
            ' The flag is reset first, so every path except online success leaves it False.
            Library_ObviNix.IsAssignValid = False
            Dim arrCodeReval As String() = Nothing
            Dim IsFMovreturn As Boolean = False

            Dim DirApp As String = Library_ObviNix.GetAppInstall()
            Dim strCpfCnpj As String = txtCpfCnpj.Text
            ' Removes mask punctuation before sending, for example "123.456.789-01" becomes
            ' "12345678901".
            strCpfCnpj = strCpfCnpj.ToString.Replace(".", "").Replace("/", "").Replace("-", "").Replace("_", "").Replace(" ", "")
            ' The product key read from IniApp.ini is passed to the service along with the
            ' customer data.
            Dim strIni As String = GALRAVAN_sGetCfg("Configuration", "GalravanApplication", DirApp & "IniApp.ini")
            Dim strNumserie As String = txtNroSerie.Text.ToString.Replace(".", "").Replace("/", "").Replace("-", "").Replace("_", "").Replace(" ", "")
            strCpfCnpj = strCpfCnpj.ToString.Replace(".", "").Replace("/", "").Replace("-", "").Replace("_", "").Replace(" ", "")
            strCpfCnpj = strCpfCnpj.ToString.Replace(".", "").Replace("/", "").Replace("-", "").Replace("_", "").Replace(" ", "")
            Dim strRetorno As String = "@@I"
            Dim strMensagemCad As String = ""
            Dim STRDATAEXPIRA As String = ""
            Dim strIDENTAPP As String = ""
            Dim strBLOQ As String = ""
            Dim strDLike As String = ""
            Dim InfoDtEnd As String = ""
            Dim strInfoAdic As String = ""


            Dim LibVal As New LibraryValidation


            Try
                Dim os As New Library_ObviNix.WsRevalCode.Service

                ' Today's date is formatted as dd/MM/yy and converted back with CDate, which
                ' parses it using the current culture. The HD code and machine name come from the
                ' fields ReadInfoMachine filled.
                arrCodeReval = os.WSCodeAutorization_ValAssign(strCpfCnpj, strIni, txtCodHD.Text, strNumserie, txtMachineName.Text, CDate(Date.Today.ToString("dd/MM/yy")))
                If Not arrCodeReval Is Nothing Then
                    If arrCodeReval.Length > 0 Then

                        ' Only the first array element is used. Its '|'-separated fields are
                        ' positional: 0 return code, 1 message, 2 app id, 3 strDLike, 4 expiry
                        ' date, 5 end info, 6 block reason, 7 extra info. Each field is read only
                        ' if it exists, so "@@V30|ok" sets strRetorno to "@@V30", strMensagemCad
                        ' to "ok" and leaves the rest "".
                        Dim arrMsgCommand() As String = arrCodeReval(0).ToString.Split("|")

                        If arrMsgCommand.Length >= 1 Then
                            strRetorno = arrMsgCommand(0) 'Info Retorno

                        End If
                        If arrMsgCommand.Length >= 2 Then
                            strMensagemCad = arrMsgCommand(1)
                        End If
                        If arrMsgCommand.Length >= 3 Then
                            strIDENTAPP = arrMsgCommand(2)
                        End If
                        If arrMsgCommand.Length >= 4 Then
                            strDLike = arrMsgCommand(3)
                        End If
                        If arrMsgCommand.Length >= 5 Then
                            STRDATAEXPIRA = arrMsgCommand(4)
                        End If
                        If arrMsgCommand.Length >= 6 Then
                            InfoDtEnd = arrMsgCommand(5)
                        End If
                        If arrMsgCommand.Length >= 7 Then
                            strBLOQ = arrMsgCommand(6)
                        End If
                        If arrMsgCommand.Length >= 8 Then
                            strInfoAdic = arrMsgCommand(7)
                        End If

                        Dim IsOnlineOK As Boolean = False
                        Dim strDayVal As String = "1"

                        ' A return code shorter than three characters makes Substring throw. The
                        ' inner Catch then shows the raw reply text from arrCodeReval(0).
                        If strRetorno.Substring(0, 3) = "@@V" Then
                            IsOnlineOK = True
                            ' The day count follows the V, so "@@V30" gives "30". "@@V" alone
                            ' gives "", which is not numeric and falls back to 1.
                            strDayVal = strRetorno.ToString.Split("V")(1)
                            If Not IsNumeric(strDayVal) Then
                                strDayVal = 1
                            End If


                            txtInfo4.Text = "Data da renovação:" + vbCrLf + "Assinatura:"
                            txtInfo3.ForeColor = Color.SeaGreen
                            txtInfo3.Text = STRDATAEXPIRA.ToString + vbCrLf
                            txtInfo3.Text += InfoDtEnd + vbCrLf
                            txtInfo3.Text += "AGUARDE.... VALIDANDO ASSINATURA..."
                        Else
                            txtInfo4.Text = "Data da renovação:" + vbCrLf + "Restrição:"
                            txtInfo3.ForeColor = Color.IndianRed
                            txtInfo3.Text = STRDATAEXPIRA.ToString + vbCrLf
                            txtInfo3.Text += strBLOQ + vbCrLf
                            txtInfo3.Text += "ASSINATURA NÃO VALIDADA PELO MÉTODO ONLINE. Entre em contato com nosso suporte técnico..."
                            ' Exit Sub inside the Try still runs the outer Finally, which hides
                            ' lblweb. The ini-saving block below is skipped, so a rejected
                            ' validation does not persist the user's entries.
                            Exit Sub

                        End If

                        If IsOnlineOK = True Then
                            ' A value that IsNumeric accepts but Integer.Parse rejects, such as
                            ' "1.5", throws here and is handled by the inner Catch.
                            LibVal.AddDtPOL_IApplicationWindows(Integer.Parse(strDayVal))
                            LibVal.ClrQtOL_IApplicationWindows()
                            ' This flag is what closes the form at the end, and only after the
                            ' entries have been saved.
                            IsFMovreturn = True
                            Library_ObviNix.IsAssignValid = True
                        End If


                    End If
                End If
            Catch ex As Exception
                txtInfo3.ForeColor = Color.Red
                ' If the service call itself threw, arrCodeReval is still Nothing. A fallback
                ' message is substituted so that arrCodeReval(0) below has text.
                If arrCodeReval Is Nothing Then
                    arrCodeReval = {"Informações não disponíveis... Verifique se sua internet está disponível para consulta..."}

                End If
                Dim infoaux As String

                infoaux = "Não foi possível validar as informações relacionadas à assinatura do serial " & txtNroSerie.Text & ". Pode ser que houve alguma restrição ou limitação da mesma. informações adicionais:" & vbCrLf

                infoaux += arrCodeReval(0)
                txtInfo3.Text = infoaux
            End Try

            ' Runs after online success and after failures handled by the inner Catch. When
            ' unchecked, it blanks the saved values that ReadInfoMachine reloads next time.
            ' CpfCnpj is saved as typed, with its mask characters.
            If chkSave.Checked = True Then
                GALRAVAN_bSetCfg("Assinatura", "Nome", txtName.Text, DirApp & "Iniapp.ini")
                GALRAVAN_bSetCfg("Assinatura", "CpfCnpj", txtCpfCnpj.Text, DirApp & "Iniapp.ini")
                GALRAVAN_bSetCfg("Assinatura", "Serial", txtNroSerie.Text, DirApp & "Iniapp.ini")
            Else
                GALRAVAN_bSetCfg("Assinatura", "Nome", "", DirApp & "Iniapp.ini")
                GALRAVAN_bSetCfg("Assinatura", "CpfCnpj", "", DirApp & "Iniapp.ini")
                GALRAVAN_bSetCfg("Assinatura", "Serial", "", DirApp & "Iniapp.ini")
            End If
            ' The form closes only after online success. On failure it stays open so the messages
            ' in txtInfo3 remain visible.
            If IsFMovreturn Then
                Me.Dispose(True)
            End If

        Catch ex As Exception
        Finally
            ' Runs on every exit, including Exit Sub and exceptions swallowed by the empty outer
            ' Catch.
            Me.lblweb.Visible = False
            lblweb.Refresh()
            Refresh()
        End Try
    End Sub

    Private Sub rdoCnpj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCnpj.CheckedChanged
        ' In a MaskedTextBox, 0 requires a digit and ',' shows the culture's thousands separator.
        ' The punctuation is stripped again before sending.
        Me.txtCpfCnpj.Mask = "00,000,000/0000-00"
    End Sub

    Private Sub rdoCpf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCpf.CheckedChanged
        Me.txtCpfCnpj.Mask = "000,000,000-00"
    End Sub
#End Region
#Region "Read info"
    ''' <summary>
    ''' Has no return type, so it returns a boxed True on success and False after showing the error.
    ''' The Load handler ignores the result.
    ''' </summary>
    Public Function ReadInfoMachine()
        Try
            Dim strInfo As String
            Diretorio = Library_ObviNix.GetAppInstall()
            strInfo = GetCfg("Configuration", "GalravanApplication", Diretorio + "IniApp.ini")
            Dim ConfigFile As String = ""
            Dim DescAppResponse As String = ""
            Dim Let_AppinUse As String = "Não encontrado..."
            Dim ArrayCommands As New ArrayList
            Dim NumeroSerie As String = ""
            Dim CodHDDList As String = "APWR"
            Dim newUNumButton As String = "Não encontrado..."

            ' Picks the config file that holds the serial. Any key other than AHID, compared
            ' case-insensitively, uses Apower.cfg.
            Select Case strInfo.ToLower
                Case "AHID".ToLower
                    ConfigFile = "Ahid.cfg"
                    CodHDDList = "AHID"

                Case "APWR".ToLower
                    ConfigFile = "Apower.cfg"
                Case Else
                    ConfigFile = "Apower.cfg"
            End Select
            NumeroSerie = GALRAVAN_sGetCfg("GENERAL", "US3", Library_ObviNix.GetAppInstall & ConfigFile)
            Dim InfoAPPAux As String = GALRAVAN_sGetCfg("Configuration", "SoftwareApp", Library_ObviNix.GetAppInstall & "IniApp.Ini")
            ' Inserts the SoftwareApp value as the second part of the serial. "A-B-C" with
            ' SoftwareApp "X" becomes "A-X-B-C", and a fourth part, as in "A-B-C-D", is dropped.
            ' Serials with fewer than three parts are kept unchanged.
            Dim infoappinstallAux() = NumeroSerie.Split("-")
            If infoappinstallAux.Length > 2 Then
                NumeroSerie = infoappinstallAux(0) & "-" & InfoAPPAux & "-" & infoappinstallAux(1) & "-" & infoappinstallAux(2)
            End If
            If NumeroSerie <> "" Then
                txtNroSerie.Text = NumeroSerie
            End If
            Dim LibVal As New LibraryValidation
            ' This value is combined with the HD serial to form txtCodAssign, which the user sends
            ' to get an offline validation code.
            Dim strDataServer As String = LibVal.CreateOL_IApplicationWindows()

            txtDtAtual.Text = Date.Now.ToString("dd/MM/yy")

            Me.txtName.Text = GALRAVAN_sGetCfg("Assinatura", "Nome", Diretorio & "Iniapp.ini")
            Me.txtCpfCnpj.Text = GALRAVAN_sGetCfg("Assinatura", "CpfCnpj", Diretorio & "Iniapp.ini")
            ' Falls back to the serial saved by btnValidate_Click only when the config file gave
            ' nothing but punctuation or spaces.
            If txtNroSerie.Text.ToString.Replace("-", "").Replace(".", "").Replace(" ", "").Trim() = "" Then
                Me.txtNroSerie.Text = GALRAVAN_sGetCfg("Assinatura", "Serial", Diretorio & "Iniapp.ini")
            End If



            ' Indexes 4, 7 and 8 are read below, so a shorter list throws and is handled by this
            ' method's Catch. Index 4 becomes the machine name sent to the web service.
            ArrayCommands = InfoSystemFull()
            ' Fills txtCodHD, which is sent online and is also appended to the offline request
            ' code.
            Dim CodeHDAux As String = GetHDSerialNo("")

            Me.lblDate.Text = "Dt.Atual: " + Date.Today.ToShortDateString
            lblSite.Text = GALRAVAN_sGetCfg("Configuration", "website", Library_ObviNix.GetAppInstall & IniappIni)

            Let_AppinUse = GALRAVAN_sGetCfg("Configuration", "NameApplication", Library_ObviNix.GetAppInstall & IniappIni)

            newUNumButton = GALRAVAN_sGetCfg("Configuration", "GalravanProduct", Library_ObviNix.GetAppInstall & IniappIni) & " "
            newUNumButton += GALRAVAN_sGetCfg("Configuration", "VerAp", Library_ObviNix.GetAppInstall & IniappIni) & " CAD : ("
            newUNumButton += GALRAVAN_sGetCfg("Configuration", "CadVersion", Library_ObviNix.GetAppInstall & IniappIni) & " )  Win "
            newUNumButton += GALRAVAN_sGetCfg("Configuration", "WinVersion", Library_ObviNix.GetAppInstall & IniappIni)


            ' Falls back to a default site text when the ini has no website entry.
            If Me.lblSite.Text.Trim = "" Then
                Me.lblSite.Text = "www.vendor.example"
            End If


            Me.txtCodHD.Text = CodeHDAux.ToString
            Me.txtMachineName.Text = ArrayCommands(4).ToString.Trim
            DescAppResponse += ArrayCommands(4).ToString.Trim() & " - " & ArrayCommands(7).ToString.Trim & "_" & ArrayCommands(8).ToString.Trim & vbCrLf
            DescAppResponse += Let_AppinUse + vbCrLf
            DescAppResponse += newUNumButton + vbCrLf
            ' The request code that btnAssignOff_Click hashes to check the typed validation code.
            txtCodAssign.Text = strDataServer + CodeHDAux.ToString
            DescAppResponse += strDataServer + CodeHDAux.ToString + vbCrLf
            DescAppResponse += Environment.UserName.ToString
            Me.txtinfo2.Text = DescAppResponse
            DescAppResponse += Let_AppinUse + vbCrLf
            DescAppResponse += newUNumButton + vbCrLf

            LibVal = Nothing
            Return True
        Catch ex As Exception
            MsgBox("Restrição de consulta de informações - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False
        End Try
    End Function
#End Region

    Private Sub pnlOffline_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlOffline.Paint

    End Sub
End Class
