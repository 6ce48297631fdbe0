Imports System.Reflection
Imports System.Windows.Forms
Imports CAFgenConsts.modPublicValues

''' <summary>
''' The editor host that the main window puts in its right-hand panel. It holds either the job
''' editors (job details, job team, nominated sub-contractors, sectional completion) on tabs, or
''' one certificate/notice editor chosen by FormType with its distribution list on a second tab
''' (and, for interim certificates, the statement of retention or reimbursement of the same
''' certificate). Saving writes the editor into the contract and asks the main window (Save event)
''' to check the project into the store.
''' </summary>
Partial Public Class frmEditorTab
    Inherits System.Windows.Forms.Form

#Region "Events handled by frmMain"
    ''' <summary>
    ''' The last ByRef argument is the only way the handler reports success; callers start it at
    ''' False, so if no handler is attached the save counts as failed.
    ''' </summary>
    Public Event Save(ByVal bIsJobDetailsEditor As Boolean, ByVal keepCheckedOut As Boolean, ByRef blnIsSuccess As Boolean, ByVal IsOutputPathRequired As Boolean)
    Public Event UndoCheckOut(ByVal DontUndoCheckout As Boolean)
    Public Event IssuerChangedEvent(ByVal strIssuer As String)
    Public Event EditCompany(ByVal strCompanyID As String)
    Public Event FilterCAFInMain(ByVal strContractType As String, ByVal strContractRev As String)
    Public Event OpenIssuerDetails()
    Public Event AddJobRoleToCompany(ByVal objJobCompany As CaltaDor.ContactType)
    Public Event ShowAllJobs()
    Public Event ShowForms(ByVal FullView As Boolean)
    Public Event DeleteNewJob()
    Public Event SetActiveJob()
    Public Event ChangeTitlesAndGuidanceForJob(ByVal strTitle As String)
    Public Event SwitchToDemoJobs(ByVal blnCloseAnyOpenEditors As Boolean, ByVal blnShowAllJobsList As Boolean)
    Public Event SwitchToRealJobs(ByVal blnCloseAnyOpenEditors As Boolean, ByVal blnShowAllJobsList As Boolean)
    Public Event SwitchToArchiveJobs(ByVal blnCloseAnyOpenEditors As Boolean, ByVal blnUserDidSaveAndClose As Boolean)
    Public Event ShowNSCSection(ByVal blnCanHaveNSC As Boolean, ByVal blnCanHaveSection As Boolean)
    Public Event ShowAddRole()
    Public Event PrintPreview(ByVal form As Object, ByVal blnIsDistribution As Boolean, ByVal blnHasRetention As Boolean, ByVal blnHasReimbursement As Boolean)
    Public Event PrintForm(ByVal form As Object, ByVal blnIsDistribution As Boolean, ByVal blnHasRetention As Boolean, ByVal blnHasReimbursement As Boolean)
    Public Event ExportReport(ByVal form As Object, ByVal blnIsDistribution As Boolean, ByVal blnHasRetention As Boolean, ByVal blnHasReimbursement As Boolean)
    Public Event FormIsIssued(ByVal objForm As Object)
    Public Event RecallForm()
    Public Event ShowCostTracking()
    Public Event PrintPreviewContractSumOnly()
    Public Event ShowAIProgressBar(ByVal vintNumAIItems As Integer)
    Public Event UpdateAIProgressBar(ByVal incrementer As Integer)
    Public Event ChangeGuidanceForFormTab()
#End Region

