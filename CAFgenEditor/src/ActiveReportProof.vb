' Builds a printable preview of a nominated sub-contractor payment form as an ActiveReports report
' whose layout is loaded from an embedded .rpx resource. The constructor loads the layout and
' wraps the contract and project store in a clsCAFgenData object. It then sets the draft
' watermark, logo, currency label and distribution checkboxes; for FailToProofJCT80 it shows the
' JCT80 group header and footer instead of the Detail and PageFooter sections. When the report
' runs, FetchData copies names, addresses, dates, references and the payment into the fields, and
' PageHeader BeforePrint re-stacks the header address blocks. Option Compare Text makes every
' string comparison here case-insensitive, including the role matching and the "-" checks.
Option Compare Text

Imports DataDynamics.ActiveReports
Imports CAFgenConsts.modPublicValues
Imports CaltaDor

Imports Section = DataDynamics.ActiveReports.Section

''' <summary>
''' ActiveReports section to display form 50 or 80
''' </summary>
''' <remarks></remarks>
Public Class ActiveReportProof
    Inherits ActiveReport

    'when disabling warning messages
    'CLS compliant - ByRef item public to assembly

    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Held next to m_clsData, which is built from this same contract object in the constructor.
    ''' </summary>
    Private m_objContract As ContractType
    ''' <summary>
    ''' Read by SetDistributionList to choose between the JCT80 checkboxes and the standard ones, so
    ''' it has to be assigned before that method runs.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="formType">To preview both 50 and 80 in 1 report</param>
    ''' <param name="form">Current form object (= contract object in case of 80)</param>
    ''' <param name="contract">Current contract object</param>
    ''' <remarks></remarks>
    <CLSCompliant(False)>
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As Object, ByVal contract As ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        ' The base report must exist before the layout can be loaded into it.
        MyBase.New()
        ' Must run before any other step: every section and control field stays Nothing until the
        ' layout is loaded and the fields are bound, and the steps below all touch those controls.
        InitializeReport()

        ' Every later step reads from this object, so it is created before the watermark, logo,
        ' currency and distribution steps.
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' Assigned before IsFormIssued and the other data reads below, all of which go through
        ' this same object.
        m_clsData.Form = form
        m_objContract = contract

        'watermark
        If Not m_clsData.IsFormIssued Then
            ' The watermark is only switched on here, never off, so an issued form keeps whatever
            ' visibility the layout gives txtDraft.
            txtDraft.Visible = True
        End If

        'customised logo
        SetCustomLogo(False)

        'currency
        SetCurrency()

        'set form type
        m_enuFormType = formType

        'declaration text (still named from JCT 80)
        If formType = FormType.FailToProofJCT80 Then
            ' Overwrites the third heading line from the layout for the JCT80 type only; other
            ' types keep the layout's text.
            txtFormHeading3.Text = "of Discharge of Payment to Nominated Sub-Contractor" 'constant
            ' Both JCT80 group sections are only made visible here; other form types keep the
            ' visibility the layout gives them.
            GroupHeaderJCT80.Visible = True
            GroupFooterJCT80.Visible = True
            ' The hidden Detail and PageFooter also hide the standard interim fields, the
            ' distribution boxes and picBRIROVIO.
            Detail.Visible = False
            ' The JCT80 group footer carries its own distribution checkboxes and logo, which
            ' SetDistributionList and SetCustomLogo(True) fill in place of the hidden footer ones.
            PageFooter.Visible = False

            'JCT logo
            SetCustomLogo(True)
        End If

        'distribution
        SetDistributionList()

    End Sub

#Region "ActiveReports Designer generated code"
    ''' <summary>
    ''' Declared WithEvents so PageHeader_BeforePrint can bind to the section's event; the Nothing
    ''' value is replaced in InitializeReport once the layout is loaded.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderJCT80 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterJCT80 As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    Private txtNominated As DataDynamics.ActiveReports.TextBox
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading3 As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtNominatedWorks As DataDynamics.ActiveReports.TextBox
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
    Private txtFldNSCname As DataDynamics.ActiveReports.TextBox
    Private txtFldNSCworks As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader1 As DataDynamics.ActiveReports.TextBox
    Private txtFldInterimPayment80 As DataDynamics.ActiveReports.TextBox
    Private txtFldInterimCertDate80 As DataDynamics.ActiveReports.TextBox
    Private txtFldInterimCertNo80 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private Line28 As DataDynamics.ActiveReports.Line
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private Line29 As DataDynamics.ActiveReports.Line
    Private TextBox9 As DataDynamics.ActiveReports.TextBox
    Private Line30 As DataDynamics.ActiveReports.Line
    Private txtFldInterimCertNo As DataDynamics.ActiveReports.TextBox
    Private txtFldInterimCertDate As DataDynamics.ActiveReports.TextBox
    Private txtFldInterimPayment As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private Line21 As DataDynamics.ActiveReports.Line
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private Line5 As DataDynamics.ActiveReports.Line
    Private txtNote5 As DataDynamics.ActiveReports.TextBox
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtNote6 As DataDynamics.ActiveReports.TextBox
    Private Line26 As DataDynamics.ActiveReports.Line
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private Line23 As DataDynamics.ActiveReports.Line
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private chkContractor80 As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer80 As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractor80 As DataDynamics.ActiveReports.CheckBox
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
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line22 As DataDynamics.ActiveReports.Line
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractors As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty3 As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty2 As DataDynamics.ActiveReports.CheckBox
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private Line9 As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private Line4 As DataDynamics.ActiveReports.Line

    ''' <summary>
    ''' Loads the layout from the embedded resource named "CAFgenEditor." plus this class name plus
    ''' ".rpx", then binds each field by section name and by position in that section's Controls
    ''' collection. The indices must follow the control order saved in the layout. If controls are
    ''' added, removed or reordered there, a CType here can fail or a field can end up holding a
    ''' different control of the same type.
    ''' </summary>
    Public Sub InitializeReport()
        ' Passing Me.GetType makes the resource lookup use this class's assembly, so the .rpx has
        ' to be embedded in that assembly under exactly this name.
        Me.LoadLayout(Me.GetType, "CAFgenEditor." & Me.GetType.Name & ".rpx")
        ' Assigning the WithEvents field here is what hooks up PageHeader_BeforePrint; before this
        ' line the handler has no section to listen to.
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
        Me.txtDraft = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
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
        Me.txtFldNSCworks = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        ' Controls in the JCT80 group header start again from index 0; every section is indexed on
        ' its own.
        Me.txtPoundHeader1 = CType(Me.GroupHeaderJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInterimPayment80 = CType(Me.GroupHeaderJCT80.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInterimCertDate80 = CType(Me.GroupHeaderJCT80.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInterimCertNo80 = CType(Me.GroupHeaderJCT80.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.GroupHeaderJCT80.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.TextBox5 = CType(Me.GroupHeaderJCT80.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.GroupHeaderJCT80.Controls(6), DataDynamics.ActiveReports.Line)
        Me.TextBox7 = CType(Me.GroupHeaderJCT80.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.Line28 = CType(Me.GroupHeaderJCT80.Controls(8), DataDynamics.ActiveReports.Line)
        Me.TextBox8 = CType(Me.GroupHeaderJCT80.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line29 = CType(Me.GroupHeaderJCT80.Controls(10), DataDynamics.ActiveReports.Line)
        Me.TextBox9 = CType(Me.GroupHeaderJCT80.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.Line30 = CType(Me.GroupHeaderJCT80.Controls(12), DataDynamics.ActiveReports.Line)
        ' These Detail fields are the standard-layout counterparts of the *80 fields in the JCT80
        ' group header, and FetchData writes the same values to both sets.
        Me.txtFldInterimCertNo = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInterimCertDate = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInterimPayment = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line21 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.txtNote3 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.txtNote5 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line6 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.txtNote6 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.Line26 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.Line)
        ' Picture1 at index 11 of this section is the logo that SetCustomLogo(True) fills for the
        ' JCT80 layout.
        Me.TextBox1 = CType(Me.GroupFooterJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox2 = CType(Me.GroupFooterJCT80.Controls(1), DataDynamics.ActiveReports.TextBox)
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
        ' picBRIROVIO at index 14 of this section is the logo that SetCustomLogo(False) fills for
        ' the standard layout.
        Me.txtNotice = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line22 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractors = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty3 = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.Line4 = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.Line)
    End Sub
#End Region

    'data story
    '==========

    'fetch basic contract data ---------------------------------------
    '-----------------------------------------------------------------
    Private Sub ActiveReportProof_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        ' Runs on the report's FetchData event and fills the header, detail and JCT80 fields from
        ' m_clsData. Both layouts get their values, so one handler serves whichever sections the
        ' constructor left visible.
        Dim strContractor As String, strContractorAddress As String
        Dim strWorks As String, strWorksAddress As String

        Dim strNSCid As String, stNSC As sttContractorType, strNSCName As String
        Dim strJobRef As String
        Dim intInstructionNo As Integer
        Dim strInterimCertNo As String, intInterimCertNo As Integer, dcmInterimPayment As Decimal

        ' Every address lookup passes False as the second argument, the same value the constructor
        ' gives clsCAFgenData.
        txtFldIssuedBy.Text = m_clsData.IssuerName(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)

        'employer name and add are the same from Part 2 and Part 3
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)

        ''''contractor is always the main contractor
        strContractor = m_clsData.ContractorName
        ' Contractor and works values go through local variables before being written to the text
        ' boxes; the end result matches a direct assignment.
        strContractorAddress = m_clsData.GetFormAddress(AddressType.Contractor, False)
        strWorks = m_clsData.WorksName
        strWorksAddress = m_clsData.GetFormAddress(AddressType.Works, False)

        txtFldContractorName.Text = strContractor
        txtFldContractorAdd.Text = strContractorAddress
        txtFldWorksName.Text = strWorks
        txtFldWorksAdd.Text = strWorksAddress

        'contract date
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

        'nominated subcontractor details
        strNSCid = m_clsData.NSCid
        ' "-" is the value here that means no nominated sub-contractor is chosen. Only "-" is
        ' excluded, so an empty id still goes to the details lookup, and the NSC name and works
        ' boxes are left as the layout has them whenever the id is "-".
        If strNSCid <> "-" Then
            stNSC = m_clsData.GetNominatedSubContractorDetails(strNSCid, False)
            strNSCName = stNSC.ContractorName
            txtFldNSCname.Text = strNSCName
            txtFldNSCworks.Text = stNSC.ContractorWorks
        End If

        'contract reference and instruction no
        strJobRef = m_clsData.ContractReference
        ' Instruction number and job reference fill the two value boxes that BeforePrint later
        ' pins to 1.813 and 1.5.
        txtFldJobRef.Text = strJobRef
        intInstructionNo = m_clsData.InstructionNo
        ' Relies on an implicit Integer-to-String conversion, so a value of 7 shows as "7" with no
        ' formatting.
        txtFldInstructionNo.Text = intInstructionNo

        'issue date
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        'interim certificate no
        strInterimCertNo = m_clsData.InterimCertificateNo
        ' "-" stands for no interim certificate here too; in that case the certificate number and
        ' date boxes in both layouts keep their layout text.
        If strInterimCertNo <> "-" Then
            txtFldInterimCertNo.Text = strInterimCertNo
            txtFldInterimCertNo80.Text = strInterimCertNo
            ' Implicit String-to-Integer conversion, so the certificate number text must be
            ' numeric, e.g. "12" becomes 12; this integer is what GetNSCPayment receives below.
            intInterimCertNo = strInterimCertNo

            'interim certificate date
            Dim strDate As String = m_clsData.GetNSCInterimCertDate(strInterimCertNo, clsCAFgenData.DateType.LongDate)
            ' The date is fetched once and the same string goes to both the Detail field and the
            ' JCT80 group header field.
            txtFldInterimCertDate.Text = strDate
            'set in JCT 80 group footer
            txtFldInterimCertDate80.Text = strDate
        End If

        'nominated subcontractor payment
        If strNSCid <> "" AndAlso strNSCid <> "-" Then
            ' This runs whenever a nominated sub-contractor is chosen. When the certificate number
            ' was "-", intInterimCertNo is still 0 at this point.
            dcmInterimPayment = m_clsData.GetNSCPayment(intInterimCertNo, strNSCid)
            ' Both layouts get the same formatted amount, so the figure matches whichever set of
            ' sections is visible.
            txtFldInterimPayment80.Text = FormatValue(dcmInterimPayment)
            txtFldInterimPayment.Text = FormatValue(dcmInterimPayment)
        End If


    End Sub

    ''' <summary>
    ''' Ticks one checkbox per role that GetDistributionList marks IsSend and rewrites its text as
    ''' "role | count | ". Roles mapping to the same box add their counts: the box text holds the
    ''' running total between the first and second "|". Example: two entries falling to chkOthers
    ''' with HowMany 1 and then 2 give "&lt;STR_REPORT_OTHER&gt; | 1 | " and then, after splitting
    ''' and trimming " 1 ", 1 + 2 = 3, so "&lt;STR_REPORT_OTHER&gt; | 3 | ".
    ''' </summary>
    Private Sub SetDistributionList()

        Dim chkDistributionControl As DataDynamics.ActiveReports.CheckBox
        Dim intLoop As Integer
        Dim stDistribution As sttDistribution()
        Dim intDistributionHowMany As Integer
        Dim strDistributionRole As String

        ' A Nothing result skips the whole loop and leaves every checkbox as the layout set it.
        stDistribution = m_clsData.GetDistributionList()

        If Not stDistribution Is Nothing Then
            ' GetUpperBound(0) covers every element of the one-dimensional array, from index 0
            ' upward.
            For intLoop = 0 To stDistribution.GetUpperBound(0)
                ' Entries with IsSend False neither tick a box nor add to a count.
                If stDistribution(intLoop).IsSend Then

                    'get the checkbox matching the role
                    'set separate boxes for JCT80
                    If m_enuFormType = CAFgenConsts.modPublicValues.FormType.FailToProofJCT80 Then
                        ' Role names are matched case-insensitively because of Option Compare
                        ' Text.
                        Select Case stDistribution(intLoop).Role
                            Case STR_ROLENAME_ISSUER
                                chkDistributionControl = chkFile80
                            Case STR_ROLENAME_CONTRACTOR
                                chkDistributionControl = chkContractor80
                            Case STR_ROLENAME_EMPLOYER
                                chkDistributionControl = chkEmployer80
                            Case STR_ROLENAME_QUANTITY_SURVEYOR
                                chkDistributionControl = chkSurveyor80
                            Case STR_ROLENAME_SUBCONTRACTOR
                                chkDistributionControl = chkSubContractor80
                            ' The JCT80 footer has no "others" box, so unmatched roles map to
                            ' Nothing and the check below skips them.
                            Case Else
                                'discard other role names
                                chkDistributionControl = Nothing
                        End Select
                    Else

                        'JCT45 and 63
                        Select Case stDistribution(intLoop).Role
                            Case STR_ROLENAME_ISSUER
                                chkDistributionControl = chkFile
                            Case STR_ROLENAME_CONTRACTOR
                                chkDistributionControl = chkContractor
                            Case STR_ROLENAME_EMPLOYER
                                chkDistributionControl = chkEmployer
                            Case STR_ROLENAME_SUBCONTRACTOR
                                chkDistributionControl = chkSubContractors
                            Case STR_ROLENAME_QUANTITY_SURVEYOR
                                chkDistributionControl = chkSurveyor
                            ' In the standard layout every role not listed above is counted on the
                            ' single chkOthers box.
                            Case Else
                                chkDistributionControl = chkOthers
                        End Select
                    End If

                    'get the number of forms to send
                    If Not chkDistributionControl Is Nothing Then
                        ' A box that is already ticked is treated as holding an earlier count.
                        ' This also covers a box ticked in the layout itself, whose text then has
                        ' to contain a number after its first "|" for CInt to succeed.
                        If chkDistributionControl.Checked Then
                            ' Split with limit -1 keeps every part, and index 1 is the count
                            ' between the first and second separator; Trim removes the padding
                            ' spaces written on the line that sets the text.
                            intDistributionHowMany = CInt(Trim(Split(chkDistributionControl.Text, "|", -1, CompareMethod.Text)(1))) + stDistribution(intLoop).HowMany
                        Else
                            intDistributionHowMany = stDistribution(intLoop).HowMany
                        End If

                        ' Ticking the box marks it so a later entry for the same box adds to this
                        ' count instead of replacing it.
                        chkDistributionControl.Checked = True
                        strDistributionRole = stDistribution(intLoop).Role

                        ' Issuer and sub-contractor roles are shown under report labels instead of
                        ' their role names; other matched roles keep their own name.
                        If strDistributionRole = STR_ROLENAME_ISSUER Then
                            strDistributionRole = STR_REPORT_FILE
                        ElseIf strDistributionRole = STR_ROLENAME_SUBCONTRACTOR Then
                            strDistributionRole = STR_REPORT_NSC
                        End If

                        ' Checked after the renaming above so that anything counted on chkOthers
                        ' always shows STR_REPORT_OTHER, whatever role it came from.
                        If chkDistributionControl Is chkOthers Then
                            strDistributionRole = STR_REPORT_OTHER
                        End If

                        ' The trailing " | " keeps the same three-part shape that the Split on the
                        ' next matching entry expects.
                        chkDistributionControl.Text = strDistributionRole & " | " & intDistributionHowMany & " | "

                    End If

                End If
            Next
        End If

    End Sub

    'conditional formatting ------------------------------------------
    '-----------------------------------------------------------------
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint

        'address heading height property is determined by levels of indentation
        txtFormHeading.Top = 0.313
        ' Headings and the three reference rows are pinned to fixed positions in the report's
        ' layout units on every print of the header, whatever the designer left them at.
        txtFormHeading3.Top = 0.813

        'address property
        txtJobRef.Top = 1.5
        ' Property labels and their value boxes get the same Top values (1.5, 1.813, 2.125), which
        ' keeps each label level with its value.
        txtCertNo.Top = 1.813
        txtDateIssue.Top = 2.125

        'address value
        txtFldJobRef.Top = 1.5
        txtFldInstructionNo.Top = 1.813
        txtFldIssueDate.Top = 2.125

        'adjust the add boxes
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        ' Each label and its value box share a Top, so only the value boxes' heights move the rows
        ' below them.
        txtFldIssuedByAdd.Top = txtAddress.Top

        ' The chain runs issuer, employer, contractor, works; changing the order of these
        ' assignments would place a block using a Top that has not been updated yet.
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top

        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top

        ' The works block is last, so a taller contractor address pushes only the works rows down.
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top

    End Sub

    'currency stuff for Harmony Release 1
    '====================================
    Private Sub SetCurrency()

        'word "Pounds" Amounts in section headers and only column header
        'this needs to be updated not only here, but also in receipts
        'also form 42,45,48,49 - all truly "international" forms

        txtPoundHeader1.Text = m_clsData.GetCurrency()
        ' Both currency boxes get the same text: the header one is in the JCT80 group header and
        ' the detail one is in the Detail section, so whichever layout is visible shows it.
        txtPoundDetail1.Text = m_clsData.GetCurrency()

    End Sub

    ''' <summary>
    ''' Shows the logo in the picture of the layout being printed and hides the other one. The 1980
    ''' constructor path calls this twice. The second call, with True, undoes the first by hiding
    ''' picBRIROVIO and filling Picture1.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)

        ' Filled by GetIsCustomLogo when a custom logo exists; it stays Nothing otherwise.
        Dim imgBRIROVIO As Image = Nothing
        Dim strLogoPath As String = ""

        If Not blnIs80Contract Then
            ' The custom image comes back through imgBRIROVIO. The logo's file path is not used.
            If m_clsData.GetIsCustomLogo(imgBRIROVIO, strLogoPath) Then
                ' With a custom logo the image is set and stretched, but Visible is not touched in
                ' this branch, so the picture shows only if the layout leaves it visible.
                picBRIROVIO.Image = imgBRIROVIO
                picBRIROVIO.SizeMode = SizeModes.Stretch
            ElseIf Not m_clsData.GetIsBRIROVIOCrestHidden Then
                ' Without a custom logo the picture keeps whatever image the layout gives it and
                ' is shown unless the crest is marked hidden.
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If

            ' Hides the JCT80 logo on every standard-layout call; the JCT80 path turns it back on
            ' in the second call if a logo is wanted.
            Picture1.Visible = False

        Else

            ' Same decision as the standard branch, applied to Picture1. Here Visible is set True
            ' explicitly when a custom image is loaded.
            If m_clsData.GetIsCustomLogo(imgBRIROVIO, strLogoPath) Then
                Picture1.Image = imgBRIROVIO
                Picture1.SizeMode = SizeModes.Stretch
                Picture1.Visible = True
            ElseIf Not m_clsData.GetIsBRIROVIOCrestHidden Then
                ' Without a custom image Picture1 shows the image the layout gives it.
                Picture1.Visible = True
            Else
                Picture1.Visible = False
            End If

            ' picBRIROVIO sits in the PageFooter, which is already hidden for the 1980 layout.
            picBRIROVIO.Visible = False

        End If

    End Sub

End Class
