
' The data layer's shared connections and values make every test depend on the others' order.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Prepares the tables a test uses in the program's databases, opened as the data layer opens them.
''' </summary>
Friend Module TestDb

    Friend Sub Exec(ByVal TypeDb As String, ByVal Sql As String, ParamArray Values() As Object)
        Dim Conn As OleDbConnection = New LibraryConnection With {.TypeDb = TypeDb}.Galravan_OpenConnectionDB()
        Try
            Using Cmd As New OleDbCommand(Sql, Conn)
                For Each Value As Object In Values
                    Cmd.Parameters.AddWithValue("?", Value)
                Next
                Cmd.ExecuteNonQuery()
            End Using
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>The rows of a table the business layer returned as Object.</summary>
    Friend Function Rows(ByVal Table As Object) As DataRow()
        Return DirectCast(Table, DataTable).Rows.Cast(Of DataRow).ToArray()
    End Function

    Friend Sub Reset(ByVal TypeDb As String, ParamArray Tables() As String)
        For Each Table As String In Tables
            Exec(TypeDb, "Delete From " & Table)
        Next
    End Sub

End Module
