Partial Class frmSetTSaida

    Private Function PrintAllObjects_AutomationOut(ByVal IsSaida As Boolean, ByVal IsPrint As Boolean) As DataTable
        Throw New NotImplementedException()
    End Function

End Class
