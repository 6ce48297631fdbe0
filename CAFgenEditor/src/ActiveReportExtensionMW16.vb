' Produces the printed adjustment-to-completion-date form from a report layout embedded in the
' assembly, filled from a clsCAFgenData object. The constructor loads the layout and binds the
' controls, then builds the data object. Before the report runs it sets the draft marker, the
' logo, the distribution checkboxes and the heading and footer text. While the report runs,
' FetchData copies names, addresses, dates and references into the value boxes, and the PageHeader
' BeforePrint handler stacks the header rows so each row starts below the one before it. Option
' Compare Text makes string comparisons in this file case-insensitive, including the Select Case
' role matching in SetDistributionList.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFgenEditor.modPublicMethods


''' <summary>
''' A report class with no designer file: its sections and controls come from a .rpx layout loaded
''' at run time, and its data comes from m_clsData.
''' </summary>
Public Class ActiveReportExtensionMW16

	Inherits DataDynamics.ActiveReports.ActiveReport

	'Instance of CAFgenData
	Dim m_clsData As clsCAFgenData

	''' <summary>
	''' The sections are declared WithEvents so that the Handles clauses on the event handlers
	''' attach once InitializeReport assigns them.
	''' </summary>
	Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
	Private WithEvents Detail As DataDynamics.ActiveReports.Detail
	Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
	''' <summary>
	''' None of the control fields below is created here; each is bound by its position in the
	''' loaded layout inside InitializeReport.
	''' </summary>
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
	Private txtFldIssuedBy As DataDynamics.ActiveReports.TextBox
	Private txtFldIssuedByAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldEmployerName As DataDynamics.ActiveReports.TextBox
	Private txtFldEmployerAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
	Private txtFldContractorAdd As DataDynamics.ActiveReports.TextBox
	Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
	Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
	Private txtDraft As DataDynamics.ActiveReports.TextBox
	Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
	Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
	Private txtContractName As DataDynamics.ActiveReports.TextBox
	Private txtFldCompletionDate As DataDynamics.ActiveReports.TextBox
	Private txtNote2 As DataDynamics.ActiveReports.TextBox
	Private txtNote3 As DataDynamics.ActiveReports.TextBox
	Private Line27 As DataDynamics.ActiveReports.Line
	Private txtNote As DataDynamics.ActiveReports.TextBox
	Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
	Private Line1 As DataDynamics.ActiveReports.Line
	Private Line2 As DataDynamics.ActiveReports.Line
	Private TextBox1 As DataDynamics.ActiveReports.TextBox
	Private TextBox2 As DataDynamics.ActiveReports.TextBox
	Private Line As DataDynamics.ActiveReports.Line
	Private txtFldNewCompletionDate As DataDynamics.ActiveReports.TextBox
	Private TextBox3 As DataDynamics.ActiveReports.TextBox
	Private Line7 As DataDynamics.ActiveReports.Line
	Private txtDistri As DataDynamics.ActiveReports.TextBox
	Private chkContractor As DataDynamics.ActiveReports.CheckBox
	Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
	Private chkClerk As DataDynamics.ActiveReports.CheckBox
	Private chkEmpty2 As DataDynamics.ActiveReports.CheckBox
	Private chkOthers As DataDynamics.ActiveReports.CheckBox
	Private chkSupervisor As DataDynamics.ActiveReports.CheckBox
	Private chkEmployer As DataDynamics.ActiveReports.CheckBox
	Private chkConsultant As DataDynamics.ActiveReports.CheckBox
	Private chkEmpty1 As DataDynamics.ActiveReports.CheckBox
	Private chkFile As DataDynamics.ActiveReports.CheckBox
	Private Line9 As DataDynamics.ActiveReports.Line
	Private txtFooterNote As DataDynamics.ActiveReports.TextBox
	Private picRIBA As DataDynamics.ActiveReports.Picture
	Private txtRIBA As DataDynamics.ActiveReports.TextBox
	Private chkEmpty4 As DataDynamics.ActiveReports.CheckBox
	Private chkEngineer As DataDynamics.ActiveReports.CheckBox
	Private TextBox5 As DataDynamics.ActiveReports.TextBox
	Private txtNotice As DataDynamics.ActiveReports.TextBox
	Private txtSigned As DataDynamics.ActiveReports.TextBox
	Private Line6 As DataDynamics.ActiveReports.Line
	Private txtDateIssue As DataDynamics.ActiveReports.TextBox
	Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
	Private Line4 As DataDynamics.ActiveReports.Line

    ''' <summary>
    ''' Takes the form type used to choose the heading text, plus the form object, contract and
    ''' project store that the data object needs.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As Object, ByVal contract As ContractType, ByVal ps As CAFProjectStore.ProjectStore)

		MyBase.New()

		' Must run before any control field is touched, because until the layout is bound every
		' control field is Nothing.
		InitializeReport()

		'store the passed variables
		m_clsData = New clsCAFgenData(contract, ps, False)
		' The form is attached to the data object before any of the data queries that follow run.
		m_clsData.Form = form

        'If form is not issued, show 'DRAFT' watermark
        'otherwise, show date of issue
        If m_clsData.IsFormIssued = False Then
            ' Only unissued forms are changed here, so issued forms keep the draft marker and
            ' issue date visibility set in the layout.
            txtDraft.Visible = True
            txtFldIssueDate.Visible = False 'date slot dont need show
        End If

        'Apply custom logo if one is set
        SetCustomLogo()

        'Amendment no 9 Distribution list
        SetDistributionList()

        Dim IsPreviousVersionForm As Boolean = m_clsData.FormVersion
        'changed form heading
        If formType = FormType.AdjustmentToCompletionDateMW16 Then
            TextBox2.Text = "MW"
        ElseIf formType = FormType.AdjustmentToCompletionDateMWD16 Then
            TextBox2.Text = "MWD"
        ElseIf formType = FormType.AdjustmentToCompletionDateMWSCOT16 Then
            TextBox2.Text = "MW/SCOT"
            ' The two Scottish form types also replace the footer note, and both get the same
            ' combined text.
            txtFooterNote.Text = "for MW/SCOT 16 / MWD/SCOT 16 Contracts"
        ElseIf formType = FormType.AdjustmentToCompletionDateMWDSCOT16 Then
            TextBox2.Text = "MWD/SCOT"
            txtFooterNote.Text = "for MW/SCOT 16 / MWD/SCOT 16 Contracts"
            Exit Sub
        End If

	End Sub

    ''' <summary>
    ''' Loads the layout resource named after this class, giving
    ''' "CAFgenEditor.ActiveReportExtensionMW16.rpx" here, then binds each section by name and each
    ''' control by its index within its section.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor." & Me.GetType.Name & ".rpx")

        'PageHeader
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        'Detail
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        'PageFooter
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

        'Label Controls
        Me.txtCertNo = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        ' The indices must follow the control order saved in the .rpx file; if that order changes,
        ' a field gets the wrong control or the CType throws an InvalidCastException.
        Me.txtJobRef = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtContractName = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        ' Indices start again at 0 for each section, so index 0 here is the first control of the
        ' Detail section, not the header.
        Me.txtFldCompletionDate = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtNote = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line2 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.TextBox1 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.TextBox2 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.txtFldNewCompletionDate = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.TextBox3 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.TextBox)
        ' Page footer controls: the distribution checkboxes, the logo picture and the signature
        ' and issue date boxes.
        Me.Line7 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.picRIBA = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.Picture)
        Me.txtRIBA = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.CheckBox)
        Me.TextBox5 = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.Line6 = CType(Me.PageFooter.Controls(21), DataDynamics.ActiveReports.Line)
        Me.txtDateIssue = CType(Me.PageFooter.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageFooter.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.Line4 = CType(Me.PageFooter.Controls(24), DataDynamics.ActiveReports.Line)
    End Sub

#Region "Report Event Handlers"

	''' <summary>
	''' Runs when the report asks for data and fills every value box from the data object; the
	''' static labels are left as the layout has them.
	''' </summary>
	Private Sub ActiveReportExtensionMW_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
		With m_clsData

			'get name from data object
			txtFldIssuedBy.Text = .Item(False)
			'get address from data object
			txtFldIssuedByAdd.Text = .GetFormAddress(AddressType.IssuedBy, False)
			'get employer name from data object
			txtFldEmployerName.Text = .EmployerName
			'get employer address from data object
			txtFldEmployerAdd.Text = .GetFormAddress(AddressType.Employer, False)
			'get contractor name from data object
			txtFldContractorName.Text = .ContractorName
			'get contractor address from data object
			txtFldContractorAdd.Text = .GetFormAddress(AddressType.Contractor, False)
			'get works name from data object
			txtFldWorksName.Text = .WorksName
			'get works address from data object
			txtFldWorksAdd.Text = .GetFormAddress(AddressType.Works, False)
			'get the date of the contract from the main contract details form
			txtFldContractDate.Text = .GetContractDate(clsCAFgenData.DateType.LongDate)
			'get contract reference
			txtFldJobRef.Text = .ContractReference
			'get instruction number
			txtFldInstructionNo.Text = .InstructionNo
			'get issue date
			txtFldIssueDate.Text = .GetIssueDate(clsCAFgenData.DateType.LongDate)
			' The previous completion date is read through the data object's method, while the new
			' completion date is read straight from its property.
			txtFldCompletionDate.Text = .GetPreviousCompletionDate(False, "")
			txtFldNewCompletionDate.Text = .NewCompletionDate
		End With

	End Sub

#End Region

    ''' <summary>
    ''' Ticks one footer checkbox per role that is marked as sent and writes its role label and copy
    ''' count into the checkbox text.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim distArr As sttDistribution()
        Dim j As Integer
        Dim chkBox As DataDynamics.ActiveReports.CheckBox

        ' The data object supplies the list; a Nothing result leaves every checkbox as the layout
        ' set it.
        distArr = m_clsData.GetDistributionList()

        If distArr Is Nothing Then
            Exit Sub
        End If

        ' An empty array has an upper bound of -1, so the loop body runs zero times.
        For j = 0 To distArr.GetUpperBound(0)
            ' Entries not marked as sent are skipped and leave their checkbox untouched.
            If distArr(j).IsSend = True Then
                ' Roles are compared case-insensitively under Option Compare Text, and any role
                ' not listed falls through to the Others checkbox.
                Select Case distArr(j).Role
                    Case STR_ROLENAME_ISSUER
                        chkBox = chkFile
                    Case STR_ROLENAME_CONTRACTOR
                        chkBox = chkContractor
                    Case STR_ROLENAME_EMPLOYER
                        chkBox = chkEmployer
                    Case STR_ROLENAME_CLERKOFWORKS
                        chkBox = chkClerk
                    Case STR_ROLENAME_MECONSULTANT
                        chkBox = chkConsultant
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER  'notes-004 v19 2021
                        chkBox = chkSupervisor
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER  'notes-004 v19 2021
                        chkBox = chkEngineer
                    Case STR_ROLENAME_QUANTITY_SURVEYOR   'notes-013 Amendment no12
                        chkBox = chkSurveyor
                    Case Else
                        chkBox = chkOthers
                End Select

                Dim intHowMany As Integer

                ' chkBox is declared outside the loop, but every branch of the Select Case assigns
                ' it, so it always holds a checkbox for the current entry.
                If Not chkBox Is Nothing Then
                    If chkBox.Checked = True Then
                        ' When the box is already ticked, by the layout or by an earlier entry
                        ' mapped to the same box, the counts are added together: text "Other | 2 |
                        ' " splits on "|" to " 2 ", which trims to 2, and with HowMany 3 gives 5.
                        ' The existing text must have an integer after its first "|", or this line
                        ' throws.
                        intHowMany = CInt(Trim(Split(chkBox.Text, "|")(1))) + distArr(j).HowMany
                    Else
                        ' A box ticked for the first time starts its count from this entry alone.
                        intHowMany = distArr(j).HowMany
                    End If

                    chkBox.Checked = True
                    Dim strRole As String = distArr(j).Role
                    Select Case strRole
                        Case STR_ROLENAME_ISSUER
                            strRole = STR_REPORT_FILE
                        Case STR_ROLENAME_SUBCONTRACTOR
                            strRole = STR_REPORT_NSC
                    End Select

                    ' Every role that lands on the Others box is labelled with the report's Other
                    ' text, whatever the Select Case above produced.
                    If chkBox Is chkOthers Then strRole = STR_REPORT_OTHER

                    ' Writes the "role | count | " format that the summing step above reads back
                    ' when a later entry maps to the same box.
                    chkBox.Text = strRole & " | " & intHowMany & " | "
                End If
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Runs before the page header prints, so the data from FetchData is already in the value
    ''' boxes.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader.BeforePrint
        ' The three reference rows on the right get fixed vertical positions.
        txtJobRef.Top = 1.5
        txtCertNo.Top = 1.813
        txtDateIssue.Top = 2.125
        txtFldJobRef.Top = 1.5
        txtFldInstructionNo.Top = 1.813
        txtFldIssueDate.Top = 2.125

        ' Each label and its value box share a Top, and each pair starts at the previous value
        ' box's Top plus Height: with the issued-by box at 2.5 and height 0.25, the address row
        ' starts at 2.75.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        txtFldIssuedByAdd.Top = txtAddress.Top

        ' The order matters, because each step reads the position set by the step before it, so
        ' reordering these lines would overlap the rows.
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
    ''' Chooses the footer logo: a custom image if the data object reports one, otherwise the
    ''' layout's own picture shown or hidden by the crest setting.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim customImage As Image = Nothing
        Dim clsData As clsCAFgenData = m_clsData
        Dim strLogoPath As String = ""

        ' When the call returns True, customImage holds the image to show; strLogoPath is filled
        ' by the same call but is not read here.
        If clsData.GetIsCustomLogo(customImage, strLogoPath) = True Then
            picRIBA.Image = customImage
            ' Stretch makes the custom image fill the picture box's fixed size, whatever the
            ' image's own proportions.
            picRIBA.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            ' The crest's visibility is set only when no custom logo is used; a custom logo keeps
            ' the layout's own visibility.
            If Not m_clsData.GetIsRIBACrestHidden Then
                picRIBA.Visible = True
            Else
                picRIBA.Visible = False
            End If
        End If
    End Sub
End Class
