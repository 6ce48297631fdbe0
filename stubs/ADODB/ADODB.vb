' Stand-in for the COM libraries ADODB (ActiveX Data Objects), ADOX (catalog) and JRO (Jet
' replication objects), which can't be had here: no COM. They work over the SQLite data store file
' through the Jet engine stand-in (stubs/JetOleDb, linked in), so they take the same Jet SQL and
' Jet connection strings. Only the members the project calls.
Imports System.Data.OleDb

Namespace Global.ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum EditModeEnum
        adEditNone = 0
        adEditInProgress = 1
        adEditAdd = 2
    End Enum

    ''' <summary>An open link to a data store; Execute runs one statement.</summary>
    Public Class Connection
        Private m_Connection As OleDbConnection

        ''' <summary>
        ''' Real ADO raises an error when Open is called on a Connection that is already open. This
        ''' stub has no such check: it opens the new link and replaces the held one with it.
        ''' </summary>
        Public Sub Open(ByVal connectionString As String)
            Dim c As New OleDbConnection(connectionString)
            c.Open()
            m_Connection = c
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                If m_Connection Is Nothing Then Return ObjectStateEnum.adStateClosed
                Return ObjectStateEnum.adStateOpen
            End Get
        End Property

        ''' <summary>Rows for a query (a static cursor over them); a closed Recordset for any other statement.</summary>
        Public Function Execute(ByVal commandText As String) As Recordset
            If m_Connection Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            Dim cmd As New OleDbCommand(commandText, m_Connection)
            Using reader As OleDbDataReader = cmd.ExecuteReader()
                If reader.FieldCount = 0 Then Return New Recordset()
                Dim t As New DataTable()
                t.Load(reader)
                ' Real ADO's Connection.Execute gives back a forward-only, read-only recordset.
                ' This one is a static copy of the rows that can be moved over freely and written
                ' back with AddNew and Update.
                Return New Recordset(m_Connection, commandText, t)
            End Using
        End Function

        Public Sub Close()
            If m_Connection Is Nothing Then Return
            m_Connection.Close()
            m_Connection = Nothing
        End Sub
    End Class

    Public Class Field
        Private ReadOnly m_Set As Recordset
        Private ReadOnly m_Name As String

        Friend Sub New(ByVal rs As Recordset, ByVal name As String)
            m_Set = rs
            m_Name = name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property

        Public Property Value As Object
            Get
                Return m_Set.CurrentRow()(m_Name)
            End Get
            Set(ByVal v As Object)
                m_Set.CurrentRow()(m_Name) = If(v, DBNull.Value)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly m_Set As Recordset

        Friend Sub New(ByVal rs As Recordset)
            m_Set = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Object) As Field
            Get
                Dim cols As DataColumnCollection = m_Set.Table.Columns
                Dim col As DataColumn = If(TypeOf index Is String, cols(CStr(index)), cols(CInt(index)))
                If col Is Nothing Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & index.ToString())
                Return New Field(m_Set, col.ColumnName)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Set.Table.Columns.Count
            End Get
        End Property
    End Class

    ''' <summary>The rows of one query, with a current position; AddNew/Update write back to the query's table.</summary>
    Public Class Recordset
        Private m_Connection As OleDbConnection
        Private m_Source As String
        Friend Table As DataTable
        Private m_Position As Integer
        Private m_State As ObjectStateEnum = ObjectStateEnum.adStateClosed

        Public Sub New()
        End Sub

        Friend Sub New(ByVal connection As OleDbConnection, ByVal source As String, ByVal rows As DataTable)
            m_Connection = connection
            m_Source = source
            Table = rows
            Table.AcceptChanges()
            m_State = ObjectStateEnum.adStateOpen
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return m_State
            End Get
        End Property

        Private Sub CheckOpen()
            If m_State <> ObjectStateEnum.adStateOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        End Sub

        Public ReadOnly Property RecordCount As Integer
            Get
                CheckOpen()
                ' With the forward-only cursor that real ADO's Execute gives, RecordCount is -1.
                ' This stub returns the number of loaded rows instead.
                Return Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                Return m_Position >= Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                CheckOpen()
                Return New Fields(Me)
            End Get
        End Property

        ''' <summary>rs(name) stands for rs.Fields(name).</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Field
            Get
                Return Fields(index)
            End Get
        End Property

        Friend Function CurrentRow() As DataRow
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return Table.Rows(m_Position)
        End Function

        Public Sub MoveFirst()
            CheckOpen()
            m_Position = 0
        End Sub

        Public Sub MoveNext()
            ' Real ADO saves a pending edit or added row by itself when the position moves off it.
            ' This stub only moves the position, so the change stays in the table and is not
            ' written to the data store.
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            m_Position += 1
        End Sub

        Public Sub AddNew()
            CheckOpen()
            Table.Rows.Add(Table.NewRow())
            m_Position = Table.Rows.Count - 1
        End Sub

        ''' <summary>Writes the current row back: an INSERT for a new row, else an UPDATE of the changed fields.</summary>
        Public Sub Update()
            Dim row As DataRow = CurrentRow()
            If row.RowState = DataRowState.Unchanged Then Return
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(m_Source, "\bFROM\s+(\[[^\]]+\]|\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New InvalidOperationException("The recordset cannot be updated.")
            Dim cmd As New OleDbCommand("", m_Connection)
            Dim names As New List(Of String)
            For Each col As DataColumn In Table.Columns
                If row.RowState = DataRowState.Added OrElse Not Object.Equals(row(col, DataRowVersion.Original), row(col)) Then
                    names.Add("[" & col.ColumnName & "]")
                    cmd.Parameters.AddWithValue(col.ColumnName, row(col))
                End If
            Next
            If row.RowState = DataRowState.Added Then
                cmd.CommandText = "INSERT INTO " & m.Groups(1).Value & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.ConvertAll(Function(n) "?")) & ")"
            Else
                Dim keys As New List(Of String)
                For Each col As DataColumn In Table.Columns
                    Dim original As Object = row(col, DataRowVersion.Original)
                    If IsDBNull(original) Then
                        keys.Add("[" & col.ColumnName & "] IS NULL")
                    Else
                        keys.Add("[" & col.ColumnName & "] = ?")
                        cmd.Parameters.AddWithValue(col.ColumnName, original)
                    End If
                Next
                cmd.CommandText = "UPDATE " & m.Groups(1).Value & " SET " & String.Join(", ", names.ConvertAll(Function(n) n & " = ?")) & " WHERE " & String.Join(" AND ", keys)
            End If
            cmd.ExecuteNonQuery()
            row.AcceptChanges()
        End Sub

        ''' <summary>Whether the current row holds changes that Update has not written.</summary>
        Public ReadOnly Property EditMode As EditModeEnum
            Get
                If EOF Then Return EditModeEnum.adEditNone
                Select Case CurrentRow().RowState
                    Case DataRowState.Added : Return EditModeEnum.adEditAdd
                    Case DataRowState.Modified : Return EditModeEnum.adEditInProgress
                    Case Else : Return EditModeEnum.adEditNone
                End Select
            End Get
        End Property

        ''' <summary>Drops the current row's unwritten changes; a row added by AddNew goes.</summary>
        Public Sub CancelUpdate()
            Table.RejectChanges()
            If m_Position > Table.Rows.Count Then m_Position = Table.Rows.Count
        End Sub

        Public Sub Close()
            CheckOpen()
            m_State = ObjectStateEnum.adStateClosed
            Table = Nothing
        End Sub
    End Class

End Namespace

Namespace Global.ADOX

    Public Class Catalog
        ''' <summary>Creates a new, empty data store file at the connection string's Data Source, and returns an open connection to it.</summary>
        Public Function Create(ByVal connectString As String) As Object
            Dim path As String = JetSql.LocalPath(JetSql.DataSourceOf(connectString))
            If IO.File.Exists(path) Then Throw New Runtime.InteropServices.COMException("Database already exists.", -2147217897)
            Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path & ";Version=3")
                c.Open()
                Using cmd As New Mono.Data.Sqlite.SqliteCommand("PRAGMA user_version = 1", c)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Dim objConnection As New ADODB.Connection()
            objConnection.Open(connectString)
            Return objConnection
        End Function
    End Class

End Namespace

Namespace Global.JRO

    Public Class JetEngine
        ''' <summary>Writes a compacted copy of the source data store to the destination (which must not exist yet).</summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal DestConnection As String)
            Dim dest As String = JetSql.LocalPath(JetSql.DataSourceOf(DestConnection))
            If IO.File.Exists(dest) Then Throw New Runtime.InteropServices.COMException("Database already exists.", -2147217897)
            Using c As New OleDbConnection(SourceConnection)
                c.Open()
                Dim cmd As New OleDbCommand("VACUUM INTO ?", c)
                cmd.Parameters.AddWithValue("dest", dest)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
