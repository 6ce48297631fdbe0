' Builds a printable failure-to-complete notice as an ActiveReports report whose layout comes from
' an embedded .rpx resource. The constructor runs InitializeReport first so every control field is
' bound. It then wraps the contract, form and project store in clsCAFgenData, which every later
' step reads. m_enuFormType is stored before SetDistributionList runs, because it picks which
' footer's checkboxes are ticked, and for FailToCompleteJCT80 the JCT80 group footer and its own
' logo picture replace the page footer. While the report runs, FetchData copies names, addresses,
' dates and references into the value fields and strikes out one of two sub-contract clauses,
' PageHeader BeforePrint stacks the header rows, and Option Compare Text makes every string
' comparison here, including role matching, case-insensitive.
Option Compare Text
Imports DataDynamics.ActiveReports
Imports CAFgenConsts.modPublicValues

Public Class ActiveReportFailComplete
    Inherits ActiveReport

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on PageHeader_BeforePrint attaches when
    ''' InitializeReport assigns this field; while it is still Nothing no handler is live.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderJCT80 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    ''' <summary>
    ''' Made visible only for FailToCompleteJCT80, where it takes over the distribution list and
    ''' logo from PageFooter; for other form types its visibility is whatever the layout sets.
    ''' </summary>
    Private WithEvents GroupFooterJCT80 As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    ''' <summary>
    ''' Fields from here to txtFldIssueDate are PageHeader controls bound by index, and their
    ''' declaration order mirrors those indexes; the txtFld fields receive data in FetchData while
    ''' the other txt fields keep their layout wording.
    ''' </summary>
    Private txtNominated As DataDynamics.ActiveReports.TextBox
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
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
    Private txtNominatedWorks As DataDynamics.ActiveReports.TextBox
    Private txtAddressSub As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Made visible by the constructor when the form is not issued; otherwise its visibility comes
    ''' from the layout.
    ''' </summary>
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
    Private txtFldNSCname As DataDynamics.ActiveReports.TextBox
    Private txtFldNSCworks As DataDynamics.ActiveReports.TextBox
    Private txtFldNSCaddress As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' txtSubContractWorks and txtPartSubContractWorks are alternative clauses, and FetchData
    ''' strikes out whichever one does not apply.
    ''' </summary>
    Private txtSubContractWorks As DataDynamics.ActiveReports.TextBox
    Private txtPartSubContractWorks As DataDynamics.ActiveReports.TextBox
    Private txtNote5 As DataDynamics.ActiveReports.TextBox
    Private txtFldSubContractNotes As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Controls from TextBox4 to TextBox1 sit in GroupFooterJCT80; the 80-suffixed checkboxes are
    ''' the distribution ticks used only for FailToCompleteJCT80, and Picture1 is that layout's logo
    ''' slot.
    ''' </summary>
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private chkClerk80 As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant80 As DataDynamics.ActiveReports.CheckBox
    Private txtCopy As DataDynamics.ActiveReports.TextBox
    Private txtDuplicate As DataDynamics.ActiveReports.TextBox
    Private txtOriginal As DataDynamics.ActiveReports.TextBox
    Private Line25 As DataDynamics.ActiveReports.Line
    Private txtRIBAJCT80 As DataDynamics.ActiveReports.TextBox
    Private Picture1 As DataDynamics.ActiveReports.Picture
    Private txtFooterNoteJCT80 As DataDynamics.ActiveReports.TextBox
    Private Line24 As DataDynamics.ActiveReports.Line
    Private chkFile80 As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor80 As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractor80 As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer80 As DataDynamics.ActiveReports.CheckBox
    Private chkContractor80 As DataDynamics.ActiveReports.CheckBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private Line23 As DataDynamics.ActiveReports.Line
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Controls from Line4 to chkSupervisor sit in PageFooter and serve every other form type;
    ''' chkOthers collects any role without a box of its own, and picRIBA is the logo slot.
    ''' </summary>
    Private Line4 As DataDynamics.ActiveReports.Line
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private Line7 As DataDynamics.ActiveReports.Line
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private chkClerk As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty2 As DataDynamics.ActiveReports.CheckBox
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractors As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty1 As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private Line9 As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private picRIBA As DataDynamics.ActiveReports.Picture
    Private txtRIBA As DataDynamics.ActiveReports.TextBox
    Private chkEmpty4 As DataDynamics.ActiveReports.CheckBox
    Private chkSupervisor As DataDynamics.ActiveReports.CheckBox

    ''' <summary>
    ''' Created once in the constructor and read by FetchData, SetDistributionList and SetCustomLogo
    ''' for all text, ticks and logo choices.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Chooses between the JCT80 checkbox set and the PageFooter checkbox set in
    ''' SetDistributionList.
    ''' </summary>
    Private m_enuFormType As FormType

    <CLSCompliant(False)> Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.FailureToCompleteNSCWorksType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()
        InitializeReport()

        ' The wrapper is built before anything reads it, and Form is assigned before IsFormIssued
        ' is queried, so the draft test reads the wrapper after it holds this form.
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        If m_clsData.IsFormIssued = False Then
            txtDraft.Visible = True
        End If
        ' This first call sets up the PageFooter logo; for JCT80 the second call below overrides
        ' it, hiding picRIBA and driving Picture1 instead.
        SetCustomLogo(False) 'allows user to use custom logo in place of RIBA logo

        ' Stored before SetDistributionList, which branches on it to choose the checkbox set.
        m_enuFormType = formType

        'hide depending on form type
        If formType = FormType.FailToCompleteJCT80 Then
            ' Swapping footers keeps the printed distribution list in step with
            ' SetDistributionList, which ticks the 80-suffixed boxes in this footer for the same
            ' form type.
            Me.GroupFooterJCT80.Visible = True
            Me.PageFooter.Visible = False
            SetCustomLogo(True) 'allows user to use custom logo in place of RIBA logo
        End If

        'distribution list
        SetDistributionList()


    End Sub

    Public Sub InitializeReport()
        ' Loads the .rpx layout through this type's assembly; everything below binds to the
        ' sections and controls it creates, so this must run before any control field is used.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportFailComplete.rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterJCT80 = CType(Me.Sections("GroupFooterJCT80"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Controls are fetched by position, so inserting or reordering controls in the layout
        ' shifts every later index; CType then throws InvalidCastException when the type differs,
        ' or binds a different control of the same type without error.
        Me.txtNominated = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtDateIssue = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading3 = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtNominatedWorks = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressSub = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNSCname = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNSCworks = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNSCaddress = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSubContractWorks = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtPartSubContractWorks = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtNote5 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubContractNotes = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        ' Indexes restart at zero for GroupFooterJCT80, whose own control order must match these
        ' assignments.
        Me.TextBox4 = CType(Me.GroupFooterJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.chkClerk80 = CType(Me.GroupFooterJCT80.Controls(1), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant80 = CType(Me.GroupFooterJCT80.Controls(2), DataDynamics.ActiveReports.CheckBox)
        Me.txtCopy = CType(Me.GroupFooterJCT80.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtDuplicate = CType(Me.GroupFooterJCT80.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtOriginal = CType(Me.GroupFooterJCT80.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.Line25 = CType(Me.GroupFooterJCT80.Controls(6), DataDynamics.ActiveReports.Line)
        Me.txtRIBAJCT80 = CType(Me.GroupFooterJCT80.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.Picture1 = CType(Me.GroupFooterJCT80.Controls(8), DataDynamics.ActiveReports.Picture)
        Me.txtFooterNoteJCT80 = CType(Me.GroupFooterJCT80.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.Line24 = CType(Me.GroupFooterJCT80.Controls(10), DataDynamics.ActiveReports.Line)
        Me.chkFile80 = CType(Me.GroupFooterJCT80.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor80 = CType(Me.GroupFooterJCT80.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractor80 = CType(Me.GroupFooterJCT80.Controls(13), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer80 = CType(Me.GroupFooterJCT80.Controls(14), DataDynamics.ActiveReports.CheckBox)
        Me.chkContractor80 = CType(Me.GroupFooterJCT80.Controls(15), DataDynamics.ActiveReports.CheckBox)
        Me.TextBox3 = CType(Me.GroupFooterJCT80.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.Line23 = CType(Me.GroupFooterJCT80.Controls(17), DataDynamics.ActiveReports.Line)
        Me.TextBox2 = CType(Me.GroupFooterJCT80.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.TextBox1 = CType(Me.GroupFooterJCT80.Controls(19), DataDynamics.ActiveReports.TextBox)
        ' PageFooter controls are bound the same way, starting again from index zero.
        Me.Line4 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.Line)
        Me.txtSigned = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractors = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.CheckBox)
        Me.Line9 = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.picRIBA = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.Picture)
        Me.txtRIBA = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.CheckBox)
    End Sub

    ''' <summary>
    ''' Fills only the txtFld value fields, plus the clause fonts, from m_clsData; the label fields
    ''' beside them keep their layout text.
    ''' </summary>
    Private Sub ActiveReportFailComplete_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        txtFldIssuedBy.Text = m_clsData.GetFormIssuer(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)

        ' Contractor name, address and works text all come from one structure, while the works
        ' address is fetched separately.
        Dim sttContractor As sttContractorType = m_clsData.GetContractor()
        txtFldContractorName.Text = sttContractor.ContractorName
        txtFldContractorAdd.Text = sttContractor.ContractorAddress
        txtFldWorksName.Text = sttContractor.ContractorWorks
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        ' An NSCid of "-" skips the lookup and leaves the three NSC fields with the text the
        ' layout gave them; any other value is passed on to fetch the nominated sub-contractor
        ' details.
        Dim s As String = m_clsData.NSCid
        If s <> "-" Then
            Dim sttNSC As sttContractorType = m_clsData.GetNominatedSubContractorDetails(s, False)
            txtFldNSCname.Text = sttNSC.ContractorName
            txtFldNSCaddress.Text = sttNSC.ContractorAddress
            txtFldNSCworks.Text = sttNSC.ContractorWorks
        End If
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)


        'strike-out subject to being: is part sub contract works
        If m_clsData.IsPartSubContractsWorks = True Then
            ' The new Font copies the family and size of the current one with Strikeout applied;
            ' the part-works notes are filled in only on this branch.
            txtSubContractWorks.Font = New System.Drawing.Font(txtSubContractWorks.Font, System.Drawing.FontStyle.Strikeout)
            txtFldSubContractNotes.Text = m_clsData.IsPartSubContractsNotes
        Else
            ' Only the part clause is struck here, and txtFldSubContractNotes keeps its layout
            ' text.
            txtPartSubContractWorks.Font = New System.Drawing.Font(txtPartSubContractWorks.Font, System.Drawing.FontStyle.Strikeout)
        End If

    End Sub

    ''' <summary>
    ''' Ticks one checkbox per recipient marked IsSend and rewrites its caption as title, quantity
    ''' and a trailing separator. JCT80 has no planning supervisor or others box, so roles that
    ''' match nothing there are dropped, while other form types send them to chkOthers. A Nothing
    ''' list ticks nothing.
    ''' </summary>
    Private Sub SetDistributionList()
        Dim sttDistList() As sttDistribution = m_clsData.GetDistributionList
        Dim i As Integer
        Dim chk As DataDynamics.ActiveReports.CheckBox


        If sttDistList IsNot Nothing Then
            ' GetUpperBound(0) covers every entry, and an empty array, whose upper bound is -1,
            ' runs no iterations.
            For i = 0 To sttDistList.GetUpperBound(0)

                ' Entries not marked IsSend are skipped entirely, so their boxes keep their layout
                ' state.
                If sttDistList(i).IsSend = True Then
                    Select Case m_enuFormType
                        Case FormType.FailToCompleteJCT80
                            ' Because of Option Compare Text, role strings match these constants
                            ' regardless of letter case.
                            Select Case sttDistList(i).Role
                                Case STR_ROLENAME_ISSUER : chk = chkFile80
                                Case STR_ROLENAME_CONTRACTOR : chk = chkContractor80
                                Case STR_ROLENAME_EMPLOYER : chk = chkEmployer80
                                Case STR_ROLENAME_QUANTITY_SURVEYOR : chk = chkSurveyor80
                                Case STR_ROLENAME_CLERKOFWORKS : chk = chkClerk80
                                Case STR_ROLENAME_MECONSULTANT : chk = chkConsultant80
                                Case STR_ROLENAME_SUBCONTRACTOR : chk = chkSubContractor80
                                Case Else : chk = Nothing
                            End Select
                        Case Else
                            Select Case sttDistList(i).Role
                                Case STR_ROLENAME_ISSUER : chk = chkFile
                                Case STR_ROLENAME_CONTRACTOR : chk = chkContractor
                                Case STR_ROLENAME_EMPLOYER : chk = chkEmployer
                                Case STR_ROLENAME_SUBCONTRACTOR : chk = chkSubContractors
                                Case STR_ROLENAME_CLERKOFWORKS : chk = chkClerk
                                Case STR_ROLENAME_MECONSULTANT : chk = chkConsultant
                                Case STR_ROLENAME_PLANNING_SUPERVISOR : chk = chkSupervisor
                                Case STR_ROLENAME_QUANTITY_SURVEYOR : chk = chkSurveyor
                                ' Every role not listed above lands here, so several different
                                ' roles can accumulate on chkOthers.
                                Case Else : chk = chkOthers
                            End Select
                    End Select
                    If chk IsNot Nothing Then
                        'usually only the "other" checkbox can appear more than once
                        Dim intQty As Integer
                        ' A box that is already checked holds a caption like "Other | 2 | ". Split
                        ' on "|" gives "Other ", " 2 " and " ", the trimmed middle part 2 is added
                        ' to HowMany, so a later entry with HowMany 3 yields 5. A box checked in
                        ' the layout before its first match needs a number in its second segment,
                        ' or the index or CInt fails.
                        If chk.Checked = True Then
                            intQty = CInt(Trim(Split(chk.Text, "|")(1))) + sttDistList(i).HowMany
                        Else
                            intQty = sttDistList(i).HowMany
                        End If
                        chk.Checked = True

                        Dim strTitle As String = sttDistList(i).Role
                        ' Issuer and subcontractor roles print under report titles instead of the
                        ' role name; anything on chkOthers always prints under the Other title, so
                        ' its caption never shows the individual roles.
                        If strTitle = STR_ROLENAME_ISSUER Then
                            strTitle = STR_REPORT_FILE
                        ElseIf strTitle = STR_ROLENAME_SUBCONTRACTOR Then
                            strTitle = STR_REPORT_NSC
                        End If
                        If chk Is chkOthers Then strTitle = STR_REPORT_OTHER

                        ' The caption is rebuilt on every match, so only the summed quantity
                        ' carries over from earlier entries.
                        chk.Text = strTitle & " | " & intQty & " | " 'see clsCAFgenData.DeserialiseData fo details

                    End If

                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Runs before the page header prints; the reference rows go to fixed offsets, and every label
    ''' and value row below is chained under the previous value field.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        'set places
        Me.txtFormHeading3.Top = 0.813F
        Me.txtJobRef.Top = 1.5F
        Me.txtCertNo.Top = 1.813F
        Me.txtDateIssue.Top = 2.125F

        Me.txtFldJobRef.Top = 1.5F
        Me.txtFldInstructionNo.Top = 1.813F
        Me.txtFldIssueDate.Top = 2.125F

        ' From here each row's Top is the previous value field's Top plus its Height, starting
        ' from txtFldIssuedBy, whose Top is left as the layout set it. With that field at 2.5 and
        ' 0.2 high, the address row starts at 2.7; if the address field is 0.6 high, the employer
        ' row starts at 3.3. Each line reads a Top set just above, so this order must be kept.
        Me.txtAddress.Top = Me.txtFldIssuedBy.Top + Me.txtFldIssuedBy.Height
        Me.txtFldIssuedByAdd.Top = Me.txtAddress.Top
        Me.txtEmployer.Top = Me.txtFldIssuedByAdd.Top + Me.txtFldIssuedByAdd.Height
        Me.txtFldEmployerName.Top = Me.txtEmployer.Top
        Me.txtAddressEmp.Top = Me.txtFldEmployerName.Top + Me.txtFldEmployerName.Height
        Me.txtFldEmployerAdd.Top = Me.txtAddressEmp.Top
        Me.txtContractor.Top = Me.txtFldEmployerAdd.Top + Me.txtFldEmployerAdd.Height
        Me.txtFldContractorName.Top = Me.txtContractor.Top
        ' The contractor address goes below the contractor name field, so a taller name field
        ' pushes it down, as in the other rows.
        Me.txtAddressCon.Top = Me.txtFldContractorName.Top + Me.txtFldContractorName.Height
        Me.txtFldContractorAdd.Top = Me.txtAddressCon.Top
        Me.txtWorks.Top = Me.txtFldContractorAdd.Top + Me.txtFldContractorAdd.Height
        Me.txtFldWorksName.Top = Me.txtWorks.Top
        Me.txtSituated.Top = Me.txtFldWorksName.Top + Me.txtFldWorksName.Height
        Me.txtFldWorksAdd.Top = Me.txtSituated.Top

    End Sub

    ''' <summary>
    ''' blnIs80Contract picks the logo slot: False uses picRIBA in PageFooter and hides Picture1,
    ''' while True uses Picture1 in GroupFooterJCT80 and hides picRIBA.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)
        'method gets the custom logo and displays it if there is one

        Dim objPicture As System.Drawing.Image = Nothing
        If blnIs80Contract = False Then
            ' GetIsCustomLogo supplies the image through objPicture, and on True that image
            ' replaces the layout picture and is stretched to the control's bounds; picRIBA's
            ' visibility is not set on this branch, so it stays as the layout left it.
            If m_clsData.GetIsCustomLogo(objPicture) = True Then
                Me.picRIBA.Image = objPicture
                Me.picRIBA.SizeMode = SizeModes.Stretch
            Else
                ' Without a custom logo, the crest from the layout is shown unless
                ' GetIsRIBACrestHidden says to hide it.
                If (m_clsData.GetIsRIBACrestHidden = False) Then
                    Me.picRIBA.Visible = True
                Else
                    Me.picRIBA.Visible = False
                End If
            End If
            Me.Picture1.Visible = False

        Else
            ' Applies the same logo rules to Picture1, except that Picture1 is made visible
            ' explicitly when a custom logo is found.
            If m_clsData.GetIsCustomLogo(objPicture) = True Then
                Me.Picture1.Image = objPicture
                Me.Picture1.SizeMode = SizeModes.Stretch
                Me.Picture1.Visible = True
            Else
                If (m_clsData.GetIsRIBACrestHidden = False) Then
                    Me.Picture1.Visible = True
                Else
                    Me.Picture1.Visible = False
                End If
            End If
            Me.picRIBA.Visible = False

        End If

    End Sub
End Class
