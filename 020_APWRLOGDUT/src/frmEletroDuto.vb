' Looks up the conduit quantity and dimension for a cable count typed into Text1, and stores that
' count per project. Load runs Initialize, fills the shared RsEletroDuto table from ATELELETRODUTO
' and TabDados from ATELDADOS, then restores the saved NRODUTOS for IDProj and calculates. The
' check boxes choose the run type and recalculate at once. Editing Text1 clears the outputs until
' btnCalc is pressed. Ok saves the count with an insert or update and sets giReturnDoModal_Class
' to 1, while Close sets 0; both set gbReadyToClose before closing.
Imports System.Data.OleDb
Friend Class frmEletroDuto
	Inherits System.Windows.Forms.Form
	
	Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
	Const HH_DISPLAY_TOPIC As Integer = &H0
	Const HH_SET_WIN_TYPE As Integer = &H4
	Const HH_GET_WIN_TYPE As Integer = &H5
	Const HH_GET_WIN_HANDLE As Integer = &H6
	Const HH_DISPLAY_TEXT_POPUP As Integer = &HE ' //display string resource id or text in a popup window
	Const HH_HELP_CONTEXT As Integer = &HF ' //display mapped numeric value in dwData
	Const HH_TP_HELP_CONTEXTMENU As Integer = &H10 ' // text popup help, same as WinHelp HELP_CONTEXTMENU
	Const HH_TP_HELP_WM_HELP As Integer = &H11 ' // text popup help, same as WinHelp HELP_WM_HELP
	''' <summary>
	''' All three check boxes recalculate at once, so the outputs follow the run type without
	''' pressing btnCalc.
	''' </summary>
	Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
		CalculaEletroduto()
	End Sub
	
	Private Sub Check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check3.CheckedChanged
		CalculaEletroduto()
	End Sub
	
	Private Sub Check2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check2.CheckedChanged
        CalculaEletroduto()
	End Sub
	
	Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
		Calculate()
	End Sub
	
	Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        APWR_Library.CallHelp()
	End Sub
	
	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		
		On Error GoTo error_Renamed
		
		' 0 here and 1 in btnOk_Click are the only values this form gives the result flag, which
		' is how the two exits are told apart.
		giReturnDoModal_Class = 0
		gbReadyToClose = True
		Me.Close()
		
		Exit Sub
error_Renamed: 
		Call GALRAVAN_ShowError(Err, "4004", False)
	End Sub
	
	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		
		On Error GoTo error_Renamed
		
		' SalvaDados catches its own exceptions, so the form still closes with result 1 even when
		' the save fails.
		Call SalvaDados()
		
		giReturnDoModal_Class = 1
		gbReadyToClose = True
		Me.Close()
		
		Exit Sub
error_Renamed: 
		Call GALRAVAN_ShowError(Err, "4003", False)
	End Sub
	
    Private Sub frmEletroDuto_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		
		
		On Error GoTo error_Renamed
		
		Exit Sub
error_Renamed: 
		Call GALRAVAN_ShowError(Err, "4001", False)
	End Sub
	
    Private Sub frmEletroDuto_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Habilita ou não o tratamento de erros
        ' Em produção deverão ser tratados todos os erros previsíveis e a diretiva não será utilizada.
        On Error GoTo ERROR_Renamed

        ' Inicializa as variáveis que receberão as conexões ao banco de dados
        If Not Initialize() Then
            Me.Dispose(True)
            Exit Sub
        End If

        'Tabelas de eletrodutos
        Dim RsEletrodutos As New System.Data.OleDb.OleDbDataAdapter("select * from ATELELETRODUTO order by COD ASC", Conn)
        ' COD order matters because CalculaEletroduto keeps the last matching row, so the match
        ' with the highest COD wins.
        RsEletrodutos.Fill(APPLICATION_Library.RsEletroDuto)

        'Tabela de dados
        RsEletrodutos = Nothing
        RsEletrodutos = New System.Data.OleDb.OleDbDataAdapter("select * from ATELDADOS", Conn)
        RsEletrodutos.Fill(TabDados)

        ' IDProj is concatenated into the filter, and only the first matching row is read.
        If TabDados.Select("ID = " & IDProj).Length > 0 Then
            With TabDados.Select("ID = " & IDProj)(0)

                ' A blank saved value leaves Text1 empty and skips calculation. Otherwise, setting
                ' Text1 fires TextChanged, which clears the outputs, and Calculate then refills
                ' them.
                If .Item("NRODUTOS").ToString.Trim = "" Then
                    Text1.Text = ""
                Else
                    Text1.Text = .Item("NRODUTOS").ToString
                    Calculate()
                End If
            End With
        End If

        Label5.Text = "(mm)" & Chr(216)
        ' If this changes the box's state, CheckedChanged recalculates with the straight-run type.
        Check1.Checked = True

        Exit Sub
