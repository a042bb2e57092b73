' Saving and validating for the protection-device form: new current properties and voltages are
' checked and then written to the AeleDp table, and the form's cached DataTable and lists are kept
' in step with what was written. Each save first runs one of the ValidateFields functions, then
' checks for duplicates and asks the user to confirm. Only then does it run a positional OleDb
' command on Component_Library.ConnApower. Numeric text from the form always passes through
' ToDbNumber, so a typed comma is read as the decimal point. Any exception is sent to
' LibraryError.CreateErrorGalravan and the save returns False.
Imports System.Globalization
Imports Galravan.Library.Db

Partial Public Class frmDR
    Inherits System.Windows.Forms.Form


#Region "SaveData"

    ''' <summary>
    ''' Turns the comma into a dot and parses with the invariant culture, so "13,8" gives 13.8
    ''' whatever the machine locale is. Text with both separators, such as "1.234,5", becomes
    ''' "1.234.5" and throws FormatException, which the callers' Try blocks catch.
    ''' </summary>
    Private Shared Function ToDbNumber(ByVal Value As String) As Double
        Return Double.Parse(Value.Replace(",", "."), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Has no As clause, so it returns a boxed Boolean as Object: True once the row is stored,
    ''' False on failed validation, a duplicate, a declined confirmation or an exception.
    ''' </summary>
    Public Function SaveProp()

        Try
            ' The IsNumeric checks here let the ToDbNumber calls below parse all four current
            ' fields.
            If ValidateFieldsProp() = False Then Return False

            ' The placeholder is used only for the confirmation text, and it is swapped for "NULL"
            ' before the insert.
            Dim DrInfo As String = "Não informado"
            If txtDpDr.Text <> "" Then DrInfo = txtDpDr.Text

            'Faz a verificação para saber se já existe o registro cadastrado nas tabelas AELEDP com os mesmos parâmetros informados
            If DtAELEDPpropriedades Is Nothing Then FillDtGrid_Prop()
            ' The duplicate check runs against the cached table, not the database, and is lazily
            ' filled on first use. The numbers are formatted with the invariant culture because
            ' DataTable filter expressions need '.' as the decimal point, so "13,8" in the filter
            ' becomes 13.8.
            If DtAELEDPpropriedades.Select("DpCod = '" & cbdDispositivos.SelectedValue & "' and DpTen = " & ToDbNumber(txtTensaoSel.Text).ToString(CultureInfo.InvariantCulture) & " And DpIn = " & ToDbNumber(txtDpIn.Text).ToString(CultureInfo.InvariantCulture) & "").Length > 0 Then
                MsgBox("Já existe um registro cadastrado com esses parâmetros. Não é necessário o cadastro. Verifique por favor os dados informados !", MsgBoxStyle.Information, "Registro existente")
                txtDpIn.Focus()
                Return False
            End If

            If MsgBox("Deseja salvar os dados da nova propriedade ? Detalhes do novo registro : " & vbCr & vbCr &
                      "Dispositivo : " & txtDispDrProp.Text & vbCr &
                      "Tensão : " & txtTensaoSel.Text & vbCr &
                      "Capacidade de Corrente : " & txtDpIn.Text & vbCr &
                      "Corrente de ruptura : " & txtDpIrup.Text & vbCr &
                      "Corrente p/5 Seg. : " & txtDpIt5s.Text & vbCr &
                      "Fator característico : " & txtDpAlfa.Text & vbCr &
                      "Dispositivo DR = " & DrInfo, MsgBoxStyle.YesNo, "Salvar novo registro") = MsgBoxResult.No Then Return False

            ' From here on, any DR text that is not numeric, including the placeholder, means the
            ' DB column gets DBNull.
            If Not IsNumeric(DrInfo) Then DrInfo = "NULL"

            ' There is no column list, so the seven values must follow AeleDp's column order.
            Dim sInsert As String = "Insert into AeleDp Values (?, ?, ?, ?, ?, ?, ?)"

            Dim cmdInsert As OleDb.OleDbCommand
            Dim wRegistro As Integer

            cmdInsert = New OleDb.OleDbCommand
            With cmdInsert
                .CommandType = CommandType.Text
                .CommandText = sInsert
                .Connection = Component_Library.ConnApower
                ' OleDb binds '?' placeholders by position and ignores these names, so the order
                ' of the AddWithValue calls must match the table's column order.
                .Parameters.AddWithValue("@DpCod", Convert.ToString(cbdDispositivos.SelectedValue))
                .Parameters.AddWithValue("@DpTen", ToDbNumber(txtTensaoSel.Text))
                .Parameters.AddWithValue("@DpIn", ToDbNumber(txtDpIn.Text))
                .Parameters.AddWithValue("@DpIrup", ToDbNumber(txtDpIrup.Text))
                .Parameters.AddWithValue("@DpIt5s", ToDbNumber(txtDpIt5s.Text))
                .Parameters.AddWithValue("@DpAlfa", ToDbNumber(txtDpAlfa.Text))
                .Parameters.AddWithValue("@DpDr", If(IsNumeric(DrInfo), CObj(ToDbNumber(DrInfo)), DBNull.Value))
                wRegistro = .ExecuteNonQuery()
            End With

            ' The new row goes into the cache only when the insert reported an affected row, so
            ' later duplicate checks see it without another query.
            If wRegistro > 0 Then
                Dim DrRow As DataRow = DtAELEDPpropriedades.NewRow()
                DrRow("DpCod") = cbdDispositivos.SelectedValue
                DrRow("DpTen") = txtTensaoSel.Text
                DrRow("DpIn") = txtDpIn.Text
                DrRow("DpIrup") = txtDpIrup.Text
                DrRow("DpIt5S") = txtDpIt5s.Text
                DrRow("DpAlfa") = txtDpAlfa.Text
                DrRow("DpDr") = If(IsNumeric(DrInfo), CObj(ToDbNumber(DrInfo)), DBNull.Value)

                DtAELEDPpropriedades.Rows.Add(DrRow)
            End If

            ' Reloads the properties grid so it shows the newly inserted row.
            FillDtGrid_Prop()

            Return True

        Catch Err As Exception
            LibraryError.CreateErrorGalravan(Err, Err.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "SaveProp", True, "", "suporte@empresa.example", Component_Library.ConnApower_)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' With NewTensao True it inserts a full AeleDp row for the selected device. Otherwise it
    ''' renames the voltage shown in mskCodten to ValueTensao in both AeleDp and AeleDpI2t. It
    ''' returns a boxed Boolean, as SaveProp does.
    ''' </summary>
    Public Function SaveTensao(ByVal NewTensao As Boolean, Optional ByVal ValueTensao As Double = 0)

        Dim inTensao As String = ""
        Dim VAlidaDispCorrente As String = ""
        ' The text "NULL" marks an empty or non-numeric DR field, and it is tested at the
        ' parameter below. A numeric value keeps its text with the comma replaced by a dot.
        Dim DispDr As String = "NULL"
        Dim wRegistro As Int16

        Try

            If ValidateFieldsTensao() = False Then Return False

            ' Here "30,5" becomes "30.5", which ToDbNumber then parses to 30.5.
            If IsNumeric(txtDispDr.Text) Then DispDr = txtDispDr.Text.Replace(",", ".")

            ' This duplicate check queries the database, not the cache, with the same device,
            ' voltage and current key that SaveProp uses. It runs in both insert and update mode.
            Dim DaVerificaTensao As New OleDb.OleDbDataAdapter("Select * From AeleDp Where DpCod = ? And DpTen = ? And DpIn = ?", Component_Library.ConnApower)
            DaVerificaTensao.SelectCommand.Parameters.AddWithValue("@DpCod", Convert.ToString(cbdDispositivos.SelectedValue))
            DaVerificaTensao.SelectCommand.Parameters.AddWithValue("@DpTen", ToDbNumber(txtTensao.Text))
            DaVerificaTensao.SelectCommand.Parameters.AddWithValue("@DpIn", ToDbNumber(txtCapacidade.Text))
            Dim dtVerificatensao As New DataTable
            DaVerificaTensao.Fill(dtVerificatensao)

            If dtVerificatensao.Rows.Count > 0 Then
                ' Only the first match is shown; it is enough to tell the user which record
                ' already exists.
                Dim DrTen As DataRow = dtVerificatensao.Rows(0)
                MsgBox("A tensão que se deseja salvar já se encontra cadastrada no sistema. Informe outra tensão ou insira os dados de uma nova propriedade de corrente para a tensão desejada !" & vbCr & vbCr &
                       "Dados da tensão existente : " & vbCr &
                       "Tensão : " & DrTen("DpTen").ToString &
                       "Capacidade de corrente : " & DrTen("DpIn").ToString & vbCr &
                       "Corrente de ruptura : " & DrTen("DpIrup").ToString & vbCr &
                       "Corrente p/ 5seg : " & DrTen("DpIt5s").ToString & vbCr &
                       "Fator característico : " & DrTen("DpAlfa").ToString & vbCr &
                       "Dispositivo DR : " & DrTen("DpDr").ToString, MsgBoxStyle.Information, "Registro já cadastrado")

                txtTensao.Focus()
                Return False
            End If

            ' Each branch sets the SQL and asks for its own confirmation, and the command below
            ' picks its parameter set by the same flag.
            If NewTensao = True Then

                If MsgBox("Deseja salvar a nova tensão para o dispositivo selecionado : " & cbdDispositivos.Text & " ?", MsgBoxStyle.YesNo, "Salvar nova tensão'") = MsgBoxResult.No Then Return False

                'INSERT A NEW TENSION
                inTensao = "Insert into AeleDp Values (?, ?, ?, ?, ?, ?, ?)"

            Else

                If MsgBox("Deseja alterar a tensão do dispositivo " & cbdDispositivos.Text & " de " & lbdTensoes.Text & " para o novo valor " & ValueTensao & "?" & vbCr & vbCr &
                          "Atenção : A antiga tensão " & lbdTensoes.Text & " não estará mais disponível para o dispositivo selecionado!", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False

                'UPDATE TENSION
                inTensao = "Update AeleDp Set DpTen = ? Where DpTen = ? and DpCod = ?"
                ' Voltages in the AeleDpI2t table are renamed too, so the device's I²t rows keep
                ' matching its AeleDp rows after the update.
                VAlidaDispCorrente = "Update AeleDpI2t Set DpTen = ? Where DpTen = ? and DpCod = ?"
            End If

            Dim cmdUpdTen As New OleDb.OleDbCommand()
            With cmdUpdTen
                .Connection = Component_Library.ConnApower
                .CommandType = CommandType.Text
                .CommandText = inTensao
                If NewTensao = True Then
                    .Parameters.AddWithValue("@DpCod", Convert.ToString(cbdDispositivos.SelectedValue))
                    .Parameters.AddWithValue("@DpTen", ToDbNumber(txtTensao.Text))
                    .Parameters.AddWithValue("@DpIn", ToDbNumber(txtCapacidade.Text))
                    .Parameters.AddWithValue("@DpIrup", ToDbNumber(txtRuptura.Text))
                    .Parameters.AddWithValue("@DpIt5s", ToDbNumber(txt5seg.Text))
                    .Parameters.AddWithValue("@DpAlfa", ToDbNumber(txtFatorCaract.Text))
                    .Parameters.AddWithValue("@DpDr", If(DispDr = "NULL", DBNull.Value, CObj(ToDbNumber(DispDr))))
                Else
                    ' The parameter order new, old, code follows the placeholders in "Set DpTen =
                    ' ? Where DpTen = ? and DpCod = ?". For example, a rename from 220 to 230
                    ' binds 230, 220 and then the device code.
                    .Parameters.AddWithValue("@NovaTen", ValueTensao)
                    .Parameters.AddWithValue("@AntigaTen", ToDbNumber(mskCodten.Text))
                    .Parameters.AddWithValue("@DpCod", Convert.ToString(cbdDispositivos.SelectedValue))
                End If
                ' Only the AeleDp statement's row count is kept. The count from the second
                ' statement is not used.
                wRegistro = .ExecuteNonQuery()
                If NewTensao = False Then
                    ' The AeleDpI2t statement has the same placeholder layout, so it reuses the
                    ' parameters already bound to the command.
                    .CommandText = VAlidaDispCorrente
                    .ExecuteNonQuery()
                End If
            End With

            ' The cache is patched only if it has been loaded. Insert mode adds a row, and update
            ' mode rewrites DpTen on the matching cached rows.
            If wRegistro > 0 And NewTensao = True And DtAELEDPpropriedades IsNot Nothing Then
                Dim DrTen As DataRow = DtAELEDPpropriedades.NewRow()
                DrTen("DpCod") = cbdDispositivos.SelectedValue
                DrTen("DpTen") = txtTensao.Text
                DrTen("DpIn") = txtCapacidade.Text
                DrTen("DpIrup") = txtRuptura.Text
                DrTen("DpIt5s") = txt5seg.Text
                DrTen("DpAlfa") = txtFatorCaract.Text
                If IsNumeric(txtDispDr.Text) Then
                    DrTen("DpDr") = txtDispDr.Text
                Else
                    DrTen("DpDr") = DBNull.Value
                End If

                DtAELEDPpropriedades.Rows.Add(DrTen)
            ElseIf wRegistro > 0 And DtAELEDPpropriedades IsNot Nothing Then
                ' The old voltage is read from mskCodten again, with an invariant-culture number,
                ' so it picks the same rows the SQL Where clause updated.
                For Each DrOld As DataRow In DtAELEDPpropriedades.Select("DpCod = '" & Convert.ToString(cbdDispositivos.SelectedValue) & "' and DpTen = " & ToDbNumber(mskCodten.Text).ToString(CultureInfo.InvariantCulture))
                    DrOld("DpTen") = ValueTensao
                Next
            End If

            MsgBox("Os dados da nova tensão foram salvos com sucesso !", MsgBoxStyle.Information, "Registro salvo")

            ' The voltage list is reloaded before the inputs are cleared, so the list shows the
            ' new or renamed voltage.
            FillLstTensao()
            ClearFieldsTensao()

            Return True

        Catch Err As Exception
            LibraryError.CreateErrorGalravan(Err, Err.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "SaveTensao", True, "", "suporte@empresa.example", Component_Library.ConnApower_)
            Return False
        End Try

    End Function

#End Region

#Region "ClearFields"

    ''' <summary>
    ''' Empties only the six voltage and property inputs after a save. The device choice, the
    ''' voltage list and mskCodten are left alone.
    ''' </summary>
    Private Sub ClearFieldsTensao()
        txtTensao.Text = ""
        txtCapacidade.Text = ""
        txt5seg.Text = ""
        txtFatorCaract.Text = ""
        txtDispDr.Text = ""
        txtRuptura.Text = ""
    End Sub

#End Region

#Region "ValidateFields"

    ''' <summary>
    ''' The checks run in order, and the first empty field gets the message and focus. It checks
    ''' only that fields are filled, not that they are numeric; in SaveTensao, a non-numeric value
    ''' surfaces later as a parse exception.
    ''' </summary>
    Function ValidateFieldsTensao() As Boolean
        If txtTensao.Text = "" Then
            MsgBox("Informe o valor da nova tensão a ser criada !", MsgBoxStyle.Information, "Campo inválido")
            txtTensao.Focus()
            Return False

        ElseIf lbdTensoes.Items.Contains(txtTensao.Text) Then
            MsgBox("Já existe a tensão " & txtTensao.Text & " relacionada ao dispositivo. Verifique por favor na lista de tensões existentes e selecione uma tensão diferente !", MsgBoxStyle.Information, "Tensão já cadastrada")
            txtTensao.Focus()
            Return False

        ElseIf txtCapacidade.Text = "" Then
            MsgBox("Informe a valor da capacidade de corrente !", MsgBoxStyle.Information, "Campo inválido")
            txtCapacidade.Focus()
            Return False

        ElseIf txtRuptura.Text = "" Then
            MsgBox("Informe a valor da corrente de ruptura !", MsgBoxStyle.Information, "Campo inválido")
            txtRuptura.Focus()
            Return False

        ElseIf txt5seg.Text = "" Then
            MsgBox("Informe a valor da corrente p/ 5 seg.  !", MsgBoxStyle.Information, "Campo inválido")
            txt5seg.Focus()
            Return False

        ElseIf txtFatorCaract.Text = "" Then
            MsgBox("Informe a valor do fator caracteristico !", MsgBoxStyle.Information, "Campo inválido")
            txtFatorCaract.Focus()
            Return False

        Else
            Return True

        End If
    End Function

    ''' <summary>
    ''' Checks only that each field is filled, in the order the fields appear, and stops at the
    ''' first empty one.
    ''' </summary>
    Function ValidateFieldsDisp() As Boolean

        If txtDispositivo.Text = "" Then

            MsgBox("Informe a descrição do novo dispositivo de proteção !", MsgBoxStyle.Information, "Campo inválido")
            txtDispositivo.Focus()
            Return False

        ElseIf lstTipoDisp.Text = "" Then

            MsgBox("Informe o tipo de dispositivo de proteção !", MsgBoxStyle.Information, "Campo inválido")
            lstTipoDisp.Focus()
            Return False

        ElseIf txtTensao.Text = "" Then

            MsgBox("Informe a tensão relacionada ao dispositivo de proteção !", MsgBoxStyle.Information, "Campo inválido")
            txtTensao.Focus()
            Return False

        ElseIf txtCapacidade.Text = "" Then
            MsgBox("Informe a valor da capacidade de corrente relacionada ao dispositivo de proteção !", MsgBoxStyle.Information, "Campo inválido")
            txtCapacidade.Focus()
            Return False

        ElseIf txtRuptura.Text = "" Then
            MsgBox("Informe a valor da corrente de ruptura relacionada ao dispositivo de proteção !", MsgBoxStyle.Information, "Campo inválido")
            txtRuptura.Focus()
            Return False

        ElseIf txt5seg.Text = "" Then
            MsgBox("Informe a valor da corrente p/ 5 seg. relacionada ao dispositivo de proteção !", MsgBoxStyle.Information, "Campo inválido")
            txt5seg.Focus()
            Return False

        ElseIf txtFatorCaract.Text = "" Then
            MsgBox("Informe a valor do fator caracteristico relacionado ao dispositivo de proteção !", MsgBoxStyle.Information, "Campo inválido")
            txtFatorCaract.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' IsNumeric rejects empty text as well as non-numeric text, so a single check covers both
    ''' cases for each field.
    ''' </summary>
    Function ValidateFieldsCurve() As Boolean
        If IsNumeric(txtDpIcc.Text) = False Then
            MsgBox("Informe a corrente de curto circuito primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDpIcc.Focus()
            Return False
        ElseIf IsNumeric(txtDpi2t.Text) = False Then
            MsgBox("Informe a integral de joule primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDpi2t.Focus()
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Checks the four values SaveProp parses. The DR field is not checked here because SaveProp
    ''' stores DBNull when it is not numeric.
    ''' </summary>
    Function ValidateFieldsProp() As Boolean
        If IsNumeric(txtDpIn.Text) = False Then
            MsgBox("Informe a capacidade de corrente primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDpIn.Focus()
            Return False
        ElseIf IsNumeric(txtDpIrup.Text) = False Then
            MsgBox("Informe a corrente de ruptura primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDpIrup.Focus()
            Return False
        ElseIf IsNumeric(txtDpIt5s.Text) = False Then
            MsgBox("Informe a corrente p/5 seg. primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDpIt5s.Focus()
            Return False
        ElseIf IsNumeric(txtDpAlfa.Text) = False Then
            MsgBox("Informe o fator característico primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDpAlfa.Focus()
            Return False
        Else
            Return True
        End If
    End Function

#End Region


End Class
