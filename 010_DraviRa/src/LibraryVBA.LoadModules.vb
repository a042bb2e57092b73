' Exposes AutoLISP functions, plus one AutoCAD command, that open the program's dialogs and
' modules from inside AutoCAD, grouped by discipline menu. Most entry points first call
' IsMenuValid with a menu code. That asks LibraryRegister whether the installed version includes
' the module and shows an error box if it doesn't; the entry point then returns Nothing without
' opening anything. Dialogs are shown modally, and their results come back through DoModal return
' codes or through class fields (frm_* forms, RetornoBoolean, mVar_* values) that other code of
' the class sets. Some modules are created from a COM class ID, with Is64Bit choosing between two
' implementations, while RestoreApoli turns a per-drawing text file of handle pairs into extended
' data on entities.
Imports System
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.GraphicsInterface
Imports System.Drawing
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports System.Text
Imports System.EventArgs
Imports System.Object
Imports System.IO
Imports System.AppDomain
Imports System.Windows.Forms
Imports Galravan.CadSolution.Table
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Collections

Partial Public Class LibraryVBA


#Region "DPS"
    ''' <summary>
    ''' Shows the TORROTIX dialog and acts on its return code. Code 2 runs ValidateUsers and then
    ''' rebuilds the print layout RTF through LibraryTable. Code 15 copies settings from the
    ''' drawing's .cfg file into system variables and queues the insertarea_prot LISP routine. Any
    ''' other code does nothing, and LISP always gets Nothing back.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_TorroTix")>
    Public Function Load_TorroTix(ByVal rBf As ResultBuffer) As ResultBuffer

        If IsMenuValid("spda") = False Then
            Return Nothing
        End If

        ' LibraryReference is a class field created on first use here, because the code-15 branch
        ' needs its ReturnPathApplication.
        If LibraryReference Is Nothing Then
            LibraryReference = New LibraryReference
        End If

        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim stringlisp$ = ""


        Dim objCon As New TORROTIX.CDialogtorrotix
        Dim intRetorno As Integer
        intRetorno = objCon.DoModal
        objCon = Nothing

        ' Echo is switched off before the Select runs, so it is off even when the return code
        ' matches neither case.
        SetCmdEcho(0)
        Try
            ' The code is compared as text, so the Case labels "2" and "15" match the integers 2
            ' and 15.
            Select Case intRetorno.ToString
                Case "2" 'OK
                    ValidateUsers(Nothing)
                    Dim objVBA As New LibraryTable
                    objVBA.SetFileRTF_PrintLayout1(acDoc)
                    objVBA = Nothing

                Case "15" 'Inserir calculo da area protegida
                    Dim apppath$ = LibraryReference.ReturnPathApplication
                    Dim drtactual$ = ReturnCurrent_Project()
                    Dim dwgAtual$ = ReturnCurrent_Dwg()
                    ' No separator is added between apppath and the project name, so apppath must
                    ' already end with one. For example, "C:\App\" + "P1" + "\" + "Plan" + ".cfg"
                    ' gives "C:\App\P1\Plan.cfg".
                    Dim dateconfig$ = apppath & drtactual & "\" & dwgAtual & ".cfg"

                    Dim raio$ = Galravan_GetCfg("CALCULO ADICIONAL", "RAIO", dateconfig)

                    Dim users5$ = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", dateconfig)
                    With acDoc
                        ' The radius and unit reach the LISP routine only through USERS4 and
                        ' USERS5, so both must be set before the call is queued.
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("USERS4", raio)
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("USERS5", users5)
                        stringlisp$ = "(insertarea_prot)"
                        ' SendStringToExecute queues the expression; it runs after this function
                        ' returns, and the trailing vbCr submits it as if typed.
                        .SendStringToExecute(stringlisp & vbCr, False, False, False)
                    End With

            End Select

            acDoc = Nothing
            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and reported here; exceptions of other
            ' types go to the caller.
            LibraryError.CreateErrorGalravan(Err, "Error settings Load_TorroTix - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA013", False, "", "suporte@empresa.example", Nothing)

            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Same as the code-2 path of Load_TorroTix, for the APWRPANI dialog. Here echo is switched off
    ''' only when that code comes back.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrPani")>
    Function Load_ApwrPani(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("spda") = False Then
            Return Nothing
        End If
        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim stringlisp$ = ""

        Dim objCon As New APWRPANI.CDialogapwrpani

        Dim intRetorno = objCon.DoModal
        objCon = Nothing


        If intRetorno.ToString = "2" Then
            SetCmdEcho(0)
            ValidateUsers(Nothing)

            Dim objVBA As New LibraryTable
            objVBA.SetFileRTF_PrintLayout1(acDoc)
            objVBA = Nothing

        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the APWRPASI dialog and ignores what DoModal returns.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrPasi")>
    Function Load_ApwrPasi(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("spda") = False Then
            Return Nothing
        End If
        Dim objCon As New APWRPASI.cdialogapwrpasi
        objCon.DoModal()
        objCon = Nothing
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns LibraryRegister.ValidateVersionMenu's answer for a menu code (this class passes
    ''' "spda", "ele", "cab", "auto" or "seg"). On False it shows the critical message itself, so
    ''' callers just return without a message of their own.
    ''' </summary>
    Function IsMenuValid(ByVal MenuType As String) As Boolean
        Dim vRet As Boolean = True
        Dim LibraryRegister As New LibraryRegister
        vRet = LibraryRegister.ValidateVersionMenu(MenuType)
        If vRet = False Then
            MsgBox("O Software não está validado para o menu desejado. Verifique se sua versão está corretamente configurada ou se a versão possui o módulo desejado !", MsgBoxStyle.Critical, "Software nao válidado")
        End If
        LibraryRegister = Nothing
        Return vRet
    End Function
#End Region

#Region "CONSTRUCAO"
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_Apwrcon")>
    Function Load_Apwrcon(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        Dim objCon As New APWRCON.CDialogConcessionaria
        objCon.DoModal()
        objCon = Nothing

        Return Nothing
    End Function

    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrCSel")>
    Function Load_ApwrCSel(ByVal rBf As ResultBuffer) As ResultBuffer
        Return Nothing
    End Function
#End Region

#Region "ELETRICO"


    ''' <summary>
    ''' Restores lamp-to-device links for the current drawing, with no menu check. It reads handle
    ''' pairs from the project's .dat file and drops duplicates in a DataTable. For each pair whose
    ''' two handles both resolve to entities, it writes APOLI xdata holding the second handle onto
    ''' the first entity, then empties the file. It returns Nothing silently when the project
    ''' folder, the file or any usable pair is missing.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("RestoreApoli")>
    Function RestoreApoli(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim Prj_act$ = ""
        Try
            Dim LibraryReference = New LibraryReference
            mVar_NameProjTactual = LibraryReference.Return_TactualProject()
            Prj_act = LibraryReference.Return_TactualDrawing
            LibraryReference = Nothing
            ' Path is install folder + project + "\" + the File_Apoli setting + drawing name +
            ' ".dat". For example, "C:\App\" + "P1" + "\" + setting + "D1" + ".dat".
            Dim FilePaht_Aux$ = Component_Library.GetAppInstall & mVar_NameProjTactual & "\" & My.Settings.File_Apoli & Prj_act & ".dat"

            Dim stLinha$ = ""
            Dim Gravar As Boolean = True
            Dim LibraryRegister = New LibraryRegister

            Dim dtbRestore As New System.Data.DataTable
            ' Rows are filled by index 0 and 1 but filtered by Handle_Obj1 and Handle_Obj2, so the
            ' table from CreateTable must have those as its first two columns.
            dtbRestore = LibraryRegister.CreateTable("apoli", 20)
            With My.Computer.FileSystem
                If Not .DirectoryExists(Component_Library.GetAppInstall() & mVar_NameProjTactual) Then
                    Return Nothing
                End If
                If Not .FileExists(FilePaht_Aux) Then
                    Return Nothing
                End If

                Dim Apoli_Thom As New StreamReader(FilePaht_Aux, System.Text.Encoding.Default) 'Arquivo que contém as informações
                Try
                    While Apoli_Thom.Peek <> -1
                        Gravar = True
                        Dim HLamp$ = ""
                        Dim HDisp$ = ""
                        stLinha = Apoli_Thom.ReadLine
                        ' Each line must hold "lampHandle|deviceHandle". A line without "|" leaves
                        ' HDisp empty, so it is dropped below.
                        HLamp = stLinha.Split("|")(0).ToString
                        If stLinha.Contains("|") Then HDisp = stLinha.Split("|")(1).ToString
                        If dtbRestore.Rows.Count > 0 Then
                            ' A pair already in the table is skipped, so a file that repeats
                            ' "1A|2B" three times yields one row and one xdata write.
                            If dtbRestore.Select("Handle_Obj1 = '" & HLamp & "' And Handle_Obj2 = '" & HDisp & "'").Length > 0 Then
                                Gravar = False
                            End If
                        End If

                        ' Both handles must be non-empty, so a line such as "|2B" (empty lamp
                        ' handle) is also skipped.
                        If Gravar = True And HLamp <> "" And HDisp <> "" Then

                            Dim drwRestore As System.Data.DataRow = dtbRestore.NewRow()
                            drwRestore.Item(0) = HLamp
                            drwRestore.Item(1) = HDisp
                            dtbRestore.Rows.Add(drwRestore)

                        End If
                    End While

                Finally
                    ' The Finally block closes the reader even when a read or table operation
                    ' throws.
                    Apoli_Thom.Close()
                    Apoli_Thom = Nothing
                End Try
            End With

            ' With no usable pairs the method returns here, before the truncation below, so the
            ' file keeps its contents.
            If dtbRestore.Rows.Count <= 0 Then
                Return Nothing
            End If


            Dim LibraryCad = New LibraryCad
            For Each item As System.Data.DataRow In dtbRestore.Rows
                ' ObjectFromHandle yielding Nothing for either handle makes the row silently
                ' skipped, and no xdata is written for it.
                Dim objLamp As Entity = LibraryCad.ObjectFromHandle(item.Item(0), Nothing)
                Dim rbfXData As New ResultBuffer
                ' The buffer starts with the APOLI application name, followed by the device handle
                ' as an xdata handle value, and goes onto the lamp entity.
                rbfXData.Add(New TypedValue(CInt(DxfCode.ExtendedDataRegAppName), "APOLI"))
                If objLamp Is Nothing = False Then 'Lâmpada
                    Dim objDisp As Entity = LibraryCad.ObjectFromHandle(item.Item(1), Nothing)
                    If objDisp Is Nothing = False Then
                        rbfXData.Add(New TypedValue(CInt(DxfCode.ExtendedDataHandle), item.Item(1)))
                        LibraryCad.SetXData(objLamp.ObjectId, mVar_AdsAppApoli, rbfXData, True, Nothing)
                    End If
                End If
            Next
            LibraryCad = Nothing
            ' FileMode.Truncate cuts the file to zero length, so each pair is applied once. This
            ' also drops pairs that did not resolve above.
            Dim FOptions As New FileStream(FilePaht_Aux, System.IO.FileMode.Truncate)
            FOptions.Close()
            FOptions = Nothing
            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "RestoreApoli", True, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Registered as an AutoCAD command rather than a LISP function. It shows the scale dialog
    ''' modally with no menu check.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("AlteraEscala")>
    Sub AlteraEscala()
        Dim objAlteraEscala As New frmTipoEscala
        With objAlteraEscala
            .ShowDialog()
        End With
        objAlteraEscala = Nothing
    End Sub

    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrIes")>
    Function Load_ApwrIes(ByVal Rbf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        ' frm_IES is a class field, so while ShowDialog runs, other code of the class can reach
        ' the open form through it. It is cleared once the dialog closes.
        frm_IES = New frmIES
        With frm_IES
            .ShowDialog()
        End With
        frm_IES = Nothing

        Return Nothing
    End Function

    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrDPS")>
    Function Load_ApwrDPS(ByVal Rbf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        frm_Dps = New frmDPS
        With frm_Dps
            .ShowDialog()
        End With
        frm_Dps = Nothing

        Return Nothing
    End Function

    ''' <summary>
    ''' Hands mVar_TitleReport back to LISP as one text value. The field is set elsewhere in the
    ''' class.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("ReturnTitleReport")>
    Function ReturnTitleReport(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim Rb As New ResultBuffer
        Rb.Add(New TypedValue(CInt(LispDataType.Text), mVar_TitleReport))
        Return Rb
    End Function

    ''' <summary>
    ''' Shows the schematic dialog and returns "T" to LISP when RetornoBoolean is True after it
    ''' closes, otherwise "F". It returns Nothing if the menu check fails or a runtime exception is
    ''' caught.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("ConfigTrifilar")>
    Function ConfigTrifilar(ByVal rBf As ResultBuffer) As ResultBuffer
        Try
            If IsMenuValid("ele") = False Then
                Return Nothing
            End If

            frm_Esquema = New frmEsquema
            With frm_Esquema
                .ShowDialog()
            End With
            frm_Esquema = Nothing

            Dim rbR As New ResultBuffer
            Dim vRetD$ = "T"

            ' RetornoBoolean is read only after ShowDialog returns, so its value at that moment
            ' decides the answer.
            If RetornoBoolean <> True Then
                vRetD$ = "F"
            End If

            With rbR
                .Add(New TypedValue(CInt(LispDataType.Text), vRetD))
            End With
            Return rbR

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0026", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Collects the LISP argument values as strings and hands them to frmLumens through
    ''' ArrayInfoLisp before showing it. Called with no arguments or a single one, the form gets
    ''' Nothing instead.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("MemorialLuminotecnico")>
    Function Load_MemorialLuminotecnico(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        Dim rRf As New ResultBuffer
        Dim infoBlocks As New ArrayList


        Try


            '' 1.0
            If rBf Is Nothing Then
            Else '' 1.1
                ''Verifica se o comando é executado manualmente pelo usuário.
                If rBf.AsArray.Count <= 1 Then
                Else '' 1.2
                    ''Preenchimento da coleção
                    For Each item As Object In rBf.AsArray
                        ' Type code 5016 is AutoCAD's list-begin marker and is skipped; 5017 is
                        ' list-end and stops the scan. Arguments (5016, "A", "B", 5017, "C")
                        ' therefore give infoBlocks = {"A", "B"}.
                        Select Case CType(item, TypedValue).TypeCode.ToString
                            Case "5016" 'Separador de Lista.
                            Case "5017" 'Fim de Lista.
                                Exit For
                            Case Else
                                infoBlocks.Add(CType(item, TypedValue).Value.ToString)
                        End Select
                    Next '' Fim 1.2
                End If '' Fim 1.1
            End If '' Fim 1.0


            ''2.0
            If infoBlocks.Count <= 1 Then
                ' One value or none counts as no data, so the form receives Nothing rather than a
                ' short list.
                infoBlocks = Nothing
                rRf = Nothing
            End If ''Fim 2.0

            ''3.0
            If frm_Lumens Is Nothing Then
                ' An existing form is reused, but the field is cleared after every showing, so
                ' each call normally gets a new form.
                frm_Lumens = New frmLumens
            End If

            ''Abertura do formulário e preenchimento das variáveis da classe.
            With frm_Lumens
                .ArrayInfoLisp = infoBlocks
                .ShowDialog()
            End With
            frm_Lumens = Nothing
            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The five legend functions share frmLegenda and differ only in the menu code checked and the
    ''' header written to Cab_Legenda.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("LegendaEletrica")>
    Function Load_LegEletrica(ByVal rBf As ResultBuffer) As ResultBuffer

        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        If frm_Legenda Is Nothing Then
            frm_Legenda = New frmLegenda
        End If
        With frm_Legenda
            ' The header must be set before ShowDialog, since the form is modal and nothing can
            ' change it while it is open.
            .Cab_Legenda = "INSERCAO DE LEGENDA"
            .ShowDialog()
        End With
        frm_Legenda = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Same flow as Load_LegEletrica, gated on the "cab" menu with the NET header.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("LegendaNet")>
    Function Load_LegNet(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("cab") = False Then
            Return Nothing
        End If

        If frm_Legenda Is Nothing Then
            frm_Legenda = New frmLegenda
        End If
        With frm_Legenda
            .Cab_Legenda = "INSERCAO DE LEGENDA NET"
            .ShowDialog()
        End With
        frm_Legenda = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Same flow, gated on the "auto" menu with the automation header.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("LegendaAuto")>
    Function Load_LegAuto(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("auto") = False Then
            Return Nothing
        End If

        If frm_Legenda Is Nothing Then
            frm_Legenda = New frmLegenda
        End If
        With frm_Legenda
            .Cab_Legenda = "INSERCAO DE LEGENDA AUTOMACAO"
            .ShowDialog()
        End With
        frm_Legenda = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Same flow, gated on the "seg" menu with the security header.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("LegendaSecurity")>
    Function Load_LegSecurity(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("seg") = False Then
            Return Nothing
        End If

        If frm_Legenda Is Nothing Then
            frm_Legenda = New frmLegenda
        End If
        With frm_Legenda
            .Cab_Legenda = "INSERCAO DE LEGENDA SECURITY"
            .ShowDialog()
        End With
        frm_Legenda = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Same flow, gated on the "spda" menu with the lightning-rod header.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("LegendaPararaio")>
    Function Load_LegPararaio(ByVal rBf As ResultBuffer) As ResultBuffer

        If IsMenuValid("spda") = False Then
            Return Nothing
        End If

        If frm_Legenda Is Nothing Then
            frm_Legenda = New frmLegenda
        End If
        With frm_Legenda
            .Cab_Legenda = "INSERCAO DE LEGENDA PARARAIO"
            .ShowDialog()
        End With
        frm_Legenda = Nothing
        Return Nothing
    End Function
#End Region

#Region "FUNÇÕES AREA"
    ''' <summary>
    ''' After the scheduling dialog closes, the scheduling palette is refreshed through
    ''' Load_ApwrAgendamento, but only when the palette object and _UsrC_General both exist and the
    ''' palette is visible.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrSch")>
    Function Load_ApwrSch(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        Dim objCon As New APWRSCH.CDialogAgenda
        objCon.DoModal(True)
        objCon = Nothing

        ' The checks are nested so Visible is never read on a palette that is Nothing.
        If Not MyPaletteObjectType Is Nothing Then
            If Not _UsrC_General Is Nothing Then
                If MyPaletteObjectType.Visible = True Then
                    Load_ApwrAgendamento()
                End If
            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Creates the dialog from a COM class ID, using a different class for 64-bit and 32-bit
    ''' processes. The value it returns is treated as a list of SQL statements, which are run one by
    ''' one on the connection shared by Component_Library.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrThom")>
    Function Load_ApwrThom(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        Dim objDeclar As OleDbCommand
        Dim obj As Object = Nothing

        If Is64Bit() = True Then
            Dim u As New Guid("BB3A805F-1AFC-4098-9CCB-AD8AB356105E")
            ' GetTypeFromCLSID finds the registered COM class, and Activator.CreateInstance builds
            ' the object that is then used through the interop type.
            Dim tApwrThom As Type = System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(u)
            Dim objCon As APWRTHOMEU2018.cDialogVBA
            objCon = Activator.CreateInstance(tApwrThom)
            obj = objCon.Load_ApwrThom
            objCon = Nothing

        Else
            Dim t As New Guid("3A5AF465-1912-4B89-A6F2-40E2DB6B2F66")
            Dim tApwrThom As Type = System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(t)
            Dim oCDialogThomeu As AENGETHOM2018.CDialogThomeu
            oCDialogThomeu = Activator.CreateInstance(tApwrThom)
            obj = oCDialogThomeu.DoModal
            oCDialogThomeu = Nothing

        End If
        objDeclar = New OleDbCommand
        With objDeclar
            .Connection = Component_Library.ConnGalravan
            .CommandType = CommandType.Text
        End With


        Try
            If Not obj Is Nothing Then
                ' obj is iterated with late binding, so it must be enumerable, such as an array.
                ' Entries that are Nothing or blank are skipped. Statements run one at a time, so
                ' if one throws, the ones before it stay applied and the rest don't run.
                For Each item As Object In obj
                    If Not item Is Nothing Then
                        If item.ToString.Trim <> "" Then
                            With objDeclar
                                .CommandText = item.ToString
                                .ExecuteNonQuery()
                            End With
                        End If
                    End If
                Next
            End If
        Finally
            ' Only the command is disposed; the connection belongs to Component_Library and is
            ' left as it was.
            objDeclar.Dispose()
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the database manager with no menu check. In 64-bit it calls Load_ApwrDbMg on the
    ''' shared VBA COM object, otherwise it shows the APWRDBMG dialog.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrDbMg")>
    Function Load_ApwrDbMg(ByVal rBf As ResultBuffer) As ResultBuffer
        If Is64Bit() = True Then
            Dim u As New Guid("DCF14F51-3285-4D2B-A2D4-0F13815EBB36")
            Dim tLoad_ApwrDbMg As Type = System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(u)
            Dim objVBA As APWRVBA2018.cDialogVBA
            objVBA = Activator.CreateInstance(tLoad_ApwrDbMg)
            objVBA.Load_ApwrDbMg()
            objVBA = Nothing
        Else
            'Padrao
            Dim u As New Guid("638D3DC1-7FDA-11D3-859D-0000B45F1EAB")
            Dim tApwrDbMg As Type = System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(u)
            Dim oCDialogDBManager As APWRDBMG.CDialogDBManager
            oCDialogDBManager = Activator.CreateInstance(tApwrDbMg)
            oCDialogDBManager.DoModal()
            oCDialogDBManager = Nothing
        End If


        Return Nothing
    End Function

    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrFuti")>
    Function Load_ApwrFuti(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If
        Dim objCon As New APWRFUTI.CDialogFatorUtilizacao
        objCon.DoModal()
        objCon = Nothing

        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the project manager with no menu check.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrPrjMg")>
    Function Load_ApwrPrjMg(ByVal rBf As ResultBuffer) As ResultBuffer

        Dim objCon As New APWRPRJMG.CDialogPrjManager
        objCon.DoModal()
        objCon = Nothing


        Return Nothing
    End Function

    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrIDimQdc")>
    Function Load_ApwrIDimQdc(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        Dim objCon As New APWRIDIM.CDialogIDIM
        objCon.DoModal()
        objCon = Nothing

        Return Nothing
    End Function

    ''' <summary>
    ''' In 64-bit it uses the same COM class ID as Load_ApwrDbMg, calling its Load_ApwrSqua entry
    ''' instead. In 32-bit it creates the APWRSQUA2018 dialog by its own class ID.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrSqua")>
    Function Load_ApwrSqua(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then
            Return Nothing
        End If

        If Is64Bit() = True Then
            Dim u As New Guid("DCF14F51-3285-4D2B-A2D4-0F13815EBB36")
            Dim tLoad_ApwrSqua As Type = System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(u)
            Dim objVBA As APWRVBA2018.cDialogVBA
            objVBA = Activator.CreateInstance(tLoad_ApwrSqua)
            objVBA.Load_ApwrSqua()
            objVBA = Nothing
        Else
            Dim u As New Guid("2E1B1548-5991-4B44-BBA9-142F6644CF1A")
            Dim tApwrSqua As Type = System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(u)
            Dim oApwrSqua As APWRSQUA2018.CDialogSomaQuadros
            oApwrSqua = Activator.CreateInstance(tApwrSqua)
            oApwrSqua.DoModal()
            oApwrSqua = Nothing
        End If
        Return Nothing
    End Function


#End Region

End Class
