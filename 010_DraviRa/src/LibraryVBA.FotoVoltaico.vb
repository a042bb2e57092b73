' AutoCAD commands and LISP-callable functions for the photovoltaic features and a few related
' tools, all part of the partial class LibraryVBA. Most entry points first check the "ftv" menu
' permission, then open a modal form held in a shared field. After the dialog closes, most of them
' reset that field to Nothing so the next call builds a new form. The tubulation functions talk to
' their form in both directions: inputs go in through GALRAVAN_ properties, and the form's answer
' comes back in the shared ValorSelecionado, which the caller then interprets. APWR_EhSomaUnifilar
' answers a yes/no lookup against two OleDb tables for LISP code.
Imports System.Data
Imports System.Data.OleDb
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Imports Galravan.Library.Db
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports System.Linq
Imports JalriRa

Partial Public Class LibraryVBA

#Region "Autocad Commands"

#Region "Load Ofic Subroutines"


    ''' <summary>
    ''' Shows the legend form with a fixed caption. Only AutoCAD runtime exceptions are caught; they
    ''' are logged with code LibraryVBA0032, and LISP always receives Nothing.
    ''' </summary>
    <LispFunction("LegendaFotoVoltaico")>
    Public Function Load_LegFotoVoltaico(rBf As ResultBuffer) As ResultBuffer
        Try
            ' When the menu check fails, Exit Function leaves the default return value, Nothing.
            If Not IsMenuValid("ftv") Then : Exit Function : End If
            If ModFramework.frm_Legenda Is Nothing Then : ModFramework.frm_Legenda = New frmLegenda : End If
            With ModFramework.frm_Legenda
                .Cab_Legenda = "INSERCAO DE LEGENDA FOTOVOLTAICO"
                .ShowDialog()
            End With

            ModFramework.frm_Legenda = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de chamada de legenda automática de fotovoltaico - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryVBA0032", False, "", "suporte@fornecedor.example", Nothing)
        End Try
        Return Nothing
    End Function

#End Region

