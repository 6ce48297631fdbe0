' Edits an interim certificate of the IC16 or ICD16 form type. A clsCAFgenData built from the
' contract and form supplies every displayed value, and the header, body-top and body-bottom user
' controls show them. RecalculateSum rebuilds every derived total from the editable fields; it
' runs after a valid edit loses focus, after the issue date, amount type, reimbursement or
' retention changes, and at the end of SetData. SaveForm reads the controls back as Decimals and
' hands them to SaveInterimFormIFC. Issuing runs PrepareToIssue, then ValidateForm, a
' confirmation, IssueForm, SaveForm and finally LoadTheme. Option Compare Text makes string tests
' such as "deductible"/"payable" case-insensitive.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia
Imports CAFProjectStore

Public Class frmEditorInterimIC16
    ''' <summary>
    ''' Every read and write of certificate data goes through this object; GetDirtyForm swaps it for
    ''' a clone for the length of one SaveForm call and then restores it.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_colAIItem As Collection
    ''' <summary>
    ''' Picks the "IC" or "ICD" contract label in SetData and is passed to IssueForm.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As SynoNia.ColourPalette
    Private m_frmReimburse As frmEditorReimburseIFC
    Private m_objContract As ContractType
    Private m_blnHasVAT As Boolean
    ''' <summary>
    ''' When True, RecalculateSum takes the retention figure from the txtFldGrossAfterDeduct caption
    ''' instead of computing it from the percentage. SetData loads it from the data object, the
    ''' retention options dialog sets it, and SaveForm saves it.
    ''' </summary>
    Private m_blnIsRetentionManual As Boolean
    ''' <summary>
    ''' Raised on any edit so the host can mark the form as changed; header edits, text changes,
    ''' picker choices and body-top value changes all route here through MakeDirty.
    ''' </summary>
    Public Event Dirty()
    Public Event ShowReimburseForm()
    ''' <summary>
    ''' Raised at the end of every RecalculateSum that completes, carrying the main panel's height.
    ''' </summary>
    Event pnlMainHeightChange(ByVal height As Integer)

    ''' <summary>
    ''' Declared WithEvents so CompanyDetailsChanged can refresh the header's company names and
    ''' addresses.
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore

    ''' <summary>
    ''' Order matters: controls must exist before anything touches them, and m_clsData must hold the
    ''' form before LoadTheme and SetData, because both read issued state and values from it.
    ''' SetData ends with RecalculateSum, so totals are filled before the form is shown.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal form As InterimCertificateType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As SynoNia.ColourPalette, ByVal ps As ProjectStore)

        ' This call is required by the designer.
        InitializeComponent()
        m_enuFormType = formType
        m_objContract = contract
        m_objCP = objCP

        m_ProjectStore = ps

        ' Add any initialization after the InitializeComponent() call.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        LoadTheme(m_objCP)
        SetData()
        SetCurrency()

    End Sub

    ''' <summary>
    ''' Joins instruction number and description, e.g. instruction 3 gives "3. " followed by the
    ''' description.
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            Return m_clsData.InstructionNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    ''' <summary>
    ''' An issued form counts as read-only; this also stops company-detail refreshes in
    ''' m_ProjectStore_CompanyDetailsChanged.
    ''' </summary>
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

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' With no palette given, a default ColourPalette is used and stored. An issued form gets
    ''' borderless, read-only value fields; an unissued one keeps them editable and tints the
    ''' subtotal with the palette's blue.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then objCP = New ColourPalette

        m_objCP = objCP

        Me.BackColor = Color.White

        Dim blnIsFormIssued As Boolean = m_clsData.IsFormIssued

        If blnIsFormIssued = True Then
            txtFldGrossValuation.BackColor = Color.White
            txtFldGrossValuation.BorderStyle = BorderStyle.None
            txtFldGrossValuation.ReadOnly = True
            txtFldReleaseAmount.BackColor = Color.White
            txtFldReleaseAmount.BorderStyle = BorderStyle.None
            txtFldReleaseAmount.ReadOnly = True
            txtFldAmountPayable.BackColor = Color.White
            txtFldAmountPayable.BorderStyle = BorderStyle.None
            txtFldAmountPayable.ReadOnly = True
            ' Set False in both branches, unlike the text fields; ShowRetentionOptionsForm passes
            ' the issued state to the retention dialog instead.
            txtFldGrossAfterDeduct.IsReallyIssued = False
            txtFldGrossAfterDeduct.Issued = False
            txtFldSubTotal.BackColor = Color.White
        Else
            txtFldGrossValuation.BackColor = Color.White
            txtFldReleaseAmount.BackColor = Color.White
            txtFldAmountPayable.BackColor = Color.White
            txtFldGrossAfterDeduct.IsReallyIssued = False
            txtFldGrossAfterDeduct.Issued = False
            txtFldSubTotal.BackColor = objCP.BlueBackground
        End If
        txtFldAmountType.Issued = blnIsFormIssued
        UcPaymentHeader1.LoadTheme(blnIsFormIssued, m_objCP)
        ' The body-top control receives the currency before its own LoadTheme runs.
        UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency()
        UcPaymentBodyTop1.LoadTheme(blnIsFormIssued, m_objCP)
        UcPaymentBodyBottom1.LoadTheme(blnIsFormIssued, objCP)

        ' The reimbursement field only takes a tab stop when the contract has an advance payment;
        ' otherwise it is marked issued and skipped by Tab.
        If m_clsData.HasAdvancePayment = True Then

            If UcPaymentBodyTop1.txtFldReimbursement.Issued = False Then
                'there's a delta Reimbursement form
                UcPaymentBodyTop1.txtFldReimbursement.Issued = False
                UcPaymentBodyTop1.TabStop = True

            End If
        Else
            UcPaymentBodyTop1.txtFldReimbursement.Issued = True
            UcPaymentBodyTop1.TabStop = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the header, the certificate amounts, the previous-amount inputs and the page 2 wording
    ''' from the data object. It reads the VAT and manual-retention flags, then derives all totals
    ''' through RecalculateSum.
    ''' </summary>
    Private Sub SetData()
        Dim Version As String = m_clsData.FormVersion

        With UcPaymentHeader1
            .Heading = "Interim Payment"
            .IssuerName = m_clsData.GetReference(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .SerialNo = m_clsData.SerialNo
            .JobReference = m_clsData.ContractReference

            '"Payment No. 13" line
            Dim intInstructionNo As Integer = CInt(m_clsData.InstructionNo)
            ' The header shows this as the payment number, so InstructionNo must convert to
            ' Integer.
            .InstructionNo = intInstructionNo
            .ValuationDate = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            .IssueDate = m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.LongDate)

            .lblIssueDateLabel.Text = ":Date of issue"

            .HeadingTop = ""
            .HeadingBottom = ""
            .txtValuationDate.Visible = True
            .dpValuationDate.Visible = True

            UcPaymentHeader1.lblFormHeading.Text = "Interim Certificate"
            UcPaymentBodyBottom1.Label6.Visible = True

            ' Only an unissued form gets a minimum issue date, taken from the last issued
            ' certificate.
            If (m_clsData.IsFormIssued = False) Then
                UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
            End If

            UcPaymentHeader1.HeadingBottom = ""
            UcPaymentHeader1.FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)

            UcPaymentHeader1.txtFinalDate.Text = ":Due date"

            UcPaymentHeader1.dpValuationDate.Visible = True
            UcPaymentHeader1.dpFinalDate.Visible = True
            UcPaymentHeader1.dpIssueDate.Visible = True

            ' If the data object cannot supply an issue date, the header falls back to the date
            ' picker's MinDate as text.
            Try
                UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            Catch ex As Exception
                UcPaymentHeader1.IssueDate = CStr(UcPaymentHeader1.dpIssueDate.MinDate)
            End Try

            UcPaymentHeader1.lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            UcPaymentHeader1.lblFinalPayment2011.Visible = True

            UcPaymentHeader1.is2011Revision = True
            UcPaymentHeader1.IsMW = False
            UcPaymentBodyTop1.is2011Revision = True

            lblCalculation.Visible = True
            contractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

            ' Any other form type leaves FormOfContract untouched.
            Select Case m_enuFormType
                Case CAFgenConsts.modPublicValues.FormType.InterimIC16
                    FormOfContract.Text = FixedWidth("IC", 10)
                Case CAFgenConsts.modPublicValues.FormType.InterimICD16
                    FormOfContract.Text = FixedWidth("ICD", 10)
            End Select
        End With

        '3. populate working values
        Dim zGrossValuation, zGrossAfterDeduct, zReleaseAmount, zAmountPayable As Decimal
        zGrossValuation = m_clsData.GrossValuation
        zGrossAfterDeduct = m_clsData.GetAmountPayable    'gets the amount to show next to "less % retention"
        zReleaseAmount = m_clsData.ReleaseAmount
        zAmountPayable = m_clsData.PayableAmount

        '4a. Set Certificate fields 
        txtFldGrossValuation.Text = FormatValue(zGrossValuation)
        txtFldRetentionPercentage.Text = m_clsData.RetentionPercentage
        txtFldGrossAfterDeduct.Caption = FormatValue(zGrossAfterDeduct)
        txtFldReleaseAmount.Text = FormatValue(zReleaseAmount)
        txtFldAmountPayable.Text = FormatValue(zAmountPayable)

        ' The sign of the formatted payable amount chooses the caption, e.g. text starting with
        ' "-" gives "deductible". RecalculateSum later keeps the sign and the caption in step.
        If Mid(txtFldAmountPayable.Text, 1, 1) = "-" Then
            txtFldAmountType.Caption = "deductible"
        Else
            txtFldAmountType.Caption = "payable"
        End If

        '4b. set sub toal fields
        Dim zPreviousReimbursement, zPreviousCertified, zNotices As Decimal
        ' Previous reimbursement, previous certified total and payment notices are the inputs to
        ' the lower subtotals; the certified total is looked up by this certificate's instruction
        ' number.
        zPreviousReimbursement = m_clsData.GetPreviousReimbursement(True, Nothing, False, Nothing)
        zPreviousCertified = m_clsData.GetPreviousCertAmount(CInt(m_clsData.InstructionNo))
        zNotices = m_clsData.GetPaymentNoticesAmount()

        With UcPaymentBodyTop1
            .is2016 = True
            .Reimbursement = FormatValue(zPreviousReimbursement)
            .PreviousCertified = FormatValue(zPreviousCertified)
            .PaymentNotices = FormatValue(zNotices)
        End With

        'Page 2
        With UcPaymentBodyBottom1
            .is2016 = True
            .lblNetAmount.Text = "Net amount for payment"
            .lblInWords.Visible = False

            ' Lay the two labels out left to right: txtAmountDue sits after TextBox9, and TextBox1
            ' is placed only after SetLabelText, so it uses txtAmountDue's updated width.
            .txtAmountDue.Left = .TextBox9.Left + .TextBox9.Width
            SetLabelText(.txtAmountDue, "amount of interim payment")
            SetLabelText(.TextBox1, "to be made by the")
            .TextBox1.Left = .txtAmountDue.Left + .txtAmountDue.Width
            .TextBox12.Text = "Employer to Contractor is (in words)."


        End With

        'check for vat 
        m_blnHasVAT = m_clsData.IsVATApplied(False)
        ' Must be read before RecalculateSum below, which branches on it.
        m_blnIsRetentionManual = m_clsData.IsInterimRetentionManual

        RecalculateSum()
    End Sub

    ''' <summary>
    ''' Moving focus first makes the edited field's LostFocus handler run, so totals are
    ''' recalculated before they are read back. CDec throws on non-numeric text and there is no
    ''' Catch here, so such an exception reaches the caller.
    ''' </summary>
    Public Function SaveForm() As Boolean
        'unfocus current control
        Me.txtCertificate.Focus()

        Dim zValuationDate As String
        Dim zGrossValuation, zGrossAfterDeduct, zReleaseAmount, zAmountPayable As Decimal

        '1. save and populate working values
        'Text Fields
        zValuationDate = UcPaymentHeader1.ValuationDate

        '2. store variables 
        'Decimal values (Both the textbox and Button control values )
        zGrossValuation = CDec(txtFldGrossValuation.Text)    'holds the value in the main textbox txtfldvaluation
        ' Unlike the caption itself, this is gross minus the retention caption, e.g. 10000 - 300 =
        ' 9700.
        zGrossAfterDeduct = CDec(txtFldGrossValuation.Text) - CDec(txtFldGrossAfterDeduct.Caption)   'amount to deduct from gross valuation
        zReleaseAmount = CDec(txtFldReleaseAmount.Text)  'holds the value in the main textbox txtfldreleaseamount
        zAmountPayable = CDec(txtFldAmountPayable.Text)  'holds the value in the main textbox txtfldamountpayable

        Dim zReimbursement As Decimal = CDec(UcPaymentBodyTop1.Reimbursement)
        Dim zNetAmount As Decimal = CDec(UcPaymentBodyBottom1.NetAmount)
        Dim zNotices As Decimal = CDec(UcPaymentBodyTop1.PaymentNotices)

        Dim strIssueDate As String = ""

        ' A CustomFormat of a single space marks a picker with no date chosen; an empty string is
        ' then saved. ValidateForm uses the same marker for a missing due date.
        If UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            strIssueDate = UcPaymentHeader1.dpIssueDate.Value.ToString()
        End If

        Dim strFinalDate As String = ""

        If UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            strFinalDate = UcPaymentHeader1.dpFinalDate.Value.ToString()
        End If

        Dim zSubTotal2 As Decimal = CDec(UcPaymentBodyTop1.SubTotal2)
        Dim zPreviousCertified As Decimal = CDec(UcPaymentBodyTop1.PreviousCertified)


        '3. send values across to business class
        m_clsData.SaveInterimFormIFC(zValuationDate, zGrossValuation, zGrossAfterDeduct, zReleaseAmount, zAmountPayable, zReimbursement, zNetAmount, m_blnIsRetentionManual, zNotices, strFinalDate, strIssueDate, zSubTotal2, UcPaymentHeader1.lblFinalPayment2011.Text, zPreviousCertified)


        ' Always True once saving finishes; failures show up only as exceptions.
        Return True
    End Function

    ''' <summary>
    ''' Worked example: gross 10000 at 3% gives retention 300; plus release 50 and payable 100 gives
    ''' subtotal 1 = 450. Less reimbursement 20 gives subtotal 2 = 430; subtotal 3 = 430 - 200
    ''' previous certified = 230; net = 430 - (200 + 30 notices) = 200. Any conversion error drops
    ''' into the empty Catch, leaving the displayed totals as they were and raising no height event.
    ''' </summary>
    Private Sub RecalculateSum()
        Dim zRetentionBase As Decimal
        Dim zSubTotal1 As Decimal
        Dim zLessReimbursement As Decimal
        Dim zLessPreviousCertified As Decimal
        Dim zPaymentNotices As Decimal = 0
        Dim zNetAmount As Decimal

        Try
            ' Keeps the payable text's sign matching the caption, e.g. "payable" with "-100"
            ' becomes "100" and "deductible" with "100" becomes "-100", before the value is
            ' summed.
            If txtFldAmountType.Caption = "deductible" And Mid(txtFldAmountPayable.Text, 1, 1) <> "-" Then
                txtFldAmountPayable.Text = "-" & txtFldAmountPayable.Text
            ElseIf txtFldAmountType.Caption = "payable" And Mid(txtFldAmountPayable.Text, 1, 1) = "-" Then
                txtFldAmountPayable.Text = Mid(txtFldAmountPayable.Text, 2)
            End If

            ' In manual mode the caption text is converted implicitly to Decimal and reused
            ' unchanged.
            If m_blnIsRetentionManual = True Then
                'do not calculate retention
                zRetentionBase = txtFldGrossAfterDeduct.Caption

            Else
                ' The percentage is divided by 100 as a Double before converting back, e.g. "3"
                ' gives 0.03.
                zRetentionBase = CDec(txtFldGrossValuation.Text) * CDec(CDbl(txtFldRetentionPercentage.Text) / 100)
            End If

            zSubTotal1 = zRetentionBase + CDec(txtFldReleaseAmount.Text) + CDec(txtFldAmountPayable.Text)

            'SubTotal2 = SubTotal1 less previous reimbursement
            zLessReimbursement = UcPaymentBodyTop1.Reimbursement

            Dim zSubTotal2 As Decimal = zSubTotal1 - zLessReimbursement

            zLessPreviousCertified = UcPaymentBodyTop1.PreviousCertified

            ' A zero notices amount leaves zPaymentNotices at its initial 0.
            If UcPaymentBodyTop1.PaymentNotices <> 0 Then
                zPaymentNotices = UcPaymentBodyTop1.PaymentNotices
            End If

            zNetAmount = zSubTotal2 - (zLessPreviousCertified + zPaymentNotices)


            'set values in table
            txtFldGrossAfterDeduct.Caption = FormatValue(zRetentionBase)
            txtFldSubTotal.Text = FormatValue(zSubTotal1)
            UcPaymentBodyTop1.SubTotal2 = FormatValue(zSubTotal2)
            UcPaymentBodyTop1.SubTotal3 = FormatValue(zSubTotal2 - zLessPreviousCertified)


            'set values in page 2
            With UcPaymentBodyBottom1
                .NetAmount = FormatValue(zNetAmount)
                ' The words on page 2 always follow the freshly computed net amount.
                .AmountInWords = m_clsData.GetAmountInWords(zNetAmount, False)

            End With
            ' The bottom panel is collapsed on every recalculation, and the host then gets the
            ' main panel's height for layout.
            pnlBottom.Visible = False
            pnlBottom.Height = 0
            pnlMain.BackColor = Color.White
            RaiseEvent pnlMainHeightChange(pnlMain.Height)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for an issue reason, then issues through the data object with the header's issue date.
    ''' SaveForm then stores the current control values, LoadTheme switches the controls to their
    ''' issued look, and the serial number, issue and due dates are reloaded from the data object.
    ''' </summary>
    Private Sub IssueForm()
        Dim strIssueReason As String = ShowIssueReasonInputBox(m_objCP)
        m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, m_ProjectStore, strIssueReason, UcPaymentHeader1.IssueDate)

        SaveForm()
        LoadTheme(m_objCP)

        With UcPaymentHeader1
            .SerialNo = m_clsData.SerialNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        End With
    End Sub

    ''' <summary>
    ''' A validation Error shows its message and returns False. Otherwise the header's issue date is
    ''' returned through strIssueDate, even if the user then declines. A first issue in the contract
    ''' and any validation Warning are added to the confirmation text.
    ''' </summary>
    Public Function PrepareToIssue(ByVal enuTab As EditorTab, Optional ByRef strIssueDate As String = "") As Boolean
        ' this function holds all the logic to issue this form
        Dim strWarning As String = ""
        Dim strReimbursementInstruction As String = ""
        Dim strMsg As String = String.Empty
        Dim enuRes As enuFormValidationResult = ValidateForm(strMsg)

        If enuRes = enuFormValidationResult.Error Then
            MessageBox.Show(strMsg, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Dim blnFirstInstructedForm As Boolean = Not m_clsData.IsIssuedFormsExistInContract

        strIssueDate = UcPaymentHeader1.IssueDate

        If blnFirstInstructedForm Then
            strWarning = WARNING_FIRST_ISSUED_FORM
        End If

        If enuRes = enuFormValidationResult.Warning Then
            strWarning &= vbNewLine & strMsg
        End If
        ' Any other tab leaves only "Note:" as the reimbursement note.
        Select Case enuTab
            Case EditorTab.InterimTab
                strReimbursementInstruction = WARNING_IC05_INTERIM_FORM
            Case EditorTab.ReimbursementTab
                strReimbursementInstruction = WARNING_IC05_REIMBURSEMENT_FORM
        End Select
        strReimbursementInstruction = "Note: " & vbNewLine & strReimbursementInstruction

        ' Any answer other than Yes cancels without issuing.
        If MessageBox.Show(WARNING_ISSUE & vbNewLine & strWarning & vbNewLine & strReimbursementInstruction & vbNewLine & vbNewLine & "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then Return False

        IssueForm()
        Return True
    End Function

    ''' <summary>
    ''' A missing due date is the only Error. With a practical completion date on record, the result
    ''' is always a Warning: full retention when the issue date is before that date, half retention
    ''' on or after it, e.g. issue five days earlier gives -5 and the full-retention message. With
    ''' no such date the result is OK and strMessage is untouched.
    ''' </summary>
    Private Function ValidateForm(ByRef strMessage As String) As enuFormValidationResult
        Dim enuResult As enuFormValidationResult = enuFormValidationResult.OK
        If UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
            strMessage = WARNING_MISSING_DUE_DATE

            Return enuFormValidationResult.Error
        End If

        Dim strPCDate As String = m_clsData.PracticalCompletionIssuedDate
        Dim dtmIssueDate As Date

        If UcPaymentHeader1.IssueDate = String.Empty Then
            ' An empty header issue date falls back to the data object's date; CDate throws if
            ' either text is not a date.
            dtmIssueDate = CDate(m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate))
        Else
            dtmIssueDate = CDate(UcPaymentHeader1.IssueDate)
        End If

        If String.IsNullOrEmpty(strPCDate) = False Then
            Dim dtmPracticalCompletionDate As Date = Date.Parse(strPCDate)

            If DateDiff(DateInterval.Day, dtmPracticalCompletionDate, dtmIssueDate) < 0 Then
                strMessage = WARNING_IC_FULL_RETENTION
            ElseIf DateDiff(DateInterval.Day, dtmPracticalCompletionDate, dtmIssueDate) >= 0 Then
                strMessage = WARNING_IC_HALF_RETENTION
            End If

            Return enuFormValidationResult.Warning

        End If

        Return enuResult
    End Function

    ''' <summary>
    ''' Invalid input is left for ValidateValue to handle and no recalculation happens.
    ''' </summary>
    Private Sub txtFldGrossValuation_LostFocus(sender As Object, e As EventArgs) Handles txtFldGrossValuation.LostFocus
        'check a sensible value is entered
        If ValidateValue(txtFldGrossValuation) = True Then
            RecalculateSum()
        End If
    End Sub


    Private Sub txtFldReleaseAmount_LostFocus(sender As Object, e As EventArgs) Handles txtFldReleaseAmount.LostFocus
        'check a sensible value is entered
        If ValidateValue(txtFldReleaseAmount) = True Then
            'recalculate sum
            RecalculateSum()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the caption matching the typed sign: negative forces "deductible", positive forces
    ''' "payable", and zero leaves the caption as it is.
    ''' </summary>
    Private Sub txtFldAmountPayable_LostFocus(sender As Object, e As EventArgs) Handles txtFldAmountPayable.LostFocus
        'check a sensible value is entered
        If ValidateValue(txtFldAmountPayable) = True Then
            'make sure type is set to deductible if the number is negative
            If CDec(txtFldAmountPayable.Text) < 0 And txtFldAmountType.Caption = "payable" Then
                txtFldAmountType.Caption = "deductible"
            End If
            If CDec(txtFldAmountPayable.Text) > 0 And txtFldAmountType.Caption = "deductible" Then
                txtFldAmountType.Caption = "payable"
            End If
            'recalculate sum
            RecalculateSum()
        End If
    End Sub


    ''' <summary>
    ''' Each click builds a new picker with both options and attaches ItemChanged to its Dirty
    ''' event, so a choice marks the form dirty and reapplies the sign in RecalculateSum.
    ''' </summary>
    Private Sub txtFldAmountType_click(button As CAFgen_Button) Handles txtFldAmountType.ButtonClicked
        'show popup
        Dim ListContent As ListBox = New ListBox
        ListContent.Items.Add("deductible")
        ListContent.Items.Add("payable")
        Dim lst As ucPickerList = New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, ListContent, True)
        lst.AutoSizeHeight(10)
        lst.ShowPickList(pnlMain, lst, button, ucPickerList.ButtonAnchor.BottomLeft)
        AddHandler lst.Dirty, AddressOf ItemChanged
    End Sub

    Private Sub ItemChanged()
        MakeDirty()
        RecalculateSum()
    End Sub

    ''' <summary>
    ''' Builds independent copies of the contract and form by reloading their XML, points m_clsData
    ''' at a data object over those copies with no project store, and runs SaveForm so the current
    ''' control values land in the copy. The Finally restores the original data object even if
    ''' SaveForm throws, and the caller receives the updated copy.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetDirtyForm() As InterimCertificateType
        'save form
        'clone contract if this is the ghost process
        Dim oldData As clsCAFgenData = m_clsData
        Dim strContractXML = CType(m_clsData.Contract.getDOMNode, System.Xml.XmlElement).OuterXml
        Dim xmlCont As System.Xml.XmlDocument = New System.Xml.XmlDocument
        xmlCont.LoadXml(strContractXML)
        Dim clonedContract As ContractType = New ContractType(xmlCont)
        Dim CloneForm As InterimCertificateType
        Dim strFormXML = CType(m_clsData.Form.GetDOMNode, System.Xml.XmlElement).OuterXml
        Dim xmlForm As System.Xml.XmlDocument = New System.Xml.XmlDocument
        xmlForm.LoadXml(strFormXML)
        CloneForm = New InterimCertificateType(xmlForm)
        m_clsData = New clsCAFgenData(clonedContract, Nothing, False)
        m_clsData.Form = CloneForm
        Try
            Me.SaveForm()
        Finally
            m_clsData = oldData
        End Try
        Return CloneForm
    End Function

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()
    End Sub
    ''' <summary>
    ''' The header text must match "dd MMMM yyyy" exactly, or ParseExact throws here. A message box
    ''' gives the full- or half-retention notice against the practical completion date. The new date
    ''' is stored before the percentage and retention amount are reread, because the percentage
    ''' depends on it.
    ''' </summary>
    Private Sub UcPaymentHeader1_IssueDateChanged() Handles UcPaymentHeader1.IssueDateChanged
        'tell data block
        Dim strPCDate As String = m_clsData.PracticalCompletionIssuedDate
        Dim dtmIssueDate As Date = Date.ParseExact(UcPaymentHeader1.IssueDate, "dd MMMM yyyy", System.Globalization.CultureInfo.InvariantCulture)

        If String.IsNullOrEmpty(strPCDate) = False Then
            Dim dtmPracticalCompletionDate As Date = Date.Parse(strPCDate)

            If DateDiff(DateInterval.Day, dtmPracticalCompletionDate, dtmIssueDate) < 0 Then
                MsgBox(WARNING_IC_FULL_RETENTION)
            ElseIf DateDiff(DateInterval.Day, dtmPracticalCompletionDate, dtmIssueDate) >= 0 Then
                MsgBox(WARNING_IC_HALF_RETENTION)
            End If

        End If

        m_clsData.UpdateDateOfIssue(UcPaymentHeader1.IssueDate)

        'the rentention percentage can change depending on the issued date, so update accordingly
        txtFldRetentionPercentage.Text = m_clsData.RetentionPercentage
        txtFldGrossAfterDeduct.Caption = FormatValue(m_clsData.GetAmountPayable)    'gets the amount to show next to "less % retention"
        RecalculateSum()
    End Sub

    Private Sub UcPaymentBodyTop1_OpenReimburseForm(ByVal button As CAFgen_Button) Handles UcPaymentBodyTop1.OpenReimburseForm
        RaiseEvent ShowReimburseForm()
    End Sub

    ''' <summary>
    ''' Any keystroke marks the form dirty; totals wait for LostFocus.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(sender As Object, e As EventArgs) Handles txtFldGrossValuation.TextChanged, txtFldAmountPayable.TextChanged, txtFldReleaseAmount.TextChanged
        MakeDirty()
    End Sub

    ''' <summary>
    ''' The host passes the total reimbursement; it becomes the body-top value and all totals are
    ''' rederived.
    ''' </summary>
    Public Sub SetReimbursementValues(ByVal totalReimburse As Decimal)
        UcPaymentBodyTop1.Reimbursement = FormatValue(totalReimburse)
        RecalculateSum()
    End Sub

    Private Sub txtFldGrossAfterDeduct_ButtonClicked(ByVal sender As CAFgen_Button) Handles txtFldGrossAfterDeduct.ButtonClicked
        ShowRetentionOptionsForm()
    End Sub

    ''' <summary>
    ''' The modal dialog gets the current retention amount, gross valuation and percentage, reports
    ''' back through SetRetentionAmount, and is disposed once closed. CDec throws if any of these
    ''' texts is not numeric.
    ''' </summary>
    Private Sub ShowRetentionOptionsForm()
        Dim blnIsFormIssued As Boolean = m_clsData.IsFormIssued
        Dim frmOptions As frmEditorRetentionOptions = New frmEditorRetentionOptions(m_objContract, blnIsFormIssued, m_blnIsRetentionManual, CDec(txtFldGrossAfterDeduct.Caption), CDec(txtFldGrossValuation.Text), CSng(CDec(txtFldRetentionPercentage.Text)))
        AddHandler frmOptions.SetRetentionAmount, AddressOf SetRetentionAmount
        frmOptions.LoadTheme(Me.IsReadOnly, Nothing)
        frmOptions.ShowDialog()
        frmOptions.Dispose()
    End Sub

    ''' <summary>
    ''' The stored flag decides whether later recalculations keep this amount or recompute it from
    ''' the percentage.
    ''' </summary>
    Private Sub SetRetentionAmount(ByVal isManual As Boolean, ByVal retentionAmount As Decimal)
        m_blnIsRetentionManual = isManual
        txtFldGrossAfterDeduct.Caption = FormatValue(retentionAmount)
        RecalculateSum()
    End Sub


    ''' <summary>
    ''' Gives the five middle currency labels and both body controls the data object's currency
    ''' symbol.
    ''' </summary>
    Private Sub SetCurrency()
        'pound1-5
        lblPoundMiddle1.Text = m_clsData.GetCurrency
        lblPoundMiddle2.Text = m_clsData.GetCurrency
        lblPoundMiddle3.Text = m_clsData.GetCurrency
        lblPoundMiddle4.Text = m_clsData.GetCurrency
        lblPoundMiddle5.Text = m_clsData.GetCurrency

        'page 2
        UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency()
        UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency()

        lblPoundMiddle1.Text = m_clsData.GetCurrency
        lblPoundMiddle2.Text = m_clsData.GetCurrency
        lblPoundMiddle3.Text = m_clsData.GetCurrency
        lblPoundMiddle4.Text = m_clsData.GetCurrency
        lblPoundMiddle5.Text = m_clsData.GetCurrency

        'page2
        UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency()

        UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency()

        UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency()
    End Sub

    ''' <summary>
    ''' Refreshes only issuer, employer and contractor; the works name and address stay as SetData
    ''' left them.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.GetReference(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        End With
    End Sub

    ''' <summary>
    ''' Assigning Nothing to the WithEvents field also detaches the CompanyDetailsChanged handler.
    ''' </summary>
    Private Sub frmEditorInterimIC16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Issued forms keep the company details they were issued with.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(strCompanyID As String, company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If IsReadOnly = False Then UpdateCompaniesOnInterface()
    End Sub

    Private Sub UcPaymentBodyTop1_ValueChanged() Handles UcPaymentBodyTop1.ValueChanged
        RecalculateSum()
        MakeDirty()
    End Sub
End Class
