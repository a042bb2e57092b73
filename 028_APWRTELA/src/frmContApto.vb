' This form builds and edits the per-apartment connection points for the current project, IDProj.
' On load it reads the project's ATELCONTAPTOS rows into the grid table, into GridContaAptos
' (which feeds the points total in Text5) and into RsUltimosDados (a snapshot for cancelling). It
' fills the four input boxes from ATELDADOS, or else from ATELQUANTPTOS. Calcular checks the
' inputs, deletes the project's ATELCONTAPTOS rows, inserts one row per apartment plus
' ground-floor units, then reloads the tables and the total. OK saves the inputs to ATELDADOS and
' sets return code 1; Close writes the snapshot back and sets 0; both set gbReadyToClose, and
' FormClosing cancels any close until that flag is true.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Friend Class frmContApto
	Inherits System.Windows.Forms.Form
	
	'Esta rotina cria uma distribuição primária de conexões.
	'Ou seja, após a exclusão das conexões existentes, é
	'criada uma nova distribuição dos apartamentos.
	
	Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_SET_WIN_TYPE As Integer = &H4
    Private Const HH_GET_WIN_TYPE As Integer = &H5
    Private Const HH_GET_WIN_HANDLE As Integer = &H6
    Private Const HH_DISPLAY_TEXT_POPUP As Integer = &HE 'Display string resource ID Or text in a popup window
    Private Const HH_HELP_CONTEXT As Integer = &HF 'Display mapped numeric value in dwData
    Private Const HH_TP_HELP_CONTEXTMENU As Integer = &H10 'Text popup Help
    Private Const HH_TP_HELP_WM_HELP As Integer = &H11 'Text popup Help
	
    ''' <summary>
    ''' Binds the ANSI entry point of the HTML Help control; the file name is marshaled by reference
    ''' as an ANSI string, and the HH_ constants above are its command values.
    ''' </summary>
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelpA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function HtmlHelp(ByVal hwndCaller As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    End Function

    ''' <summary>
    ''' Data source of Grid1. DistribuicaoSecundaria replaces it with a new DataTable instead of
    ''' clearing it, so the grid must be rebound afterwards.
    ''' </summary>
    Public ATELContaAptos As New DataTable
    ''' <summary>
    ''' Holds every ATELDADOS row, because its query has no filter; Load and SalvaDados filter it in
    ''' memory by IDProj, and SalvaDados uses the presence of a row to choose between INSERT and
    ''' UPDATE. It is not reloaded after a save.
    ''' </summary>
    Public TabDados As New DataTable
    ''' <summary>
    ''' A second copy of the project's ATELCONTAPTOS rows as they stood when the form loaded.
    ''' </summary>
    Public ATELULTDADOS As New DataTable


    ''' <summary>
    ''' Hides the help panel, as BtnCloseFrame_Click does.
    ''' </summary>
    Private Sub Command1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        PicInfo.Visible = False
    End Sub

    Private Sub frmContApto_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        On Error GoTo Trata_Erro


        Exit Sub
Trata_Erro:
        Dim buf As String = "3860"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub

    ''' <summary>
    ''' Selects the whole text on entry, so a typed value replaces the old one; with empty text the
    ''' selection length is 0. On Error Resume Next ignores any failure here.
    ''' </summary>
    Private Sub FocaTexto(ByRef txt As TextBox)

        On Error Resume Next

        With txt
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    Private Sub frmContApto_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        On Error GoTo Trata_Erro

        ' Cleared on every load, so FormClosing blocks closing until btnOk or btnClose sets it
        ' again.
        gbReadyToClose = False

        'Verificando se o frame já foi inicializado
        If Not Initialize() Then
            ' When Initialize returns False, the form is disposed and none of the loading below
            ' runs.
            Me.Dispose(True)
            Exit Sub
        End If

        'OBTENDO O ID LIGADO A TABELA TEMPORARIA
        Dim dAdapter As New OleDb.OleDbDataAdapter("SELECT ID, NROPAV, NROAPTO, QUANTPTOS, NROPTOAPTO FROM ATELCONTAPTOS WHERE ID = " & IDProj & "", Conn)
        dAdapter.Fill(ATELContaAptos)
        dAdapter = Nothing

        'ULTIMOS DADOS UTILIZADO
        dAdapter = New OleDb.OleDbDataAdapter("SELECT ID, NROPAV, NROAPTO, QUANTPTOS, NROPTOAPTO FROM ATELCONTAPTOS WHERE ID = " & IDProj & "", Conn)
        dAdapter.Fill(ATELULTDADOS)
        dAdapter = Nothing

        'BUSCA DADOS PARA CONTROLE DAS SELEÇÕES JÁ FEITAS
        dAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM ATELQUANTPTOS WHERE ID = " & IDProj & "", Conn)
        ' TabAeleQuantPtos is filled here so BuscaDadosProj can fall back to it when ATELDADOS has
        ' nothing for this project.
        dAdapter.Fill(TabAeleQuantPtos)
        dAdapter = Nothing

        'recuperando o conteudo da tabela atelcontaptos
        dAdapter = New OleDb.OleDbDataAdapter("SELECT ID, NROPAV, NROAPTO, QUANTPTOS, NROPTOAPTO FROM ATELCONTAPTOS WHERE ID = " & IDProj & "", Conn)
        ' One adapter fills two tables. GridContaAptos is the source QuantidadePontos sums.
        ' RsUltimosDados is the snapshot CancelaCalc writes back when the user closes without
        ' saving.
        dAdapter.Fill(GridContaAptos)
        dAdapter.Fill(RsUltimosDados)
        dAdapter = Nothing

        'BUSCA DE DADOS NA TABELA DE DADOS PRIMARIOS
        dAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM ATELDADOS", Conn)
        dAdapter.Fill(TabDados)
        With TabDados
            ' Values saved for this project take priority; only when no ATELDADOS row matches does
            ' BuscaDadosProj supply values from ATELQUANTPTOS.
            If .Select("ID = " & IDProj).Length > 0 Then
                Dim row As DataRow = .Select("ID = " & IDProj)(0)
                'PAVIMENTO
                If row("APTOPAV").ToString.Trim = "" Then
                    Text1.Text = ""
                Else
                    Text1.Text = row("APTOPAV").ToString
                End If
                'QUANTIDADE DE APARTAMENTOS POR ANDAR
                If row("APTOANDAR").ToString.Trim = "" Then
                    Text2.Text = ""
                Else
                    Text2.Text = row("APTOANDAR").ToString
                End If
                'QUANTIDADE DE LINHAS POR APARTAMENTO
                If row("APTOLIN").ToString.Trim = "" Then
                    Text3.Text = ""
                Else
                    Text3.Text = row("APTOLIN").ToString
                End If
                'QUANTIDADE DE APARTAMENTOS NO TERREO
                If row("APTOTER").ToString.Trim = "" Then
                    Text4.Text = ""
                Else
                    Text4.Text = row("APTOTER").ToString
                End If
            Else
                BuscaDadosProj()
            End If
        End With

        'PREENCHENDO A GRID DE APTOS
        Grid1.DataSource = ATELContaAptos

        'CALCULANDO A QUANTIDADE DE PONTOS
        QuantidadePontos()

        'MANIPULANDO AS COLUNAS DE TOTAL
        If Grid1.RowCount > 0 Then
            ' Column 0 is ID, the first field in the SELECT list; it is hidden only when the grid
            ' has rows.
            Grid1.Columns(0).Visible = False
        End If

        Exit Sub
Trata_Erro:
        Dim buf As String = "3851"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub

    ''' <summary>
    ''' Clears only the four input boxes; the total in Text5 is left as it was.
    ''' </summary>
    Private Sub LimpaCampos()
        On Error Resume Next

        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
    End Sub

    ''' <summary>
    ''' Fallback source for the inputs, taken from the first ATELQUANTPTOS row of the project: PAV
    ''' goes to Text1, QANDAR to Text2, QTERREO to Text4 and QPAPTO to Text3. With no such row, all
    ''' four boxes are cleared.
    ''' </summary>
    Private Sub BuscaDadosProj()


        On Error GoTo Trata_Erro


        With TabAeleQuantPtos
            If .Select("ID = " & IDProj).Length > 0 Then
                Dim row As DataRow = .Select("ID = " & IDProj)(0)
                'PAVIMENTO
                If row("PAV").ToString.Trim = "" Then
                    Text1.Text = ""
                Else
                    Text1.Text = row("PAV").ToString
                End If
                'QUANTIDADE DE APARTAMENTOS POR ANDAR
                If row("QANDAR").ToString.Trim = "" Then
                    Text2.Text = ""
                Else
                    Text2.Text = row("QANDAR").ToString
                End If
                'QUANTIDADE DE APARTAMENTOS NO TERREO
                If row("QTERREO").ToString.Trim = "" Then
                    Text4.Text = ""
                Else
                    Text4.Text = row("QTERREO").ToString
                End If
                'QUANTIDADE DE LINHAS POR APARTAMENTO
                If row("QPAPTO").ToString.Trim = "" Then
                    Text3.Text = ""
                Else
                    Text3.Text = row("QPAPTO").ToString
                End If
            Else
                LimpaCampos()
            End If
        End With
        Exit Sub
Trata_Erro:
        Dim buf As String = "3852"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub


    'PROCEDIMENTOS
    Private Sub DistribuicaoSecundaria()

        ' Holds the current floor; it counts down from the floor count in Text1 to 1.
        Dim IRow1 As Short 'CONTROLA AS LINHAS DA CONSULTA DOS PAVIMENTOS
        Dim iRow2 As Short 'CONTROLA AS LINHAS DA CONSULTA DOS APARTAMENTOS
        ' Running point number. It is set to 1 once and never reset between apartments or floors,
        ' so numbering continues across the whole building, including the ground floor.
        Dim Contagem As Double 'ARMAZENA O VALOR DA CONTAGEM DOS APARTAMENTOS
        Dim ValCorrench As String 'ARAMZENA O VALOR DE CADA SÉRIE NUMÉRICA
        Dim VarContag As Double 'VARIÁVEL QUE CONTROLA A CONTAGEM DOS APARTAMENTOS

        On Error GoTo Trata_Erro

        With Me
            'VERIFICANDO SE OS CAMPOS NAO ESTAO NULOS
            If Text1.Text = "" Then
                MsgBox("Informe a quantidade de pavimentos !", MsgBoxStyle.Information)
                Text1.Focus()
                Exit Sub
            End If
            'QUANTIDADE DE APARTAMENTOS POR ANDAR
            If Text2.Text = "" Then
                MsgBox("Informe a quantidade de aptos por andar !", MsgBoxStyle.Information)
                Text2.Focus()
                Exit Sub
            End If
            'QUANTIDADE DE LINHAS POR APARTAMENTOS
            If Text3.Text = "" Then
                MsgBox("Informe a quantidade de linhas por apartamento !", MsgBoxStyle.Information)
                Text3.Focus()
                Exit Sub
            Else
                'RESTRINDO A 5 A QUANTIDADE DE LINHAS POR APARTAMENTOS
                If CDbl(Text3.Text) >= 6 Then
                    MsgBox("Informe um valor de números de linhas por apartamento de até 5 !", MsgBoxStyle.Information, "Campo inválido")
                    Text3.Focus()
                    Exit Sub
                End If
            End If
            'QUANTIDADE DE APARTAMENTOS NO TERREO
            If Text4.Text = "" Then
                ' An empty ground-floor count is stored as 0, so the ground-floor loop later runs
                ' zero times and inserts no T rows.
                Text4.Text = 0
            End If


__EXECUTA_DISTRIBUICAO_SECUNDARIA:

            ' One command is reused for the DELETE and for every INSERT; only its CommandText
            ' changes.
            Dim cmdDistSec As New OleDb.OleDbCommand
            Dim dAdapter As OleDb.OleDbDataAdapter
            cmdDistSec.Connection = Conn
            'EXECUTA A DISTRIBUIÇÃO SECUNDÁRIA
            With ATELContaAptos
                'VERIFICANDO SE EXISTE TEXTO NA CAIXA DE TEXTO DA QUANTIDADE DE APARTAMENTOS NO TERREO
                'OU SE A QUANTIDADE INFORMADA É DIFERENTE DE ZERO
                If Text4.Text = "" And CDbl(Text4.Text) <> 0 Then
                    With cmdDistSec
                        .CommandType = CommandType.Text
                        .CommandText = "Delete From ATELCONTAPTOS Where Id = " & IDProj
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    Grid1.DataSource = Nothing
                    IRow1 = Text1.Text
                    Contagem = 1
                    ValCorrench = ""
                    'LAÇO QUE CONTROLA A DISTRIBUIÇÃO DAS CONEXÕES NO PAVIMENTO
                    Do While Not (IRow1 < 1)
                        'LAÇO QUE CONTROLA A DISTRIBUIÇÃO DAS CONEXÕES NO APARTAMENTOS DO MESMO PAVIMENTO
                        For iRow2 = 1 To CInt(Text2.Text)
                            With cmdDistSec
                                Dim mySQlComand As String = ""
                                mySQlComand = "Insert Into ATELCONTAPTOS(NroApto, NroPav, QuantPtos, Id, NroPtoApto) Values ("
                                Dim Param As String()
                                ReDim Param(10)
                                Param(0) = mySQlComand
                                Param(1) = CStr(IRow1)
                                Param(2) = "0"
                                Param(3) = CStr(iRow2)
                                Param(4) = ", "
                                Param(5) = CStr(IRow1)
                                Param(6) = ", "
                                Param(7) = CStr(CInt(Text3.Text))
                                Param(8) = ", "
                                Param(9) = CStr(IDProj)
                                Param(10) = ", "
                                ' The pieces join as floor, "0" and apartment for NroApto, then
                                ' the floor, the lines per apartment and IDProj, each followed by
                                ' ", ", so the quoted point list added next completes the VALUES
                                ' list.
                                mySQlComand = Param(0) & Param(1) & Param(2) & Param(3) & Param(4) & Param(5) & Param(6) & Param(7) & Param(8) & Param(9) & Param(10)

                                For VarContag = 1 To CInt(Text3.Text)
                                    If ValCorrench = "" Then
                                        ValCorrench = CStr(Contagem)
                                    Else
                                        ValCorrench = ValCorrench & " - " & CStr(Contagem)
                                    End If
                                    Contagem = Contagem + 1
                                Next
                                mySQlComand = mySQlComand & "'" & ValCorrench & "')"
                                ValCorrench = ""

                                .CommandText = mySQlComand
                                .ExecuteNonQuery()
                            End With
                        Next
                        IRow1 = IRow1 - 1
                    Loop
                Else 'SE A QUANTIDADE NO TERREO FOR ZERO ENTAO
                    ' Deleting the project's rows first makes a rerun replace the distribution
                    ' instead of adding to it.
                    With cmdDistSec
                        .CommandType = CommandType.Text
                        .CommandText = "Delete From ATELCONTAPTOS Where Id = " & IDProj
                        .ExecuteNonQuery()
                    End With
                    Application.DoEvents()
                    ' The grid is unbound while rows are rewritten and is bound again to a freshly
                    ' loaded table afterwards.
                    Grid1.DataSource = Nothing
                    ' Implicit conversion to Short under Option Strict Off: a non-numeric floor
                    ' count, or one above 32767, raises into Trata_Erro. A count of 0 skips the
                    ' floor loop entirely.
                    IRow1 = Text1.Text
                    Contagem = 1
                    ValCorrench = ""
                    'LAÇO QUE CONTROLA A DISTRIBUIÇÃO DAS CONEXÕES NO PAVIMENTO
                    Do While Not (IRow1 < 1)
                        'LAÇO QUE CONTROLA A DISTRIBUIÇÃO DAS CONEXÕES NO APARTAMENTOS DO MESMO PAVIMENTO
                        For iRow2 = 1 To CInt(Text2.Text)
                            Dim mySQlComand As String = ""
                            'MONTANDOCONDIÇÃO PARA ACRECENTAR ZERO A ESQUERDA DAS DEZGAS E 
                            'DOS ÚNIDADES DE APTOS. OU SEJA, INICIANDO O NÚMERO DO APTOS COM ZERO
                            If iRow2 < 10 Then
                                mySQlComand = "Insert Into ATELCONTAPTOS(NroApto, NroPav, QuantPtos, Id, NroPtoApto) Values (" & CStr(IRow1) & "0" & CStr(iRow2) & ", " & CStr(IRow1)
                            Else
                                mySQlComand = "Insert Into ATELCONTAPTOS(NroApto, NroPav, QuantPtos, Id, NroPtoApto) Values (" & CStr(IRow1) & CStr(iRow2) & ", " & CStr(IRow1)
                            End If
                            ' QuantPtos is the lines-per-apartment value, which is also how many
                            ' point numbers go into NroPtoApto.
                            mySQlComand = mySQlComand & ", " & CInt(Text3.Text)
                            mySQlComand = mySQlComand & ", " & IDProj
                            ' Collects Text3 consecutive point numbers joined by " - ". For
                            ' example, with 2 floors, 2 apartments and 2 lines: 201 gets "1 - 2",
                            ' 202 gets "3 - 4", 101 gets "5 - 6" and 102 gets "7 - 8".
                            For VarContag = 1 To CInt(Text3.Text)
                                If ValCorrench = "" Then
                                    ValCorrench = CStr(Contagem)
                                Else

                                    ValCorrench = ValCorrench & " - " & CStr(Contagem)
                                End If
                                Contagem = Contagem + 1
                            Next
                            mySQlComand = mySQlComand & ", " & "'" & ValCorrench & "'"
                            ' Only the list is reset; Contagem carries on, so the next apartment
                            ' starts where this one ended.
                            ValCorrench = ""
                            mySQlComand = mySQlComand & ")"
                            cmdDistSec.CommandText = mySQlComand
                            cmdDistSec.ExecuteNonQuery()
                        Next
                        ' Floors are written from the top floor down, and the loop ends after
                        ' floor 1.
                        IRow1 = IRow1 - 1
                    Loop
                    'DISTRIBUIÇÃO DO TEREO
                    Dim iRow As Short
                    ' Ground-floor units are quoted strings T01 to T09, then T10 and up, with
                    ' NroPav set to 'TERREO'. Their points continue after the upper floors; in the
                    ' example above, one ground-floor unit T01 gets "9 - 10".
                    For iRow = 1 To CInt(Text4.Text)
                        Dim mySQlComand As String = ""
                        'MONTANDOCONDIÇÃO PARA ACRECENTAR ZERO A ESQUERDA DAS DEZGAS E 
                        'DOS ÚNIDADES DE APTOS. OU SEJA, INICIANDO O NÚMERO DO APTOS COM ZERO
                        If iRow < 10 Then
                            mySQlComand = "Insert Into ATELCONTAPTOS(NroApto, NroPav, QuantPtos, Id, NroPtoApto) Values ('T0" & CStr(iRow) & "'"
                        Else
                            mySQlComand = "Insert Into ATELCONTAPTOS(NroApto, NroPav, QuantPtos, Id, NroPtoApto) Values ('T" & CStr(iRow) & "'"
                        End If
                        mySQlComand = mySQlComand & ", " & "'TERREO'"
                        mySQlComand = mySQlComand & ", " & CInt(Text3.Text)
                        mySQlComand = mySQlComand & ", " & IDProj
                        For VarContag = 1 To CInt(Text3.Text)
                            If ValCorrench = "" Then
                                ValCorrench = CStr(Contagem)
                            Else

                                ValCorrench = ValCorrench & " - " & CStr(Contagem)
                            End If
                            Contagem = Contagem + 1
                        Next
                        mySQlComand = mySQlComand & ", " & "'" & ValCorrench & "'"
                        ValCorrench = ""
                        mySQlComand = mySQlComand & ")"
                        cmdDistSec.CommandText = mySQlComand
                        cmdDistSec.ExecuteNonQuery()
                    Next
                End If
            End With
            Application.DoEvents()
            'PREENCHENDO A GRID DE APTOS
            dAdapter = New OleDb.OleDbDataAdapter("SELECT ID, NROPAV, NROAPTO, QUANTPTOS, NROPTOAPTO FROM ATELCONTAPTOS WHERE ID = " & IDProj & "", Conn)
            ' Reloaded from the database rather than built in memory, so the grid shows exactly
            ' what was inserted.
            ATELContaAptos = Nothing
            ATELContaAptos = New DataTable
            dAdapter.Fill(ATELContaAptos)
            'ATUALIZANDO A TABELA GLOBAL DEFINIDA NA PRIMEIRA CONEXÃO DE INICIALIZAÇÃO DO SOFTWARE
            GridContaAptos = Nothing
            GridContaAptos = New DataTable
            dAdapter.Fill(GridContaAptos)
            Application.DoEvents()
            Grid1.DataSource = Nothing
            Grid1.DataSource = ATELContaAptos

            ' Column 0 (ID) is hidden again, because rebinding recreates the columns.
            If Grid1.RowCount > 0 Then
                Grid1.Columns(0).Visible = False
            End If
            Application.DoEvents()
        End With


        'CALCULANDO A QUANTIDADE DE PONTOS
        QuantidadePontos()


        Exit Sub
Trata_Erro:
        Dim buf As String = "3853"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub

    ''' <summary>
    ''' Sums QUANTPTOS over GridContaAptos, not the grid's own table, and writes the sum to Text5.
    ''' Blank values are skipped. With no rows, the routine exits and Text5 keeps its previous
    ''' value. For example, four apartments with 2 lines each show 8.
    ''' </summary>
    Private Sub QuantidadePontos()

        On Error GoTo Trata_Erro

        Dim TotalPtos As Double = 0


        With GridContaAptos
            If .Rows.Count > 0 Then
                For Each row As DataRow In .Rows
                    If row("QUANTPTOS").ToString.Trim <> "" Then
                        ' Under Option Strict Off the field value is converted to a number during
                        ' the addition; a non-numeric value raises into Trata_Erro.
                        TotalPtos += row("QUANTPTOS")
                    End If
                Next
            Else
                Exit Sub
            End If
            Text5.Text = TotalPtos
        End With
        Exit Sub
Trata_Erro:
        Dim buf As String = "3854"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub

    Private Sub frmContApto_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing from the title bar or by other means is cancelled until btnOk or btnClose sets
        ' gbReadyToClose.
        eventArgs.Cancel = Not gbReadyToClose 

    End Sub

    Private Sub CancelaCalc()
        ' Every failing statement is skipped, so a failed DELETE or INSERT does not stop the
        ' remaining steps and is not reported.
        On Error Resume Next

        Dim Cmd As New OleDb.OleDbCommand
        With ATELContaAptos
            ' When the grid's table has no rows, nothing is deleted and the snapshot is not
            ' written back.
            If .Rows.Count <= 0 Then
                Exit Sub
            End If
            'EXCLUINDO OS DADOS
            With Cmd
                .CommandText = "Delete From ATELContaAptos Where Id = " & IDProj
                .CommandType = CommandType.Text
                .Connection = Conn
                .ExecuteNonQuery()
            End With
        End With
        With RsUltimosDados
            For Each row As DataRow In .Rows
                'INSERINDO OS DADOS ANTIGOS
                With Cmd
                    ' OleDb placeholders are positional: the values bind in the order they are
                    ' added, and their names are ignored. The AddWithValue calls must follow the
                    ' column list in this order.
                    .CommandText = "Insert Into ATELContaAptos(Id, NroPav, QuantPtos, NroPtoApto) Values (?, ?, ?, ?) "
                    .CommandType = CommandType.Text
                    .Connection = Conn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("Id", row("Id"))
                    .Parameters.AddWithValue("NroPav", row("NROPAV"))
                    .Parameters.AddWithValue("QuantPtos", row("QUANTPTOS"))
                    .Parameters.AddWithValue("NroPtoApto", row("NROPTOAPTO"))
                    .ExecuteNonQuery()
                End With
            Next row
        End With
        Exit Sub

    End Sub
    Private Sub SalvaDados()

        On Error GoTo Trata_Erro

        Dim InsertDados As Boolean = False 'CONTROLA INSERÇÃO OU ATUALIZAÇÃO DOS DADOS LIGADOS AO USUÁRIO

__DADOS_INSERT_UPDATE:
        'VERIFICANDO SE NÃO EXISTE OS DADOS DO USUÁRIO NO BANCO DE DADOS
        With TabDados
            ' With no ATELDADOS row for the project in TabDados, an INSERT is built; otherwise an
            ' UPDATE.
            If .Select("ID = " & IDProj).Length <= 0 Then
                InsertDados = True
            End If
        End With


        Dim SqlInsert1 As String
        Dim SqlInsert2 As String
        Dim SqlUpdate As String

        ' All three statements start with Id, so each optional field can be appended with a
        ' leading comma. For example, with Text1 "4", Text2 empty, Text3 "2" and Text4 "0", the
        ' insert is "Insert Into ATELDADOS(Id , APTOPAV, APTOLIN, APTOTER) Values (IDProj, 4, 2,
        ' 0)".
        SqlInsert1 = "Insert Into ATELDADOS(Id "
        SqlInsert2 = " Values (" & IDProj
        SqlUpdate = "Update ATELDADOS Set Id = " & IDProj
        'PAVIMENTO
        If Text1.Text <> "" Then
            SqlInsert1 = SqlInsert1 & ", APTOPAV"
            ' CInt rounds fractional text and raises on non-numeric text, which jumps to
            ' Trata_Erro with nothing written.
            SqlInsert2 = SqlInsert2 & ", " & CInt(Text1.Text)
            SqlUpdate = SqlUpdate & ", APTOPAV = " & CInt(Text1.Text)
        End If
        'APARTAMENTOS POR ANDAR
        If Text2.Text <> "" Then
            SqlInsert1 = SqlInsert1 & ", APTOANDAR"
            SqlInsert2 = SqlInsert2 & ", " & CInt(Text2.Text)
            SqlUpdate = SqlUpdate & ", APTOANDAR = " & CInt(Text2.Text)
        End If
        'LINHAS POR APARTAMENTO
        If Text3.Text <> "" Then
            SqlInsert1 = SqlInsert1 & ", APTOLIN"
            SqlInsert2 = SqlInsert2 & ", " & CInt(Text3.Text)
            SqlUpdate = SqlUpdate & ", APTOLIN = " & CInt(Text3.Text)
        End If
        'APTOS TERREO
        If Text4.Text <> "" Then
            SqlInsert1 = SqlInsert1 & ", APTOTER"
            SqlInsert2 = SqlInsert2 & ", " & CInt(Text4.Text)
            SqlUpdate = SqlUpdate & ", APTOTER = " & CInt(Text4.Text)

        End If

        SqlInsert1 = SqlInsert1 & ")"
        SqlInsert2 = SqlInsert2 & ")"
        ' The UPDATE is limited to the project's row; the Id it sets is the value it already has.
        SqlUpdate = SqlUpdate & " Where Id = " & IDProj

        Dim cmdDadosInsertUpdate As New OleDb.OleDbCommand

        With cmdDadosInsertUpdate
            .CommandType = CommandType.Text
            .Connection = Conn
            If InsertDados = True Then
                .CommandText = SqlInsert1 & SqlInsert2
            Else
                .CommandText = SqlUpdate
            End If
            .ExecuteNonQuery()
        End With
        cmdDadosInsertUpdate = Nothing

        Application.DoEvents()
        Exit Sub
Trata_Erro:
        Dim buf As String = "3861"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub


    'CONTROLES

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        FocaTexto(Text1)
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        FocaTexto(Text2)
    End Sub

    Private Sub Text3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Enter
        FocaTexto(Text3)
    End Sub

    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter
        FocaTexto(Text4)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Toggles the help panel on each click.
        PicInfo.Visible = Not PicInfo.Visible
    End Sub

    Private Sub btnCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcular.Click
        ' Afterwards columns 0 and 3 are hidden; by the SELECT order these are ID and QUANTPTOS.
        DistribuicaoSecundaria()
        Grid1.Columns(0).Visible = False
        Grid1.Columns(3).Visible = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        On Error GoTo Trata_Erro

        ' SalvaDados reports its own errors and returns, so this routine still sets return code 1
        ' and disposes the form after a failed save.
        SalvaDados()

        'Setting referencia de retorno para sair do Modal
        giReturnDoModal_Class = 1

        ' Setting the ready to close flag to true.
        gbReadyToClose = True

        'Descarregando Form
        Me.Dispose(True)

        Exit Sub
Trata_Erro:
        Dim buf As String = "3856"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub

    ''' <summary>
    ''' Empty handler; clicks on cell content do nothing.
    ''' </summary>
    Private Sub Grid1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellContentClick

    End Sub

    ''' <summary>
    ''' After an edit ends, GridContaAptos is reloaded from ATELCONTAPTOS and the total in Text5 is
    ''' recomputed from it.
    ''' </summary>
    Private Sub Grid1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid1.CellEndEdit
        'PROCEDIMENTO PARA ARMAZENAR A CONFIGURAÇÃO DO VALOR EDITADO ID n - TABELA "ATELCONTAPTOS" NA TABELA GLOBAL DECLARADA 
        'NA PRIMEIRA CONEXÃO DA APLICAÇÃO COM O SGBD COM NOME "GridContaAptos" TAMBÉM DECLARADA EM THISDRAWINGFILE_BEGININIT
        On Error GoTo Trata_Erro
        'REDECLARANDO A TABELA GLOBAL
        GridContaAptos = Nothing
        GridContaAptos = New DataTable
        Dim Cmd As New OleDb.OleDbDataAdapter("SELECT ID, NROPAV, NROAPTO, QUANTPTOS, NROPTOAPTO FROM ATELCONTAPTOS WHERE ID = " & IDProj & "", Conn)
        Cmd.Fill(GridContaAptos)
        'CALCULANDO A QUANTIDADE DE PONTOS
        QuantidadePontos()
        Exit Sub
Trata_Erro:
        Dim buf As String = "3855"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        On Error GoTo Trata_Erro

        ' Writes the load-time snapshot back before closing with return code 0; any error inside
        ' CancelaCalc is ignored there.
        CancelaCalc()

        'Setting referencia de retorno para sair do Modal
        giReturnDoModal_Class = 0

        ' Setting the ready to close flag to true.
        gbReadyToClose = True

        'Descarregando Form
        Me.Dispose(True)

        Exit Sub
Trata_Erro:
        Dim buf As String = "3858"
        GALRAVAN_ShowError(Err, buf, False)

    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress

        ' All five text boxes pass the same flag set to Trata_Keypress, so they share one
        ' keystroke filter.
        Trata_Keypress(e, True, False, False, False, False, False)

    End Sub

    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.TextChanged

    End Sub

    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress

        Trata_Keypress(e, True, False, False, False, False, False)

    End Sub

    Private Sub Text3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text3.TextChanged

    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress

        Trata_Keypress(e, True, False, False, False, False, False)

    End Sub

    Private Sub Text2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.TextChanged

    End Sub

    Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress

        Trata_Keypress(e, True, False, False, False, False, False)

    End Sub

    Private Sub Text4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.TextChanged

    End Sub

    Private Sub Text5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress

        ' Text5 holds the computed total, yet it uses the same keystroke filter as the inputs.
        Trata_Keypress(e, True, False, False, False, False, False)

    End Sub

    Private Sub Text5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text5.TextChanged

    End Sub

    Private Sub BtnCloseFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCloseFrame.Click
        ' Hides the help panel that btnHelp shows.
        PicInfo.Visible = False
    End Sub
End Class
