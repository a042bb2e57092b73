
' LibraryRelato keeps its settings in Shared fields: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reports filled as 021 (material list) and 010 (photovoltaic memorial) fill them: the report window
''' that LibraryRelato opens modally is read (its report exported as CSV) and closed from
''' Application.Idle; a message box is closed and its text kept.
''' </summary>
Public Class RelatoTests

    ''' <summary>
    ''' Fill runs while an Application.Idle handler watches the open forms, and a modal loop also
    ''' raises Idle. Each visible form is recorded once and closed, which lets a modal window opened
    ''' inside Fill return. The report window adds its rendered report and any error control's text,
    ''' and other forms add their title and private msgbox_text. Fill's return value leaves through
    ''' Result.
    ''' </summary>
    Private Shared Function ShowReport(Fill As Func(Of Boolean), ByRef Result As Boolean) As List(Of String)
        Dim Seen As New List(Of String)
        ' Done keeps each form to one entry when Idle fires again while the closed form is still
        ' listed.
        Dim Done As New HashSet(Of Form)
        Dim OnIdle As EventHandler =
            Sub(s, e)
                ' ToList takes a copy because closing a form changes Application.OpenForms during
                ' the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not f.Visible OrElse Done.Contains(f) Then Continue For
                    Done.Add(f)
                    If TypeOf f Is frmRelato Then
                        Dim Viewer As ReportViewer = DirectCast(f.Controls.Find("RptViewer", True).Single(), ReportViewer)
                        ' The rendered bytes are decoded as UTF-8 text, which the tests split into
                        ' lines of ;-separated cells.
                        Seen.Add(Encoding.UTF8.GetString(Viewer.LocalReport.Render("EXCEL")))
                        ' What the window shows: a processing error would be shown instead of the report.
                        Seen.AddRange(Viewer.Controls.Find("Error", True).Select(Function(c) "Erro: " & c.Text))
                    Else
                        ' msgbox_text is read by reflection from the non-public instance fields. A
                        ' form without that field adds an empty text after " | ".
                        Dim Campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        Seen.Add(f.Text & " | " & If(Campo Is Nothing, "", CStr(Campo.GetValue(f))))
                    End If
                    f.Close()
                Next
            End Sub
        AddHandler Application.Idle, OnIdle
        Try
            Result = Fill()
        Finally
            ' The handler is removed in Finally, so a failing Fill cannot leave it closing forms
            ' during later tests.
            RemoveHandler Application.Idle, OnIdle
        End Try
        Return Seen
    End Function

    <Fact>
    Public Sub ListaDeMaterial_ComoO021()
        Dim Relato As New LibraryRelato
        Dim Tabela As DataTable = Relato.GetTableForReport_Spda("DtRelato")
        Dim Linha As DataRow = Tabela.NewRow
        Linha.Item("Field1") = "Cabo de cobre 2,5 mm2"
        Linha.Item("Field2") = "m"
        Linha.Item("Field11") = 120
        Linha.Item("Field12") = 2
        Linha.Item("Field13") = 240
        ' Only Field1, Field2 and Field11 to Field13 are set. The expected CSV shows them as
        ' description, unit, quantity, unit price and price.
        Tabela.Rows.Add(Linha)

        With Relato
            .TitleReport = "Relatórios personalizados"
            .DataTitleTable = "Insumos"
            .TypeReport = ".rdlc"
            .Dt_Source = Tabela
            .TableReport = "DtRelato"
        End With
        Dim Ok As Boolean
        Dim Seen = ShowReport(Function() Relato.FillReport_DataSource_DtRelato("Relatorio_LstMaterial"), Ok)

        Assert.True(Ok)
        Assert.Single(Seen)
        Dim Csv As String() = Seen(0).Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        ' Four lines are expected: the title, the table title, the header and one data row.
        ' RemoveEmptyEntries has dropped the blank lines.
        Assert.Equal({"Relatórios personalizados", "Insumos", "Descrição;Unidade;Quantidade;Preço unitário;Preço", "Cabo de cobre 2,5 mm2;m;120;2;240"}, Csv)
    End Sub

    <Fact>
    Public Sub MemorialFotovoltaico_ComSubRelatorios()
        Dim Relato As New LibraryRelato
        Dim Sistema As DataTable = Relato.GetTableForReport_Spda("DtDefault")
        Sistema.Rows.Add("7", "Residencial", "Maria", "Recife")
        Dim Meses As DataTable = Relato.GetTableForReport_Spda("DtDefault")
        Meses.Rows.Add("7", "Jan", "310", "R$ 250")
        Meses.Rows.Add("7", "Fev", "290", "R$ 230")
        Dim Anos As DataTable = Relato.GetTableForReport_Spda("DtDefault")
        ' The three tables come from the same call and are filled by position, four or five values
        ' per row. They go to Dt_Source, Dt_Source1 and Dt_Source2 below.
        Anos.Rows.Add("7", "1", "3000", "3000", "15000")

        With Relato
            .TableReport = "DtDefault"
            .TableReport1 = "DtDefault1"
            .TableReport2 = "DtDefault2"
            .TitleReport = "Memorial FotoVoltaico"
            .BodyText = "Observações do projeto"
            .Dt_Source = Sistema
            .Dt_Source1 = Meses
            .Dt_Source2 = Anos
            .TypeReport = ".rdlc"
        End With
        Dim Ok As Boolean
        Dim Seen = ShowReport(Function() Relato.FillReport_DataSource_SubReport("MemorialFotovoltaico", "", 3), Ok)

        Assert.True(Ok)
        Assert.Single(Seen)
        Assert.Contains("Cliente: Maria" & Environment.NewLine, Seen(0))
        Assert.Contains("Observações do projeto" & Environment.NewLine, Seen(0))
        Assert.Contains("Jan;310;R$ 250" & Environment.NewLine & "Fev;290;R$ 230" & Environment.NewLine, Seen(0))
        Assert.Contains("1;3000;3000;15000" & Environment.NewLine, Seen(0))
        ' The tables are given back, free for the next report.
        Assert.Null(Meses.DataSet)
    End Sub

    ''' <summary>The 010 memorials: each report over its DsReport table, as FillReport_DataSource shows it.</summary>
    <Theory>
    <InlineData("DtDimens", "MemorialDimensionamento", "Quadro;Circuito;Descrição;")>
    <InlineData("DtGalravanAComp", "MemorialAcompanhamento", "Data;Responsável;Acompanhamento;Horas;Cliente")>
    <InlineData("DtApwrLumens", "MemorialLuminotecnico", "Ambiente;Comprimento (m);")>
    Public Sub Memoriais_010(Tabela As String, Relatorio As String, Cabecalho As String)
        ' Clone copies only the structure of the DsReport table, so the report gets the real
        ' column set with no rows.
        Dim Dados As DataTable = New DsReport().Tables(Tabela).Clone()
        Dim Linha As DataRow = Dados.NewRow
        For Each Coluna As DataColumn In Dados.Columns
            ' Each string column holds its own name and every other column holds 1, so no cell is
            ' left empty.
            Linha(Coluna) = If(Coluna.DataType Is GetType(String), CObj(Coluna.ColumnName), CObj(1))
        Next
        Dados.Rows.Add(Linha)
        Dim Relato As New LibraryRelato With {.TableReport = Tabela, .TitleReport = "Memorial", .BodyText = "", .Dt_Source = Dados, .TypeReport = ".rdlc"}
        Dim Ok As Boolean
        Dim Seen = ShowReport(Function() Relato.FillReport_DataSource(Relatorio), Ok)

        Assert.True(Ok)
        Assert.Single(Seen)
        Dim Csv As String() = Seen(0).Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal("Memorial", Csv(0))
        ' The last two lines are taken as the header and the data row. The header must start with
        ' the expected captions, and both lines must have the same number of cells.
        Assert.StartsWith(Cabecalho, Csv(Csv.Length - 2))
        Assert.Equal(Csv(Csv.Length - 2).Split(";"c).Length, Csv(Csv.Length - 1).Split(";"c).Length)
    End Sub

    <Fact>
    Public Sub RelatorioInexistente_AvisaERetornaFalse()
        Dim Relato As New LibraryRelato
        With Relato
            .TitleReport = "Relatório"
            .TypeReport = ".rdlc"
            .Dt_Source = Relato.GetTableForReport_Spda("DtRelato")
            .TableReport = "DtRelato"
        End With
        ' Ok starts True, so the assertion shows that the call itself returned False.
        Dim Ok As Boolean = True
        Dim Seen = ShowReport(Function() Relato.FillReport_DataSource_DtRelato("Relatorio_Inexistente"), Ok)

        Assert.False(Ok)
        Assert.Single(Seen)
        ' ShowReport records the message box as title | text, and only the fixed start of that
        ' entry is checked.
        Assert.StartsWith("Restrição de relatório | Restrição ao carregar as informações do relatório padrão - ", Seen(0))
    End Sub

End Class
