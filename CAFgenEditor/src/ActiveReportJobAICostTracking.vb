' Builds a printed cost-tracking report of the items on a contract's instruction forms, issued
' forms first and then drafts, with estimated, claimed and agreed amounts for each item. The
' constructor loads the layout and runs SetInstructionItems. That method fills m_objItems with one
' row per item and m_sttTotalCost with instruction, category and agreement total rows, using
' SetItemCostDetails, GetCost, GetCategories and SetTotals. When the report runs, DataInitialize
' adds the grouping field and fills the header, and FetchData steps through m_objItems. The format
' handlers then show item HTML, instruction totals and grand totals, and pass m_sttTotalCost to a
' subreport. An amount that cannot be worked out is the text "tba", and any total that includes it
' becomes "tba".
Option Compare Text
Option Strict Off
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia

''' <summary>
''' Option Compare Text above makes every string comparison in this class case-insensitive, so "TBA"
''' matches "tba" and category names that differ only in case merge. Option Strict Off lets the text
''' amount fields be added to with Decimal values and stored back as text.
''' </summary>
Public Class ActiveReportJobAICostTracking
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region "ActiveReports Designer generated code"
    ''' <summary>
    ''' Section fields start as Nothing and are bound by name in InitializeReport; WithEvents lets
    ''' the Format and BeforePrint handlers below attach to them.
    ''' </summary>
    Private WithEvents ReportHeader As DataDynamics.ActiveReports.ReportHeader = Nothing
    
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
    
    Private WithEvents GroupHeader2 As DataDynamics.ActiveReports.GroupHeader = Nothing
    
    Private WithEvents GroupHeader3 As DataDynamics.ActiveReports.GroupHeader = Nothing
    
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    
    Private WithEvents GroupFooter3 As DataDynamics.ActiveReports.GroupFooter = Nothing
    
    Private WithEvents GroupFooter2 As DataDynamics.ActiveReports.GroupFooter = Nothing
    
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter = Nothing
    
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    
    Private WithEvents ReportFooter As DataDynamics.ActiveReports.ReportFooter = Nothing
    
    ''' <summary>
    ''' The control fields from here on are bound by position in InitializeReport, not by name, so
    ''' each must match the control order in the layout file.
    ''' </summary>
    Private Shape1 As DataDynamics.ActiveReports.Shape
    
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    
    Private txtStartSite As DataDynamics.ActiveReports.TextBox
    
    Private txtCompletionDateOriginal As DataDynamics.ActiveReports.TextBox
    
    Private txtCompletionDateRevised As DataDynamics.ActiveReports.TextBox
    
    Private txtContractSum As DataDynamics.ActiveReports.TextBox
    
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    
    Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
    
    Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
    
    Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
    
    Private txtFldContractorAdd As DataDynamics.ActiveReports.TextBox
    
    Private txtFldStartDate As DataDynamics.ActiveReports.TextBox
    
    Private txtFldCompletionDateOrg As DataDynamics.ActiveReports.TextBox
    
    Private txtFldCompletionDateRev As DataDynamics.ActiveReports.TextBox
    
    Private txtFldContractSum As DataDynamics.ActiveReports.TextBox
    
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    
    Private txtFldIssuer As DataDynamics.ActiveReports.TextBox
    
    Private txtFldDate As DataDynamics.ActiveReports.TextBox
    
    Private txtPage As DataDynamics.ActiveReports.TextBox
    
    Private txtFldPage As DataDynamics.ActiveReports.TextBox
    
    Private txtOf As DataDynamics.ActiveReports.TextBox
    
    Private txtFldPageTotal As DataDynamics.ActiveReports.TextBox
    
    Private txtPrevCommitment As DataDynamics.ActiveReports.TextBox
    
    Private txtFldPrevCommitment As DataDynamics.ActiveReports.TextBox
    
    Private txtInstruction As DataDynamics.ActiveReports.TextBox
    
    Private txtItem As DataDynamics.ActiveReports.TextBox
    
    Private txtCost As DataDynamics.ActiveReports.TextBox
    
    Private Line16 As DataDynamics.ActiveReports.Line
    
    Private txtAINumber As DataDynamics.ActiveReports.TextBox
    
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    
    Private txtItemNumber As DataDynamics.ActiveReports.TextBox
    
    Private txtItemTitleDesc As DataDynamics.ActiveReports.TextBox
    
    Private txtEstimated As DataDynamics.ActiveReports.TextBox
    
    Private txtClaimed As DataDynamics.ActiveReports.TextBox
    
    Private txtAgreed As DataDynamics.ActiveReports.TextBox
    
    Private Line As DataDynamics.ActiveReports.Line
    
    Private Shape As DataDynamics.ActiveReports.Shape
    
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    
    Private txtFldIssueNo As DataDynamics.ActiveReports.TextBox
    
    Private txtFldFormTitle As DataDynamics.ActiveReports.TextBox
    
    Private txtFldAgreed As DataDynamics.ActiveReports.TextBox
    
    Private txtFldClaimed As DataDynamics.ActiveReports.TextBox
    
    Private txtFldEstimated As DataDynamics.ActiveReports.TextBox
    
    Private txtFldItemNumber As DataDynamics.ActiveReports.TextBox
    
    Private rtfItemDetails As DataDynamics.ActiveReports.RichTextBox
    
    Private txtFldType As DataDynamics.ActiveReports.TextBox
    
    Private txtFldTotalAgreed As DataDynamics.ActiveReports.TextBox
    
    Private txtFldTotalClaimed As DataDynamics.ActiveReports.TextBox
    
    Private txtFldTotalEst As DataDynamics.ActiveReports.TextBox
    
    Private txtTotal As DataDynamics.ActiveReports.TextBox
    
    Private txtTotalAll As DataDynamics.ActiveReports.TextBox
    
    Private txtFldTotalEstAll As DataDynamics.ActiveReports.TextBox
    
    Private txtFldTotalClaimedAll As DataDynamics.ActiveReports.TextBox
    
    Private txtFldTotalAgreedAll As DataDynamics.ActiveReports.TextBox
    
    Private SubReport As DataDynamics.ActiveReports.SubReport
    
    Private Label2 As DataDynamics.ActiveReports.Label
    
    Private txtFldPageTotal2 As DataDynamics.ActiveReports.TextBox
    
    Private txtFooter As DataDynamics.ActiveReports.TextBox
    
    Private Label As DataDynamics.ActiveReports.Label
    
    ''' <summary>
    ''' Loads the layout embedded as a resource, then binds each section by its name and each
    ''' control by its index within its section. A CType throws an invalid cast if the control at
    ''' that index is of another kind. It binds the wrong control without error if two controls of
    ''' the same kind swap places. Reordering controls in the designer therefore means updating
    ''' these indexes.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType,"CAFgenEditor.ActiveReportJobAICostTracking.rpx")

        Me.ReportHeader = CType(Me.Sections("ReportHeader"),DataDynamics.ActiveReports.ReportHeader)
        Me.PageHeader = CType(Me.Sections("PageHeader"),DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"),DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeader2 = CType(Me.Sections("GroupHeader2"),DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeader3 = CType(Me.Sections("GroupHeader3"),DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"),DataDynamics.ActiveReports.Detail)
        Me.GroupFooter3 = CType(Me.Sections("GroupFooter3"),DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooter2 = CType(Me.Sections("GroupFooter2"),DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"),DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"),DataDynamics.ActiveReports.PageFooter)
        Me.ReportFooter = CType(Me.Sections("ReportFooter"),DataDynamics.ActiveReports.ReportFooter)
        Me.Shape1 = CType(Me.PageHeader.Controls(0),DataDynamics.ActiveReports.Shape)
        Me.txtJobRef = CType(Me.PageHeader.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtStartSite = CType(Me.PageHeader.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.txtCompletionDateOriginal = CType(Me.PageHeader.Controls(4),DataDynamics.ActiveReports.TextBox)
        Me.txtCompletionDateRevised = CType(Me.PageHeader.Controls(5),DataDynamics.ActiveReports.TextBox)
        Me.txtContractSum = CType(Me.PageHeader.Controls(6),DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(7),DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(8),DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(9),DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(10),DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(11),DataDynamics.ActiveReports.TextBox)
        Me.txtFldStartDate = CType(Me.PageHeader.Controls(12),DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDateOrg = CType(Me.PageHeader.Controls(13),DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDateRev = CType(Me.PageHeader.Controls(14),DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSum = CType(Me.PageHeader.Controls(15),DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(16),DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuer = CType(Me.PageHeader.Controls(17),DataDynamics.ActiveReports.TextBox)
        Me.txtFldDate = CType(Me.PageHeader.Controls(18),DataDynamics.ActiveReports.TextBox)
        Me.txtPage = CType(Me.PageHeader.Controls(19),DataDynamics.ActiveReports.TextBox)
        Me.txtFldPage = CType(Me.PageHeader.Controls(20),DataDynamics.ActiveReports.TextBox)
        Me.txtOf = CType(Me.PageHeader.Controls(21),DataDynamics.ActiveReports.TextBox)
        Me.txtFldPageTotal = CType(Me.PageHeader.Controls(22),DataDynamics.ActiveReports.TextBox)
        Me.txtPrevCommitment = CType(Me.PageHeader.Controls(23),DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevCommitment = CType(Me.PageHeader.Controls(24),DataDynamics.ActiveReports.TextBox)
        ' The GroupHeader1 and GroupHeader2 controls are bound here but never written to by this
        ' class; the per-instruction values go into GroupHeader3 and the Detail section.
        Me.txtInstruction = CType(Me.GroupHeader1.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.txtItem = CType(Me.GroupHeader1.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtCost = CType(Me.GroupHeader1.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.Line16 = CType(Me.GroupHeader1.Controls(3),DataDynamics.ActiveReports.Line)
        Me.txtAINumber = CType(Me.GroupHeader2.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.txtIssueDate = CType(Me.GroupHeader2.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtItemNumber = CType(Me.GroupHeader2.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtItemTitleDesc = CType(Me.GroupHeader2.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.txtEstimated = CType(Me.GroupHeader2.Controls(4),DataDynamics.ActiveReports.TextBox)
        Me.txtClaimed = CType(Me.GroupHeader2.Controls(5),DataDynamics.ActiveReports.TextBox)
        Me.txtAgreed = CType(Me.GroupHeader2.Controls(6),DataDynamics.ActiveReports.TextBox)
        Me.Line = CType(Me.GroupHeader2.Controls(7),DataDynamics.ActiveReports.Line)
        Me.Shape = CType(Me.GroupHeader3.Controls(0),DataDynamics.ActiveReports.Shape)
        Me.txtFldIssueDate = CType(Me.GroupHeader3.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueNo = CType(Me.GroupHeader3.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtFldFormTitle = CType(Me.GroupHeader3.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.txtFldAgreed = CType(Me.Detail.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.txtFldClaimed = CType(Me.Detail.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtFldEstimated = CType(Me.Detail.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtFldItemNumber = CType(Me.Detail.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.rtfItemDetails = CType(Me.Detail.Controls(4),DataDynamics.ActiveReports.RichTextBox)
        Me.txtFldType = CType(Me.Detail.Controls(5),DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAgreed = CType(Me.GroupFooter3.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalClaimed = CType(Me.GroupFooter3.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalEst = CType(Me.GroupFooter3.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtTotal = CType(Me.GroupFooter3.Controls(3),DataDynamics.ActiveReports.TextBox)
        Me.txtTotalAll = CType(Me.GroupFooter2.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalEstAll = CType(Me.GroupFooter2.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalClaimedAll = CType(Me.GroupFooter2.Controls(2),DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAgreedAll = CType(Me.GroupFooter2.Controls(3),DataDynamics.ActiveReports.TextBox)
        ' The subreport control gets its report only in GroupFooter1_Format.
        Me.SubReport = CType(Me.GroupFooter1.Controls(0),DataDynamics.ActiveReports.SubReport)
        Me.Label2 = CType(Me.PageFooter.Controls(0),DataDynamics.ActiveReports.Label)
        Me.txtFldPageTotal2 = CType(Me.PageFooter.Controls(1),DataDynamics.ActiveReports.TextBox)
        Me.txtFooter = CType(Me.ReportFooter.Controls(0),DataDynamics.ActiveReports.TextBox)
        Me.Label = CType(Me.ReportFooter.Controls(1),DataDynamics.ActiveReports.Label)
    End Sub
#End Region

#Region "Private Definitions"
    ''' <summary>
    ''' One printable row per instruction item. All fields are text, and the three cost fields hold
    ''' either a decimal number as text or "tba" from GetCost. That is why every use checks
    ''' IsNumeric before calling CDec.
    ''' </summary>
    Private Structure CostTrackItem
        'Instruction Information from the Contract 
        Dim FormNo As String
        Dim FormTitle As String
        ''' <summary>
        ''' Short date text for issued forms, or the word "Draft" for draft forms.
        ''' </summary>
        Dim IssueDate As String

        'Item Information from the contract
        Dim Number As String
        Dim Type As String
        Dim Title As String
        Dim Description As String

        'Costing Information from the contract
        Dim Estimated As String
        Dim Claimed As String
        Dim Agreed As String
    End Structure
#End Region

#Region "Class Scope Variables"
    Private m_objActiveProject As ProjectType
    Private m_objContract As ContractType
    ''' <summary>
    ''' Cursor into m_objItems for FetchData. The value -1 means before the first row, so the first
    ''' MoveToNextInstructionItem call lands on 0.
    ''' </summary>
    Private m_intItemIndex As Integer = -1
    ''' <summary>
    ''' Item rows in the order FetchData emits them: every item of every issued form that has items,
    ''' then the same for draft forms. Stays Nothing when there are none.
    ''' </summary>
    Private m_objItems() As CostTrackItem
    ''' <summary>
    ''' Total rows for the instruction footers and the subreport, in this order: issued instruction
    ''' rows, then category rows and two agreement rows, then draft instruction rows.
    ''' </summary>
    Private m_sttTotalCost() As sttTotalCost
    ''' <summary>
    ''' Cursor into m_sttTotalCost, used only by GroupFooter3_Format. It keeps its value between
    ''' footers, so each footer takes the next instruction row.
    ''' </summary>
    Private m_intCount As Integer
    ''' <summary>
    ''' Grand totals over all instruction rows, set by SetTotals. Each holds a number as text, or
    ''' "tba" once any instruction total is not numeric.
    ''' </summary>
    Private m_strTotalEstimated As String
    Private m_strTotalClaimed As String
    Private m_strTotalAgreed As String

    'Variables used for the report header
    Private m_strIssuer As String
    Private m_strJobReference As String
    Private m_strWorksName As String
    Private m_strWorksAdd As String
    Private m_strContractorName As String
    Private m_strContractorAdd As String
    Private m_strPosessionDate As String
    Private m_strOriginalCompletionDate As String
    Private m_strRevisedCompletionDate As String
    Private m_decContractSum As Decimal
    Private m_strTodayDate As String

    'Class level variables
    Private m_clsData As clsCAFgenData
    Private m_decPrevCommitment As Decimal
    Private m_objHashTable As Hashtable = New Hashtable

    'Totals
    Private m_decEstimatedTotal As Decimal
    Private m_decEstimatedTotalNA As Decimal
    Private m_decClaimedTotal As Decimal
    Private m_decClaimedTotalNA As Decimal
    Private m_decAgreedTotal As Decimal
    Private m_decAgreedTotalNA As Decimal

    'Variables used to pass back to the detail report
    Private m_strItemTitle As String
    Private m_strItemDescription As String
#End Region

    ''' <summary>
    ''' All report rows are built here, before the report runs. InitializeReport must come first so
    ''' the controls exist, and the contract must be set before SetInstructionItems reads its forms.
    ''' Header values are filled later, from DataInitialize.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal project As ProjectType)
        MyBase.New()

        'Setup the report default properties
        Me.InitializeReport()

        'Setup local values
        m_objActiveProject = project
        ' The contract is read once, and every later value comes from it.
        m_objContract = project.GetContract()
        ' The data helper wraps the same contract and supplies the header values, date and
        ' currency formatting, and the HTML used in Detail_Format.
        m_clsData = New clsCAFgenData(m_objContract, Nothing, False)

        'Setup the items in the table
        Me.SetInstructionItems()
    End Sub


#Region "Set the Report Header Values"
    ''' <summary>
    ''' Called from DataInitialize. Each header value is fetched from the data helper, kept in a
    ''' member field and copied into its text box; the issuer name is shown upper-case.
    ''' </summary>
    Private Sub SetReportHeader()

        'Set the date of this report
        m_strTodayDate = m_clsData.GetTodayDateTime(clsCAFgenData.DateType.DateAndTime)
        ' Today's date and time are taken each time the report initialises its data, not when the
        ' report object is created.
        txtFldDate.Text = m_strTodayDate

        'Who is the instruction being prepared by
        m_strIssuer = m_clsData.GetArchitectOnlyName(False)
        txtFldIssuer.Text = UCase(m_strIssuer)

        'Get the reference Number for the job
        m_strJobReference = m_clsData.ContractReference
        txtFldJobRef.Text = m_strJobReference

        'Get the name of the Works
        m_strWorksName = m_clsData.WorksName
        txtFldWorksName.Text = m_strWorksName

        'Get the Works address
        m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
        txtFldWorksAdd.Text = m_strWorksAdd

        'Contractors Name
        m_strContractorName = m_clsData.ContractorName
        txtFldContractorName.Text = m_strContractorName

        'Contractors Address
        m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldContractorAdd.Text = m_strContractorAdd

        'Date of Possession
        m_strPosessionDate = m_clsData.GetPossessionDate(clsCAFgenData.DateType.LongDate)
        txtFldStartDate.Text = m_strPosessionDate

        'Original Completion date
        m_strOriginalCompletionDate = m_clsData.GetCompletionDateOriginalOfJob(clsCAFgenData.DateType.LongDate)
        txtFldCompletionDateOrg.Text = m_strOriginalCompletionDate

        'Revised Completion date
        m_strRevisedCompletionDate = m_clsData.GetCompletionDateRevisedOfJob(clsCAFgenData.DateType.LongDate)
        txtFldCompletionDateRev.Text = m_strRevisedCompletionDate

        'Get the revised Contract Sum
        m_decContractSum = m_clsData.ContractSum
        ' The text from GetCurrency is put in front of the number pattern, so a sum of 12500
        ' prints as that text, a space and "12,500.00".
        txtFldContractSum.Text = Format(m_decContractSum, m_clsData.GetCurrency + " #,##0.00")

        'If this is a JI&P contract then We need to set the previous commitments value
        If m_clsData.IsJobInProgress Then
            ' Previous commitments are shown only for jobs in progress. For other jobs both the
            ' caption and the value are hidden rather than left empty.
            m_decPrevCommitment = m_clsData.GetPreviousCommitmentsForJIP()
            txtFldPrevCommitment.Text = Format(m_decPrevCommitment, m_clsData.GetCurrency + " #,##0.00")
        Else
            txtPrevCommitment.Visible = False
            txtFldPrevCommitment.Visible = False
        End If
    End Sub
#End Region

#Region "DataInitalize Event"
    ''' <summary>
    ''' ActiveReports raises DataInitialize before the first FetchData, so the unbound field
    ''' InstructionNo exists by the time FetchData assigns it. GroupHeader3 starts a new group
    ''' whenever that field's value changes, which gives one group, and one GroupFooter3, per
    ''' instruction.
    ''' </summary>
    Private Sub ActiveReportJobAICostTracking_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
        'Create a fields object to store the group header value to display
        Fields.Add("InstructionNo")
        'Setup the grouping
        Me.GroupHeader3.DataField = "InstructionNo"

        'Setup the properties of the group footer
        Me.GroupFooter3.BackColor = ColourPalette.GlobalPallette.BlueBackground

        'Set the values of the Report Header fields
        SetReportHeader()
    End Sub
#End Region

#Region "FetchData Event"
    ''' <summary>
    ''' Called once per record. MoveToNextInstructionItem advances m_intItemIndex, and EOF is set
    ''' when it cannot advance, which ends the data. The group key joins form number and title, so
    ''' "3" and a title give "3 &lt;title&gt;"; the same values fill the GroupHeader3 boxes. Title
    ''' and description are only stored here, and Detail_Format builds their HTML.
    ''' </summary>
    Private Sub ActiveReportJobAICostTracking_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        'Pass through each of the items
        eArgs.EOF = Not MoveToNextInstructionItem()

        Try
            'Exit if all the items have been dealt with
            If eArgs.EOF Then Exit Sub

            'Dimension the record structure
            With m_objItems(m_intItemIndex)
                'Clear out the HTML box
                rtfItemDetails.Html = ""

                'Display the Header information
                Fields("InstructionNo").Value = .FormNo & " " & .FormTitle
                Me.txtFldIssueNo.Text = .FormNo
                Me.txtFldIssueDate.Text = .IssueDate
                Me.txtFldFormTitle.Text = .FormTitle

                'Show the Item Values
                txtFldItemNumber.Text = .Number
                txtFldType.Text = .Type

                'Stored so that the detail section can display them
                m_strItemTitle = .Title
                m_strItemDescription = .Description

                ' Numeric amounts get thousands separators and two decimals. "tba" is printed as
                ' it stands, because CDec would throw on it.
                If IsNumeric(.Estimated) Then
                    txtFldEstimated.Text = FormatValue(.Estimated)
                Else
                    txtFldEstimated.Text = .Estimated
                End If

                If IsNumeric(.Claimed) Then
                    txtFldClaimed.Text = FormatValue(.Claimed)
                Else
                    txtFldClaimed.Text = .Claimed
                End If

                If IsNumeric(.Agreed) Then
                    txtFldAgreed.Text = FormatValue(.Agreed)
                Else
                    txtFldAgreed.Text = .Agreed
                End If
            End With
        Catch Ex As Exception
            Throw Ex
        End Try
    End Sub

    ''' <summary>
    ''' Formats numeric text to two decimals with thousands separators, so "1234.5" gives "1,234.50"
    ''' and "-150" gives "-150.00". Callers check IsNumeric first. No currency text is added, unlike
    ''' the header's contract sum.
    ''' </summary>
    Private Function FormatValue(ByVal value As String) As String
        Return Format(CDec(value), "#,##0.00")
    End Function

    ''' <summary>
    ''' Returns True after moving to the next row. It returns False, the default result on Exit
    ''' Function, when there are no rows or the cursor is already on the last one. With 3 rows,
    ''' calls land on 0, 1 and 2, and the fourth call returns False with the cursor left at 2.
    ''' </summary>
    Private Function MoveToNextInstructionItem() As Boolean
        'Are there any items at all
        If m_objItems Is Nothing Then Exit Function

        'Move to the next item
        If m_intItemIndex >= m_objItems.Length - 1 Then Exit Function
        m_intItemIndex += 1
        MoveToNextInstructionItem = True
    End Function
#End Region

#Region "Initialise the Report Items"
    ''' <summary>
    ''' Fills m_objItems and m_sttTotalCost in one pass: issued forms, then category and agreement
    ''' totals, then draft forms, then SetTotals for the grand totals. The order matters because
    ''' GroupFooter3_Format pairs instruction rows with instruction groups by position.
    ''' </summary>
    Private Sub SetInstructionItems()
        'Add the items to the table for printing
        Dim intCount As Integer
        Dim intForm As Integer
        Dim intTotal As Integer
        ' intItems indexes m_objItems and intTotal indexes m_sttTotalCost. Both only grow, and
        ' both carry on from the issued loop into the draft loop.
        Dim intItems As Integer = 0
        Dim strEstimated As String = ""
        Dim strClaimed As String = ""
        Dim strAgreed As String = ""

        Try
            ' Without issued forms, intCount stays 0, so the category and agreement rows below are
            ' not built either.
            If Not m_objContract.HasIssuedForms() = True Then
                'The contract does not have any forms
            Else
                'Get the number of forms in the array to display
                intCount = m_objContract.GetIssuedForms.GetArchitectsInstructionCount

                ' One instruction row goes into m_sttTotalCost per issued form that has at least
                ' one item. Its Type is not set here, unlike the category and grand total
                ' rows below.
                For intForm = 0 To intCount - 1
                    'Get the form from the array to display.
                    Dim objArchitectsInstruction As ArchitectsInstructionType = m_objContract.GetIssuedForms.GetArchitectsInstructionAt(intForm)
                    ' Forms without items are skipped completely. No group and no instruction
                    ' total row exist for them, so the two arrays stay in step.
                    If objArchitectsInstruction.GetItemsCount = 0 Then Continue For

                    'ReDim the array to hold the instructions
                    ReDim Preserve m_sttTotalCost(0 To intTotal)

                    'Place the information in the totals array
                    m_sttTotalCost(intTotal).Issued = True
                    ' The form number and title stored here feed the "Total for <title> no.
                    ' <number> :" text that SetTotals writes.
                    m_sttTotalCost(intTotal).FormNo = objArchitectsInstruction.GetSeqNumber.ToString
                    m_sttTotalCost(intTotal).FormTitle = objArchitectsInstruction.GetForm.GetFormTitle.ToString

                    'Place the issued form items into the array to be displayed 
                    Dim intItemsInForm As Integer = objArchitectsInstruction.GetItemsCount
                    ' Each item adds one row to m_objItems and adds its amounts to this
                    ' instruction's total row.
                    For intItemsCount = 0 To intItemsInForm - 1

                        'ReDim the array to hold the contract items.
                        ReDim Preserve m_objItems(0 To intItems)

                        'First place the header data
                        m_objItems(intItems).FormNo = objArchitectsInstruction.GetSeqNumber.ToString
                        m_objItems(intItems).FormTitle = objArchitectsInstruction.GetForm.GetFormTitle.ToString
                        ' The issue date is parsed from its string form and shown as a short date
                        ' in the current culture.
                        m_objItems(intItems).IssueDate = FormatDateTime(CDate(objArchitectsInstruction.GetIssueDate.ToString), DateFormat.ShortDate)

                        'Place the instruction item into the row for display.
                        Dim objItem As ItemType = objArchitectsInstruction.GetItemsAt(intItemsCount)
                        m_objItems(intItems).Number = objItem.GetNumber.ToString

                        'Get the item Type
                        If objItem.HasInstructionItemType Then
                            ' A missing type, title or description becomes empty text.
                            ' GetCategories groups an empty type as "<not set>".
                            m_objItems(intItems).Type = objItem.GetInstructionItemType.ToString
                        Else
                            m_objItems(intItems).Type = ""
                        End If

                        If objItem.HasTitle Then
                            m_objItems(intItems).Title = objItem.GetTitle.ToString
                        Else
                            m_objItems(intItems).Title = ""
                        End If

                        If objItem.HasDesc Then
                            m_objItems(intItems).Description = objItem.GetDesc.ToString
                        Else
                            m_objItems(intItems).Description = ""
                        End If

                        'Release the objItem
                        objItem = Nothing

                        'Set the costing details for the item
                        SetItemCostDetails(intItems, objArchitectsInstruction.GetItemsAt(intItemsCount), strEstimated, strClaimed, strAgreed)

                        'Resets the value of the item being added and creates a grand total for the category
                        If (m_sttTotalCost(intTotal).Estimated <> "tba") AndAlso (IsNumeric(strEstimated)) Then
                            ' A new total row starts unset, so the first numeric item seeds it.
                            ' Once any item is "tba", the row stays "tba", because later items
                            ' fail the not-"tba" test and write "tba" again. For example, items of
                            ' 100, 50 and tba give 150, then tba.
                            m_sttTotalCost(intTotal).Estimated += CDec(strEstimated)
                        Else
                            m_sttTotalCost(intTotal).Estimated = "tba"
                        End If

                        ' Claimed and agreed follow the same rule as estimated, each on its own,
                        ' so a row can be numeric for one amount and "tba" for another.
                        If (m_sttTotalCost(intTotal).Claimed <> "tba") AndAlso (IsNumeric(strClaimed)) Then
                            m_sttTotalCost(intTotal).Claimed += CDec(strClaimed)
                        Else
                            m_sttTotalCost(intTotal).Claimed = "tba"
                        End If

                        If (m_sttTotalCost(intTotal).Agreed <> "tba") AndAlso (IsNumeric(strAgreed)) Then
                            m_sttTotalCost(intTotal).Agreed += CDec(strAgreed)
                        Else
                            m_sttTotalCost(intTotal).Agreed = "tba"
                        End If


                        'Increase the total item count
                        intItems += 1
                    Next

                    'Dispose of the object
                    objArchitectsInstruction = Nothing

                    'Increase the instruction total count
                    intTotal += 1
                Next
            End If

            'If there are any issued Items then total them up
            If intCount > 0 Then
                'Increase the Category total count
                Dim sttCategories() As sttCategory = GetCategories()
                ' Categories are worked out here, before the draft loop below. They and the two
                ' agreement rows therefore cover issued items only, and draft amounts added to the
                ' running sums later are not in these rows. GetCategories returns Nothing when
                ' there are no items.
                If Not sttCategories Is Nothing Then
                    For intCategory As Integer = 0 To sttCategories.Length - 1
                        'Redim the array to hold the Category Totals
                        ReDim Preserve m_sttTotalCost(0 To intTotal)

                        'Assign the values to the item for printing
                        With m_sttTotalCost(intTotal)
                            .Issued = True
                            .Type = WhatType.Category
                            ' An item without a type ends up here as "Total for category <not set>
                            ' :".
                            .SummaryText = "Total for category " & sttCategories(intCategory).CategoryName & " :"
                            .Estimated = sttCategories(intCategory).Estimated
                            .Claimed = sttCategories(intCategory).Claimed
                            .Agreed = sttCategories(intCategory).Agreed
                        End With

                        'Increase the arrays index
                        intTotal += 1
                    Next
                End If

                'Redim the array to hold the Grand Total before revision
                ReDim Preserve m_sttTotalCost(0 To intTotal)

                'Assign the values to the item for printing
                With m_sttTotalCost(intTotal)
                    ' The two agreement rows share the type WhatType.Agreement and differ only in
                    ' their summary text and amounts.
                    .Issued = True
                    .Type = WhatType.Agreement
                    .SummaryText = "Total where agreement has been reached :"
                    ' Snapshots of the running sums from SetItemCostDetails. This row holds items
                    ' with all three amounts numeric, and the next row holds the numeric parts of
                    ' the rest.
                    .Estimated = CStr(m_decEstimatedTotal)
                    .Claimed = CStr(m_decClaimedTotal)
                    .Agreed = CStr(m_decAgreedTotal)
                End With

                'Increase the arrays index
                intTotal += 1

                'Redim the array to hold the Grand Total before revision
                ReDim Preserve m_sttTotalCost(0 To intTotal)

                'Assign the values to the item for printing
                With m_sttTotalCost(intTotal)
                    .Issued = True
                    .Type = WhatType.Agreement
                    .SummaryText = "Total where agreement has not been reached :"
                    .Estimated = CStr(m_decEstimatedTotalNA)
                    .Claimed = CStr(m_decClaimedTotalNA)
                    .Agreed = CStr(m_decAgreedTotalNA)
                End With

                'Increase the arrays index
                intTotal += 1
            End If 'intcount>0

            'Are there any Draft forms
            If Not m_objContract.HasDraftForms() = True Then
                'The contract does not have any forms to display
            Else
                ' Draft forms go through the same steps as issued ones. They use the draft number,
                ' mark the total row as not issued, and show "Draft" in place of an issue date.
                intCount = m_objContract.GetDraftForms.GetArchitectsInstructionCount

                For intForm = 0 To intCount - 1
                    'Go through each of the draft forms to display
                    Dim objArchitectsInstruction As ArchitectsInstructionType = m_objContract.GetDraftForms.GetArchitectsInstructionAt(intForm)
                    ' As with issued forms, a draft without items gets neither a total row nor
                    ' item rows.
                    If objArchitectsInstruction.GetItemsCount = 0 Then Continue For

                    'ReDim the array to hold the instructions
                    ReDim Preserve m_sttTotalCost(0 To intTotal)

                    'Place the information in the totals array
                    m_sttTotalCost(intTotal).Issued = False
                    m_sttTotalCost(intTotal).FormNo = objArchitectsInstruction.GetDraftNumber.ToString
                    m_sttTotalCost(intTotal).FormTitle = objArchitectsInstruction.GetForm.GetFormTitle.ToString

                    Dim intItemCount As Integer = objArchitectsInstruction.GetItemsCount
                    For intItem = 0 To intItemCount - 1

                        'ReDim the array to hold the detail items.
                        ReDim Preserve m_objItems(0 To intItems)

                        'First place the header data
                        m_objItems(intItems).FormNo = objArchitectsInstruction.GetDraftNumber.ToString
                        m_objItems(intItems).FormTitle = objArchitectsInstruction.GetForm.GetFormTitle.ToString
                        m_objItems(intItems).IssueDate = "Draft"

                        'Place the instruction item into the row for display.
                        With objArchitectsInstruction.GetItemsAt(intItem)
                            ' Unlike the issued loop, a missing type, title or description is left
                            ' unset (Nothing) rather than set to empty text.
                            m_objItems(intItems).Number = .GetNumber.ToString

                            'Get the item Type
                            If .HasInstructionItemType Then
                                m_objItems(intItems).Type = .GetInstructionItemType.ToString
                            End If

                            If .HasTitle Then
                                m_objItems(intItems).Title = .GetTitle.ToString
                            End If

                            If .HasDesc Then
                                m_objItems(intItems).Description = .GetDesc.ToString
                            End If
                        End With

                        'Set the costing details for the item
                        SetItemCostDetails(intItems, objArchitectsInstruction.GetItemsAt(intItem), strEstimated, strClaimed, strAgreed)

                        'Resets the value of the item being added and creates a grand total for the category
                        If (m_sttTotalCost(intTotal).Estimated <> "tba") AndAlso (IsNumeric(strEstimated)) Then
                            m_sttTotalCost(intTotal).Estimated += CDec(strEstimated)
                        Else
                            m_sttTotalCost(intTotal).Estimated = "tba"
                        End If

                        If (m_sttTotalCost(intTotal).Claimed <> "tba") AndAlso (IsNumeric(strClaimed)) Then
                            m_sttTotalCost(intTotal).Claimed += CDec(strClaimed)
                        Else
                            m_sttTotalCost(intTotal).Claimed = "tba"
                        End If

                        If (m_sttTotalCost(intTotal).Agreed <> "tba") AndAlso (IsNumeric(strAgreed)) Then
                            m_sttTotalCost(intTotal).Agreed += CDec(strAgreed)
                        Else
                            m_sttTotalCost(intTotal).Agreed = "tba"
                        End If

                        'Increase the total item count
                        intItems += 1
                    Next

                    'Dispose of the object
                    objArchitectsInstruction = Nothing

                    'Increase the instruction total count
                    intTotal += 1
                Next
            End If

            'Set the totals for the last item of the report
            SetTotals()

            Exit Sub
        Catch Ex As Exception
            Throw Ex
        End Try
    End Sub

    ''' <summary>
    ''' Works out the three cost amounts of one item and stores them in m_objItems at intItemIndex.
    ''' It returns them through the ByRef arguments for the caller's per-instruction totals and adds
    ''' them to the running agreement sums. Each amount is addition minus omission, computed by
    ''' GetCost.
    ''' </summary>
    Private Sub SetItemCostDetails(ByVal intItemIndex As Integer, ByVal item As ItemType, ByRef strEstimated As String, ByRef strClaimed As String, ByRef strAgreed As String)
        Dim strOmitEstimated As String = ""
        Dim strOmitClaimed As String = ""
        Dim strOmitAgreed As String = ""
        Dim strAddEstimated As String = ""
        Dim strAddClaimed As String = ""
        Dim strAddAgreed As String = ""

        'Get the Omission and addition costs
        With item
            ' Detailed cost omission data supplies all three amounts. The single omission amount
            ' is used only when that data is absent, and it fills only the estimate, so claimed
            ' and agreed then come out as "tba".
            If .HasCostOmission Then
                If .GetCostOmission.HasEstimated Then strOmitEstimated = .GetCostOmission.GetEstimated.GetAmount.ToString
                If .GetCostOmission.HasClaimed Then strOmitClaimed = .GetCostOmission.GetClaimed.GetAmount.Value
                If .GetCostOmission.HasAgreed Then strOmitAgreed = .GetCostOmission.GetAgreed.GetAmount.Value
            ElseIf .HasOmission Then
                strOmitEstimated = .GetOmission.GetAmount.ToString
            End If

            ' Additions follow the same rule. An amount absent on either side leaves that side
            ' empty, and GetCost turns the result into "tba".
            If .HasCostAddition Then
                If .GetCostAddition.HasEstimated Then strAddEstimated = .GetCostAddition.GetEstimated.GetAmount.Value
                If .GetCostAddition.HasClaimed Then strAddClaimed = .GetCostAddition.GetClaimed.GetAmount.Value
                If .GetCostAddition.HasAgreed Then strAddAgreed = .GetCostAddition.GetAgreed.GetAmount.Value
            ElseIf .HasAddition Then
                strAddEstimated = .GetAddition.GetAmount.ToString
            End If
        End With

        If strEstimated = Nothing Then strEstimated = "0.00"
        If strClaimed = Nothing Then strClaimed = "0.00"
        If strAgreed = Nothing Then strAgreed = "0.00"

        ' An estimated omission of 100 and addition of 250 give "150". An item with only an
        ' addition gives "tba" for that amount.
        strEstimated = GetCost(strOmitEstimated, strAddEstimated)
        strClaimed = GetCost(strOmitClaimed, strAddClaimed)
        strAgreed = GetCost(strOmitAgreed, strAddAgreed)

        'Assign the amounts to the array
        m_objItems(intItemIndex).Estimated = strEstimated
        m_objItems(intItemIndex).Claimed = strClaimed
        m_objItems(intItemIndex).Agreed = strAgreed

        'Get the total amounts so far
        If strEstimated <> "tba" AndAlso strClaimed <> "tba" AndAlso strAgreed <> "tba" Then
            ' An item counts as agreed only when all three amounts are numeric, and then all three
            ' go to the plain sums. Otherwise each numeric amount goes to the NA sums. For
            ' example, estimated 150 with claimed and agreed "tba" adds 150 to
            ' m_decEstimatedTotalNA only.
            m_decEstimatedTotal += CDec(strEstimated)
            m_decClaimedTotal += CDec(strClaimed)
            m_decAgreedTotal += CDec(strAgreed)
        Else
            If IsNumeric(strEstimated) Then m_decEstimatedTotalNA += CDec(strEstimated)
            If IsNumeric(strClaimed) Then m_decClaimedTotalNA += CDec(strClaimed)
            If IsNumeric(strAgreed) Then m_decAgreedTotalNA += CDec(strAgreed)
        End If

    End Sub
