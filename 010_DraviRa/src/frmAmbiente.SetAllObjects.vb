Partial Class frmAmbiente

    ''' <summary>
    ''' Nome da aplicação dos dados estendidos que guardam o ambiente do objeto (a descrição).
    ''' </summary>
    Public Shared ReadOnly XDataName_Ambiente As String = mVar_AdsAppName & "_AMB"

    ''' <summary>
    ''' "insert" grava o ambiente selecionado na lista nos objetos filtrados (ArrayFilter).
    ''' "rename" e "delete" percorrem o desenho: os objetos com o ambiente NameValue recebem a nova
    ''' descrição CodValue ou perdem o ambiente.
    ''' </summary>
    Public Sub SetAllObjects_Ambiente(ByVal TypeAction As String, ByVal CodValue As String, ByVal NameValue As String)
        Dim KCount As Integer = 0

        Try
            If TypeAction = "insert" And ArrayFilter.Count <= 0 Then
                MsgBox("Não foram encontrados objetos válidos na seleção feita !", MsgBoxStyle.Information, "Seleção inválida")
                Exit Sub
            End If

            KCount = SetAllObjects_XData(XDataName_Ambiente, TypeAction, lstAmbiente.Text, CodValue, NameValue, ArrayFilter)

            If TypeAction = "insert" Then
                MsgBox("Ambiente " & lstAmbiente.Text & " atribuído a " & KCount & " objeto(s) com sucesso !", MsgBoxStyle.Information, "Ambiente atribuído")
            End If

        Catch ex As Exception
            'cria um novo erro
            LibraryError.CreateErrorGalravan(ex, "Error set ambient in objects - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAmbiente005", False, "", "suporte@exemplo.example", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Grava nos dados estendidos XDataName: "insert" põe ValueInsert nos objetos de ArrayFilter;
    ''' "rename" e "delete" percorrem o desenho e trocam por CodValue ou apagam o valor NameValue.
    ''' Usado também pelo tipo de saída (frmTSaida). Devolve quantos objetos foram alterados.
    ''' </summary>
    Friend Shared Function SetAllObjects_XData(ByVal XDataName As String, ByVal TypeAction As String, ByVal ValueInsert As String, ByVal CodValue As String, ByVal NameValue As String, ByVal ArrayFilter As ArrayList) As Integer
        Dim DocActive As Autodesk.AutoCAD.ApplicationServices.Document
        Dim DblAcad As Autodesk.AutoCAD.DatabaseServices.Database
        Dim ObjectsIds As New ArrayList
        Dim KCount As Integer = 0

        DocActive = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        DblAcad = DocActive.Database

        Using DocLock As Autodesk.AutoCAD.ApplicationServices.DocumentLock = DocActive.LockDocument()
            Using TransactionAutosys As Autodesk.AutoCAD.DatabaseServices.Transaction = DblAcad.TransactionManager.StartTransaction()
                'Registra a aplicação dos dados estendidos
                Dim TblApp As Autodesk.AutoCAD.DatabaseServices.RegAppTable = TransactionAutosys.GetObject(DblAcad.RegAppTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                If Not TblApp.Has(XDataName) Then
                    TblApp.UpgradeOpen()
                    Dim RegApp As New Autodesk.AutoCAD.DatabaseServices.RegAppTableRecord
                    RegApp.Name = XDataName
                    TblApp.Add(RegApp)
                    TransactionAutosys.AddNewlyCreatedDBObject(RegApp, True)
                End If

                If TypeAction = "insert" Then
                    ObjectsIds.AddRange(ArrayFilter)
                Else
                    Dim ModelSpace As Autodesk.AutoCAD.DatabaseServices.BlockTableRecord = TransactionAutosys.GetObject(Autodesk.AutoCAD.DatabaseServices.SymbolUtilityServices.GetBlockModelSpaceId(DblAcad), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                    For Each ObjectIdActual As Autodesk.AutoCAD.DatabaseServices.ObjectId In ModelSpace
                        ObjectsIds.Add(ObjectIdActual)
                    Next
                End If

                For Each ObjectIdActual As Autodesk.AutoCAD.DatabaseServices.ObjectId In ObjectsIds
                    Dim EntityDBObject As Autodesk.AutoCAD.DatabaseServices.Entity = TransactionAutosys.GetObject(ObjectIdActual, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                    Dim XdataObj As Autodesk.AutoCAD.DatabaseServices.ResultBuffer = EntityDBObject.GetXDataForApplication(XDataName)

                    Select Case TypeAction
                        Case "insert"
                            EntityDBObject.UpgradeOpen()
                            EntityDBObject.XData = New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(1001, XDataName), New Autodesk.AutoCAD.DatabaseServices.TypedValue(1000, ValueInsert))
                            KCount += 1
                        Case "rename", "delete"
                            If XdataObj Is Nothing Then Continue For
                            If XdataObj.AsArray.Length < 2 Then Continue For
                            If XdataObj.AsArray(1).Value.ToString <> NameValue Then Continue For
                            EntityDBObject.UpgradeOpen()
                            If TypeAction = "rename" Then
                                EntityDBObject.XData = New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(1001, XDataName), New Autodesk.AutoCAD.DatabaseServices.TypedValue(1000, CodValue))
                            Else
                                ' Só o nome da aplicação apaga os dados do objeto
                                EntityDBObject.XData = New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(1001, XDataName))
                            End If
                            KCount += 1
                    End Select
                Next

                TransactionAutosys.Commit()
            End Using
        End Using

        Return KCount
    End Function

End Class
