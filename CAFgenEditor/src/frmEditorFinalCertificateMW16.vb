' Edits and issues a final certificate for four 2016 form types. The constructor wraps the form
' and contract in a clsCAFgenData, styles the controls by whether the form is issued, fills the
' header and amount boxes, then works out the amount due. The two amount boxes are checked and
' recalculated when they lose focus, and any change to them or to the header raises Dirty.
' PrepareToIssue validates, asks the user to confirm, issues the form and saves the on-screen
' values. GetDirtyForm returns a detached copy that holds the unsaved edits. Option Compare Text
' makes the string comparisons here case-insensitive.
Option Compare Text

Imports SynoNia
Imports CaltaDor

Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

Public Class frmEditorFinalCertificateMW16
    ''' <summary>
    ''' Raised through MakeDirty when either amount box's text changes or the payment header reports
    ''' a change; text set inside the constructor also raises it, but no handler can be attached yet
    ''' at that point.
    ''' </summary>
    Public Event Dirty()
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objContract As ContractType
    Private m_objCP As ColourPalette
    Private m_blnIsVATApplied As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so CompanyDetailsChanged can refresh the party details; the same store
    ''' is passed to clsCAFgenData and to IssueForm.
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore

#Region " Constructor"
    <System.CLSCompliant(False)> _
    Public Sub New(ByVal form As FinalCertificateType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As ColourPalette, ByVal ps As ProjectStore)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_enuFormType = formType
        m_objCP = objCP
        m_objContract = contract
        m_ProjectStore = ps

        ' Must exist before LoadTheme and SetData run, since both read IsFormIssued and the form's
        ' values from it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        LoadTheme(m_objCP)
        SetData()

        If m_clsData.IsFormIssued Then
        End If
        SetCurrency()
    End Sub
#End Region

#Region " Readonly Properties"
    Public ReadOnly Property Title() As String
        Get
            ' Builds the tab caption from the instruction number and form description, for example
            ' instruction 3 gives "3. " followed by the description.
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

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    Public Overloads Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        ' A missing palette falls back to a new default ColourPalette, so the rest of the styling
        ' never sees Nothing.
        If objCP Is Nothing Then
            objCP = New ColourPalette()
        End If
        m_objCP = objCP
        Me.BackColor = Color.FromArgb(128, 128, 128)
        Dim IsFormIssued As Boolean = m_clsData.IsFormIssued

        ' Unissued forms get editable, bordered amount boxes with focus on the contract sum;
        ' issued forms get read-only, borderless boxes with the same white background.
        If Not IsFormIssued Then
            With txtFldContractSumAdjusted
                .ReadOnly = False
                .BorderStyle = BorderStyle.FixedSingle
                .BackColor = Color.White
                .Focus()
            End With
            With txtFldAmountPreviouslyCertified
                .ReadOnly = False
                .BorderStyle = BorderStyle.FixedSingle
                .BackColor = Color.White
            End With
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
        End If
        ' Header and body take the same issued flag so every part of the form locks or unlocks
        ' together.
        UcPaymentHeader1.LoadTheme(IsFormIssued, m_objCP)
        UcPaymentHeader1.dpValuationDate.Visible = False

        UcFinalCertificateBody1.LoadTheme(IsFormIssued, m_objCP)
    End Sub
#End Region

