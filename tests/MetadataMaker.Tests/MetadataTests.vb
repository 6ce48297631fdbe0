Imports System.IO
Imports System.Text
Imports Xunit
Imports MetadataMaker

''' <summary>
''' Each test works in a temporary folder named with a fresh GUID and deletes it in Finally, so a
''' failed assertion still leaves nothing behind.
''' </summary>
Public Class MetadataTests

    ' A one-page PDF with a classic cross-reference table, written byte by byte.
    Private Shared Sub WriteSmallPdf(ByVal path As String)
        ' Objects are numbered 1 to 4 by their position here. The references 2 0 R, 3 0 R and 4 0
        ' R in the objects and trailer depend on this order.
        Dim objs() As String = {
            "<< /Type /Catalog /Pages 2 0 R >>",
            "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 200 200] >>",
            "<< /Title (Interim Certificate) >>"}
        ' All the text is ASCII, so the builder's length equals the byte offset in the file. For
        ' example, object 1 starts at 9, the length of the header plus its line feed.
        Dim sb As New StringBuilder("%PDF-1.4" & vbLf)
        Dim offsets As New List(Of Integer)
        For i As Integer = 0 To objs.Length - 1
            ' The offset is taken before the object is appended, so each xref entry points at its
            ' obj line.
            offsets.Add(sb.Length)
            sb.Append(i + 1 & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref As Integer = sb.Length
        ' Each cross-reference entry must be exactly 20 bytes. Ten digits, a space, five digits, a
        ' space and a letter make 18, and CRLF makes 20, so vbCrLf is needed here, not vbLf.
        sb.Append("xref" & vbLf & "0 5" & vbLf & "0000000000 65535 f" & vbCrLf)
        For Each o As Integer In offsets
            sb.Append(o.ToString("D10") & " 00000 n" & vbCrLf)
        Next
        ' /Size 5 counts the free entry 0 plus the four objects. /Info 4 0 R supplies the title
        ' that is read back later.
        sb.Append("trailer" & vbLf & "<< /Size 5 /Root 1 0 R /Info 4 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        File.WriteAllText(path, sb.ToString(), Encoding.ASCII)
    End Sub

    Private Shared Function WriteJobData(ByVal dir As String) As String
        Dim path As String = IO.Path.Combine(dir, "JobData.xml")
        ' OutputDirectory is the test folder. The Amount holds a £ sign, so non-ASCII text must
        ' survive into the metadata.
        File.WriteAllText(path, "<Project OutputDirectory=""" & dir & """><Contract Reference=""J1""><DraftForms>" &
            "<InterimCertificate><Form FormCode=""SBC 05 IC"" FormRef=""F-0001"" FormTitle=""Interim Certificate"" HowMany=""1""/>" &
            "<SeqNumber>3</SeqNumber><Amount>1250.00 £</Amount></InterimCertificate></DraftForms></Contract></Project>")
        Return path
    End Function

    <Fact>
    Public Sub AssignMetadataToForm_WritesMetadataThatReadsBack_AndThePdfStaysValid()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mdtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim pdf As String = Path.Combine(dir, "J1_Interim_3_D.pdf")
            WriteSmallPdf(pdf)
            Dim jobData As String = WriteJobData(dir)
            Dim compiler As New clsCAMetadataCompiler
            ' Before stamping, the file is not recognised as NBSCA and ReadMetadata gives an empty
            ' string.
            Assert.False(compiler.IsNBSCA(pdf))
            Assert.Equal("", compiler.ReadMetadata(pdf))

            ' F-0001 matches the FormRef attribute of the job data's Form element.
            Assert.True(compiler.AssignMetadataToForm("F-0001", jobData, pdf))

            Dim meta As String = compiler.ReadMetadata(pdf)
            Assert.Contains("<nbsca:FormRef>F-0001</nbsca:FormRef>", meta)
            Assert.Contains("<nbsca:ContractReference>J1</nbsca:ContractReference>", meta)
            Assert.Contains("1250.00 £", meta)
            Assert.True(compiler.IsNBSCA(pdf))

            ' Another reader opens the stamped file and finds the page, the title and the metadata stream.
            Using doc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(pdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                Assert.Equal(1, doc.PageCount)
                Assert.Equal("Interim Certificate", doc.Info.Title)
                ' The metadata stream is reached from the catalog's /Metadata entry and decoded as
                ' UTF-8 to find the form reference.
                Dim metaStream = CType(doc.Internals.Catalog.Elements.GetObject("/Metadata"), PdfSharp.Pdf.PdfDictionary)
                Assert.Contains("F-0001", Encoding.UTF8.GetString(metaStream.Stream.Value))
            End Using

            ' A form reference the job data does not hold: refused, file untouched.
            Dim before() As Byte = File.ReadAllBytes(pdf)
            Assert.False(compiler.AssignMetadataToForm("NO-SUCH-FORM", jobData, pdf))
            Assert.Equal(before, File.ReadAllBytes(pdf))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub AssignMetadataToForm_WithDocumentDataDictionary_WritesTheInfoEntries()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mdtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim pdf As String = Path.Combine(dir, "a.pdf")
            WriteSmallPdf(pdf)
            ' These values replace the PDF's own Title, "Interim Certificate", and add an Author.
            Dim ddd As New clsDocumentDataDictionary With {.Title = "Certificate (draft)", .Author = "Contract Administrator"}
            ' A single keyword reads back as the plain string "J1".
            ddd.AddKeyword("J1")
            Assert.True(New clsCAMetadataCompiler().AssignMetadataToForm("F-0001", WriteJobData(dir), pdf, ddd))
            Using doc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(pdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                Assert.Equal("Certificate (draft)", doc.Info.Title)
                Assert.Equal("Contract Administrator", doc.Info.Author)
                Assert.Equal("J1", doc.Info.Keywords)
            End Using
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub AssignAllMetadata_FormWithoutFormElement_FailsAndLeavesTheOtherFormsPdfs()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mdtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "CAFs"))
        Try
            Dim pdf As String = Path.Combine(dir, "CAFs", "J1_Interim_3_D.pdf")
            WriteSmallPdf(pdf)
            WriteSmallPdf(Path.Combine(dir, "CAFs", "J1_Interim_3_D_T.pdf"))
            ' The second form has no Form element, so no file name can be made for it.
            Dim jobData As String = Path.Combine(dir, "JobData.xml")
            ' StatementOfRetention has a SeqNumber but no Form element, while InterimCertificate
            ' has a Form element with FormRef F-0001.
            File.WriteAllText(jobData, "<Project OutputDirectory=""" & dir & """><Contract Reference=""J1""><DraftForms>" &
                "<InterimCertificate><Form FormCode=""SBC 05 IC"" FormRef=""F-0001""/><SeqNumber>3</SeqNumber></InterimCertificate>" &
                "<StatementOfRetention><SeqNumber>1</SeqNumber></StatementOfRetention></DraftForms></Contract></Project>")
            Dim colSuccesses As New Collection, colFailures As New Collection
            Dim compiler As New clsCAMetadataCompiler

            compiler.AssignAllMetadata(jobData, colSuccesses, colFailures)

            ' Both counts go into one array, so a failure shows the two counts together.
            Assert.Equal({2, 2}, {colSuccesses.Count, colFailures.Count})
            ' The first form's PDF is still stamped, so the failing form does not stop the others.
            Assert.Contains("<nbsca:FormRef>F-0001</nbsca:FormRef>", compiler.ReadMetadata(pdf))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
