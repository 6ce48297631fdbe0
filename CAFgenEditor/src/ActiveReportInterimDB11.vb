' Builds the printed interim payment application form on an ActiveReports layout loaded from an
' embedded file. The constructor wraps the contract, form and project store in one clsCAFgenData
' object, which every later step reads. It then fills the currency symbols, rewrites labels for
' the chosen edition, and sets the footer note, draft marker and logo. When the report runs,
' FetchData copies names, addresses and dates into the header and works out the payment chain from
' gross valuation down to the net amount, and PageHeader_BeforePrint stacks the header blocks one
' under another. Option Compare Text makes the edition checks against "2009" and "2011" use text
' comparison, which ignores case.
Option Compare Text

Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore

''' <summary>
''' Every control field stays Nothing until InitializeReport binds it from the loaded layout, so no
''' code may touch a control before that call.
''' </summary>
Public Class ActiveReportInterimDB11
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region " ActiveReports Designer generated code "

    ''' <summary>
    ''' The steps run in a fixed order: first the layout and control fields, then the data object,
    ''' then currency, logo and edition wording, and finally the footer note and draft marker, which
    ''' apply to every form type.
    ''' </summary>
    <System.CLSCompliant(False)> Public Sub New(formType As CAFgenConsts.modPublicValues.FormType, form As InterimCertificateType, contract As ContractType, ps As ProjectStore)

        'This call is required by the ActiveReports Designer.
        InitializeReport()
        'Add any initialization after the InitializeReport() call

        m_clsData = New clsCAFgenData(contract, ps, False)
        ' Every getter used below, and later in FetchData, reads through m_clsData, so the form is
        ' assigned right after the data object is built and before the first of those getters
        ' runs.
        m_clsData.Form = form
        ' SetCurrency writes into layout controls and reads m_clsData, so it needs
        ' InitializeReport and the two lines above to have run first; moved higher, it would hit a
        ' Nothing reference.
        SetCurrency()

        m_enuFormType = formType


        ' Runs before the edition check, so form types that match neither branch still get their
        ' logo setting.
        SetCustomLogo(False)

        ''*****************************************************************************
        ''DB11
        Dim strFormVersion As String = m_clsData.FormVersion
        ' Only form type InterimDB05 in edition "2009" or "2011" gets its wording set here. Any other
        ' combination keeps the layout's own text, and only the footer note, draft marker and logo
        ' below are applied. The two edition blocks repeat most settings, so a change to one
        ' usually belongs in the other.
        If formType = modPublicValues.FormType.InterimDB05 AndAlso strFormVersion = "2009" Then
            ' The wording frames the document as sent from the Contractor to the Employer, which
            ' matches the signature notice set further down in this branch.
            txtIssuedBy.Text = "Employer's Agent:"
            txtEmployer.Text = "To Employer:"
            txtContractor.Text = "From Contractor:"
            txtFormHeading.Text = "Application for Interim Payment"
            txtFormHeading2.Text = "DB"

            ' The application is identified by its serial number, so the serial row is shown and
            ' the valuation date row is hidden.
            txtCertNo.Text = "Application number:"
            txtValuationDate.Visible = False
            txtFldValuationDate.Visible = False
            txtSerial.Visible = True
            txtFldSerialNo.Visible = True

            ' The four certify boxes and TextBox46 are hidden, so their layout text never prints
            ' in this edition.
            txtCertify.Visible = False
            txtCertify2.Visible = False
            txtCertify3.Visible = False
            txtCertify4.Visible = False
            TextBox46.Visible = False

            ' These defaults stand when the contract carries no periodic flag; for example, with
            ' no contract conditions the row prints "Periodic Payments: Date payment due: -".
            txtStageOrPeriodLabel.Text = "Periodic Payments: Date payment due: "
            txtStageOrPeriod.Text = "-"

            txtStageOrPeriod.Visible = True
            txtStageOrPeriodLabel.Visible = True

            ' AndAlso short-circuits, so GetContractConditions runs only when
            ' HasContractConditions is true and GetIsPeriodic only when HasIsPeriodic is true. A
            ' true flag shows the payment due date as a short date, and a false flag switches the
            ' row to the stage reached.
            If contract.HasContractConditions AndAlso contract.GetContractConditions.HasIsPeriodic Then
                If contract.GetContractConditions.GetIsPeriodic.Value Then
                    txtStageOrPeriodLabel.Text = "Periodic Payments: Date payment due: "
                    txtStageOrPeriod.Text = m_clsData.GetDatePaymentDue(clsCAFgenData.DateType.ShortDate)
                Else
                    txtStageOrPeriodLabel.Text = "Staged Payments: Stage Reached: "
                    txtStageOrPeriod.Text = m_clsData.GetStageReached
                End If
            End If

            ' The accompanying document header and value are shown together and filled from the
            ' data object.
            txtAssociatedDOcHeader.Visible = True
            txtAssociatedDOc.Visible = True
            txtAssociatedDOc.Text = m_clsData.GetAccompanyingDocument

            txtIssueDate.Text = "Date of issue:"
            txtNotice.Text = "To be signed by or for the Contractor"

            ' The note text ends with a space so that whatever follows it in the layout reads on
            ' from "for".
            txtNote.Text = "Under the terms of the above mentioned Contract, application for Interim Payment for "
            Textbox80.Visible = False

            'reimbursement goes before retention!

            txtRetention.Text = "retention"
            ' For this edition Line6b is shown in place of Line6 under the retention row, and
            ' Line10b in place of Line10 under previous payments further down.
            Line6b.Visible = True
            Line6.Visible = False

            ' The reimbursement row is labelled as a cumulative advance repaid to the Employer;
            ' FetchData subtracts it after retention, in the order the existing comment above
            ' requires.
            txtReimburse.Text = "cumulative advance payment due for reimbursement to Employer"

            txtPrevious.Text = "total amount paid in previous Interim Payments"
            Line10b.Visible = True
            Line10.Visible = False

            txtNetAmt.Text = "Amount due as Interim Payment"
            Line12b.Visible = True


            ' Only visibility is set here; the footer note's text is written after the branches so
            ' that every form type gets it.
            txtFooterNoteJCT98.Visible = True

            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2009"

            SetCustomLogo(False)

        ElseIf formType = modPublicValues.FormType.InterimDB05 AndAlso strFormVersion = "2011" Then

            ' The 2011 edition fills its dates at construction with long-date formatting, while
            ' the 2009 edition leaves them to FetchData. FetchData later writes the valuation and
            ' issue dates again with the same calls.
            txtFldValuationDate.Visible = True

            ' The final payment hint takes the raw string form of the final date of payment,
            ' unlike the long-date form used for the due date.
            txtFinalPaymentHint.Visible = True
            txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            txtIssuedBy.Text = "Employer's Agent:"
            txtEmployer.Text = "To Employer:"
            txtContractor.Text = "From Contractor:"
            ' Environment.NewLine splits the heading over two lines in the heading box.
            txtFormHeading.Text = "Application" & System.Environment.NewLine & "for Interim Payment"
            txtFormHeading2.Text = "DB"

            txtCertNo.Text = "Application number:"
            txtValuationDate.Visible = False
            txtFldValuationDate.Visible = False
            txtSerial.Visible = True
            txtFldSerialNo.Visible = True

            txtCertify.Visible = False
            txtCertify2.Visible = False
            txtCertify3.Visible = False
            txtCertify4.Visible = False
            TextBox46.Visible = False

            txtStageOrPeriodLabel.Text = "Periodic Payments: Date payment due: "
            txtStageOrPeriod.Text = "-"

            txtStageOrPeriod.Visible = True
            txtStageOrPeriodLabel.Visible = True

            If contract.HasContractConditions AndAlso contract.GetContractConditions.HasIsPeriodic Then
                If contract.GetContractConditions.GetIsPeriodic.Value Then
                    ' In this edition a periodic contract labels the date as the interim
                    ' application date, although the value still comes from GetDatePaymentDue, as
                    ' in 2009.
                    txtStageOrPeriodLabel.Text = "Periodic Payments: Interim Application Date: "
                    txtStageOrPeriod.Text = m_clsData.GetDatePaymentDue(clsCAFgenData.DateType.ShortDate)
                Else
                    txtStageOrPeriodLabel.Text = "Staged Payments: Stage Reached: "
                    txtStageOrPeriod.Text = m_clsData.GetStageReached
                End If
            End If

            ' The document rows and notice text match the 2009 branch.
            txtAssociatedDOcHeader.Visible = True
            txtAssociatedDOc.Visible = True
            txtAssociatedDOc.Text = m_clsData.GetAccompanyingDocument

            txtIssueDate.Text = "Date of issue:"
            txtNotice.Text = "To be signed by or for the Contractor"

            txtNote.Text = "Under the terms of the above mentioned Contract, application for Interim Payment for "
            Textbox80.Visible = False

            'reimbursement goes before retention!

            txtRetention.Text = "retention"
            ' The same line swaps as in 2009: Line6b and Line10b replace Line6 and Line10, and
            ' Line12b is shown.
            Line6b.Visible = True
            Line6.Visible = False

            txtReimburse.Text = "cumulative advance payment due for reimbursement to Employer"

            txtPrevious.Text = "total amount paid in previous Interim Payments"
            Line10b.Visible = True
            Line10.Visible = False

            txtNetAmt.Text = "Amount due as Interim Payment"
            Line12b.Visible = True

            txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)

            ' As in the 2009 branch, the footer note box is made visible here and its text is set
            ' after the branches.
            txtFooterNoteJCT98.Visible = True

            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"

            SetCustomLogo(False)

        End If

        ' {0,5} right-aligns the form code in a field five characters wide, padding it on the left
        ' with spaces. A code "AB1" would print as two spaces, "AB1", five spaces and then "for"
        ' with the second form-of-contract name. A code longer than five characters is printed in
        ' full, with no padding.
        txtFooterNoteJCT98.Text = String.Format("{0,5}     for {1} ", m_clsData.FormCode, m_clsData.FormOfContract2)

        ' The draft marker is only ever switched on here; for an issued form it keeps whatever
        ' visibility the layout gives it.
        If Not m_clsData.IsFormIssued Then
            txtDraft.Visible = True
        End If
    End Sub


    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents GroupHeaderSignature As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooterSignature As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    ''' <summary>
    ''' Loads the layout and binds every section and control field. The constructor calls it first,
    ''' because all later code reaches the controls through these fields.
    ''' </summary>
    Public Sub InitializeReport()
        ' The layout comes from the embedded resource with this exact name, so renaming the
        ' resource or its namespace breaks loading.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInterimDB11.rpx")
        Me.PageHeader = Me.Sections("PageHeader")
        Me.GroupHeaderSignature = Me.Sections("GroupHeaderSignature")
        Me.Detail = Me.Sections("Detail")
        Me.GroupFooterSignature = Me.Sections("GroupFooterSignature")
        Me.PageFooter = Me.Sections("PageFooter")
        ' Controls are bound by their position in each section's Controls collection, not by name.
        ' Reordering, adding or deleting controls in the layout shifts these indexes, which would
        ' bind the wrong control or fail when a Line is assigned to a TextBox field.
        Me.txtFormHeading = Me.PageHeader.Controls(0)
        Me.txtIssuedBy = Me.PageHeader.Controls(1)
        Me.txtAddress = Me.PageHeader.Controls(2)
        Me.txtEmployer = Me.PageHeader.Controls(3)
        Me.txtAddressEmp = Me.PageHeader.Controls(4)
        Me.txtContractor = Me.PageHeader.Controls(5)
        Me.txtAddressCon = Me.PageHeader.Controls(6)
        Me.txtWorks = Me.PageHeader.Controls(7)
        Me.txtSituated = Me.PageHeader.Controls(8)
        Me.txtDateContract = Me.PageHeader.Controls(9)
        Me.txtJobRef = Me.PageHeader.Controls(10)
        Me.txtValuationDate = Me.PageHeader.Controls(11)
        Me.txtIssueDate = Me.PageHeader.Controls(12)
        Me.txtFinalDate = Me.PageHeader.Controls(13)
        Me.txtFormHeading2 = Me.PageHeader.Controls(14)
        Me.txtCertNo = Me.PageHeader.Controls(15)
        Me.txtSerial = Me.PageHeader.Controls(16)
        Me.txtFldIssuedBy = Me.PageHeader.Controls(17)
        Me.txtFldIssuedByAdd = Me.PageHeader.Controls(18)
        Me.txtFldEmployerName = Me.PageHeader.Controls(19)
        Me.txtFldEmployerAdd = Me.PageHeader.Controls(20)
        Me.txtFldContractorName = Me.PageHeader.Controls(21)
        Me.txtFldContractorAdd = Me.PageHeader.Controls(22)
        Me.txtFldWorksName = Me.PageHeader.Controls(23)
        Me.txtFldWorksAdd = Me.PageHeader.Controls(24)
        Me.txtFldContractDate = Me.PageHeader.Controls(25)
        Me.txtFldJobRef = Me.PageHeader.Controls(26)
        Me.txtFldInstructionNo = Me.PageHeader.Controls(27)
        Me.txtFldIssueDate = Me.PageHeader.Controls(28)
        Me.txtFldSerialNo = Me.PageHeader.Controls(29)
        Me.txtFldValuationDate = Me.PageHeader.Controls(30)
        Me.txtFldFinalDate = Me.PageHeader.Controls(31)
        Me.txtDraft = Me.PageHeader.Controls(32)
        Me.txtNote = Me.PageHeader.Controls(33)
        Me.txtFinalPaymentHint = Me.PageHeader.Controls(34)
        ' Detail indexes start again at zero, because each section has its own Controls
        ' collection.
        Me.txtCertify4 = Me.Detail.Controls(0)
        Me.txtGross = Me.Detail.Controls(1)
        Me.txtLess = Me.Detail.Controls(2)
        Me.txtRetention = Me.Detail.Controls(3)
        Me.txtSubtotal = Me.Detail.Controls(4)
        Me.txtPoundDetail1 = Me.Detail.Controls(5)
        Me.Line5 = Me.Detail.Controls(6)
        Me.Line6 = Me.Detail.Controls(7)
        Me.txtLess2 = Me.Detail.Controls(8)
        Me.txtReimburse = Me.Detail.Controls(9)
        Me.Line8 = Me.Detail.Controls(10)
        Me.Line9 = Me.Detail.Controls(11)
        Me.txtSubtotal1 = Me.Detail.Controls(12)
        Me.txtLess3 = Me.Detail.Controls(13)
        Me.txtPrevious = Me.Detail.Controls(14)
        Me.Line10 = Me.Detail.Controls(15)
        Me.txtPoundDetail2 = Me.Detail.Controls(16)
        Me.txtPoundDetail3 = Me.Detail.Controls(17)
        Me.txtPoundDetail4 = Me.Detail.Controls(18)
        Me.txtPoundDetail5 = Me.Detail.Controls(19)
        Me.txtPoundDetail6 = Me.Detail.Controls(20)
        Me.txtCertify = Me.Detail.Controls(21)
        Me.Line11 = Me.Detail.Controls(22)
        Me.txtPoundDetail7 = Me.Detail.Controls(23)
        Me.txtNetAmt = Me.Detail.Controls(24)
        Me.Line13 = Me.Detail.Controls(25)
        Me.Line14 = Me.Detail.Controls(26)
        Me.txtCertifyAmt = Me.Detail.Controls(27)
        Me.txtCertifyAmt2 = Me.Detail.Controls(28)
        Me.txtCertifyAmt3 = Me.Detail.Controls(29)
        Me.txtCertifyAmt4 = Me.Detail.Controls(30)
        Me.txtCertify2 = Me.Detail.Controls(31)
        Me.txtCertify3 = Me.Detail.Controls(32)
        Me.txtVAT = Me.Detail.Controls(33)
        Me.txtFldGrossValuation = Me.Detail.Controls(34)
        Me.txtFldRetention = Me.Detail.Controls(35)
        Me.txtFldSubTotal = Me.Detail.Controls(36)
        Me.txtFldReimburse = Me.Detail.Controls(37)
        Me.txtFldSubTotal2 = Me.Detail.Controls(38)
        Me.txtFldPrevious = Me.Detail.Controls(39)
        Me.txtFldNetAmount = Me.Detail.Controls(40)
        Me.txtFldAmountInWords = Me.Detail.Controls(41)
        Me.TextBox46 = Me.Detail.Controls(42)
        Me.txtAssociatedDOc = Me.Detail.Controls(43)
        Me.txtAssociatedDOcHeader = Me.Detail.Controls(44)
        Me.Line6b = Me.Detail.Controls(45)
        Me.Line10b = Me.Detail.Controls(46)
        Me.Line12b = Me.Detail.Controls(47)
        Me.txtStageOrPeriodLabel = Me.Detail.Controls(48)
        Me.txtStageOrPeriod = Me.Detail.Controls(49)
        Me.lblPaymentNotices1 = Me.Detail.Controls(50)
        Me.lblPaymentNotices2 = Me.Detail.Controls(51)
        Me.LineNotice = Me.Detail.Controls(52)
        Me.txtPoundHeader9 = Me.Detail.Controls(53)
        Me.txtFldPaymentNotices = Me.Detail.Controls(54)
        ' The signature footer's controls are bound here, while the signature group header is
        ' bound as a section only and none of its controls is taken.
        Me.txtNotice = Me.GroupFooterSignature.Controls(0)
        Me.TextBox26 = Me.GroupFooterSignature.Controls(1)
        Me.Line41 = Me.GroupFooterSignature.Controls(2)
        Me.Line49 = Me.GroupFooterSignature.Controls(3)
        Me.txtFooterNoteJCT98 = Me.PageFooter.Controls(0)
        Me.picBRIROVIO = Me.PageFooter.Controls(1)
        Me.txtBRIROVIO = Me.PageFooter.Controls(2)
        Me.Textbox80 = Me.PageFooter.Controls(3)
        Me.picBRIROVIO80 = Me.PageFooter.Controls(4)
        Me.txtFooterNoteJCT80 = Me.PageFooter.Controls(5)
    End Sub
#End Region

#Region " D E C L A R A T I O N S "
    ''' <summary>
    ''' Single source of all values on the form, created in the constructor and read by the
    ''' constructor, FetchData and both helper methods.
    ''' </summary>
    Private m_clsData As clsCAFgenData

    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    ''' <summary>
    ''' Holds the form type passed to the constructor; the edition branches test the parameter
    ''' directly rather than this field.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

