Imports Microsoft.Win32

Module modWin32
    '********************************************************************************
    'WriteRegistry
    'PURPOSE: Writes information to the windows registry
    'PARAMETERS:
    '    ParentKey - The registry root i.e. HKEY_LOCAL_MACHINE or HKEY_CURRENT_USER
    '    SubKey - the sub key
    '    ValueName - The name of the value to be written
    '    Value - The value to be written
    'Called by references to this method
    'Calls no other methods
    '********************************************************************************
    Friend Sub WriteRegistry(ByVal ParentKey As RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByVal Value As Object)
        ' Any failure here, such as missing access rights, a null ParentKey or an unsupported
        ' value type, is swallowed, so the caller gets no sign that nothing was written.
        Try
            'Firstly try to open the key (needs access rights)
            Dim key As RegistryKey = ParentKey.OpenSubKey(SubKey, True)
            'If the key doesn't exist then create it
            If key Is Nothing Then key = ParentKey.CreateSubKey(SubKey)
            'Write the value to the key
            Using key
                key.SetValue(ValueName, Value)
            End Using
        Catch ex As Exception
            'Since this isn't a Win32 database table to put this in would be 
            'Sheer folly!!!!
            'Do Nothing
        End Try
    End Sub
    '********************************************************************************
    'ReadRegistry
    'PURPOSE: Reads information from the windows registry
    'PARAMETERS:
    '    ParentKey - The registry root i.e. HKEY_LOCAL_MACHINE or HKEY_CURRENT_USER
    '    SubKey - the sub key
    '    ValueName - The name of the value to be read
    '    Value - The value to be returned
    'Called by references to this method
    'Calls no other methods
    '********************************************************************************
    Friend Sub ReadRegistry(ByVal ParentKey As RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByRef Value As Object)
        ' If the key is missing or any error occurs, Value keeps whatever the caller passed in, so
        ' callers should set a default before calling.
        Try
            Dim key As RegistryKey = ParentKey.OpenSubKey(SubKey, False)
            'If the key doesn't exist then give up
            If key Is Nothing Then Throw New System.Exception("The registry key doesn't exist")
            ' GetValue gives Nothing when the value name is absent, so in that case Value is
            ' overwritten with Nothing rather than left unchanged.
            Using key
                Value = key.GetValue(ValueName)
            End Using
        Catch ex As Exception
            'Since this isn't a Win32 database table to put this in would be 
            'Sheer folly!!!!
            'Do Nothing
        End Try
    End Sub
End Module
