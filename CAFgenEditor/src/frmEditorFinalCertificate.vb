' Edits a final certificate or final statement for one contract. The constructor wraps the form
' and contract in a clsCAFgenData helper, applies the theme, then runs SetData, which fills the
' header and wording from the form type and version string and derives the previously certified
' amount. RecalculateSum turns the two amount fields into a payable difference and decides whether
' it is due to the contractor or the employer. Edits raise Dirty. SaveForm writes the fields back
' to the helper, and PrepareToIssue validates, asks for confirmation and issues. GetDirtyForm runs
' SaveForm against an XML copy so the caller gets an updated form without changing the stored one.
Option Compare Text
Imports CAFgenConsts

Public Class frmEditorFinalCertificate
    ''' <summary>
    ''' Declared WithEvents so CompanyDetailsChanged from the project store reaches this form. It is
    ''' cleared on Disposed to detach that handler.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore
#Region " Component Designer generated code "
    <CLSCompliant(False)>
    Public Sub New(ByVal form As CaltaDor.FinalCertificateType, ByVal formType As CAFgenConsts.modPublicValues.FormType,
                   ByVal contract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette,
                   ByVal ps As CAFProjectStore.ProjectStore)
        ' The order below matters: m_clsData must exist before LoadTheme, because LoadTheme reads
        ' IsFormIssued and the currency from it.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        m_enuFormType = formType
        m_objCP = objCP
        m_objContract = contract
        m_ProjectStore = ps
        ' The form object is attached to the helper before any theme or data call, because those
        ' read issue state and values from it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        LoadTheme(m_objCP)
        ' SetData runs after LoadTheme, so its per-version settings override the theme. For unissued
        ' 2011 certificates it makes the previously certified amount editable.
        SetData()
    End Sub

#End Region

    ''' <summary>
    ''' Holds the form and contract being edited. GetDirtyForm swaps it for a temporary copy while
    ''' saving, then restores it.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As SynoNia.ColourPalette
    Private m_objContract As CaltaDor.ContractType
    ''' <summary>
    ''' Set in SetData from the contract's VAT setting. RecalculateSum only fills the VAT footer
    ''' when it is True.
    ''' </summary>
    Private m_isVATApplied As Boolean = False

    ''' <summary>
    ''' Raised for edits to the three editable text boxes and for header changes. The constructor
    ''' fills the text boxes before any caller can subscribe, so the initial load raises no visible
    ''' Dirty.
    ''' </summary>
    Public Event Dirty()
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    Public ReadOnly Property Title() As String
        Get
            ' The instruction number, a dot and a space, then the form description, so instruction
            ' 3 gives "3. " followed by the description.
            Return m_clsData.InstructionNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Once the form has been issued the editor is read-only. This also stops company
            ' changes from being pushed into the header.
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

    ''' <summary>
    ''' Switches the amount fields between editable and fixed presentation according to issue state,
    ''' then passes the issue state and palette to the three child controls. When no palette is
    ''' given, a new default one is created and kept for later calls.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette
        m_objCP = objCP
        ' A fixed mid-grey (128,128,128) form background, independent of the palette.
        Me.BackColor = Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte))

        SetCurrency()

        ' Read once so the amount fields and all three child controls use the same issue state for
        ' this pass.
        Dim blnIsIssued As Boolean = m_clsData.IsFormIssued

        If Not blnIsIssued Then
            With txtFldContractSumAdjusted
                .ReadOnly = False
                .BorderStyle = BorderStyle.FixedSingle
                .BackColor = Color.White
            End With
            ' In this method the previously certified amount is editable only for the four final
            ' statement types. For those types it is the total already paid rather than a derived
            ' certificate figure.
            If m_enuFormType = modPublicValues.FormType.FinalStatementDB05 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementDB11 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementContractorDB05 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementContractorDB11 Then
                With txtFldAmountPreviouslyCertified
                    .ReadOnly = False
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.White
                End With
            End If
            ' When the form is not yet issued the computed difference stays read-only but is
            ' tinted with the palette's blue background. Issued forms show it white like the other
            ' fields.
            txtFldAmountDifference.BackColor = m_objCP.BlueBackground
        Else
            With txtFldContractSumAdjusted
                .ReadOnly = True
                .BorderStyle = BorderStyle.None
                .BackColor = Color.White
            End With
            With txtFldAmountPreviouslyCertified
                .ReadOnly = True
                .BorderStyle = BorderStyle.None
                .BackColor = Color.White
            End With
            txtFldAmountDifference.BackColor = Color.White
            ' The accompanying document text box is locked only on issue. Before issue it keeps
            ' its designer settings.
            With txtAssociatedDoc
                .ReadOnly = True
                .BorderStyle = BorderStyle.None
                .BackColor = Color.White
            End With
        End If
        Me.UcFinalCertificateBody1.LoadTheme(blnIsIssued, m_objCP)
        Me.UcPaymentFooter1.LoadTheme(blnIsIssued, m_objCP)
        Me.UcPaymentHeader1.LoadTheme(blnIsIssued, m_objCP)
        ' A final certificate has no valuation date, so the header's valuation picker is hidden
        ' whatever the issue state.
        Me.UcPaymentHeader1.dpValuationDate.Visible = False
    End Sub

    ''' <summary>
    ''' Recalculates only when the entered text passes validation. Otherwise the previous difference
    ''' and amount in words stay on screen.
    ''' </summary>
    Private Sub txtFldContractSumAdjusted_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldContractSumAdjusted.LostFocus
        If modPublicMethods.ValidateValue(txtFldContractSumAdjusted) Then
            RecalculateSum()
        End If
    End Sub

    ''' <summary>
    ''' The last accepted previously certified amount. It is set in SetData and passed to
    ''' ValidateValueWithDefault as the fallback when new input is rejected.
    ''' </summary>
    Private m_AmountPreviouslyCertified As Decimal
    Private Sub txtFldAmountPreviouslyCertified_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldAmountPreviouslyCertified.LostFocus
        If modPublicMethods.ValidateValueWithDefault(txtFldAmountPreviouslyCertified, m_AmountPreviouslyCertified) Then
            ' The accepted text is formatted and converted back, so the stored decimal matches the
            ' figure the form displays.
            m_AmountPreviouslyCertified = CDec(modPublicValues.FormatValue(CDec(txtFldAmountPreviouslyCertified.Text)))
            Me.RecalculateSum()
        End If
    End Sub

    ''' <summary>
    ''' Also fires when SetData or the designer write these boxes programmatically, not only on user
    ''' typing.
    ''' </summary>
    Private Sub AnyEditibleControl_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles txtFldAmountPreviouslyCertified.TextChanged, txtFldContractSumAdjusted.TextChanged, txtAssociatedDoc.TextChanged
        MakeDirty()
    End Sub

    Private Sub SetCurrency()
        ' Every currency label and both footer currency values take the same symbol from the
        ' helper. This runs from LoadTheme and again at the end of SetData.
        Me.lblPoundMiddle1.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle2.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle3.Text = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency
        Me.lblPoundMiddle1.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle2.Text = m_clsData.GetCurrency
        Me.lblPoundMiddle3.Text = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency
    End Sub

    ''' <summary>
    ''' Builds the header and body for the form type and version string. The shared header fields
    ''' come first, then three type-specific blocks, then the two amounts, the VAT panel and a first
    ''' recalculation. The later blocks can overwrite what earlier ones set.
    ''' </summary>
    Private Sub SetData()
        ' The version string drives the layout. "2011" switches the header to a due date picker
        ' plus final payment text, while "2009" only changes the certificate wording for some
        ' types.
        Dim strFormVersion As String = m_clsData.FormVersion
        Dim accompanyingDocument As Boolean = False
        With Me.UcPaymentHeader1
            .HeadingTop = ""
            .Heading = "Final Certificate"
            .HeadingBottom = ""
            .IssuerName = Me.m_clsData(False)
            .IssuerAdd = Me.m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = Me.m_clsData.EmployerName
            .EmployerAdd = Me.m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            .ContractorName = Me.m_clsData.ContractorName
            .ContractorAdd = Me.m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
            .WorksName = Me.m_clsData.WorksName
            .WorksAdd = Me.m_clsData.GetFormAddress(modPublicValues.AddressType.Works, False)
            .ContractDate = Me.m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .SerialNo = Me.m_clsData.SerialNo
            .JobReference = Me.m_clsData.ContractReference
            .InstructionNo = Me.m_clsData.InstructionNo
            .IssueDate = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            ' Versions other than "2011" show the final date of payment here. The "2011" branches
            ' below set FinalDate from the due date instead, and only for the form types they
            ' cover.
            If Not strFormVersion = "2011" Then .FinalDate = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
            .lblInstructionNo.Visible = False
            .lblCertificateNumberLabel.Visible = False
        End With

        ' Four certificate form types get clause-based wording by default. It is replaced with
        ' "under the terms of" wording where the version checks below apply.
        If m_enuFormType = modPublicValues.FormType.FinalCertSBC05 OrElse
            m_enuFormType = modPublicValues.FormType.FinalCertSBCSCOT05 OrElse
            m_enuFormType = modPublicValues.FormType.FinalCertSBC11 OrElse
            m_enuFormType = modPublicValues.FormType.FinalCertSBCSCOT11 Then
            Me.txtCertificate.Text = "This Final Certificate is issued under clause 4.15.1 of the above-mentioned Contract."
            Me.txtDifference.Text = "Sum of amounts already stated as due in Interim Certificates plus amount of any advance payment"
            With Me.UcPaymentHeader1
                .Heading = "Final Certificate"
                ' Under "2009" only the two 05 types change wording. The two 11 types keep the
                ' clause 4.15.1 text set above.
                If strFormVersion = "2009" Then
                    If m_enuFormType = modPublicValues.FormType.FinalCertSBC05 OrElse
                        m_enuFormType = modPublicValues.FormType.FinalCertSBCSCOT05 Then
                        .HeadingBottom = ""
                        Me.txtCertificate.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
                    End If
                ElseIf strFormVersion = "2011" Then
                    .HeadingBottom = ""
                    Me.txtCertificate.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
                    .txtFinalDate.Text = ":Due date"
                    .dpFinalDate.Visible = True
                    .FinalDate = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                    ' RawString keeps the helper's final payment text unformatted for the label.
                    ' The due date goes to the picker as a short date.
                    .lblFinalPayment2011.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
                    .txtFinalDate.Visible = True
                    .lblFinalPayment2011.Visible = True
                    .is2011Revision = True
                    .IsMW = False
                    .txtFinalDate.Visible = True
                    .txtValuationDate.Visible = False
                    .dpValuationDate.Visible = False
                    .dpFinalDate.Visible = True
                    .dpIssueDate.Visible = True
                    .IssueDate = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                    .lblFinalPayment2011.Visible = True
                    ' Unissued 2011 certificates let the user override the previously certified amount.
                    If Not m_clsData.IsFormIssued Then
                        Me.txtFldAmountPreviouslyCertified.ReadOnly = False
                        Me.txtFldAmountPreviouslyCertified.BorderStyle = BorderStyle.FixedSingle
                    End If
                    Me.txtCertificate.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
                    Me.txtContractSum.Text = "Contract Sum adjusted in accordance with the contract" & vbCrLf &
                                    "(calculation attached) ........................................................................................................"
                    Me.txtDifference.Text = "Sum of amounts already stated as due in Interim Certificates" & vbCrLf &
                                            "plus amount of any advance payment and payments in respect of" & vbCrLf &
                                            "any Interim Payment Notices ...................................................."
                End If
            End With
        End If

        ' Two of these four types also appear in the previous list, so both blocks run for them
        ' and this one's settings win where they overlap. This block also shows the body's Label6.
        If m_enuFormType = modPublicValues.FormType.FinalCertSBC05 Or
            m_enuFormType = modPublicValues.FormType.FinalCertSBC11 Or
            m_enuFormType = modPublicValues.FormType.FinalCertJCT80 Or
            m_enuFormType = modPublicValues.FormType.FinalCertJCT Then
            Me.UcFinalCertificateBody1.Label6.Visible = True
            With Me.UcPaymentHeader1
                .Heading = "Final Certificate"
                If strFormVersion = "2011" Then
                    .HeadingBottom = ""
                    .FinalDate = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                    Me.txtCertificate.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
                    .txtFinalDate.Text = ":Due date"
                    .txtValuationDate.Visible = False
                    .dpValuationDate.Visible = False
                    .lblFinalPayment2011.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
                    ' Called directly rather than through the event, so the form's Label6 shows
                    ' the final payment text as soon as the form loads.
                    Me.UcPaymentHeader1_PaymentPeriodDirty(.lblFinalPayment2011.Text)
                    .txtFinalDate.Visible = True
                    .lblFinalPayment2011.Visible = True
                    .is2011Revision = True
                    .IsMW = False
                    .dpFinalDate.Visible = True
                    .dpIssueDate.Visible = True
                    .lblFinalPayment2011.Visible = True
                    Me.txtCertificate.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
                    Me.txtContractSum.Text = "Contract Sum adjusted in accordance with the contract" & vbCrLf &
                                    "(calculation attached) ........................................................................................................"
                    Me.txtDifference.Text = "Sum of amounts already stated as due in Interim Certificates" & vbCrLf &
                                            "plus amount of any advance payment and payments in respect of" & vbCrLf &
                                            "any Interim Payment Notices ...................................................."
                End If
            End With
        End If

        'When for Final Statement Use
        If m_enuFormType = modPublicValues.FormType.FinalStatementDB05 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementDB11 Then
            ' Final statements are submitted rather than certified. The header is relabelled to
            ' statement number and submission date, and the body's certification label is hidden.
            Me.txtCertificate.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
            With Me.UcPaymentHeader1
                .HeadingTop = ""
                .Heading = "Final Statement"
                If strFormVersion = "2009" Then
                    Me.txtFldAmountPreviouslyCertified.Visible = True
                ElseIf strFormVersion = "2011" Then
                    .FinalDate = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                    .txtFinalDate.Text = ":Due date"
                    .txtValuationDate.Visible = False
                    .dpValuationDate.Visible = False
                    .dpFinalDate.Visible = True
                    .lblFinalPayment2011.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
                    Me.UcPaymentHeader1_PaymentPeriodDirty(.lblFinalPayment2011.Text)
                    .txtFinalDate.Visible = True
                    .IsMW = False
                    .lblFinalPayment2011.Visible = True
                    .is2011Revision = True
                    .dpFinalDate.Visible = True
                    .dpIssueDate.Visible = True
                    .IssueDate = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                    .lblFinalPayment2011.Visible = True
                End If
                .lblCertificateNumberLabel.Text = ":Statement number"
                .lblIssueDateLabel.Text = ":Date of submission"
                .lblSerialNo.Visible = True
                .lblSerialNumLabel.Visible = True
                .lblInstructionNo.Visible = False
                .lblCertificateNumberLabel.Visible = False
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblEmployerLabel.Text = "From Employer"
                .lblContractorLabel.Text = "To Contractor"
            End With

            Me.UcFinalCertificateBody1.lblCertification.Visible = False

            Me.txtContractSum.Text = "Contract sum as adjusted as necessary......................................."
            Me.txtDifference.Text = "Less sum of the amounts already paid........................................"
            Me.txtBalance.Text = "Balance due................................................................................."
            ' Final statements replace the VAT payment footer with a second panel that is brought
            ' to the front. The accompanying-document flag makes pnlBottom visible even without
            ' VAT.
            Me.pnlPaymentFooter2.Visible = True
            Me.pnlPaymentFooter2.BringToFront()
            Me.UcPaymentFooter1.Visible = False
            accompanyingDocument = True
            ' The accompanying document text is loaded from stored data. SaveForm writes it back.
            Me.txtAssociatedDoc.Text = m_clsData.GetAccompanyingDocument()
        ElseIf m_enuFormType = modPublicValues.FormType.FinalStatementContractorDB05 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementContractorDB11 Then
            Me.txtCertificate.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
            With Me.UcPaymentHeader1
                .HeadingTop = ""
                .Heading = "Final Statement"
                If strFormVersion = "2009" Then
                ElseIf strFormVersion = "2011" Then
                    .FinalDate = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                    .txtFinalDate.Text = ":Due date"
                    .txtValuationDate.Visible = False
                    .dpValuationDate.Visible = False
                    .dpFinalDate.Visible = True
                    .lblFinalPayment2011.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
                    Me.UcPaymentHeader1_PaymentPeriodDirty(.lblFinalPayment2011.Text)
                    .txtFinalDate.Visible = True
                    .lblFinalPayment2011.Visible = True
                    .is2011Revision = True
                    .IsMW = False
                    .dpFinalDate.Visible = True
                    .dpIssueDate.Visible = True
                    .IssueDate = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                    .lblFinalPayment2011.Visible = True
                End If
                .lblIssuerLabel.Text = "Employer's Agent"
                ' This branch reverses the direction of the other final statement branch: here it
                ' goes from the contractor to the employer.
                .lblEmployerLabel.Text = "To Employer"
                .lblContractorLabel.Text = "From Contractor"
                .lblCertificateNumberLabel.Text = ":Statement number"
                .lblIssueDateLabel.Text = ":Date of submission"
                .lblSerialNumLabel.Visible = True
                .lblSerialNo.Visible = True
            End With
            Me.txtContractSum.Text = "Contract sum as adjusted as necessary............................................"
            Me.txtDifference.Text = "Less sum of the amounts already paid........................................"
            Me.txtBalance.Text = "Balance due................................................................................."
            Me.UcFinalCertificateBody1.lblCertification.Visible = False
            Me.pnlPaymentFooter2.Visible = True
            Me.UcPaymentFooter1.Visible = False
            Me.pnlPaymentFooter2.BringToFront()
            accompanyingDocument = True
            Me.txtAssociatedDoc.Text = m_clsData.GetAccompanyingDocument()
        End If

        ' The adjusted contract sum starts from the stored final contract sum and is shown in the
        ' formatted form that RecalculateSum and SaveForm later parse with CDec.
        Dim ctrctSumAdjusted As Decimal = m_clsData.FinalContractSum
        Me.txtFldContractSumAdjusted.Text = modPublicValues.FormatValue(ctrctSumAdjusted)

        Dim AmntPrevCertified As Decimal
        If (m_enuFormType = modPublicValues.FormType.FinalStatementDB05 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementDB11 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementContractorDB05 OrElse m_enuFormType = modPublicValues.FormType.FinalStatementContractorDB11) Then
            ' For final statements the figure is the total certified in the job, with no advance
            ' payment adjustment.
            AmntPrevCertified = m_clsData.GetTotalCertifiedAmountInJob
        Else
            If strFormVersion = "2011" Then
                Dim strPrevCertAmount As String = m_clsData.GetPrevCertAmount
                Dim prevCertAmount As Decimal
                ' The figure is derived from the last payment data while the form is unissued, or
                ' when nothing was stored. An issued form with a stored figure shows exactly that
                ' figure.
                If (Not m_clsData.IsFormIssued) OrElse String.IsNullOrEmpty(strPrevCertAmount) Then
                    ' The derived amount is the last gross deduction after reimbursement plus the
                    ' last reimbursement amount.
                    Dim prevReimbursementAmount As Decimal = m_clsData.LastReimbursementAmount
                    Dim prevGrossDeduction As Decimal = m_clsData.LastGrossDeductionAfterReimbursement
                    Dim prevAdvPayment As Decimal = m_clsData.AdvancePayment
                    If prevAdvPayment < 0 Then
                        prevCertAmount = prevGrossDeduction + prevReimbursementAmount
                    Else
                        prevCertAmount = prevGrossDeduction + prevReimbursementAmount
                    End If
                Else
                    ' CDec raises InvalidCastException if the stored text is not a valid number.
                    prevCertAmount = CDec(strPrevCertAmount)
                End If
                AmntPrevCertified = prevCertAmount
            Else
                Dim advPayment As Decimal = m_clsData.AdvancePayment
                ' The test is true for a zero or positive advance. Both branches add the advance's
                ' magnitude: a total of 50,000 with an advance of -2,000 gives 50,000 - (-2,000) =
                ' 52,000, and with +2,000 it also gives 52,000.
                If advPayment = System.Math.Abs(advPayment) Then
                    AmntPrevCertified = m_clsData.GetTotalCertifiedAmountInJob + m_clsData.AdvancePayment
                Else
                    AmntPrevCertified = m_clsData.GetTotalCertifiedAmountInJob - m_clsData.AdvancePayment
                End If
            End If
        End If

        ' Keeps the validation fallback in step with the value shown on load.
        m_AmountPreviouslyCertified = AmntPrevCertified
        Me.txtFldAmountPreviouslyCertified.Text = modPublicValues.FormatValue(m_AmountPreviouslyCertified)

        'show VAT stuff?
        m_isVATApplied = m_clsData.IsVATApplied(False)
        ' The bottom panel is shown when VAT applies or when a final statement needs its
        ' accompanying document field.
        pnlBottom.Visible = m_isVATApplied Or accompanyingDocument
        SetCurrency()

        ' Run once so the difference, direction and amount in words are filled before the user
        ' edits anything.
        Me.RecalculateSum()
    End Sub

    Public Function SaveForm() As Boolean
        ' Moving focus away fires LostFocus on any amount box being edited, so its validation and
        ' recalculation happen before the values are read below.
        txtCertificate.Focus()
        Dim issueDate As String = ""
        ' A date picker whose CustomFormat is a single space is treated as blank, and an empty
        ' string is saved for it. ValidateForm uses the same test.
        If Not Me.UcPaymentHeader1.dpIssueDate.CustomFormat = " " Then issueDate = Me.UcPaymentHeader1.dpIssueDate.Value.ToString
        Dim dpFinalDate As String = ""
        If Not Me.UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then dpFinalDate = Me.UcPaymentHeader1.dpFinalDate.Value.ToString
        ' Both amounts are parsed with CDec, so they must hold numeric text by this point. The
        ' final payment label text is saved as displayed.
        m_clsData.SaveFinalCertificate(CDec(Me.txtFldContractSumAdjusted.Text), CDec(Me.txtFldAmountPreviouslyCertified.Text), txtAssociatedDoc.Text, dpFinalDate, issueDate, Me.UcPaymentHeader1.lblFinalPayment2011.Text)
        Return True
    End Function

    ''' <summary>
    ''' Computes the signed difference between the two amount fields and shows its magnitude. The
    ''' sign chooses the payee. For example, 100,000 against 80,000 gives 20,000 to the contractor,
    ''' and against 120,000 gives -20,000, shown as 20,000, to the employer.
    ''' </summary>
    Private Sub RecalculateSum()
        Dim ContractSumAdjusted As Decimal = CDec(Me.txtFldContractSumAdjusted.Text)
        Dim AmountPreviouslyCertified As Decimal = CDec(Me.txtFldAmountPreviouslyCertified.Text)
        Dim Difference As Decimal
        ' A negative previously certified figure is added instead of subtracted, so 100,000 with
        ' -5,000 gives 95,000. Its magnitude is always taken away.
        If AmountPreviouslyCertified >= 0 Then
            Difference = ContractSumAdjusted - AmountPreviouslyCertified
        Else
            Difference = ContractSumAdjusted + AmountPreviouslyCertified
        End If
        Me.txtFldAmountDifference.Text = modPublicValues.FormatValue(System.Math.Abs(Difference))
        ' The amount in words is given the signed difference, not the displayed magnitude.
        Me.UcFinalCertificateBody1.AmountInWords = m_clsData.GetAmountInWords(Difference, True)
        ' A zero difference counts as payable to the contractor.
        If Difference >= 0 Then
            UcFinalCertificateBody1.ToContractor()
        Else
            UcFinalCertificateBody1.ToEmployer()
        End If
        If m_isVATApplied Then
            With Me.UcPaymentFooter1
                .VAT = m_clsData.VATRate
                ' VAT and the gross total are worked out from the signed difference but displayed
                ' as magnitudes, matching the difference field.
                .VATAmount = modPublicValues.FormatValue(System.Math.Abs(m_clsData.GetVATAmount(Difference)))
                .VATPlusNetAmount = modPublicValues.FormatValue(System.Math.Abs(Me.m_clsData.GetVATPlusNetAmount(Difference)))
                .CurrencyValue1 = m_clsData.GetCurrency
                .CurrencyValue2 = m_clsData.GetCurrency
            End With
        End If
    End Sub

    ''' <summary>
    ''' Records a reason, issues the form through the helper, saves the current field values, and
    ''' re-themes it as issued. The serial number is read after the issue call so the header shows
    ''' the one the issue produced.
    ''' </summary>
    Private Sub IssueForm()
        Dim ReasonMsg As String = ShowIssueReasonInputBox(m_objCP)
        m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), Me.m_ProjectStore, ReasonMsg, Me.UcPaymentHeader1.IssueDate)
        Dim strFnlCertSerialNo As String = m_clsData.SerialNo
        SaveForm()
        ' Re-theming after the save switches the amount fields and child controls to the read-only
        ' presentation.
        LoadTheme(m_objCP)
        With Me.UcPaymentHeader1
            .SerialNo = strFnlCertSerialNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            ' The header date follows the same version rule as SetData, but here the due date is
            ' shown in long form.
            If Not m_clsData.FormVersion = "2011" Then
                .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
            Else
                .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when validation passes and the user answers Yes, in which case the form
    ''' has been issued. strIssueDate receives the header issue date once validation passes, even if
    ''' the user then declines.
    ''' </summary>
    Public Function PrepareToIssue(Optional ByRef strIssueDate As String = "") As Boolean
        Dim WarningMsg As String = ""
        Dim StrErrorMessage As String = String.Empty
        PrepareToIssue = False

        'Validations must be carried out before issuing.
        If ValidateForm(StrErrorMessage) Then
            Dim blnIssuedFormExists As Boolean

            'is this the first issued form in the contract?
            blnIssuedFormExists = m_clsData.IsIssuedFormsExistInContract
            strIssueDate = Me.UcPaymentHeader1.IssueDate

            If Not blnIssuedFormExists Then
                WarningMsg = modPublicMethods.WARNING_FIRST_ISSUED_FORM
            End If
            Dim MsgBoxResult As DialogResult = MessageBox.Show(modPublicMethods.WARNING_ISSUE & WarningMsg & vbCrLf &
                                                               "Do you want to continue?",
                                                               CAFgenConsts.modPublicValues.ProductName,
                                                               MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation,
                                                               MessageBoxDefaultButton.Button1)
            ' Answering No leaves the False set at the start as the result.
            If MsgBoxResult = DialogResult.Yes Then
                IssueForm()
                Return True
            End If
        Else
            MessageBox.Show(StrErrorMessage, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Custom validation for Final Certificate form
    ''' </summary>
    ''' <param name="strMessage"></param>
    ''' <returns>True if form is valid, False otherwise</returns>
    Public Function ValidateForm(ByRef strMessage As String) As Boolean

        ' Starts valid and is only cleared by a failed check, so strMessage is untouched when the
        ' form is valid.
        ValidateForm = True

        ' Only the "2011" version requires a due date. A blank picker (single-space CustomFormat)
        ' blocks issuing.
        If m_clsData.FormVersion = "2011" AndAlso Me.UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
            ValidateForm = False
            strMessage = String.Format("You must select a Due Date to issue this form.{0}To correct this, choose a Due Date and try again.",
                Environment.NewLine)
        End If
    End Function

    <CLSCompliant(False)>
    Public Function GetDirtyForm() As CaltaDor.FinalCertificateType
        '-----------------------------------------------------------------------------------
        'CONS 3369 Set the m_clsData.Contract property without calling clsCAFGenData.Contract property setter. 
        'This has a performace impact when the user saves the project and clones the contract class to distribute to forms.
        Dim clsStoredData As clsCAFgenData = m_clsData
        ' The contract and the form are each copied by reloading their outer XML, so the save
        ' below changes only the copies.
        Dim DOMContractString As String = CType(m_clsData.Contract.getDOMNode(), System.Xml.XmlElement).OuterXml
        Dim xmlDocContract As New System.Xml.XmlDocument
        xmlDocContract.LoadXml(DOMContractString)
        Dim contract As New CaltaDor.ContractType(xmlDocContract)

        Dim DOM As String = CType((CType(m_clsData.Form, Object)).GetDOMNode, System.Xml.XmlElement).OuterXml
        Dim xmlDocForm As New System.Xml.XmlDocument
        xmlDocForm.LoadXml(DOM)
        Dim UpdatedForm As New CaltaDor.FinalCertificateType(xmlDocForm)

        ' The temporary helper gets no project store. It is swapped into m_clsData only for the
        ' SaveForm call and then the stored helper is put back.
        Dim clsUpdatedData As New clsCAFgenData(contract, Nothing, False)
        clsUpdatedData.Form = UpdatedForm
        m_clsData = clsUpdatedData
        ' Issued forms are returned as stored, without writing the on-screen values into the copy.
        If Not m_clsData.IsFormIssued Then SaveForm()
        m_clsData = clsStoredData
        '-----------------------------------------------------------------------------------

        Return UpdatedForm
    End Function

    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor names and addresses in the header. Works
    ''' details, dates and numbers are left alone.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With Me.UcPaymentHeader1
            .IssuerName = Me.m_clsData(False)
            .IssuerAdd = Me.m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = Me.m_clsData.EmployerName
            .EmployerAdd = Me.m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            .ContractorName = Me.m_clsData.ContractorName
            .ContractorAdd = Me.m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
        End With
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Not Me.IsReadOnly Then Me.UpdateCompaniesOnInterface()
    End Sub

    ' Hosted on a tab the form gets no Closing, so the project store events are released when it
    ' is destroyed.
    Private Sub frmEditorFinalCertificate_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clearing a WithEvents field detaches its Handles subscriptions, so the store no longer
        ' calls into this disposed form.
        m_ProjectStore = Nothing
    End Sub

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()
    End Sub

    Private Sub UcPaymentHeader1_PaymentPeriodDirty(ByVal vStrPaymentPeriod As String) Handles UcPaymentHeader1.PaymentPeriodDirty
        ' Strips the fixed lead-in phrase so the label shows only the rest, for example "The final
        ' date for payment is X" becomes "X".
        Me.Label6.Text = vStrPaymentPeriod.Replace("The final date for payment is", "").Trim
    End Sub

End Class
