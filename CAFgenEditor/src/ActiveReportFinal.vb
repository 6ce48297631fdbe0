' Builds a printable final certificate or final statement from project data, using a layout loaded
' from an embedded report definition. The constructor first binds the layout through
' InitializeReport. It then wraps the contract and store in a clsCAFgenData with the form
' attached, and adjusts captions, visibility and footer text by form type and then by form
' version, before setting currency symbols and the logo. When the report runs, FetchData fills the
' value boxes: parties, addresses, dates, final sum, amount previously certified, balance and VAT.
' PageHeader_BeforePrint then re-stacks the header blocks so they follow each other. Every step
' reads the same m_clsData, and Option Compare Text makes this class's string = comparisons
' case-insensitive.
Option Compare Text

#Region " Imports "

Imports CAFgen
Imports CaltaDor
Imports CAFProjectStore
Imports CAFgenConsts.modPublicValues
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

#End Region

Public Class ActiveReportFinal
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region " Member variables "

    ''' <summary>
    ''' Data wrapper built in the constructor around the contract, store and form. Every caption
    ''' decision, FetchData field, currency symbol and logo choice reads from it, so it must exist
    ''' before SetCurrency and SetCustomLogo run.
    ''' </summary>
    Dim m_clsData As clsCAFgenData
    ''' <summary>
    ''' Form type passed to the constructor, kept so FetchData can choose between the FinalCertJCT80
    ''' calculation and the others after construction has finished.
    ''' </summary>
    Dim m_enuFormType As CAFgenConsts.modPublicValues.FormType
    ''' <summary>
    ''' Contract passed to the constructor, held alongside the data wrapper that is built from the
    ''' same object.
    ''' </summary>
    Dim m_objContract As ContractType

#End Region

#Region "Initialize"

    ''' <summary>
    ''' Builds the report for one form. InitializeReport must come first, because every section and
    ''' control field is Nothing until it binds them. m_clsData.Form must be assigned before
    ''' IsFormIssued, IsVATApplied or FormVersion are read. The form-type blocks below each test a
    ''' different value, so at most one of them runs. The version block runs after them and can
    ''' overwrite captions they set.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As FinalCertificateType, ByVal contract As ContractType, ByVal ps As ProjectStore)

        'This method call is required for the Active Report Designer.

        'Add any initialization after the InitializeReport() call

        InitializeReport()
        m_objContract = contract
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is attached before any query, since the later checks for issued state, VAT and
        ' version all go through this object.
        m_clsData.Form = form
        m_enuFormType = formType
        ' Unissued forms are marked as drafts by showing txtDraft; issued forms leave it at its
        ' layout visibility.
        If Not m_clsData.IsFormIssued Then
            txtDraft.Visible = True
        End If

        'set currency symbol according to value stored in file
        SetCurrency()

        'Hide one of the two summary/footer sections based on VAT applied
        GroupFooterGeneric.Visible = Not m_clsData.IsVATApplied(False)
        ' The VAT footer is always the opposite of the generic one, so exactly one summary footer
        ' prints. When VAT applies, GroupFooterVAT is shown and GroupFooterGeneric is hidden.
        GroupFooterVAT.Visible = Not GroupFooterGeneric.Visible

        'set logo - first parameter is blnIs80Contract
        SetCustomLogo(False)

        ' For FinalCertJCT80 the logo is set a second time with the 80-style flag. That call hides
        ' picRIBA98 and uses picture80 instead, overriding the call just made. The figures then
        ' print from GroupHeaderJCT80, whose *80 boxes FetchData fills, while the Detail section
        ' is hidden.
        If formType = FormType.FinalCertJCT80 Then
            SetCustomLogo(True)
            lineJCT98.Visible = False
            txtFooterNote80.Visible = True
            txtFooterNote98.Visible = False
            txtRIBA80.Visible = True
            txtRIBA98.Visible = False
            txtDateIssue.Text = "Issue date:"
            ' This caption matches FetchData, which puts the currency symbol and contract sum into
            ' txtFldFinalDate for this form type instead of a date.
            txtDateFinal.Text = "Contract sum:"
            GroupHeaderJCT80.Visible = True
            Detail.Visible = False

        End If

        If formType = FormType.FinalCertSBC05 Or formType = FormType.FinalCertSBCSCOT05 Then
            txtFooterNote80.Visible = False
            txtFooterNote98.Visible = True
            txtRIBA80.Visible = False
            txtRIBA98.Visible = True
            If formType = FormType.FinalCertSBCSCOT05 Then
                txtFooterNote98.Text = "F852A     for SBC/SCOT 05"
                txtRIBA98.Text = "© RIBA Enterprises Ltd 2007"
            Else
                txtFooterNote98.Text = "F552A     for SBC 05"
                txtRIBA98.Text = "© RIBA Enterprises Ltd 2006"
            End If

            txtNote.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
            txtNote3.Text = "Sum of amounts already stated as due in Interim Certificates plus amount of any advance payment"
            ' TextBox80 is shown for both SBC families and both DB families; FinalCertJCT80 leaves
            ' it at its layout visibility.
            TextBox80.Visible = True
        End If

        ' Same settings as the 05 certificate block; only the footer note text names the 11 forms.
        If formType = FormType.FinalCertSBC11 Or formType = FormType.FinalCertSBCSCOT11 Then
            txtFooterNote80.Visible = False
            txtFooterNote98.Visible = True
            txtRIBA80.Visible = False
            txtRIBA98.Visible = True
            If formType = FormType.FinalCertSBCSCOT11 Then
                txtFooterNote98.Text = "F852A     for SBC/SCOT 11"
                txtRIBA98.Text = "© RIBA Enterprises Ltd 2007"
            Else
                txtFooterNote98.Text = "F552A     for SBC 11"
                txtRIBA98.Text = "© RIBA Enterprises Ltd 2006"
            End If

            txtNote.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
            txtNote3.Text = "Sum of amounts already stated as due in Interim Certificates plus amount of any advance payment"
            TextBox80.Visible = True
        End If

        ' The employer and contractor variants of the DB05 statement share all captions except the
        ' from/to direction and the signature notice, which are set in the inner test.
        If formType = FormType.FinalStatementDB05 Or formType = FormType.FinalStatementContractorDB05 Then
            txtFooterNote80.Visible = False
            txtFooterNote98.Visible = True
            txtRIBA80.Visible = False
            txtRIBA98.Visible = True
            txtFormHeading.Text = "Final Statement"
            txtFormHeading2.Text = "JCT DB 2005"
            ' Font(Font, FontStyle) keeps the family and size but replaces the whole style, so any
            ' italic or underline from the layout is dropped in favour of bold alone.
            txtFormHeading2.Font = New Drawing.Font(txtFormHeading2.Font, FontStyle.Bold)
            txtFormHeading2.Visible = True
            ' Statements are submitted rather than issued, so only the caption changes; FetchData
            ' still fills txtFldIssueDate with the issue date.
            txtDateIssue.Text = "Date of submission:"
            ' The serial caption and value box are made visible only for the statement types.
            ' FetchData writes the serial number for every type.
            txtSerial.Visible = True
            txtFldSerialNo.Visible = True

            ' FinalStatementDB05 runs from the employer to the contractor. The contractor variant
            ' reverses the From/To captions and asks for the contractor's signature.
            If formType = FormType.FinalStatementDB05 Then
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "From Employer:"
                txtContractor.Text = "To Contractor:"
                txtNotice.Text = "To be signed by or for the Employer"
            Else
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "To Employer:"
                txtContractor.Text = "From Contractor:"
                txtNotice.Text = "To be signed by the Contractor"
            End If

            txtFooterNote98.Text = "              DB 05"
            txtFooterNote98.Visible = True
            txtRIBA98.Text = "© RIBA Enterprises Ltd 2009"
            txtNote.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
            txtNote2.Text = "Contract sum as adjusted as necessary"
            txtNote3.Text = "Less sum of the amounts already paid"
            txtNote4.Text = "Balance due"
            ' For the statement types txtNote5 is hidden and txtFinalPay is shown; the certificate
            ' types leave both at their layout visibility.
            txtNote5.Visible = False
            txtFinalPay.Visible = True
            TextBox80.Visible = True
        End If

        ' Mirror of the DB05 block for the 11 statement types; only the heading and footer note
        ' differ.
        If formType = FormType.FinalStatementDB11 Or formType = FormType.FinalStatementContractorDB11 Then
            txtFooterNote80.Visible = False
            txtFooterNote98.Visible = True
            txtRIBA80.Visible = False
            txtRIBA98.Visible = True
            txtFormHeading.Text = "Final Statement"
            txtFormHeading2.Text = "JCT DB 2011"
            txtFormHeading2.Font = New Drawing.Font(txtFormHeading2.Font, FontStyle.Bold)
            txtFormHeading2.Visible = True
            txtDateIssue.Text = "Date of submission:"
            txtSerial.Visible = True
            txtFldSerialNo.Visible = True

            If formType = FormType.FinalStatementDB11 Then
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "From Employer:"
                txtContractor.Text = "To Contractor:"
                txtNotice.Text = "To be signed by or for the Employer"
            Else
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "To Employer:"
                txtContractor.Text = "From Contractor:"
                txtNotice.Text = "To be signed by the Contractor"
            End If

            txtFooterNote98.Text = "              DB 11"
            txtFooterNote98.Visible = True
            txtRIBA98.Text = "© RIBA Enterprises Ltd 2009"
            txtNote.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
            txtNote2.Text = "Contract sum as adjusted as necessary"
            txtNote3.Text = "Less sum of the amounts already paid"
            txtNote4.Text = "Balance due"
            txtNote5.Visible = False
            txtFinalPay.Visible = True
            TextBox80.Visible = True
        End If

        If m_clsData.FormVersion = "2011" Then
            ' String.Replace removes every "05" in the note, ordinally and regardless of Option
            ' Compare. For example "              DB 05" becomes "              DB ", while "F552A
            ' for SBC 11" contains no "05" and is unchanged.
            txtFooterNote98.Text = txtFooterNote98.Text.Replace("05", "")
            txtRIBA98.Text = "© RIBA Enterprises Ltd 2011"
            txtDateIssue.Visible = True
            txtDateFinal.Visible = True
            ' Relabels the final-date field. For this version FetchData fills it with the due
            ' date, replacing whatever it wrote there earlier (the FinalCertJCT80 contract sum or
            ' the final payment date).
            txtDateFinal.Text = "Due date:"
            txtFldFinalDate.Visible = True
            txtFldIssueDate.Visible = True
            txtFinalPaymentHint.Visible = True
            ' Both operands hold the constructor argument at this point. So the 28-day hint goes
            ' to the two SBC 05 certificate types, and the 14-day hint goes to every other type,
            ' including FinalCertJCT80 and the DB statements.
            If formType = FormType.FinalCertSBC05 OrElse m_enuFormType = FormType.FinalCertSBCSCOT05 Then
                txtFinalPaymentHint.Text = "The final date for payment is 28 days after the due date."
            Else
                txtFinalPaymentHint.Text = "The final date for payment is 14 days after the due date."
            End If
        End If


    End Sub

#End Region

#Region "ActiveReports Designer generated code"

    ''' <summary>
    ''' Section fields are WithEvents so PageHeader_BeforePrint can bind to PageHeader.BeforePrint.
    ''' All of them are Nothing until InitializeReport reads them from Sections by name.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    ''' <summary>
    ''' Holds the FinalCertJCT80 figures; shown only for that form type.
    ''' </summary>
    Private WithEvents GroupHeaderJCT80 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
    ''' <summary>
    ''' Holds the figures for every type except FinalCertJCT80, for which it is hidden.
    ''' </summary>
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    ''' <summary>
    ''' Exactly one of these two footers is visible, chosen in the constructor from IsVATApplied.
    ''' </summary>
    Private WithEvents GroupFooterGeneric As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents GroupFooterVAT As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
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
    ''' Loads the layout from the resource named after the class under the CAFgenEditor prefix, here
    ''' "CAFgenEditor.ActiveReportFinal.rpx", then binds every field. Sections are found by name but
    ''' controls by position, so reordering or inserting controls in the layout shifts these
    ''' indexes. A wrong index throws on the CType when the type differs, or silently binds a
    ''' different control of the same type.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor." & Me.GetType.Name & ".rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterGeneric = CType(Me.Sections("GroupFooterGeneric"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooterVAT = CType(Me.Sections("GroupFooterVAT"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' PageHeader controls 0 to 29 are the captions and value boxes that FetchData fills and
        ' PageHeader_BeforePrint re-stacks.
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
        ' GroupHeaderJCT80 controls 0 to 23 hold the FinalCertJCT80 figures and mirror the Detail
        ' boxes bound below.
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
        ' Detail controls 0 to 25 carry the figures and notes for every form type except
        ' FinalCertJCT80.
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
        ' GroupFooterGeneric controls 0 to 9 make up the footer used when no VAT applies.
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
        ' GroupFooterVAT controls 0 to 20, including the rate and VAT boxes that FetchData fills.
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
        ' PageFooter controls 0 to 6. Both footer styles live here, and the constructor and
        ' SetCustomLogo choose which of them is visible.
        Me.txtFooterNote98 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.picRIBA98 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Picture)
        Me.txtRIBA98 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.picture80 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Picture)
        Me.txtFooterNote80 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtRIBA80 = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.TextBox38 = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.TextBox)
    End Sub

#End Region

#Region "ReportFields"

    ''' <summary>
    ''' Fills every value box when the report fetches data. The Detail and GroupHeaderJCT80 boxes
    ''' are both written for every form type, because the constructor has already hidden the section
    ''' that does not apply. The balance drives the amount in words, the payee that is struck out
    ''' and the VAT figures, so it is computed before those steps.
    ''' </summary>
    Private Sub ActiveReportFinal_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData

        ' Reads the default property of the data wrapper with False as its argument.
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
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        ' For FinalCertJCT80 this box, captioned "Contract sum:", shows the currency symbol
        ' followed by the formatted contract sum. Other types get the final date for payment here.
        ' The version block at the end of this method may overwrite either value.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertJCT80 Then
            txtFldFinalDate.Text = m_clsData.GetCurrency() & FormatValue(m_clsData.ContractSum)
        Else
            txtFldFinalDate.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)

        End If


        Dim decValue As Decimal

        'Final sum, as adjusted, if applicable
        decValue = m_clsData.FinalContractSum
        ' The same final sum goes into both the Detail box and the JCT80 box, so whichever section
        ' is visible shows it.
        txtFldContractSumAdjusted.Text = FormatValue(decValue)
        txtFldContractSumAdjusted80.Text = FormatValue(decValue)

        'Amounts already certified and paid (including any advance payment)
        Dim decPrevCertdAmt As Decimal

        ' FinalCertJCT80 and the two DB05 statement types use the job's certified total alone;
        ' every other type adds AdvancePayment. For example, with 90,000 certified and a 5,000
        ' advance, a FinalCertSBC11 shows 95,000 while a FinalStatementDB05 shows 90,000.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertJCT80 Then
            decPrevCertdAmt = m_clsData.GetTotalCertifiedAmountInJob()
        Else
            If m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05 Then
                decPrevCertdAmt = m_clsData.GetTotalCertifiedAmountInJob()
            Else
                decPrevCertdAmt = m_clsData.GetTotalCertifiedAmountInJob() + m_clsData.AdvancePayment
            End If

            txtFldAmountPreviouslyCertified.Text = FormatValue(decPrevCertdAmt)
        End If

        ' Written again outside the branch so the FinalCertJCT80 path also fills both boxes.
        txtFldAmountPreviouslyCertified.Text = FormatValue(decPrevCertdAmt)
        txtFldAmountPreviouslyCertified80.Text = FormatValue(decPrevCertdAmt)

        'Balance
        Dim decBalance As Decimal
        ' A positive balance is owed to the contractor, a negative one to the employer. For
        ' example, a final sum of 100,000 against 95,000 already certified gives 5,000 to the
        ' contractor. Against 103,000 it gives -3,000, which prints as 3,000; the direction is
        ' shown by striking out the other payee.
        decBalance = decValue - decPrevCertdAmt
        txtFldAmountRemaining.Text = FormatValue(Math.Abs(decBalance))
        txtFldAmountRemaining80.Text = FormatValue(Math.Abs(decBalance))

        'Amount in words
        Dim sngRate As Single
        Dim strAmountInWords As String
        ' The signed balance is passed rather than its absolute value, so the wording call
        ' receives the direction as well as the amount.
        strAmountInWords = m_clsData.GetAmountInWords(decBalance, True)
        txtFldAmountInWords.Text = strAmountInWords
        txtFldAmountInWords80.Text = strAmountInWords

        'strikeout one of the two options 
        If decBalance >= 0 Then 'pay contractor
            ' A zero balance counts as payable to the contractor, so the employer option is
            ' struck. The new Font keeps family and size but sets the style to Strikeout alone,
            ' dropping any bold from the layout.
            txtToEmployer.Font = New Drawing.Font(txtToEmployer.Font, FontStyle.Strikeout)
            ' The JCT80 box is built from the Detail box's font, which is already struck, so it
            ' takes that box's family and size rather than its own.
            txtToEmployer80.Font = New Drawing.Font(txtToEmployer.Font, FontStyle.Strikeout)
        Else 'pay employer
            txtToContractor.Font = New Drawing.Font(txtToContractor.Font, FontStyle.Strikeout)
            txtToContractor80.Font = New Drawing.Font(txtToContractor.Font, FontStyle.Strikeout)
        End If

        'VAT, if applicable
        Dim decVatPlusNet, decVAT As Decimal

        ' The rate goes to both percentage boxes through CSng and CStr. It therefore prints in the
        ' current culture's number format with no fixed number of places; for example, 17.5 prints
        ' as "17.5" under a culture that uses a decimal point.
        sngRate = CSng(m_clsData.VATRate)
        txtPercentage.Text = CStr(sngRate)
        txtPercentage2.Text = CStr(sngRate)
        ' VAT and VAT-plus-net are derived from the signed balance and printed as magnitudes, like
        ' the balance itself. They are filled even when the VAT footer is hidden.
        decVAT = m_clsData.GetVATAmount(decBalance)
        txtFldVATAmount.Text = FormatValue(Math.Abs(decVAT))
        decVatPlusNet = m_clsData.GetVATPlusNetAmount(decBalance)
        txtFldVATPlusNet.Text = FormatValue(Math.Abs(decVatPlusNet))

        ' For 2011 forms the final-date field shows the due date, matching the "Due date:" label
        ' set in the constructor. Older versions show the issue date and, except for JCT80, the
        ' final date for payment.
        If m_clsData.FormVersion = "2011" Then
            txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        Else
            ' Writes the issue date again and, for every type but FinalCertJCT80, the final
            ' payment date, giving the same values as the top of this method.
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            If m_enuFormType <> CAFgenConsts.modPublicValues.FormType.FinalCertJCT80 Then
                txtFldFinalDate.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
            End If
        End If

    End Sub

