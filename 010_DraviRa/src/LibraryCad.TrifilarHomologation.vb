' Exposes AutoCAD LISP functions for the LibraryCad partial class: rebuilding a circuit block for
' the trifilar diagram without the phase, DPS and DR sub-blocks the circuit does not use, placing
' the trifilar table, opening the homologation dialog from a saved reserva file, finding the
' highest trailing circuit number, and mapping the drawing unit to a coefficient. Settings come
' from ini files through galravan_getcfg. The block rebuild reads the shared RsQuadIn table, and
' the table insert reads ModFramework.ArrayTrifilarTable, so both must already be filled by other
' code. Handles go back to LISP as a one-item list of text.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports ClassWR
Imports System.Convert
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Printing
Imports Galravan.Library.Db
Imports Galravan.Library.Component
Imports System.Management
Imports Acl = Autodesk.AutoCAD.Colors
Imports System.Linq

Partial Public Class LibraryCad
    Implements IExtensionApplication

#Region "QUAD TRIFILAR"

    ''' <summary>
    ''' Expects the first argument as "handle|response|circuit" text and returns a list holding the
    ''' handle of the rebuilt block, or nil when RsQuadIn, the argument or its text is missing.
    ''' </summary>
    <LispFunction("Trifilar_DrawingBlock_Circ")>
    Public Function Trifilar_DrawingBlock_Circ(ByVal Rbf As ResultBuffer) As ResultBuffer

        Try

            If RsQuadIn Is Nothing Then
                Return Nothing
            End If

            Dim AppInstall As String = Component_Library.GetAppInstall

            Dim Pasta_Dps As String = galravan_getcfg("EsquemaTrifilar", "Dps", AppInstall & My.Settings.File_IniApp)
            Dim Pasta_Dr As String = galravan_getcfg("EsquemaTrifilar", "Dr", AppInstall & My.Settings.File_IniApp)
            Dim Pasta_Dps_Drs As String = galravan_getcfg("EsquemaTrifilar", "Fase", AppInstall & My.Settings.File_IniApp)


            If Rbf Is Nothing Then
                Return Nothing
            End If

            If Rbf.AsArray(0).Value.ToString = "" Then
                Return Nothing
            End If

            ' The split assumes at least three pipe-separated fields; index 0 is the block handle
            ' and index 2 is the circuit name.
            Dim response As String = Rbf.AsArray(0).Value.ToString.Split("|")(1)

            Dim sCircuito As String = Rbf.AsArray(0).Value.ToString.Split("|")(2)

            Dim sHandle_Circ As String = Rbf.AsArray(0).Value.ToString.Split("|")(0)

            ' Apostrophes are doubled so the circuit name is a valid DataTable filter literal, and
            ' both sides are trimmed before comparing; only the first matching row is used.
            Dim Row_Circu As DataRow = rsQuadIn.Select("TRIM(Circuito) = '" & sCircuito.Trim.Replace("'", "''") & "'")(0)

            Dim Fases As String = ""

            Dim Lista_F As String = galravan_getcfg("EsquemaTrifilar", "ListaF", AppInstall & My.Settings.File_IniApp)

            Dim Lista_Full As String = galravan_getcfg("EsquemaTrifilar", "ListaFull", AppInstall & My.Settings.File_IniApp)


            Dim Unitrifilartable As String = galravan_getcfg("EsquemaTrifilar", "Unitrifilartable", AppInstall & My.Settings.File_IniApp)

            Dim arrNameBlock_Complement_ As New ArrayList
            Dim FasesValidated_ As String = ""
            Dim FasesValidated_DR As String = ""

            ' An empty "fases" value means the circuit was not sized yet, so the user is told and
            ' nothing is changed in the drawing.
            If Row_Circu("fases").ToString.Trim = "" Then
                MsgBox("O circuito SOMA não foi calculado corretamente. Verifique se todos os cálculos de dimensionamento foram efetuados corretamente. Caso persista esta mensagem, entre em contato com nosso suporte técnico para auxílio !", vbInformation, "Cálculos incompletos")
                Return Nothing
            End If

            Fases = Row_Circu("fases").ToString

            ' Iterates ListaF one character at a time. For example, with ListaF "RST" and fases
            ' "RS", only "T" is missing, so Dps, Dr and Fase names ending in "T.dwg" are queued.
            ' The Dps and Dr paths are also recorded, pipe-joined, for the protection checks
            ' below.
            For Each c In Lista_F
                If Fases.Contains(c) = False Then

                    arrNameBlock_Complement_.Add(Pasta_Dps & c & ".dwg")
                    FasesValidated_ = FasesValidated_ & (Pasta_Dps & c) & "|"
                    arrNameBlock_Complement_.Add(Pasta_Dr & c & ".dwg")
                    FasesValidated_DR = FasesValidated_DR & (Pasta_Dr & c) & "|"
                    arrNameBlock_Complement_.Add(Pasta_Dps_Drs & c & ".dwg")

                End If
            Next


            ' With no protection ("0" or blank), every ListaFull item is queued under the Dps
            ' folder. The test is a substring check on the pipe-joined string, so an item found
            ' anywhere in it, such as one already queued by the phase loop, is not added again.
            If Row_Circu("protecao").ToString.Trim = "0" Or Row_Circu("protecao").ToString.Trim = "" Then
                For Each ProtectItems In Lista_Full.ToString.Split("|")
                    If Not FasesValidated_.Contains(ProtectItems) Then arrNameBlock_Complement_.Add(Pasta_Dps & ProtectItems & ".dwg")
                Next
            End If

            ' Same rule as the protection step, applied to the DR folder and the DR value of the
            ' row.
            If Row_Circu("dr").ToString.Trim = "0" Or Row_Circu("dr").ToString.Trim = "" Then
                For Each ProtectItems In Lista_Full.ToString.Split("|")
                    If Not FasesValidated_DR.Contains(ProtectItems) Then arrNameBlock_Complement_.Add(Pasta_Dr & ProtectItems & ".dwg")
                Next
            End If

            Dim ReturnBuff As New ResultBuffer

            Dim oDoc As Document = Core.Application.DocumentManager.MdiActiveDocument
            Dim database As Database = oDoc.Database
            Dim editor As Editor = oDoc.Editor

            ' The circuit block is resolved from the handle text received from LISP.
            Dim oBlock As Object = ObjectFromHandle(sHandle_Circ, Nothing)

            Using transaction As Transaction = database.TransactionManager.StartTransaction
                Dim dbObjs As DBObjectCollection = New DBObjectCollection
                Dim dbObjs_Trifilar As DBObjectCollection = New DBObjectCollection

                ' Attributes are read and the block is exploded while it is still open for read;
                ' only then is it upgraded to write and erased, so its pieces and attribute values
                ' are captured first.
                Dim BlockRefOriginal As Entity = CType(transaction.GetObject(oBlock.objectId, OpenMode.ForRead), Entity)
                Dim BlockReferenceCirc_AttCircuit As Object = GetAttributesBlock(BlockRefOriginal)

                Dim Nome_Circuit As Object = BlockReferenceCirc_AttCircuit(0)
                Dim Nome_Fase As Object = BlockReferenceCirc_AttCircuit(1)

                BlockRefOriginal.Explode(dbObjs)
                BlockRefOriginal.UpgradeOpen()
                BlockRefOriginal.Erase()

                Dim BlockTableRecord2 As BlockTableRecord = transaction.GetObject(database.CurrentSpaceId, OpenMode.ForWrite)

                Dim listNewBlock As ArrayList = New ArrayList
                Dim dbObj_ As DBObject
                Dim objnew_ As Entity
                Dim Trifilar_ As Object = Nothing

                Dim objTable As Table = Nothing

                ' Each exploded piece is kept unless it is a block reference whose name matches a
                ' queued name; the kept pieces form the new block.
                For Each dbObj_ In dbObjs
                    objnew_ = CType(dbObj_, Entity)

                    For Each NameBlock As String In arrNameBlock_Complement_
                        If TypeOf objnew_ Is BlockReference Then
                            ' Both names are lowercased and stripped of ".dwg" before the Contains
                            ' test, so a queued name that is only part of the block name still
                            ' matches.
                            If CType(objnew_, BlockReference).Name.ToString.ToLower.Replace(".dwg".ToLower, "").Contains(NameBlock.ToString.ToLower.Replace(".dwg".ToLower, "")) Then
                                Trifilar_ = objnew_
                                ' The excluded piece is an exploded copy that is not in the
                                ' database, so it is disposed here and left out of the new block.
                                objnew_.Dispose()
                                GoTo NextObject
                            End If
                        End If
                    Next

                    listNewBlock.Add(objnew_)
                    dbObjs_Trifilar.Add(objnew_)
