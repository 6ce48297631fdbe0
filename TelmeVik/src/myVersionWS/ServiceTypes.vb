' The version web service's own types (the web reference's generated part that no file held),
' written as Service.vb and clsVersionCheck use them. On the wire (SOAP 1.1, document/literal):
' the header <clsSoapHeaderAuth xmlns="http://tempuri.org/"> and, in GetVersionsResult,
' unqualified <Product> elements with ID, Version, RequiredVersion, URLDownload, URLInfo and Data.
Imports System.Web.Services.Protocols
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace myVersionWS

    ''' <summary>Credentials and product sent as the SOAP header of GetVersions (values Base64).</summary>
    <XmlType([Namespace]:="http://tempuri.org/"), XmlRoot([Namespace]:="http://tempuri.org/", IsNullable:=False)> _
    Public Class clsSoapHeaderAuth
        Inherits SoapHeader

        ''' <summary>
        ''' Serialized as child elements of the header element in the tempuri namespace; per the
        ''' class summary each value travels Base64-encoded, so callers encode before assigning.
        ''' </summary>
        Public Username As String
        Public Password As String
        Public KeyString As String
        Public ProductName As String
    End Class

    ''' <summary>One product of the service's answer.</summary>
    <XmlType([Namespace]:="http://tempuri.org/")> _
    Public Class ProductType
        ''' <summary>
        ''' Unqualified form writes and reads this element with no namespace, so inside the
        ''' tempuri-qualified parent it must appear as a bare &lt;ID&gt;; every field stays a raw
        ''' string and no version is parsed here.
        ''' </summary>
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public ID As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public Version As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public RequiredVersion As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public URLDownload As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public URLInfo As String
        ''' <summary>
        ''' Nested element holding the product's data files; it stays Nothing when the answer
        ''' carries no &lt;Data&gt; element.
        ''' </summary>
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public Data As ProductTypeData
    End Class

    ''' <summary>The product's data files.</summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://tempuri.org/")> _
    Public Class ProductTypeData
        ''' <summary>
        ''' The element name comes from the field name exactly and XML names are case-sensitive, so
        ''' the wire element must be spelled &lt;Requiredversion&gt; with a lower-case v.
        ''' </summary>
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public Requiredversion As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public DataNumber As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public DateModified As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public IssuedStamp As String
        ''' <summary>
        ''' XmlElement rather than XmlArray makes the files repeated &lt;File&gt; elements directly
        ''' under &lt;Data&gt;, with no wrapping list element.
        ''' </summary>
        <XmlElement("File", Form:=XmlSchemaForm.Unqualified)> Public File() As TheFiles
    End Class

    ''' <summary>One data file of a product.</summary>
    <XmlType([Namespace]:="http://tempuri.org/")> _
    Public Class TheFiles
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public Name As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public Version As String
        <XmlElement(Form:=XmlSchemaForm.Unqualified)> Public URL As String
    End Class

    ''' <summary>
    ''' Each of the four operation result types only inherits ProductType, so every operation gets
    ''' its own anonymous schema type while all share the same fields.
    ''' </summary>
    <XmlType(AnonymousType:=True, [Namespace]:="http://tempuri.org/")> _
    Public Class GetVersionsResultProduct
        Inherits ProductType
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://tempuri.org/")> _
    Public Class GetVersions2ResultProduct
        Inherits ProductType
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://tempuri.org/")> _
    Public Class GetSpecificVersionResultProduct
        Inherits ProductType
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://tempuri.org/")> _
    Public Class GetAllVersionsResultProduct
        Inherits ProductType
    End Class

    ''' <summary>
    ''' Handlers of the asynchronous completion events, one per service operation, each receiving
    ''' the matching event-args type below.
    ''' </summary>
    Public Delegate Sub GetVersionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionsCompletedEventArgs)
    Public Delegate Sub GetVersions2CompletedEventHandler(ByVal sender As Object, ByVal e As GetVersions2CompletedEventArgs)
    Public Delegate Sub GetSpecificVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetSpecificVersionCompletedEventArgs)
    Public Delegate Sub GetAllVersionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllVersionsCompletedEventArgs)
    Public Delegate Sub RefreshXmlCacheCompletedEventHandler(ByVal sender As Object, ByVal e As RefreshXmlCacheCompletedEventArgs)

    ''' <summary>Outcome of GetVersionsAsync: Result rethrows the call's error, if any.</summary>
    Public Class GetVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Array of returned values from the asynchronous call; the return value sits in element 0.
        ''' </summary>
        Private ReadOnly results() As Object

        ''' <summary>
        ''' Friend restricts construction to this assembly; exception, cancelled and userState go to
        ''' AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetVersionsResultProduct()
            Get
                ' Throws InvalidOperationException when the call was cancelled, or
                ' TargetInvocationException wrapping Error when it failed, so results is read only
                ' after success.
                Me.RaiseExceptionIfNecessary()
                ' Casts element 0 to the operation's product array; no copy is made, so the caller
                ' gets the deserialized array itself.
                Return CType(Me.results(0), GetVersionsResultProduct())
            End Get
        End Property
    End Class

    Public Class GetVersions2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private ReadOnly results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetVersions2ResultProduct()
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GetVersions2ResultProduct())
            End Get
        End Property
    End Class

    Public Class GetSpecificVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private ReadOnly results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetSpecificVersionResultProduct()
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GetSpecificVersionResultProduct())
            End Get
        End Property
    End Class

    Public Class GetAllVersionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private ReadOnly results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetAllVersionsResultProduct()
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GetAllVersionsResultProduct())
            End Get
        End Property
    End Class

    Public Class RefreshXmlCacheCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private ReadOnly results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Unlike the other four, this operation returns a single Boolean rather than a product
        ''' array.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary()
                ' CType unboxes the stored value; reaching this line means
                ' RaiseExceptionIfNecessary found no error or cancellation.
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

End Namespace
