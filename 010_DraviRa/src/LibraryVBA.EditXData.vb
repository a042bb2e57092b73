' Exposes AutoCAD LISP functions and one .NET method that locate drawing objects by handle and
' either write extended entity data (XData) onto them, split a delimited string, or rewrite a
' block's attribute texts. EditXDataProp and EditXDataProp_NET take the first ResultBuffer items
' held in the shared ArrayReturnForm list and store them under mVar_AdsAppName and
' mVar_AdsAppNameComplement, so that list must be filled before either runs. SetXDataObject builds
' its own XData, taking a class code from the AeleBase table through ConnApower. EditBlock decodes
' a handle and a content string, opens the block in a transaction and sets each attribute from a
' line whose tag matches.
Imports Autodesk.AutoCAD.Runtime
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports acDoc = Autodesk.AutoCAD.ApplicationServices.Document
Imports acDb = Autodesk.AutoCAD.DatabaseServices
Imports acEd = Autodesk.AutoCAD.EditorInput
Imports acGm = Autodesk.AutoCAD.Geometry
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices
Imports System.Runtime.InteropServices
Imports System.Linq
Imports System.ComponentModel
Imports System.Data
Imports System.Data.DataTableExtensions
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.DatabaseServices
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Partial Public Class LibraryVBA

    ''' <summary>
    ''' The first argument is the object's handle. Returns "T" once the XData is written, "F" if
    ''' anything throws, and Nothing for null or empty input.
    ''' </summary>
    <LispFunction("EditXDataProp")> _
    Public Function EditXDataProp(ByVal rBf As ResultBuffer) As ResultBuffer
        If rBf Is Nothing OrElse (rBf.AsArray().Count <= 0) Then
            Return Nothing
        End If
        Dim resbufc As ResultBuffer
        Dim resbuff As ResultBuffer
        Dim output As New ResultBuffer
        Try
            Dim i As Int16 = 0
            Dim bSucess As String = ""
            Dim cHnd As String = ""
            Dim Status As Int16 = 0

            'Selecao de objeto por XDATA dicionario /
            Dim LHnd As String
            LHnd = rBf.AsArray(0).Value
            ' Status counts the ResultBuffers found so far, and other items are skipped. The first
            ' buffer becomes resbufc, the second becomes resbuff, and the loop stops there. For
            ' example, {"x", rb1, 5, rb2, rb3} gives rb1 and rb2, and rb3 is ignored. With only
            ' one buffer, resbuff stays Nothing and only the main application's XData is written.
            For i = 0 To ArrayReturnForm.Count - 1
                If TypeOf (ArrayReturnForm(i)) Is ResultBuffer Then
                    Select Case Status
                        Case 0
                            Status += 1
                            resbufc = CType(ArrayReturnForm.Item(i), ResultBuffer)
                        Case 1
                            Status += 1
                            resbuff = CType(ArrayReturnForm.Item(i), ResultBuffer)
                            Exit For
                    End Select
                End If
            Next
            ' LibraryCad is created on first use and reused by later calls.
            If LibraryCad Is Nothing Then LibraryCad = New LibraryCad
            Dim objobj = LibraryCad.ObjectFromHandle(LHnd, Nothing)
            ' If no object is returned for the handle, reading ObjectId throws, and the catch
            ' turns that into "F".
            Dim cobId = objobj.ObjectId
            If Not resbufc Is Nothing Then LibraryCad.SetXData(cobId, mVar_AdsAppName, resbufc, True, Nothing)
            If Not resbuff Is Nothing Then LibraryCad.SetXData(cobId, mVar_AdsAppNameComplement, resbuff, True, Nothing)


            With output
                .Add(New TypedValue(LispDataType.Text, "T"))
            End With
        Catch ex As Exception
            With output
                .Add(New TypedValue(LispDataType.Text, "F"))
            End With
        Finally
            ' LibraryReference is cleared whether the write succeeded or failed.
            LibraryReference = Nothing
        End Try
        Return output
    End Function
    ''' <summary>
    ''' The arguments are (delimiter, text), and the function returns the piece before the first
    ''' delimiter and the piece after it. For example, "-" and "A-B-C" give "A" and "B", and any
    ''' further pieces are dropped. Text without the delimiter has no second piece, so the Try
    ''' returns Nothing.
    ''' </summary>
    <LispFunction("SplitField")> _
    Public Function ReturnFieldSplit(Rbf As ResultBuffer) As ResultBuffer
        If Rbf Is Nothing Then
            Return Nothing
        End If
        ' An empty delimiter returns Nothing before anything is split.
        If Rbf.AsArray(0).Value.ToString = "" Then
            Return Nothing
        End If
        Dim ResultBuff As New ResultBuffer
        Dim param1 As String = Rbf.AsArray()(0).Value.ToString
        Dim param2 As String = Rbf.AsArray()(1).Value.ToString
        Try
            With ResultBuff
                .Add(New acDb.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, param2.ToString.Split(param1)(0)))
                .Add(New acDb.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, param2.ToString.Split(param1)(1)))
            End With
            Return ResultBuff
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' A .NET-side counterpart of EditXDataProp with no return value. It uses its own LibraryCad
    ''' instance, and the two buffers must sit next to each other in ArrayReturnForm.
    ''' </summary>
    Public Sub EditXDataProp_NET(rBf As ResultBuffer)
        If rBf Is Nothing Then
            Exit Sub
        End If
        If rBf.AsArray(0).Value.ToString = "" Then
            Exit Sub
        End If
        Dim objXd As New LibraryCad
        Dim cHnd As String = rBf.AsArray(0).Value.ToString
        Try
            Dim i As Int16 = 0
            Dim bSucess As String = ""
            Dim cHndAux As String = ""
            Dim Co As Int16 = 0
            Dim aObject As New ArrayList
            Dim xProp As ResultBuffer
            Dim bSigla As Boolean = True
            Dim xPropCompl As ResultBuffer = Nothing
            Dim objXDt As BlockReference

            ' objXDt is typed BlockReference, so a handle that leads to another kind of object
            ' fails the cast here with VB error 13.
            objXDt = objXd.ObjectFromHandle(cHnd, Nothing)

            ' Advances Co to the first ResultBuffer in the list. If there is none, indexing runs
            ' past the end and the catch handles it.
            Do While Not TypeOf (ArrayReturnForm.Item(Co)) Is ResultBuffer
                Co += 1
            Loop
            If Not TypeOf ArrayReturnForm.Item(Co) Is ResultBuffer And Not TypeOf ArrayReturnForm.Item(Co + 1) Is ResultBuffer Then
                Exit Sub
            End If
            xProp = CType(ArrayReturnForm.Item(Co), ResultBuffer)
            ' The complement buffer is used only when the very next item is a ResultBuffer.
            ' Otherwise xPropCompl is passed on as Nothing.
            If TypeOf (ArrayReturnForm.Item(Co + 1)) Is ResultBuffer Then
                xPropCompl = CType(ArrayReturnForm.Item(Co + 1), ResultBuffer)
            End If
            If TypeOf (objXDt) Is BlockReference Then
                objXd.SetXData(objXDt.ObjectId, mVar_AdsAppName, xProp, True, Nothing)
                objXd.SetXData(objXDt.ObjectId, mVar_AdsAppNameComplement, xPropCompl, True, Nothing)
            End If
            objXd = Nothing
        Catch ex As Exception
            ' Error 13 (type mismatch, for example when the object is not a block) is ignored
            ' silently. Every other error is reported through LibraryError.
            Dim errr As Int32 = Err.Number
            If errr = 13 Then
            Else
                LibraryError.CreateErrorGalravan(Err, "Error settings editXDataProp - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA005", False, "", "suporte@empresa.example", Nothing)
            End If
        Finally
            LibraryReference = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' The arguments are: element code, object handle, optional scale, and optional linking code.
    ''' The function writes one XData record for mVar_AdsAppName.
    ''' </summary>
    <LispFunction("SetXDataObject")> _
    Public Sub SetXDataObject(ByVal Rbf As ResultBuffer)
        Try
            Dim bQtdCarac As Boolean = True
            Dim sCodEle As String = ""
            Dim sIDCAD As String = ""
            Dim sNuPV As String = ""
            Dim dEsc As Decimal = 0
            Dim sCodVin As String = ""
            Dim sObserv As String = ""
            If Rbf Is Nothing Then Exit Sub
            If Rbf.AsArray(0).Value.ToString = "" Then Exit Sub
            If Rbf.AsArray().Count >= 3 Then bQtdCarac = False
            sCodEle = Rbf.AsArray(0).Value.ToString
            If Rbf.AsArray().Count >= 2 Then sIDCAD = Rbf.AsArray(1).Value.ToString
            ' Only the text before the first "|" is parsed, and the leading "0" makes an empty
            ' value parse as 0. For example, "2.5|x" becomes "02.5", which gives 2.5. A value such
            ' as "-1" becomes "0-1", which fails to parse and is reported by the catch.
            If Rbf.AsArray.Count >= 3 Then If Rbf.AsArray(2).Value.ToString.Contains("|") Then dEsc = Double.Parse("0" & Rbf.AsArray(2).Value.ToString.Split("|")(0)) Else dEsc = Double.Parse("0" & Rbf.AsArray(2).Value.ToString)
            If Rbf.AsArray.Count >= 4 Then sCodVin = Rbf.AsArray(3).Value.ToString()
            ' Both the element code and the handle are required; blank values end the call with no
            ' change.
            If sCodEle.Trim() = "" Then Exit Sub
            If sIDCAD.Trim() = "" Then Exit Sub
            ' The element code is passed through CompleteString with the configured CodEle_LenChar
            ' length and "0" as the fill character, so it has the same form as the stored CodEle
            ' values.
            sCodEle = CompleteString(sCodEle, My.Settings.CodEle_LenChar, "0", True)
            ' OleDb binds "?" placeholders by position, so the name "@CodEle" has no effect on the
            ' match.
            Dim daTable As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM AeleBase Where CodEle = ?", ConnApower)
            daTable.SelectCommand.Parameters.AddWithValue("@CodEle", sCodEle)
            Dim dtTable As New System.Data.DataTable
            Dim sCodCla As String = ""
            daTable.Fill(dtTable)
            ' Only the first matching row is used. With no match, the class code is written as an
            ' empty string.
            If dtTable.Rows.Count > 0 Then sCodCla = dtTable.Rows(0).Item("CodClas").ToString
            daTable = Nothing
            dtTable = Nothing

            'Selecao de objeto por XDATA dicionario /
            If LibraryCad Is Nothing Then LibraryCad = New LibraryCad
            Dim objobj = LibraryCad.ObjectFromHandle(sIDCAD, Nothing)
            Dim cobId = objobj.ObjectId
            ' Group 1001 starts the application's block. The 1000 strings follow in order: class
            ' code, element code, sNuPV (always empty here), then the real scale under group 1040,
            ' then the linking code. Readers depend on this order.
            Dim xData As New ResultBuffer
            With xData
                .Add(New TypedValue(1001, mVar_AdsAppName))
                .Add(New TypedValue(1000, sCodCla))
                .Add(New TypedValue(1000, sCodEle))
                .Add(New TypedValue(1000, sNuPV))
                .Add(New TypedValue(1040, dEsc))
                .Add(New TypedValue(1000, sCodVin))
            End With
            LibraryCad.SetXData(cobId, mVar_AdsAppName, xData, True, Nothing)
        Catch ex As Exception
            ' Any failure, including a parse error or a database error, is reported rather than
            ' rethrown.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SetXdataObject", True, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub
    <LispFunction("EditBlock")>
    Public Sub EditBlock(ByVal rBf As ResultBuffer)
        If rBf Is Nothing Then
            Exit Sub
        End If
        If rBf.AsArray(0).Value.ToString = "" Then
            Exit Sub
        End If
        Dim objXd As New LibraryCad
        Dim Conteudo As String = ""
        Dim ArraysVar(5) As String
        mVar_DtTubulacao_FULL = Nothing
        Try
            Dim HandObj As String
            Dim mCodEle As String
            Dim Att2Val As String
            Dim ArrContVar As ArrayList

            ArrContVar = New ArrayList
            Dim Enable As Boolean = True
            ' The payload is whatever follows the first "¹". Input without "¹" has no element at
            ' index 1, so the call fails into the catch.
            Dim sConteudo = Split(rBf.AsArray(0).Value.ToString, "¹")(1)
            If sConteudo = "" Then
                Exit Sub
            Else
                ' The first Block_QtdHandle characters, with spaces removed, form the hexadecimal
                ' handle.
                HandObj = Replace(Mid(sConteudo, 1, My.Settings.Block_QtdHandle), " ", "")
                ' The content always starts at character 8, so this split lines up with the handle
                ' only when Block_QtdHandle is 7.
                mCodEle = Mid(sConteudo, 8, Len(sConteudo) - My.Settings.Block_QtdHandle)

                Err.Clear()

                Dim doc As acDoc = acApp.DocumentManager.MdiActiveDocument
                Dim dbc As Database = doc.Database
                Dim resbuff As ResultBuffer = Nothing
                Using tr As Transaction = dbc.TransactionManager.StartTransaction
                    ' The handle text is read as hexadecimal. For example, "2F3A1" gives 193441.
                    Dim HandleNumber As Int64 = Convert.ToInt64(HandObj.ToString, 16)
                    Dim Handle As Handle = New Handle(HandleNumber)
                    Dim AcadId As ObjectId = dbc.GetObjectId(False, Handle, 0)
                    Dim Block As BlockReference
                    ' The object is opened for write. If it is not a block reference, the
                    ' assignment fails with error 13, which shows the restriction message below.
                    Block = tr.GetObject(AcadId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
                    If Not Block Is Nothing Then
                        ArrContVar = CType(FormataArrayTxt(mCodEle), ArrayList)
                        Dim iRet As Int32 = 0

                        If TypeOf Block Is BlockReference Then
                            If Not Block.AttributeCollection Is Nothing Then
                                For Each attId As ObjectId In Block.AttributeCollection
                                    Dim attRef As AttributeReference
                                    Dim AttObId As ObjectId = attId
                                    ' If the block's "APWR" XData has "0201" as its second value,
                                    ' Enable becomes false and attribute rotation is left as it
                                    ' was.
                                    Dim Xdataaux = CType(Block.GetXDataForApplication("APWR"), ResultBuffer)
                                    If Not Xdataaux Is Nothing Then
                                        If UBound(Xdataaux.AsArray()) >= 1 Then
                                            If Xdataaux.AsArray()(1).Value.ToString() = "0201" Then Enable = False
                                        End If
                                    End If
                                    attRef = TryCast(AttObId.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead, False), AttributeReference)
                                    attRef.UpgradeOpen()
                                    ' Each line holds the tag in its first 3 characters and the
                                    ' value from character 5, trimmed. For example, "ABC= Rua 1"
                                    ' sets tag ABC to "Rua 1". Only the first matching line is
                                    ' applied to each attribute.
                                    For Each Linha As Object In ArrContVar
                                        If Linha <> "" Then
                                            If Mid(Linha, 1, 3) = attRef.Tag Then
                                                Att2Val = Trim(Mid(Linha, 5, 255))
                                                attRef.TextString = Att2Val
                                                If Enable = True Then
                                                    ' A Nothing rotation resets the attribute to 0, -1
                                                    ' copies the block's rotation, and any other value
                                                    ' is used as given, in radians.
                                                    If mVar_Rotation Is Nothing Then
                                                        If Enable = True Then
                                                            attRef.Rotation = 0
                                                        End If
                                                    ElseIf mVar_Rotation = -1 Then
                                                        attRef.Rotation = Block.Rotation
                                                    Else
                                                        attRef.Rotation = mVar_Rotation
                                                    End If
                                                End If

                                                attRef.DowngradeOpen()
                                                Exit For

                                            End If
                                        End If
                                    Next
                                Next
                            End If
                        End If
                    End If
                    ' Committing stores the new texts and rotations. Leaving the Using block
                    ' without a commit, as happens on an exception, discards them.
                    tr.Commit()
                End Using
            End If
        Catch ex As Exception
            Dim errr As Int32 = Err.Number
            ' A type mismatch is shown to the user as an editing restriction; other errors are
            ' logged through LibraryError.
            If errr = 13 Then
                MsgBox("Restrição de edição - Registro de CAD - " & ex.Message, vbInformation, "Registro CAD")
            Else
                LibraryError.CreateErrorGalravan(Err, "Error settings BlockAtt - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA005", False, "", "suporte@empresa.example", Nothing)
            End If
        Finally
            LibraryReference = Nothing
        End Try

    End Sub

End Class
