' Stand-in for System.Data.OleDb.OleDbException: the error of a statement that SQLite refused.
Imports System.Data.Common

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbException
        Inherits DbException

        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

    End Class

End Namespace
