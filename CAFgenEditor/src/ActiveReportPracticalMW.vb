' Builds a printable practical-completion (or generic completion) certificate as an ActiveReports
' report. The constructor loads the layout, wraps the contract, form and project store in a
' clsCAFgenData helper, and then sets the draft marker, logo, distribution checkboxes and the
' wording for the chosen form type. When the engine asks for data, FetchData copies names,
' addresses, dates and outstanding items into the fields. Before each page header prints, the
' address blocks are restacked so that tall values push later rows down. Option Compare Text makes
' every string comparison here case-insensitive, including the version test, the role Select Case
' and the empty-item check.
Option Compare Text

Public Class ActiveReportPracticalMW
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' The sections are declared WithEvents so that PageHeader_BeforePrint can handle
    ''' PageHeader.BeforePrint. They stay Nothing until InitializeReport binds them from the loaded
    ''' layout.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    ''' <summary>
    ''' Every control field is Nothing until InitializeReport runs, so no code may touch one before
    ''' that call.
    ''' </summary>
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
    Private txtJCT98 As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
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
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private txtHealth As DataDynamics.ActiveReports.TextBox
    Private txtNote8 As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private txtFldCompletionDate As DataDynamics.ActiveReports.TextBox
    Private txtFldOutstandingItems As DataDynamics.ActiveReports.TextBox
    Private txtItems As DataDynamics.ActiveReports.TextBox
    Private txtDefectsWorks As DataDynamics.ActiveReports.TextBox
    Private txtFldDefectsDate As DataDynamics.ActiveReports.TextBox
    Private lineDefects As DataDynamics.ActiveReports.Line
    Private txtOn As DataDynamics.ActiveReports.TextBox
    Private txtSupplied As DataDynamics.ActiveReports.TextBox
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
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private chkSupervisor As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty1 As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private Line9 As DataDynamics.ActiveReports.Line
    Private chkEmpty4 As DataDynamics.ActiveReports.CheckBox
    Private chkEngineer As DataDynamics.ActiveReports.CheckBox

    ''' <summary>
    ''' Supplies all data shown on the report. It is created in the constructor and read by every
    ''' other method, so SetCustomLogo and SetDistributionList must run after it is assigned.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_objContract As CaltaDor.ContractType

    ''' <summary>
    ''' Kept so that FetchData, which runs later during report generation, can choose between the
    ''' defects period text and the defects date.
    ''' </summary>
    Private m_formType As CAFgenConsts.modPublicValues.FormType

    <CLSCompliant(False)> Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As CaltaDor.CertificateOfPracticalCompletionType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()
        ' Must come first: the branches below set Text and Visible on controls that exist only
        ' after the layout is loaded.
        InitializeReport()

        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The certificate form is attached before IsFormIssued, FormVersion and the clause helpers
        ' are read, since they depend on the form set here.
        m_clsData.Form = form
        m_objContract = contract
        m_formType = formType
        ' txtDraft is only ever switched on here, never off, so an issued form keeps whatever
        ' visibility the layout gives it.
        If Not m_clsData.IsFormIssued Then txtDraft.Visible = True
        Dim strVersion As String = m_clsData.FormVersion

        ' display logos
        SetCustomLogo()
        SetDistributionList()

        If formType = CAFgenConsts.modPublicValues.FormType.CompletionCertificateOther Then
            ' Only the generic completion certificate builds its clause sentence from a
            ' user-defined clause number. Every other type takes its wording from GetClauseWords
            ' for the given form type.
            txtNote.Text = "Under clause " & m_clsData.UserDefinedClauseNumber(True) & " of the above mentioned Contract."
            txtNote4.Text = "completion of the Works has been achieved"
            txtSupplied.Text = "and the Contractor has supplied the specified documents and drawings relating to the Contractor's Design"
        Else
            txtNote.Text = m_clsData.GetClauseWords(formType, False, "")
        End If

        If formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW05 Then
            txtFormHeading.Text = "Practical Completion Certificate"
            txtFormHeading2.Visible = False
            txtDateContract.Text = "Contract dated:"
            txtFooterNote.Text = "F553C     for MW 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            txtDefectsWorks.Text = "The Rectification Period in respect of the Works"

            txtOn.Text = "is"

        ElseIf formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD05 Then
            txtFormHeading.Text = "Practical Completion Certificate"
            txtFormHeading2.Visible = False
            txtDateContract.Text = "Contract dated:"
            txtFooterNote.Text = "F553C     for MWD 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            txtDefectsWorks.Text = "The Rectification Period in respect of the Works"
            ' The MWD, MW/SCOT and MWD/SCOT variants hide the supplied-documents line, while MW05
            ' leaves it at its layout visibility.
            txtSupplied.Visible = False
            txtOn.Text = "is"

        ElseIf formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT05 Then
            txtFormHeading.Text = "Practical Completion Certificate"
            txtFormHeading2.Visible = False
            txtDateContract.Text = "Contract dated:"
            txtFooterNote.Text = "F853C     for MW/SCOT 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            txtDefectsWorks.Text = "The Rectification Period in respect of the Works"
            txtOn.Text = "is"
            txtSupplied.Visible = False

        ElseIf formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT05 Then
            txtFormHeading.Text = "Practical Completion Certificate"
            txtFormHeading2.Visible = False
            txtDateContract.Text = "Contract dated:"
            txtFooterNote.Text = "F853C     for MWD/SCOT 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            txtDefectsWorks.Text = "The Rectification Period in respect of the Works"
            txtSupplied.Visible = False
            txtOn.Text = "is"


        ElseIf formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC05 Then
            txtFormHeading.Text = "Practical Completion Certificate"
            txtFormHeading2.Visible = False
            txtDateContract.Text = "Contract dated:"
            txtFooterNote.Text = "F553A     for SBC 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            txtDefectsWorks.Text = "The Rectification Period in respect of the Works"

            ' The SBC variants show the supplied-documents line but hide the whole defects row
            ' (label, "is" text, value and rule) and the outstanding-items label. Any text
            ' FetchData writes into those fields therefore never prints.
            txtSupplied.Visible = True
            txtDefectsWorks.Visible = False
            txtOn.Visible = False
            txtFldDefectsDate.Visible = False
            lineDefects.Visible = False
            txtItems.Visible = False

            txtOn.Text = "is"

        ElseIf formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT05 Then
            txtFormHeading.Text = "Practical Completion Certificate"
            txtFormHeading2.Visible = False
            txtDateContract.Text = "Contract dated:"
            txtFooterNote.Text = "F853A     for SBC/SCOT 05"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            txtDefectsWorks.Text = "The Rectification Period in respect of the Works"

            txtSupplied.Visible = True
            txtDefectsWorks.Visible = False
            txtOn.Visible = False
            txtFldDefectsDate.Visible = False
            lineDefects.Visible = False
            txtItems.Visible = False

            txtOn.Text = "is"

        ElseIf formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD05 Then
            txtFormHeading.Text = "Practical Completion Certificate"
            txtFormHeading2.Visible = False
            txtJCT98.Visible = False
            txtNote.Text = m_clsData.GetClauseWords(formType, False, "")
            ' The period name is rewritten inside the layout's own text rather than replaced
            ' outright, so the rest of that sentence from the .rpx is kept. If the layout text
            ' lacks the phrase, it is left unchanged.
            txtDefectsWorks.Text = Replace(txtDefectsWorks.Text, "Defects Liability Period", "Rectification Period")
            txtSupplied.Visible = True

            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            txtFooterNote.Text = "F553B     for ICD 05"

            txtOn.Text = "is"

        ElseIf formType = CAFgenConsts.modPublicValues.FormType.CompletionCertificateOther Then
            txtFormHeading.Text = "Completion Certificate"
            txtFormHeading2.Visible = False
            txtDateContract.Text = "Contract dated:"
            ' The footer names the contract's generic form, because this certificate type is
            ' shared across contract forms rather than tied to one.
            txtFooterNote.Text = "G553a     for " & contract.GetContractForm.GetGenericContractName.ToString
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            txtDefectsWorks.Text = Replace(txtDefectsWorks.Text, "Defects Liability Period", "Rectification Period")
            txtSupplied.Visible = True

            txtDefectsWorks.Visible = False
            txtOn.Visible = False
            txtFldDefectsDate.Visible = False
            lineDefects.Visible = False
            txtItems.Visible = False
            ' Unlike the SBC branches, this one also hides the outstanding-items value field
            ' itself, not just its label.
            txtFldOutstandingItems.Visible = False

        End If
        If strVersion = "2011" Then
            txtFooterNote.Text = String.Format("{0,5}     for {1} ", m_clsData.FormCode, m_clsData.FormOfContract2)
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
        End If
    End Sub

#Region "Report Designer generated code"
    ''' <summary>
    ''' Loads the layout from the embedded resource named "CAFgenEditor.ActiveReportPracticalMW.rpx"
    ''' (built from the type name) and binds each field by its position in its section's Controls
    ''' collection. Reordering, adding or removing controls in the layout shifts these indexes,
    ''' which either fails the CType casts or silently binds a field to the wrong control.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor." & Me.GetType.Name & ".rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"),DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Me.Sections("Detail"),DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Me.Sections("PageFooter"),DataDynamics.ActiveReports.PageFooter)
        ' Header indexes 0 to 27 must match the layout order: the caption labels first, then the
        ' data fields, then the draft marker.
        Me.txtDateIssue = CType(Me.PageHeader.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(4),DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(5),DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(6),DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(7),DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(8),DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(9),DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(10),DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(11),DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(12),DataDynamics.ActiveReports.TextBox)
        Me.txtJCT98 = CType(Me.PageHeader.Controls(13),DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(14),DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(15),DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(16),DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(17),DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(18),DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(19),DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(20),DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(21),DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(22),DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(23),DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(24),DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(25),DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(26),DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(27),DataDynamics.ActiveReports.TextBox)
        ' Detail section controls, indexes 0 to 13, hold the certificate wording, the completion
        ' and defects values and the outstanding items.
        Me.txtNote = CType(Me.Detail.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtHealth = CType(Me.Detail.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.txtNote8 = CType(Me.Detail.Controls(4),DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(5),DataDynamics.ActiveReports.Line)
        Me.txtFldCompletionDate = CType(Me.Detail.Controls(6),DataDynamics.ActiveReports.TextBox)
        Me.txtFldOutstandingItems = CType(Me.Detail.Controls(7),DataDynamics.ActiveReports.TextBox)
        Me.txtItems = CType(Me.Detail.Controls(8),DataDynamics.ActiveReports.TextBox)
        Me.txtDefectsWorks = CType(Me.Detail.Controls(9),DataDynamics.ActiveReports.TextBox)
        Me.txtFldDefectsDate = CType(Me.Detail.Controls(10),DataDynamics.ActiveReports.TextBox)
        Me.lineDefects = CType(Me.Detail.Controls(11),DataDynamics.ActiveReports.Line)
        Me.txtOn = CType(Me.Detail.Controls(12),DataDynamics.ActiveReports.TextBox)
        Me.txtSupplied = CType(Me.Detail.Controls(13),DataDynamics.ActiveReports.TextBox)
        ' Footer controls, indexes 0 to 20, hold the signature area, the footer note, the logo and
        ' the distribution checkboxes, with the checkboxes interleaved with one line.
        Me.Line4 = CType(Me.PageFooter.Controls(0),DataDynamics.ActiveReports.Line)
        Me.txtSigned = CType(Me.PageFooter.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(4),DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(5),DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(Me.PageFooter.Controls(6),DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(7),DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(8),DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(9),DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(10),DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(Me.PageFooter.Controls(11),DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(12),DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(13),DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(14),DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(15),DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(Me.PageFooter.Controls(16),DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(17),DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(18),DataDynamics.ActiveReports.Line)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(19),DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(20),DataDynamics.ActiveReports.CheckBox)
    End Sub

#End Region

    ''' <summary>
    ''' Runs when the report engine requests data. It fills the header and detail fields from
    ''' m_clsData, so these values reflect the data at print time rather than at construction.
    ''' </summary>
    Private Sub ActiveReportPracticalMW_FetchData(ByVal sender As System.Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim strContractor As String
        Dim strContractorAdd As String
        Dim strWorksName As String
        Dim strWorksAdd As String
        Dim strItem As String
        Dim strIssuedBy As String

        ' The default member of m_clsData, called with False, yields the issuer name shown in the
        ' issued-by field.
        strIssuedBy = m_clsData(False)
        txtFldIssuedBy.Text = strIssuedBy
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer, False)
        strContractor = m_clsData.ContractorName
        strContractorAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor, False)
        strWorksName = m_clsData.WorksName
        strWorksAdd = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Works, False)

        txtFldContractorName.Text = strContractor
        txtFldContractorAdd.Text = strContractorAdd
        txtFldWorksName.Text = strWorksName
        txtFldWorksAdd.Text = strWorksAdd
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        strItem = m_clsData.PracticalCompletionDate

        txtFldCompletionDate.Text = strItem

        ' A clause that does not apply is printed struck through rather than hidden. A new Font is
        ' built from the current one with only the Strikeout style, so face and size are kept.
        If m_clsData.IsHealthy = False Then txtHealth.Font = New System.Drawing.Font(txtHealth.Font, System.Drawing.FontStyle.Strikeout)
        If m_clsData.IsSupplied = False Then txtSupplied.Font = New System.Drawing.Font(txtSupplied.Font, System.Drawing.FontStyle.Strikeout)

        strItem = m_clsData.PracticalCompletionDate
        txtFldCompletionDate.Text = strItem

        ' changed defect liability date to period

        If m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD05 _
            OrElse m_formType = CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT05 Then
            ' Rectification-period form types show a period in the defects field, and every other
            ' type shows a date. CompletionCertificateOther takes the date path, but the
            ' constructor hides that field for it.
            txtFldDefectsDate.Text = m_clsData.DefectsLiabilityPeriod("")

        Else
            txtFldDefectsDate.Text = m_clsData.DefectsLiabilityDate("")

        End If

        strItem = m_clsData.PracticalCompletionItem
        ' With no outstanding items, only the caption is hidden and txtFldOutstandingItems keeps
        ' its layout text. Under Option Compare Text, this comparison is true only for an empty
        ' string.
        If strItem = "" Then
            txtItems.Visible = False
        Else
            txtFldOutstandingItems.Text = strItem
        End If
    End Sub

    ''' <summary>
    ''' Ticks one footer checkbox per distribution role that is marked to be sent and writes its
    ''' label and copy count as "Role | count | ". The list can be Nothing, and then every checkbox
    ''' keeps its layout state.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim Index As Integer
        Dim arrDistributionList() As modPublicMethods.sttDistribution
        Dim chkBox As DataDynamics.ActiveReports.CheckBox

        arrDistributionList = m_clsData.GetDistributionList
        If arrDistributionList IsNot Nothing Then
            For Index = 0 To arrDistributionList.GetUpperBound(0)

                If arrDistributionList(Index).IsSend = True Then

                    ' Role names are matched case-insensitively because of Option Compare Text.
                    ' Any role not listed falls to chkOthers, so several different roles can add
                    ' up on that one box.
                    Select Case arrDistributionList(Index).Role
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER : chkBox = chkFile
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACTOR : chkBox = chkContractor
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER : chkBox = chkEmployer
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS : chkBox = chkClerk
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT : chkBox = chkConsultant
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR : chkBox = chkSupervisor
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER : chkBox = chkEngineer
                        Case CAFgenConsts.modPublicValues.STR_ROLENAME_QUANTITY_SURVEYOR : chkBox = chkSurveyor
                        Case Else : chkBox = chkOthers
                    End Select

                    If chkBox IsNot Nothing Then
                        Dim iHowMany As Integer
                        ' A box already ticked by an earlier entry adds its count to the new one.
                        ' This works only because an earlier pass wrote the "Role | count | "
                        ' text. For example, two entries mapped to chkOthers with HowMany 2 and 3
                        ' give "… | 2 | " and then 2 + 3 = 5. A box checked in the layout without
                        ' that text format would make the Split or CInt call fail.
                        If chkBox.Checked = True Then
                            iHowMany = CInt(Trim(Split(chkBox.Text, "|")(1))) + arrDistributionList(Index).HowMany
                        Else
                            iHowMany = arrDistributionList(Index).HowMany
                        End If
                        chkBox.Checked = True

                        Dim strRole As String
                        strRole = arrDistributionList(Index).Role
                        ' checks for bespoke name for 'Issuer'
                        If strRole = CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER Then
                            ' Issuer entries are printed under the report's file label rather than
                            ' the role name.
                            strRole = CAFgenConsts.modPublicValues.STR_REPORT_FILE
                        ElseIf strRole = CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR Then
                            strRole = CAFgenConsts.modPublicValues.STR_REPORT_NSC
                        End If
                        ' chkOthers always carries the generic other label whatever role landed
                        ' there, so its text never shows one role's name over a count summed from
                        ' several roles.
                        If chkBox Is chkOthers Then strRole = CAFgenConsts.modPublicValues.STR_REPORT_OTHER
                        chkBox.Text = strRole & " | " & CStr(iHowMany) & " | "
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs each time a page header prints. The reference rows are reset to fixed offsets, in the
    ''' report's layout units, before the address block is restacked.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader.BeforePrint
        ' set positions back to default, ready to use
        ' JCT name is optional -----
        txtJCT98.Top = 0.813
        txtJobRef.Top = 1.5
        txtCertNo.Top = 1.813
        txtDateIssue.Top = 2.125

        txtFldJobRef.Top = 1.5
        txtFldInstructionNo.Top = 1.813
        txtFldIssueDate.Top = 2.125

        ' add flexibility ------------------------------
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
    ''' Chooses what the footer picture shows. A custom logo supplied by GetIsCustomLogo through
    ''' imgLogo is stretched to fill the picture box. Otherwise the layout's picture is kept and
    ''' only its visibility follows the crest-hidden setting.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim imgLogo As Image = Nothing

        If m_clsData.GetIsCustomLogo(imgLogo, "") Then
            ' pic up the BRIROVIO crest or Practice's
            picBRIROVIO.Image = imgLogo
            picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            ' display the BRIROVIO crest
            If m_clsData.GetIsBRIROVIOCrestHidden() = False Then
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If
        End If
    End Sub


End Class
