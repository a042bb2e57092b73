' Shows the circuits of an electrical panel chosen from a list, read from the application database
' over the shared OleDb connection in Application_Library.Conn. On load the form opens that
' connection, takes the current project Id from the first TactualProject row, fills lstQuadro with
' that project's distinct CIRQDC codes and selects the first one. Selecting it runs FilterQdcData
' through the SelectedValueChanged handler. FilterQdcData runs two queries for the selected panel,
' one for its own circuits and one for summed circuits, binds each to a grid and shows one grid at
' a time. The details button changes its caption, and that caption decides which column set both
' queries return; closing shuts the shared connection and disposes the form.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports Galravan.Library.Component
Imports Galravan.Library.Db

Friend Class frmView
    Inherits System.Windows.Forms.Form

#Region "NECESSÁRIO PARA CHAMAR O WINDOWS HELP"
        ''' <summary>
        ''' Command codes of the HTML Help API; HH_DISPLAY_TOPIC is the only one this form passes
        ''' on, in btnHelp_Click.
        ''' </summary>
        Const HH_DISPLAY_TOPIC& = 0
        Const HH_SET_WIN_TYPE& = 4
        Const HH_GET_WIN_TYPE& = 5
        Const HH_GET_WIN_HANDLE& = 6
        Const HH_DISPLAY_TEXT_POPUP& = 14 ' display string resource id or text in a popup window
        Const HH_HELP_CONTEXT& = 15 ' display mapped numeric value in dwData
        Const HH_TP_HELP_CONTEXTMENU& = 16 ' text popup help, same as WinHelp HELP_CONTEXTMENU
        Const HH_TP_HELP_WM_HELP& = 17 ' text popup help, same as WinHelp HELP_WM_HELP

    ''' <summary>
    ''' A Declare without a charset modifier marshals strings as ANSI, which matches the HtmlHelpA
    ''' entry point.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

#End Region 

    'Declarações - locais
	Dim repos As Boolean
    ''' <summary>
    ''' Starts False and flips on every cmdDetalhes click, but FilterQdcData reads the button
    ''' caption, not this flag.
    ''' </summary>
    Dim bDetalhe As Boolean

    Dim LibraryConnection As LibraryConnection
    ''' <summary>
    ''' FilterQdcData picks the compact column set whenever the caption contains "+", so
    ''' txtMaisDetalhes must keep the "+" and txtMenosDetalhes must not contain one.
    ''' </summary>
    Dim txtMaisDetalhes As String = "+ Detalhes"
    Dim txtMenosDetalhes As String = "- Detalhes"
    ''' <summary>
    ''' Rebuilt on each FilterQdcData call: tabAeleCir2 feeds tdgComp and tabAeleCir4 feeds
    ''' tdgQuadros.
    ''' </summary>
    Dim tabAeleCir2 As New DataTable
    Dim tabAeleCir As New DataTable
    Dim tabAeleCir4 As New DataTable

    Dim LibraryComponent As LibraryComponent

    Private Sub lstQuadro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstQuadro.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Setting lstQuadro.SelectedIndex in frmView_Load lands here, so the grids fill as soon as the
    ''' form loads; each later pick in the list refreshes them.
    ''' </summary>
    Private Sub lstQuadro_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstQuadro.SelectedValueChanged
        Call FilterQdcData()
    End Sub
    ''' <summary>
    ''' Caption and flag change together: with bDetalhe True the caption goes to "+ Detalhes" and
    ''' the grids reload in compact form; otherwise it goes to "- Detalhes" and they reload with all
    ''' nineteen columns.
    ''' </summary>
    Private Sub cmdDetalhes_Click(sender As Object, e As System.EventArgs) Handles cmdDetalhes.Click

        If bDetalhe = True Then
            Me.cmdDetalhes.Text = txtMaisDetalhes
            bDetalhe = False
        Else
            Me.cmdDetalhes.Text = txtMenosDetalhes
            bDetalhe = True
        End If

        Call FilterQdcData()

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Application_Library.Conn is shared with the rest of the application, so it is closed
        ' only if it exists and is open; Dispose then raises frmView_Disposed.
        If Not Application_Library.Conn Is Nothing Then
            If Application_Library.Conn.State = ConnectionState.Open Then Application_Library.Conn.Close()
        End If
        Call Me.Dispose(True)
    End Sub
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'NECESSÁRIO PARA CHAMAR O AVG -----S/RESTRIÇÕES------'
		On Error GoTo AVGERR_BTNHELP
        Dim sCaminho As String
        Dim FSO As New Scripting.FileSystemObject
		sCaminho = GALRAVAN_Library.GetAppInstall & "APWR.CHM"
		If FSO.FileExists(sCaminho) Then
            Call APWR_HELP.HelpMe(HH_DISPLAY_TOPIC,sCaminho, Nothing)
		End If
        FSO = Nothing
		Exit Sub
