' Connects drawing objects in the active AutoCAD document to rows of an OleDb library database:
' elements, layers, preset values and class definitions. A class row's Des_Field lists field codes
' separated by "|", and a field's position in that list, offset by 3, gives the xdata item where
' an object stores that value. The circuit listing, power summing and height routines all rely on
' that layout. Other routines insert library blocks with attributes, export and recreate text
' styles through a pipe-delimited file, and collect groups or blocks by their xdata for LISP
' callers as ResultBuffers. Queries go through either the cached ApwrConn_ or a shared
' Component_Library connection. Most drawing routines open their own transaction, while a few work
' inside one the caller passes.
Imports System.IO
Imports System.Drawing
Imports Galravan.Library.Db
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports LispDataType = Autodesk.AutoCAD.Runtime.LispDataType

Partial Public Class LibrarySymbol

    ''' <summary>
    ''' Cached connection, opened on the first call to ValidateConnApower_ and reused by
    ''' GetLabelForm, ConfigFormClas and SumQDC_Drawing for the life of this instance; once set it
    ''' is not checked again.
    ''' </summary>
    Dim ApwrConn_ As OleDb.OleDbConnection
    ''' <summary>
    ''' Per-instance error reporter; each catch that uses it passes the exception, a message,
    ''' mVar_NameClass and a method tag, so a report can be traced to the method that raised it.
    ''' </summary>
    Dim LibraryError As New LibraryError
    ''' <summary>
    ''' Class name handed to every LibraryError report from this class; it is shared because it is
    ''' the same for every instance.
    ''' </summary>
    Private Shared mVar_NameClass As String = "LibrarySymbol"

#Region "Method Select Object"

    ''' <summary>
    ''' Scans every entry of the ACAD_GROUP dictionary under the named-objects dictionary and
    ''' returns the ObjectIds of groups that carry xdata registered under appName, in dictionary
    ''' order. The array starts as Nothing and grows by one with ReDim Preserve per match, so a
    ''' drawing with no matching group returns Nothing rather than an empty array, and callers must
    ''' test for Nothing. On failure the catch shows the message, disposes the transaction and also
    ''' returns Nothing.
    ''' </summary>
    Public Function SelectObject_SelectWithXData_Group(appName As String)
        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim acCurDb As Database = HostApplicationServices.WorkingDatabase

        Dim acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
        Dim ObjId() As ObjectId = Nothing
        Dim CountM As Integer = 0
        Try
            Dim gs As DBDictionary = CType(acTrans.GetObject(acCurDb.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)
            Dim NameGroup_ As ArrayList
            Dim Gr As Group
            Dim GroupDict As DBDictionary = CType(acTrans.GetObject(gs.GetAt("ACAD_GROUP"), OpenMode.ForRead), DBDictionary)
            NameGroup_ = New ArrayList

            Dim Data
            Dim newEntry
            Dim newAdd
            For Each newAdd In GroupDict
                ' The loop variable is untyped, so it is cast to DBDictionaryEntry to get the key,
                ' which GetAt then turns into the group's ObjectId.
                Gr = CType(acTrans.GetObject(GroupDict.GetAt(CType(newAdd, DBDictionaryEntry).Key.ToString), OpenMode.ForRead), Group)
                NameGroup_.Add(Gr.Name.ToString)
                Data = CType(Gr, DBObject).GetXDataForApplication(appName)
                newEntry = CType(newAdd, DBDictionaryEntry)
                ' GetXDataForApplication gives Nothing when the group has no xdata for appName, so
                ' only groups registered under that application are collected.
                If Data IsNot Nothing Then
                    ReDim Preserve ObjId(CountM)
                    ObjId(CountM) = CType(Gr, DBObject).ObjectId
                    CountM += 1
                End If
            Next
            acTrans.Commit()
            Return ObjId
        Catch ex As Exception
            MsgBox(ex.Message)
            acTrans.Dispose()
            Return Nothing
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Sorts each id into valid or invalid by the ASCII strings in its xdata for the application
    ''' named by root.Value, and by default strips the data from invalid ones. root must be the
    ''' application-name TypedValue, since it is both the lookup key and the only entry left after
    ''' stripping. Objects with no xdata for that application are always invalid. Both collections
    ''' are owned by the caller and only appended to.
    ''' </summary>
    Private Sub FindValidStripInvalid(tr As Transaction, root As TypedValue, ids As ObjectId(), valid As ObjectIdCollection, invalid As ObjectIdCollection, Optional strip As Boolean = True, Optional ByVal handPref As String = "")
        Dim validOid As Boolean
        Dim eid As ObjectId
        Dim dbObj As DBObject
        For Each eid In ids
            validOid = False
            ' Opened for read; the upgrade to write happens only for an invalid object when strip
            ' is True.
            dbObj = tr.GetObject(eid, OpenMode.ForRead)
            Dim data As ResultBuffer = dbObj.GetXDataForApplication(root.Value)
            Try
                If Not data Is Nothing Then
                    Dim reacHandle As String
                    Dim td As TypedValue
                    For Each td In data
                        If td.TypeCode = DxfCode.XDataAsciiString Then
                            reacHandle = td.Value.ToString
                            ' The first string that starts with handPref decides the outcome:
                            ' equal to handPref plus the object's own handle marks it valid and
                            ' the scan goes on, and any other such string ends the scan. With the
                            ' default empty prefix every string qualifies, so an object with
                            ' handle 2A3 whose first string is "2A3" is valid, while a first
                            ' string of "2A4" leaves it invalid.
                            If reacHandle.StartsWith(handPref) Then
                                If reacHandle = handPref & dbObj.Handle.ToString Then
                                    valid.Add(eid)
                                    validOid = True
                                Else : Exit For

                                End If
                            End If
                        End If  ' R16 Dxfcode is ascii string
                    Next '  R07 find typed value
                End If 'R08 is there any xdata

                If Not validOid Then
                    invalid.Add(eid)
                    If strip Then
                        dbObj.UpgradeOpen()
                        ' The new buffer holds only the application entry, so the strings that
                        ' followed it are dropped from the object.
                        dbObj.XData = New ResultBuffer({root})
                    End If
                End If
            Finally
                ' Disposed in Finally for each object, so the buffer is released even when
                ' UpgradeOpen or the XData assignment throws.
                If Not (data Is Nothing) Then DirectCast(data, IDisposable).Dispose()
            End Try
        Next 'R03 object in root(selection
    End Sub

#End Region
    ''' <summary>
    ''' Opens the database of type "APOWER_" through LibraryConnection only while ApwrConn_ is
    ''' Nothing, then returns the cached connection. Later calls get the same object without
    ''' reopening it, so a connection that has been closed elsewhere stays cached.
    ''' </summary>
    Public Function ValidateConnApower_()
        If ApwrConn_ Is Nothing Then
            Dim LibraryConnection As New LibraryConnection
            With LibraryConnection
                .TypeDb = "APOWER_"
                ApwrConn_ = CType(.Galravan_OpenConnectionDB(), OleDb.OleDbConnection)
            End With
            LibraryConnection = Nothing
        End If
        Return ApwrConn_
    End Function

    ''' <summary>
    ''' Returns the first AeleLay row whose CodLay matches, or Nothing. A Nothing code is sent as ""
    ''' so the query still runs. The shared Component_Library connection is validated only while it
    ''' is Nothing. A failure shows a message box and also returns Nothing, so callers cannot tell
    ''' an error from a missing row.
    ''' </summary>
    Public Function GetRow_Layer(CodLay As String) As Object
        Try
            If Component_Library.ConnApower Is Nothing Then Component_Library.ValidateConnection("all")
            ' OleDb binds "?" placeholders by position and ignores the parameter name, which is
            ' why one AddWithValue fills the single placeholder.
            Dim Da As New OleDb.OleDbDataAdapter("Select * From AeleLay Where CodLay = ?", Component_Library.ConnApower)
            Da.SelectCommand.Parameters.AddWithValue("?", If(CodLay, ""))
            Dim Dt As New DataTable
            Da.Fill(Dt)
            If Dt.Rows.Count > 0 Then
                Return Dt.Rows(0)
            Else : Return Nothing
            End If
        Catch ex As Exception
            MsgBox("Falha ao consultar as informações por ENome dos dados padrões para visualização - " & ex.Message, MsgBoxStyle.Information, "Consulta")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Same pattern as GetRow_Layer against AELEBase keyed by CodEle: the first matching DataRow,
    ''' or Nothing when nothing matches or the query fails.
    ''' </summary>
    Public Function GetRow_CodEle(CodEle As String) As Object
        Try
            If Component_Library.ConnApower Is Nothing Then Component_Library.ValidateConnection("all")
            Dim Da As New OleDb.OleDbDataAdapter("Select * From AELEBase Where CodEle = ?", Component_Library.ConnApower)
            Da.SelectCommand.Parameters.AddWithValue("?", If(CodEle, ""))
            Dim Dt As New DataTable
            Da.Fill(Dt)
            If Dt.Rows.Count > 0 Then
                Return Dt.Rows(0)
            Else : Return Nothing
            End If
        Catch ex As Exception
            MsgBox("Falha ao consultar as informações por CodEle dos dados padrões para visualização - " & ex.Message, MsgBoxStyle.Information, "Consulta")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Looks up AELEBase by element name instead of code; with duplicate names only the first row
    ''' the provider returns is used.
    ''' </summary>
    Public Function GetRow_EleNome(EleNome As String) As Object
        Try
            If Component_Library.ConnApower Is Nothing Then Component_Library.ValidateConnection("all")
            Dim Da As New OleDb.OleDbDataAdapter("Select * From AELEBase Where EleNome = ?", Component_Library.ConnApower)
            Da.SelectCommand.Parameters.AddWithValue("?", If(EleNome, ""))
            Dim Dt As New DataTable
            Da.Fill(Dt)
            If Dt.Rows.Count > 0 Then
                Return Dt.Rows(0)
            Else : Return Nothing
            End If
        Catch ex As Exception
            MsgBox("Falha ao consultar as informações por ENome dos dados padrões para visualização - " & ex.Message, MsgBoxStyle.Information, "Consulta")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns EleEsc of the first matching element as text. Unlike the GetRow methods, a missing
    ''' row or a failure yields "" rather than Nothing, and a DBNull value also becomes "" through
    ''' ToString.
    ''' </summary>
    Public Function GetEleEsc_Object(CodEle As String) As Object
        Try
            If Component_Library.ConnApower Is Nothing Then Component_Library.ValidateConnection("all")
            Dim Da As New OleDb.OleDbDataAdapter("Select EleEsc From AELEBase Where CodEle = ?", Component_Library.ConnApower)
            Da.SelectCommand.Parameters.AddWithValue("?", If(CodEle, ""))
            Dim Dt As New DataTable
            Da.Fill(Dt)
            Da = Nothing
            If Dt.Rows.Count > 0 Then
                Return Dt.Rows(0)("EleEsc").ToString
            Else : Return ""
            End If
        Catch ex As Exception
            MsgBox("Falha ao consultar a descrição dos dados padrões para visualização (escala) - " & ex.Message, MsgBoxStyle.Information, "Consulta")
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Reads the whole AELEBase row but returns only EleNome as text; "" covers no match, DBNull
    ''' and errors alike.
    ''' </summary>
    Public Function GetEleNome_Object(CodEle As String) As Object
        Try
            If Component_Library.ConnApower Is Nothing Then Component_Library.ValidateConnection("all")
            Dim Da As New OleDb.OleDbDataAdapter("Select * From AELEBase Where CodEle = ?", Component_Library.ConnApower)
            Da.SelectCommand.Parameters.AddWithValue("?", If(CodEle, ""))
            Dim Dt As New DataTable
            Da.Fill(Dt)

            If Dt.Rows.Count > 0 Then
                Return Dt.Rows(0)("EleNome").ToString

            Else : Return ""
            End If
        Catch ex As Exception
            MsgBox("Falha ao consultar a descrição dos dados padrões para visualização - " & ex.Message, MsgBoxStyle.Information, "Consulta")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Calls ValidateConnection("all") on every call, not only when the connection is Nothing, then
    ''' returns CodClas of the first matching element, or "" when there is none.
    ''' </summary>
    Public Function GetCodClas_Object(CodEle As String) As Object
        Try
            Call Component_Library.ValidateConnection("all")
            Dim DaBase As New OleDb.OleDbDataAdapter("Select * From AELEBase Where CodEle = ?", Component_Library.ConnApower)
            DaBase.SelectCommand.Parameters.AddWithValue("?", If(CodEle, ""))
            Dim DtBase As New DataTable
            DaBase.Fill(DtBase)

            If DtBase.Rows.Count > 0 Then
                Return DtBase.Rows(0)("CodClas").ToString
            Else : Return ""
            End If
        Catch ex As Exception
            MsgBox("Falha ao consultar a classe dos dados padrões para visualização - " & ex.Message, MsgBoxStyle.Information, "Consulta")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole AELEPVAL table for the element when it has at least one row. An empty
    ''' result and a failure both return Nothing, so callers test for Nothing before reading Rows.
    ''' </summary>
    Public Function GetData_AelePVal_DefaultValue(CodEle As String) As Object
        Dim DaAelePVal As OleDb.OleDbDataAdapter
        Dim DtAelePVal As DataTable
        Try
            Call Component_Library.ValidateConnection("all")
            DaAelePVal = New OleDb.OleDbDataAdapter("Select * From AELEPVAL Where CodEle = ?", Component_Library.ConnApower)
            DaAelePVal.SelectCommand.Parameters.AddWithValue("?", If(CodEle, ""))
            DtAelePVal = New DataTable
            DaAelePVal.Fill(DtAelePVal)
            If DtAelePVal.Rows.Count > 0 Then
                Return DtAelePVal
            Else : Return Nothing
            End If
        Catch ex As Exception
            MsgBox("Falha ao consultar os dados padrões para visualização - " & ex.Message, MsgBoxStyle.Information, "Consulta")
            Return Nothing
        End Try
    End Function

