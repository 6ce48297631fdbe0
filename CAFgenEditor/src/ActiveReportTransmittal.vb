' Prints a transmittal report with one detail row for each entry in a distribution list. The first
' FetchData call loads that list from clsCAFgenData and fills the page header fields. Each call
' also fills the extra retention and reimbursement form fields when those flags were passed to the
' constructor. FetchData and MoveToNextItem share m_intItemIndex and m_intItemCount. An index of 0
' marks the first fetch, and the index is advanced before a row is read, so the current entry sits
' at index minus one. The page header handler resets the positions of the job reference and issue
' date fields each time it prints.
Option Compare Text

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports CAFgenConsts.modPublicValues

Partial Public Class ActiveReportTransmittal

#Region "Class-level private fields"
	''' <summary>
	''' Created by the constructor from the contract and project store, then given the form, so
	''' every field value below comes from it.
	''' </summary>
	Private m_clsData As clsCAFgenData
	Private m_enuFormType As FormType
	Private m_intItemIndex As Integer
	Private m_intItemCount As Integer
    ''' <summary>
    ''' Loaded only on the first fetch; if it is Nothing the count stays 0 and the report ends at
    ''' once.
    ''' </summary>
    Private m_sttDistributionList()    As modPublicMethods.sttDistribution

	Private m_blnHasRetention As Boolean
	Private m_blnHasReimbursement As Boolean
	Private m_objContract As CaltaDor.ContractType
	''' <summary>
	''' Cached on the first fetch so that later fetches can reuse it in the retention and
	''' reimbursement fields.
	''' </summary>
	Private m_strInstructionNo As String
#End Region

	<CLSCompliant(False)>
	Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType,
				ByVal ps As CAFProjectStore.ProjectStore, Optional ByVal hasRetention As Boolean = False, _
				Optional ByVal hasReimbursement As Boolean = False)
		MyBase.New()
		InitializeReport()
		m_clsData = New clsCAFgenData(contract, ps, False)
		m_clsData.Form = form
		m_enuFormType = formType
		m_objContract = contract
		m_blnHasRetention = hasRetention
		m_blnHasReimbursement = hasReimbursement
	End Sub

	''' <summary>
	''' ActiveReports raises this once per record and stops when EOF is set to True; the header
	''' block runs only while the index is still 0.
	''' </summary>
	Private Sub ActiveReportTransmittal_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

		Dim strVersion As String

		strVersion = m_clsData.FormVersion

		If m_intItemIndex = 0 Then

            m_sttDistributionList = m_clsData.GetDistributionList()

            If Not (m_sttDistributionList Is Nothing) Then
				' GetLength(0) gives the number of entries, which is the number of detail rows.
				m_intItemCount = m_sttDistributionList.GetLength(0)
			End If

            '====================================================
            '   Assign values to controls in the PageHeader section
            '====================================================

            txtFldJobTitle.Text = m_clsData.WorksName

			txtFldPracticeName.Text = m_clsData.GetFormConsultant(True)

			'Fetch data and assign to form fields in the Page Header section of the report
			txtFldPracticeAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, True)

            txtFldJobRef.Text = m_clsData.ContractReference
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            txtFldFormCode.Text = m_clsData.FormCode
            txtFldFormTitle.Text = m_clsData.FormDescription
            m_strInstructionNo = m_clsData.InstructionNo
            txtFldFormNumber.Text = m_strInstructionNo
            txtFldIssueReason.Text = m_clsData.IssueReason
            txtFldContactPerson.Text = m_clsData.ContactPerson

        End If

        ' Unlike the header block, this part runs on every fetch and writes the same values each
        ' time.
        If m_blnHasRetention Or m_blnHasReimbursement Then
            ' Override the form's title and number if this form deals with retention and/or reimbursement

            If m_blnHasRetention Then

                ' Only the generic deductions form gets the OTHER short code; every other
                ' retention form keeps the data's own form code.
                If m_enuFormType = FormType.StatementOfDeductionsOther Then
                    txtFldFormCode2.Text = GetShortFormCode("OTHER", STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC)
                    txtFldFormTitle2.Text = STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC
                    txtFldFormNumber2.Text = m_strInstructionNo
                Else
                    txtFldFormCode2.Text = m_clsData.FormCode
                    txtFldFormTitle2.Text = STR_FORMNAME_STATEMENT_OF_RETENTION
                    txtFldFormNumber2.Text = m_strInstructionNo
                End If
            End If

            If m_blnHasReimbursement Then
                txtFldFormNumber3.Text = m_strInstructionNo
                ' The JCT 98 check comes first; a contract matching neither check falls back to
                ' the data's form code.
                If IsContractJCT98(m_objContract) Then
                    txtFldFormCode3.Text = GetShortFormCode("JCT 98", STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98)
                    txtFldFormTitle3.Text = STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
                ElseIf IsContractIFC98(m_objContract) Then
                    txtFldFormCode3.Text = GetShortFormCode("IFC 98", STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98)
                    txtFldFormTitle3.Text = STR_FORMNAME_RECORD_OF_REIMBURSEMENT
                Else
                    txtFldFormCode3.Text = m_clsData.FormCode
                    txtFldFormTitle3.Text = STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
                End If
            End If
        End If

        ' With a count of 2, the first two calls raise the index to 1 and then 2, and the third
        ' call returns False, which ends the report.
        eArgs.EOF = Not MoveToNextItem()

		If eArgs.EOF = False Then
            ' The index was already advanced, so subtracting one gives the zero-based entry for
            ' this row.
            With m_sttDistributionList(m_intItemIndex - 1)
                If .IsSend Then
                    ' The issuer's own entry is shown with the label File Copy.
                    If (.Role = "Issuer") Then
                        .Role = "File Copy"
                    End If
                    txtFldRole.Text = .Role
                    txtFldContact.Text = .CompanyName
                    txtFldCopy.Text = CStr(.HowMany)
                Else
                    txtFldRole.Text = ""
                    txtFldContact.Text = ""
                    txtFldCopy.Text = ""
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Returns False without moving once the index reaches the count, so repeated calls at the end
    ''' stay at EOF.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean

        If m_intItemIndex >= m_intItemCount Then Return False

        m_intItemIndex = m_intItemIndex + 1
        Return True

    End Function

    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader.BeforePrint
        txtJobRef.Top = 0.75F
        txtIssueDate.Top = 1.188F
        txtFldJobRef.Top = 0.75F
        txtFldIssueDate.Top = 1.188F
    End Sub

End Class
