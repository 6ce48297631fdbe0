' Stand-in for the Jet database engine behind System.Data.OleDb, which can't be had here: runs the
' Jet SQL the project sends on a SQLite file. Translates what SQLite lacks: "double-quoted" string
' literals, [Table.Column] names, Jet type names, CREATE TABLE without columns, ALTER TABLE ... ADD
' (with a key), ALTER COLUMN, ADD CONSTRAINT primary/foreign key (kept as indexes), CREATE PROC and
' stored procedures (kept in a table of their own), and Jet's error codes.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module JetSql

        Friend Const E_FAIL As Integer = -2147467259
        Friend Const DB_E_NOTABLE As Integer = -2147217865
        Friend Const DB_E_ERRORSINCOMMAND As Integer = -2147217900

        Private Const NO_COLUMNS As String = "__JetNoColumns"
        Private Const PROCEDURES As String = "__JetProcedures"
        Private Const REBUILD As String = "__JetRebuild"
        Private Const NAME As String = "(\[[^\]]+\]|`[^`]+`|[A-Za-z_]\w*)"
        Private Const KEY As String = "(?:\s+CONSTRAINT\s+" & NAME & "\s+PRIMARY\s+KEY)?"
        Private Const OPTS As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        ''' <summary>The value of "Data Source=" in an OLE DB connection string.</summary>
        Friend Function DataSourceOf(ByVal connectionString As String) As String
            ' As in OLE DB, the last Data Source named wins.
            DataSourceOf = ""
            For Each part As String In connectionString.Split(";"c)
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 AndAlso part.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    DataSourceOf = part.Substring(i + 1).Trim().Trim(""""c, "'"c)
                End If
            Next
        End Function

        ''' <summary>A Windows-style path as this machine writes it (the engine opens files itself).</summary>
        Friend Function LocalPath(ByVal path As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then Return path.Replace("\"c, "/"c)
            Return path
        End Function

        ''' <summary>
        ''' The code is chosen from SQLite's message text, and the message keeps SQLite's wording
        ''' rather than Jet's. Code that matches Jet's message text or native error numbers will not
        ''' match here.
        ''' </summary>
        Friend Function Translate(ByVal ex As SqliteException) As OleDbException
            Dim msg As String = ex.Message.Replace("SQLite error", "").Trim()
            Dim code As Integer = DB_E_ERRORSINCOMMAND
            If msg.Contains("no such table") Then
                code = DB_E_NOTABLE
            ElseIf msg.Contains("constraint") OrElse msg.Contains("locked") OrElse msg.Contains("busy") OrElse msg.Contains("not a database") Then
                code = E_FAIL
            End If
            Return New OleDbException(msg, code, ex)
        End Function

        ''' <summary>Applies f to the parts of sql outside quotes, [brackets] and `backticks`.</summary>
        Private Function MapOutside(ByVal sql As String, ByVal f As Func(Of String, String)) As String
            Dim sb As New StringBuilder()
            Dim plain As New StringBuilder()
            Dim i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                Dim close As Char = If(ch = "["c, "]"c, ch)
                If ch = "'"c OrElse ch = """"c OrElse ch = "["c OrElse ch = "`"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = close Then
                            If close <> "]"c AndAlso close <> "`"c AndAlso j + 1 < sql.Length AndAlso sql(j + 1) = close Then
                                j += 1
                            Else
                                Exit While
                            End If
                        End If
                        j += 1
                    End While
                    sb.Append(f(plain.ToString())) : plain.Clear()
                    sb.Append(sql, i, Math.Min(j + 1, sql.Length) - i)
                    i = j + 1
                Else
                    plain.Append(ch)
                    i += 1
                End If
            End While
            sb.Append(f(plain.ToString()))
            Return sb.ToString()
        End Function

        ''' <summary>Jet "string" literals become 'string' ones; [Table.Column] becomes [Table].[Column].</summary>
        Friend Function Normalize(ByVal sql As String) As String
            Dim sb As New StringBuilder()
            Dim i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                If ch = """"c OrElse ch = "'"c Then
                    Dim text As New StringBuilder()
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = ch Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = ch Then
                                text.Append(ch) : j += 2 : Continue While
                            End If
                            Exit While
                        End If
                        text.Append(sql(j)) : j += 1
                    End While
                    sb.Append("'"c).Append(text.ToString().Replace("'", "''")).Append("'"c)
                    i = j + 1
                ElseIf ch = "["c Then
                    Dim j As Integer = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    sb.Append("[").Append(sql.Substring(i + 1, j - i - 1).Replace(".", "].[")).Append("]")
                    i = j + 1
                Else
                    sb.Append(ch) : i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        Private Function Unquote(ByVal name As String) As String
            Return name.Trim().Trim("["c, "]"c, "`"c)
        End Function

        Private Function Bracketed(ByVal name As String) As String
            Return "[" & Unquote(name) & "]"
        End Function

        ''' <summary>Jet type names as the SQLite driver reads them back (text, byte, date, long...).</summary>
        Private Function MapTypes(ByVal ddl As String) As String
            ' A size after the type name is dropped, so TEXT(50) accepts text of any length here,
            ' while Jet rejects longer text. Type names outside the list, such as COUNTER, DOUBLE
            ' or CURRENCY, pass through unchanged, so COUNTER gets no autonumbering as it would in
            ' Jet.
            Return MapOutside(ddl, Function(s) Regex.Replace(s, "\b(string|text|memo|varchar|char|longtext|byte|datetime|date|integer|int|long|bit|yesno)\b(\s*\(\s*\d+\s*\))?",
                Function(m)
                    Select Case m.Groups(1).Value.ToLowerInvariant()
                        Case "byte" : Return "TINYINT"
                        Case "date", "datetime" : Return "DATETIME"
                        Case "int", "integer", "long" : Return "INT"
                        Case "bit", "yesno" : Return "BIT"
                        Case Else : Return "TEXT"
                    End Select
                End Function, RegexOptions.IgnoreCase))
        End Function

        Private Function Exec(ByVal conn As OleDbConnection, ByVal sql As String, ByVal ParamArray values As Object()) As Integer
            Using c As New SqliteCommand(sql, conn.Sqlite)
                For Each v As Object In values
                    c.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Private Function Query(ByVal conn As OleDbConnection, ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
            Using c As New SqliteCommand(sql, conn.Sqlite)
                For Each v As Object In values
                    c.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                Dim t As New DataTable()
                Using r As SqliteDataReader = c.ExecuteReader()
                    t.Load(r)
                End Using
                Return t
            End Using
        End Function

        Private Function Columns(ByVal conn As OleDbConnection, ByVal table As String) As DataTable
            Dim t As DataTable = Query(conn, "PRAGMA table_info(" & Bracketed(table) & ")")
            If t.Rows.Count = 0 Then Throw New OleDbException("Cannot find table '" & Unquote(table) & "'.", DB_E_NOTABLE, Nothing)
            Return t
        End Function

        Private Sub AddIndex(ByVal conn As OleDbConnection, ByVal indexName As String, ByVal table As String, ByVal cols As String, ByVal unique As Boolean, ByVal exists As String)
            Columns(conn, table)
            If Query(conn, "SELECT name FROM sqlite_master WHERE type='index' AND name=?", indexName).Rows.Count > 0 Then
                Throw New OleDbException(exists, DB_E_ERRORSINCOMMAND, Nothing)
            End If
            Exec(conn, "CREATE " & If(unique, "UNIQUE ", "") & "INDEX [" & indexName & "] ON " & Bracketed(table) & " (" & cols & ")")
        End Sub

        Private Sub AddPrimaryKey(ByVal conn As OleDbConnection, ByVal table As String, ByVal cols As String)
            ' The key is only a unique index, and SQLite lets such an index hold NULLs. Key
            ' columns therefore accept NULL, even more than once, which Jet forbids for a primary
            ' key.
            AddIndex(conn, "pk_" & Unquote(table), table, cols, True, "Table '" & Unquote(table) & "' already has a primary key.")
        End Sub

        ''' <summary>ALTER COLUMN: SQLite keeps any value in any column, so only a change of type
        ''' (which decides the .NET type read back) needs the table rebuilt.</summary>
        Private Sub AlterColumn(ByVal conn As OleDbConnection, ByVal table As String, ByVal column As String, ByVal newType As String)
            Dim cols As DataTable = Columns(conn, table)
            Dim defs As New List(Of String)
            Dim found As Boolean = False
            For Each r As DataRow In cols.Rows
                Dim type As String = CStr(r("type"))
                If String.Equals(CStr(r("name")), Unquote(column), StringComparison.OrdinalIgnoreCase) Then
                    found = True
                    If String.Equals(type, newType, StringComparison.OrdinalIgnoreCase) Then Return
                    type = newType
                End If
                defs.Add("[" & CStr(r("name")) & "] " & type & If(IsDBNull(r("dflt_value")), "", " DEFAULT " & CStr(r("dflt_value"))))
            Next
            If Not found Then Throw New OleDbException("Field '" & Unquote(column) & "' does not exist.", DB_E_ERRORSINCOMMAND, Nothing)
            Dim indexes As DataTable = Query(conn, "SELECT sql FROM sqlite_master WHERE type='index' AND tbl_name=? AND sql IS NOT NULL", Unquote(table))
            ' The rebuilt table keeps only each column's type and default. NOT NULL and any key
            ' written in the table's own definition are lost, and only indexes with stored SQL are
            ' recreated, whereas Jet keeps the other columns' constraints.
            Exec(conn, "CREATE TABLE [" & REBUILD & "] (" & String.Join(", ", defs) & ")")
            Exec(conn, "INSERT INTO [" & REBUILD & "] SELECT * FROM " & Bracketed(table))
            Exec(conn, "DROP TABLE " & Bracketed(table))
            Exec(conn, "ALTER TABLE [" & REBUILD & "] RENAME TO " & Bracketed(table))
            For Each r As DataRow In indexes.Rows
                Exec(conn, CStr(r("sql")))
            Next
        End Sub

        ''' <summary>Runs the Jet data-definition statements SQLite lacks. False when sql is not one of them.</summary>
        Friend Function RunDefinition(ByVal conn As OleDbConnection, ByVal cmd As OleDbCommand, ByRef count As Integer) As Boolean
            count = 0
            If cmd.CommandType = CommandType.StoredProcedure Then Return False
            Dim sql As String = Normalize(cmd.CommandText).Trim().TrimEnd(";"c).Trim()
            Dim m As Match

            m = Regex.Match(sql, "^CREATE\s+TABLE\s+" & NAME & "\s*$", OPTS)
            If m.Success Then
                ' The placeholder column shows in SELECT * and in the table's schema until an ADD
                ' drops it.
                Exec(conn, "CREATE TABLE " & Bracketed(m.Groups(1).Value) & " ([" & NO_COLUMNS & "] INT)")
                Return True
            End If
            m = Regex.Match(sql, "^CREATE\s+TABLE\s+" & NAME & "\s*\((.*)\)$", OPTS)
            If m.Success Then
                Exec(conn, "CREATE TABLE " & Bracketed(m.Groups(1).Value) & " (" & MapTypes(m.Groups(2).Value) & ")")
                Return True
            End If
            m = Regex.Match(sql, "^ALTER\s+TABLE\s+" & NAME & "\s+ADD\s+CONSTRAINT\s+" & NAME & "\s+PRIMARY\s+KEY\s*\((.*)\)$", OPTS)
            If m.Success Then
                AddPrimaryKey(conn, m.Groups(1).Value, m.Groups(3).Value)
                Return True
            End If
            ' The REFERENCES clause is discarded, so no referential integrity is enforced. Child
            ' rows with no parent are accepted, and parent rows can be deleted, both of which Jet
            ' refuses.
            m = Regex.Match(sql, "^ALTER\s+TABLE\s+" & NAME & "\s+ADD\s+CONSTRAINT\s+" & NAME & "\s+FOREIGN\s+KEY\s*\(([^)]*)\)\s*REFERENCES\s+.*$", OPTS)
            If m.Success Then
                ' SQLite cannot add a foreign key to a table; the constraint is kept as an index by its name.
                AddIndex(conn, "fk_" & Unquote(m.Groups(1).Value) & "_" & Unquote(m.Groups(2).Value), m.Groups(1).Value, m.Groups(3).Value, False,
                         "Relationship '" & Unquote(m.Groups(2).Value) & "' already exists.")
                Return True
            End If
            m = Regex.Match(sql, "^ALTER\s+TABLE\s+" & NAME & "\s+ADD\s+(?:COLUMN\s+)?(?!CONSTRAINT\b)" & NAME & "\s+(.*?)" & KEY & "$", OPTS)
            If m.Success Then
                Dim table As String = m.Groups(1).Value
                Exec(conn, "ALTER TABLE " & Bracketed(table) & " ADD COLUMN " & Bracketed(m.Groups(2).Value) & " " & MapTypes(m.Groups(3).Value))
                If m.Groups(4).Success Then AddPrimaryKey(conn, table, Bracketed(m.Groups(2).Value))
                For Each r As DataRow In Columns(conn, table).Rows
                    If CStr(r("name")) = NO_COLUMNS Then Exec(conn, "ALTER TABLE " & Bracketed(table) & " DROP COLUMN [" & NO_COLUMNS & "]")
                Next
                Return True
            End If
            m = Regex.Match(sql, "^ALTER\s+TABLE\s+" & NAME & "\s+ALTER\s+(?:COLUMN\s+)?" & NAME & "\s+(.*?)" & KEY & "$", OPTS)
            If m.Success Then
                Dim table As String = m.Groups(1).Value
                AlterColumn(conn, table, m.Groups(2).Value, MapTypes(m.Groups(3).Value).Trim())
                If m.Groups(4).Success Then AddPrimaryKey(conn, table, Bracketed(m.Groups(2).Value))
                Return True
            End If
            m = Regex.Match(sql, "^CREATE\s+PROC(?:EDURE)?\s+" & NAME & "\s*(?:\((.*?)\))?\s+AS\s+(.*)$", OPTS)
            If m.Success Then
                Exec(conn, "CREATE TABLE IF NOT EXISTS [" & PROCEDURES & "] (Name TEXT PRIMARY KEY COLLATE NOCASE, Params TEXT, Body TEXT)")
                If Query(conn, "SELECT Name FROM [" & PROCEDURES & "] WHERE Name=?", Unquote(m.Groups(1).Value)).Rows.Count > 0 Then
                    Throw New OleDbException("Object '" & Unquote(m.Groups(1).Value) & "' already exists.", DB_E_ERRORSINCOMMAND, Nothing)
                End If
                Exec(conn, "INSERT INTO [" & PROCEDURES & "] (Name, Params, Body) VALUES (?, ?, ?)", Unquote(m.Groups(1).Value), m.Groups(2).Value, m.Groups(3).Value)
                Return True
            End If
            Return False
        End Function

        ''' <summary>The value bound for an OleDb parameter, converted as the Jet provider converts it.</summary>
        Private Function ValueOf(ByVal p As OleDbParameter) As Object
            Dim v As Object = p.Value
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            Select Case p.OleDbType
                Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp
                    Dim d As DateTime
                    If TypeOf v Is String AndAlso DateTime.TryParse(CStr(v), d) Then Return d
                Case OleDbType.Integer, OleDbType.TinyInt, OleDbType.UnsignedTinyInt, OleDbType.SmallInt, OleDbType.BigInt
                    If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            End Select
            If TypeOf v Is Guid Then Return v.ToString()
            If TypeOf v Is IConvertible OrElse TypeOf v Is Byte() Then Return v
            Return v.ToString()
        End Function

        ''' <summary>The SQLite command for a Jet command (text, or a stored procedure by name).</summary>
        Friend Function Prepare(ByVal conn As OleDbConnection, ByVal cmd As OleDbCommand) As SqliteCommand
            Dim c As New SqliteCommand("", conn.Sqlite)
            If cmd.CommandType = CommandType.StoredProcedure Then
                Dim procName As String = Unquote(cmd.CommandText)
                Dim t As DataTable = Nothing
                If Query(conn, "SELECT name FROM sqlite_master WHERE type='table' AND name=?", PROCEDURES).Rows.Count > 0 Then
                    t = Query(conn, "SELECT Params, Body FROM [" & PROCEDURES & "] WHERE Name=?", procName)
                End If
                If t Is Nothing OrElse t.Rows.Count = 0 Then
                    Throw New OleDbException("Cannot find the input table or query '" & procName & "'.", DB_E_NOTABLE, Nothing)
                End If
                Dim body As String = Normalize(CStr(t.Rows(0)("Body")))
                Dim paramDefs As String = CStr(t.Rows(0)("Params"))
                Dim n As Integer = 0
                If paramDefs.Trim() <> "" Then
                    For Each def As String In paramDefs.Split(","c)
                        Dim pname As String = Unquote(def.Trim().Split(" "c)(0))
                        Dim tag As String = "@p" & n
                        body = MapOutside(body, Function(s) Regex.Replace(s, "\b" & Regex.Escape(pname) & "\b", tag, RegexOptions.IgnoreCase))
                        ' A parameter the command doesn't supply is bound as NULL. Jet instead
                        ' fails with "No value given for one or more required parameters".
                        c.Parameters.Add(New SqliteParameter(tag, If(n < cmd.Parameters.Count, ValueOf(cmd.Parameters(n)), DBNull.Value)))
                        n += 1
                    Next
                End If
                c.CommandText = body
            Else
                c.CommandText = Normalize(cmd.CommandText)
                For Each p As OleDbParameter In cmd.Parameters
                    c.Parameters.Add(New SqliteParameter() With {.Value = ValueOf(p)})
                Next
            End If
            Return c
        End Function

    End Module

End Namespace
