' Hooks the add-in into AutoCAD's load cycle and exposes one Lisp function that builds, from the
' shared DtMapeamento table, the lists of HandleTub values that join each Interruptor row to the
' Luminaria entries it lists. Initialize runs when AutoCAD loads the assembly: it builds the
' context menus and subscribes to application, document and command events. Terminate detaches the
' menus. The Lisp function filters DtMapeamento, walks each row's dotted Chave up one segment at a
' time to meet a light's key, and collects the HandleTub values it passes into a temporary table.
' That table is then sorted and returned to Lisp as a nested list grouped by circuit.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Math
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports System.IO
Imports Autodesk.AutoCAD.GraphicsSystem
Imports Autodesk.AutoCAD.PlottingServices
Imports System.Data.SqlClient
Imports Galravan.Library.Db
Imports Galravan.Library.Relato
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports System.Windows.Forms.DataVisualization
Imports Galravan.CadSolution.Table
Imports DraviRa.BLL.Param

Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Windows

Imports Acad = Autodesk.AutoCAD.ApplicationServices.Application
Imports System.Drawing
Imports System.Text.RegularExpressions.Regex
Imports System.Windows.Forms
Imports System.Security.Cryptography

Partial Public Class LibraryCad
    Implements IExtensionApplication

#Region "INITIALIZE CLASS"
    ''' <summary>
    ''' Carregado pelo CAD: registra os menus de contexto e os eventos de documento e de comando.
    ''' </summary>
    Public Sub Initialize() Implements IExtensionApplication.Initialize
        CountMenu.GALRAVAN_SubMenu_EditProp()
        CountMenu.GALRAVAN_SubMenu_Personalizado()

        AddHandler Acad.BeginQuit, AddressOf BeginQuitAcad
        With Acad.DocumentManager
            AddHandler .DocumentCreated, AddressOf ActivatedAcadCreated
            AddHandler .DocumentActivated, AddressOf ActivatedAcadDocument
            AddHandler .DocumentToBeDestroyed, AddressOf ActivatedAcadDocDestroy
            AddHandler .DocumentDestroyed, AddressOf ActivatedAcadClosed
            If .MdiActiveDocument IsNot Nothing Then
                ' Only the document active at load time gets command handlers here. If no document
                ' is open yet, no CommandWillStart or CommandEnded handler is attached in this
                ' method.
                AddHandler .MdiActiveDocument.CommandWillStart, AddressOf ActivatedAcadCommandStart
                AddHandler .MdiActiveDocument.CommandEnded, AddressOf ActivatedAcadCommandEnd
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only the menus are detached here; the event handlers added in Initialize stay subscribed.
    ''' </summary>
    Public Sub Terminate() Implements IExtensionApplication.Terminate
        CountMenu.Detach()
    End Sub

#Region "CIRCUITOS AUTOMATICO"

