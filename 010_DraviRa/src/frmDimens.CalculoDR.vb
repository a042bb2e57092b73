' Sizes residual-current (DR) protection for the circuit boards of a project and rolls up the
' totals of summary ("SOMA") circuits. It works on DataTables shared across the partial form class
' (tabAeleCir, TabAeleSoma, TabSoma1, tabAeleDP) and writes results back to the AeleCir table
' through ConnApower. CalculaDispDR is the entry point: it resolves the board from List1 or the
' tree selection, then calls a per-board routine chosen by option button, such as CalcCircTomDR or
' CalcDrSoma. It then saves the chosen options and refreshes the grid. ConsultaQuadrosDimens fills
' List1 with the distinct boards and preselects the one picked in lstQuadro. SomaFinal adds the
' totals of the sub-boards that feed the current board into that board's SOMA row.
Imports System
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

#Region "Calculo DR"
#End Region

#Region "Variavel DataRow para passagem de parametros por referencia Modulos"
#End Region


    ''' <summary>
    ''' Takes the circuits of the sub-boards that feed the current board (DrAeleCir) and writes
    ''' scaled and summed values into SOMA rows, using the repetition count CIRREP from TabAeleSoma.
    ''' Returns True on success, and also when either table is empty, in which case nothing is
    ''' changed; returns False after logging any exception.
    ''' </summary>
    Function SomaFinal()
        Try
            Dim rsSom As Object
            Dim MCirExist As Boolean
            Dim TotCirW As Double
            Dim TotCirVA As Double
            Dim TotDemVa As Double
            Dim FatorK As Double
            Dim TotFatPreRepet As Double, TotFatNeutPreRepet As Double
            Dim TotFatPot As Double

            Dim TotFatPoss As Double
            Dim TotFatPoss2 As Double
            Dim TotFatPoss3 As Double
            Dim TotDem As Double
            Dim TotDemW As Double
            Dim TabSoma As DataView
            Dim TotDemVaQdc As Double
            Dim TotDemWQdc As Double
            Dim TotFatQdc As Double
            Dim TabSomaQdc As DataView

            Dim FPSFinal As String = ""
            Dim CirQdcSoma As String = ""


            TotDemVa = 0
            TotCirW = 0
            TotCirVA = 0
            TotDemVaQdc = 0
            TotDemWQdc = 0
            TotFatQdc = 0
            TotDem = 0
            FatorK = 0
            TotDemW = 0
            TotFatPreRepet = 0
            TotFatPoss = 0
            TotFatPoss2 = 0
            TotFatPoss3 = 0
            TotFatNeutPreRepet = 0
            TotFatPot = 0
            rsSom = Nothing
            FPSFinal = ""
            TotDemVa = 0
            TotCirW = 0
            TotCirVA = 0
            TotDemVaQdc = 0
            TotDemWQdc = 0
            TotFatQdc = 0
            TotDem = 0
            FatorK = 0
            TabSoma = New DataView(tabAeleCir)
            TabSomaQdc = New DataView(TabAeleSoma)
            CirQdcSoma = ""
            ' Both tables must have rows, otherwise the function returns True without touching any
            ' row.
            If TabAeleSoma.Rows.Count > 0 And tabAeleCir.Rows.Count > 0 Then
                ' Keeps the TabAeleSoma link rows whose parent (CirSoma) is the current board,
                ' which tells which sub-boards feed it.
                TabSomaQdc.RowFilter = "CirSoma = '" & DrAeleCir("CirQdc").ToString & "' And CirCod = 'SOMA'"
                For Each Drow As DataRow In TabSomaQdc.ToTable.Rows
                    ' Builds the body of an IN list with the separator placed before every code
                    ' after the first. For sub-boards QD1 and QD2 this gives QD1','QD2, which the
                    ' next filter wraps as CIRQDC in ('QD1','QD2'). With no links the filter
                    ' becomes in (''), which matches only circuits with an empty board code.
                    If Not CirQdcSoma = "" Then CirQdcSoma &= "','"
                    If Not Drow("CirQdc").ToString = "" Then CirQdcSoma += Drow("CirQdc")
                Next Drow
                TabSoma.RowFilter = "CIRQDC in ('" & CirQdcSoma & "')"
                For Each DrowSoma As DataRow In TabSoma.ToTable.Rows
                    Dim adoSoma As New DataView(TabAeleSoma)
                    Dim DrowRr As DataRow
                    Dim DrowCirSoma As DataRow
                    adoSoma.RowFilter = "CIRSOMA= '" & DrAeleCir("CirQdc").ToString & "' AND CIRQDC ='" + DrowSoma("CIRQDC").ToString() + "'"
                    ' Takes the first link row for this parent and sub-board pair. If nothing
                    ' matches, Rows(0) throws and control goes to the Catch.
                    DrowRr = adoSoma.ToTable.Rows(0)
                    ' Locates the sub-board's own SOMA row in tabAeleCir, which receives the
                    ' circuit's power, demand and phase values multiplied by CIRREP; for example,
                    ' 1200 W with CIRREP 3 becomes 3600 W.
                    DrowCirSoma = tabAeleCir.Select("CIRQDC = '" & adoSoma.ToTable.Rows(0)("CIRQDC").ToString() & "' AND CIRCOD ='SOMA'")(0)
                    DrowCirSoma.BeginEdit()
                    DrowCirSoma("CIRPOTW") = DrowSoma("CIRPOTW") * DrowRr("CIRREP")
                    DrowCirSoma("CIRPOTVA") = DrowSoma("CIRPOTVA") * DrowRr("CIRREP")
                    DrowCirSoma("CIRDEM") = DrowSoma("CIRDEM") * DrowRr("CIRREP")
                    DrowCirSoma("CIRFA") = DrowSoma("CIRFA") * DrowRr("CIRREP")
                    DrowCirSoma("CIRFB") = DrowSoma("CIRFB") * DrowRr("CIRREP")
                    DrowCirSoma("CIRFC") = DrowSoma("CIRFC") * DrowRr("CIRREP")
                    DrowCirSoma.EndEdit()
                    DrowSoma.BeginEdit()
                    DrowSoma("CIRPOTW") = DrowSoma("CIRPOTW") * DrowRr("CIRREP")
                    DrowSoma("CIRPOTVA") = DrowSoma("CIRPOTVA") * DrowRr("CIRREP")
                    DrowSoma("CIRDEM") = DrowSoma("CIRDEM") * DrowRr("CIRREP")
                    DrowSoma("CIRFA") = DrowSoma("CIRFA") * DrowRr("CIRREP")
                    DrowSoma("CIRFB") = DrowSoma("CIRFB") * DrowRr("CIRREP")
                    DrowSoma("CIRFC") = DrowSoma("CIRFC") * DrowRr("CIRREP")
                    DrowSoma.EndEdit()
                Next
                'Calcula Potencia acumulada das somas
                Dim TotCirWa As Double = 0
                Dim TotCirVAa As Double = 0
                Dim TotCirDema As Double = 0
                Dim TotCirFA As Double = 0
                Dim TotCirFB As Double = 0
                Dim TotCirFC As Double = 0
                Dim DrowSoma1 As DataRow
                ' When no circuit matches the filter, the current board's SOMA row is left
                ' untouched.
                If TabSoma.ToTable.Rows.Count = 0 Then
                Else

                    For Each DrowSoma1 In TabSoma.ToTable.Rows

                        TotCirWa += DrowSoma1("CIRPOTW")
                        TotCirVAa += DrowSoma1("CIRPOTVA")
                        TotCirDema += DrowSoma1("CIRDEM")
                        TotCirFA += DrowSoma1("CIRFA")
                        TotCirFB += DrowSoma1("CIRFB")
                        TotCirFC += DrowSoma1("CIRFC")
                    Next
                    Dim Indice As Object
                    Dim indiceNum As Object
                    Dim DrowCirSom As DataRow
                    ' The current board's SOMA row must exist in tabAeleCir; otherwise
                    ' Select(...)(0) throws and the Catch logs it.
                    DrowCirSom = tabAeleCir.Select("CIRQDC ='" & DrAeleCir("CirQdc").ToString & "' AND CIRCOD ='SOMA'")(0)
                    DrowCirSom.BeginEdit()
                    DrowCirSom("CIRPOTW") = TotCirWa
                    DrowCirSom("CIRPOTVA") = TotCirVAa
                    DrowCirSom("CIRDEM") = TotCirDema
                    DrowCirSom("CIRFA") = TotCirFA
                    DrowCirSom("CIRFB") = TotCirFB
                    DrowCirSom("CIRFC") = TotCirFC
                    ' The demand factor CIRFD is demand divided by apparent power, formatted to
                    ' five decimals and then rounded to two: 4500 over 5000 gives 0.90000, then
                    ' 0.9. A zero VA total gives non-numeric text, which Decimal.Parse rejects,
                    ' sending control to the Catch.
                    Indice = Format(TotCirDema / TotCirVAa, "0.00000")
                    indiceNum = Math.Round(Decimal.Parse(Indice), 2)
                    DrowCirSom("CIRFD") = indiceNum
                    DrowCirSom.EndEdit()
                    ' ExecutaSomaFinal is cleared only after the SOMA row has been written.
                    ExecutaSomaFinal = False
                    FPSFinal = DrowCirSom("CIRFD")
                    ' When the rounded factor is exactly 1, demand is replaced by the VA total.
                    ' For example, 4990 over 5000 gives 0.998, which rounds to 1.00, so CIRDEM
                    ' becomes 5000.
                    If CDbl(FPSFinal) = 1 Then
                        DrowCirSom.BeginEdit()
                        DrowCirSom("CIRDEM") = DrowCirSom("CIRPOTVA")
                        DrowCirSom.EndEdit()
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na validação de ordens de fases - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens004", False, "", "suporte@fabricante.example", Nothing)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Fills the sizing-criterion combo with two choices and selects the first. Items are appended,
    ''' so a second call would list each choice twice.
    ''' </summary>
    Function FillCriterioDimens()
        With cmbCriCons
            .Items.Add("Carga Instalada(W)")
            .Items.Add("Demanda(VA)")
            .SelectedIndex = 0
        End With
        Return True
    End Function
    ''' <summary>
    ''' Lists the distinct board codes of the current project in ascending order, both in List1 and
    ''' in the parallel HistDR, and then selects in List1 the board chosen in lstQuadro.
    ''' </summary>
    Function ConsultaQuadrosDimens()
        Dim HistDR As ArrayList
        Dim CirQdCVM As DataView
        Dim Rowscir As DataRow
        Dim QdcSel As Object
        Dim Indice As Integer
        Dim LinkSql As String
        Dim DaConsult As OleDb.OleDbDataAdapter
        ' The AeleCir query runs only when tabAeleCir is Nothing; later calls reuse the cached
        ' rows for Id_Tactual.
        If tabAeleCir Is Nothing Then
            tabAeleCir = New DataTable
            DaConsult = New OleDb.OleDbDataAdapter("Select * From AeleCir Where Id = " & Id_Tactual, ConnApower)
            DaConsult.Fill(tabAeleCir)
            DaConsult = Nothing
        End If
        CirQdCVM = New DataView(tabAeleCir)
        HistDR = New ArrayList
        CirQdCVM.RowFilter = "Id = " & Id_Tactual
        CirQdCVM.Sort = "CirQdc Asc"
        ' ToTable(True, "CirQdc") keeps one row per distinct board in the view's sort order, so
        ' HistDR and the new List1 entries share positions. The index found below assumes List1
        ' started empty.
        For Each Rowscir In CirQdCVM.ToTable(True, "CirQdc").Rows
            List1.Items.Add(Rowscir("CirQdc").ToString)
            HistDR.Add(Rowscir("CirQdc").ToString)
        Next
        LinkSql = ""
        Indice = 0
        ' With an empty tree, the list is filled but nothing is selected.
        If lstQuadro.Nodes.Count <= 0 Then Return True
        If List1.Items.Count > 0 Then
            ' A node whose Tag contains NODE1 is treated as a child, so its parent's text names
            ' the board; any other node names the board itself.
            If lstQuadro.SelectedNode.Tag.ToString.Contains("NODE1") Then LinkSql = lstQuadro.SelectedNode.Parent.Text Else LinkSql = lstQuadro.SelectedNode.Text
            If LinkSql = "" Then
                List1.SelectedIndex = 0
            Else
                ' Searches HistDR in order and uses the position of the match as List1's index; if
                ' nothing matches, the selection is left unchanged.
                For Each QdcSel In HistDR
                    If QdcSel.ToString = LinkSql Then
                        List1.SelectedIndex = Indice
                        Exit For
                    End If
                    Indice = Indice + 1
                Next
            End If
        End If
        Return True

    End Function
    ''' <summary>
    ''' Stores the DR query options as TempoMed|HabTemp|StrTemp under DIMENSIONAMENTO / ConsultaDR
    ''' in Projeto.cfg, in the install folder.
    ''' </summary>
    Function SalvaConsultaDr() As Boolean
        Dim CfgObj As String
        Dim StrValDR As String
        Dim TempoMed As Integer
        Dim HabTemp As Integer
        Dim StrTemp As String
        Try
            CfgObj = GetAppInstall() & "Projeto.cfg"
            TempoMed = 0
            HabTemp = 30
            StrTemp = "T"
            ' Option2 gives 1, Option3 gives 2, and anything else gives 3.
            If Option2.Checked = True Then
                TempoMed = 1
            ElseIf Option3.Checked = True Then
                TempoMed = 2
            Else
                TempoMed = 3
            End If
            If Option5.Checked = True Then
                HabTemp = 300
            End If
            If Option7.Checked = True Then
                StrTemp = "F" ' Eq a falso
            End If
            ' For example, Option3 and Option5 checked with Option7 clear gives "2|300|T".
            StrValDR = TempoMed & "|" & HabTemp & "|" & StrTemp
            Galravan_SetCfg("DIMENSIONAMENTO", "ConsultaDR", StrValDR, CfgObj)
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar os padrões do Dr relacionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0018", False, "", "suporte@fabricante.example", Nothing)
            Return False
        End Try
    End Function
    Function CalculaDispDR()

        ' Returns True without calculating while the form is still loading.
        If FormLoaded = False Then Return True
        ' When List1 has no board, falls back to the tree selection: a node tagged NODE0 is a
        ' board itself, otherwise its parent is the board. If neither yields a name, the user is
        ' asked for a board and False is returned.
        If List1.Text = "" Then
            If lstQuadro.Nodes.Count > 0 And Not lstQuadro.SelectedNode Is Nothing Then
                If lstQuadro.SelectedNode.Tag.ToString.Contains("NODE0").ToString = True Then
                    List1.Text = lstQuadro.SelectedNode.Text
                Else
                    List1.Text = lstQuadro.SelectedNode.Parent.Text
                End If
            End If
            If List1.Text = "" Then
                MsgBox("Informe um quadro válido primeiro !" & Chr(13) & "Obs: Você poderá informar mais de um quadro se necessário, basta clicar nos quadros disponíveis na lista!", MsgBoxStyle.Information, "Quadro inválido")
                List1.Focus()
                Return False
            End If
        End If

        Try
            Dim Ind As Integer
            ' The loading panel shown here is hidden in Finally, which also runs for the early
            ' returns inside the Try.
            pnlLoad.Visible = True
            pnlLoad.Refresh()
            Me.Refresh()
            Ind = 1
            ' TabSoma1 must hold rows, since the per-board routines update its matching row;
            ' otherwise nothing is calculated.
            If TabSoma1 Is Nothing Then
                Return False
            Else
                If TabSoma1.Rows.Count <= 0 Then Return False
            End If
            ' Calculates either the single board in List1.Text or, with chkAllQdc checked, every
            ' board in List1. The option buttons pick the routine in the same order in both
            ' branches, and the routines' return values are ignored.
            If chkAllQdc.Checked = False Then
                If Option1.Checked Then
                    CalcSemDR(List1.Text.ToString, False)
                ElseIf Option2.Checked Then
                    CalcAllCircDR(List1.Text.ToString)
                ElseIf optSoma.Checked Then
                    CalcDrSoma(List1.Text.ToString)
                Else
                    CalcCircTomDR(List1.Text.ToString)
                End If
            Else
                For Each i As Object In List1.Items
                    If Option1.Checked Then
                        CalcSemDR(i.ToString, False)
                    ElseIf Option2.Checked Then
                        CalcAllCircDR(i.ToString)
                    ElseIf optSoma.Checked Then
                        CalcDrSoma(i.ToString)
                    Else
                        CalcCircTomDR(i.ToString)
                    End If
                Next
            End If
            ' Runs only after every board has been processed without an exception; it saves the
            ' options and reloads the main grid.
            IsCalculateDr = False
            SalvaConsultaDr()
            Atualiza_GridGeral()
            Me.Refresh()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações dos dispositivos DR - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0013", False, "", "suporte@fabricante.example", Nothing)
            Return False
        Finally
            pnlLoad.Visible = False
            pnlLoad.Refresh()
            Me.Refresh()
        End Try
    End Function
    ''' <summary>
    ''' Assigns a DR device description and value to every circuit of the board, then mirrors the
    ''' result into the board's TabSoma1 row and the AeleCir table.
    ''' </summary>
    Function CalcCircTomDR(ByVal Quadro As String)
        Try
            Dim TempoMed As String
            Dim TensaoC As Double
            Dim IB As Double
            Dim ModHabC As Boolean
            Dim TipoEsq As String
            Dim RetDispDr As String
            Dim StrDr As String
            Dim ValorDr As Double
            Dim RowDr As DataRow
            Dim RowsQdc As DataRow()
            Dim tabDp As DataView
            Dim Cmd As OleDbCommand
            Dim indice As Integer
            Dim rowCir As DataRow
            Dim cirTen As Double
            Dim RowSomaQdc As DataRow

            ' Option5 selects 300 instead of 30, and Option7 turns ModHabC off; these are the same
            ' choices SalvaConsultaDr stores.
            TempoMed = "30"
            ModHabC = True
            If Option5.Checked = True Then TempoMed = "300"
            If Option7.Checked = True Then ModHabC = False
            StrDr = ""
            ValorDr = 0
            cirTen = 0
            TensaoC = 0
            tabDp = New DataView(tabAeleDP)
            ' Select returns every circuit whose CirQdc equals Quadro, and the loop writes each
            ' one back.
            RowsQdc = tabAeleCir.Select("CirQdc = '" & Quadro & "'")
            If RowsQdc Is Nothing Then Return False
            Cmd = New OleDbCommand
            indice = 0
            With Cmd
                .Connection = ConnApower
                .CommandType = CommandType.Text
            End With
            For Each rowCir In RowsQdc
                ' Inputs are reset for each circuit, so empty columns fall back to 0 or Nothing
                ' instead of carrying over the previous circuit's values.
                StrDr = ""
                TipoEsq = Nothing
                ValorDr = 0
                cirTen = 0
                TensaoC = 0
                If Not rowCir("CIRIP").ToString = "" Then TensaoC = rowCir("CIRIP")
                If Not rowCir("CIRESQTIPO").ToString = "" Then TipoEsq = rowCir("CIRESQTIPO")
                If Not rowCir("CIRTEN").ToString = "" Then cirTen = rowCir("CIRTEN")
                ' The result is split on "|": the first part goes to CIRINTER, and a second part,
                ' when present, becomes the DR value. A result without "|" leaves ValorDr at 0.
                RetDispDr = RetornaDispDr(TempoMed, ModHabC, TensaoC, TipoEsq, tabDp, cirTen, True)
                StrDr = Split(RetDispDr, "|")(0)
                If UBound(Split(RetDispDr, "|")) >= 1 Then ValorDr = Split(RetDispDr, "|")(1)
                rowCir.BeginEdit()
                rowCir("CIRINTER") = StrDr
                ' Circuits whose description contains "lumin" (Split compares case-sensitively by
                ' default) and SOMA rows get a DR value of 0, and that 0 is also what is saved.
                If UBound(Split(rowCir("CIRDESC").ToString, "lumin")) > 0 Or LTrim(RTrim(rowCir("CirCod").ToString)) = "SOMA" Then
                    rowCir("CIRDR") = 0
                    ValorDr = 0
                Else
                    rowCir("CIRDR") = ValorDr
                End If
                rowCir.EndEdit()
                ' The board's TabSoma1 row is overwritten on every pass, so after the loop it
                ' holds the last circuit's description and value.
                If TabSoma1.Select("CirQdc = '" & Quadro & "'").Length > 0 Then
                    RowSomaQdc = TabSoma1.Select("CirQdc = '" & Quadro & "'")(0)
                    RowSomaQdc.BeginEdit()
                    RowSomaQdc("CirInter") = StrDr
                    RowSomaQdc("CirDr") = ValorDr
                    RowSomaQdc.EndEdit()
                End If
                ' OleDb binds the ? placeholders by position rather than by name, so the
                ' AddWithValue calls must follow the placeholder order in the text.
                With Cmd
                    .CommandText = "Update AeleCir Set CirInter = ?, CirDr = ? Where Id = ? And CirQdc = ? And CirCod = ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@CirInter", StrDr)
                    .Parameters.AddWithValue("@CirDr", ValorDr)
                    .Parameters.AddWithValue("@Id", Id_Tactual)
                    .Parameters.AddWithValue("@CirQdc", Quadro)
                    .Parameters.AddWithValue("@CirCod", rowCir("CirCod").ToString)
                    indice = .ExecuteNonQuery
                End With
            Next
            tabDp = Nothing
            tdbGeral.Refresh()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de todos os circuitos de DR CircTomDr - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0017", False, "", "suporte@fabricante.example", Nothing)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Gives every circuit of the board a device description, but only SOMA rows receive a DR
    ''' value; all other rows are stored with CIRDR 0.
    ''' </summary>
    Function CalcDrSoma(ByVal Quadro As String)
        Try
            Dim TempoMed As String
            Dim ModArred As Boolean
            Dim Col As Boolean = False
            Dim RetDispDr As String
            Dim StrDr As String
            Dim TabDispDR As DataView
            Dim Idisp As Double
            Dim TensIdisp As Double
            Dim TensDr As Double
            Dim CircTipo As String
            Dim CodCirc As String
            Dim Cmd As OleDbCommand
            Dim RowDr As DataRow
            Dim DrSoma As DataRow
            Dim rowsQdc As DataRow()
            Dim indice As Integer
            Dim DaDp As OleDb.OleDbDataAdapter
            TempoMed = "30"
            ModArred = True
            If Option5.Checked = True Then TempoMed = "300"
            If Option7.Checked = True Then ModArred = False
            StrDr = ""
            Idisp = 0
            TensDr = 0
            TensIdisp = 0
            ' Loads AeleDp only when tabAeleDP is missing or empty, with Col marking that the load
            ' is needed.
            If tabAeleDP Is Nothing Then
                tabAeleDP = New DataTable
                Col = True
            ElseIf tabAeleDP.Rows.Count <= 0 Then
                Col = True
            End If
            If Col = True Then DaDp = New OleDb.OleDbDataAdapter("Select * From AeleDp", ConnApower) : DaDp.Fill(tabAeleDP) : DaDp = Nothing
            TabDispDR = New DataView(tabAeleDP)
            rowsQdc = tabAeleCir.Select("CirQdc = '" & Quadro & "'")
            If rowsQdc Is Nothing Then Return False
            Cmd = New OleDbCommand
            With Cmd
                .Connection = ConnApower
                .CommandType = CommandType.Text
            End With
            indice = 0
            For Each RowDr In rowsQdc
                CodCirc = RowDr("CIRCOD")
                ' Prefixing "0" turns an empty CIRIP into "0" before the implicit conversion to
                ' Double, while "16" becomes "016", which is still 16.
                TensIdisp = "0" & RowDr("CIRIP")
                CircTipo = RowDr("CIRESQTIPO")
                TensDr = RowDr("CIRTEN")
                RowDr.BeginEdit()
                If LTrim(RTrim(RowDr("CIRCOD"))) = "SOMA" Then
                    ' For SOMA rows the result must have a second "|" part; without it, index (1)
                    ' throws and the Catch logs the error.
                    RetDispDr = RetornaDispDr(TempoMed, ModArred, TensIdisp, CircTipo, TabDispDR, TensDr, True)
                    StrDr = Split(RetDispDr, "|")(0)
                    Idisp = Split(RetDispDr, "|")(1)
                    RowDr("CIRINTER") = StrDr
                    RowDr("CIRDR") = Idisp
                Else
                    RetDispDr = RetornaDispDr(TempoMed, ModArred, TensIdisp, CircTipo, TabDispDR, TensDr, False)
                    StrDr = Split(RetDispDr, "|")(0)
                    RowDr("CIRINTER") = StrDr
                    RowDr("CIRDR") = 0
                    Idisp = 0
                End If
                RowDr.EndEdit()
                ' As in CalcCircTomDR, the last circuit processed decides what the board's
                ' TabSoma1 row finally holds.
                If TabSoma1.Select("CirQdc = '" & Quadro & "'").Length > 0 Then
                    DrSoma = TabSoma1.Select("CirQdc = '" & Quadro & "'")(0)
                    DrSoma.BeginEdit()
                    DrSoma("CirInter") = StrDr
                    DrSoma("CirDr") = Idisp
                    DrSoma.EndEdit()
                End If
                With Cmd
                    ' The parameter order here differs from the update in CalcCircTomDR and
                    ' follows this text: CirDr, CirInter, CirCod, CirQdc, Id.
                    .CommandText = "Update AeleCir Set CirDr = ?, CirInter = ? Where CirCod = ? And CirQdc = ? And Id = ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@CirDr", Idisp)
                    .Parameters.AddWithValue("@CirInter", StrDr)
                    .Parameters.AddWithValue("@CirCod", CodCirc)
                    .Parameters.AddWithValue("@CirQdc", Quadro)
                    .Parameters.AddWithValue("@Id", Id_Tactual)
                    indice = .ExecuteNonQuery
                End With
            Next
            TabDispDR = Nothing
            tdbGeral.Refresh()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de todos os circuitos de DR Soma - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0016", False, "", "suporte@fabricante.example", Nothing)
            Return False
        End Try

    End Function
End Class
