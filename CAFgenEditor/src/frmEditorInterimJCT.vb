' Edits a JCT interim or stage payment certificate in a Windows form and keeps its figures, dates
' and wording in step with a data wrapper over the certificate and its contract. The constructor
' builds that wrapper first, because theming and filling the controls both read the issued state
' and stored values from it. Edits raise Dirty, and value edits also run RecalculateSum, which
' derives the subtotals, net amount, amount in words and VAT. SaveForm reads the controls back
' into the wrapper. PrepareToIssue validates and asks for confirmation before IssueForm saves,
' issues, saves again and re-themes the form as read-only. GetDirtyForm briefly swaps in a copied
' wrapper so SaveForm writes into a detached copy.
Option Compare Text
Imports vb = Microsoft.VisualBasic
Imports CaltaDor.Utils

Imports System.XML
Imports CAFProjectStore.ProjectStore
Imports System.ComponentModel
Imports CaltaDor
Imports CAFgenConsts
Imports SynoNia
Imports CAFProjectStore


Public Class frmEditorInterimJCT
    '############# EVENTS
    Public Event Dirty()
    ''' <summary>
    ''' Raised when the retention field's button is clicked. SetRetentionValues is the entry point
    ''' that takes the resulting totals.
    ''' </summary>
    Public Event ShowRetentionForm()
    ''' <summary>
    ''' Raised from the body's reimbursement button. SetReimbursementValues is the entry point that
    ''' takes the resulting total.
    ''' </summary>
    Public Event ShowReimburseForm()
    ''' <summary>
    ''' Raised by RecalculateSum after it collapses the bottom panel. It carries the main panel's
    ''' new height.
    ''' </summary>
    Public Event pnlMainHeightChange(ByVal height As Integer)

    '############# VARIABLES
    Private m_objContract As ContractType
    ''' <summary>
    ''' Every read and write goes through this wrapper. GetDirtyForm replaces it for the length of
    ''' one SaveForm call, and Closing sets it to Nothing.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' The form type decides the heading, labels, visible rows and footer layout chosen in SetData
    ''' and PrepareToIssue.
    ''' </summary>
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As ColourPalette
    ''' <summary>
    ''' Set once in SetData just before the first RecalculateSum. It selects the VAT footer branch
    ''' on every later recalculation.
    ''' </summary>
    Private m_blnHasVAT As Boolean
    ''' <summary>
    ''' Only the InterimDB05 branch of SetData sets this. It keeps the bottom panel visible when no
    ''' VAT applies.
    ''' </summary>
    Private m_blnShowAssociatedDoc As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that company detail changes in the store can refresh the header.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    '################### CONSTRUCTOR
    <CLSCompliantAttribute(False)>
    Public Sub New(form As InterimCertificateType, formType As modPublicValues.FormType, contract As ContractType, objCP As ColourPalette, ps As ProjectStore)

        ' The order below matters: the wrapper must exist before LoadTheme and SetData, because
        ' both read IsFormIssued and form values from it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType
        m_objContract = contract
        m_objCP = objCP
        m_ProjectStore = ps

        ' The live project store is passed with True. GetDirtyForm builds its own copy with
        ' Nothing and False instead.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        'Setup the theme of form
        LoadTheme(m_objCP)

        'set form data
        SetData()

        ' Currency labels are set last. RecalculateSum inside SetData already sets the footer
        ' currencies when VAT applies.
        SetCurrency()

    End Sub

    '################# PROPERTY
    Public ReadOnly Property Title() As String
        Get
            ' Joins the instruction number and form description, so instruction 3 with description
            ' "Interim" gives "3. Interim".
            Title = m_clsData.InstructionNo.ToString() & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' A certificate counts as read-only once it has been issued. The company-change
            ' handler uses this to leave issued headers as they were.
            IsReadOnly = m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Form = m_clsData.Form
        End Get
    End Property

    Public ReadOnly Property HasReimbursement() As Boolean
        Get
            HasReimbursement = m_clsData.HasAdvancePayment
        End Get
    End Property

    '################# METHODS
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        'Check if there is anything in m_objCP
        If objCP Is Nothing Then
            ' Falls back to a default palette, so a call with no argument still has colours to
            ' apply.
            objCP = New ColourPalette
        End If
        m_objCP = objCP

        'Set backcolour of boxes
        Me.BackColor = System.Drawing.Color.White

        ' Read once, and drives every control below as well as the header, body and footer
        ' controls.
        Dim blnIssued As Boolean = m_clsData.IsFormIssued

        If blnIssued = False Then

            ' While unissued, the editable value fields take the palette's blue background.
            txtFldGrossValuation.BackColor = m_objCP.BlueBackground
            txtFldSubTotal.BackColor = m_objCP.BlueBackground
        Else
            ' Once issued, the clause, amount, accompanying-document, stage and period inputs are
            ' locked and shown borderless on white.
            txtMyClauseNumber.Enabled = False
            UcPaymentBodyTop1.DisableGenAmount()
            txtFldGrossValuation.BackColor = System.Drawing.Color.White
            txtFldGrossValuation.BorderStyle = BorderStyle.None
            txtFldSubTotal.BackColor = System.Drawing.Color.White
            txtAssociatedDoc.ReadOnly = True
            txtAssociatedDoc.BorderStyle = BorderStyle.None
            txtStageReached.ReadOnly = True
            txtStageReached.BorderStyle = BorderStyle.None
            dtePeriodDate.Enabled = False
        End If

        txtFldRetention.Issued = blnIssued


        'load theme
        UcPaymentHeader1.LoadTheme(blnIssued, m_objCP)
        UcPaymentBodyTop1.LoadTheme(blnIssued, m_objCP)
        UcPaymentBodyBottom1.LoadTheme(blnIssued, m_objCP)
        UcPaymentFooter1.LoadTheme(blnIssued, m_objCP)

        ' The reimbursement field stays editable and in the tab order only when the contract has
        ' an advance payment. Otherwise it is marked as issued, so it is read-only, and it is
        ' skipped by Tab.
        If m_clsData.HasAdvancePayment Then
            If Not UcPaymentBodyTop1.txtFldReimbursement.Issued Then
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
    ''' Totals are recomputed before Dirty is raised, so a listener sees figures that are already
    ''' current.
    ''' </summary>
    Private Sub ValueChanged() Handles UcPaymentBodyTop1.ValueChanged
        RecalculateSum()
        MakeDirty()
    End Sub
    ''' <summary>
    ''' Recalculates only when ValidateValue accepts the text. A rejected entry leaves the totals
    ''' unchanged.
    ''' </summary>
    Private Sub ValidateAdvancePayment(ByVal txtbox As TextBox) Handles UcPaymentBodyTop1.ReimbursementLostFocus
        If ValidateValue(txtbox) Then
            RecalculateSum()
        End If
    End Sub

    ''' <summary>
    ''' Only form type InterimDB05 shows the stage/period row. The date picker appears only for a periodic
    ''' answer on the 2009 or 2011 revision. Any other answer, including the default call with False
    ''' and "", shows the stage-reached text box.
    ''' </summary>
    Private Sub SetIsPeriodic(formType As modPublicValues.FormType, StageorPeriodic As Boolean, strFormRevision As String)
        If formType = modPublicValues.FormType.InterimDB05 Then
            If StageorPeriodic = True And strFormRevision = "2009" Then
                ' The tab separates the section heading from the caption of the date picker beside
                ' it.
                lblStageOrPeriodDesc.Text = String.Format("Periodic payments: {0}Date payment due:", vbTab)
                lblStageOrPeriodDesc.Visible = True
                txtStageReached.Visible = False
                dtePeriodDate.Visible = True
            ElseIf StageorPeriodic = True And strFormRevision = "2011" Then
                lblStageOrPeriodDesc.Text = String.Format("Periodic payments: {0}Interim Application Date:", vbTab)
                lblStageOrPeriodDesc.Visible = True
                txtStageReached.Visible = False
                dtePeriodDate.Visible = True
            Else 'value could also be null if stage or periodic question has not been answered
                ' Two tabs here, against one in the periodic captions, before the stage caption.
                lblStageOrPeriodDesc.Text = String.Format("Stage payments: {0}{0}Stage reached:", vbTab)
                lblStageOrPeriodDesc.Visible = True
                txtStageReached.Visible = True
                dtePeriodDate.Visible = False
            End If
        Else
            lblStageOrPeriodDesc.Visible = False
            txtStageReached.Visible = False
            dtePeriodDate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls in stages: first the common header, then per-type and per-revision
    ''' overrides, then the opening amounts, then RecalculateSum. Later blocks overwrite earlier
    ''' ones, so reordering them changes what is shown. For example, InterimDB05 replaces the
    ''' "Interim Certificate" heading with "Interim Payment".
    ''' </summary>
    Private Sub SetData()
        'This function should set data for the form

        Dim dVal1 As Decimal
        Dim dVal2 As Decimal
        Dim iIntNo As Integer
        Dim dValNotices As Decimal

        Dim strVersion As String

        ' The revision string, "2009" or "2011", chooses which dates and captions appear.
        strVersion = m_clsData.FormVersion
        'set default
        SetIsPeriodic(m_enuFormType, False, "")

        'set header controls of form
        With UcPaymentHeader1

            'set the heading
            If m_enuFormType = modPublicValues.FormType.StagePaymentCertificateOther Then
                ' Stage certificates get a two-line heading and show the user-defined clause
                ' number.
                .Heading = "Stage Payment " & Environment.NewLine & "Certificate"
                .IncreaseHeaderSize()

                'show the clause number
                txtMyClauseNumber.Text = m_clsData.UserDefinedClauseNumber

            Else
                .Heading = "Interim Certificate"
            End If
            'set all headers
            .IssuerName = m_clsData.CompanyName
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
            .ContractDate = m_clsData.GetContractDate()
            .SerialNo = m_clsData.SerialNo()
            .JobReference = m_clsData.ContractReference
            iIntNo = m_clsData.InstructionNo
            .InstructionNo = iIntNo
            .ValuationDate = m_clsData.GetValuationDate()
            'final payment date
            If strVersion <> "2011" Then
                .FinalDate = m_clsData.GetFinalDateOfPayment()
            Else
                If m_clsData.IsFormIssued = False Then
                    UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
                End If
            End If
            ' If GetIssueDate throws for any reason, the picker falls back to its minimum date
            ' instead of failing construction.
            Try
                .IssueDate = m_clsData.GetIssueDate()
            Catch ex As Exception
                .IssueDate = UcPaymentHeader1.dpIssueDate.MinDate
            End Try
            .lblIssueDateLabel.Text = ":Date of issue"
            .HeadingTop = ""
            .HeadingBottom = "and Direction"
            .txtValuationDate.Visible = True
            .dpValuationDate.Visible = True

        End With

        ' The four SBC types share interim wording. The 2011 revision adds due-date handling on
        ' top of that.
        If (m_enuFormType = modPublicValues.FormType.InterimSBC05 OrElse m_enuFormType = modPublicValues.FormType.InterimSBC11) OrElse m_enuFormType = modPublicValues.FormType.InterimSBCSCOT05 OrElse m_enuFormType = modPublicValues.FormType.InterimSBCSCOT11 Then
            TextBox2.Text = "Gross Valuation ........................................................" & _
    "...................................................................................."
            'Set text strings that are difference
            txtCertificate.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."
            UcPaymentHeader1.lblFormHeading.Text = "Interim Certificate"
            UcPaymentHeader1.lblHeadingTop.Visible = False
            UcPaymentHeader1.lblHeadingBottom.Visible = False
            If strVersion = "2009" Then

                UcPaymentHeader1.HeadingBottom = ""

            ElseIf strVersion = "2011" Then
                UcPaymentHeader1.HeadingBottom = ""
                ' On 2011 the FinalDate slot shows the due date under a relabelled caption. The
                ' final payment date appears as raw text in its own label.
                UcPaymentHeader1.FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                UcPaymentHeader1.txtFinalDate.Text = ":Due date"
                UcPaymentHeader1.dpValuationDate.Visible = True
                UcPaymentHeader1.dpFinalDate.Visible = True
                UcPaymentHeader1.dpIssueDate.Visible = True
                If m_clsData.IsFormIssued = False Then
                    UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
                End If
                ' The issue date is set again after the minimum, so that the value is applied
                ' against the new lower bound.
                Try
                    UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate()
                Catch ex As Exception
                    UcPaymentHeader1.IssueDate = UcPaymentHeader1.dpIssueDate.MinDate
                End Try
                UcPaymentHeader1.lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
                UcPaymentHeader1.lblFinalPayment2011.Visible = True
                UcPaymentHeader1.is2011Revision = True
                UcPaymentHeader1.IsMW = False
                UcPaymentBodyTop1.is2011Revision = True

                'Set text strings that are difference
                txtCertificate.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."
                TextBox2.Text = "Gross Valuation (calculation attached) ....................................................." & _
                    "................................................................................."
                UcPaymentBodyTop1.lblReimbursement.Text = "reimbursement of advance payment (statement attached) "
                UcPaymentBodyTop1.lblPaymentNotices2.Text = "payments in respect of any payment notices ........................"
            End If


        End If
        ' Stage certificates show the clause number box, and both body controls are switched to
        ' stage layout.
        If m_enuFormType = modPublicValues.FormType.StagePaymentCertificateOther Then
            'print actual certificates
            txtCertificate.Text = "This Stage Payment Certificate is issued under clause" & Environment.NewLine & "of the above-mentioned Contract."
            'UcPaymentHeader.Heading is already assigned: "Stage payment certificate"
            UcPaymentHeader1.lblFormHeading.Text = "Stage Payment " & Environment.NewLine & "Certificate"
            UcPaymentHeader1.lblHeadingTop.Visible = False
            UcPaymentHeader1.lblHeadingBottom.Visible = False
            'set textfields
            txtRetention.Text = "Deductions as detailed on the Statement of Deductions ............"
            UcPaymentBodyBottom1.WeAreStagePayment()
            txtMyClauseNumber.Visible = True

            UcPaymentBodyTop1.WeAreStagePayment()

        ElseIf m_enuFormType = modPublicValues.FormType.InterimDB05 Then
            'MRPD-11 JCT Minor Works form

            'Set text strings that are difference
            txtCertificate.Text = "This Interim Certificate is issued under the terms of the above-mentioned Contract."
            'set textfields

            With UcPaymentHeader1
                ' InterimDB05 is presented as a contractor's application, so the header captions
                ' are rewritten for employer, agent and contractor roles.
                .HeadingTop = "Application for"
                .Heading = "Interim Payment"
                If strVersion = "2009" Then
                    .HeadingBottom = ""
                    .FinalDate = m_clsData.GetFinalDateOfPayment()

                ElseIf strVersion = "2011" Then
                    .HeadingBottom = ""
                    .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                    .txtFinalDate.Text = ":Due date"
                    .dpValuationDate.Visible = True
                    .dpFinalDate.Visible = True
                    .dpIssueDate.Visible = True
                    If m_clsData.IsFormIssued = False Then
                        UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
                    End If
                    .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
                    .lblFinalPayment2011.Visible = True
                    .IsMW = False
                    .is2011Revision = True

                    UcPaymentBodyTop1.is2011Revision = True

                End If

                .lblEmployerLabel.Text = ":To Employer"
                .lblIssuerLabel.Text = ":Employer's Agent"
                .lblContractorLabel.Text = ":From Contractor"

                .lblCertificateNumberLabel.Text = ":Application number"

                'set all headers
                .IssuerName = m_clsData.CompanyName
                .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
                .EmployerName = m_clsData.EmployerName
                .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
                .ContractorName = m_clsData.ContractorName
                .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
                .ContractDate = m_clsData.GetContractDate()
                .SerialNo = m_clsData.SerialNo()
                .JobReference = m_clsData.ContractReference
                iIntNo = m_clsData.InstructionNo
                .InstructionNo = iIntNo
                Try
                    .IssueDate = m_clsData.GetIssueDate()
                Catch ex As Exception
                    .IssueDate = UcPaymentHeader1.dpIssueDate.MinDate
                End Try

                ' The label "retention" is replaced by the wording kept for the retention row on
                ' this type.
                txtRetention.Text = "retention"

                ' This type has no valuation date row, so both its label and its picker are
                ' hidden.
                .txtValuationDate.Visible = False
                .dpValuationDate.Visible = False
            End With

            ' The clause words for this form type prefix the certificate sentence, replacing the
            ' text set at the start of this branch.
            Dim retentionAmountClause As String = m_clsData.GetClauseWords(m_enuFormType)

            With UcPaymentBodyTop1
                txtCertificate.Text = retentionAmountClause & " application for Interim Payment for:"

                txtMyClauseNumber.Visible = False

                'set textfields
                txtFldGrossValuation.Text = modPublicValues.FormatValue(m_clsData.GrossValuation)
                txtFldRetention.Caption = m_clsData.RetentionPercentage

                .PreviousCertified = modPublicValues.FormatValue(m_clsData.GetInterimPreviousCertifiedAmount(iIntNo, False, Nothing))
                .lblReimbursement.Text = "cumulative advance payment due for reimbursement to Employer"
                .lblPaymentNotices2.Text = "total amount paid in previous Interim Payments"
            End With


            ' The periodic answer is applied only when the contract has conditions and those
            ' conditions hold the answer. Without it, the stage-reached default from above
            ' remains.
            If m_objContract.HasContractConditions AndAlso m_objContract.GetContractConditions.HasIsPeriodic Then
                SetIsPeriodic(m_enuFormType, m_objContract.GetContractConditions.GetIsPeriodic().Value, strVersion)
                'this response to stage or periodic question can change
                StageReached = m_clsData.GetStageReached()
                PeriodDate = m_clsData.GetDatePaymentDue()
            End If
            ' Type InterimDB05 shows the accompanying-document panel in place of the VAT footer. The flag
            ' also keeps RecalculateSum from collapsing the bottom panel.
            m_blnShowAssociatedDoc = True
            txtAssociatedDoc.Text = m_clsData.GetAccompanyingDocument()
            pnlPaymentFooter2.Visible = True
            UcPaymentFooter1.Visible = False
            pnlPaymentFooter2.BringToFront()
            ' InterimDB05 shows the net amount in words and hides the extra rows of the bottom
            ' body.
            With UcPaymentBodyBottom1
                .lblNetAmount.Text = "Amount Due as Interim Payment"
                .lblInWords.Visible = True
                .TextBox1.Visible = False
                .TextBox9.Visible = False
                .txtAmountDue.Visible = False
                .TextBox12.Visible = False
            End With
        End If

        'also set initial data
        txtFldGrossValuation.Text = modPublicValues.FormatValue(0)
        txtFldRetention.Caption = modPublicValues.FormatValue(0)

        ' A stage payment certificate (StagePaymentCertificateOther) uses this certificate's own reimbursement. Every other
        ' type uses the previous reimbursement figure.
        If m_enuFormType = modPublicValues.FormType.StagePaymentCertificateOther Then
            dVal1 = m_clsData.GetThisReimbursementAmount()
        Else
            dVal1 = m_clsData.GetPreviousReimbursement(True)
        End If
        ' Previously certified amounts are looked up by this certificate's instruction number.
        dVal2 = m_clsData.GetInterimPreviousCertifiedAmount(iIntNo, False, Nothing)
        dValNotices = m_clsData.GetPaymentNoticesAmount()

        With UcPaymentBodyTop1
            .Reimbursement = modPublicValues.FormatValue(dVal1)
            .PreviousCertified = modPublicValues.FormatValue(dVal2)
            .PaymentNotices = modPublicValues.FormatValue(dValNotices)
        End With

        ' Must be read before RecalculateSum, which chooses the VAT footer or the panel collapse
        ' from this flag.
        m_blnHasVAT = m_clsData.IsVATApplied()

        RecalculateSum()

        'MRPD-25, hide 'less previously certified'
        If m_enuFormType = modPublicValues.FormType.InterimSBC05 OrElse m_enuFormType = modPublicValues.FormType.InterimSBC11 Then
            UcPaymentBodyBottom1.Label6.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Takes totals from a retention breakdown, formats them into the gross and retention fields,
    ''' and recomputes. A gross of 10000 and retention of 500 give a subtotal of 9500.
    ''' </summary>
    Public Sub SetRetentionValues(ByVal totalGross As Decimal, ByVal totalRetention As Decimal)
        txtFldGrossValuation.Text = modPublicValues.FormatValue(totalGross)
        txtFldRetention.Caption = modPublicValues.FormatValue(totalRetention)
        RecalculateSum()

    End Sub

    ''' <summary>
    ''' Takes the reimbursement total, shows it in the body and recomputes the dependent totals.
    ''' </summary>
    Public Sub SetReimbursementValues(ByVal totalReimburse As Decimal)
        UcPaymentBodyTop1.Reimbursement = modPublicValues.FormatValue(totalReimburse)
        RecalculateSum()
    End Sub

    ''' <summary>
    ''' Parses the displayed text back with CDec, so every amount field must hold a number that
    ''' converts in the current culture. A failed conversion throws rather than returning False.
    ''' </summary>
    Public Function SaveForm() As Boolean

        Dim strMyClauseNumber As String
        Dim strDateValuation As String
        Dim dGrossValuation As Decimal
        Dim dRetentionPercentage As Decimal
        Dim dReimbursement As Decimal
        Dim dNetAmount As Decimal
        Dim dPaymentNotices As Decimal
        Dim strPeriodDate As String
        Dim dSubTotal2 As Decimal
        Dim dFinalDate As String
        Dim strLastIssuedDate As String

        strMyClauseNumber = ""
        strMyClauseNumber = txtMyClauseNumber.Text
        strDateValuation = UcPaymentHeader1.ValuationDate
        dGrossValuation = CDec(txtFldGrossValuation.Text)
        dRetentionPercentage = CDec(txtFldRetention.Caption)
        dReimbursement = CDec(UcPaymentBodyTop1.Reimbursement)
        dNetAmount = CDec(UcPaymentBodyBottom1.NetAmount)
        dPaymentNotices = CDec(UcPaymentBodyTop1.PaymentNotices)
        strPeriodDate = ""

        ' A CustomFormat of a single space marks a picker as blank, and a blank picker is saved as
        ' an empty string. Only a picker with a real format contributes its Value.
        If dtePeriodDate.CustomFormat <> " " Then
            strPeriodDate = dtePeriodDate.Value.ToString
        End If

        'strFinalDate 
        dFinalDate = ""
        If UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            dFinalDate = UcPaymentHeader1.dpFinalDate.Value.ToString
        End If
        strLastIssuedDate = ""
        If UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            strLastIssuedDate = UcPaymentHeader1.dpIssueDate.Value.ToString
        End If

        ' A set valuation picker overrides the header's valuation text.
        If UcPaymentHeader1.dpValuationDate.CustomFormat <> " " Then
            strDateValuation = UcPaymentHeader1.dpValuationDate.Value.ToString
        End If


        'we don't need to store the retention amount
        dSubTotal2 = CDec(UcPaymentBodyTop1.SubTotal2)

        ' The final payment label's raw text is passed as shown on screen. The stage and
        ' accompanying-document boxes are saved even when they are hidden.
        m_clsData.SaveInterimFormJCT(strDateValuation, dGrossValuation, dRetentionPercentage, dReimbursement, dNetAmount, strMyClauseNumber, txtStageReached.Text, strPeriodDate, dPaymentNotices, txtAssociatedDoc.Text, dFinalDate, strLastIssuedDate, strDateValuation, dSubTotal2, UcPaymentHeader1.lblFinalPayment2011.Text, 0D)

        Return True

    End Function


    ''' <summary>
    ''' Sets the Maximum hight of Top Panel control. Also avoids hiding lables.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Stinks Again</remarks>
    Private Sub pnlTop_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlTop.Resize
        ' Caps the top panel's height at 264 each time the panel resizes.
        SetMaximumHeight(pnlTop, 264)
    End Sub

    Private Sub pnlBottom_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlBottom.Resize
        ' Caps the bottom panel's height at 145 on resize.
        SetMaximumHeight(pnlBottom, 145)
    End Sub


    ''' <summary>
    ''' Example: gross 10000 less retention 500 gives a subtotal of 9500. Less reimbursement 1000
    ''' gives 8500. Less previously certified 6000 plus notices 200 gives a net of 2300. That net
    ''' then feeds the amount in words and VAT.
    ''' </summary>
    Private Sub RecalculateSum()

        Dim dSubTotal As Decimal
        Dim dReimbursement As Decimal
        Dim dSubTotal2 As Decimal
        Dim dPreviousCertified As Decimal
        Dim dPaymentNotices As Decimal
        Dim dNetAmount As Decimal
        Dim dVAT As Decimal

        dPaymentNotices = 0

        'Calculate the Sub Total figure
        dSubTotal = (CDec(txtFldGrossValuation.Text) - CDec(txtFldRetention.Caption))

        'Calculate the SubTotal2 figure
        dReimbursement = CDec(UcPaymentBodyTop1.Reimbursement)
        dSubTotal2 = dSubTotal - dReimbursement

        dPreviousCertified = CDec(UcPaymentBodyTop1.PreviousCertified)

        'Now deduct the 'Less payment notices'
        If CDbl(UcPaymentBodyTop1.PaymentNotices) <> 0 Then
            dPaymentNotices = CDec(UcPaymentBodyTop1.PaymentNotices)
        End If
        'Net Figure
        dNetAmount = dSubTotal2 - (dPreviousCertified + dPaymentNotices)

        txtFldSubTotal.Text = modPublicValues.FormatValue(dSubTotal)
        With UcPaymentBodyTop1
            UcPaymentBodyTop1.SubTotal2 = modPublicValues.FormatValue(dSubTotal2)

            ' Rewrites the previously certified figure in the standard display format, even though
            ' its value is unchanged.
            .PreviousCertified = FormatValue(dPreviousCertified)

        End With
        With UcPaymentBodyBottom1
            .NetAmount = FormatValue(dNetAmount)


            'set amount in words
            .AmountInWords = m_clsData.GetAmountInWords(dNetAmount, False)

        End With

        ' With VAT, the rate, VAT amount and net-plus-VAT all come from the wrapper for this net
        ' figure.
        If m_blnHasVAT Then

            'get the vat rate
            With UcPaymentFooter1
                .VAT = m_clsData.VATRate
                dVAT = m_clsData.GetVATAmount(dNetAmount)
                .VATAmount = FormatValue(dVAT)
                .VATPlusNetAmount = FormatValue(m_clsData.GetVATPlusNetAmount(dNetAmount))

                .CurrencyValue1 = m_clsData.GetCurrency()
                .CurrencyValue2 = m_clsData.GetCurrency()
            End With
        Else

            'if no associated document show payment notice
            If m_blnShowAssociatedDoc = False Then

                'hide the footer
                pnlBottom.Visible = False
                ' The main panel shrinks by the bottom panel's height before that height is
                ' zeroed. On later calls the height is already 0, so main stays the same size but
                ' the event is raised again.
                pnlMain.Height -= pnlBottom.Height
                pnlBottom.Height = 0
                pnlMain.BackColor = Drawing.Color.White
                RaiseEvent pnlMainHeightChange(pnlMain.Height)

            Else

                ' InterimDB05 keeps the bottom panel, showing the accompanying-document panel in
                ' place of the VAT footer.
                pnlBottom.Visible = True

                pnlPaymentFooter2.Visible = True
                UcPaymentFooter1.Visible = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves, asks for an issue reason, and issues with the header's issue date. It then saves
    ''' again, and LoadTheme re-reads IsFormIssued to lock the controls.
    ''' </summary>
    Private Sub IssueForm()

        'save form first
        If SaveForm() Then

            'get the issue reason
            Dim issueReason As String = modPublicMethods.ShowIssueReasonInputBox(m_objCP)

            m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), m_ProjectStore, issueReason, Me.UcPaymentHeader1.IssueDate)

            ' Writes the control values once more after the wrapper's IssueForm has run.
            SaveForm()

            LoadTheme(m_objCP)

            'Here is an opportunity to set dates that were not fixed yet, as we are reloading form and editor
            'Re-set header values
            With UcPaymentHeader1
                ' The serial number and dates are refreshed in long form after issuing. 2011 uses
                ' the due date and the other revisions use the final payment date.
                .SerialNo = m_clsData.SerialNo()
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

                If m_clsData.FormVersion <> "2011" Then
                    .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
                Else
                    .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
                End If
            End With

        End If

    End Sub


    ''' <summary>
    ''' Returns True only when validation passes and the user confirms. Declining falls through to
    ''' the default False. The header's issue date is copied to strIssueDate before the question is
    ''' asked.
    ''' </summary>
    Public Function PrepareToIssue(ByVal enuTab As EditorTab, Optional ByRef strIssueDate As String = "") As Boolean

        Dim blnIssuedFormExists As Boolean
        Dim strFirstIssued As String = ""
        Dim strTabName As String = ""

        Dim strMessage As String = String.Empty

        If ValidateForm(strMessage) Then

            blnIssuedFormExists = m_clsData.IsIssuedFormsExistInContract()
            strIssueDate = UcPaymentHeader1.IssueDate

            If Not blnIssuedFormExists Then
                ' The extra first-issue warning is added when the contract has no issued forms
                ' yet.
                strFirstIssued = WARNING_FIRST_ISSUED_FORM
            End If

            ' Picks the tab-specific note. Any tab not listed leaves the note empty.
            Select Case enuTab

                Case EditorTab.InterimTab
                    strTabName = WARNING_JCT_INTERIM_FORM
                Case EditorTab.RetentionTab
                    strTabName = WARNING_JCT_RETENTION_FORM
                Case EditorTab.ReimbursementTab
                    strTabName = WARNING_JCT_REIMBURSEMENT_FORM
                Case EditorTab.StagePaymentTab
                    strTabName = WARNING_PAYMENT_FORM
                Case EditorTab.DeductionTab
                    strTabName = WARNING_DEDUCTION_FORM

            End Select


            ' Only MW interim and stage payment (StagePaymentCertificateOther) forms omit the NSC warning.
            If m_enuFormType = modPublicValues.FormType.InterimSBC05 OrElse m_enuFormType = modPublicValues.FormType.InterimSBC11 Or m_enuFormType = modPublicValues.FormType.StagePaymentCertificateOther Then
                strTabName = "Note: " & vbCrLf & strTabName
            Else
                strTabName = "Note: " & vbCrLf & strTabName & vbCrLf & WARNING_NSC
            End If


            'if we are going correctly then ask user
            If MessageBox.Show(WARNING_ISSUE & strFirstIssued & vbCrLf & strTabName & vbCrLf & vbCrLf & "Do you want to continue?", modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                IssueForm()
                Return True
            End If

        Else
            ' A failed validation shows the message from ValidateForm and issues nothing.
            MessageBox.Show(strMessage, modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

    End Function


    ''' <summary>
    ''' Only the 2011 revision is checked. A due-date picker still in its blank, single-space format
    ''' fails with a message, and every other revision passes.
    ''' </summary>
    Public Function ValidateForm(ByRef strMessage As String) As Boolean
        Dim blnRC As Boolean = True

        If m_clsData.FormVersion = "2011" Then
            If Me.UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
                blnRC = False
                strMessage = String.Format("You must select a Due Date to issue this form.{0}To correct this, choose the Due Date and try again.", Environment.NewLine)
            End If
        End If

        Return blnRC
    End Function

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty

        'if dirty then save form
        MakeDirty()

    End Sub


    ''' <summary>
    ''' returns a dirty form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <CLSCompliantAttribute(False)>
    Public Function GetDirtyForm() As InterimCertificateType
        ' Copies the contract and form through their outer XML into new objects. It then swaps in
        ' a wrapper over the copies, with no project store, so that SaveForm writes the current
        ' control values into the copy. The Finally block restores the original wrapper even if
        ' SaveForm throws.
        Dim clsData As clsCAFgenData
        Dim clsDirtyData As clsCAFgenData
        Dim docContract As XmlDocument = New XmlDocument
        Dim docForm As XmlDocument = New XmlDocument

        Dim objDirtyContract As ContractType
        Dim objDirtyForm As InterimCertificateType

        'set a temporary data class
        clsData = m_clsData
        Dim strContract As String = CType(m_clsData.Contract.getDOMNode(), XmlElement).OuterXml
        docContract.LoadXml(strContract)
        objDirtyContract = New ContractType(docContract)

        Dim strForm As String = CType(m_clsData.Form.GetDOMNode(), XmlElement).OuterXml
        docForm.LoadXml(strForm)
        objDirtyForm = New InterimCertificateType(docForm)

        clsDirtyData = New clsCAFgenData(objDirtyContract, Nothing, False)
        clsDirtyData.Form = objDirtyForm
        m_clsData = clsDirtyData
        Try
            'call saveform
            SaveForm()
        Finally
            'set back old data class
            m_clsData = clsData
        End Try

        Return objDirtyForm

    End Function

    'UPGRADE_WARNING: Event txtFldRetention.ButtonClicked may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtFldRetention_Click(ByVal button As SynoNia.CAFgen_Button) Handles txtFldRetention.ButtonClicked
        RaiseEvent ShowRetentionForm()
    End Sub

    Private Sub UcPaymentBodyTop1_OpenReimburseForm(button As CAFgen_Button) Handles UcPaymentBodyTop1.OpenReimburseForm
        RaiseEvent ShowReimburseForm()
    End Sub

    ''' <summary>
    ''' Clears the shared references. Code that reads m_clsData or m_objCP must not run after the
    ''' form closes.
    ''' </summary>
    Private Sub frmEditorInterimJCT_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        'UPGRADE_NOTE: Object m_objContract may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        m_objContract = Nothing
        'UPGRADE_NOTE: Object m_clsData may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        m_clsData = Nothing
        m_enuFormType = modPublicValues.FormType.Undefined
        'UPGRADE_NOTE: Object m_objCP may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        m_objCP = Nothing

    End Sub

    Private Sub frmEditorInterimJCT_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor names and addresses. Works details and
    ''' dates are left as they are.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        'Re-set header values
        With UcPaymentHeader1
            .IssuerName = m_clsData.CompanyName
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
        End With
    End Sub
    'UPGRADE_WARNING: Event m_ProjectStore.CompanyDetailsChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub m_ProjectStore_CompanyDetailsChanged(strCompanyID As String, company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued certificates keep the company details they were issued with.
        If IsReadOnly = False Then
            UpdateCompaniesOnInterface()
        End If

    End Sub

    ''' <summary>
    ''' Every currency label queries GetCurrency separately, so all of them show the same symbol.
    ''' </summary>
    Private Sub SetCurrency()

        'Set all the Pound labels
        Label1.Text = m_clsData.GetCurrency()
        Label2.Text = m_clsData.GetCurrency()
        Label3.Text = m_clsData.GetCurrency()
        Label7.Text = m_clsData.GetCurrency()

        UcPaymentBodyTop1.CurrencyValue1 = m_clsData.GetCurrency()
        UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency()
        UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency()
        UcPaymentBodyBottom1.CurrencyValue1 = m_clsData.GetCurrency()

    End Sub
    Private Sub txtMyClauseNumber_TextChanged(sender As Object, e As EventArgs) Handles txtMyClauseNumber.TextChanged
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Picking a date replaces the blank single-space format. The chosen date then shows and is
    ''' saved by SaveForm.
    ''' </summary>
    Private Sub dtePeriodDate_CloseUp(sender As Object, e As EventArgs) Handles dtePeriodDate.CloseUp
        dtePeriodDate.CustomFormat = "dd MMMM yyyy"
        MakeDirty()

    End Sub
    ''' <summary>
    ''' The getter returns a short date string, or "" while the picker is blank. The setter treats
    ''' "00:00:00", "-" and "" as blank and resets the value to today. Any other text goes through
    ''' CDate, which throws on text it cannot parse.
    ''' </summary>
    Friend Property PeriodDate() As String
        Get
            If dtePeriodDate.CustomFormat <> " " Then
                PeriodDate = dtePeriodDate.Value.ToShortDateString()
            Else
                PeriodDate = ""
            End If
        End Get
        Set(ByVal Value As String)
            If Value = "00:00:00" Or Value = "-" Or Value = "" Then
                dtePeriodDate.CustomFormat = " "
                dtePeriodDate.Value = Today
            Else
                dtePeriodDate.CustomFormat = "dd MMMM yyyy"
                dtePeriodDate.Value = CDate(Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The "-" marker and the empty string both end up as an empty text box.
    ''' </summary>
    Friend Property StageReached() As String
        Get
            StageReached = txtStageReached.Text
        End Get
        Set(ByVal Value As String)
            If Value = "-" Or Value = "" Then
                txtStageReached.Text = ""
            Else
                txtStageReached.Text = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Handles both text boxes despite its name. Programmatic changes also fire it, for example the
    ''' StageReached setter and the accompanying-document text set in SetData.
    ''' </summary>
    Private Sub txtStageReached_Validated(sender As Object, e As EventArgs) Handles txtAssociatedDoc.TextChanged, txtStageReached.TextChanged
        MakeDirty()
    End Sub
End Class
