' Releases a registered serial from this machine through a web service. On load it fills the form
' with the stored serial, read from a .cfg file chosen by the application setting in IniApp.ini,
' and with machine details such as disk serial, user, machine name and manufacturer. The clear
' button checks that a serial was found, reads more IniApp.ini settings and sends the serial,
' machine data and unmasked document number to the service. Only a reply starting with "@@T" leads
' to local finalization and closing. The radio buttons just swap the input mask.
Imports System.Windows.Forms
Public Class frmLiberaSerial

    Private Sub rdoCpf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCpf.CheckedChanged
        ' This mask takes 11 digits; the other radio button switches to a 14-digit pattern on the
        ' same text box.
        txtCpfCnpj.Mask = "000,000,000-00"

    End Sub

    Private Sub rdoCnpj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCnpj.CheckedChanged
        txtCpfCnpj.Mask = "00,000,000/0000-00"

    End Sub

    Private Sub frmLiberaSerial_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the module-level reference when the form is disposed, so it does not keep
        ' pointing at a disposed instance.
        frm_LiberaSerial = Nothing

    End Sub

    Private Sub frmLiberaSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim str_VersionAtual As String

            Dim str_Cod As String
            Dim str_HdSerial As String
            Dim ArrSystem As New ArrayList

            lblDate.Text = DateTime.Today.ToLongDateString

            lblSite.Text = GALRAVAN_sGetCfg("Configuration", "website", GetAppInstall() & "Iniapp.ini")
            If lblSite.Text.Trim = "" Then lblSite.Text = "www.vendorsoft.example"

            str_VersionAtual = ModRegistry.GetCfg("Configuration", "GalravanApplication", GetAppInstall() & "IniApp.ini")
            str_Cod = ""

            ' The comparison is case-insensitive because both sides are lowered. Any value other
            ' than AHID, including an empty one, uses the same file as APWR.
            Select Case str_VersionAtual.ToString.ToLower
                Case "AHID".ToLower
                    str_Cod = "Ahid.cfg"

                Case "APWR".ToLower
                    str_Cod = "Apower.cfg"

                Case Else
                    str_Cod = "Apower.cfg"

            End Select

            Dim str_Nro As String = GALRAVAN_sGetCfg("GENERAL", "US3", GetAppInstall() & str_Cod)
            Me.lblNroSerieCad.Text = str_Nro
            ' The machine information is read after the serial, so a failed read leaves the serial in place.
            ArrSystem = InfoSystemFull()
            str_HdSerial = GetHDSerialNo("")
            txtHd.Text = str_HdSerial.ToString
            Me.txtUser.Text = Environment.UserName.ToString
            ' If InfoSystemFull returns fewer items than the indexes used here, the exception goes
            ' to the Catch. Fields filled earlier keep their values.
            Me.txtMachine.Text = ArrSystem(4).ToString.Trim
            Me.txtManufact.Text = ArrSystem(7).ToString.Trim & "_" & ArrSystem(8).ToString.Trim
            Me.txtOS.Text = ArrSystem(0)
            lblDesMachineName.Text = txtMachine.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Restrição na geração dos dados de cadastro")

        End Try

    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
        Me.Dispose(True)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        'CLEAR FREE SERIAL BY MACHINE ONLINE
        Try
            Me.Cursor = Cursors.WaitCursor
            lblReturn.Text = "Validando os dados na Web. Aguarde alguns instantes por favor enquanto o sistema válida as informações Online..." & vbCr & "ATENÇÃO : Caso sua máquina possua um firewall ou anti-vírus que bloqueia a consulta Web, coloque como restrição o aplicativo para que os dados possam ser validados..."
            lblReturn.Refresh()
            Me.Refresh()

            ' Validation runs after the wait text is shown. Exit Sub still passes through Finally,
            ' so the cursor is restored.
            If Not ValidateFields() Then
                Exit Sub
            End If

            Dim ws As New WsFreeCode.Service

            Dim key As String = ModFrameworkInt.GetAppInstall()

            Dim str_VersionAtual As String = GALRAVAN_sGetCfg("Configuration", "GalravanApplication", key & "IniApp.ini")
            Dim str_Cod As String = GALRAVAN_sGetCfg("Configuration", "CodeApplication", key & "IniApp.ini")
            Dim str_Soft As String = GALRAVAN_sGetCfg("Configuration", "SoftwareApp", key & "IniApp.ini")

            ' Keeps only the part after the first underscore. For example, "X_7_9" becomes "7", a
            ' value with no underscore is kept whole, and an empty value becomes "2015" below.
            If str_Cod.Split("_"c).Length >= 2 Then
                str_Cod = str_Cod.Split("_"c)(1)
            End If

            If str_Cod = "" Then
                str_Cod = "2015"
            End If

            Dim str_Ver As String = GALRAVAN_sGetCfg("Configuration", "WinVersion", key & "IniApp.ini")


            Dim str_NickName As String = Mid(Me.txtMachine.Text & "|" & Me.txtHd.Text, 1, 255)

            Dim str_Details As String = String.Concat(New String() {DateTime.Today.ToShortDateString.ToString, " (", Now.ToShortTimeString, ") - ", Me.txtManufact.Text, "; ", Me.txtUser.Text})

            Dim str_CpfCnpj As String
            ' Removes the mask literals so that only digits are sent. For example,
            ' "123,456,789-01" becomes "12345678901".
            str_CpfCnpj = Me.txtCpfCnpj.Text.Replace(",", "").Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Trim

            'update client code about serial generated
            Dim ret As Object = ws.WSCodeAutorization_FreeRegister(str_VersionAtual, str_Cod, str_Ver, Me.lblNroSerieCad.Text, Me.txtUser.Text, Me.txtMachine.Text, str_CpfCnpj, str_Details, txtHd.Text, str_Soft)

            If ret.ToString.StartsWith("@@T") Then
                lblReturn.Text = " - Aguarde enquanto o software é configurado. Após a configuração, a máquina não estará mais relacionada ao registro e o mesmo poderá ser utilizado em outro dispositivo..."
                lblReturn.Refresh()

                ' The form closes only if Finalize_DataOperation returns True. Otherwise it stays
                ' open showing the wait text.
                If Finalize_DataOperation(True, lblNroSerieCad.Text) = True Then
                    Me.Close()
                    Me.Dispose(True)
                End If
                Exit Try
            Else
                ' Splits the reply into a 5-character prefix and the rest. For example,
                ' "ERR01Serial blocked" shows "Serial blocked - Details (ERR01)". A reply shorter
                ' than 5 characters throws, and the Catch reports it in the label.
                lblReturn.Text = ret.ToString.Substring(5, (ret.ToString.Length - 5)) & " - Details (" & ret.ToString.Substring(0, 5) & ")"
                MsgBox("Houve uma restrição na requisição de cancelamento / transferência de dados do serial. Entre em contato com nosso serviço de atendimento ao cliente...", MsgBoxStyle.Information, "Restrição")
                Exit Try

            End If

        Catch ex As Exception
            lblReturn.Text = "Ocorrência de restrição na validação ONLINE - " & ex.Message & ". Caso persista esta mensagem, entre em contato com nosso departamento de suporte técnico..."

        Finally
            Me.Cursor = Cursors.Default ' Set Cursor
        End Try

    End Sub

    ''' <summary>
    ''' Checks only that the serial label is not empty. The document number and machine fields are
    ''' not checked here.
    ''' </summary>
    Public Function ValidateFields() As Boolean
        If Me.lblNroSerieCad.Text = "" Then
            MsgBox("Houve um problema na obtenção dos dados para o envio da requisição. Tente reinstalar o software. Caso persista a mensagem, por favor entre em contato com nosso departamento de suporte técnico...", MsgBoxStyle.Information, "Restrição de requisição")
            Return False
        End If

        Return True
    End Function

    Private Sub lblReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReturn.Click

    End Sub
End Class
