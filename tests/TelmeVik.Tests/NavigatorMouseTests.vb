Imports CAFgenConsts.modPublicValues

''' <summary>The jobs list and the forms list of the main window as a click, a right-click or a key moves them (Mono's grid
''' takes them as on the screen), behind the licence check.</summary>
<Collection("frmMain")>
Public Class NavigatorMouseTests

    Private Const ALL As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Private Shared Function Grid(ByVal s As StartBehindLicence, ByVal strList As String) As DataGridView
        Return WindowDriver.Ctl(Of DataGridView)(WindowDriver.Ctl(Of Control)(s.Main, strList), "dgv")
    End Function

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

    ''' <summary>Two jobs: the first clicked in the jobs list and Down pressed: the second job is selected and shown.</summary>
    <Fact>
    Public Sub JobsList_Down_SelectsTheNextJob()
        Dim strStore As String = ToolbarTests.JobStore()
        ' A second job: the first one's content under a new ID, GUID and reference.
        Using ps As CAFProjectStore.ProjectStore = ToolsHelpTests.Store(strStore)
            Dim strID As String = CStr(ps.GetProjects(CAFProjectStore.ProjectStore.JobType.Normal)(0)("ID"))
            Dim p As CaltaDor.ProjectType = ps.GetProject(strID)
            Dim doc As New Xml.XmlDocument
            doc.LoadXml(p.getDOMNode.OuterXml.Replace(strID, Guid.NewGuid.ToString).Replace(p.GetContract.GetGUID.ToString, Guid.NewGuid.ToString).Replace("REF-Hall", "REF-Barn"))
            ps.CreateNewJob(New CaltaDor.ProjectType(doc.DocumentElement))
            ps.Disconnect()
        End Using
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore), d As WindowDriver = IssueTests.Answers(New List(Of String))
            Dim dgv As DataGridView = Grid(s, "UcJobExplorer1")
            dgv.CurrentCell = dgv.Rows(0).Cells("ContractReference")
            GetType(Control).GetMethod("OnKeyDown", ALL).Invoke(dgv, {New KeyEventArgs(Keys.Down)})
            StartBehindLicence.Pump(300)
            Assert.True(dgv.Rows(1).Selected)
            Assert.Equal(CStr(dgv.Rows(1).Cells("ID").Value), CStr(s.Field("m_strSelectedJobID")))
        End Using
    End Sub

End Class
