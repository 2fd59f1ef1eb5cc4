' Stand-in for SQL Server Compact (System.Data.SqlServerCe), working over SQLite through Mono.Data.Sqlite.
' The T-SQL the program sends, rewritten for SQLite, and SQLite's key violations in SQL Server's words.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Friend Module TSqlToSqlite

        Private Const UserTables As String = "(SELECT name AS TABLE_NAME, name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%')"

        ' Rewrites applied outside string literals, in this order.
        Private ReadOnly Rewrites As String(,) = {
            {"\bLEN\s*\(", "LENGTH("},
            {"\bISNULL\s*\(", "IFNULL("},
            {"\bGETDATE\s*\(\s*\)", "datetime('now','localtime')"},
            {"\bINFORMATION_SCHEMA\s*\.\s*TABLES\b", UserTables},
            {"\bsys\s*\.\s*tables\b", UserTables},
            {"\b\w+\.dbo\.(\w+)", "$1"},
            {"\bdbo\.(\w+)", "$1"}}

        ''' <summary>
        ''' SQLite text for a T-SQL statement: SELECT TOP n becomes LIMIT n, LEN/ISNULL/GETDATE() their SQLite
        ''' equals, + beside a string literal becomes ||, N'..' becomes '..', the table catalogues
        ''' (INFORMATION_SCHEMA.TABLES, sys.tables) read sqlite_master, and db.dbo.T names the table T of this
        ''' database. [Bracketed] names, CAST(x AS nvarchar) and INSERT INTO T SELECT * FROM U run as they are.
        ''' </summary>
        Public Function Translate(ByVal sql As String) As String
            ' Split into code (even indexes) and string literals (odd indexes, quotes included).
            Dim parts As New List(Of String)
            Dim i As Integer = 0
            Dim start As Integer = 0
            While i < sql.Length
                If sql(i) = "'"c Then
                    parts.Add(sql.Substring(start, i - start))
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then j += 1 Else Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j, sql.Length - 1)
                    parts.Add(sql.Substring(i, j - i + 1))
                    i = j + 1
                    start = i
                Else
                    i += 1
                End If
            End While
            parts.Add(sql.Substring(start))

            Dim limit As String = Nothing
            For k As Integer = 0 To parts.Count - 1 Step 2
                Dim code As String = parts(k)
                If k = 0 Then
                    Dim top As Match = Regex.Match(code, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+)\s*\)?", RegexOptions.IgnoreCase)
                    If top.Success Then
                        limit = top.Groups(2).Value
                        code = "SELECT " & top.Groups(1).Value & code.Substring(top.Length)
                    End If
                End If
                For r As Integer = 0 To Rewrites.GetUpperBound(0)
                    code = Regex.Replace(code, Rewrites(r, 0), Rewrites(r, 1), RegexOptions.IgnoreCase)
                Next
                If k > 0 Then code = Regex.Replace(code, "^(\s*)\+", "$1||")
                If k < parts.Count - 1 Then
                    code = Regex.Replace(code, "\+(\s*)$", "||$1")
                    code = Regex.Replace(code, "(?<![\w@#$])N$", "", RegexOptions.IgnoreCase)
                End If
                parts(k) = code
            Next

            Dim result As String = QualifyOrderBy(String.Concat(parts))
            If limit IsNot Nothing Then
                result = result.TrimEnd()
                If result.EndsWith(";") Then result = result.Substring(0, result.Length - 1)
                result &= " LIMIT " & limit
            End If
            Return result
        End Function

        ''' <summary>
        ''' SQL Server looks an ORDER BY name up in the select list first, so "Select S.Name, C.Name as X ... Order
        ''' By Name" sorts by S.Name, where SQLite finds Name ambiguous. A bare name in the last ORDER BY that the
        ''' select list has only as table.name (without an alias) gets that table.
        ''' </summary>
        Private Function QualifyOrderBy(ByVal sql As String) As String
            Dim orderBy As Match = Regex.Match(sql, "^(.*\bORDER\s+BY\s+)([^()']+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim selectList As Match = Regex.Match(sql, "^\s*SELECT\s+(.*?)\s+FROM\b", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not orderBy.Success OrElse Not selectList.Success Then Return sql
            Dim terms As String() = orderBy.Groups(2).Value.Split(","c)
            For t As Integer = 0 To terms.Length - 1
                Dim term As Match = Regex.Match(terms(t), "^(\s*)\[?(\w+)\]?(\s*(ASC|DESC)?\s*)$", RegexOptions.IgnoreCase)
                If Not term.Success Then Continue For
                Dim item As Match = Regex.Match(selectList.Groups(1).Value, "(?<![\w.])(\w+)\.\[?" & term.Groups(2).Value & "\]?\s*(,|$)", RegexOptions.IgnoreCase)
                If item.Success Then terms(t) = term.Groups(1).Value & item.Groups(1).Value & "." & term.Groups(2).Value & term.Groups(3).Value
            Next
            Return orderBy.Groups(1).Value & String.Join(",", terms)
        End Function

        ''' <summary>
        ''' The exception the program sees: a duplicate key comes back as "Violation of PRIMARY KEY constraint
        ''' ..." when the columns are the table's primary key, else "Violation of UNIQUE KEY constraint ...";
        ''' anything else keeps SQLite's message.
        ''' </summary>
        Public Function ToSqlCeException(ByVal ex As SqliteException, ByVal connection As SqliteConnection) As SqlCeException
            Dim failed As Match = Regex.Match(ex.Message, "UNIQUE constraint failed: (\w+)\.(\w+)((?:, \w+\.\w+)*)")
            If Not failed.Success Then Return New SqlCeException(ex.Message, ex)

            Dim table As String = failed.Groups(1).Value
            Dim columns As New List(Of String)
            For Each column As Match In Regex.Matches(failed.Value.Substring(failed.Value.IndexOf(":"c) + 1), "\w+\.(\w+)")
                columns.Add(column.Groups(1).Value.ToUpperInvariant())
            Next
            Dim keyColumns As New List(Of String)
            Using info As New SqliteCommand("PRAGMA table_info([" & table & "])", connection), reader As SqliteDataReader = info.ExecuteReader()
                While reader.Read()
                    If Convert.ToInt32(reader("pk")) > 0 Then keyColumns.Add(reader("name").ToString().ToUpperInvariant())
                End While
            End Using
            columns.Sort()
            keyColumns.Sort()
            If String.Join(",", columns) = String.Join(",", keyColumns) Then
                Return New SqlCeException("Violation of PRIMARY KEY constraint 'PK_" & table & "'. Cannot insert duplicate key in object '" & table & "'.", ex)
            End If
            Return New SqlCeException("Violation of UNIQUE KEY constraint 'UQ_" & table & "'. Cannot insert duplicate key in object '" & table & "'.", ex)
        End Function

    End Module

End Namespace
