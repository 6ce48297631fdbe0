' Stand-in for the kernel32 calls the licence manager makes (Windows only): CreateFile,
' GetFileInformationByHandle and FindClose (used to read the volume serial number that binds a
' licence to its machine), GetDriveType and GetACP, written so they mean the same here.
' The volume serial is taken from this machine's id (/etc/machine-id) and the mount point of the
' file system that holds the file: the same on every call on this machine, different on another.
Imports System.IO

Friend Module modKernel32

    Public Structure BH_FILE_INFO
        Public dwFileAttributes As Integer
        Public dwVolumeSerialNumber As Integer
    End Structure

    Private ReadOnly m_handles As New Dictionary(Of Integer, String)
    Private m_nextHandle As Integer = &H2000
    Private Const INVALID_HANDLE_VALUE As Integer = -1

    Private Function LocalPath(ByVal p As String) As String
        If Path.DirectorySeparatorChar = "/"c Then Return p.Replace("\"c, "/"c)
        Return p
    End Function

    ' Opens an existing file (the only use made of it here); the handle names the file.
    Public Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
        Dim p As String = LocalPath(lpFileName)
        If Not File.Exists(p) Then Return INVALID_HANDLE_VALUE
        SyncLock m_handles
            m_nextHandle += 1
            m_handles(m_nextHandle) = Path.GetFullPath(p)
            Return m_nextHandle
        End SyncLock
    End Function

    Public Function GetFileInformationByHandle(ByVal hFile As Integer, ByRef lpFileInformation As BH_FILE_INFO) As Boolean
        Dim p As String
        SyncLock m_handles
            If Not m_handles.TryGetValue(hFile, p) Then Return False
        End SyncLock
        Dim fi As New FileInfo(p)
        If Not fi.Exists Then Return False
        lpFileInformation.dwFileAttributes = CInt(fi.Attributes)
        lpFileInformation.dwVolumeSerialNumber = VolumeSerial(VolumeRoot(p))
        Return True
    End Function

    Public Function FindClose(ByVal hFindFile As Integer) As Boolean
        SyncLock m_handles
            Return m_handles.Remove(hFindFile)
        End SyncLock
    End Function

    ' The mounted volume that holds the path: the longest mount point it lies under.
    Private Function VolumeRoot(ByVal fullPath As String) As DriveInfo
        Dim best As DriveInfo = Nothing
        For Each d As DriveInfo In DriveInfo.GetDrives()
            Dim r As String = d.RootDirectory.FullName
            Dim rs As String = If(r.EndsWith(Path.DirectorySeparatorChar), r, r & Path.DirectorySeparatorChar)
            If (fullPath.StartsWith(rs, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(fullPath, r, StringComparison.OrdinalIgnoreCase)) AndAlso
                (best Is Nothing OrElse r.Length > best.RootDirectory.FullName.Length) Then best = d
        Next
        Return best
    End Function

    Private Function MachineId() As String
        For Each f As String In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            Try
                If File.Exists(f) Then
                    Dim s As String = File.ReadAllText(f).Trim()
                    If s <> "" Then Return s
                End If
            Catch ex As Exception
            End Try
        Next
        Return Environment.MachineName
    End Function

    Private Function VolumeSerial(ByVal volume As DriveInfo) As Integer
        Dim key As String = MachineId() & "|" & If(volume Is Nothing, "", volume.RootDirectory.FullName & "|" & volume.DriveFormat)
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Return BitConverter.ToInt32(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(key)), 0)
        End Using
    End Function

    ' Win32 drive types: 0 unknown, 1 no such root, 2 removable, 3 fixed, 4 remote, 5 CD-ROM, 6 RAM disk.
    ' A local file system Mono cannot name (e.g. overlay) is a fixed disk, as Windows would call it.
    Public Function GetDriveType(ByVal nDrive As String) As Integer
        Try
            Dim p As String = LocalPath(nDrive)
            If p = "" OrElse Not Directory.Exists(p) Then Return 1
            Dim d As DriveInfo = VolumeRoot(Path.GetFullPath(p))
            If d Is Nothing Then Return 1
            Select Case d.DriveType
                Case DriveType.Removable : Return 2
                Case DriveType.Fixed, DriveType.Unknown : Return 3
                Case DriveType.Network : Return 4
                Case DriveType.CDRom : Return 5
                Case DriveType.Ram : Return 6
                Case DriveType.NoRootDirectory : Return 1
            End Select
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ' The ANSI code page the VB string functions (Chr, Asc) use: the current culture's.
    Public Function GetACP() As Integer
        Return Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage
    End Function
End Module