#End Region

#Region "Format"

    'this ensures that the distance between the bottom edge of Issued By block
    'and the top edge of the Employer block are identical
    'same applies to all other ones
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        ' Each value box's Top plus its Height becomes the Top of the next caption, and each value
        ' box sits level with its caption. The blocks therefore stack in order: issued by,
        ' employer, contractor, works. These lines must keep this order because every step reads
        ' the Top set by the step before; only txtFldIssuedBy keeps its position from the layout.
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

#End Region

#Region "SetCurrency"

    ''' <summary>
    ''' Writes the same GetCurrency result into all eight symbol boxes across the JCT80 header,
    ''' Detail and VAT footer, so every figure shows one symbol whichever sections are visible. It
    ''' is called from the constructor after m_clsData exists and before any data is fetched.
    ''' </summary>
    Private Sub SetCurrency()

        'Final sum, as adjusted, if applicable
        txtPoundHeader1.Text = m_clsData.GetCurrency()
        txtPoundHeader2.Text = m_clsData.GetCurrency()
        txtPoundHeader3.Text = m_clsData.GetCurrency()

        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()

        'VAT, if applicable
        txtPoundFooter1.Text = m_clsData.GetCurrency()
        txtPoundFooter2.Text = m_clsData.GetCurrency()

    End Sub

#End Region

#Region "SetCustomLogo"

    ''' <summary>
    ''' A custom logo takes priority over the crest setting. When one is returned, the page-footer
    ''' picture's visibility is left at its current value, and picture80 is shown. The
    ''' crest-hidden flag is read only when there is no custom logo. The picture for the other
    ''' footer style is always hidden.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)

        ' Passed to GetIsCustomLogo, and used as the picture's image only when that call returns
        ' True.
        Dim objImg As System.Drawing.Image
        objImg = Nothing

        ' The non-80 branch puts a custom logo into picRIBA98, and the 80 branch puts it into
        ' picture80.
        If blnIs80Contract = False Then
            If m_clsData.GetIsCustomLogo(objImg, "") Then
                picRIBA98.Image = objImg
                ' Stretch scales the custom image to the picture box's bounds rather than clipping
                ' it.
                picRIBA98.SizeMode = SizeModes.Stretch
            Else
                ' With no custom logo, the crest-hidden setting alone decides whether the picture
                ' shows.
                If m_clsData.GetIsRIBACrestHidden() = False Then
                    picRIBA98.Visible = True
                Else
                    picRIBA98.Visible = False
                End If
            End If
            picture80.Visible = False
        Else
            If m_clsData.GetIsCustomLogo(objImg, "") Then
                picture80.Image = objImg
                picture80.SizeMode = SizeModes.Stretch
                picture80.Visible = True
            Else
                If m_clsData.GetIsRIBACrestHidden() = False Then
                    picture80.Visible = True
                Else
                    picture80.Visible = False
                End If
            End If
            ' For FinalCertJCT80 the constructor calls this method twice, so hiding picRIBA98 here
            ' undoes whatever the earlier non-80 call set for it.
            picRIBA98.Visible = False
        End If

    End Sub

#End Region

End Class
