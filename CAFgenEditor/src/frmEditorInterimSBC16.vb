' Drives the editable view of an SBC interim certificate: the constructor wraps the contract and
' certificate in a clsCAFgenData, themes the controls, fills them from the data and sets the
' currency labels. Gross valuation, retention, reimbursement, previous certified and
' payment-notice amounts live as formatted text in the controls, and RecalculateSum rebuilds the
' subtotals and net amount from that text whenever one changes. SaveForm writes the on-screen
' values back through clsCAFgenData, and GetDirtyForm runs the same save against a cloned copy.
' PrepareToIssue validates, confirms and issues, after which LoadTheme locks the fields. Dirty,
' ShowRetentionForm and ShowReimburseForm tell the host about edits and about requests for the
' retention and reimbursement sub-forms.
Option Compare Text
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CaltaDor

Public Class frmEditorInterimSBC16

#Region "Member Variables/Properties"
	Private m_objContract As ContractType
	Private m_clsData As clsCAFgenData
	Private m_enuFormType As modPublicValues.FormType
	''' <summary>
	''' Palette held so IssueForm can re-theme after issuing with the same colours the host
	''' supplied.
	''' </summary>
	Private m_objCP As SynoNia.ColourPalette

    Public Event Dirty()
    Public Event ShowRetentionForm()
    Public Event ShowReimburseForm()
    Public Event pnlMainHeightChange(ByVal height As Integer)


	''' <summary>
	''' Filled from the contract's VAT setting while SetData runs.
	''' </summary>
	Private m_blnHasVAT As Boolean
	Private m_blnShowAssociatedDoc As Boolean = False
	''' <summary>
	''' Declared WithEvents so company detail changes in the shared store reach the handler further
	''' down.
	''' </summary>
	Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore
#End Region

#Region " Windows Form Designer Code "

    <CLSCompliant(False)> Public Sub New(ByVal form As InterimCertificateType, ByVal formType As modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As SynoNia.ColourPalette, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		m_enuFormType = formType
		' Set the data model for this form
		m_objContract = contract
		' load the theme
		m_objCP = objCP
        Me.m_ProjectStore = ps

        ' m_clsData must exist before LoadTheme, SetData and SetCurrency run, since all three read
        ' it; the order of the calls below matters.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        LoadTheme(m_objCP)
        SetData()
        SetCurrency()
    End Sub

#End Region

#Region "Properties"

	Public ReadOnly Property Title() As String
		Get
			' Joins the instruction number and the form description with ". ", so instruction 3
			' yields "3. " followed by the description.
			Return m_clsData.InstructionNo.ToString & ". " & m_clsData.FormDescription.ToString
		End Get
	End Property

	Public ReadOnly Property IsReadOnly() As Boolean
		Get
			' The form becomes read-only once the certificate has been issued.
			Return m_clsData.IsFormIssued
		End Get
	End Property

	Public ReadOnly Property Form() As Object
		Get
			Return m_clsData.Form
		End Get
	End Property

    Public ReadOnly Property HasReimbursement As Boolean
        Get
            Return m_clsData.HasAdvancePayment
        End Get
    End Property
#End Region

#Region "Init Form"

    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        ' Called with no palette, a new default ColourPalette is used, and it replaces the stored
        ' one.
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette
        m_objCP = objCP
        Dim blnIsIssued As Boolean

        Me.BackColor = Color.White

        blnIsIssued = m_clsData.IsFormIssued
        ' Unissued forms show the editable amount boxes on the palette's blue background; issued
        ' forms switch them to plain white and disable the generated amount so nothing can be
        ' typed.
        If blnIsIssued = False Then
            Me.txtFldGrossValuation.BackColor = m_objCP.BlueBackground
            Me.txtFldSubTotal.BackColor = m_objCP.BlueBackground
        Else
            UcPaymentBodyTop1.DisableGenAmount()
            Me.txtFldGrossValuation.BackColor = Color.White
            Me.txtFldGrossValuation.BorderStyle = BorderStyle.None
            Me.txtFldSubTotal.BackColor = Color.White
        End If

        ' The retention field's lock follows the issued state, so its button and text behave like
        ' the other amount fields.
        txtFldRetention.Issued = blnIsIssued

        UcPaymentHeader1.LoadTheme(blnIsIssued, m_objCP)
        UcPaymentBodyTop1.LoadTheme(blnIsIssued, m_objCP)
        UcPaymentBodyBottom1.LoadTheme(blnIsIssued, m_objCP)

        ' The reimbursement field is only open when the contract has an advance payment; without
        ' one it is locked and the top body control drops out of the tab order.
        If m_clsData.HasAdvancePayment Then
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

    Private Sub ValueChanged() Handles UcPaymentBodyTop1.ValueChanged
        RecalculateSum() 'Issue 540 : 11 Feb 2014
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Runs when the reimbursement box loses focus; totals are only rebuilt if ValidateValue
    ''' accepts the typed text, so a rejected entry does not reach the CDec calls in RecalculateSum.
    ''' </summary>
    Private Sub ValidateAdvancePayment(ByVal txtbox As System.Windows.Forms.TextBox) Handles UcPaymentBodyTop1.ReimbursementLostFocus
        If ValidateValue(txtbox) Then
            RecalculateSum()
        End If
    End Sub


    ''' <summary>
    ''' Fills the header, the contract wording and the amount boxes from m_clsData, then calls
    ''' RecalculateSum so the subtotals and net amount agree with the amounts loaded.
    ''' </summary>
    Private Sub SetData()
        Dim strSummary As [String] = m_clsData.FormVersion
        Dim decPreviousReimbursement As Decimal
        Dim decPreviousCertAmount As Decimal
        Dim intInstructionNo As Integer
        Dim decPaymentNoticesAmount As Decimal

        
        With UcPaymentHeader1
            .Heading = "Interim Certificate"
            .IssuerName = m_clsData.Issuer(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .SerialNo = m_clsData.SerialNo
            .JobReference = m_clsData.ContractReference
            intInstructionNo = m_clsData.InstructionNo
            .InstructionNo = intInstructionNo
            .ValuationDate = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            .lblIssueDateLabel.Visible = True
            ' While unissued, the issue date picker cannot go earlier than the last issued
            ' certificate, so a new certificate is never dated before its predecessor.
            If Not m_clsData.IsFormIssued Then
                UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
            End If
            ' If the stored issue date cannot be read, the picker falls back to its minimum date
            ' rather than failing the whole load.
            Try
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            Catch exp As Exception
                .IssueDate = UcPaymentHeader1.dpIssueDate.MinDate
            End Try
            .lblIssueDateLabel.Text = ":Date of issue"
            .HeadingTop = ""
            .HeadingBottom = "and Direction"
            .txtValuationDate.Visible = True
            .dpValuationDate.Visible = True

        End With

        'Set TOP MIDDDLE PANEL 
        txtCertificate.Text = "This Interim Certificate is issued under the terms of the"
        'PROG - SBC
        If m_enuFormType = modPublicValues.FormType.InterimSBC16 Then
            ' The contract name is padded to a fixed width of 10, and the form type picks between
            ' the plain and Scottish variants.
            FormOfContract.Text = FixedWidth("SBC", 10)
        Else
            FormOfContract.Text = FixedWidth("SBC/SCOT", 10)
        End If

        contractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

        'Set HEADER PANEL
        'PROG -SBC
        UcPaymentHeader1.lblFormHeading.Text = "Interim Certificate"
        UcPaymentHeader1.lblHeadingTop.Visible = False
        UcPaymentHeader1.lblHeadingBottom.Visible = False

        ' The due date is taken in short format here, while IssueForm later refreshes it in long
        ' format.
        UcPaymentHeader1.FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)

        UcPaymentHeader1.txtFinalDate.Text = ":Due date"

        UcPaymentHeader1.dpValuationDate.Visible = True
        UcPaymentHeader1.dpFinalDate.Visible = True
        UcPaymentHeader1.dpIssueDate.Visible = True

        If Not m_clsData.IsFormIssued Then
            UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
        End If
        Try
            UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        Catch exp As Exception
            UcPaymentHeader1.IssueDate = UcPaymentHeader1.dpIssueDate.MinDate
        End Try

        ' The final date of payment is shown as the raw stored string, not re-parsed as a date.
        UcPaymentHeader1.lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
        UcPaymentHeader1.lblFinalPayment2011.Visible = True
        UcPaymentHeader1.is2011Revision = True
        UcPaymentHeader1.IsMW = False
        UcPaymentBodyTop1.is2011Revision = True
        UcPaymentBodyTop1.lblReimbursement.Text = "reimbursement of advance payment (statement attached)"
        UcPaymentBodyTop1.lblPaymentNotices2.Text = "payments in respect of any Payment Notices"

        UcPaymentBodyBottom1.lblNetAmount.Text = "Net amount for payment"
        UcPaymentBodyBottom1.lblInWords.Visible = False

        UcPaymentBodyTop1.is2016 = True


        ''Set Values for Gross Valuation and Retention
        txtFldGrossValuation.Text = FormatValue(m_clsData.GrossValuation)
        txtFldRetention.Caption = m_clsData.RetentionPercentage


        m_blnShowAssociatedDoc = True

        UcPaymentBodyBottom1.is2016 = True

        'Set all values as Zero
        txtFldGrossValuation.Text = FormatValue(0)
        txtFldRetention.Caption = FormatValue(0)

        ''Get the Reimbursed Amount
        decPreviousReimbursement = m_clsData.GetPreviousReimbursement(True, Nothing, False, Nothing)
        decPreviousCertAmount = m_clsData.GetPreviousCertAmount(intInstructionNo)
        decPaymentNoticesAmount = m_clsData.GetPaymentNoticesAmount
        With UcPaymentBodyTop1
            .Reimbursement = FormatValue(decPreviousReimbursement)
            .PreviousCertified = FormatValue(decPreviousCertAmount)
            .PaymentNotices = FormatValue(decPaymentNoticesAmount)
        End With
        m_blnHasVAT = m_clsData.IsVATApplied(False)
        RecalculateSum()
        If m_enuFormType = modPublicValues.FormType.InterimSBC16 Then
            UcPaymentBodyBottom1.Label6.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Host entry point after the retention sub-form closes: takes its gross and retention totals,
    ''' shows them, and rebuilds the derived amounts.
    ''' </summary>
    Public Sub SetRetentionValues(ByVal totalGross As Decimal, ByVal totalRetention As Decimal)
        txtFldGrossValuation.Text = FormatValue(totalGross)
        txtFldRetention.Caption = FormatValue(totalRetention)
        RecalculateSum()
    End Sub

    ''' <summary>
    ''' Host entry point after the reimbursement sub-form closes; the new total replaces the shown
    ''' reimbursement before totals are rebuilt.
    ''' </summary>
    Public Sub SetReimbursementValues(ByVal totalReimburse As Decimal)
        UcPaymentBodyTop1.Reimbursement = FormatValue(totalReimburse)

        RecalculateSum()
    End Sub

#End Region

#Region "Saving"

    ''' <summary>
    ''' Reads every amount back from the displayed text with CDec, so each box must hold a numeric
    ''' string; a non-numeric value throws before anything is saved. The result is True whenever the
    ''' method finishes.
    ''' </summary>
    Public Function SaveForm() As Boolean
        Dim blnSuccess As Boolean
        Dim strSchemeName As String = ""

        Dim strValuationDate As String = UcPaymentHeader1.ValuationDate

        Dim decGrossVal As Decimal = CDec(txtFldGrossValuation.Text)
        Dim decRetention As Decimal = CDec(txtFldRetention.Caption)
        Dim decReimbursement As Decimal = CDec(UcPaymentBodyTop1.Reimbursement)
        Dim decAmountDue As Decimal = CDec(UcPaymentBodyBottom1.NetAmount)

        Dim decPaymentNotices As Decimal = CDec(UcPaymentBodyTop1.PaymentNotices)

        Dim strFinalPaymentDate As String = ""
        ' A picker whose CustomFormat is a single space is treated as having no date chosen, so
        ' its string stays empty.
        If Me.UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            strFinalPaymentDate = Me.UcPaymentHeader1.dpFinalDate.Value.ToString
        End If

        Dim strIssueDate As String = ""
        If Me.UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            strIssueDate = Me.UcPaymentHeader1.dpIssueDate.Value.ToString
        End If

        ' When a valuation date has been picked it replaces the header's ValuationDate text;
        ' otherwise that text is saved as it is.
        If Me.UcPaymentHeader1.dpValuationDate.CustomFormat <> " " Then
            strValuationDate = Me.UcPaymentHeader1.dpValuationDate.Value.ToString
        End If

        Dim decPreviousCertified As Decimal = CType(UcPaymentBodyTop1.PreviousCertified, Decimal)

        Dim decSubTotal2 As Decimal = CDec(UcPaymentBodyTop1.SubTotal2)

        ' The final payment date string is passed in two argument positions, and the valuation
        ' date string in two others.
        m_clsData.SaveInterimFormJCT(strValuationDate, decGrossVal, decRetention, decReimbursement, decAmountDue, _
                                     strSchemeName, "", strFinalPaymentDate, decPaymentNotices, _
                                     "", strFinalPaymentDate, strIssueDate, strValuationDate, _
                                       decSubTotal2, UcPaymentHeader1.lblFinalPayment2011.Text, decPreviousCertified)
        blnSuccess = True

        Return blnSuccess
    End Function

