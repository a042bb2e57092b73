#Region "Imports"

Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports System.Data.OleDb
Imports Galravan.Library.Relato.TabelaLegenda

#End Region

Public Class frmImportAtt

#Region "Declarações"
    ''' <summary>
    ''' These fields are Shared, so a value set through one instance is seen by every instance and
    ''' stays until it is set again.
    ''' </summary>
    Shared mVar_ListaAtt As Object
    Shared mVar_TextoInfo As Object
    Shared mVar_HandleObj As String

    ''' <summary>
    ''' Shared, yet recreated by each constructor, so the newest dialog replaces the instances that
    ''' earlier ones used.
    ''' </summary>
    Shared LibCad As LibraryCad
    Shared LibError As LibraryError

    Private Dt As New DataTable
    Private DtApwrProp As New DataTable

#End Region

#Region "Constructors"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LibCad = New LibraryCad

        'Cria nova instância para logs de erro...
        LibError = New LibraryError

    End Sub

#End Region

#Region "Objetos de propriedade (Parâmetros)..."

    ''' <summary>
    ''' Shared like the fields above; it holds the class code passed to ConfigFormClas.
    ''' </summary>
    Shared mVar_CodClas As String = ""
    Public Property CodClas() As String
        Set(value As String)
            mVar_CodClas = value
        End Set

        Get
            Return mVar_CodClas
        End Get
    End Property

    Public Property ListaAtt() As Object
        Set(value As Object)
            mVar_ListaAtt = value
        End Set

        Get
            Return mVar_ListaAtt
        End Get
    End Property

    Public Property TextoInfo() As Object
        Set(value As Object)
            mVar_TextoInfo = value
        End Set

        Get
            Return mVar_TextoInfo
        End Get
    End Property

    Public Property [HandleObj]() As String
        Set(value As String)
            mVar_HandleObj = value
        End Set

        Get
            Return mVar_HandleObj
        End Get
    End Property


#End Region

#Region "Rotinas Internas"


#End Region

#Region "Rotinas Públicas (Funções / Sub..."
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub


    ''' <summary>
    ''' Clearing the module reference lets the next request build a fresh dialog instead of reusing
    ''' a disposed one.
    ''' </summary>
    Private Sub frmImportAtt_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ModFramework2017.frm_ImportAtt = Nothing
    End Sub

    Private Sub frmImportAtt_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Carregando informações complementares
        lblTxtInfo.Text = mVar_TextoInfo

        ' A Nothing TextoInfo also lands here, because a Label returns an empty Text when given
        ' Nothing.
        If lblTxtInfo.Text = "" Then
            lblTxtInfo.Text = "Informações complementares..."
        End If

        'Criando Datatable para receber a lista de atributos...
        Dt = LibCad.CreateDataTable("importacaoatt")

        'Carregando os atributos do bloco, para eles serem relacionados...
        GetDataAtt()

        'Carregando os atributos secundários com suas cfgs de cores e label correspondente...
        If Component_Library.ConnApower_ Is Nothing Then
            ' Built only when the shared connection is missing, so an existing one is reused.
            Dim ValidateConn = New LibrarySymbol
            Component_Library.ConnApower_ = ValidateConn.ValidateConnApower_
            ValidateConn = Nothing
        End If

        ConfigureLayout()

    End Sub

    '****************************************************************************************************
    'Importar atributos do bloco para formatá-los antes de passar para o sistema...
    '****************************************************************************************************
    Public Function GetDataAtt()
        Try
            ' A Nothing list fails on ToString inside the Try and also returns False, leaving the
            ' grid unbound.
            If mVar_ListaAtt.ToString.Trim = "" Then Return False

            ' Records are split on "@" and fields on "|". For example, "A|1@B|2" gives two rows:
            ' tag A with text 1, and tag B with text 2. Blank records are skipped, and fields
            ' after the second are ignored.
            For Each strSplit As String In mVar_ListaAtt.ToString.Split("@")
                If strSplit.ToString.Trim <> "" Then
                    Dim myRow As DataRow = Dt.NewRow
                    ' Every row gets the same handle, because all attributes come from one block.
                    myRow("IdAtt") = mVar_HandleObj.ToString
                    If strSplit.ToString.Split("|").Count >= 1 Then myRow("TagValue") = strSplit.ToString.Split("|")(0)
                    If strSplit.ToString.Split("|").Count >= 2 Then myRow("TextString") = strSplit.ToString.Split("|")(1)
                    myRow("Field1") = ""
                    Dt.Rows.Add(myRow)
                End If
            Next

            ' The hidden indexes depend on the column order from CreateDataTable("importacaoatt").
            ' Columns 1 and 2 stay visible.
            With gridAtt
                .DataSource = Dt
                .Columns(0).Visible = False
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
            End With

            Return True
        Catch ex As Exception
            MsgBox("Falha ao carregar os atributos do bloco - " _
                    + ex.Message, vbInformation, "Importação")
            Return False
        End Try
    End Function

    '****************************************************************************************************
    'Configurar Layout do Form....
    '****************************************************************************************************
    Public Function ConfigureLayout()
        'Controle...
        Dim intCount As Int16 = 1

        'Criando nova classe de textos e labels....
        Dim _Library As New LibrarySymbol

        'Carregando Tabela Texto do Form...
        Dim DescAtt As String = ""

        'Verificar labels de atributos para o Bloco...
        Dim RecordStrClas As New ArrayList()

        ' Any failure shows a message and returns False. Slots not yet reached stay hidden.
        Try
            'Primeiro, verifica qual a classe e carrega os atributos relacionados a ela...
            DtApwrProp = _Library.GetLabelForm("")

            'Verificar se este símbolo já está classificado...
            RecordStrClas = _Library.ConfigFormClas(mVar_CodClas)
            Dim RecordTag = RecordStrClas(0)
            Dim RecordTXT = RecordStrClas(1)

            'Aqui busca a descrição correta de acordo com a TAG associada....
            For Each RecordTag1 As String In RecordTag
                'Limpar a variável...
                DescAtt = ""

                ' An empty tag keeps the description blank, which disables that slot's combo
                ' below. A tag with no matching Des_Att row makes Select(...)(0) throw.
                If RecordTag1.ToString <> "" Then
                    ' Buscando a descrição equivalente. 
                    DescAtt = DtApwrProp.Select("Des_Att = '" & RecordTag1.ToString.Replace("'", "''") & "'")(0)("Des_Description").ToString
                End If

                'Carregando a Descrição...
                CType(Me.Controls.Find("LBL" & intCount, True)(0), Label).Text = DescAtt
                CType(Me.Controls.Find("LBL" & intCount, True)(0), Label).Visible = True
                CType(Me.Controls.Find("LBL" & intCount, True)(0), Label).Refresh()
                Me.Refresh()

                'Se a descrição do atributo for nula, o combobox receberá enable= false para não permitir o seu preenchimento, já que não há atributo a ser relacionado...
                If CType(Me.Controls.Find("LBL" & intCount, True)(0), Label).Text = "" Then
                    CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Enabled = False
                End If

                CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Visible = True
                ' The combo keeps its attribute tag, so the slot can be tied back to the
                ' attribute.
                CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Tag = RecordTag1.ToString
                CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Refresh()
                Me.Refresh()
                Select Case intCount
                    Case 1 To 1
                        If CType(Me.Controls.Find("LBL" & intCount, True)(0), Label).Text = "" Then
                            CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Enabled = False
                        End If
                        CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Visible = True
                    Case 2 To 2
                        If CType(Me.Controls.Find("LBL" & intCount, True)(0), Label).Text = "" Then
                            CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Enabled = False
                        End If
                        CType(Me.Controls.Find("TXT" & intCount, True)(0), ComboBox).Visible = True
                End Select
                Me.Refresh()
                intCount += 1
            Next

            Return True

        Catch ex As Exception
            MsgBox("Falha ao configurar o formulário de propriedades - " _
                    + ex.Message, vbInformation, "Configuração")
            Return False
        Finally
            _Library = Nothing
        End Try
    End Function

#End Region

End Class
