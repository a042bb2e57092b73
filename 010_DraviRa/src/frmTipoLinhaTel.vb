' Edits the single telephony-and-data line record (type 'D') that belongs to a chosen structure,
' and lets the user move to the neighbouring wizard forms. Load opens the shared connection and
' fills module-level lookup tables once, binds every combo, then turns on the ConsultarRegistro
' guard and calls GetDataReg to show the stored row for the selected structure. Whether Save
' inserts or updates depends on txt_ID_LINHA. An empty ID means insert, and after an insert the
' new identity is written back into that box so later saves update it. Delete removes the row by
' that ID and clears it again. Visibility of the shielding, note-4 and second conductor controls
' decides both what ValidateFields checks and which values SaveReg writes.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports JalriRa
Imports Galravan.Library.Component

Public Class frmTipoLinhaTel

    Dim LibraryError As Galravan.Library.Log.LibraryError

    ''' <summary>
    ''' Class label passed to every error-log call in this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmTipoLinha"

    ''' <summary>
    ''' Guard for GetDataReg. It stays False while Load binds the combos, so SelectedIndexChanged
    ''' events raised during binding do not query the database before the lookup tables and controls
    ''' are ready.
    ''' </summary>
    Private ConsultarRegistro As Boolean = False

    ''' <summary>
    ''' Shared backing field, so the value is common to all instances and survives after a form is
    ''' disposed. Callers set ID_Estrut before showing the form, and Load uses it to preselect the
    ''' structure.
    ''' </summary>
    Private Shared mVar_ID_Estrut As Integer
    Public Property ID_Estrut() As Integer
        Set(Value As Integer)
            mVar_ID_Estrut = Value
        End Set
        Get
            Return mVar_ID_Estrut
        End Get
    End Property

    Public Sub New()

        InitializeComponent()

        LibraryError = New Galravan.Library.Log.LibraryError

    End Sub

    ''' <summary>
    ''' Clears the module-level reference when the form is disposed, so code that tests it for
    ''' Nothing creates a fresh instance next time.
    ''' </summary>
    Private Sub frmTipoLinhaTel_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed

        frm_TipoLinhaTel = Nothing

    End Sub

    Private Sub frmTipoLinhaTel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try


            ' The connection is created once through the component library and then reused by
            ' every query, insert and delete in this form.
            If ConnApower_ Is Nothing Then
                ConnApower_ = CType(Component_Library.ValidateConnection("apower_"), OleDbConnection)
            End If

            ' The structure table is a shared cache. It is queried only when it has no rows, so
            ' rows loaded by an earlier open are reused as they are.
            If Dt_ApwrSpda_Estrut Is Nothing Then : Dt_ApwrSpda_Estrut = New DataTable : End If
            If Dt_ApwrSpda_Estrut.Rows.Count <= 0 Then
                Dim DataAd_TipoLinha As OleDbDataAdapter = Nothing
                DataAd_TipoLinha = New OleDbDataAdapter("Select * From ApwrSpda_Estrut Where Id = " & Id_Atual & " Order By Des_Estrut ASC", ConnApower_)
                DataAd_TipoLinha.Fill(Dt_ApwrSpda_Estrut)
            End If

            ' Each lookup table is loaded only while its shared reference is Nothing. Later opens
            ' reuse the cached rows, so database changes to these tables are not seen until the
            ' reference is set back to Nothing.
            If Dt_ApwrSpda_A2 Is Nothing Then
                Dt_ApwrSpda_A2 = New DataTable
                Dim DataAd As OleDbDataAdapter = Nothing
                DataAd = New OleDbDataAdapter("Select * From ApwrSpda_A2", ConnApower_)
                DataAd.Fill(Dt_ApwrSpda_A2)
            End If

            If Dt_ApwrSpda_A3 Is Nothing Then
                Dt_ApwrSpda_A3 = New DataTable
                Dim DataAd As OleDbDataAdapter = Nothing
                DataAd = New OleDbDataAdapter("Select * From ApwrSpda_A3", ConnApower_)
                DataAd.Fill(Dt_ApwrSpda_A3)
            End If

            If Dt_ApwrSpda_A4 Is Nothing Then
                Dt_ApwrSpda_A4 = New DataTable
                Dim DataAd As OleDbDataAdapter = Nothing
                DataAd = New OleDbDataAdapter("Select * From ApwrSpda_A4", ConnApower_)
                DataAd.Fill(Dt_ApwrSpda_A4)
            End If

            If Dt_ApwrSpda_B4 Is Nothing Then
                Dt_ApwrSpda_B4 = New DataTable
                Dim DataAd As OleDbDataAdapter = Nothing
                DataAd = New OleDbDataAdapter("Select * From ApwrSpda_B4 Order By DES_TLINHA ASC, DES_CONENT ASC", ConnApower_)
                DataAd.Fill(Dt_ApwrSpda_B4)

                ' The display column of the cached table itself is rewritten, for example "X" and
                ' "Y" become "X - Y". This runs only inside the Nothing branch, so the suffix is
                ' appended once. Because the query sorts by both columns, the combined texts stay
                ' in order.
                For Each linha As DataRow In Dt_ApwrSpda_B4.Rows
                    linha.BeginEdit()
                    linha("DES_TLINHA") = linha("DES_TLINHA") & " - " & linha("DES_CONENT")
                    linha.EndEdit()
                Next
            End If

            If Dt_ApwrSpda_B8 Is Nothing Then
                Dt_ApwrSpda_B8 = New DataTable
                Dim DataAd As OleDbDataAdapter = Nothing
                DataAd = New OleDbDataAdapter("Select * From ApwrSpda_B8", ConnApower_)
                DataAd.Fill(Dt_ApwrSpda_B8)
            End If

            If Dt_ApwrSpda_B3 Is Nothing Then
                Dt_ApwrSpda_B3 = New DataTable
                Dim DataAd As OleDbDataAdapter = Nothing
                DataAd = New OleDbDataAdapter("Select * From ApwrSpda_B3", ConnApower_)
                DataAd.Fill(Dt_ApwrSpda_B3)
            End If

            If Dt_ApwrSpda_B5 Is Nothing Then
                Dt_ApwrSpda_B5 = New DataTable
                Dim DataAd As OleDbDataAdapter = Nothing
                DataAd = New OleDbDataAdapter("Select * From ApwrSpda_B5", ConnApower_)
                DataAd.Fill(Dt_ApwrSpda_B5)
            End If

            ' Each combo binds an ID column as its value and a description column as its shown
            ' text. SelectedValue is later compared and saved as that ID.
            FillCbo(cboEstrut, Dt_ApwrSpda_Estrut, "ID_ESTRUT", "DES_ESTRUT", False, True)
            ' Zero or a negative value leaves whatever selection binding produced.
            If mVar_ID_Estrut > 0 Then cboEstrut.SelectedValue = mVar_ID_Estrut

            FillCbo(cboA2, Dt_ApwrSpda_A2, "ID_A2", "DES_A2", False, True)

            FillCbo(cboA3, Dt_ApwrSpda_A3, "ID_A3", "DES_A3", False, True)

            FillCbo(cboA4, Dt_ApwrSpda_A4, "ID_A4", "DES_A4", False, True)

            FillCbo(cboB4, Dt_ApwrSpda_B4, "ID_B4", "DES_TLINHA", False, True)

            FillCbo(cboB5, Dt_ApwrSpda_B5, "ID_B5", "DES_FIACAOINT", False, True)

            FillCbo(cboB3, Dt_ApwrSpda_B3, "ID_B3", "DES_NP", False, True)

            ' cboB8 offers only IDs 1 and 2, while cboB8_2 offers every ID except 1. GetDataReg
            ' and SaveReg depend on this split. ToTable copies the filtered rows, so the cached
            ' table is not changed.
            Dim dt As New DataView(Dt_ApwrSpda_B8)
            dt.RowFilter = "ID_B8 = 1 OR ID_B8 = 2"
            FillCbo(cboB8, dt.ToTable, "ID_B8", "DES_COND", False, True)

            Dim DT2 As New DataView(Dt_ApwrSpda_B8)
            DT2.RowFilter = "ID_B8 <> 1"
            FillCbo(cboB8_2, DT2.ToTable, "ID_B8", "DES_CONDRS", False, True)
            ' The guard is raised only after all combos are bound. The explicit call then loads
            ' the record for the preselected structure, since the binding-time events were
            ' ignored.
            ConsultarRegistro = True
            GetDataReg()

        Catch ex As Exception
            ' Any failure during loading is logged, and the form still opens with whatever was
            ' filled before the exception.
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar formulário de tipos de linhas - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Loadfrm", False, "", "suportetecnico@suporte.example", False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the table lookup dialog modally, identifying the caller by the button name. The
    ''' reference is dropped once the dialog closes. The btnH2 to btnH6 handlers differ only in that
    ''' string.
    ''' </summary>
    Private Sub btnH6_Click(sender As Object, e As EventArgs) Handles btnH6.Click
        frm_ConsultaTabela = New DraviRa.frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH6"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH5_Click(sender As Object, e As EventArgs) Handles btnH5.Click
        frm_ConsultaTabela = New DraviRa.frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH5"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH4_Click(sender As Object, e As EventArgs) Handles btnH4.Click
        frm_ConsultaTabela = New DraviRa.frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH4"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH3_Click(sender As Object, e As EventArgs) Handles btnH3.Click
        frm_ConsultaTabela = New DraviRa.frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH3"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH2_Click(sender As Object, e As EventArgs) Handles btnH2.Click
        frm_ConsultaTabela = New DraviRa.frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnH2"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveReg()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        DeleteReg()
    End Sub

    ''' <summary>
    ''' An empty ID means the record was never saved. A Yes answer saves without a second
    ''' confirmation. Navigation goes on whatever the answer or the save result.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click

        If txt_ID_LINHA.Text = "" Then

            If MsgBox("ATENÇÃO : Os dados relacionados a linhas de telefonia e dados não foram salvos. Deseja salvar antes?" & vbNewLine & vbNewLine & "Alguns cálculos podem não ser efetuados caso dados fiquem pendentes...", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveReg(False)
            End If

        End If

        ' Any previous zones form is disposed and a new one is created, so it starts from a clean
        ' state. This form is only hidden while the zones dialog runs modally.
        If Not frm_Zonas Is Nothing Then frm_Zonas.Dispose()

        frm_Zonas = Nothing

        frm_Zonas = New frmZonas

        Visible = False

        frm_Zonas.ID_Estrut = cboEstrut.SelectedValue
        frm_Zonas.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same pattern as btnNext in the other direction, except that the structure ID is passed only
    ''' when it is numeric. If it is not, the new form keeps its shared ID_Estrut value.
    ''' </summary>
    Private Sub btnPrevious_Click_1(sender As Object, e As EventArgs) Handles btnPrevious.Click

        Visible = False

        If Not frm_TipoLinha Is Nothing Then
            frm_TipoLinha.Dispose()
        End If

        frm_TipoLinha = Nothing

        If frm_TipoLinha Is Nothing Then
            frm_TipoLinha = New frmTipoLinha
        Else
        End If

        If IsNumeric(cboEstrut.SelectedValue) = True Then
            frm_TipoLinha.ID_Estrut = cboEstrut.SelectedValue
        End If
        frm_TipoLinha.ShowDialog()

    End Sub

    ''' <summary>
    ''' Returns Cancel to any ShowDialog caller, then disposes, which also runs the Disposed handler
    ''' that clears the module-level reference.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

    ''' <summary>
    ''' The shielding-width fields are hidden first and shown only when the text is exactly "SIM".
    ''' ValidateFields checks Wm1 and Wm2 only while txt_NUM_WM1 is visible, so any other text also
    ''' skips their validation.
    ''' </summary>
    Private Sub cboBlindagem_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboBlindagem.SelectedValueChanged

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
    ''' Every KeyPress handler in this form passes its own combo to the shared AutoComplete helper
    ''' with the same arguments.
    ''' </summary>
    Private Sub cboBlindagem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBlindagem.KeyPress
        AutoComplete(cboBlindagem, e, True, Nothing, False)
    End Sub

    Private Sub cboBlindagem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBlindagem.SelectedIndexChanged

    End Sub

    Private Sub cboIdtAdj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboIdtAdj.KeyPress
        AutoComplete(cboIdtAdj, e, True, Nothing, False)
    End Sub
    Private Sub cboIdtAdj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIdtAdj.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A non-numeric value, as can occur while the combo is being bound, leaves the note-4 controls
    ''' as they were. Otherwise they show only for IDs above 5: ID 6 shows them, ID 5 hides them.
    ''' Their visibility turns on the 0.001–0.005 range check in ValidateFields.
    ''' </summary>
    Private Sub cboB3_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboB3.SelectedValueChanged
        If IsNumeric(cboB3.SelectedValue) = False Then Exit Sub
        lblNota4.Visible = False
        txt_NUM_PEB_NOTA4.Visible = False
        If cboB3.SelectedValue > 5 Then
            lblNota4.Visible = True
            txt_NUM_PEB_NOTA4.Visible = True
        End If

    End Sub

    Private Sub cboB8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboB8.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The second conductor combo is hidden first and shown for any numeric selection other than 1,
    ''' for example 2. SaveReg stores cboB8_2's value whenever it is visible, so this handler
    ''' decides which combo supplies ID_B8.
    ''' </summary>
    Private Sub cboB8_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboB8.SelectedValueChanged

        cboB8_2.Visible = False
        lblBlindagem.Visible = False

        If IsNumeric(cboB8.SelectedValue) = False Then Exit Sub

        Select Case cboB8.SelectedValue
            Case 1
            Case Else
                cboB8_2.Visible = True
                lblBlindagem.Visible = True
        End Select

    End Sub

    Private Sub cboB4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboB4.KeyPress
        AutoComplete(cboB4, e, True, Nothing, False)
    End Sub

    Private Sub cboB4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboB4.SelectedIndexChanged

    End Sub

    Private Sub cboB5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboB5.KeyPress
        AutoComplete(cboB5, e, True, Nothing, False)
    End Sub
    Private Sub cboB5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboB5.SelectedIndexChanged

    End Sub

    Private Sub cboB3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboB3.KeyPress
        AutoComplete(cboB3, e, True, Nothing, False)
    End Sub

    Private Sub cboB3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboB3.SelectedIndexChanged

    End Sub

    Private Sub cboTensao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTensao.KeyPress
        AutoComplete(cboTensao, e, True, Nothing, False)
    End Sub
    Private Sub cboTensao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTensao.SelectedIndexChanged

    End Sub

    Private Sub cboB8_2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboB8_2.KeyPress
        AutoComplete(cboB8_2, e, True, Nothing, False)
    End Sub

    Private Sub cboB8_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboB8_2.SelectedIndexChanged

    End Sub

    Private Sub cboA2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboA2.KeyPress
        AutoComplete(cboA2, e, True, Nothing, False)
    End Sub

    Private Sub cboA2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboA2.SelectedIndexChanged

    End Sub

    Private Sub cboA3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboA3.KeyPress
        AutoComplete(cboA3, e, True, Nothing, False)
    End Sub

    Private Sub cboA3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboA3.SelectedIndexChanged

    End Sub

    Private Sub cboA4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboA4.KeyPress
        AutoComplete(cboA4, e, True, Nothing, False)
    End Sub

    Private Sub cboA4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboA4.SelectedIndexChanged

    End Sub

    Private Sub cboEstrut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboEstrut.KeyPress
        AutoComplete(cboEstrut, e, True, Nothing, False)
    End Sub

    ''' <summary>
    ''' Reloads the record whenever the structure changes. Until Load raises ConsultarRegistro,
    ''' GetDataReg returns at once.
    ''' </summary>
    Private Sub cboEstrut_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEstrut.SelectedIndexChanged
        GetDataReg()
    End Sub

    ''' <summary>
    ''' With ClearID set, the ID box is emptied too, so the next save inserts instead of updating.
    ''' The lookup combos are not reset and keep their current selections.
    ''' </summary>
    Private Sub ClearFields(Optional ByVal Msg As Boolean = False, Optional ByVal ClearID As Boolean = False)

        If Msg Then
            If MsgBox("Deseja limpar as informações do formulário ", MsgBoxStyle.YesNo, msgbox_Novo) = MsgBoxResult.No Then Exit Sub
        End If

        If ClearID Then txt_ID_LINHA.Text = ""
        txt_NUM_A2.Text = ""
        txt_NUM_COMPRLINHA.Text = ""
        txt_NUM_PEB_NOTA4.Text = ""
        txt_NUM_WM1.Text = ""
        txt_NUM_WM2.Text = ""
        cboBlindagem.Text = "NÃO"

    End Sub

    ''' <summary>
    ''' Loads the first type 'D' line row for the selected structure into the controls. Returns
    ''' False when no numeric structure is selected, when the guard is off, or on an error. Returns
    ''' True otherwise, including when no row exists.
    ''' </summary>
    Function GetDataReg()

        Try

            Dim DT As DataTable
            Dim DataAd As OleDbDataAdapter

            ' During binding SelectedValue can still be a non-numeric object, so nothing is
            ' queried then.
            If Not IsNumeric(cboEstrut.SelectedValue) Then
                Return False : Exit Function
            End If

            If ConsultarRegistro = False Then : Return False : Exit Function : End If

            DT = New DataTable
            ' Adjacency stays allowed unless the selected structure is found in the cached table
            ' and its IDT_ADJA is not "SIM".
            Dim IDT_ADJA As Boolean = True

            DataAd = New OleDbDataAdapter("SELECT * FROM ApwrSpda_Linhas WHERE IDT_TIPOLINHA = 'D' AND ID_ESTRUT = " & cboEstrut.SelectedValue, ConnApower_)

            DataAd.Fill(DT)

            ' The adjacency flag is read from the structure row picked in cboEstrut.
            If Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & cboEstrut.SelectedValue).Length > 0 Then
                Dim Myrow As DataRow = Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & cboEstrut.SelectedValue)(0)
                If Myrow("IDT_ADJA").ToString <> "SIM" Then
                    IDT_ADJA = False
                End If
            End If

            ' The combo is re-enabled on every call so an earlier disable does not persist. It is
            ' disabled again whenever the structure is not marked "SIM".
            cboIdtAdj.Enabled = True

            ' When the structure has no record, the fields and the ID are cleared, so the next Save
            ' inserts. Only the first matching row is loaded.
            If DT.Rows.Count > 0 Then

                Dim MyRow As DataRow = DT.Rows(0)

                txt_ID_LINHA.Text = MyRow("ID_LINHA").ToString
                txt_NUM_COMPRLINHA.Text = MyRow("NUM_COMPRLINHA").ToString
                cboA2.SelectedValue = MyRow("ID_A2")
                cboA3.SelectedValue = MyRow("ID_A3")
                cboA4.SelectedValue = MyRow("ID_A4")
                Dim ID_B8 = MyRow("ID_B8")
                ' A stored 1 selects 1 in cboB8 alone. Any other value, for example 3, selects 2
                ' in cboB8, which makes cboB8_2 visible through its handler, and then selects 3 in
                ' cboB8_2.
                If ID_B8 = 1 Then
                    cboB8.SelectedValue = 1
                Else
                    cboB8.SelectedValue = 2
                    cboB8_2.SelectedValue = MyRow("ID_B8")
                End If
                ' Assigned through Text, not SelectedValue, so a stored voltage is shown even if
                ' it is not one of the list items.
                cboTensao.Text = MyRow("NUM_TENSAO")
                cboB4.SelectedValue = MyRow("ID_B4")
                cboB5.SelectedValue = MyRow("ID_B5")
                cboB3.SelectedValue = MyRow("ID_B3")
                txt_NUM_PEB_NOTA4.Text = MyRow("NUM_B3VALUE").ToString
                ' For a structure not marked "SIM" the stored IDT_ADJ is ignored. "NÃO" is shown
                ' and locked, and SaveReg writes that text.
                If IDT_ADJA = False Then
                    cboIdtAdj.Text = "NÃO"
                    cboIdtAdj.Enabled = False
                Else
                    cboIdtAdj.Text = MyRow("IDT_ADJ").ToString
                End If
                cboBlindagem.Text = MyRow("IDT_BLINDAGEM").ToString
                txt_NUM_WM1.Text = MyRow("NUM_WM1").ToString
                txt_NUM_WM2.Text = MyRow("NUM_WM2").ToString

            Else
                ' Clears the ID as well, so the next save inserts a new row for this structure.
                ClearFields(False, True)
                If IDT_ADJA = False Then
                    cboIdtAdj.Text = "NÃO"
                    cboIdtAdj.Enabled = False
                End If
            End If

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar as informações do registro de linha de telefonia e dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetDataReg", False, "", "suportetecnico@suporte.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Checks the fields in order and stops at the first failure, showing a message, focusing that
    ''' control and returning False. Hidden optional fields are skipped. The note-4 range is
    ''' inclusive: 0.001 and 0.005 pass, 0.0009 fails.
    ''' </summary>
    Public Function ValidateFields() As Boolean

        If IsNumeric(txt_NUM_COMPRLINHA.Text) = False Then
            MsgBox("Informe um comprimento válido para a linha de telefonia e dados !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_COMPRLINHA.Focus()
            Return False : Exit Function
        End If

        If IsNumeric(cboTensao.Text) = False Then
            MsgBox("Informe um valor válido da tensão suportável do sistema interno !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            cboTensao.Focus()
            Return False : Exit Function
        End If

        If txt_NUM_PEB_NOTA4.Visible = True Then
            If IsNumeric(txt_NUM_PEB_NOTA4.Text) = False Then
                MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_PEB_NOTA4.Focus()
                Return False : Exit Function
            End If
            If Double.Parse(txt_NUM_PEB_NOTA4.Text) < 0.001 Or Double.Parse(txt_NUM_PEB_NOTA4.Text) > 0.005 Then
                MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_PEB_NOTA4.Focus()
                Return False : Exit Function
            End If
        End If

        ' Wm1 and Wm2 are shown and hidden together, so the visibility of Wm1 alone gates both
        ' checks.
        If txt_NUM_WM1.Visible = True Then
            If IsNumeric(txt_NUM_WM1.Text) = False Then
                MsgBox("Informe um valor válido da largura da blindagem (Wm1) !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_WM1.Focus()
                Return False : Exit Function
            End If
            If IsNumeric(txt_NUM_WM2.Text) = False Then
                MsgBox("Informe um valor válido da largura da blindagem (Wm2) !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_WM2.Focus()
                Return False : Exit Function
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Validates, optionally confirms, then inserts when txt_ID_LINHA is empty or updates that ID
    ''' otherwise. Returns False on failed validation, a No answer or an exception, and True after
    ''' the command runs.
    ''' </summary>
    Public Function SaveReg(Optional ByVal MsgConfirm As Boolean = True) As Boolean

        Try

            If Not ValidateFields() Then Return False : Exit Function

            If MsgConfirm Then
                If MsgBox("Deseja salvar os dados da linha de telefonia e dados ?", MsgBoxStyle.YesNo, msgbox_Salvar) = MsgBoxResult.No Then
                    Return False
                    Exit Function
                End If
            End If

            Dim Insert As Boolean = False
            Dim RowsAffectd As Integer = 0
            Dim ID_B8 As Integer

            ' For example, with cboB8 on 1 the second combo is hidden and 1 is stored. With cboB8
            ' on 2 the specific value chosen in cboB8_2 is stored.
            If cboB8_2.Visible = True Then
                ID_B8 = cboB8_2.SelectedValue
            Else
                ID_B8 = cboB8.SelectedValue
            End If

            If txt_ID_LINHA.Text = "" Then : Insert = True : End If

            ' The inserted row always gets ID_ESTRUTADJ 0, type 'D' (the same type GetDataReg
            ' filters on) and an empty DES_LINHA. OLE DB binds ? placeholders by position and
            ' ignores parameter names. The AddWithValue order below must therefore match the
            ' column order: ID_ESTRUT first for insert, the fourteen shared values next, and
            ' ID_LINHA last for update.
            Dim MathTable As String = "Insert Into APWRSPDA_LINHAS (ID_ESTRUT, ID_ESTRUTADJ, IDT_TIPOLINHA, DES_LINHA, NUM_COMPRLINHA, ID_A2, ID_A3, ID_A4, ID_B8, NUM_TENSAO, ID_B4, ID_B5, ID_B3, NUM_B3VALUE, IDT_ADJ, IDT_BLINDAGEM, NUM_WM1, NUM_WM2) "
            Dim Values As String = " VALUES (?, 0, 'D', '', ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            Dim sSQL As String = "Update APWRSPDA_LINHAS SET NUM_COMPRLINHA = ?, ID_A2 = ?, ID_A3 = ?, ID_A4 = ?,"
            sSQL += " ID_B8 = ?, NUM_TENSAO = ?, ID_B4 = ?, ID_B5 = ?, ID_B3 = ?"
            sSQL += ", NUM_B3VALUE = ?, IDT_ADJ = ?, IDT_BLINDAGEM = ?, NUM_WM1 = ?, NUM_WM2 = ?"
            sSQL += " Where ID_LINHA = ?"

            Dim Cmd As New OleDbCommand
            With Cmd
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                If Insert Then
                    .CommandText = MathTable & Values
                    .Parameters.AddWithValue("@ID_ESTRUT", ToInteger(cboEstrut.SelectedValue))
                Else
                    .CommandText = sSQL
                End If
                ' A length typed as 12,5 is sent as 12.5. A blank field, such as a hidden Wm
                ' value, is sent as 0.
                .Parameters.AddWithValue("@NUM_COMPRLINHA", ToNumber(txt_NUM_COMPRLINHA.Text.Replace(",", ".")))
                .Parameters.AddWithValue("@ID_A2", ToInteger(cboA2.SelectedValue))
                .Parameters.AddWithValue("@ID_A3", ToInteger(cboA3.SelectedValue))
                .Parameters.AddWithValue("@ID_A4", ToInteger(cboA4.SelectedValue))
                .Parameters.AddWithValue("@ID_B8", ID_B8)
                ' Decimal values have their commas turned into dots before the
                ' invariant-culture parse in ToNumber.
                .Parameters.AddWithValue("@NUM_TENSAO", ToNumber(cboTensao.Text.Replace(",", ".")))
                .Parameters.AddWithValue("@ID_B4", ToInteger(cboB4.SelectedValue))
                .Parameters.AddWithValue("@ID_B5", ToInteger(cboB5.SelectedValue))
                .Parameters.AddWithValue("@ID_B3", ToInteger(cboB3.SelectedValue))
                .Parameters.AddWithValue("@NUM_B3VALUE", ToNumber(txt_NUM_PEB_NOTA4.Text.Replace(",", ".")))
                .Parameters.AddWithValue("@IDT_ADJ", cboIdtAdj.Text)
                .Parameters.AddWithValue("@IDT_BLINDAGEM", cboBlindagem.Text)
                .Parameters.AddWithValue("@NUM_WM1", ToNumber(txt_NUM_WM1.Text.Replace(",", ".")))
                .Parameters.AddWithValue("@NUM_WM2", ToNumber(txt_NUM_WM2.Text.Replace(",", ".")))
                If Not Insert Then
                    .Parameters.AddWithValue("@ID_LINHA", ToInteger(txt_ID_LINHA.Text))
                End If
                RowsAffectd = .ExecuteNonQuery
            End With

            ' Reads the identity generated by the insert on the same connection and writes it into
            ' the ID box. Later saves then update this row, and Delete can find it.
            If Insert And txt_ID_LINHA.Text = "" Then
                Dim DataAd As New OleDbDataAdapter("Select @@Identity", ConnApower_)
                Dim DT As New DataTable
                DataAd.Fill(DT)
                txt_ID_LINHA.Text = DT.Rows(0)(0).ToString
            End If

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao salvar os dados de linhas de telefonia e dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveReg", False, "", "suportetecnico@suporte.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Requires a loaded ID and a confirmation. It deletes by ID, then clears the fields and the ID
    ''' so the next save inserts a new row. Returns False on a missing ID, a No answer or an error.
    ''' </summary>
    Public Function DeleteReg() As Boolean

        Try
            If txt_ID_LINHA.Text = "" Then
                MsgBox("Não existe uma linha de telefonia e dados cadastrada para a estrutura. Não será possível excluir os dados...", MsgBoxStyle.Information, msgbox_Delete)
                Return False : Exit Function
            End If

            If MsgBox("Deseja realmente limpar os dados cadastrados de linha de telefonia e dados ?", MsgBoxStyle.YesNo, msgbox_Delete) = MsgBoxResult.No Then Return False : Exit Function

            Dim command As String = "Delete * From APWRSPDA_LINHAS Where ID_LINHA = ?"
            Dim RowsAffect As Integer = 0
            Dim Cmd As New OleDbCommand
            With Cmd
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                .CommandText = command
                .Parameters.AddWithValue("@ID_LINHA", ToInteger(txt_ID_LINHA.Text))
                RowsAffect = .ExecuteNonQuery
            End With

            Cmd = Nothing

            Call ClearFields(False, True)

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao excluir os dados de linhas de telefonia e dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "DeleteReg", False, "", "suportetecnico@suporte.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Nothing and blank text become 0. Otherwise the text is parsed with a dot as the decimal
    ''' point, and the Float style accepts exponents ("1e3" gives 1000) but not thousands
    ''' separators. Unparsable text throws, and SaveReg's handler logs the error and returns False.
    ''' </summary>
    Private Shared Function ToNumber(ByVal Value As Object) As Double
        Dim Text As String = Convert.ToString(Value).Trim()
        If Text = "" Then Return 0
        Return Double.Parse(Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Blank text or a Nothing SelectedValue becomes 0, and surrounding spaces are trimmed (" 7 "
    ''' gives 7). Text with a decimal point, such as "7.0", throws because the Integer style allows
    ''' only an optional sign.
    ''' </summary>
    Private Shared Function ToInteger(ByVal Value As Object) As Integer
        Dim Text As String = Convert.ToString(Value).Trim()
        If Text = "" Then Return 0
        Return Integer.Parse(Text, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
