' Edits and issues a final certificate. The constructor wraps the contract and form in a
' clsCAFgenData, styles the controls by whether the form is issued, then fills the payment header
' and the money boxes and works out the amount due. RecalculateSum derives the subtotal, the
' amount due, the payee side and any VAT from the text boxes. It runs again whenever the editable
' contract sum loses focus with a valid value. SaveForm writes the boxes and dates back through
' m_clsData, and PrepareToIssue validates, asks for confirmation and calls IssueForm, which
' issues, saves and reapplies the styling. GetDirtyForm runs SaveForm against a cloned copy of the
' data so the live form is left untouched.
Option Compare Text
Option Explicit On

Imports CAFProjectStore.CAFgenProjectStore
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore
Imports SynoNia

''' <summary>
''' The Dirty event is raised for edits to the contract sum box and for the header control's own
''' Dirty event, so a host can track unsaved changes.
''' </summary>
Public Class frmEditorFinalCertificateIFC

#Region "DECLARATION"
  ''' <summary>
  ''' Wraps the contract and the current certificate; every read and write of form values goes
  ''' through it, and GetDirtyForm briefly swaps it for a copy.
  ''' </summary>
  Private m_clsData As clsCAFgenData
       ''' <summary>
       ''' Passed to IssueForm on m_clsData when the certificate is issued.
       ''' </summary>
       Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As ColourPalette

    ' Holds the contract.
    Private m_objContract As ContractType

  ''' <summary>
  ''' Set by SetData before it calls RecalculateSum, and decides whether the VAT footer is filled in
  ''' and the bottom panel shown.
  ''' </summary>
  Dim m_blnIsVATApplied As Boolean = False
#End Region

#Region "FORM SUPPORT"
    ''' <summary>
    ''' Constructor for form
    ''' </summary>
    ''' <param name="form">form data for the final certificate to display</param>
    ''' 
    <CLSCompliant(False)>
    Public Sub New(ByVal form As FinalCertificateType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As ColourPalette, ByVal ps As ProjectStore)
        MyBase.New()
        InitializeComponent()
        m_objCP = objCP
        m_enuFormType = formType
        m_objContract = contract
        m_ProjectStore = ps
        ' m_clsData must exist before LoadTheme and SetData below, since both read from it.
        m_clsData = New clsCAFgenData(contract, ps, True)


        m_clsData.Form = form
        LoadTheme(m_objCP)
        SetData()

		' Only the FinalCertIC11 and FinalCertICD11 form types get the clause wording in
		' txtCertificate and the extra body label; other types keep their designer text.
		If formType = formType.FinalCertIC11 Or formType = formType.FinalCertICD11 Then
		txtCertificate.Text="This Final Certificate is issued under clause 4.14 of the above-mentioned Contract."

		UcFinalCertificateBody1.Label6.Visible = True
		End If
	End Sub


  ''' <summary>
  ''' Event raised when the form is changed
  ''' </summary>
  Public Event Dirty()

    ''' <summary>
    ''' The project store
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore


    Public ReadOnly Property Title() As String
        Get
            ' For example instruction number 3 with description D gives "3. D".
            Title = m_clsData.InstructionNo.ToString() + ". " + m_clsData.FormDescription.ToString()
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Issued forms are read-only; LoadTheme and the company-change handler both key off
            ' this same flag.
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

  ''' <summary>
  ''' Makes it is dirty
  ''' </summary>
  Private Sub MakeDirty()
    RaiseEvent Dirty()
  End Sub

    ''' <summary>
    ''' Load colour scheme call private class.
    ''' </summary>
    ''' <param name="objCP">Colour Palette scheme of form</param>
    ''' <remarks></remarks>
  Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        ' A missing palette is replaced by a default one so the blue backgrounds below always have
        ' a source.
        If objCP Is Nothing Then objCP = New ColourPalette()
        m_objCP = objCP
        Me.BackColor = Color.FromArgb(128, 128, 128)
        Dim blnReadOnly As Boolean = m_clsData.IsFormIssued
        ' Only the contract sum box is ever made editable; while the form can still be edited, the
        ' calculated subtotal and amount due are shaded blue.
        If blnReadOnly = False Then
            With txtFldContractSumAdjusted
                .ReadOnly = False
                .BorderStyle = BorderStyle.FixedSingle
                .BackColor = System.Drawing.Color.White
                .Focus()
            End With

      txtFldSubTotal.BackColor = m_objCP.BlueBackground
            txtFldAmountDue.BackColor = m_objCP.BlueBackground

    Else
            With txtFldContractSumAdjusted
                .ReadOnly = True
                .BorderStyle = BorderStyle.None
                .BackColor = System.Drawing.Color.White
            End With

            txtFldSubTotal.BackColor = System.Drawing.Color.White
            txtFldAmountDue.BackColor = System.Drawing.Color.White

        End If

    ' The header, body and footer controls get the same read-only state so the whole certificate
    ' is styled as one; the valuation date picker is hidden on this form.
    UcPaymentHeader1.LoadTheme(blnReadOnly, m_objCP)
    UcPaymentHeader1.dpValuationDate.Visible = False
    UcFinalCertificateBody1.LoadTheme(blnReadOnly, m_objCP)
    UcPaymentFooter1.LoadTheme(blnReadOnly, m_objCP)
  End Sub

    ''' <summary>
    ''' Sets the data on the form
    ''' </summary>
    Private Sub SetData()

        ' Currency labels are set first so they are in place before any amounts are shown.
        SetCurrency()

        With UcPaymentHeader1

            .HeadingTop = ""
            .Heading = "Final Certificate"
            .HeadingBottom = ""

            .IssuerName = m_clsData.GetFormIssuedByName(False)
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
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

      'PAYMENT DUE DATE OR FINAL DATE OF PAYMENT
      If (m_clsData.FormVersion = "2011" Or m_clsData.FormVersion = "2014NHBC") Then
        ' The picker holds the due date, as ValidateForm, IssueForm and the 2011 report take it.
        .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        .dpFinalDate.Visible = True
      Else
        ' IssueForm makes this choice again after issuing, testing only for version 2011.
        .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
      End If

      ' The instruction number and certificate number labels are hidden on the header for this
      ' form.
      .lblInstructionNo.Visible = False
      .lblCertificateNumberLabel.Visible = False
    End With


    Dim decLine As Decimal
    'Line 1
    decLine = m_clsData.FinalContractSum
    ' The three source boxes are filled from stored values; RecalculateSum reads them back from
    ' their text, so the formatted text must stay parseable by CDec.
    txtFldContractSumAdjusted.Text = CAFgenConsts.FormatValue(decLine)

    Dim decAdvPayment As Decimal
    'Line2
    decAdvPayment = m_clsData.AdvancePayment
    txtFldAdvancePayment.Text = CAFgenConsts.FormatValue(decAdvPayment)


    Dim decpayandDed As Decimal
    'Line 6
    decpayandDed = m_clsData.GetTotalCertifiedAmountInJob()

    ' Previously certified is the total certified so far across the job, from
    ' GetTotalCertifiedAmountInJob.
    txtFldPreviouslyCertified.Text = CAFgenConsts.FormatValue(decpayandDed)

    m_blnIsVATApplied = m_clsData.IsVATApplied(False)

    ' The bottom panel is shown only when VAT applies.
    pnlBottom.Visible = m_blnIsVATApplied

    ' Calculate the Sum.
    RecalculateSum()
  End Sub

  ''' <summary>
  ''' saves the form data
  ''' </summary>
  ''' <returns>True when the form has been saved</returns>
  Public Function SaveForm() As Boolean

    ' When the contract sum box has focus, moving focus to txtCertificate makes it lose focus
    ' first, so its LostFocus handler validates and recalculates before the value is read below.
    txtCertificate.Focus()
    Dim strIssueDate As String = ""
    Dim strFinalDate As String = ""

    ' A picker whose CustomFormat is a single space is shown blank, and its date is saved as an
    ' empty string instead of its underlying Value.
    If UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then strIssueDate = UcPaymentHeader1.dpIssueDate.Value.ToString
    If UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then strFinalDate = UcPaymentHeader1.dpFinalDate.Value.ToString

        ' CDec throws if the box does not hold a number; the other arguments are passed as zero,
        ' empty and Nothing for this form.
        m_clsData.SaveFinalCertificate(CDec(txtFldContractSumAdjusted.Text), 0, "", _
         strFinalDate, strIssueDate, Nothing)
 

    ' Always True when no exception is raised.
    Return True
  End Function

  Private Sub RecalculateSum()


    Dim decAdjustedContractSum As Decimal = CDec(txtFldContractSumAdjusted.Text)

    Dim decAdvancePayment As Decimal = CDec(txtFldAdvancePayment.Text)

    Dim decSubTotal As Decimal

    ' Either branch subtracts the size of the advance: a sum of 100,000 with an advance of 5,000
    ' or of -5,000 gives 95,000 both ways.
    If decAdvancePayment = Math.Abs(decAdvancePayment) Then decSubTotal = decAdjustedContractSum - decAdvancePayment _
      Else decSubTotal = decAdjustedContractSum + decAdvancePayment
    

    txtFldSubTotal.Text = FormatValue(decSubTotal)

        Dim decPayandDed As Decimal
        decPayandDed = CDec(txtFldPreviouslyCertified.Text)


        Dim decAmountDue As Decimal
        ' Example: subtotal 95,000 with 98,000 previously certified gives -3,000, shown as 3,000
        ' in the box.
        decAmountDue = decSubTotal - decPayandDed

        txtFldAmountDue.Text = FormatValue(Math.Abs(decAmountDue))


    ' The words and the VAT helpers receive the signed amount, while the boxes show only its size.
    UcFinalCertificateBody1.AmountInWords = m_clsData.GetAmountInWords(decAmountDue, True)


        ' Zero counts as payable to the contractor.
        If decAmountDue >= 0 Then 'A positive value should be in Payable to Contractor Section of Amount Box
            UcFinalCertificateBody1.ToContractor()
        Else                      ' A Negative value should be in Receivable from Contractor Section of Amount Box
            UcFinalCertificateBody1.ToEmployer()
        End If

        If m_blnIsVATApplied Then
            With UcPaymentFooter1

                ' VAT figures are recomputed from the signed amount due on every recalculation and
                ' shown without sign, with the same currency symbol on both footer values.
                .VAT = m_clsData.VATRate
                .VATAmount = FormatValue(System.Math.Abs(m_clsData.GetVATAmount(decAmountDue)))
                .VATPlusNetAmount = FormatValue(Math.Abs(m_clsData.GetVATPlusNetAmount(decAmountDue)))
                .CurrencyValue1 = m_clsData.GetCurrency()
                .CurrencyValue2 = m_clsData.GetCurrency()

            End With

        End If

  End Sub

  ''' <summary>
  ''' Issue the Form
  ''' </summary>
  Private Sub IssueForm()
        ' The reason from the input box is stored with the issue, along with the date currently
        ' shown in the header.
        Dim strReason As String = ShowIssueReasonInputBox(m_objCP)
        m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, m_ProjectStore, strReason, UcPaymentHeader1.IssueDate)
    ' Saving after the issue writes the current boxes and dates, and LoadTheme then reapplies the
    ' styling from IsFormIssued, locking the contract sum box once the form counts as issued.
    SaveForm()
    LoadTheme(m_objCP)
    With UcPaymentHeader1
        ' Serial number and dates are reread after issuing so the header shows what m_clsData now
        ' holds.
        .SerialNo = m_clsData.SerialNo
        .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        'PAYMENT DUE DATE OR FINAL DATE OF PAYMENT
        If (m_clsData.FormVersion <> "2011") Then
            .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)

        Else
            .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        End If
    End With

    If m_clsData.IsFormIssued Then
    End If

    SetCurrency()

  End Sub

  ''' <summary>
  ''' Prepare to issue form
  ''' </summary>
  ''' <param name="strIssueDate">date that this form is to be issued</param>
  ''' <returns>whether or not the issue went ahead</returns>
  Public Function PrepareToIssue(Optional ByRef strIssueDate As String = "") As Boolean

    Dim strCaution As String = ""
    Dim strMessage As String = String.Empty
    ' Nothing is issued unless ValidateForm passes; otherwise its message is shown instead.
    If ValidateForm(strMessage) Then
      Dim blnIsIssuedFormsExistInContract As Boolean = m_clsData.IsIssuedFormsExistInContract()

      ' The ByRef issue date is set from the header as soon as validation passes, even if the user
      ' then declines.
      strIssueDate = UcPaymentHeader1.IssueDate

      ' When the contract has no issued form yet, an extra caution is appended to the warning.
      If blnIsIssuedFormsExistInContract = False Then
        strCaution = WARNING_FIRST_ISSUED_FORM
      End If

      ' Declining leaves the function without a Return, so it yields False, the default for
      ' Boolean.
      If MessageBox.Show(WARNING_ISSUE & strCaution & vbNewLine & "Do you want to continue?", _
         CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, _
          MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

        IssueForm()

        Return True
      End If
    Else
      MessageBox.Show(strMessage, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Return False
    End If

  End Function

  ''' <summary>
  ''' Validates the form before the change
  ''' </summary>
  ''' <param name="strMessage">The Validation message</param>
  ''' <returns>Whether or not the form is valid</returns>
  Public Function ValidateForm(ByRef strMessage As String) As Boolean

    Dim blnIsValid As Boolean = True

    ' Only version 2011 requires the due date picker to be filled; for other versions the form is
    ' valid and strMessage is left as passed in.
    If m_clsData.FormVersion = "2011" Then
      If UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
        blnIsValid = False
        strMessage = String.Format("You must select a Due Date to issue this form.{0}To correct this, choose a Due Date and try again.", Environment.NewLine)
      End If
    End If

    Return blnIsValid
  End Function

  ''' <summary>
  ''' gets the dirty form object
  ''' </summary>
  ''' <returns>the form object</returns>
  <CLSCompliant(False)>
  Public Function GetDirtyForm() As CaltaDor.FinalCertificateType

    Dim objCAFgenData As clsCAFgenData
    Dim objFixedData As clsCAFgenData

		Dim _domCAFgenDataClass As New Xml.XmlDocument
		Dim _domCAFgenDataFields As New Xml.XmlDocument


	  Dim _objTmp2 As CaltaDor.FinalCertificateType

	  ' The live data object is kept here so it can be restored after the copy has been saved
	  ' into.
	  objCAFgenData = m_clsData

		' Copy the m_clsData to mdom2 so as to get m_clsData out of scope for this
		' calculation as we dont want to affect m_clsData.
		Dim _dirtyStr As String = CType(m_clsData.Contract.getDOMNode(), Xml.XmlElement).OuterXml
		' Round-tripping through OuterXml and LoadXml gives the copy its own XML document, so
		' values saved into it do not reach the contract held by the live data.
		_domCAFgenDataClass.LoadXml(_dirtyStr)

        Dim _objTmp1 As ContractType = New ContractType(_domCAFgenDataClass)

		' Copy m_clsData to mdom2

		Dim _dirtyStr2 As String = CType(m_clsData.Form.GetDOMNode, Xml.XmlElement).OuterXml
		_domCAFgenDataFields.LoadXml(_dirtyStr2)
		_objTmp2 = New CaltaDor.FinalCertificateType(_domCAFgenDataFields)

        objFixedData = New clsCAFgenData(_objTmp1, Nothing, False)

		' Create a new clsCAFgenData object of the type of m_clsData

		objFixedData.Form = _objTmp2

		' SaveForm always writes into m_clsData, so swapping the copy in makes SaveForm fill it
		' with the current box values and dates.
		m_clsData = objFixedData

    Try
        ' An issued form is not saved, so its copy returns as it was; Finally restores the live
        ' data even if SaveForm throws, for example on a non-numeric contract sum.
        If Not m_clsData.IsFormIssued Then SaveForm()
    Finally
        m_clsData = objCAFgenData
    End Try

    Return _objTmp2

  End Function

    Private Sub txtFldContractSumAdjusted_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFldContractSumAdjusted.LostFocus

        ' The sum is recalculated only when ValidateValue accepts the box's contents, so an
        ' invalid entry leaves the previous totals shown.
        If ValidateValue(txtFldContractSumAdjusted) Then RecalculateSum()

    End Sub

    Private Sub AnyEditibleControl_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles txtFldContractSumAdjusted.TextChanged
        ' Only the contract sum box raises Dirty here; header edits arrive through
        ' UcPaymentHeader1_Dirty.
        MakeDirty()
    End Sub

    Private Sub SetCurrency()

        ' Every currency label and both footer currency values show the symbol from GetCurrency.
        lblPoundMiddle1.Text = m_clsData.GetCurrency
        lblPoundMiddle2.Text = m_clsData.GetCurrency
        lblPoundMiddle3.Text = m_clsData.GetCurrency
        lblPoundMiddle4.Text = m_clsData.GetCurrency
        lblPoundMiddle5.Text = m_clsData.GetCurrency

        UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency

        lblPoundMiddle1.Text = m_clsData.GetCurrency
        lblPoundMiddle2.Text = m_clsData.GetCurrency
        lblPoundMiddle3.Text = m_clsData.GetCurrency
        lblPoundMiddle4.Text = m_clsData.GetCurrency
        lblPoundMiddle5.Text = m_clsData.GetCurrency

        UcPaymentFooter1.CurrencyValue1 = m_clsData.GetCurrency
        UcPaymentFooter1.CurrencyValue2 = m_clsData.GetCurrency

    End Sub

  ''' <summary>
  ''' Update all the Companies on the user interface - should be called if any relevant company is updated
  ''' </summary>
  Public Sub UpdateCompaniesOnInterface()

    ' Get the payment header object so it can be updated.
    With UcPaymentHeader1
            ' Only issuer, employer and contractor are refreshed; works details stay as SetData
            ' set them.
            .IssuerName = m_clsData.GetFormIssuedByName(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)

            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)

            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)

    End With
  End Sub

#End Region

#Region "PROJECT STORE EVENT HANDLERS"
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the names and addresses they were issued with, so company changes are
        ' applied only while the form is editable.
        If IsReadOnly <> True Then
            UpdateCompaniesOnInterface()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Header edits mark the form dirty the same way as contract sum edits.
    ''' </summary>
    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        'Handle the event that was raised by the UC
        MakeDirty()
    End Sub
End Class
