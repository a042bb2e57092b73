''' <summary>
''' Prepares rows of the program's APOWER database for a test, opened as the program opens it.
''' </summary>
Friend Module Banco

    Friend Sub Exec(Sql As String, ParamArray Valores() As Object)
        ' Each call opens a new APOWER connection through the program's LibraryConnection and
        ' binds the values in order to the ? marks. The connection is closed in Finally, even when
        ' the statement fails.
        Dim Conn As OleDb.OleDbConnection = New Galravan.Library.Db.LibraryConnection() With {.TypeDb = "APOWER"}.Galravan_OpenConnectionDB()
        Try
            Using Cmd As New OleDb.OleDbCommand(Sql, Conn)
                For Each Valor As Object In Valores
                    Cmd.Parameters.AddWithValue("?", Valor)
                Next
                Cmd.ExecuteNonQuery()
            End Using
        Finally
            Conn.Close()
        End Try
    End Sub

    Friend Function Valor(Sql As String, ParamArray Valores() As Object) As Object
        ' This works like Exec but returns ExecuteScalar's first column of the first row. The
        ' value is taken before Finally closes the connection.
        Dim Conn As OleDb.OleDbConnection = New Galravan.Library.Db.LibraryConnection() With {.TypeDb = "APOWER"}.Galravan_OpenConnectionDB()
        Try
            Using Cmd As New OleDb.OleDbCommand(Sql, Conn)
                For Each V As Object In Valores
                    Cmd.Parameters.AddWithValue("?", V)
                Next
                Return Cmd.ExecuteScalar()
            End Using
        Finally
            Conn.Close()
        End Try
    End Function

End Module
