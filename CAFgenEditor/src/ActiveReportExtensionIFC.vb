' Builds a printable extension-of-time certificate from an ActiveReports layout. It switches
' between two sets of sections by form type: one set for the 80 contract form and one for the
' other forms. The constructor loads and binds the layout through InitializeReport, creates the
' data object every later step reads, then sets wording, logos and distribution checkboxes.
' FetchData later copies contract details, section, completion dates and reasons into the fields
' of both layouts, and PageHeader_BeforePrint stacks the header rows. Option Compare Text makes
' every string comparison here case-insensitive, including the role names, "2011" and "-".
Option Compare Text

Imports CaltaDor
Imports CAFgenConsts
Imports CAFProjectStore
Imports DataDynamics.ActiveReports

''' <summary>
''' The 80 contract form uses GroupHeaderIFC84 and GroupFooterIFC84, whose controls mostly end in
''' 80, and the constructor hides Detail and PageFooter only for that form type. Other form types
''' keep the section visibility stored in the layout.
''' </summary>
Public Class ActiveReportExtensionIFC
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Created once in the constructor and then read by SetCustomLogo, SetDistributionList and
    ''' FetchData, so none of those can run before it is assigned.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Stored in the constructor and read only by SetDistributionList, where it chooses between the
    ''' 80 and non-80 checkbox sets.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ''' <summary>
    ''' The order of steps matters. The controls are bound first, the data object is created next,
    ''' then the texts and logos are set, and the distribution list is filled last because it needs
    ''' both the data object and the stored form type.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As Object, ByVal contract As ContractType, ByVal ps As ProjectStore)
        MyBase.New()
        ' Every control field is Nothing until this call binds it, so no control may be touched
        ' before this line.
        Me.InitializeReport()
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is assigned to the data object before IsFormIssued and FormVersion are read
        ' from it on the following lines.
        m_clsData.Form = form
        ' The draft marker is only ever switched on here. An issued form keeps whatever visibility
        ' the layout gives txtDraft.
        If Not (m_clsData.IsFormIssued()) Then
            txtDraft.Visible = True
        End If
        ' Read once and tested against "2011" in both contract branches. Any other value selects
        ' the older clause wording.
        Dim strFormVersion As String = m_clsData.FormVersion
        ' This sets the logo for the non-80 layout first. The 80 contract branch below calls it
        ' again with True, and that call takes over Picture1 and hides picBRIROVIO.
        SetCustomLogo(False)
        m_enuFormType = formType
        ' Form types not listed here keep every text and section exactly as loaded from the
        ' layout.
        Select Case formType
            ' Shows the group header and footer and hides Detail and PageFooter, so only the
            ' controls ending in 80 print for this type.
            Case modPublicValues.FormType.ExtensionOfTimeIFCMW80
                GroupHeaderIFC84.Visible = True
                GroupFooterIFC84.Visible = True
                Detail.Visible = False
                PageFooter.Visible = False
                SetCustomLogo(True)
            Case modPublicValues.FormType.ExtensionOfTimeIC05
                If strFormVersion <> "2011" Then
                    Me.txtNote.Text = "Under clause 2.19.1 of the above-mentioned Contract,"
                    Me.txtFooterNote.Text = "F555B     for IC 05"
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtNote.Text = "Under the terms of the above-mentioned Contract,"
                    Me.txtFooterNote.Text = "          for IC   "
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                End If
                ' Resizes the sentence box to 2.513 by 0.375 in the report's units so the longer
                ' text fits beside the previous completion date field.
                Me.txtNote6.Size = New System.Drawing.SizeF(2.513F, 0.375F)
                Me.txtNote6.Text = "is extended beyond the Completion Date of as to expire on"
                ' The previous completion date and its line are switched on only for IC 05 and ICD
                ' 05, although FetchData fills the date for every form type.
                Me.txtFldPrevCompletionDate.Visible = True
                Me.Line29.Visible = True
            ' Mirrors the IC 05 branch. Only the form name in the footer note differs.
            Case modPublicValues.FormType.ExtensionOfTimeICD05
                If strFormVersion <> "2011" Then
                    Me.txtNote.Text = "Under clause 2.19.1 of the above-mentioned Contract,"
                    Me.txtFooterNote.Text = "F555B     for ICD 05"
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    Me.txtNote.Text = "Under the terms of the above-mentioned Contract,"
                    Me.txtFooterNote.Text = "          for ICD  "
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                End If
                Me.txtNote6.Size = New System.Drawing.SizeF(2.513F, 0.375F)
                Me.txtNote6.Text = "is extended beyond the Completion Date of as to expire on"
                Me.txtFldPrevCompletionDate.Visible = True
                Me.Line29.Visible = True
        End Select
        ' Must stay after m_enuFormType is assigned, because SetDistributionList reads it to
        ' choose the checkbox set.
        SetDistributionList()
    End Sub

#Region "ActiveReports Designer generated code"
    ''' <summary>
    ''' WithEvents is needed for the Handles clause on PageHeader_BeforePrint. The handler attaches
    ''' when InitializeReport assigns this field.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderIFC84 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterIFC84 As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtFldIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFldIssuedByAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldEmployerName As DataDynamics.ActiveReports.TextBox
    Private txtFldEmployerAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
    Private txtFldContractorAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
    Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldSectionNo80 As DataDynamics.ActiveReports.TextBox
    Private TextBox18 As DataDynamics.ActiveReports.TextBox
    Private TextBox19 As DataDynamics.ActiveReports.TextBox
    Private txtWorks180 As DataDynamics.ActiveReports.TextBox
    Private txtSection180 As DataDynamics.ActiveReports.TextBox
    Private Line26 As DataDynamics.ActiveReports.Line
    Private txtSection280 As DataDynamics.ActiveReports.TextBox
    Private TextBox24 As DataDynamics.ActiveReports.TextBox
    Private txtFldReasons80 As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private txtFldCompletionDate80 As DataDynamics.ActiveReports.TextBox
    Private txtFldCompletionDate As DataDynamics.ActiveReports.TextBox
    Private txtFldSectionNo As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtWorks1 As DataDynamics.ActiveReports.TextBox
    Private txtSection1 As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtSection2 As DataDynamics.ActiveReports.TextBox
    Private txtNote6 As DataDynamics.ActiveReports.TextBox
    Private txtFldReasons As DataDynamics.ActiveReports.TextBox
    Private Line28 As DataDynamics.ActiveReports.Line
    Private txtReasons As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevCompletionDate As DataDynamics.ActiveReports.TextBox
    Private Line29 As DataDynamics.ActiveReports.Line
    Private TextBox11 As DataDynamics.ActiveReports.TextBox
    Private TextBox12 As DataDynamics.ActiveReports.TextBox
    Private Line23 As DataDynamics.ActiveReports.Line
    Private TextBox17 As DataDynamics.ActiveReports.TextBox
    Private chkContractor80 As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer80 As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor80 As DataDynamics.ActiveReports.CheckBox
    Private chkFile80 As DataDynamics.ActiveReports.CheckBox
    Private Line24 As DataDynamics.ActiveReports.Line
    Private txtFooterNoteJCT80 As DataDynamics.ActiveReports.TextBox
    Private Picture1 As DataDynamics.ActiveReports.Picture
    Private txtRIBAJCT80 As DataDynamics.ActiveReports.TextBox
    Private Line25 As DataDynamics.ActiveReports.Line
    Private txtOriginal As DataDynamics.ActiveReports.TextBox
    Private txtDuplicate As DataDynamics.ActiveReports.TextBox
    Private txtCopy As DataDynamics.ActiveReports.TextBox
    Private chkConsultant80 As DataDynamics.ActiveReports.CheckBox
    Private chkClerk80 As DataDynamics.ActiveReports.CheckBox
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private Line7 As DataDynamics.ActiveReports.Line
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private chkClerk As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty2 As DataDynamics.ActiveReports.CheckBox
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private chkSupervisor As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty1 As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private Line9 As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private chkEmpty4 As DataDynamics.ActiveReports.CheckBox
    Private chkEngineer As DataDynamics.ActiveReports.CheckBox

    ''' <summary>
    ''' Loads the layout and binds each field to a layout control. Sections are looked up by name
    ''' and controls by position within each section.
    ''' </summary>
    Public Sub InitializeReport()
        ' The resource name is built from the type name, for example
        ' "CAFgenEditor.ActiveReportExtensionIFC.rpx", so renaming the class requires renaming the
        ' embedded layout to match.
        Me.LoadLayout(Me.GetType, "CAFgenEditor." & Me.GetType.Name & ".rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderIFC84 = CType(Me.Sections("GroupHeaderIFC84"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterIFC84 = CType(Me.Sections("GroupFooterIFC84"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Binding is by index. If a control is added or reordered in the layout, the cast throws
        ' when the type differs, or silently binds the wrong control when the type matches.
        Me.txtDateIssue = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        ' Controls of the 80 layout's header section, filled by FetchData alongside their Detail
        ' counterparts.
        Me.txtFldSectionNo80 = CType(Me.GroupHeaderIFC84.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox18 = CType(Me.GroupHeaderIFC84.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.TextBox19 = CType(Me.GroupHeaderIFC84.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks180 = CType(Me.GroupHeaderIFC84.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtSection180 = CType(Me.GroupHeaderIFC84.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line26 = CType(Me.GroupHeaderIFC84.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtSection280 = CType(Me.GroupHeaderIFC84.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.TextBox24 = CType(Me.GroupHeaderIFC84.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtFldReasons80 = CType(Me.GroupHeaderIFC84.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.GroupHeaderIFC84.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtFldCompletionDate80 = CType(Me.GroupHeaderIFC84.Controls(10), DataDynamics.ActiveReports.TextBox)
        ' Controls of the Detail section used by the non-80 forms. Indexes restart at 0 for each
        ' section.
        Me.txtFldCompletionDate = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSectionNo = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks1 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtSection1 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.txtSection2 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtNote6 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtFldReasons = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line28 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.txtReasons = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevCompletionDate = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.Line29 = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Line)
        Me.TextBox11 = CType(Me.GroupFooterIFC84.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox12 = CType(Me.GroupFooterIFC84.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line23 = CType(Me.GroupFooterIFC84.Controls(2), DataDynamics.ActiveReports.Line)
        Me.TextBox17 = CType(Me.GroupFooterIFC84.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor80 = CType(Me.GroupFooterIFC84.Controls(4), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer80 = CType(Me.GroupFooterIFC84.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor80 = CType(Me.GroupFooterIFC84.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile80 = CType(Me.GroupFooterIFC84.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.Line24 = CType(Me.GroupFooterIFC84.Controls(8), DataDynamics.ActiveReports.Line)
        Me.txtFooterNoteJCT80 = CType(Me.GroupFooterIFC84.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Picture1 = CType(Me.GroupFooterIFC84.Controls(10), DataDynamics.ActiveReports.Picture)
        Me.txtRIBAJCT80 = CType(Me.GroupFooterIFC84.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.Line25 = CType(Me.GroupFooterIFC84.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtOriginal = CType(Me.GroupFooterIFC84.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtDuplicate = CType(Me.GroupFooterIFC84.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtCopy = CType(Me.GroupFooterIFC84.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.chkConsultant80 = CType(Me.GroupFooterIFC84.Controls(16), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk80 = CType(Me.GroupFooterIFC84.Controls(17), DataDynamics.ActiveReports.CheckBox)
        ' The page footer holds the non-80 distribution checkboxes and the picBRIROVIO logo box
        ' that SetDistributionList and SetCustomLogo work on.
        Me.Line6 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.Line)
        Me.txtSigned = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.CheckBox)
    End Sub

#End Region

    ''' <summary>
    ''' Writes the same data into both the 80 and non-80 fields, so whichever sections the
    ''' constructor left visible show it.
    ''' </summary>
    Private Sub ActiveReportExtensionIFC_FetchData(ByVal sender As System.Object, _
                                                   ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) _
                                                   Handles Me.FetchData
        'fill in data for all type of forms (no difference between IFCs)
        txtFldIssuedBy.Text = m_clsData.GetClient()
        ' Each address is fetched by its address type, so the four blocks differ only in the enum
        ' value passed.
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(modPublicValues.AddressType.Works)
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        Dim strSection As String
        Dim strNewCompletionDate As String
        Dim strPrevCompletionDate As String
        ' The choice between the section branch and the whole-works branch decides both which
        ' headings are struck through and which overload fetches the previous completion date.
        If m_clsData.IsSection Then
            'delete "Works" title from the form if section provided
            txtWorks1.Font = New System.Drawing.Font(txtWorks1.Font, System.Drawing.FontStyle.Strikeout)
            txtWorks180.Font = New System.Drawing.Font(txtWorks180.Font, System.Drawing.FontStyle.Strikeout)
            strSection = m_clsData.SectionNo()
            txtFldSectionNo.Text = strSection
            txtFldSectionNo80.Text = strSection
            strNewCompletionDate = m_clsData.NewCompletionDate
            ' With a section, the previous completion date is looked up for that section number.
            ' Without one, the False overload is used and no section is passed.
            strPrevCompletionDate = m_clsData.GetPreviousCompletionDate(True, strSection)
        Else
            'delete "Section" title from the form if no section provided and show "-" symbol
            txtSection1.Font = New System.Drawing.Font(txtSection1.Font, System.Drawing.FontStyle.Strikeout)
            txtSection2.Font = New System.Drawing.Font(txtSection2.Font, System.Drawing.FontStyle.Strikeout)
            txtSection180.Font = New System.Drawing.Font(txtSection180.Font, System.Drawing.FontStyle.Strikeout)
            txtSection280.Font = New System.Drawing.Font(txtSection280.Font, System.Drawing.FontStyle.Strikeout)
            txtFldSectionNo.Font = New System.Drawing.Font(txtFldSectionNo.Font, System.Drawing.FontStyle.Strikeout)
            txtFldSectionNo80.Font = New System.Drawing.Font(txtFldSectionNo80.Font, System.Drawing.FontStyle.Strikeout)
            ' The dash fills the section number fields so the struck-through field shows a mark
            ' rather than staying blank.
            txtFldSectionNo.Text = "-"
            txtFldSectionNo80.Text = "-"
            strNewCompletionDate = m_clsData.NewCompletionDate
            strPrevCompletionDate = m_clsData.GetPreviousCompletionDate(False)
        End If
        ' The new date goes to both completion fields, but the previous date has only a non-80
        ' field.
        txtFldCompletionDate.Text = strNewCompletionDate
        txtFldCompletionDate80.Text = strNewCompletionDate
        txtFldPrevCompletionDate.Text = strPrevCompletionDate
        Dim strReason As String = m_clsData.Reasons
        ' A reason of exactly "-" (compared case-insensitively) hides only the reasons label, and
        ' the two reason fields are not written. Any other value shows the label and fills both
        ' fields.
        If strReason = "-" Then
            Me.txtReasons.Visible = False
        Else
            Me.txtReasons.Visible = True
            txtFldReasons.Text = strReason
            txtFldReasons80.Text = strReason
        End If

    End Sub


    ''' <summary>
    ''' Ticks one checkbox per distribution role and writes "name | count | " into its text. Counts
    ''' are added together when several entries land on the same box.
    ''' </summary>
    Private Sub SetDistributionList()

        Dim nIndex As Integer
        Dim chkCurrent As DataDynamics.ActiveReports.CheckBox

        Dim sttDistriList() As modPublicMethods.sttDistribution
        ' A Nothing result skips the whole method and leaves every checkbox as the layout set it.
        sttDistriList = m_clsData.GetDistributionList

        If sttDistriList IsNot Nothing Then

            ' GetUpperBound(0) of an empty array is -1, so the loop body never runs for it.
            For nIndex = 0 To sttDistriList.GetUpperBound(0)
                ' Entries not marked for sending change nothing.
                If sttDistriList(nIndex).IsSend Then
                    'set correct checkboxes for given role
                    If m_enuFormType = modPublicValues.FormType.ExtensionOfTimeIFCMW80 Then
                        Select Case sttDistriList(nIndex).Role
                            Case modPublicValues.STR_ROLENAME_ISSUER : chkCurrent = chkFile80
                            Case modPublicValues.STR_ROLENAME_CONTRACTOR : chkCurrent = chkContractor80
                            Case modPublicValues.STR_ROLENAME_EMPLOYER : chkCurrent = chkEmployer80
                            Case modPublicValues.STR_ROLENAME_QUANTITY_SURVEYOR : chkCurrent = chkSurveyor80
                            Case modPublicValues.STR_ROLENAME_CLERKOFWORKS : chkCurrent = chkClerk80
                            Case modPublicValues.STR_ROLENAME_MECONSULTANT : chkCurrent = chkConsultant80
                            ' Unknown roles on the 80 form are dropped rather than collected.
                            Case Else : chkCurrent = Nothing
                        End Select
                    Else
                        Select Case sttDistriList(nIndex).Role
                            Case modPublicValues.STR_ROLENAME_ISSUER : chkCurrent = chkFile
                            Case modPublicValues.STR_ROLENAME_CONTRACTOR : chkCurrent = chkContractor
                            Case modPublicValues.STR_ROLENAME_EMPLOYER : chkCurrent = chkEmployer
                            Case modPublicValues.STR_ROLENAME_CLERKOFWORKS : chkCurrent = chkClerk
                            Case modPublicValues.STR_ROLENAME_MECONSULTANT : chkCurrent = chkConsultant
                            Case modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR : chkCurrent = chkSupervisor
                            Case modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER : chkCurrent = chkEngineer
                            Case modPublicValues.STR_ROLENAME_QUANTITY_SURVEYOR : chkCurrent = chkSurveyor
                            ' On the non-80 form, every role not listed here, subcontractor
                            ' included, is collected in chkOthers.
                            Case Else : chkCurrent = chkOthers
                        End Select
                    End If
                    'if role check with appropriate number
                    If chkCurrent IsNot Nothing Then
                        Dim nValue As Integer
                        ' A box that is already checked is expected to hold the "name | n | " text
                        ' written below. Otherwise the split index or the CInt conversion fails.
                        If chkCurrent.Checked = True Then
                            ' For example, "Other | 2 | " splits into "Other ", " 2 " and " ".
                            ' Item 1 trims to 2, and adding a HowMany of 3 gives 5.
                            nValue = CInt(Trim(Split(chkCurrent.Text, "|")(1))) + sttDistriList(nIndex).HowMany
                        Else
                            nValue = sttDistriList(nIndex).HowMany
                        End If
                        ' Checking the box here is what lets a later entry for the same box take
                        ' the accumulating branch above.
                        chkCurrent.Checked = True
                        Dim strRoleName As String = sttDistriList(nIndex).Role
                        ' The issuer's label becomes the report's file text and the
                        ' subcontractor's becomes the NSC text. Other roles print their own name.
                        If strRoleName = modPublicValues.STR_ROLENAME_ISSUER Then
                            strRoleName = modPublicValues.STR_REPORT_FILE
                        ElseIf strRoleName = modPublicValues.STR_ROLENAME_SUBCONTRACTOR Then
                            strRoleName = modPublicValues.STR_REPORT_NSC
                        End If
                        ' This test runs after the renaming above, so any role that landed in
                        ' chkOthers is always labelled with the report's "other" text.
                        If chkCurrent Is chkOthers Then
                            strRoleName = modPublicValues.STR_REPORT_OTHER
                        End If
                        ' The trailing separator keeps the count as item 1 when the text is split
                        ' again on a later pass.
                        chkCurrent.Text = strRoleName & " | " & nValue & " | "
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Places the header rows before the page header prints. The three rows on the right get fixed
    ''' positions, and the left-hand label/field pairs are stacked one below another.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        'resizes page header
        txtJobRef.Top = 1.5F
        ' The three right-hand rows sit 0.313 apart, at 1.5, 1.813 and 2.125.
        txtCertNo.Top = 1.813F
        txtDateIssue.Top = 2.125F
        txtFldJobRef.Top = 1.5F
        txtFldInstructionNo.Top = 1.813F
        txtFldIssueDate.Top = 2.125F
        ' Each pair starts where the previous field ends. For example, if txtFldIssuedBy has Top
        ' 0.5 and Height 0.4, the address pair starts at 0.9, and the employer pair starts at 0.9
        ' plus the address field's height. Because each line depends on the one above, reordering
        ' these lines would use stale positions.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        ' This block is placed below the contractor name field, like the blocks above it.
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top
    End Sub

    ''' <summary>
    ''' blnIs80Contract selects the logo box: Picture1 for the 80 contract footer and picBRIROVIO
    ''' otherwise. The box that is not used is always hidden.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)

        ' Stays Nothing unless GetIsCustomLogo returns True, and it is only used in that case.
        Dim objImage As System.Drawing.Image = Nothing

        If Not blnIs80Contract Then
            ' When a custom logo exists, it is stretched to the box. Here picBRIROVIO's visibility
            ' is left as it was, and the crest-hidden setting is not consulted.
            If (m_clsData.GetIsCustomLogo(objImage)) Then
                'change image and do not hide BRIROVIO logo!
                picBRIROVIO.Image = objImage
                picBRIROVIO.SizeMode = SizeModes.Stretch
            Else
                'logo is default
                If Not (m_clsData.GetIsBRIROVIOCrestHidden()) Then
                    picBRIROVIO.Visible = True
                Else
                    picBRIROVIO.Visible = False
                End If
            End If
            ' In the non-80 layout the group footer's Picture1 is always hidden.
            Picture1.Visible = False
        Else
            ' The 80 branch follows the same rules as the non-80 one, except that a custom logo
            ' also forces Picture1 visible.
            If (m_clsData.GetIsCustomLogo(objImage)) Then
                'change image and do not hide BRIROVIO logo!
                Picture1.Image = objImage
                Picture1.SizeMode = SizeModes.Stretch
                Picture1.Visible = True
            Else
                'logo is default
                If Not (m_clsData.GetIsBRIROVIOCrestHidden()) Then
                    Picture1.Visible = True
                Else
                    Picture1.Visible = False
                End If
            End If
            ' Hiding picBRIROVIO here undoes any visibility the earlier call with False gave it.
            picBRIROVIO.Visible = False
        End If
    End Sub

End Class