#Region "SetData"
    Private Sub SetData()
        Dim strVersion As String = m_clsData.FormVersion
        With UcPaymentHeader1
            .HeadingTop = ""
            .Heading = "Final Certificate"

            ' Any other form type leaves the form-of-contract label as it was.
            Select Case m_enuFormType
                Case CAFgenConsts.modPublicValues.FormType.FinalCertMW16
                    FormOfContract.Text = "MW"
                Case CAFgenConsts.modPublicValues.FormType.FinalCertMWD16
                    FormOfContract.Text = "MWD"
                Case CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT16
                    FormOfContract.Text = "MW/SCOT"
                Case CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT16
                    FormOfContract.Text = "MWD/SCOT"
            End Select

            ' The due date is shown here in short format, while IssueForm later rewrites it in
            ' long format.
            .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
            .txtFinalDate.Text = ":Due date"

            .lblIssueDateLabel.Visible = True
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .dpIssueDate.Visible = True

            .dpFinalDate.Visible = True
            .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            .lblFinalPayment2011.Visible = True
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False

            .is2011Revision = True
            .IsMW = True
            Me.txtNote2.Text = "Contract Sum adjusted, as described in accordance with the relevant provision" + vbNewLine + _
             "(calculation attached) ........................................................................................................"
            Me.TextBox3.Text = "Total amounts previously certified for payment and payments in " + vbNewLine + _
            "respect of any payment notices ................................................................................................"
            Me.TextBox1.Text = "Amount due ..................................................................................."

            UcFinalCertificateBody1.is2016 = True
            .HeadingBottom = ""

            .IssuerName = m_clsData.Issuer
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)

            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
            contractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

            .SerialNo = m_clsData.SerialNo
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .lblInstructionNo.Visible = False
            .lblCertificateNumberLabel.Visible = False
        End With

        Dim ContractSum As Decimal = m_clsData.FinalContractSum
        txtFldContractSumAdjusted.Text = FormatValue(ContractSum)

        Dim amtPreviouslyCertified As Decimal
        Dim strprevCertAmount = m_clsData.GetPrevCertAmount()

        ' An unissued form in a contract with at least one issued interim certificate takes the
        ' last gross deduction after reimbursement. Otherwise it takes the stored amount, and if
        ' none is stored it stays 0. Because And is not short-circuiting, GetIssuedForms is
        ' evaluated even for issued forms.
        If Not m_clsData.IsFormIssued And m_objContract.GetIssuedForms().GetInterimCertificateCount() > 0 Then
            amtPreviouslyCertified = m_clsData.LastGrossDeductionAfterReimbursement
        ElseIf Not ((String.IsNullOrEmpty(strprevCertAmount))) Then
            ' The stored string is converted implicitly to Decimal.
            amtPreviouslyCertified = strprevCertAmount
        End If

        ' Kept as the fallback that the previously certified box returns to when an edit fails
        ' validation.
        m_AmountPreviouslyCertified = amtPreviouslyCertified

        txtFldAmountPreviouslyCertified.Text = FormatValue(m_AmountPreviouslyCertified)

        m_blnIsVATApplied = m_clsData.IsVATApplied()
        ' Both amount boxes now hold formatted numbers, which RecalculateSum needs for its CDec
        ' calls.
        RecalculateSum()
    End Sub

    Public Function SaveForm() As Boolean
        ' Moving focus fires LostFocus on whichever amount box is being edited, so its validation
        ' and recalculation run before the box values are read.
        txtCertificate.Focus()

        Dim strIssueDate As String = ""
        ' A CustomFormat of a single space marks a date picker with no date chosen, which is saved
        ' as an empty string.
        If (UcPaymentHeader1.dpIssueDate.CustomFormat <> " ") Then
            strIssueDate = UcPaymentHeader1.dpIssueDate.Value.ToString
        End If
        Dim strFinalDate As String = ""
        If (UcPaymentHeader1.dpFinalDate.CustomFormat <> " ") Then
            strFinalDate = UcPaymentHeader1.dpFinalDate.Value.ToString
        End If

        m_clsData.SaveFinalCertificate(txtFldContractSumAdjusted.Text, txtFldAmountPreviouslyCertified.Text, "", strFinalDate, strIssueDate, UcPaymentHeader1.lblFinalPayment2011.Text)

        ' Always returns True; it has no failure path of its own.
        Return True
    End Function

    Private Sub RecalculateSum()

        ' CDec throws on text that is not numeric, so this relies on SetData or the LostFocus
        ' validators having left formatted numbers in both boxes.
        Dim ContractSum As Decimal = CDec(txtFldContractSumAdjusted.Text)
        Dim PrevValue As Decimal = CDec(txtFldAmountPreviouslyCertified.Text)
        Dim AmountDue As Decimal

        ' Both branches come to the contract sum minus the absolute previous amount. For example,
        ' 100000 with 80000 gives 20000, and 100000 with -80000 gives 100000 + (-80000) = 20000.
        If PrevValue = System.Math.Abs(PrevValue) Then
            AmountDue = ContractSum - PrevValue
        Else
            AmountDue = ContractSum + PrevValue
        End If

        ' The box shows the size only, and the sign picks the direction. A sum of 50000 against
        ' 60000 previously certified gives -10000, so 10,000 is shown and it is marked as due to
        ' the employer. Zero counts as due to the contractor.
        txtFldAmountDifference.Text = FormatValue(System.Math.Abs(AmountDue))
        UcFinalCertificateBody1.AmountInWords = m_clsData.GetAmountInWords(AmountDue, True)

        If AmountDue < 0 Then
            UcFinalCertificateBody1.ToEmployer()
        Else
            UcFinalCertificateBody1.ToContractor()
        End If
    End Sub

    Private Sub IssueForm()
        Dim strReason As String = modPublicMethods.ShowIssueReasonInputBox(m_objCP)
        ' Issues first, then saves the current box values into the issued form.
        m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, m_ProjectStore, strReason, UcPaymentHeader1.IssueDate)
        SaveForm()

        ' - Now make every thing grey and refresh form header.
        LoadTheme(m_objCP)
        ' LoadTheme has just re-read IsFormIssued and locked the boxes; the header is then
        ' refreshed with the serial number and dates produced by issuing.
        With UcPaymentHeader1
            .SerialNo = m_clsData.SerialNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        End With
    End Sub
    Public Function PrepareToIssue(Optional ByRef strIssueDate As String = "") As Boolean
        Dim strMessage As String = ""
        Dim blnOK As Boolean = False
        Dim strIssueErrorMessage = String.Empty
        blnOK = ValidateForm(strIssueErrorMessage)

        If blnOK Then
            Dim blnFound As Boolean = m_clsData.IsIssuedFormsExistInContract
            ' The ByRef issue date is filled in before the user confirms, so the caller receives
            ' it even if they decline.
            strIssueDate = UcPaymentHeader1.IssueDate
            If Not blnFound Then strMessage = modPublicMethods.WARNING_FIRST_ISSUED_FORM
            ' The first-issue warning is added only when the contract has no issued forms yet.
            ' Answering No skips the Return True and the function ends returning False.
            If MessageBox.Show(modPublicMethods.WARNING_ISSUE & strMessage & vbNewLine & "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                IssueForm()
                Return True
            End If
        Else
            System.Windows.Forms.MessageBox.Show(strIssueErrorMessage, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    Public Function ValidateForm(ByRef strMessage As String) As Boolean
        Dim canIssue As Boolean = True
        ' The only check: a 2016 form with no due date chosen cannot be issued. In all other cases
        ' strMessage is left untouched.
        If (m_clsData.FormVersion = "2016") AndAlso (UcPaymentHeader1.dpFinalDate.CustomFormat = " ") Then
            canIssue = False
            strMessage = String.Format("You must select a Due Date to issue this form.{0}To correct this, choose a Due Date and try again.", Environment.NewLine)
        End If
        Return canIssue
    End Function

    <System.CLSCompliant(False)> Public Function GetDirtyForm() As FinalCertificateType
        Dim temp As clsCAFgenData
        Dim tempData As clsCAFgenData = m_clsData

        'Copy the Contract to make sure that no modifications are created at the contract level itself
        Dim tempDoc As New Xml.XmlDocument
        ' Round-tripping through OuterXml builds separate contract and form objects, so saving
        ' into them cannot change the live contract.
        Dim strXML As String = m_clsData.Contract.getDOMNode.OuterXml
        tempDoc.LoadXml(strXML)
        Dim tempContract As New ContractType(tempDoc)

        'Copy the form to make sure that saving the form does not make the form dirty
        Dim tempFormDoc As New Xml.XmlDocument
        Dim strFormXML As String = m_clsData.Form.GetDOMNode.OuterXml
        tempFormDoc.LoadXml(strFormXML)
        Dim tempForm As New FinalCertificateType(tempFormDoc)

        ' The copy has no project store. m_clsData is swapped to it only for the SaveForm call, so
        ' the on-screen values land in the copy and the original is restored.
        temp = New clsCAFgenData(tempContract, Nothing, False) 'This is a copy of m_clsData to avoid saving m_clsData which will make the form dirty
        temp.Form = tempForm
        m_clsData = temp
        ' An issued form's copy is returned exactly as stored, without on-screen values.
        If Not m_clsData.IsFormIssued Then SaveForm()
        m_clsData = tempData
        Return tempForm
    End Function

#End Region

#Region " Control Events"
    Private Sub txtFldContractSumAdjusted_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldContractSumAdjusted.LostFocus
        ' The contract sum is recalculated only after ValidateValue accepts the text.
        If ValidateValue(txtFldContractSumAdjusted) Then RecalculateSum()
    End Sub
    Private Sub txtFldAmountPreviouslyCertified_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldAmountPreviouslyCertified.LostFocus
        ' When the edit fails validation, the box falls back to the last accepted amount. A valid
        ' edit becomes the new fallback before recalculating.
        If ValidateValueWithDefault(txtFldAmountPreviouslyCertified, m_AmountPreviouslyCertified) Then
            m_AmountPreviouslyCertified = FormatValue(txtFldAmountPreviouslyCertified.Text)
            RecalculateSum()
        End If
    End Sub

    ''' <summary>
    ''' The last accepted previously certified amount: set in SetData and after each valid edit, and
    ''' read only as the validation fallback.
    ''' </summary>
    Private m_AmountPreviouslyCertified As Decimal

    ''' <summary>
    ''' Covers only the two editable amount boxes; the calculated difference box does not mark the
    ''' form dirty.
    ''' </summary>
    Private Sub AnyEditibleControl_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles txtFldAmountPreviouslyCertified.TextChanged, txtFldContractSumAdjusted.TextChanged
        MakeDirty()
    End Sub

#End Region

    Private Sub SetCurrency()
        ' All three currency labels show the contract's currency symbol from m_clsData.
        lblPoundMiddle1.Text = m_clsData.GetCurrency
        lblPoundMiddle2.Text = m_clsData.GetCurrency
        lblPoundMiddle3.Text = m_clsData.GetCurrency

        lblPoundMiddle1.Text = m_clsData.GetCurrency
        lblPoundMiddle2.Text = m_clsData.GetCurrency
        lblPoundMiddle3.Text = m_clsData.GetCurrency
    End Sub

    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.Issuer
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
        End With
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Only unissued forms follow company detail changes, so an issued certificate keeps the
        ' party names and addresses it was issued with.
        If (Not Me.IsReadOnly) Then
            UpdateCompaniesOnInterface()
        End If
    End Sub
    ''' <summary>
    ''' Forwards edits made inside the payment header, such as date changes, as this form's Dirty
    ''' event.
    ''' </summary>
    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()
    End Sub
End Class
