Partial Public Class frmDetail

    Private Function ACAD_ConfirmSelectionTub(ParamArray Args() As Object) As Object
        Throw New NotImplementedException()
    End Function

End Class
