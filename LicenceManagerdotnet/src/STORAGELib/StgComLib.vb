' Declares two COM interfaces through which .NET code drives an external storage component: a
' storage that opens or creates child storages and streams, lists entries, commits and deletes
' elements, and a stream that writes and reads Variant values at a seek position and flushes.
' Members marked InternalCall have no managed body, and the runtime forwards each call to the COM
' object.
Option Strict Off
Option Explicit On

Imports LicenceManager_dotnet
Namespace Global.STORAGELib
''' <summary>
''' The GUID must equal the interface ID the component exposes, or casting a COM object to this
''' interface fails.
''' </summary>
<System.Runtime.InteropServices.ComImportAttribute(),  _
 System.Runtime.InteropServices.GuidAttribute("FA232042-F3F8-11D1-ABF4-AEDE9CEB966E")>  _
Public Interface IdStorage
	
	''' <summary>
	''' With no InterfaceType attribute the interface is treated as dual, so member order must
	''' follow the component's table and each DispId must match its dispatch number.
	''' </summary>
	<System.Runtime.InteropServices.DispIdAttribute(2),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Function OpenStorage(ByVal StorageName As String, ByVal Flags As Integer) As STORAGELib.dStorage
	
	<System.Runtime.InteropServices.DispIdAttribute(3),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Function CreateStorage(ByVal lpszStorageName As String, ByVal lAccessMode As Integer) As STORAGELib.dStorage
	
	<System.Runtime.InteropServices.DispIdAttribute(4),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Function OpenStream(ByVal lpszStreamName As String, ByVal lMode As Integer) As STORAGELib.dStream
	
	<System.Runtime.InteropServices.DispIdAttribute(5),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Function CreateStream(ByVal lpszStreamName As String, ByVal lMode As Integer) As STORAGELib.dStream
	
	''' <summary>
	''' Type is passed by reference, so the component can write a value back alongside the returned
	''' string.
	''' </summary>
	<System.Runtime.InteropServices.DispIdAttribute(6),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Function Directory(ByVal Index As Integer, ByRef Type As Short) As String
	
	<System.Runtime.InteropServices.DispIdAttribute(8),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Sub Commit(ByVal lCommitFlags As Integer)
	
	<System.Runtime.InteropServices.DispIdAttribute(10),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Sub DestroyElement(ByVal lpszName As String)
	
	<System.Runtime.InteropServices.DispIdAttribute(91)>  _
	Property Name() As String
	
	''' <summary>
	''' This is an ordinary member dispatched to the component, not the garbage collector's
	''' finalizer.
	''' </summary>
	<System.Runtime.InteropServices.DispIdAttribute(107),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Sub Finalize()
	
End Interface
<System.Runtime.InteropServices.ComImportAttribute(),  _
 System.Runtime.InteropServices.GuidAttribute("FA232047-F3F8-11D1-ABF4-AEDE9CEB966E")>  _
Public Interface IdStream
	
	''' <summary>
	''' InAttribute on the ByRef buffer marshals it inward only, so the caller's value is not
	''' overwritten.
	''' </summary>
	<System.Runtime.InteropServices.DispIdAttribute(10),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Sub VariantPut(ByVal lSeekPosition As Integer, <System.Runtime.InteropServices.InAttribute()> ByRef pvBuffer As Object)
	
	''' <summary>
	''' Without InAttribute the buffer is marshaled both ways, so the value read comes back in
	''' pvBuffer.
	''' </summary>
	<System.Runtime.InteropServices.DispIdAttribute(11),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Sub VariantGet(ByVal lSeekPosition As Integer, ByRef pvBuffer As Object)
	
	<System.Runtime.InteropServices.DispIdAttribute(18),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Sub Flush(ByVal lCommitFlags As Integer)
	
	<System.Runtime.InteropServices.DispIdAttribute(27),  _
	 System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)>  _
	Sub Finalize()
	
End Interface
End Namespace
