Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFgenEditor

''' <summary>
''' Forms saved with their dates are opened again from the job (the pickers show the
''' dates); completion date notices on a job with no completion date are saved and their reports
''' run; an issued certificate opens again with its figures locked; an instruction's items are
''' added and deleted with the editor's own buttons.
''' </summary>
Public Class SavedFormTests

    ''' <summary>A job as File > New Job makes it when no completion date is entered.</summary>
    Private Shared Function NoCompletionJob(ByVal t As TestStore, ByVal strContractForm As String) As String
        Dim id As String = NoticeEditorTests.NewJob(t, strContractForm)
        Dim p As ProjectType = t.Store.CheckOutProject(id, GetCurrentUser(), GetMachineID)
        p.GetContract.GetContractConditions.RemoveOriginalCompletionDate()
        t.Store.CheckInProject(p, False, False, Nothing)
        Return id
    End Function

    ''' <summary>The job given a contract revision (a 2011 job is a 05 form of contract of revision 2011).</summary>
    Private Shared Function Revised(ByVal t As TestStore, ByVal id As String, ByVal strRev As String) As String
        Dim p As ProjectType = t.Store.CheckOutProject(id, GetCurrentUser(), GetMachineID)
        p.GetContract.RemoveContractRevision()
        p.GetContract.AddContractRevision(New Altova.Types.SchemaString(strRev))
        t.Store.CheckInProject(p, False, False, Nothing)
        Return id
    End Function

    ''' <summary>The job's first draft of a kind, opened in its editor as Job > Open Form opens it.</summary>
    Private Shared Function Reopen(ByVal t As TestStore, ByVal id As String, ByVal strKind As String) As EditorHost
        Return New EditorHost(t, id, Function(p) CallByName(p.GetContract.GetDraftForms, "Get" & strKind & "At", CallType.Method, 0))
    End Function

    Private Shared Sub AssertShows(ByVal h As EditorHost, ByVal strPicker As String, ByVal d As Date)
        Dim dtp As DateTimePicker = h.Ctl(Of DateTimePicker)(strPicker)
        Assert.Equal(d, dtp.Value.Date)
        Assert.Equal(d.ToString("dd MMMM yyyy"), dtp.Text)
    End Sub

    <Fact>
    Public Sub InterimAndFinalCertificates_DatesShownWhenOpenedAgain()
        Using t As New TestStore()
            Dim id As String = PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_IC16)
            Using h As EditorHost = PaymentEditorTests.Editor(t, id, STR_FORMCODE_INTERIM_CERTIFICATE_IC16)
                PaymentEditorTests.Type(h.Ctl(Of TextBox)("txtFldGrossValuation"), "20000")
                NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("dpValuationDate"), New Date(2024, 5, 31))
                NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("dpFinalDate"), New Date(2024, 6, 30))
                h.ClickSave()
            End Using
            Using h As EditorHost = PaymentEditorTests.Editor(t, id, STR_FORMCODE_FINAL_CERTIFICATE_IC16)
                NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("dpFinalDate"), New Date(2025, 7, 31))
                h.ClickSave()
            End Using
            Using h As EditorHost = Reopen(t, id, "InterimCertificate")
                Assert.Empty(h.Messages)
                AssertShows(h, "dpValuationDate", New Date(2024, 5, 31))
                AssertShows(h, "dpFinalDate", New Date(2024, 6, 30))
            End Using
            Using h As EditorHost = Reopen(t, id, "FinalCertificate")
                Assert.Empty(h.Messages)
                AssertShows(h, "dpFinalDate", New Date(2025, 7, 31))
            End Using

            ' JCT 98 interim: the draft shows no final date of payment (the form keeps it in place of the 2011 payment text).
            ' IC 2011 final: its due date picker is shown (its issue needs a date), and the date is kept (its editor gives no final payment text).
            For Each c As Tuple(Of String, String, String, String, String) In {Tuple.Create(STR_CONTRACTFORM_JCT98, "", STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, "InterimCertificate", "dpValuationDate"),
                                                                               Tuple.Create(STR_CONTRACTFORM_IC05, "2011", STR_FORMCODE_FINAL_CERTIFICATE_IC05, "FinalCertificate", "dpFinalDate")}
                id = PaymentEditorTests.NewJob(t, c.Item1)
                If c.Item2 <> "" Then Revised(t, id, c.Item2)
                Using h As EditorHost = PaymentEditorTests.Editor(t, id, c.Item3)
                    Assert.True(h.Ctl(Of DateTimePicker)(c.Item5).Visible)
                    NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)(c.Item5), New Date(2024, 5, 31))
                    h.ClickSave()
                End Using
                Using h As EditorHost = Reopen(t, id, c.Item4)
                    Assert.Empty(h.Messages)
                    AssertShows(h, c.Item5, New Date(2024, 5, 31))
                End Using
            Next

            ' IC 2011 final keeping its final date of payment (28 days on) beside its due date: the picker shows the due date, as issue and the report take it.
            id = Revised(t, PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_IC05), "2011")
            Using h As New EditorHost(t, id, Function(p)
                                                 Dim f As FinalCertificateType = NoticeEditorTests.AddForm(t, p, STR_FORMCODE_FINAL_CERTIFICATE_IC05)
                                                 f.RemoveDueDate() : f.AddDueDate(New Altova.Types.SchemaString(New Date(2024, 5, 31).ToShortDateString))
                                                 f.RemoveFinalDateOfPayment() : f.AddFinalDateOfPayment(New Altova.Types.SchemaString(New Date(2024, 6, 28).ToShortDateString))
                                                 Return f
                                             End Function)
                AssertShows(h, "dpFinalDate", New Date(2024, 5, 31))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CompletionDateNotices_JobWithoutCompletionDate_SavedAndPrinted()
        Using t As New TestStore()
            ' An IC extension, a JCT 98 revision and an MW 16 adjustment, each with its new date, saved and printed.
            Dim id As String = Nothing
            For Each notice As Tuple(Of String, String, String, Type) In {Tuple.Create(STR_CONTRACTFORM_IC05, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, "txtfldExpiryDate", GetType(ActiveReportExtensionIFC)),
                                                                          Tuple.Create(STR_CONTRACTFORM_JCT98, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98, "cbNewDate", GetType(ActiveReportCompletion)),
                                                                          Tuple.Create(STR_CONTRACTFORM_MW16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16, "txtfldExpiryDate", GetType(ActiveReportExtensionMW16))}
                id = NoCompletionJob(t, notice.Item1)
                Using h As EditorHost = PaymentEditorTests.Editor(t, id, notice.Item2)
                    NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)(notice.Item3), New Date(2025, 1, 31))
                    h.ClickSave()
                    Assert.Empty(h.Messages)
                    Dim f As Object = h.Project.GetContract.GetDraftForms.GetRevisionToCompletionDateAt(0)
                    ReportTests.AssertHas(ReportTests.Pdf(Activator.CreateInstance(notice.Item4, GetFormType(f.GetForm().GetFormCode.ToString), f, h.Project.GetContract, t.Store)), "Hall", "31 January 2025")
                End Using
            Next

            ' MW 16: an adjustment saved with no date, opened again.
            Using h As EditorHost = PaymentEditorTests.Editor(t, id, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16)
                h.ClickSave()
                h.Tab.CloseEditor()
                ' Job > Open Form on it: the job held in memory, as it was saved.
                Using tab As New frmEditorTab(h.Tab.Form, GetFormType(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16), t.Store, h.Project, SynoNia.ColourPalette.GlobalPallette, False)
                    tab.OpenFormEditor()
                    Application.DoEvents()
                    Assert.Empty(h.Messages)
                    Assert.Equal(" ", EditorHost.Ctl(Of DateTimePicker)(tab, "txtfldExpiryDate").CustomFormat)
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CompletionAndPossessionForms_SavedWithNoDate_OpenAgainBlank()
        ' Each form saved with its date picker tabbed through and left blank (an MW 2011 practical completion first), then Job > Open Form on it.
        Using t As New TestStore()
            For Each c As Tuple(Of String, String, String, String) In {Tuple.Create(STR_CONTRACTFORM_MW05, "2011", STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05, "dtpPracticalCompletionDate"),
                                                                       Tuple.Create(STR_CONTRACTFORM_IC05, "2011", STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05, "cbPossessionDate"),
                                                                       Tuple.Create(STR_CONTRACTFORM_IC16, "2016", STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16, "cbPossessionDate"),
                                                                       Tuple.Create(STR_CONTRACTFORM_IC16, "2016", STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16, "txtFldCompletionDate")}
                Dim id As String = Revised(t, NoticeEditorTests.NewJob(t, c.Item1), c.Item2)
                Using h As New EditorHost(t, id, Function(j) NoticeEditorTests.AddForm(t, j, c.Item3))
                    h.Ctl(Of DateTimePicker)(c.Item4).Focus()
                    h.Ctl(Of DateTimePicker)(c.Item4).Parent.SelectNextControl(h.Ctl(Of DateTimePicker)(c.Item4), True, True, True, True)
                    Application.DoEvents()
                    Assert.Equal(" ", h.Ctl(Of DateTimePicker)(c.Item4).CustomFormat)
                    h.ClickSave()
                    Assert.Equal(1, h.Saves)
                    h.Tab.CloseEditor()
                    ' Job > Open Form on it: the job held in memory, as it was saved.
                    Using tab As New frmEditorTab(h.Tab.Form, GetFormType(c.Item3), t.Store, h.Project, SynoNia.ColourPalette.GlobalPallette, False)
                        tab.OpenFormEditor()
                        Application.DoEvents()
                        Assert.Empty(h.Messages)
                        Assert.Equal(" ", EditorHost.Ctl(Of DateTimePicker)(tab, c.Item4).CustomFormat)
                    End Using
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub FinalCertificateMW2011_Issued_PreviouslyCertifiedLockedWhenOpenedAgain()
        Using t As New TestStore()
            Dim id As String = Revised(t, PaymentEditorTests.NewJob(t, STR_CONTRACTFORM_MW05), "2011")
            Using h As EditorHost = PaymentEditorTests.Editor(t, id, STR_FORMCODE_FINAL_CERTIFICATE_MW05)
                Assert.False(h.Ctl(Of TextBox)("txtFldAmountPreviouslyCertified").ReadOnly)
                NoticeEditorTests.PickDate(h.Ctl(Of DateTimePicker)("dpFinalDate"), New Date(2024, 5, 31))
                h.Answer = "Yes"
                h.Tab.IssueForm()
                Assert.True(h.Tab.IsReadOnly, String.Join("|", h.Messages))
            End Using
            ' frmMain opens the issued certificate again (after issue, or Job > Open Form).
            Using h As New EditorHost(t, id, Function(p) p.GetContract.GetIssuedForms.GetFinalCertificateAt(0))
                Assert.True(h.Ctl(Of TextBox)("txtFldAmountPreviouslyCertified").ReadOnly)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Instruction_ThreeItemsOneDeleted_TotalAndPrintOfTheTwoLeft()
        Using t As New TestStore(), h As EditorHost = NoticeEditorTests.Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16)
            Dim ed As frmEditorInstruction = h.Editor(Of frmEditorInstruction)()
            EditorHost.Click(h.Ctl(Of PictureBox)("pbxAddItem"))
            EditorHost.Click(h.Ctl(Of PictureBox)("pbxAddItem"))
            Dim items As List(Of SynoNia.AiItem) = EditorHost.Field(Of Microsoft.VisualBasic.Collection)(ed, "m_colAIItem").Cast(Of SynoNia.AiItem).ToList()
            Assert.Equal(3, items.Count)
            ' The user types once the items show: each item puts its saved title in place 500 ms after it is made.
            Do While items.Any(Function(x) EditorHost.Field(Of System.Windows.Forms.Timer)(x, "_tmrPopulate").Enabled)
                Threading.Thread.Sleep(50)
                Application.DoEvents()
            Loop
            Dim titles() As String = {"Extra door", "Omit shelving", "New window"}, adds() As String = {"2500", "0", "1200"}, omits() As String = {"0", "500", "0"}
            For i As Integer = 0 To 2
                items(i).ItemTitle = titles(i)
                PaymentEditorTests.Type(EditorHost.Ctl(Of RichTextBox)(items(i), "rtfOmit"), omits(i))
                PaymentEditorTests.Type(EditorHost.Ctl(Of RichTextBox)(items(i), "rtfAdd"), adds(i))
                ' The user moves to the next item: only the item last clicked stays selected.
                items(i).isSelected = False
            Next
            Assert.Equal("3,200.00", h.Ctl(Of TextBox)("txtFldThisIns").Text)
            items(1).isSelected = True
            EditorHost.Click(h.Ctl(Of PictureBox)("pbxDeleteItem"))
            Assert.Equal("3,700.00", h.Ctl(Of TextBox)("txtFldThisIns").Text)
            Assert.Equal("103,700.00", h.Ctl(Of TextBox)("txtFldAdjusted").Text)
            EditorHost.Ctl(Of ComboBox)(ed, "cmbCosts").SelectedIndex = 0
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Dim f As ArchitectsInstructionType = h.Project.GetContract.GetDraftForms.GetArchitectsInstructionAt(0)
            Assert.Equal(2, f.GetItemsCount)
            Dim text As String = ReportTests.Pdf(New ActiveReportInstruction16(GetFormType(f.GetForm().GetFormCode.ToString), f, h.Project.GetContract, t.Store))
            ReportTests.AssertHas(text, "Extra door", "New window", "2,500.00", "1,200.00", "103,700.00")
            Assert.DoesNotContain("Omit shelving", text)
        End Using
    End Sub

End Class
