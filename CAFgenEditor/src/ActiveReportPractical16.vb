' Builds a printable practical completion certificate or statement for a contract from an
' ActiveReports layout that is loaded from an embedded .rpx resource. The constructor loads the
' layout and creates the clsCAFgenData object that the later data steps read. It then marks
' drafts, sets the logo, relabels captions for the form type and ticks the distribution
' checkboxes. When the report runs, FetchData copies names, addresses, references and dates into
' the field text boxes. The page header's BeforePrint then stacks the left-hand name and address
' rows beneath one another.
Option Compare Text

Imports Microsoft.VisualBasic.Strings
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Inherits ActiveReport, so LoadLayout, Sections, the FetchData event and the section events come
''' from the base class. The visual layout lives in the embedded .rpx rather than in this code.
''' </summary>
Public Class ActiveReportPractical16
    Inherits DataDynamics.ActiveReports.ActiveReport
    ' Note: The following procedure is required by the ActiveReports Designer
    ' It can be modified using the ActiveReports Designer.
    ' Do not modify it using the code editor.

#Region "ActiveReports Designer generated code"
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on PageHeader_BeforePrint attaches once
    ''' InitializeReport assigns the section taken from the loaded layout. These stay Nothing until
    ''' then.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
#End Region
    ''' <summary>
    ''' These control fields have no binding of their own. InitializeReport fills each one by its
    ''' position in a section's Controls collection.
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
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtJCT98 As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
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
    Private txtFldCompletionDate As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtHealth As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private Line28 As DataDynamics.ActiveReports.Line
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private Line As DataDynamics.ActiveReports.Line
    Private Line2 As DataDynamics.ActiveReports.Line
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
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
    Private chkEmpty4 As DataDynamics.ActiveReports.CheckBox
    Private chkEngineer As DataDynamics.ActiveReports.CheckBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private Line3 As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Built in the constructor and read by SetCustomLogo, SetDistributionList and the FetchData
    ''' handler, so it must exist before any of them run.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_objContract As CaltaDor.ContractType
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()

        ' Must come first because every control field is Nothing until it runs, and the steps
        ' below set their Visible and Text.
        InitializeReport()

        ' The data object has to be in place before the issued check, SetCustomLogo and
        ' SetDistributionList, since each of them reads from it.
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        m_objContract = contract

        ' An unissued form prints as a draft, with the draft marker shown and the issue date field
        ' hidden. Issued forms keep the layout's own visibility for both controls.
        If m_clsData.IsFormIssued = False Then
            txtDraft.Visible = True
            txtFldIssueDate.Visible = False
        End If

        'set logo
        SetCustomLogo()

        m_enuFormType = formType


        ' Sets captions for each form type. Form types not listed here keep the captions stored in
        ' the layout.
        Select Case formType
            Case FormType.PracticalCompletionSBC16, FormType.PracticalCompletionIC16, FormType.PracticalCompletionICD16, FormType.PracticalCompletionMW16, FormType.PracticalCompletionMWD16,
                 FormType.PracticalCompletionMWSCOT16, FormType.PracticalCompletionMWDSCOT16
                txtJCT98.Visible = True
                txtJCT98.Text = "SBC / IC / ICD / MW / MWD "
                txtFormHeading.Text = "Practical Completion Certificate"

                ' Each of the seven values in the outer Case has its own branch here, so the
                ' combined txtJCT98 text set above is always replaced by a single label. TextBox3
                ' gets a matching label, and txtFooterNote names the contract type.
                Select Case formType
                    Case FormType.PracticalCompletionSBC16
                        txtJCT98.Text = " SBC "
                        TextBox3.Text = " SBC "
                        txtFooterNote.Text = "for SBC16 Contracts"

                    Case FormType.PracticalCompletionIC16
                        txtJCT98.Text = " IC  "
                        TextBox3.Text = " IC  "
                        txtFooterNote.Text = "for IC16 Contracts"

                    Case FormType.PracticalCompletionICD16
                        txtJCT98.Text = " ICD "
                        TextBox3.Text = " ICD "
                        txtFooterNote.Text = "for ICD16 Contracts"

                    Case FormType.PracticalCompletionMW16
                        txtJCT98.Text = " MW "
                        TextBox3.Text = " MW  "
                        txtFooterNote.Text = "for MW16 Contracts"

                    Case FormType.PracticalCompletionMWD16
                        txtJCT98.Text = " MWD "
                        TextBox3.Text = " MWD "
                        txtFooterNote.Text = "for MWD16 Contracts"

                    Case FormType.PracticalCompletionMWSCOT16
                        txtJCT98.Text = " MW/SCOT "
                        TextBox3.Text = " MW/SCOT "
                        txtFooterNote.Text = "for MW/SCOT16 Contracts"

                    Case FormType.PracticalCompletionMWDSCOT16
                        txtJCT98.Text = " MWD/SCOT "
                        TextBox3.Text = "MWD/SCOT"
                        txtFooterNote.Text = "for MWD/SCOT16 Contracts"

                End Select

                ' Set after the inner Select, so all seven listed types share the same txtBRIROVIO
                ' text.
                txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"

