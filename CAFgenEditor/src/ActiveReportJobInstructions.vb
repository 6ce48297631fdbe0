' Prints a contract's architect's instruction forms as a report: a page header with contract
' details, then a table with one row per form showing omissions, additions, net, cumulative and
' adjusted contract sum. The constructor loads the layout, binds the section and control members,
' creates a clsCAFgenData helper over the contract and gathers issued forms followed by draft
' forms into one array. At DataInitialize the unbound fields are declared and bound to controls,
' and the header values are read once into members. Each FetchData then advances an index through
' the array, points the helper at that form and fills the fields, and the group Format handlers
' relabel or hide columns for drafts and copy the closing figures into the total row.
Option Compare Text
Option Explicit On
Option Strict Off

#Region "Imports"

Imports CAFgenConsts.modPublicValues

#End Region

''' <summary>
''' An ActiveReports report over an in-memory list of instruction forms; it has no data source of
''' its own and supplies every record from FetchData.
''' </summary>
Public Class ActiveReportJobInstructions
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region "Private declarations"

    ''' <summary>
    ''' Sections are declared WithEvents so the Format and BeforePrint handlers below attach once
    ''' InitializeReport assigns them from the loaded layout.
    ''' </summary>
    Private WithEvents ReportHeader As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupHeader2 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooter2 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private WithEvents ReportFooter As DataDynamics.ActiveReports.ReportFooter
    ''' <summary>
    ''' Controls are taken from the layout by position, not by name, so each member is only right
    ''' while the rpx keeps its controls in the same order.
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
    Private txtIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtOmit As DataDynamics.ActiveReports.TextBox
    Private txtAdd As DataDynamics.ActiveReports.TextBox
    Private txtNet As DataDynamics.ActiveReports.TextBox
    Private txtCumulative As DataDynamics.ActiveReports.TextBox
    Private txtAdjustedSum As DataDynamics.ActiveReports.TextBox
    Private Line16 As DataDynamics.ActiveReports.Line
    Private txtTableTitle As DataDynamics.ActiveReports.TextBox
    Private Line4 As DataDynamics.ActiveReports.Line
    Private Line5 As DataDynamics.ActiveReports.Line
    Private txtFldAdjusted As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtFldCumulative As DataDynamics.ActiveReports.TextBox
    Private txtFldNet As DataDynamics.ActiveReports.TextBox
    Private txtFldAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldOmit As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalOmit As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdd As DataDynamics.ActiveReports.TextBox
    Private Line10 As DataDynamics.ActiveReports.Line
    Private txtFldTotalNet As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalCumulative As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdjusted As DataDynamics.ActiveReports.TextBox
    Private Line14 As DataDynamics.ActiveReports.Line
    Private Line15 As DataDynamics.ActiveReports.Line
    Private Line11 As DataDynamics.ActiveReports.Line
    Private Line9 As DataDynamics.ActiveReports.Line
    Private txtFooter As DataDynamics.ActiveReports.TextBox

#End Region

#Region "Private declarations"

    ''' <summary>
    ''' Source of both the issued and the draft forms that SetForms copies into m_objForms.
    ''' </summary>
    Private m_objContract As CaltaDor.ContractType
    ''' <summary>
    ''' Issued forms first, then drafts; stays Nothing when the contract has no forms, or only
    ''' partly filled when SetForms hits an exception part way.
    ''' </summary>
    Private m_objForms() As Object
    ''' <summary>
    ''' One-based position of the current record: 0 before the first fetch, then raised by
    ''' MoveToNextInstruction, so the current form is at m_intFormIndex - 1.
    ''' </summary>
    Private m_intFormIndex As Integer
    ''' <summary>
    ''' Held at class level rather than as FetchData locals, so the end-of-data fetch writes the
    ''' last form's cumulative and adjusted values again instead of zeros.
    ''' </summary>
    Private m_decCumulative As Decimal
    Private m_decAdjustedSum As Decimal

    ''' <summary>
    ''' Header values are read once in SetReportHeader and then copied unchanged into every record,
    ''' so the page header shows them on each page.
    ''' </summary>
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

    ''' <summary>
    ''' Shared helper whose Form property FetchData switches to each instruction in turn before
    ''' reading that form's values.
    ''' </summary>
    Private m_clsData As clsCAFgenData

    ''' <summary>
    ''' Only set when the job is in progress; otherwise it stays 0 and its label and value are
    ''' hidden.
    ''' </summary>
    Private m_decPrevCommitment As Decimal

