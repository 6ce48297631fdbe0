' Builds a printable interim certificate as a DataDynamics ActiveReports report whose layout is
' loaded from an embedded .rpx resource. The constructor loads that layout and binds each section
' and control to a field. It then wraps the contract, project store and certificate in a
' clsCAFgenData object and sets labels, currency symbols, the logo and which footer and rows show,
' based on VAT, the form type and the form version. When the report runs, FetchData fills the
' value boxes from that same data object and works out the net amount and VAT figures, and the
' page header's BeforePrint handler fixes the header's vertical layout. Option Compare Text makes
' the = string tests below compare as text rather than as binary values.
Option Compare Text

Imports CAFgenConsts
Imports CaltaDor
Imports CAFProjectStore
Imports DataDynamics.ActiveReports

''' <summary>
''' Inherits ActiveReport, so the FetchData and section events handled below are raised by the
''' report engine while it runs the report.
''' </summary>
Public Class ActiveReportProgress11
    Inherits ActiveReport

    Dim m_enuFormType As CAFgenConsts.modPublicValues.FormType
    ''' <summary>
    ''' Section fields are WithEvents so that the Handles clause on PageHeader_BeforePrint is hooked
    ''' up when InitializeReport assigns them; they stay Nothing until then.
    ''' </summary>
    Private WithEvents PageHeader As PageHeader = Nothing
    Private WithEvents GroupHeaderVAT As GroupHeader = Nothing
    Private WithEvents GroupHeaderSignature As GroupHeader = Nothing
    Private WithEvents Detail As Detail = Nothing
    Private WithEvents GroupFooterSignature As GroupFooter = Nothing
    Private WithEvents GroupFooterVAT As GroupFooter = Nothing
    Private WithEvents PageFooter As PageFooter = Nothing
    ''' <summary>
    ''' Control fields have no events and are Nothing until InitializeReport fills them from each
    ''' section's Controls collection.
    ''' </summary>
    Private txtIssueDate As TextBox
    Private txtCertNo As TextBox
    Private txtJobRef As TextBox
    Private txtSituated As TextBox
    Private txtWorks As TextBox
    Private txtAddressCon As TextBox
    Private txtContractor As TextBox
    Private txtAddressEmp As TextBox
    Private txtEmployer As TextBox
    Private txtAddress As TextBox
    Private txtIssuedBy As TextBox
    Private txtFormHeading2 As TextBox
    Private txtFormHeading As TextBox
    Private txtDateContract As TextBox
    Private txtSerial As TextBox
    Private txtDateDue As TextBox
    Private txtFldIssuedBy As TextBox
    Private txtFldIssuedByAdd As TextBox
    Private txtFldEmployerName As TextBox
    Private txtFldEmployerAdd As TextBox
    Private txtFldContractorName As TextBox
    Private txtFldContractorAdd As TextBox
    Private txtFldWorksName As TextBox
    Private txtFldWorksAdd As TextBox
    Private txtFldContractDate As TextBox
    Private txtFldJobRef As TextBox
    Private txtFldInstructionNo As TextBox
    Private txtFldIssueDate As TextBox
    Private txtFldSerialNo As TextBox
    Private txtFldDueDate As TextBox
    Private txtDraft As TextBox
    Private txtDateFinal As TextBox
    Private txtFldFinalDate As TextBox
    Private txtValuationDate As TextBox
    Private txtFLDValuationDate As TextBox
    Private txtFinalPaymentHint As TextBox
    Private txtNote1 As TextBox
    Private txtNote2 As TextBox
    Private txtNote4 As TextBox
    Private txtNote5 As TextBox
    Private Line1 As Line
    Private txtPoundDetail1 As TextBox
    Private Line2 As Line
    Private Line3 As Line
    Private txtPoundDetail2 As TextBox
    Private txtPoundDetail3 As TextBox
    Private Line4 As Line
    Private txtNote8 As TextBox
    Private txtNote9 As TextBox
    Private Line5 As Line
    Private Line6 As Line
    Private Line7 As Line
    Private txtPoundDetail4 As TextBox
    Private txtNote10 As TextBox
    Private Line8 As Line
    Private txtVAT As TextBox
    Private TextBox3 As TextBox
    Private TextBox4 As TextBox
    Private TextBox6 As TextBox
    Private TextBox7 As TextBox
    Private txtFldAmountInWords As TextBox
    Private Line27 As Line
    Private txtFldGrossValuation As TextBox
    Private txtFldAmountPayable As TextBox
    Private txtFldRetentionRate As TextBox
    Private txtFldPreviousAmount As TextBox
    Private txtFldNetAmount As TextBox
    Private txtVAT2 As TextBox
    Private lblPaymentNotices2 As TextBox
    Private lblPaymentNotices1 As TextBox
    Private txtPoundDetail5 As TextBox
    Private txtFldPaymentNotices As TextBox
    Private LineNotice As Line
    Private TextBox14 As TextBox
    Private TextBox15 As TextBox
    Private Line30 As Line
    Private Line31 As Line
    Private txtNotice As TextBox
    Private txtSigned As TextBox
    Private Line18 As Line
    Private Line19 As Line
    Private txtFldVATPercent2 As TextBox
    Private txtFooterNote3 As TextBox
    Private txtFooterNote2 As TextBox
    Private Line22 As Line
    Private Line24 As Line
    Private txtPoundFooter1 As TextBox
    Private txtPoundFooter2 As TextBox
    Private Line23 As Line
    Private Line25 As Line
    Private Line26 As Line
    Private txtFooterNote1 As TextBox
    Private Line20 As Line
    Private txtPercent As TextBox
    Private txtFldVATPercent As TextBox
    Private Line21 As Line
    Private txtFldVATAmount As TextBox
    Private txtFldVATPlusNet As TextBox
    Private txtFooterNote As TextBox
    Private txtFooterNote4 As TextBox
    Private picBRIROVIO As Picture
    Private txtBRIROVIO As TextBox
    ''' <summary>
    ''' Source of every value, label and visibility decision; created in the constructor before any
    ''' helper runs and read again in FetchData.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer


    <CLSCompliant(False)>
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As InterimCertificateType, ByVal contract As ContractType, ByVal ps As ProjectStore)

        MyBase.New()

        ' Must come first: every control and section field used below is Nothing until this binds
        ' it.
        InitializeReport()

        ' Every later step reads from m_clsData, so it is created before the logo, currency and
        ' footer decisions.
        Me.m_clsData = New clsCAFgenData(contract, ps, False)

        ' The certificate is attached before any of the queries below run against this object.
        Me.m_clsData.Form = form

        ' Draft marking is only ever switched on here; for an issued form the box keeps the
        ' visibility set in the layout.
        If Not Me.m_clsData.IsFormIssued Then
            Me.txtDraft.Visible = True
        End If

        Me.SetCustomLogo()

        Me.SetCurrency()

        ' Exactly one of the two footers is made visible here. With VAT it is the footer holding
        ' the VAT percentage, VAT amount and VAT-plus-net boxes; without VAT it is the
        ' signature-only footer.
        If Me.m_clsData.IsVATApplied(False) = True Then
            Me.GroupFooterSignature.Visible = False
            Me.GroupFooterVAT.Visible = True
        Else
            Me.GroupFooterSignature.Visible = True
            Me.GroupFooterVAT.Visible = False
        End If

        m_enuFormType = formType

        ' The form-type blocks run after the VAT choice, so for the listed types they hide the VAT
        ' footer even when VAT applies and make txtVAT2 in the detail band visible. The signature
        ' footer keeps the visibility set above. A type outside all four pairs keeps the VAT-based
        ' choice unchanged.
        If (formType = FormType.InterimMW05 OrElse formType = FormType.InterimMW11) Then
            Me.txtDateContract.Text = "Agreement Dated:"
            Me.txtFooterNote.Text = "          for MW   "
            Me.txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2006")
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        ElseIf (formType = FormType.InterimMWD05 OrElse formType = FormType.InterimMWD11) Then
            Me.txtDateContract.Text = "Agreement Dated:"
            Me.txtFooterNote.Text = "          for MWD   "
            Me.txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2011")
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        End If

        ' A separate If chain from the one above, checked on every construction; its two branches
        ' set the same fields and differ only in the footer note text.
        If (formType = FormType.InterimMWSCOT05 OrElse formType = FormType.InterimMWSCOT11) Then
            Me.txtDateContract.Text = "Agreement Dated:"
            Me.txtFooterNote.Text = "          for MW/SCOT   "
            Me.txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2011")
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        ElseIf (formType = FormType.InterimMWDSCOT05 OrElse formType = FormType.InterimMWDSCOT11) Then
            Me.txtDateContract.Text = "Agreement Dated:"
            Me.txtFooterNote.Text = "          for MWD/SCOT   "
            Me.txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2011")
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        End If

        ' Runs last, so when FormVersion matches this literal its contract-date label replaces the
        ' one set by the form-type blocks. The heading becomes a single line (txtFormHeading2
        ' emptied), the valuation, due-date and payment-notice rows are shown, and the final-date
        ' row is hidden while the final-payment hint shows. For any other version string none of
        ' these controls are touched, and the layout's defaults stand.
        If Me.m_clsData.FormVersion = "2011" Then
            Me.txtFormHeading.Text = "Interim Certificate"
            Me.txtFormHeading2.Text = ""

            Me.txtValuationDate.Visible = True

            Me.txtDateDue.Visible = True
            Me.txtFLDValuationDate.Visible = True

            Me.txtFldDueDate.Visible = True
            Me.txtFinalPaymentHint.Visible = True

            Me.txtDateFinal.Visible = False
            Me.txtFldFinalDate.Visible = False

            Me.txtFldPaymentNotices.Visible = True
            Me.lblPaymentNotices1.Visible = True
            Me.lblPaymentNotices2.Visible = True
            Me.LineNotice.Visible = True

            Me.txtPoundDetail5.Visible = True

            ' Uses the RawString date type, unlike the LongDate type used for the header dates in
            ' FetchData.
            Me.txtFinalPaymentHint.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            Me.txtDateContract.Text = "Contract Dated:"


        End If

    End Sub

    ''' <summary>
    ''' Loads the layout from the embedded resource, then takes sections by name and controls by
    ''' their index in each section's Controls collection. The indices must follow the control order
    ''' in the .rpx. Adding, removing or reordering a control there shifts every later index. The
    ''' CType cast then throws InvalidCastException when the type at that position differs, or binds
    ''' the wrong box without error when it does not. No controls are read from the two group
    ''' headers.
    ''' </summary>
    Public Sub InitializeReport()
        ' The resource name must match the embedded .rpx exactly; Me.GetType supplies the assembly
        ' that LoadLayout searches.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportProgress11.rpx")
        ' Assigning a WithEvents field hooks up any Handles clause for it, so
        ' PageHeader_BeforePrint starts receiving events from this point.
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderVAT = CType(Me.Sections("GroupHeaderVAT"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeaderSignature = CType(Me.Sections("GroupHeaderSignature"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterSignature = CType(Me.Sections("GroupFooterSignature"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooterVAT = CType(Me.Sections("GroupFooterVAT"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

        ' Page header indices 0 to 35 cover label and value boxes alike, all of them TextBox
        ' controls.
        Me.txtIssueDate = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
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
        Me.txtFormHeading = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtDateDue = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldDueDate = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtDateFinal = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtValuationDate = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtFLDValuationDate = CType(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(Me.PageHeader.Controls(35), DataDynamics.ActiveReports.TextBox)
        ' Detail band indices 0 to 36 mix TextBox and Line controls, so each cast must match the
        ' control type found at that position.
        Me.txtNote1 = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtNote5 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line2 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line3 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line4 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.txtNote8 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtNote9 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Line)
        Me.Line6 = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.Line)
        Me.Line7 = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail4 = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtNote10 = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line8 = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.Line)
        Me.txtVAT = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.TextBox3 = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.Detail.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.TextBox6 = CType(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.TextBox7 = CType(Me.Detail.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(25), DataDynamics.ActiveReports.Line)
        Me.txtFldGrossValuation = CType(Me.Detail.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountPayable = CType(Me.Detail.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetentionRate = CType(Me.Detail.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPreviousAmount = CType(Me.Detail.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount = CType(Me.Detail.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT2 = CType(Me.Detail.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices2 = CType(Me.Detail.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices1 = CType(Me.Detail.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail5 = CType(Me.Detail.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPaymentNotices = CType(Me.Detail.Controls(35), DataDynamics.ActiveReports.TextBox)
        Me.LineNotice = CType(Me.Detail.Controls(36), DataDynamics.ActiveReports.Line)
        ' GroupFooterSignature holds four controls (0 to 3), and GroupFooterVAT holds twenty-one
        ' (0 to 20); the VAT figures written in FetchData sit in the latter.
        Me.TextBox14 = CType(Me.GroupFooterSignature.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox15 = CType(Me.GroupFooterSignature.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line30 = CType(Me.GroupFooterSignature.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line31 = CType(Me.GroupFooterSignature.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtNotice = CType(Me.GroupFooterVAT.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.GroupFooterVAT.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line18 = CType(Me.GroupFooterVAT.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line19 = CType(Me.GroupFooterVAT.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtFldVATPercent2 = CType(Me.GroupFooterVAT.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote3 = CType(Me.GroupFooterVAT.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote2 = CType(Me.GroupFooterVAT.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line22 = CType(Me.GroupFooterVAT.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line24 = CType(Me.GroupFooterVAT.Controls(8), DataDynamics.ActiveReports.Line)
        Me.txtPoundFooter1 = CType(Me.GroupFooterVAT.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundFooter2 = CType(Me.GroupFooterVAT.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Line23 = CType(Me.GroupFooterVAT.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line25 = CType(Me.GroupFooterVAT.Controls(12), DataDynamics.ActiveReports.Line)
        Me.Line26 = CType(Me.GroupFooterVAT.Controls(13), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote1 = CType(Me.GroupFooterVAT.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.Line20 = CType(Me.GroupFooterVAT.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtPercent = CType(Me.GroupFooterVAT.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATPercent = CType(Me.GroupFooterVAT.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line21 = CType(Me.GroupFooterVAT.Controls(18), DataDynamics.ActiveReports.Line)
        Me.txtFldVATAmount = CType(Me.GroupFooterVAT.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATPlusNet = CType(Me.GroupFooterVAT.Controls(20), DataDynamics.ActiveReports.TextBox)
        ' Page footer controls are the note text, a second note, the picture that SetCustomLogo
        ' changes, and the text box whose text the constructor sets per form type.
        Me.txtFooterNote = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote4 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)

    End Sub

    ''' <summary>
    ''' Raised by the report engine when it needs data. No data source is bound here, so this
    ''' handler writes values straight into the controls from m_clsData. It does not set eArgs.EOF,
    ''' so how many times it runs depends on the engine's default.
    ''' </summary>
    Private Sub ActiveReportProgress_FetchData(sender As Object, eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        Dim intInstructionNo As Integer
        Dim decAmount As Decimal

        txtFldIssuedBy.Text = Me.m_clsData.IssuerAbrev(False)
        txtFldIssuedByAdd.Text = Me.m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = Me.m_clsData.EmployerName
        txtFldEmployerAdd.Text = Me.m_clsData.GetFormAddress(AddressType.Employer, False)
        txtFldContractorName.Text = Me.m_clsData.ContractorName
        txtFldContractorAdd.Text = Me.m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldWorksName.Text = Me.m_clsData.WorksName
        txtFldWorksAdd.Text = Me.m_clsData.GetFormAddress(AddressType.Works, False)
        txtFldContractDate.Text = Me.m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldSerialNo.Text = Me.m_clsData.SerialNo
        txtFldJobRef.Text = Me.m_clsData.ContractReference
        ' Read once into intInstructionNo, which is also passed to the previous-certified lookup
        ' below.
        intInstructionNo = Me.m_clsData.InstructionNo
        ' The Integer is converted to String implicitly by this assignment.
        txtFldInstructionNo.Text = intInstructionNo


        ' Same version test as the constructor, so the due-date, valuation and payment-notice
        ' boxes filled here are the ones the constructor made visible. On other versions the
        ' payment-notice box gets "0", and the issue date is filled on both paths.
        If Me.m_clsData.FormVersion = "2011" Then
            txtFldDueDate.Text = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            txtFLDValuationDate.Text = Me.m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            txtFldPaymentNotices.Text = Me.m_clsData.GetPaymentNoticesAmount
            txtFldIssueDate.Text = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        Else
            txtFldIssueDate.Text = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            txtFldPaymentNotices.Text = "0"
        End If

        Dim blnPenultimate As Boolean = Me.m_clsData.IsPenultimateCertificate
        Dim blnPenultimateClause As Boolean = Me.m_clsData.IsPenultimateClauseRequired


        ' FormatValue is applied to money amounts only; the retention rate and the VAT rates go
        ' into their boxes as returned.
        txtFldGrossValuation.Text = FormatValue(Me.m_clsData.GrossValuation)

        txtFldRetentionRate.Text = Me.m_clsData.RetentionPercentage

        txtFldAmountPayable.Text = FormatValue(Me.m_clsData.GetAmountPayable)

        txtFldPreviousAmount.Text = FormatValue(Me.m_clsData.GetInterimPreviousCertifiedAmount2(intInstructionNo, False, False))

        Dim decPaymentNotice As Decimal = Me.m_clsData.GetPaymentNoticesAmount()

        ' Net amount = amount payable minus (previously certified + payment notices). For example,
        ' payable 10,000, previously certified 6,000 and notices 500 give 10,000 - 6,500 = 3,500.
        ' The subtraction does not depend on the version branch above; only the displayed notices
        ' text does.
        decAmount = Me.m_clsData.GetAmountPayable - (Me.m_clsData.GetInterimPreviousCertifiedAmount2(Me.m_clsData.InstructionNo, False, False) + decPaymentNotice)

        txtFldNetAmount.Text = FormatValue(decAmount)
        ' The amount in words, VAT amount and VAT-plus-net all derive from the same decAmount, so
        ' they match the net figure shown.
        txtFldAmountInWords.Text = Me.m_clsData.GetAmountInWords(decAmount, False)
        ' Both VAT percentage boxes sit in GroupFooterVAT and print only when the constructor left
        ' that footer visible.
        txtFldVATPercent.Text = Me.m_clsData.VATRate
        txtFldVATPercent2.Text = Me.m_clsData.VATRate
        txtFldVATAmount.Text = FormatValue(Me.m_clsData.GetVATAmount(decAmount))
        txtFldVATPlusNet.Text = FormatValue(Me.m_clsData.GetVATPlusNetAmount(decAmount))

        ' Set after all the text: an unissued form still has its issue date filled, but the box is
        ' hidden.
        txtFldIssueDate.Visible = Me.m_clsData.IsFormIssued

    End Sub

    ''' <summary>
    ''' Runs each time the page header is about to print. The date and reference rows get constant
    ''' tops. The party blocks are then stacked from txtFldIssuedBy downwards, with each label and
    ''' value pair starting at the bottom of the value box above it.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader.BeforePrint
        ' Constant positions in the report's layout units. A label and its value share one Top,
        ' for example 1.375 for both serial boxes and 2.438 for both issue-date boxes.
        txtFormHeading.Top = 0.25
        Me.txtSerial.Top = 1.375
        Me.txtJobRef.Top = 1.625
        Me.txtCertNo.Top = 1.875

        Me.txtValuationDate.Top = 2.125
        Me.txtIssueDate.Top = 2.438
        Me.txtDateDue.Top = 2.688

        Me.txtFinalPaymentHint.Top = 2.938

        Me.txtFldSerialNo.Top = 1.375
        Me.txtFldJobRef.Top = 1.625
        Me.txtFldInstructionNo.Top = 1.875

        Me.txtFldIssueDate.Top = 2.438
        Me.txtFLDValuationDate.Top = 2.125
        Me.txtFldDueDate.Top = 2.688

        ' Each block starts where the previous value box ends (Top + Height), read at print time.
        ' For example, issued-by at Top 0.5 with Height 0.2 puts the address pair at 0.7; if that
        ' address box is 0.6 tall, the employer pair starts at 1.3. Changing any box's height
        ' therefore moves every block below it. The chain starts from txtFldIssuedBy's Top as set
        ' in the layout.
        Me.txtAddress.Top = Me.txtFldIssuedBy.Top + Me.txtFldIssuedBy.Height
        Me.txtFldIssuedByAdd.Top = Me.txtAddress.Top

        Me.txtEmployer.Top = Me.txtFldIssuedByAdd.Top + Me.txtFldIssuedByAdd.Height
        Me.txtFldEmployerName.Top = Me.txtEmployer.Top
        Me.txtAddressEmp.Top = Me.txtFldEmployerName.Top + Me.txtFldEmployerName.Height
        Me.txtFldEmployerAdd.Top = Me.txtAddressEmp.Top

        Me.txtContractor.Top = Me.txtFldEmployerAdd.Top + Me.txtFldEmployerAdd.Height
        Me.txtFldContractorName.Top = Me.txtContractor.Top
        Me.txtAddressCon.Top = Me.txtFldContractorName.Top + Me.txtFldContractorName.Height
        Me.txtFldContractorAdd.Top = Me.txtAddressCon.Top

        ' The works pair is the last link in the chain; nothing below it is repositioned here.
        Me.txtWorks.Top = Me.txtFldContractorAdd.Top + Me.txtFldContractorAdd.Height
        Me.txtFldWorksName.Top = Me.txtWorks.Top
        Me.txtSituated.Top = Me.txtFldWorksName.Top + Me.txtFldWorksName.Height
        Me.txtFldWorksAdd.Top = Me.txtSituated.Top


    End Sub

    ''' <summary>
    ''' Writes GetCurrency's text into every currency-symbol box in the detail band and the VAT
    ''' footer, so the symbols beside the amounts come from the data object rather than from the
    ''' layout. Called from the constructor, after m_clsData exists.
    ''' </summary>
    Private Sub SetCurrency()


        Me.txtPoundDetail1.Text = Me.m_clsData.GetCurrency
        Me.txtPoundDetail2.Text = Me.m_clsData.GetCurrency
        Me.txtPoundDetail3.Text = Me.m_clsData.GetCurrency
        Me.txtPoundDetail4.Text = Me.m_clsData.GetCurrency

        Me.txtPoundFooter1.Text = Me.m_clsData.GetCurrency
        Me.txtPoundFooter2.Text = Me.m_clsData.GetCurrency

        Me.txtPoundDetail1.Text = Me.m_clsData.GetCurrency
        Me.txtPoundDetail2.Text = Me.m_clsData.GetCurrency
        Me.txtPoundDetail3.Text = Me.m_clsData.GetCurrency
        Me.txtPoundDetail4.Text = Me.m_clsData.GetCurrency
        ' txtPoundDetail5 sits with the payment-notice row, which the constructor shows only when
        ' FormVersion matches its literal.
        Me.txtPoundDetail5.Text = Me.m_clsData.GetCurrency

        Me.txtPoundFooter1.Text = Me.m_clsData.GetCurrency
        Me.txtPoundFooter2.Text = Me.m_clsData.GetCurrency

    End Sub


    ''' <summary>
    ''' A custom logo returned by GetIsCustomLogo takes precedence. Only when there is none does the
    ''' crest-hidden setting decide whether the layout's own picture shows. In the custom-logo
    ''' branch Visible is left as the layout set it.
    ''' </summary>
    Private Sub SetCustomLogo()

        Dim img As Image = Nothing
        Dim strLogoPath As String = ""

        If Me.m_clsData.GetIsCustomLogo(img, strLogoPath) Then

            ' Uses the image handed back through img by GetIsCustomLogo. strLogoPath is not
            ' used here.
            Me.picBRIROVIO.Image = img
            ' Stretch scales the image to fill the picture control's bounds, whatever the image's
            ' own size or aspect ratio.
            Me.picBRIROVIO.SizeMode = SizeModes.Stretch

        Else
            ' The hidden setting is read only when there is no custom logo, so it cannot hide a
            ' custom image.
            If Not Me.m_clsData.GetIsBRIROVIOCrestHidden Then
                Me.picBRIROVIO.Visible = True

            Else

                Me.picBRIROVIO.Visible = False


            End If

        End If

    End Sub


End Class
