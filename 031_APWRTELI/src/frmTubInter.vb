Option Explicit On

Imports Galravan.Library.Common
Imports APWR_Library.APWR_Library
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing

Friend Class frmTubInter
	Inherits System.Windows.Forms.Form
	
	' Parametros especiais para o uso do comando APWR_Help
	Private Const HH_DISPLAY_TOPIC As Integer = &H0
	Private Const HH_SET_WIN_TYPE As Integer = &H4
	Private Const HH_GET_WIN_TYPE As Integer = &H5
	Private Const HH_GET_WIN_HANDLE As Integer = &H6
	Private Const HH_DISPLAY_TEXT_POPUP As Integer = &HE
	Private Const HH_HELP_CONTEXT As Integer = &HF
	Private Const HH_TP_HELP_CONTEXTMENU As Integer = &H10
	Private Const HH_TP_HELP_WM_HELP As Integer = &H11
	
	' Tabelas em memória
	Private AtelTrecho As New DataTable
	Private AtelQuantPtos As New DataTable
	Private AtelTubSub As New DataTable
	Private AtelCaixaSub As New DataTable
	Private AtelCaixaDis As New DataTable
	Private AtelTipoCabo As New DataTable
	Private AtelCaboInt As New DataTable
	
	''' <summary>
	''' Binds the ANSI entry point HtmlHelpA of hhctrl.ocx.
	''' </summary>
	Private Declare Ansi Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
	
	
	''' <summary>
	''' Activated fires each time the form regains focus, so these labels are reset every time.
	''' </summary>
	Private Sub frmTubInter_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		
		On Error GoTo Erro_frmTubInter_Activated
		
        Label1.Text = APWR_sGetMsgRsc(13921) ' "Trecho excluido"
        Label2.Text = APWR_sGetMsgRsc(13921) ' "Trecho incluido"
		
		Exit Sub
		
