Partial Public Class frmDetail

    ''' <summary>
    ''' Confirmação das tubulações selecionadas, como ACAD_ConfirmSelection faz com os símbolos:
    ''' frmSelObject ("frmDetailTUB") recebe, por objeto, "flag|handle|descrição|tipo|posição||grupo";
    ''' o grupo é o da tubulação (LibrarySymbol.IsTubulacao), e o que for escolhido fica em
    ''' ValorSelecionado.
    ''' </summary>
    Private Function ACAD_ConfirmSelectionTub(ByVal ObjIdSelection As Object) As Boolean
        Try
            ' A Nothing selection returns False before any transaction or dialog starts.
            If ObjIdSelection Is Nothing Then
                Return False
            End If
            Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim ArrayDetail As New ArrayList
            Dim LibSymbol As New LibrarySymbol
            Using Trans As Autodesk.AutoCAD.DatabaseServices.Transaction = Doc.TransactionManager.StartTransaction
                For Each ObjSelected As Autodesk.AutoCAD.DatabaseServices.ObjectId In ObjIdSelection
                    ' Each id is opened read-only as an Entity. An id that is not an entity
                    ' throws, and the Catch then returns False.
                    Dim ObjElement As Autodesk.AutoCAD.DatabaseServices.Entity = Trans.GetObject(ObjSelected, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                    Dim InfoTub As ArrayList = LibSymbol.IsTubulacao(ObjElement, Doc.Database)
                    Dim NomeGrupo As String = ""
                    ' When IsTubulacao returns a list, its second item is the group name and the
                    ' flag is T. Otherwise the group stays empty and the flag is F.
                    If InfoTub IsNot Nothing Then NomeGrupo = InfoTub(1).ToString
                    ' The position is the minimum bounds point with each axis rounded to two
                    ' decimals, so (10.456, 3.2, 0) gives "10.46,3.2,0".
                    Dim Posicao As String = Math.Round(ObjElement.Bounds.Value.MinPoint.X, 2).ToString & "," & Math.Round(ObjElement.Bounds.Value.MinPoint.Y, 2).ToString & "," & Math.Round(ObjElement.Bounds.Value.MinPoint.Z, 2).ToString
                    ' The third field holds the ObjectId's text, and the sixth field is left
                    ' empty.
                    ArrayDetail.Add(If(InfoTub Is Nothing, "F", "T") & "|" & ObjElement.Handle.ToString & "|" & ObjSelected.ToString & "|" & ObjElement.GetType().Name.ToString & "|" & Posicao & "||" & NomeGrupo)
                Next
                ' Commit only closes the read-only transaction. No entity is changed.
                Trans.Commit()
            End Using

            ' An existing frm_SelObject is reused. After the dialog closes it is disposed and
            ' cleared, so each call ends with no instance left.
            If frm_SelObject Is Nothing Then
                frm_SelObject = New frmSelObject
            End If
            With frm_SelObject
                .IdFormatacao = "frmDetailTUB"
                .ArrayInfo = ArrayDetail
                .ShowDialog()
            End With
            If frm_SelObject IsNot Nothing Then frm_SelObject.Dispose()
            frm_SelObject = Nothing

            ' The result depends only on ValorSelecionado after the dialog, not on how many
            ' objects were listed.
            Return ValorSelecionado IsNot Nothing
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao confirmar a seleção das tubulações no desenho - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail012", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function

End Class
