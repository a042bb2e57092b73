' Lets the user pick a conduit in the active AutoCAD drawing and shows its data in a tree: the
' conduit's own XData, the circuits it lists, the cable blocks tied to it and the detail entries
' stored on it. SelectTub drives the work. It validates the pick, fills the shared AeleBase table
' and then calls GetAllCondut_Complement and GetAllCondut_ComplementDetail, whose nodes go under
' the main node. Choosing a detail node stores it in NodePai, and the edit panel copies that
' node's pipe-separated tag into txtXData. Save then rewrites the detail's quantity, and Delete
' removes the detail from the conduit. The visibility check box and the detail layer settings are
' kept in the application's INI file.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Colors
Imports JalriRa
Imports Galravan.Library.Log

Public Class frmTubDetail

	''' <summary>
	''' Element table loaded once, by the first SelectTub that finds conduit data. Both tree
	''' builders look up element codes in it, so they depend on SelectTub having filled it first.
	''' </summary>
	Dim DtAeleBase As DataTable = Nothing
	Dim LibSymbol As LibrarySymbol
	Dim LibError As LibraryError
	Dim LibCad As LibraryCad
	''' <summary>
	''' Class table read when the form loads; it turns class codes into descriptions for the
	''' complement and detail nodes.
	''' </summary>
	Dim DtAeleClas As DataTable
	Dim Descricao_CaboLogica As String
	Dim Descricao_CaboAlarme As String
	Dim Descricao_CaboTelefone As String
	Dim Descricao_CaboCFTV As String
	''' <summary>
	''' Detail node currently chosen in the tree, either the node itself or the parent of a chosen
	''' child line. AfterSelect sets it; the edit panel, Save and Delete read it.
	''' </summary>
	Dim NodePai As TreeNode = Nothing
	''' <summary>
	''' Stays False until Load finishes, so that Load's own change to chkVisual neither switches the
	''' layer nor rewrites the INI setting.
	''' </summary>
	Dim LoadAllFunctions As Boolean = False
	''' <summary>
	''' Shared by every instance of the form and replaced each time a new form is constructed.
	''' </summary>
	Shared AeleBaseBLL As AeleBaseBLL
	Shared AeleClasBLL As AeleClasBLL
	''' <summary>
	''' Class name passed to every error report raised from this form.
	''' </summary>
	Private Shared mVar_NameClass As String = "frmDetailTub" 'Variável de cunho geral que diz qual o nome da classe a ser tratada de erro
	Public Sub New()

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		LibSymbol = New LibrarySymbol
		LibError = New LibraryError
		LibCad = New LibraryCad

		AeleBaseBLL = New AeleBaseBLL()
		AeleClasBLL = New AeleClasBLL()

	End Sub
	Private Sub frmTubDetail_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		' Clears the module's reference so it no longer points at a disposed form.
		ModFramework2017.frm_TubDetail = Nothing 'Atribui nothing ao form que está sendo fechado...
	End Sub
	Private Sub frmTubDetail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		Dim Str_LayerName, Str_LayerColor, Str_VisualDetailTub As String
		DtAeleClas = New DataTable
		DtAeleClas = AeleClasBLL.S_sp_AeleClas()
		Str_LayerName = Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalheTub", Diretorio + My.Settings.File_IniApp)
		Str_LayerColor = Galravan_GetCfg("DETALHAMENTO", "LayerColorDetalheTub", Diretorio + My.Settings.File_IniApp)
		Str_VisualDetailTub = Galravan_GetCfg("DETALHAMENTO", "VisDetalheTub", Diretorio + My.Settings.File_IniApp)

		' Only the exact value "F" unchecks the box; any other or missing value leaves the
		' designer state. LoadAllFunctions is still False here, so the change handler returns at
		' once.
		If Str_VisualDetailTub = "F" Then
			chkVisual.Checked = False
		End If

		' When no layer name is configured, defaults for both name and colour are written. A
		' configured name with an empty colour is passed on unchanged.
		If Str_LayerName = "" Then
			Galravan_SetCfg("DETALHAMENTO", "LayerNameDetalheTub", "GERENCIADOR_DETALHESTUB", Diretorio + My.Settings.File_IniApp)
			Galravan_SetCfg("DETALHAMENTO", "LayerColorDetalheTub", "100", Diretorio + My.Settings.File_IniApp)
			Str_LayerName = "GERENCIADOR_DETALHESTUB"
			Str_LayerColor = "100"
		End If

		' Makes sure the detail layer exists with the configured colour before any detail is drawn
		' or toggled.
		LibCad.CreateAndAssignALayer(Str_LayerName, Str_LayerColor, True)

		' From here on, changes to chkVisual act on the drawing and on the INI file.
		LoadAllFunctions = True
	End Sub
	Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
		Try
			If MsgBox("Deseja realmente EXCLUIR os dados relacionadas ao detalhe " & txtDescricaoEdit.Text & "?", MsgBoxStyle.YesNo, "Excluir dados") = MsgBoxResult.No Then
				Exit Sub
			End If
			'****Declarações padrão****
			Dim rb, rbAll As New ResultBuffer
			Dim NameXData, Handle As String
			Dim ObjDB, ObjDBTub As DBObject
			Dim IdObj As ObjectId

			' txtXData holds the chosen node's tag. Part 1 is the detail's own XData application
			' name, and part 2 is the handle of the conduit that carries it.
			NameXData = txtXData.Text.Split("|")(1)
			Handle = txtXData.Text.Split("|")(2)

			'Apaga as informações da entidade em questão...
			ObjDB = LibCad.ObjectFromHandle(Handle, Nothing)
			IdObj = ObjDB.ObjectId
			' The detail's own XData is removed only when the conduit actually carries it.
			rb = ObjDB.GetXDataForApplication(NameXData)
			If Not rb Is Nothing Then
				LibCad.DelXData(IdObj, NameXData, Nothing)
			End If

			'Apaga a informação de detalhamento da tubulação para salvar somente as outras...
			rb = ObjDB.GetXDataForApplication(My.Settings.XDataName_DetailFull)
			Dim Cont As Integer = 0
			If Not rb Is Nothing Then
				For Each ObjRb In rb
					If ObjRb.Value <> NameXData Then
						rbAll.Add(New TypedValue(ObjRb.TypeCode, ObjRb.Value))
						Cont += 1
					End If
				Next
				' Example: with [list name, DET1, DET2], deleting DET1 keeps two entries, so Cont
				' is 2 and the shorter list is written back. Deleting DET2 from [list name, DET2]
				' keeps one entry, so Cont is 1. In that case the whole list is removed and the
				' marker block, if one is found, is erased.
				If Cont > 1 Then
					LibCad.SetXData(IdObj, My.Settings.XDataName_DetailFull, rbAll, True, Nothing)
				Else
					LibCad.DelXData(IdObj, My.Settings.XDataName_DetailFull, Nothing)
					'Verifica se existe algum detalhe com o formato de insert, caso exista...
					Dim idsObjDetTubIns As ObjectId()
					' The marker is named by the conduit's own handle (the group's name without AENGETUB), as frmDetail places it.
					idsObjDetTubIns = LibSymbol.SelectObject_SelectWithXData(My.Settings.XDataName_Detail_Tub & "_" & CType(ObjDB, Group).Name.Replace("AENGETUB", ""), "xdata", "INSERT")
					' Only the first marker block found is erased.
					If idsObjDetTubIns.Count > 0 Then LibCad.EraseObjectFromObjectId(idsObjDetTubIns(0))

				End If
			End If
			MsgBox("Detalhe excluido com sucesso!", MsgBoxStyle.Information, "Exclusão de dados")

			pnlDetalhes.Visible = False
			' Removes the detail from the tree so the view matches the drawing without a new
			' selection.
			NodePai.Remove()
		Catch ex As Exception
			LibError.CreateErrorGalravan(ex, "Restrição ao excluir as informações relacionadas aos detalhes de tubulações e infra-estrutura - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmTubDetail003", False, "", "suportetecnico@empresa.example", False)
		End Try
	End Sub
	Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
		Try
			' Checked before the confirmation so that the CDbl conversion below receives numeric
			' text.
			If Not IsNumeric(txtQuant.Text) Then
				MsgBox("Informe um valor númerico para o campo quantidade!", MsgBoxStyle.Information, "Campo inválido")
				txtQuant.Focus()
				Exit Sub
			End If
			If MsgBox("Deseja alterar a quantidade para " & txtQuant.Text & " relacionadas ao detalhe " & txtDescricaoEdit.Text & "?", MsgBoxStyle.YesNo, "Alterar dados") = MsgBoxResult.No Then
				Exit Sub
			End If

			'****Declarações padrão****
			Dim rb, rbAll As New ResultBuffer
			Dim IdsObj(1), IdObj As ObjectId
			Dim ObjDB As DBObject
			Dim NameXData, Handle As String
			NameXData = txtXData.Text.Split("|")(1)
			Handle = txtXData.Text.Split("|")(2)

			ObjDB = LibCad.ObjectFromHandle(Handle, Nothing)
			IdObj = ObjDB.ObjectId

			' The detail buffer is read from the conduit named by the tag. When the detail XData
			' is missing, nothing is rewritten.
			rb = ObjDB.GetXDataForApplication(NameXData)
			If Not rb Is Nothing Then
				For Each ObjRb In rb
					' Every real value in the detail buffer is replaced by the new quantity, and
					' all other items are copied unchanged. GetAllCondut_ComplementDetail reads
					' the quantity from item 3 of this same buffer.
					If ObjRb.TypeCode = DxfCode.ExtendedDataReal Then
						rbAll.Add(New TypedValue(ObjRb.TypeCode, CDbl(txtQuant.Text)))
					Else
						rbAll.Add(New TypedValue(ObjRb.TypeCode, ObjRb.Value))
					End If
				Next

				' The old buffer is removed before the rebuilt one is written under the same
				' application name.
				LibCad.DelXData(IdObj, NameXData, Nothing)
				LibCad.SetXData(IdObj, NameXData, rbAll, True, Nothing)
			End If
			MsgBox("Alterações salvar com sucesso!", MsgBoxStyle.Information, "Alteração de dados")
			pnlDetalhes.Visible = False

			Dim NewText As String = ""
			' Relies on the last child being "Quantidade relacionada: n", as
			' GetAllCondut_ComplementDetail builds it. The text before the colon is kept and the
			' new amount is appended.
			NewText = NodePai.LastNode.Text.Split(":")(0) & ": " & txtQuant.Text
			NodePai.LastNode.Text = NewText

		Catch ex As Exception
			LibError.CreateErrorGalravan(ex, "Restrição ao atualizar as informações relacionadas aos detalhes de tubulações e infra-estrutura - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmTubDetail002", False, "", "suportetecnico@empresa.example", False)
		End Try
	End Sub
	Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
		pnlDetalhes.Visible = False
	End Sub
	Private Sub btnUpdateDetail_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateDetail.Click
		' Acts as a toggle; each opening of the panel refills its fields from NodePai.
		If pnlDetalhes.Visible Then
			pnlDetalhes.Visible = False
		Else
			pnlDetalhes.Visible = True
			'Trata o tipo de edição a ser feito pelo usuário...
			Dim NodePai As TreeNode = Me.NodePai
			txtXData.Text = NodePai.Tag.ToString

			' Each box takes the text between the first and second colon of the child line: the
			' first child holds the description and the last the quantity.
			txtDescricaoEdit.Text = NodePai.FirstNode.Text.Split(":")(1).ToString.Trim()
			txtQuant.Text = NodePai.LastNode.Text.Split(":")(1).ToString.Trim()

			' Takes the conduit description from the main node's first child, "Descrição - text".
			' Only the piece between the first and second hyphen is kept.
			If trvData.Nodes(0).FirstNode.Text.Split("-").Count >= 2 Then
				txtEstrut.Text = trvData.Nodes(0).FirstNode.Text.Split("-")(1).Trim
			End If


			' Clears only the local copy; the field still holds the node that Save and Delete
			' need.
			NodePai = Nothing
		End If

	End Sub
	Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
		' Disposing raises Disposed, which clears the module's reference to the form.
		Dispose(True)
	End Sub
	Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click
		SelectTub()
	End Sub
	Private Sub trvData_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvData.AfterSelect
		Try
			' Each new selection hides the update button and resets NodePai, so only a detail node
			' turns them back on.
			btnUpdateDetail.Visible = False
			NodePai = Nothing
			If trvData.Nodes.Count <= 0 Then
				Exit Sub
			End If
			' Picking a child line of a detail, such as its quantity, still selects the detail
			' through its parent's tag.
			If Not e.Node.Parent Is Nothing Then
				If Not e.Node.Parent.Tag Is Nothing Then
					If e.Node.Parent.Tag.ToString.Contains(My.Settings.XDataName_Detail_Tub) Then
						btnUpdateDetail.Visible = True
						NodePai = e.Node.Parent
					End If
				End If
			End If

			' A tagged node picked directly wins over the parent check above. In this form, only
			' GetAllCondut_ComplementDetail sets tags.
			If Not e.Node.Tag Is Nothing Then
				If e.Node.Tag.ToString.Contains(My.Settings.XDataName_Detail_Tub) Then
					btnUpdateDetail.Visible = True
					NodePai = e.Node
				End If
			End If

		Catch ex As Exception

		End Try
	End Sub
	Private Sub chkVisual_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkVisual.CheckedChanged
		' Skips the handler while Load sets the initial state.
		If LoadAllFunctions = False Then Exit Sub
		If LibCad Is Nothing Then LibCad = New LibraryCad
		Dim Str_LayerName, Str_VisualDetailTub As String
		Str_LayerName = Galravan_GetCfg("DETALHAMENTO", "LayerNameDetalheTub", Diretorio + My.Settings.File_IniApp)
		Str_VisualDetailTub = "T"
		' Switches the configured detail layer according to the box, then saves the state as "T"
		' or "F" for the next Load.
		LibCad.ACAD_SetLayerOnOff(Not chkVisual.Checked, Str_LayerName)
		If chkVisual.Checked = False Then Str_VisualDetailTub = "F"
		Galravan_SetCfg("DETALHAMENTO", "VisDetalheTub", Str_VisualDetailTub, Diretorio + My.Settings.File_IniApp)
	End Sub
	''' <summary>
	''' Reads the four cable-description prefixes from the "Tubulacoes" INI section and writes a
	''' default for each empty value, so later reads find one. It never assigns a result, so callers
	''' receive False.
	''' </summary>
	Public Function ValidateDescriptionCab() As Boolean
		Descricao_CaboLogica = Galravan_GetCfg("Tubulacoes", "Descricao_CaboLogica", Diretorio + My.Settings.File_IniApp)
		If Descricao_CaboLogica = "" Then
			Descricao_CaboLogica = "Cabo de lógica - "
			Galravan_SetCfg("Tubulacoes", "Descricao_CaboLogica", Descricao_CaboLogica, Diretorio + My.Settings.File_IniApp)
		End If

		Descricao_CaboTelefone = Galravan_GetCfg("Tubulacoes", "Descricao_CaboTelefone", Diretorio + My.Settings.File_IniApp)
		If Descricao_CaboTelefone = "" Then
			Descricao_CaboTelefone = "Cabo telefonia - "
			Galravan_SetCfg("Tubulacoes", "Descricao_CaboTelefone", Descricao_CaboTelefone, Diretorio + My.Settings.File_IniApp)
		End If

		Descricao_CaboAlarme = Galravan_GetCfg("Tubulacoes", "Descricao_CaboAlarme", Diretorio + My.Settings.File_IniApp)
		If Descricao_CaboAlarme = "" Then
			Descricao_CaboAlarme = "Cabo Alarme - "
			Galravan_SetCfg("Tubulacoes", "Descricao_CaboAlarme", Descricao_CaboAlarme, Diretorio + My.Settings.File_IniApp)
		End If

		Descricao_CaboCFTV = Galravan_GetCfg("Tubulacoes", "Descricao_CaboCFTV", Diretorio + My.Settings.File_IniApp)
		If Descricao_CaboCFTV = "" Then
			Descricao_CaboCFTV = "Cabo de CFTV - "
			Galravan_SetCfg("Tubulacoes", "Descricao_CaboCFTV", Descricao_CaboCFTV, Diretorio + My.Settings.File_IniApp)
		End If
	End Function
	''' <summary>
	''' Builds one node per detail stored on the conduit. ArrayTub(0) is the conduit handle; its
	''' full-list XData names each detail, and each name is itself an XData application on the same
	''' object. Items 1 to 3 of that buffer hold class code, element code and quantity. Each node's
	''' tag joins the detail-tub name, the detail name and the handle with pipes, which AfterSelect
	''' and the edit panel depend on. On error it logs and returns Nothing.
	''' </summary>
	Public Function GetAllCondut_ComplementDetail(ArrayTub As ArrayList)
		Try

			Dim DtRow As DataRow
			Dim TreeCab_Detail() As TreeNode = Nothing
			Dim TreeFinal As TreeNode
			Dim TreeDescCabo As TreeNode
			Dim TreeQuantCaboFio As TreeNode
			Dim TreeDistrib As TreeNode
			Dim Cod_Classe, Cod_Base, DescricaoClas, HandleTub, NameDetail, XData_Quant As String
			Dim Cont, i As Integer
			Cont = 0
			If AeleBaseBLL Is Nothing Then AeleBaseBLL = New AeleBaseBLL()

			Dim acCurDb As Autodesk.AutoCAD.DatabaseServices.Database
			acCurDb = Application.DocumentManager.MdiActiveDocument.Database

			Cod_Classe = "" : Cod_Base = "" : XData_Quant = "" : HandleTub = "" : NameDetail = ""
			HandleTub = CStr(ArrayTub(0))
			' The method only reads, and the transaction ends uncommitted when the Using block
			' closes.
			Using tr As Transaction = acCurDb.TransactionManager.StartTransaction

				Dim ObjDB As DBObject = LibCad.ObjectFromHandle(HandleTub, Nothing)
				Dim ArrayStr As New ArrayList
				Dim ObjRb As ResultBuffer
				ObjRb = ObjDB.GetXDataForApplication(My.Settings.XDataName_DetailFull)

				'Listando as informações do Xdata classe de detalhe...
				If Not ObjRb Is Nothing Then

					For Each IdObjectRb In ObjRb
						' Only string entries are detail names, and the entry equal to the list's
						' own application name is skipped.
						If IdObjectRb.TypeCode = DxfCode.ExtendedDataAsciiString Then
							If IdObjectRb.Value.ToString <> My.Settings.XDataName_DetailFull Then
								ArrayStr.Add(IdObjectRb.Value.ToString)
							End If
						End If
					Next

					' ReDim to Count gives Count + 1 slots, so the last slot stays Nothing;
					' SelectTub skips Nothing entries. If the full list is missing, the array
					' stays Nothing and Nothing is returned.
					ReDim TreeCab_Detail(ArrayStr.Count)

					For Each objStr In ArrayStr
						ObjRb = Nothing : ObjRb = ObjDB.GetXDataForApplication(objStr)

						If Not ObjRb Is Nothing Then

							With ObjRb
								Cod_Classe = .AsArray(1).Value.ToString
								Cod_Base = .AsArray(2).Value.ToString
								XData_Quant = .AsArray(3).Value.ToString
							End With

							DescricaoClas = ""
							' Assumes a matching class row exists. A missing row raises an
							' exception, and the handler then returns Nothing for the whole
							' method.
							If Not Cod_Classe = "" Then DescricaoClas = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & Cod_Classe & "'")(0).Item(AeleClasBLL._CLASDES)

							TreeFinal = New TreeNode
							' DtAeleBase must already hold the AeleBase rows loaded by SelectTub.
							DtRow = DtAeleBase.Select("CodEle = '" & Cod_Base & "'")(0)
							TreeFinal.Text = DescricaoClas & " - " & DtRow(AeleBaseBLL._ELELEG).ToString
							' This tag is read back by AfterSelect and split on "|" by Save and
							' Delete.
							TreeFinal.Tag = My.Settings.XDataName_Detail_Tub & "|" & objStr & "|" & ArrayTub(0)
							TreeDescCabo = TreeFinal.Nodes.Add("Descrição da composição: " & DtRow(AeleBaseBLL._ELELEG).ToString & "")
							TreeQuantCaboFio = TreeFinal.Nodes.Add("Quantidade relacionada: " & (XData_Quant) & "")
							TreeCab_Detail(Cont) = TreeFinal
							Cont += 1

						End If
					Next
				End If
			End Using

			Return TreeCab_Detail

		Catch ex As Exception
			LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações relacionadas a tubulação em questão - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmTubDetail001", False, "", "suportetecnico@empresa.example", False)
			Return Nothing
		End Try
	End Function
	''' <summary>
	''' Builds cable nodes for the selected conduit from every block reference carrying the
	''' complement XData. Item 4 of each block's buffer names the conduit handle the block belongs
	''' to. A block whose handle matches, ignoring case, gets a node shaped by its class code, with
	''' extra fields from its mVar_AdsAppName buffer. LenTub, rounded to two places, appears only in
	''' the logic-cable node.
	''' </summary>
	Public Function GetAllCondut_Complement(HandleTubCurrent As String, LenTub As Decimal)
		Try
			Dim DtRow As DataRow
			Dim ListCab_Detail() As TreeNode = Nothing
			Dim TreeCab_Detail As TreeNode
			Dim TreeFinal As TreeNode
			Dim TreeDescCabo As TreeNode
			Dim TreeQuantCaboFio As TreeNode
			Dim TreeDistrib As TreeNode
			Dim TreeLocalTerm, TreeNumPav As TreeNode
			Dim TreePontIni, TreePontFim, TreePontDist As TreeNode
			Dim TreeNameDistrib, TreeNomeCamer, TreeDescCabFio As TreeNode
			Dim Cod_Classe, Cod_Base, HandleTub, DescricaoClas, XData_Quant, NumPav, PontoIni, PontoFim, NameDist_CLog, DescCab_Serv As String
			Dim Cont, i As Integer
			Cont = 0

			LenTub = Math.Round(LenTub, 2)

			' Selects every INSERT entity that carries the complement application's XData.
			Dim IdsTub As ObjectId() = LibSymbol.SelectObject_SelectWithXData(mVar_AdsAppNameComplement, "xdata", "INSERT")
			If IdsTub Is Nothing Then Return Nothing
			If AeleBaseBLL Is Nothing Then AeleBaseBLL = New AeleBaseBLL()

			' Makes sure the four cable-description prefixes exist in the INI file.
			ValidateDescriptionCab()

			Dim acCurDb As Autodesk.AutoCAD.DatabaseServices.Database
			acCurDb = Application.DocumentManager.MdiActiveDocument.Database

			Cod_Classe = "" : Cod_Base = "" : XData_Quant = "" : HandleTub = ""

			Using tr As Transaction = acCurDb.TransactionManager.StartTransaction

				For Each IdTub In IdsTub

					Dim ObjDB As Entity = tr.GetObject(IdTub, OpenMode.ForRead)
					Dim ObjRb As ResultBuffer
					' Items 1 to 4 hold class code, element code, quantity and the owning
					' conduit's handle.
					ObjRb = ObjDB.GetXDataForApplication(mVar_AdsAppNameComplement)

					If Not ObjRb Is Nothing Then
						With ObjRb
							Cod_Classe = .AsArray(1).Value.ToString
							Cod_Base = .AsArray(2).Value.ToString
							XData_Quant = .AsArray(3).Value.ToString
							HandleTub = .AsArray(4).Value.ToString
						End With
					End If

					DescricaoClas = ""

					If HandleTubCurrent.ToString.ToLower = HandleTub.ToLower Then
						' Grows the array one slot ahead of Cont. The first match gives slots 0
						' and 1 with the node stored at 0; the second gives slots 0 to 2 with the
						' node at 1. The trailing slot stays Nothing. A match whose class fits no
						' case adds no node and does not advance Cont.
						ReDim Preserve ListCab_Detail(Cont + 1)
						If Not Cod_Classe = "" Then DescricaoClas = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & Cod_Classe & "'")(0).Item(AeleClasBLL._CLASDES)

						' Only the four configured classes (telephone, logic, alarm and CFTV)
						' produce a node.
						Select Case Cod_Classe
								'Tratamento de cabos para servicos prediais auxiliares
							Case My.Settings.CodClas_Telefone
								' Each field shows "-" when the block has no cable buffer.
								Dim Cod_Distrib, DescCabo, QuantCabPares As String
								Cod_Distrib = "-" : DescCabo = "-" : QuantCabPares = "-"

								Dim ObjRbCab As ResultBuffer
								' In the telephone buffer, items 4 to 6 are distributor, cable
								' description and cable count.
								ObjRbCab = ObjDB.GetXDataForApplication(mVar_AdsAppName)

								If Not ObjRbCab Is Nothing Then
									With ObjRbCab
										Cod_Distrib = .AsArray(4).Value.ToString
										DescCabo = .AsArray(5).Value.ToString
										QuantCabPares = .AsArray(6).Value.ToString
									End With
								End If

								TreeFinal = New TreeNode : DtRow = DtAeleBase.Select("CodEle = '" & Cod_Base & "'")(0)
								TreeFinal.Text = DescricaoClas
								TreeDescCabo = TreeFinal.Nodes.Add("Descrição - " & DtRow(AeleBaseBLL._ELELEG).ToString & "")
								TreeDistrib = TreeFinal.Nodes.Add("Distribuidor - " & Cod_Distrib & "")
								TreeNameDistrib = TreeFinal.Nodes.Add("Descrição do Cabo - " & DescCabo & "")
								TreeQuantCaboFio = TreeFinal.Nodes.Add("Contagem dos cabos - " & QuantCabPares & "")

								ListCab_Detail(Cont) = TreeFinal
								Cont += 1

								'Cabo Lógica
							Case My.Settings.CodClas_CLogica
								Dim Cod_Distrib, DescCabo, DescCabo_PavOrigin, PontoIni_Cabo, PontoFim_Cabo, Cod_PavOrigin As String
								Cod_Distrib = "-" : DescCabo = "-" : DescCabo_PavOrigin = "-" : PontoIni_Cabo = "-" : PontoFim_Cabo = "-"

								Dim ObjRbCab As ResultBuffer
								' In the logic buffer, items 4 to 8 are distributor, cable
								' description, original floor, start point and end point.
								ObjRbCab = ObjDB.GetXDataForApplication(mVar_AdsAppName)

								If Not ObjRbCab Is Nothing Then
									With ObjRbCab
										Cod_Distrib = .AsArray(4).Value.ToString
										DescCabo = .AsArray(5).Value.ToString
										DescCabo_PavOrigin = .AsArray(6).Value.ToString
										PontoIni_Cabo = .AsArray(7).Value.ToString
										PontoFim_Cabo = .AsArray(8).Value.ToString
									End With
								End If

								TreeFinal = New TreeNode : DtRow = DtAeleBase.Select("CodEle = '" & Cod_Base & "'")(0)
								TreeFinal.Text = DescricaoClas
								TreeDescCabo = TreeFinal.Nodes.Add("Descrição - " & DtRow(AeleBaseBLL._ELELEG).ToString & "")
								TreeDistrib = TreeFinal.Nodes.Add("Distribuidor - " & Cod_Distrib & "")
								TreeNameDistrib = TreeFinal.Nodes.Add("Descrição do Cabo - " & DescCabo & "")
								TreePontDist = TreeFinal.Nodes.Add("Pavimento original - " & DescCabo_PavOrigin & "")
								TreePontIni = TreeFinal.Nodes.Add("Ponto Inicial - " & PontoIni_Cabo & "")
								TreePontFim = TreeFinal.Nodes.Add("Ponto final - " & PontoFim_Cabo & "")
								' The length shown is the value SelectTub passes in, which already
								' includes the conduit height.
								TreeQuantCaboFio = TreeFinal.Nodes.Add("Tamanho cabo - " & CStr(LenTub) & "")
								ListCab_Detail(Cont) = TreeFinal
								Cont += 1

								'Cabo Alarme
							Case My.Settings.CodClas_Alarme
								Dim Cod_Distrib, DescCabo As String
								Cod_Distrib = "-" : DescCabo = "-"

								Dim ObjRbCab As ResultBuffer
								' In the alarm buffer, only items 4 and 5 are read: distributor
								' and cable description.
								ObjRbCab = ObjDB.GetXDataForApplication(mVar_AdsAppName)

								If Not ObjRbCab Is Nothing Then
									With ObjRbCab
										Cod_Distrib = .AsArray(4).Value.ToString
										DescCabo = .AsArray(5).Value.ToString
									End With
								End If

								TreeFinal = New TreeNode : DtRow = DtAeleBase.Select("CodEle = '" & Cod_Base & "'")(0)
								TreeFinal.Text = DescricaoClas
								TreeDescCabo = TreeFinal.Nodes.Add("Descrição - " & DtRow(AeleBaseBLL._ELELEG).ToString & "")
								TreeDistrib = TreeFinal.Nodes.Add("Distribuidor - " & Cod_Distrib & "")
								TreeNameDistrib = TreeFinal.Nodes.Add("Descrição do Cabo - " & DescCabo & "")
								ListCab_Detail(Cont) = TreeFinal
								Cont += 1

								'Cabo CFTV
							Case My.Settings.CodClas_Cftv
								Dim Cod_Distrib, CameraAtend, DescCabo, QuantCabPares As String
								Cod_Distrib = "-" : DescCabo = "-" : CameraAtend = "-" : QuantCabPares = "-"

								Dim ObjRbCab As ResultBuffer
								' In the CFTV buffer, items 4 to 7 are read, with the cameras
								' served at item 5, ahead of the cable description.
								ObjRbCab = ObjDB.GetXDataForApplication(mVar_AdsAppName)

								If Not ObjRbCab Is Nothing Then
									With ObjRbCab
										Cod_Distrib = .AsArray(4).Value.ToString
										CameraAtend = .AsArray(5).Value.ToString
										DescCabo = .AsArray(6).Value.ToString
										QuantCabPares = .AsArray(7).Value.ToString
									End With
								End If

								TreeFinal = New TreeNode : DtRow = DtAeleBase.Select("CodEle = '" & Cod_Base & "'")(0)
								TreeFinal.Text = DescricaoClas
								TreeDescCabo = TreeFinal.Nodes.Add("Descrição - " & DtRow(AeleBaseBLL._ELELEG).ToString & "")
								TreeDistrib = TreeFinal.Nodes.Add("Distribuidor - " & Cod_Distrib & "")
								TreeNomeCamer = TreeFinal.Nodes.Add("Câmeras atendidas - " & CameraAtend & "")
								TreeNameDistrib = TreeFinal.Nodes.Add("Descrição do Cabo - " & DescCabo & "")
								TreeQuantCaboFio = TreeFinal.Nodes.Add("Contagem dos cabos - " & QuantCabPares & "")
								ListCab_Detail(Cont) = TreeFinal
								Cont += 1
						End Select
					End If
				Next
			End Using

			Return ListCab_Detail

		Catch ex As Exception
			LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações relacionadas a tubulação em questão - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmTubDetail001", False, "", "suportetecnico@empresa.example", False)
			Return Nothing
		End Try
	End Function
	''' <summary>
	''' Asks the user to pick a conduit and fills the tree from it. Picking repeats until
	''' IsTubulacao accepts the entity; cancel or error shows the form again and returns Nothing.
	''' The conduit buffer then supplies the main node and, through its last two items, the circuit
	''' count and the circuit handles whose XData fill the circuit nodes. Finally the complement and
	''' detail builders add their nodes under the main node, and True is returned.
	''' </summary>
	Public Function SelectTub()
		Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor

		Dim acCurDb As Autodesk.AutoCAD.DatabaseServices.Database
		acCurDb = Application.DocumentManager.MdiActiveDocument.Database

		Dim acSSPrompt As PromptEntityOptions
		acSSPrompt = New PromptEntityOptions(vbLf & "Selecione a tubulação da indicação : ")

		Dim HandlePline, NameLyr As String
		Dim LenTub As Double = 0
		Dim NameApp As String = ""
		Dim Result = Nothing
		Dim AlturaTub As Double = 0
		Dim ArrayResult As ArrayList
		Dim PrincipalNode As TreeNode
		Dim LibSymbol As LibrarySymbol

		'Definição das possíveis entidades que podem ser selecionadas...
		acSSPrompt.SetRejectMessage("Você deve selecionar uma tubulação válida !" & vbCrLf)
		' Lines, polylines and block references are accepted at the prompt. A block is only useful
		' when it carries detail XData that points to a conduit.
		acSSPrompt.AddAllowedClass(GetType(Autodesk.AutoCAD.DatabaseServices.Polyline), False)
		acSSPrompt.AddAllowedClass(GetType(Autodesk.AutoCAD.DatabaseServices.Line), False)
		acSSPrompt.AddAllowedClass(GetType(Autodesk.AutoCAD.DatabaseServices.BlockReference), False)

		' Old results are removed before the new pick, and the form stays hidden while the user
		' picks in the drawing.
		trvData.Nodes.Clear()
		' Seleciona as entidades
		Me.Hide()
		Do
			Dim acSSPPointRes As Object = ed.GetEntity(acSSPrompt)
			btnUpdateDetail.Visible = False
			'Define a condição para selecionar a tubulação
			Select Case acSSPPointRes.Status
				Case PromptStatus.OK
					'Seleciona a entidade principal escolhida pelo usuário...
					Dim ObjDbPolyline As Object = Nothing
					Dim ObjDbTub As Object
					Dim HandleTub As String = ""
					Dim IdObjTub As ObjectId
					Dim ObjDB As DBObject
					ObjDB = LibCad.ObjectFromObjectId(CType(acSSPPointRes, PromptEntityResult).ObjectId, OpenMode.ForRead)
					Dim rb As ResultBuffer

					' A picked detail marker redirects to its conduit, because item 3 of its
					' detail XData is the conduit handle.
					rb = ObjDB.GetXDataForApplication(My.Settings.XDataName_Detail_Tub)
					HandleTub = ""
					If Not rb Is Nothing Then
						HandleTub = rb.AsArray(3).Value.ToString
					End If

					If Not HandleTub = "" Then
						'Localiza o objeto...
						ObjDbTub = LibCad.ObjectFromHandle(HandleTub, Nothing)
						IdObjTub = ObjDbTub.ObjectId
					Else
						IdObjTub = CType(acSSPPointRes, PromptEntityResult).ObjectId
					End If

					Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction
						Dim acEnt As DBObject = acTrans.GetObject(IdObjTub, OpenMode.ForRead)

						' Only a polyline or a line counts as a conduit. Anything else leaves
						' ObjDbPolyline as Nothing and the prompt repeats.
						If TypeOf acEnt Is Polyline Then
							Dim acPline As Polyline = acEnt
							ObjDbPolyline = acPline
						ElseIf TypeOf acEnt Is Line Then
							Dim acLine As Line = acEnt
							ObjDbPolyline = acLine
						End If
						acTrans.Commit()
					End Using

					If ObjDbPolyline Is Nothing Then
						MsgBox("A tubulação selecionada não é uma tubulação do software ou as suas propriedades foram retiradas. Verifique por favor e se necessário, insira novamente a tubulação no trecho consultado...", MsgBoxStyle.Information, "Tubulação inválida")
						Continue Do
					End If

					'Armazena o handle da tubulação que está sendo selecionada
					HandlePline = ObjDbPolyline.Handle.ToString
					' ObjDbPolyline is typed Object, so Handle and Length are resolved at run time
					' for either type.
					LenTub = ObjDbPolyline.Length
					LibSymbol = New LibrarySymbol

					' Returns Nothing for entities without conduit data. Otherwise item 0 is the
					' conduit handle, item 1 goes to the height lookup, and item 2 is replaced
					' below.
					ArrayResult = LibSymbol.IsTubulacao(ObjDbPolyline, acCurDb)

					If ArrayResult Is Nothing Then
						MsgBox("A tubulação selecionada não é uma tubulação do software ou as suas propriedades foram retiradas. Verifique por favor e se necessário, insira novamente a tubulação no trecho consultado...", MsgBoxStyle.Information, "Tubulação inválida")
					Else
						Exit Do
					End If

				Case PromptStatus.Cancel
					ed.WriteMessage("Comando cancelado pelo usuário...")
					Me.Visible = True
					Return Nothing

				Case PromptStatus.Error
					ed.WriteMessage("Erro ao selecionar a tubulação da indicação. Tente novamente !")
					Me.Visible = True
					Return Nothing

				Case Else
					Me.Visible = True
					Return Nothing
			End Select
		Loop

		Dim LibTubulacao As New LibraryTubulacao
		Dim Alt_Tub As New ArrayList
		' Only the first value of the returned list is used, as the height that is later added to
		' the length.
		Alt_Tub = LibTubulacao.ACAD_ReturnAlturaLength_Tubulacao(ArrayResult(0), ArrayResult(1), Nothing)
		If Alt_Tub.Count > 0 Then AlturaTub = Alt_Tub(0)

		' The group's XData lists every application's data (details too); the positions below are
		' those of the conduit's own buffer.
		ArrayResult(2) = CType(LibCad.ObjectFromHandle(ArrayResult(0), Nothing), DBObject).GetXDataForApplication(mVar_AdsAppName)
		If Not ArrayResult(2) Is Nothing Then
			Dim ArrayXdata As New ArrayList
			Dim Str_DescClass, Str_CodBase, Str_NameApp, Str_Quadro, Tit_Data As String
			Dim Larg_Tub As Decimal = 0 'Armazena o diâmetro nominal...
			Str_DescClass = "" : Str_CodBase = "" : Str_NameApp = "" : Str_Quadro = ""
			Tit_Data = ""
			Larg_Tub = 0

			' Filled on first use from the AeleBase table through the shared OleDb connection,
			' which is opened first when none exists. Later selections reuse the table.
			If DtAeleBase Is Nothing Then

				DtAeleBase = New DataTable
				If Component_Library.ConnApower Is Nothing Then
					Component_Library.ValidateConnection("all")
				End If

				Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("Select * From AeleBase", Component_Library.ConnApower)
				da.Fill(DtAeleBase)
			End If


			' In the conduit buffer, item 2 is the element code looked up in AeleBase, item 3 the
			' board, item 4 the title and item 5 the nominal width. The last two items hold the
			' brace-wrapped lists handled below.
			Str_CodBase = CStr(ArrayResult(2).AsArray(1).Value)
			Str_NameApp = CStr(ArrayResult(2).AsArray(2).Value)
			Str_Quadro = CStr(ArrayResult(2).AsArray(3).Value)
			Tit_Data = CStr(ArrayResult(2).AsArray(4).Value)
			Larg_Tub = CDec(ArrayResult(2).AsArray(5).Value)

			'Define as informações para tubulação principal...
			Dim DtRow As DataRow = DtAeleBase.Select("CodEle = '" & Str_NameApp & "'")(0)

			For Each ObjXdata In ArrayResult(2).AsArray
				Dim Obj As TypedValue = ObjXdata
				If Obj.TypeCode = DxfCode.ExtendedDataHandle Then
					ArrayXdata.Add(ObjXdata)
				End If
			Next

			' Index of the buffer's last item.
			Dim Cont As Integer = CType(ArrayResult(2).asarray, TypedValue()).Count - 1
			Dim ContCab_ServPred As Integer = 0

			Dim Str_NomeCirc As String = ""
			Str_NameApp = CStr(ArrayResult(2).asarray(Cont).Value)
			Dim DetailJump As String = ""
			Dim DetailCab As String = ""

			If Not ArrayResult(2) Is Nothing Then
				' The second-to-last item is a list such as "{A@1}{A@2}{B@1}". Removing "{" and
				' splitting on "}" gives "A@1", "A@2", "B@1" and an empty piece. Counting the
				' distinct parts before "@", each wrapped in pipes so that "A" cannot match inside
				' "AB", gives 2.
				Dim Col() As String = CStr(ArrayResult(2).AsArray(Cont - 1).Value.Replace("{", "")).Split("}")
				For Each item In Col
					If Not item.ToString.Trim = "" Then
						DetailCab = "|" & item.ToString.Split("@")(0) & "|"

						If Not DetailJump.Contains(DetailCab) Then
							DetailJump = DetailJump & DetailCab
							ContCab_ServPred += 1
						End If
					End If
				Next
			End If

			' The last item lists handles as "{h1}{h2}". Splitting on "}" gives "{h1", "{h2" and
			' an empty piece; the loop below strips the braces and skips the empty pieces.
			Dim ArraySplit() As String = (Str_NameApp).ToString.Split("}")
			Result = ArraySplit

			' The conduit height is added to its drawn length. The sum is both displayed and
			' passed to GetAllCondut_Complement.
			LenTub += AlturaTub

			' The first child, "Descrição - ...", is the text the edit panel later splits on
			' hyphens.
			PrincipalNode = trvData.Nodes.Add("Dados da tubulação - " & Tit_Data)
			Dim TreeDescTub As TreeNode = PrincipalNode.Nodes.Add("Descrição - " & DtRow(AeleBaseBLL._ELELEG))
			Dim TreeQuadroTub As TreeNode = PrincipalNode.Nodes.Add("Quadro - " & Str_Quadro)
			Dim TreeLenTub As TreeNode = PrincipalNode.Nodes.Add("Tamanho da tubulação - " & CStr(Math.Round(LenTub, 2)))
			Dim TreeDimen As TreeNode = PrincipalNode.Nodes.Add("Diâmetro/Dimensões - " & CStr(Larg_Tub))
			Dim TreeNumSerPred As TreeNode = PrincipalNode.Nodes.Add("Quantidade de circuitos relacionados - " & CStr(ContCab_ServPred))
			PrincipalNode.Expand()

			'Navegação sobre os dados do circuito relacionadas ao cabo...
			Dim LibraryCad As New LibraryCad
			Dim Cond_Detail As String = ""

			For Each item In Result
				Cond_Detail = CStr(item)
				Cond_Detail = Cond_Detail.Replace("{", "") : Cond_Detail = Cond_Detail.Replace("}", "")

				If Not Cond_Detail.ToString.Trim = "" Then
					Dim Obj As Autodesk.AutoCAD.DatabaseServices.Entity = LibraryCad.ObjectFromHandle(Cond_Detail, Nothing)
					Dim ResultBuffer As ResultBuffer
					If Not Obj Is Nothing Then
						' Each circuit object's FolderApp_Name buffer gives the designation code
						' (item 2), board (item 3) and circuit text (item 4).
						ResultBuffer = Obj.GetXDataForApplication(My.Settings.FolderApp_Name)
						Dim QuadroCab As String = ""

						If Not ResultBuffer Is Nothing Then
							Dim Circuit_Text, Desig_Cab As String
							Dim ContTypVal As Boolean = False
							Dim ContOthTypVal As Boolean = False
							With ResultBuffer
								Desig_Cab = CStr(.AsArray(2).Value)
								QuadroCab = CStr(.AsArray(3).Value)
								Circuit_Text = CStr(.AsArray(4).Value)
							End With
							Dim NameCab As String = ""
							' The cable code is the first non-real value after the first real
							' value. For items [..., 1.5, 2.5, "CB", ...], NameCab becomes "CB".
							For Each ObjTv As TypedValue In ResultBuffer.AsArray
								If ObjTv.TypeCode = DxfCode.ExtendedDataReal Then ContTypVal = True
								If ContTypVal = True And Not ObjTv.TypeCode = DxfCode.ExtendedDataReal Then
									ContOthTypVal = True
								End If
								If ContOthTypVal = True Then
									NameCab = CStr(ObjTv.Value) : Exit For
								End If
							Next
							' Assumes the designation code has a row in AeleBase.
							DtRow = DtAeleBase.Select("CodEle = '" & Desig_Cab & "'")(0)


							Dim TreeCircuito As TreeNode = TreeNumSerPred.Nodes.Add("Circuito " & Circuit_Text & " - " & DtRow(AeleBaseBLL._ELELEG) & "")
							Dim TreePavimento As TreeNode = TreeCircuito.Nodes.Add("Quadro - " & QuadroCab & "")
							Dim TreeNume As TreeNode = TreeCircuito.Nodes.Add("Circuito - " & Circuit_Text & "")
							Dim DtRowCab() As DataRow = DtAeleBase.Select("CodEle = '" & NameCab & "'")

							' The cable line is added only when the cable code is found in
							' AeleBase.
							If DtRowCab.Count > 0 Then
								Dim TreeCab As TreeNode = TreeCircuito.Nodes.Add("Cabo/Fio - " & DtRowCab(0)(AeleBaseBLL._ELELEG) & "")
							End If
						End If

					Else
						' Shown in place of the circuit data when a listed handle yields no
						' object.
						Dim TreeCab As TreeNode = TreeNumSerPred.Nodes.Add("Os dados do(s) circuito(s) podem estar corrompidos ou não foram informados corretamente. Verifique por favor!")
					End If
				Else
					ContCab_ServPred -= 1
				End If
			Next
		End If
		LibSymbol = Nothing
		' HandlePline is the picked line's or polyline's own handle, and it is compared with the
		' handle stored in each cable block.
		Dim TreeTubDet() As TreeNode = GetAllCondut_Complement(HandlePline, LenTub)

		If Not TreeTubDet Is Nothing And Not PrincipalNode Is Nothing Then
			For Each item In TreeTubDet
				If Not item Is Nothing Then
					PrincipalNode.Nodes.Add(item)
				End If
			Next
		End If

		' Receives the whole IsTubulacao result but reads only item 0, the conduit handle.
		TreeTubDet = GetAllCondut_ComplementDetail(ArrayResult)
		If Not TreeTubDet Is Nothing And Not PrincipalNode Is Nothing Then
			For Each item In TreeTubDet
				If Not item Is Nothing Then
					PrincipalNode.Nodes.Add(item)
				End If
			Next
		End If

		' Shows the form again after the tree is complete.
		Me.Visible = True

		Return True
	End Function
End Class