Erro_frmTubInter_Activated: 
		
        GALRAVAN_ShowError(Err(), "3712", False)
		
	End Sub

	''' <summary>
	''' Loads the project's sections and the dimensioning tables, then selects the building type.
	''' </summary>
	Private Sub frmTubInter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Carrega estruturas da tabela
		Dim Rs As OleDb.OleDbDataAdapter
		
		On Error GoTo Erro_frmTubInter_Load
		
		' Inicializa Conn
        If Not APPLICATION_Library.Initialize() Then
            Me.Close()
			Exit Sub
		End If

        ' Preenche AtelTrecho
        Rs = New OleDb.OleDbDataAdapter("SELECT ATELTRECHOINTER.ID , ATELTRECHOINTER.TRECHO , " & _
                                    "ATELTRECHOINTER.NROPTOS, " & _
                                    "ATELTRECHOINTER.NROCD , " & _
                                    "ATELTRECHOINTER.DIMCD, ATELTRECHOINTER.TIPOCAIXA, " & _
                                    "ATELTRECHOINTER.DNOMINAL , " & _
                                    "ATELTRECHOINTER.QUANT , " & _
                                    "ATELTRECHOINTER.CABODES, " & _
                                    "ATELTRECHOINTER.NROPARES , " & _
                                    "ATELTRECHOINTER.DIAMETRO , " & _
                                    "ATELTRECHOINTER.COMPR, " & _
                                    "ATELTRECHOINTER.COD " & _
                                    "FROM ATELTRECHOINTER " & _
                                    " WHERE ATELTRECHOINTER.ID = " & IDProj & _
                                    " ORDER BY ATELTRECHOINTER.TRECHO ASC", Conn)
		
		Rs.Fill(AtelTrecho)
		Rs = Nothing
		
		' Preenche AtelQuantPtos
		Rs = New OleDb.OleDbDataAdapter("select * from ATELQUANTPTOS where ID = " & IDProj & "", Conn)
		Rs.Fill(AtelQuantPtos)
		
        ' Configura o grid
        ConfigGrid()

        ' TIPOEDIF comes from INSTALACAO of this project's ATELQUANTPTOS row, and a blank value
        ' means residential (0). With no row, TIPOEDIF keeps whatever value it already had.
        With AtelQuantPtos
            If .Select("ID = " & IDProj).Length > 0 Then
                If .Select("ID = " & IDProj)(0).Item("INSTALACAO").ToString.Trim <> "" Then
                    TIPOEDIF = CShort(.Select("ID = " & IDProj)(0).Item("INSTALACAO"))
                Else
                    TIPOEDIF = 0
                End If
            End If
        End With

		' Setting Checked raises CheckedChanged when the state changes. That handler reloads the
		' lookup tables and runs CalculaDimens while Load is still running. TIPOEDIF 0 allows only
		' residential and 1 only commercial. TIPOEDIF 2 allows both and starts residential. Any
		' other value leaves both options untouched.
		Select Case TIPOEDIF
            Case 0
                Option1.Enabled = True
                Option2.Enabled = False
                Option1.Checked = True
			Case 1
                Option1.Enabled = False
                Option2.Enabled = True
                Option2.Checked = True
			Case 2
                Option1.Enabled = True
                Option2.Enabled = True
                Option1.Checked = True
		End Select
		
		Rs = Nothing
		
		' Preenche AtelTubSub
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCSUBINT where TIPOEDIFICIO = " & CStr(TIPOEDIF) & "", Conn)
		Rs.Fill(AtelTubSub)
        Rs = Nothing

		' Preenche AtelCaixaSub
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCAIXAGERAL where TIPOEDIFICIO = " & CStr(TIPOEDIF) & "", Conn)
		Rs.Fill(AtelCaixaSub)
        Rs = Nothing

		' Preenche AtelCaixaDis
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCAIXAPRIM where TIPOEDIFICIO = 0" & CStr(TIPOEDIF) & "", Conn)
		Rs.Fill(AtelCaixaDis)
        Rs = Nothing
		
		' Preenche AtelTipoCabo
		Rs = New OleDb.OleDbDataAdapter("select * from ATELDTIPOCABO", Conn)
		Rs.Fill(AtelTipoCabo)
		Rs = Nothing

		' Preenche AtelCaboInt
		Rs = New OleDb.OleDbDataAdapter("select * from ATELDCABOINT", Conn)
		Rs.Fill(AtelCaboInt)
		
		Exit Sub
		
Erro_frmTubInter_Load: 
		
        GALRAVAN_ShowError(Err(), "3701", True)
		
	End Sub
	
	''' <summary>
	''' Adds a section named in Text2 to the current project. Empty names and names already in the
	''' grid are rejected.
	''' </summary>
	Private Sub InsereTrecho()
        ' Dimensionamento da Tubulação Telefônica de interligação
        '11/08/96
        ' Insere um trecho

		' Variáveis para o comando Insert/Update
        Dim UpdatedSql As String
		Dim InsertSql As String
		
		' Comando do insert
		Dim CmdInsert As OleDb.OleDbCommand

        Dim DefaultTrecho As Boolean

		On Error GoTo Erro_InsereTrecho
		
		' Testa se o trecho já existe antes de inseri-lo
        DefaultTrecho = False

		' Cria trigger de atualização
        InsertSql = "Insert into ATELTRECHOINTER(Id, Trecho) Values(" & IDProj & ", ?)"
        UpdatedSql = "Update ATELTRECHOINTER Set Trecho = '" & Text2.Text & "'"

        ' Inicia programação da tarefa
        If Text2.Text = "" Then
            MsgBox("Informe o trecho a ser inserido !", MsgBoxStyle.Information)
            Text2.Focus()
            Exit Sub
        End If

        With AtelTrecho
            ' Atualiza o trecho, se já existir
            If .Rows.Count <= 0 Then
                DefaultTrecho = True
            Else
                ' The duplicate check runs against the in-memory AtelTrecho. ConfigGrid must have
                ' reloaded it after every insert or delete for the check to see the current
                ' sections. Quotes are doubled for the DataTable filter syntax.
                If .Select("Trecho = '" & Text2.Text.Replace("'", "''") & "' And Id = " & IDProj).Length > 0 Then
                    MsgBox("O trecho que se deseja inserir já existe !")
                    Exit Sub
                End If
            End If
        End With

        ' Atualiza a tabela de controle de perdas
        CmdInsert = New OleDb.OleDbCommand

        With CmdInsert
            .Connection = Conn
            .CommandType = CommandType.Text
            ' OLE DB binds "?" by position, so the parameter name is ignored. The single
            ' placeholder takes Text2.Text.
            .CommandText = InsertSql
            .Parameters.AddWithValue("Trecho", Text2.Text)
            .ExecuteNonQuery()
        End With

        CmdInsert = Nothing

        System.Windows.Forms.Application.DoEvents()

        MsgBox("Trecho inserido com sucesso !", MsgBoxStyle.Information, "Trecho cadastrado")

        Text2.Text = ""

        ' Reloading from the database shows the new row and lets the next duplicate check see it.
        ConfigGrid()
        Exit Sub

Erro_InsereTrecho:

        GALRAVAN_ShowError(Err(), "3702", True)

    End Sub
	
	''' <summary>
	''' Deletes the section named in Text1 from the current project after the user confirms.
	''' </summary>
	Private Sub ExcluiTrecho()
		
		' Exclui registros da tabela
        Dim Resposta, msg As String

        Dim CmdDelete As OleDb.OleDbCommand
		
		On Error GoTo Erro_ExcluiTrecho
		
		If Text1.Text = "" Then
			
            msg = APWR_sGetMsgRsc(13942) ' "Digite o trecho a excluir"
			MsgBox(msg, MsgBoxStyle.Information, "Campo inválido !")
			Text1.Focus()
			Exit Sub
		End If
		
		With AtelTrecho
			
			' Varre a tabela para encontrar o trecho
			If .Select("TRECHO = '" & Text1.Text.Replace("'", "''") & "'").Length <= 0 Then
				
                msg = APWR_sGetMsgRsc(13943) ' "O trecho digitado não existe !"
				MsgBox(msg, MsgBoxStyle.Information, "Campo inválido !")
				Text1.SelectionStart = 0
				Text1.SelectionLength = Len(Text1.Text)
				Text1.Focus()
				Exit Sub
				
			End If
		End With
		
        msg = APWR_sGetMsgRsc(13944) ' "Confirma a exclusão do trecho ? " & Text1.Text
		' Both sides go through CStr, so the comparison stays consistent. Any answer other than No
		' proceeds with the delete.
		Resposta = CStr(MsgBox(msg, MsgBoxStyle.YesNo, "Confirmação de exclusão"))
		
        If Resposta = CStr(MsgBoxResult.No) Then
            Exit Sub
        End If
		
		' Deleta o trecho da tabela...
		CmdDelete = New OleDb.OleDbCommand
		
		With CmdDelete
			' The only placeholder is TRECHO. IDProj is concatenated into the text.
			.CommandText = "Delete from ATELTRECHOINTER where TRECHO = ? And ID = " & IDProj
			.Parameters.AddWithValue("Trecho", Text1.Text)
			.CommandType = CommandType.Text
            .Connection = Conn
			.ExecuteNonQuery()

			MsgBox("Trecho excluido com sucesso !", MsgBoxStyle.Information, "Trecho excluido")
			System.Windows.Forms.Application.DoEvents()
		End With

		Text1.Text = ""
		
        ' Reloads the grid so the deleted row disappears and later lookups no longer find it.
        ConfigGrid()

		Exit Sub
		
