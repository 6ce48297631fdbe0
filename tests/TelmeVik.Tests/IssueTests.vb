Imports CAFgenConsts.modPublicValues
Imports CaltaDor

''' <summary>Payment certificates issued, recalled after a restart, and completion certificates opened, from the Job menu behind the licence check.</summary>
<Collection("frmMain")>
Public Class IssueTests

    Friend Shared Function Contract(ByVal strStore As String) As ContractType
        Using ps As CAFProjectStore.ProjectStore = ToolsHelpTests.Store(strStore)
            Dim c As ContractType = ps.GetProject(CStr(ps.GetProjects(CAFProjectStore.ProjectStore.JobType.Normal)(0)("ID"))).GetContract
            ps.Disconnect()
            Return c
        End Using
    End Function

    ''' <summary>The program started on the store and its job "REF-Hall" opened.</summary>
    Friend Shared Function OpenJob(ByVal strStore As String) As StartBehindLicence
        Dim s As StartBehindLicence = ToolsHelpTests.Started(strStore)
        ToolbarTests.SelectJob(s, "REF-Hall")
        ToolsHelpTests.ClickMenu(s, "mnuFileOpenJob2")
        Return s
    End Function

    ''' <summary>Every question answered Yes / OK (No to previewing a recalled form); each message box's text kept in said.</summary>
    Friend Shared Function Answers(ByVal said As List(Of String)) As WindowDriver
        Return New WindowDriver(Function(f)
                                    If TypeOf f Is CAFgenEditor.frmEditorTab OrElse Not f.TopLevel Then Return True
                                    If f.GetType.Name = "MessageBoxForm" Then said.Add(ToolsHelpTests.MessageText(f).Trim)
                                    Return WindowDriver.Click(f, If(f.Text = "Preview Last Issued Form", "No", "Yes")) OrElse WindowDriver.Click(f, "OK")
                                End Function)
    End Function

    ''' <summary>Job > Add Form with this item; the editor it opens.</summary>
    Friend Shared Function AddForm(ByVal s As StartBehindLicence, ByVal strTitle As String) As Control
        CType(s.Field("mnuJobAddForm2"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = strTitle).PerformClick()
        StartBehindLicence.Pump(400)
        Return CType(s.Field("m_frmEditorTab"), Control)
    End Function

    ''' <summary>The certificate's due date picked in its editor (as the calendar's close-up sets it), then the editor's Issue button.</summary>
    Friend Shared Sub Issue(ByVal ed As Control)
        Dim dp As DateTimePicker = CType(ed.Controls.Find("dpFinalDate", True)(0), DateTimePicker)
        dp.Value = Date.Today.AddDays(14)
        GetType(DateTimePicker).GetMethod("OnCloseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dp, {EventArgs.Empty})
        CType(ed.GetType.GetField("_tsbIssue", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
        StartBehindLicence.Pump(800)
    End Sub

    ''' <summary>SBC 16: the first Add Form names the job's revision; the interim certificate issued issues its statement of retention
    ''' with it, with no error box. After the program starts again (a new frmMain on the same store) the job is still recallable, and
    ''' Recall Last Issued Form makes both drafts again; a final certificate is then issued.</summary>
    <Fact>
    Public Sub Job_IssueInterimWithItsRetention_RecallAfterRestart_IssueFinal()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_SBC16, "2016")
        Dim said As New List(Of String)
        Using s As StartBehindLicence = OpenJob(strStore), d As WindowDriver = Answers(said)
            Issue(AddForm(s, "Interim Certificate"))
            Assert.Contains("Contract Revision: 2016", said(0))
            Assert.StartsWith("Issuing a form", said.Last)
        End Using
        Dim c As ContractType = Contract(strStore)
        Assert.False(c.HasDraftForms AndAlso c.GetDraftForms.getDOMNode.HasChildNodes)
        Assert.Equal(1, c.GetIssuedForms.GetInterimCertificateCount)
        Assert.True(c.GetIssuedForms.GetStatementOfRetention.GetIsIssued.Value)
        Assert.True(c.GetIsRecallable.Value)

        said.Clear()
        Using s As StartBehindLicence = OpenJob(strStore), d As WindowDriver = Answers(said)
            Dim strRef As String = c.GetIssuedForms.GetInterimCertificate.GetForm.GetFormRef.ToString
            CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm(strRef)
            Assert.True(CType(s.Field("tsbRecall"), ToolStripItem).Enabled)
            ToolsHelpTests.ClickMenu(s, "mnuJobRecallLastIssuedForm2")
            c = Contract(strStore)
            Assert.Equal(strRef, c.GetDraftForms.GetInterimCertificate.GetForm.GetFormRef.ToString)
            Assert.Equal(1, c.GetDraftForms.GetStatementOfRetentionCount)
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            Issue(AddForm(s, "Final Certificate"))
            Assert.StartsWith("Issuing a form", said.Last)
        End Using
        Assert.True(Contract(strStore).GetIssuedForms.GetFinalCertificate.GetIsIssued.Value)
    End Sub

    ''' <summary>IC 16 (no statement of retention): an interim certificate issued with no error box.</summary>
    <Fact>
    Public Sub Job_IssueIC16Interim_NoBox()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_IC16, "2016")
        Dim said As New List(Of String)
        Using s As StartBehindLicence = OpenJob(strStore), d As WindowDriver = Answers(said)
            Issue(AddForm(s, "Interim Certificate"))
            Assert.StartsWith("Issuing a form", said.Last)
        End Using
        Assert.Equal(1, Contract(strStore).GetIssuedForms.GetInterimCertificateCount)
    End Sub

    ''' <summary>SBC 16: an interim certificate whose gross valuation is entered on its statement of retention is saved, closed and
    ''' opened again with Job > Open Form: it shows the statement's gross, retention and net. Issued from there, the issued
    ''' certificate and the report the issue exports carry them.</summary>
    <Fact>
    Public Sub Job_InterimOpenedAgain_ShowsAndIssuesItsStatementSums()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_SBC16, "2016")
        Using s As StartBehindLicence = OpenJob(strStore), d As WindowDriver = Answers(New List(Of String))
            ' Gross 186,400, of which 160,000 at full retention (5 %): retention 8,000.
            Dim type As Action(Of String, String) = Sub(strBox, strText)
                                                        Dim tb As Control = CType(s.Field("m_frmEditorTab"), Control).Controls.Find("ucRetentionMain", True)(0).Controls.Find(strBox, True)(0)
                                                        tb.Text = strText
                                                        GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tb, {EventArgs.Empty})
                                                    End Sub
            AddForm(s, "Interim Certificate")
            type("txtGrossValuation", "186400")
            type("txtFullRetention", "160000")
            CType(s.Field("m_frmEditorTab").GetType.GetField("_tsbSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(s.Field("m_frmEditorTab")), ToolStripItem).PerformClick()
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm(Contract(strStore).GetDraftForms.GetInterimCertificate.GetForm.GetFormRef.ToString)
            ToolsHelpTests.ClickMenu(s, "mnuJobOpenForm2")
            Dim ed As Control = CType(s.Field("m_frmEditorTab"), Control)
            Assert.Equal("186,400.00", ed.Controls.Find("txtFldGrossValuation", True)(0).Text)
            Assert.Equal("8,000.00", CType(ed.Controls.Find("txtFldRetention", True)(0), SynoNia.CAFgen_Button).Caption)
            ' Issued from the statement's tab after 26,400 at half retention (2.5 %) is added there: retention 8,660.
            ed.Controls.OfType(Of TabControl)().Single().SelectedIndex = 2
            type("txtHalfRetention", "26400")
            Issue(ed)
            ' The issued certificate opened again.
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm(Contract(strStore).GetIssuedForms.GetInterimCertificate.GetForm.GetFormRef.ToString)
            ToolsHelpTests.ClickMenu(s, "mnuJobOpenForm2")
            Assert.Equal("186,400.00", CType(s.Field("m_frmEditorTab"), Control).Controls.Find("txtFldGrossValuation", True)(0).Text)
        End Using
        Dim ic As InterimCertificateType = Contract(strStore).GetIssuedForms.GetInterimCertificate
        Assert.Equal({186400D, 8660D, 177740D}, {ic.GetGrossValuation.GetAmount.Value, ic.GetRetentionAmount.GetAmount.Value, ic.GetPayment.GetNetPayment.GetAmount.Value})
        Dim strPdf As String = IO.Directory.GetFiles(IO.Path.Combine(IO.Path.GetDirectoryName(strStore), STR_DIRECTORY_CAF), "*.pdf").Single()
        Assert.Contains("177,740.00", MainMenuTests.PdfText(strPdf))
    End Sub

    ''' <summary>SBC 16: with a practical and a section completion certificate (both number 1), Job > Open Form on each opens its own form.</summary>
    <Fact>
    Public Sub Job_OpenForm_SectionCompletionOpensItsOwnForm()
        Using s As StartBehindLicence = OpenJob(ToolbarTests.JobStore(STR_CONTRACTFORM_SBC16, "2016")), d As WindowDriver = Answers(New List(Of String))
            For Each strTitle As String In {"Practical Completion", "Section Completion"}
                AddForm(s, strTitle)
                ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            Next
            Dim dgv As DataGridView = WindowDriver.Ctl(Of DataGridView)(WindowDriver.Ctl(Of Control)(s.Main, "UcActiveJob1"), "dgv")
            Assert.Equal(2, dgv.Rows.Count)
            For Each r As String() In dgv.Rows.Cast(Of DataGridViewRow).Select(Function(x) {CStr(x.Cells("FormRef").Value), CStr(x.Cells("FormTitle").Value)}).ToList()
                CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm(r(0))
                ToolsHelpTests.ClickMenu(s, "mnuJobOpenForm2")
                Assert.Equal("1. " & r(1), CType(s.Field("m_frmEditorTab"), Form).Text)
                ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            Next
        End Using
    End Sub

    ''' <summary>DB 16, the issuer's name longer than the ten characters its editor centres names in: Job > Add Form > Interim
    ''' Payment Notice opens the editor with the name; saved, closed and opened again with Job > Open Form, it shows it again.</summary>
    <Fact>
    Public Sub Job_DB16InterimPaymentNotice_AddedOpensSavesAndReopens()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_DB16, "2016", strIssuer:="Harbour Lane Architects")
        Dim said As New List(Of String)
        Using s As StartBehindLicence = OpenJob(strStore), d As WindowDriver = Answers(said)
            Dim ed As Control = AddForm(s, "Interim Payment Notice")
            Assert.True(ed IsNot Nothing AndAlso Not said.Any(Function(x) x.Contains("Could not open")), String.Join(" / ", said))
            Assert.Equal("Harbour Lane Architects", ed.Controls.Find("lblIssuedBy", True)(0).Text)
            CType(ed.GetType.GetField("_tsbSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm(Contract(strStore).GetDraftForms.GetInterimCertificate.GetForm.GetFormRef.ToString)
            ToolsHelpTests.ClickMenu(s, "mnuJobOpenForm2")
            Assert.Equal("Harbour Lane Architects", CType(s.Field("m_frmEditorTab"), Control).Controls.Find("lblIssuedBy", True)(0).Text)
        End Using
    End Sub

End Class

