' Builds the printable interim certificate for four minor-works contract variants from a single
' clsCAFgenData instance. The constructor creates that instance, then fixes the titles, the
' currency, the logo, the visibility of controls and the distribution checkboxes. FetchData then
' fills the party, date and money fields from the same instance and computes the net amount due.
' PageHeader BeforePrint pins the header fields to fixed positions and stacks the party blocks.
' Option Compare Text makes the role string matches in SetDistributionList case-insensitive.
Option Compare Text
Option Strict On
Option Explicit On

Public Class ActiveReportInterimMW16

#Region " Variables "

	''' <summary>
	''' Created once in the constructor and read by every event and helper below, so the constructor
	''' must run before any of them.
	''' </summary>
	Private m_clsData As clsCAFgenData
	Private m_intItemIndex As Integer
	Private m_intItemCount As Integer

#End Region

#Region " Constructor "

	<System.CLSCompliant(False)> Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As CaltaDor.InterimCertificateType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
		MyBase.New()

		'Initialise Report
		InitializeReport()

		m_clsData = New clsCAFgenData(contract, ps, False)
		' The form is assigned before IsFormIssued and before any other query on m_clsData in this
		' class.
		m_clsData.Form = form
		' The draft marker is turned on only for an unissued form; FetchData shows the issue date
		' only in the opposite case.
		If m_clsData.IsFormIssued = False Then
			txtDraft.Visible = True
		End If

		Me.SetCustomLogo()
		Me.SetCurrency()

		Me.txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
		Me.txtVAT.Visible = True

		'Interchangable between MW16 and MWD16 contracts
		'Form type decides the title
		m_enuFormType = formType
		' The outer test picks the England/Wales or the Scottish family, and the inner Select
		' picks the plain or design variant. Any other form type leaves the three title controls
		' with their designer text. The padded spaces in the titles are kept exactly as written.
		If formType = CAFgenConsts.modPublicValues.FormType.InterimMW16 Or formType = CAFgenConsts.modPublicValues.FormType.InterimMWD16 Then
			Select Case formType
				Case CAFgenConsts.modPublicValues.FormType.InterimMW16
                    Me.TextBox1.Text = " MW "
					Me.txtFooterNote.Text = "for MW16 Contracts"
					Me.txtJCT98.Text = " MW "
				Case CAFgenConsts.modPublicValues.FormType.InterimMWD16
                    Me.TextBox1.Text = " MWD  "
					Me.txtFooterNote.Text = "for MWD16 Contracts"
					Me.txtJCT98.Text = " MWD "
			End Select
		ElseIf formType = CAFgenConsts.modPublicValues.FormType.InterimMWSCOT16 Or formType = CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT16 Then
			Select Case formType
				Case CAFgenConsts.modPublicValues.FormType.InterimMWSCOT16
                    Me.TextBox1.Text = "    MW/SCOT        "
					Me.txtFooterNote.Text = "for MW/SCOT16 Contracts"
					Me.txtJCT98.Text = "MW/SCOT  "
				Case CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT16
                    Me.TextBox1.Text = "MWD/SCOT "
					Me.txtFooterNote.Text = "for MWD/SCOT16 Contracts"
					Me.txtJCT98.Text = "MWD/SCOT"
			End Select
		End If

        'Changed 'Interim Payment' to 'Interim Certificate'
		Me.txtFormHeading.Text = "Interim Certificate"

		'Show the valuation date, the due date and the final payment hint
		Me.txtValuationDate.Visible = True
      	Me.txtDateDue.Visible = True
		Me.txtFLDValuationDate.Visible = True
      	Me.txtFldDueDate.Visible = True
		Me.txtFinalPaymentHint.Visible = True
		Me.SubTotal.Visible = True

		'Customised Interim Payment Notification labels are displayed in all jurisdictions
		Me.txtFldPaymentNotices.Visible = True
		Me.lblPaymentNotices1.Visible = True
		Me.lblPaymentNotices2.Visible = True
		Me.LineNotice.Visible = True
		Me.txtPoundDetail5.Visible = True

		' Unlike the LongDate values used for the other dates, the final payment hint takes the
		' RawString form of the date.
		Me.txtFinalPaymentHint.Text = Me.m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.RawString)

		' Runs last, after m_clsData is ready, because it ticks and labels the copy checkboxes
		' from the data's distribution list.
		SetDistributionList()

	End Sub

#End Region