Erro_ExcluiTrecho: 
		
        GALRAVAN_ShowError(Err(), "3703", True)
		
	End Sub
	
	''' <summary>
	''' Recomputes boxes, underground tube and internal cable for every section from its point
	''' count. It then writes the results straight to ATELTRECHOINTER.
	''' </summary>
	Private Sub CalculaDimens()
        ' 19/02/1997
        ' Calcula as dimensões do trecho

		' Dimsenoriamento Tubulação Telefônica de interligação
		' Variáveis para o calculo da tubulação
		Dim DimTubSub As Double
		
		' Variáveis para o calculo de caixas
		Dim NroCaixaDis As String
		Dim DimCaixaDis As String
		Dim CaixaSub As String
		
		' Variáveis para o cabo interno
		Dim NroPtos As Double
		Dim Diametro As Double
		Dim CaboDesign As String
		Dim Comprimento As Double
		Dim Quant As Double
        Dim Pares As String = ""
		
		' Variável para ser usado na análise das informações existentes
		Dim InsertSql As String
		Dim Cmd As OleDb.OleDbCommand
		
		Dim CodTrecho As Object
		
		' Variável interna
		Dim LinhaTrecho As DataRow
		
		' Each row's UPDATE runs on its own. Rows written before an error stay written.
		On Error GoTo Erro_CalculaDimens
		
		' Criação das triggers de atualização
		
		' Cria o objeto para atualização
		Cmd = New OleDb.OleDbCommand
		
		' One command is reused for every row. Only CommandText changes inside the loop.
		With Cmd
            .Connection = Conn
			.CommandType = CommandType.Text
		End With
		
		' Abre as tabelas a serem proc.
		' Looping de programa
		
		With AtelTrecho
            ' Verifica se há Fds ptos
			If .Rows.Count <= 0 Then
                Exit Sub
            End If

            ' Varre o datagrid
            For Each LinhaTrecho In .Rows

                ' Limpa as variáveis
                NroCaixaDis = ""
                NroPtos = 0
                DimCaixaDis = ""
                CaixaSub = ""
                CaboDesign = ""

                ' Recupera o nro de ptos
                CodTrecho = LinhaTrecho.Item("Cod")
                ' A blank or non-numeric NROPTOS is treated as 0 points and still goes through
                ' every lookup.
                If LinhaTrecho.Item("NROPTOS").ToString.Trim <> "" Then
                    If IsNumeric(LinhaTrecho.Item("NROPTOS")) Then
                        NroPtos = CDbl(LinhaTrecho.Item("NROPTOS"))
                    End If
                End If

                ' Calcula a caixa de distribuição e o nro de pares
                CaixaDistribuicao(AtelCaixaDis, NroPtos, NroCaixaDis, DimCaixaDis)
                ' Determina a dimensão da caixa subterranea
                CaixasSubterraneas(AtelCaixaSub, NroPtos, CaixaSub)

                ' Calcula a tubulação subterranea
                TubulacaoSub(AtelTubSub, NroPtos, DimTubSub, Quant)
                ' Calcula o cabo interno
                CalculaCabo(AtelCaboInt, AtelTipoCabo, NroPtos, CaboDesign, Diametro, Pares, Comprimento)

                ' Escreve as informações calculadas na base...
                InsertSql = "Update ATELTRECHOINTER Set "

                ' Nro de caixas
                If NroCaixaDis <> "" Then
                    ' ToString uses the current culture, so a decimal comma must become a dot for
                    ' the SQL literal. For example, 2.5 renders as "2,5" and is written as "2.5".
                    ' The same replacement is used on every value below.
                    InsertSql = InsertSql & "NROCD = " & CDbl(NroCaixaDis).ToString.Replace(",", ".")
                Else
                    InsertSql = InsertSql & "NROCD = ''"
                End If

                ' Dimensão das caixas
                If DimCaixaDis <> "" Then
                    InsertSql = InsertSql & ", DIMCD = '" & DimCaixaDis.ToString.Replace(",", ".") & "'"
                Else
                    InsertSql = InsertSql & ", DIMCD = ''"
                End If

                ' Tipo de caixa
                If CaixaSub <> "" Then
                    InsertSql = InsertSql & ", TIPOCAIXA = '" & CaixaSub.ToString.Replace(",", ".") & "'"
                Else
                    InsertSql = InsertSql & ", TIPOCAIXA = ''"
                End If

                ' Diametro nominal ( Parte do Tubo sub )
                If DimTubSub <> 0 Then
                    InsertSql = InsertSql & ", DNOMINAL = " & DimTubSub.ToString.Replace(",", ".") & ""
                End If

                ' Nr de dutos ( Parte do Tubo sub )
                If Quant <> 0 Then
                    InsertSql = InsertSql & ", Quant = " & Quant.ToString.Replace(",", ".") & ""
                End If

                ' Cabo designação
                If CaboDesign <> "" Then
                    InsertSql = InsertSql & ", CaboDes = '" & CaboDesign.ToString.Replace(",", ".") & "'"
                End If

                ' Diametro do cabo
                If Diametro <> 0 Then
                    InsertSql = InsertSql & ", Diametro = " & Diametro.ToString.Replace(",", ".") & ""
                End If

                ' Compr. do cabo interno
                If Comprimento <> 0 Then
                    InsertSql = InsertSql & ", Compr = " & Comprimento.ToString.Replace(",", ".") & ""
                End If

                ' Nr. pares
                If Pares.ToString.Trim <> "" Then
                    InsertSql = InsertSql & ", NroPares = '" & Pares.ToString.Replace(",", ".") & "'"
                End If

                ' Nro de pontos
                If NroPtos.ToString.Trim <> "" Then
                    InsertSql = InsertSql & ", NroPtos = " & NroPtos.ToString.Replace(",", ".")
                End If

                ' Cod identifies exactly one section row, so each UPDATE touches only the row
                ' being processed.
                InsertSql += " Where Cod = " & CodTrecho
                ' Atualiza as informações
                With Cmd
                    .CommandText = InsertSql
                    .ExecuteNonQuery()
                End With

                System.Windows.Forms.Application.DoEvents()

            Next LinhaTrecho
        End With

        ConfigGrid()
		
		Exit Sub
		
