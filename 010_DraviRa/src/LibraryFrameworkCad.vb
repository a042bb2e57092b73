Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Windows
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface

''' <summary>
''' Every public function reports its own exceptions through LibraryError and returns Nothing, so
''' callers must check the result.
''' </summary>
Public Class LibraryFrameworkCad
    Dim LibraryError As New LibraryError
    Private Shared mVar_NameClass As String = "LibraryFrameworkCad"
    ''' <summary>
    ''' Utiliza o seletor de cores do AutoCAD para identificar a melhor cor a ser utilizada
    ''' </summary>
    ''' <returns>Lista contendo o valor RGB (posição 0) e o valor do índice da cor</returns>
    ''' <remarks></remarks>
    Public Function GALRAVAN_SelectColorCAD()
        Try
            Dim ColRGBValue As New ArrayList
            Dim SelColor As New ColorDialog
            Dim ColorValues As New ArrayList
            Dim ColorDialogResult = SelColor.ShowDialog()
            If ColorDialogResult <> System.Windows.Forms.DialogResult.OK OrElse SelColor.Color Is Nothing Then
                MsgBox("Não foi selecionada uma cor válida! Permanecerá o valor padrão anterior para a cor...", MsgBoxStyle.Information, "Cor não selecionada")
                Return Nothing
            Else
                ' Position 0 holds the chosen color value and position 1 holds its color index as
                ' a string.
                ColRGBValue.Add(SelColor.Color.ColorValue)
                ColRGBValue.Add(SelColor.Color.ColorIndex.ToString)
                Return ColRGBValue
            End If
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionadas a seleção de cores - " & ex.Message, _
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", _
                                          "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Cria uma hachura associativoa partir de um limite criado com um ObjectId
    ''' </summary>
    ''' <param name="ObjId">Objeto ObjectId relacionado ao limite da hachura</param>
    ''' <returns>ObjectId do hatch criado</returns>
    ''' <remarks></remarks>
    Public Function AddHatch(ByVal ObjId As ObjectId)
        Try
            Dim doc As Document = _
                Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim bt As BlockTable = tr.GetObject(db.BlockTableId, _
                                         OpenMode.ForRead)
                Dim btr As BlockTableRecord = _
                    tr.GetObject(bt(BlockTableRecord.ModelSpace), _
                                 OpenMode.ForWrite)

                Dim objIds As New ObjectIdCollection()
                objIds.Add(ObjId)

                Using h As New Hatch()
                    ' The hatch is appended and registered with the transaction before it gets a
                    ' pattern or loops, because associativity needs a hatch that is already in the
                    ' database.
                    btr.AppendEntity(h)
                    tr.AddNewlyCreatedDBObject(h, True)
                    h.SetHatchPattern(HatchPatternType.PreDefined, "ansi38")
                    h.Associative = True
                    h.AppendLoop(HatchLoopTypes.Outermost, objIds)
                    ' The fill is evaluated only after the boundary loop is appended, since it is
                    ' computed from that loop.
                    h.EvaluateHatch(True)
                    ' The id is set before Commit, so a failed commit still reaches the catch
                    ' block, which returns Nothing.
                    AddHatch = h.ObjectId
                End Using
                tr.Commit()
            End Using
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restricao de hachuras - " & ex.Message, _
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryFrameworkCad001", _
                                          True, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Cria um group com uma coleçãoo de objetos
    ''' </summary>
    ''' <param name="grpName">Nome do group</param>
    ''' <param name="ents">Collection de objetos de entidades</param>
    ''' <returns>Retorna o ObjectId do group</returns>
    ''' <remarks></remarks>
    Public Function GALRAVAN_CreateGroup(ByVal grpName As String, ByVal ents As DBObjectCollection) As ObjectId
        Try
            'Valida se foi informado o nome do groupe objetos
            If grpName = "" Then Return Nothing
            If ents Is Nothing Then Return Nothing
            Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim ed As Editor = doc.Editor
            'Inicia a lista de objetos a ser trabalhados
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                With tr
                    Dim grpDict As DBDictionary = _
                        .GetObject(db.GroupDictionaryId, OpenMode.ForRead)
                    'Se não for uma string vazia ou nula, revalida-a
                    Do
                        'Verifica se há necessidade de criar o group
                        Try
                            SymbolUtilityServices.ValidateSymbolName(grpName, False)
                            ' An existing group with the same name is never overwritten; the
                            ' function returns ObjectId.Null instead.
                            If grpDict.Contains(grpName) Then
                                Return Nothing
                            End If
                        Catch
                            ed.WriteMessage(vbLf & "Nome de group inválido: " & grpName)
                            Return Nothing
                        End Try
                    Loop While grpName = ""
                    'Cria o group
                    Dim grp As Group = New Group(grpName, True)
                    ' The dictionary was opened for read, so it must be upgraded before SetAt.
                    grpDict.UpgradeOpen()
                    Dim groupId As ObjectId = grpDict.SetAt(grpName, grp)
                    .AddNewlyCreatedDBObject(grp, True)
                    'Adiciona as entidades ao group criado
                    Dim entsId As New ObjectIdCollection
                    ' Each item is cast to Entity, so a non-entity object throws and the catch
                    ' block returns ObjectId.Null.
                    For Each ent As Entity In ents
                        Dim entId As ObjectId = ent.ObjectId
                        entsId.Add(entId)
                    Next
                    grp.InsertAt(0, entsId)
                    .Commit()
                    'Adiciona o id do objeto de agrupamento
                    GALRAVAN_CreateGroup = grp.ObjectId
                End With
            End Using
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao criar o group de entidades - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Realiza a purga de objetos associados a layers no desenho.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PurgeUnreferencedLayers()

        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database

        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim lt As LayerTable =
               CType(tr.GetObject(db.LayerTableId, OpenMode.ForRead), LayerTable)

            Dim ids As New ObjectIdCollection()

            For Each id As ObjectId In lt
                ids.Add(id)
            Next
            ' Purge drops every layer that is still referenced from the collection, so only
            ' unreferenced layers reach the erase loop below.
            db.Purge(ids)

            ' A failed erase is only alerted, and the loop carries on with the remaining layers
            ' before the single commit.
            For Each id As ObjectId In ids
                Dim tbl As SymbolTableRecord = tr.GetObject(id, OpenMode.ForWrite)
                Try
                    tbl.Erase(True)
                Catch ex As Autodesk.AutoCAD.Runtime.Exception
                    Core.Application.ShowAlertDialog("Error:" & vbLf & ex.Message)
                End Try
            Next


            tr.Commit()
        End Using
    End Sub

End Class
