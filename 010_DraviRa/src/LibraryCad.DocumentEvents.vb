' Provides LISP-callable functions, AutoCAD document-event handlers and block-insertion helpers
' for the DraviRa add-in. The LISP functions return ResultBuffers holding the installed version,
' the install folder, a built drawing path, or the list of project drawings. The activation
' handler writes the drawing and project names to a configuration file, looks up the project Id in
' GalravanDef, stores it in TactualProject, and disposes cached forms. The close and destroy
' handlers first kill the configured external processes, then run a project check and an
' extraction call. InsertFile and InsertBlockDWG load an external DWG as a block definition and
' build a reference to it.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Acad = Autodesk.AutoCAD.ApplicationServices.Application
Imports System.IO
Imports System.Math
Imports System.Security.Cryptography
Imports System.Security.AccessControl
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Collections
Imports System.Data.SqlClient
Imports System.Drawing
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Autodesk.AutoCAD
Imports Autodesk
Imports Autodesk.AutoCAD.Windows
Imports Galravan.Library.Db
Imports Library_ObviNix
Imports System.ComponentModel
Imports Galravan.Library.Relato
Imports Galravan
Partial Public Class LibraryCad
    Implements IExtensionApplication



#Region "Funções retorno LISP"
    ''' <summary>
    ''' Ignores its argument and returns one text value taken from ModFramework.NameVersionApp.
    ''' </summary>
    <LispFunction("ReturnVersionApp")> _
    Public Function ReturnVersionApp_Lisp(Optional Rbf As ResultBuffer = Nothing) As ResultBuffer
        'Retorna versão do DraviRa instalado
        Return New ResultBuffer( _
        New TypedValue(LispDataType.Text, ModFramework.NameVersionApp))

    End Function

    ''' <summary>
    ''' Ignores its argument and returns one text value taken from ModFramework.NameFolderApp.
    ''' </summary>
    <LispFunction("ReturnFolderApp")> _
    Public Function ReturnFolderApplication_Lisp(Optional Rbf As ResultBuffer = Nothing) As ResultBuffer
        'Retorna pasta do DraviRa instalado
        Return New ResultBuffer( _
        New TypedValue(LispDataType.Text, ModFramework.NameFolderApp))

    End Function


    ''' <summary>
    ''' Expects at least two values in Rbf: the first is the local subfolder and the second is the
    ''' remote part. With fewer values, AsArray(1) throws before the Try block is reached.
    ''' </summary>
    <LispFunction("ValidatePath_Lisp")> _
    Public Function ValidatePath_Lisp(Rbf As ResultBuffer) As ResultBuffer
        'Retorna o caminho da pasta de desenhos da aplicação
        Dim RET As ResultBuffer = Nothing
        ' Index 1 is read before index 0, so a one-element buffer fails here.
        Dim REMOTE As String = CStr(Rbf.AsArray(1).Value)
        Dim DirTest As String = ""
        Dim Local As String = CStr(Rbf.AsArray(0).Value)

        ' Creates the shared LibraryReference on first use, so ReturnPathApplication always has an
        ' instance to call.
        If Library_Reference Is Nothing Then Library_Reference = New LibraryReference

        Dim PathApp As String = Library_Reference.ReturnPathApplication

        Try

            ' Worked cases with PathApp "P": ("","") gives P plus Folder_Dwg; ("Proj","R") gives
            ' "PProj\R"; ("Proj","") gives "PProj\"; ("","R") gives "PR". No separator is inserted
            ' after PathApp.
            If REMOTE = "" And Local = "" Then
                DirTest = PathApp & My.Settings.Folder_Dwg
            Else
                If Local <> "" Then
                    If REMOTE <> "" Then
                        DirTest = PathApp & Local & "\" & REMOTE
                    Else
                        DirTest = PathApp & Local & "\"
                    End If
                Else
                    DirTest = PathApp & REMOTE
                End If
            End If

            RET = New ResultBuffer(New TypedValue(LispDataType.Text, DirTest))

            Return RET

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions are caught here; the caller then receives Nothing
            ' instead of a path.
            MsgBox("Ocorrência de erro : " & ex.Message, MsgBoxStyle.Information, "Galravan Error")
            Return Nothing

        End Try

    End Function

#End Region


