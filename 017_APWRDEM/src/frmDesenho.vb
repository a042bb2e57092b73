' Builds a text report of an electrical demand calculation and writes it out for printing. Its
' inputs come from the shared calculation form frm_CalcDem, the AELEAPTO table and the project
' config files. On load, the form reads the concession code, the title and the apartment totals.
' It then writes either an area-based general feeder report, sizing cable, conduits and breaker
' from a row of AELECONS, or a per-panel report built by CapturaDadosQuadros and
' CapturaDemQuadros. Every section is appended to rtxtRelatorio, so the order of calls sets the
' order of the report. The insert button turns that text into Layout1.txt in the install directory
' and disposes this form and frm_CalcDem.
Imports System.Text
Imports Galravan.CadSolution.Table
Imports Galravan.Library.Component

#Region "FORM of DrateVio - APower.vbp - frmDESENHO.frm - v: 1.00"
''' <summary>
''' Report form; it only reads the calculation inputs from frm_CalcDem and never edits them, apart
''' from moving the selection of its lists.
''' </summary>
Friend Class frmDesenho
    Inherits System.Windows.Forms.Form
#Region "Form Variables:"

    ''' <summary>
    ''' Concession code read by VerificaConcesUtilizada; GetResultadoAELECONS uses it to filter
    ''' AELECONS, so it must be set before that query runs.
    ''' </summary>
    Private CodigoCons As String
    ''' <summary>
    ''' The four sizing values below are filled only when GetResultadoAELECONS finds a matching row;
    ''' otherwise they keep their earlier values, which start at zero.
    ''' </summary>
    Private CaboFase As Double
    Private Disjuntor As Double
    Private EletrodutoPVC As Double
    Private EletrodutoAco As Double

#End Region

#Region "Constructor:"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

