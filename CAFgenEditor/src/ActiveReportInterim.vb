' Builds a printable payment certificate on an ActiveReports report whose layout is loaded from an
' embedded .rpx resource. The constructor binds the layout's sections and controls, wraps the
' contract, project store and certificate in a clsCAFgenData object, and then sets labels, texts
' and section visibility by form type, issue state, VAT and form version. When the report runs,
' FetchData copies names, addresses, dates and the computed money figures from that data object
' into the value fields. PageHeader_BeforePrint then stacks the header rows so that a tall value
' field pushes the rows below it down. The data object and the form type are the state shared
' between construction and the report events. Option Compare Text makes the = string tests, such
' as FormVersion = "2011", case-insensitive.
Option Compare Text
Imports CAFgenData
Imports CAFProjectStore
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Derives from ActiveReport, so the report engine raises FetchData and the section BeforePrint
''' events on this object. The constructor takes a single certificate and contract, so one instance
''' renders one certificate.
''' </summary>
Public Class ActiveReportInterim
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region "Declaration"
    ''' <summary>
    ''' Declared WithEvents so that PageHeader_BeforePrint can handle its BeforePrint event.
    ''' InitializeReport assigns this section and each section below from the loaded layout, looking
    ''' each one up by its section name.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader

    ''' <summary>
    ''' Shown only when the form type is InterimJCT80, where it replaces Detail as the money table.
    ''' The constructor sets its visibility in that branch only, so every other form type keeps
    ''' whatever visibility the layout stores.
    ''' </summary>
    Private WithEvents GroupHeaderJCT80 As DataDynamics.ActiveReports.GroupHeader

    Private WithEvents GroupHeaderSignature As DataDynamics.ActiveReports.GroupHeader

    Private WithEvents Detail As DataDynamics.ActiveReports.Detail

    ''' <summary>
    ''' GroupFooterSignature and GroupFooterVAT are shown one at a time. The constructor makes
    ''' exactly one of them visible, choosing by IsVATApplied.
    ''' </summary>
    Private WithEvents GroupFooterSignature As DataDynamics.ActiveReports.GroupFooter

    Private WithEvents GroupFooterVAT As DataDynamics.ActiveReports.GroupFooter

    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    ''' <summary>
    ''' Every control field from here down is bound in InitializeReport by its position in its
    ''' section's Controls collection, not by name. The indexes used there and the control order in
    ''' the layout must therefore stay in step.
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
    Private txtFldCertNo As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The controls with numbered names are bound only so that the indexes line up. After binding,
    ''' TextBox46 is the only one of them the code reads or changes.
    ''' </summary>
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The txtPound* labels carry the currency symbol. SetCurrency writes every one of them at
    ''' construction time, so their layout text is never what prints.
    ''' </summary>
    Private txtPoundHeader1 As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private Line28 As DataDynamics.ActiveReports.Line
    Private Line29 As DataDynamics.ActiveReports.Line
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private TextBox9 As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader2 As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader3 As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader4 As DataDynamics.ActiveReports.TextBox
    Private TextBox13 As DataDynamics.ActiveReports.TextBox
    Private Line30 As DataDynamics.ActiveReports.Line
    Private txtPoundHeader5 As DataDynamics.ActiveReports.TextBox
    Private TextBox15 As DataDynamics.ActiveReports.TextBox
    Private Line31 As DataDynamics.ActiveReports.Line
    Private Line32 As DataDynamics.ActiveReports.Line
    Private Line33 As DataDynamics.ActiveReports.Line
    Private TextBox16 As DataDynamics.ActiveReports.TextBox
    Private TextBox17 As DataDynamics.ActiveReports.TextBox
    Private TextBox18 As DataDynamics.ActiveReports.TextBox
    Private TextBox19 As DataDynamics.ActiveReports.TextBox
    Private TextBox21 As DataDynamics.ActiveReports.TextBox
    Private TextBox22 As DataDynamics.ActiveReports.TextBox
    Private TextBox23 As DataDynamics.ActiveReports.TextBox
    Private TextBox24 As DataDynamics.ActiveReports.TextBox
    Private txtRetention2 As DataDynamics.ActiveReports.TextBox
    Private txtPrevious2 As DataDynamics.ActiveReports.TextBox
    Private Line36 As DataDynamics.ActiveReports.Line
    Private txtFldGrossValuation80 As DataDynamics.ActiveReports.TextBox
    Private txtFldRetention80 As DataDynamics.ActiveReports.TextBox
    Private txtFldSubTotal80 As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevious80 As DataDynamics.ActiveReports.TextBox
    Private txtFldNetAmount80 As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords80 As DataDynamics.ActiveReports.TextBox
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
    ''' <summary>
    ''' The four txtCertify labels are hidden for the SBC and stage-payment form types. The other
    ''' types keep the layout setting.
    ''' </summary>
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
    ''' <summary>
    ''' Made visible for the SBC and stage-payment types. For the stage-payment type the constructor
    ''' also replaces its text and moves it.
    ''' </summary>
    Private TextBox46 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The payment-notices value, its two labels, its rule line and its currency label are made
    ''' visible only when FormVersion is "2011". FetchData fills the value under the same condition.
    ''' </summary>
    Private txtFldPaymentNotices As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader9 As DataDynamics.ActiveReports.TextBox
    Private LineNotice As DataDynamics.ActiveReports.Line
    Private lblPaymentNotices2 As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices1 As DataDynamics.ActiveReports.TextBox
    Private TextBox25 As DataDynamics.ActiveReports.TextBox
    Private TextBox26 As DataDynamics.ActiveReports.TextBox
    Private Line41 As DataDynamics.ActiveReports.Line
    Private Line49 As DataDynamics.ActiveReports.Line
    Private txtVAT12 As DataDynamics.ActiveReports.TextBox
    Private lineVAT8 As DataDynamics.ActiveReports.Line
    Private txtVAT13 As DataDynamics.ActiveReports.TextBox
    Private txtVAT14 As DataDynamics.ActiveReports.TextBox
    Private lineVAT9 As DataDynamics.ActiveReports.Line
    Private txtPoundFooter1 As DataDynamics.ActiveReports.TextBox
    Private lineVAT10 As DataDynamics.ActiveReports.Line
    Private lineVAT11 As DataDynamics.ActiveReports.Line
    Private txtVAT16 As DataDynamics.ActiveReports.TextBox
    Private lineVAT12 As DataDynamics.ActiveReports.Line
    Private txtPoundFooter2 As DataDynamics.ActiveReports.TextBox
    Private lineVAT13 As DataDynamics.ActiveReports.Line
    Private lineVAT14 As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' The VAT fields are filled by FetchData on every run, but they print only when GroupFooterVAT
    ''' is visible, that is, when VAT applies.
    ''' </summary>
    Private txtFldVATPercent As DataDynamics.ActiveReports.TextBox
    Private txtFldVATPercent2 As DataDynamics.ActiveReports.TextBox
    Private txtFldVATAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldVATPlusNet As DataDynamics.ActiveReports.TextBox
    Private txtVATNote1 As DataDynamics.ActiveReports.TextBox
    Private txtVATNote2 As DataDynamics.ActiveReports.TextBox
    Private txtOne1 As DataDynamics.ActiveReports.TextBox
    Private txtOne2 As DataDynamics.ActiveReports.TextBox
    Private txtOne3 As DataDynamics.ActiveReports.TextBox
    Private TextBox44 As DataDynamics.ActiveReports.TextBox
    Private TextBox45 As DataDynamics.ActiveReports.TextBox
    Private Line50 As DataDynamics.ActiveReports.Line
    Private Line51 As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' Holds the form code for the types other than JCT80. For JCT80 this box is hidden and
    ''' txtFooterNoteJCT80 is shown in its place.
    ''' </summary>
    Private txtFooterNoteJCT98 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' SetCustomLogo decides which of picRIBA and picRIBA80 is shown and what image it holds. It
    ''' always leaves the other one hidden.
    ''' </summary>
    Private picRIBA As DataDynamics.ActiveReports.Picture
    Private txtRIBA As DataDynamics.ActiveReports.TextBox
    Private Textbox80 As DataDynamics.ActiveReports.TextBox
    Private picRIBA80 As DataDynamics.ActiveReports.Picture
    Private txtFooterNoteJCT80 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Created in the constructor from the contract and project store. Every name, date, amount and
    ''' flag the report shows is read through this object.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    ''' <summary>
    ''' Stored by the constructor and read by FetchData. It picks which set of value fields is
    ''' filled and in which order the header dates go.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