#End Region

#Region "On Screen Format things"
    ''' <summary>
    ''' Runs each time the page header prints. It sets fixed vertical positions, in steps of roughly
    ''' 0.19, for the completion date, contract sum and previous commitment rows, captions and
    ''' values alike. This happens for every contract, whether or not it is a job in progress.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        'For JIP Contracts Set the relocate the values in the header
        txtCompletionDateOriginal.Top = 1.188
        txtCompletionDateRevised.Top = 1.375
        txtContractSum.Top = 1.563
        txtPrevCommitment.Top = 1.75

        txtFldCompletionDateOrg.Top = 1.188
        txtFldCompletionDateRev.Top = 1.375
        txtFldContractSum.Top = 1.563
        txtFldPrevCommitment.Top = 1.75
    End Sub

    ''' <summary>
    ''' Returns addition minus omission as text, or "tba" when either side is empty or Nothing. Both
    ''' sides need a value for a numeric result, so an omission of 0 must be held as "0", not left
    ''' empty.
    ''' </summary>
    Private Function GetCost(ByVal omissionCost As String, ByVal additionCost As String) As String
        If omissionCost = "" Then omissionCost = Nothing
        If additionCost = "" Then additionCost = Nothing

        If omissionCost Is Nothing Or additionCost Is Nothing Then
            GetCost = "tba"
        Else
            ' CDec throws if a non-empty side is not numeric. An omission of "40" and an addition
            ' of "40" give "0".
            GetCost = CStr(CDec(additionCost) - CDec(omissionCost))
        End If
    End Function

    ''' <summary>
    ''' Each GroupFooter3 shows the next instruction row of m_sttTotalCost, taken in array order
    ''' through m_intCount. Rows whose Type is not WhatType.Instruction, such as the category and
    ''' agreement rows between the issued and draft instructions, are stepped over. This lines up
    ''' only because SetInstructionItems adds instruction rows in the same order as the item groups
    ''' and skips the same empty forms.
    ''' </summary>
    Private Sub GroupFooter3_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter3.Format
        'Display the Item Totals
        If m_sttTotalCost Is Nothing Then Exit Sub

        Do While m_intCount < m_sttTotalCost.Length
            'Find the value to display

            'Change this to display the estimate/claimed/agreed values
            If m_sttTotalCost(m_intCount).Type = WhatType.Instruction Then
                With m_sttTotalCost(m_intCount)
                    If IsNumeric(.Estimated) Then
                        txtFldTotalEst.Text = FormatValue(.Estimated)
                    Else
                        txtFldTotalEst.Text = .Estimated
                    End If
                    If IsNumeric(.Claimed) Then
                        txtFldTotalClaimed.Text = FormatValue(.Claimed)
                    Else
                        txtFldTotalClaimed.Text = .Claimed
                    End If
                    If IsNumeric(.Agreed) Then
                        txtFldTotalAgreed.Text = FormatValue(.Agreed)
                    Else
                        txtFldTotalAgreed.Text = .Agreed
                    End If
                End With
                ' Moves past the row just shown and stops, so the next footer starts searching
                ' after it.
                m_intCount += 1
                Exit Sub
            Else
                m_intCount += 1
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Shows the grand totals from SetTotals, formatted when numeric and printed as they stand
    ''' otherwise, such as "tba".
    ''' </summary>
    Private Sub GroupFooter2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter2.Format
        'Display the Instruction Totals
        If IsNumeric(m_strTotalEstimated) Then
            Me.txtFldTotalEstAll.Text = FormatValue(m_strTotalEstimated)
        Else
            Me.txtFldTotalEstAll.Text = m_strTotalEstimated
        End If

        If IsNumeric(m_strTotalClaimed) Then
            Me.txtFldTotalClaimedAll.Text = FormatValue(m_strTotalClaimed)
        Else
            Me.txtFldTotalClaimedAll.Text = m_strTotalClaimed
        End If
        If IsNumeric(m_strTotalAgreed) Then
            Me.txtFldTotalAgreedAll.Text = FormatValue(m_strTotalAgreed)
        Else
            Me.txtFldTotalAgreedAll.Text = m_strTotalAgreed
        End If
    End Sub

    ''' <summary>
    ''' Builds a new subreport over the whole m_sttTotalCost array each time this footer is
    ''' formatted. With no total rows, the subreport is left without a report.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        'Display the Grand Totals
        If m_sttTotalCost Is Nothing Then Exit Sub

        Dim SubRpt As New ActiveReportJobAICostTrackingSub(m_sttTotalCost)
        SubReport.Report = SubRpt
    End Sub
#End Region

#Region "Set the Total amounts for the report"
    ''' <summary>
    ''' Adds the instruction rows' estimated, claimed and agreed totals into the grand total
    ''' strings, one pass per amount. It also writes each instruction row's summary text as "Total
    ''' for &lt;title&gt; no. &lt;number&gt; :". A grand total starts unset, takes the first numeric
    ''' row, and becomes "tba" for good once any row is not numeric. Rows of 150 and 200.5 give
    ''' 350.5; rows of 150 and tba give tba.
    ''' </summary>
    Private Sub SetTotals()
        Dim intCount As Integer

        If m_sttTotalCost Is Nothing Then Exit Sub

        'Set the Instruction totals and the item totals. Run the totals for both at the same time
        For intCount = 0 To m_sttTotalCost.Length - 1
            ' Category and agreement rows have their Type set, so only the per-instruction rows,
            ' issued and draft, are summed.
            If m_sttTotalCost(intCount).Type = WhatType.Instruction Then
                'Set the grand totals
                If m_strTotalEstimated <> "tba" AndAlso IsNumeric(m_sttTotalCost(intCount).Estimated) Then
                    m_strTotalEstimated += CDec(m_sttTotalCost(intCount).Estimated)
                Else
                    m_strTotalEstimated = "tba"
                End If
                'Reset the Title
                m_sttTotalCost(intCount).SummaryText = "Total for " & m_sttTotalCost(intCount).FormTitle & " no. " & m_sttTotalCost(intCount).FormNo & " :"
            End If
        Next

        ' The second and third passes repeat the first for claimed and agreed, so each grand total
        ' can be numeric or "tba" on its own.
        For intCount = 0 To m_sttTotalCost.Length - 1
            If m_sttTotalCost(intCount).Type = WhatType.Instruction Then
                'Set the grand totals
                If m_strTotalClaimed <> "tba" AndAlso IsNumeric(m_sttTotalCost(intCount).Claimed) Then
                    m_strTotalClaimed += CDec(m_sttTotalCost(intCount).Claimed)
                Else
                    m_strTotalClaimed = "tba"
                End If
                'Reset the Title
                m_sttTotalCost(intCount).SummaryText = "Total for " & m_sttTotalCost(intCount).FormTitle & " no. " & m_sttTotalCost(intCount).FormNo & " :"
            End If
        Next

        For intCount = 0 To m_sttTotalCost.Length - 1
            If m_sttTotalCost(intCount).Type = WhatType.Instruction Then
                'Set the grand totals
                If m_strTotalAgreed <> "tba" AndAlso IsNumeric(m_sttTotalCost(intCount).Agreed) Then
                    m_strTotalAgreed += CDec(m_sttTotalCost(intCount).Agreed)
                Else
                    m_strTotalAgreed = "tba"
                End If
                'Reset the Title
                m_sttTotalCost(intCount).SummaryText = "Total for " & m_sttTotalCost(intCount).FormTitle & " no. " & m_sttTotalCost(intCount).FormNo & " :"
            End If
        Next
    End Sub
