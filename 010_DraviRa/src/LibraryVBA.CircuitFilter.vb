' Two LibraryVBA methods scan every block reference in the active drawing that carries a given
' extended-data application and use fields of that xdata to update circuit information. The first
' groups blocks by circuit and menu entry into an in-memory DataTable and merges category names
' per group. It then writes each merged text to the AeleCir table through the shared OleDb
' connection. The second matches pipe-delimited update strings to blocks by xdata entries 3 and 4,
' rebuilds each matching block's xdata with one entry replaced, and writes the buffers back only
' after its read transaction has committed. Neither returns data: results are Nothing, or False
' for an empty update list.
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD
Imports acadAp = Autodesk.AutoCAD.Internal.Utils
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.GraphicsInterface

Partial Public Class LibraryVBA

    ''' <summary>
    ''' Builds one description per circuit and menu pair from the "APWR" xdata of the drawing's
    ''' blocks, then stores each description in the database; the return value is Nothing on every
    ''' path.
    ''' </summary>
    Public Function Filter_DescriptionObject_Anterior(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim cont As Integer = 0
        Dim Tbl_Description As Data.DataTable = Nothing
        Try
            Tbl_Description = New Data.DataTable
            Dim acTypValAr_Bl(2) As TypedValue
            Const [OBJECT] As Short = 0
            ' The three typed values make SelectAll keep only INSERT entities (code 0) that have
            ' xdata under "APWR": -3 opens the extended-data part of the filter and 1001 names the
            ' application.
            acTypValAr_Bl.SetValue(New TypedValue([OBJECT], "INSERT"), 0)
            ' Entity color off
            Const ENTITY_COLOR As Integer = -3
            acTypValAr_Bl.SetValue(New TypedValue(ENTITY_COLOR), 1)
            Const EXT_Appwr As Integer = 1001
            acTypValAr_Bl.SetValue(New TypedValue(EXT_Appwr, "APWR"), 2)
            Dim selBl As SelectionFilter = New SelectionFilter(acTypValAr_Bl)
            'Lista de ORIGEM e DESTINO para os atributos
            Dim Data_Swap As Object = Nothing
            Dim ArrayCirc As New ArrayList
            Dim BlkCod, BlkEle, BlkTag As String
            BlkCod = "" : BlkEle = ""
            Dim ed As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor
            Dim EleNameCir, BlkData As String
            EleNameCir = "" : BlkData = ""

            Dim res As PromptSelectionResult = ed.SelectAll(selBl)
            ' When nothing matches or the selection fails, the method leaves before any table is
            ' built or any database row is touched.
            If res.Status <> PromptStatus.OK Then Filter_DescriptionObject_Anterior = Nothing : Exit Function
            Dim Sel As SelectionSet = res.Value
            'DocumentCollection
            Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim LibraryRegister As New LibraryRegister
            ' The later code relies on this table having the columns CodEle, CodClas, EleNome,
            ' EleMenu, ClasDes and CirQdc.
            Tbl_Description = LibraryRegister.CreateTable("leituradescricao", 20)
            LibraryRegister = Nothing

            Dim sECIR As String = ModFramework.Galravan_GetCfg("DimenQuadro", "LType", Component_Library.GetAppInstall & "Iniapp.ini").ToString
            Dim SplitCirc As Object = sECIR.Split("|"c)
            Using TR As Transaction = db.TransactionManager.StartTransaction
                For Each ObjId As ObjectId In Sel.GetObjectIds
                    Dim OBREF As BlockReference = TR.GetObject(ObjId, OpenMode.ForRead)
                    Dim Data As Object = OBREF.GetXDataForApplication("APWR")
                    If Data IsNot Nothing Then
                        ' Entries 1 to 4 of the xdata are read as class code, tag, circuit and
                        ' menu entry; blocks with fewer than 10 entries are ignored.
                        If Data.AsArray.Length >= 10 Then
                            BlkCod = CType(Data.asarray(1).Value, String)
                            BlkTag = CType(Data.asarray(2).Value, String)
                            Data_Swap = Data.asarray(3).Value
                            BlkEle = CType(Data.asarray(4).Value, String)
                            ' The setting is a pipe-delimited list of class codes, so the code is
                            ' tested together with its trailing "|".
                            If My.Settings.Dimens_ClasDesc.Contains(BlkCod & "|") Then
                                EleNameCir = ""
                                ' A class code listed in the setting but without a Case here
                                ' leaves the name empty, and the block adds nothing. Code 0003
                                ' takes its name from entry 10 only when the xdata has more than
                                ' 10 entries; the other codes end with a fixed category name.
                                Select Case BlkCod
                                    Case "0001" '"Tomada"
                                        EleNameCir = "Tomadas"
                                    Case "0003"
                                        If Data.AsArray.Length > 10 Then EleNameCir = Data.asarray(10).Value
                                    Case "0004"
                                        If Data.AsArray.Length > 10 Then EleNameCir = Data.asarray(10).Value
                                        EleNameCir = "Tomadas"
                                    Case "0011"
                                        If Data.AsArray.Length > 10 Then EleNameCir = Data.asarray(10).Value
                                        EleNameCir = "Motores"
                                    Case "0005"
                                        If Data.AsArray.Length > 11 Then EleNameCir = Data.asarray(11).Value
                                        EleNameCir = "Iluminação"
                                    Case "0006"
                                        If Data.AsArray.Length > 11 Then EleNameCir = Data.asarray(11).Value
                                        EleNameCir = "Iluminação"
                                End Select
                                If EleNameCir <> "" Then
                                    ' The table keeps one row per CirQdc and EleMenu pair. Single
                                    ' quotes are doubled so the DataTable.Select filter expression
                                    ' stays valid for values that contain them.
                                    If Tbl_Description.Select("CirQdc = '" & Replace(CStr(Data_Swap), "'", "''") & "' AND EleMenu = '" & Replace(BlkEle, "'", "''") & "'").Length <= 0 Then
                                        Dim newRow As Data.DataRow = Tbl_Description.NewRow()
                                        newRow("CodEle") = BlkTag
                                        newRow("CodClas") = BlkCod
                                        newRow("EleNome") = EleNameCir
                                        newRow("EleMenu") = BlkEle
                                        newRow("ClasDes") = ""
                                        newRow("CirQdc") = Data_Swap
                                        Tbl_Description.Rows.Add(newRow)
                                    Else
                                        'Faz Update do Circuito

                                        Dim RowRebuild As Data.DataRow = Tbl_Description.[Select]("CirQdc = '" & Replace(CStr(Data_Swap), "'", "''") & "' AND EleMenu = '" & Replace(BlkEle, "'", "''") & "'")(0)
                                        ' The test is a substring match, so each category is
                                        ' appended once per pair. Example: Tomadas then Iluminação
                                        ' on the same circuit and menu give "Tomadas -
                                        ' Iluminação", and a third Tomadas block leaves that text
                                        ' unchanged.
                                        If Not RowRebuild("EleNome").ToString.Contains(EleNameCir) Then
                                            RowRebuild.BeginEdit()
                                            If RowRebuild("EleNome") = "" Then
                                                RowRebuild("EleNome") = EleNameCir
                                            Else
                                                RowRebuild("EleNome") += " - " & EleNameCir
                                            End If
                                            RowRebuild.EndEdit()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                TR.Commit()
            End Using

            Dim icir As New OleDb.OleDbCommand
            Dim SqlCird As String = ""

            ' The rows are sorted by circuit, menu and name, so the database updates run in that
            ' order.
            Dim sorted As New DataView(Tbl_Description)
            sorted.Sort = "CirQdc ASC, EleMenu ASC, EleNome ASC"

            For Each Row As Data.DataRow In sorted.ToTable.Rows
                ' OleDb binds "?" placeholders by position, so the AddWithValue calls below must
                ' stay in the same order as the placeholders.
                SqlCird = "Update AeleCir Set CirDesc = ? Where Id = ? And CirQdc = ? AND CirCod = ?"
                Dim nRowAffect As Integer

                ' cont counts rows attempted and is reported in the error message if the update
                ' loop fails.
                cont += 1
                Try
                    With icir
                        .CommandText = SqlCird
                        .CommandType = CommandType.Text
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@CirDesc", Row("EleNome"))
                        .Parameters.AddWithValue("@Id", Component_Library.Id_Tactual)
                        .Parameters.AddWithValue("@CirQdc", Row("CirQdc"))
                        ' CirCod is compared with the menu entry brought to 6 characters with
                        ' spaces by CompleteString. Id restricts the update to the rows of
                        ' Component_Library.Id_Tactual.
                        .Parameters.AddWithValue("@CirCod", CompleteString(Row("EleMenu").ToString, 6, " ", True))
                        .Connection = Component_Library.ConnApower
                        nRowAffect = .ExecuteNonQuery
                        ' DoEvents lets the host process window messages between updates.
                        System.Windows.Forms.Application.DoEvents()
                    End With
                Catch ex As Autodesk.AutoCAD.Runtime.Exception
                End Try
            Next

            Filter_DescriptionObject_Anterior = Nothing

        Catch ex As System.Exception
            ' The inner Catch handles only AutoCAD runtime exceptions, so an OleDb failure reaches
            ' this handler. That failure stops the remaining updates and is logged with the number
            ' of rows reached.
            LibraryError.CreateErrorGalravan(ex, "Restrição de leitura de descrições (" & cont & ") - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Filter_DescriptionObject", False, "", "suporte@empresa.example", Nothing)
            Filter_DescriptionObject_Anterior = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes new values into the xdata of blocks named by ArrayCircUpdate, whose items are strings
    ''' of the form "x|description|element|value". The method returns False when the list is Nothing
    ''' or empty, and Nothing otherwise.
    ''' </summary>
    Public Function Filter_Circuito(ByVal ArrayCircUpdate As ArrayList) As Object
        ' Both arrays start with 1000 entries, grow together when full, and are filled in step at
        ' the same index by nUpdate.
        Dim BlksId(999) As Object
        Dim BufferData(999) As Object

        Try
            If ArrayCircUpdate Is Nothing Then
                Filter_Circuito = False : Exit Function
            ElseIf ArrayCircUpdate.Count <= 0 Then
                Filter_Circuito = False : Exit Function
            End If
            Dim nUpdate As Short = 0
            Dim acTypValAr_Bl(2) As TypedValue
            Const [OBJECT] As Short = 0
            acTypValAr_Bl.SetValue(New TypedValue([OBJECT], "INSERT"), 0)
            ' Entity color off
            Const ENTITY_COLOR As Integer = -3
            acTypValAr_Bl.SetValue(New TypedValue(ENTITY_COLOR), 1)
            ' Separar o array para coisas distintas
            Const EXT_Appwr As Integer = 1001
            ' This filter selects INSERT entities that carry xdata under mVar_AdsAppName, using
            ' the same -3/1001 pattern as the method above.
            acTypValAr_Bl.SetValue(New TypedValue(EXT_Appwr, mVar_AdsAppName), 2)
            Dim selBl As SelectionFilter = New SelectionFilter(acTypValAr_Bl)
            'Lista de ORIGEM e DESTINO para os atributos
            Dim Data_Swap As Object = Nothing
            Dim List_ValSwap As New ArrayList
            Dim ed As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor
            Dim res As PromptSelectionResult = ed.SelectAll(selBl)
            If res.Status <> PromptStatus.OK Then Filter_Circuito = Nothing : Exit Function
            Dim Sel As SelectionSet = res.Value
            'DocumentCollection
            Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database

            Dim ComandText_Key_Branco_Base As String = ""
            Dim Posic_Data_Swap_Dimension_Variable As Integer = 5
            Dim EleNameCir As String = My.Settings.Dimens_ClasCirc
            Dim BlkDesc As String = ""
            Using TR As Transaction = db.TransactionManager.StartTransaction
                For Each ObjId As ObjectId In Sel.GetObjectIds
                    Dim OBREF As BlockReference = TR.GetObject(ObjId, OpenMode.ForRead)
                    Dim Data As Object = OBREF.GetXDataForApplication(mVar_AdsAppName)
                    ' At least five entries are required because entries 1, 3 and 4 are read
                    ' below.
                    If Data.AsArray.Length >= 5 Then
                        ComandText_Key_Branco_Base = CType(Data.asarray(1).Value, String)

                        Posic_Data_Swap_Dimension_Variable = -1
                        ' The first matching Case fixes which xdata entry will receive the new
                        ' value, so a key containing "0062" never reaches the later tests. A value
                        ' of -1 means the block is left unchanged.
                        Select Case True
                            Case ComandText_Key_Branco_Base.Contains("0062") ' Case Acionadores
                                Posic_Data_Swap_Dimension_Variable = 6 'LABEL TOMADAS
                            Case ComandText_Key_Branco_Base.Contains("0085")
                                Posic_Data_Swap_Dimension_Variable = 7 'LABEL TOMADAS
                            Case ComandText_Key_Branco_Base.Contains("0086")
                                Posic_Data_Swap_Dimension_Variable = 8 'LABEL TOMADAS
                            Case ComandText_Key_Branco_Base.Contains("0087")
                                Posic_Data_Swap_Dimension_Variable = 9 'LABEL TOMADAS
                            Case ComandText_Key_Branco_Base.Contains("0088")
                                Posic_Data_Swap_Dimension_Variable = 10 'LABEL TOMADAS
                            Case ComandText_Key_Branco_Base.Contains("0089")
                                Posic_Data_Swap_Dimension_Variable = 11
                            Case EleNameCir.Contains("|" & ComandText_Key_Branco_Base & "|") 'Tem de procurar tambem em EleNameCir
                                Posic_Data_Swap_Dimension_Variable = 0
                                Dim BndMntTag As Boolean = False
                                ' The position becomes the index of the first non-1040 entry that
                                ' follows the first run of 1040 (real) entries. Example: codes
                                ' 1001,1000,1000,1000,1000,1040,1040,1000 give 7. When no such
                                ' entry exists, the position equals the entry count, so the copy
                                ' below changes nothing.
                                For Each BfrVar As TypedValue In Data.AsArray
                                    If BfrVar.TypeCode = 1040 Then BndMntTag = True
                                    If BndMntTag = True And BfrVar.TypeCode <> 1040 Then Exit For
                                    Posic_Data_Swap_Dimension_Variable += 1
                                Next
                        End Select

                        If Posic_Data_Swap_Dimension_Variable <> -1 Then
                            Dim j As Integer = -1
                            Dim index As Integer = 0
                            Dim BlkEle, BlkData As String
                            For Each Item As Object In ArrayCircUpdate
                                j += 1
                                ' Split is applied three times to the same item; an item with
                                ' fewer than three pipes raises an index error here.
                                BlkDesc = Item.ToString.Split("|"c)(1)
                                BlkEle = Item.ToString.Split("|"c)(2)
                                BlkData = Item.ToString.Split("|"c)(3)

                                ' A block matches when xdata entry 3 equals the description and
                                ' entry 4 equals the element, with the element compared after
                                ' trimming both sides.
                                If Data.asarray(3).Value = BlkDesc And Data.asarray(4).Value.ToString.Trim = BlkEle.Trim Then 'Caso o NameBlocodado for igual ao NameBloco do BlocoPesquisado

                                    Dim resultBuffer As ResultBuffer = New ResultBuffer
                                    index = 0

                                    ' The copy keeps every type code and replaces only the value
                                    ' at the chosen position with BlkData.
                                    For Each bfrV As Object In Data
                                        If index = Posic_Data_Swap_Dimension_Variable Then
                                            resultBuffer.Add(New TypedValue(CType(bfrV, TypedValue).TypeCode, BlkData))
                                        Else
                                            resultBuffer.Add(New TypedValue(CType(bfrV, TypedValue).TypeCode, CType(bfrV, TypedValue).Value))
                                        End If
                                        index += 1
                                    Next
                                    ' Both arrays grow by 1000 slots together whenever nUpdate
                                    ' passes the current upper bound, keeping the block id and its
                                    ' buffer at the same index.
                                    If nUpdate > BlksId.GetUpperBound(0) Then
                                        ReDim Preserve BlksId(nUpdate + 999)
                                        ReDim Preserve BufferData(nUpdate + 999)
                                    End If
                                    BlksId.SetValue(OBREF.ObjectId, nUpdate)
                                    BufferData.SetValue(resultBuffer, nUpdate)
                                    nUpdate += 1
                                End If
                            Next
                        End If
                    End If
                Next
                TR.Commit()
            End Using
            Dim cont As Integer = 0
            ' This loop runs after the read transaction has committed. A block matched by several
            ' list items is written once per match in list order, so the last matching item's
            ' value remains.
            For Each Id In BlksId
                Dim BlkObjId As ObjectId = CType(Id, ObjectId)
                If LibraryCad Is Nothing Then LibraryCad = New LibraryCad
                ' The unused slots hold Nothing, which converts to a null ObjectId, so the loop
                ' stops at the first empty slot.
                If BlkObjId.ToString = "(0)" Then Exit For
                LibraryCad.SetXData(BlkObjId, mVar_AdsAppName, BufferData(cont), True, Nothing)
                cont += 1
            Next
            Filter_Circuito = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Filter_DimSoma", False, "", "suporte@empresa.example", Nothing)
            Filter_Circuito = Nothing
        End Try
    End Function
End Class
