' Edits one SPDA structure record of the current project, kept in APWRSPDA_ESTRUT with an optional
' adjacent-structure row in APWRSPDA_ESTRUTADJ, through OLE DB. Load fills the lookup tables and
' combo boxes, then caches the project's structures in Dt_ApwrSpda_Estrut. Any change to
' txt_ID_ESTRUT, whether from the ID_Estrut property at load, from a new insert or from the query
' dialog, runs GetDataReg, which copies the cached row into the controls. SaveReg validates the
' fields, inserts or updates the row, reloads the cache and then calls SaveRegAdj; DeleteReg
' removes both rows and the cached one. Other buttons hide the form so the user can pick distances
' or draw the protected area in the AutoCAD drawing.
Imports System.Data.OleDb
Imports Galravan.Library.Component
Imports JalriRa
Imports Galravan.Library.Log
Public Class frmPlanos
    ''' <summary>
    ''' Created in the constructor; every Catch block in the form reports through it.
    ''' </summary>
    Private LibraryError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' Stays Nothing until txt_ID_DENS first changes, and is then filled once and kept for the life
    ''' of the form.
    ''' </summary>
    Public Dt_ApwrSpda_Dens As DataTable = Nothing
    ''' <summary>
    ''' A second copy of the ApwrSpda_A1 rows, filled by the same adapter at load, backs
    ''' cbo_FatorLocal_Adj apart from the table behind cbo_FatorLocal.
    ''' </summary>
    Public Dt_ApwrSpda_A1_Adj As New DataTable
    Private ContinuarLimpando As Boolean = True
    ''' <summary>
    ''' Shared, so the value is common to every instance and outlives a disposed form; Load reads it
    ''' to preselect a structure.
    ''' </summary>
    Private Shared mVar_Id_Estrut As Integer
    Private Shared mVar_NameClass As String = "frmPlanos"
    ''' <summary>
    ''' ClearFields restores the city label with this text; txt_ID_DENS_TextChanged writes the same
    ''' text as a literal.
    ''' </summary>
    Private Shared TextNocidade As String = "Cidade não informada..."

    Public Sub New()
        InitializeComponent()
        LibraryError = New Galravan.Library.Log.LibraryError()
    End Sub

    ''' <summary>
    ''' Set before the form loads; Load copies a value above 0 into txt_ID_ESTRUT, which fills the
    ''' form through GetDataReg. Because the backing field is Shared, the last value set on any
    ''' instance applies.
    ''' </summary>
    Public Property ID_Estrut() As Integer
        Set(ByVal value As Integer)
            mVar_Id_Estrut = value
        End Set
        Get
            Return mVar_Id_Estrut
        End Get
    End Property

    ''' <summary>
    ''' Normalizes the value when focus leaves: text that is not numeric becomes "0", and the number
    ''' is then formatted with two decimals in the current culture, so "7" becomes "7.00" or "7,00".
    ''' The formatted text still passes IsNumeric, so later saves accept it.
    ''' </summary>
    Private Sub txt_NUM_VALORESTRUT_Leave(sender As Object, e As EventArgs) Handles txt_NUM_VALORESTRUT.Leave
        Dim Num_Valor As Double

        If Not IsNumeric(txt_NUM_VALORESTRUT.Text) _
        Then txt_NUM_VALORESTRUT.Text = "0"

        Num_Valor = CDbl(txt_NUM_VALORESTRUT.Text)

        If IsNumeric(txt_NUM_VALORESTRUT.Text) _
        Then
            txt_NUM_VALORESTRUT.Text = FormatNumber(Num_Valor, 2)
        Else
            MsgBox("Informe somente valores númericos para o campo !", MsgBoxStyle.Information, "Valor inválido")
            txt_NUM_VALORESTRUT.Text = FormatNumber("0", 2)
            txt_NUM_VALORESTRUT.Focus()
        End If
    End Sub

    Private Sub txt_NUM_VALORESTRUT_TextChanged(sender As Object, e As EventArgs) Handles txt_NUM_VALORESTRUT.TextChanged

    End Sub

    ''' <summary>
    ''' Resolves a density id into its yearly value and city. Both outputs are reset first, so
    ''' empty, non-numeric or unknown ids leave txt_ID_DENDES empty and the label at its default.
    ''' </summary>
    Private Sub txt_ID_DENS_TextChanged(sender As Object, e As EventArgs) Handles txt_ID_DENS.TextChanged

        If Dt_ApwrSpda_Dens Is Nothing Then
            Dt_ApwrSpda_Dens = New DataTable
            Dim Da_ApwrC As New OleDbDataAdapter("Select * From APWRSPDA_DENS", Component_Library.ConnApower_)
            Da_ApwrC.Fill(Dt_ApwrSpda_Dens)
            Da_ApwrC = Nothing
        End If

        txt_ID_DENDES.Text = "" : lblCidade.Text = "Cidade não informada..."
        ' The id text goes straight into the DataTable.Select filter, so only numeric text may
        ' reach the lookup below.
        If Not IsNumeric(txt_ID_DENS.Text) Then Exit Sub

        ' Only the first row with a matching ID_Dens is used.
        If Dt_ApwrSpda_Dens.Select("ID_Dens = " & txt_ID_DENS.Text).Length > 0 Then
            Dim dr As DataRow = Dt_ApwrSpda_Dens.Select("ID_Dens = " & txt_ID_DENS.Text)(0)

            ' ValidateFields requires this value to be numeric, so a structure cannot be saved
            ' until a known density id is entered.
            txt_ID_DENDES.Text = dr("NUM_DENSANO").ToString

            ' Gives a label such as "Cidade : X (UF)" built from the row's city and state columns.
            lblCidade.Text = "Cidade : " & dr("DES_CIDADE").ToString & " (" & dr("DES_UF") & ")"
        End If
    End Sub

    ''' <summary>
    ''' Any change of the key, including clearing it, reloads the form. GetDataReg clears the fields
    ''' with the key kept, so this handler does not run again from inside it.
    ''' </summary>
    Private Sub txt_ID_ESTRUT_TextChanged(sender As Object, e As EventArgs) Handles txt_ID_ESTRUT.TextChanged

        GetDataReg()
    End Sub

    Private Sub txt_NUM_QUANTPES_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_NUM_QUANTPES.KeyPress

        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txt_NUM_QUANTPES_TextChanged(sender As Object, e As EventArgs) Handles txt_NUM_QUANTPES.TextChanged

    End Sub

    ''' <summary>
    ''' Only the multiple-zone option allows a zone count; ValidateFields checks the count only in
    ''' that case, and SaveReg stores 0 for a single zone.
    ''' </summary>
    Private Sub rdoZonaMult_CheckedChanged(sender As Object, e As EventArgs) Handles rdoZonaMult.CheckedChanged

        txt_NUM_QUANTZONA.Enabled = True
    End Sub

    Private Sub rdoZonaUnica_CheckedChanged(sender As Object, e As EventArgs) Handles rdoZonaUnica.CheckedChanged

        txt_NUM_QUANTZONA.Enabled = False
    End Sub

    Private Sub cboTemAdj_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboTemAdj.SelectedValueChanged

        ' Every adjacent-structure input is disabled first, so any text other than exactly "SIM",
        ' including the "NÃO" set by ClearFields, leaves them disabled.
        txt_NUM_COMPR_ADJ.Enabled = False : txt_NUM_ALT_ADJ.Enabled = False
        txt_NUM_LARG_ADJ.Enabled = False : cbo_FatorLocal_Adj.Enabled = False

        Select Case cboTemAdj.Text
            Case "SIM"
                txt_NUM_COMPR_ADJ.Enabled = True : txt_NUM_ALT_ADJ.Enabled = True
                txt_NUM_LARG_ADJ.Enabled = True : cbo_FatorLocal_Adj.Enabled = True
        End Select
    End Sub

    Private Sub cbo_IDT_HOSP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_IDT_HOSP.KeyPress

        AutoComplete(cbo_IDT_HOSP, e, True, Nothing, False)
    End Sub

    Private Sub cbo_IDT_HOSP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_IDT_HOSP.SelectedIndexChanged

    End Sub

    Private Sub cboTemAdj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTemAdj.KeyPress
        AutoComplete(cboTemAdj, e, True, Nothing, False)
    End Sub

    Private Sub cboTemAdj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTemAdj.SelectedIndexChanged

    End Sub

    Private Sub cbo_DES_NIVELPROT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_DES_NIVELPROT.KeyPress
        AutoComplete(cbo_DES_NIVELPROT, e, True, Nothing, False)
    End Sub

    Private Sub cbo_DES_NIVELPROT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_DES_NIVELPROT.SelectedIndexChanged

    End Sub

    Private Sub cbo_SPDA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_SPDA.KeyPress

        AutoComplete(cbo_SPDA, e, True, Nothing, False)
    End Sub

    Private Sub cbo_SPDA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_SPDA.SelectedIndexChanged

    End Sub

    Private Sub cbo_DPS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_DPS.KeyPress

        AutoComplete(cbo_DPS, e, True, Nothing, False)
    End Sub

    Private Sub cbo_DPS_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbo_DPS.SelectedValueChanged

        ' Both controls are hidden first, so every other value, and a SelectedValue that is not
        ' numeric, keeps the note field hidden. Its visibility decides whether ValidateFields
        ' range-checks it.
        lblNota4.Visible = False : txt_NUM_PEB_NOTA4.Visible = False
        If IsNumeric(cbo_DPS.SelectedValue) Then

            Select Case cbo_DPS.SelectedValue

                Case 5 'NP de valores do DPS da nota 4 da norma.
                    lblNota4.Visible = True : txt_NUM_PEB_NOTA4.Visible = True
            End Select
        End If
    End Sub

    Private Sub cbo_DPS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_DPS.SelectedIndexChanged


    End Sub

    Private Sub cbo_FatorLocal_Adj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_FatorLocal_Adj.KeyPress

        AutoComplete(cbo_FatorLocal_Adj, e, True, Nothing, False)
    End Sub

    ''' <summary>
    ''' Copies the NUM_CD of the chosen ID_A1 row from the adjacent copy of the factor table into
    ''' txt_NUM_CDADJ.
    ''' </summary>
    Private Sub cbo_FatorLocal_Adj_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbo_FatorLocal_Adj.SelectedValueChanged

        If Not Dt_ApwrSpda_A1_Adj Is Nothing And IsNumeric(cbo_FatorLocal_Adj.SelectedValue) Then
            txt_NUM_CDADJ.Text = Dt_ApwrSpda_A1_Adj.Select("ID_A1 = " & cbo_FatorLocal_Adj.SelectedValue)(0)("NUM_CD").ToString
        End If
    End Sub

    Private Sub cbo_FatorLocal_Adj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_FatorLocal_Adj.SelectedIndexChanged

    End Sub

    Private Sub cbo_FatorLocal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbo_FatorLocal.KeyPress

        AutoComplete(cbo_FatorLocal, e, True, Nothing, False)
    End Sub

    Private Sub cbo_FatorLocal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_FatorLocal.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Fills txt_NUM_CD, which ValidateFields requires, from the chosen factor row. GetDataReg also
    ''' reaches this path when it sets cbo_FatorLocal.SelectedValue.
    ''' </summary>
    Private Sub cbo_FatorLocal_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbo_FatorLocal.SelectedValueChanged


        If Not Dt_ApwrSpda_A1 Is Nothing And IsNumeric(cbo_FatorLocal.SelectedValue) Then
            txt_NUM_CD.Text = Dt_ApwrSpda_A1.Select("ID_A1 = " & cbo_FatorLocal.SelectedValue)(0)("NUM_CD").ToString
        End If
    End Sub

    ''' <summary>
    ''' Opens the table lookup dialog modally, with IdForm naming the button so the dialog knows
    ''' which lookup to show. The reference is cleared once the dialog closes.
    ''' </summary>
    Private Sub btnbuscaarea_Click(sender As Object, e As EventArgs) Handles btnbuscaarea.Click
        frm_ConsultaTabela = New frmConsultaTabela : With frm_ConsultaTabela : .IdForm = "btnbuscaarea"

            .ShowDialog()

        End With

        frm_ConsultaTabela = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern as btnbuscaarea_Click, with IdForm set to "btnAdj".
    ''' </summary>
    Private Sub btnAdj_Click(sender As Object, e As EventArgs) Handles btnAdj.Click
        frm_ConsultaTabela = New frmConsultaTabela : With frm_ConsultaTabela : .IdForm = "btnAdj"

            .ShowDialog()

        End With

        frm_ConsultaTabela = Nothing
    End Sub


    Private Sub btnNroZona_Click(sender As Object, e As EventArgs) Handles btnNroZona.Click
        frm_ConsultaTabela = New frmConsultaTabela : With frm_ConsultaTabela : .IdForm = "btnNroZona"

            .ShowDialog()

        End With

        frm_ConsultaTabela = Nothing
    End Sub

    Private Sub btnH1_Click(sender As Object, e As EventArgs) Handles btnH1.Click
        frm_ConsultaTabela = New frmConsultaTabela : With frm_ConsultaTabela : .IdForm = "btnH1"

            .ShowDialog()

        End With

        frm_ConsultaTabela = Nothing
    End Sub

    ''' <summary>
    ''' Starts drawing the protected area for the saved structure. The key is passed to the drawing
    ''' command, so an unsaved record (empty, non-numeric or "0") is refused.
    ''' </summary>
    Private Sub btnArea_Click(sender As Object, e As EventArgs) Handles btnArea.Click

        Try
            If Not IsNumeric(txt_ID_ESTRUT.Text) Or txt_ID_ESTRUT.Text = "0" Then

                MsgBox("Salve os dados da estrutura primeiro !", MsgBoxStyle.Information, "Dados não salvos")
                Exit Sub
            End If

            ' Creates the three layers named in the application settings file before anything is
            ' drawn.
            ValidateLayers()
            Dim VBA As New LibraryVBA
            Dim IdEntGeometria As Autodesk.AutoCAD.DatabaseServices.ObjectId
            Dim Filled As String = ""
            Dim hdlEntGeometria As String = ""
            Dim AlEntGeometria As New ArrayList

            With VBA
                ' Item 0 of the returned list is treated as a flag that an area already exists,
                ' item 1 as that entity's ObjectId, and an optional item 2 as a handle. A Nothing
                ' result leaves Filled empty, so drawing goes ahead at once.
                AlEntGeometria = .SelectAreaProt_Spda(CInt(txt_ID_ESTRUT.Text))
            End With
            VBA = Nothing

            If Not AlEntGeometria Is Nothing Then

                Filled = AlEntGeometria(0)
                IdEntGeometria = If(AlEntGeometria(1) Is Nothing, Nothing, AlEntGeometria(1))
                If AlEntGeometria.Count > 2 Then

                    hdlEntGeometria = AlEntGeometria(2)
                End If
            End If

            ' With an existing area the user chooses: No keeps it and stops, and Yes erases it by
            ' ObjectId, and by handle when one was returned.
            If Filled <> "" Then
                If MsgBox("Já existe uma área a proteger cadastrada no desenho. " &
                          "Deseja apagar a existente para o novo desenho (Sim) " &
                          "ou manter a área atual desenhada (Não)?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                    Exit Sub
                Else

                    Dim objCad As New LibraryCad
                    With objCad

                        .EraseObjectFromObjectId(IdEntGeometria)
                        If hdlEntGeometria <> "" Then .EraseObjectFromHandle(hdlEntGeometria)
                    End With
                    objCad = Nothing
                    ' Lets the drawing process the erase before the new command is queued.
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

            ' SendStringToExecute only queues the LISP call "(DesenhaAreaProteger id)"; the
            ' trailing vbCr submits it, and it runs after this handler returns. The form is hidden
            ' so the user can work in the drawing.
            Me.Visible = False
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute("(DesenhaAreaProteger " & txt_ID_ESTRUT.Text & ")" & vbCr, True, False, False)
            giReturnDoModal_Class = 9
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de busca - " & ex.Message, _
                                          False, mVar_NameApplication, _
                                          mVar_NameOwner, _
                                          mVar_NameClass, _
                                          "BtnDist_Click", False, "", "suporte@example.com", False)
        End Try

    End Sub

    Private Sub btnDist_Click(sender As Object, e As EventArgs) Handles btnDist.Click

        Try

            Dim objCad As New LibraryCad()
            ' Both distances start at 0, so the text boxes below get 0 whenever a pick returns no
            ' distance.
            Dim CompPlano, LargPlano As Double
            CompPlano = 0 : LargPlano = 0

            ' The form is hidden so points can be picked in the drawing. It is shown again after
            ' both distances are read, or when picking fails.
            Me.Visible = False
            With objCad

                CompPlano = .GetDistanceBetweenTwoPoints("Selecione o ponto inicial e ponto final do comprimento do plano:", True)
                LargPlano = .GetDistanceBetweenTwoPoints("Selecione o ponto inicial e ponto final da largura do plano:", True)

            End With

            ' Reads the drawing's unit from a .cfg file named after the current drawing inside the
            ' current project folder under the install directory.
            Dim unidade As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & mVar_NameProjTactual & "\" & _
                                                                            mVar_NameDgwTactual & ".cfg")
            Dim convert As Integer = 1
            ' Both sides of each case are lowered, so the match ignores case. Picked lengths are
            ' divided by 100 for cm and 1000 for mm: 2500 picked in a mm drawing gives 2.5. Any
            ' other unit keeps the raw value.
            Select Case unidade.ToLower()
                Case "CM".ToLower() : convert = 100
                Case "MM".ToLower() : convert = 1000
                Case Else : convert = 1
            End Select

            ' The Double is converted to text in the current culture.
            txt_NUM_COMPR.Text = CompPlano / convert
            txt_NUM_LARG.Text = LargPlano / convert : Me.Visible = True

            objCad = Nothing : Exit Sub
        Catch ex As Exception
            Me.Visible = True
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de busca - " & ex.Message, _
                                          False, mVar_NameApplication, _
                                          mVar_NameOwner, _
                                          mVar_NameClass, _
                                          "BtnDist_Click", False, "", "suporte@example.com", False)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Call DeleteReg()

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Call SaveReg(True)
    End Sub

    Private Sub btnConsultEstrut_Click(sender As Object, e As EventArgs) Handles btnConsultEstrut.Click

        ' The query dialog lists the cached structures of the current project, so it is not opened
        ' when the cache is empty.
        If Dt_ApwrSpda_Estrut.Rows.Count <= 0 Then

            MsgBox("Não existem estruturas cadastradas para este projeto !", MsgBoxStyle.Information, "Estruturas")
            Exit Sub
        End If

        ' The dialog opens with TypeForm "estrutura" and is dropped once it closes.
        frm_Consulta = New frmConsulta

        With frm_Consulta

            .TypeForm = "estrutura" : .ShowDialog()
        End With

        frm_Consulta = Nothing

    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' Asks first and clears the key as well; clearing the key runs GetDataReg, which returns
        ' early on the empty key.
        ClearFields(True, True)
    End Sub

    Private Sub btnDescarga_Click(sender As Object, e As EventArgs) Handles btnDescarga.Click

        Try

            ' An existing frmCidade instance is reused; the reference is cleared after the dialog
            ' closes and also when an error is logged.
            If frm_Cidade Is Nothing Then frm_Cidade = New frmCidade
            frm_Cidade.TypeForm = "cidade" : frm_Cidade.ShowDialog()
            frm_Cidade = Nothing : Exit Sub

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao consultar os dados de cidades e indices - " & ex.Message, _
                                          False, mVar_NameApplication, _
                                          mVar_NameOwner, _
                                          mVar_NameClass, _
                                          "btnDesc_click", False, "", "suporte@example.com", False)
            frm_Cidade = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Moves on to the line-type form for the current structure after checking that it has a key
    ''' and after asking about zero dimensions.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click

        If txt_ID_ESTRUT.Text = "" Then

            MsgBox("Informe um plano válido primeiro ou salve os dados do plano corrente !",
                   MsgBoxStyle.Information, "Plano inválido")
            txt_DES_ESTRUT.Focus() : Exit Sub
        End If

        ' Prefixing "0" lets an empty box count as zero: "" parses as "0" and "12.5" as "012.5",
        ' which is 12.5.
        If (Double.Parse("0" & txt_NUM_COMPR.Text) = 0) Then

            If MsgBox("O comprimento informado é igual a 0 (Zero). Deseja continuar ?", MsgBoxStyle.YesNo, msgbox_CampoInvalido) = MsgBoxResult.No Then

                Exit Sub
            End If
        End If

        If (Double.Parse("0" & txt_NUM_LARG.Text) = 0) Then

            If MsgBox("A largura informada é igual a 0 (Zero). Deseja continuar ?", MsgBoxStyle.YesNo, msgbox_CampoInvalido) = MsgBoxResult.No Then

                Exit Sub
            End If
        End If

        If (Double.Parse("0" & txt_NUM_ALT.Text) = 0) Then

            If MsgBox("A altura informado é igual a 0 (Zero). Deseja continuar ?", MsgBoxStyle.YesNo, msgbox_CampoInvalido) = MsgBoxResult.No Then

                Exit Sub
            End If
        End If

        ' The form held in frm_Planos is hidden while the next form is shown modally.
        frm_Planos.Visible = False

        ' Any earlier frmTipoLinha is disposed, and a new one is created each time, so it starts
        ' with no state from a previous run.
        If Not frm_TipoLinha Is Nothing Then frm_TipoLinha.Dispose()

        frm_TipoLinha = Nothing

        If frm_TipoLinha Is Nothing Then

            frm_TipoLinha = New frmTipoLinha

        Else
        End If
        ' The structure id is passed only when the key is numeric.
        If IsNumeric(txt_ID_ESTRUT.Text) Then frm_TipoLinha.ID_Estrut = CInt(txt_ID_ESTRUT.Text)
        frm_TipoLinha.ShowDialog() : Exit Sub
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' DialogResult is set before disposing; the Disposed handler then clears frm_Planos, so
        ' the next opening creates a new instance.
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

    Private Sub frmPlanos_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        ' Clearing the reference on every dispose, whatever its cause, keeps frm_Planos from
        ' pointing at a disposed form.
        frm_Planos = Nothing
    End Sub

    ''' <summary>
    ''' Load order matters: lookup tables and combos are filled before the preselected key is set,
    ''' so the SelectedValue assignments in GetDataReg find their items.
    ''' </summary>
    Private Sub frmPlanos_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            ' Loading runs on the UI thread, so the panel and form are repainted explicitly to
            ' show the wait message before the queries block.
            pnlLoad.Visible = True : pnlLoad.Refresh()
            Me.Visible = True : Me.Refresh()
            Diretorio = GetAppInstall()
            ' ConnApower_ is opened only when it is Nothing; its state is not checked here.
            If ConnApower_ Is Nothing Then ConnApower_ = ValidateConnection("apower_")
            Dt_ApwrSpda_A1 = Nothing : Dt_ApwrSpda_A1 = New DataTable
            Dt_ApwrSpda_A1_Adj = Nothing : Dt_ApwrSpda_A1_Adj = New DataTable
            Dt_ApwrSpda_Estrut = Nothing : Dt_ApwrSpda_Estrut = New DataTable
            Dt_ApwrSpda_B2 = Nothing : Dt_ApwrSpda_B2 = New DataTable
            Dt_ApwrSpda_B7 = Nothing : Dt_ApwrSpda_B7 = New DataTable
            Dim Da_Apwr As New OleDbDataAdapter("Select * From ApwrSpda_A1", ConnApower_)
            ' One adapter fills both factor tables from the same query, giving the main and
            ' adjacent combos separate row sets.
            Da_Apwr.Fill(Dt_ApwrSpda_A1) : Da_Apwr.Fill(Dt_ApwrSpda_A1_Adj)

            ' Id_Atual is the current project id from Dratevio.cfg. The structure list is filtered
            ' by it, and new structures are stored with it.
            Id_Atual = CInt(Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & "Dratevio.cfg"))
            FillCbo_B7()
            Dt_ApwrSpda_Estrut = Nothing : Dt_ApwrSpda_Estrut = New DataTable : Da_Apwr = Nothing
            ' The project's structures are ordered by description; SaveReg later reloads this
            ' cache without the ordering.
            Da_Apwr = New OleDbDataAdapter("Select * From ApwrSpda_Estrut Where Id = " & Id_Atual & " Order By Des_Estrut ASC", Component_Library.ConnApower_)
            Da_Apwr.Fill(Dt_ApwrSpda_Estrut)

            Da_Apwr = Nothing
            Da_Apwr = New OleDbDataAdapter("Select * From ApwrSpda_B2", ConnApower_)
            Da_Apwr.Fill(Dt_ApwrSpda_B2)

            ' Rows with a non-blank DES_CLASSE get " - Classe : X" appended to DES_B2 before
            ' binding, so the SPDA combo shows the class. The change stays in memory; no update is
            ' sent back to the database.
            For Each drReg As DataRow In Dt_ApwrSpda_B2.Rows

                If drReg("DES_CLASSE").ToString.Trim <> "" Then

                    drReg.BeginEdit() : drReg("DES_B2") = drReg("DES_B2").ToString & " - Classe : " & drReg("DES_CLASSE")
                    drReg.EndEdit()
                End If
            Next

            lblLoad2.Text = "Carregando e povoando informações para consultas de dados. Aguarde..." : lblLoad2.Refresh() : Me.Refresh()

            FillCbo(cbo_FatorLocal, Dt_ApwrSpda_A1, "ID_A1", "DES_A1", False, False)
            FillCbo(cbo_FatorLocal_Adj, Dt_ApwrSpda_A1_Adj, "ID_A1", "DES_A1", False, False)
            FillCbo(cbo_SPDA, Dt_ApwrSpda_B2, "ID_B2", "DES_B2", False, False)

            ' The setting is a "|"-separated list, so "I|II" adds two levels to Dt_NivelProt and
            ' the combo. Nothing is cleared here, so items already in Dt_NivelProt stay.
            For Each ItNProt As String In My.Settings.List_NProt.Split("|"c)

                Dt_NivelProt.Add(ItNProt)
                cbo_DES_NIVELPROT.Items.Add(ItNProt)
            Next

            ' Assigning the key fires txt_ID_ESTRUT_TextChanged, which loads the stored record
            ' into the form.
            If mVar_Id_Estrut > 0 Then txt_ID_ESTRUT.Text = mVar_Id_Estrut
            ' ConnApower is a second connection, kept apart from ConnApower_; one that is not open
            ' is dropped and opened again below.
            If Not ConnApower Is Nothing Then

                If ConnApower.State <> ConnectionState.Open Then ConnApower = Nothing
            End If
            If ConnApower Is Nothing Then ConnApower = ValidateConnection("apower")

            ' Replaces "Frankling" with "Franklin" in the EleMenu and EleLeg columns of Aelebase
            ' on every load. The Like filter limits the updates to rows still holding the old
            ' spelling, so repeat loads change nothing.
            Dim cmd As New OleDbCommand

            With cmd

                .CommandType = CommandType.Text
                .Connection = ConnApower
                .CommandText = "Update Aelebase Set EleMenu = Replace(EleMenu, 'Frankling','Franklin') where EleMenu Like '%Frankling%'"
                .ExecuteNonQuery()
                .CommandText = "Update Aelebase Set EleLeg = Replace(EleLeg, 'Frankling','Franklin') where EleLeg Like '%Frankling%'"
                .ExecuteNonQuery()

            End With
            cmd = Nothing
            ' Ensures the default SPDA layer; the result is not checked, because that method
            ' returns False instead of throwing.
            GALRAVAN_ValidateLayers() : Exit Sub
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar as informações do campo - " & ex.Message, _
                                          False, mVar_NameApplication, _
                                          mVar_NameOwner, _
                                          mVar_NameClass, _
                                          "OpenConn", False, "", "suporte@example.com", False)
        Finally

            ' Runs on success and on error, so the loading panel never stays on screen.
            pnlLoad.Visible = False : Me.Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' With MsgConfirm True the user is asked first and No leaves the fields untouched; with
    ''' MsgConfirm False they are cleared without asking. ClearId False keeps the structure key,
    ''' so the record can still be updated.
    ''' </summary>
    Private Sub ClearFields(Optional MsgConfirm As Boolean = False, Optional ClearId As Boolean = True)

        If MsgConfirm Then

            If MsgBox("Limpar todos os campos do formulário ?", MsgBoxStyle.YesNo, "Limpar campos") = MsgBoxResult.No Then Exit Sub
        End If
        txt_DES_ESTRUT.Text = ""
        txt_NUM_COMPR.Text = "" : txt_NUM_LARG.Text = "" : txt_NUM_ALT.Text = ""
        txt_NUM_COMPR_ADJ.Text = "" : txt_NUM_LARG_ADJ.Text = "" : txt_NUM_ALT_ADJ.Text = ""
        ' The zone count is cleared only in multiple-zone mode; in single-zone mode the box is
        ' disabled and its text is ignored on save.
        If rdoZonaMult.Checked Then txt_NUM_QUANTZONA.Text = ""
        txt_NUM_VALORESTRUT.Text = "" : txt_NUM_QUANTPES.Text = ""
        txt_DES_ESTRUT.Focus()
        ' The adjacent key is cleared even when ClearId is False, so GetDataReg starts with no
        ' adjacent key, and SaveRegAdj inserts unless an adjacent row is read back.
        txt_ID_ESTRUTADJ.Text = ""
        If ClearId Then txt_ID_ESTRUT.Text = ""
        ' Clearing txt_ID_DENS fires its TextChanged handler, which also empties txt_ID_DENDES.
        ' Combo selections other than cboTemAdj, and the DPS note value, are left as they are.
        cboTemAdj.Text = "NÃO" : txt_ID_DENS.Text = "" : lblCidade.Text = TextNocidade

    End Sub

    ''' <summary>
    ''' Checks the three adjacent dimensions in the order length, height, width; the first one that
    ''' is not numeric gets focus and False is returned.
    ''' </summary>
    Public Function ValidateFieldsAdj() As Boolean

        If Not IsNumeric(txt_NUM_COMPR_ADJ.Text) Then
            MsgBox("Informe o comprimento da estrutura adjacente !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_COMPR_ADJ.Focus()
            Return False
        End If

        If Not IsNumeric(txt_NUM_ALT_ADJ.Text) Then
            MsgBox("Informe a altura da estrutura adjacente !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_ALT_ADJ.Focus()
            Return False
        End If

        If Not IsNumeric(txt_NUM_LARG_ADJ.Text) Then
            MsgBox("Informe a largura da estrutura adjacente !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_LARG_ADJ.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks the fields in a fixed order and focuses the first bad one. Optional numeric boxes are
    ''' defaulted to "0" in place rather than rejected.
    ''' </summary>
    Public Function ValidateFields() As Boolean

        If txt_DES_ESTRUT.Text = "" Then
            MsgBox("Informe a descrição da estrutura a ser salva primeiro !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_DES_ESTRUT.Focus()
            Return False
        End If

        ' Empty main dimensions become "0", so only text that is not numeric fails the checks
        ' below.
        If txt_NUM_COMPR.Text = "" Then txt_NUM_COMPR.Text = "0"
        If txt_NUM_LARG.Text = "" Then txt_NUM_LARG.Text = "0"
        If txt_NUM_ALT.Text = "" Then txt_NUM_ALT.Text = "0"

        If Not IsNumeric(txt_NUM_COMPR.Text) Then
            MsgBox("Informe o comprimento da estrutura !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_COMPR.Focus()
            Return False
        End If

        If Not IsNumeric(txt_NUM_ALT.Text) Then
            MsgBox("Informe a altura da estrutura !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_ALT.Focus()
            Return False
        End If

        If Not IsNumeric(txt_NUM_LARG.Text) Then
            MsgBox("Informe a largura da estrutura !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_LARG.Focus()
            Return False
        End If

        If cboTemAdj.Text = "SIM" Then

            If Not IsNumeric(txt_NUM_COMPR_ADJ.Text) Then
                MsgBox("Informe o comprimento da estrutura adjacente !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_COMPR_ADJ.Focus()
                Return False
            End If

            If Not IsNumeric(txt_NUM_ALT_ADJ.Text) Then
                MsgBox("Informe a altura da estrutura adjacente !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_ALT_ADJ.Focus()
                Return False
            End If

            If Not IsNumeric(txt_NUM_LARG_ADJ.Text) Then
                MsgBox("Informe a largura da estrutura adjacente !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_LARG_ADJ.Focus()
                Return False
            End If
        End If

        ' Filled by the density lookup from txt_ID_DENS, so an unknown density id blocks the save.
        If Not IsNumeric(txt_ID_DENDES.Text) Then
            MsgBox("Informe o campo densidade da descarga !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_ID_DENDES.Focus()
            Return False
        End If

        ' Filled by choosing a location factor, so the message points focus at the factor combo
        ' rather than at the text box.
        If Not IsNumeric(txt_NUM_CD.Text) Then
            MsgBox("Informe o fator de localização da estrutura !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            cbo_FatorLocal.Focus()
            Return False
        End If

        If rdoZonaMult.Checked And Not IsNumeric(txt_NUM_QUANTZONA.Text) Then

            MsgBox("Informe a quantidade de zonas que estão relacionadas à estrutura !", MsgBoxStyle.Information, msgbox_CampoInvalido)
            txt_NUM_QUANTZONA.Focus()
            Return False
        End If
        If Not IsNumeric(txt_NUM_VALORESTRUT.Text) Then txt_NUM_VALORESTRUT.Text = "0"
        If Not IsNumeric(txt_NUM_QUANTPES.Text) Then txt_NUM_QUANTPES.Text = "0"

        ' Visible only when cbo_DPS has value 5. The range is inclusive: 0.001 and 0.005 pass,
        ' while 0.0051 and 0.0009 fail. Parsing uses the current culture.
        If txt_NUM_PEB_NOTA4.Visible Then

            If Not IsNumeric(txt_NUM_PEB_NOTA4.Text) Then

                MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_PEB_NOTA4.Focus()
                Return False
            End If

            If Decimal.Parse(txt_NUM_PEB_NOTA4.Text) < 0.001 Or Decimal.Parse(txt_NUM_PEB_NOTA4.Text) > 0.005 Then

                MsgBox("Informe um valor válido do DPS no intervalo 0.001 - 0.005 !", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_NUM_PEB_NOTA4.Focus()
                Return False
            End If

        End If

        Return True
    End Function
    ''' <summary>
    ''' Deletes the structure row, and its adjacent row when the form shows "SIM", on ConnApower_
    ''' after a confirmation. The cached row is then removed and the form cleared.
    ''' </summary>
    Public Function DeleteReg() As Boolean

        Try

            If txt_ID_ESTRUT.Text = "" Then

                MsgBox("Informe uma estrutura válida do projeto primeiro !", MsgBoxStyle.Information, "Estrutura inválida")
                btnConsultEstrut.Focus() : DeleteReg = False : Exit Function
            End If

            If MsgBox("Deseja realmente EXCLUIR a estrutura selecionada - " & txt_DES_ESTRUT.Text & " ?" & vbCr & _
                      "Atenção : Ao excluir o registro, não será mais possível a sua visualização...", MsgBoxStyle.YesNo, "Exclusão de registros") = MsgBoxResult.No Then

                DeleteReg = False : Exit Function
            End If
            ' The adjacent flag is read before any delete runs and before ClearFields resets the
            ' combo to "NÃO".
            Dim Idt_TemAdj As String = cboTemAdj.Text

            Dim cmd As New OleDbCommand

            With cmd

                ' The key is passed as an OLE DB positional parameter.
                .CommandText = "Delete * From ApwrSPDA_Estrut Where Id_Estrut = ?"
                .CommandType = CommandType.Text
                .Connection = ConnApower_
                .Parameters.AddWithValue("@ID_ESTRUT", CInt(txt_ID_ESTRUT.Text))
                .ExecuteNonQuery()
            End With

            If Idt_TemAdj = "SIM" Then

                With cmd

                    ' The same command object is reused, so the structure key parameter is cleared
                    ' before the adjacent key is bound.
                    .Parameters.Clear()
                    .CommandText = "Delete * From APWRSPDA_ESTRUTADJ Where ID_EstrutAdj = ?"
                    .Parameters.AddWithValue("@ID_ESTRUTADJ", CInt(txt_ID_ESTRUTADJ.Text))
                    .ExecuteNonQuery()
                End With
            End If

            If Not Dt_ApwrSpda_Estrut Is Nothing Then

                If Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & txt_ID_ESTRUT.Text).Length > 0 Then

                    Dim dr As DataRow = Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & txt_ID_ESTRUT.Text)(0)
                    ' Marks the cached row as deleted, so later Select calls on the cache, such as
                    ' in GetDataReg, no longer find it.
                    dr.Delete()
                End If

                ' Clearing the key runs GetDataReg, which returns early on the empty key.
                ClearFields(False, True) : txt_DES_ESTRUT.Focus()
            End If
            cmd = Nothing : Return True
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing, "Restrição de exclusão - " & ex.Message, _
                                          False, mVar_NameApplication, _
                                          mVar_NameOwner, _
                                          mVar_NameClass, _
                                          "DeleteReg", False, "", "suporte@example.com", False)

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns False when validation fails, when the user answers No (asked only if IsMsg is True),
    ''' or when an exception is logged. An empty key means insert; otherwise the row with that key
    ''' is updated.
    ''' </summary>
    Public Function SaveReg(Optional IsMsg As Boolean = True) As Boolean

        Try

            Dim IsInsert As Boolean = False

            If Not ValidateFields() Then Return False
            If cboTemAdj.Text = "SIM" Then If Not ValidateFieldsAdj() Then Return False

            If IsMsg Then

                If MsgBox("Deseja salvar os dados relacionados a estrutura " & txt_DES_ESTRUT.Text & " ?", MsgBoxStyle.YesNo, msgbox_Salvar) = MsgBoxResult.No Then Return False
            End If

            If txt_ID_ESTRUT.Text = "" Then IsInsert = True

            ' Commas become periods and single quotes become "´" in the description, so "Bloco A,
            ' 'N'" is stored as "Bloco A. ´N´".
            Dim str_DesEstrut As String = txt_DES_ESTRUT.Text.Replace(",", ".").Replace("'", "´")
            ' Id_Dens holds the yearly density value from txt_ID_DENDES, and Hos (set below) holds
            ' the density id from txt_ID_DENS; they go to ID_DENDES and ID_DENS. A zone count left
            ' empty parses as "0".
            Dim Com_Estrut As Double = CDbl(txt_NUM_COMPR.Text), Alt_Estrut As Double = CDbl(txt_NUM_ALT.Text), Larg_Estrut As Double = CDbl(txt_NUM_LARG.Text), Id_Dens As Single = CSng(txt_ID_DENDES.Text), QtdZona_Estrut As Integer = Integer.Parse("0" & txt_NUM_QUANTZONA.Text), Hos As Integer = 0, NumValEstrut As Decimal = 0
            ' DES_NIVELPROT is stored as the DES_CLASSE of the selected SPDA row, not the text of
            ' cbo_DES_NIVELPROT; it stays "I" when no row matches.
            Dim NP As String = "I" : If Dt_ApwrSpda_B2.Select("ID_B2 = " & cbo_SPDA.SelectedValue).Length > 0 Then NP = Dt_ApwrSpda_B2.Select("ID_B2 = " & cbo_SPDA.SelectedValue)(0)("DES_CLASSE")
            ' A single zone is stored as 0, which GetDataReg maps back to the single-zone option.
            If rdoZonaUnica.Checked Then QtdZona_Estrut = 0
            Hos = CInt("0" & txt_ID_DENS.Text) : NumValEstrut = CDec(txt_NUM_VALORESTRUT.Text)
            Dim QtdPes As Double = CDbl(txt_NUM_QUANTPES.Text)
            ' A note value that is not numeric, including one left in the hidden box, is stored as
            ' 0.
            Dim NumDpsNota4 As Decimal = If(IsNumeric(txt_NUM_PEB_NOTA4.Text), CDec(txt_NUM_PEB_NOTA4.Text), 0D)

            Dim sSQL1, sSql2 As String
            ' The insert lists 17 columns, starting with the project id, and has 17 placeholders.
            ' The update has 16 assignments plus the key in its Where clause.
            sSQL1 = "Insert Into APWRSPDA_ESTRUT (ID, DES_ESTRUT, NUM_COMPR, NUM_ALT, NUM_LARG, IDT_ADJA, ID_DENDES, ID_FATORLOCAL, NUM_QUANTZONA, IDT_HOSP, NUM_VALORESTRUT, DES_NIVELPROT, NUM_QUANTPES,"
            sSQL1 &= " ID_SPDA, ID_DPS, NUM_DPSNOTA4, ID_DENS) "
            sSql2 = " Values (?, ?, ?, ?, ?, ?, ?, ?, ?,"

            sSql2 += "?, ?, ?, ?, "
            sSql2 += "?, ?, ?, ?)"

            Dim update As String = "Update APWRSPDA_ESTRUT Set DES_ESTRUT = ?, NUM_COMPR = ?, NUM_ALT = ?, NUM_LARG = ?, IDT_ADJA = ?, "

            update &= " ID_DENDES = ?, ID_FATORLOCAL = ?, NUM_QUANTZONA = ?,"
            update &= " IDT_HOSP = ?, NUM_VALORESTRUT = ?, DES_NIVELPROT = ?, NUM_QUANTPES = ?"
            update &= ", ID_SPDA = ?, ID_DPS = ?, NUM_DPSNOTA4 = ?, Id_Dens = ?"
            update &= " Where ID_ESTRUT = ?"

            Dim cmd As New OleDbCommand, qtdReg As Integer

            With cmd

                .Connection = ConnApower_ : .CommandType = CommandType.Text
                If IsInsert Then

                    .CommandText = sSQL1 & sSql2
                Else
                    .CommandText = update
                End If

                ' OLE DB binds "?" placeholders by position, so parameters must be added in
                ' exactly the column order above; the names are only labels. The project id comes
                ' first for an insert, and the key comes last for an update.
                If IsInsert Then .Parameters.AddWithValue("@ID", Id_Atual)
                .Parameters.AddWithValue("@DES_ESTRUT", str_DesEstrut)
                .Parameters.AddWithValue("@NUM_COMPR", Com_Estrut)
                .Parameters.AddWithValue("@NUM_ALT", Alt_Estrut)
                .Parameters.AddWithValue("@NUM_LARG", Larg_Estrut)
                .Parameters.AddWithValue("@IDT_ADJA", cboTemAdj.Text)
                .Parameters.AddWithValue("@ID_DENDES", Id_Dens)
                .Parameters.AddWithValue("@ID_FATORLOCAL", cbo_FatorLocal.SelectedValue)
                .Parameters.AddWithValue("@NUM_QUANTZONA", QtdZona_Estrut)
                .Parameters.AddWithValue("@IDT_HOSP", cbo_IDT_HOSP.Text)
                .Parameters.AddWithValue("@NUM_VALORESTRUT", NumValEstrut)
                .Parameters.AddWithValue("@DES_NIVELPROT", NP)
                .Parameters.AddWithValue("@NUM_QUANTPES", QtdPes)
                .Parameters.AddWithValue("@ID_SPDA", cbo_SPDA.SelectedValue)
                .Parameters.AddWithValue("@ID_DPS", cbo_DPS.SelectedValue)
                .Parameters.AddWithValue("@NUM_DPSNOTA4", NumDpsNota4)
                .Parameters.AddWithValue("@ID_DENS", Hos)
                If Not IsInsert Then .Parameters.AddWithValue("@ID_ESTRUT", CInt(txt_ID_ESTRUT.Text))

                qtdReg = .ExecuteNonQuery()
            End With

            cmd = Nothing

            ' The cache is reloaded after both inserts and updates, so later calls to GetDataReg
            ' see the saved values.
            Dt_ApwrSpda_Estrut = Nothing : Dt_ApwrSpda_Estrut = New DataTable
            Dim Da_ApwrC As New OleDbDataAdapter("Select * From ApwrSpda_Estrut Where Id = " & Id_Atual, ConnApower_)
            Da_ApwrC.Fill(Dt_ApwrSpda_Estrut)

            If Dt_ApwrSpda_Estrut.Rows.Count > 0 And txt_ID_ESTRUT.Text = "" Then

                ' The new key is taken from the last row of the reloaded table. Assigning it fires
                ' txt_ID_ESTRUT_TextChanged, which runs GetDataReg and refills the whole form from
                ' that row.
                ' GetDataReg clears the adjacent fields, and a new structure has no adjacent row to
                ' read back yet, so the values typed are kept for SaveRegAdj below.
                Dim Adj() As String = {txt_NUM_COMPR_ADJ.Text, txt_NUM_LARG_ADJ.Text, txt_NUM_ALT_ADJ.Text}
                txt_ID_ESTRUT.Text = Dt_ApwrSpda_Estrut.Rows(Dt_ApwrSpda_Estrut.Rows.Count - 1)("ID_ESTRUT")
                txt_NUM_COMPR_ADJ.Text = Adj(0) : txt_NUM_LARG_ADJ.Text = Adj(1) : txt_NUM_ALT_ADJ.Text = Adj(2)
            End If

            ' SaveRegAdj runs only for "SIM", and SaveReg returns True whatever SaveRegAdj
            ' returns.
            If cboTemAdj.Text = "SIM" Then SaveRegAdj() : Return True
            Return True
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing, ex.Message, _
                                          False, mVar_NameApplication, _
                                          mVar_NameOwner, _
                                          mVar_NameClass, _
                                          "SaveReg", False, "", "suporte@example.com", False)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Writes the adjacent-structure row for the current key: an insert when txt_ID_ESTRUTADJ is
    ''' empty, otherwise an update of that row.
    ''' </summary>
    Public Function SaveRegAdj() As Boolean

        Try

            Dim cmd As New OleDbCommand, IsInsert As Boolean = True, qtdReg As Integer

            If txt_ID_ESTRUTADJ.Text <> "" Then IsInsert = False

            Dim sSql1 As String = "Insert Into APWRSPDA_ESTRUTADJ (DES_ESTRUTADJ, ID_ESTRUT, NUM_COMPRADJ, NUM_LARGADJ, NUM_ALTADJ, ID_A1) "
            ' DES_ESTRUTADJ is always inserted as an empty literal, so the insert binds five
            ' parameters: the structure key, three dimensions and ID_A1.
            Dim sSql2 As String = " Values ('', ?, ?, ?,"

            sSql2 += "?,?)"

            Dim sSqlUp As String = "Update APWRSPDA_ESTRUTADJ SET NUM_COMPRADJ = ?, NUM_LARGADJ = ?, NUM_ALTADJ = ?, ID_A1 = ?"
            sSqlUp += " WHERE ID_ESTRUTADJ = ?"

            With cmd
                .Connection = ConnApower_
                If IsInsert Then
                    .CommandText = sSql1 & sSql2
                    ' The structure key is added first only for an insert, to match its
                    ' placeholder order; the update adds its own key last.
                    .Parameters.AddWithValue("@ID_ESTRUT", CInt(txt_ID_ESTRUT.Text))
                Else
                    .CommandText = sSqlUp : End If

                .Parameters.AddWithValue("@NUM_COMPRADJ", CDbl(txt_NUM_COMPR_ADJ.Text))
                .Parameters.AddWithValue("@NUM_LARGADJ", CDbl(txt_NUM_LARG_ADJ.Text))
                .Parameters.AddWithValue("@NUM_ALTADJ", CDbl(txt_NUM_ALT_ADJ.Text))
                .Parameters.AddWithValue("@ID_A1", cbo_FatorLocal_Adj.SelectedValue)
                If Not IsInsert Then .Parameters.AddWithValue("@ID_ESTRUTADJ", CInt(txt_ID_ESTRUTADJ.Text))

                .CommandType = CommandType.Text
                qtdReg = .ExecuteNonQuery()
            End With

            If IsInsert Then

                ' "Select @@Identity" on the same connection returns the autonumber of the last
                ' insert on it. Storing that value makes the next save update this row instead of
                ' inserting another.
                Dim da As New OleDbDataAdapter("Select @@Identity", ConnApower_)
                Dim dt As New DataTable : da.Fill(dt)
                txt_ID_ESTRUTADJ.Text = dt.Rows(0)(0).ToString
            End If

            cmd = Nothing : Return True
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing, ex.Message, _
                                          False, mVar_NameApplication, _
                                          mVar_NameOwner, _
                                          mVar_NameClass, _
                                          "SaveRegAdj", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns False for an empty key, a missing cache or no cached row, leaving the fields cleared
    ''' but the key kept. Setting several controls here fires their handlers, which fill the
    ''' dependent fields.
    ''' </summary>
    Public Function GetDataReg() As Boolean

        Try

            ClearFields(False, False)
            If txt_ID_ESTRUT.Text = "" Then Return False

            If Dt_ApwrSpda_Estrut Is Nothing Then Return False
            If Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & txt_ID_ESTRUT.Text).Length <= 0 Then Return False

            Dim dr As DataRow = Dt_ApwrSpda_Estrut.Select("ID_ESTRUT = " & txt_ID_ESTRUT.Text)(0)

            txt_DES_ESTRUT.Text = dr("DES_ESTRUT").ToString : txt_NUM_COMPR.Text = dr("NUM_COMPR").ToString
            txt_NUM_ALT.Text = dr("NUM_ALT").ToString : txt_NUM_LARG.Text = dr("NUM_LARG").ToString
            ' Setting the adjacent flag enables the adjacent inputs, and setting txt_ID_DENS
            ' reruns the density lookup. The stored ID_DENDES assigned next therefore overrides
            ' the value that lookup wrote.
            cboTemAdj.Text = dr("IDT_ADJA").ToString : txt_ID_DENS.Text = dr("ID_DENS").ToString
            txt_ID_DENDES.Text = dr("ID_DENDES").ToString

            ' Setting the factor fires its SelectedValueChanged handler, which fills txt_NUM_CD.
            cbo_FatorLocal.SelectedValue = dr("ID_FATORLOCAL")

            ' A stored count of "0" selects single zone; any other value selects multiple zones
            ' and shows the count.
            If dr("NUM_QUANTZONA").ToString = "0" Then
                rdoZonaUnica.Checked = True
            Else

                rdoZonaMult.Checked = True : txt_NUM_QUANTZONA.Text = dr("NUM_QUANTZONA").ToString
            End If

            cbo_IDT_HOSP.Text = dr("IDT_HOSP").ToString
            ' Prefixing "0" lets an empty value format as 0.00, and "1500" becomes "01500", which
            ' is 1,500.00 in a culture that groups digits this way.
            txt_NUM_VALORESTRUT.Text = FormatNumber("0" & dr("NUM_VALORESTRUT").ToString, 2) : cbo_DES_NIVELPROT.Text = dr("DES_NIVELPROT")
            txt_NUM_QUANTPES.Text = dr("NUM_QUANTPES") : cbo_SPDA.SelectedValue = dr("ID_SPDA")

            If cboTemAdj.Text = "SIM" Then

                ' The adjacent row is read from the database each time rather than cached; only
                ' the first row for this structure is used.
                Dim Da_ApwrC As New OleDbDataAdapter("Select * From APWRSPDA_ESTRUTADJ Where Id_Estrut = ?", Component_Library.ConnApower_)
                Da_ApwrC.SelectCommand.Parameters.AddWithValue("@ID_ESTRUT", CInt(txt_ID_ESTRUT.Text))
                Dim Dt_ApwrC As New DataTable
                Da_ApwrC.Fill(Dt_ApwrC)

                If Dt_ApwrC.Rows.Count > 0 Then

                    txt_ID_ESTRUTADJ.Text = Dt_ApwrC.Rows(0)("ID_ESTRUTADJ").ToString
                    txt_NUM_COMPR_ADJ.Text = Dt_ApwrC.Rows(0)("NUM_COMPRADJ").ToString
                    txt_NUM_LARG_ADJ.Text = Dt_ApwrC.Rows(0)("NUM_LARGADJ").ToString
                    txt_NUM_ALT_ADJ.Text = Dt_ApwrC.Rows(0)("NUM_ALTADJ").ToString
                    cbo_FatorLocal_Adj.SelectedValue = Dt_ApwrC.Rows(0)("ID_A1")
                End If
            End If

            ' The DPS choice is set last, and its handler then decides whether the note field is
            ' shown.
            cbo_DPS.SelectedValue = dr("ID_DPS") : txt_NUM_PEB_NOTA4.Text = dr("NUM_DPSNOTA4").ToString
            Return True
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing, "Restrição de consulta de registro - " & ex.Message, _
                                         False, mVar_NameApplication, _
                                         mVar_NameOwner, _
                                         mVar_NameClass, _
                                         "GetDataReg", False, "", "suporte@example.com", False)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Queries ApwrSpda_B7 only when the table is Nothing or empty; Load hands it a new empty
    ''' table, so each load queries again before cbo_DPS is bound to ID_B7 and DES_NP.
    ''' </summary>
    Public Function FillCbo_B7()

        Dim MustLoad As Boolean = False

        If Dt_ApwrSpda_B7 Is Nothing Then

            Dt_ApwrSpda_B7 = New DataTable : MustLoad = True
        End If

        If Dt_ApwrSpda_B7.Rows.Count <= 0 Then MustLoad = True
        If MustLoad Then

            Dim Da_ApwrC As New OleDbDataAdapter("Select * From ApwrSpda_B7", ConnApower_)
            Da_ApwrC.Fill(Dt_ApwrSpda_B7)
        End If

        FillCbo(cbo_DPS, Dt_ApwrSpda_B7, "ID_B7", "DES_NP", False, False)

        Return True
    End Function

    ''' <summary>
    ''' Ensures the default SPDA layer named in the settings. Any exception returns False without
    ''' logging.
    ''' </summary>
    Public Function GALRAVAN_ValidateLayers()

        Try

            Dim str_LayName As String = My.Settings.SPDA_LayDefault
            Dim qtdColor As String = ""
            Dim i As Object = 0

            Dim bllLay As New JalriRa.AeleLayBLL
            Dim o_cad As New LibraryCad()

            'Cria a Layer caso não exista.
            If str_LayName <> "" Then

                With bllLay

                    .CODLAY = str_LayName

                    Dim tblLayer As New DataTable

                    tblLayer = .S_sp_AeleBase_CodLay()

                    If tblLayer.Rows.Count > 0 Then

                        ' qtdColor receives the layer name from the _LAYNOME column and i the
                        ' color from _LAYCOR. When no row is found they stay "" and 0, and the
                        ' layer call below still runs with them.
                        qtdColor = tblLayer.Rows(0)(._LAYNOME).ToString
                        i = tblLayer.Rows(0)(._LAYCOR).ToString

                    End If
                End With

                o_cad.CreateAndAssignALayer(qtdColor, i, True)
            End If

            bllLay = Nothing
            o_cad = Nothing

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates the three layers whose names and colors are read from the SPDA section of the
    ''' application settings file, in the order VisA, VisE, Vis. The method has no Try, so errors
    ''' reach the caller, such as the Catch block in btnArea_Click.
    ''' </summary>
    Public Function ValidateLayers()

        Dim o_cad As New LibraryCad()

        'Cria a Layer caso não exista.
        Dim i As String
        Dim str_LayName As String

        Dim str_PathApp As String = GetAppInstall()

        str_LayName = Galravan_GetCfg("SPDA", "LayerNameVisA", str_PathApp & My.Settings.File_IniApp)
        i = Galravan_GetCfg("SPDA", "LayerColorVisA", str_PathApp & My.Settings.File_IniApp)
        o_cad.CreateAndAssignALayer(str_LayName, i, True)

        str_LayName = Galravan_GetCfg("SPDA", "LayerNameVisE", str_PathApp & My.Settings.File_IniApp)
        i = Galravan_GetCfg("SPDA", "LayerColorVisE", str_PathApp & My.Settings.File_IniApp)
        o_cad.CreateAndAssignALayer(str_LayName, i, True)

        str_LayName = Galravan_GetCfg("SPDA", "LayerNameVis", str_PathApp & My.Settings.File_IniApp)
        i = Galravan_GetCfg("SPDA", "LayerColorVis", str_PathApp & My.Settings.File_IniApp)
        o_cad.CreateAndAssignALayer(str_LayName, i, True)
        o_cad = Nothing
        Return True
    End Function
End Class