'*****************************************
            Case FormType.PracticalCompletionDB16

                ' This form type prints a statement rather than a certificate. Besides the label
                ' and footer, it renames the issuer, employer, contractor, number and date
                ' captions and rewrites the two body lines.
                txtJCT98.Visible = True
                txtJCT98.Text = " DB "
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "From Employer:"
                txtContractor.Text = "To Contractor:"
                txtCertNo.Text = "Statement no:"
                txtDateIssue.Text = "Date of issue:"
                txtFormHeading.Text = "Practical Completion Statement"
                txtNote2.Text = "I/We hereby state that in my/our opinion"
                TextBox3.Text = " DB  "
                txtNote3.Text = "Practical Completion of the Works has been achieved"
                txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
                txtFooterNote.Text = "for DB16 Contracts"
'*****************************************
            Case FormType.PracticalCompletionSBCSCOT16

        End Select

        ' Runs last and changes only the footer checkboxes, so the caption changes above do not
        ' affect it.
        SetDistributionList()

    End Sub

    Public Sub InitializeReport()
        ' The resource name must match the .rpx embedded in this assembly, otherwise there is no
        ' layout to load.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportPractical16.rpx")
        ' Sections are looked up by the names stored in the layout, so renaming a section in the
        ' designer breaks these lookups.
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Controls are taken by index, so these lines depend on the control order saved in the
        ' .rpx. Adding, deleting or reordering controls in the designer shifts the indexes, and
        ' then either a cast fails or a field points at the wrong control. The header uses indexes
        ' 0 to 22.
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
        Me.txtFormHeading = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtJCT98 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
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
        ' The detail section supplies indexes 0 to 11, covering the completion date, the body
        ' wording, the contract date and the form label in TextBox3.
        Me.txtFldCompletionDate = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtHealth = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.TextBox1 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line28 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtNote = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.Line = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.Line2 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.Line)
        Me.TextBox2 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.TextBox3 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.TextBox)
        ' The footer supplies indexes 0 to 24: the logo picture, the distribution checkboxes, the
        ' signature and issue date rows and the footer texts.
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.Picture)
        Me.Line7 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.Line)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.CheckBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line6 = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.Line)
        Me.txtDateIssue = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.Line3 = CType(Me.PageFooter.Controls(21), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.PageFooter.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(24), DataDynamics.ActiveReports.TextBox)
    End Sub

    ''' <summary>
    ''' Copies contract data into the field text boxes whenever the report fetches a record. No data
    ''' source is bound, so these assignments are how the fields get their values. Each address
    ''' comes from GetFormAddress with the matching AddressType.
    ''' </summary>
    Private Sub ActiveReportPractical_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        txtFldIssuedBy.Text = m_clsData.IssuedBy
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)

        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        Dim strContractorName As String = m_clsData.ContractorName
        Dim strContractorAdd As String = m_clsData.GetFormAddress(AddressType.Contractor, False)

        Dim strWorksName As String = m_clsData.WorksName
        Dim strWorksAdd As String = m_clsData.GetFormAddress(AddressType.Works, False)

        txtFldContractorName.Text = strContractorName
        txtFldContractorAdd.Text = strContractorAdd
        txtFldWorksName.Text = strWorksName
        txtFldWorksAdd.Text = strWorksAdd

        ' The contract and issue dates are both requested in the LongDate form of
        ' clsCAFgenData.DateType.
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        Dim strSectionNo As String = m_clsData.SectionNo
        Dim strCompletionDate As String = m_clsData.PracticalCompletionDate

        ' The completion date goes in as the text PracticalCompletionDate returns, with no
        ' DateType passed as for the other two dates.
        txtFldCompletionDate.Text = strCompletionDate

    End Sub

    ''' <summary>
    ''' Ticks a footer checkbox for each distribution entry marked IsSend and writes its label and
    ''' copy count into the checkbox text as "role | count | ". Entries whose roles share a checkbox
    ''' add up, because each later entry reads the count back out of the text. A Nothing list leaves
    ''' all checkboxes as laid out.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim myList() As modPublicMethods.sttDistribution

        Dim chk As CheckBox
        Dim i As Integer
        Dim j As Integer
        Dim strRole As String

        myList = m_clsData.GetDistributionList
        If myList Is Nothing Then
            Exit Sub
        End If
        ' GetUpperBound(0) of an empty array is -1, so the loop body does not run for it.
        For i = 0 To myList.GetUpperBound(0)
            If myList(i).IsSend = True Then
                strRole = myList(i).Role
                ' Option Compare Text makes these comparisons ignore case. Any role not matched
                ' here falls through to chkOthers, so several roles can share that one box.
                If strRole = STR_ROLENAME_ISSUER Then                               'Architect
                    chk = chkFile
                ElseIf strRole = STR_ROLENAME_CONTRACTOR Then                     'Contractor
                    chk = chkContractor
                ElseIf strRole = STR_ROLENAME_EMPLOYER Then                   'Employer
                    chk = chkEmployer
                ElseIf strRole = STR_ROLENAME_CLERKOFWORKS Then                  'Clerk of Work
                    chk = chkClerk
                ElseIf strRole = STR_ROLENAME_MECONSULTANT Then                    'M&E Consultant
                    chk = chkConsultant
                ElseIf strRole = STR_ROLENAME_PRINCIPAL_DESIGNER Then        'Principal designer
                    chk = chkSupervisor
                ElseIf strRole = STR_ROLENAME_STRUCTURAL_ENGINEER Then   'Structural Engineer
                    chk = chkEngineer
                ElseIf strRole = STR_ROLENAME_QUANTITY_SURVEYOR Then    'Quantity Surv
                    chk = chkSurveyor
                Else
                    chk = chkOthers
                End If

                If Not chk Is Nothing Then
                    ' A box that is already checked was filled by an earlier entry, so its text
                    ' has the format written below. Splitting on the bar and trimming part 1 gives
                    ' the previous count; for example, "Other | 2 | " with HowMany 3 gives 2 + 3 =
                    ' 5. This relies on checked boxes carrying that format.
                    If chk.Checked Then
                        j = CInt(Trim(Split(chk.Text, "|")(1))) + myList(i).HowMany
                    Else
                        j = myList(i).HowMany
                    End If

                    chk.Checked = True

                    ' The label comes from the current entry's role, so on a shared box the last
                    ' entry's role wins. The issuer prints as STR_REPORT_FILE, and anything on
                    ' chkOthers prints as STR_REPORT_OTHER whatever its role.
                    strRole = myList(i).Role
                    If strRole = STR_ROLENAME_ISSUER Then
                        strRole = STR_REPORT_FILE
                    ElseIf strRole = STR_ROLENAME_SUBCONTRACTOR Then
                        strRole = STR_REPORT_NSC
                    End If
                    If chk Is chkOthers Then
                        strRole = STR_REPORT_OTHER
                    End If
                    ' The trailing " | " keeps three parts after Split, and the next entry for
                    ' this box reads part 1 as its running count.
                    chk.Text = strRole & " | " & CStr(j) & " | "

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs before each page header prints. The right-hand reference, number and issue date rows
    ''' get fixed tops, while the left-hand rows are stacked so each caption starts where the field
    ''' above it ends.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtJobRef.Top = 1.5
        txtCertNo.Top = 1.813
        txtDateIssue.Top = 2.125

        txtFldJobRef.Top = 1.5
        txtFldInstructionNo.Top = 1.813
        txtFldIssueDate.Top = 2.125

        '----
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        ' A caption and its field share one Top, so they stay aligned on the same row.
        txtFldIssuedByAdd.Top = txtAddress.Top
        '----
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height

        txtFldEmployerName.Top = txtEmployer.Top
        ' Order matters because each Top is read from the row set on the line before. For example,
        ' if txtFldEmployerName sits at 0.9 with Height 0.25, then txtAddressEmp and
        ' txtFldEmployerAdd both go to 1.15, and txtContractor follows below txtFldEmployerAdd.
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
    ''' set the logo placed in the top right hand corner of the report, if there is one,
    ''' else hide the picBox used for the default BRIROVIO one
    ''' </summary>
    Private Sub SetCustomLogo()

        ' img starts as Nothing and is what the picture receives when GetIsCustomLogo returns
        ' True.
        Dim img As System.Drawing.Image = Nothing

        If m_clsData.GetIsCustomLogo(img) = True Then
            Me.picBRIROVIO.Image = img
            ' Stretch fits the custom image to the picture control's box, whatever the image's own
            ' size.
            Me.picBRIROVIO.SizeMode = SizeModes.Stretch
        Else
            ' Without a custom image, the picture keeps the image from the layout, and only its
            ' visibility changes according to GetIsBRIROVIOCrestHidden.
            If m_clsData.GetIsBRIROVIOCrestHidden = False Then
                Me.picBRIROVIO.Visible = True
            Else
                Me.picBRIROVIO.Visible = False
            End If
        End If

    End Sub

End Class
