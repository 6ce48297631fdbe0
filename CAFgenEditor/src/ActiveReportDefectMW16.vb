' Builds the printable "Certificate of Making Good" report for a contract form on ActiveReports,
' from a layout file and a clsCAFgenData wrapper around the contract, form and project store. The
' constructor loads the layout and binds each control to a field by its position. It then fills
' the fixed texts, the form-type label, the logo and the distribution checkboxes once. Later the
' report engine raises FetchData to fill the party, address, reference and date values, and
' BeforePrint on the page header to stack the header rows under one another. Text comparison is
' set for the whole file, so the Select Case matches on role names ignore letter case.
Option Compare Text

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports CAFProjectStore
Imports CAFgenEditor.modPublicMethods

Public Class ActiveReportDefectMW16
    Inherits DataDynamics.ActiveReports.ActiveReport
    ''' <summary>
    ''' Each control field stays Nothing until InitializeReport binds it from the loaded layout by
    ''' its index within its section.
    ''' </summary>
    Dim txtCertNo As TextBox
    Dim txtJobRef As TextBox
    Dim txtSituated As TextBox
    Dim txtWorks As TextBox
    Dim txtAddressCon As TextBox
    Dim txtContractor As TextBox
    Dim txtAddressEmp As TextBox
    Dim txtEmployer As TextBox
    Dim txtAddress As TextBox
    Dim txtIssuedBy As TextBox
    Dim txtFormHeading2 As TextBox
    Dim txtFormHeading As TextBox
    Dim txtDraft As TextBox
    Dim txtFldIssuedBy As TextBox
    Dim txtFldIssuedByAdd As TextBox
    Dim txtFldEmployerName As TextBox
    Dim txtFldEmployerAdd As TextBox
    Dim txtFldContractorName As TextBox
    Dim txtFldContractorAdd As TextBox
    Dim txtFldWorksName As TextBox
    Dim txtFldWorksAdd As TextBox
    Dim txtFldJobRef As TextBox
    Dim txtFldInstructionNo As TextBox
    Dim txtContractName As TextBox
    Dim txtFldCompletionDate As TextBox
    Dim txtNote2 As TextBox
    Dim txtNote3 As TextBox
    Dim txtNote4 As TextBox
    Dim Line27 As Line
    Dim txtNote As TextBox
    Dim txtFldContractDate As TextBox
    Dim Line1 As Line
    Dim Line2 As Line
    Dim TextBox1 As TextBox
    Dim TextBox2 As TextBox
    Dim Line4 As Line
    Dim txtSigned As TextBox
    Dim txtNotice As TextBox
    Dim txtFooterNote As TextBox
    Dim picBRIROVIO As Picture
    Dim txtBRIROVIO As TextBox
    Dim Line7 As Line
    Dim txtDistri As TextBox
    Dim chkContractor As CheckBox
    Dim chkSurveyor As CheckBox
    Dim chkClerk As CheckBox
    Dim chkEmpty2 As CheckBox
    Dim chkEmpty3 As CheckBox
    Dim chkSupervisor As CheckBox
    Dim chkEmployer As CheckBox
    Dim chkConsultant As CheckBox
    Dim chkEmpty1 As CheckBox
    Dim chkFile As CheckBox
    Dim Line9 As Line
    Dim chkOthers As CheckBox
    Dim chkEngineer As CheckBox
    Dim txtFldIssueDate As TextBox
    Dim txtDateIssue As TextBox
    Dim Line As Line
    Dim TextBox As TextBox


    ''' <summary>
    ''' These section fields must be declared WithEvents for the Handles clause on
    ''' PageHeader_BeforePrint to work; the handler is only wired once InitializeReport assigns
    ''' PageHeader.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    ''' <summary>
    ''' Shared data source for the constructor, FetchData, SetDistributionList and SetCustomLogo;
    ''' the constructor sets it before any of them use it.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' The order of steps matters: controls must be bound before any is touched, and m_clsData must
    ''' exist and hold the form before it is asked whether the form is issued or for the logo and
    ''' distribution data.
    ''' </summary>
    <CLSCompliant(False)> Public Sub New(formType As CAFgenConsts.modPublicValues.FormType,
                                         form As CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType,
                                         contract As CaltaDor.ContractType,
                                         ps As ProjectStore)
        MyBase.New()
        InitializeReport()
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        ' The draft marker is only ever switched on here; for an issued form it keeps whatever
        ' visibility the layout gives it.
        If Not m_clsData.IsFormIssued Then txtDraft.Visible = True

        Dim version As String = m_clsData.FormVersion
        SetCustomLogo()

        ' The distribution checkboxes are filled once, when the report is built, not per record.
        SetDistributionList()
        ' The footer text ends with a trailing space after the contract form name, as in "for X ".
        txtFooterNote.Text = String.Format("for {0} ", m_clsData.FormOfContract2)
        txtFormHeading2.Text = "Certificate of"
        txtFormHeading.Text = "Making Good"

        'Notification
        txtNote3.Text = "the Contractor's obligations to make good any defects, shrinkages or other faults which have appeared within the Rectification Period and have been notified to the Contractor"

        txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
        ' Each code label is padded to exactly eight characters, e.g. "  MW    " and "MW/SCOT ",
        ' which keeps the labels the same width. A form type not listed here leaves TextBox2 with
        ' its layout text.
        Select Case formType
            Case CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW16              '//MW - PCC Version A
                TextBox2.Text = "  MW    "
            Case CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD16    '//MW/D - PCC Version D
                TextBox2.Text = "  MWD   "
            Case CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT16                 '//MW/SCOT - SCOT CE Civil Engineering Contract
                TextBox2.Text = "MW/SCOT "
            Case CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT16      '//MWD/SCOT - SCOT DB Design Build Contract
                TextBox2.Text = "MWD/SCOT"
        End Select

    End Sub

    ''' <summary>
    ''' The layout resource name is built from the root namespace and the runtime class name, so a
    ''' renamed class needs a matching embedded .rpx. Controls are then cast by position, so adding,
    ''' removing or reordering controls in the layout shifts every later index. A control whose type
    ''' does not match makes CType throw an InvalidCastException.
    ''' </summary>
    Public Sub InitializeReport()
        LoadLayout(Me.GetType(), "CAFgenEditor." & Me.GetType.Name & ".rpx")
        ' Assigning the WithEvents section fields here is what hooks up the PageHeader BeforePrint
        ' handler.
        Me.PageHeader = CType(Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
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
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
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
        Me.txtContractName = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        ' Detail controls are indexed from zero again, within their own section.
        Me.txtFldCompletionDate = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.Line)
        Me.txtNote = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.TextBox1 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.TextBox2 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        ' Footer controls include the issue date label and value, which PageHeader_BeforePrint
        ' repositions as well.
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
        Me.txtFldIssueDate = CType(Me.PageFooter.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtDateIssue = CType(Me.PageFooter.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.Line = CType(Me.PageFooter.Controls(23), DataDynamics.ActiveReports.Line)
        Me.TextBox = CType(Me.PageFooter.Controls(24), DataDynamics.ActiveReports.TextBox)
    End Sub
#Region " Fetch Reports' Data "

    ''' <summary>
    ''' The engine raises this when it needs data for the report; every value comes from m_clsData.
    ''' The False passed to the issuer and address getters is passed the same way for every party.
    ''' </summary>
    Private Sub ActiveReportDefectMW_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim Data As String
        '// Now we want to get data from the database adn populate the controls
        '// Issued By
        txtFldIssuedBy.Text = m_clsData.GetFormIssuedBy(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.IssuedBy, False)
        '// Employer
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Employer, False)
        '// Contractor
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Contractor, False)
        '// Works
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(CAFgenConsts.modPublicValues.AddressType.Works, False)
        '//Contract Dates
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        '//Contract Ref
        txtFldJobRef.Text = m_clsData.ContractReference
        '// Instruction Number
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        '// Issue Date/Re-issue date
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        '// Completion Date
        Data = m_clsData.GetMakingGoodDefectsDetailsMW
        ' The completion field shows the text built by GetMakingGoodDefectsDetailsMW as it is,
        ' without further formatting.
        txtFldCompletionDate.Text = Data

    End Sub

    ''' <summary>
    ''' Ticks and labels the footer distribution checkboxes from the form's distribution list.
    ''' Several roles can share one checkbox, and then their copy counts are added together. The
    ''' running total is kept in the checkbox text itself.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim arrDist() As sttDistribution
        Dim i As Integer
        Dim chkDist As CheckBox
        Dim intHowMany As Integer
        Dim strRole As String
        Dim strReportRole As String

        arrDist = m_clsData.GetDistributionList
        ' With no list the checkboxes keep their layout state.
        If arrDist Is Nothing Then Exit Sub

        ' For an empty array GetUpperBound(0) is -1, so the loop body never runs.
        For i = 0 To arrDist.GetUpperBound(0)
            '// Only set checked box that should be distributed
            If arrDist(i).IsSend Then
                '//var chkDist - gets set here
                Select Case arrDist(i).Role
                    ' Roles not named in this Select, such as a subcontractor, all fall to
                    ' chkOthers.
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER
                        chkDist = chkFile
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_CONTRACTOR
                        chkDist = chkContractor
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER
                        chkDist = chkEmployer
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS
                        chkDist = chkClerk
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT
                        chkDist = chkConsultant
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_PRINCIPAL_DESIGNER
                        chkDist = chkSupervisor
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER
                        chkDist = chkEngineer
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_QUANTITY_SURVEYOR
                        chkDist = chkSurveyor
                    Case Else
                        chkDist = chkOthers
                End Select

                ' Skips the entry if the chosen checkbox field was never bound.
                If chkDist Is Nothing Then Continue For
                If chkDist.Checked = True Then
                    ' A checkbox already ticked by an earlier entry holds text like "Other | 2 |
                    ' ". Splitting on "|" gives "Other ", " 2 " and " ", so the second part trims
                    ' to 2. With a new HowMany of 3 the total becomes 5.
                    intHowMany = CInt(Trim(Split(chkDist.Text, "|")(1))) + arrDist(i).HowMany
                Else
                    ' A checkbox seen for the first time takes only this entry's count.
                    intHowMany = arrDist(i).HowMany
                End If

                '// Set Check Box
                chkDist.Checked = True

                '// Set Descripition
                strRole = arrDist(i).Role
                ' The issuer is labelled as the file copy and a subcontractor as NSC; any other
                ' role name is printed as it is.
                Select Case strRole
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER
                        strReportRole = CAFgenConsts.modPublicValues.STR_REPORT_FILE
                    Case CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR
                        strReportRole = CAFgenConsts.modPublicValues.STR_REPORT_NSC
                    Case Else
                        strReportRole = strRole
                End Select


                ' Any entry that went to chkOthers, including a subcontractor, gets the generic
                ' other label, so the shared checkbox reads the same whatever mix of roles fed it.
                If chkDist Is chkOthers Then
                    strReportRole = CAFgenConsts.modPublicValues.STR_REPORT_OTHER
                End If
                ' This "role | count | " format is the one parsed back when a later entry hits the
                ' same checkbox, so changing it changes what the count parsing reads.
                chkDist.Text = strReportRole & " | " & intHowMany & " | "
            End If
        Next
    End Sub

    ''' <summary>
    ''' The reference, certificate number and issue date rows are put at fixed tops, in report units
    ''' (inches). Then each party caption and its value box are placed straight under the bottom of
    ''' the previous value box, using the heights those boxes have when the header prints. For
    ''' example, with txtFldIssuedBy at Top 0.5 and Height 0.25, the address pair starts at 0.75.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        '//Move Contract date line up
        txtJobRef.Top = 1.563F
        txtCertNo.Top = 1.875F
        ' The issue date label and value belong to the page footer, so these tops are measured
        ' within the footer section.
        txtDateIssue.Top = 2.188F

        txtFldJobRef.Top = 1.563F
        txtFldInstructionNo.Top = 1.875F
        txtFldIssueDate.Top = 2.188F

        ' Each step reads the Top set by the step before it, so the chain has to run in this order
        ' from the issuer down to the works address.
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

#End Region

    ''' <summary>
    ''' Chooses the footer picture. If a custom logo is found, the image handed back through
    ''' GetIsCustomLogo replaces the layout picture and is stretched to the picture box. Otherwise
    ''' the default crest stays and is shown or hidden by the project setting.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim img As Image = Nothing
        Dim strFilePath As String = ""

        ' strFilePath is filled by the call but only the image is used here.
        If m_clsData.GetIsCustomLogo(img, strFilePath) Then
            picBRIROVIO.Image = img
            ' Stretch fills the layout's picture frame whatever the logo's own aspect ratio.
            picBRIROVIO.SizeMode = SizeModes.Stretch
        Else
            'Hide BRIROVIO Crest
            If m_clsData.GetIsBRIROVIOCrestHidden = False Then
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If
        End If
    End Sub

End Class
