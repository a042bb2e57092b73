' Exposes AutoCAD LISP functions that read the shared DtMapeamento table and turn it into lists of
' conduit handles. Each row's dotted Chave key is cut back to find its ancestors. The path
' functions start from rows whose Luminaria carries a given prefix and walk each key up one level
' at a time. They collect the HandleTub of every ancestor row into a table built by
' CreateDataTable, then group those handles by circuit into a nested LISP list.
' CircuitoAuto_FirstHandleQdc picks one handle among those passed from LISP, and
' CircuitoAuto_GetLumNext_Interruptor measures how far apart two keys are. The first path function
' also rewrites Luminaria values in DtMapeamento before reading it, so calling it changes that
' table.
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Galravan.Library.Db
Imports Galravan.CadSolution
Imports consultas = Galravan.Library.Db
Imports mens = Galravan.Library.Log

Partial Public Class LibraryCad
    Implements IExtensionApplication

#Region "Lisp functions"
    ''' <summary>
    ''' Returns a LISP list of lists, one per circuit, each holding the circuit value followed by
    ''' the conduit handles found above every row whose Luminaria starts with I| or P|. It returns
    ''' nil when DtMapeamento has no rows or when an AutoCAD runtime exception is caught; other
    ''' exception types are not caught here.
    ''' </summary>
    <LispFunction("CircuitoAuto_PathCircInterruptor")> Public Function CircuitoAuto_PathCircInterruptor(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim k As String = "I|"
        Dim list_nmb As New ArrayList
        Dim _CodCirDisjuntor As String = ""
        Dim _Cir As String = ""
        Dim _lstCir As ResultBuffer = New ResultBuffer
        Dim _CirNovo As Boolean = False
        Dim _linha As DataRow = Nothing
        Dim _CircObj As String = ""
        Dim _path2 As String = ""
        Dim dtTubulacao As New DataTable
        Dim cir_ant As String = ""
        Dim circ_interruptor As String = ""
        Try
            Dim _dvMapDisj As DataView = New DataView(DtMapeamento)
            Dim _chaveOriginal As String = ""
            Dim _chave As String = ""
            Dim _chaveOriginal_Path As String = ""

            'TRATAR REFERENCIAS COM PROBLEMA
            _dvMapDisj.RowFilter = "Luminaria LIKE 'L%'"
            ' Descending string order puts deeper keys such as 1.2.3 ahead of their parent 1.2.
            ' When several children share a parent, each overwrites the parent in turn, so the
            ' value left is from the child that sorts lowest.
            _dvMapDisj.Sort = "Chave DESC"
            ' ToTable copies the filtered rows once before the loop, so linha always holds
            ' original values and the writes below to DtMapeamento are not seen by later
            ' iterations.
            For Each linha As DataRow In _dvMapDisj.ToTable.Rows
                _chaveOriginal = linha("Luminaria").ToString.Replace("L|", "").Trim
                Dim _arrayOj As Object
                _arrayOj = linha("Chave").ToString.Split(".")
                ' This drops the last dot and the segment after it, so "1.2.3" gives the parent
                ' key "1.2". A key with no dot gives an empty parent key.
                _chave = linha("Chave").ToString.Substring(0, Math.Max(linha("Chave").ToString.LastIndexOf("."), 0))
                ' The parent's Luminaria is replaced only when it already starts with L. A parent
                ' with any other prefix, such as I| or P|, keeps its value.
                If DtMapeamento.Select("Chave = '" & _chave & "'").Length > 0 Then
                    Dim _linhaAlterar As DataRow = DtMapeamento.Select("Chave = '" & _chave & "'")(0)

                    If _linhaAlterar("Luminaria").ToString.Substring(0, 1) = "L" Then
                        _linhaAlterar.BeginEdit()
                        _linhaAlterar("Luminaria") = "L|" & _chaveOriginal
                        _linhaAlterar.EndEdit()
                    End If
                End If


            Next

            Dim dvMapDisj As DataView = New DataView(DtMapeamento)
            If dvMapDisj Is Nothing Or dvMapDisj.ToTable.Rows.Count <= 0 Then Return Nothing
            ' The view is created after the rewrite loop, so this filter runs over the updated
            ' table; only switch rows and P| rows start a walk.
            dvMapDisj.RowFilter = "Luminaria Like '" & k & "%' or Luminaria Like 'P|%'"

            dtTubulacao = CreateDataTable("pathcircinterruptor")
            ' For each start row the key is walked toward the root. circ_interruptor and cir_ant
            ' come from the first row found, which is the start row itself, and they label every
            ' conduit added during that walk.
            For Each _linha In dvMapDisj.ToTable.Rows
                _CodCirDisjuntor = _linha("Chave").ToString
                _CircObj = _linha("CircObj_Original").ToString

                Do While _CodCirDisjuntor.Length >= 1

                    _path2 = ""

                    If DtMapeamento.Select("Chave = '" & _CodCirDisjuntor & "'").Length > 0 Then
                        _linha = DtMapeamento.Select("Chave = '" & _CodCirDisjuntor & "'")(0)

                        If circ_interruptor = "" Then circ_interruptor = _linha("HandleObj").ToString
                        If cir_ant = "" Then cir_ant = _linha("CircObj_Original").ToString

                        ' A HandleTub of ULTIMO, in any letter case, is not recorded, but the walk
                        ' still goes on to the parent. No check for an existing handle is made, so
                        ' an ancestor shared by several start rows is added once per start row.
                        If Not _linha("HandleTub").ToString.ToLower = "ULTIMO".ToLower Then
                            Dim _NewRow As DataRow = dtTubulacao.NewRow
                            _NewRow("Circuito") = cir_ant
                            _NewRow("Handle") = _linha("HandleTub").ToString
                            _NewRow("Interruptor") = circ_interruptor
                            dtTubulacao.Rows.Add(_NewRow)
                        End If
                    End If

                    ' A key with three or more segments loses its last one: 1.2.3 builds 1.2. and
                    ' the trailing dot is then cut, giving 1.2. A shorter key drops to its first
                    ' character, so 1.2 becomes 1 and 12.3 also becomes 1. A one-character key
                    ' ends the walk after it has been processed.
                    If _CodCirDisjuntor.Split(".").Length >= 3 Then

                        For i = 0 To _CodCirDisjuntor.Split(".").Length - 2
                            _path2 += _CodCirDisjuntor.Split(".")(i) & "."
                        Next
                        _CodCirDisjuntor = Mid(_path2, 1, _path2.Length - 1)
                    Else
                        If _CodCirDisjuntor.Length = 1 Then Exit Do
                        _CodCirDisjuntor = Mid(_CodCirDisjuntor, 1, 1)
                    End If

                Loop
                ' Cleared so the next start row takes its own switch handle and circuit.
                _CodCirDisjuntor = ""
                circ_interruptor = ""
                cir_ant = ""
            Next
            Dim _dvTubulacao As DataView = New DataView(dtTubulacao)
            _CircObj = ""
            Dim Cir_TubAnt As String = ""
            _CirNovo = False
            ' Sorting by circuit makes the rows of one circuit adjacent, so each circuit opens one
            ' sublist. For example, rows (C1,h1), (C2,h3), (C1,h2) give ((C1 h1 h2) (C2 h3)).
            _dvTubulacao.Sort = "Circuito ASC"
            With _lstCir
                .Add(New TypedValue(LispDataType.ListBegin))
                For Each r As DataRow In _dvTubulacao.ToTable.Rows
                    ' Rows whose Handle is empty produce no output.
                    If Not r("Handle").ToString = "" Then
                        If _CircObj <> r("Circuito").ToString Then
                            If Not _CircObj = "" Then .Add(New TypedValue(LispDataType.ListEnd))
                            .Add(New TypedValue(LispDataType.ListBegin))
                            _CirNovo = True
                            .Add(New TypedValue(LispDataType.Text, r("Circuito").ToString))
                            _CircObj = r("Circuito").ToString
                        End If
                        .Add(New TypedValue(LispDataType.Text, r("Handle").ToString))
                    End If
                Next
                ' _CirNovo records that a sublist was opened, so the last one is closed only then.
                ' With no handles at all the result is an empty list.
                If _CirNovo = True Then .Add(New TypedValue(LispDataType.ListEnd))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With

            dvMapDisj.Dispose()
            dvMapDisj = Nothing
            Return _lstCir

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' The error is logged and nil goes back to the LISP caller.
            LibraryError.CreateErrorGalravan(Err, "Error return order list ret - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad016", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Starts walks only from I| rows and labels each conduit with the CircObj of the row it was
    ''' found on, not of the start row. It records each handle at most once across all walks and
    ''' does not rewrite DtMapeamento.
    ''' </summary>
    <LispFunction("CircuitoAuto_PathCircInterruptor_Old")> Public Function CircuitoAuto_PathCircInterruptor_Old(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim k As String = "I|"
        Dim list_nmb As New ArrayList
        Dim _CodCirDisjuntor As String = ""
        Dim _Cir As String = ""
        Dim _lstCir As ResultBuffer = New ResultBuffer
        Dim dvMapDisj As DataView = New DataView(DtMapeamento)
        Dim _CirNovo As Boolean = False
        Dim _linha As DataRow = Nothing
        Dim _CircObj As String = ""
        Dim _path2 As String = ""
        Dim dtTubulacao As New DataTable

        Try


            If dvMapDisj Is Nothing Or dvMapDisj.ToTable.Rows.Count <= 0 Then Return Nothing
            dvMapDisj.RowFilter = "Luminaria Like '" & k & "%' "

            dtTubulacao = CreateDataTable("pathcircinterruptor")
            For Each _linha In dvMapDisj.ToTable.Rows
                _CodCirDisjuntor = _linha("Chave").ToString
                _CircObj = _linha("CircObj").ToString

                Do While _CodCirDisjuntor.Length >= 1

                    _path2 = ""

                    If DtMapeamento.Select("Chave = '" & _CodCirDisjuntor & "'").Length > 0 Then
                        _linha = DtMapeamento.Select("Chave = '" & _CodCirDisjuntor & "'")(0)


                        If Not _linha("HandleTub").ToString.ToLower = "ULTIMO".ToLower Then
                            ' The first walk to reach a handle decides its circuit; later walks
                            ' through the same conduit add nothing.
                            If dtTubulacao.Select("Handle = '" & _linha("HandleTub").ToString & "'").Length <= 0 Then
                                Dim _NewRow As DataRow = dtTubulacao.NewRow
                                _NewRow("Circuito") = _linha("CircObj").ToString
                                _NewRow("Handle") = _linha("HandleTub").ToString
                                dtTubulacao.Rows.Add(_NewRow)
                            End If
                        End If
                    End If

                    If _CodCirDisjuntor.Split(".").Length >= 3 Then

                        For i = 0 To _CodCirDisjuntor.Split(".").Length - 2
                            _path2 += _CodCirDisjuntor.Split(".")(i) & "."
                        Next
                        _CodCirDisjuntor = Mid(_path2, 1, _path2.Length - 1)
                    Else
                        If _CodCirDisjuntor.Length = 1 Then Exit Do
                        _CodCirDisjuntor = Mid(_CodCirDisjuntor, 1, 1)
                    End If

                Loop
                _CodCirDisjuntor = ""
            Next

            Dim _dvTubulacao As DataView = New DataView(dtTubulacao)
            _CircObj = ""
            Dim Cir_TubAnt As String = ""
            _dvTubulacao.Sort = "Circuito ASC"
            With _lstCir
                .Add(New TypedValue(LispDataType.ListBegin))
                For Each r As DataRow In _dvTubulacao.ToTable.Rows
                    If Not r("Handle").ToString = "" Then
                        If Not _CircObj = r("Circuito").ToString Then
                            If Not _CircObj = "" Then .Add(New TypedValue(LispDataType.ListEnd))
                            .Add(New TypedValue(LispDataType.ListBegin))
                            .Add(New TypedValue(LispDataType.Text, r("Circuito").ToString))
                            _CircObj = r("Circuito").ToString
                        End If
                        .Add(New TypedValue(LispDataType.Text, r("Handle").ToString))
                    End If
                Next

                ' _CircObj stays empty when no handle was emitted, so the last sublist is closed
                ' only if one was opened.
                If Not _CircObj = "" Then .Add(New TypedValue(LispDataType.ListEnd))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With

            Return _lstCir
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error return order list ret - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad016", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally
            ' Disposing in Finally releases the view on every path, including the early return for
            ' an empty table and the error return.
            dvMapDisj.Dispose()
            dvMapDisj = Nothing

        End Try


    End Function


    ''' <summary>
    ''' Takes conduit handles from LISP and returns a one-item list holding the matching handle
    ''' whose DtMapeamento row has the smallest TamChave. When no row matches, it returns the first
    ''' handle passed in.
    ''' </summary>
    <LispFunction("CircuitoAuto_FirstHandleQdc")> Public Function CircuitoAuto_FirstHandleQdc(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim _lstCir As ResultBuffer = New ResultBuffer
        Dim list_nmb As New ArrayList
        ' A nil argument yields nil rather than an empty list.
        If rbf Is Nothing Then Return Nothing
        Try
            Dim _tvs3() As TypedValue = rbf.AsArray
            For Each tv As Object In _tvs3
                ' 5016 and 5017 are the LISP list-begin and list-end type codes, so only the plain
                ' values are kept whether or not the handles arrive wrapped in a list.
                If Not DirectCast(tv, TypedValue).TypeCode = 5016 And Not DirectCast(tv, TypedValue).TypeCode = 5017 Then
                    list_nmb.Add(DirectCast(tv, TypedValue).Value.ToString)
                End If
            Next

            Dim dvMapqdc = New DataView(DtMapeamento)
            Dim _where As String = ""
            ' All handles go into one OR filter, such as HandleTub = 'A1' OR HandleTub = 'B2', so
            ' a single view query finds every matching row.
            For Each handle As Object In list_nmb
                If _where = "" Then
                    _where = "HandleTub = '" & handle.ToString & "'"
                Else
                    _where &= " OR HandleTub = '" & handle.ToString & "'"
                End If
            Next
            Dim _CircObj As String = ""
            If list_nmb.Count > 0 Then _CircObj = list_nmb(0).ToString

            ' With no handles there is nothing to filter, and the result is a one-item list of
            ' _CircObj unchanged from its initial value.
            If _where = "" Then
                With _lstCir
                    .Add(New TypedValue(LispDataType.ListBegin))
                    .Add(New TypedValue(LispDataType.Text, _CircObj))
                    .Add(New TypedValue(LispDataType.ListEnd))
                End With
            Else
                dvMapqdc.RowFilter = _where
                ' Ascending TamChave puts the smallest value in row 0, which is the one returned.
                dvMapqdc.Sort = "TamChave ASC"
                With _lstCir
                    .Add(New TypedValue(LispDataType.ListBegin))
                    If dvMapqdc.ToTable.Rows.Count > 0 Then
                        .Add(New TypedValue(LispDataType.Text, dvMapqdc.ToTable.Rows(0).Item("HandleTub")))
                    Else
                        .Add(New TypedValue(LispDataType.Text, _CircObj))
                    End If
                    .Add(New TypedValue(LispDataType.ListEnd))
                End With
            End If
            Return _lstCir
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error search first tub in qdc side - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad025", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the distance between two keys as a count of characters other than dots, or -1 when
    ''' their first two characters differ or an AutoCAD runtime exception is caught. With no
    ''' declared return type, the result is an Object holding a Short.
    ''' </summary>
    Public Function CircuitoAuto_GetLumNext_Interruptor(ByVal ChaveInterruptor As String, ByVal ChaveLuminaria As String)
        Dim _return As Short = 0
        Dim _chave As Object = Nothing
        Dim _sh1 As Short = 0
        Dim _sh2 As Short = 0
        Dim _chaveMaior As String = ChaveInterruptor
        Dim _chaveMenor As String = ChaveLuminaria
        ' The longer key goes into _chaveMaior; on equal lengths ChaveInterruptor stays there.
        If ChaveLuminaria.Length > ChaveInterruptor.Length Then
            _chaveMaior = ChaveLuminaria
            _chaveMenor = ChaveInterruptor
        End If
        Try
            ' Only the first two characters are compared, so 1.2 and 1.3 pass (both start with 1.)
            ' while 1.2 and 2.1 return -1.
            If Not Mid(_chaveMaior, 1, 2) = Mid(_chaveMenor, 1, 2) Then Return -1
            If IsSamePath(_chaveMaior, _chaveMenor) Then
                _return = _chaveMaior.Replace(".", "").Length - _chaveMenor.Replace(".", "").Length
            Else
                _chave = EncontraPontoIntersecao_Retornos(_chaveMaior, _chaveMenor, False)
                _sh1 = (_chaveMaior.Replace(".", "").Length - _chave(0).Replace(".", "").Length)
                _sh2 = (_chaveMenor.Replace(".", "").Length - _chave(1).Replace(".", "").Length)
                _return = _sh1 + _sh2
            End If
            Return _return
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return -1
        End Try
    End Function

#End Region

End Class
