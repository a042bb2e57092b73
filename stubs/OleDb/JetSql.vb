' Part of the System.Data.OleDb stand-in: turns the Jet SQL that the code sends into SQLite SQL, only
' where the two differ: "DELETE * FROM", IsNull(x), & and text + concatenation, #date# literals, "text" literals,
' Now()/Date(), AUTOINCREMENT/COUNTER columns, @@Identity, a bare table name as the command, and positional "?"
' or "@name" parameters (made @p1, @p2 … in the order they stand).
Imports System.Globalization
Imports System.Text

Namespace System.Data.OleDb

    Friend Module JetSql

        Public Function Translate(ByVal sql As String, ByRef parameterCount As Integer) As String
            Dim s As String = If(sql, "").Trim()
            parameterCount = 0
            If s.EndsWith(";") Then s = s.Substring(0, s.Length - 1)
            If IsBareName(s) Then s = "SELECT * FROM " & s
            Dim o As New StringBuilder(s.Length + 16)
            ' Per open parenthesis: the text to write at its closing one (IsNull).
            Dim closers As New Stack(Of String)
            Dim i As Integer = 0
            Dim n As Integer = s.Length
            While i < n
                Dim c As Char = s(i)
                If c = "'"c Then
                    Dim j As Integer = EndOfQuoted(s, i, "'"c)
                    o.Append(s, i, j - i)
                    i = j
                ElseIf c = """"c Then
                    Dim j As Integer = EndOfQuoted(s, i, """"c)
                    Dim inner As String = s.Substring(i + 1, Math.Max(0, j - i - 2)).Replace("""""", """")
                    o.Append("'").Append(inner.Replace("'", "''")).Append("'")
                    i = j
                ElseIf c = "["c Then
                    Dim j As Integer = s.IndexOf("]"c, i)
                    If j < 0 Then j = n - 1
                    o.Append(s, i, j - i + 1)
                    i = j + 1
                ElseIf c = "#"c AndAlso s.IndexOf("#"c, i + 1) > i Then
                    Dim j As Integer = s.IndexOf("#"c, i + 1)
                    o.Append(DateLiteral(s.Substring(i + 1, j - i - 1)))
                    i = j + 1
                ElseIf c = "?"c Then
                    parameterCount += 1
                    o.Append("@p").Append(parameterCount)
                    i += 1
                ElseIf c = "@"c AndAlso String.Compare(s, i, "@@IDENTITY", 0, 10, StringComparison.OrdinalIgnoreCase) = 0 Then
                    ' The autonumber of the connection's last insert.
                    o.Append("last_insert_rowid()")
                    i += 10
                ElseIf c = "@"c Then
                    Dim j As Integer = i + 1
                    While j < n AndAlso IsWordChar(s(j))
                        j += 1
                    End While
                    parameterCount += 1
                    o.Append("@p").Append(parameterCount)
                    i = j
                ElseIf c = "&"c Then
                    ' Jet's & treats Null as an empty text, so Null & 'x' gives 'x' there, while
                    ' SQLite's || gives NULL when either side is NULL.
                    o.Append("||")
                    i += 1
                ElseIf c = "+"c AndAlso (LastChar(o) = "'"c OrElse (SkipSpaces(s, i + 1) < n AndAlso s(SkipSpaces(s, i + 1)) = "'"c)) Then
                    ' Jet joins texts with +: a text literal on either side makes it a concatenation.
                    o.Append("||")
                    ' Only a quoted literal beside it is checked, so + between two text columns
                    ' goes on as SQLite addition, whereas Jet joins two texts with + too.
                    i += 1
                ElseIf c = "("c Then
                    closers.Push(")")
                    o.Append(c)
                    i += 1
                ElseIf c = ")"c Then
                    o.Append(If(closers.Count > 0, closers.Pop(), ")"))
                    i += 1
                ElseIf IsWordChar(c) AndAlso (i = 0 OrElse Not IsWordChar(s(i - 1))) Then
                    Dim j As Integer = i
                    While j < n AndAlso IsWordChar(s(j))
                        j += 1
                    End While
                    Dim word As String = s.Substring(i, j - i)
                    Dim k As Integer = SkipSpaces(s, j)
                    Select Case word.ToUpperInvariant()
                        Case "DELETE"
                            o.Append(word)
                            If k < n AndAlso s(k) = "*"c Then j = k + 1
                        Case "NOW"
                            o.Append("datetime('now','localtime')")
                            If k + 1 < n AndAlso s(k) = "("c AndAlso s(SkipSpaces(s, k + 1)) = ")"c Then j = SkipSpaces(s, k + 1) + 1
                        Case "DATE"
                            If k + 1 < n AndAlso s(k) = "("c AndAlso s(SkipSpaces(s, k + 1)) = ")"c Then
                                o.Append("date('now','localtime')")
                                j = SkipSpaces(s, k + 1) + 1
                            Else
                                o.Append(word)
                            End If
                        Case "ISNULL"
                            If k < n AndAlso s(k) = "("c Then
                                ' Jet's IsNull gives -1 for true, as Jet's True is -1; the (x IS
                                ' NULL) written here gives 1 in SQLite, so only its truth matches.
                                o.Append("(")
                                closers.Push(" IS NULL)")
                                j = k + 1
                            Else
                                o.Append(word)
                            End If
                        Case "AUTOINCREMENT", "COUNTER"
                            ' A Jet COUNTER or AUTOINCREMENT column is not the primary key by
                            ' itself; here it always becomes the table's INTEGER PRIMARY KEY.
                            o.Append("INTEGER PRIMARY KEY AUTOINCREMENT")
                        Case Else
                            o.Append(word)
                    End Select
                    i = j
                Else
                    o.Append(c)
                    i += 1
                End If
            End While
            Return o.ToString()
        End Function

        Private Function IsWordChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c
        End Function

        Private Function LastChar(ByVal o As StringBuilder) As Char
            For k As Integer = o.Length - 1 To 0 Step -1
                If Not Char.IsWhiteSpace(o(k)) Then Return o(k)
            Next
            Return " "c
        End Function

        Private Function SkipSpaces(ByVal s As String, ByVal i As Integer) As Integer
            While i < s.Length AndAlso Char.IsWhiteSpace(s(i))
                i += 1
            End While
            Return Math.Min(i, s.Length)
        End Function

        ''' <summary>Index just past the literal that starts at i (a doubled quote stays inside it).</summary>
        Private Function EndOfQuoted(ByVal s As String, ByVal i As Integer, ByVal q As Char) As Integer
            Dim j As Integer = i + 1
            While j < s.Length
                If s(j) = q Then
                    If j + 1 < s.Length AndAlso s(j + 1) = q Then
                        j += 2
                        Continue While
                    End If
                    Return j + 1
                End If
                j += 1
            End While
            Return s.Length
        End Function

        ''' <summary>A table or query name alone, which Jet runs as its rows.</summary>
        Private Function IsBareName(ByVal s As String) As Boolean
            If s.StartsWith("[") AndAlso s.EndsWith("]") AndAlso s.IndexOf("]"c) = s.Length - 1 Then Return True
            If s = "" Then Return False
            For Each c As Char In s
                If Not IsWordChar(c) Then Return False
            Next
            Select Case s.ToUpperInvariant()
                Case "COMMIT", "ROLLBACK", "VACUUM", "BEGIN", "END"
                    Return False
            End Select
            Return True
        End Function

        ''' <summary>#m/d/y h:m:s# as Jet reads it (month first), written as SQLite stores dates.</summary>
        Private Function DateLiteral(ByVal text As String) As String
            Dim d As DateTime = DateTime.Parse(text.Trim(), CultureInfo.InvariantCulture)
            If Not text.Contains("/") AndAlso Not text.Contains("-") Then d = New DateTime(1899, 12, 30) + d.TimeOfDay
            Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function

    End Module

End Namespace
