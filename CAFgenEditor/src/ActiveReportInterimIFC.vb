' Builds the printable interim certificate from an embedded layout and fills it from a
' clsCAFgenData object made for one contract, form and project store. The constructor loads the
' layout and binds each section and control by position through InitializeReport. It then chooses
' which sections, captions and pictures show, based on form type, issue state, VAT setting and
' form version. When the engine fetches data, the FetchData handler writes party details and dates
' into the header and works out the money column from amount payable down to net amount, VAT and
' amount in words. Before the page header prints, its rows are re-stacked so each party block
' starts where the one above ends. Option Compare Text makes the string = comparisons here
' text-based rather than binary.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document


'''<summary>
'''Interim certificate report.
'''</summary>
Public Class ActiveReportInterimIFC
    Inherits ActiveReport

#Region "Private members"
    ''' <summary>
    ''' The sections are declared WithEvents so that the Handles clauses below attach as soon as
    ''' InitializeReport assigns them from the loaded layout. Until then they are Nothing and no
    ''' handler is wired.
    ''' </summary>
    Private WithEvents PageHeader As PageHeader = Nothing
    Private WithEvents GroupHeaderJCT80 As GroupHeader = Nothing
    Private WithEvents GroupHeaderSignature As GroupHeader = Nothing
    Private WithEvents Detail As Detail = Nothing
    Private WithEvents GroupFooterSignature As GroupFooter = Nothing
    Private WithEvents GroupFooterVAT As GroupFooter = Nothing
    Private WithEvents PageFooter As PageFooter = Nothing

#Region " Header controcls"

    ''' <summary>
    ''' Header controls, bound by position from PageHeader.Controls 0 to 35 in InitializeReport. The
    ''' plain txt boxes carry captions set in the layout or the constructor, and the txtFld boxes
    ''' receive data in FetchData.
    ''' </summary>
    Private txtIssuedBy As TextBox
    Private txtAddress As TextBox
    Private txtEmployer As TextBox
    Private txtAddressEmp As TextBox
    Private txtContractor As TextBox
    Private txtAddressCon As TextBox
    Private txtWorks As TextBox
    Private txtSituated As TextBox
    Private txtDateContract As TextBox
    Private txtJobRef As TextBox
    Private txtDateValuation As TextBox
    Private txtDateIssue As TextBox
    Private txtDateFinal As TextBox
    Private txtCertNo As TextBox
    Private txtSerial As TextBox
    Private txtNote As TextBox
    Private txtFormHeading2 As TextBox
    Private txtFormHeading As TextBox
    Private txtDraft As TextBox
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
    Private txtFldValuationDate As TextBox
    Private txtFldFinalDate As TextBox
    Private txtFinalPaymentHint As TextBox
    Private TextBox As TextBox
#End Region

#Region " Group Header JCT80 Contract - Subtotal"
    ''' <summary>
    ''' Money block used only for InterimMW80 and InterimIFC84; the constructor shows this section
    ''' and hides Detail for those types. The txtFld…84 boxes receive the amounts, and txtStrike1 to
    ''' txtStrike4 are switched on for items left out.
    ''' </summary>
    Private TextBox20 As TextBox
    Private TextBox22 As TextBox
    Private txtPoundHeader1 As TextBox
    Private Line33 As Line
    Private TextBox25 As TextBox
    Private txtPoundHeader2 As TextBox
    Private txtPoundHeader3 As TextBox
    Private txtPoundHeader4 As TextBox
    Private Line38 As Line
    Private TextBox29 As TextBox
    Private TextBox30 As TextBox
    Private Line39 As Line
    Private TextBox31 As TextBox
    Private Line40 As Line
    Private txtPoundHeader5 As TextBox
    Private TextBox34 As TextBox
    Private txtPoundHeader6 As TextBox
    Private TextBox36 As TextBox
    Private TextBox37 As TextBox
    Private Line42 As Line
    Private txtPoundHeader7 As TextBox
    Private Line43 As Line
    Private TextBox39 As TextBox
    Private Line44 As Line
    Private txtPoundHeader8 As TextBox
    Private Line45 As Line
    Private Line46 As Line
    Private TextBox41 As TextBox
    Private TextBox42 As TextBox
    Private TextBox43 As TextBox
    Private TextBox44 As TextBox
    Private TextBox46 As TextBox
    Private TextBox47 As TextBox
    Private TextBox48 As TextBox
    Private TextBox49 As TextBox
    Private TextBox50 As TextBox
    Private TextBox51 As TextBox
    Private TextBox52 As TextBox
    Private TextBox53 As TextBox
    Private TextBox54 As TextBox
    Private TextBox55 As TextBox
    Private TextBox56 As TextBox
    Private Line48 As Line
    Private Line49 As Line
    Private TextBox76 As TextBox
    Private Line34 As Line
    Private TextBox77 As TextBox
    Private txtFldGrossValuation84 As TextBox
    Private txtFldRetention84 As TextBox
    Private txtFldSubTotal84 As TextBox
    Private txtFldPrevious84 As TextBox
    Private txtFldAmountPayable84 As TextBox
    Private txtFldGrossAfterDeduct84 As TextBox
    Private txtFldPayment84 As TextBox
    Private txtFldNetAmount84 As TextBox
    Private txtFldAmountInWords84 As TextBox
    Private txtFldRetentionPercent84 As TextBox
    Private txtStrike1 As TextBox
    Private txtStrike2 As TextBox
    Private txtStrike3 As TextBox
    Private txtStrike4 As TextBox
    Private Line41 As Line
#End Region

