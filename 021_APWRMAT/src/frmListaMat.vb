' Shows a material list read from the database in one of three views and hands the displayed data
' on to other forms. On load it reads several tables, copies five SegCfg entries into the masked
' fields, and picks the view from the project config. Each option handler builds a new grid source
' from tabAeleLMtS or tabAeleMIns and replaces mVar_DataTable_Report, which cmdDesenhar passes to
' frmEscolha. The two ConfigureGridLMat functions lay out columns by position, so the table column
' order must match them. When the form is disposed, it empties the AeleBom, AeleBomTemp and
' AeleLMTs tables.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Public Class frmListaMat

    Dim tabAeleRelC As New DataTable
    Dim tabAeleRelI As New DataTable
    Dim tabAeleErro As New DataTable
    ''' <summary>
    ''' Table handed to frmEscolha by cmdDesenhar; each view change replaces it with a new table.
    ''' </summary>
    Dim mVar_DataTable_Report As New DataTable


    ''' <summary>
    ''' Culture name passed to the number formats in ConfigureGridLMat_Insumo.
    ''' </summary>
    Dim CultureCurrent As String = "br-BR"


    Private Sub cmdErros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdErros.Click
        ' A new frmError is created only when none is held. The reference is cleared after the
        ' modal dialog closes, so each click opens a fresh instance.
        If frm_Error Is Nothing Then frm_Error = New frmError
        frm_Error.ShowDialog()
        frm_Error = Nothing
    End Sub

    Private Sub cmdDesenhar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDesenhar.Click
        ' The form is shown modeless with this form as owner, so it stays open after the reference
        ' is cleared. It gets the report table of whichever view is currently selected.
        frm_Escolha = New frmEscolha
        frm_Escolha.DataTable_Report = mVar_DataTable_Report
        frm_Escolha.Show(Me)
        frm_Escolha = Nothing
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        giReturnDoModal_Class = 0
        If Not (frm_Inicial Is Nothing) Then frm_Inicial.Dispose()
        ' Disposing raises frmListaMat_Disposed, which empties the working tables in the database.
        Dispose(True)
    End Sub

    Private Sub optCompIns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCompIns.CheckedChanged

        Try
            If optCompIns.Checked = True Then
                Dim VisualCompIns = New DataView(tabAeleLMtS)
                mVar_DataTable_Report = Nothing
                mVar_DataTable_Report = New DataTable

                ' Passing True to ToTable keeps only distinct rows over these 14 columns, so two
                ' rows equal in all of them show up once in the report. The grid below still gets
                ' every row and column of the view.
                mVar_DataTable_Report = VisualCompIns.ToTable(True, "CODCOMP", "CODINSU", "COMPDES", "COMPVOL", "COMPUSER", "COEFSEG", "UNIDADE", "QUANT", "PRECOUNT", "PRECO", "QUANTOLD", "CODCLAS", "UNITINT", "COMPVOLF")

                ConfigureGridLMat_Composicao(VisualCompIns.ToTable)


            End If
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Visualização de composições - " & ex.Message, MsgBoxStyle.Information, "Restrição de visualização")
        End Try
    End Sub

    Private Sub optIns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIns.CheckedChanged

        Try
            If optIns.Checked = True Then
                ' The insumo view shows all of tabAeleMIns unfiltered, and the grid and the report
                ' get the same columns.
                Dim VisualInsumoClass = New DataView(tabAeleMIns)
                mVar_DataTable_Report = Nothing
                mVar_DataTable_Report = New DataTable
                mVar_DataTable_Report = VisualInsumoClass.ToTable

                ConfigureGridLMat_Insumo(VisualInsumoClass.ToTable, True)


            End If
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Visualização de composições - " & ex.Message, MsgBoxStyle.Information, "Restrição de visualização")
        End Try
    End Sub

    Private Sub optComp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optComp.CheckedChanged

        Try
            If optComp.Checked = True Then
                Dim VisualComp = New DataView(tabAeleLMtS)
                ' Keeps only rows whose CODINSU is the text '-1': a row with '-1' stays, while
                ' '123' is dropped.
                VisualComp.RowFilter = "CODINSU = '-1'"
                mVar_DataTable_Report = Nothing
                mVar_DataTable_Report = New DataTable
                mVar_DataTable_Report = VisualComp.ToTable


                ConfigureGridLMat_Composicao(VisualComp.ToTable)
            End If
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Visualização de composições - " & ex.Message, MsgBoxStyle.Information, "Restrição de visualização")
        End Try
    End Sub