#Region " Events "

	''' <summary>
	''' Every field is refilled from m_clsData on each fetch, and no record source is read. Payable
	''' minus previously certified gives the subtotal, and the payment notices are then taken off to
	''' give the net. For example, payable 10,000 and previous 6,000 give a subtotal of 4,000;
	''' notices of 500 then give a net of 3,500, which is also written out in words.
	''' </summary>
	Private Sub ActiveReportProgress_FetchData(ByVal sender As System.Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
		Dim decTotal As Decimal

		Me.txtFldIssuedBy.Text = m_clsData.ClientName(False)
		Me.txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy, False)
		Me.txtFldEmployerName.Text = m_clsData.EmployerName
		Me.txtFldEmployerAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer, False)
		Me.txtFldContractorName.Text = m_clsData.ContractorName
		Me.txtFldContractorAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor, False)
		Me.txtFldWorksName.Text = m_clsData.WorksName
		Me.txtFldWorksAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Works, False)

		txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

		Me.txtFldSerialNo.Text = m_clsData.SerialNo
		Me.txtFldJobRef.Text = m_clsData.ContractReference
		Dim intInstructionNo As Integer = CType(m_clsData.InstructionNo, Integer)
		Me.txtFldInstructionNo.Text = CType(intInstructionNo, String)

		Me.txtFldDueDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
		Me.txtFLDValuationDate.Text = m_clsData.GetValuationDate(clsCAFgenData.DateType.LongDate)
		'Notice of Deductions
		Me.txtFldPaymentNotices.Text = CType(m_clsData.GetPaymentNoticesAmount(), String)
		Me.txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

		Dim blnIsPenultimate As Boolean = m_clsData.IsPenultimateCertificate
		Dim blnIsPenultimateClauseRequired As Boolean = m_clsData.IsPenultimateClauseRequired
		Me.txtFldGrossValuation.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GrossValuation)
		' The retention percentage is shown as the raw number, without value formatting.
		Me.txtFldRetentionRate.Text = CStr(m_clsData.RetentionPercentage)
		Me.txtFldAmountPayable.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GetAmountPayable())
		Me.txtFldPreviousAmount.Text = CAFgenConsts.modPublicValues.FormatValue(m_clsData.GetInterimPreviousCertifiedAmount2(intInstructionNo, False, False))

		Dim decPaymentNotices As Decimal = m_clsData.GetPaymentNoticesAmount()
		decTotal = m_clsData.GetAmountPayable() - m_clsData.GetInterimPreviousCertifiedAmount2(CInt(m_clsData.InstructionNo), False, False)

		Me.txtFldSubTotal.Text = CAFgenConsts.modPublicValues.FormatValue(decTotal)

		'Deduct the payment notices
		If decPaymentNotices <> 0 Then
			decTotal = decTotal - decPaymentNotices
		End If

		Me.txtFldNetAmount.Text = CAFgenConsts.modPublicValues.FormatValue(decTotal)
    Me.txtFldAmountInWords.Text = m_clsData.GetAmountInWords(decTotal, False)
		Me.txtFldIssueDate.Visible = m_clsData.IsFormIssued

	End Sub

	''' <summary>
	''' The header fields are set to fixed Top positions on every print. Each party label is then
	''' placed at the previous field's Top plus its Height, so a taller name or address pushes every
	''' later block down. For example, an issued-by field at 3.2 with height 0.2 puts the address
	''' row at 3.4.
	''' </summary>
	Private Sub PageHeader_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
		Me.txtFormHeading.Top = 0.25F
		Me.txtSerial.Top = 1.375F
		Me.txtJobRef.Top = 1.625F
		Me.txtCertNo.Top = 1.875F
		Me.txtValuationDate.Top = 2.125F
		Me.txtDateDue.Top = 2.688F
		Me.txtFinalPaymentHint.Top = 2.938F

		Me.txtFldSerialNo.Top = 1.375F
		Me.txtFldJobRef.Top = 1.625F
		Me.txtFldInstructionNo.Top = 1.875F
		Me.txtFldIssueDate.Top = 2.438F
		Me.txtFLDValuationDate.Top = 2.125F
		Me.txtFldDueDate.Top = 2.688F

		Me.txtAddress.Top = Me.txtFldIssuedBy.Top + Me.txtFldIssuedBy.Height
		Me.txtFldIssuedByAdd.Top = Me.txtAddress.Top

		Me.txtEmployer.Top = Me.txtFldIssuedByAdd.Top + Me.txtFldIssuedByAdd.Height
		Me.txtFldEmployerName.Top = Me.txtEmployer.Top
		Me.txtAddressEmp.Top = Me.txtFldEmployerName.Top + Me.txtFldEmployerName.Height
		Me.txtFldEmployerAdd.Top = Me.txtAddressEmp.Top

		Me.txtContractor.Top = Me.txtFldEmployerAdd.Top + Me.txtFldEmployerAdd.Height
		Me.txtFldContractorName.Top = Me.txtContractor.Top
		Me.txtAddressCon.Top = Me.txtFldContractorName.Top + Me.txtFldContractorName.Height
		Me.txtFldContractorAdd.Top = Me.txtAddressCon.Top

		Me.txtWorks.Top = Me.txtFldContractorAdd.Top + Me.txtFldContractorAdd.Height
		Me.txtFldWorksName.Top = Me.txtWorks.Top
		Me.txtSituated.Top = Me.txtFldWorksName.Top + Me.txtFldWorksName.Height
		Me.txtFldWorksAdd.Top = Me.txtSituated.Top
	End Sub

