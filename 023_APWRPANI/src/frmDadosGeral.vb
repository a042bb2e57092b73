' Edits the APARGERAL plan records that belong to the current project, whose id and related
' settings are read from DrateVio.cfg when the form loads. Load binds the combos and the plan list
' to shared tables declared outside this class. Choosing a plan puts its code into txtCodProj, and
' that box's TextChanged handler drives the rest: an empty code clears the form for a new record,
' and any other code loads the row through BuscaDados. SaveRegistro validates the fields, inserts
' or updates through positional OLE DB parameters, then rebuilds this form's list and the plan
' combo on frm_Calculo. ExcluirRegistro deletes by plan code and rebuilds the same lists, and
' every combo except cboIndice copies its selected code into a label when its selection changes.
Imports System.Data.OleDb
Imports Galravan.Library.Component
Friend Class frmDadosGeral
    Inherits System.Windows.Forms.Form
    Dim PathAPWR As String
    Dim PathGalravan, PathDraw, PathGalravanMDB As String
    ''' <summary>
    ''' Project id read from the cfg file; each reload of the plan list filters APARGERAL by Id
    ''' equal to this value, and new rows are stored with it.
    ''' </summary>
    Dim IDTactual As Short
    Dim NPagTactual As Short
    Dim ProjTactual, DrawTactual As String
    Dim DrawAnt, DrawProx As String
    Dim NPagAnterior, NPagProximo As Short
    Dim CodPagAnterior, CodPagProximo As Short
    Dim RsProj As New DataTable
    Dim RsGeral As New DataTable
    Public Nd As Double
    Public Ng As Double
    Public Ae As Double
    Public Nc As Double
    ''' <summary>
    ''' These receive the first value selected in the combos during Load.
    ''' </summary>
    Dim TLoc, TConstr, TTipo, TCont, TTop, TNivel, TIndice As String

    ''' <summary>
    ''' Reads the cfg settings first, then binds each combo and selects its first item, which raises
    ''' that combo's SelectedIndexChanged handler so its label is filled. FatorNivel runs at the end
    ''' to set lblNivel from whatever cboNivel ended up selecting.
    ''' </summary>
    Private Sub frmDadosGeral_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblNivel.Text = "Não definido"
        PathAPWR = GALRAVAN_Library.GetAppInstall()
        ' PathGalravan must be set before GetFieldsProject_Atual, which builds the cfg file path
        ' from it.
        PathGalravan = GALRAVAN_Library.GetAppInstall()
        Me.GetFieldsProject_Atual()

        Dim LibComp As New LibraryComponent

        With LibComp

            ' Bindings are dropped first because the Items collection of a data-bound list cannot
            ' be modified; Items.Clear on lstPlano would throw while its DataSource is still set.
            cboTipo.DataSource = Nothing
            cboConstr.DataSource = Nothing
            cboCont.DataSource = Nothing
            cboLoc.DataSource = Nothing
            cboTop.DataSource = Nothing
            cboIndice.DataSource = Nothing
            cboNivel.DataSource = Nothing
            lstPlano.DataSource = Nothing
            lstPlano.Items.Clear()

            .FillCombo(cboTipo, Dt_APARDESCOCUP1, "DESCRICAO", "COD_DESC", False, True)
            ' Index 0 is selected only when the table gave rows, which avoids an out-of-range
            ' index on an empty list; with no rows TTipo keeps its previous value.
            If cboTipo.Items.Count > 0 Then
                cboTipo.SelectedIndex = 0
                TTipo = cboTipo.SelectedValue
            End If

            .FillCombo(cboConstr, Dt_APARDESCOCUP2, "DESCRICAO", "COD_DESC", False, True)
            If cboConstr.Items.Count > 0 Then
                cboConstr.SelectedIndex = 0
                TConstr = cboConstr.SelectedValue
            End If

            .FillCombo(cboCont, Dt_APARDESCOCUP3, "DESCRICAO", "COD_DESC", False, True)
            If cboCont.Items.Count > 0 Then
                cboCont.SelectedIndex = 0
                TCont = cboCont.SelectedValue
            End If

            .FillCombo(cboLoc, Dt_APARDESCOCUP4, "DESCRICAO", "COD_DESC", False, True)
            If cboLoc.Items.Count > 0 Then
                cboLoc.SelectedIndex = 0
                TLoc = cboLoc.SelectedValue
            End If

            .FillCombo(cboTop, Dt_APARDESCOCUP5, "DESCRICAO", "COD_DESC", False, True)
            If cboTop.Items.Count > 0 Then
                cboTop.SelectedIndex = 0
                TTop = cboTop.SelectedValue
            End If

            ' cboIndice uses IND_CER as both shown text and value, so its Text and SelectedValue
            ' hold the same string; SaveRegistro and BuscaDados work with its Text.
            .FillCombo(cboIndice, Dt_APARINDICE, "IND_CER", "IND_CER", False, False)
            If cboIndice.Items.Count > 0 Then
                cboIndice.SelectedIndex = 0
                TNivel = cboIndice.SelectedValue
            End If

            .FillCombo(cboNivel, Dt_APARNIVEL1, "TIPO", "COD_NIVEL", False, True)
            If cboNivel.Items.Count > 0 Then
                cboNivel.SelectedIndex = 0
                TIndice = cboNivel.SelectedValue
            End If

            ' lstPlano shows NOMEPLANO and carries CODPLANO as its value;
            ' lstPlano_SelectedIndexChanged only acts when that value is numeric.
            .FillListBox(lstPlano, Dt_APARGERAL, "NOMEPLANO", "CODPLANO", False)
        End With
        
        FatorNivel()
    End Sub
    ''' <summary>
    ''' Saves through a DataSet and an OleDbCommandBuilder: the table schema is loaded so the
    ''' builder can generate INSERT or UPDATE commands, the form values are copied into a new or
    ''' existing row, and Update writes it back. Any error jumps to CatchEx. The result is True or
    ''' False, returned as Object.
    ''' </summary>
    Public Function SaveRegistro_Anterior()
        On Error GoTo CatchEx
        Dim RsT As OleDbDataAdapter
        Dim oRwD As DataRow
        Dim lDatSet As DataSet
        Dim lDt As DataTable
        Dim newplano As Boolean

        ' An empty plan code means a new record; otherwise the record shown is edited. Answering
        ' No exits without saving, and the function returns Nothing.
        If txtCodProj.Text = "" Then
            If MsgBox("Salvar dados do novo registro ?", MsgBoxStyle.YesNo, "Salvar") = vbNo Then Exit Function
            newplano = True
        Else
            If MsgBox("Editar dados do registro ?", MsgBoxStyle.YesNo, "Editar") = vbNo Then Exit Function
            newplano = False
        End If

        'Criando conexão
        RsT = New OleDb.OleDbDataAdapter("Select * from APARGERAL WHERE CODPLANO = ?", Conn)
        ' Prefixing "0" makes Val return 0 for an empty code, so a new plan queries CODPLANO = 0;
        ' a code of "12" becomes "012" and gives 12.
        RsT.SelectCommand.Parameters.AddWithValue("?", Val("0" & txtCodProj.Text))
        lDatSet = New DataSet("GALRAVAN")
        ' FillSchema brings in the key columns, which OleDbCommandBuilder needs in order to build
        ' an UPDATE for a changed row.
        RsT.FillSchema(lDatSet, SchemaType.Source, "APARGERAL")
        RsT.Fill(lDatSet, "APARGERAL")
        lDt = lDatSet.Tables("APARGERAL")
        'Criando linha '_____________________________________________
        If newplano = True Then
            oRwD = lDt.NewRow
        Else
            ' The edit path expects the query to return the row; with no rows, Rows(0) raises an
            ' error and control goes to CatchEx.
            oRwD = lDt.Rows(0)
            oRwD.BeginEdit()
        End If 'novo plano
        '_____________________________________________
        oRwD.Item("ID") = IDTactual
        oRwD.Item("NOMEPLANO") = txtNome.Text
        oRwD.Item("COMP") = txtComp.Text
        oRwD.Item("LARG") = txtLarg.Text
        oRwD.Item("ALT") = txtAlt.Text
        oRwD.Item("IND_CER") = cboIndice.Text
        oRwD.Item("CODNIVEL") = cboNivel.SelectedValue
        oRwD.Item("TIPO_OCUP") = cboTipo.SelectedValue
        oRwD.Item("TIPO_CONSTR") = cboConstr.SelectedValue
        oRwD.Item("TIPO_EFE") = cboCont.SelectedValue
        oRwD.Item("TIPO_LOC") = cboLoc.SelectedValue
        oRwD.Item("TIPO_TOP") = cboTop.SelectedValue
        ' DTCAD receives today's date as a short-date string, formatted by the current culture.
        oRwD.Item("DTCAD") = Date.Today.ToShortDateString
        If newplano = True Then lDt.Rows.Add(oRwD) Else oRwD.EndEdit()
        'Salvando novo plano
        Dim RStmp As OleDbCommandBuilder
        ' The builder attaches itself to RsT and supplies its insert and update commands when
        ' Update runs.
        RStmp = New OleDbCommandBuilder(RsT)
        RsT.Update(lDatSet, "APARGERAL")
        If newplano = False Then
            MsgBox("Registro editado com sucesso !", MsgBoxStyle.Information, "Edição")
        Else
            MsgBox("Registro salvo com sucesso !", MsgBoxStyle.Information, "Salvo")
        End If
        Application.DoEvents()

        RsT = Nothing
        'Atualizando lista com novo plano
        RsT = New OleDbDataAdapter("Select * from APARGERAL WHERE ID = ?", Conn)
        RsT.SelectCommand.Parameters.AddWithValue("?", IDTactual)
        lDt = New DataTable
        RsT.Fill(lDt)
        For Each oRwP As DataRow In lDt.Rows
            If oRwP.Item("NOMEPLANO").ToString() = txtNome.Text Then txtCodProj.Text = oRwP.Item("CODPLANO").ToString() : Exit For
        Next
        With New LibraryComponent
            .FillListBox(lstPlano, lDt, "NOMEPLANO", "CODPLANO", False)
        End With
        RsT = Nothing
        Return True
