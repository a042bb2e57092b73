' Keeps the detail XData of drawing entities in the active AutoCAD document and prepares the
' selections the detail form works on. Each AutoCAD method opens its own transaction on the active
' document, reads entities, and passes results to LibCad or to the selection dialog. The
' form-level LibCad, DtAeleBaseFull and frm_SelObject are created on first need and reused. XData
' moves around as ArrayLists of "groupcode|value" strings, such as "1000|text" or "1005|handle",
' which LibCad.CreateXData turns into a ResultBuffer. ACAD_CreateXDataDetail and
' ACAD_CreateXDataDetailSymbol build those lists, and failures are logged through LibError and
' reported as Nothing or False.
Imports Galravan.Library.Log
Imports Galravan.Library.Db
Imports Galravan.Library.Relato
Imports Galravan.Library.Component
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Windows
Imports System.Runtime.InteropServices.Marshal
Imports JalriRa.Parameters
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports DraviRa.LibraryCad

Partial Public Class frmDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the entity's detail XData with one more string entry. Existing entries are
    ''' flattened into "TypeCode|Value" strings in their stored order, and "1000|" plus the element
    ''' code is appended at the end. The list then goes through LibCad.CreateXData and
    ''' LibCad.SetXData. Existing values are not checked, so calling it twice with the same code
    ''' adds the code twice. Returns the new buffer, or Nothing after logging a failure.
    ''' </summary>
    Public Function ACAD_UpdateXDataInformation_ObjID(ObjIdSelected As ObjectId, NameXData_CodEle As String) As ResultBuffer
        Dim NewResultBuffer As New ResultBuffer
        Try
            Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
            Dim Trans As Transaction = Doc.Database.TransactionManager.StartTransaction
            Dim ResultBufferIsNothing, SearchCodEle As Boolean
            Dim ConcatXData2 As Object = "|"
            Dim ArrayDataMember As New Collections.ArrayList
            Dim countDataMember, countDataMemberConut As Integer
            countDataMemberConut = 0
            countDataMember = 0
            ResultBufferIsNothing = False

            If LibCad Is Nothing Then
                LibCad = New LibraryCad
            End If

            Using Trans
                Dim ObjEntity As DBObject = Trans.GetObject(ObjIdSelected, OpenMode.ForRead)
                Dim ResultBufferCodEle As New ResultBuffer
                ' When the entity has no XData for this application the call gives Nothing, and
                ' the list then holds only the appended code.
                ResultBufferCodEle = ObjEntity.GetXDataForApplication(My.Settings.XDataName_DetailFull)
                If Not ResultBufferCodEle Is Nothing Then
                    Dim AeldTypedValues() As TypedValue = ResultBufferCodEle.AsArray
                    Dim Member As Object
                    For Each Member In AeldTypedValues
                        ArrayDataMember.Add(Member.TypeCode & "|" & Member.Value)
                    Next
                End If

                ArrayDataMember.Add("1000|" & NameXData_CodEle)

                ' The transaction only reads here; the buffer is written by LibCad.SetXData after
                ' the Using block has closed the transaction.
                NewResultBuffer = LibCad.CreateXData(ArrayDataMember, My.Settings.XDataName_DetailFull)
            End Using
            Trans = Nothing

            If LibCad Is Nothing Then
                LibCad = New LibraryCad
            End If
            LibCad.SetXData(ObjIdSelected, My.Settings.XDataName_DetailFull, NewResultBuffer, True, Nothing)

            Return NewResultBuffer

        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao validar a lista de detalhes relacionados ao objeto - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail012", False, "", "suporte@empresa.example", False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks each selected entity for the element code in its detail XData and clears matching
    ''' entries before new ones are saved. A Nothing selection means there is nothing to overwrite,
    ''' so it returns True. The user is asked only at the first match. Answering No returns False at
    ''' once, while Yes lets every later match in the selection be cleared without asking again.
    ''' Returns True when the loop finishes.
    ''' </summary>
    Public Function ACAD_ExistXData_CodEle(ByVal ObjIdSelection As Object, NameXData_CodEle As String) As Boolean
        Try
            If ObjIdSelection Is Nothing Then
                Return True
            End If
            Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
            Dim Trans As Transaction = Doc.TransactionManager.StartTransaction
            Dim ObjReturn As Object

            Dim ResultBufferIsNothing, SearchCodEle As Boolean
            SearchCodEle = True
            Dim ConcatXData2 As Object = "|"
            Dim countDataMember, countDataMemberConut As Integer
            countDataMemberConut = 0
            countDataMember = 0
            ResultBufferIsNothing = False


            If LibCad Is Nothing Then
                LibCad = New LibraryCad
            End If

            Using Trans
                For Each ObjSelected As ObjectId In ObjIdSelection
                    If Trans Is Nothing Or Trans.IsDisposed Then
                        Trans = Doc.TransactionManager.StartTransaction
                    End If
                    Dim ObjEntity As DBObject = Trans.GetObject(ObjSelected, OpenMode.ForRead)
                    Dim ResultBufferCodEle As New ResultBuffer
                    ResultBufferCodEle = ObjEntity.GetXDataForApplication(My.Settings.XDataName_DetailFull)
                    If Not ResultBufferCodEle Is Nothing Then
                        Dim AeldTypedValues() As TypedValue = ResultBufferCodEle.AsArray
                        Dim Member As Object
                        For Each Member In AeldTypedValues
                            ' Every value in the buffer is compared as text, whatever its group
                            ' code, so a match can come from any entry.
                            If Member.value.ToString = NameXData_CodEle.ToString Then
                                If SearchCodEle = True Then
                                    Dim result = MsgBox("Existem informações anteriores de detalhes relacionados aos objetos. Deseja limpar as informações anteriores e salvar as novas informadas?", MsgBoxStyle.YesNo, "Sobrepor informações")
                                    If result = MsgBoxResult.No Then
                                        Return False
                                    End If
                                End If
                                SearchCodEle = False
                                ' ACAD_DellObj_ListaXDataDetail receives this method's
                                ' transaction, so it works inside the same transaction as the
                                ' read.
                                ACAD_DellObj_ListaXDataDetail(ObjSelected, NameXData_CodEle, Trans)
                            End If
                        Next
                    End If
                Next
                Return True
            End Using
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao confirmar a seleção dos objetos no desenho - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail011", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Widens a selection to all drawing entities that share a block name with any selected block
    ''' reference. ValidadorText holds the names already searched as "|A|B|", so each name is
    ''' queried through LibCad.ACAD_SelectObjectSimilar only once; for references to A, A and B, the
    ''' second A is skipped. Entities that are not block references add nothing. The ObjectIds of
    ''' all matches come back in query order. With no block references in the selection the array
    ''' stays Nothing, which is also what an error returns.
    ''' </summary>
    Public Function ACAD_FilterSimilar(ByVal ObjIdSelection As Object) As Object
        Try
            If ObjIdSelection Is Nothing Then
                Return Nothing
            End If
            Dim ObjIdArray() As ObjectId = Nothing
            Dim ObjReturn As Object
            Dim Check As Boolean
            Dim NameBlk As String
            Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
            Dim Trans As Transaction = Doc.TransactionManager.StartTransaction
            Dim ValidadorText As Object = "|"
            Dim TotalEntities, CountEntity As Integer
            CountEntity = 0
            TotalEntities = 0

            If LibCad Is Nothing Then
                LibCad = New LibraryCad
            End If

            Using Trans
                For Each ObjSelected As ObjectId In ObjIdSelection
                    Dim Entity As DBObject = Trans.GetObject(ObjSelected, OpenMode.ForRead)

                    If TypeOf Entity Is BlockReference Then
                        NameBlk = DirectCast(Entity, BlockReference).Name
                        Check = Not ValidadorText.ToString.Contains("|" + NameBlk + "|")
                        If Check Then
                            ObjReturn = LibCad.ACAD_SelectObjectSimilar("", "", NameBlk, "")
                            TotalEntities = TotalEntities + ObjReturn.count
                            ' The array grows by the number of matches for this name, and
                            ' CountEntity continues from where the previous name stopped; after 3
                            ' matches for A and 2 for B the upper bound is 4.
                            ReDim Preserve ObjIdArray(TotalEntities - 1)
                            For Each itemEntity As Object In ObjReturn
                                ObjIdArray(CountEntity) = itemEntity.ObjectId
                                CountEntity = CountEntity + 1
                            Next
                            ValidadorText = ValidadorText + (NameBlk + "|")
                        End If

                    End If
                Next

                Trans.Commit()
                Trans.Dispose()
                Return ObjIdArray
            End Using
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao confirmar a seleção dos objetos no desenho - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail011", False, "", "suporte@empresa.example", False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one text line per selected entity, shows the lines in frmSelObject, and reports
    ''' whether a value was chosen. Each line starts with T when the entity carries Power XData and
    ''' F otherwise. It continues with the handle, the ObjectId, a type label and the rounded
    ''' minimum corner of the entity's bounds. Returns False for a Nothing selection or on error;
    ''' otherwise it returns whether ValorSelecionado is set after the modal dialog closes.
    ''' </summary>
    Public Function ACAD_ConfirmSelection(ByVal ObjIdSelection As Object) As Boolean
        Try
            If ObjIdSelection Is Nothing Then
                Return False
            End If
            Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
            Dim Trans As Transaction = Doc.TransactionManager.StartTransaction
            Dim ArrayDetail As New ArrayList
            Dim CodEleSearch, CodClass As String
            CodEleSearch = ""
            CodClass = ""
            Using Trans
                For Each ObjSelected As ObjectId In ObjIdSelection
                    Dim ObjElement As Autodesk.AutoCAD.DatabaseServices.Entity = Trans.GetObject(ObjSelected, OpenMode.ForRead)
                    If ObjElement.GetXDataForApplication(My.Settings.XDataName_Power) Is Nothing Then
                        ' The line format is flag|Handle|ObjectId|type|minX,minY,minZ, with
                        ' coordinates rounded to 2 places. F marks an entity without Power XData.
                        ArrayDetail.Add("F|" & ObjElement.Handle.ToString & "|" & ObjSelected.ToString & "|" & ObjElement.GetType().Name.ToString & "|" & Math.Round(ObjElement.Bounds.Value.MinPoint.X, 2).ToString & "," & Math.Round(ObjElement.Bounds.Value.MinPoint.Y, 2).ToString & "," & Math.Round(ObjElement.Bounds.Value.MinPoint.Z, 2).ToString)
                    Else
                        ' The element base table is loaded once and loaded again whenever it is
                        ' empty, so later calls reuse the rows already read.
                        If DtAeleBaseFull Is Nothing Then
                            DtAeleBaseFull = New System.Data.DataTable
                            DtAeleBaseFull = AeleBaseBLL.S_sp_AeleBase
                        End If
                        If DtAeleBaseFull.Rows.Count <= 0 Then
                            DtAeleBaseFull = AeleBaseBLL.S_sp_AeleBase
                        End If
                        Dim ResultBuffer As ResultBuffer = ObjElement.GetXDataForApplication(My.Settings.XDataName_Power)
                        ' The element code is read from the third entry (index 2) of the Power
                        ' XData. Single quotes are doubled so the code can sit inside the
                        ' DataTable.Select filter. If no row matches, indexing (0) throws and the
                        ' call ends in the error handler.
                        CodEleSearch = ResultBuffer.AsArray(2).Value.ToString
                        CodClass = DtAeleBaseFull.Select(AeleBaseBLL._CODELE + " = '" + CodEleSearch.Replace("'", "''") + "'")(0).Item(AeleBaseBLL._ELELEG).ToString
                        ' For T lines the type field is Detail_IsSymbol followed by the ELELEG
                        ' value of that element, instead of the .NET type name used for F lines.
                        ArrayDetail.Add("T|" & ObjElement.Handle.ToString & "|" & ObjSelected.ToString & "|" & My.Settings.Detail_IsSymbol & CodClass & "|" & Math.Round(ObjElement.Bounds.Value.MinPoint.X, 2).ToString & "," & Math.Round(ObjElement.Bounds.Value.MinPoint.Y, 2).ToString & "," & Math.Round(ObjElement.Bounds.Value.MinPoint.Z, 2).ToString)
                    End If
                Next

                Trans.Commit()
                Trans.Dispose()

                If frm_SelObject Is Nothing Then
                    frm_SelObject = New frmSelObject
                End If

                With frm_SelObject
                    ' The dialog receives this form's name in lower case as IdFormatacao, along
                    ' with the lines built above.
                    .IdFormatacao = Me.Name.ToString.ToLower
                    .ArrayInfo = ArrayDetail
                    .ShowDialog()
                End With

                ' The dialog is disposed and the field cleared, so the next call creates a fresh
                ' instance.
                If frm_SelObject IsNot Nothing Then frm_SelObject.Dispose()
                frm_SelObject = Nothing

                If ValorSelecionado Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Using
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao confirmar a seleção dos objetos no desenho - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail011", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Builds the XData list for a detail symbol. The class code and element code come first as
    ''' 1000 strings, followed by the handle of the detailed object as group 1005. The return type
    ''' is not declared, so the ArrayList comes back as Object.
    ''' </summary>
    Public Function ACAD_CreateXDataDetailSymbol(HandleObj_HaveDetail As String, CodEle As String, CodClas As String)
        Dim XDataValues As New ArrayList
        XDataValues.Add("1000|" & CodClas)
        XDataValues.Add("1000|" & CodEle)
        XDataValues.Add("1005|" & HandleObj_HaveDetail)
        Return XDataValues
    End Function

    ''' <summary>
    ''' Builds the XData list for a detail from the grid's current row and the quantity boxes. The
    ''' list holds the class code, the element code, the quantity as a 1040 real, and a 1005 entry
    ''' holding "-". Non-numeric quantity boxes are first reset to "1". The quantity is taken from
    ''' txtQtd, unless ArrayTubLen gives a length for ObjIdTub; in that case it is the length
    ''' divided by txtQtdHorizontal, rounded up. Returns Nothing after logging a failure.
    ''' </summary>
    Public Function ACAD_CreateXDataDetail(ByVal ArrayTubLen As ArrayList, ObjIdTub As String) As ArrayList
        Dim XDataValues As New Collections.ArrayList
        Dim LengthInformed As Decimal = Nothing
        Dim DetailQtd As Integer = 1
        Try
            If AeleBaseBLL Is Nothing Then
                AeleBaseBLL = New JalriRa.AeleBaseBLL
            End If
            Dim CodClas As String = gridDetail.CurrentRow.Cells(AeleBaseBLL._CODCLAS).Value
            Dim CodEle As String = gridDetail.CurrentRow.Cells(AeleBaseBLL._CODELE).Value
            Dim CharValue As String = ""

            If Not IsNumeric(txtQtd.Text) Then txtQtd.Text = "1"
            If Not IsNumeric(txtQtdHorizontal.Text) Then txtQtdHorizontal.Text = "1"
            DetailQtd = CInt(txtQtd.Text)

            If Not ArrayTubLen Is Nothing Then
                ' Entries are split on "|"; field 3 must equal ObjIdTub and field 1 must be
                ' numeric, and the first such entry wins.
                For Each itemTubLen In ArrayTubLen
                    If itemTubLen.ToString.Split("|").Length >= 2 Then
                        If itemTubLen.ToString.Split("|")(3).Trim = ObjIdTub Then
                            If IsNumeric(itemTubLen.ToString.Split("|")(1)) Then
                                LengthInformed = itemTubLen.ToString.Split("|")(1)
                                Exit For
                            End If
                        End If
                    End If
                Next

                ' A Decimal compared with Nothing is tested against zero, so a length of 0 keeps
                ' the txtQtd quantity. For example, a length of 10.5 with txtQtdHorizontal 2 gives
                ' 5.25, which is rounded up to 6.
                If LengthInformed <> Nothing Then
                    Dim qtd As Double = (LengthInformed / txtQtdHorizontal.Text)
                    DetailQtd = CInt(Math.Ceiling(qtd))
                End If
            End If
            XDataValues.Add("1000|" & CodClas)
            XDataValues.Add("1000|" & CodEle)
            XDataValues.Add("1040|" & DetailQtd)
            XDataValues.Add("1005|-")


            Return XDataValues
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao criar as informações de biblioteca do objeto selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail010", True, "", "suporte@empresa.example", False)
            Return Nothing
        End Try
    End Function

End Class
