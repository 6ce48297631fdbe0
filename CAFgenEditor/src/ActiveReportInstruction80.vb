' Renders one architect's instruction form as an ActiveReports report, using a layout loaded from
' an embedded .rpx resource and data supplied by a clsCAFgenData wrapper. The constructor binds
' the layout's controls to private fields and sets currency, logo, draft labels and the
' distribution list, so InitializeReport has to run before anything else touches those fields. On
' its first call, FetchData loads every header and footer value once. It then hands the engine one
' instruction item per call until MoveToNextItem runs out. DataInitialize adds two unbound fields
' so the footer totals can sum each item's addition and omission as running grand totals. Each
' page footer saves those running totals, the next page header shows them as brought forward, and
' ReportEnd draws the vertical border lines on every finished page.
Option Compare Text

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports CAFgenConsts
Imports SynoNia.frmMain
Imports CAFgenConsts.modPublicValues
Imports CAFgenEditor.modPublicMethods

Public Class ActiveReportInstruction80
    Inherits ActiveReport

    'fields to extend PageFooter
    Dim m_clsData As clsCAFgenData
    ''' <summary>
    ''' One-based cursor over the instruction items. Zero means FetchData has not yet loaded
    ''' anything, which triggers the one-time load. After MoveToNextItem it is one past the current
    ''' item, hence the "- 1" on every item lookup.
    ''' </summary>
    Dim m_intItemIndex As Integer
    ''' <summary>
    ''' Number of items, read on the first FetchData call. MoveToNextItem stops advancing once the
    ''' cursor reaches it.
    ''' </summary>
    Dim m_intItemCount As Integer
    Dim m_objForms() As CaltaDor.ArchitectsInstructionType
    Dim m_objContract As CaltaDor.ContractType
    ''' <summary>
    ''' Header strings are read once and cached here, so each FetchData call can write the same text
    ''' into the header controls without going back to the data object.
    ''' </summary>
    Private m_strIssuedByName As String
    Private m_strIssuedByAdd As String
    Private m_strEmployerName As String
    Private m_strEmployerAdd As String
    Private m_strContractorName As String
    Private m_strContractorAdd As String
    Private m_strWorksName As String
    Private m_strWorksAdd As String
    Private m_strContractDate As String
    Private m_strJobReference As String
    Private m_strInstructionNo As String
    Private m_strDraftNo As String
    Private m_strIssueDate As String
    ''' <summary>
    ''' Amounts for the current item. They are not cleared on the final EOF fetch, so that call
    ''' writes the last item's amounts again.
    ''' </summary>
    Private m_decAddition As Decimal
    Private m_decOmission As Decimal
    ''' <summary>
    ''' Whole-form totals from the data object. Net and adjusted sum are derived from them in the
    ''' first FetchData call.
    ''' </summary>
    Private m_decTotalAdditions As Decimal
    Private m_decTotalOmissions As Decimal
    Private m_decContractSum As Decimal
    Private m_decTotalPreviousInstructions As Decimal
    Private m_decSubTotal As Decimal
    Private m_decNet As Decimal
    Private m_decAdjustedSum As Decimal
    Private m_intOldPage As Integer = 1
    ''' <summary>
    ''' Running totals saved by PageFooter_BeforePrint and shown by PageHeader_BeforePrint on the
    ''' following page as brought-forward amounts.
    ''' </summary>
    Private m_decTotalAdditionsBF As Decimal
    Private m_decTotalOmissionsBF As Decimal
    ''' <summary>
    ''' Copied from the data object in the constructor. It decides whether the totals are bound to
    ''' the summary fields and whether any amounts are written.
    ''' </summary>
    Private m_blnHasCosting As Boolean

    ''' <summary>
    ''' Order matters here. InitializeReport must assign the control fields before SetCurrency,
    ''' SetCustomLogo, SetDistributionList or the draft labels use them. The data object needs its
    ''' Form set before IsFormIssued, HasCosting or the distribution list are read.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(formType As FormType, form As CaltaDor.ArchitectsInstructionType,
                   contract As CaltaDor.ContractType, ps As CAFProjectStore.ProjectStore)

        InitializeReport()

        m_clsData = New clsCAFgenData(contract, ps, False)

        ' Form-specific queries below, and every FetchData call, read this form through m_clsData.
        m_clsData.Form = form

        ' Only this form type overrides the heading; any other type keeps the text stored in the
        ' layout.
        If formType = CAFgenConsts.modPublicValues.FormType.ArchitectsInstruction80 Then
            txtFormHeading.Text = "Architect's Instruction"
        End If

        'Dynamically add currency
        SetCurrency()

        'TFS 785
        If Not m_clsData.IsFormIssued Then
            ' An unissued form shows its creation date under a relabelled caption and displays the
            ' draft marker. FetchData pairs this with GetIssueOrCreationDate and a "-" instruction
            ' number.
            txtIssueDate.Text = "Created date:"
            txtDraft.Visible = True
        End If

        'Dynamically add logo if exists otherwise leave default BRIROVIO logo
        SetCustomLogo()

        'Populate distribution list from issued form
        SetDistributionList()

        'If costing is set to false then remove fields and track for custom fields
        m_blnHasCosting = m_clsData.HasCosting

    End Sub

    ''' <summary>
    ''' Loads the layout from the assembly resource of this name, then binds each private field to a
    ''' control by its position in its section's Controls collection. The indexes must follow the
    ''' control order saved in the .rpx. If the designer reorders controls, a field binds the wrong
    ''' control, or CType throws when the control type differs.
    ''' </summary>
    Public Sub InitializeReport()
        ' Load the layout
        Me.LoadLayout(Me.GetType(), "CAFgenEditor.ActiveReportInstruction80.rpx")

        ' Initialize all the fields
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        ' Sections are looked up by name, so these names must match the section names in the
        ' layout.
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Header controls occupy indexes 0 to 41 in layout order.
        txtFormHeading = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        txtIssuedBy = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        txtAddress = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        txtEmployer = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        txtEmployerAdd = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        txtContractor = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        txtContractorAdd = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        txtWorks = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        txtWorksAdd = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        txtContractDate = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        txtJobRef = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        txtInstructionNo = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        txtIssueDate = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        txtSheet = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        txtOf = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        txtPageX = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        txtPageY = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        txtNote = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Line1 = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.Line)
        LineOuter = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.Line)
        txtOffice = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        txtOmit = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        txtAdd = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        LineInner = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.Line)
        txtFldIssuedBy = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        txtFldIssuedByAdd = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        txtFldEmployerName = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        txtFldEmployerAdd = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        txtFldContractorName = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        txtFldContractorAdd = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        txtFldWorksName = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        txtFldWorksAdd = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        txtFldContractDate = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        txtFldJobRef = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        txtFldInstructionNo = CType(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.TextBox)
        txtFldIssueDate = CType(Me.PageHeader.Controls(35), DataDynamics.ActiveReports.TextBox)
        txtBroughtForward = CType(Me.PageHeader.Controls(36), DataDynamics.ActiveReports.TextBox)
        txtFldOmitBF = CType(Me.PageHeader.Controls(37), DataDynamics.ActiveReports.TextBox)
        txtFldAddBF = CType(Me.PageHeader.Controls(38), DataDynamics.ActiveReports.TextBox)
        txtDraft = CType(Me.PageHeader.Controls(39), DataDynamics.ActiveReports.TextBox)
        txtDraftNo = CType(Me.PageHeader.Controls(40), DataDynamics.ActiveReports.TextBox)
        txtFldDraftNo = CType(Me.PageHeader.Controls(41), DataDynamics.ActiveReports.TextBox)
        ' The Detail section repeats once per fetched item and holds description, omit, add and
        ' item number at indexes 0 to 3.
        txtFldItemDescription = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        txtFldOmit = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        txtFldAdd = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        txtFldItemNumber = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        ' Footer controls occupy indexes 0 to 43; the financial block and the distribution
        ' checkboxes live here.
        txtNotice = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        txtSubtotal = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        txtFooterNote = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        txtBRIROVIO = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        picBRIROVIO = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Picture)
        Line6 = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.Line)
        chkContractor80 = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        chkSurveyor80 = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        chkClerk80 = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        chkEmployer80 = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        chkSubContractors80 = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        chkConsultant80 = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        chkFile80 = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Line9 = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.Line)
        txtDistiCopy = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.TextBox)
        txtDistriOrigin = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.TextBox)
        txtDistri = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.TextBox)
        LineTotalTop = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.Line)
        txtFldAdjustedSum = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.TextBox)
        txtFldNet = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.TextBox)
        txtFldSubTotal = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.TextBox)
        txtFldPrevInstructions = CType(Me.PageFooter.Controls(21), DataDynamics.ActiveReports.TextBox)
        txtFldContractSum = CType(Me.PageFooter.Controls(22), DataDynamics.ActiveReports.TextBox)
        txtFldTotalAdd = CType(Me.PageFooter.Controls(23), DataDynamics.ActiveReports.TextBox)
        txtFldTotalOmit = CType(Me.PageFooter.Controls(24), DataDynamics.ActiveReports.TextBox)
        txtPoundFooter5 = CType(Me.PageFooter.Controls(25), DataDynamics.ActiveReports.TextBox)
        txtTotalText = CType(Me.PageFooter.Controls(26), DataDynamics.ActiveReports.TextBox)
        Line8 = CType(Me.PageFooter.Controls(27), DataDynamics.ActiveReports.Line)
        txtPoundFooter4 = CType(Me.PageFooter.Controls(28), DataDynamics.ActiveReports.TextBox)
        txtThisText = CType(Me.PageFooter.Controls(29), DataDynamics.ActiveReports.TextBox)
        Line7 = CType(Me.PageFooter.Controls(30), DataDynamics.ActiveReports.Line)
        txtPoundFooter3 = CType(Me.PageFooter.Controls(31), DataDynamics.ActiveReports.TextBox)
        txtSubText = CType(Me.PageFooter.Controls(32), DataDynamics.ActiveReports.TextBox)
        txtPoundFooter2 = CType(Me.PageFooter.Controls(33), DataDynamics.ActiveReports.TextBox)
        txtPrevText = CType(Me.PageFooter.Controls(34), DataDynamics.ActiveReports.TextBox)
        txtPoundFooter1 = CType(Me.PageFooter.Controls(35), DataDynamics.ActiveReports.TextBox)
        txtAmtText = CType(Me.PageFooter.Controls(36), DataDynamics.ActiveReports.TextBox)
        Line5 = CType(Me.PageFooter.Controls(37), DataDynamics.ActiveReports.Line)
        Line4 = CType(Me.PageFooter.Controls(38), DataDynamics.ActiveReports.Line)
        txtSigned = CType(Me.PageFooter.Controls(39), DataDynamics.ActiveReports.TextBox)
        LineInnerFooter = CType(Me.PageFooter.Controls(40), DataDynamics.ActiveReports.Line)
        LineOuterFooter = CType(Me.PageFooter.Controls(41), DataDynamics.ActiveReports.Line)
        txtFldPageTotal2 = CType(Me.PageFooter.Controls(42), DataDynamics.ActiveReports.TextBox)
        Label2 = CType(Me.PageFooter.Controls(43), DataDynamics.ActiveReports.Label)
    End Sub
    ''' <summary>
    ''' These are WithEvents, so assigning them in InitializeReport hooks the Format and BeforePrint
    ''' handlers declared below with Handles.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtEmployerAdd As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtContractorAdd As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtWorksAdd As DataDynamics.ActiveReports.TextBox
    Private txtContractDate As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtSheet As DataDynamics.ActiveReports.TextBox
    Private txtOf As DataDynamics.ActiveReports.TextBox
    Private txtPageX As DataDynamics.ActiveReports.TextBox
    Private txtPageY As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private LineOuter As DataDynamics.ActiveReports.Line
    Private txtOffice As DataDynamics.ActiveReports.TextBox
    Private txtOmit As DataDynamics.ActiveReports.TextBox
    Private txtAdd As DataDynamics.ActiveReports.TextBox
    Private LineInner As DataDynamics.ActiveReports.Line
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
    Private txtBroughtForward As DataDynamics.ActiveReports.TextBox
    Private txtFldOmitBF As DataDynamics.ActiveReports.TextBox
    Private txtFldAddBF As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtDraftNo As DataDynamics.ActiveReports.TextBox
    Private txtFldDraftNo As DataDynamics.ActiveReports.TextBox
    Private txtFldItemDescription As DataDynamics.ActiveReports.TextBox
    Private txtFldOmit As DataDynamics.ActiveReports.TextBox
    Private txtFldAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldItemNumber As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSubtotal As DataDynamics.ActiveReports.TextBox
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private Line6 As DataDynamics.ActiveReports.Line
    Private chkContractor80 As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor80 As DataDynamics.ActiveReports.CheckBox
    Private chkClerk80 As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer80 As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractors80 As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant80 As DataDynamics.ActiveReports.CheckBox
    Private chkFile80 As DataDynamics.ActiveReports.CheckBox
    Private Line9 As DataDynamics.ActiveReports.Line
    Private txtDistiCopy As DataDynamics.ActiveReports.TextBox
    Private txtDistriOrigin As DataDynamics.ActiveReports.TextBox
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private LineTotalTop As DataDynamics.ActiveReports.Line
    Private txtFldAdjustedSum As DataDynamics.ActiveReports.TextBox
    Private txtFldNet As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevInstructions As DataDynamics.ActiveReports.TextBox
    Private txtFldContractSum As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalOmit As DataDynamics.ActiveReports.TextBox
    Private txtPoundFooter5 As DataDynamics.ActiveReports.TextBox
    Private txtTotalText As DataDynamics.ActiveReports.TextBox
    Private Line8 As DataDynamics.ActiveReports.Line
    Private txtPoundFooter4 As DataDynamics.ActiveReports.TextBox
    Private txtThisText As DataDynamics.ActiveReports.TextBox
    Private Line7 As DataDynamics.ActiveReports.Line
    Private txtPoundFooter3 As DataDynamics.ActiveReports.TextBox
    Private txtSubText As DataDynamics.ActiveReports.TextBox
    Private txtPoundFooter2 As DataDynamics.ActiveReports.TextBox
    Private txtPrevText As DataDynamics.ActiveReports.TextBox
    Private txtPoundFooter1 As DataDynamics.ActiveReports.TextBox
    Private txtAmtText As DataDynamics.ActiveReports.TextBox
    Private Line5 As DataDynamics.ActiveReports.Line
    Private Line4 As DataDynamics.ActiveReports.Line
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private LineInnerFooter As DataDynamics.ActiveReports.Line
    Private LineOuterFooter As DataDynamics.ActiveReports.Line
    Private txtFldPageTotal2 As DataDynamics.ActiveReports.TextBox
    Private Label2 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Adds unbound fields before any data is fetched, because the report has no data source to
    ''' supply them. With costing on, both footer totals are bound to these fields as running grand
    ''' totals. Example: items adding 100 and 50 on page 1 and 30 on page 2 give a footer addition
    ''' total of 150 on page 1 and 180 on page 2.
    ''' </summary>
    Private Sub ActiveReportInstruction80_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
        'ActiveReportDialogue.Fields is empty so add missing table fields for sorting summed totals mapping
        Me.Fields.Add("ItemAddition")
        Me.Fields.Add("ItemOmission")

        ' Without costing the totals keep no DataField and are never summed, so the
        ' brought-forward values are never used.
        If m_blnHasCosting Then
            txtFldTotalAdd.DataField = "ItemAddition"
            txtFldTotalAdd.SummaryRunning = SummaryRunning.All
            txtFldTotalAdd.SummaryType = SummaryType.GrandTotal

            txtFldTotalOmit.DataField = "ItemOmission"
            txtFldTotalOmit.SummaryRunning = SummaryRunning.All
            txtFldTotalOmit.SummaryType = SummaryType.GrandTotal
        End If

    End Sub
    ''' <summary>
    ''' The engine calls this once per record until EOF is set. Each call advances the cursor, reads
    ''' the item at cursor minus one, and rewrites header, detail and footer controls from the
    ''' cached values.
    ''' </summary>
    Private Sub ActiveReportInstruction80_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        'changes EOF True when last page is done in ads.net
        Dim strItemNumberField As String = ""
        ' These stay empty on the EOF call, so no item number or description is written for it.
        Dim strItemDescriptionField As String = ""

        ' The load runs once, because MoveToNextItem below moves the cursor off zero on the first
        ' call. With zero items the cursor stays at zero, and this same call sets EOF.
        If m_intItemIndex = 0 Then

            m_intItemCount = m_clsData.GetAIItemCount

            'Set header values
            m_strIssuedByName = m_clsData.IssuedByName(False)
            m_strIssuedByAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            m_strEmployerName = m_clsData.EmployerName
            m_strEmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            m_strContractorName = m_clsData.ContractorName
            m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            m_strWorksName = m_clsData.WorksName
            m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            m_strContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            m_strJobReference = m_clsData.ContractReference

            'TFS 1125
            If Not m_clsData.IsFormIssued Then
                ' An unissued form has no instruction number yet, so the header shows a dash.
                m_strInstructionNo = "-"
            Else
                m_strInstructionNo = m_clsData.InstructionNo
            End If

            m_strDraftNo = m_clsData.DraftNo
            ' Returns the issue date for issued forms or the creation date otherwise, matching the
            ' caption set in the constructor.
            m_strIssueDate = m_clsData.GetIssueOrCreationDate(CAFgenEditor.clsCAFgenData.DateType.LongDate)

            'set footer value
            m_decContractSum = m_clsData.ContractSum()
            m_decTotalPreviousInstructions = m_clsData.GetAITotalPreviousValue(Nothing)
            m_decTotalAdditions = m_clsData.GetTotalAdditionsInForm
            m_decTotalOmissions = m_clsData.GetTotalOmissionsInForm
            ' Worked example: contract sum 100000, previous instructions 5000, additions 2000 and
            ' omissions 500 give a subtotal of 105000, a net of 1500 and an adjusted sum of
            ' 106500.
            m_decSubTotal = m_decContractSum + m_decTotalPreviousInstructions
            m_decNet = m_decTotalAdditions - m_decTotalOmissions
            m_decAdjustedSum = m_decContractSum + m_decTotalPreviousInstructions + m_decNet

        End If

        'change EOF to True when data reader is out of data
        eArgs.EOF = (Not MoveToNextItem())

        ' MoveToNextItem has already advanced the cursor, so the current item sits at cursor minus
        ' one. With three items, calls one to three read items 0 to 2 and the fourth call sets
        ' EOF.
        If Not eArgs.EOF Then
            'set detail values
            strItemNumberField = m_clsData.AIItemNumber(m_intItemIndex - 1)
            strItemDescriptionField = m_clsData.AIItemDescription(m_intItemIndex - 1)
            m_decAddition = m_clsData.GetAIAdditionItem(m_intItemIndex - 1)
            m_decOmission = m_clsData.GetAIOmissionItem(m_intItemIndex - 1)

        End If

        'set header value
        txtFldIssuedBy.Text = m_strIssuedByName
        ' Header values are written on every fetch, the EOF call included, so each page header
        ' shows the same cached text.
        txtFldIssuedByAdd.Text = m_strIssuedByAdd
        txtFldEmployerName.Text = m_strEmployerName
        txtFldEmployerAdd.Text = m_strEmployerAdd
        txtFldContractorName.Text = m_strContractorName
        txtFldContractorAdd.Text = m_strContractorAdd
        txtFldWorksName.Text = m_strWorksName
        txtFldWorksAdd.Text = m_strWorksAdd
        txtFldContractDate.Text = m_strContractDate
        txtFldJobRef.Text = m_strJobReference
        txtFldInstructionNo.Text = m_strInstructionNo
        txtFldDraftNo.Text = m_strDraftNo
        txtFldIssueDate.Text = m_strIssueDate

        'set detail value
        txtFldItemNumber.Text = strItemNumberField
        txtFldItemDescription.Text = strItemDescriptionField

        ' Amounts are written only with costing. Without it, the add and omit columns and the
        ' footer figures keep their layout values.
        If m_blnHasCosting Then
            txtFldAdd.Value = m_decAddition
            txtFldOmit.Value = m_decOmission

            ' These unbound field values feed the running GrandTotal summaries configured in
            ' DataInitialize.
            Fields("ItemAddition").Value = m_decAddition
            Fields("ItemOmission").Value = m_decOmission

            'set footer value
            txtFldContractSum.Value = m_decContractSum
            ' Footer figures are the same for every record; they are simply reapplied on each
            ' fetch.
            txtFldPrevInstructions.Value = m_decTotalPreviousInstructions
            txtFldSubTotal.Value = m_decSubTotal
            txtFldNet.Value = m_decNet
            txtFldAdjustedSum.Value = m_decAdjustedSum
        End If

    End Sub
    ''' <summary>
    ''' Returns False and leaves the cursor unchanged once it equals the item count; otherwise it
    ''' increments the cursor. The cursor therefore never passes the count.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean
        If m_intItemIndex >= m_intItemCount Then
            Return False
        Else
            m_intItemIndex += 1
            Return True
        End If
    End Function

    ''' <summary>
    ''' Runs after every page exists and draws two vertical border lines on each page. They run from
    ''' just below the header to just above the footer, at the X positions of the header's outer and
    ''' inner lines.
    ''' </summary>
    Private Sub ActiveReportInstruction80_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

        Dim sngX1 As Single
        Dim sngX2 As Single
        Dim sngY1 As Single
        Dim sngY2 As Single
        Dim intCount As Integer

        With Me.Document.Pages
            For intCount = 0 To .Count - 1

                ' Sets the page colour used by the DrawLine calls below, so the border lines come
                ' out black.
                .Item(intCount).ForeColor = Color.Black

                ' Layout X values are measured inside the margins, so the page's left margin is
                ' added. Example: LineOuter.X1 of 0.5 with a left margin of 1 draws at 1.5.
                sngX1 = LineOuter.X1 + .Item(intCount).Margins.Left
                sngX2 = LineInner.X1 + .Item(intCount).Margins.Left
                ' Top of the body area is the header height plus the top margin.
                sngY1 = PageHeader.Height + .Item(intCount).Margins.Top
                ' Bottom of the body area. Example: a page height of 11 with a footer of 3 and a
                ' bottom margin of 0.5 gives 7.5.
                sngY2 = .Item(intCount).Height - (PageFooter.Height + .Item(intCount).Margins.Bottom)

                'paint outer left corner border vertical Line
                .Item(intCount).DrawLine(sngX1, sngY1, sngX1, sngY2)

                'paint inner left corner border vertical Line
                .Item(intCount).DrawLine(sngX2, sngY1, sngX2, sngY2)

            Next
        End With

    End Sub
    ''' <summary>
    ''' From page 2 onward the header becomes a continuation header. It shows the brought-forward
    ''' row and hides the employer, works, contractor and contract date blocks. Nothing resets these
    ''' changes, so they stay in effect for every later page once page 2 has been formatted.
    ''' </summary>
    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.Format

        If Me.PageNumber > 1 Then
            txtFldAddBF.Visible = True
            txtFldOmitBF.Visible = True
            txtBroughtForward.Visible = True

            'Set First page fields to false
            txtFormHeading.Text = "Instruction continuation"
            txtEmployer.Visible = False
            txtFldEmployerName.Visible = False
            txtEmployerAdd.Visible = False
            txtFldEmployerAdd.Visible = False
            txtWorks.Visible = False
            txtFldWorksName.Visible = False
            txtWorksAdd.Visible = False
            txtFldWorksAdd.Visible = False
            txtContractor.Visible = False
            txtFldContractorName.Visible = False
            txtContractorAdd.Visible = False
            txtFldContractorAdd.Visible = False
            txtContractDate.Visible = False
            txtFldContractDate.Visible = False
            ' This header event also replaces the footer note text for continuation pages.
            txtFooterNote.Text = "F820     for JCT 80/IFC 84/MW 80"

        End If

    End Sub
    ''' <summary>
    ''' The footer prints before the next page's header, so the running totals saved here become
    ''' that page's brought-forward values. The financial block is made visible only when txtPageX
    ''' and txtFldPageTotal2 show the same text and g_blnShowFinancial is set.
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint

        'TFS1035 if page x of y and custom fields forms ensure totals and costings are only displayed on last page
        m_decTotalOmissionsBF = CType(txtFldTotalOmit.Value, Decimal)
        ' CType turns a Nothing value into 0, so an unsummed total saves zero.
        m_decTotalAdditionsBF = CType(txtFldTotalAdd.Value, Decimal)

        If txtPageX.Text = txtFldPageTotal2.Text AndAlso g_blnShowFinancial Then
            ' Nothing here hides these controls again, so they keep whatever visibility the layout
            ' gives them on pages where the condition is false.
            txtAmtText.Visible = True
            txtPoundFooter1.Visible = True
            txtFldContractSum.Visible = True
            txtPrevText.Visible = True
            txtPoundFooter2.Visible = True
            txtFldPrevInstructions.Visible = True
            txtSubText.Visible = True
            txtPoundFooter3.Visible = True
            txtFldSubTotal.Visible = True
            txtThisText.Visible = True
            txtPoundFooter4.Visible = True
            txtFldNet.Visible = True
            txtTotalText.Visible = True
            txtPoundFooter5.Visible = True
            txtFldAdjustedSum.Visible = True
            Line7.Visible = True
            Line8.Visible = True
            Line9.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Writes the previous page's running totals into the brought-forward row. Page 1 has nothing
    ''' brought forward, so it is skipped. The caption and value positions are then reset before the
    ''' page prints.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint

        If m_blnHasCosting Then
            If Me.PageNumber > 1 Then
                txtFldAddBF.Value = m_decTotalAdditionsBF
                txtFldOmitBF.Value = m_decTotalOmissionsBF
            End If
        End If

        'reset x and y positions to the top
        txtJobRef.Top = 1.063
        txtInstructionNo.Top = 1.313
        txtDraftNo.Top = 1.563
        txtIssueDate.Top = 1.813
        txtSheet.Top = 2.063

        ' Each value sits at the same Top as its caption, at 0.25 spacing from 1.063 to 2.063. The
        ' sheet number, "of" and total pages share the last row.
        txtFldJobRef.Top = 1.063
        txtFldInstructionNo.Top = 1.313
        txtFldDraftNo.Top = 1.563
        txtFldIssueDate.Top = 1.813
        txtPageX.Top = 2.063
        txtOf.Top = 2.063
        txtPageY.Top = 2.063

    End Sub
    ''' <summary>
    ''' Ticks a footer checkbox for each distribution entry marked as sent and writes the role and
    ''' copy count into its text. A null list leaves every checkbox as laid out. Roles with no
    ''' matching checkbox are skipped.
    ''' </summary>
    Private Sub SetDistributionList()

        Dim intCount As Integer
        Dim objChk As DataDynamics.ActiveReports.CheckBox
        Dim arrDistribution() As sttDistribution

        arrDistribution = m_clsData.GetDistributionList()

        If arrDistribution Is Nothing Then Exit Sub

        ' An empty array has an upper bound of -1, so the loop body does not run.
        For intCount = 0 To arrDistribution.GetUpperBound(0) Step 1

            ' Entries not marked as sent leave their checkbox untouched.
            If arrDistribution(intCount).IsSend Then
                Select Case arrDistribution(intCount).Role

                    Case STR_ROLENAME_ISSUER
                        objChk = chkFile80

                    Case STR_ROLENAME_CONTRACTOR
                        objChk = chkContractor80

                    Case STR_ROLENAME_EMPLOYER
                        objChk = chkEmployer80

                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        objChk = chkSurveyor80

                    Case STR_ROLENAME_CLERKOFWORKS
                        objChk = chkClerk80

                    Case STR_ROLENAME_SUBCONTRACTOR
                        objChk = chkSubContractors80

                    Case STR_ROLENAME_MECONSULTANT
                        objChk = chkConsultant80

                    Case Else
                        objChk = Nothing
                End Select

                ' Only the listed role constants have a checkbox; any other role reaches Case Else
                ' and is skipped here.
                If objChk Is Nothing Then Continue For 'no mapping GP Role to addin control

                Dim intAdd As Integer
                ' A checkbox already ticked by an earlier entry for the same role holds "role |
                ' count | ". The count is parsed from the second segment and added to. Example:
                ' text "… | 2 | " plus HowMany 3 gives 5.
                If objChk.Checked = True Then
                    'This should show with copies of same role added together
                    intAdd = CInt(Trim(Split(objChk.Text, "|")(1))) + arrDistribution(intCount).HowMany
                Else
                    intAdd = arrDistribution(intCount).HowMany
                End If

                ' Ticking here marks the role as seen, so a later entry for the same role takes
                ' the summing branch above.
                objChk.Checked = True

                Dim strRole As String = arrDistribution(intCount).Role

                ' Issuer and subcontractor entries are labelled with report-specific captions;
                ' other roles keep their role name.
                Select Case strRole
                    Case STR_ROLENAME_ISSUER
                        strRole = STR_REPORT_FILE

                    Case STR_ROLENAME_SUBCONTRACTOR
                        strRole = STR_REPORT_NSC
                End Select

                ' The count must stay in the second "|" segment, because the summing branch above
                ' parses it from there.
                objChk.Text = strRole & " | " & intAdd & " | "

            End If 'is Send

        Next

    End Sub
    ''' <summary>
    ''' Every currency label takes the symbol from the data object, and the add and omit column
    ''' headings get it as a prefix.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundFooter1.Text = m_clsData.GetCurrency()
        txtPoundFooter2.Text = m_clsData.GetCurrency()
        txtPoundFooter3.Text = m_clsData.GetCurrency()
        txtPoundFooter4.Text = m_clsData.GetCurrency()
        txtPoundFooter5.Text = m_clsData.GetCurrency()
        txtAdd.Text = m_clsData.GetCurrency() & " add"
        txtOmit.Text = m_clsData.GetCurrency() & " omit"
    End Sub
    ''' <summary>
    ''' When GetIsCustomLogo returns True, the footer picture shows imgLogo. Otherwise the picture
    ''' keeps its layout image, and its visibility follows GetIsBRIROVIOCrestHidden.
    ''' </summary>
    Private Sub SetCustomLogo()
        '  Get the logo image and position it on the Report Header section
        Dim imgLogo As System.Drawing.Image = Nothing
        Dim strLogoPath As String = ""

        'Check if logo for the form can be obtained from the form
        If m_clsData.GetIsCustomLogo(imgLogo, strLogoPath) Then

            picBRIROVIO.Image = imgLogo
            ' Stretch scales the image to the picture control's bounds whatever its own size.
            picBRIROVIO.SizeMode = SizeModes.Stretch

        Else
            If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                'ensure BRIROVIO logo displays
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If
        End If

    End Sub
End Class