#End Region

#Region "Get Categories from the array"
    ''' <summary>
    ''' Groups the rows of m_objItems by Type and sums each group's three amounts, keeping
    ''' categories in order of first appearance. Matching is case-insensitive under Option Compare
    ''' Text. Returns Nothing when there are no items.
    ''' </summary>
    Private Function GetCategories() As sttCategory()
        Dim intCount As Integer
        Dim intTotalCat As Integer
        Dim sttCategories() As sttCategory = Nothing
        Dim blnExists As Boolean
        Dim strTypeValue As String

        'Ensure there are values to check categories from
        If m_objItems Is Nothing Then Exit Function

        'Look through each element of the array - look for the type value then 
        'Save in the Category exists if the Saved Category and the Category for the Area are not the same
        For intCount = 0 To m_objItems.Length - 1
            If Not (m_objItems(intCount).Type = "") Then
                strTypeValue = m_objItems(intCount).Type
            Else
                strTypeValue = "<not set>"
            End If

            'Has there been any categories saved
            If Not sttCategories Is Nothing Then
                'Loop through the saved categories to see if the category is there
                For intCounter As Integer = 0 To sttCategories.Length - 1
                    ' Items typed A with 100, B with tba and A with 50 give A = 150 and B = tba; a
                    ' later numeric B would not change tba.
                    If strTypeValue = sttCategories(intCounter).CategoryName Then
                        blnExists = True

                        'Add the amounts of the item at intCount to the saved category
                        With sttCategories(intCounter)
                            .CategoryName = strTypeValue

                            If (sttCategories(intCounter).Estimated <> "tba") AndAlso (IsNumeric(m_objItems(intCount).Estimated)) Then
                                .Estimated += CDec(m_objItems(intCount).Estimated)
                            Else
                                .Estimated = "tba"
                            End If

                            If (sttCategories(intCounter).Claimed <> "tba") AndAlso (IsNumeric(m_objItems(intCount).Claimed)) Then
                                .Claimed += CDec(m_objItems(intCount).Claimed)
                            Else
                                .Claimed = "tba"
                            End If

                            If (sttCategories(intCounter).Agreed <> "tba") AndAlso (IsNumeric(m_objItems(intCount).Agreed)) Then
                                .Agreed += CDec(m_objItems(intCount).Agreed)
                            Else
                                .Agreed = "tba"
                            End If
                        End With

                        'Close down the loop if the value has been found
                        Exit For
                    Else
                        ' blnExists is rewritten on every comparison. After the loop it is True
                        ' only when the last comparison matched and ended the loop with Exit For.
                        ' For the very first item it is still its default False.
                        blnExists = False
                    End If
                Next
            End If

            'Add the category to the array
            If blnExists = False Then
                'Redim the category array
                ReDim Preserve sttCategories(0 To intTotalCat)

                'Set the values of the new category
                With sttCategories(intTotalCat)
                    ' A new category starts with the item's own amounts, numeric or "tba".
                    .CategoryName = strTypeValue
                    .Estimated = m_objItems(intCount).Estimated
                    .Claimed = m_objItems(intCount).Claimed
                    .Agreed = m_objItems(intCount).Agreed
                End With

                'Increase the Category Array Index
                intTotalCat += 1
            End If
        Next

        Return sttCategories
    End Function
#End Region

    ''' <summary>
    ''' Builds the rich text for the current item from the title and description stored by
    ''' FetchData. With no items at all there is nothing to show.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        'Display the Item description if the item title and the item description are not null.
        If Me.m_objItems Is Nothing Then Exit Sub

        rtfItemDetails.Html = m_clsData.FormatHTMLForActiveReport(m_strItemTitle, m_strItemDescription)
    End Sub
End Class
