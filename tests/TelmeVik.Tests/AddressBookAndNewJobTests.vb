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

    ''' <summary>Import all companies from an old store, Cancel clicked while the first is imported: No to "Stop import?" imports the
    ''' rest and reports it complete; Yes stops it; the next import then runs without asking.</summary>
    <Fact>
    Public Sub Import_CancelAnsweredNoThenYes_AsksOnceEachAndTheNextImportRunsOn()
        Dim strStore As String = ToolsHelpTests.NewStore("Issuer Ltd"), strOld As String = IO.Path.Combine(IO.Path.GetDirectoryName(strStore), "CAFTab.mdb")
        Dim old As New CAFgenData.clsDatabaseConnection() With {.ConnectionString = CAFgenData.modDatabase.GetStandardConnectionString(strOld)}
        CType(New ADOX.Catalog().Create(old.ConnectionString), ADODB.Connection).Close()
        old.Connect()
        For Each sql As String In {"CREATE TABLE [Contact Addresses File] ([Company Name] TEXT, [Notes] TEXT, [Form Address 1] TEXT, [Form Address 2] TEXT, [Form Address 3] TEXT, [Post Address 1] TEXT, [Post Address 2] TEXT, [Post Address 3] TEXT, [Post Address 4] TEXT, [Post Address 5] TEXT, [Post Code] TEXT, [Telephone Number] TEXT, [FAX Number] TEXT)",
                                   "CREATE TABLE [Job File] ([Job Reference] TEXT, [Short Title] TEXT)", "CREATE TABLE [Contacts By Type] ([Company] TEXT, [Type] TEXT)",
                                   "CREATE TABLE [Company Contacts] ([Company] TEXT, [Contact] TEXT, [Position] TEXT, [Salutation] TEXT, [Title] TEXT)",
                                   "INSERT INTO [Contact Addresses File] ([Company Name]) VALUES ('Acme Ltd')", "INSERT INTO [Contact Addresses File] ([Company Name]) VALUES ('Bolt Ltd')"}
            old.Execute(sql, False)
        Next
        old.Disconnect()
        GetType(TelmeVik.frmMain).Assembly.GetType("TelmeVik.modPublicValues").GetField("g_strImportLocation", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, strOld)
        Dim said As New List(Of String), answers As New Queue(Of String)({"No", "Yes"}), blnCancel As Boolean
        Using ps As ProjectStore = ToolsHelpTests.Store(strStore), frm As New TelmeVik.frmImport(ps),
              d As New WindowDriver(Function(f)
                                        If f.GetType.Name <> "MessageBoxForm" Then Return True
                                        Dim strText As String = ToolsHelpTests.MessageText(f)
                                        If strText.Contains("Stop import?") Then said.Add("Stop") : Return WindowDriver.Click(f, If(answers.Count > 0, answers.Dequeue(), "No"))
                                        If strText.Contains("Import c") Then said.Add(If(strText.Contains("cancelled"), "Cancelled", "Complete"))
                                        Return WindowDriver.Click(f, "OK")
                                    End Function)
            frm.Show()
            ' The Cancel button is clicked once, while the progress panel names the first company.
            AddHandler WindowDriver.Ctl(Of Label)(frm, "lblProgressInfo").TextChanged, Sub() If blnCancel Then blnCancel = False : WindowDriver.Click(frm, "Cancel")
            For Each blnCancel In {True, True, False}
                WindowDriver.Ctl(Of Button)(frm, "cmdImportAllContacts").PerformClick()
            Next
            Assert.Equal({"Stop", "Complete", "Stop", "Cancelled", "Complete"}, said)
        End Using
    End Sub

End Class
