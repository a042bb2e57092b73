Partial Class frmTipoEscala

    ''' <summary>
    ''' Seleção, no desenho, dos símbolos cuja escala será alterada: o código de cada bloco vem do
    ''' seu XData (XDataName_Power, posição 2), e a lista mostra os símbolos desses códigos.
    ''' </summary>
    Private Sub SelectObjectScale()

        Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim Codigos As New List(Of String)

        Try
            ' The form is hidden so the user can pick objects in the drawing. The Finally block
            ' shows it again whether the selection succeeds, is cancelled or throws.
            Me.Hide()

            ' DxfCode.Start "INSERT" limits the selection to block references, which are the only
            ' entities whose XData is read here.
            Dim Filtro As New Autodesk.AutoCAD.EditorInput.SelectionFilter({New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.DatabaseServices.DxfCode.Start, "INSERT")})
            Dim Res As Autodesk.AutoCAD.EditorInput.PromptSelectionResult = Doc.Editor.GetSelection(Filtro)

            If Res.Status = Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then
                Using Tr As Autodesk.AutoCAD.DatabaseServices.Transaction = Doc.Database.TransactionManager.StartTransaction()
                    For Each Id As Autodesk.AutoCAD.DatabaseServices.ObjectId In Res.Value.GetObjectIds()
                        Dim XData As Autodesk.AutoCAD.DatabaseServices.ResultBuffer = Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead).GetXDataForApplication(My.Settings.XDataName_Power)
                        ' Blocks without this XData, or with fewer than three items, are skipped.
                        ' Codigos keeps each code once, so ten copies of one symbol list it only
                        ' once.
                        If XData IsNot Nothing AndAlso XData.AsArray().Length > 2 Then
                            Dim CodEle As String = XData.AsArray()(2).Value.ToString()
                            If Not Codigos.Contains(CodEle) Then Codigos.Add(CodEle)
                        End If
                    Next
                End Using
            End If

            ' A cancelled or empty selection leaves a new empty table, so the list is cleared
            ' instead of keeping the previous symbols.
            DtAeleBase = New DataTable
            If Codigos.Count > 0 Then
                ' OleDb binds "?" markers by position, so the parameters are added in the same
                ' order as Codigos. For example, two codes give "In (?, ?)" followed by those two
                ' values.
                Dim Da As New OleDb.OleDbDataAdapter("Select * From AeleBase Where CodEle In (" & String.Join(", ", Codigos.Select(Function(c) "?")) & ") Order By EleNome", ConnApower)
                For Each CodEle As String In Codigos
                    Da.SelectCommand.Parameters.AddWithValue("?", CodEle)
                Next
                Da.Fill(DtAeleBase)
            End If

            ' Unbinding first lets DisplayMember and ValueMember be set before the new table is
            ' attached.
            lstSymbol.DataSource = Nothing
            lstSymbol.DisplayMember = "EleNome"
            lstSymbol.ValueMember = "CodEle"
            lstSymbol.DataSource = DtAeleBase

        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SelectObjectScale", True, "", "suporte@fornecedor.example", Nothing)
        Finally
            Me.Visible = True
        End Try

    End Sub

End Class
