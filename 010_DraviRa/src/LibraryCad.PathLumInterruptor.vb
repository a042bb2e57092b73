' Exposes a LISP function that, for each row of the shared DtMapeamento table whose Luminaria
' starts with I| or P, picks one L| row of the same circuit and collects the conduit handles along
' the dotted-key path between the two. Keys are hierarchical dotted strings, so every walk toward
' the root drops the last segment. IsSamePath decides whether both keys lie on one branch; if not,
' EncontraPontoIntersecao_Retornos supplies where each side stops.
' CircuitoAuto_GetLumNext_Interruptor scores candidates, and -1 rejects one. Handles gather in a
' scratch table, are sorted by circuit and returned as a nested ResultBuffer; with an empty
' DtMapeamento the function returns Nothing.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Data
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Collections
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.PlottingServices
Imports Autodesk.AutoCAD.Publishing
Imports Galravan.Library.Log
Imports System.Math
Imports Galravan.CadSolution.Table

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

#Region "Funções lisp "


    'ip The Paths between the circuits
    '--------------------------------------------------------------------------------------------------------
    <LispFunction("CircuitoAuto_PathLumInterruptor_After")> _
    Public Function CircuitoAuto_PathLumInterruptor_After(rbf As ResultBuffer) As ResultBuffer

        Dim _return As ResultBuffer
        ' Prefix for the I| rows that start a path; the filter below also admits rows whose
        ' Luminaria starts with P.
        Dim codLumin As String = "I|"
        Dim listChaves As New ArrayList
        Dim txtCodChave As String = ""

        Dim dtRows As DataRow
        Dim dtAux As System.Data.DataTable

        Dim dVWInterruptor As DataView
        Dim dVwAux As DataView
        Dim dVwChaveMenor As DataView

        Dim retCircuito As ResultBuffer
        Dim txtCodChaveOriginal As String
        Dim listHandles As ArrayList
        Dim pontoIntersecao As Object
        Dim strHandles As String = ""
        Dim maiorChave As String
        Dim txtCodCircuito As String
        Dim hNextLumCircuito As String
        Dim txtChave As String
        Dim txtCodCircuitoAux As String
        Dim sXtip As String
        Dim sYtip As String
        Dim txtHandleInterruptor As String
        Dim txtHandleTub As String
        Dim ExisteCircuito As Boolean
        Dim existeChave As Boolean
        Dim dtRowsPath As DataRow

        txtChave = ""
        maiorChave = ""

        retCircuito = New ResultBuffer
        ' The view wraps the shared DtMapeamento table, and the Finally block disposes it on every
        ' exit, including the early return.
        dVWInterruptor = New DataView(DtMapeamento)

        txtCodCircuito = ""

        ExisteCircuito = False
        dtRowsPath = Nothing
        txtCodChaveOriginal = ""
        txtCodCircuitoAux = ""
        dtAux = New System.Data.DataTable
        existeChave = False
        txtHandleTub = ""
        Dim posChave As Short = 0
        Dim hChave As String = ""
        listHandles = Nothing
        Dim txtRetorno As String = ""
        sXtip = ""
        sYtip = ""
        hNextLumCircuito = ""
        txtHandleInterruptor = ""

        Dim menorKey As Short = 0
        Dim keyNext As Short = 0
        Dim primeiraChave As Boolean = True
        Dim txtChaveInt As String = ""
        Dim txtCodChaveIntOrigem As String = ""
        Dim PosChaveInt As Short = -1
        ' 1000 is only the starting best score, so a candidate is picked only when its score is
        ' below it (or equal, in the fallback search).
        Dim KeyNextOrigem As Short = 1000
        Dim maiorKey As Short = 0
        Dim txtHandleObj As String = ""
        Dim sHandleUltTub As Boolean = False
        Dim qtdChaves As Short = 0
        Dim txtSegmento As String = ""
        Dim PosChaveIntOrig As Short = -1

        Try

            'Se não existe linhas no dataview retorna null
            If dVWInterruptor Is Nothing Or dVWInterruptor.ToTable.Rows.Count <= 0 Then
                ' Exit Function still runs the Finally block, and the caller receives the
                ' function-name value, Nothing.
                CircuitoAuto_PathLumInterruptor_After = Nothing
                Exit Function
            End If

            ' Keeps only the rows that start a path, e.g. Luminaria 'I|...' or 'P...', and skips
            ' the L| rows, which are searched separately per row.
            dVWInterruptor.RowFilter = "Luminaria Like '" + codLumin + "%' or Luminaria Like 'P%'"

            ' Scratch table with one row per collected conduit handle, using the columns Circuito,
            ' Handle, Retorno and Interruptor.
            dtAux = Me.CreateDataTable("pathcircinterruptor")

            'Pega o codigo do circuito que tem a luminaria selecionada
            For Each dtRowInterruptor As DataRow In dVWInterruptor.ToTable.Rows

                ' Chave is the dotted position key, CircObj_Original groups rows of one circuit,
                ' and HandleObj is copied into every handle row produced for this row.
                txtCodChave = dtRowInterruptor("Chave").ToString()
                txtCodChaveOriginal = dtRowInterruptor("CircObj_Original").ToString()
                txtHandleTub = dtRowInterruptor("HandleTub").ToString()
                txtHandleObj = dtRowInterruptor("HandleObj").ToString()
                strHandles = ""

                txtSegmento = " AND Chave LIKE '" + txtCodChave + ".%'"
                dVwAux = New DataView(DtMapeamento)
                dVwAux.RowFilter = "CircObj_Original = '" + txtCodChaveOriginal + "' AND Luminaria LIKE 'L|%'" + txtSegmento
                ' PosChaveInt is an index into this sorted view, so the rows are read back later
                ' through the same dVwAux with the same sort.
                dVwAux.Sort = "Chave ASC"

                'Calcula o menor  
                keyNext = 1000
                ' menorKey serves only as a running row index here, so PosChaveInt ends as the
                ' position of the best-scoring nested L| row.
                menorKey = 0
                PosChaveInt = -1

                For Each txtRows As DataRow In dVwAux.ToTable.Rows

                    'Calcula o mais proximo

                    KeyNextOrigem = CShort(CircuitoAuto_GetLumNext_Interruptor(txtCodChave, txtRows("Chave").ToString()))
                    ' A strict < keeps the first of several rows with equal scores.
                    If (KeyNextOrigem < keyNext And KeyNextOrigem <> -1) Then
                        keyNext = KeyNextOrigem
                        PosChaveInt = menorKey

                    End If

                    menorKey = menorKey + 1
                Next


                'verifica a maior chave
                If PosChaveInt < 0 Then

                    ' Fallback when no nested L| row qualifies: it keeps keys that begin with the
                    ' same first two characters, e.g. '1.' for '1.2.3'.
                    txtSegmento = " AND Chave LIKE '" + Mid(txtCodChave, 1, 2) + "%'"
                    dVwChaveMenor = New DataView(DtMapeamento)
                    ' LEN(Chave) limits candidates to keys no longer, in characters, than the
                    ' current key.
                    dVwChaveMenor.RowFilter = "CircObj_Original = '" + txtCodChaveOriginal + "' AND LEN(Chave) <= " + CStr(txtCodChave.Length) + " AND Luminaria LIKE 'L|%'" + txtSegmento
                    ' The descending order makes the loop meet the longest keys first, which the
                    ' early exit below depends on.
                    dVwChaveMenor.Sort = "Chave DESC"

                    'Calcula o menor  
                    maiorKey = 1000
                    menorKey = 0
                    PosChaveIntOrig = -1

                    For Each dtRowsHLuminaria As DataRow In dVwChaveMenor.ToTable.Rows

                        'Calcula o mais proximo

                        KeyNextOrigem = CShort(CircuitoAuto_GetLumNext_Interruptor(txtCodChave, dtRowsHLuminaria("Chave").ToString()))
                        ' With <, a later row with an equal score replaces an earlier one, the
                        ' opposite of the tie rule in the nested search.
                        If (KeyNextOrigem <= maiorKey And KeyNextOrigem <> -1) Then
                            maiorKey = KeyNextOrigem
                            PosChaveIntOrig = menorKey

                        End If

                        ' Stops after checking a row whose key sits inside the current key and is
                        ' two characters shorter, e.g. '1.2' for '1.2.3'; that row is still scored
                        ' before the exit.
                        If txtCodChave.ToString.Contains(dtRowsHLuminaria("Chave").ToString()) And (txtCodChave.Length - dtRowsHLuminaria("Chave").ToString().Length = 2) Then Exit For

                        menorKey = menorKey + 1
                    Next


                End If
                'limpa tipos
                '-----------------------------
                hNextLumCircuito = ""
                txtHandleInterruptor = ""

                'Seta vars a serem utilizadas em seguida
                txtChaveInt = txtCodChave

                'Se exister uma luminária que pertença ao mesmo circuito, tomar ela como ponto de partida para o cabo
                If (PosChaveInt >= 0) Then

                    'seta chave
                    txtCodChaveIntOrigem = dVwAux.ToTable.Rows(PosChaveInt)("Chave").ToString()

                    'verifica se a chave é a ultima
                    If dVwAux.ToTable.Rows(PosChaveInt)("HandleTub").ToString().ToLower() = "ULTIMO".ToLower() Then

                        ' For an ULTIMO row, the key is replaced by its parent: '1.2.10' splits to
                        ' a last segment of length 2, so Mid keeps 6 - 3 = 3 characters, '1.2'.
                        txtCodChaveIntOrigem = Mid(txtCodChaveIntOrigem, 1, txtCodChaveIntOrigem.Length - (txtCodChaveIntOrigem.Split(".")(UBound(txtCodChaveIntOrigem.Split("."))).Length + 1))
                    End If


                    ' Swaps so that txtChaveInt holds the longer key, because the walks below
                    ' shorten txtChaveInt down to the other key's length.
                    If txtCodChaveIntOrigem.Length > txtChaveInt.Length Then
                        txtChaveInt = txtCodChaveIntOrigem
                        txtCodChaveIntOrigem = txtCodChave
                    End If

                Else
                    'verifica se existe um ponto menor que é o caminho de encerramento
                    If PosChaveIntOrig < 0 Then Continue For



                    ' Reads the fallback row at the position found in the descending view.
                    txtCodChaveIntOrigem = dVwChaveMenor.ToTable.Rows(PosChaveIntOrig)("Chave").ToString()

                    'verifica se a chave é a ultima   
                    If dVwChaveMenor.ToTable.Rows(PosChaveIntOrig)("HandleTub").ToString().ToLower() = "ULTIMO".ToLower() Then

                        txtCodChaveIntOrigem = Mid(txtCodChaveIntOrigem, 1, txtCodChaveIntOrigem.Length - (txtCodChaveIntOrigem.Split(".")(UBound(txtCodChaveIntOrigem.Split("."))).Length + 1))

                    End If

                    ' In the fallback, the walk starts from the parent of the current key, e.g.
                    ' '3.1.4' becomes '3.1'.
                    txtChaveInt = Mid(txtChaveInt, 1, txtChaveInt.Length - (txtChaveInt.Split(".")(UBound(txtChaveInt.Split("."))).Length + 1))

                    ' Same swap as in the nested case: the longer key must end up in txtChaveInt.
                    If txtCodChaveIntOrigem.Length > txtChaveInt.Length Then
                        Dim txtChaveTroca As String = txtChaveInt
                        txtChaveInt = txtCodChaveIntOrigem
                        txtCodChaveIntOrigem = txtChaveTroca
                    End If

                End If
                'Finaliza parte 2------------------------------------------------------------------------------------------------------

                'Coleta os handles, dos segmentos de tubulaçao relacionados ao encaminhamento da tubulação do circuito auto-----------------
                If IsSamePath(txtChaveInt, txtCodChaveIntOrigem) Then

                    ' Same branch: climbs one segment at a time while the key is at least as long
                    ' as the other key, e.g. from '1.2.3' to '1.2' it visits '1.2.3' and '1.2'.
                    While (txtChaveInt.Length >= txtCodChaveIntOrigem.Length)

                        ' Takes the first row with exactly this key, so every key on the path must
                        ' exist in DtMapeamento.
                        dtRowsPath = DtMapeamento.Select("Chave = '" + txtChaveInt.ToString() + "'")(0)
                        ' ULTIMO marks rows with no conduit of their own, so it is never added as
                        ' a handle.
                        If dtRowsPath("HandleTub").ToString().ToLower() <> "ULTIMO".ToLower() Then strHandles += dtRowsPath("HandleTub") & "|"
                        ' A key without a dot is top-level, and stripping it would hand Mid a
                        ' negative length, so the walk ends there.
                        If Not txtChaveInt.Contains(".") Then Exit While
                        txtChaveInt = Mid(txtChaveInt, 1, txtChaveInt.Length - (txtChaveInt.Split(".")(UBound(txtChaveInt.Split("."))).Length + 1))

                    End While

                Else

                    ' Different branches: elements 0 and 1 of the late-bound result give, for each
                    ' key in turn, the shortest length its climb may reach, so the handles of both
                    ' sides are collected.
                    pontoIntersecao = EncontraPontoIntersecao_Retornos(txtChaveInt, txtCodChaveIntOrigem, False)

                    'Coleta os handles, dos segmentos de tubulaçao relacionados ao encaminhamento da tubulação do circuito auto-----------------
                    While (txtChaveInt.Length >= pontoIntersecao(0).Length)

                        dtRowsPath = DtMapeamento.Select("Chave = '" + txtChaveInt.ToString() + "'")(0)
                        If dtRowsPath("HandleTub").ToString().ToLower() <> "ULTIMO".ToLower() Then strHandles += dtRowsPath("HandleTub") & "|"
                        txtChaveInt = Mid(txtChaveInt, 1, txtChaveInt.Length - (txtChaveInt.Split(".")(UBound(txtChaveInt.Split("."))).Length + 1))

                    End While
                    'Finaliza parte 2------------------------------------------------------------------------------------------------------

                    'Coleta os handles, dos segmentos de tubulaçao relacionados ao encaminhamento da tubulação do circuito auto-----------------
                    While (txtCodChaveIntOrigem.Length >= pontoIntersecao(1).Length)

                        ' Same climb for the other key, bounded by the second intersection
                        ' element.
                        dtRowsPath = DtMapeamento.Select("Chave = '" + txtCodChaveIntOrigem.ToString() + "'")(0)
                        If dtRowsPath("HandleTub").ToString().ToLower() <> "ULTIMO".ToLower() Then strHandles += dtRowsPath("HandleTub") & "|"
                        txtCodChaveIntOrigem = Mid(txtCodChaveIntOrigem, 1, txtCodChaveIntOrigem.Length - (txtCodChaveIntOrigem.Split(".")(UBound(txtCodChaveIntOrigem.Split("."))).Length + 1))

                    End While

                End If
                'Finaliza parte 2------------------------------------------------------------------------------------------------------

                'Coleta os handles, dos segmentos de tubulaçao relacionados ao encaminhamento da tubulação do circuito auto
                For Each txtPath As String In strHandles.Split("|")
                    ' Empty pieces come from the trailing '|' or from an empty strHandles. Handles
                    ' are added as collected, and repeats are not removed.
                    If txtPath.ToString().Trim() <> "" Then
                        dtRows = Nothing
                        dtRows = dtAux.NewRow()
                        dtRows("Circuito") = txtCodChaveOriginal
                        dtRows("Handle") = txtPath.ToString().Trim()
                        dtRows("Retorno") = ""
                        dtRows("Interruptor") = txtHandleObj
                        dtAux.Rows.Add(dtRows)
                    End If
                Next

            Next

            Dim hasCirc As Boolean = False
            'Gera o datatable com o sort para o circuito
            txtCodChaveOriginal = ""
            txtCodCircuito = ""

            ' Sorting by circuit puts all handles of one circuit next to each other, which the
            ' grouping below needs to open and close each group exactly once.
            Dim dw As New DataView(dtAux)
            dw.Sort = "Circuito ASC"

            'Finalmente, percorre a table criada para gerar o resultbuffer
            With retCircuito

                'Cria circuito da tubulação
                .Add(New TypedValue(LispDataType.ListBegin))
                ' The result has the shape (("") ((C1 h1 h2) (C2 h3))): a first list holding an
                ' empty string, then one list per circuit with its code followed by its handles.
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.Text, String.Empty))
                .Add(New TypedValue(LispDataType.ListEnd))
                .Add(New TypedValue(LispDataType.ListBegin))

                'Adicionar o handle iniciar o (caminho de tubo)
                For Each dtRowCircuito As DataRow In dw.ToTable.Rows

                    hasCirc = True

                    txtCodChaveOriginal = dtRowCircuito("Circuito").ToString()

                    ' A new circuit code closes the previous group before the next one opens.
                    If txtCodCircuito <> "" And txtCodChaveOriginal <> txtCodCircuito Then
                        .Add(New TypedValue(LispDataType.ListEnd))

                        txtCodCircuito = ""

                    End If

                    ' An empty txtCodCircuito marks the first row or a group just closed, so a
                    ' group starts here with the circuit code as its first item.
                    If txtCodCircuito = "" Then
                        .Add(New TypedValue(LispDataType.ListBegin))
                        .Add(New TypedValue(LispDataType.Text, dtRowCircuito("Circuito").ToString()))
                    End If
                    .Add(New TypedValue(LispDataType.Text, dtRowCircuito("Handle").ToString()))


                    txtCodCircuito = txtCodChaveOriginal

                Next

                'Finaliza o ultimo circuito
                If hasCirc Then .Add(New TypedValue(LispDataType.ListEnd))

                ' Closes the list of circuit groups; when dtAux had no rows, hasCirc stays False
                ' and the result is (("") ()).
                .Add(New TypedValue(LispDataType.ListEnd))

                'Finaliza o lista de retornos
                .Add(New TypedValue(LispDataType.ListEnd))
                _return = retCircuito

            End With

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions are logged and turned into a Nothing result; other
            ' exception types leave the function after the Finally block.
            LibraryError.CreateErrorGalravan(Err, "Error return order list ret - Lisp function - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryCad016", False, "", "suporte@empresa.example", Nothing)

            _return = Nothing

        Finally

            ' Runs on the normal, early and error exits alike.
            dVWInterruptor.Dispose()
            dVWInterruptor = Nothing

        End Try

        ' Returns the ResultBuffer, or Nothing after a caught AutoCAD error.
        Return _return

    End Function

#End Region


End Class