#Region "PATH INTERRUPTOR"
    ''' <summary>
    ''' Returns a nested list whose first element is a list holding one empty string. The second
    ''' element holds one sub-list per circuit, each starting with the circuit name followed by its
    ''' handles, for example (("") (("A" "h1" "h2") ("B" "h3"))). The function returns nil when
    ''' DtMapeamento has no rows or an AutoCAD runtime error is caught.
    ''' </summary>
    <LispFunction("CircuitoAuto_PathLumInterruptor_After_Old")>
    Public Function CircuitoAuto_PathLumInterruptor_After_Old(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim dvLuminaria As DataView = New DataView(DtMapeamento)
        Dim drLuminaria As DataRow
        Dim dtPathTemp As System.Data.DataTable = New System.Data.DataTable
        Dim key As Object
        Dim StrKeys As String = "I|"
        Dim ArrayKeys As New ArrayList

        Dim Chave As String = ""
        Dim TempCircuito As String = ""

        Dim NewLum As String = ""
        Dim Retorno As String = ""

        Dim TextHandleLuminaria = ""
        Dim listStringCircPath = ""
        Dim rbfSelect = New ResultBuffer
        Dim dvFirstRet As DataView
        Dim dvLastRet As DataView
        Dim first As Boolean = False
        Dim drReturn As DataRow = Nothing
        Dim Interruptor As String = ""

        Dim VarTempCircSucess As Boolean = False
        ' Counts the rows added for the current light. Past 32767 the increment raises
        ' OverflowException.
        Dim NumRegs As Int16 = 0

        Dim NamePath As String = ""
        Dim ArrKeys As ArrayList = Nothing

        Dim Chave_Temp = ""
        Dim next_retorno = ""
        Dim FirstRet = ""
        Dim LastRet = ""
        Dim CircObj_Temp = ""
        Dim lastPath As String = ""
        Dim IsOK As Boolean = True
        Dim PathAtuante As String = ""
        Dim KeyCurrent As String = ""
        Dim HandleInterruptor As String = ""
        Dim IsRetPath As Boolean = False
        Dim CountRetRepete As Int16 = 0

        Try
            ' An empty DtMapeamento ends the call with nil; the Finally block still disposes the
            ' view.
            If IsNothing(dvLuminaria) Or dvLuminaria.ToTable.Rows.Count <= 0 Then
                Return Nothing
            End If
            ' Keeps only rows whose Luminaria starts with "I|" or "P"; each one is treated as the
            ' Interruptor whose lights are resolved below.
            dvLuminaria.RowFilter = "Luminaria Like '" & StrKeys & "%' or Luminaria Like 'P%'"

            ' The loop fills the Circuito, Handle, Retorno and Interruptor columns of this table,
            ' one row per handle found for a light.
            dtPathTemp = CreateDataTable("pathcircinterruptor")
            For Each drLuminaria In dvLuminaria.ToTable.Rows()

                Chave = drLuminaria("Chave").ToString
                CircObj_Temp = drLuminaria("CircObj_Original").ToString
                FirstRet = drLuminaria("HandleTub").ToString
                HandleInterruptor = drLuminaria("HandleObj").ToString

                ' Drops the first and last characters of Luminaria, so "I|A|B|" becomes "|A|B",
                ' and the split then yields "", "A" and "B"; the empty piece is skipped.
                NewLum = Mid(drLuminaria("Luminaria").ToString, 2, drLuminaria("Luminaria").ToString.Length - 2)
                For Each Luminaria As Object In NewLum.Split("|")

                    If Luminaria.ToString = "" Then
                        Continue For
                    End If
                    dvFirstRet = New DataView(DtMapeamento)
                    ' Candidate rows list this light, share the circuit and start with "L|".
                    ' dvFirstRet holds those with a shorter Chave than the Interruptor, longest
                    ' first, so its first row is the nearest one above.
                    dvFirstRet.RowFilter = "Luminaria LIKE '%|" & Luminaria & "|%' AND CircObj = '" & CircObj_Temp & "' AND LEN(Chave) < " & Chave.Length & " AND Luminaria LIKE 'L|%'"
                    dvFirstRet.Sort = "TamChave DESC"
                    dvLastRet = New DataView(DtMapeamento)
                    ' dvLastRet holds the same rows with a Chave at least as long as the
                    ' Interruptor's, shortest first, so the nearest one below is tried first.
                    dvLastRet.RowFilter = "Luminaria LIKE '%|" & Luminaria & "|%' AND CircObj = '" & CircObj_Temp & "' AND LEN(Chave) >= " & Chave.Length & " AND Luminaria LIKE 'L|%'"
                    dvLastRet.Sort = "TamChave ASC"

                    ' Per-light state is reset so that a path or key list from the previous light
                    ' cannot leak into this one.
                    lastPath = ""
                    next_retorno = ""
                    IsRetPath = False
                    NumRegs = 0
                    ArrKeys = Nothing

                    If Not IsNothing(dvLastRet) Then
                        If dvLastRet.Count > 0 Then

                            For Each Row As DataRow In dvLastRet.ToTable().Rows

                                LastRet = Row("HandleTub")
                                next_retorno = Row("Chave")
                                If LastRet = "ULTIMO" Then
                                    ' An "ULTIMO" row stands for its parent key: the last dotted
                                    ' segment and its dot are removed, so "1.2.10" (segment "10",
                                    ' 3 characters) becomes "1.2".
                                    next_retorno = Mid(next_retorno, 1, next_retorno.Length - (next_retorno.Split(".")(UBound(next_retorno.Split("."))).Length + 1))
                                End If

                                KeyCurrent = next_retorno
                                PathAtuante = Chave

                                ' When IsSamePath accepts the pair, the loop climbs from the row's
                                ' key toward the Interruptor's depth. It looks for a row whose
                                ' HandleObj is this Interruptor, which marks the row as reached
                                ' from this switch.
                                If IsSamePath(KeyCurrent, PathAtuante) Then
                                    While KeyCurrent.Length >= PathAtuante.Length
                                        ' Select(...)(0) takes the first match, so each ancestor
                                        ' key climbed to must exist in DtMapeamento.
                                        drReturn = DtMapeamento.Select("Chave = '" & KeyCurrent & "'")(0)

                                        If drReturn("HandleObj") = HandleInterruptor Then
                                            IsRetPath = True
                                            Exit While
                                        End If
                                        KeyCurrent = Mid(KeyCurrent, 1, KeyCurrent.Length - (KeyCurrent.Split(".")(UBound(KeyCurrent.Split("."))).Length + 1))
                                    End While
                                End If

                                If Not IsRetPath Then

                                    listStringCircPath = ""
                                    ' Rows not reached from this Interruptor are stored as one
                                    ' pipe-joined string of all their column values, in column
                                    ' order, for the fallback below.
                                    For Each Col As System.Data.DataColumn In dvFirstRet.ToTable.Columns
                                        listStringCircPath += Row(Col.ColumnName) & "|"
                                    Next

                                    If IsNothing(ArrKeys) Then
                                        ArrKeys = New ArrayList
                                    End If
                                    ' An empty first column leaves a leading pipe, which is
                                    ' stripped so that field 0 is the first non-empty value.
                                    If listStringCircPath.StartsWith("|") Then
                                        listStringCircPath = Mid(listStringCircPath, 2, listStringCircPath.Length - 1)
                                    End If
                                    ArrKeys.Add(listStringCircPath)
                                    NumRegs += 1
                                Else
                                    ' The scan stops at the first row that leads back to the
                                    ' Interruptor; next_retorno keeps that row's key.
                                    Exit For
                                End If
                            Next
                            ' When no row led back and every row was stored, the view is dropped,
                            ' so the fallback below runs from dvFirstRet.
                            If Not IsRetPath AndAlso NumRegs = dvLastRet.ToTable.Rows.Count Then
                                dvLastRet = Nothing
                            End If
                        End If
                    End If

                    ' Fallback: the nearest row above the Interruptor supplies lastPath, trimmed
                    ' by one segment when it is "ULTIMO".
                    If IsNothing(dvLastRet) OrElse dvLastRet.Count <= 0 Then
                        next_retorno = ""
                        If Not IsNothing(dvFirstRet) Then

                            If dvFirstRet.Count > 0 Then
                                Retorno = dvFirstRet.ToTable().Rows(0)("HandleTub")
                                lastPath = dvFirstRet.ToTable().Rows(0)("Chave")

                                If Retorno = "ULTIMO" Then
                                    lastPath = Mid(lastPath, 1, lastPath.Length - (lastPath.Split(".")(UBound(lastPath.Split("."))).Length + 1))
                                End If

                                PathAtuante = lastPath
                                KeyCurrent = Chave

                                ' If that upper key is not on the Interruptor's path and a stored
                                ' lower row has a shorter first field, lastPath and Retorno take
                                ' fields 0 and 1 of the first stored row.
                                If Not IsSamePath(KeyCurrent, PathAtuante) Then
                                    If Not IsNothing(ArrKeys) Then
                                        If lastPath.Length > ArrKeys(0).ToString.Split("|")(0).ToString.Length Then
                                            lastPath = ArrKeys(0).ToString.Split("|")(0).ToString
                                            Retorno = ArrKeys(0).ToString.Split("|")(1).ToString
                                        End If
                                    End If
                                End If

                            End If
                        End If
                    End If

                    KeyCurrent = ""
                    PathAtuante = ""
                    ' The longer of the two keys goes into KeyCurrent and the shorter into
                    ' PathAtuante; on equal length the Interruptor's Chave is KeyCurrent. With a
                    ' lower row, both are first trimmed by one segment.
                    If next_retorno <> "" Then
                        KeyCurrent = next_retorno
                        PathAtuante = Chave
                        CountRetRepete = 0
                        NamePath = ""
                        If Chave.Length >= next_retorno.Length Then
                            KeyCurrent = Chave
                            PathAtuante = next_retorno
                        End If
                        ' The Length > 1 checks keep single-character keys from being trimmed.
                        If KeyCurrent <> "" And KeyCurrent.Length > 1 Then
                            KeyCurrent = Mid(KeyCurrent, 1, KeyCurrent.Length - (KeyCurrent.Split(".")(UBound(KeyCurrent.Split("."))).Length + 1))
                        End If
                        If PathAtuante <> "" And PathAtuante.Length > 1 Then
                            PathAtuante = Mid(PathAtuante, 1, PathAtuante.Length - (PathAtuante.Split(".")(UBound(PathAtuante.Split("."))).Length + 1))
                        End If
                    Else
                        KeyCurrent = lastPath
                        PathAtuante = Chave
                        CountRetRepete = 0
                        NamePath = ""
                        ' In the fallback case the keys are swapped by length the same way but are
                        ' not trimmed.
                        If Chave.Length >= lastPath.Length Then
                            KeyCurrent = Chave
                            PathAtuante = lastPath
                        End If

                    End If

                    If Not KeyCurrent = "" And Not PathAtuante = "" Then
                        If IsSamePath(KeyCurrent, PathAtuante) Then
                            ' On a shared path, each level strictly below PathAtuante adds its
                            ' HandleTub, and an "ULTIMO" level is replaced by its parent's row.
                            ' PathAtuante's own level is not added.
                            While KeyCurrent.Length > PathAtuante.Length
                                drReturn = DtMapeamento.Select("Chave = '" & KeyCurrent & "'")(0)

                                If drReturn("HandleTub").ToString = "ULTIMO" Then
                                    KeyCurrent = Mid(KeyCurrent, 1, KeyCurrent.Length - (KeyCurrent.Split(".")(UBound(KeyCurrent.Split("."))).Length + 1))
                                    drReturn = DtMapeamento.Select("Chave = '" & KeyCurrent & "'")(0)
                                End If
                                NamePath += drReturn("HandleTub") & "|"
                                KeyCurrent = Mid(KeyCurrent, 1, KeyCurrent.Length - (KeyCurrent.Split(".")(UBound(KeyCurrent.Split("."))).Length + 1))
                            End While
                        Else
                            ' The keys diverge, so EncontraPontoIntersecao_Retornos gives two stop
                            ' keys. Each side climbs until it is shorter than its stop key, which
                            ' includes the stop key's own level.
                            key = EncontraPontoIntersecao_Retornos(KeyCurrent, PathAtuante, False)
                            While KeyCurrent.Length >= key(0).ToString.Length
                                drReturn = DtMapeamento.Select("Chave = '" & KeyCurrent & "'")(0)
                                If drReturn("HandleTub").ToString = "ULTIMO" Then
                                    KeyCurrent = Mid(KeyCurrent, 1, KeyCurrent.Length - (KeyCurrent.Split(".")(UBound(KeyCurrent.Split("."))).Length + 1))
                                    drReturn = DtMapeamento.Select("Chave = '" & KeyCurrent & "'")(0)
                                End If
                                ' The "|handle|" check avoids adding a handle that is already
                                ' listed in the middle of NamePath.
                                If Not NamePath.Contains("|" & drReturn("HandleTub") & "|") Then
                                    NamePath += drReturn("HandleTub") & "|"
                                End If
                                KeyCurrent = Mid(KeyCurrent, 1, KeyCurrent.Length - (KeyCurrent.Split(".")(UBound(KeyCurrent.Split("."))).Length + 1))
                            End While
                            While PathAtuante.Length >= key(1).ToString.Length
                                drReturn = DtMapeamento.Select("Chave = '" & PathAtuante & "'")(0)
                                If drReturn("HandleTub").ToString = "ULTIMO" Then
                                    PathAtuante = Mid(PathAtuante, 1, PathAtuante.Length - (PathAtuante.Split(".")(UBound(PathAtuante.Split("."))).Length + 1))
                                    drReturn = DtMapeamento.Select("Chave = '" & PathAtuante & "'")(0)
                                End If

                                If Not NamePath.Contains("|" & drReturn("HandleTub") & "|") Then
                                    NamePath += drReturn("HandleTub") & "|"
                                End If
                                PathAtuante = Mid(PathAtuante, 1, PathAtuante.Length - (PathAtuante.Split(".")(UBound(PathAtuante.Split("."))).Length + 1))
                            End While
                        End If
                    End If

                    ' Each non-blank handle becomes one row tagged with the circuit, the light id
                    ' (Retorno) and the Interruptor handle. Only Circuito and Handle reach the
                    ' Lisp result.
                    For Each RetPath As String In NamePath.Split("|")
                        If Not RetPath.ToString.Trim = "" Then
                            Dim rootdf As DataRow
                            rootdf = Nothing
                            rootdf = dtPathTemp.NewRow
                            rootdf("Circuito") = CircObj_Temp
                            rootdf("Handle") = RetPath.ToString.Trim
                            rootdf("Retorno") = Luminaria
                            rootdf("Interruptor") = HandleInterruptor
                            dtPathTemp.Rows.Add(rootdf)
                        End If
                    Next

                Next
            Next

            Dim IsAddFinal As Boolean = False
            CircObj_Temp = ""
            TempCircuito = ""

            ' Sorting by Circuito places all rows of one circuit next to each other, which the
            ' grouping below relies on to emit one sub-list per circuit.
            Dim dvReturn As New DataView(dtPathTemp)
            dvReturn.Sort = "Circuito ASC"

            ' The first inner list holds one empty string; the next ListBegin opens the list of
            ' circuit groups.
            With rbfSelect
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.Text, String.Empty))
                .Add(New TypedValue(LispDataType.ListEnd))
                .Add(New TypedValue(LispDataType.ListBegin))

                For Each RowReturn As DataRow In dvReturn.ToTable.Rows
                    IsAddFinal = True
                    CircObj_Temp = RowReturn("Circuito").ToString

                    ' A change of circuit closes the current group, and the next line opens a new
                    ' one headed by the circuit name. Rows A:h1, A:h2, B:h3 give ("A" "h1" "h2")
                    ' ("B" "h3").
                    If Not TempCircuito = "" And Not CircObj_Temp = TempCircuito Then
                        .Add(New TypedValue(LispDataType.ListEnd))
                        TempCircuito = ""
                    End If
                    If TempCircuito = "" Then
                        .Add(New TypedValue(LispDataType.ListBegin))
                        .Add(New TypedValue(LispDataType.Text, RowReturn("Circuito").ToString))
                    End If
                    .Add(New TypedValue(LispDataType.Text, RowReturn("Handle").ToString))
                    TempCircuito = CircObj_Temp
                Next

                ' The last group is closed only if some row opened one, so an empty table yields
                ' (("") ()).
                If IsAddFinal Then .Add(New TypedValue(LispDataType.ListEnd))

                .Add(New TypedValue(LispDataType.ListEnd))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With

            Return rbfSelect

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are logged and turned into nil here; other exception
            ' types, such as a failed Select(...)(0), propagate after Finally runs.
            LibraryError.CreateErrorGalravan(Err, "Error return order list ret - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad016", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally
            ' Runs on every exit path, including the early nil return.
            dvLuminaria.Dispose()
            dvLuminaria = Nothing
        End Try

    End Function
#End Region


#End Region

#End Region

End Class
