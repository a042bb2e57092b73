Partial Class frmSetAmbiente

    ''' <summary>
    ''' Lista os objetos da automação do desenho (blocos com dados do Autopower das classes que os
    ''' formulários de ambiente e de tipo de saída tratam). IsSaida True lista os objetos com tipo de
    ''' saída; False, os demais (entradas).
    ''' </summary>
    Private Function PrintAllObjects_AutomationOut(ByVal IsSaida As Boolean, ByVal IsPrint As Boolean) As DataTable
        Dim RsPrint As DataTable = CreateRsPrint()
        If RsPrint Is Nothing Then Return Nothing

        Try
            FillRsPrint_AutomationOut(RsPrint, IsSaida)
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Error in list objects of automation - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente010", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
        Return RsPrint
    End Function

    ''' <summary>
    ''' Preenche a tabela de impressão (apau_printambiente) com uma linha por objeto: circuito
    ''' (atributo 009), retorno (atributo 030), código do elemento, ambiente e tipo de saída.
    ''' Campo1 e Campo2 são os números do retorno a partir do 1º e do 2º caractere.
    ''' </summary>
    Friend Shared Sub FillRsPrint_AutomationOut(ByVal RsPrint As DataTable, ByVal IsSaida As Boolean)
        Dim DocActive = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim DblAcad = DocActive.Database

        Using TransactionAutosys = DblAcad.TransactionManager.StartTransaction()
            Dim ModelSpace As Autodesk.AutoCAD.DatabaseServices.BlockTableRecord = TransactionAutosys.GetObject(Autodesk.AutoCAD.DatabaseServices.SymbolUtilityServices.GetBlockModelSpaceId(DblAcad), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)

            For Each ObjectIdActual As Autodesk.AutoCAD.DatabaseServices.ObjectId In ModelSpace
                Dim BlockObject = TryCast(TransactionAutosys.GetObject(ObjectIdActual, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.BlockReference)
                If BlockObject Is Nothing Then Continue For

                Dim XdataApwr = BlockObject.GetXDataForApplication(mVar_AdsAppName)
                If XdataApwr Is Nothing Then Continue For
                If XdataApwr.AsArray.Length < 3 Then Continue For

                Select Case XdataApwr.AsArray(1).Value.ToString
                    Case "0005", "0006", "0011", "0015", "0016", "0017", "0018", "0120", "0121", "0122", "0126", "0127"
                    Case Else
                        Continue For
                End Select

                Dim XdataAmb = BlockObject.GetXDataForApplication(frmAmbiente.XDataName_Ambiente)
                Dim XdataTSaida = BlockObject.GetXDataForApplication(frmTSaida.XDataName_TSaida)
                If IsSaida <> (XdataTSaida IsNot Nothing) Then Continue For

                Dim RowPrint As DataRow = RsPrint.NewRow
                RowPrint("Handle") = BlockObject.Handle.ToString
                RowPrint("Tipo") = XdataApwr.AsArray(2).Value.ToString
                RowPrint("Ambiente") = If(XdataAmb Is Nothing, "", XdataAmb.AsArray(1).Value.ToString)
                RowPrint("TSaida") = If(XdataTSaida Is Nothing, "", XdataTSaida.AsArray(1).Value.ToString)
                RowPrint("Circuito") = ""
                RowPrint("Retorno") = ""

                For Each AttId As Autodesk.AutoCAD.DatabaseServices.ObjectId In BlockObject.AttributeCollection
                    Dim AttObject As Autodesk.AutoCAD.DatabaseServices.AttributeReference = TransactionAutosys.GetObject(AttId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                    Select Case AttObject.Tag
                        Case "009" : RowPrint("Circuito") = AttObject.TextString
                        Case "030" : RowPrint("Retorno") = AttObject.TextString
                    End Select
                Next

                Dim KRetorno As String = RowPrint("Retorno").ToString
                If Math.Abs(Val(KRetorno)) <= Short.MaxValue Then RowPrint("Campo1") = CShort(Val(KRetorno))
                If Math.Abs(Val(Mid(KRetorno, 2))) <= Short.MaxValue Then RowPrint("Campo2") = CShort(Val(Mid(KRetorno, 2)))

                RsPrint.Rows.Add(RowPrint)
            Next
        End Using
    End Sub

End Class
