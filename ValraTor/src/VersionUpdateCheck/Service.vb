' The client of the version web service (web reference VersionUpdateCheck), with only what the LAN
' settings tab's connection test calls: GetVersions with its clsSoapHeaderAuth header.
' Its address is My.Settings.ValraTor_VersionUpdateCheck_Service (this machine).
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VersionUpdateCheck

    <System.ComponentModel.DesignerCategoryAttribute("code"), _
     WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")> _
    Public Class Service
        Inherits SoapHttpClientProtocol

        Private clsSoapHeaderAuthValueField As clsSoapHeaderAuth

        Public Sub New()
            MyBase.New()
            Me.Url = My.MySettings.Default.ValraTor_VersionUpdateCheck_Service
        End Sub

        Public Property clsSoapHeaderAuthValue() As clsSoapHeaderAuth
            Get
                Return Me.clsSoapHeaderAuthValueField
            End Get
            Set(ByVal value As clsSoapHeaderAuth)
                Me.clsSoapHeaderAuthValueField = value
            End Set
        End Property

        <SoapHeaderAttribute("clsSoapHeaderAuthValue"), _
         SoapDocumentMethodAttribute("http://tempuri.org/GetVersions", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function GetVersions() As <XmlArrayAttribute([Namespace]:=""), XmlArrayItemAttribute("Product", IsNullable:=False)> GetVersionsResultProduct()
            Dim results() As Object = Me.Invoke("GetVersions", New Object(-1) {})
            Return CType(results(0), GetVersionsResultProduct())
        End Function
    End Class

    <XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=False)> _
    Public Class clsSoapHeaderAuth
        Inherits SoapHeader

        Public Username As String
        Public Password As String
        Public KeyString As String
    End Class

    ''' <summary>One product of the GetVersions answer; the connection test only counts the answer.</summary>
    <XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://tempuri.org/")> _
    Public Class GetVersionsResultProduct
    End Class
End Namespace
