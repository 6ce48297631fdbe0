' Builds a printable job valuation listing for one contract's issued certificates, using
' ActiveReports with unbound data. The constructor loads the layout and collects the interim
' certificates, then the final ones, into one array. DataInitialize registers the fields, binds
' the controls and caches the contract-level header values. Each FetchData call moves to the next
' certificate, points the shared clsCAFgenData at it, works out that row's amounts and running
' balance, and writes every field; rows are grouped by form description, then by form reference.
' Option Compare Text makes the Select Case and the "Final" string tests case-insensitive.
Option Compare Text

Imports Altova
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports CAFgenConsts.modPublicValues
Imports CaltaDor.modPublicMethods
Imports SynoNia.modCAFProjectStore
Imports CAFProjectStore.clsCAFProjectDatabase

''' <summary>
''' One instance renders one contract; the running certified total lives in an instance field and is
''' not reset anywhere here, so each instance should be run once.
''' </summary>
Public Class ActiveReportJobValuation
    Inherits DataDynamics.ActiveReports.ActiveReport
    <CLSCompliant(False)>
    Public Sub New(ByVal contract As CaltaDor.ContractType)

        ' InitializeReport must come first, because the control fields stay Nothing until it binds
        ' them and the OutputFormat assignments below would fail without it.
        InitializeReport()

        ' Stored before SetForms runs, because SetForms reads the contract's issued forms from
        ' this field.
        m_objContract = contract

        ' The second argument is Nothing here; FetchData later sets m_clsData.Form to the
        ' certificate for each row.
        m_clsData = New clsCAFgenData(contract, Nothing, False)

        SetForms()
        ' Puts the currency text from the data class in front of a thousands-grouped, two-decimal
        ' pattern, so with a currency text C the value 1234.5 prints as "C 1,234.50"; only these
        ' four header amounts get the pattern here.
        txtFldContractSum.OutputFormat = m_clsData.GetCurrency & " #,##0.00"
        txtFldTotalAdvance.OutputFormat = m_clsData.GetCurrency & " #,##0.00"
        txtFldPrevCertified.OutputFormat = m_clsData.GetCurrency & " #,##0.00"
        txtFldPrevCommitment.OutputFormat = m_clsData.GetCurrency & " #,##0.00"
    End Sub