#Region "Teste Evento Teste"


    ''' <summary>
    ''' Both command handlers return immediately, so attaching them has no effect on commands.
    ''' </summary>
    Private Sub ActivatedAcadCommandStart(ByVal sender As Object, ByVal e As Autodesk.AutoCAD.ApplicationServices.CommandEventArgs)
        Exit Sub
    End Sub

    Private Sub ActivatedAcadCommandEnd(ByVal sender As Object, ByVal e As Autodesk.AutoCAD.ApplicationServices.CommandEventArgs)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reads a pipe-separated list of process names from NameProcess and kills every running
    ''' process whose name contains any entry, compared case-insensitively.
    ''' </summary>
    Public Function KillAllProcess() As Boolean
        'Encerra os processos configurados
        Dim Erro As Boolean = True
        Try

            ' An empty or blank setting means nothing to kill, which counts as success.
            If My.Settings.NameProcess.ToString.Trim = "" Then Return True

            ' For example, "excel|winword" yields two entries. Blank entries from doubled pipes
            ' are skipped by the Trim check below.
            Dim value = My.Settings.NameProcess.ToString.Split("|"c)

            For Each nmprocess As String In value

                With My.Computer.FileSystem
                    For Each proc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                        ' The match is a substring test, so the entry "word" also kills "winword".
                        ' The full process list is enumerated again for each entry.
                        If nmprocess.Trim <> "" AndAlso proc.ProcessName.ToLower.Contains(nmprocess.ToLower) Then proc.Kill()
                        Erro = True
                    Next
                End With
            Next

            ' Erro is never set to False, so the result is True unless an AutoCAD runtime
            ' exception escapes the loop.
            Return Erro

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Quit handler. It only finalizes the application and returns Nothing, without killing
    ''' processes.
    ''' </summary>
    Public Function BeginQuitAcad(ByVal Sender As Object, ByVal e As EventArgs)

        Call FinalizeAppGalravan()

        Return Nothing

    End Function


    ''' <summary>
    ''' Destroy handler. The order is: finalize, kill processes, check the project, pump pending
    ''' window messages, then extract with no selection set. An invalid project stops the sequence
    ''' after the processes are killed.
    ''' </summary>
    Public Function ActivatedAcadDocDestroy()
        Try

            Call FinalizeAppGalravan()

            Call KillAllProcess()

            ' Returning False here skips DoEvents and the extraction.
            If IsProjectValid() = False Then Return False

            System.Windows.Forms.Application.DoEvents()

            ' Passing Nothing gives ExtractObjectsFromFile_SelSet no selection set to work on.
            ExtractObjectsFromFile_SelSet(Nothing)

            Return True


        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as the destroy handler, except that FinalizeAppGalravan is not called.
    ''' </summary>
    Public Function ActivatedAcadClosed()
        Try

            Call KillAllProcess()

            If IsProjectValid() = False Then Return False

            System.Windows.Forms.Application.DoEvents()

            ExtractObjectsFromFile_SelSet(Nothing)

            Return True


        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Subscribes callback_ObjectErased to the database of the active document. Each call adds
    ''' another subscription, so calling it twice for the same database runs the callback twice per
    ''' erase.
    ''' </summary>
    Public Function ActivatedAcadCreated()

        Dim AcDoc As Document = Acad.DocumentManager.MdiActiveDocument
        Dim AcDb As Database = AcDoc.Database

        ' Requires an active document; with none, AcDoc is Nothing and reading its Database
        ' throws.
        AddHandler AcDb.ObjectErased, AddressOf Me.callback_ObjectErased

        Return Nothing
    End Function

    ''' <summary>
    ''' Activation handler. It refreshes the configuration and database state for the newly active
    ''' drawing, then drops the cached forms.
    ''' </summary>
    Public Function ActivatedAcadDocument()

        Try

            ' When the project is invalid, nothing below runs, including the form disposal.
            If IsProjectValid() = False Then Return False

            ' Clears the cached full piping table so it is not reused for a different drawing.
            ModFramework2017.mVar_DtTubulacao_FULL = Nothing

            Dim PathFileDat As String = Component_Library.GetAppInstall()

            Dim AcDoc As Document = Acad.DocumentManager.MdiActiveDocument

            ' USERS1 holds the project name; it is saved to the config file and used as the key
            ' into GalravanDef.
            Dim userName As String = CType(Acad.GetSystemVariable("USERS1"), String).ToString
            ' Int16, so the Id read from GalravanDef must fit in -32768..32767.
            Dim var_Id As Int16 = 0
            ' Only a drawing saved on disk updates the configuration and databases. An unsaved new
            ' drawing goes straight to the form cleanup.
            If My.Computer.FileSystem.FileExists(AcDoc.Name) Then

                'Pegando Caminho de implementação do Framework

                Dim dwgName As String = UCase(Dir$(AcDoc.Name)).Replace(".DWG", "")
                ' dwgName is the file name, upper-cased, with ".DWG" removed; for example
                ' "C:\p\planta.dwg" gives "PLANTA".
                Galravan_SetCfg("AppData", "AENGEDWG", dwgName, PathFileDat & My.Settings.File_Dratevio)

                Galravan_SetCfg("AppData", "AENGEPROJ", userName, PathFileDat & My.Settings.File_Dratevio)

                ValidateConnection("all")


                ' The project name is passed as a parameter. Only the first matching row's Id is
                ' used.
                Dim da As New OleDbDataAdapter("Select * From GalravanDef Where PrjNome = ?", ConnGalravan)
                da.SelectCommand.Parameters.AddWithValue("@PrjNome", userName)

                Dim dt As New DataTable
                da.Fill(dt)

                ' When no row matches, var_Id stays 0, and 0 is what the update below writes.
                If dt.Rows.Count > 0 Then
                    var_Id = dt.Rows(0).Item("Id")
                    Galravan_SetCfg("AppData", "AENGEPROJID", CStr(var_Id).ToString, PathFileDat & My.Settings.File_Dratevio)
                End If

                ' A connection that exists but is not open is discarded so that it gets reopened
                ' below.
                If ConnApower IsNot Nothing Then If ConnApower.State <> ConnectionState.Open Then ConnApower = Nothing


                If ConnApower Is Nothing Then
                    'Abrindo Conexão com Projeto DraviRa - Arquivo de Inserção de Codigo e Verificação de Codigo Existente
                    Dim CtrlConn As New Galravan.Library.Db.LibraryConnection
                    CtrlConn.TypeDb = "APOWER"
                    ConnApower = CType(CtrlConn.Galravan_OpenConnectionDB(), OleDbConnection)
                End If

                Dim tabela As New OleDbCommand

                With tabela
                    .Connection = ConnApower
                    .CommandType = CommandType.Text
                    ' The statement has no Where clause, so Id is set on every row of
                    ' TactualProject.
                    .CommandText = "Update TactualProject Set Id = " & var_Id
                    .ExecuteNonQuery()
                End With
                tabela = Nothing


            End If

            ' Each form is disposed and then set to Nothing. A form that was already disposed
            ' keeps its reference.
            If Not frm_Planos Is Nothing Then
                If Not frm_Planos.IsDisposed Then
                    frm_Planos.Dispose()
                    frm_Planos = Nothing
                End If
            End If

            If Not frm_Memorial Is Nothing Then
                If Not frm_Memorial.IsDisposed Then
                    frm_Memorial.Dispose()
                    frm_Memorial = Nothing
                End If
            End If

            If Not frm_Zonas Is Nothing Then
                If Not frm_Zonas.IsDisposed Then
                    frm_Zonas.Dispose()
                    frm_Zonas = Nothing
                End If
            End If

            Return True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return False
        End Try

    End Function

