' Runs two grounding-electrode resistance calculations, one for a set of vertical rods and one for
' a horizontally buried cable, and saves, lists, reloads, prints and deletes their inputs and
' results as rows of APWRSPDA_DATERRAMENTO over the shared OleDb connection ConnApower_. On load
' it makes sure the connection exists, loads the three tables it uses (creating any that are
' missing), and binds the saved records whose Id equals Id_Tactual to lstAterramento. Choosing a
' list entry writes its ID into txt_ID_ATERRAMENTO, and that box's TextChanged handler calls
' GetFields to fill the fields from the cached DataTable, so that box connects the list to the
' fields. Save and delete re-query the cache and rebuild the list, which starts that chain again.
Imports Library_ObviNix
Imports JalriRa.ApwrDatabase
Imports Galravan.Library.Component
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolTip
Public Class frmAterramentoSpda


    ''' <summary>
    ''' Error logger that every Catch block in the form reports to; it is created in the constructor
    ''' after InitializeComponent, so it exists before Load runs.
    ''' </summary>
    Dim LibraryError As LibraryError
    Public Sub New()
        'Essa Chamada é exigida pelo designer.
        InitializeComponent()
        'LibraryError
        LibraryError = New LibraryError()

    End Sub
    ''' <summary>
    ''' In-memory copies of the three tables: the rod lookup table, the soil table, and the saved
    ''' calculation records filtered by Id_Tactual; print, list filling and GetFields all read these
    ''' copies, not the database.
    ''' </summary>
    Dim Dt_ApwrSpda_Haste As DataTable = New DataTable
    Dim Dt_ApwrSpda_RSolo As DataTable = New DataTable
    Dim Dt_ApwrSpda_DAterramento As DataTable = New DataTable
    Private DesconsiderarConsulta As Boolean = False
    ''' <summary>
    ''' Class name handed to the error logger with each report.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmaterramentoSpda"


    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Printing uses the cached record table, so an empty cache (nothing saved for the current
        ' Id) stops here.
        If Dt_ApwrSpda_DAterramento.Rows.Count <= 0 Then
            MsgBox("Não existe cálculo de aterramento a ser impresso!", MsgBoxStyle.Information, "Sem registro cadastrado")

            Exit Sub

        End If
        ' The print form gets the whole cached record table and two selector strings; this form is
        ' hidden before the print form opens modally.
        Dim frm_print As DraviRa.frmPrint = New DraviRa.frmPrint
        With frm_print
            .DataSource = Me.Dt_ApwrSpda_DAterramento
            .TypePrint = "printlayout1"
            .TypeForm = "Aterramento".ToLower()
            Me.Hide()
            .ShowDialog()
        End With
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        DeleteReg()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Clearing needs a Yes; ClearFields leaves the ID box alone, so it is emptied separately,
        ' which also makes GetFields return early.
        If MsgBox("Deseja limpar os campos para cadastro de novo cálculo de aterramento?", MsgBoxStyle.YesNo, "Limpar campos") = MsgBoxResult.No Then
            Exit Sub
        End If
        ClearFields()
        Me.txt_ID_ATERRAMENTO.Text = ""
    End Sub

    Private Sub btnAterCad_Click(sender As Object, e As EventArgs) Handles btnAterCad.Click
        ' Opens the lookup form modally, tagged with this button's name so that form can tell who
        ' called it, and drops the shared reference once it closes.
        frm_ConsultaTabela = New DraviRa.frmConsultaTabela
        With frm_ConsultaTabela
            .IdForm = "btnAterCad"
            .ShowDialog()
        End With
        frm_ConsultaTabela = Nothing

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveReg()
    End Sub

    Private Sub btnCalcHaste_Click(sender As Object, e As EventArgs) Handles btnCalcHaste.Click
        Calc_HasteVertical()
    End Sub

    Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
        Calc_EntHorizontal()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing the form raises Disposed, whose handler clears the module-level reference to
        ' this form.
        Me.Dispose(True)
    End Sub

    Private Sub frmAterramentoSpda_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Clears the module-level reference so code holding it no longer sees this disposed
        ' instance.
        frm_AterramentoSpda = Nothing
    End Sub


    Private Sub frmAterramentoSpda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The connection is shared with other code and only opened here when nobody has set it
            ' up yet.
            If ConnApower_ Is Nothing Then
                ConnApower_ = ValidateConnection("apower_")
            End If

            ' The tables must be loaded before FillLst_Aterramento, which binds the list to the
            ' record table; any of them can come back Nothing if its load and creation both fail.
            Dt_ApwrSpda_Haste = ValidateTable_APWRSPDA_Haste()
            Dt_ApwrSpda_RSolo = ValidateTable_APWRSPDA_RSolo()
            Dt_ApwrSpda_DAterramento = ValidateTable_APWRSPDA_DATERRAMENTO()
            FillLst_Aterramento()

        Catch ex As Exception
            ' Any failure during load is logged rather than shown as an unhandled exception, which
            ' leaves the form open with whatever tables were loaded.
            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição - Carregando dados de aterramento de SPDA - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAterramentoSpda_Load", False, "", "suporte@empresa.example")
        End Try

    End Sub
    Private Sub txt_ID_ATERRAMENTO_TextChanged(sender As Object, e As EventArgs) Handles txt_ID_ATERRAMENTO.TextChanged
        ' Each change of the ID box reloads the fields, including the change to "" made before
        ' every new selection; GetFields then clears and returns early.
        GetFields()
    End Sub
    Private Sub txt_ResDHaste_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_ResDHaste.KeyPress
        ' All six numeric input boxes pass their key presses through the same Trata_Keypress call
        ' with the same flags.
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txt_ResDHaste_TextChanged(sender As Object, e As EventArgs) Handles txt_ResDHaste.TextChanged

    End Sub

    Private Sub txt_ResSolo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_ResSolo.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txt_ResSolo_TextChanged(sender As Object, e As EventArgs) Handles txt_ResSolo.TextChanged

    End Sub

    Private Sub txt_Raio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_Raio.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub
    Private Sub txt_Raio_TextChanged(sender As Object, e As EventArgs) Handles txt_Raio.TextChanged

    End Sub

    Private Sub txt_ResSoloHor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_ResSoloHor.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txt_ResSoloHor_TextChanged(sender As Object, e As EventArgs) Handles txt_ResSoloHor.TextChanged

    End Sub

    Private Sub txt_AreaHor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_AreaHor.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub
    Private Sub txt_AreaHor_TextChanged(sender As Object, e As EventArgs) Handles txt_AreaHor.TextChanged

    End Sub

    Private Sub txt_ProfHor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_ProfHor.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txt_ProfHor_TextChanged(sender As Object, e As EventArgs) Handles txt_ProfHor.TextChanged

    End Sub

    Private Sub txt_ResDeHor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_ResDeHor.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub
    Private Sub txt_ResDeHor_TextChanged(sender As Object, e As EventArgs) Handles txt_ResDeHor.TextChanged

    End Sub
    Private Sub lstAterramento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAterramento.SelectedIndexChanged

    End Sub
    Private Sub lstAterramento_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstAterramento.SelectedValueChanged
        ' Fields and ID are cleared first so a non-numeric selection, such as while the list is
        ' being rebound, leaves the form empty.
        ClearFields()
        Me.txt_ID_ATERRAMENTO.Text = ""
        If Not IsNumeric(lstAterramento.SelectedValue) Then
            Exit Sub
        End If

        ' Setting the ID text fires txt_ID_ATERRAMENTO_TextChanged, which loads the record through
        ' GetFields.
        Me.txt_ID_ATERRAMENTO.Text = lstAterramento.SelectedValue
    End Sub

    ''' <summary>
    ''' Loads the saved records for Id_Tactual; when the select fails with an error that names the
    ''' table, the table is taken to be missing and is created empty, and any other error is logged
    ''' and Nothing is returned.
    ''' </summary>
    Function ValidateTable_APWRSPDA_DATERRAMENTO() As DataTable
        Dim Dt As DataTable = New DataTable
        Dim SQLString As String = "" : Dim iexec As Integer
        Try
            Dim Da_Table As OleDb.OleDbDataAdapter
            Da_Table = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_DATERRAMENTO Where Id = " & Id_Tactual, ConnApower_)
            Da_Table.Fill(Dt)
            Return Dt
        Catch ex As Exception
            ' The table name and the message are both lower-cased, so the check ignores case; an
            ' error whose text does not mention the table goes to the log path.
            If ex.Message.ToString.ToLower.Contains("APWRSPDA_DATERRAMENTO".ToLower) = False Then
                LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição - Validação de dados de aterramento de SPDA (1) dados do aterramento - DataAtrFied - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ValidateTable_APWRSPDA_DATERRAMENTO", False, "", "suporte@empresa.example")
                Return Nothing
            Else
                Try
                    ' The schema lists every column that SaveReg writes and GetFields reads;
                    ' ID_ATERRAMENTO is the autoincrement key that Update and Delete match on.
                    SQLString = "CREATE TABLE APWRSPDA_DATERRAMENTO (ID_ATERRAMENTO AUTOINCREMENT, ID INT, ID_ESTRUT INT, DES_ATERRAMENTO CHAR, NUM_RESDES_HASTE DOUBLE, NUM_RESSOLO_HASTE DOUBLE, NUM_TAM_HASTE SINGLE, NUM_RAIO_HASTE SINGLE, NUM_REST_HASTE SINGLE, NUM_QTD_HASTE INT, NUM_RESFINAL_HASTE SINGLE, "
                    SQLString = SQLString & "NUM_RESSOLO_HOR SINGLE, NUM_AREA_HOR DOUBLE, NUM_PROF_HOR DOUBLE, NUM_RESDES_HOR DOUBLE, NUM_COMPCABO_HOR DOUBLE, FIELD1 CHAR, FIELD2 CHAR, FIELD3 CHAR)"
                    Dim cmd_SQL As New OleDb.OleDbCommand
                    iexec = 0
                    With cmd_SQL
                        .CommandText = SQLString
                        .CommandType = CommandType.Text
                        .Connection = ConnApower_
                        .ExecuteNonQuery()
                    End With

                    ' The table was just created, so the new select needs no Id filter and returns
                    ' no rows.
                    Dt = Nothing : Dt = New DataTable

                    Dim db As OleDb.OleDbDataAdapter
                    db = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_DATERRAMENTO", ConnApower_)
                    db.Fill(Dt)
                    Return Dt

                Catch ex2 As Exception
                    LibraryError.CreateErrorGalravan(ex2, "Ocorrência de restrição - Validação de dados de aterramento de SPDA - DataAtrFied -  " & ex2.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRSPDA_DATERRAMENTO", False, "", "suporte@empresa.example")
                    Return Nothing
                End Try
            End If
        End Try

    End Function
    ''' <summary>
    ''' Same missing-table pattern as the record table, but after creating APWRSPDA_HASTE it also
    ''' inserts the fixed rows that Calc_HasteVertical walks through.
    ''' </summary>
    Function ValidateTable_APWRSPDA_Haste() As DataTable
        Dim Dt As DataTable = New DataTable
        Dim SQLString As String = "" : Dim iexec As Integer
        Try
            Dim Da_Table As OleDb.OleDbDataAdapter
            Da_Table = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_Haste", ConnApower_)
            Da_Table.Fill(Dt)
            Return Dt
        Catch ex As Exception
            If ex.Message.ToString.ToLower.Contains("APWRSPDA_Haste".ToLower) = False Then
                LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição - Validação de dados de aterramento de SPDA (1) - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ValidateTable_APWRSPDA_Haste", False, "", "suporte@empresa.example")
                Return Nothing
            Else
                Try
                    ' NUM_HASTE holds the rod count copied into txt_QtdHaste, and NUM_25 holds the
                    ' factor that Calc_HasteVertical multiplies by; the other number columns are
                    ' not read in this form.
                    SQLString = "CREATE TABLE APWRSPDA_HASTE (NUM_HASTE INT, NUM_25 SINGLE, NUM_3 SINGLE, NUM_4 SINGLE, NUM_5 SINGLE, NUM_TOTAL SINGLE, FIELD1 CHAR, FIELD2 CHAR)"
                    Dim cmd_SQL As New OleDb.OleDbCommand
                    iexec = 0
                    With cmd_SQL
                        .CommandText = SQLString
                        .CommandType = CommandType.Text
                        .Connection = ConnApower_
                        .ExecuteNonQuery()
                        ' Rows are inserted in rod-count order from 2 to 15; the calculation reads
                        ' them by position and assumes this order comes back from Select *.
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (2, 0.564 , 0.555 , 0.543 , 0.535 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (3, 0.406 , 0.395 , 0.381 , 0.372 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (4, 0.321 , 0.310 , 0.297 , 0.288 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (5, 0.268 , 0.258 , 0.245 , 0.236 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (6, 0.231 , 0.221 , 0.209 , 0.201 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (7, 0.204 , 0.195 , 0.182 , 0.175 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (8, 0.183 , 0.174 , 0.162 , 0.155 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (9, 0.166 , 0.157 , 0.147 , 0.014 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (10, 0.152 , 0.144 , 0.134 , 0.127 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (11, 0.140 , 0.133 , 0.123 , 0.117 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (12, 0.131 , 0.123 , 0.114 , 0.108 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (13, 0.122 , 0.115 , 0.106 , 0.101 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (14, 0.115 , 0.108 , 0.100 , 0.094 ,0,'','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_HASTE Values (15, 0.109 , 0.102 , 0.094 , 0.089 ,0,'','')" : iexec = .ExecuteNonQuery
                    End With
                    Dt = Nothing : Dt = New DataTable

                    Dim da As OleDb.OleDbDataAdapter
                    da = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_Haste", ConnApower_)
                    da.Fill(Dt)
                    Return Dt

                Catch ex2 As Exception
                    LibraryError.CreateErrorGalravan(ex2, "Ocorrência de restrição - Validação de dados de aterramento de SPDA - " & ex2.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ValidateTable_APWRSPDA_Haste", False, "", "suporte@empresa.example")
                    Return Nothing
                End Try
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same missing-table pattern for the soil table; both columns are created as CHAR, so ranges
    ''' such as '250 - 500' are kept as text, and nothing in this form reads the table after loading
    ''' it.
    ''' </summary>
    Function ValidateTable_APWRSPDA_RSolo() As DataTable
        Dim Dt As DataTable = New DataTable
        Dim SQLString As String = "" : Dim iexec As Integer
        Try
            Dim Da_Table As OleDb.OleDbDataAdapter
            Da_Table = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_RSOLO", ConnApower_)
            Da_Table.Fill(Dt)
            Return Dt
        Catch ex As Exception
            If ex.Message.ToString.ToLower.Contains("APWRSPDA_RSOLO".ToLower) = False Then
                LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição - Validação de dados de aterramento de SPDA (2) Solo - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ValidateTable_APWRSPDA_RSolo", False, "", "suporte@empresa.example")
                Return Nothing
            Else
                Try
                    SQLString = "CREATE TABLE APWRSPDA_RSOLO (DES_TIPO CHAR, NUM_VALOR CHAR, FIELD1 CHAR, FIELD2 CHAR)"
                    Dim cmd_SQL As New OleDb.OleDbCommand
                    iexec = 0
                    With cmd_SQL
                        .CommandText = SQLString
                        .CommandType = CommandType.Text
                        .Connection = ConnApower_
                        .ExecuteNonQuery()
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Areia', '250 - 500','','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Argila', '20 - 60','','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Argila e areia', '80 - 200','','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Lama', '5 - 100','','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Limo', '20 - 100','','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Humus', '10 - 150','','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Turfa', '150 - 300','','')" : iexec = .ExecuteNonQuery
                        .CommandText = "Insert Into APWRSPDA_RSOLO Values ('Rocha', '1000','','')" : iexec = .ExecuteNonQuery

                    End With
                    Dt = Nothing : Dt = New DataTable

                    Dim da As OleDb.OleDbDataAdapter
                    da = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_RSOLO", ConnApower_)
                    da.Fill(Dt)
                    Return Dt

                Catch ex2 As Exception
                    LibraryError.CreateErrorGalravan(ex2, "Ocorrência de restrição - Validação de dados de aterramento de SPDA Solo - " & ex2.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ValidateTable_APWRSPDA_RSolo", False, "", "suporte@empresa.example")
                    Return Nothing
                End Try
            End If
        End Try
    End Function
#Region "Calcular"

    ''' <summary>
    ''' Computes one rod's resistance, then steps through the rod table until the combined
    ''' resistance drops below the target; returns -1 on success and 0 after a validation message or
    ''' an error.
    ''' </summary>
    Function Calc_HasteVertical() As Double
        Try
            lblInfoHaste.Visible = False


            ' Each input is checked in screen order and the first invalid one gets focus, so CDbl
            ' below only runs on numeric text.
            If Not IsNumeric(txt_ResDHaste.Text) Then
                MsgBox("Informe um valor válido para o campo 'Resistência desejada'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_ResDHaste.Focus()
                Return 0
            End If
            If Not IsNumeric(txt_ResSolo.Text) Then
                MsgBox("Informe um valor válido para o campo 'Resistividade do solo'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_ResSolo.Focus()
                Return 0
            End If
            If Not IsNumeric(txt_TamHaste.Text) Then
                MsgBox("Informe o tamanho da Haste'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_TamHaste.Focus()
                Return 0
            End If
            If Not IsNumeric(txt_Raio.Text) Then
                MsgBox("Informe o raio da Haste ou o diâmetro / 2'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_Raio.Focus()
                Return 0
            End If
            Dim dResSolo As Double = 0
            Dim dTamHaste As Double = 0
            Dim dRaio As Double = 0
            Dim dResHaste As Double = 0
            Dim dResDes As Double = 0
            Dim dResFinal As Double = 0
            Dim i As Integer = 0

            dResDes = CDbl(Me.txt_ResDHaste.Text)
            dResSolo = CDbl(Me.txt_ResSolo.Text)
            dTamHaste = CDbl(Me.txt_TamHaste.Text)
            dRaio = CDbl(Me.txt_Raio.Text)

            ' The radius entry is halved and divided by 100 before use. Example: resistivity 100,
            ' length 2.4, radius entry 2 gives 2/2/100 = 0.01, ln(4.8/0.01) = ln(480) = 6.174, and
            ' 100*6.174/(2*pi*2.4) = 617.4/15.08 = about 40.94.
            dResHaste = (dResSolo * Math.Log(((2 * dTamHaste) / ((dRaio / 2) / 100)))) / (2 * Math.PI * dTamHaste)

            dResFinal = dResHaste
            ' One rod is the default when the single rod already meets the target and the loop
            ' body never runs.
            txt_QtdHaste.Text = 1
            ' Continues while the result is still at or above the target. With 40.94 and a target
            ' of 10, the NUM_25 factors 0.564, 0.406, 0.321, 0.268 and 0.231 give 23.09, 16.62,
            ' 13.14, 10.97 and 9.46, stopping at 6 rods.
            Do While dResFinal >= dResDes
                If (Dt_ApwrSpda_Haste.Rows.Count - 1) >= i Then
                    ' Each pass uses the single-rod value times this row's factor, so the result
                    ' reflects this row only and does not build on earlier rows.
                    dResFinal = dResHaste * Dt_ApwrSpda_Haste(i).Item("Num_25")
                    txt_QtdHaste.Text = Dt_ApwrSpda_Haste(i).Item("Num_Haste")

                    i += 1

                Else
                    ' Running out of rows shows the warning label and resets the count to 1, while
                    ' dResFinal keeps the last row's product, which is what gets displayed.
                    lblInfoHaste.Visible = True
                    txt_QtdHaste.Text = 1
                    Exit Do
                End If




            Loop

            ' Both results are shown rounded to two decimals; SaveReg later reads these rounded
            ' texts back.
            txt_ResFinalHaste.Text = FormatNumber(dResFinal, 2)
            txt_Result_HasteVertical.Text = FormatNumber(dResHaste, 2)

            Return -1

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição de cálculo - Haste Vertical - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_HasteVertical", False, "", "suporte@empresa.example")
            txt_Result_HasteVertical.Text = "-"
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Lengthens the buried cable in 0.5 steps until its resistance drops to the target or below,
    ''' then shows the length; every path, success included, returns the Double default 0, so the
    ''' outcome is read from txt_CaboHor.
    ''' </summary>
    Function Calc_EntHorizontal() As Double
        Try
            lblInfoHor.Visible = False
            If Not IsNumeric(txt_ResSoloHor.Text) Then
                MsgBox("Informe um valor válido para o campo 'Resistividade do solo'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_ResSoloHor.Focus()
                Return 0
            End If
            If Not IsNumeric(txt_AreaHor.Text) Then
                MsgBox("Informe um valor válido para o campo 'Área'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_AreaHor.Focus()
                Return 0
            End If
            If Not IsNumeric(txt_ProfHor.Text) Then
                MsgBox("Informe um valor válido para o campo 'Profundidade'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_ProfHor.Focus()
                Return 0
            End If
            If Not IsNumeric(txt_ResDeHor.Text) Then
                MsgBox("Informe um valor válido para o campo 'Resistência desejada'!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_ResDeHor.Focus()
                Return 0
            End If

            Dim dArea As Double = New Double
            Dim dRaio As Double = New Double
            Dim dProf As Double = New Double
            Dim dProfCabo As Double = New Double
            Dim dResFinal As Double = New Double
            Dim dResDes As Double = New Double
            Dim dResSolo As Double = New Double

            dArea = CDbl(txt_AreaHor.Text)
            ' The area is turned into the diameter of a circle with that area, divided by 1000.
            ' Example: area 100 gives sqrt(400/pi) = 11.28, then 0.01128.
            dRaio = Math.Sqrt(4 * dArea / Math.PI) / 1000
            dProf = CDbl(txt_ProfHor.Text)
            ' The starting cable length is ten times the depth, so depth 0.5 starts at 5.
            dProfCabo = CDbl(txt_ProfHor.Text) * 10
            dResSolo = CDbl(txt_ResSoloHor.Text)
            dResDes = CDbl(txt_ResDeHor.Text)
            ' Example: resistivity 100, depth 0.5, length 5, value 0.01128: ln(20/0.01128) = 7.48,
            ' ln(2*5/0.5) = 3.00, and 100*(7.48+3.00-2)/(2*pi*5) = 848/31.42 = about 27.0.
            dResFinal = (dResSolo * (Math.Log(4 * (dProfCabo / dRaio)) + Math.Log(2 * (dProfCabo / dProf)) - 2)) / (2 * Math.PI * dProfCabo)
            ' A start value already at or below the target skips the loop and shows the starting
            ' length unchanged.
            Do While dResFinal > dResDes
                dProfCabo += 0.5
                dResFinal = (dResSolo * (Math.Log(4 * (dProfCabo / dRaio)) + Math.Log(2 * (dProfCabo / dProf)) - 2)) / (2 * Math.PI * dProfCabo)
                ' A negative or infinite result, or a target of zero or less, ends the search with
                ' the warning label and "-", because the loop could not reach the target; the
                ' target check only runs once the loop has started.
                If dResFinal < 0 Or Double.IsInfinity(dResFinal) Or dResDes <= 0 Then
                    lblInfoHor.Visible = True
                    txt_CaboHor.Text = "-"
                    Return 0
                End If

            Loop
            txt_CaboHor.Text = FormatNumber(dProfCabo, 2)

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição de cálculo - Enterrado Horizontalmente - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_EntHorizontal", False, "", "suporte@empresa.example")
            txt_CaboHor.Text = "-"
            Return 0
        End Try
    End Function
#End Region

#Region "Salvar"
    ''' <summary>
    ''' Builds an Update when the ID box holds a positive number and an Insert otherwise, runs it,
    ''' and then refreshes the cache and list; returns True or False, and PromptMsg False skips the
    ''' confirmation.
    ''' </summary>
    Function SaveReg(Optional PromptMsg As Boolean = True)
        Try
            Dim SQLString As String : Dim cmd_SQL As OleDb.OleDbCommand : Dim iexec As Integer
            Dim InsertSQL As Boolean = False
            ' The description is required because the list shows it and the confirmation dialog
            ' uses it.
            If txt_DES_ATERRAMENTO.Text.Trim = "" Then
                MsgBox("Informe a descrição do cálculo (registro) de aterramento primeiro!", MsgBoxStyle.Information, msgbox_CampoInvalido)
                txt_DES_ATERRAMENTO.Focus()
                Return False
            End If

            If PromptMsg = True Then
                If MsgBox("Deseja salvar os dados do aterramento do projeto?", MsgBoxStyle.YesNo, msgbox_Salvar) = MsgBoxResult.No Then
                    Return False
                End If
            End If

            ' Blank or non-numeric fields are written back as "0" so SqlNum's CDbl cannot fail;
            ' the form then shows these zeros too.
            If Not IsNumeric(Me.txt_ResDHaste.Text) Then txt_ResDHaste.Text = "0"
            If Not IsNumeric(Me.txt_ResSolo.Text) Then txt_ResSolo.Text = "0"
            If Not IsNumeric(Me.txt_TamHaste.Text) Then txt_TamHaste.Text = "0"
            If Not IsNumeric(Me.txt_Raio.Text) Then txt_Raio.Text = "0"
            If Not IsNumeric(Me.txt_QtdHaste.Text) Then txt_QtdHaste.Text = "0"
            If Not IsNumeric(Me.txt_Result_HasteVertical.Text) Then txt_Result_HasteVertical.Text = "0"
            If Not IsNumeric(Me.txt_ResFinalHaste.Text) Then txt_ResFinalHaste.Text = "0"
            If Not IsNumeric(Me.txt_ResSoloHor.Text) Then txt_ResSoloHor.Text = "0"
            If Not IsNumeric(Me.txt_AreaHor.Text) Then txt_AreaHor.Text = "0"
            If Not IsNumeric(Me.txt_ProfHor.Text) Then txt_ProfHor.Text = "0"
            If Not IsNumeric(Me.txt_ResDeHor.Text) Then txt_ResDeHor.Text = "0"
            If Not IsNumeric(Me.txt_CaboHor.Text) Then txt_CaboHor.Text = "0"

            SQLString = ""

            ' Example: "12" gives "012", which is 12, so the record is updated; an empty ID gives
            ' "0", which is 0, so a new record is inserted.
            If IsNumeric(Me.txt_ID_ATERRAMENTO.Text) And Integer.Parse("0" & Me.txt_ID_ATERRAMENTO.Text) > 0 Then
                ' Numbers go into the SQL as literals written with a dot as decimal separator, since
                ' SQL numeric literals use a dot while the form may show a comma. Only the description
                ' is bound as a parameter.
                SQLString = "Update APWRSPDA_DATERRAMENTO Set " _
                                & "DES_ATERRAMENTO = ?, " _
                                & "NUM_RESDES_HASTE = " & SqlNum(txt_ResDHaste.Text) & ", " _
                                & "NUM_RESSOLO_HASTE = " & SqlNum(txt_ResSolo.Text) & ", " _
                                & "NUM_TAM_HASTE = " & SqlNum(txt_TamHaste.Text) & ", "
                SQLString = SQLString _
                                & "NUM_REST_HASTE = " & SqlNum(txt_Result_HasteVertical.Text) & ", " _
                                & "NUM_RAIO_HASTE = " & SqlNum(txt_Raio.Text) & ", " _
                                & "NUM_QTD_HASTE = " & SqlNum(txt_QtdHaste.Text) & ", " _
                                & "NUM_RESFINAL_HASTE = " & SqlNum(txt_ResFinalHaste.Text) & ", "
                SQLString = SQLString _
                                & "NUM_RESSOLO_HOR = " & SqlNum(txt_ResSoloHor.Text) & ", " _
                                & "NUM_AREA_HOR = " & SqlNum(txt_AreaHor.Text) & ", " _
                                & "NUM_PROF_HOR = " & SqlNum(txt_ProfHor.Text) & ", " _
                                & "NUM_RESDES_HOR = " & SqlNum(txt_ResDeHor.Text) & ", " _
                                & "NUM_COMPCABO_HOR = " & SqlNum(txt_CaboHor.Text) & ""

                ' The key comes from the ID text box as it stands, which the guard above showed to
                ' be numeric.
                SQLString = SQLString & " WHERE Id_Aterramento = " & txt_ID_ATERRAMENTO.Text
            Else
                ' New records take Id_Tactual as their Id, so they show up in the list and cache,
                ' which are filtered by that value.
                SQLString = "Insert Into APWRSPDA_DATERRAMENTO " _
                                & "(Id, " _
                                & "DES_ATERRAMENTO, " _
                                & "NUM_RESDES_HASTE, " _
                                & "NUM_RESSOLO_HASTE, " _
                                & "NUM_TAM_HASTE, " _
                                & "NUM_REST_HASTE, " _
                                & "NUM_RAIO_HASTE, " _
                                & "NUM_QTD_HASTE, " _
                                & "NUM_RESFINAL_HASTE, " _
                                & "NUM_RESSOLO_HOR, "

                SQLString = SQLString _
                                & "NUM_AREA_HOR, " _
                                & "NUM_PROF_HOR, " _
                                & "NUM_RESDES_HOR, " _
                                & "NUM_COMPCABO_HOR) " _
                                & "Values (" & Id_Tactual & ", " _
                                & "?, " _
                                & SqlNum(txt_ResDHaste.Text) & ", " _
                                & SqlNum(txt_ResSolo.Text) & ",  " _
                                & SqlNum(txt_TamHaste.Text) & ", "

                SQLString = SQLString _
                                & SqlNum(txt_Result_HasteVertical.Text) & ", " _
                                & SqlNum(txt_Raio.Text) & ",  " _
                                & SqlNum(txt_QtdHaste.Text) & ", " _
                                & SqlNum(txt_ResFinalHaste.Text) & ", "

                SQLString = SQLString _
                                & SqlNum(txt_ResSoloHor.Text) & ", " _
                                & SqlNum(txt_AreaHor.Text) & ", " _
                                & SqlNum(txt_ProfHor.Text) & ", " _
                                & SqlNum(txt_ResDeHor.Text) & ", " _
                                & SqlNum(txt_CaboHor.Text) & ")"
                ' Marks the insert so the form clears afterwards; a new autoincrement key is not
                ' read back here.
                InsertSQL = True

            End If

            cmd_SQL = New OleDb.OleDbCommand
            With cmd_SQL
                .CommandType = CommandType.Text
                .CommandText = SQLString
                .Connection = ConnApower_
                ' OleDb fills ? placeholders by position, so this one parameter goes into the
                ' single ? in either statement whatever its name; commas in the description are
                ' stored as dots.
                .Parameters.AddWithValue("@DES_ATERRAMENTO", txt_DES_ATERRAMENTO.Text.Trim.Replace(",", "."))
                iexec = .ExecuteNonQuery

            End With
            Dim id_Resist As Integer = -1
            ' The current selection is saved before the list is rebound, so after an update the
            ' same record can be selected again.
            If lstAterramento.SelectedValue >= 0 Then id_Resist = lstAterramento.SelectedValue
            ' The cache is only re-read when a row was changed; the list below is rebuilt either
            ' way.
            If iexec > 0 Then
                Dt_ApwrSpda_DAterramento = Nothing
                Dt_ApwrSpda_DAterramento = New DataTable
                Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM APWRSPDA_DATERRAMENTO Where Id = " & Id_Tactual, ConnApower_)
                da.Fill(Me.Dt_ApwrSpda_DAterramento)
                da = Nothing

            End If
            FillLst_Aterramento()
            ' After an insert the form is emptied for the next entry; after an update, setting the
            ' list selection runs SelectedValueChanged and then GetFields, which shows the saved
            ' values again.
            If InsertSQL Then
                ClearFields()
                Me.txt_ID_ATERRAMENTO.Text = ""
            Else
                ' With a single record, index 0 is that record; otherwise the saved ID is restored
                ' by value.
                If Dt_ApwrSpda_DAterramento.Rows.Count = 1 Then
                    lstAterramento.SelectedIndex = 0
                Else
                    lstAterramento.SelectedValue = id_Resist
                End If
            End If
            Return True
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição ao salvar os dados do aterramento - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveReg", True, "", "suporte@empresa.example")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CDbl reads the text with the current culture and the invariant culture writes it back.
    ''' Example: "2,5" under a comma culture becomes 2.5 and then "2.5".
    ''' </summary>
    Private Function SqlNum(ByVal sValue As String) As String
        Return CDbl(sValue).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Delete"
    ''' <summary>
    ''' Deletes the record whose key is in the ID box after three checks and a confirmation; the
    ''' cache and list are rebuilt only when a row was removed.
    ''' </summary>
    Function DeleteReg() As Boolean
        Try
            Dim SQLString As String : Dim cmd_SQL As OleDb.OleDbCommand : Dim iexec As Integer
            ' An empty list means nothing exists to delete for the current Id.
            If lstAterramento.Items.Count <= 0 Then
                MsgBox("Não existem registros cadastrados a serem excluidos!", MsgBoxStyle.Information, "Registro inválido")
                txt_DES_ATERRAMENTO.Focus()
                Return False
            End If
            ' The ID box is set only through a list selection, so empty means nothing is selected.
            If Me.txt_ID_ATERRAMENTO.Text = "" Then
                MsgBox("Informe um registro válido a ser excluido primeiro !", MsgBoxStyle.Information, "Registro inválido")
                lstAterramento.Focus()
                Return False
            End If

            If MsgBox("Deseja realmente excluir os dados do aterramento " & txt_DES_ATERRAMENTO.Text & "?", MsgBoxStyle.YesNo, "Excluir registro") = MsgBoxResult.No Then
                Return False
            End If
            cmd_SQL = New OleDb.OleDbCommand
            iexec = 0
            With cmd_SQL
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                ' The numeric key from the ID box goes straight into the statement, matching the
                ' key that Update uses in SaveReg.
                .CommandText = "Delete From APWRSPDA_DATERRAMENTO Where Id_Aterramento = " & Me.txt_ID_ATERRAMENTO.Text
                iexec = .ExecuteNonQuery
            End With
            If iexec > 0 Then
                Dt_ApwrSpda_DAterramento = Nothing
                Dt_ApwrSpda_DAterramento = New DataTable

                Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("Select * From ApwrSpda_DAterramento Where Id = " & Id_Tactual, ConnApower_)
                da.Fill(Dt_ApwrSpda_DAterramento)
                ' ClearFields leaves the ID box alone, so it is emptied separately before the list
                ' is rebound to the refreshed cache.
                ClearFields()
                Me.txt_ID_ATERRAMENTO.Text = ""
                FillLst_Aterramento()

            End If

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição ao excluir os dados do aterramento - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "DeleteReg", True, "", "suporte@empresa.example")
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Rebinds lstAterramento to the cached record table, with DES_ATERRAMENTO as display text and
    ''' ID_ATERRAMENTO as value; returns True as an Object.
    ''' </summary>
    Function FillLst_Aterramento()
        ' The DataSource is cleared first because a WinForms ListBox does not allow Items.Clear
        ' while it is bound.
        lstAterramento.DataSource = Nothing
        lstAterramento.Items.Clear()
        Dim lib_comp As New LibraryComponent
        With lib_comp
            .FillListBox(Me.lstAterramento, Me.Dt_ApwrSpda_DAterramento, "DES_ATERRAMENTO", "ID_ATERRAMENTO", False)
        End With


        lib_comp = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Empties every input and result box except the ID box, which callers clear themselves when
    ''' needed.
    ''' </summary>
    Private Sub ClearFields()
        txt_AreaHor.Text = ""
        txt_CaboHor.Text = ""
        txt_DES_ATERRAMENTO.Text = ""
        txt_ProfHor.Text = ""
        txt_QtdHaste.Text = ""
        txt_Raio.Text = ""
        txt_ResDeHor.Text = ""
        txt_ResDHaste.Text = ""
        txt_ResFinalHaste.Text = ""
        txt_ResSolo.Text = ""
        txt_ResSoloHor.Text = ""
        txt_TamHaste.Text = ""
        txt_Result_HasteVertical.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the fields from the cached record that matches the list's SelectedValue, not the ID
    ''' text; it returns False when there is nothing to show and logs and returns False on any
    ''' error.
    ''' </summary>
    Function GetFields() As Boolean
        Try
            ' Clearing first means any early return leaves the fields empty instead of showing the
            ' previous record.
            ClearFields()

            If txt_ID_ATERRAMENTO.Text = "" Then
                Return False
            End If
            If lstAterramento.Items.Count <= 0 Then
                Return False
            End If
            ' A negative SelectedValue is treated as no selection.
            If lstAterramento.SelectedValue < 0 Then
                Return False
            End If
            If Dt_ApwrSpda_DAterramento Is Nothing Then
                Dim da As OleDb.OleDbDataAdapter
                da = New OleDb.OleDbDataAdapter("Select * From APWRSPDA_DATERRAMENTO Where Id = " & Id_Tactual, ConnApower_)
                da.Fill(Me.Dt_ApwrSpda_DAterramento)
                da = Nothing
            End If
            ' Select returns the matching rows and (0) takes the first; when no cached row has
            ' that ID, indexing the empty result throws and the Catch logs it.
            Dim dr As DataRow = Dt_ApwrSpda_DAterramento.Select("ID_Aterramento = " & lstAterramento.SelectedValue)(0)
            txt_DES_ATERRAMENTO.Text = dr("DES_ATERRAMENTO").ToString.Trim
            txt_ResDHaste.Text = dr("NUM_RESDES_HASTE").ToString
            txt_ResSolo.Text = dr("NUM_RESSOLO_HASTE").ToString
            txt_TamHaste.Text = dr("NUM_TAM_HASTE").ToString
            txt_Raio.Text = dr("NUM_RAIO_HASTE").ToString
            txt_Result_HasteVertical.Text = dr("NUM_REST_HASTE").ToString
            txt_QtdHaste.Text = dr("NUM_QTD_HASTE").ToString
            ' The "0" prefix turns an empty value into "0" before parsing. Example: "" becomes
            ' "0", and "12,5" becomes "012,5", which is 12.5 under a comma culture, shown as
            ' 12,50.
            txt_ResFinalHaste.Text = FormatNumber(Double.Parse("0" & dr("NUM_RESFINAL_HASTE").ToString), 2)
            txt_ResSoloHor.Text = dr("NUM_RESSOLO_HOR").ToString
            txt_AreaHor.Text = dr("NUM_AREA_HOR").ToString
            txt_ProfHor.Text = dr("NUM_PROF_HOR").ToString
            txt_ResDeHor.Text = dr("NUM_RESDES_HOR").ToString
            txt_CaboHor.Text = FormatNumber(Double.Parse("0" & dr("NUM_COMPCABO_HOR").ToString), 2)
            txt_DES_ATERRAMENTO.Focus()
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição - Consulta de dados de aterramento - " & ex.Message, False, ModFramework.mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetFields", True, "", "suporte@empresa.example")
            Return False
        End Try
        Return True
    End Function
End Class
