' Exposes AutoLISP-callable entry points for an AutoCAD add-in: electrical commands that delete a
' project's circuit rows through OLE DB or open dialogs, and SPDA commands that configure, count,
' select and tag protection areas. Most Lisp entry points first check a menu permission
' (IsMenuValid or IsMenuValid_Spda) and return Nothing to Lisp when it fails. UpdateXdata_ProtSpda
' writes an xdata record (app name, identifier, structure id, description) under the
' Spda_AdsAppNameSPDA application, and SelectAreaProt_Spda reads that same layout back to find the
' area of a structure. Where a Try block exists it catches only
' Autodesk.AutoCAD.Runtime.Exception, so any other exception type passes to the caller.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Xml.XPath

Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports Galravan.Library.Relato
Imports Galravan.Library.Log
Imports DraviRa.Library_Framework


Partial Public Class LibraryVBA

#Region "Atributos"
#End Region
#Region "Métodos / Funções "
#Region "Métodos de Elétrica"

    <LispFunction("Load_ApwrRCirc")>
    Public Function Load_ApwrRCirc(rBf As ResultBuffer) As ResultBuffer
        ' Command that runs the delete on the shared Component_Library.ConnApower connection; this
        ' method neither opens nor closes that connection.
        Dim reader As OleDb.OleDbCommand
        ' Receives the affected-row count from ExecuteNonQuery; as a Short it only holds counts up
        ' to 32767.
        Dim qtrlinha As Short
        Try
            ' Permission gate for the electrical menu; without it nothing is deleted and Lisp gets
            ' nil.
            If IsMenuValid("ele") = False Then Return Nothing


            reader = New OleDb.OleDbCommand
            With reader
                .Connection = Component_Library.ConnApower
                .CommandType = CommandType.Text
                ' Removes every Aelecir row of the current project. OLE DB binds "?" placeholders
                ' by position, so the single parameter added next is the one that fills it.
                .CommandText = "DELETE FROM Aelecir WHERE Id = ?"
                .Parameters.AddWithValue("?", Component_Library.Id_Tactual)
                qtrlinha = .ExecuteNonQuery
            End With
            reader = Nothing

            ' The success message is shown even when no row was deleted. For project 12 with five
            ' rows removed it reads "(12:5)".
            MsgBox("Circuitos recuperados com sucesso." & vbCr & "Projeto /Circuitos (" & Component_Library.Id_Tactual & ":" & qtrlinha & ")" & vbNewLine & vbNewLine & "ATENÇÃO: Caso seu projeto possua agrupamentos de quadros, recalcule as informações de dimensionamento e depois vá ao menu 'Autopower --> Cálculos --> Agrupamento de quadros' e verifique se os quadros também serão alterados...", MsgBoxStyle.Information, "Recuperação de circuitos")
            Return Nothing
        Catch eA As Autodesk.AutoCAD.Runtime.Exception
            ' The error is logged with an empty method name and the Lisp caller still gets nil.
            LibraryError.CreateErrorGalravan(eA, "Restrição ao recuperar os dados dos circuitos do projeto - " & eA.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try
    End Function

    <LispFunction("Load_ApwrRecoTb")>
    Public Function Load_ApwrRecoTb(rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then Return Nothing
        ' Load_ApwrRCirc repeats the same "ele" check, and it ignores its argument, so Nothing is
        ' passed.
        Load_ApwrRCirc(Nothing)
        Return Nothing
    End Function

    <LispFunction("Load_ApwrDPro")>
    Public Function Load_ApwrDPro(rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("ele") = False Then Return Nothing
        ' The frm_Dr field holds the form only while the modal dialog is open and is cleared once
        ' ShowDialog returns.
        frm_Dr = New frmDR
        With frm_Dr
            .ShowDialog()
        End With
        frm_Dr = Nothing
        Return Nothing
    End Function

#End Region

#Region "Métodos de SPDA"

#Region "Sistema de entrada dos captores"

    ''' <summary>
    ''' Carrega a tela de configuração do SPDA
    ''' </summary>
    <LispFunction("ConfigSpda")>
    Public Function ConfigSpda(rbf As ResultBuffer) As ResultBuffer
        Try
            'Verifico se o menu é válido
            If IsMenuValid_Spda() = False Then Return Nothing

            ' Same modal pattern as Load_ApwrDPro: the field lives only for the duration of
            ' ShowDialog.
            frm_ConfigSpda = New frmConfigSpda
            With frm_ConfigSpda
                .ShowDialog()
            End With
            frm_ConfigSpda = Nothing
        Catch eA As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Restrição de chamada de configuração de SPDA - " & eA.Message, MsgBoxStyle.Information, "Restrição")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Expects item 0 as the count already inserted and item 1 as the calculated count. It always
    ''' asks, because it makes no comparison itself, and returns "T" to keep inserting or "F" to
    ''' stop. Example: 5 and 4 give "Já foram inseridos 5 captores ... 4".
    ''' </summary>
    <LispFunction("ValidateQtdCaptor_Spda")>
    Public Function ValidateQtdCaptor_Spda(rbf As ResultBuffer) As ResultBuffer
        'Processo de inserção de captores nos pontos especificados
        Dim vReturn As New ResultBuffer
        Dim vMsg As String = ""
        Dim QtdMaxCapt As Decimal
        Dim QtdIncCapt As Decimal
        Try
            ' Both values go through ToString and an implicit Decimal conversion. rbf must hold at
            ' least two items with numeric values, since other failures are not the caught
            ' exception type.
            QtdIncCapt = rbf.AsArray(0).Value.ToString
            QtdMaxCapt = rbf.AsArray(1).Value.ToString
            vMsg = "Já foram inseridos  " & QtdIncCapt & " captores, sendo que foram indicadas pelo cálculo uma quantidade de " & QtdMaxCapt & ". Deseja continuar inserindo mais captores? "
            vMsg += vbNewLine & vbNewLine & "ATENÇÃO : Esta mensagem de confirmação sempre irá aparecer quando a quantidade já inserida (no comando) for maior do que a calculada pela aplicação..."
            If MsgBox(vMsg, MsgBoxStyle.YesNo, "Confirmação de inserção") = MsgBoxResult.No Then
                vReturn.Add(New TypedValue(LispDataType.Text, "F"))
            Else
                vReturn.Add(New TypedValue(LispDataType.Text, "T"))
            End If
        Catch eA As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Restrição de inserção de captores - " & eA.Message, MsgBoxStyle.Information, "Restrição")
            ' On an AutoCAD runtime error the answer is "F", so the Lisp side stops inserting.
            vReturn.Add(New TypedValue(LispDataType.Text, "F"))
        End Try
        Return vReturn
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It holds an ArrayList of the
    ''' selection values on success, or Nothing on an AutoCAD runtime error.
    ''' </summary>
    Public Function GetAllObjects_Captores()
        Dim vResultBuffer As ResultBuffer
        Dim vReturn As ArrayList
        Try
            Dim vResultSelect As ResultBuffer
            vResultBuffer = New ResultBuffer
            vReturn = New ArrayList
            ' The single item "captorfiltro" is the only input SelectObject_Captor receives.
            vResultBuffer.Add(New TypedValue(LispDataType.Text, "captorfiltro"))
            If LibraryCad Is Nothing Then LibraryCad = New LibraryCad
            'Função que irá retornar o tipo de seleção conforme o tipo definido de área.
            'Irá definir o tipo de Forma a ser solicitada no F2 do CAD...
            vResultSelect = LibraryCad.SelectObject_Captor(vResultBuffer)
            For Each vTypeVal As Object In vResultSelect
                ' Items with type codes 5016 and 5017 are dropped, and every other value is
                ' appended in order into one flat list.
                If vTypeVal.TypeCode <> 5016 And vTypeVal.TypeCode <> 5017 Then
                    vReturn.Add(vTypeVal.Value)
                End If
            Next
            Return vReturn
        Catch eA As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Restrição de leitura de captores - Foram encontradas algumas inconsistências em captores. Caso persista esta mensagem, entre em contato com o suporte técnico !", MsgBoxStyle.Information, "Restrição de captores")
            Return Nothing
        End Try
    End Function

    <LispFunction("Load_ApwrCaptor")>
    Public Function Load_ApwrCaptor(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid_Spda() = False Then Return Nothing
        ' TypeForm must be set before ShowDialog for the dialog to run as "captor". The form is
        ' disposed right after it closes.
        With New frmSelectCam
            .TypeForm = "captor"
            .ShowDialog()
            .Dispose()
        End With
        Return Nothing
    End Function

    ''' <summary>
    ''' Retorna as informações de identificação de uma área de proteção.
    ''' Informações : Identificador, ObjectId e Descritivo !
    ''' </summary>
    ''' <returns>ArrayList</returns>
    ''' <remarks></remarks>
    Public Function SelectAreaProt_Spda(ByVal Id_Estrut As Integer) As ArrayList

        ' These three values form the returned list [handle text, ObjectId, description]. If no
        ' area matches they stay "", a default ObjectId and "".
        Dim Identificador As String = ""
        Dim ObjectId As New ObjectId
        Dim desc As String
        Dim vReturn As New ArrayList
        Dim qtd As Integer
        Try
            Dim Ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim fType1(1) As TypedValue
            ' The filter matches only lightweight polylines that carry xdata for the SPDA
            ' application name.
            fType1.SetValue(New TypedValue(DxfCode.Start, "LWPOLYLINE"), 0)
            fType1.SetValue(New TypedValue(DxfCode.ExtendedDataRegAppName, My.Settings.Spda_AdsAppNameSPDA), 1)
            Dim fltr As New SelectionFilter(fType1)

            Dim cont As Integer
            desc = ""
            cont = 0
            ' SelectAll scans the whole drawing without prompting. Any status other than OK,
            ' including no matches, returns Nothing rather than the empty triple.
            Dim psrResult As PromptSelectionResult = Ed.SelectAll(fltr)
            If psrResult.Status = PromptStatus.OK Then
                'Retorna o conjunto de objetos selecionados
                Dim SSet As SelectionSet = psrResult.Value
                ' Objects are only opened for read inside this transaction, and Commit simply ends
                ' it.
                Using trX As Transaction = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction()
                Dim Valor As String = ""
                For Each idObj As Object In SSet
                    'Abro o conteúdo do registro e trabalho no mesmo
                    Dim objX As DBObject = trX.GetObject(idObj.ObjectId, OpenMode.ForRead)
                    Dim ResBuff As Object = objX.GetXDataForApplication(My.Settings.Spda_AdsAppNameSPDA.ToString)
                    Using obX As Object = ResBuff
                        If Not ResBuff Is Nothing Then
                            ' Item 1 is the identifier written by UpdateXdata_ProtSpda, since item
                            ' 0 is the app name. It is compared case-insensitively, so "areaprot"
                            ' also matches.
                            Valor = ResBuff.AsArray(1).Value.ToString
                            If Valor.ToLower = "AreaProt".ToLower Then

                                ' cont is reset per entity, so the index counts that entity's
                                ' xdata items alone.
                                cont = 0
                                For Each idx As Object In ResBuff.asArray
                                    ' Items 0 and 1 are skipped. Item 2 is the structure id, read
                                    ' only when its code is 1040 as UpdateXdata_ProtSpda writes
                                    ' it. Item 3 replaces Valor with the description.
                                    Select Case cont
                                        Case 0
                                        Case 1
                                        Case 2
                                            Dim idx1 As TypedValue = idx
                                            If idx1.TypeCode = 1040 Then
                                                ' CInt rounds the stored real to the nearest
                                                ' integer, for example 2.0 becomes 2.
                                                qtd = CInt(idx1.Value)
                                            End If

                                        Case 3
                                            Valor = CType(idx, TypedValue).Value.ToString()
                                    End Select
                                    cont = cont + 1

                                Next
                                ' Id 0 names no structure, so the first area of any structure is
                                ' taken.
                                If Id_Estrut = 0 OrElse qtd = Id_Estrut Then
                                    desc = Valor
                                    Identificador = objX.Handle.ToString
                                    ObjectId = objX.ObjectId
                                    ' The scan stops at the first match in SelectAll order, so the
                                    ' first matching area wins when several share a structure id.
                                    Exit For
                                End If

                            End If
                        End If
                    End Using
                Next
                trX.Commit()
                End Using

            Else
                Return Nothing
            End If
            vReturn.Add(Identificador)
            vReturn.Add(ObjectId)
            vReturn.Add(desc)


            Return vReturn
        Catch eA As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de restrição de seleção de áreas - " & eA.Message, MsgBoxStyle.Information, "Restrição de seleção")
            Return Nothing
        End Try
    End Function

#End Region

    ''' <summary>
    ''' rbf holds handles joined by "|", then optionally an identifier (default "area"), a structure
    ''' id (default 0) and a description (default ""). For example, "1A2|1B3", "AreaProt", 2,
    ''' "Cobertura" tags both entities with [app, "AreaProt", 2, "Cobertura"].
    ''' </summary>
    <LispFunction("UpdateXdata_ProtSpda")>
    Public Function UpdateXdata_ProtSpda(ByVal rbf As ResultBuffer) As ResultBuffer
        'Chamada para a estrutura de dados 
        Dim Identificador As String
        Dim Id_Estrut As Integer
        Dim DescricaoLocal As String
        Try
            If rbf Is Nothing Then Return Nothing
            ' An empty buffer returns nil without touching any entity.
            If rbf.AsArray.Length < 1 Then Return Nothing
            Identificador = "area"
            Id_Estrut = 0
            DescricaoLocal = ""
            Dim LibCad As LibraryCad = New LibraryCad
            If rbf.AsArray.Length >= 2 Then Identificador = rbf.AsArray(1).Value.ToString
            If rbf.AsArray.Length >= 3 Then
                ' A non-numeric id leaves 0, which SelectAreaProt_Spda treats as matching any
                ' structure.
                If IsNumeric(rbf.AsArray(2).Value) Then Id_Estrut = CInt(rbf.AsArray(2).Value.ToString)
            End If
            If rbf.AsArray.Length >= 4 Then DescricaoLocal = rbf.AsArray(3).Value.ToString

            ' The same xdata buffer is built once and applied to every handle.
            Dim rbfx As New ResultBuffer
            rbfx.Add(New TypedValue(1001, My.Settings.Spda_AdsAppNameSPDA))
            rbfx.Add(New TypedValue(1000, Identificador))
            rbfx.Add(New TypedValue(1040, Id_Estrut))
            rbfx.Add(New TypedValue(1000, DescricaoLocal)) 'Para armazenar a descrição do local

            Dim vectorId As Object = rbf.AsArray(0).Value.ToString
            For Each vSt As String In vectorId.ToString.Split("|")
                ' Empty segments, such as those from "||" or a trailing "|", are skipped.
                If vSt.ToString <> "" Then
                    Dim Objx As Entity = LibCad.ObjectFromHandle(vSt, Nothing)
                    ' Handles that resolve to no entity are skipped silently, so the remaining
                    ' ones are still tagged.
                    If Objx IsNot Nothing Then
                        Dim idO As ObjectId = Objx.ObjectId
                        LibCad.SetXData(idO, My.Settings.Spda_AdsAppNameSPDA, rbfx, True, Nothing)
                    End If
                End If
            Next
            LibCad = Nothing
            Return Nothing
        Catch eA As Autodesk.AutoCAD.Runtime.Exception
            ' Nothing is passed as the exception, so only the message text is logged.
            LibraryError.CreateErrorGalravan(Nothing, "Ocorrência de restrição - " & eA.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "UpdateXdata_ProtSpda", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Reads three layer name/color pairs from the "SPDA" section of the application ini file and
    ''' creates each layer in the order VisA, VisE, Vis. Returns True, or False on an AutoCAD
    ''' runtime error.
    ''' </summary>
    Public Function SPDA_ValidateLayers()
        Try
            Dim Cad As New LibraryCad
            Dim vLayer As String
            Dim vColor As String
            ' The install path is concatenated straight onto File_IniApp, so one of the two must
            ' carry the path separator.
            Dim vPath As String = Component_Library.GetAppInstall

            vLayer = Galravan_GetCfg("SPDA", "LayerNameVisA", vPath & My.Settings.File_IniApp)

            vColor = Galravan_GetCfg("SPDA", "LayerColorVisA", vPath & My.Settings.File_IniApp)

            Cad.CreateAndAssignALayer(vLayer, vColor, True)

            vLayer = Galravan_GetCfg("SPDA", "LayerNameVisE", vPath & My.Settings.File_IniApp)


            vColor = Galravan_GetCfg("SPDA", "LayerColorVisE", vPath & My.Settings.File_IniApp)


            Cad.CreateAndAssignALayer(vLayer, vColor, True)

            vLayer = Galravan_GetCfg("SPDA", "LayerNameVis", vPath & My.Settings.File_IniApp)


            vColor = Galravan_GetCfg("SPDA", "LayerColorVis", vPath & My.Settings.File_IniApp)

            Cad.CreateAndAssignALayer(vLayer, vColor, True)

            Cad = Nothing
            Return True
        Catch eA As Autodesk.AutoCAD.Runtime.Exception
            Return False
        End Try
    End Function
#End Region

#End Region

End Class