#Region " Group Detail - Subtotal "

    ''' <summary>
    ''' Detail holds the money block and the payment-notice row for every other form type. Because
    ''' the whole section is hidden for InterimMW80 and InterimIFC84, making one of these controls
    ''' visible has no effect for those types.
    ''' </summary>
    Private txtNote2 As TextBox
    Private txtLess As TextBox
    Private txtNote3 As TextBox
    Private txtSubtotal As TextBox
    Private txtPoundDetail1 As TextBox
    Private Line6 As Line
    Private txtNote5 As TextBox
    Private Line7 As Line
    Private Line9 As Line
    Private txtPoundDetail2 As TextBox
    Private txtPoundDetail3 As TextBox
    Private txtPoundDetail4 As TextBox
    Private Line10 As Line
    Private Line11 As Line
    Private txtNote4 As TextBox
    Private txtNote6 As TextBox
    Private Line12 As Line
    Private txtNote7 As TextBox
    Private Line13 As Line
    Private txtPoundDetail5 As TextBox
    Private txtPoundDetail6 As TextBox
    Private Line14 As Line
    Private txtSubTotal2 As TextBox
    Private txtPoundDetail7 As TextBox
    Private txtLess2 As TextBox
    Private TextBox4 As TextBox
    Private Line15 As Line
    Private txtPoundDetail8 As TextBox
    Private Line16 As Line
    Private TextBox6 As TextBox
    Private Line17 As Line
    Private txtPoundDetail9 As TextBox
    Private Line18 As Line
    Private Line19 As Line
    Private txtCertifyAmt As TextBox
    Private txtCertifyAmt3 As TextBox
    Private txtCertifyAmt4 As TextBox
    Private txtVAT As TextBox
    Private Line31 As Line
    Private Line32 As Line
    Private txtCertifyAmt2 As TextBox
    Private Line8 As Line
    Private txtFldGrossValuation As TextBox
    Private txtFldGrossAfterDeduct As TextBox
    Private txtFldRetention As TextBox
    Private txtFldAmountPayable As TextBox
    Private txtFldSubTotal As TextBox
    Private txtFldReimburse As TextBox
    Private txtFldSubTotal2 As TextBox
    Private txtFldPrevious As TextBox
    Private txtFldNetAmount As TextBox
    Private txtFldAmountInWords As TextBox
    Private txtFldRetentionPercent As TextBox
    Private TextBox80 As TextBox
    Private lblPaymentNotices1 As TextBox
    Private lblPaymentNotices2 As TextBox
    Private LineNotice As Line
    Private txtPoundHeader9 As TextBox
    Private txtFldPaymentNotices As TextBox
#End Region


#Region " Group Footer - Signature"

    ''' <summary>
    ''' Signature footer, shown only when no VAT applies; the constructor keeps it and
    ''' GroupFooterVAT mutually exclusive.
    ''' </summary>
    Private TextBox57 As TextBox
    Private TextBox58 As TextBox
    Private Line50 As Line
    Private Line58 As Line
#End Region

#Region "Group Footer - VAT"

    ''' <summary>
    ''' VAT footer controls. txtVATNote1, txtVATNote2 and txtThree1 to txtThree3 are switched on
    ''' only for InterimMW80 and InterimIFC84.
    ''' </summary>
    Private txtVATNote1 As TextBox
    Private txtVATNote2 As TextBox
    Private txtThree1 As TextBox
    Private TextBox63 As TextBox
    Private Line51 As Line
    Private TextBox64 As TextBox
    Private txtThree2 As TextBox
    Private TextBox68 As TextBox
    Private Line52 As Line
    Private txtPoundFooter1 As TextBox
    Private Line53 As Line
    Private Line54 As Line
    Private txtThree3 As TextBox
    Private TextBox71 As TextBox
    Private Line55 As Line
    Private txtPoundFooter2 As TextBox
    Private Line56 As Line
    Private Line57 As Line

    ''' <summary>
    ''' Filled in FetchData with the VAT rate and with the VAT amount and VAT-plus-net total, both
    ''' worked out from the net amount.
    ''' </summary>
    Private txtFldVATPercent As TextBox
    Private txtFldVATPercent2 As TextBox
    Private txtFldVATAmount As TextBox
    Private txtFldVATPlusNet As TextBox
#End Region

#Region "Page Footer"
    ''' <summary>
    ''' TextBox78, TextBox79, Line59 and Line60 are declared here, but InitializeReport binds them
    ''' from GroupFooterVAT indexes 22 to 25. They therefore show and hide with that footer, not
    ''' with the page footer.
    ''' </summary>
    Private TextBox78 As TextBox
    Private TextBox79 As TextBox
    Private Line59 As Line
    Private Line60 As Line
    Private txtFooterNote4 As TextBox
    Private txtFooterNoteIFC98 As TextBox
    Private picRIBA As DataDynamics.ActiveReports.Picture
    Private txtRIBA As TextBox

    ''' <summary>
    ''' picRIBA80 is used in place of picRIBA when SetCustomLogo gets True. txtFooterNoteIFC84 is
    ''' the footer note shown for InterimMW80 and InterimIFC84 instead of txtFooterNoteIFC98.
    ''' </summary>
    Private picRIBA80 As Picture
    Private txtFooterNoteIFC84 As TextBox
#End Region

