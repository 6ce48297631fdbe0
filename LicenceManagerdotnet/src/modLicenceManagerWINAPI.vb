' Stand-in for the advapi32 registry declarations this module held (Windows only), written over
' Microsoft.Win32.Registry so the calls mean the same here (Mono keeps a registry of its own).
' A handle is a number standing for an open RegistryKey; the results are the Win32 error codes the
' callers test (0 = success, 2 = not found).
Imports Microsoft.Win32

''' <summary>
''' The create, open and set calls catch any Registry exception and return ERROR_ACCESS_DENIED; an
''' unknown handle, a missing key or a missing value gives ERROR_FILE_NOT_FOUND.
''' </summary>
Friend Module modLicenceManagerWINAPI
    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4
    Public Const ApiSuccess As Integer = 0
    Private Const ERROR_FILE_NOT_FOUND As Integer = 2
    Private Const ERROR_ACCESS_DENIED As Integer = 5
    ''' <summary>
    ''' These are the Win32 KEY_WRITE bits (KEY_SET_VALUE, KEY_CREATE_SUB_KEY and the standard write
    ''' right); RegOpenKeyEx opens the key writable when samDesired shares any of them.
    ''' </summary>
    Private Const KEY_WRITE_BITS As Integer = &H2 Or &H4 Or &H20000

    ''' <summary>
    ''' Handle table for keys this module has opened. Numbers count up from &amp;H1001 and are never
    ''' reused, and each key stays open until RegCloseKey closes it and removes its entry.
    ''' </summary>
    Private ReadOnly m_keys As New Dictionary(Of Integer, RegistryKey)
    Private m_nextHandle As Integer = &H1000

    ''' <summary>
    ''' Maps the Win32 predefined hive values to the Registry roots. As VB Integer literals these
    ''' values are negative, so they cannot clash with the positive handles from NewHandle. Any
    ''' other value is looked up in m_keys, and Nothing (an unknown or closed handle) makes the
    ''' callers report not found.
    ''' </summary>
    Private Function Hive(ByVal hKey As Integer) As RegistryKey
        Select Case hKey
            Case &H80000000 : Return Registry.ClassesRoot
            Case &H80000001 : Return Registry.CurrentUser
            Case &H80000002 : Return Registry.LocalMachine
            Case &H80000003 : Return Registry.Users
        End Select
        SyncLock m_keys
            If m_keys.ContainsKey(hKey) Then Return m_keys(hKey)
        End SyncLock
        Return Nothing
    End Function

    Private Function NewHandle(ByVal key As RegistryKey) As Integer
        SyncLock m_keys
            m_nextHandle += 1
            m_keys(m_nextHandle) = key
            Return m_nextHandle
        End SyncLock
    End Function

    ''' <summary>The string value under hive\key, or "" when the key or value is missing.</summary>
    Public Function RegGetString(ByVal hKey As Integer, ByVal strKey As String, ByVal strValueName As String) As String
        Dim parent As RegistryKey = Hive(hKey)
        If parent Is Nothing Then Return ""
        ' The subkey is opened read-only and disposed on return; CStr turns a non-string value
        ' into text.
        Using k As RegistryKey = parent.OpenSubKey(strKey)
            If k Is Nothing Then Return ""
            Dim v As Object = k.GetValue(strValueName)
            If v Is Nothing Then Return ""
            Return CStr(v)
        End Using
    End Function

    Public Function RegCreateKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
        Dim parent As RegistryKey = Hive(hKey)
        If parent Is Nothing Then Return ERROR_FILE_NOT_FOUND
        Try
            Dim existed As Boolean
            ' CreateSubKey also opens an existing key, so a separate read-only probe is needed to
            ' tell which disposition to report.
            Using probe As RegistryKey = parent.OpenSubKey(lpSubKey)
                existed = probe IsNot Nothing
            End Using
            phkResult = NewHandle(parent.CreateSubKey(lpSubKey))
            lpdwDisposition = If(existed, 2, 1) ' REG_OPENED_EXISTING_KEY / REG_CREATED_NEW_KEY
            Return ApiSuccess
        Catch ex As Exception
            Return ERROR_ACCESS_DENIED
        End Try
    End Function

    Public Function RegOpenKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
        Dim parent As RegistryKey = Hive(hKey)
        If parent Is Nothing Then Return ERROR_FILE_NOT_FOUND
        Try
            Dim k As RegistryKey = parent.OpenSubKey(lpSubKey, (samDesired And KEY_WRITE_BITS) <> 0)
            If k Is Nothing Then Return ERROR_FILE_NOT_FOUND
            phkResult = NewHandle(k)
            Return ApiSuccess
        Catch ex As Exception
            Return ERROR_ACCESS_DENIED
        End Try
    End Function

    Public Function RegCloseKey(ByVal hKey As Integer) As Integer
        SyncLock m_keys
            ' The predefined hives are not in m_keys, so closing one returns ERROR_FILE_NOT_FOUND
            ' and leaves it open.
            If Not m_keys.ContainsKey(hKey) Then Return ERROR_FILE_NOT_FOUND
            m_keys(hKey).Close()
            m_keys.Remove(hKey)
        End SyncLock
        Return ApiSuccess
    End Function

    ' cbData counts the terminating null the caller appends; it is not stored.
    Public Function RegSetValueExString(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
        Dim k As RegistryKey = Hive(hKey)
        If k Is Nothing Then Return ERROR_FILE_NOT_FOUND
        Try
            ' Example: "abc" & vbNullChar with cbData 4 stores "abc", while cbData 0 stores an
            ' empty string; any nulls left at the end of the cut text are trimmed.
            k.SetValue(lpValueName, Left(lpValue, Math.Max(cbData - 1, 0)).TrimEnd(vbNullChar), RegistryValueKind.String)
            Return ApiSuccess
        Catch ex As Exception
            Return ERROR_ACCESS_DENIED
        End Try
    End Function

    Public Function RegSetValueExLong(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpValue As Integer, ByVal cbData As Integer) As Integer
        Dim k As RegistryKey = Hive(hKey)
        If k Is Nothing Then Return ERROR_FILE_NOT_FOUND
        Try
            ' dwType and cbData are not read; the value is always stored as a DWORD.
            k.SetValue(lpValueName, lpValue, RegistryValueKind.DWord)
            Return ApiSuccess
        Catch ex As Exception
            Return ERROR_ACCESS_DENIED
        End Try
    End Function

    ' Reports the value's type and size (for a string: its characters plus the null) without data.
    Public Function RegQueryValueExNULL(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer
        Dim k As RegistryKey = Hive(hKey)
        If k Is Nothing Then Return ERROR_FILE_NOT_FOUND
        Dim v As Object = k.GetValue(lpValueName)
        If v Is Nothing Then Return ERROR_FILE_NOT_FOUND
        ' Every kind other than DWord is reported as REG_SZ with a character count plus one, so
        ' "abc" gives lpcbData 4.
        If k.GetValueKind(lpValueName) = RegistryValueKind.DWord Then
            lpType = REG_DWORD
            lpcbData = 4
        Else
            lpType = REG_SZ
            lpcbData = CStr(v).Length + 1
        End If
        Return ApiSuccess
    End Function

    Public Function RegQueryValueExString(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As String, ByRef lpcbData As Integer) As Integer
        Dim k As RegistryKey = Hive(hKey)
        If k Is Nothing Then Return ERROR_FILE_NOT_FOUND
        Dim v As Object = k.GetValue(lpValueName)
        If v Is Nothing Then Return ERROR_FILE_NOT_FOUND
        lpType = REG_SZ
        ' The appended null lets the caller cut the text at it, as with the Win32 call; lpcbData
        ' counts the null, so "abc" gives 4.
        lpData = CStr(v) & vbNullChar
        lpcbData = lpData.Length
        Return ApiSuccess
    End Function

    Public Function RegQueryValueExLong(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
        Dim k As RegistryKey = Hive(hKey)
        If k Is Nothing Then Return ERROR_FILE_NOT_FOUND
        Dim v As Object = k.GetValue(lpValueName)
        If v Is Nothing Then Return ERROR_FILE_NOT_FOUND
        lpType = REG_DWORD
        ' CInt converts the value whatever kind it was stored as, and lpType is reported as
        ' REG_DWORD either way.
        lpData = CInt(v)
        lpcbData = 4
        Return ApiSuccess
    End Function
End Module
