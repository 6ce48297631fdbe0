' Builds a printable interim progress-payment certificate from one contract, one project store and
' one certificate record. The constructor loads the layout and binds its controls. It wraps the
' inputs in a clsCAFgenData instance, then sets the parts that do not depend on fetched values:
' the draft marker, the logo, the currency symbols, which of the two group footers shows, and the
' wording for each form type. When the report engine raises FetchData, every value field is filled
' from that same clsCAFgenData instance, including a net amount derived from the payable and
' previously certified sums. Before the page header prints, its rows are moved to fixed or chained
' positions so that the name and address boxes stack one below another.
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore
Imports System.ComponentModel


''' <summary>
''' Derives from the ActiveReports ActiveReport class; the engine drives it through FetchData and
''' the page header's BeforePrint event, while everything else is set up in the constructor.
''' </summary>
Public Class ActiveReportProgress
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Form type passed to the constructor; FetchData hands it to GetClauseWords so the clause text
    ''' matches the form.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
#Region "Designer Code"
    ''' <summary>
    ''' Order in this constructor matters: InitializeReport must run first because every control
    ''' field is Nothing until it binds them, and m_clsData must exist before the draft check,
    ''' SetCustomLogo, SetCurrency and the VAT check, all of which read it.
    ''' </summary>
    <System.CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, _
              ByVal form As InterimCertificateType, _
              ByVal contract As ContractType, _
              ByVal ps As ProjectStore)
        MyBase.New()
        InitializeReport()
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' Form is set right after construction and before any query below, so IsFormIssued,
        ' IsVATApplied and everything FetchData reads later refer to this certificate.
        m_clsData.Form = form

        ' txtDraft is only ever switched on here; for an issued certificate it keeps whatever
        ' visibility the rpx layout gives it.
        If Not m_clsData.IsFormIssued Then
            Me.txtDraft.Visible = True
        End If

        ' SetCustomLogo and SetCurrency touch only their own controls and m_clsData, so their
        ' order relative to each other does not matter, but both must follow the creation of
        ' m_clsData.
        SetCustomLogo()
        SetCurrency()

        ' Exactly one of the two group footers is made visible here. The VAT footer, which holds
        ' the VAT rate, VAT amount and VAT-plus-net fields, shows when VAT applies; otherwise the
        ' signature footer shows.
        If m_clsData.IsVATApplied(False) Then
            Me.GroupFooterSignature.Visible = False
            Me.GroupFooterVAT.Visible = True
        Else
            Me.GroupFooterSignature.Visible = True
            Me.GroupFooterVAT.Visible = False
        End If

        ' Stored only after the layout changes above; nothing in the constructor reads it, and
        ' FetchData runs later, so placing it here does not affect the clause text.
        m_enuFormType = formType

        ' These form-type branches run after the VAT choice and override part of it. For the four
        ' form types handled here, the VAT footer is always hidden and txtVAT2 in the detail
        ' section is shown instead. The signature footer keeps the visibility set above, so with
        ' VAT applied neither group footer shows. Any other form type keeps the VAT choice and the
        ' layout's default texts.
        If formType = CAFgenConsts.modPublicValues.FormType.InterimMW05 Then
            Me.txtDateContract.Text = "Contract dated:"
            Me.txtFooterNote.Text = "F551C     for MW 05"
            Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        ElseIf formType = CAFgenConsts.modPublicValues.FormType.InterimMWD05 Then

            Me.txtDateContract.Text = "Contract dated:"
            Me.txtFooterNote.Text = "F551C     for MWD 05"
            Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        End If

        If formType = CAFgenConsts.modPublicValues.FormType.InterimMWSCOT05 Then
            Me.txtDateContract.Text = "Contract dated:"
            Me.txtFooterNote.Text = "F851C     for MW/SCOT 05"
            Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        ElseIf formType = CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT05 Then
            Me.txtDateContract.Text = "Contract dated:"
            Me.txtFooterNote.Text = "F851C     for MWD/SCOT 05"
            Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            Me.txtVAT2.Visible = True
            Me.GroupFooterVAT.Visible = False
        End If
    End Sub

#Region "ActiveReports Designer generated code"
    ''' <summary>
    ''' Declared WithEvents so that a Handles clause such as PageHeader.BeforePrint attaches when
    ''' InitializeReport assigns the section; the fields start as Nothing and carry no handlers
    ''' until then.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderVAT As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents GroupHeaderSignature As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterSignature As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents GroupFooterVAT As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
#End Region

