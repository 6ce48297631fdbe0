Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class ActiveReportTransmittal
	Inherits DataDynamics.ActiveReports.ActiveReport

	'ActiveReports Designer 範囲内では必要です
	Private WithEvents PageHeader As PageHeader = Nothing
	Private WithEvents GroupHeader1 As GroupHeader = Nothing
	Private WithEvents Detail As Detail = Nothing
	Private WithEvents GroupFooter1 As GroupFooter = Nothing
	Private WithEvents PageFooter As PageFooter = Nothing
	Private Shape1 As DataDynamics.ActiveReports.Shape
	Private txtFormHeading As DataDynamics.ActiveReports.TextBox
	Private txtFldJobTitle As DataDynamics.ActiveReports.TextBox
	Private TextBox2 As DataDynamics.ActiveReports.TextBox
	Private TextBox3 As DataDynamics.ActiveReports.TextBox
	Private txtJobRef As DataDynamics.ActiveReports.TextBox
	Private txtIssueDate As DataDynamics.ActiveReports.TextBox
	Private txtFldPracticeName As DataDynamics.ActiveReports.TextBox
	Private txtFldPracticeAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
	Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
	Private Label1 As DataDynamics.ActiveReports.Label
	Private Label2 As DataDynamics.ActiveReports.Label
	Private Label3 As DataDynamics.ActiveReports.Label
	Private txtFldFormCode As DataDynamics.ActiveReports.TextBox
	Private txtFldFormTitle As DataDynamics.ActiveReports.TextBox
	Private txtFldFormNumber As DataDynamics.ActiveReports.TextBox
	Private txtFldFormCode2 As DataDynamics.ActiveReports.TextBox
	Private txtFldFormTitle2 As DataDynamics.ActiveReports.TextBox
	Private txtFldFormNumber2 As DataDynamics.ActiveReports.TextBox
	Private txtFldFormCode3 As DataDynamics.ActiveReports.TextBox
	Private txtFldFormTitle3 As DataDynamics.ActiveReports.TextBox
	Private txtFldFormNumber3 As DataDynamics.ActiveReports.TextBox
	Private TextBox6 As DataDynamics.ActiveReports.TextBox
	Private Label4 As DataDynamics.ActiveReports.Label
	Private Label5 As DataDynamics.ActiveReports.Label
	Private Label6 As DataDynamics.ActiveReports.Label
	Private txtFldRole As DataDynamics.ActiveReports.TextBox
	Private txtFldContact As DataDynamics.ActiveReports.TextBox
	Private txtFldCopy As DataDynamics.ActiveReports.TextBox
	Private TextBox10 As DataDynamics.ActiveReports.TextBox
	Private TextBox11 As DataDynamics.ActiveReports.TextBox
	Private txtFldIssueReason As DataDynamics.ActiveReports.TextBox
	Private txtFldContactPerson As DataDynamics.ActiveReports.TextBox

	Public Sub InitializeReport()
		Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportTransmittal.rpx")
		Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
		Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
		Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
		Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"), DataDynamics.ActiveReports.GroupFooter)
		Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
		Me.Shape1 = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.Shape)
		Me.txtFormHeading = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
		Me.txtFldJobTitle = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
		Me.TextBox2 = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
		Me.TextBox3 = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
		Me.txtJobRef = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
		Me.txtIssueDate = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
		Me.txtFldPracticeName = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
		Me.txtFldPracticeAdd = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
		Me.txtFldJobRef = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
		Me.txtFldIssueDate = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
		Me.Label1 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.Label)
		Me.Label2 = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.Label)
		Me.Label3 = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.Label)
		Me.txtFldFormCode = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormTitle = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormNumber = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormCode2 = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormTitle2 = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormNumber2 = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormCode3 = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormTitle3 = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
		Me.txtFldFormNumber3 = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
		Me.TextBox6 = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.TextBox)
		Me.Label4 = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.Label)
		Me.Label5 = CType(Me.GroupHeader1.Controls(2), DataDynamics.ActiveReports.Label)
		Me.Label6 = CType(Me.GroupHeader1.Controls(3), DataDynamics.ActiveReports.Label)
		Me.txtFldRole = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
		Me.txtFldContact = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
		Me.txtFldCopy = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
		Me.TextBox10 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
		Me.TextBox11 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
		Me.txtFldIssueReason = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
		Me.txtFldContactPerson = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
	End Sub
End Class