#Region "Form Events:"

    Private Sub cmdCancelar_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrorHandler

        Dispose(True)
        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2674", False)
        Me.Close()
        Exit Sub

    End Sub

    Private Sub LimpaAELEDEM()
        On Error GoTo ErrorHandler

        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2675", False)
        MsgBox(APWR_sGetMsgRsc(61))
        Me.Close()
        Exit Sub
    End Sub

    Private Sub cmdInserir_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Writes the demand report settings to apower.cfg in the install directory's capp subfolder
    ''' and the title to the project's projeto.cfg. It then reads the SQL entry back to confirm that
    ''' the config write took effect.
    ''' </summary>
    Private Sub SetaVar()

        On Error GoTo ErrorHandler
        Dim sDiretorio As String
        Dim sCap As String
        Dim sDirProjeto As String
        Dim issave As Boolean
        Dim sFile As String

        sDiretorio = APWR_sGetInstallationDirectory()
        sCap = Galravan_GetCfg("APPDATA", "AENGECAPP", sDiretorio & "DrateVio.cfg")
        sDirProjeto = Galravan_GetCfg("APPDATA", "AENGEPROJ", sDiretorio & "DrateVio.cfg")
        'Começa a gravação dos dados....
        sFile = sDiretorio & sDirProjeto & "\" & sCap & "\"

        'gravando a pesquisa SQL
        issave = Galravan_SetCfg("CALCULO DEMANDA", "SQL", "Select DEMTEXTO From AELEDEM", sDiretorio & sCap & "\apower.cfg")
        If issave = False Then
            ' Only the first write is checked; the later SetCfg results overwrite issave without
            ' being tested.
            MsgBox(APWR_sGetMsgRsc(59), vbCritical, "SETA CFG")
        End If

        'GRAVANDO O TITULO
        issave = Galravan_SetCfg("CALCULO DEMANDA", "TITULO", Trim(txtTitulo.Text), sDiretorio & sCap & "\apower.cfg")
        issave = Galravan_SetCfg("CALCULO DEMANDA", "LISTA", ".;", sDiretorio & sCap & "\apower.cfg")
        issave = Galravan_SetCfg("CALCULO DEMANDA", "ANGULO", "0;", sDiretorio & sCap & "\apower.cfg")
        issave = Galravan_SetCfg("CALCULO DEMANDA", "FORMATO", "S;", sDiretorio & sCap & "\apower.cfg")
        issave = Galravan_SetCfg("CALCULO DEMANDA", "VALORNULO", " ;", sDiretorio & sCap & "\apower.cfg")
        issave = Galravan_SetCfg("CALCULO DEMANDA", "FORMATABELA", "2", sDiretorio & sCap & "\apower.cfg")

        issave = Galravan_SetCfg("CALCULO DEMANDA", "TITULO", Trim(txtTitulo.Text), sFile & "projeto.cfg")

        Dim pesquisa As String

        'recuperando valor na lista de pesquisa
        pesquisa = CStr(Galravan_GetCfg("CALCULO DEMANDA", "SQL", sDiretorio & sCap & "\apower.cfg"))

        ' An empty read-back means the SQL key was not stored, even if SetCfg reported success.
        If Trim(pesquisa) = "" Then
            MsgBox(APWR_sGetMsgRsc(60), vbCritical, "BUSCA")
        End If
        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2677APower.mdb", False)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Appends the demand formula as "factor * (d1 + d2 + ...)", taking one load per chosen panel.
    ''' With a factor of 0.8 and loads 10 and 5, the text is "0.80 * (10.00 + 5.00)".
    ''' </summary>
    Private Sub CapturaDemQuadros()
        On Error GoTo ErrorHandler
        Dim Demanda As Double
        Dim FatorsCargas As Double
        Dim Demcont As Short
        Demanda = 0
        FatorsCargas = Fator1Cargas
        rtxtRelatorio.Text = rtxtRelatorio.Text & APWR_sGetMsgRsc(30) & GALRAVAN_CTwoDecimals(FatorsCargas) & " * ("
        ' The count comes from lstQuadrosEscolhidos, but the loads come from lstCargas at the same
        ' index. The two lists must therefore stay parallel.
        For Demcont = 0 To frm_CalcDem.lstQuadrosEscolhidos.Items.Count - 1
            ' The value is read by selecting the row and taking .Text, which also moves the
            ' selection shown on frm_CalcDem.
            frm_CalcDem.lstCargas.SelectedIndex = Demcont
            Demanda = CDbl(frm_CalcDem.lstCargas.Text)
            rtxtRelatorio.Text = rtxtRelatorio.Text & Trim(GALRAVAN_CTwoDecimals(Demanda))
            ' Adds a plus sign between terms and a closing parenthesis after the last one.
            If Demcont < frm_CalcDem.lstQuadrosEscolhidos.Items.Count - 1 Then
                rtxtRelatorio.Text = rtxtRelatorio.Text & " + "
            Else
                rtxtRelatorio.Text = rtxtRelatorio.Text & ")"
            End If
        Next Demcont
        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2679", False)
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Appends a block for each chosen panel with its name, VA power, demand factor and demand.
    ''' These are read from the lists of frm_CalcDem at the same index.
    ''' </summary>
    Private Sub CapturaDadosQuadros()
        On Error GoTo ErrorHandler
        Dim Demcont As Short
        Dim QuadroTexto As String
        Dim Demanda As Double
        Dim FD As Double
        Dim PotVa As Double
        Dim Localizar As New Galravan.Library.Component.LibraryComponent

        For Demcont = 0 To frm_CalcDem.lstQuadrosEscolhidos.Items.Count - 1
            frm_CalcDem.lstQuadrosEscolhidos.SelectedIndex = Demcont
            QuadroTexto = frm_CalcDem.lstQuadrosEscolhidos.Text
            ' Each list is read only if it has an item at this index. When a list is shorter or
            ' its entry is empty, the variable keeps the previous panel's value, or zero for the
            ' first panel.
            If frm_CalcDem.lstPOTVA.Items.Count - 1 >= Demcont Then
                frm_CalcDem.lstPOTVA.SelectedIndex = Demcont
                If Not frm_CalcDem.lstPOTVA.Text = "" Then
                    PotVa = CDbl(frm_CalcDem.lstPOTVA.Text)
                End If
            End If
            If frm_CalcDem.lstFD.Items.Count - 1 >= Demcont Then
                frm_CalcDem.lstFD.SelectedIndex = Demcont
                If Not frm_CalcDem.lstFD.Text = "" Then
                    FD = CDbl(frm_CalcDem.lstFD.Text)
                End If
            End If
            If frm_CalcDem.lstCargas.Items.Count - 1 >= Demcont Then
                frm_CalcDem.lstCargas.SelectedIndex = Demcont
                If Not frm_CalcDem.lstCargas.Text = "" Then
                    Demanda = CDbl(frm_CalcDem.lstCargas.Text)
                End If
            End If
            ' PotVa is formatted by FormatNumber_Br and the demand by CTwoDecimals; FD is written
            ' with default string conversion.
            rtxtRelatorio.Text = rtxtRelatorio.Text & vbNewLine & APWR_sGetMsgRsc(85) & " " & QuadroTexto & vbNewLine & APWR_sGetMsgRsc(86) & " " & Localizar.FormatNumber_Br(PotVa) & vbNewLine & APWR_sGetMsgRsc(88) & " " & FD & vbNewLine & "Demanda : " & GALRAVAN_CTwoDecimals(Demanda) & " " & APWR_sGetMsgRsc(89)
        Next Demcont
        Localizar = Nothing
        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2680", False)
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears the shared frm_Desenho reference so that it no longer points at a disposed form.
    ''' </summary>
    Private Sub frmDesenho_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        frm_Desenho = Nothing

    End Sub

    ''' <summary>
    ''' Builds the whole report when the form opens. Errors jump to ErrorHandler, which shows code
    ''' 2681 and leaves the form open with whatever text was written so far.
    ''' </summary>
    Private Sub frmDesenho_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler
        Dim consultAELEAPTO As String
        Dim bTu As OleDb.OleDbDataAdapter
        Dim rAELEAPTO As DataRow
        Dim sDiretorio, sDirProjeto, sDirTemp As String
        Dim FD As String
        Dim NumApto As Short
        Dim TipoApto As Double
        Dim AreaApto As Double

        ' Sets CodigoCons before the area branch needs it for the AELECONS lookup.
        Call VerificaConcesUtilizada()

        On Error GoTo ErrorHandler
        Me.Text = APWR_sGetMsgRsc(50)


        sDiretorio = APWR_sGetInstallationDirectory()
        sDirProjeto = Galravan_GetCfg("APPDATA", "AENGEPROJ", sDiretorio & "DrateVio.cfg")
        sDirTemp = Galravan_GetCfg("APPDATA", "AENGECAPP", sDiretorio & "DrateVio.cfg")

        sDirTemp = sDiretorio & sDirProjeto & "\"

        txtTitulo.Text = Space(30) & Galravan_GetCfg("CALCULO DEMANDA", "TITULO", sDirTemp & "projeto.cfg")
        txtTitulo.Text = Galravan_GetCfg("CALCULO DEMANDA", "TITULO", sDirTemp & "projeto.cfg")
        If Trim(txtTitulo.Text) = "" Then
            txtTitulo.Text = APWR_sGetMsgRsc(66)
        End If

        'LÊ O NUMERO DE QUADROS ESCOLHIDOS
        NumApto = CShort(frm_CalcDem.lstQuadrosEscolhidos.Items.Count)
        Dim tAELEAPTO As New DataTable
        Dim Qte As Short
        'VERIFICA A QUANTIDADE E AREA DOS APARTAMENTOS
        consultAELEAPTO = "Select SUM(AREA * QUANTIDADE) AS Total, SUM(QUANTIDADE) as Quant from AELEAPTO WHERE ID = ?"
        bTu = New OleDb.OleDbDataAdapter(consultAELEAPTO, Conn)
        ' Prefixing "0" turns an empty IdAtual into 0 and leaves a number unchanged; for example,
        ' "17" becomes "017", which is 17.
        bTu.SelectCommand.Parameters.AddWithValue("@ID", CLng("0" & IdAtual))
        bTu.Fill(tAELEAPTO)
        Dim AreaTotalAptos As Double = 0

        rAELEAPTO = tAELEAPTO.Rows(0)
        If tAELEAPTO.Rows.Count > 0 Then

            ' SUM returns DBNull when no rows match; its ToString is empty, so both totals fall
            ' back to 0.
            If rAELEAPTO.Item("TOTAL").ToString = "" Then
                AreaApto = 0
            Else
                AreaApto = CDbl(rAELEAPTO.Item("TOTAL"))
            End If

            If rAELEAPTO.Item("QUANT").ToString = "" Then
                TipoApto = 0
            Else
                TipoApto = CDbl(rAELEAPTO.Item("QUANT"))
            End If

            AreaAptoTotal = 0
            ' Average area per apartment, guarded against division by zero. For 10 apartments of
            ' 80 m² and 5 of 120 m², it is 1400 / 15 = 93.33.
            If Not TipoApto = 0 Then
                AreaAptoTotal = AreaApto / TipoApto
            End If
            AreaTotalAptos = AreaApto
            Qte = CShort(TipoApto)
        End If

        Dim tAELEAPTO1 As New DataTable
        bTu = Nothing
        bTu = New OleDb.OleDbDataAdapter("Select * from AELEAPTO where id = ?", Conn)
        bTu.SelectCommand.Parameters.AddWithValue("@ID", CLng("0" & IdAtual))
        bTu.Fill(tAELEAPTO1)

        ' Without apartment rows nothing can be reported, so printing is disabled and the load
        ' stops here.
        If tAELEAPTO1.Rows.Count <= 0 Then
            rtxtRelatorio.Text = vbCr & "Não foram encontrados dados a impressão. Dados sobre o(s) apartamento(s) não foram calculado(s). Verifique por favor !"
            cmdInserir.Enabled = False
            Exit Sub
        End If
        rAELEAPTO = tAELEAPTO1.Rows(0)


        Dim Demcont As Short
        Dim DemandaApto As Double = 0
        ' opcArea on frm_CalcDem selects the area-based general feeder report; otherwise the
        ' per-panel report is built.
        If frm_CalcDem.opcArea.Checked Then
            txtTitulo.Text = "CÁLCULO DA DEMANDA GERAL"
            FD = CStr(Fator1Area)
            rtxtRelatorio.Text = "" + vbNewLine + "CÁLCULO DO ALIMENTADOR GERAL" + vbNewLine + vbNewLine + "CARACTERISTICAS DA EDIFICAÇÃO" + vbNewLine + "Nº DE APARTAMENTOS : " & NroApto & vbCr & vbLf + "ÁREA DOS APARTAMENTOS : " & GALRAVAN_CTwoDecimals(AreaAptoTotal) & vbCr & vbLf + vbCr & vbLf + "REFERENTE AOS APARTAMENTOS" + vbCr + vbLf
            ' Lists each apartment type, numbered from 1 in the order returned by the query.
            For Each rAELEAPTO In tAELEAPTO1.Rows
                Demcont = CShort(Demcont + 1)
                rtxtRelatorio.Text = rtxtRelatorio.Text & "Tipo " & Demcont & " : " & rAELEAPTO.Item("QUANTIDADE").ToString & " Apartamentos com área do apto : " & rAELEAPTO.Item("AREA").ToString & " m²" & vbNewLine
            Next


            rtxtRelatorio.Text = rtxtRelatorio.Text + vbNewLine
            rtxtRelatorio.Text = rtxtRelatorio.Text & "Demanda dos apartamentos residenciais (D(apto))" & vbNewLine & "Demanda = Fs x Ff x Fa " & vbNewLine & "Demanda = Valores a serem informados" + vbNewLine
            ' DadosAptoDesc and DadosAptoDem are read from index 1 up to the row count of
            ' frm_CalcDem.tabAELEAPTO, so they must hold at least that many entries.
            For Demcont = 1 To frm_CalcDem.tabAELEAPTO.Rows.Count
                rtxtRelatorio.Text = rtxtRelatorio.Text & "D(" & DadosAptoDesc(Demcont) & ") = " & GALRAVAN_CTwoDecimals(CDbl(DadosAptoDem(Demcont))) & vbCr & vbLf
                DemandaApto = DemandaApto + CDbl(DadosAptoDem(Demcont))
            Next Demcont

            ' The sum is rounded to two decimals before it is printed.
            DemandaApto = CDbl(GALRAVAN_CTwoDecimals(DemandaApto))

            rtxtRelatorio.Text = rtxtRelatorio.Text & "D(apto) = " & DemandaApto & vbNewLine & vbNewLine + "REFERENTE AO CONDOMÍNIO" + vbNewLine + "Demanda do Condomínio (D(cond))" + vbNewLine + "D(cond)= Fc x DemCond " + vbNewLine + "D(cond) = " & Fator2 & " x " & GALRAVAN_CTwoDecimals(DemCondominio) & vbNewLine & "D(cond) = " & Fator2 * GALRAVAN_CTwoDecimals(DemCondominio) & vbNewLine + "" + vbNewLine + "Demanda Geral (D(geral))" + vbNewLine + "D(geral) = D(apto) + D(cond)" + vbNewLine + "Demanda = " & Demanda & " kVA" + vbNewLine + vbNewLine

            ' The demand is converted from kVA to VA to match CONSPOTATE. For example, 12.5 kVA
            ' becomes 12500.
            Demanda = Demanda * 1000
            ' CStr follows the current culture and may give a decimal comma, while Val accepts
            ' only a dot. With a comma culture, 12345.6 becomes "12345,6", then "12345.6", then
            ' 12345.6.
            Demanda = Val(Replace(CStr(Demanda), ",", "."))


            Call GetResultadoAELECONS(Demanda)
            rtxtRelatorio.Text = rtxtRelatorio.Text + "DIMENSIONAMENTO" + vbNewLine + "ALIMENTADOR " & CaboFase & " mm²" + vbNewLine + "ELETRODUTO PVC : " & EletrodutoPVC & " mm" + vbNewLine + "ELETRODUTO AÇO : " & EletrodutoAco & " mm - AÇO ZINCADO" + vbNewLine + vbNewLine + "PROTEÇÃO GERAL : " & Disjuntor & "A" + vbNewLine + "Disjuntor eletromagnético Trifásico" + vbNewLine + vbNewLine

            rtxtRelatorio.Text = rtxtRelatorio.Text & "OBSERVAÇÕES :" + vbNewLine + "Fs --> Fator de segurança" + vbNewLine + "Ff --> Fator de multiplicação em função nro aptos" + vbNewLine + "Fa --> Fator multiplicativo em função da área do apto" + vbNewLine + "Fc --> Fator multiplicativo para demanda do condomínio"
            ' The area branch returns here, so mbCmdDesenho is reset only at the end of the panel
            ' branch.
            Exit Sub

        Else

            rtxtRelatorio.Text = vbNewLine + APWR_sGetMsgRsc(80) & " " & NumApto

            ' The panel data must be appended before the explanatory text and the formula below,
            ' because everything is added to the end.
            CapturaDadosQuadros()

            rtxtRelatorio.Text += vbNewLine & vbNewLine + APWR_sGetMsgRsc(81) & vbCrLf & vbCrLf & APWR_sGetMsgRsc(82) & vbCr & vbLf + APWR_sGetMsgRsc(83) & vbCr & vbLf + APWR_sGetMsgRsc(84) & vbCrLf

            CapturaDemQuadros()
            rtxtRelatorio.Text = rtxtRelatorio.Text & vbCr & vbLf & APWR_sGetMsgRsc(30) & GALRAVAN_CTwoDecimals(Demanda) & " " & APWR_sGetMsgRsc(89) & vbCr & vbLf & vbCr & vbLf & APWR_sGetMsgRsc(79) & vbCr & vbLf
        End If

        mbCmdDesenho = False

        Exit Sub

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "2681", False)
    End Sub

    ''' <summary>
    ''' Writes each item's ToString as one line of a file in the install directory, replacing any
    ''' existing file and using the system default encoding. It returns True or False, boxed as
    ''' Object.
    ''' </summary>
    Function WriteFileTxt_PrintLayout(ByVal FieldText As Object, ByVal NameFileTxt As String) As Object

        Dim iDev As Long
        Dim fileTxt As String = GALRAVAN_Library.GetAppInstall & NameFileTxt
        Try
            iDev = FreeFile()
            Dim writeTxt As New IO.StreamWriter(fileTxt, False, System.Text.Encoding.Default)
            For Each FldTxt As Object In CType(FieldText, IEnumerable)
                writeTxt.WriteLine(FldTxt.ToString)
            Next
            writeTxt.Close()
            Return True
        Catch ex As Exception
            MsgBox("Error write file for priting - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Passes the report box, the layout control, the title and the Layout1.txt path to
    ''' FormatText_Print. It then sets the global close flags and disposes both forms, like
    ''' PrintInfo.
    ''' </summary>
    Function PrintInfoZwcad() As Object
        Try
            Dim oLibraryTable As New Library_ObviNix.LibraryFunction
            With oLibraryTable
                .FormatText_Print(rtxtRelatorio, RDados_Codigo, txtTitulo.Text, GALRAVAN_Library.GetAppInstall & "Layout1.txt")
            End With
            oLibraryTable = Nothing
            ' Processes pending window messages before the forms are disposed.
            Application.DoEvents()
            GALRAVAN_Library.giReturnDoModal_Class = 2
            GALRAVAN_Library.gbReadyToClose = True

            frm_CalcDem.Dispose()

            Me.Dispose(True)
            Return True
        Catch ex As Exception
            MsgBox("Erro ao imprimir os dados - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Joins a *HEAD* marker, the title and the report into RDados_Codigo, splits the result into
    ''' lines, writes them to Layout1.txt, then closes this form and frm_CalcDem.
    ''' </summary>
    Public Function PrintInfo() As Object
        Dim LAyoutTxt As New ArrayList

        'Verificar qual aplicação chamada para ajustar o layout
        Dim App As String = CStr(GALRAVAN_GetCfg("Configuration", "RefApplication", GALRAVAN_Library.GetAppInstall() & "Iniapp.ini"))

        Try
            With RDados_Codigo
                .Text = "*HEAD*" & vbNewLine
                .Text &= txtTitulo.Text.Trim
                'Inicia a geracao dos itens tabela
                If App.ToLower.Contains("zw".ToLower) Then .Text &= vbNewLine & "*BODY*" & vbNewLine
                .Text &= rtxtRelatorio.Text
                ' vbCrLf is listed first, so a CR-LF pair counts as one break and does not produce
                ' an extra empty line.
                Dim vLines() As String = .Text.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
                For Each item As Object In vLines
                    LAyoutTxt.Add(item.ToString)
                Next

                ' If the file cannot be written, the method returns before the close flags are
                ' set, so both forms stay open.
                If Not CBool(WriteFileTxt_PrintLayout(LAyoutTxt, "Layout1.txt")) Then Return False

            End With

            ' The return code 2 and gbReadyToClose are set before disposal, so the caller finds
            ' them once the form is gone.
            GALRAVAN_Library.giReturnDoModal_Class = 2
            GALRAVAN_Library.gbReadyToClose = True

            frm_CalcDem.Dispose()

            Me.Dispose(True)
            Return True
        Catch ex As Exception
            MsgBox("Erro ao imprimir os dados - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function

    Public Function VerificaConcesUtilizada() As String
        On Error GoTo ErrorHandler
        Dim ConcName As String
        ' Reads the concession code from projeto.cfg in DiretorioCorrente and caches it in
        ' CodigoCons. On error, it shows code 1732 and returns Nothing.
        ConcName = CStr(Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", DiretorioCorrente & "\projeto.cfg"))
        CodigoCons = ConcName
        Return CodigoCons

ErrorHandler:
        Call GALRAVAN_ShowError(Err, "1732", False)
        Exit Function
    End Function

    ''' <summary>
    ''' Picks the smallest AELECONS row whose CONSPOTATE is at least the demand, for the current
    ''' concession, VA demand and scheme type 3. The query sorts descending and the last row is
    ''' taken. For capacities 15000, 20000 and 30000 with a demand of 17000, the rows are 30000 and
    ''' 20000, so 20000 is chosen.
    ''' </summary>
    Function GetResultadoAELECONS(ByRef DemandaTotal As Double) As Object
        On Error GoTo ErrorHandler
        Dim rCons As DataRow
        Dim bTu As OleDb.OleDbDataAdapter
        Dim tCons As New DataTable
        bTu = New OleDb.OleDbDataAdapter("Select * from AELECONS where CODCONS = ? AND CONSDECI = 'Demanda(VA)' AND CONSESQTIP = '3' AND CONSPOTATE >= ? ORDER BY CONSPOTATE DESC", Conn)
        ' A null code is passed as an empty string, so the parameter always has a value.
        bTu.SelectCommand.Parameters.AddWithValue("@CODCONS", If(CodigoCons, ""))
        bTu.SelectCommand.Parameters.AddWithValue("@CONSPOTATE", DemandaTotal)
        bTu.Fill(tCons)

        If tCons.Rows.Count > 0 Then
            rCons = tCons.Rows(tCons.Rows.Count - 1)
            Disjuntor = CDbl(rCons.Item("CONSDIS"))
            CaboFase = CDbl(rCons.Item("CONSFAS"))
            EletrodutoPVC = CDbl(rCons.Item("CONSELEP"))
            EletrodutoAco = CDbl(rCons.Item("CONSELEA"))
        End If
        tCons = Nothing
        Return True
ErrorHandler:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
        ' After showing the error, execution resumes at the statement after the failing one. A
        ' failed Fill therefore leaves tCons empty and the sizing fields unchanged.
        Resume Next
    End Function
#End Region

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' The Cancel result is set before disposal so that a modal caller receives it.
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

    Private Sub cmdInserir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInserir.Click
        PrintInfo()
    End Sub
End Class
#End Region
