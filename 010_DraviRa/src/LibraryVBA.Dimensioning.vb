' Links AutoLISP-callable entry points to the electrical sizing workflow in the active drawing.
' Filter_DimSoma scans tagged block references and writes per-circuit total lines to a .dat file
' for the current project and drawing. Load_ApwrSh and Load_ApwrDim then refresh panel, grouping
' and description data, show the sizing dialogs, and branch on the value each dialog returns. The
' smaller functions open single dialogs around SetCmdEcho(0)/SetCmdEcho(1), or hand back the
' shared ResultBf_Bitola buffer. Much state is shared through class fields such as frm_Loading,
' RetornoFrmImport, ValorSelecionado and ResultBf_Bitola, so the order of calls matters.
Imports System.Math
Imports Galravan.Library.Db
Imports System.Data.OleDb
Imports Galravan.Library.Agrupamento
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Windows
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class LibraryVBA

    ''' <summary>
    ''' Exposed to AutoLISP; the ResultBuffer argument is ignored and the function returns Nothing
    ''' on every path, so its only output is the .dat file.
    ''' </summary>
    <LispFunction("Filter_DimSoma")>
    Function Filter_DimSoma(ByVal Rbf As ResultBuffer) As ResultBuffer
        Try
            ' Filter of three entries: entity type INSERT, an xdata-start marker, and the
            ' registered app name, so SelectAll only returns block references carrying xdata for
            ' that app.
            Dim acRbType As TypedValue() = New TypedValue(2) {}

            acRbType(0) = New TypedValue(DxfCode.Start, "INSERT")
            acRbType(1) = New TypedValue(DxfCode.XDataStart)
            acRbType(2) = New TypedValue(DxfCode.ExtendedDataRegAppName, "APWR")
            Dim acSelectionFilter As New SelectionFilter(acRbType)

            Dim Arry As String
            ' Item_Total is declared outside the loops and is not reset per block, so it keeps the
            ' last matching value found in any block and later decides whether the file is
            ' written.
            Dim Item_Total As Object = Nothing
            Dim Arry_Total As ArrayList = New ArrayList
            Dim Dim_LocateSoma As Boolean = False
            Dim ItemLine As Object
            Dim ItemSplit As String
            Dim Item_Dimens As Object

            Dim acDoc As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim aresult As PromptSelectionResult = acDoc.SelectAll(acSelectionFilter)

            If aresult.Status = PromptStatus.OK Then
                Dim objSet As SelectionSet = aresult.Value
                Dim ThisDrawing As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Dim db1 As Database = ThisDrawing.Database
                Dim acTrans1 As Transaction = db1.TransactionManager.StartTransaction

                Using acTrans1

                    For Each acObjId As ObjectId In objSet.GetObjectIds
                        ' Every selected object is opened for write inside one transaction, which
                        ' is committed once after all blocks have been read.
                        Dim objblkref As BlockReference = acTrans1.GetObject(acObjId, OpenMode.ForWrite)

                        If objblkref.AttributeCollection Is Nothing = False Then
                            For Each item In objblkref.AttributeCollection
                                Dim objattid As ObjectId = item
                                Dim objatt As AttributeReference = TryCast(objattid.GetObject(OpenMode.ForRead, False), AttributeReference)

                                ' A block is only considered when its attribute tagged "001" holds
                                ' exactly "SOMA"; the comparison is case-sensitive here.
                                If objatt.Tag = "001" Then
                                    If CStr(objatt.TextString) = "SOMA" Then


                                        ' For xdata the first array entry is the registered app
                                        ' name, so indexes 3 and 4 below are the fourth and fifth
                                        ' xdata values.
                                        Item_Dimens = objblkref.GetXDataForApplication("APWR")
                                        ' Blocks with fewer than 10 xdata entries are skipped
                                        ' entirely, which also keeps the fixed indexes 3 and 4
                                        ' inside the array.
                                        If Item_Dimens.AsArray.Length >= 10 Then
                                            Dim Soma_Total As Object = Nothing
                                            ItemLine = CType(Item_Dimens.asarray, TypedValue())(3).Value
                                            ' Unlike the attribute check, this test lower-cases
                                            ' the stored value, so "Soma" or "SOMA" both set the
                                            ' flag.
                                            If CType(Item_Dimens.asarray, TypedValue())(4).Value.ToString.ToLower = "SOMA".ToLower Then
                                                Dim_LocateSoma = True
                                            End If
                                            ' Takes the first value from index 5 onward whose text
                                            ' contains all of the capital letters F, N and T, in
                                            ' any position; later matches are ignored.
                                            For Pos As Integer = 5 To Item_Dimens.AsArray.Length - 1
                                                Arry = CType(Item_Dimens.asarray, TypedValue())(Pos).Value.ToString
                                                If Arry.Contains("F") And Arry.Contains("N") And Arry.Contains("T") Then
                                                    Item_Total = CType(Item_Dimens.asarray, TypedValue())(Pos).Value
                                                    Soma_Total = Item_Total
                                                    Exit For
                                                End If
                                            Next

                                            ' A line is only added when this block had both the
                                            ' SOMA marker at index 4 and a matching F/N/T value.
                                            If Dim_LocateSoma = True AndAlso Soma_Total IsNot Nothing Then
                                                ' The total is cut into four two-character fields;
                                                ' for example a value "F1N2T3XY" with line "L7"
                                                ' gives "L7|SOMA|F1|N2|T3|XY". The value must have
                                                ' at least 8 characters for the substrings to
                                                ' succeed.
                                                Arry_Total.Add(ItemLine & "|SOMA|" & Item_Total.ToString.Substring(0, 2) & "|" & Item_Total.ToString.Substring(2, 2) & "|" & Item_Total.ToString.Substring(4, 2) & "|" & Item_Total.ToString.Substring(6, 2))
                                            End If
                                            ' Reset so the marker from one block cannot carry over
                                            ' to the next.
                                            Dim_LocateSoma = False

                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next

                    acTrans1.Commit()

                End Using
                acTrans1.Dispose()

                Dim FILE_NAME As Integer
                FILE_NAME = FreeFile()
                ' Path is the install folder plus the current project folder plus QUAD_CIR_ and
                ' the current drawing name, with a .dat extension.
                Dim ArqTxt1 As String = Component_Library.GetAppInstall & ReturnCurrent_Project() & "\" & "QUAD_CIR_" & ReturnCurrent_Dwg() & ".dat"
                ' Opening for Output and closing at once leaves the file empty, so when no total
                ' was found the file ends empty rather than keeping the previous run's lines.
                FileOpen(FILE_NAME, ArqTxt1, Microsoft.VisualBasic.OpenMode.Output)
                FileClose()

                If Item_Total Is Nothing = False Then
                    ' Overwrites (append = False) using the system default encoding, one collected
                    ' line per block.
                    Dim SW As StreamWriter = New StreamWriter(ArqTxt1, False, System.Text.Encoding.Default)
                    For Each ItemSplit In Arry_Total
                        SW.WriteLine(ItemSplit)
                    Next
                    SW.Close()
                End If

                Return Nothing
            Else
                Return Nothing

            End If
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and logged; any other exception type
            ' propagates to the caller.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                                          mVar_NameClass, "Filter_DimSoma", False, "", "suporte@vendor.example", Nothing)
            Return Nothing
        End Try
    End Function

    <LispFunction("Load_ApwrSh")>
    Public Function Load_ApwrSh(ByVal rBf As ResultBuffer) As ResultBuffer
        Try

            ' Like most entry points here, this one returns immediately when IsMenuValid rejects
            ' the "ele" menu.
            If IsMenuValid("ele") = False Then Return Nothing
            Dim Doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim MsgStatus As String = ""

            ' The loading form is shown modeless so the refresh steps below can run while it shows
            ' progress text.
            If frm_Loading Is Nothing Then frm_Loading = New frmLoading
            With frm_Loading
                .IDForm = "apwridim"
                .InfoText = "Calculando dados existentes no desenho. Aguarde por favor..."
                .Show()
                .Visible = True
                .Refresh()
                Try
                    ' Failures while building the totals file are swallowed so the rest of the
                    ' load still runs.
                    Filter_DimSoma(Nothing)
                Catch ex As Autodesk.AutoCAD.Runtime.Exception

                End Try
            End With

            Load_ApwrIDimQdc(Nothing)
            System.Windows.Forms.Application.DoEvents()
            ' The shared connection is closed and set to Nothing before ValidateConnection("all")
            ' runs, so the later grouping and description queries do not go through the old
            ' connection object.
            Component_Library.ConnApower.Close()
            Component_Library.ConnApower = Nothing
            Component_Library.ValidateConnection("all")

            With frm_Loading
                .IDForm = "apwridim"
                .InfoText += vbNewLine & "Carrengando informações de descrições. Aguarde por favor..."
                .InfoText += vbNewLine & "Carrengando informações de agrupamentos de circuitos. Aguarde por favor..."
                .Visible = True
                .Refresh()
            End With

            ' Grouping, circuit length and description loads share one Try; an AutoCAD exception
            ' in an earlier step skips the later ones, and a message is written to the command
            ' line without stopping the workflow.
            Try
                Dim LibraryTubulacao As LibraryTubulacao = New LibraryTubulacao

                LibraryTubulacao.APWR_Dimens_GetAgrupCircuito()
                LibraryTubulacao.APWR_Dimens_GetLengthCircuito()
                LibraryTubulacao = Nothing
                Filter_DescriptionObject(Nothing)
            Catch ex As Autodesk.AutoCAD.Runtime.Exception
                Dim Ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
                Ed.WriteMessage(vbNewLine & "Restrição ao carregar os agrupamentos de circuitos e descrições de simbologia - " & ex.Message & vbNewLine)
            End Try

            ' The modeless progress form is disposed before a second instance is shown modally
            ' with a different IDForm.
            If frm_Loading Is Nothing = False Then
                frm_Loading.Dispose()
                frm_Loading = Nothing
            End If

            ' Cleared before the modal form so only code run during that form can set it again.
            RetornoFrmImport = False
            If frm_Loading Is Nothing Then frm_Loading = New frmLoading
            With frm_Loading
                .IDForm = "apwrdim"
                .InfoText = "Carregando dados iniciais do dimensionamento. Aguarde por favor..."
                .ShowDialog()
                .Dispose()
                frm_Loading = Nothing
            End With
            System.Windows.Forms.Application.DoEvents()

            Dim clsidCdialogVBA As New Guid("DCF14F51-3285-4D2B-A2D4-0F13815EBB36")
            ' The dialog object is created through COM from its CLSID; its
            ' Load_ApwrDimensionamento result becomes ExecImport, which selects the branch at the
            ' end.
            Dim cdaVba As APWRVBA2018.cDialogVBA = CType(Activator.CreateInstance(System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(clsidCdialogVBA)), APWRVBA2018.cDialogVBA)
            Dim ExecImport = cdaVba.Load_ApwrDimensionamento
            cdaVba = Nothing

            ' The conductor exchange file is deleted only after Update_CondutorDwg reports
            ' success, so a failed update leaves it in place for the next run.
            If My.Computer.FileSystem.FileExists(Component_Library.GetAppInstall & My.Settings.File_Condutor) = True Then
                If CBool(Update_CondutorDwg(Component_Library.GetAppInstall & My.Settings.File_Condutor)) Then
                    My.Computer.FileSystem.DeleteFile(Component_Library.GetAppInstall & My.Settings.File_Condutor)
                End If
            End If
            ResultBf_Default = Nothing

            System.Windows.Forms.Application.DoEvents()
            ' ChamadaBitola in the app ini decides whether to offer a cable size update; a blank
            ' value is treated as "0", so the question is only asked when the value is exactly
            ' "1".
            Dim DefaultVal = CStr(Galravan_GetCfg("DimenQuadro", "ChamadaBitola", Component_Library.GetAppInstall & My.Settings.File_IniApp))
            If DefaultVal = "" Then DefaultVal = "0"

            If DefaultVal = "1" Then
                If MsgBox("Deseja atualizar a bitola dos cabos do desenho ?", MsgBoxStyle.YesNo, "Atualizar") = MsgBoxResult.Yes Then Load_ApwrBit(Nothing)
            End If

            SetCmdEcho(0)

            ' ExecImport 10 opens the print form in "memorial" mode and 2 in "dwg" mode; any other
            ' value falls through to the default size-update step.
            Select Case ExecImport
                Case 10
                    frm_PrintQuad = Nothing
                    frm_PrintQuad = New frmPrintQuad
                    frm_PrintQuad.IdForm = "memorial"
                    frm_PrintQuad.Show()
                    ' After Show the form is disposed again if ValorSelecionado is still Nothing;
                    ' ValorSelecionado is then cleared either way, so the next run starts without
                    ' a selection.
                    If ValorSelecionado Is Nothing Then
                        frm_PrintQuad.Dispose()
                        frm_PrintQuad = Nothing
                    End If
                    ValorSelecionado = Nothing
                Case 2
                    frm_PrintQuad = Nothing
                    frm_PrintQuad = New frmPrintQuad
                    frm_PrintQuad.IdForm = "dwg"
                    frm_PrintQuad.Show()
                    If ValorSelecionado Is Nothing Then
                        frm_PrintQuad.Dispose()
                        frm_PrintQuad = Nothing
                    End If
                    ValorSelecionado = Nothing
                Case Else
                    ' This setting is read from the Diretorio path, not the install path used
                    ' above. A blank value is replaced by "T" and written back, so first use
                    ' behaves as if "T" were set.
                    Dim NameField As String = CStr(Galravan_GetCfg("DimenQuadro", "DimenQuadro_Bitola", Diretorio & My.Settings.File_IniApp))
                    If NameField = "" Then
                        NameField = "T"
                        Galravan_SetCfg("DimenQuadro", "DimenQuadro_Bitola", NameField, (Diretorio & My.Settings.File_IniApp))
                    End If
                    If NameField = "T" Then
                        MsgStatus = "APWR_ACIR" & vbCr
                        ' The APWR_ACIR command is queued on the active document rather than run
                        ' inline, so it executes after this function has returned.
                        Doc.SendStringToExecute(MsgStatus, True, False, False)
                    End If
            End Select
            ' Returns whatever ResultBf_Bitola currently holds; this function sets
            ' ResultBf_Default to Nothing but does not assign ResultBf_Bitola.
            Return ResultBf_Bitola
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            If frm_Loading Is Nothing = False Then
                frm_Loading.Dispose()
                frm_Loading = Nothing
            End If

            If LibraryError Is Nothing = True Then LibraryError = New LibraryError

            ' An error message mentioning FM20 gets an extra message box before the common error
            ' log call.
            If ex.Message.Contains("FM20") Then
                MsgBox("Problema do FM20 - ", MsgBoxStyle.Information, "Configuração do sistema")
            End If
            LibraryError.CreateErrorGalravan(Err, "Error updating values in dimens - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                                         mVar_NameClass, "", False, "", "suporte@vendor.example", Nothing)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The return type is undeclared (Object) and holds True or False; callers convert it with
    ''' CBool.
    ''' </summary>
    Public Function Update_CondutorDwg(ByVal FileCondutor As String)
        Try
            Dim strm As StreamReader = New StreamReader(FileCondutor, System.Text.Encoding.Default)
            Dim Arry As String = ""
            Dim ArrayTemp As ArrayList = New ArrayList
            Dim Contador As Integer = 0
            Dim Circuitos As String = ""
            Dim Potencia As String = ""
            Dim Potencia_Id As String = ""

            While strm.Peek <> -1
                Arry = strm.ReadLine()
                If Arry.Trim <> "" Then
                    ' Keeps only non-blank lines with at least four pipe-separated fields; "a|b|c"
                    ' (3 fields) is dropped and "a|b|c|d" is kept.
                    If Arry.Split("|"c).Length >= 4 Then ArrayTemp.Add(Arry)
                End If
            End While

            strm.Close()
            strm = Nothing
            ' Filter_Circuito is only called when at least one line qualified, yet the function
            ' still returns True for an empty file, so the caller deletes it as processed.
            If ArrayTemp.Count > 0 Then Filter_Circuito(ArrayTemp)

            Return True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' False only for AutoCAD runtime exceptions; other exception types are not caught
            ' here.
            Return False

        End Try
    End Function

    <LispFunction("Load_ApwrDimensDescription")>
    Public Function Load_ApwrDimensDescription(ByVal Rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("ele") = False Then Return Nothing
        ' Command echo is turned off for the modal dialog and turned back on once it closes.
        SetCmdEcho(0)
        frm_DimensDescription = New frmDimensDescription
        With frm_DimensDescription
            .ShowDialog()
        End With
        frm_DimensDescription = Nothing
        SetCmdEcho(1)
        Return Nothing
    End Function

    <LispFunction("Load_ApwrBit")>
    Public Function Load_ApwrBit(ByVal Rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("ele") = False Then Return Nothing
        SetCmdEcho(0)
        frm_UpdateBitola = New frmUpdateBitola
        With frm_UpdateBitola
            .ShowDialog()
        End With
        frm_UpdateBitola = Nothing
        SetCmdEcho(1)
        Return Nothing
    End Function

    <LispFunction("Load_UpdateBitola")>
    Public Function Load_UpdateBitola(ByVal Rbf As ResultBuffer) As ResultBuffer

        If IsMenuValid("ele") = False Then Return Nothing
        ' Hands the shared bitola buffer back to Lisp; it stays Nothing until the panel sizing has
        ' filled it, in which case the user gets a message and Nothing is returned.
        If ResultBf_Bitola Is Nothing = True Then
            MsgBox("Os dados de seções não foram calculados. Verifique se o dimensionamento de quadros foi calculado !", vbOKOnly Or vbInformation, "Calcular dados")
            Return Nothing
        Else
            Return ResultBf_Bitola
        End If
    End Function

    <LispFunction("Load_ApwrDim")>
    Public Function Load_ApwrDim(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then Return Nothing
        Dim Doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim MsgStatus As String = ""
        Try
            ' Same pre-load as Load_ApwrSh, without the progress form, connection reset or
            ' grouping loads.
            Filter_DimSoma(Nothing)
        Catch ex As Autodesk.AutoCAD.Runtime.Exception

        End Try

        Load_ApwrIDimQdc(Nothing)
        Filter_DescriptionObject(Nothing)

        ' The import dialog must set RetornoFrmImport to True during ShowDialog, otherwise the
        ' function stops at the check below.
        RetornoFrmImport = False
        If frm_Import Is Nothing Then frm_Import = New frmImport
        frm_Import.Timer1.Enabled = True
        frm_Import.pnlDimens.Visible = True
        frm_Import.pnlDimens.Refresh()
        frm_Import.ShowDialog()
        frm_Import = Nothing
        System.Windows.Forms.Application.DoEvents()

        If RetornoFrmImport = False Then Return Nothing

        Dim cCdialog As APWRIDIM.CDialogIDIM = New APWRIDIM.CDialogIDIM
        Dim ExecImport = cCdialog.DoModal
        cCdialog = Nothing

        Dim DefaultVal = CStr(Galravan_GetCfg("DimenQuadro", "ChamadaBitola", Component_Library.GetAppInstall & My.Settings.File_IniApp))
        If DefaultVal = "" Then DefaultVal = "0"

        If DefaultVal = "1" Then
            If MsgBox("Deseja atualizar a bitola dos cabos do desenho ?", MsgBoxStyle.YesNo, "Atualizar") = MsgBoxResult.Yes Then
                SetCmdEcho(0)
                ' Sent as a Lisp expression and queued, so the echo changes around it happen
                ' before the command actually runs.
                Doc.SendStringToExecute("(APWR_ACIR)" & vbCr, False, False, False)
                SetCmdEcho(1)
            End If
        End If

        SetCmdEcho(0)

        ' Return value 2 from the dialog triggers generation of the RTF print layout.
        If ExecImport = 2 Then
            Dim LibraryTable As LibraryTable = New LibraryTable
            LibraryTable.SetFileRTF_PrintLayout4(Nothing)
            LibraryTable = Nothing
        End If
        Return Nothing

    End Function

    <LispFunction("Load_ApwrCfg")>
    Public Function Load_ApwrCfg(ByVal rBf As ResultBuffer) As ResultBuffer
        Dim cApw_Cfg As EVTEMEX.CDialogApwrCfg = New EVTEMEX.CDialogApwrCfg()
        ' Passes the running AutoCAD application COM object to the configuration dialog and
        ' ignores its result.
        cApw_Cfg.DoModal(True, Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication, Nothing)
        cApw_Cfg = Nothing
        Return Nothing
    End Function

    <LispFunction("Load_ApwrDem")>
    Public Function Load_ApwrDem(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then Return Nothing
        Dim Doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim cCdialog As APWRDEM.CDialogCalculoDemanda = New APWRDEM.CDialogCalculoDemanda
        Dim ExecImport = cCdialog.DoModal()
        cCdialog = Nothing

        ' Return value 2 queues the printlayout1 command; echo is switched off for it and not
        ' restored here.
        If ExecImport = 2 Then
            SetCmdEcho(0)
            Doc.SendStringToExecute("printlayout1" & vbCr, False, False, False)
        End If
        Return Nothing
    End Function

    <LispFunction("Load_ApwrIPot")>
    Public Function Load_ApwrIPot(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then Return Nothing
        Dim cCdialog As APWRIPOT.cDialogIPot = New APWRIPOT.cDialogIPot
        Dim ExecImport = cCdialog.DoModal()
        ' Same rule as in Load_ApwrDim: return value 2 builds the RTF print layout.
        If ExecImport = 2 Then
            Dim LibraryTable As LibraryTable = New LibraryTable
            LibraryTable.SetFileRTF_PrintLayout4(Nothing)
            LibraryTable = Nothing
        End If
        cCdialog = Nothing
        Return Nothing
    End Function


End Class
