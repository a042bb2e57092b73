' Runs a camera lens form inside an AutoCAD document. Camera entries passed in through ArrayObject
' fill a combo box, and each camera's lens data is read from, inserted into, updated in and
' deleted from the ApwrLente table over an OLE DB connection opened in Load. DtApwrLente keeps the
' current project's rows in memory and is refilled after every save or delete, so lookups, new
' ids, the query grid and printing all read from it. CalculaLente turns distance, object size and
' the chosen sensor option into focal size, opening angle and a suggested lens. The project's last
' typed values are restored from ATELDADOS on load, and the selected camera can be zoomed to by
' its drawing handle.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Data.OleDb

Friend Class frmVisao

    ''' <summary>
    ''' Win32 HTML Help entry point (ANSI variant) from hhctrl.ocx, used to open the help file.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    ''' <summary>
    ''' Command codes passed as the uCommand argument of HtmlHelp.
    ''' </summary>
    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_SET_WIN_TYPE As Integer = 4
    Private Const HH_GET_WIN_TYPE As Integer = 5
    Private Const HH_GET_WIN_HANDLE As Integer = 6
    Private Const HH_DISPLAY_TEXT_POPUP As Integer = &HE 'display string resource id or text in a popup window
    Private Const HH_HELP_CONTEXT As Integer = &HF 'display mapped numeric value in dwData
    Private Const HH_TP_HELP_CONTEXTMENU As Integer = &H10 'text popup help, same as WinHelp HELP_CONTEXTMENU
    Private Const HH_TP_HELP_WM_HELP As Integer = &H11 'text popup help, same as WinHelp HELP_WM_HELP

    ''' <summary>
    ''' Array of strings, one per camera, each split on "|": field 0 is written to DES_OBJECTID,
    ''' field 1 to DES_HANDLE, field 2 to DES_NAMEBLOCK and field 3 is the combo key and default
    ''' description. Nothing means no cameras were found, and the form then works on a single row
    ''' with an empty handle.
    ''' </summary>
    Private mVar_ArrayObject As Object
    ''' <summary>
    ''' Drawing document used by ZoomObject for its editor, database and transactions, so it must be
    ''' set before the zoom button is used.
    ''' </summary>
    Private mVar_CadApplication As Document
	''' <summary>
	''' Opened in Load and disposed in the Disposed handler; every ApwrLente command runs on it.
	''' </summary>
	Private ApwrConn_ As OleDbConnection
	''' <summary>
	''' Project id read from the config file in Load; it filters every ApwrLente refill and is
	''' written as the Id column of new rows.
	''' </summary>
	Private IdTactual As Integer
	Private DES_DWG As String
	''' <summary>
	''' In-memory copy of the ApwrLente rows whose Id equals IdTactual. It is rebuilt as a new table
	''' after each save and delete, so references to the old instance go stale.
	''' </summary>
	Private DtApwrLente As New System.Data.DataTable
	Private Id_LenteDefault As Short


	''' <summary>Guarda o objeto aplicação passado como parâmetro.</summary>
	''' <value>Document</value>
	''' <returns>Document</returns>
	''' <remarks></remarks>
	Public Property CadApplication() As Document
		Get
			Return mVar_CadApplication
		End Get
		Set(ByVal value As Document)
			mVar_CadApplication = value
		End Set
	End Property

	''' <summary>Objeto que guarda o ObjectId de todos os Blocks de câmeras encontrados em uma coleção.</summary>
	''' <value>Object</value>
	''' <returns>Object</returns>
	''' <remarks></remarks>
	Public Property ArrayObject() As Object
		Get
			Return mVar_ArrayObject
		End Get
		Set(ByVal value As Object)
			mVar_ArrayObject = value
		End Set
	End Property

	''' <summary>Fecha a consulta efetuada na grid</summary>
	''' <remarks></remarks>
	Private Sub btnCloseConsult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseConsult.Click
		pnlConsult.Visible = False
	End Sub

	''' <summary>Consulta todas as câmeras cadastradas do projeto</summary>
	''' <remarks></remarks>
	Private Sub btnConsult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsult.Click
		' Toggles the panel and queries only when it becomes visible, so each opening shows fresh
		' data from DtApwrLente.
		pnlConsult.Visible = Not (pnlConsult.Visible)
		If pnlConsult.Visible Then
			Call GetAllCam_Project()
		End If
	End Sub

	''' <summary>Cria um novo registro</summary>
	''' <remarks></remarks>
	Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
		' Clearing txtId_Lente as well makes the next SaveRegister take the insert path.
		Call ClearField()
		Text1.Focus()
	End Sub

	''' <summary>Exclui o registro selecionado</summary>
	''' <remarks></remarks>
	Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		Call DeleteRegister()
	End Sub

	''' <summary>Salva o registro selecionado</summary>
	''' <remarks></remarks>
	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		Call SaveRegister()
	End Sub

	''' <summary>Botão fecha o formulário</summary>
	''' <param name="sender">Qualquer objeto</param>
	''' <param name="e">Um parâmetro de evento</param>
	''' <remarks></remarks>
	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		On Error GoTo ErrLabel

		' Shared flags are set before Dispose so that whatever waits on this form sees the close
		' state.
		giReturnDoModal_Class = 0
		gbReadyToClose = True
		Me.Dispose(True)
		Exit Sub

ErrLabel:
		Call GALRAVAN_ShowError(Err, "4053", False)
	End Sub

	''' <summary>Inicia o processo de impressão das informações do projeto</summary>
	''' <param name="sender">Qualquer objeto</param>
	''' <param name="e">Uma variável de evento</param>
	''' <remarks></remarks>
	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		Dim frmImp As frmImp

		On Error GoTo ErrLabel

		frmImp = New frmImp

		With frmImp
			' The printing form gets the in-memory rows as they are now, so unsaved edits to the
			' text boxes are not included.
			.DataSource = DtApwrLente
			.DwgName = DES_DWG

			' OnlyInfoProject is the inverse of rdoAll.
			If rdoAll.Checked = True Then
				.OnlyInfoProject = False
			Else
				.OnlyInfoProject = True
			End If

			.TopMost = True
			.ShowDialog()
		End With

		frmImp = Nothing

		Exit Sub