Erro_CalculaDimens: 
		
        GALRAVAN_ShowError(Err(), "3706", False)
		
	End Sub
	
	''' <summary>
	''' The outputs return through ByRef. The first row whose inclusive range PTOINI..PTOFIM
	''' contains nropto wins. For example, with a range of 1..20, both 1 and 20 match.
	''' </summary>
	Private Sub CaixaDistribuicao(ByRef Rs As DataTable, ByRef nropto As Double, ByRef nrocaixa As String, ByRef dimensao As String)
		
		' Seleciona a caixa de distribuição
        Dim LinhaTabela As DataRow
		
		On Error GoTo Erro_CaixaDistribuicao
		
		With Rs
			
			' Verifica se há alguma tuploa
			If .Rows.Count > 0 Then

                ' Procura nas linhas da tabela
                For Each LinhaTabela In .Rows
                    ' Determina a caixa de distribuição
                    If Not (IsNumeric(LinhaTabela("PTOINI"))) Or Not (IsNumeric(LinhaTabela("PTOFIM"))) Then
                        Continue For
                    End If
                    If nropto >= LinhaTabela("PTOINI") Then
                        If nropto <= LinhaTabela("PTOFIM") Then
                            ' A blank CDNRO in the matching row leaves nrocaixa as the caller
                            ' passed it.
                            If LinhaTabela("CDNRO").ToString.Trim <> "" Then
                                nrocaixa = LinhaTabela("CDNRO").ToString
                            End If
                            If LinhaTabela("CDDIM").ToString.Trim <> "" Then
                                dimensao = CStr(LinhaTabela("CDDIM"))
                            Else
                                dimensao = ""
                            End If
                            Exit Sub
                        End If
                    End If
                Next LinhaTabela
            End If
        End With

        ' With no matching range or an empty table, the result is an empty dimension and "0"
        ' boxes.
        dimensao = ""
        nrocaixa = CStr(0)

		Exit Sub
		
