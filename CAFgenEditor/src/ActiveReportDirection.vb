' Builds a printable direction form from project data, using an ActiveReports layout loaded from
' an embedded resource. The constructor binds the layout's sections and controls, loads the form
' data, and picks the group footer or the page footer and their texts by form type. It also
' settles the logos and distribution checkboxes before the report runs. During the run, FetchData
' reads the header values once and then supplies one direction item per fetch until the list runs
' out; the header and detail format handlers adjust layout per page and per row. When the report
' ends, a vertical rule is drawn on every rendered page. Option Compare Text makes the string
' equality tests and Select Case matches below case-insensitive.
Option Compare Text

Imports System.Drawing.Printing
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

'''-----------------------------------------------------------------------------------------------------------
''' Project	 : CAFgenEditor
''' Class	 : ActiveReportDirection
''' 
''' <summary>
''' ActiveReport ClerkOfWorksDirection
''' </summary>
'''-----------------------------------------------------------------------------------------------------------
Public Class ActiveReportDirection
    Inherits ActiveReport

#Region "Private Declarations"

#Region "Text Box"
    ''' <summary>
    ''' These controls get no value from the designer. InitializeReport binds each one by its index
    ''' in its section's Controls collection, so the order of controls in the .rpx file must match
    ''' the indexes used there.
    ''' </summary>
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtEmployerAdd As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtContractorAdd As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtWorksAdd As DataDynamics.ActiveReports.TextBox
    Private txtContractDate As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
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
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private Line10 As DataDynamics.ActiveReports.Line
    Private txtSheet As DataDynamics.ActiveReports.TextBox
    Private txtOf As DataDynamics.ActiveReports.TextBox
    Private txtPageX As DataDynamics.ActiveReports.TextBox
    Private txtPageY As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtFldItemNumber As DataDynamics.ActiveReports.TextBox
    Private txtFldItemDescription As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private Line7 As DataDynamics.ActiveReports.Line
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private Line8 As DataDynamics.ActiveReports.Line
    Private Line9 As DataDynamics.ActiveReports.Line
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private Picture1 As DataDynamics.ActiveReports.Picture
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line4 As DataDynamics.ActiveReports.Line
    Private txtClerks As DataDynamics.ActiveReports.TextBox
    Private Line5 As DataDynamics.ActiveReports.Line
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private chkClerk As DataDynamics.ActiveReports.CheckBox
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private LineBottom As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
#End Region 'Text Box

#Region "Sections"
    ''' <summary>
    ''' Declaring the sections WithEvents means the Handles clauses attach once InitializeReport
    ''' assigns them. Before that call, none of the section events are wired.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents GroupHeaderJCT80 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooterJCT80 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
#End Region

