' Provides the editor for an interim or progress payment certificate: it loads one form into a
' clsCAFgenData wrapper, pushes its values into the header, body and footer user controls, and
' recomputes retention, amount due, words and VAT whenever an amount, the issue date or the
' retention option changes. SaveForm copies the control values back into the data class, IssueForm
' issues and saves it, and GetDirtyForm saves into an XML copy without touching the live form. The
' constructor must set the data class and its Form before LoadTheme and SetData run, because both
' read from it. Option Compare Text makes every = string comparison here case-insensitive.
Option Compare Text
Option Strict Off

Imports System.Globalization
Imports CAFgenConsts.modPublicValues

''' <summary>CAFGen Payment Certificate editor for Standard Contracts</summary>
Public Class frmEditorProgress
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Raised through MakeDirty whenever the header or body control reports its own Dirty event.
    ''' </summary>
    Public Event Dirty()
    ''' <summary>
    ''' Raised by RecalculateSum with the shrunk pnlMain height after the VAT footer panel is
    ''' hidden.
    ''' </summary>
    Public Event pnlMainHeightChange(ByVal height As Integer)

#End Region 'Events

#Region "Variables"

    ''' <summary>Data class that stores the form in a DOM format.</summary>
    Private m_clsData As clsCAFgenData

    ''' <summary>
    ''' Chooses between the interim application layout (InterimDB05, InterimDB11) and the progress
    ''' certificate layout in SetData, and is passed to the clause and issue calls.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As SynoNia.ColourPalette
    ''' <summary>
    ''' Set in SetData; decides whether RecalculateSum fills the VAT footer or hides it.
    ''' </summary>
    Private m_blnHasVAT As Boolean
    ''' <summary>
    ''' True keeps the retention amount in the body as entered; False makes RecalculateSum derive it
    ''' from gross valuation and percentage. Changed by the retention options dialog.
    ''' </summary>
    Private m_blnIsRetentionManual As Boolean
    ''' <summary>
    ''' Kept only to hand to the retention options dialog; the data class holds its own reference.
    ''' </summary>
    Private m_objContract As CaltaDor.ContractType

#End Region 'Variables

