' Two AutoLISP-callable functions that build LISP lists as ResultBuffers.
' GetList_RetornoCirc_Order takes entity handles, reads APWR extended data from each block
' reference and collects unique panel/return pairs in a DataTable. It then emits those pairs
' sorted and grouped per panel. GetList_ClassReturn turns a semicolon-separated setting into one
' flat list of integer and text atoms. Both report AutoCAD runtime exceptions through the shared
' LibraryError field and return Nothing.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.BoundaryRepresentation
Imports Microsoft.Win32
Imports Application = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Galravan.Library.Component

Partial Public Class LibraryCad
    Implements IExtensionApplication

    ''' <summary>
    ''' Error logger that the Catch blocks of both Lisp functions call.
    ''' </summary>
    Private Shadows LibraryError As LibraryError

    ''' <summary>
    ''' Registered for AutoLISP under this name. Each argument is read as a handle string, and the
    ''' handles are processed in sorted text order.
    ''' </summary>
    <LispFunction("GetList_RetornoCirc_Order")> _
    Public Function GetList_RetornoCirc_Order(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim listaFilter As New ResultBuffer
        Dim AcadDoc As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
        Dim AcadDb As Database = AcadDoc.Database
        Dim edit As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        ' Holds the handle strings taken from the arguments. They are sorted before any entity is
        ' opened.
        Dim listClass As New ArrayList

        Try
            ' Rows are added positionally as (Qdc, Retorno), so the table's first two columns must
            ' be in that order. Later filters and sorting address them by those names.
            Dim dtRetorno As DataTable = CreateDataTable("order_retorno")

            For Each tvalue As TypedValue In rbf.AsArray
                ' 5016 and 5017 are the LispDataType ListBegin and ListEnd codes. Skipping them
                ' lets the caller pass either loose handles or a quoted list of handles.
                If Not tvalue.TypeCode = 5016 And Not tvalue.TypeCode = 5017 Then
                    listClass.Add(tvalue.Value.ToString)
                End If
            Next
            ' This is a text sort, not a numeric one, so a handle "10" comes before "9".
            listClass.Sort()
            Using tranx As Transaction = edit.Document.Database.TransactionManager.StartTransaction
                For Each item As String In listClass
                    ' The resolved object decides what happens next. Anything that is not a
                    ' BlockReference carrying APWR xdata is passed over and adds no rows.
                    Dim a_Object As Object = ObjectFromHandle(item, Nothing)
                    Dim valuesAPWR As Object = Nothing
                    If TypeOf (a_Object) Is BlockReference AndAlso CType(a_Object, BlockReference).GetXDataForApplication("APWR") IsNot Nothing Then
                        If CType(a_Object, BlockReference).GetXDataForApplication("APWR").AsArray.Count > 0 Then
                            valuesAPWR = CType(a_Object, BlockReference).GetXDataForApplication("APWR").AsArray
                            Dim v_count_App = CType(a_Object, BlockReference).GetXDataForApplication("APWR").AsArray.Count
                        End If

                        Dim objId As ObjectId = a_Object.ObjectId
                        ' The buffer is replaced on every matching block. The output assembled
                        ' after the loop therefore always starts from an empty buffer.
                        listaFilter = New ResultBuffer
                        Dim cont As Integer = 1
                        Dim valid_app As Boolean = True
                        Dim c_qtd As Integer = 0
                        Dim v_index As Int16 = 0
                        Dim dtRow_ As DataRow = Nothing
                        Dim v_retorno_value As String = ""
                        Dim v_retorno_valueSec As String = ""
                        Dim v_retorno_valueCirc As String = ""
                        Dim v_retorno_valueCirc2 As String = ""
                        Dim v_retorno_valuePort As String = ""
                        Dim v_retorno_valueRTC As String = ""
                        Dim v_retorno_valueTDS As String = ""

                        v_index = 3
                        ' The panel value is taken from index 3 before the subclass check, so
                        ' every block reference with APWR xdata needs at least four xdata items.
                        Dim v_qdc As String = valuesAPWR(v_index).Value
                        ' The subclass code at xdata index 1 selects how many return values are
                        ' read, counting up from index 5. For example, "0017" reads indexes 5, 6
                        ' and 7, giving three returns for this panel.
                        Dim v_subClass As String = valuesAPWR(1).Value.ToString

                        ' Each case reads a longer run of indexes: one value for the first group,
                        ' two for "0016", three for "0017"/"0120", four for "0018" and six for
                        ' "0121". The xdata must hold at least that many items past index 4.
                        Select Case v_subClass
                            Case "0006", "0005", "0015", "0019", "0122"
                                v_index = 5
                                v_retorno_value = valuesAPWR(v_index).Value
                            Case "0016"
                                v_index = 5
                                v_retorno_value = valuesAPWR(v_index).Value
                                v_index = 6
                                v_retorno_valueSec = valuesAPWR(v_index).Value
                            Case "0017", "0120"
                                v_index = 5
                                v_retorno_value = valuesAPWR(v_index).Value
                                v_index = 6
                                v_retorno_valueSec = valuesAPWR(v_index).Value
                                v_index = 7
                                v_retorno_valueCirc = valuesAPWR(v_index).Value
                            Case "0018"
                                v_index = 5
                                v_retorno_value = valuesAPWR(v_index).Value
                                v_index = 6
                                v_retorno_valueSec = valuesAPWR(v_index).Value
                                v_index = 7
                                v_retorno_valueCirc = valuesAPWR(v_index).Value
                                v_index = 8
                                v_retorno_valueCirc2 = valuesAPWR(v_index).Value

                            ' This is the only subclass that also reads the port (index 9) and RTC
                            ' (index 10) values.
                            Case "0121"
                                v_index = 5
                                v_retorno_value = valuesAPWR(v_index).Value
                                v_index = 6
                                v_retorno_valueSec = valuesAPWR(v_index).Value
                                v_index = 7
                                v_retorno_valueCirc = valuesAPWR(v_index).Value
                                v_index = 8
                                v_retorno_valueCirc2 = valuesAPWR(v_index).Value
                                v_index = 9
                                v_retorno_valuePort = valuesAPWR(v_index).Value
                                v_index = 10
                                v_retorno_valueRTC = valuesAPWR(v_index).Value
                            ' Any other subclass leaves all return values empty. The block then
                            ' contributes no rows, although its panel value was still read.
                            Case Else
                        End Select

                        ' While the table is still empty, the non-empty values are added without a
                        ' duplicate lookup. From the next block on, every pair is checked first.
                        If dtRetorno.Rows.Count <= 0 Then
                            If Not v_retorno_value = "" Then
                                dtRetorno.Rows.Add(v_qdc, v_retorno_value)
                            End If
                            If Not v_retorno_valueSec = "" Then
                                dtRetorno.Rows.Add(v_qdc, v_retorno_valueSec)
                            End If
                            If Not v_retorno_valueCirc = "" Then
                                dtRetorno.Rows.Add(v_qdc, v_retorno_valueCirc)
                            End If
                            If Not v_retorno_valueCirc2 = "" Then
                                dtRetorno.Rows.Add(v_qdc, v_retorno_valueCirc2)
                            End If
                            If Not v_retorno_valuePort = "" Then
                                dtRetorno.Rows.Add(v_qdc, v_retorno_valuePort)
                            End If
                            If Not v_retorno_valueRTC = "" Then
                                dtRetorno.Rows.Add(v_qdc, v_retorno_valueRTC)
                            End If
                            If Not v_retorno_valueTDS = "" Then
                                dtRetorno.Rows.Add(v_qdc, v_retorno_valueTDS)
                            End If
                        Else
                            ' Each non-empty value is added only when no row already has the same
                            ' panel and return. For example, if ("QD1", "3") exists, a second
                            ' block on panel QD1 with return "3" adds nothing.
                            If Not v_retorno_value = "" Then
                                If dtRetorno.Select("Qdc = '" & v_qdc & "' AND " &
                                                    "Retorno = '" & v_retorno_value & "'").Length <= 0 Then
                                    dtRetorno.Rows.Add(v_qdc, v_retorno_value)
                                End If
                            End If
                            If Not v_retorno_valueSec = "" Then
                                If dtRetorno.Select("Qdc = '" & v_qdc & "' AND " &
                                                    "Retorno = '" & v_retorno_valueSec & "'").Length <= 0 Then
                                    dtRetorno.Rows.Add(v_qdc, v_retorno_valueSec)
                                End If
                            End If
                            If Not v_retorno_valueCirc = "" Then
                                If dtRetorno.Select("Qdc = '" & v_qdc & "' AND " &
                                                    "Retorno = '" & v_retorno_valueCirc & "'").Length <= 0 Then
                                    dtRetorno.Rows.Add(v_qdc, v_retorno_valueCirc)
                                End If
                            End If
                            If Not v_retorno_valueCirc2 = "" Then
                                If dtRetorno.Select("Qdc = '" & v_qdc & "' AND " &
                                                    "Retorno = '" & v_retorno_valueCirc2 & "'").Length <= 0 Then
                                    dtRetorno.Rows.Add(v_qdc, v_retorno_valueCirc2)
                                End If
                            End If
                            If Not v_retorno_valuePort = "" Then
                                If dtRetorno.Select("Qdc = '" & v_qdc & "' AND " &
                                                    "Retorno = '" & v_retorno_valuePort & "'").Length <= 0 Then
                                    dtRetorno.Rows.Add(v_qdc, v_retorno_valuePort)
                                End If
                            End If
                            If Not v_retorno_valueRTC = "" Then
                                If dtRetorno.Select("Qdc = '" & v_qdc & "' AND " &
                                                    "Retorno = '" & v_retorno_valueRTC & "'").Length <= 0 Then
                                    dtRetorno.Rows.Add(v_qdc, v_retorno_valueRTC)
                                End If
                            End If
                            If Not v_retorno_valueTDS = "" Then
                                If dtRetorno.Select("Qdc = '" & v_qdc & "' AND " &
                                                    "Retorno = '" & v_retorno_valueTDS & "'").Length <= 0 Then
                                    dtRetorno.Rows.Add(v_qdc, v_retorno_valueTDS)
                                End If
                            End If
                        End If
                    End If
                Next
                ' Only xdata is read inside the transaction. Committing simply closes it without
                ' changes.
                tranx.Commit()
            End Using
            ' Sorting by panel and then return puts all rows of one panel next to each other. The
            ' grouping loop below depends on that, because it opens a new group only when the
            ' panel value changes.
            Dim dv As DataView = New DataView(dtRetorno)
            Dim qdc As String = ""
            dv.Sort = "Qdc ASC, Retorno ASC"
            With listaFilter
                For Each rowView As DataRowView In dv
                    ' When the panel differs from the previous row, the open group is closed
                    ' (except before the first group) and a new one is opened, headed by the panel
                    ' name. Rows (QD1,1), (QD1,2), (QD2,5) yield ListBegin "QD1" "1" "2" ListEnd
                    ' ListBegin "QD2" "5" ListEnd.
                    If Not qdc = rowView.Item("Qdc").ToString Then
                        If Not qdc = "" Then .Add(New TypedValue(LispDataType.ListEnd))
                        .Add(New TypedValue(LispDataType.ListBegin))
                        .Add(New TypedValue(LispDataType.Text, rowView.Item("Qdc").ToString))
                        qdc = rowView.Item("Qdc")
                    End If
                    ' Every row contributes its return value as a text atom inside the current
                    ' panel's group.
                    .Add(New TypedValue(LispDataType.Text, rowView.Item("Retorno").ToString))
                Next
                ' Closes the last group; with no rows at all, nothing is added and the buffer
                ' stays empty.
                If Not qdc = "" Then .Add(New TypedValue(LispDataType.ListEnd))
            End With
            ' The buffer holds one sub-list per panel, in ascending panel order.
            Return listaFilter

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions reach this handler; other exception types propagate
            ' to the caller. The error is recorded under the code "LibraryCad005", and Nothing is
            ' returned instead of a list.
            LibraryError.CreateErrorGalravan(Err, "Error getlist for class return - Lisp function - " & ex.Message, False, mVar_NameApplication,
                            mVar_NameOwner, mVar_NameClass, "LibraryCad005", False, "", "suporte@supportdesk.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Registered for AutoLISP under this name. The argument buffer is never read, so any arguments
    ''' passed in are ignored.
    ''' </summary>
    <LispFunction("GetList_ClassReturn")> _
    Public Function GetList_ClassReturn(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim listaFilter As New ResultBuffer
        Try
            With listaFilter
                ' The atoms are wrapped in one ListBegin/ListEnd pair, so the caller receives a
                ' single list.
                .Add(New TypedValue(LispDataType.ListBegin))
                ' The whole setting string is split on semicolons, and the pieces are added in
                ' their original order. For example, "05;12;ABC;7" gives (5 12 "ABC" 7). An empty
                ' piece, such as one left by a trailing semicolon, fails the parse and is added as
                ' empty text.
                For Each str As String In My.Settings.Auto_ListClass_LocRetorno.Split(";")
                    ' Entries longer than two characters, or that are not whole numbers, are tagged
                    ' as text (5005); the others are tagged as short integers (5003).
                    Dim v_short As Short
                    If str.ToString.Length > 2 OrElse Not Short.TryParse(str, v_short) Then
                        .Add(New TypedValue(LispDataType.Text, str.ToString))
                    Else
                        .Add(New TypedValue(LispDataType.Int16, v_short))
                    End If
                Next
                ' This closes the single list, so even an empty setting still returns a list
                ' containing one empty-text atom.
                .Add(New TypedValue(LispDataType.ListEnd))
            End With

            Return listaFilter

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions are handled here. The error is recorded under the
            ' same code and message text as the other function, so log entries from the two
            ' functions cannot be told apart by those two fields.
            LibraryError.CreateErrorGalravan(Err, "Error getlist for class return - Lisp function - " & ex.Message, False, mVar_NameApplication,
                            mVar_NameOwner, mVar_NameClass, "LibraryCad005", False, "", "suporte@supportdesk.example", Nothing)
            Return Nothing
        End Try
    End Function
End Class
