' Builds a report that lists a contract's issued forms and, when a global flag allows it, its
' draft forms, with a running balance. The constructor loads the layout, gathers issued forms
' sorted by sequence number and draft forms sorted by draft number, and joins them into one array
' with issued forms first. DataInitialize registers the unbound fields, binds the text boxes and
' caches the header values once. FetchData is then raised once per row: it advances a 1-based
' index, points m_clsData.Form at that form and fills the fields, adding instructions to the
' balance and subtracting certificates. A group break on IsIssued separates the issued and draft
' tables, and Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Imports CAFgenConsts.modPublicValues
Imports CaltaDor

Public Class ActiveReportJobActivity

    Inherits DataDynamics.ActiveReports.ActiveReport
    ''' <summary>
    ''' The sections are declared WithEvents so that the Handles clauses below can attach to them.
    ''' They only point at real sections once InitializeReport has copied them out of the loaded
    ''' layout.
    ''' </summary>
    Private WithEvents ReportHeader As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private WithEvents ReportFooter As DataDynamics.ActiveReports.ReportFooter
    Private Shape1 As DataDynamics.ActiveReports.Shape
    Private txtFldIssuer As DataDynamics.ActiveReports.TextBox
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
    Private txtFldDate As DataDynamics.ActiveReports.TextBox
    Private txtPage As DataDynamics.ActiveReports.TextBox
    Private txtFldPage As DataDynamics.ActiveReports.TextBox
    Private txtFldPageTotal As DataDynamics.ActiveReports.TextBox
    Private txtOf As DataDynamics.ActiveReports.TextBox
    Private txtTotalAdvance As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdvance As DataDynamics.ActiveReports.TextBox
    Private txtPrevCommitment As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevCommitment As DataDynamics.ActiveReports.TextBox
    Private txtPrevCertified As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevCertified As DataDynamics.ActiveReports.TextBox
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFormRef As DataDynamics.ActiveReports.TextBox
    Private txtFormDescription As DataDynamics.ActiveReports.TextBox
    Private txtIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtCumulative As DataDynamics.ActiveReports.TextBox
    Private txtBalance As DataDynamics.ActiveReports.TextBox
    Private txtCertified As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtTableTitle As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldFormRef As DataDynamics.ActiveReports.TextBox
    Private txtFldFormDescription As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtFldCommit As DataDynamics.ActiveReports.TextBox
    Private txtFldCertified As DataDynamics.ActiveReports.TextBox
    Private txtFldBalance As DataDynamics.ActiveReports.TextBox
    Private Line8 As DataDynamics.ActiveReports.Line
    Private Line9 As DataDynamics.ActiveReports.Line
    Private Line10 As DataDynamics.ActiveReports.Line
    Private txtNote1 As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtFldPageTotal2 As DataDynamics.ActiveReports.TextBox
    Private Label2 As DataDynamics.ActiveReports.Label
    Private txtFooter As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' The contract passed to the constructor. The form lists and the total advance payment are
    ''' read from it.
    ''' </summary>
    Private m_objContract As ContractType

    ''' <summary>
    ''' The single row source for FetchData: issued forms first, then draft forms. It stays Nothing
    ''' when neither list has any entries.
    ''' </summary>
    Private m_objForms() As Object
    ''' <summary>
    ''' Issued forms of every type, sorted by sequence number. It is Nothing when the contract has
    ''' none.
    ''' </summary>
    Private m_objIssuedForms() As Object
    ''' <summary>
    ''' Draft forms sorted by draft number. It is filled only when g_blnIncludeDraft is True at
    ''' construction time.
    ''' </summary>
    Private m_objDraftForms() As Object

    ''' <summary>
    ''' Number of rows fetched so far, starting at 0. After MoveToNextItem the current form sits at
    ''' m_intFormIndex - 1.
    ''' </summary>
    Private m_intFormIndex As Integer
    ''' <summary>
    ''' Shared data helper. FetchData repoints its Form property at each row's form, so the per-form
    ''' calls such as FormCode and GetTotalNetValueInForm read the current row.
    ''' </summary>
    Private m_clsData As clsCAFgenData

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
    ''' <summary>
    ''' Running total kept across rows in fetch order: each instruction's net value is added and
    ''' each certificate's net value is subtracted. Each row's Balance therefore depends on every
    ''' row fetched before it.
    ''' </summary>
    Private m_decBalance As Decimal
    Private m_decCumulativeNet As Decimal
    Private m_decAdvancePayment As Decimal
    ''' <summary>
    ''' Stays at zero unless the job is in progress, so it then has no effect on the Balance
    ''' formula.
    ''' </summary>
    Private m_decPrevCommitment As Decimal
    Private m_decPrevCertified As Decimal

    ''' <summary>
    ''' Builds the report in a fixed order. The layout is loaded first, because the text boxes used
    ''' at the end of this method are Nothing until InitializeReport has run.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(contract As ContractType)
        MyBase.New()

        ' The section fields are cleared here and then reassigned from the loaded layout by
        ' InitializeReport.
        Me.ReportHeader = Nothing
        Me.PageHeader = Nothing
        Me.GroupHeader1 = Nothing
        Me.Detail = Nothing
        Me.GroupFooter1 = Nothing
        Me.PageFooter = Nothing
        Me.ReportFooter = Nothing

        InitializeReport()

        m_objContract = contract
        m_clsData = New clsCAFgenData(contract, Nothing, False)


        ' SetForms concatenates the other two arrays, so it must run after both of them.
        SetIssuedForms()
        SetDraftForms()
        SetForms()

        ' Prefixes the number format with the text returned by GetCurrency. With a prefix P, the
        ' value 1234.5 prints as "P 1,234.50". Only these four header boxes are formatted here;
        ' the per-row money boxes keep whatever format the layout gives them.
        txtFldContractSum.OutputFormat = m_clsData.GetCurrency & " #,##0.00"
        txtFldPrevCertified.OutputFormat = m_clsData.GetCurrency & " #,##0.00"
        txtFldPrevCommitment.OutputFormat = m_clsData.GetCurrency & " #,##0.00"
        txtFldTotalAdvance.OutputFormat = m_clsData.GetCurrency & " #,##0.00"

    End Sub

    ''' <summary>
    ''' Loads the layout resource CAFgenEditor.ActiveReportJobActivity.rpx, which is embedded in the
    ''' assembly of this type. It then looks up each section by name and each control by its
    ''' position inside its section. The indices below must match the order of controls in that
    ''' layout. If a control is moved or inserted there, these casts pick up the wrong control, or
    ''' throw InvalidCastException when the type differs.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportJobActivity.rpx")
        Me.ReportHeader = CType(Me.Sections("ReportHeader"), DataDynamics.ActiveReports.ReportHeader)
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.ReportFooter = CType(Me.Sections("ReportFooter"), DataDynamics.ActiveReports.ReportFooter)
        ' The first 29 controls, indices 0 to 28, belong to the page header: the contract summary
        ' block, the date and the page numbering.
        Me.Shape1 = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.Shape)
        Me.txtFldIssuer = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtStartSite = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtCompletionDateOriginal = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtCompletionDateRevised = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtContractSum = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFldStartDate = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDateOrg = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCompletionDateRev = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSum = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldDate = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtPage = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPage = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPageTotal = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtOf = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtTotalAdvance = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAdvance = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevCommitment = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevCommitment = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevCertified = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevCertified = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        ' The group header holds the column captions and the table title. GroupHeader1_Format
        ' rewrites these for the draft group.
        Me.txtIssueDate = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFormRef = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFormDescription = CType(Me.GroupHeader1.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtIssueNo = CType(Me.GroupHeader1.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtCumulative = CType(Me.GroupHeader1.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtBalance = CType(Me.GroupHeader1.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtCertified = CType(Me.GroupHeader1.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.GroupHeader1.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtTableTitle = CType(Me.GroupHeader1.Controls(8), DataDynamics.ActiveReports.TextBox)
        ' The detail row: seven bound values and three divider lines. Line10 goes with the balance
        ' column and is hidden for drafts.
        Me.txtFldIssueDate = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFormRef = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFormDescription = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueNo = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCommit = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldCertified = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldBalance = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line8 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Line)
        Me.Line10 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.Line)
        ' The page footer notes are cleared on the last page by PageFooter_BeforePrint, which
        ' compares the text of txtFldPage with the text of txtFldPageTotal2.
        Me.txtNote1 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPageTotal2 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Label2 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Label)
        ' The report footer controls are only mapped here; no code in this class changes them.
        Me.txtFooter = CType(Me.ReportFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.ReportFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.ReportFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
    End Sub
    ''' <summary>
    ''' Sets up unbound mode. Each name added to Fields becomes a column that FetchData fills for
    ''' every record, and each text box shows the field named in its DataField. The header values
    ''' are repeated on every record so that the page header always has them to display.
    ''' </summary>
    Private Sub ActiveReportJobActivity_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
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
        Me.Fields.Add("TotalAdvancePayment")
        Me.Fields.Add("PrevCommitment")
        Me.Fields.Add("PrevCertified")

        Me.Fields.Add("IssueDate")
        Me.Fields.Add("InstructionNo")
        Me.Fields.Add("FormReference")
        Me.Fields.Add("FormDescription")
        Me.Fields.Add("Commitments")
        Me.Fields.Add("Certified")
        Me.Fields.Add("Balance")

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
        Me.txtFldTotalAdvance.DataField = "TotalAdvancePayment"
        Me.txtFldPrevCommitment.DataField = "PrevCommitment"
        Me.txtFldPrevCertified.DataField = "PrevCertified"

        Me.txtFldIssueDate.DataField = "IssueDate"
        Me.txtFldIssueNo.DataField = "InstructionNo"
        Me.txtFldFormRef.DataField = "FormReference"
        Me.txtFldFormDescription.DataField = "FormDescription"
        Me.txtFldCommit.DataField = "Commitments"
        Me.txtFldCertified.DataField = "Certified"
        Me.txtFldBalance.DataField = "Balance"

        ' Starts a new group whenever IsIssued changes between rows. Because m_objForms lists
        ' issued forms before drafts, the issued rows and the draft rows each form one contiguous
        ' block under their own header.
        Me.GroupHeader1.DataField = "IsIssued"

        ' Runs after the controls exist, because it may hide header controls. It must also run
        ' before any FetchData call, since the cached values it sets are copied into every row.
        SetReportHeader()

    End Sub
    ''' <summary>
    ''' Reads the contract-level values once and caches them in fields, so that FetchData copies the
    ''' same values into each record. The dates use the long date form.
    ''' </summary>
    Private Sub SetReportHeader()
        Me.m_strIssuer = Me.m_clsData.GetIssueAuthorityName(False)
        Me.m_strJobReference = Me.m_clsData.ContractReference
        Me.m_strWorksName = Me.m_clsData.WorksName
        Me.m_strWorksAdd = Me.m_clsData.GetFormAddress(AddressType.Works, False)
        Me.m_strContractorName = Me.m_clsData.ContractorName
        Me.m_strContractorAdd = Me.m_clsData.GetFormAddress(AddressType.Contractor, False)
        Me.m_strPosessionDate = Me.m_clsData.GetPossessionDate(clsCAFgenData.DateType.LongDate)
        Me.m_strOriginalCompletionDate = Me.m_clsData.GetCompletionDateOriginalOfJob(clsCAFgenData.DateType.LongDate)
        Me.m_strRevisedCompletionDate = Me.m_clsData.GetCompletionDateRevisedOfJob(clsCAFgenData.DateType.LongDate)
        Me.m_decContractSum = CDec(Me.m_clsData.ContractSum)

        ' The total advance payment comes from the contract itself rather than from m_clsData. It
        ' is subtracted in every row's Balance.
        Me.m_decAdvancePayment = modPublicMethods.GetTotalAdvancePayment(m_objContract)

        ' Only a job in progress gets previous commitment and previous certified figures.
        ' Otherwise both labels and both values are hidden, and the two decimals stay at zero, so
        ' the Balance formula reduces to the running total plus the contract sum minus the
        ' advance.
        If Me.m_clsData.IsJobInProgress = True Then

            Me.m_decPrevCommitment = Me.m_clsData.GetPreviousCommitmentsForJIP
            Me.m_decPrevCertified = Me.m_clsData.GetPreviousCertifiedAmountJIP("")
        Else
            Me.txtPrevCommitment.Visible = False
            Me.txtFldPrevCommitment.Visible = False
            Me.txtPrevCertified.Visible = False
            Me.txtFldPrevCertified.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Appends every issued form of each type to m_objIssuedForms and then sorts the whole array by
    ''' sequence number. m counts the entries appended so far, and ReDim Preserve grows the array by
    ''' one slot before each entry. If the contract has no issued forms, or every type count is
    ''' zero, the array stays Nothing. The fixed order of the type blocks only decides the order
    ''' before the sort.
    ''' </summary>
    Private Sub SetIssuedForms()
        Dim i As Integer
        Dim m As Integer

        If Me.m_objContract.HasIssuedForms = True Then

            If Me.m_objContract.GetIssuedForms.HasArchitectsInstruction = True Then
                ' A count of zero gives an upper bound of -1, so the loop body does not run.
                For i = 0 To Me.m_objContract.GetIssuedForms.GetArchitectsInstructionCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetArchitectsInstructionAt(i)
                    m = m + 1
                Next
            End If
            
            If Me.m_objContract.GetIssuedForms.HasCertificateOfCompletionOfMakingGoodDefects = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(i)

                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasCertificateOfNonCompletion() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetCertificateOfNonCompletionCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetCertificateOfNonCompletionAt(i)

                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasCertificateOfPracticalCompletion() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetCertificateOfPracticalCompletionCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetCertificateOfPracticalCompletionAt(i)

                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasClerkOfWorksDirection() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetClerkOfWorksDirectionCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetClerkOfWorksDirectionAt(i)

                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasFailureToCompleteNSCWorks() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetFailureToCompleteNSCWorksCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetFailureToCompleteNSCWorksAt(i)

                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasFailureToProvideProofOfPaymentToNSC() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetFailureToProvideProofOfPaymentToNSCCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetFailureToProvideProofOfPaymentToNSCAt(i)

                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasFinalCertificate() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetFinalCertificateCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetFinalCertificateAt(i)

                    m = m + 1
                Next
            End If

            If Me.m_objContract.GetIssuedForms.HasInterimCertificate() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetInterimCertificateCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetInterimCertificateAt(i)

                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasNotificationToNSC() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetNotificationToNSCCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetNotificationToNSCAt(i)

                    m = m + 1
                Next
            End If

            If Me.m_objContract.GetIssuedForms.HasPartialPossessionByEmployer() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetPartialPossessionByEmployerCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetPartialPossessionByEmployerAt(i)

                    m = m + 1
                Next
            End If


            If Me.m_objContract.GetIssuedForms.HasPracticalCompletionNSCWorks() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetPracticalCompletionNSCWorksCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetPracticalCompletionNSCWorksAt(i)

                    m = m + 1
                Next
            End If

            If Me.m_objContract.GetIssuedForms.HasRevisionToCompletionDate() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetRevisionToCompletionDateCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetRevisionToCompletionDateAt(i)
                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasStatementOfReimbursement() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetStatementOfReimbursementCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetStatementOfReimbursementAt(i)
                    m = m + 1
                Next
            End If
            If Me.m_objContract.GetIssuedForms.HasStatementOfRetention() = True Then
                For i = 0 To Me.m_objContract.GetIssuedForms.GetStatementOfRetentionCount - 1
                    ReDim Preserve Me.m_objIssuedForms(m)
                    Me.m_objIssuedForms(m) = Me.m_objContract.GetIssuedForms.GetStatementOfRetentionAt(i)
                    m = m + 1
                Next
            End If

            ' Array.Sort throws on a Nothing array, so the sort only runs when at least one form
            ' was collected. clsComparer orders the mixed form objects by their sequence numbers.
            If Not IsNothing(Me.m_objIssuedForms) Then
                Dim objSort As New CAFgenConsts.clsComparer(CAFgenConsts.modPublicValues.SortType.SequenceNumber)
                Array.Sort(Me.m_objIssuedForms, objSort)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same collection pattern as SetIssuedForms, but for drafts. It is gated on the global
    ''' g_blnIncludeDraft as read during construction, so changing the flag afterwards does not
    ''' change this report. The drafts are sorted by draft number instead of sequence number.
    ''' </summary>
    Private Sub SetDraftForms()
        Dim i As Integer
        Dim m As Integer


        If modPublicMethods.g_blnIncludeDraft = True Then
            If Me.m_objContract.HasDraftForms = True Then


                If Me.m_objContract.GetDraftForms.HasArchitectsInstruction = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetArchitectsInstructionCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetArchitectsInstructionAt(i)
                        m = m + 1
                    Next
                End If

                If Me.m_objContract.GetDraftForms.HasCertificateOfCompletionOfMakingGoodDefects = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(i)
                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasCertificateOfNonCompletion() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetCertificateOfNonCompletionCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetCertificateOfNonCompletionAt(i)
                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasCertificateOfPracticalCompletion() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetCertificateOfPracticalCompletionCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetCertificateOfPracticalCompletionAt(i)

                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasClerkOfWorksDirection() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetClerkOfWorksDirectionCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetClerkOfWorksDirectionAt(i)

                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasFailureToCompleteNSCWorks() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetFailureToCompleteNSCWorksCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetFailureToCompleteNSCWorksAt(i)

                        m = m + 1
                    Next
                End If

                If Me.m_objContract.GetDraftForms.HasFailureToProvideProofOfPaymentToNSC() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetFailureToProvideProofOfPaymentToNSCCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetFailureToProvideProofOfPaymentToNSCAt(i)

                        m = m + 1
                    Next
                End If


                If Me.m_objContract.GetDraftForms.HasFinalCertificate() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetFinalCertificateCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetFinalCertificateAt(i)

                        m = m + 1
                    Next
                End If


                If Me.m_objContract.GetDraftForms.HasInterimCertificate() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetInterimCertificateCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetInterimCertificateAt(i)

                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasNotificationToNSC() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetNotificationToNSCCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetNotificationToNSCAt(i)

                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasPartialPossessionByEmployer() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetPartialPossessionByEmployerCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetPartialPossessionByEmployerAt(i)

                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasPracticalCompletionNSCWorks() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetPracticalCompletionNSCWorksCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetPracticalCompletionNSCWorksAt(i)

                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasRevisionToCompletionDate() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetRevisionToCompletionDateCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetRevisionToCompletionDateAt(i)
                        m = m + 1
                    Next
                End If

                If Me.m_objContract.GetDraftForms.HasStatementOfReimbursement() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetStatementOfReimbursementCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetStatementOfReimbursementAt(i)
                        m = m + 1
                    Next
                End If
                If Me.m_objContract.GetDraftForms.HasStatementOfRetention() = True Then
                    For i = 0 To Me.m_objContract.GetDraftForms.GetStatementOfRetentionCount - 1
                        ReDim Preserve Me.m_objDraftForms(m)
                        Me.m_objDraftForms(m) = Me.m_objContract.GetDraftForms.GetStatementOfRetentionAt(i)
                        m = m + 1
                    Next
                End If

                ' Skips the sort when no draft was collected, because Array.Sort rejects a Nothing
                ' array.
                If Not IsNothing(Me.m_objDraftForms) Then
                    Dim objSort As New CAFgenConsts.clsComparer(CAFgenConsts.modPublicValues.SortType.DraftNumber)
                    Array.Sort(Me.m_objDraftForms, objSort)
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Concatenates the issued forms followed by the drafts into m_objForms. For example, 3 issued
    ''' forms and 2 drafts give indices 0 to 2 for the issued forms and 3 to 4 for the drafts. If
    ''' both source arrays are Nothing, m_objForms stays Nothing and the report gets no rows.
    ''' </summary>
    Private Sub SetForms()

        Dim i As Integer
        Dim m As Integer

        Try

            If Not Me.m_objIssuedForms Is Nothing Then
                For i = 0 To Me.m_objIssuedForms.Length - 1
                    ReDim Preserve Me.m_objForms(m)
                    Me.m_objForms(m) = Me.m_objIssuedForms(i)
                    m = m + 1
                Next
            End If

            If Not Me.m_objDraftForms Is Nothing Then
                For i = 0 To Me.m_objDraftForms.Length - 1
                    ReDim Preserve Me.m_objForms(m)
                    Me.m_objForms(m) = Me.m_objDraftForms(i)
                    m = m + 1
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Raised once per record. It sets EOF when there are no more forms; otherwise it fills the row
    ''' fields for form m_intFormIndex - 1 and updates the running balance before the Balance field
    ''' is computed.
    ''' </summary>
    Private Sub ActiveReportJobActivity_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
        Dim strIssueNo As String = ""
        Dim strIssueDate As String = ""
        Dim decTotalNet As Decimal
        Dim strFormRef As String = ""
        Dim strFormDescrip As String = ""

        ' MoveToNextItem advances the index before the form is read. This is why every access
        ' below subtracts one from m_intFormIndex.
        eArgs.EOF = Not MoveToNextItem()

        ' On the call that ends the data, the index already equals the array length, so this still
        ' points at the last form and never runs past the end.
        If Not Me.m_objForms Is Nothing Then Me.m_clsData.Form = Me.m_objForms(Me.m_intFormIndex - 1)

        If eArgs.EOF = False Then

            ' The date is read through m_clsData, so it must come after Form has been set for this
            ' row.
            strIssueDate = Me.m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.ShortDate)
            With Me.m_objForms(Me.m_intFormIndex - 1)

                ' Issued forms show their sequence number. A draft shows "D" followed by its draft
                ' number when that number is non-zero, so draft 4 shows as "D4". A draft with a
                ' zero or missing draft number falls back to its sequence number.
                If Me.m_clsData.IsFormIssued = True Then
                    strIssueNo = .GetSeqNumber.Value
                Else
                    If .HasDraftNumber = True Then
                        If .GetDraftNumber.Value <> 0 Then
                            strIssueNo = "D" & .GetDraftNumber.Value
                        Else
                            strIssueNo = .GetSeqNumber.Value
                        End If
                    Else
                        strIssueNo = .GetSeqNumber.Value
                    End If
                End If

            End With

            strFormRef = Me.m_clsData.FormCode
            strFormDescrip = Me.m_clsData.FormDescription

            Me.m_clsData.GetTotalOmissionsInForm()
            Me.m_clsData.GetTotalAdditionsInForm()

            decTotalNet = Me.m_clsData.GetTotalNetValueInForm

            ' The description decides the column. Instructions put their net value under
            ' Commitments and raise the balance. The certificate and payment kinds put it under
            ' Certified and lower the balance. Every other form leaves both columns blank and the
            ' balance unchanged. Option Compare Text makes these matches case-insensitive.
            Select Case Me.m_clsData.FormDescription
                Case STR_FORMNAME_INSTRUCTION_GENERIC
                    Me.Fields("Commitments").Value = decTotalNet
                    Me.m_decBalance += decTotalNet
                    Me.Fields("Certified").Value = ""
                Case STR_FORMNAME_ARCHITECTS_INSTRUCTION
                    Me.Fields("Commitments").Value = decTotalNet
                    Me.m_decBalance += decTotalNet
                    Me.Fields("Certified").Value = ""
                Case STR_FORMNAME_INTERIM_CERTIFICATE, STR_FORMNAME_INTERIM_PAYMENT, _
                     STR_FORMNAME_PROGRESS_PAYMENT, STR_FORMNAME_FINAL_CERTIFICATE, _
                     STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC

                    Me.Fields("Certified").Value = decTotalNet
                    Me.m_decBalance -= decTotalNet
                    Me.Fields("Commitments").Value = ""
                Case Else
                    Me.Fields("Commitments").Value = ""
                    Me.Fields("Certified").Value = ""
            End Select

        End If


            ' The group key is only set when a form is current. With no forms at all,
            ' m_clsData.Form is never assigned here.
            If Not Me.m_clsData.Form Is Nothing Then
                Me.Fields("IsIssued").Value = Me.m_clsData.IsFormIssued
            End If

            ' These assignments run on every call, including the final call that sets EOF. The
            ' issuer name is forced to upper case.
            Me.Fields("IssuedByName").Value = UCase$(m_strIssuer)
            Me.Fields("JobReference").Value = Me.m_strJobReference
            Me.Fields("WorksName").Value = Me.m_strWorksName
            Me.Fields("WorksAdd").Value = Me.m_strWorksAdd
            Me.Fields("ContractorName").Value = Me.m_strContractorName
            Me.Fields("ContractorAdd").Value = Me.m_strContractorAdd
            Me.Fields("PossessionDate").Value = Me.m_strPosessionDate
            Me.Fields("OriginalCompletionDate").Value = Me.m_strOriginalCompletionDate
            Me.Fields("RevisedCompletionDate").Value = Me.m_strRevisedCompletionDate
            Me.Fields("ContractSum").Value = Me.m_decContractSum
            Me.Fields("TotalAdvancePayment").Value = Me.m_decAdvancePayment
            Me.Fields("PrevCommitment").Value = Me.m_decPrevCommitment
            Me.Fields("PrevCertified").Value = Me.m_decPrevCertified
            Me.Fields("IssueDate").Value = strIssueDate
            Me.Fields("InstructionNo").Value = strIssueNo
            Me.Fields("FormReference").Value = strFormRef
            Me.Fields("FormDescription").Value = strFormDescrip

            ' Balance is the running total plus the contract sum and previous commitments, less
            ' advance payment and previous certified. For example, with a sum of 100,000, an advance
            ' of 5,000, previous commitments of 2,000 and previous certified of 10,000, an
            ' instruction netting 3,000 gives 3,000 + 100,000 + 2,000 - 5,000 - 10,000 = 90,000. A
            ' following certificate netting 20,000 leaves the running total at -17,000, so the row
            ' shows 70,000.
            Me.Fields("Balance").Value = Me.m_decBalance + Me.m_decContractSum - Me.m_decAdvancePayment + Me.m_decPrevCommitment - Me.m_decPrevCertified

    End Sub

    ''' <summary>
    ''' Returns True and advances the index while forms remain, and returns False once every form
    ''' has been fetched. With two forms, successive calls return True (index 1), True (index 2) and
    ''' then False. When m_objForms is Nothing, no Return is reached and the function yields the
    ''' Boolean default False, so the first fetch ends the data.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean

        If Not Me.m_objForms Is Nothing Then
            If Me.m_intFormIndex >= Me.m_objForms.Length Then
                Return False
            Else
                Me.m_intFormIndex += 1
                Return True
            End If
        End If

    End Function

    ''' <summary>
    ''' On the page where the page number text equals the total-pages text, that is the last page,
    ''' the two page-footer notes are blanked. Earlier pages keep them.
    ''' </summary>
    Private Sub PageFooter_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter.BeforePrint

        If txtFldPage.Text = txtFldPageTotal2.Text Then
            txtNote1.Text = ""
            txtNote2.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Stamps the report once, at start, with the current long date followed by a 12-hour time. For
    ''' example, 15:05 becomes "3:05PM", because h has no leading zero and tt appends the AM/PM
    ''' designator.
    ''' </summary>
    Private Sub ActiveReportJobActivity_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart

        Me.txtFldDate.Text = FormatDateTime(Now(), DateFormat.LongDate) & "  " & Format(Now(), "h:mmtt")

    End Sub

    ''' <summary>
    ''' Runs for each group header. The issued group gets its title only. The draft group also
    ''' relabels two column captions and hides the Balance caption, the value and its divider line.
    ''' Nothing here makes them visible again, so the issued-before-draft order of m_objForms keeps
    ''' the issued table intact.
    ''' </summary>
    Private Sub GroupHeader1_Format(sender As System.Object, e As System.EventArgs) Handles GroupHeader1.Format
        If Me.Fields("IsIssued").Value = True Then
            Me.txtTableTitle.Text = "Issued forms"
        Else
            Me.txtTableTitle.Text = "Draft forms"
            Me.txtIssueDate.Text = "Date"
            Me.txtIssueNo.Text = "No."
            Me.txtBalance.Visible = False
            Me.txtFldBalance.Visible = False
            Me.Line10.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Pins each caption and its value to the same Top before every page header prints, with rows
    ''' spaced about 0.1875 layout units apart. This keeps each pair aligned regardless of where the
    ''' layout file places them. The last two rows are the ones SetReportHeader may hide.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader.BeforePrint
        Me.txtCompletionDateOriginal.Top = 1.188
        Me.txtCompletionDateRevised.Top = 1.375
        Me.txtContractSum.Top = 1.563
        Me.txtTotalAdvance.Top = 1.75
        Me.txtPrevCommitment.Top = 1.938
        Me.txtPrevCertified.Top = 2.125
        Me.txtFldCompletionDateOrg.Top = 1.188
        Me.txtFldCompletionDateRev.Top = 1.375
        Me.txtFldContractSum.Top = 1.563
        Me.txtFldTotalAdvance.Top = 1.75
        Me.txtFldPrevCommitment.Top = 1.938
        Me.txtFldPrevCertified.Top = 2.125
    End Sub

End Class
