''' <summary>
''' Edits the single energy-line record (IDT_TIPOLINHA 'E') of the structure picked in cboEstrut,
''' stored in table ApwrSpda_Linhas and reached through the OleDb connection ConnApower_. Load opens
''' the connection if needed, fills the module-level lookup DataTables, binds every combo, then sets
''' ConsultarRegistro and calls GetDataReg; from then on each cboEstrut selection change reloads the
''' record. GetDataReg puts the stored row's ID in txt_ID_LINHA, and that ID decides whether SaveReg
''' inserts or updates and whether DeleteReg has anything to delete. Which optional inputs are
''' visible is driven by cboBlindagem, cboB3 and cboB8, and that visibility also decides what
''' ValidateFields checks and which B8 value is saved. Next and Previous hide this form and open
''' frmTipoLinhaTel or frmPlanos modally, passing the selected structure ID.
''' </summary>
Public Class frmTipoLinha


#Region "Atributos e propriedades"

    ''' <summary>
    ''' Error reporter used by the Catch blocks of Load, GetDataReg, SaveReg and DeleteReg;
    ''' exceptions are reported through it and not rethrown, so callers only see a False result or
    ''' an unchanged form.
    ''' </summary>
    Private LibraryError As Galravan.Library.Log.LibraryError = New Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' Gate for GetDataReg. It stays False until Load has bound every combo, so the
    ''' SelectedValueChanged raised when Load preselects cboEstrut does not read a record into
    ''' combos that have no items yet.
    ''' </summary>
    Private ConsultarRegistro As Boolean = False

    ''' <summary>
    ''' Shared, so a value set through ID_Estrut on one instance is seen by every instance,
    ''' including one created later; Load preselects this structure only when it is greater than
    ''' zero.
    ''' </summary>
    Private Shared mVar_ID_Estrut As Integer

    Public Property ID_Estrut() As Integer
        Get
            Return mVar_ID_Estrut
        End Get
        Set(ByVal value As Integer)
            mVar_ID_Estrut = value
        End Set
    End Property

    ''' <summary>
    ''' Passed as the class name in every error report raised here.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmTipoLinha"

#End Region

#Region "Rotinas e manipulação"


#Region "Botões relativos à tabelas do cadastro de ESTRUTURAS"

    ''' <summary>
    ''' Each of the btnH2 to btnH6 handlers follows this pattern: create frmConsultaTabela, pass the
    ''' button's own name through IdForm, show it modally, then clear the module-level reference
    ''' once the dialog closes. btnH3 is only reachable when cboB3 shows it.
    ''' </summary>
    Private Sub btnH6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH6.Click
        frm_ConsultaTabela = New frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH6"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH5.Click
        frm_ConsultaTabela = New frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH5"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH4.Click
        frm_ConsultaTabela = New frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH4"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH3.Click
        frm_ConsultaTabela = New frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH3"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH2.Click
        frm_ConsultaTabela = New frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH2"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

#End Region

#Region "Botões principais (Manipulação, Próximo, Anterior e Fechar)"

    ''' <summary>
    ''' Save from the button always asks for confirmation; btnNext calls SaveReg(False) to skip that
    ''' question.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveReg(True)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteReg()
    End Sub

    ''' <summary>
    ''' An empty txt_ID_LINHA means no stored line for this structure. The offer to save is only a
    ''' prompt: if the user answers No, or SaveReg fails validation, navigation still goes ahead.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If txt_ID_LINHA.Text = "" Then
            If MsgBox("ATENÇÃO : Os dados relacionados a linhas de energia não foram salvos. Deseja salvar?" & vbCrLf & vbCrLf & "Alguns cálculos podem não ser efetuados caso dados fiquem pendentes...", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                SaveReg(False)
            End If
        End If

        ' The form is hidden before the next dialog opens, and nothing in this handler shows it
        ' again after ShowDialog returns.
        Me.Visible = False
        ' Any previous frmTipoLinhaTel is disposed and replaced, so every navigation gets a new
        ' instance that receives the current structure ID.
        If Not frm_TipoLinhaTel Is Nothing Then
            frm_TipoLinhaTel.Dispose()
        End If
        frm_TipoLinhaTel = Nothing
        If frm_TipoLinhaTel Is Nothing Then
            frm_TipoLinhaTel = New frmTipoLinhaTel
        Else

        End If
        ' SelectedValue is not numeric when no structure is selected. The IsNumeric guard avoids a
        ' CInt exception, and in that case the target form's ID_Estrut is not set.
        If IsNumeric(cboEstrut.SelectedValue) Then
            frm_TipoLinhaTel.ID_Estrut = CInt(cboEstrut.SelectedValue)
        End If
        frm_TipoLinhaTel.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same hide, dispose, recreate and show sequence as btnNext, targeting frmPlanos, but without
    ''' offering to save.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Me.Visible = False
        If Not frm_Planos Is Nothing Then
            frm_Planos.Dispose()
        End If
        frm_Planos = Nothing
        If frm_Planos Is Nothing Then
            frm_Planos = New frmPlanos
        Else

        End If
        If IsNumeric(cboEstrut.SelectedValue) Then
            frm_Planos.ID_Estrut = CInt(cboEstrut.SelectedValue)
        End If
        frm_Planos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disposing raises the Disposed handler below, which clears frm_TipoLinha.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Call Me.Dispose(True)
    End Sub