ERROR_Renamed:
        Call GALRAVAN_ShowError(Err, "4002", False)
        ' Resume Next continues with the statement after the one that failed, so the rest of the
        ' load still runs.
        Resume Next
    End Sub
	
    Private Sub LimpaDados()
        On Error Resume Next


        Text2.Text = ""
        Text3.Text = ""

    End Sub
	
    Private Sub Calculate()
        On Error Resume Next


        Dim sMsg As String

        With Text1
            If .Text = "" Then
                sMsg = APWR_sGetMsgRsc("14730")
                MsgBox(sMsg, MsgBoxStyle.Information)
                .SelectionStart = 0
                .SelectionLength = Len(.Text)
                .Focus()
            End If
        End With

        ' Negative counts show a message and clear the outputs. Zero and positive counts go on to
        ' the table lookup.
        Select Case CDbl(Text1.Text)
            Case Is < 0
                With Text1
                    sMsg = APWR_sGetMsgRsc("14731")
                    MsgBox(sMsg, MsgBoxStyle.Information)
                    .SelectionStart = 0
                    .SelectionLength = Len(.Text)
                    .Focus()

                    LimpaDados()
                End With

            Case Else
                CalculaEletroduto()
        End Select
    End Sub
	
    Private Sub CalculaEletroduto()

        ' Habilita ou não o tratamento de erros
        ' Em produção deverão ser tratados todos os erros previsíveis e a diretiva não será utilizada.
        On Error GoTo ERROR_Renamed

        Dim RSRow As DataRow
        Dim sTipo As String

        ' Check1 is tested first and Check2 second, and every other state means two curves. For
        ' example, with Check1 and Check2 both checked the type is "Lance reto".
        If Check1.Checked Then
            sTipo = "Lance reto"
        Else
            If Check2.Checked Then
                sTipo = "Com uma curva"
            Else
                sTipo = "Com duas curvas"
            End If
        End If

        ' On empty input the method returns and leaves the outputs as TextChanged left them.
        If Text1.Text = "" Then
            Exit Sub
        Else
            ' The dashes stay only if no row matches the count and the type.
            Text2.Text = "-"
            Text3.Text = "-"

            If RsEletroDuto.Rows.Count > 0 Then
                ' A row matches when CABOINI <= count <= CABOFIM and TIPO equals sTipo. Every row
                ' is scanned and a later match overwrites an earlier one. For example, count 5
                ' against a "Lance reto" row covering 1 to 6 shows that row's QUANT and DIMENSAO.
                For Each RSRow In RsEletroDuto.Rows
                    If CDbl(Text1.Text) >= CDbl(RSRow.Item("CABOINI").ToString) Then
                        If CDbl(Text1.Text) <= CDbl(RSRow.Item("CABOFIM").ToString) Then

                            If sTipo = RSRow.Item("TIPO").ToString Then
                                If Not IsDBNull(RSRow.Item("QUANT").ToString) Then
                                    Text2.Text = RSRow.Item("QUANT").ToString
                                Else
                                    Text2.Text = ""
                                End If

                                If Not IsDBNull(RSRow.Item("DIMENSAO").ToString) Then
                                    Text3.Text = RSRow.Item("DIMENSAO").ToString
                                Else
                                    Text3.Text = ""
                                End If
                            End If

                        End If
                    End If
                Next
            Else
                ' An empty conduit table gives blank outputs instead of dashes.
                Text2.Text = ""
                Text3.Text = ""
            End If

        End If

        Exit Sub
ERROR_Renamed:
        Call GALRAVAN_ShowError(Err, "4006", False)
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Call Trata_Keypress(e, True, False, True, False, False, False)
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next

        ' Clearing on every edit means results computed for an earlier count are never shown
        ' beside a new one.
        Text2.Text = ""
        Text3.Text = ""
    End Sub

    Private Sub SalvaDados()

        Dim sStmt As String
        Dim sStmt2 As String
        Dim RsInsertCommand As System.Data.OleDb.OleDbCommand

        ' An empty count saves nothing and leaves any stored record unchanged.
        If Text1.Text = "" Then
            Exit Sub
        End If

        Try

            sStmt = "Insert into AtelDados(Id, NroDutos) Values (?, ?)"
            sStmt2 = "Update Ateldados Set NRODUTOS = ? Where Id = ?"

            RsInsertCommand = New System.Data.OleDb.OleDbCommand
            With RsInsertCommand
                .Connection = Conn
                .CommandType = System.Data.CommandType.Text

                ' Insert or update is chosen from TabDados as it was loaded when the form opened;
                ' the table is not queried again.
                If TabDados.Select("Id = " & IDProj).Length <= 0 Then
                    .CommandText = sStmt
                    ' OleDb parameters bind by position, so the order of the AddWithValue calls
                    ' must match the order of the ? marks. That is why the update adds NroDutos
                    ' before Id.
                    .Parameters.AddWithValue("@Id", IDProj)
                    ' Val reads only a dot as the decimal separator, so "2,5" becomes 2.5. Val
                    ' also stops at the first character it cannot read.
                    .Parameters.AddWithValue("@NroDutos", Val(Text1.Text.Replace(",", ".")))
                Else
                    .CommandText = sStmt2
                    .Parameters.AddWithValue("@NroDutos", Val(Text1.Text.Replace(",", ".")))
                    .Parameters.AddWithValue("@Id", IDProj)
                End If

                .ExecuteNonQuery()
            End With

            RsInsertCommand = Nothing


        Catch ex As Exception
            ' The exception is reported with code 4007 and then swallowed, so callers carry on as
            ' if the save had worked.
            Call GALRAVAN_ShowError(Err, "4007", False)
        End Try
    End Sub
End Class