AVGERR_BTNHELP:
		Resume Next
	End Sub
	Private Sub frmView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
		Call APWR_Library.APWR_FreeResourceMessage
	End Sub
    Private Sub frmView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim da As OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim dt_cir As DataTable


        Try

            dt = New DataTable
            dt_cir = New DataTable

            ' Both helpers are created only when not yet set.
            If LibraryConnection Is Nothing Then
                LibraryConnection = New Galravan.Library.Db.LibraryConnection

            End If

            If LibraryComponent Is Nothing Then
                LibraryComponent = New Galravan.Library.Component.LibraryComponent
            End If

            'retorna a conexção 
            With LibraryConnection
                ' The connection returned here is stored globally, so FilterQdcData and
                ' btnClose_Click work on this same connection.
                .TypeDb = "APOWER" 'banco de dados da aplicação
                'criar conexão com o banco de dados da aplicação
                Application_Library.Conn = .Galravan_OpenConnectionDB
            End With
            'carrega usando DATAADAPTER an com o banco do APOWER.mdb 
            da = New OleDb.OleDbDataAdapter("SELECT * FROM TactualProject", Application_Library.Conn)
            da.Fill(dt)
            ' Only the first TactualProject row counts as the current project; with no rows,
            ' IdTactual keeps whatever value it already had.
            If dt.Rows.Count > 0 Then Application_Library.IdTactual = dt.Rows(0).Item("Id").ToString
            da = Nothing 'destroi o objeto 
            ' The project Id is joined into the query text without quotes; if IdTactual is empty
            ' the statement ends at "ID = ", Fill throws and the Catch reports it. DISTINCT makes
            ' each panel code appear once.
            da = New OleDb.OleDbDataAdapter("SELECT DISTINCT CIRQDC FROM AELECIR WHERE ID = " & Application_Library.IdTactual & "", Application_Library.Conn)
            da.Fill(dt_cir) : da = Nothing 'destroi o objeto 

            ' CirQdc serves as both display and value member; when the project has no panels the
            ' list stays empty, nothing is selected and the grids are not loaded.
            If dt_cir.Rows.Count > 0 Then LibraryComponent.FillListBox(Me.lstQuadro, dt_cir, "CirQdc", "CirQdc", False)
            If Me.lstQuadro.Items.Count > 0 Then Me.lstQuadro.SelectedIndex = 0
            'VARIAVEIS GLOBAIS
            Application_Library.sDBPathName = APWR_Library.APWR_sGetDataBaseDirectory & "APower.mdb"

        Catch ex As Exception
            Call GALRAVAN_Library.GALRAVAN_ShowError(Err, "3154", True)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads both grids for the panel code in lstQuadro.Text. It returns True on success or on a
    ''' skipped call, and False after showing the error in a message box. Both queries share one
    ''' column list, so a column index means the same column in both grids.
    ''' </summary>
    Function FilterQdcData()
     
        ' Skips while no panel is selected, or while the list's text is the row type name rather
        ' than a panel code, as it can be while the list is being bound.
        If (Me.lstQuadro.Text.ToString = "") Or (Me.lstQuadro.Text = "System.Data.DataRowView") Then Return True
        Dim Resp As Short = 2
        'Possibilita o usuário cancelar os dados alterados ou salvar os dados alterados
        Dim strSelect As String = ""

        Dim da As OleDb.OleDbDataAdapter

        Try
            ' Both grids are unbound before their tables are replaced, so neither keeps showing
            ' old rows if a query below fails.
            Me.tdgComp.DataSource = Nothing
            Me.tdgQuadros.DataSource = Nothing
            tabAeleCir2 = Nothing
            tabAeleCir2 = New DataTable
            ' Caption "+ Detalhes" means details are hidden: only Circuito, Potência, Potência
            ' (VA) and Tensão come back, at indexes 0 to 3. Otherwise nineteen columns come back,
            ' from 0 Circuito to 18 Fase C.
            If Me.cmdDetalhes.Text.Contains("+") Then
                strSelect = "Select CirCod as Circuito, CirPotW as Potência, CirPotVa as [Potência (VA)], CirTen as Tensão from QryAELECIR where CIRQDC = ? order by CIRQDC, CIRCOD"
            Else
                strSelect = "Select CirCod as Circuito, CirDesc as Descrição, CirPotW as Potência, CirPotVa as [Potência (VA)], CirFP as [Fator de potência], CirFd as [Fator de demanda], CirDem as [Demanda (VA)], CirTen as Tensão, CirIp as [Corrente - Ip(A)],CirnFa as [Número de fases], CirFas as [Fase (mm²)], Cirnne as [Número de neutros], Cirneu as [Neutro (mm²)], Cirnte as [Número de terras], CirTer as [Terra (mm²)], CirProt as Proteção, CirFa as [Fase A], CirFb as [Fase B], CirFc as [Fase C] from QryAELECIR where CIRQDC = ? order by CIRQDC, CIRCOD"
            End If
            tabAeleCir2 = Nothing
            tabAeleCir2 = New DataTable

            da = New OleDb.OleDbDataAdapter(strSelect, Application_Library.Conn)
            ' OleDb parameters are positional, so the single ? takes the selected panel code.
            da.SelectCommand.Parameters.AddWithValue("?", Me.lstQuadro.Text)
            da.Fill(tabAeleCir2) : da = Nothing 'destroi o objeto 
            Me.tdgComp.DataSource = tabAeleCir2

            If Me.cmdDetalhes.Text.Contains("+") Then
                ' Summed circuits: rows whose panel is listed in QryAELESOMA under a CIRSOMA equal
                ' to the selected panel and whose circuit code equals Application_Library.CirSoma.
                strSelect = "Select CirCod as Circuito, CirPotW as Potência, CirPotVa as [Potência (VA)], CirTen as Tensão from QryAELECIR where CIRQDC in (Select CIRQDC from QryAELESOMA where CIRSOMA = ?) AND CIRCOD = ?"
            Else
                strSelect = "Select CirCod as Circuito, CirDesc as Descrição, CirPotW as Potência, CirPotVa as [Potência (VA)], CirFP as [Fator de potência], CirFd as [Fator de demanda], CirDem as [Demanda (VA)], CirTen as Tensão, CirIp as [Corrente - Ip(A)],CirnFa as [Número de fases], CirFas as [Fase (mm²)], Cirnne as [Número de neutros], Cirneu as [Neutro (mm²)], Cirnte as [Número de terras], CirTer as [Terra (mm²)], CirProt as Proteção, CirFa as [Fase A], CirFb as [Fase B], CirFc as [Fase C] from QryAELECIR where CIRQDC in (Select CIRQDC from QryAELESOMA where CIRSOMA = ?) AND CIRCOD = ?"
            End If

            tabAeleCir4 = Nothing
            tabAeleCir4 = New DataTable
            da = New OleDb.OleDbDataAdapter(strSelect, Application_Library.Conn)
            ' The two ? are filled in order: first CIRSOMA with the panel code, then CIRCOD with
            ' CirSoma, or an empty string when CirSoma is Nothing. Swapping these two lines would
            ' swap the filters.
            da.SelectCommand.Parameters.AddWithValue("?", Me.lstQuadro.Text)
            da.SelectCommand.Parameters.AddWithValue("?", If(Application_Library.CirSoma, ""))
            da.Fill(tabAeleCir4) : da = Nothing 'destroi o objeto 
            Me.tdgQuadros.DataSource = tabAeleCir4

            ' Only one grid is visible: tdgQuadros when the summed query found rows, otherwise
            ' tdgComp, even if tdgComp is empty.
            If tabAeleCir4.Rows.Count > 0 Then
                Me.tdgQuadros.Visible = True
                Me.tdgComp.Visible = False
            Else
                Me.tdgQuadros.Visible = False
                Me.tdgComp.Visible = True
            End If
            ' Both grids are formatted whether shown or not, with the format string from the
            ' FormatoDouble setting.
            Dim strFormatNumber As String = My.Settings.FormatoDouble

            If Me.cmdDetalhes.Text.Contains("+") Then

                'Potência
                With Me.tdgComp
                    ' In the compact set, indexes 1 and 2 are Potência and Potência (VA); Circuito
                    ' and Tensão keep their default format.
                    .Columns(1).DefaultCellStyle.Format = strFormatNumber
                    .Columns(1).ValueType = GetType(Double)
                    .Columns(2).DefaultCellStyle.Format = strFormatNumber
                    .Columns(2).ValueType = GetType(Double)
                End With
                'Soma total
                With Me.tdgQuadros
                    .Columns(1).DefaultCellStyle.Format = strFormatNumber
                    .Columns(1).ValueType = GetType(Double)
                    .Columns(2).DefaultCellStyle.Format = strFormatNumber
                    .Columns(2).ValueType = GetType(Double)
                End With
            Else
                'Circuito
                With Me.tdgComp
                    ' Full set: 2 Potência, 3 Potência (VA), 4 Fator de potência, 6 Demanda (VA),
                    ' 8 Corrente - Ip(A) and 16 to 18 Fase A to Fase C. Index 5, the counts, the
                    ' sizes and Proteção keep their default format.
                    .Columns(2).DefaultCellStyle.Format = strFormatNumber
                    .Columns(2).ValueType = GetType(Double)

                    .Columns(3).DefaultCellStyle.Format = strFormatNumber
                    .Columns(3).ValueType = GetType(Double)

                    .Columns(4).DefaultCellStyle.Format = strFormatNumber
                    .Columns(4).ValueType = GetType(Double)

                    .Columns(6).DefaultCellStyle.Format = strFormatNumber
                    .Columns(6).ValueType = GetType(Double)

                    .Columns(8).DefaultCellStyle.Format = strFormatNumber
                    .Columns(8).ValueType = GetType(Double)

                    .Columns(16).DefaultCellStyle.Format = strFormatNumber
                    .Columns(16).ValueType = GetType(Double)

                    .Columns(17).DefaultCellStyle.Format = strFormatNumber
                    .Columns(17).ValueType = GetType(Double)

                    .Columns(18).DefaultCellStyle.Format = strFormatNumber
                    .Columns(18).ValueType = GetType(Double)

                End With

                'Demanda
                With Me.tdgQuadros
                    ' The indexes match tdgComp because both queries return the same column list.
                    .Columns(2).DefaultCellStyle.Format = strFormatNumber
                    .Columns(2).ValueType = GetType(Double)

                    .Columns(3).DefaultCellStyle.Format = strFormatNumber
                    .Columns(3).ValueType = GetType(Double)

                    .Columns(4).DefaultCellStyle.Format = strFormatNumber
                    .Columns(4).ValueType = GetType(Double)

                    .Columns(6).DefaultCellStyle.Format = strFormatNumber
                    .Columns(6).ValueType = GetType(Double)

                    .Columns(8).DefaultCellStyle.Format = strFormatNumber
                    .Columns(8).ValueType = GetType(Double)

                    .Columns(16).DefaultCellStyle.Format = strFormatNumber
                    .Columns(16).ValueType = GetType(Double)

                    .Columns(17).DefaultCellStyle.Format = strFormatNumber
                    .Columns(17).ValueType = GetType(Double)

                    .Columns(18).DefaultCellStyle.Format = strFormatNumber
                    .Columns(18).ValueType = GetType(Double)

                End With
            End If

            Return True

        Catch ex As Exception
            ' Any failure above, from a query or from a column index the grid does not have, ends
            ' here with the message and False.
            MsgBox("Ocorrencia de erro - Visualizacao de quadros - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function
End Class
