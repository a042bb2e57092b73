' Connects AutoLISP code to the .NET side of the drawing tools. One group turns Lisp-supplied
' strings into typed extended entity data, removes it again, or hides an attribute; the other
' reads configuration files, copies values into AutoCAD user system variables, opens the help file
' and refreshes the project palette. XData passes from GALRAVAN_StringToArrayForXData, which
' reshapes 'code@value' pairs into 'code|value' strings, through CreateXData, which builds the
' typed ResultBuffer, to SetXData, which registers the application name and assigns the buffer
' inside a document lock and transaction. The configuration functions share the class-wide
' Library_Reference, created by whichever of them runs first. Where errors are caught, AutoCAD
' runtime exceptions go to LibraryError.CreateErrorGalravan or a message box, and Lisp receives
' nil.
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO


Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports ace = Autodesk.AutoCAD.EditorInput
Imports acb = Autodesk.AutoCAD.BoundaryRepresentation
Imports ach = Autodesk.AutoCAD.Windows.ToolPalette

Partial Public Class LibraryCad
    Implements IExtensionApplication

    ''' <summary>
    ''' Shared by every instance and created on first use by CallHelp, ReturnValue_Cfg or
    ''' SetValuesCFG_Apwr, so the first of these to run supplies the object the others reuse.
    ''' </summary>
    Private Shared Library_Reference As LibraryReference


    'Class name
