' Edits a final certificate, or a final statement for the DB form type, on top of a clsCAFgenData
' wrapper around the passed contract and form. The constructor builds that wrapper and then
' applies the theme. The theme locks or unlocks the fields by issued state. SetData then fills the
' header and amounts and ends with RecalculateSum, which derives the difference, its direction and
' any VAT. Valid edits to the two amount boxes recalculate on lost focus, and text changes raise
' Dirty. SaveForm writes fields back, PrepareToIssue validates and confirms before IssueForm, and
' GetDirtyForm saves into a detached copy by briefly swapping m_clsData.
Option Compare Text
Imports System.Xml
Imports System.String
Imports System.Windows.Forms.WebBrowser
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia
Imports SynoNia.ucHCPAlpha
Imports SynoNia.modMain

Public Class frmEditorFinalCertificate16
#Region "Private Member Variables"
  ''' <summary>
  ''' Almost every member reads contract and form data through this wrapper; GetDirtyForm briefly
  ''' points it at a copy and then restores it.
  ''' </summary>
  Private m_clsData As clsCAFgenData
  Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
  Private m_objCP As ColourPalette
  Private m_objContract As ContractType
  ''' <summary>
  ''' Set once in SetData; RecalculateSum fills the VAT footer only while this is True.
  ''' </summary>
  Private m_isVATApplied As Boolean = False
  ''' <summary>
  ''' Declared WithEvents so CompanyDetailsChanged from the store can refresh the header addresses.
  ''' </summary>
  Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore
#End Region
#Region "Public Events"
  ''' <summary>
  ''' Raised for text edits in the three editable boxes and for header changes forwarded from
  ''' UcPaymentHeader1.
  ''' </summary>
  Public Event Dirty()
#End Region
#Region "New Method"
  <CLSCompliant(False)>
  Public Sub New(ByVal form As CaltaDor.FinalCertificateType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As ColourPalette, ByVal ps As CAFProjectStore.ProjectStore)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    m_enuFormType = formType
    m_objCP = objCP
    m_objContract = contract
    m_ProjectStore = ps

    ' The wrapper must exist before LoadTheme and SetData, because both read from it.
    m_clsData = New clsCAFgenData(contract, ps, True)
    m_clsData.Form = form


    Me.LoadTheme(m_objCP)

    Me.SetData()

  End Sub