' Any error is logged and the function stops, returning False. The
' remaining steps do not run.
CatchEx:
        CreateErr(Err.Number, Err.Description)
        Return False
    End Function

    ''' <summary>
    ''' Normalises the name and dimension boxes, then checks six combos in a fixed order, stopping
    ''' at the first one whose text is empty: it shows a message, moves focus there and returns
    ''' False. It returns True when all six have text.
    ''' </summary>
    Public Function ValidaCampos() As Boolean
        ValidaCampos = False
        ' Apostrophes, commas and semicolons are stripped, so "Casa, 'A'" becomes "Casa A".
        ' SaveRegistro later puts the name between single quotes in a DataTable.Select filter,
        ' where an apostrophe would end the literal early.
        txtNome.Text = Replace(txtNome.Text, "'", "")
        txtNome.Text = Replace(txtNome.Text, ",", "")
        txtNome.Text = Replace(txtNome.Text, ";", "")

        ' A dimension that is not numeric, including an empty box, is replaced by "0" instead of
        ' being rejected, so these boxes never block the save.
        If Not IsNumeric(txtComp.Text) Then txtComp.Text = "0"
        If Not IsNumeric(txtAlt.Text) Then txtAlt.Text = "0"
        If Not IsNumeric(txtLarg.Text) Then txtLarg.Text = "0"

        ''If A : verifica a validade dos campos
        If CStr(cboNivel.Text) = "" Then
            MsgBox("Campo inválido. Informe um registro válido !", MsgBoxStyle.Information, "Campo inválido")
            cboNivel.Focus()
            ValidaCampos = False : Exit Function
        End If '' If A
        ''If B : verifica a validade dos campos
        If CStr(cboTipo.Text) = "" Then
            MsgBox("Campo inválido. Informe um registro válido !", MsgBoxStyle.Information, "Campo inválido")
            cboTipo.Focus() : ValidaCampos = False : Exit Function
        End If '' If B
        ''If C : verifica a validade dos campos
        If CStr(cboConstr.Text) = "" Then
            MsgBox("Campo inválido. Informe um registro válido !", MsgBoxStyle.Information, "Campo inválido")
            cboConstr.Focus() : ValidaCampos = False : Exit Function
        End If '' If C
        ''If D : verifica a validade dos campos
        If CStr(cboCont.Text) = "" Then
            MsgBox("Campo inválido. Informe um registro válido !", MsgBoxStyle.Information, "Campo inválido")
            cboCont.Focus() : ValidaCampos = False : Exit Function
        End If '' If D
        ''If E : verifica a validade dos campos
        If CStr(cboLoc.Text) = "" Then
            MsgBox("Campo inválido. Informe um registro válido !", MsgBoxStyle.Information, "Campo inválido")
            cboLoc.Focus() : ValidaCampos = False : Exit Function
        End If '' If E
        If CStr(cboTop.Text) = "" Then
            MsgBox("Campo inválido. Informe um registro válido !", MsgBoxStyle.Information, "Campo inválido")
            cboTop.Focus() : ValidaCampos = False : Exit Function
        End If
        Return True
    End Function
    ''' <summary>
    ''' Saves the form through a single parameterised INSERT or UPDATE on APARGERAL, then refreshes
    ''' the plan list here and the plan combo on frm_Calculo while keeping their selections. It
    ''' returns False when validation fails, when the user declines, or when any exception occurs,
    ''' and it passes the exception to CreateErr.
    ''' </summary>
    Public Function SaveRegistro()
        If ValidaCampos() = False Then Return False

        Dim newplano As Boolean
        Try

            If CStr(txtCodProj.Text) = "" Then
                If MsgBox("Salvar dados do novo registro ?", MsgBoxStyle.YesNo, "Salvar") = MsgBoxResult.No Then Return False
                newplano = True
            Else
                If MsgBox("Editar dados do registro ?", MsgBoxStyle.YesNo, "Editar") = MsgBoxResult.No Then Return False
                newplano = False
            End If

            Dim RsT As New DataTable
            Dim RsTc As OleDbCommand
            Dim INSTERT, oNomePlano As String
            INSTERT = ""
            'Criando conexão
            Dim RSTAPARGERAL As OleDbDataAdapter
            RSTAPARGERAL = New OleDb.OleDbDataAdapter("Select * from APARGERAL WHERE CODPLANO = ?", Conn)
            RSTAPARGERAL.SelectCommand.Parameters.AddWithValue("?", Val("0" & txtCodProj.Text))
            RSTAPARGERAL.Fill(RsT)

            'Criando linha '_____________________________________________
            If newplano Then
                ' OLE DB parameters are positional, so the values added below must follow the
                ' order of the ? marks exactly. For INSERT that order is Id, NomePlano, Comp,
                ' Larg, Ind_Cer, Alt, CodNivel, Tipo_Ocup, Tipo_Constr, Tipo_Efe, Tipo_Loc,
                ' Tipo_Top, twelve in all.
                INSTERT += "Insert Into APARGERAL(Id, NomePlano, [Comp], Larg, Ind_Cer, Alt, CodNivel, Tipo_Ocup, Tipo_Constr, Tipo_Efe, Tipo_Loc, Tipo_Top) Values ("
                INSTERT += "?, ?, ?, ?, ?, ?, ?, "
                INSTERT += "?, ?, ?, ?, ? )"
            Else
                ' The UPDATE has eleven SET values, in the INSERT order without Id, followed by
                ' two WHERE values. The row must match both the plan code and the current project
                ' id, so a plan of another project is left untouched.
                INSTERT += "Update APARGERAL Set NomePlano = ?, [Comp] = ?, Larg = ?, Ind_Cer = ?" _
                        & ", Alt = ?, CodNivel = ?, Tipo_Ocup = ?, Tipo_Constr = ?" _
                        & ", Tipo_Efe = ?, Tipo_Loc = ?, Tipo_Top = ?"
                INSTERT += " WHERE CodPLano = ? AND Id = ?"
            End If  'novo plano

            RsTc = New OleDbCommand
            With RsTc
                .Connection = Conn
                .CommandType = System.Data.CommandType.Text

                .CommandText = INSTERT
                ' Id is bound only for INSERT, which keeps both statements receiving their values
                ' in placeholder order.
                If newplano Then .Parameters.AddWithValue("?", IDTactual)
                .Parameters.AddWithValue("?", txtNome.Text)
                ' The dimensions are bound as the text box strings and left to the provider to
                ' convert; ValidaCampos has already made each one numeric or "0".
                .Parameters.AddWithValue("?", txtComp.Text)
                .Parameters.AddWithValue("?", txtLarg.Text)
                .Parameters.AddWithValue("?", cboIndice.Text)
                .Parameters.AddWithValue("?", txtAlt.Text)
                .Parameters.AddWithValue("?", cboNivel.SelectedValue)
                .Parameters.AddWithValue("?", cboTipo.SelectedValue)
                .Parameters.AddWithValue("?", cboConstr.SelectedValue)
                .Parameters.AddWithValue("?", cboCont.SelectedValue)
                .Parameters.AddWithValue("?", cboLoc.SelectedValue)
                .Parameters.AddWithValue("?", cboTop.SelectedValue)
                If Not newplano Then
                    .Parameters.AddWithValue("?", Val(txtCodProj.Text))
                    .Parameters.AddWithValue("?", IDTactual)
                End If
                .ExecuteNonQuery()
            End With

            If Not newplano Then
                MsgBox("Registro editado com sucesso !", MsgBoxStyle.Information, "Edição")
            Else
                MsgBox("Registro salvo com sucesso !", MsgBoxStyle.Information, "Salvo")
            End If

            ' The list text and the calculation form's selected plan are captured before rebinding
            ' resets them, and both are restored afterwards.
            oNomePlano = Me.lstPlano.Text

            RsT = Nothing : RSTAPARGERAL = Nothing
            ' Reloads the current project's plans; with IDTactual 7 the query reads Id = 07, which
            ' the database treats as 7.
            RSTAPARGERAL = New OleDb.OleDbDataAdapter("Select * from APARGERAL WHERE Id = 0" & IDTactual & "", Conn)
            RsT = New DataTable ' Criando Objeto
            RSTAPARGERAL.Fill(RsT)

            With New LibraryComponent           'Filling List
                Dim oCombo As String = ""

                If Not Application_Library.frm_Calculo.cboPlano.Text.ToString = "" Then oCombo = Application_Library.frm_Calculo.cboPlano.SelectedValue

                .FillListBox(lstPlano, RsT, "NOMEPLANO", "CODPLANO", False)
                ' The calculation form's combo is unbound before FillCombo rebinds it to the
                ' reloaded table.
                Application_Library.frm_Calculo.cboPlano.DataSource = Nothing
                .FillCombo(Application_Library.frm_Calculo.cboPlano, RsT, "NOMEPLANO", "CODPLANO", False, True)

                If newplano Then
                    ' For a new record, the generated CODPLANO is found by name in the reloaded
                    ' rows. Writing it to txtCodProj switches the form to edit mode through the
                    ' TextChanged handler, and the row is loaded again.
                    If RsT.Select("NomePlano = '" & txtNome.Text & "'").Length > 0 Then txtCodProj.Text = RsT.Select("NomePlano = '" & txtNome.Text & "'")(0).Item("CODPLANO").ToString
                End If

                ' Restoring the remembered text reselects the plan by its display name; the
                ' calculation form's combo gets its previous value back in the same way.
                If Not oNomePlano = "" Then lstPlano.Text = oNomePlano
                If Not oCombo = "" Then Application_Library.frm_Calculo.cboPlano.SelectedValue = oCombo

            End With
            Return True

        Catch ex As Exception
            ' Err.Number is captured before CreateErr runs and written back afterwards, so code
            ' that reads Err after this returns sees the caught error's number.
            Dim n As Double = Err.Number
            Dim desc As String = "Error saving information about plan - " & ex.Message
            CreateErr(n, desc)
            Err.Number = CInt(n)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' After confirmation, deletes the plan whose code is in txtCodProj. It then reloads the
    ''' current project's plans into the shared Dt_APARGERAL, this form's list and frm_Calculo's
    ''' plan combo, and moves the form to the first remaining plan. Errors are only shown in a
    ''' message box, and the function returns False.
    ''' </summary>
    Public Function ExcluirRegistro()
        Dim oNome As String
        'If plano not avaible, exit
        If CStr(Me.txtCodProj.Text) = "" Then MsgBox("Informe um plano válido primeiro !", MsgBoxStyle.Information, "Registro inválido") : lstPlano.Visible = True : Return False

        If MsgBox("Excluir dados do registro ?", MsgBoxStyle.YesNo, "Exclusão") = MsgBoxResult.No Then Return False

        Try
            'Deleting the plan from the DB ...
            Dim COMapgeral As New OleDbCommand
            oNome = Me.txtNome.Text
            With COMapgeral
                ' The delete matches only the plan code, not the project id.
                .CommandText = "Delete from APARGERAL WHERE CODPLANO = ?"
                .Parameters.AddWithValue("?", Val("0" & txtCodProj.Text))
                .Connection = Conn
                .CommandType = System.Data.CommandType.Text
                .ExecuteNonQuery()
            End With

            ' ClearForm empties txtCodProj, which raises TextChanged and clears the form a second
            ' time. The nested call sets txtCodProj to "" again, which is no change, so no further
            ' event is raised.
            ClearForm()
            MsgBox("Registro excluido com sucesso !", MsgBoxStyle.Information, "Confirmação")
            Application.DoEvents()

            Dim RSGERAL As OleDbDataAdapter
            RSGERAL = New OleDb.OleDbDataAdapter("Select * from APARGERAL WHERE Id = " & IDTactual & "", Conn)
            Dim oRw As New DataTable ' Criando Objeto

            ' Dt_APARGERAL is replaced by a fresh table, so the next Load binds lstPlano to the
            ' list without the deleted plan; oRw is a separate copy used for the controls here.
            Dt_APARGERAL = Nothing
            Dt_APARGERAL = New DataTable
            RSGERAL.Fill(oRw)
            RSGERAL.Fill(Dt_APARGERAL)

            ' The first remaining plan's code goes into txtCodProj, which loads that plan through
            ' TextChanged; with no plans left, the form stays cleared.
            If oRw.Rows.Count > 0 Then txtCodProj.Text = oRw.Rows(0).Item("CODPLANO").ToString()
            Application.DoEvents()
            With New LibraryComponent
                .FillListBox(lstPlano, oRw, "NOMEPLANO", "CODPLANO", False)

                Application_Library.frm_Calculo.cboPlano.DataSource = Nothing
                .FillCombo(Application_Library.frm_Calculo.cboPlano, oRw, "NOMEPLANO", "CODPLANO", False, True)
                ' When at least one plan remains, index 0 makes the first one current in the list.
                If oRw.Rows.Count >= 1 Then lstPlano.SelectedIndex = 0

            End With

            Return True

        Catch ex As Exception
            MsgBox("Ocorrência de erro - " & ex.Message, MsgBoxStyle.Information, "Erro exclusão")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads the current project name, drawing, drawing path, project id and page number from the
    ''' AppData section of DrateVio.cfg under PathGalravan. Errors go to CreateErr, and Resume Next
    ''' continues at the following statement, so one bad entry does not stop the rest from loading.
    ''' </summary>
    Public Function GetFieldsProject_Atual()
        On Error GoTo CatchEx
        Dim DrawAtual As String
        Dim ProjAtual As String
        ProjAtual = Application_Library.Galravan_GetCfg("AppData", "AENGEPROJ", PathGalravan & "DrateVio.cfg")
        DrawAtual = Application_Library.Galravan_GetCfg("AppData", "AENGEDWG", PathGalravan & "DrateVio.cfg")
        PathDraw = Application_Library.Galravan_GetCfg("AppData", "AENGEPATH", PathGalravan & "DrateVio.cfg")
        ' CShort raises an error for an empty or non-numeric entry. After logging, execution
        ' resumes on the next line and IDTactual keeps its previous value, which is 0 on first
        ' load.
        IDTactual = CShort(Application_Library.Galravan_GetCfg("AppData", "AENGEPROJID", PathGalravan & "DrateVio.cfg"))
        ' An empty page entry gives 0 instead of passing "" to CShort.
        If Application_Library.Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg") <> "" Then
            NPagTactual = CShort(Application_Library.Galravan_GetCfg("AppData", "AENGENPAG", PathGalravan & "DrateVio.cfg"))
        Else
            NPagTactual = 0
        End If
        ProjTactual = ProjAtual
        DrawTactual = DrawAtual
        Exit Function
