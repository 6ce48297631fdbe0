' Builds a printable interim certificate or progress payment report on the ActiveReports engine
' from the contract and project store that the caller passes in. The constructor first binds the
' layout controls through InitializeReport, then wraps the inputs in a clsCAFgenData object and
' sets headings, visibility, currency symbols and logo by form type and form version. When the
' engine raises FetchData, the handler fills the party, date and reference fields and works out
' the payment chain: a total, minus reimbursement, minus previous certified amounts and payment
' notices, gives the net amount. Before each page header prints, its rows are repositioned so the
' party blocks stack below one another. Option Strict Off lets numbers be assigned straight to
' Text properties by implicit conversion.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DataDynamics.ActiveReports

Public Class ActiveReportInterimIFC11
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Single data source for every field and flag on the report; it is created in the constructor
    ''' before SetCustomLogo and SetCurrency run, and it is read again by FetchData.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    ''' <summary>
    ''' Kept from the constructor so that FetchData can choose its calculation branch and decide
    ''' whether the amount fields are written.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ''' <summary>
    ''' Builds the report in a fixed order: layout binding first, then the data object, then the
    ''' form-type and version adjustments. Each later step reads either m_clsData or the control
    ''' fields that the earlier steps assign.
    ''' </summary>
    <System.CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As CaltaDor.InterimCertificateType, _
        ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()
        ' Every section and control field is Nothing until this call, so any control access placed
        ' above it would throw a NullReferenceException.
        InitializeReport()

        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        m_enuFormType = formType

        ' This first call shows the standard logo and hides picBRIROVIO80. For IC11 forms the call
        ' in the Select overrides it, so the last call decides which picture shows.
        SetCustomLogo(False)

        ' IFC84 and MW80 get payment wording, a hidden Detail section, a hidden footer note and
        ' the 80 logo. The IC05/IC11 and ICD05/ICD11 arms both hide the second heading and show
        ' TextBox80. Any other form type keeps the layout's texts and the standard logo from the
        ' first call.
        Select Case formType
            Case CAFgenConsts.modPublicValues.FormType.InterimIFC84, CAFgenConsts.modPublicValues.FormType.InterimMW80
                txtFormHeading.Text = "Interim/ Progress Payment"
                txtDateValuation.Text = "Valuation Date:"
                txtDateIssue.Text = "Issue date:"
                txtDateFinal.Text = "Contract Sum:"
                ' Hiding Detail hides every amount field, which matches FetchData skipping the
                ' amount writes for these same two form types.
                Me.Detail.Visible = False
                Me.txtFooterNoteIFC98.Visible = False
                txtBRIROVIO.Text = "© BRIROVIO Publications Ltd 1990"
                ' This runs after the earlier SetCustomLogo(False), so for these two form types
                ' picBRIROVIO ends up hidden and picBRIROVIO80 decides what is shown.
                SetCustomLogo(True)
            Case CAFgenConsts.modPublicValues.FormType.InterimIC05, CAFgenConsts.modPublicValues.FormType.InterimIC11
                Me.txtFormHeading2.Visible = False
                txtFormHeading.Text = "Interim Certificate"
                Me.TextBox80.Visible = True
            Case CAFgenConsts.modPublicValues.FormType.InterimICD05, CAFgenConsts.modPublicValues.FormType.InterimICD11
                Me.txtFormHeading2.Visible = False
                txtFormHeading.Text = "Interim Certificate"
                Me.TextBox80.Visible = True

        End Select

        ' Needs m_clsData to exist already. It is called once, so the currency symbols are fixed
        ' for the life of the report.
        SetCurrency()

        ' An unissued form shows the draft marker and hides the issue date. For an issued form
        ' txtDraft is not touched and keeps whatever visibility the layout gives it.
        If Not m_clsData.IsFormIssued Then
            Me.txtDraft.Visible = True
        End If
        Me.txtFldIssueDate.Visible = m_clsData.IsFormIssued

        ' When VAT is applied, the signature footer group is hidden; otherwise it is shown.
        If m_clsData.IsVATApplied(False) Then
            Me.GroupFooterSignature.Visible = False
        Else
            Me.GroupFooterSignature.Visible = True
        End If

        'CHANGE: DEC 2011 CR
        Dim strFormVer As String = m_clsData.FormVersion

        ' {0,5} right-aligns the form code in five characters, so a code "IC" becomes "   IC
        ' for " followed by FormOfContract2 and a trailing space. The text is set even for the
        ' form types whose footer note was hidden above.
        txtFooterNoteIFC98.Text = String.Format("{0,5}     for {1} ", m_clsData.FormCode, m_clsData.FormOfContract2)

        ' Version 2011 shows the payment-notices row and the valuation and final-date fields, and
        ' loads the final-payment hint. FetchData later overwrites both heading texts for this
        ' version, so the heading that prints comes from there and not from here.
        If strFormVer = "2011" Then
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
            txtFormHeading2.Text = " IC / ICD "

            Me.txtFldPaymentNotices.Visible = True
            Me.lblPaymentNotices1.Visible = True
            Me.lblPaymentNotices2.Visible = True
            Me.LineNotice.Visible = True
            Me.txtPoundHeader9.Visible = True

            Me.txtFinalPaymentHint.Visible = True
            Me.txtFldValuationDate.Visible = True
            Me.txtFldFinalDate.Visible = True
            Me.txtFinalPaymentHint.Visible = True

            ' RawString is the date format used for the hint, unlike the LongDate used for the
            ' date fields.
            Me.txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            Me.txtFldPaymentNotices.Visible = True
            Me.lblPaymentNotices1.Visible = True
            Me.lblPaymentNotices2.Visible = True

            'CHANGE: DEC 2011 CR
            Me.txtFldIssueDate.Visible = m_clsData.IsFormIssued
        End If

    End Sub

#Region "ActiveReports Designer generated code"
    ' NOTE: The following procedure is required by the ActiveReports Designer
    ' It can be modified using the ActiveReports Designer.
    ' Do not modify it using the code editor.
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    ''' <summary>
    ''' These sections are declared WithEvents so that handlers such as PageHeader_BeforePrint can
    ''' bind to them with a Handles clause once InitializeReport assigns them.
    ''' </summary>
    Private WithEvents GroupHeaderSignature As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterSignature As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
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
    Private txtDateValuation As DataDynamics.ActiveReports.TextBox
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtDateFinal As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtSerial As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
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
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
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
    Private TextBox57 As DataDynamics.ActiveReports.TextBox
    Private TextBox58 As DataDynamics.ActiveReports.TextBox
    Private Line50 As DataDynamics.ActiveReports.Line
    Private Line58 As DataDynamics.ActiveReports.Line
    Private txtFooterNote4 As DataDynamics.ActiveReports.TextBox
    Private txtFooterNoteIFC98 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO80 As DataDynamics.ActiveReports.Picture

    ''' <summary>
    ''' Loads the layout resource and binds each field by section name and by control position. The
    ''' positions must follow the order of the controls in the layout: if controls are reordered,
    ''' the wrong controls get bound, or a CType fails with InvalidCastException when a Line sits
    ''' where a TextBox is expected.
    ''' </summary>
    Public Sub InitializeReport()
        ' Passing Me.GetType makes LoadLayout look up the named resource in this type's assembly,
        ' so the resource name must match the embedded .rpx exactly.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterimIFC11.rpx")
        ' Sections are found by name, so renaming a section in the layout breaks the matching
        ' lookup here.
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderSignature = CType(Me.Sections("GroupHeaderSignature"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterSignature = CType(Me.Sections("GroupFooterSignature"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Page header controls take positions 0 to 35, in layout order.
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtDateValuation = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtDateIssue = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtDateFinal = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldValuationDate = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.TextBox = CType(Me.PageHeader.Controls(35), DataDynamics.ActiveReports.TextBox)
        ' Detail controls take positions 0 to 58. The lines and text boxes are interleaved, so
        ' every cast must keep the type that sits at its position.
        Me.txtNote2 = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtLess = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtSubtotal = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line6 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtNote5 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail4 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.Line10 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.Line)
        Me.Line11 = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Line)
        Me.txtNote4 = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtNote6 = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.Line12 = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.Line)
        Me.txtNote7 = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line13 = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail5 = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail6 = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.Line14 = CType(Me.Detail.Controls(21), DataDynamics.ActiveReports.Line)
        Me.txtSubTotal2 = CType(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail7 = CType(Me.Detail.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtLess2 = CType(Me.Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.Detail.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.Line15 = CType(Me.Detail.Controls(26), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail8 = CType(Me.Detail.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.Line16 = CType(Me.Detail.Controls(28), DataDynamics.ActiveReports.Line)
        Me.TextBox6 = CType(Me.Detail.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.Line17 = CType(Me.Detail.Controls(30), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail9 = CType(Me.Detail.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.Line18 = CType(Me.Detail.Controls(32), DataDynamics.ActiveReports.Line)
        Me.Line19 = CType(Me.Detail.Controls(33), DataDynamics.ActiveReports.Line)
        Me.txtCertifyAmt = CType(Me.Detail.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt3 = CType(Me.Detail.Controls(35), DataDynamics.ActiveReports.TextBox)
        Me.txtCertifyAmt4 = CType(Me.Detail.Controls(36), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = CType(Me.Detail.Controls(37), DataDynamics.ActiveReports.TextBox)
        Me.Line31 = CType(Me.Detail.Controls(38), DataDynamics.ActiveReports.Line)
        Me.Line32 = CType(Me.Detail.Controls(39), DataDynamics.ActiveReports.Line)
        Me.txtCertifyAmt2 = CType(Me.Detail.Controls(40), DataDynamics.ActiveReports.TextBox)
        Me.Line8 = CType(Me.Detail.Controls(41), DataDynamics.ActiveReports.Line)
        Me.txtFldGrossValuation = CType(Me.Detail.Controls(42), DataDynamics.ActiveReports.TextBox)
        Me.txtFldGrossAfterDeduct = CType(Me.Detail.Controls(43), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetention = CType(Me.Detail.Controls(44), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountPayable = CType(Me.Detail.Controls(45), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal = CType(Me.Detail.Controls(46), DataDynamics.ActiveReports.TextBox)
        Me.txtFldReimburse = CType(Me.Detail.Controls(47), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal2 = CType(Me.Detail.Controls(48), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevious = CType(Me.Detail.Controls(49), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount = CType(Me.Detail.Controls(50), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls(51), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetentionPercent = CType(Me.Detail.Controls(52), DataDynamics.ActiveReports.TextBox)
        Me.TextBox80 = CType(Me.Detail.Controls(53), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices1 = CType(Me.Detail.Controls(54), DataDynamics.ActiveReports.TextBox)
        Me.lblPaymentNotices2 = CType(Me.Detail.Controls(55), DataDynamics.ActiveReports.TextBox)
        Me.LineNotice = CType(Me.Detail.Controls(56), DataDynamics.ActiveReports.Line)
        Me.txtPoundHeader9 = CType(Me.Detail.Controls(57), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPaymentNotices = CType(Me.Detail.Controls(58), DataDynamics.ActiveReports.TextBox)
        ' The signature footer holds two text boxes at positions 0 and 1 and two lines at
        ' positions 2 and 3.
        Me.TextBox57 = CType(Me.GroupFooterSignature.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox58 = CType(Me.GroupFooterSignature.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line50 = CType(Me.GroupFooterSignature.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line58 = CType(Me.GroupFooterSignature.Controls(3), DataDynamics.ActiveReports.Line)
        ' In the page footer, positions 2 and 4 are the two pictures that SetCustomLogo switches
        ' between.
        Me.txtFooterNote4 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNoteIFC98 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO80 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Picture)
    End Sub

#End Region

    ''' <summary>
    ''' Raised by the engine when it fetches a record. It copies the header values out of m_clsData,
    ''' computes the certificate amounts, and for version 2011 sets the heading and date fields
    ''' again.
    ''' </summary>
    Private Sub ActiveReportInterimIFC_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) _
        Handles Me.FetchData
        'Use this event to manipulate the report's data
        txtFldIssuedBy.Text = m_clsData.IssuedBy(False)
        ' Each address is fetched by its AddressType and sits beside its name field; the
        ' BeforePrint handler positions them as pairs.
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy, False)

        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer, False)

        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor, False)

        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Works, False)

        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

        txtFldSerialNo.Text = m_clsData.SerialNo
        txtFldJobRef.Text = m_clsData.ContractReference
        ' CInt throws if InstructionNo cannot convert to a number, and it rounds a fractional
        ' value to the nearest even whole number, so 2.5 becomes 2. The same integer is shown as
        ' the certificate number and used to look up previous certified amounts.
        Dim intIssueNo As Integer = CInt(m_clsData.InstructionNo)
        ' Implicit conversion under Option Strict Off turns the integer into text, so 7 shows as
        ' "7".
        txtFldInstructionNo.Text = intIssueNo

        'CHANGE: DEC 2011 CR
        txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
        'CHANGE: DEC 2011 CR
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)


        Dim decGrossValuation As Decimal = m_clsData.GrossValuation
        Dim decAmountPayable As Decimal = m_clsData.GetAmountPayable
        ' True only for IFC84 and MW80, whatever the variable name suggests; these are the same
        ' two types whose Detail section the constructor hides.
        Dim BlnIFC05 As Boolean = (m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIFC84 Or
                                       m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimMW80)
        Dim decPaymentOfGood As Decimal = 0
        Dim decReleaseAmount As Decimal = 0
        ' Decimals start at zero, so decPayableAmount stays 0 in the first branch when its flag is
        ' off.
        Dim decTotalAmount, decPayableAmount As Decimal
        Dim decReimburse, decTotalCurrentCertifiedAmount2 As Decimal
        Dim decPreviousCertifiedAmounts As Decimal
        Dim decNetAmount As Decimal
        ' For IFC84/MW80, each optional part is added only when its Included flag is set. Example:
        ' amount payable 10,000, release 500 included, goods 200 not included, payable amount
        ' 1,000 included gives a total of 11,500.
        If BlnIFC05 Then
            Dim blnIsRelease As Boolean = m_clsData.IsReleaseIncluded
            Dim blnIsPayment As Boolean = m_clsData.IsPaymentOfGoodsIncluded
            Dim blnIsPayableAmount As Boolean = m_clsData.IsPayableAmountIncluded
            If blnIsRelease Then
                decReleaseAmount = m_clsData.ReleaseAmount
            End If
            If blnIsPayment Then
                decPaymentOfGood = m_clsData.PaymentOfGoods
            End If
            If blnIsPayableAmount Then
                decPayableAmount = m_clsData.PayableAmount
            End If
            decTotalAmount = decAmountPayable + decReleaseAmount + decPaymentOfGood + decPayableAmount
        Else
            ' For every other form type, release and payable amount are always added and payment
            ' for goods never is. Example: 10,000 + 500 + 1,000 = 11,500.
            decReleaseAmount = m_clsData.ReleaseAmount
            decPayableAmount = m_clsData.PayableAmount
            decTotalAmount = decAmountPayable + decReleaseAmount + decPayableAmount

        End If
        decReimburse = m_clsData.ReimbursementAmount(False)
        ' Reimbursement is subtracted from the total. With a total of 11,500 and a reimbursement
        ' of 300, the second subtotal is 11,200.
        decTotalCurrentCertifiedAmount2 = decTotalAmount - decReimburse
        ' Previous certified amounts are looked up by the certificate number that was parsed
        ' above.
        decPreviousCertifiedAmounts = m_clsData.GetInterimPreviousCertifiedAmount(intIssueNo, False, False)

        ' PAYMENT NOTICES
        Dim decPaymentNotices As Decimal = m_clsData.GetPaymentNoticesAmount

        ' Continuing the example: 11,200 − (8,000 previous + 1,000 notices) = 2,200. The result
        ' goes negative when earlier certificates and notices exceed the current subtotal.
        decNetAmount = decTotalCurrentCertifiedAmount2 - (decPreviousCertifiedAmounts + decPaymentNotices)

        ' Amounts are written only for form types other than IFC84 and MW80. Field names and
        ' values do not line up one to one: txtFldGrossAfterDeduct receives decAmountPayable,
        ' txtFldAmountPayable receives decPayableAmount, and txtFldRetention receives the release
        ' amount.
        If m_enuFormType <> CAFgenConsts.modPublicValues.FormType.InterimIFC84 And _
            m_enuFormType <> CAFgenConsts.modPublicValues.FormType.InterimMW80 Then
            txtFldGrossValuation.Text = CAFgenConsts.modPublicValues.FormatValue(decGrossValuation)
            ' The percentage is assigned by implicit conversion and does not go through
            ' FormatValue like the money fields.
            txtFldRetentionPercent.Text = m_clsData.RetentionPercentage
            txtFldGrossAfterDeduct.Text = CAFgenConsts.modPublicValues.FormatValue(decAmountPayable)
            txtFldAmountPayable.Text = CAFgenConsts.modPublicValues.FormatValue(decPayableAmount)
            txtFldRetention.Text = CAFgenConsts.modPublicValues.FormatValue(decReleaseAmount)
            txtFldSubTotal.Text = CAFgenConsts.modPublicValues.FormatValue(decTotalAmount)
            txtFldReimburse.Text = CAFgenConsts.modPublicValues.FormatValue(decReimburse)
            txtFldSubTotal2.Text = CAFgenConsts.modPublicValues.FormatValue(decTotalCurrentCertifiedAmount2)
            txtFldPrevious.Text = CAFgenConsts.modPublicValues.FormatValue(decPreviousCertifiedAmounts)
            txtFldNetAmount.Text = CAFgenConsts.modPublicValues.FormatValue(decNetAmount)
            ' The amount in words is built from decNetAmount, so it matches txtFldNetAmount above
            ' it.
            txtFldAmountInWords.Text = m_clsData.GetAmountInWords(decNetAmount, False)
        End If

        'CHANGE: DEC 2011 CR
        If m_clsData.FormVersion = "2011" Then
            ' For version 2011 this replaces the headings set in the constructor, leaving the
            ' second heading empty, and it sets the valuation, due and issue dates on every fetch.
            txtFormHeading.Text = "Interim Certificate"
            txtFormHeading2.Text = ""
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"

            Me.txtDateValuation.Visible = True
            Me.txtDateFinal.Visible = True
            Me.txtFldValuationDate.Visible = True
            Me.txtDateFinal.Visible = True
            Me.txtFinalPaymentHint.Visible = True
            ' The same hint text the constructor set is loaded again here.
            Me.txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            ' The final-date field shows the due date from GetDueDate, not the final date of
            ' payment used for the hint.
            txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            Me.txtFldFinalDate.Visible = True

            'CHANGE: DEC 2011 CR
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            'PAYMENT NOTICES
            txtFldPaymentNotices.Text = m_clsData.GetPaymentNoticesAmount
        End If
    End Sub

    ''' <summary>
    ''' Fixes the right-hand label and value rows at set heights spaced 0.25 apart, with label and
    ''' value sharing each Top. It then stacks the left-hand blocks: each label starts at the bottom
    ''' (Top + Height) of the value box above it, and its value box takes the same Top.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtSerial.Top = 1.063F
        txtJobRef.Top = 1.313F
        txtCertNo.Top = 1.563F
        txtDateValuation.Top = 1.813F
        txtDateIssue.Top = 2.063F
        txtDateFinal.Top = 2.313F
        Me.txtFinalPaymentHint.Top = 2.5F

        txtFldSerialNo.Top = 1.063F
        txtFldJobRef.Top = 1.313F
        txtFldInstructionNo.Top = 1.563F
        txtFldValuationDate.Top = 1.813F
        txtFldIssueDate.Top = 2.063F
        txtFldFinalDate.Top = 2.313F

        ' The order of these lines matters, because each line reads a Top that the line before it
        ' just set. Example: issuer at Top 0.5 with Height 0.2 puts the address at 0.7; an address
        ' Height of 0.6 then puts the employer row at 1.3.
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
    ''' Writes the same currency string from GetCurrency into the header symbol and all nine detail
    ''' symbols, calling it once for each box.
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
    ''' The flag chooses which picture is used, and the other picture is always hidden. A custom
    ''' logo replaces the image and is stretched to fit. In the standard branch its Visible value is
    ''' not set, so it keeps the value from the layout; in the 80 branch it is shown.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)
        ' When GetIsCustomLogo returns True, the image it uses is read back from this variable, so
        ' it must come back filled through the argument.
        Dim imgCustomLogo As System.Drawing.Image = Nothing
        If Not blnIs80Contract Then
            If m_clsData.GetIsCustomLogo(imgCustomLogo) Then
                picBRIROVIO.Image = imgCustomLogo
                picBRIROVIO.SizeMode = SizeModes.Stretch
            Else
                ' The crest-hidden flag is consulted only when there is no custom logo.
                If Not m_clsData.GetIsBRIROVIOCrestHidden() Then
                    picBRIROVIO.Visible = True
                Else
                    picBRIROVIO.Visible = False
                End If
            End If
            ' Hides the 80 picture, so only the standard picture can show after this branch.
            picBRIROVIO80.Visible = False
        Else
            ' Same test as the standard branch, but here a custom logo also forces the 80 picture
            ' visible.
            If m_clsData.GetIsCustomLogo(imgCustomLogo) Then
                picBRIROVIO80.Image = imgCustomLogo
                picBRIROVIO80.SizeMode = SizeModes.Stretch
                picBRIROVIO80.Visible = True
            Else
                If Not m_clsData.GetIsBRIROVIOCrestHidden() Then
                    picBRIROVIO80.Visible = True
                Else
                    picBRIROVIO80.Visible = False
                End If
            End If
            ' Hides the standard picture, so after this branch only picBRIROVIO80 can show.
            picBRIROVIO.Visible = False
        End If
    End Sub
End Class
