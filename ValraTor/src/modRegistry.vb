Imports Microsoft.Win32

''' <summary>
''' Registry reads and writes frmMain makes (the data store path under HKCU REGLOC_PATHS).
''' A missing key leaves Value as the caller set it; failures are swallowed.
''' </summary>
Module modRegistry

    Friend Sub WriteRegistry(ByVal ParentKey As RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByVal Value As Object)
        Try
            Dim key As RegistryKey = ParentKey.CreateSubKey(SubKey)
            key.SetValue(ValueName, Value)
            key.Close()
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub ReadRegistry(ByVal ParentKey As RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByRef Value As Object)
        Try
            Dim key As RegistryKey = ParentKey.OpenSubKey(SubKey, False)
            If key Is Nothing Then Exit Sub
            Dim objValue As Object = key.GetValue(ValueName)
            If objValue IsNot Nothing Then Value = objValue
            key.Close()
        Catch ex As Exception
        End Try
    End Sub

End Module
