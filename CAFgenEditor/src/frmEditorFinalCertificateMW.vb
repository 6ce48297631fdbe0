' Edits and issues a final certificate for MW contract forms, showing the adjusted contract sum,
' the amount previously certified and the resulting balance. The constructor wraps the contract
' and project store in a clsCAFgenData, attaches the certificate, applies the theme (which needs
' the issued state) and then fills the header and body through SetData, which ends by calling
' RecalculateSum. Edits in the two amount boxes or the header raise Dirty, and leaving an amount
' box revalidates it and recalculates the balance. Issuing goes PrepareToIssue, then ValidateForm,
' then IssueForm, then SaveForm, after which LoadTheme locks the form. GetDirtyForm saves the
' unsaved screen values into XML copies of the contract and certificate, so the real data is left
' unchanged.
Option Compare Text

Imports CaltaDor
Imports SynoNia
Imports CAFgenConsts
Imports CAFProjectStore

Public Class frmEditorFinalCertificateMW

    ''' <summary>
    ''' Raised through MakeDirty whenever either amount box changes text or the payment header
    ''' reports a change.
    ''' </summary>
    Public Event Dirty()

    Private m_clsData As clsCAFgenData
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As ColourPalette
    ''' <summary>
    ''' Filled from the data in SetData; it decides whether the VAT panel is shown and whether
    ''' RecalculateSum fills the footer's VAT figures.
    ''' </summary>
    Private m_blnIsVATApplied As Boolean = False

    <CLSCompliant(False)>
    Public Sub New(form As FinalCertificateType, formType As modPublicValues.FormType, contract As ContractType, objCP As ColourPalette, ps As ProjectStore)
        InitializeComponent() 'Init. MUST be called first.

        ' m_clsData and its Form must be set before LoadTheme and SetData run, since both read the
        ' issued state and form version from it.
        m_enuFormType = formType
        m_objCP = objCP
        m_ProjectStore = ps
        m_clsData = New clsCAFgenData(contract, ps, True)

        m_clsData.Form = form
        'load the theme
        LoadTheme(m_objCP)
        ' SetData sets box texts, which fires TextChanged and so Dirty, but no outside listener
        ' can be attached before the constructor returns.
        SetData()

        Dim blnIsFormIssued As Boolean = m_clsData.IsFormIssued
        SetCurrency()
    End Sub


    ''' <summary>
    ''' Declared WithEvents so company detail changes in the store reach
    ''' m_ProjectStore_CompanyDetailsChanged.
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore

    ''' <summary>
    ''' Last accepted previously certified amount; it is passed as the fallback value when the
    ''' user's entry in that box fails validation.
    ''' </summary>
    Private m_AmountPreviouslyCertified As Decimal


    Public ReadOnly Property Title() As String
        Get
            ' Joins the instruction number and form description, so instruction 3 gives "3. "
            ' followed by the description.
            Return Me.m_clsData.InstructionNo.ToString & ". " & Me.m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return Me.m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return Me.m_clsData.Form
        End Get
    End Property

    ''' <summary>
    ''' raises event to notify that this form is dirty
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' loads the theme
    ''' </summary>
    ''' <param name="objCP"></param>
    ''' <remarks></remarks>
    Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        ' A missing palette is replaced by a default ColourPalette, and the one used is kept in
        ' m_objCP for later reloads such as after issue.
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If
        m_objCP = objCP

        Me.BackColor = System.Drawing.Color.FromArgb(128, 128, 128)

        Dim blnIsFormIssued As Boolean = m_clsData.IsFormIssued

        With txtFldContractSumAdjusted
            ' Before issue the adjusted contract sum is editable, bordered and focused, and the
            ' balance box is shaded to mark it as calculated; once issued both appear as plain
            ' white read-only text.
            If blnIsFormIssued = False Then
                .ReadOnly = False : .BorderStyle = BorderStyle.FixedSingle : .BackColor = Color.White : .Focus()
                txtFldAmountDifference.BackColor = m_objCP.BlueBackground
            Else
                .ReadOnly = True : .BorderStyle = BorderStyle.None : .BackColor = Color.White
                txtFldAmountDifference.BackColor = Color.White
            End If
        End With

        ' Each child control gets the same issued flag and palette so the whole form locks
        ' together.
        UcPaymentHeader1.LoadTheme(blnIsFormIssued, m_objCP)
        UcPaymentHeader1.dpValuationDate.Visible = False

        UcFinalCertificateBody1.LoadTheme(blnIsFormIssued, m_objCP)
        UcPaymentFooter1.LoadTheme(blnIsFormIssued, m_objCP)

    End Sub


    Private Sub SetData()
        Dim Version = m_clsData.FormVersion
        With UcPaymentHeader1
            .HeadingTop = ""
            .Heading = "Final Certificate"
            ' The 2011 layout uses a due date, shows the issue and final date pickers and takes
            ' the final payment text unformatted; the "2009" or empty version uses the final date
            ' of payment and picks the clause text by form type.
            If Version.ToUpper = "2011" Then
                If m_enuFormType = modPublicValues.FormType.FinalCertMW11 Then
                    .HeadingBottom = ""
                ElseIf m_enuFormType = modPublicValues.FormType.FinalCertMWSCOT11 Then
                    .HeadingBottom = ""
                End If
                If m_enuFormType = modPublicValues.FormType.FinalCertMWDSCOT11 Then
                    .HeadingBottom = ""
                ElseIf m_enuFormType = modPublicValues.FormType.FinalCertMWD11 Then
                    .HeadingBottom = ""
                End If

                .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                .txtFinalDate.Text = ":Due date"
                .lblIssueDateLabel.Visible = True
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                .dpIssueDate.Visible = True
                .dpFinalDate.Visible = True
                .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString) : .lblFinalPayment2011.Visible = True
                .txtValuationDate.Visible = False
                .dpValuationDate.Visible = False

                ' Only the 2011 layout lets the user edit the previously certified total, and only
                ' before issue; the designer leaves it read-only.
                If Not m_clsData.IsFormIssued Then
                    Me.txtFldAmountPreviouslyCertified.ReadOnly = False
                    txtFldAmountPreviouslyCertified.BorderStyle = BorderStyle.FixedSingle
                End If

                .is2011Revision = True
                .IsMW = True

                txtCertificate.Text = "This Final Certificate is issued under the terms of the above-mentioned Contract."
                txtNote2.Text = "Contract Sum adjusted in accordance with the contract" & ControlChars.CrLf & _
                   "(calculation attached) ........................................................................................................"
                TextBox3.Text = "Total amounts previously certified for payment and payments in " & ControlChars.CrLf & _
                    "respect of any payment notices ................................................................................................"
                TextBox1.Text = "Amount due .................................................................................."

                UcFinalCertificateBody1.Label6.Visible = True

            ElseIf Version = "2009" OrElse String.IsNullOrEmpty(Version) Then
                .HeadingBottom = ""
                .FinalDate = m_clsData.GetFinalDateOfPayment()
                If m_enuFormType = modPublicValues.FormType.FinalCertMW05 Or m_enuFormType = modPublicValues.FormType.FinalCertMWSCOT05 Then
                    txtCertificate.Text = "This Final Certificate is issued under clause 4.8 of the above-mentioned Contract."
                    txtNote2.Text = "Contract Sum adjusted as necessary ......................................................"
                    TextBox1.Text = "Amount due .................................................................................."

                    UcFinalCertificateBody1.Label6.Visible = True
                ElseIf m_enuFormType = modPublicValues.FormType.FinalCertMWD05 Or m_enuFormType = modPublicValues.FormType.FinalCertMWDSCOT05 Then
                    txtCertificate.Text = "This Final Certificate is issued under clause 5.8 of the above-mentioned Contract."
                    txtNote2.Text = "Contract Sum adjusted as necessary ......................................................"
                    TextBox1.Text = "Amount due .................................................................................."

                    UcFinalCertificateBody1.Label6.Visible = True
                Else
                    txtCertificate.Text = "This Final Certificate is issued under clause 4.5.1.1 of the above-mentioned Contract."
                End If

            End If

            ' Versions matching neither branch still get every header field below.
            .HeadingBottom = ""
            .IssuerName = m_clsData.GetFormIssuedByName(False)
            .IssuerAdd = m_clsData.GetFormAddress()
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(clsCAFgenData.AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(clsCAFgenData.AddressType.Contractor)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(clsCAFgenData.AddressType.Works)
            .ContractDate = m_clsData.GetContractDate()
            .SerialNo = m_clsData.SerialNo
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo

            .IssueDate = m_clsData.GetIssueDate
            .lblInstructionNo.Visible = False
            .lblCertificateNumberLabel.Visible = False
        End With

        Dim decContractSum As Decimal = m_clsData.FinalContractSum
        txtFldContractSumAdjusted.Text = FormatValue(decContractSum)

        Dim decAmountPreviouslyCertified As Decimal
        ' For 2011 a draft always takes the figure from the job's last gross deduction after
        ' reimbursement, while an issued form keeps the stored amount unless none was stored;
        ' other versions use the total certified across the job.
        If Version.ToUpper = "2011" Then
            Dim prevCertAmount As String = m_clsData.GetPrevCertAmount()
            If Not m_clsData.IsFormIssued OrElse String.IsNullOrEmpty(prevCertAmount) Then
                decAmountPreviouslyCertified = m_clsData.LastGrossDeductionAfterReimbursement
            Else
                decAmountPreviouslyCertified = CDec(prevCertAmount)
            End If
        Else
            decAmountPreviouslyCertified = m_clsData.GetTotalCertifiedAmountInJob()
        End If
        ' Kept so the LostFocus handler can fall back to it if the user types an invalid amount.
        m_AmountPreviouslyCertified = decAmountPreviouslyCertified
        txtFldAmountPreviouslyCertified.Text = FormatValue(decAmountPreviouslyCertified)
        m_blnIsVATApplied = m_clsData.IsVATApplied
        pnlBottom.Visible = m_blnIsVATApplied

        ' Run last so the balance, words and direction reflect the values just loaded.
        RecalculateSum()

    End Sub

    Public Function SaveForm() As Boolean
        ' Moving focus off the amount boxes first lets their LostFocus handlers validate and
        ' recalculate before the texts are read with CDec.
        txtCertificate.Focus()
        Dim _IssueDate As String = ""
        ' A picker whose CustomFormat is a single space is treated as having no date, and is saved
        ' as an empty string.
        If UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            _IssueDate = UcPaymentHeader1.dpIssueDate.Value.ToString
        End If
        Dim _FinaleDate As String = ""
        If UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            _FinaleDate = UcPaymentHeader1.dpFinalDate.Value.ToString
        End If
        m_clsData.SaveFinalCertificate(CDec(txtFldContractSumAdjusted.Text), CDec(txtFldAmountPreviouslyCertified.Text), "", _FinaleDate, _IssueDate, UcPaymentHeader1.lblFinalPayment2011.Text)

        Return True
    End Function


    Private Sub RecalculateSum()
        Dim amount As Decimal
        Dim decAmount1 As Decimal = CDec(txtFldContractSumAdjusted.Text)
        Dim decAmount2 As Decimal = CDec(txtFldAmountPreviouslyCertified.Text)
        ' The test is true when the previous amount is zero or positive, so both branches give the
        ' sum minus the absolute previous amount; 50,000 against 48,000 gives 2,000, and 10,000
        ' against -3,000 gives 7,000.
        If decAmount2 = Math.Abs(decAmount2) Then
            amount = decAmount1 - decAmount2
        Else
            amount = decAmount1 + decAmount2
        End If

        ' The box shows the size only, while the words use the signed amount; 50,000 against
        ' 52,000 gives -2,000, shown as 2,000 and directed to the employer, and zero counts as due
        ' to the contractor.
        txtFldAmountDifference.Text = FormatValue(Math.Abs(amount))
        UcFinalCertificateBody1.AmountInWords = m_clsData.GetAmountInWords(amount, True)
        If amount >= 0 Then
            UcFinalCertificateBody1.ToContractor()
        Else
            UcFinalCertificateBody1.ToEmployer()
        End If

        'set the values on the footer's controls
        If m_blnIsVATApplied Then
            With Me.UcPaymentFooter1
                .VAT = m_clsData.VATRate
                .VATAmount = FormatValue(Math.Abs(m_clsData.GetVATAmount(amount)))
                .VATPlusNetAmount = FormatValue(Math.Abs(m_clsData.GetVATPlusNetAmount(amount)))
                .CurrencyValue1 = m_clsData.GetCurrency
                .CurrencyValue2 = m_clsData.GetCurrency
            End With
        End If

    End Sub

    Private Sub IssueForm()
        Dim strReason As String = ShowIssueReasonInputBox(m_objCP)
        ' The form is issued with the issue date currently in the header, then saved, and
        ' LoadTheme switches every control to its read-only look.
        m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, m_ProjectStore, strReason, UcPaymentHeader1.IssueDate)
        SaveForm()
        LoadTheme(m_objCP)

        ' Issuing assigns the serial number and fixes the dates, so the header is refreshed in
        ' long format, using the due date for 2011 and the final date of payment otherwise.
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
    ''' prepares the form to be issued. 
    ''' It displays a warning if it's the first form in the job to be issued
    ''' returns True if the issue can go ahead, False otherwise
    ''' </summary>
    ''' <remarks></remarks>
    Public Function PrepareToIssue(Optional ByRef strIssueDate As String = "") As Boolean
        ' Returns True only when validation passes and the user answers Yes, in which case the
        ' form has already been issued; strIssueDate hands the header's issue date back to the
        ' caller.
        Dim blnIssuedFormExists As Boolean
        Dim strWarning As String = ""
        Dim strMessage As String = String.Empty

        If ValidateForm(strMessage) = True Then
            blnIssuedFormExists = m_clsData.IsIssuedFormsExistInContract
            strIssueDate = UcPaymentHeader1.IssueDate

            ' The extra warning is added only when no form in the contract has been issued yet.
            If blnIssuedFormExists = False Then
                strWarning = WARNING_FIRST_ISSUED_FORM
            End If
            If MessageBox.Show(WARNING_ISSUE & strWarning & ControlChars.CrLf & "Do you want to continue?", modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                IssueForm()
                Return True
            End If
            Return False
        Else
            MessageBox.Show(strMessage, modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    Public Function ValidateForm(ByRef strMessage As String) As Boolean
        Dim version As String = Me.m_clsData.FormVersion
        Dim blnOK As Boolean = True

        ' Only the 2011 layout requires a due date, detected as a picker whose CustomFormat is a
        ' single space; other versions always pass and leave strMessage untouched.
        If version = "2011" Then
            If UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
                blnOK = False
                strMessage = String.Format("You must select a Due Date to issue this form.{0}To correct this, choose a Due Date and try again.", Environment.NewLine)
            End If
        End If

        Return blnOK

    End Function

    <CLSCompliant(False)>
    Public Function GetDirtyForm() As FinalCertificateType
        'save the real data for later
        Dim clsDataPrevious As clsCAFgenData = Me.m_clsData

        ' The contract and certificate are turned into XML and parsed again, so SaveForm writes
        ' into fresh objects.
        Dim doc As New Xml.XmlDocument

        Dim contractXML As String = DirectCast(m_clsData.Contract.getDOMNode(), Xml.XmlElement).OuterXml
        doc.LoadXml(contractXML)
        Dim contract As New CaltaDor.ContractType(doc)

        Dim formXML As String = DirectCast(m_clsData.Form.GetDOMNode(), Xml.XmlElement).OuterXml
        Dim doc2 As New Xml.XmlDocument
        doc2.LoadXml(formXML)
        Dim certificateForm As New FinalCertificateType(doc2)

        ' A data object with no project store is swapped in while the screen values are saved into
        ' the copy.
        Me.m_clsData = New clsCAFgenData(contract, Nothing, False)
        Me.m_clsData.Form = certificateForm
        Try
            ' An issued form is returned as an unchanged copy, since its stored values are final.
            If Me.m_clsData.IsFormIssued = False Then
                Me.SaveForm()
            End If
        Finally
            'reset the real data
            Me.m_clsData = clsDataPrevious
        End Try

        Return certificateForm
    End Function

    ''' <summary>
    '''compares the sum of the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtFldContractSumAdjusted_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldContractSumAdjusted.LostFocus

        ' The balance is recalculated only when ValidateValue accepts the entered amount.
        If ValidateValue(txtFldContractSumAdjusted) Then
            RecalculateSum()
        End If

    End Sub

    ''' <summary>
    '''compares the sum of the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtFldAmountPreviouslyCertified_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldAmountPreviouslyCertified.LostFocus
        If modPublicMethods.ValidateValueWithDefault(txtFldAmountPreviouslyCertified, Me.m_AmountPreviouslyCertified) Then
            ' The accepted entry becomes the new fallback for the next failed validation.
            Me.m_AmountPreviouslyCertified = FormatValue(txtFldAmountPreviouslyCertified.Text)
            RecalculateSum()
        End If
    End Sub

    ''' <summary>
    ''' a change in any of a form's edit boxes makes it dirty
    ''' </summary>
    ''' <param name="Sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AnyEditibleControl_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) _
    Handles txtFldContractSumAdjusted.TextChanged, _
    txtFldAmountPreviouslyCertified.TextChanged
        ' Both amount boxes share this handler, so any text change in either marks the form dirty.
        MakeDirty()
    End Sub

    Private Sub SetCurrency()
        ' Every currency label and both footer currency fields take the symbol from the contract
        ' data.
        Me.lblPoundMiddle1.Text = m_clsData.GetCurrency()
        Me.lblPoundMiddle2.Text = m_clsData.GetCurrency()
        Me.lblPoundMiddle3.Text = m_clsData.GetCurrency()
        Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency


        Me.lblPoundMiddle1.Text = m_clsData.GetCurrency()
        Me.lblPoundMiddle2.Text = m_clsData.GetCurrency()
        Me.lblPoundMiddle3.Text = m_clsData.GetCurrency()
        Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency

    End Sub

    ''' <summary>
    ''' will update the companies (at least the contact details, etc.) shown on the ui. Checks, if this is needed (depending on isissued...) Not for issued forms.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateCompaniesOnInterface()
        ' Only the issuer, employer and contractor fields are refreshed; the works, dates and
        ' numbers are left as they are. The issued check is done by the caller.
        With UcPaymentHeader1
            .IssuerName = m_clsData.GetFormIssuedByName(False)
            .IssuerAdd = m_clsData.GetFormAddress()
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(clsCAFgenData.AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(clsCAFgenData.AddressType.Contractor)
        End With
    End Sub

    ''' <summary>
    ''' updating the company interface
    ''' </summary>
    ''' <param name="strCompanyID"></param>
    ''' <param name="company"></param>
    ''' <remarks></remarks>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        'if the form is issued, don't update ui for this event
        If IsReadOnly() = False Then
            Me.UpdateCompaniesOnInterface()
        End If

    End Sub

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        ' Changes in the payment header mark this form dirty as well.
        MakeDirty()
    End Sub

End Class
