' Stand-in for the ADODB COM library (ADO Recordset): only what the code declares.
Namespace ADODB

    Public Class Recordset
    End Class

End Namespace
