' Builds a printable interim payment certificate (or stage payment certificate) on an
' ActiveReports report. The constructor loads the layout through InitializeReport and wraps the
' contract, form and project store in a clsCAFgenData object. It then relabels, shows or hides
' controls by form type, and again by form version. When the report runs, FetchData fills in the
' parties and works the payment chain from gross valuation down to the net amount.
' PageHeader_BeforePrint then stacks the party blocks so that each one starts below the one before
' it. Option Compare Text makes string comparisons case-insensitive, including the FormVersion =
' "2011" checks.
Option Compare Text
Imports CaltaDor
Imports SynoNia.clsCommonUI
Imports CAFProjectStore
Imports CAFgenConsts.modPublicValues
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

''' <summary>
''' One ActiveReport serves several contract forms. Its m_enuFormType and m_clsData fields carry the
''' choices made at construction into the later print-time event handlers.
''' </summary>
Public Class ActiveReportInterim11
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' The order here matters. InitializeReport must bind the control fields before anything
    ''' touches them, and m_clsData must exist before SetCurrency and SetCustomLogo read from it.
    ''' The form-type branches run before the 2011 block, so that block's settings win where both
    ''' set the same control.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As InterimCertificateType, ByVal contract As ContractType, ByVal ps As ProjectStore)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeReport()

        'Add any initialization after the InitReport() call.
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is attached before any later call reads m_clsData, so every value read
        ' afterwards comes from this certificate.
        m_clsData.Form = form
        SetCurrency()
        m_enuFormType = formType
        ' The standard logo slot is set up first. The JCT Short Form branch below calls this again
        ' with True, which hides this slot and uses picBRIROVIO80 instead.
        SetCustomLogo(False)
        ' JCT 80 hides the whole Detail section, which holds the amount lines. FetchData skips
        ' filling the amount fields for this type to match.
        If formType = FormType.InterimJCT80 Then

            ' For JCT 80 the third date row becomes a Contract Sum label. A 2011 form version
            ' later renames that row to "Due date:".
            txtNote.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."

            txtValuationDate.Text = "Valuation date:"
            txtIssueDate.Text = "Issue date:"
            txtFinalDate.Text = "Contract Sum:"
            Detail.Visible = False
            txtFooterNoteJCT98.Visible = False
            txtBRIROVIO.Text = "© BRIROVIO Publications Ltd 1990"
            SetCustomLogo(True)

        ElseIf (formType = FormType.InterimSBC05 OrElse formType = FormType.InterimSBC11) Then
            ' The SBC branches hide the second heading and the certify texts, then turn on
            ' TextBox46 in the Detail section instead.
            txtFormHeading2.Visible = False
            txtFooterNoteJCT98.Text = "F501A     for SBC 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

            txtCertify.Visible = False 'use no10 in PageFooter
            txtCertify2.Visible = False 'use note10 in PageFooter
            txtCertify3.Visible = False 'use note10 in PageFooter
            txtCertify4.Visible = False 'use note 10 in detail

            ' TextBox46 keeps its layout text and position here. Only the stage payment branch
            ' rewrites and moves it.
            TextBox46.Visible = True


        ElseIf (formType = FormType.InterimSBCSCOT05 OrElse formType = FormType.InterimSBCSCOT11) Then
            txtFormHeading2.Visible = False
            txtFooterNoteJCT98.Text = "F801A     for SBC/SCOT 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

            txtCertify.Visible = False 'use no10 in PageFooter
            txtCertify2.Visible = False 'use note10 in PageFooter
            txtCertify3.Visible = False 'use note10 in PageFooter
            txtCertify4.Visible = False 'use note 10 in detail

            TextBox46.Visible = True

        ElseIf formType = FormType.StagePaymentCertificateOther Then

            txtFormHeading2.Visible = False
            ' The footer names the generic contract form, so the text follows the contract that
            ' was passed in rather than a fixed form.
            txtFooterNoteJCT98.Text = "G501a     for " & contract.GetContractForm.GetGenericContractName.ToString
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            txtCertify.Visible = False 'use no10 in PageFooter
            txtCertify2.Visible = False 'use note10 in PageFooter
            txtCertify3.Visible = False 'use note10 in PageFooter
            txtCertify4.Visible = False 'use note 10 in detail
            TextBox46.Visible = True
            TextBox46.Text = "The employer shall in addition pay the amount of relevant sales tax properly chargeable"
            ' Location and Size are in report units and are measured from the top-left of the
            ' Detail section. These values move and resize the controls from where the layout file
            ' placed them.
            TextBox46.Location = New PointF(5.625F, 2.313F)
            txtVAT.Text = "All amounts are exclusive of VAT or other relevant sales tax."
            txtVAT.Size = New SizeF(1.382F, 0.25F)

            ' This heading is replaced with "Interim Certificate" in FetchData when the form
            ' version is 2011.
            txtFormHeading.Text = "Stage Payment Certificate"
            txtRetention.Text = "Deductions as detailed on the Statement of Deductions"


        End If

        ' The draft marker is only ever switched on here. An issued form keeps the layout's own
        ' visibility for txtDraft.
        If Not m_clsData.IsFormIssued Then txtDraft.Visible = True

        ' Both branches set the signature footer's visibility, so the layout's default does not
        ' matter. With VAT applied, the signature block is hidden.
        If m_clsData.IsVATApplied(False) Then
            GroupFooterSignature.Visible = False
        Else
            GroupFooterSignature.Visible = True
        End If

        If m_clsData.FormVersion = "2011" Then

            ' {0,5} right-aligns the form code in a field at least five characters wide. A
            ' four-character code gets one leading space, and a longer code is not cut.
            txtFooterNoteJCT98.Text = String.Format("{0,5}     for {1} ", m_clsData.FormCode, m_clsData.FormOfContract2)
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"

            txtFinalPaymentHint.Visible = True
            ' The final payment hint is filled here from the raw date string. FetchData fills it
            ' again with the same call.
            txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)

            txtValuationDate.Visible = True
            ' This replaces the "Contract Sum:" label that JCT 80 set, so a 2011 form always
            ' labels this row as the due date.
            txtFinalDate.Text = "Due date:"
            txtFinalDate.Visible = True
            txtFldValuationDate.Visible = True
            txtFldFinalDate.Visible = True
            txtFinalPaymentHint.Visible = True
            ' The payment notices label, line, amount and currency controls are shown only for
            ' 2011 forms. Their amount is filled in FetchData.
            txtFldPaymentNotices.Visible = True
            lblPaymentNotices1.Visible = True
            lblPaymentNotices2.Visible = True
            LineNotice.Visible = True
            txtPoundHeader9.Visible = True
            ' The issue date field shows only for issued forms, which mirrors the draft marker set
            ' earlier.
            txtFldIssueDate.Visible = m_clsData.IsFormIssued
            txtDateContract.Text = "Contract dated:"

        End If

    End Sub


#Region "ActiveReports Designer generated code"
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderSignature As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterSignature As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtValuationDate As DataDynamics.ActiveReports.TextBox
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtSerial As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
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
    Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtFldValuationDate As DataDynamics.ActiveReports.TextBox
    Private txtFldFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtFinalPaymentHint As DataDynamics.ActiveReports.TextBox
    Private txtCertify4 As DataDynamics.ActiveReports.TextBox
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
    Private txtCertify As DataDynamics.ActiveReports.TextBox
    Private Line11 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail7 As DataDynamics.ActiveReports.TextBox
    Private txtNetAmt As DataDynamics.ActiveReports.TextBox
    Private Line12 As DataDynamics.ActiveReports.Line
    Private Line13 As DataDynamics.ActiveReports.Line
    Private Line14 As DataDynamics.ActiveReports.Line
    Private txtCertifyAmt As DataDynamics.ActiveReports.TextBox
    Private txtCertifyAmt2 As DataDynamics.ActiveReports.TextBox
    Private txtCertifyAmt3 As DataDynamics.ActiveReports.TextBox
    Private txtCertifyAmt4 As DataDynamics.ActiveReports.TextBox
    Private txtCertify2 As DataDynamics.ActiveReports.TextBox
    Private txtCertify3 As DataDynamics.ActiveReports.TextBox
    Private txtVAT As DataDynamics.ActiveReports.TextBox
    Private txtFldGrossValuation As DataDynamics.ActiveReports.TextBox
    Private txtFldRetention As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal As DataDynamics.ActiveReports.TextBox
    Private txtFldReimburse As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal2 As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevious As DataDynamics.ActiveReports.TextBox
    Private txtFldNetAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
    Private TextBox46 As DataDynamics.ActiveReports.TextBox
    Private txtFldPaymentNotices As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader9 As DataDynamics.ActiveReports.TextBox
    Private LineNotice As DataDynamics.ActiveReports.Line
    Private lblPaymentNotices2 As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices1 As DataDynamics.ActiveReports.TextBox
    Private TextBox25 As DataDynamics.ActiveReports.TextBox
    Private TextBox26 As DataDynamics.ActiveReports.TextBox
    Private Line41 As DataDynamics.ActiveReports.Line
    Private Line49 As DataDynamics.ActiveReports.Line
    Private txtFooterNoteJCT98 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private Textbox80 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO80 As DataDynamics.ActiveReports.Picture

    ''' <summary>
    ''' Loads the layout from the embedded .rpx resource, then binds each field by section name and
    ''' by control index. The indices must follow the order of controls in the layout file. If the
    ''' layout were reordered, a field would get the wrong control, or the DirectCast would throw
    ''' when the control types differ. Every control field stays Nothing until this runs.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterim11.rpx")
        Me.PageHeader = DirectCast(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderSignature = DirectCast(Me.Sections("GroupHeaderSignature"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = DirectCast(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterSignature = DirectCast(Me.Sections("GroupFooterSignature"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = DirectCast(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.txtFormHeading = DirectCast(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = DirectCast(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = DirectCast(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = DirectCast(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = DirectCast(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = DirectCast(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = DirectCast(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = DirectCast(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = DirectCast(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = DirectCast(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = DirectCast(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtValuationDate = DirectCast(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtIssueDate = DirectCast(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalDate = DirectCast(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = DirectCast(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = DirectCast(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = DirectCast(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = DirectCast(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = DirectCast(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = DirectCast(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = DirectCast(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = DirectCast(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = DirectCast(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = DirectCast(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = DirectCast(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = DirectCast(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = DirectCast(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = DirectCast(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = DirectCast(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = DirectCast(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = DirectCast(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldValuationDate = DirectCast(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = DirectCast(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = DirectCast(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = DirectCast(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.TextBox)
        ' Detail controls are numbered from zero again, separately from the PageHeader controls.
        Me.txtCertify4 = DirectCast(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtGross = DirectCast(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtLess = DirectCast(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtRetention = DirectCast(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtSubtotal = DirectCast(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail1 = DirectCast(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = DirectCast(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line6 = DirectCast(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtLess2 = DirectCast(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtReimburse = DirectCast(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = DirectCast(Me.Detail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.Line8 = DirectCast(Me.Detail.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line9 = DirectCast(Me.Detail.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtSubtotal1 = DirectCast(Me.Detail.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtLess3 = DirectCast(Me.Detail.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevious = DirectCast(Me.Detail.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.Line10 = DirectCast(Me.Detail.Controls(16), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = DirectCast(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = DirectCast(Me.Detail.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail4 = DirectCast(Me.Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail5 = DirectCast(Me.Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail6 = DirectCast(Me.Detail.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtCertify = DirectCast(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.Line11 = DirectCast(Me.Detail.Controls(23), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail7 = DirectCast(Me.Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtNetAmt = DirectCast(Me.Detail.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.Line12 = DirectCast(Me.Detail.Controls(26), DataDynamics.ActiveReports.Line)
        Me.Line13 = DirectCast(Me.Detail.Controls(27), DataDynamics.ActiveReports.Line)
        Me.Line14 = DirectCast(Me.Detail.Controls(28), DataDynamics.ActiveReports.Line)
        Me.txtCertifyAmt = DirectCast(Me.Detail.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt2 = DirectCast(Me.Detail.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt3 = DirectCast(Me.Detail.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt4 = DirectCast(Me.Detail.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtCertify2 = DirectCast(Me.Detail.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtCertify3 = DirectCast(Me.Detail.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = DirectCast(Me.Detail.Controls(35), DataDynamics.ActiveReports.TextBox)
        Me.txtFldGrossValuation = DirectCast(Me.Detail.Controls(36), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetention = DirectCast(Me.Detail.Controls(37), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal = DirectCast(Me.Detail.Controls(38), DataDynamics.ActiveReports.TextBox)
        Me.txtFldReimburse = DirectCast(Me.Detail.Controls(39), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal2 = DirectCast(Me.Detail.Controls(40), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevious = DirectCast(Me.Detail.Controls(41), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount = DirectCast(Me.Detail.Controls(42), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = DirectCast(Me.Detail.Controls(43), DataDynamics.ActiveReports.TextBox)
        Me.TextBox46 = DirectCast(Me.Detail.Controls(44), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPaymentNotices = DirectCast(Me.Detail.Controls(45), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader9 = DirectCast(Me.Detail.Controls(46), DataDynamics.ActiveReports.TextBox)
        Me.LineNotice = DirectCast(Me.Detail.Controls(47), DataDynamics.ActiveReports.Line)
        Me.lblPaymentNotices2 = DirectCast(Me.Detail.Controls(48), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices1 = DirectCast(Me.Detail.Controls(49), DataDynamics.ActiveReports.TextBox)
        ' The signature footer holds only two text boxes and two lines, and the constructor hides
        ' or shows them together as a section.
        Me.TextBox25 = DirectCast(Me.GroupFooterSignature.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox26 = DirectCast(Me.GroupFooterSignature.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line41 = DirectCast(Me.GroupFooterSignature.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line49 = DirectCast(Me.GroupFooterSignature.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtFooterNoteJCT98 = DirectCast(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = DirectCast(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = DirectCast(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Textbox80 = DirectCast(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO80 = DirectCast(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Picture)
    End Sub


#End Region

#Region "declare row positions for parties involved "
    ''' <summary>
    ''' The single data source for the report. It is created in the constructor and read by
    ''' FetchData, SetCurrency and SetCustomLogo, so none of these can run before construction
    ''' finishes.
    ''' </summary>
    Private m_clsData As clsCAFgenData

    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    ''' <summary>
    ''' Kept from the constructor so that FetchData can skip the amount fields for JCT 80, whose
    ''' Detail section is hidden.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType


#End Region

    ''' <summary>
    ''' Runs when the report asks for data. It fills the header party fields, computes the
    ''' certificate amounts, and for 2011 forms refreshes the date fields and headings.
    ''' </summary>
    Private Sub ActiveReportInterim_FetchData(ByVal sender As Object, _
           ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData

        ' Uses the default indexed property of m_clsData with the argument False.
        txtFldIssuedBy.Text = m_clsData(False)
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

        'interim payments
        Dim grossValuation, decRetentionAmount, decSubTotal As Decimal
        Dim decReimbursementAmount, decSubTotalReimbursement, decActualPreviousWithheld, decPaymentNoticesAmount As Decimal

        Dim decNetPaymentWithheld As Decimal
        ' The same integer is shown as the instruction number and passed to the lookup of
        ' previously certified amounts, so the printed number always matches the one used in that
        ' lookup.
        Dim intInstructionNo As Integer = CType(m_clsData.InstructionNo, Integer)

        txtFldInstructionNo.Text = CStr(intInstructionNo)

        txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        grossValuation = m_clsData.GrossValuation
        decRetentionAmount = m_clsData.RetentionAmount
        ' The amounts chain, each step feeding the next. Gross 100000 less retention 3000 gives
        ' 97000. Less reimbursement 2000 gives 95000. Less previous 60000 and payment notices 5000
        ' gives a net of 30000. Nothing here stops a negative result when earlier amounts exceed
        ' the subtotal.
        decSubTotal = grossValuation - decRetentionAmount
        decReimbursementAmount = m_clsData.ReimbursementAmount(False)
        ' The reimbursement amount is subtracted from the subtotal here, not added.
        decSubTotalReimbursement = decSubTotal - decReimbursementAmount
        decActualPreviousWithheld = m_clsData.GetInterimPreviousCertifiedAmount(intInstructionNo, False, False)
        decPaymentNoticesAmount = m_clsData.GetPaymentNoticesAmount()
        ' Payment notices reduce the net amount but are not included in the printed previous
        ' figure. The notices amount is printed on its own only on 2011 forms.
        decNetPaymentWithheld = decSubTotalReimbursement - (decActualPreviousWithheld + decPaymentNoticesAmount)

        ' Amounts are computed for every form type but only written when the Detail section is
        ' shown.
        If m_enuFormType <> CAFgenConsts.modPublicValues.FormType.InterimJCT80 Then
            txtFldGrossValuation.Text = FormatValue(grossValuation)
            txtFldRetention.Text = FormatValue(decRetentionAmount)
            txtFldSubTotal.Text = FormatValue(decSubTotal)
            txtFldReimburse.Text = FormatValue(decReimbursementAmount)
            txtFldSubTotal2.Text = FormatValue(decSubTotalReimbursement)
            txtFldPrevious.Text = FormatValue(decActualPreviousWithheld)
            txtFldNetAmount.Text = FormatValue(decNetPaymentWithheld)

            ' The amount in words comes from the same net decimal as the figure above it, so the
            ' two always agree.
            txtFldAmountInWords.Text = m_clsData.GetAmountInWords(decNetPaymentWithheld, False)
        End If
        ' Repeats part of the constructor's 2011 setup at fetch time and also sets the headings.
        ' This replaces the "Stage Payment Certificate" heading when that form type has version
        ' 2011.
        If m_clsData.FormVersion = "2011" Then
            txtFormHeading.Text = "Interim Certificate"
            txtFormHeading2.Text = ""
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"

            txtFinalDate.Visible = True
            txtFldValuationDate.Visible = True
            txtFinalDate.Visible = True
            txtFinalPaymentHint.Visible = True

            txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            ' The final date row, relabelled "Due date:" in the constructor, is filled with the
            ' due date from GetDueDate.
            txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            ' CStr is used here instead of FormatValue, so this amount takes the decimal's plain
            ' string form without the formatting the other amounts get.
            txtFldPaymentNotices.Text = CStr(m_clsData.GetPaymentNoticesAmount())
        End If
    End Sub

    ''' <summary>
    ''' Runs before the page header prints. The right-hand rows get fixed tops spaced 0.25 report
    ''' units apart, starting at 1.063, with the payment hint at 2.5. The left-hand party blocks are
    ''' then chained by height.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtSerial.Top = 1.063F
        txtJobRef.Top = 1.313F
        txtCertNo.Top = 1.563F
        txtValuationDate.Top = 1.813F
        txtIssueDate.Top = 2.063F
        txtFinalDate.Top = 2.313F

        txtFinalPaymentHint.Top = 2.5F

        ' issue by and to ///////////////////////////////////////////////
        txtFldSerialNo.Top = 1.063F
        txtFldJobRef.Top = 1.313F
        txtFldInstructionNo.Top = 1.563F
        txtFldValuationDate.Top = 1.813F
        txtFldIssueDate.Top = 2.063F
        txtFldFinalDate.Top = 2.313F
        ' Each label starts at the top of the field above it plus that field's height, and its
        ' value field is aligned to it. If the issuer field has top 0.5 and height 0.2, the
        ' address row starts at 0.7 and every later block moves down with it.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top
    End Sub

    ''' <summary>
    ''' Writes the same currency symbol from m_clsData into every currency label, so it must run
    ''' after m_clsData and its form are set.
    ''' </summary>
    Private Sub SetCurrency()
        'set currency
        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()
        txtPoundDetail4.Text = m_clsData.GetCurrency()
        txtPoundDetail5.Text = m_clsData.GetCurrency()
        txtPoundDetail6.Text = m_clsData.GetCurrency()
        txtPoundDetail7.Text = m_clsData.GetCurrency()
        ' txtPoundHeader9 sits beside the payment notices amount, which is visible only on 2011
        ' forms.
        txtPoundHeader9.Text = m_clsData.GetCurrency()
    End Sub
    ''' <summary>
    ''' Exactly one of the two logo slots is used. True selects picBRIROVIO80, and the other slot is
    ''' always hidden. A custom logo is stretched into the chosen slot; picBRIROVIO keeps the
    ''' layout's visibility and picBRIROVIO80 is shown. Without a custom logo, the crest shows unless
    ''' it is set to be hidden.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)

        ' Both locals are handed to GetIsCustomLogo to be filled. The image is used only when that
        ' call returns True.
        Dim oImage As Image = Nothing
        Dim strLogoPath As String = ""

        If Not blnIs80Contract Then
            ' A custom logo replaces the image in the standard slot, and the crest setting is not
            ' consulted in that case.
            If m_clsData.GetIsCustomLogo(oImage, strLogoPath) Then
                Me.picBRIROVIO.Image = oImage
                Me.picBRIROVIO.SizeMode = SizeModes.Stretch
            Else
                If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                    picBRIROVIO.Visible = True
                Else
                    picBRIROVIO.Visible = False
                End If
            End If
            ' The JCT 80 slot is hidden on this path, so a later call with True can show it again.
            Me.picBRIROVIO80.Visible = False

        Else


            ' The JCT 80 path repeats the same custom-logo and crest choice for the alternate
            ' slot.
            If m_clsData.GetIsCustomLogo(oImage, strLogoPath) Then
                Me.picBRIROVIO80.Image = oImage
                Me.picBRIROVIO80.SizeMode = SizeModes.Stretch
                Me.picBRIROVIO80.Visible = True
            Else
                If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                    picBRIROVIO80.Visible = True
                Else
                    picBRIROVIO80.Visible = False
                End If
            End If
            ' Hiding the standard slot here undoes the crest visibility set by the earlier call
            ' with False from the constructor.
            Me.picBRIROVIO.Visible = False

        End If

    End Sub


End Class
