' Builds a printable final certificate or final statement for one contract, choosing its captions,
' footer texts, logo and visible sections by form type. The constructor first binds every layout
' control through InitializeReport, then wraps the contract and project store in a clsCAFgenData
' and reconfigures the report in a fixed sequence of form-type blocks. When the report engine
' raises FetchData, the handler fills names, addresses, dates and the payment figures from that
' same data object, and PageHeader_BeforePrint then restacks the header rows under their value
' boxes. SetCurrency and SetCustomLogo are helpers the constructor calls while it sets the report
' up. Option Compare Text makes string comparisons here, such as the form version check, ignore
' letter case.
Option Compare Text
Imports System.Drawing
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore

''' <summary>
''' Derives from the ActiveReports base report, which supplies LoadLayout, the Sections collection
''' and the FetchData event used below. Form-specific texts and visibility are set in the
''' constructor, while amounts and strikeout fonts are set at fetch time.
''' </summary>
Public Class ActiveReportFinal11
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Created in the constructor and read by every other method; it supplies the form, issue
    ''' state, party details, amounts, dates, currency, VAT rate and logo settings.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Kept so that FetchData can decide how the previously certified total is summed for this form
    ''' type.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objContract As ContractType

    ''' <summary>
    ''' Excludes this constructor from CLS compliance checking.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(formType As CAFgenConsts.modPublicValues.FormType, form As FinalCertificateType, contract As ContractType, ps As ProjectStore)
        ' Must come first, because every control and section field used below is Nothing until
        ' InitializeReport assigns it.
        InitializeReport()
        Me.m_objContract = contract
        Me.m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is assigned before IsFormIssued, IsVATApplied and FormVersion are read further
        ' down, so those queries run on a data object that already holds this form.
        Me.m_clsData.Form = form
        Me.m_enuFormType = formType

        ' The draft marker is only ever switched on here, never off; for an issued form it keeps
        ' the visibility the layout gives it.
        If Not Me.m_clsData.IsFormIssued Then
            Me.txtDraft.Visible = True
        End If

        Call SetCurrency()
        ' Exactly one of the two footers is shown. The VAT footer prints when VAT applies and the
        ' generic footer prints otherwise, so a form never carries both blocks.
        Me.GroupFooterGeneric.Visible = Not Me.m_clsData.IsVATApplied(False)
        Me.GroupFooterVAT.Visible = Not Me.GroupFooterGeneric.Visible

        ' This call prepares picRIBA98 and hides picture80. For JCT80 the second call below
        ' reverses that by hiding picRIBA98 and deciding picture80 instead, so the two calls must
        ' stay in this order.
        Call SetCustomLogo(False)
        ' JCT80 prints its amounts from GroupHeaderJCT80 and hides Detail. For that reason
        ' FetchData writes each figure to both the Detail box and its matching 80 box.
        If formType = FormType.FinalCertJCT80 Then
            Call SetCustomLogo(True)
            Me.lineJCT98.Visible = False
            Me.txtFooterNote80.Visible = True
            Me.txtFooterNote98.Visible = False
            Me.txtRIBA80.Visible = True
            Me.txtRIBA98.Visible = False
            ' JCT80 relabels both date captions, but the form version block further down can
            ' replace the txtDateFinal caption again.
            Me.txtDateIssue.Text = "Issue date:"
            Me.txtDateFinal.Text = "Contract sum:"

            Me.GroupHeaderJCT80.Visible = True
            Me.Detail.Visible = False
        End If

        If formType = FormType.FinalCertSBC05 Or formType = FormType.FinalCertSBCSCOT05 Then
            Me.txtFooterNote80.Visible = False
            Me.txtFooterNote98.Visible = True
            Me.txtRIBA80.Visible = False
            Me.txtRIBA98.Visible = True

            If formType = FormType.FinalCertSBCSCOT05 Then
                ' Footer texts for the Scottish 05 variant; plain SBC 05 takes the Else branch.
                Me.txtFooterNote98.Text = "F852A     for SBC/SCOT 05"
                Me.txtRIBA98.Text = "© RIBA Enterprises Ltd 2007"
            Else
                Me.txtFooterNote98.Text = "F552A     for SBC 05"
                Me.txtRIBA98.Text = "© RIBA Enterprises Ltd 2006"
            End If

            ' The advance payment wording in txtNote3 matches FetchData, which adds AdvancePayment
            ' to the certified total for these form types.
            Me.txtNote.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
            Me.txtNote3.Text = "Sum of amounts already stated as due in Interim Certificates plus amount of any advance payment"
            Me.TextBox80.Visible = True
        End If

        If formType = FormType.FinalCertSBC11 Or formType = FormType.FinalCertSBCSCOT11 Then
            Me.txtFooterNote80.Visible = False
            Me.txtFooterNote98.Visible = True
            Me.txtRIBA80.Visible = False
            Me.txtRIBA98.Visible = True

            If formType = FormType.FinalCertSBCSCOT11 Then
                Me.txtFooterNote98.Text = "          for SBC/SCOT"
                Me.txtRIBA98.Text = "© RIBA Enterprises Ltd 2011"
            Else
                Me.txtFooterNote98.Text = "          for SBC"
                Me.txtRIBA98.Text = "© RIBA Enterprises Ltd 2011"
            End If

            Me.txtNote.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
            Me.txtNote3.Text = "Sum of amounts already stated as due in Interim Certificates plus amount of any advance payment"
            Me.TextBox80.Visible = True
        End If

        ' Both DB05 statements, the employer one and the contractor one, reuse the certificate
        ' layout retitled as a statement and show the serial number caption and value.
        If (formType = FormType.FinalStatementDB05) Or (formType = FormType.FinalStatementContractorDB05) Then
            Me.txtFooterNote80.Visible = False
            Me.txtFooterNote98.Visible = True
            Me.txtRIBA80.Visible = False
            Me.txtRIBA98.Visible = True
            Me.txtFormHeading.Text = "Final Statement"
            Me.txtFormHeading2.Text = " DB "
            ' Constructing a Font from a prototype and a style replaces the whole style, so the
            ' heading suffix becomes plain bold even if the layout gave it other styles.
            Me.txtFormHeading2.Font = New Font(Me.txtFormHeading2.Font, FontStyle.Bold)
            Me.txtFormHeading2.Visible = True
            Me.txtDateIssue.Text = "Date of submission:"
            Me.txtSerial.Visible = True
            Me.txtFldSerialNo.Visible = True
            ' The two DB05 variants differ only in direction. The employer statement reads From
            ' Employer and To Contractor and is signed by or for the Employer, while the
            ' contractor statement reverses both labels and is signed by the Contractor.
            If formType = FormType.FinalStatementDB05 Then
                Me.txtIssuedBy.Text = "Employer's Agent:"
                Me.txtEmployer.Text = "From Employer:"
                Me.txtContractor.Text = "To Contractor:"
                Me.txtNotice.Text = "To be signed by or for the Employer"
            Else
                Me.txtIssuedBy.Text = "Employer's Agent:"
                Me.txtEmployer.Text = "To Employer:"
                Me.txtContractor.Text = "From Contractor:"
                Me.txtNotice.Text = "To be signed by the Contractor"
            End If
            ' The footer note text is set after the shared footer switches above, so this DB value
            ' is the one that prints.
            Me.txtFooterNote98.Text = "              DB "
            Me.txtFooterNote98.Visible = True
            Me.txtRIBA98.Text = "© RIBA Enterprises Ltd 2009"
            Me.txtNote.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
            Me.txtNote2.Text = "Contract sum as adjusted as necessary"
            Me.txtNote3.Text = "Less sum of the amounts already paid"
            Me.txtNote4.Text = "Balance due"

            ' DB statements hide txtNote5 and show txtFinalPay; certificate forms leave both as
            ' the layout has them.
            Me.txtNote5.Visible = False
            Me.txtFinalPay.Visible = True
            Me.TextBox80.Visible = True
        End If

        If (formType = FormType.FinalStatementDB11) Or (formType = FormType.FinalStatementContractorDB11) Then
            Me.txtFooterNote80.Visible = False
            Me.txtFooterNote98.Visible = True
            Me.txtRIBA80.Visible = False
            Me.txtRIBA98.Visible = True

            Me.txtFormHeading.Text = "Final Statement"
            Me.txtFormHeading2.Text = "    DB     "
            Me.txtFormHeading2.Font = New Font(Me.txtFormHeading2.Font, FontStyle.Bold)
            Me.txtFormHeading2.Visible = True

            Me.txtDateIssue.Text = "Date of submission:"
            Me.txtSerial.Visible = True
            Me.txtFldSerialNo.Visible = True
            ' The direction labels and signature notice split the same way as in the DB05 block.
            If formType = FormType.FinalStatementDB11 Then
                Me.txtIssuedBy.Text = "Employer's Agent:"
                Me.txtEmployer.Text = "From Employer:"
                Me.txtContractor.Text = "To Contractor:"
                Me.txtNotice.Text = "To be signed by or for the Employer"
            Else
                Me.txtIssuedBy.Text = "Employer's Agent:"
                Me.txtEmployer.Text = "To Employer:"
                Me.txtContractor.Text = "From Contractor:"
                Me.txtNotice.Text = "To be signed by the Contractor"

            End If
            Me.txtFooterNote98.Text = "              DB "
            Me.txtFooterNote98.Visible = True
            Me.txtRIBA98.Text = "© RIBA Enterprises Ltd 2011"
            Me.txtNote.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
            Me.txtNote2.Text = "Contract sum as adjusted as necessary"
            Me.txtNote3.Text = "Less sum of the amounts already paid"
            Me.txtNote4.Text = "Balance due"
            Me.txtNote5.Visible = False
            Me.txtFinalPay.Visible = True
            Me.TextBox80.Visible = True

        End If

        If Me.m_clsData.FormVersion = "2011" Then
            Me.txtRIBA98.Text = "© RIBA Enterprises Ltd 2011"
            Me.txtDateIssue.Visible = True
            Me.txtDateFinal.Visible = True
            Me.txtDateFinal.Text = "Due date:"
            Me.txtFldFinalDate.Visible = True
            ' The issue date value appears only once the form is issued and stays hidden on
            ' drafts.
            Me.txtFldIssueDate.Visible = Me.m_clsData.IsFormIssued()

            ' Both branches below fill the hint the same way, with the final date of payment
            ' returned as a raw string.
            Me.txtFinalPaymentHint.Visible = True

            If formType = FormType.FinalCertSBC05 OrElse Me.m_enuFormType = FormType.FinalCertSBCSCOT05 Then
                Me.txtFinalPaymentHint.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)

            Else
                Me.txtFinalPaymentHint.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)

            End If
        End If
    End Sub

    Public Sub InitializeReport()
        ' Loads the layout embedded as a resource whose name is built from the namespace and the
        ' runtime type name, here CAFgenEditor.ActiveReportFinal11.rpx.
        Me.LoadLayout(Me.GetType(), "CAFgenEditor." & Me.GetType.Name & ".rpx")
        ' Sections are looked up by name but controls are taken by position. The layout must
        ' therefore keep each section's controls in exactly this order. If two controls of
        ' different kinds swap places, CType throws InvalidCastException; if two TextBoxes swap,
        ' the wrong box is bound without any error.
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterGeneric = CType(Me.Sections("GroupFooterGeneric"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooterVAT = CType(Me.Sections("GroupFooterVAT"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Page header positions 0 to 29 hold the captions and value boxes for the parties, works,
        ' dates, serial number, headings and payment hint.
        Me.txtDateIssue = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtDateFinal = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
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
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        ' The JCT80 group header holds the 80 copies of the amount, currency and direction boxes,
        ' which are visible only for JCT80.
        Me.txtFldAmountPreviouslyCertified80 = CType(Me.GroupHeaderJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox10 = CType(Me.GroupHeaderJCT80.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.TextBox11 = CType(Me.GroupHeaderJCT80.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.TextBox12 = CType(Me.GroupHeaderJCT80.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.TextBox13 = CType(Me.GroupHeaderJCT80.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line35 = CType(Me.GroupHeaderJCT80.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtPoundHeader1 = CType(Me.GroupHeaderJCT80.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line36 = CType(Me.GroupHeaderJCT80.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtPoundHeader2 = CType(Me.GroupHeaderJCT80.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.Line37 = CType(Me.GroupHeaderJCT80.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtPoundHeader3 = CType(Me.GroupHeaderJCT80.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Line38 = CType(Me.GroupHeaderJCT80.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line39 = CType(Me.GroupHeaderJCT80.Controls(12), DataDynamics.ActiveReports.Line)
        Me.Line40 = CType(Me.GroupHeaderJCT80.Controls(13), DataDynamics.ActiveReports.Line)
        Me.TextBox17 = CType(Me.GroupHeaderJCT80.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.TextBox19 = CType(Me.GroupHeaderJCT80.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.TextBox20 = CType(Me.GroupHeaderJCT80.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtToContractor80 = CType(Me.GroupHeaderJCT80.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtToEmployer80 = CType(Me.GroupHeaderJCT80.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.TextBox23 = CType(Me.GroupHeaderJCT80.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.TextBox24 = CType(Me.GroupHeaderJCT80.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords80 = CType(Me.GroupHeaderJCT80.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSumAdjusted80 = CType(Me.GroupHeaderJCT80.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountRemaining80 = CType(Me.GroupHeaderJCT80.Controls(23), DataDynamics.ActiveReports.TextBox)
        ' Detail holds the amount rows, notes, direction labels and VAT text used by every form
        ' type except JCT80.
        Me.txtFldAmountPreviouslyCertified = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line30 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.Line31 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Line32 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line33 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.Line)
        Me.Line34 = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Line)
        Me.txtNote5 = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtNote6 = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtNote7 = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtToContractor = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtToEmployer = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtNoticeDelete = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSumAdjusted = CType(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountRemaining = CType(Me.Detail.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.TextBox80 = CType(Me.Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPay = CType(Me.Detail.Controls(25), DataDynamics.ActiveReports.TextBox)
        ' The generic footer holds the signature notice and the day boxes, plus the two JCT lines;
        ' the constructor hides lineJCT98 for JCT80.
        Me.txtNotice = CType(Me.GroupFooterGeneric.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox26 = CType(Me.GroupFooterGeneric.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line43 = CType(Me.GroupFooterGeneric.Controls(2), DataDynamics.ActiveReports.Line)
        Me.txtTerms = CType(Me.GroupFooterGeneric.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtDayAfter = CType(Me.GroupFooterGeneric.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txt14th = CType(Me.GroupFooterGeneric.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txt21st = CType(Me.GroupFooterGeneric.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txt28th = CType(Me.GroupFooterGeneric.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.lineJCT80 = CType(Me.GroupFooterGeneric.Controls(8), DataDynamics.ActiveReports.Line)
        Me.lineJCT98 = CType(Me.GroupFooterGeneric.Controls(9), DataDynamics.ActiveReports.Line)
        ' The VAT footer holds the VAT rate, the VAT amount and the VAT-inclusive total, with
        ' their currency boxes.
        Me.txtPercentage2 = CType(Me.GroupFooterVAT.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox34 = CType(Me.GroupFooterVAT.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.TextBox35 = CType(Me.GroupFooterVAT.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line45 = CType(Me.GroupFooterVAT.Controls(3), DataDynamics.ActiveReports.Line)
        Me.Line46 = CType(Me.GroupFooterVAT.Controls(4), DataDynamics.ActiveReports.Line)
        Me.txtPoundFooter1 = CType(Me.GroupFooterVAT.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundFooter2 = CType(Me.GroupFooterVAT.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line47 = CType(Me.GroupFooterVAT.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line48 = CType(Me.GroupFooterVAT.Controls(8), DataDynamics.ActiveReports.Line)
        Me.Line49 = CType(Me.GroupFooterVAT.Controls(9), DataDynamics.ActiveReports.Line)
        Me.TextBox41 = CType(Me.GroupFooterVAT.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Line50 = CType(Me.GroupFooterVAT.Controls(11), DataDynamics.ActiveReports.Line)
        Me.TextBox42 = CType(Me.GroupFooterVAT.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtPercentage = CType(Me.GroupFooterVAT.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.Line51 = CType(Me.GroupFooterVAT.Controls(14), DataDynamics.ActiveReports.Line)
        Me.txtFldVATAmount = CType(Me.GroupFooterVAT.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATPlusNet = CType(Me.GroupFooterVAT.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.Line44 = CType(Me.GroupFooterVAT.Controls(17), DataDynamics.ActiveReports.Line)
        Me.TextBox43 = CType(Me.GroupFooterVAT.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.TextBox44 = CType(Me.GroupFooterVAT.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.Line52 = CType(Me.GroupFooterVAT.Controls(20), DataDynamics.ActiveReports.Line)
        ' The page footer contains both the 98 and 80 footer sets, and the constructor shows one
        ' set and hides the other.
        Me.txtFooterNote98 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.picRIBA98 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Picture)
        Me.txtRIBA98 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.picture80 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Picture)
        Me.txtFooterNote80 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtRIBA80 = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.TextBox38 = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.TextBox)
    End Sub
    ''' <summary>
    ''' The sections are declared WithEvents so that handlers can attach with Handles, as
    ''' PageHeader_BeforePrint does. They are assigned in InitializeReport from the loaded layout.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents GroupHeaderJCT80 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooterGeneric As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents GroupFooterVAT As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    ''' <summary>
    ''' The control fields below are plain references filled by InitializeReport; none of them is
    ''' usable before that call.
    ''' </summary>
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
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
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
    Private txtSerial As DataDynamics.ActiveReports.TextBox
    Private txtDateFinal As DataDynamics.ActiveReports.TextBox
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
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtFldFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtFinalPaymentHint As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountPreviouslyCertified80 As DataDynamics.ActiveReports.TextBox
    Private TextBox10 As DataDynamics.ActiveReports.TextBox
    Private TextBox11 As DataDynamics.ActiveReports.TextBox
    Private TextBox12 As DataDynamics.ActiveReports.TextBox
    Private TextBox13 As DataDynamics.ActiveReports.TextBox
    Private Line35 As DataDynamics.ActiveReports.Line
    Private txtPoundHeader1 As DataDynamics.ActiveReports.TextBox
    Private Line36 As DataDynamics.ActiveReports.Line
    Private txtPoundHeader2 As DataDynamics.ActiveReports.TextBox
    Private Line37 As DataDynamics.ActiveReports.Line
    Private txtPoundHeader3 As DataDynamics.ActiveReports.TextBox
    Private Line38 As DataDynamics.ActiveReports.Line
    Private Line39 As DataDynamics.ActiveReports.Line
    Private Line40 As DataDynamics.ActiveReports.Line
    Private TextBox17 As DataDynamics.ActiveReports.TextBox
    Private TextBox19 As DataDynamics.ActiveReports.TextBox
    Private TextBox20 As DataDynamics.ActiveReports.TextBox
    Private txtToContractor80 As DataDynamics.ActiveReports.TextBox
    Private txtToEmployer80 As DataDynamics.ActiveReports.TextBox
    Private TextBox23 As DataDynamics.ActiveReports.TextBox
    Private TextBox24 As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords80 As DataDynamics.ActiveReports.TextBox
    Private txtFldContractSumAdjusted80 As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountRemaining80 As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountPreviouslyCertified As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private Line30 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail2 As DataDynamics.ActiveReports.TextBox
    Private Line31 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail3 As DataDynamics.ActiveReports.TextBox
    Private Line32 As DataDynamics.ActiveReports.Line
    Private Line33 As DataDynamics.ActiveReports.Line
    Private Line34 As DataDynamics.ActiveReports.Line
    Private txtNote5 As DataDynamics.ActiveReports.TextBox
    Private txtNote6 As DataDynamics.ActiveReports.TextBox
    Private txtNote7 As DataDynamics.ActiveReports.TextBox
    Private txtToContractor As DataDynamics.ActiveReports.TextBox
    Private txtToEmployer As DataDynamics.ActiveReports.TextBox
    Private txtVAT As DataDynamics.ActiveReports.TextBox
    Private txtNoticeDelete As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
    Private txtFldContractSumAdjusted As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountRemaining As DataDynamics.ActiveReports.TextBox
    Private TextBox80 As DataDynamics.ActiveReports.TextBox
    Private txtFinalPay As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private TextBox26 As DataDynamics.ActiveReports.TextBox
    Private Line43 As DataDynamics.ActiveReports.Line
    Private txtTerms As DataDynamics.ActiveReports.TextBox
    Private txtDayAfter As DataDynamics.ActiveReports.TextBox
    Private txt14th As DataDynamics.ActiveReports.TextBox
    Private txt21st As DataDynamics.ActiveReports.TextBox
    Private txt28th As DataDynamics.ActiveReports.TextBox
    Private lineJCT80 As DataDynamics.ActiveReports.Line
    Private lineJCT98 As DataDynamics.ActiveReports.Line
    Private txtPercentage2 As DataDynamics.ActiveReports.TextBox
    Private TextBox34 As DataDynamics.ActiveReports.TextBox
    Private TextBox35 As DataDynamics.ActiveReports.TextBox
    Private Line45 As DataDynamics.ActiveReports.Line
    Private Line46 As DataDynamics.ActiveReports.Line
    Private txtPoundFooter1 As DataDynamics.ActiveReports.TextBox
    Private txtPoundFooter2 As DataDynamics.ActiveReports.TextBox
    Private Line47 As DataDynamics.ActiveReports.Line
    Private Line48 As DataDynamics.ActiveReports.Line
    Private Line49 As DataDynamics.ActiveReports.Line
    Private TextBox41 As DataDynamics.ActiveReports.TextBox
    Private Line50 As DataDynamics.ActiveReports.Line
    Private TextBox42 As DataDynamics.ActiveReports.TextBox
    Private txtPercentage As DataDynamics.ActiveReports.TextBox
    Private Line51 As DataDynamics.ActiveReports.Line
    Private txtFldVATAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldVATPlusNet As DataDynamics.ActiveReports.TextBox
    Private Line44 As DataDynamics.ActiveReports.Line
    Private TextBox43 As DataDynamics.ActiveReports.TextBox
    Private TextBox44 As DataDynamics.ActiveReports.TextBox
    Private Line52 As DataDynamics.ActiveReports.Line
    Private txtFooterNote98 As DataDynamics.ActiveReports.TextBox
    Private picRIBA98 As DataDynamics.ActiveReports.Picture
    Private txtRIBA98 As DataDynamics.ActiveReports.TextBox
    Private picture80 As DataDynamics.ActiveReports.Picture
    Private txtFooterNote80 As DataDynamics.ActiveReports.TextBox
    Private txtRIBA80 As DataDynamics.ActiveReports.TextBox
    Private TextBox38 As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Fills the value boxes when the engine raises FetchData. The amounts form one chain: the
    ''' contract sum minus the previously certified total gives a signed balance, and that balance
    ''' drives the words, the direction strikeout and the VAT figures.
    ''' </summary>
    Private Sub ActiveReportFinal_FetchData(sender As Object, eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        ' The issuing party's name is read through the data object's default member, called with
        ' False.
        txtFldIssuedBy.Text = m_clsData(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
        ' The contract date and issue date are formatted as long dates; the due date is filled at
        ' the end of this handler.
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldSerialNo.Text = m_clsData.SerialNo
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        ' Amount due
        Dim decContractSum As Decimal = m_clsData.FinalContractSum
        ' The same figure goes to both the Detail box and the JCT80 header box, since only one of
        ' those sections is visible.
        txtFldContractSumAdjusted.Text = FormatValue(decContractSum)
        txtFldContractSumAdjusted80.Text = FormatValue(decContractSum)
        Dim decAmountPreviouslyCertified As Decimal
        ' The previously certified total depends on the form type. JCT80 and both DB05 statements
        ' use the total certified in the job alone, while every other form adds AdvancePayment.
        ' For example, 80,000 certified plus a 5,000 advance gives 85,000 on an SBC certificate
        ' but 80,000 on a DB05 statement.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertJCT80 Then
            decAmountPreviouslyCertified = m_clsData.GetTotalCertifiedAmountInJob()
        Else
            If (Me.m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB05) OrElse (Me.m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05) Then
                decAmountPreviouslyCertified = m_clsData.GetTotalCertifiedAmountInJob()
            Else
                decAmountPreviouslyCertified = m_clsData.GetTotalCertifiedAmountInJob() + m_clsData.AdvancePayment
            End If

            txtFldAmountPreviouslyCertified.Text = FormatValue(decAmountPreviouslyCertified)
        End If
        ' This runs after the If, so the Detail box is set on every path, including JCT80.
        txtFldAmountPreviouslyCertified.Text = FormatValue(decAmountPreviouslyCertified)
        txtFldAmountPreviouslyCertified80.Text = FormatValue(decAmountPreviouslyCertified)

        ' The balance is positive when the contract sum exceeds the certified total. A sum of
        ' 100,000 with 95,000 certified gives 5,000; with 102,000 certified it gives -2,000.
        Dim decAmountRemaining As Decimal = decContractSum - decAmountPreviouslyCertified
        ' Only the magnitude is shown, so -2,000 prints as 2,000. The direction is conveyed by the
        ' strikeout below.
        txtFldAmountRemaining.Text = FormatValue(Math.Abs(decAmountRemaining))
        txtFldAmountRemaining80.Text = FormatValue(Math.Abs(decAmountRemaining))

        ' The words are built from the signed balance, not the absolute value, with True as the
        ' second argument.
        Dim strAmountInWords As String = m_clsData.GetAmountInWords(decAmountRemaining, True)
        txtFldAmountInWords.Text = strAmountInWords
        txtFldAmountInWords80.Text = strAmountInWords

        ' A zero or positive balance, such as 5,000, strikes through the to-employer labels and
        ' leaves the to-contractor labels readable. A negative balance, such as -2,000, strikes
        ' through the to-contractor labels instead. A balance of exactly zero takes the first
        ' branch.
        If decAmountRemaining >= Decimal.Zero Then
            ' The Font constructor used here replaces the whole style with Strikeout, so any bold
            ' or italic on the label is dropped.
            txtToEmployer.Font = New Font(Me.txtToEmployer.Font, FontStyle.Strikeout)
            txtToEmployer80.Font = New Font(Me.txtToEmployer.Font, FontStyle.Strikeout)
        Else
            txtToContractor.Font = New Font(Me.txtToContractor.Font, FontStyle.Strikeout)
            txtToContractor80.Font = New Font(Me.txtToContractor.Font, FontStyle.Strikeout)
        End If

        ' The rate is converted to Single and printed with CStr, so 20 prints as 20 and 17.5 as
        ' 17.5; no percent sign is added here.
        Dim sngRate As Single = Convert.ToSingle(m_clsData.VATRate)
        Me.txtPercentage.Text = CStr(sngRate)
        Me.txtPercentage2.Text = CStr(sngRate)

        ' VAT and VAT-plus-net are computed from the signed balance and then shown as magnitudes,
        ' the same way as the balance itself.
        Dim decVATAmount As Decimal = m_clsData.GetVATAmount(decAmountRemaining)
        txtFldVATAmount.Text = FormatValue(Math.Abs(decVATAmount))

        Dim decVATPlusNet As Decimal = m_clsData.GetVATPlusNetAmount(decAmountRemaining)
        txtFldVATPlusNet.Text = FormatValue(Math.Abs(decVATPlusNet))

        ' Fills the value box that the form version block shows beside the Due date caption.
        txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
    End Sub
    ''' <summary>
    ''' Restacks the header from top to bottom just before it prints. Each caption and its value
    ''' move to the bottom edge of the previous value box, so a taller value pushes every later row
    ''' down. For example, an issuing address box at top 1.2 with height 0.6 places the Employer row
    ''' at 1.8.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader.BeforePrint
        ' The issuing party's name box is the anchor; its own position is never changed here.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top

        ' Each following pair takes the Top of its caption, so a caption and its value always
        ' share a row.
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top

        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top

        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top

        ' The contractor address row is placed from the contractor name value's height.
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top

        ' The works rows come last and hang off the contractor address, so a long contractor
        ' address moves both works rows down.
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top

        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top
    End Sub
    ''' <summary>
    ''' Writes the contract's currency symbol into all eight currency boxes in the JCT80 header,
    ''' Detail and VAT footer, calling GetCurrency once for each box. It runs once, from the
    ''' constructor, after InitializeReport.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundHeader1.Text = m_clsData.GetCurrency()
        txtPoundHeader2.Text = m_clsData.GetCurrency()
        txtPoundHeader3.Text = m_clsData.GetCurrency()

        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()

        txtPoundFooter1.Text = m_clsData.GetCurrency()
        txtPoundFooter2.Text = m_clsData.GetCurrency()
    End Sub
    ''' <summary>
    ''' Sets up one logo slot: picture80 when the argument is True, picRIBA98 otherwise. Whenever
    ''' GetIsCustomLogo reports a custom logo, the image in imgLogo after the call is stretched to
    ''' fill the slot. Otherwise the slot shows or hides the crest according to
    ''' GetIsRIBACrestHidden.
    ''' </summary>
    Private Sub SetCustomLogo(blnIs80Contract As Boolean)
        Dim imgLogo As Image = Nothing
        If Not blnIs80Contract Then
            ' The custom image is read from imgLogo after this call returns True.
            If Me.m_clsData.GetIsCustomLogo(imgLogo, String.Empty) Then
                Me.picRIBA98.Image = imgLogo
                Me.picRIBA98.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                If Not Me.m_clsData.GetIsRIBACrestHidden Then
                    Me.picRIBA98.Visible = True
                Else
                    Me.picRIBA98.Visible = False
                End If
            End If
            ' Hidden on this path, so a non-80 form never shows the 80 picture.
            Me.picture80.Visible = False
        Else
            If Me.m_clsData.GetIsCustomLogo(imgLogo, String.Empty) Then
                Me.picture80.Image = imgLogo
                Me.picture80.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
                ' On the 80 path a custom logo also forces the slot visible.
                Me.picture80.Visible = True
            Else
                If Not Me.m_clsData.GetIsRIBACrestHidden Then
                    Me.picture80.Visible = True
                Else
                    Me.picture80.Visible = False
                End If
            End If
            ' Hides the 98 picture that the earlier call with False may have set up, so only the
            ' 80 slot can print.
            Me.picRIBA98.Visible = False
        End If
    End Sub

End Class
