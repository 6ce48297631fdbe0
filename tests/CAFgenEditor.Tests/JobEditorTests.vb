Imports System.Data
Imports CAFProjectStore
Imports CAFgenEditor
Imports Altova.Types

''' <summary>The job-level editors, opened in frmEditorTab as frmMain opens them.</summary>
Public Class JobEditorTests

    ''' <summary>A store made as the set-up wizard makes it: the practice is the issuer (role Issuer).</summary>
    Private Shared Function NewStore() As TestStore
        ' The store's Issuer company is made here, together with the database. Each job made by
        ' NewJobAsMainDoes then takes the store's GlobalIssuer as its issuer and sets the issuer's
        ' role on the contract.
        Dim t As New TestStore(False)
        ' DataSourceLocation is a shared, process-wide value, so it is pointed at this store's
        ' path before the database is created. A later NewStore call overwrites it.
        CAFgenConsts.modPublicValues.DataSourceLocation = t.Path
        t.Store.CreateNewDatabase(t.Path, TestStore.NewCompany("Test Practice", CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER))
        t.Store.Connect(t.Path)
        ' The project list is requested once the store is connected and the result is not kept.
        ' The first details test asks for it again after saving, to find the new job's ID.
        t.Store.GetProjects(ProjectStore.JobType.Normal)
        Return t
    End Function

    ''' <summary>The address book companies a job picks (frmMain's New Company saves them with UpdateCompany).</summary>
    Private Shared Function AddCompany(ByVal t As TestStore, ByVal name As String, ByVal role As String) As CaltaDor.ContactType
        ' The returned contact is the object built here. Callers use its GlobalID to fetch the
        ' stored company back with GetCompany.
        Dim c As CaltaDor.ContactType = TestStore.NewCompany(name, role)
        t.Store.UpdateCompany(c, False)
        Return c
    End Function

    ''' <summary>
    ''' A job as frmMain's New Job makes it (no reference, no output folder, default conditions),
    ''' with the store's default output folder in the test's folder.
    ''' </summary>
    Private Shared Function NewJobAsMainDoes(ByVal t As TestStore) As String
        ' The trailing "/" matters. The details test expects the output folder to be
        ' Path.Combine(t.Folder & "/", "J-100"), which is this default folder joined with the
        ' reference typed later.
        t.Store.SetDefaultOutputDirectory(t.Folder & "/")
        Dim p As New CaltaDor.ProjectType(), c As New CaltaDor.ContractType2(), works As New CaltaDor.ContactType()
        Dim cc As New CaltaDor.ContractConditionsType()
        ' The project and its contract get fresh GUIDs, so separate jobs in one store have
        ' distinct IDs. The project ID is what EditorHost is opened with.
        p.AddProjectID(New SchemaString(Guid.NewGuid().ToString()))
        c.AddGUID(New SchemaString(Guid.NewGuid().ToString()))
        ' The reference starts empty. FillDetails later types "J-100", which then also names the
        ' job's output folder.
        c.AddReference(New SchemaString(""))
        c.AddIsJobInProgress(New SchemaBoolean(False)) : c.AddIsDemoJob(New SchemaBoolean(False))
        c.AddIsConvertedJob(New SchemaBoolean(False)) : c.AddIsArchivedJob(New SchemaBoolean(False))
        c.AddJobTeam(New CaltaDor.JobTeamType())
        ' Retention is given as text: 5 for full retention and 2.5 for half. The conditions are
        ' periodic, with a period final date of payment of 14.
        cc.AddFullRetentionPercentage(New CaltaDor.FullRetentionPercentageType("5"))
        cc.AddHalfRetention(New CaltaDor.HalfRetentionType("2.5"))
        cc.AddRetentionBond(New SchemaBoolean(False)) : cc.AddIsPeriodic(New SchemaBoolean(True))
        cc.AddPeriodFinalDateOfPayment(New SchemaInt(14))
        c.AddContractConditions(cc)
        c.AddContractRevision(New SchemaString("2016"))
        c.AddLastEdited(New SchemaDateTime(Now.ToLongTimeString))
        works.AddCompanyName(New SchemaString("New job"))
        c.AddWorks(works)
        ' The store's GlobalIssuer becomes the job's issuer, with IsCA False and the employer
        ' agent role name. The job-team test later switches this issuer to contract administrator.
        c.AddIssuer(t.Store.GlobalIssuer)
        c.GetIssuer.AddIsCA(New SchemaBoolean(False))
        c.GetIssuer.AddIssuerRole(New SchemaString(CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER_AGENT))
        c.AddIsRecallable(New SchemaBoolean(False))
        p.AddContract(c)
        ' CreateNewJob stores the job before any editor opens, so EditorHost can load it by the
        ' returned project ID.
        t.Store.CreateNewJob(p)
        Return p.GetProjectID.ToString
    End Function

    ''' <summary>
    ''' Selects by the text the combo displays (GetItemText), not by value, and the first exact
    ''' match wins. First throws if no item matches, so a misspelt name fails at the pick. DoEvents
    ''' then runs any messages the selection change posted before the next step reads the form.
    ''' </summary>
    Private Shared Sub Pick(ByVal cbo As ComboBox, ByVal text As String)
        cbo.SelectedIndex = Enumerable.Range(0, cbo.Items.Count).First(Function(i) cbo.GetItemText(cbo.Items(i)) = text)
        Application.DoEvents()
    End Sub

    Private Shared Sub SetDate(ByVal dtp As DateTimePicker, ByVal d As Date)
        ' No CloseUp event is raised here, unlike NoticeEditorTests.PickDate, which invokes
        ' OnCloseUp after setting the value.
        dtp.Value = d
        dtp.CustomFormat = "dd MMMM yyyy"   ' what picking a date does (CloseUp)
    End Sub

    ''' <summary>Fills in the job details a new job needs, as the user types and picks them.</summary>
    Private Shared Sub FillDetails(ByVal h As EditorHost, ByVal employer As String, ByVal contractor As String, Optional ByVal form As String = "SBC")
        ' The fields are set in a user's order: the form of contract is picked before the revision
        ' box is tested for visibility, and before the parties, sum and dates.
        h.Ctl(Of TextBox)("txtJobRef").Text = "J-100"
        h.Ctl(Of TextBox)("txtWorksShortDesc").Text = "Library extension"
        Pick(h.Ctl(Of ComboBox)("cmdPickContractForm"), form)
        ' Visible is True only while the control and all its parents are shown, so the revision is
        ' picked only when the chosen form leaves the box displayed.
        If h.Ctl(Of ComboBox)("cboContractRevision").Visible Then Pick(h.Ctl(Of ComboBox)("cboContractRevision"), "2016")
        Pick(h.Ctl(Of ComboBox)("cmdPickEmployer"), employer)
        Pick(h.Ctl(Of ComboBox)("cmdPickContractor"), contractor)
        h.Ctl(Of TextBox)("txtContractSum").Text = "250000"
        ' VB date literals are month first: #3/1/2024# is 1 March 2024 and #9/30/2024# is 30
        ' September 2024.
        SetDate(h.Ctl(Of DateTimePicker)("cmdContractDated"), #3/1/2024#)
        SetDate(h.Ctl(Of DateTimePicker)("cmdOrigCompletionDate"), #9/30/2024#)
    End Sub

    ''' <summary>
    ''' A job fresh from NewJobAsMainDoes is filled in and saved once. It must end with the typed
    ''' details in its contract, an output folder on disk and a row in the project list.
    ''' </summary>
    <Fact>
    Public Sub NewJob_DetailsSavedIntoProjectAndStore()
        Using t As TestStore = NewStore()
            AddCompany(t, "Client Ltd", "Employer")
            AddCompany(t, "Builder Ltd", "Contractor")
            Dim id As String = NewJobAsMainDoes(t)
            ' The third argument True is passed whenever a job straight from NewJobAsMainDoes is
            ' opened. Reopening an already saved job leaves it out.
            Using h As New EditorHost(t, id, True)
                FillDetails(h, "Client Ltd", "Builder Ltd")
                h.ClickSave()
                Assert.Empty(h.Messages)
                Assert.Equal(1, h.Saves)
                Dim c As CaltaDor.ContractType = h.Stored().GetContract()
                Assert.Equal("J-100", c.GetReference.ToString)
                Assert.Equal("Library extension", c.GetWorks.GetCompanyName.ToString)
                ' Picking "SBC" stores the form-of-contract type "SBC 16", so the stored text
                ' differs from the picker's text.
                Assert.Equal("SBC 16", c.GetContractForm.GetFormOfContractType.ToString)
                Assert.Equal("2016", c.GetContractRevision.ToString)
                Assert.Equal("Client Ltd", c.GetContractConditions.GetEmployer.GetCompanyName.ToString)
                Assert.Equal("Builder Ltd", c.GetContractConditions.GetContractor.GetCompanyName.ToString)
                ' The typed text "250000" comes back as the decimal amount 250000.
                Assert.Equal(250000D, CDec(c.GetContractConditions.GetContractSum.GetAmount.Value))
                ' The date is stored as the short date string for 1 March 2024, so both sides use
                ' the current culture's format.
                Assert.Equal(#3/1/2024#.ToShortDateString, c.GetContractConditions.GetDated.ToString)
                ' The output folder is the default folder with the typed reference "J-100"
                ' appended. The next check shows that the folder itself was created.
                Assert.Equal(IO.Path.Combine(t.Folder & "/", "J-100"), h.Stored().GetOutputDirectory.ToString)
                Assert.True(IO.Directory.Exists(IO.Path.Combine(t.Folder, "J-100")))
                ' The new job must appear in the Normal project list, matched on the ID column of
                ' the DataRowView rows that GetProjects returns.
                Assert.Contains(id, t.Store.GetProjects(ProjectStore.JobType.Normal).Cast(Of DataRowView).Select(Function(r) CStr(r("ID"))))
            End Using
        End Using
    End Sub

    ''' <summary>A job whose details were saved once through the editor; returns its ID.</summary>
    Private Shared Function SavedJob(ByVal t As TestStore) As String
        ' The companies are put in the address book before the editor opens, so the employer and
        ' contractor pickers can offer them.
        AddCompany(t, "Client Ltd", "Employer")
        AddCompany(t, "Builder Ltd", "Contractor")
        Dim id As String = NewJobAsMainDoes(t)
        Using h As New EditorHost(t, id, True)
            FillDetails(h, "Client Ltd", "Builder Ltd")
            h.ClickSave()
            ' Each later EditorHost on this job starts its own save count, as the single-save
            ' checks that follow show. Saves is checked here so every test built on this job
            ' starts from one completed save.
            Assert.Equal(1, h.Saves)
        End Using
        Return id
    End Function

    <Fact>
    Public Sub EditJob_ChangedDetailsSaved()
        Using t As TestStore = NewStore()
            Dim id As String = SavedJob(t)
            AddCompany(t, "Other Builder Ltd", "Contractor")
            ' Without the third argument the host reopens the saved job, so the first check reads
            ' back the reference saved earlier.
            Using h As New EditorHost(t, id)
                Assert.Equal("J-100", h.Ctl(Of TextBox)("txtJobRef").Text)
                h.Ctl(Of TextBox)("txtWorksShortDesc").Text = "Library extension phase 2"
                ' This contractor was added after the job was saved, yet the picker offers it. The
                ' address book is therefore read when the editor opens.
                Pick(h.Ctl(Of ComboBox)("cmdPickContractor"), "Other Builder Ltd")
                h.Ctl(Of TextBox)("txtContractSum").Text = "275000"
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim c As CaltaDor.ContractType = h.Stored().GetContract()
                Assert.Equal("Library extension phase 2", c.GetWorks.GetCompanyName.ToString)
                Assert.Equal("Other Builder Ltd", c.GetContractConditions.GetContractor.GetCompanyName.ToString)
                Assert.Equal(275000D, CDec(c.GetContractConditions.GetContractSum.GetAmount.Value))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The saved contract sum is 250000, so an advance of 300000 is refused. Nothing is checked in,
    ''' and the stored advance stays at the 0 from the first save.
    ''' </summary>
    <Fact>
    Public Sub EditJob_AdvancePaymentOverContractSumRefused()
        Using t As TestStore = NewStore()
            Dim id As String = SavedJob(t)
            Using h As New EditorHost(t, id)
                h.Ctl(Of TextBox)("txtAdvancePayment").Text = "300000"
                h.ClickSave()
                Assert.Equal(0, h.Saves)
                Assert.Contains(h.Messages, Function(m) m.Contains("Advance payment cannot be more then the Contract Sum."))
                Assert.Equal(0D, CDec(h.Stored().GetContract().GetContractConditions.GetMainContractorAdvancePayment.GetAmount.Value))
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Returns the first team member whose CompanyRole text equals role, or Nothing. Callers read
    ''' GetCompanyName straight off the result, so a missing role ends in a NullReferenceException.
    ''' </summary>
    Private Shared Function TeamMember(ByVal c As CaltaDor.ContractType, ByVal role As String) As CaltaDor.ContactType
        Dim team As CaltaDor.JobTeamType = c.GetJobTeam
        Return Enumerable.Range(0, team.GetTeamMemberCount).Select(Function(i) team.GetTeamMemberAt(i)).FirstOrDefault(Function(m) m.GetCompanyRole.ToString = role)
    End Function

    <Fact>
    Public Sub JobTeam_MemberAddedAndRemoved_IssuerRoleSaved()
        Using t As TestStore = NewStore()
            Dim id As String = SavedJob(t)
            AddCompany(t, "QS Partners", "Quantity Surveyor")
            Using h As New EditorHost(t, id)
                ' The main-menu route adds a member slot for the role. The new slot is the last
                ' ucTeamMember on the Team page, which is why Last is used below.
                h.Tab.AddTeamMemberFromMainMenu("Quantity Surveyor")
                Dim team As Control = h.Editor(Of frmEditorJobTeam)().Parent ' its Team page, which holds its pnlMain
                Dim member As ucTeamMember = EditorHost.All(team).OfType(Of ucTeamMember).Last()
                Pick(EditorHost.Ctl(Of ComboBox)(member, "cmdPickTeamMember"), "QS Partners")
                ' The issuer was saved with IsCA False under the employer agent role. Choosing
                ' contract administrator must store IsCA True on the member whose role is
                ' "Issuer".
                Pick(EditorHost.Ctl(Of ComboBox)(team, "cmdPickIssuer"), CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACT_ADMINISTRATOR)
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim c As CaltaDor.ContractType = h.Stored().GetContract()
                Assert.Equal("QS Partners", TeamMember(c, "Quantity Surveyor").GetCompanyName.ToString)
                Assert.True(CBool(TeamMember(c, "Issuer").GetIsCA.Value))
            End Using
            ' A second host reloads the job from the store, so the removal starts from the saved
            ' team, not the first editor's state.
            Using h As New EditorHost(t, id)
                Dim team As Control = h.Editor(Of frmEditorJobTeam)().Parent
                ' Single also proves that the first save left exactly one quantity surveyor.
                Dim member As ucTeamMember = EditorHost.All(team).OfType(Of ucTeamMember).Single(Function(m) m.JobRole = "Quantity Surveyor")
                EditorHost.Click(EditorHost.Ctl(Of PictureBox)(member, "pbContactsDelete"))
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim team2 As CaltaDor.JobTeamType = h.Stored().GetContract().GetJobTeam
                ' After the deletion only the three members from the job's details and issuer
                ' remain, in this order.
                Assert.Equal({"Employer", "Contractor", "Issuer"}, Enumerable.Range(0, team2.GetTeamMemberCount).Select(Function(i) team2.GetTeamMemberAt(i).GetCompanyRole.ToString))
            End Using
        End Using
    End Sub


    ''' <summary>The company editor as frmMain shows it (modal, saved through UpdateCompany), renamed and saved by the user.</summary>
    Private Shared Sub EditCompany(ByVal h As EditorHost, ByVal company As CaltaDor.ContactType, ByVal newName As String)
        ' The dialog gets h.Store.Store, the same ProjectStore the host saves into. The fetch by
        ' global ID after it closes reads from that store.
        Dim dlg As New frmEditorCompany(h.Store.Store, company, False, SynoNia.ColourPalette.GlobalPallette)
        ' The dialog's UpdateCompany event goes to the host's handler. The new-company check below
        ' confirms that the company reached the store.
        AddHandler dlg.UpdateCompany, AddressOf h.UpdateCompany
        ' ShowDialog blocks, so the dialog is driven from the host's Script callback, which
        ' receives the forms. It acts only on this dialog: it renames the company, presses Save &
        ' Close and returns True.
        h.Script = Function(f)
                       If f IsNot dlg Then Return False
                       EditorHost.Ctl(Of TextBox)(dlg, "txtCompanyName").Text = newName
                       EditorHost.Ctl(Of Button)(dlg, "cmdSaveClose").PerformClick()
                       Return True
                   End Function
        dlg.ShowDialog()
        ' Script is cleared afterwards so later dialogs in the same test are not driven by it.
        h.Script = Nothing
    End Sub

    <Fact>
    Public Sub CompanyEditor_NewAndEditedCompanySaved_JobEditorSeesChange()
        Using t As TestStore = NewStore()
            Dim id As String = SavedJob(t)
            Using h As New EditorHost(t, id)
                ' New Company: a contact with a new global ID, named by the user.
                Dim company As New CaltaDor.ContactType()
                company.AddGlobalID(New SchemaString(Guid.NewGuid().ToString()))
                company.AddCompanyName(New SchemaString("New Company"))
                EditCompany(h, company, "Surveyors Ltd")
                ' The rename reached the store under the company's new global ID.
                Assert.Equal("Surveyors Ltd", t.Store.GetCompany(company.GetGlobalID.ToString).GetCompanyName.ToString)

                ' The employer's edit button in the job details raises EditCompany, which frmMain answers with the editor.
                AddHandler h.Tab.EditCompany, Sub(strID) EditCompany(h, t.Store.GetCompany(strID), "Client Group Ltd")
                EditorHost.Click(h.Ctl(Of PictureBox)("pbContactsEditEmployer"))
                Dim employer As ComboBox = h.Ctl(Of ComboBox)("cmdPickEmployer")
                ' After the edit the picker shows the new name. Its SelectedValue is still the
                ' global ID, which the store resolves to the renamed company.
                Assert.Equal("Client Group Ltd", employer.Text)
                Assert.Equal("Client Group Ltd", t.Store.GetCompany(CStr(employer.SelectedValue)).GetCompanyName.ToString)
                h.ClickSave()
                ' Saving the job puts the renamed employer into the stored contract, and no
                ' message is recorded.
                Assert.Equal("Client Group Ltd", h.Stored().GetContract().GetContractConditions.GetEmployer.GetCompanyName.ToString)
                Assert.Empty(h.Messages)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Cancel at the save prompt must leave the editor open with its edits, so a later Save &amp;
    ''' Close still stores the new name.
    ''' </summary>
    <Fact>
    Public Sub CompanyEditor_CancelAtSavePromptOnClose_StaysOpenWithEdits()
        Using t As TestStore = NewStore()
            Using h As New EditorHost(t, SavedJob(t))
                Dim company As CaltaDor.ContactType = t.Store.GetCompany(AddCompany(t, "Surveyors Ltd", "Employer").GetGlobalID.ToString)
                Dim dlg As New frmEditorCompany(t.Store, company, False, SynoNia.ColourPalette.GlobalPallette)
                AddHandler dlg.UpdateCompany, AddressOf h.UpdateCompany
                h.Answer = "Cancel"
                h.Script = Function(f)
                               If f IsNot dlg Then
                                   ' The save prompt is answered Cancel; once it has gone, the editor if still open saves and closes.
                                   Dim tmr As New Timer With {.Interval = 300}
                                   ' Tick is raised on the UI thread through the message loop, and
                                   ' Stop keeps it to one tick. The Visible test skips the click
                                   ' if the dialog has already closed; without the click
                                   ' ShowDialog would not return.
                                   AddHandler tmr.Tick, Sub()
                                                            tmr.Stop()
                                                            If dlg.Visible Then EditorHost.Ctl(Of Button)(dlg, "cmdSaveClose").PerformClick()
                                                        End Sub
                                   tmr.Start()
                                   Return False
                               End If
                               EditorHost.Ctl(Of TextBox)(dlg, "txtCompanyName").Text = "Surveyors Group Ltd"
                               ' Closing with an unsaved name brings up the save prompt, which
                               ' reaches this same Script as a form other than dlg.
                               EditorHost.Ctl(Of Button)(dlg, "cmdClose").PerformClick()
                               Return True
                           End Function
                dlg.ShowDialog()
                h.Script = Nothing
                ' The prompt was shown, and the later Save & Close stored the name typed before
                ' Cancel, so the edit outlived the Cancel.
                Assert.Contains(h.Messages, Function(m) m.Contains("Save changes to"))
                Assert.Equal("Surveyors Group Ltd", t.Store.GetCompany(company.GetGlobalID.ToString).GetCompanyName.ToString)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CompanyEditor_RolesChangedThenAddRole_ChecksKeptAndSaved()
        Using t As TestStore = NewStore()
            Using h As New EditorHost(t, SavedJob(t))
                Dim company As CaltaDor.ContactType = t.Store.GetCompany(AddCompany(t, "Surveyors Ltd", "Employer").GetGlobalID.ToString)
                Dim dlg As New frmEditorCompany(t.Store, company, False, SynoNia.ColourPalette.GlobalPallette)
                AddHandler dlg.UpdateCompany, AddressOf h.UpdateCompany
                h.Script = Function(f)
                               If f IsNot dlg Then Return False
                               ' IndexOf returns -1 for a role that is not listed, and
                               ' SetItemChecked then throws. Both roles must therefore be in the
                               ' list.
                               Dim roles As CheckedListBox = EditorHost.Ctl(Of CheckedListBox)(dlg, "roles")
                               roles.SetItemChecked(roles.Items.IndexOf("Employer"), False)
                               roles.SetItemChecked(roles.Items.IndexOf("Contractor"), True)
                               ' Add Role: the roles dialog (frmMain's) may add one, and the list is filled again.
                               EditorHost.CallPrivate(EditorHost.Ctl(Of SynoNia.CAFgen_Button)(dlg, "cmdAddRole"), "lblBody_Click", Nothing, EventArgs.Empty)
                               EditorHost.Ctl(Of Button)(dlg, "cmdSaveClose").PerformClick()
                               Return True
                           End Function
                dlg.ShowDialog()
                h.Script = Nothing
                Dim saved As CaltaDor.ContactType = t.Store.GetCompany(company.GetGlobalID.ToString)
                ' Only Contractor is saved: unticking Employer and ticking Contractor both survive
                ' the role list being filled again.
                Assert.Equal({"Contractor"}, Enumerable.Range(0, saved.GetCompanyRoleCount).Select(Function(i) saved.GetCompanyRoleAt(i).ToString).ToArray())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SubContractor_AddedToConvertedJob_GetsItsOwnReference()
        Using t As New TestStore()
            ' NSCJob builds a JCT 98 job whose single sub-contract is saved with reference NSC001.
            Dim id As String = NoticeEditorTests.NSCJob(t)
            ' A job converted from the earlier program, whose sub-contract kept its old reference.
            Dim p As CaltaDor.ProjectType = t.Store.CheckOutProject(id, CAFgenConsts.modPublicValues.GetCurrentUser(), CAFgenConsts.modPublicValues.GetMachineID)
            ' The flag and the reference are each removed before being added again, so each holds
            ' one value.
            p.GetContract.RemoveIsConvertedJob() : p.GetContract.AddIsConvertedJob(New SchemaBoolean(True))
            ' Renaming the only sub-contract to ROOFING leaves NSC001 unused. The one added below
            ' takes NSC001, which gives the stored order ROOFING, NSC001.
            p.GetContract.GetNominatedSubContractAt(0).RemoveReference() : p.GetContract.GetNominatedSubContractAt(0).AddReference(New SchemaString("ROOFING"))
            t.Store.CheckInProject(p, False, False, Nothing)
            AddCompany(t, "Lifts Ltd", "Sub-Contractor")
            Using h As New EditorHost(t, id)
                h.Tab.SwitchToNSC()
                ' Controls.Find with True searches the Add button's whole subtree, and the first
                ' lblBody found is clicked.
                EditorHost.Click(h.Ctl(Of Control)("cmdAddNSC").Controls.Find("lblBody", True)(0))
                ' The new sub-contract is the only one whose reference is not ROOFING. Single
                ' fails if there is none, or more than one.
                Dim nsc As ucNomSubContract = h.Editor(Of frmEditorSubContract)().Controls.Find("pnlNSCControls", True)(0).Controls.OfType(Of ucNomSubContract).Single(Function(n) n.NomSubContractRef <> "ROOFING")
                Pick(EditorHost.Ctl(Of ComboBox)(nsc, "cmdPickContractor"), "Lifts Ltd")
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Assert.Empty(h.Messages)
                Dim c As CaltaDor.ContractType = h.Stored().GetContract()
                Assert.Equal({"ROOFING", "NSC001"}, Enumerable.Range(0, c.GetNominatedSubContractCount).Select(Function(i) c.GetNominatedSubContractAt(i).GetReference.ToString))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SubContractorsAndSections_ItemAddedAndSavedInJob()
        Using t As TestStore = NewStore()
            AddCompany(t, "Client Ltd", "Employer")
            AddCompany(t, "Builder Ltd", "Contractor")
            AddCompany(t, "Lifts Ltd", "Sub-Contractor")
            Dim id As String = NewJobAsMainDoes(t)
            Using h As New EditorHost(t, id, True)
                FillDetails(h, "Client Ltd", "Builder Ltd", "JCT 98")   ' JCT 98 has both
                h.Tab.SwitchToNSC()
                ' Yes is chosen before Add, in the order a user follows.
                h.Ctl(Of RadioButton)("radYesNSC").Checked = True
                EditorHost.Click(h.Ctl(Of Control)("cmdAddNSC").Controls.Find("lblBody", True)(0))
                Dim nsc As ucNomSubContract = h.Editor(Of frmEditorSubContract)().Controls.Find("pnlNSCControls", True)(0).Controls.OfType(Of ucNomSubContract).Single()
                Pick(EditorHost.Ctl(Of ComboBox)(nsc, "cmdPickContractor"), "Lifts Ltd")

                h.Tab.SwitchToSection()
                h.Ctl(Of RadioButton)("radYesSection").Checked = True
                EditorHost.Click(h.Ctl(Of Control)("cmdAddSection").Controls.Find("lblBody", True)(0))
                ' EditorHost.All walks every nested control of the sectional completion editor.
                ' Single requires exactly one section after one Add.
                Dim sec As ucSection = EditorHost.All(h.Editor(Of frmEditorSectionalComp)()).OfType(Of ucSection).Single()
                EditorHost.Field(Of TextBox)(sec, "txtDescription").Text = "East wing"

                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Assert.Empty(h.Messages)
                Dim c As CaltaDor.ContractType = h.Stored().GetContract()
                ' One sub-contract and one section are stored, carrying the picked sub-contractor
                ' and the typed description.
                Assert.Equal(1, c.GetNominatedSubContractCount)
                Assert.Equal("Lifts Ltd", c.GetNominatedSubContractAt(0).GetNominatedSubContractor.GetCompanyName.ToString)
                Assert.Equal(1, c.GetContractSectionCount)
                Assert.Equal("East wing", c.GetContractSectionAt(0).GetDescription.ToString)
            End Using
            ' Reopened, the sub-contract still names its sub-contractor, and saving keeps it.
            Using h As New EditorHost(t, id)
                h.Tab.SwitchToNSC()
                Dim nsc As ucNomSubContract = h.Editor(Of frmEditorSubContract)().Controls.Find("pnlNSCControls", True)(0).Controls.OfType(Of ucNomSubContract).Single()
                ' The picker shows the stored sub-contractor's name, so reloading matched the
                ' saved company to an address-book entry.
                Assert.Equal("Lifts Ltd", EditorHost.Ctl(Of ComboBox)(nsc, "cmdPickContractor").Text)
                EditorHost.Ctl(Of TextBox)(nsc, "txtNSCWorks").Text = "Lift shafts"
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                ' A second save after editing the works text must not drop the sub-contractor.
                Assert.Equal("Lifts Ltd", h.Stored().GetContract().GetNominatedSubContractAt(0).GetNominatedSubContractor.GetCompanyName.ToString)
                ' A negative advance payment is refused; the saved sub-contract keeps the one it had.
                EditorHost.Ctl(Of TextBox)(nsc, "txtNSCAdvancePayment").Text = "-5"
                h.ClickSave()
                ' Saves is not checked for the refused save; the refusal is seen in the message.
                ' The stored advance payment element from the earlier saves is still present.
                Assert.Contains(h.Messages, Function(m) m.Contains("advance payment"))
                Assert.True(h.Stored().GetContract().GetNominatedSubContractAt(0).HasNSCAdvancePayment)
                ' So is a negative sum, and the sum it had stays.
                EditorHost.Ctl(Of TextBox)(nsc, "txtNSCSum").Text = "-5"
                h.ClickSave()
                Assert.True(h.Stored().GetContract().GetNominatedSubContractAt(0).HasNSCSum)
            End Using
        End Using
    End Sub

End Class