#End Region

#Region "Combobox"

    ''' <summary>
    ''' All four Wm controls are hidden first and shown again only when the text is exactly "SIM".
    ''' With any other text, ValidateFields skips the Wm checks, yet SaveReg still writes whatever
    ''' text those boxes hold.
    ''' </summary>
    Private Sub cboBlindagem_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBlindagem.SelectedValueChanged

        lbl_NUM_WM1.Visible = False
        lbl_NUM_WM2.Visible = False
        txt_NUM_WM1.Visible = False
        txt_NUM_WM2.Visible = False
        If cboBlindagem.Text = "SIM" Then
            lbl_NUM_WM1.Visible = True
            lbl_NUM_WM2.Visible = True
            txt_NUM_WM1.Visible = True
            txt_NUM_WM2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Keypresses in each combo go to the AutoComplete helper with the same arguments; the handlers
    ''' below repeat this for the other combos.
    ''' </summary>
    Private Sub cboBlindagem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBlindagem.KeyPress
        AutoComplete(cboBlindagem, e, True, Nothing, False)
    End Sub

    Private Sub cboBlindagem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBlindagem.SelectedIndexChanged
    End Sub

    Private Sub cboIdtAdj_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboIdtAdj.KeyPress
        AutoComplete(cboIdtAdj, e, True, Nothing, False)
    End Sub

    Private Sub cboIdtAdj_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIdtAdj.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' A non-numeric value, such as Nothing when no item is selected, exits before anything is
    ''' hidden, so the previous visibility stays in place.
    ''' </summary>
    Private Sub cboB3_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboB3.SelectedValueChanged

        If Not IsNumeric(cboB3.SelectedValue) Then Exit Sub

        lblNota4.Visible = False
        txt_NUM_PEB_NOTA4.Visible = False
        btnH3.Visible = False
        ' Late-bound comparison of the Object value: ID_B3 6 shows the value box, its label and
        ' btnH3, while 5 hides them. Because ValidateFields checks txt_NUM_PEB_NOTA4 only while it
        ' is visible, the 0.001–0.005 range is enforced only above 5.
        If cboB3.SelectedValue > 5 Then
            lblNota4.Visible = True
            txt_NUM_PEB_NOTA4.Visible = True
            btnH3.Visible = True
        End If

    End Sub

    Private Sub cboB8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboB8.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' cboB8 holds only ID_B8 1 and 2 (filtered in Load). Value 1 keeps cboB8_2 hidden; any other
    ''' numeric value shows it so a specific B8 row can be chosen. SaveReg saves cboB8_2's value
    ''' whenever it is visible.
    ''' </summary>
    Private Sub cboB8_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboB8.SelectedValueChanged

        ' These are hidden before the numeric check, so a non-numeric selection leaves the second
        ' list hidden.
        cboB8_2.Visible = False
        lblBlindagem.Visible = False
        If Not IsNumeric(cboB8.SelectedValue) Then Exit Sub
        Select Case cboB8.SelectedValue
            Case 1

            Case Else
                cboB8_2.Visible = True
                lblBlindagem.Visible = True
        End Select

    End Sub

    Private Sub cboB4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboB4.KeyPress
        AutoComplete(cboB4, e, True, Nothing, False)
    End Sub

    Private Sub cboB4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboB4.SelectedIndexChanged

    End Sub

    Private Sub cboB5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboB5.KeyPress
        AutoComplete(cboB5, e, True, Nothing, False)
    End Sub

    Private Sub cboB5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboB5.SelectedIndexChanged

    End Sub

    Private Sub cboB3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboB3.KeyPress
        AutoComplete(cboB3, e, True, Nothing, False)
    End Sub

    Private Sub cboB3_QueryAccessibilityHelp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs) Handles cboB3.QueryAccessibilityHelp

    End Sub

    Private Sub cboB3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboB3.SelectedIndexChanged

    End Sub

    Private Sub cboTensao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTensao.KeyPress
        AutoComplete(cboTensao, e, True, Nothing, False)
    End Sub

    Private Sub cboTensao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTensao.SelectedIndexChanged

    End Sub

    Private Sub cboB8_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboB8_2.KeyPress
        AutoComplete(cboB8_2, e, True, Nothing, False)
    End Sub

    Private Sub cboB8_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboB8_2.SelectedIndexChanged

    End Sub

    Private Sub cboA2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboA2.KeyPress
        AutoComplete(cboA2, e, True, Nothing, False)
    End Sub

    Private Sub cboA2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboA2.SelectedIndexChanged

    End Sub

    Private Sub cboA3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboA3.KeyPress
        AutoComplete(cboA3, e, True, Nothing, False)
    End Sub

    Private Sub cboA3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboA3.SelectedIndexChanged

    End Sub

    Private Sub cboA4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboA4.KeyPress
        AutoComplete(cboA4, e, True, Nothing, False)
    End Sub

    Private Sub cboA4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboA4.SelectedIndexChanged

    End Sub

    Private Sub cboEstrut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboEstrut.KeyPress
        AutoComplete(cboEstrut, e, True, Nothing, False)
    End Sub

    Private Sub cboEstrut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEstrut.SelectedIndexChanged

    End Sub

    Private Sub cboEstrut_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEstrut.SelectedValueChanged
        GetDataReg()
    End Sub

