' Stand-in for the vendor's version web service (Service.asmx, SOAP 1.1), which can't be had here:
' on this machine's loopback it answers GetVersions (document/literal, namespace http://tempuri.org/,
' with its clsSoapHeaderAuth header) from a versions file read on every call, and no other operation.
' The credentials and licence key in the header grant nothing: they are read and ignored.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

''' <summary>
''' Serves SOAP requests in a loop: each accepted request re-arms BeginGetContext before it is
''' handled, so calls can overlap, and closing the listener in Dispose makes the pending
''' EndGetContext throw, which ends the loop. Answer sends a 500 fault for a body that is not XML,
''' for a SOAPAction or body element other than GetVersions, or for a missing header; otherwise it
''' copies every Product child of the versions file's root into GetVersionsResult. Reply builds the
''' whole envelope in memory first, so ContentLength64 can be set before anything is written.
''' </summary>
Public Class VersionServer
    Implements IDisposable

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const ServiceNs As String = "http://tempuri.org/"

    Private ReadOnly m_listener As New HttpListener
    Private ReadOnly m_strVersionsFile As String

    ''' <summary>Where each call is noted (Nothing: nowhere).</summary>
    Public Log As TextWriter

    ''' <summary>Listens on http://127.0.0.1:port/ (any path, e.g. /Service.asmx) until disposed.</summary>
    Public Sub New(ByVal intPort As Integer, ByVal strVersionsFile As String)
        m_strVersionsFile = strVersionsFile
        m_listener.Prefixes.Add("http://127.0.0.1:" & intPort & "/")
        m_listener.Start()
        m_listener.BeginGetContext(AddressOf OnRequest, Nothing)
    End Sub

    Private Sub OnRequest(ByVal ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = m_listener.EndGetContext(ar)
            m_listener.BeginGetContext(AddressOf OnRequest, Nothing)
        Catch ex As Exception
            Return ' stopped
        End Try
        Try
            Answer(ctx)
        Catch ex As Exception
            Reply(ctx, 500, Sub(w) WriteFault(w, "soap:Server", ex.Message))
        End Try
    End Sub

    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim doc As New XmlDocument
        Try
            doc.Load(ctx.Request.InputStream)
        Catch ex As XmlException
            Reply(ctx, 500, Sub(w) WriteFault(w, "soap:Client", "The request is not a SOAP envelope."))
            Return
        End Try
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soap", SoapNs)
        ns.AddNamespace("t", ServiceNs)

        Dim strAction As String = If(ctx.Request.Headers("SOAPAction"), "").Trim(""""c)
        If strAction <> ServiceNs & "GetVersions" OrElse doc.SelectSingleNode("/soap:Envelope/soap:Body/t:GetVersions", ns) Is Nothing Then
            Reply(ctx, 500, Sub(w) WriteFault(w, "soap:Client", "Server did not recognize the value of HTTP Header SOAPAction: " & strAction & "."))
            Return
        End If
        Dim auth As XmlNode = doc.SelectSingleNode("/soap:Envelope/soap:Header/t:clsSoapHeaderAuth", ns)
        If auth Is Nothing Then
            Reply(ctx, 500, Sub(w) WriteFault(w, "soap:Client", "The clsSoapHeaderAuth header is missing."))
            Return
        End If
        If Log IsNot Nothing Then
            Dim product As XmlNode = auth.SelectSingleNode("t:ProductName", ns)
            Log.WriteLine("GetVersions from " & If(product Is Nothing, "(no product name)", product.InnerText))
        End If

        Dim versions As New XmlDocument
        versions.Load(m_strVersionsFile)
        Reply(ctx, 200, Sub(w)
                            w.WriteStartElement("GetVersionsResponse", ServiceNs)
                            w.WriteStartElement("GetVersionsResult", "")
                            For Each p As XmlNode In versions.SelectNodes("/*/Product")
                                p.WriteTo(w)
                            Next
                            w.WriteEndElement()
                            w.WriteEndElement()
                        End Sub)
    End Sub

    Private Shared Sub WriteFault(ByVal w As XmlWriter, ByVal strCode As String, ByVal strText As String)
        w.WriteStartElement("soap", "Fault", SoapNs)
        w.WriteElementString("faultcode", "", strCode)
        w.WriteElementString("faultstring", "", strText)
        w.WriteEndElement()
    End Sub

    ''' <summary>Sends a SOAP envelope whose body is written by writeBody.</summary>
    Private Shared Sub Reply(ByVal ctx As HttpListenerContext, ByVal intStatus As Integer, ByVal writeBody As Action(Of XmlWriter))
        Dim buffer As New MemoryStream
        Using w As XmlWriter = XmlWriter.Create(buffer, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            w.WriteStartDocument()
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            writeBody(w)
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        ctx.Response.StatusCode = intStatus
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = buffer.Length
        ctx.Response.OutputStream.Write(buffer.ToArray(), 0, CInt(buffer.Length))
        ctx.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_listener.Close()
    End Sub
End Class

''' <summary>VersionService.exe [port] [versions file]: port 8731 and versions.xml beside the program by default.</summary>
Public Module VersionServiceProgram
    Sub Main(ByVal args() As String)
        Dim intPort As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        Dim strFile As String = If(args.Length > 1, Path.GetFullPath(args(1)), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "versions.xml"))
        Dim server As New VersionServer(intPort, strFile) With {.Log = Console.Out}
        Console.WriteLine("Version service stand-in on http://127.0.0.1:" & intPort & "/Service.asmx, versions from " & strFile)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
