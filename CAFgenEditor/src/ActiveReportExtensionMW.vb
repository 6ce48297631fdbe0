' Builds the printed extension-of-time form from contract data and fills it in. The constructor
' loads the layout and binds its controls through InitializeReport, then sets the draft marker,
' logo, distribution ticks and clause wording from a clsCAFgenData built for the given contract.
' FetchData copies the data values into the fields, and PageHeader_BeforePrint stacks the address
' rows under one another. InitializeReport must run before anything touches a control. Option
' Compare Text makes every string comparison here case-insensitive, including the version check,
' the role matching and the "-" reasons test.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore
Public Class ActiveReportExtensionMW

#Region "Common Variables"
    ''' <summary>
    ''' Source of every value shown on the form. The constructor creates it, and FetchData,
    ''' SetDistributionList and SetCustomLogo all read from it.
    ''' </summary>
    Private m_clsData As clsCAFgenData
#End Region

#Region "Constructor & Destructor"

    <CLSCompliant(False)>
    Public Sub New(formType As CAFgenConsts.modPublicValues.FormType, form As RevisionToCompletionDateType,
                   contract As ContractType, ps As ProjectStore)
        MyBase.New()

        ' This has to come first, because the control fields stay unassigned until it runs and
        ' every later line uses them.
        InitializeReport()

        ' Form is set before IsFormIssued is read, and before the logo and distribution helpers
        ' are called.
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        ' The draft marker is only ever switched on here, so an issued form keeps whatever
        ' visibility the layout gives it.
        If m_clsData.IsFormIssued = False Then txtDraft.Visible = True

        SetCustomLogo()

        SetDistributionList()

        Dim strVersion As String = m_clsData.FormVersion
        ' {0,5} right-aligns the form code in five characters, so a code "AB" prints as "   AB"
        ' ahead of the form-of-contract text.
        txtFooterNote.Text = String.Format("{0,5}     for {1} ", m_clsData.FormCode, m_clsData.FormOfContract2)

        ' Versions other than "2011" pick their wording by form type. A form type that matches
        ' none of the four branches keeps the layout's own label text.
        If strVersion <> "2011" Then
            If formType = FormType.ExtensionOfTimeMW05 Then
                txtDateContract.Text = "Contract dated:"
                txtNote.Text = "Under clause 2.7 of the above-mentioned Contract,"
                txtNote3.Text = "is extended beyond the Date for Completion stated in the Contract or any later date previously fixed so as to expire on"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            ElseIf formType = FormType.ExtensionOfTimeMWD05 Then
                txtDateContract.Text = "Contract dated:"
                txtNote.Text = "Under clause 2.8 of the above-mentioned Contract,"
                txtNote3.Text = "is extended beyond the Date for Completion stated in the Contract or any later date previously fixed so as to expire on"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

            ElseIf formType = FormType.ExtensionOfTimeMWSCOT05 Then
                txtDateContract.Text = "Contract dated:"
                txtNote.Text = "Under clause 2.7 of the above-mentioned Contract,"
                txtNote3.Text = "is extended beyond the Date for Completion stated in the Contract or any later date previously fixed so as to expire on"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            ElseIf formType = FormType.ExtensionOfTimeMWDSCOT05 Then
                txtDateContract.Text = "Contract dated:"
                txtNote.Text = "Under clause 2.8 of the above-mentioned Contract,"
                txtNote3.Text = "is extended beyond the Date for Completion stated in the Contract or any later date previously fixed so as to expire on"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            End If
        Else
            ' The 2011 wording ignores formType and uses a general phrase in place of a clause
            ' number.
            txtDateContract.Text = "Contract dated:"
            txtNote.Text = "Under the terms of the above-mentioned Contract,"
            txtNote3.Text = "is extended beyond the Date for Completion stated in the Contract or any later date previously fixed so as to expire on"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
        End If

    End Sub

#End Region