Erro_CaixaDistribuicao: 
		
        GALRAVAN_ShowError(Err(), "3710", False)
		
	End Sub
	
	''' <summary>
	''' This discards AtelTrecho and binds a freshly loaded table. Any DataRow held from before
	''' belongs to the old table. CalculaDimens therefore calls it only after its loop over
	''' AtelTrecho.Rows ends.
	''' </summary>
	Private Sub ConfigGrid()
		' 20/02/97

		' Configura o grid de exibição
        On Error Resume Next

		' Variáveis locais
        Dim Rs As System.Data.OleDb.OleDbDataAdapter

		' Inicia a programação
		With Me.GridTrechos
	
			' Limpa o controle
			AtelTrecho = Nothing
            AtelTrecho = New DataTable

			System.Windows.Forms.Application.DoEvents()
			
            Rs = New OleDb.OleDbDataAdapter("SELECT ATELTRECHOINTER.ID , ATELTRECHOINTER.TRECHO , " & _
                                            "ATELTRECHOINTER.NROPTOS, " & _
                                            "ATELTRECHOINTER.NROCD , " & _
                                            "ATELTRECHOINTER.DIMCD, ATELTRECHOINTER.TIPOCAIXA, " & _
                                            "ATELTRECHOINTER.DNOMINAL , " & _
                                            "ATELTRECHOINTER.QUANT , " & _
                                            "ATELTRECHOINTER.CABODES, " & _
                                            "ATELTRECHOINTER.NROPARES , " & _
                                            "ATELTRECHOINTER.DIAMETRO , " & _
                                            "ATELTRECHOINTER.COMPR, " & _
                                            "ATELTRECHOINTER.COD " & _
                                            "FROM ATELTRECHOINTER " & _
                                            " WHERE ATELTRECHOINTER.ID = " & IDProj & _
                                            " ORDER BY ATELTRECHOINTER.TRECHO ASC", Conn)
			
            Rs.Fill(AtelTrecho)
			System.Windows.Forms.Application.DoEvents()
			
			' Preenche o grid
            .DataSource = AtelTrecho
			
			' Configura o ID
			.Columns.Item(0).Visible = False
            .Columns.Item(0).HeaderText = APWR_sGetMsgRsc(13930) ' "Cod"

			' Configura o Trecho
            .Columns.Item(1).HeaderText = APWR_sGetMsgRsc(13931) ' "Trecho"
            .Columns.Item(1).ReadOnly = True

			' Nro de pontos
            .Columns.Item(2).HeaderText = APWR_sGetMsgRsc(13932) ' "Nr.Pontos"
            ' This is the only visible column left editable. An edit stays in AtelTrecho until
            ' CalculaDimens writes NroPtos back with its UPDATE.
            .Columns.Item(2).DefaultCellStyle.BackColor = Color.LightSteelBlue

            ' Nro de caixas (Parte de caixas)
            .Columns.Item(3).HeaderText = APWR_sGetMsgRsc(13933) ' "Nro Caixas"
            .Columns.Item(3).ReadOnly = True

            ' Dimensão da caixa (Parte de caixas)
            .Columns.Item(4).HeaderText = APWR_sGetMsgRsc(13934) ' "Dim Caixas"
            .Columns.Item(4).ReadOnly = True

            ' Tipo de caixa (Parte de caixas)
            .Columns.Item(5).HeaderText = APWR_sGetMsgRsc(13935) ' "Tipo Caixa"
            .Columns.Item(5).ReadOnly = True

            ' Diametro nominal ( Parte do Tubo sub )
            .Columns.Item(6).HeaderText = APWR_sGetMsgRsc(13936) ' "Tubo Sub"
            .Columns.Item(6).ReadOnly = True

            ' Nr de dutos ( Parte do Tubo sub )
            .Columns.Item(7).HeaderText = APWR_sGetMsgRsc(13937) ' "Nro Dutos"
            .Columns.Item(7).ReadOnly = True

            ' Cabo designação (Parte do cabo interno)
            .Columns.Item(8).HeaderText = APWR_sGetMsgRsc(13938) ' "Cabo"
            .Columns.Item(8).ReadOnly = True

            ' Parte do cabo interno : número de pares
            .Columns.Item(9).HeaderText = APWR_sGetMsgRsc(13939) ' "Pares"
            .Columns.Item(9).ReadOnly = True

            ' Diametro do cabo
            .Columns.Item(10).HeaderText = APWR_sGetMsgRsc(13940) ' "Diam. cabo"
            .Columns.Item(10).ReadOnly = True

            ' Compr. do cabo interno
            .Columns.Item(11).HeaderText = APWR_sGetMsgRsc(13941) ' "Compr. cabo"
            .Columns.Item(11).ReadOnly = True

            ' 18/02/98
            .Columns.Item(12).Visible = False

        End With

    End Sub
	
	''' <summary>
	''' Nothing is written here. Inserts, deletes and calculations were already committed when they
	''' ran.
	''' </summary>
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		
		' Grava informações na base
		On Error GoTo Erro_cmdOk_Click
		
		' Manda sinal de ok, e libera o formulário
		giReturnDoModal_Class = 1
		gbReadyToClose = True
		Me.Close()
		
		Exit Sub
		
Erro_cmdOk_Click: 
		
        GALRAVAN_ShowError(Err(), "3707", False)
		
	End Sub
	
	Private Sub Incluir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Incluir.Click
        ' Dimensionamento da Tubulação Telefônica de interligação
		
		' Inscrição do trecho
		InsereTrecho()
		
	End Sub
	
	Private Sub cmdCalcular_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcular.Click
		' Dimensionamento da Tubulação Telefônica de interligação
		' Forca um calculo de todos os trechos
		CalculaDimens()
	End Sub
	
	''' <summary>
	''' CheckedChanged also fires when this option loses its check. TIPOEDIF is set before the
	''' queries because they filter on it.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        ' Dimensionamento da Tubulação Telefônica de interligação
        ' Altera o tipo de instalação

        ' Altera variavel p/ residencial
		TIPOEDIF = 0
		
		' Recarrega estruturas

        ' Carrega estruturas da tabela
        Dim Rs As OleDb.OleDbDataAdapter

		' Preenche AtelTubSub
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCSUBINT where TIPOEDIFICIO = " & CStr(TIPOEDIF) & "", Conn)
		AtelTubSub.Clear()
		Rs.Fill(AtelTubSub)
		Rs = Nothing

		' Preenche AtelCaixaSub
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCAIXAGERAL where TIPOEDIFICIO = " & CStr(TIPOEDIF) & "", Conn)
		AtelCaixaSub.Clear()
		Rs.Fill(AtelCaixaSub)
		Rs = Nothing

        ' Preenche AtelCaixaDis
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCAIXAPRIM where TIPOEDIFICIO = 0" & CStr(TIPOEDIF) & "", Conn)
		AtelCaixaDis.Clear()
		Rs.Fill(AtelCaixaDis)
		Rs = Nothing
		
		' Preenche AtelTipoCabo
		Rs = New OleDb.OleDbDataAdapter("select * from ATELDTIPOCABO", Conn)
		Rs.Fill(AtelTipoCabo)
		Rs = Nothing
		
		' Preenche AtelCaboInt
		Rs = New OleDb.OleDbDataAdapter("select * from ATELDCABOINT", Conn)
		Rs.Fill(AtelCaboInt)
			
		' Recalcula os dados de dimensionamento
		CalculaDimens()
	End Sub
	
	''' <summary>
	''' TIPOEDIF is set to commercial before the reload, since the queries below filter on it.
	''' </summary>
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        ' Dimensionamento da Tubulação Telefônica de interligação
        ' Altera o tipo de instalação

		' Altera variavel p/ comercial
		TIPOEDIF = 1
		
		' Recarrega estruturas

        ' Carrega estruturas da tabela
        Dim Rs As OleDb.OleDbDataAdapter

        ' Preenche AtelTubSub
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCSUBINT where TIPOEDIFICIO = " & CStr(TIPOEDIF) & "", Conn)
        AtelTubSub.Clear()
        Rs.Fill(AtelTubSub)
        Rs = Nothing

        ' Preenche AtelCaixaSub
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCAIXAGERAL where TIPOEDIFICIO = " & CStr(TIPOEDIF) & "", Conn)
        AtelCaixaSub.Clear()
        Rs.Fill(AtelCaixaSub)
        Rs = Nothing

        ' Preenche AtelCaixaDis
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCAIXAPRIM where TIPOEDIFICIO = 0" & CStr(TIPOEDIF) & "", Conn)
        AtelCaixaDis.Clear()
        Rs.Fill(AtelCaixaDis)
        Rs = Nothing

		' Preenche AtelTipoCabo
		Rs = New OleDb.OleDbDataAdapter("select * from ATELDTIPOCABO", Conn)
		Rs.Fill(AtelTipoCabo)
		Rs = Nothing
		
		' Preenche AtelCaboInt
		Rs = New OleDb.OleDbDataAdapter("select * from ATELDCABOINT", Conn)
		Rs.Fill(AtelCaboInt)
		
		' Recalcula os dados de dimensionamento
		CalculaDimens()
	End Sub
	
	Private Sub Excluir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Excluir.Click
		' Dimensionamento da Tubulação Telefônica de interligação
		ExcluiTrecho()
	End Sub
	
	Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
		
		On Error GoTo Erro_cmdCancelar_Click
		
		' Manda uma msg de no aos dados informados, e fecha o form
		giReturnDoModal_Class = 0
		gbReadyToClose = True
		Me.Close()
		
		Exit Sub
		
Erro_cmdCancelar_Click: 
		
        GALRAVAN_ShowError(Err(), "3705", False)
		
	End Sub
End Class
