' Stand-in for System.Data.OleDb.OleDbCommand: the Jet SQL is translated (JetSql) and run by SQLite on
' the stand-in connection; the parameters are bound by position.
Imports System.Data.Common
Imports System.Text.RegularExpressions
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
        ''' <summary>
        ''' CommandTimeout is kept but never handed to the SQLite command, so it bounds nothing
        ''' here, unlike OleDbCommand, which passes it to the provider.
        ''' </summary>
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

        ''' <summary>
        ''' Cancel does nothing in this stub, while OleDbCommand tries to stop a command that is
        ''' running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing in this stub, unlike OleDbCommand, which prepares the command on
        ''' the data source and throws InvalidOperationException when the connection is not set or
        ''' not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>The SQLite command for this Jet command: text translated, parameters bound in order.</summary>
        Private Function MakeInner() As SqliteCommand
            If mConnection Is Nothing OrElse mConnection.State <> ConnectionState.Open Then
                ' This message names ExecuteReader whatever method called it, where OleDbCommand
                ' names the method in use.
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
            For Each n As Integer In TextColumnParameters(text)
                Dim sp As SqliteParameter = c.Parameters(n - 1)
                If TypeOf sp.Value Is Double OrElse TypeOf sp.Value Is Single OrElse TypeOf sp.Value Is Decimal Then
                    sp.DbType = DbType.String
                    sp.Value = Convert.ToString(sp.Value)
                End If
            Next
            Return c
        End Function

        ''' <summary>The parameters (1-based) that an INSERT, UPDATE or DELETE writes into, or compares with,
        ''' a text column of its table: Jet stores a number there as its text ("4", where SQLite gives "4.0").</summary>
        Private Function TextColumnParameters(ByVal text As String) As List(Of Integer)
            Dim found As New List(Of Integer)
            Dim m As Match = Regex.Match(text, "^\s*(?:INSERT\s+INTO|UPDATE|DELETE\s+FROM)\s+\[?(\w+)\]?", RegexOptions.IgnoreCase)
            If Not m.Success Then Return found
            Dim columns As New List(Of String)
            Dim textColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using t As SqliteCommand = mConnection.Inner.CreateCommand()
                t.CommandText = "PRAGMA table_info([" & m.Groups(1).Value & "])"
                If mTransaction IsNot Nothing Then t.Transaction = mTransaction.Inner
                Using r As SqliteDataReader = t.ExecuteReader()
                    While r.Read()
                        columns.Add(r("name").ToString())
                        If Regex.IsMatch(r("type").ToString(), "CHAR|CLOB|TEXT|MEMO", RegexOptions.IgnoreCase) Then textColumns.Add(r("name").ToString())
                    End While
                End Using
            End Using
            For Each p As Match In Regex.Matches(text, "\[?(\w+)\]?\s*(?:=|<>)\s*@p(\d+)\b")
                If textColumns.Contains(p.Groups(1).Value) Then found.Add(CInt(p.Groups(2).Value))
            Next
            Dim ins As Match = Regex.Match(text, "^\s*INSERT\s+INTO\s+\S+\s*(?:\(([^)]*)\))?\s*VALUES\s*\((.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If ins.Success Then
                Dim names As List(Of String) = If(ins.Groups(1).Success, ins.Groups(1).Value.Split(","c).Select(Function(x) x.Trim().Trim("["c, "]"c)).ToList(), columns)
                ' The values split at the commas outside quotes and parentheses.
                Dim values As New List(Of String)
                Dim depth As Integer = 0, quoted As Boolean = False, start As Integer = 0
                Dim list As String = ins.Groups(2).Value
                For k As Integer = 0 To list.Length - 1
                    If list(k) = "'"c Then quoted = Not quoted
                    If Not quoted AndAlso list(k) = "("c Then depth += 1
                    If Not quoted AndAlso list(k) = ")"c Then depth -= 1
                    If Not quoted AndAlso depth = 0 AndAlso list(k) = ","c Then values.Add(list.Substring(start, k - start)) : start = k + 1
                Next
                values.Add(list.Substring(start))
                For k As Integer = 0 To Math.Min(names.Count, values.Count) - 1
                    Dim v As Match = Regex.Match(values(k), "^\s*@p(\d+)\s*$")
                    If v.Success AndAlso textColumns.Contains(names(k)) Then found.Add(CInt(v.Groups(1).Value))
                Next
            End If
            Return found
        End Function

        ''' <summary>Rows changed: a statement on a view (AENGE* names) changes its rows through triggers,
        ''' which SQLite leaves out of the statement's own count, so the connection's total tells them.</summary>
        Public Overrides Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = MakeInner()
                Dim before As Long = TotalChanges()
                Dim n As Integer
                Try
                    n = c.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New OleDbException(ex.Message, ex)
                End Try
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
                ' A SQLite error here reaches the caller as SqliteException, not as the
                ' OleDbException that OleDbCommand throws; ExecuteReader below does the same.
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
                ' The DbType of each parameter is not copied here, whereas OleDbCommand.Clone
                ' clones each parameter whole, type included.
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