#End Region

#Region " F I E L D S   &   E V E N T S "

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
    Private txtNote As DataDynamics.ActiveReports.TextBox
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
    Private txtAssociatedDOc As DataDynamics.ActiveReports.TextBox
    Private txtAssociatedDOcHeader As DataDynamics.ActiveReports.TextBox
    Private Line6b As DataDynamics.ActiveReports.Line
    Private Line10b As DataDynamics.ActiveReports.Line
    Private Line12b As DataDynamics.ActiveReports.Line
    Private txtStageOrPeriodLabel As DataDynamics.ActiveReports.TextBox
    Private txtStageOrPeriod As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices1 As DataDynamics.ActiveReports.TextBox
    Private lblPaymentNotices2 As DataDynamics.ActiveReports.TextBox
    Private LineNotice As DataDynamics.ActiveReports.Line
    Private txtPoundHeader9 As DataDynamics.ActiveReports.TextBox
    Private txtFldPaymentNotices As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private TextBox26 As DataDynamics.ActiveReports.TextBox
    Private Line41 As DataDynamics.ActiveReports.Line
    Private Line49 As DataDynamics.ActiveReports.Line
    Private txtFooterNoteJCT98 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private Textbox80 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO80 As DataDynamics.ActiveReports.Picture
    Private txtFooterNoteJCT80 As DataDynamics.ActiveReports.TextBox


    ''' <summary>
    ''' Fills the data-bound fields when ActiveReports raises FetchData. The header text comes
    ''' straight from m_clsData, and the amounts are derived from one another so that each printed
    ''' subtotal matches the rows above it.
    ''' </summary>
    Private Sub ActiveReportInterim_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim decgrossValuation As Decimal
        Dim decRetentionAmount As Decimal
        Dim decReimbursementAmount As Decimal
        Dim decPreviousCerts As Decimal
        Dim decNetAmount As Decimal
        Dim decSubtotal As Decimal
        Dim decSubtotal2 As Decimal
        Dim decPaymentNotices As Decimal
        Dim intInstructionNo As Integer

        txtFldIssuedBy.Text = m_clsData.IssuedBy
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
        ' The instruction number is read once and used both for the printed field and as the key
        ' for the previous-payments lookup below; CStr prints zero as "0".
        intInstructionNo = m_clsData.InstructionNo
        txtFldInstructionNo.Text = CStr(intInstructionNo)
        txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        '------------------------------------------------------------------------------------
        ' payments
        '------------------------------------------------------------------------------------
        decgrossValuation = m_clsData.GrossValuation
        ' Worked chain: gross 10,000 minus retention 500 gives subtotal 9,500; minus reimbursement
        ' 1,000 gives subtotal2 8,500.
        decRetentionAmount = m_clsData.RetentionAmount
        decSubtotal = decgrossValuation - decRetentionAmount
        decReimbursementAmount = m_clsData.ReimbursementAmount
        decSubtotal2 = decSubtotal - decReimbursementAmount
        ' Previous payments are looked up for this instruction number as periodic interim
        ' certificates, so other certificate types do not reduce this amount.
        decPreviousCerts = m_clsData.GetInterimPreviousCertifiedAmount2(intInstructionNo, CertificateType.eCertTypePeriodicInterim, False)
        decPaymentNotices = m_clsData.GetPaymentNoticesAmount

        ' Previous payments and payment notices are added before the subtraction. Continuing the
        ' example, 8,500 - (6,000 + 500) gives a net amount of 2,000; if earlier payments exceed
        ' subtotal2, the net amount is negative and nothing here clamps it.
        decNetAmount = decSubtotal2 - (decPreviousCerts + decPaymentNotices)

        ' Each amount passes through the shared FormatValue, and Decimal arithmetic keeps the
        ' subtotals exact before formatting.
        txtFldGrossValuation.Text = modPublicValues.FormatValue(decgrossValuation)
        txtFldRetention.Text = modPublicValues.FormatValue(decRetentionAmount)
        txtFldSubTotal.Text = modPublicValues.FormatValue(decSubtotal)
        txtFldReimburse.Text = modPublicValues.FormatValue(decReimbursementAmount)
        txtFldSubTotal2.Text = modPublicValues.FormatValue(decSubtotal2)
        txtFldPrevious.Text = modPublicValues.FormatValue(decPreviousCerts)
        txtFldPaymentNotices.Text = modPublicValues.FormatValue(decPaymentNotices)
        txtFldNetAmount.Text = modPublicValues.FormatValue(decNetAmount)
        ' The words are built from the same decNetAmount as the figure above, so the figure and
        ' the words cannot disagree.
        txtFldAmountInWords.Text = m_clsData.GetAmountInWords(decNetAmount, False)
    End Sub

    ''' <summary>
    ''' Sets header positions each time the page header prints. Fixed rows are pinned first, and the
    ''' party blocks are then chained so that each one starts where the one above ends.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        'This code will be executed whenever the PageHeader section prints.

        ' Certificate number section
        txtSerial.Top = 1.063F
        ' Tops are in inches and step by 0.25 from 1.063 to 2.313, with the final payment hint at
        ' 2.5.
        txtJobRef.Top = 1.313F
        txtCertNo.Top = 1.563F
        txtValuationDate.Top = 1.813F
        txtIssueDate.Top = 2.063F
        txtFinalDate.Top = 2.313F
        txtFinalPaymentHint.Top = 2.5F

        ' Each value takes the same Top as its label, so every label and value pair lines up; the
        ' instruction number sits on the application number row.
        txtFldSerialNo.Top = 1.063F
        txtFldJobRef.Top = 1.313F
        txtFldInstructionNo.Top = 1.563F
        txtFldValuationDate.Top = 1.813F
        txtFldIssueDate.Top = 2.063F
        txtFldFinalDate.Top = 2.313F

        ' Employer section
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        ' Each label and its value share a Top, and the next label starts at that value's Top plus
        ' its Height. With the issued-by name at 0.5 and a height of 0.2, the address row starts
        ' at 0.7.
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top

        ' Contractor section
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        ' The order of these assignments matters, because each line reads a Top set just above it,
        ' and moving one changes every block beneath it.
        txtFldContractorName.Top = txtContractor.Top
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top

        ' Works section
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        ' The works block closes the chain, and its address ends wherever the stacked heights
        ' above have placed it.
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top

    End Sub

