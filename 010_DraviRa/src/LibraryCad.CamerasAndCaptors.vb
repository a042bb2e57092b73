' Exposes AutoLISP functions that collect camera and lightning-protection captor block references
' from the active drawing. Each selector reads the classification and code stored in a reference's
' extended data and matches the code against AeleBase rows fetched over the shared OLE DB
' connection. SelectObject_Cam builds "objectId|handle|name|legend" strings and passes them to a
' frmVisao dialog. SelectObject_Captor returns a LISP list of either insertion points or
' "handle|objectId|name|height" strings, and it can first erase existing area views.
' DeleteObject_CaptorArea erases those area views after confirmation. Both selectors open
' Component_Library.ConnApower lazily and reuse it afterwards.
Imports System.Data.OleDb
Imports System
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports AutoCAD = Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Application = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Windows.Forms
Imports System.Collections
Imports Acq = Autodesk.AutoCAD.ApplicationServices.Core
Imports Galravan.Library.Db
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Galravan.Library.Relato
Imports System.Windows.Media.Media3D
Imports Galravan.Library.Component
Imports Microsoft.ReportViewer.WinForms
Imports Microsoft.Reporting.WinForms

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

#Region "Criar Camera"


    '''***************************************************************************************'''
    '''Rotina: SelectObject
    '''Declarado na lista do LISP: Sim
    ''' 
    <LispFunction("SelectObject")> Function SelectObject_Cam(ByVal Rbf As ResultBuffer) As ResultBuffer
        ' Default class passed to FilterSelectionSet. A single LISP argument replaces it, while
        ' zero or several arguments keep the default.
        Dim classecam As String = "camera"
        Dim tb_Eletro As DataTable = Nothing

        Dim Classificação As String = ""
        Dim CodEle As String = ""
        Dim Legenda As String = ""
        Dim Sql_Classe As String = ""
        ' Classification codes accepted as cameras. Below, an entry is kept when its XData
        ' classification appears anywhere inside this setting, compared without regard to letter
        ' case.
        Dim Objeto As String = My.Settings.CampoVisao_CodClasCam



        If Rbf IsNot Nothing AndAlso Rbf.AsArray.Count = 1 Then
            classecam = Rbf.AsArray(0).Value.ToString
        End If

        ' A Nothing result means nothing matched, which skips the database and transaction work
        ' below.
        Dim seleção1 = FilterSelectionSet(classecam, "APWR")

        'Instancia o Base de Dados ao Documento AutoCAD
        Dim doc As Document = Acq.Application.DocumentManager.MdiActiveDocument
        Dim DB As Database = doc.Database
        Dim Acdb As Transaction

        Dim ObjNome, ElementoHand As String
        Dim ElementoGeom As Object = Nothing
        ObjNome = ""
        ElementoHand = ""
        Legenda = ""

        Dim AeleBase As String = ""

        Dim Item As Short = 1

        Dim ElementoID As Object = Nothing

        'Verifica e faz a abertura do arquivo de Base Elétrica
        If Component_Library.ConnApower Is Nothing Then
            ' The connection lives on Component_Library and is opened only while it is still
            ' Nothing, so later calls from either selector reuse it.
            Dim conDb As New LibraryConnection With {
                .TypeDb = "APOWER"
            }
            Component_Library.ConnApower = conDb.Galravan_OpenConnectionDB
            conDb = Nothing
        End If


        ' Only "camera" is handled, in any letter case. Any other class skips everything, shows no
        ' dialog and returns nil.
        Select Case classecam.ToLower
            Case "camera".ToLower

                If Not (seleção1 Is Nothing) Then
                    ' Reads the pipe-separated list of AeleBase codes from the application INI
                    ' file, section CampoVisao, key ObjetosCam.
                    Sql_Classe = ModFramework.Galravan_GetCfg("CampoVisao", "ObjetosCam", Component_Library.GetAppInstall() & My.Settings.File_IniApp)
                    If Not Sql_Classe = "" Then
                        ' Turns "A|B" into "'A','B',". Appending ")" and then removing ",)" leaves
                        ' "'A','B'" for the SQL IN clause.
                        Dim ArrSql_Classe As String() = Sql_Classe.Split("|")

                        For Each clx In ArrSql_Classe
                            AeleBase += "'" & clx & "',"
                        Next

                        AeleBase += ")"

                        AeleBase = AeleBase.Replace(",)", "")
                        AeleBase = AeleBase.Replace(")", "")
                    End If

                    ' tb_Eletro starts as Nothing, so the table is loaded once per call and then
                    ' queried in memory with DataTable.Select.
                    If tb_Eletro Is Nothing Then
                        tb_Eletro = New DataTable
                        Dim Adp_AeleBase As New OleDbDataAdapter("Select * From AeleBase Where CodEle in (" & AeleBase & ")", Component_Library.ConnApower)
                        Adp_AeleBase.Fill(tb_Eletro)
                    End If

                    ' A single transaction covers every block reference read. It is committed
                    ' before being disposed.
                    Acdb = DB.TransactionManager.StartTransaction
                    Using Acdb

                        ElementoID = New ArrayList
                        ' Each selected id is cast to BlockReference without a check, so the
                        ' selection is expected to hold only block references.
                        For Each objid As ObjectId In seleção1.GetObjectIds
                            Dim objBr As BlockReference = Acdb.GetObject(objid, OpenMode.ForWrite)

                            ObjNome = objBr.Name.ToString
                            ElementoHand = objBr.Handle.ToString
                            ElementoGeom = objBr.ObjectId
                            Legenda = ""

                            'Captura os atributos setados
                            Dim XDt_Objetos = GetXData(objBr.ObjectId, My.Settings.FolderApp_Name)
                            ' Expects the application's XData to hold the classification at index
                            ' 1 and the element code at index 2. References with fewer than three
                            ' values are skipped.
                            If XDt_Objetos.AsArray.Length >= 3 Then
                                CodEle = CType(XDt_Objetos.AsArray(), TypedValue())(2).Value
                                Classificação = CType(XDt_Objetos.AsArray(), TypedValue())(1).Value


                                If Objeto.ToLower.Contains(Classificação.ToLower) Then
                                    'Se existir o arquivo de observação para o elemento registrado
                                    If (tb_Eletro.Select("CodEle = '" & CodEle & "'").Length > 0) Then

                                        ' Legends are numbered in the order references match. For
                                        ' example, the second match with EleLeg "Dome" gives "(2)
                                        ' -- Dome". The counter advances even when an attribute
                                        ' later replaces the text.
                                        Legenda = "(" & Item & ")" & " -- " & tb_Eletro.Select("CodEle = '" & CodEle & "'")(0).Item("EleLeg")
                                        Item += 1

                                        'Percorer os atributos existentes
                                        For Each att In objBr.AttributeCollection
                                            Dim attObj = TryCast(att.GetObject(OpenMode.ForRead, False), AttributeReference)

                                            ' The first non-blank attribute tagged "020" replaces
                                            ' the numbered legend with its own text.
                                            If attObj.Tag = "020" Then
                                                If Not attObj.TextString.Trim = "" Then
                                                    Legenda = attObj.TextString

                                                    Exit For
                                                End If
                                            End If
                                        Next

                                        ' Only references whose code exists in AeleBase are
                                        ' listed. The ObjectId comes first here, whereas the
                                        ' captor strings start with the handle.
                                        CType(ElementoID, ArrayList).Add(objid.ToString & "|" & ElementoHand.ToString & "|" & ObjNome & "|" & Legenda)
                                    End If
                                End If

                            End If
                        Next

                        Acdb.Commit()
                    End Using
                    Acdb.Dispose()

                End If
                Acdb = Nothing

                ' The dialog opens even when the selection was Nothing, and ArrayObject then
                ' receives Nothing. ShowDialog blocks until the user closes it.
                ModFramework.frm_Visao = New frmVisao 'Nova instância da classe
                With ModFramework.frm_Visao
                    .ArrayObject = ElementoID
                    .ShowDialog()  'Abertura da Tela para digitação
                End With
        End Select

        ' Always returns nil to LISP, because the output of this routine is the dialog itself.
        Return Nothing
    End Function


    '''***************************************************************************************'''
    '''Rotina: DeleteObject_CaptorArea
    '''Descrição: Deletar todas os objetos da representação de area de proteção SPDA
    '''Declarado na lista do LISP: Sim
    '''''
    <LispFunction("DeleteObject_CaptorArea")> _
    Function DeleteObject_CaptorArea(ByVal rbf As ResultBuffer) As ResultBuffer
        ' Only AutoCAD runtime exceptions are caught and reported. Other exception types propagate
        ' to the caller.
        Try

            ' Answering No returns nil before any selection is made.
            Dim msgResult = MsgBox("Deseja realmente excluir as visualizações existentes de áreas de proteção ?", vbYesNo, "Excluir áreas")
            Dim seleção As Object = Nothing

            'Executando
            If msgResult = MsgBoxResult.No Then Return Nothing

            ' Selects "areacaptor" objects in the "SPDA" group, which are the protection-area
            ' views. Each one is erased by its ObjectId.
            seleção = FilterSelectionSet("areacaptor", "SPDA")

            If Not (seleção Is Nothing) Then
                For Each acSSO As Object In seleção
                    EraseObjectFromObjectId(CType(acSSO, SelectedObject).ObjectId)
                Next
            Else
                MsgBox("Não foram encontradas áreas de visualização !", vbInformation, "Limpar áreas")
            End If

            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de restrição ao limpar as áreas de visualização - " + ex.Message(), vbInformation, "Restrição de áreas de visualização")
            Return Nothing
        End Try
    End Function


    '''**********************************************************************************************************'''
    '''Usar: Capturar e filtrar os captores inseridos no arquivo DWG do SPDA
    '''Declarado na lista do LISP: Sim
    <LispFunction("SelectObjectCaptor")> Function SelectObject_Captor(ByVal Rbf As ResultBuffer) As ResultBuffer
        ' Defaults to "captor". The value "captorfiltro" returns descriptive strings instead of
        ' points and skips the prompt about existing area views.
        Dim classecam As String = "captor"
        Dim tb_Eletro As DataTable = Nothing

        Dim Classificação As String = ""
        Dim CodEle As String = ""
        Dim Legenda As String = ""
        Dim Sql_Classe As String = ""
        Dim Objeto As String = My.Settings.Captores_CodClasCam
        Dim Resultado As New ResultBuffer
        Dim ListPontos As Object = Nothing
        Dim ListObjetos As Object = Nothing
        Dim Altura As Decimal = Nothing

        'Verificar se possui visualizações de Áreas
        If Rbf Is Nothing Then Return Nothing
        Try
            ' A nil argument has already returned nil, unlike the camera selector. A single
            ' argument replaces the default class, while more arguments keep it.
            If Rbf.AsArray.Count = 1 Then
                classecam = Rbf.AsArray(0).Value.ToString
            End If
            ' This comparison is case-sensitive, but the Select below lowercases the class. So
            ' "CaptorFiltro" still prompts here.
            If Not classecam = "captorfiltro" Then

                Dim seleção As Object = FilterSelectionSet("areacaptor", "SPDA")

                If Not (seleção Is Nothing) Then
                    ' Yes erases every existing area view. No leaves them in place.
                    If MsgBox("Existem visualizações inseridas no projeto. Deseja limpar as existentes?" + vbCrLf +
                              "Caso selecione manter as visualizações existentes, a nova será sobreposta...", vbYesNo, "") = MsgBoxResult.Yes Then
                        For Each acSSO As Object In seleção
                            EraseObjectFromObjectId(CType(acSSO, SelectedObject).ObjectId)
                        Next
                    End If
                End If
            End If

            ' The class is used unchanged as the filter for the "APWR" group. A Nothing result
            ' leaves both lists Nothing.
            Dim seleção1 = FilterSelectionSet(classecam, "APWR")


            'Instancia o Base de Dados ao Documento AutoCAD
            Dim doc As Document = Acq.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim Acdb As Transaction

            Dim ObjNome, ElementoHand As String
            ObjNome = ""
            ElementoHand = ""
            Legenda = ""

            Dim AeleBase As String = ""

            Dim Item As Short = 1

            Dim ElementoGeom As Object = Nothing

            'Verifica e faz a abertura do arquivo de Base Elétrica
            If Component_Library.ConnApower Is Nothing Then
                Dim conDb As New LibraryConnection With {
                    .TypeDb = "APOWER"
                }
                Component_Library.ConnApower = conDb.Galravan_OpenConnectionDB
                conDb = Nothing
            End If

            ' Any class other than captor or captorfiltro, in any letter case, falls through and
            ' returns the empty Resultado buffer rather than nil.
            Select Case classecam.ToLower
                Case "captor".ToLower, "captorfiltro".ToLower

                    If Not seleção1 Is Nothing Then
                        ' Builds the same IN list as the camera selector, but reads it from
                        ' section SPDA, key ObjetosCaptor.
                        Sql_Classe = ModFramework.Galravan_GetCfg("SPDA", "ObjetosCaptor", Component_Library.GetAppInstall() & My.Settings.File_IniApp)
                        If Not Sql_Classe = "" Then
                            Dim ArrSql_Classe As String() = Sql_Classe.Split("|")

                            For Each clx In ArrSql_Classe
                                AeleBase += "'" & clx & "',"
                            Next

                            AeleBase += ")"

                            AeleBase = AeleBase.Replace(",)", "")
                            AeleBase = AeleBase.Replace(")", "")
                        End If

                        ' Always loads the table, because tb_Eletro is still Nothing on every
                        ' call.
                        If tb_Eletro Is Nothing Then
                            tb_Eletro = New DataTable
                            Dim Adp_AeleBase As New OleDbDataAdapter("Select * From AeleBase Where CodEle in (" & AeleBase & ")", Component_Library.ConnApower)
                            Adp_AeleBase.Fill(tb_Eletro)
                        End If

                        Acdb = db.TransactionManager.StartTransaction
                        Using Acdb

                            ListPontos = New ArrayList
                            ListObjetos = New ArrayList

                            For Each objid As ObjectId In seleção1.GetObjectIds
                                Dim objBr As BlockReference = Acdb.GetObject(objid, OpenMode.ForWrite)

                                ObjNome = objBr.Name.ToString
                                ElementoHand = objBr.Handle.ToString
                                ElementoGeom = objBr.ObjectId
                                Legenda = ""

                                'Captura os atributos setados
                                Dim XDt_Objetos = GetXData(objBr.ObjectId, My.Settings.FolderApp_Name)
                                If XDt_Objetos.AsArray.Length >= 3 Then
                                    CodEle = CType(XDt_Objetos.AsArray(), TypedValue())(2).Value
                                    Classificação = CType(XDt_Objetos.AsArray(), TypedValue())(1).Value
                                    Altura = 0
                                    ' Height is read only when the XData carries a fifth value.
                                    ' Otherwise it stays at the 0 set just above, so each
                                    ' reference gets its own value.
                                    If CType(XDt_Objetos.AsArray(), TypedValue()).Count >= 5 Then
                                        Altura = CType(XDt_Objetos.AsArray(), TypedValue())(4).Value
                                    End If

                                    If Objeto.ToLower.Contains(Classificação.ToLower) Then
                                        ' Position is the block's insertion point in world
                                        ' coordinates. It is what the point list returns.
                                        Dim Ponto As Autodesk.AutoCAD.Geometry.Point3d = objBr.Position


                                        'Se existir o arquivo de observação para o elemento registrado
                                        If (tb_Eletro.Select("CodEle = '" & CodEle & "'").Length > 0) Then
                                            ' The numbered legend is built and counted but stored
                                            ' in neither list. The description carries the height
                                            ' instead.
                                            Legenda = "(" & Item & ")" & " -- " & tb_Eletro.Select("CodEle = '" & CodEle & "'")(0).Item("EleLeg")
                                            Item += 1

                                            ' Both lists grow together, so they keep the same
                                            ' order and count. ListPontos holds insertion
                                            ' points and ListObjetos holds
                                            ' "handle|objectId|name|height" text.
                                            CType(ListPontos, ArrayList).Add(Ponto)
                                            CType(ListObjetos, ArrayList).Add(ElementoHand.ToString & "|" & ElementoGeom.ToString & "|" & ObjNome & "|" & Altura)
                                        End If

                                    End If

                                End If
                            Next

                            Acdb.Commit()
                        End Using
                        Acdb.Dispose()
                    End If
                    Acdb = Nothing

                    ' ListPontos stays Nothing when the selection is empty or the class is
                    ' not a captor one, and the caller gets nil.
                    If ListPontos Is Nothing Then
                        ' Returns nil for an empty selection.
                        Return Nothing
                    End If

                    ' This comparison is case-sensitive, unlike the outer Select. Only the exact
                    ' "captorfiltro" returns descriptions, so "CaptorFiltro" reaches Case Else and
                    ' returns points.
                    Select Case classecam
                        Case "captorfiltro"
                            ' Returns nil rather than an empty LISP list when no reference
                            ' matched.
                            If CType(ListObjetos, ArrayList).Count <= 0 Then
                                Return Nothing
                            Else
                                With Resultado
                                    .Add(New TypedValue(LispDataType.ListBegin))
                                    ' Produces a single LISP list of strings: ListBegin, one
                                    ' "handle|objectId|name|height" text per match, then ListEnd.
                                    For Each Descricao In ListObjetos
                                        .Add(New TypedValue(LispDataType.Text, Descricao.ToString))
                                    Next

                                    .Add(New TypedValue(LispDataType.ListEnd))
                                End With
                            End If

                        Case Else
                            If CType(ListPontos, ArrayList).Count <= 0 Then
                                Return Nothing
                            Else
                                With Resultado
                                    .Add(New TypedValue(LispDataType.ListBegin))
                                    ' Each point is added as a Point3d typed value, so LISP
                                    ' receives a list of 3D points in selection order.
                                    For Each ponto In ListPontos
                                        .Add(New TypedValue(LispDataType.Point3d, ponto))
                                    Next

                                    .Add(New TypedValue(LispDataType.ListEnd))
                                End With
                            End If

                    End Select

            End Select

            ' Returns the filled buffer for matched captors. For an unhandled class, the buffer is
            ' still empty.
            Return Resultado
        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions are shown here and turned into nil. Other exceptions
            ' propagate.
            MsgBox("Ocorrência de restrição - " + ex.Message(), vbInformation, "Restrição de seleção")
            Return Nothing

        End Try
    End Function


#End Region


End Class
