' Client proxy for a SOAP version service, built on SoapHttpClientProtocol. Each of the five
' operations has three parts. A blocking function passes the operation name and an argument array
' to Invoke and casts element 0 of the reply. An async overload pair lazily creates a completion
' delegate and calls InvokeAsync. A private handler turns the finished call into a typed event.
' The constructor takes the endpoint from application settings. The shadowed Url and
' UseDefaultCredentials properties share a flag, so that moving from a localhost endpoint to a
' remote one drops default credentials unless the caller set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace myVersionWS
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductType))>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing field for the property that the SoapHeader attributes name by string.
        ''' GetVersions, GetSpecificVersion and GetAllVersions send it as a header, so it must be
        ''' assigned before those calls for the header to carry a value.
        ''' </summary>
        Private clsSoapHeaderAuthValueField As clsSoapHeaderAuth
        
        ''' <summary>
        ''' This and the four fields below start as Nothing. Each is filled on the first async call
        ''' of its operation and reused after that.
        ''' </summary>
        Private GetVersionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVersions2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSpecificVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllVersionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RefreshXmlCacheOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a localhost
        ''' endpoint. The Url setter reads it to decide whether it may turn them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowing Url setter below, not straight to the
            ' base property.
            Me.Url = My.MySettings.Default.TelmeVik_myVersionWS_Service
            ' Default credentials are switched on only for a local endpoint, and the flag stays
            ' False so a later remote Url can undo this. For any other endpoint the flag is True,
            ' so the Url setter never changes credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Property clsSoapHeaderAuthValue() As clsSoapHeaderAuth
            Get
                Return Me.clsSoapHeaderAuthValueField
            End Get
            Set
                Me.clsSoapHeaderAuthValueField = value
            End Set
        End Property
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current Url is local, credentials were not
                ' set by hand, and the new Url is not local. For example, moving from host
                ' localhost on port 8080 to a remote host clears the credentials, while moving
                ' between two local ports leaves them alone.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, sets the flag. From then on the Url setter
        ''' never changes the credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetVersionsCompleted As GetVersionsCompletedEventHandler
        
        Public Event GetVersions2Completed As GetVersions2CompletedEventHandler
        
        Public Event GetSpecificVersionCompleted As GetSpecificVersionCompletedEventHandler
        
        Public Event GetAllVersionsCompleted As GetAllVersionsCompletedEventHandler
        
        Public Event RefreshXmlCacheCompleted As RefreshXmlCacheCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("clsSoapHeaderAuthValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetVersions", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersions() As <System.Xml.Serialization.XmlArrayAttribute([Namespace]:=""), System.Xml.Serialization.XmlArrayItemAttribute("Product", IsNullable:=false)> GetVersionsResultProduct()
            ' New Object(-1) {} is an empty argument array because the operation takes no
            ' parameters. Element 0 of the reply holds the return value, and CType throws if it is
            ' not a GetVersionsResultProduct array.
            Dim results() As Object = Me.Invoke("GetVersions", New Object(-1) {})
            Return CType(results(0),GetVersionsResultProduct())
        End Function
        
        Public Overloads Sub GetVersionsAsync()
            Me.GetVersionsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetVersionsAsync(ByVal userState As Object)
            If (Me.GetVersionsOperationCompleted Is Nothing) Then
                ' The delegate is created once and kept, so repeated async calls share one
                ' callback.
                Me.GetVersionsOperationCompleted = AddressOf Me.OnGetVersionsOperationCompleted
            End If
            ' userState comes back unchanged in the completion event arguments. It is also the key
            ' that CancelAsync uses to identify this call.
            Me.InvokeAsync("GetVersions", New Object(-1) {}, Me.GetVersionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionsOperationCompleted(ByVal arg As Object)
            ' GetVersionsCompletedEvent is the hidden backing field that VB creates for the event.
            ' When no handler is attached it is Nothing, and the result is dropped without
            ' building event arguments.
            If (Not (Me.GetVersionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied as they are, so a failed or
                ' cancelled call still raises the event, and the handler must check Error and
                ' Cancelled itself.
                RaiseEvent GetVersionsCompleted(Me, New GetVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' There is no SoapHeader attribute here, so the header field is not sent. Username,
        ''' password and key string travel in the message body instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetVersions2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersions2(ByVal strUsername As String, ByVal strPassword As String, ByVal strKeyString As String) As <System.Xml.Serialization.XmlArrayAttribute([Namespace]:=""), System.Xml.Serialization.XmlArrayItemAttribute("Product", IsNullable:=false)> GetVersions2ResultProduct()
            ' The array order must match the parameter order the service expects: username,
            ' password, then key string.
            Dim results() As Object = Me.Invoke("GetVersions2", New Object() {strUsername, strPassword, strKeyString})
            Return CType(results(0),GetVersions2ResultProduct())
        End Function
        
        Public Overloads Sub GetVersions2Async(ByVal strUsername As String, ByVal strPassword As String, ByVal strKeyString As String)
            Me.GetVersions2Async(strUsername, strPassword, strKeyString, Nothing)
        End Sub
        
        Public Overloads Sub GetVersions2Async(ByVal strUsername As String, ByVal strPassword As String, ByVal strKeyString As String, ByVal userState As Object)
            If (Me.GetVersions2OperationCompleted Is Nothing) Then
                Me.GetVersions2OperationCompleted = AddressOf Me.OnGetVersions2OperationCompleted
            End If
            ' The async call sends the same three values as GetVersions2, in the same order, and
            ' adds userState for the completion event.
            Me.InvokeAsync("GetVersions2", New Object() {strUsername, strPassword, strKeyString}, Me.GetVersions2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersions2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersions2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVersions2Completed(Me, New GetVersions2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("clsSoapHeaderAuthValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSpecificVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSpecificVersion(ByVal strProductName As String) As <System.Xml.Serialization.XmlArrayAttribute([Namespace]:=""), System.Xml.Serialization.XmlArrayItemAttribute("Product", IsNullable:=false)> GetSpecificVersionResultProduct()
            ' The product name is the only argument. The typed array cast works as in GetVersions.
            Dim results() As Object = Me.Invoke("GetSpecificVersion", New Object() {strProductName})
            Return CType(results(0),GetSpecificVersionResultProduct())
        End Function
        
        Public Overloads Sub GetSpecificVersionAsync(ByVal strProductName As String)
            Me.GetSpecificVersionAsync(strProductName, Nothing)
        End Sub
        
        Public Overloads Sub GetSpecificVersionAsync(ByVal strProductName As String, ByVal userState As Object)
            If (Me.GetSpecificVersionOperationCompleted Is Nothing) Then
                Me.GetSpecificVersionOperationCompleted = AddressOf Me.OnGetSpecificVersionOperationCompleted
            End If
            ' Like the other async methods, this returns at once; the result arrives only through
            ' the GetSpecificVersionCompleted event.
            Me.InvokeAsync("GetSpecificVersion", New Object() {strProductName}, Me.GetSpecificVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSpecificVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSpecificVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSpecificVersionCompleted(Me, New GetSpecificVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("clsSoapHeaderAuthValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllVersions", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVersions() As <System.Xml.Serialization.XmlArrayAttribute([Namespace]:=""), System.Xml.Serialization.XmlArrayItemAttribute("Product", IsNullable:=false)> GetAllVersionsResultProduct()
            ' This sends no arguments, like GetVersions, but calls a separate operation and casts
            ' to its own result type.
            Dim results() As Object = Me.Invoke("GetAllVersions", New Object(-1) {})
            Return CType(results(0),GetAllVersionsResultProduct())
        End Function
        
        Public Overloads Sub GetAllVersionsAsync()
            Me.GetAllVersionsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllVersionsAsync(ByVal userState As Object)
            If (Me.GetAllVersionsOperationCompleted Is Nothing) Then
                Me.GetAllVersionsOperationCompleted = AddressOf Me.OnGetAllVersionsOperationCompleted
            End If
            Me.InvokeAsync("GetAllVersions", New Object(-1) {}, Me.GetAllVersionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllVersionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllVersionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllVersionsCompleted(Me, New GetAllVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like GetVersions2, this sends no header and passes credentials as body arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RefreshXmlCache", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RefreshXmlCache(ByVal strUsername As String, ByVal strPassword As String) As Boolean
            Dim results() As Object = Me.Invoke("RefreshXmlCache", New Object() {strUsername, strPassword})
            ' The reply's first element is converted to Boolean with CType, which throws if the
            ' value cannot be converted.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RefreshXmlCacheAsync(ByVal strUsername As String, ByVal strPassword As String)
            Me.RefreshXmlCacheAsync(strUsername, strPassword, Nothing)
        End Sub
        
        Public Overloads Sub RefreshXmlCacheAsync(ByVal strUsername As String, ByVal strPassword As String, ByVal userState As Object)
            If (Me.RefreshXmlCacheOperationCompleted Is Nothing) Then
                Me.RefreshXmlCacheOperationCompleted = AddressOf Me.OnRefreshXmlCacheOperationCompleted
            End If
            Me.InvokeAsync("RefreshXmlCache", New Object() {strUsername, strPassword}, Me.RefreshXmlCacheOperationCompleted, userState)
        End Sub
        
        Private Sub OnRefreshXmlCacheOperationCompleted(ByVal arg As Object)
            If (Not (Me.RefreshXmlCacheCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RefreshXmlCacheCompleted(Me, New RefreshXmlCacheCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method only to expose it here. The userState must be the same object
        ''' passed to the async call being cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns False for Nothing or an empty string. For any other value the Uri constructor
        ''' runs, and a relative or malformed string makes it throw UriFormatException, which
        ''' reaches the caller.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