#End Region
#Region "Public Properties"
  Public ReadOnly Property Title() As String
    Get
      ' An instruction number of 3 gives a title that starts "3. ", followed by the form
      ' description.
      Return m_clsData.InstructionNo.ToString & ". " & m_clsData.FormDescription.ToString
    End Get
  End Property

  ''' <summary>
  ''' Re-evaluated on every call, so it changes to True as soon as the data reports the form issued.
  ''' </summary>
  Public ReadOnly Property IsReadOnly() As Boolean
    Get
      Return Me.m_clsData.IsFormIssued()
    End Get
  End Property

  Public ReadOnly Property Form() As Object
    Get
      Return Me.m_clsData.Form()
    End Get
  End Property
#End Region
#Region "Private Handlers"


  Private Sub MakeDirty()
    RaiseEvent Dirty()
  End Sub

  Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
    Dim blnIsIssued As Boolean

    ' A missing palette is replaced by a default one, so m_objCP is never Nothing after this
    ' point.
    If objCP Is Nothing Then objCP = New ColourPalette
    m_objCP = objCP
    Me.BackColor = Color.FromArgb(128, 128, 128)

    Me.SetCurrency()

    blnIsIssued = m_clsData.IsFormIssued()
    ' Unissued forms get bordered, writable amount boxes, and the computed difference gets the
    ' palette's blue background. Issued forms lock the amount boxes and the associated document
    ' box and make them borderless.
    If Not blnIsIssued Then
      With Me.txtFldContractSumAdjusted
        .ReadOnly = False
        .BorderStyle = BorderStyle.FixedSingle
        .BackColor = Color.White
      End With
      With Me.txtFldAmountPreviouslyCertified
        .ReadOnly = False
        .BorderStyle = BorderStyle.FixedSingle
        .BackColor = Color.White
      End With
      txtFldAmountDifference.BackColor = m_objCP.BlueBackground
    Else
      With Me.txtFldContractSumAdjusted
        .ReadOnly = True
        .BorderStyle = BorderStyle.None
        .BackColor = Color.White
      End With
      With Me.txtFldAmountPreviouslyCertified
        .ReadOnly = True
        .BorderStyle = BorderStyle.None
        .BackColor = Color.White
      End With

      txtFldAmountDifference.BackColor = Color.White

      With Me.txtAssociatedDoc
        .ReadOnly = True
        .BorderStyle = BorderStyle.None
        .BackColor = Color.White
      End With

    End If
    ' Each child control receives the same issued flag, so the whole form locks or unlocks
    ' together.
    Me.UcFinalCertificateBody1.LoadTheme(blnIsIssued, m_objCP)
    Me.UcPaymentFooter1.LoadTheme(blnIsIssued, m_objCP)

    Me.UcPaymentHeader1.LoadTheme(blnIsIssued, m_objCP)
    Me.UcPaymentHeader1.dpValuationDate.Visible = False

  End Sub

  ''' <summary>
  ''' The total is recalculated only when the typed value passes ValidateValue.
  ''' </summary>
  Private Sub txtFldContractSumAdjusted_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldContractSumAdjusted.LostFocus

    If ValidateValue(Me.txtFldContractSumAdjusted) Then
      RecalculateSum()
    End If
  End Sub
  ''' <summary>
  ''' Holds the last accepted previously-certified amount. It is the fallback passed to
  ''' ValidateValueWithDefault, and it is set from SetData and after each valid edit.
  ''' </summary>
  Private m_AmountPreviouslyCertified As Decimal
  Private Sub txtFldAmountPreviouslyCertified_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldAmountPreviouslyCertified.LostFocus
    If ValidateValueWithDefault(Me.txtFldAmountPreviouslyCertified, m_AmountPreviouslyCertified) Then
      m_AmountPreviouslyCertified = CAFgenConsts.modPublicValues.FormatValue(CDec(Me.txtFldAmountPreviouslyCertified.Text))

      RecalculateSum()
    End If
  End Sub
  ''' <summary>
  ''' Programmatic text assignments also land here. Those made inside the constructor raise Dirty
  ''' before any outside handler can be attached.
  ''' </summary>
  Private Sub AnyEditibleControl_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles txtFldContractSumAdjusted.TextChanged, txtFldAmountPreviouslyCertified.TextChanged, txtAssociatedDoc.TextChanged
    MakeDirty()
  End Sub

  ''' <summary>
  ''' Puts the data's currency text on the three amount labels and on both footer currency values.
  ''' </summary>
  Private Sub SetCurrency()
    Me.lblPoundMiddle1.Text = m_clsData.GetCurrency()
    Me.lblPoundMiddle2.Text = m_clsData.GetCurrency()
    Me.lblPoundMiddle3.Text = m_clsData.GetCurrency()
    Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency()
    Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency()
    Me.lblPoundMiddle1.Text = m_clsData.GetCurrency()
    Me.lblPoundMiddle2.Text = m_clsData.GetCurrency()
    Me.lblPoundMiddle3.Text = m_clsData.GetCurrency()
    Me.UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency()
    Me.UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency()
  End Sub
#End Region
#Region "Data Operations"
  Private Sub SetData()
    Dim strVersion As String
    Dim decContractSum As Decimal
    Dim decAmountPreviouslyCertified As Decimal
    Dim blnVAT As Boolean
    Dim strCISScheme As String
    Dim blnCIS As Boolean = False

    strVersion = m_clsData.FormVersion

    ' Fills the payment header for the final certificate layout: the valuation date is hidden, the
    ' due date and final payment date are shown, and the instruction and certificate number labels
    ' are hidden.
    With Me.UcPaymentHeader1   'Final Certificate

      .HeadingTop = "" 'This differs from form16 tophead which states Certificate of
      .Heading = "Final Certificate"            'Title 2 
      .HeadingBottom = ""
      .IssuerName = m_clsData.IssuerName()
      .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
      .EmployerName = m_clsData.EmployerName
      .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
      .ContractorName = m_clsData.ContractorName
      .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
      .WorksName = m_clsData.WorksName
      .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
      .SerialNo = m_clsData.SerialNo()
      .JobReference = m_clsData.ContractReference
      .InstructionNo = Me.m_clsData.InstructionNo
      .IssueDate = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
      .lblInstructionNo.Visible = False
      .lblCertificateNumberLabel.Visible = False
      ' The due date caption. The due date picker below is filled from GetDueDate in short form.
      .txtFinalDate.Text = ":Due date"
      .dpFinalDate.Visible = True
      .FinalDate = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
      .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
      .txtFinalDate.Visible = True
      .lblFinalPayment2011.Visible = True
      .is2011Revision = True
      .IsMW = False 'Temp for v16
      .txtFinalDate.Visible = True
      .txtValuationDate.Visible = False
      .dpValuationDate.Visible = False
      .dpFinalDate.Visible = True
      .dpIssueDate.Visible = True
      .IssueDate = Me.m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
      .lblFinalPayment2011.Visible = True
    End With

    ' Only the DB final statement changes more than the contract label. It renames the heading,
    ' relabels the parties and rewords the certificate and difference captions. Form types not
    ' listed keep the designer's contract text.
    Select Case Me.m_enuFormType
      Case CAFgenConsts.modPublicValues.FormType.FinalCertSBC16
        Me.FormOfContract.Text = "SBC"
      Case CAFgenConsts.modPublicValues.FormType.FinalCertIC16
        Me.FormOfContract.Text = "IC"
      Case CAFgenConsts.modPublicValues.FormType.FinalCertICD16
        Me.FormOfContract.Text = "ICD"
      Case CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT16
        Me.FormOfContract.Text = "SBC/SCOT"
      Case CAFgenConsts.modPublicValues.FormType.FinalStatementDB16
        Me.FormOfContract.Text = "DB"
        With Me.UcPaymentHeader1
          .Heading = "Final Statement"
          .lblContractorLabel.Text = ":To Contractor"
          .lblEmployerLabel.Text = ":From Employer"
          .lblIssuerLabel.Text = ":Employer's Agent"
          ' String.Replace is case-sensitive even under Option Compare Text, so only the exact
          ' word "Certificate" is replaced.
          Me.txtCertificate.Text = Me.txtCertificate.Text.Replace("Certificate", "Statement")
          Me.txtDifference.Text = ("Sum of amounts already stated as due in Interim Payment Notices plus amount of any advance payments")
        End With
      Case Else

    End Select

    Me.contractDate.Text = Me.m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

    decContractSum = m_clsData.FinalContractSum
    Me.txtFldContractSumAdjusted.Text = CAFgenConsts.modPublicValues.FormatValue(decContractSum)

    Dim decAdvancePayment As Decimal
    Dim strIFCPreviouslyCertified As String

    decAdvancePayment = Me.m_clsData.AdvancePayment

    strIFCPreviouslyCertified = Me.m_clsData.GetPrevCertAmount

    ' An unissued form in a contract with at least one issued interim certificate takes the
    ' previous amount from the last interim data. For example, a gross deduction of 9,000 plus a
    ' reimbursement of 1,000 gives 10,000. Otherwise a stored amount string is converted. With
    ' neither, the amount stays 0.
    If Not (m_clsData.IsFormIssued()) And m_objContract.GetIssuedForms().GetInterimCertificateCount > 0 Then
      Dim decLastReimbursementAmount As Decimal
      Dim decLastGrossDeductionAfterReimbursement As Decimal
      Dim decLastPreviousPaymentNoticeAmount As Decimal

      decLastReimbursementAmount = Me.m_clsData.LastReimbursementAmount
      decLastGrossDeductionAfterReimbursement = Me.m_clsData.LastGrossDeductionAfterReimbursement
      decLastPreviousPaymentNoticeAmount = m_clsData.LastPreviousPaymentNoticeAmount

      If decAdvancePayment = Math.Abs(decAdvancePayment) Then
        decAmountPreviouslyCertified = decLastGrossDeductionAfterReimbursement + decLastReimbursementAmount
      Else
        decAmountPreviouslyCertified = decLastGrossDeductionAfterReimbursement + decLastReimbursementAmount
      End If
    ElseIf Not String.IsNullOrEmpty(strIFCPreviouslyCertified) Then
      ' EXtract the amounts from the form
      decAmountPreviouslyCertified = CDec(strIFCPreviouslyCertified)
    End If


    ' Seeds the fallback used when a later edit of this box fails validation.
    m_AmountPreviouslyCertified = decAmountPreviouslyCertified
    Me.txtFldAmountPreviouslyCertified.Text = CAFgenConsts.modPublicValues.FormatValue(m_AmountPreviouslyCertified)


    blnVAT = Me.m_clsData.IsVATApplied
    m_isVATApplied = blnVAT

    ' blnCIS can only be True when VAT applies, so the bottom panel is shown whenever VAT applies.
    blnCIS = blnVAT And m_clsData.IsConstructionIndustryScheme() = True


    strCISScheme = m_clsData.GetCISScheme()


    Me.pnlBottom.Visible = m_isVATApplied Or blnCIS

    Me.UcFinalCertificateBody1.is2016 = True

    Me.SetCurrency()
    ' Recalculating last makes the difference and footer match the values just written into the
    ' boxes.
    Me.RecalculateSum()

  End Sub


  ' Save the user input fields to the form's xml data
  Public Function SaveForm() As Boolean
    ' Set focus here to cause any lost focus events to fire
    Me.txtCertificate.Focus()

    ' A picker whose CustomFormat is a single space counts as blank, and blank dates are saved as
    ' empty strings.
    Dim strIssueDate As String = ""
    If Me.UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
      strIssueDate = Me.UcPaymentHeader1.dpIssueDate.Value.ToString
    End If

    Dim strFinalDate As String = ""
    If Me.UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
      strFinalDate = Me.UcPaymentHeader1.dpFinalDate.Value.ToString
    End If


    ' Save data to the form
    m_clsData.SaveFinalCertificate(CDec(Me.txtFldContractSumAdjusted.Text),
                                   CDec(Me.txtFldAmountPreviouslyCertified.Text),
                                   Me.txtAssociatedDoc.Text,
                                   strFinalDate,
                                   strIssueDate,
                                   Me.UcPaymentHeader1.lblFinalPayment2011.Text)

    ' Always returns True once saving completes. CDec throws if either amount box holds
    ' non-numeric text.
    Return True
  End Function

  ''' <summary>
  ''' Reads both amounts back from their text boxes. Non-numeric text therefore makes CDec throw
  ''' here as well.
  ''' </summary>
  Private Sub RecalculateSum()
    ' Calculate "Amount Difference"
    Dim decSum As Decimal
    Dim decDifference As Decimal
    Dim decAmountPreviouslyCertified As Decimal

    decSum = CDec(Me.txtFldContractSumAdjusted.Text)
    decAmountPreviouslyCertified = CDec(Me.txtFldAmountPreviouslyCertified.Text)

    ' A non-negative previous amount is subtracted and a negative one is added. Sum 100,000 with
    ' previous 95,000 gives 5,000, and previous -2,000 gives 102,000. Sum 90,000 with previous
    ' 95,000 gives -5,000.
    If decAmountPreviouslyCertified = Math.Abs(decAmountPreviouslyCertified) Then
      decDifference = decSum - decAmountPreviouslyCertified
    Else
      decDifference = decSum + decAmountPreviouslyCertified
    End If
    ' Only the magnitude is displayed. The sign is carried by the contractor/employer choice
    ' below, so -5,000 shows as 5,000 payable to the employer.
    Me.txtFldAmountDifference.Text = CAFgenConsts.modPublicValues.FormatValue(Math.Abs(decDifference))

    ' Calculate amount in words
    Me.UcFinalCertificateBody1.AmountInWords = Me.m_clsData.GetAmountInWords(decDifference, True)

    'Calculate "To contractor/employer"
    If decDifference >= 0 Then
      ' A zero difference counts as payable to the contractor.
      Me.UcFinalCertificateBody1.ToContractor()
    Else
      Me.UcFinalCertificateBody1.ToEmployer()
    End If

    ' VAT and gross figures come from the signed difference but are displayed as absolute values.
    If m_isVATApplied Then
      With Me.UcPaymentFooter1
        .VAT = m_clsData.VATRate
        .VATAmount = CAFgenConsts.modPublicValues.FormatValue(Math.Abs(m_clsData.GetVATAmount(decDifference)))
        .VATPlusNetAmount = CAFgenConsts.modPublicValues.FormatValue(Math.Abs(m_clsData.GetVATPlusNetAmount(decDifference)))
        .CurrencyValue1 = m_clsData.GetCurrency()
        .CurrencyValue2 = m_clsData.GetCurrency()
      End With
    End If

  End Sub

  ''' <summary>
  ''' Asks for an issue reason and records the issue with the header's issue date. It then saves the
  ''' fields, re-themes and refreshes the header serial number and dates.
  ''' </summary>
  Private Sub IssueForm()
    Dim strReason As String

    strReason = ShowIssueReasonInputBox(m_objCP)
    Me.m_clsData.IssueForm(Me.m_enuFormType, Me.m_clsData.InstructionNo, Me.m_ProjectStore, strReason, Me.UcPaymentHeader1.IssueDate)

    ' The serial number is read after IssueForm so the header shows the value held once the form
    ' is issued.
    Dim strRef As String = Me.m_clsData.SerialNo
    ' Save final data to form
    SaveForm()

    ' Re-themes so the controls reflect the issued state now reported by m_clsData.
    Me.LoadTheme(Me.m_objCP)


    With Me.UcPaymentHeader1
      .SerialNo = strRef
      .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
      .FinalDate = Me.m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
    End With

  End Sub

  ''' <summary>
  ''' Returns True only when validation passes and the user answers Yes; declining leaves the
  ''' default False. strIssueDate receives the header issue date whenever validation passes, even if
  ''' the user then declines.
  ''' </summary>
  Public Function PrepareToIssue(Optional ByRef strIssueDate As String = "") As Boolean

    Dim strMessage As String = ""
    Dim strIssuedAlready As String = ""


    If Me.ValidateForm(strMessage) Then
      ' Determine if any previous issued interim certificates are present
      ' so that we can warn the user

      Dim blnIssuedFormExists As Boolean = m_clsData.IsIssuedFormsExistInContract

      strIssueDate = Me.UcPaymentHeader1.IssueDate

      ' The extra warning is added only when the contract has no issued forms yet.
      If Not blnIssuedFormExists Then
        strIssuedAlready = WARNING_FIRST_ISSUED_FORM
      End If

      If MessageBox.Show(WARNING_ISSUE & strIssuedAlready & vbNewLine & "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
        IssueForm()
        PrepareToIssue = True
      End If
    Else
      MessageBox.Show(strMessage, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
      PrepareToIssue = False
    End If


  End Function

  'Does any validation if need to be for the form
  Public Function ValidateForm(ByRef strMessage As String) As Boolean
    ' The only check is the due date: a blank due date picker blocks issuing. strMessage is left
    ' unchanged when validation passes.
    Dim blnValidate As Boolean = True
    'checks done first on mandatory elements
    If (Me.UcPaymentHeader1.dpFinalDate.CustomFormat = " ") Then
      blnValidate = False
      strMessage = $"You must select a Due Date to issue this form.{Environment.NewLine}To correct this, choose a Due Date and try again."
    End If

    Return blnValidate
  End Function

  ''' <summary>
  ''' Builds independent copies of the contract and form by reloading their XML. It points m_clsData
  ''' at the copies with no project store and saves unsaved edits into the copy unless it is issued.
  ''' It then restores the original wrapper, so the stored form is left unchanged.
  ''' </summary>
  <CLSCompliant(False)>
  Public Function GetDirtyForm() As FinalCertificateType

    Dim objDocument As New XmlDocument
    objDocument.LoadXml(CType(m_clsData.Contract.getDOMNode, XmlElement).OuterXml)

    Dim objContract As CaltaDor.ContractType
    objContract = New CaltaDor.ContractType(objDocument)

    Dim objDocument2 As New XmlDocument
    objDocument2.LoadXml(CType(m_clsData.Form.GetDOMNode, XmlElement).OuterXml)
    Dim objForm As New CaltaDor.FinalCertificateType(objDocument2)

    Dim objData As clsCAFgenData = m_clsData
    ' The issued check below is made against the copied form.
    m_clsData = New clsCAFgenData(objContract, Nothing, False)

    m_clsData.Form = objForm

    If Not m_clsData.IsFormIssued Then
      SaveForm()
    End If

    ' Restoring the original wrapper is what keeps later edits and saves working on the real form.
    m_clsData = objData

    Return objForm

  End Function

  ' Update the UI after a change to the userProfile
  Public Sub UpdateCompaniesOnInterface()
    ' Refreshes only the party names and addresses; amounts and dates are left as they are.
    With Me.UcPaymentHeader1
      .IssuerName = m_clsData.IssuerName()
      .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
      .EmployerName = m_clsData.EmployerName
      .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
      .ContractorName = m_clsData.ContractorName
      .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
    End With
  End Sub
#End Region

#Region "Events"

#Region "Private Events"

  ' Handles Companies being Saved from CAFSTore (due to something being updated on another form)
  Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged

    ' Ignore change if form is readonly as
    ' data will by definition hot have changed
    If Not Me.IsReadOnly Then
      ' Issued forms keep the company details they were issued with.
      UpdateCompaniesOnInterface()
    End If
  End Sub

  ''' <summary>
  ''' Forwards header edits so the container sees one Dirty event for the whole editor.
  ''' </summary>
  Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
    MakeDirty()
  End Sub

  ''' <summary>
  ''' Strips the leading phrase and trims the rest, so "The final date for payment is 14 days"
  ''' becomes "14 days"; the match is case-sensitive.
  ''' </summary>
  Private Sub UcPaymentHeader1_PaymentPeriodDirty(ByVal vStrPaymentPeriod As String) Handles UcPaymentHeader1.PaymentPeriodDirty
    ' v16 code
    Me.Label6.Text = vStrPaymentPeriod.Replace($"The final date for payment is",
                                               "").Trim

  End Sub

#End Region
#End Region



End Class
