' Builds the printable section completion certificate or statement for one contract. The
' constructor wraps the contract and project store in a clsCAFgenData, sets the heading and label
' wording for the form type, picks the logo and ticks the distribution checkboxes. When the report
' runs, FetchData copies names, addresses, references, dates and the section number from that data
' object into the field boxes. Each page header print then restacks the party blocks so that each
' block starts where the one above ends. Option Compare Text makes the role matching in
' SetDistributionList case-insensitive.
Option Compare Text

Imports CAFgenConsts

Public Class ActiveReportSection16

#Region " Private Variables "

    ''' <summary>
    ''' Holds the contract, form and project store data read by every other method, so it must be
    ''' created before any of them runs.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_objContract As CaltaDor.ContractType
    Private m_enuFormType As FormType

#End Region

#Region " Constructors and Initialisers "

    <CLSCompliant(False)>
    Public Sub New(formType As modPublicValues.FormType, form As Object, contract As CaltaDor.ContractType, ps As CAFProjectStore.ProjectStore)
        MyBase.New()

        ' Must run first, because every control changed below is set up by this call.
        InitializeReport()

        ' Created here so that IsFormIssued, SetCustomLogo and SetDistributionList below can read
        ' from it.
        m_clsData = New clsCAFgenData(contract, ps, False)

        m_clsData.Form = form

        m_objContract = contract

        ' The draft marker is only made visible when the form has not been issued; otherwise it
        ' keeps its designer setting.
        If Not m_clsData.IsFormIssued Then
            txtDraft.Visible = True
        End If

        SetCustomLogo()

        m_enuFormType = formType
        ' Only the four SBC/IC/ICD section types and the DB type change the wording; any other
        ' form type keeps the designer text.
        Select Case formType
            Case modPublicValues.FormType.SectionCompletionSBC16, modPublicValues.FormType.SectionCompletionSBCSCOT16, modPublicValues.FormType.SectionCompletionIC16, modPublicValues.FormType.SectionCompletionICD16
                txtJCT98.Visible = True
                txtJCT98.Text = " SBC / IC / ICD "
                txtFormHeading.Text = "Section Completion Certificate"
                ' SBC and its Scottish variant share one contract label, while IC and ICD each get
                ' their own.
                Select Case formType
                    Case modPublicValues.FormType.SectionCompletionSBC16, modPublicValues.FormType.SectionCompletionSBCSCOT16
                        TextBox3.Text = "    SBC            "
                    Case modPublicValues.FormType.SectionCompletionIC16
                        TextBox3.Text = "    IC             "
                    Case modPublicValues.FormType.SectionCompletionICD16
                        TextBox3.Text = "    ICD            "
                End Select
                txtSupplied.Visible = False
                txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
                txtFooterNote.Text = "for SBC16 / IC16 / ICD16 Contracts"
            ' DB forms are issued by the Employer's Agent as a statement rather than a
            ' certificate, so the party labels and the opening wording change too.
            Case modPublicValues.FormType.SectionCompletionDB16
                txtJCT98.Visible = True
                txtJCT98.Text = " DB "
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "From Employer:"
                txtContractor.Text = "To Contractor:"
                txtCertNo.Text = "Statement no:"
                txtDateIssue.Text = "Date of issue:"
                txtFormHeading.Text = "Section Completion Statement"

                TextBox3.Text = " DB  "

                txtNote2.Text = "I/We hereby state that in my/our opinion"
                txtNote3.Text = "practical completion of"
                txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
                txtFooterNote.Text = "for DB16 Contracts"
        End Select

        SetDistributionList()
    End Sub

#End Region

#Region " Private Functions "

    Private Sub ActiveReportPractical_FetchData(sender As Object, eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData

        txtFldIssuedBy.Text = m_clsData(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)

        Dim strContractorName As String = m_clsData.ContractorName
        Dim strContractorAddress As String = m_clsData.GetFormAddress(AddressType.Contractor, False)
        Dim strWorks As String = m_clsData.WorksName
        Dim strWorksAddress As String = m_clsData.GetFormAddress(AddressType.Works, False)
        txtFldContractorName.Text = strContractorName
        txtFldContractorAdd.Text = strContractorAddress
        txtFldWorksName.Text = strWorks
        txtFldWorksAdd.Text = strWorksAddress

        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)

        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        txtFldSectionNo.Text = m_clsData.SectionNo

        Dim strDate As String = m_clsData.PracticalCompletionDate
        txtFldCompletionDate.Text = strDate

        strDate = m_clsData.PracticalCompletionDate
        txtFldCompletionDate.Text = strDate

    End Sub

    ''' <summary>
    ''' Ticks one checkbox per recipient role with a sent entry and keeps a running copy count in
    ''' the box text, in the form "Role | count | ". When several entries map to the same box, their
    ''' counts add up: a checked chkContractor reading "Contractor | 2 | " plus an entry with
    ''' HowMany 3 becomes "Contractor | 5 | ". A box that starts out checked must already hold text
    ''' in this form, because the second field is parsed as a number.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim intRow As Integer
        Dim chkRole As DataDynamics.ActiveReports.CheckBox
        Dim intDistributionCount As Integer
        Dim arrDistribution() As modPublicMethods.sttDistribution


        arrDistribution = m_clsData.GetDistributionList

        ' With no list, every checkbox keeps its designer state.
        If (arrDistribution Is Nothing) Then
            Exit Sub
        End If

        For intRow = 0 To arrDistribution.GetUpperBound(0)

            If (Not arrDistribution(intRow).IsSend) Then
                ' Entries not marked to be sent are skipped without touching any checkbox.
                GoTo rowNotIssue
            End If

            Select Case arrDistribution(intRow).Role
                Case modPublicValues.STR_ROLENAME_ISSUER
                    chkRole = chkFile
                Case modPublicValues.STR_ROLENAME_CONTRACTOR
                    chkRole = chkContractor
                Case modPublicValues.STR_ROLENAME_EMPLOYER
                    chkRole = chkEmployer
                Case modPublicValues.STR_ROLENAME_CLERKOFWORKS
                    chkRole = chkClerk
                Case modPublicValues.STR_ROLENAME_MECONSULTANT
                    chkRole = chkConsultant
                Case modPublicValues.STR_ROLENAME_PRINCIPAL_DESIGNER
                    chkRole = chkSupervisor
                Case modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER
                    chkRole = chkEngineer
                Case modPublicValues.STR_ROLENAME_QUANTITY_SURVEYOR
                    chkRole = chkSurveyor
                ' Any role not listed above is counted on the shared chkOthers box, so all such
                ' roles add to one total.
                Case Else
                    chkRole = chkOthers
            End Select

            If (chkRole Is Nothing) Then
                GoTo rowNotIssue
            End If

            If (chkRole.Checked) Then
                ' The previous count is read back from the second "|" field of the box's own text.
                intDistributionCount = CInt(Trim(Split(chkRole.Text, "|")(1))) + arrDistribution(intRow).HowMany
            Else
                intDistributionCount = arrDistribution(intRow).HowMany
            End If

            chkRole.Checked = True

            Dim strRole As String = arrDistribution(intRow).Role
            Select Case strRole
                ' The issuer's copy is labelled as the file copy rather than by role name.
                Case modPublicValues.STR_ROLENAME_ISSUER
                    strRole = modPublicValues.STR_REPORT_FILE
                Case modPublicValues.STR_ROLENAME_SUBCONTRACTOR
                    strRole = STR_REPORT_NSC
            End Select

            ' The others box always gets the generic label, so its text names no single role.
            If (chkRole Is chkOthers) Then
                strRole = modPublicValues.STR_REPORT_OTHER
            End If

            chkRole.Text = strRole & " | " & intDistributionCount & " | "

rowNotIssue:

        Next

    End Sub

    ''' <summary>
    ''' The three reference rows are pinned at fixed positions. Each party block is then placed at
    ''' the bottom edge (Top plus Height) of the field above it, so a taller address pushes
    ''' everything below it down. Each step reads the Top set just before it, so the order of these
    ''' lines matters.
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
    ''' A custom logo, when GetIsCustomLogo reports one, replaces the crest and is stretched to the
    ''' picture box. Otherwise the crest is shown unless the data says to hide it.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim Logo As Image = Nothing
        Dim LogoTitle As String = ""

        If (m_clsData.GetIsCustomLogo(Logo, LogoTitle)) Then
            Me.picBRIROVIO.Image = Logo
            Me.picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            If (Not m_clsData.GetIsBRIROVIOCrestHidden) Then
                Me.picBRIROVIO.Visible = True
                Exit Sub
            End If
            picBRIROVIO.Visible = False
        End If
    End Sub

#End Region

End Class
