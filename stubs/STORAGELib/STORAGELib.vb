' Stand-in for the STORAGELib structured-storage COM component (dwStorage, dStorage, dStream), which
' can't be had here: it keeps the same kind of file (a compound file, through the OpenMcdf package).
' Only the members the licence store calls. Every call opens the file, does its work and closes it,
' so several processes can share one file; a write is in the file at once and Commit/Flush have
' nothing left to do. Opening or destroying an element that is not there throws, as the COM call does.
' A stream value is kept as a BSTR: a type word (8), a byte count and the characters as UTF-16,
' so every character comes back exactly as it was put.
Imports System.IO
Imports System.Collections.Generic

Namespace STORAGELib

    Public Class dwStorage
        Public Sub EnableComponent(ByVal key As String)
        End Sub

        Public Function CreateStorageFile(ByVal FileName As String, ByVal Mode As Integer) As dStorage
            Dim path As String = CfbFile.Normalize(FileName)
            Using root = OpenMcdf.RootStorage.Create(path, OpenMcdf.Version.V3, OpenMcdf.StorageModeFlags.None)
            End Using
            Return New CfbStorage(path, New List(Of String))
        End Function

        Public Function OpenStorageFile(ByVal FileName As String, ByVal Mode As Integer) As dStorage
            Dim path As String = CfbFile.Normalize(FileName)
            CfbFile.Run(path, False, Function(root) root)   ' throws when the file is missing or not a compound file
            Return New CfbStorage(path, New List(Of String))
        End Function
    End Class

    Public Interface dStorage
        Function OpenStorage(ByVal StorageName As String, ByVal Flags As Integer) As dStorage
        Function CreateStorage(ByVal lpszStorageName As String, ByVal lAccessMode As Integer) As dStorage
        Function OpenStream(ByVal lpszStreamName As String, ByVal lMode As Integer) As dStream
        Function CreateStream(ByVal lpszStreamName As String, ByVal lMode As Integer) As dStream
        Function Directory(ByVal Index As Integer, ByRef Type As Short) As String
        Sub Commit(ByVal lCommitFlags As Integer)
        Sub DestroyElement(ByVal lpszName As String)
        ReadOnly Property Name() As String
        Sub Finalize()
    End Interface

    Public Interface dStream
        Sub VariantPut(ByVal lSeekPosition As Integer, ByRef pvBuffer As Object)
        Sub VariantGet(ByVal lSeekPosition As Integer, ByRef pvBuffer As Object)
        Sub Flush(ByVal lCommitFlags As Integer)
        Sub Finalize()
    End Interface

    Friend Module CfbFile
        Private Const STGM_CREATE As Integer = &H1000

        Friend Function Normalize(ByVal fileName As String) As String
            If Path.DirectorySeparatorChar = "/"c Then Return fileName.Replace("\"c, "/"c)
            Return fileName
        End Function

        ' Opens the file alone (another process waits a moment for it), walks to the storage named by
        ' names, runs work on it and closes the file.
        Friend Function Run(Of T)(ByVal file As String, ByVal write As Boolean, ByVal work As Func(Of OpenMcdf.Storage, T), Optional ByVal names As List(Of String) = Nothing) As T
            Dim fs As FileStream = Nothing
            For attempt As Integer = 1 To 50
                Try
                    fs = New FileStream(file, FileMode.Open, If(write, FileAccess.ReadWrite, FileAccess.Read), FileShare.Read)
                    Exit For
                Catch ex As IOException When attempt < 50 AndAlso TypeOf ex IsNot FileNotFoundException AndAlso TypeOf ex IsNot DirectoryNotFoundException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Using root = OpenMcdf.RootStorage.Open(fs, OpenMcdf.StorageModeFlags.None)
                Dim stg As OpenMcdf.Storage = root
                If names IsNot Nothing Then
                    For Each n As String In names
                        stg = stg.OpenStorage(n)
                    Next
                End If
                Dim result As T = work(stg)
                If write Then root.Flush(False)
                Return result
            End Using
        End Function

        Friend Function Creates(ByVal mode As Integer) As Boolean
            Return (mode And STGM_CREATE) <> 0
        End Function
    End Module

    Friend Class CfbStorage
        Implements dStorage

        Private ReadOnly m_file As String
        Private ReadOnly m_names As List(Of String)

        Friend Sub New(ByVal file As String, ByVal names As List(Of String))
            m_file = file
            m_names = names
        End Sub

        Private Function Child(ByVal name As String) As List(Of String)
            Dim l As New List(Of String)(m_names)
            l.Add(name)
            Return l
        End Function

        Public Function OpenStorage(ByVal StorageName As String, ByVal Flags As Integer) As dStorage Implements dStorage.OpenStorage
            CfbFile.Run(m_file, False, Function(s) s.OpenStorage(StorageName), m_names)
            Return New CfbStorage(m_file, Child(StorageName))
        End Function

        Public Function CreateStorage(ByVal lpszStorageName As String, ByVal lAccessMode As Integer) As dStorage Implements dStorage.CreateStorage
            CfbFile.Run(m_file, True, Function(s)
                                          If s.ContainsEntry(lpszStorageName) Then
                                              If Not CfbFile.Creates(lAccessMode) Then Throw New IOException("The element already exists: " & lpszStorageName)
                                              s.Delete(lpszStorageName)
                                          End If
                                          Return s.CreateStorage(lpszStorageName)
                                      End Function, m_names)
            Return New CfbStorage(m_file, Child(lpszStorageName))
        End Function

        ''' <summary>
        ''' lMode is not checked here. This call only proves that the stream exists, and every later
        ''' VariantPut reopens the file for writing, so a stream opened for reading can still be
        ''' written. A structured-storage stream opened read-only refuses writes.
        ''' </summary>
        Public Function OpenStream(ByVal lpszStreamName As String, ByVal lMode As Integer) As dStream Implements dStorage.OpenStream
            CfbFile.Run(m_file, False, Function(s)
                                           s.OpenStream(lpszStreamName).Dispose()
                                           Return True
                                       End Function, m_names)
            Return New CfbStreamItem(m_file, m_names, lpszStreamName)
        End Function

        Public Function CreateStream(ByVal lpszStreamName As String, ByVal lMode As Integer) As dStream Implements dStorage.CreateStream
            CfbFile.Run(m_file, True, Function(s)
                                          If s.ContainsEntry(lpszStreamName) Then
                                              If Not CfbFile.Creates(lMode) Then Throw New IOException("The element already exists: " & lpszStreamName)
                                              s.Delete(lpszStreamName)
                                          End If
                                          s.CreateStream(lpszStreamName).Dispose()
                                          Return True
                                      End Function, m_names)
            Return New CfbStreamItem(m_file, m_names, lpszStreamName)
        End Function

        ' The Index-th element: its name, and Type 1 for a storage, 2 for a stream, 0 past the end.
        Public Function Directory(ByVal Index As Integer, ByRef Type As Short) As String Implements dStorage.Directory
            Dim entries As List(Of OpenMcdf.EntryInfo) = CfbFile.Run(m_file, False, Function(s) New List(Of OpenMcdf.EntryInfo)(s.EnumerateEntries()), m_names)
            If Index < 0 OrElse Index >= entries.Count Then
                Type = 0
                Return ""
            End If
            Type = If(entries(Index).Type = OpenMcdf.EntryType.Storage, CShort(1), CShort(2))
            Return entries(Index).Name
        End Function

        Public Sub Commit(ByVal lCommitFlags As Integer) Implements dStorage.Commit
        End Sub

        Public Sub DestroyElement(ByVal lpszName As String) Implements dStorage.DestroyElement
            CfbFile.Run(m_file, True, Function(s)
                                          If Not s.ContainsEntry(lpszName) Then Throw New FileNotFoundException("No such element: " & lpszName)
                                          s.Delete(lpszName)
                                          Return True
                                      End Function, m_names)
        End Sub

        Public ReadOnly Property Name() As String Implements dStorage.Name
            Get
                If m_names.Count = 0 Then Return m_file
                Return m_names(m_names.Count - 1)
            End Get
        End Property

        Public Sub Release() Implements dStorage.Finalize
        End Sub
    End Class

    Friend Class CfbStreamItem
        Implements dStream

        Private Const VT_BSTR As Short = 8
        Private ReadOnly m_file As String
        Private ReadOnly m_names As List(Of String)
        Private ReadOnly m_name As String

        Friend Sub New(ByVal file As String, ByVal names As List(Of String), ByVal name As String)
            m_file = file
            m_names = names
            m_name = name
        End Sub

        Public Sub VariantPut(ByVal lSeekPosition As Integer, ByRef pvBuffer As Object) Implements dStream.VariantPut
            Dim value As String = CStr(pvBuffer)
            Dim data() As Byte = System.Text.Encoding.Unicode.GetBytes(If(value, ""))
            CfbFile.Run(m_file, True, Function(s)
                                          Using st = s.OpenStream(m_name)
                                              st.Position = lSeekPosition
                                              Dim w As New BinaryWriter(st)
                                              w.Write(VT_BSTR)
                                              w.Write(data.Length)
                                              w.Write(data)
                                              w.Flush()
                                              st.SetLength(st.Position)
                                          End Using
                                          Return True
                                      End Function, m_names)
        End Sub

        Public Sub VariantGet(ByVal lSeekPosition As Integer, ByRef pvBuffer As Object) Implements dStream.VariantGet
            pvBuffer = CfbFile.Run(m_file, False, Function(s)
                                                      Using st = s.OpenStream(m_name)
                                                          st.Position = lSeekPosition
                                                          Dim r As New BinaryReader(st)
                                                          If r.ReadInt16() <> VT_BSTR Then Throw New InvalidDataException("The stream holds no string value")
                                                          Dim n As Integer = r.ReadInt32()
                                                          Dim data() As Byte = r.ReadBytes(n)
                                                          If data.Length <> n Then Throw New EndOfStreamException()
                                                          Return System.Text.Encoding.Unicode.GetString(data)
                                                      End Using
                                                  End Function, m_names)
        End Sub

        Public Sub Flush(ByVal lCommitFlags As Integer) Implements dStream.Flush
        End Sub

        Public Sub Release() Implements dStream.Finalize
        End Sub
    End Class

End Namespace
