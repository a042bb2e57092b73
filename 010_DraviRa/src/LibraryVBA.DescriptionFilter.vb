' Exposes three LISP-callable AutoCAD functions that read the drawing and fill an OleDb circuit
' table. Load_ApwrVis shows the shared frm_Loading form without blocking, runs Load_ApwrIDimQdc
' and then Filter_DescriptionObject, reopens frm_Loading modally, and finally opens the panel view
' dialog. Filter_GroupTub returns to LISP a selection set of entities that carry a reactors group.
' Filter_DescriptionObject collects APWR extended data from block references into one description
' per panel and circuit pair, then writes those descriptions into AeleCir rows for Id_Tactual
' through ConnApower. Filter_DescriptionObject hides and reshows frm_Loading around its
' configuration dialog, so the form must exist before that call for the hiding to apply.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Net.Mail

Imports System.Reflection.Emit
Imports System.Windows.Forms
Imports System.Data.SqlClient

Imports Autodesk
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Windows
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.GraphicsSystem

Imports CadPro

Imports Galravan.CadSolution.Table
Imports System.Text.RegularExpressions

Imports System.Globalization.CultureInfo

Imports System.ComponentModel.TypeConverter

Partial Public Class LibraryVBA

    ' System Declarations - LibraryVBA(Biblioteca)

