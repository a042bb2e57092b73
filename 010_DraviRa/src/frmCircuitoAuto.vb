''' <summary>
''' A dialog where the user picks which circuits of the current panel (CurrentQdc) to route
''' automatically, setting per-circuit phase, neutral and earth flags and a conductor. Load fills
''' the conductor lists from a class range read from settings and merges DtGrid_DataSource into the
''' dtCircuito table. It then preselects each grid row's conductor from AeleCir or the default. The
''' phase and earth combos rewrite whole grid columns. Save calls CreateListCircuit, which rewrites
''' a per-user .dat file and hands pipe-joined circuit strings to the global ArrayReturnGeneral.
''' Cancel sets ArrayReturnGeneral to Nothing.
''' </summary>
Public Class frmCircuitoAuto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These backing fields are Shared, so the values set through the properties are seen by every
    ''' instance of the form and outlive it; the caller must set them before the form loads.
    ''' </summary>
    Private Shared mVar_DtGrid_DataSource As DataTable
    Private Shared mVar_DtMapeamento_Temp As DataView
    Private Shared mVar_CurrentQdc As String

    Public Property CurrentQdc() As String
        Get
            Return mVar_CurrentQdc
        End Get
        Set(ByVal Value As String)
            mVar_CurrentQdc = Value
        End Set
    End Property

    Public Property DtGrid_DataSource() As DataTable
        Get
            Return mVar_DtGrid_DataSource
        End Get
        Set(ByVal Value As DataTable)
            mVar_DtGrid_DataSource = Value
        End Set
    End Property

    Public Property DtMapeamento_Temp() As DataView
        Get
            Return mVar_DtMapeamento_Temp
        End Get
        Set(ByVal Value As DataView)
            mVar_DtMapeamento_Temp = Value
        End Set
    End Property


    Private LibraryError As LibraryError
    ''' <summary>
    ''' Created on first use in Load; the OleDb connection it opens there is disposed in Load's
    ''' Finally block.
    ''' </summary>
    Private LibraryConnection As Galravan.Library.Db.LibraryConnection
    Private Shared mVar_NameClass As String = "frmCircuitoAuto"

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.LibraryError = New LibraryError()
    End Sub

    ''' <summary>
    ''' Hides the form while the list is built; if CreateListCircuit returns Nothing (no circuit
    ''' checked, or an error), the form is shown again so the user can correct it.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Me.Visible = False
        Me.Hide()
        Me.Refresh()
        ' The old list is cleared before the reference is replaced by the new result.
        If ArrayReturnGeneral IsNot Nothing Then ArrayReturnGeneral.Clear()
        ArrayReturnGeneral = CreateListCircuit()
        If ArrayReturnGeneral Is Nothing Then
            Me.Visible = True
            Me.Refresh()
        Else
            Application.DoEvents()
            ' Disposing raises the Disposed handler, which clears the global frm_CircuitoAuto
            ' reference.
            Me.Dispose(True)
        End If

    End Sub

    ''' <summary>
    ''' Column 6 holds the earth flag; the combo index picks the rule, so item order in
    ''' CircAuto_ListaTerra matters.
    ''' </summary>
    Private Sub cboTerra_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTerra.SelectedIndexChanged
        If GridRegister.Rows.Count <= 0 Then Exit Sub
        Dim Row As DataGridViewRow

        For Each Row In GridRegister.Rows
            Select Case cboTerra.SelectedIndex
                ' Index 0 sets the flag per circuit: 1 only when DtMapeamento_Temp has a row whose
                ' CircObj_Original equals the row's code (column 1) with EhTomada = 'T'. For
                ' example, circuit C01 with such a row gets 1, others 0. DtMapeamento_Temp must be
                ' set beforehand.
                Case 0
                    If mVar_DtMapeamento_Temp.ToTable.Select("CircObj_Original = '" & Row.Cells.Item(1).Value.ToString & "' AND EhTomada = 'T'").Length > 0 Then
                        Row.Cells.Item(6).Value = 1
                    Else
                        Row.Cells.Item(6).Value = 0
                    End If
                Case 1
                    Row.Cells.Item(6).Value = 1
                Case Else
                    Row.Cells.Item(6).Value = 0
            End Select
        Next
    End Sub

    Private Sub cboFase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFase.SelectedIndexChanged
        If GridRegister.Rows.Count <= 0 Then Exit Sub

        Dim Row As DataGridViewRow
        Dim valFase As Short = 0
        Dim valNeutro As Short = 0

        ' Index 0 gives phase 2 with no neutral, index 1 gives phase 1 with neutral, anything else
        ' zeros both; values go to columns 2 (phase) and 4 (neutral).
        Select Case cboFase.SelectedIndex
            Case 0 : valFase = 2 : valNeutro = 0
            Case 1 : valFase = 1 : valNeutro = 1
            Case Else : valFase = 0 : valNeutro = 0
        End Select

        For Each Row In GridRegister.Rows
            Row.Cells.Item(2).Value = valFase
            Row.Cells.Item(4).Value = valNeutro
        Next
    End Sub

    Private Sub btnSetAll_Click(sender As Object, e As EventArgs) Handles btnSetAll.Click

        If CboSetCondutor.Text = "" Then
            MsgBox("Informe um condutor válido primeiro !", vbInformation, "Condutor inválido")
            CboSetCondutor.Focus()
            Exit Sub
        End If
        If MsgBox("Deseja padronizar todos os campos de condutores como " & CboSetCondutor.Text & " ?", vbYesNo, "Informar campos") = vbNo Then Exit Sub

        Dim rowIndex As Integer
        For rowIndex = 0 To GridRegister.Rows.Count - 1
            ' Stores the combo's SelectedValue, the CodEle code, not the displayed ELELEG text.
            GridRegister.Rows(rowIndex).Cells("cboCondutor").Value = CboSetCondutor.SelectedValue
        Next

    End Sub

    Private Sub btnAlterCond_Click(sender As Object, e As EventArgs) Handles btnAlterCond.Click
        pnlCondutor.Visible = True
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        pnlCondutor.Visible = False
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Nothing tells the caller that no circuit list was produced.
        ArrayReturnGeneral = Nothing
        Me.Dispose(True)
    End Sub

    Private Sub frmCircuitoAuto_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        frm_CircuitoAuto = Nothing
    End Sub

    Private Sub frmCircuitoAuto_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim sql As String

        sql = "SELECT CODELE,ELELEG FROM QryAELEBASE WHERE CODCLAS >= ? AND CODCLAS <= ?"

        Dim DtCondutor As New DataTable
        Dim DtCircuito As New DataTable
        Dim ConnGalravan As OleDb.OleDbConnection = Nothing
        Dim DsDataSet As DataSet

        Dim da As OleDb.OleDbDataAdapter

        If Me.LibraryConnection Is Nothing Then Me.LibraryConnection = New Galravan.Library.Db.LibraryConnection
        ' TypeDb selects which database Galravan_OpenConnectionDB opens.
        Me.LibraryConnection.TypeDb = "APOWER".ToUpper
        ConnGalravan = Me.LibraryConnection.Galravan_OpenConnectionDB

        Try

            lblQdc.Text = CurrentQdc

            ' This circuit query runs on Component_Library.ConnApower, filtered by panel and
            ' Id_Tactual, not on the connection opened above.
            da = New OleDb.OleDbDataAdapter("SELECT CirCod, CirCond FROM AeleCir Where CirQdc = ? AND Id = " & Component_Library.Id_Tactual, Component_Library.ConnApower)
            da.SelectCommand.Parameters.AddWithValue("@CirQdc", lblQdc.Text)
            da.Fill(DtCircuito)
            ' Bound before DtCondutor is filled; the Fill below adds rows to this same table
            ' object.
            cboCondutor.DataSource = DtCondutor
            cboCondutor.DisplayMember = "Eleleg"
            cboCondutor.ValueMember = "CodEle"

            da = Nothing

            da = New OleDb.OleDbDataAdapter(sql, ConnGalravan)
            ' When a range setting is Nothing an empty string is passed instead, so the parameter
            ' always has a value.
            da.SelectCommand.Parameters.AddWithValue("@IniCondutor", If(My.Settings.CircAuto_IniCondutor, ""))
            da.SelectCommand.Parameters.AddWithValue("@EndCondutor", If(My.Settings.CircAuto_EndCondutor, ""))
            da.Fill(DtCondutor)
            DsDataSet = Me.DsSource
            ' Rows from the caller-supplied table are merged into the dataset's dtCircuito table.
            DsDataSet.Tables("dtCircuito").Merge(Me.DtGrid_DataSource)

            CboSetCondutor.DataSource = DtCondutor
            CboSetCondutor.DisplayMember = "Eleleg"
            CboSetCondutor.ValueMember = "CodEle"

            ' Each pipe-separated setting entry becomes one combo item, in order, which fixes the
            ' index meanings used by the SelectedIndexChanged handlers.
            Dim itemsF() = My.Settings.CircAuto_ListaFase.Split("|")
            Dim itemsT() = My.Settings.CircAuto_ListaTerra.Split("|")

            For Each item In itemsF
                cboFase.Items.Add(item.ToString())
            Next

            For Each item In itemsT
                cboTerra.Items.Add(item.ToString())
            Next

            Dim CircCod As String = ""
            Dim CicCond As String = ""
            GridRegister.Refresh()

            Dim row As Integer
            For row = 0 To GridRegister.Rows.Count - 1
                ' The row's code is passed through CompleteString (width 6, space filler) before
                ' being matched against CirCod.
                CircCod = CompleteString(GridRegister.Rows(row).Cells(1).Value, 6, " ", True)
                Try
                    CicCond = ""
                    ' Found with a blank CirCond leaves the cell unchanged; not found or any
                    ' exception sets CircAuto_DefaultCondutor.
                    If DtCircuito.Select("CirCod = '" & CircCod & "'").Length > 0 Then
                        CicCond = DtCircuito.Select("CirCod = '" & CircCod & "'")(0).Item("CirCond").ToString
                        If CicCond.Trim <> "" Then GridRegister.Rows(row).Cells("cboCondutor").Value = CicCond
                    Else
                        GridRegister.Rows(row).Cells("cboCondutor").Value = My.Settings.CircAuto_DefaultCondutor
                    End If
                Catch ex As Exception
                    GridRegister.Rows(row).Cells("cboCondutor").Value = My.Settings.CircAuto_DefaultCondutor
                End Try

                ' Column 0 is the selection checkbox; every circuit starts checked.
                GridRegister.Rows(row).Cells(0).Value = True
            Next

            ' Moving from the initial -1 to a valid index raises the handlers, which fill the
            ' phase, neutral and earth columns for all rows; an index outside the list throws and
            ' lands in the Catch.
            cboFase.SelectedIndex = My.Settings.CircAuto_IniFase
            cboTerra.SelectedIndex = My.Settings.CircAuto_IniTerra

        Catch ex As Exception
            ' The error is reported and the form still opens with whatever was loaded; Finally
            ' still disposes the connection.
            Me.LibraryError.CreateErrorGalravan(ex, "Erro ao carregar o formulário de configuração adicional de circuitos automáticos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmCircuitoAuto001", False, "", "suporte@fornecedor.example", Nothing)
            Exit Sub

        Finally

            If ConnGalravan IsNot Nothing Then ConnGalravan.Dispose()
            btnSave.Focus()

        End Try

    End Sub

    ''' <summary>
    ''' Returns an ArrayList of
    ''' "code|phase|phaseSection|neutral|neutralSection|earth|earthSection|conductor" strings for
    ''' checked rows, or Nothing when none are checked or anything fails.
    ''' </summary>
    Public Function CreateListCircuit()
        Dim List_Circ As New ArrayList
        Dim Circ_Fase As Short, Circ_Terra As Short, Circ_Neutro As Short
        Dim Circ_SecaoFase As Single, Circ_SecaoTerra As Single, Circ_SecaoNeutro As Single
        Dim Circ_CircDesc As String = ""
        Dim Circ_Condutor As String

        Circ_Fase = 0 : Circ_Neutro = 0 : Circ_Terra = 0
        Circ_SecaoFase = 0 : Circ_SecaoNeutro = 0 : Circ_SecaoTerra = 0

        Circ_Condutor = My.Settings.CircAuto_DefaultCondutor

        Try

            Dim UserCfg As String = Galravan_GetCfg("AppData", "AENGEDWG", Component_Library.GetAppInstall() & "Dratevio.cfg")
            Dim ProjFolder As String = Galravan_GetCfg("AppData", "AENGEPROJ", Component_Library.GetAppInstall() & "Dratevio.cfg")

            ' Path is install folder + AENGEPROJ folder + \QUAD_TER_<AENGEDWG>.dat, both values
            ' read from Dratevio.cfg.
            Dim PathFileCfg As String = Component_Library.GetAppInstall() & ProjFolder & "\QUAD_TER_" & UserCfg & ".dat"
            Dim myFile As System.IO.StreamReader
            Dim Buff As String
            txtTemp.Clear()
            If My.Computer.FileSystem.FileExists(PathFileCfg) = True Then

                myFile = New System.IO.StreamReader(PathFileCfg, System.Text.Encoding.Default)

                ' Keeps every line that does not start with "<panel>|", so this panel's previous
                ' entries are dropped and replaced by the lines appended below; lines are rejoined
                ' with CR.
                While myFile.Peek <> -1
                    Buff = myFile.ReadLine
                    If Buff.StartsWith(Me.lblQdc.Text & "|") = False Then txtTemp.Text &= Buff & Chr(13)
                End While

                myFile.Close()

            End If

            Dim Row As DataGridViewRow

            For Each Row In GridRegister.Rows
                ' Only rows whose checkbox cell reads "true", in any letter case, are exported.
                If GridRegister.Rows(Row.Index).Cells.Item(0).Value Is Nothing = False Then
                    If GridRegister.Rows(Row.Index).Cells.Item(0).Value.ToString.ToLower = "True".ToLower Then

                        Circ_CircDesc = Row.Cells.Item(1).Value.ToString 'Código do circuito 
                        ' Cell texts are converted implicitly to Short and Single; a non-numeric
                        ' value throws and the Catch returns Nothing.
                        Circ_Fase = Row.Cells.Item(2).Value.ToString 'Fase do circuito 
                        Circ_SecaoFase = Row.Cells.Item(3).Value.ToString 'Secaão circuito 
                        Circ_Neutro = Row.Cells.Item(4).Value.ToString 'Flag neutro do circuito 
                        Circ_SecaoNeutro = Row.Cells.Item(5).Value.ToString 'Seção do Neutro do circuito 
                        Circ_Terra = Row.Cells.Item(6).Value.ToString 'Flag terra do circuito 
                        Circ_SecaoTerra = Row.Cells.Item(7).Value.ToString 'Seção do Terra do circuito 
                        Circ_Condutor = Row.Cells.Item(8).Value.ToString ' Condutor do circuito
                        List_Circ.Add(Circ_CircDesc & "|" & Circ_Fase & "|" & Circ_SecaoFase & "|" & Circ_Neutro & "|" & Circ_SecaoNeutro & "|" & Circ_Terra & "|" & Circ_SecaoTerra & "|" & Circ_Condutor)
                        ' For example panel Q1, circuit C01, phase 2, neutral 0, earth 1 writes
                        ' "Q1|C01|2F|0N|1T|0R|".
                        txtTemp.Text &= lblQdc.Text & "|" & Circ_CircDesc & "|" & Circ_Fase & "F|" & Circ_Neutro & "N|" & Circ_Terra & "T|0R|" & Chr(13)
                    End If
                End If
            Next

            ' With nothing checked the file is left untouched, since the save below is skipped.
            If List_Circ.Count <= 0 Then
                MsgBox("Informe pelo menos um circuito a ser traçado !", vbInformation, "Nenhum circuito informado")
                Return Nothing
            End If

            ' Overwrites the whole file with the kept lines plus this panel's new lines as plain
            ' text.
            txtTemp.SaveFile(PathFileCfg, RichTextBoxStreamType.PlainText)

            Return List_Circ

        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(ex, "Erro ao configurar as informações do circuitos automáticos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmCircuitoAuto002", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function

    Private Sub CboSetCondutor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSetCondutor.SelectedIndexChanged

    End Sub
End Class