#Region "State"
    ''' <summary>
    ''' Shared by both editor kinds; the job editor and the form editor each read the contract once
    ''' in their constructor through project.GetContract().
    ''' </summary>
    Private m_objPS As CAFProjectStore.ProjectStore
    Private m_objProject As CaltaDor.ProjectType
    Private m_objContract As CaltaDor.ContractType
    Private m_objCP As SynoNia.ColourPalette
    Private m_blnIsJobEditor As Boolean
    ''' <summary>
    ''' Passed to the job sub-editors as their read-only switch; it is true when either the demo or
    ''' the archive flag holds at construction.
    ''' </summary>
    Private m_blnIsDemoOrArchive As Boolean
    ''' <summary>
    ''' Archive and demo states as last seen; SaveJob compares the contract's flags after a save
    ''' with these to decide which job list the main window should switch to.
    ''' </summary>
    Private m_blnWasArchived As Boolean
    Private m_blnWasDemo As Boolean
    Private m_blnHideCreateTaskForm As Boolean
    ''' <summary>
    ''' Set by OnDirty and by a new job's constructor, cleared by each successful save and by
    ''' CloseEditor; DoClose asks to save only while it is set.
    ''' </summary>
    Private m_blnDirty As Boolean
    ''' <summary>
    ''' The CaltaDor form object passed to the form constructor; CreateEditor, the distribution list
    ''' and OpenStatement's sequence lookup all work from it.
    ''' </summary>
    Private m_objOpenedForm As Object
    Private m_enuFormType As FormType
    ''' <summary>
    ''' Nothing in the job editor and in a form editor until OpenFormEditor runs; the late-bound
    ''' members below (IsReadOnly, Title, GetDirtyForm) need it set.
    ''' </summary>
    Private m_objEditor As System.Windows.Forms.Form           ' the certificate/notice editor
    Private m_objDistribution As frmEditorDistributionList
    ''' <summary>
    ''' Set only by OpenStatement, and at most once: a later request just reselects its tab. Its
    ''' type tells the print and issue code whether it is retention or reimbursement.
    ''' </summary>
    Private m_objStatement As System.Windows.Forms.Form        ' retention/reimbursement of an interim
    ''' <summary>
    ''' These four are set only by the job constructor, so they are Nothing in a form editor.
    ''' </summary>
    Private m_frmJobDetails As frmEditorJobDetails
    Private m_frmJobTeam As frmEditorJobTeam
    Private m_frmSubContract As frmEditorSubContract
    Private m_frmSectionalComp As frmEditorSectionalComp

    Private WithEvents tabEditors As System.Windows.Forms.TabControl
    Private WithEvents tsEditor As System.Windows.Forms.ToolStrip
    Private WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbIssue As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRecall As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbPreview As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbClose As System.Windows.Forms.ToolStripButton
#End Region

#Region "Constructors"
    ''' <summary>Job editor: job details, job team, sub-contractors and sections of the project.</summary>
    Public Sub New(ByVal ps As CAFProjectStore.ProjectStore, ByVal project As CaltaDor.ProjectType, ByVal blnShow As Boolean, ByVal blnCreateNewJob As Boolean)
        ' Job editor path: the flags are worked out before BuildFrame and the sub-editors, because
        ' each sub-editor takes the read-only flag in its constructor.
        m_objPS = ps
        m_objProject = project
        m_objContract = project.GetContract()
        m_blnIsJobEditor = True
        ' Demo state comes from the caller's blnShow, not from the contract, while the archive
        ' state is read from the contract's flag.
        m_blnWasDemo = Not blnShow
        m_blnWasArchived = ContractFlag(m_objContract, "IsArchivedJob")
        m_blnIsDemoOrArchive = m_blnWasDemo OrElse m_blnWasArchived
        ' The job editor always uses the global palette; the form editor takes whatever palette
        ' its caller passes.
        m_objCP = SynoNia.ColourPalette.GlobalPallette
        BuildFrame()

        ' IsNew is set right after construction; SaveJob and DoClose read it to tell a never-saved
        ' job apart from an existing one.
        m_frmJobDetails = New frmEditorJobDetails(ps, project, m_blnIsDemoOrArchive)
        m_frmJobDetails.IsNew = blnCreateNewJob
        m_frmJobTeam = New frmEditorJobTeam(ps, project, m_blnIsDemoOrArchive)
        m_frmSubContract = New frmEditorSubContract(ps, m_objContract, m_objCP, m_blnIsDemoOrArchive)
        m_frmSectionalComp = New frmEditorSectionalComp(ps, m_objContract, m_objCP)

        ' Pages are added in a fixed order (details 0, team 1, sub-contractors 2, sections 3);
        ' ShowJobTabs relies on these indexes when it re-inserts a hidden page.
        AddPage("Job Details", m_frmJobDetails)
        AddPage("Team", m_frmJobTeam).Controls.Add(m_frmJobTeam.pnlMain) ' its pnlMain on the page (a Panel): the team editor shows its picker on pnlMain.Parent
        AddPage("Nominated Sub-Contractors", m_frmSubContract)
        AddPage("Sectional Completion", m_frmSectionalComp)

        ' Sub-editor events are wired here by hand rather than through HookEditorEvents, since
        ' several handlers (OnEditCompany, OnDirty) are shared by more than one sub-editor.
        AddHandler m_frmJobDetails.SaveMe, AddressOf SaveJobFromEditor
        AddHandler m_frmJobDetails.Dirty, AddressOf OnDirty
        AddHandler m_frmJobDetails.JobTeamChangedEvent, AddressOf OnJobTeamChanged
        AddHandler m_frmJobDetails.FilterCAF, AddressOf OnFilterCAF
        AddHandler m_frmJobDetails.EditCompany, AddressOf OnEditCompany
        AddHandler m_frmJobDetails.SetActiveJob, AddressOf OnSetActiveJob
        AddHandler m_frmJobDetails.ToggleNSCs, AddressOf OnToggleNSCs
        AddHandler m_frmJobDetails.CurrencyChanged, AddressOf OnCurrencyChanged
        AddHandler m_frmJobTeam.Dirty, AddressOf OnDirty
        AddHandler m_frmJobTeam.EandCChanged, AddressOf OnEandCChanged
        AddHandler m_frmJobTeam.EditCompany, AddressOf OnEditCompany
        AddHandler m_frmJobTeam.IssuerChanged, AddressOf OnIssuerChanged
        AddHandler m_frmJobTeam.OpenIssuerDetailsNow, AddressOf OnOpenIssuerDetails
        AddHandler m_frmJobTeam.AddJobRoleToCompany, AddressOf OnAddJobRoleToCompany
        AddHandler m_frmJobTeam.AddNewRole, AddressOf OnAddNewRole
        AddHandler m_frmJobTeam.SubContractorsChanged, AddressOf OnTeamSubContractorsChanged
        AddHandler m_frmSubContract.Dirty, AddressOf OnDirty
        AddHandler m_frmSubContract.SubContractorsChanged, AddressOf OnSubContractorsChanged
        AddHandler m_frmSectionalComp.Dirty, AddressOf OnDirty

        ' Issue, recall and the print buttons apply only to certificates; the job editor keeps
        ' Save and Close, and RefreshButtons leaves the job editor untouched.
        tsbIssue.Visible = False : tsbRecall.Visible = False
        tsbPreview.Visible = False : tsbPrint.Visible = False : tsbExport.Visible = False
        ' Hides the sub-contractor and sectional pages at once if the job details say the contract
        ' cannot have them.
        ShowJobTabs()
        Me.Text = m_frmJobDetails.JobType & "Job Details"
        ' A brand-new job starts dirty, so closing it prompts to save before DoClose would drop it
        ' with DeleteNewJob.
        m_blnDirty = blnCreateNewJob
    End Sub

    ''' <summary>Form editor for one certificate or notice; OpenFormEditor builds the editor.</summary>
    Public Sub New(ByVal objForm As Object, ByVal enFormType As FormType, ByVal ps As CAFProjectStore.ProjectStore,
                   ByVal project As CaltaDor.ProjectType, ByVal objCP As SynoNia.ColourPalette, ByVal blnHideCreateTaskForm As Boolean)
        ' Form editor path: only the frame is built here; the caller must then call
        ' OpenFormEditor, which creates the certificate editor and its tabs.
        m_objOpenedForm = objForm
        m_enuFormType = enFormType
        m_objPS = ps
        m_objProject = project
        m_objContract = project.GetContract()
        m_objCP = objCP
        m_blnHideCreateTaskForm = blnHideCreateTaskForm
        m_blnIsJobEditor = False
        BuildFrame()
    End Sub

    ''' <summary>
    ''' Builds the borderless, docked shell shared by both editor kinds: a tab control and a tool
    ''' strip holding Save, Issue, Recall, Print Preview, Print, Export and Close.
    ''' </summary>
    Private Sub BuildFrame()
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShowInTaskbar = False
        tabEditors = New System.Windows.Forms.TabControl With {.Dock = System.Windows.Forms.DockStyle.Fill}
        tsEditor = New System.Windows.Forms.ToolStrip With {.Dock = System.Windows.Forms.DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        tsbSave = New ToolStripButton("Save")
        tsbIssue = New ToolStripButton("Issue")
        tsbRecall = New ToolStripButton("Recall")
        tsbPreview = New ToolStripButton("Print Preview")
        tsbPrint = New ToolStripButton("Print")
        tsbExport = New ToolStripButton("Export")
        tsbClose = New ToolStripButton("Close")
        tsEditor.Items.AddRange(New ToolStripItem() {tsbSave, tsbIssue, tsbRecall, tsbPreview, tsbPrint, tsbExport, tsbClose})
        ' Docking lays out the later-added control first, so the tool strip takes the top and the
        ' tab control fills the rest; swapping these two Adds would put the strip over the tabs.
        Me.Controls.Add(tabEditors)
        Me.Controls.Add(tsEditor)
    End Sub

    ''' <summary>
    ''' Hosts a form as a tab page and returns that page, so callers can select it or add extra
    ''' controls to it.
    ''' </summary>
    Private Function AddPage(ByVal strTitle As String, ByVal frm As System.Windows.Forms.Form) As TabPage
        Dim page As New TabPage(strTitle)
        ' A top-level form cannot be added to another control's collection, so it is turned into a
        ' child before page.Controls.Add.
        frm.TopLevel = False
        frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        frm.Dock = System.Windows.Forms.DockStyle.Fill
        page.AutoScroll = True
        page.Controls.Add(frm)
        ' The page's Tag points back to its editor; other code reaches the page from the editor
        ' through frm.Parent.
        page.Tag = frm
        ' Joined before the page is shown, so any date picker already inside the editor gets the
        ' calendar handling; ControlAdded covers pickers created later.
        JoinCloseUp(frm)
        tabEditors.TabPages.Add(page)
        ' A child form stays hidden until Show is called, even once it sits on a visible page.
        frm.Show()
        Return page
    End Function

    ''' <summary>
    ''' Mono's DateTimePicker raises no CloseUp: a day picked from its drop-down calendar sets Value and
    ''' hides the calendar. The calendar hiding raises the picker's CloseUp here, as Windows does on closing
    ''' (Windows has no such calendar field, so nothing is joined there). Pickers added later are joined too.
    ''' Mono's calendar keeps its own MinDate/MaxDate, so on showing it takes the picker's, and refuses days outside them as Windows does.
    ''' </summary>
    Friend Shared Sub JoinCloseUp(ByVal ctl As Control)
        ' Removing before adding keeps one ControlAdded subscription per control when the same
        ' control is joined again, for example when it is re-added to a parent.
        RemoveHandler ctl.ControlAdded, AddressOf ControlAddedJoin
        AddHandler ctl.ControlAdded, AddressOf ControlAddedJoin
        ' The private calendar field is looked up by reflection; where the field does not exist
        ' the ?. gives Nothing, so cal stays Nothing and only the recursion below runs.
        Dim cal As Control = If(TypeOf ctl Is DateTimePicker, TryCast(GetType(DateTimePicker).GetField("month_calendar", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(ctl), Control), Nothing)
        ' Setting Tag marks the calendar as joined and gives the VisibleChanged handler its
        ' picker; a calendar that already has a Tag is not hooked a second time.
        If cal IsNot Nothing AndAlso cal.Tag Is Nothing Then cal.Tag = ctl : AddHandler cal.VisibleChanged, AddressOf CalendarShownOrHidden
        ' Recurses through all child controls, so pickers nested in panels or group boxes are
        ' joined too.
        For Each c As Control In ctl.Controls : JoinCloseUp(c) : Next
    End Sub

    Private Shared Sub ControlAddedJoin(ByVal sender As Object, ByVal e As ControlEventArgs)
        JoinCloseUp(e.Control)
    End Sub

    Private Shared Sub CalendarShownOrHidden(ByVal sender As Object, ByVal e As EventArgs)
        ' Uses late binding on sender (the calendar) and its Tag (the picker): when it shows, the
        ' picker's MinDate and MaxDate are copied onto the calendar.
        If sender.Visible Then sender.MinDate = sender.Tag.MinDate : sender.MaxDate = sender.Tag.MaxDate
        ' When it hides, the picker's non-public OnCloseUp is called by reflection with the same
        ' EventArgs, so the picker's CloseUp handlers run.
        If Not sender.Visible Then GetType(DateTimePicker).GetMethod("OnCloseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sender.Tag, {e})
    End Sub

    ''' <summary>
    ''' Reads a Boolean flag from the contract by name: for "IsArchivedJob" it calls
    ''' HasIsArchivedJob and only then GetIsArchivedJob().Value, so an absent value reads as False.
    ''' </summary>
    Private Shared Function ContractFlag(ByVal contract As CaltaDor.ContractType, ByVal strName As String) As Boolean
        If contract Is Nothing Then Return False
        If Not CallByName(contract, "Has" & strName, CallType.Method) Then Return False
        Return CBool(CallByName(contract, "Get" & strName, CallType.Method).Value)
    End Function
#End Region

#Region "Opening a form editor"
    ''' <summary>Builds the editor that FormType names, hosts it and the distribution list.</summary>
    Public Sub OpenFormEditor()
        ' Order matters: the editor is created and its events joined before its page exists, the
        ' distribution list follows, and the statement (when there is one) is opened last so its
        ' values can be passed.
        Dim cp As SynoNia.ColourPalette = m_objCP
        m_objEditor = CreateEditor(m_objOpenedForm, m_enuFormType, cp)
        HookEditorEvents(m_objEditor)
        ' Instruction editors are filled with Populate before their page is added and shown.
        If TypeOf m_objEditor Is frmEditorInstruction Then CType(m_objEditor, frmEditorInstruction).Populate()
        AddPage("Form", m_objEditor)
        m_objDistribution = New frmEditorDistributionList(m_objOpenedForm, m_objContract, m_objPS, cp)
        HookEditorEvents(m_objDistribution)
        AddPage("Distribution", m_objDistribution)
        ' Certificates whose gross valuation and retention come from their statement of retention open it too.
        If m_objEditor.GetType().GetMethod("SetRetentionValues") IsNot Nothing Then OnShowRetentionForm() : tabEditors.SelectedIndex = 0
        ' Passes the statement's totals to the certificate right after opening, so the certificate
        ' first appears with them.
        PassStatementValues()
        Me.Text = Title
        RefreshButtons()
        ' Cleared last because building and filling the editors may raise Dirty, which would
        ' otherwise mark an untouched form as changed.
        m_blnDirty = False
    End Sub

    ''' <summary>The editor class for each form family; edition picks the 2016 or MW variants.</summary>
    Private Function CreateEditor(ByVal f As Object, ByVal ft As FormType, ByVal cp As SynoNia.ColourPalette) As System.Windows.Forms.Form
        ' The choice rests only on the FormType enum name; a value with no name (not a defined
        ' member) is refused.
        Dim n As String = [Enum].GetName(GetType(FormType), ft)
        If n Is Nothing Then Throw New NotSupportedException("There is no editor for this form.")
        Dim c As CaltaDor.ContractType = m_objContract, ps As CAFProjectStore.ProjectStore = m_objPS
        ' Two traits come from the name: is16 when it ends with "16", isMW when it contains "MW";
        ' isJCT instead comes from the contract's form-of-contract type.
        Dim is16 As Boolean = n.EndsWith("16")
        Dim isMW As Boolean = n.Contains("MW")
        Dim isJCT As Boolean = c.GetContractForm().GetFormOfContractType().ToString().StartsWith("JCT")

        ' Branch order matters because the tests are by prefix; the first branch whose prefix
        ' matches wins.
        If n.StartsWith("ArchitectsInstruction") OrElse n.StartsWith("CAInstruction") OrElse n.StartsWith("ACAInstruction") OrElse n.StartsWith("InstructionDB") Then
            Return New frmEditorInstruction(CType(f, CaltaDor.ArchitectsInstructionType), ft, c, ps, cp)
        ElseIf n.StartsWith("ClerkDirection") Then
            Return New frmEditorClerkOfWorks(f, ft, c, cp, ps)
        ElseIf n.StartsWith("ExtensionOfTime") Then
            Return New frmEditorExtensionOfTime(f, ft, c, cp, isMW, ps)
        ElseIf n.StartsWith("AdjustmentToCompletionDate") Then
            Return New frmEditorExtensionOfTime16(f, ft, c, cp, isMW, ps)
        ElseIf n.StartsWith("CompletionDate") OrElse n.StartsWith("RevisionToCompletionDate") Then
            If is16 Then Return New frmEditorRevisionToCompletion16(f, ft, c, cp, ps)
            Return New frmEditorRevisionToCompletion(f, ft, c, cp, ps)
        ElseIf n.StartsWith("NonCompletion") Then
            ' With "NonCompletion": MW and 16 gives the MW16 editor; MW without 16, or any name
            ' without 16, gives the MW editor; only a 16 name without MW reaches the
            ' revision-to-completion 16 editor.
            If isMW AndAlso is16 Then Return New frmEditorNonCompletionMW16(f, ft, c, cp, ps)
            If isMW OrElse Not is16 Then Return New frmEditorNonCompletionMW(f, ft, c, cp, ps)
            Return New frmEditorRevisionToCompletion16(f, ft, c, cp, ps)
        ElseIf n.StartsWith("FailToProof") Then
            Return New frmEditorFailureToProvideProof(f, ft, c, ps, cp)
        ElseIf n.StartsWith("FailToComplete") Then
            Return New frmEditorFailToComplete(f, ft, c, ps, cp)
        ElseIf n.StartsWith("FinalCert") OrElse n.StartsWith("FinalStatement") Then
            ' MW is tested before 16, and only names that are neither MW nor 16 reach the IFC/IC
            ' test; everything else falls back to the plain final certificate editor.
            If isMW AndAlso is16 Then Return New frmEditorFinalCertificateMW16(f, ft, c, cp, ps)
            If isMW Then Return New frmEditorFinalCertificateMW(f, ft, c, cp, ps)
            If is16 Then Return New frmEditorFinalCertificate16(f, ft, c, cp, ps)
            If n.StartsWith("FinalCertIFC") OrElse n.StartsWith("FinalCertIC") Then Return New frmEditorFinalCertificateIFC(f, ft, c, cp, ps)
            Return New frmEditorFinalCertificate(f, ft, c, cp, ps)
        ElseIf n.StartsWith("Interim") OrElse n = "PaymentNoticeDB16" OrElse n = "StagePaymentCertificateOther" Then
            ' The DB test comes first, so an InterimDB name never reaches the MW or 16 tests
            ' below; StagePaymentCertificateOther shares the progress editor with MW names that
            ' are not 16.
            If n.StartsWith("InterimDB") OrElse n = "PaymentNoticeDB16" Then Return New frmEditorInterimDB16(f, ft, c, cp, ps)
            If isMW AndAlso is16 Then Return New frmEditorInterimMW16(f, ft, c, cp, ps)
            If isMW OrElse n = "StagePaymentCertificateOther" Then Return New frmEditorProgress(f, ft, c, cp, ps)
            If n.StartsWith("InterimSBC") AndAlso is16 Then Return New frmEditorInterimSBC16(f, ft, c, cp, ps)
            If n.StartsWith("InterimIC") AndAlso is16 Then Return New frmEditorInterimIC16(f, ft, c, cp, ps)
            ' Reached only by names that are not MW and not an IC 16 name; an InterimIC name
            ' without 16 lands here with the IFC editor, and any other interim name gets the JCT
            ' editor.
            If n.StartsWith("InterimIFC") OrElse n.StartsWith("InterimIC") Then Return New frmEditorInterimIFC(f, ft, c, cp, ps)
            Return New frmEditorInterimJCT(f, ft, c, cp, ps)
        ElseIf n.StartsWith("MakingGoodDefect") Then
            If isMW AndAlso is16 Then Return New frmEditorMakingGoodDefectsMW16(f, ft, c, cp, ps)
            If isMW Then Return New frmEditorMakingGoodDefectsMW(f, ft, c, cp, ps)
            Return New frmEditorMakingGoodDefects16(f, ft, c, cp, isJCT, ps)
        ElseIf n.StartsWith("PartialPossession") Then
            If is16 Then Return New frmEditorPartialPossession16(f, ft, c, cp, isJCT, ps)
            Return New frmEditorPartialPossession(f, ft, c, cp, isJCT, ps)
        ElseIf n.StartsWith("PracticalCompletion") OrElse n.StartsWith("SectionCompletion") OrElse n = "CompletionCertificateOther" Then
            If is16 Then Return New frmEditorPracticalCompletionMain16(f, ft, c, cp, isJCT, ps)
            Return New frmEditorPracticalCompletionMain(f, ft, c, cp, isJCT, ps)
        ElseIf n.StartsWith("Reimbursement") Then
            If n.StartsWith("ReimbursementIFC") OrElse n.StartsWith("ReimbursementIC") OrElse n.StartsWith("ReimbursementDB") Then Return New frmEditorReimburseIFC(f, ft, c, ps, cp)
            Return New frmEditorReimburseJCT(f, ft, c, ps, cp)
        ElseIf n.StartsWith("Retention") OrElse n = "StatementOfDeductionsOther" Then
            Return New frmEditorRetention(f, ft, c, ps, cp)
        End If
        ' Also reached when the name is defined but matches none of the families above.
        Throw New NotSupportedException("There is no editor for this form.")
    End Function

    ''' <summary>
    ''' Joins the events an editor declares to the host's handler of the same name (OnX for event
    ''' X). Editors declare different sets (and some their own delegate types), hence reflection.
    ''' </summary>
    Private Sub HookEditorEvents(ByVal editor As Object)
        ' Every public instance event on the editor is paired with a private method of this class
        ' named "On" plus the event name, found by name at run time.
        For Each ei As EventInfo In editor.GetType().GetEvents(BindingFlags.Instance Or BindingFlags.Public)
            ' Events from other assemblies (those the editor inherits from Form, for instance) are
            ' skipped, so a built-in event can never be bound to a handler here by name.
            If ei.DeclaringType.Assembly IsNot GetType(frmEditorTab).Assembly Then Continue For
            ' DeclaredOnly keeps the search to methods declared in this class, so inherited Form
            ' methods whose names start with "On" are never picked.
            Dim mi As MethodInfo = GetType(frmEditorTab).GetMethod("On" & ei.Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If mi Is Nothing Then Continue For
            ' With throwOnBindFailure False, a handler whose signature does not fit the event's
            ' delegate gives Nothing and that event is left unjoined instead of raising an error.
            Dim d As [Delegate] = [Delegate].CreateDelegate(ei.EventHandlerType, Me, mi, False)
            If d IsNot Nothing Then ei.AddEventHandler(editor, d)
        Next
    End Sub

    ''' <summary>The retention/reimbursement statement with the same number as the interim certificate.</summary>
    Private Sub OpenStatement(ByVal strFrom As String, ByVal strTo As String, ByVal strTitle As String)
        ' An open statement is only reselected, so a second request never makes a second statement
        ' tab.
        If m_objStatement IsNot Nothing Then tabEditors.SelectedTab = CType(m_objStatement.Parent, TabPage) : Exit Sub
        ' The statement's FormType is the certificate's name with the first word replaced; a name
        ' of the form InterimJCTx becomes RetentionJCTx, and if that is not defined the retry
        ' without "JCT" tries Retentionx.
        Dim n As String = [Enum].GetName(GetType(FormType), m_enuFormType).Replace(strFrom, strTo)
        Dim ft As FormType
        If Not [Enum].TryParse(n, ft) AndAlso Not [Enum].TryParse(n.Replace("JCT", ""), ft) Then Exit Sub
        ' The statement to open is the payment form of that type with the certificate's sequence
        ' number, looked up in the contract; when none is found no tab is added and m_objStatement
        ' stays Nothing.
        Dim seq As Integer = CInt(m_objOpenedForm.GetSeqNumber.Value)
        Dim f As Object = FindPaymentForm(m_objContract, ft, seq)
        If f Is Nothing Then Exit Sub
        m_objStatement = CreateEditor(f, ft, m_objCP)
        HookEditorEvents(m_objStatement)
        tabEditors.SelectedTab = AddPage(strTitle, m_objStatement)
    End Sub
