Option Compare Text

Imports SynoNia
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFgenConsts
Imports CAFProjectStore
Imports CAFgenEditor.modPublicMethods

Public Class frmEditorInterimMW16
    <CLSCompliant(False)>
    Public Sub New(ByVal form As InterimCertificateType, ByVal formType As modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As SynoNia.ColourPalette, ByVal ps As ProjectStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_enuFormType = formType
        m_objContract = contract
        m_objCP = objCP
        m_ProjectStore = ps

        ' The data wrapper must exist before LoadTheme and SetData, because both read from it.
        m_clsData = New CAFgenEditor.clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        ' LoadTheme hides the valuation date picker, and SetData runs afterwards and shows it
        ' again. Reversing the two calls would leave it hidden.
        LoadTheme(m_objCP)

        SetData()

    End Sub

    Public Event Dirty()
    Public Event pnlMainHeightChange(ByVal height As Integer)
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As ColourPalette
    Private m_blnHasVAT As Boolean
    Private m_blnIsRetentionManual As Boolean
    Private m_objContract As ContractType
    Private WithEvents m_ProjectStore As ProjectStore

    Public ReadOnly Property Title() As String
        Get
            Return m_clsData.InstructionNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' A form becomes read-only once it has been issued.
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

    Private Sub UcPaymentHeader1_IssueDateChanged() Handles UcPaymentHeader1.IssueDateChanged
        ' A blank practical completion date skips both warnings, but the issue date is still
        ' stored and the sum recalculated.
        Dim strPracticalCompletionDate As String = m_clsData.PracticalCompletionIssuedDate
        ' ParseExact throws if the header date is not in "dd MMMM yyyy" form.
        Dim dtmInterimDate As Date = Date.ParseExact(UcPaymentHeader1.IssueDate, "dd MMMM yyyy", System.Globalization.CultureInfo.InvariantCulture)

        If Not String.IsNullOrEmpty(strPracticalCompletionDate) Then
            Dim d As Date = Date.Parse(strPracticalCompletionDate)
            ' An issue date before practical completion gives the full retention warning. The same
            ' day or later gives the half retention warning.
            If DateDiff(DateInterval.Day, d, dtmInterimDate) < 0 Then
                MsgBox(WARNING_IC_FULL_RETENTION)
            ElseIf DateDiff(DateInterval.Day, d, dtmInterimDate) >= 0 Then
                MsgBox(WARNING_IC_HALF_RETENTION)
            End If
        End If
        m_clsData.UpdateDateOfIssue(UcPaymentHeader1.IssueDate)
        RecalculateSum()
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        ' Load colour palette
        If objCP Is Nothing Then objCP = New ColourPalette

        m_objCP = objCP
        Me.BackColor = Color.FromArgb(128, 128, 128)

        Dim blnIsReadOnly As Boolean = m_clsData.IsFormIssued

        UcPaymentHeader1.is2011Revision = True
        UcPaymentHeader1.IsMW = True
        UcPaymentHeader1.LoadTheme(blnIsReadOnly, m_objCP)
        UcPaymentHeader1.dpValuationDate.Visible = False
        UcPaymentBodyMW1.CurrencyValue1 = m_clsData.GetCurrency

        UcPaymentBodyMW1.LoadTheme(blnIsReadOnly, m_objCP)
    End Sub

    Private Sub SetData()
        Dim strFormVersion As String = m_clsData.FormVersion
        Dim intInstructionNo As Integer

        With UcPaymentHeader1
            .Heading = "Interim Certificate"
            .HeadingTop = ""            'ISSUE DATE
            .HeadingBottom = ""
            .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.ShortDate)
            .txtFinalDate.Text = ":Due date"
            .txtValuationDate.Visible = True
            .dpValuationDate.Visible = True
            .ValuationDate = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            .dpFinalDate.Visible = True
            .IsMW = True   ' frm Date of payment notice
            .lblFinalPayment2011.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
            .is2011Revision = True
            .IsMW = True

            UcPaymentBodyMW1.is2011Revision = True
            'If form has been issued then we can just display the date.  However, if it has not been issued we need
            'to only allow date of issue to be between the issue date of the previous certificate and todays date
            If Not m_clsData.IsFormIssued Then
                ' Only unissued forms get a lower bound, so an issued form still shows its
                ' recorded date.
                UcPaymentHeader1.IssueDateMinValue = m_clsData.LastIssuedCertificateDate
            End If

            Try
                ' If the stored issue date cannot be read, the picker's minimum date is used
                ' instead.
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)     ' form date issued
            Catch ex As Exception
                .IssueDate = .dpIssueDate.MinDate
            End Try

            .IssuerName = m_clsData(False)                           ' contract > employer > company name > text value
            .IssuerAdd = m_clsData.GetFormAddress(False)            ' contract > employer > company name > text value
            .EmployerName = m_clsData.EmployerName                  ' contract > employer > company name > text value
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)   ' contract > employer > address
            .ContractorName = m_clsData.ContractorName                  ' contract > employer > company name > text value
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)   ' contract > employer > address
            .WorksName = m_clsData.WorksName                            ' contract > employer > company name > text value
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)   ' contract > employer > address
            .SerialNo = m_clsData.SerialNo                          ' contract > next doc no
            .JobReference = m_clsData.ContractReference                ' contract > general > text value
            intInstructionNo = m_clsData.InstructionNo                ' form > instruction no > text value  
            .InstructionNo = intInstructionNo


            .lblIssueDateLabel.Visible = True
            .dpIssueDate.Visible = True
            .lblFinalPayment2011.Visible = True

        End With

        With UcPaymentBodyMW1
            'is ppc not true for MW.. acc. to 1998 form - section 3.
            Dim ppc As Boolean = m_clsData.IsPenultimateCertificate
            ' Penultimate handling applies only when both the form flag and the clause requirement
            ' are set.
            ppc = ppc And m_clsData.IsPenultimateClauseRequired

            .ContractDated = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)                          'contract > date form of contract executed overide

            ' Any other form type leaves ContractType at whatever the control already holds.
            If m_enuFormType = modPublicValues.FormType.InterimMW16 Then
                .ContractType = "MW"
            ElseIf m_enuFormType = modPublicValues.FormType.InterimMWD16 Then
                .ContractType = "MWD"
            ElseIf m_enuFormType = modPublicValues.FormType.InterimMWSCOT16 Then
                .ContractType = "MW/SCOT"
            ElseIf m_enuFormType = modPublicValues.FormType.InterimMWDSCOT16 Then
                .ContractType = "MWD/SCOT"
            End If

            .isPenultimate(m_enuFormType) = ppc
            .GrossValuation = FormatValue(m_clsData.GrossValuation)                         ' subtotal + variations + fluctuations + adjustments - no more than contract sum - form > gross valuation > value
            .RetentionPercentage = m_clsData.RetentionPercentage                    ' contract > payment clause option
            .PreviousCertified = FormatValue(m_clsData.GetInterimPreviousCertifiedAmount2(intInstructionNo))  ' subtotal + variations + fluctuations + adjustments as at previous certificate- form > amount payable > value - form > manual retention additions
 
            .PaymentNotices = FormatValue(m_clsData.GetPaymentNoticesAmount)

            Try
                ' On failure the control keeps its previous AmountPayable.
                .AmountPayable = FormatValue(m_clsData.GetAmountPayable)                ' MUST STAY!!!!!
            Catch ex As Exception

            End Try

        End With

        m_blnHasVAT = m_clsData.IsVATApplied
        m_blnIsRetentionManual = m_clsData.IsInterimRetentionManual

        ' The argument to this recalculation is not what drives it; the figures come from the body
        ' control.
        RecalculateSum(CDec(UcPaymentBodyMW1.GrossValuation) - CDec(UcPaymentBodyMW1.PaymentNotices))

    End Sub

    Public Function SaveForm() As Boolean
        ' Save data back to live file
        ' win16 = cetificate amount - net amount 
        ' win17 OR 18 = amount payable - amnount certified
        ' m_blnHasVat OR NOT
        UcPaymentBodyMW1.txtCertificate.Focus()

        Dim decGrossValuation As Decimal = CDec(UcPaymentBodyMW1.GrossValuation)
        Dim decDeductions As Decimal
        Dim decPaymentNotices As Decimal = CDec(UcPaymentBodyMW1.PaymentNotices)

        ' Deductions are gross valuation less the amount payable. Example: 10,000 less 500 gives
        ' 9,500.
        decDeductions = decGrossValuation - CDec(UcPaymentBodyMW1.AmountPayable)

        Dim decTotalAmountCertified As Decimal = CDec(UcPaymentBodyMW1.NetAmount)
        Dim decVatAmount As Decimal

        Dim strDateOfIssue As String = ""
        ' A CustomFormat of a single space marks the picker as blank, and a blank picker is saved
        ' as an empty string.
        If UcPaymentHeader1.dpIssueDate.CustomFormat <> " " Then
            strDateOfIssue = UcPaymentHeader1.dpIssueDate.Value.ToString
        End If
        Dim strFinalDateOfPayment As String = ""
        If UcPaymentHeader1.dpFinalDate.CustomFormat <> " " Then
            strFinalDateOfPayment = UcPaymentHeader1.dpFinalDate.Value.ToString
        End If
        Dim strValuationDate As String = ""
        If UcPaymentHeader1.dpValuationDate.CustomFormat <> " " Then
            strValuationDate = UcPaymentHeader1.dpValuationDate.Value.ToString
        End If

        decVatAmount = CDec(UcPaymentBodyMW1.AmountPayable)
        m_clsData.SaveInterimFormMW(decGrossValuation, decDeductions, decTotalAmountCertified, m_blnIsRetentionManual, decPaymentNotices, strFinalDateOfPayment, _
            strDateOfIssue, strValuationDate, decVatAmount, UcPaymentHeader1.lblFinalPayment2011.Text)

        Return True
    End Function

    Private Sub RecalculateSum(ByVal value As Decimal)
        ' Recalculate
        ' If Retention isnmanual = a true then user wil put amount for retention ELSE
        ' if Retention is manual = false then we will calculate a figure for retention
        ' $ and %- the current certificate/interim only tool receive figures at the bottom of the form.
        'TOTAL: current valutation - retention - previous certified and then the Net amount is displayed in the amount certified.

        '"amount payable  = value of work done x percentage rate of retention, 
        'rounded to the nearest pound where values are mentioned in pounds, or pounds and pence where values are mentioned in pence". 
        'It is nothing to do with previous certified.

        'The figure in 'Amount payable' (E) is then deducted from the "amount of the previous certificate" 
        '(F), which is the figure at (A) minus (B) on the previous Certificate in the standard form.  
        'This gives the difference at (G) and that could be 0.00, but not less.  
        'We may have misread you, but it sounds as though you are saying that the figure at (F) can be greater than (A) minus (B). 
        'This could happen if there is a reduction late in the day which takes the amount payable at (E) below that due on the Certificate in the Operative Clause. We think the forms should round.

        'work out the format of the amount to be displayed in retention column
        Dim decAmountPayable As Decimal
        With UcPaymentBodyMW1
            ' A manual amount is only reformatted here; it is never recalculated from the
            ' percentage.
            If m_blnIsRetentionManual Then
                .AmountPayable = FormatValue(CDec(UcPaymentBodyMW1.AmountPayable))
            Else
                ' When retention is not manual, the amount is gross valuation times the percentage
                ' over 100. Example: gross 10,000 at 5 gives 500.
                .AmountPayable = FormatValue(Decimal.Multiply(CDec(UcPaymentBodyMW1.GrossValuation), CDec(UcPaymentBodyMW1.RetentionPercentage / 100)))
            End If

            ' Previous certified amount is taken from the data layer, not from the on-screen
            ' PreviousCertified field. Example: 500 payable less 300 previously certified gives a
            ' subtotal of 200.
            decAmountPayable = CDec(.AmountPayable - m_clsData.GetInterimPreviousCertifiedAmount2(CInt(m_clsData.InstructionNo), False, False))
            .SubTotal = FormatValue(decAmountPayable)

            ' Payment notices are taken off after the subtotal is shown, so SubTotal never
            ' includes them. Example: subtotal 200 with notices 50 gives a net of 150.
            If .PaymentNotices <> 0 Then
                decAmountPayable -= .PaymentNotices
            End If

            .NetAmount = FormatValue(decAmountPayable)
            .AmountInWords = m_clsData.GetAmountInWords(decAmountPayable, False)

        End With

        ' pnlMain is shrunk by pnlBottom's height before that height is zeroed. Later calls then
        ' subtract 0, so this can run on every recalculation without shrinking pnlMain again.
        ' Swapping these steps would leave pnlMain too tall.
        pnlBottom.Visible = False
        pnlBottom.Visible = False

        With pnlMain
            .Height -= pnlBottom.Height
        End With
        pnlBottom.Height = 0

        pnlMain.BackColor = Color.White
        ' Lets the host resize around the new pnlMain height.
        RaiseEvent pnlMainHeightChange(pnlMain.Height)
    End Sub

    Private Sub IssueForm()
        Dim strIssueReason As String = modPublicMethods.ShowIssueReasonInputBox(m_objCP)

        ' The form is marked issued before it is saved, and the issued state only takes effect in
        ' the data layer.
        m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), m_ProjectStore, strIssueReason, UcPaymentHeader1.IssueDate)
        ' Need to save form so that it is not lost
        SaveForm()
        ' Reapplying the theme picks up the now-issued, read-only state.
        LoadTheme(m_objCP)
        With UcPaymentHeader1
            .SerialNo = m_clsData.SerialNo
            ' For 2011 and 2016 forms only the due date is refreshed, and the issue date chosen by
            ' the user stays.
            If m_clsData.FormVersion = "2011" Or m_clsData.FormVersion = "2016" Then
                .FinalDate = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            Else
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                .FinalDate = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
            End If
        End With
    End Sub

    Public Function PrepareToIssue(Optional ByRef strIssueDate As String = "") As Boolean
        Dim strMessage As String = ""
        Dim strFormValidationError As String = String.Empty
        Dim res As modPublicMethods.enuFormValidationResult = ValidateForm(strFormValidationError)

        ' An Error result stops issuing outright. A Warning is appended to the confirmation
        ' message instead.
        If res = enuFormValidationResult.Error Then
            MessageBox.Show(strFormValidationError, modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            Dim blnIssuedFormExists As Boolean = m_clsData.IsIssuedFormsExistInContract

            ' The ByRef issue date is set before the user confirms, so it is filled in even when
            ' they decline.
            strIssueDate = UcPaymentHeader1.IssueDate

            If Not blnIssuedFormExists Then strMessage = WARNING_FIRST_ISSUED_FORM

            If res = enuFormValidationResult.Warning Then strMessage &= vbNewLine & strFormValidationError

            If MessageBox.Show(WARNING_ISSUE & strMessage & vbNewLine & "Do you want to continue?", _
                modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                IssueForm()
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Private Function ValidateForm(ByRef strMessage As String) As modPublicMethods.enuFormValidationResult
        Dim strPracticalCompletionDate As String
        Dim dtmInterimDate As Date

        Dim enuResult As modPublicMethods.enuFormValidationResult = modPublicMethods.enuFormValidationResult.OK

        ' Other form versions skip every check here and always return OK.
        If m_clsData.FormVersion = "2011" Or m_clsData.FormVersion = "2016" Then
            ' A blank due date is the only condition that blocks issuing.
            If UcPaymentHeader1.dpFinalDate.CustomFormat = " " Then
                enuResult = modPublicMethods.enuFormValidationResult.Error
                strMessage = WARNING_MISSING_DUE_DATE
                Return enuResult
            End If

            strPracticalCompletionDate = m_clsData.PracticalCompletionIssuedDate
            ' A blank header date falls back to the stored issue date. CDate parses with the
            ' current culture.
            If UcPaymentHeader1.IssueDate = String.Empty Then
                dtmInterimDate = CDate(m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate))
            Else
                dtmInterimDate = CDate(UcPaymentHeader1.IssueDate)
            End If

            If Not String.IsNullOrEmpty(strPracticalCompletionDate) Then
                Dim d As DateTime = DateTime.Parse(strPracticalCompletionDate)

                If DateDiff(DateInterval.Day, d, dtmInterimDate) < 0 Then
                    strMessage = WARNING_IC_FULL_RETENTION
                ElseIf DateDiff(DateInterval.Day, d, dtmInterimDate) >= 0 Then
                    strMessage = WARNING_IC_HALF_RETENTION
                End If

                ' Whenever a practical completion date exists the result is Warning, whichever
                ' message applies.
                enuResult = modPublicMethods.enuFormValidationResult.Warning
            End If
        End If

        Return enuResult
    End Function

    Private Sub UcPaymentBodyMW1_LostFocusOnTextBox(ByVal value As Decimal) Handles UcPaymentBodyMW1.LostFocusOnTextBox
        RecalculateSum(value)
    End Sub

    Private Sub UcPaymentBodyMW1_Dirty() Handles UcPaymentBodyMW1.Dirty
        MakeDirty()
    End Sub

    <CLSCompliant(False)>
    Public Function GetDirtyForm() As InterimCertificateType

        'Form is returned as object and casts back to the type it is expecting

        Dim xmlDocContract As New Xml.XmlDocument
        Dim xmlDocForm As New Xml.XmlDocument

        Dim contract As ContractType
        Dim formCopy As InterimCertificateType

        Dim dataBackup As clsCAFgenData
        Dim dataCopy As clsCAFgenData

        Dim contractXml As String
        Dim formXml As String

        dataBackup = m_clsData
        ' Contract and form are cloned through their XML so that saving below writes only to the
        ' copies.
        contractXml = CType(m_clsData.Contract.getDOMNode(), Xml.XmlElement).OuterXml
        xmlDocContract.LoadXml(contractXml)
        contract = New ContractType(xmlDocContract)

        formXml = CType(m_clsData.Form.GetDOMNode(), Xml.XmlElement).OuterXml
        xmlDocForm.LoadXml(formXml)
        formCopy = New InterimCertificateType(xmlDocForm)

        ' The copy has no project store attached.
        dataCopy = New clsCAFgenData(contract, Nothing, False)
        dataCopy.Form = formCopy
        ' m_clsData is swapped to the copy only for the SaveForm call and is restored straight
        ' afterwards. SaveForm must not be left writing to the live data.
        m_clsData = dataCopy
        ' An issued form is returned as stored, without saving the screen values into it.
        Try
            If Not m_clsData.IsFormIssued Then SaveForm()
        Finally
            m_clsData = dataBackup
        End Try


        Return formCopy
    End Function

    Private Sub ShowRetentionOptionsForm()
        Try
            Dim blnIssued As Boolean = m_clsData.IsFormIssued
            Dim objForm As frmEditorRetentionOptions

            With UcPaymentBodyMW1
                objForm = New frmEditorRetentionOptions(m_objContract, _
                    blnIssued, m_blnIsRetentionManual, CDec(.AmountPayable), CDec(.GrossValuation), CSng(.RetentionPercentage))
            End With

            ' The dialog reports back the manual flag and the amount through SetRetentionAmount.
            AddHandler objForm.SetRetentionAmount, AddressOf SetRetentionAmount

            objForm.LoadTheme(IsReadOnly, Nothing)

            ' This call blocks until the dialog closes. Any exception from building or showing it
            ' is swallowed, and the form is left as it was.
            objForm.ShowDialog()
            RemoveHandler objForm.SetRetentionAmount, AddressOf SetRetentionAmount
            objForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UcPaymentBodyMW1_ShowRetentionOptionsForm() Handles UcPaymentBodyMW1.ShowRetentionOptionsForm
        ShowRetentionOptionsForm()
    End Sub

    Private Sub SetRetentionAmount(ByVal isManual As Boolean, ByVal retentionAmount As Decimal)
        ' Storing the flag means later recalculations keep the manual amount instead of
        ' recomputing it.
        m_blnIsRetentionManual = isManual
        UcPaymentBodyMW1.AmountPayable = FormatValue(retentionAmount)

        RecalculateSum(CDec(UcPaymentBodyMW1.GrossValuation))

    End Sub

    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData(False)                           ' company name > contract > employer
            .IssuerAdd = m_clsData.GetFormAddress(False)            ' address > contract > employer
            .EmployerName = m_clsData.EmployerName                  ' company name > contract > employer
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)   ' address > contract > employer
            .ContractorName = m_clsData.ContractorName                  ' contract > employer > company name > text value
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)   ' contract > employer > address
        End With
    End Sub

    Private Sub frmEditorInterimMW16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details recorded at issue.
        If Not Me.IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If
    End Sub

    Private Sub UcPaymentHeader1_Dirty() Handles UcPaymentHeader1.Dirty
        MakeDirty()
    End Sub
    ''' <summary>
    ''' This reloads percentage, previous certified and amount payable from the data layer before
    ''' recalculating. If GetAmountPayable fails, the on-screen amount is kept.
    ''' </summary>
    Private Sub RecalculateSum()
        With UcPaymentBodyMW1
            .RetentionPercentage = m_clsData.RetentionPercentage                    ' contract > payment clause option
            .PreviousCertified = FormatValue(m_clsData.GetInterimPreviousCertifiedAmount2(CInt(m_clsData.InstructionNo), False, False))  ' subtotal + variations + fluctuations + adjustments as at previous certificate- form > amount payable > value - form > manual retention additions
 
            Try
                .AmountPayable = FormatValue(m_clsData.GetAmountPayable)                ' MUST STAY!!!!!
            Catch ex As Exception

            End Try

            RecalculateSum(CDec(.GrossValuation - .PaymentNotices))

        End With
    End Sub

End Class
