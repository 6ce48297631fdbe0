' Edits one interim payment notice for a DB contract. The constructor wraps the contract and form
' in a clsCAFgenData, styles the controls by issued state, fills the header and body, then sets
' the currency labels. Amounts are held only as formatted text in controls: RecalculateSum parses
' them back, recomputes the subtotals and net amount, and writes them out again, while body and
' header edits also raise Dirty. Saving and issuing go through SaveForm, GetDirtyForm and
' PrepareToIssue. Clicking the retention or reimbursement buttons raises ShowRetentionForm or
' ShowReimburseForm, and totals come back through SetRetentionValues and SetReimbursementValues.
Option Compare Text
Imports CAFgenConsts.modPublicValues
Imports SynoNia.ColourPalette
Imports SynoNia
Imports CAFProjectStore
Imports CaltaDor
Imports System.Xml
Imports CAFgenConsts

Public Class frmEditorInterimDB16

    Public Delegate Sub DirtyEventHandler()
    ''' <summary>
    ''' Raised through MakeDirty whenever a body value or the header changes, so a listener can mark
    ''' unsaved work.
    ''' </summary>
    Public Event Dirty As DirtyEventHandler
    Public Delegate Sub ShowRetentionFormEventHandler()
    ''' <summary>
    ''' Raised when the retention field's button is clicked; the listener is expected to return
    ''' totals through SetRetentionValues.
    ''' </summary>
    Public Event ShowRetentionForm As ShowRetentionFormEventHandler
    Public Delegate Sub ShowReimburseFormEventHandler()
    ''' <summary>
    ''' Raised when the reimbursement button in the top body control is clicked; totals come back
    ''' through SetReimbursementValues.
    ''' </summary>
    Public Event ShowReimburseForm As ShowReimburseFormEventHandler
    Public Delegate Sub pnlMainHeightChangeEventHandler(ByVal height As Integer)
    Public Event pnlMainHeightChange As pnlMainHeightChangeEventHandler


    Private m_objContract As CaltaDor.ContractType
    ''' <summary>
    ''' Wraps the contract and this form, and is the source for every displayed value and the target
    ''' of every save. GetDirtyForm swaps it briefly for a copy.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As ColourPalette
    Private m_blnHasVAT As Boolean
    Private m_blnShowAssociatedDoc As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that CompanyDetailsChanged from the store refreshes the party names
    ''' on unissued forms.
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore

    <CLSCompliant(False)>
    Public Sub New(ByVal form As CaltaDor.InterimCertificateType, ByVal formType As modPublicValues.FormType, ByVal contract As CaltaDor.ContractType, ByVal objCP As ColourPalette, ps As ProjectStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_enuFormType = formType
        m_objContract = contract
        m_objCP = objCP
        m_ProjectStore = ps

        ' The data wrapper must exist before LoadTheme and SetData run, because both read issued
        ' state and amounts from it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        LoadTheme(m_objCP)
        SetData()
        SetCurrency()
    End Sub

    Public ReadOnly Property Title() As String
        Get
            ' Joins the instruction number and description, e.g. 3 and "Interim" give "3.
            ' Interim".
            Return m_clsData.InstructionNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property
    Public ReadOnly Property HasReimbursement() As Boolean
        Get
            Return m_clsData.HasAdvancePayment
        End Get
    End Property

    ''' <summary>
    ''' A Nothing palette is replaced by a default ColourPalette, so callers may omit it. The
    ''' styling depends on issued state: unissued forms get blue editable gross and subtotal fields,
    ''' and issued forms get plain white, borderless ones with the generated amount disabled.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        If objCP Is Nothing Then
            objCP = New ColourPalette()
        End If

        m_objCP = objCP

        Me.BackColor = System.Drawing.Color.White

        Dim blnIsIssued As Boolean

        'Load Object itself
        blnIsIssued = m_clsData.IsFormIssued

        If Not blnIsIssued Then
            txtFldGrossValuation.BackColor = m_objCP.BlueBackground
            txtFldSubTotal.BackColor = m_objCP.BlueBackground
        Else
            UcPaymentBodyTop1.DisableGenAmount()
            txtFldGrossValuation.BackColor = System.Drawing.Color.White
            txtFldGrossValuation.BorderStyle = BorderStyle.None
            txtFldSubTotal.BackColor = System.Drawing.Color.White
        End If
        ' Passes the issued flag to the retention field and to all three child controls, so the
        ' whole form follows the same state.
        txtFldRetention.Issued = blnIsIssued

        UcPaymentHeader1.LoadTheme(blnIsIssued, m_objCP)

        UcPaymentBodyTop1.LoadTheme(blnIsIssued, m_objCP)

        UcPaymentBodyBottom1.LoadTheme(blnIsIssued, m_objCP)

        ' With no advance payment the reimbursement field is flagged as issued and the top body
        ' control leaves the tab order. With an advance payment, tab stop is restored only while
        ' the field is not already flagged.
        If m_clsData.HasAdvancePayment = True Then
            If UcPaymentBodyTop1.txtFldReimbursement.Issued = False Then
                UcPaymentBodyTop1.txtFldReimbursement.Issued = False
                UcPaymentBodyTop1.TabStop = True
            End If
        Else
            UcPaymentBodyTop1.txtFldReimbursement.Issued = True
            UcPaymentBodyTop1.TabStop = False
        End If
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Each change in the top body control re-totals the form before telling listeners it is dirty,
    ''' so the net amount is current when they react.
    ''' </summary>
    Private Sub ValueChanged() Handles UcPaymentBodyTop1.ValueChanged
        RecalculateSum()
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Re-totals only when ValidateValue accepts the reimbursement text. Rejected input leaves the
    ''' previous totals showing, and no Dirty is raised here.
    ''' </summary>
    Private Sub ValidateAdvancePayment(ByVal txtbox As TextBox) Handles UcPaymentBodyTop1.ReimbursementLostFocus
        If modPublicMethods.ValidateValue(txtbox) Then
            RecalculateSum()
        End If
    End Sub
    ''' <summary>
    ''' Only PaymentNoticeDB16 shows the label: True gives "Alternative B: Periodic payments." and
    ''' False gives "Alternative A: Stage payments."; other form types hide it.
    ''' </summary>
    Private Sub SetIsPeriodic(formType As modPublicValues.FormType, StageorPeriodic As Boolean, strFormRevision As String)
        If formType = modPublicValues.FormType.PaymentNoticeDB16 Then

            If StageorPeriodic = True Then
                lblStageOrPeriodDesc.Text = "Alternative B: Periodic payments."
                lblStageOrPeriodDesc.Visible = True
            Else
                lblStageOrPeriodDesc.Text = "Alternative A: Stage payments."
                lblStageOrPeriodDesc.Visible = True
            End If
        Else
            lblStageOrPeriodDesc.Visible = False
        End If

    End Sub
    Private Sub SetData()
        Dim intInstructionNo As Integer: Dim strFormVersion As String
        strFormVersion = m_clsData.FormVersion

        ' Starts as Alternative A; the contract's IsPeriodic value replaces this further down, if
        ' the contract has conditions that carry one.
        SetIsPeriodic(m_enuFormType, False, "")

        ' The header is filled in two passes. This first pass sets the valuation and issue dates,
        ' and the second pass below relabels it as an Interim Payment Notice and hides the
        ' valuation date again.
        With UcPaymentHeader1
            .Heading = "Interim Certificate"

            .IssuerName = modPublicMethods.FixedWidth(m_clsData.IssuerName, 10)
            .IssuerAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.IssuedBy, False), 10)

            .EmployerName = modPublicMethods.FixedWidth(m_clsData.EmployerName, 10)
            .EmployerAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.Employer, False), 10)

            .ContractorName = modPublicMethods.FixedWidth(m_clsData.ContractorName, 10)
            .ContractorAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.Contractor, False), 10)

            .WorksName = modPublicMethods.FixedWidth(m_clsData.WorksName, 10)
            .WorksAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.Works, False), 10)

            .SerialNo = modPublicMethods.FixedWidth(m_clsData.SerialNo, 10)
            .JobReference = modPublicMethods.FixedWidth(m_clsData.ContractReference, 10)
            intInstructionNo = m_clsData.InstructionNo
            .InstructionNo = modPublicMethods.FixedWidth(CStr(intInstructionNo), 10)

            .ValuationDate = modPublicMethods.FixedWidth(m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate), 10)
            .lblIssueDateLabel.Visible = True

            ' For unissued forms, the date of the last issued certificate becomes the earliest
            ' allowed issue date.
            If Not m_clsData.IsFormIssued Then
                UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
            End If

            ' If GetIssueDate throws, for example when no issue date is stored, the picker's
            ' minimum date is shown instead of failing form load.
            Try
                .IssueDate = modPublicMethods.FixedWidth(m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate), 10)
            Catch ex As Exception
                .IssueDate = UcPaymentHeader1.dpIssueDate.MinDate
            End Try
            .lblIssueDateLabel.Text = ":Date of issue"
            .HeadingTop = ""
            .HeadingBottom = "and Direction"
            .txtValuationDate.Visible = True
            .dpValuationDate.Visible = True
        End With
        UcPaymentHeader1.lblHeadingTop.Visible = False
        UcPaymentHeader1.lblHeadingBottom.Visible = False

        UcPaymentHeader1.txtFinalDate.Text = ":Due date"
        txtCertificate.Text = "This Payment Notice is issued under the terms of the"
        FormOfContract.Text = modPublicMethods.FixedWidth("DB", 10)
        With UcPaymentHeader1
            .Heading = "Interim Payment Notice"

            ' The due date is shown as a short date here, but IssueForm refreshes it as a long
            ' date.
            .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
            .txtFinalDate.Visible = True
            .dpValuationDate.Visible = True
            .dpFinalDate.Visible = True
            .dpIssueDate.Visible = True
            If Not m_clsData.IsFormIssued Then
                UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
            End If

            .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            .lblFinalPayment2011.Visible = True
            .IsMW = False
            .is2011Revision = True

        End With

        UcPaymentBodyTop1.is2011Revision = False
        UcPaymentBodyBottom1.is2016 = True

        With UcPaymentHeader1
            .lblEmployerLabel.Text = ":Employer"
            .lblIssuerLabel.Text = ":Employer's Agent"
            .lblContractorLabel.Text = ":Contractor"
            .lblCertificateNumberLabel.Text = ":Notice no"
            .IssuerName = modPublicMethods.FixedWidth(m_clsData.IssuerName, 10)
            .IssuerAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.IssuedBy, False), 10)

            .EmployerName = modPublicMethods.FixedWidth(m_clsData.EmployerName, 10)
            .EmployerAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.Employer, False), 10)

            .ContractorName = modPublicMethods.FixedWidth(m_clsData.ContractorName, 10)
            .ContractorAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.Contractor, False), 10)

            .WorksName = modPublicMethods.FixedWidth(m_clsData.WorksName, 10)
            .WorksAdd = modPublicMethods.FixedWidth(m_clsData.GetFormAddress(AddressType.Works, False), 10)

            Me.contractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .SerialNo = modPublicMethods.FixedWidth(m_clsData.SerialNo, 10)
            .JobReference = modPublicMethods.FixedWidth(m_clsData.ContractReference, 10)
            intInstructionNo = m_clsData.InstructionNo
            .InstructionNo = modPublicMethods.FixedWidth(CStr(intInstructionNo), 10)
            Try
                .IssueDate = modPublicMethods.FixedWidth(m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate), 10)
            Catch ex As Exception
                .IssueDate = UcPaymentHeader1.dpIssueDate.MinDate
            End Try


            Me.txtRetention.Text = "Retention"

            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False

        End With

        With Me
            .TextBox2.Text = "Gross amount (calculation attached)"
            ' Relabels rows in the top and bottom body controls for the 2016 payment notice
            ' wording.
            .UcPaymentBodyTop1.lblReimbursement.Text = "cumulative advance payment due for reimbursement to Employer (statement attached)"
            .UcPaymentBodyTop1.lblPaymentNotices2.Text = "total amount paid in previous Interim Payment Notices"
            .UcPaymentBodyTop1.lblTotalPrevCertified.Text = "other payments notified"

            .UcPaymentBodyBottom1.lblNetAmount.Text = "Amount due as Interim Payment"
        End With


        With UcPaymentBodyTop1
            .is2011Revision = True
            .is2016 = True

            Me.txtFldGrossValuation.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GrossValuation)
            Me.txtFldRetention.Caption = m_clsData.RetentionPercentage

            .PreviousCertified = FormatValue(m_clsData.GetInterimPreviousCertifiedAmount2(intInstructionNo, False, False))


            ' Contract conditions decide both the stage or periodic label and the bottom layout.
            ' The amount-due rows are hidden, and the words line moves up into their space.
            ' lblInWords takes the old position of txtNetAmountInWords before that box moves, so
            ' these two lines must stay in this order.
            If m_objContract.HasContractConditions = True Then
                If m_objContract.GetContractConditions.HasIsPeriodic() Then
                    SetIsPeriodic(m_enuFormType, m_objContract.GetContractConditions.GetIsPeriodic.Value, strFormVersion)
                End If

                m_blnShowAssociatedDoc = True
                With Me.UcPaymentBodyBottom1
                    .is2016 = True
                    .TextBox9.Visible = False
                    .txtAmountDue.Visible = False
                    .TextBox1.Visible = False
                    .TextBox12.Visible = False
                    .lblInWords.Top = .txtNetAmountInWords.Top
                    .txtNetAmountInWords.Top = .TextBox9.Top
                End With

            End If

            ' Gross valuation and retention start at zero here, replacing the values set above,
            ' and stay so until SetRetentionValues supplies totals.
            Me.txtFldGrossValuation.Text = CAFgenConsts.modPublicValues.FormatValue(0)
            Me.txtFldRetention.Caption = CAFgenConsts.modPublicValues.FormatValue(0)

            Dim decTotalReimburse As Decimal
            Dim decTotalCertAmount As Decimal
            Dim decTotalPaymentNotices As Decimal
            ' Takes the three running totals from the data wrapper: earlier reimbursements, the
            ' amount certified before this instruction number, and payment notices.
            decTotalReimburse = m_clsData.GetPreviousReimbursement(True, Nothing, False, Nothing)
            decTotalCertAmount = m_clsData.GetPreviousCertAmount(intInstructionNo)
            decTotalPaymentNotices = m_clsData.GetPaymentNoticesAmount




            Dim LabelLocation As Integer
            With Me.UcPaymentBodyTop1
                .Reimbursement = CAFgenConsts.modPublicValues.FormatValue(decTotalReimburse)
                ' Swaps the vertical positions of the previous-certified and payment-notices
                ' fields, using LabelLocation as the temporary holder.
                LabelLocation = .txtFldPreviousCertified.Top
                .txtFldPreviousCertified.Top = .txtFldPaymentNotices.Top
                .txtFldPaymentNotices.Top = LabelLocation
                ' Replaces the previous-certified value written earlier from
                ' GetInterimPreviousCertifiedAmount2.
                .PreviousCertified = CAFgenConsts.modPublicValues.FormatValue(decTotalCertAmount)
                .PaymentNotices = CAFgenConsts.modPublicValues.FormatValue(decTotalPaymentNotices)

            End With
            m_blnHasVAT = m_clsData.IsVATApplied(False)

            ' Totals are computed only after all inputs are placed, so the subtotals and net
            ' amount match what is shown.
            RecalculateSum()


        End With
        If m_enuFormType = modPublicValues.FormType.PaymentNoticeDB16 Then
            UcPaymentBodyBottom1.Label6.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Receives totals from the retention dialog and re-totals at once, so the net amount follows
    ''' the new retention.
    ''' </summary>
    Public Sub SetRetentionValues(totalGross As Decimal, totalRetention As Decimal)
        txtFldGrossValuation.Text = CAFgenConsts.modPublicValues.FormatValue(totalGross)
        txtFldRetention.Caption = CAFgenConsts.modPublicValues.FormatValue(totalRetention)
        RecalculateSum()
    End Sub

    ''' <summary>
    ''' Receives the reimbursement total and re-totals. No Dirty is raised here, so the caller
    ''' handles that if needed.
    ''' </summary>
    Public Sub SetReimbursementValues(totalReimburse As Decimal)
        UcPaymentBodyTop1.Reimbursement = CAFgenConsts.modPublicValues.FormatValue(totalReimburse)
        RecalculateSum()
    End Sub
    ''' <summary>
    ''' Reads every amount back from the displayed text with CDec, which throws if a field holds
    ''' non-numeric text. Dates come from the pickers unless a picker's CustomFormat is a single
    ''' space, the marker for an empty date; then the string stays empty. The valuation date falls
    ''' back to the header text. Serial number and reference are passed empty, and the function
    ''' returns True whenever it does not throw.
    ''' </summary>
    Public Function SaveForm() As Boolean

        Dim strSerialNo As String = ""
        Dim strJCTRef As String = ""




        ' The previous-certified field is saved as the last issued amount.
        Dim decLastIssuedAmount As Decimal = CDec(UcPaymentBodyTop1.PreviousCertified)
        Dim strValuationDate As String = UcPaymentHeader1.ValuationDate
        Dim decGrossValuation As Decimal = CDec(txtFldGrossValuation.Text)
        Dim decCurrentRetention As Decimal = CDec(txtFldRetention.Caption)
        Dim decReimbursement As Decimal = CDec(UcPaymentBodyTop1.Reimbursement)
        Dim decNetAmount As Decimal = CDec(UcPaymentBodyBottom1.NetAmount)
        Dim decPaymentNotices As Decimal = CDec(UcPaymentBodyTop1.PaymentNotices)

        Dim strDueDate As String = ""
        If UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            strDueDate = UcPaymentHeader1.dpFinalDate.Value.ToString
        End If

        Dim strIssueDate As String = ""
        If UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            strIssueDate = UcPaymentHeader1.dpIssueDate.Value.ToString
        End If
        If UcPaymentHeader1.dpValuationDate.CustomFormat <> " " Then
            strValuationDate = UcPaymentHeader1.dpValuationDate.Value.ToString
        End If

        Dim decSubTotal2 As Decimal = CDec(UcPaymentBodyTop1.SubTotal2)
        m_clsData.SaveInterimFormJCT(strValuationDate, decGrossValuation, decCurrentRetention, decReimbursement,
                                     decNetAmount, strSerialNo, strJCTRef, strDueDate, decPaymentNotices, "", strDueDate, strIssueDate, strValuationDate,
                                     decSubTotal2, Me.UcPaymentHeader1.lblFinalPayment2011.Text, decLastIssuedAmount)

        Return True
    End Function

    Private Sub pnlTop_Resize(sender As Object, e As EventArgs) Handles pnlTop.Resize
        ' Each resize reapplies the limit of 264 to the top panel through SetMaximumHeight.
        SetMaximumHeight(pnlTop, 264)
    End Sub

    ''' <summary>
    ''' Net amount is gross minus retention minus reimbursement minus previously certified minus
    ''' payment notices. For example, 10,000 gross and 300 retention give a subtotal of 9,700. A 500
    ''' reimbursement gives SubTotal2 9,200; with 4,000 previously certified and 1,000 in notices,
    ''' the net is 4,200. SubTotal3 leaves out the notices and shows 5,200.
    ''' </summary>
    Private Sub RecalculateSum()


        Dim decSubTotal As Decimal
        Dim decSubTotal2 As Decimal
        Dim decSubTotal3 As Decimal
        Dim decReimburse As Decimal
        Dim decPreviouslyCertified As Decimal
        Dim decNetAmount As Decimal
        Dim decPaymentNotices As Decimal = 0

        decSubTotal = CDec(txtFldGrossValuation.Text) - CDec(txtFldRetention.Caption)
        decReimburse = CDec(UcPaymentBodyTop1.Reimbursement)

        decSubTotal2 = decSubTotal - decReimburse

        decPreviouslyCertified = CDec(UcPaymentBodyTop1.PreviousCertified)
        ' Payment notices are added only when the text is nonzero, so a zero keeps the initial 0.
        If CDbl(UcPaymentBodyTop1.PaymentNotices) <> 0 Then
            decPaymentNotices = CDec(UcPaymentBodyTop1.PaymentNotices)
        End If

        decSubTotal3 = decSubTotal2 - (decPreviouslyCertified + decPaymentNotices)

        decNetAmount = decSubTotal3


        txtFldSubTotal.Text = CAFgenConsts.modPublicValues.FormatValue(decSubTotal)
        With UcPaymentBodyTop1
            .SubTotal2 = CAFgenConsts.modPublicValues.FormatValue(decSubTotal2)
            .SubTotal3 = CAFgenConsts.modPublicValues.FormatValue(decSubTotal2 - decPreviouslyCertified)
            .PreviousCertified = CAFgenConsts.modPublicValues.FormatValue(decPreviouslyCertified)
        End With
        With UcPaymentBodyBottom1
            .NetAmount = CAFgenConsts.modPublicValues.FormatValue(decNetAmount)
            ' The amount in words is rebuilt from the same decimal as NetAmount, so the figure and
            ' the words always agree.
            .AmountInWords = m_clsData.GetAmountInWords(decNetAmount, False)
        End With
    End Sub

    ''' <summary>
    ''' The form is saved before issuing so the issue works from current values, and saved again
    ''' afterwards. LoadTheme then switches the controls to issued styling, and the serial number,
    ''' issue date and due date are refreshed from the data.
    ''' </summary>
    Private Sub IssueForm()
        If SaveForm() Then
            Dim strIssueReason As String
            strIssueReason = ShowIssueReasonInputBox(m_objCP)

            m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, m_ProjectStore, strIssueReason, UcPaymentHeader1.IssueDate)
            SaveForm()
            LoadTheme(m_objCP)

            With UcPaymentHeader1
                .SerialNo = m_clsData.SerialNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Issuing happens only when validation passes and the user answers Yes. That path returns
    ''' True. A failed validation shows the message and returns False, and a No answer reaches the
    ''' end of the function, which returns the default False. strIssueDate receives the header issue
    ''' date before the prompt, whether or not the user goes ahead.
    ''' </summary>
    Public Function PrepareToIssue(ByVal enuTab As modPublicValues.EditorTab, Optional ByRef strIssueDate As String = "") As Boolean
        Dim strExtraWarningMessage As String = ""
        Dim strNextWarningMessage As String = ""
        Dim strError As String = String.Empty
        If ValidateForm(strError) Then
            ' When the contract has no issued forms yet, the first-issued-form warning is added.
            Dim blnHasFirstIssuedForm As Boolean = m_clsData.IsIssuedFormsExistInContract
            strIssueDate = UcPaymentHeader1.IssueDate
            If blnHasFirstIssuedForm = False Then
                strExtraWarningMessage = WARNING_FIRST_ISSUED_FORM
            End If
            Select Case enuTab
                Case EditorTab.InterimTab
                    strNextWarningMessage = WARNING_JCT_INTERIM_FORM
                Case EditorTab.RetentionTab
                    strNextWarningMessage = WARNING_JCT_RETENTION_FORM
                Case EditorTab.ReimbursementTab
                    strNextWarningMessage = WARNING_JCT_REIMBURSEMENT_FORM
                Case EditorTab.StagePaymentTab
                    strNextWarningMessage = WARNING_PAYMENT_FORM
                Case EditorTab.DeductionTab
                    strNextWarningMessage = WARNING_DEDUCTION_FORM
            End Select

            ' PaymentNoticeDB16 and Undefined forms get only the tab note; other form types also
            ' get the NSC warning appended.
            If m_enuFormType = modPublicValues.FormType.PaymentNoticeDB16 Or m_enuFormType = modPublicValues.FormType.Undefined Then
                strNextWarningMessage = "Note: " & vbNewLine & strNextWarningMessage
            Else
                strNextWarningMessage = "Note: " & vbNewLine & strNextWarningMessage & vbNewLine & WARNING_NSC
            End If
            If MessageBox.Show(WARNING_ISSUE & strExtraWarningMessage & vbNewLine & strNextWarningMessage & vbNewLine & vbNewLine & "Do you want to continue?", modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Call IssueForm()
                Return True
            End If
        Else
            MessageBox.Show(strError, modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The only check is for a chosen due date, which is empty when CustomFormat is a single space.
    ''' strMessage is written only when the check fails.
    ''' </summary>
    Public Function ValidateForm(ByRef strMessage As String) As Boolean

        Dim blnIsValid As Boolean = True
        If UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
            blnIsValid = False
            strMessage = String.Format("You must select a Due Date to issue this form.{0}To correct this, choose the Due Date and try again.", Environment.NewLine)
        End If

        Return blnIsValid
    End Function

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()
    End Sub

    <CLSCompliant(False)>
    Public Function GetDirtyForm() As CaltaDor.InterimCertificateType
        'Make a copy of the necessary objects, only of the contents of the form is dirty

        Dim objCurrentDOM As clsCAFgenData
        Dim docContract As New XmlDocument()
        Dim docForm As New XmlDocument()
        'Gets the dirty contract and forms, their xml
        Dim strContract As String
        Dim strForm As String
        Dim objNewDOM As clsCAFgenData

        objCurrentDOM = m_clsData
        strContract = CType(m_clsData.Contract.getDOMNode(), System.Xml.XmlElement).OuterXml
        docContract.LoadXml(strContract)
        Dim objNewContract As New CaltaDor.ContractType(docContract)

        strForm = CType(m_clsData.Form.GetDOMNode(), System.Xml.XmlElement).OuterXml
        docForm.LoadXml(strForm)
        Dim objForm As New CaltaDor.InterimCertificateType(docForm)

        ' The copy is built with no project store.
        objNewDOM = New clsCAFgenData(objNewContract, Nothing, False)

        objNewDOM.Form = objForm
        m_clsData = objNewDOM
        Try
            SaveForm()
        Finally
            m_clsData = objCurrentDOM
        End Try

        Return objForm
    End Function

    Private Sub txtFldRetention_Click(button As CAFgen_Button) Handles txtFldRetention.ButtonClicked
        RaiseEvent ShowRetentionForm()
    End Sub

    Private Sub UcPaymentBodyTop1_OpenReimburseForm(button As CAFgen_Button) Handles UcPaymentBodyTop1.OpenReimburseForm
        RaiseEvent ShowReimburseForm()
    End Sub

    ''' <summary>
    ''' Clears references to the contract, data, form type and palette when the editor closes.
    ''' </summary>
    Private Sub frmEditorInterimDB16_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        m_objContract = Nothing
        m_clsData = Nothing
        m_enuFormType = Nothing
        m_objCP = Nothing
    End Sub

    Private Sub frmEditorInterimDB16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

#Region "New Project Store"

    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor names and addresses; the works details
    ''' stay as SetData set them.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = FixedWidth(m_clsData.IssuerName, 10)
            .IssuerAdd = FixedWidth(m_clsData.GetFormAddress(AddressType.IssuedBy, False), 10)

            .EmployerName = FixedWidth(m_clsData.EmployerName, 10)
            .EmployerAdd = FixedWidth(m_clsData.GetFormAddress(AddressType.Employer, False), 10)

            .ContractorName = FixedWidth(m_clsData.ContractorName, 10)
            .ContractorAdd = FixedWidth(m_clsData.GetFormAddress(AddressType.Contractor, False), 10)
        End With
    End Sub

    ''' <summary>
    ''' Issued forms keep the names they were issued with. The event arguments are ignored, because
    ''' all details are read again from m_clsData.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(strCompanyID As String, company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If Not IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If
    End Sub
#End Region

#Region "CurrencyValue"

    ''' <summary>
    ''' Every currency label and both body controls show the same symbol from GetCurrency.
    ''' </summary>
    Private Sub SetCurrency()
        Me.Label1.Text = m_clsData.GetCurrency
        Me.Label2.Text = m_clsData.GetCurrency
        Me.Label3.Text = m_clsData.GetCurrency
        Me.Label7.Text = m_clsData.GetCurrency

        UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency
        UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency
    End Sub

#End Region

    Private Sub txtMyClauseNumber_TextChanged(sender As System.Object, e As System.EventArgs)
        MakeDirty()
    End Sub

    ''' <summary>
    ''' This handler also listens to UcPaymentBodyTop1.ValueChanged, as ValueChanged above does, so
    ''' each change re-totals and raises Dirty once from each handler.
    ''' </summary>
    Private Sub UcPaymentBodyTop1_ValueChanged() Handles UcPaymentBodyTop1.ValueChanged
        RecalculateSum()
        MakeDirty()
    End Sub
End Class
