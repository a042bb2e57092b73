' Lists the active drawing's block references in a grid so each can be tied to a group, class,
' attribute details and other records before import. On load the form fills the group and class
' tables from the shared OleDb connection, builds the grid's table through CreateDataTable, loads
' the group combo and fills the layer checklist. A read selects every INSERT entity, keeps only
' those on checked layers when the layer filter is on, and skips references that carry XData under
' the application folder name. For each remaining reference it joins the attribute tags and
' values, picks a preview bitmap and adds a row, then rebinds the grid. Cell clicks route by
' column name to the group or class panel, the attribute form, the supply form or the comp panel,
' and btnSelect stores the chosen combo value in the clicked row's cell Tag.
Imports System.ComponentModel
Imports System.Collections
Imports Galravan.Library.Log
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.StatusBar
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.EditorInput
Imports JalriRa
Imports System.Data
Imports System.Data.OleDb


Public Class frmImportObject

    ''' <summary>
    ''' Receives every exception caught by the handlers below through CreateErrorGalravan, so it
    ''' must exist before any event fires.
    ''' </summary>
    Private LibError As LibraryError
    ''' <summary>
    ''' Grid column that SelectAttDetails checks for an empty attribute list. It starts at 3 and
    ''' btnRead sets it to 4 after each read that reaches the binding step.
    ''' </summary>
    Private IndexColumn_ListaAtt As Integer = 3
    Private LibCad As LibraryCad
    ''' <summary>
    ''' Replaced at load by the table from CreateDataTable. Each read clears it before listing
    ''' the blocks again.
    ''' </summary>
    Dim Dt As New Data.DataTable
    Dim DtAeleClasGrid As New Data.DataTable 'Grade de registros para cadastro de classes de símbolos
    Dim DtAeleGrpGrid As New Data.DataTable 'Grade de registros para seleção de grupos de símbolos
    Dim DtAeleBaseGrid As New Data.DataTable 'Grade de registros que ficará em background ao ser chamada ao caminho do banco de dados salvo - modo transparente - nao sera chamado (Fixo)
    Dim DtAeleClasFilter As DataView
    Dim DtAeleGrpFilter As DataView
    Dim DtAeleBaseFilter As DataView
    ''' <summary>
    ''' Business objects for groups and classes, created in New. At load, AeleGrpBLL has its CODGRP
    ''' set to 0 and then fills cboGrp.
    ''' </summary>
    Dim AeleGrpBLL As JalriRa.AeleGrpBLL
    Dim AeleClasBLL As JalriRa.AeleClasBLL

    ''' <summary>
    ''' Builds the helpers right after the designer controls, because Load and the click handlers
    ''' use LibError and AeleGrpBLL without checking them for Nothing.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        LibError = New LibraryError
        LibCad = New LibraryCad
        AeleGrpBLL = New JalriRa.AeleGrpBLL
        AeleClasBLL = New JalriRa.AeleClasBLL
    End Sub

    '------------------------------------------------Procedures Ajustes/manipulações nos controles---------------------------------------------
    Private Sub ExecutaFormInfo()
        ' Reuses the shared loading form when the global already holds one and creates it only
        ' when the global is Nothing.
        If frm_LoadingMini Is Nothing Then
            frm_LoadingMini = New frmLoadingMini
        End If

        frm_LoadingMini.Show()
    End Sub
    ''' <summary>
    ''' Class name passed to every error report raised in this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmImportObject"

    ''' <summary>
    ''' Dispatches on the clicked column's name. Grupo and Classe share one panel and differ only in
    ''' the combo brought to the front, the titles and the marker in txtIdSel. The other three
    ''' columns open forms or panels.
    ''' </summary>
    Private Sub gridSymbol_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridSymbol.CellClick
        Try
            'Seleção de conteúdo na célula 
            With gridSymbol
                ' Clicks on the row header give a column index of -1 and are ignored without a
                ' message.
                If e.ColumnIndex < 0 Then
                    Exit Sub
                End If
                ' Clicks on the header row (index -1) and on rows whose first cell is empty, such
                ' as the new row, get a message and open nothing.
                If e.RowIndex < 0 OrElse Convert.ToString(.Item(0, e.RowIndex).Value) = "" Then
                    MsgBox("Informe um registro válido a ser selecionado primeiro !", MsgBoxStyle.Information, "Registro inválido")
                    Exit Sub
                End If
                ' Each Case lowers its literal as well, so a column named Classe matches "classe"
                ' whatever casing the designer used.
                Select Case .Columns(e.ColumnIndex).Name.ToLower
                    Case "Grupo".ToLower
                        pnlGroup.Visible = True
                        ' The marker written here is what btnSelect_Click reads back to decide
                        ' which cell's Tag receives the combo value.
                        txtIdSel.Text = "grp"
                        lblTitleSel.Text = "Seleção de grupo"
                        ' Both combos sit in the same panel, so the one brought to the front is
                        ' the one the user sees and changes.
                        cboGrp.BringToFront()
                        lblTitleSel.BackColor = Color.LightSteelBlue
                        lblSubTitleSel.Text = "Seleção do GRUPO ao qual o símbolo será relacionado. Cada grupo pode possuir diversas classes, sendo possível assim gerenciar melhor sua importação e cadastro de símbolos..."
                    Case "classe".ToLower
                        pnlGroup.Visible = True
                        txtIdSel.Text = "cls"
                        cboClass.BringToFront()
                        lblTitleSel.Text = "Seleção de classe"
                        lblTitleSel.BackColor = Color.Wheat
                        lblSubTitleSel.Text = "Seleção da CLASSE ao qual o símbolo será relacionado. Cada grupo pode possuir diversas classes, sendo possível assim gerenciar melhor sua importação e cadastro de símbolos..."
                    Case "Attribute".ToLower
                        'chamada de form de atributos
                        SelectAttDetails()
                    Case "IdInsumo".ToLower
                        SelectInsumo()
                    Case "IdComp".ToLower
                        SelectComp()
                End Select
            End With
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Erro ao selecionar o registro de amostra - Chamada de grid - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBENTI001", False, "", "suporte@exemplo.example", False)
        End Try
    End Sub
    Private Sub gridSymbol_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridSymbol.CellContentClick
    End Sub
    Private Sub gridSymbol_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gridSymbol.CellFormatting
        ' An empty picture (the new row's) shows as the style's NullValue, as .NET's grid does and Mono's does not.
        If IsDBNull(e.Value) And e.DesiredType Is GetType(Image) Then e.Value = TryCast(e.CellStyle.NullValue, Image) : e.FormattingApplied = True
    End Sub
    ''' <summary>
    ''' Clearing the global means that any later check of frm_ImportObject for Nothing sees that
    ''' this form is gone.
    ''' </summary>
    Private Sub frmImportObject_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        frm_ImportObject = Nothing
    End Sub
    Private Sub frmImportObject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim LibraryCad As New LibraryCad 'Biblioteca que permite a criação de table com colunas automáticas através de um data reader - Classe de objetos do CAD
            'Preenchimento dos grids de seleção de variáveis
            'Grid para seleção de símbolos de grupos
            Dim command1 As OleDbDataAdapter
            ' Fills the group table with every AeleGrp row sorted by description. It uses
            ' Component_Library.ConnApower as it stands, because only FilterSelectionSet opens
            ' that connection when it is Nothing.
            command1 = New OleDbDataAdapter("Select * From AeleGrp Order by DesGrp Asc", Component_Library.ConnApower)
            command1.Fill(Me.DtAeleGrpGrid)
            AeleGrpBLL.CODGRP = 0
            AeleGrpBLL.FillCbo_Grupo(cboGrp, False)
            command1 = Nothing
            'Grid para seleção de símbolos de classes
            command1 = New OleDbDataAdapter("Select * From AeleClas Order by ClasDes Asc", Component_Library.ConnApower)
            command1.Fill(Me.DtAeleClasGrid)
            ' Replaces the field's initial empty table. btnRead writes rows by column name, so
            ' this table must carry every name used there, from ObjId to Field5.
            Dt = LibraryCad.CreateDataTable("importacaodwg")

            LibraryCad = Nothing
            lblPic.Image = My.Resources.ajax_loader

            ' Runs last inside the same Try, so a failure in any fill above also leaves the layer
            ' checklist empty.
            GALRAVAN_LayersDWG()     'carregamento de layer do dwg aberto

        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de importação de DWG - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmImportObject002", False, "", "suporte@exemplo.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen value into the Tag of the current row's Grupo or Classe cell rather than
    ''' its Value, so the text shown in the grid does not change. Any other text in txtIdSel does
    ''' nothing.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim nameCont As String = txtIdSel.Text.ToLower
        If nameCont = "grp".ToLower Then
            'Selecao do grupo - guarda grupo
            gridSymbol.CurrentRow.Cells("Grupo").Tag = cboGrp.SelectedValue
        ElseIf nameCont = "cls".ToLower Then
            'Selecao de classe - guarda classe
            gridSymbol.CurrentRow.Cells("Classe").Tag = cboClass.SelectedValue
        End If
    End Sub
    Private Sub cboGrp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboGrp.KeyPress
        AutoComplete(cboGrp, e, True, Nothing, False)
    End Sub
    Private Sub cboGrp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGrp.SelectedIndexChanged

    End Sub
    Private Sub btnClosePnlGroup_Click(sender As Object, e As EventArgs) Handles btnClosePnlGroup.Click
        pnlGroup.Visible = False
    End Sub

    Private Sub btnCloseComp_Click(sender As Object, e As EventArgs) Handles btnCloseComp.Click
        pnlComp.Visible = False
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing raises the Disposed event, and that handler clears the frm_ImportObject
        ' global.
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Reads the drawing into Dt inside one transaction. Cont counts only the rows actually added,
    ''' and the error message reports it to show how far the read got.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        '------------------Leitura de seleção do sistema-------------------------
        Dim LibraryCad As New LibraryCad
        Dim LibVba As New LibraryVBA
        Dim objId As ObjectId = Nothing
        Dim nameTable As String = ""
        Dim listatt As String = ""
        Dim handleTxt As String = ""
        Dim layer As String = ""
        Dim blkColor As String = ""
        Dim imagem As String = ""
        Dim LayFilter As String = ""
        Dim Cont As Integer = 0
        Dim EleF As Object = Nothing
        Try
            ' The read runs on the UI thread, so the info panel and form are repainted by hand to
            ' show the wait message before the work starts.
            pnlInfo.Visible = True
            lblInfo.Text = "Carregando informações do DWG. Aguarde..."
            lblInfo.Refresh()
            pnlInfo.Refresh()
            Me.Refresh()
            Me.Visible = True
            Me.BringToFront()

            ' Selects the drawing's block references through the INSERT filter, without prompting
            ' the user.
            Dim ss = FilterSelectionSet()

            ' EleF becomes a pipe-delimited list that starts and ends with "|". For example,
            ' checked layers 0 and Walls give "|0|Walls|", so the Contains test below matches
            ' whole names only and "Wall" does not match "|Walls|".
            If chkLayerFilter.Checked = True Then
                EleF = "|"
                For Each Elem As Object In chkLayer.CheckedItems
                    EleF += Elem.ToString & "|"
                Next
            End If

            ' Counts every selected reference before the layer and XData skips, so it can be
            ' larger than the number of rows listed.
            lblQtdAll.Text = CType(ss, SelectionSet).GetObjectIds().Count.ToString
            lblInfo.Text = "Salvando preview de imagens. Aguarde...."
            lblInfo.Refresh()
            Me.Refresh()

            ' GenerateBlockBmp returns the preview folder. A trailing backslash is added so a
            ' block name can be appended directly.
            Dim PathbmpPreview As String = CStr(LibVba.GenerateBlockBmp(True)) 'Diretorio 

            If Not PathbmpPreview.EndsWith("\") Then
                PathbmpPreview += "\" 'Acrescenta barra invertida no final do nome do arquivo
            End If


            Dim ActiveDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database = ActiveDocument.Database
            Dim NameBlock As String = ""
            Dim Handle2 As String = ""
            Dim ListaAtt2 As String = ""
            Dim AttributeRefAux As String

            ' Each read starts from an empty table, so rows from an earlier read do not stay in
            ' the grid.
            Dt.Rows.Clear()
            Dim dtBlock As Transaction = acCurDb.TransactionManager.StartTransaction()

            'seleção do dwg ativo e leitura do conteudo selecionado
            Using tr As Autodesk.AutoCAD.DatabaseServices.Transaction = dtBlock
                Dim ListaHandle As New ArrayList()

                ' Each id comes from the INSERT filter, which is why every object is read as a
                ' BlockReference.
                For Each selObjId As ObjectId In ss.GetObjectIds()
                    'transação do objeto selecionado
                    'for each object in the selection
                    Dim BlockReferencePluginTable As BlockReference = tr.GetObject(selObjId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                    NameBlock = BlockReferencePluginTable.Name.ToString
                    Handle2 = BlockReferencePluginTable.Handle.ToString
                    objId = BlockReferencePluginTable.ObjectId
                    layer = BlockReferencePluginTable.Layer.ToString
                    ' With the filter on, the layer is lowered and compared against the lowered
                    ' EleF. A reference on an unchecked layer jumps to the next id without adding
                    ' a row or counting.
                    If chkLayerFilter.Checked = True Then
                        If EleF.ToString.ToLower.Contains("|" & layer.ToLower & "|") = False Then
                            GoTo ProximoRegistro
                        End If
                    End If
                    blkColor = BlockReferencePluginTable.Color.ColorNameForDisplay
                    imagem = ""
                    '--------------------------------Leitura de atributos dos blocos selecionados------------------------------------
                    '************************Leitura de Xdata com atributos*******************************************
                    Dim resbuf As Object = LibraryCad.GetXData(BlockReferencePluginTable.ObjectId, My.Settings.FolderApp_Name)
                    ListaAtt2 = ""
                    If resbuf Is Nothing Then
                        ' Attributes are joined as tag|value@ per attribute. For example, tags A
                        ' and B with values 1 and 2 give "A|1@B|2@", and a block with no
                        ' attributes leaves ListaAtt empty.
                        For Each attObjId As Object In BlockReferencePluginTable.AttributeCollection
                            Dim attRef As AttributeReference = TryCast(attObjId.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead, False), AttributeReference)
                            AttributeRefAux = ListaAtt2 & attRef.Tag.ToString & "|" & attRef.TextString.ToString & "@"
                            ListaAtt2 = AttributeRefAux
                        Next
                        ListaHandle.Add(selObjId.ToString & "|" & Handle2.ToString & "|" & NameBlock & "|" & imagem)
                    Else
                        GoTo ProximoRegistro
                    End If
                    Dim row As DataRow = Dt.NewRow

                    row("ObjId") = objId
                    row("NameBlock") = NameBlock
                    row("ListaAtt") = ListaAtt2
                    row("Handle") = Handle2
                    ' Names containing a backslash, asterisk, slash or apostrophe skip the file
                    ' lookup and get the default icon. Anonymous block names start with an
                    ' asterisk, so they always fall here.
                    If NameBlock.ToString.Contains("\") = False And NameBlock.ToString.Contains("*") = False And NameBlock.ToString.Contains("/") = False And NameBlock.ToString.Contains("'") = False Then
                        ' The preview is expected as "<block name>.bmp" inside the folder returned
                        ' by GenerateBlockBmp. GDI+ opens the file by the name given, so the
                        ' names are passed through GetFullPath, which gives them in the machine's form.
                        If My.Computer.FileSystem.FileExists(PathbmpPreview & NameBlock & ".bmp") Then
                            row("ImgBlock") = New Bitmap(IO.Path.GetFullPath(PathbmpPreview & NameBlock & ".bmp"))
                        Else
                            ' The fallback icon is the IconGalravan setting joined to Diretorio.
                            ' It is used when no preview file exists for the block.
                            row("ImgBlock") = New Bitmap(IO.Path.GetFullPath(Diretorio & My.Settings.IconGalravan.ToString))
                        End If
                    Else
                        row("ImgBlock") = New Bitmap(IO.Path.GetFullPath(Diretorio & My.Settings.IconGalravan.ToString))
                    End If
                    ' The other columns get defaults. EleMenu is the block name and EleLeg
                    ' prefixes it, so block DOOR gives "Descrição - DOOR". The layer and the
                    ' display colour come from the reference.
                    row("CodClas") = ""
                    row("EleMenu") = NameBlock.ToString
                    row("EleLeg") = "Descrição - " & NameBlock.ToString
                    row("CodLay") = layer
                    row("EleCor") = blkColor
                    row("EleEsc") = ""
                    row("EleLType") = ""
                    row("Field1") = ""
                    row("Field2") = ""
                    row("Field3") = ""
                    row("Field4") = ""
                    row("Field5") = ""
                    Dt.Rows.Add(row)
                    ' Counted only after the row is added, so skipped references never raise Cont.
                    Cont = Cont + 1
ProximoRegistro:
                Next
                ' Committing ends the transaction normally. The references are only read
                ' above.
                tr.Commit()
            End Using
            dtBlock.Dispose()
            dtBlock = Nothing
            ' The grid columns bind by DataPropertyName, so the names written into each row must
            ' match them.
            ' Mono's grid adds a row to the list when it is re-bound while its new row is current.
            gridSymbol.AllowUserToAddRows = False
            ' Rebinding the binding source makes the grid show the refreshed table.
            DtImportBindingSource.DataSource = Dt
            gridSymbol.AllowUserToAddRows = True
            With gridSymbol
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                ' After a read, SelectAttDetails checks column 4 for the attribute list instead of
                ' the initial 3.
                IndexColumn_ListaAtt = 4
                .Refresh()
            End With

        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura do DWG - Simbologia (" & Cont & ") - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmImportObject001", False, "", "suporte@exemplo.example", False)
        Finally
            '-------------------------------------------------------------------------------------------------------------------------------
            Me.pnlInfo.Visible = False
            Me.Refresh()
            LibraryCad = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The layer checklist can be used only while the filter is on, which matches btnRead reading
    ''' the checked layers only in that case.
    ''' </summary>
    Private Sub chkLayerFilter_CheckedChanged(sender As Object, e As EventArgs) Handles chkLayerFilter.CheckedChanged
        If chkLayerFilter.Checked = True Then
            chkLayer.Enabled = True
        Else
            chkLayer.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Adds each name from LayersToList to the checklist and then sorts it. Returns True, or False
    ''' after logging the error. Items are appended, so a second call would list each layer twice.
    ''' </summary>
    Public Function GALRAVAN_LayersDWG()
        Try
            Dim LibraryCad As New LibraryCad
            '-------------------------busca de layers do dwg aberto--------------------
            Dim Lista
            With LibraryCad
                Lista = .LayersToList
                For Each NomeLayer In Lista
                    Me.chkLayer.Items.Add(NomeLayer.ToString)
                Next NomeLayer
                chkLayer.Sorted = True
            End With
            '--------------------------------------------------------------------------
            Return True
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar a lista de layers do DWG corrente - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@exemplo.example", False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Opens the shared APOWER connection first when it is Nothing, and returns Nothing if the
    ''' result is not an OleDbConnection. It then returns the SelectAll result, or Nothing for any
    ''' other status or on an error, which is shown in a message box.
    ''' </summary>
    Public Function FilterSelectionSet()
        'use this array list to build the filters for the selection job
        Dim filterlist As New ArrayList()
        Dim itemListHead As New ArrayList
        Dim itemListObjCAD As New ArrayList

        Dim LibraryConnection As New LibraryConnection
        'open the database connection if it hasn't already been opened
        Try

            If Component_Library.ConnApower Is Nothing Then

                With LibraryConnection
                    .PathDb = "APOWER"
                    Component_Library.ConnApower = CType(.ReturnConn_DB_New(), OleDb.OleDbConnection)
                End With

                If Not TypeOf Component_Library.ConnApower Is OleDb.OleDbConnection Then
                    Return Nothing
                End If

            End If

            ' add a filter to select nothing but inserts
            Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            ' A single DXF group 0 value of INSERT limits SelectAll to block references in the
            ' active drawing.
            Dim dxfCodes(0) As TypedValue
            dxfCodes(0) = New TypedValue(DxfCode.Start, "INSERT")
            Dim selFilter As SelectionFilter = New SelectionFilter(dxfCodes)
            Dim selectionRes As PromptSelectionResult = ed.SelectAll(selFilter)
            If selectionRes.Status = PromptStatus.OK Then
                Return selectionRes.Value
            Else
                Return Nothing
            End If
        Catch ex As System.Exception
            MsgBox("Não foi possível selecionar os objetos - FSel - " & ex.Message, MsgBoxStyle.Information, "Seleção")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows the comp panel over the form; btnCloseComp hides it again.
    ''' </summary>
    Public Function SelectComp() As Boolean
        Me.pnlComp.Visible = True
    End Function

    ''' <summary>
    ''' Shows the supply form modally and clears the global after it closes, so every call creates a
    ''' new form. Returns True, or False after logging an error.
    ''' </summary>
    Public Function SelectInsumo()

        Try
            If frm_Insumo Is Nothing Then
                frm_Insumo = New frmInsumo
            End If
            With frm_Insumo
                .TopMost = True
                .ShowDialog()
            End With
            frm_Insumo = Nothing

            Return True

        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição de relacionamento de informações - Insumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmImportObject004", False, "", "suporte@exemplo.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the attribute form for the current row after rejecting rows whose IndexColumn_ListaAtt
    ''' cell is empty. The values are taken by fixed column positions, so reordering the grid's
    ''' columns changes what the form receives.
    ''' </summary>
    Public Function SelectAttDetails()
        Try
            With gridSymbol
                If .CurrentRow.Cells(IndexColumn_ListaAtt).Value.ToString = "" Then
                    MsgBox("Não foram encontrados atributos válidos para o bloco selecionado. Verifique por favor!", MsgBoxStyle.Information, "Atributo não encontrado")
                    Return False
                End If
                Dim HandleAtt As String = ""
                Dim Atributes As String = ""
                Dim NameBlock As String = ""
                Dim CodClas As String = ""
                Dim indexObjId As Integer = 3
                Dim indexHandle As Integer = 4
                Dim indexNameBlock As Integer = 1
                Dim indexAtt As Integer = 2
                Dim indexCodClas As Integer = 6
                HandleAtt = .CurrentRow.Cells(indexHandle).Value.ToString
                Atributes = .CurrentRow.Cells(indexObjId).Value.ToString
                NameBlock = .CurrentRow.Cells(indexNameBlock).Value.ToString
                Dim objId = .CurrentRow.Cells(indexAtt).Value.ToString
                CodClas = .CurrentRow.Cells(indexCodClas).Value.ToString
                ' Same modal pattern as SelectInsumo: create the form if needed, show it, then
                ' clear the global so the next call builds a fresh one.
                If frm_ImportAtt Is Nothing Then
                    frm_ImportAtt = New frmImportAtt
                End If
                With frm_ImportAtt
                    .HandleObj = HandleAtt
                    .ListaAtt = Atributes
                    .CodClas = CodClas 'Código da Classe associada ao registro
                    .TextoInfo = "Informações complementares:" & vbCr & "Nome do bloco:" & NameBlock & vbCr & "Identificador:" & objId
                    .TopMost = True
                    .ShowDialog()
                End With
                frm_ImportAtt = Nothing
            End With
            Return True

        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição na leitura do detalhamento de atributos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmImportObject003", False, "", "suporte@exemplo.example", False)
            Return False
        End Try
    End Function

    Dim wrkDeploy As New System.ComponentModel.BackgroundWorker

End Class
