Option Strict Off
Option Explicit On

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class ActiveReportPartial16
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading3 As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtFldIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFldIssuedByAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldEmployerName As DataDynamics.ActiveReports.TextBox
    Private txtFldEmployerAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
    Private txtFldContractorAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
    Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtContractName As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private txtFldPartOfWorks As DataDynamics.ActiveReports.TextBox
    Private txtFldPossessionDate As DataDynamics.ActiveReports.TextBox
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private Line2 As DataDynamics.ActiveReports.Line
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private Line10 As DataDynamics.ActiveReports.Line
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkClerk As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty3 As DataDynamics.ActiveReports.CheckBox
    Private chkSupervisor As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractors As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty4 As DataDynamics.ActiveReports.CheckBox
    Private chkEngineer As DataDynamics.ActiveReports.CheckBox
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private Line14 As DataDynamics.ActiveReports.Line
    Private chkBlank As DataDynamics.ActiveReports.CheckBox
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private Line As DataDynamics.ActiveReports.Line
    Private TextBox As DataDynamics.ActiveReports.TextBox

    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportPartial16.rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.txtCertNo = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading3 = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtContractName = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtFldPartOfWorks = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPossessionDate = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.TextBox1 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.TextBox2 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line6 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.Picture)
        Me.Line10 = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty3 = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractors = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.CheckBox)
        Me.Line14 = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.Line)
        Me.chkBlank = CType(Me.PageFooter.Controls(21), DataDynamics.ActiveReports.CheckBox)
        Me.txtDateIssue = CType(Me.PageFooter.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageFooter.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.Line = CType(Me.PageFooter.Controls(24), DataDynamics.ActiveReports.Line)
        Me.TextBox = CType(Me.PageFooter.Controls(25), DataDynamics.ActiveReports.TextBox)
    End Sub
End Class
