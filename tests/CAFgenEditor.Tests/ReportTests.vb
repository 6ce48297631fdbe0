Imports System.Text
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFgenEditor
Imports DataDynamics.ActiveReports
Imports PdfSharp.Pdf.Content.Objects

''' <summary>
''' Reports: a form of a job made by the test (values entered in its editor and saved),
''' its report built as frmMain.RunReport builds it (form type, the active job's form, contract and
''' ProjectStore), run and exported as clsExport exports it (Run, then PdfExport/XlsExport.Export of
''' the document); the text of the file is read back.
''' </summary>
Public Class ReportTests

    ''' <summary>RunReport's form type for a form (as frmMain takes it from the form's code).</summary>
    Private Shared Function FormTypeOf(ByVal f As Object) As CAFgenConsts.modPublicValues.FormType
        ' The form arrives as Object and is called late-bound, so any form with
        ' GetForm().GetFormCode works here. Its code is turned into a string before GetFormType
        ' maps it to the FormType that the report constructors take.
        Return GetFormType(f.GetForm().GetFormCode.ToString)
    End Function

    ''' <summary>clsExport.Export: the report is run, then the renderer writes its document; the text read back.</summary>
    Friend Shared Function Pdf(ByVal rep As ActiveReport, Optional ByVal blnRun As Boolean = True) As String
        ' A caller that has already run the report passes False, so the same document is exported
        ' without a second Run. JobReports_PdfAndXls relies on this to export one run both to PDF
        ' and to XLS.
        If blnRun Then rep.Run()
        ' A fresh GUID in "N" form, 32 hex digits without dashes, names the temp file, so repeated
        ' calls never share a path. The file is removed once its text has been read.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")
        Call New Export.Pdf.PdfExport().Export(rep.Document, path)
        Dim sb As New StringBuilder
        ' Import mode is enough to parse each page's content stream. The Using closes the document
        ' before the file is deleted.
        Using doc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(path, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            For Each pg As PdfSharp.Pdf.PdfPage In doc.Pages
                ' Pages are appended in order to one builder, so the assertions search the whole
                ' document as a single string.
                Collect(PdfSharp.Pdf.Content.ContentReader.ReadContent(pg), sb)
            Next
        End Using
        IO.File.Delete(path)
        Return sb.ToString
    End Function

    ''' <summary>The strings shown by the content stream's text operators (Tj, TJ), space-separated.</summary>
    Private Shared Sub Collect(ByVal seq As CSequence, ByVal sb As StringBuilder)
        ' Walks a content sequence recursively. Operand lists and arrays are themselves CSequence,
        ' and only CString items add text, so the operands of any operator other than Tj or TJ are
        ' never visited.
        For Each o As CObject In seq
            If TypeOf o Is COperator Then
                Dim op As COperator = CType(o, COperator)
                ' For Tj the operand list holds one string; for TJ it holds an array that mixes
                ' strings with spacing numbers, and the recursion keeps only the strings. One
                ' space follows each operator, so separate Tj cells read as "10,000.00 0.00
                ' 2,500.00", the spaced runs the tests look for, while the pieces of one TJ join
                ' with no space.
                If op.OpCode.Name = "Tj" OrElse op.OpCode.Name = "TJ" Then Collect(op.Operands, sb) : sb.Append(" ")
            ElseIf TypeOf o Is CString Then
                ' Reached for strings inside an operand list or a nested array, appended in the
                ' order they are met.
                sb.Append(CType(o, CString).Value)
            ElseIf TypeOf o Is CSequence Then
                ' Nested arrays, such as TJ's operand, go through the same walk, so their strings
                ' land in order.
                Collect(CType(o, CSequence), sb)
            End If
        Next
    End Sub

    ''' <summary>clsExport's XLS export of a run report; the cells of the workbook stream read back (numbers as #,##0.00).</summary>
    Private Shared Function Xls(ByVal rep As ActiveReport) As String
        ' The same temp-file scheme as Pdf, with an .xls name. Unlike Pdf this never runs the
        ' report, so the caller must run it first.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xls")
        Dim x As New Export.Xls.XlsExport With {.UseCellMerging = True, .RemoveVerticalSpace = True}
        x.Export(rep.Document, path)
        Dim b As Byte()
        ' The .xls is a compound file: OpenMcdf opens its storage, and the stream named "Workbook"
        ' is copied whole into memory. All three are closed before the file is deleted and the
        ' bytes are parsed.
        Using root As OpenMcdf.RootStorage = OpenMcdf.RootStorage.OpenRead(path), s As IO.Stream = root.OpenStream("Workbook"), ms As New IO.MemoryStream()
            s.CopyTo(ms)
            b = ms.ToArray()
        End Using
        IO.File.Delete(path)
        Dim sb As New StringBuilder, i As Integer = 0
        ' The workbook stream is a run of records, each a two-byte id, a two-byte length and that
        ' many bytes of body. The loop stops once fewer than four bytes remain for a header.
        While i + 4 <= b.Length
            Dim id As Integer = BitConverter.ToUInt16(b, i), len As Integer = BitConverter.ToUInt16(b, i + 2)
            ' Records with id &H204 are read as text: the character count sits at i + 10, a flag
            ' byte at i + 12 and the characters from i + 13. Flag 1 reads n two-byte UTF-16
            ' characters; any other flag reads n single bytes in code page 1252. For example,
            ' "Extra door" with flag 0 has count 10 and takes the ten bytes from i + 13.
            If id = &H204 Then
                Dim n As Integer = BitConverter.ToUInt16(b, i + 10)
                sb.Append(If(b(i + 12) = 1, Encoding.Unicode.GetString(b, i + 13, n * 2), Encoding.GetEncoding(1252).GetString(b, i + 13, n))).Append(" ")
            ElseIf id = &H203 Then
                ' Records with id &H203 have an eight-byte double at i + 10. It is formatted as
                ' #,##0.00, so 2500 reads "2,500.00", the same spelling as the PDF text, and one
                ' list of expected values can serve both exports.
                sb.Append(BitConverter.ToDouble(b, i + 10).ToString("#,##0.00")).Append(" ")
            End If
            ' Every record, read or not, is passed over by its header plus its body: a record at i
            ' = 0 with length 8 moves i to 12.
            i += 4 + len
        End While
        Return sb.ToString
    End Function

    ''' <summary>Where (points from the page's left) the run report first shows a word: the Td moves of its text block added up.</summary>
    Private Shared Function XOf(ByVal rep As ActiveReport, ByVal word As String) As Double
        ' Runs the report itself, so each call is given a freshly built report.
        rep.Run()
        ' found starts at -1, below any real position, so the assertion can tell a word that was
        ' never printed from one printed at x = 0.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf"), x As Double, found As Double = -1
        Call New Export.Pdf.PdfExport().Export(rep.Document, path)
        Using doc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(path, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            ' The operators of all pages are flattened into one sequence in page order. Only
            ' top-level operators are checked, and only Tj is matched, so a word printed through
            ' TJ is never found.
            For Each op As COperator In doc.Pages.Cast(Of PdfSharp.Pdf.PdfPage).SelectMany(Function(pg) PdfSharp.Pdf.Content.ContentReader.ReadContent(pg).OfType(Of COperator)())
                ' Each BT opens a text block and restarts the sum, so x is the word's offset
                ' within its own block. Td adds its first operand, the horizontal move: Td 72 700
                ' then Td 36 -12 in one block gives x = 108. The invariant culture parses the
                ' operand with a dot as the decimal separator.
                If op.OpCode.Name = "BT" Then x = 0
                If op.OpCode.Name = "Td" Then x += Double.Parse(op.Operands(0).ToString, Globalization.CultureInfo.InvariantCulture)
                ' The whole Tj string must equal word. The first match wins, and Exit For ends the
                ' search, so the document is closed and the file deleted before the assertion.
                If op.OpCode.Name = "Tj" AndAlso CType(op.Operands(0), CString).Value = word Then found = x : Exit For
            Next
        End Using
        IO.File.Delete(path)
        ' Fails with the word in the message when no Tj printed it; a position is returned only
        ' after this check.
        Assert.True(found >= 0, "'" & word & "' not printed")
        Return found
    End Function

    ''' <summary>
    ''' Checks each value as a plain substring of the extracted text and fails on the first one
    ''' missing. The whole text goes in the message so the printed output can be read. An empty list
    ''' of values passes.
    ''' </summary>
    Friend Shared Sub AssertHas(ByVal text As String, ByVal ParamArray values() As String)
        For Each v As String In values
            Assert.True(text.Contains(v), "'" & v & "' not in: " & text)
        Next
    End Sub

    ''' <summary>
    ''' The spelling the reports are expected to print: the day without a leading zero and the full
    ''' month name, so 2 September 2024 gives "2 September 2024". Month names follow the current
    ''' culture.
    ''' </summary>
    Private Shared Function LongDate(ByVal d As Date) As String
        Return d.ToString("d MMMM yyyy")
    End Function

    ''' <summary>
    ''' The editor starts with one item, and AddAIItem adds a second, so the 1-based Collection
    ''' holds items 1 and 2. One item adds 2,500 and the other omits 500, so the expected adjusted
    ''' sum, 102,000.00, is 100,000.00 plus 2,500.00 less 500.00.
    ''' </summary>
    <Fact>
    Public Sub Instruction16_ItemsAndAdjustedContractSum()
        Using t As New TestStore(), h As EditorHost = NoticeEditorTests.Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16)
            Dim ed As frmEditorInstruction = h.Editor(Of frmEditorInstruction)()
            ed.AddAIItem()
            EditorHost.Ctl(Of ComboBox)(ed, "cmbCosts").SelectedIndex = 0
            Dim items As Microsoft.VisualBasic.Collection = EditorHost.Field(Of Microsoft.VisualBasic.Collection)(ed, "m_colAIItem")
            CType(items(1), SynoNia.AiItem).ItemTitle = "Extra door"
            CType(items(1), SynoNia.AiItem).ItemAddition = 2500D
            CType(items(2), SynoNia.AiItem).ItemTitle = "Omit shelving"
            CType(items(2), SynoNia.AiItem).ItemOmission = 500D
            h.ClickSave()
            ' Exactly one save shows the click went through before the draft is read back at index
            ' 0.
            Assert.Equal(1, h.Saves)
            Dim f As ArchitectsInstructionType = h.Project.GetContract.GetDraftForms.GetArchitectsInstructionAt(0)
            Dim text As String = Pdf(New ActiveReportInstruction16(FormTypeOf(f), f, h.Project.GetContract, t.Store))
            AssertHas(text, "Hall", "Client Ltd", "Builder Ltd", "Extra door", "Omit shelving", "2,500.00", "500.00", "100,000.00", "102,000.00", LongDate(New Date(2024, 1, 10)))
        End Using
    End Sub

    ''' <summary>
    ''' Issuing the interim certificate first puts it among the issued forms, where index 0 is read
    ''' below, while the final certificate stays a draft.
    ''' </summary>
    <Fact>
    Public Sub InterimAndFinalCertificate16_AmountsDueAndDates()
        Using t As New TestStore()
            Dim id As String = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_IC16)
            PaymentEditorTests.IssueInterimIC16(t, id, 20000D)
            Using h As EditorHost = PaymentEditorTests.Editor(t, id, STR_FORMCODE_FINAL_CERTIFICATE_IC16)
                PaymentEditorTests.Type(EditorHost.Ctl(Of System.Windows.Forms.TextBox)(h.Editor(Of frmEditorFinalCertificate16)(), "txtFldContractSumAdjusted"), "98000")
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim ic As InterimCertificateType = h.Project.GetContract.GetIssuedForms.GetInterimCertificateAt(0)
                Dim text As String = Pdf(New ActiveReportInterimIC16(FormTypeOf(ic), ic, h.Project.GetContract, t.Store))
                ' 95% of 20,000 due, in words too, payable by the due date.
                AssertHas(text, "Library", "Client Ltd", "Builder Ltd", "20,000.00", "19,000.00", "Nineteen Thousand Pounds Only", LongDate(New Date(2024, 6, 30)))
                Dim fc As Object = h.Project.GetContract.GetDraftForms.GetFinalCertificateAt(0)
                text = Pdf(New ActiveReportFinal16(FormTypeOf(fc), fc, h.Project.GetContract, t.Store))
                ' The expected 79,000.00 is the adjusted sum of 98,000.00 less the 19,000.00
                ' already certified on the interim.
                AssertHas(text, "Library", "Builder Ltd", "98,000.00", "19,000.00", "79,000.00")
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub InterimJCT_AndStatementOfRetention()
        ' One host opens both the interim certificate editor and the statement of retention
        ' editor, and the single save leaves each form as a draft at index 0.
        Using t As New TestStore(), h As EditorHost = PaymentEditorTests.Editor(t, PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_JCT98), STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98)
            ' The main contractor's retention row is a user control, and its text boxes are found
            ' inside it by name.
            Dim main As SynoNia.RetentionItem = EditorHost.Ctl(Of SynoNia.RetentionItem)(h.Editor(Of frmEditorRetention)(), "ucRetentionMain")
            PaymentEditorTests.Type(EditorHost.Ctl(Of System.Windows.Forms.TextBox)(main, "txtGrossValuation"), "50000")
            ' With gross valuation and full retention both 50,000, the expected retention is
            ' 2,500.00, which is 5%, leaving a net of 47,500.00 on the certificate.
            PaymentEditorTests.Type(EditorHost.Ctl(Of System.Windows.Forms.TextBox)(main, "txtFullRetention"), "50000")
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Dim c As ContractType = h.Project.GetContract
            Dim ic As InterimCertificateType = c.GetDraftForms.GetInterimCertificateAt(0)
            ' The issuer, not the employer, in the issued-by box.
            AssertHas(Pdf(New ActiveReportInterim(FormTypeOf(ic), ic, c, t.Store)), "Test Practice", "Library", "Client Ltd", "Builder Ltd", "50,000.00", "2,500.00", "47,500.00")
            Dim sr As StatementOfRetentionType = c.GetDraftForms.GetStatementOfRetentionAt(0)
            AssertHas(Pdf(New ActiveReportRetention(FormTypeOf(sr), sr, c, t.Store)), "Library", "50,000.00", "2,500.00")
        End Using
    End Sub

    ''' <summary>
    ''' Four MW16 notices are made in turn on one job, each in its own host, and each is the only
    ''' draft of its kind, so it is read at index 0.
    ''' </summary>
    <Fact>
    Public Sub CompletionNoticesMW16_DatesPrinted()
        Using t As New TestStore()
            Dim id As String = NoticeEditorTests.NewJob(t, STR_CONTRACTFORM_MW16)
            Using h As New EditorHost(t, id, Function(p) NoticeEditorTests.AddForm(t, p, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16))
                NoticeEditorTests.PickDate(EditorHost.Ctl(Of DateTimePicker)(h.Editor(Of frmEditorPracticalCompletionMain16)(), "dtpPracticalCompletionDate"), New Date(2024, 12, 18))
                h.ClickSave()
                Dim f As Object = h.Project.GetContract.GetDraftForms.GetCertificateOfPracticalCompletionAt(0)
                AssertHas(Pdf(New ActiveReportPractical16(FormTypeOf(f), f, h.Project.GetContract, t.Store)), "Hall", "Client Ltd", "Builder Ltd", LongDate(New Date(2024, 12, 18)))
            End Using
            Using h As New EditorHost(t, id, Function(p) NoticeEditorTests.AddForm(t, p, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16))
                NoticeEditorTests.PickDate(EditorHost.Ctl(Of DateTimePicker)(h.Editor(Of frmEditorMakingGoodDefectsMW16)(), "dpMakingGoodDate"), New Date(2025, 6, 30))
                h.ClickSave()
                Dim f As Object = h.Project.GetContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(0)
                AssertHas(Pdf(New ActiveReportDefectMW16(FormTypeOf(f), f, h.Project.GetContract, t.Store)), "Hall", LongDate(New Date(2025, 6, 30)))
            End Using
            Using h As New EditorHost(t, id, Function(p) NoticeEditorTests.AddForm(t, p, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16))
                NoticeEditorTests.PickDate(EditorHost.Ctl(Of DateTimePicker)(h.Editor(Of frmEditorExtensionOfTime16)(), "txtfldExpiryDate"), New Date(2025, 1, 31))
                h.ClickSave()
                Dim f As Object = h.Project.GetContract.GetDraftForms.GetRevisionToCompletionDateAt(0)
                ' 20 December 2024 is not entered in any editor here, so it is printed from data
                ' the job already holds, alongside the new date that was picked.
                AssertHas(Pdf(New ActiveReportExtensionMW16(FormTypeOf(f), f, h.Project.GetContract, t.Store)), "Hall", LongDate(New Date(2024, 12, 20)), LongDate(New Date(2025, 1, 31)))
            End Using
            Using h As New EditorHost(t, id, Function(p) NoticeEditorTests.AddForm(t, p, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16))
                ' Saved with the editor's defaults; the only date expected is the job's 20
                ' December 2024.
                h.ClickSave()
                Dim f As Object = h.Project.GetContract.GetDraftForms.GetCertificateOfNonCompletionAt(0)
                AssertHas(Pdf(New ActiveReportNonCompletionMW16(FormTypeOf(f), f, h.Project.GetContract, t.Store)), "Hall", LongDate(New Date(2024, 12, 20)))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PartialPossession16_PartAndDatePrinted()
        Using t As New TestStore(), h As EditorHost = NoticeEditorTests.Editor(t, STR_CONTRACTFORM_IC16, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16)
            Dim ed As frmEditorPartialPossession16 = h.Editor(Of frmEditorPartialPossession16)()
            ' The rich-text box is reached through Control.Text, which is all the test needs to
            ' set its content.
            EditorHost.Ctl(Of Control)(ed, "rtfPartOfWorks").Text = "The east wing"
            NoticeEditorTests.PickDate(EditorHost.Ctl(Of DateTimePicker)(ed, "cbPossessionDate"), New Date(2024, 9, 2))
            h.ClickSave()
            Dim f As Object = h.Project.GetContract.GetDraftForms.GetPartialPossessionByEmployerAt(0)
            AssertHas(Pdf(New ActiveReportPartial16(FormTypeOf(f), f, h.Project.GetContract, t.Store)), "Hall", "Client Ltd", "Builder Ltd", "The east wing", LongDate(New Date(2024, 9, 2)))
        End Using
    End Sub

    <Fact>
    Public Sub ClerkOfWorksDirection_AndTransmittalOfItsDistributionList()
        Using t As New TestStore(), h As EditorHost = NoticeEditorTests.Editor(t, STR_CONTRACTFORM_JCT98, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98)
            Dim ed As frmEditorClerkOfWorks = h.Editor(Of frmEditorClerkOfWorks)()
            ' Clicking Add creates a new direction control, and the last one found among the
            ' editor's controls is taken as the new one.
            EditorHost.Ctl(Of Button)(ed, "cmdAdd").PerformClick()
            Dim d As SynoNia.ucClerkOfWorksDirection = EditorHost.All(ed).OfType(Of SynoNia.ucClerkOfWorksDirection)().Last()
            d.Number = "1"
            d.Direction = "Open up the drain run"
            ' The distribution list is a separate editor on the same host. Unchecking the item at
            ' index 2 removes the party named in the comment below.
            Dim lv As SynoNia.ucListBox = EditorHost.All(h.Editor(Of frmEditorDistributionList)()).OfType(Of SynoNia.ucListBox)().First()
            lv.Items(2).Checked = False
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Dim f As ClerkOfWorksDirectionType = h.Project.GetContract.GetDraftForms.GetClerkOfWorksDirectionAt(0)
            AssertHas(Pdf(New ActiveReportDirection(FormTypeOf(f), f, h.Project.GetContract, t.Store)), "Hall", "Open up the drain run")
            ' The transmittal is built from the same direction form, with both Boolean arguments
            ' passed as False.
            Dim text As String = Pdf(New ActiveReportTransmittal(FormTypeOf(f), f, h.Project.GetContract, t.Store, False, False))
            ' One row per party the form is sent to: the contractor was left out.
            AssertHas(text, "Hall", "File Copy", "Test Practice", "Employer", "Client Ltd")
            ' DoesNotContain proves the unchecked party is absent from the whole text, not merely
            ' from one row.
            Assert.DoesNotContain("Builder Ltd", text)
        End Using
    End Sub

    ''' <summary>
    ''' Five job-wide reports are built from one saved job: four from the contract and cost tracking
    ''' from the project. Each is run once and read back through both PDF and XLS.
    ''' </summary>
    <Fact>
    Public Sub JobReports_PdfAndXls()
        Using t As New TestStore()
            Dim id As String = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_IC16)
            PaymentEditorTests.IssueInterimIC16(t, id, 20000D)
            Using h As EditorHost = PaymentEditorTests.Editor(t, id, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16)
                Dim ed As frmEditorInstruction = h.Editor(Of frmEditorInstruction)()
                Dim item As SynoNia.AiItem = CType(EditorHost.Field(Of Microsoft.VisualBasic.Collection)(ed, "m_colAIItem")(1), SynoNia.AiItem)
                item.ItemTitle = "Extra door"
                item.ItemAddition = 2500D
                EditorHost.Ctl(Of ComboBox)(ed, "cmbCosts").SelectedIndex = 0
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim c As ContractType = h.Project.GetContract
                Dim reps As New Dictionary(Of String, ActiveReport) From {
                    {"instructions", New ActiveReportJobInstructions(c)}, {"activity", New ActiveReportJobActivity(c)},
                    {"valuation", New ActiveReportJobValuation(c)}, {"financial", New ActiveReportJobFinancial(c)},
                    {"cost tracking", New ActiveReportJobAICostTracking(h.Project)}}
                ' The valuation figures follow from one interim of 20,000: 19,000.00 is 20,000.00
                ' less 1,000.00, and 81,000.00 is 100,000.00 less 19,000.00.
                Dim expect As New Dictionary(Of String, String()) From {
                    {"instructions", {"Library", "Builder Ltd", "£ 100,000.00", "2,500.00"}},
                    {"activity", {"Library", "Builder Ltd", "£ 100,000.00", "Interim Certificate", "Architects/Contract Administrators Instruction"}},
                    {"valuation", {"Library", "Builder Ltd", "£ 100,000.00", "Interim", "20,000.00", "1,000.00", "19,000.00", "81,000.00"}},
                    {"financial", {"Library", "Builder Ltd", "100,000.00", "Interim", "1,000.00", "19,000.00", "SNUM/00001"}},
                    {"cost tracking", {"Library", "Extra door", "2,500.00"}}}
                ' Failures are gathered rather than asserted one by one, so a single run reports
                ' every report and format that lacks a value, each with its full text.
                Dim missing As New List(Of String)
                For Each k As String In reps.Keys
                    Dim rep As ActiveReport = reps(k)
                    ' Run once here: Pdf is told not to run again, and Xls never runs, so both
                    ' exports read the same document.
                    rep.Run()
                    For Each text As String In {Pdf(rep, False), Xls(rep)}
                        ' A missing value records the report's key and that export's text, so a
                        ' report failing in both formats appears twice.
                        If expect(k).Any(Function(v) Not text.Contains(v)) Then missing.Add(k & ": " & text)
                    Next
                Next
                Assert.True(missing.Count = 0, String.Join(vbLf, missing))
            End Using
        End Using
    End Sub

    ''' <summary>A form added to the job, filled in its editor (fill gets the host) and saved; the form and the job's contract, as RunReport takes them.</summary>
    Private Shared Function Made(ByVal t As TestStore, ByVal id As String, ByVal strCode As String, ByVal strKind As String, ByVal fill As Action(Of EditorHost), Optional ByRef c As ContractType = Nothing) As Object
        ' Opens an editor for strCode on job id; fill runs before the save, so it can set controls
        ' through the host.
        Using h As EditorHost = PaymentEditorTests.Editor(t, id, strCode)
            fill(h)
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            ' c is written before the return, so a caller passing it ByRef gets the contract that
            ' holds the new draft. A caller that omits it gets back only the form.
            c = h.Project.GetContract
            ' The getter's name is built from strKind: "RevisionToCompletionDate" calls
            ' GetRevisionToCompletionDateAt(0), late-bound, on the draft forms. The Return inside
            ' Using disposes the host only after the form has been fetched.
            Return CallByName(c.GetDraftForms, "Get" & strKind & "At", CallType.Method, 0)
        End Using
    End Function

    ''' <summary>
    ''' Notices for two contract types are made on two jobs in one store. id is reassigned for the
    ''' second job, and c is refreshed by each Made.
    ''' </summary>
    <Fact>
    Public Sub CompletionNoticesJCT98AndMW05_DatesAndReasonsPrinted()
        Using t As New TestStore()
            Dim id As String = NoticeEditorTests.NewJob(t, STR_CONTRACTFORM_JCT98), c As ContractType = Nothing, f As Object
            f = Made(t, id, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98, "RevisionToCompletionDate",
                     Sub(h)
                         NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("cbNewDate"), New Date(2025, 1, 31))
                         h.Ctl(Of System.Windows.Forms.CheckBox)("chkComplied").Checked = True
                         h.Ctl(Of Control)("rtfRelevantEvents").Text = "Exceptionally adverse weather"
                     End Sub, c)
            ' The issuer, not the employer, in the issued-by box; the relevant events entered.
            AssertHas(Pdf(New ActiveReportCompletion(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Hall", LongDate(New Date(2025, 1, 31)), "Exceptionally adverse weather")
            ' Sub(h) Return fills nothing, so the certificate is saved as the editor first shows
            ' it.
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98, "CertificateOfNonCompletion", Sub(h) Return, c)
            AssertHas(Pdf(New ActiveReportNonCompletion(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Builder Ltd", LongDate(New Date(2024, 12, 20)))
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98, "CertificateOfPracticalCompletion",
                     Sub(h) NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("dtpPracticalCompletionDate"), New Date(2024, 12, 18)), c)
            AssertHas(Pdf(New ActiveReportPractical(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Hall", LongDate(New Date(2024, 12, 18)))
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98, "CertificateOfCompletionOfMakingGoodDefects",
                     Sub(h) NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("txtFldCompletionDate"), New Date(2025, 6, 30)), c)
            AssertHas(Pdf(New ActiveReportDefect(FormTypeOf(f), f, c, t.Store)), "Hall", "Builder Ltd", LongDate(New Date(2025, 6, 30)))

            ' A new job for the second contract type, so the kinds read again at index 0 belong to
            ' this job's contract.
            id = NoticeEditorTests.NewJob(t, STR_CONTRACTFORM_MW05)
            f = Made(t, id, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05, "RevisionToCompletionDate",
                     Sub(h)
                         NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("txtfldExpiryDate"), New Date(2025, 1, 31))
                         h.Ctl(Of Control)("rtfReason").Text = "Exceptionally adverse weather"
                     End Sub, c)
            AssertHas(Pdf(New ActiveReportExtensionMW(FormTypeOf(f), f, c, t.Store)), "Hall", "Client Ltd", "Builder Ltd", LongDate(New Date(2025, 1, 31)), "Exceptionally adverse weather")
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05, "CertificateOfNonCompletion", Sub(h) Return, c)
            AssertHas(Pdf(New ActiveReportNonCompletionMW(FormTypeOf(f), f, c, t.Store)), "Hall", LongDate(New Date(2024, 12, 20)))
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05, "CertificateOfCompletionOfMakingGoodDefects",
                     Sub(h) NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("dpMakingGoodDate"), New Date(2025, 6, 30)), c)
            AssertHas(Pdf(New ActiveReportDefectMW(FormTypeOf(f), f, c, t.Store)), "Hall", LongDate(New Date(2025, 6, 30)))
        End Using
    End Sub

    <Fact>
    Public Sub NSCNoticesAndReimbursementJCT98_PartiesAndAmountsPrinted()
        Using t As New TestStore()
            Dim id As String = NoticeEditorTests.ProofJob(t), c As ContractType = Nothing, f As Object
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98, "FailureToCompleteNSCWorks",
                     Sub(h)
                         Dim ed As frmEditorFailToComplete = h.Editor(Of frmEditorFailToComplete)()
                         ' Pick selects "NSC001" through the editor's button field, and the report
                         ' is expected to name Glazing Ltd for it.
                         NoticeEditorTests.Pick(ed, EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "lblFldNSC"), "NSC001")
                         EditorHost.Ctl(Of RadioButton)(ed, "rdbPartOfWorks").Checked = True
                         EditorHost.Ctl(Of Control)(ed, "rtfWorksPart").Text = "North elevation glazing"
                     End Sub, c)
            AssertHas(Pdf(New ActiveReportFailComplete(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Glazing Ltd", "North elevation glazing")
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98, "FailureToProvideProofOfPaymentToNSC",
                     Sub(h)
                         Dim ed As frmEditorFailureToProvideProof = h.Editor(Of frmEditorFailureToProvideProof)()
                         NoticeEditorTests.Pick(ed, EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "txtFldCertificateNo"), "1")
                         NoticeEditorTests.Pick(ed, EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "lblFldNSC"), "NSC001")
                     End Sub, c)
            ' The sub-contractor's balance on interim certificate 1 (issued 5 June 2024).
            AssertHas(Pdf(New ActiveReportProof(FormTypeOf(f), f, c, t.Store)), "Hall", "Builder Ltd", "Glazing Ltd", LongDate(New Date(2024, 6, 5)), "4,000.00")
            ' The sub-contractor's name on the issued statement of retention: in its own place, alone and after the main contractor's row.
            Dim sr As StatementOfRetentionType = c.GetIssuedForms.GetStatementOfRetentionAt(0), main As New RetentionType()
            ' The statement read here is the issued one at index 0, not a draft made by this test.
            ' The position of "Glazing" is measured first without a main contractor's row.
            Dim x As Double = XOf(New ActiveReportRetention(FormTypeOf(sr), sr, c, t.Store), "Glazing")
            ' The main row is added to the statement in memory only, and the report is then
            ' rebuilt from the same object.
            main.AddContractID(New Altova.Types.SchemaString("Main")) : sr.AddRetention(main)
            ' The two positions must agree to one decimal place, so adding the main row leaves the
            ' sub-contractor's name where it was.
            Assert.Equal(x, XOf(New ActiveReportRetention(FormTypeOf(sr), sr, c, t.Store), "Glazing"), 1)
            ' And on a statement of reimbursement, whose rows print in their order.
            Dim sor As New StatementOfReimbursementType(), nsc As New ReimbursementType(), mc As New ReimbursementType()
            nsc.AddContractID(New Altova.Types.SchemaString("NSC001")) : sor.AddReimbursement(nsc)
            ' This statement exists only in memory, with one sub-contractor row, so its form type
            ' is taken straight from the form code constant rather than through FormTypeOf.
            x = XOf(New ActiveReportReimburse(GetFormType(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98), sor, c, t.Store), "Glazing")
            ' The main row is inserted at index 0, ahead of the sub-contractor's, and the name's
            ' position is compared again to one decimal place.
            mc.AddContractID(New Altova.Types.SchemaString("Main")) : sor.InsertReimbursementAt(mc, 0)
            Assert.Equal(x, XOf(New ActiveReportReimburse(GetFormType(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98), sor, c, t.Store), "Glazing"), 1)

            ' With an advance payment: the certificate, then the statement of reimbursement.
            id = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_JCT98, 10000D)
            ' The interim certificate is made first with the editor's defaults and its form is
            ' discarded. c is not passed here, so the next Made supplies the contract.
            Made(t, id, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, "InterimCertificate", Sub(h) Return)
            f = Made(t, id, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, "StatementOfReimbursement",
                     Sub(h) PaymentEditorTests.Type(EditorHost.Ctl(Of System.Windows.Forms.TextBox)(h.Ctl(Of SynoNia.ReimbursementItem)("ucReimburseMain"), "txtThisReimburse"), "2500"), c)
            Dim text As String = Pdf(New ActiveReportReimburse(FormTypeOf(f), f, c, t.Store))
            ' The row and the totals: advance 10,000, this and cumulative reimbursement 2,500.
            AssertHas(text, "Library", "Main Contractor", "10,000.00 0.00 2,500.00 2,500.00 10,000.00 0.00 2,500.00 2,500.00")
        End Using
    End Sub

    ''' <summary>
    ''' The lines' start points, the x operand of each m operator, must be the same set on both
    ''' pages, so the column rules repeat in place when the rows overflow.
    ''' </summary>
    <Fact>
    Public Sub Reimbursement_TwoPages_ColumnRulesInPlaceOnEach()
        Using t As New TestStore()
            Dim id As String = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_JCT98, 10000D), c As ContractType = Nothing
            Made(t, id, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, "InterimCertificate", Sub(h) Return)
            Dim f As StatementOfReimbursementType = Made(t, id, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, "StatementOfReimbursement", Sub(h) Return, c)
            ' Twelve sub-contractors' rows after the main contractor's run onto a second page.
            For i As Integer = 1 To 12
                ' Each added row has only a ContractID, NSC001 to NSC012 from the "000" format.
                ' The rows are added to the draft in memory and never saved.
                Dim r As New ReimbursementType()
                r.AddContractID(New Altova.Types.SchemaString("NSC" & i.ToString("000")))
                f.AddReimbursement(r)
            Next
            ' The report is built from the draft as it stands in memory, with its twelve extra
            ' rows.
            Dim rep As New ActiveReportReimburse(FormTypeOf(f), f, c, t.Store)
            rep.Run()
            Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")
            Call New Export.Pdf.PdfExport().Export(rep.Document, path)
            ' The places where lines start on each page: the same on the second as on the first.
            Dim starts As New List(Of String)
            Using doc As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(path, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                For Each pg As PdfSharp.Pdf.PdfPage In doc.Pages
                    ' For each page, the first operand of every m operator is collected,
                    ' duplicates are dropped, and the rest are sorted as strings and joined. Both
                    ' pages go through the same sort, so identical rules give identical strings.
                    starts.Add(String.Join(" ", PdfSharp.Pdf.Content.ContentReader.ReadContent(pg).OfType(Of COperator)().Where(Function(o) o.OpCode.Name = "m").Select(Function(o) o.Operands(0).ToString()).Distinct().OrderBy(Function(x) x)))
                Next
            End Using
            IO.File.Delete(path)
            ' Exactly two pages are required, so the twelve rows must overflow onto a second page
            ' and no further.
            Assert.Equal(2, starts.Count)
            Assert.Equal(starts(0), starts(1))
        End Using
    End Sub

    ''' <summary>
    ''' IC05 notices on one job, then IC16 notices on a second; each Made returns the new draft at
    ''' index 0 of its kind.
    ''' </summary>
    <Fact>
    Public Sub CompletionNoticesIC05AndIC16_DatesAndReasonsPrinted()
        Using t As New TestStore()
            Dim id As String = NoticeEditorTests.NewJob(t, STR_CONTRACTFORM_IC05), c As ContractType = Nothing, f As Object
            f = Made(t, id, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, "RevisionToCompletionDate",
                     Sub(h)
                         NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("txtfldExpiryDate"), New Date(2025, 1, 31))
                         h.Ctl(Of Control)("rtfReason").Text = "Exceptionally adverse weather"
                     End Sub, c)
            AssertHas(Pdf(New ActiveReportExtensionIFC(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Hall", LongDate(New Date(2025, 1, 31)), "Exceptionally adverse weather")
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05, "CertificateOfCompletionOfMakingGoodDefects",
                     Sub(h) NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("txtFldCompletionDate"), New Date(2025, 6, 30)), c)
            AssertHas(Pdf(New ActiveReportDefectIFC(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Hall", LongDate(New Date(2025, 6, 30)))

            id = NoticeEditorTests.NewJob(t, STR_CONTRACTFORM_IC16)
            f = Made(t, id, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16, "RevisionToCompletionDate",
                     Sub(h) NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("txtfldExpiryDate"), New Date(2025, 1, 31)), c)
            ' As with MW16, 20 December 2024 is not entered here but is expected beside the picked
            ' 31 January 2025.
            AssertHas(Pdf(New ActiveReportCompletion16(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Hall", LongDate(New Date(2024, 12, 20)), LongDate(New Date(2025, 1, 31)))
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16, "CertificateOfCompletionOfMakingGoodDefects",
                     Sub(h) NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("txtFldCompletionDate"), New Date(2025, 6, 30)), c)
            AssertHas(Pdf(New ActiveReportDefect16(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Hall", LongDate(New Date(2025, 6, 30)))
        End Using
    End Sub

    <Fact>
    Public Sub PaymentsIC05AndMW_AmountsDuePrinted()
        Using t As New TestStore()
            ' The third argument to NewJob gives this job an advance payment of 10,000, which the
            ' reimbursement and final-certificate rows below take up.
            Dim id As String = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_IC05, 10000D), c As ContractType = Nothing, f As Object
            f = Made(t, id, STR_FORMCODE_INTERIM_CERTIFICATE_IC05, "InterimCertificate",
                     Sub(h) PaymentEditorTests.Type(h.Ctl(Of System.Windows.Forms.TextBox)("txtFldGrossValuation"), "20000"), c)
            ' 95% of 20,000 due, VAT at 20% on it.
            AssertHas(Pdf(New ActiveReportInterimIFC(FormTypeOf(f), f, c, t.Store)), "Library", "Client Ltd", "Builder Ltd", "20,000.00", "19,000.00", "Nineteen Thousand Pounds Only", "3,800.00", "22,800.00")
            f = Made(t, id, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, "StatementOfReimbursement",
                     Sub(h) PaymentEditorTests.Type(h.Ctl(Of System.Windows.Forms.TextBox)("txtAppReimbursement"), "2500"), c)
            ' The row: advance 10,000, previous 0, this and cumulative 2,500, outstanding 7,500.
            AssertHas(Pdf(New ActiveReportReimburseIFC(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Library", "10,000.00 0.00 2,500.00 2,500.00 7,500.00")
            f = Made(t, id, STR_FORMCODE_FINAL_CERTIFICATE_IC05, "FinalCertificate",
                     Sub(h) PaymentEditorTests.Type(h.Ctl(Of System.Windows.Forms.TextBox)("txtFldContractSumAdjusted"), "98000"), c)
            ' Previously certified: nothing issued, plus the advance payment 10,000; 88,000 due, VAT at 20% on it.
            AssertHas(Pdf(New ActiveReportFinalIFC(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Library", "10,000.00", "98,000.00 88,000.00", "Eighty-Eight Thousand Pounds Only", "17,600.00 105,600.00")

            id = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_MW05)
            ' With no advance and nothing certified before, the amount due equals the adjusted sum
            ' of 98,000.00. VAT at 20% is 19,600.00, and the total is 117,600.00.
            f = Made(t, id, STR_FORMCODE_FINAL_CERTIFICATE_MW05, "FinalCertificate",
                     Sub(h) PaymentEditorTests.Type(h.Ctl(Of System.Windows.Forms.TextBox)("txtFldContractSumAdjusted"), "98000"), c)
            AssertHas(Pdf(New ActiveReportFinalMW(FormTypeOf(f), f, c, t.Store)), "Test Practice", "Client Ltd", "Builder Ltd", "Library", "98,000.00 98,000.00", "Ninety-Eight Thousand Pounds Only", "19,600.00 117,600.00")
            id = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_MW16)
            f = Made(t, id, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, "InterimCertificate",
                     Sub(h) PaymentEditorTests.Type(h.Ctl(Of System.Windows.Forms.TextBox)("txtFldGrossValuation"), "20000"), c)
            ' Issued by the practice, not the employer; 95% of 20,000 due.
            AssertHas(Pdf(New ActiveReportInterimMW16(FormTypeOf(f), f, c, t.Store)), "Test Practice Client Ltd Builder Ltd", "Library", "20,000.00 19,000.00 95", "Nineteen Thousand Pounds Only")
        End Using
    End Sub

    ''' <summary>Issues a new instruction with one item adding 2,500.00; gives the contract as stored then.</summary>
    Private Shared Function IssueInstruction(ByVal t As TestStore, ByVal id As String, ByVal strCode As String) As ContractType
        ' Each call opens a new instruction editor on the job, so repeated calls issue separate
        ' instructions.
        Using h As EditorHost = PaymentEditorTests.Editor(t, id, strCode)
            Dim ed As frmEditorInstruction = h.Editor(Of frmEditorInstruction)()
            Dim item As SynoNia.AiItem = CType(EditorHost.Field(Of Microsoft.VisualBasic.Collection)(ed, "m_colAIItem")(1), SynoNia.AiItem)
            item.ItemTitle = "Extra door"
            item.ItemAddition = 2500D
            EditorHost.Ctl(Of ComboBox)(ed, "cmbCosts").SelectedIndex = 0
            ' The answer is set before IssueForm is called, and the tab is checked afterwards.
            h.Answer = "Yes"
            h.Tab.IssueForm()
            ' A read-only tab is taken as proof that the form was issued; when it is not
            ' read-only, the host's messages, joined by "|", go in the failure message.
            Assert.True(h.Tab.IsReadOnly, String.Join("|", h.Messages))
            ' The contract comes from h.Stored() rather than h.Project, so the report reads the
            ' job as the store holds it after the issue.
            Return h.Stored().GetContract
        End Using
    End Function

    <Fact>
    Public Sub JobActivity_JobInProgress_PreviousCommitmentsRaiseBalance()
        Using t As New TestStore()
            Dim id As String = NoticeEditorTests.NewJob(t, STR_CONTRACTFORM_JCT98, False, True)
            Using h As New EditorHost(t, id)
                ' Taken over in progress: instructions adding 5,000 and omitting 1,000, 20,000 certified.
                h.OnDialog = Sub(d)
                                 EditorHost.Ctl(Of System.Windows.Forms.TextBox)(d, "txtTotEstAdditions").Text = "5000"
                                 EditorHost.Ctl(Of System.Windows.Forms.TextBox)(d, "txtTotEstOmmissions").Text = "1000"
                                 EditorHost.Ctl(Of System.Windows.Forms.TextBox)(d, "txtAmountCertToDate").Text = "20000"
                             End Sub
                ' The host is disposed once the job-in-progress details are entered; the
                ' instruction is then issued in a fresh host by IssueInstruction.
                EditorHost.Ctl(Of System.Windows.Forms.Button)(h.Tab.JobDetails, "cmdJobInProgress").PerformClick()
            End Using
            ' Then an instruction adding 2,500, issued.
            ' Its row's balance: 2,500 + 100,000 + 4,000 - 20,000.
            AssertHas(Pdf(New ActiveReportJobActivity(IssueInstruction(t, id, STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98))), "2,500.00", "86,500.00")
        End Using
    End Sub

    <Fact>
    Public Sub JobFinancial_InstructionsOnly_TotalsPrinted()
        Using t As New TestStore()
            Dim id As String = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_IC16)
            ' The instructions' footer totals: omitted 0.00, added 2,500.00, net 2,500.00.
            AssertHas(Pdf(New ActiveReportJobFinancial(IssueInstruction(t, id, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16))), "0.00 2,500.00 2,500.00")
        End Using
    End Sub

    <Fact>
    Public Sub JobCostTracking_NewInstructionWithoutItems_TotalsKept()
        Using t As New TestStore()
            Dim id As String = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_IC16)
            ' The first instruction is issued, so its 2,500 addition is in the store before the
            ' new draft is opened.
            IssueInstruction(t, id, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16)
            ' A new draft instruction, still without items: it adds no totals row, and the overall
            ' agreed total stays 2,500.00 rather than tba.
            Using h As EditorHost = PaymentEditorTests.Editor(t, id, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16)
                ' The report reads h.Project while the new instruction is open in its editor and
                ' not yet saved.
                Dim text As String = Pdf(New ActiveReportJobAICostTracking(h.Project))
                AssertHas(text, "2,500.00 2,500.00")
                Assert.DoesNotContain("no. 2", text)
            End Using
        End Using
    End Sub

End Class
