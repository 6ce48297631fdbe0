Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

''' <summary>
''' A PDF file read into a clsBinaryData buffer, with what the metadata compiler needs: the job's
''' metadata for one form is attached as the document's XMP metadata stream (with the form's data in
''' its own namespace), and the document information dictionary is written from
''' DocumentDataDictionary when that has been set. Saving appends an incremental update (the new
''' objects, a new catalog, a cross-reference section and a trailer pointing back to the previous
''' one), so the original bytes stay as they were and the file stays a valid PDF. Reading follows the
''' last trailer to the catalog and its /Metadata stream.
''' </summary>
Public Class clsPDFDOM
    Inherits clsBinaryData

    ''' <summary>
    ''' Namespace of the form metadata elements; ContainsNBSCAMetadata searches for this same text
    ''' to decide whether a document carries them.
    ''' </summary>
    Public Const STR_NBSCA_METADATA_NAMESPACE As String = "http://ns.example/nbsca/metadata/1.0/"
    ''' <summary>
    ''' Written as the id of the opening xpacket processing instruction.
    ''' </summary>
    Private Const STR_XMP_PACKET_ID As String = "W5M0MpCehiHzreSzNTczkc9d"

    ''' <summary>
    ''' ISO-8859-1 maps every byte to exactly one character and back. Lengths and positions in text
    ''' read or written with it therefore equal byte offsets in buffer, which DictionaryAt,
    ''' StreamData and AppendUpdate rely on.
    ''' </summary>
    Private Shared ReadOnly m_latin1 As Encoding = Encoding.GetEncoding(28591)
    Private m_objDdd As New clsDocumentDataDictionary
    ''' <summary>
    ''' Metadata waiting to be written, where Nothing means none is pending. attachMetadata sets it,
    ''' the metadata property reads it first, and both load and AppendUpdate clear it.
    ''' </summary>
    Private m_strNewMetadata As String

    Public Property DocumentDataDictionary As clsDocumentDataDictionary
        Get
            Return m_objDdd
        End Get
        Set(ByVal value As clsDocumentDataDictionary)
            m_objDdd = value
        End Set
    End Property

    ''' <summary>Reads the file; False when it is not a PDF (no header or no startxref).</summary>
    Public Shadows Function load(ByVal filename As String) As Boolean
        ' Cleared first so that metadata attached while a previous file was loaded is not written
        ' into this one.
        m_strNewMetadata = Nothing
        If Not MyBase.load(filename) Then Return False
        Dim header As Integer = find("%PDF-")
        ' The header must start within the first 1024 bytes; a negative position from find counts
        ' as not found.
        Return header >= 0 AndAlso header < 1024 AndAlso revFind("startxref") > 0
    End Function

    ''' <summary>
    ''' Attaches the metadata of the form whose Form element has FormRef = sFormRef in the job XML
    ''' file. False when the file has no such form. bUseJobDataAsIs: the job data is taken as it is in
    ''' the file (it is neither validated nor updated here).
    ''' </summary>
    Public Function attachMetadata(ByVal sFormRef As String, ByVal jobXMLfilename As String, ByVal bUseJobDataAsIs As Boolean) As Boolean
        Dim jobXML As New XmlDocument
        jobXML.Load(jobXMLfilename)
        ' Only the first Form whose FormRef matches is used, and its parent element is passed on
        ' as the form node.
        For Each formElement As XmlElement In jobXML.SelectNodes("//Form[@FormRef]")
            If formElement.GetAttribute("FormRef") = sFormRef AndAlso formElement.ParentNode IsNot Nothing Then
                attachMetadata(formElement.ParentNode)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Attaches the metadata of a form node of the job XML (the element holding the Form element):
    ''' its reference, code, title and type, the contract reference and the form's XML.
    ''' </summary>
    Public Sub attachMetadata(ByVal formNode As XmlNode)
        ' formElement is Nothing when the node has no direct Form child. The FormRef, FormCode and
        ' FormTitle elements are then left out, while FormType and FormData are still written.
        Dim formElement As XmlElement = TryCast(formNode.SelectSingleNode("Form"), XmlElement)
        Dim contract As XmlAttribute = Nothing
        ' The contract reference is read from the whole document, not from the form node.
        If formNode.OwnerDocument IsNot Nothing Then contract = TryCast(formNode.OwnerDocument.SelectSingleNode("/Project/Contract/@Reference"), XmlAttribute)

        Dim sb As New StringBuilder
        Dim settings As New XmlWriterSettings With {.OmitXmlDeclaration = True, .Indent = True}
        Using w As XmlWriter = XmlWriter.Create(sb, settings)
            ' The begin attribute holds the byte-order-mark character U+FEFF.
            w.WriteProcessingInstruction("xpacket", "begin=""" & ChrW(&HFEFF) & """ id=""" & STR_XMP_PACKET_ID & """")
            w.WriteStartElement("x", "xmpmeta", "adobe:ns:meta/")
            w.WriteStartElement("rdf", "RDF", "http://www.w3.org/1999/02/22-rdf-syntax-ns#")
            w.WriteStartElement("rdf", "Description", "http://www.w3.org/1999/02/22-rdf-syntax-ns#")
            w.WriteAttributeString("rdf", "about", "http://www.w3.org/1999/02/22-rdf-syntax-ns#", "")
            w.WriteAttributeString("xmlns", "nbsca", Nothing, STR_NBSCA_METADATA_NAMESPACE)
            If formElement IsNot Nothing Then
                w.WriteElementString("nbsca", "FormRef", STR_NBSCA_METADATA_NAMESPACE, formElement.GetAttribute("FormRef"))
                w.WriteElementString("nbsca", "FormCode", STR_NBSCA_METADATA_NAMESPACE, formElement.GetAttribute("FormCode"))
                w.WriteElementString("nbsca", "FormTitle", STR_NBSCA_METADATA_NAMESPACE, formElement.GetAttribute("FormTitle"))
            End If
            w.WriteElementString("nbsca", "FormType", STR_NBSCA_METADATA_NAMESPACE, formNode.Name)
            If contract IsNot Nothing Then w.WriteElementString("nbsca", "ContractReference", STR_NBSCA_METADATA_NAMESPACE, contract.Value)
            ' WriteElementString escapes the markup, so the form's XML is stored as text inside
            ' FormData, not as child elements.
            w.WriteElementString("nbsca", "FormData", STR_NBSCA_METADATA_NAMESPACE, formNode.OuterXml)
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteProcessingInstruction("xpacket", "end=""w""")
        End Using
        ' The metadata is only stored here; the file's bytes change when saveAs calls
        ' AppendUpdate.
        m_strNewMetadata = sb.ToString()
    End Sub

    ''' <summary>The XMP metadata of the document ("" when it has none).</summary>
    Public ReadOnly Property metadata As String
        Get
            If m_strNewMetadata IsNot Nothing Then Return m_strNewMetadata
            ' Otherwise the chain is read from the file: the last trailer, its /Root catalog, the
            ' catalog's /Metadata reference, then that stream decoded as UTF-8. A missing
            ' reference at any step gives "".
            Dim root() As Integer = RefIn(LastTrailer(), "Root")
            If root Is Nothing Then Return ""
            Dim metaRef() As Integer = RefIn(ObjectDictionary(root(0), root(1)), "Metadata")
            If metaRef Is Nothing Then Return ""
            Return Encoding.UTF8.GetString(StreamData(metaRef(0), metaRef(1)))
        End Get
    End Property

    Public ReadOnly Property ContainsNBSCAMetadata As Boolean
        Get
            ' A plain substring test on the whole XMP text.
            Return metadata.Contains(STR_NBSCA_METADATA_NAMESPACE)
        End Get
    End Property

    ''' <summary>Writes the document, with the metadata and information attached, to filename.</summary>
    Public Function saveAs(ByVal filename As String) As Boolean
        ' With nothing pending, the loaded bytes are written unchanged. The document data
        ' dictionary is not reset after an update, so each later saveAs appends another
        ' information object while it is still set.
        If m_strNewMetadata IsNot Nothing OrElse (m_objDdd IsNot Nothing AndAlso m_objDdd.IsSet) Then AppendUpdate()
        File.WriteAllBytes(filename, buffer)
        Return True
    End Function

#Region "Reading the file structure"

    Private Function Latin1Text(ByVal start As Integer, ByVal length As Integer) As String
        Return m_latin1.GetString(buffer, start, length)
    End Function

    ' The dictionary (<< ... >>, nested ones included) that starts at p.
    Private Function DictionaryAt(ByVal p As Integer) As String
        ' Bytes 60 and 62 are '<' and '>'. Only doubled brackets change the depth, so the single
        ' '<' of a hex string is stepped over. Example: "<< /A << /B 1 >> >>" goes to depth 1, 2,
        ' 1, 0 and is returned whole, with both delimiters.
        Dim depth As Integer = 0
        Dim i As Integer = p
        While i < buffer.Length - 1
            If buffer(i) = 60 AndAlso buffer(i + 1) = 60 Then
                depth += 1
                i += 2
            ElseIf buffer(i) = 62 AndAlso buffer(i + 1) = 62 Then
                depth -= 1
                i += 2
                If depth = 0 Then Return Latin1Text(p, i - p)
            Else
                i += 1
            End If
        End While
        ' Reached when the brackets have not balanced by the end of the buffer.
        Throw New InvalidDataException("Unterminated dictionary")
    End Function

    Private Function StartXref() As Integer
        Dim length As Integer
        ' Adding 9 skips the keyword itself; the number after it is the offset of the last
        ' cross-reference section.
        Return readNumber(nextNumericChar(revFind("startxref") + 9), length)
    End Function

    ' The last trailer dictionary (or the dictionary of a cross-reference stream).
    Private Function LastTrailer() As String
        Dim xref As Integer = StartXref()
        ' A classic section starts with "xref" and is followed by its trailer dictionary.
        ' Otherwise the offset points at a cross-reference stream object, whose own dictionary
        ' stands in for the trailer.
        If Latin1Text(xref, 4) = "xref" Then Return DictionaryAt(find("<<", find("trailer", xref)))
        Return DictionaryAt(find("<<", xref))
    End Function

    Private Shared Function RefIn(ByVal dict As String, ByVal key As String) As Integer()
        ' Takes the first indirect reference for the key, so "/Root 1 0 R" gives {1, 0}; a missing
        ' key or a direct value gives Nothing.
        Dim m As Match = Regex.Match(dict, "/" & key & "\s+(\d+)\s+(\d+)\s+R")
        If Not m.Success Then Return Nothing
        Return New Integer() {CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)}
    End Function

    ' Where the latest definition of object num gen begins (after "obj").
    Private Function ObjectStart(ByVal num As Integer, ByVal gen As Integer) As Integer
        Dim key As String = num & " " & gen & " obj"
        ' Searching from the end finds the latest definition, since an incremental update adds it
        ' after the earlier ones.
        Dim p As Integer = revFind(key)
        ' The byte before the match must be LF, CR or space. A search for "1 0 obj" therefore
        ' skips the tail of "21 0 obj" and keeps looking further back.
        While p > 0 AndAlso Not (buffer(p - 1) = 10 OrElse buffer(p - 1) = 13 OrElse buffer(p - 1) = 32)
            p = revFind(key, p - 1)
        End While
        If p < 0 Then Throw New InvalidDataException("Object " & num & " not found")
        Return p + key.Length
    End Function

    Private Function ObjectDictionary(ByVal num As Integer, ByVal gen As Integer) As String
        Return DictionaryAt(find("<<", ObjectStart(num, gen)))
    End Function

    Private Function StreamData(ByVal num As Integer, ByVal gen As Integer) As Byte()
        Dim start As Integer = find("<<", ObjectStart(num, gen))
        Dim dict As String = DictionaryAt(start)
        Dim length As Integer
        Dim lengthRef() As Integer = RefIn(dict, "Length")
        If lengthRef IsNot Nothing Then
            ' An indirect /Length is read as the number that follows that object's "obj" keyword.
            Dim p As Integer = ObjectStart(lengthRef(0), lengthRef(1))
            Dim n As Integer
            length = readNumber(nextNumericChar(p), n)
        Else
            length = CInt(Regex.Match(dict, "/Length\s+(\d+)").Groups(1).Value)
        End If
        ' Adding 6 skips the keyword; one optional CR and one optional LF end the keyword line
        ' before the data.
        Dim data As Integer = find("stream", start + dict.Length) + 6
        If buffer(data) = 13 Then data += 1
        If buffer(data) = 10 Then data += 1
        Dim bytes(length - 1) As Byte
        Array.Copy(buffer, data, bytes, 0, length)
        If dict.Contains("/FlateDecode") Then
            ' The first two bytes are the zlib header, which DeflateStream does not read because
            ' it expects raw deflate data. The test matches /FlateDecode anywhere in the
            ' dictionary.
            Using input As New MemoryStream(bytes, 2, bytes.Length - 2), z As New Compression.DeflateStream(input, Compression.CompressionMode.Decompress), output As New MemoryStream
                z.CopyTo(output)
                Return output.ToArray()
            End Using
        End If
        Return bytes
    End Function

#End Region

#Region "Writing the update"

    Private Shared Function PdfString(ByVal s As String) As String
        Dim ascii As Boolean = True
        ' Any character above 126 switches the whole string to the hex form.
        For Each c As Char In s
            If AscW(c) > 126 Then ascii = False
        Next
        ' Backslashes are escaped first so that the backslashes added before parentheses are not
        ' doubled.
        If ascii Then Return "(" & s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ")"
        ' The text is written as UTF-16BE after the FEFF marker, two hex digits per byte, so "é"
        ' gives <FEFF00E9>.
        Dim sb As New StringBuilder("<FEFF")
        For Each b As Byte In Encoding.BigEndianUnicode.GetBytes(s)
            sb.Append(b.ToString("X2"))
        Next
        Return sb.Append(">").ToString()
    End Function

    Private Shared Function PdfDate(ByVal d As Date) As String
        ' No time zone part is written.
        Return "(D:" & d.ToString("yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture) & ")"
    End Function

    Private Function InfoDictionary() As String
        Dim sb As New StringBuilder("<<")
        Dim add = Sub(key As String, value As String)
                      ' A null or empty value leaves its key out of the dictionary, so an empty
                      ' keyword list adds no /Keywords.
                      If Not String.IsNullOrEmpty(value) Then sb.Append(" /" & key & " " & PdfString(value))
                  End Sub
        add("Title", m_objDdd.Title)
        add("Author", m_objDdd.Author)
        add("Subject", m_objDdd.Subject)
        Dim words As New List(Of String)
        For Each k As Object In m_objDdd.Keywords
            words.Add(CStr(k))
        Next
        ' Example: the keywords "a" and "b" give /Keywords (a; b).
        add("Keywords", String.Join("; ", words))
        add("Creator", m_objDdd.Creator)
        add("Producer", m_objDdd.Producer)
        ' Date.MinValue marks a date that has not been set.
        If m_objDdd.CreationDate <> Date.MinValue Then sb.Append(" /CreationDate " & PdfDate(m_objDdd.CreationDate))
        If m_objDdd.ModDate <> Date.MinValue Then sb.Append(" /ModDate " & PdfDate(m_objDdd.ModDate))
        Return sb.Append(" >>").ToString()
    End Function

    Private Sub AppendUpdate()
        Dim trailer As String = LastTrailer()
        ' prev is the offset of the section this update follows, and it becomes the new trailer's
        ' /Prev.
        Dim prev As Integer = StartXref()
        Dim size As Integer = CInt(Regex.Match(trailer, "/Size\s+(\d+)").Groups(1).Value)
        Dim root() As Integer = RefIn(trailer, "Root")
        Dim info() As Integer = RefIn(trailer, "Info")
        Dim id As Match = Regex.Match(trailer, "/ID\s*\[[^\]]*\]")

        Dim update As New MemoryStream
        Dim offsets As New SortedDictionary(Of Integer, Integer())   ' object number -> {offset, generation}
        ' Offsets are absolute in the combined file: the old length plus the position within
        ' update.
        Dim baseOffset As Integer = buffer.Length
        Dim write = Sub(s As String)
                        Dim b() As Byte = m_latin1.GetBytes(s)
                        update.Write(b, 0, b.Length)
                    End Sub
        ' Makes the first new object start on its own line, which ObjectStart's check of the
        ' preceding byte needs when the object is read back.
        If buffer(buffer.Length - 1) <> 10 AndAlso buffer(buffer.Length - 1) <> 13 Then write(vbLf)

        If m_strNewMetadata IsNot Nothing Then
            Dim meta() As Byte = Encoding.UTF8.GetBytes(m_strNewMetadata)
            ' New objects take numbers from the old /Size upward. With /Size 10 and both parts
            ' pending, the metadata stream is object 10, the information dictionary is object 11,
            ' and the new trailer says /Size 12.
            Dim metaNum As Integer = size
            size += 1
            offsets(metaNum) = {baseOffset + CInt(update.Length), 0}
            write(metaNum & " 0 obj" & vbLf & "<< /Type /Metadata /Subtype /XML /Length " & meta.Length & " >>" & vbLf & "stream" & vbLf)
            update.Write(meta, 0, meta.Length)
            write(vbLf & "endstream" & vbLf & "endobj" & vbLf)

            ' The catalog keeps its number and generation. Any old /Metadata reference is removed
            ' and the new one is put at the front, with Substring(2) dropping the original "<<".
            Dim catalog As String = Regex.Replace(ObjectDictionary(root(0), root(1)), "/Metadata\s+\d+\s+\d+\s+R", "")
            catalog = "<< /Metadata " & metaNum & " 0 R" & catalog.Substring(2)
            offsets(root(0)) = {baseOffset + CInt(update.Length), root(1)}
            write(root(0) & " " & root(1) & " obj" & vbLf & catalog & vbLf & "endobj" & vbLf)
        End If

        If m_objDdd IsNot Nothing AndAlso m_objDdd.IsSet Then
            ' The new information dictionary replaces whatever /Info the old trailer named.
            info = {size, 0}
            size += 1
            offsets(info(0)) = {baseOffset + CInt(update.Length), 0}
            write(info(0) & " 0 obj" & vbLf & InfoDictionary() & vbLf & "endobj" & vbLf)
        End If

        Dim xref As Integer = baseOffset + CInt(update.Length)
        write("xref" & vbLf)
        For Each kv As KeyValuePair(Of Integer, Integer()) In offsets
            ' Each object gets its own one-entry subsection, in ascending order from the
            ' SortedDictionary. A 10-digit offset, a 5-digit generation, " n" and CRLF make every
            ' entry 20 bytes, as the cross-reference format requires.
            write(kv.Key & " 1" & vbLf & kv.Value(0).ToString("D10") & " " & kv.Value(1).ToString("D5") & " n" & vbCrLf)
        Next
        ' When no new information object was written, the old /Info reference, if there was one,
        ' is carried over; the /ID array is copied as it was.
        Dim t As String = "trailer" & vbLf & "<< /Size " & size & " /Root " & root(0) & " " & root(1) & " R"
        If info IsNot Nothing Then t &= " /Info " & info(0) & " " & info(1) & " R"
        If id.Success Then t &= " " & id.Value
        write(t & " /Prev " & prev & " >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)

        ' The update is appended after the original bytes, which stay unchanged. Clearing the
        ' pending metadata makes later reads follow the new catalog.
        Dim all(buffer.Length + CInt(update.Length) - 1) As Byte
        Array.Copy(buffer, all, buffer.Length)
        update.ToArray().CopyTo(all, buffer.Length)
        buffer = all
        m_strNewMetadata = Nothing
    End Sub

#End Region

End Class