#End Region

#Region "Rotinas de carregamento de formulários, validações..."

    ''' <summary>
    ''' Clearing the module-level reference lets code that tests frm_TipoLinha for Nothing see that
    ''' this instance is gone.
    ''' </summary>
    Private Sub frmTipoLinha_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frm_TipoLinha = Nothing
    End Sub

    Private Sub frmTipoLinha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' conexão com o BD..
            If ConnApower_ Is Nothing Then
                ' The connection is requested only when the shared variable is Nothing; otherwise
                ' the existing one is reused.
                ConnApower_ = ValidateConnection("apower_")
            End If
            ' The structure table is queried only while it has no rows. Once filled it is not
            ' re-queried here, so its rows reflect the Id_Atual in effect when it was first
            ' loaded.
            If Dt_ApwrSpda_Estrut Is Nothing Then Dt_ApwrSpda_Estrut = New DataTable
            If Dt_ApwrSpda_Estrut.Rows.Count <= 0 Then
                Dim da As OleDb.OleDbDataAdapter = Nothing
                da = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_Estrut Where Id = " & Id_Atual & " Order By Des_Estrut ASC", ConnApower_)
                da.Fill(Dt_ApwrSpda_Estrut)
            End If

            ' Each lookup table is loaded only when its variable is Nothing. After that the cached
            ' rows are reused on every later opening and are not refreshed here.
            If Dt_ApwrSpda_A2 Is Nothing Then
                Dt_ApwrSpda_A2 = New DataTable
                Dim db As OleDb.OleDbDataAdapter = Nothing
                db = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_A2", ConnApower_)
                db.Fill(Dt_ApwrSpda_A2)
            End If
            If Dt_ApwrSpda_A3 Is Nothing Then
                Dt_ApwrSpda_A3 = New DataTable
                Dim db As OleDb.OleDbDataAdapter = Nothing
                db = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_A3", ConnApower_)
                db.Fill(Dt_ApwrSpda_A3)
            End If
            If Dt_ApwrSpda_A4 Is Nothing Then
                Dt_ApwrSpda_A4 = New DataTable
                Dim db As OleDb.OleDbDataAdapter = Nothing
                db = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_A4", ConnApower_)
                db.Fill(Dt_ApwrSpda_A4)
            End If
            If Dt_ApwrSpda_B4 Is Nothing Then
                Dt_ApwrSpda_B4 = New DataTable
                Dim db As OleDb.OleDbDataAdapter = Nothing
                db = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_B4 Order By DES_TLINHA ASC, DES_CONENT ASC", ConnApower_)
                db.Fill(Dt_ApwrSpda_B4)
                ' The concatenated text exists only in memory and becomes cboB4's display text:
                ' DES_TLINHA "X" with DES_CONENT "Y" becomes "X - Y". Because this runs only when
                ' the table is first created, the suffix is never appended twice.
                For Each dtr As DataRow In Dt_ApwrSpda_B4.Rows
                    dtr.BeginEdit()
                    dtr("DES_TLINHA") = dtr("DES_TLINHA") & " - " & dtr("DES_CONENT")
                    dtr.EndEdit()
                Next
            End If
            If Dt_ApwrSpda_B8 Is Nothing Then
                Dt_ApwrSpda_B8 = New DataTable
                Dim db As OleDb.OleDbDataAdapter = Nothing
                db = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_B8", ConnApower_)
                db.Fill(Dt_ApwrSpda_B8)
            End If
            If Dt_ApwrSpda_B3 Is Nothing Then
                Dt_ApwrSpda_B3 = New DataTable
                Dim db As OleDb.OleDbDataAdapter = Nothing
                db = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_B3", ConnApower_)
                db.Fill(Dt_ApwrSpda_B3)
            End If
            If Dt_ApwrSpda_B5 Is Nothing Then
                Dt_ApwrSpda_B5 = New DataTable
                Dim db As OleDb.OleDbDataAdapter = Nothing
                db = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_B5", ConnApower_)
                db.Fill(Dt_ApwrSpda_B5)
            End If

            ' cboEstrut is bound and preselected before the other combos while ConsultarRegistro
            ' is still False, so that selection change does not read the record. The GetDataReg
            ' call at the end does it once every combo has items.
            FillCbo(cboEstrut, Dt_ApwrSpda_Estrut, "ID_ESTRUT", "DES_ESTRUT", False, True)
            If mVar_ID_Estrut > 0 Then cboEstrut.SelectedValue = mVar_ID_Estrut
            FillCbo(cboA2, Dt_ApwrSpda_A2, "ID_A2", "DES_A2", False, True)
            FillCbo(cboA3, Dt_ApwrSpda_A3, "ID_A3", "DES_A3", False, True)
            FillCbo(cboA4, Dt_ApwrSpda_A4, "ID_A4", "DES_A4", False, True)
            FillCbo(cboB4, Dt_ApwrSpda_B4, "ID_B4", "DES_TLINHA", False, True)
            FillCbo(cboB5, Dt_ApwrSpda_B5, "ID_B5", "DES_FIACAOINT", False, True)
            FillCbo(cboB3, Dt_ApwrSpda_B3, "ID_B3", "DES_NP", False, True)

            ' Both views read the same B8 table, and ToTable gives each combo its own copy. cboB8
            ' shows DES_COND for IDs 1 and 2; cboB8_2 shows DES_CONDRS for every ID except 1.
            Dim dtViewB8 As New DataView(Dt_ApwrSpda_B8)
            dtViewB8.RowFilter = "ID_B8 = 1 OR ID_B8 = 2"
            FillCbo(cboB8, dtViewB8.ToTable, "ID_B8", "DES_COND", False, True)
            Dim dtViewB8r As New DataView(Dt_ApwrSpda_B8)
            dtViewB8r.RowFilter = "ID_B8 <> 1"
            FillCbo(cboB8_2, dtViewB8r.ToTable, "ID_B8", "DES_CONDRS", False, True)

            ' Habilitando a consulta do registro
            ConsultarRegistro = True

            ' Called explicitly because the selection change during preselection was ignored; it
            ' returns False without loading anything if no structure is selected.
            GetDataReg()

        Catch ex As Exception
            ' After an error the form stays open with whatever combos were already bound.
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar formulário de tipos de linhas - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Loadfrm", False, "", "suportetecnico@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' ClearID decides whether the next Save inserts (ID cleared) or keeps updating the current ID.
    ''' Only the text inputs and cboBlindagem are reset; the other combo selections are left as they
    ''' were.
    ''' </summary>
    Private Sub ClearFields(Optional ByVal Msg As Boolean = False, Optional ByVal ClearID As Boolean = False)
        If Msg = True Then
            If MsgBox("Deseja limpar as informações do formulário ", MsgBoxStyle.YesNo, msgbox_Novo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If ClearID = True Then
            txt_ID_LINHA.Text = ""
        End If
        txt_NUM_A2.Text = ""
        txt_NUM_COMPRLINHA.Text = ""
        txt_NUM_PEB_NOTA4.Text = ""
        txt_NUM_WM1.Text = ""
        txt_NUM_WM2.Text = ""
        cboBlindagem.Text = "NÃO"

    End Sub

    ''' <summary>
    ''' Returns a Boolean through an Object result: False when no numeric structure is selected,
    ''' before Load enables reading, or after an error; True after filling or clearing the fields.
    ''' Only the first matching row is used if several exist.
    ''' </summary>
    Public Function GetDataReg() As Object

        Try
            If Not IsNumeric(cboEstrut.SelectedValue) Then
                Return False
            End If

            If Not ConsultarRegistro Then
                Return False
            End If

            Dim DataTable As New DataTable
            Dim dtAdapter As OleDb.OleDbDataAdapter
            Dim blAdjct As Boolean = True

            ' Only type 'E' lines of the selected structure are read, which is the type and
            ' ID_ESTRUT that SaveReg's insert writes.
            dtAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM ApwrSpda_Linhas WHERE IDT_TIPOLINHA = 'E' AND ID_ESTRUT = " & cboEstrut.SelectedValue, ConnApower_)
            dtAdapter.Fill(DataTable)
            ' Adjacency comes from the structure row picked in cboEstrut. If no row matches,
            ' blAdjct stays True.
            If Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & cboEstrut.SelectedValue).Length > 0 Then
                Dim dtr As DataRow = Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & cboEstrut.SelectedValue)(0)
                ' Any IDT_ADJA other than "SIM", including an empty value, turns adjacency off for
                ' this structure.
                If dtr("IDT_ADJA").ToString <> "SIM" Then
                    blAdjct = False
                End If
            End If
            ' Re-enabled on every load so that a lock from the previously shown structure does not
            ' carry over. The lock is applied whether or not a saved line exists.
            cboIdtAdj.Enabled = True
            If DataTable.Rows.Count > 0 Then
                Dim dtrLim_ As DataRow
                dtrLim_ = DataTable.Rows(0)
                txt_ID_LINHA.Text = dtrLim_("ID_LINHA").ToString
                txt_NUM_COMPRLINHA.Text = dtrLim_("NUM_COMPRLINHA").ToString
                ' Setting SelectedValue on a combo raises its SelectedValueChanged when the
                ' selection changes, so the cboB8 and cboB3 handlers re-run and adjust visibility
                ' as these values are loaded.
                cboA2.SelectedValue = dtrLim_("ID_A2")
                cboA3.SelectedValue = dtrLim_("ID_A3")
                cboA4.SelectedValue = dtrLim_("ID_A4")

                ' A stored ID_B8 of 1 selects 1 in cboB8 and keeps the second list hidden. Any
                ' other value, for example 3, selects 2 in cboB8 (which shows cboB8_2) and then
                ' selects 3 in cboB8_2, mirroring how SaveReg chooses the value.
                Dim x = dtrLim_("ID_B8")
                If x = 1 Then

                    cboB8.SelectedValue = 1
                Else
                    cboB8.SelectedValue = 2
                    cboB8_2.SelectedValue = dtrLim_("ID_B8")
                End If

                ' Voltage is restored as combo text, matching SaveReg, which reads cboTensao.Text.
                cboTensao.Text = dtrLim_("NUM_TENSAO")
                cboB4.SelectedValue = dtrLim_("ID_B4")
                cboB5.SelectedValue = dtrLim_("ID_B5")
                cboB3.SelectedValue = dtrLim_("ID_B3")
                ' Filled even when the box is hidden, so a hidden stored value is written back
                ' unchanged on the next Save.
                txt_NUM_PEB_NOTA4.Text = dtrLim_("NUM_B3VALUE").ToString

                ' When the structure is not adjacent, "NÃO" and a lock override whatever IDT_ADJ
                ' was stored, so the next Save writes "NÃO".
                If Not blAdjct Then
                    cboIdtAdj.Text = "NÃO"
                    cboIdtAdj.Enabled = False
                Else
                    cboIdtAdj.Text = dtrLim_("IDT_ADJ").ToString
                End If

                ' Setting this text re-runs the Blindagem handler, which shows the Wm fields only
                ' for "SIM".
                cboBlindagem.Text = dtrLim_("IDT_BLINDAGEM").ToString
                txt_NUM_WM1.Text = dtrLim_("NUM_WM1").ToString
                txt_NUM_WM2.Text = dtrLim_("NUM_WM2").ToString

            Else
                ' With no saved line, the ID is cleared too, so the next Save inserts. Other combo
                ' selections keep whatever was shown before.
                ClearFields(False, True)
                If Not blAdjct Then
                    cboIdtAdj.Text = "NÃO"
                    cboIdtAdj.Enabled = False
                End If
            End If

            Return True

        Catch ex As Exception
            ' Errors are reported and the fields keep whatever was filled before the failure.
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar as informações do registro de linha de energia - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetDataReg", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the length is always checked; the other checks depend on Visible. A control reports
    ''' Visible False while its form is hidden, so this must run while the form is shown, as btnNext
    ''' does by saving before hiding.
    ''' </summary>
    Public Function ValidateFields() As Boolean
        ' Faz um parse de alguns valores..
        If Not IsNumeric(txt_NUM_COMPRLINHA.Text) Then
            MsgBox("Informe um comprimento válido para a linha de energia !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_COMPRLINHA.Focus()
            Return False
        End If

        ' PEB
        If txt_NUM_PEB_NOTA4.Visible Then
            If Not IsNumeric(txt_NUM_PEB_NOTA4.Text) Then
                MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_PEB_NOTA4.Focus()
                Return False
            End If
            ' The bounds are inclusive: 0.001 and 0.005 pass, 0.0009 or 0.0051 fail. Or evaluates
            ' both parses.
            If Double.Parse(txt_NUM_PEB_NOTA4.Text) < 0.001 Or Double.Parse(txt_NUM_PEB_NOTA4.Text) > 0.005 Then
                MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_PEB_NOTA4.Focus()
                Return False
            End If
        End If

        ' PWm1 e PWm2
        If txt_NUM_WM1.Visible Then
            If Not IsNumeric(txt_NUM_WM1.Text) Then
                MsgBox("Informe um valor válido da largura da blindagem (Wm1) !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_WM1.Focus()
                Return False
            End If
            If Not IsNumeric(txt_NUM_WM2.Text) Then
                MsgBox("Informe um valor válido da largura da blindagem (Wm2) !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_WM2.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Steps: validate, optionally confirm, choose INSERT or UPDATE from txt_ID_LINHA, execute, and
    ''' after an insert read the new ID back so later saves update that row. Returns False on
    ''' validation failure, a No answer, or an error.
    ''' </summary>
    Public Function SaveReg(Optional ByVal msgConfirm As Boolean = True) As Boolean
        Try
            If Not ValidateFields() Then Return False
            If msgConfirm Then
                If MsgBox("Deseja salvar os dados da linha de energia ?", MsgBoxStyle.YesNo, msgbox_Salvar) = MsgBoxResult.No Then Return False
            End If
            Dim InsertReg As Boolean = False
            Dim identity As Integer = 0
            Dim lngTypeBlindagem As Integer
            ' When cboB8_2 is hidden, cboB8's value (1) is saved; otherwise the specific row
            ' chosen in cboB8_2 is saved, for example 3.
            If cboB8_2.Visible Then
                lngTypeBlindagem = cboB8_2.SelectedValue
            Else
                lngTypeBlindagem = cboB8.SelectedValue
            End If

            If txt_ID_LINHA.Text = "" Then
                InsertReg = True
            End If

            ' OleDb binds ? placeholders by position, not by parameter name, so the AddWithValue
            ' order below must follow these column lists. The insert fixes ID_ESTRUTADJ 0, type
            ' 'E' and an empty DES_LINHA and takes 15 parameters; the update takes 14 values and
            ' then ID_LINHA.
            Dim strInsert As String = "Insert Into APWRSPDA_LINHAS (ID_ESTRUT, ID_ESTRUTADJ, IDT_TIPO" & _
                "LINHA, DES_LINHA, NUM_COMPRLINHA, ID_A2, ID_A3, ID_A4, ID_B8, NUM_TENSAO, ID_B4, I" & _
                "D_B5, ID_B3, NUM_B3VALUE, IDT_ADJ, IDT_BLINDAGEM, NUM_WM1, NUM_WM2) "
            Dim strValInsert As String = " VALUES (?, 0, 'E', '', ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            Dim strUpdate As String = "Update APWRSPDA_LINHAS SET NUM_COMPRLINHA = ?, ID_A2 = ?, ID_A3 = ?, ID_A4 = ?,"
            strUpdate += " ID_B8 = ?, NUM_TENSAO = ?, ID_B4 = ?, ID_B5 = ?, ID_B3 = ?, NUM_B3VALUE = ?" & _
                ", IDT_ADJ = ?, IDT_BLINDAGEM = ?, NUM_WM1 = ?, NUM_WM2 = ?"

            strUpdate += " Where ID_LINHA = ?"

            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
            With cmd
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                If InsertReg Then
                    .CommandText = strInsert & strValInsert
                    ' ID_ESTRUT is added first and only for insert, matching the first
                    ' placeholder; an update never changes the structure.
                    .Parameters.AddWithValue("ID_ESTRUT", cboEstrut.SelectedValue)
                Else
                    .CommandText = strUpdate
                End If
                ' Val("0" & text) turns empty text into 0. Val reads "." as the decimal point and
                ' stops at the first other character, so decimal fields replace the comma first.
                .Parameters.AddWithValue("NUM_COMPRLINHA", Val("0" & txt_NUM_COMPRLINHA.Text.Replace(",", ".")))
                .Parameters.AddWithValue("ID_A2", cboA2.SelectedValue)
                .Parameters.AddWithValue("ID_A3", cboA3.SelectedValue)
                .Parameters.AddWithValue("ID_A4", cboA4.SelectedValue)
                .Parameters.AddWithValue("ID_B8", lngTypeBlindagem)
                .Parameters.AddWithValue("NUM_TENSAO", Val("0" & cboTensao.Text.Replace(",", ".")))
                ' Prefixing "0" makes a missing selection 0 and leaves real IDs intact: Nothing
                ' gives "0" and 0, while 7 gives "07" and 7.
                .Parameters.AddWithValue("ID_B4", Val("0" & cboB4.SelectedValue))
                .Parameters.AddWithValue("ID_B5", Val("0" & cboB5.SelectedValue))
                .Parameters.AddWithValue("ID_B3", Val("0" & cboB3.SelectedValue))
                .Parameters.AddWithValue("NUM_B3VALUE", Val("0" & txt_NUM_PEB_NOTA4.Text.Replace(",", ".")))
                ' Both flags are stored as their displayed text, "SIM" or "NÃO".
                .Parameters.AddWithValue("IDT_ADJ", cboIdtAdj.Text)
                .Parameters.AddWithValue("IDT_BLINDAGEM", cboBlindagem.Text)
                .Parameters.AddWithValue("NUM_WM1", Val("0" & txt_NUM_WM1.Text.Replace(",", ".")))
                .Parameters.AddWithValue("NUM_WM2", Val("0" & txt_NUM_WM2.Text.Replace(",", ".")))
                If Not InsertReg Then
                    ' Added last so it binds to the WHERE placeholder of the update.
                    .Parameters.AddWithValue("ID_LINHA", Val("0" & txt_ID_LINHA.Text))
                End If
                ' ExecuteNonQuery returns the number of affected rows, not the new key; the key is
                ' read separately below.
                identity = .ExecuteNonQuery
            End With

            ' @@Identity returns the last autonumber generated on this connection, so it must be
            ' read on the same connection right after the insert. Storing it in txt_ID_LINHA turns
            ' the next Save into an update.
            If InsertReg And txt_ID_LINHA.Text = "" Then
                Dim adp As OleDb.OleDbDataAdapter
                adp = New OleDb.OleDbDataAdapter("Select @@Identity", ConnApower_)
                Dim dt As DataTable = New DataTable
                adp.Fill(dt)
                txt_ID_LINHA.Text = dt.Rows(0)(0).ToString
            End If

            Return True
        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição ao salvar os dados de linhas de energia - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveReg", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Deletes by the ID loaded in txt_ID_LINHA after confirmation, then clears the fields and the
    ''' ID so a later Save inserts a new row. The combo selections remain for reuse.
    ''' </summary>
    Public Function DeleteReg() As Boolean
        Try
            If txt_ID_LINHA.Text = "" Then
                MsgBox("Não existe uma linha de energia cadastrada para a estrutura. Não será possível excluir os dados...", MsgBoxStyle.Information, msgbox_Delete)
                Return False
            End If
            If MsgBox("Deseja realmente limpar os dados cadastrados de linha de energia ?", MsgBoxStyle.YesNo, msgbox_Delete) = MsgBoxResult.No Then Return False

            Dim strDelete As String = "Delete * From APWRSPDA_LINHAS Where ID_LINHA = ?"
            Dim result2005 As Integer = 0
            Dim cmd2005 As OleDb.OleDbCommand = New OleDb.OleDbCommand
            With cmd2005
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                .CommandText = strDelete
                ' No "0" prefix is needed here because an empty ID was rejected above.
                .Parameters.AddWithValue("ID_LINHA", Val(txt_ID_LINHA.Text))
                result2005 = .ExecuteNonQuery
            End With

            cmd2005 = Nothing
            ClearFields(False, True)
            Return True
        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição ao excluir os dados de linhas de energia - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "DeleteReg", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function

#End Region


#End Region


End Class
