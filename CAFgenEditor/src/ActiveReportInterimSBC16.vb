' Builds the printable Interim Certificate for SBC16 and SBC/SCOT16 contracts on top of an
' ActiveReports layout. The constructor loads the layout, binds its controls by position, wraps
' the contract data in clsCAFgenData, and sets the fixed text, currency labels, logo and
' distribution checkboxes. When the report runs, FetchData fills the header fields and works out
' the payment chain from gross valuation down to the net amount due. PageHeader_BeforePrint then
' places the party rows one below another. m_clsData is created in the constructor and read by
' every later handler, so the constructor must finish before the report is run.
Option Compare Text
Option Explicit On

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports CAFgenConsts.modPublicValues
Imports CaltaDor

Public Class ActiveReportInterimSBC16
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter

    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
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
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtSerial As DataDynamics.ActiveReports.TextBox
    Private txtDateDue As DataDynamics.ActiveReports.TextBox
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
    Private txtFldDueDate As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtValuationDate As DataDynamics.ActiveReports.TextBox
    Private txtFLDValuationDate As DataDynamics.ActiveReports.TextBox
    Private txtFinalPaymentHint As DataDynamics.ActiveReports.TextBox
    Private txtJCT98 As DataDynamics.ActiveReports.TextBox
    Private txtVAT As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private Line As DataDynamics.ActiveReports.Line
    Private Line9 As DataDynamics.ActiveReports.Line
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private formOfContract As DataDynamics.ActiveReports.TextBox
    Private txtGross As DataDynamics.ActiveReports.TextBox
    Private txtLess As DataDynamics.ActiveReports.TextBox
    Private txtRetention As DataDynamics.ActiveReports.TextBox
    Private txtSubtotal As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private Line5 As DataDynamics.ActiveReports.Line
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtLess2 As DataDynamics.ActiveReports.TextBox
    Private txtReimburse As DataDynamics.ActiveReports.TextBox
    Private Line7 As DataDynamics.ActiveReports.Line
    Private Line8 As DataDynamics.ActiveReports.Line
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtSubtotal1 As DataDynamics.ActiveReports.TextBox
    Private txtLess3 As DataDynamics.ActiveReports.TextBox
    Private txtPrevious As DataDynamics.ActiveReports.TextBox
    Private Line2 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail2 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail3 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail4 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail5 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail6 As DataDynamics.ActiveReports.TextBox
    Private Line3 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail7 As DataDynamics.ActiveReports.TextBox
    Private txtNetAmt As DataDynamics.ActiveReports.TextBox
    Private Line4 As DataDynamics.ActiveReports.Line
    Private Line14 As DataDynamics.ActiveReports.Line
    Private Line15 As DataDynamics.ActiveReports.Line
    Private txtFldGrossValuation As DataDynamics.ActiveReports.TextBox
    Private txtFldRetention As DataDynamics.ActiveReports.TextBox
    Private fldSubTotal As DataDynamics.ActiveReports.TextBox
    Private txtFldReimburse As DataDynamics.ActiveReports.TextBox
    Private FldSubTotal2 As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevious As DataDynamics.ActiveReports.TextBox
    Private txtFldNetAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldPaymentNotices As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader9 As DataDynamics.ActiveReports.TextBox
    Private LineNotice As DataDynamics.ActiveReports.Line
    Private lblPaymentNotices2 As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices1 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private fldSubTotal3 As DataDynamics.ActiveReports.TextBox
    Private picRIBA As DataDynamics.ActiveReports.Picture
    Private Line10 As DataDynamics.ActiveReports.Line
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private Line11 As DataDynamics.ActiveReports.Line
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line12 As DataDynamics.ActiveReports.Line
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private Line13 As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private txtRIBA As DataDynamics.ActiveReports.TextBox
    Private TextBox10 As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Data source for every text field and amount on the report. It is built once in the
    ''' constructor from the contract, the project store and the certificate being printed.
    ''' </summary>
    Dim m_clsData As clsCAFgenData
    Dim m_intItemIndex As Integer
    Dim m_intItemCount As Integer

    ''' <summary>
    ''' Order matters here. InitializeReport must run first because every control field is Nothing
    ''' until it is bound. Form must be assigned before IsFormIssued, GetFinalDateOfPayment or
    ''' SetDistributionList read it, because they depend on which certificate is printed.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal enuFormType As CAFgenConsts.modPublicValues.FormType, ByVal form As InterimCertificateType, ByVal contract As ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()

        Call InitializeReport()
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        ' The DRAFT marker is only switched on here, never off, so an issued certificate keeps
        ' whatever visibility the layout gives it.
        If m_clsData.IsFormIssued = False Then txtDraft.Visible = True
        SetCustomLogo()
        SetCurrency()

        txtRIBA.Text = "© RIBA Publishing 2017"

        txtVAT.Visible = True
        m_enuFormType = enuFormType

        ' Only the two SBC form types change the contract-name text. Any other FormType value
        ' leaves the footer, contract label and form-of-contract text as the layout defines them.
        If enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBC16 Then
            txtFooterNote.Text = "for SBC16 Contracts   "
            txtJCT98.Text = "SBC"
            ' The padding spaces in these strings are part of the text as it prints, so trimming
            ' them changes where the words sit inside the fixed-width box.
            formOfContract.Text = "    SBC            "
        ElseIf enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT16 Then
            txtFooterNote.Text = "for SBC/SCOT16 "
            txtJCT98.Text = "SBC/SCOT"
            formOfContract.Text = "    SBC/SCOT       "
        End If

        txtFormHeading.Text = "Interim Certificate"

        ' These header fields, and the payment-notice row and its currency label below, are forced
        ' visible for this certificate whatever the layout saved.
        txtValuationDate.Visible = True
        txtDateDue.Visible = True
        txtFLDValuationDate.Visible = True
        txtFldDueDate.Visible = True

        txtFinalPaymentHint.Visible = True
        TextBox5.Visible = True
        txtFldPaymentNotices.Visible = True

        lblPaymentNotices1.Visible = True
        lblPaymentNotices2.Visible = True
        LineNotice.Visible = True
        txtPoundDetail5.Visible = True
        txtPoundHeader9.Visible = True

        ' The final payment date goes into the hint box in the RawString date form, unlike the
        ' LongDate form used for the other dates in FetchData.
        txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)

        SetDistributionList()
    End Sub

    ''' <summary>
    ''' Loads the embedded .rpx layout and binds each field to a control by its index in its
    ''' section. The indexes must follow the control order in the layout file exactly. If controls
    ''' are added, removed or reordered in the designer, a field ends up on the wrong control, or
    ''' the assignment fails with a cast error when the control type differs, for example a Line
    ''' where a TextBox is expected.
    ''' </summary>
    Public Sub InitializeReport()
        ' The resource name must match the layout file's embedded resource name, including its
        ' namespace. Otherwise the layout cannot be found and no section or control exists to
        ' bind.
        LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterimSBC16.rpx")
        PageHeader = Sections("PageHeader")
        Detail = Sections("Detail")
        PageFooter = Sections("PageFooter")
        txtIssueDate = PageHeader.Controls(0)
        txtCertNo = PageHeader.Controls(1)
        txtJobRef = PageHeader.Controls(2)
        txtSituated = PageHeader.Controls(3)
        txtWorks = PageHeader.Controls(4)
        txtAddressCon = PageHeader.Controls(5)
        txtContractor = PageHeader.Controls(6)
        txtAddressEmp = PageHeader.Controls(7)
        txtEmployer = PageHeader.Controls(8)
        txtAddress = PageHeader.Controls(9)
        txtIssuedBy = PageHeader.Controls(10)
        txtFormHeading = PageHeader.Controls(11)
        txtSerial = PageHeader.Controls(12)
        txtDateDue = PageHeader.Controls(13)
        txtFldIssuedBy = PageHeader.Controls(14)
        txtFldIssuedByAdd = PageHeader.Controls(15)
        txtFldEmployerName = PageHeader.Controls(16)
        txtFldEmployerAdd = PageHeader.Controls(17)
        txtFldContractorName = PageHeader.Controls(18)
        txtFldContractorAdd = PageHeader.Controls(19)
        txtFldWorksName = PageHeader.Controls(20)
        txtFldWorksAdd = PageHeader.Controls(21)
        txtFldJobRef = PageHeader.Controls(22)
        txtFldInstructionNo = PageHeader.Controls(23)
        txtFldIssueDate = PageFooter.Controls(12)
        txtFldSerialNo = PageHeader.Controls(25)
        txtFldDueDate = PageHeader.Controls(26)
        txtDraft = PageHeader.Controls(27)
        txtValuationDate = PageHeader.Controls(28)
        txtFLDValuationDate = PageHeader.Controls(29)
        txtFinalPaymentHint = PageHeader.Controls(30)
        txtJCT98 = PageHeader.Controls(31)
        ' Detail controls run from index 0 to 53 and PageFooter controls from 0 to 17, each in
        ' layout order.
        txtVAT = Detail.Controls(0)
        TextBox3 = Detail.Controls(1)
        TextBox4 = Detail.Controls(2)
        TextBox6 = Detail.Controls(3)
        TextBox7 = Detail.Controls(4)
        txtFldAmountInWords = Detail.Controls(5)
        txtNote = Detail.Controls(6)
        txtFldContractDate = Detail.Controls(7)
        Line = Detail.Controls(8)
        Line9 = Detail.Controls(9)
        TextBox1 = Detail.Controls(10)
        formOfContract = Detail.Controls(11)
        txtGross = Detail.Controls(12)
        txtLess = Detail.Controls(13)
        txtRetention = Detail.Controls(14)
        txtSubtotal = Detail.Controls(15)
        txtPoundDetail1 = Detail.Controls(16)
        Line5 = Detail.Controls(17)
        Line6 = Detail.Controls(18)
        txtLess2 = Detail.Controls(19)
        txtReimburse = Detail.Controls(20)
        Line7 = Detail.Controls(21)
        Line8 = Detail.Controls(22)
        Line1 = Detail.Controls(23)
        txtSubtotal1 = Detail.Controls(24)
        txtLess3 = Detail.Controls(25)
        txtPrevious = Detail.Controls(26)
        Line2 = Detail.Controls(27)
        txtPoundDetail2 = Detail.Controls(28)
        txtPoundDetail3 = Detail.Controls(29)
        txtPoundDetail4 = Detail.Controls(30)
        txtPoundDetail5 = Detail.Controls(31)
        txtPoundDetail6 = Detail.Controls(32)
        Line3 = Detail.Controls(33)
        txtPoundDetail7 = Detail.Controls(34)
        txtNetAmt = Detail.Controls(35)
        Line4 = Detail.Controls(36)
        Line14 = Detail.Controls(37)
        Line15 = Detail.Controls(38)
        txtFldGrossValuation = Detail.Controls(39)
        txtFldRetention = Detail.Controls(40)
        fldSubTotal = Detail.Controls(41)
        txtFldReimburse = Detail.Controls(42)
        FldSubTotal2 = Detail.Controls(43)
        txtFldPrevious = Detail.Controls(44)
        txtFldNetAmount = Detail.Controls(45)
        txtFldPaymentNotices = Detail.Controls(46)
        txtPoundHeader9 = Detail.Controls(47)
        LineNotice = Detail.Controls(48)
        lblPaymentNotices2 = Detail.Controls(49)
        lblPaymentNotices1 = Detail.Controls(50)
        TextBox5 = Detail.Controls(51)
        TextBox8 = Detail.Controls(52)
        fldSubTotal3 = Detail.Controls(53)
        picRIBA = PageFooter.Controls(0)
        Line10 = PageFooter.Controls(1)
        txtDistri = PageFooter.Controls(2)
        chkContractor = PageFooter.Controls(3)
        chkSurveyor = PageFooter.Controls(4)
        chkEmployer = PageFooter.Controls(5)
        chkFile = PageFooter.Controls(6)
        Line11 = PageFooter.Controls(7)
        txtNotice = PageFooter.Controls(8)
        txtSigned = PageFooter.Controls(9)
        Line12 = PageFooter.Controls(10)
        txtDateIssue = PageFooter.Controls(11)
        TextBox = PageFooter.Controls(12)
        Line13 = PageFooter.Controls(13)
        txtFooterNote = PageFooter.Controls(14)
        TextBox2 = PageFooter.Controls(15)
        txtRIBA = PageFooter.Controls(16)
        TextBox10 = PageFooter.Controls(17)
    End Sub

    ''' <summary>
    ''' Runs when the report requests data. It copies the party names, addresses, references and
    ''' dates into the header fields, then works out and prints the certificate amounts.
    ''' </summary>
    Private Sub ActiveReportProgress_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
        Dim decNetTotal As Decimal
        Dim decGross As Decimal
        Dim decLess As Decimal
        Dim decTotal As Decimal
        Dim decReimburse As Decimal
        Dim decSubTotal2 As Decimal
        Dim decSubTotal3 As Decimal
        Dim decPrevious As Decimal
        Dim decNotices As Decimal

        Dim intInstructionNo As Integer

        txtFldIssuedBy.Text = m_clsData.Issuer(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldSerialNo.Text = m_clsData.SerialNo
        txtFldJobRef.Text = m_clsData.ContractReference
        ' The instruction number goes through Integer, so leading zeros or a decimal form are
        ' normalised before display. The same integer is the key used below to look up the amount
        ' already certified. A value that cannot convert makes CInt throw, and then no amounts are
        ' filled.
        intInstructionNo = CInt(m_clsData.InstructionNo)
        txtFldInstructionNo.Text = CStr(intInstructionNo)
        txtFldDueDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        txtFLDValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        '3 The amount stated in each Certificate is calculated as follows:

        '.1 the total of all amounts which the Contracts Administrator considers to be due to the Contractor from the Employer, on any account, including:
        decGross = m_clsData.GrossValuation
        decLess = m_clsData.RetentionAmount
        ' Gross valuation minus retention gives the first subtotal, which corresponds to clause
        ' .1.
        decTotal = decGross - decLess

        '.2 the total of all amounts which the Contracts Administrator considers to be due to the Employer from the Contractor, on any account; and
        decReimburse = m_clsData.ReimbursementAmount(False)
        ' Amounts due back to the Employer are subtracted next, which corresponds to clause .2.
        decSubTotal2 = decTotal - decReimburse

        '.3 the total of all amounts previously certified as due.
        decPrevious = m_clsData.GetPreviousCertAmount(intInstructionNo)
        decNotices = m_clsData.GetPaymentNoticesAmount
        ' Previously certified amounts and then payment notices are subtracted in turn. Each
        ' intermediate figure is kept so it can be printed on its own row.
        decSubTotal3 = decSubTotal2 - decPrevious
        ' Worked example: gross 10,000 less retention 300 gives 9,700. Less reimbursement 200
        ' gives 9,500. Less previous 6,000 gives 3,500. Less notices 500 gives a net of 3,000. A
        ' negative result is not clamped and prints as it is.
        decNetTotal = decSubTotal3 - decNotices

        txtFldGrossValuation.Text = FormatValue(decGross)
        txtFldRetention.Text = FormatValue(decLess)
        fldSubTotal.Text = FormatValue(decTotal)
        txtFldReimburse.Text = FormatValue(decReimburse)
        FldSubTotal2.Text = FormatValue(decSubTotal2)
        txtFldPrevious.Text = FormatValue(decPrevious)
        fldSubTotal3.Text = FormatValue(decSubTotal3)
        ' The notices row prints a fresh GetPaymentNoticesAmount result rather than decNotices.
        ' The net figure is calculated from the earlier call.
        txtFldPaymentNotices.Text = FormatValue(m_clsData.GetPaymentNoticesAmount)
        txtFldNetAmount.Text = FormatValue(decNetTotal)
        ' The amount in words is derived from the same net figure printed in txtFldNetAmount, so
        ' the two always describe one value.
        txtFldAmountInWords.Text = m_clsData.GetAmountInWords(decNetTotal, False)
        ' The issue date is shown only once the certificate is issued. A draft prints with the
        ' field hidden, although its text was filled above.
        txtFldIssueDate.Visible = m_clsData.IsFormIssued

    End Sub

    ''' <summary>
    ''' Sets the layout every time the header prints. The date and reference rows get fixed Top
    ''' positions in report units. The party rows are then chained, so each label and its field
    ''' start where the field above ends.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtFormHeading.Top = 0.25
        txtSerial.Top = 1.375
        txtJobRef.Top = 1.625
        txtCertNo.Top = 1.875
        txtValuationDate.Top = 2.125
        txtIssueDate.Top = 2.438
        txtDateDue.Top = 2.688
        txtFinalPaymentHint.Top = 2.938

        ' The value fields share the Top of their labels so that each label and value pair lines
        ' up on one row.
        txtFldSerialNo.Top = 1.375
        txtFldJobRef.Top = 1.625
        txtFldInstructionNo.Top = 1.875
        txtFldIssueDate.Top = 2.438
        txtFLDValuationDate.Top = 2.125
        txtFldDueDate.Top = 2.688

        ' Worked example: if the issuer field has Top 0.5 and Height 0.4, the address label and
        ' field start at 0.9. The employer row then starts at 0.9 plus the address field's height.
        ' Changing one height moves every row below it.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        ' This row is placed from the contractor name field, as the other rows are.
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top
    End Sub

    ''' <summary>
    ''' Puts the contract currency symbol from m_clsData on each amount row's currency label,
    ''' including the payment-notice label made visible in the constructor.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()
        txtPoundDetail4.Text = m_clsData.GetCurrency()
        txtPoundDetail5.Text = m_clsData.GetCurrency()
        txtPoundDetail6.Text = m_clsData.GetCurrency()
        txtPoundDetail7.Text = m_clsData.GetCurrency()
        txtPoundHeader9.Text = m_clsData.GetCurrency()
    End Sub

    ''' <summary>
    ''' Picks the footer image. If GetIsCustomLogo returns True, it hands back the custom image
    ''' through imgCustom, which replaces the layout picture and is stretched to fill the picture
    ''' box. Otherwise the layout's own crest stays in place and is shown or hidden by the
    ''' crest-hidden setting.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim imgCustom As Image = Nothing
        With m_clsData
            If .GetIsCustomLogo(imgCustom, "") = True Then
                picRIBA.Image = imgCustom
                picRIBA.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                If m_clsData.GetIsRIBACrestHidden = False Then
                    picRIBA.Visible = True
                Else
                    picRIBA.Visible = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ticks the footer distribution checkboxes from the form's distribution list and writes each
    ''' box's caption as "Role | count | ". Entries not marked IsSend are skipped. Because Option
    ''' Compare Text is on, role names match the constants without regard to case.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim intIndex As Integer
        Dim chkRole As DataDynamics.ActiveReports.CheckBox = Nothing
        Dim sttTemp As sttDistribution()
        Dim strRole As String
        Dim intCount As Integer

        sttTemp = m_clsData.GetDistributionList
        ' With no distribution list, the checkboxes keep the state and captions the layout gives
        ' them.
        If sttTemp Is Nothing Then Exit Sub

        For intIndex = 0 To sttTemp.GetUpperBound(0)
            If sttTemp(intIndex).IsSend = True Then
                Select Case sttTemp(intIndex).Role
                    Case STR_ROLENAME_ISSUER
                        chkRole = chkFile
                    Case STR_ROLENAME_CONTRACTOR
                        chkRole = chkContractor
                    Case STR_ROLENAME_EMPLOYER
                        chkRole = chkEmployer
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        chkRole = chkSurveyor
                End Select
                ' If a box is already ticked, its caption is assumed to be in the "Role | count |
                ' " form written below. Item 1 of the split is its count, and the new HowMany is
                ' added to it. Example: the caption "Contractor | 2 | " plus an entry with HowMany
                ' 1 becomes a count of 3.
                If chkRole IsNot Nothing Then
                    If chkRole.Checked = True Then
                        intCount = CInt(Trim(Split(chkRole.Text, "|", -1, CompareMethod.Text)(1))) + sttTemp(intIndex).HowMany
                    Else
                        intCount = sttTemp(intIndex).HowMany
                    End If
                    ' The box is ticked before its caption is rewritten, so a later entry for the
                    ' same role takes the adding path above.
                    chkRole.Checked = True
                    strRole = sttTemp(intIndex).Role
                    ' The issuer role prints under the file label and the subcontractor role under
                    ' the NSC label. Every other role prints under its own name.
                    Select Case strRole
                        Case STR_ROLENAME_ISSUER
                            strRole = STR_REPORT_FILE
                        Case STR_ROLENAME_SUBCONTRACTOR
                            strRole = STR_REPORT_NSC
                    End Select
                    chkRole.Text = strRole & " | " & intCount & " | "
                End If
            End If
        Next intIndex
    End Sub
End Class