#Region "Style"

    ''' <summary>
    ''' With TypeReturn "save" the drawing is skipped, and each string in ArrayStyleSave becomes one
    ''' line of NameStyleFile inside FolderStyle under the install path. The folder is created if
    ''' needed and the file is replaced. Any other value opens the current drawing's table styles;
    ''' "consult" then returns ListTableStyles and every other value returns True. Errors show a
    ''' message box and return Nothing, which is neither True nor a list.
    ''' </summary>
    Public Function SaveTableSytleCad(TypeReturn As String, ArrayStyleSave As ArrayList)
        Dim ListTableStyles As ArrayList
        Try
            If TypeReturn = "save" Then

            Else

                Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Dim acCurDb As Database = acDoc.Database
                Dim TRANS As Transaction = acCurDb.TransactionManager.StartTransaction()
                Dim ed As Editor = acDoc.Editor

                ListTableStyles = New ArrayList
                Dim NameStyle As String = ""
                Dim textStyleName As String = ""
                Dim pitchFamily As Integer = 0
                Dim Annotative As Integer = 0
                Dim ObjPropertie As Object = Nothing
                Dim ObjPropertie2 As Object = Nothing
                Dim SXFName As String = ""
                Dim fileNamestyle As String = ""
                Dim Shape As Boolean = True
                Dim TypeFace As String = ""
                Dim Bold As Boolean = True
                Dim Italic As Boolean = True
                Dim characterSet As Integer = 0
                Dim PriorSize As String = ""
                Dim ObliingAngle As String = ""
                Dim WidthFactor As Double = 0
                Dim TextSize As Double = 0
                Dim VertiMode As Boolean = True

                ' The Using disposes the transaction without Commit, which is enough here because
                ' the styles are only opened for read.
                Using CADTransaction As Transaction = TRANS
                    Dim DBD As DBDictionary = TRANS.GetObject(acCurDb.TableStyleDictionaryId, OpenMode.ForRead)

                    For Each DBD2 As DBDictionaryEntry In DBD
                        Dim ts As TableStyle = TRANS.GetObject(DBD2.Value, OpenMode.ForRead)
                    Next
                End Using

                Select Case TypeReturn
                    Case "consult"
                        Return ListTableStyles
                    Case "save"

                    Case Else
                        Return True
                End Select

            End If
            ' Only "save" reaches this point, since every other TypeReturn returns inside the
            ' Select above. SaveSytleCad writes to this same path, so each of the two methods
            ' replaces the other's file.
            ListTableStyles = ArrayStyleSave
            If Not My.Computer.FileSystem.DirectoryExists(GetAppInstall() & My.Settings.FolderStyle) Then
                My.Computer.FileSystem.CreateDirectory(GetAppInstall() & My.Settings.FolderStyle)
            End If
            Dim objStream As StreamWriter
            ' Append is False, so any earlier content is discarded. Encoding.Default is the
            ' system's active code page, so characters outside it may not be preserved.
            objStream = New StreamWriter(GetAppInstall() & My.Settings.FolderStyle & "\" & My.Settings.NameStyleFile, False, System.Text.Encoding.Default)
            For Each item As String In ListTableStyles
                objStream.WriteLine(item)
            Next
            objStream.Close()
            Return True
        Catch ex As Exception
            MsgBox("Restrição de criação de Style (CAD) - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Appends the family name of every installed font to Cbo without clearing it, so a second call
    ''' lists each font twice. Any exception is swallowed, and the result is always True.
    ''' </summary>
    Public Function ListAllFontsWindows(Cbo As System.Windows.Forms.ComboBox)
        Dim installedFontCollection As New System.Drawing.Text.InstalledFontCollection()
        ' Get the array of FontFamily objects.
        Try
            For Each element As FontFamily In installedFontCollection.Families
                Cbo.Items.Add(element.Name)
            Next
        Catch
        End Try
        Return True
    End Function
    ''' <summary>
    ''' With "consult", returns one line per text style in the drawing, each holding 17 values
    ''' joined by "|" in the order CreateSytleCad reads them back. With "save", writes
    ''' ArrayStyleSave to the same style file as SaveTableSytleCad, one line per item, replacing its
    ''' contents. Other values read the styles and return True. An error shows a message box and
    ''' returns Nothing.
    ''' </summary>
    Public Function SaveSytleCad(TypeReturn As String, ArrayStyleSave As ArrayList)
        Dim ListTableStyles As ArrayList
        Try
            If TypeReturn = "save" Then

            Else

                Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Dim acCurDb As Database = acDoc.Database
                Dim TRANS As Transaction = acCurDb.TransactionManager.StartTransaction()
                Dim ed As Editor = acDoc.Editor

                ListTableStyles = New ArrayList
                Dim NameStyle As String = ""
                Dim textStyleName As String = ""
                Dim fileNamestyle As String = ""
                Dim Italic As Boolean
                Dim TypeFace As String = ""
                Dim Bold As Boolean
                Dim VertiMode As Boolean
                Dim Shape As Boolean
                Dim pitchFamily As Integer
                Dim characterSet As Integer
                Dim PriorSize As String = ""
                Dim ObliingAngle As String = ""
                Dim WidthFactor As Double = 0
                Dim TextSize As Double = 0

                Dim acTextStyleTbl As TextStyleTable
                ' The transaction only reads and is disposed without Commit by the Using.
                Using CADTransaction As Transaction = TRANS
                    acTextStyleTbl = TRANS.GetObject(acCurDb.TextStyleTableId, OpenMode.ForRead, False)

                    Dim TextCol As New ArrayList
                    Dim oID As ObjectId

                    ' Iterating the table yields the ObjectId of every record, so each style in
                    ' the drawing produces exactly one line.
                    For Each oID In acTextStyleTbl

                        Dim o As DBObject = TRANS.GetObject(oID,
                                OpenMode.ForRead)

                        textStyleName = CType(o, TextStyleTableRecord).Name.ToString
                        fileNamestyle = CType(o, TextStyleTableRecord).FileName.ToString
                        ' PriorSize and ObliquingAngle are Doubles stored in String variables, so
                        ' they are converted with the current culture. Where the decimal separator
                        ' is a comma, 0.5 becomes "0,5", and CreateSytleCad converts it back under
                        ' whatever culture is active when it runs.
                        PriorSize = CType(o, TextStyleTableRecord).PriorSize
                        ObliingAngle = CType(o, TextStyleTableRecord).ObliquingAngle
                        WidthFactor = CType(o, TextStyleTableRecord).XScale
                        TextSize = CType(o, TextStyleTableRecord).TextSize
                        VertiMode = CType(o, TextStyleTableRecord).IsVertical
                        Shape = CType(o, TextStyleTableRecord).IsShapeFile
                        TypeFace = CType(o, TextStyleTableRecord).Font.TypeFace
                        Bold = CType(o, TextStyleTableRecord).Font.Bold
                        Italic = CType(o, TextStyleTableRecord).Font.Italic
                        characterSet = CType(o, TextStyleTableRecord).Font.CharacterSet
                        pitchFamily = CType(o, TextStyleTableRecord).Font.PitchAndFamily

                        Dim Annotative As Integer = o.Annotative
                        Dim FlagBits As Object = CType(o, TextStyleTableRecord).FlagBits
                        Dim PaperOrientation As Object = o.PaperOrientation
                        Dim SXFName As String = CType(o, TextStyleTableRecord).BigFontFileName.ToString

                        ' No escaping is applied, so a "|" inside a style name, font path or
                        ' typeface shifts every later field when the line is split. Booleans are
                        ' written as "True" or "False", which the implicit conversions in
                        ' CreateSytleCad accept.
                        NameStyle = textStyleName & "|" & fileNamestyle & "|" & PriorSize & "|" & ObliingAngle & "|" & WidthFactor & "|" & TextSize & "|" & VertiMode & "|" & Shape & "|" & TypeFace & "|" & Bold & "|" & Italic & "|" & characterSet & "|" & pitchFamily & "|" & Annotative & "|" & FlagBits & "|" & PaperOrientation & "|" & SXFName
                        ListTableStyles.Add(NameStyle)

                    Next
                End Using

                Select Case TypeReturn
                    Case "consult"
                        Return ListTableStyles
                    Case "save"

                    Case Else
                        Return True
                End Select

            End If
            ListTableStyles = ArrayStyleSave
            If Not My.Computer.FileSystem.DirectoryExists(GetAppInstall() & My.Settings.FolderStyle) Then
                My.Computer.FileSystem.CreateDirectory(GetAppInstall() & My.Settings.FolderStyle)
            End If
            Dim objStream As StreamWriter
            objStream = New StreamWriter(GetAppInstall() & My.Settings.FolderStyle & "\" & My.Settings.NameStyleFile, False, System.Text.Encoding.Default)
            For Each item As String In ListTableStyles
                objStream.WriteLine(item)
            Next
            objStream.Close()
            Return True
        Catch ex As Exception
            MsgBox("Restrição de criação de Style (CAD) - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Takes the 17 values of a split SaveSytleCad line and creates that text style, or updates it
    ''' when the name exists and UpdateExist is True. Returns True after commit, False when the
    ''' style exists and UpdateExist is False, and Nothing after a message box on any error. A new
    ''' style becomes the drawing's current text style; an updated one does not.
    ''' </summary>
    Public Function CreateSytleCad(ArrayParameters As Object, UpdateExist As Boolean)
        Try
            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database = acDoc.Database
            Dim ed As Editor = acDoc.Editor


            Dim VALIDADOR As Boolean = True
            Dim NameStyle As String = ""
            Dim fileNamestyle As String = ""
            Dim Italic As Boolean
            Dim TypeFace As String = ""
            Dim Bold As Boolean
            Dim VertiMode As Boolean
            Dim Shape As Boolean
            Dim pitchFamily As Integer
            Dim characterSet As Integer

            Dim PriorSize As String = ""
            Dim Obliingangle As String = ""
            Dim WidthFactor As Double = 0
            Dim TextSize As Double = 0


            ' Indexes 0 to 16 follow the order SaveSytleCad writes: name, font file, prior size,
            ' obliquing angle, width factor, height, vertical, shape, typeface, bold, italic,
            ' character set, pitch and family, annotative, flag bits, paper orientation, big font
            ' file. Values arrive as Object and are converted implicitly under the current
            ' culture, and a value that does not convert sends the whole call to the catch
            ' before the drawing is locked and a transaction started.
            NameStyle = ArrayParameters(0)
            fileNamestyle = ArrayParameters(1)
            PriorSize = ArrayParameters(2)
            Obliingangle = ArrayParameters(3)
            WidthFactor = ArrayParameters(4)
            TextSize = ArrayParameters(5)
            VertiMode = ArrayParameters(6)
            Shape = ArrayParameters(7)
            TypeFace = ArrayParameters(8)
            Bold = ArrayParameters(9)
            Italic = ArrayParameters(10)
            characterSet = ArrayParameters(11)
            pitchFamily = ArrayParameters(12)
            Dim Annotative As Integer = ArrayParameters(13)
            Dim FlagBits As Object = ArrayParameters(14)
            Dim PaperOrientation As Object = ArrayParameters(15)
            Dim SXFName As String = ArrayParameters(16)

            Dim TRANS As Transaction = acCurDb.TransactionManager.StartTransaction()
            ' The lock is needed to write to the drawing when this runs outside a command, for
            ' example from a form. The nested Using blocks release the lock before the
            ' transaction.
            Dim Lock As DocumentLock = acDoc.LockDocument()
            Using CADTransaction As Transaction = TRANS
                Using Lock
                    Dim acTextStyleTbl As TextStyleTable
                    acTextStyleTbl = TRANS.GetObject(acCurDb.TextStyleTableId, OpenMode.ForWrite, False)
                    Dim drimStyleNew As TextStyleTableRecord = New TextStyleTableRecord()
                    ' VALIDADOR stays True only for a new name and later decides between Add and
                    ' update. The Return False path leaves both Using blocks without Commit, so
                    ' the drawing is left unchanged.
                    If acTextStyleTbl.Has(NameStyle) Then
                        VALIDADOR = False
                        If UpdateExist = False Then
                            Return False
                        Else
                            ' Names are compared in lower case, so an existing "Notes" is matched
                            ' by "NOTES". The record is opened for write, and after the loop .Name
                            ' gives it the casing that was passed in.
                            For Each oid As ObjectId In acTextStyleTbl
                                drimStyleNew = TRANS.GetObject(oid, OpenMode.ForWrite, False)
                                If drimStyleNew.Name.ToLower = NameStyle.ToLower Then
                                    If Not drimStyleNew.IsWriteEnabled Then drimStyleNew.UpgradeOpen()

                                    Exit For
                                End If
                            Next

                        End If
                    End If

                    With drimStyleNew

                        ' The table takes a record by its name, so the name is set before Add.
                        .Name = NameStyle
                        ' An existing record is already in the table and must not be added again,
                        ' so in that case only the table itself is upgraded to write.
                        If VALIDADOR = True Then
                            acTextStyleTbl.Add(drimStyleNew)
                        ElseIf Not acTextStyleTbl.IsWriteEnabled Then
                            acTextStyleTbl.UpgradeOpen()
                        End If
                        .FileName = fileNamestyle
                        .PriorSize = PriorSize
                        .ObliquingAngle = Obliingangle
                        .XScale = WidthFactor
                        .TextSize = TextSize
                        .IsVertical = VertiMode
                        .IsShapeFile = Shape
                        ' The FontDescriptor arguments are typeface, bold, italic, character set
                        ' and pitch-and-family, in that order, matching input indexes 8 to 12.
                        .Font = New Autodesk.AutoCAD.GraphicsInterface.FontDescriptor(TypeFace, Bold, Italic, characterSet, pitchFamily)
                        .Annotative = Annotative
                        .SetPaperOrientation(PaperOrientation)
                        .BigFontFileName = SXFName
                        .FlagBits = FlagBits
                    End With

                    ' Only a new record is registered with the transaction, because an existing
                    ' one is already in the database. Assigning Textstyle makes the new style
                    ' current for later text.
                    If VALIDADOR = True Then
                        TRANS.AddNewlyCreatedDBObject(drimStyleNew, True)
                        acCurDb.Textstyle = drimStyleNew.ObjectId
                    End If
                    TRANS.Commit()

                End Using
            End Using

            Return True
        Catch ex As Exception
            MsgBox("Restrição de criação de Style (CAD) - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return Nothing
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Returns every row of ApwrProp over the cached ApwrConn_ connection. XOrder does not take
    ''' part in the query. With no Try block, a failure reaches the caller.
    ''' </summary>
    Public Function GetLabelForm(XOrder As String) As DataTable
        ValidateConnApower_()
        Dim Da As New OleDb.OleDbDataAdapter("Select * From ApwrProp", ApwrConn_)
        Dim Dta As New DataTable
        Da.Fill(Dta)
        Return Dta
    End Function


    ''' <summary>
    ''' Returns a two-item list for the class: item 0 is Des_Field split on "|" and item 1 is
    ''' Des_XData split the same way, so "001|004" becomes {"001", "004"}. Only the first matching
    ''' row is read. No match or an error returns Nothing.
    ''' </summary>
    Public Function ConfigFormClas(CodClas As String) As ArrayList
        Try
            ValidateConnApower_()
            Dim DaPropClas As New OleDb.OleDbDataAdapter("Select * From ApwrPropClas Where CodClas = ?", ApwrConn_)
            DaPropClas.SelectCommand.Parameters.AddWithValue("?", If(CodClas, ""))
            Dim DtPropClas As New DataTable
            DaPropClas.Fill(DtPropClas)

            If DtPropClas.Rows.Count > 0 Then
                Dim ListValeus As New ArrayList
                ListValeus.Add(DtPropClas.Rows(0)("Des_Field").ToString.Split("|"))
                ListValeus.Add(DtPropClas.Rows(0)("Des_XData").ToString.Split("|"))
                Return ListValeus
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox("Falha ao configurar dados para visualização - " & ex.Message, MsgBoxStyle.Information, "Configuração")
            Return Nothing
        End Try
    End Function


#Region "BLOCKS - ACAD"

    ''' <summary>
    ''' Groups the values of Rbf into pairs and appends them as lines to a .dat file for the current
    ''' drawing, inside the current project's folder under the install path. The method always
    ''' returns Nothing, including when the project folder is missing and nothing is written.
    ''' </summary>
    Public Function InsertApoliTemp(Rbf As ResultBuffer) As ResultBuffer
        Try
            Dim contBuffer As Integer = 1
            Dim ListRecords_ As New ArrayList
            Dim StrOBJ As String = ""
            For Each TypeVaal As Object In Rbf.AsArray
                ' TypeVaal is Object, so TypeCode is read late-bound and compared as a number with
                ' the strings. Values with type code 5016 or 5017 are skipped and do not count
                ' toward a pair.
                If TypeVaal.TypeCode <> "5016" And TypeVaal.TypeCode <> "5017" Then
                    StrOBJ += TypeVaal.Value.ToString & "|"
                    contBuffer += 1
                End If
                ' contBuffer starts at 1 and rises with each kept value, so the check first passes
                ' after the second one and then resets to 1. For example, A, B, C, D give "A|B|"
                ' and "C|D|". A lone last value never completes a pair and is not written.
                If contBuffer > 2 Then
                    ListRecords_.Add(StrOBJ)
                    StrOBJ = ""
                    contBuffer = 1
                End If
            Next
            Dim LbRef As New LibraryReference
            Dim CadProject As String = LbRef.Return_TactualProject
            Dim CadDwg As String = LbRef.Return_TactualDrawing

            ' The name is the File_Apoli setting followed by the drawing name from
            ' LibraryReference, so each drawing appends to its own file in the project folder.
            Dim Path_Entering As String = GetAppInstall() & CadProject & "\" & My.Settings.File_Apoli & CadDwg & ".dat"
            Dim ValidateNewFile As Boolean = True
            If My.Computer.FileSystem.DirectoryExists(GetAppInstall() & CadProject) = False Then
                Return Nothing
            End If
            ' A missing file is created and closed at once, so the FileStream below can always use
            ' FileMode.Open. An existing file is positioned at its end, so new records follow the
            ' old ones.
            If My.Computer.FileSystem.FileExists(Path_Entering) Then
                ValidateNewFile = False
            Else
                System.IO.File.Create(Path_Entering).Dispose()
            End If

            Dim FileStream As New System.IO.FileStream(Path_Entering, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
            If ValidateNewFile = False Then
                FileStream.Seek(0, SeekOrigin.End)
            End If
            Dim StreamWriter As New StreamWriter(FileStream)
            For Each item As String In ListRecords_
                ' Records made only of blanks are skipped. A pair of empty values gives "||",
                ' which is not blank after Trim and is still written.
                If item.ToString.Trim <> "" Then
                    StreamWriter.WriteLine(item)
                End If
            Next
            StreamWriter.Close()
            FileStream.Close()
            Return Nothing
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "InsertApoliTemp", True, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Walks the entity's persistent reactors, which include the groups that hold it, and returns
    ''' the last Group found, or Nothing if it is in none. Any error, including a reactor id that
    ''' cannot be opened, also returns Nothing, with no report. The transaction is disposed in
    ''' Finally whatever happens.
    ''' </summary>
    Public Function FindGroup(ByVal Ent As Entity, Db As Database) As Group
        Dim NomeGrupo As String = ""
        Dim GrupoSelecionado As Group = Nothing
        Dim Trans As Transaction = Nothing ' Recebe o objeto transação
        Try
            Trans = Db.TransactionManager.StartTransaction ' Inicia uma Transação
            Dim Idsobjetso As ObjectIdCollection
            Idsobjetso = Ent.GetPersistentReactorIds

            Dim id As ObjectId ' Identifica o objeto
            Dim ObjetosPR As DBObject ' Recebe o objeto
            Dim Grupo As Group ' Identifica um agrupamento
            Dim GrupoObjId As ObjectId

            Dim EncontrouGrupo As Boolean = False

            For Each GrupoObjId In Idsobjetso ' Lê o objeto do Id de Grupo
                id = GrupoObjId ' Cria o Id do objeto
                ObjetosPR = Trans.GetObject(id, OpenMode.ForRead)
                ' For an entity in several groups each match overwrites GrupoSelecionado, so the
                ' last group in reactor order wins.
                If TypeOf (ObjetosPR) Is Group Then
                    Grupo = TryCast(ObjetosPR, Group)
                    EncontrouGrupo = True
                    NomeGrupo = Grupo.Name
                    GrupoSelecionado = Grupo
                End If
            Next
            Trans.Commit()
            Return GrupoSelecionado
        Catch ex As Exception
            Return Nothing
        Finally
            If Not Trans Is Nothing Then
                Trans.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Resolves a group name through the ACAD_GROUP dictionary inside the caller's transaction,
    ''' which it neither commits nor disposes, and returns the group's ObjectId boxed as Object. An
    ''' unknown name makes GetAt throw. The catch reports it through LibraryError and returns
    ''' Nothing, so callers test for Nothing before casting.
    ''' </summary>
    Public Function ACAD_GetGroupIds_WithNameGroup(groupName As String, trans As Transaction) As Object
        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Try
            Dim gs As DBDictionary = CType(trans.GetObject(db.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)
            Dim GroupDict As DBDictionary = CType(trans.GetObject(gs.GetAt("ACAD_GROUP"), OpenMode.ForRead), DBDictionary)
            Dim Obj As Group = CType(trans.GetObject(GroupDict.GetAt(groupName), OpenMode.ForRead), Group)
            Return CType(Obj, DBObject).ObjectId
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao consultar as informações de uma tubualação e dados de biblioteca de Cad - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Selects groups that carry xdata for the FolderApp_Name application and whose name passes the
    ''' Contains test below, then answers by TypeRet. "Rb" gives a ResultBuffer with one selection
    ''' set of the lines, polylines and arcs in those groups, or a Nil entry when there are none.
    ''' "lm" gives the matched groups' ObjectIds, and any other value gives the ObjId array. Both
    ''' arrays are sized to the total group count, so slots after the last match stay ObjectId.Null.
    ''' </summary>
    Public Function ACAD_ReturnAllGroupTubulacao(Optional TypeRet As String = "Rb")
        Dim CountM As Double = 0
        Dim ObjGrup() As ObjectId
        Dim ListGroup As New ArrayList
        Try
            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim ed As Editor = acDoc.Editor
            Dim acCurDb As Database = acDoc.Database
            Dim CountOBJ As Double = 0
            Dim ObjEnty() As ObjectId = Nothing
            Dim ctd As New ResultBuffer()
            Dim DocumentValidat As Boolean = False
            Dim CountV As Double = 0
            Dim ObjId() As ObjectId
            Dim SS As SelectionSet
            Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                Dim gs As DBDictionary = CType(acTrans.GetObject(acCurDb.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)
                Dim Gr As Group
                Dim GroupDict As DBDictionary = CType(acTrans.GetObject(gs.GetAt("ACAD_GROUP"), OpenMode.ForRead), DBDictionary)
                CountM += 1
                ReDim ObjId(GroupDict.Count - 1)
                ReDim ObjGrup(GroupDict.Count - 1)

                Dim newAdd
                For Each newAdd In GroupDict
                    Gr = CType(acTrans.GetObject(GroupDict.GetAt(CType(newAdd, DBDictionaryEntry).Key.ToString), OpenMode.ForRead), Group)
                    ListGroup.Add(Gr.Name.ToString)
                    Dim Data As Object = CType(Gr, DBObject).GetXDataForApplication(My.Settings.FolderApp_Name)
                    ' Contains is case-sensitive, so only group names holding "GALRAVAN" in
                    ' capitals count.
                    If Not Data Is Nothing And Gr.Name.ToString.Contains("GALRAVAN") Then

                        ObjId(CountOBJ) = CType(GroupDict, DBObject).ObjectId
                        ' CountOBJ is a Double used as an index and is converted to Integer. It
                        ' advances only on a match, so matches fill the arrays from slot 0.
                        ObjGrup(CountOBJ) = CType(Gr, DBObject).ObjectId

                        CountOBJ += 1
                        Dim ObjIdGRPS() As ObjectId = Gr.GetAllEntityIds()
                        For Each ObjIdEnty As ObjectId In ObjIdGRPS
                            Dim enty As Entity = acTrans.GetObject(ObjIdEnty, OpenMode.ForRead)

                            ' Only lines, polylines and arcs go into the selection set; other
                            ' entities in a matched group are left out. Or evaluates all three
                            ' type tests, which has no side effect here.
                            If TypeOf (enty) Is Polyline Or TypeOf (enty) Is Line Or TypeOf (enty) Is Arc Then
                                ReDim Preserve ObjEnty(CountV)
                                ObjEnty(CountV) = enty.ObjectId
                                CountV += 1
                            End If
                        Next
                    End If
                Next

                If TypeRet = "Rb" Then
                    If ObjEnty IsNot Nothing Then
                        If ObjEnty.Count > 0 Then
                            SS = SelectionSet.FromObjectIds(ObjEnty)
                            With ctd
                                .Add(New TypedValue(LispDataType.SelectionSet, SS))
                            End With
                            DocumentValidat = True
                        End If
                    End If
                    ' NuLLReturn points to the same buffer as ctd, so the Nil is added to ctd
                    ' itself, and setting NuLLReturn to Nothing afterwards leaves ctd unchanged.
                    ' The Nil lets a LISP caller test the result as nil instead of receiving an
                    ' empty buffer.
                    If Not DocumentValidat Then
                        Dim NuLLReturn As ResultBuffer = ctd
                        NuLLReturn.Add(New TypedValue(LispDataType.Nil, Nothing))
                        NuLLReturn = Nothing
                    End If
                End If
                acTrans.Commit()
            End Using

            Select Case TypeRet
                Case "Rb"
                    Return ctd
                Case "lm"
                    Return ObjGrup
                Case Else
                    Return ObjId
            End Select
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar informações gerais sobre tubulações e traçados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol005", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Keeps each handle in ListHandleObj that LibraryCad.ObjectFromHandle resolves in the active
    ''' document and returns them as a LISP list: ListBegin, one Text entry per handle in input
    ''' order, then ListEnd. When no handle resolves, Exit Function returns Nothing rather than a
    ''' Nil buffer. CountGlobal is raised on every call and shown in the error box.
    ''' </summary>
    Public Function ACAD_ReturnAllBlocksApwr_ListHandle(ListHandleObj As ResultBuffer) As ResultBuffer
        Dim CountM As Double = 0
        Dim LibraryCad As New LibraryCad
        Dim ctd As New ResultBuffer()
        Dim ListHandle As New ArrayList
        Dim ObjId() As ObjectId = Nothing
        Try
            CountGlobal += 1
            ObjId = Nothing
            Dim DocumentValidat As Boolean = False
            Dim stringValidatHandle As String = ""
            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            ' The lock covers only the handle lookups; building the result does not touch the
            ' drawing.
            Using Lock As DocumentLock = acDoc.LockDocument
                For Each TpV As TypedValue In ListHandleObj.AsArray
                    Dim Obj = LibraryCad.ObjectFromHandle(TpV.Value, acDoc)
                    If Not Obj Is Nothing Then
                        ListHandle.Add(TpV.Value.ToString)
                    End If
                Next
            End Using

            ' ListHandle is created with New above, so only the count test can end the method
            ' here.
            If ListHandle Is Nothing Then
                Exit Function
            Else
                If ListHandle.Count <= 0 Then
                    Exit Function
                End If
            End If

            Dim ctv As ResultBuffer
            ctv = ctd
            ctv.Add(New TypedValue(LispDataType.ListBegin))
            For Each ItV As String In ListHandle
                ctv.Add(New TypedValue(LispDataType.Text, ItV.ToString))
                DocumentValidat = True
            Next
            ctv.Add(New TypedValue(LispDataType.ListEnd))
            ctv = Nothing
            If Not DocumentValidat Then
                Dim NuLLReturn As ResultBuffer = ctd
                NuLLReturn.Add(New TypedValue(LispDataType.Nil, Nothing))
                NuLLReturn = Nothing
            End If
            Return ctd
        Catch ex As Exception
            MsgBox("Count " & CountGlobal & "  - " & ex.Message)
            Call LibraryError.CreateErrorGalravan(ex, "Restrição de dados para circuitos automáticos - Objetos não pertencentes a biblioteca estão corrompidos, verifique se existem objetos importados de outras arquiteturas não estão sendo importados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol002", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Filters handles the same way as the list version, but puts the resolved objects' ObjectIds
    ''' into one selection set and returns it as a single SelectionSet entry, or a Nil entry when
    ''' none resolve. ObjectFromHandle receives Nothing for the document here, while the list
    ''' version passes the active document.
    ''' </summary>
    Public Function ACAD_ReturnAllBlocksApwr_ListHandle_SelSet(ListHandleObj As ResultBuffer) As ResultBuffer
        Dim CountM As Double = 0
        Dim LibraryCad As New LibraryCad
        Dim ctd As New ResultBuffer()
        Dim SLSet As SelectionSet
        Dim ObjId() As ObjectId
        Try
            CountGlobal += 1
            ObjId = Nothing
            Dim DocumentValidat As Boolean = False
            Dim stringValidatHandle As String = ""
            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Using Lock As DocumentLock = acDoc.LockDocument
                For Each TpV As TypedValue In ListHandleObj.AsArray
                    Dim Obj = LibraryCad.ObjectFromHandle(TpV.Value, Nothing)
                    If Not Obj Is Nothing Then
                        ' The array grows by one per resolved handle, so ObjId stays Nothing when
                        ' none resolve, and the checks below treat that as the empty case.
                        ReDim Preserve ObjId(CountM)
                        ObjId(CountM) = Obj.ObjectId
                        CountM += 1
                        stringValidatHandle += Obj.Handle.ToString + ";"
                    End If
                Next
            End Using

            If ObjId Is Nothing Then
            Else

                If ObjId.Count <= 0 Then
                Else
                    If ObjId IsNot Nothing Then
                        If ObjId.Count > 0 Then
                            SLSet = SelectionSet.FromObjectIds(ObjId)
                            With ctd
                                .Add(New TypedValue(LispDataType.SelectionSet, SLSet))
                            End With
                            DocumentValidat = True
                        End If
                    End If
                End If
            End If

            If Not DocumentValidat Then

                Dim NuLLReturn As ResultBuffer = ctd
                NuLLReturn.Add(New TypedValue(LispDataType.Nil, Nothing))
                NuLLReturn = Nothing
            End If
            Return ctd
        Catch ex As Exception
            MsgBox("Count " & CountGlobal & "  - " & ex.Message)
            Call LibraryError.CreateErrorGalravan(ex, "Restrição de dados para circuitos automáticos - Objetos não pertencentes a biblioteca estão corrompidos, verifique se existem objetos importados de outras arquiteturas não estão sendo importados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol002", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Wraps the ids that SelectObject_SelectWithXData returns for the "qdc" key and the
    ''' XData_FilterTypeBlock setting in one selection set inside a ResultBuffer. No ids gives a Nil
    ''' entry instead, and a failure shows a message box and returns Nothing.
    ''' </summary>
    Public Function ACAD_ReturnAllBlocksApwr() As ResultBuffer
        Dim CountM As Double = 0
        Try
            Dim SLSet As SelectionSet
            Dim ObjId() As ObjectId = CType(SelectObject_SelectWithXData(mVar_AdsAppName, "qdc", My.Settings.XData_FilterTypeBlock), ObjectId())
            Dim ctd As New ResultBuffer()
            Dim DocumentValidat As Boolean = False
            If ObjId IsNot Nothing Then
                If ObjId.Count > 0 Then
                    SLSet = SelectionSet.FromObjectIds(ObjId)
                    With ctd
                        .Add(New TypedValue(LispDataType.SelectionSet, SLSet))
                    End With
                    DocumentValidat = True
                End If
            End If
            If Not DocumentValidat Then
                Dim NuLLReturn As ResultBuffer = ctd
                NuLLReturn.Add(New TypedValue(LispDataType.Nil, Nothing))
                NuLLReturn = Nothing
            End If
            Return ctd
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Builds a table of distinct circuits from the ids in ArrayObjectId, which must be an ObjectId
    ''' array, or else from SelectObject_SelectWithXData. An object counts when its xdata under
    ''' FolderApp_Name has at least five items and item 1, the class, appears between pipes in
    ''' CodClas_Circuito. Items 3 and 4 then give the Qdc handle and the circuit. One row is kept
    ''' per Qdc, circuit and class, so the Handle column holds the first entity seen for each
    ''' combination.
    ''' </summary>
    Public Function ACAD_ReturnAllCircuitApwr(TypeReturn As String, Optional ArrayObjectId As Object = Nothing) As Object
        Dim SLSet As SelectionSet = Nothing
        Dim ObjId() As ObjectId
        Dim CountM As Double = 0
        Dim DtCircuito As New DataTable
        Try
            If ArrayObjectId IsNot Nothing Then
                ObjId = CType(ArrayObjectId, ObjectId())
            Else : ObjId = CType(SelectObject_SelectWithXData(mVar_AdsAppName, "qdc", My.Settings.XData_FilterTypeBlock), ObjectId())
            End If
            DtCircuito = CreateDataTable("circuitos")
            Dim ctd As New ResultBuffer()
            Dim DocumentValidat As Boolean = False
            Dim ClassCircuit As String = ""
            Dim FieldQdc As String = ""
            Dim HandleQdc As String = ""
            Dim CircuitQdc As String = ""
            If ObjId IsNot Nothing Then
                If ObjId.Count > 0 Then

                    ' The transaction is only read from and is disposed without Commit by the
                    ' Using.
                    Dim TRANS As Transaction = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction()
                    Using CADTransaction As Transaction = TRANS
                        For Each OBJ_ As ObjectId In ObjId
                            Dim Ent_ As Entity = Nothing
                            Ent_ = CType(TRANS.GetObject(OBJ_, OpenMode.ForRead), Entity)
                            Dim xdata As ResultBuffer = Ent_.GetXDataForApplication(My.Settings.FolderApp_Name)
                            If Not xdata Is Nothing Then
                                If xdata.AsArray.Length >= 5 Then
                                    ClassCircuit = CType(xdata.AsArray(1).Value, String)
                                    ' The surrounding pipes require the setting to be delimited on
                                    ' both sides. With "|010|020|", class "020" matches and "02"
                                    ' does not; with "010|020", neither the first nor the last
                                    ' code can match.
                                    If My.Settings.CodClas_Circuito.ToString.Contains("|" & ClassCircuit & "|") Then
                                        FieldQdc = CType(xdata.AsArray(2).Value, String)
                                        HandleQdc = CType(xdata.AsArray(3).Value, String)
                                        CircuitQdc = CType(xdata.AsArray(4).Value, String)
                                        Dim newRowSUM As DataRow = DtCircuito.NewRow()
                                        With DtCircuito
                                            ' The filter is built by concatenation, so a value
                                            ' containing a single quote makes the expression
                                            ' invalid. The exception then reaches the catch, which
                                            ' shows a message and returns Nothing.
                                            If .Select("Qdc = '" & HandleQdc & "' and Circuito = '" & CircuitQdc & "' And Classe = '" & ClassCircuit & "'").Length <= 0 Then
                                                newRowSUM("Qdc") = HandleQdc
                                                newRowSUM("Handle") = Ent_.Handle.ToString
                                                newRowSUM("Circuito") = CircuitQdc
                                                newRowSUM("Classe") = ClassCircuit
                                                DtCircuito.Rows.Add(newRowSUM)
                                            End If
                                        End With
                                    End If
                                End If
                            End If 'R126 exist re.data
                        Next
                    End Using
                End If
            End If
            Return DtCircuito
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' For a line or polyline in a group whose xdata begins with the mVar_AdsAppName application,
    ''' returns the group's handle, its name and its full xdata buffer, in that order. Any other
    ''' entity type, no group, no xdata, another first application or any error returns Nothing.
    ''' Only the group FindGroup returns is tested, which is the last one in reactor order.
    ''' </summary>
    Public Function IsTubulacao(Ent As Entity, Db As Database) As ArrayList
        Dim validadorCad As Boolean = True
        Dim Group_ As Group
        Dim data
        Dim ListTub As ArrayList
        Try
            If TypeOf Ent Is Polyline Or TypeOf Ent Is Line Then
            Else
                Return Nothing
            End If

            Group_ = FindGroup(Ent, Db)

            If Group_ Is Nothing Then
                Return Nothing ' Não existe
            End If

            If CType(Group_, DBObject).XData Is Nothing Then
                Return Nothing
            End If

            data = CType(Group_, DBObject).XData
            ' Item 0 of the full XData is the name of the first application registered on the
            ' group, so data for this application counts only when it comes first.
            If CType(Group_, DBObject).XData.AsArray(0).Value <> mVar_AdsAppName Then
                Return Nothing
            End If

            ListTub = New ArrayList()

            ListTub.Add(Group_.Handle.ToString)
            ListTub.Add(Group_.Name.ToString)
            ListTub.Add(data)
            Return ListTub
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads power values from the objects SelectObject_SelectWithXData returns for "qdc" and
    ''' "INSERT". The result is a table from LibraryRegister.CreateTable("quadro", 20) with at most
    ''' one row per object, filling Quadro, Circuito, PotVa, PotW and Tensao. Each object's class
    ''' row in ApwrPropClas lists field codes in Des_Field, and a code's position there, offset by
    ''' 3, picks the xdata item to read. No selection returns Nothing, and any failure shows a
    ''' message box and returns Nothing.
    ''' </summary>
    Public Function SumQDC_Drawing()
        Dim Da As OleDb.OleDbDataAdapter
        Dim DtClass As DataTable
        Dim P_Total As Double
        Dim PosPotencia As Short
        Dim PosCorrente As Short
        Dim PosTensao As Short
        Dim PosCircuito As Short
        Dim PosFatorPot As Short

        Dim NewRow As DataRow
        Dim LibraryRegister As LibraryRegister
        Dim Campo As Object
        Dim DataR As DataTable

        Dim ObjId() As ObjectId
        Dim Corrente As Double
        Dim Tensao As Double
        Dim Classe As String
        Dim Fase As String
        Dim Circuito As String
        Dim QdcHandle As String
        Dim Cod_Potencia As String
        Dim Cod_Circuito As String
        Dim Cod_Corrente As String
        Dim Cod_FatorPot As String
        Dim Cod_Tensao As String
        Dim FatorPot As Double
        Dim cont As Short
        Try
            DataR = New DataTable
            DtClass = New DataTable
            Cod_FatorPot = "005"
            LibraryRegister = New LibraryRegister
            Cod_Corrente = "003"
            Cod_Potencia = "004"
            Cod_Tensao = "007"
            Cod_Circuito = "001"

            Campo = Nothing
            PosPotencia = 0
            PosCorrente = 0
            PosTensao = 0
            PosCircuito = 0
            PosFatorPot = 0
            DataR = LibraryRegister.CreateTable("quadro", 20)

            ' Reuses ApwrConn_, opening it if needed, and loads every class row once for the whole
            ' loop instead of once per object.
            ApwrConn_ = CType(ValidateConnApower_(), OleDb.OleDbConnection)
            Da = New OleDb.OleDbDataAdapter("Select * From ApwrPropClas", ApwrConn_)
            Da.Fill(DtClass)

            ObjId = CType(SelectObject_SelectWithXData(mVar_AdsAppName, "qdc", "INSERT"), ObjectId())
            If ObjId Is Nothing Then
                Return Nothing
            End If

            QdcHandle = ""
            P_Total = 0
            Corrente = 0
            Tensao = 0
            Circuito = ""
            FatorPot = 0
            Classe = ""
            Fase = ""
            cont = 0

            Using TRANS As Transaction = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction()

                For Each elementObjectId As ObjectId In ObjId
                    Dim Ent As DBObject = TRANS.GetObject(elementObjectId, OpenMode.ForRead)
                    Dim XData As ResultBuffer
                    XData = Ent.GetXDataForApplication(mVar_AdsAppName)
                    Try
                        If Not XData Is Nothing Then
                            QdcHandle = ""
                            P_Total = 0
                            Corrente = 0
                            Tensao = 0
                            Campo = Nothing
                            cont = 0
                            ' Positions are reset to -1 for each object, so a code missing from
                            ' this class is not read using the previous object's layout.
                            PosPotencia = -1
                            PosCorrente = -1
                            PosTensao = -1
                            Circuito = ""
                            PosCircuito = -1
                            FatorPot = 0
                            PosFatorPot = -1
                            If XData.AsArray.Count > 1 Then Classe = XData.AsArray(1).Value.ToString
                            If XData.AsArray.Count >= 4 Then QdcHandle = XData.AsArray(3).Value.ToString


                            ' An object whose class has no ApwrPropClas row adds no row. The
                            ' filter is built by concatenation, so a quote in the class ends the
                            ' call in the catch.
                            If DtClass.Select("CodClas = '" & Classe & "'").Length <= 0 Then Continue For


                            ' Only the first matching class row supplies the field order.
                            Campo = DtClass.Select("CodClas = '" & Classe & "'")(0)("Des_Field").ToString.Split("|")
                            For Each item_ As String In Campo
                                ' Codes map as 004 to PosPotencia, 003 to PosCorrente,
                                ' 007 to PosTensao, 001 to PosCircuito and 005
                                ' to PosFatorPot.
                                Select Case item_.ToString
                                    Case Cod_Potencia
                                        PosPotencia = cont
                                    Case Cod_Corrente
                                        PosCorrente = cont
                                    Case Cod_Tensao
                                        PosTensao = cont
                                    Case Cod_Circuito
                                        PosCircuito = cont
                                    Case Cod_FatorPot
                                        PosFatorPot = cont
                                    Case Else
                                End Select
                                cont += 1
                            Next

                            ' Example: Des_Field "001|004|005" gives PosCircuito 0, PosPotencia 1
                            ' and PosFatorPot 2, so the circuit is item 3, power item 4 and factor
                            ' item 5. Item 3 is also the value taken as QdcHandle. With power
                            ' "1000" and factor "0.8", PotVa is 1000 and PotW is 800. FatorPot
                            ' starts at 1, so a class without the factor field gives PotW equal to
                            ' PotVa.
                            P_Total = 0
                            Corrente = 0
                            Tensao = 0
                            FatorPot = 1
                            If PosCircuito <> -1 Then
                                If XData.AsArray.Count > 3 + PosCircuito Then
                                    Circuito = XData.AsArray(3 + PosCircuito).Value.ToString
                                End If
                            End If
                            If PosPotencia <> -1 Then
                                If XData.AsArray.Count > 3 + PosPotencia Then
                                    ' Prefixing "0" turns an empty value into "0" and keeps
                                    ' numbers intact, so "12.5" becomes "012.5". Double.Parse
                                    ' follows the current culture, and text such as "-5" or "abc"
                                    ' does not parse, which ends the whole call in the outer
                                    ' catch.
                                    P_Total = Double.Parse("0" & XData.AsArray(3 + PosPotencia).Value.ToString)
                                End If
                            End If
                            If PosCorrente <> -1 Then
                                If XData.AsArray.Count > 3 + PosCorrente Then
                                    Corrente = Double.Parse("0" & XData.AsArray(3 + PosCorrente).Value.ToString)
                                End If
                            End If
                            If PosTensao <> -1 Then
                                If XData.AsArray.Count > 3 + PosTensao Then
                                    Tensao = Double.Parse("0" & XData.AsArray(3 + PosTensao).Value.ToString)
                                End If
                            End If
                            If PosFatorPot <> -1 Then
                                If XData.AsArray.Count > 3 + PosFatorPot Then
                                    FatorPot = Double.Parse("0" & XData.AsArray(3 + PosFatorPot).Value.ToString)
                                End If
                            End If
                            ' Corrente takes part only in this test; the table has no column for
                            ' it. An object with zero power, current and voltage adds no row.
                            If P_Total <> 0 Or Corrente <> 0 Or Tensao <> 0 Then
                                NewRow = DataR.NewRow
                                NewRow("Quadro") = QdcHandle
                                NewRow("Circuito") = Circuito
                                NewRow("PotVa") = P_Total
                                NewRow("PotW") = P_Total * FatorPot
                                NewRow("Tensao") = Tensao
                                DataR.Rows.Add(NewRow)
                            End If


                        End If  ' R126 exist re.data
                    Finally
                        ' The inner Try has no Catch. It only makes sure the xdata buffer is
                        ' disposed before an error passes on to the outer handler.
                        If Not (XData Is Nothing) Then DirectCast(XData, IDisposable).Dispose()
                    End Try
                Next

            End Using

            Return DataR
        Catch ex As Exception
            MsgBox("Restrição de informações - data SUM - " & ex.Message, MsgBoxStyle.Information, "Restrição de consulta")
            Return Nothing
        End Try
    End Function


#End Region

#Region "BLOCKS - SHEET"
    ''' <summary>
    ''' Inserts the library block of element CodEle at PtoInsert in model space, scaled and aligned
    ''' to the current UCS, on the element's layer, with attributes filled from its preset values.
    ''' Each optional table left as Nothing is queried by code. The layer name and presets come only
    ''' from tables queried here, so a passed DtAeleLay or DtAelePVal leaves the layer unset and the
    ''' attributes at their defaults. Returns True after commit, or False for an empty code, an
    ''' unknown element or any error, which is also reported.
    ''' </summary>
    Public Function InsertLum_CenterAmbient(CodEle As String, ObjectId As ObjectId, HandleAmbiente As String, PtoInsert As Autodesk.AutoCAD.Geometry.Point3d, Optional DtAeleBase As DataTable = Nothing, Optional DtAeleClas As DataTable = Nothing, Optional DtAeleLay As DataTable = Nothing, Optional DtAelePVal As DataTable = Nothing) As Object
        Try
            If CodEle = "" Then
                Return False
            End If
            Dim DaElePVal As OleDb.OleDbDataAdapter
            Dim PosPrimaryKeyAc As ArrayList

            'R01 Consulta dos dados do Elemento "AeleBase"
            If DtAeleBase Is Nothing Then
                DtAeleBase = New DataTable
                DaElePVal = Nothing
                ' Uses Component_Library.ConnApower as it stands, without the Nothing check the
                ' GetRow methods make.
                DaElePVal = New OleDb.OleDbDataAdapter("Select * From Aelebase where CodEle = ?", Component_Library.ConnApower)
                DaElePVal.SelectCommand.Parameters.AddWithValue("?", CodEle)
                DaElePVal.Fill(DtAeleBase)
                DaElePVal = Nothing
            End If
            'R01 Consulta dos dados do Elemento "AeleBase"
            Dim RowBase As DataRow = Nothing

            'R01 Consulta dos dados Digitados PreSetados "AelePVal"
            If DtAelePVal Is Nothing Then
                DtAelePVal = New DataTable
                DaElePVal = Nothing
                DaElePVal = New OleDb.OleDbDataAdapter("Select * From AelePVal where CodEle = ?", Component_Library.ConnApower)
                DaElePVal.SelectCommand.Parameters.AddWithValue("?", CodEle)
                DaElePVal.Fill(DtAelePVal)
                If DtAelePVal.Rows.Count > 0 Then
                    RowBase = DtAelePVal.Rows(0)
                Else
                    RowBase = Nothing
                End If
            End If

            If DtAeleBase.Rows.Count <= 0 Then Return False
            'R01 Consulta dos dados Digitados PreSetados "AelePVal"
            Dim EleNome As String = ""
            Dim CodLay As String = ""
            Dim StringProps As String = ""
            Dim EleMenu As String = ""
            Dim CodClas As String = ""
            Dim Path_ As String = GetAppInstall()
            Dim LayNome As String = ""
            Dim Path_Custom As String = Path_ & My.Settings.Folder_Dwg
            Dim Path_ConsultAPwr As String = Path_Custom
            ' Only the first AeleBase row is used. A DBNull in EleNome, CodLay, EleMenu or CodClas
            ' cannot convert to String and ends in the catch.
            Dim RowEleBase As DataRow = DtAeleBase.Rows(0)
            EleNome = RowEleBase("EleNome")
            CodLay = RowEleBase("CodLay")
            EleMenu = RowEleBase("EleMenu")
            CodClas = RowEleBase("CodClas")


            If DtAeleLay Is Nothing Then
                DtAeleLay = New DataTable
                DaElePVal = Nothing
                DaElePVal = New OleDb.OleDbDataAdapter("Select * From AeleLay where CodLay = ?", Component_Library.ConnApower)
                DaElePVal.SelectCommand.Parameters.AddWithValue("?", CodLay)
                DaElePVal.Fill(DtAeleLay)
                If DtAeleLay.Rows.Count > 0 Then
                    LayNome = DtAeleLay.Rows(0)("LayNome").ToString
                End If
            End If

            'R02 Consulta e configuração das colunas "AeleBase"
            Path_ConsultAPwr = Path_ConsultAPwr & EleNome & ".dwg"
            Dim Dt As New DataTable
            Dim FieldsEle As String = ""

            'R04 Cria os parametros prescritos em visualização 
            If Component_Library.ConnApower_ Is Nothing Then
                Component_Library.ConnApower_ = CType(ValidateConnApower_(), OleDb.OleDbConnection)
            End If

            DaElePVal = Nothing
            DaElePVal = New OleDb.OleDbDataAdapter("Select * From ApwrPropClas where CodClas = ?", Component_Library.ConnApower_)
            DaElePVal.SelectCommand.Parameters.AddWithValue("?", CodClas)
            DaElePVal.Fill(Dt)
            DaElePVal = Nothing
            ' Rows(0) throws when the class has no ApwrPropClas row, so an element with an
            ' unconfigured class returns False through the catch.
            FieldsEle = Dt.Rows(0)("Des_Field").ToString
            Dim ctc As Integer = FieldsEle.Split("|").Length
            Dim CountPosition As Integer = 0
            PosPrimaryKeyAc = New ArrayList
            ' Pairs each Des_Field entry with the preset column of the same index. With "ALT|POT"
            ' the list holds "ALT|" plus Prop0 and "POT|" plus Prop1, and an attribute tagged ALT
            ' later receives Prop0. RowBase needs a Prop column for every field, or the lookup
            ' throws.
            If Not RowBase Is Nothing Then
                For Each SpE As String In FieldsEle.Split("|")
                    PosPrimaryKeyAc.Add(SpE.ToString & "|" & RowBase("Prop" & CountPosition).ToString)
                    CountPosition += 1
                Next
            End If

            'R00 definição das variaveis de inserção
            Dim acCurDb As Database = HostApplicationServices.WorkingDatabase
            Dim acDocEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim ScalUserR2 As Double = 1
            Dim ScalUserR3 As Double = 1
            Dim Fator As Double = 1

            ' USERR2 and USERR3 are multiplied into one scale factor, and 0.05 is used when the
            ' product is 0. For example, 2 and 0.5 give 1, while 0 and 4 give 0 and so 0.05. The
            ' "0" prefix makes text such as "2" read as "02"; a negative value does not parse and
            ' ends in the catch.
            ScalUserR2 = Double.Parse("0" & Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2"))
            ScalUserR3 = Double.Parse("0" & Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3"))
            Fator = ScalUserR2 * ScalUserR3
            If Fator = 0 Then Fator = 0.05

            Dim acWCS_ As Matrix3d = acDocEditor.CurrentUserCoordinateSystem
            ' Scaling about PtoInsert keeps the insertion point fixed while the block is resized,
            ' and combining it with the UCS matrix makes the block follow the current UCS
            ' orientation.
            acWCS_ *= Matrix3d.Scaling(Fator, PtoInsert)


            Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                Dim acBlkTbl As BlockTable
                Dim acBlkTblRec As BlockTableRecord

                acBlkTbl = acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForRead)
                acBlkTblRec = acTrans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                'R01 Configure block insert
                Dim ObjIdReturnEntyty As ObjectId
                Dim BlkTblRec As BlockTableRecord
                ' A definition already in the drawing is reused. Otherwise the DWG named after the
                ' element in Folder_Dwg is read into a database with no document, inserted as a
                ' block definition named EleNome, and the side database is disposed.
                If acBlkTbl.Has(EleNome) Then
                    BlkTblRec = DirectCast(acTrans.GetObject(acBlkTbl(EleNome), OpenMode.ForRead), BlockTableRecord)
                    ObjIdReturnEntyty = BlkTblRec.Id
                Else
                    Dim SourceDb As New Database(False, True)
                    SourceDb.ReadDwgFile(Path_ConsultAPwr, FileOpenMode.OpenTryForReadShare, True, "")
                    ObjIdReturnEntyty = acCurDb.Insert(EleNome, SourceDb, False)
                    SourceDb.Dispose()
                End If
                'R01 Configure block insert

                'R02 Defining CoordSystem Block
                Dim acPtInsert As Point3d
                acPtInsert = PtoInsert
                acPtInsert = PtoInsert
                'R02 Defining CoordSystem Block


                Dim BlkRef As New BlockReference(acPtInsert, ObjIdReturnEntyty)
                ' The transform is applied before the attributes are built, so
                ' SetAttributeFromBlock below gets the final BlockTransform and each attribute is
                ' scaled and placed with the block.
                BlkRef.TransformBy(acWCS_)

                'R04 Atribuindo o nome da layer 
                If LayNome <> "" Then BlkRef.Layer = LayNome
                'R04 Atribuindo o nome da layer 


                acBlkTblRec.AppendEntity(BlkRef)
                ' The reference must be in model space and registered with the transaction before
                ' attribute references can be appended to it.
                acTrans.AddNewlyCreatedDBObject(BlkRef, True)

                Dim BlkTblRefCreate As BlockTableRecord
                BlkTblRefCreate = acTrans.GetObject(ObjIdReturnEntyty, OpenMode.ForRead)
                For Each ObIdEntyty As ObjectId In BlkTblRefCreate

                    Dim Ent As Entity = CType(acTrans.GetObject(ObIdEntyty, OpenMode.ForRead), Entity)
                    ' Each attribute definition gets a matching reference. Its text stays the
                    ' definition's default unless a preset pair has the same tag, compared
                    ' case-sensitively; then only the part after the first "|" and before any
                    ' second one is used.
                    If TypeOf (Ent) Is AttributeDefinition Then
                        Dim acAtDef As AttributeDefinition = CType(Ent, AttributeDefinition)
                        Dim acAttRef As New AttributeReference()
                        acAttRef.SetAttributeFromBlock(acAtDef, BlkRef.BlockTransform)

                        For Each ItemProp As String In PosPrimaryKeyAc
                            If acAtDef.Tag = ItemProp.Split("|")(0) Then
                                acAttRef.TextString = ItemProp.Split("|")(1).ToString
                                Exit For
                            End If
                        Next
                        acAttRef.Tag = acAtDef.Tag
                        Dim idrefAtt As ObjectId = BlkRef.AttributeCollection.AppendAttribute(acAttRef)
                        acTrans.AddNewlyCreatedDBObject(acAttRef, True)
                    End If
                Next
                acTrans.Commit()
                Return True
            End Using
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, "Restrição ao lançar automaticamente da luminária no ambiente - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol001", True, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Follows the same insertion steps as InsertLum_CenterAmbient, but the block name, source DWG
    ''' path, layer and "TAG|value" pairs all come from the caller. Returns a three-slot array: slot
    ''' 0 holds the new reference's handle as text, slot 1 its ObjectId, and slot 2 is left Nothing.
    ''' Any failure is reported and returns Nothing.
    ''' </summary>
    Public Function ACAD_InsertBlock(EleNome As String, PathDwgBlock As String, PtoInsert As Autodesk.AutoCAD.Geometry.Point3d, LayNome As String, ArrayAtt As ArrayList) As Object()
        Try
            'R01 Configure document insert    
            Dim acCurDb As Database = HostApplicationServices.WorkingDatabase
            Dim acDocEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim ScalUserR2 As Double = 1
            Dim ScalUserR3 As Double = 1
            Dim Fator As Double = 1
            ScalUserR2 = Double.Parse("0" & Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2"))
            ScalUserR3 = Double.Parse("0" & Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3"))
            Fator = ScalUserR2 * ScalUserR3
            If Fator = 0 Then Fator = 0.05

            'R02 Defining CoordSystem Block
            Dim acWCS_ As Matrix3d = acDocEditor.CurrentUserCoordinateSystem
            acWCS_ *= Matrix3d.Scaling(Fator, PtoInsert)

            Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                Dim acBlkTbl As BlockTable
                Dim acBlkTblRec As BlockTableRecord

                acBlkTbl = acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForRead)
                acBlkTblRec = acTrans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                'R01 Configure block insert
                Dim ObjIdReturnEntyty As ObjectId
                Dim BlkTblRec As BlockTableRecord
                If acBlkTbl.Has(EleNome) Then
                    BlkTblRec = DirectCast(acTrans.GetObject(acBlkTbl(EleNome), OpenMode.ForRead), BlockTableRecord)
                    ObjIdReturnEntyty = BlkTblRec.Id
                Else
                    Dim SourceDb As New Database(False, True)
                    ' PathDwgBlock is read only when no definition named EleNome exists yet, so an
                    ' existing definition wins even if the file holds something different.
                    SourceDb.ReadDwgFile(PathDwgBlock, FileOpenMode.OpenTryForReadShare, True, "")
                    ObjIdReturnEntyty = acCurDb.Insert(EleNome, SourceDb, False)
                    SourceDb.Dispose()
                End If
                'R01 Configure block insert

                'R02 Defining CoordSystem Block
                Dim acPtInsert As Point3d
                acPtInsert = PtoInsert
                acPtInsert = PtoInsert
                'R02 Defining CoordSystem Block


                Dim BlkRef As New BlockReference(acPtInsert, ObjIdReturnEntyty)
                BlkRef.TransformBy(acWCS_)
                'R04 Atribuindo o nome da layer 
                If LayNome <> "" Then BlkRef.Layer = LayNome
                'R04 Atribuindo o nome da layer 


                acBlkTblRec.AppendEntity(BlkRef)
                acTrans.AddNewlyCreatedDBObject(BlkRef, True)

                Dim BlkTblRefCreate As BlockTableRecord
                BlkTblRefCreate = acTrans.GetObject(ObjIdReturnEntyty, OpenMode.ForRead)
                For Each ObIdEntyty As ObjectId In BlkTblRefCreate

                    Dim Ent As Entity = CType(acTrans.GetObject(ObIdEntyty, OpenMode.ForRead), Entity)
                    If TypeOf (Ent) Is AttributeDefinition Then
                        Dim acAtDef As AttributeDefinition = CType(Ent, AttributeDefinition)
                        Dim acAttRef As New AttributeReference()
                        acAttRef.SetAttributeFromBlock(acAtDef, BlkRef.BlockTransform)

                        For Each ItemProp As String In ArrayAtt
                            If acAtDef.Tag = ItemProp.Split("|")(0) Then
                                acAttRef.TextString = ItemProp.Split("|")(1).ToString
                                Exit For
                            End If
                        Next
                        acAttRef.Tag = acAtDef.Tag
                        Dim idrefAtt As ObjectId = BlkRef.AttributeCollection.AppendAttribute(acAttRef)
                        acTrans.AddNewlyCreatedDBObject(acAttRef, True)
                    End If
                Next
                acTrans.Commit()
                Dim ArrayReturn(2) As Object
                ArrayReturn(0) = BlkRef.Handle.ToString
                ArrayReturn(1) = BlkRef.ObjectId
                Return ArrayReturn
            End Using
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, "Restrição ao lançar o objeto no DWG - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol015", True, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

#End Region

#Region "PDF or Image"

    ''' <summary>
    ''' Returns True for any argument without reading ArquivoDwg.
    ''' </summary>
    Public Function GALRAVAN_ConvertDwgImg(ArquivoDwg As String) As Object
        Try
            Return True
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, "Restricao ao salvar a imagem de visualizacao do DWG selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Exports a slide file to a PNG named after it, in the DWG folder under the install path, and
    ''' returns the PNG's path. For "...\Lum01.sld" the name is the text after the last "\" without
    ''' ".sld", giving DWG\Lum01.png. A missing slide returns False, and an error returns Nothing
    ''' after a report. An existing PNG of that name is overwritten.
    ''' </summary>
    Public Function ConvertSlideDwg(ArquivoSld As String)
        Dim nameString As String = ""
        Dim lev As Integer = 0
        Dim PathRoot As String = GetAppInstall()
        Try
            If Not My.Computer.FileSystem.FileExists(ArquivoSld) Then Return False

            lev = ArquivoSld.Split("\").Length - 1

            ' Replace is case-sensitive and removes every occurrence, so "A.SLD" keeps its
            ' extension and "A.sld.sld" loses both.
            nameString = ArquivoSld.Split("\")(lev).Replace(".sld", "")
            Dim vectorImage As Autodesk.AutoCAD.Windows.SlideObject = New Autodesk.AutoCAD.Windows.SlideObject(ArquivoSld)
            Dim drawingVisual As Object = vectorImage.Export(0, 0)

            Dim pngEncoder As New System.Windows.Media.Imaging.PngBitmapEncoder()
            pngEncoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(drawingVisual))

            Using pngStream As New System.IO.FileStream(PathRoot & "DWG\" & nameString & ".png", System.IO.FileMode.Create)
                pngEncoder.Save(pngStream)

            End Using
            Return PathRoot & "DWG\" & nameString & ".png"
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, "Restrição de conversão de slides e dwg - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDBManager004", True, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Scans the object's xdata under XDataName_DetailFull and calls LibraryCad.DelXData with the
    ''' caller's transaction for each item whose value text equals NameXData_CodEle. The Using
    ''' disposes Tr on exit, so the caller must not use that transaction afterwards. Returns True
    ''' when the scan completes, and False after a report on any error, including an item whose
    ''' value is Nothing.
    ''' </summary>
    Public Function ACAD_Delete_ListaXDataDetail(ObjIdSelected As ObjectId, NameXData_CodEle As String, Tr As Transaction)
        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim SplitChar As Object = "|"
        Dim LibraryCad As New LibraryCad

        Dim CountM As Integer = 0
        Dim CountBuffer As Integer = 0
        Dim ValidateFound As Boolean = False
        Dim ListDel As New ArrayList
        Try
            Using Tr
                Dim Obj As DBObject = Tr.GetObject(ObjIdSelected, OpenMode.ForRead)
                Dim Buffer As New ResultBuffer
                Buffer = Obj.GetXDataForApplication(My.Settings.XDataName_DetailFull)
                If Buffer IsNot Nothing Then
                    For Each Item As Object In Buffer.AsArray
                        If Item.value.ToString <> NameXData_CodEle.ToString Then
                            ListDel.Add(Item.TypeCode & "|" & Item.Value)
                        Else
                            LibraryCad.DelXData(ObjIdSelected, NameXData_CodEle, Tr)
                        End If
                    Next
                End If
            End Using
            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao validar a lista de detalhes relacionados ao objeto - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol006", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' For "circuitos", returns seven string columns: Qdc, Handle, Circuito and Classe, then Field1
    ''' to Field3. This is the layout ACAD_ReturnAllCircuitApwr fills. Any other name gives an empty
    ''' table with no columns.
    ''' </summary>
    Public Function CreateDataTable(TypeTable As String) As DataTable
        Dim DataTable_ As DataTable = Nothing
        Dim DataRow_ As DataRow = Nothing
        DataTable_ = New DataTable
        Try
            Select Case TypeTable
                Case "circuitos"
                    Dim DataColumn_Qdc As DataColumn = New DataColumn("Qdc", Type.GetType("System.String"))
                    Dim DataColumn_Handle As DataColumn = New DataColumn("Handle", Type.GetType("System.String"))
                    Dim DataColumn_Circuito As DataColumn = New DataColumn("Circuito", Type.GetType("System.String"))
                    Dim DataColumn_Classe As DataColumn = New DataColumn("Classe", Type.GetType("System.String"))

                    Dim DataColumn_Field1 As DataColumn = New DataColumn("Field1", Type.GetType("System.String"))
                    Dim DataColumn_Field2 As DataColumn = New DataColumn("Field2", Type.GetType("System.String"))
                    Dim DataColumn_Field3 As DataColumn = New DataColumn("Field3", Type.GetType("System.String"))

                    DataTable_.Columns.Add(DataColumn_Qdc)
                    DataTable_.Columns.Add(DataColumn_Handle)
                    DataTable_.Columns.Add(DataColumn_Circuito)
                    DataTable_.Columns.Add(DataColumn_Classe)
                    DataTable_.Columns.Add(DataColumn_Field1)
                    DataTable_.Columns.Add(DataColumn_Field2)
                    DataTable_.Columns.Add(DataColumn_Field3)
                Case Else
            End Select
            Return DataTable_
        Catch ex As Exception

            Return Nothing
        End Try
    End Function


#Region "3D ACAD SETTINGS"

    ''' <summary>
    ''' Lifts blocks to their stored height. For each object from SelectObject_SelectWithXData, it
    ''' reads the XDataName_Power xdata, finds the height field of the object's class in Des_Field,
    ''' and moves a block reference lying at Z 0 up to that height. The class table comes from
    ''' ApwrPropClasBLL queried with an empty CODCLAS. A Nothing selection or any error is reported
    ''' and returns False; otherwise one commit covers all objects and the result is True.
    ''' </summary>
    Public Function ACAD_SetAll3dSettings()
        Dim ft As DataRow()
        Dim AeleeXt As String = ""
        Dim CodeClas As String = ""
        Dim Altura_ As Object
        Dim ClassCirc As String = ""
        Dim PositionField As Integer
        Dim RowClass As String
        Dim PositionAlt As Integer = 0
        Dim ObjId() As ObjectId
        Try
            ObjId = CType(SelectObject_SelectWithXData(mVar_AdsAppName, "qdc", My.Settings.XData_FilterTypeBlock), ObjectId())
            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim TRANS As Transaction = acDoc.Database.TransactionManager.StartTransaction()
            Dim acDocEditor As Editor = acDoc.Editor
            Dim ObjCentreBlock As Object
            Dim DtApwrPropClas As New DataTable
            Dim ApwrPropClasBLL As New JalriRa.ApwrPropClasBLL
            ApwrPropClasBLL.CODCLAS = ""
            DtApwrPropClas = CType(ApwrPropClasBLL.S_sp_ApwrPropClas(), DataTable)
            Using CADTransaction As Transaction = TRANS
                For Each ObjCircuit As ObjectId In ObjId
                    ObjCentreBlock = Nothing
                    Dim oObjcircuit As Autodesk.AutoCAD.DatabaseServices.DBObject = TRANS.GetObject(ObjCircuit, OpenMode.ForRead)
                    ObjCentreBlock = oObjcircuit.GetXDataForApplication(My.Settings.XDataName_Power)
                    ' PositionField counts xdata items and PositionAlt restarts for each object,
                    ' so each one is matched against its own class layout.
                    PositionField = 0
                    PositionAlt = 0


                    If Not ObjCentreBlock Is Nothing Then

                        For Each itemCircuit As Object In ObjCentreBlock.AsArray
                            Select Case PositionField
                                Case 0

                                Case 1
                                    ClassCirc = CType(ObjCentreBlock.AsArray(1).Value, String).ToString
                                    ft = DtApwrPropClas.Select(ApwrPropClasBLL._CODCLAS & " = '" & ClassCirc & "'")
                                    If ft.Length > 0 Then
                                        If ft(0)(ApwrPropClasBLL._DES_FIELD).ToString.Contains(My.Settings.APWR_3dFieldAltura) Then
                                            ' The loop advances PositionAlt by one for each
                                            ' non-empty field before the height field. An empty
                                            ' field decrements and then increments, so it does not
                                            ' count. Starting from 0, "A||B|ALT" gives 2, and the
                                            ' height is read where PositionAlt + 3 equals
                                            ' PositionField, which is item 5, the item that
                                            ' ACAD_ReturnAltura_Object reads. A class without the
                                            ' height field is skipped.
                                            Dim ArrayField As String() = ft(0)(ApwrPropClasBLL._DES_FIELD).ToString.Split("|")
                                            For Each itemLocalField As String In ArrayField
                                                If itemLocalField.ToString.Trim = "" Then
                                                    PositionAlt -= 1
                                                End If
                                                If itemLocalField.ToString = My.Settings.APWR_3dFieldAltura Then
                                                    Exit For
                                                Else : PositionAlt += 1
                                                End If
                                            Next
                                        Else : GoTo NextTypeCurrent
                                        End If
                                    Else : GoTo NextTypeCurrent
                                    End If
                                Case 2
                                    AeleeXt = CType(ObjCentreBlock.AsArray(2).Value, String).ToString

                                Case Else
                                    If PositionAlt < 0 Then GoTo NextTypeCurrent
                                    If PositionAlt + 3 = PositionField Then
                                        ' A non-numeric height gives 0. The string-to-Double
                                        ' conversion below follows the current culture, so "2.8"
                                        ' reads as 2.8 only where the dot is the decimal
                                        ' separator.
                                        If IsNumeric(CType(ObjCentreBlock.AsArray(PositionField).Value, String).ToString) Then
                                            Altura_ = CType(ObjCentreBlock.AsArray(PositionField).Value, String)
                                        Else : Altura_ = 0
                                        End If

                                        ' Only block references are moved; other objects in the
                                        ' selection are scanned but left in place.
                                        If TypeOf (oObjcircuit) Is BlockReference Then
                                            Dim BlkRef As BlockReference = oObjcircuit
                                            Dim PtoInsert0 As Point3d = BlkRef.Position
                                            ' Only blocks at Z 0 are moved, so running the method
                                            ' again does not raise a lifted block twice. The
                                            ' vector from (X, Y, 0) to (X, Y, height) is (0, 0,
                                            ' height), so a height of 2.8 moves the block straight
                                            ' up by 2.8.
                                            If PtoInsert0.Z = 0 Then
                                                ' The object was opened for read and must be
                                                ' upgraded to write before TransformBy.
                                                oObjcircuit.UpgradeOpen()
                                                PtoInsert0 = BlkRef.Position
                                                Dim PtoInsert_0 As New Point3d(PtoInsert0.X, PtoInsert0.Y, 0)
                                                Dim PtoInsert_ As Point3d = BlkRef.Position
                                                Dim Final As New Point3d(PtoInsert_.X, PtoInsert_.Y, CType(Altura_, Double))
                                                Dim vectorPoin3 As Autodesk.AutoCAD.Geometry.Vector3d = PtoInsert_0.GetVectorTo(Final)
                                                BlkRef.TransformBy(Matrix3d.Displacement(vectorPoin3))

                                            End If
                                        End If
                                    End If
                            End Select

                            PositionField += 1
' Jumping here skips PositionField += 1, so each remaining item meets the same Case and jumps
' again. The rest of the object is skipped when its class is missing or lacks the height field, or
' when PositionAlt is negative.
NextTypeCurrent:
                        Next
                    End If

                Next
                TRANS.Commit()
            End Using
            TRANS.Dispose()
            Return True
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, "Restrição ao atualizar as informações 3D dos blocos do projeto - (" & PositionAlt.ToString & ") " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol003", False, "", "suporte@empresa.example", Nothing)
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Raises the polylines of groups by their stored height. A group's xdata under FolderApp_Name
    ''' gives its class at item 1, and the position of APWR_3dFieldAlturaTub in that class's
    ''' Des_Field, plus Type3D, picks the height item. Lines and arcs in the group are opened for
    ''' write, but only polylines are moved. Returns True after commit, or False after a report. The
    ''' class table is loaded before the Try, so a failure there reaches the caller.
    ''' </summary>
    Public Function ACAD_SetAll3dSettingsTub()
        Dim ft As DataRow()
        Dim Tubulacao As String = ""
        Dim CodeClas As String = ""
        Dim Altura_ As Object
        Dim ClassCirc As String = ""
        Dim PositionField As Integer
        Dim RowClass As String
        Dim PositionAlt As Integer = 0
        Dim CountM As Double = 0
        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = acDoc.Editor
        Dim DtApwrPropClas As New DataTable
        Dim ApwrPropClasBLL As New JalriRa.ApwrPropClasBLL
        Dim ObjId() As ObjectId = Nothing
        Dim DescGroupTUB As String = ""
        Dim acCurDb As Database = acDoc.Database
        Dim SLSet As SelectionSet = Nothing
        Dim countEixos As Integer = 0
        Dim CountVertex As Double = 0
        Dim AlturaTub As Double = 0
        Dim ctd As New ResultBuffer()
        Dim Lock As Boolean = False
        Dim Type3D As Integer = 3
        ApwrPropClasBLL.CODCLAS = ""
        DtApwrPropClas = CType(ApwrPropClasBLL.S_sp_ApwrPropClas(), DataTable)

        Try

            Dim acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
            Dim gs As DBDictionary = CType(acTrans.GetObject(acCurDb.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)
            Dim NameGroup_ As ArrayList
            Dim Gr As Group
            Dim GroupDict As DBDictionary = CType(acTrans.GetObject(gs.GetAt("ACAD_GROUP"), OpenMode.ForRead), DBDictionary)
            NameGroup_ = New ArrayList
            Dim de As DbDictionaryEnumerator = GroupDict.GetEnumerator()
            Dim Data
            Dim newAdd
            Dim FieldCodClass = My.Settings.FolderApp_Name

            While (de.MoveNext())
                newAdd = de.Current
                CountM += 1
                CountVertex = 0
                countEixos = 0
                ' Counters restart for each group. CountM keeps running and appears in the error
                ' message to show how far the scan got.
                PositionAlt = 0

                Gr = CType(acTrans.GetObject(GroupDict.GetAt(newAdd.Key.ToString), OpenMode.ForRead), Group)
                NameGroup_.Add(Gr.Name.ToString)
                Data = CType(Gr, DBObject).GetXDataForApplication(FieldCodClass)

                If Not Data Is Nothing Then
                    For Each CountEntidades As Object In Data.AsArray
                        Select Case CountVertex
                            Case 0

                            Case 1
                                DescGroupTUB = CType(Data.AsArray(1).Value, String).ToString
                                ft = DtApwrPropClas.Select(ApwrPropClasBLL._CODCLAS & " = '" & DescGroupTUB & "'")
                                If ft.Length > 0 Then
                                    If ft(0)(ApwrPropClasBLL._DES_FIELD).ToString.Contains(My.Settings.APWR_3dFieldAlturaTub) Then
                                        Dim ArrayField As String() = ft(0)(ApwrPropClasBLL._DES_FIELD).ToString.Split("|")
                                        For Each itemLocalField As String In ArrayField
                                            If itemLocalField.ToString.Trim = "" Then
                                                PositionAlt -= 1
                                            End If
                                            If itemLocalField.ToString = My.Settings.APWR_3dFieldAlturaTub Then
                                                Exit For
                                            Else : PositionAlt += 1
                                            End If
                                        Next
                                    Else : GoTo NextTypeCurrent
                                    End If
                                Else : GoTo NextTypeCurrent
                                End If
                            Case 2
                                Tubulacao = CType(Data.AsArray(2).Value, String).ToString
                            Case Else

                                If PositionAlt < 0 Then GoTo NextTypeCurrent
                                ' Type3D is 3, the same offset the block routine and
                                ' ACAD_ReturnAltura_Object use for the first field item.
                                If PositionAlt + Type3D = CountVertex Then
                                    If IsNumeric(CType(Data.AsArray(CountVertex).Value, String).ToString) Then
                                        Altura_ = Data.AsArray(CountVertex).Value
                                    Else : Altura_ = 0
                                    End If

                                    Dim ObjIdGRPS() As ObjectId = Gr.GetAllEntityIds()
                                    Dim enty As Entity
                                    For Each ObjIdEnty As ObjectId In ObjIdGRPS
                                        enty = acTrans.GetObject(ObjIdEnty, OpenMode.ForRead)
                                        If TypeOf (enty) Is Polyline Or TypeOf (enty) Is Line Or TypeOf (enty) Is Arc Then
                                            enty.UpgradeOpen()

                                            If TypeOf (enty) Is Polyline Then
                                                ' The displacement runs from the bounds' top corner
                                                ' at Z 0 to the same corner at the height, so it is
                                                ' always (0, 0, height) whatever the current
                                                ' elevation. There is no Z check as in the block
                                                ' routine, so each run lifts a polyline by the full
                                                ' height again. Bounds.Value throws for a polyline
                                                ' without extents, which ends the call in the catch.
                                                Dim PtoInsert0 As Point3d = CType(enty, Polyline).Bounds.Value.MaxPoint
                                                Dim PtoInsert_0 As New Point3d(PtoInsert0.X, PtoInsert0.Y, 0)
                                                Dim PtoInsert_ As Point3d = CType(enty, Polyline).Bounds.Value.MaxPoint

                                                Dim Final As New Point3d(PtoInsert_.X, PtoInsert_.Y, CType(Altura_, Double))
                                                Dim vectorPoin3 As Autodesk.AutoCAD.Geometry.Vector3d = PtoInsert_0.GetVectorTo(Final)
                                                enty.TransformBy(Matrix3d.Displacement(vectorPoin3))


                                            End If
                                        End If
                                    Next
                                End If
                        End Select
                        CountVertex += 1
NextTypeCurrent:
                    Next
                End If
            End While
            acTrans.Commit()
            Return True
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, "Restrição ao atualizar as informações 3D das tubulações do projeto - (" & CountM.ToString & ") " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibrarySymbol004", False, "", "suporte@empresa.example", Nothing)
            Return False
        Finally
        End Try
    End Function

#End Region


    Public Sub EditAtt_Ang(rBf As ResultBuffer)

    End Sub

    ''' <summary>
    ''' Returns the height stored in the xdata of the object with the given hexadecimal handle. The
    ''' class table is cached in ModFramework2017 and reloaded only when it is Nothing or empty, so
    ''' class changes in the database are not seen while a filled table is cached. The result is the
    ''' item's text when numeric, otherwise 0. It is also 0 when the object has no xdata, and
    ''' Nothing on any error, such as a handle that is not hexadecimal.
    ''' </summary>
    Public Function ACAD_ReturnAltura_Object(HandleObj As String, Optional ObjId_Obj As ObjectId = Nothing) As Object
        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim ValueAltura As Double = 0
        Dim PositionField As Integer = 0


        Dim H As String = HandleObj


        Dim ArrayObjAltura As New ArrayList
        Try
            If ModFramework2017.ApwrPropClasBLL Is Nothing Then ModFramework2017.ApwrPropClasBLL = New JalriRa.ApwrPropClasBLL
            If Not ModFramework2017.DtApwrPropClas Is Nothing Then
                If ModFramework2017.DtApwrPropClas.Rows.Count <= 0 Then ModFramework2017.DtApwrPropClas = Nothing
            End If

            If ModFramework2017.DtApwrPropClas Is Nothing Then
                ModFramework2017.DtApwrPropClas = New DataTable
                ModFramework2017.ApwrPropClasBLL.CODCLAS = ""
                ModFramework2017.DtApwrPropClas = CType(ModFramework2017.ApwrPropClasBLL.S_sp_ApwrPropClas(), DataTable)
            End If

            ' Handles are hexadecimal text: "1A2F" parses to 6703, that is 1×4096 + 10×256 + 2×16
            ' + 15.
            Dim value_ As Int64 = Convert.ToInt64(HandleObj, 16)

            ' Instantiate a new Handle object
            Dim objHandle As New Handle(value_)
            Dim objId__ As ObjectId = db.GetObjectId(False, objHandle, 0)

            Dim ClassCirc As String = ""
            Dim Altura_ As Object = 0
            Using TRANS As Transaction = db.TransactionManager.StartTransaction()
                Dim ObjCentreBlock As Object
                Dim oObjcircuit As Object
                oObjcircuit = TRANS.GetObject(objId__, OpenMode.ForRead)
                ObjCentreBlock = oObjcircuit.GetXDataForApplication(My.Settings.FolderApp_Name)

                If Not ObjCentreBlock Is Nothing Then
                    Dim CodElement As String = ObjCentreBlock.AsArray(1).Value.ToString
                    Dim EleEsc As String = ObjCentreBlock.AsArray(2).Value.ToString
                    Dim ft As DataRow() = ModFramework2017.DtApwrPropClas.Select(ModFramework2017.ApwrPropClasBLL._CODCLAS & " = '" & CodElement & "'")
                    Dim ArrayField As Object = Nothing
                    Dim ContPropWithout As Integer = 0
                    Dim textLock As String = ""
                    Dim newStringScal As String = ""
                    If ft.Count > 0 Then
                        ArrayField = ft(0)(ModFramework2017.ApwrPropClasBLL._DES_FIELD).ToString.Split("|")
                        ' Only non-empty fields are counted and names are trimmed, so "A||B|ALT"
                        ' gives 2 and item 5 is read. If the height field is absent, every
                        ' non-empty field is counted and the index can run past the xdata, which
                        ' returns Nothing through the catch. A class not found in the table leaves
                        ' the count at 0, so item 3 is read.
                        For Each item As Object In ArrayField
                            If item.ToString <> "" Then
                                If item.ToString.Trim = My.Settings.Symbol_PropAltura Then GoTo FindLevel
                                ContPropWithout += 1
                            End If
                        Next
FindLevel:
                    End If

                    ValueAltura = 0
                    Altura_ = ObjCentreBlock.AsArray(3 + ContPropWithout).Value.ToString
                    If Not IsNumeric(Altura_) Then Altura_ = 0
                End If
                Return Altura_
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
