Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' <summary>The address book's buttons before a company is clicked, and new jobs made one after another, behind the licence check.</summary>
<Collection("frmMain")>
Public Class AddressBookAndNewJobTests

    ''' <summary>Tools > Address Book, Edit company with no row clicked: the company shown first (by name) is opened.</summary>
    <Fact>
    Public Sub AddressBook_EditCompanyWithNoRowClicked_OpensTheFirstCompany()
        Dim strStore As String = ToolsHelpTests.NewStore("Issuer Ltd")
        Using ps As ProjectStore = ToolsHelpTests.Store(strStore)
            ps.UpdateCompany(TestStore.NewCompany("Acme Ltd", STR_ROLENAME_EMPLOYER), False)
            ps.Disconnect()
        End Using
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore)
            Dim strOpened As String = Nothing, blnClicked As Boolean
            Using d As New WindowDriver(
                Function(f)
                    If f.GetType().Name = "frmEditorCompany" Then strOpened = WindowDriver.Ctl(Of TextBox)(f, "txtCompanyName").Text
                    If f.GetType().Name <> "frmAddressBook" OrElse blnClicked Then Return False
                    blnClicked = True
                    Return WindowDriver.Click(f, "Edit company")
                End Function)
                ToolsHelpTests.ClickMenu(s, "mnuToolsAddressBook2")
                Assert.True(strOpened = "Acme Ltd", strOpened & ": " & String.Join("; ", d.Seen))
            End Using
        End Using
    End Sub

    ''' <summary>File > New job, filled and saved, then File > New job again: the new job's editor is the only one shown, and it saves its own job.</summary>
    <Fact>
    Public Sub File_NewJobTwice_SecondEditorShownAndSavesItsOwnJob()
        Dim strStore As String = ToolsHelpTests.NewStore("Issuer Ltd")
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore), d As New WindowDriver(Function(f) Not f.TopLevel)
            Dim panel As Control = CType(s.Field("SplitContainer1"), SplitContainer).Panel1
            For Each strRef As String In {"J-1", "J-2"}
                ToolsHelpTests.ClickMenu(s, "mnuFileNewJob2")
                Dim ed As Control = CType(s.Field("m_frmEditorTab"), Control)
                Assert.Equal({ed}, panel.Controls.OfType(Of CAFgenEditor.frmEditorTab)().Where(Function(x) x.Visible))
                WindowDriver.Ctl(Of TextBox)(ed, "txtJobRef").Text = strRef
                For Each strPick As String In {"cmdPickEmployer", "cmdPickContractor"}
                    Dim cbo As ComboBox = WindowDriver.Ctl(Of ComboBox)(ed, strPick)
                    cbo.SelectedIndex = cbo.FindStringExact("Issuer Ltd")
                Next
                CType(ed.GetType.GetField("_tsbSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
                StartBehindLicence.Pump(400)
            Next
            Assert.Equal({"J-1", "J-2"}, s.JobList().OrderBy(Function(x) x))
        End Using
    End Sub

    ''' <summary>Job details, Team tab: Add Member opens the role picker under the button; the role picked there adds a row, the
    ''' company picked in it is saved, and the member is shown on the Team tab after the program starts again.</summary>
    <Fact>
    Public Sub TeamTab_AddMember_AddsAMemberThatIsKept()
        Dim strStore As String = ToolbarTests.JobStore()
        For Each blnAdd As Boolean In {True, False}
            Using s As StartBehindLicence = IssueTests.OpenJob(strStore), d As WindowDriver = IssueTests.Answers(New List(Of String))
                ' The navigator's Team row opens the job details on the Team tab.
                GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(WindowDriver.Ctl(Of DataGridView)(CType(s.Field("UcActiveJobExplorer1"), Control), "dgvJobDetails"), {New DataGridViewCellEventArgs(0, 1)})
                StartBehindLicence.Pump(400)
                Dim ed As Control = CType(s.Field("m_frmEditorTab"), Control)
                If blnAdd Then
                    Dim btn As Control = ed.Controls.Find("cmdPickNewMember", True)(0)
                    GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(btn.Controls.Find("lblBody", True)(0), {EventArgs.Empty})
                    Dim picker As Control = ed.Controls.Find("ucPickerList", True).Single(Function(x) x.Visible)
                    Assert.Equal(btn.PointToScreen(New Drawing.Point(0, btn.Height)), picker.PointToScreen(Drawing.Point.Empty))
                    WindowDriver.Ctl(Of ListView)(picker, "lvList").Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Architect").Selected = True
                    Dim cb As ComboBox = WindowDriver.Ctl(Of ComboBox)(ed.Controls.Find("lblRole", True).Single(Function(l) l.Text = "Architect").Parent, "cmdPickTeamMember")
                    cb.SelectedIndex = cb.FindStringExact("Issuer Ltd")
                    CType(ed.GetType.GetField("_tsbSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
                    StartBehindLicence.Pump(400)
                Else
                    Assert.Equal("Issuer Ltd", WindowDriver.Ctl(Of ComboBox)(ed.Controls.Find("lblRole", True).Single(Function(l) l.Text = "Architect").Parent, "cmdPickTeamMember").Text)
                End If
            End Using
        Next
    End Sub

End Class