#End Region

#Region "Members read by frmMain"
    Public ReadOnly Property JobDetails() As frmEditorJobDetails
        Get
            Return m_frmJobDetails
        End Get
    End Property

    ''' <summary>The CaltaDor form of the open editor (Nothing for the job editor).</summary>
    Public ReadOnly Property Form() As Object
        Get
            If m_objEditor Is Nothing Then Return Nothing
            ' Late bound: whichever editor class is open must expose a Form member; this returns
            ' Nothing before OpenFormEditor has run.
            Return CObj(m_objEditor).Form
        End Get
    End Property

    ''' <summary>The form the editor was opened for.</summary>
    Public ReadOnly Property OpenedForm() As Object
        Get
            Return m_objOpenedForm
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' The job editor's read-only state is the job details page's; a form editor's is read
            ' late bound from the certificate editor, so it needs OpenFormEditor to have run.
            If m_blnIsJobEditor Then Return m_frmJobDetails.IsReadOnly
            Return CBool(CObj(m_objEditor).IsReadOnly)
        End Get
    End Property

    Public ReadOnly Property Title() As String
        Get
            ' Only the job editor uses its caption as the title; a form editor asks the editor,
            ' and OpenFormEditor and the saves copy that back to the caption.
            If m_blnIsJobEditor Then Return Me.Text
            Return CStr(CObj(m_objEditor).Title)
        End Get
    End Property

    Public ReadOnly Property IsArchitectsInstruction() As Boolean
        Get
            Return TypeOf m_objEditor Is frmEditorInstruction
        End Get
    End Property

    ''' <summary>Editors with text a spell check can run over declare DoSpellCheck.</summary>
    Public ReadOnly Property IsSpellCheckNeeded() As Boolean
        Get
            ' The test is by name only: any public method called DoSpellCheck on the editor's type
            ' counts, whatever its parameters.
            Return m_objEditor IsNot Nothing AndAlso m_objEditor.GetType().GetMethod("DoSpellCheck") IsNot Nothing
        End Get
    End Property

    Public Function IsThisAJobEditor() As Boolean
        Return m_blnIsJobEditor
    End Function

    Public Sub DoSpellCheck()
        If IsSpellCheckNeeded Then CObj(m_objEditor).DoSpellCheck()
    End Sub

    ''' <summary>A copy of the form with the unsaved edits on screen (for previews).</summary>
    Public Function GetDirtyForm() As Object
        ' Late bound on the certificate editor, so it is meant for form editors only; in the job
        ' editor m_objEditor is Nothing.
        Return CObj(m_objEditor).GetDirtyForm()
    End Function

    Public Sub SetTitle(ByVal strTitle As String)
        Me.Text = strTitle
    End Sub

    Public Sub SetProjectOutputLocation(ByVal strLocation As String)
        ' Only the job editor has a details page; in a form editor the call does nothing.
        If m_frmJobDetails IsNot Nothing Then m_frmJobDetails.SetProjectOutputLocation(strLocation)
    End Sub

    Public Sub AddTeamMemberFromMainMenu(ByVal strTeamMember As String)
        ' The team page is brought to the front before the member is added, so the user sees the
        ' addition.
        SwitchToJobTeam()
        m_frmJobTeam.AddTeamMemberFromMainMenu(strTeamMember)
    End Sub

    Public Sub ShowTab2()
        SwitchToJobTeam()
    End Sub

    Public Sub SwitchToJobDetails()
        SelectJobTab(m_frmJobDetails, "Job Details")
    End Sub

    Public Sub SwitchToJobTeam()
        SelectJobTab(m_frmJobTeam, "Team")
    End Sub

    Public Sub SwitchToNSC()
        SelectJobTab(m_frmSubContract, "Nominated Sub-Contractors")
    End Sub

    Public Sub SwitchToSection()
        SelectJobTab(m_frmSectionalComp, "Sectional Completion")
    End Sub

    Private Sub SelectJobTab(ByVal frm As System.Windows.Forms.Form, ByVal strTitle As String)
        ' A page hidden by ShowJobTabs is out of TabPages while its form stays on it, so the
        ' Contains test stops it being selected and no title event is raised.
        If frm Is Nothing OrElse frm.Parent Is Nothing OrElse Not tabEditors.TabPages.Contains(CType(frm.Parent, TabPage)) Then Exit Sub
        tabEditors.SelectedTab = CType(frm.Parent, TabPage)
        RaiseEvent ChangeTitlesAndGuidanceForJob(strTitle)
    End Sub

    ''' <summary>The NSC and sectional completion tabs are shown only where the contract allows them.</summary>
    Private Sub ShowJobTabs()
        ' The index is the page's place with all four pages present; ShowPage clamps it to the
        ' current count.
        ShowPage(m_frmSubContract, m_frmJobDetails.CanHaveNSC, 2)
        ShowPage(m_frmSectionalComp, m_frmJobDetails.CanHaveSectional, 3)
    End Sub

    Private Sub ShowPage(ByVal frm As System.Windows.Forms.Form, ByVal blnShow As Boolean, ByVal intIndex As Integer)
        ' The page stays the form's parent even while removed from the tab control, which lets a
        ' hidden page be inserted again later.
        Dim page As TabPage = CType(frm.Parent, TabPage)
        If blnShow AndAlso Not tabEditors.TabPages.Contains(page) Then
            ' With details and team present, sub-contractors hidden and sectional shown there are
            ' 3 pages; re-showing sub-contractors inserts at Min(2, 3) = 2, ahead of sectional;
            ' with both hidden, sectional goes in at Min(3, 2) = 2.
            tabEditors.TabPages.Insert(Math.Min(intIndex, tabEditors.TabPages.Count), page)
        ElseIf Not blnShow AndAlso tabEditors.TabPages.Contains(page) Then
            tabEditors.TabPages.Remove(page)
        End If
    End Sub
#End Region

#Region "Save, issue, print, close"
    ''' <summary>
    ''' Writes the editor(s) into the contract and asks the main window to check the project in
    ''' (keeping it checked out). Returns False when an editor refuses its values or the store fails.
    ''' </summary>
    Public Function SaveFormAndSaveToDatabase() As Boolean
        ' The job editor saves through SaveJob, keeping the project checked out.
        If m_blnIsJobEditor Then Return SaveJob(True)
        ' A read-only form is reported as saved without writing anything or raising Save.
        If IsReadOnly Then Return True
        ' The statement totals are pushed into the certificate before it saves, so what it writes
        ' matches the statement on screen.
        PassStatementValues()
        ' Each editor's SaveForm is tried in turn: the certificate, then the distribution list,
        ' then an editable statement; the first refusal stops everything before the store is
        ' touched.
        If Not CBool(CObj(m_objEditor).SaveForm()) Then Return False
        ' Copies still being typed in the list's box are taken, as for printing.
        If m_objDistribution IsNot Nothing Then m_objDistribution.RemoveAnyTextBox()
        If m_objDistribution IsNot Nothing AndAlso Not m_objDistribution.SaveForm() Then Return False
        If m_objStatement IsNot Nothing AndAlso Not CBool(CObj(m_objStatement).IsReadOnly) AndAlso Not CBool(CObj(m_objStatement).SaveForm()) Then Return False
        Dim blnOK As Boolean
        ' Arguments: not the job details editor, keep checked out, result by reference, no output
        ' path.
        RaiseEvent Save(False, True, blnOK, False)
        ' Resetting the caption to Title also drops the " *" that OnDirty added.
        If blnOK Then m_blnDirty = False : Me.Text = Title
        Return blnOK
    End Function

    Private Function SaveJob(ByVal keepCheckedOut As Boolean) As Boolean
        ' Read before saving, because the details page may no longer count as new once its
        ' SaveForm succeeds.
        Dim blnWasNew As Boolean = m_frmJobDetails.IsNew
        ' Pages are saved in tab order; the first one that refuses is brought to the front and the
        ' rest are left unsaved. Sub-contractor and sectional pages are saved only when the
        ' contract allows them.
        If Not m_frmJobDetails.SaveForm() Then SwitchToJobDetails() : Return False
        If Not m_frmJobTeam.SaveForm() Then SwitchToJobTeam() : Return False
        If m_frmJobDetails.CanHaveNSC AndAlso Not m_frmSubContract.SaveForm() Then SwitchToNSC() : Return False
        If m_frmJobDetails.CanHaveSectional AndAlso Not m_frmSectionalComp.SaveForm() Then SwitchToSection() : Return False
        Dim blnOK As Boolean
        ' The job save asks for an output path (last argument True), unlike a form save.
        RaiseEvent Save(True, keepCheckedOut, blnOK, True)
        If Not blnOK Then Return False
        m_blnDirty = False
        ' The flags are read again after the save: a change in the archive flag wins and moves the
        ' main list to archived or real jobs; the demo flag counts only when the archive state did
        ' not change and it has just been set.
        Dim blnArchived As Boolean = ContractFlag(m_objContract, "IsArchivedJob")
        Dim blnDemo As Boolean = ContractFlag(m_objContract, "IsDemoJob")
        If blnArchived <> m_blnWasArchived Then
            m_blnWasArchived = blnArchived
            If blnArchived Then RaiseEvent SwitchToArchiveJobs(False, True) Else RaiseEvent SwitchToRealJobs(False, True)
        ElseIf blnDemo AndAlso Not m_blnWasDemo Then
            m_blnWasDemo = True
            RaiseEvent SwitchToDemoJobs(False, True)
        ElseIf blnWasNew AndAlso Not m_frmJobDetails.SavingForJobInProgress Then
            RaiseEvent ShowAllJobs()
        End If
        Return True
    End Function

    Private Sub SaveJobFromEditor()
        SaveJob(True)
    End Sub

    ''' <summary>
    ''' Shared by the Print button and the editors' print shortcut; the job editor has nothing to
    ''' print.
    ''' </summary>
    Public Sub RaisePrintFormEvent()
        If m_blnIsJobEditor Then Exit Sub
        RaiseEvent PrintForm(PrintableForm(), IsDistributionTab(), HasRetention(), HasReimbursement())
    End Sub

    ''' <summary>Issues the form: the editor asks and stamps it, the job is saved, the PDF exported.</summary>
    Public Sub IssueForm()
        ' The editor is asked in one of three ways, chosen by reflection: PrepareToIssue with an
        ' enum first parameter gets the current tab converted to that enum, PrepareToIssue without
        ' one is called late bound, and editors without it get IssueForm.
        If m_blnIsJobEditor OrElse IsReadOnly Then Exit Sub
        Dim mi As MethodInfo = m_objEditor.GetType().GetMethod("PrepareToIssue")
        Dim blnIssued As Boolean
        ' Invoke copies ByRef parameter values back into args, so args(1) can carry a value out of
        ' PrepareToIssue; on the other two paths it is not changed.
        Dim args As Object() = {CurrentEditorTab(), ""}
        PassStatementValues()
        If mi IsNot Nothing AndAlso mi.GetParameters().Length > 0 AndAlso mi.GetParameters()(0).ParameterType.IsEnum Then
            ' The Integer from CurrentEditorTab is turned into the editor's own enum type so the
            ' reflected call matches its parameter.
            args(0) = [Enum].ToObject(mi.GetParameters()(0).ParameterType, args(0))
            blnIssued = CBool(mi.Invoke(m_objEditor, args))
        ElseIf mi IsNot Nothing Then
            blnIssued = CBool(CObj(m_objEditor).PrepareToIssue())
        Else
            blnIssued = CBool(CObj(m_objEditor).IssueForm())
        End If
        ' A refusal (the user declined or the values failed) leaves the store and buttons
        ' untouched.
        If Not blnIssued Then Exit Sub
        ' The statement of retention is issued with its interim certificate, on its issue date.
        If TypeOf m_objStatement Is frmEditorRetention AndAlso Not CType(m_objStatement, frmEditorRetention).IsReadOnly Then CType(m_objStatement, frmEditorRetention).IssueForm(CStr(args(1)))
        ' The job stays recallable once saved: the contract names the certificate as its last issued form.
        m_objPS.SetJobIsRecallable(True, m_objContract, CType(Me.Form, Altova.Node).getDOMNode())
        Dim blnOK As Boolean
        ' Unlike a plain save, issuing asks for an output path (last argument True) ahead of the
        ' PDF export.
        RaiseEvent Save(False, True, blnOK, True)
        If Not blnOK Then Exit Sub
        m_blnDirty = False
        ' The shared recallable flag is set only after the store save succeeded.
        CAFgenConsts.modPublicValues.SetJobIsRecallable(True)
        RaiseEvent FormIsIssued(Me.Form)
        ' Exports the saved form, not a dirty copy, as a plain certificate (no distribution,
        ' retention or reimbursement flags).
        RaiseEvent ExportReport(Me.Form, False, False, False)
        ' The form is now read-only, so Save is disabled and Issue gives way to Recall.
        RefreshButtons()
    End Sub

    ''' <summary>0 for the certificate tab, 1 retention, 2 reimbursement (CAFgenConsts EditorTab order).</summary>
    Private Function CurrentEditorTab() As Integer
        ' Any tab other than the statement's, the distribution tab included, counts as the
        ' certificate tab.
        If m_objStatement IsNot Nothing AndAlso tabEditors.SelectedTab Is m_objStatement.Parent Then
            Return If(TypeOf m_objStatement Is frmEditorRetention, EditorTab.RetentionTab, EditorTab.ReimbursementTab)
        End If
        Return EditorTab.InterimTab
    End Function

    ''' <summary>
    ''' Asks to save unsaved edits (Yes saves, No drops them, Cancel keeps the editor open and
    ''' returns False), drops a new job that was never saved, releases the checkout unless kept,
    ''' and closes.
    ''' </summary>
    Public Function DoClose(ByVal blnKeepActiveProjectCheckedOut As Boolean, ByVal blnDeleting As Boolean, Optional ByVal blnAddingForm As Boolean = False) As Boolean
        ' Worked out before any save: answering Yes and saving clears it, so a job saved here is
        ' not dropped by DeleteNewJob below.
        Dim blnNewJob As Boolean = m_blnIsJobEditor AndAlso m_frmJobDetails.IsNew
        ' No prompt when nothing changed, when the caller is deleting, or when the editor is
        ' read-only; answering No falls through and closes without saving.
        If m_blnDirty AndAlso Not blnDeleting AndAlso Not IsReadOnly Then
            Select Case MessageBox.Show("Do you want to save the changes to " & Title & "?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Cancel
                    Return False
                Case DialogResult.Yes
                    If m_blnIsJobEditor Then
                        If Not SaveJob(True) Then Return False
                        blnNewJob = False
                    ElseIf Not SaveFormAndSaveToDatabase() Then
                        Return False
                    End If
            End Select
        End If
        ' The form is closed and disposed before the events are raised, so handlers see the host
        ' without this editor.
        CloseEditor()
        ' An unsaved new job is dropped rather than checked in; otherwise the checkout is released
        ' unless the caller keeps the project checked out.
        If blnNewJob AndAlso Not blnDeleting Then
            RaiseEvent DeleteNewJob()
        ElseIf Not blnKeepActiveProjectCheckedOut Then
            RaiseEvent UndoCheckOut(False)
        End If
        Return True
    End Function

    ''' <summary>Closes without asking (the caller has decided); the checkout is left as it is.</summary>
    Public Sub CloseEditor()
        ' Cleared first, so nothing later treats a closing editor as having unsaved edits.
        m_blnDirty = False
        ' The keyboard goes to the host first: under Mono a focused window destroyed with the editor leaves no focus in the
        ' host, and a click there then gives none (a click on the forms list selected its row but took no keys).
        If ContainsFocus Then Parent.Focus()
        Me.Close()
        ' Disposing also disposes the child editors on the tab pages.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Picks what to print or export by the selected tab: the statement (saved copy if read-only,
    ''' else its dirty copy), the saved form when read-only, the distribution list's dirty copy, or
    ''' else the certificate's dirty copy.
    ''' </summary>
    Private Function PrintableForm() As Object
        If m_objStatement IsNot Nothing AndAlso tabEditors.SelectedTab Is m_objStatement.Parent Then
            Return If(CBool(CObj(m_objStatement).IsReadOnly), CObj(m_objStatement).Form, CObj(m_objStatement).GetDirtyForm())
        End If
        If IsReadOnly Then Return Me.Form
        ' The transmittal lists the distribution as edited on its tab, saved or not.
        If IsDistributionTab() Then m_objDistribution.RemoveAnyTextBox() : Return m_objDistribution.GetDirtyForm()
        Return GetDirtyForm()
    End Function

    ''' <summary>The certificate shows the totals of its open statement of retention or reimbursement, draft or issued.</summary>
    Private Sub PassStatementValues()
        ' Nothing happens until a statement tab has been opened; with no statement the certificate
        ' keeps its own values.
        If m_objStatement Is Nothing Then Exit Sub
        If TypeOf m_objStatement Is frmEditorRetention Then
            ' Retention passes two totals, gross valuation and retention; reimbursement passes
            ' only its cumulative total. The calls are late bound, so the certificate editor must
            ' have the matching Set method.
            CObj(m_objEditor).SetRetentionValues(CType(m_objStatement, frmEditorRetention).TotalGrossValuation, CType(m_objStatement, frmEditorRetention).TotalRetention)
        ElseIf TypeOf m_objStatement Is frmEditorReimburseJCT Then
            CObj(m_objEditor).SetReimbursementValues(CType(m_objStatement, frmEditorReimburseJCT).TotalCumulativeReimbursement)
        End If
    End Sub

    Private Function IsDistributionTab() As Boolean
        Return m_objDistribution IsNot Nothing AndAlso tabEditors.SelectedTab Is m_objDistribution.Parent
    End Function

    Private Function HasRetention() As Boolean
        Return TypeOf m_objStatement Is frmEditorRetention
    End Function

    Private Function HasReimbursement() As Boolean
        ' Any open statement that is not retention counts as reimbursement, since OpenStatement
        ' only opens one of those two.
        Return m_objStatement IsNot Nothing AndAlso Not HasRetention()
    End Function

    ''' <summary>
    ''' Read-only forms cannot be saved and show Recall in place of Issue; the print buttons are not
    ''' touched here.
    ''' </summary>
    Private Sub RefreshButtons()
        If m_blnIsJobEditor Then Exit Sub
        Dim blnRO As Boolean = IsReadOnly
        tsbSave.Enabled = Not blnRO
        tsbIssue.Visible = Not blnRO
        tsbRecall.Visible = blnRO
    End Sub

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        SaveFormAndSaveToDatabase()
    End Sub

    Private Sub tsbIssue_Click(sender As Object, e As EventArgs) Handles tsbIssue.Click
        IssueForm()
    End Sub

    Private Sub tsbRecall_Click(sender As Object, e As EventArgs) Handles tsbRecall.Click
        RaiseEvent RecallForm()
    End Sub

    Private Sub tsbPreview_Click(sender As Object, e As EventArgs) Handles tsbPreview.Click
        RaiseEvent PrintPreview(PrintableForm(), IsDistributionTab(), HasRetention(), HasReimbursement())
    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        RaisePrintFormEvent()
    End Sub

    Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles tsbExport.Click
        RaiseEvent ExportReport(PrintableForm(), IsDistributionTab(), HasRetention(), HasReimbursement())
    End Sub

    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        ' Read before DoClose, which disposes the form.
        Dim blnJob As Boolean = m_blnIsJobEditor
        ' Closing from the button always releases the checkout; on Cancel the editor stays open
        ' and the main window is not switched.
        If DoClose(False, False, False) Then
            If blnJob Then RaiseEvent ShowAllJobs() Else RaiseEvent ShowForms(True)
        End If
    End Sub

    Private Sub tabEditors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabEditors.SelectedIndexChanged
        If tabEditors.SelectedTab Is Nothing Then Exit Sub
        If m_blnIsJobEditor Then
            ' For jobs the tab's own text is the title the main window shows.
            RaiseEvent ChangeTitlesAndGuidanceForJob(tabEditors.SelectedTab.Text)
        Else
            ' Refreshed on each tab change, so returning from the statement tab shows the
            ' certificate with the statement's latest totals.
            PassStatementValues()
            RaiseEvent ChangeGuidanceForFormTab()
        End If
    End Sub
#End Region

#Region "Editor event handlers (joined by name in HookEditorEvents and the job constructor)"
    Private Sub OnDirty()
        m_blnDirty = True
        ' Only the form editor's caption is marked; the check keeps a single " *" however many
        ' edits arrive, and the caption is reset from Title after the next save.
        If Not m_blnIsJobEditor AndAlso Not Me.Text.EndsWith("*") Then Me.Text = Me.Text & " *"
    End Sub

    Private Sub OnClean()
        m_blnDirty = False
    End Sub

    Private Sub OnRemoveNSC()
        Dim blnOK As Boolean
        ' Checks the project in straight away without saving any editor; the result is not
        ' checked.
        RaiseEvent Save(False, True, blnOK, False)
    End Sub

    Private Sub OnSaveFormViaShortcut()
        SaveFormAndSaveToDatabase()
    End Sub

    Private Sub OnPrintFormViaShortcut()
        RaisePrintFormEvent()
    End Sub

    Private Sub OnPrintPreviewContractSumOnly()
        RaiseEvent PrintPreviewContractSumOnly()
    End Sub

    Private Sub OnShowCostTracking()
        RaiseEvent ShowCostTracking()
    End Sub

    Private Sub OnShowAIProgressBar(ByVal vintNumAIItems As Integer)
        RaiseEvent ShowAIProgressBar(vintNumAIItems)
    End Sub

    Private Sub OnUpdateAIProgressBar(ByVal vintAIItem As Integer)
        RaiseEvent UpdateAIProgressBar(vintAIItem)
    End Sub

    Private Sub OnSwitchToDistribution()
        If m_objDistribution IsNot Nothing Then tabEditors.SelectedTab = CType(m_objDistribution.Parent, TabPage)
    End Sub

    Private Sub OnSetFormCaption()
        Me.Text = Title
    End Sub

    Private Sub OnShowRetentionForm()
        ' Also joined by name, so an interim editor raising ShowRetentionForm opens the statement;
        ' OpenFormEditor calls it directly when the editor has SetRetentionValues.
        OpenStatement("Interim", "Retention", "Statement of Retention")
    End Sub

    Private Sub OnShowReimburseForm()
        OpenStatement("Interim", "Reimbursement", "Statement of Reimbursement")
    End Sub

    ''' <summary>
    ''' Relays between sibling pages: a change on the details page refreshes the team page's issuer,
    ''' employer and contractor, and the next handler carries team changes back.
    ''' </summary>
    Private Sub OnJobTeamChanged(ByVal colEmployerAndContractor As Microsoft.VisualBasic.Collection)
        m_frmJobTeam.RefreshJobTeamIssuerEmployerAndContractor(colEmployerAndContractor)
    End Sub

    Private Sub OnEandCChanged(ByVal colEandC As Microsoft.VisualBasic.Collection)
        m_frmJobDetails.RefreshEmployerandContractor(colEandC)
    End Sub

    Private Sub OnSubContractorsChanged(ByVal colSubContractors As Microsoft.VisualBasic.Collection)
        m_frmJobTeam.RefreshNSCs(colSubContractors)
    End Sub

    ''' <summary>
    ''' The two sub-contractor handlers keep the team and sub-contractor pages in step, each
    ''' refreshing the other's list.
    ''' </summary>
    Private Sub OnTeamSubContractorsChanged(ByVal colSubContractors As Microsoft.VisualBasic.Collection)
        m_frmSubContract.RefreshNSCs(colSubContractors)
    End Sub

    Private Sub OnFilterCAF(ByVal strContractType As String, ByVal strContractRev As String)
        ' The team page hears of the new contract type before the main window filters its forms
        ' list.
        m_frmJobTeam.ContractTypeChanged(strContractType)
        RaiseEvent FilterCAFInMain(strContractType, strContractRev)
    End Sub

    Private Sub OnEditCompany(ByVal strCompanyID As String)
        RaiseEvent EditCompany(strCompanyID)
    End Sub

    Private Sub OnSetActiveJob()
        RaiseEvent SetActiveJob()
    End Sub

    Private Sub OnToggleNSCs()
        ' Pages are shown or hidden first, then the main window is told which sections the
        ' contract now allows.
        ShowJobTabs()
        RaiseEvent ShowNSCSection(m_frmJobDetails.CanHaveNSC, m_frmJobDetails.CanHaveSectional)
    End Sub

    Private Sub OnCurrencyChanged(ByVal strCurrency As String)
        ' The new currency goes to both money pages, whether or not their tabs are shown now.
        m_frmSubContract.CurrencyChanged(strCurrency)
        m_frmSectionalComp.CurrencyChanged(strCurrency)
    End Sub

    Private Sub OnIssuerChanged(ByVal strIssuer As String)
        m_frmJobDetails.RefreshIssuerRole(strIssuer)
        RaiseEvent IssuerChangedEvent(strIssuer)
    End Sub

    Private Sub OnOpenIssuerDetails()
        RaiseEvent OpenIssuerDetails()
    End Sub

    Private Sub OnAddJobRoleToCompany(ByVal objCompany As CaltaDor.ContactType)
        RaiseEvent AddJobRoleToCompany(objCompany)
    End Sub

    Private Sub OnAddNewRole()
        RaiseEvent ShowAddRole()
    End Sub
#End Region

End Class
