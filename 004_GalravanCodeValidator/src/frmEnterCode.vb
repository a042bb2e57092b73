' Collects a customer's identification data (name, CPF or CNPJ, email, DDD and phone, serial
' number, installation code) and sends it to a validation web service to request an authorization
' code. On load, the masked inputs get their formats and the application and owner names are read
' for later error logging. The send button checks the network, then runs ValidateFields, which
' passes only the digits of the CPF/CNPJ to the check-digit routine, then calls the service and
' clears the form. The two radio buttons swap the document mask. CreateFileCode and UploadCode
' give a file-based route: write the same fields to a text file, then upload it.
Imports System.Net

Public Class frmEnterCode
#Region "Variáveis Camada"
    ''' <summary>
    ''' Shared error logger used by the Catch blocks of ValidateFields, CreateFileCode and
    ''' UploadCode, always with the application and owner names loaded in frmEnterCode_Load.
    ''' </summary>
    Private Shared LibraryError As New Galravan.Library.Log.LibraryError
    Private Shared LibraryProduct As New DraviRa.LibraryProduct
    Private Shared libraryReference As New DraviRa.LIbraryReference
#End Region

    ''' <summary>
    ''' Both guards run before the button is disabled, so a missing connection or a rejected field
    ''' leaves the form usable for another try.
    ''' </summary>
    Private Sub btnCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodigo.Click
        'Verifica a conexão com a internet para continuar o processamento...
        If My.Computer.Network.IsAvailable = False Then
            MsgBox("Não foi encontrada uma conexão de internet válida nesta máquina. Verifique se algum firewall está bloqueando o envio da requisição de códigos de autorização. Em caso de dúvidas, entrar em contato com nosso suporte técnico !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Acesso a internet inválida !")
            txtNome.Focus()
            Exit Sub
        End If

        If ValidateFields() = False Then Exit Sub

        Dim mVar_Local As String = ""

        ' Each change is followed by Refresh because the service call below blocks the UI thread,
        ' and the controls would otherwise not repaint until it returns.
        lblInfoNet.Visible = True
        lblInfoNet.Refresh()
        btnCodigo.Enabled = False
        btnCodigo.Refresh()
        Try
            Dim ws As New Galravan.CodeValidator.WSGalravanValidation.WSGalravanValidation
            ' Sends six fields in this order; txtDdd is not among them.
            Dim Obj As Object = ws.CreateFileCode_Galravan(txtNome.Text, txtCnpj.Text, txtEmail.Text, txtTelefone.Text, txtNumeroSerie.Text, txtInstalacao.Text)

            MsgBox("Requisição enviada. Caso tenha ocorrido alguma inconsistência nas informações, a empresa irá retornar contato com o cliente !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Requisição enviada")
        Catch ex As Exception
            MsgBox("Ocorrência de erro : " & ex.Message & " - Entre em contato com o suporte técnico !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Ocorrência de erro")
        Finally
            lblInfoNet.Visible = False
            lblInfoNet.Refresh()
            btnCodigo.Enabled = True
            btnCodigo.Refresh()
            ClearFields()
        End Try
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        ' DoEvents lets pending messages be processed before Dispose(True) tears the form down,
        ' which raises Disposed and so reaches frmEnterCode_Disposed.
        My.Application.DoEvents()
        Dispose(True)
    End Sub

    Private Sub btnFecharAjuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFecharAjuda.Click
        pnlAjuda.Visible = False
    End Sub

    Private Sub btnAjuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjuda.Click
        ' The same button opens and closes the help panel; btnFecharAjuda only closes it.
        pnlAjuda.Visible = Not (pnlAjuda.Visible)
    End Sub

    Private Sub frmEnterCode_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        'Reinicializa o objeto de referência ao formulário aberto
        frm_EnterCode = Nothing
    End Sub

    Private Sub frmEnterCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Verifica a conexão com a internet para continuar o processamento...
            If My.Computer.Network.IsAvailable = False Then
                ' The button stays disabled while the form is open; btnCodigo_Click also checks
                ' the network itself.
                btnCodigo.Enabled = False
            End If

            'Mascara o textbox do número de série
            txtNumeroSerie.Mask = "999-99999-99"

            'Mascara o textbox do número de CNPJ
            txtCnpj.Mask = "999,999,999-99"

            'Mascara o textbox do número de Telefone
            txtTelefone.Mask = "9999-9999"

            'Mascara o textbox do DDD
            txtDdd.Mask = "999"

            'Carrega as variáveis de módulo para dentro do sistema
            With LibraryProduct
                ' These two values feed every LibraryError call on this form; any exception in
                ' Load is swallowed by the empty Catch, so the form opens even if they stay unset.
                mVar_NameApplication = .ReturnNameApplication
                mVar_NameOwner = .ReturnNameOwner
            End With
        Catch ex As Exception

        End Try
    End Sub

#Region "Funções de Validação dos Campos de Entrada"
    ''' <summary>
    ''' Resets every input and returns focus to the name; btnCodigo_Click calls it from its Finally.
    ''' </summary>
    Private Sub ClearFields()
        Me.txtNome.Text = ""
        Me.txtEmail.Text = ""
        Me.txtCnpj.Text = ""
        Me.txtDdd.Text = ""
        Me.txtTelefone.Text = ""
        Me.txtNumeroSerie.Text = ""
        Me.txtInstalacao.Text = ""
        txtNome.Focus()
    End Sub

    ''' <summary>
    ''' Checks fields in the order name, CPF/CNPJ (empty shape, then check digits), email, DDD,
    ''' phone, serial, installation; the first failure shows a message, focuses that field and
    ''' leaves through Exit Function, which returns False. Only DDD, phone and serial are trimmed
    ''' before comparing.
    ''' </summary>
    Public Function ValidateFields() As Boolean
        Try
            If Me.txtNome.Text = "" Then
                MsgBox("Informe um nome válido primeiro !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Campo inválido")
                Me.txtNome.Focus()
                Exit Function
            End If
            ' The two literals are the masked text with no digits typed, under the CPF and CNPJ
            ' masks; because the masks use the optional digit "9", a partly filled number gets
            ' past this and is left to the check-digit test.
            If Me.txtCnpj.Text = "   .   .   -" Or Me.txtCnpj.Text = "  .   .   /    -" Then
                MsgBox("Informe um CNPJ válido primeiro !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Campo inválido")
                Me.txtCnpj.Focus()
                Exit Function
            End If
            ' The check takes the digits alone; the mask's text holds its separators too.
            If ValidateCnpj_Cpf(New String(Me.txtCnpj.Text.Where(AddressOf Char.IsDigit).ToArray())) = False Then
                MsgBox("O Cnpj/Cpf informado pelo usuário não é válido. Verifique por favor !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cnpj/Cpf inválido")
                Me.txtCnpj.Focus()
                Exit Function
            End If
            If Me.txtEmail.Text = "" Then
                MsgBox("Informe um email válido primeiro !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Campo inválido")
                Me.txtEmail.Focus()
                Exit Function
            End If
            If Me.txtDdd.Text.Trim = "" Then
                MsgBox("Informe um DDD válido !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "DDD inválido")
                Me.txtDdd.Focus()
                Exit Function
            End If
            If Me.txtTelefone.Text.Trim = "" Then
                MsgBox("Informe um telefone válido primeiro !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Telefone inválido")
                Me.txtTelefone.Focus()
                Exit Function
            End If
            If Me.txtNumeroSerie.Text.Trim = "" Then
                MsgBox("Informe um número de série válido primeiro !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Campo inválido")
                Me.txtNumeroSerie.Focus()
                Exit Function
            End If
            If Me.txtInstalacao.Text = "" Then
                MsgBox("Informe o código de instalação válido primeiro !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Campo inválido")
                Me.txtInstalacao.Focus()
                Exit Function
            End If
            Return True
        Catch ex As Exception
            ' An exception is logged under code FRMNTRCD001 and reported as False, so callers
            ' treat it like an invalid field.
            LibraryError.CreateErrorGalravan(Err, "Erro na validação das informações de entrada !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMNTRCD001", False, "", "suportetecnico@empresa.example")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when every check digit matches; with no As clause the Boolean comes back
    ''' as Object. More than 11 characters selects the CNPJ path, otherwise the CPF path.
    ''' </summary>
    Public Function ValidateCnpj_Cpf(ByVal Vl_CgcCpf As String)
        Dim Cpf_Cgc As String
        Dim Dg_CpfCgc As String
        Dim mVar_MediaUm, Var_MediaDois As Integer
        Dim mVar_Total, Resto As Integer
        Static mVar_V(15) As Integer

        ValidateCnpj_Cpf = False
        ' Fourteen "@" placeholders right-align the input, padding it on the left with spaces to
        ' 14 characters; Val of a space is 0, so an 11-digit CPF lands in V(4) to V(14) with V(1)
        ' to V(3) zero. The Static array keeps values between calls, but V(1) to V(14) are all
        ' rewritten each time.
        Cpf_Cgc = Format(Vl_CgcCpf, "@@@@@@@@@@@@@@")
        Dg_CpfCgc = Mid(Cpf_Cgc, 13, 2)
        mVar_V(1) = Val(Mid(Cpf_Cgc, 1, 1))
        mVar_V(2) = Val(Mid(Cpf_Cgc, 2, 1))
        mVar_V(3) = Val(Mid(Cpf_Cgc, 3, 1))
        mVar_V(4) = Val(Mid(Cpf_Cgc, 4, 1))
        mVar_V(5) = Val(Mid(Cpf_Cgc, 5, 1))
        mVar_V(6) = Val(Mid(Cpf_Cgc, 6, 1))
        mVar_V(7) = Val(Mid(Cpf_Cgc, 7, 1))
        mVar_V(8) = Val(Mid(Cpf_Cgc, 8, 1))
        mVar_V(9) = Val(Mid(Cpf_Cgc, 9, 1))
        mVar_V(10) = Val(Mid(Cpf_Cgc, 10, 1))
        mVar_V(11) = Val(Mid(Cpf_Cgc, 11, 1))
        mVar_V(12) = Val(Mid(Cpf_Cgc, 12, 1))
        mVar_V(13) = Val(Mid(Cpf_Cgc, 13, 1))
        mVar_V(14) = Val(Mid(Cpf_Cgc, 14, 1))
        If Len(Trim(Vl_CgcCpf)) > 11 Then
            ' V(8) is first checked against the first seven digits: V(1), V(3), V(5) and V(7) are
            ' doubled, a product above 9 counts as product plus one, and V(2), V(4) and V(6) are
            ' added. The required digit is 10 minus the total's last digit, or 0 when that digit
            ' is 0. For 1111111 the total is 4×2+3 = 11, so V(8) must be 9.
            mVar_MediaUm = mVar_V(1) * 2
            If mVar_MediaUm > 9 Then
                mVar_Total = mVar_MediaUm + 1
            Else
                mVar_Total = mVar_MediaUm
            End If
            mVar_MediaUm = mVar_V(3) * 2
            If mVar_MediaUm > 9 Then
                mVar_Total = mVar_Total + mVar_MediaUm + 1
            Else
                mVar_Total = mVar_Total + mVar_MediaUm
            End If
            mVar_MediaUm = mVar_V(5) * 2
            If mVar_MediaUm > 9 Then
                mVar_Total = mVar_Total + mVar_MediaUm + 1
            Else
                mVar_Total = mVar_Total + mVar_MediaUm
            End If
            mVar_MediaUm = mVar_V(7) * 2
            If mVar_MediaUm > 9 Then
                mVar_Total = mVar_Total + mVar_MediaUm + 1
            Else
                mVar_Total = mVar_Total + mVar_MediaUm
            End If
            mVar_Total = mVar_Total + mVar_V(2) + mVar_V(4) + mVar_V(6)
            ' Str gives a positive number a leading space, so its last character is the units
            ' digit of the total.
            If Mid(Str(mVar_Total), Len(Str(mVar_Total)), 1) = "0" Then
                Var_MediaDois = 0
            Else
                Var_MediaDois = 10 - Val(Mid(Str(mVar_Total), Len(Str(mVar_Total)), 1))
            End If
            If Var_MediaDois <> mVar_V(8) Then Exit Function
            ' Weights 5,4,3,2,9,8,7,6,5,4,3,2 are applied to the first twelve digits; a remainder
            ' mod 11 below 2 gives 0, otherwise 11 minus the remainder, and the result must equal
            ' V(13).
            mVar_MediaUm = mVar_V(1) * 5 + _
            mVar_V(2) * 4 + _
            mVar_V(3) * 3 + _
            mVar_V(4) * 2 + _
            mVar_V(5) * 9 + _
            mVar_V(6) * 8 + _
            mVar_V(7) * 7 + _
            mVar_V(8) * 6 + _
            mVar_V(9) * 5 + _
            mVar_V(10) * 4 + _
            mVar_V(11) * 3 + _
            mVar_V(12) * 2
            Resto = mVar_MediaUm Mod 11
            If Resto < 2 Then
                Var_MediaDois = 0
            Else
                Var_MediaDois = 11 - Resto
            End If
            If Var_MediaDois <> mVar_V(13) Then Exit Function
            ' Same rule with weights 6 down to 2 then 9 down to 2, now over thirteen digits
            ' including the first check digit, compared with V(14).
            mVar_MediaUm = mVar_V(1) * 6 + _
            mVar_V(2) * 5 + _
            mVar_V(3) * 4 + _
            mVar_V(4) * 3 + _
            mVar_V(5) * 2 + _
            mVar_V(6) * 9 + _
            mVar_V(7) * 8 + _
            mVar_V(8) * 7 + _
            mVar_V(9) * 6 + _
            mVar_V(10) * 5 + _
            mVar_V(11) * 4 + _
            mVar_V(12) * 3 + _
            mVar_V(13) * 2
            Resto = mVar_MediaUm Mod 11
            If Resto < 2 Then
                Var_MediaDois = 0
            Else
                Var_MediaDois = 11 - Resto
            End If
            If Var_MediaDois <> mVar_V(14) Then Exit Function
        Else
            ' The nine base digits sit in V(4) to V(12) with weights 1 to 9; the remainder mod 11
            ' is the check digit, with 10 mapped to 0. For 111.444.777-35 the sum is 234, and 234
            ' mod 11 = 3, matching V(13).
            mVar_MediaUm = mVar_V(4) * 1 + mVar_V(5) * 2 + mVar_V(6) * 3 + mVar_V(7) * 4 + mVar_V(8) * 5 + mVar_V(9) * 6 + mVar_V(10) * 7 + mVar_V(11) * 8 + mVar_V(12) * 9
            Resto = mVar_MediaUm Mod 11
            If Resto > 9 Then
                Var_MediaDois = Resto - 10
            Else
                Var_MediaDois = Resto
            End If
            If Var_MediaDois <> mVar_V(13) Then Exit Function
            ' Adds the raw remainder Resto times 9, not the mapped digit. In the example, V(5) to
            ' V(12) weighted 1 to 8 give 198, plus 27 gives 225, and 225 mod 11 = 5, matching
            ' V(14).
            mVar_MediaUm = mVar_V(5) * 1 + mVar_V(6) * 2 + mVar_V(7) * 3 + mVar_V(8) * 4 + mVar_V(9) * 5 + mVar_V(10) * 6 + mVar_V(11) * 7 + mVar_V(12) * 8 + Resto * 9
            Resto = mVar_MediaUm Mod 11
            If Resto > 9 Then
                Var_MediaDois = Resto - 10
            Else
                Var_MediaDois = Resto
            End If
            If Var_MediaDois <> mVar_V(14) Then Exit Function
        End If
        ValidateCnpj_Cpf = True
    End Function
#End Region

#Region "Funções de Geração do arquivo de códigos a serem enviado para a empresa"
    ''' <summary>
    ''' Returns "" when validation fails or writing throws; otherwise writes GalravanValidator.txt
    ''' in the current working directory, since CaminhoArquivo stays empty, and returns that
    ''' relative name.
    ''' </summary>
    Public Function CreateFileCode() As String
        Dim s As System.IO.StreamWriter
        Dim Caminho As String
        Dim CaminhoArquivo As String

        If ValidateFields() = False Then
            CreateFileCode = ""
            Exit Function
        End If

        Caminho = ""
        CaminhoArquivo = ""
        Try
            ' This StreamWriter constructor overwrites an existing file of the same name.
            s = New System.IO.StreamWriter(CaminhoArquivo & "GalravanValidator.txt")
            With s
                .WriteLine("1-" & Me.txtNome.Text)
                .WriteLine("2-" & Me.txtCnpj.Text)
                .WriteLine("3-" & Me.txtEmail.Text)
                .WriteLine("4-" & Me.txtDdd.Text & Me.txtTelefone.Text)
                .WriteLine("5-" & Me.txtNumeroSerie.Text)
                .WriteLine("6-" & Me.txtInstalacao.Text)
            End With
            s.Close()
            CreateFileCode = CaminhoArquivo & "GalravanValidator.txt"
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao gerar as informações a serem enviadas para a empresa - Autorização de códigos !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMNTRCD001", False, "", "suportetecnico@empresa.example")
            CreateFileCode = ""
        End Try
    End Function
#End Region

#Region "Funções de Controle de Upload e Download dos arquivos a serem enviados para a empresa"
    ''' <summary>
    ''' Sends the file at FilePath with the PUT method through a WebClient carrying fixed network
    ''' credentials; any failure is logged under code FRMNTRCD002.
    ''' </summary>
    Public Function UploadCode(ByVal FilePath As String) As Boolean
        Dim Client As WebClient
        Dim Retorno As Byte()
        Try

            Client = New WebClient
            Client.Credentials = New System.Net.NetworkCredential("<ftp-user>", "<ftp-password>")
            With Client
                Retorno = .UploadFile("ftp.empresa.example/", "PUT", FilePath)
                .Dispose()
            End With

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao enviar o arquivo para o FTP.", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMNTRCD002", False, "", "suportetecnico@empresa.example")
        End Try
    End Function
#End Region

    Private Sub rdoCPF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCPF.CheckedChanged
        ' The mask is removed before Text is cleared and then set again, so the field starts empty
        ' in the CPF layout; switching type discards whatever was typed.
        Me.txtCnpj.Mask = ""
        Me.txtCnpj.Text = ""
        Me.txtCnpj.Mask = "999,999,999-99"
    End Sub

    Private Sub rdoCNPJ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCNPJ.CheckedChanged
        Me.txtCnpj.Mask = ""
        Me.txtCnpj.Text = ""
        ' Same reset with the 14-digit CNPJ layout, which ValidateCnpj_Cpf sends down its CNPJ
        ' path once more than 11 digits are typed.
        Me.txtCnpj.Mask = "99,999,999/9999-99"
    End Sub

End Class