CatchEx:
        CreateErr(Err.Number, Err.Description)
        Resume Next
    End Function

    ''' <summary>
    ''' Empties the text boxes and sets each combo's SelectedValue to 0. It clears txtCodProj last,
    ''' which puts the form in new-record mode through txtCodProj_TextChanged. It always returns
    ''' True.
    ''' </summary>
    Public Function ClearForm()
        txtComp.Text = ""
        txtLarg.Text = ""
        txtAlt.Text = ""
        txtNome.Text = ""
        cboTipo.SelectedValue = 0
        cboConstr.SelectedValue = 0
        cboCont.SelectedValue = 0
        cboLoc.SelectedValue = 0
        cboTop.SelectedValue = 0
        cboNivel.SelectedValue = 0
        cboIndice.SelectedValue = 0
        txtCodProj.Text = ""
        Return True
    End Function
    ''' <summary>
    ''' Checks the four text boxes for empty text and the seven combos for an empty selected value,
    ''' stopping at the first gap with a message and focus on that control. It returns True only
    ''' when none is empty.
    ''' </summary>
    Public Function VerificaCampos() As Boolean
        VerificaCampos = False
        If txtNome.Text = "" Then MsgBox("Informe o nome do plano primeiro !", MsgBoxStyle.Information, "Campo inválido") : txtNome.Focus() : Exit Function
        If txtComp.Text = "" Then MsgBox("Informe o comprimento  primeiro !", MsgBoxStyle.Information, "Campo inválido") : txtComp.Focus() : Exit Function
        If txtLarg.Text = "" Then MsgBox("Informe a largura primeiro !", MsgBoxStyle.Information, "Campo inválido") : txtLarg.Focus() : Exit Function
        If txtAlt.Text = "" Then MsgBox("Informe a altura primeiro !", MsgBoxStyle.Information, "Campo inválido") : txtAlt.Focus() : Exit Function
        If cboTipo.SelectedValue = "" Then MsgBox("Informe o Tipo de ocupação da estrutura primeiro !", MsgBoxStyle.Information, "Campo inválido") : cboTipo.Focus() : Exit Function
        If cboConstr.SelectedValue = "" Then MsgBox("Informe o Tipo de construção da estrutura primeiro !", MsgBoxStyle.Information, "Campo inválido") : cboConstr.Focus() : Exit Function
        If cboCont.SelectedValue = "" Then MsgBox("Informe o Conteúdo da estrutura e efeitos indiretos das descargas atmosféricas primeiro !", MsgBoxStyle.Information, "Campo inválido") : cboCont.Focus() : Exit Function
        If cboLoc.SelectedValue = "" Then MsgBox("Informe a Localização da estrutura primeiro !", MsgBoxStyle.Information, "Campo inválido") : cboLoc.Focus() : Exit Function
        If cboTop.SelectedValue = "" Then MsgBox("Informe a Topografia da região primeiro !", MsgBoxStyle.Information, "Campo inválido") : cboTop.Focus() : Exit Function
        If cboNivel.SelectedValue = "" Then MsgBox("Informe a Nível de proteção primeiro !", MsgBoxStyle.Information, "Campo inválido") : cboNivel.Focus() : Exit Function
        If cboIndice.SelectedValue = "" Then MsgBox("Informe o Indice Cerâunico primeiro !", MsgBoxStyle.Information, "Campo inválido") : cboIndice.Focus() : Exit Function
        VerificaCampos = True
    End Function

    ''' <summary>
    ''' Enter delegates to FocusTXT, KeyPress passes each key to Trata_Keypress, and Leave returns
    ''' focus to the box while SomenteNumeros rejects its text. The same three handlers are repeated
    ''' for txtComp and txtLarg.
    ''' </summary>
    Private Sub txtAlt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlt.Enter
        FocusTXT(txtAlt)
    End Sub

    Private Sub txtAlt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlt.KeyPress
        Trata_Keypress(e, True, False, True, False, False, False)

    End Sub

    ''' <summary>
    ''' Putting focus back keeps the user in the box until SomenteNumeros returns True.
    ''' </summary>
    Private Sub txtAlt_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlt.Leave
        If SomenteNumeros(txtAlt) = False Then txtAlt.Focus()

    End Sub

    ''' <summary>
    ''' This handler switches between the two modes: any code written here, whether by the list, a
    ''' save or a delete, loads that plan through BuscaDados, and an empty code clears the form.
    ''' Label37 shows which mode is active.
    ''' </summary>
    Private Sub txtCodProj_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCodProj.TextChanged
        If txtCodProj.Text = "" Then
            Label37.Text = "SALVANDO dados do novo plano a ser protegido"
            ClearForm()
            Exit Sub
        Else
            Label37.Text = "EDITANDO dados do plano a ser protegido"
            BuscaDados()
        End If

    End Sub

    ''' <summary>
    ''' Loads the APARGERAL row whose CODPLANO equals txtCodProj into the dimension boxes and
    ''' combos. It needs a non-empty selection in lstPlano; without one it clears the form and
    ''' returns False. A code with no matching row also clears the form but returns True. The name
    ''' box is not filled here; lstPlano_SelectedIndexChanged sets it.
    ''' </summary>
    Public Function BuscaDados()
        If lstPlano.SelectedValue.ToString.Trim = "" Then ClearForm() : Return False
        Dim RSTAPARGERAL As OleDbDataAdapter
        Dim RsT As DataTable

        RsT = New DataTable
        RSTAPARGERAL = New OleDb.OleDbDataAdapter("Select * from APARGERAL where CODPLANO = ?", Conn)
        RSTAPARGERAL.SelectCommand.Parameters.AddWithValue("?", Val("0" & txtCodProj.Text))
        RSTAPARGERAL.Fill(RsT)

        If RsT.Rows.Count <= 0 Then ClearForm() : Return True
        With RsT.Rows(0)

            txtComp.Text = .Item("COMP").ToString()
            txtLarg.Text = .Item("LARG").ToString()
            txtAlt.Text = .Item("ALT").ToString()
            ' cboIndice is set by text because its value and text come from the same IND_CER
            ' column. The other combos are set by their code columns, and when a selection changes
            ' this way, their SelectedIndexChanged handlers refresh the labels.
            cboIndice.Text = .Item("IND_CER").ToString()
            cboNivel.SelectedValue = .Item("CODNIVEL")
            cboTipo.SelectedValue = .Item("TIPO_OCUP")
            cboConstr.SelectedValue = .Item("TIPO_CONSTR")
            cboCont.SelectedValue = .Item("TIPO_EFE")
            cboLoc.SelectedValue = .Item("TIPO_LOC")
            cboTop.SelectedValue = .Item("TIPO_TOP")

        End With
        Return True
    End Function


    ''' <summary>
    ''' Copies cboTipo's selected COD_DESC value into lblTipo, or blanks the label when the combo
    ''' text is empty. FatorConstr, FatorCont, FatorLoc and FatorTop below do the same for their own
    ''' combo and label.
    ''' </summary>
    Public Function FatorTipo()

        If cboTipo.Text = "" Then lblTipo.Text = "" Else lblTipo.Text = cboTipo.SelectedValue.ToString

    End Function
    Public Function FatorConstr()

        If cboConstr.Text = "" Then lblConstr.Text = "" Else lblConstr.Text = cboConstr.SelectedValue.ToString

    End Function
    Public Function FatorCont()

        If cboCont.Text = "" Then lblCont.Text = "" Else lblCont.Text = cboCont.SelectedValue.ToString

    End Function
    Public Function FatorLoc()

        If cboLoc.Text = "" Then lblLoc.Text = "" Else lblLoc.Text = cboLoc.SelectedValue.ToString


        Return True

    End Function
    Public Function FatorTop()

        If cboTop.Text = "" Then lblTop.Text = "" Else lblTop.Text = cboTop.SelectedValue.ToString


        Return True

    End Function
    ''' <summary>
    ''' Shows cboNivel's selected COD_NIVEL in lblNivel, falling back to "Não definido". A value
    ''' whose text contains "System" is skipped, which filters out a type name such as
    ''' System.Data.DataRowView that SelectedValue can return while the combo is still being bound.
    ''' </summary>
    Public Function FatorNivel()
        lblNivel.Text = "Não definido"
        If cboNivel.Text <> "" Then
            If Not cboNivel.SelectedValue.ToString.Contains("System") Then
                lblNivel.Text = cboNivel.SelectedValue.ToString
            End If
        End If

        Return True
    End Function

    Private Sub txtComp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComp.Enter
        FocusTXT(txtComp)
    End Sub

    Private Sub txtComp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComp.KeyPress

        Trata_Keypress(e, True, False, True, False, False, False)

    End Sub

    Private Sub txtComp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComp.Leave
        If SomenteNumeros(txtComp) = False Then txtComp.Focus()
    End Sub


    Private Sub txtLarg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLarg.Enter
        FocusTXT(txtLarg)
    End Sub

    Private Sub txtLarg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLarg.KeyPress
        Trata_Keypress(e, True, False, True, False, False, False)
    End Sub

    Private Sub txtLarg_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLarg.Leave
        If SomenteNumeros(txtLarg) = False Then txtLarg.Focus()
    End Sub

    Private Sub cboConstr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboConstr.KeyDown
    End Sub

    ''' <summary>
    ''' Each combo sends typed keys to AutoComplete, and a change of selection refreshes that
    ''' combo's label through its Fator function.
    ''' </summary>
    Private Sub cboConstr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboConstr.KeyPress
        AutoComplete(cboConstr, e, True, Nothing, False)
    End Sub

    Private Sub cboConstr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboConstr.SelectedIndexChanged
        FatorConstr()
    End Sub

    Private Sub cboCont_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCont.KeyPress
        AutoComplete(cboCont, e, True, Nothing, False)
    End Sub

    Private Sub cboCont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCont.SelectedIndexChanged
        FatorCont()
    End Sub

    Private Sub cboLoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboLoc.KeyPress
        AutoComplete(cboLoc, e, True, Nothing, False)
    End Sub

    Private Sub cboLoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoc.SelectedIndexChanged
        FatorLoc()
    End Sub

    Private Sub cboNivel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboNivel.KeyPress
        AutoComplete(cboNivel, e, True, Nothing, False)
    End Sub

    Private Sub cboNivel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNivel.SelectedIndexChanged
        FatorNivel()
    End Sub

    Private Sub cboTipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTipo.KeyPress
        AutoComplete(cboTipo, e, True, Nothing, False)
    End Sub

    Private Sub cboTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipo.SelectedIndexChanged
        FatorTipo()
    End Sub

    Private Sub cboTop_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTop.KeyPress
        AutoComplete(cboTop, e, True, Nothing, False)
    End Sub

    Private Sub cboTop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTop.SelectedIndexChanged
        FatorTop()
    End Sub

    ''' <summary>
    ''' Runs SaveRegistro and ignores its result, since the function reports the outcome itself
    ''' through message boxes and CreateErr.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveRegistro()
    End Sub

    ''' <summary>
    ''' DialogResult is set to Cancel before disposing, so a caller that opened the form with
    ''' ShowDialog receives Cancel.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' After confirmation, the form is cleared, which puts it in new-record mode through
    ''' txtCodProj, and focus moves to the name box.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        If MsgBox("Limpar formulário para novo cadastro ?", MsgBoxStyle.YesNo, "Novo") = MsgBoxResult.No Then Exit Sub
        Me.ClearForm()
        txtNome.Focus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ExcluirRegistro()
    End Sub


    ''' <summary>
    ''' Only a numeric value, that is a plan code, is copied. Writing txtCodProj loads the plan
    ''' through TextChanged when the code changes, and BuscaDados runs once more after the name is
    ''' copied, so the row is loaded even when the same code was already shown.
    ''' </summary>
    Private Sub lstPlano_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPlano.SelectedIndexChanged
        If IsNumeric(lstPlano.SelectedValue) Then
            txtCodProj.Text = lstPlano.SelectedValue.ToString
            txtNome.Text = lstPlano.Text
            BuscaDados()
        End If
    End Sub

    Private Sub cboIndice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboIndice.KeyPress
        AutoComplete(cboIndice, e, True, Nothing, False)
    End Sub

    Private Sub cboIndice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIndice.SelectedIndexChanged

    End Sub

    Private Sub txtComp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComp.TextChanged

    End Sub

    Private Sub txtLarg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLarg.TextChanged

    End Sub

    Private Sub txtAlt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlt.TextChanged

    End Sub
End Class