#Region "Report variables"
    ''' <summary>
    ''' Working data built in the constructor. Every data-dependent caption, amount and logo choice
    ''' is read from it, so it must exist before SetCustomLogo, SetCurrency or FetchData run.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType 'Use form type to hide/unhide acc to report type
#End Region

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As InterimCertificateType, ByVal contract As ContractType, ByVal ps As ProjectStore)

        MyBase.New()


        ' InitializeReport must come first. Until it runs, every section and control field is
        ' Nothing, and each later step in this constructor sets properties on them.
        InitializeReport()

        ' Set up working data
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is attached straight after the data object is built, so the object holds both
        ' contract and form before the issue, VAT and version checks below query it.
        m_clsData.Form = form
        m_enuFormType = formType 'Set form type to test later

        ' Custom logo
        SetCustomLogo(False)

        ' Set VOC
        Select Case formType
            ' InterimMW80 and InterimIFC84 share one layout. The money block moves from Detail to
            ' GroupHeaderJCT80 and the footer note switches to the IFC84 one. The earlier
            ' SetCustomLogo(False) is redone with True so that picRIBA80 replaces picRIBA. Form
            ' types not listed in this Select keep the layout's own captions and visibility.
            Case FormType.InterimMW80, FormType.InterimIFC84
                'Text
                txtFormHeading.Text = "Interim/ Progress Payment"
                ' The captions are crossed here: the box named for the valuation date reads issue
                ' date, the one named for the issue date reads valuation date, and the final-date
                ' row reads contract sum. FetchData crosses the values the same way for these two
                ' types, so each caption matches its value.
                txtDateValuation.Text = "Issue date:"
                txtDateIssue.Text = "Valuation Date:"
                txtDateFinal.Text = "Contract Sum:"

                'Hide Subtotals for 80 Contract and etc, show notice
                Me.Detail.Visible = False
                Me.GroupHeaderJCT80.Visible = True

                'Show VAT notice
                Me.txtVATNote1.Visible = True
                Me.txtVATNote2.Visible = True
                Me.txtThree1.Visible = True
                Me.txtThree2.Visible = True
                Me.txtThree3.Visible = True
                ' The IFC84 footer note shows and the IFC98 note hides. The IC05 and ICD05 cases
                ' rewrite the IFC98 note's text instead and leave its visibility to the layout.
                Me.txtFooterNoteIFC84.Visible = True
                Me.txtFooterNoteIFC98.Visible = False
                txtRIBA.Text = "© RIBA Publications Ltd 1990"

                ' This second call hides picRIBA and decides picRIBA80's visibility, overriding
                ' what the first call set.
                SetCustomLogo(True)
            ' IC05 and ICD05 differ only in the form code in the footer. Both keep the Detail
            ' money block, hide the second heading and show TextBox80, which sits in Detail.
            Case FormType.InterimIC05
                txtFooterNoteIFC98.Text = "F501B     for IC 05"
                txtRIBA.Text = "© RIBA Enterprises Ltd 2006"
                txtNote.Text = "This Interim Certificate is issued under clause 4.6.1 of the above-mentioned Contract."
                ' Hide the FormHeading2
                Me.txtFormHeading2.Visible = False

                txtFormHeading.Text = "Interim Certificate"
                Me.TextBox80.Visible = True

            Case FormType.InterimICD05
                txtFooterNoteIFC98.Text = "F501B     for ICD 05"
                txtRIBA.Text = "© RIBA Enterprises Ltd 2006"
                txtNote.Text = "This Interim Certificate is issued under clause 4.6.1 of the above-mentioned Contract."
                ' Hide the FormHeading2
                Me.txtFormHeading2.Visible = False

                txtFormHeading.Text = "Interim Certificate"
                Me.TextBox80.Visible = True

        End Select


        ' SetCurrency fills every currency box in every section, hidden ones included, so it gives
        ' the same result whichever money block the Select above chose.
        SetCurrency()

        ' Determine if form is a draft
        If (m_clsData.IsFormIssued = False) Then
            ' txtDraft is only ever switched on here, never off, so an issued form shows it only
            ' if the layout already has it visible.
            Me.txtDraft.Visible = True
        End If

        ' Check VAT
        If (m_clsData.IsVATApplied(False)) Then
            ' Exactly one of the two footers is visible: the VAT details replace the signature
            ' block whenever IsVATApplied(False) is true.
            Me.GroupFooterSignature.Visible = False
            Me.GroupFooterVAT.Visible = True
        Else
            Me.GroupFooterSignature.Visible = True
            Me.GroupFooterVAT.Visible = False
        End If

        If m_clsData.FormVersion = "2011" Then
            ' String.Replace is an exact .NET match that Option Compare Text does not affect, and
            ' it removes every "05". So "F501B     for IC 05" becomes "F501B     for IC ". For
            ' InterimMW80 and InterimIFC84 the text being replaced is whatever the layout holds.
            txtFooterNoteIFC98.Text = txtFooterNoteIFC98.Text.Replace("05", "")
            txtRIBA.Text = "© RIBA Enterprises Ltd 2011"

            txtFormHeading2.Text = " IC / ICD "
            ' The payment-notice row lives in Detail, so for InterimMW80 and InterimIFC84, where
            ' Detail is hidden, these lines change nothing on the page.
            txtFldPaymentNotices.Visible = True
            lblPaymentNotices1.Visible = True
            lblPaymentNotices2.Visible = True
            LineNotice.Visible = True
            txtPoundHeader9.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Initialize report
    ''' </summary>
    Public Sub InitializeReport()
        ' The string must match the embedded layout's resource name within this assembly. The
        ' section names used below must also match the layout, since each section is looked up by
        ' name and then cast to its type.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterimIFC.rpx")

        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeaderSignature = CType(Me.Sections("GroupHeaderSignature"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterSignature = CType(Me.Sections("GroupFooterSignature"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooterVAT = CType(Me.Sections("GroupFooterVAT"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

#Region "Header "
        ' Controls are bound by their index in each section's Controls collection, not by name, so
        ' every list here must follow the layout's control order exactly. Inserting or reordering
        ' a control in the layout shifts all later indexes. A Line landing on a TextBox cast then
        ' raises InvalidCastException, and where the types agree the wrong box is wired silently.
        txtIssuedBy = CType(PageHeader.Controls(0), TextBox)
        txtAddress = CType(PageHeader.Controls(1), TextBox)
        txtEmployer = CType(PageHeader.Controls(2), TextBox)
        txtAddressEmp = CType(PageHeader.Controls(3), TextBox)
        txtContractor = CType(PageHeader.Controls(4), TextBox)
        txtAddressCon = CType(PageHeader.Controls(5), TextBox)
        txtWorks = CType(PageHeader.Controls(6), TextBox)
        txtSituated = CType(PageHeader.Controls(7), TextBox)
        txtDateContract = CType(PageHeader.Controls(8), TextBox)
        txtJobRef = CType(PageHeader.Controls(9), TextBox)
        txtDateValuation = CType(PageHeader.Controls(10), TextBox)
        txtDateIssue = CType(PageHeader.Controls(11), TextBox)
        txtDateFinal = CType(PageHeader.Controls(12), TextBox)
        txtCertNo = CType(PageHeader.Controls(13), TextBox)
        txtSerial = CType(PageHeader.Controls(14), TextBox)
        txtNote = CType(PageHeader.Controls(15), TextBox)
        txtFormHeading2 = CType(PageHeader.Controls(16), TextBox)
        txtFormHeading = CType(PageHeader.Controls(17), TextBox)
        txtDraft = CType(PageHeader.Controls(18), TextBox)
        txtFldIssuedBy = CType(PageHeader.Controls(19), TextBox)

        txtFldIssuedByAdd = CType(PageHeader.Controls(20), TextBox)
        txtFldEmployerName = CType(PageHeader.Controls(21), TextBox)
        txtFldEmployerAdd = CType(PageHeader.Controls(22), TextBox)
        txtFldContractorName = CType(PageHeader.Controls(23), TextBox)
        txtFldContractorAdd = CType(PageHeader.Controls(24), TextBox)
        txtFldWorksName = CType(PageHeader.Controls(25), TextBox)
        txtFldWorksAdd = CType(PageHeader.Controls(26), TextBox)
        txtFldContractDate = CType(PageHeader.Controls(27), TextBox)
        txtFldJobRef = CType(PageHeader.Controls(28), TextBox)
        txtFldInstructionNo = CType(PageHeader.Controls(29), TextBox)
        txtFldIssueDate = CType(PageHeader.Controls(30), TextBox)
        txtFldSerialNo = CType(PageHeader.Controls(31), TextBox)
        txtFldValuationDate = CType(PageHeader.Controls(32), TextBox)
        txtFldFinalDate = CType(PageHeader.Controls(33), TextBox)
        txtFinalPaymentHint = CType(PageHeader.Controls(34), TextBox)
        TextBox = CType(PageHeader.Controls(35), TextBox)
#End Region

#Region " Group Header JCT80 Contract - Subtotal"

        ' GroupHeaderJCT80 indexes 0 to 61 mix TextBox and Line controls. A shifted layout would
        ' most likely show up first as a cast error on one of the Line entries.
        TextBox20 = CType(GroupHeaderJCT80.Controls(0), TextBox)
        TextBox22 = CType(GroupHeaderJCT80.Controls(1), TextBox)
        txtPoundHeader1 = CType(GroupHeaderJCT80.Controls(2), TextBox)
        Line33 = CType(GroupHeaderJCT80.Controls(3), Line)
        TextBox25 = CType(GroupHeaderJCT80.Controls(4), TextBox)
        txtPoundHeader2 = CType(GroupHeaderJCT80.Controls(5), TextBox)
        txtPoundHeader3 = CType(GroupHeaderJCT80.Controls(6), TextBox)
        txtPoundHeader4 = CType(GroupHeaderJCT80.Controls(7), TextBox)
        Line38 = CType(GroupHeaderJCT80.Controls(8), Line)
        TextBox29 = CType(GroupHeaderJCT80.Controls(9), TextBox)
        TextBox30 = CType(GroupHeaderJCT80.Controls(10), TextBox)
        Line39 = CType(GroupHeaderJCT80.Controls(11), Line)
        TextBox31 = CType(GroupHeaderJCT80.Controls(12), TextBox)
        Line40 = CType(GroupHeaderJCT80.Controls(13), Line)
        txtPoundHeader5 = CType(GroupHeaderJCT80.Controls(14), TextBox)
        TextBox34 = CType(GroupHeaderJCT80.Controls(15), TextBox)
        txtPoundHeader6 = CType(GroupHeaderJCT80.Controls(16), TextBox)
        TextBox36 = CType(GroupHeaderJCT80.Controls(17), TextBox)
        TextBox37 = CType(GroupHeaderJCT80.Controls(18), TextBox)
        Line42 = CType(GroupHeaderJCT80.Controls(19), Line)
        txtPoundHeader7 = CType(GroupHeaderJCT80.Controls(20), TextBox)
        Line43 = CType(GroupHeaderJCT80.Controls(21), Line)
        TextBox39 = CType(GroupHeaderJCT80.Controls(22), TextBox)
        Line44 = CType(GroupHeaderJCT80.Controls(23), Line)
        txtPoundHeader8 = CType(GroupHeaderJCT80.Controls(24), TextBox)
        Line45 = CType(GroupHeaderJCT80.Controls(25), Line)
        Line46 = CType(GroupHeaderJCT80.Controls(26), Line)
        TextBox41 = CType(GroupHeaderJCT80.Controls(27), TextBox)
        TextBox42 = CType(GroupHeaderJCT80.Controls(28), TextBox)
        TextBox43 = CType(GroupHeaderJCT80.Controls(29), TextBox)
        TextBox44 = CType(GroupHeaderJCT80.Controls(30), TextBox)
        TextBox46 = CType(GroupHeaderJCT80.Controls(31), TextBox)
        TextBox47 = CType(GroupHeaderJCT80.Controls(32), TextBox)
        TextBox48 = CType(GroupHeaderJCT80.Controls(33), TextBox)
        TextBox49 = CType(GroupHeaderJCT80.Controls(34), TextBox)
        TextBox50 = CType(GroupHeaderJCT80.Controls(35), TextBox)
        TextBox51 = CType(GroupHeaderJCT80.Controls(36), TextBox)
        TextBox52 = CType(GroupHeaderJCT80.Controls(37), TextBox)
        TextBox53 = CType(GroupHeaderJCT80.Controls(38), TextBox)
        TextBox54 = CType(GroupHeaderJCT80.Controls(39), TextBox)
        TextBox55 = CType(GroupHeaderJCT80.Controls(40), TextBox)
        TextBox56 = CType(GroupHeaderJCT80.Controls(41), TextBox)
        Line48 = CType(GroupHeaderJCT80.Controls(42), Line)
        Line49 = CType(GroupHeaderJCT80.Controls(43), Line)
        TextBox76 = CType(GroupHeaderJCT80.Controls(44), TextBox)
        Line34 = CType(GroupHeaderJCT80.Controls(45), Line)
        TextBox77 = CType(GroupHeaderJCT80.Controls(46), TextBox)
        txtFldGrossValuation84 = CType(GroupHeaderJCT80.Controls(47), TextBox)
        txtFldRetention84 = CType(GroupHeaderJCT80.Controls(48), TextBox)
        txtFldSubTotal84 = CType(GroupHeaderJCT80.Controls(49), TextBox)
        txtFldPrevious84 = CType(GroupHeaderJCT80.Controls(50), TextBox)
        txtFldAmountPayable84 = CType(GroupHeaderJCT80.Controls(51), TextBox)
        txtFldGrossAfterDeduct84 = CType(GroupHeaderJCT80.Controls(52), TextBox)
        txtFldPayment84 = CType(GroupHeaderJCT80.Controls(53), TextBox)
        txtFldNetAmount84 = CType(GroupHeaderJCT80.Controls(54), TextBox)
        txtFldAmountInWords84 = CType(GroupHeaderJCT80.Controls(55), TextBox)
        txtFldRetentionPercent84 = CType(GroupHeaderJCT80.Controls(56), TextBox)
        txtStrike1 = CType(GroupHeaderJCT80.Controls(57), TextBox)
        txtStrike2 = CType(GroupHeaderJCT80.Controls(58), TextBox)
        txtStrike3 = CType(GroupHeaderJCT80.Controls(59), TextBox)
        txtStrike4 = CType(GroupHeaderJCT80.Controls(60), TextBox)
        Line41 = CType(GroupHeaderJCT80.Controls(61), Line)
#End Region

#Region " Group Detail - Subtotal"
        ' Detail indexes 0 to 58. The last six, 53 to 58, are TextBox80 and the payment-notice
        ' row, which the constructor switches on by form type and version.
        txtNote2 = CType(Detail.Controls(0), TextBox)
        txtLess = CType(Detail.Controls(1), TextBox)
        txtNote3 = CType(Detail.Controls(2), TextBox)
        txtSubtotal = CType(Detail.Controls(3), TextBox)
        txtPoundDetail1 = CType(Detail.Controls(4), TextBox)
        Line6 = CType(Detail.Controls(5), Line)
        txtNote5 = CType(Detail.Controls(6), TextBox)
        Line7 = CType(Detail.Controls(7), Line)
        Line9 = CType(Detail.Controls(8), Line)
        txtPoundDetail2 = CType(Detail.Controls(9), TextBox)
        txtPoundDetail3 = CType(Detail.Controls(10), TextBox)
        txtPoundDetail4 = CType(Detail.Controls(11), TextBox)
        Line10 = CType(Detail.Controls(12), Line)
        Line11 = CType(Detail.Controls(13), Line)
        txtNote4 = CType(Detail.Controls(14), TextBox)
        txtNote6 = CType(Detail.Controls(15), TextBox)
        Line12 = CType(Detail.Controls(16), Line)
        txtNote7 = CType(Detail.Controls(17), TextBox)
        Line13 = CType(Detail.Controls(18), Line)
        txtPoundDetail5 = CType(Detail.Controls(19), TextBox)
        txtPoundDetail6 = CType(Detail.Controls(20), TextBox)
        Line14 = CType(Detail.Controls(21), Line)
        txtSubTotal2 = CType(Detail.Controls(22), TextBox)
        txtPoundDetail7 = CType(Detail.Controls(23), TextBox)
        txtLess2 = CType(Detail.Controls(24), TextBox)
        TextBox4 = CType(Detail.Controls(25), TextBox)
        Line15 = CType(Detail.Controls(26), Line)
        txtPoundDetail8 = CType(Detail.Controls(27), TextBox)
        Line16 = CType(Detail.Controls(28), Line)
        TextBox6 = CType(Detail.Controls(29), TextBox)
        Line17 = CType(Detail.Controls(30), Line)
        txtPoundDetail9 = CType(Detail.Controls(31), TextBox)
        Line18 = CType(Detail.Controls(32), Line)
        Line19 = CType(Detail.Controls(33), Line)
        txtCertifyAmt = CType(Detail.Controls(34), TextBox)
        txtCertifyAmt3 = CType(Detail.Controls(35), TextBox)
        txtCertifyAmt4 = CType(Detail.Controls(36), TextBox)
        txtVAT = CType(Detail.Controls(37), TextBox)
        Line31 = CType(Detail.Controls(38), Line)
        Line32 = CType(Detail.Controls(39), Line)
        txtCertifyAmt2 = CType(Detail.Controls(40), TextBox)
        Line8 = CType(Detail.Controls(41), Line)
        txtFldGrossValuation = CType(Detail.Controls(42), TextBox)
        txtFldGrossAfterDeduct = CType(Detail.Controls(43), TextBox)
        txtFldRetention = CType(Detail.Controls(44), TextBox)
        txtFldAmountPayable = CType(Detail.Controls(45), TextBox)
        txtFldSubTotal = CType(Detail.Controls(46), TextBox)
        txtFldReimburse = CType(Detail.Controls(47), TextBox)
        txtFldSubTotal2 = CType(Detail.Controls(48), TextBox)
        txtFldPrevious = CType(Detail.Controls(49), TextBox)
        txtFldNetAmount = CType(Detail.Controls(50), TextBox)
        txtFldAmountInWords = CType(Detail.Controls(51), TextBox)
        txtFldRetentionPercent = CType(Detail.Controls(52), TextBox)
        TextBox80 = CType(Detail.Controls(53), TextBox)
        lblPaymentNotices1 = CType(Detail.Controls(54), TextBox)
        lblPaymentNotices2 = CType(Detail.Controls(55), TextBox)
        LineNotice = CType(Detail.Controls(56), Line)
        txtPoundHeader9 = CType(Detail.Controls(57), TextBox)
        txtFldPaymentNotices = CType(Detail.Controls(58), TextBox)

#End Region

#Region " Group Footer - Signature "
        ' Signature footer indexes 0 to 3.
        TextBox57 = CType(GroupFooterSignature.Controls(0), TextBox)
        TextBox58 = CType(GroupFooterSignature.Controls(1), TextBox)
        Line50 = CType(GroupFooterSignature.Controls(2), Line)
        Line58 = CType(GroupFooterSignature.Controls(3), Line)
#End Region

#Region "Group Footer - VAT "
        ' GroupFooterVAT indexes 0 to 25, including the four controls declared among the
        ' page-footer fields.
        txtVATNote1 = CType(GroupFooterVAT.Controls(0), TextBox)
        txtVATNote2 = CType(GroupFooterVAT.Controls(1), TextBox)
        txtThree1 = CType(GroupFooterVAT.Controls(2), TextBox)
        TextBox63 = CType(GroupFooterVAT.Controls(3), TextBox)
        Line51 = CType(GroupFooterVAT.Controls(4), Line)
        TextBox64 = CType(GroupFooterVAT.Controls(5), TextBox)
        txtThree2 = CType(GroupFooterVAT.Controls(6), TextBox)
        TextBox68 = CType(GroupFooterVAT.Controls(7), TextBox)
        Line52 = CType(GroupFooterVAT.Controls(8), Line)
        txtPoundFooter1 = CType(GroupFooterVAT.Controls(9), TextBox)
        Line53 = CType(GroupFooterVAT.Controls(10), Line)
        Line54 = CType(GroupFooterVAT.Controls(11), Line)
        txtThree3 = CType(GroupFooterVAT.Controls(12), TextBox)
        TextBox71 = CType(GroupFooterVAT.Controls(13), TextBox)
        Line55 = CType(GroupFooterVAT.Controls(14), Line)
        txtPoundFooter2 = CType(GroupFooterVAT.Controls(15), TextBox)
        Line56 = CType(GroupFooterVAT.Controls(16), Line)
        Line57 = CType(GroupFooterVAT.Controls(17), Line)
        txtFldVATPercent = CType(GroupFooterVAT.Controls(18), TextBox)
        txtFldVATPercent2 = CType(GroupFooterVAT.Controls(19), TextBox)
        txtFldVATAmount = CType(GroupFooterVAT.Controls(20), TextBox)
        txtFldVATPlusNet = CType(GroupFooterVAT.Controls(21), TextBox)
        TextBox78 = CType(GroupFooterVAT.Controls(22), TextBox)
        TextBox79 = CType(GroupFooterVAT.Controls(23), TextBox)
        Line59 = CType(GroupFooterVAT.Controls(24), Line)
        Line60 = CType(GroupFooterVAT.Controls(25), Line)
#End Region

#Region "Page Footer"
        ' PageFooter indexes 0 to 5. The controls at 2 and 4 are cast to Picture, so the layout
        ' must keep picture controls in those places.
        txtFooterNote4 = CType(PageFooter.Controls(0), TextBox)
        txtFooterNoteIFC98 = CType(PageFooter.Controls(1), TextBox)
        picRIBA = CType(PageFooter.Controls(2), Picture)
        txtRIBA = CType(PageFooter.Controls(3), TextBox)

        picRIBA80 = CType(PageFooter.Controls(4), Picture)
        txtFooterNoteIFC84 = CType(PageFooter.Controls(5), TextBox)

#End Region

    End Sub
#End Region


#Region "Private functions"



#End Region

#Region "Report events"
    ''' <summary>
    ''' Runs when the engine asks for data and recomputes every value from m_clsData on each call.
    ''' No amount is carried between fetches; only the strike boxes keep their state, because they
    ''' are only ever switched on.
    ''' </summary>
    Private Sub ActiveReportInterimIFC_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        ' Set form header
        txtFldIssuedBy.Text = m_clsData(False)
        ' Each party address comes from GetFormAddress with the matching AddressType, and names
        ' come from plain properties. None of the header values depend on form type.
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


        Dim intCertificateNo As Integer
        intCertificateNo = m_clsData.InstructionNo
        ' intCertificateNo is also the key passed to GetInterimPreviousCertifiedAmount further
        ' down. Assigning it to Text relies on implicit Integer-to-String conversion.
        txtFldInstructionNo.Text = intCertificateNo
        ' For InterimMW80 and InterimIFC84 the values are crossed to match the constructor's
        ' crossed captions. The valuation-date box gets the issue date, the issue-date box gets
        ' the valuation date, and the final-date box gets the currency symbol followed, with no
        ' space, by the formatted contract sum. Other types get each date in its own box and the
        ' final date of payment.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimMW80 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIFC84 Then
            txtFldValuationDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate) 'Change value date to issue date
            txtFldIssueDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate) 'Change issue date to valuation date
            txtFldFinalDate.Text = m_clsData.GetCurrency & FormatValue(m_clsData.ContractSum)
        Else
            txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            txtFldFinalDate.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
        End If

        'Get value
        Dim CVgrosstotal As Decimal                    'gross total
        Dim CVamountPayable As Decimal                 'amount payable = gross total-less retention

        Dim CVsubtotal As Decimal
        Dim CVreimbursement As Decimal
        Dim CVsubTotal2 As Decimal

        Dim CVpreviousTotal As Decimal
        Dim CVnetAmount As Decimal                     'net total
        ' CVgrosstotal is only displayed; the arithmetic below starts from CVamountPayable.
        CVgrosstotal = m_clsData.GrossValuation
        CVamountPayable = m_clsData.GetAmountPayable

        'FOR JCT 80 CON
        Dim blnIsReleaseIncluded As Boolean
        Dim blnIsPaymentOfGoodsIncluded As Boolean
        Dim blnIsPayableAmountIncluded As Boolean
        Dim CVreleaseValue As Decimal 'from complete. decimal
        Dim CVpaymentGoodsValue As Decimal 'from complete. decimal
        Dim CVpayableAmountValue As Decimal

        ' Decimal locals start at zero, so an item its flag leaves out adds nothing to the
        ' subtotal and its strike box is shown instead. Example: amount payable 10,000, release
        ' included at 500, goods included at 200, payable amount excluded gives a subtotal of
        ' 10,700, with txtStrike3 and txtStrike4 visible.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimMW80 Or _
        m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIFC84 Then
            blnIsReleaseIncluded = m_clsData.IsReleaseIncluded
            blnIsPaymentOfGoodsIncluded = m_clsData.IsPaymentOfGoodsIncluded
            blnIsPayableAmountIncluded = m_clsData.IsPayableAmountIncluded

            'Line strike
            If blnIsReleaseIncluded = True Then
                CVreleaseValue = m_clsData.ReleaseAmount
            Else
                Me.txtStrike1.Visible = True 'strike line
            End If

            If blnIsPaymentOfGoodsIncluded = True Then
                CVpaymentGoodsValue = m_clsData.PaymentOfGoods
            Else
                Me.txtStrike2.Visible = True
            End If

            If blnIsPayableAmountIncluded = True Then
                CVpayableAmountValue = m_clsData.PayableAmount
            Else
                ' The payable-amount row has two strike boxes, and both are shown when that amount
                ' is left out.
                Me.txtStrike3.Visible = True
                Me.txtStrike4.Visible = True
            End If
            CVsubtotal = CVamountPayable + CVreleaseValue + CVpaymentGoodsValue + CVpayableAmountValue 'get value
        Else
            ' Other form types always add the release and payable amounts, with no inclusion
            ' flags, and never add payment for goods. For example, 10,000 + 500 + 300 = 10,800.
            CVreleaseValue = m_clsData.ReleaseAmount 'get value
            CVpayableAmountValue = m_clsData.PayableAmount 'get value
            CVsubtotal = CVamountPayable + CVreleaseValue + CVpayableAmountValue 'get value
        End If

        ' Reimbursement is subtracted for every form type, although only the Detail block has a
        ' box that shows it.
        CVreimbursement = m_clsData.ReimbursementAmount(False)
        CVsubTotal2 = CVsubtotal - CVreimbursement 'get value
        ' The previous certified total is looked up by this certificate's number, so the net
        ' amount depends on the InstructionNo read above.
        CVpreviousTotal = m_clsData.GetInterimPreviousCertifiedAmount(intCertificateNo, False, False)
        If Not (m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimMW80 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIFC84) Then
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        End If

        'IFC 05 add payment notices in 0.15
        txtFldPaymentNotices.Text = m_clsData.GetPaymentNoticesAmount

        ' New Decimal starts at zero and is overwritten at once. The amount is read from m_clsData
        ' a second time rather than taken back from the text box filled just above.
        Dim CVpaymentNotices As New Decimal
        CVpaymentNotices = m_clsData.GetPaymentNoticesAmount

        ' Net amount is subTotal2 minus the previous total and the payment notices together.
        ' Continuing the 10,700 example with no reimbursement, previous 6,000 and notices 1,000:
        ' 10,700 − (6,000 + 1,000) = 3,700. A negative result is not clamped and flows into the
        ' words, VAT and total below.
        CVnetAmount = CVsubTotal2 - (CVpreviousTotal + CVpaymentNotices) 'get value

        ' Only the block that is visible for the form type receives values, so the other block's
        ' boxes keep their layout text. In both blocks the Retention box receives the release
        ' value. The 84 block's Payment box receives the goods value, which the Detail block never
        ' shows.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimMW80 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIFC84 Then
            txtFldGrossValuation84.Text = CAFgenConsts.modPublicValues.FormatValue(CVgrosstotal)
            ' RetentionPercentage goes to Text through implicit conversion. It is displayed but
            ' takes no part in any sum here.
            txtFldRetentionPercent84.Text = m_clsData.RetentionPercentage
            txtFldGrossAfterDeduct84.Text = CAFgenConsts.modPublicValues.FormatValue(CVamountPayable)
            txtFldRetention84.Text = CAFgenConsts.modPublicValues.FormatValue(CVreleaseValue)
            txtFldPayment84.Text = CAFgenConsts.modPublicValues.FormatValue(CVpaymentGoodsValue)
            txtFldAmountPayable84.Text = CAFgenConsts.modPublicValues.FormatValue(CVpayableAmountValue)
            txtFldSubTotal84.Text = CAFgenConsts.modPublicValues.FormatValue(CVsubtotal)
            txtFldPrevious84.Text = CAFgenConsts.modPublicValues.FormatValue(CVpreviousTotal)
            txtFldNetAmount84.Text = CAFgenConsts.modPublicValues.FormatValue(CVnetAmount)
            txtFldAmountInWords84.Text = m_clsData.GetAmountInWords(CVnetAmount, False)
        Else

            'Set values
            txtFldGrossValuation.Text = CAFgenConsts.modPublicValues.FormatValue(CVgrosstotal)
            txtFldRetentionPercent.Text = m_clsData.RetentionPercentage
            txtFldGrossAfterDeduct.Text = CAFgenConsts.modPublicValues.FormatValue(CVamountPayable)
            txtFldAmountPayable.Text = CAFgenConsts.modPublicValues.FormatValue(CVpayableAmountValue)
            txtFldRetention.Text = CAFgenConsts.modPublicValues.FormatValue(CVreleaseValue)
            txtFldSubTotal.Text = CAFgenConsts.modPublicValues.FormatValue(CVsubtotal)
            txtFldReimburse.Text = CAFgenConsts.modPublicValues.FormatValue(CVreimbursement)
            txtFldSubTotal2.Text = CAFgenConsts.modPublicValues.FormatValue(CVsubTotal2)
            txtFldPrevious.Text = CAFgenConsts.modPublicValues.FormatValue(CVpreviousTotal)
            txtFldNetAmount.Text = CAFgenConsts.modPublicValues.FormatValue(CVnetAmount)
            txtFldAmountInWords.Text = m_clsData.GetAmountInWords(CVnetAmount, False)
        End If

        ' Set VAT
        txtFldVATPercent.Text = m_clsData.VATRate
        txtFldVATPercent2.Text = m_clsData.VATRate
        txtFldVATAmount.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GetVATAmount(CVnetAmount))
        txtFldVATPlusNet.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GetVATPlusNetAmount(CVnetAmount))

        ' For the version tested here, the single heading is restored, both date rows and
        ' txtFinalPaymentHint are shown, and the dates are refilled uncrossed for every form type:
        ' valuation date, issue date, and the due date in place of contract sum or final date of
        ' payment. These assignments come last, so their values are the ones printed.
        If m_clsData.FormVersion = "2011" Then

            'Change the certificate name
            txtFormHeading.Text = "Interim Certificate"
            txtFormHeading2.Text = ""
            txtRIBA.Text = "© RIBA Enterprises Ltd 2011"

            txtDateValuation.Visible = True
            txtDateFinal.Visible = True

            txtFldValuationDate.Visible = True
            txtDateFinal.Visible = True
            txtFinalPaymentHint.Visible = True

            txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)

            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            'IFC 05 add payment notices in 0.15
            txtFldPaymentNotices.Text = m_clsData.GetPaymentNoticesAmount

        End If

    End Sub

    ''' <summary>
    ''' Runs before the page header prints, so the positions set here apply each time the header
    ''' prints. The six number rows are fixed in inches, a quarter inch apart from 1.063 to 2.313,
    ''' with each caption and its value on the same Top.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint

        ' Form numbers
        txtSerial.Top = 1.063F
        txtJobRef.Top = 1.313F
        txtCertNo.Top = 1.563F
        txtDateValuation.Top = 1.813F
        txtDateIssue.Top = 2.063F
        txtDateFinal.Top = 2.313F
        txtFldSerialNo.Top = 1.063F
        txtFldJobRef.Top = 1.313F
        txtFldInstructionNo.Top = 1.563F
        txtFldValuationDate.Top = 1.813F
        txtFldIssueDate.Top = 2.063F
        txtFldFinalDate.Top = 2.313F

        ' Parties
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

#Region " Deductions "

#End Region

#Region " VAT details "

#End Region

#Region " Subroutines "

    ''' <summary>
    ''' Set currency
    ''' </summary>
    Private Sub SetCurrency()
        ' Every currency box in GroupHeaderJCT80, Detail and GroupFooterVAT gets the same
        ' GetCurrency text, whether or not its section is visible. A currency box added to the
        ' layout also needs binding in InitializeReport and a line here.
        txtPoundHeader1.Text = m_clsData.GetCurrency
        txtPoundHeader2.Text = m_clsData.GetCurrency
        txtPoundHeader3.Text = m_clsData.GetCurrency
        txtPoundHeader4.Text = m_clsData.GetCurrency
        txtPoundHeader5.Text = m_clsData.GetCurrency
        txtPoundHeader6.Text = m_clsData.GetCurrency
        txtPoundHeader7.Text = m_clsData.GetCurrency
        txtPoundHeader8.Text = m_clsData.GetCurrency
        txtPoundHeader9.Text = m_clsData.GetCurrency
        txtPoundDetail1.Text = m_clsData.GetCurrency
        txtPoundDetail2.Text = m_clsData.GetCurrency
        txtPoundDetail3.Text = m_clsData.GetCurrency
        txtPoundDetail4.Text = m_clsData.GetCurrency
        txtPoundDetail5.Text = m_clsData.GetCurrency
        txtPoundDetail6.Text = m_clsData.GetCurrency
        txtPoundDetail7.Text = m_clsData.GetCurrency
        txtPoundDetail8.Text = m_clsData.GetCurrency
        txtPoundDetail9.Text = m_clsData.GetCurrency

        txtPoundFooter1.Text = m_clsData.GetCurrency
        txtPoundFooter2.Text = m_clsData.GetCurrency
    End Sub

    ''' <summary>
    ''' Set custom logo
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)
        'Customisation - RIBA Logo  
        Dim imgCustomLogo As System.Drawing.Image = Nothing
        ' The flag picks which of the two footer pictures is handled, and the other one is always
        ' hidden at the end of its branch. Without a custom logo, the chosen picture shows the
        ' layout's own image unless GetIsRIBACrestHidden returns True.
        If blnIs80Contract = False Then
            If m_clsData.GetIsCustomLogo(imgCustomLogo, "") Then
                ' A custom logo is stretched to the picture's box. Visible is left as it was, so
                ' the logo shows only if the layout has the picture visible. picRIBA80 is shown
                ' below, as the first call hid it.
                picRIBA.Image = imgCustomLogo
                picRIBA.SizeMode = SizeModes.Stretch
            Else
                If Not m_clsData.GetIsRIBACrestHidden Then
                    picRIBA.Visible = True
                Else
                    picRIBA.Visible = False
                End If
            End If
            picRIBA80.Visible = False
        Else
            ' Unlike the picRIBA branch above, a custom logo here also forces picRIBA80 to be
            ' visible.
            If m_clsData.GetIsCustomLogo(imgCustomLogo, "") Then
                picRIBA80.Image = imgCustomLogo
                picRIBA80.SizeMode = SizeModes.Stretch
                picRIBA80.Visible = True
            Else
                If Not m_clsData.GetIsRIBACrestHidden Then
                    picRIBA80.Visible = True
                Else
                    picRIBA80.Visible = False
                End If
            End If
            picRIBA.Visible = False
        End If
    End Sub

#End Region

End Class