ErrLabel:
		Call GALRAVAN_ShowError(Err, "4055", False)
	End Sub

	Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
		Call CalculaLente()
	End Sub

	''' <summary>Chama a ajuda</summary>
	''' <param name="sender">Qualquer objeto</param>
	''' <param name="e">Uma variável de evento</param>
	''' <remarks></remarks>
	Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
		Call CallHelp()
	End Sub

	''' <summary>Efetua o zoom no entidade selecionada na combobox seguindo o handle da entidade</summary>
	''' <param name="sender">Qualquer objeto</param>
	''' <param name="e">Uma variável de evento</param>
	''' <remarks></remarks>
	Private Sub btnVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizar.Click
		Dim idxCmb As Short
		Dim Handle As Object
		Dim Layer As String

		Handle = Nothing
		Layer = ""

		' Load disables this button when no cameras were passed, so this code runs only while the
		' combo is bound to the camera dictionary.
		If cboCamera.SelectedValue.ToString = "" Then
			MsgBox("Selecione um objeto (Câmera) válido primeiro !", vbInformation, "Objeto inválido")
			cboCamera.Focus()
			Exit Sub
		Else
			idxCmb = cboCamera.SelectedIndex
			' The selected index is used directly as an index into ArrayObject, so the combo's
			' order must match the array's order.
			Layer = mVar_ArrayObject(idxCmb).ToString.Split("|")(1)
			Handle = mVar_ArrayObject(idxCmb).ToString.Split("|")(0).ToString.Replace("(", "").Replace(")", "")
		End If

		' ZoomObject receives field 1 of the entry, the same field SaveRegister stores as
		' DES_HANDLE and that ObjectFromHandle parses as a hexadecimal handle.
		Call ZoomObject(Layer)
	End Sub

	''' <summary>Quando troca a opção da lente</summary>
	''' <param name="sender">Qualquer objeto</param>
	''' <param name="e">Uma variável de evento</param>
	''' <remarks></remarks>
	Private Sub cboCamera_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCamera.SelectedIndexChanged

	End Sub

	''' <summary>Quando muda o valor selecionada na comboBox de câmeras, recupera seus dados se houver</summary>
	''' <param name="sender">Qualquer objeto</param>
	''' <param name="e">Uma variável de evento.</param>
	''' <remarks></remarks>
	Private Sub cboCamera_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCamera.SelectedValueChanged
		Call GetFieldLente()
	End Sub

	''' <summary>Função executada quando a janela fica ativa.</summary>
	''' <param name="eventSender">Objeto que está chamando o evento</param>
	''' <param name="eventArgs">Uma variável de evento.</param>
	''' <remarks></remarks>
    Private Sub frmVisao_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        On Error GoTo ErrLabel

        ' Captions are reloaded from the resource table every time the form is activated, not only
        ' once on load.
        Label2.Text = APWR_sGetMsgRsc("14922")
        Label3.Text = APWR_sGetMsgRsc("14923")
        Label4.Text = APWR_sGetMsgRsc("14924")
        Label5.Text = APWR_sGetMsgRsc("14925")
        Label6.Text = APWR_sGetMsgRsc("14926")

        Label12.Text = APWR_sGetMsgRsc("14938")
        Label16.Text = APWR_sGetMsgRsc("14937")
        Label17.Text = APWR_sGetMsgRsc("14938")

        Frame1.Text = APWR_sGetMsgRsc("14927")
        Option6.Text = APWR_sGetMsgRsc("14928")
        Option7.Text = APWR_sGetMsgRsc("14929")

        Me.Text = APWR_sGetMsgRsc("14936")

		Exit Sub

ErrLabel:
		Call GALRAVAN_ShowError(Err, "4060", False)
	End Sub

	Private Sub frmVisao_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
		' Disposing the OLE DB connection also closes it.
		If ApwrConn_ IsNot Nothing Then ApwrConn_.Dispose()
	End Sub

	''' <summary>Carrega o formulário, as câmeras do desenho e os dados da visão.</summary>
	''' <param name="eventSender">Objeto que está chamando o evento</param>
	''' <param name="eventArgs">Uma variável de evento.</param>
	''' <remarks></remarks>
	Private Sub frmVisao_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim da As OleDbDataAdapter
		Dim Layer As String
		Dim Quadra As String
		Dim bHandle As Object

		Dim Des_Camera As String
		Dim dict As Scripting.Dictionary
		Dim item As String

		On Error GoTo ErrLabel

		Option2.Checked = True
		Option7.Checked = True


		' When Initialize fails, the form is disposed before any configuration is read or any
		' connection is opened.
		If Not (Initialize()) Then
			Me.Dispose(True)
			Return
		End If

		'Busca a sequência do id do projeto aberto
		IdTactual = Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & "Dratevio.cfg")
		DES_DWG = Galravan_GetCfg("AppData", "AENGEDWG", GetAppInstall() & "Dratevio.cfg")

		' The library object only hands back an open connection for the "APOWER_" database type
		' and is then released.
		Dim LibConn As New Galravan.Library.Db.LibraryConnection

		With LibConn
			.TypeDb = "APOWER_"
			ApwrConn_ = .Galravan_OpenConnectionDB()
		End With

		LibConn = Nothing

		' Only rows for the current project are loaded, so MaxIdLente and every Select filter
		' later in the code see only this project.
		da = New OleDbDataAdapter("Select * From ApwrLente Where Id = " & IdTactual, ApwrConn_)
		da.Fill(DtApwrLente)

		Layer = ""
		Quadra = ""
		bHandle = ""
		Des_Camera = "Não foram encontradas câmeras no desenho. Verifique por favor !"

		' Each entry becomes one dictionary pair: key is field 3 (shown in the combo), value is
		' field 0.
		If Not (mVar_ArrayObject Is Nothing) Then
			dict = New Scripting.Dictionary
			For Each item In mVar_ArrayObject
				Layer = item.ToString.Split("|")(3)
				Quadra = item.ToString.Split("|")(1)
				bHandle = item.ToString.Split("|")(0)

			' Dictionary.Add raises on a repeated field-3 value, which jumps to ErrLabel and skips
			' the rest of Load, including the ATELDADOS read.
			dict.Add(Layer.ToString, bHandle)
			Next

			' Binding through a BindingSource with DisplayMember "Key" shows the field-3 text for
			' each camera.
			cboCamera.DataSource = New BindingSource(dict, Nothing)
			cboCamera.DisplayMember = "Key"
		Else
			' With no cameras, a single message entry is added and the combo and zoom button are
			' disabled. GetFieldLente then looks up the project row stored with an empty
			' DES_HANDLE.
			cboCamera.Items.Add(Des_Camera)
			cboCamera.Text = Des_Camera
			cboCamera.Enabled = False
			btnVisualizar.Enabled = False
			Call GetFieldLente()
		End If

		da = Nothing

		' Reads the project's last-used inputs from ATELDADOS through the shared Conn and IDProj,
		' which are separate from ApwrConn_ and IdTactual.
		da = New OleDbDataAdapter("select ID,DF,CCCD,TAMOBJ,VPOS from ATELDADOS WHERE id = ?", Conn)
		da.SelectCommand.Parameters.AddWithValue("?", IDProj)
		da.Fill(TabDadosVisao)

		' Restoring those inputs ends with CalculaLente, so the calculated fields are filled as
		' soon as the form opens.
		Call BuscaDadosVisao()

		Exit Sub