#End Region

#Region "Região de Funções"


    ''' <summary>
    ''' Compares full document paths case-insensitively. When ActiveDwg is True, the matching
    ''' document is also made the active one.
    ''' </summary>
    Public Function DocumentInApp(ByVal NameDwg As String, ByVal ActiveDwg As Boolean) As Boolean


        'Retorna True - False se o arquivo DWG encontra-se dentro da Seção Ativa do AutoCAD
        Dim Ret As Boolean = False

        For Each doc As Autodesk.AutoCAD.ApplicationServices.Document In Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager
            ' NameDwg must be the full path, because doc.Name includes the folder.
            If doc.Name.ToString.ToLower = NameDwg.ToLower Then
                If ActiveDwg Then Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument = doc
                Return True
            End If
        Next

        Return Ret

    End Function

    ''' <summary>
    ''' Returns the project's drawings as one LISP list of strings. An empty collection gives an
    ''' empty list.
    ''' </summary>
    <LispFunction("returnalldwg_project")> _
    Public Function ReturnAllDwg_Project(ByVal RbF As ResultBuffer) As ResultBuffer
        'Retorna todos os desenhos do Projeto
        Dim array As ArrayList = Nothing
        Dim PrjId As String = ""
        Dim Prj_Reg As New LibraryRegister
        Try

            ' The "array" argument asks RetunAllDraw_Project for an ArrayList result.
            Array = Prj_Reg.RetunAllDraw_Project("array")

            Dim rb As New ResultBuffer
            With rb
                ' ListBegin and ListEnd wrap the strings so that LISP receives a single list
                ' rather than separate values.
                .Add(New TypedValue(LispDataType.ListBegin))
                For Each it As Object In Array
                    .Add(New TypedValue(LispDataType.Text, it.ToString))
                Next
                .Add(New TypedValue(LispDataType.ListEnd))
            End With

            Return rb

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            Return Nothing
        Finally
            Prj_Reg = Nothing
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Loads FileName as a block definition named after the file, unless a block of that name
    ''' already exists, and returns an unappended reference at the origin. The caller must append
    ''' the reference and add it to tr.
    ''' </summary>
    Private Shared Function InsertFile(ByVal FileName As String, ByVal dwgdb As Database, _
                         ByVal tr As Transaction) As BlockReference
        '*****************************************************************
        ' FUNCTION:  InsertFile(ByVal FileName As String, ByVal dwgdb As Database, _
        '                       ByVal tr As Transaction) As BlockReference
        '
        ' PURPOSE:  Function that inserts the given drawing as a block
        '           and returns a blockreference for immediate insertion.
        '
        ' INPUT:    FileName as String - provides the name of the drawing read file
        '           dwgdb as Database - allows access to the database
        '           tr as Transaction - allows access to active transaction
        '
        ' RETURN:   fileblk as BlockReference
        '
        '*****************************************************************
        Using dwg As New Database(False, True)

            Dim bt As BlockTable = tr.GetObject(dwgdb.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)

            ' Uses a string for the block name
            Dim blockname As String = FileName

            ' Locate last \ and takes all characters to the right of string
            ' and now the block name will be the name of the drawing excluding the extension
            blockname = blockname.Substring(blockname.LastIndexOf("\") + 1).ToString.ToLower.Replace(".dwg", "")
            Dim id As ObjectId

            ' The existing definition is reused by name and the file is not read again. Because
            ' the name is lower-cased, "Valve.dwg" and "valve.dwg" map to the same block.
            If Not bt.Has(blockname) Then
                If File.Exists(FileName) Then
                    ' If the file does not exist, id stays ObjectId.Null and the returned
                    ' reference points to no block.
                    dwg.ReadDwgFile(FileName, FileShare.Read, True, Nothing)
                    id = dwgdb.Insert(blockname, dwg, True)
                End If
            Else
                id = bt(blockname)
            End If

            ' Create and return the new block reference 
            Dim ipt As New Point3d(0, 0, 0)
            ' Assigning to the function name sets the return value before the temporary database
            ' is disposed.
            InsertFile = New BlockReference(ipt, id)
        End Using
    End Function

    ''' <summary>
    ''' Inserts the detail block configured in settings, from Diretorio plus the drawing folder, at
    ''' the origin. It always returns Nothing to LISP.
    ''' </summary>
    <LispFunctionAttribute("InsereBloco")> _
  Public Function Test_InsertBlockDWG(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim LibrarySymbol As New LibrarySymbol

        With LibrarySymbol

            .ACAD_InsertBlock(My.Settings.Detail_NameBlock.ToString, _
                                            Diretorio & My.Settings.Folder_Dwg & "\" & _
                                             My.Settings.Detail_NameBlockDwg, New Point3d(0, 0, 0), "0", Nothing)

        End With

        LibrarySymbol = Nothing

        Return Nothing

    End Function


    ''' <summary>
    ''' Reads PathDwgBlock into the current drawing as a block named blockname, scales it, lets the
    ''' user place it with a jig, and returns the ObjectId of the new reference. The function
    ''' returns Nothing if the name is already taken.
    ''' </summary>
    Public Function InsertBlockDWG(ByVal PathDwgBlock As String, ByVal MsgPrompt As String, ByVal blockname As String, ByVal ipt As Point3d,
                   Optional ArrayScale As Double = -1,
                    Optional ArrayProp As ArrayList = Nothing)

        Dim acaddoc As Document = Acad.DocumentManager.MdiActiveDocument
        Dim dwgdb As Database = acaddoc.Database
        Dim ed As Editor = acaddoc.Editor

        ' The lock is taken before the transaction starts and is released last, by the outer
        ' Using, which covers the whole edit.
        Dim acaddoclock As DocumentLock = acaddoc.LockDocument()
        Dim tr As Transaction = acaddoc.TransactionManager.StartTransaction()

        ' Without a name, a name is built from the file name and the current time, with no zero
        ' padding. For example, "C:\B\Valvula.dwg" at 14:07:09 on 5 March gives "valvula_531479".
        If blockname = "" Then
            blockname = PathDwgBlock.Split("\"c).Last.ToString.ToLower.Replace(".dwg", "")
            blockname = blockname & "_" & Today.Day.ToString & Today.Month.ToString & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString
        End If

        Using acaddoclock

            Dim ObjBref As ObjectId = ObjectId.Null

            Dim block As New Database(False, True)

            Dim Factor_User1 As Double = 1.0
            Dim Factor_User2 As Double = 1.0
            Dim Scale As Double = -1.0

            ' Without an explicit scale, the scale is USERR2 times USERR3, and a non-numeric value
            ' counts as 1. For example, 50 and 0.02 give 1.0.
            If ArrayScale = -1 Then
                'Top atribui fatores derivados da escala, independete da Variável de sistema USERR2 ou USERR3 Fator 2 : Usado para Rituais e Paineis de mesa
                If IsNumeric(Acad.GetSystemVariable("USERR2")) = True Then Factor_User1 = Acad.GetSystemVariable("USERR2")
                If IsNumeric(Acad.GetSystemVariable("USERR3")) = True Then Factor_User2 = Acad.GetSystemVariable("USERR3")
                Scale = Factor_User1 * Factor_User2
                ' A zero product, for example when either variable is 0, falls back to 0.05.
                If Scale = 0 Then Scale = 0.05
            Else
                Scale = ArrayScale
            End If

            ' A product of -1 also falls back to 0.05.
            If Scale = -1 Then Scale = 0.05

            ' The transaction and the source database are disposed here. Leaving without Commit
            ' aborts every change made inside.
            Using block
                Using tr
                    ' read the drawing file selected into a Database object
                    block.ReadDwgFile(PathDwgBlock, System.IO.FileShare.Read, True, "")

                    'Insert the drawing block into the BlockTable of the current database

                    ObjBref = dwgdb.Insert(SymbolUtilityServices.RepairSymbolName(PathDwgBlock, False), block, True)

                    ' The definition is inserted under the repaired file path before this check,
                    ' so an existing name must be tested on the final blockname.
                    Dim bt As BlockTable = DirectCast(tr.GetObject(dwgdb.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), BlockTable)
                    If bt.Has(blockname) Then
                        MsgBox("O Bloco " & blockname & " já se encontra inserido no desenho" & vbLf & _
                                "Tente novamente para realocação do símbolo")
                        ' Leaving here disposes tr uncommitted, which rolls back the definition
                        ' just inserted.
                        Return Nothing
                    End If
                    ' The block table is upgraded because the record below is renamed within it.
                    bt.UpgradeOpen()
                    Dim btrecord As BlockTableRecord = DirectCast(ObjBref.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), BlockTableRecord)

                    btrecord.UpgradeOpen()

                    ' The definition inserted under the path name is renamed to blockname, which
                    ' the check above has shown to be free.
                    btrecord.Name = blockName

                    btrecord.DowngradeOpen()

                    For Each btId As ObjectId In btrecord

                        Dim obj As Entity = DirectCast(btId.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Entity)

                        Dim attdef As AttributeDefinition = TryCast(obj, AttributeDefinition)

                        If attdef IsNot Nothing Then

                        End If

                    Next

                    ' The reference goes into the current space, whether model or paper.
                    Dim ObjectId As ObjectId = dwgdb.CurrentSpaceId
                    Dim btrecord1 As BlockTableRecord = DirectCast(ObjectId.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite), BlockTableRecord)

                    Dim Complemento As String = ""

                    Using btrecord1

                        Using acblkRef = New BlockReference(ipt, ObjBref)


                            ' Se desejar rotacionar em algum angulo basta passa o comando : .Rotation = Math.PI / 2
                            Dim Rot As Matrix3d = Matrix3d.Identity

                            ' An identity matrix leaves the reference unchanged; a rotation matrix
                            ' here would turn it before placement.
                            acblkRef.TransformBy(Rot)
                            acblkRef.ScaleFactors = New Scale3d(Scale, Scale, Scale)

                            ' The jig sets the final position without rotation, so ipt is only the
                            ' starting point.
                            Call BlockMovingRotating.JigNoRotate(acblkRef)

                            ' The entity must be appended to the record and registered with the
                            ' transaction before Commit, or it is discarded.
                            btrecord1.AppendEntity(acblkRef)
                            tr.AddNewlyCreatedDBObject(acblkRef, True)
                            acblkRef.DowngradeOpen()

                            ' ObjBref now holds the reference rather than the definition, and that
                            ' value is what the function returns.
                            ObjBref = acblkRef.ObjectId

                        End Using
                    End Using
                    btrecord.DowngradeOpen()
                    bt.DowngradeOpen()
                    ed.Regen()
                    ' Regen runs before Commit so that the new block is redrawn. Setting tr to
                    ' Nothing leaves the Using block with nothing left to abort.
                    tr.Commit()
                    tr = Nothing
                End Using
            End Using
            Return ObjBref

        End Using

    End Function

End Class
