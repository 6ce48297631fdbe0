' Stores and reads application settings in the Windows registry through shared helpers on a class
' that cannot be instantiated. Writers open a subkey for writing, create it when it is missing,
' and set one value. Readers open the subkey read-only and pass the value back through a ByRef
' argument or a return value. Registry errors are caught and discarded, so callers get an empty
' string, -1 or a default value instead of an exception. The Boolean option is kept as text under
' the current user's Options key.
Option Strict On
Option Explicit On

Imports Microsoft.Win32

Public MustInherit Class clsRegistry

	Public Const REGLOC_CONTAD As String = "Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\"
	''' <summary>
	''' Built by appending to REGLOC_CONTAD, so Options is a child key of the application key.
	''' </summary>
	Public Const REGLOC_SETTINGS As String = REGLOC_CONTAD + "Options\"

	Public Const REGNAME_AI_SHOW_COSTS As String = "AIShowCosts"

#Region "Registry"
	''' <summary>
	''' The key must be opened writable for SetValue to work; CreateSubKey returns a writable key.
	''' If the write fails, for example because access is denied, nothing reports it.
	''' </summary>
	Public Shared Sub WriteRegistry(ParentKey As RegistryKey, SubKey As String, ValueName As String, Value As Object)
		Try
			Dim objSettingsKey As RegistryKey = ParentKey.OpenSubKey(SubKey, True)

			If objSettingsKey Is Nothing Then
				objSettingsKey = ParentKey.CreateSubKey(SubKey)
			End If

			Using objSettingsKey
				objSettingsKey.SetValue(ValueName, Value)
			End Using

		Catch ex As Exception
			'nothing needed to be done
		End Try
	End Sub
	Public Shared Sub WriteRegistry(SubKey As String, ValueName As String, Value As Object)
		Dim ParentKey As RegistryKey = Registry.CurrentUser
		Try
			Dim objSettingsKey As RegistryKey = ParentKey.OpenSubKey(SubKey, True)

			If objSettingsKey Is Nothing Then
				objSettingsKey = ParentKey.CreateSubKey(SubKey)
			End If

			Using objSettingsKey
				objSettingsKey.SetValue(ValueName, Value)
			End Using

		Catch ex As Exception
			'nothing needed to be done
		End Try
	End Sub
	''' <summary>
	''' When the key is missing, the exception is caught before any assignment, so Value keeps
	''' whatever the caller passed in.
	''' </summary>
	Public Shared Sub ReadRegistry(ParentKey As RegistryKey, SubKey As String, ValueName As String, ByRef Value As Object)
		Try
			Dim objSettingsKey As RegistryKey = ParentKey.OpenSubKey(SubKey, False)
			If objSettingsKey Is Nothing Then
				Throw New Exception("The registry key doesn't exist")
			Else
				Using objSettingsKey
					Value = objSettingsKey.GetValue(ValueName)
				End Using
			End If

		Catch ex As Exception
			'nothing needed to be done
		End Try
	End Sub
	''' <summary>
	''' A missing key resets Value to "". A missing value name can come back as Nothing, so callers
	''' test with IsNullOrEmpty to treat both cases alike.
	''' </summary>
	Public Shared Sub ReadRegistry(ParentKey As RegistryKey, SubKey As String, ValueName As String, ByRef Value As String)
		Try
			Dim objSettingsKey As RegistryKey = ParentKey.OpenSubKey(SubKey, False)
			If objSettingsKey Is Nothing Then
				Throw New Exception("The registry key doesn't exist")
			Else
				Using objSettingsKey
					Value = CStr(objSettingsKey.GetValue(ValueName))
				End Using
			End If

		Catch ex As Exception
			'nothing needed to be done
			Value = ""
		End Try
	End Sub
	''' <summary>
	''' Nothing, such as a missing key or value, gives -1. Only a boxed Integer, which is how a
	''' DWORD value reads back, can be unboxed here.
	''' </summary>
	Public Shared Sub ReadRegistry(ParentKey As RegistryKey, SubKey As String, ValueName As String, ByRef Value As Integer)
		Dim obj As Object = Nothing
		ReadRegistry(ParentKey, SubKey, ValueName, obj)
		If obj IsNot Nothing Then
			Value = DirectCast(obj, Integer)
		Else
			Value = -1
		End If
	End Sub
	''' <summary>
	''' The per-user value wins; the LocalMachine hive is read only when the CurrentUser result is
	''' empty.
	''' </summary>
	Public Shared Function ReadRegistry(SubKey As String, ValueName As String) As String
		Dim Value As String = ""
		ReadRegistry(Registry.CurrentUser, SubKey, ValueName, Value)
		If String.IsNullOrEmpty(Value) Then
			ReadRegistry(Registry.LocalMachine, SubKey, ValueName, Value)
		End If
		Return Value
	End Function
	''' <summary>
	''' strDefValue is only read. It is returned when neither hive yields a non-empty string.
	''' </summary>
	Public Shared Function ReadRegistry(SubKey As String, ValueName As String, ByRef strDefValue As String) As String
		Dim Value As String = ""
		ReadRegistry(Registry.CurrentUser, SubKey, ValueName, Value)
		If String.IsNullOrEmpty(Value) Then
			ReadRegistry(Registry.LocalMachine, SubKey, ValueName, Value)
		End If
		If String.IsNullOrEmpty(Value) Then
			Value = strDefValue
		End If
		Return Value
	End Function


   ''' <summary>
   ''' Returns False until a value has been written.
   ''' </summary>
   Public Shared Property AIShowCosts As Boolean
     Get
       Return BooleanValue(REGNAME_AI_SHOW_COSTS, False)
     End Get
     Set
       BooleanValue(REGNAME_AI_SHOW_COSTS) = Value
     End Set
   End Property


	''' <summary>
	''' The value is written as "True" or "False". Text that Convert.ToBoolean rejects, such as
	''' "yes", leaves the default in place.
	''' </summary>
	Private Shared Property BooleanValue(ByVal strValueName As String, Optional ByVal defaultValue As Boolean = False) As Boolean
		Get
			Dim strValue As String = ""
			Dim boolValue As Boolean = defaultValue
			ReadRegistry(Registry.CurrentUser, REGLOC_SETTINGS, strValueName, strValue)
			If Not String.IsNullOrEmpty(strValue) Then
				Try
					boolValue = Convert.ToBoolean(strValue)
				Catch ex As Exception
				End Try
			End If
			Return boolValue
		End Get
		Set(value As Boolean)
			Try
				WriteRegistry(Registry.CurrentUser, REGLOC_SETTINGS, strValueName, value.ToString())
			Catch ex As Exception
			End Try
		End Set
	End Property
	''' <summary>
	''' An empty stored string cannot be told apart from an absent one, so both return defaultValue.
	''' </summary>
	Private Shared Property StringValue(ByVal strValueName As String, Optional ByVal defaultValue As String = "") As String
		Get
			Dim strValue As String = ""
			Dim Value As String
			ReadRegistry(Registry.CurrentUser, REGLOC_SETTINGS, strValueName, strValue)
			If Not String.IsNullOrEmpty(strValue) Then
				Value = strValue
			Else
				Value = defaultValue
			End If
			Return Value
		End Get
		Set(value As String)
			Try
				WriteRegistry(Registry.CurrentUser, REGLOC_SETTINGS, strValueName, value)
			Catch ex As Exception
			End Try
		End Set
	End Property
#End Region

End Class