#End Region

#Region "User Controls"

    Private Sub pnlTop_Resize(sender As Object, e As EventArgs) Handles pnlTop.Resize
        ' Passes 264 as the height limit to SetMaximumHeight on each resize of the top panel.
        SetMaximumHeight(pnlTop, 264)
    End Sub

#End Region

#Region "CustomControlEvents"

    ''' <summary>
    ''' Example: gross 1000, retention 50 gives a subtotal of 950; reimbursement 100 gives 850;
    ''' previous certified 600 and payment notices 30 give a net amount of 850 - (600 + 30) = 220.
    ''' SubTotal3 leaves payment notices out, so it shows 250.
    ''' </summary>
    Private Sub RecalculateSum()
        'Calculate
        Dim decNetVal As Decimal
        Dim decSumSub As Decimal
        Dim decLessPrevCert As Decimal
        Dim decNet As Decimal = 0
        Dim decReimbursement As Decimal

        ''Top Box
        decNetVal = CDec(txtFldGrossValuation.Text) - CDec(Me.txtFldRetention.Caption)
        decReimbursement = CDec(UcPaymentBodyTop1.Reimbursement)
        decSumSub = decNetVal - decReimbursement
        ' Previous certified is taken straight from the control's value without CDec, relying on
        ' implicit conversion.
        decLessPrevCert = UcPaymentBodyTop1.PreviousCertified

        'If ADDITIONS to Previous Certified is not blank then we need to add these to the previous certified value
        If Not UcPaymentBodyTop1.PaymentNotices = 0 Then
            decNet = CDec(UcPaymentBodyTop1.PaymentNotices)
        End If
        ''SumCert
        Dim decNetAmount As Decimal = decSumSub - (decLessPrevCert + decNet)

        ''Middle Top Box with Sub-total
        ''Output Values
        Me.txtFldSubTotal.Text = FormatValue(decNetVal)
        With UcPaymentBodyTop1
            .SubTotal2 = FormatValue(decSumSub)
            .SubTotal3 = FormatValue(decSumSub - decLessPrevCert)
            ' Previous certified is written back through FormatValue so it shows in the same
            ' number format as the other amounts.
            .PreviousCertified = FormatValue(decLessPrevCert)
        End With

        With UcPaymentBodyBottom1
            .NetAmount = FormatValue(decNetAmount)
            ' The amount in words is recomputed from the net amount even though its label is
            ' hidden in SetData.
            .AmountInWords = m_clsData.GetAmountInWords(decNetAmount, False)
        End With
    End Sub
#End Region

#Region "Issue Form"

    ''' <summary>
    ''' Saves before issuing so the issue works from the current screen values, then saves again
    ''' after clsCAFgenData.IssueForm. LoadTheme then locks the fields for the issued state, and the
    ''' header is refreshed with the serial number and dates assigned on issue. If the first save
    ''' returns False, nothing is issued.
    ''' </summary>
    Private Sub IssueForm()
        ' save current form to database
        If SaveForm() = True Then
            Dim strIssueReason As String = ShowIssueReasonInputBox(m_objCP)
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
    ''' Returns True only when validation passes and the user confirms; strIssueDate hands the
    ''' header's issue date back to the caller even if the user then declines.
    ''' </summary>
    Public Function PrepareToIssue(enuTab As EditorTab, Optional ByRef strIssueDate As String = "") As Boolean
        Dim blnContinue As Boolean
        Dim strMessage As String = ""
        Dim strNSCWarning As String = ""
        If ValidateForm(strMessage) Then
            Dim blnExistingIssuedForms As Boolean = m_clsData.IsIssuedFormsExistInContract()
            strIssueDate = UcPaymentHeader1.IssueDate

            ' Validation leaves strMessage empty, so it only carries the first-issue warning when
            ' the contract has no issued forms yet.
            If Not blnExistingIssuedForms Then strMessage = WARNING_FIRST_ISSUED_FORM

            Select Case enuTab
                Case EditorTab.InterimTab
                    strNSCWarning = WARNING_JCT_INTERIM_FORM
                Case EditorTab.RetentionTab
                    strNSCWarning = WARNING_JCT_RETENTION_FORM
                Case EditorTab.ReimbursementTab
                    strNSCWarning = WARNING_JCT_REIMBURSEMENT_FORM
                Case EditorTab.StagePaymentTab
                    strNSCWarning = WARNING_PAYMENT_FORM
                Case EditorTab.DeductionTab
                    strNSCWarning = WARNING_DEDUCTION_FORM
            End Select

            ' The two SBC form types get the tab's note alone; any other form type also gets the
            ' NSC warning appended.
            If m_enuFormType = modPublicValues.FormType.InterimSBC16 Or
                m_enuFormType = modPublicValues.FormType.InterimSBCSCOT16 Then
                strNSCWarning = "Note: " & vbNewLine & strNSCWarning
            Else
                strNSCWarning = "Note: " & vbNewLine & strNSCWarning & vbNewLine & WARNING_NSC
            End If


            If MessageBox.Show(WARNING_ISSUE & strMessage & vbNewLine & strNSCWarning & vbNewLine & vbNewLine & "Do you want to continue?", modPublicValues.ProductName, _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                IssueForm()
                blnContinue = True
            Else
                blnContinue = False
            End If
        Else
            MessageBox.Show(strMessage, modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            blnContinue = False
        End If
        Return blnContinue
    End Function

    Public Function ValidateForm(ByRef strMessage As String) As Boolean
        Dim blnIsValid As Boolean = True
        ' The due date picker counts as empty when its CustomFormat is a single space, the same
        ' test SaveForm uses, and that blocks issuing.
        If Me.UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
            blnIsValid = False
            strMessage = "You must select a Due Date to issue this form." & _
                            Environment.NewLine & "To correct this, choose the Due Date and try again."
        End If
        Return blnIsValid
    End Function

#End Region

#Region "Dirty"

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Builds a detached copy of the certificate holding the unsaved on-screen values, without
    ''' altering the form the editor works on.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetDirtyForm() As InterimCertificateType

        Dim newXMLContract As New Xml.XmlDocument
        Dim newXMLForm As New Xml.XmlDocument
        Dim tempData As clsCAFgenData
        Dim copyData As clsCAFgenData
        Dim strXML As String
        Dim newContract As ContractType
        Dim newForm As InterimCertificateType


        tempData = m_clsData
        ' Contract and form are cloned by round-tripping their DOM XML, so SaveForm writes into
        ' new objects rather than the live ones.
        strXML = m_clsData.Contract.getDOMNode.OuterXml
        newXMLContract.LoadXml(strXML)
        newContract = New ContractType(newXMLContract)

        strXML = m_clsData.Form.GetDOMNode.OuterXml
        newXMLForm.LoadXml(strXML)
        newForm = New InterimCertificateType(newXMLForm)

        ' The copy has no project store behind it.
        copyData = New clsCAFgenData(newContract, Nothing, False)
        copyData.Form = newForm

        ' SaveForm always targets m_clsData, so the copy is swapped in for one save and the
        ' original restored in Finally, even if a CDec conversion throws.
        m_clsData = copyData

        Try
            SaveForm()
        Finally
            m_clsData = tempData
        End Try

        Return newForm

    End Function
#End Region

#Region "New Page form - Feb 2010"
    Private Sub txtFldRetention_Click(button As SynoNia.CAFgen_Button) Handles txtFldRetention.ButtonClicked
        RaiseEvent ShowRetentionForm()
    End Sub
#End Region
#Region "Repayments New Form - Feb 2010"
    Private Sub UcPaymentBodyTop1_OpenReimburseForm(button As SynoNia.CAFgen_Button) Handles UcPaymentBodyTop1.OpenReimburseForm
        RaiseEvent ShowReimburseForm()
    End Sub
#End Region

#Region "Reset references on close"
    ''' <summary>
    ''' After closing, every member that reads m_clsData (Title, SaveForm, LoadTheme and others) can
    ''' no longer be used; the enum is reset to its default value.
    ''' </summary>
    Private Sub frmEditorInterimSBC16_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        m_objContract = Nothing
        m_clsData = Nothing
        m_enuFormType = Nothing
        m_objCP = Nothing
    End Sub

    Private Sub frmEditorInterimSBC16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub
#End Region

#Region "Companies Update"

    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor names and addresses; works details and
    ''' dates are left as they are.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.Issuer(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        End With
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(strCompanyID As String, company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued certificates keep the company details they were issued with, so only unissued
        ' forms follow changes made in the project store.
        If IsReadOnly = False Then
            UpdateCompaniesOnInterface()
        End If
    End Sub

    ''' <summary>
    ''' The same currency string from the contract goes to all four amount labels and both body
    ''' controls, so they always match.
    ''' </summary>
    Private Sub SetCurrency()
        Label1.Text = m_clsData.GetCurrency
        Label2.Text = m_clsData.GetCurrency
        Label3.Text = m_clsData.GetCurrency
        Label7.Text = m_clsData.GetCurrency
        UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency
        UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency
    End Sub

#End Region

    Private Sub txtMyClauseNumber_TextChanged(sender As Object, e As EventArgs)
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Any value change in the top body rebuilds the totals before the host is told the form is
    ''' dirty, so a later save sees consistent amounts.
    ''' </summary>
    Private Sub UcPaymentBodyTop1_ValueChanged() Handles UcPaymentBodyTop1.ValueChanged
        RecalculateSum()
        MakeDirty()
    End Sub

End Class
