' Loads one photovoltaic system record, chosen by mVar_ID_SIST, together with its city, installed
' panel, monthly consumption and the city's monthly radiation, and turns them into sizing figures,
' monthly generation and savings, and a year-by-year savings projection. Load and btnCalculate run
' GALRAVAN_GetData, GALRAVAN_CalcFieldTemp, GALRAVAN_CalcRad, GALRAVAN_CalcEconMes and
' GALRAVAN_CalcEconAno in that order because each step reads what the one before wrote: CalcRad
' writes generation into DtCidadeRad and DtMedCons, CalcEconMes turns it into money in
' GridEconomia and txtNUM_TOTALECON, and CalcEconAno starts its projection from that total.
' btnSave writes the result record and then replaces the stored monthly and yearly rows from the
' grids. btnPrint and btnDraw copy the same text boxes and grids into report tables. The free
' memorial text is kept in the configuration file named by My.Settings.File_IniApp, with its lines
' joined by "|".
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports Galravan.Library.Relato
Imports JalriRa

Public Class frm_FotoV_Resultado

    ''' <summary>
    ''' Shared, so every instance of the form reads and writes the same value through ID_FORM.
    ''' </summary>
    Private Shared mVar_Id_Form As String
    Public Property ID_FORM As String
        Get
            Return mVar_Id_Form
        End Get
        Set(ByVal value As String)
            mVar_Id_Form = value
        End Set
    End Property
    ''' <summary>
    ''' The BLL fields are Shared, so each constructor call replaces them for every open instance.
    ''' Several methods recreate one when it is Nothing before using it.
    ''' </summary>
    Private Shared ApwrFotoV_SistBLL As ApwrFotoV_SistBLL
    ''' <summary>
    ''' System id used as the filter in every Select, load and save on this form. It is Shared and
    ''' is set through ID_SIST, which must happen before Load because the panel, consumption and
    ''' yearly tables are loaded by it.
    ''' </summary>
    Private Shared mVar_ID_SIST As Integer
    Private Shared ApwrFotoV_EconMesBLL As ApwrFotoV_EconMesBLL
    Private Shared ApwrFotoV_CidadeBLL As ApwrFotoV_CidadeBLL
    Private Shared ApwrFotoV_PlacasInstBLL As ApwrFotoV_PlacasInstBLL
    Private Shared ApwrFotoV_EconAnoBLL As ApwrFotoV_EconAnoBLL

    Private Shared ApwrFotoV_MedConsBLL As ApwrFotoV_MedConsBLL
    Private Shared ApwrFotoV_CidadeRad As ApwrFotoV_CidadeRadBLL
    Private LibError As LibraryError
    Private LibComp As LibraryComponent
    ''' <summary>
    ''' Per-instance tables that the constructor creates empty and Load fills. The calculation
    ''' methods only read them in memory and never reload them.
    ''' </summary>
    Private DtSist As DataTable
    Private DtCidade As DataTable
    Private LibFComp As LibraryFComponent
    Private DtPlacasInst As DataTable
    Private DtMedCons As DataTable
    Private DtCidadeRad As DataTable
    Private DtEconAno As DataTable
    ''' <summary>
    ''' Passed as the class name to every CreateErrorGalravan call.
    ''' </summary>
    Private Shared mVar_NameClass As String = ""
    ''' <summary>
    ''' City of the current system. GALRAVAN_GetData sets it from the system row, Load then loads
    ''' DtCidadeRad with it, and CalcEconMes filters DtCidadeRad by it. This is why GetData has to
    ''' run before the radiation table is loaded.
    ''' </summary>
    Private Shared mVar_Id_Cidade As Integer = 0
    ''' <summary>
    ''' Number of years projected by GALRAVAN_CalcEconAno, which also creates that many grid rows.
    ''' Load sets it from configuration, with a default of 25.
    ''' </summary>
    Private QtdAnoSimulacao As Integer = 0
    Public Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()
        ' The constructor only creates helpers, BLL objects and empty tables. No data is read
        ' until Load runs.
        LibError = New LibraryError()
        LibComp = New Galravan.Library.Component.LibraryComponent()
        ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL
        ApwrFotoV_CidadeBLL = New ApwrFotoV_CidadeBLL
        DtSist = New DataTable
        DtCidade = New DataTable
        DtPlacasInst = New DataTable
        DtMedCons = New DataTable
        DtCidadeRad = New DataTable
        LibFComp = New LibraryFComponent
        DtEconAno = New DataTable
        ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL
        ApwrFotoV_EconAnoBLL = New ApwrFotoV_EconAnoBLL
        ApwrFotoV_MedConsBLL = New ApwrFotoV_MedConsBLL
        ApwrFotoV_EconMesBLL = New ApwrFotoV_EconMesBLL
        ApwrFotoV_CidadeRad = New ApwrFotoV_CidadeRadBLL

    End Sub

#Region "Propriedades..."
    'Propriedade.:  ID_SIST
    'Versão.......: 001
    'Data.........: 20190617
    'Finalidade...: Mantém o valor do ID do registro
    Public Property ID_SIST() As String
        Get
            ' The backing field is an Integer, so the getter returns its text form.
            Return mVar_ID_SIST
        End Get
        Set(ByVal Value As String)
            ' The String is converted to Integer on assignment. Text that is not numeric fails the
            ' conversion at this point.
            mVar_ID_SIST = Value

        End Set
    End Property
#End Region

