Option Strict Off
Option Explicit On
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class ActiveReportReimburseIFC
    Inherits DataDynamics.ActiveReports.ActiveReport
	
#Region "ActiveReport Designer generated code"
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer... 
    'Do not modify it using the code editor.
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportReimburseIFC.rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtDateIssue = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading1 = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtHeadingBottom = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.Line)
        Me.txtAmt = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtPrev = CType(Me.GroupHeader1.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtReimburse = CType(Me.GroupHeader1.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtCumulative = CType(Me.GroupHeader1.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNumber = CType(Me.GroupHeader1.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtCertDate = CType(Me.GroupHeader1.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtOutstanding = CType(Me.GroupHeader1.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.Line4 = CType(Me.GroupHeader1.Controls(8), DataDynamics.ActiveReports.Line)
        Me.txtPoundHeader5 = CType(Me.GroupHeader1.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader4 = CType(Me.GroupHeader1.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader3 = CType(Me.GroupHeader1.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader2 = CType(Me.GroupHeader1.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundHeader1 = CType(Me.GroupHeader1.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAdvancePayment = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPreviousReimburse = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldThisReimburse = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCumulativeReimburse = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountOutstanding = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCertNo = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCertDate = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Line)
    End Sub

#End Region

	private txtFormHeading2 as DataDynamics.ActiveReports.TextBox
	private txtFormHeading as DataDynamics.ActiveReports.TextBox
	private txtIssuedBy as DataDynamics.ActiveReports.TextBox
	private txtAddress as DataDynamics.ActiveReports.TextBox
	private txtWorks as DataDynamics.ActiveReports.TextBox
	private txtSituated as DataDynamics.ActiveReports.TextBox
	private txtJobRef as DataDynamics.ActiveReports.TextBox
	private txtCertNo as DataDynamics.ActiveReports.TextBox
	private txtDateIssue as DataDynamics.ActiveReports.TextBox
	private txtFormHeading1 as DataDynamics.ActiveReports.TextBox
	private txtDraft as DataDynamics.ActiveReports.TextBox
	private txtFldIssuedBy as DataDynamics.ActiveReports.TextBox
	private txtFldIssuedByAdd as DataDynamics.ActiveReports.TextBox
	private txtFldWorksName as DataDynamics.ActiveReports.TextBox
	private txtFldWorksAdd as DataDynamics.ActiveReports.TextBox
	private txtFldJobRef as DataDynamics.ActiveReports.TextBox
	private txtFldInstructionNo as DataDynamics.ActiveReports.TextBox
	private txtFldIssueDate as DataDynamics.ActiveReports.TextBox
	private txtHeadingBottom as DataDynamics.ActiveReports.TextBox
	private Line1 as DataDynamics.ActiveReports.Line
	private txtAmt as DataDynamics.ActiveReports.TextBox
	private txtPrev as DataDynamics.ActiveReports.TextBox
	private txtReimburse as DataDynamics.ActiveReports.TextBox
	private txtCumulative as DataDynamics.ActiveReports.TextBox
	private txtCertNumber as DataDynamics.ActiveReports.TextBox
	private txtCertDate as DataDynamics.ActiveReports.TextBox
	private txtOutstanding as DataDynamics.ActiveReports.TextBox
	private Line4 as DataDynamics.ActiveReports.Line
	private txtPoundHeader5 as DataDynamics.ActiveReports.TextBox
	private txtPoundHeader4 as DataDynamics.ActiveReports.TextBox
	private txtPoundHeader3 as DataDynamics.ActiveReports.TextBox
	private txtPoundHeader2 as DataDynamics.ActiveReports.TextBox
	private txtPoundHeader1 as DataDynamics.ActiveReports.TextBox
	private txtFldAdvancePayment as DataDynamics.ActiveReports.TextBox
	private txtFldPreviousReimburse as DataDynamics.ActiveReports.TextBox
	private txtFldThisReimburse as DataDynamics.ActiveReports.TextBox
	private txtFldCumulativeReimburse as DataDynamics.ActiveReports.TextBox
	private txtFldAmountOutstanding as DataDynamics.ActiveReports.TextBox
	private txtFldCertNo as DataDynamics.ActiveReports.TextBox
	private txtFldCertDate as DataDynamics.ActiveReports.TextBox
	private txtNotice as DataDynamics.ActiveReports.TextBox
	private picBRIROVIO as DataDynamics.ActiveReports.Picture
	private txtBRIROVIO as DataDynamics.ActiveReports.TextBox
	private txtFooterNote as DataDynamics.ActiveReports.TextBox
	private Line5 as DataDynamics.ActiveReports.Line
End Class