#Region "Report Control"
    ''' <summary>
    ''' These are declared WithEvents so that PageHeader_BeforePrint is attached once
    ''' InitializeReport assigns the section from the loaded layout.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing

    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
#End Region

#Region "Methods"

    ''' <summary>
    ''' Loads the layout resource named after this type and binds each control by its position in
    ''' its section's Controls collection. The indices must match the control order in the layout
    ''' file, so reordering controls there would bind fields to the wrong controls or fail when a
    ''' control of another kind is assigned.
    ''' </summary>
    Public Sub InitializeReport()
        LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportExtensionMW.rpx")
        Me.PageHeader = Sections("PageHeader")
        Me.Detail = Sections("Detail")
        Me.PageFooter = Sections("PageFooter")
        txtDateIssue = Me.PageHeader.Controls(0)
        txtCertNo = Me.PageHeader.Controls(1)
        txtJobRef = Me.PageHeader.Controls(2)
        txtSituated = Me.PageHeader.Controls(3)
        txtWorks = Me.PageHeader.Controls(4)
        txtAddressCon = Me.PageHeader.Controls(5)
        txtContractor = Me.PageHeader.Controls(6)
        txtAddressEmp = Me.PageHeader.Controls(7)
        txtEmployer = Me.PageHeader.Controls(8)
        txtAddress = Me.PageHeader.Controls(9)
        txtIssuedBy = Me.PageHeader.Controls(10)
        txtFormHeading2 = Me.PageHeader.Controls(11)
        txtFormHeading = Me.PageHeader.Controls(12)
        txtDateContract = Me.PageHeader.Controls(13)
        txtFldIssuedBy = Me.PageHeader.Controls(14)
        txtFldIssuedByAdd = Me.PageHeader.Controls(15)
        txtFldEmployerName = Me.PageHeader.Controls(16)
        txtFldEmployerAdd = Me.PageHeader.Controls(17)
        txtFldContractorName = Me.PageHeader.Controls(18)
        txtFldContractorAdd = Me.PageHeader.Controls(19)
        txtFldWorksName = Me.PageHeader.Controls(20)
        txtFldWorksAdd = Me.PageHeader.Controls(21)
        txtFldContractDate = Me.PageHeader.Controls(22)
        txtDraft = Me.PageHeader.Controls(23)
        txtFldJobRef = Me.PageHeader.Controls(24)
        txtFldInstructionNo = Me.PageHeader.Controls(25)
        txtFldIssueDate = Me.PageHeader.Controls(26)

        txtFldCompletionDate = Me.Detail.Controls(0)
        txtNote = Me.Detail.Controls(1)
        txtNote2 = Me.Detail.Controls(2)
        txtNote3 = Me.Detail.Controls(3)
        txtFldReasons = Me.Detail.Controls(4)
        Line27 = Me.Detail.Controls(5)
        txtReasons = Me.Detail.Controls(6)

        Line6 = Me.PageFooter.Controls(0)
        txtSigned = Me.PageFooter.Controls(1)
        txtNotice = Me.PageFooter.Controls(2)
        Line7 = Me.PageFooter.Controls(3)
        txtDistri = Me.PageFooter.Controls(4)
        chkContractor = Me.PageFooter.Controls(5)
        chkSurveyor = Me.PageFooter.Controls(6)
        chkClerk = Me.PageFooter.Controls(7)
        chkEmpty2 = Me.PageFooter.Controls(8)
        chkOthers = Me.PageFooter.Controls(9)
        chkSupervisor = Me.PageFooter.Controls(10)
        chkEmployer = Me.PageFooter.Controls(11)
        chkConsultant = Me.PageFooter.Controls(12)
        chkEmpty1 = Me.PageFooter.Controls(13)
        chkFile = Me.PageFooter.Controls(14)
        Line9 = Me.PageFooter.Controls(15)
        txtFooterNote = Me.PageFooter.Controls(16)
        picBRIROVIO = Me.PageFooter.Controls(17)
        txtBRIROVIO = Me.PageFooter.Controls(18)
        chkEmpty4 = Me.PageFooter.Controls(19)
        chkEngineer = Me.PageFooter.Controls(20)

    End Sub
    Private Sub ActiveReportExtensionMW_FetchData(sender As Object, eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        ' The issued-by name comes from the data object's default member, called with False.
        txtFldIssuedBy.Text = m_clsData(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)

        ' Both dates use the long date format, while the completion date is taken as the data
        ' object already formats it.
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        txtFldCompletionDate.Text = m_clsData.NewCompletionDate
        Dim strReasons As String = m_clsData.Reasons

        'If there are no reasons then remove the reasons heading
        If strReasons = "-" Then
            txtReasons.Visible = False
            ' When there are no reasons, the method leaves here and txtFldReasons keeps its
            ' existing text.
            Exit Sub
        Else
            ' The heading is shown again because an earlier fetch may have hidden it.
            txtReasons.Visible = True
        End If

        txtFldReasons.Text = strReasons

    End Sub

    ''' <summary>
    ''' Ticks one footer checkbox for each distribution entry marked for sending and labels it "Role
    ''' | count | ". Roles with no dedicated box go to chkOthers, so several entries can land on one
    ''' box. If the list is Nothing, no box is changed.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim sttDistributionList() As modPublicMethods.sttDistribution = m_clsData.GetDistributionList
        Dim intIndex As Integer
        Dim chkThis As DataDynamics.ActiveReports.CheckBox
        Dim strRole As String
        Dim intTotalCount As Integer
        If Not sttDistributionList Is Nothing Then
            For intIndex = 0 To sttDistributionList.GetUpperBound(0) Step 1
                If sttDistributionList(intIndex).IsSend Then
                    Select Case sttDistributionList(intIndex).Role
                        Case STR_ROLENAME_ISSUER
                            chkThis = chkFile
                        Case STR_ROLENAME_CONTRACTOR
                            chkThis = chkContractor
                        Case STR_ROLENAME_EMPLOYER
                            chkThis = chkEmployer
                        Case STR_ROLENAME_CLERKOFWORKS
                            chkThis = chkClerk
                        Case STR_ROLENAME_MECONSULTANT
                            chkThis = chkConsultant
                        Case STR_ROLENAME_PLANNING_SUPERVISOR
                            chkThis = chkSupervisor
                        Case STR_ROLENAME_STRUCTURAL_ENGINEER
                            chkThis = chkEngineer
                        Case STR_ROLENAME_QUANTITY_SURVEYOR
                            chkThis = chkSurveyor
                        Case Else
                            chkThis = chkOthers
                    End Select
                    If Not chkThis Is Nothing Then
                        ' For a box that is already ticked, the count is read back from the second
                        ' "|" segment of its text and added. For example, "Other | 2 | " plus an
                        ' entry with HowMany 3 gives a total of 5. This depends on the text
                        ' keeping exactly the format written below.
                        If chkThis.Checked Then intTotalCount = CInt(Trim(Split(chkThis.Text, "|")(1))) + sttDistributionList(intIndex).HowMany Else intTotalCount = sttDistributionList(intIndex).HowMany
                        chkThis.Checked = True
                        strRole = sttDistributionList(intIndex).Role
                        ' The issuer is labelled as the file copy and a subcontractor with the NSC
                        ' label. Other roles keep their own name.
                        Select Case strRole
                            Case STR_ROLENAME_ISSUER
                                strRole = STR_REPORT_FILE
                            Case STR_ROLENAME_SUBCONTRACTOR
                                strRole = STR_REPORT_NSC
                        End Select
                        ' Anything placed in the others box is labelled with the generic other
                        ' label, whatever its role, which overrides the choice above.
                        If chkThis Is chkOthers Then strRole = STR_REPORT_OTHER
                        chkThis.Text = strRole & " | " & intTotalCount & " | "
                    End If
                End If
            Next intIndex
        End If
    End Sub

    ''' <summary>
    ''' Fixes the reference, number and issue-date rows at set heights. It then chains the remaining
    ''' rows so each label and its field start at the bottom of the previous field. For example, an
    ''' issued-by field at top 0.5 with height 0.25 puts the address row at 0.75. The order of the
    ''' assignments matters, because each row reads the position set just before it.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader.BeforePrint
        txtJobRef.Top = 1.5
        txtCertNo.Top = 1.813
        txtDateIssue.Top = 2.125
        txtFldJobRef.Top = 1.5
        txtFldInstructionNo.Top = 1.813
        txtFldIssueDate.Top = 2.125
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
    ''' A custom logo, when GetIsCustomLogo returns True with an image, replaces the crest picture
    ''' and is stretched to fill the frame. Otherwise the crest is shown unless the data says to
    ''' hide it.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim imgCustomLogo As Image = Nothing
        Dim strCustomLogoPath As String = ""
        If m_clsData.GetIsCustomLogo(imgCustomLogo, strCustomLogoPath) Then
            picBRIROVIO.Image = imgCustomLogo
            picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        ElseIf Not m_clsData.GetIsBRIROVIOCrestHidden Then
            picBRIROVIO.Visible = True
        Else
            picBRIROVIO.Visible = False
        End If
    End Sub
#End Region

End Class
