' Edits an interim payment or interim certificate form for a contract: header details, gross
' valuation, retention, release, amount payable or deductible, reimbursement and net amount,
' spread over text fields and payment user controls. The constructor wraps the contract and form
' in a clsCAFgenData object, styles the controls by issued state, loads the stored values and sets
' currency labels. After that, field events call RecalculateSum to derive the totals on screen and
' raise Dirty for the host. SaveForm reads the displayed values back through clsCAFgenData;
' PrepareToIssue validates, asks for confirmation, issues the form and then locks the controls.
' GetDirtyForm runs the same save against an XML copy, so the host can get the edited form without
' writing to the live one. Option Compare Text makes the string comparisons below, such as the
' caption and version checks, case-insensitive.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts.modMain
Imports CAFgenConsts.modErrors
Imports CaltaDor
Imports SynoNia

Public Class frmEditorInterimIFC

#Region "Member Variables"
    ''' <summary>
    ''' Data wrapper for the contract and form. Every read and write of form values goes through it,
    ''' and GetDirtyForm temporarily replaces it with one built on copies.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_colAIItem As Collection
    ''' <summary>
    ''' Form type passed in by the host. The four interim certificate types switch the heading, the
    ''' certificate text and the warning notes.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As ColourPalette
    Private m_frmReimburse As frmEditorReimburseIFC
    Private m_objContract As CaltaDor.ContractType
    ''' <summary>
    ''' Cached in SetData. RecalculateSum fills the VAT footer when True and collapses the bottom
    ''' panel when False.
    ''' </summary>
    Private m_blnHasVAT As Boolean
    ''' <summary>
    ''' True when the retention amount in txtFldGrossAfterDeduct was entered by hand, so
    ''' RecalculateSum keeps it instead of deriving it from the percentage. The retention options
    ''' dialog sets it, and SaveInterimFormIFC receives it.
    ''' </summary>
    Private m_blnIsRetentionManual As Boolean
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Order matters here. m_clsData must exist with its Form set before LoadTheme and SetData,
    ''' which both read issued state and values from it. SetData ends with a recalculation, so the
    ''' totals are filled before the form is shown.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal form As CaltaDor.InterimCertificateType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As CaltaDor.ContractType, ByVal objCP As ColourPalette, ByVal ps As CAFProjectStore.ProjectStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType
        m_objContract = contract
        m_objCP = objCP
        m_ProjectStore = ps

        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        LoadTheme(m_objCP)
        SetData()
        SetCurrency()

    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised through MakeDirty on typing, picker choices, header changes and value changes in the
    ''' body control, so the host can track unsaved edits.
    ''' </summary>
    Public Event Dirty()
    Public Event ShowReimburseForm()
    ''' <summary>
    ''' Raised only on the no-VAT path of RecalculateSum, after the bottom panel is collapsed,
    ''' carrying the reduced main panel height.
    ''' </summary>
    Public Event pnlMainHeightChange(height As Integer)

#End Region

#Region "Properties"
    ''' <summary>
    ''' Declared WithEvents so that CompanyDetailsChanged can refresh company names and addresses
    ''' while the form is not issued.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    Public ReadOnly Property Title() As String
        Get
            ' Joins the instruction number and description: 3 and "Valuation" give "3. Valuation".
            Return m_clsData.InstructionNo.ToString() & ". " & m_clsData.FormDescription.ToString()
        End Get
    End Property

    ''' <summary>
    ''' An issued form counts as read-only. The same flag drives LoadTheme and blocks company
    ''' refreshes.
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

    ''' <summary>
    ''' Mirrors the advance payment flag, which LoadTheme also uses to enable or lock the
    ''' reimbursement field.
    ''' </summary>
    Public ReadOnly Property HasReimbursement() As Boolean
        Get
            Return m_clsData.HasAdvancePayment
        End Get
    End Property

#End Region

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Styles the controls by issued state. Unissued amount fields stay editable, with the subtotal
    ''' on the palette's blue background; issued ones lose their borders and become read-only. A
    ''' Nothing palette is replaced by a default one. IssueForm calls this again so the form
    ''' switches to read-only in place.
    ''' </summary>
    Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then objCP = New ColourPalette

        m_objCP = objCP
        Me.BackColor = System.Drawing.Color.White
        Dim blnIsIssued As Boolean
        blnIsIssued = m_clsData.IsFormIssued
        If Not blnIsIssued Then
            txtFldGrossValuation.BackColor = System.Drawing.Color.White
            txtFldReleaseAmount.BackColor = System.Drawing.Color.White
            txtFldAmountPayable.BackColor = System.Drawing.Color.White
            ' Both branches mark the retention field as not issued, so its button stays usable
            ' after issuing. ShowRetentionOptionsForm passes the issued state on to the dialog as
            ' read-only instead.
            txtFldGrossAfterDeduct.IsReallyIssued = False
            txtFldGrossAfterDeduct.Issued = False
            txtFldSubTotal.BackColor = objCP.BlueBackground

        Else
            txtFldGrossValuation.BackColor = System.Drawing.Color.White
            txtFldGrossValuation.BorderStyle = BorderStyle.None
            txtFldGrossValuation.ReadOnly = True

            txtFldReleaseAmount.BackColor = System.Drawing.Color.White
            txtFldReleaseAmount.BorderStyle = BorderStyle.None
            txtFldReleaseAmount.ReadOnly = True

            txtFldAmountPayable.BackColor = System.Drawing.Color.White
            txtFldAmountPayable.BorderStyle = BorderStyle.None
            txtFldAmountPayable.ReadOnly = True

            txtFldGrossAfterDeduct.IsReallyIssued = False
            txtFldGrossAfterDeduct.Issued = False

            txtFldSubTotal.BackColor = System.Drawing.Color.White

        End If


        Me.txtFldAmountType.Issued = blnIsIssued

        Me.UcPaymentHeader1.LoadTheme(blnIsIssued, m_objCP)

        Me.UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency()

        Me.UcPaymentBodyTop1.LoadTheme(blnIsIssued, m_objCP)
        Me.UcPaymentFooter1.LoadTheme(blnIsIssued, objCP)
        Me.UcPaymentBodyBottom1.LoadTheme(blnIsIssued, objCP)


        ' The reimbursement field opens only when the form has an advance payment; otherwise it is
        ' marked issued and dropped from the tab order. In the inner branch Issued is already
        ' False, so only the tab stop changes.
        If m_clsData.HasAdvancePayment Then
            If Not Me.UcPaymentBodyTop1.txtFldReimbursement.Issued Then
                Me.UcPaymentBodyTop1.txtFldReimbursement.Issued = False
                Me.UcPaymentBodyTop1.TabStop = True
            End If
        Else
            Me.UcPaymentBodyTop1.txtFldReimbursement.Issued = True
            Me.UcPaymentBodyTop1.TabStop = False
        End If

    End Sub
    ''' <summary>
    ''' Fills the header from the data and applies the certificate wording and 2011 revision layout.
    ''' It then loads the stored amounts into the fields and caches the VAT and manual retention
    ''' flags, finishing with RecalculateSum, which depends on those flags.
    ''' </summary>
    Private Sub SetData()
        'Load Payment
        Dim strversion As String
        strversion = m_clsData.FormVersion
        Dim decGrossValuation As Decimal, decAmountPayable As Decimal, decReleaseAmount As Decimal, decPayableAmount As Decimal

        Dim intInstructionNo As Integer
        Dim decReimbursement As Decimal, decPreviousCertifiedAmount As Decimal, decpaymentNotices As Decimal
        With Me.UcPaymentHeader1
            .Heading = "Interim Payment"
            .IssuerName = m_clsData(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .SerialNo = m_clsData.SerialNo
            .JobReference = m_clsData.ContractReference
            intInstructionNo = m_clsData.InstructionNo
            .InstructionNo = intInstructionNo
            .ValuationDate = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            .IssueDate = m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.LongDate)

            ' Versions other than 2011 show the final date of payment. The 2011 certificate branch
            ' below shows the due date in that slot instead.
            If strversion <> "2011" Then
                .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)

            End If
            .lblIssueDateLabel.Text = ":Date of issue"

            .HeadingTop = ""
            .HeadingBottom = ""
            .txtValuationDate.Visible = True
            .dpValuationDate.Visible = True
            ' Only the four interim certificate form types get the certificate heading and text;
            ' every other type keeps the "Interim Payment" heading set above.
            If m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC05 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC11 Or CAFgenConsts.modPublicValues.FormType.InterimICD05 = m_enuFormType Or CAFgenConsts.modPublicValues.FormType.InterimICD11 = m_enuFormType Then
                'PN
                Me.UcPaymentHeader1.lblFormHeading.Text = "Interim Certificate"
                txtCertificate.Text = "This Interim Certificate is issued under clause 4.6.1 of the above-mentioned Contract."
                Me.UcPaymentBodyBottom1.Label6.Visible = True
                Select Case strversion
                    Case "2009"
                        .HeadingBottom = ""
                        UcPaymentBodyTop1.is2011Revision = False
                    Case "2011"
                        ' While a 2011 certificate is unissued, its issue date cannot be set
                        ' earlier than the last issued certificate's date.
                        If Not m_clsData.IsFormIssued Then
                            .IssueDateMinValue = m_clsData.LastIssuedCertificateDate
                        End If
                        .HeadingBottom = ""
                        .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
                        .txtFinalDate.Text = ":Due date"
                        .dpValuationDate.Visible = True
                        .dpFinalDate.Visible = True
                        .dpIssueDate.Visible = True

                        ' If the stored issue date cannot be read, the picker's minimum date is
                        ' shown rather than failing the whole load.
                        Try
                            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                        Catch ex As Exception
                            .IssueDate = .dpIssueDate.MinDate
                        End Try

                        ' The final date of payment moves to its own label as a raw string.
                        ' SaveForm passes this label's text back to the data.
                        .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
                        .lblFinalPayment2011.Visible = True
                        .is2011Revision = True
                        .IsMW = False
                        UcPaymentBodyTop1.is2011Revision = True
                        lblCalculation.Visible = True
                        txtCertificate.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."
                End Select

            End If
        End With
        'Load financial infos
        decGrossValuation = m_clsData.GrossValuation

        decAmountPayable = m_clsData.GetAmountPayable
        decReleaseAmount = m_clsData.ReleaseAmount
        decPayableAmount = m_clsData.PayableAmount
        Me.txtFldGrossValuation.Text = FormatValue(decGrossValuation)
        Me.txtFldRetentionPercentage.Text = m_clsData.RetentionPercentage
        Me.txtFldGrossAfterDeduct.Caption = FormatValue(decAmountPayable)
        Me.txtFldReleaseAmount.Text = FormatValue(decReleaseAmount)
        Me.txtFldAmountPayable.Text = FormatValue(decPayableAmount)
        ' The sign of the formatted amount picks the caption: a value shown as -250 gives
        ' "deductible", 250 gives "payable". RecalculateSum then keeps text and caption in
        ' agreement.
        If Mid(txtFldAmountPayable.Text, 1, 1) = "-" Then
            Me.txtFldAmountType.Caption = "deductible"
        Else
            Me.txtFldAmountType.Caption = "payable"
        End If

        ' Previous reimbursement, previously certified amount for this instruction number and
        ' payment notices all come from the data, not from fields the user edits here.
        decReimbursement = m_clsData.GetPreviousReimbursement(True, Nothing, False, Nothing)
        decPreviousCertifiedAmount = m_clsData.GetInterimPreviousCertifiedAmount(intInstructionNo, False, False)
        decpaymentNotices = m_clsData.GetPaymentNoticesAmount()

        With Me.UcPaymentBodyTop1
            .Reimbursement = FormatValue(decReimbursement)

            .PreviousCertified = FormatValue(decPreviousCertifiedAmount)
            .PaymentNotices = FormatValue(decpaymentNotices)

        End With
        ' Both flags must be set before RecalculateSum runs, because it reads them.
        m_blnHasVAT = m_clsData.IsVATApplied(False)
        m_blnIsRetentionManual = m_clsData.IsInterimRetentionManual

        Call RecalculateSum()

    End Sub

    ''' <summary>
    ''' Moving focus to txtCertificate makes the field being edited lose focus first, so its
    ''' LostFocus recalculation runs before the values are read. Every displayed amount is converted
    ''' with CDec and sent, together with the header dates, to SaveInterimFormIFC. The function
    ''' returns True once that call completes; conversion or save errors are not caught here.
    ''' </summary>
    Public Function SaveForm() As Boolean
        'Update Sum

        txtCertificate.Focus()
        Dim strIssueDate As String
        Dim decGrossValuation As Decimal, decAmountPayable As Decimal, decReleaseAmount As Decimal, decPayableAmount As Decimal
        Dim decReimbursement As Decimal, decNetAmount As Decimal, decPaymentNotices As Decimal, decSubTotal2 As Decimal
        Dim strValuationDate As String
        strValuationDate = UcPaymentHeader1.ValuationDate

        decGrossValuation = CDec(Me.txtFldGrossValuation.Text)
        ' The saved amount payable is gross valuation minus the retention shown in
        ' txtFldGrossAfterDeduct. For example, gross 10,000 with retention 500 saves 9,500.
        decAmountPayable = CDec(Me.txtFldGrossValuation.Text) - CDec(Me.txtFldGrossAfterDeduct.Caption)
        decReleaseAmount = CDec(Me.txtFldReleaseAmount.Text)
        decPayableAmount = CDec(Me.txtFldAmountPayable.Text)
        decReimbursement = CDec(Me.UcPaymentBodyTop1.Reimbursement)
        decNetAmount = CDec(Me.UcPaymentBodyBottom1.NetAmount)
        decPaymentNotices = CDec(Me.UcPaymentBodyTop1.PaymentNotices)

        strIssueDate = ""
        ' A picker whose CustomFormat is a single space shows no date. In that case an empty
        ' string is saved rather than the picker's underlying Value.
        If Me.UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            strIssueDate = UcPaymentHeader1.dpIssueDate.Value.ToString
        End If
        Dim strFinalDateOfPayment As String
        strFinalDateOfPayment = ""
        If Me.UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            strFinalDateOfPayment = UcPaymentHeader1.dpFinalDate.Value.ToString

        End If
        decSubTotal2 = CDec(Me.UcPaymentBodyTop1.SubTotal2)

        Call m_clsData.SaveInterimFormIFC(strValuationDate, decGrossValuation, decAmountPayable, decReleaseAmount, decPayableAmount, decReimbursement,
                           decNetAmount, m_blnIsRetentionManual, decPaymentNotices, strFinalDateOfPayment, strIssueDate, decSubTotal2, UcPaymentHeader1.lblFinalPayment2011.Text, 0) '0 for retention


        SaveForm = True
    End Function
    ''' <summary>
    ''' Derives every total from the text on screen and writes it back. Any exception, such as text
    ''' that does not convert to a number, is swallowed, so the totals after the failing step keep
    ''' their previous values.
    ''' </summary>
    Private Sub RecalculateSum()
        Try


            'updadate total sum
            Dim decGrossAfterDeduct As Decimal
            Dim decSubTotal As Decimal
            Dim decReimbursement As Decimal
            Dim decCertifiedPreviousAmount As Decimal
            Dim decDeductionAmount As Decimal = 0

            ' Keeps the amount's sign in step with its caption. "deductible" adds a leading minus
            ' and "payable" strips one, so 300 marked deductible becomes -300.
            If txtFldAmountType.Caption = "deductible" And
                Mid(txtFldAmountPayable.Text, 1, 1) <> "-" Then
                txtFldAmountPayable.Text = "-" & txtFldAmountPayable.Text
            ElseIf txtFldAmountType.Caption = "payable" And
                Mid(txtFldAmountPayable.Text, 1, 1) = "-" Then
                txtFldAmountPayable.Text = Mid(txtFldAmountPayable.Text, 2)
            End If


            ' Manual retention keeps the amount as typed. Otherwise retention is gross times
            ' percentage over 100: 10,000 at 5 gives 500.
            If m_blnIsRetentionManual Then
                decGrossAfterDeduct = CDec(txtFldGrossAfterDeduct.Caption)
            Else
                decGrossAfterDeduct =
            CDec(txtFldGrossValuation.Text) * CDec(CDbl(txtFldRetentionPercentage.Text) / 100)
            End If

            ' Continuing the example, retention 500 plus release 200 plus payable 300 gives a
            ' subtotal of 1,000.
            decSubTotal = decGrossAfterDeduct + CDec(txtFldReleaseAmount.Text) + CDec(txtFldAmountPayable.Text)

            decReimbursement = CDec(UcPaymentBodyTop1.Reimbursement)

            Dim decSubTotal2 As Decimal
            ' A reimbursement of 100 brings subtotal 2 down to 900.
            decSubTotal2 = decSubTotal - decReimbursement

            decCertifiedPreviousAmount = CDec(UcPaymentBodyTop1.PreviousCertified)

            ' Payment notices join the deduction only when they are non-zero.
            If UcPaymentBodyTop1.PaymentNotices <> 0 Then decDeductionAmount = CDec(UcPaymentBodyTop1.PaymentNotices)

            ' Net amount is subtotal 2 minus previously certified amounts and payment notices: 900
            ' - (400 + 50) = 450. The figure in words is generated from this same value.
            Dim decGrossAfterRetention As Decimal = decSubTotal2 - (decCertifiedPreviousAmount + decDeductionAmount)

            txtFldGrossAfterDeduct.Caption = FormatValue(decGrossAfterDeduct)
            txtFldSubTotal.Text = FormatValue(decSubTotal)

            UcPaymentBodyTop1.SubTotal2 = FormatValue(decSubTotal2)

            With UcPaymentBodyBottom1
                .NetAmount = FormatValue(decGrossAfterRetention)
                .AmountInWords = m_clsData.GetAmountInWords(decGrossAfterRetention, False)

            End With

            ' With VAT, the footer shows the rate, the VAT on the net amount and their sum.
            ' Without VAT, the bottom panel is hidden and its height is taken off the main panel.
            ' Setting that height to 0 means later calls subtract nothing, so the main panel
            ' shrinks only once.
            If m_blnHasVAT Then
                With UcPaymentFooter1
                    .VAT = m_clsData.VATRate
                    .VATAmount = FormatValue(m_clsData.GetVATAmount(decGrossAfterRetention))
                    .VATPlusNetAmount = FormatValue(m_clsData.GetVATPlusNetAmount(decGrossAfterRetention))
                    .CurrencyValue1 = m_clsData.GetCurrency
                    .CurrencyValue2 = m_clsData.GetCurrency

                End With
            Else
                pnlBottom.Visible = False
                pnlMain.Height -= pnlBottom.Height
                pnlBottom.Height = 0
                pnlMain.BackColor = Color.White
                RaiseEvent pnlMainHeightChange(pnlMain.Height)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Asks for an issue reason and issues the form through the data, using the header's issue
    ''' date. It then saves the displayed values, restyles the controls as issued, and reloads the
    ''' serial number and dates from the data.
    ''' </summary>
    Private Sub IssueForm()
        Dim reason As String

        reason = ShowIssueReasonInputBox(Me.m_objCP)

        m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, m_ProjectStore, reason, UcPaymentHeader1.IssueDate)

        SaveForm()
        LoadTheme(m_objCP)
        With UcPaymentHeader1
            .SerialNo = m_clsData.SerialNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            If m_clsData.FormVersion <> "2011" Then
                .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)

            Else
                .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            End If

        End With
    End Sub

    ''' <summary>
    ''' A validation error stops here with a message and returns False. Otherwise one confirmation
    ''' combines the issue warning, a first-issue warning when no form in the contract is issued
    ''' yet, any validation warning, and a note chosen by tab and form type. Only Yes issues the
    ''' form and returns True. strIssueDate gets the header's issue date even when the user
    ''' declines.
    ''' </summary>
    Public Function PrepareToIssue(enuTab As EditorTab, Optional ByRef strIssueDate As String = "") As Boolean
        'Check if the First Issue/ was already issued

        Dim strFirstIssue As String = ""
        Dim strMessage As String = ""
        Dim strValidationError As String = String.Empty

        'Check if required fields are not empty
        Dim enuValidationResult As enuFormValidationResult = ValidateForm(strValidationError)
        If enuValidationResult = enuFormValidationResult.Error Then
            MessageBox.Show(strValidationError, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Dim blnIssuedFormExists As Boolean = m_clsData.IsIssuedFormsExistInContract()

        strIssueDate = UcPaymentHeader1.IssueDate

        If Not blnIssuedFormExists Then
            strFirstIssue = modPublicMethods.WARNING_FIRST_ISSUED_FORM
        End If
        If enuValidationResult = enuFormValidationResult.Warning Then
            strFirstIssue = strFirstIssue & vbNewLine & strValidationError
        End If

        ' For either tab, the certificate form types replace the IFC note with the IC05 note. Any
        ' other tab leaves only the "Note:" prefix.
        Select Case enuTab
            Case EditorTab.InterimTab
                strMessage = modPublicMethods.WARNING_IFC_INTERIM_FORM
                If m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC05 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC11 Or CAFgenConsts.modPublicValues.FormType.InterimICD05 = m_enuFormType Or CAFgenConsts.modPublicValues.FormType.InterimICD11 = m_enuFormType Then strMessage = modPublicMethods.WARNING_IC05_INTERIM_FORM
            Case EditorTab.ReimbursementTab
                strMessage = modPublicMethods.WARNING_IFC_REIMBURSEMENT_FORM
                If m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC05 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC11 Or CAFgenConsts.modPublicValues.FormType.InterimICD05 = m_enuFormType Or CAFgenConsts.modPublicValues.FormType.InterimICD11 = m_enuFormType Then strMessage = modPublicMethods.WARNING_IC05_REIMBURSEMENT_FORM
        End Select
        strMessage = "Note: " & vbNewLine & strMessage

        If MessageBox.Show(modPublicMethods.WARNING_ISSUE & vbNewLine & strFirstIssue & vbNewLine & strMessage & vbNewLine & vbNewLine & "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            IssueForm()
            Return True
        Else
            Return False

        End If

    End Function

    ''' <summary>
    ''' Checks only 2011 versions. A blank due date is an error. When practical completion has an
    ''' issue date, the certificate's issue date is compared with it, falling back to the stored
    ''' date if the header is empty. An earlier date gives the full retention warning; the same day
    ''' or later gives the half retention warning. Both are returned as Warning, and anything else
    ''' is OK.
    ''' </summary>
    Private Function ValidateForm(ByRef strMessage As String) As enuFormValidationResult
        Dim enuRes = enuFormValidationResult.OK

        'enhancement 4.38b
        If m_clsData.FormVersion = "2011" Then
            If UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
                strMessage = modPublicMethods.WARNING_MISSING_DUE_DATE
                Return enuFormValidationResult.Error
            Else
                Dim strPracticalCompletionIssuedDate = m_clsData.PracticalCompletionIssuedDate
                Dim issueDateOfCertificate As Date

                If UcPaymentHeader1.IssueDate = String.Empty Then
                    issueDateOfCertificate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                Else
                    issueDateOfCertificate = CDate(UcPaymentHeader1.IssueDate)
                End If

                If Not String.IsNullOrEmpty(strPracticalCompletionIssuedDate) Then
                    Dim practicalCompletionDate As Date = Date.Parse(strPracticalCompletionIssuedDate)

                    If DateDiff(DateInterval.Day, practicalCompletionDate, issueDateOfCertificate) < 0 Then
                        strMessage = modPublicMethods.WARNING_IC_FULL_RETENTION
                    ElseIf DateDiff(DateInterval.Day, practicalCompletionDate, issueDateOfCertificate) >= 0 Then
                        strMessage = modPublicMethods.WARNING_IC_HALF_RETENTION
                    End If
                    Return enuFormValidationResult.Warning
                End If
            End If
        End If
        Return enuRes
    End Function

    ''' <summary>
    ''' Gross valuation feeds the retention and every total, so a value that ValidateValue accepts
    ''' triggers a full recalculation. A rejected value leaves the totals unchanged.
    ''' </summary>
    Private Sub txtFldGrossValuation_LostFocus(sender As Object, e As EventArgs) Handles txtFldGrossValuation.LostFocus
        If ValidateValue(Me.txtFldGrossValuation) Then
            Me.RecalculateSum()
        End If
    End Sub


    Private Sub txtFldReleaseAmount_LostFocus(sender As Object, e As EventArgs) Handles txtFldReleaseAmount.LostFocus
        If ValidateValue(Me.txtFldReleaseAmount) Then
            Me.RecalculateSum()
        End If


    End Sub

    ''' <summary>
    ''' A typed sign overrides the caption: -300 switches it to "deductible" and 300 to "payable".
    ''' Zero leaves the caption as it was.
    ''' </summary>
    Private Sub txtFldAmountPayable_LostFocus(sender As Object, e As EventArgs) Handles txtFldAmountPayable.LostFocus
        If ValidateValue(Me.txtFldAmountPayable) Then
            If CDec(txtFldAmountPayable.Text) < 0 And txtFldAmountType.Caption = "payable" Then
                txtFldAmountType.Caption = "deductible"
            End If
            If CDec(txtFldAmountPayable.Text) > 0 And txtFldAmountType.Caption = "deductible" Then
                txtFldAmountType.Caption = "payable"
            End If
            Me.RecalculateSum()
        End If


    End Sub

    ''' <summary>
    ''' Shows "deductible" and "payable" in a picker below the button. A choice raises the picker's
    ''' Dirty, which marks the form dirty and reapplies the sign in RecalculateSum. Each click
    ''' creates a new picker and attaches a new handler.
    ''' </summary>
    Private Sub txtFldAmountType_click(button As CAFgen_Button) Handles txtFldAmountType.ButtonClicked
        Dim aList As New ListBox
        aList.Items.Add("deductible")
        aList.Items.Add("payable")
        Dim objPick As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, aList, True)

        objPick.AutoSizeHeight(10)
        objPick.ShowPickList(Me.pnlMain, objPick, button, ucPickerList.ButtonAnchor.BottomLeft)

        AddHandler objPick.Dirty, AddressOf ItemChanged
    End Sub

    Private Sub ItemChanged()
        MakeDirty()
        RecalculateSum()
    End Sub
    ''' <summary>
    ''' Returns the form as it would be saved without writing to the live objects. The contract and
    ''' form are copied through their XML into new documents, and a temporary clsCAFgenData is built
    ''' on the copies without a project store. SaveForm then runs while m_clsData points at that
    ''' copy. Finally restores the live data even if the save throws.
    ''' </summary>
    <CLSCompliant(False)>
    Function GetDirtyForm() As CaltaDor.InterimCertificateType
        Dim actual As New System.Xml.XmlDocument
        Dim dirty As New System.Xml.XmlDocument
        Dim contractXml As String = CType(Me.m_clsData.Contract.getDOMNode(), System.Xml.XmlElement).OuterXml
        actual.LoadXml(contractXml)
        Dim objContract As New CaltaDor.ContractType(actual)

        Dim formXml As String = CType(Me.m_clsData.Form.GetDOMNode(), System.Xml.XmlElement).OuterXml
        dirty.LoadXml(formXml)
        Dim objForm As New CaltaDor.InterimCertificateType(dirty)

        Dim clsCAFgenData As New clsCAFgenData(objContract, Nothing, False)

        clsCAFgenData.Form = objForm


        Dim clsCAFgenDataOnInterface = Me.m_clsData
        Me.m_clsData = clsCAFgenData

        Try
            SaveForm()
        Finally
            Me.m_clsData = clsCAFgenDataOnInterface
        End Try

        Return objForm
    End Function
    ''' <summary>
    ''' Marks the form dirty on any typing. Release, gross valuation and payable are also handled by
    ''' AnyEditableControls_TextChanged, so edits to those fields raise Dirty twice.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(sender As Object, e As EventArgs) Handles txtFldGrossValuation.TextChanged, txtFldRetentionPercentage.TextChanged, txtFldReleaseAmount.TextChanged,
                                                                                         txtFldAmountPayable.TextChanged, txtFldSubTotal.TextChanged

        MakeDirty()
    End Sub

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()

    End Sub
    ''' <summary>
    ''' Compares the new issue date with practical completion and warns about full or half
    ''' retention. It then stores the date and reloads the retention percentage and retention amount
    ''' from the data before recalculating, so the totals follow the new date. ParseExact expects
    ''' the header text in "dd MMMM yyyy" form.
    ''' </summary>
    Private Sub UcPaymentHeader1_IssueDateChanged() Handles UcPaymentHeader1.IssueDateChanged
        Dim strCompletionIssueDate As String = m_clsData.PracticalCompletionIssuedDate
        'Practical completion issue date has to be valid in order to calculate amount payable
        'Issue date here is a string not a datetime
        Dim currentIssueDate As Date = Date.ParseExact(UcPaymentHeader1.IssueDate, _
                                        "dd MMMM yyyy", _
                                        System.Globalization.CultureInfo.InvariantCulture)
        If Not String.IsNullOrEmpty(strCompletionIssueDate) Then
            'Get the practical completion issue date of this contract
            Dim practicalCompletionDate As Date = Date.Parse(strCompletionIssueDate)

            'A negative day difference means 100% retention
            If DateDiff(DateInterval.Day, practicalCompletionDate, currentIssueDate) < 0 Then
                MsgBox(modPublicMethods.WARNING_IC_FULL_RETENTION)
            ElseIf DateDiff(DateInterval.Day, practicalCompletionDate, currentIssueDate) >= 0 Then
                MsgBox(modPublicMethods.WARNING_IC_HALF_RETENTION)
            End If

        End If
        m_clsData.UpdateDateOfIssue(UcPaymentHeader1.IssueDate)
        txtFldRetentionPercentage.Text = m_clsData.RetentionPercentage()
        txtFldGrossAfterDeduct.Caption = FormatValue(m_clsData.GetAmountPayable)
        RecalculateSum()
    End Sub
    ''' <summary>
    ''' This form does not open the reimbursement editor itself; it raises ShowReimburseForm for the
    ''' host to handle.
    ''' </summary>
    Private Sub UcPaymentBodyTop1_OpenReimburseForm(ByVal button As CAFgen_Button) Handles UcPaymentBodyTop1.OpenReimburseForm
        RaiseEvent ShowReimburseForm()
    End Sub
    Private Sub AnyEditableControls_TextChanged(sender As Object, e As EventArgs) Handles txtFldReleaseAmount.TextChanged, txtFldGrossValuation.TextChanged, txtFldAmountPayable.TextChanged
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Shows a reimbursement total supplied from outside and recalculates, so subtotal 2 and the
    ''' net amount include it.
    ''' </summary>
    Public Sub SetReimbursementValues(totalReimburse As Decimal)
        Me.UcPaymentBodyTop1.Reimbursement = FormatValue(totalReimburse)

        Call RecalculateSum()
    End Sub

    Private Sub txtFldGrossAfterDeduct_ButtonClicked(sender As CAFgen_Button) Handles txtFldGrossAfterDeduct.ButtonClicked

        ShowRetentionOptionsForm()

    End Sub
    ''' <summary>
    ''' Opens the retention options dialog modally with the manual flag, current retention, gross
    ''' valuation and percentage. The callback is attached only for the dialog's lifetime, and the
    ''' dialog is disposed once it closes.
    ''' </summary>
    Private Sub ShowRetentionOptionsForm()
        Dim objForm As frmEditorRetentionOptions
        Dim blnISreadonly As Boolean = m_clsData.IsFormIssued

        objForm = New frmEditorRetentionOptions(m_objContract, blnISreadonly, m_blnIsRetentionManual,
                                                CDec(txtFldGrossAfterDeduct.Caption), CDec(txtFldGrossValuation.Text),
                                                CSng(CDec(txtFldRetentionPercentage.Text)))

        AddHandler objForm.SetRetentionAmount, AddressOf SetRetentionAmount

        objForm.LoadTheme(IsReadOnly, Nothing)
        objForm.ShowDialog()
        RemoveHandler objForm.SetRetentionAmount, AddressOf SetRetentionAmount
        objForm.Dispose()

    End Sub
    ''' <summary>
    ''' Callback from the retention dialog. The flag decides whether RecalculateSum keeps this
    ''' amount as manual or replaces it with gross times percentage.
    ''' </summary>
    Private Sub SetRetentionAmount(isManual As Boolean, retentionAmount As Decimal)

        m_blnIsRetentionManual = isManual
        txtFldGrossAfterDeduct.Caption = FormatValue(retentionAmount)
        RecalculateSum()

    End Sub
    ''' <summary>
    ''' Puts the contract's currency on the five middle labels and on the payment body and footer
    ''' controls.
    ''' </summary>
    Private Sub SetCurrency()

        lblPoundMiddle1.Text = m_clsData.GetCurrency
        lblPoundMiddle2.Text = m_clsData.GetCurrency
        lblPoundMiddle3.Text = m_clsData.GetCurrency
        lblPoundMiddle4.Text = m_clsData.GetCurrency
        lblPoundMiddle5.Text = m_clsData.GetCurrency

        Me.UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency

        Me.lblPoundMiddle1.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle2.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle3.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle4.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle5.Text = m_clsData.GetCurrency

        Me.UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency

        UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency()
    End Sub

    ''' <summary>
    ''' Refreshes the issuer, employer and contractor names and addresses from the data. Works
    ''' details stay as loaded.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)

        End With
    End Sub

    ''' <summary>
    ''' Setting the WithEvents field to Nothing also detaches the CompanyDetailsChanged handler.
    ''' </summary>
    Private Sub frmEditorInterimIFC_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Issued forms are skipped, so their on-screen company details stay as they were loaded.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(strCompanyID As String, company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If Not IsReadOnly Then UpdateCompaniesOnInterface()
    End Sub

    Private Sub UcPaymentBodyTop1_ValueChanged() Handles UcPaymentBodyTop1.ValueChanged
        RecalculateSum() 'recalculate sum and make dirty also in case something changed
        MakeDirty()
    End Sub
End Class
