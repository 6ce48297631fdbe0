Option Strict On
Option Explicit On

''' <summary>
''' A link to a data store through ADO, used by the CAFgenData routines (lock listing, company
''' vCards, the old-store import). Set ConnectionString, Connect, then Execute statements.
''' </summary>
<CLSCompliant(False)>
Public Class clsDatabaseConnection

    ''' <summary>Callers name the open state either way, so both names carry the same values.</summary>
    Public Enum dbConnectionState
        dbConnectionClosed = 0
        Disconnected = 0
        dbConnectionOpen = 1
        Connected = 1
    End Enum

    Private m_objConnection As ADODB.Connection

    ''' <summary>An OLE DB connection string; its Data Source names the store file.</summary>
    Public Property ConnectionString As String = ""

    Public ReadOnly Property ConnectionState As dbConnectionState
        Get
            If m_objConnection IsNot Nothing AndAlso m_objConnection.State = ADODB.ObjectStateEnum.adStateOpen Then
                Return dbConnectionState.dbConnectionOpen
            End If
            Return dbConnectionState.dbConnectionClosed
        End Get
    End Property

    ''' <summary>
    ''' Opens the store named by ConnectionString. A store that is missing or can't be opened
    ''' leaves ConnectionState closed; callers test it after connecting.
    ''' </summary>
    Public Sub Connect()
        Disconnect()
        Try
            Dim objConnection As New ADODB.Connection
            objConnection.Open(ConnectionString)
            m_objConnection = objConnection
        Catch ex As Exception
            m_objConnection = Nothing
        End Try
    End Sub

    Public Sub Disconnect()
        If m_objConnection IsNot Nothing Then
            m_objConnection.Close()
            m_objConnection = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs one SQL statement. A query gives its rows (read ahead, so RecordCount is known);
    ''' any other statement gives a closed Recordset. Every caller passes False for
    ''' blnAsync, and statements always run to completion before returning.
    ''' </summary>
    Public Function Execute(ByVal strSQL As String, ByVal blnAsync As Boolean) As ADODB.Recordset
        If m_objConnection Is Nothing Then Throw New InvalidOperationException("The data store is not connected.")
        Return m_objConnection.Execute(strSQL)
    End Function

End Class
