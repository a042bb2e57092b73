' Exposes AutoCAD commands and AutoLISP functions that connect the drawing editor to the class's
' block, symbol, conduit, layer and configuration helpers. Two commands build an icon folder path
' from a drawing's location and name, open its block table for read inside a transaction and
' report the count returned by ExtractThumbnails. One reads a chosen file into a side database,
' and the other uses the active drawing. Several LISP entry points create a helper object, forward
' or read the ResultBuffer arguments, and return its buffer or Nothing, which LISP receives as
' nil. Only the AutoCAD runtime exception type is caught, and it is logged, shown or swallowed;
' other exception types propagate to the caller.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Internal

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput

Imports System.IO
Imports System.Windows.Media.Imaging
Imports System.Drawing
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.Colors

Imports JalriRa
Imports Galravan.Library.Log


Partial Public Class LibraryVBA


#Region "Variáveis"


#End Region


    ''' <summary>
    ''' Command that prompts for a DWG, loads it into a side database without making it current, and
    ''' saves icons into a folder beside it. numIcons and iconPath are declared outside the Using
    ''' blocks so the final message can still report them after the database has been disposed.
    ''' </summary>
    <CommandMethod("GenerateBlockBmpFile")> _
    Public Shared Sub GenerateBlockBmpFile()

        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor
        Dim iconPath As String
        Dim numIcons As Integer

        ' Let's prompt for the name of a DWG to open

        Dim pfnr As PromptFileNameResult
        ' A cancelled or failed file prompt ends the command before any database is created.
        pfnr = ed.GetFileNameForOpen( _
          "Select file for which to generate previews" _
        )
        If pfnr.Status <> PromptStatus.OK Then
            Return
        End If
        Dim fileName As String = pfnr.StringResult

        ' Let's open it into a side database

        Using db As Database =
          New Database(False, True)
            ' The database is built with no default objects and no document, so ReadDwgFile
            ' supplies all its content. Read-share mode lets other processes keep reading the
            ' file. On any read failure the command reports and returns, and the Using block still
            ' disposes the database.
            Try

                db.ReadDwgFile(
                  fileName, FileOpenMode.OpenForReadAndReadShare, True, ""
                )
            Catch
                ed.WriteMessage(vbLf + "Unable to read drawing.")
                Return
            End Try

            Dim folder As String =
              System.IO.Path.GetDirectoryName(fileName)
            Dim shortName As String =
              System.IO.Path.GetFileName(fileName)

            ' The extension is kept because GetFileName keeps it, so C:\dwg\plan.dwg gives the
            ' folder C:\dwg\plan.dwg icons.
            iconPath =
              folder + "\" + shortName + " icons"

            Using tr As Transaction =
              db.TransactionManager.StartTransaction()
                Dim bt As BlockTable =
                  tr.GetObject(db.BlockTableId, OpenMode.ForRead)

                numIcons =
                  ExtractThumbnails(iconPath, tr, bt)
                tr.Commit()
            End Using
        End Using

        ed.WriteMessage(
          vbLf + "{0} block icons saved to ""{1}"".",
          numIcons, iconPath
        )

    End Sub

    ''' <summary>
    ''' Works on the active drawing. DWGPREFIX already ends with a path separator, so no backslash
    ''' is inserted, and DWGNAME includes the extension, which gives the same folder naming as
    ''' GenerateBlockBmpFile.
    ''' </summary>
    <CommandMethod("GBPC")>
    Public Shared Sub GenerateCurrentBlockPreviews()

        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor
        Dim db As Database = doc.Database

        Dim folder As String =
          Core.Application.GetSystemVariable("DWGPREFIX")
        Dim shortName As String =
          Core.Application.GetSystemVariable("DWGNAME")

        Dim iconPath As String =
          folder + shortName + " icons"

        ' The document's transaction manager is used because the block table belongs to the open
        ' drawing. The message is written before the transaction is disposed.
        Using tr As Transaction =
          doc.TransactionManager.StartTransaction()
            Dim bt As BlockTable =
              tr.GetObject(db.BlockTableId, OpenMode.ForRead)

            Dim numIcons As Integer =
              ExtractThumbnails(iconPath, tr, bt)
            tr.Commit()

            ed.WriteMessage(
          vbLf + "{0} block icons saved to ""{1}"".",
          numIcons, iconPath
        )
        End Using

    End Sub

    ''' <summary>
    ''' Called by both commands with the target folder, an open transaction and the block table
    ''' opened for read. Its return value is what they report as the icon count.
    ''' </summary>
    Private Shared Function ExtractThumbnails(
      ByVal iconPath As String,
      ByVal tr As Transaction, ByVal bt As BlockTable
    ) As Integer

        Return 0

    End Function

    ''' <summary>
    ''' Converts Image Source to System GDI Bitmap
    ''' </summary>

    Private Shared Function ImageSourceToGDI(
      ByVal src As Object
    ) As Image

        ' Encodes the source as a single BMP frame into memory and lets GDI+ decode that stream.
        ' The stream is left open because Image.FromStream needs its stream to stay alive for as
        ' long as the image is used. src is typed Object, so the BitmapFrame.Create overload is
        ' chosen at runtime.
        Dim stream As New IO.MemoryStream
        Dim encoder As New BmpBitmapEncoder
        encoder.Frames.Add(BitmapFrame.Create(src))
        encoder.Save(stream)
        stream.Flush()
        Return Image.FromStream(stream)
    End Function


    ''' <summary>
    ''' Função LISP que retorn uma lista de strings com os nomes dos blocos apwr do relato
    ''' </summary>
    ''' <param name="Rbf"></param>
    ''' <returns>Lista de Handles</returns>
    <LispFunction("ACAD_ReturnAllBlocksApwr_ListHandle")>
    Public Function ACAD_ReturnAllBlocksApwr_ListHandle(Rbf As ResultBuffer) As ResultBuffer

        Dim DadosSymbol As New LibrarySymbol
        Dim Return_Values As New ResultBuffer

        ' The raw LISP argument buffer is forwarded unchanged, and the helper's buffer replaces
        ' the empty one created above.
        Return_Values = DadosSymbol.ACAD_ReturnAllBlocksApwr_ListHandle(Rbf)
        DadosSymbol = Nothing

        Return Return_Values

    End Function

    <LispFunction("ACAD_ReturnList_BlocksApwr_CircAuto")>
    Public Function ACAD_ReturnList_BlocksApwr_CircAuto(Rbf As ResultBuffer) As ResultBuffer

        Dim DadosSymbol As New LibrarySymbol
        Dim Return_Values As New ResultBuffer

        ' Unlike the handle variant, the LISP arguments are ignored and the list comes from the
        ' parameterless symbol call.
        Return_Values = DadosSymbol.ACAD_ReturnAllBlocksApwr()
        DadosSymbol = Nothing

        Return Return_Values

    End Function

    <LispFunction("ACAD_ReturnList_InfoTubulacao_CircAuto")>
    Public Function ACAD_ReturnList_InfoTubulacao_CircAuto(Rbf As ResultBuffer) As ResultBuffer

        Dim AcadTub As New LibraryTubulacao
        Dim Codigo_Trecho As String

        Dim Return_Values As New ResultBuffer
        Codigo_Trecho = ""

        Try
            ' With no arguments, LISP gets back a buffer holding one nil value, and the conduit
            ' library is not called.
            If Rbf Is Nothing OrElse System.Linq.Enumerable.Count(Rbf.AsArray) <= 0 Then
                Return_Values.Add(New TypedValue(LispDataType.Nil))
            Else

                ' Only the first argument is used, converted to text as the segment code. Any
                ' further arguments are ignored.
                Codigo_Trecho = Rbf.AsArray(0).Value.ToString


                Return_Values = AcadTub.ACAD_ReturnList_InfoTubulacao_CircAuto(Codigo_Trecho)

            End If


            Return Return_Values

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' After logging, Nothing is returned so the LISP caller receives nil.
            LibraryError.CreateErrorGalravan(ex, "Restrição na estrutura de tubulação do projeto - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0035", False, "", "suporte@empresa.example", Nothing)

            Return Nothing

        End Try

    End Function

    <LispFunction("APWR_SPDA_DrawFaraday")>
    Public Function APWR_SPDA_DrawFaraday(Rbf As ResultBuffer) As ResultBuffer

        Dim Library_Tubulacao As LibraryTubulacao

        Try

            Library_Tubulacao = New LibraryTubulacao

            With Library_Tubulacao
            End With


        Catch ex As Autodesk.AutoCAD.Runtime.Exception

        End Try

        Return Nothing

    End Function


    ''' <summary>
    ''' Abre o form de propriedades do objeto
    ''' </summary>
    <CommandMethod("PropriedadesObjeto")>
    Public Sub APWR_PropObject()

        Try

            ' The shared form field acts as a guard, so a call made while the dialog is open does
            ' nothing. It is cleared after the modal ShowDialog returns, so the next call builds a
            ' fresh form.
            If frm_ObjDetail Is Nothing Then
                frm_ObjDetail = New frmObjDetail
                frm_ObjDetail.SelectDirect = True
                frm_ObjDetail.ShowDialog()
                frm_ObjDetail = Nothing
            End If

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            LibraryError.CreateErrorGalravan(ex, "Restrição ao validar as informações de objetos - Seleção - " + ex.Message, False,
                                           mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)

        End Try

    End Sub


    ''' <summary>
    ''' Formulário de exclusão de objetos.
    ''' </summary>
    ''' <param name="Rbf"></param>
    ''' <returns></returns>
    <LispFunction("APWR_DETAIL_DeleteObject")>
    Public Function APWR_DETAIL_DeleteObject(Rbf As ResultBuffer) As ResultBuffer
        Try

            ' This form is shown modeless, so the instance stays in the field and is reused on
            ' later calls. Nothing is returned at once, before the user acts in the form.
            If frm_DetailDelete Is Nothing Then
                frm_DetailDelete = New frmDetailDelete
            End If

            With frm_DetailDelete
                .Show()
            End With
            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing
        End Try

    End Function


    <LispFunction("APWR_RESTORE_CfgTubulacao")>
    Public Function APWR_RESTORE_CfgTubulacao(Rbf As ResultBuffer) As ResultBuffer

        Try

            Dim VarVerify As Object
            Dim VarVerify2 As Object
            Dim VarVerify3 As Object

            ' The same key is read from three files: the base project config under Diretorio, the
            ' current drawing's own .cfg in the current project folder, and the project config in
            ' that folder.
            VarVerify = Galravan_GetCfg("TUBULACOES", "DIAMETRO", Diretorio + My.Settings.File_ProjectCfg)

            VarVerify2 = Galravan_GetCfg("TUBULACOES", "DIAMETRO", Diretorio + ModFramework.mVar_NameProjTactual + "\" + ModFramework.mVar_NameDgwTactual + ".cfg")

            VarVerify3 = Galravan_GetCfg("TUBULACOES", "DIAMETRO", Diretorio + ModFramework.mVar_NameProjTactual + "\" + My.Settings.File_ProjectCfg)


            ' Or is not short-circuiting, so all three values are tested, and any single empty
            ' value is enough to trigger the message and ValidateCFGFile.
            If VarVerify.ToString = "" Or VarVerify2.ToString = "" Or VarVerify3.ToString = "" Then
                MsgBox("Algumas configurações padrões de tubulações foram excluídas ou alteradas. Serão restauradas algumas configurações relacionadas ao CAD...", MsgBoxStyle.Information, "Validando configurações de CAD")
                ValidateCFGFile()
            End If

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            LibraryError.CreateErrorGalravan(ex, "Restrição ao verificar as informações relacionadas a configuração de tubulações - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0036", False, "", "suporte@empresa.example", Nothing)

        End Try

        Return Nothing

    End Function

    <LispFunction("APWR_RESTORE_CfgDimens")>
    Public Function APWR_RESTORE_CfgDimens(Rbf As ResultBuffer) As ResultBuffer

        Try

            Dim VarVerify As Object
            Dim VarVerify2 As Object
            Dim VarVerify3 As Object

            VarVerify = Galravan_GetCfg("DIMENSIONAMENTO", "TITULO", Diretorio + My.Settings.File_ProjectCfg)

            VarVerify2 = Galravan_GetCfg("DIMENSIONAMENTO", "TITULO", Diretorio + ModFramework.mVar_NameProjTactual + "\" + ModFramework.mVar_NameDgwTactual + ".cfg")

            VarVerify3 = Galravan_GetCfg("DIMENSIONAMENTO", "TITULO", Diretorio + ModFramework.mVar_NameProjTactual + "\" + My.Settings.File_ProjectCfg)


            ' Same three-file check as the conduit restore, but here the restore runs without
            ' informing the user.
            If VarVerify.ToString = "" Or VarVerify2.ToString = "" Or VarVerify3.ToString = "" Then
                ValidateCFGFile()
            End If

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            LibraryError.CreateErrorGalravan(ex, "Restrição ao verificar as informações relacionadas a configuração de dimensionamento - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0037", False, "", "suporte@empresa.example", Nothing)

        End Try

        Return Nothing

    End Function

    <LispFunction("APWR_LAYER_ReturnColor")>
    Public Function APWR_LAYER_ReturnColor(Rbf As ResultBuffer) As ResultBuffer


        ' Returns a layer's stored color to LISP as text, or nil when no row matches or the color
        ' is empty. A missing or empty layer name gives Nothing.
        Dim AeleLay As New AeleLayBLL
        Dim VarResult As ResultBuffer
        Dim VarSearch As DataRow()
        Dim VarValue As String
        Dim VarLayName As String

        Try

            If Rbf Is Nothing OrElse System.Linq.Enumerable.Count(Rbf.AsArray) <= 0 Then
                Return Nothing
            End If


            VarLayName = Rbf.AsArray(0).Value.ToString

            If VarLayName.ToString = "" Then
                Return Nothing
            End If


            ' DtAeleLay is cached across calls. An empty table is dropped so the next block
            ' reloads it, while a filled table is reused without querying again.
            If DtAeleLay IsNot Nothing Then
                If DtAeleLay.Rows.Count <= 0 Then
                    DtAeleLay = Nothing
                End If
            End If

            If DtAeleLay Is Nothing Then
                With AeleLay
                    ' CODLAY is set to an empty string before S_sp_AeleLay runs, and its result
                    ' becomes the whole table searched by every later lookup.
                    .CODLAY = ""
                    DtAeleLay = .S_sp_AeleLay
                End With
            End If

            ' Single quotes are doubled so DataTable.Select reads them as literal text; a layer
            ' named E'1 becomes the filter value 'E''1'.
            VarSearch = DtAeleLay.Select(AeleLay._LAYNOME & " = '" & VarLayName.Replace("'", "''") & "'")
            VarValue = ""

            If System.Linq.Enumerable.Count(VarSearch) > 0 Then
                ' If names repeat, only the first matching row supplies the color.
                VarValue = VarSearch(0).Item(AeleLay._LAYCOR)
            End If

            VarResult = New ResultBuffer
            With VarResult


                If VarValue.ToString = "" Then
                    .Add(New TypedValue(LispDataType.Nil))
                Else

                    .Add(New TypedValue(LispDataType.Text, VarValue.ToString))

                End If
            End With

            Return VarResult

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao verificar as informações relacionadas a layers de objetos - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0037", False, "", "suporte@empresa.example", Nothing)
            Return Nothing

        Finally
            AeleLay = Nothing
        End Try

    End Function

    <LispFunction("APWR_DIMENS_AgrupCirc")>
    Public Function APWR_DIMENS_AgrupCirc(Rbf As ResultBuffer) As ResultBuffer

        Try

            Dim APWR_Tubo As New LibraryTubulacao
            ' Failures go to a message box instead of the logger, and Nothing is returned in every
            ' case.
            APWR_Tubo.APWR_Dimens_GetAgrupCircuito()
            APWR_Tubo = Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox(ex.Message)
        End Try

        Return Nothing

    End Function

    <CommandMethod("LerTodasTub")>
    Public Sub LerTodasTub()


        Dim AcadTub As New LibraryTubulacao


        ' Passes an empty segment code and discards whatever the helper returns. There is no Try
        ' block, so any exception reaches AutoCAD.
        AcadTub.ACAD_ReturnList_InfoTubulacao("")

        AcadTub = Nothing

    End Sub


    <LispFunction("TubEletrica")>
    Public Function TubEletrica(Rbf As ResultBuffer) As ResultBuffer

        Try
            Dim VarForm As New frmTubulacao
            ' The dialog's conduit group is set to the electrical class code from settings before
            ' the modal form opens.
            VarForm.GrupoConduto = My.Settings.Tub_CodClas_Eletrica
            VarForm.ShowDialog()
            VarForm = Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de tubulação geral - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)

        End Try

        Return Nothing

    End Function


    <LispFunction("allvisible")>
    Public Function VisibleAll(Rbf As ResultBuffer) As ResultBuffer

        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor

        Try

            ' res is declared Object, so Status and Value.GetObjectIds are resolved by late
            ' binding at runtime. SelectAll is called with no filter.
            Dim res As Object = ed.SelectAll

            ' If the prompt status is OK, objects were selected
            If res.Status <> (PromptStatus.OK) Then
                Return Nothing
            End If

            Dim trans As Transaction = Core.Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction()

            ' A single transaction covers every entity. If opening any entity for write fails, the
            ' transaction is disposed without Commit, so no visibility change is kept, and the
            ' catch returns Nothing.
            Using (trans)

                For Each myObj As ObjectId In res.Value.GetObjectIds
                    Dim acEnt As Entity = trans.GetObject(myObj, OpenMode.ForWrite)
                    acEnt.Visible = True
                Next
                trans.Commit()

            End Using

            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            Return Nothing

        End Try

    End Function

End Class
