Imports CAFgenConsts.modPublicValues

''' <summary>Dates picked from blank pickers' calendars as Mono's picker takes the clicks (it raises no CloseUp), behind the licence check.</summary>
<Collection("frmMain")>
Public Class PickedDateTests

    ''' <summary>A click on the picker's arrow drops its calendar, a click on a day (half way down, or this many eighths) picks it
    ''' (mouse down and up, as Mono hands a click to a control). The day clicked.</summary>
    Friend Shared Function ClickDay(ByVal dtp As DateTimePicker, Optional ByVal intEighths As Integer = 4) As Date
        Dim click As Action(Of Control, Drawing.Point) = Sub(c, p)
                                                              For Each m As String In {"OnMouseDown", "OnMouseUp"}
                                                                  GetType(Control).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)})
                                                              Next
                                                          End Sub
        click(dtp, New Drawing.Point(dtp.Width - 8, dtp.Height \ 2))
        Dim cal As MonthCalendar = CType(GetType(DateTimePicker).GetField("month_calendar", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dtp), MonthCalendar)
        Dim pt As New Drawing.Point(cal.Width \ 2, cal.Height * intEighths \ 8)
        Dim d As Date = cal.HitTest(pt).Time
        click(cal, pt)
        Return d
    End Function

    ''' <summary>File > New Job: Contract dated, Base date, Date of possession and Original completion date picked from their calendars
    ''' show; Save stores them, and the job list's Edit shows them again.</summary>
    <Fact>
    Public Sub NewJob_DatesPickedFromTheCalendar_ShowAreSavedAndReadBack()
        Dim strStore As String = ToolsHelpTests.NewStore("Issuer Ltd")
        Using ps As CAFProjectStore.ProjectStore = ToolsHelpTests.Store(strStore)
            ps.UpdateCompany(TestStore.NewCompany("Client Ltd", STR_ROLENAME_EMPLOYER), False)
            ps.UpdateCompany(TestStore.NewCompany("Builder Ltd", STR_ROLENAME_CONTRACTOR), False)
            ps.Disconnect()
        End Using
        Dim pickers As String() = {"cmdContractDated", "cmdBaseDate", "cmdDateOfPossession", "cmdOrigCompletionDate"}
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore), d As WindowDriver = IssueTests.Answers(New List(Of String))
            ToolsHelpTests.ClickMenu(s, "mnuFileNewJob2")
            Dim ed As Control = CType(s.Field("m_frmEditorTab"), Control)
            MainMenuTests.FillNewJob(ed, "J-300", "Library")
            Dim picked As Date() = pickers.Select(Function(n) ClickDay(WindowDriver.Ctl(Of DateTimePicker)(ed, n), If(n = "cmdOrigCompletionDate", 5, 4))).ToArray()
            Assert.Equal(picked.Select(Function(x) x.ToString("dd MMMM yyyy")), pickers.Select(Function(n) WindowDriver.Ctl(Of DateTimePicker)(ed, n).Text))
            CType(ed.GetType.GetField("_tsbSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
            StartBehindLicence.Pump(400)
            Dim cc As CaltaDor.ContractConditionsType = IssueTests.Contract(strStore).GetContractConditions
            Assert.Equal(picked.Select(Function(x) x.ToShortDateString), {cc.GetDated, cc.GetBaseDate, cc.GetPossessionDate, cc.GetOriginalCompletionDate}.Select(Function(x) x.ToString))
            ToolsHelpTests.ClickMenu(s, "mnuFileCloseJob2")
            Dim je As Control = ToolbarTests.SelectJob(s, "J-300")
            CType(je.GetType().GetField("_mnuEdit", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(je), ToolStripMenuItem).PerformClick()
            StartBehindLicence.Pump(300)
            Assert.Equal(picked.Select(Function(x) x.ToString("dd MMMM yyyy")), pickers.Select(Function(n) WindowDriver.Ctl(Of DateTimePicker)(CType(s.Field("m_frmEditorTab"), Control), n).Text))
        End Using
    End Sub

    ''' <summary>SBC 16: an interim certificate's valuation and due dates picked from their calendars; Issue issues it.</summary>
    <Fact>
    Public Sub Interim_DatesPickedFromTheCalendar_Issue()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_SBC16, "2016")
        Dim said As New List(Of String)
        Using s As StartBehindLicence = IssueTests.OpenJob(strStore), d As WindowDriver = IssueTests.Answers(said)
            Dim ed As Control = IssueTests.AddForm(s, "Interim Certificate")
            ClickDay(WindowDriver.Ctl(Of DateTimePicker)(ed, "dpValuationDate"))
            ClickDay(WindowDriver.Ctl(Of DateTimePicker)(ed, "dpFinalDate"))
            CType(ed.GetType.GetField("_tsbIssue", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
            StartBehindLicence.Pump(800)
            Assert.StartsWith("Issuing a form", said.Last)
        End Using
        Assert.Equal(1, IssueTests.Contract(strStore).GetIssuedForms.GetInterimCertificateCount)
    End Sub

    ''' <summary>SBC 16: Interim Certificate 1 issued on a day picked mid-month; on Interim Certificate 2's issue date calendar a day of
    ''' the first week, before its earliest date, leaves the picker's date (Mono's calendar threw from its mouse handler), and a later day still picks.</summary>
    <Fact>
    Public Sub Interim_DayBeforeTheEarliestIssueDate_LeavesThePickersDate()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_SBC16, "2016")
        Using s As StartBehindLicence = IssueTests.OpenJob(strStore), d As WindowDriver = IssueTests.Answers(New List(Of String))
            Dim ed As Control = IssueTests.AddForm(s, "Interim Certificate")
            ClickDay(WindowDriver.Ctl(Of DateTimePicker)(ed, "dpIssueDate"))
            IssueTests.Issue(ed)
            Dim dp As DateTimePicker = WindowDriver.Ctl(Of DateTimePicker)(IssueTests.AddForm(s, "Interim Certificate"), "dpIssueDate")
            Dim dtmKept As Date = dp.Value
            Assert.True(ClickDay(dp, 3) < dp.MinDate)
            Assert.Equal(dtmKept, dp.Value)
            Assert.Equal(ClickDay(dp, 6), dp.Value.Date)
        End Using
    End Sub

End Class
