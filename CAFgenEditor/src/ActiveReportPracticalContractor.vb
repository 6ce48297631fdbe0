' Builds a printable practical completion report from a contract's data, in one of two layouts
' picked by the form type. The JCT80 layout shows its own group header and footer and hides the
' detail section and page footer; the other layout uses the detail section and page footer. The
' constructor loads the layout, wraps the contract and form in a clsCAFgenData object, then sets
' the draft marker, logo and distribution tick boxes. FetchData later copies that object's values
' into the fields, and the page header's BeforePrint handler restacks the address rows. Option
' Compare Text makes the role-name Select Case matching and the id check below case-insensitive.
Option Compare Text
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore

Public Class ActiveReportPracticalContractor
    ''' <summary>
    ''' Single data source read by the constructor, FetchData, SetDistributionList and
    ''' SetCustomLogo; it is created once in the constructor and must exist before any of them run.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_objContract As ContractType
    ''' <summary>
    ''' Kept so SetDistributionList can choose between the JCT80 tick boxes and the page footer tick
    ''' boxes.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ''' <summary>
    ''' Order matters here: InitializeReport must run first because it assigns every control field
    ''' used afterwards, and m_enuFormType must be stored before SetDistributionList reads it.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(formType As CAFgenConsts.modPublicValues.FormType, form As PracticalCompletionNSCWorksType, contract As ContractType, ps As ProjectStore)
        MyBase.New()

        'This call is required by the ActiveReports Designer.
        InitializeReport()
        'Add any initialization after the InitializeReport() call

        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        m_objContract = contract
        m_enuFormType = formType
        ' The draft marker is only ever switched on here, so for an issued form it keeps whatever
        ' visibility the layout file gives it.
        If Not m_clsData.IsFormIssued Then txtDraft.Visible = True
        ' The non-JCT80 logo setup always runs first; for JCT80 the second call below overrides it
        ' by hiding picRIBA and configuring Picture1 instead.
        SetCustomLogo(False)

        ' For JCT80 the page footer is hidden as well as the detail, so only the group footer's
        ' tick boxes and picture are visible in that layout.
        If formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionConJCT80 Then
            'JCT 80 - Practical Completion
            GroupHeaderJCT80.Visible = True
            GroupFooterJCT80.Visible = True
            Detail.Visible = False
            PageFooter.Visible = False
            SetCustomLogo(True)
        Else
            'Practical Contract
        End If
        ' Runs after the visibility switches; it ticks boxes only in the section that matches
        ' m_enuFormType, leaving the hidden layout's boxes untouched.
        Call SetDistributionList()
    End Sub

    ''' <summary>
    ''' Loads the layout from the resource named after this class, then binds each field to its
    ''' control purely by section name and position in that section's Controls collection. The
    ''' indices must match the control order in the rpx file: reordering or inserting controls there
    ''' makes a CType throw or silently binds a field to the wrong control.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportPracticalContractor.rpx")
        ' Sections are looked up by name, so the rpx section names must stay exactly these five.
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterJCT80 = CType(Me.Sections("GroupFooterJCT80"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.txtNominated = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtDateIssue = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading3 = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtNominatedWorks = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressSub = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNSCname = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNSCaddress = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNSCworks = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        ' The JCT80 group header holds the section and completion-date fields that FetchData fills
        ' alongside their detail-section counterparts.
        Me.TextBox1 = CType(Me.GroupHeaderJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox2 = CType(Me.GroupHeaderJCT80.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSection180 = CType(Me.GroupHeaderJCT80.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.TextBox5 = CType(Me.GroupHeaderJCT80.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.TextBox7 = CType(Me.GroupHeaderJCT80.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtSection280 = CType(Me.GroupHeaderJCT80.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line13 = CType(Me.GroupHeaderJCT80.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line27 = CType(Me.GroupHeaderJCT80.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtFldSectionNo80 = CType(Me.GroupHeaderJCT80.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDate80 = CType(Me.GroupHeaderJCT80.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtSection1 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtNote6 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtHealth = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtNote8 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtSection2 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.Line10 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.Line28 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtFldSectionNo = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDate = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        ' The JCT80 group footer carries its own distribution tick boxes and Picture1, used
        ' instead of the page footer ones when the form type is JCT80.
        Me.TextBox11 = CType(Me.GroupFooterJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox12 = CType(Me.GroupFooterJCT80.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line23 = CType(Me.GroupFooterJCT80.Controls(2), DataDynamics.ActiveReports.Line)
        Me.TextBox3 = CType(Me.GroupFooterJCT80.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor80 = CType(Me.GroupFooterJCT80.Controls(4), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer80 = CType(Me.GroupFooterJCT80.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractor80 = CType(Me.GroupFooterJCT80.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor80 = CType(Me.GroupFooterJCT80.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile80 = CType(Me.GroupFooterJCT80.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.Line24 = CType(Me.GroupFooterJCT80.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtFooterNoteJCT80 = CType(Me.GroupFooterJCT80.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Picture1 = CType(Me.GroupFooterJCT80.Controls(11), DataDynamics.ActiveReports.Picture)
        Me.txtRIBAJCT80 = CType(Me.GroupFooterJCT80.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.Line25 = CType(Me.GroupFooterJCT80.Controls(13), DataDynamics.ActiveReports.Line)
        Me.txtOriginal = CType(Me.GroupFooterJCT80.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtDuplicate = CType(Me.GroupFooterJCT80.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtCopy = CType(Me.GroupFooterJCT80.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.chkConsultant80 = CType(Me.GroupFooterJCT80.Controls(17), DataDynamics.ActiveReports.CheckBox)
        Me.TextBox13 = CType(Me.GroupFooterJCT80.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.chkClerk80 = CType(Me.GroupFooterJCT80.Controls(19), DataDynamics.ActiveReports.CheckBox)
        ' Page footer controls, used by the non-JCT80 layout for the distribution list and the
        ' picRIBA logo.
        Me.Line4 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.Line)
        Me.txtSigned = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtDistri = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractors = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.CheckBox)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.picRIBA = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.Picture)
        Me.txtRIBA = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.Line)
        Me.Line7 = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.Line)
    End Sub
    ''' <summary>
    ''' Fills the fields of both layouts on every fetch; values such as section number and
    ''' completion date are written to both the JCT80 and detail copies, and the hidden layout
    ''' simply does not print. All address lookups pass False as their second argument, the same as
    ''' the constructor's data setup.
    ''' </summary>
    Private Sub ActiveReportPracticalContractor_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim strContractorName As String
        Dim strContractorAdd As String
        Dim strWorksName As String
        Dim strWorksAdd As String
        Dim objNSC As sttContractorType
        Dim strID As String
        Dim strVal As String
        Dim strSectionNo As String
        Dim strCompletionDate As String

        'start with report fields used also by JCT80 report
        txtFldIssuedBy.Text = m_clsData.Issuer(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        strContractorName = m_clsData.ContractorName
        strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        strWorksName = m_clsData.WorksName
        strWorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
        txtFldContractorName.Text = strContractorName
        txtFldContractorAdd.Text = strContractorAdd
        txtFldWorksName.Text = strWorksName
        txtFldWorksAdd.Text = strWorksAdd
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        'then add in report fields unique to this report
        strID = m_clsData.NSCid
        ' An NSC id of "-" means no nominated sub-contractor is on the form; the three NSC fields
        ' then keep whatever text the layout file gives them.
        If strID <> "-" Then
            'Included nominated NSC on the form therefore show it
            'get details
            objNSC = m_clsData.GetNominatedSubContractorDetails(strID, False)
            'insert into fields
            strVal = objNSC.ContractorName
            txtFldNSCname.Text = strVal
            txtFldNSCaddress.Text = objNSC.ContractorAddress
            txtFldNSCworks.Text = objNSC.ContractorWorks
        End If
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        'Cross sections that aren't relevant to the form
        If Not m_clsData.IsSection Then
            ' A new Font built from the current font with Strikeout gives the same result if
            ' FetchData runs again, so repeated fetches do not compound the style.
            txtSection180.Font = New Drawing.Font(txtSection180.Font, Drawing.FontStyle.Strikeout)
            txtSection280.Font = New Drawing.Font(txtSection280.Font, Drawing.FontStyle.Strikeout)
            txtSection1.Font = New Drawing.Font(txtSection1.Font, Drawing.FontStyle.Strikeout)
            txtSection2.Font = New Drawing.Font(txtSection2.Font, Drawing.FontStyle.Strikeout)
        Else
            strSectionNo = m_clsData.SectionNo
            txtFldSectionNo.Text = strSectionNo
            txtFldSectionNo80.Text = strSectionNo
        End If
        ' The health text is only in the detail section, so this strike-through affects only the
        ' non-JCT80 layout.
        If Not m_clsData.IsHealthy Then
            txtHealth.Font = New Drawing.Font(txtHealth.Font, Drawing.FontStyle.Strikeout)
        End If
        ' Read once and written to both layouts' completion-date fields so they always agree.
        strCompletionDate = m_clsData.PracticalCompletionDate
        txtFldCompletionDate.Text = strCompletionDate
        txtFldCompletionDate80.Text = strCompletionDate
    End Sub
    ''' <summary>
    ''' For each group marked IsSend, maps its role to a tick box for the current form type, ticks
    ''' it and sets its text to "name | count | ". In the JCT80 layout unmatched roles get no box;
    ''' in the other layout they all land on chkOthers, whose count accumulates across groups.
    ''' </summary>
    Private Sub SetDistributionList()
        'set up distribution list tick boxes
        Const strBoxLinker As String = " | "
        Dim objDistributionData() As sttDistribution
        Dim strRoleName As String
        Dim chkBox As DataDynamics.ActiveReports.CheckBox
        Dim intHowMany As Integer
        Dim idxGroup As Integer

        ' A Nothing result leaves every tick box as laid out; an empty array gives no loop passes.
        objDistributionData = m_clsData.GetDistributionList
        If Not objDistributionData Is Nothing Then
            'Loop through the distribution list data for each group that was pulled from the tblGroups
            For idxGroup = 0 To objDistributionData.GetUpperBound(0)
                If objDistributionData(idxGroup).IsSend Then
                    ' Each branch sets chkBox on every path, so the test below never sees a value
                    ' left from a previous group.
                    If m_enuFormType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionConJCT80 Then
                        'this is the practical completion report
                        'it has a subtley different option list
                        'so tick the boxes needed
                        Select Case objDistributionData(idxGroup).Role
                            Case STR_ROLENAME_ISSUER
                                chkBox = chkFile80
                            Case STR_ROLENAME_CONTRACTOR
                                chkBox = chkContractor80
                            Case STR_ROLENAME_EMPLOYER
                                chkBox = chkEmployer80
                            Case STR_ROLENAME_QUANTITY_SURVEYOR
                                chkBox = chkSurveyor80
                            Case STR_ROLENAME_CLERKOFWORKS
                                chkBox = chkClerk80
                            Case STR_ROLENAME_MECONSULTANT
                                chkBox = chkConsultant80
                            Case STR_ROLENAME_SUBCONTRACTOR
                                chkBox = chkSubContractor80
                            ' Roles with no JCT80 box map to Nothing and are skipped below, so
                            ' they are not counted anywhere on that layout.
                            Case Else
                                chkBox = Nothing 'not possible options
                        End Select
                    Else
                        'this is the practical report with nominated sub contractors
                        'it has a subtley different option list
                        'so tick the boxes needed
                        Select Case objDistributionData(idxGroup).Role
                            Case STR_ROLENAME_ISSUER
                                chkBox = chkFile
                            Case STR_ROLENAME_CONTRACTOR
                                chkBox = chkContractor
                            Case STR_ROLENAME_EMPLOYER
                                chkBox = chkEmployer
                            Case STR_ROLENAME_SUBCONTRACTOR
                                chkBox = chkSubContractors
                            Case STR_ROLENAME_CLERKOFWORKS
                                chkBox = chkClerk
                            Case STR_ROLENAME_MECONSULTANT
                                chkBox = chkConsultant
                            Case STR_ROLENAME_PLANNING_SUPERVISOR
                                chkBox = chkSupervisor
                            Case STR_ROLENAME_STRUCTURAL_ENGINEER
                                chkBox = chkEngineer
                            Case STR_ROLENAME_QUANTITY_SURVEYOR
                                chkBox = chkSurveyor
                            ' Any role not listed, including planning supervisor or engineer
                            ' duplicates of unknown names, falls into the single "others" box.
                            Case Else
                                chkBox = chkOthers
                        End Select
                    End If
                    ' Nothing here means the role had no box in the JCT80 list, so the group is
                    ' ignored.
                    If Not chkBox Is Nothing Then
                        'only try to update fields if the role had a corresponding checkbox on the application
                        'it's possible that the issuers role columns may contain a role that is no longer allocated in the org!
                        If chkBox.Checked Then
                            'needed in case this is being reused.
                            'need to retain the values but tick the boxes
                            'rely on the fact that delimiter is the same
                            intHowMany = CInt(Trim(Split(chkBox.Text, "|", -1, CompareMethod.Text)(1))) + objDistributionData(idxGroup).HowMany
                        Else
                            intHowMany = objDistributionData(idxGroup).HowMany
                        End If
                        ' The box is ticked before its text is set, so a later group hitting the
                        ' same box takes the accumulating path above.
                        chkBox.Checked = True
                        strRoleName = objDistributionData(idxGroup).Role
                        ' Only the issuer and sub-contractor roles are renamed for display; every
                        ' other role shows its own role name.
                        Select Case strRoleName
                            Case STR_ROLENAME_ISSUER
                                strRoleName = STR_REPORT_FILE
                            Case STR_ROLENAME_SUBCONTRACTOR
                                strRoleName = STR_REPORT_NSC
                            Case Else
                                'nothing to do
                        End Select
                        ' The chkOthers label wins over any role name, since that box collects
                        ' several different roles.
                        If chkBox Is chkOthers Then
                            strRoleName = STR_REPORT_OTHER
                        End If
                        'format is determined by the delimiter used
                        chkBox.Text = strRoleName & strBoxLinker & intHowMany & strBoxLinker
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The headings and the job reference, certificate and issue-date rows get fixed tops in the
    ''' layout's units. Each label and value row below is then chained under the previous value
    ''' field's bottom, with the value field aligned to its label. Example: txtFldIssuedBy at 2.5
    ''' with height 0.2 puts txtAddress and txtFldIssuedByAdd at 2.7, and a taller field pushes
    ''' every later row down.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader.BeforePrint
        'allow form to be used with JCT80 PC routine
        txtFormHeading.Top = 0.313F
        txtFormHeading3.Top = 0.813F
        txtJobRef.Top = 1.5F
        txtCertNo.Top = 1.813F
        txtDateIssue.Top = 2.125F
        txtFldJobRef.Top = 1.5F
        txtFldInstructionNo.Top = 1.813F
        txtFldIssueDate.Top = 2.125F
        ' Starts the chain: the issuer address row follows the issuer name field, and each step
        ' after this depends on the step before it, so the assignments must stay in this order.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        ' The contractor address row is placed under the name field, so it follows that field's
        ' height.
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top
        ' The works rows close the chain; txtSituated and txtFldWorksAdd end up below the
        ' contractor address field's bottom edge.
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top
    End Sub
    ''' <summary>
    ''' Puts the logo in the picture of the layout in use: picRIBA in the page footer when
    ''' blnIs80Contract is False, Picture1 in the JCT80 group footer when True. A custom logo is
    ''' stretched to fit; otherwise the crest's visibility follows GetIsRIBACrestHidden. The other
    ''' layout's picture is hidden in either case.
    ''' </summary>
    Private Sub SetCustomLogo(blnIs80Contract As Boolean)
        ' Starts as Nothing and is filled in by GetIsCustomLogo when it returns True, which is the
        ' only case where it is assigned to a picture.
        Dim objImage As Drawing.Image = Nothing

        If Not blnIs80Contract Then
            If m_clsData.GetIsCustomLogo(objImage, "") Then
                'show custom logo
                picRIBA.Image = objImage
                picRIBA.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                'show RIBA crest
                If Not m_clsData.GetIsRIBACrestHidden Then picRIBA.Visible = True Else picRIBA.Visible = False
            End If
            ' Picture1 belongs to the JCT80 footer, so it is hidden for the non-JCT80 layout.
            Picture1.Visible = False
        Else
            If m_clsData.GetIsCustomLogo(objImage, "") Then
                'show custom logo
                Picture1.Image = objImage
                Picture1.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
                Picture1.Visible = True
            Else
                'show RIBA crest
                If Not m_clsData.GetIsRIBACrestHidden Then Picture1.Visible = True Else Picture1.Visible = False
            End If
            ' picRIBA is hidden for JCT80, which also undoes anything the constructor's first call
            ' set on it.
            picRIBA.Visible = False
        End If
    End Sub
End Class