#Region "Object"
    ''' <summary>
    ''' Holds the contract and form data that the constructor, FetchData, SetDistributionList and
    ''' SetCustomLogo all read. It is created in the constructor right after the layout loads, so
    ''' every later step depends on that order.
    ''' </summary>
    Private m_clsData As clsCAFgenData
#End Region 'Object

    ''' <summary>
    ''' Counts how many items have been handed out so far. Zero means the first fetch has not
    ''' happened yet, which triggers the one-time load in FetchData.
    ''' </summary>
    Private m_intItemIndex As Integer
    ''' <summary>
    ''' Stays 0 when GetClerkOfWorksDetails returns Nothing, which makes the first MoveToNextItem
    ''' call report no data.
    ''' </summary>
    Private m_intItemCount As Integer
    ''' <summary>
    ''' Stores the description box's left edge from the layout file, so Detail_Format can put the
    ''' box back after shifting it for an unnumbered row.
    ''' </summary>
    Private m_sngItemDescriptionLeft As Single

#Region "Property Variables"
    Private m_strIssuedByName As String
    Private m_strIssuedByAdd As String
    Private m_strEmployerName As String
    Private m_strEmployerAdd As String
    Private m_strContractorName As String
    Private m_strContractorAdd As String
    Private m_strWorksName As String
    Private m_strWorksAdd As String
    Private m_strContractDate As String
    Private m_strJobReference As String
    Private m_strInstructionNo As String
    Private m_strIssueDate As String
    Private m_sttDirection() As sttItemType
#End Region 'Property Variables

#End Region 'Private Declarations

#Region "Construction"
    ''' <summary>
    ''' The constructor's order matters. The layout must be bound before txtDraft and the footer
    ''' controls are touched, and Form must be set on the data object before IsFormIssued,
    ''' FormVersion and the logo queries are read.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                   ByVal form As ClerkOfWorksDirectionType, _
                   ByVal contract As ContractType, ByVal ps As CAFProjectStore.ProjectStore)

        InitializeReport()
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form

        'Draft indicator
        If Not m_clsData.IsFormIssued Then
            txtDraft.Visible = True
        End If
        ' Sets up the page-footer logo first. For the JCT80 form type, the second call below
        ' replaces this and hides that picture again, so the second call decides the final state.
        SetCustomLogo(False)


        Dim strForm As String = m_clsData.FormVersion
        ' Each supported form type shows exactly one of the two footers. A form type matching none
        ' of these branches keeps whatever visibility the layout file gives both footers.
        If (formType = FormType.ClerkDirectionJCT80) Then
            GroupFooterJCT80.Visible = True
            PageFooter.Visible = False
            txtNote2.Text = "This direction shall be of no effect unless confirmed in writing by the " & _
            "Architect/the Contract Administrator within 2 working days, and does not authorise any " & _
            "extra payment."
            SetCustomLogo(True)
        ElseIf (formType = FormType.ClerkDirectionJCT) Then
            GroupFooterJCT80.Visible = False
            PageFooter.Visible = True
        ElseIf ((formType = FormType.ClerkDirectionSBC05) Or (formType = FormType.ClerkDirectionSBCSCOT05)) Then
            GroupFooterJCT80.Visible = False
            PageFooter.Visible = True
            If (strForm = "2011") Then
                If (formType = FormType.ClerkDirectionSBCSCOT05) Then
                    txtFooterNote.Text = "          for SBC/SCOT   "
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                Else
                    txtFooterNote.Text = "          for SBC   "
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                End If
            ElseIf (formType = FormType.ClerkDirectionSBC05) Then
                txtFooterNote.Text = "F510A    for SBC 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
            Else
                'Scottish version
                txtFooterNote.Text = "F810A    for SBC/SCOT 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
            End If
        End If

        'setting distribution list
        SetDistributionList()

    End Sub
#End Region 'Construction

#Region "Reprot Methods"
    Public Sub InitializeReport()
        ' Loads the layout from the resource stream named here. Renaming the resource or moving
        ' the namespace breaks this without a compile error.
        Me.LoadLayout(Me.GetType(), "CAFgenEditor.ActiveReportDirection.rpx")
        PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        GroupFooterJCT80 = CType(Me.Sections("GroupFooterJCT80"), DataDynamics.ActiveReports.GroupFooter)
        PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Indexes 0 to 35 must match the page header's control order in the layout. If a control
        ' is inserted or reordered in the designer, these casts either throw InvalidCastException
        ' or silently bind the wrong box.
        txtFormHeading = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        txtIssuedBy = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        txtAddress = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        txtEmployer = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        txtEmployerAdd = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        txtContractor = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        txtContractorAdd = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        txtWorks = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        txtWorksAdd = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        txtContractDate = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        txtJobRef = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        txtInstructionNo = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        txtDateIssue = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        txtNote = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        txtNote2 = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        txtFldIssuedBy = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        txtFldIssuedByAdd = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        txtFldEmployerName = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        txtFldEmployerAdd = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        txtFldContractorName = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        txtFldContractorAdd = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        txtFldWorksName = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        txtFldWorksAdd = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        txtFldContractDate = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        txtFldJobRef = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        txtFldInstructionNo = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        txtFldIssueDate = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Line1 = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.Line)
        txtNote3 = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        txtNote4 = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Line10 = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.Line)
        txtSheet = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        txtOf = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        txtPageX = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        txtPageY = CType(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.TextBox)
        txtDraft = CType(Me.PageHeader.Controls(35), DataDynamics.ActiveReports.TextBox)

        txtFldItemNumber = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        txtFldItemDescription = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        ' Captured right after loading, before any Detail_Format call can move the box, so it
        ' always holds the layout's own position.
        m_sngItemDescriptionLeft = txtFldItemDescription.Location.X

        ' The group footer controls are bound even when the form type hides that footer, so
        ' SetCustomLogo can always set Picture1.
        TextBox2 = CType(Me.GroupFooterJCT80.Controls(0), DataDynamics.ActiveReports.TextBox)
        Line7 = CType(Me.GroupFooterJCT80.Controls(1), DataDynamics.ActiveReports.Line)
        TextBox3 = CType(Me.GroupFooterJCT80.Controls(2), DataDynamics.ActiveReports.TextBox)
        Line8 = CType(Me.GroupFooterJCT80.Controls(3), DataDynamics.ActiveReports.Line)
        Line9 = CType(Me.GroupFooterJCT80.Controls(4), DataDynamics.ActiveReports.Line)
        TextBox5 = CType(Me.GroupFooterJCT80.Controls(5), DataDynamics.ActiveReports.TextBox)
        Picture1 = CType(Me.GroupFooterJCT80.Controls(6), DataDynamics.ActiveReports.Picture)
        TextBox6 = CType(Me.GroupFooterJCT80.Controls(7), DataDynamics.ActiveReports.TextBox)
        TextBox7 = CType(Me.GroupFooterJCT80.Controls(8), DataDynamics.ActiveReports.TextBox)

        txtSigned = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Line4 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Line)
        txtClerks = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Line5 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Line)
        Line6 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Line)
        txtDistri = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.TextBox)
        chkContractor = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.CheckBox)
        chkFile = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.CheckBox)
        chkClerk = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        chkOthers = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        LineBottom = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.Line)
        txtFooterNote = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.TextBox)
        picBRIROVIO = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.Picture)
        txtBRIROVIO = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.TextBox)
        TextBox1 = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.TextBox)

    End Sub

    ''' <summary>
    ''' Fires once per detail row. Setting EOF to False gives the report one more row, and True ends
    ''' the data. For example, with three items, fetches one to three raise the index to 1, 2 and 3
    ''' and read elements 0, 1 and 2; the fourth fetch finds 3 &gt;= 3 and sets EOF.
    ''' </summary>
    Private Sub ActiveReportDirection_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim strItemNo As String = ""
        Dim strDescription As String = ""

        'Fill in the Form Details just once
        If m_intItemIndex = 0 Then
            ' Header values are read into fields only on the first fetch and reused afterwards.
            ' When the item list is empty, the index never leaves 0, so this block runs on every
            ' fetch until EOF stops the report.
            m_sttDirection = m_clsData.GetClerkOfWorksDetails()
            If Not m_sttDirection Is Nothing Then
                m_intItemCount = m_sttDirection.Length
            End If

            m_strIssuedByName = m_clsData.IssuedByName(False)
            m_strIssuedByAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy)
            m_strEmployerName = m_clsData.EmployerName
            m_strEmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer)
            m_strContractorName = m_clsData.ContractorName
            m_strContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor)
            m_strWorksName = m_clsData.WorksName
            m_strWorksAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Works)
            m_strContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            m_strJobReference = m_clsData.ContractReference
            m_strInstructionNo = m_clsData.InstructionNo
            m_strIssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        End If

        eArgs.EOF = Not MoveToNextItem()

        If Not eArgs.EOF Then
            ' Subtracts 1 because MoveToNextItem has already advanced the one-based counter to
            ' point past the element being read.
            strItemNo = m_sttDirection(m_intItemIndex - 1).Number
            strDescription = m_sttDirection(m_intItemIndex - 1).Description
        End If


        ' The header boxes are refilled on every fetch, including the final EOF fetch, from the
        ' cached fields. On the EOF fetch, the item boxes receive empty strings.
        txtFldIssuedBy.Text = m_strIssuedByName
        txtFldIssuedByAdd.Text = m_strIssuedByAdd
        txtFldEmployerName.Text = m_strEmployerName
        txtFldEmployerAdd.Text = m_strEmployerAdd
        txtFldContractorName.Text = m_strContractorName
        txtFldContractorAdd.Text = m_strContractorAdd
        txtFldWorksName.Text = m_strWorksName
        txtFldWorksAdd.Text = m_strWorksAdd
        txtFldContractDate.Text = m_strContractDate
        txtFldJobRef.Text = m_strJobReference
        txtFldInstructionNo.Text = m_strInstructionNo
        txtFldIssueDate.Text = m_strIssueDate

        txtFldItemNumber.Text = strItemNo
        txtFldItemDescription.Text = strDescription

    End Sub

    ''' <summary>
    ''' Returns True and advances the counter while items remain. Returns False without changing
    ''' anything once the counter reaches the count, which includes the case where the count is 0.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean
        If m_intItemIndex >= m_intItemCount Then
            Return False
        End If
        m_intItemIndex += 1
        Return True
    End Function
#End Region 'Methods

#Region "Events"
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        'only if item is empty
        If txtFldItemNumber.Text = "" Then
            ' A blank item number moves the description's left edge to 1.188 while keeping its
            ' vertical position. Rows with a number get the layout's left edge back.
            txtFldItemDescription.Location = New PointF(1.188F, txtFldItemDescription.Location.Y)
        Else
            ' Restoring the left edge is needed because the same control instance is reused for
            ' every row. Without this, every row after one unnumbered row would keep the shifted
            ' position.
            txtFldItemDescription.Location = New PointF(m_sngItemDescriptionLeft, txtFldItemDescription.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' Runs after all pages are rendered and draws straight onto each page. Page coordinates
    ''' include the margins, which section coordinates do not. For example, if Line8.X1 is 1 and the
    ''' left margin is 0.5, the rule is drawn at x = 1.5, from just below the header height to just
    ''' above the footer height.
    ''' </summary>
    Private Sub ActiveReportDirection_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        Dim nLeft As Single
        Dim nTop As Single
        Dim nBottom As Single
        Dim i As Integer

        With Me.Document.Pages
            For i = 0 To .Count - 1
                ' Set before DrawLine so the rule is drawn in black.
                .Item(i).ForeColor = Color.Black
                nLeft = Line8.X1 + .Item(i).Margins.Left
                nTop = PageHeader.Height + .Item(i).Margins.Top
                ' Uses the page footer's height even when the constructor has hidden that section,
                ' so the rule's bottom end does not depend on which footer is showing.
                nBottom = (.Item(i).Height - (PageFooter.Height + .Item(i).Margins.Bottom))
                .Item(i).DrawLine(nLeft, nTop, nLeft, nBottom)
            Next
        End With

    End Sub

    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.Format
        ' From the second page onward, the employer, works, contractor and contract date labels
        ' and values are hidden. Page numbers only increase during a run, so they are never shown
        ' again.
        If Me.PageNumber > 1 Then
            txtEmployer.Visible = False
            txtFldEmployerName.Visible = False

            txtEmployerAdd.Visible = False
            txtFldEmployerAdd.Visible = False

            txtWorks.Visible = False
            txtFldWorksName.Visible = False

            txtWorksAdd.Visible = False
            txtFldWorksAdd.Visible = False

            txtContractor.Visible = False
            txtFldContractorName.Visible = False

            txtContractorAdd.Visible = False
            txtFldContractorAdd.Visible = False

            txtContractDate.Visible = False
            txtFldContractDate.Visible = False

        End If


    End Sub

    ''' <summary>
    ''' Ticks one checkbox per role for each distribution entry marked IsSend and writes "name |
    ''' copies | " as its text. Entries that map to the same box add up their copies. For example,
    ''' two contractor entries with HowMany 2 and 1 give "… | 2 | " and then "… | 3 | ".
    ''' </summary>
    Private Sub SetDistributionList()
        Dim i As Integer
        Dim objCheckBox As DataDynamics.ActiveReports.CheckBox = Nothing
        Dim Distribution() As modPublicMethods.sttDistribution = m_clsData.GetDistributionList()
        If Not Distribution Is Nothing Then
            For i = 0 To Distribution.GetUpperBound(0)
                ' Reset on each pass so that an entry that is not sent leaves no box from an
                ' earlier entry to update.
                objCheckBox = Nothing
                'Only those persons whose certs
                'Are documented should be selected
                If Distribution(i).IsSend Then
                    ' Every role that is not the issuer, contractor or clerk of works shares
                    ' chkOthers, so all such recipients are totalled together.
                    Select Case Distribution(i).Role
                        Case STR_ROLENAME_ISSUER
                            objCheckBox = chkFile
                        Case STR_ROLENAME_CONTRACTOR
                            objCheckBox = chkContractor
                        Case STR_ROLENAME_CLERKOFWORKS
                            objCheckBox = chkClerk
                        Case Else
                            objCheckBox = chkOthers
                    End Select
                End If

                Dim intNumber As Integer
                If objCheckBox Is Nothing = False Then
                    'Get number of ICCs
                    If objCheckBox.Checked = True Then
                        ' Reads the running count back from the box's own text. Split on "|" of "X
                        ' | 2 | " gives "X ", " 2 " and " ", and Trim leaves "2". This needs any
                        ' box that is already checked to contain at least one "|". Otherwise index
                        ' 1 does not exist, and a non-numeric part makes CInt throw.
                        intNumber = CInt(Trim(Split(objCheckBox.Text, "|")(1))) + Distribution(i).HowMany
                    Else
                        ' The first entry for a box that is unchecked starts the count at that
                        ' entry's HowMany.
                        intNumber = Distribution(i).HowMany
                    End If

                    'Set number of ICCs or if gone through once,
                    'set the number of Icc + 1
                    objCheckBox.Checked = True

                    'Get the full name
                    Dim strName As String = Distribution(i).Role
                    ' Only the issuer and clerk-of-works roles get display names. The contractor
                    ' keeps its raw role name, and other roles are replaced just below.
                    Select Case strName

                        Case STR_ROLENAME_ISSUER
                            strName = "Architect/CA"
                        Case STR_ROLENAME_CLERKOFWORKS
                            strName = "Site records file"
                        Case Else

                    End Select

                    ' Applied after the Select so that the shared box always shows
                    ' STR_REPORT_OTHER, whatever role name reached it.
                    If objCheckBox Is chkOthers Then
                        strName = STR_REPORT_OTHER
                    End If

                    objCheckBox.Text = strName & " | " & intNumber & " | "
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Forces these rows to fixed heights each time the header prints. Each row sits 0.25 below the
    ''' previous one, and the sheet and page-number boxes share the last row. This overrides the
    ''' positions in the layout file, so moving these boxes in the designer has no effect.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtJobRef.Top = 1.5
        txtInstructionNo.Top = 1.75
        txtDateIssue.Top = 2
        txtSheet.Top = 2.25
        txtFldJobRef.Top = 1.5
        txtFldInstructionNo.Top = 1.75
        txtFldIssueDate.Top = 2
        txtPageX.Top = 2.25
        txtOf.Top = 2.25
        txtPageY.Top = 2.25
    End Sub

    ''' <summary>
    ''' A custom logo is stretched into the active picture. The footer crest's visibility is
    ''' left as it was, and the group footer picture is shown. Without a custom logo, the crest
    ''' shows unless it is flagged as hidden.
    ''' The picture in the other footer is always hidden.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)
        ' objImage starts as Nothing and is assigned to a picture only when GetIsCustomLogo
        ' reports a custom logo. The crest-hidden flag is consulted only when there is no custom
        ' logo.
        Dim objImage As Image = Nothing
        Dim strLogoPath As String
        If blnIs80Contract = False Then
            strLogoPath = ""
            If m_clsData.GetIsCustomLogo(objImage, strLogoPath) Then
                picBRIROVIO.Image = objImage
                picBRIROVIO.SizeMode = SizeModes.Stretch
            Else
                'Check if BRIROVIO Crest hidden
                If m_clsData.GetIsBRIROVIOCrestHidden = False Then
                    picBRIROVIO.Visible = True
                Else
                    picBRIROVIO.Visible = False
                End If
            End If
            Picture1.Visible = False
        Else
            ' In this JCT80 branch, Picture1's visibility is always set explicitly, because the
            ' earlier call with False had hidden it.
            strLogoPath = ""
            If m_clsData.GetIsCustomLogo(objImage, strLogoPath) Then
                Picture1.Image = objImage
                Picture1.SizeMode = SizeModes.Stretch
                Picture1.Visible = True
            Else
                If m_clsData.GetIsBRIROVIOCrestHidden = False Then
                    Picture1.Visible = True
                Else
                    Picture1.Visible = False
                End If
            End If

            picBRIROVIO.Visible = False
        End If
    End Sub

#End Region 'Events


End Class