ErrLabel:
		Call GALRAVAN_ShowError(Err, "4056", False)
	End Sub

	''' <summary>Cada vez que altera o texto no textBox 1.</summary>
	''' <param name="sender">Objeto que está chamando o evento</param>
	''' <param name="e">Uma variável de evento.</param>
	''' <remarks></remarks>
	Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
		ConfiguraTxt_ValorValido(Text1, True, True, 0D, True)
	End Sub

	''' <summary>Cada vez que altera o texto no textBox 2.</summary>
	''' <param name="sender">Objeto que está chamando o evento</param>
	''' <param name="e">Uma variável de evento.</param>
	''' <remarks></remarks>
	Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
		ConfiguraTxt_ValorValido(Text2, True, True, 0D, True)
	End Sub

	''' <summary>Cada vez que altera o texto no textBox 3.</summary>
	''' <param name="sender">Objeto que está chamando o evento</param>
	''' <param name="e">Uma variável de evento.</param>
	''' <remarks></remarks>
    Private Sub Text3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text3.TextChanged
        ConfiguraTxt_ValorValido(Text3, True, True, 0D, True)
    End Sub

	Private Sub Text5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text5.TextChanged

	End Sub

	''' <summary>Qiando clica em uma célula da grid</summary>
	''' <remarks></remarks>
	Private Sub gridConsulta_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridConsulta.CellContentClick

	End Sub

	''' <summary>Edição de célula da grid (editado o conteúdo da célula)</summary>
	''' <remarks></remarks>
	Private Sub gridConsulta_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridConsulta.CellEndEdit
		Dim DesCam As String = ""
		Dim OleCmdCamField As OleDbCommand
		Dim RowAux As DataRow
		Dim sUpdate As String

		' Only column 1, the description, is written back; the grid's column 0 holds the hidden
		' Id_Lente used as the key.
		If e.ColumnIndex = 1 Then
			With gridConsulta
				DesCam = .CurrentCell.Value

				If DesCam = "" Then
					MsgBox("Informe a descrição da câmera para que os dados possam ser atualizados !", vbInformation, "Campo inválido")
					Exit Sub
				End If

				' Positional "?" parameters bind in the order they are added: description first,
				' then Id_Lente.
				sUpdate = "Update ApwrLente Set DES_DESCRICAOBLOCK = ?"
                sUpdate += " Where Id_Lente = ?"

				' Column 0 is hidden in GetAllCam_Project but still carries the row's Id_Lente.
				Dim IdLenteCell As Object = .CurrentRow.Cells(0).Value

				OleCmdCamField = New OleDbCommand
				With OleCmdCamField
					.CommandText = sUpdate
					.CommandType = CommandType.Text
					.Connection = ApwrConn_
					.Parameters.AddWithValue("?", DesCam)
					.Parameters.AddWithValue("?", IdLenteCell)
					.ExecuteNonQuery()
				End With

                ' The database change is mirrored in the in-memory row so later saves, prints and
                ' grid refreshes see the new description without a reload. Indexing with (0)
                ' assumes the Id_Lente is present in DtApwrLente.
                RowAux = DtApwrLente.Select("Id_Lente = " & .CurrentRow.Cells(0).Value)(0)
				RowAux.BeginEdit()
				RowAux("DES_DESCRICAOBLOCK") = DesCam
				RowAux.EndEdit()
			End With
		End If
	End Sub

	''' <summary>Exclui o registro atualmente selecionado</summary>
	''' <returns>Object</returns>
	''' <remarks></remarks>
	Public Function DeleteRegister() As Object
		Dim OleCmdCamField As OleDbCommand
		Dim da As OleDbDataAdapter

		Try
			' txtId_Lente is filled only by GetFieldLente when the selected camera has a saved
			' row, so an empty box means there is nothing to delete.
			If txtId_Lente.Text = "" Then
				MsgBox("Informe um registro válido primeiro (Selecione um objeto que tenha sido salvo seus dados anteriormente) !", vbInformation, "Registro inválido")
				cboCamera.Focus()
				Return False
			End If

			' Returns False both when the user declines and on validation failure; True only after
			' the delete and the reload.
			If MsgBox("Deseja realmente excluir os dados salvos do objeto " & cboCamera.SelectedValue & "? ", vbYesNo, "Excluir registro") = vbNo Then
				Return False
			End If

			OleCmdCamField = New OleDbCommand
			With OleCmdCamField
				' Deletes by primary key, so only the one row shown in the form is removed.
				.CommandText = "Delete From ApwrLente Where Id_Lente = ?"
				.CommandType = CommandType.Text
				.Connection = ApwrConn_
				.Parameters.AddWithValue("?", CInt(txtId_Lente.Text))
				.ExecuteNonQuery()
			End With

			' Clearing first empties txtId_Lente, so a following save inserts a new row instead of
			' updating the deleted one.
			Call ClearField()

			' The table is replaced rather than refilled, so the deleted row does not linger in
			' memory.
			da = New OleDbDataAdapter("Select * From ApwrLente Where Id = " & IdTactual, ApwrConn_)
			DtApwrLente = Nothing
			DtApwrLente = New System.Data.DataTable
			da.Fill(DtApwrLente)

			da = Nothing

			Text1.Focus()

			Return True
		Catch ex As Exception
			MsgBox("Falha ao excluir dados - " & ex.Message, vbInformation, "Falha ao excluir")
			Return False
		End Try
	End Function

	''' <summary>Salva os dados que foram informados pelo usuário</summary>
	''' <returns>Object</returns>
	''' <remarks></remarks>
	Public Function SaveRegister() As Object
		Dim OleCmdCamField As OleDbCommand
		Dim da As OleDbDataAdapter
		Dim Layer As String
		Dim handle As String
		Dim Quadra As String
		Dim Tobj As Double
		Dim Tampreco As Double
		Dim Eng As Decimal
		Dim MaisSig As String
		Dim Tamfoc As Double
		Dim Tamsen As Double
		Dim sInsert As String
		Dim sUpdate As String
		Dim BlockName As String
		Dim Des_DescricaoBlock As String
		Dim ListVisao As String
		Dim idx As Short
		Dim strConfigIni As String

		Try
			If Not (ValidateField()) Then
				Return False
			End If

			' When no id is known, an existing project row with an empty DES_HANDLE is reused, so
			' the no-camera case keeps updating one row instead of inserting duplicates.
			If txtId_Lente.Text = "" Or txtId_Lente.Text = "0" Then
				If DtApwrLente.Select("Id = " & IdTactual & " And Des_Handle = ''").Length > 0 Then
					txtId_Lente.Text = DtApwrLente.Select("Id = " & IdTactual & " And Des_Handle = ''")(0)("Id_Lente").ToString
				End If
			End If

			' "0" is the marker for the insert path checked when building the command below.
			If txtId_Lente.Text = "" Then
				txtId_Lente.Text = "0"
			End If

			If MsgBox("Deseja salvar os dados relacionados ao objeto selecionado acima ?", vbYesNo, "Salvar dados") = vbNo Then
				Return False
			End If

			' Default sensor code, matching Option2; overwritten below by whichever option is
			' checked.
			ListVisao = "3"

			' Without cameras, handle, object id, block name and description are saved empty,
			' which is what the empty-handle lookup above and in GetFieldLente relies on.
			If mVar_ArrayObject Is Nothing Then
				Layer = ""
				handle = ""
				Quadra = ""
				Des_DescricaoBlock = ""
				BlockName = ""
			Else
				idx = 0
				idx = cboCamera.SelectedIndex

				' Field 1 goes into the first parameter (DES_HANDLE) and field 0 into the second
				' (DES_OBJECTID); commas in fields 2 and 3 are turned into dots.
				Layer = mVar_ArrayObject(idx).ToString.Split("|")(1)
				handle = mVar_ArrayObject(idx).ToString.Split("|")(0)
				Quadra = ""
				Des_DescricaoBlock = mVar_ArrayObject(idx).ToString.Split("|")(3).Replace(",", ".")
				BlockName = mVar_ArrayObject(idx).ToString.Split("|")(2).Replace(",", ".")
			End If

			' Both values passed ValidateField, so the conversions succeed under the current
			' culture; for example "12,5" becomes 12.5 when the culture uses a decimal comma.
			Tampreco = CDbl(Text1.Text)
			Tobj = CDbl(Text2.Text)

			' Sensor codes stored in IDT_CCD: Option5→1, Option1→2, Option2→3, Option3→4,
			' Option4→5. GetFieldLente maps them back the same way.
			If Option1.Checked Then
				ListVisao = "2"
			ElseIf Option2.Checked Then
				ListVisao = "3"
			ElseIf Option3.Checked Then
				ListVisao = "4"
			ElseIf Option4.Checked Then
				ListVisao = "5"
			ElseIf Option5.Checked Then
				ListVisao = "1"
			End If

			' IDT_MAISSIG stores "H" for Option7 and "V" otherwise; GetFieldLente sets Option7 on
			' "H" and Option6 on anything else.
			If Option7.Checked Then
				MaisSig = "H"
			Else
				MaisSig = "V"
			End If

			' A leading "0" turns an empty box into 0 and leaves a number's value unchanged, for
			' example "0" & "8,75" gives 8.75. Text4 is not checked by ValidateField, so this is
			' what keeps an empty Text4 from failing.
			Tamfoc = CDbl("0" & Text3.Text)
			Eng = CDec("0" & Text4.Text)
			Tamsen = CDbl("0" & Text5.Text)

			' Used as the description whenever field 3 is blank or no camera was passed.
			strConfigIni = Galravan_GetCfg("CampoVisao", "DescricaoCam", GetAppInstall() & "Iniapp.ini")

			If Des_DescricaoBlock.Trim.ToString = "" Then
				Des_DescricaoBlock = strConfigIni
			End If

			' The id, project id and all numbers are spliced in as literals with commas turned
			' into dots for the SQL decimal separator; the six text columns go through "?"
			' parameters. The new id is MaxIdLente, computed from the in-memory rows.
			sInsert = "Insert Into ApwrLente Values(" & MaxIdLente() & ", " & IdTactual & ", ?, " & _
			"?, ?, " & _
            Tampreco.ToString().Replace(",", ".") & ", " & Tobj.ToString().Replace(",", ".") & ", " & _
            "'" & ListVisao & "', '" & MaisSig & "', " & _
			Tamfoc.ToString().Replace(",", ".") & ", " & Eng.ToString().Replace(",", ".") & ", " & _
			Tamsen.ToString().Replace(",", ".") & ", ?, ?, ?)"

			' The update has the same six text parameters in the same order plus Id_Lente last, so
			' a single parameter list serves both statements.
			sUpdate = "Update ApwrLente Set DES_HANDLE = ?, DES_OBJECTID = ?, DES_CODELE = ?, " & _
			"NUM_DFOCAL = " & Tampreco.ToString.Replace(",", ".") & ", NUM_TAM = " & Tobj.ToString.Replace(",", ".") & ", " & _
			"IDT_CCD = '" & ListVisao & "', IDT_MAISSIG = '" & MaisSig & "', NUM_TAMFOCAL = " & Tamfoc.ToString.Replace(",", ".") & ", " & _
			"NUM_ANG = " & Eng.ToString.Replace(",", ".") & ", NUM_LENTESUG = " & Tamsen.ToString.Replace(",", ".") & ", " & _
            "DES_NAMEBLOCK = ?, DES_DESCRICAOBLOCK = ?, DES_DWG = ?"

			sUpdate = sUpdate & " Where Id_Lente = ?"

			OleCmdCamField = New OleDbCommand
			With OleCmdCamField
				.CommandType = CommandType.Text
				.Connection = ApwrConn_
                ' "0" was set above when no id was found, so this chooses insert for new rows and
                ' update for rows loaded by GetFieldLente.
                If txtId_Lente.Text = "" Or txtId_Lente.Text = "0" Then
                    .CommandText = sInsert
                Else
                    .CommandText = sUpdate
                End If
				' OLE DB binds "?" by position, so this order must match the placeholders: handle,
				' object id, code, block name, description, drawing.
				.Parameters.AddWithValue("?", Layer)
				.Parameters.AddWithValue("?", handle)
				.Parameters.AddWithValue("?", Quadra)
				.Parameters.AddWithValue("?", BlockName)
				.Parameters.AddWithValue("?", If(Des_DescricaoBlock, ""))
				.Parameters.AddWithValue("?", If(DES_DWG, ""))
				' Only the update has the seventh placeholder for Id_Lente.
				If Not (txtId_Lente.Text = "" Or txtId_Lente.Text = "0") Then
					.Parameters.AddWithValue("?", CInt(txtId_Lente.Text))
				End If
				.ExecuteNonQuery()
			End With

			OleCmdCamField = Nothing

			' Rebuilding the table makes the new row visible to MaxIdLente and GetFieldLente.
			' txtId_Lente is left as it was, so after an insert it still reads "0" and saving
			' again inserts another row.
			da = New OleDbDataAdapter("Select * From ApwrLente Where Id = " & IdTactual, ApwrConn_)
			DtApwrLente = Nothing
			DtApwrLente = New System.Data.DataTable
			da.Fill(DtApwrLente)

			da = Nothing

			Return True
		Catch ex As Exception
			MsgBox("Falha ao gravar os dados do objeto(" & ex.Message & "). Verifique se todos os campos foram informados corretamente !", vbInformation, "Dados inválidos")
			Return False
		End Try
	End Function

	''' <summary>Limpa os textBox do Form</summary>
	''' <remarks></remarks>
	Private Sub ClearField()
		Text1.Text = ""
		Text2.Text = ""
		Text3.Text = ""
		Text4.Text = ""
		Text5.Text = ""
		txtId_Lente.Text = ""
	End Sub

	''' <summary>Valida o form</summary>
	''' <returns>Boolean</returns>
	''' <remarks></remarks>
	Public Function ValidateField() As Boolean
		' IsNumeric follows the current culture, so the same text may pass here and be read
		' differently by the SQL literals built in SaveRegister.
		If Not IsNumeric(Text1.Text) Then
			MsgBox("Informe uma distância focal válida primeiro !", vbInformation, "Campo inválido")
			Text1.Focus()
			Return False
		End If

		If Not IsNumeric(Text2.Text) Then
			MsgBox("Informe um tamanho válido do objeto primeiro !", vbInformation, "Campo inválido")
			Text2.Focus()
			Return False
		End If

		If Not IsNumeric(Text3.Text) Then
			MsgBox("Informe um tamanho focal válido primeiro !", vbInformation, "Campo inválido")
			Text3.Focus()
			Return False
		End If

		' Text4 is not validated here; SaveRegister prefixes it with "0" instead.
		If Not IsNumeric(Text5.Text) Then
			MsgBox("O valor do campo deve assumir valores numéricos válidos !", vbInformation, "Campo inválido")
			Text5.Focus()
			Return False
		End If

		Return True
	End Function

	''' <summary>Retorna o maior Id da Lente</summary>
	''' <returns>Integer</returns>
	''' <remarks></remarks>
	Public Function MaxIdLente() As Integer
		Dim Max As Integer

		' An empty or missing table yields 1, so the first row of a project gets Id_Lente 1.
		If DtApwrLente Is Nothing Then
			Return 1
		End If

		If DtApwrLente.Rows.Count <= 0 Then
			Return 1
		End If

		' Maximum over this project's loaded rows plus one; for rows with Id_Lente 3 and 7 the
		' next id is 8.
		Max = DtApwrLente.Compute("Max(Id_Lente)", "")
		Max = Max + 1

		Return Max
	End Function

	''' <summary>Qiando escolhe uma nova câmera, busca os dados relativo ao mesmo</summary>
	''' <returns>Object</returns>
	''' <remarks></remarks>
	Public Function GetFieldLente() As Object
		Dim Handle As String
		Dim RowAux As DataRow
		Dim sIdt_Ccd As String

		Try
			' Clearing first means a camera with no saved row shows empty boxes and an empty
			' txtId_Lente, so a save inserts.
			ClearField()

			If DtApwrLente Is Nothing Then
				Return False
			End If

			' The empty-text check applies only when the combo is enabled; in the no-camera state
			' the lookup goes on with an empty handle.
			If cboCamera.Enabled = True Then
				If cboCamera.Text = "" Then
					Return False
				End If
			End If

			Handle = ""
			If Not mVar_ArrayObject Is Nothing Then
				' Field 1 is matched against DES_HANDLE, the column SaveRegister fills from that
				' field.
				Handle = mVar_ArrayObject(cboCamera.SelectedIndex).ToString.Split("|")(1).ToString
			End If

			' The handle is quoted straight into the filter; with no match the function returns
			' False and the boxes stay cleared.
			If DtApwrLente.Select("DES_HANDLE = '" & Handle & "'").Length <= 0 Then
				Return False
			End If

			RowAux = DtApwrLente.Select("DES_HANDLE = '" & Handle & "'")(0)

			Text1.Text = RowAux("NUM_DFOCAL").ToString
			Text2.Text = RowAux("NUM_TAM").ToString
			Text3.Text = RowAux("NUM_TAMFOCAL").ToString
			Text4.Text = RowAux("NUM_ANG").ToString
			Text5.Text = RowAux("NUM_LENTESUG").ToString

			' Reverse of the sensor code mapping in SaveRegister, for example "3" checks Option2.
			' Any other value leaves the current option checked.
			sIdt_Ccd = RowAux("IDT_CCD").ToString
			If sIdt_Ccd = "1" Then
				Option5.Checked = True
			ElseIf sIdt_Ccd = "2" Then
				Option1.Checked = True
			ElseIf sIdt_Ccd = "3" Then
				Option2.Checked = True
			ElseIf sIdt_Ccd = "4" Then
				Option3.Checked = True
			ElseIf sIdt_Ccd = "5" Then
				Option4.Checked = True
			End If

			' Case-insensitive, so "h" also selects Option7.
			If RowAux("IDT_MAISSIG").ToString.ToLower = CStr("H").ToLower Then
				Option7.Checked = True
			Else
				Option6.Checked = True
			End If

			' Storing the row id makes the next SaveRegister update this row instead of inserting.
			txtId_Lente.Text = RowAux("Id_LEnte")

			Return True
		Catch ex As Exception
			Return False
		End Try
	End Function

	''' <summary>Formata o textbox para casas decimais</summary>
	''' <param name="texto">TextBox a formatar.</param>
	''' <returns>Double</returns>
	''' <remarks></remarks>
    Public Function ArredondaOLD(ByRef texto As TextBox) As Double
        Dim contador As Short = 1
        Dim LetraAtual As String
        Dim Decimal1 As String = ""
        Dim nrCasas As Short = 0
        Dim Ponto As Boolean = False

        On Error GoTo ErrLabel


        With texto

            ' Resets the caret to the start of the box before any checks.
            .SelectionStart = 0

            If .Text = "" Then
                Exit Function
            End If

            ' The range checks read Text1, not the box passed in; the loop runs only when Text1 is
            ' between 0 and 10.
            If Text1.Text < 0 Then
                Exit Function
            End If

            If (Text1.Text < 10 And Text1.Text > 0) Then

                While Not contador > Len(.Text)

                    LetraAtual = Mid(texto.Text, contador, 1)

                    If LetraAtual = "," Then
                        Decimal1 = Decimal1 + LetraAtual
                        nrCasas = nrCasas + 1
                        Ponto = True
                    Else
                        Decimal1 = Decimal1 + LetraAtual

                        If Ponto Then nrCasas = nrCasas + 1

                        ' Counting starts at the comma, so the third counted character is the
                        ' second digit after it; the adjusted string is kept only in the local
                        ' Decimal1 and the box text is not changed.
                        If nrCasas = 3 Then
                            If CShort(LetraAtual) <> 0 Then Decimal1 = Mid(CStr(Decimal1 + 0.1), 1, Len(Decimal1) - 1)

                            Exit Function
                        End If
                    End If
                    contador = contador + 1
                End While
            End If
            If Text1.Text > 10 Then MsgBox("aqui")
        End With

        Exit Function

ErrLabel:
		Call GALRAVAN_ShowError(Err, "4051", False)

    End Function

	''' <summary>Formata o textbox para casas decimais</summary>
	''' <param name="texto">TextBox a formatar.</param>
	''' <returns>Double</returns>
	''' <remarks></remarks>
	Public Function FormataCampo(ByRef texto As TextBox) As Double
		Dim contador As Short = 1
		Dim LetraAtual As String
		Dim cont As Short
		Dim StrSun As String
		Dim Ponto As Boolean

		On Error GoTo ErrLabel

		StrSun = ""
		cont = 0
		Ponto = False

		With texto
			' Copies characters until the first digit after the first comma has been taken; for
			' example "12,345" becomes "12,3", and text without a comma is copied whole.
			While contador <= Len(.Text) And cont <> 2
				LetraAtual = Mid(texto.Text, contador, 1)

				' Checked before the comma test, so the comma itself adds only one count and the
				' next character brings the count to 2, ending the loop.
				If Ponto Then cont += 1

				If LetraAtual = "," Then
					cont += 1
					Ponto = True
				End If

                StrSun += LetraAtual
				contador += 1
			End While

			.Text = StrSun
		End With

		Exit Function

ErrLabel:
		Call GALRAVAN_ShowError(Err, "4051", False)
	End Function

	''' <summary>Calcula o tamanho focal, o ângulo de abertura e a lente sugerida</summary>
	''' <remarks></remarks>
    Private Sub CalculaLente()
        Dim TmFoco As Single

        On Error GoTo ErrLabel

        With Text1
            If .Text = "" Then Exit Sub
            ' CShort rounds, so a value below 0,5 such as "0,4" counts as 0 and ends the
            ' calculation without touching the results; a value above 32767 raises and goes to
            ' ErrLabel.
            If CShort(.Text) = 0 Then Exit Sub

            .Text = Trim(.Text)
            .Text = Replace(.Text, ".", ",")
        End With

        With Text2
            ' Zero or empty object size ends the calculation before the division below.
            If .Text = "" OrElse CShort(.Text) = 0 Then Exit Sub
            If CShort(.Text) = 0 Then Exit Sub

            .Text = Trim(.Text)
            .Text = Replace(.Text, ".", ",")
        End With

        ' Sensor widths per option: Option3 3.2, Option2 4.8, Option1 6.4, Option4 8.8, Option5
        ' 12.8. With none checked TmFoco stays 0 and Text3 becomes 0.
        If Option3.Checked = True Then
            TmFoco = 3.2
        ElseIf Option2.Checked = True Then
            TmFoco = 4.8
        ElseIf Option1.Checked = True Then
            TmFoco = 6.4
        ElseIf Option4.Checked = True Then
            TmFoco = 8.8
        ElseIf Option5.Checked = True Then
            TmFoco = 12.8
        End If

        With Text3
            ' Sensor width × Text1 / Text2, with the strings converted implicitly. For Text1 = 10,
            ' Text2 = 5 and Option2: 4.8 × 10 / 5 = 9.6, which FormataTexto cuts to "9,6" and
            ' FormatNumber shows with two decimals.
            .Text = TmFoco * Text1.Text / Text2.Text
            .Text = FormataTexto(Text3)
            .Text = FormatNumber(.Text, 2)
        End With

        With Text4
            ' Opening angle 2·atan(Text2 / (2·Text1)) in degrees. For 10 and 5: 2·atan(0.25) ≈
            ' 0.48996 rad ≈ 28.07°, cut to one decimal by FormataTexto and shown with two. Each
            ' assignment fires Text4_TextChanged.
            .Text = 2 * System.Math.Atan(Text2.Text / (2 * Text1.Text)) * (180 / 3.14159)
            .Text = FormataTexto(Text4)
            .Text = FormatNumber(.Text, 2)
        End With

        ' Runs after Text4 is filled, so the lens it writes into Text5 replaces whatever
        ' Text4_TextChanged put there.
        LenteSugerida()

        Exit Sub

ErrLabel:
		Call GALRAVAN_ShowError(Err, "4052", False)
	End Sub

	''' <summary>Formata o texto antes de converter o mesmo para um valor double</summary>
	''' <param name="txt">TextBox a formatar</param>
	''' <returns>String</returns>
	''' <remarks></remarks>
	Public Function FormataTexto(ByRef txt As TextBox) As String
		Dim Cont As Short
		Dim CampoAux As String
		Dim Ponto As Boolean

		On Error Resume Next

		' Cont starts at 1 because Mid is 1-based.
		Cont = 1
		Ponto = False

		While Not (Cont > Len(txt.Text))

			' On a comma, the comma and the digit after it are added and the function returns at
			' once, keeping one decimal; "28,0724" gives "28,0", and text without a comma is
			' returned whole.
			If Mid(txt.Text, Cont, 1) = "," Then
                CampoAux += Mid(txt.Text, Cont, 1)
                Cont = Cont + 1
                Ponto = True
            End If
            CampoAux += Mid(txt.Text, Cont, 1)

            If Ponto Then Return CampoAux

            Cont = Cont + 1
        End While

        Return CampoAux
    End Function

    ''' <summary>Consulta todas as câmeras cadastradas do projeto</summary>
    ''' <remarks></remarks>
    Private Sub GetAllCam_Project()
        Dim DvCamera As DataView
        Try
            ' A view over the current table instance, sorted by description before projection.
            DvCamera = New DataView(DtApwrLente)

            With DvCamera
                .Sort = "Des_DescricaoBlock ASC"
            End With

            With gridConsulta
                ' ToTable(True, ...) keeps distinct rows over these five columns only, in this
                ' order, and the column indexes below rely on that order.
                .DataSource = DvCamera.ToTable(True, "Id_Lente", "Des_DescricaoBlock", "Num_TamFocal", "Num_Ang", "Num_LenteSug")
                ' Id_Lente stays in column 0, hidden, so CellEndEdit can read the key of the
                ' edited row.
                .Columns(0).Visible = False
                .Columns(1).HeaderText = "Descrição"
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(2).HeaderText = "Tam. Focal"
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' Columns 2 to 4 are editable in the grid, but CellEndEdit writes back only column
                ' 1.
                .Columns(2).ReadOnly = False
                .Columns(3).HeaderText = "Ang. Lente"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(3).ReadOnly = False
                .Columns(4).HeaderText = "Lente sug."
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(4).ReadOnly = False
            End With
        Catch ex As Exception
            MsgBox("Restrição na visualização de dados cadastrados - " & ex.Message, vbInformation, "Atenção")
        End Try
    End Sub

	''' <summary>Busca os últimos dados inseridos referente a visão</summary>
	''' <remarks></remarks>
    Private Sub BuscaDadosVisao()
        Dim RowAuxCf As DataRow
        Dim sCCCD As String
        Dim VPOS As String

        On Error GoTo ErrLabel

        ' Exits quietly when the project has no saved inputs, leaving the defaults set at the top
        ' of Load.
        If TabDadosVisao.Select("ID = " & IDProj).Length <= 0 Then
            Exit Sub
        End If

        RowAuxCf = TabDadosVisao.Select("ID = " & IDProj)(0)

        If RowAuxCf("DF").ToString = "" Then
            Text1.Text = ""
        Else
            Text1.Text = RowAuxCf("DF").ToString
        End If

        If RowAuxCf("TAMOBJ").ToString = "" Then
            Text2.Text = ""
        Else
            Text2.Text = RowAuxCf("TAMOBJ").ToString
        End If

        ' CCCD holds the name of the option control that was checked, for example "Option2",
        ' unlike IDT_CCD in ApwrLente, which holds a numeric code.
        sCCCD = RowAuxCf("CCCD").ToString
        If sCCCD = "Option3" Then
            Option3.Checked = True
        ElseIf sCCCD = "Option2" Then
            Option2.Checked = True
        ElseIf sCCCD = "Option1" Then
            Option1.Checked = True
        ElseIf sCCCD = "Option4" Then
            Option4.Checked = True
        ElseIf sCCCD = "Option5" Then
            Option5.Checked = True
        End If

        VPOS = RowAuxCf("VPOS").ToString
        If VPOS = "Option6" Then
            Option6.Checked = True
        ElseIf VPOS = "Option7" Then
            Option7.Checked = True
        End If

        ' Recalculates from the restored inputs so the result boxes match them.
        Call CalculaLente()

        Exit Sub

ErrLabel:
        Call GALRAVAN_ShowError(Err, "4057", False)
    End Sub

    ''' <summary>Salva os últimos dados inseridos referente a visão</summary>
    ''' <remarks></remarks>
    Private Sub SalvaDados()
        Dim sInsert As String
        Dim sUpdate As String
        Dim OleCmdCF As OleDbCommand
        Dim Qual_msg As Object
        Dim bInsert As Boolean
        Dim Valores As New List(Of Object)
        Dim Valor As Object

        Try
            sInsert = "Insert Into ATELDADOS (Id, Df, TamObj, CCCD, VPOS) Values ("
            sUpdate = "Update AtelDados Set "

            ' Insert when the project has no row in the loaded TabDadosVisao, otherwise update.
            bInsert = False
            If TabDadosVisao.Select("ID = " & IDProj).Length <= 0 Then bInsert = True

            ' Values collects the parameters in placeholder order: the id first for an insert,
            ' then Df and TamObj when they are given.
            sInsert += "?"
            If bInsert Then Valores.Add(IDProj)

            ' An empty box is written as a NULL literal rather than a parameter, so Values gains
            ' an entry only for non-empty boxes.
            If Text1.Text <> "" Then
                sInsert += ", ?"
                sUpdate += "Df = ?"
                Valores.Add(CDbl(Text1.Text))
            Else
                sInsert += ", NULL "
                sUpdate += "Df = NULL"
            End If

            If Text2.Text <> "" Then
                sInsert += ", ?"
                sUpdate += ", TamObj = ?"
                Valores.Add(CDbl(Text2.Text))
            Else
                sInsert += ", NULL"
                sUpdate += ", TamObj = NULL"
            End If

            ' Option names go in as literals; with no sensor option checked, no CCCD value is
            ' added and the insert's column list no longer matches its values.
            If Option3.Checked = True Then
                sInsert += ", 'Option3'"
                sUpdate += ", CCCD = 'Option3'"
            ElseIf Option2.Checked = True Then
                sInsert += ", 'Option2'"
                sUpdate += ", CCCD = 'Option2'"
            ElseIf Option1.Checked = True Then
                sInsert += ", 'Option1'"
                sUpdate += ", CCCD = 'Option1'"
            ElseIf Option4.Checked = True Then
                sInsert += ", 'Option4'"
                sUpdate += ", CCCD = 'Option4'"
            ElseIf Option5.Checked = True Then
                sInsert += ", 'Option5'"
                sUpdate += ", CCCD = 'Option5'"
            End If

            If Option6.Checked = True Then
                sInsert += ", 'Option6'"
                sUpdate += ", VPOS = 'Option6'"
            Else
                sInsert += ", 'Option7'"
                sUpdate += ", VPOS = 'Option7'"
            End If

            sInsert += ")"
            ' For updates the id is bound last, matching this final placeholder.
            sUpdate += " Where Id = ?"
            If Not bInsert Then Valores.Add(IDProj)

            OleCmdCF = New OleDbCommand

            With OleCmdCF
                If bInsert = True Then
                    .CommandText = sInsert
                Else
                    .CommandText = sUpdate
                End If
                .CommandType = CommandType.Text
                .Connection = Conn
                ' Binds the collected values in order; for an update with both boxes filled this
                ' is Df, TamObj, Id.
                For Each Valor In Valores
                    .Parameters.AddWithValue("?", Valor)
                Next
                .ExecuteNonQuery()
            End With

            OleCmdCF = Nothing
        Catch ex As Exception
            ' Passes the legacy Err object to the shared error routine along with the code "4058".
            Qual_msg = Err()
            Call GALRAVAN_ShowError(Qual_msg, "4058", False)
        End Try
    End Sub

	Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged
		Dim CaseValue As String = Text4.Text

		' The text is compared with the number 92 by implicit conversion; exactly 92 matches no
		' case and leaves Text5 as it is, and text that cannot be converted raises.
		Select Case CaseValue
			Case ""
				Text5.Text = ""
			' For example, an angle of "95,00" gives "Não encontrado".
			Case Is > 92
				Text5.Text = "Não encontrado"
			Case Is < 92
				Text5.Text = ""
		End Select
	End Sub


	''' <summary>
	''' Suggests the standard lens closest to the value in Text3, using the bracketing values from
	''' VerificaIntervalo; for 9.6 the brackets are 8 and 12, the distances 1.6 and 2.4, so Text5
	''' becomes 8.
	''' </summary>
	Public Function LenteSugerida()
		On Error Resume Next
		Dim IntevaloUtillente As Double
		Dim IntevaloProxlente As Double
		Dim intUtilLeng As Double
		Dim intProxLeng As Double


		' The ByRef outputs start at 0 and stay at 0 when Text3 is above 75, since
		' VerificaIntervalo has no branch for that range.
		Call VerificaIntervalo(CDbl(Text3.Text), IntevaloUtillente, IntevaloProxlente)

		intUtilLeng = CDbl(Text3.Text) - IntevaloUtillente
		intProxLeng = CDbl(Text3.Text) - IntevaloProxlente

		' Values of 2 or less give 2 directly, with no distance comparison.
		If IntevaloUtillente = 2 And IntevaloProxlente = 2 Then
			Text5.Text = 2
			Return False
		End If

		If intUtilLeng < 0 Then intUtilLeng = intUtilLeng * -1
		If intProxLeng < 0 Then intProxLeng = intProxLeng * -1

		' A tie places the distance itself in Text5; otherwise the nearer bracket wins, the lower
		' one on strict less-than.
		If intUtilLeng = intProxLeng Then
			Text5.Text = intProxLeng
		ElseIf intUtilLeng < intProxLeng Then
			Text5.Text = IntevaloUtillente
		Else
			Text5.Text = IntevaloProxlente
		End If

	End Function

	''' <summary>
	''' Brackets NroPtos between two adjacent values of the lens series 2, 2.8, 3.5, 4, 4.8, 6, 7.5,
	''' 8, 12, 16, 25, 50, 75 and returns them in UltLente and ProxLente. The lower bound is
	''' exclusive and the upper inclusive, so 12 gives 8 and 12.
	''' </summary>
	Public Function VerificaIntervalo(ByRef NroPtos As Double, ByRef UltLente As Double, ByRef ProxLente As Double)
		On Error GoTo ErrLabel
		' Every value up to 2, including 0 and negatives, gives 2 and 2, which LenteSugerida
		' treats as a direct answer.
		If NroPtos <= 2 Then
			UltLente = 2
			ProxLente = 2
		ElseIf NroPtos > 2 And NroPtos <= 2.8 Then
			UltLente = 2
			ProxLente = 2.8
		ElseIf NroPtos > 2.8 And NroPtos <= 3.5 Then
			UltLente = 2.8
			ProxLente = 3.5
		ElseIf NroPtos > 3.5 And NroPtos <= 4 Then
			UltLente = 3.5
			ProxLente = 4
		ElseIf NroPtos > 4 And NroPtos <= 4.8 Then
			UltLente = 4
			ProxLente = 4.8
		ElseIf NroPtos > 4.8 And NroPtos <= 6 Then
			UltLente = 4.8
			ProxLente = 6
		ElseIf NroPtos > 6 And NroPtos <= 7.5 Then
			UltLente = 6
			ProxLente = 7.5
		ElseIf NroPtos > 7.5 And NroPtos <= 8 Then
			UltLente = 7.5
			ProxLente = 8
		ElseIf NroPtos > 8 And NroPtos <= 12 Then
			UltLente = 8
			ProxLente = 12
		ElseIf NroPtos > 12 And NroPtos <= 16 Then
			UltLente = 12
			ProxLente = 16
		ElseIf NroPtos > 16 And NroPtos <= 25 Then
			UltLente = 16
			ProxLente = 25
		ElseIf NroPtos > 25 And NroPtos <= 50 Then
			UltLente = 25
			ProxLente = 50
		ElseIf NroPtos > 50 And NroPtos <= 75 Then
			UltLente = 50
			ProxLente = 75
		End If
		' Returning here keeps the normal path from running into the error block below.
		Return True
		ErrLabel:
		MsgBox("Erro - " & CStr(Err.Number) & " : " & Err.Description, vbInformation, "Erro de cálculo")
		Err.Clear()
	End Function

	''' <summary>Retorna um objeto DBObject a partir de um handle dele.</summary>
	''' <param name="HandleObj">Handle do objeto.</param>
	''' <param name="doc">Objeto documento.</param>
	''' <returns>DBObject</returns>
	''' <remarks></remarks>
	Public Shared Function ObjectFromHandle(ByVal HandleObj As String, ByVal doc As Document)
		' Turns a hexadecimal handle string into the drawing object it names, or Nothing when it
		' cannot.
		Dim ed As Editor
		Dim db As Database
		Dim handl As Handle
		Dim objId As ObjectId
		Dim tempVal As Long
		Dim dbObj As DBObject

		' "-1" is treated as "no object" and returns before the document is touched.
		If HandleObj = "-1" Then
			Return Nothing
		End If

		ed = doc.Editor
		db = doc.Database

		Try
			' Handles are parsed as base 16, so "1A3" becomes 419; text that is not hexadecimal
			' raises and lands in the Catch.
			tempVal = Convert.ToInt64(HandleObj.ToString, 16)
			handl = New Handle(tempVal)
			' Looks up the ObjectId for the handle in the document's database; a handle with no
			' object raises and is reported in the Catch.
			objId = db.GetObjectId(False, handl, 0)

			' The object is opened read-only inside its own transaction, which is committed at
			' once.
			Using dbTrans As Transaction = doc.TransactionManager.StartTransaction()
				dbObj = dbTrans.GetObject(objId, OpenMode.ForRead)
				dbTrans.Commit()
			End Using

			Return dbObj
		Catch ex As Exception
			' Any failure is shown and Nothing is returned, so callers must handle a Nothing
			' result.
			MsgBox("Exception: " + Convert.ToString(ex) + " - " + ex.Message)
			Return Nothing
		End Try
	End Function

	''' <summary>Efetua o zoom no objeto selecionado na comoboBox</summary>
	''' <param name="HandleOj">Handle ao objeto</param>
	''' <returns>Object</returns>
	''' <remarks></remarks>
	Public Function ZoomObject(ByVal HandleOj As Object)
		Dim Cad As Document
		Dim Ed As Editor
		Dim db As Database
		Dim Entity As Entity
		Dim Extend As Extents3d

		Try
			Cad = mVar_CadApplication
			Ed = Cad.Editor
			db = Cad.Database

			' ObjectFromHandle opens its own transaction nested in this one; a Nothing result
			' makes the GeometricExtents access raise, which ends in the zoom failure message.
			Using Trans As Transaction = Cad.TransactionManager.StartTransaction
				'Seleciono o objeto pelo ObjectId
				Entity = ObjectFromHandle(HandleOj, Cad)

				'Efetuo o zoom no objeto selecionado
				Extend = Entity.GeometricExtents
				Trans.Commit()
			End Using
			' The extents are in world coordinates and are mapped through the inverse of the
			' current UCS before they define the view window.
			Extend.TransformBy(Ed.CurrentUserCoordinateSystem.Inverse())
			' Only the X and Y of the two corner points are used by ZoomWin.
			ZoomWin(Ed, Extend.MinPoint, Extend.MaxPoint)

			Return True
		Catch ex As Exception
			MsgBox("Não foi possível efetuar o zoom no objeto - " & ex.Message, vbInformation, "Zoom objeto")
			Return False
		End Try
	End Function

	''' <summary>Efetua o zoom a area do mínimo ponto ao máximo ponto</summary>
	''' <param name="ed">Editor</param>
	''' <param name="min">MinPoint</param>
	''' <param name="max">MaxPoint</param>
	''' <remarks></remarks>
	Private Shared Sub ZoomWin(ByVal ed As Editor, ByVal min As Point3d, ByVal max As Point3d)
		' Z is dropped; the view is built from the plan rectangle of the two corners.
		Dim dMin As Point2d = New Point2d(min.X, min.Y)
		Dim dMax As Point2d = New Point2d(max.X, max.Y)

		Dim ViewTableRecord As ViewTableRecord = New ViewTableRecord()
		' The center is the midpoint and the size is the box size; for min (0,0) and max (10,4)
		' the view is centered on (5,2) with width 10 and height 4.
		ViewTableRecord.CenterPoint = dMin + ((dMax - dMin) / 2.0)
		ViewTableRecord.Height = dMax.Y - dMin.Y
		ViewTableRecord.Width = dMax.X - dMin.X
		ed.SetCurrentView(ViewTableRecord)
	End Sub

End Class