#Region "FORM LOAD"
    ''' <summary>
    ''' The three deletes share one Try, so if one fails, the ones after it are skipped.
    ''' frm_ListaMat is cleared either way because it sits outside the Try.
    ''' </summary>
    Private Sub frmListaMat_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim ComandoSQL As OleDbCommand
        Dim Resultado As Integer
        Try
            ComandoSQL = New OleDbCommand
            With ComandoSQL
                .Connection = Conn
                .CommandType = CommandType.Text
                .CommandText = "Delete * From AeleBom"
                Resultado = .ExecuteNonQuery
                .CommandText = "Delete * From AeleBomTemp"
                Resultado = .ExecuteNonQuery
                .CommandText = "Delete * From AeleLMTs"
                Resultado = .ExecuteNonQuery
            End With
            ComandoSQL = Nothing
        Catch ex As Exception
            MsgBox("Finalizando dados da lista de material - " & ex.Message, MsgBoxStyle.Information, "Lista de materiais")
        End Try
        frm_ListaMat = Nothing
    End Sub
    Private Sub frmListaMat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim comando As OleDbDataAdapter
        Dim ParDecimal As Decimal
        Dim Tipo_Und As String


        Try
            ' Unbinds and empties the grid before any view is bound.
            tdgLmts.DataSource = Nothing
            tdgLmts.Rows.Clear()
            Dim dataview As DataView
            comando = New OleDbDataAdapter("Select * From AeleRelC", Conn)
            comando.Fill(tabAeleRelC)
            comando = Nothing

            comando = New OleDbDataAdapter("Select * From AeleLmts", Conn)
            ' A new table is created because Fill appends rows to an existing table; reusing the
            ' shared table would stack rows from an earlier load.
            tabAeleLMtS = Nothing
            tabAeleLMtS = New DataTable

            comando.Fill(tabAeleLMtS)

            Dim SelectInsumo As String = "Select CODINSU, INSUDES, COEFSEG, UNITDES, INSUQTE, PRECOUNT, INSUPREC, QTEOLD, " & _
                                        "CODCLAS, UNITINT From AeleMins"
            tabAeleMIns = Nothing
            tabAeleMIns = New DataTable
            comando = Nothing
            comando = New OleDbDataAdapter("Select * From AeleMins", Conn)
            comando.Fill(tabAeleMIns)

            comando = Nothing
            comando = New OleDbDataAdapter("Select * From AeleRelI", Conn)
            comando.Fill(tabAeleRelI)


            comando = Nothing
            comando = New OleDbDataAdapter("Select * From AeleErro", Conn)
            comando.Fill(tabAeleErro)
            ' Fills the five masked fields before VerificaTipo selects a view.
            InsereSeguranca()
            ' Setting an option's Checked raises its CheckedChanged handler, which binds the grid,
            ' but only if the value actually changes.
            VerificaTipo()
            Tipo_Und = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & ProjectTactual & "\" & DwgTactual & ".cfg")
            ParDecimal = 1

            ' When optComp was already checked, VerificaTipo raised no CheckedChanged, so this
            ' block binds the composition view directly. The report here is the distinct 14-column
            ' table, unlike in optComp_CheckedChanged.
            If optComp.Checked = True Then
                dataview = New DataView(tabAeleLMtS)
                dataview.RowFilter = "CODINSU = '-1'"
                mVar_DataTable_Report = Nothing
                mVar_DataTable_Report = New DataTable
                mVar_DataTable_Report = dataview.ToTable(True, "CODCOMP", "CODINSU", "COMPDES", "COMPVOL", "COMPUSER", "COEFSEG", "UNIDADE", "QUANT", "PRECOUNT", "PRECO", "QUANTOLD", "CODCLAS", "UNITINT", _
                                                         "COMPVOLF")
                ConfigureGridLMat_Composicao(dataview.ToTable)
            End If

            ' The errors button becomes visible only when tabErrors exists and has at least one
            ' row.
            If Not (tabErrors Is Nothing) Then
                If tabErrors.Rows.Count > 0 Then cmdErros.Visible = True
            End If


        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Carregando dados da lista de material - " & ex.Message, MsgBoxStyle.Information, "Restrição de dados")
        End Try
    End Sub

    ''' <summary>
    ''' Copies SegCfg entries 0 to 4 in order into mskFamilia_0 to mskFamilia_4; SegCfg must hold at
    ''' least five entries.
    ''' </summary>
    Private Sub InsereSeguranca()
        Dim index As Integer = 0
        mskFamilia_0.Text = SegCfg(index)
        index = 1
        mskFamilia_1.Text = SegCfg(index)
        index = 2
        mskFamilia_2.Text = SegCfg(index)
        index = 3
        mskFamilia_3.Text = SegCfg(index)
        index = 4
        mskFamilia_4.Text = SegCfg(index)


    End Sub

    Private Sub VerificaTipo()
        Dim Tipo As String

        ' Only "3" and "2" are recognised. Any other value, including an empty or missing setting,
        ' falls back to the composition view.
        Tipo = Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "TIPO_QUANTITATIVO", Diretorio & "projeto.cfg")
        If Tipo = "3" Then
            optCompIns.Checked = True
        ElseIf Tipo = "2" Then
            optIns.Checked = True
        Else
            optComp.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Lays out the grid by column position. Positions 0 to 13 must exist in the order of the
    ''' AeleLmts columns; a table with fewer columns throws, shows the message and returns False.
    ''' Returns True once the layout is applied.
    ''' </summary>
    Public Function ConfigureGridLMat_Composicao(ByVal GridMat As DataTable, Optional ByVal EhInsumo As Boolean = False)

        Try
            tdgLmts.DataSource = Nothing
            tdgLmts.DataSource = GridMat

            With tdgLmts

                ' Positions 0, 1, 3, 4 and 10 to 13 are hidden. Visible are the description (2),
                ' safety coefficient (5), unit (6), quantity (7), unit price (8) and total price
                ' (9).
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Width = 400
                .Columns(2).HeaderText = "Composição"
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).HeaderText = "Coef. Segurança"
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(6).HeaderText = "Unidade"
                .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(7).HeaderText = "Quantidade"
                .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(8).HeaderText = "Preço Unitário"
                .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(9).HeaderText = "Preço Total"
                .Columns(10).Visible = False
                .Columns(11).Visible = False
                .Columns(12).Visible = False
                .Columns(13).Visible = False
            End With


            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Carregando dados da lista de material - " & ex.Message, MsgBoxStyle.Information, "Restrição de dados")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Uses the AeleMins layout, positions 0 to 9. Position 1 is the description, positions 2 to 6
    ''' are coefficient, unit, quantity, unit price and total, and positions 0 and 7 to 9 are
    ''' hidden. A missing position throws, shows the message and returns False.
    ''' </summary>
    Public Function ConfigureGridLMat_Insumo(ByVal GridMat As DataTable, Optional ByVal EhInsumo As Boolean = False)

        Try
            tdgLmts.DataSource = Nothing
            tdgLmts.DataSource = GridMat

            With tdgLmts

                .Columns(0).Visible = False
                .Columns(1).HeaderText = "Insumo"
                .Columns(1).Width = 400
                .Columns(2).HeaderText = "Coef. Segurança"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(3).HeaderText = "Unidade"
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(4).HeaderText = "Quantidade"
                ' String.Format with no placeholders returns "n" unchanged, so the cell format is
                ' the standard "n" number pattern.
                .Columns(4).DefaultCellStyle.Format = String.Format("n", CultureInfo.CreateSpecificCulture(CultureCurrent))
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(5).HeaderText = "Preço Unitário"
                .Columns(5).DefaultCellStyle.Format = String.Format("n", CultureInfo.CreateSpecificCulture(CultureCurrent))
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(6).HeaderText = "Preço Total"
                .Columns(6).DefaultCellStyle.Format = String.Format("n", CultureInfo.CreateSpecificCulture(CultureCurrent))
                .Columns(7).Visible = False
                .Columns(8).Visible = False
                .Columns(9).Visible = False

            End With


            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Carregando dados da lista de material - " & ex.Message, MsgBoxStyle.Information, "Restrição de dados")
            Return False
        End Try

    End Function

#End Region


End Class
