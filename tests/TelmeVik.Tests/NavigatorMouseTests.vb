Imports CAFgenConsts.modPublicValues

''' <summary>The jobs list and the forms list of the main window as a click, a right-click or a key moves them (Mono's grid
''' takes them as on the screen), behind the licence check.</summary>
<Collection("frmMain")>
Public Class NavigatorMouseTests

    Private Const ALL As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Private Shared Function Grid(ByVal s As StartBehindLicence, ByVal strList As String) As DataGridView
        Return WindowDriver.Ctl(Of DataGridView)(WindowDriver.Ctl(Of Control)(s.Main, strList), "dgv")
    End Function

    ''' <summary>A right-click on the row: the mouse goes down and up on its first cell.</summary>
    Private Shared Sub RightClick(ByVal dgv As DataGridView, ByVal row As DataGridViewRow)
        Dim r As System.Drawing.Rectangle = dgv.GetCellDisplayRectangle(0, row.Index, False)
        For Each strOn As String In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(strOn, ALL).Invoke(dgv, {New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0)})
        Next
        StartBehindLicence.Pump(200)
    End Sub

    ''' <summary>SBC 16 with an instruction and an issued (recallable) interim certificate: the recall icon shows, the instruction's
    ''' row clicked (its cell made current) is selected, and Job > Open Form opens it; no error box after the issue.</summary>
    <Fact>
    Public Sub FormsList_ClickAnotherFormBesideARecallableOne_OpensIt()
        Dim said As New List(Of String)
        Using s As StartBehindLicence = IssueTests.OpenJob(ToolbarTests.JobStore(STR_CONTRACTFORM_SBC16, "2016")), d As WindowDriver = IssueTests.Answers(said)
            IssueTests.AddForm(s, "Architects/Contract Administrators Instruction")
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            IssueTests.Issue(IssueTests.AddForm(s, "Interim Certificate"))
            Dim dgv As DataGridView = Grid(s, "UcActiveJob1")
            Assert.Equal("Recallable", dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("FormStatus").Value) = "issRecallable").Cells("StatusIcon").ToolTipText)
            Dim row As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("FormStatus").Value) = "Draft")
            dgv.CurrentCell = row.Cells("FormTitle")
            StartBehindLicence.Pump(300)
            Assert.True(row.Selected)
            ToolsHelpTests.ClickMenu(s, "mnuJobOpenForm2")
            Assert.StartsWith("1. Architects/Contract Administrators Instruction", CType(s.Field("m_frmEditorTab"), Form).Text)
            Assert.StartsWith("Issuing a form", said.Last)
        End Using
    End Sub

    ''' <summary>SBC 16: a second interim certificate issued (its row, now recallable, moves under the status sort): no error box,
    ''' the recall icon on its row; the first interim opened and closed with Job > Open Form and Close Form, still no box.</summary>
    <Fact>
    Public Sub FormsList_SecondInterimIssued_RecallIconAndNoBox()
        Dim said As New List(Of String)
        Using s As StartBehindLicence = IssueTests.OpenJob(ToolbarTests.JobStore(STR_CONTRACTFORM_SBC16, "2016")), d As WindowDriver = IssueTests.Answers(said)
            IssueTests.Issue(IssueTests.AddForm(s, "Interim Certificate"))
            IssueTests.Issue(IssueTests.AddForm(s, "Interim Certificate"))
            Dim dgv As DataGridView = Grid(s, "UcActiveJob1")
            Dim row As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("FormStatus").Value) = "issRecallable")
            Assert.Equal({"2", "Recallable"}, {CStr(row.Cells("FormNo").Value), row.Cells("StatusIcon").ToolTipText})
            CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm(CStr(dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("FormNo").Value) = "1").Cells("FormRef").Value))
            ToolsHelpTests.ClickMenu(s, "mnuJobOpenForm2")
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            Assert.StartsWith("Issuing a form", said.Last)
        End Using
    End Sub

    ''' <summary>A store with two jobs: the second the first one's content under a new ID, GUID and reference.</summary>
    Private Shared Function TwoJobs() As String
        Dim strStore As String = ToolbarTests.JobStore()
        Using ps As CAFProjectStore.ProjectStore = ToolsHelpTests.Store(strStore)
            Dim strID As String = CStr(ps.GetProjects(CAFProjectStore.ProjectStore.JobType.Normal)(0)("ID"))
            Dim p As CaltaDor.ProjectType = ps.GetProject(strID)
            Dim doc As New Xml.XmlDocument
            doc.LoadXml(p.getDOMNode.OuterXml.Replace(strID, Guid.NewGuid.ToString).Replace(p.GetContract.GetGUID.ToString, Guid.NewGuid.ToString).Replace("REF-Hall", "REF-Barn"))
            ps.CreateNewJob(New CaltaDor.ProjectType(doc.DocumentElement))
            ps.Disconnect()
        End Using
        Return strStore
    End Function

    ''' <summary>Two jobs: the first clicked in the jobs list and Down pressed: the second job is selected and shown.</summary>
    <Fact>
    Public Sub JobsList_Down_SelectsTheNextJob()
        Using s As StartBehindLicence = ToolsHelpTests.Started(TwoJobs()), d As WindowDriver = IssueTests.Answers(New List(Of String))
            Dim dgv As DataGridView = Grid(s, "UcJobExplorer1")
            dgv.CurrentCell = dgv.Rows(0).Cells("ContractReference")
            GetType(Control).GetMethod("OnKeyDown", ALL).Invoke(dgv, {New KeyEventArgs(Keys.Down)})
            StartBehindLicence.Pump(300)
            Assert.True(dgv.Rows(1).Selected)
            Assert.Equal(CStr(dgv.Rows(1).Cells("ID").Value), CStr(s.Field("m_strSelectedJobID")))
        End Using
    End Sub

    ''' <summary>Two jobs: one click on the second, then File > Open: that job is opened and its forms listed.</summary>
    <Fact>
    Public Sub JobsList_OneClickThenFileOpen_OpensThatJob()
        Using s As StartBehindLicence = ToolsHelpTests.Started(TwoJobs()), d As WindowDriver = IssueTests.Answers(New List(Of String))
            Dim dgv As DataGridView = Grid(s, "UcJobExplorer1")
            Dim strID As String = CStr(dgv.Rows(1).Cells("ID").Value)
            InstructionMouseTests.Click(dgv, dgv.GetCellDisplayRectangle(dgv.Columns("ContractReference").Index, 1, False))
            ToolsHelpTests.ClickMenu(s, "mnuFileOpenJob2")
            Assert.Equal(strID, CType(s.Field("m_objActiveProject"), CaltaDor.ProjectType).GetProjectID.ToString)
            Assert.Equal(strID, CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectedJobID)
        End Using
    End Sub

    ''' <summary>MW 16: an instruction's editor clicked into (its omit amount) and closed with Job > Close Form; the practical
    ''' completion's row clicked and Enter opens it; closed, the instruction's row clicked and Delete asks about the instruction.</summary>
    <Fact>
    Public Sub FormsList_AfterAnEditorIsClosed_ClickedRowsTakeEnterAndDelete()
        Dim said As New List(Of String)
        Using s As StartBehindLicence = IssueTests.OpenJob(ToolbarTests.JobStore()), d As WindowDriver = IssueTests.Answers(said)
            IssueTests.AddForm(s, "Practical Completion")
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            Dim omit As Control = IssueTests.AddForm(s, STR_FORMNAME_ACA_INSTRUCTION).Controls.Find("rtfOmit", True)(0)
            InstructionMouseTests.Click(omit, omit.ClientRectangle)
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            Dim dgv As DataGridView = Grid(s, "UcActiveJob1")
            Dim clickRow As Action(Of String) = Sub(strEnd) InstructionMouseTests.Click(dgv, dgv.GetCellDisplayRectangle(dgv.Columns("FormTitle").Index,
                dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("FormTitle").Value).EndsWith(strEnd)).Index, False))
            clickRow("Completion")
            InstructionMouseTests.Press(Keys.Enter)
            Assert.StartsWith("1. Practical Completion", CType(s.Field("m_frmEditorTab"), Form)?.Text)
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            clickRow("Instruction")
            InstructionMouseTests.Press(Keys.Delete)
            Assert.Contains("'1. Architects/Contract Administrators Instruction'", said.Last)
        End Using
    End Sub

    ''' <summary>MW 16 with a practical completion and an instruction: the instruction's row right-clicked, its menu's Print Preview
    ''' previews the instruction; right-clicked again, Delete asks about the instruction and deletes it.</summary>
    <Fact>
    Public Sub FormsList_RightClickPrintPreviewAndDelete_TheClickedForm()
        Dim strStore As String = ToolbarTests.JobStore()
        Dim said As New List(Of String)
        Using s As StartBehindLicence = IssueTests.OpenJob(strStore),
              d As New WindowDriver(Function(f)
                                        If f.GetType.Name = "frmPreview" Then said.Add(f.GetType.GetField("_m_report", ALL).GetValue(f).GetType.Name) : Return False
                                        If f.GetType.Name = "MessageBoxForm" Then said.Add(ToolsHelpTests.MessageText(f))
                                        Return TypeOf f Is CAFgenEditor.frmEditorTab OrElse Not f.TopLevel OrElse WindowDriver.Click(f, "Yes") OrElse WindowDriver.Click(f, "OK")
                                    End Function)
            For Each strTitle As String In {"Practical Completion", "Architects/Contract Administrators Instruction"}
                IssueTests.AddForm(s, strTitle)
                ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            Next
            Dim uc As Control = WindowDriver.Ctl(Of Control)(s.Main, "UcActiveJob1")
            Dim dgv As DataGridView = Grid(s, "UcActiveJob1")
            For Each strItem As String In {"_mnuPrintPreview", "_mnuDelete"}
                RightClick(dgv, dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("FormTitle").Value).EndsWith("Instruction")))
                CType(uc.GetType.GetField(strItem, ALL).GetValue(uc), ToolStripItem).PerformClick()
                StartBehindLicence.Pump(500)
            Next
            Assert.Equal("ActiveReportInstruction16", said(said.Count - 2))
            Assert.Contains("'1. Architects/Contract Administrators Instruction'", said.Last)
        End Using
        Dim c As CaltaDor.ContractType = IssueTests.Contract(strStore)
        Assert.Equal({0, 1}, {c.GetDraftForms.GetArchitectsInstructionCount, c.GetDraftForms.GetCertificateOfPracticalCompletionCount})
    End Sub

End Class