#End Region

    ''' <summary>
    ''' Order matters: InitializeReport must run first because the last line uses txtFldContractSum,
    ''' and m_objContract must be set before SetForms reads it.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal contract As CaltaDor.ContractType)
        MyBase.New()

        Me.InitializeReport()
        Me.m_objContract = contract
        Me.m_clsData = New clsCAFgenData(contract, Nothing, False)
        'Fill instruction array
        Me.SetForms()

        ' Puts the helper's currency text, a space, and a two-decimal grouped number in front of
        ' the contract sum, so 1234.5 prints as that text followed by 1,234.50.
        Me.txtFldContractSum.OutputFormat = m_clsData.GetCurrency() & " #,##0.00"
    End Sub

    ''' <summary>
    ''' Loads the embedded rpx layout and then fetches each section by name and each control by
    ''' index. A reordered or changed layout gives an invalid cast or binds the wrong box.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportJobInstructions.rpx")
        Me.ReportHeader = CType(Me.Sections("ReportHeader"), DataDynamics.ActiveReports.ReportHeader)
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeader2 = CType(Me.Sections("GroupHeader2"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooter2 = CType(Me.Sections("GroupFooter2"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.ReportFooter = CType(Me.Sections("ReportFooter"), DataDynamics.ActiveReports.ReportFooter)
        ' PageHeader controls 0 to 24: contract labels, values, heading, issuer, date, page
        ' counter and previous commitment.
        Me.Shape1 = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.Shape)
        Me.txtJobRef = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtStartSite = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtCompletionDateOriginal = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtCompletionDateRevised = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtContractSum = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFldStartDate = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDateOrg = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDateRev = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSum = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuer = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldDate = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtPage = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPage = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtOf = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPageTotal = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevCommitment = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevCommitment = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        ' GroupHeader1 holds the column headings and table title that GroupHeader1_Format rewrites
        ' for the draft group.
        Me.txtIssueNo = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtIssueDate = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtOmit = CType(Me.GroupHeader1.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtAdd = CType(Me.GroupHeader1.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtNet = CType(Me.GroupHeader1.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtCumulative = CType(Me.GroupHeader1.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAdjustedSum = CType(Me.GroupHeader1.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line16 = CType(Me.GroupHeader1.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtTableTitle = CType(Me.GroupHeader1.Controls(8), DataDynamics.ActiveReports.TextBox)
        ' The per-form value boxes sit in GroupFooter2. GroupHeader2 breaks on InstructionNo, so
        ' this footer prints once for each form.
        Me.Line4 = CType(Me.GroupFooter2.Controls(0), DataDynamics.ActiveReports.Line)
        Me.Line5 = CType(Me.GroupFooter2.Controls(1), DataDynamics.ActiveReports.Line)
        Me.txtFldAdjusted = CType(Me.GroupFooter2.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueNo = CType(Me.GroupFooter2.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCumulative = CType(Me.GroupFooter2.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNet = CType(Me.GroupFooter2.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAdd = CType(Me.GroupFooter2.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtFldOmit = CType(Me.GroupFooter2.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.GroupFooter2.Controls(8), DataDynamics.ActiveReports.TextBox)
        ' GroupFooter1 is the total row for the issued group or the draft group.
        Me.TextBox2 = CType(Me.GroupFooter1.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalOmit = CType(Me.GroupFooter1.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAdd = CType(Me.GroupFooter1.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line10 = CType(Me.GroupFooter1.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtFldTotalNet = CType(Me.GroupFooter1.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalCumulative = CType(Me.GroupFooter1.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAdjusted = CType(Me.GroupFooter1.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line14 = CType(Me.GroupFooter1.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line15 = CType(Me.GroupFooter1.Controls(8), DataDynamics.ActiveReports.Line)
        Me.Line11 = CType(Me.GroupFooter1.Controls(9), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(Me.GroupFooter1.Controls(10), DataDynamics.ActiveReports.Line)
        Me.txtFooter = CType(Me.ReportFooter.Controls(0), DataDynamics.ActiveReports.TextBox)

    End Sub

    ''' <summary>
    ''' Appends the issued instructions and then the draft ones to m_objForms, growing it one slot
    ''' at a time. intCount carries over between the two loops, so drafts follow issued forms. A
    ''' count of zero runs no iterations. Any exception is swallowed and leaves whatever was added
    ''' so far.
    ''' </summary>
    Private Sub SetForms()
        Dim intLoop As Integer
        Dim intCount As Integer

        Try
            If (Me.m_objContract.HasIssuedForms()) Then
                ' GetIssuedForms is called again on each pass; the upper bound is count - 1, so
                ' element indexes run from 0.
                For intLoop = 0 To Me.m_objContract.GetIssuedForms().GetArchitectsInstructionCount() - 1
                    ReDim Preserve Me.m_objForms(intCount)
                    Me.m_objForms(intCount) = Me.m_objContract.GetIssuedForms().GetArchitectsInstructionAt(intLoop)
                    intCount = intCount + 1
                Next
            End If

            ' Drafts are added after issued forms. GroupHeader1 groups on IsIssued, and this order
            ' gives at most one issued group followed by one draft group.
            If (Me.m_objContract.HasDraftForms()) Then
                For intLoop = 0 To Me.m_objContract.GetDraftForms().GetArchitectsInstructionCount() - 1
                    ReDim Preserve Me.m_objForms(intCount)
                    Me.m_objForms(intCount) = Me.m_objContract.GetDraftForms().GetArchitectsInstructionAt(intLoop)
                    intCount = intCount + 1
                Next
            End If

        Catch exp As Exception
            'at present just don't fill the array if anything goes wrong
        End Try
    End Sub

    ''' <summary>
    ''' Runs before the first FetchData. It declares every unbound field that FetchData fills and
    ''' binds the controls to them, then caches the header values.
    ''' </summary>
    Private Sub ActiveReportJobInstructions_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
        Me.Fields.Add("IsIssued")
        Me.Fields.Add("IssuedByName")
        Me.Fields.Add("JobReference")
        Me.Fields.Add("WorksName")
        Me.Fields.Add("WorksAdd")
        Me.Fields.Add("ContractorName")
        Me.Fields.Add("ContractorAdd")
        Me.Fields.Add("PossessionDate")
        Me.Fields.Add("OriginalCompletionDate")
        Me.Fields.Add("RevisedCompletionDate")
        Me.Fields.Add("ContractSum")
        Me.Fields.Add("PrevCommitment")
        Me.Fields.Add("InstructionNo")
        Me.Fields.Add("IssueDate")
        Me.Fields.Add("Omissions")
        Me.Fields.Add("Additions")
        Me.Fields.Add("Net")
        Me.Fields.Add("Cumulative")
        Me.Fields.Add("AdjustedSum")
        Me.Fields.Add("TodayDate")

        ' Each DataField must match a name added above; a control bound to an undeclared name
        ' shows no value.
        Me.txtFldDate.DataField = "TodayDate"
        Me.txtFldIssuer.DataField = "IssuedByName"
        Me.txtFldJobRef.DataField = "JobReference"
        Me.txtFldWorksName.DataField = "WorksName"
        Me.txtFldWorksAdd.DataField = "WorksAdd"
        Me.txtFldContractorName.DataField = "ContractorName"
        Me.txtFldContractorAdd.DataField = "ContractorAdd"
        Me.txtFldStartDate.DataField = "PossessionDate"
        Me.txtFldCompletionDateOrg.DataField = "OriginalCompletionDate"
        Me.txtFldCompletionDateRev.DataField = "RevisedCompletionDate"
        Me.txtFldContractSum.DataField = "ContractSum"
        Me.txtFldPrevCommitment.DataField = "PrevCommitment"
        Me.txtFldIssueNo.DataField = "InstructionNo"
        Me.txtFldIssueDate.DataField = "IssueDate"
        Me.txtFldOmit.DataField = "Omissions"
        Me.txtFldAdd.DataField = "Additions"
        Me.txtFldNet.DataField = "Net"
        Me.txtFldCumulative.DataField = "Cumulative"
        Me.txtFldAdjusted.DataField = "AdjustedSum"
        ' The outer group breaks when IsIssued changes, and the inner group breaks on each new
        ' instruction number.
        Me.GroupHeader1.DataField = "IsIssued"
        Me.GroupHeader2.DataField = "InstructionNo"
        ' The total boxes for additions, omissions and net are bound to the same fields as the
        ' per-form boxes. Cumulative and adjusted totals are not bound and are set in
        ' GroupFooter1_Format instead.
        Me.txtFldTotalAdd.DataField = "Additions"
        Me.txtFldTotalOmit.DataField = "Omissions"
        Me.txtFldTotalNet.DataField = "Net"

        'Fill the current instruction values
        SetReportHeader()
    End Sub

    ''' <summary>
    ''' Reads the contract-wide values from the helper once; they do not depend on which form is
    ''' current.
    ''' </summary>
    Private Sub SetReportHeader()
        ' The today value is read again further down, and that later read is the one FetchData
        ' uses.
        m_strTodayDate = m_clsData.GetTodayDateTime(clsCAFgenData.DateType.DateAndTime)

        m_strIssuer = m_clsData.GetIssuedBy
        m_strJobReference = m_clsData.ContractReference
        m_strWorksName = m_clsData.WorksName
        m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
        m_strContractorName = m_clsData.ContractorName
        m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)

        m_strPosessionDate = m_clsData.GetPossessionDate(clsCAFgenData.DateType.LongDate)
        m_strOriginalCompletionDate = m_clsData.GetCompletionDateOriginalOfJob(clsCAFgenData.DateType.LongDate)
        m_strRevisedCompletionDate = m_clsData.GetCompletionDateRevisedOfJob(clsCAFgenData.DateType.LongDate)
        m_decContractSum = m_clsData.ContractSum
        m_strTodayDate = m_clsData.GetTodayDateTime(clsCAFgenData.DateType.DateAndTime)

        ' Previous commitments are only fetched for a job in progress. Otherwise the value stays 0
        ' and both its label and value are hidden for the whole report.
        If m_clsData.IsJobInProgress Then
            m_decPrevCommitment = m_clsData.GetPreviousCommitmentsForJIP()
        Else
            Me.txtPrevCommitment.Visible = False
            Me.txtFldPrevCommitment.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Called once per record. MoveToNextInstruction decides whether a record exists, the helper is
    ''' pointed at that form, and every field is rewritten. With three forms, fetches one to three
    ''' return data and the fourth sets EOF.
    ''' </summary>
    Private Sub ActiveReportJobInstructions_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
        Dim strInstructionNo As String = ""
        Dim strIssueDate As String = ""

        'Control next record
        eArgs.EOF = Not MoveToNextInstruction()

        'Set current instruction
        If Not m_objForms Is Nothing Then
            ' Uses index - 1 because MoveToNextInstruction raises the index first: the first fetch
            ' moves it from 0 to 1 and reads element 0. At EOF the index stays at Length, so the
            ' last form is selected again.
            Me.m_clsData.Form = Me.m_objForms(Me.m_intFormIndex - 1)
        End If

        ' These locals start at 0 on every call, so the += below acts as a plain assignment. At
        ' EOF they, the two strings and blnIssued are written out as zero, empty and False.
        Dim decOmitTotals As Decimal
        Dim decAddTotals As Decimal
        Dim decNetValue As Decimal
        Dim blnIssued As Boolean

        'Set form level variables, this depends upon the sequence with which 
        'the group forms appear when the report is built
        If Not eArgs.EOF Then
            ' The issued flag chooses both which number to show and which group the record falls
            ' into.
            blnIssued = m_clsData.IsFormIssued

            'Get form number and issue date or creation date
            If blnIssued Then
                ' Issued forms show their instruction number and drafts their draft number. Both
                ' go into the same InstructionNo field that GroupHeader2 breaks on.
                strInstructionNo = m_clsData.InstructionNo
            Else
                strInstructionNo = m_clsData.DraftNo
            End If

            ' One short date shows the issue date for issued forms and the creation date for
            ' drafts, as the method name implies.
            strIssueDate = m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.ShortDate)

            'Get form totals
            decOmitTotals += m_clsData.GetTotalOmissionsInForm()
            decAddTotals += m_clsData.GetTotalAdditionsInForm()
            ' Net, cumulative and adjusted figures are all read from the helper for the current
            ' form rather than worked out here.
            decNetValue = m_clsData.GetTotalNetValueInForm()
            'Cumulative net value
            m_decCumulative = m_clsData.GetCumulativeNetValueInForm()
            'Adjusted contract sum
            m_decAdjustedSum = m_clsData.GetSetAdjustedContractSumInForm()
        End If

        'Fill in group name
        Me.Fields("IsIssued").Value = blnIssued
        ' Header fields are refilled on every record from the values cached by SetReportHeader.
        Me.Fields("TodayDate").Value = m_strTodayDate
        ' The issuer name is printed in upper case.
        Me.Fields("IssuedByName").Value = UCase(m_strIssuer)
        Me.Fields("JobReference").Value = m_strJobReference
        Me.Fields("WorksName").Value = m_strWorksName
        Me.Fields("WorksAdd").Value = m_strWorksAdd
        Me.Fields("ContractorName").Value = m_strContractorName
        Me.Fields("ContractorAdd").Value = m_strContractorAdd
        Me.Fields("PossessionDate").Value = m_strPosessionDate
        Me.Fields("OriginalCompletionDate").Value = m_strOriginalCompletionDate
        Me.Fields("RevisedCompletionDate").Value = m_strRevisedCompletionDate
        Me.Fields("ContractSum").Value = m_decContractSum
        Me.Fields("PrevCommitment").Value = m_decPrevCommitment
        ' A new value here starts a new GroupHeader2 group. Two forms with the same number print
        ' as one group.
        Me.Fields("InstructionNo").Value = strInstructionNo
        Me.Fields("IssueDate").Value = strIssueDate
        Me.Fields("Omissions").Value = decOmitTotals
        Me.Fields("Additions").Value = decAddTotals
        Me.Fields("Net").Value = decNetValue
        ' At EOF these keep the previous form's values because the members are only updated when a
        ' record exists.
        Me.Fields("Cumulative").Value = Me.m_decCumulative
        Me.Fields("AdjustedSum").Value = Me.m_decAdjustedSum
    End Sub

    ''' <summary>
    ''' Returns True and moves to the next form while any remain. It returns False once the index
    ''' reaches the array length. If the array is Nothing, the function's default False ends the
    ''' data on the first fetch.
    ''' </summary>
    Private Function MoveToNextInstruction() As Boolean
        If Not Me.m_objForms Is Nothing Then
            If Me.m_intFormIndex >= Me.m_objForms.Length Then
                MoveToNextInstruction = False
            Else
                Me.m_intFormIndex = Me.m_intFormIndex + 1
                MoveToNextInstruction = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Under Option Strict Off the field value is compared late-bound with True. The draft branch
    ''' relabels the number and date columns and hides the cumulative and adjusted columns, their
    ''' totals and two lines. Issued forms come before drafts in the array, so the issued group is
    ''' formatted before anything is hidden.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        If Me.Fields("IsIssued").Value = True Then
            txtTableTitle.Text = "Issued forms"
        Else
            txtTableTitle.Text = "Draft forms"
            txtIssueNo.Text = "Draft no."
            txtIssueDate.Text = "Date"
            txtCumulative.Visible = False
            txtAdjustedSum.Visible = False
            txtFldCumulative.Visible = False
            txtFldAdjusted.Visible = False
            txtFldTotalCumulative.Visible = False
            txtFldTotalAdjusted.Visible = False
            Line4.Visible = False
            Line15.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The total row shows the cumulative and adjusted figures of the group's last printed form,
    ''' copied from its value boxes rather than summed.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        ' Set the total for group.

        Me.txtFldTotalCumulative.Value = Me.txtFldCumulative.Value
        Me.txtFldTotalAdjusted.Value = Me.txtFldAdjusted.Value

    End Sub

    ''' <summary>
    ''' Before each page header prints, each label and its value get the same Top, in steps of about
    ''' 0.1875 from 1.188 to 1.75, so each pair stays on one row.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        Me.txtCompletionDateOriginal.Top = 1.188!
        Me.txtCompletionDateRevised.Top = 1.375!
        Me.txtContractSum.Top = 1.563!
        Me.txtPrevCommitment.Top = 1.75!

        Me.txtFldCompletionDateOrg.Top = 1.188!
        Me.txtFldCompletionDateRev.Top = 1.375!
        Me.txtFldContractSum.Top = 1.563!
        Me.txtFldPrevCommitment.Top = 1.75!
    End Sub

End Class
