Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' <summary>
''' The File, View and Job menus of the main window, behind the licence check (StartBehindLicence),
''' on a data store made as the set-up wizard makes it (with the demo job: SBC 16, one issued and
''' one draft instruction). Menu items are clicked; dialogs are answered by WindowDriver.
''' </summary>
<Collection("frmMain")>
Public Class MainMenuTests

    Private Const DEMO_ID As String = "357e5287-a20f-4c54-9dd4-78132e065df2"

    ''' <summary>A new data store in a folder of its own (as frmSetupDBWiz makes it); its path.</summary>
    Private Shared Function NewStore() As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelmeVik.Tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strStore As String = IO.Path.Combine(strDir, "CAFtab.cadb")
        Dim objIssuer As New CaltaDor.ContactType
        objIssuer.AddGlobalID(New Altova.Types.SchemaString(Guid.NewGuid.ToString))
        objIssuer.AddCompanyRole(New CaltaDor.Role(STR_ROLENAME_ISSUER))
        objIssuer.AddCompanyName(New Altova.Types.SchemaString("Issuer Ltd"))
        objIssuer.AddIsCA(New Altova.Types.SchemaBoolean(False))
        DataSourceLocation = strStore
        Using ps As New ProjectStore
            Assert.True(ps.CreateNewDatabase(strStore, objIssuer))
        End Using
        Return strStore
    End Function

    Private Shared Function Stored(ByVal strStore As String, ByVal strID As String) As CaltaDor.ProjectType
        Using ps As New ProjectStore
            ps.Connect(strStore)
            Try
                Return ps.GetProject(strID)
            Finally
                ps.Disconnect()
            End Try
        End Using
    End Function

    Private Shared Function Item(ByVal s As StartBehindLicence, ByVal name As String) As ToolStripItem
        Return CType(s.Field(name), ToolStripItem)
    End Function

    ''' <summary>Clicks a menu item (or toolbar button) and lets the window settle.</summary>
    Private Shared Sub Click(ByVal s As StartBehindLicence, ByVal name As String)
        Item(s, name).PerformClick()
        StartBehindLicence.Pump(400)
    End Sub

    ''' <summary>The main window on the store, the demo jobs shown and the demo job opened (File > Open Job).</summary>
    Private Shared Sub OpenDemoJob(ByVal s As StartBehindLicence)
        Click(s, "mnuViewShowDemoJobs2")
        Assert.Contains("DEMO-001", s.JobList())
        ' The job picked in the job list (as the arrow keys or a double-click pick it).
        CType(s.Field("UcJobExplorer1"), CAFgenNavigator.ucJobExplorer).SelectNextJob(DEMO_ID)
        Click(s, "mnuFileOpenJob2")
        Assert.Equal(DEMO_ID, CType(s.Field("m_objActiveProject"), CaltaDor.ProjectType).GetProjectID.ToString)
    End Sub

    Private Shared Function Forms(ByVal s As StartBehindLicence) As List(Of String)
        Dim dgv As DataGridView = WindowDriver.Ctl(Of DataGridView)(WindowDriver.Ctl(Of Control)(s.Main, "UcActiveJob1"), "dgv")
        Return dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) If(c.Value Is Nothing OrElse TypeOf c.Value Is System.Drawing.Image, "", c.Value.ToString)))).ToList()
    End Function

    Private Shared Function Answer(ByVal script As Func(Of Form, Boolean)) As Func(Of Form, Boolean)
        Return Function(f) Not f.TopLevel OrElse script(f)
    End Function

    ''' <summary>File > New Job makes a job in the store and opens its job details; Close Job closes it;
    ''' New Job In Progress makes a job marked in progress.</summary>
    <Fact>
    Public Sub File_NewJob_CloseJob_NewJobInProgress()
        Dim strStore As String = NewStore()
        Using s As New StartBehindLicence(strStore)
            Using d As New WindowDriver(Answer(Function(f) WindowDriver.Click(f, "No")))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                Click(s, "mnuFileNewJob2")
                Dim strID As String = CStr(s.Field("m_strSelectedJobID"))
                Assert.NotNull(s.Field("m_frmEditorTab"))
                Assert.False(Stored(strStore, strID).GetContract.GetIsJobInProgress.Value)
                Click(s, "mnuFileCloseJob2")
                Assert.Null(s.Field("m_frmEditorTab"))
                Assert.Null(Stored(strStore, strID))
                Assert.Null(s.Field("m_objActiveProject"))
                Click(s, "mnuFileJobInProgress2")
                Dim strID2 As String = CStr(s.Field("m_strSelectedJobID"))
                Assert.NotEqual(strID, strID2)
                Assert.True(Stored(strStore, strID2).GetContract.GetIsJobInProgress.Value)
            End Using
        End Using
    End Sub

    ''' <summary>File > New Job opens the job details: Delete Job is withheld while they are open, as Open Job is.</summary>
    <Fact>
    Public Sub File_NewJob_DeleteJobWithheldWhileJobDetailsOpen()
        Using s As New StartBehindLicence(NewStore())
            Using d As New WindowDriver(Answer(Function(f) WindowDriver.Click(f, "No")))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                Click(s, "mnuFileNewJob2")
                Assert.True(CType(s.Field("m_frmEditorTab"), CAFgenEditor.frmEditorTab).IsThisAJobEditor)
                Assert.False(Item(s, "mnuFileOpenJob2").Enabled)
                Assert.False(Item(s, "mnuFileDeleteJob2").Enabled)
            End Using
        End Using
    End Sub

    ''' <summary>A new job's details filled in: reference, works, an SBC 16 contract, Client Ltd employing Builder Ltd.</summary>
    Friend Shared Sub FillNewJob(ByVal ed As Control, ByVal strRef As String, ByVal strWorks As String)
        WindowDriver.Ctl(Of TextBox)(ed, "txtJobRef").Text = strRef
        WindowDriver.Ctl(Of TextBox)(ed, "txtWorksShortDesc").Text = strWorks
        For Each pick As String() In {({"cmdPickContractForm", "SBC"}), ({"cboContractRevision", "2016"}), ({"cmdPickEmployer", "Client Ltd"}), ({"cmdPickContractor", "Builder Ltd"})}
            Dim cbo As ComboBox = WindowDriver.Ctl(Of ComboBox)(ed, pick(0))
            cbo.SelectedIndex = Enumerable.Range(0, cbo.Items.Count).First(Function(i) cbo.GetItemText(cbo.Items(i)) = pick(1))
        Next
    End Sub

    ''' <summary>File > New Job In Progress, the job filled in and "Job In Progress..." pressed (its question
    ''' answered OK): the amounts entered in the dialog are in the job the store holds, and the job's editor stays open.</summary>
    <Fact>
    Public Sub File_NewJobInProgress_DialogAmountsSavedWithTheJob()
        Dim strStore As String = NewStore()
        Using ps As ProjectStore = ToolsHelpTests.Store(strStore)
            ps.SetDefaultOutputDirectory(IO.Path.GetDirectoryName(strStore) & "/")
            ps.UpdateCompany(TestStore.NewCompany("Client Ltd", STR_ROLENAME_EMPLOYER), False)
            ps.UpdateCompany(TestStore.NewCompany("Builder Ltd", STR_ROLENAME_CONTRACTOR), False)
            ps.Disconnect()
        End Using
        Using s As New StartBehindLicence(strStore)
            Using d As New WindowDriver(Answer(Function(f)
                                                   If f.GetType().Name = "frmJobInProgress" Then
                                                       WindowDriver.Ctl(Of TextBox)(f, "txtAmountCertToDate").Text = "412500"
                                                       WindowDriver.Ctl(Of TextBox)(f, "txtTotEstAdditions").Text = "18250.75"
                                                       WindowDriver.Ctl(Of TextBox)(f, "txtTotEstOmmissions").Text = "6400"
                                                   End If
                                                   Return WindowDriver.Click(f, "OK")
                                               End Function))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                Click(s, "mnuFileJobInProgress2")
                Dim strID As String = CStr(s.Field("m_strSelectedJobID"))
                Dim ed As Control = CType(s.Field("m_frmEditorTab"), Control)
                FillNewJob(ed, "J-200", "Sports hall")
                WindowDriver.Ctl(Of TextBox)(ed, "txtContractSum").Text = "2000000"
                WindowDriver.Ctl(Of Button)(ed, "cmdJobInProgress").PerformClick()
                StartBehindLicence.Pump(400)
                Assert.Contains("frmJobInProgress: Job in progress setup - 'Sports hall'", d.Seen)
                Dim data As New CAFgenEditor.clsCAFgenData(Stored(strStore, strID).GetContract, Nothing, False)
                Assert.Equal({412500D, 18250.75D, 6400D}, {data.GetPreviousCertifiedAmountJIP("Main"), data.GetTotalItemsForJIP("Addition"), data.GetTotalItemsForJIP("Omission")})
                Assert.Same(ed, s.Field("m_frmEditorTab"))
            End Using
        End Using
    End Sub

    ''' <summary>File > Open Job lists the job's forms; Delete Job (confirmed) removes it from the store.</summary>
    <Fact>
    Public Sub File_OpenJob_DeleteJob()
        Dim strStore As String = NewStore()
        Using s As New StartBehindLicence(strStore)
            Using d As New WindowDriver(Answer(Function(f) If(f.GetType().Name = "frmMessageBox", WindowDriver.Click(f, "OK"), False)))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                OpenDemoJob(s)
                Assert.Equal(2, Forms(s).Count)
                Click(s, "mnuFileDeleteJob2")
                Assert.DoesNotContain("DEMO-001", s.JobList())
                Assert.Null(Stored(strStore, DEMO_ID))
            End Using
        End Using
    End Sub

    ''' <summary>File > Move Job To real / archive changes the job's kind in the store, and the
    ''' View menu's Jobs / Archive / Demos list it there.</summary>
    <Fact>
    Public Sub File_MoveJob_View_JobsDemosArchive()
        Dim strStore As String = NewStore()
        Using s As New StartBehindLicence(strStore)
            Using d As New WindowDriver(Answer(Function(f) If(f.Text.Contains("QUAVOVEX"), WindowDriver.Click(f, "Yes"), False)))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                Click(s, "mnuViewShowRealJobs2")
                Assert.Empty(s.JobList())
                Click(s, "mnuViewShowDemoJobs2")
                Assert.True(CType(Item(s, "mnuViewShowDemoJobs2"), ToolStripMenuItem).Checked)
                Assert.Equal({"DEMO-001"}, s.JobList())

                Click(s, "mnuFileMoveJobToRealJobsView2")
                Dim c As CaltaDor.ContractType = Stored(strStore, DEMO_ID).GetContract
                Assert.False(c.GetIsDemoJob.Value)
                Assert.False(c.GetIsArchivedJob.Value)
                Click(s, "mnuViewShowRealJobs2")
                Assert.Equal({"DEMO-001"}, s.JobList())

                Click(s, "mnuFileMoveJobToArchivedJobsView2")
                Assert.True(Stored(strStore, DEMO_ID).GetContract.GetIsArchivedJob.Value)
                Click(s, "mnuViewShowArchivedJobs2")
                Assert.True(CType(Item(s, "mnuViewShowArchivedJobs2"), ToolStripMenuItem).Checked)
                Assert.False(Item(s, "mnuFileNewJob2").Enabled)
                Assert.Equal({"DEMO-001"}, s.JobList())

                ' An archived job goes back to the jobs (the only move the archive offers), and from there to the demos;
                ' the File menu, as it opens, offers the moves of the view shown.
                Click(s, "mnuFileMoveJobToRealJobsView2")
                Click(s, "mnuViewShowRealJobs2")
                CType(s.Field("UcJobExplorer1"), CAFgenNavigator.ucJobExplorer).SelectNextJob(DEMO_ID)
                Click(s, "mnuFile2")
                Click(s, "mnuFileMoveJobToDemoJobs2")
                c = Stored(strStore, DEMO_ID).GetContract
                Assert.True(c.GetIsDemoJob.Value)
                Assert.False(c.GetIsArchivedJob.Value)
            End Using
        End Using
    End Sub

    ''' <summary>File > Exit saves the window settings and releases the open job's lock.</summary>
    <Fact>
    Public Sub File_Exit_SavesSettings_ReleasesLock()
        Dim strStore As String = NewStore()
        Using s As New StartBehindLicence(strStore)
            Using d As New WindowDriver(Answer(Function(f) False))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                OpenDemoJob(s)
                Using ps As New ProjectStore
                    ps.Connect(strStore)
                    Assert.True(ps.IsProjectCheckedOut(DEMO_ID, "someone else"))
                    s.Main.Width = 917
                    Click(s, "mnuFileExit2")
                    Assert.False(ps.IsProjectCheckedOut(DEMO_ID, "someone else"))
                    ps.Disconnect()
                End Using
                Assert.False(s.Main.Visible)
                Using k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(REGLOC_PATHS)
                    Assert.Equal(strStore, CStr(k.GetValue("Datasource")))
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>View > Navigator Pane and Guidance Pane fold their panes away and bring them back.</summary>
    <Fact>
    Public Sub View_NavigatorAndGuidancePanes()
        Using s As New StartBehindLicence(NewStore())
            Using d As New WindowDriver(Answer(Function(f) False))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                Dim nav As ToolStripMenuItem = CType(Item(s, "mnuViewNavigator2"), ToolStripMenuItem)
                Dim pnlGuidance As Control = CType(s.Field("pnlGuidanceView"), Control)
                Dim w As Integer = pnlGuidance.Width
                Click(s, "mnuViewGuidanceNBSGuidance2")
                StartBehindLicence.Pump(1500)
                Assert.NotEqual(w, pnlGuidance.Width)
                Click(s, "mnuViewGuidanceNBSGuidance2")
                StartBehindLicence.Pump(1500)
                Assert.Equal(w, pnlGuidance.Width)
                Dim bNav As Boolean = nav.Checked
                Click(s, "mnuViewNavigator2")
                StartBehindLicence.Pump(1500)
                Assert.NotEqual(bNav, nav.Checked)
                Click(s, "mnuViewNavigator2")
                StartBehindLicence.Pump(1500)
                Assert.Equal(bNav, nav.Checked)
            End Using
        End Using
    End Sub

    ''' <summary>Job > Add Form inserts a draft the contract allows; Open Form / Close Form; the
    ''' toolbar's Issue gives it the next serial number; Recall Last Issued Form makes it a draft
    ''' again; Delete Form removes it.</summary>
    <Fact>
    Public Sub Job_AddOpenCloseIssueRecallDeleteForm()
        Dim strStore As String = NewStore()
        Using s As New StartBehindLicence(strStore)
            ' Every question answered Yes / OK, but the recall's offer to preview the form first.
            Using d As New WindowDriver(Answer(Function(f) If(f.Text = "Preview Last Issued Form", WindowDriver.Click(f, "No"), WindowDriver.Click(f, "Yes") OrElse WindowDriver.Click(f, "OK"))))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                OpenDemoJob(s)
                Dim add As ToolStripMenuItem = CType(Item(s, "mnuJobAddForm2"), ToolStripMenuItem)
                add.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text.Contains("Instruction") AndAlso i.Available).PerformClick()
                StartBehindLicence.Pump(400)
                Dim c As CaltaDor.ContractType = Stored(strStore, DEMO_ID).GetContract
                Assert.Equal(2, c.GetDraftForms.GetArchitectsInstructionCount)
                Dim strRef As String = c.GetDraftForms.GetArchitectsInstructionAt(1).GetForm.GetFormRef.ToString
                ' The new draft picked in the forms list (as a click picks it) before each command.
                Dim uaj As CAFgenNavigator.ucActiveJob = CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob)
                uaj.SelectForm(strRef)
                Click(s, "mnuJobOpenForm2")
                Assert.NotNull(s.Field("m_frmEditorTab"))
                Click(s, "mnuJobCloseForm2")
                Assert.Null(s.Field("m_frmEditorTab"))
                uaj.SelectForm(strRef)
                Click(s, "tsbissue")
                c = Stored(strStore, DEMO_ID).GetContract
                Assert.Equal(1, c.GetDraftForms.GetArchitectsInstructionCount)
                Assert.Equal(2, c.GetIssuedForms.GetArchitectsInstructionCount)
                Dim ai As CaltaDor.ArchitectsInstructionType = c.GetIssuedForms.GetArchitectsInstructionAt(1)
                Assert.Equal(strRef, ai.GetForm.GetFormRef.ToString)
                Assert.Equal(3L, ai.GetSeqNumber.Value)
                Assert.True(ai.GetIsIssued.Value)
                Click(s, "mnuJobRecallLastIssuedForm2")
                c = Stored(strStore, DEMO_ID).GetContract
                Assert.Equal(1, c.GetIssuedForms.GetArchitectsInstructionCount)
                Assert.Equal(strRef, c.GetDraftForms.GetArchitectsInstructionAt(1).GetForm.GetFormRef.ToString)
                Click(s, "mnuJobDeleteForm2")
                c = Stored(strStore, DEMO_ID).GetContract
                Assert.Equal(1, c.GetDraftForms.GetArchitectsInstructionCount)
                Assert.NotEqual(strRef, c.GetDraftForms.GetArchitectsInstructionAt(0).GetForm.GetFormRef.ToString)
            End Using
        End Using
    End Sub

    ''' <summary>Job > Edit Instruction Items Cost Tracking on the demo job: the dialog's forms are the job's two
    ''' instructions with their items (the issued one's with no omission); costs entered on both items, the window closed
    ''' with Cancel to its save prompt (it stays open), and OK, with no current grid row, asks nothing more: the estimated,
    ''' claimed and agreed amounts of both are in the store, read back. A money cell left with no value is left empty.</summary>
    <Fact>
    Public Sub Job_CostTracking_InstructionsWithTheirItems_CostsSaved()
        Dim strStore As String = NewStore()
        Using s As New StartBehindLicence(strStore)
            Dim forms As List(Of String) = Nothing
            Dim intPrompts As Integer = 0
            Dim costForm As Form = Nothing
            Using d As New WindowDriver(Answer(Function(f)
                                                   If f.GetType().Name = "MessageBoxForm" AndAlso ToolsHelpTests.MessageText(f).Contains("Save changes") Then intPrompts += 1
                                                   If f.GetType().Name <> "frmAICostTracking" OrElse forms IsNot Nothing Then Return False
                                                   costForm = f
                                                   ' Mono's WebBrowser has no HTML engine, so AI.htm never completes: Populate is run as its DocumentCompleted runs it.
                                                   f.GetType().GetMethod("Populate", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                                                   Dim ds As AICostTracking = CType(f.GetType().GetField("m_dsCostTracking", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), AICostTracking)
                                                   forms = ds.Projects_and_Forms.Rows.Cast(Of AICostTracking.Projects_and_FormsRow).OrderBy(Function(r) r.FormNo).Select(Function(r) r.FormNo & " " & r.FormStatus & ": " & String.Join(", ", r.GetChildRows("Projects_and_FormsItems").Select(Function(i) i("TitleHTML")))).ToList()
                                                   For Each item As DataRow In ds.Items.Rows
                                                       item("AddEstimated") = 950D
                                                       item("OmitEstimated") = 150D
                                                       item("AddClaimed") = 900D
                                                       item("AddAgreed") = 880D
                                                   Next
                                                   ' The window closed with the edits and Cancel answered to its save prompt: it stays open.
                                                   f.Close()
                                                   Return WindowDriver.Click(f, "OK")
                                               End Function))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                OpenDemoJob(s)
                ' The issued instruction's item has an addition and no omission, as an instruction imported from CAFgen may.
                CType(s.Field("m_objActiveProject"), CaltaDor.ProjectType).GetContract.GetIssuedForms.GetArchitectsInstructionAt(0).GetItemsAt(0).RemoveOmission()
                Click(s, "mnuJobCostTracking2")
                Assert.Equal({"1 Issued: Entrance canopy", "2 Draft: Window ironmongery"}, forms)
                Assert.Equal(1, intPrompts)
                ' A money cell left with no value (the grid hands it DBNull) is left empty.
                Dim leave As New Xceed.Grid.LeavingEditEventArgs(DBNull.Value)
                costForm.GetType().GetMethod("celldataRowTemplate2OmitEstimated_LeavingEdit", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(costForm, {Nothing, leave})
                Assert.Null(leave.NewValue)
                ' The page the dialog navigates to ships beside the program, with the span it reads.
                Assert.Contains("id=""spnTitle""", IO.File.ReadAllText(GlobalResourcesPath & "AI.htm"))
            End Using
        End Using
        Using ps As ProjectStore = ToolsHelpTests.Store(strStore)
            Dim items As AICostTracking.ItemsDataTable = ps.GetArchitectsFormsInProject(ps.GetProject(DEMO_ID)).Items
            Assert.Equal({"Entrance canopy 950 150 900 880", "Window ironmongery 950 150 900 880"}, items.Rows.Cast(Of DataRow).Select(Function(r) r("Title") & " " & CInt(r("AddEstimated")) & " " & CInt(r("OmitEstimated")) & " " & CInt(r("AddClaimed")) & " " & CInt(r("AddAgreed"))).OrderBy(Function(x) x))
            ps.Disconnect()
        End Using
    End Sub

    ''' <summary>An instruction's items loaded (the editor's progress: 3 of 3 ends the bar), and within the second
    ''' another instruction's items start loading (1 of 3): the bar stays shown while the second loads.</summary>
    <Fact>
    Public Sub Job_InstructionItemsLoadedRightAfterAnother_ProgressStaysShown()
        Using s As New StartBehindLicence(Nothing)
            s.Call("ShowAIProgressBar", 3)
            s.Call("UpdateAIProgressBar", 3)
            s.Call("ShowAIProgressBar", 3)
            s.Call("UpdateAIProgressBar", 1)
            StartBehindLicence.Pump(1500)
            Dim progress As Form = CType(s.Field("m_frmProgress"), Form)
            Assert.True(progress.Visible)
            progress.Close()
        End Using
    End Sub

    ''' <summary>Job > Add Team Member (with the job team open) adds a row for the role; the company
    ''' picked in it is in the job team the store holds once the job is saved.</summary>
    <Fact>
    Public Sub Job_AddTeamMember()
        Dim strStore As String = NewStore()
        Using s As New StartBehindLicence(strStore)
            Using d As New WindowDriver(Answer(Function(f) False))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                OpenDemoJob(s)
                ' Add Team Member is offered only with the job details editor open: the navigator's Team row opens it.
                Dim dgvJob As DataGridView = WindowDriver.Ctl(Of DataGridView)(CType(s.Field("UcActiveJobExplorer1"), Control), "dgvJobDetails")
                GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dgvJob, {New DataGridViewCellEventArgs(0, 1)})
                StartBehindLicence.Pump(400)
                Dim atm As ToolStripMenuItem = CType(Item(s, "mnuJobATM2"), ToolStripMenuItem)
                Click(s, "mnuJob2")
                Assert.True(atm.Enabled)
                Click(s, "mnuJobATM2")
                atm.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Architect").PerformClick()
                StartBehindLicence.Pump(400)
                ' The new row for the role; the company is picked in it, and the job saved (Ctrl+S).
                Dim row As Control = CType(s.Field("m_frmEditorTab"), Control).Controls.Find("lblRole", True).Single(Function(l) l.Text = "Architect").Parent
                Dim cb As ComboBox = CType(row.Controls.Find("cmdPickTeamMember", True)(0), ComboBox)
                cb.SelectedIndex = cb.Items.Cast(Of Object)().ToList().FindIndex(Function(o) cb.GetItemText(o) = "Issuer Ltd")
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.Main, {New KeyEventArgs(Keys.Control Or Keys.S)})
                StartBehindLicence.Pump(400)
                Dim team As CaltaDor.JobTeamType = Stored(strStore, DEMO_ID).GetContract.GetJobTeam
                Assert.Contains("Architect: Issuer Ltd", Enumerable.Range(0, team.GetTeamMemberCount).Select(Function(i) team.GetTeamMemberAt(i).GetCompanyRole.ToString & ": " & team.GetTeamMemberAt(i).GetCompanyName.ToString))
            End Using
        End Using
    End Sub

    ''' <summary>The printer's folder: cups-pdf writes each job to ~/PDF of the printing user, in the
    ''' home the password file gives the user (whatever $HOME says).</summary>
    Private Shared Function PrintedFolder() As String
        Dim strUid As String = IO.File.ReadLines("/proc/self/status").First(Function(l) l.StartsWith("Uid:")).Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)(1)
        Return IO.Path.Combine(IO.File.ReadLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(2) = strUid)(5), "PDF")
    End Function

    ''' <summary>pdftotext's text of a PDF file (a job folder's path may hold backslashes), its words one space apart.</summary>
    Friend Shared Function PdfText(ByVal strPdf As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & strPdf.Replace("\", "/") & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
            Return String.Join(" ", p.StandardOutput.ReadToEnd().Split(CType(Nothing, Char()), StringSplitOptions.RemoveEmptyEntries))
        End Using
    End Function

    ''' <summary>Runs a print command and waits (a minute at most) for the PDF the printer writes; its text.</summary>
    Friend Shared Function Printed(ByVal print As Action) As String
        Dim strDir As String = PrintedFolder()
        Dim before As String() = If(IO.Directory.Exists(strDir), IO.Directory.GetFiles(strDir), {})
        print()
        For i As Integer = 1 To 120
            StartBehindLicence.Pump(500)
            Dim strNew As String = If(IO.Directory.Exists(strDir), IO.Directory.GetFiles(strDir, "*.pdf").Except(before).FirstOrDefault(), Nothing)
            ' The file is whole once it ends with %%EOF.
            If strNew IsNot Nothing AndAlso IO.File.ReadAllText(strNew).TrimEnd().EndsWith("%%EOF") Then
                Dim text As String = PdfText(strNew)
                IO.File.Delete(strNew)
                Return text
            End If
        Next
        Throw New TimeoutException("Nothing printed to " & strDir)
    End Function

    ''' <summary>The demo job's draft instruction picked in the forms list (as a click picks it).</summary>
    Private Shared Sub SelectDraft(ByVal s As StartBehindLicence)
        CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm("8e3b1f52-6c4a-4d71-a2b3-9f0e1d2c3b42")
    End Sub

    ''' <summary>A button of the open form editor's toolbar.</summary>
    Private Shared Function EditorButton(ByVal s As StartBehindLicence, ByVal strText As String) As ToolStripItem
        Return CType(s.Field("m_frmEditorTab"), Control).Controls.OfType(Of ToolStrip)().Single().Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = strText)
    End Function

    ''' <summary>Job > Print Preview, the toolbar's Print Preview, the form editor's Print Preview and a
    ''' form's right-click Print Preview show the selected form's report in frmPreview, whose Export
    ''' writes the PDF; Job > Edit Instruction Items Cost Tracking opens the dialog, whose report
    ''' button previews the cost tracking report.</summary>
    <Fact>
    Public Sub PrintPreviews_CostTracking()
        Using s As New StartBehindLicence(NewStore())
            Dim shown As New List(Of String)
            Dim strPdf As String = Nothing
            Using d As New WindowDriver(Answer(Function(f)
                                                   Select Case f.GetType().Name
                                                       Case "frmPreview"
                                                           shown.Add(f.GetType.GetField("_m_report", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f).GetType.Name)
                                                           If strPdf IsNot Nothing Then Return False
                                                           ' The viewer's Export button; the file dialog offers the job's output folder.
                                                           f.Controls.Find("Viewer1", True)(0).Controls.OfType(Of ToolStrip)().Single().Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "&Export...").PerformClick()
                                                           Return False
                                                       Case "frmAICostTracking"
                                                           Return shown.Count = 4 AndAlso WindowDriver.Click(f, "Job Cost Tracking Report")
                                                   End Select
                                                   Dim dlg As SaveFileDialog = TryCast(f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f), SaveFileDialog)
                                                   If dlg Is Nothing Then Return WindowDriver.Click(f, "No")
                                                   WindowDriver.Click(f, "Save")
                                                   strPdf = dlg.FileName
                                                   Return True
                                               End Function))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                OpenDemoJob(s)
                SelectDraft(s)
                Click(s, "mnuJobPrintPreview2")
                Click(s, "tsbPrintPreview")
                Click(s, "mnuJobOpenForm2")
                EditorButton(s, "Print Preview").PerformClick()
                StartBehindLicence.Pump(400)
                Dim uc As Control = WindowDriver.Ctl(Of Control)(s.Main, "UcActiveJob1")
                CType(uc.GetType().GetField("_mnuPrintPreview", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(uc), ToolStripItem).PerformClick()
                StartBehindLicence.Pump(400)
                Assert.Equal(Enumerable.Repeat("ActiveReportInstruction16", 4), shown)
                Assert.Equal("ActiveReportInstruction16", PdfSharp.Pdf.IO.PdfReader.Open(strPdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import).Info.Title)
                Assert.Contains("Window ironmongery", PdfText(strPdf))
                Click(s, "mnuJobCostTracking2")
                Assert.Contains("frmAICostTracking: Instruction Items Cost Tracking", d.Seen)
                Assert.Equal("ActiveReportJobAICostTracking", shown.Last)
            End Using
        End Using
    End Sub

    ''' <summary>The preview's Export saved under a name whose extension is neither pdf nor xls ("Certificate 1.2"): the export asked for (PDF) is written.</summary>
    <Fact>
    Public Sub PreviewExport_NameWithAnotherExtension_WritesThePdf()
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "TelmeVik.Tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(strDir, STR_DIRECTORY_CAF))
        Dim rep As New DataDynamics.ActiveReports.ActiveReport
        rep.Run()
        Using d As New WindowDriver(Function(f) WindowDriver.Click(f, If(TypeOf f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f) Is SaveFileDialog, "Save", "No")))
            GetType(TelmeVik.clsExport).GetMethod("Export", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(New TelmeVik.clsExport, {TelmeVik.clsExport.ExportType.PDF, strDir, "Certificate 1.2", "Certificate", False, True, "", rep})
        End Using
        Assert.StartsWith("%PDF", IO.File.ReadAllText(IO.Path.Combine(strDir, STR_DIRECTORY_CAF, "Certificate 1.2")))
        IO.Directory.Delete(strDir, True)
    End Sub

    ''' <summary>The toolbar's Print and the form editor's Print print the selected form on the printer
    ''' (its print dialog answered OK): the printed page carries the words of the form's PDF export,
    ''' with the values entered in the editor, the parties and the amounts; from the editor's
    ''' Distribution tab Print prints the form's transmittal sheet, which lists each recipient once, as the tab shows the list
    ''' before it is saved.</summary>
    <Fact>
    Public Sub Print_ToolbarAndEditor_FormAndTransmittal()
        Using s As New StartBehindLicence(NewStore())
            Using d As New WindowDriver(Answer(Function(f) If(TypeOf f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f) Is PrintDialog, WindowDriver.Click(f, "OK"), WindowDriver.Click(f, "No"))))
                Assert.True(s.RunStart(), String.Join("; ", d.Seen))
                OpenDemoJob(s)
                SelectDraft(s)
                Dim text As String = Printed(Sub() Click(s, "tsbPrint"))
                For Each v As String In {"DEMO-001", "Window ironmongery", "Demo Employer Ltd", "Demo Contractor Ltd", "Demo Community Hall"}
                    Assert.Contains(v, text)
                Next
                ' The editor's first item given a title and an addition (not saved), exported and printed.
                Click(s, "mnuJobOpenForm2")
                Dim tabs As TabControl = CType(s.Field("m_frmEditorTab"), Control).Controls.OfType(Of TabControl)().Single()
                Dim ed As Object = tabs.TabPages(0).Tag
                CType(tabs.TabPages(0).Controls.Find("cmbCosts", True)(0), ComboBox).SelectedIndex = 0
                StartBehindLicence.Pump(400)
                Dim item As SynoNia.AiItem = CType(CType(ed.GetType().GetField("m_colAIItem", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), Microsoft.VisualBasic.Collection)(1), SynoNia.AiItem)
                item.ItemTitle = "Extra door"
                item.ItemAddition = 2500D
                Dim strOut As String = IO.Path.Combine(CType(s.Field("m_objActiveProject"), CaltaDor.ProjectType).GetOutputDirectory.ToString, STR_DIRECTORY_CAF)
                EditorButton(s, "Export").PerformClick()
                StartBehindLicence.Pump(400)
                text = Printed(AddressOf EditorButton(s, "Print").PerformClick)
                Dim words As Func(Of String, String()) = Function(t) t.Split(" "c).OrderBy(Function(w) w, StringComparer.Ordinal).ToArray()
                Assert.Equal(words(PdfText(IO.Directory.GetFiles(strOut, "*.pdf").Single())), words(text))
                For Each v As String In {"Extra door", "2,500.00", "253,700.00", "Demo Employer Ltd", "Demo Contractor Ltd"}
                    Assert.Contains(v, text)
                Next
                ' On the Distribution tab, not saved: the employer unticked, the contractor's copies typed as 2.
                tabs.SelectedTab = tabs.TabPages.Cast(Of TabPage)().Single(Function(p) p.Text = "Distribution")
                Dim lv As ListView = tabs.SelectedTab.Controls.Find("lvDistributionList", True).OfType(Of ListView)().Single()
                lv.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "Employer").Checked = False
                lv.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "Contractor").Selected = True
                lv.Controls.OfType(Of TextBox)().Single().Text = "2"
                text = Printed(AddressOf EditorButton(s, "Print").PerformClick)
                For Each v As String In {"Architects/Contract Administrators Instruction", "File Copy Issuer Ltd 1", "Contractor Demo Contractor Ltd 2"}
                    Assert.Equal(2, text.Split({v}, StringSplitOptions.None).Length)
                Next
                Assert.DoesNotContain("Demo Employer Ltd", text)
            End Using
        End Using
    End Sub

End Class
