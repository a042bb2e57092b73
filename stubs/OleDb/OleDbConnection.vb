' Stand-in for System.Data.OleDb.OleDbConnection (Mono has no OLE DB): the Access database named by the
' connection string's Data Source is opened as an SQLite file through Mono.Data.Sqlite. Provider,
' password and Jet OLEDB options are not needed and are ignored. Text columns (COLLATE NOCASE) compare
' as Jet's do: letter case and trailing spaces are ignored.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection
        Implements ICloneable

        Private mConnectionString As String = ""
        Friend Inner As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(value As String)
                ' Any text is accepted here; OleDbConnection parses the string when it is set and
                ' throws ArgumentException on a malformed one.
                mConnectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return GetOption("Data Source")
            End Get
        End Property

        Public ReadOnly Property Provider As String
            Get
                Return GetOption("Provider")
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' A fixed version is returned even when the connection is closed, unlike
                ' OleDbConnection, which reports the provider's version and throws
                ' InvalidOperationException while closed.
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        Private Function GetOption(ByVal key As String) As String
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = mConnectionString
            Dim v As Object = Nothing
            If b.TryGetValue(key, v) Then Return CStr(v)
            Return ""
        End Function

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String = ResolvePath(DataSource)
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = file
            b.FailIfMissing = True
            b.DefaultTimeout = 30
            Dim c As New SqliteConnection(b.ConnectionString)
            c.Open()
            Inner = c
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Dispose()
                Inner = Nothing
                OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            ' On a closed connection Inner is Nothing, so this fails with NullReferenceException
            ' where OleDbConnection throws InvalidOperationException.
            Return New OleDbTransaction(Me, Inner.BeginTransaction())
        End Function

        Public Shadows Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            ' The isolation level is ignored here, whereas OleDbConnection asks the provider for
            ' the level given.
            Return New OleDbTransaction(Me, Inner.BeginTransaction())
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Return New OleDbConnection(mConnectionString)
        End Function

        ''' <summary>A Windows path as the code computes it (backslashes, drive letter, any letter case)
        ''' made into the path of the file on this machine.</summary>
        Friend Shared Function ResolvePath(ByVal path As String) As String
            Dim p As String = If(path, "").Trim().Replace("\"c, "/"c)
            If p.Length >= 2 AndAlso p(1) = ":"c AndAlso Char.IsLetter(p(0)) Then p = p.Substring(2)
            Do While p.Contains("//")
                p = p.Replace("//", "/")
            Loop
            If p = "" OrElse IO.File.Exists(p) Then Return p
            Dim parts() As String = p.Split("/"c)
            Dim cur As String = If(p.StartsWith("/"), "/", Directory.GetCurrentDirectory())
            For i As Integer = 0 To parts.Length - 1
                Dim part As String = parts(i)
                If part = "" OrElse part = "." Then Continue For
                Dim nextPath As String = IO.Path.Combine(cur, part)
                If Not (IO.File.Exists(nextPath) OrElse Directory.Exists(nextPath)) AndAlso Directory.Exists(cur) Then
                    For Each e As String In Directory.GetFileSystemEntries(cur)
                        If String.Equals(IO.Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase) Then nextPath = e : Exit For
                    Next
                End If
                cur = nextPath
            Next
            Return cur
        End Function

    End Class

    ''' <summary>SQLite's NOCASE (ASCII letters folded to lower case) made to ignore trailing spaces, as
    ''' Jet's text comparison does: "QD1 " = "qd1". Mono.Data.Sqlite finds it by its attribute in the
    ''' loaded assemblies and binds it to each connection it opens.</summary>
    <SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)>
    Friend NotInheritable Class JetTextCollation
        Inherits SqliteFunction

        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Return String.CompareOrdinal(Fold(param1), Fold(param2))
        End Function

        Private Shared Function Fold(ByVal text As String) As String
            Return New String(text.TrimEnd(" "c).Select(Function(c) If(c >= "A"c AndAlso c <= "Z"c, Char.ToLowerInvariant(c), c)).ToArray())
        End Function

    End Class

End Namespace
