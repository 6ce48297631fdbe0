' Stand-in for the Jet OLE DB provider behind System.Data.OleDb, which can't be had here: Mono's
' System.Data.OleDb is not implemented. Same type names, over one SQLite file (Mono.Data.Sqlite).
' Linked as source into each project that uses System.Data.OleDb; only the members called.
' Types are Friend; a project whose public members expose them (CAFProjectStore) defines JET_OLEDB_PUBLIC.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
#If JET_OLEDB_PUBLIC Then

    Public Class OleDbConnection
#Else

    Friend Class OleDbConnection
#End If
        Inherits DbConnection

        Private m_ConnectionString As String = ""
        Private m_Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            m_ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>The file named by "Data Source=" (the only part of a Jet connection string that counts here).</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return JetSql.DataSourceOf(m_ConnectionString)
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If m_Sqlite Is Nothing Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If m_Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return m_Sqlite
            End Get
        End Property

        Public Overrides Sub Open()
            If m_Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim path As String = JetSql.LocalPath(DataSource)
            If path = "" OrElse Not IO.File.Exists(path) Then
                Throw New OleDbException("Could not find file '" & DataSource & "'.", E_FAIL, Nothing)
            End If
            Dim c As New SqliteConnection("Data Source=" & path & ";Version=3;Default Timeout=5")
            Try
                c.Open()
                ' As Jet does on opening, check the file is a data store of this engine.
                Using check As New SqliteCommand("PRAGMA schema_version", c)
                    check.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                c.Dispose()
                Throw New OleDbException("Unrecognized database format '" & DataSource & "'.", E_FAIL, ex)
            End Try
            m_Sqlite = c
        End Sub

        Public Overrides Sub Close()
            If m_Sqlite Is Nothing Then Return
            m_Sqlite.Close()
            m_Sqlite.Dispose()
            m_Sqlite = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, Sqlite.BeginTransaction())
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class
#If JET_OLEDB_PUBLIC Then

    Public Class OleDbTransaction
#Else

    Friend Class OleDbTransaction
#End If
        Inherits DbTransaction

        Private ReadOnly m_Connection As OleDbConnection
        Private m_Sqlite As SqliteTransaction

        Friend Sub New(ByVal connection As OleDbConnection, ByVal tx As SqliteTransaction)
            m_Connection = connection
            m_Sqlite = tx
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                If m_Sqlite Is Nothing Then Return Nothing
                Return m_Connection
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.ReadCommitted
            End Get
        End Property

        Public Overrides Sub Commit()
            If m_Sqlite Is Nothing Then Throw New InvalidOperationException("This transaction has completed.")
            Try
                m_Sqlite.Commit()
            Catch ex As SqliteException
                Throw JetSql.Translate(ex)
            Finally
                m_Sqlite = Nothing
            End Try
        End Sub

        Public Overrides Sub Rollback()
            If m_Sqlite Is Nothing Then Throw New InvalidOperationException("This transaction has completed.")
            Try
                m_Sqlite.Rollback()
            Finally
                m_Sqlite = Nothing
            End Try
        End Sub
    End Class

    ''' <summary>Error raised by the engine; ErrorCode carries the HRESULT the Jet provider gives.</summary>
#If JET_OLEDB_PUBLIC Then
    <Serializable()> Public Class OleDbException
#Else
    <Serializable()> Friend Class OleDbException
#End If
        Inherits Runtime.InteropServices.ExternalException

        Public Sub New(ByVal message As String, ByVal errorCode As Integer, ByVal inner As Exception)
            MyBase.New(message, inner)
            HResult = errorCode
        End Sub
    End Class

End Namespace
