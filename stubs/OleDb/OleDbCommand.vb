' Stand-in for System.Data.OleDb.OleDbCommand: the Jet SQL is translated (JetSql) and run by SQLite on
' the stand-in connection; the parameters are bound by position.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand
        Implements ICloneable

        Private mConnection As OleDbConnection
        Private mTransaction As OleDbTransaction
        Private ReadOnly mParameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            mConnection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            CommandText = cmdText
            mConnection = connection
            mTransaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConnection
            End Get
            Set(value As OleDbConnection)
                mConnection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConnection
            End Get
            Set(value As DbConnection)
                mConnection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return mTransaction
            End Get
            Set(value As OleDbTransaction)
                mTransaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return mTransaction
            End Get
            Set(value As DbTransaction)
                mTransaction = CType(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>The SQLite command for this Jet command: text translated, parameters bound in order.</summary>
        Private Function MakeInner() As SqliteCommand
            If mConnection Is Nothing OrElse mConnection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim count As Integer
            Dim text As String = CommandText
            If CommandType = CommandType.TableDirect Then text = "SELECT * FROM " & text
            text = JetSql.Translate(text, count)
            If count > mParameters.Count Then
                Throw New InvalidOperationException("No value given for one or more required parameters.")
            End If
            Dim c As SqliteCommand = mConnection.Inner.CreateCommand()
            c.CommandText = text
            If mTransaction IsNot Nothing Then c.Transaction = mTransaction.Inner
            For i As Integer = 0 To count - 1
                Dim p As OleDbParameter = mParameters(i)
                Dim v As Object = p.Value
                If v Is Nothing Then v = DBNull.Value
                Dim sp As New SqliteParameter("@p" & (i + 1).ToString(), p.DbType)
                sp.Value = v
                c.Parameters.Add(sp)
            Next
            Return c
        End Function

        ''' <summary>Rows changed: a statement on a view (AENGE* names) changes its rows through triggers,
        ''' which SQLite leaves out of the statement's own count, so the connection's total tells them.</summary>
        Public Overrides Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = MakeInner()
                Dim before As Long = TotalChanges()
                Dim n As Integer = c.ExecuteNonQuery()
                If n <= 0 Then
                    Dim changed As Long = TotalChanges() - before
                    If changed > 0 Then n = CInt(changed)
                End If
                Return n
            End Using
        End Function

        Private Function TotalChanges() As Long
            Using t As SqliteCommand = mConnection.Inner.CreateCommand()
                t.CommandText = "SELECT total_changes()"
                If mTransaction IsNot Nothing Then t.Transaction = mTransaction.Inner
                Return Convert.ToInt64(t.ExecuteScalar())
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using c As SqliteCommand = MakeInner()
                Return c.ExecuteScalar()
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim c As SqliteCommand = MakeInner()
            Return New OleDbDataReader(c, c.ExecuteReader(behavior), If((behavior And CommandBehavior.CloseConnection) <> 0, mConnection, Nothing))
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim c As New OleDbCommand(CommandText, mConnection, mTransaction)
            c.CommandType = CommandType
            c.CommandTimeout = CommandTimeout
            c.UpdatedRowSource = UpdatedRowSource
            For Each p As OleDbParameter In mParameters
                Dim q As New OleDbParameter(p.ParameterName, p.Value)
                q.Direction = p.Direction
                q.SourceColumn = p.SourceColumn
                q.SourceVersion = p.SourceVersion
                q.SourceColumnNullMapping = p.SourceColumnNullMapping
                q.Size = p.Size
                c.Parameters.Add(q)
            Next
            Return c
        End Function

    End Class

End Namespace
