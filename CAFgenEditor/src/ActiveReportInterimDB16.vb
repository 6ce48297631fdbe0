' Builds a printable interim payment notice as a DataDynamics ActiveReports report, with its
' layout loaded from an embedded .rpx resource. The constructor binds the layout's controls, wraps
' the contract and project store in a clsCAFgenData object, and sets the fixed labels, currency
' symbols, logo and draft marker. When the report runs, the FetchData handler fills in party
' details and computes the payment amounts from that shared data object. The PageHeader
' BeforePrint handler then repositions the header labels and stacks the name and address blocks by
' their heights.
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore

''' <summary>
''' Deriving from ActiveReport supplies LoadLayout, the Sections collection and the FetchData event
''' that the members below rely on.
''' </summary>
Public Class ActiveReportInterimDB16
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' The only data source for the report. It is created in the constructor before SetCurrency,
    ''' SetCustomLogo or FetchData read it, so any new member that uses it must also run after that
    ''' point.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ''' <summary>
    ''' The order of calls matters here. InitializeReport must run first because every control field
    ''' is Nothing until it is bound. m_clsData must exist before SetCurrency and SetCustomLogo,
    ''' because both read from it.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(formType As CAFgenConsts.modPublicValues.FormType, form As InterimCertificateType, contract As ContractType, ps As ProjectStore)
        MyBase.New()

        ' This also assigns the WithEvents section fields, which is what connects the BeforePrint
        ' handler further down.
        Me.InitializeReport()

        ' The False argument is passed through unchanged. Its meaning lies inside clsCAFgenData.
        Me.m_clsData = New clsCAFgenData(contract, ps, False)

        ' The form must be attached before any of the date, issue-state or amount getters below
        ' are called on this object.
        Me.m_clsData.Form = form

        Me.SetCurrency()

        Me.m_enuFormType = formType

        Me.SetCustomLogo(False)

        Dim strFormVersion As String = Me.m_clsData.FormVersion

        Me.txtFinalPaymentHint.Visible = True

        ' The final payment hint is passed the raw string form of the date, while the due date and
        ' issue date below use the long date format.
        Me.txtFinalPaymentHint.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
        Me.txtFldFinalDate.Text = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        ' FetchData sets this text again when the report runs. What lasts from the constructor is
        ' the visibility decision made for drafts at the end.
        Me.txtFldIssueDate.Text = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        Me.txtIssuedBy.Text = "Employer's Agent:"
        Me.txtEmployer.Text = "Employer:"
        Me.txtContractor.Text = "Contractor:"
        Me.txtFormHeading.Text = "Interim Payment Notice"
        Me.txtCertNo.Text = "Notice no:"
        ' The serial label and value are forced visible here, whatever the layout file says.
        Me.txtSerial.Visible = True
        Me.txtFldSerialNo.Visible = True

        Me.txtStageOrPeriodLabel.Visible = True

        ' AndAlso makes sure GetContractConditions is only called when conditions exist. When
        ' there are no conditions, or no periodic flag, the label stays visible with whatever text
        ' the layout gave it.
        If contract.HasContractConditions AndAlso contract.GetContractConditions().HasIsPeriodic Then
            If contract.GetContractConditions().GetIsPeriodic().Value Then
                txtStageOrPeriodLabel.Text = "Alternative B: Periodic Payments."
            Else
                txtStageOrPeriodLabel.Text = "Alternative A: Staged Payments."
            End If
        End If

        Me.txtIssueDate.Text = "Date of issue:"
        ' These switches pick which separator rules print in the detail section. Line10b is shown
        ' in place of Line10, and Line6 is hidden.
        Me.Line6.Visible = False
        Me.txtPrevious.Text = "total amount paid in previous Interim Payments"
        Me.Line10b.Visible = True
        Me.Line10.Visible = False
        Me.txtFinalPaymentHint.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
        Me.SetCustomLogo(False)

        ' For a notice that has not been issued, the DRAFT marker appears and the issue date value
        ' is hidden. Its label txtIssueDate stays visible.
        If Not Me.m_clsData.IsFormIssued Then
            Me.txtDraft.Visible = True
            Me.txtFldIssueDate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' WithEvents is required for the Handles clauses below. Those handlers only take effect once
    ''' InitializeReport assigns these fields from the loaded layout.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderSignature As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterSignature As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing

    ''' <summary>
    ''' The control fields from here on are Nothing until InitializeReport binds them by position
    ''' from the layout's sections.
    ''' </summary>
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtSerial As DataDynamics.ActiveReports.TextBox
    Private txtFldIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFldIssuedByAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldEmployerName As DataDynamics.ActiveReports.TextBox
    Private txtFldEmployerAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
    Private txtFldContractorAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
    Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtFldFinalDate As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' This is only made visible by the constructor, when the form is not yet issued.
    ''' </summary>
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtFinalPaymentHint As DataDynamics.ActiveReports.TextBox
    Private txtGross As DataDynamics.ActiveReports.TextBox
    Private txtLess As DataDynamics.ActiveReports.TextBox
    Private txtRetention As DataDynamics.ActiveReports.TextBox
    Private txtSubtotal As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private Line5 As DataDynamics.ActiveReports.Line
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtLess2 As DataDynamics.ActiveReports.TextBox
    Private txtReimburse As DataDynamics.ActiveReports.TextBox
    Private Line8 As DataDynamics.ActiveReports.Line
    Private Line9 As DataDynamics.ActiveReports.Line
    Private txtSubtotal1 As DataDynamics.ActiveReports.TextBox
    Private txtLess3 As DataDynamics.ActiveReports.TextBox
    Private txtPrevious As DataDynamics.ActiveReports.TextBox
    Private Line10 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail2 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail3 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail4 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail5 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail6 As DataDynamics.ActiveReports.TextBox
    Private Line11 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail7 As DataDynamics.ActiveReports.TextBox
    Private txtNetAmt As DataDynamics.ActiveReports.TextBox
    Private Line13 As DataDynamics.ActiveReports.Line
    Private Line14 As DataDynamics.ActiveReports.Line
    Private txtCertifyAmt4 As DataDynamics.ActiveReports.TextBox
    Private txtVAT As DataDynamics.ActiveReports.TextBox
    Private txtFldGrossValuation As DataDynamics.ActiveReports.TextBox
    Private txtFldRetention As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal As DataDynamics.ActiveReports.TextBox
    Private txtFldReimburse As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal2 As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevious As DataDynamics.ActiveReports.TextBox
    Private txtFldNetAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
    Private Line10b As DataDynamics.ActiveReports.Line
    Private Line12b As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' Its text is only replaced when the contract conditions carry a periodic flag.
    ''' </summary>
    Private txtStageOrPeriodLabel As DataDynamics.ActiveReports.TextBox
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private Line3 As DataDynamics.ActiveReports.Line
    Private Line As DataDynamics.ActiveReports.Line
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private formOfContract As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail8 As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal3 As DataDynamics.ActiveReports.TextBox
    Private Line2 As DataDynamics.ActiveReports.Line
    Private lblPaymentNotices1 As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices2 As DataDynamics.ActiveReports.TextBox
    Private LineNotice As DataDynamics.ActiveReports.Line
    Private txtPoundDetail10 As DataDynamics.ActiveReports.TextBox
    Private txtFldPaymentNotices As DataDynamics.ActiveReports.TextBox
    Private Line41 As DataDynamics.ActiveReports.Line
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line12 As DataDynamics.ActiveReports.Line
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private TextBox10 As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The layout's footer picture. SetCustomLogo either puts a custom image in it or decides
    ''' whether it is shown.
    ''' </summary>
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Binds every field to a control by its index within a named section. The order of controls in
    ''' the .rpx file must therefore match these indexes exactly. A reordered or removed control
    ''' causes a failed cast or an out-of-range error, or silently binds the wrong box if the types
    ''' still match.
    ''' </summary>
    Public Sub InitializeReport()
        ' The layout is read from an embedded resource with this exact name, so renaming the
        ' resource or its namespace breaks loading.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterimDB16.rpx")
        ' The section names must match those in the layout file, or the lookup fails before any
        ' control is bound.
        Me.PageHeader = CType(Me.Sections.Item("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderSignature = CType(Me.Sections.Item("GroupHeaderSignature"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections.Item("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterSignature = CType(Me.Sections.Item("GroupFooterSignature"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections.Item("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.txtFormHeading = CType(Me.PageHeader.Controls.Item(0), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls.Item(1), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls.Item(2), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls.Item(3), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls.Item(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls.Item(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls.Item(6), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls.Item(7), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls.Item(8), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls.Item(9), DataDynamics.ActiveReports.TextBox)
        Me.txtIssueDate = CType(Me.PageHeader.Controls.Item(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalDate = CType(Me.PageHeader.Controls.Item(11), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls.Item(12), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(Me.PageHeader.Controls.Item(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls.Item(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls.Item(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls.Item(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls.Item(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls.Item(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls.Item(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls.Item(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls.Item(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls.Item(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls.Item(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls.Item(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(Me.PageHeader.Controls.Item(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(Me.PageHeader.Controls.Item(26), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls.Item(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(Me.PageHeader.Controls.Item(28), DataDynamics.ActiveReports.TextBox)
        ' Detail controls are numbered from zero again within their own section, and the same
        ' holds for the signature footer and page footer below.
        Me.txtGross = CType(Me.Detail.Controls.Item(0), DataDynamics.ActiveReports.TextBox)
        Me.txtLess = CType(Me.Detail.Controls.Item(1), DataDynamics.ActiveReports.TextBox)
        Me.txtRetention = CType(Me.Detail.Controls.Item(2), DataDynamics.ActiveReports.TextBox)
        Me.txtSubtotal = CType(Me.Detail.Controls.Item(3), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls.Item(4), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = CType(Me.Detail.Controls.Item(5), DataDynamics.ActiveReports.Line)
        Me.Line6 = CType(Me.Detail.Controls.Item(6), DataDynamics.ActiveReports.Line)
        Me.txtLess2 = CType(Me.Detail.Controls.Item(7), DataDynamics.ActiveReports.TextBox)
        Me.txtReimburse = CType(Me.Detail.Controls.Item(8), DataDynamics.ActiveReports.TextBox)
        Me.Line8 = CType(Me.Detail.Controls.Item(9), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(Me.Detail.Controls.Item(10), DataDynamics.ActiveReports.Line)
        Me.txtSubtotal1 = CType(Me.Detail.Controls.Item(11), DataDynamics.ActiveReports.TextBox)
        Me.txtLess3 = CType(Me.Detail.Controls.Item(12), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevious = CType(Me.Detail.Controls.Item(13), DataDynamics.ActiveReports.TextBox)
        Me.Line10 = CType(Me.Detail.Controls.Item(14), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls.Item(15), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls.Item(16), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail4 = CType(Me.Detail.Controls.Item(17), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail5 = CType(Me.Detail.Controls.Item(18), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail6 = CType(Me.Detail.Controls.Item(19), DataDynamics.ActiveReports.TextBox)
        Me.Line11 = CType(Me.Detail.Controls.Item(20), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail7 = CType(Me.Detail.Controls.Item(21), DataDynamics.ActiveReports.TextBox)
        Me.txtNetAmt = CType(Me.Detail.Controls.Item(22), DataDynamics.ActiveReports.TextBox)
        Me.Line13 = CType(Me.Detail.Controls.Item(23), DataDynamics.ActiveReports.Line)
        Me.Line14 = CType(Me.Detail.Controls.Item(24), DataDynamics.ActiveReports.Line)
        Me.txtCertifyAmt4 = CType(Me.Detail.Controls.Item(25), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = CType(Me.Detail.Controls.Item(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldGrossValuation = CType(Me.Detail.Controls.Item(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetention = CType(Me.Detail.Controls.Item(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal = CType(Me.Detail.Controls.Item(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldReimburse = CType(Me.Detail.Controls.Item(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal2 = CType(Me.Detail.Controls.Item(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevious = CType(Me.Detail.Controls.Item(32), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount = CType(Me.Detail.Controls.Item(33), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls.Item(34), DataDynamics.ActiveReports.TextBox)
        Me.Line10b = CType(Me.Detail.Controls.Item(35), DataDynamics.ActiveReports.Line)
        Me.Line12b = CType(Me.Detail.Controls.Item(36), DataDynamics.ActiveReports.Line)
        Me.txtStageOrPeriodLabel = CType(Me.Detail.Controls.Item(37), DataDynamics.ActiveReports.TextBox)
        Me.TextBox = CType(Me.Detail.Controls.Item(38), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.Detail.Controls.Item(39), DataDynamics.ActiveReports.TextBox)
        Me.Line3 = CType(Me.Detail.Controls.Item(40), DataDynamics.ActiveReports.Line)
        Me.Line = CType(Me.Detail.Controls.Item(41), DataDynamics.ActiveReports.Line)
        Me.TextBox2 = CType(Me.Detail.Controls.Item(42), DataDynamics.ActiveReports.TextBox)
        Me.formOfContract = CType(Me.Detail.Controls.Item(43), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.Detail.Controls.Item(44), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail8 = CType(Me.Detail.Controls.Item(45), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal3 = CType(Me.Detail.Controls.Item(46), DataDynamics.ActiveReports.TextBox)
        Me.Line2 = CType(Me.Detail.Controls.Item(47), DataDynamics.ActiveReports.Line)
        Me.lblPaymentNotices1 = CType(Me.Detail.Controls.Item(48), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices2 = CType(Me.Detail.Controls.Item(49), DataDynamics.ActiveReports.TextBox)
        Me.LineNotice = CType(Me.Detail.Controls.Item(50), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail10 = CType(Me.Detail.Controls.Item(51), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPaymentNotices = CType(Me.Detail.Controls.Item(52), DataDynamics.ActiveReports.TextBox)
        ' GroupHeaderSignature is bound above, but none of its controls are taken into fields.
        Me.Line41 = CType(Me.GroupFooterSignature.Controls.Item(0), DataDynamics.ActiveReports.Line)
        Me.txtNotice = CType(Me.GroupFooterSignature.Controls.Item(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.GroupFooterSignature.Controls.Item(2), DataDynamics.ActiveReports.TextBox)
        Me.Line12 = CType(Me.GroupFooterSignature.Controls.Item(3), DataDynamics.ActiveReports.Line)
        Me.txtDateIssue = CType(Me.GroupFooterSignature.Controls.Item(4), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.GroupFooterSignature.Controls.Item(5), DataDynamics.ActiveReports.Line)
        Me.TextBox10 = CType(Me.GroupFooterSignature.Controls.Item(6), DataDynamics.ActiveReports.TextBox)
        Me.TextBox1 = CType(Me.GroupFooterSignature.Controls.Item(7), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls.Item(0), DataDynamics.ActiveReports.Picture)
        Me.txtFooterNote = CType(Me.PageFooter.Controls.Item(1), DataDynamics.ActiveReports.TextBox)
        Me.TextBox3 = CType(Me.PageFooter.Controls.Item(2), DataDynamics.ActiveReports.TextBox)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls.Item(3), DataDynamics.ActiveReports.TextBox)
    End Sub

    ''' <summary>
    ''' Fills in the party details and payment figures as the report fetches its data, using the
    ''' m_clsData object built in the constructor.
    ''' </summary>
    Private Sub ActiveReportInterim_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        'Allocate issued by detail.
        Me.txtFldIssuedBy.Text = Me.m_clsData(False)
        Me.txtFldIssuedByAdd.Text = Me.m_clsData.GetFormAddress(AddressType.IssuedBy, False)

        'Allocate employer/contractor details.
        Me.txtFldEmployerName.Text = Me.m_clsData.EmployerName
        Me.txtFldEmployerAdd.Text = Me.m_clsData.GetFormAddress(AddressType.Employer, False)
        Me.txtFldContractorName.Text = Me.m_clsData.ContractorName
        Me.txtFldContractorAdd.Text = Me.m_clsData.GetFormAddress(AddressType.Contractor, False)
        Me.txtFldWorksName.Text = Me.m_clsData.WorksName
        Me.txtFldWorksAdd.Text = Me.m_clsData.GetFormAddress(AddressType.Works, False)

        Me.txtFldContractDate.Text = Me.m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        Me.txtFldSerialNo.Text = Me.m_clsData.SerialNo
        Me.txtFldJobRef.Text = Me.m_clsData.ContractReference

        ' CInt throws if the instruction number cannot be converted, which stops the fetch. The
        ' same integer is both printed and used to look up earlier certified amounts.
        Dim intInstructionNo As Integer = CInt(Me.m_clsData.InstructionNo)

        Me.txtFldInstructionNo.Text = CStr(intInstructionNo)

        Me.txtFldIssueDate.Text = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        'Allocate form details.
        Dim decGross As Decimal = Me.m_clsData.GrossValuation
        Dim decRetentionAmt As Decimal = Me.m_clsData.RetentionAmount
        Dim decSubTotal1 As Decimal = decGross - decRetentionAmt
        Dim decReimbursement As Decimal = Me.m_clsData.ReimbursementAmount(False)
        ' The reimbursement amount is subtracted here, not added.
        Dim decSubTotal2 As Decimal = decSubTotal1 - decReimbursement
        Dim decPreviousCert As Decimal = Me.m_clsData.GetPreviousCertAmount(intInstructionNo)
        Dim decSubTotal3 As Decimal = decSubTotal2 - decPreviousCert
        Dim decNet As Decimal = decSubTotal3
        ' Payment notices enter only the net figure, not subtotal3, so the printed subtotal3 and
        ' net differ by exactly this amount.
        Dim decPaymentNotices As Decimal = Me.m_clsData.GetPaymentNoticesAmount()

        ' This replaces the value assigned to decNet two lines above. Decimal arithmetic keeps the
        ' pence exact, and the result can be negative when earlier payments exceed the current
        ' subtotal.
        decNet = decSubTotal2 - (decPreviousCert + decPaymentNotices)

        ' Every amount shares FormatValue, so a change to its format affects all nine figures
        ' together.
        Me.txtFldGrossValuation.Text = FormatValue(decGross)
        Me.txtFldRetention.Text = FormatValue(decRetentionAmt)
        Me.txtFldSubTotal.Text = FormatValue(decSubTotal1)
        Me.txtFldReimburse.Text = FormatValue(decReimbursement)
        Me.txtFldSubTotal2.Text = FormatValue(decSubTotal2)
        Me.txtFldPrevious.Text = FormatValue(decPreviousCert)
        Me.txtFldPaymentNotices.Text = FormatValue(decPaymentNotices)
        Me.txtFldSubTotal3.Text = FormatValue(decSubTotal3)
        Me.txtFldNetAmount.Text = FormatValue(decNet)
        ' The words are produced from the final net figure, so they always match txtFldNetAmount.
        Me.txtFldAmountInWords.Text = Me.m_clsData.GetAmountInWords(decNet, False)
    End Sub

    ''' <summary>
    ''' Runs before each page header prints. It pins the reference labels and their values to fixed
    ''' heights, then stacks the four party blocks one under another.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        ' The Top values are layout units, in inches by the ActiveReports default. Each label
        ' shares its Top with its value box below so the pairs line up on one row.
        Me.txtSerial.Top = 1.063!
        Me.txtJobRef.Top = 1.313!
        ' The notice number label sits at the same height as txtFldInstructionNo, so the number
        ' printed as the notice number is the instruction number.
        Me.txtCertNo.Top = 1.563!
        Me.txtIssueDate.Top = 2.063!
        Me.txtFinalDate.Top = 2.313!
        Me.txtFinalPaymentHint.Top = 2.5!

        'Move specific payment information values to match respective labels
        'referred to in the clause.
        Me.txtFldSerialNo.Top = 1.063!
        Me.txtFldJobRef.Top = 1.313!
        Me.txtFldInstructionNo.Top = 1.563!
        Me.txtFldIssueDate.Top = 2.063!
        Me.txtFldFinalDate.Top = 2.313!

        'Move 'Employer's Agent' and address up
        Me.txtAddress.Top = Me.txtFldIssuedBy.Top + Me.txtFldIssuedBy.Height
        Me.txtFldIssuedByAdd.Top = Me.txtAddress.Top

        'Move 'Employer' and address up
        Me.txtEmployer.Top = Me.txtFldIssuedByAdd.Top + Me.txtFldIssuedByAdd.Height
        Me.txtFldEmployerName.Top = Me.txtEmployer.Top
        Me.txtAddressEmp.Top = Me.txtFldEmployerName.Top + Me.txtFldEmployerName.Height
        Me.txtFldEmployerAdd.Top = Me.txtAddressEmp.Top

        'Move 'Contractor' and address up
        Me.txtContractor.Top = Me.txtFldEmployerAdd.Top + Me.txtFldEmployerAdd.Height
        Me.txtFldContractorName.Top = Me.txtContractor.Top
        ' The contractor address goes under the name box, so a taller contractor name box pushes
        ' the address down.
        Me.txtAddressCon.Top = Me.txtFldContractorName.Top + Me.txtFldContractorName.Height
        Me.txtFldContractorAdd.Top = Me.txtAddressCon.Top

        'Move 'Works' and address up
        Me.txtWorks.Top = Me.txtFldContractorAdd.Top + Me.txtFldContractorAdd.Height
        Me.txtFldWorksName.Top = Me.txtWorks.Top
        Me.txtSituated.Top = Me.txtFldWorksName.Top + Me.txtFldWorksName.Height
        Me.txtFldWorksAdd.Top = Me.txtSituated.Top
    End Sub

    ''' <summary>
    ''' Fills the nine currency labels beside the amount columns (details 1 to 8 and 10) from the
    ''' contract's currency, calling GetCurrency once for each label.
    ''' </summary>
    Private Sub SetCurrency()
        Me.txtPoundDetail1.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail2.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail3.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail4.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail5.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail6.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail7.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail8.Text = Me.m_clsData.GetCurrency()
        Me.txtPoundDetail10.Text = Me.m_clsData.GetCurrency()
    End Sub

    ''' <summary>
    ''' The Boolean parameter is not read by this method. Its effect depends only on the data
    ''' object's logo and crest settings.
    ''' </summary>
    Private Sub SetCustomLogo(blnIs80Contract As Boolean)
        Dim imgLogo As Image = Nothing
        Dim strLogoPath As String = ""

        ' When a custom logo exists, the image placed in imgLogo replaces the picture. In that
        ' case the picture's visibility is left as the layout set it.
        If Me.m_clsData.GetIsCustomLogo(imgLogo, strLogoPath) Then
            ' There is a custom logo
            Me.picBRIROVIO.Image = imgLogo
            ' Stretch fills the control's bounds, so an image with a different aspect ratio is
            ' distorted, not letterboxed.
            Me.picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            ' There is no custom logo
            If Not Me.m_clsData.GetIsBRIROVIOCrestHidden Then
                Me.picBRIROVIO.Visible = True
            Else
                Me.picBRIROVIO.Visible = False
            End If
        End If
    End Sub

End Class 'ActiveReportInterimDB16
