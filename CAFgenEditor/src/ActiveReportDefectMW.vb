' Builds the printable "Certificate of Making Good" report for minor-works contracts on
' ActiveReports, with its layout loaded from an embedded .rpx resource. The constructor loads the
' layout and binds the control fields, then wraps the contract, project store and form in a
' clsCAFgenData. From that object it sets the draft marker, the footer picture, the distribution
' check boxes, the clause wording and the headings chosen by form type. The FetchData handler
' later copies party names, addresses, dates and certificate details into the header and detail
' fields. PageHeader_BeforePrint then stacks the name and address rows so each pair starts below
' the one above. Option Compare Text makes the role Select Case and the version test
' case-insensitive.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore


Public Class ActiveReportDefectMW
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Section and control fields are Nothing until InitializeReport binds them from the loaded
    ''' layout, so no member may touch them before that call.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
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
    Private txtDraft As DataDynamics.ActiveReports.TextBox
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
    Private txtFldCompletionDate As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private Line4 As DataDynamics.ActiveReports.Line
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private Line7 As DataDynamics.ActiveReports.Line
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private chkClerk As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty2 As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty3 As DataDynamics.ActiveReports.CheckBox
    Private chkSupervisor As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty1 As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private Line9 As DataDynamics.ActiveReports.Line
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private chkEngineer As DataDynamics.ActiveReports.CheckBox

    ''' <summary>
    ''' Data source shared by the constructor, FetchData and the helper methods. It is created once
    ''' per report and holds the contract, the project store and the form being printed.
    ''' </summary>
    Private m_clsData As clsCAFgenData

#Region " Public Methods "
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As CertificateOfCompletionOfMakingGoodDefectsType, _
                    ByVal contract As ContractType, ByVal ps As ProjectStore)
        MyBase.New()

        ' Loads the .rpx layout and binds the fields; without it the control assignments below
        ' would fail with a null reference.
        Me.InitializeReport()

        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form        ' ==> this will put the draft message in place if the certificate is not signed and issued.
        If Not m_clsData.IsFormIssued Then txtDraft.Visible = True

        ' Read once and tested after the form-type block so that a "2011" form version overrides
        ' the year set there.
        Dim ver As String = m_clsData.FormVersion

        Call SetCustomLogo()

        Call SetDistributionList()

        ' The clause text comes from clsCAFgenData and depends on formType; the layout's own text
        ' for this box is replaced.
        txtNote.Text = Me.m_clsData.GetClauseWords(formType, False, "")

        ' {0,5} right-aligns the form code in five characters. For example, a code of "86" gives "
        ' 86     for " followed by the contract form name and a trailing space.
        txtFooterNote.Text = String.Format("{0,5}     for {1} ", m_clsData.FormCode, m_clsData.FormOfContract2)

        'Set the appropiate headings and footer information
        'the new contract headings:
        '    Form 86 = Certificate of Making Good Defects  "Completion of Making Good Defects Certificate"
        '   Form 87 = Certificate of Making Good Defects - Small Works
        '   Form 85 = Certificate of Making Good Defect - Minor Works

        If formType = FormType.MakingGoodDefectMW05 Then
            txtFormHeading2.Text = "Certificate of"
            txtFormHeading.Text = "Making Good"
            txtDateContract.Text = "Contract dated:"
            txtNote3.Text = "the Contractor's obligations to make good any defects, shrinkages or other faults" & _
                                " which have appeared within the Rectification Period and have been notified to the Contractor"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
        ElseIf formType = FormType.MakingGoodDefectMWD05 Then
            txtFormHeading2.Text = "Certificate of"
            txtFormHeading.Text = "Making Good"
            txtDateContract.Text = "Contract dated:"
            txtNote3.Text = "the Contractor's obligations to make good any defects, shrinkages or other faults" & _
                                " which have appeared within the Rectification Period and have been notified to the Contractor"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
        ElseIf formType = FormType.MakingGoodDefectMWSCOT05 Then
            txtFormHeading2.Text = "Certificate of"
            txtFormHeading.Text = "Making Good"
            txtDateContract.Text = "Contract dated:"
            txtNote3.Text = "the Contractor's obligations to make good any defects, shrinkages or other faults" & _
                                " which have appeared within the Rectification Period and have been notified to the Contractor"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
        ElseIf formType = FormType.MakingGoodDefectMWDSCOT05 Then
            txtFormHeading2.Text = "Certificate of"
            txtFormHeading.Text = "Making Good"
            txtDateContract.Text = "Contract dated:"
            txtNote3.Text = "the Contractor's obligations to make good any defects, shrinkages or other faults" & _
                                " which have appeared within the Rectification Period and have been notified to the Contractor"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
        End If

        ' Applies to every form type, so a form whose version is "2011" always shows the 2011 year
        ' regardless of the branch taken above.
        If ver = "2011" Then
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
        End If
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Controls are fetched by position within each section, so these indices must match the
    ''' control order in the .rpx file. Reordering or inserting a control there would bind the wrong
    ''' box, or throw InvalidCastException where the types differ (for example a Line where a
    ''' TextBox is expected).
    ''' </summary>
    Public Sub InitializeReport()
        ' The resource name is built from the "CAFgenEditor." prefix and the class name, so
        ' renaming the class requires renaming the embedded .rpx to match.
        Me.LoadLayout(Me.GetType, "CAFgenEditor." & Me.GetType.Name & ".rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.txtDateIssue = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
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
        Me.txtDraft = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        ' From here the indices restart at 0 because they refer to the Detail section's own
        ' control collection.
        Me.txtFldCompletionDate = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Line)
        ' The footer's indices restart at 0 as well; the distribution check boxes sit at positions
        ' 8 to 20 of this section.
        Me.Line4 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.Line)
        Me.txtSigned = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty3 = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.Line)
        Me.chkOthers = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.CheckBox)
    End Sub

    ''' <summary>
    ''' Runs when the report engine fetches data, which happens after the constructor has finished.
    ''' Party details are therefore written here from m_clsData rather than at construction time.
    ''' Every value is requested in its long or non-draft form via the False and LongDate arguments.
    ''' </summary>
    Private Sub ActiveReportDefectMW_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        Dim strCertDetails As String

        ' Uses the default indexed member of clsCAFgenData with False as the argument; the result
        ' fills the issuer name field that the header layout stacks below.
        txtFldIssuedBy.Text = m_clsData(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)

        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)

        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)

        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)

        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldJobRef.Text = m_clsData.ContractReference

        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        ' The completion/certificate details string goes into the first Detail control, which is
        ' the field bound to txtFldCompletionDate.
        strCertDetails = Me.m_clsData.GetMakingGoodDefectsDetailsMW()
        txtFldCompletionDate.Text = strCertDetails

    End Sub

    ''' <summary>
    ''' Ticks one footer check box per recipient role and rewrites its caption as "label | copies |
    ''' ". Entries whose IsSend is False are skipped. A Nothing list leaves every check box exactly
    ''' as the layout defines it.
    ''' </summary>
    Private Sub SetDistributionList()

        Dim distlist() As modPublicMethods.sttDistribution
        Dim i, n As Integer
        Dim chk As DataDynamics.ActiveReports.CheckBox
        Dim strRole As String

        distlist = m_clsData.GetDistributionList

        ''''' Write out the distribution list '''''
        If Not distlist Is Nothing Then
            ' Several entries can map to the same check box: every role not listed below falls to
            ' chkOthers. The loop therefore accumulates copies on a check box rather than
            ' overwriting them.
            For i = 0 To distlist.GetUpperBound(0)
                If distlist(i).IsSend Then
                    Select Case distlist(i).Role
                        Case STR_ROLENAME_ISSUER : chk = Me.chkFile
                        Case STR_ROLENAME_CONTRACTOR : chk = Me.chkContractor
                        Case STR_ROLENAME_EMPLOYER : chk = Me.chkEmployer
                        Case STR_ROLENAME_CLERKOFWORKS : chk = Me.chkClerk
                        Case STR_ROLENAME_MECONSULTANT : chk = Me.chkConsultant
                        Case STR_ROLENAME_PLANNING_SUPERVISOR : chk = Me.chkSupervisor
                        Case STR_ROLENAME_STRUCTURAL_ENGINEER : chk = Me.chkEngineer
                        Case STR_ROLENAME_QUANTITY_SURVEYOR : chk = Me.chkSurveyor
                        ' Because Case Else always supplies chkOthers, every role assigns a check
                        ' box; the Nothing test below only matters if the layout lacks a control.
                        Case Else : chk = Me.chkOthers
                    End Select

                    If Not chk Is Nothing Then
                        ' A checked box is taken to already carry a count written by an earlier
                        ' pass, read from the second "|" segment. For example, one unknown role
                        ' with HowMany 1 yields "label | 1 | ". A second unknown role with HowMany
                        ' 2 then splits that text into {"label ", " 1 ", " "}, trims " 1 " to 1
                        ' and gives n = 3. A box checked in the layout whose text has no "|" would
                        ' make the (1) index throw.
                        If chk.Checked Then
                            n = CInt(Trim(Split(chk.Text, "|")(1))) + distlist(i).HowMany
                        Else
                            n = distlist(i).HowMany
                        End If

                        ' Setting Checked is what marks the box as counted, so a later entry for
                        ' the same box takes the accumulate branch above.
                        chk.Checked = True

                        'NOTE:
                        'The following text is a dirty trick!!!
                        ' the text of the checkbox is changes i.e. appended to show the number of copies.
                        ' in the 1st instance this text element contains the name of the recipient of the distribution list.
                        ' the presence and nature of this text (name of recipient) is a flag which indicates if there is a change
                        ' has been made to the distribution list.

                        Select Case distlist(i).Role
                            Case STR_ROLENAME_ISSUER
                                strRole = STR_REPORT_FILE
                            Case STR_ROLENAME_SUBCONTRACTOR
                                strRole = STR_REPORT_NSC
                            Case Else
                                strRole = distlist(i).Role
                        End Select
                        'the following 0if result in the letter "O" being shown for the default value of the Other DL entry.
                        ' so there is now a replacement using OTHER if the distlist role is not one of ISSUER, NSC, SUBCONTRACTOR
                        If chk Is Me.chkOthers Then
                            strRole = STR_REPORT_OTHER
                        End If

                        ' The trailing " | " keeps a third segment present, so the later
                        ' Split(...)(1) always finds the count in the middle segment.
                        chk.Text = strRole & " | " & CStr(n) & " | "
                    End If
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Runs before each print of the header, after FetchData has filled the fields. The three
    ''' reference rows get fixed tops in the report's units. Each label and value pair is then
    ''' placed directly under the bottom (Top + Height) of the value field above it, so the sequence
    ''' is issuer, employer, contractor, works. For example, if txtFldIssuedBy has Top 1.0 and
    ''' Height 0.2, the address row starts at 1.2. If its address has Height 0.4, the employer row
    ''' starts at 1.6. The statement order matters because each line reads a Top set by the line
    ''' before it.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        Me.txtJobRef.Top = 1.563F
        Me.txtCertNo.Top = 1.875F
        Me.txtDateIssue.Top = 2.188F

        Me.txtFldJobRef.Top = 1.563F
        Me.txtFldInstructionNo.Top = 1.875F
        Me.txtFldIssueDate.Top = 2.188F

        ' The chain starts from the issuer name field's layout position, which is the only stacked
        ' field not moved here.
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
    ''' Chooses the footer picture. When GetIsCustomLogo returns True, the img it provides replaces
    ''' the layout's picture and is stretched to the control's bounds, so the control size, not the
    ''' image size, sets the printed area. Otherwise the layout's default picture is kept and only
    ''' its visibility follows the crest-hidden setting; strFile is not used here.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim blnDefaultBRIROVIO As Boolean
        Dim img As Image = Nothing
        Dim strFile As String = ""

        If m_clsData.GetIsCustomLogo(img, strFile) Then
            picBRIROVIO.Image = img
            picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            blnDefaultBRIROVIO = Not m_clsData.GetIsBRIROVIOCrestHidden()
            If blnDefaultBRIROVIO Then
                Me.picBRIROVIO.Visible = True
            Else
                Me.picBRIROVIO.Visible = False
            End If
        End If
    End Sub

#End Region

End Class