#Region "ActiveReports Designer generated code"
    Private WithEvents ReportHeader As DataDynamics.ActiveReports.ReportHeader = Nothing
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderCategory As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents GroupHeaderDetail As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterDetail As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents GroupFooterCategory As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    Private WithEvents ReportFooter As DataDynamics.ActiveReports.ReportFooter = Nothing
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
    Private txtFldPageTotal As DataDynamics.ActiveReports.TextBox
    Private txtOf As DataDynamics.ActiveReports.TextBox
    Private txtTotalAdvance As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdvance As DataDynamics.ActiveReports.TextBox
    Private txtPrevCertified As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevCertified As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevCommitment As DataDynamics.ActiveReports.TextBox
    Private txtPrevCommitment As DataDynamics.ActiveReports.TextBox
    Private txtFldFormDescription As DataDynamics.ActiveReports.TextBox
    Private Line19 As DataDynamics.ActiveReports.Line
    Private Line20 As DataDynamics.ActiveReports.Line
    Private Line21 As DataDynamics.ActiveReports.Line
    Private Line26 As DataDynamics.ActiveReports.Line
    Private Line28 As DataDynamics.ActiveReports.Line
    Private Line32 As DataDynamics.ActiveReports.Line
    Private Line16 As DataDynamics.ActiveReports.Line
    Private txtIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtValuationDate As DataDynamics.ActiveReports.TextBox
    Private txtGrossValuation As DataDynamics.ActiveReports.TextBox
    Private txtNet As DataDynamics.ActiveReports.TextBox
    Private txtCertified As DataDynamics.ActiveReports.TextBox
    Private txtAdjustedSum As DataDynamics.ActiveReports.TextBox
    Private txtRetention As DataDynamics.ActiveReports.TextBox
    Private txtOutstanding As DataDynamics.ActiveReports.TextBox
    Private txtReimbursement As DataDynamics.ActiveReports.TextBox
    Private txtFldReimbursement As DataDynamics.ActiveReports.TextBox
    Private txtFldAdjusted As DataDynamics.ActiveReports.TextBox
    Private txtFldCertified As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldValuationDate As DataDynamics.ActiveReports.TextBox
    Private txtFldOutstanding As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtFldRetention As DataDynamics.ActiveReports.TextBox
    Private txtFldNetValuation As DataDynamics.ActiveReports.TextBox
    Private Line4 As DataDynamics.ActiveReports.Line
    Private Line17 As DataDynamics.ActiveReports.Line
    Private Line18 As DataDynamics.ActiveReports.Line
    Private Line25 As DataDynamics.ActiveReports.Line
    Private txtFldGrossValuation As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private Line30 As DataDynamics.ActiveReports.Line
    Private txtFldTotalReimbursement As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalCertified As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdjusted As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalOutstanding As DataDynamics.ActiveReports.TextBox
    Private Line33 As DataDynamics.ActiveReports.Line
    Private Line34 As DataDynamics.ActiveReports.Line
    Private Line35 As DataDynamics.ActiveReports.Line
    Private Line36 As DataDynamics.ActiveReports.Line
    Private Line37 As DataDynamics.ActiveReports.Line
    Private Line38 As DataDynamics.ActiveReports.Line
    Private Line39 As DataDynamics.ActiveReports.Line
    Private txtNote1 As DataDynamics.ActiveReports.TextBox
    Private txtFldPageTotal2 As DataDynamics.ActiveReports.TextBox
    Private Label2 As DataDynamics.ActiveReports.Label
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtFooter As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox

    Public Sub InitializeReport()
        ' Loads the section and control definitions from the embedded .rpx resource; every section
        ' name and control index used below depends on what that layout contains.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportJobValuation.rpx")
        Me.ReportHeader = CType(Me.Sections("ReportHeader"), DataDynamics.ActiveReports.ReportHeader)
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderCategory = CType(Me.Sections("GroupHeaderCategory"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeaderDetail = CType(Me.Sections("GroupHeaderDetail"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterDetail = CType(Me.Sections("GroupFooterDetail"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooterCategory = CType(Me.Sections("GroupFooterCategory"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.ReportFooter = CType(Me.Sections("ReportFooter"), DataDynamics.ActiveReports.ReportFooter)
        ' Controls are bound by their position inside each section, so reordering controls in the
        ' layout rebinds these fields to other controls or makes the cast fail.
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
        Me.txtFldPageTotal = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtOf = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtTotalAdvance = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAdvance = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevCertified = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevCertified = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevCommitment = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevCommitment = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        ' Column captions sit in the category group header, and each section's control indices
        ' restart at zero.
        Me.txtFldFormDescription = CType(Me.GroupHeaderCategory.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.Line19 = CType(Me.GroupHeaderCategory.Controls(1), DataDynamics.ActiveReports.Line)
        Me.Line20 = CType(Me.GroupHeaderCategory.Controls(2), DataDynamics.ActiveReports.Line)
        Me.Line21 = CType(Me.GroupHeaderCategory.Controls(3), DataDynamics.ActiveReports.Line)
        Me.Line26 = CType(Me.GroupHeaderCategory.Controls(4), DataDynamics.ActiveReports.Line)
        Me.Line28 = CType(Me.GroupHeaderCategory.Controls(5), DataDynamics.ActiveReports.Line)
        Me.Line32 = CType(Me.GroupHeaderCategory.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line16 = CType(Me.GroupHeaderCategory.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtIssueNo = CType(Me.GroupHeaderCategory.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtIssueDate = CType(Me.GroupHeaderCategory.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtValuationDate = CType(Me.GroupHeaderCategory.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtGrossValuation = CType(Me.GroupHeaderCategory.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtNet = CType(Me.GroupHeaderCategory.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtCertified = CType(Me.GroupHeaderCategory.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtAdjustedSum = CType(Me.GroupHeaderCategory.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtRetention = CType(Me.GroupHeaderCategory.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtOutstanding = CType(Me.GroupHeaderCategory.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtReimbursement = CType(Me.GroupHeaderCategory.Controls(17), DataDynamics.ActiveReports.TextBox)
        ' The per-certificate values sit in GroupFooterDetail rather than in Detail, so they print
        ' once for each FormReference group.
        Me.txtFldReimbursement = CType(Me.GroupFooterDetail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAdjusted = CType(Me.GroupFooterDetail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCertified = CType(Me.GroupFooterDetail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.GroupFooterDetail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtFldValuationDate = CType(Me.GroupFooterDetail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldOutstanding = CType(Me.GroupFooterDetail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueNo = CType(Me.GroupFooterDetail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtFldRetention = CType(Me.GroupFooterDetail.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNetValuation = CType(Me.GroupFooterDetail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.Line4 = CType(Me.GroupFooterDetail.Controls(9), DataDynamics.ActiveReports.Line)
        Me.Line17 = CType(Me.GroupFooterDetail.Controls(10), DataDynamics.ActiveReports.Line)
        Me.Line18 = CType(Me.GroupFooterDetail.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line25 = CType(Me.GroupFooterDetail.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtFldGrossValuation = CType(Me.GroupFooterDetail.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.GroupFooterDetail.Controls(14), DataDynamics.ActiveReports.Line)
        Me.Line30 = CType(Me.GroupFooterDetail.Controls(15), DataDynamics.ActiveReports.Line)
        ' Category footer controls; GroupFooterCategory_Format overwrites three of them before
        ' they print.
        Me.txtFldTotalReimbursement = CType(Me.GroupFooterCategory.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox2 = CType(Me.GroupFooterCategory.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalCertified = CType(Me.GroupFooterCategory.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAdjusted = CType(Me.GroupFooterCategory.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalOutstanding = CType(Me.GroupFooterCategory.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line33 = CType(Me.GroupFooterCategory.Controls(5), DataDynamics.ActiveReports.Line)
        Me.Line34 = CType(Me.GroupFooterCategory.Controls(6), DataDynamics.ActiveReports.Line)
        Me.Line35 = CType(Me.GroupFooterCategory.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line36 = CType(Me.GroupFooterCategory.Controls(8), DataDynamics.ActiveReports.Line)
        Me.Line37 = CType(Me.GroupFooterCategory.Controls(9), DataDynamics.ActiveReports.Line)
        Me.Line38 = CType(Me.GroupFooterCategory.Controls(10), DataDynamics.ActiveReports.Line)
        Me.Line39 = CType(Me.GroupFooterCategory.Controls(11), DataDynamics.ActiveReports.Line)
        ' Page footer notes, which PageFooter_BeforePrint clears on the last page.
        Me.txtNote1 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPageTotal2 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Label2 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Label)
        Me.txtNote2 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtFooter = CType(Me.ReportFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.ReportFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.ReportFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
    End Sub
#End Region

    ''' <summary>
    ''' Contract passed to the constructor; SetForms and SetHeader read from it.
    ''' </summary>
    Private m_objContract As CaltaDor.ContractType

    '**********************************************************
    'Fields
    Private m_objForms As Object()
    ''' <summary>
    ''' Number of certificates already handed out by MoveToNextItem; after a successful move, the
    ''' current certificate is m_objForms(m_intFormIndex - 1). m_objForms stays Nothing when
    ''' SetForms finds no issued forms.
    ''' </summary>
    Private m_intFormIndex As Integer
    ''' <summary>
    ''' Shared by the header code and the row code: SetHeader calls contract-level getters, and
    ''' FetchData swaps its Form before calling per-form getters.
    ''' </summary>
    Private m_clsData As clsCAFgenData

    ''' <summary>
    ''' Issuer text; it is uppercased only when written to the IssuedByName field.
    ''' </summary>
    Private m_strIssuer As String

    'Job Details
    Private m_strJobReference As String
    ''' <summary>
    ''' Job details are cached once by SetHeader and copied unchanged into every row, so the page
    ''' header shows the same values throughout.
    ''' </summary>
    Private m_strWorksName As String
    Private m_strWorksAdd As String
    Private m_strContractorName As String
    Private m_strContractorAdd As String
    Private m_strPosessionDate As String
    Private m_strOriginalCompletionDate As String
    Private m_strRevisedCompletionDate As String

    ''' <summary>
    ''' ContractSum is set once, AdjustedSum and Outstanding are overwritten for each interim or
    ''' final row, and CumulativeCertified only grows.
    ''' </summary>
    Private m_decContractSum As Decimal
    Private m_decAdjustedSum As Decimal
    ''' <summary>
    ''' Sum of the certified amounts of the interim rows fetched so far; the interim balance relies
    ''' on certificates arriving in the order SetForms stores them.
    ''' </summary>
    Private m_decCumulativeCertified As Decimal
    Private m_decOutstanding As Decimal

    ''' <summary>
    ''' Set by FetchData to "Interim" or "Final" for mapped forms, and read by the Format handlers
    ''' to decide which columns and lines to hide.
    ''' </summary>
    Private m_strFormDescription As String
    ''' <summary>
    ''' Subtracted in the interim balance and added to the certified total for the final row.
    ''' </summary>
    Private m_decAdvancePayment As Decimal
    ''' <summary>
    ''' These two stay zero when the job is not in progress, and the zero is still written to their
    ''' fields.
    ''' </summary>
    Private m_decPrevCommitment As Decimal
    Private m_decPrevCertified As Decimal

    ''' <summary>
    ''' Every name registered here must match a name FetchData writes through Me.Fields(...), and
    ''' the controls are bound to those same names. The handler finishes by caching the header
    ''' values through SetHeader.
    ''' </summary>
    Private Sub ActiveReportJobValuation_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize

        ' Unbound fields: the report gets its data only from what FetchData assigns to them.
        Me.Fields.Add("FormReference")
        Me.Fields.Add("FormDescription")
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
        Me.Fields.Add("TotalAdvancePayment")
        Me.Fields.Add("PrevCommitment")
        Me.Fields.Add("PrevCertified")
        Me.Fields.Add("InstructionNo")
        Me.Fields.Add("IssueDate")
        Me.Fields.Add("ValuationDate")
        Me.Fields.Add("GrossValuation")
        Me.Fields.Add("Retention")
        Me.Fields.Add("Net")
        Me.Fields.Add("Certified")
        Me.Fields.Add("ThisReimbursement")
        Me.Fields.Add("AdjustedSum")
        Me.Fields.Add("Balance")

        txtFldFormDescription.DataField = "FormDescription"
        txtFldIssuer.DataField = "IssuedByName"

        txtFldJobRef.DataField = "JobReference"
        txtFldWorksName.DataField = "WorksName"
        txtFldWorksAdd.DataField = "WorksAdd"
        txtFldContractorName.DataField = "ContractorName"
        txtFldContractorAdd.DataField = "ContractorAdd"
        txtFldStartDate.DataField = "PossessionDate"
        txtFldCompletionDateOrg.DataField = "OriginalCompletionDate"
        txtFldCompletionDateRev.DataField = "RevisedCompletionDate"
        txtFldContractSum.DataField = "ContractSum"
        txtFldTotalAdvance.DataField = "TotalAdvancePayment"
        txtFldPrevCommitment.DataField = "PrevCommitment"
        txtFldPrevCertified.DataField = "PrevCertified"

        txtFldIssueNo.DataField = "InstructionNo"
        txtFldIssueDate.DataField = "IssueDate"
        txtFldValuationDate.DataField = "ValuationDate"
        txtFldGrossValuation.DataField = "GrossValuation"
        txtFldRetention.DataField = "Retention"
        txtFldNetValuation.DataField = "Net"
        txtFldCertified.DataField = "Certified"
        txtFldReimbursement.DataField = "ThisReimbursement"
        txtFldAdjusted.DataField = "AdjustedSum"
        txtFldOutstanding.DataField = "Balance"

        ' The category group breaks when FormDescription changes. Because SetForms puts all
        ' interim certificates before the final ones, each mapped description forms one run of
        ' consecutive rows; the detail group then gives each FormReference its own footer line.
        GroupHeaderCategory.DataField = "FormDescription"
        GroupHeaderDetail.DataField = "FormReference"

        ' Bound to the same field as the per-row reimbursement; any totalling comes from the
        ' layout's summary settings.
        txtFldTotalReimbursement.DataField = "ThisReimbursement"
        ' Runs after m_clsData exists and before the first FetchData, so the header values are
        ' read once.
        SetHeader()
    End Sub
    ''' <summary>
    ''' Flattens the issued forms into m_objForms with interim certificates first, then final
    ''' certificates, keeping the order of each GetXxxAt index.
    ''' </summary>
    Private Sub SetForms()
        Dim i As Integer
        Dim intArrayPosition As Integer

        ' With no issued forms, m_objForms stays Nothing, MoveToNextItem reports end of data at
        ' once, and the report has no rows.
        If Not m_objContract.HasIssuedForms Then Exit Sub

        If m_objContract.GetIssuedForms.HasInterimCertificate Then
            For i = 0 To m_objContract.GetIssuedForms.GetInterimCertificateCount - 1
                ' ReDim Preserve grows the array by one slot per certificate and keeps the earlier
                ' entries. intArrayPosition carries over into the final loop, so with 3 interim
                ' and 1 final certificate the interims sit at 0 to 2 and the final at 3, for a
                ' length of 4.
                ReDim Preserve m_objForms(intArrayPosition)
                m_objForms(intArrayPosition) = m_objContract.GetIssuedForms.GetInterimCertificateAt(i)
                intArrayPosition += 1
            Next
        End If

        If m_objContract.GetIssuedForms.HasFinalCertificate Then
            For i = 0 To m_objContract.GetIssuedForms.GetFinalCertificateCount - 1
                ReDim Preserve m_objForms(intArrayPosition)
                m_objForms(intArrayPosition) = m_objContract.GetIssuedForms.GetFinalCertificateAt(i)
                intArrayPosition += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the contract-level values into fields so FetchData can repeat them on every row
    ''' without calling the data class again.
    ''' </summary>
    Private Sub SetHeader()

        m_strIssuer = m_clsData.IssuedTo(False)
        m_strJobReference = m_clsData.ContractReference
        m_strWorksName = m_clsData.WorksName
        m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
        m_strContractorName = m_clsData.ContractorName
        m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        m_strPosessionDate = m_clsData.GetPossessionDate(clsCAFgenData.DateType.LongDate)
        m_strOriginalCompletionDate = m_clsData.GetCompletionDateOriginalOfJob(clsCAFgenData.DateType.LongDate)
        m_strRevisedCompletionDate = m_clsData.GetCompletionDateRevisedOfJob(clsCAFgenData.DateType.LongDate)
        m_decContractSum = m_clsData.ContractSum
        ' The advance total comes from GetTotalAdvancePayment on the contract and is converted
        ' with CDec before being stored.
        m_decAdvancePayment = CDec(GetTotalAdvancePayment(m_objContract))
        ' Previous commitment and previous certified apply only to a job in progress; otherwise
        ' their captions and values are hidden and both amounts stay zero.
        If m_clsData.IsJobInProgress Then
            m_decPrevCommitment = m_clsData.GetPreviousCommitmentsForJIP
            m_decPrevCertified = m_clsData.GetPreviousCertifiedAmountJIP("")
        Else
            txtPrevCommitment.Visible = False
            txtFldPrevCommitment.Visible = False
            txtPrevCertified.Visible = False
            txtFldPrevCertified.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Called once per row. It advances the cursor, computes the row's amounts from the current
    ''' certificate, and writes all 25 fields, including the cached header values.
    ''' </summary>
    Private Sub ActiveReportJobValuation_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim strFormReference As String = ""
        Dim strInstNo As String = ""
        Dim strIssueDate As String = ""
        Dim decValuation As Decimal
        Dim decCertified As Decimal
        Dim decRetention As Decimal
        Dim decGrossValuation As Decimal
        Dim strValuationDate As String = ""

        ' The cursor moves before any data is read; once MoveToNextItem returns False, EOF ends
        ' the report data.
        eArgs.EOF = Not MoveToNextItem()

        ' The index is reduced by one because MoveToNextItem has already incremented it. At EOF
        ' the index did not move, so this reassigns the last certificate again.
        If Not m_objForms Is Nothing Then
            m_clsData.Form = m_objForms(m_intFormIndex - 1)
        End If

        Dim decReimbursement As Decimal

        ' At EOF the locals keep their defaults of empty strings and zeros, while the m_ fields
        ' keep their last values.
        If Not eArgs.EOF Then


            strFormReference = m_clsData.FormReference
            m_strFormDescription = m_clsData.FormDescription

            ' Comparison ignores case because of Option Compare Text. A description matching
            ' neither case keeps its own text and zero row amounts, and it carries the previous
            ' row's adjusted sum and balance forward.
            Select Case m_strFormDescription
                Case STR_FORMNAME_INTERIM_CERTIFICATE, STR_FORMNAME_INTERIM_PAYMENT, STR_FORMNAME_PROGRESS_PAYMENT, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC
                    ' Five interim-style form names collapse into "Interim", so they share one
                    ' category group and the same balance rule.
                    m_strFormDescription = "Interim"

                    strValuationDate = m_clsData.GetValuationDate(clsCAFgenData.DateType.ShortDate)

                    decGrossValuation = m_clsData.GrossValuation()
                    decRetention = m_clsData.RetentionAmount()
                    ' The net figure comes from the data class, given the gross valuation and
                    ' retention just read.
                    decValuation = m_clsData.GetJobValuationNetValuation(decGrossValuation, decRetention)
                    decReimbursement = m_clsData.ReimbursementAmount(True)
                    decCertified = m_clsData.GetAmountCertified()
                    ' Added before the balance is computed, so each row's balance already includes
                    ' its own certificate.
                    m_decCumulativeCertified += decCertified
                    m_decAdjustedSum = m_clsData.GetJobValuationAdjustedSum
                    ' Running balance. Example: adjusted sum 100,000, certified 10,000 then
                    ' 20,000, advance 5,000 and previous certified 0 give 85,000 on the first row
                    ' and 65,000 on the second.
                    m_decOutstanding = m_decAdjustedSum - m_decCumulativeCertified - m_decAdvancePayment - m_decPrevCertified
                Case STR_FORMNAME_FINAL_CERTIFICATE
                    m_strFormDescription = "Final"
                    ' For the final certificate, gross, net and adjusted sum all equal the final
                    ' contract sum, and retention and reimbursement stay zero.
                    decGrossValuation = m_clsData.FinalContractSum
                    decValuation = decGrossValuation
                    m_decAdjustedSum = decGrossValuation
                    Dim decTotalCertified As Decimal
                    ' Job-wide certified plus advance. Example: final sum 120,000, job certified
                    ' 90,000 and advance 5,000 give a total of 95,000, so the certified amount is
                    ' 25,000.
                    decTotalCertified = m_clsData.GetTotalCertifiedAmountInJob() + m_decAdvancePayment
                    decCertified = m_decAdjustedSum - decTotalCertified
                    ' By construction this is always zero: adjusted minus (adjusted minus total
                    ' plus total).
                    m_decOutstanding = m_decAdjustedSum - (decCertified + decTotalCertified)
            End Select

            ' Issue date, instruction number and valuation date are filled for every mapped form,
            ' so the final row also gets a valuation date.
            strIssueDate = m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.ShortDate)
            strInstNo = m_clsData.InstructionNo
            strValuationDate = m_clsData.GetValuationDate(clsCAFgenData.DateType.ShortDate)
        End If

        ' Fields are written on every call, including the EOF call, using whatever the locals and
        ' fields hold.
        Me.Fields("FormReference").Value = strFormReference

        Me.Fields("FormDescription").Value = m_strFormDescription

        ' The issuer is uppercased only at this point; m_strIssuer keeps its original case.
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
        Me.Fields("TotalAdvancePayment").Value = m_decAdvancePayment
        Me.Fields("PrevCommitment").Value = m_decPrevCommitment
        Me.Fields("PrevCertified").Value = m_decPrevCertified

        Me.Fields("InstructionNo").Value = strInstNo
        Me.Fields("IssueDate").Value = strIssueDate
        Me.Fields("ValuationDate").Value = strValuationDate
        Me.Fields("GrossValuation").Value = decGrossValuation
        Me.Fields("Retention").Value = decRetention
        Me.Fields("Certified").Value = decCertified
        Me.Fields("ThisReimbursement").Value = decReimbursement
        Me.Fields("Net").Value = decValuation

        Me.Fields("AdjustedSum").Value = m_decAdjustedSum
        Me.Fields("Balance").Value = m_decOutstanding
    End Sub

    ''' <summary>
    ''' Returns True after moving to the next certificate. Example with 4 forms: calls one to four
    ''' return True and leave the index at 1 to 4, and the fifth returns False with the index still
    ''' 4. A Nothing array returns False at once.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean
        If m_objForms Is Nothing Then
            Return False
        End If
        If m_intFormIndex >= m_objForms.Length Then
            Return False
        Else
            m_intFormIndex = m_intFormIndex + 1
            Return True
        End If
    End Function

    ''' <summary>
    ''' On the page where the page-number box shows the same text as the footer's page-total box,
    ''' the two notes are cleared; on every other page they print.
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        If txtFldPage.Text = txtFldPageTotal2.Text Then
            txtNote1.Text = ""
            txtNote2.Text = ""
        End If
    End Sub

    Private Sub ActiveReportJobValuation_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' LongDate output follows the system culture, and "h:mmtt" adds a 12-hour time with an
        ' AM/PM designator, such as 3:05PM.
        txtFldDate.Text = FormatDateTime(Now, DateFormat.LongDate) & "  " & Format(Now, "h:mmtt")
        ' Runs once at report start, before any FetchData row reads the adjusted sum from the data
        ' class.
        m_clsData.CalculateAdjustedContractSumInContract()
    End Sub

    ''' <summary>
    ''' Hides the retention, reimbursement and valuation-date columns and the category footer for
    ''' the final group. These controls stay hidden for the rest of the run because nothing restores
    ''' them, which only works because final rows come after all interim rows.
    ''' </summary>
    Private Sub GroupHeaderCategory_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeaderCategory.Format
        If m_strFormDescription = "Final" Then
            txtRetention.Visible = False
            txtFldRetention.Visible = False
            txtReimbursement.Visible = False
            txtFldReimbursement.Visible = False
            txtValuationDate.Visible = False
            Line26.Visible = False
            GroupFooterCategory.Visible = False
        End If
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        If m_strFormDescription = "Final" Then
            ' Line30 sits in GroupFooterDetail and is hidden for final rows; like the other hidden
            ' controls, it is never made visible again.
            Line30.Visible = False
        End If
    End Sub

    Private Sub GroupFooterCategory_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterCategory.Format
        ' The total certified comes from the data class for the whole job rather than from the
        ' printed rows, and the adjusted and outstanding totals are blanked so that only certified
        ' and reimbursement totals show.
        txtFldTotalCertified.Value = m_clsData.GetTotalCertifiedAmountInJob()
        txtFldTotalAdjusted.Text = ""
        txtFldTotalOutstanding.Value = ""
    End Sub

    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint

        ' Top values are in inches, in steps of about 0.1875. Each caption and its value get the
        ' same Top, so the six header rows line up, and this runs before every page header prints.
        txtCompletionDateOriginal.Top = 1.188
        txtCompletionDateRevised.Top = 1.375
        txtContractSum.Top = 1.563
        txtTotalAdvance.Top = 1.75
        txtPrevCommitment.Top = 1.938
        txtPrevCertified.Top = 2.125

        txtFldCompletionDateOrg.Top = 1.188
        txtFldCompletionDateRev.Top = 1.375
        txtFldContractSum.Top = 1.563
        txtFldTotalAdvance.Top = 1.75
        txtFldPrevCommitment.Top = 1.938
        txtFldPrevCertified.Top = 2.125

    End Sub
End Class
