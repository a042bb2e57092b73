' Builds the material-list data for the active drawing and opens the material-list dialog in
' several variants, each exposed as an AutoLISP function. Load_ApwrLMat_Details first clears the
' AeleLMtsC rows for the current project and drawing. It then walks drawing objects that carry
' detail extended data and reads component codes and quantities from the records those data name.
' It writes one row per component code to both an in-memory table and the database, adding
' repeated codes together. The other functions check a menu permission and run the details pass,
' Load_ApwrLMat_Indicacao or both. They then show the dialog and call PrintLayout4_External when
' it returns 2.
Imports Galravan.CadSolution
Imports Galravan.Library.Cad
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Partial Public Class LibraryVBA

#Region "LISPs Tabelas"

    ''' <summary>
    ''' Returns Nothing on every path; its effect is the AeleLMtsC rows it writes. The delete runs
    ''' before any object is read, so an early return, or an AutoCAD error after it, leaves the
    ''' drawing with no rows rather than stale ones.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_Details")>
    Public Function Load_ApwrLMat_Details(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim LibrarySymbol As New LibrarySymbol
        Dim LibraryCad As New LibraryCad
        Dim LibraryRegister As New LibraryRegister
        Dim TheResult As ResultBuffer
        Dim Command_Full As String = ""

        Dim TheCmd As New System.Data.OleDb.OleDbCommand
        Dim Comprimento As Double = 0.0
        Dim Layout As String = ""
        Dim Qtd_Codigo As String = ""
        Dim NameProj As String
        Dim NameDWG As String = ""
        Dim NameDWG_Ident As String
        Dim Element_Id As String = ""
        Dim Element_Path As String = ""
        Dim Qtd_CodInsu As Double = 0.0
        Dim Quadro As String = ""
        Dim Linha As Integer = 0
        Dim fForm As New frmLoading
        Dim Coeficiente As Double
        Dim Command_double As String
        Dim Command_string As String
        Dim Line_ As Integer


        NameDWG = LibraryRegister.GetNameDWG_Tactual()
        NameProj = LibraryRegister.GetNameProject_Tactual()
        ' Diretorio is filled from the install path only when empty and is then reused by later
        ' calls; both configuration paths below are built by concatenating onto it.
        If Diretorio = "" Then
            Diretorio = Component_Library.GetAppInstall()
        End If

        NameDWG_Ident = NameDWG
        Command_string = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & My.Settings.File_Dratevio)
        ' mVar_NameDgwTactual is reloaded only when it is Nothing or empty, so a value from an
        ' earlier call is kept. It names the per-drawing folder and .cfg file and is also the
        ' Field2 key of every row written below.
        If mVar_NameDgwTactual Is Nothing Then mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.Settings.File_Dratevio)
        If mVar_NameDgwTactual = "" Then mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.Settings.File_Dratevio)

        Coeficiente = 1.0
        Command_double = ""
        Try

            ' Prefixing "0" lets an empty COEF parse as 0, which the next check turns into 1.0; a
            ' value such as 2.5 becomes "02.5" and still parses as 2.5. Parse uses the current
            ' culture, and text that fails to parse raises an exception the Catch below does not
            ' handle.
            Coeficiente = Double.Parse("0" & Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "COEF", Diretorio & mVar_NameDgwTactual & "\" & mVar_NameDgwTactual & ".cfg").ToString())
            Command_double = Galravan_GetCfg("QUANTITATIVO DE MATERIAIS", "SELECAOQUADRO", Diretorio & mVar_NameDgwTactual & "\" & mVar_NameDgwTactual & ".cfg").ToString().Trim()

            ' A zero coefficient, including the empty case above, falls back to 1.0 so quantities
            ' are not multiplied to zero.
            If Coeficiente <= 0 Then Coeficiente = 1.0

            ' The loading form is shown non-modally and refreshed so it paints before the long
            ' loop; it is closed after the commit and, if still open, again in Finally.
            With fForm

                .TituloForm = "Lista de materiais... procurando detalhes...."
                .InfoText = "Aguarde enquanto o sistema calcula as informações relacionadas aos detalhes de objetos. Este procedimento pode demorar alguns segundos..."
                .IDForm = "lmat"
                .Show()
                .Visible = True
                .Refresh()

            End With

            If TheCmd Is Nothing Then
                TheCmd = New System.Data.OleDb.OleDbCommand
            End If

            With TheCmd
                .Connection = Component_Library.ConnApower
                .CommandType = CommandType.Text

                ' Existing rows for this project id and drawing name are removed first, so each
                ' run rebuilds them. The project id is concatenated into the SQL, while the
                ' drawing name goes through the positional parameter.
                .CommandText = "Delete From AeleLMtsC Where Id_Proj = " & Component_Library.Id_Tactual & " And Field2 = ?"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", If(mVar_NameDgwTactual, ""))
                .ExecuteNonQuery()

            End With
            If Not Rbf Is Nothing Then
                Quadro = Rbf.AsArray(0).Value
            End If
            Dim TheEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            TheEditor.WriteMessage("Aguarde enquanto o sistema faz o cálculo dos detalhamentos da lista de materiais...")

            With LibrarySymbol
                Dim Count_Ele As Integer = 0
                Dim Count_Ele2 As Integer = 0

                Dim TheObjectId() As ObjectId
                Dim TheObjectId_Ins() As ObjectId
                Dim TheObjectId_Full() As ObjectId

                ' Two selections are merged into one array: objects found through the detail group
                ' lookup, and block references (INSERT) carrying the detail extended data.
                TheObjectId_Full = .SelectObject_SelectWithXData_Group(My.Settings.XDataName_DetailFull)
                TheObjectId_Ins = .SelectObject_SelectWithXData(My.Settings.XDataName_DetailFull, "xdata", "INSERT")
                If TheObjectId_Full Is Nothing = False Then Count_Ele = TheObjectId_Full.Count
                If TheObjectId_Ins Is Nothing = False Then Count_Ele = Count_Ele + TheObjectId_Ins.Count()

                ' ReDim takes an upper bound, so the array gets Count_Ele + 1 slots and the last
                ' stays a null ObjectId, the "(0)" entry skipped in the loop. With both selections
                ' empty the array still has that one slot, so the checks below do not return and
                ' the loop finds nothing to do.
                ReDim TheObjectId(Count_Ele)
                If TheObjectId_Full Is Nothing = False Then

                    For Each Element In TheObjectId_Full

                        TheObjectId(Count_Ele2) = Element

                        Count_Ele2 = Count_Ele2 + 1

                    Next

                End If
                If TheObjectId_Ins Is Nothing = False Then

                    For Each Element In TheObjectId_Ins

                        TheObjectId(Count_Ele2) = Element

                        Count_Ele2 = Count_Ele2 + 1

                    Next

                End If

                If TheObjectId Is Nothing = True Then
                    Return Nothing
                Else
                    If TheObjectId.Count <= 0 Then
                        Return Nothing
                    End If
                End If

                If TheObjectId Is Nothing Then
                    Return Nothing
                End If


                ' The transaction only reads the drawing and is committed after the loop; the
                ' database writes go through TheCmd for each detail record and are not part of it.
                Using TrxManager As Autodesk.AutoCAD.DatabaseServices.Transaction = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction()
                Dim TheObj As Autodesk.AutoCAD.DatabaseServices.DBObject
                Dim Area_double As Object = ""
                Dim Width_ As Double = 0.0
                Dim Height_ As Double = 0.0
                Dim Comp_Double As Double = 1.0
                Dim Area_Total As Decimal = 0.0
                Dim Qtd_Ele As Double = 1
                Dim InsertTypeCalc As Decimal = 0.001
                InsertTypeCalc = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("UserR2")
                Dim Qtd_Total As Decimal = 0.0


                ' DtCalcLMat mirrors what this run has written to AeleLMtsC. Because the delete
                ' above used the same project and drawing keys, a code absent from it is also
                ' absent from the database, which is what lets the branch below choose INSERT or
                ' UPDATE.
                Dim DtCalcLMat As DataTable = LibraryCad.CreateDataTable("listamaterial_detalhes")


                For Each Eleme In TheObjectId

                    If Not Eleme.ToString() = "(0)" Then
                        TheResult = New ResultBuffer
                        TheObj = TrxManager.GetObject(Eleme, OpenMode.ForRead)
                        Element_Id = ""
                        ' The element id is the third item of the Power extended data; when that
                        ' record is missing or shorter, the id stays empty and rows are still
                        ' written with it.
                        TheResult = TheObj.GetXDataForApplication(My.Settings.XDataName_Power)

                        If TheResult Is Nothing = False Then
                            If TheResult.AsArray().Count > 2 Then
                                Element_Id = TheResult.AsArray(2).Value.ToString()
                            End If
                        End If

                        ' Objects without the detail-full record are skipped.
                        Dim TheXDataDetailFull As Object = TheObj.GetXDataForApplication(My.Settings.XDataName_DetailFull)
                        If TheXDataDetailFull Is Nothing Then Continue For

                        'Esta variável aqui é importante!
                        Dim TheDataBufferList As New ArrayList()

                        ' The non-blank text items (type code 1000) of the detail-full record are
                        ' not quantities themselves but names of further extended-data
                        ' applications on the same object, one per detail.
                        For Each Xd In TheXDataDetailFull.AsArray()

                            If CType(Xd, TypedValue).TypeCode = 1000 Then

                                If Not CType(Xd, TypedValue).Value.ToString.Trim = "" Then

                                    TheDataBufferList.Add(CType(Xd, TypedValue).Value.ToString.Trim)

                                End If

                            End If

                        Next

                        ' An object whose detail-full record holds no non-blank text contributes
                        ' nothing.
                        If TheDataBufferList.Count <= 0 Then Continue For

                        For Each Xd_String In TheDataBufferList

                            ' A named record that is absent from the object is passed over without
                            ' error.
                            Dim TheXDataDetailDetail = TheObj.GetXDataForApplication(Xd_String)
                            Dim Compr_Code As String = ""

                            If Not TheXDataDetailDetail Is Nothing Then
                                Using TheData = TheXDataDetailDetail

                                    ' Each detail record is read by position: item 1 path, 2
                                    ' component code, 3 quantity, 4 area. A record with fewer than
                                    ' five items throws here, and the quantity text is converted
                                    ' to Double implicitly in the current culture.
                                    Area_double = TheXDataDetailDetail.AsArray(4).Value.ToString()
                                    Compr_Code = TheXDataDetailDetail.AsArray(2).Value.ToString()
                                    Element_Path = TheXDataDetailDetail.AsArray(1).Value.ToString()
                                    Qtd_Ele = TheXDataDetailDetail.AsArray(3).Value.ToString()
                                    Qtd_Total = 0.0

                                    Dim Command_Params As String()

                                    With DtCalcLMat
                                        ' The lookup matches code, project and drawing; single
                                        ' quotes are doubled so a code containing an apostrophe
                                        ' stays a valid DataTable filter expression.
                                        Dim DcRmt As DataRow() = .Select("CODCOMP = '" & Compr_Code.Replace("'", "''") & "' and ID_PROJ = '" & Component_Library.Id_Tactual & "' And Field2 = '" & If(mVar_NameDgwTactual, "").Replace("'", "''") & "'")

                                        If DcRmt.Length > 0 Then
                                            ' The stored quantity and this detail's quantity,
                                            ' times the coefficient, are summed, for example 4 + 3
                                            ' = 7 with coefficient 1. The sum goes to both the
                                            ' database and the table row, so the next match adds
                                            ' to 7.
                                            Qtd_Ele = Qtd_Ele * Coeficiente + DcRmt(0)("QTDOBJ")

                                            ' The quantity is formatted with the invariant culture
                                            ' so the SQL literal uses a dot as decimal separator.
                                            ' Code and drawing name fill the two ? placeholders in
                                            ' that order, since OleDb binds parameters by
                                            ' position.
                                            Command_Full = "UPDATE AeleLMtsC Set QTDOBJ = " & Qtd_Ele.ToString(System.Globalization.CultureInfo.InvariantCulture) & " Where ID_PROJ = " & Component_Library.Id_Tactual & " And CODCOMP = ? AND FIELD2 = ?"
                                            Command_Params = New String() {Compr_Code, mVar_NameDgwTactual}

                                            DcRmt(0).BeginEdit()
                                            ' The sum is written by column position 3, while the
                                            ' lookup above reads QTDOBJ by name, so the running
                                            ' total carries over only if position 3 is QTDOBJ in
                                            ' the table CreateDataTable returns.
                                            DcRmt(0)(3) = Qtd_Ele
                                            DcRmt(0).EndEdit()

                                        Else

                                            ' On a code's first sighting the row stores the scaled
                                            ' quantity, for example quantity 3 with coefficient 2
                                            ' gives 6, and the same 6 goes into the INSERT.
                                            Dim TheDataRowSymbol As DataRow = DtCalcLMat.NewRow
                                            TheDataRowSymbol("CODELE") = Element_Id
                                            TheDataRowSymbol("CODCOMP") = Compr_Code
                                            TheDataRowSymbol("QTDOBJ") = Qtd_Ele * Coeficiente
                                            TheDataRowSymbol("DESOBJ") = ""
                                            TheDataRowSymbol("DESNOTA") = ""
                                            TheDataRowSymbol("FIELD1") = ""
                                            TheDataRowSymbol("FIELD2") = mVar_NameDgwTactual
                                            TheDataRowSymbol("DES_HANDLE") = ""
                                            TheDataRowSymbol("ID_PROJ") = Component_Library.Id_Tactual
                                            TheDataRowSymbol("CODINSU") = ""
                                            DtCalcLMat.Rows.Add(TheDataRowSymbol)

                                            ' The VALUES list is positional and follows the row
                                            ' above: element id, code, quantity, three blanks,
                                            ' drawing name, blank, project id, blank. The three ?
                                            ' take Element_Id, Compr_Code and mVar_NameDgwTactual
                                            ' in that order.
                                            Command_Full = "Insert Into AeleLMtsC Values (?, ?," & (Qtd_Ele * Coeficiente).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'','','', ?, '', " & Component_Library.Id_Tactual & ", '')"
                                            Command_Params = New String() {Element_Id, Compr_Code, mVar_NameDgwTactual}

                                        End If

                                        If TheCmd Is Nothing Then
                                            TheCmd = New System.Data.OleDb.OleDbCommand
                                        End If

                                        With TheCmd
                                            .CommandType = CommandType.Text
                                            .Connection = Component_Library.ConnApower

                                            .CommandText = Command_Full
                                            .Parameters.Clear()
                                            ' Nothing entries become empty strings so every
                                            ' placeholder receives a value.
                                            For Each Command_Param In Command_Params
                                                .Parameters.AddWithValue("?", If(Command_Param, ""))
                                            Next
                                            ' Each statement runs at once, one round trip per
                                            ' detail record; Linha adds up the affected row
                                            ' counts.
                                            Line_ = .ExecuteNonQuery()

                                            Linha = Linha + Line_
                                        End With

                                    End With

                                End Using
                            End If

                        Next

                    End If

                Next

                TrxManager.Commit()
                TheEditor.WriteMessage("Dados carregados...")

                If fForm Is Nothing = False Then

                    fForm.Visible = False
                    fForm.Dispose()
                    fForm = Nothing

                End If

                End Using

            End With
            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Atenção - O cálculo de indicações de tubulações encontrou uma inconsistência no desenho - " & ex.Message, MsgBoxStyle.Information, "Atenção - Indicações")
            Return Nothing
        Finally

            ' Finally also runs after the early empty-selection returns inside Try, so the loading
            ' form is disposed on those paths as well; the Nothing check skips it when the normal
            ' path already did.
            LibraryCad = Nothing
            LibrarySymbol = Nothing
            LibraryRegister = Nothing

            If fForm Is Nothing = False Then

                fForm.Visible = False
                fForm.Dispose()
                fForm = Nothing

            End If


        End Try


    End Function

    ''' <summary>
    ''' Full variant gated on "ele": it runs the indication pass, then the details pass, then
    ''' ACAD_ApwrLMat_Retorno, then a modal loading dialog with its timer enabled, and finally the
    ''' material-list dialog through DoModal.
    ''' </summary>
    <LispFunction("Load_ApwrLMat")>
    Public Function Load_ApwrLMat(ByVal rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("ele") = False Then Return Nothing

        ' The indication pass gets Nothing here, unlike the SEC and NET variants, which pass a
        ' one-item text filter.
        Load_ApwrLMat_Indicacao(Nothing)
        Load_ApwrLMat_Details(Nothing)

        Dim TheSymbol As New LibrarySymbol

        TheSymbol.ACAD_ApwrLMat_Retorno()

        TheSymbol = Nothing


        ' frm_Loading is a field: it is created if absent, shown modally and then cleared, so the
        ' next call builds a fresh one.
        If frm_Loading Is Nothing Then

            frm_Loading = New frmLoading

        End If

        With frm_Loading
            .TituloForm = "Lista de materiais..."
            .InfoText = "Aguarde enquanto o sistema calcula as informações relacionadas aos detalhes de objetos e da lista de material. Este procedimento pode demorar alguns segundos..."
            .IDForm = "lmat"
            .Timer1.Enabled = True
            .ShowDialog()
        End With
        frm_Loading = Nothing

        Dim frm As New APWRMAT.CDialogListaMaterial
        Dim retorno = frm.DoModal()
        frm = Nothing
        System.Windows.Forms.Application.DoEvents()
        'Aqui ao fechar o form, precisa chamar a função que insere a impressão como layout externo.
        SetCmdEcho(0)

        ' A dialog result of 2 is the only value that triggers PrintLayout4_External, which runs
        ' after command echo is switched off.
        If retorno = 2 Then
            PrintLayout4_External()
        End If


        Dim TheVBALibrary As New LibraryMemory
        TheVBALibrary = Nothing

        Return Nothing

    End Function


    ''' <summary>
    ''' Variant gated on "spda": it runs only the details pass and opens the dialog through
    ''' DoModal_Other.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_Par")>
    Public Function Load_ApwrLMat_Par(ByVal rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("spda") = False Then Return Nothing

        Dim AcadDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim NameNewLayout As String = ""
        Load_ApwrLMat_Details(Nothing)

        Dim frm As New APWRMAT.CDialogListaMaterial
        Dim retorno = frm.DoModal_Other()
        frm = Nothing
        'Aqui ao fechar o form, precisa chamar a função que insere a impressão como layout externo.
        SetCmdEcho(0)

        If retorno = 2 Then
            PrintLayout4_External()
        End If

        Return Nothing

    End Function



    ''' <summary>
    ''' Variant gated on "seg": it runs no details pass, only the indication pass filtered by "SEC".
    ''' </summary>
    <LispFunction("Load_ApwrLMat_Sec")>
    Public Function Load_ApwrLMat_Sec(ByVal rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("seg") = False Then Return Nothing

        Dim AcadDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim NameNewLayout As String = ""

        ' The filter is a one-item ResultBuffer holding a text value, the same shape
        ' Load_ApwrLMat_Net builds with "NET".
        Dim TheFilterList = New ResultBuffer()

        With TheFilterList
            .Add(New TypedValue(LispDataType.Text, "SEC"))
        End With

        Load_ApwrLMat_Indicacao(TheFilterList)
        ' DoEvents lets pending window messages process before the dialog opens.
        System.Windows.Forms.Application.DoEvents()

        TheFilterList = Nothing


        Dim frm As New APWRMAT.CDialogListaMaterial
        Dim retorno = frm.DoModal_Other()
        frm = Nothing
        'Aqui ao fechar o form, precisa chamar a função que insere a impressão como layout externo.
        SetCmdEcho(0)

        If retorno = 2 Then
            PrintLayout4_External()
        End If


        Return Nothing

    End Function


    ''' <summary>
    ''' Variant gated on "cab": the details pass runs first, then the indication pass filtered by
    ''' "NET", then DoModal_Other.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_Net")>
    Public Function Load_ApwrLMat_Net(ByVal rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("cab") = False Then Return Nothing

        Dim AcadDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim NameNewLayout As String = ""
        Load_ApwrLMat_Details(Nothing)

        Dim TheFilterList = New ResultBuffer()

        With TheFilterList
            .Add(New TypedValue(LispDataType.Text, "NET"))
        End With

        Load_ApwrLMat_Indicacao(TheFilterList)
        System.Windows.Forms.Application.DoEvents()
        TheFilterList = Nothing

        Dim frm As New APWRMAT.CDialogListaMaterial
        Dim retorno = frm.DoModal_Other()
        frm = Nothing
        'Aqui ao fechar o form, precisa chamar a função que insere a impressão como layout externo.
        SetCmdEcho(0)

        If retorno = 2 Then
            PrintLayout4_External()
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Variant gated on "auto": the same flow as Load_ApwrLMat_Par apart from the permission key.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_Auto")>
    Public Function Load_ApwrLMat_Auto(ByVal rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("auto") = False Then Return Nothing

        Dim AcadDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim NameNewLayout As String = ""
        Load_ApwrLMat_Details(Nothing)

        Dim frm As New APWRMAT.CDialogListaMaterial
        Dim retorno = frm.DoModal_Other()
        frm = Nothing
        'Aqui ao fechar o form, precisa chamar a função que insere a impressão como layout externo.
        SetCmdEcho(0)

        If retorno = 2 Then
            PrintLayout4_External()
        End If

        Return Nothing

    End Function

#End Region

End Class
