' Loads lookup data through the OleDb connection ConnApower into DataTables and combo boxes, then
' turns stored circuit codes into combo selections. FillDt_Dados fills the base tables and the
' temperature list from the ini file. BuscaSMin, BuscaTipoLinha and CalculaEsquema later filter
' those in-memory tables instead of querying the database again. Each Verifica routine reads one
' column through Dr and maps its text or number to a fixed combo index, with a set fallback for
' unknown values or failed conversions. Temperature and scheme changes are written to
' Frm_Dimens.DrAeleCir and trigger VerificaBDeCalcula only while IsVerBDeCalc is set. The Repos
' flag gates cmbTemperatura_Click; it is cleared while cbdMAN is refilled and set again by
' FillCbo_Maneira and VerificaQTMax.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports SlideCtrl
Imports Galravan.CadSolution.Table
Imports Galravan.Library.CadSolution.Table
Imports Galravan.Library.Db
Imports System.Drawing.Imaging

Partial Public Class frmDimension
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Binds cbdSMin to SMINDESC for display and SMINCOD as the value. Returns True on success, or
    ''' False after logging, so callers can test the outcome instead of catching.
    ''' </summary>
    Public Function FillCbo_SecaoMin(ByVal Dt As DataTable)
        Try
            With LibComp
                .FillCombo(cbdSMin, Dt, "SMINDESC", "SMINCOD", False, True)
            End With
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionados a secao minima - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0019", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    Public Function FillCbo_Maneira(ByVal Dt As DataTable)
        Try

            With LibComp
                ' While Repos is False, cmbTemperatura_Click ignores selection events. Repos is
                ' cleared during the rebind and restored afterwards. If FillCombo throws, Repos
                ' stays False until VerificaQTMax or this method succeeds.
                Repos = False
                .FillCombo(cbdMAN, Dt, "ManDes", "CodMan", False, True)
                Repos = True
            End With
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionados a maneiras de instalar - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0013", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ToTable copies the view's filtered and sorted rows into a new table, so the combo is bound
    ''' to a snapshot that later changes to the view's RowFilter do not alter.
    ''' </summary>
    Public Function FillCbo_Esquema(ByVal Dt As DataView)
        Try
            With LibComp
                .FillCombo(cbdESQUEMA, Dt.ToTable, "EsqDes", "CodEsq", False, True)
            End With
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionados a esquemas - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0012", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the same EleLeg/CodEle columns as FillCbo_Condutor. The two differ only in the target
    ''' combo and in the table FillDt_Dados passes in.
    ''' </summary>
    Public Function FillCbo_Protecao(ByVal Dt As DataTable)
        Try
            With LibComp
                .FillCombo(cbdProtecao, Dt, "EleLeg", "CodEle", False, True)
            End With
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionados ao condutores - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0011", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    Public Function FillCbo_Condutor(ByVal Dt As DataTable)
        Try
            With LibComp
                .FillCombo(cbdCONDUTOR, Dt, "EleLeg", "CodEle", False, True)
            End With
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionados ao condutores - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0011", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' No table is cleared before Fill; each table is created only when it is Nothing, so fetched
    ''' rows are added to whatever it already holds. The conductor and protection combos are bound
    ''' as soon as their tables are loaded. The rest are kept in memory for the filter and lookup
    ''' routines below.
    ''' </summary>
    Public Function FillDt_Dados() As Boolean
        Try

            Dim chave As String
            Dim itens As String
            Dim aItens As String()
            Dim i As Integer

            If tabAeleBase Is Nothing Then
                tabAeleBase = New DataTable
            End If
            Dim Da_AeleBase_Original As OleDbDataAdapter = New OleDbDataAdapter("Select CODELE, ELELEG from QryAELEBASE where CODCLAS = '0600'", ConnApower)
            Da_AeleBase_Original.Fill(tabAeleBase)

            If TabAeleMan_Original Is Nothing Then
                TabAeleMan_Original = New DataTable
            End If
            Da_AeleBase_Original = Nothing
            ' The adapter variable is reused, but each query gets a new adapter instance. AELEMAN
            ' is kept unfiltered because BuscaTipoLinha filters it by MANMAT and MANCAB on demand.
            Da_AeleBase_Original = New OleDbDataAdapter("Select * from AELEMAN", ConnApower)
            Da_AeleBase_Original.Fill(TabAeleMan_Original)

            FillCbo_Condutor(tabAeleBase)

            If tabAeleBaseProt Is Nothing Then
                tabAeleBaseProt = New DataTable
            End If
            Da_AeleBase_Original = Nothing
            ' CODCLAS is compared as text, so the range bounds follow string ordering, not numeric
            ' ordering.
            Da_AeleBase_Original = New OleDbDataAdapter("select CODELE, ELELEG from QryAELEBASE where CODCLAS >= '1000' AND CODCLAS <= '1100' order by ELELEG", ConnApower)
            Da_AeleBase_Original.Fill(tabAeleBaseProt)

            FillCbo_Protecao(tabAeleBaseProt)

            If tabAelePVal Is Nothing Then
                tabAelePVal = New DataTable
            End If
            Da_AeleBase_Original = Nothing
            Da_AeleBase_Original = New OleDbDataAdapter("select * from QryAELEPVAL", ConnApower)
            Da_AeleBase_Original.Fill(tabAelePVal)

            If tabAeleEsq_Original Is Nothing Then
                tabAeleEsq_Original = New DataTable
            End If
            Da_AeleBase_Original = Nothing
            Da_AeleBase_Original = New OleDbDataAdapter("select * from AELEESQ", ConnApower)
            ' Kept whole so CalculaEsquema can find the chosen scheme with DataTable.Select.
            Da_AeleBase_Original.Fill(tabAeleEsq_Original)

            If tabAeleSMin_Original Is Nothing Then
                tabAeleSMin_Original = New DataTable
            End If
            Da_AeleBase_Original = Nothing
            ' BuscaSMin builds a filtered DataView from this table on every call.
            Da_AeleBase_Original = New OleDbDataAdapter("select * from AELESMIN order by SMINCOD", ConnApower)
            Da_AeleBase_Original.Fill(tabAeleSMin_Original)

            If TabAELEDPDR Is Nothing Then
                TabAELEDPDR = New DataTable
            End If
            Da_AeleBase_Original = Nothing
            Da_AeleBase_Original = New OleDbDataAdapter("select * from AELEDPDR order by DESCDR Asc", ConnApower)
            Da_AeleBase_Original.Fill(TabAELEDPDR)

            chave = ""
            ' Reads key ListTemp in section DimenQuadro of the application ini file. When the key
            ' is missing or empty, the default list is written back, so later runs read the same
            ' values.
            chave = Galravan_GetCfg("DimenQuadro", "ListTemp", Diretorio + My.Settings.File_IniApp)
            If chave = "" Then
                chave = "10|15|20|25|30|35|40|45|50|55|60"
                Galravan_SetCfg("DimenQuadro", "ListTemp", chave, Diretorio + My.Settings.File_IniApp)
            End If
            ' Clearing first means repeated calls rebuild the list instead of appending to it.
            Me.cmbTemperatura.Items.Clear()
            ' Empty segments are skipped, so "10||15|" yields only 10 and 15, at indices 0 and 1.
            ' The positions then do not line up with the default list.
            aItens = chave.Split("|"c)
            For i = 0 To aItens.Length - 1
                itens = aItens(i)
                If itens <> "" Then
                    Me.cmbTemperatura.Items.Add(itens)
                End If
            Next

            Return True

        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionados ao registro do dimensionamento - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    Private Sub CompletaCir()

    End Sub

    ''' <summary>
    ''' Empties ALCIR_C, then copies into it the AELECIR rows for the current circuit (CIRQDC and
    ''' CIRCOD from Frm_Dimens.DrAeleCir) that also have Id equal to Id_Tactual.
    ''' </summary>
    Private Sub CompletaCir_Copia()

        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim str4 As String
        Dim Cmd1 As OleDbCommand

        Try
            str1 = Frm_Dimens.DrAeleCir.Item("CIRQDC").ToString
            str4 = Frm_Dimens.DrAeleCir.Item("CIRCOD").ToString
            str3 = "CIRQDC = ? AND CIRCOD = ?"

            ' Runs before any parameters are added and has no WHERE clause, so every row of
            ' ALCIR_C is removed on each call.
            str2 = "DELETE * FROM ALCIR_C"
            Cmd1 = New OleDbCommand
            With Cmd1
                .Connection = ConnApower
                .CommandType = CommandType.Text
                .CommandText = str2
                .ExecuteNonQuery()
            End With

            'Grava Auxiliar para criação de tabela de Itens
            str2 = "INSERT INTO ALCIR_C SELECT * FROM AELECIR WHERE " & str3 & " And Id = ?"
            ' OleDb binds parameters by position, not by name. The AddWithValue calls must
            ' therefore follow the order of the ? markers: CIRQDC, then CIRCOD, then Id.
            With Cmd1
                .CommandText = str2
                .Parameters.AddWithValue("@CIRQDC", str1)
                .Parameters.AddWithValue("@CIRCOD", str4)
                .Parameters.AddWithValue("@Id", Id_Tactual)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' If the INSERT fails after the DELETE succeeded, ALCIR_C is left empty; the error is
            ' only logged.
            Call LibError.CreateErrorGalravan(ex, "Restrição ao completar as informações de dimensionamento completar de tables - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension002", False, "", "suporte@fornecedor.example", False)
        End Try

        Exit Sub

    End Sub


    Private Sub cmbTemperatura_Click()
        Try

            Dim TempItem As Integer
            ' The whole handler does nothing while Repos is False, for example during
            ' FillCbo_Maneira.
            If Repos Then

                ' The stored temperature is the selected item's text when it is a whole number.
                ' Otherwise it follows the list position, which matches the default list, where
                ' index n holds 10 + 5n (index 6 gives 40). Index 4 and any unlisted position,
                ' including -1, fall to the Else branch and give 30.
                If cmbTemperatura.SelectedIndex = 14 Then
                    TempItem = 80
                ElseIf cmbTemperatura.SelectedIndex = 13 Then
                    TempItem = 75
                ElseIf cmbTemperatura.SelectedIndex = 12 Then
                    TempItem = 70
                ElseIf cmbTemperatura.SelectedIndex = 11 Then
                    TempItem = 65
                ElseIf cmbTemperatura.SelectedIndex = 10 Then
                    TempItem = 60
                ElseIf cmbTemperatura.SelectedIndex = 9 Then
                    TempItem = 55
                ElseIf cmbTemperatura.SelectedIndex = 8 Then
                    TempItem = 50
                ElseIf cmbTemperatura.SelectedIndex = 7 Then
                    TempItem = 45
                ElseIf cmbTemperatura.SelectedIndex = 6 Then
                    TempItem = 40
                ElseIf cmbTemperatura.SelectedIndex = 5 Then
                    TempItem = 35
                ElseIf cmbTemperatura.SelectedIndex = 3 Then
                    TempItem = 25
                ElseIf cmbTemperatura.SelectedIndex = 2 Then
                    TempItem = 20
                ElseIf cmbTemperatura.SelectedIndex = 1 Then
                    TempItem = 15
                ElseIf cmbTemperatura.SelectedIndex = 0 Then
                    TempItem = 10
                Else
                    TempItem = 30
                End If
                Dim ValorItem As Integer
                ' With a list of "10|20", index 1 first maps to 15 in the table above; the item
                ' text "20" then parses and replaces it.
                If cmbTemperatura.SelectedIndex >= 0 AndAlso Integer.TryParse(cmbTemperatura.SelectedItem.ToString, ValorItem) Then TempItem = ValorItem

                ' The value goes both to TempPadrao and to the CIRTEMP column of the circuit row.
                ' BeginEdit/EndEdit applies the column change as a single edit.
                TempPadrao = TempItem
                Frm_Dimens.DrAeleCir.BeginEdit()
                Frm_Dimens.DrAeleCir.Item("CIRTEMP") = TempItem
                Frm_Dimens.DrAeleCir.EndEdit()

                If IsVerBDeCalc Then VerificaBDeCalcula()

            End If

        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao gravar a temperatura do circuito - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0036", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the minimum-section row for an insulation and material pair and selects it in cbdSMin.
    ''' The circuit's saved CIRSMCOD is preferred when it appears among the matches.
    ''' </summary>
    Private Sub BuscaSMin(ByVal Isolacao As Object, ByVal Material As String)

        Dim NovoTexto As String
        Dim y As String

        Try

            y = ""
            ' Any value other than "NU" is stored as "ISOLADO", so the filter only tells "NU"
            ' apart from "ISOLADO".
            If Isolacao <> "NU" Then
                Isolacao = "ISOLADO"
            End If


            ' A new view is built on each call, so the previous filter never carries over.
            tabAeleSMin = Nothing : tabAeleSMin = New DataView(tabAeleSMin_Original)
            tabAeleSMin.RowFilter = "SMINISO = '" & Isolacao & "' AND SMINMAT = '" & Material & "'"
            tabAeleSMin.Sort = "SMINCOD ASC"

            ' If the saved CIRSMCOD is absent from the filtered rows, or there is none, the first
            ' row is used. Because the view is sorted by SMINCOD and ToTable keeps that order,
            ' this is the lowest code.
            If Frm_Dimens.DrAeleCir.Item("CIRSMCOD").ToString <> "" Then
                NovoTexto = Frm_Dimens.DrAeleCir.Item("CIRSMCOD")
                y = "SMINCOD = '" & NovoTexto & "'"
            End If

            ' tabAeleSMinTag stays 1 while the selection is changed and returns to 0 afterwards.
            ' If an exception occurs, the catch leaves it at 1.
            tabAeleSMinTag = 1
            If tabAeleSMin.ToTable.Rows.Count > 0 Then

                If y <> "" Then
                    If tabAeleSMin.ToTable.Select(y).Length <= 0 Then
                        DrAeleSMin = tabAeleSMin.ToTable.Rows(0)
                    Else
                        DrAeleSMin = tabAeleSMin.ToTable.Select(y)(0)
                    End If
                Else
                    DrAeleSMin = tabAeleSMin.ToTable.Rows(0)
                End If

                cbdSMin.SelectedValue = DrAeleSMin!SMINCOD

            Else
                ' With no matching rows, nothing is selected here and tabAeleSMin_Reposition is
                ' called instead.
                tabAeleSMin_Reposition()
            End If
            tabAeleSMinTag = 0

        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações de seção mínima - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0016", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub


    ''' <summary>
    ''' Splits CIRMAN into MANMAT (first two characters) and MANCAB (third character), then fills
    ''' cbdMAN with the matching AELEMAN rows. For "ABC" the filter is MANMAT = 'AB' AND MANCAB =
    ''' 'C'.
    ''' </summary>
    Private Sub BuscaTipoLinha()

        Try

            ' A DBNull value passes this test, but its ToString is "", so Mid returns "" and the
            ' next check skips it. A two-character value such as "AB" is skipped the same way.
            If Frm_Dimens.DrAeleCir.Item("CIRMAN") IsNot Nothing Then
                If Mid(Frm_Dimens.DrAeleCir.Item("CIRMAN").ToString, 1, 2) <> "" And Mid(Frm_Dimens.DrAeleCir.Item("CIRMAN").ToString, 3, 1) <> "" Then
                    tabAeleMan = New DataView(TabAeleMan_Original)
                    tabAeleMan.RowFilter = "MANMAT = '" & Mid(Frm_Dimens.DrAeleCir.Item("CIRMAN").ToString, 1, 2) & "' AND MANCAB = '" & Mid(Frm_Dimens.DrAeleCir.Item("CIRMAN").ToString, 3, 1) & "'"

                    FillCbo_Maneira(tabAeleMan.ToTable)
                    ' VerificaTipoLinha runs before cbdMAN takes the first matching CODMAN. When
                    ' the filter matches nothing, the combo is still refilled, but empty.
                    If tabAeleMan.ToTable.Rows.Count > 0 Then
                        Call VerificaTipoLinha()
                        cbdMAN.SelectedValue = tabAeleMan.ToTable.Rows(0).Item("CODMAN")
                    End If
                End If
            End If

            Exit Sub

        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações relacionadas ao tipo de linha - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0014", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    Private Sub BuscaImagemManeira(ByVal Maneira As String)

    End Sub

    Private Sub BuscaImagemAgrupamento(ByVal Maneira As String)

    End Sub

    Private Sub VerificaQTMax()

        Dim CaboQTud As Double
        Try

            ' Reading into a Double throws when CIRQTMAX is DBNull or not numeric. The catch then
            ' logs, resets the combo to index 0 and sets the text to 0, leaving Repos unchanged.
            CaboQTud = Dr("CIRQTMAX")

            ' Only a value of exactly 7 selects the second entry; every other number selects the
            ' first.
            If CaboQTud = 7 Then cmbQTensao.SelectedIndex = 1 Else cmbQTensao.SelectedIndex = 0
            txtQTensao.Text = CaboQTud
            Repos = True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição de verificação de Tensões - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension008", False, "", "suporte@fornecedor.example", False)
            cmbQTensao.SelectedIndex = 0
            txtQTensao.Text = 0
        End Try
    End Sub

    Private Sub CalculaEsquema()

        Dim x As String
        Try

            ' Leaves before anything else when the selection is not numeric, for example while the
            ' combo is unbound. In that case DrAeleEsq is not touched and no recalculation runs.
            If IsNumeric(cbdESQUEMA.SelectedValue) = False Then Exit Sub

            ' CODESQ is compared as quoted text, so the stored code must match the selected
            ' value's string form exactly.
            x = "CODESQ = '" + cbdESQUEMA.SelectedValue + "'"
            If tabAeleEsq_Original.Select(x).Length > 0 Then
                DrAeleEsq = tabAeleEsq_Original.Select(x)(0)
                tabAeleEsq_Reposition()
            Else
                DrAeleEsq = Nothing
            End If

            ' Runs whether or not a scheme row was found, so the calculation may see DrAeleEsq as
            ' Nothing.
            If IsVerBDeCalc Then VerificaBDeCalcula()

            Exit Sub

        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao consultar os dados de esquemas - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension005", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    Private Sub VerificaComprimento()
        Dim DblValue As Double
        Try
            DblValue = Dr("CIRLEN")
            ' Shows the length rounded to four places: 12.345678 becomes 12.3457. A failed read
            ' shows 0 and, unlike most routines here, logs nothing.
            txtLen.Text = Math.Round(DblValue, 4)
            Exit Sub
        Catch ex As Exception
            txtLen.Text = 0
            Exit Sub
        End Try
    End Sub

    Private Sub VerificaContiguo()

        Dim x As String
        Try
            x = Dr("CIRCTESP")
            ' An unrecognized code gives index 1 and index 2. A failed read gives 0 and 0. Index 2
            ' of cmbContEspTrif is therefore reached only from an unknown code.
            If x = "ESPACADOS" Then
                cmbContTrif.SelectedIndex = 1
                cmbContEspTrif.SelectedIndex = 1
            ElseIf x = "CONTIGUOS" Then
                cmbContTrif.SelectedIndex = 0
                cmbContEspTrif.SelectedIndex = 0
            Else
                cmbContTrif.SelectedIndex = 1
                cmbContEspTrif.SelectedIndex = 2
            End If
        Catch ex As Exception
            cmbContTrif.SelectedIndex = 0
            cmbContEspTrif.SelectedIndex = 0
        End Try
    End Sub


    Private Sub VerificaEspac()

        Dim x As String
        Try
            x = Dr("CIRESPAC")
            ' Exact text codes map to indices 0 to 2. Any other value, and any failed read, gives
            ' index 3.
            If x = "NUL" Then
                cmbEspac.SelectedIndex = 0
            ElseIf x = "025" Then
                cmbEspac.SelectedIndex = 1
            ElseIf x = "050" Then
                cmbEspac.SelectedIndex = 2
            Else
                cmbEspac.SelectedIndex = 3
            End If
        Catch ex As Exception
            cmbEspac.SelectedIndex = 3
        End Try
    End Sub

    Private Sub VerificaDist()

        Dim x As String
        Try
            x = Dr("CIRDIST")
            ' Same pattern as VerificaEspac, with four codes and index 4 as the fallback.
            If x = "NUL" Then
                cmbDist.SelectedIndex = 0
            ElseIf x = "DIA" Then
                cmbDist.SelectedIndex = 1
            ElseIf x = "125" Then
                cmbDist.SelectedIndex = 2
            ElseIf x = "025" Then
                cmbDist.SelectedIndex = 3
            Else
                cmbDist.SelectedIndex = 4
            End If
        Catch ex As Exception
            cmbDist.SelectedIndex = 4
        End Try
    End Sub

    Private Sub VerificaDisposicao()

        Dim x As String
        Try
            x = Dr("CIRDISPO")
            ' Only the exact text "HORIZONTAL" gives index 0. Anything else, including a failed
            ' read, gives 1.
            If x = "HORIZONTAL" Then
                cmbHorVer.SelectedIndex = 0
            Else
                cmbHorVer.SelectedIndex = 1
            End If
        Catch ex As Exception
            cmbHorVer.SelectedIndex = 1
        End Try
    End Sub

    Private Sub VerificaResistividadeTermica()

        Dim x As String
        Try
            ' Matching is on exact text, so "1.50" falls to the Else branch. Each branch sets an
            ' index only when the Items.Count guard passes; otherwise the selection is left
            ' unchanged.
            x = Dr("CIRRESISTTERM")
            If x = "1" Then
                If cmbResistividade.Items.Count > 1 Then cmbResistividade.SelectedIndex = 0
            ElseIf x = "1.5" Then
                If cmbResistividade.Items.Count > 2 Then cmbResistividade.SelectedIndex = 1
            ElseIf x = "2" Then
                If cmbResistividade.Items.Count > 3 Then cmbResistividade.SelectedIndex = 2
            ElseIf x = "3" Then
                ' "3" maps to index 4, while the fallback uses index 3. The list order and the
                ' code order differ here.
                If cmbResistividade.Items.Count > 4 Then cmbResistividade.SelectedIndex = 4
            Else
                If cmbResistividade.Items.Count > 4 Then cmbResistividade.SelectedIndex = 3
            End If

        Catch ex As Exception
            If cmbResistividade.Items.Count > 4 Then cmbResistividade.SelectedIndex = 3
        End Try
    End Sub


    Private Sub VerificaNroCamada()

        Dim x As Integer
        Try
            ' Assigning to an Integer throws for DBNull or non-numeric text, which lands in the
            ' catch and gives index 0. A value of 1, or any unlisted number, also gives index 0.
            x = Dr("CIRNROCA")
            If x = 3 Then
                cmbCamadas.SelectedIndex = 2
            ElseIf x = 2 Then
                cmbCamadas.SelectedIndex = 1
            ElseIf x = -1 Then
                cmbCamadas.SelectedIndex = 3
            Else
                cmbCamadas.SelectedIndex = 0
            End If

        Catch ex As Exception
            cmbCamadas.SelectedIndex = 0
        End Try
    End Sub

    Private Sub VerificaEspacamento()

        Dim x As String
        Try
            x = Dr("CIRQTESPAC")
            ' The codes "2D" and "20" differ in their second character, so they are separate exact
            ' matches.
            If x = "2D" Then
                cmbEspacamento.SelectedIndex = 2
            ElseIf x = "20" Then
                cmbEspacamento.SelectedIndex = 1
            Else
                cmbEspacamento.SelectedIndex = 0
            End If

        Catch ex As Exception
            cmbEspacamento.SelectedIndex = 0
        End Try
    End Sub

    Private Sub VerificaEsqAterramento()

        Dim x As String
        Try
            x = Dr("CIRESQATER")
            ' Exact equality is used, so "ITN" and "IT" never overlap. Every other value gives
            ' index 0.
            If x = "ITN" Then
                cmbEsqAterramento.SelectedIndex = 2
            ElseIf x = "IT" Then
                cmbEsqAterramento.SelectedIndex = 1
            Else
                cmbEsqAterramento.SelectedIndex = 0
            End If

        Catch ex As Exception
            cmbEsqAterramento.SelectedIndex = 0
        End Try
    End Sub

    Private Sub VerificaCamada()

        Dim x As String
        Try
            x = Dr("CIRCAMAD")
            ' Only "UMA" gives index 0. Any other value, and any failed read, gives index 1.
            If x = "UMA" Then
                cmbUmaVariasCam.SelectedIndex = 0
            Else
                cmbUmaVariasCam.SelectedIndex = 1
            End If
        Catch ex As Exception
            cmbUmaVariasCam.SelectedIndex = 1
        End Try
    End Sub

    Private Sub VerificaMagnetico()

        Dim x As String
        Try
            x = Dr("CIRMAG")
            ' Only "NOTMAGNETICO" gives index 1. Everything else, including a failed read, gives
            ' index 0.
            If x = "NOTMAGNETICO" Then
                cmbMagnetico.SelectedIndex = 1
            Else
                cmbMagnetico.SelectedIndex = 0
            End If
        Catch ex As Exception
            cmbMagnetico.SelectedIndex = 0
        End Try
    End Sub

End Class
