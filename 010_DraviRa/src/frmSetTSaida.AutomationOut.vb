Partial Class frmSetTSaida

    ''' <summary>
    ''' A mesma listagem de frmSetAmbiente: IsSaida True lista os objetos com tipo de saída; False,
    ''' os demais.
    ''' </summary>
    Private Function PrintAllObjects_AutomationOut(ByVal IsSaida As Boolean, ByVal IsPrint As Boolean) As DataTable
        Dim RsPrint As DataTable = CreateRsPrint()
        If RsPrint Is Nothing Then Return Nothing

        Try
            frmSetAmbiente.FillRsPrint_AutomationOut(RsPrint, IsSaida)
        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(ex, "Error in list objects of automation - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente010", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try
        Return RsPrint
    End Function

End Class