#End Region

    ''' <summary>
    ''' Writes the same currency string from m_clsData into all eight symbol boxes, seven beside the
    ''' detail amounts and one beside the payment notices amount.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundDetail1.Text = m_clsData.GetCurrency
        txtPoundDetail2.Text = m_clsData.GetCurrency
        txtPoundDetail3.Text = m_clsData.GetCurrency
        txtPoundDetail4.Text = m_clsData.GetCurrency
        txtPoundDetail5.Text = m_clsData.GetCurrency
        txtPoundDetail6.Text = m_clsData.GetCurrency
        txtPoundDetail7.Text = m_clsData.GetCurrency
        txtPoundHeader9.Text = m_clsData.GetCurrency
    End Sub

    ''' <summary>
    ''' A custom image replaces the picture in picBRIROVIO and is stretched to the control's size.
    ''' That branch does not change visibility. Without a custom logo, the crest's visibility
    ''' follows the hidden setting.
    ''' </summary>
    Private Sub SetCustomLogo(blnIs80Contract As Boolean)

        ' Both variables are passed to GetIsCustomLogo, which fills them through its parameters;
        ' the image stays Nothing unless a custom logo is found.
        Dim objImageCustomLogo As System.Drawing.Image = Nothing
        Dim strLogoFileName As String = ""

        If m_clsData.GetIsCustomLogo(objImageCustomLogo, strLogoFileName) Then
            picBRIROVIO.Image = objImageCustomLogo
            picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            ' Without a custom logo, the footer picture is shown unless the data object reports
            ' the crest as hidden.
            If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If
        End If

    End Sub

End Class
