Partial Public Class LibraryVBA

    ''' <summary>
    ''' Totais das indicações da lista de materiais: conta as indicações (lógica e telefone da
    ''' cabeação, alarme e CFTV da segurança) inseridas no desenho e grava um total por elemento em
    ''' ApwrLMat, no lugar dos totais anteriores do desenho. O filtro "NET" ou "SEC" restringe às
    ''' indicações do módulo; sem filtro, todas.
    ''' </summary>
    Public Function Load_ApwrLMat_Indicacao(ByVal Rbf As Object) As Object

        Dim Filtro As String = ""
        ' The filter is read from the first value of the argument buffer, so a null argument
        ' leaves it empty; "NET" keeps only the cabling codes, "SEC" keeps only the security
        ' codes, and any other value keeps all four.
        If Not Rbf Is Nothing Then Filtro = Rbf.AsArray(0).Value.ToString

        Dim CodIndicacao As New List(Of String)
        If Filtro <> "SEC" Then CodIndicacao.AddRange({My.Settings.CodEle_CLogica, My.Settings.CodEle_CTelefone})
        If Filtro <> "NET" Then CodIndicacao.AddRange({My.Settings.CodEle_CAlarme, My.Settings.CodEle_CFTV})

        Dim AcDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        AcDoc.Editor.WriteMessage("Aguarde enquanto o sistema faz o cálculo das indicações da lista de materiais...")

        Dim LibrarySymbol As New LibrarySymbol
        Dim NameDwg As String = LibraryRegister.GetNameDWG_Tactual
        Dim dbManager As OleDb.OleDbConnection = Component_Library.ValidateConnection("APOWER_")

        ' Total por elemento: (CodEle, CodClas) -> quantidade.
        Dim Totais As New Dictionary(Of String, Double)
        ' A null result means no insert carries this XData; the totals stay empty, but the delete
        ' below still clears this drawing's earlier rows.
        Dim ObjIds() As Autodesk.AutoCAD.DatabaseServices.ObjectId = LibrarySymbol.SelectObject_SelectWithXData(My.Settings.XDataName_Power, "xdata", "INSERT")
        If Not ObjIds Is Nothing Then
            Using tr As Autodesk.AutoCAD.DatabaseServices.Transaction = AcDoc.TransactionManager.StartTransaction
                For Each ObjId As Autodesk.AutoCAD.DatabaseServices.ObjectId In ObjIds
                    Dim XDataObj As Autodesk.AutoCAD.DatabaseServices.ResultBuffer = tr.GetObject(ObjId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead).GetXDataForApplication(My.Settings.XDataName_Power)
                    ' Position 2 holds the element code and position 1 the class code, so shorter
                    ' buffers are skipped.
                    If XDataObj.AsArray.Length <= 2 Then Continue For
                    Dim CodEle As String = XDataObj.AsArray(2).Value.ToString
                    If CodEle = "" OrElse Not CodIndicacao.Contains(CodEle) Then Continue For
                    ' Element and class share one key, so three inserts of element X with class A
                    ' end as "X|A" with a total of 3.
                    Dim Chave As String = CodEle & "|" & XDataObj.AsArray(1).Value.ToString
                    Totais(Chave) = If(Totais.ContainsKey(Chave), Totais(Chave), 0) + 1
                Next
                tr.Commit()
            End Using
        End If

        ' The delete runs for every code in the filter, not only the counted ones, so an element
        ' with no inserts left loses its old total.
        Using cmd As New OleDb.OleDbCommand("Delete From ApwrLMat Where Id = ? And BomOrigem = ? And BomCodEle = ?", dbManager)
            ' Distinct avoids a second delete when two settings hold the same code.
            For Each CodEle As String In CodIndicacao.Distinct
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", Component_Library.Id_Tactual)
                cmd.Parameters.AddWithValue("?", NameDwg)
                cmd.Parameters.AddWithValue("?", CodEle)
                cmd.ExecuteNonQuery()
            Next
        End Using

        For Each Total As KeyValuePair(Of String, Double) In Totais
            ' The values are positional, so they must follow the column order of ApwrLMat: the
            ' zeros and empty strings fill the unused columns, and the total is the tenth value.
            Using cmd As New OleDb.OleDbCommand("Insert Into ApwrLMat Values (?, ?, ?, ?, 0, 0, 0, 0, '', ?, '', '')", dbManager)
                cmd.Parameters.AddWithValue("?", Component_Library.Id_Tactual)
                cmd.Parameters.AddWithValue("?", NameDwg)
                ' Split relies on the "|" added at the key, giving the element code at index 0 and
                ' the class at index 1.
                cmd.Parameters.AddWithValue("?", Total.Key.Split("|")(0))
                cmd.Parameters.AddWithValue("?", Total.Key.Split("|")(1))
                cmd.Parameters.AddWithValue("?", Total.Value)
                cmd.ExecuteNonQuery()
            End Using
        Next

        AcDoc.Editor.WriteMessage("Dados carregados...")
        Return Nothing

    End Function

End Class
