' Handles the buttons of the device maintenance form and the routines that load its lists and
' grids over the shared OleDb connection. The device combo cbdDispositivos drives the chain: its
' selected code picks the voltages shown in lbdTensoes, code and voltage together filter the
' property grid, and the DpIn of that grid's current row then filters the I²t curve grid. DtDr,
' DtAeleBase, DtAELEDPpropriedades and DtAELEDPI2T are loaded only while they are Nothing and are
' kept in form fields. After each database write the matching cached rows are edited or deleted,
' so the grids show the change without a reload. pnlDisp.Tag, set by New or Edit, tells the Save
' button which routine to run.
Partial Public Class frmDR
    Inherits System.Windows.Forms.Form

#Region "Local Variants"

#End Region

#Region "Form And Other Controls"

    ''' <summary>
    ''' Deletes the selected voltage of the selected device from both the curve table and the
    ''' property table, then mirrors those deletions in the cached tables and rebuilds the voltage
    ''' list and both grids.
    ''' </summary>
    Private Sub btnDeleteTensao_Click(sender As Object, e As EventArgs) Handles btnDeleteTensao.Click

        ' A non-numeric device code or an empty voltage list stops the deletion before the
        ' confirmation message appears.
        If Not IsNumeric(cbdDispositivos.SelectedValue) Or lbdTensoes.Items.Count <= 0 Then
            MsgBox("Para efetuar exclusões de tensões é necessário possuir um dispositivo válido com tensões cadastradas. Verifique por favor !", MsgBoxStyle.Information, "Excluir tensão")
            cbdDispositivos.Focus()
            Exit Sub
        End If

        ' The editing panels are hidden before confirmation, so they stay closed even when the
        ' user answers No.
        pnlProp.Visible = False
        pnlCurve.Visible = False
        pnlDisp.Visible = False


        Try

            Dim qryExcluirTensao As String                              'Variavel para a Query de Delete dos registros da tensão selecionada
            Dim CmdExcluirTensao As OleDb.OleDbCommand                  'Variavel para definição do objeto da query de delete da Tensão
            Dim strMsg As String                                        'Variavel para exibição de mensagens
            Dim RowResult As Integer                                    'Variavel que vai receber o resultado dos registros exluídos

            strMsg = "ATENÇÃO !!! EXCLUSÃO DE DADOS" & vbCr & vbCr
            strMsg = strMsg & "Deseja realmente excluir os dados relacionados à tensão do dispositivo " & cbdDispositivos.Text & " ? A exclusão de registros de tensão ira excluir todos os "
            strMsg = strMsg & "registros que se encontram cadastrados para esta tensão em propriedades (corrente de capacidade, dispositivos Dr...) assim como os dados de curvas que estejam relacionados a esta tensão. É extremamente aconselhável a "
            strMsg = strMsg & "verificação antes que a exclusão seja efetuada !" & vbCr & vbCr

            strMsg = strMsg & "Deseja prosseguir com a EXCLUSÃO DA TENSÃO " & lbdTensoes.Text & " do dispositivo " & cbdDispositivos.Text & " ?"
            ' Answering No leaves before any command is built, so nothing is removed.
            If MsgBox(strMsg, vbYesNo, "Exclusão de dados - ATENÇÃO !") = MsgBoxResult.No Then Exit Sub

            'Montando a Query de exclusão de tensão
            qryExcluirTensao = "Delete * From AeleDpi2T Where DpCod = ? and DpTen = ?"

            ' One command object serves both deletes; the two positional parameters added below
            ' stay attached to it.
            CmdExcluirTensao = New OleDb.OleDbCommand
            RowResult = 0

            With CmdExcluirTensao
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower
                .CommandText = qryExcluirTensao
                .Parameters.AddWithValue("?", CStr(cbdDispositivos.SelectedValue))
                ' The OleDb "?" markers are bound by position, so the device code must be added
                ' before the voltage.
                .Parameters.AddWithValue("?", CDbl(lbdTensoes.Text))

                ' ExecuteNonQuery returns the number of rows removed; the cached rows are touched
                ' only when the database actually lost rows.
                RowResult = .ExecuteNonQuery()

                'Caso o usuário tenha confirmado a exclusão de tensão e os dados
                'Sejam dados deletados com sucesso, vamos excluir também os dados da tableAdapter
                If RowResult > 0 Then

                    'Verificamos se há registros na DtAEDALEPI2T antes de executar a exclusão
                    If DtAELEDPI2T.Select("DpCod = '" & cbdDispositivos.SelectedValue & "' and DpTen = " & lbdTensoes.Text).Length > 0 Then

                        Dim rowDI2t() As DataRow
                        Dim rowdr As DataRow

                        ' DataRow.Delete marks the cached rows as deleted, and a DataView shows
                        ' only current rows by default, so the curve grid stops listing them on
                        ' its next fill.
                        rowDI2t = DtAELEDPI2T.Select("DpCod = '" & cbdDispositivos.SelectedValue & "' and DpTen = " & lbdTensoes.Text)
                        For Each rowdr In rowDI2t
                            rowdr.Delete()
                        Next
                    End If
                End If

                Dim rowResult2 As Integer                   'Variavel que vai temporariamente receber a quantidade de resultados String de Exclusão
                Dim strExcluir As String                    'String que vai receber a query de exclusão da tabela de propriedades dispositivos dr
                Dim RowPropriedades() As DataRow            'Vetor para receber as linhas que são selecionadas na tabela de propriedades
                Dim rowDrT As DataRow                       'Objeto que vai receber o row para deletar o registro do vetor

                rowResult2 = 0
                strExcluir = "Delete * From AeleDp Where DpCod = ? And DpTen = ?"

                ' Only the SQL text changes here, so the same device code and voltage parameters
                ' apply to the AeleDp delete.
                .CommandText = strExcluir
                rowResult2 = .ExecuteNonQuery()

                If rowResult2 > 0 Then
                    If DtAELEDPpropriedades.Select("DpCod = '" & cbdDispositivos.SelectedValue & "' and DpTen = " & lbdTensoes.Text).Length > 0 Then
                        RowPropriedades = DtAELEDPpropriedades.Select("DpCod = '" & cbdDispositivos.SelectedValue & "' and DpTen = " & lbdTensoes.Text)
                        For Each rowDrT In RowPropriedades
                            rowDrT.Delete()
                        Next
                    End If
                End If

            End With

            ' Rebuilding the voltage list first lets the removed voltage disappear before both
            ' grids are refilled.
            FillLstTensao()
            FillDtGrid_Curva()
            FillDtGrid_Prop()

        Catch ex As Exception
            ' Any exception, including a voltage text that CDbl cannot convert, is handed to the
            ' error library together with the open connection.
            Me.LibraryError.CreateErrorGalravan(ex, ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mvar_NameClass, "btnDeleteTensao_Click", True, "", "suporte@empresa.example", Component_Library.ConnApower_)
        End Try

    End Sub

    ''' <summary>
    ''' Opens or closes the device panel in edit mode for the selected device; a device code that is
    ''' not numeric or is zero or less is rejected.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click

        If Not IsNumeric(cbdDispositivos.SelectedValue) Then
            MsgBox("Informe um dispositivo válido primeiro a ser alterado !", MsgBoxStyle.Information, "Dispositivo inválido")
            cbdDispositivos.Focus()
            Exit Sub

        ElseIf Double.Parse(cbdDispositivos.SelectedValue) <= 0 Then
            MsgBox("Informe um dispositivo válido primeiro a ser alterado !", MsgBoxStyle.Information, "Dispositivo inválido")
            cbdDispositivos.Focus()
            Exit Sub

        End If

        ' The button toggles the panel, so a second click closes it without changes.
        pnlDisp.Visible = Not pnlDisp.Visible

        If pnlDisp.Visible Then

            'Executando o carregamento de informações da tabela de dispositivos do AELEBASE
            FillLstTipos()
            ' txtCodele holds the code that EditDispositivo later uses in its WHERE clause and its
            ' cache lookups.
            txtCodele.Text = cbdDispositivos.SelectedValue
            txtDispositivo.Text = cbdDispositivos.Text

            'Habilitando os controles de edições
            txtDispositivo.Enabled = True
            lstTipoDisp.Enabled = True
            ' pnlInfo is shown only when creating a device, so it is hidden in edit mode.
            pnlInfo.Visible = False

            ' This tag routes btnSaveDisp_Click to EditDispositivo.
            pnlDisp.Tag = "dispedit"
            txtDispositivo.Focus()
        End If
    End Sub

    Private Sub btnCancelDisp_Click(sender As Object, e As EventArgs) Handles btnCancelDisp.Click
        pnlDisp.Visible = False
    End Sub

    Private Sub btnSaveDisp_Click(sender As Object, e As EventArgs) Handles btnSaveDisp.Click

        ' The tag is compared in lower case, so "disp" comes from btnNew, "dispedit" from btnEdit,
        ' and "tensao" saves a voltage through SaveTensao.
        Select Case pnlDisp.Tag.ToString.ToLower

            Case "disp".ToLower 'Descrição de pnldisp que faz referência ao Dispositivo
                SaveDispositivo()

            Case "dispedit" 'Descrição de pnldisp que faz referência ao Dispositivo
                EditDispositivo()


            Case "tensao".ToLower 'Descrição de pnldisp que faz referência ao Dispositivo
                SaveTensao(True, 0)


        End Select

    End Sub

    ''' <summary>
    ''' Toggles the device panel for creating a new device, closing the curve and property panels
    ''' and clearing every input field.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        pnlDisp.Visible = Not pnlDisp.Visible

        'Fechando paineis que não são relacionados a criação de dispositivos
        pnlCurve.Visible = False
        pnlProp.Visible = False
        ' The code field is cleared even when the toggle closes the panel, so no earlier code
        ' remains.
        txtCodele.Text = ""

        If pnlDisp.Visible Then
            Call FillLstTipos()
            pnlInfo.Visible = True

            'Habilitando os controles de criação de novos dispositivos
            lstTipoDisp.Enabled = True
            txtDispositivo.Enabled = True
            ' This tag routes btnSaveDisp_Click to SaveDispositivo.
            pnlDisp.Tag = "disp"

            'Limpando controles de alteração
            txtCodele.Text = ""
            txtDispositivo.Text = ""

            txtCapacidade.Text = ""
            txtTensao.Text = ""
            txtRuptura.Text = ""
            txt5seg.Text = ""
            txtDispDr.Text = ""
            txtFatorCaract.Text = ""

            txtDispositivo.Focus()
        End If


    End Sub

    Private Sub btnSaveProp_Click(sender As Object, e As EventArgs) Handles btnSaveProp.Click
        SaveProp()
    End Sub
    Private Sub btnDelProp_Click(sender As Object, e As EventArgs) Handles btnDelProp.Click
        DeleteProp()
    End Sub
    Private Sub btnCancelProp_Click(sender As Object, e As EventArgs) Handles btnCancelProp.Click
        pnlProp.Visible = False
    End Sub

    ''' <summary>
    ''' Opens or closes the property panel for the selected device and voltage; the checks run only
    ''' when the panel is about to open.
    ''' </summary>
    Private Sub btnNewProp_Click(sender As Object, e As EventArgs) Handles btnNewProp.Click
        pnlCurve.Visible = False
        pnlDisp.Visible = False

        If Not pnlProp.Visible Then

            If Not IsNumeric(cbdDispositivos.SelectedValue) Then
                MsgBox("Informe um dispositivo válido primeiro, pois é necessário para a consulta das curvas !", MsgBoxStyle.Information, "Dispositivo inválido")
                cbdDispositivos.Focus()
                Exit Sub

            ElseIf lbdTensoes.Text = "" Then
                MsgBox("Informe uma tensão válida primeiro, pois é necessário para a consulta das curvas !", MsgBoxStyle.Information, "Tensão inválido")
                lbdTensoes.Focus()
                Exit Sub

            End If

        End If


        ' The device name and voltage are copied into the panel so the user can see which pair the
        ' new property will belong to.
        txtDispDrProp.Text = cbdDispositivos.Text
        txtTensaoSel.Text = lbdTensoes.Text

        pnlProp.Visible = Not pnlProp.Visible
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing the form raises Disposed, which clears the frm_Dr reference.
        Me.Dispose(True)
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Call CallHelp()
    End Sub

    Private Sub frmDR_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        frm_Dr = Nothing
    End Sub

    Private Sub frmDR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing DtDr makes FillLstDr run its cleanup deletes and reload the device list each
        ' time the form loads.
        DtDr = Nothing
        FillLstDr()
    End Sub

#End Region


    ''' <summary>
    ''' Fills lstTipoDisp with the distinct EleMenu values of AeleBase for the configured class
    ''' code; this happens only while the device panel is visible and DtAeleBase has not yet been
    ''' loaded, and the function always returns True.
    ''' </summary>
    Function FillLstTipos() As Boolean

        If DtAeleBase Is Nothing And pnlDisp.Visible Then
            Dim Dadapt As New OleDb.OleDbDataAdapter("Select * From AeleBase Where CodClas = ?", Component_Library.ConnApower)
            Dadapt.SelectCommand.Parameters.AddWithValue("?", My.Settings.DispDr_CodClas_Disjuntor)
            DtAeleBase = New DataTable
            Dadapt.Fill(DtAeleBase)

            Dim Dview As New DataView(DtAeleBase)
            Dview.RowFilter = "CodClas = '" & My.Settings.DispDr_CodClas_Disjuntor & "'"
            ' ToTable(True, "EleMenu") returns one row per distinct EleMenu value, so repeated
            ' types appear only once in the list.
            LibraryComp.FillListBox(lstTipoDisp, Dview.ToTable(True, "EleMenu"), "EleMenu", "EleMenu", False)

        End If

        FillLstTipos = True

    End Function

    ''' <summary>
    ''' Returns the device table bound to cbdDispositivos, loading it only when DtDr is Nothing; on
    ''' failure it reports the error and returns Nothing.
    ''' </summary>
    Function FillLstDr()

        Try

            ' Opens the shared connection on demand, because every query below uses it.
            If Component_Library.ConnApower Is Nothing Then Component_Library.ValidateConnection("Apower")

            Dim ReLoad As Boolean = False

            If DtDr Is Nothing Then

                ' Before the load, rows whose DpCod is null or empty are removed from both
                ' property tables, so orphaned rows do not survive.
                Dim qryDeleteName As String = "DELETE * FROM AELEDP WHERE isnull(DPCOD) or DPCOD = ''"
                Dim cmDeleteName As New OleDb.OleDbCommand()

                With cmDeleteName
                    .CommandText = qryDeleteName
                    .CommandType = CommandType.Text
                    .Connection = Component_Library.ConnApower
                    .ExecuteNonQuery()

                    .CommandText = "DELETE * FROM AELEDPI2T WHERE isnull(DPCOD) or DPCOD = ''"
                    .ExecuteNonQuery()

                End With

                ' Only AeleBase rows with class code '1000' are offered as devices, sorted by
                ' their display text.
                Dim DaDr As New OleDb.OleDbDataAdapter("SELECT codele, eleleg FROM AeleBase WHERE codclas = '1000' ORDER BY eleleg", Component_Library.ConnApower)
                DtDr = New DataTable
                DaDr.Fill(DtDr)
                ReLoad = True

            End If

            ' ReLoad is True only after a fresh load, so the helper rebinds the combo only when
            ' the data behind it is new.
            LibraryComp.FillCombo(cbdDispositivos, DtDr, "EleLEg", "CodEle", ReLoad, True)

            Return DtDr

        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(ex, ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mvar_NameClass, "FillLstDr", True, "", "suporte@empresa.example", Nothing)

            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' Rebuilds lbdTensoes with the distinct voltages registered in Aeledp for the selected device
    ''' and returns True, or returns False when no device is selected.
    ''' </summary>
    Function FillLstTensao()

        Try
            lblTdgProp.Text = "Propriedades dos Dispositivos :"
            'Limpando a propriedade de ItemSource e Items da ListBox
            lbdTensoes.DataSource = Nothing
            lbdTensoes.Items.Clear()


            ' While the combo is still being bound, SelectedValue can be the DataRowView itself
            ' rather than a code; that case is skipped.
            If cbdDispositivos.SelectedValue.ToString.ToLower.Contains("DataRowView".ToLower) Then Return False
            If cbdDispositivos.SelectedValue = "" Or cbdDispositivos.Text = "" Then Return False

            DtTensao = Nothing
            DtTensao = New DataTable


            ' GROUP BY dpten yields each voltage once, in ascending order.
            Dim DaTen As New OleDb.OleDbDataAdapter("SELECT DpTen FROM Aeledp WHERE dpcod = ? GROUP BY dpten ORDER BY dpten ASC", Component_Library.ConnApower)
            DaTen.SelectCommand.Parameters.AddWithValue("?", CStr(cbdDispositivos.SelectedValue))
            DaTen.Fill(DtTensao)
            lblTdgProp.Text = "Propriedades dos Dispositivos : " & cbdDispositivos.Text
            LibraryComp.FillListBox(lbdTensoes, DtTensao, "DpTen", "DpTen", False)
            Return True

        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(ex, ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mvar_NameClass, "FillLstTensao", True, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Shows in tdgPropriedades the cached Aeledp rows that match the selected device code and
    ''' voltage, and returns False when either is missing or an exception occurs.
    ''' </summary>
    Function FillDtGrid_Prop()

        Try

            tdgPropriedades.DataSource = Nothing

            If cbdDispositivos.SelectedValue.ToString.ToLower.Contains("DataRowView".ToLower) Then Return False
            If lbdTensoes.Text.ToString.ToLower.Contains("DataRowView".ToLower) Then Return False

            If cbdDispositivos.SelectedValue = "" Or cbdDispositivos.Text = "" Then Return False
            If lbdTensoes.Text.ToString = "" Then Return False

            ' The whole Aeledp table is read once and filtered in memory afterwards, so later
            ' refreshes do not query the database.
            If DtAELEDPpropriedades Is Nothing Then

                DtAELEDPpropriedades = New DataTable

                Dim Query As String = "SELECT dpcod, dpten, dpin, dpirup, dpit5s, dpalfa, dpdr FROM Aeledp "

                Dim DadConfigImp As New OleDb.OleDbDataAdapter(Query, Component_Library.ConnApower)
                DadConfigImp.Fill(DtAELEDPpropriedades)


            End If

            Dim DtView As DataView

            DtView = New DataView(DtAELEDPpropriedades)
            ' DpCod is compared as quoted text and DpTen as a number, for example "DpCod = '12'
            ' And DpTen = 220".
            DtView.RowFilter = "DpCod = '" & cbdDispositivos.SelectedValue & "' And DpTen = " & lbdTensoes.Text

            With tdgPropriedades

                ' ToTable hands the grid a copy, so edits in the grid do not reach the cached
                ' table.
                .DataSource = DtView.ToTable
                .Refresh()

                ' Column indexes follow the SELECT order: 0 dpcod (hidden), 1 dpten, 2 dpin, 3
                ' dpirup, 4 dpit5s, 5 dpalfa, 6 dpdr.
                .Columns(0).Visible = False

                .Columns(1).HeaderText = "Tensão"
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' Voltage and current capacity are read-only here; the remaining columns can be
                ' edited in the grid.
                .Columns(1).ReadOnly = True

                .Columns(2).HeaderText = "Capacidade de corrente"
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(2).ReadOnly = True

                .Columns(3).HeaderText = "Corrente de ruptura"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


                .Columns(4).HeaderText = "Corrente p/5 seg."
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


                .Columns(5).HeaderText = "Fator Característico"
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


                .Columns(6).HeaderText = "Dispositivo dr"
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            End With

            Return True

        Catch ex As Exception
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Shows the I²t curve points for the selected device and voltage at the capacity current in
    ''' the current property row, returning False when any of these is missing.
    ''' </summary>
    Function FillDtGrid_Curva()

        Try

            lblTitCurve.Text = "Curva I²t"
            tdgJaule.DataSource = Nothing

            If cbdDispositivos.SelectedValue.ToString.ToLower.Contains("DataRowView".ToLower) Then Return False
            If lbdTensoes.Text.ToString.ToLower.Contains("DataRowView".ToLower) Then Return False

            If cbdDispositivos.SelectedValue = "" Or cbdDispositivos.Text = "" Then Return False
            If lbdTensoes.Text.ToString = "" Then Return False

            Dim corrente As Object = Nothing

            ' The current comes from the DpIn cell of the current property row, so the property
            ' grid must be filled and have a selected row first.
            If IsNumeric(tdgPropriedades.CurrentRow.Cells("DpIn").Value) Then
                corrente = tdgPropriedades.CurrentRow.Cells("DpIn").Value

            End If

            If corrente Is Nothing Then Return False

            If DtAELEDPI2T Is Nothing Then
                DtAELEDPI2T = New DataTable

                ' Loading the table ordered by DpIcc makes the filtered grid list short-circuit
                ' currents in ascending order, since the view adds no sort of its own.
                Dim Query As String = "SELECT dpkey, dpcod, dpten, dpin, dpicc, dpi2t FROM aeledpi2t Order By DpIcc ASC"

                Dim DadConfigImp As New OleDb.OleDbDataAdapter(Query, Component_Library.ConnApower)
                DadConfigImp.Fill(DtAELEDPI2T)

            End If

            Dim DtView As DataView


            'Leitura da corrente para tabelando os dados do dispositivo
            DtView = New DataView(DtAELEDPI2T)
            ' With device '12', voltage 220 and current 32, the filter becomes "DpCod = '12' And
            ' DpTen = 220 And DpIn = 32".
            DtView.RowFilter = "DpCod = '" & cbdDispositivos.SelectedValue & "' And DpTen = " & lbdTensoes.Text & " And DpIn = " & corrente


            lblTitCurve.Text = "Curva I²t - Capacidade de corrente : " & corrente.ToString


            With tdgJaule

                .DataSource = DtView.ToTable
                .Refresh()

                ' The key, code, voltage and current columns are hidden because the title and the
                ' selections already show them.
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Columns(3).Visible = False


                .Columns(4).HeaderText = "Corrente de Curto Cirtuito(A)"
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(4).ReadOnly = True

                .Columns(5).HeaderText = "Integral de Joule (A² * s)"
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            End With

            Return True

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Updates the type and description of the device in txtCodele in AeleBase after a
    ''' confirmation, then applies the same values to the cached DtAeleBase and DtDr rows and
    ''' rebinds the combo.
    ''' </summary>
    Function EditDispositivo() As Boolean

        Try


            If txtDispositivo.Text = "" Then
                MsgBox("Informe a descrição do dispositivo a ser alterado !", MsgBoxStyle.Information, "Campo inválido")
                txtDispositivo.Focus()
                Return False

            ElseIf MsgBox("Deseja realmente alterar os dados da descrição e tipo do dispositivo ? Detalhes : " & vbCr & vbCr & "Descrição anterior : " & cbdDispositivos.Text & vbCr & "Nova descrição : " & txtDispositivo.Text & vbCr & "Tipo de dispositivo : " & lstTipoDisp.Text, MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then
                Return False
            End If

            Dim StrQuery As String = "Update AeleBase Set EleMenu = ?, EleLeg = ? Where CodEle = ?"

            Dim Cm As New OleDb.OleDbCommand()
            Dim RowResult As Integer

            With Cm
                .CommandText = StrQuery
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower
                .Parameters.AddWithValue("?", lstTipoDisp.Text)
                ' Apostrophes are turned into the acute accent, and the same text is written to
                ' the cached rows, so database and cache stay equal.
                .Parameters.AddWithValue("?", txtDispositivo.Text.ToString.Replace("'", "´"))
                .Parameters.AddWithValue("?", txtCodele.Text)
                RowResult = .ExecuteNonQuery()

            End With

            If RowResult > 0 Then

                'AeleBase
                If DtAeleBase.Select("CodEle = '" & txtCodele.Text & "'").Length > 0 Then
                    Dim RowAEleBase As DataRow = DtAeleBase.Select("CodEle = '" & txtCodele.Text & "'")(0)

                    RowAEleBase.BeginEdit()
                    RowAEleBase("EleMenu") = lstTipoDisp.Text
                    RowAEleBase("EleLeg") = txtDispositivo.Text.ToString.Replace("'", "´")
                    RowAEleBase.EndEdit()

                End If

                If DtDr.Select("CodEle = '" & txtCodele.Text & "'").Length > 0 Then
                    Dim RowDisp As DataRow = DtDr.Select("CodEle = '" & txtCodele.Text & "'")(0)

                    RowDisp.BeginEdit()
                    RowDisp("Eleleg") = txtDispositivo.Text.ToString.Replace("'", "´")
                    RowDisp.EndEdit()

                End If

                ' DtDr is still set at this point, so FillLstDr skips the reload and rebinds the
                ' combo from the edited cache.
                FillLstDr()
            End If

        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(ex, ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mvar_NameClass, "EditDispositivo", True, "", "suporte@empresa.example", Component_Library.ConnApower_)
            Return False
        End Try


    End Function

End Class