#End Region

#Region "Methods & Functions"

#Region "Currency and logo"
  ''' <summary>
  ''' Writes the same currency text into all six currency labels, calling GetCurrency once for each
  ''' label.
  ''' </summary>
  Private Sub SetCurrency()
    txtPoundDetail1.Text = m_clsData.GetCurrency()
    txtPoundDetail2.Text = m_clsData.GetCurrency()
    txtPoundDetail3.Text = m_clsData.GetCurrency()
    txtPoundDetail4.Text = m_clsData.GetCurrency()
    txtPoundDetail5.Text = m_clsData.GetCurrency()
    txtPoundDetail6.Text = m_clsData.GetCurrency()

  End Sub
  ''' <summary>
  ''' A custom logo takes priority and is stretched to fit the picture control. Without one, the
  ''' crest is shown unless the data says it is hidden.
  ''' </summary>
  Private Sub SetCustomLogo()
	Dim custimage As System.Drawing.Image = Nothing

	If Me.m_clsData.GetIsCustomLogo(custimage, "") Then
	  'Display custom logo if it exists
	  Me.picBRIROVIO.Image = custimage
	  Me.picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
	ElseIf (Me.m_clsData.GetIsBRIROVIOCrestHidden() = False) Then
	  'Display BRIROVIO crest unless customer has elected not to show
	  Me.picBRIROVIO.Visible = True
	Else
	  'BRIROVIO crest is hidden. Don't show it
	  Me.picBRIROVIO.Visible = False
	End If
  End Sub

#End Region

#Region "Distribution list"

	''' <summary>
	''' Retrieves Distribution List of all parties who are set to receive a copy of the certificate
	''' </summary>
	''' <remarks></remarks>
	Private Sub SetDistributionList()

		Dim intListIndex As Integer
		Dim chkCheckBox As DataDynamics.ActiveReports.CheckBox

		Dim Distribution() As CAFgenEditor.modPublicMethods.sttDistribution
		' When the list is Nothing, no checkbox is changed.
		Distribution = Me.m_clsData.GetDistributionList()
		If Not Distribution Is Nothing Then

			'Loop through distribution
			For intListIndex = 0 To Distribution.GetUpperBound(0)
				'List if send option is set to True
				If Distribution(intListIndex).IsSend = True Then

					' Resetting to Nothing stops a role that matches no case from reusing the
					' checkbox chosen in the previous iteration.
					chkCheckBox = Nothing
					Select Case (Distribution(intListIndex).Role)
						Case CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER
							chkCheckBox = Me.chkFile
						Case CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACTOR
							chkCheckBox = Me.chkContractor
						Case CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER
							chkCheckBox = Me.chkEmployer

						Case CAFgenConsts.modPublicValues.STR_ROLENAME_QUANTITY_SURVEYOR
							chkCheckBox = Me.chkSurveyor
					End Select
					
					If Not chkCheckBox Is Nothing Then
						With chkCheckBox

							'Get total number of copies, checking also whether the number of copies has already been
							' set
							Dim intTotal As Integer
							' A checkbox that is already ticked was filled earlier in this loop
							' with text of the form "Name | n | ". The count between the first two
							' bars is parsed and added, so repeated entries for one role add up.
							' For example, "Contractor | 2 | " plus HowMany 1 gives 3.
							If .Checked = True Then
								'Trim() is used as splitting the string from
								'within the checkbox will always leave a leading space character
								intTotal = CInt(Trim(Split(chkCheckBox.Text, "|")(1))) + Distribution(intListIndex).HowMany
							Else
								intTotal = Distribution(intListIndex).HowMany
							End If

							'set to checked before adding text
							.Checked = True

							'Change DB Roles to Display Names
							Dim strRoleName As String
							strRoleName = Distribution(intListIndex).Role

							Select Case strRoleName
								Case CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER
									strRoleName = CAFgenConsts.modPublicValues.STR_REPORT_FILE
								Case CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR
									strRoleName = CAFgenConsts.modPublicValues.STR_REPORT_NSC
							End Select

							.Text = strRoleName & " | " & CStr(intTotal) & " | "

						End With
	End If
				End If
			Next
		End If

	End Sub
#End Region

#End Region

End Class