#End Region

    ''' <summary>
    ''' The single data source for the report, created in the constructor and read by SetCurrency,
    ''' SetCustomLogo and FetchData; none of those can run before it is set.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_intItemIndex As Integer
    Private m_intItemCount As Integer
    ''' <summary>
    ''' Loads the layout from the assembly resource "CAFgenEditor.ActiveReportProgress.rpx" located
    ''' next to this type, then binds sections by name and controls by position. The positions must
    ''' match the control order inside the rpx exactly: reordering or inserting a control there
    ''' shifts every later index. That binds fields to the wrong control, or fails the CType cast
    ''' when a Line sits where a TextBox is expected.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportProgress.rpx")
        ' Section names must match those in the rpx exactly for these bindings to succeed.
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderVAT = CType(Me.Sections("GroupHeaderVAT"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeaderSignature = CType(Me.Sections("GroupHeaderSignature"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterSignature = CType(Me.Sections("GroupFooterSignature"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooterVAT = CType(Me.Sections("GroupFooterVAT"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Page header controls 0 to 30 hold the labels, the filled value fields (txtFld...) and
        ' the draft marker.
        Me.txtIssueDate = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtDateFinal = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        ' Detail controls 0 to 31 mix text boxes and lines; indices 4, 6, 7, 10, 13, 14, 15, 18
        ' and 25 must be Line controls for these casts to succeed.
        Me.txtNote1 = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtNote5 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line2 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line3 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line4 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.txtNote8 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtNote9 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Line)
        Me.Line6 = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.Line)
        Me.Line7 = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail4 = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtNote10 = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line8 = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.Line)
        Me.txtVAT = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.TextBox3 = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.Detail.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.TextBox6 = CType(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.TextBox7 = CType(Me.Detail.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(25), DataDynamics.ActiveReports.Line)
        Me.txtFldGrossValuation = CType(Me.Detail.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountPayable = CType(Me.Detail.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetentionRate = CType(Me.Detail.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPreviousAmount = CType(Me.Detail.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetAmount = CType(Me.Detail.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT2 = CType(Me.Detail.Controls(31), DataDynamics.ActiveReports.TextBox)
        ' The signature footer has four controls and the VAT footer below has 21, so moving a
        ' control between these two footers in the layout changes both index runs.
        Me.TextBox14 = CType(Me.GroupFooterSignature.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox15 = CType(Me.GroupFooterSignature.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line30 = CType(Me.GroupFooterSignature.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line31 = CType(Me.GroupFooterSignature.Controls(3), DataDynamics.ActiveReports.Line)
        ' VAT footer controls 0 to 20 include the VAT rate, amount and total fields filled in
        ' FetchData and the two currency boxes set by SetCurrency.
        Me.txtNotice = CType(Me.GroupFooterVAT.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.GroupFooterVAT.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line18 = CType(Me.GroupFooterVAT.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line19 = CType(Me.GroupFooterVAT.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtFldVATPercent2 = CType(Me.GroupFooterVAT.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote3 = CType(Me.GroupFooterVAT.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote2 = CType(Me.GroupFooterVAT.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line22 = CType(Me.GroupFooterVAT.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line24 = CType(Me.GroupFooterVAT.Controls(8), DataDynamics.ActiveReports.Line)
        Me.txtPoundFooter1 = CType(Me.GroupFooterVAT.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundFooter2 = CType(Me.GroupFooterVAT.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Line23 = CType(Me.GroupFooterVAT.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line25 = CType(Me.GroupFooterVAT.Controls(12), DataDynamics.ActiveReports.Line)
        Me.Line26 = CType(Me.GroupFooterVAT.Controls(13), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote1 = CType(Me.GroupFooterVAT.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.Line20 = CType(Me.GroupFooterVAT.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtPercent = CType(Me.GroupFooterVAT.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATPercent = CType(Me.GroupFooterVAT.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line21 = CType(Me.GroupFooterVAT.Controls(18), DataDynamics.ActiveReports.Line)
        Me.txtFldVATAmount = CType(Me.GroupFooterVAT.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldVATPlusNet = CType(Me.GroupFooterVAT.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote4 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
    End Sub
    ''' <summary>
    ''' Control fields bound by InitializeReport; each is Nothing until that method runs, so no code
    ''' may touch them earlier.
    ''' </summary>
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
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
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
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
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtFldFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtNote1 As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private txtNote5 As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private Line2 As DataDynamics.ActiveReports.Line
    Private Line3 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail2 As DataDynamics.ActiveReports.TextBox
    Private txtPoundDetail3 As DataDynamics.ActiveReports.TextBox
    Private Line4 As DataDynamics.ActiveReports.Line
    Private txtNote8 As DataDynamics.ActiveReports.TextBox
    Private txtNote9 As DataDynamics.ActiveReports.TextBox
    Private Line5 As DataDynamics.ActiveReports.Line
    Private Line6 As DataDynamics.ActiveReports.Line
    Private Line7 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail4 As DataDynamics.ActiveReports.TextBox
    Private txtNote10 As DataDynamics.ActiveReports.TextBox
    Private Line8 As DataDynamics.ActiveReports.Line
    Private txtVAT As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private txtFldGrossValuation As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountPayable As DataDynamics.ActiveReports.TextBox
    Private txtFldRetentionRate As DataDynamics.ActiveReports.TextBox
    Private txtFldPreviousAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldNetAmount As DataDynamics.ActiveReports.TextBox
    Private txtVAT2 As DataDynamics.ActiveReports.TextBox
    Private TextBox14 As DataDynamics.ActiveReports.TextBox
    Private TextBox15 As DataDynamics.ActiveReports.TextBox
    Private Line30 As DataDynamics.ActiveReports.Line
    Private Line31 As DataDynamics.ActiveReports.Line
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line18 As DataDynamics.ActiveReports.Line
    Private Line19 As DataDynamics.ActiveReports.Line
    Private txtFldVATPercent2 As DataDynamics.ActiveReports.TextBox
    Private txtFooterNote3 As DataDynamics.ActiveReports.TextBox
    Private txtFooterNote2 As DataDynamics.ActiveReports.TextBox
    Private Line22 As DataDynamics.ActiveReports.Line
    Private Line24 As DataDynamics.ActiveReports.Line
    Private txtPoundFooter1 As DataDynamics.ActiveReports.TextBox
    Private txtPoundFooter2 As DataDynamics.ActiveReports.TextBox
    Private Line23 As DataDynamics.ActiveReports.Line
    Private Line25 As DataDynamics.ActiveReports.Line
    Private Line26 As DataDynamics.ActiveReports.Line
    Private txtFooterNote1 As DataDynamics.ActiveReports.TextBox
    Private Line20 As DataDynamics.ActiveReports.Line
    Private txtPercent As DataDynamics.ActiveReports.TextBox
    Private txtFldVATPercent As DataDynamics.ActiveReports.TextBox
    Private Line21 As DataDynamics.ActiveReports.Line
    Private txtFldVATAmount As DataDynamics.ActiveReports.TextBox
    Private txtFldVATPlusNet As DataDynamics.ActiveReports.TextBox
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private txtFooterNote4 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Fills every value field from m_clsData when the engine fetches data. Layout and section
    ''' visibility were settled in the constructor, so the VAT fields are filled even when their
    ''' footer is hidden.
    ''' </summary>
    Private Sub ActiveReportProgress_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        ' The issuer name comes from m_clsData's default member called with False.
        Me.txtFldIssuedBy.Text = m_clsData(False)
        Me.txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        Me.txtFldEmployerName.Text = m_clsData.EmployerName
        Me.txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        Me.txtFldContractorName.Text = m_clsData.ContractorName
        Me.txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
        Me.txtFldWorksName.Text = m_clsData.WorksName
        Me.txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
        ' All three dates here are requested in clsCAFgenData's long date form.
        Me.txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        Me.txtFldSerialNo.Text = m_clsData.SerialNo
        Me.txtFldJobRef.Text = m_clsData.ContractReference
        ' The instruction number is converted once to an Integer. CInt throws if the value cannot
        ' be converted, which stops the fetch. The same integer keys the previous-certified lookup
        ' below, so the displayed number and the lookup agree.
        Dim instructionNumber As Integer = CInt(m_clsData.InstructionNo)
        Me.txtFldInstructionNo.Text = CStr(instructionNumber)
        Me.txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        Me.txtFldFinalDate.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)

        ' Penultimate wording needs both flags; And evaluates both properties even when the first
        ' is False. The Boolean passed to GetClauseWords matches the branch, so the heading and
        ' clause text stay consistent.
        If m_clsData.IsPenultimateCertificate And m_clsData.IsPenultimateClauseRequired Then
            Me.txtNote1.Text = "This penultimate certificate"
            Me.txtNote2.Text = m_clsData.GetClauseWords(m_enuFormType, True, "")
        Else
            Me.txtNote1.Text = "This certificate of progress payment"
            Me.txtNote2.Text = m_clsData.GetClauseWords(m_enuFormType, False, "")
        End If

        ' The retention rate goes through CStr only, not FormatValue like the amounts around it.
        Me.txtFldGrossValuation.Text = modPublicValues.FormatValue(m_clsData.GrossValuation)
        Me.txtFldRetentionRate.Text = CStr(m_clsData.RetentionPercentage)
        Me.txtFldAmountPayable.Text = modPublicValues.FormatValue(m_clsData.GetAmountPayable)
        Me.txtFldPreviousAmount.Text = modPublicValues.FormatValue(m_clsData.GetInterimPreviousCertifiedAmount(instructionNumber, False, False))
        ' The net amount is the amount payable less what earlier certificates for this instruction
        ' number certified, taken from the same calls that fill the two fields above. For example,
        ' payable 12,000.00 and previously certified 9,500.00 give 2,500.00. If the previous
        ' figure were larger, the result would be negative and would be passed on as it is.
        Dim amount As Decimal = m_clsData.GetAmountPayable - m_clsData.GetInterimPreviousCertifiedAmount(CInt(m_clsData.InstructionNo), False, False)
        Me.txtFldNetAmount.Text = modPublicValues.FormatValue(amount)
        ' The amount in words, the VAT amount and the VAT-plus-net figure are all derived from
        ' this net amount, not from the gross valuation.
        Me.txtFldAmountInWords.Text = m_clsData.GetAmountInWords(amount, False)
        ' Both VAT percent boxes sit in the VAT footer and receive the same rate.
        Me.txtFldVATPercent.Text = CStr(m_clsData.VATRate)
        Me.txtFldVATPercent2.Text = CStr(m_clsData.VATRate)
        Me.txtFldVATAmount.Text = modPublicValues.FormatValue(m_clsData.GetVATAmount(amount))
        Me.txtFldVATPlusNet.Text = modPublicValues.FormatValue(m_clsData.GetVATPlusNetAmount(amount))

    End Sub

    ''' <summary>
    ''' Sets header positions when the header is about to print. The right-hand block (serial
    ''' number, job reference, certificate number, issue date and final payment date) is pinned at
    ''' fixed tops 0.25 apart, and each label shares its value field's top.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        Me.txtFormHeading.Top = 0.25
        Me.txtSerial.Top = 1.375
        Me.txtJobRef.Top = 1.625
        Me.txtCertNo.Top = 1.875
        Me.txtIssueDate.Top = 2.125
        Me.txtDateFinal.Top = 2.375

        Me.txtFldSerialNo.Top = 1.375
        Me.txtFldJobRef.Top = 1.625
        Me.txtFldInstructionNo.Top = 1.875
        Me.txtFldIssueDate.Top = 2.125
        Me.txtFldFinalDate.Top = 2.375

        ' The left-hand block is a chain anchored on txtFldIssuedBy, whose own top is not changed.
        ' Each label starts at the previous value box's top plus its height, and its value box
        ' takes the label's top. For example, issued-by at 1.0 with height 0.2 puts the address
        ' row at 1.2, and an address box of height 0.6 then puts the employer row at 1.8. Each
        ' line reads the top set by the line before it, so the order cannot be changed.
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

    ''' <summary>
    ''' Writes the currency symbol from GetCurrency into the four detail and two VAT footer symbol
    ''' boxes. It is called from the constructor once m_clsData exists, so the symbol comes from the
    ''' contract data rather than from the layout text.
    ''' </summary>
    Private Sub SetCurrency()
        Me.txtPoundDetail1.Text = m_clsData.GetCurrency
        Me.txtPoundDetail2.Text = m_clsData.GetCurrency
        Me.txtPoundDetail3.Text = m_clsData.GetCurrency
        Me.txtPoundDetail4.Text = m_clsData.GetCurrency

        Me.txtPoundFooter1.Text = m_clsData.GetCurrency
        Me.txtPoundFooter2.Text = m_clsData.GetCurrency

        Me.txtPoundDetail1.Text = m_clsData.GetCurrency
        Me.txtPoundDetail2.Text = m_clsData.GetCurrency
        Me.txtPoundDetail3.Text = m_clsData.GetCurrency
        Me.txtPoundDetail4.Text = m_clsData.GetCurrency

        Me.txtPoundFooter1.Text = m_clsData.GetCurrency
        Me.txtPoundFooter2.Text = m_clsData.GetCurrency
    End Sub

    ''' <summary>
    ''' A custom logo takes priority: when GetIsCustomLogo returns True, the image left in
    ''' customLogo replaces the picture and is stretched to the picture box's size, and the box's
    ''' visibility stays as the layout sets it. Otherwise the default picture is shown or hidden
    ''' according to GetIsBRIROVIOCrestHidden.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim customLogo As System.Drawing.Image = Nothing
        If m_clsData.GetIsCustomLogo(customLogo, "") Then
            Me.picBRIROVIO.Image = customLogo
            Me.picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If
        End If
    End Sub

End Class