#Region "Sistema Fotovoltaico"

    ''' <summary>
    ''' Edits an existing photovoltaic tubulation. The user picks a polyline, and its XData is read
    ''' under two application names. The XDataName_FtvTubCompl buffer, when present, redirects to
    ''' another entity by handle. The XDataName_FtvTub buffer of the resulting entity supplies the
    ''' values shown in the form in "edit" mode.
    ''' </summary>
    <LispFunction("Load_EditTubulacaoFotoVoltaico")>
    Public Function Load_EditTubulacaoFotoVoltaico(rbf As ResultBuffer) As ResultBuffer
        Try

            If Not IsMenuValid("ftv") Then : Return Nothing : End If

            Dim Ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor()
            Dim DB As Database = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database()
            Dim rEnt2 As PromptEntityOptions = New PromptEntityOptions(vbLf & "Selecione a tubulação de fotovoltaico para alteração:")
            Dim Str_ArrayInfoline As String = ""
            Dim Str_ArrayInfoCirc As Double = 0
            Dim aInfo2 As New ArrayList
            Dim H2 As Object = Nothing, pReturn As Object
            Dim ED_rEntObjId2 As ObjectId = Nothing
            Dim Str_Status As Object
            Dim bFoundSpdAr As Boolean = False
            Dim AInfoLine As New ArrayList

            rEnt2.SetRejectMessage("Você deve selecionar uma tubulação de fotovoltaico válida primeiro!" & vbCrLf)
            ' Passing False to AddAllowedClass accepts only Polyline itself, not derived classes;
            ' any other pick is rejected with the message set above.
            rEnt2.AddAllowedClass(GetType(Polyline), False)
            pReturn = Ed.GetEntity(rEnt2)
            Str_Status = pReturn.Status
            ' The ObjectId is read whatever the prompt status was. A cancelled or failed pick
            ' leaves it null, and the check below relies on that.
            ED_rEntObjId2 = CType(pReturn, PromptEntityResult).ObjectId

            ' A null ObjectId prints as "(0)", so this string test is what detects cancellation
            ' here; Str_Status is not consulted.
            If ED_rEntObjId2.ToString = "(0)" Then
                MsgBox("Comando cancelado pelo usuário!", MsgBoxStyle.Information, "Cancelado")
                Return Nothing
            End If
            Using Tr As Transaction = DB.TransactionManager.StartTransaction
                Dim XLine As DBObject
                XLine = Tr.GetObject(ED_rEntObjId2, OpenMode.ForRead)
                If TypeOf (XLine) Is Polyline Then
                    ' A Compl buffer means the picked polyline points to another entity, and that
                    ' entity's data is the data to edit.
                    Dim SpdAr2 As ResultBuffer = XLine.GetXDataForApplication(My.Settings.XDataName_FtvTubCompl)
                    If SpdAr2 IsNot Nothing Then
                        AInfoLine.Add(SpdAr2.AsArray()(0).Value.ToString)
                        If SpdAr2.AsArray().Count >= 2 Then : AInfoLine.Add(SpdAr2.AsArray()(1).Value.ToString) : End If
                        If SpdAr2.AsArray().Count >= 3 Then : AInfoLine.Add(SpdAr2.AsArray()(2).Value.ToString) : End If
                        If LibraryCad Is Nothing Then : LibraryCad = New LibraryCad : End If
                        ' The third Compl value is used as a handle, and XLine is replaced by the
                        ' object it resolves to. LibraryCad is created lazily on first use.
                        XLine = LibraryCad.ObjectFromHandle(AInfoLine(2), Nothing)
                    End If
                    ' If the resolved object is not a Polyline or is erased, no tubulation values
                    ' are read, bFoundSpdAr stays False, and the user gets the invalid-tubulation
                    ' message.
                    Dim l_linha As Polyline = TryCast(XLine, Polyline)
                    If l_linha IsNot Nothing AndAlso Not l_linha.IsErased Then
                        ' H2 is the handle of the resolved entity, which can differ from the picked
                        ' ObjectId passed to the form as GALRAVAN_ObjID_Tub.
                        H2 = l_linha.Handle

                        ' Values are copied in order, as strings, up to the fourteenth. For
                        ' example, a 5-value buffer gives aInfo2 five entries, and any values past
                        ' the fourteenth are ignored.
                        Dim SpdAr As ResultBuffer = XLine.GetXDataForApplication(My.Settings.XDataName_FtvTub)
                        If SpdAr IsNot Nothing Then
                            aInfo2.Add(SpdAr.AsArray()(0).Value.ToString)
                            If SpdAr.AsArray().Count >= 2 Then : aInfo2.Add(SpdAr.AsArray()(1).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 3 Then : aInfo2.Add(SpdAr.AsArray()(2).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 4 Then : aInfo2.Add(SpdAr.AsArray()(3).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 5 Then : aInfo2.Add(SpdAr.AsArray()(4).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 6 Then : aInfo2.Add(SpdAr.AsArray()(5).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 7 Then : aInfo2.Add(SpdAr.AsArray()(6).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 8 Then : aInfo2.Add(SpdAr.AsArray()(7).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 9 Then : aInfo2.Add(SpdAr.AsArray()(8).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 10 Then : aInfo2.Add(SpdAr.AsArray()(9).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 11 Then : aInfo2.Add(SpdAr.AsArray()(10).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 12 Then : aInfo2.Add(SpdAr.AsArray()(11).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 13 Then : aInfo2.Add(SpdAr.AsArray()(12).Value.ToString) : End If
                            If SpdAr.AsArray().Count >= 14 Then : aInfo2.Add(SpdAr.AsArray()(13).Value.ToString) : End If
                            ' This flag is set only when the FtvTub XData exists, so a polyline
                            ' without it counts as invalid even when it was picked successfully.
                            bFoundSpdAr = True
                        End If
                    End If
                End If
            End Using

            If bFoundSpdAr Then


                ' A disposed form is dropped and rebuilt. Otherwise the same instance is reused,
                ' because this method does not clear frm_FotoVTub afterwards.
                If Not (frm_FotoVTub Is Nothing) Then : If (frm_FotoVTub.IsDisposed) Then : frm_FotoVTub = Nothing : End If : End If
                If (frm_FotoVTub Is Nothing) Then : frm_FotoVTub = New frm_FotoV_Tub : End If
                With frm_FotoVTub
                    .GALRAVAN_ArrayInfoTub = aInfo2
                    ' The form receives the ObjectId of the picked polyline but the handle of the
                    ' resolved one; these differ when a Compl redirect happened.
                    .GALRAVAN_ObjID_Tub = ED_rEntObjId2
                    .GALRAVAN_Handle_Tub = H2.ToString()
                    .GALRAVAN_Id_Form = "edit"
                    .ShowDialog()
                End With

                ' The form leaves its result in ValorSelecionado. "@C" is matched exactly and
                ' skips the XData update; any other non-null value is handed to
                ' GALRAVAN_StringToArrayForXData.
                If Not (ValorSelecionado Is Nothing) Then
                    If Not (ValorSelecionado.ToString = "@C") Then
                        Dim LibCad As New LibraryCad
                        LibCad.GALRAVAN_StringToArrayForXData(ValorSelecionado)
                        LibCad = Nothing
                    End If
                End If
            Else
                MsgBox("A tubulação/objeto selecionado não é válido. Selecione uma representação de tubulação fotovoltaica válida para editar suas propriedades...", MsgBoxStyle.Information, "Tubulação inválida")
            End If
            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de chamada do traçado unifilar de fotovoltaico - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryVBA0031", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try
    End Function

    <LispFunction("Load_TubulacaoFotoVoltaico")>
    Public Function Load_TubulacaoFotoVoltaico(rbf As ResultBuffer) As ResultBuffer
        Try

            If Not IsMenuValid("ftv") Then : Return Nothing : End If

            If Not (frm_FotoVTub Is Nothing) Then : If (frm_FotoVTub.IsDisposed) Then : frm_FotoVTub = Nothing : End If : End If
            If (frm_FotoVTub Is Nothing) Then : frm_FotoVTub = New frm_FotoV_Tub : End If
            With frm_FotoVTub
                .GALRAVAN_Id_Form = "new"
                .ShowDialog()
            End With

            Dim ReturnValue As ResultBuffer = New ResultBuffer
            Dim Str_TypeInfo As String = ""
            ' The length guard keeps Substring from throwing on values of zero or one characters.
            If Not (ValorSelecionado Is Nothing) AndAlso ValorSelecionado.ToString.Length >= 2 Then : Str_TypeInfo = ValorSelecionado.ToString.Substring(0, 2) : End If

            ' Both sides are lowercased, so the prefix test ignores case.
            Select Case Str_TypeInfo.ToLower
                Case "@D".ToLower
                    ' Replace removes every "@D|" in the value, not only the leading one, and the
                    ' remaining text is stored back into ValorSelecionado.
                    ValorSelecionado = ValorSelecionado.ToString.Replace("@D|", "")
                    With ReturnValue : .Add(New TypedValue(LispDataType.Text, ValorSelecionado)) : End With
                Case "@C".ToLower
                    With ReturnValue : .Add(New TypedValue(LispDataType.Text, "END")) : End With
            End Select
            Return ReturnValue
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de chamada do traçado unifilar de fotovoltaico - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryVBA0031", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Disposes the form that the two tubulation functions keep alive between calls. It has no menu
    ''' check, and it is harmless when no form exists.
    ''' </summary>
    <LispFunction("CloseTubulacaoFotoVoltaico")>
    Public Function Load_CloseTubulacaoFotoVoltaico(Rbf As ResultBuffer) As ResultBuffer
        If Not (frm_FotoVTub Is Nothing) Then : frm_FotoVTub.Dispose() : End If
        frm_FotoVTub = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the detail browser for the photovoltaic group. The group code is cached in the
    ''' application INI file.
    ''' </summary>
    <CommandMethod("DetalheFotoVoltaico")>
    Public Sub Load_DetFotoVoltaico()
        If Not IsMenuValid("ftv") Then : Exit Sub : End If
        Dim Galravan_Grp As Object = ModFramework.Galravan_GetCfg("FotoVoltaico", "GrupoDetalhe", ModSpda.Diretorio & My.Settings.File_IniApp)
        ' A missing or non-numeric code is looked up by the group description and written back to
        ' the INI, so later calls read it straight from the file.
        If Not (IsNumeric(Galravan_Grp.ToString)) Then
            Dim Libr As New AeleGrpBLL
            With Libr
                .DESGRP = "DETALHES FOTOVOLTAICO"
                Galravan_Grp = .S_sp_AeleBase_DesGrp()
                ModFramework.Galravan_SetCfg("FotoVoltaico", "GrupoDetalhe", Galravan_Grp, ModSpda.Diretorio & My.Settings.File_IniApp)
            End With
            Libr = Nothing
        End If
        If (ModFramework2017.frm_Detail Is Nothing) Then : ModFramework2017.frm_Detail = New frmDetail : End If
        ModFramework2017.frm_Detail.CODGRP = Galravan_Grp
        ' GRPACTIVATE False is set before ShowDialog so the form opens with this group already
        ' fixed.
        ModFramework2017.frm_Detail.GRPACTIVATE = False
        ModFramework2017.frm_Detail.ShowDialog()
        ModFramework2017.frm_Detail = Nothing
    End Sub

    ''' <summary>
    ''' Opens the radiation form with ID_SIST set to 0 and clears the shared field afterwards, so
    ''' every call starts with a new instance.
    ''' </summary>
    <LispFunction("FotoVoltaico_Radiacao")>
    Public Function Load_FotoVoltaico_Radiacao(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        If (frm_FotoVRadiacao Is Nothing) Then : frm_FotoVRadiacao = New frm_FotoV_Radiacao : End If
        With frm_FotoVRadiacao
            .ID_SIST = 0
            .ShowDialog()
        End With
        frm_FotoVRadiacao = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' The same pattern as the radiation form, applied to the panel-distance registry form.
    ''' </summary>
    <LispFunction("FotoVoltaico_CadastroDistanciaPlacas")>
    Public Function Load_FotoVoltaico_CadastroDistanciaPlacas(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        If (frm_FotoVDistPlaca Is Nothing) Then : frm_FotoVDistPlaca = New frm_FotoV_DistPlaca : End If
        With frm_FotoVDistPlaca
            .ID_SIST = 0
            .ShowDialog()
        End With
        frm_FotoVDistPlaca = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' The same pattern again, for the average-kWh registry form.
    ''' </summary>
    <LispFunction("FotoVoltaico_CadastroMediaKwh")>
    Public Function Load_FotoVoltaico_CadastroMediaKwh(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        If (frm_FotoVMediaKwh Is Nothing) Then : frm_FotoVMediaKwh = New frm_FotoV_MediaKwh : End If
        With frm_FotoVMediaKwh
            .ID_SIST = 0
            .ShowDialog()
        End With
        frm_FotoVMediaKwh = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Chooses how to show calculation results for the current project (Id_Tactual), based on how
    ''' many systems are registered. Zero systems gives a message. Two or more open frmConsulta so
    ''' the user can pick one. Exactly one opens the result form directly for that system.
    ''' </summary>
    <LispFunction("FotoVoltaico_Resultado")>
    Public Function Load_FotoVoltaico_Resultado(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        Dim DtSource_Sist As DataTable = New DataTable
        Dim LibSistFoto As ApwrFotoV_SistBLL = New ApwrFotoV_SistBLL
        With LibSistFoto
            .ID = Component_Library.Id_Tactual
            DtSource_Sist = .S_sp_APWRFOTOV_SIST
        End With
        ' A Nothing from the BLL is treated as an empty table, so it leads to the "no systems"
        ' message instead of an exception.
        If DtSource_Sist Is Nothing Then : DtSource_Sist = New DataTable : End If
        If DtSource_Sist.Rows.Count <= 0 Then
            MsgBox("Não foram encontrados sistemas cadastrados no projeto. Salve um sistema primeiro para que os cálculos possam ser efetuados!", MsgBoxStyle.Information, "Sistema não cadastrado")
            Return Nothing
        Else
            If DtSource_Sist.Rows.Count >= 2 Then
                Dim consulta As New frmConsulta
                With consulta
                    .DtSource = DtSource_Sist
                    .TypeForm = "fotovoltaico"
                    .ShowDialog()
                End With
            Else
                If (frm_FotoVResultado Is Nothing) Then : frm_FotoVResultado = New frm_FotoV_Resultado : End If
                With frm_FotoVResultado
                    ' With a single row, its ID_SIST column is passed straight on; the column name
                    ' comes from the BLL's _ID_SIST.
                    .ID_SIST = DtSource_Sist.Rows(0).Item(LibSistFoto._ID_SIST)
                    ' frm_FotoVResultado is not reset after this dialog, so the next single-system
                    ' call reuses the same instance.
                    .ShowDialog()
                End With
            End If
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Opens the system registration form; the field is cleared afterwards, as with the other
    ''' registry forms.
    ''' </summary>
    <LispFunction("FotoVoltaico_CadastroSistema")>
    Public Function Load_FotoVoltaico_Cadastro(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        If (frm_FotoVInitialData Is Nothing) Then : frm_FotoVInitialData = New frm_FotoV_InitialData : End If
        With frm_FotoVInitialData
            .ShowDialog()
        End With
        frm_FotoVInitialData = Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the consumption simulator, following the same create, show and clear pattern.
    ''' </summary>
    <LispFunction("FotoVoltaico_SimuladorConsumo")>
    Public Function Load_FotoVoltaico_SimuladorConsumo(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        If (frm_FotoVSimulator Is Nothing) Then : frm_FotoVSimulator = New frm_FotoV_Simulator : End If
        With frm_FotoVSimulator
            .ShowDialog()
        End With
        frm_FotoVSimulator = Nothing
        Return Nothing
    End Function

#End Region

#Region "Sistema Fotovoltaico"

    ''' <summary>
    ''' Opens the equipment registry form, following the same pattern.
    ''' </summary>
    <LispFunction("FotoVoltaico_CadastroEquipamento")>
    Public Function Load_FotoVoltaico_CadastroEquipamento(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        If (frm_FotoVEquip Is Nothing) Then : frm_FotoVEquip = New frm_FotoV_Equip : End If
        With frm_FotoVEquip
            .ShowDialog()
        End With
        frm_FotoVEquip = Nothing
        Return Nothing
    End Function
    ''' <summary>
    ''' Opens the city registry form with ID_CIDADE set to 0 before it is shown.
    ''' </summary>
    <LispFunction("FotoVoltaico_CadastroCidade")>
    Public Function Load_FotoVoltaico_CadastroCidade(rbf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("ftv") Then : Return Nothing : End If
        If (frm_FotoVCidade Is Nothing) Then : frm_FotoVCidade = New frm_FotoV_Cidade : End If
        With frm_FotoVCidade
            .ID_CIDADE = 0
            .ShowDialog()
        End With
        frm_FotoVCidade = Nothing
        Return Nothing
    End Function

#End Region


#End Region

    ''' <summary>
    ''' Runs without the "ftv" menu check and without catching exceptions. The form reference is
    ''' cleared after the dialog.
    ''' </summary>
    <CommandMethod("ImportarDwg")>
    Public Sub ImportDWGObject()
        If (frm_ImportObject Is Nothing) Then : frm_ImportObject = New frmImportObject : End If
        With frm_ImportObject
            .ShowDialog()
        End With
        frm_ImportObject = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pattern as ImportarDwg: no menu check, and the form is cleared afterwards.
    ''' </summary>
    <LispFunction("Load_ApwrRecArq")>
    Public Function Load_ApwrRecArq(Rbf As ResultBuffer) As ResultBuffer
        If (frm_RecArq Is Nothing) Then : frm_RecArq = New frmRecArq : End If
        With frm_RecArq
            .ShowDialog()
        End With
        frm_RecArq = Nothing
        Return Nothing
    End Function

#Region "Comandos de Rename de Objetos"

    ''' <summary>
    ''' Returns "T" when either table has a matching row for the current project, and "F" otherwise.
    ''' The two arguments swap roles between the queries. For ("QD1","C3"), AeleCir is tested with
    ''' CirQdc=QD1 and CirCod=C3, and AeleSoma with CirSoma=QD1 and CirQdc=C3. Only AutoCAD runtime
    ''' exceptions are caught, and they return Nothing.
    ''' </summary>
    <LispFunction("APWR_EhSomaUnifilar")>
    Public Function APWR_EhSomaUnifilar(Rbf As ResultBuffer) As ResultBuffer
        Try
            Dim I As ResultBuffer = New ResultBuffer
            Dim V As String = ""
            Dim Q As String = ""
            Dim T As String = "F"
            ' Missing arguments leave V or Q as empty strings, and the queries still run with
            ' them.
            If (Rbf.AsArray.Count >= 1) Then : V = Rbf.AsArray()(0).Value : End If
            If (Rbf.AsArray.Count >= 2) Then : Q = Rbf.AsArray()(1).Value : End If
            Dim dt1 As DataTable = New DataTable
            Dim dt2 As DataTable = New DataTable
            Dim sql_class = New OleDbDataAdapter("Select * From AeleCir Where Id = ? And CirQdc = ? And CirCod = ?", Component_Library.ConnApower)
            ' OleDb binds "?" placeholders by position, so the order of these AddWithValue calls,
            ' not the parameter names, decides which column each value is matched against.
            sql_class.SelectCommand.Parameters.AddWithValue("@Id", Component_Library.Id_Tactual)
            sql_class.SelectCommand.Parameters.AddWithValue("@CirQdc", V)
            sql_class.SelectCommand.Parameters.AddWithValue("@CirCod", Q)
            sql_class.Fill(dt1)
            If dt1.Rows.Count > 0 Then : T = "T" : End If
            sql_class = Nothing
            ' The same adapter variable is reused for the second query, but the second query fills
            ' its own table, dt2, so the two row counts never mix.
            sql_class = New OleDbDataAdapter("Select * From AeleSoma Where Id = ? And CirSoma = ? And CirQdc = ?", Component_Library.ConnApower)
            sql_class.SelectCommand.Parameters.AddWithValue("@Id", Component_Library.Id_Tactual)
            sql_class.SelectCommand.Parameters.AddWithValue("@CirSoma", V)
            sql_class.SelectCommand.Parameters.AddWithValue("@CirQdc", Q)
            sql_class.Fill(dt2)
            ' Either query alone is enough to return "T"; the first result is not reset.
            If dt2.Rows.Count > 0 Then : T = "T" : End If
            With I : .Add(New TypedValue(LispDataType.Text, T)) : End With
            Return I

        Catch ex As Autodesk.AutoCAD.[Runtime].Exception
            Return Nothing
        End Try
    End Function

#End Region

End Class
