' Stand-in for GALRAVAN32.dll, the maker's library that hands out the database passwords and class
' properties of a licensed installation. It can't be had, so it answers as it does with no licence:
' every call fails (not 0) and no password or value is written into the caller's buffers.

Public Module Galravan32

    Private Const NO_LICENCE As Short = -1

    Public Function apwr_GetDbPwd(ByRef Pwd As String) As Short
        Return NO_LICENCE
    End Function

    Public Function AHID_GetDbPwd(ByRef sPwd As String) As Short
        Return NO_LICENCE
    End Function

    Public Function AHID_GetDbPwd20(ByRef sPwd As String) As Short
        Return NO_LICENCE
    End Function

    Public Function galravan_GetDbPwd(ByRef sPwd As String) As Short
        Return NO_LICENCE
    End Function

    Public Function aele_VbClasProp(ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByRef Prop As String, ByRef NumVal As Short, ByRef Valores As String) As Short
        Return NO_LICENCE
    End Function

End Module
