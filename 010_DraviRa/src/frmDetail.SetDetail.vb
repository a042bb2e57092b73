Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Windows.Forms.ListView
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.EditorInput
Imports JalriRa.LibraryFrameworkBLL

Partial Public Class frmDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Links the detail in the current grid row to the pipe/infrastructure entities the user picks.
    ''' Returns False on a validation failure or a refused selection, True when done, and Nothing
    ''' after logging an exception.
    ''' </summary>
    Public Function ACAD_SetTubDetail()

        Try
            If gridDetail.RowCount <= 0 Then
                MsgBox("Informe um detalhamento válido primeiro na lista para que se possa ser feito o relacionamento com as tubulações e infraestrutura. Não foram encontrados nenhum registro no filtro informado...", MsgBoxStyle.Information, "Detalhe inválido")
                gridDetail.Focus()
                Return False
            End If
            If AeleBaseBLL Is Nothing Then AeleBaseBLL = New JalriRa.AeleBaseBLL
            ' The detail code is read from the current grid row. If no row is current, this throws
            ' and the catch handles it.
            Dim mVar_CodEle As String = gridDetail.CurrentRow.Cells(AeleBaseBLL._CODELE).Value.ToString
            Dim mVar_CodSer As String = ""
            If mVar_CodEle = "" Then
                MsgBox("Informe um detalhamento válido primeiro na lista para que se possa ser feito o relacionamento com as tubulações/InfraEstrutura...", MsgBoxStyle.Information, "Detalhe inválido")
                gridDetail.Focus()
                Return False
            End If
            ' IsNumeric rejects empty text too, so the quantity field cannot be left blank.
            If Not IsNumeric(txtQtd.Text) Then
                MsgBox("Informe somenye caracteres numéricos para o campo 'Quantidade'...", MsgBoxStyle.Information, "Caracter inválido")
                txtQtd.Focus()
                Return False
            End If
            'selecionar todas as tubulações e infraestrutura para relacionar
            If LibCad Is Nothing Then LibCad = New LibraryCad
            Dim mVar_ObjSelect As Object = Nothing
            ' This is the xdata name per detail. With XDataName_Detail "D" and code 45, it is
            ' "D_45".
            Dim mVar_Cod As String = My.Settings.XDataName_Detail & "_" & mVar_CodEle
            If chkMultiplo.Checked Then
                mVar_ObjSelect = LibCad.ACAD_SelectObject_DrawingAnyMultiple("Selecione as tubulações/InfraEstrutura desejadas a serem relacionados:", "TUB", "Não foi selecionado um objeto válido...", "APWR")
            Else
                mVar_ObjSelect = LibCad.ACAD_SelectObject_DrawingAny("Selecione a tubulações/InfraEstrutura que se deseja relacionar com o detalhe:", "TUB", "Não foi selecionado um objeto válido...", "APWR")
            End If
            ' Similar objects are added before confirmation, so the user confirms the widened set.
            If chkSelAll.Checked Then
                mVar_ObjSelect = ACAD_FilterSimilar(mVar_ObjSelect)
            End If
            If Not ACAD_ConfirmSelectionTub(mVar_ObjSelect) Then Return False
            If LibCad Is Nothing Then LibCad = New LibraryCad

            Dim mVar_Pos As Integer = 0
            Dim mVar_objRetVerValue As New ArrayList       'array utilizado para receber os dados das tubulações selecionadas a partir do filtro de seleção
            Dim mVar_Handle As String = ""
            Dim mVar_GroupCod As String = ""
            ' The selection returned above is discarded. From here on,
            ' ModFramework2017.ValorSelecionado drives which entities are linked.
            mVar_ObjSelect = New Object(ModFramework2017.ValorSelecionado.Count - 1) {}
            For Each mVar_Linha In ModFramework2017.ValorSelecionado
                If mVar_Linha.ToString.Trim <> "" Then
                    ' Each entry is pipe-separated: field 0 is the handle and field 2 is an
                    ' optional group code. For example, "1A2F|x|G01" gives handle 1A2F and group
                    ' G01.
                    mVar_Handle = mVar_Linha.ToString.Split("|")(0)
                    mVar_GroupCod = ""
                    If mVar_Linha.ToString.Split("|").Count >= 3 Then
                        mVar_GroupCod = mVar_Linha.ToString.Split("|")(2)
                    End If
                    Dim ObjDbSelected As DBObject
                    ' When a group code is present, the group's own handle is resolved and used
                    ' instead of the entry's field 0.
                    If mVar_GroupCod <> "" Then
                        ObjDbSelected = LibCad.ObjectFromHandle(LibCad.ACAD_GetInfoGroup(mVar_GroupCod, "handle", "APWR"), Nothing)
                    Else
                        ObjDbSelected = LibCad.ObjectFromHandle(mVar_Handle, Nothing)
                    End If
                    mVar_ObjSelect(mVar_Pos) = ObjDbSelected.ObjectId
                    ' The ObjectId is appended as a new last field, so later Split("|") calls
                    ' still find handle and group at indexes 0 and 2.
                    mVar_objRetVerValue.Add(mVar_Linha & "|" & ObjDbSelected.ObjectId.ToString)
                    mVar_Pos += 1
                End If
            Next

            'confirma seleção de objetos no dwg
            If Not ACAD_ExistXData_CodEle(mVar_ObjSelect, mVar_Cod) Then Return (False)

            If Not mVar_ObjSelect Is Nothing Then

                If LibCad Is Nothing Then LibCad = New LibraryCad

                'objeto Array List com informações a serem inclusas no XData, Vão ser incluso sem sequencia no final do Array do ClasseXdata
                Dim mVar_objDataName As New ArrayList

                'array utilizado para criar o XData
                Dim objRetXData As New ResultBuffer

                'array criado com os dados do xDAta, que copio diretamente do array principal
                Dim objRetBinaryCollection As New ArrayList

                'criação de um array para guardar dados do XDATA no proprio elemento, onde ficaram ligados cada objeto com outros objetos de sua lista de detalhamento
                Dim mVar_objDataDetail As New ArrayList

                'array criado para enviar um novo xdata para o simbolo de desenho do DETALHE
                Dim objRetXDataSymbol As New ResultBuffer

                Dim mVar_IdEntNew As Object = Nothing
                Dim mVar_IdEntSymbol As Object = Nothing
                Dim mVar_objRet(2) As Object
                Dim mVar_Symbol As New LibrarySymbol
                Dim mVar_PosFim_InsertBlock As New Point3d

                For Each mVar_IdEnt As ObjectId In mVar_ObjSelect

                    'Recebe como String o conteúdo a ser enviado no XDATA
                    mVar_objDataName = ACAD_CreateXDataDetail(mVar_objRetVerValue, mVar_IdEnt.ToString)

                    'Send the data to the newly created resbuf
                    objRetXData = LibCad.CreateXData(mVar_objDataName, mVar_Cod)

                    'apaga xdata
                    LibCad.DelXData(mVar_IdEnt, mVar_Cod, Nothing)

                    'Send the data to the Entity
                    LibCad.SetXData(mVar_IdEnt, mVar_Cod, objRetXData, True, Nothing)

                    'Atualizar informação de qtd ou ref quando existir item com alguma informação
                    ACAD_UpdateXDataInformation_ObjID(mVar_IdEnt, mVar_Cod)

                    ' CodSer is field 1 of the first built entry. If the list is empty, it stays
                    ' "" and is still written into the marker data.
                    If mVar_objDataName.Count > 0 Then
                        mVar_CodSer = mVar_objDataName(0).ToString.Split("|")(1)
                    End If

                    'seleção do objeto para obter a posição de inserção do BLOCO para representar o detalhe
                    Dim ObjDbSelected As DBObject
                    ' The marker anchor always comes from the first selected entry, index 0, not
                    ' from the current mVar_IdEnt. So every pass of the loop checks and places the
                    ' same single marker.
                    If mVar_objRetVerValue(0).ToString.Split("|")(2).ToString <> "" Then
                        ' Field 2 holds a group code here. Removing "AENGETUB" from it leaves the
                        ' text used as a handle.
                        ObjDbSelected = LibCad.ObjectFromHandle(mVar_objRetVerValue(0).ToString.Split("|")(2).Replace("AENGETUB", ""), Nothing)
                    Else
                        ObjDbSelected = LibCad.ObjectFromHandle(mVar_objRetVerValue(0).ToString.Split("|")(0).ToString, Nothing)
                    End If

                    'update XDATA detail_tub in symbol
                    If mVar_Symbol.SelectObject_SelectWithXData(My.Settings.XDataName_Detail_Tub & "_" & mVar_objRetVerValue(0).ToString.Split("|")(0).ToString, "xdata", "INSERT") Is Nothing Then
                        With ObjDbSelected.Bounds
                            mVar_PosFim_InsertBlock = CType(.Value, Autodesk.AutoCAD.DatabaseServices.Extents3d).MaxPoint
                        End With
                        ' The marker sits 0.06 drawing units up and right of the bounding box's
                        ' max corner. For example, a max corner of (10, 5, 0) gives (10.06, 5.06,
                        ' 0). If Bounds has no value, .Value throws and the catch below ends the
                        ' run.
                        mVar_PosFim_InsertBlock = New Point3d(mVar_PosFim_InsertBlock.X + 0.06, mVar_PosFim_InsertBlock.Y + 0.06, mVar_PosFim_InsertBlock.Z)
                        mVar_objRet = mVar_Symbol.ACAD_InsertBlock(My.Settings.Detail_NameBlock.ToString, ModSpda.Diretorio & My.Settings.Folder_Dwg & "\" & My.Settings.Detail_NameBlockDwg, mVar_PosFim_InsertBlock, mVar_LayNomeTub, Nothing)
                        mVar_IdEntNew = mVar_objRet(0)
                        ' Only element 1 of the insert result receives xdata.
                        mVar_IdEntSymbol = mVar_objRet(1)

                        'Recebe como String o conteúdo a ser enviado no XDATA
                        mVar_objDataDetail = ACAD_CreateXDataDetailSymbol(ObjDbSelected.Handle.ToString, mVar_CodEle, mVar_CodSer)
                        'Send the data to the newly created resbuf
                        objRetXDataSymbol = LibCad.CreateXData(mVar_objDataDetail, My.Settings.XDataName_Detail_Tub)
                        'Send the data to the Entity
                        LibCad.SetXData(mVar_IdEntSymbol, My.Settings.XDataName_Detail_Tub, objRetXDataSymbol, True, Nothing)

                        'Recebe como String o conteúdo a ser enviado no XDATA
                        objRetXDataSymbol = LibCad.CreateXData(mVar_objDataDetail, My.Settings.XDataName_Detail_Tub & "_" & mVar_objRetVerValue(0).ToString.Split("|")(0).ToString)
                        'Send the data to the Entity
                        LibCad.SetXData(mVar_IdEntSymbol, My.Settings.XDataName_Detail_Tub & "_" & mVar_objRetVerValue(0).ToString.Split("|")(0).ToString, objRetXDataSymbol, True, Nothing)
                    End If
                Next

            End If
            Return True
        Catch ex As Exception
            'Retorno de informação de erro ao sistema
            LibError.CreateErrorGalravan(ex, "Restrição ao selecionar os objetos no desenho - " & ex.Message(), False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail009", False, "", "suporte@company.example", False)
            ' After logging, this returns Nothing rather than False.
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Same flow as ACAD_SetTubDetail for block objects, with three differences. The xdata check
    ''' runs before the selection is rebuilt. One buffer is shared by all entities. Each marker is
    ''' anchored to its own entity.
    ''' </summary>
    Public Function ACAD_SetObjectDetail()

        Try
            If gridDetail.RowCount <= 0 Then
                MsgBox("Informe um detalhamento válido primeiro na lista para que se possa ser feito o relacionamento com os objetos. Não foram encontrados nenhum registro no filtro informado...", MsgBoxStyle.Information, "Detalhe inválido")
                gridDetail.Focus()
                Return False
            End If
            If AeleBaseBLL Is Nothing Then AeleBaseBLL = New JalriRa.AeleBaseBLL
            Dim mVar_CodEle As String = gridDetail.CurrentRow.Cells(AeleBaseBLL._CODELE).Value.ToString
            Dim mVar_CodSer As String = ""
            If mVar_CodEle = "" Then
                MsgBox("Informe um detalhamento válido primeiro na lista para que se possa ser feito o relacionamento com os objetos...", MsgBoxStyle.Information, "Detalhe inválido")
                gridDetail.Focus()
                Return False
            End If

            If Not IsNumeric(txtQtd.Text) Then
                MsgBox("Informe somenye caracteres numéricos para o campo 'Quantidade'...", MsgBoxStyle.Information, "Caracter inválido")
                txtQtd.Focus()
                Return False
            End If

            If LibCad Is Nothing Then LibCad = New LibraryCad
            Dim mVar_ObjSelect As Object = Nothing
            Dim mVar_Cod As String = My.Settings.XDataName_Detail & "_" & mVar_CodEle
            If chkMultiplo.Checked Then
                mVar_ObjSelect = LibCad.ACAD_SelectObject_DrawingAnyMultiple("Selecione os objetos desejados a serem relacionados:", "INSERT", "Não foi selecionado um objeto válido...", "APWR")
            Else
                ' Single selection passes no type filter, while multiple selection is limited to
                ' INSERT.
                mVar_ObjSelect = LibCad.ACAD_SelectObject_DrawingAny("Selecione o objeto que se deseja relacionar com o detalhe:", "", "Não foi selecionado um objeto válido...", "APWR")
            End If
            If chkSelAll.Checked Then
                mVar_ObjSelect = ACAD_FilterSimilar(mVar_ObjSelect)
            End If
            If Not ACAD_ConfirmSelection(mVar_ObjSelect) Then Return False
            If Not ACAD_ExistXData_CodEle(mVar_ObjSelect, mVar_Cod) Then Return (False)
            If LibCad Is Nothing Then LibCad = New LibraryCad

            Dim mVar_Pos As Integer = 0
            mVar_ObjSelect = New Object(ModFramework2017.ValorSelecionado.Count - 1) {}
            For Each mVar_Linha In ModFramework2017.ValorSelecionado
                If mVar_Linha.ToString.Trim <> "" Then
                    ' Here the whole entry is taken as a handle, with no pipe splitting.
                    Dim ObjDbSelected As Entity = LibCad.ObjectFromHandle(mVar_Linha, Nothing)
                    mVar_ObjSelect(mVar_Pos) = ObjDbSelected.ObjectId
                    mVar_Pos += 1
                End If
            Next

            'confirma seleção de objetos no dwg
            If Not mVar_ObjSelect Is Nothing Then

                'objeto Array List com informações a serem inclusas no XData, Vão ser incluso sem sequencia no final do Array do ClasseXdata
                Dim mVar_objDataName As New ArrayList

                'criação de um array para guardar dados do XDATA no proprio elemento, onde ficaram ligados cada objeto com outros objetos de sua lista de detalhamento
                Dim mVar_objDataDetail As New ArrayList

                'array utilizado para criar o XData
                Dim objRetXData As New ResultBuffer

                'array criado para enviar um novo xdata para o simbolo de desenho do DETALHE
                Dim objRetXDataSymbol As New ResultBuffer

                'array criado com os dados do xDAta, que copio diretamente do array principal
                Dim objRetBinaryCollection As New ArrayList

                Dim mVar_IdEntNew As Object = Nothing
                Dim mVar_IdEntSymbol As Object = Nothing
                Dim mVar_objRet(2) As Object
                Dim mVar_Symbol As New LibrarySymbol

                ' This is built once with no selection list. Every entity below receives the same
                ' content.
                mVar_objDataName = ACAD_CreateXDataDetail(Nothing, "")

                If mVar_objDataName.Count > 0 Then
                    mVar_CodSer = mVar_objDataName(0).ToString.Split("|")(1)
                End If

                objRetXData = LibCad.CreateXData(mVar_objDataName, mVar_Cod)

                Dim mVar_PosFim_InsertBlock As Point3d

                For Each mVar_IdEnt As ObjectId In mVar_ObjSelect

                    'Send the data to the Entity
                    LibCad.SetXData(mVar_IdEnt, mVar_Cod, objRetXData, True, Nothing)

                    'Atualizar informação de qtd ou ref quando existir item com alguma informação
                    ACAD_UpdateXDataInformation_ObjID(mVar_IdEnt, mVar_Cod)

                    ' Each entity's own handle names its marker, so each selected object gets its
                    ' own marker.
                    Dim ObjDbSelected As Entity = LibCad.ObjectFromObjectId(mVar_IdEnt, OpenMode.ForRead)

                    'update XDATA detail in symbol
                    If mVar_Symbol.SelectObject_SelectWithXData(My.Settings.XDataName_Detail_Symbol & "_" & ObjDbSelected.Handle.ToString, "xdata", "INSERT") Is Nothing Then
                        With ObjDbSelected.Bounds
                            mVar_PosFim_InsertBlock = CType(.Value, Autodesk.AutoCAD.DatabaseServices.Extents3d).MaxPoint
                        End With
                        ' The offset matches the pipe version: 0.06 units up and right of the max
                        ' corner.
                        mVar_PosFim_InsertBlock = New Point3d(mVar_PosFim_InsertBlock.X + 0.06, mVar_PosFim_InsertBlock.Y + 0.06, mVar_PosFim_InsertBlock.Z)
                        mVar_objRet = mVar_Symbol.ACAD_InsertBlock(My.Settings.Detail_NameBlock.ToString, ModSpda.Diretorio & My.Settings.Folder_Dwg & "\" & My.Settings.Detail_NameBlockDwg, mVar_PosFim_InsertBlock, mVar_LayNome, Nothing)
                        mVar_IdEntNew = mVar_objRet(0)
                        ' The marker gets this xdata twice, under the generic Detail_Symbol name
                        ' and under the handle-suffixed name. The suffixed copy is what the
                        ' existence lookup above finds on later runs.
                        mVar_IdEntSymbol = mVar_objRet(1)

                        'Recebe como String o conteúdo a ser enviado no XDATA
                        mVar_objDataDetail = ACAD_CreateXDataDetailSymbol(ObjDbSelected.Handle.ToString, mVar_CodEle, mVar_CodSer)
                        'Send the data to the newly created resbuf
                        objRetXDataSymbol = LibCad.CreateXData(mVar_objDataDetail, My.Settings.XDataName_Detail_Symbol)
                        'Send the data to the Entity
                        LibCad.SetXData(mVar_IdEntSymbol, My.Settings.XDataName_Detail_Symbol, objRetXDataSymbol, True, Nothing)

                        'Recebe como String o conteúdo a ser enviado no XDATA
                        objRetXDataSymbol = LibCad.CreateXData(mVar_objDataDetail, My.Settings.XDataName_Detail_Symbol & "_" & ObjDbSelected.Handle.ToString)
                        'Send the data to the Entity
                        LibCad.SetXData(mVar_IdEntSymbol, My.Settings.XDataName_Detail_Symbol & "_" & ObjDbSelected.Handle.ToString, objRetXDataSymbol, True, Nothing)
                    End If
                Next
                mVar_Symbol = Nothing
            End If
            Return True
        Catch ex As Exception
            'Retorno de informação de erro ao sistema
            LibError.CreateErrorGalravan(ex, "Restrição ao selecionar os objetos no desenho - " & ex.Message(), False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail009", False, "", "suporte@company.example", False)
            ' After logging, this returns Nothing rather than False.
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Removes one detail name from the list stored under XDataName_DetailFull and rewrites that
    ''' list. It returns the remaining entries as "typecode|value", or Nothing on error.
    ''' </summary>
    Public Function ACAD_DellObj_ListaXDataDetail(ObjIdSelected As ObjectId, NameXData_CodEle As String, Tr As Transaction) As ArrayList

        Try
            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

            'Nome do ceabeçamento que será adicionado no Xdata
            Dim mVar_Texto As Object = "|"

            'Index da posição do objeto no XData
            Dim mVar_Pos As Integer = 0
            Dim mVar_Pos1 As Integer = 0

            'Object boolean to detect that all objects was deleted
            Dim mVar_AllDelFinish As Boolean = False

            'cria objeto que vai recerber lista de detalhamento do objeto a ser deletado
            Dim mVar_objRetVerValue As New ArrayList

            'Inicia conexão com o desenho
            If LibCad Is Nothing Then LibCad = New LibraryCad

            'start a transaction
            Dim objTrans As Transaction = Tr
                ' Tr is the caller's transaction and is not ended by this function itself (DelXData
                ' below commits it when a name matches); the caller disposes it after this returns.
                Dim mVar_obj As [Object]
                Dim objDbSelected As DBObject = Tr.GetObject(ObjIdSelected, OpenMode.ForRead)

                'Create a Resultbuffer to store the X-Data
                Dim resbufDetail As New ResultBuffer
                ' If the object has no xdata under this name, this is Nothing. An empty list is
                ' then still written back.
                resbufDetail = objDbSelected.GetXDataForApplication(My.Settings.XDataName_DetailFull)

                If Not resbufDetail Is Nothing Then

                    'Transform ResultBuffer to Array
                    Dim ar As TypedValue() = resbufDetail.AsArray()

                    'Loop through the Array and convert each TypedValue 
                    'in the Array in to a string
                    For i As Integer = 0 To ar.Length - 1
                        'Tomar cuidado apos alterar o Name Xdata com a classe do objeto pelo novo código do elemento com a família + sequencia, o modeulo do código do elemento deve ser utilizados um codigo ámplo, e para isso foi criado XdataName função Acad_DellObj_Lista (ope_Tr04)
                        mVar_obj = ar(i)

                        'Check if the value is the data we are looking for
                        If mVar_obj.value.ToString <> NameXData_CodEle.ToString Then
                            ' Every value that does not exactly match is kept. For example, with
                            ' values "A_12" and "A_34" and NameXData_CodEle "A_34", only
                            ' "1000|A_12" is kept for a string value. The match is case-sensitive,
                            ' and duplicates of the name are all dropped.
                            mVar_objRetVerValue.Add(mVar_obj.TypeCode & "|" & mVar_obj.Value)
                        Else
                            ' A match also removes all xdata registered under that detail's own
                            ' name on the same object.
                            LibCad.DelXData(ObjIdSelected, NameXData_CodEle, Tr) 'Deleta todos os dados gravados
                        End If
                    Next

                End If

                'object used to create xdata to accommodate Xdata es array list before active or other object xdata Xdata in the last positioning
                Dim objRetXData As New ResultBuffer

                ' The list is rewritten even when nothing matched, so the stored order follows the
                ' read order.
                objRetXData = LibCad.CreateXData(mVar_objRetVerValue, My.Settings.XDataName_DetailFull)

                'Send the data to the Entity
                LibCad.SetXData(ObjIdSelected, My.Settings.XDataName_DetailFull, objRetXData, True, Nothing)


            Return mVar_objRetVerValue

        Catch ex As Exception
            'Retorno de informação de erro ao sistema
            LibError.CreateErrorGalravan(ex, "Restrição ao validar a lista de detalhes relacionados ao objeto - " & ex.Message(), False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail012", False, "", "suporte@company.example", False)
            Return Nothing
        End Try

    End Function
End Class
