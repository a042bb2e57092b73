' Runs selectable audits over the active AutoCAD drawing from a modeless form and shows what they
' find in a tree. The user ticks options in lstOptions, and btnAudit_Click maps each option ID to
' an audit routine. Each routine appends finding rows to the shared DtFunctions_Audit table,
' numbering them with CountAudit, and FillTrvView_Auditoria groups those rows by audit type and
' severity level. Each leaf node carries the object's handle, so double-clicking it lets
' ZoomObjects highlight the object and zoom the current view to it. DtFunctions_Audit must exist
' before any audit runs, so frmAudit_Load creates it.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Microsoft.Win32
Imports Autodesk.AutoCAD.Geometry
Imports System.Drawing.Color
Imports System.Drawing
Imports Application = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports DataTable = System.Data.DataTable
Imports DataColumn = System.Data.DataColumn

Imports Galravan.Library
Imports Galravan.Library.Relato

''' <summary>
''' Form hosting the audit checklist, the progress bars and the result tree. Its audit routines
''' share DtFunctions_Audit, so findings from several ticked options of one click collect in a
''' single table.
''' </summary>
Public Class frmAudit
    Dim LibError As LibraryError
    ''' <summary>
    ''' Option rows (ID, DESCRICAO, OBS) bound to lstOptions. SelectedValueChanged reads them back
    ''' to show the OBS text.
    ''' </summary>
    Dim DtFunctions As New DataTable
    ''' <summary>
    ''' Cache of drawing groups with their handle lists. ExecuteAuditProject_CircNotReference builds
    ''' it only while it is Nothing, so it is filled once per form instance and reused afterwards.
    ''' </summary>
    Dim DtFunctions_Group As DataTable = Nothing
    ''' <summary>
    ''' Findings table with the "audit" schema. Every audit routine writes into it, and it is
    ''' cleared at the start of each audit click.
    ''' </summary>
    Dim DtFunctions_Audit As New DataTable
    ''' <summary>
    ''' Next finding ID. Routines resync it from the row count so IDs continue across the audits run
    ''' in one click.
    ''' </summary>
    Dim CountAudit As Integer = 1
    ''' <summary>
    ''' Class name passed to the error logger so that logged errors identify this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmAudit"

    Public Sub New()

        'Chamada obrigatória pelo Windows Form Designer
        InitializeComponent()

        'Instanciar classes...
        LibError = New LibraryError

    End Sub

    Private Sub btnAudit_Click(sender As System.Object, e As System.EventArgs) Handles btnAudit.Click

        Try

            ' With nothing ticked the user is told and the method leaves. The Finally block still
            ' runs, so lblWait is hidden again either way.
            If lstOptions.CheckedItems.Count <= 0 Then

                MsgBox("Informe pelo menos um item a ser validado na auditoria do projeto!", MsgBoxStyle.Information, "Nenhuma opção selecionada")

                lstOptions.Focus()

                Exit Sub

            Else

                lblWait.Visible = True

                ' Refresh forces the label to paint now, because the audits run synchronously on
                ' the UI thread and would otherwise block the repaint until they finish.
                lblWait.Refresh()

            End If

            DtFunctions_Audit.Rows.Clear()

            ' IDs restart at 1 for each run, matching the freshly cleared table.
            CountAudit = 1

            Dim C As Integer = 1

            For Each ItOptions In lstOptions.CheckedItems

                ' Column 0 of the bound row is the Int16 ID. The option rows were given "001" and
                ' "002", which the column converts to 1 and 2, so ticking the second option gives
                ' C = 2.
                C = CType(ItOptions, DataRowView).Row.ItemArray(0)

                ' Option 1 runs the corrupted tubing check and option 2 the missing-circuit check.
                ' Any other ID falls back to the tubing check.
                Select Case C

                    Case 1 : ExecuteAuditProject_TubCorrompida()

                    Case 2 : ExecuteAuditProject_CircGhost()

                    Case Else : ExecuteAuditProject_TubCorrompida()

                End Select

            Next

            ' DtFunctions_Audit is emptied at the start of each click, so the tree shows only
            ' the findings of this run.
            FillTrvView_Auditoria(trvAuditResult, True, DtFunctions_Audit)

        Catch ex As Exception

        Finally

            ' Runs on every path, including the early exit and any exception, so the wait label
            ' never stays visible.
            lblWait.Visible = False

            lblWait.Refresh()

        End Try

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        ' Disposing the form also raises Disposed, which triggers frmAudit_Disposed below.
        Me.Dispose(True)

    End Sub

    Private Sub frmAudit_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        ' Runs on every disposal path, so frm_Audit no longer holds this disposed form.
        frm_Audit = Nothing

    End Sub

    Private Sub frmAudit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Must run before any audit, since the audit routines add rows to this table and rely on
        ' its columns.
        DtFunctions_Audit = CreateDataTable("audit")

        ' Builds the option list and binds it to lstOptions.
        FillDataTable_Functions()

    End Sub

    Private Sub trvAuditResult_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvAuditResult.NodeMouseDoubleClick

        Try

            Dim auxHandleTxt As String = ""

            ' Only finding leaves carry an "H|<handle>" tag. Audit-type nodes ("T|") and level
            ' nodes ("N|") are ignored here.
            If e.Node.Tag.ToString.StartsWith("H|") Then

                auxHandleTxt = e.Node.Tag.ToString.Split("|")(1).ToString

                Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database

                ' Handles are stored as hexadecimal text, so a tag of "H|1A3" becomes the number
                ' 419 before it is turned back into a Handle.
                Dim h As New Handle(Convert.ToInt64(auxHandleTxt, 16))

                ' The handle is resolved in the active document's database. Any failure, for
                ' example a handle that no longer resolves, lands in the Catch and is logged.
                Dim id As ObjectId = db.GetObjectId(False, h, 0)

                ZoomObjects(id)

            End If

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Restrição de consulta e visualização de objetos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@exemplo.example", Nothing)

        End Try

    End Sub

    Private Sub trvAuditResult_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvAuditResult.AfterSelect

    End Sub

    Private Sub lstOptions_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstOptions.SelectedIndexChanged

    End Sub

    Private Sub lstOptions_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles lstOptions.SelectedValueChanged

        lblObs.Text = "-"

        ' The check runs only when SelectedValue is numeric, so it has a usable ID to look up.
        If Not DtFunctions Is Nothing And IsNumeric(lstOptions.SelectedValue) Then

            If DtFunctions.Rows.Count > 0 Then

                ' SelectedValue is the row's ID. Selecting the second option gives the filter "ID
                ' = '2'", which matches the Int16 ID 2 and supplies that option's OBS text.
                Dim FindRow As DataRow() = DtFunctions.Select("ID = '" & lstOptions.SelectedValue & "'")

                If FindRow.Count > 0 Then

                    lblObs.Text = FindRow(0).Item("OBS").ToString

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Highlights the object and/or zooms to it, depending on the two check boxes. The zoom sets
    ''' the current view's width, height and center from the object's extents, expressed in the
    ''' view's own coordinate system.
    ''' </summary>
    Private Sub ZoomObjects(ObjId As ObjectId, Optional ByVal idCol As List(Of ObjectId) = Nothing)

        Dim auxHandle As String = ""

        Try

            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim ed As Editor = doc.Editor
            Dim isGroup As Boolean = False

            Using tr As Transaction = db.TransactionManager.StartTransaction()

                Using view As ViewTableRecord = ed.GetCurrentView()

                    ' These steps build the transform from view (DCS) coordinates to world
                    ' coordinates: the plane of the view direction, moved to the view target and
                    ' turned by the view twist. The inverse then takes world extents into the
                    ' view's coordinates, where width, height and center are measured.
                    Dim translatonOCS As Matrix3d = Matrix3d.PlaneToWorld(view.ViewDirection)
                    translatonOCS = Matrix3d.Displacement(view.Target - Point3d.Origin) * translatonOCS
                    translatonOCS = Matrix3d.Rotation(-view.ViewTwist, view.ViewDirection, view.Target) * translatonOCS
                    translatonOCS = translatonOCS.Inverse

                    ' Held as a late-bound Object because it may be a Group or an Entity, and both
                    ' GeometricExtents and Highlight are called on it later.
                    Dim ents As Object = tr.GetObject(ObjId, OpenMode.ForRead)

                    ' The handle is captured first so the error message can name the object even
                    ' if a later step fails.
                    auxHandle = ents.Handle.ToString

                    ' A group has no geometric extents of its own. The first member that is a
                    ' polyline, 2D polyline, line or arc stands in for it. If no member qualifies,
                    ' ents stays the group, and the extents call below fails into the Catch.
                    If TypeOf ents Is Group Then

                        Dim groupIds As ObjectId() = ents.GetAllEntityIds()

                        For Each memberId As ObjectId In groupIds

                            Dim ent As Entity = tr.GetObject(memberId, OpenMode.ForRead)

                            If TypeOf ent Is Polyline Or TypeOf ent Is Polyline2d Or TypeOf ent Is Line Or TypeOf ent Is Arc Then

                                ents = ent

                                isGroup = True

                                Exit For

                            End If

                        Next

                    End If

                    Dim Extents As Extents3d = ents.GeometricExtents

                    If chkDestaque.Checked Then ents.Highlight(True)

                    ' Zoom math in view coordinates: extents from (0,0) to (10,4) give a width of
                    ' 10, a height of 4 and a center of (5,2).
                    If chkZoom.Checked Then

                        If Not isGroup Then ents = CType(tr.GetObject(ObjId, OpenMode.ForRead), Entity)

                        Dim groupExtents As Extents3d = ents.GeometricExtents

                        Extents.AddExtents(groupExtents)

                        Extents.TransformBy(translatonOCS)

                        view.Width = Extents.MaxPoint.X - Extents.MinPoint.X
                        view.Height = Extents.MaxPoint.Y - Extents.MinPoint.Y
                        view.CenterPoint = New Point2d((Extents.MaxPoint.X + Extents.MinPoint.X) / 2.0, (Extents.MaxPoint.Y + Extents.MinPoint.Y) / 2.0)

                        ed.SetCurrentView(view)

                    End If

                    ' The transaction is committed after the highlight and the view change, so it
                    ' covers both.
                    tr.Commit()

                End Using

            End Using

        Catch ex As Exception

            ' Any failure to open, measure or zoom the object ends here, with the captured handle
            ' shown to the user.
            MsgBox("Não é possível visualizar as informações do objeto - Ele pode estar corrompido (" & auxHandle & ")", vbInformation, "Visualização indisponível")

        End Try

    End Sub

    ''' <summary>
    ''' Checks block references that carry this application's XData against the drawing's groups. It
    ''' reports blocks that no group lists by handle, and circuit blocks whose referenced tubing
    ''' group is not found. Returns True when done, or False after logging an error.
    ''' </summary>
    Public Function ExecuteAuditProject_CircNotReference()

        Try

            Dim ComParamCircNotRef As String = "0,ComParamCircNotRef,Retirada automática de circuitos sem referência," & _
                                             "1,ComParamCircNotRef,Apenas listar em tela os circuitos sem referência"

            Dim CircID As String = ""

            Dim nmGrupo As String = My.Settings.FolderApp_Name

            Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor

            Dim docc As Document = Application.DocumentManager.MdiActiveDocument

            Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database

            Dim txtID As String = ""

            Dim pm As Double = 0

            Dim CodElePreFix As String = My.Settings.Tub_PrefixSel.ToString

            Dim ReadXData As String = ""

            Dim pCircuito As Object

            Dim auxListAudit As Object = ModFramework.Galravan_GetCfg("ELETRICAL", "LISTAUDITCIRC", Diretorio & My.Settings.File_IniApp)

            Dim auxLayer As String = ""

            Dim auxHandle As String = ""

            Dim auxCount As Integer = 0

            ' VB arrays declare their upper bound, so flt(1) holds two conditions. The selection
            ' matches only INSERT entities that also carry XData registered under nmGrupo.
            Dim flt(1) As Autodesk.AutoCAD.DatabaseServices.TypedValue

            flt.SetValue(New Autodesk.AutoCAD.DatabaseServices.TypedValue(DxfCode.Start, "INSERT"), 0)

            flt.SetValue(New Autodesk.AutoCAD.DatabaseServices.TypedValue(DxfCode.ExtendedDataRegAppName, nmGrupo), 1)

            Dim filter As New SelectionFilter(flt)

            Dim Res As PromptSelectionResult = ed.SelectAll(filter)

            pBar1.Visible = True : pBar1.Refresh() : Me.Refresh()

            ' The progress bar advances once per selected block.
            pBar1.Maximum = Res.Value.Count
            pBar1.Value = 0

            lblObs.Text = "Iniciando levantamento dos dados para a auditoria...." : lblObs.Refresh() : Me.Refresh()

            Using trans As Transaction = docc.TransactionManager.StartTransaction()

                '...................
                '......GRUPOS.......
                '...................
                If DtFunctions_Group Is Nothing Then

                    DtFunctions_Group = New DataTable

                    DtFunctions_Group = CreateDataTable("groups")

                    pBar2.Visible = True : lblObs.Text = "Acessando dados para a auditoria (Grupos e dados....)" : lblObs.Refresh() : Me.Refresh()

                    Dim AcadApp As Object

                    ' Groups are enumerated through the late-bound COM application object. Each
                    ' group's handle is then converted to an ObjectId so its XData can be read
                    ' through the managed transaction.
                    AcadApp = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication

                    Dim acadDoc As Object, auCheckGroup As String, acadDB As Object, acadDict As Object, acadGroup As Object

                    acadDoc = AcadApp.ActiveDocument

                    auCheckGroup = "F"

                    acadDB = acadDoc.Database
                    acadDict = acadDB.Groups

                    Dim CountGroup As Double = 0, countarrayGroup As Double

                    Dim objectGroupName As String = "", objectGroup As Object

                    pBar2.Maximum = acadDict.count

                    For Each objgrupo As Object In acadDict

                        objectGroupName = objgrupo.Name.ToString

                        objectGroup = objgrupo

                        objectGroupName = ""

                        '..............................
                        '...Carrega a lista de grupo...
                        '..............................
                        Dim idg As Long, hg As Handle

                        Dim RowGroup As DataRow = DtFunctions_Group.NewRow

                        ' The ID column is Int16, so a group count beyond 32767 would fail
                        ' conversion and end in the Catch.
                        RowGroup.Item("ID") = CountGroup
                        RowGroup.Item("DESCRICAO") = objgrupo.Name.ToString
                        RowGroup.Item("HANDLE") = objgrupo.Handle.ToString

                        idg = Convert.ToInt64(objgrupo.handle.ToString.ToString, 16)
                        hg = New Handle(idg)
                        Dim objIdGroup As Autodesk.AutoCAD.DatabaseServices.ObjectId = db.GetObjectId(False, hg, 0)

                        countarrayGroup = 0

                        Dim objectGRPRead As DBObject = Nothing, CircID_Tub As String = "", groupData As Object

                        objectGRPRead = trans.GetObject(objIdGroup, OpenMode.ForRead)

                        groupData = DirectCast(objectGRPRead, Group).GetXDataForApplication(My.Settings.FolderApp_Name)

                        If Not groupData Is Nothing Then

                            ' Each 1005 (handle) XData value is appended between pipes. Handles A1
                            ' and B2 give "|A1|B2|", so the later Contains("|A1|") matches whole
                            ' handles only and not, for example, "A10". A group without XData
                            ' keeps an empty list and matches nothing.
                            CircID_Tub = "|"

                            For Each t In groupData.Asarray

                                If groupData.asarray(countarrayGroup).TypeCode = 1005 Then CircID_Tub &= groupData.asarray(countarrayGroup).Value.ToString & "|"

                                countarrayGroup = countarrayGroup + 1

                            Next

                        End If

                        objectGRPRead = Nothing

                        RowGroup.Item("LISHANOBJTUB") = CircID_Tub

                        DtFunctions_Group.Rows.Add(RowGroup)

                        pBar2.Value += 1 : CountGroup = CountGroup + 1

                        lblObs.Text = "Acessando dados para a auditoria (Grupos e dados....) - " & CountGroup.ToString : lblObs.Refresh() : Me.Refresh()

                    Next

                    pBar2.Value = 0 : pBar2.Visible = False : Me.Refresh()

                End If

                '................................................................
                '......LEITURA: BLOCOS DE TERMINAIS, SAIDAS, PAINEIS, ETC........
                '................................................................
                lblObs.Text = "Validando informações relacionadas aos circuitos - Referências..." : lblObs.Refresh() : Me.Refresh()

                For Each ent As Object In Res.Value

                    pBar1.Value += 1

                    Dim entId As ObjectId = ent.ObjectId

                    Dim pent As Entity = trans.GetObject(entId, OpenMode.ForRead)

                    If TypeOf pent Is BlockReference Then

                        Dim groupData As Object = DirectCast(pent, BlockReference).GetXDataForApplication(My.Settings.FolderApp_Name)

                        Dim auHandle As String = ""

                        auHandle = DirectCast(pent, BlockReference).Handle.ToString

                        If Not groupData Is Nothing Then

                            'Existem dados para ler...
                            If UBound(groupData.asarray()) >= 1 Then

                                ' Finds every cached group whose handle list names this block. The
                                ' query runs when FindRow.Count is read.
                                Dim FindRow = From Grupos In DtFunctions_Group.AsEnumerable()
                                              Where Grupos.Field(Of String)("LISHANOBJTUB").Contains("|" & auHandle & "|")
                                              Select Grupos

                                ' No group lists this block's handle, so it is reported as a
                                ' low-to-medium "disconnected objects" finding.
                                If FindRow.Count <= 0 Then

                                    Dim RowAudit As DataRow = DtFunctions_Audit.NewRow

                                    RowAudit.Item("ID") = auxCount
                                    RowAudit.Item("DESCRICAO") = "O objeto informado teve propriedades padrões alteradas. Apenas verificar se conexões estão ok -  (Identificação : " & CType(pent, BlockReference).Name.ToString & " / H: " & auHandle & ")"
                                    RowAudit.Item("HANDLE") = DirectCast(pent, BlockReference).Handle.ToString
                                    RowAudit.Item("TYPEAUDIT") = "Objetos desconectados"
                                    RowAudit.Item("NIVEL") = "Nível: Baixo / Médio"
                                    RowAudit.Item("OBJECTID") = DirectCast(pent, BlockReference).ObjectId.ToString

                                    DtFunctions_Audit.Rows.Add(RowAudit) : auxCount = auxCount + 1

                                End If

                                ' countarray indexes the same XData array the loop walks. Only the
                                ' item at index 1, the first value after the application name, is
                                ' examined.
                                Dim countarray As Double = 0, txtHandle As String = ""

                                For Each ArrayItems In groupData.Asarray

                                    If countarray = 1 Then

                                        txtID = groupData.asarray(1).Value.ToString

                                        ' The first value must appear pipe-delimited in the
                                        ' LISTAUDITCIRC setting read from the ini file. Otherwise
                                        ' the block is skipped. With a setting of "|3F|7B|" and a
                                        ' value of "3F", the check goes on.
                                        If Not auxListAudit.ToString.Contains("|" & txtID & "|") Then

                                            pent = Nothing

                                            Exit For

                                        End If

                                        If groupData.asarray(countarray).TypeCode = 1005 Then

                                            ReadXData = groupData.asarray(countarray).Value.ToString

                                            ' For a handle-typed value such as "3F", a group named
                                            ' Tub_PrefixSel followed by "3F" must exist. If none
                                            ' is found, a high-level circuit finding is added.
                                            If DtFunctions_Group.Select("DESCRICAO = '" & My.Settings.Tub_PrefixSel.ToString & ReadXData & "'").Length <= 0 Then

                                                Dim RowAudit As DataRow = DtFunctions_Audit.NewRow

                                                RowAudit.Item("ID") = auxCount
                                                RowAudit.Item("DESCRICAO") = "O circuito pode ser que não possui referência a uma tubulação válida no projeto - Verificar conexões (Identificação : " & CType(pent, BlockReference).Name.ToString & ")"
                                                RowAudit.Item("HANDLE") = DirectCast(pent, BlockReference).Handle.ToString
                                                RowAudit.Item("TYPEAUDIT") = "Circuitos"
                                                RowAudit.Item("NIVEL") = "Nível: Alto"
                                                RowAudit.Item("OBJECTID") = DirectCast(pent, BlockReference).ObjectId.ToString

                                                DtFunctions_Audit.Rows.Add(RowAudit) : auxCount = auxCount + 1

                                            End If

                                        End If

                                    End If

                                    lblObs.Text = "Validando informações relacionadas aos circuitos - Referências... - " & pBar1.Value.ToString : lblObs.Refresh() : Me.Refresh()

                                    countarray = countarray + 1

                                Next

                            End If

                        End If

                    End If

                    pm = pm + 1

                Next

            End Using

            ' This routine fills the tree itself once its scan is done.
            FillTrvView_Auditoria(trvAuditResult, True, DtFunctions_Audit)

            Return True

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Restrição de auditoria - Objetos com restrição de leitura - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAudit03", False, "", "suporte@exemplo.example", Nothing)

            Return False

        Finally

            ' Runs on success and failure alike, so the progress bar and status label are always
            ' reset.
            pBar1.Value = 0
            pBar1.Visible = False

            lblObs.Text = ""

        End Try


    End Function

    ''' <summary>
    ''' Reports tubing entities whose application properties cannot be read. It collects the objects
    ''' tagged with each configured tubing layer, then flags every line, arc or polyline that
    ''' LibSymbol.IsTubulacao returns Nothing for. Returns True when done or when there is nothing
    ''' to check, or False after logging an error.
    ''' </summary>
    Public Function ExecuteAuditProject_TubCorrompida()

        'Identifica objetos de tubulações corrompidas..

        Try

            Dim LibSymbol As New LibrarySymbol
            Dim auxListLayerTub As String = My.Settings.Audit_ListCodLayer
            Dim dtLAY As New DataTable

            ' Audit_ListCodLayer is inserted directly into the IN clause, so it must be a
            ' comma-separated list of layer codes valid in that SQL.
            Dim da As New OleDb.OleDbDataAdapter("Select * From AeleLay Where CodLay in (" & auxListLayerTub & ")", ConnApower)
            da.Fill(dtLAY)

            Dim ARY_Brch As ObjectId() = Nothing
            Dim Count As Integer = 0

            For Each layerlist As DataRow In dtLAY.Rows

                ' Objects are selected by their "lay" XData value, which must equal the layer's
                ' name from the table.
                Dim TmpARY_Brch As ObjectId() = LibSymbol.SelectObject_SelectWithXData(mVar_AdsAppName, "lay", layerlist("LayNome").ToString)

                If Not TmpARY_Brch Is Nothing Then

                    If TmpARY_Brch.Count > 0 Then

                        ' The results of all layers are appended to one array. If layer A returns
                        ' 3 objects, the array becomes 0..2 and Count becomes 3. If layer B then
                        ' returns 2, the array grows to 0..4 with B's objects at 3 and 4.
                        ReDim Preserve ARY_Brch(Count + TmpARY_Brch.Count - 1)

                        For Each objId In TmpARY_Brch

                            ARY_Brch(Count) = objId

                            Count += 1

                        Next

                    End If

                End If

            Next

            ' If no layer returns any objects, ARY_Brch is still Nothing, and there is nothing to
            ' audit.
            If ARY_Brch Is Nothing Then Return True

            ' The extra 1 keeps the per-object increment within the bar's maximum.
            pBar1.Maximum = ARY_Brch.Count + 1
            pBar1.Value = 0
            pBar1.Visible = True : pBar1.Refresh()

            Dim LibCad As New LibraryCad
            Dim LibTubulacao As New LibraryTubulacao

            Dim doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database

            ' Continues numbering after findings from an audit run earlier in the same click. With
            ' 4 rows already present, the next ID is 5.
            If DtFunctions_Audit.Rows.Count > 0 Then CountAudit = DtFunctions_Audit.Rows.Count + 1

            ' The document is locked because the form is modeless and reads the database from
            ' outside a command context.
            Using docLock As DocumentLock = doc.LockDocument()

                For Each elementId As ObjectId In ARY_Brch

                    pBar1.Value += 1 : pBar1.Refresh()

                    Dim EleEnt As Entity = LibCad.ObjectFromObjectId(elementId, OpenMode.ForRead)

                    If Not EleEnt Is Nothing Then

                        ' Only these three entity types are treated as tubing candidates. Other
                        ' objects on the tubing layers are not checked.
                        If TypeOf EleEnt Is Line Or TypeOf EleEnt Is Arc Or TypeOf EleEnt Is Polyline Then

                            Dim TipoTub As New ArrayList

                            ' A Nothing result is the corruption signal: the entity sits on a
                            ' tubing layer, but its tubing properties could not be identified.
                            TipoTub = LibSymbol.IsTubulacao(EleEnt, db)

                            If TipoTub Is Nothing Then

                                Dim RowAudit As DataRow = DtFunctions_Audit.NewRow

                                RowAudit.Item("ID") = CountAudit
                                ' Bounds is nullable. An entity without bounds is described
                                ' without a location.
                                RowAudit.Item("DESCRICAO") = "O objeto relacionado ao layer " & EleEnt.Layer.ToString & " está corrompido ou com propriedades apagadas -  (Localização : " & If(EleEnt.Bounds.HasValue, EleEnt.Bounds.Value.MaxPoint.ToString & " / " & EleEnt.Bounds.Value.MinPoint.ToString, "Sem referência, objeto pode estar corrompido") & ")"
                                RowAudit.Item("HANDLE") = EleEnt.Handle.ToString
                                RowAudit.Item("TYPEAUDIT") = "Objetos corrompidos - Tubulações"
                                RowAudit.Item("NIVEL") = "Nível: Alto"
                                RowAudit.Item("OBJECTID") = elementId.ToString

                                DtFunctions_Audit.Rows.Add(RowAudit) : CountAudit = CountAudit + 1

                            End If

                        End If

                    End If

                Next

            End Using

            Return True

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Restrição de auditoria - Objetos com restrição de leitura na tubulação - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAudit05", False, "", "suporte@exemplo.example", Nothing)

            Return False

        Finally

            pBar1.Value = 0
            pBar1.Refresh()
            pBar1.Visible = False

            lblObs.Text = ""

        End Try

    End Function

    ''' <summary>
    ''' Returns an empty table with the columns for "functions", "groups" or "audit". Any other name
    ''' yields a table with no columns. Every ID column is Int16.
    ''' </summary>
    Public Function CreateDataTable(ByVal TypeTable As String) As DataTable

        Dim dtRel As New DataTable

        Try

            Select Case TypeTable

                Case "functions"

                    Dim ColumnID As New DataColumn("ID", Type.GetType("System.Int16"))
                    Dim ColumnDescricao As New DataColumn("DESCRICAO", Type.GetType("System.String"))
                    Dim ColumnOBS As New DataColumn("OBS", Type.GetType("System.String"))

                    dtRel.Columns.Add(ColumnID)
                    dtRel.Columns.Add(ColumnDescricao)
                    dtRel.Columns.Add(ColumnOBS)

                Case "groups"

                    Dim ColumnID As New DataColumn("ID", Type.GetType("System.Int16"))
                    Dim ColumnDescricao As New DataColumn("DESCRICAO", Type.GetType("System.String"))
                    Dim ColumnHANDLE As New DataColumn("HANDLE", Type.GetType("System.String"))
                    Dim ColumnLISHANOBJTUB As New DataColumn("LISHANOBJTUB", Type.GetType("System.String"))

                    dtRel.Columns.Add(ColumnID)
                    dtRel.Columns.Add(ColumnDescricao)
                    dtRel.Columns.Add(ColumnHANDLE)
                    dtRel.Columns.Add(ColumnLISHANOBJTUB)

                Case "audit"

                    Dim ColumnID As New DataColumn("ID", Type.GetType("System.Int16"))
                    Dim ColumnDescricao As New DataColumn("DESCRICAO", Type.GetType("System.String"))
                    Dim ColumnHANDLE As New DataColumn("HANDLE", Type.GetType("System.String"))
                    Dim ColumnOBJECTID As New DataColumn("OBJECTID", Type.GetType("System.String"))
                    Dim ColumnTYPEAUDIT As New DataColumn("TYPEAUDIT", Type.GetType("System.String"))
                    Dim ColumnNIVEL As New DataColumn("NIVEL", Type.GetType("System.String"))
                    Dim ColumnLISTHANDLE As New DataColumn("LISTHANDLE", Type.GetType("System.String"))
                    Dim ColumnOBS As New DataColumn("OBS", Type.GetType("System.String"))

                    dtRel.Columns.Add(ColumnID)
                    dtRel.Columns.Add(ColumnDescricao)
                    dtRel.Columns.Add(ColumnHANDLE)
                    dtRel.Columns.Add(ColumnOBJECTID)
                    dtRel.Columns.Add(ColumnTYPEAUDIT)
                    dtRel.Columns.Add(ColumnNIVEL)
                    dtRel.Columns.Add(ColumnLISTHANDLE)
                    dtRel.Columns.Add(ColumnOBS)

            End Select

            Return dtRel

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Restrição de consulta ao carregar as opções do formulário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@exemplo.example", Nothing)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Defines the two audit options with IDs 1 and 2, which btnAudit_Click maps to its routines,
    ''' and binds them to lstOptions, showing DESCRICAO and using ID as the value.
    ''' </summary>
    Public Function FillDataTable_Functions()

        Try

            DtFunctions = CreateDataTable("functions")

            Dim RowAudit As DataRow

            RowAudit = DtFunctions.NewRow

            ' The string "001" is stored through the Int16 ID column, so the row holds 1.
            RowAudit.Item("ID") = "001"
            RowAudit.Item("DESCRICAO") = "Verificar se existe(m) tubulações corrompidas ou com propriedades retiradas..."
            RowAudit.Item("OBS") = "Este item da auditoria irá buscar objetos relacionados aos layers de tubulações da aplicação. Caso encontre algum objeto que esteja relacionado a algum layer de tubulação e que suas respectivas propriedades estejam corrompidas, o mesmo será destacado na lista abaixo..."

            DtFunctions.Rows.Add(RowAudit)

            RowAudit = DtFunctions.NewRow

            RowAudit.Item("ID") = "002"
            RowAudit.Item("DESCRICAO") = "Verificar se existe(m) circuitos (fiação) sem referências no projeto e objetos sem conexão com alguma tubulação..."
            RowAudit.Item("OBS") = "Este item da auditoria irá buscar objetos que não estejam relacionados a alguma tubulação ou apenas inseridos isoladamente no projeto. Em alguns casos não chega a ser uma ocorrência de erro, a auditoria apenas irá mostrar o objeto separadamente para o projetista..."

            DtFunctions.Rows.Add(RowAudit)

            With New Galravan.Library.Component.LibraryComponent

                .FillCheckBoxList(lstOptions, DtFunctions, "DESCRICAO", "ID", False, True)

            End With

            Return Nothing

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Restrição ao carregar a lista com as funcionalidades disponíveis para verificação dos dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@exemplo.example", Nothing)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Builds a three-level tree from the findings: audit type, then level, then one leaf per
    ''' finding tagged "H|&lt;handle&gt;" for the double-click zoom. Returns False for a missing or
    ''' empty table, after the optional clear, so the tree is left empty.
    ''' </summary>
    Public Function FillTrvView_Auditoria(ByVal Trv As TreeView, ByVal ClearTView As Boolean, ByVal DtOriginal As DataTable, Optional ByVal CodEle As String = "")

        If ClearTView Then

            Trv.ResetText()

            Trv.Nodes.Clear()

        End If

        If DtOriginal Is Nothing Then

            Return False

        Else

            If DtOriginal.Rows.Count <= 0 Then

                Return False

            Else

                Dim auxIdEquip As String = "", auIdcor As Color = Nothing, auxCodPai As String = "", auxCodPl As String = ""

                Dim dv As New DataView(DtOriginal)

                ' Sorting groups rows of the same type and level together and orders the leaves by
                ' description inside each level.
                dv.Sort = "TYPEAUDIT Asc, NIVEL Asc,  DESCRICAO AsC"

                Try

                    Trv.Nodes.Clear()

                    Dim T As Boolean = True

                    For Each Row As DataRow In dv.ToTable.Rows

                        Dim auxParent As TreeNode = Nothing, Find As Boolean = False

                        Trv.Refresh()

                        ' A non-Nothing result is used as the existing type node, and the level
                        ' node is then looked up beneath it. Rows of type "Circuitos" and level
                        ' "Nível: Alto" therefore share one type node and one level node, with a
                        ' leaf for each row.
                        auxParent = Searchnode("T|" & Row.Item("TYPEAUDIT").ToString, Trv, Nothing)

                        If Not auxParent Is Nothing Then

                            Dim auxNiv As TreeNode = Searchnode("N|" & Row.Item("NIVEL").ToString, Trv, auxParent)

                            Dim auxNode As New TreeNode(Row.Item("DESCRICAO").ToString)

                            auxNode.Tag = "H|" & Row.Item("HANDLE").ToString

                            ' The type node already exists but this level is new under it, so a
                            ' level node is created and attached before the leaf.
                            If auxNiv Is Nothing Then

                                auxNiv = New TreeNode(Row.Item("NIVEL").ToString)

                                auxNiv.Tag = "N|" & Row.Item("NIVEL").ToString

                                auxParent.Nodes.Add(auxNiv)

                            End If

                            auxNiv.Nodes.Add(auxNode)

                        Else

                            ' First row of a new audit type: the type node, its level node and the
                            ' leaf are created together, and the type node is added at the root.
                            auxParent = New TreeNode(Row.Item("TYPEAUDIT").ToString)

                            auxParent.Tag = "T|" & Row.Item("TYPEAUDIT").ToString

                            Dim auxNiv As New TreeNode(Row.Item("NIVEL").ToString)

                            auxNiv.Tag = "N|" & Row.Item("NIVEL").ToString

                            Dim auxNode As New TreeNode(Row.Item("DESCRICAO").ToString)

                            auxNode.Tag = "H|" & Row.Item("HANDLE").ToString

                            auxParent.Nodes.Add(auxNiv)

                            auxNiv.Nodes.Add(auxNode)

                            Trv.Nodes.Add(auxParent)

                        End If

                    Next

                    Return True

                Catch ex As Exception

                    LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de auditoria - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDBManager003", True, "", "suporte@exemplo.example", Nothing)

                    Return False

                End Try

            End If

        End If

    End Function

    ''' <summary>
    ''' Reports groups whose XData lists circuit handles that no longer resolve to objects in the
    ''' drawing. It reads the groups through the named-object dictionary and adds at most one
    ''' finding per group. Returns True when done, or False after logging an error.
    ''' </summary>
    Public Function ExecuteAuditProject_CircGhost()

        Dim ed As Editor, db As Database
        ' Total counts the groups visited. The error message reports it, showing how far the scan
        ' got.
        Dim ARY_Group As ObjectId() = Nothing, Total As Double = 0

        ed = Application.DocumentManager.MdiActiveDocument.Editor
        db = HostApplicationServices.WorkingDatabase

        Dim LibAELE As New JalriRa.AELECIRBLL

        Try

            Dim CircID As String = ""
            Dim CountStatus As Integer = 3

            Dim LibCad As New LibraryCad

            Using trans As Transaction = db.TransactionManager.StartTransaction()

                Dim dict As DBDictionary = DirectCast(trans.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)

                ' "ACAD_GROUP" is the standard entry of the named-object dictionary that holds all
                ' groups in the drawing.
                Dim groupDict As DBDictionary = DirectCast(trans.GetObject(dict("ACAD_GROUP"), OpenMode.ForRead), DBDictionary)

                Dim ArrayGroup As New ArrayList

                pBar1.Maximum = groupDict.Count + 1

                pBar1.Value = 0 : pBar1.Visible = True : pBar1.Refresh()

                For Each obj In groupDict

                    Dim objGroup As Group = DirectCast(trans.GetObject(groupDict(obj.Key.ToString), OpenMode.ForRead), Group)

                    Dim groupData As Object = objGroup.GetXDataForApplication(My.Settings.FolderApp_Name)

                    ' CountStatus restarts at 3 for each group. Each XData item adds 1, so it can
                    ' reach 2 only after the reset below.
                    CountStatus = 3

                    Total += 1

                    pBar1.Value += 1

                    If Not groupData Is Nothing Then

                        '...................................................................
                        '...Identifica o circuito do agrupamento...
                        '...................................................................
                        CircID = groupData.AsArray(3).Value.ToString

                        For Each itemGroup In groupData.AsArray

                            ' A string item (code 1000) containing both "R}" and "@" is the
                            ' marker. It resets CountStatus to 0, and the increment below makes it
                            ' 1. The next item reaches 2 and is parsed as the handle list.
                            If itemGroup.TypeCode = 1000 And itemGroup.Value.ToString.Contains("R}") And itemGroup.Value.ToString.Contains("@") Then CountStatus = 0

                            CountStatus = CountStatus + 1

                            '...Identifica os pontos inseridos no agrupamento...me termina na 4 string...e localiza na lista se os circuitos foram removidos...
                            If CountStatus = 2 Then

                                ' A list such as "{1A}{2B}" loses its "{" characters to become
                                ' "1A}2B}", and splitting on "}" gives "1A", "2B" and "". The
                                ' empty piece and "(0)" placeholders are skipped by the check
                                ' below.
                                Dim auxDisct As String = CType(itemGroup, Object).value.ToString.Replace("{", "")
                                Dim TypeObj As Object = auxDisct.ToString.Split("}"c)

                                ' An empty list is not parsed. Scanning then continues with later
                                ' items, which stay past 2 unless another marker appears.
                                If Not CType(itemGroup, Object).Value.ToString = "" Then

                                    For Each itemPoint In TypeObj

                                        If Not itemPoint.ToString.Trim = "" And Not itemPoint.ToString.Trim = "{(0)}" And Not itemPoint.ToString.Trim = "(0)" Then

                                            Dim handleCirc As String = itemPoint

                                            Dim OBJ_Circuito As Object = LibCad.ObjectFromHandle(handleCirc, Nothing)

                                            ' The handle no longer resolves to an object, so the
                                            ' circuit is treated as deleted or corrupted.
                                            If OBJ_Circuito Is Nothing Then

                                                If DtFunctions_Audit.Rows.Count > 0 Then CountAudit = DtFunctions_Audit.Rows.Count + 1

                                                ' Findings are keyed on the group's handle and this
                                                ' audit type, so a group with several missing
                                                ' circuits produces only one row.
                                                If DtFunctions_Audit.Select("HANDLE = '" & objGroup.Handle.ToString & "' And TYPEAUDIT = 'Objetos corrompidos ou excluídos - Circuitos e fiação'").Length <= 0 Then

                                                    Dim RowAudit As DataRow = DtFunctions_Audit.NewRow

                                                    RowAudit.Item("ID") = CountAudit

                                                    If objGroup.Bounds Is Nothing Then

                                                        RowAudit.Item("DESCRICAO") = "O objeto (Circuito) relacionado a tubulação " & objGroup.Name.ToString & " foi excluido de forma errada ou com propriedades apagadas -  (Localização : Sem referência, objeto pode estar corrompido)"

                                                    Else

                                                        RowAudit.Item("DESCRICAO") = "O objeto (Circuito) relacionado a tubulação " & objGroup.Name.ToString & " foi excluido de forma errada ou com propriedades apagadas -  (Localização : " & objGroup.Bounds.Value.MaxPoint.ToString & " / " & objGroup.Bounds.Value.MinPoint.ToString & ")"

                                                    End If

                                                    RowAudit.Item("HANDLE") = objGroup.Handle.ToString
                                                    RowAudit.Item("TYPEAUDIT") = "Objetos corrompidos ou excluídos - Circuitos e fiação"
                                                    RowAudit.Item("NIVEL") = "Nível: Alto"
                                                    RowAudit.Item("OBJECTID") = objGroup.ObjectId.ToString

                                                    DtFunctions_Audit.Rows.Add(RowAudit) : CountAudit = CountAudit + 1

                                                End If

                                            End If

                                        End If

                                    Next

                                    ' Once the handle list after the marker has been processed,
                                    ' the rest of this group's XData is skipped.
                                    Exit For

                                End If

                            End If

                        Next

                    End If

                Next

                ' The transaction only read objects. Committing ends it normally once every group
                ' is scanned.
                trans.Commit()

            End Using

            Return True

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Restrição ao verificar o agrupamento de circuitos do projeto (" & Total & ") - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryTubulacao004", False, "", "suporte@exemplo.example", Nothing)

            Return False

        Finally

            ' Runs on success and failure alike, so the progress bar is always reset and hidden.
            pBar1.Value = 0
            pBar1.Visible = False

            Me.Refresh()

            LibAELE = Nothing

        End Try

    End Function

End Class
