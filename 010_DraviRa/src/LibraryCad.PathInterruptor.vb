' For each mapping row whose Luminaria starts with "I|" or "P|", this LISP-callable function walks
' the dot-separated Chave tree between that entry and each return wired to it, and collects the
' HandleTub values it passes. It reads the shared DtMapeamento, DtCircuito and
' ArrayHandle_ListaRetorno, so these must be filled before the call. Each walk adds one row to a
' local "treeinterruptor" table holding keys (Campo1), handles (Chave), the return (Campo2) and
' the circuit. A final pass turns those rows into a nested LISP list and rebuilds the shared
' Dt_HandleTub_Circ table from the same data.
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsSystem

Imports System.IO
Imports System.Media
Imports Galravan.Library.Db
Imports Galravan.Library.Relato
Imports Galravan.Library.Log
Imports Library_ObviNix
Imports Galravan.CadSolution.Table

Partial Public Class LibraryCad
    Implements IExtensionApplication

    <LispFunction("CircuitoAuto_CreatePathInterruptor")>
    Public Function CircuitoAuto_CreatePathInterruptor(rbf As ResultBuffer) As ResultBuffer
        ' With no mapping table loaded, the function returns Nothing, which reaches LISP as nil.
        If DtMapeamento Is Nothing Then Return Nothing

        Dim llRbResultado As New ResultBuffer()
        Dim llObj As Object = Nothing
        Dim llPath As String = ""
        Dim llInter As String = ""
        Dim llDtHandles As New DataTable
        Dim llLumSub As String = ""
        Dim llLumAtu As String = ""
        Dim llLumPath As String

        Dim nvbCad As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Try
            ' Receives one row per walk below and is read back only in the output pass at the end
            ' of the Try.
            llDtHandles = CreateDataTable("treeinterruptor")

            Dim llLumChildAtu As String = ""
            Dim llLumHandleInter As String = ""
            Dim llLumNomeInterrup As String = ""
            Dim llLumaAtuChave As String = ""
            Dim llLumChildCont As Short = 0
            Dim llLumLuminaria As String = ""
            Dim llLumCaminho As String = ""
            Dim llLumNomeInterr As String = ""
            Dim llLumRowMapeamento As DataRow = Nothing
            Dim llLumObj As Object = Nothing
            Dim llFind As String = ""
            Dim llChildLumCont As Short = 0
            Dim llChildLumContSub As Short = 0
            Dim llCampo_2_Ant As String = ""
            Dim llLumHandleInterr As String = ""
            Dim llLumCircuito As String = ""
            Dim llCaminhoPaiString As String = ""
            Dim llLumChildContSub As Integer = 0
            Dim llUsoCaminho_Anterior As Boolean = False
            Dim llExisteCaminho As Boolean = True

            Dim llPontoIns As Object
            Dim llRowFaixa As DataRow
            Dim llRowLum As DataRow
            Dim llExistePathPai As Boolean
            Dim llLumString As String
            Dim llInter_Temp As String
            Dim llInter_OtherLumaria As String

            Dim llDtViewCircuito As New DataView(DtMapeamento)
            ' Keeps only entries whose Luminaria text begins with "I|" or "P|", and ToTable below
            ' snapshots them sorted by circuit, then by Luminaria.
            llDtViewCircuito.RowFilter = "Luminaria LIKE 'I|%' OR Luminaria LIKE 'P|%'"
            llDtViewCircuito.Sort = "CircObj ASC, Luminaria ASC"
            For Each rowCircuito As DataRow In llDtViewCircuito.ToTable.Rows
                llLumChildContSub += 1
                llLumRowMapeamento = rowCircuito
                ' Drops the first character of column 7 before splitting on "|". For example,
                ' "|a|b|" becomes "a|b|", which gives the tokens a, b and an empty last token.
                llPontoIns = Mid(llLumRowMapeamento.ItemArray(7).ToString(), 2)
                llLumNomeInterrup = llLumRowMapeamento.ItemArray(8).ToString()
                llLumLuminaria = llLumRowMapeamento.ItemArray(1).ToString()
                llLumNomeInterr = llLumRowMapeamento.ItemArray(3).ToString()
                For Each LumInterr As Object In llPontoIns.ToString().Split("|")
                    ' The empty token after a trailing "|" is skipped here.
                    If LumInterr.ToString() = "" Then Continue For
                    Dim rowsInter As Object = Nothing
                    ' DataTable LIKE with * on both sides matches any Retorno that contains the
                    ' token between two pipes and belongs to the circuit named in column 8.
                    llFind = "Retorno LIKE '*|" & LumInterr & "|*' AND Circuito = '" & llLumNomeInterrup & "'"

                    ' Select runs twice. When nothing matches, rowsInter stays Nothing and the
                    ' token is skipped.
                    If DtCircuito.Select(llFind).Length > 0 Then rowsInter = DtCircuito.Select(llFind)
                    If rowsInter Is Nothing Then Continue For
                    ' Every walk for this token starts from the entry's own key. It is restored to
                    ' this value after each walk.
                    llLumPath = llLumLuminaria
                    For Each rowInter As DataRow In rowsInter
                        If rowInter("Retorno").ToString().Substring(0, 1) = "I" Or rowInter("Retorno").ToString().Substring(0, 1) = "P" Then Continue For
                        llLumChildCont += 1
                        llUsoCaminho_Anterior = False
                        llExisteCaminho = True
                        ' When no mapping row carries this Handle, llLumCaminho and llRowFaixa
                        ' keep whatever an earlier pass left in them.
                        If DtMapeamento.Select("HandleObj = '" & rowInter("Handle") & "'").Length > 0 Then
                            Dim caminhoArray As Object = DtMapeamento.Select("HandleObj = '" & rowInter("Handle") & "'")
                            llExistePathPai = False
                            ' UBound > 0 means two or more matching rows. With one row, that row
                            ' is taken as is.
                            If UBound(caminhoArray, 1) > 0 Then
                                ' Among several rows for the same handle, the first whose
                                ' Luminaria column passes IsSamePath with the current path is
                                ' chosen.
                                For i As Short = 0 To UBound(caminhoArray, 1)
                                    If IsSamePath(llLumPath, caminhoArray(i).ItemArray(1)) Then
                                        llRowFaixa = caminhoArray(i)
                                        llExistePathPai = True
                                        Exit For
                                    End If
                                Next
                                If llExistePathPai = False Then
                                    ' When none matches, the first row's column 1 minus its last
                                    ' dot segment is used. For example, "1.2.5" gives Mid(s, 1, 5
                                    ' - 2) = "1.2".
                                    llLumCaminho = Mid(caminhoArray(0).ItemArray(1), 1, caminhoArray(0).ItemArray(1).Length - (caminhoArray(0).ItemArray(1).Split(".")(UBound(caminhoArray(0).ItemArray(1).Split("."), 1)).Length + 1)).ToString()
                                End If
                            Else
                                llRowFaixa = caminhoArray(0)
                                If llRowFaixa("Chave").ToString().Length >= llLumLuminaria.Length Then
                                    llExisteCaminho = False
                                End If

                                ' With a single matching row, its Chave is always taken as the
                                ' target path.
                                llLumCaminho = llRowFaixa("Chave").ToString()
                            End If
                            ' Only a row picked by the IsSamePath search above overrides
                            ' llLumCaminho with its Chave.
                            If Not llRowFaixa Is Nothing And llExistePathPai = True Then
                                llLumCaminho = llRowFaixa("Chave").ToString()
                            End If
                            llExistePathPai = False
                        End If

                        llInter_Temp = ""
                        llInter_OtherLumaria = ""


                        ' Same-branch case: the walk climbs from the deeper key to the shallower
                        ' one.
                        If IsSamePath(llLumPath, llLumCaminho) Then

                            ' Swaps the two paths so llLumPath is the longer one, the start of the
                            ' climb, and llLumCaminho is where it stops.
                            If llLumPath.Length < llLumCaminho.Length Then
                                llLumString = llLumPath
                                llLumPath = llLumCaminho
                                llLumCaminho = llLumString
                            End If

                            While Not llUsoCaminho_Anterior And llLumPath.Length >= 3
                                llLumPath = Mid(llLumPath, 1, llLumPath.Length - (llLumPath.Split(".")(UBound(llLumPath.Split("."), 1)).Length + 1))
                                ' If no row has that Chave, indexing (0) throws
                                ' IndexOutOfRangeException. The Catch below handles only AutoCAD
                                ' runtime exceptions, so it propagates to the caller.
                                llRowLum = DtMapeamento.Select("Chave = '" & llLumPath & "'")(0)
                                If llLumPath.Length = llLumCaminho.Length Then llUsoCaminho_Anterior = True

                                If llLumPath.Length >= 3 Then
                                    ' Handles listed in ArrayHandle_ListaRetorno are passed over
                                    ' without being recorded.
                                    If ArrayHandle_ListaRetorno.Contains(llRowLum("HandleTub").ToString()) = True Then

                                    Else
                                        If llLumPath = llLumLuminaria Then llUsoCaminho_Anterior = False
                                        If Not llLumPath = llLumLuminaria Then llInter_Temp &= llLumPath & "|" : llInter_OtherLumaria &= llRowLum("HandleTub").ToString() & "|"
                                        If llLumPath = llLumLuminaria Then llInter_Temp &= llLumPath & "|" : llInter_OtherLumaria &= llRowLum("HandleTub").ToString() & "|" : llUsoCaminho_Anterior = True
                                    End If
                                End If

                                ' A row is written once the stop level is reached, or once the
                                ' path has shrunk below 3 characters with something collected.
                                If llUsoCaminho_Anterior = True Or (llLumPath.Length < 3 And Not llInter_Temp = "") Then
                                    Dim llAddRow As DataRow = llDtHandles.NewRow()
                                    llAddRow("Interruptor") = llLumNomeInterr
                                    llAddRow("Chave") = llInter_OtherLumaria
                                    llAddRow("Campo1") = llInter_Temp
                                    ' Strips the first and last character of Retorno and removes
                                    ' any remaining pipes. For example, "|R3|" gives Mid(s, 2, 2)
                                    ' = "R3".
                                    llAddRow("Campo2") = Mid(CType(rowInter("Retorno"), String), 2, rowInter("Retorno").ToString().Length - 2).Replace("|", "")
                                    llAddRow("CircObj") = rowInter("Circuito")
                                    llAddRow("Flag") = "F"
                                    llDtHandles.Rows.Add(llAddRow)
                                    llLumPath = llLumLuminaria
                                    llUsoCaminho_Anterior = False
                                    ' Continue For applies to the enclosing For Each rowInter, so
                                    ' it also leaves the While loop.
                                    Continue For
                                End If
                            End While
                            ' Reached when the While ends without writing a row. Nothing is
                            ' recorded for this return in that case.
                            llLumPath = llLumLuminaria

                        Else
                            ' Cross-branch case: the luminaire side and the return side are each
                            ' climbed separately up to the point returned by
                            ' EncontraPontoIntersecao_Retornos.
                            llLumChildContSub += 1
                            Dim rowsDatamap As DataRow() = DtMapeamento.Select("HandleObj = '" & rowInter("Handle") & "'")
                            ' A return with no mapping row produces no output row.
                            If rowsDatamap.Length = 0 Then Continue For
                            Dim rowDatamap As DataRow = rowsDatamap(0)
                            llLumCaminho = rowDatamap("Chave")

                            Dim llCampos_arr As New ArrayList
                            Dim llExisteIntersecao As Boolean = False
                            llCampos_arr = EncontraPontoIntersecao_Retornos(llLumLuminaria, llLumCaminho, llExisteIntersecao)

                            ' Element 0 is paired with llLumPath, which still equals the entry's
                            ' key here. The longer string becomes llLumSub, where the climb
                            ' starts, and the shorter becomes llLumAtu, the bound.
                            If llCampos_arr(0).ToString().Length > llLumPath.Length Then
                                llLumSub = llCampos_arr(0)
                                llLumAtu = llLumPath
                            Else
                                llLumSub = llLumPath
                                llLumAtu = llCampos_arr(0)
                            End If

                            ' A trailing dot is removed so the key matches a Chave value, for
                            ' example "1.2." becomes "1.2".
                            If llLumSub.EndsWith(".") Then llLumSub = Mid(llLumSub, 1, llLumSub.Length - 1)
                            If llLumAtu.EndsWith(".") Then llLumAtu = Mid(llLumAtu, 1, llLumAtu.Length - 1)

                            rowDatamap = DtMapeamento.Select("Chave = '" & llLumSub & "'")(0)

                            ' Uses >= so the climb can reach the bound's own length. Entries are
                            ' recorded only if they are not in the return list,
                            ' CircuitoAuto_ValidateInter accepts them, and they are not the entry
                            ' itself.
                            While (llLumSub.Length >= llLumAtu.Length And llLumSub.Length >= 3)
                                ' At the loop head rowDatamap is the row fetched in the previous
                                ' pass, for the key before the last trim. Only the first pass sees
                                ' the row of the current llLumSub.
                                If rowDatamap("HandleTub").ToString().Replace("|", "") = "ULTIMO" Then
                                    ' For an ULTIMO row, that row is skipped: the parent is
                                    ' examined, and the key is trimmed again at the end of the
                                    ' pass.
                                    llLumSub = Mid(llLumSub, 1, llLumSub.Length - (llLumSub.Split(".")(UBound(llLumSub.Split("."), 1)).Length + 1))
                                    rowDatamap = DtMapeamento.Select("Chave = '" & llLumSub & "'")(0)
                                    If llLumSub.Length >= 3 Then
                                        If ArrayHandle_ListaRetorno.Contains(rowDatamap("HandleTub").ToString()) Then

                                        ElseIf CircuitoAuto_ValidateInter(rowDatamap("HandleTub").ToString(), LumInterr.ToString(), rowDatamap("Luminaria").ToString()) = True Then
                                            If Not llLumSub = llLumLuminaria Then
                                                llInter_Temp &= llLumSub & "|"
                                                llInter_OtherLumaria &= rowDatamap("HandleTub").ToString() & "|"
                                            End If
                                        End If
                                    End If
                                    If llLumSub.Length >= 3 Then llLumSub = Mid(llLumSub, 1, llLumSub.Length - (llLumSub.Split(".")(UBound(llLumSub.Split("."), 1)).Length + 1))
                                Else
                                    ' Re-reads the row so the checks below use the current key.
                                    rowDatamap = DtMapeamento.Select("Chave = '" & llLumSub & "'")(0)
                                    If llLumSub.Length >= 3 Then
                                        If ArrayHandle_ListaRetorno.Contains(rowDatamap("HandleTub").ToString()) Then

                                        ElseIf CircuitoAuto_ValidateInter(rowDatamap("HandleTub").ToString(), LumInterr.ToString(), rowDatamap("Luminaria").ToString()) = True Then
                                            If Not llLumSub = llLumLuminaria Then
                                                ' Both branches append the same values, so the
                                                ' result does not depend on this test.
                                                If llLumLuminaria.Contains(llLumSub) = True And (llLumLuminaria.Length - llLumSub.Length) = 2 Then
                                                    llInter_Temp &= llLumSub & "|"
                                                    llInter_OtherLumaria &= rowDatamap("HandleTub").ToString() & "|"
                                                Else
                                                    llInter_Temp &= llLumSub & "|"
                                                    llInter_OtherLumaria &= rowDatamap("HandleTub").ToString() & "|"
                                                End If
                                            End If
                                        End If
                                    End If
                                    If llLumSub.Length >= 3 Then llLumSub = Mid(llLumSub, 1, llLumSub.Length - (llLumSub.Split(".")(UBound(llLumSub.Split("."), 1)).Length + 1))
                                End If
                            End While

                            ' Element 1 bounds the climb on the return side, starting from the
                            ' return's Chave or from element 1, whichever is longer.
                            If llCampos_arr(1).ToString().Length > llLumCaminho.Length Then
                                llLumSub = CType(llCampos_arr(1), String)
                                llLumAtu = llLumCaminho
                            Else
                                llLumSub = llLumCaminho
                                llLumAtu = CType(llCampos_arr(1), String)
                            End If

                            If llLumSub.EndsWith(".") Then llLumSub = Mid(llLumSub, 1, llLumSub.Length - 1)
                            If llLumAtu.EndsWith(".") Then llLumAtu = Mid(llLumAtu, 1, llLumAtu.Length - 1)

                            rowDatamap = DtMapeamento.Select("Chave = '" & llLumSub & "'")(0)

                            ' Here the test is strict and CircuitoAuto_ValidateInter is not
                            ' called. Only the return list and the entry's key filter what is
                            ' recorded.
                            While (llLumSub.Length > llLumAtu.Length And llLumSub.Length >= 3)
                                If rowDatamap("HandleTub").ToString().Replace("|", "") = "ULTIMO" Then
                                    llLumSub = Mid(llLumSub, 1, llLumSub.Length - (llLumSub.Split(".")(UBound(llLumSub.Split("."), 1)).Length + 1))
                                    rowDatamap = DtMapeamento.Select("Chave = '" & llLumSub & "'")(0)
                                    If llLumSub.Length >= 3 Then
                                        If ArrayHandle_ListaRetorno.Contains(rowDatamap("HandleTub").ToString()) Then

                                        Else
                                            If Not llLumSub = llLumLuminaria Then
                                                llInter_Temp &= llLumSub & "|"
                                                llInter_OtherLumaria &= rowDatamap("HandleTub").ToString() & "|"
                                            End If
                                        End If
                                    End If
                                    If llLumSub.Length >= 3 Then llLumSub = Mid(llLumSub, 1, llLumSub.Length - (llLumSub.Split(".")(UBound(llLumSub.Split("."), 1)).Length + 1))
                                Else
                                    If llLumSub.Length >= 3 Then
                                        llLumSub = Mid(llLumSub, 1, llLumSub.Length - (llLumSub.Split(".")(UBound(llLumSub.Split("."), 1)).Length + 1))
                                    End If
                                    rowDatamap = DtMapeamento.Select("Chave = '" & llLumSub & "'")(0)
                                    If llLumSub.Length >= 3 Then
                                        If ArrayHandle_ListaRetorno.Contains(rowDatamap("HandleTub").ToString()) Then

                                        Else
                                            If Not llLumSub = llLumLuminaria Then
                                                llInter_Temp &= llLumSub & "|"
                                                llInter_OtherLumaria &= rowDatamap("HandleTub").ToString() & "|"
                                            End If
                                        End If
                                    End If
                                    If llLumSub.Length >= 3 Then llLumSub = Mid(llLumSub, 1, llLumSub.Length - (llLumSub.Split(".")(UBound(llLumSub.Split("."), 1)).Length + 1))
                                End If
                            End While
                            ' The row is written even when both climbs recorded nothing, in which
                            ' case Chave and Campo1 are empty strings.
                            Dim llAddRow As DataRow = llDtHandles.NewRow()
                            llAddRow("Interruptor") = llLumNomeInterr
                            llAddRow("Chave") = llInter_OtherLumaria
                            llAddRow("Campo1") = llInter_Temp
                            llAddRow("Campo2") = Mid(CType(rowInter("Retorno"), String), 2, rowInter("Retorno").ToString().Length - 2).Replace("|", "")
                            llAddRow("CircObj") = rowInter("Circuito")
                            llAddRow("Flag") = "F"
                            llDtHandles.Rows.Add(llAddRow)


                        End If
                    Next
                Next

            Next

            Dim llChildLumPos As Short = 0
            ' A new table replaces the shared one on every call, so rows from earlier calls are
            ' not kept.
            Dt_HandleTub_Circ = CreateDataTable("handletub_circ")
            'TOTAL DE OBJETOS COM TUBOS INTERRUPTOR
            llRbResultado.Add(New TypedValue(LispDataType.ListBegin))
            ' Output has the shape (((handle circuit return) ...) ...): one inner list per
            ' treeinterruptor row.
            For Each rowCircuito As DataRow In llDtHandles.Rows
                'LISTAGEM DE OBJETOS POR CIRCUITO
                llRbResultado.Add(New TypedValue(LispDataType.ListBegin))

                ' rbResult refers to the same buffer as llRbResultado, so everything added through
                ' it lands in the result.
                Dim rbResult As ResultBuffer = llRbResultado
                ' Chave always ends with "|" when non-empty, so splitting yields an empty last
                ' element, which the test below skips.
                Dim arrayChaves As Object = rowCircuito("Chave").ToString().Split("|")

                'MONTA RESULTBUFFER COM CIRCUITO,INTERRUPTOR(BLOCO),+OBJETOS DO CIRCUITO
                llChildLumPos = UBound(arrayChaves, 1)
                For Each llChaveLum As Object In arrayChaves
                    If Not llChaveLum.ToString() = "" Then
                        rbResult.Add(New TypedValue(LispDataType.ListBegin))
                        rbResult.Add(New TypedValue(LispDataType.Text, llChaveLum.ToString()))
                        rbResult.Add(New TypedValue(LispDataType.Text, rowCircuito("CircObj").ToString()))
                        rbResult.Add(New TypedValue(LispDataType.Text, rowCircuito("Campo2").ToString()))
                        rbResult.Add(New TypedValue(LispDataType.ListEnd))

                        ' Mirrors each emitted triple into Dt_HandleTub_Circ, with Campo1 left
                        ' empty.
                        Dim newRowCircuito As DataRow = Dt_HandleTub_Circ.NewRow()
                        newRowCircuito("Handle") = llChaveLum.ToString()
                        newRowCircuito("Circuito") = rowCircuito("CircObj").ToString()
                        newRowCircuito("Campo1") = ""
                        newRowCircuito("Campo2") = rowCircuito("Campo2").ToString()
                        Dt_HandleTub_Circ.Rows.Add(newRowCircuito)
                    End If
                Next
                ' Only the alias is cleared. llRbResultado still holds everything added.
                rbResult = Nothing
                'FIM CIRCUITO
                llRbResultado.Add(New TypedValue(LispDataType.ListEnd))
            Next
            'FIM DOS CIRCUITOS
            llRbResultado.Add(New TypedValue(LispDataType.ListEnd))
            ' The buffer reaches LISP as a nested list of strings.
            Return llRbResultado
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Err is the VB error object. Exceptions of other types are not caught here and pass
            ' to the caller.
            LibraryError.CreateErrorGalravan(Err, "Error creating path interrp - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad015", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function


End Class
