' Builds the printed final certificate, or for the DB form the final statement, from one
' contract's data. The constructor wraps the contract and project store in a clsCAFgenData object
' kept in m_clsData, then sets the currency labels, draft marking, logo, form-specific wording and
' distribution checkboxes. The FetchData handler later fills names, addresses, dates and amounts
' from that same object. PageHeader BeforePrint then stacks the address blocks using each field's
' height at print time. Option Compare Text makes the role matching in SetDistributionList
' case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports VB = Microsoft.VisualBasic
Imports CaltaDor
Imports CAFProjectStore

Public Class ActiveReportFinal16
	Inherits DataDynamics.ActiveReports.ActiveReport

	''' <summary>
	''' The only data source for the report, shared by the constructor and every handler; it is
	''' created in the constructor, so no handler may run before construction finishes.
	''' </summary>
	Private m_clsData As clsCAFgenData

	<System.CLSCompliant(False)>
	Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As FinalCertificateType, ByVal contract As ContractType, ByVal ps As ProjectStore)
		MyBase.New()
		InitializeReport()

		m_clsData = New clsCAFgenData(contract, ps, False)
		' The form is attached before any other call on m_clsData in this class.
		m_clsData.Form = form

		SetCurrency()

		' An unissued form shows the draft marker and hides the issue date; an issued form keeps
		' the designer's settings for both controls.
		If m_clsData.IsFormIssued = False Then
			txtDraft.Visible = True
			txtFldIssueDate.Visible = False
		End If

		SetCustomLogo()

		txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
		txtJCT98.Visible = True

		' Only these five form types change the wording; any other FormType keeps the designer's
		' footer and contract text.
		If formType = FormType.FinalCertSBC16 _
		Then
			txtFooterNote.Text = "for SBC 16"
			formOfContract.Text = "SBC"
		ElseIf formType = FormType.FinalCertSBCSCOT16 Then
			txtFooterNote.Text = "for SBC/SCOT 16"
			formOfContract.Text = "SBC/SCOT"
		ElseIf formType = FormType.FinalCertIC16 Then
			txtFooterNote.Text = "for IC 16"
			formOfContract.Text = "IC"
		ElseIf formType = FormType.FinalCertICD16 Then
			txtFooterNote.Text = "for ICD 16"
			formOfContract.Text = "ICD"
	  ElseIf formType = FormType.FinalStatementDB16 Then
			txtFooterNote.Text = "for DB 16"
			formOfContract.Text = "DB"
			' The DB branch turns certificate wording into statement wording and relabels the
			' parties. String.Replace is case-sensitive, so only "Certificate" with a capital C is
			' changed.
			txtJCT98.Text = " DB "
			txtFormHeading.Text = "Final Statement"
			txtContractor.Text = "To Contractor:"
			txtEmployer.Text = "From Employer:"
			txtIssuedBy.Text = "Employer's Agent:"
			txtNote.Text = txtNote.Text.Replace("Certificate", "Statement")
			txtNote3.Text = "Sum of amounts already stated as due in Interim Payment Notices plus amount of any advance payments"
		End If

		' Runs last because it reads and rewrites checkbox text that no earlier step touches.
		SetDistributionList()
	End Sub

	''' <summary>
	''' Copies the party details, dates and amounts from m_clsData into the report fields, and
	''' derives the balance and its direction from the final contract sum and the amount previously
	''' certified.
	''' </summary>
	Private Sub ActiveReportFinalMW_FetchData(ByVal sender As System.Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim dContractSum As Decimal
        Dim dCertAmnt As Decimal
        Dim strPrevCertAmount As String
        Dim decimalValue As Decimal
        Dim dReimbursement As Decimal
        Dim dNetAmount As Decimal
		Dim nVersion As Integer
        Dim sngVAT As Single

        ' Issue to
        txtFldIssuedBy.Text = m_clsData.IssueToName(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)

        ' Employer name and address
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)

        ' Contractor name and address
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)

        ' Works name and address
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)

        ' Contract date 
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

        ' Other info
        txtFldSerialNo.Text = m_clsData.SerialNo
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        'Contract Sum and Certification amount
        dContractSum = m_clsData.FinalContractSum
        txtFldContractSumAdjusted.Text = FormatValue(dContractSum)

        ' An empty or missing stored amount means the total certified so far is computed: total
        ' certified in the job plus the last reimbursement, e.g. 40,000 + 500 = 40,500. Otherwise
        ' the stored text is used, and CDec throws if it is not a number in the current culture.
        strPrevCertAmount = m_clsData.GetPrevCertAmount()
        If String.IsNullOrEmpty(strPrevCertAmount) Then
            dReimbursement = m_clsData.LastReimbursementAmount
            Dim dGrossDeduction = m_clsData.LastGrossDeductionAfterReimbursement
            Dim dPaymentNoticeIssued = m_clsData.LastPreviousPaymentNoticeAmount
            decimalValue = m_clsData.AdvancePayment()
            If decimalValue = Math.Abs(decimalValue) Then
                ' Advance payment positive
                dCertAmnt = m_clsData.GetTotalCertifiedAmountInJob() + dReimbursement
            Else
                ' Advance payment negative
                dCertAmnt = m_clsData.GetTotalCertifiedAmountInJob() + dReimbursement
            End If
        Else
            dCertAmnt = CDec(strPrevCertAmount)
        End If

        txtFldAmountPreviouslyCertified.Text = FormatValue(dCertAmnt)

        'amount remaining 
        If dCertAmnt = Math.Abs(dCertAmnt) Then
            ' positive
            dNetAmount = dContractSum - dCertAmnt
        Else
            ' negative
            dNetAmount = dContractSum - dCertAmnt
        End If
        ' The balance is contract sum minus previously certified. It is shown unsigned, because
        ' the direction is carried by the strikeout below. For example, a sum of 50,000 against
        ' 52,000 certified gives -2,000: the field shows 2,000 and the contractor line is struck,
        ' meaning the contractor pays the employer. A zero balance strikes the employer line.
        txtFldAmountRemaining.Text = FormatValue(Math.Abs(dNetAmount))

        'Amount in Words
        txtFldAmountInWords.Text = m_clsData.GetAmountInWords(dNetAmount, True)

        'Strikeout unnecessary values
        If dNetAmount >= 0 Then
            'payment due from Employer to Contractor
            txtToEmployer.Font = New System.Drawing.Font(txtToEmployer.Font, FontStyle.Strikeout)
        Else
            'payment due from Contractor to Employer
            txtToContractor.Font = New System.Drawing.Font(txtToContractor.Font, FontStyle.Strikeout)
        End If

        'VAT 
        sngVAT = Convert.ToSingle(m_clsData.VATRate)

        'form version
        nVersion = m_clsData.FormVersion

        'date for final payment
        txtDateFinal.Visible = True
        txtFinalPaymentHint.Visible = True
        ' The hint shows the final payment date as a raw string, next to the long-date due date.
        txtFinalPaymentHint.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)
        txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
    End Sub

    ''' <summary>
    ''' Pins the serial, reference and date fields to fixed tops, measured in ActiveReports inches.
    ''' It then chains each address label and value below the previous value field's Top plus
    ''' Height, so changing any field's height moves every block beneath it.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        'custom positioning
        txtSerial.Top = 1.125F
        txtJobRef.Top = 1.438F
        txtDateFinal.Top = 2.063F
        txtFinalPaymentHint.Top = 2.275F
        txtFldSerialNo.Top = 1.125F
        txtFldJobRef.Top = 1.438F
        txtFldIssueDate.Top = 1.75F
        txtFldFinalDate.Top = 2.063F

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
    ''' Fills the three currency-symbol labels with the currency returned by m_clsData.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()
        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()
    End Sub

    Private Sub SetCustomLogo()
        '    If there is a custom logo then use it, else show or hide the crest
        Dim bIsCustom As Boolean
        Dim img As System.Drawing.Image = Nothing
        Dim strLogoPath As String = ""
        With m_clsData
            ' When a custom logo is reported, the image returned through img is stretched into the
            ' crest box. Otherwise the box's visibility follows the crest-hidden setting.
            bIsCustom = .GetIsCustomLogo(img, strLogoPath)
            If bIsCustom Then
                picBRIROVIO.Image = img
                picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                If m_clsData.GetIsBRIROVIOCrestHidden = False Then
                    picBRIROVIO.Visible = True
                Else
                    picBRIROVIO.Visible = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ticks a checkbox for each distribution entry marked IsSend and writes its label as "Role |
    ''' copies | ". Roles with no matching checkbox are ignored. If a box is already ticked, the
    ''' count in its second "|" field is parsed and added, so repeated entries accumulate. For
    ''' example, contractor entries of 1 and 2 copies end as "Contractor | 3 | ". A ticked box whose
    ''' text lacks a numeric second field makes Split or CInt throw.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim sttDistributionList() As sttDistribution
        Dim nIndex As Integer
        Dim nHowMany As Integer
        Dim chkBox As DataDynamics.ActiveReports.CheckBox
        Dim strRole As String

        sttDistributionList = m_clsData.GetDistributionList()
        ' With no list, the checkboxes keep their designer state.
        If sttDistributionList Is Nothing Then Exit Sub

        ' An empty array has an upper bound of -1, so the loop does not run.
        For nIndex = 0 To sttDistributionList.GetUpperBound(0) Step 1
            If sttDistributionList(nIndex).IsSend Then
                'role
                strRole = sttDistributionList(nIndex).Role
                chkBox = Nothing
                Select Case strRole
                    Case STR_ROLENAME_ISSUER
                        chkBox = chkFile
                    Case STR_ROLENAME_CONTRACTOR
                        chkBox = chkContractor
                    Case STR_ROLENAME_EMPLOYER
                        chkBox = chkEmployer
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        chkBox = chkSurveyor
                End Select

                If chkBox Is Nothing = False Then
                    'how many copys
                    If chkBox.Checked Then
                        nHowMany = CInt(Trim(Split(chkBox.Text, "|")(1))) + sttDistributionList(nIndex).HowMany
                    Else
                        nHowMany = sttDistributionList(nIndex).HowMany
                    End If

                    chkBox.Checked = True
                    strRole = sttDistributionList(nIndex).Role
                    Select Case strRole
                        Case STR_ROLENAME_ISSUER
                            ' The issuer's label uses the file caption rather than the role name.
                            strRole = STR_REPORT_FILE
                        Case STR_ROLENAME_SUBCONTRACTOR
                            strRole = STR_REPORT_NSC
                    End Select

                    chkBox.Text = strRole & " | " & nHowMany & " | "
                End If
            End If
        Next
    End Sub

End Class
