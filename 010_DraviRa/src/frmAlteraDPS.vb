''' <summary>
''' Lets the user choose a new DPS level for the structure selected in frm_ParaRaio's plan combo,
''' save it, and trigger a recalculation. On load it fills the shared tables Dt_ApwrSpda_B7 and
''' Dt_ApwrSpda_Estrut only when they are missing or empty, binds cbo_DPS, and preselects the stored
''' choice. Selecting value 5 shows an extra PEB field and a note button. Calculating validates PEB,
''' asks for confirmation, updates ApwrSpda_Estrut through ConnApower_ and the cached row, calls
''' frm_ParaRaio.RecalcularMemorial, and then disposes the form. On disposal the form clears the
''' global frm_AlteraDPS.
''' </summary>
Public Class frmAlteraDPS

    ''' <summary>
    ''' Only displays the NBR5419 table B.7 note 4 text about reducing PEB values; it changes no
    ''' state.
    ''' </summary>
    Private Sub btnNota4_Click(sender As Object, e As EventArgs) Handles btnNota4.Click
        Dim msg As String = ""
        msg = "NOTA 4: Consultada na tabela B.7 da Norma NBR5419-2015" & ControlChars.CrLf & ControlChars.CrLf
        msg += "Detalhes da Nota (Informações retiradas diretamente da NBR5419-2015):" & ControlChars.CrLf
        msg += "Os valores de PEB podem ser reduzidos para DPS que tenham melhores características de proteção (correntes nominais maiores IN, níveis de proteção menores UP etc.) comparados com os requisitos"
        msg += "definidos para NP I nos locais relevantes da instalação (ver ABNT NBR 5419-1:2015, Tabela A.3, para informações da probabilidade de correntes de descargas atmosféricas, e ABNT NBR 5419-1:2015,"
        msg += "Anexo E, e ABNT NBR 5419-4, Anexo D, para divisão da corrente da descarga atmosférica). Os mesmos anexos podem ser utilizados para DPS que tenha probabilidades m aiores que PEB."
        MsgBox(msg, MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, "Informações sobre a NOTA 4")
    End Sub

    ''' <summary>
    ''' Closes without saving. The save path also returns Cancel, so a caller cannot tell a save
    ''' from a close by DialogResult.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Dim cmd As OleDb.OleDbCommand
        Dim Command As String
        Dim LinhasAfetadas As Integer
        Dim row As DataRow
        Dim msg As String
        Try
            ' PEB is checked and saved only while its field is visible, and
            ' cbo_DPS_SelectedValueChanged shows it only for value 5.
            If txt_NUM_PEB_NOTA4.Visible = True Then
                If IsNumeric(txt_NUM_PEB_NOTA4.Text) = False Then
                    MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                    txt_NUM_PEB_NOTA4.Focus()
                    Exit Sub
                End If

                ' The range is inclusive: 0.001 and 0.005 pass, 0.0009 fails. A text that
                ' IsNumeric accepts but Decimal.Parse rejects throws and reaches the Catch below.
                If (CDbl(Decimal.Parse(txt_NUM_PEB_NOTA4.Text))) < 0.001 Or (CDbl(Decimal.Parse(txt_NUM_PEB_NOTA4.Text))) > 0.005 Then
                    MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                    txt_NUM_PEB_NOTA4.Focus()
                    Exit Sub
                End If
            End If

            msg = "Deseja calcular o novo risco considerando o DPS informado abaixo ?" & ControlChars.CrLf & ControlChars.CrLf
            msg += "ATENÇÃO : O formulário será fechado para que os cálculos possam ser refeitos. Ao recalcular os valores dos riscos, o memorial será atualizado automaticamente com os dados do novo"
            msg += " DPS selecionado apenas na aba 'Cálculos ajustados'. Em caso de dúvidas, entre em contato com nosso suporte técnico."
            If MsgBox(msg, MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo, "Atenção") = vbNo Then Exit Sub


            cmd = New OleDb.OleDbCommand

            ' OleDb binds "?" placeholders by position, so the AddWithValue calls below must
            ' follow this order: DPS, then PEB if present, then the structure key.
            If txt_NUM_PEB_NOTA4.Visible = True Then
                Command = "Update ApwrSpda_Estrut Set ID_DPS_REC = ?, DES_R4_REC = ? Where ID_Estrut = ?"
            Else
                Command = "Update ApwrSpda_Estrut Set ID_DPS_REC = ? Where ID_Estrut = ?"
            End If
            With cmd
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                .CommandText = Command
                .Parameters.AddWithValue("?", cbo_DPS.SelectedValue)
                If txt_NUM_PEB_NOTA4.Visible = True Then
                    .Parameters.AddWithValue("?", Decimal.Parse(txt_NUM_PEB_NOTA4.Text))
                End If
                ' The same plan-combo key is used to find the cached row below, so the database
                ' and the cache refer to the same structure.
                .Parameters.AddWithValue("?", frm_ParaRaio.cboPlano.SelectedValue)

                LinhasAfetadas = .ExecuteNonQuery()

            End With
            cmd = Nothing

            ' Writes the same values into the in-memory copy, so the cached row matches what was
            ' just written to the table.
            If Dt_ApwrSpda_Estrut IsNot Nothing Then
                If Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & frm_ParaRaio.cboPlano.SelectedValue).Length > 0 Then
                    row = Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & frm_ParaRaio.cboPlano.SelectedValue)(0)
                    With row
                        .BeginEdit()
                        row("ID_DPS_REC") = cbo_DPS.SelectedValue
                        If txt_NUM_PEB_NOTA4.Visible = True Then
                            row("DES_R4_REC") = txt_NUM_PEB_NOTA4.Text
                        End If
                        .EndEdit()
                    End With
                End If
            End If

            ' Runs only after both the database and the cache hold the new values.
            frm_ParaRaio.RecalcularMemorial()

            Me.DialogResult = DialogResult.Cancel
            Dispose(True)

        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Recalculando informações - " & ex.Message, MsgBoxStyle.Information, "Restrição de cálculo")
        End Try
    End Sub

    ''' <summary>
    ''' Hides the PEB controls first, so any value other than 5, including a non-numeric one, leaves
    ''' them hidden.
    ''' </summary>
    Private Sub cbo_DPS_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbo_DPS.SelectedValueChanged
        txt_NUM_PEB_NOTA4.Visible = False
        lblNota4.Visible = False
        btnNota4.Visible = False

        If IsNumeric(cbo_DPS.SelectedValue) = False Then
            Exit Sub
        End If

        If cbo_DPS.SelectedValue = 5 Then
            txt_NUM_PEB_NOTA4.Visible = True
            lblNota4.Visible = True
            btnNota4.Visible = True
        End If

    End Sub

    Private Sub cbo_DPS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_DPS.KeyPress
        AutoComplete(cbo_DPS, e, True, Nothing, False)
    End Sub

    Private Sub cbo_DPS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_DPS.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clears the global reference so it no longer points to a disposed form.
    ''' </summary>
    Private Sub frmAlteraDPS_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        frm_AlteraDPS = Nothing
    End Sub

    Private Sub frmAlteraDPS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cargaTabReal As Boolean
        Dim adTemp As OleDb.OleDbDataAdapter
        Dim row As DataRow
        cargaTabReal = False

        If Dt_ApwrSpda_B7 Is Nothing Then
            cargaTabReal = True
            Dt_ApwrSpda_B7 = New DataTable
        End If
        ' A table that exists but has no rows is reloaded too, while a non-empty cached table is
        ' reused as it is.
        If Dt_ApwrSpda_B7.Rows.Count <= 0 Then cargaTabReal = True

        If cargaTabReal = True Then
            ' Only rows with ID_B7 from 1 up to 5 are loaded, so the combo offers only those
            ' levels.
            adTemp = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_B7 Where ID_B7 <= 5", ConnApower_)
            adTemp.Fill(Dt_ApwrSpda_B7)
            adTemp = Nothing
        End If
        FillCbo(cbo_DPS, Dt_ApwrSpda_B7, "ID_B7", "DES_NP", False, False)

        cargaTabReal = False

        If Dt_ApwrSpda_Estrut Is Nothing Then
            cargaTabReal = True
            Dt_ApwrSpda_Estrut = New DataTable
        End If
        If Dt_ApwrSpda_Estrut.Rows.Count <= 0 Then cargaTabReal = True

        If cargaTabReal = True Then
            ' Rows are limited to the ID held in Id_Atual. If the cache already has rows, this
            ' query is skipped whatever Id_Atual is now.
            adTemp = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_Estrut Where ID = ?", ConnApower_)
            adTemp.SelectCommand.Parameters.AddWithValue("?", Id_Atual)
            adTemp.Fill(Dt_ApwrSpda_Estrut)
            adTemp = Nothing
        End If

        If Dt_ApwrSpda_Estrut.Select("ID_Estrut = " & frm_ParaRaio.cboPlano.SelectedValue).Length > 0 Then
            row = Dt_ApwrSpda_Estrut.Select("ID_Estrut = " & frm_ParaRaio.cboPlano.SelectedValue)(0)
            ' An empty or null stored DPS defaults the selection to 1.
            If row("ID_DPS_REC").ToString = "" Then
                cbo_DPS.SelectedValue = 1
            Else
                ' Setting SelectedValue raises SelectedValueChanged, so for value 5 the PEB field
                ' is already visible before its text is filled below.
                cbo_DPS.SelectedValue = row("ID_DPS_REC")
                If row("ID_DPS_REC") = 5 Then
                    ' The stored PEB text is copied into the field only when the stored DPS is 5.
                    If row("DES_R4_REC") Is Nothing Then
                        txt_NUM_PEB_NOTA4.Text = "'"
                    Else
                        txt_NUM_PEB_NOTA4.Text = row("DES_R4_REC").ToString
                    End If
                End If
            End If
        End If
    End Sub
End Class