#Region "Constructors"

    ''' <summary>Use this to the Editor form.</summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal form As CaltaDor.InterimCertificateType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette, ByVal ps As CAFProjectStore.ProjectStore)
        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Fields are stored first, then the data class is built and given the form, because
        ' LoadTheme reads IsFormIssued and SetData reads everything from m_clsData.
        m_enuFormType = formType
        m_objContract = contract
        m_objCP = objCP
        Me.m_ProjectStore = ps

        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        Me.LoadTheme(m_objCP)
        SetData()

    End Sub

#End Region 'Constructors

#Region "Subs"

    ''' <summary>
    ''' Declared WithEvents so CompanyDetailsChanged can refresh the company names and addresses on
    ''' the header.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    Public ReadOnly Property Title() As String
        Get
            ' For example, InstructionNo 3 and description "Payment" give "3. Payment".
            Return m_clsData.InstructionNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Issued forms are read-only; this also blocks company refreshes in
            ' m_ProjectStore_CompanyDetailsChanged.
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

    ''' <summary>
    ''' Event Handler for the IssueDateChanged event in UcPaymentHeader1
    ''' Warns about the retention when the IssueDate is before or after the
    ''' PracticalCompletionIssuedDate, then recalculates the sums
    ''' </summary>
    Private Sub UcPaymentHeader1_IssueDateChanged() Handles UcPaymentHeader1.IssueDateChanged
        Dim completionDate As String = m_clsData.PracticalCompletionIssuedDate
        ' ParseExact throws FormatException if the header text does not match the "dd MMMM yyyy"
        ' pattern exactly.
        Dim issueDate As DateTime = DateTime.ParseExact(UcPaymentHeader1.IssueDate, "dd MMMM yyyy", CultureInfo.InvariantCulture)
        If String.IsNullOrEmpty(completionDate) = False Then
            Dim practicalCompletionDate As DateTime = Date.Parse(completionDate)
            ' A negative day difference means the issue date falls before practical completion,
            ' giving the full retention warning; on or after it gives the half retention warning.
            ' For example, completion 10 March and issue 9 March give -1, so full retention.
            If DateDiff(DateInterval.Day, practicalCompletionDate, issueDate) < 0 Then
                MsgBox(WARNING_IC_FULL_RETENTION)
            ElseIf DateDiff(DateInterval.Day, practicalCompletionDate, issueDate) >= 0 Then
                MsgBox(WARNING_IC_HALF_RETENTION)
            End If
        End If
        ' The new date is stored in the data class before recalculating, because the parameterless
        ' RecalculateSum reads the amount payable back from m_clsData.
        m_clsData.UpdateDateOfIssue(UcPaymentHeader1.IssueDate)
        RecalculateSum()
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        ' A missing palette is replaced with a new default one so the controls always receive a
        ' palette.
        If objCP Is Nothing Then
            objCP = New SynoNia.ColourPalette()
        End If
        m_objCP = objCP

        ' A fixed mid-grey, 128 on every channel, behind the user controls.
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        ' The issued state is read once and passed to every control so all three switch to
        ' read-only together.
        Dim blnIsIssued As Boolean = m_clsData.IsFormIssued
        ' Under Option Compare Text this comparison ignores case.
        UcPaymentHeader1.is2011Revision = m_clsData.ContractRevision = "2011"
        UcPaymentHeader1.IsMW = True
        UcPaymentHeader1.LoadTheme(blnIsIssued, m_objCP)
        ' Hidden here; SetData makes it visible again for the 2011 progress certificate.
        UcPaymentHeader1.dpValuationDate.Visible = False
        UcPaymentBodyMW1.CurrencyValue1 = m_clsData.GetCurrency
        UcPaymentBodyMW1.LoadTheme(blnIsIssued, m_objCP)
        UcPaymentFooter1.LoadTheme(blnIsIssued, m_objCP)

    End Sub

    Private Sub SetData()

        Dim intInstructionNo As Integer
        Dim strVer As String = m_clsData.FormVersion

        'Use the Version property to display the correct upper text and label
        If (m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.InterimDB11) Then
            With UcPaymentHeader1
                .HeadingTop = "Application for"
                .Heading = "Interim Payment"
                If strVer = "2009" Then
                    .HeadingBottom = "DB"
                ElseIf strVer = "2011" Then
                    .HeadingBottom = "DB"
                End If
                .lblEmployerLabel.Text = ":To Employer"
                .lblIssuerLabel.Text = ":Employer's Agent"
                .lblContractorLabel.Text = ":From Contractor"
                .lblCertificateNumberLabel.Text = ":Application number"
                .IssuerName = m_clsData.IssuerFullString
                .IssuerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy)
                .EmployerName = m_clsData.EmployerName
                .EmployerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer)
                .ContractorName = m_clsData.ContractorName
                .ContractorAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Works)
                .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
                .SerialNo = m_clsData.SerialNo
                .JobReference = m_clsData.ContractReference
                ' intInstructionNo is reused below for the previously certified amount. CInt throws if
                ' InstructionNo is not numeric.
                intInstructionNo = CInt(m_clsData.InstructionNo)
                .InstructionNo = intInstructionNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                .IsMW = True
                .is2011Revision = True
            End With

            'End Set Data

            With UcPaymentBodyMW1
                Dim strClauseText As String
                ' The penultimate clause is shown only when the certificate is penultimate and the
                ' clause is also required.
                Dim blnPenultimate As Boolean = m_clsData.IsPenultimateCertificate
                blnPenultimate = blnPenultimate And m_clsData.IsPenultimateClauseRequired
                strClauseText = m_clsData.GetClauseWords(m_enuFormType, blnPenultimate, "")
                ' isPenultimate is a parameterised property that receives the form type and clause
                ' text with the flag.
                .isPenultimate(m_enuFormType, strClauseText) = blnPenultimate
                .GrossValuation = FormatValue(m_clsData.GrossValuation)
                .RetentionPercentage = CStr(m_clsData.RetentionPercentage)
                ' Uses the instruction number parsed in the header block above.
                .PreviousCertified = FormatValue(m_clsData.GetInterimPreviousCertifiedAmount(intInstructionNo))
                Try
                    ' Any failure from GetAmountPayable is ignored and the body keeps its previous
                    ' amount.
                    .AmountPayable = FormatValue(m_clsData.GetAmountPayable)
                Catch ex As Exception
                End Try
            End With
        Else
            With UcPaymentHeader1
                .HeadingTop = "Certificate of"
                .Heading = "Progress Payment"


                ' Only the 2011 version shows the due date, valuation date and final payment
                ' label; other versions show the final date of payment in the FinalDate field.
                If strVer = "2011" Then
                    If Not m_clsData.IsFormIssued Then
                        ' The minimum issue date is set only while the form is unissued, so an
                        ' issued form shows its stored date without that bound.
                        .IssueDateMinValue = m_clsData.LastIssuedCertificateDate
                    End If
                    .Heading = "Interim Certificate"
                    .HeadingTop = ""
                    .HeadingBottom = ""
                    .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
                    .txtFinalDate.Text = ":Due date"
                    .txtValuationDate.Visible = True
                    .dpValuationDate.Visible = True
                    .ValuationDate = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
                    .dpFinalDate.Visible = True
                    .IsMW = True
                    .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)

                    .is2011Revision = True
                    .IsMW = True
                    UcPaymentBodyMW1.is2011Revision = True
                    .TextBox10.Text = ":Contract Dated"

                    ' If the issue date cannot be read, the picker's MinDate is used so the header
                    ' still holds a valid date.
                    Try
                        .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                    Catch ex As Exception
                        .IssueDate = .dpIssueDate.MinDate
                    End Try
                Else
                    .HeadingBottom = ""
                    .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
                    .is2011Revision = False
                    UcPaymentBodyMW1.is2011Revision = False
                    .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                End If

                .IssuerName = m_clsData.IssuerFullString
                .IssuerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy)
                .EmployerName = m_clsData.EmployerName
                .EmployerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer)
                .ContractorName = m_clsData.ContractorName
                .ContractorAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Works)
                .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
                .SerialNo = m_clsData.SerialNo
                .JobReference = m_clsData.ContractReference
                ' CInt throws if InstructionNo is not numeric, which stops SetData and so the
                ' constructor.
                intInstructionNo = CInt(m_clsData.InstructionNo)
                .InstructionNo = intInstructionNo
            End With
            'End With Set data

            With UcPaymentBodyMW1
                Dim strClauseText As String
                Dim blnPenultimate As Boolean = m_clsData.IsPenultimateCertificate
                blnPenultimate = blnPenultimate And m_clsData.IsPenultimateClauseRequired
                strClauseText = m_clsData.GetClauseWords(m_enuFormType, blnPenultimate, "")
                .isPenultimate(m_enuFormType, strClauseText) = blnPenultimate
                .GrossValuation = FormatValue(m_clsData.GrossValuation)
                .RetentionPercentage = CStr(m_clsData.RetentionPercentage)
                ' This branch reads the previously certified amount through
                ' GetInterimPreviousCertifiedAmount2 and also loads payment notices, which the
                ' interim branch leaves unset.
                .PreviousCertified = FormatValue(m_clsData.GetInterimPreviousCertifiedAmount2(intInstructionNo))
                .PaymentNotices = FormatValue(m_clsData.GetPaymentNoticesAmount)

                Try
                    .AmountPayable = FormatValue(m_clsData.GetAmountPayable)
                Catch ex As Exception
                End Try
            End With


        End If

        ' Both flags are read after the controls are filled and before the first recalculation,
        ' which depends on them.
        Me.m_blnHasVAT = m_clsData.IsVATApplied
        Me.m_blnIsRetentionManual = m_clsData.IsInterimRetentionManual
        RecalculateSum(UcPaymentBodyMW1.GrossValuation - UcPaymentBodyMW1.PaymentNotices)
    End Sub

    Public Function SaveForm() As Boolean
        ' Focus moves first so the values below are read after any focus-leave handling in the box
        ' being edited.
        UcPaymentBodyMW1.txtCertificate.Focus()
        Dim dGross As Decimal = UcPaymentBodyMW1.GrossValuation
        Dim dDueThisCertificateText As Decimal
        Dim dPaymentNotices As Decimal = UcPaymentBodyMW1.PaymentNotices
        ' AmountPayable holds the retention amount computed in RecalculateSum, so this is gross
        ' valuation less retention; for example 10,000 less 500 gives 9,500.
        dDueThisCertificateText = dGross - CDec(UcPaymentBodyMW1.AmountPayable)
        Dim dDueThisCertificate As Decimal = CDec(UcPaymentBodyMW1.NetAmount)
        Dim dRetention As Decimal

        Dim strIssueDate As String = ""

        ' A CustomFormat of a single space marks a picker with no date, which is saved as an empty
        ' string.
        If UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            strIssueDate = UcPaymentHeader1.dpIssueDate.Value.ToString
        End If

        Dim strFinalDate As String = ""

        If UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            strFinalDate = UcPaymentHeader1.dpFinalDate.Value.ToString
        End If

        Dim strVD As String = ""
        If UcPaymentHeader1.dpValuationDate.CustomFormat <> " " Then
            strVD = UcPaymentHeader1.dpValuationDate.Value.ToString
        End If

        '5.1.0.12893
        dRetention = CDec(UcPaymentBodyMW1.AmountPayable)

        ' The final payment label text is passed as it stands, even for versions that never fill
        ' it.
        m_clsData.SaveInterimFormMW(dGross, dDueThisCertificateText, dDueThisCertificate, m_blnIsRetentionManual, dPaymentNotices, strFinalDate, strIssueDate, strVD, dRetention, UcPaymentHeader1.lblFinalPayment2011.Text)

        Return True
    End Function

    ''' <summary>
    ''' Recaluclates the second column in the Amount specified column
    ''' </summary>
    Private Sub RecalculateSum(ByVal value As Decimal)

        Dim dDueThisCertificate As Decimal

        With UcPaymentBodyMW1

            'Do this only if it is in automatic selection mode
            If m_blnIsRetentionManual Then
                ' In manual mode the entered amount is only re-formatted, never derived.
                .AmountPayable = CAFgenConsts.modPublicValues.FormatValue(CDec(UcPaymentBodyMW1.AmountPayable))
            Else
                ' Automatic mode: gross times percentage over 100. For example, gross 10,000 and
                ' percentage 5 give 500.
                .AmountPayable = CAFgenConsts.modPublicValues.FormatValue(CDec(UcPaymentBodyMW1.GrossValuation) * CDec(UcPaymentBodyMW1.RetentionPercentage / 100))
            End If
            ' Previously certified is subtracted from the retention value; for example 500 less
            ' 200 gives 300, and payment notices of 50 then leave 250.
            dDueThisCertificate = .AmountPayable - m_clsData.GetInterimPreviousCertifiedAmount2(CInt(m_clsData.InstructionNo), False, False)

            If .PaymentNotices <> 0 Then
                dDueThisCertificate -= .PaymentNotices
            End If

            .NetAmount = CAFgenConsts.modPublicValues.FormatValue(dDueThisCertificate)
            ' Words and the VAT figures below use the unrounded dDueThisCertificate, not the
            ' formatted NetAmount text.
            .AmountInWords = m_clsData.GetAmountInWords(dDueThisCertificate, False)
        End With

        ' With VAT the footer is filled from the same due amount; without it the footer panel is
        ' collapsed.
        If m_blnHasVAT = True Then
            With Me.UcPaymentFooter1
                .VAT = m_clsData.VATRate
                .VATAmount = FormatValue(m_clsData.GetVATAmount(dDueThisCertificate))
                .VATPlusNetAmount = FormatValue(m_clsData.GetVATPlusNetAmount(dDueThisCertificate))
                .CurrencyValue1 = m_clsData.GetCurrency
                .CurrencyValue2 = m_clsData.GetCurrency
            End With
        Else
            '2.2.0.1953 Mod to fix White space display bug
            Me.pnlBottom.Visible = False
            Me.pnlBottom.Visible = False
            '2.2.0.1953 - resizing contract control to hide when Vat isn't applicable
            Me.pnlMain.Height -= Me.pnlBottom.Height
            Me.pnlBottom.Height = 0
            Me.pnlMain.BackColor = Color.White
            ' Lets the host resize its own container to the new panel height.
            RaiseEvent pnlMainHeightChange(Me.pnlMain.Height)
        End If

    End Sub

    Private Sub IssueForm()
        ' The issue reason is asked for before issuing and passed to the data class with the
        ' header's issue date.
        Dim strResult As String = ShowIssueReasonInputBox(m_objCP)
        m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), m_ProjectStore, strResult, UcPaymentHeader1.IssueDate)
        ' Saved after issuing so the stored values reflect the issued state; LoadTheme then
        ' switches the controls to read-only.
        SaveForm()
        Me.LoadTheme(m_objCP)
        With UcPaymentHeader1
            .SerialNo = m_clsData.SerialNo
            ' Non-2011 forms reload both dates from the data class; 2011 forms keep the chosen
            ' issue date and refresh only the due date.
            If m_clsData.FormVersion <> "2011" Then
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
            Else
                .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            End If
        End With
    End Sub

    Public Function PrepareToIssue(Optional ByRef strIssueDate As String = "") As Boolean
        Dim strWarning As String = ""
        Dim strMessage As String = String.Empty
        ' Errors stop issuing with an information message; warnings are folded into the
        ' confirmation prompt.
        Dim result As enuFormValidationResult = ValidateForm(strMessage)
        If result = enuFormValidationResult.Error Then
            MessageBox.Show(strMessage, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            Dim blnIsIssuedFormExist As Boolean = m_clsData.IsIssuedFormsExistInContract
            ' The caller's issue date is filled before confirmation, so it holds the header date
            ' even when the user answers No.
            strIssueDate = UcPaymentHeader1.IssueDate
            If blnIsIssuedFormExist = False Then
                ' The first issued form in the contract adds its own warning ahead of any
                ' validation warning.
                strWarning = WARNING_FIRST_ISSUED_FORM
            End If
            If result = enuFormValidationResult.Warning Then
                strWarning = strWarning & vbNewLine & strMessage
            End If
            If MessageBox.Show(WARNING_ISSUE & strWarning & vbNewLine & "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                IssueForm()
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Validates the form, however it is a partial validation as the form is already checked for empty fields.
    ''' </summary>
    Private Function ValidateForm(ByRef strMessage As String) As enuFormValidationResult
        ' Only the 2011 version is checked; every other version returns OK with the message left
        ' as passed in.
        Dim result As enuFormValidationResult = enuFormValidationResult.OK
        If m_clsData.FormVersion = "2011" Then
            ' A blank due date picker is the only Error result and returns before the retention
            ' check.
            If UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
                result = enuFormValidationResult.Error
                strMessage = WARNING_MISSING_DUE_DATE
                Return result
            End If

            Dim completionDate As String = m_clsData.PracticalCompletionIssuedDate
            Dim issueDate As DateTime
            ' An empty header date falls back to the stored issue date; CDate parses with the
            ' current culture, unlike the invariant parse in the issue date handler.
            If UcPaymentHeader1.IssueDate = String.Empty Then
                issueDate = CDate(m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate))
            Else
                issueDate = CDate(UcPaymentHeader1.IssueDate)
            End If
            If String.IsNullOrEmpty(completionDate) = False Then
                Dim practicalCompletionDate As DateTime = Date.Parse(completionDate)
                If DateDiff(DateInterval.Day, practicalCompletionDate, issueDate) < 0 Then
                    strMessage = WARNING_IC_FULL_RETENTION
                ElseIf DateDiff(DateInterval.Day, practicalCompletionDate, issueDate) >= 0 Then
                    strMessage = WARNING_IC_HALF_RETENTION
                End If
                ' Any practical completion date yields a Warning whose message depends on whether
                ' the issue date is before, or on and after, that date.
                result = enuFormValidationResult.Warning
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Every amount box that loses focus in the body triggers a full recalculation.
    ''' </summary>
    Private Sub UcPaymentBodyMW1_LostFocusOnTextBox(ByVal value As Decimal) Handles UcPaymentBodyMW1.LostFocusOnTextBox

        RecalculateSum(value)

    End Sub

    Private Sub UcPaymentBodyMW1_Dirty() Handles UcPaymentBodyMW1.Dirty

        MakeDirty()

    End Sub

    <CLSCompliant(False)>
    Public Function GetDirtyForm() As CaltaDor.InterimCertificateType
        Dim clientData As clsCAFgenData
        Dim tempData As clsCAFgenData
        Dim strContractXml As String
        Dim strInterimForm As String
        ' The contract and form are copied by serialising their DOM nodes to XML and loading them
        ' into new documents, so saving into the copy leaves the live form unchanged.
        Dim contractDom As New System.Xml.XmlDocument
        Dim formDom As New System.Xml.XmlDocument

        'save the current client data
        clientData = m_clsData
        strContractXml = CType(m_clsData.Contract.getDOMNode(), System.Xml.XmlElement).OuterXml

        contractDom.LoadXml(strContractXml)
        Dim ctrTemp As New CaltaDor.ContractType(contractDom)

        strInterimForm = CType(m_clsData.Form.GetDOMNode(), System.Xml.XmlElement).OuterXml
        formDom.LoadXml(strInterimForm)
        Dim tempForm As New CaltaDor.InterimCertificateType(formDom)

        'Load a brand new clsCAFgenData without a ProjectStore
        tempData = New clsCAFgenData(ctrTemp, Nothing, False)
        'Load the form to save into the temp data
        tempData.Form = tempForm
        ' SaveForm writes into m_clsData, so the copy is swapped in for the save and the Finally
        ' block puts the original back even if saving throws.
        m_clsData = tempData
        Try
            ' Issued forms are returned as an unmodified copy.
            If m_clsData.IsFormIssued = False Then
                SaveForm()
            End If
        Finally
            'Restore the original client data
            m_clsData = clientData
        End Try

        Return tempForm

    End Function

    Private Sub ShowRetentionOptionsForm()

        Try
            Dim blnIsFormIssued As Boolean = m_clsData.IsFormIssued
            With UcPaymentBodyMW1
                ' The dialog starts from the current manual flag, retention amount, gross and
                ' percentage; when it raises SetRetentionAmount the handler below updates this
                ' form.
                Using frmOptions As New frmEditorRetentionOptions(m_objContract, blnIsFormIssued, m_blnIsRetentionManual, CDec(.AmountPayable), CDec(.GrossValuation), CSng(.RetentionPercentage))
                    AddHandler frmOptions.SetRetentionAmount, AddressOf SetRetentionAmount
                    frmOptions.LoadTheme(Me.IsReadOnly, Nothing)
                    frmOptions.ShowDialog()
                    ' The handler is removed before the dialog is disposed; any exception from
                    ' building or showing the dialog is ignored.
                    RemoveHandler frmOptions.SetRetentionAmount, AddressOf SetRetentionAmount
                End Using
            End With
        Catch ex As Exception
        End Try

    End Sub

    Private Sub UcPaymentBodyMW1_ShowRetentionOptionsForm() Handles UcPaymentBodyMW1.ShowRetentionOptionsForm

        ShowRetentionOptionsForm()

    End Sub

    Private Sub SetRetentionAmount(ByVal isManual As Boolean, ByVal retentionAmount As Decimal)

        ' The flag is set before recalculating: if the option is automatic, RecalculateSum
        ' replaces the amount just written with gross times percentage.
        m_blnIsRetentionManual = isManual
        UcPaymentBodyMW1.AmountPayable = CAFgenConsts.modPublicValues.FormatValue(retentionAmount)
        RecalculateSum(UcPaymentBodyMW1.GrossValuation)

    End Sub

    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor fields; works, dates and amounts stay as
    ''' they are.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()

        With UcPaymentHeader1
            .IssuerName = m_clsData.IssuerFullString
            .IssuerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor)
        End With

    End Sub

    Private Sub frmEditorProgress_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Not Me.IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If
    End Sub

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Reclaculates the second column in the Amount specified column
    ''' </summary>
    Private Sub RecalculateSum()
        With UcPaymentBodyMW1

            '5.1.0.10745 Update RetentionPercentage here because this value can be
            '    changed in the Settings from the main rather than the editor form

            .RetentionPercentage = CStr(m_clsData.RetentionPercentage)

            ' This passes two extra False arguments that SetData does not pass.
            .PreviousCertified = FormatValue(m_clsData.GetInterimPreviousCertifiedAmount(CInt(m_clsData.InstructionNo), False, False))


            Try
                ' A failure leaves the body's current amount in place, and the calculation below
                ' still runs.
                .AmountPayable = FormatValue(m_clsData.GetAmountPayable())
            Catch ex As Exception
            End Try

            RecalculateSum(.GrossValuation - .PaymentNotices)
        End With

    End Sub

#End Region 'Subs

End Class