#Region "Rotinas GeralClass_Biblioteca"
#End Region

    ''' <summary>
    ''' Carregar telas galravan e trata demais sistemas
    ''' </summary>
    ''' <param name="rBf">Retorno de dados da função chamada pelo LISP</param>

    <LispFunction("Load_ApwrVis")>
    Public Function Load_ApwrVis(rBf As ResultBuffer) As ResultBuffer

        ' Only AutoCAD runtime exceptions are caught here; other exception types propagate to the
        ' LISP caller, and the Finally block still disposes the loading form.
        Try

            ' When the check with "ele" fails, no form is shown and the LISP caller gets Nothing.
            If Not IsMenuValid("ele") Then

                Return Nothing
            End If

            ' The form is created only if absent and shown without blocking, so it stays on screen
            ' while the following calls run; Refresh repaints it because the UI thread stays busy
            ' until they return.
            If frm_Loading Is Nothing Then frm_Loading = New frmLoading
            With frm_Loading
                .IDForm = "apwrvis"
                .InfoText = "Calculando dados existentes no desenho. Aguarde por favor..."
                .Show()
                .Visible = True
                .Refresh()
            End With

            ' Order matters: Load_ApwrIDimQdc runs before the descriptions are filtered and
            ' written.
            Load_ApwrIDimQdc(Nothing)

            ' Filter_DescriptionObject ignores its argument and toggles the Visible property of
            ' the frm_Loading instance created above.
            Filter_DescriptionObject(Nothing)

            RetornoFrmImport = Nothing
            System.Windows.Forms.Application.DoEvents()

            ' The non-modal instance is disposed and the field cleared before the modal one is
            ' built, because ShowDialog fails on a form that is already visible.
            If Not frm_Loading Is Nothing Then
                frm_Loading.Dispose()
                frm_Loading = Nothing
            End If

            RetornoFrmImport = Nothing
            System.Windows.Forms.Application.DoEvents()

            ' ShowDialog blocks here until the form closes; the work it does for IDForm "apwrvis"
            ' is decided by frmLoading itself.
            If frm_Loading Is Nothing Then frm_Loading = New frmLoading
            With frm_Loading
                .IDForm = "apwrvis"
                .InfoText = "Carregando dados iniciais dos quadros. Aguarde por favor..."
                .ShowDialog()
                .Dispose()
                frm_Loading = Nothing
            End With
            System.Windows.Forms.Application.DoEvents()

            ' The panel dialog opens modally only after both loading steps have finished.
            Dim Frm As New APWRVIS.CDialogViewQuadros() : Frm.DoModal() : Frm = Nothing

            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally

            ' Cleans up a loading form left open when an exception interrupts the sequence.
            If Not frm_Loading Is Nothing Then
                frm_Loading.Dispose()
                frm_Loading = Nothing
            End If

        End Try

        ' Reached after a caught AutoCAD exception, so the LISP caller receives Nothing in that
        ' case too.
        Return Nothing

    End Function

    ''' <summary>
    ''' Selecionar os objetos do desenho com reatores
    ''' </summary>
    ''' <param name="Rbf">Dados da função chamada pelo LISP</param>

    <LispFunction("Filter_GroupTub")>
    Public Function Filter_GroupTub(Rbf As ResultBuffer) As ResultBuffer

        ' The filter is a control-string pair "{ACAD_REACTORS" and "}", which SelectAll uses to
        ' match entities whose DXF data contains a reactors group, with no prompt to the user.
        Try

            '-----------------------------
            ' Empty array of type TypedValue with two elements
            ' Filtros para a coleção
            Dim oArrFilterType(1) As TypedValue
            ' Add value for first element in array to open the reactors group
            oArrFilterType.SetValue(New TypedValue(DxfCode.ControlString, "{ACAD_REACTORS"), 0)
            ' Add value for second element in array to close the reactors group
            oArrFilterType.SetValue(New TypedValue(DxfCode.ControlString, "}"), 1)

            ' Constrói um objeto SelectionFilter
            Dim Filter_DescCir As New SelectionFilter(oArrFilterType)

            '-----------------------------
            Dim acSSPrompt As PromptSelectionResult
            Dim acSSet As SelectionSet
            Dim CirCod As Object = Nothing
            Dim ArrValues As New ArrayList
            Dim DeltaOrientacao As Boolean = False

            Dim Resb As ResultBuffer

            ' Obtem o editor atual
            Dim acCurEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor

            '------------------------------------------------------------------

            ' Request objects to be selected in the drawing area
            acSSPrompt = acCurEd.SelectAll(Filter_DescCir)

            ' If the prompt status is OK, objects were selected
            If acSSPrompt.Status = PromptStatus.OK Then

                acSSet = acSSPrompt.Value

            Else

                ' An empty or failed selection is not returned early: Nothing is packed as the
                ' selection-set value below.
                acSSet = Nothing

            End If

            ' The buffer holds a single TypedValue of selection-set type, which LISP receives as a
            ' selection set.
            Resb = New ResultBuffer
            With Resb
                .Add(New TypedValue(LispDataType.SelectionSet, acSSet))
            End With

            Return Resb

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' AutoCAD exceptions give the LISP caller Nothing; other exception types propagate.
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Atualizar descrições existentes para as tags
    ''' </summary>
    ''' <param name="Rbf">Dados da função chamada pelo LISP</param>
    <LispFunction("Filter_DescriptionObject")>
    Public Function Filter_DescriptionObject(Rbf As ResultBuffer) As ResultBuffer

        ' intCount counts the rows visited by the database update loop and appears in the error
        ' messages, so a logged failure indicates how far the loop got.
        Dim intCount As Integer

        intCount = 0

        ' The filter matches INSERT entities that have extended data registered under the
        ' application name APWR.
        Try

            '-----------------------------
            ' Empty array of type TypedValue with three elements
            ' Filtros para a coleção
            Dim oArrFilterType(2) As TypedValue
            ' Add value for first element in array to filter on Block Reference
            oArrFilterType.SetValue(New TypedValue(DxfCode.Start, "INSERT"), 0)
            ' Add value for second element in array to start the extended data filter
            oArrFilterType.SetValue(New TypedValue(DxfCode.XDataStart), 1)
            ' Add value for third element in array to filter on the application APWR
            oArrFilterType.SetValue(New TypedValue(DxfCode.ExtendedDataRegAppName, "APWR"), 2)

            ' Constrói um objeto SelectionFilter
            Dim Filter_DescCir As New SelectionFilter(oArrFilterType)

            Dim acSSPrompt As PromptSelectionResult
            Dim CirCod As Object = Nothing
            Dim ArrValues As New ArrayList
            Dim Code As String = ""
            Dim TxCode As String = ""
            Dim qdc As Object

            ' Obtem o editor atual
            Dim acCurEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim TxDescricao As String = ""
            Dim TxCirCod As String = ""

            Dim Sql_UpAPwrCir As String
            Dim TxDescUpd As String

            '------------------------------------------------------------------

            ' Request objects to be selected in the drawing area
            acSSPrompt = acCurEd.SelectAll(Filter_DescCir)

            Dim dtBlocos As New System.Data.DataTable

            ' If the prompt status is OK, objects were selected
            If acSSPrompt.Status = PromptStatus.OK Then

                Dim acSSetDes As SelectionSet = acSSPrompt.Value

                Dim acBlkRef As BlockReference
                Dim objEle As Object

                '---------------------------------------------------------

                ' Obtem o documento atual e o banco de dados
                Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Dim db As Database = acDoc.Database

                Dim Register As New LibraryRegister
                ' The loop below fills the columns CodEle, CodClas, EleNome, CirCod, EleMenu,
                ' ClasDes and CirQdc, so the table created under "leituradescricao" must define
                ' all of them.
                dtBlocos = Register.CreateTable("leituradescricao", 20)
                Register = Nothing

                Dim parametros As Char() = New Char(0) {"|"c}
                Dim strSearch As String = Galravan_GetCfg("DimenQuadro", "LType", Component_Library.GetAppInstall() & "Iniapp.ini").ToString
                Dim listParameters As String() = strSearch.Split(parametros)

                ' The loading form is hidden while the configuration dialog is open and made
                ' visible again once that dialog closes.
                If Not frm_Loading Is Nothing Then

                    If frm_Loading.Visible = True Then frm_Loading.Visible = False

                End If

                Dim strSaveConfig As String
                ' Any value other than "0", including an empty one, opens the configuration dialog
                ' modally; OpcaoFiltro is read only after that dialog closes.
                strSaveConfig = Galravan_GetCfg("DimenQuadro", "SalvarConfigDescricao", Diretorio & My.Settings.File_IniApp)

                'Abre a tela de configuração para dimensionamento
                If Not strSaveConfig = "0" Then

                    frm_DimensConfigDes = New frmDimensConfigDes : frm_DimensConfigDes.ShowDialog() : frm_DimensConfigDes = Nothing

                End If

                If Not frm_Loading Is Nothing Then

                    frm_Loading.Visible = True

                End If

                Dim strOpFiltro As String

                ' OpcaoFiltro selects the update mode in the Select Case of the database loop; an
                ' empty value falls back to "V".
                strOpFiltro = Galravan_GetCfg("DimenQuadro", "OpcaoFiltro", Diretorio & My.Settings.File_IniApp)

                If strOpFiltro = "" Then
                    strOpFiltro = "V"
                End If

                ' The transaction only reads block references; the commit ends it without writing
                ' anything to the drawing.
                Dim cur_Tr As Transaction = db.TransactionManager.StartTransaction()

                Using cur_Tr

                    With cur_Tr

                        For Each acObjID As ObjectId In acSSetDes.GetObjectIds()

                            ' The selection filter admits only INSERT entities, so each id is
                            ' opened as a BlockReference.
                            acBlkRef = CType(cur_Tr.GetObject(acObjID, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), BlockReference)

                            ' Returns Nothing for a block without APWR data; otherwise element 0
                            ' holds the application name, which is why the values used start at
                            ' index 1.
                            objEle = acBlkRef.GetXDataForApplication("APWR")

                            'Pega os dados de acordo com a Base.
                            If Not objEle Is Nothing Then

                                ' Blocks with fewer than 10 values are skipped. By how they are
                                ' used, index 1 is the class code, 2 the element code, 3 the panel
                                ' and 4 the circuit code.
                                If objEle.AsArray.Length >= 10 Then

                                    Code = objEle.asarray(1).value
                                    TxCode = objEle.asarray(2).value
                                    qdc = objEle.asarray(3).value
                                    TxCirCod = objEle.asarray(4).value


                                    ' The setting is a list of codes each followed by "|"; with
                                    ' "0001|0005|", a block of class "0005" is processed and one
                                    ' of class "0003" is skipped.
                                    If My.Settings.Dimens_ClasDesc.Contains(Code & "|") Then

                                        TxDescricao = ""

                                        ' Resulting description per class: "0001" and "0004" give
                                        ' "Tomadas", "0011" gives "Motores", "0005" and "0006"
                                        ' give "Iluminação", and "0003" gives the value at index
                                        ' 10 when present. Any other code leaves it empty.
                                        Select Case Code

                                            Case "0001"

                                                TxDescricao = "Tomadas"

                                            Case "0003"

                                                If objEle.AsArray.Length > 10 Then TxDescricao = objEle.asarray(10).value

                                            Case "0004"

                                                If objEle.AsArray.Length > 10 Then TxDescricao = objEle.asarray(10).value

                                                TxDescricao = "Tomadas"

                                            Case "0011"

                                                If objEle.AsArray.Length > 10 Then TxDescricao = objEle.asarray(10).value

                                                TxDescricao = "Motores"

                                            Case "0005"

                                                If objEle.AsArray.Length > 11 Then TxDescricao = objEle.asarray(11).value

                                                TxDescricao = "Iluminação"

                                            Case "0006"

                                                If objEle.AsArray.Length > 11 Then TxDescricao = objEle.asarray(11).value

                                                TxDescricao = "Iluminação"

                                        End Select

                                        ' Blocks that end with an empty description add nothing to
                                        ' the table.
                                        If Not TxDescricao = "" Then

                                            ' Keeps one row per panel and circuit pair. Single
                                            ' quotes are doubled so the DataTable.Select
                                            ' expression parses; for example, a circuit O'1
                                            ' becomes 'O''1'.
                                            If dtBlocos.Select("CirQdc = '" & Replace(CStr(qdc), "'", "''") & "' AND CirCod = '" & Replace(TxCirCod, "'", "''") & "'").Length <= 0 Then

                                                Dim ds As DataRow

                                                ds = dtBlocos.NewRow() : ds("CodEle") = TxCode : ds("CodClas") = Code : ds("EleNome") = TxDescricao : ds("CirCod") = TxCirCod : ds("EleMenu") = "" : ds("ClasDes") = "" : ds("CirQdc") = qdc

                                                dtBlocos.Rows.Add(ds)

                                            Else

                                                ' For an existing pair, EleNome is replaced rather
                                                ' than appended unless it already contains the new
                                                ' text. For example, "Tomadas" followed by an
                                                ' "Iluminação" block becomes "Iluminação", so the
                                                ' last differing description wins.
                                                Dim dr As DataRow = dtBlocos.Select("CirQdc = '" & Replace(CStr(qdc), "'", "''") & "' AND CirCod = '" & Replace(TxCirCod, "'", "''") & "'")(0)

                                                If Not dr("EleNome").ToString.Contains(TxDescricao) Then

                                                    dr.BeginEdit()

                                                    dr("EleNome") = TxDescricao

                                                    dr.EndEdit()

                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            End If

                        Next

                        .Commit()

                    End With

                End Using

                cur_Tr.Dispose()

                'Carrega os dados gravados
                Dim ocmdUpd As New OleDbCommand
                Dim dtTableOld As New System.Data.DataTable
                Dim RetUpd As Integer

                Sql_UpAPwrCir = ""

                ' Existing AeleCir rows for Id_Tactual are loaded once, and each circuit is
                ' matched in memory. OleDb binds "?" placeholders by position, so the parameter
                ' name has no effect and only the order matters.
                Dim adpUpd As New OleDbDataAdapter("Select * From AeleCir Where Id = ?", ConnApower)
                adpUpd.SelectCommand.Parameters.AddWithValue("@Id", Id_Tactual)
                adpUpd.Fill(dtTableOld)

                Dim ds_ACir() As DataRow = Nothing

                Dim dv As New DataView(dtBlocos)

                ' Rows are processed by panel and then by description, which sets the order of the
                ' updates.
                dv.Sort = ("CirQdc ASC,  EleNome ASC")

                For Each row As DataRow In dv.ToTable.Rows

                    Sql_UpAPwrCir = ""
                    TxDescUpd = ""

                    Select Case strOpFiltro

                        ' Mode "V" writes only circuits whose stored CirDesc is empty. CirCod is
                        ' passed through CompleteString with length 6 and a space so it can match
                        ' the stored codes.
                        Case "V"

                            'Atualizar todos menos os que já foram atualizados
                            ds_ACir = dtTableOld.Select("CirCod = '" & Replace(CompleteString(row.Item("CirCod").ToString, 6, " ", True), "'", "''") & "' And CirQdc = '" & Replace(row.Item("CirQdc").ToString, "'", "''") & "'")

                            If ds_ACir.Length > 0 Then

                                If ds_ACir(0).Item("CirDesc").ToString = "" Then

                                    TxDescUpd = row.Item("EleNome").ToString
                                    Sql_UpAPwrCir = "Update AeleCir Set CirDesc = ? Where Id = ? And CirQdc = ? AND CirCod = ?"

                                End If

                            End If

                        ' Mode "T" writes every row without a lookup; a circuit with no stored
                        ' record simply updates zero rows.
                        Case "T"

                            TxDescUpd = row.Item("EleNome").ToString
                            Sql_UpAPwrCir = "Update AeleCir Set CirDesc = ? Where Id = ? And CirQdc = ? AND CirCod = ?"

                        ' Any other mode appends to the stored text. For example, "Sala" and
                        ' "Tomadas" give "Sala - Tomadas", while an empty stored value gives " -
                        ' Tomadas".
                        Case Else

                            'Atualiza todos
                            ds_ACir = dtTableOld.Select("CirCod = '" & Replace(CompleteString(row.Item("CirCod").ToString, 6, " ", True), "'", "''") & "' And CirQdc = '" & Replace(row.Item("CirQdc").ToString, "'", "''") & "'")

                            If ds_ACir.Length > 0 Then

                                TxDescUpd = ds_ACir(0).Item("CirDesc").ToString & " - " & row.Item("EleNome").ToString
                                Sql_UpAPwrCir = "Update AeleCir Set CirDesc = ? Where Id = ? And CirQdc = ? AND CirCod = ?"

                            End If

                    End Select

                    ' Incremented for every row, including rows that produce no update.
                    intCount = intCount + 1

                    Try

                        ' An empty SQL string means this row needs no update.
                        If Not Sql_UpAPwrCir = "" Then

                            '' Create the UPDATE command.
                            With ocmdUpd
                                .CommandText = Sql_UpAPwrCir
                                .CommandType = CommandType.Text
                                .Connection = ConnApower
                                ' The same command object is reused for every row, so the
                                ' parameters are cleared and re-added in the placeholder order
                                ' CirDesc, Id, CirQdc, CirCod.
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@CirDesc", TxDescUpd)
                                .Parameters.AddWithValue("@Id", Id_Tactual)
                                .Parameters.AddWithValue("@CirQdc", row.Item("CirQdc").ToString)
                                .Parameters.AddWithValue("@CirCod", CompleteString(row.Item("CirCod").ToString, 6, " ", True))

                                '' Issue the UPDATE command.
                                RetUpd = .ExecuteNonQuery

                                ' DoEvents lets the loading form repaint between updates.
                                System.Windows.Forms.Application.DoEvents()

                            End With

                        End If

                    Catch ox As Autodesk.AutoCAD.Runtime.Exception

                    Catch oxDb As OleDbException

                        ' A database error is logged with the row count, and the loop continues
                        ' with the next row.
                        LibraryError.CreateErrorGalravan(oxDb, "Restrição de leitura de descrições (" & intCount & ")" & " - " & oxDb.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "Filter_DescriptionObject", False, "", "suporte@suporte.example", Nothing)

                    End Try

                Next row

                ' The command and adapter are disposed; ConnApower itself is left open for other
                ' callers.
                ocmdUpd.Dispose()
                adpUpd.Dispose()

                '---------------------------------------------------------

                System.Windows.Forms.Application.DoEvents()

            Else

                ' With no APWR blocks in the drawing, the function returns before the
                ' configuration dialog and before any database access.
                Return Nothing

            End If

            ' //> Rotina de Registro de Erro
        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' AutoCAD exceptions are logged with the row count reached, which stays 0 if the
            ' failure happens before the update loop.
            LibraryError.CreateErrorGalravan(ex, "Restrição de leitura de descrições (" & intCount & ")" & " - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "Filter_DescriptionObject", False, "", "suporte@suporte.example", Nothing)

        End Try

        ' The LISP caller always receives Nothing; the results exist only in the database.
        Return Nothing

    End Function


End Class
