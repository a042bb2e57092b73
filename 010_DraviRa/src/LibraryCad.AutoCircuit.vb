' Checks the automatic circuit data for luminaires and switches that ended up with no switch link,
' and also derives the common branch of two dotted circuit keys. The diagnostic walks the Retorno
' lists in DtCircuito and copies each list into the Interruptor column of matching DtMapeamento
' rows. It then collects every L| or I| row whose Interruptor is still empty into a diagnostic
' table and shows that table in a modal form. Both DtCircuito and DtMapeamento are shared tables
' that must already be loaded before these functions are called.
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports System.Runtime.CompilerServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Windows.Forms

Partial Public Class LibraryCad
    Implements IExtensionApplication

#Region " Declarations "
#End Region
#Region "Functions - Circuit Auto"

    ''' <summary>
    ''' Exposed to AutoLISP and always returns Nothing, which AutoLISP sees as nil; the result is
    ''' only the diagnostic dialog and the updated Interruptor column in DtMapeamento.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("CircuitoAuto_DiagnosticCircuit")>
    Public Function CircuitoAuto_DiagnosticCircuit(rbf As ResultBuffer) As ResultBuffer
        Dim DtView As DataView = New DataView(DtMapeamento)
        Dim queryExpression As String
        Dim dtmapeamentotemp As DataTable
        Dim dtrow As DataRow
        Dim dtrows As DataRow()
        dtmapeamentotemp = New DataTable
        queryExpression = ""
        Dim LineCircuito As Boolean
        Dim SearchCircuitos As String = "|"
        LineCircuito = False
        Try
            Dim HandleObj As String
            Dim RetornoObj As String
            Dim CircuitoObj As Object
            Dim CheckCircuitos As String
            Dim CheckMapeamento As String
            ' The Handle, TypeObject and Descricao columns of this table are filled below; one row
            ' is added per flagged drawing object.
            dtmapeamentotemp = CreateDataTable("diagnostico")

            If Not frm_Loading Is Nothing Then
                frm_Loading.txtInfo.Text = "Executando diagnostico do circuito automatico. Aguarde..."
                frm_Loading.txtInfo.Refresh()
                frm_Loading.Refresh()
            End If

            ' Rows with an empty Retorno are dropped here, so their entities are only flagged
            ' later if nothing else links them.
            Dim CircuitoObjs As Object = (From row In CType(DtCircuito, DataTable)
                                          Select Retorno = row("Retorno"), Handle = row("Handle"), Circuito = row("Circuito")
                                          Where Retorno.ToString <> ""
                                          Order By Retorno Descending).ToList()

            For Each CircuitoObj In CircuitoObjs

                RetornoObj = CircuitoObj.Retorno
                HandleObj = CircuitoObj.Handle
                CheckCircuitos = CircuitoObj.Circuito
                ' Replace removes every "I|" in the string, not just the leading one. For example,
                ' "I|a|b|" becomes "a|b|", which splits into "a", "b" and a trailing empty token
                ' that the check below skips.
                RetornoObj = RetornoObj.Replace("I|", "")
                For Each CheckMapeamento In RetornoObj.Split("|")
                    If CheckMapeamento.Trim = "" Then
                    Else
                        LineCircuito = False
                        ' The pipes on both sides of the token keep "a" from matching a longer
                        ' token such as "ab". Only rows whose Luminaria starts with L| can match.
                        queryExpression = "Luminaria Like 'L|%' AND Luminaria Like '%|" & CheckMapeamento & "|%'"
                        dtrows = DtMapeamento.Select(queryExpression)
                        'atualizar
                        For Each dtrow In dtrows
                            dtrow.BeginEdit()
                            ' The full, unstripped Retorno string is stored, so every luminaire on
                            ' the same return shares one Interruptor value.
                            dtrow("Interruptor") = CircuitoObj.Retorno
                            dtrow.EndEdit()
                            LineCircuito = True
                        Next
                        If LineCircuito = True Then
                            ' Takes the first row whose Luminaria equals the whole Retorno string,
                            ' so the row that owns the return is marked as linked as well.
                            dtrow = DtMapeamento.Select("Luminaria = '" & CircuitoObj.Retorno & "'")(0)
                            dtrow.BeginEdit()
                            dtrow("Interruptor") = CircuitoObj.Retorno
                            dtrow.EndEdit()
                        End If
                    End If
                Next

            Next
            Dim SetType As String
            Dim dtrowCheck As DataRow
            Dim newrowLumin As DataRow
            Dim newrowInterrup As DataRow

            SetType = ""
            dtrows = Nothing
            ' Commits the edits above before the rows are filtered on Interruptor below.
            DtMapeamento.AcceptChanges()

            queryExpression = "Interruptor = ''"
            ' Both kinds of row are scanned; the empty Interruptor test is done per row in the
            ' loop instead of in the filter.
            queryExpression = "Luminaria Like 'L|%' OR Luminaria Like 'I|%'"
            dtrows = DtMapeamento.Select(queryExpression)
            For Each dtrowCheck In dtrows
                If dtrowCheck("Interruptor").ToString <> "" Then
                Else
                    ' The two-character prefix decides the diagnostic type: L| gives a luminaire
                    ' entry (TypeObject 2) and I| gives a switch entry (TypeObject 1).
                    SetType = dtrowCheck("Luminaria").ToString.Substring(0, 2)
                    Select Case SetType
                        Case "L|"
                            ' Skips a handle already flagged with the same type, so each object
                            ' appears at most once per type even if several mapping rows point to
                            ' it.
                            If dtmapeamentotemp.Select("Handle = '" & dtrowCheck("HandleObj") & "' AND TypeObject = 2").Length > 0 Then
                            Else
                                newrowLumin = dtmapeamentotemp.NewRow
                                newrowLumin("TypeObject") = 2
                                newrowLumin("Handle") = dtrowCheck("HandleObj")
                                newrowLumin("Descricao") = My.Settings.frmCircuitoInfo_LSLumin
                                dtmapeamentotemp.Rows.Add(newrowLumin)
                            End If
                        Case "I|"
                            If dtmapeamentotemp.Select("Handle = '" & dtrowCheck("HandleObj") & "' AND TypeObject = 1").Length > 0 Then
                            Else
                                newrowInterrup = dtmapeamentotemp.NewRow
                                newrowInterrup("TypeObject") = 1
                                newrowInterrup("Handle") = dtrowCheck("HandleObj")
                                newrowInterrup("Descricao") = My.Settings.frmCircuitoInfo_LSInterrup
                                dtmapeamentotemp.Rows.Add(newrowInterrup)
                            End If
                    End Select
                End If
            Next

            Using FrmDiag As New frmDiagnostic
                With FrmDiag
                    .DataTable_Diagnostic = dtmapeamentotemp
                    .TypeFunction = "circuitoauto"
                    .ShowDialog()
                    ' Runs after the modal dialog closes, so frm_CircuitoInfo is cleared only once
                    ' the user has left the diagnostic.
                    frm_CircuitoInfo = Nothing
                End With
            End Using
            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(
                        Err, "Error diagnostic circuit - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                            mVar_NameClass, "LibraryCad020", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns True when a DtCircuito row with this handle lists RetornoObj between pipes in its
    ''' Retorno. The "*" wildcards in the filter let the token appear anywhere in the list.
    ''' </summary>
    Public Function PossuiMesmoRetorno(HandleObj As String, RetornoObj As String)
        Dim result As Boolean = False
        Try
            If DtCircuito.Select("Handle = '" & HandleObj & "' AND Retorno LIKE '*|" & RetornoObj & "|*'").Length > 0 Then result = True
            Return result
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns an ArrayList with two entries: the shared dotted prefix of the two keys, each
    ''' extended by the next one or two characters of its own key. For example, "1.2.3" and "1.2.5"
    ''' give "1.2.3" and "1.2.5", while "1.10" and "1.12" give "1.10" and "1.12".
    ''' </summary>
    Public Function EncontraPontoIntersecao_Retornos(ChaveInterruptor As String, ChaveLuminaria As String, Optional MsgHomologation As Boolean = False)
        Try
            Dim i As Int16, FIM As Boolean
            Dim strTemp As String, array As ArrayList
            i = 0 : FIM = False : strTemp = "" : array = New ArrayList

            ' Compares the keys one character at a time and stops at the first mismatch or when
            ' the shorter key runs out.
            Do While FIM = False And ChaveInterruptor.Length > i And ChaveLuminaria.Length > i
                If ChaveInterruptor.Substring(i, 1) = ChaveLuminaria.Substring(i, 1) Then
                    strTemp &= ChaveInterruptor.Substring(i, 1)
                Else
                    ' Drops a trailing dot so the next segment is added back with its separator.
                    ' In "1.2." the dot is cut to "1.2", and Substring(3, 2) then adds ".3".
                    If strTemp.EndsWith(".") Then strTemp = Mid(strTemp, 1, strTemp.Length - 1)
                    If ChaveInterruptor.Length + 2 >= strTemp.Length + 2 Then
                        ' Only one character is added when just one is left. At a mismatch the
                        ' prefix is always shorter than both keys, so at least one character
                        ' remains.
                        If ChaveInterruptor.Length - strTemp.Length <= 1 Then
                            array.Add(strTemp & ChaveInterruptor.Substring(strTemp.Length, 1))
                        Else
                            array.Add(strTemp & ChaveInterruptor.Substring(strTemp.Length, 2))
                        End If
                    Else
                        array.Add(strTemp)
                    End If
                    If ChaveLuminaria.Length + 2 >= strTemp.Length + 2 Then
                        If ChaveLuminaria.Length - strTemp.Length <= 1 Then
                            array.Add(strTemp & ChaveLuminaria.Substring(strTemp.Length, 1))
                        Else
                            array.Add(strTemp & ChaveLuminaria.Substring(strTemp.Length, 2))
                        End If
                    Else
                        array.Add(strTemp)
                    End If
                    FIM = True
                End If
                i += 1
            Loop
            ' No mismatch happened, meaning the keys are equal or one is a prefix of the other. In
            ' that case the common prefix is returned twice; for example, "1.2" and "1.2.3" give
            ' "1.2" and "1.2".
            If array.Count <= 0 Then
                array.Add(strTemp)
                array.Add(strTemp)
            End If

            Return array
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' On an AutoCAD runtime exception the caller gets an empty string instead of an
            ' ArrayList.
            Return ""
        End Try
    End Function
#End Region

End Class
