' Builds an ActiveReports report that lists each nominated sub-contract of one contract as a
' detail row. The constructor loads the layout, creates a clsCAFgenData helper over the contract
' and has SetNSC copy every sub-contract reference into m_objForms. The report engine then raises
' DataInitialize once to create the fields, and FetchData once per row. FetchData advances
' m_intFormIndex through MoveToNextItem, looks up the contractor details for that reference and
' fills the fields, until the list runs out.
Imports System.ComponentModel
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Public Class ActiveReportJobSubContract
	Inherits DataDynamics.ActiveReports.ActiveReport

	Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
	Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
	Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
	Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter = Nothing
	Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
	Private txtBalance As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtDescription As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtContractorName As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtIssueDate As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtSubConRef As DataDynamics.ActiveReports.TextBox = Nothing
	Private Line1 As DataDynamics.ActiveReports.Line = Nothing
	Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtFldContractorName As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtFldDescription As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtFldBalance As DataDynamics.ActiveReports.TextBox = Nothing
	Private txtFldContractorRef As DataDynamics.ActiveReports.TextBox = Nothing
	Private m_clsData As clsCAFgenData
	Private m_objContract As CaltaDor.ContractType
	''' <summary>
	''' Stays Nothing when the contract has no nominated sub-contracts; MoveToNextItem and
	''' GroupHeader1_Format both test for that.
	''' </summary>
	Private m_objForms() As Object
	''' <summary>
	''' Counts the rows already served: 0 before the first fetch, then the current row's array
	''' position plus one.
	''' </summary>
	Private m_intFormIndex As Integer
	Private m_blnIsFirstItem As Boolean = True

	<CLSCompliant(False)> Public Sub New(ByVal contract As CaltaDor.ContractType)
		MyBase.New()

		'This call is required by the Active Reports Designer
		InitializeReport()

		m_objContract = contract
		' The same contract is wrapped here so FetchData can later query contractor details by
		' reference.
		m_clsData = New clsCAFgenData(contract, Nothing, False)
		' Must come after m_objContract is assigned, because SetNSC reads it.
		SetNSC()
	End Sub

	Public Sub InitializeReport()
		' The lookups below take controls by position within each section, so reordering controls
		' in this layout changes which variable points to which box.
		LoadLayout(Me.GetType(), "CAFgenEditor.ActiveReportJobSubContract.rpx")
		Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
		Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
		Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
		Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"), DataDynamics.ActiveReports.GroupFooter)
		Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
		Me.txtBalance = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.TextBox)
		Me.txtDescription = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.TextBox)
		Me.txtContractorName = CType(Me.GroupHeader1.Controls(2), DataDynamics.ActiveReports.TextBox)
		Me.txtIssueDate = CType(Me.GroupHeader1.Controls(3), DataDynamics.ActiveReports.TextBox)
		Me.txtSubConRef = CType(Me.GroupHeader1.Controls(4), DataDynamics.ActiveReports.TextBox)
		Me.Line1 = CType(Me.GroupHeader1.Controls(5), DataDynamics.ActiveReports.Line)
		Me.txtFldIssueDate = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
		Me.txtFldContractorName = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
		Me.txtFldDescription = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
		Me.txtFldBalance = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
		Me.txtFldContractorRef = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
	End Sub

	''' <summary>
	''' Runs before the first FetchData, so the named fields exist when FetchData assigns their
	''' values; each DataField ties a detail text box to one of them.
	''' </summary>
	Private Sub ActiveReportJobSubContract_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
		Me.Fields.Add("ContractorRef")
		Me.Fields.Add("IssueDate")
		Me.Fields.Add("ContractorName")
		Me.Fields.Add("ContractorDescription")
		Me.Fields.Add("Net")

		txtFldContractorRef.DataField = "ContractorRef"
		txtFldIssueDate.DataField = "IssueDate"
		txtFldContractorName.DataField = "ContractorName"
		txtFldDescription.DataField = "ContractorDescription"
		txtFldBalance.DataField = "Net"
	End Sub

	Private Sub SetNSC()
		Dim intLoop As Integer
		Dim intNext As Integer

		' With a count of zero the body never runs and m_objForms stays Nothing.
		For intLoop = 0 To m_objContract.GetNominatedSubContractCount - 1
			' The array grows by one element per pass; intNext always equals intLoop, so element i
			' holds the reference of sub-contract i.
			ReDim Preserve m_objForms(intNext)
			m_objForms(intNext) = m_objContract.GetNominatedSubContractAt(intLoop).GetReference.ToString
			intNext = intNext + 1
		Next
	End Sub

	Private Sub ActiveReportJobSubContract_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
		Dim strFormRef As String = ""
		Dim strIssueDate As String = ""
		Dim strContractor As String = ""
		Dim strDescription As String = ""
		Dim decBalance As Decimal
		Dim objContractor As modPublicMethods.sttContractorType

		Try
			'	Check for end of the file
			eArgs.EOF = Not MoveToNextItem()
			If Not eArgs.EOF Then
				'	Get the item's information
				strFormRef = CStr(m_objForms(m_intFormIndex - 1))
				objContractor = m_clsData.GetNominatedSubContractorDetails(strFormRef, False)
				strIssueDate = objContractor.ContractDate
				strContractor = objContractor.ContractorName
				strDescription = objContractor.ContractorWorks
				decBalance = objContractor.ContractSum
			End If

			'	Load the data
			Me.Fields("ContractorRef").Value = strFormRef
			Me.Fields("IssueDate").Value = strIssueDate
			Me.Fields("ContractorName").Value = strContractor
			Me.Fields("ContractorDescription").Value = strDescription
			Me.Fields("Net").Value = decBalance

		Catch ex As Exception
			' Any failure during a fetch ends the report as if the data had run out, keeping rows
			' already produced.
			eArgs.EOF = True
		End Try
	End Sub

	''' <summary>
	''' Returns False when there are no references, since blnMore defaults to False, or when all
	''' have been served; otherwise it advances the index first.
	''' </summary>
	Private Function MoveToNextItem() As Boolean
		Dim blnMore As Boolean

		If Not m_objForms Is Nothing Then
			If m_intFormIndex >= m_objForms.Length Then
				blnMore = False
			Else
				m_intFormIndex = m_intFormIndex + 1
				blnMore = True
			End If
		End If
		Return blnMore
	End Function

	Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
		'	Allow for 0 forms
		If m_objForms Is Nothing Then
			' Hides the column headings when there are no rows to show.
			Me.GroupHeader1.Visible = False
		End If
	End Sub

End Class
