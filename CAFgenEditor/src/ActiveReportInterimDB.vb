' Renders an interim payment application form as an ActiveReports report, using one clsCAFgenData
' object built from the contract, form and project store. The constructor creates that object,
' then relabels, shows and hides controls for FormType.InterimDB05 when the form version is "2009"
' or "2011". For the running report, FetchData fills the party, address, reference and date fields
' from the same object and works out the payment figures. PageHeader_BeforePrint pins the
' reference rows and stacks the address blocks. SetCurrency and SetCustomLogo are helpers that
' need m_clsData to exist first.
Option Compare Text

Imports CAFgenConsts
Imports CaltaDor

Public Class ActiveReportInterimDB

    ''' <summary>
    ''' The only data source for every method here; it is created in the constructor before any
    ''' helper that reads it is called.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    Private m_enuFormType As modPublicValues.FormType

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As modPublicValues.FormType, ByVal form As InterimCertificateType, ByVal contract As ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        ' The designer controls are set up here, so this must run before any control text or
        ' visibility below is touched.
        InitializeReport()
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is attached before SetCurrency, FormVersion and the other m_clsData calls below
        ' are made.
        m_clsData.Form = form

        SetCurrency()
        m_enuFormType = formType
        ' Runs for every form type, so the logo is set up even when neither version branch below
        ' matches; both branches call it again with the same argument.
        SetCustomLogo(False)
        Dim v As String = m_clsData.FormVersion

        ' Only InterimDB05 with version "2009" or "2011" is relabelled; any other type or version
        ' keeps the designer's texts, but the footer and draft steps after the If still run.
        If formType = FormType.InterimDB05 AndAlso v = "2009" Then

            txtIssuedBy.Text = "Employer's Agent:"
            txtEmployer.Text = "To Employer:"
            txtContractor.Text = "From Contractor:"
            txtFormHeading.Text = "Application for Interim Payment"
            txtFormHeading2.Text = "DB"

            txtCertNo.Text = "Application number:"
            Me.txtValuationDate.Visible = False
            Me.txtFldValuationDate.Visible = False
            Me.txtSerial.Visible = True
            Me.txtFldSerialNo.Visible = True

            Me.txtCertify.Visible = False
            Me.txtCertify2.Visible = False
            Me.txtCertify3.Visible = False
            Me.txtCertify4.Visible = False
            Me.TextBox46.Visible = False
            ' Set Staged/Periodic label
            Me.txtStageOrPeriodLabel.Text = "Periodic Payments: Date payment due: "
            ' "-" and the periodic label stay as the result when the contract has no conditions or
            ' IsPeriodic is not set.
            Me.txtStageOrPeriod.Text = "-"
            Me.txtStageOrPeriod.Visible = True
            Me.txtStageOrPeriodLabel.Visible = True
            ' AndAlso short-circuits, so GetContractConditions is called only after
            ' HasContractConditions is True.
            If contract.HasContractConditions _
                AndAlso contract.GetContractConditions.HasIsPeriodic Then
                If contract.GetContractConditions.GetIsPeriodic.Value Then
                    Me.txtStageOrPeriodLabel.Text = "Periodic Payments: Date payment due: "
                    Me.txtStageOrPeriod.Text = m_clsData.GetDatePaymentDue(clsCAFgenData.DateType.ShortDate)
                Else
                    Me.txtStageOrPeriodLabel.Text = "Staged Payments: Stage Reached: "
                    Me.txtStageOrPeriod.Text = m_clsData.GetStageReached
                End If
            End If
            ' Set Accompanying Document
            Me.txtAssociatedDOcHeader.Visible = True
            Me.txtAssociatedDOc.Visible = True
            Me.txtAssociatedDOc.Text = m_clsData.GetAccompanyingDocument

            txtIssueDate.Text = "Date of issue:"
            txtNotice.Text = "To be signed by or for the Contractor"
            txtNote.Text = "Under the terms of the above mentioned Contract, application for Interim Payment for "
            Me.Textbox80.Visible = False

            txtRetention.Text = "retention"
            ' Each "b" rule line is shown in place of its plain counterpart, and Line7 is hidden
            ' outright.
            Me.Line6b.Visible = True
            Me.Line6.Visible = False
            txtReimburse.Text = "cumulative advance payment due for reimbursement to Employer"
            Me.Line7.Visible = False
            txtPrevious.Text = "total amount paid in previous Interim Payments"
            Me.Line10b.Visible = True
            Me.Line10.Visible = False
            txtNetAmt.Text = "Amount due as Interim Payment"
            Me.Line12b.Visible = True
            Me.Line12.Visible = False

            Me.txtFooterNoteJCT98.Visible = True
            Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2009"
            SetCustomLogo(False)

        ElseIf formType = FormType.InterimDB05 AndAlso v = "2011" Then
            Me.txtFldValuationDate.Visible = True
            Me.txtFinalPaymentHint.Visible = True
            Me.txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
            Me.txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
            Me.txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            txtIssuedBy.Text = "Employer's Agent:"
            txtEmployer.Text = "To Employer:"
            txtContractor.Text = "From Contractor:"
            txtFormHeading.Text = "Application for Interim Payment"
            txtFormHeading2.Text = "DB"

            txtCertNo.Text = "Application number:"
            Me.txtValuationDate.Visible = False
            Me.txtFldValuationDate.Visible = False
            Me.txtSerial.Visible = True
            Me.txtFldSerialNo.Visible = True

            Me.txtCertify.Visible = False
            Me.txtCertify2.Visible = False
            Me.txtCertify3.Visible = False
            Me.txtCertify4.Visible = False
            Me.TextBox46.Visible = False
            ' Set Staged/Periodic label
            Me.txtStageOrPeriodLabel.Text = "Periodic Payments: Date payment due: "
            Me.txtStageOrPeriod.Text = "-"
            Me.txtStageOrPeriod.Visible = True
            Me.txtStageOrPeriodLabel.Visible = True
            ' Same staged/periodic choice as the 2009 branch: True gives the payment-due date,
            ' False gives the stage reached, and a missing flag leaves "-".
            If contract.HasContractConditions _
                AndAlso contract.GetContractConditions.HasIsPeriodic Then
                If contract.GetContractConditions.GetIsPeriodic.Value Then
                    Me.txtStageOrPeriodLabel.Text = "Periodic Payments: Date payment due: "
                    Me.txtStageOrPeriod.Text = m_clsData.GetDatePaymentDue(clsCAFgenData.DateType.ShortDate)
                Else
                    Me.txtStageOrPeriodLabel.Text = "Staged Payments: Stage Reached: "
                    Me.txtStageOrPeriod.Text = m_clsData.GetStageReached
                End If
            End If
            ' Set Accompanying Document
            Me.txtAssociatedDOcHeader.Visible = True
            Me.txtAssociatedDOc.Visible = True
            Me.txtAssociatedDOc.Text = m_clsData.GetAccompanyingDocument

            txtIssueDate.Text = "Date of issue:"
            txtNotice.Text = "To be signed by or for the Contractor"
            txtNote.Text = "Under the terms of the above mentioned Contract, application for Interim Payment for "
            Me.Textbox80.Visible = False

            txtRetention.Text = "retention"
            Me.Line6b.Visible = True
            Me.Line6.Visible = False
            txtReimburse.Text = "cumulative advance payment due for reimbursement to Employer"
            Me.Line7.Visible = False
            txtPrevious.Text = "total amount paid in previous Interim Payments"
            Me.Line10b.Visible = True
            Me.Line10.Visible = False
            txtNetAmt.Text = "Amount due as Interim Payment"
            Me.Line12b.Visible = True
            Me.Line12.Visible = False

            Me.txtFooterNoteJCT98.Visible = True
            Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
            SetCustomLogo(False)
        End If

        ' {0,5} right-aligns FormCode in a five-character field, so a two-character code gets
        ' three leading spaces, followed by five spaces and "for" plus FormOfContract2.
        txtFooterNoteJCT98.Text = String.Format("{0,5}     for {1} ", m_clsData.FormCode, m_clsData.FormOfContract2)

        ' The draft marker is only ever switched on here. For an issued form its visibility is
        ' whatever the designer set.
        If m_clsData.IsFormIssued = False Then
            txtDraft.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the body each time the report fetches data. All values come from m_clsData, which the
    ''' constructor has already built.
    ''' </summary>
    Private Sub ActiveReportInterim_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        txtFldIssuedBy.Text = m_clsData.GetAddressee(False) ' No 80
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)

        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldSerialNo.Text = m_clsData.SerialNo
        txtFldJobRef.Text = m_clsData.ContractReference

        ' The instruction number is converted once, so the number printed and the one passed to
        ' GetInterimPreviousCertifiedAmount are the same value. CInt throws if InstructionNo
        ' cannot be converted.
        Dim intInstructionCertNo As Integer = CInt(m_clsData.InstructionNo)
        txtFldInstructionNo.Text = CStr(intInstructionCertNo)

        txtFldValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        txtFldFinalDate.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)

        'Auxiliary calculation
        ' Gross valuation
        Dim decGross As Decimal = m_clsData.GrossValuation
        ' Retention
        Dim decRetention As Decimal = m_clsData.RetentionAmount
        ' Subtotal
        Dim decSubtotal As Decimal = decGross - decRetention
        ' Advanced payment
        Dim decAdvancedPayment As Decimal = m_clsData.ReimbursementAmount(False)
        ' Subtotal 
        Dim decSubtotal2 As Decimal = decSubtotal - decAdvancedPayment
        ' Previous Certified Amount
        Dim decPreviousCertifiedAmount As Decimal = m_clsData.GetInterimPreviousCertifiedAmount(intInstructionCertNo, False, False)
        ' Net
        Dim decNet As Decimal = decSubtotal2 - decPreviousCertifiedAmount

        ' The figures form a chain of subtractions: gross 100,000 minus retention 3,000 gives
        ' 97,000; minus advance reimbursement 2,000 gives 95,000; minus previous payments 60,000
        ' gives a net of 35,000. Nothing clamps the net, so previous payments larger than the
        ' subtotal print as a negative amount.
        txtFldGrossValuation.Text = modPublicValues.FormatValue(decGross)
        txtFldRetention.Text = modPublicValues.FormatValue(decRetention)
        txtFldSubTotal.Text = modPublicValues.FormatValue(decSubtotal)
        txtFldReimburse.Text = modPublicValues.FormatValue(decAdvancedPayment)
        txtFldSubTotal2.Text = modPublicValues.FormatValue(decSubtotal2)
        txtFldPrevious.Text = modPublicValues.FormatValue(decPreviousCertifiedAmount)
        txtFldNetAmount.Text = modPublicValues.FormatValue(decNet)
        ' The words come from the same decNet as the figure above, so the two always describe one
        ' amount.
        txtFldAmountInWords.Text = m_clsData.GetAmountInWords(decNet, False)
    End Sub

    ''' <summary>
    ''' The reference rows get fixed positions 0.25 apart on each page header, in ActiveReports'
    ''' inch units, so label and value rows stay paired.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtSerial.Top = 1.063
        txtJobRef.Top = 1.313
        txtCertNo.Top = 1.563
        txtValuationDate.Top = 1.813
        txtIssueDate.Top = 2.063
        txtFinalDate.Top = 2.313
        txtFldSerialNo.Top = 1.063
        txtFldJobRef.Top = 1.313
        txtFldInstructionNo.Top = 1.563
        txtFldValuationDate.Top = 1.813
        txtFldIssueDate.Top = 2.063
        txtFldFinalDate.Top = 2.313

        ' Each address label sits directly under the previous field, using that field's Height, so
        ' a taller block pushes every later block down. The order matters because each line reads
        ' a Top that was set just before it.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top

    End Sub

    ''' <summary>
    ''' The same currency text from m_clsData goes on all seven amount rows, so it must run after
    ''' m_clsData is created.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundDetail1.Text = m_clsData.GetCurrency
        txtPoundDetail2.Text = m_clsData.GetCurrency
        txtPoundDetail3.Text = m_clsData.GetCurrency
        txtPoundDetail4.Text = m_clsData.GetCurrency
        txtPoundDetail5.Text = m_clsData.GetCurrency
        txtPoundDetail6.Text = m_clsData.GetCurrency
        txtPoundDetail7.Text = m_clsData.GetCurrency

    End Sub

    ''' <summary>
    ''' Selects which of the two picture controls shows a logo; False targets picBRIROVIO, True
    ''' targets picBRIROVIO80.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)

        Dim img As System.Drawing.Image = Nothing
        If blnIs80Contract = False Then
            ' img is passed to GetIsCustomLogo and put on the picture, stretched, when the call
            ' returns True. In that case the picture's visibility is left as it was.
            If m_clsData.GetIsCustomLogo(img) Then
                Me.picBRIROVIO.Image = img
                Me.picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                ' Without a custom logo, the picture's visibility follows the crest-hidden
                ' setting.
                If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                    Me.picBRIROVIO.Visible = True
                Else
                    Me.picBRIROVIO.Visible = False
                End If
            End If
            ' This constructor always passes False, so picBRIROVIO80 is always hidden on this
            ' report.
            Me.picBRIROVIO80.Visible = False

        Else
            If m_clsData.GetIsCustomLogo(img) Then
                Me.picBRIROVIO80.Image = img
                Me.picBRIROVIO80.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                    Me.picBRIROVIO80.Visible = True
                Else
                    Me.picBRIROVIO80.Visible = False
                End If

            End If
            ' In this branch the main picture is hidden, so only the picBRIROVIO80 slot can show a
            ' logo.
            Me.picBRIROVIO.Visible = False

        End If

    End Sub

End Class