#Region "Eventos..."
    Private Sub btnSaveInfo_Click(sender As Object, e As EventArgs) Handles btnSaveInfo.Click
        'Objetivo.....: Salvar as informações complementares que irão aparecer no memorial de cálculos do sistema
        Try
            ' The accumulator starts as one space, so the stored text always begins with a space,
            ' and Load strips exactly one leading space. For the lines "A" and "B" the result is "
            ' A|B". Blank lines at the very start are dropped, because the trimmed accumulator is
            ' still empty and the blank is appended with no separator. Later blank lines are kept
            ' as an empty piece, as in " A|".
            Dim DadoTmp As String = " " 'Variável auxiliar para criar o texto final
            ' When the box is blank or holds only whitespace, the single space is saved. Load then
            ' reads " ", which is not empty, so the default memorial is not restored, and after
            ' stripping the box comes back empty.
            If txtComplemento.Text.Trim <> "" Then
                For Each itemTexto In txtComplemento.Lines
                    If DadoTmp.ToString.Trim = "" Then
                        DadoTmp = DadoTmp & itemTexto.ToString
                    Else
                        DadoTmp = DadoTmp & "|" & itemTexto.ToString
                    End If
                Next
            End If

            'Efetua a gravação das informações
            Galravan_SetCfg("FotoVoltaico", "ComplementoMemorial", DadoTmp, Diretorio & My.Settings.File_IniApp)
            MsgBox("Informações complementares salvas com sucesso!", MsgBoxStyle.Information, "Dados salvos")
        Catch ex As Exception
            ' A failure is logged through CreateErrorGalravan under its own code and the form
            ' stays open.
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações complementares de relatório - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado009", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        'Objetivo.....: Este evento efetua a sequência de chamadas para configurar a impressão dos campos
        Try
            ' Refresh paints the label at once, before the slow report build starts. The Finally
            ' block hides it again whether or not the print succeeds.
            lblPrint.Visible = True
            lblPrint.Refresh()

            Dim LibRelato As New LibraryRelato
            Dim DtRelato As New DataTable
            Dim linha As DataRow
            Dim NameCli As String = lblCliente.Text
            ' The header table is filled by position, indices 0 to 19, so the table returned for
            ' "DtDefault" must have at least twenty columns. Positions with no source value get
            ' empty strings.
            DtRelato = LibRelato.GetTableForReport_Spda("DtDefault")

            'Montagem das informações de cabeçalho 
            linha = DtRelato.NewRow
            linha(0) = mVar_ID_SIST.ToString
            linha(1) = lblSistema.Text
            linha(2) = NameCli
            linha(3) = lblCidade.Text
            linha(4) = ""
            linha(5) = txtNUM_CONSUMOMES.Text
            linha(6) = txtNUM_CONSUMOANO.Text
            linha(7) = txtNUM_ENERGIAPRODANO.Text
            linha(8) = txtNUM_POTSISTKWP.Text
            linha(9) = TXTNUM_PAINEL.Text
            ' The currency prefix from settings is joined to the text as typed, with nothing in
            ' between, as in "R$" and "1,234.00" giving "R$1,234.00".
            linha(10) = My.Settings.Galravan_PrefixCurrency.ToString & txtNUM_VALOR.Text
            linha(11) = txtNUM_POTPAINEL.Text
            linha(12) = lblMedia.Text
            linha(13) = ""
            linha(14) = txtNUM_SUPINCLINADA.Text
            linha(15) = txtNUM_SUPPLANO.Text
            linha(16) = cboDES_ORIENT.Text
            linha(17) = ""
            linha(18) = ""
            linha(19) = ""
            DtRelato.Rows.Add(linha)


            ' The second source gets one row per GridConsumo row, holding the month, the
            ' generation and the monthly money value.
            Dim DtRelato2 As New DataTable
            Dim linha2 As DataRow

            DtRelato2 = LibRelato.GetTableForReport_Spda("DtDefault")
            'Montagem das informações de geração e economia por mês
            For Each LinhaGrid As DataGridViewRow In GridConsumo.Rows
                linha2 = DtRelato2.NewRow
                linha2(0) = mVar_ID_SIST
                ' Cells(2) and Cells(4) are the month and generation columns as laid out in
                ' GALRAVAN_ConfigGrid.
                linha2(1) = LinhaGrid.Cells(2).Value.ToString
                linha2(2) = LinhaGrid.Cells(4).Value.ToString
                ' GridEconomia is read by the GridConsumo row index, which relies on
                ' GALRAVAN_CalcEconMes having created one GridEconomia row per GridConsumo row. A
                ' cell whose Value is Nothing makes ToString throw, and the print then ends in the
                ' Catch.
                linha2(3) = My.Settings.Galravan_PrefixCurrency.ToString & Me.GridEconomia.Rows(LinhaGrid.Index).Cells(1).Value.ToString
                DtRelato2.Rows.Add(linha2)
            Next

            Dim DtRelato3 As New DataTable

            DtRelato3 = LibRelato.GetTableForReport_Spda("DtDefault")
            'Montagem das informações de economia por ano
            For Each LinhaGrid As DataGridViewRow In GridEconomiaAno.Rows
                linha2 = DtRelato3.NewRow
                linha2(0) = mVar_ID_SIST
                linha2(1) = LinhaGrid.Cells(0).Value.ToString
                linha2(2) = LinhaGrid.Cells(1).Value.ToString
                linha2(3) = LinhaGrid.Cells(2).Value.ToString
                linha2(4) = LinhaGrid.Cells(3).Value.ToString
                DtRelato3.Rows.Add(linha2)
            Next

            Dim LibRelatoImp As New LibraryRelato
            ' The title is read from configuration. When it is empty, the default text is written
            ' back to the file so later prints find it.
            Dim TituloMemorial As String = Galravan_GetCfg("FotoVoltaico", "TituloMemorial", Diretorio & My.Settings.File_IniApp)
            Dim ArquivoMemorial As String = Component_Library.GetAppInstall() & My.Settings.FtV_ReportMemorial.ToString
            ' Collapses doubled backslashes that appear when the install path already ends with a
            ' separator and the report path starts with one.
            ArquivoMemorial = ArquivoMemorial.ToString.Replace("\\", "\")

            If TituloMemorial = "" Then
                Galravan_SetCfg("FotoVoltaico", "TituloMemorial", "Memorial de cálculos e informações sobre o sistema FotoVoltaico", Diretorio & My.Settings.File_IniApp)
                TituloMemorial = "Memorial de cálculos e informações sobre o sistema FotoVoltaico"
            End If

            ' The memorial panel is hidden before the report opens. The Finally block hides it
            ' again when the print fails.
            pnlMemorial.Visible = False

            With LibRelatoImp
                .TableReport = "DtDefault"
                .TableReport1 = "DtDefault1"
                .TableReport2 = "DtDefault2"

                .TitleReport = TituloMemorial
                .BodyText = txtComplemento.Text
                .Dt_Source = DtRelato
                .Dt_Source1 = DtRelato2
                .Dt_Source2 = DtRelato3
                .TypeReport = My.Settings.TypeReport
                ' The three tables are bound to the names set just above before the report file
                ' from My.Settings.FtV_ReportMemorial is filled.
                .FillReport_DataSource_SubReport(My.Settings.FtV_ReportMemorial.ToString, "", 3)
            End With
            LibRelatoImp = Nothing
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao configurar a impressão dos campos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado008", False, "", "suportetecnico@fornecedor.example", False)
        Finally
            ' Runs on success and on failure alike, so the "printing" label never stays visible.
            lblPrint.Visible = False
            pnlMemorial.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Only hides the memorial panel. The text typed there is kept until Load or btnSaveInfo
    ''' changes it.
    ''' </summary>
    Private Sub btnCloseMem_Click(sender As Object, e As EventArgs) Handles btnCloseMem.Click
        Me.pnlMemorial.Visible = False
    End Sub
    Private Sub btnDraw_Click(sender As Object, e As EventArgs) Handles btnDraw.Click
        'Objetivo.....: Este evento efetua a sequência de chamadas para desenhar as informações do projeto
        Try
            ' Builds two tables through LibraryRegister.CreateTable: a label/value header and a
            ' month-by-month generation table. Both are handed to frm_FotoV_Print.
            Dim LibReg As New LibraryRegister
            Dim DtDraw As New DataTable 'Definição de uma nova DataTable para instanciar variáveis
            Dim DtDraw2 As New DataTable 'Definição de uma nova DataTable para instanciar variáveis
            Dim linha As DataRow 'Definição de uma variável DataRow para receber uma linha de cada vez 
            With LibReg
                DtDraw = .CreateTable("Default", 3) 'Criação da DataTable
            End With

            'Montagem das informações de cabeçalho
            With DtDraw
                linha = .NewRow
                linha(0) = ""
                linha(1) = "Memorial técnico - Informações relacionadas ao projeto"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Sistema:"
                linha(1) = lblSistema.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Cliente/Empresa:"
                linha(1) = lblCliente.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Local:"
                linha(1) = lblCidade.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Valor:"
                linha(1) = My.Settings.Galravan_PrefixCurrency.ToString & txtNUM_VALOR.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Consumo médio mensal:"
                ' Units are joined to the displayed text as plain strings, so the values stay
                ' exactly as they are shown on the form.
                linha(1) = txtNUM_CONSUMOMES.Text & "Kwh/h"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Consumo anual real:"
                linha(1) = txtNUM_CONSUMOANO.Text & " Kwh"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Capac. Gerador (Anual): "
                linha(1) = txtNUM_ENERGIAPRODANO.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Gerador Fotovoltaico:"
                linha(1) = txtNUM_POTSISTKWP.Text & " Kwp"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = ""
                linha(1) = ""
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Perfil do sistema fotovoltaico"
                linha(1) = ""
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Quantidade de placas solares:"
                linha(1) = TXTNUM_PAINEL.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Potência da placa:"
                linha(1) = txtNUM_POTPAINEL.Text & " W"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Potência instalada:"
                linha(1) = txtNUM_POTSISTKWP.Text & " Kwp"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Geração (kWh/ano):"
                linha(1) = txtNUM_ENERGIAPRODANO.Text & " Kwh"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = ""
                linha(1) = ""
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Inclinação prevista:"
                linha(1) = txtNUM_INCLIDEAL.Text & " °"
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Área utilizada se for teto inclinado:"
                linha(1) = txtNUM_SUPINCLINADA.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Área utilizada se for teto plano:"
                linha(1) = txtNUM_SUPPLANO.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Orientação:"
                linha(1) = cboDES_ORIENT.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = "Média de horas solar:"
                linha(1) = lblMedia.Text
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = ""
                linha(1) = ""
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = ""
                linha(1) = "Os projetos são realizados por especialistas, a equipe de engenharia e de montagem da empresa, são formados em cursos como da NR10, sobre segurança em instalações e serviços de eletricidade e da NR35, sobre segurança e saúde nos trabalhos em altura, entre outros."
                .Rows.Add(linha)

                linha = .NewRow
                linha(0) = ""
                linha(1) = ""
                .Rows.Add(linha)

            End With

            With LibReg
                DtDraw2 = .CreateTable("Default", 3) 'Criação da DataTable
            End With

            'Montagem  das informações de Geração e Poupança no ano
            With DtDraw2
                ' The column headers are stored as the first data row, so frm_FotoV_Print receives
                ' them as data and not as column names.
                linha = .NewRow
                linha(0) = "MÊS REFERÊNCIA"
                linha(1) = "GERAÇÃO (KWH / MÊS)"
                linha(2) = "ECONOMIA (R$)"
                .Rows.Add(linha)

                ' Same row pairing as in btnPrint: the GridEconomia row with the same index
                ' supplies the money value. A missing row or an empty cell ends in the Catch.
                For Each LinhaGrid As DataGridViewRow In GridConsumo.Rows
                    linha = .NewRow
                    linha(0) = LinhaGrid.Cells(2).Value.ToString
                    linha(1) = LinhaGrid.Cells(4).Value.ToString
                    linha(2) = My.Settings.Galravan_PrefixCurrency.ToString & Me.GridEconomia.Rows(LinhaGrid.Index).Cells(1).Value.ToString
                    .Rows.Add(linha)
                Next LinhaGrid

            End With

            ' The tables are assigned before ShowDialog, and the dialog is modal, so this handler
            ' waits until the print form closes.
            Dim mFrmTmp As frm_FotoV_Print
            mFrmTmp = New frm_FotoV_Print
            With mFrmTmp
                'Chamada da impressão do relatório
                .Dt_Cabecalho = DtDraw
                .Dt_Geracao = DtDraw2
                .ShowDialog()

            End With

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações temporárias de campos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado008", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub
    Private Sub btReport_Click(sender As Object, e As EventArgs) Handles btReport.Click
        ' Toggles the memorial panel, where the free text for the report is edited and the print
        ' is started.
        Me.pnlMemorial.Visible = Not Me.pnlMemorial.Visible
    End Sub
    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        'Objetivo.....: Este evento efetua a sequência de chamadas para recuperar os dados e calcular as informações
        GALRAVAN_GetData(0)
        GALRAVAN_CalcFieldTemp()
        GALRAVAN_CalcRad()
        GALRAVAN_CalcEconMes()
        GALRAVAN_CalcEconAno()
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        'Objetivo.....: Este evento efetua a sequência de chamadas para salvar as informações do relatório
        If GALRAVAN_SaveData(0) = True Then
            GALRAVAN_SaveData_EconMes(0)
            GALRAVAN_SaveData_EconAno(0)
            MsgBox(msgbox_ConfirmSave, MsgBoxStyle.Information, msgbox_TitConfirmSave)
        End If
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Dispose raises the Disposed event, whose handler clears the shared frm_FotoVResultado
        ' reference.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub
#End Region

    Private Sub frm_FotoV_Resultado_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Clearing the reference lets other code detect that this form is closed and create a new
        ' one.
        frm_FotoVResultado = Nothing
    End Sub
    Private Sub frm_FotoV_Resultado_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Objetivo.....: Carregar as informações existentes relacionadas ao projeto em específico
        Try
            'Checkar as informações existentes nos dados para poder recuperar as informações 

            If Diretorio = "" Then Diretorio = Component_Library.GetAppInstall()
            ' When no positive id is held yet, it is read from the configuration file named by
            ' My.Settings.File_Dratevio.
            If Component_Library.Id_Tactual <= 0 Then Component_Library.Id_Tactual = Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & My.Settings.File_Dratevio)

            With Me.ApwrFotoV_SistBLL
                ' DtSist is loaded by Id_Tactual, and GALRAVAN_GetData then picks the row whose
                ' system id equals mVar_ID_SIST. If that row is absent, GetData leaves the fields
                ' untouched.
                .ID = Component_Library.Id_Tactual
                Me.DtSist = .S_sp_APWRFOTOV_SIST
            End With

            With Me.ApwrFotoV_CidadeBLL
                ' The city table is later searched in memory by the system's city id, so the table
                ' loaded here must contain that city for the name, ideal inclination and solar
                ' average to appear.
                .ID_CIDADE = 0
                Me.DtCidade = .S_sp_APWRFOTOV_CIDADE
            End With

            With Me.ApwrFotoV_PlacasInstBLL
                ' Panel data for the current system. GetData uses only the first matching row.
                .ID_SIST = mVar_ID_SIST
                Me.DtPlacasInst = .S_sp_APWRFOTOV_PLACASINST
            End With

            If Me.ApwrFotoV_MedConsBLL Is Nothing Then
                Me.ApwrFotoV_MedConsBLL = New ApwrFotoV_MedConsBLL
            End If
            Me.ApwrFotoV_MedConsBLL.ID_FTV_SISTEMA = mVar_ID_SIST
            ' DtMedCons is bound to GridConsumo next, so the generation values that
            ' GALRAVAN_CalcRad later writes into it appear in the grid without rebinding.
            Me.DtMedCons = Me.ApwrFotoV_MedConsBLL.S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA

            'Checkar as informações existentes nos dados para poder recuperar as informações 
            GALRAVAN_GetDataGrid()
            ' GetData must run before the radiation table is loaded, because it sets
            ' mVar_Id_Cidade, which is used as the filter just below.
            GALRAVAN_GetData(0)
            With Me.ApwrFotoV_CidadeRad
                .ID_CIDADE = mVar_Id_Cidade
                Me.DtCidadeRad = .S_sp_APWRFOTOV_CIDADERAD
            End With
            ' After this call txtNUM_VALOR holds txtNUM_POTSISTKWP × txtNUM_KWP whenever both are
            ' numeric, replacing the kWh price × power value that GetData wrote.
            GALRAVAN_CalcFieldTemp()
            With Me.ApwrFotoV_EconAnoBLL
                .ID_SIST = mVar_ID_SIST
                Me.DtEconAno = .S_sp_APWRFOTOV_ECONANO
            End With

            ' A value that is not numeric, including a missing key, is replaced by 25 and written
            ' back. A numeric value of zero or less is also replaced by 25 but is not written
            ' back.
            If Not IsNumeric(Galravan_GetCfg("FotoVoltaico", "QtdAnoSimulacao", Diretorio & My.Settings.File_IniApp)) Then
                QtdAnoSimulacao = 25
                Galravan_SetCfg("FotoVoltaico", "QtdAnoSimulacao", 25, Diretorio & My.Settings.File_IniApp)
            Else
                QtdAnoSimulacao = Galravan_GetCfg("FotoVoltaico", "QtdAnoSimulacao", Diretorio & My.Settings.File_IniApp)
                If QtdAnoSimulacao <= 0 Then QtdAnoSimulacao = 25
            End If

            ' These three run only after DtCidadeRad and QtdAnoSimulacao are set, since CalcRad
            ' reads the radiation rows and CalcEconAno sizes its grid from the year count.
            GALRAVAN_CalcRad()
            GALRAVAN_CalcEconMes()
            GALRAVAN_CalcEconAno()

            'Retorno do cliente
            Dim CliextBLL As New GalravanCliBLL
            With CliextBLL
                .ID = Component_Library.Id_Tactual
                ' The client name is fetched by Id_Tactual, the same id used to load DtSist.
                lblCliente.Text = .S_sp_GalravanCli_NomeCliente.ToString
            End With

            'Retornar as informações preenchidas no cadastro inicial de informações
            Dim TmpTextMemorial As String = Galravan_GetCfg("FotoVoltaico", "ComplementoMemorial", Diretorio & My.Settings.File_IniApp)
            ' An empty stored text is replaced by the default from My.Settings.Ftv_Memorial, which
            ' is also written back. The default goes through the same "|" splitting below.
            If TmpTextMemorial = "" Then
                TmpTextMemorial = My.Settings.Ftv_Memorial
                Galravan_SetCfg("FotoVoltaico", "ComplementoMemorial", My.Settings.Ftv_Memorial, Diretorio & My.Settings.File_IniApp)
            End If
            Dim TextoAjeitado As String = ""
            ' Splitting on "|" restores the lines that btnSaveInfo joined. A "|" typed inside a
            ' line also becomes a line break after reload, and the pieces are separated by vbCrLf.
            ' The single leading space that btnSaveInfo puts in front of the text is removed first.
            If TmpTextMemorial.StartsWith(" ") Then TmpTextMemorial = TmpTextMemorial.Substring(1)
            For Each tmpvalor As String In TmpTextMemorial.Split("|")
                ' Worked example: the stored " A|B" becomes "A|B" after the space is stripped,
                ' then "A" & vbCrLf & "B" & vbCrLf, and the final vbCrLf is removed next.
                TextoAjeitado = TextoAjeitado & tmpvalor & vbCrLf
            Next
            If TextoAjeitado.EndsWith(vbCrLf) Then TextoAjeitado = TextoAjeitado.Substring(0, TextoAjeitado.Length - vbCrLf.Length)
            txtComplemento.Text = TextoAjeitado

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar o formulário de resultados do sistema - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado004", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub
    Private Sub txtNUM_VALORKWH_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_VALORKWH.TextChanged
    End Sub
    Private Sub txtNUM_KWP_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_KWP.TextChanged
        ' Any change to either box recomputes txtNUM_VALOR, including changes made by code during
        ' GetData.
        GALRAVAN_CalcFieldTemp()
    End Sub
    Private Sub txtNUM_POTSISTKWP_TextChanged(sender As Object, e As EventArgs) Handles txtNUM_POTSISTKWP.TextChanged
        GALRAVAN_CalcFieldTemp()
    End Sub

    ''' <summary>
    ''' Walks only the form's direct Controls, so controls inside panels or other containers are not
    ''' touched. The type name must match exactly, so subclasses of TextBox, CheckBox or ComboBox
    ''' are skipped. Check boxes are set to checked, not cleared, and the excluded control is
    ''' matched by name without regard to case.
    ''' </summary>
    Private Sub GALRAVAN_ClearFields(Optional ExcludeComponent As String = "")
        'Objetivo.....: Limpar os campos 
        For Each tmppctrl As Control In Controls
            If tmppctrl.Name.ToLower <> ExcludeComponent.ToLower Then
                Select Case tmppctrl.GetType.Name.ToLower
                    Case "textbox".ToLower
                        DirectCast(tmppctrl, TextBox).Text = ""
                    Case "checkbox".ToLower
                        DirectCast(tmppctrl, CheckBox).Checked = True
                    Case "combobox".ToLower
                        DirectCast(tmppctrl, ComboBox).SelectedValue = -1
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Always returns True, so GALRAVAN_SaveData goes straight to its confirmation prompt.
    ''' </summary>
    Private Function GALRAVAN_ValidateFields() As Boolean
        'Objetivo.....: Validar as informações 
        Return True
    End Function

    ''' <summary>
    ''' Column positions come from the DtMedCons schema and assume at least six columns. Columns 0,
    ''' 1 and 5 are hidden, and 2, 3 and 4 show month, average consumption and generation. btnPrint
    ''' and btnDraw read cells 2 and 4 by these same positions.
    ''' </summary>
    Public Function GALRAVAN_ConfigGrid()
        'Objetivo.....: Ajustar às configurações do grid
        With GridConsumo
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).Visible = False
            .Columns(1).Visible = False

            .Columns(2).HeaderText = "Mês"
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).Width = 50

            .Columns(3).HeaderText = "Consumo médio"
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).Width = 100

            .Columns(4).HeaderText = "Geração"
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).Width = 100

            .Columns(5).Visible = False

        End With
        Return True
    End Function

    Public Function GALRAVAN_GetDataGrid()
        'Objetivo.....: Obter as informações do sistema
        Me.GridConsumo.DataSource = DtMedCons
        GALRAVAN_ConfigGrid()
        Return True
    End Function

    ''' <summary>
    ''' Does nothing and still returns True when DtSist has no row for mVar_ID_SIST. Otherwise it
    ''' fills the system and city fields and derives PUS, panel count, installed power, yearly
    ''' energy, both areas and value, in that order, each from the boxes written before it.
    ''' </summary>
    Public Function GALRAVAN_GetData(ByVal CodReg As Integer)
        'Objetivo.....: Obter as informações do sistema
        Try
            Dim DadoTmp As DataRow()
            Dim DadoTmp2 As DataRow()
            Dim DadoTmp3 As DataRow()

            If Me.ApwrFotoV_SistBLL Is Nothing Then Me.ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL
            If Me.ApwrFotoV_PlacasInstBLL Is Nothing Then Me.ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL
            If LibFComp Is Nothing Then LibFComp = New LibraryFComponent

            Dim NumLargura As Double = 0
            Dim NumCompr As Double = 0
            Dim NumDist As Double = 0
            Dim NumPotGerado As Double = 0
            With Me.ApwrFotoV_SistBLL
                'Recupera as informações do sistema
                DadoTmp = DtSist.Select(._ID_SIST & " = " & mVar_ID_SIST)
                If DadoTmp.Count > 0 Then
                    lblSistema.Text = DadoTmp(0)(._DES_SIST).ToString
                    ' Stored for the radiation load and for the city filter in CalcEconMes.
                    mVar_Id_Cidade = DadoTmp(0)(._ID_CIDADE)
                    DadoTmp2 = DtCidade.Select(Me.ApwrFotoV_CidadeBLL._ID_CIDADE & " = " & DadoTmp(0)(._ID_CIDADE))
                    If DadoTmp2.Count > 0 Then
                        lblCidade.Text = DadoTmp2(0)(Me.ApwrFotoV_CidadeBLL._DES_CIDADE).ToString
                        txtNUM_INCLIDEAL.Text = DadoTmp2(0)(Me.ApwrFotoV_CidadeBLL._NUM_BIDEAL).ToString
                        lblMedia.Text = DadoTmp2(0)(Me.ApwrFotoV_CidadeBLL._NUM_MEDIASOLAR).ToString
                    End If
                    ' Every figure is rounded and formatted with My.Settings.NumDigitsAfterDecimal
                    ' decimals, and later steps parse these formatted texts back with CDbl.
                    txtNUM_CONSUMOMES.Text = LibFComp.GALRAVAN_FormatDecimal(DadoTmp(0)(._NUM_CONSUMOMES).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_CONSUMOANO.Text = LibFComp.GALRAVAN_FormatDecimal(DadoTmp(0)(._NUM_CONSUMOANO).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_VALORKWH.Text = LibFComp.GALRAVAN_FormatDecimal(DadoTmp(0)(._NUM_VALORKWH).ToString, My.Settings.NumDigitsAfterDecimal)
                    txtNUM_KWP.Text = LibFComp.GALRAVAN_FormatDecimal(DadoTmp(0)(._NUM_KWP).ToString, My.Settings.NumDigitsAfterDecimal)

                    ' Only the monthly consumption gets a numeric fallback. The other three boxes
                    ' are used exactly as GALRAVAN_FormatDecimal returns them.
                    If Not IsNumeric(txtNUM_CONSUMOMES.Text) Then txtNUM_CONSUMOMES.Text = LibFComp.GALRAVAN_FormatDecimal(0, My.Settings.NumDigitsAfterDecimal)

                    'Recupera as informações das placas instaladas
                    DadoTmp3 = DtPlacasInst.Select(ApwrFotoV_PlacasInstBLL._ID_SIST & " = " & mVar_ID_SIST)
                    If DadoTmp3.Count > 0 Then
                        ' Height, length and distance stay 0 when there is no panel row or when
                        ' the stored value is not numeric. They are in the unit that the code
                        ' divides by 1000 in the formulas below.
                        If IsNumeric(DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_H)) Then NumLargura = DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_H)
                        If IsNumeric(DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_C)) Then NumCompr = DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_C)
                        If IsNumeric(DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_D)) Then NumDist = DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_D)
                        ' Prefixing "0" turns an empty or null value into "0" and leaves a number
                        ' unchanged, since "0330" still parses as 330.
                        txtNUM_POTPAINEL.Text = LibFComp.GALRAVAN_FormatDecimal("0" & DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_POTPAINEL), My.Settings.NumDigitsAfterDecimal)
                        If IsNumeric(DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_POTGERADO)) Then NumPotGerado = DadoTmp3(0)(ApwrFotoV_PlacasInstBLL._NUM_POTGERADO)
                    End If

                    'Calcular a PUS 
                    txtNUM_PUS.Text = LibFComp.GALRAVAN_FormatDecimal((CDbl(txtNUM_CONSUMOANO.Text) / ((NumLargura / 1000) * (NumCompr / 1000) * 1000)), My.Settings.NumDigitsAfterDecimal)

                    'CALCULO TOTAL DE PLACAS => PUS*1000/POT.PAINEL
                    If Double.Parse("0" & txtNUM_POTPAINEL.Text) = 0 Then
                        ' A panel power of zero gives zero panels and skips the division by panel
                        ' power.
                        TXTNUM_PAINEL.Text = 0
                    Else
                        ' Worked example: H 1000, C 2000 and a yearly consumption of 6000 give PUS
                        ' = 6000 / (1 × 2 × 1000) = 3. With a 330 panel, the count is 3 × 1000 /
                        ' 330 ≈ 9.09 before GALRAVAN_ArredondaAcima, and the installed power is
                        ' panels × 330 / 1000.
                        TXTNUM_PAINEL.Text = LibFComp.GALRAVAN_FormatDecimal((CDbl(txtNUM_PUS.Text) * 1000) / CDbl(txtNUM_POTPAINEL.Text), My.Settings.NumDigitsAfterDecimal)
                        ' The count used from here on is the formatted quotient after
                        ' GALRAVAN_ArredondaAcima, so installed power and both areas follow the
                        ' rounded count and not the raw quotient.
                        TXTNUM_PAINEL.Text = LibFComp.GALRAVAN_ArredondaAcima(CDbl(TXTNUM_PAINEL.Text))
                    End If

                    'Verificar a quantidade é diferente de números 
                    If Not IsNumeric(TXTNUM_PAINEL.Text) Then TXTNUM_PAINEL.Text = LibFComp.GALRAVAN_FormatDecimal(0, My.Settings.NumDigitsAfterDecimal)
                    ' A non-numeric panel power becomes "0" so the CDbl calls below can parse it.
                    If Not IsNumeric(txtNUM_POTPAINEL.Text) Then txtNUM_POTPAINEL.Text = "0"
                    If Not IsNumeric(TXTNUM_PAINEL.Text) Then TXTNUM_PAINEL.Text = "0"

                    'POTÊNCIA INSTALADA= PLACAS TOTAIS * WATS POR PLACA/1000
                    txtNUM_POTSISTKWP.Text = LibFComp.GALRAVAN_FormatDecimal((CDbl(TXTNUM_PAINEL.Text) * CDbl(txtNUM_POTPAINEL.Text)) / 1000, My.Settings.NumDigitsAfterDecimal)

                    'ENERGIA PRODUZIDA KWH/ANO = ENERGIA GERADA (OBJ11) * POTÊNCIA INSTALADA
                    txtNUM_ENERGIAPRODANO.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(txtNUM_POTSISTKWP.Text) * NumPotGerado, My.Settings.NumDigitsAfterDecimal)

                    'SUPERFICIE INCLINADA = TOTAL DE PLACAS * (DISTANCIA /1000) * (COMPRIMENTO/1000)
                    txtNUM_SUPINCLINADA.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(TXTNUM_PAINEL.Text) * (NumDist / 1000) * (NumCompr / 1000), My.Settings.NumDigitsAfterDecimal)

                    'TETO PLANO = LARGURA/1000 * COMPRIMENTO/1000 * (POT. INSTALADA*1000/POT.PAINEL)
                    txtNUM_SUPPLANO.Text = LibFComp.GALRAVAN_FormatDecimal(((NumLargura / 1000) * (NumCompr / 1000) * ((CDbl(txtNUM_POTSISTKWP.Text) * 1000) / CDbl(txtNUM_POTPAINEL.Text))), My.Settings.NumDigitsAfterDecimal)

                    ' txtNUM_POTSEL mirrors the installed power, and the value computed next is
                    ' its product with the kWh price. Because the installed power assignment above
                    ' fires TextChanged, GALRAVAN_CalcFieldTemp has already run once, and its
                    ' result is overwritten by that product until CalcFieldTemp runs again.
                    txtNUM_POTSEL.Text = LibFComp.GALRAVAN_FormatDecimal("0" & txtNUM_POTSISTKWP.Text, My.Settings.NumDigitsAfterDecimal)

                    'VALOR R$ (mil)=VALOR KWH * (CDbl(txtNUM_POTSISTKWP.Text))
                    txtNUM_VALOR.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(txtNUM_VALORKWH.Text) * CDbl(txtNUM_POTSEL.Text), My.Settings.NumDigitsAfterDecimal)

                    'SE A POTÊNCIA INSTALADA < PUS
                    If Double.Parse(txtNUM_POTSISTKWP.Text) < Double.Parse(txtNUM_PUS.Text) Then
                        ' Only the displayed installed power is raised to PUS. The panel count,
                        ' the areas and the yearly energy above keep the values from the rounded
                        ' panel count. This assignment also fires TextChanged, which runs
                        ' GALRAVAN_CalcFieldTemp again.
                        txtNUM_POTSISTKWP.Text = txtNUM_PUS.Text
                    End If
                End If
            End With

            ' True only means no exception occurred. The case with no system row also ends here.
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado001", False, "", "suportetecnico@fornecedor.example", False)
            ' Any failed conversion or missing column is logged, and the caller gets False.
            ' btnCalculate and Load ignore this result and continue with the next step.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CodReg picks the wording of the confirmation: zero or less asks to save, a positive value
    ''' asks to edit. btnSave always passes 0.
    ''' </summary>
    Public Function GALRAVAN_SaveData(ByVal CodReg As Integer)
        'Objetivo.....: Salvar as informações
        Try
            ' Answering No, or a failed validation, returns False, and btnSave then skips the
            ' monthly and yearly saves.
            If GALRAVAN_ValidateFields() = False Then
                Return False
            End If

            If CodReg <= 0 Then
                If MsgBox("Deseja SALVAR as informações relacionadas ao resultado?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                    Return False
                End If
            Else
                If MsgBox("Deseja EDITAR as informações relacionadas ao resultado?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then
                    Return False
                End If
            End If

            If Me.ApwrFotoV_SistBLL Is Nothing Then Me.ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL
            With Me.ApwrFotoV_SistBLL
                .ID = Id_Atual
                .ID_SIST = mVar_ID_SIST
                ' Prefixing "0" turns an empty box into "0" and keeps a number's value, for
                ' example "3.3" becomes "03.3".
                .NUM_POTKWP = "0" & txtNUM_POTSISTKWP.Text
                .NUM_PLACA = "0" & Me.TXTNUM_PAINEL.Text
                .NUM_SUPINCLINADA = "0" & txtNUM_SUPINCLINADA.Text
                .NUM_SUPPLANO = "0" & txtNUM_SUPPLANO.Text
                .DES_ORIDEAL = cboDES_ORIENT.Text
                .NUM_INCLIDEAL = "0" & txtNUM_INCLIDEAL.Text
                .NUM_VALORKWH = "0" & txtNUM_VALORKWH.Text
                .NUM_CONSUMOMES = "0" & Me.txtNUM_CONSUMOMES.Text
                .NUM_CONSUMOANO = "0" & Me.txtNUM_CONSUMOANO.Text
                .NUM_PUS = txtNUM_PUS.Text
                .NUM_PTOPAINEL = "0" & txtNUM_POTPAINEL.Text
                .NUM_ENERGANO = "0" & Me.txtNUM_ENERGIAPRODANO.Text
                .NUM_KWP = "0" & txtNUM_KWP.Text
                .NUM_VALOR = "0" & txtNUM_VALOR.Text
                ' The update also writes IDT_TIPOMEDIA, so the system's stored mode is sent back.
                Dim SistRow() As DataRow = DtSist.Select(._ID_SIST & " = " & mVar_ID_SIST)
                If SistRow.Count > 0 Then .IDT_TIPOMEDIA = SistRow(0)(._IDT_TIPOMEDIA).ToString
                ' Only whether the update throws decides the result. The value returned by
                ' U_sp_APWRFOTOV_RESULTADO is not inspected.
                Dim DadoTmp = .U_sp_APWRFOTOV_RESULTADO
            End With
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado002", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the stored yearly rows of mVar_ID_SIST with the rows now in GridEconomiaAno. The
    ''' delete runs before the inserts, so an exception partway leaves only the rows inserted up to
    ''' that point. It returns False for an empty grid or an error, and otherwise returns the result
    ''' of the last insert.
    ''' </summary>
    Public Function GALRAVAN_SaveData_EconAno(ByVal CodReg As Integer)
        'Objetivo.....: Salvar as informações do memorial
        Try
            If GridEconomiaAno.Rows.Count <= 0 Then
                Return False
            End If

            If Me.ApwrFotoV_EconAnoBLL Is Nothing Then Me.ApwrFotoV_EconAnoBLL = New ApwrFotoV_EconAnoBLL
            Dim DadoTmp As Object = Nothing
            Dim DesAnoTmp As String = ""
            Dim NumValorTmp As Double = 0
            Dim NumValorInvTmp As Double = 0
            Dim NumValorPoupTmp As Double = 0
            With Me.ApwrFotoV_EconAnoBLL
                ' ID_SIST is set once and shared by the delete and by every insert in the loop.
                .ID_SIST = mVar_ID_SIST

                .D_sp_APWRFOTOV_ECONANO() 'APAGAR TODOS OS REGISTROS ATUAIS PARA GRAVAR  

                For Each LinhaGrid As DataGridViewRow In GridEconomiaAno.Rows
                    '##########################################################################
                    'Atribuição
                    NumValorPoupTmp = 0
                    NumValorTmp = 0
                    NumValorInvTmp = 0
                    ' Cells are addressed by BLL field names, which match the column names that
                    ' GALRAVAN_CalcEconAno gave the grid.
                    DesAnoTmp = LinhaGrid.Cells(._DES_ANO).Value.ToString
                    ' A cell whose text is not numeric is stored as 0. A cell whose Value is
                    ' Nothing makes ToString throw, which ends the save in the Catch.
                    If IsNumeric(LinhaGrid.Cells(._NUM_VALOR).Value.ToString) Then NumValorTmp = LinhaGrid.Cells(._NUM_VALOR).Value
                    If IsNumeric(LinhaGrid.Cells(._NUM_VALORINV).Value.ToString) Then NumValorInvTmp = LinhaGrid.Cells(._NUM_VALORINV).Value
                    If IsNumeric(LinhaGrid.Cells(._NUM_POUP).Value.ToString) Then NumValorPoupTmp = LinhaGrid.Cells(._NUM_POUP).Value

                    .DES_ANO = DesAnoTmp
                    .NUM_VALOR = NumValorTmp
                    .NUM_VALORINV = NumValorInvTmp
                    .NUM_POUP = NumValorPoupTmp
                    ' The BLL is reused with its properties overwritten on each pass, so all four
                    ' values are set before every call.
                    DadoTmp = .IU_sp_APWRFOTOV_ECONANO()

                Next
            End With

            Return DadoTmp

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro (Informações de investimento e poupança) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado002", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the stored monthly rows of mVar_ID_SIST with the GridEconomia rows. Each row stores
    ''' the month text, the money value as NUM_CONSUMO and the generation taken from DtMedCons. It
    ''' returns False for an empty grid or an error, and otherwise returns the last insert's result.
    ''' </summary>
    Public Function GALRAVAN_SaveData_EconMes(ByVal CodReg As Integer)
        'Objetivo.....: Salvar as informações do memorial
        Try
            If GridEconomia.Rows.Count <= 0 Then
                Return False
            End If

            If Me.ApwrFotoV_EconMesBLL Is Nothing Then Me.ApwrFotoV_EconMesBLL = New ApwrFotoV_EconMesBLL
            Dim DadoTmp As Object = Nothing
            Dim DesMesTmp As String = ""
            Dim NumValorTmp As Double = 0
            Dim NumValorProdTmp As Double = 0
            Dim NumValorProdOLDTmp As Double = 0

            With Me.ApwrFotoV_EconMesBLL
                .ID_SIST = mVar_ID_SIST
                '#######################################
                'PASSO1: APAGAR TODOS OS REGISTROS ATUAIS PARA GRAVAR  
                .D_sp_APWRFOTOV_ECONMES()

                '#######################################
                'PASSO2: GRAVAR
                For Each LinhaGrid As DataGridViewRow In GridEconomia.Rows
                    '##########################################################################
                    'Atribuição
                    NumValorTmp = 0
                    NumValorProdTmp = 0
                    NumValorProdOLDTmp = 0
                    ' The month text from GridEconomia is the key used to find that month's
                    ' generation in DtMedCons, so it must match DES_MES there exactly.
                    DesMesTmp = LinhaGrid.Cells(ApwrFotoV_MedConsBLL._DES_MES).Value.ToString
                    ' The _NUM_CONSUMO column of GridEconomia holds the monthly money value from
                    ' GALRAVAN_CalcEconMes, and that value is stored as NUM_CONSUMO.
                    If IsNumeric(LinhaGrid.Cells(ApwrFotoV_MedConsBLL._NUM_CONSUMO).Value.ToString) Then NumValorTmp = LinhaGrid.Cells(ApwrFotoV_MedConsBLL._NUM_CONSUMO).Value

                    'Capturar o valor da Geração
                    If Not DtMedCons Is Nothing Then
                        ' The generation is the NUM_FIELD1 value that GALRAVAN_CalcRad wrote into
                        ' DtMedCons, matched on the month text. The first matching row is used.
                        Dim DadoTmp2 As DataRow() = DtMedCons.Select(ApwrFotoV_MedConsBLL._DES_MES & " = '" & DesMesTmp & "'")
                        If DadoTmp2.Count > 0 Then
                            ' The formatted text in NUM_FIELD1 is converted to Double on
                            ' assignment. A month with no DtMedCons row is saved with zero
                            ' generation.
                            NumValorProdTmp = DadoTmp2(0)(ApwrFotoV_MedConsBLL._NUM_FIELD1)
                        End If
                    End If

                    .DES_MES = DesMesTmp
                    .NUM_CONSUMO = NumValorTmp
                    .NUM_GERACAO = NumValorProdTmp
                    DadoTmp = .IU_sp_APWRFOTOV_ECONMES()

                Next
            End With

            ' With at least one grid row this is the value of the last IU_sp_APWRFOTOV_ECONMES
            ' call.
            Return DadoTmp

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro (Informações de economia por mes) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado007", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    Public Function GALRAVAN_DeleteData(ByVal CodReg As Integer)
        'Objetivo.....: Excluir as informações
        Try
            ' A record id of zero or less is refused with a message before any confirmation is
            ' asked.
            If CodReg <= 0 Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.Information, "Excluir dados")
                Return False
            End If

            ' The user must confirm with Yes. Answering No returns False without touching the
            ' database.
            If MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" & vbCr &
                      "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If

            Dim TexCMDSQL As String = "Delete * From "
            TexCMDSQL = TexCMDSQL & " Where = " & CodReg
            Dim mCMD_ As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
            With mCMD_
                .CommandText = TexCMDSQL
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower_
                Dim Result As Integer = .ExecuteNonQuery()
            End With

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado002", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function
    Public Function GALRAVAN_FillCbo()
        'Objetivo.....: Povoar as informações do campo
        Try
            If LibComp Is Nothing Then LibComp = New Galravan.Library.Component.LibraryComponent

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado003", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Computes each month's generation as installed kWp × days in the month × radiation ×
    ''' efficiency, and writes it both to NUM_TOTALGERACAO in DtCidadeRad and to NUM_FIELD1 in the
    ''' DtMedCons row for the same system and month. It returns False at once when GridConsumo has
    ''' no rows. A radiation or efficiency value that cannot be converted ends in the Catch, with
    ''' the months already processed keeping their new values.
    ''' </summary>
    Public Function GALRAVAN_CalcRad()
        'Objetivo.....: Calcular as informações de radiação e geração temporárias 
        Try

            '###################################################################################################
            'RADIAÇÃO TOTAL POR MÊS
            If GridConsumo.RowCount <= 0 Then Return False
            If Me.ApwrFotoV_CidadeRad Is Nothing Then Me.ApwrFotoV_CidadeRad = New ApwrFotoV_CidadeRadBLL
            If Me.ApwrFotoV_PlacasInstBLL Is Nothing Then Me.ApwrFotoV_PlacasInstBLL = New ApwrFotoV_PlacasInstBLL

            Dim NumPowerKwp As Double = 0
            Dim NumDayMonth As Integer = 0
            Dim NumRadTmp As Double = 0
            Dim NumEficTmp As Double = 0
            Dim NumTotalGeracao As Double = 0

            'Calcular a radiação total por mês
            If IsNumeric(txtNUM_POTSISTKWP.Text) Then NumPowerKwp = txtNUM_POTSISTKWP.Text

            With ApwrFotoV_CidadeRad
                For Each LinhaItem As DataRow In DtCidadeRad.Rows
                    ' The day count comes from the month text. An unrecognised text counts as 31
                    ' days.
                    NumDayMonth = GALRAVAN_ReturnQtdDiaMes(LinhaItem(._DES_MES).ToString)
                    NumRadTmp = LinhaItem(._NUM_VALRAD).ToString
                    NumEficTmp = LinhaItem(._NUM_EFICIENCIA).ToString
                    '#############################################
                    'RECUPERANDO AS INFORMAÇÕES
                    Dim DadoTmp As DataRow() = DtCidadeRad.Select(ApwrFotoV_CidadeRad._DES_MES & " = '" & LinhaItem(ApwrFotoV_CidadeRad._DES_MES).ToString & "'")
                    If DadoTmp.Count > 0 Then
                        DadoTmp(0).BeginEdit()
                        ' Worked example: 3.3 kWp × 31 days × 5 × 0.8 = 409.2. The value is stored
                        ' as formatted text, and GALRAVAN_CalcEconMes converts it back.
                        DadoTmp(0)(ApwrFotoV_CidadeRad._NUM_TOTALGERACAO) = LibFComp.GALRAVAN_FormatDecimal((NumPowerKwp * NumDayMonth * NumRadTmp * NumEficTmp).ToString, My.Settings.NumDigitsAfterDecimal).ToString 'Produção por mês
                        DadoTmp(0).EndEdit()
                    End If

                    '############################################################
                    'ATRIBUINDO O VALOR DA GERAÇÃO ( kWh/MES ) para kWh/mensal
                    Dim DadoTmp2 As DataRow() = DtMedCons.Select(Me.ApwrFotoV_MedConsBLL._ID_FTV_SISTEMA & " = " & mVar_ID_SIST & " And " & Me.ApwrFotoV_MedConsBLL._DES_MES & " = '" & LinhaItem(._DES_MES).ToString & "'")
                    If DadoTmp2.Count > 0 Then
                        DadoTmp2(0).BeginEdit()
                        DadoTmp2(0)(Me.ApwrFotoV_MedConsBLL._NUM_FIELD1) = LibFComp.GALRAVAN_FormatDecimal((NumPowerKwp * NumDayMonth * NumRadTmp * NumEficTmp).ToString, My.Settings.NumDigitsAfterDecimal).ToString 'Produção por mês
                        DadoTmp2(0).EndEdit()
                    End If

                Next
            End With

            ' True means every radiation row was processed without an exception.
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de radiação e produção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Radiacao008", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Matches the three-letter month abbreviations regardless of case. February always counts 28
    ''' days, and any other text counts 31.
    ''' </summary>
    Public Function GALRAVAN_ReturnQtdDiaMes(ByVal Mes As String) As Integer
        Select Case Mes.ToLower
            Case "JAN".ToLower
                Return 31    'Janeiro
            Case "FEV".ToLower
                Return 28    'Fevereiro
            Case "MAR".ToLower
                Return 31    'Março
            Case "ABR".ToLower
                Return 30    'ABRIL
            Case "MAI".ToLower
                Return 31    'MAIO
            Case "JUN".ToLower
                Return 30    'JUNHO
            Case "JUL".ToLower
                Return 31    'JULHO
            Case "AGO".ToLower
                Return 31    'AGOSTO
            Case "SET".ToLower
                Return 30    'SETEMBRO
            Case "OUT".ToLower
                Return 31    'OUTUBRO
            Case "NOV".ToLower
                Return 30    'NOVEMBRO
            Case "DEZ".ToLower
                Return 31    'DEZEMBRO
            Case Else
                Return 31    'Valor padrão
        End Select
    End Function

    ''' <summary>
    ''' This runs from both TextChanged handlers, so every assignment to txtNUM_KWP or
    ''' txtNUM_POTSISTKWP recomputes txtNUM_VALOR, including the assignments inside GALRAVAN_GetData.
    ''' For example, 3.3 × 4000 = 13200. If either box is non-numeric, txtNUM_VALOR is left as it
    ''' was.
    ''' </summary>
    Public Function GALRAVAN_CalcFieldTemp()
        'Objetivo.....: Calcular as informações temporárias de campos 
        Try
            If IsNumeric(txtNUM_POTSISTKWP.Text) And IsNumeric(txtNUM_KWP.Text) Then
                txtNUM_VALOR.Text = LibFComp.GALRAVAN_FormatDecimal(CDbl(txtNUM_POTSISTKWP.Text) * CDbl(txtNUM_KWP.Text), My.Settings.NumDigitsAfterDecimal)
            End If
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações temporárias de campos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado005", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns each month's generation into money as generation × kWh price × (1 + NUM_BVERM / 100),
    ''' writes it to GridEconomia next to the month, and puts the sum in txtNUM_TOTALECON for
    ''' GALRAVAN_CalcEconAno. An empty GridConsumo shows lblNotCalc and returns False, leaving the
    ''' previous total in place.
    ''' </summary>
    Public Function GALRAVAN_CalcEconMes()
        'Objetivo.....: Calcular as informações temporárias de campos 
        Try
            Dim NumRad As Double
            Dim NumPerda As Double = 0
            Dim NumValor As Double = 0
            Dim DesTmp As String = ""
            Dim DataRowTmp As DataRow()
            Dim NumT As Double = 0
            Dim NumTotalEcon As Double = 0

            Dim NumLinha As Integer = 0
            Dim NumColuna As Integer = 0

            NumLinha = GridConsumo.RowCount
            NumColuna = GridConsumo.ColumnCount

            'Verificar se no grid possui informações
            If NumLinha <= 0 Then
                lblNotCalc.Visible = True
                lblNotCalc.Refresh()
                Return False
            End If

            'Adicionar as colunas do grid
            With GridEconomia
                ' Columns and rows are added only while the grid has at most one column. Later
                ' runs write into the rows created the first time, so GridConsumo must keep the
                ' same row count between runs.
                If .Columns.Count <= 1 Then
                    .Columns.Add(ApwrFotoV_MedConsBLL._DES_MES, "Mês")
                    .Columns.Add(ApwrFotoV_MedConsBLL._NUM_CONSUMO, "Total")
                    .Rows.Add(NumLinha)
                    .Columns(0).Width = 50
                    .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(1).Width = 100
                    .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                End If

            End With

            ' Indexing (0) throws when DtSist has no row for the system, so the calculation ends
            ' in the Catch.
            Dim DadoTmp As DataRow = DtSist.Select(ApwrFotoV_SistBLL._ID_SIST & " = " & mVar_ID_SIST)(0)
            ' The "0" prefix turns a null value into 0 and leaves a positive number unchanged. The
            ' kWh price comes from DtSist, not from txtNUM_VALORKWH.
            NumPerda = Double.Parse("0" & DadoTmp(ApwrFotoV_SistBLL._NUM_BVERM))
            NumValor = Double.Parse("0" & DadoTmp(ApwrFotoV_SistBLL._NUM_VALORKWH)) 'Valor do kWh


            With GridConsumo
                For NumColunaAtu As Integer = 0 To NumLinha - 1
                    GridEconomia.Rows(NumColunaAtu).Cells(ApwrFotoV_MedConsBLL._DES_MES).Value = .Rows(NumColunaAtu).Cells(ApwrFotoV_MedConsBLL._DES_MES).Value.ToString

                    NumT = 0
                    NumRad = 0
                    ' The radiation row is looked up by month text and by the current city, so
                    ' DtCidadeRad and GridConsumo must use the same month texts.
                    DesTmp = "" & ApwrFotoV_CidadeRad._DES_MES & " = '" & .Rows(NumColunaAtu).Cells(ApwrFotoV_MedConsBLL._DES_MES).Value.ToString & "' And " &
                        "" & ApwrFotoV_CidadeRad._ID_CIDADE & " = " & mVar_Id_Cidade
                    DataRowTmp = DtCidadeRad.Select(DesTmp)
                    If DataRowTmp.Count > 0 Then
                        ' NUM_TOTALGERACAO holds the formatted text written by GALRAVAN_CalcRad
                        ' and is converted back to Double here. A month with no radiation row
                        ' keeps NumRad at 0 and yields 0.
                        NumRad = DataRowTmp(0)(ApwrFotoV_CidadeRad._NUM_TOTALGERACAO)
                    End If
                    ' Worked example: 409.2 kWh × 0.8 × (1 + 10 / 100) = 360.096, which is shown
                    ' with the configured number of decimals.
                    NumT = (NumRad * NumValor) * (1 + NumPerda / 100)

                    GridEconomia.Rows(NumColunaAtu).Cells(ApwrFotoV_MedConsBLL._NUM_CONSUMO).Value = LibFComp.GALRAVAN_FormatDecimal(NumT, My.Settings.NumDigitsAfterDecimal)
                    ' The raw, unrounded product is summed, so the total can differ slightly from
                    ' the sum of the displayed monthly values.
                    NumTotalEcon = NumTotalEcon + NumT
                Next
            End With

            ' txtNUM_TOTALECON is the starting point for both the economy and the accumulated
            ' savings in GALRAVAN_CalcEconAno.
            txtNUM_TOTALECON.Text = LibFComp.GALRAVAN_FormatDecimal(NumTotalEcon, My.Settings.NumDigitsAfterDecimal)
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações temporárias de campos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado006", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Projects QtdAnoSimulacao years from the first-year economy in txtNUM_TOTALECON. Each year
    ''' after the first adds the previous economy to the savings, which first grow by NUM_TXAA
    ''' percent, and then scales the economy by that year's adjustment and the efficiency factor.
    ''' The investment column repeats txtNUM_VALOR in every row.
    ''' </summary>
    Public Function GALRAVAN_CalcEconAno()
        'Objetivo.....: Calcular as informações temporárias de campos 
        Try
            Dim NumTotalEcon As Double = Double.Parse("0" & txtNUM_TOTALECON.Text) 'Total da economia no intervalo
            Dim NumAlpha As Double = 0.995 'Fator de perda de eficiência
            Dim NumRedGer1 As Double = 0
            Dim NumRedGer2 As Double = 0 'Reajuste do 2º ano
            Dim NumRedGer3 As Double = 0 'Reajuste do 3º ano
            Dim NumFator2 As Double = 0 'Reajuste dos demais anos
            Dim NumAcumPoup As Double = 0 'Acumulado da poupança
            Dim NumCont As Integer = 1
            Dim NumValorTmp As Double = 0 'Valor do investimento
            Dim NumFator3 As Double = 1 'Correcao investimento

            If Me.ApwrFotoV_EconAnoBLL Is Nothing Then Me.ApwrFotoV_EconAnoBLL = New ApwrFotoV_EconAnoBLL
            With Me.ApwrFotoV_EconAnoBLL
                .ID_SIST = mVar_ID_SIST
                ' The stored yearly rows for mVar_ID_SIST are replaced only by
                ' GALRAVAN_SaveData_EconAno, called from btnSave.
            End With

            'Checar a quantidade de informações definidas... Se não foi definida então pode setar como ZERO que não continua...
            If QtdAnoSimulacao <= 0 Then
                ' With no years to project, the grid is left unchanged and lblNotCalc tells the
                ' user nothing was calculated.
                lblNotCalc.Visible = True
                lblNotCalc.Refresh()
                Return False
            End If

            With GridEconomiaAno
                ' The columns and the QtdAnoSimulacao rows are added only on the first run. Later
                ' runs overwrite Rows(CONT - 1), so the row count must still equal
                ' QtdAnoSimulacao. The columns are named after the BLL fields so that
                ' GALRAVAN_SaveData_EconAno can read the cells by those names.
                If .ColumnCount <= 2 Then
                    .Columns.Add(ApwrFotoV_EconAnoBLL._DES_ANO, "Ano")
                    .Columns.Add(ApwrFotoV_EconAnoBLL._NUM_VALOR, "Economia")
                    .Columns.Add(ApwrFotoV_EconAnoBLL._NUM_POUP, "Poupança acumul.")
                    .Columns.Add(ApwrFotoV_EconAnoBLL._NUM_VALORINV, "Investimento")
                    .Rows.Add(QtdAnoSimulacao)
                    .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                End If
            End With


            Dim DadoTmp As DataRow = DtSist.Select(ApwrFotoV_SistBLL._ID_SIST & " = " & mVar_ID_SIST)(0)
            ' The factor works out to 1 − NUM_PERDAEF / 100, replacing the initial 0.995. For
            ' example, 0.5 gives 0.995 and 2 gives 0.98.
            NumAlpha = 2 - (1 + (Double.Parse("0" & DadoTmp(ApwrFotoV_SistBLL._NUM_PERDAEF)) / 100))

            ' Year 2 uses NUM_REAJ1, year 3 uses NUM_REAJ2, and every later year uses
            ' NUM_DEMAISANO. Each is a percentage turned into a multiplier, so 5 becomes 1.05.
            NumRedGer2 = 1 + (Double.Parse("0" & DadoTmp(ApwrFotoV_SistBLL._NUM_REAJ1)) / 100)
            NumRedGer3 = 1 + (Double.Parse("0" & DadoTmp(ApwrFotoV_SistBLL._NUM_REAJ2)) / 100)
            NumFator2 = 1 + (Double.Parse("0" & DadoTmp(ApwrFotoV_SistBLL._NUM_DEMAISANO)) / 100)
            NumFator3 = 1 + (Double.Parse("0" & DadoTmp(ApwrFotoV_SistBLL._NUM_TXAA)) / 100)

            ' Year 1 shows the monthly total as both its economy and its accumulated savings.
            NumAcumPoup = Double.Parse("0" & txtNUM_TOTALECON.Text)
            ' The investment is not adjusted over the years, so the same value appears in every
            ' row.
            NumValorTmp = Double.Parse("0" & txtNUM_VALOR.Text)
            With GridEconomiaAno
                For CONT As Integer = 1 To QtdAnoSimulacao
                    Select Case CONT
                        Case 1  'Mantém o valor inicial
                        Case 2
                            ' Savings grow by the investment rate and then add the economy of the
                            ' year before, since the economy is updated only afterwards. Worked
                            ' example with total 4000, NUM_TXAA 0, NUM_REAJ1 5 and NUM_PERDAEF
                            ' 0.5: year 2 has savings 8000 and economy 4000 × 1.05 × 0.995 = 4179.
                            NumAcumPoup = NumAcumPoup * NumFator3 + NumTotalEcon
                            NumTotalEcon = NumTotalEcon * NumRedGer2 * NumAlpha
                        Case 3
                            ' Continuing the example with NUM_REAJ2 5: year 3 has savings 8000 +
                            ' 4179 = 12179 and economy 4179 × 1.05 × 0.995 ≈ 4366.01.
                            NumAcumPoup = NumAcumPoup * NumFator3 + NumTotalEcon
                            NumTotalEcon = NumTotalEcon * NumRedGer3 * NumAlpha
                        Case Else
                            NumAcumPoup = NumAcumPoup * NumFator3 + NumTotalEcon
                            NumTotalEcon = NumTotalEcon * NumFator2 * NumAlpha
                    End Select

                    ' Rows are addressed by CONT − 1, so the grid must already hold
                    ' QtdAnoSimulacao rows. A larger value than the rows created on the first run
                    ' makes this throw.
                    .Rows(CONT - 1).Cells(ApwrFotoV_EconAnoBLL._DES_ANO).Value = CONT.ToString
                    .Rows(CONT - 1).Cells(ApwrFotoV_EconAnoBLL._NUM_VALOR).Value = LibFComp.GALRAVAN_FormatDecimal(NumTotalEcon, My.Settings.NumDigitsAfterDecimal)
                    .Rows(CONT - 1).Cells(ApwrFotoV_EconAnoBLL._NUM_POUP).Value = LibFComp.GALRAVAN_FormatDecimal(NumAcumPoup, My.Settings.NumDigitsAfterDecimal)
                    .Rows(CONT - 1).Cells(ApwrFotoV_EconAnoBLL._NUM_VALORINV).Value = LibFComp.GALRAVAN_FormatDecimal(NumValorTmp, My.Settings.NumDigitsAfterDecimal)
                Next
            End With
            ' True means all the years were written. A missing system row or a value that cannot
            ' be parsed is logged in the Catch, which returns False.
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações temporárias de campos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Resultado006", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try

    End Function

End Class
