' Loads, recalculates and saves the panel, string and inverter sizing data for the system chosen
' by the shared Id_Sist, kept in table APWRFOTOV_PLACASINST. Load reads the stored row and fills
' both cable combos from a class-filtered element list. It restores the project voltage from a
' per-drawing .cfg file, and only then clears NotCalc so APWR_CalcInversor starts running.
' Distance, section, voltage and FIELD2 changes drive APWR_QT, which chains APWR_CalcResOhmica,
' APWR_CalcQuedaTensao and APWR_CalcPerQuedaTensao into a voltage-drop percentage, while the count
' boxes drive APWR_CalcInversor's power and current totals. Save validates, asks for confirmation,
' runs an OleDb UPDATE and mirrors the values into the loaded DataTable.
Imports System.Data.OleDb
Imports JalriRa
Imports Galravan.Library.Component

Public Class frm_FotoV_Inversor
    ''' <summary>
    ''' Rows returned for the current Id_Sist. Load reads only row 0, and Save edits the row whose
    ''' ID_SIST matches so the table stays in step with the database after an UPDATE.
    ''' </summary>
    Dim Dt_APWRFOTOV_PlacasInst As DataTable
    Dim ApwrFotoV_PlacasInstBLL As ApwrFotoV_PlacasInstBLL
    ''' <summary>
    ''' Cable elements shown in both combos; each call to APWR_FillDTAeleBaseCabo replaces this
    ''' table with a fresh query result.
    ''' </summary>
    Dim DtAeleBaseCabo As New DataTable

    Dim LibError As LibraryError
    Dim LibFComp As LibraryFComponent

    ''' <summary>
    ''' Gate for APWR_CalcInversor. It stays True while Load fills the boxes, so their TextChanged
    ''' events neither compute totals nor raise the 220 V notice. APWR_QT does not check it.
    ''' </summary>
    Dim NotCalc As Boolean = True
    ''' <summary>
    ''' Shared, so every instance of the form reads and writes the same value.
    ''' </summary>
    Private Shared mVar_Id_Form As String
    Dim DtAeleBaseCaboInversor As New DataTable
    Dim AeleBaseBLL As AeleBaseBLL
    Dim LibComp As LibraryComponent
    ''' <summary>
    ''' Passed as the class name in every error report this form raises.
    ''' </summary>
    Private Shared mVar_NameCLass As String = "frm_FotoV_Inversor"

    ''' <summary>
    ''' Creates the helpers used by the handlers. Load and APWR_FillDTAeleBaseCabo recreate their
    ''' BLL objects only if they are Nothing.
    ''' </summary>
    Sub New()

        InitializeComponent()
        ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL
        LibFComp = New LibraryFComponent
        LibError = New LibraryError
        LibComp = New LibraryComponent
        AeleBaseBLL = New JalriRa.AeleBaseBLL
    End Sub

    ''' <summary>
    ''' Shared backing field: setting Id_Sist on any instance changes the system that every instance
    ''' loads and saves. It must be set before the form loads, because Load queries with it.
    ''' </summary>
    Private Shared mVar_Id_Sist As Integer
    Public Property Id_Sist As Integer
        Get
            ' Assigning to the property name sets the value the getter returns.
            Id_Sist = mVar_Id_Sist
        End Get
        Set(ByVal value As Integer)
            mVar_Id_Sist = value
        End Set
    End Property

    Public Property Id_Form As String
        Get
            Return mVar_Id_Form
        End Get
        Set(ByVal value As String)
            mVar_Id_Form = value
        End Set
    End Property

    ''' <summary>
    ''' Every numeric box passes the same Trata_Keypress arguments, so all of them filter keystrokes
    ''' identically.
    ''' </summary>
    Private Sub txtNUM_SECAOSTRING_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNUM_SECAOSTRING.KeyPress
        Trata_Keypress(e, True, True, True, True, False, False)
    End Sub

    Private Sub txtNUM_SECAOSTRING_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_SECAOSTRING.TextChanged

    End Sub

    ''' <summary>
    ''' Distance, section, FIELD2 and voltage changes recompute the inverter-to-board voltage drop
    ''' shown in txtNUM_QTENSAOINV.
    ''' </summary>
    Private Sub txtNUM_DISTINV_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_DISTINV.TextChanged
        APWR_QT()
    End Sub

    Private Sub txtNUM_SECAOINV_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNUM_SECAOINV.KeyPress
        Trata_Keypress(e, True, True, True, True, False, False)
    End Sub

    Private Sub txtNUM_SECAOINV_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_SECAOINV.TextChanged
        APWR_QT()
    End Sub


    Private Sub txtNUM_FIELD2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNUM_FIELD2.KeyPress
        Trata_Keypress(e, True, True, True, True, False, False)
    End Sub


    ''' <summary>
    ''' FIELD2 feeds both calculations: APWR_QT uses it as FatorPot, and APWR_CalcInversor uses it
    ''' as part of the divisor for operating current.
    ''' </summary>
    Private Sub txtNUM_FIELD2_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_FIELD2.TextChanged
        APWR_QT()
        APWR_CalcInversor()

    End Sub

    Private Sub txtTensaoProj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTensaoProj.KeyPress
        Trata_Keypress(e, True, True, True, True, False, False)
    End Sub

    Private Sub txtTensaoProj_TextChanged(sender As Object, e As EventArgs) Handles txtTensaoProj.TextChanged
        APWR_QT()
        APWR_CalcInversor()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to txtNUM_PLACASTRING, the count of panels per
    ''' string.
    ''' </summary>
    Private Sub txtNUM_CONSUMOMES_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNUM_PLACASTRING.KeyPress
        Trata_Keypress(e, True, True, True, True, False, False)
    End Sub

    Private Sub txtNUM_CONSUMOMES_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_PLACASTRING.TextChanged
        APWR_CalcInversor()
    End Sub

    Private Sub txtNUM_INVERSOR_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNUM_INVERSOR.KeyPress
        Trata_Keypress(e, True, True, True, True, False, False)
    End Sub

    Private Sub txtNUM_INVERSOR_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_INVERSOR.TextChanged
        APWR_CalcInversor()
    End Sub

    Private Sub txtNUM_STRINGINV_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNUM_STRINGINV.KeyPress
        Trata_Keypress(e, True, True, True, True, False, False)
    End Sub

    Private Sub txtNUM_STRINGINV_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_STRINGINV.TextChanged
        APWR_CalcInversor()
    End Sub

    Private Sub frm_FotoV_Inversor_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Releases the frm_FotoVInversor reference so it no longer points at this disposed form.
        frm_FotoVInversor = Nothing
    End Sub

    Private Sub frm_FotoV_Inversor_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' Checks the tables first, then later supplies the current project and drawing names
            ' for the voltage lookup.
            Dim LibRegister As New LibraryRegister

            With LibRegister
                .ValidateTables_Ap2018_FotoVoltaico_PlacasInst_Complemento1()

            End With

            ' Defaults so the totals have numbers to multiply when no row exists for the system.
            txtNUM_POTPAINEL.Text = "0"
            txtNUM_TPLACA.Text = "0"
            txtNUM_FIELD1.Text = "0"

            If ApwrFotoV_PlacasInstBLL Is Nothing Then ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL
            With ApwrFotoV_PlacasInstBLL
                .ID_SIST = mVar_Id_Sist

                Dt_APWRFOTOV_PlacasInst = .S_sp_APWRFOTOV_PLACASINST()
            End With

            APWR_FillDTAeleBaseCabo()

            ' With no stored row, the boxes keep their defaults or stay blank. APWR_CalcInversor
            ' later turns blank counts into 0 and a blank FIELD2 into 1.
            If Dt_APWRFOTOV_PlacasInst.Rows.Count > 0 Then
                Dim DR_APWRFOTOV_PlacasInst As DataRow
                DR_APWRFOTOV_PlacasInst = Dt_APWRFOTOV_PlacasInst.Rows(0)
                ' Each assignment fires TextChanged. APWR_QT ignores NotCalc and clears
                ' txtNUM_QTENSAOINV before recomputing. After the DISTINV and SECAOINV lines
                ' below, that box therefore holds a recomputed value, or stays blank when an input
                ' is missing or not positive, rather than the stored one.
                txtNUM_POTPAINEL.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_POTPAINEL).ToString
                txtNUM_TPLACA.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_TPLACA).ToString
                txtNUM_FIELD1.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_FIELD1).ToString
                txtNUM_PLACASTRING.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_PLACASTRING).ToString
                txtNUM_STRINGINV.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_STRINGINV).ToString
                txtNUM_INVERSOR.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_INVERSOR).ToString
                txtNUM_FIELD2.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_FIELD2).ToString
                txtNUM_QTENSAOSTRING.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_QTENSAOSTRING).ToString
                txtNUM_QTENSAOINV.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_QTENSAOINV).ToString
                txtNUM_DISTSTRING.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_DISTSTRING).ToString
                txtNUM_DISTINV.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_DISTINV).ToString
                ' SelectedValue only matches once the combos are filled, which is why
                ' APWR_FillDTAeleBaseCabo runs above. The saved codes here override the default
                ' cable it preselected.
                cboCOD_CABOSTRING.SelectedValue = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._COD_CABOSTRING).ToString
                cboCOD_CABOINV.SelectedValue = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._COD_CABOINV).ToString
                txtNUM_SECAOSTRING.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_SECAOSTRING).ToString
                txtNUM_QTENSAOINV.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_QTENSAOINV).ToString
                txtNUM_SECAOINV.Text = DR_APWRFOTOV_PlacasInst.Item(ApwrFotoV_PlacasInstBLL._NUM_SECAOINV).ToString

            End If

            ' Names are fetched only while blank, so values already set elsewhere are reused.
            If mVar_NameProjTactual = "" Then mVar_NameProjTactual = LibRegister.GetNameProject_Tactual()

            If mVar_NameDgwTactual = "" Then mVar_NameDgwTactual = LibRegister.GetNameDWG_Tactual 'Recupera o arquivo dwg de trabalho dos cadastro através da configuação armazenadA
            'Atribui o valor 
            If IsNumeric(Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", Component_Library.GetAppInstall & mVar_NameProjTactual & "/" & mVar_NameDgwTactual & ".cfg")) Then
                txtTensaoProj.Text = Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", Component_Library.GetAppInstall & mVar_NameProjTactual & "/" & mVar_NameDgwTactual & ".cfg")
            Else
                txtTensaoProj.Text = ""
            End If

            ' Calculations are enabled only after every field is populated, then run once with the
            ' final values.
            NotCalc = False

            APWR_CalcInversor()

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do cadastro de inversores - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frm_FotoV_Inversor001", False, "", "suporte@fornecedor.example", Nothing)
        End Try

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        APWR_SaveInversor()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Dispose raises Disposed, whose handler clears the shared form reference.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim MsgBox_ As MsgBoxResult
        MsgBox_ = MsgBox("Deseja limpar os campos relacionados aos dados de inversores?", MsgBoxStyle.YesNo, "Limpar campos")
        If MsgBox_ = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Runs only after the user confirms; answering No leaves all fields untouched.
        APWR_ClearFields()
    End Sub

    Private Sub cboCOD_CABOINV_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboCOD_CABOINV.KeyPress
        AutoComplete(cboCOD_CABOINV, e, True, Nothing, False)
    End Sub

    Private Sub cboCOD_CABOINV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCOD_CABOINV.SelectedIndexChanged

    End Sub

    Private Sub cboCOD_CABOSTRING_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboCOD_CABOSTRING.KeyPress
        AutoComplete(cboCOD_CABOSTRING, e, True, Nothing, False)
    End Sub

    Private Sub cboCOD_CABOSTRING_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCOD_CABOSTRING.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each cleared box fires its TextChanged handler. After Load, APWR_CalcInversor replaces
    ''' non-numeric counts with "0", so the panel, string and inverter counts end up "0" rather than
    ''' blank. FIELD2 is reset to "1", the same default that method uses.
    ''' </summary>
    Private Sub APWR_ClearFields()
        txtNUM_PLACASTRING.Text = ""
        txtNUM_STRINGINV.Text = ""
        txtNUM_INVERSOR.Text = ""
        txtNUM_QTENSAOSTRING.Text = ""
        txtNUM_QTENSAOINV.Text = ""
        txtNUM_DISTSTRING.Text = ""
        txtNUM_DISTINV.Text = ""
        txtNUM_SECAOSTRING.Text = ""
        txtNUM_SECAOINV.Text = ""
        txtNUM_FIELD2.Text = "1"

    End Sub

    ''' <summary>
    ''' Checks the boxes in this order and only tests whether the text is numeric, focusing the
    ''' first box that fails. txtNUM_QTENSAOSTRING and txtNUM_QTENSAOINV are not checked; they reach
    ''' the UPDATE through APWR_SqlNumber, so a blank becomes 0.
    ''' </summary>
    Function APWR_ValidateFields() As Boolean

        If Not IsNumeric(txtNUM_PLACASTRING.Text) Then
            MsgBox("Informe somente caracteres numéricos para o campo de quantidade de placas!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_PLACASTRING.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_STRINGINV.Text) Then
            MsgBox("Informe somente caracteres numéricos para o campo de quantidade de string por inversor!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_STRINGINV.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_INVERSOR.Text) Then
            MsgBox("Informe somente caracteres numéricos para o campo de quantidade de inversores!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_INVERSOR.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_FIELD2.Text) Then
            MsgBox("O fator de potência do inversor deve receber somente caracteres numéricos!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_FIELD2.Focus()
            Return False
        End If

        If Not IsNumeric(txtTensaoProj.Text) Then
            MsgBox("O campo de tensão de saída do inversor deve receber somente caracteres numéricos!", MsgBoxStyle.Information, "Campo inválido")
            txtTensaoProj.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_DISTSTRING.Text) Then
            MsgBox("O campo 'Distância String/Inversor (m)' deve receber somente caracteres numéricos!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_DISTSTRING.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_DISTINV.Text) Then
            MsgBox("O campo 'Distância Inversor/Quadro energia (m)' deve receber somente caracteres numéricos!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_DISTINV.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_SECAOSTRING.Text) Then
            MsgBox("O campo 'Seção do cabo das strings' deve receber somente caracteres numéricos!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_SECAOSTRING.Focus()
            Return False
        End If

        If Not IsNumeric(txtNUM_SECAOINV.Text) Then
            MsgBox("O campo 'Seção do cabo do Inversor ao Quadro' deve receber somente caracteres numéricos!", MsgBoxStyle.Information, "Campo inválido")
            txtNUM_SECAOINV.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Turns a decimal comma into a point and parses with the invariant culture; a failed parse
    ''' leaves 0. For example "2,5" gives 2.5 and "" gives 0, while "1.234,5" becomes "1.234.5" and
    ''' also gives 0.
    ''' </summary>
    Private Function APWR_SqlNumber(Value As String) As Double
        Dim Result As Double = 0
        Double.TryParse(Value.Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Result)
        Return Result
    End Function

    ''' <summary>
    ''' Has no As clause, so it returns a Boolean boxed as Object. It returns False when validation
    ''' fails, the user declines or the save raises.
    ''' </summary>
    Function APWR_SaveInversor()
        Try
            '------------------------------------------------------------
            If Not APWR_ValidateFields() Then Return False
            Dim MsgBox_ As MsgBoxResult
            MsgBox_ = MsgBox("Deseja salvar os dados relacionados ao(s) inversor(es)?", MsgBoxStyle.YesNo, "Salvar dados")
            If MsgBox_ = MsgBoxResult.No Then
                Return False
            End If

            '------------------------------------------------------------
            Dim msql = "UPDATE APWRFOTOV_PLACASINST SET " &
                          "NUM_PLACASTRING = ?" &
                          ", NUM_STRINGINV = ?"
            msql += ", NUM_INVERSOR = ?"
            msql += ", NUM_QTENSAOSTRING = ?"
            msql += ", NUM_QTENSAOINV = ?"
            msql += ", NUM_DISTSTRING = ?"
            msql += ", NUM_FIELD2 = ?,"
            msql += " NUM_DISTINV = ?, COD_CABOSTRING = ?, COD_CABOINV = ?"
            msql += ", NUM_SECAOINV = ?, NUM_SECAOSTRING = ?"
            msql += " WHERE ID_SIST = ?"

            ' OleDb binds the ? placeholders in msql by position, not by name. The AddWithValue
            ' calls below must therefore follow the SET column order, with ID_SIST last; the @
            ' names are only labels.
            Dim ocmd2 As New OleDbCommand
            With ocmd2
                .CommandText = msql
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower_
                .Parameters.AddWithValue("@NUM_PLACASTRING", APWR_SqlNumber(txtNUM_PLACASTRING.Text))
                .Parameters.AddWithValue("@NUM_STRINGINV", APWR_SqlNumber(txtNUM_STRINGINV.Text))
                .Parameters.AddWithValue("@NUM_INVERSOR", APWR_SqlNumber(txtNUM_INVERSOR.Text))
                .Parameters.AddWithValue("@NUM_QTENSAOSTRING", APWR_SqlNumber(txtNUM_QTENSAOSTRING.Text))
                .Parameters.AddWithValue("@NUM_QTENSAOINV", APWR_SqlNumber(txtNUM_QTENSAOINV.Text))
                .Parameters.AddWithValue("@NUM_DISTSTRING", APWR_SqlNumber(txtNUM_DISTSTRING.Text))
                .Parameters.AddWithValue("@NUM_FIELD2", APWR_SqlNumber(txtNUM_FIELD2.Text))
                .Parameters.AddWithValue("@NUM_DISTINV", APWR_SqlNumber(txtNUM_DISTINV.Text))
                ' Appending "" turns a Nothing SelectedValue into an empty string.
                .Parameters.AddWithValue("@COD_CABOSTRING", cboCOD_CABOSTRING.SelectedValue & "")
                .Parameters.AddWithValue("@COD_CABOINV", cboCOD_CABOINV.SelectedValue & "")
                .Parameters.AddWithValue("@NUM_SECAOINV", APWR_SqlNumber(txtNUM_SECAOINV.Text))
                .Parameters.AddWithValue("@NUM_SECAOSTRING", APWR_SqlNumber(txtNUM_SECAOSTRING.Text))
                ' If no row has this ID_SIST, the UPDATE changes nothing and no error is raised.
                .Parameters.AddWithValue("@ID_SIST", mVar_Id_Sist)
                .ExecuteNonQuery()
            End With

            With ApwrFotoV_PlacasInstBLL
                ' Copies the saved values into the in-memory row so it matches the database
                ' without a reload. The filter compares ID_SIST with the shared id.
                Dim InsertField As DataRow() = Dt_APWRFOTOV_PlacasInst.Select(._ID_SIST & " = " & mVar_Id_Sist)
                If InsertField.Count > 0 Then
                    InsertField(0).BeginEdit()
                    InsertField(0).Item(._NUM_FIELD2) = txtNUM_FIELD2.Text

                    ' Prefixing "0" avoids storing blanks: "" becomes "0" and "12" becomes "012",
                    ' the same number. FIELD2 above is stored as typed because validation already
                    ' required it to be numeric.
                    InsertField(0).Item(._NUM_PLACASTRING) = "0" & txtNUM_PLACASTRING.Text
                    InsertField(0).Item(._NUM_STRINGINV) = "0" & txtNUM_STRINGINV.Text
                    InsertField(0).Item(._NUM_INVERSOR) = "0" & txtNUM_INVERSOR.Text
                    InsertField(0).Item(._NUM_QTENSAOSTRING) = "0" & txtNUM_QTENSAOSTRING.Text
                    InsertField(0).Item(._NUM_QTENSAOINV) = "0" & txtNUM_QTENSAOINV.Text
                    InsertField(0).Item(._NUM_DISTSTRING) = "0" & txtNUM_DISTSTRING.Text
                    InsertField(0).Item(._NUM_DISTINV) = "0" & txtNUM_DISTINV.Text
                    InsertField(0).Item(._COD_CABOSTRING) = cboCOD_CABOSTRING.SelectedValue
                    InsertField(0).Item(._COD_CABOINV) = cboCOD_CABOINV.SelectedValue
                    InsertField(0).Item(._NUM_SECAOINV) = "0" & txtNUM_SECAOINV.Text
                    InsertField(0).Item(._NUM_SECAOSTRING) = "0" & txtNUM_SECAOSTRING.Text
                    InsertField(0).EndEdit()
                End If
            End With

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações de inversores - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frm_FotoV_Inversor002", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Resistance of a run is resistivity × length ÷ section, with 0.0172 as the default
    ''' resistivity. For example, 50 and 10 give 0.0172 × 5 = 0.086. A section of zero or less shows
    ''' a notice and returns Nothing, which reads as 0 when assigned to a Double.
    ''' </summary>
    Public Function APWR_CalcResOhmica(ComprCond As Double, Secao As Double, Optional Resistividade As Double = 0.0172)
        Dim ResultOhm As Double = 0
        Try
            If Secao <= 0 Then
                MsgBox("Informe uma seção válida primeiro!", MsgBoxStyle.Information, "Seção inválida")
                Return Nothing
            End If

            ResultOhm = Resistividade * (ComprCond / Secao)
            Return ResultOhm

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular a resistência Ohmica do trecho - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frm_FotoV_Inversor004", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Drop = 2 × ResultOhm × Ip × FatorPot. For example, 0.086 Ω, 20 and 1 give 3.44. A resistance
    ''' of zero or less shows a notice and returns Nothing, which a Double caller sees as 0.
    ''' </summary>
    Public Function APWR_CalcQuedaTensao(ResultOhm As Double, Ip As Double, FatorPot As Double)
        Dim QuedaTensao As Double = 0
        Try
            If ResultOhm <= 0 Then
                MsgBox("Informe uma resistência primeiro!", MsgBoxStyle.Information, "Seção inválida")
                Return Nothing
            End If
            QuedaTensao = 2 * ResultOhm * Ip * FatorPot
            Return QuedaTensao
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular a queda de tensao do trecho - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frm_FotoV_Inversor005", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Expresses the drop as a percent of Tensao: 3.44 at 220 gives 1.5636…. Double division by
    ''' zero does not raise here, which is why APWR_QT requires Tensao &gt; 0 before calling.
    ''' </summary>
    Public Function APWR_CalcPerQuedaTensao(QuedaTensao As Double, Tensao As Double)
        Dim PercQuedaTensao As Double = 0
        Try
            PercQuedaTensao = 100 * QuedaTensao / Tensao
            Return PercQuedaTensao
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular o percentual de queda de tensao do trecho - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frm_FotoV_Inversor006", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Clears the result first, so every early exit below leaves the box blank rather than stale.
    ''' Each &lt;= 0 comparison converts the text to a number, which is why it sits after its
    ''' IsNumeric check.
    ''' </summary>
    Public Function APWR_QT()
        Dim ResultOhm As Double = 0

        Dim QuedaTensao As Double = 0
        Dim PercQuedaTensao As Double = 0
        txtNUM_QTENSAOINV.Text = ""

        If Not IsNumeric(txtNUM_DISTINV.Text) Then
            Exit Function
        End If

        If txtNUM_DISTINV.Text <= 0 Then
            Exit Function
        End If

        If Not IsNumeric(txtNUM_SECAOINV.Text) Then
            Exit Function
        End If

        If txtNUM_SECAOINV.Text <= 0 Then
            Exit Function
        End If

        If Not IsNumeric(txtNUM_FIELD1.Text) Then
            Exit Function
        End If

        If txtNUM_FIELD1.Text <= 0 Then
            Exit Function
        End If

        If Not IsNumeric(txtNUM_FIELD2.Text) Then
            Exit Function
        End If

        If txtNUM_FIELD2.Text <= 0 Then
            Exit Function
        End If

        If Not IsNumeric(txtTensaoProj.Text) Then
            Exit Function
        End If

        If txtTensaoProj.Text <= 0 Then
            Exit Function
        End If

        Try
            ' The text boxes convert implicitly to Double. DISTINV is the length, SECAOINV the
            ' section, FIELD1 the Ip and FIELD2 the FatorPot. For example, 50, 10, 20, 1 and 220 V
            ' give 1.564 after rounding to three places.
            ResultOhm = APWR_CalcResOhmica(txtNUM_DISTINV.Text, txtNUM_SECAOINV.Text, 0.0172)
            QuedaTensao = APWR_CalcQuedaTensao(ResultOhm, txtNUM_FIELD1.Text, txtNUM_FIELD2.Text)
            PercQuedaTensao = APWR_CalcPerQuedaTensao(QuedaTensao, txtTensaoProj.Text)
            txtNUM_QTENSAOINV.Text = Math.Round(PercQuedaTensao, 3)

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de queda de tensão do Inversor ao quadro - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frm_FotoV_Inversor007", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs on every count, voltage or FIELD2 change once Load is done. Non-numeric inputs are
    ''' replaced with defaults (0, 1 for FIELD2, 220 for voltage) so the CDbl calls cannot fail.
    ''' Writing a box re-fires its TextChanged and re-enters this method once, now with numeric
    ''' text.
    ''' </summary>
    Public Function APWR_CalcInversor()

        Try
            If NotCalc Then Return False
            If Not IsNumeric(txtTensaoProj.Text) Then
                MsgBox("Não foi informada a tensão padrão do projeto. Será considerado a tensão de 220V, mas ela pode ser alterada de acordo com o valor desejado para os cálculos!", MsgBoxStyle.Information, "Tensão inválida")
                txtTensaoProj.Text = "220"
            End If

            ' "--" is not numeric, so the check a few lines below turns it into "0" before it is
            ' used.
            lblTotalPotString.Text = "--"

            If Not IsNumeric(txtNUM_POTPAINEL.Text) Then
                txtNUM_POTPAINEL.Text = "0"
            End If

            If Not IsNumeric(txtNUM_TPLACA.Text) Then
                txtNUM_TPLACA.Text = "0"
            End If

            If Not IsNumeric(txtNUM_FIELD1.Text) Then
                txtNUM_FIELD1.Text = "0"
            End If

            If Not IsNumeric(txtNUM_FIELD2.Text) Then
                txtNUM_FIELD2.Text = "1"
            End If

            If Not IsNumeric(txtNUM_STRINGINV.Text) Then
                txtNUM_STRINGINV.Text = "0"
            End If

            If Not IsNumeric(txtNUM_INVERSOR.Text) Then
                txtNUM_INVERSOR.Text = "0"
            End If

            If Not IsNumeric(txtNUM_PLACASTRING.Text) Then
                txtNUM_PLACASTRING.Text = "0"
            End If

            If Not IsNumeric(lblTensaoTotalString.Text) Then
                lblTensaoTotalString.Text = "0"
            End If

            If Not IsNumeric(lblTotalPotString.Text) Then
                lblTotalPotString.Text = "0"
            End If

            If Not IsNumeric(lblPotTotalInversor.Text) Then
                lblPotTotalInversor.Text = "0"
            End If

            ' Per string, power = panel power × panels per string and voltage = TPLACA × panels
            ' per string. For example, 550 × 10 = 5500 and 40 × 10 = 400.
            lblTotalPotString.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(txtNUM_POTPAINEL.Text) * CDbl(txtNUM_PLACASTRING.Text), 2)
            lblTensaoTotalString.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(txtNUM_TPLACA.Text) * CDbl(txtNUM_PLACASTRING.Text), 2)

            ' The formatted results are parsed again by CDbl below, so any result that is not
            ' numeric is forced back to "0".
            If Not IsNumeric(lblTensaoTotalString.Text) Then
                lblTensaoTotalString.Text = "0"
            End If

            If Not IsNumeric(lblTotalPotString.Text) Then
                lblTotalPotString.Text = "0"
            End If

            If Not IsNumeric(lblPotTotalInversor.Text) Then
                lblPotTotalInversor.Text = "0"
            End If

            ' Inverter power = string power × strings per inverter, for example 5500 × 2 = 11000.
            lblPotTotalInversor.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(lblTotalPotString.Text) * CDbl(txtNUM_STRINGINV.Text), 2)

            If Not IsNumeric(lblPotTotalInversor.Text) Then
                lblPotTotalInversor.Text = "0"
            End If

            ' Operating current = inverter power ÷ (FIELD2 × voltage), for example 11000 ÷ (1 ×
            ' 220) = 50. A zero divisor gives Double infinity or NaN here, not an exception.
            lblTotalCorrenteOperacao.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(lblPotTotalInversor.Text) / (CDbl(txtNUM_FIELD2.Text) * CDbl(txtTensaoProj.Text)), 2)

            ' Grand total = inverter power × inverter count, for example 11000 × 3 = 33000.
            lblTotalGeral.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(lblPotTotalInversor.Text) * CDbl(txtNUM_INVERSOR.Text), 2)

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de inversor(es) - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frm_FotoV_Inversor003", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Fills both cable combos, then applies or records the remembered default string cable. It
    ''' returns True, or False after logging an error.
    ''' </summary>
    Function APWR_FillDTAeleBaseCabo()
        Try

            If Me.DtAeleBaseCabo IsNot Nothing Then
                If Me.DtAeleBaseCabo.Rows.Count <= 0 Then
                    Me.DtAeleBaseCabo = Nothing
                End If
            End If

            If Me.DtAeleBaseCabo Is Nothing Then Me.DtAeleBaseCabo = New DataTable
            If AeleBaseBLL Is Nothing Then AeleBaseBLL = New AeleBaseBLL
            With AeleBaseBLL
                ' Only elements of the class named in the Ftv_CodClasCabo setting are listed.
                .CODCLAS = My.Settings.Ftv_CodClasCabo
                DtAeleBaseCabo = .S_sp_AeleBase_CodClas()
            End With

            ' ToTable returns a separate copy, so the inverter combo is filled from a different
            ' table object than the string combo.
            Dim DvAeleBaseCabo As New DataView(DtAeleBaseCabo)

            With LibComp
                .FillCombo(cboCOD_CABOSTRING, Me.DtAeleBaseCabo, AeleBaseBLL._ELELEG, AeleBaseBLL._CODELE, False, True)
                ' Setting index 0 on a combo with no items throws. The catch below logs it, and
                ' the default-cable step is skipped.
                cboCOD_CABOSTRING.SelectedIndex = 0
                .FillCombo(cboCOD_CABOINV, DvAeleBaseCabo.ToTable(), AeleBaseBLL._ELELEG, AeleBaseBLL._CODELE, False, True)
                cboCOD_CABOINV.SelectedIndex = 0

            End With

            Dim LastCfg_Cod As String = ""

            ' Reads the remembered cable from the application ini under Diretorio. When it is
            ' blank, the current string cable code is stored. Otherwise a numeric code preselects
            ' the string combo only, and Load may still override it with the row's saved code.
            LastCfg_Cod = Galravan_GetCfg("Fotovoltaico", "CaboPadrao", Diretorio + My.Settings.File_IniApp)

            If LastCfg_Cod = "" Then
                Galravan_SetCfg("Fotovoltaico", "CaboPadrao", cboCOD_CABOSTRING.SelectedValue.ToString, Diretorio + My.Settings.File_IniApp)
            Else
                If IsNumeric(LastCfg_Cod) Then
                    cboCOD_CABOSTRING.SelectedValue = LastCfg_Cod
                End If
            End If

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameCLass, "frmFotoVTub003", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try


    End Function


End Class
