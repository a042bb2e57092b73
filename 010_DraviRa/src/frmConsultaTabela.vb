' Shows a reference table in a grid together with explanatory note text, both picked by a string
' identifier that the caller must set through IdForm before the form loads. The Load handler
' lowercases that identifier and runs one branch. Some branches fill a named database table into a
' DataTable through an OleDbDataAdapter when the table is missing or empty, bind it to
' gridConsulta, hide or rename columns by position and write notes into txtInfo. Others show a
' caller-supplied table from DataTableInfo, or only set text and reveal a picture. Both settings
' live in Shared fields, so they carry over from one instance to the next.
Imports System.Data.OleDb

Public Class frmConsultaTabela

    ''' <summary>
    ''' Shared backing field, so every instance reads the same identifier. It starts as an empty
    ''' string, which matches no Case in the Load handler: a form opened without setting IdForm
    ''' binds no data and writes no text.
    ''' </summary>
    Private Shared mVar_IdForm As String = ""
    ''' <summary>
    ''' Instance property over a Shared field: assigning it on any instance, even a new one not yet
    ''' shown, changes the value every later Load sees. It must be set before the form is shown,
    ''' because Load reads it only once.
    ''' </summary>
    Public Property IdForm() As String
        Get
            Return mVar_IdForm
        End Get
        Set(ByVal value As String)
            mVar_IdForm = value
        End Set
    End Property

    ''' <summary>
    ''' Clears the outside reference frm_ConsultaTabela once this instance is disposed, so that
    ''' reference never points at a disposed form. The close button's Dispose call is one path that
    ''' raises this event.
    ''' </summary>
    Private Sub frmConsultaTabela_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frm_ConsultaTabela = Nothing
    End Sub

    ''' <summary>
    ''' Dispatches on the identifier. Only one branch runs per load, and the identifier is read
    ''' once, so changing IdForm after the form is visible has no effect on it.
    ''' </summary>
    Private Sub frmConsultaTabela_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Set when the selected table has to be queried. The btnH1 and btnH3 branches share this
        ' one flag, which is safe because only one Case runs.
        Dim bol_Create As Boolean = False
        ' The selector is lowercased, so each Case label must also be lowercase to match. For
        ' example IdForm "BTNH1" or "btnH1" becomes "btnh1", which equals "btnH1".ToLower. An
        ' identifier that matches no label leaves the grid and text box as the designer set them.
        Select Case mVar_IdForm.ToLower
            Case "btnH1".ToLower
                ' A table that has never been created gets a new empty DataTable and is marked for
                ' filling.
                If Dt_ApwrSpda_B7 Is Nothing Then
                    Dt_ApwrSpda_B7 = New DataTable
                    bol_Create = True
                End If
                ' An existing table with no rows is also refilled. A table that already holds rows
                ' is reused as it is, with no new query, so changes made to the database
                ' afterwards are not seen while it keeps its rows.
                If Dt_ApwrSpda_B7.Rows.Count <= 0 Then
                    bol_Create = True
                End If
                If bol_Create = True Then
                    ' SELECT * means the grid columns follow the database column order. The
                    ' index-based column settings below depend on that order and on the table
                    ' having at least three columns. Fill adds rows to the table, which is empty
                    ' at this point.
                    Dim Da_Analita As New OleDbDataAdapter("Select * From ApwrSpda_B7", ConnApower_)
                    Da_Analita.Fill(Dt_ApwrSpda_B7)
                End If
                ' With the grid's default automatic column generation, binding creates one grid
                ' column per DataTable column. Columns(n) below therefore refers to the n-th
                ' column of the query result, and an index past the last column raises
                ' ArgumentOutOfRangeException.
                gridConsulta.DataSource = Dt_ApwrSpda_B7
                With gridConsulta
                    ' The first result column is hidden; the second and third get display headers
                    ' and size to their full cell contents.
                    .Columns(0).Visible = False
                    .Columns(1).HeaderText = "Descrição"
                    .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(2).HeaderText = "Valor"
                    .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                End With
                ' The note is built by repeated concatenation into a single paragraph. Each
                ' appended piece starts with a space, because no line breaks are inserted between
                ' the pieces.
                txtInfo.Text = "NOTA 4 - Os valores de PEB podem ser reduzidos para DPS que tenham melhores características"
                txtInfo.Text &= " de proteção (correntes nominais maiores IN, níveis de proteção menores UP etc.) comparados com os requisitos"
                txtInfo.Text &= " definidos para NP I nos locais relevantes da instalação (ver ABNT NBR 5419-1:2015, Tabela A.3,"
                txtInfo.Text &= " para informações da probabilidade de correntes de descargas atmosféricas, e ABNT NBR 5419-1:2015,"
                txtInfo.Text &= " Anexo E, e ABNT NBR 5419-4, Anexo D, para divisão da corrente da descarga atmosférica). Os mesmos"
                txtInfo.Text &= " anexos podem ser utilizados para DPS que tenha probabilidades maiores que PEB."

            Case "btnH2".ToLower
                ' This branch binds no data and only disables the grid, so the form shows text
                ' alone.
                gridConsulta.Enabled = False
                txtInfo.Text = "Dentro de uma ZPR, em uma distância de segurança do limite da malha no mínimo igual à largura da"
                txtInfo.Text &= " malha wm, fatores KS1 e KS2 para SPDA ou blindagem tipo malha espacial podem ser avaliado como"
                txtInfo.Text &= " KS1 = 0,12 × wm1 (B.5)"
                txtInfo.Text &= " KS2 = 0,12 × wm2 (B.6)"
                txtInfo.Text &= " onde wm1 (m) e wm2 (m) são as larguras da blindagem em forma de grade, ou dos condutores"
                txtInfo.Text &= " de descidas do SPDA tipo malha ou o espaçamento entre as colunas metálicas da estrutura,"
                txtInfo.Text &= " ou o espaçamento entre as estruturas de concreto armado atuando como um SPDA natural."
                txtInfo.Text &= " Para blindagens metálicas contínuas com espessura não inferior a 0,1 mm, KS1 = KS2 = 10–4."
                txtInfo.Text &= " NOTA 1 Onde uma rede de equipotencialização tipo malha for utilizada de acordo com"
                txtInfo.Text &= " a ABNT NBR 5419-4, valores de KS1 e KS2 podem ser repartidos ao meio."
                txtInfo.Text &= " Onde o laço de indução estiver passando próximo aos condutores do limite da malha da ZPR"
                txtInfo.Text &= " a uma distância da blindagem menor que a distância de segurança, os valores de KS1 e KS2 devem"
                txtInfo.Text &= " ser maiores. Por exemplo, os valores de KS1 e KS2 devem ser dobrados onde a distância para"
                txtInfo.Text &= " a blindagem varia de 0,1 wm a 0,2 wm. Para uma cascata de ZPR, o valor final de KS2 é o produto"
                txtInfo.Text &= " dos KS2 resultantes de cada ZPR."
                txtInfo.Text &= " NOTA 2 Os valores máximos de KS1 e KS2 são limitados a 1."

            ' Same load-if-missing-or-empty and bind sequence as the btnH1 branch, applied to the
            ' B3 table, with the same three-column layout.
            Case "btnH3".ToLower
                If Dt_ApwrSpda_B3 Is Nothing Then
                    Dt_ApwrSpda_B3 = New DataTable
                    bol_Create = True
                End If
                If Dt_ApwrSpda_B3.Rows.Count <= 0 Then
                    bol_Create = True
                End If
                If bol_Create = True Then
                    Dim Da_Analita As New OleDbDataAdapter("Select * From ApwrSpda_B3", ConnApower_)
                    Da_Analita.Fill(Dt_ApwrSpda_B3)
                End If
                gridConsulta.DataSource = Dt_ApwrSpda_B3
                With gridConsulta
                    .Columns(0).Visible = False
                    .Columns(1).HeaderText = "Descrição"
                    .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(2).HeaderText = "Valor"
                    .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                End With
                With txtInfo
                    .Text = "NOTA 1 - Um sistema de DPS coordenado é efetivo na redução de PC somente em estruturas protegidas"
                    .Text &= " por um SPDA ou estruturas com colunas metálicas contínuas ou com colunas de concreto armado atuando"
                    .Text &= " como um SPDA natural, onde os requisitos de interligação e aterramento descritos na ABNT NBR 5419-3"
                    ' Two line breaks separate the first note from the second inside the text box.
                    .Text &= " forem satisfeitos." & vbCrLf & vbCrLf
                    .Text &= " NOTA 2 - Os valores de PSPD podem ser reduzidos para os DPS que tenham características melhores"
                    .Text &= " de proteção (maior corrente nominal IN, menor nível de proteção UP etc.) comparados com os requisitos"
                    .Text &= " definidos para NP I nos locais relevantes da instalação (ver ABNT NBR 5419-1:2015, Tabela A.3 para"
                    .Text &= " informação das probabilidades de corrente da descarga atmosférica e ABNT NBR 5419-1:2015, Anexo E"
                    .Text &= " e ABNT NBR 5419-4:2015, Anexo D ou a divisão da corrente da descarga atmosférica). Os mesmos an exos"
                    .Text &= " podem ser utilizados para DPS que tenham maiores probabilidades PSPD."
                End With

            ' The remaining keys delegate to the Config functions below. Their Boolean results are
            ' ignored here, so a False result still leaves the form open.
            Case "btnH4".ToLower
                ConfigBtnH4()

            Case "btnH5".ToLower
                ConfigBtnH5()

            Case "btnH6".ToLower
                ConfigBtnH6()

            Case "btnH10".ToLower
                ConfigBtnH10()

            ' These five functions read mVar_DataTableInfo rather than querying the database, so
            ' the caller has to assign DataTableInfo before the form loads.
            Case "btnHc6".ToLower
                ConfigBtnHc6()

            Case "btnc2lf".ToLower
                Configbtnc2lf()

            Case "btnc2lo".ToLower
                Configbtnc2lo()

            Case "btnc2lfpub".ToLower
                Configbtnc2lfpub()

            Case "btnc2lopub".ToLower
                Configbtnc2lopub()

            ' This label is written in lowercase directly and matches the lowercased selector as
            ' it stands. Any label written with capitals and no ToLower would never match.
            Case "btnbuscaarea"
                ' The picture is made visible and brought in front of overlapping controls, so it
                ' covers whatever lies beneath it on the form.
                PicArea.Visible = True
                PicArea.BringToFront()

                txtInfo.Text = "Exemplo de área a ser protegida. O usuário irá informar a área que deverá ser protegida no desenho. Assim, quando for inserido os captores, poderemos visualizar a área que os mesmos estão protegendo e a área do plano selecionado que se deseja proteger..." & vbCrLf & "Observações: " & vbCrLf & vbCrLf
                txtInfo.Text &= "1) Caso não tenha sido inserido uma área a proteger, a funcionalidade de 'Lançamento automático de captores' não conseguirá encontrar automaticamente a área a ser protegida." & vbCrLf & vbCrLf
                txtInfo.Text &= "2) É necessário salvar os dados da estrutura (plano) para poder informar uma área a ser protegida, pois esta área a proteger estará relacionada aos dados da estrutura (plano), precisando assim estar salva antes no sistema." & vbCrLf & vbCrLf
                txtInfo.Text &= "3) Caso já exista uma área a proteger cadastrada no desenho relacionado à estrutura corrente, o sistema irá dar a opção de excluir a área existente para a inserção da nova área. (Por causa do lançamento automático de captores, cada plano deverá possuir uma área selecionado, por causa dos cálculos..." & vbCrLf & vbCrLf
                txtInfo.Text &= "4) Sempre que for alterado a seleção de uma área, salve as alterações para que o sistema possa recalcular os dados de acordo com as novas dimensões" & vbCrLf & vbCrLf
                txtInfo.Text &= "Em caso de dúvidas, entre em contato com nosso departamento de suporte técnico..."

            ' Same pattern as the area branch: reveal a picture and bring it to the front, then
            ' set the explanation. No grid data is bound.
            Case "btnadj".ToLower
                PicAdj.Visible = True
                PicAdj.BringToFront()

                txtInfo.Text = "Exemplo retirado da norma NBR 5419-2015 de uma estrutura completa, considerando informações da estrutura adjacente no desenho acima. Os dados de estruturas adjacentes serão utilizadas nos cadastrados "
                txtInfo.Text &= "de tipos de linhas de energia e de dados, sendo possível considerá-las ou não. Para maiores informações ou em caso de dúvidas, consulte"
                txtInfo.Text &= " nosso manual de auxílio ao usuário ou entre em contato com nosso departamento de suporte técnico..."

            ' Text-only branches: the grid keeps whatever state the designer gave it.
            Case "btnNroZona".ToLower
                txtInfo.Text = "Número de zonas que serão cadastradas ou que foram cadastradas para a estrutura em questão. No caso de alterações no número de zonas no formulário de cadastro, este número será atualizado automaticamente."
                txtInfo.Text &= " No caso do exemplo que por padrão vem no sistema para exemplificação (modelo tirado da norma NBR 5419-2015), temos o cadastro de 4 zonas. Para maiores informações ou em caso de dúvidas, consulte"
                txtInfo.Text &= " nosso manual de auxílio ao usuário ou entre em contato com nosso departamento de suporte técnico..."

            Case "btnAterCad".ToLower
                txtInfo.Text = "Cadastro e manutenção de cálculos de aterramento" & vbCrLf & vbCrLf
                txtInfo.Text &= "No caso dos cálculos de aterramento, o sistema fornece a opção de se salvar diversos cálculos de aterramento. Assim, o usuário poderá montar um memorial de cálculos, gerar simulações e sempre gravar os dados"
                txtInfo.Text &= " de aterramento, indenpendente do projeto ou do SPDA."

        End Select


    End Sub

    ''' <summary>
    ''' Loads the B8 table if it is missing or empty, shows it with a nine-column layout and writes
    ''' the matching note. It always returns True; a failed query raises an exception rather than
    ''' returning False.
    ''' </summary>
    Public Function ConfigBtnH4() As Boolean
        Dim bol_Create As Boolean = False
        If Dt_ApwrSpda_B8 Is Nothing Then
            Dt_ApwrSpda_B8 = New DataTable
            bol_Create = True
        End If
        ' As in the Load handler, a table that already holds rows is reused without a new query.
        If Dt_ApwrSpda_B8.Rows.Count <= 0 Then
            bol_Create = True
        End If
        If bol_Create = True Then
            Dim Da_Analita As New OleDbDataAdapter("Select * From ApwrSpda_B8", ConnApower_)
            Da_Analita.Fill(Dt_ApwrSpda_B8)
        End If
        gridConsulta.DataSource = Dt_ApwrSpda_B8
        ' Requires at least nine result columns, indices 0 to 8. The first two are hidden, column
        ' 3 is shown with an empty header, and columns 4 to 8 are labelled with the voltage
        ' values.
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderText = "Condições do roteamento, blindagem e interligação"
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).HeaderText = ""
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).HeaderText = "Tensão 1Kv"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).HeaderText = "Tensão 1,5Kv"
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).HeaderText = "Tensão 2,5Kv"
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(7).HeaderText = "Tensão 4Kv"
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(8).HeaderText = "Tensão 6Kv"
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        ' Replaces the whole text box content, so any text from the designer is lost.
        With txtInfo
            .Text = "NOTA 5 - Em áreas suburbanas/urbanas, uma linha de energia em BT utiliza tipicamente cabos não"
            .Text &= " blindados enterrados enquanto que uma linha de sinal utiliza cabos blindados enterrados (com um mínimo"
            .Text &= " de 20 condutores, uma resistência da blindagem de 5 Ω/km, diâmetros do fio de cobre de 0,6 mm)."
            .Text &= " Em áreas rurais, uma linha de energia em BT utiliza cabos aéreos não blindados enquanto que as linhas"
            .Text &= " de sinal utilizam cabos não blindados aéreos (diâmetro do fio de cobre: 1 mm). Uma linha de energia de AT"
            .Text &= " enterrada utiliza tipicamente um cabo blindado com uma resistência da blindagem da ordem de 1 Ω/km"
            .Text &= " a 5 Ω/km."
        End With

        Return True
    End Function

    ''' <summary>
    ''' Loads the B5 table if it is missing or empty and binds it. The layout requires at least four
    ''' columns: the first is hidden and the next three are labelled.
    ''' </summary>
    Public Function ConfigBtnH5() As Boolean
        Dim bol_Create As Boolean = False
        If Dt_ApwrSpda_B5 Is Nothing Then
            Dt_ApwrSpda_B5 = New DataTable
            bol_Create = True
        End If
        If Dt_ApwrSpda_B5.Rows.Count <= 0 Then
            bol_Create = True
        End If
        If bol_Create = True Then
            Dim Da_Analita As New OleDbDataAdapter("Select * From ApwrSpda_B5", ConnApower_)
            Da_Analita.Fill(Dt_ApwrSpda_B5)
        End If
        gridConsulta.DataSource = Dt_ApwrSpda_B5
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Descrição"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).HeaderText = "Valor"
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).HeaderText = "Notas adicionais"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        With txtInfo
            ' Unlike the H1 note, this text uses explicit line breaks to set the formula on its
            ' own line.
            .Text = "O fator KS4 é avaliado como:" & vbCrLf
            .Text &= " KS4 = 1/UW        (B.7)" & vbCrLf
            .Text &= " onde()" & vbCrLf
            .Text &= " Uw é a tensão suportável nominal de impulso do sistema a ser protegido, expressa em quilovolts"
            .Text &= " (kV)." & vbCrLf & vbCrLf
            .Text &= " NOTA 3 O valor máximo de KS4 é limitado a 1." & vbCrLf
            .Text &= " Se existirem equipamentos com níveis diferentes de tensão suportável a impulso em um sistema"
            .Text &= " interno, o fator KS4 correspondente ao menor nível de tensão suportável de impulso deve ser escolhido."
        End With

        Return True
    End Function

    ''' <summary>
    ''' Loads the B4 table if it is missing or empty and binds it with a five-column layout, the
    ''' first column hidden. The note text follows, separated by line breaks.
    ''' </summary>
    Public Function ConfigBtnH6() As Boolean
        Dim bol_Create As Boolean = False
        If Dt_ApwrSpda_B4 Is Nothing Then
            Dt_ApwrSpda_B4 = New DataTable
            bol_Create = True
        End If
        If Dt_ApwrSpda_B4.Rows.Count <= 0 Then
            bol_Create = True
        End If
        If bol_Create = True Then
            Dim Da_Analita As New OleDbDataAdapter("Select * From ApwrSpda_B4", ConnApower_)
            Da_Analita.Fill(Dt_ApwrSpda_B4)
        End If
        gridConsulta.DataSource = Dt_ApwrSpda_B4
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Tipo de linha externa"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).HeaderText = "Conexão de entrada"
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).HeaderText = "Cld"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).HeaderText = "Cli"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        With txtInfo
            .Text = "NOTA 3 Na avaliação da probabilidade PC, valores de CLD da Tabela B.4 referem-se aos sistemas internos"
            .Text &= " blindados; para sistemas internos não blindados, CLD = 1 pode ser assumido." & vbCrLf & vbCrLf
            .Text &= " NOTA 4 Para sistemas internos não blindados:" & vbCrLf
            .Text &= " —— não conectados a linhas externas (sistemas independentes); ou" & vbCrLf
            .Text &= " —— conectados a linhas externas por meio de interfaces isolantes; ou" & vbCrLf
            .Text &= " —— conectados a linhas externas consistindo em cabo protegido contra descargas atmosféricas ou sistemas"
            .Text &= " com cabeamento em dutos para cabos protegido contra descargas atmosféricas, eletrodutos metálicos"
            .Text &= " ou tubos metálicos, interligados no mesmo barramento de equipotencialização que os equipamentos,"
            .Text &= " um sistema coordenado de DPS de acordo com a ABNT NBR 5419-4 não é necessário para reduzir Pc,"
            .Text &= " desde que a tensão induzida UI não for maior que a tensão suportável Uw do sistema interno (UI ≤ Uw)."
            .Text &= " Para avaliação da tensão induzida UI ver ABNT NBR 5419-4:2015, Anexo A."
        End With

        Return True
    End Function

    ''' <summary>
    ''' Only sets the explanatory text; the grid is neither bound nor disabled. It always returns
    ''' True.
    ''' </summary>
    Public Function ConfigBtnH10() As Boolean
        With txtInfo
            .Text = "Tempo de exposição em local perigoso - Caso não seja informado, o valor padrão da norma NBR 5419-2015 é 8760, valor este considerado em horas/ano. Em caso de dúvidas"
        End With

        Return True
    End Function

    ''' <summary>
    ''' Shows whatever table the caller placed in DataTableInfo, with the first column hidden and
    ''' the next two labelled, so that table needs at least three columns.
    ''' </summary>
    Public Function ConfigBtnHc6() As Boolean
        Dim bol_Create As Boolean = False
        ' With no table supplied, a message box is shown and the function returns before touching
        ' the grid or the text. Because Load ignores the result, the form still appears, with
        ' empty content.
        If mVar_DataTableInfo Is Nothing Then
            MsgBox("Não foram encontrados informações relacionadas ao campo desejado...", MsgBoxStyle.Information, "Informações não cadastradas")
            Return False
        End If
        ' The supplied table is bound as given, with no query, so its column order decides what
        ' the index-based settings below affect.
        gridConsulta.DataSource = mVar_DataTableInfo
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Descrição"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).HeaderText = "Valor"
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        With txtInfo
            .Text = "Fator hz aumentando a quantidade relativa de perda na presença de um perigo especial"
        End With

        Return True
    End Function

    ''' <summary>
    ''' Binds the caller-supplied table with a six-column layout: the first, third and sixth columns
    ''' are hidden, and the second, fourth and fifth are labelled. It returns False and shows a
    ''' message when no table was supplied.
    ''' </summary>
    Public Function Configbtnc2lf() As Boolean
        Dim bol_Create As Boolean = False
        If mVar_DataTableInfo Is Nothing Then
            MsgBox("Não foram encontrados informações relacionadas ao campo desejado...", MsgBoxStyle.Information, "Informações não cadastradas")
            Return False
        End If
        ' Needs at least six columns in the supplied table; indices 0 through 5 are all addressed
        ' below.
        gridConsulta.DataSource = mVar_DataTableInfo
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Tipo de dano"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Visible = False
            .Columns(3).HeaderText = "Tipo da estrutura"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).HeaderText = "Valor"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).Visible = False
        End With
        With txtInfo
            .Text = " NOTA 1 - Os valores da Tabela C.2 se referem ao atendimento contínuo de pessoas na estrutura." & vbCrLf
            .Text &= " NOTA 2 - No caso de uma estrutura com risco de explosão, os valores para LF e LO podem necessitar"
            .Text &= " de uma avaliação mais detalhada, considerando o tipo de estrutura, risco de explosão, o conceito de zona"
            .Text &= " de áreas perigosas e as medidas para encontrar o risco." & vbCrLf
            .Text &= " Quando o dano a estrutura devido às descargas atmosféricas envolver estruturas nas redondezas"
            .Text &= " ou o meio ambiente (por exemplo, emissões químicas ou radioativas), perdas adicionais (LE) podem"
            .Text &= " ser consideradas para avaliar a perda total (LFT):" & vbCrLf & vbCrLf
            .Text &= " LFT = LF + LE (C.5)" & vbCrLf
            .Text &= " onde()" & vbCrLf
            .Text &= " LE = LFE × te/ 8 760 (C.6)" & vbCrLf
            .Text &= " LFE sendo a perda devido a danos físicos fora da estrutura;" & vbCrLf
            .Text &= " te sendo o tempo da presença de pessoas nos lugares perigosos fora da estrutura." & vbCrLf
            .Text &= " NOTA 3 Se valores de LFE e te forem desconhecidos, recomenda-se que LFE e te/8 760 = 1 sejam assumidos."
        End With

        Return True
    End Function


    ''' <summary>
    ''' The body is the same as Configbtnc2lf: same null check, same six-column layout and same note
    ''' text. Only the table the caller supplies through DataTableInfo differs between these keys.
    ''' </summary>
    Public Function Configbtnc2lo() As Boolean
        Dim bol_Create As Boolean = False
        If mVar_DataTableInfo Is Nothing Then
            MsgBox("Não foram encontrados informações relacionadas ao campo desejado...", MsgBoxStyle.Information, "Informações não cadastradas")
            Return False
        End If
        gridConsulta.DataSource = mVar_DataTableInfo
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Tipo de dano"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Visible = False
            .Columns(3).HeaderText = "Tipo da estrutura"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).HeaderText = "Valor"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).Visible = False
        End With
        With txtInfo
            .Text = " NOTA 1 - Os valores da Tabela C.2 se referem ao atendimento contínuo de pessoas na estrutura." & vbCrLf
            .Text &= " NOTA 2 - No caso de uma estrutura com risco de explosão, os valores para LF e LO podem necessitar"
            .Text &= " de uma avaliação mais detalhada, considerando o tipo de estrutura, risco de explosão, o conceito de zona"
            .Text &= " de áreas perigosas e as medidas para encontrar o risco." & vbCrLf
            .Text &= " Quando o dano a estrutura devido às descargas atmosféricas envolver estruturas nas redondezas"
            .Text &= " ou o meio ambiente (por exemplo, emissões químicas ou radioativas), perdas adicionais (LE) podem"
            .Text &= " ser consideradas para avaliar a perda total (LFT):" & vbCrLf & vbCrLf
            .Text &= " LFT = LF + LE (C.5)" & vbCrLf
            .Text &= " onde()" & vbCrLf
            .Text &= " LE = LFE × te/ 8 760 (C.6)" & vbCrLf
            .Text &= " LFE sendo a perda devido a danos físicos fora da estrutura;" & vbCrLf
            .Text &= " te sendo o tempo da presença de pessoas nos lugares perigosos fora da estrutura." & vbCrLf
            .Text &= " NOTA 3 Se valores de LFE e te forem desconhecidos, recomenda-se que LFE e te/8 760 = 1 sejam assumidos."
        End With

        Return True
    End Function

    ''' <summary>
    ''' Same body as the other c2 functions: null check, six-column layout, hidden columns 0, 2 and
    ''' 5, and the note text. What it shows depends only on DataTableInfo.
    ''' </summary>
    Public Function Configbtnc2lfpub() As Boolean
        Dim bol_Create As Boolean = False
        If mVar_DataTableInfo Is Nothing Then
            MsgBox("Não foram encontrados informações relacionadas ao campo desejado...", MsgBoxStyle.Information, "Informações não cadastradas")
            Return False
        End If
        gridConsulta.DataSource = mVar_DataTableInfo
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Tipo de dano"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Visible = False
            .Columns(3).HeaderText = "Tipo da estrutura"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).HeaderText = "Valor"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).Visible = False
        End With
        With txtInfo
            .Text = " NOTA 1 - Os valores da Tabela C.2 se referem ao atendimento contínuo de pessoas na estrutura." & vbCrLf
            .Text &= " NOTA 2 - No caso de uma estrutura com risco de explosão, os valores para LF e LO podem necessitar"
            .Text &= " de uma avaliação mais detalhada, considerando o tipo de estrutura, risco de explosão, o conceito de zona"
            .Text &= " de áreas perigosas e as medidas para encontrar o risco." & vbCrLf
            .Text &= " Quando o dano a estrutura devido às descargas atmosféricas envolver estruturas nas redondezas"
            .Text &= " ou o meio ambiente (por exemplo, emissões químicas ou radioativas), perdas adicionais (LE) podem"
            .Text &= " ser consideradas para avaliar a perda total (LFT):" & vbCrLf & vbCrLf
            .Text &= " LFT = LF + LE (C.5)" & vbCrLf
            .Text &= " onde()" & vbCrLf
            .Text &= " LE = LFE × te/ 8 760 (C.6)" & vbCrLf
            .Text &= " LFE sendo a perda devido a danos físicos fora da estrutura;" & vbCrLf
            .Text &= " te sendo o tempo da presença de pessoas nos lugares perigosos fora da estrutura." & vbCrLf
            .Text &= " NOTA 3 Se valores de LFE e te forem desconhecidos, recomenda-se que LFE e te/8 760 = 1 sejam assumidos."
        End With

        Return True
    End Function

    ''' <summary>
    ''' Identical in steps to the other three c2 functions; the displayed rows come from whatever
    ''' table DataTableInfo holds at load time.
    ''' </summary>
    Public Function Configbtnc2lopub() As Boolean
        Dim bol_Create As Boolean = False
        If mVar_DataTableInfo Is Nothing Then
            MsgBox("Não foram encontrados informações relacionadas ao campo desejado...", MsgBoxStyle.Information, "Informações não cadastradas")
            Return False
        End If
        gridConsulta.DataSource = mVar_DataTableInfo
        With gridConsulta
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Tipo de dano"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Visible = False
            .Columns(3).HeaderText = "Tipo da estrutura"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).HeaderText = "Valor"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).Visible = False
        End With
        With txtInfo
            .Text = " NOTA 1 - Os valores da Tabela C.2 se referem ao atendimento contínuo de pessoas na estrutura." & vbCrLf
            .Text &= " NOTA 2 - No caso de uma estrutura com risco de explosão, os valores para LF e LO podem necessitar"
            .Text &= " de uma avaliação mais detalhada, considerando o tipo de estrutura, risco de explosão, o conceito de zona"
            .Text &= " de áreas perigosas e as medidas para encontrar o risco." & vbCrLf
            .Text &= " Quando o dano a estrutura devido às descargas atmosféricas envolver estruturas nas redondezas"
            .Text &= " ou o meio ambiente (por exemplo, emissões químicas ou radioativas), perdas adicionais (LE) podem"
            .Text &= " ser consideradas para avaliar a perda total (LFT):" & vbCrLf & vbCrLf
            .Text &= " LFT = LF + LE (C.5)" & vbCrLf
            .Text &= " onde()" & vbCrLf
            .Text &= " LE = LFE × te/ 8 760 (C.6)" & vbCrLf
            .Text &= " LFE sendo a perda devido a danos físicos fora da estrutura;" & vbCrLf
            .Text &= " te sendo o tempo da presença de pessoas nos lugares perigosos fora da estrutura." & vbCrLf
            .Text &= " NOTA 3 Se valores de LFE e te forem desconhecidos, recomenda-se que LFE e te/8 760 = 1 sejam assumidos."
        End With

        Return True
    End Function


    ''' <summary>
    ''' Shared, so a table assigned for one opening stays in place for later openings until it is
    ''' replaced or set to Nothing. A later load with one of the five keys that read it will show
    ''' the old table if the caller does not assign a new one.
    ''' </summary>
    Private Shared mVar_DataTableInfo As DataTable
    ''' <summary>
    ''' Instance property over a Shared field, like IdForm. Assigning it on any instance changes the
    ''' table seen by every later Load that uses the Hc6 or c2 keys.
    ''' </summary>
    Public Property DataTableInfo() As DataTable
        Get
            Return mVar_DataTableInfo
        End Get
        Set(ByVal value As DataTable)
            mVar_DataTableInfo = value
        End Set
    End Property

    ''' <summary>
    ''' The dialog result ends the dialog with its FormClosed (under Mono this gives the form below
    ''' back its input); the Disposed handler above then clears frm_ConsultaTabela.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub


End Class
