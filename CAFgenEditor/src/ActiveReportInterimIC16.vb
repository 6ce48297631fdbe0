' Renders an interim certificate as an ActiveReports document whose layout comes from an embedded
' .rpx resource, with the layout's controls bound to fields by their position in each section. The
' constructor loads that layout and wraps the contract, form and project store in a clsCAFgenData
' object. It then sets the logo, the contract-form label, the currency symbols, draft and
' issue-date visibility, and the distribution checkboxes. When the engine raises FetchData, the
' handler copies names, addresses, references and dates from that same object and computes the
' payment summary. PageHeader_BeforePrint stacks the header rows so each sits beneath the one
' before it. Text comparisons, including role matching, ignore case.
Option Compare Text
Imports SynoNia
Imports CAFProjectStore
Imports CaltaDor
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Viewer
Imports DataDynamics.ActiveReports.Document
Imports DataDynamics.ActiveReports.Export.Pdf
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Derives from ActiveReport, so the engine's FetchData and section BeforePrint events reach the
''' handlers below.
''' </summary>
Public Class ActiveReportInterimIC16
    Inherits ActiveReport
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on PageHeader_BeforePrint attaches when
    ''' InitializeReport assigns the section taken from the loaded layout; no handler is connected
    ''' before that assignment.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    ''' <summary>
    ''' Every control field from here down is Nothing until InitializeReport casts it out of the
    ''' loaded layout, so nothing may touch them before that call.
    ''' </summary>
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtDateValuation As DataDynamics.ActiveReports.TextBox
    Private txtDateFinal As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtSerial As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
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
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtFldValuationDate As DataDynamics.ActiveReports.TextBox
    Private txtFldFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtFinalPaymentHint As DataDynamics.ActiveReports.TextBox
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtLess As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtSubtotal As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtNote5 As DataDynamics.ActiveReports.TextBox
    Private Line7 As DataDynamics.ActiveReports.Line
    Private Line9 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail2 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail3 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail4 As DataDynamics.ActiveReports.TextBox
    Private Line10 As DataDynamics.ActiveReports.Line
    Private Line11 As DataDynamics.ActiveReports.Line
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private txtNote6 As DataDynamics.ActiveReports.TextBox
    Private Line12 As DataDynamics.ActiveReports.Line
    Private txtNote7 As DataDynamics.ActiveReports.TextBox
    Private Line13 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail5 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail6 As DataDynamics.ActiveReports.TextBox
    Private Line14 As DataDynamics.ActiveReports.Line
    Private txtSubTotal2 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail7 As DataDynamics.ActiveReports.TextBox
    Private txtLess2 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private Line15 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail8 As DataDynamics.ActiveReports.TextBox
    Private Line16 As DataDynamics.ActiveReports.Line
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private Line17 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail9 As DataDynamics.ActiveReports.TextBox
    Private Line18 As DataDynamics.ActiveReports.Line
    Private Line19 As DataDynamics.ActiveReports.Line
    Private txtCertifyAmt As DataDynamics.ActiveReports.TextBox
    Private txtCertifyAmt3 As DataDynamics.ActiveReports.TextBox
    Private txtCertifyAmt4 As DataDynamics.ActiveReports.TextBox
    Private txtVAT As DataDynamics.ActiveReports.TextBox
    Private Line31 As DataDynamics.ActiveReports.Line
    Private Line32 As DataDynamics.ActiveReports.Line
    Private txtCertifyAmt2 As DataDynamics.ActiveReports.TextBox
    Private Line8 As DataDynamics.ActiveReports.Line
    Private txtFldGrossValuation As DataDynamics.ActiveReports.TextBox
    Private txtFldGrossAfterDeduct As DataDynamics.ActiveReports.TextBox
    Private txtFldRetention As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountPayable As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal As DataDynamics.ActiveReports.TextBox
    Private txtFldReimburse As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal2 As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevious As DataDynamics.ActiveReports.TextBox
    Private txtFldNetAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
    Private txtFldRetentionPercent As DataDynamics.ActiveReports.TextBox
    Private TextBox80 As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices1 As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices2 As DataDynamics.ActiveReports.TextBox
    Private LineNotice As DataDynamics.ActiveReports.Line
    Private txtPoundHeader9 As DataDynamics.ActiveReports.TextBox
    Private txtFldPaymentNotices As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private Line4 As DataDynamics.ActiveReports.Line
    Private Line5 As DataDynamics.ActiveReports.Line
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private formOfContract As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Footer picture whose image and visibility SetCustomLogo decides.
    ''' </summary>
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line As DataDynamics.ActiveReports.Line
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private TextBox10 As DataDynamics.ActiveReports.TextBox
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private Line2 As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' Distribution checkboxes; SetDistributionList reads and rewrites their captions, which must
    ''' keep the shape "Role | n | " once checked.
    ''' </summary>
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private Line3 As DataDynamics.ActiveReports.Line
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Source of every value shown: names, addresses, dates, amounts, currency, logo and
    ''' distribution list are all read through this one object, which the constructor creates.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ''' <summary>
    ''' Builds the report in a fixed order. The layout must load first because every later step
    ''' writes to controls that InitializeReport assigns. m_clsData is created and given the form
    ''' before the logo, currency, issue-state and distribution steps query it.
    ''' </summary>
    <CLSCompliant(False)> Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As InterimCertificateType, ByVal contract As ContractType, ByVal ps As ProjectStore)
        MyBase.New()
        InitializeReport()

        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        m_enuFormType = formType   'store form type so that it will know whether to show IC or ICD in preview
        ' Chooses between a stretched custom logo and the standard crest, according to settings
        ' read through m_clsData.
        SetCustomLogo(False)
        ' Only form types InterimIC16 and InterimICD16 change this text. Any other value keeps the text from the
        ' layout.
        Select Case formType
            Case CAFgenConsts.modPublicValues.FormType.InterimIC16 'FormTypeIC80Contract.InterimCertificate80c
                formOfContract.Text = "    IC             "
            Case CAFgenConsts.modPublicValues.FormType.InterimICD16 'FormTypeICD81Contract.InterimCertificate81c
                formOfContract.Text = "    ICD            "
        End Select
        ' Writes the currency symbol into all ten currency labels once; FetchData fills only the
        ' amounts beside them.
        SetCurrency()

        ' An unissued form gets the draft marker; an issued one leaves txtDraft at whatever
        ' visibility the layout gave it.
        If Not m_clsData.IsFormIssued Then
            txtDraft.Visible = True
        End If
        txtFldIssueDate.Visible = m_clsData.IsFormIssued

        Dim strformVersion As String = m_clsData.FormVersion()
        txtFooterNote.Text = "for IC16/ICD16 "
        txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
        ' The layout's second heading is hidden, and the general TextBox shows the combined IC /
        ' ICD label instead; PageHeader_BeforePrint later places that box directly under
        ' txtFormHeading.
        txtFormHeading2.Visible = False
        TextBox.Visible = True
        TextBox.Text = " IC / ICD "
        ' The payment-notice row (amount, both labels, rule line and currency symbol) is forced
        ' visible so the deduction computed in FetchData appears in the summary.
        txtFldPaymentNotices.Visible = True
        lblPaymentNotices1.Visible = True
        lblPaymentNotices2.Visible = True
        LineNotice.Visible = True
        txtPoundHeader9.Visible = True
        txtFinalPaymentHint.Visible = True
        txtFldValuationDate.Visible = True
        txtFldFinalDate.Visible = True
        txtFinalPaymentHint.Visible = True
        ' FetchData later replaces this text with the result of the parameterless
        ' GetFinalDateOfPayment overload.
        txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
        txtFldPaymentNotices.Visible = True
        lblPaymentNotices1.Visible = True
        lblPaymentNotices2.Visible = True
        txtFldIssueDate.Visible = m_clsData.IsFormIssued      ' Show Issue date if Certificate is issued
        ' Runs last, after the layout is loaded, so it can read and add to the counts already
        ' present in the checkbox captions.
        SetDistributionList()
    End Sub
    ''' <summary>
    ''' Loads the embedded layout, then binds each field to a control by its index within its
    ''' section's Controls collection. The indices must follow the control order stored in the .rpx
    ''' file. If the designer reorders, adds or removes a control, a field gets the wrong control,
    ''' CType throws InvalidCastException where the type differs, and an index past the end throws.
    ''' </summary>
    Public Sub InitializeReport()
        ' The resource name must match the embedded .rpx exactly, including the CAFgenEditor
        ' prefix, since it is resolved through this type.
        LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterimIC16.rpx")
        ' Sections are looked up by name, so the layout must name them PageHeader, Detail and
        ' PageFooter. Assigning PageHeader here is also what connects PageHeader_BeforePrint.
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

        ' PageHeader controls 0 through 30 come in this order: the labels, then from index 16 the
        ' txtFld value boxes that FetchData fills and the payment hint, then the IC / ICD box at
        ' index 30.
        Me.txtIssuedBy = CType(PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)

        Me.txtSituated = CType(PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtDateValuation = CType(PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtDateFinal = CType(PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)

        Me.txtFldIssuedBy = CType(PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldValuationDate = CType(PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)

        Me.TextBox = CType(PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)

        ' Detail controls 0 through 41 are summary labels, currency symbols and rule lines. From
        ' index 42 come the value boxes FetchData writes, then the payment-notice row and finally
        ' the contract-form label at index 64.
        Me.txtNote2 = CType(Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtLess = CType(Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtSubtotal = CType(Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail1 = CType(Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line6 = CType(Detail.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtNote5 = CType(Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = CType(Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail4 = CType(Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.Line10 = CType(Detail.Controls(12), DataDynamics.ActiveReports.Line)
        Me.Line11 = CType(Detail.Controls(13), DataDynamics.ActiveReports.Line)
        Me.txtNote4 = CType(Detail.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtNote6 = CType(Detail.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.Line12 = CType(Detail.Controls(16), DataDynamics.ActiveReports.Line)
        Me.txtNote7 = CType(Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line13 = CType(Detail.Controls(18), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail5 = CType(Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail6 = CType(Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.Line14 = CType(Detail.Controls(21), DataDynamics.ActiveReports.Line)
        Me.txtSubTotal2 = CType(Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail7 = CType(Detail.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtLess2 = CType(Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Detail.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.Line15 = CType(Detail.Controls(26), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail8 = CType(Detail.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.Line16 = CType(Detail.Controls(28), DataDynamics.ActiveReports.Line)
        Me.TextBox6 = CType(Detail.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.Line17 = CType(Detail.Controls(30), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail9 = CType(Detail.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.Line18 = CType(Detail.Controls(32), DataDynamics.ActiveReports.Line)
        Me.Line19 = CType(Detail.Controls(33), DataDynamics.ActiveReports.Line)
        Me.txtCertifyAmt = CType(Detail.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt3 = CType(Detail.Controls(35), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt4 = CType(Detail.Controls(36), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = CType(Detail.Controls(37), DataDynamics.ActiveReports.TextBox)
        Me.Line31 = CType(Detail.Controls(38), DataDynamics.ActiveReports.Line)
        Me.Line32 = CType(Detail.Controls(39), DataDynamics.ActiveReports.Line)
        Me.txtCertifyAmt2 = CType(Detail.Controls(40), DataDynamics.ActiveReports.TextBox)
        Me.Line8 = CType(Detail.Controls(41), DataDynamics.ActiveReports.Line)

        Me.txtFldGrossValuation = CType(Detail.Controls(42), DataDynamics.ActiveReports.TextBox)
        Me.txtFldGrossAfterDeduct = CType(Detail.Controls(43), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetention = CType(Detail.Controls(44), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountPayable = CType(Detail.Controls(45), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal = CType(Detail.Controls(46), DataDynamics.ActiveReports.TextBox)
        Me.txtFldReimburse = CType(Detail.Controls(47), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal2 = CType(Detail.Controls(48), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevious = CType(Detail.Controls(49), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount = CType(Detail.Controls(50), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Detail.Controls(51), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetentionPercent = CType(Detail.Controls(52), DataDynamics.ActiveReports.TextBox)
        Me.TextBox80 = CType(Detail.Controls(53), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices1 = CType(Detail.Controls(54), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices2 = CType(Detail.Controls(55), DataDynamics.ActiveReports.TextBox)
        Me.LineNotice = CType(Detail.Controls(56), DataDynamics.ActiveReports.Line)
        Me.txtPoundHeader9 = CType(Detail.Controls(57), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPaymentNotices = CType(Detail.Controls(58), DataDynamics.ActiveReports.TextBox)

        Me.txtNote = CType(Detail.Controls(59), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Detail.Controls(60), DataDynamics.ActiveReports.TextBox)
        Me.Line4 = CType(Detail.Controls(61), DataDynamics.ActiveReports.Line)
        Me.Line5 = CType(Detail.Controls(62), DataDynamics.ActiveReports.Line)
        Me.TextBox2 = CType(Detail.Controls(63), DataDynamics.ActiveReports.TextBox)
        Me.formOfContract = CType(Detail.Controls(64), DataDynamics.ActiveReports.TextBox)

        ' PageFooter controls 0 through 17: the logo picture, signature and notice text, the four
        ' distribution checkboxes at indices 9 to 12, then the footer notes and the issue date.
        Me.picBRIROVIO = CType(PageFooter.Controls(0), DataDynamics.ActiveReports.Picture)
        Me.txtNotice = CType(PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line = CType(PageFooter.Controls(3), DataDynamics.ActiveReports.Line)
        Me.TextBox1 = CType(PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(PageFooter.Controls(5), DataDynamics.ActiveReports.Line)
        Me.TextBox10 = CType(PageFooter.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtDistri = CType(PageFooter.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.Line2 = CType(PageFooter.Controls(8), DataDynamics.ActiveReports.Line)
        Me.chkEmployer = CType(PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkContractor = CType(PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.Line3 = CType(PageFooter.Controls(13), DataDynamics.ActiveReports.Line)
        Me.TextBox3 = CType(PageFooter.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote = CType(PageFooter.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtBRIROVIO = CType(PageFooter.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(PageFooter.Controls(17), DataDynamics.ActiveReports.TextBox)
    End Sub
    ''' <summary>
    ''' Fills every data box from m_clsData and derives the payment summary. The summary values are
    ''' computed here rather than read back from m_clsData, so changing the arithmetic below changes
    ''' the printed figures and the amount in words together.
    ''' </summary>
    Private Sub ActiveReportInterimIFC_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
        txtFldIssuedBy.Text = m_clsData.IssuedBy
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works)
        txtFldContractDate.Text = m_clsData.GetContractDate()
        txtFldSerialNo.Text = m_clsData.SerialNo
        ' The job reference is built from the form's own contract reference.
        txtFldJobRef.Text = m_clsData.JobReference(m_clsData.Form.GetContractReference)
        ' CInt rounds a fractional value to the nearest integer, with halves going to even, and
        ' throws if the value cannot be converted. The same integer is shown on the form and used
        ' to look up previous certificates.
        Dim instructionNo As Integer = CInt(m_clsData.InstructionNo())
        ' The implicit conversion prints the plain integer, for example 7, with no padding or
        ' formatting.
        txtFldInstructionNo.Text = instructionNo
        txtFldValuationDate.Text = m_clsData.GetValuationDate
        ' The issue date is filled whether or not the form is issued; the constructor's visibility
        ' setting decides whether it prints.
        txtFldIssueDate.Text = m_clsData.GetIssueDate

        'cost summary
        Dim grossValuation As Decimal
        Dim grossAfterDeduct As Decimal
        Dim retention As Decimal
        Dim amountPayable As Decimal
        Dim subtotal As Decimal
        Dim reimburseTotal As Decimal
        Dim subTotal2 As Decimal
        Dim previous As Decimal
        Dim netAmount As Decimal
        Dim paymentNotices As Decimal

        ' Gross valuation is only displayed; none of the totals below use it.
        grossValuation = m_clsData.GrossValuation
        grossAfterDeduct = m_clsData.GetAmountPayable()
        retention = m_clsData.ReleaseAmount
        amountPayable = m_clsData.PayableAmount

        ' Worked example: grossAfterDeduct 10,000 plus retention 500 plus amountPayable 200 gives
        ' a subtotal of 10,700.
        subtotal = grossAfterDeduct + retention + amountPayable
        reimburseTotal = m_clsData.ReimbursementAmount
        ' Reimbursement is subtracted: 10,700 - 700 = 10,000.
        subTotal2 = subtotal - reimburseTotal
        previous = m_clsData.GetPreviousCertAmount(instructionNo)
        paymentNotices = m_clsData.GetPaymentNoticesAmount
        ' Previous certificates and payment notices are both deducted. With previous 6,000 and
        ' notices 1,000, the net is 10,000 - 7,000 = 3,000. No floor is applied, so larger
        ' deductions give a negative net amount.
        netAmount = subTotal2 - (previous + paymentNotices)
        txtFldGrossValuation.Text = FormatValue(grossValuation)
        ' The percentage is assigned as it comes, without FormatValue, unlike the amounts.
        txtFldRetentionPercent.Text = m_clsData.RetentionPercentage
        txtFldGrossAfterDeduct.Text = FormatValue(grossAfterDeduct)
        txtFldAmountPayable.Text = FormatValue(amountPayable)
        txtFldRetention.Text = FormatValue(retention)
        txtFldSubTotal.Text = FormatValue(subtotal)
        txtFldReimburse.Text = FormatValue(reimburseTotal)
        txtFldSubTotal2.Text = FormatValue(subTotal2)
        txtFldPrevious.Text = FormatValue(previous)
        txtFldNetAmount.Text = FormatValue(netAmount)
        ' The words are generated from the computed net amount, so they follow txtFldNetAmount.
        txtFldAmountInWords.Text = m_clsData.GetAmountInWords(netAmount, False)

        ' Calls GetPaymentNoticesAmount a second time for display; the deduction above used the
        ' result of the first call.
        txtFldPaymentNotices.Text = FormatValue(m_clsData.GetPaymentNoticesAmount())
        ' The date labels and boxes are made visible again on every fetch, whatever the layout or
        ' constructor left.
        txtDateValuation.Visible = True
        txtDateFinal.Visible = True
        txtFldValuationDate.Visible = True
        txtDateFinal.Visible = True
        txtFinalPaymentHint.Visible = True
        ' Replaces the raw-string text set in the constructor with the result of the parameterless
        ' overload.
        txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment
        txtFldValuationDate.Text = m_clsData.GetValuationDate
        ' The final-date box shows GetDueDate, while the hint beneath it shows
        ' GetFinalDateOfPayment.
        txtFldFinalDate.Text = m_clsData.GetDueDate
        txtFldFinalDate.Visible = True
        txtFldIssueDate.Text = m_clsData.GetIssueDate

    End Sub
    ''' <summary>
    ''' Positions are in inches. Each x / 1000 is a Double narrowed to Single, so 1063 / 1000 puts
    ''' the first reference row at 1.063. The right-hand rows step by 0.25 from 1.063 to 2.313, with
    ''' each label on the same row as its value and the issue date at 2.063.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtSerial.Top = 1063 / 1000
        txtJobRef.Top = 1313 / 1000
        txtCertNo.Top = 1563 / 1000
        txtDateValuation.Top = 1813 / 1000
        txtDateFinal.Top = 2313 / 1000
        ' The hint sits 0.187 below the final-date row, at 2.5.
        txtFinalPaymentHint.Top = 2500 / 1000
        ' Ties the IC / ICD label to the heading's current height, so a taller heading pushes it
        ' down.
        TextBox.Top = txtFormHeading.Top + 1 * txtFormHeading.Height
        txtFldSerialNo.Top = 1063 / 1000
        txtFldJobRef.Top = 1313 / 1000
        txtFldInstructionNo.Top = 1563 / 1000
        txtFldValuationDate.Top = 1813 / 1000
        txtFldIssueDate.Top = 2063 / 1000
        txtFldFinalDate.Top = 2313 / 1000
        ' The left column stacks downward: each label starts where the previous value box ends,
        ' and its value box shares that top. For example, txtFldIssuedBy at Top 0.5 with Height
        ' 0.4 puts the address row at 0.9. Each step uses the Top and Height values current at
        ' that moment, so every later row depends on the rows above, and reordering these lines
        ' breaks the chain.
        txtAddress.Top = 1 * txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + 1 * txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        txtAddressCon.Top = (txtFldContractorName.Top + 1 * txtFldContractorName.Height)
        txtFldContractorAdd.Top = txtAddressCon.Top
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top
    End Sub
    ''' <summary>
    ''' Calls GetCurrency once per label, and all ten show the same symbol. Adding a currency label
    ''' to the layout needs a matching line here.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundHeader9.Text = m_clsData.GetCurrency()
        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()
        txtPoundDetail4.Text = m_clsData.GetCurrency()
        txtPoundDetail5.Text = m_clsData.GetCurrency()
        txtPoundDetail6.Text = m_clsData.GetCurrency()
        txtPoundDetail7.Text = m_clsData.GetCurrency()
        txtPoundDetail8.Text = m_clsData.GetCurrency()
        txtPoundDetail9.Text = m_clsData.GetCurrency()
    End Sub
    ''' <summary>
    ''' When GetIsCustomLogo reports a custom logo, that image replaces the picture and is stretched
    ''' to the layout's box, and its visibility is left as the layout set it. Without a custom logo,
    ''' the standard crest is shown or hidden according to GetIsBRIROVIOCrestHidden.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)
        Dim imgCustomLogo As Image = Nothing
        Dim strLogoPath As String = ""
        If m_clsData.GetIsCustomLogo(imgCustomLogo, strLogoPath) Then
            picBRIROVIO.Image = imgCustomLogo
            picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            If Not m_clsData.GetIsBRIROVIOCrestHidden() Then
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the footer checkbox for each role that receives a copy and writes the copy count into
    ''' its caption as "Role | n | ". Counts accumulate. If a checkbox is already checked, whether
    ''' by the layout or by an earlier entry with the same role, the number after the first "|" is
    ''' parsed and the new count is added to it.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim row As Integer
        Dim lstDist() As sttDistribution
        Dim r As Integer
        Dim strRole As String
        Dim intHowMany As Integer
        Dim chk As DataDynamics.ActiveReports.CheckBox

        ' A Nothing list leaves all checkboxes as the layout set them. An empty array has an upper
        ' bound of -1, so the loop does not run.
        lstDist = m_clsData.GetDistributionList()
        If Not lstDist Is Nothing Then
            With lstDist
                For r = 0 To .GetUpperBound(0)
                    ' Entries not marked IsSend are skipped, so they neither check a box nor add
                    ' to a count.
                    If lstDist(r).IsSend Then
                        chk = Nothing
                        ' Role matching ignores case because of Option Compare Text. A role with
                        ' no footer checkbox leaves chk as Nothing and is skipped below.
                        Select Case lstDist(r).Role
                            Case STR_ROLENAME_ISSUER
                                chk = chkFile
                            Case STR_ROLENAME_CONTRACTOR
                                chk = chkContractor
                            Case STR_ROLENAME_EMPLOYER
                                chk = chkEmployer
                            Case STR_ROLENAME_QUANTITY_SURVEYOR
                                chk = chkSurveyor
                        End Select
                        If Not chk Is Nothing Then
                            If chk.Checked Then
                                ' Example: the caption "File | 1 | " splits on "|" into "File ", "
                                ' 1 " and " ". Element 1 trims to 1, and an entry with HowMany 2
                                ' gives 3. A checked caption with no second segment, or a
                                ' non-numeric one, throws here.
                                intHowMany = CInt(Trim(Split(chk.Text, "|")(1))) + lstDist(r).HowMany
                            Else
                                intHowMany = lstDist(r).HowMany
                            End If
                            ' Checked is set only after the old count has been read, so a later
                            ' entry for the same box adds to this count.
                            chk.Checked = True
                            strRole = lstDist(r).Role
                            ' The caption uses a report label for the issuer instead of its role
                            ' name; the other matched roles keep their role name.
                            Select Case strRole
                                Case STR_ROLENAME_ISSUER
                                    strRole = STR_REPORT_FILE
                                Case STR_ROLENAME_SUBCONTRACTOR
                                    strRole = STR_REPORT_NSC
                            End Select
                            ' The trailing "| " keeps a third segment, and the count always lands
                            ' at index 1 for the Split above on later passes.
                            chk.Text = strRole & " " & "| " & intHowMany & " | "
                        End If
                    End If
                Next r
            End With
        End If
    End Sub
End Class