#End Region
#Region "Methods"
    ''' <summary>
    ''' The order of steps matters. InitializeReport must run first, because every control field
    ''' stays Nothing until it binds them. m_clsData must exist before SetCurrency and
    ''' SetCustomLogo, which both read it. The form-type branches run before the draft, VAT and 2011
    ''' steps, so the 2011 text edits act on the texts those branches chose. A form type matched by
    ''' no branch keeps the layout's texts.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As CaltaDor.InterimCertificateType, ByVal contract As CaltaDor.ContractType, ByVal ps As ProjectStore)
        MyBase.New()
        InitializeReport()

        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        ' Placed after m_clsData is created, because it reads the currency symbol from the data
        ' object.
        SetCurrency()
        m_enuFormType = formType
        ' This first call always applies the logo rules to picRIBA and hides picRIBA80. The JCT80
        ' branch below calls again with True to reverse that choice.
        SetCustomLogo(False)
        ' JCT80 reuses the three date rows of the header. The row bound as txtValuationDate reads
        ' "Issue date:", txtIssueDate reads "Valuation date:" and txtFinalDate reads "Contract
        ' Sum:". FetchData fills the matching value fields in the same swapped order.
        If formType = FormType.InterimJCT80 Then
            txtNote.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."
            txtValuationDate.Text = "Issue date:"
            txtIssueDate.Text = "Valuation date:"
            txtFinalDate.Text = "Contract Sum:"
            ' The money table now comes from GroupHeaderJCT80 instead of Detail. As a result, only
            ' the *80 value fields that FetchData fills are seen on the page.
            GroupHeaderJCT80.Visible = True
            Detail.Visible = False
            ' These notes and the txtOne labels sit in GroupFooterVAT, so they print only if the
            ' VAT step below makes that footer visible.
            txtVATNote1.Visible = True
            txtVATNote2.Visible = True
            txtOne1.Visible = True
            txtOne2.Visible = True
            txtOne3.Visible = True
            txtFooterNoteJCT80.Visible = True
            txtFooterNoteJCT98.Visible = False
            txtRIBA.Text = "© RIBA Publications Ltd 1990"
            SetCustomLogo(True)
        ElseIf formType = FormType.InterimSBC05 Then
            txtGross.Text = "Gross Valuation"
            txtNote.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."
            txtFormHeading2.Visible = False
            txtFooterNoteJCT80.Visible = False
            txtFooterNoteJCT98.Text = "F501A     for SBC 05"
            txtRIBA.Text = "© RIBA Enterprises Ltd 2006"
            txtCertify.Visible = False
            txtCertify2.Visible = False
            txtCertify3.Visible = False
            txtCertify4.Visible = False
            TextBox46.Visible = True
        ElseIf formType = FormType.InterimSBCSCOT05 Then
            txtGross.Text = "Gross Valuation"
            txtNote.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."
            txtFormHeading2.Visible = False
            txtFooterNoteJCT80.Visible = False
            txtFooterNoteJCT98.Text = "F801A     for SBC/SCOT 05"
            txtRIBA.Text = "© RIBA Enterprises Ltd 2007"
            txtCertify.Visible = False
            txtCertify2.Visible = False
            txtCertify3.Visible = False
            txtCertify4.Visible = False
            TextBox46.Visible = True
        ElseIf formType = FormType.StagePaymentCertificateOther Then
            txtGross.Text = "Gross Valuation"
            txtNote.Text = "This Stage Payment Certificate is issued under clause " & m_clsData.UserDefinedClauseNumber(False).ToString & " of the above-mentioned Contract."
            txtFormHeading2.Visible = False
            txtFooterNoteJCT80.Visible = False
            txtFooterNoteJCT98.Text = "G501a     for " & contract.GetContractForm.GetGenericContractName.ToString
            txtRIBA.Text = "© RIBA Enterprises Ltd 2006"
            txtCertify.Visible = False
            txtCertify2.Visible = False
            txtCertify3.Visible = False
            txtCertify4.Visible = False
            TextBox46.Visible = True
            TextBox46.Text = "The employer shall in addition pay the amount of relevant sales tax properly chargeable"
            ' Positions and sizes use the report's units, which are inches in ActiveReports. These
            ' values put TextBox46 about 5.6 inches across and 2.8 inches down within Detail, and
            ' make txtVAT about 1.4 by 0.25 inches.
            TextBox46.Location = New PointF(5.625, 2.825)
            txtVAT.Text = "All amounts are exclusive of VAT or other relevant sales tax."
            txtVAT.Size = New SizeF(1.382, 0.25)
            txtFormHeading.Text = "Stage Payment Certificate"
            txtRetention.Text = "Deductions as detailed on the Statement of Deductions"
        End If
        ' A form that is not yet issued carries the draft mark. An issued form keeps txtDraft's
        ' visibility as the layout stores it.
        If Not m_clsData.IsFormIssued Then
            txtDraft.Visible = True
        End If
        ' Only one of the two footers is ever visible. With VAT applied, the VAT totals footer is
        ' shown in place of the signature footer.
        If m_clsData.IsVATApplied(False) Then
            GroupFooterSignature.Visible = False
            GroupFooterVAT.Visible = True
        Else
            GroupFooterSignature.Visible = True
            GroupFooterVAT.Visible = False
        End If
        ' This acts on the texts the form-type branches chose. Replace("05", "") removes every
        ' "05" in the footer code, so "F501A     for SBC 05" becomes "F501A     for SBC " with its
        ' trailing space kept. The note changes only if it contains "clause 4.9", as the stage
        ' note does for clause 4.9; it then reads "issued under the terms of the above-mentioned
        ' Contract."
        If m_clsData.FormVersion = "2011" Then
            txtFooterNoteJCT98.Text = txtFooterNoteJCT98.Text.Replace("05", "")
            txtRIBA.Text = "© RIBA Enterprises Ltd 2011"
            txtNote.Text = txtNote.Text.Replace("clause 4.9", "the terms")
            ' For 2011 forms the date rows and the payment-notices row are made visible whatever
            ' the form type. This includes JCT80, whose rows FetchData then refills with 2011
            ' dates.
            txtFinalPaymentHint.Visible = True
            txtValuationDate.Visible = True
            txtFinalDate.Visible = True

            txtFldValuationDate.Visible = True
            txtFldFinalDate.Visible = True
            txtFinalPaymentHint.Visible = True
            txtFldPaymentNotices.Visible = True
            lblPaymentNotices1.Visible = True
            lblPaymentNotices2.Visible = True
            LineNotice.Visible = True
            txtPoundHeader9.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' LoadLayout reads the named .rpx embedded resource from this type's assembly. The resource
    ''' name is the root namespace plus the file name, so renaming either breaks the load. Sections
    ''' are then fetched by name and controls by index. If the layout's control order changes, a
    ''' cast to the wrong control type throws InvalidCastException, and a mix-up between two text
    ''' boxes binds the wrong box without any error.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterim.rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeaderSignature = CType(Me.Sections("GroupHeaderSignature"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterSignature = CType(Me.Sections("GroupFooterSignature"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooterVAT = CType(Me.Sections("GroupFooterVAT"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' PageHeader controls take indexes 0 to 34, in the same order as the field declarations.
        Me.txtFormHeading = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtValuationDate = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtIssueDate = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalDate = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldValuationDate = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.TextBox)
        ' GroupHeaderJCT80 controls take indexes 0 to 37. They hold the JCT80 money table,
        ' including its own currency labels and value fields.
        Me.txtFldCertNo = CType(Me.GroupHeaderJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox3 = CType(Me.GroupHeaderJCT80.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.GroupHeaderJCT80.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.TextBox5 = CType(Me.GroupHeaderJCT80.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.TextBox6 = CType(Me.GroupHeaderJCT80.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader1 = CType(Me.GroupHeaderJCT80.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.GroupHeaderJCT80.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line28 = CType(Me.GroupHeaderJCT80.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line29 = CType(Me.GroupHeaderJCT80.Controls(8), DataDynamics.ActiveReports.Line)
        Me.TextBox8 = CType(Me.GroupHeaderJCT80.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.TextBox9 = CType(Me.GroupHeaderJCT80.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader2 = CType(Me.GroupHeaderJCT80.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader3 = CType(Me.GroupHeaderJCT80.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader4 = CType(Me.GroupHeaderJCT80.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.TextBox13 = CType(Me.GroupHeaderJCT80.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.Line30 = CType(Me.GroupHeaderJCT80.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtPoundHeader5 = CType(Me.GroupHeaderJCT80.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.TextBox15 = CType(Me.GroupHeaderJCT80.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line31 = CType(Me.GroupHeaderJCT80.Controls(18), DataDynamics.ActiveReports.Line)
        Me.Line32 = CType(Me.GroupHeaderJCT80.Controls(19), DataDynamics.ActiveReports.Line)
        Me.Line33 = CType(Me.GroupHeaderJCT80.Controls(20), DataDynamics.ActiveReports.Line)
        Me.TextBox16 = CType(Me.GroupHeaderJCT80.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.TextBox17 = CType(Me.GroupHeaderJCT80.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.TextBox18 = CType(Me.GroupHeaderJCT80.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.TextBox19 = CType(Me.GroupHeaderJCT80.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.TextBox21 = CType(Me.GroupHeaderJCT80.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.TextBox22 = CType(Me.GroupHeaderJCT80.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.TextBox23 = CType(Me.GroupHeaderJCT80.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.TextBox24 = CType(Me.GroupHeaderJCT80.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtRetention2 = CType(Me.GroupHeaderJCT80.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevious2 = CType(Me.GroupHeaderJCT80.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.Line36 = CType(Me.GroupHeaderJCT80.Controls(31), DataDynamics.ActiveReports.Line)
        Me.txtFldGrossValuation80 = CType(Me.GroupHeaderJCT80.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetention80 = CType(Me.GroupHeaderJCT80.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal80 = CType(Me.GroupHeaderJCT80.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevious80 = CType(Me.GroupHeaderJCT80.Controls(35), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount80 = CType(Me.GroupHeaderJCT80.Controls(36), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords80 = CType(Me.GroupHeaderJCT80.Controls(37), DataDynamics.ActiveReports.TextBox)
        ' Detail controls take indexes 0 to 49. They hold the money table for every form type
        ' except JCT80, plus the payment-notices row.
        Me.txtCertify4 = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtGross = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtLess = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtRetention = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtSubtotal = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line6 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtLess2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtReimburse = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.Line8 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtSubtotal1 = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtLess3 = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevious = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.Line10 = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail4 = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail5 = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail6 = CType(Me.Detail.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtCertify = CType(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.Line11 = CType(Me.Detail.Controls(23), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail7 = CType(Me.Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtNetAmt = CType(Me.Detail.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.Line12 = CType(Me.Detail.Controls(26), DataDynamics.ActiveReports.Line)
        Me.Line13 = CType(Me.Detail.Controls(27), DataDynamics.ActiveReports.Line)
        Me.Line14 = CType(Me.Detail.Controls(28), DataDynamics.ActiveReports.Line)
        Me.txtCertifyAmt = CType(Me.Detail.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt2 = CType(Me.Detail.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt3 = CType(Me.Detail.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt4 = CType(Me.Detail.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtCertify2 = CType(Me.Detail.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtCertify3 = CType(Me.Detail.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = CType(Me.Detail.Controls(35), DataDynamics.ActiveReports.TextBox)
        Me.txtFldGrossValuation = CType(Me.Detail.Controls(36), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetention = CType(Me.Detail.Controls(37), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal = CType(Me.Detail.Controls(38), DataDynamics.ActiveReports.TextBox)
        Me.txtFldReimburse = CType(Me.Detail.Controls(39), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal2 = CType(Me.Detail.Controls(40), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevious = CType(Me.Detail.Controls(41), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount = CType(Me.Detail.Controls(42), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls(43), DataDynamics.ActiveReports.TextBox)
        Me.TextBox46 = CType(Me.Detail.Controls(44), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPaymentNotices = CType(Me.Detail.Controls(45), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader9 = CType(Me.Detail.Controls(46), DataDynamics.ActiveReports.TextBox)
        Me.LineNotice = CType(Me.Detail.Controls(47), DataDynamics.ActiveReports.Line)
        Me.lblPaymentNotices2 = CType(Me.Detail.Controls(48), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices1 = CType(Me.Detail.Controls(49), DataDynamics.ActiveReports.TextBox)
        ' GroupFooterSignature takes indexes 0 to 3, and GroupFooterVAT below takes indexes 0 to
        ' 25.
        Me.TextBox25 = CType(Me.GroupFooterSignature.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox26 = CType(Me.GroupFooterSignature.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line41 = CType(Me.GroupFooterSignature.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line49 = CType(Me.GroupFooterSignature.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtVAT12 = CType(Me.GroupFooterVAT.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.lineVAT8 = CType(Me.GroupFooterVAT.Controls(1), DataDynamics.ActiveReports.Line)
        Me.txtVAT13 = CType(Me.GroupFooterVAT.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT14 = CType(Me.GroupFooterVAT.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.lineVAT9 = CType(Me.GroupFooterVAT.Controls(4), DataDynamics.ActiveReports.Line)
        Me.txtPoundFooter1 = CType(Me.GroupFooterVAT.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.lineVAT10 = CType(Me.GroupFooterVAT.Controls(6), DataDynamics.ActiveReports.Line)
        Me.lineVAT11 = CType(Me.GroupFooterVAT.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtVAT16 = CType(Me.GroupFooterVAT.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.lineVAT12 = CType(Me.GroupFooterVAT.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtPoundFooter2 = CType(Me.GroupFooterVAT.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.lineVAT13 = CType(Me.GroupFooterVAT.Controls(11), DataDynamics.ActiveReports.Line)
        Me.lineVAT14 = CType(Me.GroupFooterVAT.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtFldVATPercent = CType(Me.GroupFooterVAT.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATPercent2 = CType(Me.GroupFooterVAT.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATAmount = CType(Me.GroupFooterVAT.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATPlusNet = CType(Me.GroupFooterVAT.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtVATNote1 = CType(Me.GroupFooterVAT.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtVATNote2 = CType(Me.GroupFooterVAT.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtOne1 = CType(Me.GroupFooterVAT.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtOne2 = CType(Me.GroupFooterVAT.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtOne3 = CType(Me.GroupFooterVAT.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.TextBox44 = CType(Me.GroupFooterVAT.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.TextBox45 = CType(Me.GroupFooterVAT.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.Line50 = CType(Me.GroupFooterVAT.Controls(24), DataDynamics.ActiveReports.Line)
        Me.Line51 = CType(Me.GroupFooterVAT.Controls(25), DataDynamics.ActiveReports.Line)
        ' PageFooter takes indexes 0 to 5: two footer notes, two logo pictures and two further
        ' text boxes.
        Me.txtFooterNoteJCT98 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.picRIBA = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Picture)
        Me.txtRIBA = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Textbox80 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.picRIBA80 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Picture)
        Me.txtFooterNoteJCT80 = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.TextBox)
    End Sub

#Region "Control Buildup"
    ''' <summary>
    ''' Raised by the report engine when it fetches data. Each time, it rewrites every value field
    ''' from m_clsData: the header fields, then one money table chosen by form type, then the VAT
    ''' fields, and finally the 2011 overrides. The amounts are computed here from m_clsData and
    ''' formatted with FormatValue. The single net amount feeds the net field, the amount in words,
    ''' the VAT amount and the VAT-plus-net total.
    ''' </summary>
    Private Sub ActiveReportInterim_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
        Dim curGrossValuation As Decimal
        Dim curRetention As Decimal
        Dim curSubTotal As Decimal
        Dim curReimburseAmount As Decimal
        Dim curNetAmountSubTotal As Decimal
        Dim curPrevContractAmount As Decimal
        Dim curNetAmount As Decimal
        Dim intCertNo As Integer


        ' The issuer name comes from the default property of m_clsData, read with False as its
        ' argument.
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
        ' InstructionNo goes through CInt, so a value CInt cannot convert makes FetchData throw
        ' here, before any money field is filled. The integer is shown as the instruction number
        ' and reused for the previous-amount lookup.
        intCertNo = CInt(m_clsData.InstructionNo)
        txtFldInstructionNo.Text = CStr(intCertNo)
        ' This matches the swapped labels the constructor set for JCT80. The issue date goes under
        ' "Issue date:" and the valuation date under "Valuation date:". The third row shows the
        ' currency symbol directly followed by the formatted contract sum.
        If m_enuFormType = FormType.InterimJCT80 Then
            txtFldValuationDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            txtFldIssueDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            txtFldFinalDate.Text = m_clsData.GetCurrency & CAFgenConsts.modPublicValues.FormatValue(m_clsData.ContractSum)
        Else
            txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            txtFldFinalDate.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
        End If
        ' For example, gross 10000 less retention 500 gives a subtotal of 9500. Less a
        ' reimbursement of 200 gives 9300, and less 6000 previously certified gives a net amount
        ' of 3300. The same arithmetic runs for every form type.
        curGrossValuation = m_clsData.GrossValuation
        curRetention = m_clsData.RetentionAmount
        curSubTotal = curGrossValuation - curRetention
        curReimburseAmount = m_clsData.ReimbursementAmount(False)
        curNetAmountSubTotal = curSubTotal - curReimburseAmount
        ' The lookup takes this certificate's number, so the previously certified total depends on
        ' the instruction number parsed above.
        curPrevContractAmount = m_clsData.GetInterimPreviousCertifiedAmount(intCertNo, False, False)
        curNetAmount = curNetAmountSubTotal - curPrevContractAmount
        ' JCT80 fills only its own table. Its net amount still has the reimbursement deducted,
        ' computed exactly as for the other types.
        If m_enuFormType = FormType.InterimJCT80 Then
            txtFldGrossValuation80.Text = CAFgenConsts.modPublicValues.FormatValue(curGrossValuation)
            txtFldRetention80.Text = CAFgenConsts.modPublicValues.FormatValue(curRetention)
            txtFldSubTotal80.Text = CAFgenConsts.modPublicValues.FormatValue(curSubTotal)
            txtFldPrevious80.Text = CAFgenConsts.modPublicValues.FormatValue(curPrevContractAmount)
            txtFldNetAmount80.Text = CAFgenConsts.modPublicValues.FormatValue(curNetAmount)
            ' Shows one less than the instruction number. For example, instruction 5 shows 4, and
            ' instruction 1 shows 0.
            txtFldCertNo.Text = CStr(intCertNo - 1)
            txtFldAmountInWords80.Text = m_clsData.GetAmountInWords(curNetAmount, False)
        Else
            txtFldGrossValuation.Text = CAFgenConsts.modPublicValues.FormatValue(curGrossValuation)
            txtFldRetention.Text = CAFgenConsts.modPublicValues.FormatValue(curRetention)
            txtFldSubTotal.Text = CAFgenConsts.modPublicValues.FormatValue(curSubTotal)
            txtFldReimburse.Text = CAFgenConsts.modPublicValues.FormatValue(curReimburseAmount)
            txtFldSubTotal2.Text = CAFgenConsts.modPublicValues.FormatValue(curNetAmountSubTotal)
            txtFldPrevious.Text = CAFgenConsts.modPublicValues.FormatValue(curPrevContractAmount)
            txtFldNetAmount.Text = CAFgenConsts.modPublicValues.FormatValue(curNetAmount)
            ' The amount in words is built from curNetAmount, the same value shown in the net
            ' amount field above it.
            txtFldAmountInWords.Text = m_clsData.GetAmountInWords(curNetAmount, False)
        End If


        ' VATRate is shown as plain CStr text, without FormatValue. The VAT amount and the
        ' VAT-plus-net total are both derived from curNetAmount.
        txtFldVATPercent.Text = CStr(m_clsData.VATRate)
        txtFldVATPercent2.Text = CStr(m_clsData.VATRate)
        txtFldVATAmount.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GetVATAmount(curNetAmount))
        txtFldVATPlusNet.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GetVATPlusNetAmount(curNetAmount))

        ' Runs after the form-type branches, so for 2011 forms it overrides them, JCT80 included.
        ' The valuation date goes to txtFldValuationDate and the issue date to txtFldIssueDate.
        ' The due date goes to txtFldFinalDate, in place of the contract sum or final payment
        ' date. The heading is reset here at fetch time, which replaces any heading the
        ' constructor set, the stage heading among them.
        If m_clsData.FormVersion = "2011" Then

            txtFormHeading.Text = "Interim Certificate"
            txtFormHeading2.Text = ""

            txtRIBA.Text = "© RIBA Enterprises Ltd 2011"
            txtFinalDate.Visible = True

            txtFldValuationDate.Visible = True
            txtFinalDate.Visible = True
            txtFinalPaymentHint.Visible = True
            txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            ' CStr writes the amount with culture-based number formatting, not with the
            ' FormatValue formatting used by the other amounts.
            txtFldPaymentNotices.Text = CStr(m_clsData.GetPaymentNoticesAmount())
        End If
    End Sub
    ''' <summary>
    ''' Runs each time the page header is about to print. The right-hand rows go at fixed tops 0.25
    ''' inches apart, from 1.063 to 2.313, with each label at the same top as its value field. The
    ''' left-hand rows are chained: each label and its value start at Top + Height of the value
    ''' field above. The assignments must therefore run in this order.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtSerial.Top = 1.063
        txtJobRef.Top = 1.313
        txtCertNo.Top = 1.563
        txtValuationDate.Top = 1.813
        txtIssueDate.Top = 2.063
        txtFinalDate.Top = 2.313

        txtFldSerialNo.Top = 1.063
        txtFldJobRef.Top = 1.313
        txtFldInstructionNo.Top = 1.563
        txtFldValuationDate.Top = 1.813
        txtFldIssueDate.Top = 2.063
        txtFldFinalDate.Top = 2.313


        ' For example, if txtFldIssuedBy has a Top of 0.5 and a Height of 0.25, the address row
        ' starts at 0.75. A taller issuer field moves every row below it down by the same amount.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top


        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top

        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top


        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top

        ' This row is measured from the contractor name field, as the other rows are.
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top

        ' The works rows continue the chain from the contractor address field. A multi-line
        ' contractor address therefore pushes the works name and works address rows further down.
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top

        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top

    End Sub
    ''' <summary>
    ''' Writes the one GetCurrency symbol into all fifteen currency labels across the JCT80 header,
    ''' Detail, the VAT footer and the payment-notices row. This applies whichever of them end up
    ''' visible. A currency label added to the layout stays at its layout text unless a line is
    ''' added here.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundHeader1.Text = m_clsData.GetCurrency
        txtPoundHeader2.Text = m_clsData.GetCurrency
        txtPoundHeader3.Text = m_clsData.GetCurrency
        txtPoundHeader4.Text = m_clsData.GetCurrency
        txtPoundHeader5.Text = m_clsData.GetCurrency
        txtPoundDetail1.Text = m_clsData.GetCurrency
        txtPoundDetail2.Text = m_clsData.GetCurrency
        txtPoundDetail3.Text = m_clsData.GetCurrency
        txtPoundDetail4.Text = m_clsData.GetCurrency
        txtPoundDetail5.Text = m_clsData.GetCurrency
        txtPoundDetail6.Text = m_clsData.GetCurrency
        txtPoundDetail7.Text = m_clsData.GetCurrency

        txtPoundFooter1.Text = m_clsData.GetCurrency
        txtPoundFooter2.Text = m_clsData.GetCurrency
        txtPoundHeader9.Text = m_clsData.GetCurrency
    End Sub
#End Region
#Region "Set Logo"
    ''' <summary>
    ''' blnIs80Contract picks which picture box receives the logo rules, and the other box is hidden
    ''' at the end. In the chosen box, a custom logo from GetIsCustomLogo replaces the image and is
    ''' stretched to the box. Without a custom logo, GetIsRIBACrestHidden decides whether the box
    ''' shows the crest stored in the layout.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)
        Dim imgCustomLogo As Image = Nothing
        Dim strLogoPath As String
        If Not blnIs80Contract Then
            ' The path is reset before each lookup. Only the image handed back in imgCustomLogo
            ' is used.
            strLogoPath = ""
            If m_clsData.GetIsCustomLogo(imgCustomLogo, strLogoPath) Then
                picRIBA.Image = imgCustomLogo
                ' Stretch scales the custom image to the picture box's size as laid out, whatever
                ' the image's own proportions.
                picRIBA.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                ' With no custom logo, picRIBA keeps its layout image and only its visibility
                ' changes, depending on the crest-hidden setting.
                If Not m_clsData.GetIsRIBACrestHidden Then
                    picRIBA.Visible = True
                Else
                    picRIBA.Visible = False
                End If
            End If
            ' Hidden every time this branch runs, so a JCT80 report depends on the second call
            ' with True to show picRIBA80.
            picRIBA80.Visible = False
        Else
            ' Same rules as the branch above, but applied to picRIBA80. When the constructor calls
            ' this a second time for JCT80, picRIBA80 was hidden by the first call, so the custom
            ' logo path sets it visible again.
            strLogoPath = ""
            If m_clsData.GetIsCustomLogo(imgCustomLogo, strLogoPath) Then
                picRIBA80.Image = imgCustomLogo
                picRIBA80.Visible = True
                picRIBA80.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                If Not m_clsData.GetIsRIBACrestHidden Then
                    picRIBA80.Visible = True
                Else
                    picRIBA80.Visible = False
                End If
            End If
            ' Hidden every time this branch runs, which undoes any visibility the first call gave
            ' picRIBA on a JCT80 report.
            picRIBA.Visible = False
        End If
    End Sub
#End Region
#End Region

End Class