NextObject:
                Next

                ' Hour, minute, second and millisecond are joined without padding, so the block
                ' name varies with the time of the call.
                Dim TimeNow = DateTime.Now.Hour.ToString & DateTime.Now.Minute.ToString & DateTime.Now.Second.ToString & DateTime.Now.Millisecond.ToString

                Dim namebk = My.Settings.NameTrifilarBlockCirc.ToString & "_" & sCircuito.Trim & "_" & TimeNow

                Dim newBlockRef As BlockReference = CreateBlockCad(namebk, Nothing, Nothing, False, dbObjs_Trifilar, Nome_Circuit)

                Dim sHandle As String = newBlockRef.Handle.ToString()

                ' The phase and circuit attributes taken from the erased block are carried onto
                ' the new reference.
                AppendAttribute(transaction, newBlockRef, Nome_Fase, Nome_Circuit)

                With ReturnBuff
                    .Add(New TypedValue(LispDataType.ListBegin))
                    .Add(New TypedValue(LispDataType.Text, sHandle))
                    .Add(New TypedValue(LispDataType.ListEnd))
                End With

                ' Commit comes last; if an AutoCAD exception is thrown earlier, the Using block
                ' disposes the uncommitted transaction, and the erase of the original is rolled
                ' back.
                transaction.Commit()

            End Using

            Return ReturnBuff

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here; the user sees the message and LISP
            ' receives nil.
            MsgBox("Restrição na configuração do TRIFILAR - " & ex.Message, vbInformation, "Restrição")
            Return Nothing
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Places the trifilar table prepared in ModFramework.ArrayTrifilarTable at the point passed
    ''' from LISP and returns its handle in a list.
    ''' </summary>
    <LispFunction("InsertTableTrif")>
    Public Overloads Function InsertTableTrif(ByVal rbF As ResultBuffer) As ResultBuffer

        If ModFramework.ArrayTrifilarTable Is Nothing Then
            Return Nothing
        End If

        If rbF Is Nothing Then
            Return Nothing
        End If

        Try

            ' The first argument must be a Point3d; its X, Y and Z are passed separately to the
            ' table builder.
            Dim x As Double = CType(rbF.AsArray(0).Value, Point3d).X
            Dim y As Double = CType(rbF.AsArray(0).Value, Point3d).Y
            Dim z As Double = CType(rbF.AsArray(0).Value, Point3d).Z

            Dim LibraryTable As New LibraryTable
            Dim Handle_Table As String = ""

            With LibraryTable

                Handle_Table = .PrintLayout_TableTrifilar(ModFramework.ArrayTrifilarTable, x, y, z)

            End With

            LibraryTable = Nothing

            Dim ReturnBuff As New ResultBuffer

            With ReturnBuff
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.Text, Handle_Table))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With

            Return ReturnBuff

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Errors are logged through LibraryError instead of being shown in a dialog box, and
            ' LISP gets nil.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "InsertTableTrif", True)
            Return Nothing
        End Try

    End Function

