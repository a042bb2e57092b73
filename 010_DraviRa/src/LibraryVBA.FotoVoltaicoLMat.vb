' Exposes three AutoLISP functions for the photovoltaic drawing tools. Two of them select the
' polylines that carry the photovoltaic conduit xdata application, read fixed positions of each
' xdata array and return text rows to LISP: one row set per distinct key for a legend, and one row
' per conduit plus one per conductor kind for a single-line listing. Both use the shared
' LibraryCad instance to read xdata and create it on first use. The third checks the menu, loads
' details, shows the material list dialog and prints a layout when the dialog returns 2.
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports Galravan.Library.Relato
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Runtime.InteropServices

Imports DraviRa.ModFramework
Imports DraviRa.LibraryError

Partial Public Class LibraryVBA

    ''' <summary>
    ''' Returns six text values per distinct conduit key found at xdata index 3, in selection order.
    ''' Two conduits with key A and one with key B give twelve strings, A's six first. Several other
    ''' xdata fields are read, but the rows depend only on the key. With no match the buffer is
    ''' returned empty, with no nil.
    ''' </summary>
    <LispFunction("Load_FotoVoltaico_ReadTubLegenda")> _
    Public Function Load_FotoVoltaico_ReadTubLegenda(ByVal rbf As ResultBuffer) As ResultBuffer

        Try

            Dim MyVar_ResultBench As ResultBuffer = New ResultBuffer
            Dim objLibrarySymbolLocal As LibrarySymbol = New LibrarySymbol
            Dim MyVar_QtdSymbol As Object
            Dim keyCab As String = ""
            Dim codUnif As String = ""
            Dim blkMyterial As String = ""
            Dim Ponteirta As String = ""
            Dim Tupulacao As Object = 0
            Dim comandList As String = ""
            Dim ArrayValor As ArrayList = New ArrayList
            Dim ponteCabo As String = ""
            Dim strtypeCab As String = ""
            Dim ArrayLayer As String = ""

            ' The selection is filtered by xdata application name and by entity type pattern, so
            ' only polylines tagged for photovoltaic conduits are read.
            MyVar_QtdSymbol = objLibrarySymbolLocal.SelectObject_SelectWithXData(My.Settings.XDataName_FtvTub, "xdata", "*POLYLINE")
            If MyVar_QtdSymbol Is Nothing = False Then
                If MyVar_QtdSymbol.length > 0 Then
                    ' LibraryCad is a shared field and may still be unset on the first call.
                    If LibraryCad Is Nothing Then
                        LibraryCad = New LibraryCad
                    End If
                    For Each Id As Object In MyVar_QtdSymbol
                        With LibraryCad
                            If Not Id Is Nothing Then
                                ' Entries whose text form is "(0)" are skipped before any xdata is
                                ' read.
                                If Id.ToString <> "(0)" Then
                                    Dim objXData1 As Object = .GetXData(Id, My.Settings.XDataName_FtvTub)
                                    ' The xdata is read by fixed position, so these indexes must
                                    ' match the layout written when the conduit was tagged.
                                    keyCab = CType(objXData1.asarray(), TypedValue())(3).Value.ToString()
                                    codUnif = CType(objXData1.asarray(), TypedValue())(2).Value.ToString()
                                    strtypeCab = CType(objXData1.asarray(), TypedValue())(4).Value.ToString()
                                    Tupulacao = CType(objXData1.asarray(), TypedValue())(6).Value.ToString()
                                    Ponteirta = CType(objXData1.asarray(), TypedValue())(7).Value.ToString()
                                    ponteCabo = CType(objXData1.asarray(), TypedValue())(9).Value.ToString()
                                    comandList = CType(objXData1.asarray(), TypedValue())(10).Value.ToString()
                                    blkMyterial = CType(objXData1.asarray(), TypedValue())(11).Value.ToString()
                                    ' The duplicate test looks for the whole key between commas in
                                    ' the comma-joined keys, so only an equal key counts as seen. An
                                    ' empty key is always found, so it gets no legend row.
                                    If Not ("," & ArrayLayer & ",").Contains("," & keyCab & ",") Then
                                        ArrayLayer &= "," & keyCab

                                        ArrayValor.Add(keyCab)
                                        ArrayValor.Add(keyCab & "FOTOVOLTAICO")
                                        ArrayValor.Add("FOTOVOLTAICO")
                                        ArrayValor.Add(keyCab & "FOTOVOLTAICOFOTOVOLTAICOBYLAYERBYLAYER")
                                        ArrayValor.Add("BYLAYER")
                                        ArrayValor.Add("BYLAYER")
                                    End If

                                End If
                            End If
                        End With
                    Next
                End If
            End If
            ' Each collected value becomes a LISP text atom, so LISP receives a flat list of
            ' strings.
            For Each val As Object In ArrayValor
                MyVar_ResultBench.Add(New TypedValue(LispDataType.Text, val))
            Next

            Return MyVar_ResultBench

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions are caught. They are logged with code
            ' LibraryVBA0033, and Nothing is returned, which LISP sees as nil.
            LibraryError.CreateErrorGalravan(ex, "Restrição de leitura de tubulações de fotovoltaico - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0033", False, "", "suporte@fornecedor.example", Nothing)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Returns, for each tagged conduit, one ten-field pipe-delimited conduit row. Conductor rows
    ''' follow it when the cable text at index 9 is present and the text at index 10 is numeric. If
    ''' no rows are built, a single nil is returned so LISP gets nil rather than an empty list.
    ''' </summary>
    <LispFunction("Load_FotoVoltaico_ReadTubUnifilar")> _
    Public Function Load_FotoVoltaico_ReadTubUnifilar(ByVal rbf As ResultBuffer) As ResultBuffer

        Try

            Dim MyVar_ResultBench As ResultBuffer = New ResultBuffer
            Dim objLibrarySymbolLocal As LibrarySymbol = New LibrarySymbol
            Dim MyVar_QtdSymbol As Object
            Dim keyCab As String = ""
            Dim codUnif As String = ""
            Dim blkMyterial As String = ""
            Dim Ponteirta As String = ""
            Dim Tupulacao As Object = 0
            Dim comandList As String = ""
            Dim ArrayValor As ArrayList = New ArrayList
            Dim ponteCabo As String = ""
            Dim strtypeCab As String = ""
            MyVar_QtdSymbol = objLibrarySymbolLocal.SelectObject_SelectWithXData(My.Settings.XDataName_FtvTub, "xdata", "*POLYLINE")
            If MyVar_QtdSymbol Is Nothing = False Then
                If MyVar_QtdSymbol.length > 0 Then
                    If LibraryCad Is Nothing Then
                        LibraryCad = New LibraryCad
                    End If
                    For Each Id As Object In MyVar_QtdSymbol
                        With LibraryCad
                            If Not Id Is Nothing Then
                                If Id.ToString <> "(0)" Then
                                    Dim objXData1 As Object = .GetXData(Id, My.Settings.XDataName_FtvTub)
                                    keyCab = CType(objXData1.asarray(), TypedValue())(3).Value.ToString()
                                    codUnif = CType(objXData1.asarray(), TypedValue())(2).Value.ToString()
                                    strtypeCab = CType(objXData1.asarray(), TypedValue())(4).Value.ToString()
                                    Tupulacao = CType(objXData1.asarray(), TypedValue())(6).Value.ToString()
                                    Ponteirta = CType(objXData1.asarray(), TypedValue())(7).Value.ToString()
                                    ponteCabo = CType(objXData1.asarray(), TypedValue())(9).Value.ToString()
                                    comandList = CType(objXData1.asarray(), TypedValue())(10).Value.ToString()
                                    blkMyterial = CType(objXData1.asarray(), TypedValue())(11).Value.ToString()

                                    ' Fields are key, unifilar code, two zeros, conduit value, two
                                    ' blanks, the value from index 7 and two trailing blanks.
                                    ArrayValor.Add(keyCab & "|" & codUnif & "|0|0|" & Tupulacao & "|||" & Ponteirta & "||")

                                    Dim FA As String = ""
                                    Dim FB As String = ""
                                    Dim FC As String = ""
                                    Dim FN As String = ""
                                    Dim FT As String = ""
                                    Dim F1 As Double = 0.0
                                    Dim F2 As Double = 0.0
                                    Dim F3 As Double = 0.0
                                    ' The quantities below multiply each count by the index 7
                                    ' value. That value is a string and is converted to a number
                                    ' implicitly.
                                    If ponteCabo <> "" And IsNumeric(comandList) Then
                                        ' A cable text containing P is read as phase and neutral
                                        ' counts, and the two are summed into a single FASE row.
                                        ' "P2_N1" with an index 7 value of 10 gives 2*10 + 1*10 =
                                        ' 30. This row is added even when the total is 0.
                                        If ponteCabo.Contains("P") Then
                                            FA = ponteCabo.Split("_")(0).Replace("P", "").Trim
                                            FN = ponteCabo.Split("_")(1).Replace("N", "").Trim
                                            If IsNumeric(FA) Then F1 = CDbl(FA) * Ponteirta
                                            If IsNumeric(FN) Then F1 += CDbl(FN) * Ponteirta
                                            ArrayValor.Add(comandList & "|" & My.Settings.Ftv_CodClasCabo & "|||" & blkMyterial & "|1|FASE|" & CStr(F1) & "|" & strtypeCab & "|0")
                                        Else
                                            ' Otherwise the text is read as phase, neutral and
                                            ' earth counts separated by underscores. "F2_N1_T1"
                                            ' with 10 gives FASE 20, NEUTRO 10 and TERRA 10.
                                            FA = ponteCabo.Split("_")(0).Replace("F", "").Trim
                                            FB = ponteCabo.Split("_")(1).Replace("N", "").Trim
                                            FC = ponteCabo.Split("_")(2).Replace("T", "").Trim
                                            If IsNumeric(FA) Then F1 = CDbl(FA) * Ponteirta
                                            ' Only kinds with a positive quantity get a row, so
                                            ' "F2_N0_T1" yields no NEUTRO row.
                                            If F1 > 0 Then ArrayValor.Add(comandList & "|" & My.Settings.Ftv_CodClasCabo & "|||" & blkMyterial & "|1|FASE|" & CStr(F1) & "|" & strtypeCab & "|0")
                                            If IsNumeric(FB) Then F2 = CDbl(FB) * Ponteirta
                                            If F2 > 0 Then ArrayValor.Add(comandList & "|" & My.Settings.Ftv_CodClasCabo & "|||" & blkMyterial & "|1|NEUTRO|" & CStr(F2) & "|" & strtypeCab & "|0")
                                            If IsNumeric(FC) Then F3 = CDbl(FC) * Ponteirta
                                            If F3 > 0 Then ArrayValor.Add(comandList & "|" & My.Settings.Ftv_CodClasCabo & "|||" & blkMyterial & "|1|TERRA|" & CStr(F3) & "|" & strtypeCab & "|0")
                                        End If
                                    End If

                                End If
                            End If
                        End With
                    Next
                End If
            End If
            For Each val As Object In ArrayValor
                MyVar_ResultBench.Add(New TypedValue(LispDataType.Text, val))
            Next
            ' The nil marker is added only after the loop, so it never follows real rows.
            If ArrayValor.Count <= 0 Then
                MyVar_ResultBench.Add(New TypedValue(LispDataType.Nil))
            End If
            Return MyVar_ResultBench

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            LibraryError.CreateErrorGalravan(ex, "Restrição de leitura de tubulações de fotovoltaico - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0033", False, "", "suporte@fornecedor.example", Nothing)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Opens the photovoltaic material list, returning nil to LISP in every path.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_Foto")> _
    Public Function Load_ApwrLMat_Foto(ByVal rbf As ResultBuffer) As ResultBuffer

        ' Nothing runs unless the "ftv" menu check passes.
        If Not IsMenuValid("ftv") Then Return Nothing

        Dim AcadDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim taname As String = ""
        Dim ldial As APWRMAT.CDialogListaMaterial
        Dim Var_ParamListMat As Object
        ' Load_ApwrLMat_Details runs before the dialog is created.
        Load_ApwrLMat_Details(Nothing)

        ldial = New APWRMAT.CDialogListaMaterial
        ' The dialog's return value selects the follow-up step. The reference is cleared straight
        ' after the modal call returns.
        Var_ParamListMat = ldial.DoModal_Other()
        ldial = Nothing

        ' Command echo is switched off before any printing starts.
        SetCmdEcho(0)
        ' Only a dialog result of 2 prints the layout; any other result just returns.
        If Var_ParamListMat = 2 Then
            PrintLayout4_External()
        End If
        Return Nothing

    End Function

End Class
