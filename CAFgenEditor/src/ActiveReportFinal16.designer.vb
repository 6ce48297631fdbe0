Option Strict Off
Option Explicit On

#Region "Report Designer generated code"
#Region "Control Initialization"

Partial Public Class ActiveReportFinal16

    Inherits DataDynamics.ActiveReports.ActiveReport

	Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
	Private txtJobRef As DataDynamics.ActiveReports.TextBox
	Private txtSituated As DataDynamics.ActiveReports.TextBox
	Private txtWorks As DataDynamics.ActiveReports.TextBox
	Private txtAddressCon As DataDynamics.ActiveReports.TextBox
	Private txtContractor As DataDynamics.ActiveReports.TextBox
	Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
	Private txtEmployer As DataDynamics.ActiveReports.TextBox
	Private txtAddress As DataDynamics.ActiveReports.TextBox
	Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
	Private txtFormHeading As DataDynamics.ActiveReports.TextBox
	Private txtSerial As DataDynamics.ActiveReports.TextBox
	Private txtDateFinal As DataDynamics.ActiveReports.TextBox
	Private txtFldIssuedBy As DataDynamics.ActiveReports.TextBox
	Private txtFldIssuedByAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldEmployerName As DataDynamics.ActiveReports.TextBox
	Private txtFldEmployerAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
	Private txtFldContractorAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
	Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
	Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
	Private txtFldFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtFinalPaymentHint As DataDynamics.ActiveReports.TextBox
    Private txtJCT98 As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail2 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail3 As DataDynamics.ActiveReports.TextBox
    Private Line32 As DataDynamics.ActiveReports.Line
	Private Line33 As DataDynamics.ActiveReports.Line
	Private Line34 As DataDynamics.ActiveReports.Line
	Private txtNote5 As DataDynamics.ActiveReports.TextBox
	Private txtNote6 As DataDynamics.ActiveReports.TextBox
	Private txtNote7 As DataDynamics.ActiveReports.TextBox
	Private txtToContractor As DataDynamics.ActiveReports.TextBox
    Private txtToEmployer As DataDynamics.ActiveReports.TextBox
	Private txtFldContractSumAdjusted As DataDynamics.ActiveReports.TextBox
	Private txtFldAmountPreviouslyCertified As DataDynamics.ActiveReports.TextBox
	Private txtFldAmountRemaining As DataDynamics.ActiveReports.TextBox
	Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
	Private txtNote3 As DataDynamics.ActiveReports.TextBox
	Private Line1 As DataDynamics.ActiveReports.Line
	Private Line As DataDynamics.ActiveReports.Line
	Private Line2 As DataDynamics.ActiveReports.Line
	Private txtNote As DataDynamics.ActiveReports.TextBox
	Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
	Private Line3 As DataDynamics.ActiveReports.Line
	Private Line9 As DataDynamics.ActiveReports.Line
	Private TextBox1 As DataDynamics.ActiveReports.TextBox
	Private formOfContract As DataDynamics.ActiveReports.TextBox
	Private txtVAT As DataDynamics.ActiveReports.TextBox
	Private picBRIROVIO As DataDynamics.ActiveReports.Picture
	Private Line10 As DataDynamics.ActiveReports.Line
	Private txtDistri As DataDynamics.ActiveReports.TextBox
	Private chkContractor As DataDynamics.ActiveReports.CheckBox
	Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
	Private chkEmployer As DataDynamics.ActiveReports.CheckBox
	Private chkFile As DataDynamics.ActiveReports.CheckBox
	Private Line11 As DataDynamics.ActiveReports.Line
	Private txtNotice As DataDynamics.ActiveReports.TextBox
	Private txtSigned As DataDynamics.ActiveReports.TextBox
	Private Line12 As DataDynamics.ActiveReports.Line
	Private txtDateIssue As DataDynamics.ActiveReports.TextBox
	Private Line13 As DataDynamics.ActiveReports.Line
	Private txtFooterNote As DataDynamics.ActiveReports.TextBox
	Private TextBox2 As DataDynamics.ActiveReports.TextBox
	Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
	Private TextBox10 As DataDynamics.ActiveReports.TextBox
	Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
	public sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor." & Me.GetType.Name & ".rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
		Me.txtJobRef = CType(Me.PageHeader.Controls(0),DataDynamics.ActiveReports.TextBox)
		Me.txtSituated = CType(Me.PageHeader.Controls(1),DataDynamics.ActiveReports.TextBox)
		Me.txtWorks = CType(Me.PageHeader.Controls(2),DataDynamics.ActiveReports.TextBox)
		Me.txtAddressCon = CType(Me.PageHeader.Controls(3),DataDynamics.ActiveReports.TextBox)
		Me.txtContractor = CType(Me.PageHeader.Controls(4),DataDynamics.ActiveReports.TextBox)
		Me.txtAddressEmp = CType(Me.PageHeader.Controls(5),DataDynamics.ActiveReports.TextBox)
		Me.txtEmployer = CType(Me.PageHeader.Controls(6),DataDynamics.ActiveReports.TextBox)
		Me.txtAddress = CType(Me.PageHeader.Controls(7),DataDynamics.ActiveReports.TextBox)
		Me.txtIssuedBy = CType(Me.PageHeader.Controls(8),DataDynamics.ActiveReports.TextBox)
		Me.txtFormHeading = CType(Me.PageHeader.Controls(9),DataDynamics.ActiveReports.TextBox)
		Me.txtSerial = CType(Me.PageHeader.Controls(10),DataDynamics.ActiveReports.TextBox)
		Me.txtDateFinal = CType(Me.PageHeader.Controls(11),DataDynamics.ActiveReports.TextBox)
		Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(12),DataDynamics.ActiveReports.TextBox)
		Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(13),DataDynamics.ActiveReports.TextBox)
		Me.txtFldEmployerName = CType(Me.PageHeader.Controls(14),DataDynamics.ActiveReports.TextBox)
		Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(15),DataDynamics.ActiveReports.TextBox)
		Me.txtFldContractorName = CType(Me.PageHeader.Controls(16),DataDynamics.ActiveReports.TextBox)
		Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(17),DataDynamics.ActiveReports.TextBox)
		Me.txtFldWorksName = CType(Me.PageHeader.Controls(18),DataDynamics.ActiveReports.TextBox)
		Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(19),DataDynamics.ActiveReports.TextBox)
		Me.txtFldJobRef = CType(Me.PageHeader.Controls(20),DataDynamics.ActiveReports.TextBox)
		Me.txtFldSerialNo = CType(Me.PageHeader.Controls(21),DataDynamics.ActiveReports.TextBox)
		Me.txtFldFinalDate = CType(Me.PageHeader.Controls(22),DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtJCT98 = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line32 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Line)
        Me.Line33 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line34 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
		Me.txtNote5 = CType(Me.Detail.Controls(8),DataDynamics.ActiveReports.TextBox)
		Me.txtNote6 = CType(Me.Detail.Controls(9),DataDynamics.ActiveReports.TextBox)
		Me.txtNote7 = CType(Me.Detail.Controls(10),DataDynamics.ActiveReports.TextBox)
		Me.txtToContractor = CType(Me.Detail.Controls(11),DataDynamics.ActiveReports.TextBox)
        Me.txtToEmployer = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSumAdjusted = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountPreviouslyCertified = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountRemaining = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.Line)
        Me.Line = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.Line)
        Me.Line2 = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.Line)
        Me.txtNote = CType(Me.Detail.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.Line3 = CType(Me.Detail.Controls(23), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(Me.Detail.Controls(24), DataDynamics.ActiveReports.Line)
        Me.TextBox1 = CType(Me.Detail.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.formOfContract = CType(Me.Detail.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = CType(Me.Detail.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.Picture)
        Me.Line10 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
		Me.chkContractor = CType(Me.PageFooter.Controls(3),DataDynamics.ActiveReports.CheckBox)
		Me.chkSurveyor = CType(Me.PageFooter.Controls(4),DataDynamics.ActiveReports.CheckBox)
		Me.chkEmployer = CType(Me.PageFooter.Controls(5),DataDynamics.ActiveReports.CheckBox)
		Me.chkFile = CType(Me.PageFooter.Controls(6),DataDynamics.ActiveReports.CheckBox)
		Me.Line11 = CType(Me.PageFooter.Controls(7),DataDynamics.ActiveReports.Line)
		Me.txtNotice = CType(Me.PageFooter.Controls(8),DataDynamics.ActiveReports.TextBox)
		Me.txtSigned = CType(Me.PageFooter.Controls(9),DataDynamics.ActiveReports.TextBox)
		Me.Line12 = CType(Me.PageFooter.Controls(10),DataDynamics.ActiveReports.Line)
		Me.txtDateIssue = CType(Me.PageFooter.Controls(11),DataDynamics.ActiveReports.TextBox)
		Me.Line13 = CType(Me.PageFooter.Controls(12),DataDynamics.ActiveReports.Line)
		Me.txtFooterNote = CType(Me.PageFooter.Controls(13),DataDynamics.ActiveReports.TextBox)
		Me.TextBox2 = CType(Me.PageFooter.Controls(14),DataDynamics.ActiveReports.TextBox)
		Me.txtBRIROVIO = CType(Me.PageFooter.Controls(15),DataDynamics.ActiveReports.TextBox)
		Me.TextBox10 = CType(Me.PageFooter.Controls(16),DataDynamics.ActiveReports.TextBox)
		Me.txtFldIssueDate = CType(Me.PageFooter.Controls(17),DataDynamics.ActiveReports.TextBox)
	end Sub
#End Region
End Class
#End Region
