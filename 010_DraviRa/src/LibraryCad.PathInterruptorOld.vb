' Turns rows of the shared DtMapeamento table into nested AutoCAD Lisp lists of handles, grouped
' by circuit or by interrupter. Mapping rows are linked through their Chave values, where a parent
' key is the child key with its last segment cut off. So the methods climb from a key toward its
' ancestors by shortening it and looking the shorter key up again.
' CircuitoAuto_PathParalelo_OnlyPhase reads its handles from
' ModFramework.ArrayHandle_ListaRetorno. CircuitoAuto_CreatePathInterruptor_OLD pairs rows tagged
' I| with rows tagged L|, uses IsSamePath and FindInArray to choose how to join their keys, and
' rebuilds ModFramework.Dt_HandleTub_Circ from the handles it returns.
#Region "Imports"
Imports System.CodeDom

Imports System.Data

Imports System.Data.Sql
Imports System.Data.SqlClient

Imports System.Drawing


Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices

Imports System.Windows
Imports System.Windows.Controls

Imports System.Windows.Media.Effects

Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime



Imports Library_ObviNix
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports Galravan.CadSolution.Table
Imports System.ComponentModel

#End Region

Partial Public Class LibraryCad
    Implements IExtensionApplication

    ''' <summary>
    ''' Returns True unless the handle appears in two or more mapping rows and RetornoTub does not
    ''' contain RetornoAtual as a substring; an "ULTIMO" value on either side accepts the pair at
    ''' once.
    ''' </summary>
    Public Function CircuitoAuto_ValidateInter(ByVal TubHandle As String, ByVal RetornoAtual As String, ByVal RetornoTub As String)
        Dim retornoOK As Boolean = True
        If RetornoAtual = "ULTIMO" Or RetornoTub = "ULTIMO" Then Return retornoOK

        ' Only AutoCAD runtime exceptions are swallowed here, and retornoOK keeps the value it had
        ' when the exception occurred.
        Try
            ' A handle with one mapping row or none always passes. Contains is a plain substring
            ' test, so RetornoAtual "A" passes against RetornoTub "AB".
            If DtMapeamento.Select("HandleTub = '" & TubHandle & "'").Length >= 2 Then

                If Not RetornoTub.Contains(RetornoAtual) Then
                    retornoOK = False
                End If
            End If
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
        End Try

        Return retornoOK

    End Function

#Region "PathParallel One Phase (OK)"
    ''' <summary>
    ''' Lisp entry point that ignores its argument and takes handles from
    ''' ModFramework.ArrayHandle_ListaRetorno, separated by |. It records each handle's mapping key
    ''' and every ancestor key, then groups the rows by circuit into ((circuit handle ...) ...).
    ''' </summary>
    <LispFunction("CircuitoAuto_PathParalelo_OnlyPhase")>
    Public Function CircuitoAuto_PathParalelo_OnlyPhase(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim dtLuminaria As New System.Data.DataTable()
        Dim nomeKeyLamp As String = ""
        Dim KeyMap As DataRow
        Dim DrMap As DataRow

        Dim rbfBack As New ResultBuffer()
        Try
            dtLuminaria = CreateDataTable("handletub_circ")

            For Each Handle In ModFramework.ArrayHandle_ListaRetorno.Split("|")
                If Handle.ToString.Trim <> "" Then
                    ' The first mapping row for the handle starts the climb; if no row matches,
                    ' indexing (0) throws and the catch below returns Nothing.
                    DrMap = DtMapeamento.Select("HandleTub = '" & Handle.ToString & "'")(0)
                    nomeKeyLamp = DrMap("Chave")
                    ' Adds one row per level. Ancestors shared by several handles are added again
                    ' for each handle, so a handle can appear several times in one circuit group.
                    While nomeKeyLamp.Length >= 1

                        Dim drLamp As DataRow = dtLuminaria.NewRow()
                        drLamp("Circuito") = DrMap("CircObj")
                        drLamp("Handle") = DrMap("HandleTub")
                        drLamp("Campo1") = DrMap("Chave")
                        dtLuminaria.Rows.Add(drLamp)

                        ' A one-character key is treated as the root, so the climb stops right
                        ' after recording it.
                        If nomeKeyLamp.Length <= 1 Then Exit While
                        ' Cuts the last dot-separated segment and its dot: for "1.2.3" the segment
                        ' "3" has length 1, so two characters go and the key becomes "1.2", then
                        ' "1".
                        nomeKeyLamp = Mid(nomeKeyLamp, 1, nomeKeyLamp.Length - (nomeKeyLamp.Split(".")(UBound(nomeKeyLamp.Split("."))).Length + 1))
                        DrMap = DtMapeamento.Select("Chave = '" & nomeKeyLamp & "'")(0)
                    End While
                End If
            Next

            Dim dv As New DataView(dtLuminaria)
            Dim KeyAtual As String = ""
            Dim isFirst As Boolean = False
            ' Sorting by circuit makes each circuit's rows contiguous, so a single pass can close
            ' the previous group and open a new one whenever the circuit changes.
            dv.Sort = "Circuito ASC"
            rbfBack.Add(New TypedValue(LispDataType.ListBegin))
            For Each KeyMap In dv.ToTable.Rows
                ' The circuit changed while a group was open, so that group is closed first.
                If KeyAtual.ToString <> "" And KeyAtual <> KeyMap("Circuito") Then
                    rbfBack.Add(New TypedValue(LispDataType.ListEnd))
                    isFirst = False
                End If
                ' Each group starts with the circuit name, followed by the handles of its rows.
                If KeyAtual.ToString <> KeyMap("Circuito") Then
                    rbfBack.Add(New TypedValue(LispDataType.ListBegin))
                    KeyAtual = KeyMap("Circuito")
                    rbfBack.Add(New TypedValue(LispDataType.Text, KeyMap("Circuito").ToString()))
                    isFirst = True
                End If
                rbfBack.Add(New TypedValue(LispDataType.Text, KeyMap("Handle").ToString()))
            Next

            ' isFirst stays True while a group is open; with no rows only the empty outer list is
            ' returned.
            If isFirst = True Then rbfBack.Add(New TypedValue(LispDataType.ListEnd))
            rbfBack.Add(New TypedValue(LispDataType.ListEnd))
            Return rbfBack

        Catch ex As System.Exception
            ' Any exception is logged and the function returns Nothing instead of a partial list.
            LibraryError.CreateErrorGalravan(Err(), "Error creating path paralphase - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad019", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function
#End Region

#Region "PathParallel Phase and Neutral ( OK )"
    ''' <summary>
    ''' Lisp entry point that ignores its argument. It pairs every mapping row whose Luminaria
    ''' starts with I| against every row starting with L|. For each interrupter name they share, it
    ''' stores the chain of handles linking their keys as a treeinterruptor row, then returns one
    ''' list per row of (handle circuit names) triples.
    ''' </summary>
    <LispFunction("CircuitoAuto_CreatePathInterruptor_OLD")>
    Public Function CircuitoAuto_CreatePathInterruptor_OLD(ByVal rbf As ResultBuffer) As ResultBuffer
        ' Without a mapping table no pairing is possible, so Nothing is returned.
        If DtMapeamento Is Nothing Then Return Nothing
        Dim ResultBufferOrder As ResultBuffer = New ResultBuffer()
        Dim arrHandleTubSistema As Object = Nothing
        Dim PathSelected As String = ""
        Dim Handle As String = ""
        Dim dtInter As New System.Data.DataTable()

        Dim NomeChaveFase As String = ""
        Dim NomeChaveNeutro As String = ""

        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor()
        Dim db As Database = HostApplicationServices.WorkingDatabase

        Try

            dtInter = CreateDataTable("treeinterruptor")

            Dim ItemIterFase As String = ""
            Dim ItemIterNeutro As String = ""

            Dim KeyCircAtual As String = ""
            Dim KeyCircAnt As String = ""

            Dim NumberColumns As Integer = 0
            Dim NumberRow As Short = 0

            Dim TagInterrup As String = ""

            Dim PathIn As String = ""
            Dim PathOut As String = ""

            Dim PathSelectedNeutro As String = ""

            Dim TagInterruptor As String = ""

            Dim DrParentAD As DataRow = Nothing

            Dim DrLuminFase As DataRow = Nothing

            Dim NumberColumnAtual As Short = 0

            Dim DrLuminaryNeut As DataRow = Nothing

            Dim handletub As String = ""

            Dim PathInKey As String = ""
            Dim PathOutKey As String = ""

            ' Columns are read by position: index 1 holds the key compared against Chave, 2 the
            ' circuit status, 3 the tag, 4 the path and 7 the |-separated interrupter names.
            Dim arrLumFase As Object = DtMapeamento.Select("Luminaria LIKE 'I|*'")
            Dim arrLumNeutro As Object = DtMapeamento.Select("Luminaria LIKE 'L|*'")

            Dim count As Short = CShort(CType(arrLumFase, DataRow()).Length - 1)

            For i As Short = 0 To count
                Dim DrLumFase As DataRow = CType(arrLumFase, DataRow())(i)
                ' Mid from position 2 drops the first character of the name list before it is
                ' split.
                Dim ListInterruponome = Mid(DrLumFase.ItemArray(7).ToString(), 2)
                PathIn = DrLumFase.ItemArray(4).ToString()
                PathSelected = DrLumFase.ItemArray(1).ToString()
                TagInterruptor = DrLumFase.ItemArray(3).ToString()

                ' The split array is taken once, so reassigning ListInterruponome in the inner
                ' loop does not change which names are visited here.
                For Each nameInterrup In ListInterruponome.ToString().Split("|")

                    'Para cada Row cria uma condição com a Coluna Luminaria 
                    'Onde a String Inciando com I seja contida dentro do Row.
                    'Então executa os Ifs para achar o path paralelo
                    For Each DrLuminNeut In arrLumNeutro
                        DrLuminaryNeut = DrLuminNeut
                        ' From here ListInterruponome holds this neutral row's names, and that is
                        ' what Campo2 stores.
                        ListInterruponome = Mid(DrLuminaryNeut.ItemArray(7), 2)
                        PathOut = DrLuminaryNeut.ItemArray(4).ToString()
                        PathSelectedNeutro = DrLuminaryNeut.ItemArray(1).ToString()
                        handletub = DrLuminaryNeut.ItemArray(3).ToString()
                        KeyCircAtual = DrLuminaryNeut.ItemArray(2).ToString()

                        ' A pair matches when both paths are equal ignoring case and outer spaces,
                        ' or the phase path is NOC. It also needs the current name in the neutral
                        ' row's list; FindInArray compares "|name|" against each item wrapped in
                        ' pipes, so only an exact name matches and an empty name never does.
                        If (PathIn.Trim.ToLower = PathOut.Trim.ToLower Or PathIn.Trim.ToLower = "NOC".ToLower()) AndAlso FindInArray("|" & nameInterrup & "|", ListInterruponome) Then

                            ' When one key is a prefix of the other, both lie on one branch, and
                            ' the handles between them are collected by walking up from the longer
                            ' key.
                            Dim isSimetrical As Boolean = IsSamePath(PathSelected, PathSelectedNeutro)

                            If isSimetrical = True Then
                                NomeChaveFase = PathSelected
                                NomeChaveNeutro = PathSelectedNeutro

                                ' The longer key always becomes NomeChaveFase, whichever row it
                                ' came from.
                                If PathSelectedNeutro.Length > PathSelected.Length Then
                                    NomeChaveFase = PathSelectedNeutro
                                    NomeChaveNeutro = PathSelected
                                End If

                                ' The walk removes two characters per step, one level for
                                ' one-character segments: for "1.2.3" and "1.2" it visits "1.2.3"
                                ' then "1.2", collecting their handles and the keys "1.2.3|1.2|".
                                Dim nomeKeyNeutro As String = NomeChaveFase
                                ItemIterFase = ""
                                ItemIterNeutro = ""


                                'Enquanto NomeChaveFase for diferente de NomeChaveNeutro ou o tamanho do vetor de Neutro menor
                                'que o tamanho do NomeChaveFase executa a condição
                                While nomeKeyNeutro.Length >= NomeChaveNeutro.Length

                                    'Verifica se o select retorna resultado, somente em caso de status LAMP.
                                    If PathIn.ToLower = "NOC".ToLower And nomeKeyNeutro = NomeChaveFase Then
                                        ' For a NOC path the first step starts from the parent of
                                        ' the longer key instead of the key itself.
                                        nomeKeyNeutro = NomeChaveFase.Substring(0, NomeChaveFase.Length - 2)
                                    End If

                                    ' A key with no mapping row is skipped but still shortened, so
                                    ' the walk continues to the shorter key.
                                    If DtMapeamento.Select("Chave = '" & nomeKeyNeutro & "'").Length > 0 Then
                                        DrParentAD = DtMapeamento.Select("Chave = '" & nomeKeyNeutro & "'")(0)
                                        'Adiciona a chave de cada array para juntar e armazenar no banco de dados.
                                        ItemIterFase += DrParentAD.Item("HandleTub") & "|"
                                        ItemIterNeutro += DrParentAD.Item("Chave") & "|"
                                    End If
                                    'Decrementa o vetor do path Fase ( Remove o último objeto filho do array ).
                                    If nomeKeyNeutro.Length = NomeChaveNeutro.Length Then Exit While
                                    nomeKeyNeutro = nomeKeyNeutro.Substring(0, nomeKeyNeutro.Length - 2)
                                End While

                                'Verifica se o treeinterruptor desta key ja foi gravado, caso contrario, adiciona esta key no banco de dados.
                                If dtInter.Select("Interruptor = '" & TagInterruptor & "' AND Chave LIKE '" & ItemIterFase & "*' AND CircObj = '" & PathOut & "'", "Chave ASC").Length <= 0 Then
                                    ' Reached only when no row for this interrupter and circuit
                                    ' path already has a Chave starting with this handle chain. A
                                    ' chain that is a prefix of a recorded one is dropped, while a
                                    ' longer one recorded later is still added.
                                    Dim DrLuminariaFase As DataRow
                                    DrLuminariaFase = dtInter.NewRow()
                                    DrLuminariaFase("Interruptor") = TagInterruptor
                                    DrLuminariaFase("Chave") = ItemIterFase
                                    DrLuminariaFase("Campo1") = ItemIterNeutro
                                    DrLuminariaFase("Campo2") = ListInterruponome.ToString().Replace("|", "")
                                    DrLuminariaFase("CircObj") = PathOut
                                    ' Every row built here carries Flag "F".
                                    DrLuminariaFase("Flag") = "F"
                                    dtInter.Rows.Add(DrLuminariaFase)
                                End If

                            Else
                                'Caso contrario, indica que existem opostos (direita esquerda ou esquerda direita), então pesquisa os handles,
                                'desloca para os handles para encontrar os tubos e seta as chaves principais.

                                'Limpa ItemIterFase e ItemIterNeutro para utilizadas futuramente na concatenação da key principal.
                                ItemIterFase = ""
                                ' Neither key is a prefix of the other, so the keys sit on
                                ' separate branches and both sides are collected up to a common
                                ' length.
                                ItemIterNeutro = ""

                                ' A NOC phase path starts from its parent key, and an ULTIMO
                                ' status on the neutral row does the same for the neutral key.
                                PathInKey = If(PathIn.ToLower() = "NOC".ToLower(),
                                            Mid(PathSelected, 1, PathSelected.Length - 2),
                                            PathSelected)

                                PathOutKey = If(KeyCircAtual.ToLower() = "ULTIMO".ToLower(),
                                             Mid(PathSelectedNeutro, 1, PathSelectedNeutro.Length - 2), PathSelectedNeutro)

                                ' Keys of equal length are stored as "out|in", and the handles of
                                ' the rows matching either key are appended in table order, not
                                ' key order.
                                If PathOutKey.Length = PathInKey.Length Then
                                    ItemIterNeutro = PathOutKey & "|" & PathInKey
                                    If DtMapeamento.Select("Chave = '" & PathOutKey & "' OR Chave = '" & PathInKey & "'").Length > 0 Then
                                        For Each DrParentAD In DtMapeamento.Select("Chave = '" & PathOutKey & "' OR Chave = '" & PathInKey & "'")
                                            ItemIterFase += DrParentAD.Item("HandleTub") & "|"
                                        Next
                                    End If

                                Else

                                    ' The longer key is walked up until it reaches the length of
                                    ' the shorter one.
                                    NomeChaveFase = PathInKey
                                    NomeChaveNeutro = PathOutKey

                                    If PathOutKey.Length > PathInKey.Length Then
                                        NomeChaveFase = PathOutKey
                                        NomeChaveNeutro = PathInKey
                                    End If

                                    ' Example: phase "1.2.3", neutral "1.4" records "1.2.3" and
                                    ' its handle, cuts to "1.2", then appends "1.2|1.4" with both
                                    ' handles, giving Campo1 "1.2.3|1.2|1.4".
                                    While NomeChaveFase.Length >= NomeChaveNeutro.Length
                                        If NomeChaveFase.Length = NomeChaveNeutro.Length Then
                                            If NomeChaveFase <> NomeChaveNeutro Then
                                                ItemIterNeutro += NomeChaveFase & "|" & NomeChaveNeutro
                                            Else
                                                ' After NOC or ULTIMO trimming the walk can land on
                                                ' the other key itself, which is then stored once.
                                                ItemIterNeutro += NomeChaveFase
                                            End If
                                            If DtMapeamento.Select("Chave = '" & NomeChaveFase & "' OR Chave = '" & NomeChaveNeutro & "'").Length > 0 Then
                                                For Each DrParentAD In DtMapeamento.Select("Chave = '" & NomeChaveFase & "' OR Chave = '" & NomeChaveNeutro & "'")
                                                    ItemIterFase += DrParentAD.Item("HandleTub") & "|"
                                                Next
                                            End If
                                            Exit While
                                        End If
                                        If DtMapeamento.Select("Chave = '" & NomeChaveFase & "'").Length > 0 Then
                                            DrParentAD = DtMapeamento.Select("Chave = '" & NomeChaveFase & "'")(0)
                                            ItemIterNeutro += DrParentAD.Item("Chave") & "|"
                                            ItemIterFase += DrParentAD.Item("HandleTub") & "|"
                                        End If
                                        If NomeChaveFase.Length = NomeChaveNeutro.Length Then Exit While
                                        NomeChaveFase = Mid(NomeChaveFase, 1, NomeChaveFase.Length - 2)
                                    End While
                                End If

                                'Aqui verifica se a Chave ja não foi gravada no treeinterruptor ( Para não fazer grava-lo numa nova Row ).
                                If dtInter.Select("Interruptor = '" & TagInterruptor & "' AND Chave LIKE '" & ItemIterFase & "*' AND CircObj = '" & PathOut & "'", "Chave ASC").Length <= 0 Then
                                    ' Same duplicate check and row layout as in the prefix branch,
                                    ' so both branches feed one list.
                                    Dim DrLuminariaFase As DataRow
                                    DrLuminariaFase = dtInter.NewRow()
                                    DrLuminariaFase("Interruptor") = TagInterruptor
                                    DrLuminariaFase("Chave") = ItemIterFase
                                    DrLuminariaFase("Campo1") = ItemIterNeutro
                                    DrLuminariaFase("Campo2") = ListInterruponome.ToString().Replace("|", "")
                                    DrLuminariaFase("CircObj") = PathOut
                                    DrLuminariaFase("Flag") = "F"
                                    dtInter.Rows.Add(DrLuminariaFase)
                                End If
                            End If
                        End If
                    Next


                Next
            Next

            Dim NumberColumnMax As Short = 0

            ' Rebuilt on every call, so it only ever holds the handles of the latest result.
            ModFramework.Dt_HandleTub_Circ = CreateDataTable("handletub_circ")

            ResultBufferOrder.Add(New TypedValue(LispDataType.ListBegin))
            ' Each treeinterruptor row becomes one list of (handle circuit names) triples, in the
            ' order the rows were added.
            For Each DrTree As DataRow In dtInter.Rows
                ResultBufferOrder.Add(New TypedValue(LispDataType.ListBegin))
                With ResultBufferOrder
                    ' Chave ends with |, so the last split item is empty and is skipped below.
                    Dim ArrCampo3 As Object = DrTree("Chave").ToString().Split("|")
                    NumberColumnMax = UBound(ArrCampo3)
                    For Each ParentID In ArrCampo3
                        If ParentID.ToString() <> "" Then
                            .Add(New TypedValue(LispDataType.ListBegin))
                            .Add(New TypedValue(LispDataType.Text, ParentID.ToString()))
                            .Add(New TypedValue(LispDataType.Text, DrTree("CircObj").ToString()))
                            .Add(New TypedValue(LispDataType.Text, DrTree("Campo2").ToString()))
                            .Add(New TypedValue(LispDataType.ListEnd))

                            Dim DrHandleTub As DataRow = ModFramework.Dt_HandleTub_Circ.NewRow()
                            DrHandleTub("Handle") = ParentID.ToString()
                            DrHandleTub("Circuito") = DrTree("CircObj").ToString()
                            DrHandleTub("Campo1") = ""
                            DrHandleTub("Campo2") = DrTree("Campo2").ToString()
                            ModFramework.Dt_HandleTub_Circ.Rows.Add(DrHandleTub)

                        End If
                    Next
                End With
                ResultBufferOrder.Add(New TypedValue(LispDataType.ListEnd))
            Next
            ResultBufferOrder.Add(New TypedValue(LispDataType.ListEnd))
            Return ResultBufferOrder
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here; others, such as a bad filter
            ' expression, reach the caller.
            LibraryError.CreateErrorGalravan(Err(), "Error creating path interrp - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad015", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns True when the shorter string is a prefix of the longer, compared character by
    ''' character: "1.2" and "1.2.3" match, "1.3" and "1.2.3" do not, and an empty string matches
    ''' anything.
    ''' </summary>
    Public Function IsSamePath(PathIn As String, PathOut As String) As Boolean
        Dim StringA As String = PathIn
        Dim StringB As String = PathOut

        If PathOut.Length > PathIn.Length Then
            StringA = PathOut
            StringB = PathIn
        End If

        For i As Short = 1 To StringB.Length
            If Mid(StringA, i, 1) <> Mid(StringB, i, 1) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Splits ArrayOut on | and returns True at the first non-empty item that occurs in ArrayIn as
    ''' "|item|". Callers wrap ArrayIn in pipes so only whole names match; an empty list returns
    ''' False.
    ''' </summary>
    Public Function FindInArray(ArrayIn As Object, ArrayOut As Object) As Boolean
        For Each item In ArrayOut.ToString().Split("|")
            If item.ToString <> "" Then
                If ArrayIn.ToString.Contains("|" & item.ToString & "|") Then Return True
            End If
        Next
        Return False
    End Function

#End Region

End Class