#End Region

#Region "HOMOLOGAÇÃO"

    ''' <summary>
    ''' Registered under the LISP name ClearReserva even though the method is named CleanReserva.
    ''' </summary>
    <LispFunction("ClearReserva")>
    Public Function CleanReserva(ByVal rbF As ResultBuffer) As ResultBuffer


        Dim strArr_teste As New ResultBuffer
        Dim Library_Reference As New LibraryReference

        Try

            Dim rChkBoxSel As New System.Windows.Forms.RichTextBox

            Dim Path_Reserva As String
            Dim NameDrawing As String = Library_Reference.Return_TactualDrawing
            Dim NameProject As String = Library_Reference.Return_TactualProject

            Dim AppInstall As String = Library_Reference.ReturnPathApplication

            ' The reserva file sits in the project folder and is named from the Quad_In_Desc
            ' setting followed by the drawing name, with a ".dat" extension.
            Path_Reserva = AppInstall & NameProject & "\" & My.Settings.Quad_In_Desc.ToString & NameDrawing & ".dat"


            If My.Computer.FileSystem.FileExists(Path_Reserva) = True Then
                ' RichTextBox.LoadFile with only a path reads the file as rich text; a missing
                ' file returns nil without opening the form.
                rChkBoxSel.LoadFile(Path_Reserva)
            Else
                Return Nothing
            End If

            ' The form gets the loaded text box and null tables, is shown modally, and both are
            ' disposed once it closes.
            Dim Homolog As New frmHomologation
            Homolog.Dt = Nothing
            Homolog.Dt2 = Nothing
            Homolog.RBox_Teste = rChkBoxSel

            Homolog.ShowDialog()
            Homolog.Dispose()
            rChkBoxSel.Dispose()

            ' On success an empty result buffer is returned.
            Return strArr_teste

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing
        Finally
            Library_Reference = Nothing
        End Try

    End Function

#End Region


    ''' <summary>
    ''' Returns, as text, the largest number formed by the last one to three characters of the given
    ''' strings, or "0" when none end in a digit.
    ''' </summary>
    <LispFunction("GetUpper_Retorno")>
    Public Function GetUpper_Retorno(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim Retorno As New ResultBuffer
        Dim circ As Short = 0

        Dim Array_Items As New ArrayList
        Dim S_Circ As String
        Try

            For Each Item_ In rbf.AsArray()
                ' Type codes 5016 and 5017 are the LispDataType list begin and list end markers,
                ' so only the list's values are checked.
                If Not Item_.TypeCode = 5016 And Not Item_.TypeCode = 5017 Then
                    S_Circ = Item_.Value.ToString
                    If S_Circ.Length >= 3 Then
                        ' Mid is 1-based, so these calls take the last three, two and one
                        ' characters. For "QD12" the three-character tail "D12" is not numeric,
                        ' "12" gives 12 and "2" gives 2, so 12 is kept; for "C105" the result is
                        ' 105.
                        If IsNumeric(Mid(S_Circ, S_Circ.Length - 2, 3)) Then
                            If Short.Parse(Mid(S_Circ, S_Circ.Length - 2, 3)) > circ Then circ = Short.Parse(Mid(S_Circ, S_Circ.Length - 2, 3))
                        End If
                    End If
                    If S_Circ.Length >= 2 Then
                        If IsNumeric(Mid(S_Circ, S_Circ.Length - 1, 2)) Then
                            If Short.Parse(Mid(S_Circ, S_Circ.Length - 1, 2)) > circ Then circ = Short.Parse(Mid(S_Circ, S_Circ.Length - 1, 2))
                        End If
                    End If
                    If S_Circ.Length >= 1 Then
                        If IsNumeric(Mid(S_Circ, S_Circ.Length - 0, 1)) Then
                            If Short.Parse(Mid(S_Circ, S_Circ.Length - 0, 1)) > circ Then circ = Short.Parse(Mid(S_Circ, S_Circ.Length - 0, 1))
                        End If
                    End If
                End If
            Next

            With Retorno

                Retorno.Add(New TypedValue(LispDataType.Text, circ.ToString))

            End With

            Return Retorno

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error getlist for class return - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad005")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads the drawing's unit and scale from the drawing's .cfg file in the project folder.
    ''' </summary>
    <LispFunction("ValidateR2")>
    Public Function ValidateR2(ByVal rBf As ResultBuffer) As ResultBuffer


        ' Lazily creates the class-level Library_Reference so the project and drawing names can be
        ' read.
        If Library_Reference Is Nothing = True Then
            Library_Reference = New LibraryReference
        End If

        Try

            Dim NameProject As String = Library_Reference.Return_TactualProject
            Dim NameDrawing As String = Library_Reference.Return_TactualDrawing
            Dim cfgdraw As String = Library_Reference.ReturnPathApplication & NameProject & "\" & NameDrawing & ".cfg"
            Dim UNIDADE_MEDIDA As String = galravan_getcfg("DRAWING", "UNIDADE_MEDIDA", cfgdraw)
            Dim Escala As String = galravan_getcfg("DRAWING", "ESCALA", cfgdraw)

            Dim CoeffR2 As Single

            ' The unit match ignores case: "m" gives 0.001, "cm" gives 0.1, "mm" gives 1, and any
            ' other value falls back to 0.001.
            Select Case LCase(UNIDADE_MEDIDA)

                Case "m" : CoeffR2 = 0.001
                Case "cm" : CoeffR2 = 0.1
                Case "mm" : CoeffR2 = 1
                Case Else : CoeffR2 = 0.001

            End Select

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Error ValidateR2 - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad012")
        End Try

        ' The function returns nil whether or not the settings were read.
        Return Nothing

    End Function

End Class