#Region "ClassName_AutodeskMethods"
   
    'ok
    Public Function CreateXData(ByVal ArrayXdata As ArrayList, ByVal NameXData As String) As ResultBuffer

        'Utilizado para criar uma ResultBuffer
        'Criar o class com o objetivo de facilitar a codificação Lisp
        'Utilizado o 001|Nome - para informar o campo e o 101|valor - para inserir o valor
        'OK

        Dim RbfXdata As New ResultBuffer
        Dim ItemLisp As String
        Dim tPosicao As Integer
        Dim tAtributo As Object
        Try
            ' An empty list yields Nothing rather than a buffer holding only the application name.
            If ArrayXdata.Count <= 0 Then
                Return Nothing
            End If
            ' The 1001 application-name group must come first; SetXData attaches the buffer under
            ' the name it is given, so NameXData has to match that name.
            RbfXdata.Add(New TypedValue(1001, NameXData))
            For Each tAtributo In ArrayXdata
                ' Each entry is 'code|value' and only the first two pieces are read, so '1000|a|b'
                ' stores just 'a'.
                tPosicao = CInt(tAtributo.ToString.Split("|")(0))
                ItemLisp = tAtributo.ToString.Split("|")(1)
                ' An empty real value becomes 0, so '1040|' is stored as 0.0 instead of reaching
                ' the number conversion empty; the other numeric codes get no such default.
                If tPosicao = 1040 Then
                    If ItemLisp = "" Then ItemLisp = "0"
                End If
                ' Real and integer codes are stored as numbers, read in the user's number format as
                ' the forms write them (for example "2,5" under Brazilian settings).
                Select Case tPosicao
                    ' 1040 to 1042 become Double, 1070 a 16-bit Short and 1071 a 32-bit Integer;
                    ' for example '1070|3' gives TypedValue(1070, 3S), while any other code, such
                    ' as '1000|Motor', keeps its text unchanged.
                    Case 1040, 1041, 1042
                        RbfXdata.Add(New TypedValue(tPosicao, CDbl(ItemLisp)))
                    Case 1070
                        RbfXdata.Add(New TypedValue(tPosicao, CShort(ItemLisp)))
                    Case 1071
                        RbfXdata.Add(New TypedValue(tPosicao, CInt(ItemLisp)))
                    Case Else
                        RbfXdata.Add(New TypedValue(tPosicao, ItemLisp))
                End Select
            Next
            Return RbfXdata
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar oos dados do XData - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

    'ok
    <Autodesk.AutoCAD.Runtime.LispFunction("GALRAVAN_StringToArrayForXData")>
    Public Function GALRAVAN_StringToArrayForXData(ByVal rbf As ResultBuffer) As ResultBuffer

        Try
            Dim NameBlock As String
            Dim NameApplication As String
            Dim HandleEntDraw As String
            ' Lisp passes three arguments in order: the packed 'code@value' list, the entity
            ' handle and the application name.
            NameBlock = rbf.AsArray(0).Value
            HandleEntDraw = rbf.AsArray(1).Value
            NameApplication = rbf.AsArray(2).Value

            Dim ItensXData As New ArrayList
            Dim idEnt As ObjectId
            idEnt = ACAD_HandleToObjectID(HandleEntDraw)
            Dim itensSplitBlock() As String
            ' Pairs are separated by '|' and code from value by '@', so '1000@Motor|1040@2,5|'
            ' becomes '1000|Motor' and '1040|2,5'; the trailing empty piece and any piece without
            ' '@' are skipped.
            itensSplitBlock = NameBlock.Split("|")
            Dim Item As String
            For Each Item In itensSplitBlock
                If Item.ToString.Trim <> "" And Item.Contains("@") Then
                    ' A value containing a further '@' keeps only the text up to it, so '1000@a@b'
                    ' stores 'a'.
                    ItensXData.Add(Item.Split("@")(0) & "|" & Item.Split("@")(1))
                End If
            Next
            Dim rbfXdata As New ResultBuffer
            rbfXdata = CreateXData(ItensXData, NameApplication)
            ' True makes SetXData take its own document lock; the groups in the buffer replace
            ' whatever this application had stored on the entity.
            SetXData(idEnt, NameApplication, rbfXdata, True)
            ' Lisp always receives nil, whether or not the write succeeded.
            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar lista de informacoes para os dados do XData - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad037", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

    'ok
    Public Sub DelXData(ByVal Id As ObjectId, ByVal adsAppName As String, Optional ByVal Tr As Transaction = Nothing)
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim TrTmp As Transaction, Obj As DBObject, ed As Editor
        Dim lckDoc As DocumentLock
        ' A caller's transaction is reused, otherwise a new one is started; either way it is
        ' committed and disposed here, so a transaction passed in can't be used after this call.
        If Not IsNothing(Tr) Then
            TrTmp = Tr
        Else
            TrTmp = db.TransactionManager.StartTransaction()
        End If
        ed = AcadApp.DocumentManager.MdiActiveDocument.Editor
        lckDoc = ed.Document.LockDocument()
        Try
            Using lckDoc
                    Obj = TrTmp.GetObject(Id, OpenMode.ForRead)
                    Dim rbfEnt As New ResultBuffer
                    ' The object is opened for read and upgraded for write only when data for this
                    ' application exists, so entities without it are left untouched.
                    rbfEnt = Obj.GetXDataForApplication(adsAppName)
                    If rbfEnt IsNot Nothing Then
                        Obj.UpgradeOpen()
                        ' A buffer holding only the 1001 application name makes AutoCAD drop that
                        ' application's XData while other applications' groups stay on the object.
                        Obj.XData = New ResultBuffer(New TypedValue(1001, adsAppName))
                        rbfEnt.Dispose()
                    End If
                    ' Commit runs whether or not anything was removed.
                    TrTmp.Commit()
            End Using
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Erro dLXDT - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad033", False, "", "suporte@empresa.example", Nothing)
        Finally
            TrTmp.Dispose()
        End Try
    End Sub

    'ok
    Public Sub SetXData(ByVal Id As ObjectId, ByVal adsAppName As String, ByVal XdataEnt As ResultBuffer, Optional ByVal LockDoc As Boolean = True, Optional ByVal LockDocTemp As DocumentLock = Nothing)

        Dim db As Database = AcadApp.DocumentManager.MdiActiveDocument.Database
        Dim ed As Editor = AcadApp.DocumentManager.MdiActiveDocument.Editor
        Dim tr As Transaction, lckDoc As DocumentLock, Obj As DBObject, TblApp As RegAppTable, TblRecApp As RegAppTableRecord
        Try

            ' With LockDoc False the lock passed in LockDocTemp is used instead, and the Using
            ' block below disposes whichever lock it gets, including one owned by the caller.
            If LockDoc Then
                lckDoc = ed.Document.LockDocument()
            Else
                lckDoc = LockDocTemp
            End If
            Using lckDoc
                tr = db.TransactionManager.StartTransaction()
                Using tr
                    Obj = tr.GetObject(Id, OpenMode.ForWrite)
                    ' AutoCAD accepts XData only under an application name registered in the
                    ' RegApp table, so an unknown name is added in this same transaction before
                    ' the buffer is assigned.
                    TblApp = tr.GetObject(db.RegAppTableId, OpenMode.ForRead)
                    TblRecApp = New RegAppTableRecord
                    TblRecApp.Name = adsAppName
                    If Not TblApp.Has(adsAppName) Then
                        Dim regAppTblRec = New RegAppTableRecord
                        TblApp.UpgradeOpen()
                        regAppTblRec.Name = adsAppName
                        TblApp.Add(regAppTblRec)
                        tr.AddNewlyCreatedDBObject(regAppTblRec, True)
                    Else

                    End If
                    ' XdataEnt is expected to start with a 1001 group naming adsAppName, as
                    ' CreateXData builds it.
                    Obj.XData = XdataEnt
                    tr.Commit()
                End Using
            End Using
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Erro XDT - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad007", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    'ok /nao utilizado
    <Autodesk.AutoCAD.Runtime.LispFunction("AtributeVisible")>
    Public Function AtributeVisible(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim Retorno As New ResultBuffer
        Dim db As Database
        Dim AttRef As AttributeReference
        Dim bt As BlockTable
        Dim doc As Document
        Dim ed As Editor

        Try
            Dim Handle As String = Rbf.AsArray(0).Value

            ' An empty handle, or one that doesn't resolve to an attribute reference, returns nil
            ' without opening a transaction.
            If Handle = "" Then
                Return Nothing
            End If
            Dim Ent = ObjectFromHandle(Handle, Nothing)
            Dim AttEnt = TryCast(Ent, AttributeReference)
            If AttEnt Is Nothing Then
                Return Nothing
            End If
            Dim ID = AttEnt.ObjectId
            doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

            db = doc.Database
            ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim tr As Transaction = ed.Document.Database.TransactionManager.StartTransaction()
            Using tr
                bt = tr.GetObject(db.BlockTableId, OpenMode.ForRead)
                AttRef = tr.GetObject(ID, OpenMode.ForWrite)
                ' The attribute is only hidden here; nothing in this method shows it again, and
                ' Lisp always receives nil.
                AttRef.Visible = False
                tr.Commit()
            End Using

            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao validar as informações do atributo selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad004", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

#End Region

#Region "ClassName_Project"

    '09/04/2019 - corrigido
    <Autodesk.AutoCAD.Runtime.CommandMethod("apwr_help", CommandFlags.Session)>
    Public Sub Apwr_Help()

        CallHelp(Nothing)

    End Sub

    '09/04/2019 - corrigido
    <Autodesk.AutoCAD.Runtime.LispFunctionAttribute("apwr_help")>
    Public Function CallHelp(ByVal Rbf As ResultBuffer) As ResultBuffer

        If Library_Reference Is Nothing Then
            Library_Reference = New LibraryReference
        End If

        ' The path is joined without a separator, so ReturnPathApplication must end with one for
        ' the file to be found.
        Dim FileCHM As String = Library_Reference.ReturnPathApplication & "apwr.chm"

        ' When the file is missing, nothing is shown and no message is given.
        If My.Computer.FileSystem.FileExists(FileCHM) Then
            Help.ShowHelp(Nothing, FileCHM)
        End If

        Return Nothing

    End Function

    'ok
    <Autodesk.AutoCAD.Runtime.LispFunctionAttribute("ReturnValue_Cfg")>
    Public Function ReturnValue_Cfg(ByVal Rbf As ResultBuffer) As ResultBuffer

        Try

            If Rbf Is Nothing Then
                Return Nothing
            End If
            ' A nil buffer or an empty first argument returns nil.
            If Rbf.AsArray(0).Value.ToString = "" Then
                Return Nothing
            End If

            ' The one Lisp string packs four '|'-separated fields, for example
            ' 'DRAWING|ESCALA|desenho|inteiro'.
            Dim RbfLisp As String = Rbf.AsArray(0).Value.ToString
            Dim PartLisp As String = ""
            Dim ListArray = RbfLisp.Split("|")
            'item1 = define
            'item2 = buscar
            'item3 = arquivo_cfg
            'item4 = tipo_retorno

            If ListArray.Length <= 3 Then
                ' Fewer than four fields return nil.
                Return Nothing
            End If

            Dim ValuesReturn As Object = Nothing

            If Library_Reference Is Nothing Then
                Library_Reference = New LibraryReference
            End If

            With Library_Reference

                ' The third field picks the file under the install path: with project 'P1' and
                ' drawing 'D1', 'desenho' reads P1\D1.cfg, 'projeto' reads P1\Projeto.cfg, 'ini'
                ' reads IniApp.ini, and 'aplicacao' or any unknown word reads Projeto.cfg at the
                ' install root.
                Select Case ListArray(2).ToString
                    Case "aplicacao"
                        PartLisp = Component_Library.GetAppInstall & "Projeto.cfg"

                    Case "projeto"
                        PartLisp = Component_Library.GetAppInstall & .Return_TactualProject & "\Projeto.cfg"

                    Case "desenho"
                        PartLisp = Component_Library.GetAppInstall & .Return_TactualProject & "\" & .Return_TactualDrawing & ".cfg"

                    Case "ini"
                        PartLisp = Component_Library.GetAppInstall & "IniApp.ini"

                    Case Else
                        PartLisp = Component_Library.GetAppInstall & "Projeto.cfg"

                End Select

                ' The first and second fields go to Return_FieldCfg unchanged, in the same order
                ' SetValuesCFG_Apwr uses for its section-like and key-like names.
                ValuesReturn = .Return_FieldCfg(ListArray(0), ListArray(1), PartLisp)

            End With

            Dim RBfReturn As New ResultBuffer
            ' 'inteiro' returns a Lisp integer, with 0 when the value isn't numeric; 'string' and
            ' any other word return text.
            Select Case ListArray(3).ToString

                Case "string"
                    RBfReturn.Add(New TypedValue(LispDataType.Text, ValuesReturn))

                Case "inteiro"
                    If Not IsNumeric(ValuesReturn) Then
                        RBfReturn.Add(New TypedValue(LispDataType.Int32, 0))
                    Else
                        RBfReturn.Add(New TypedValue(LispDataType.Int32, ValuesReturn))
                    End If
                Case Else
                    RBfReturn.Add(New TypedValue(LispDataType.Text, ValuesReturn))

            End Select

            Return RBfReturn

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Ocorrência de restrição - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ReturnValue_Cfg", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

    'ok
    <Autodesk.AutoCAD.Runtime.LispFunctionAttribute("SetValueCfg_Apwr")>
    Public Function SetValuesCFG_Apwr(RbfLisp As ResultBuffer) As ResultBuffer

        Dim doc As Document
        Dim sTpUn, sUsers1, sCfg, NameFileArq As String
        Dim NameProject, ScaleDraw As String
        Dim RBF As ResultBuffer = Nothing

        sCfg = "" : sUsers1 = "" : NameProject = ""
        doc = AcadApp.DocumentManager.MdiActiveDocument

        Try

            If Library_Reference Is Nothing Then
                Library_Reference = New LibraryReference
            End If

            With Library_Reference

                ' Unit and scale come from the file named by Return_Old_FileCfgDrawing; the Lisp
                ' argument is never read.
                NameFileArq = .Return_Old_FileCfgDrawing
                sCfg = .ReturnPathApplication

                ' A project name already held in mVar_NameProjTactual takes precedence over the
                ' one LibraryReference reports.
                If mVar_NameProjTactual = "" Then
                    sUsers1 = .Return_TactualProject
                Else
                    sUsers1 = mVar_NameProjTactual
                End If

                sTpUn = .Return_FieldCfg("DRAWING", "UNIDADE_MEDIDA", NameFileArq)
                ScaleDraw = .Return_FieldCfg("DRAWING", "ESCALA", NameFileArq)

                Dim UnidMed As Single

                ' The comparison ignores case, so 'CM' gives 0.1; 'm' gives 0.001, 'mm' 1.0, and
                ' an empty or unknown unit 0.0.
                Select Case LCase(sTpUn)
                    Case "m"
                        UnidMed = 0.001
                    Case "cm"
                        UnidMed = 0.1
                    Case "mm"
                        UnidMed = 1.0
                    Case Else
                        UnidMed = 0.0
                End Select

                NameProject = (UCase(Dir(doc.Name, FileAttribute.Normal))).Replace(".DWG", "")

                ' USERS2 receives the application path and USERS1 the project name, where Lisp
                ' code can read them back with getvar.
                AcadApp.SetSystemVariable("USERS2", sCfg)
                AcadApp.SetSystemVariable("USERS1", sUsers1)
                ' The scale is written only when numeric, so a missing ESCALA leaves USERR3 as it
                ' was, while USERR2 is always overwritten, with 0.0 for an unknown unit.
                If IsNumeric(ScaleDraw) Then AcadApp.SetSystemVariable("USERR3", Double.Parse(ScaleDraw))
                AcadApp.SetSystemVariable("USERR2", UnidMed)
            End With
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de erro : " & ex.Message & " - SetCfg File configuration", vbInformation, "Error galravan")
            ' RBF is never filled, so Lisp receives nil on both the error and the success path.
            Return RBF
        End Try

        Return RBF

    End Function

    'ok
    Public Function ExistPaletteAutocad(ByVal NamePalette As String) As Boolean
        Dim tPosLista As Integer = 0
        For Each Palette As Autodesk.AutoCAD.Windows.Palette In MyPaletteObjectType
            ' Names are compared exactly, case included, and the first match returns True.
            If Palette.Name = NamePalette Then Return True
        Next
        Return False
    End Function

    '09/04/2019 - corrigido
    Public Function UpdateListProject() As Boolean

        ' False means the palette set or the project control hasn't been created yet, so nothing
        ' was refreshed.
        If MyPaletteObjectType Is Nothing Then
            Return False
        End If

        If _UsrC_Project Is Nothing Then
            Return False
        End If

        With _UsrC_Project
            .FillTreeView_DrawProject(.trvDraw, "", True, "", Nothing)
        End With
        ' DoEvents processes pending window messages so the refilled tree is drawn before True is
        ' returned.
        System.Windows.Forms.Application.DoEvents()

        Return True

    End Function

#End Region

End Class
