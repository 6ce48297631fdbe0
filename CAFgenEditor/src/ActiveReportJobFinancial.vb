' Builds an ActiveReports financial summary for one contract. The summary lists instruction
' groups, then interim certificates, then final certificates, with contract header details and
' running balances. The constructor collects every entry into one object array. DataInitialize
' declares unbound fields and captures the header values. Each FetchData call then advances a
' 1-based cursor, points the shared clsCAFgenData at the current entry, and fills the fields for
' that row. Format and BeforePrint handlers relabel columns and show or hide controls depending on
' whether the latest row is an instruction or a certificate. The report footer embeds a
' subcontract subreport for the same contract. Option Compare Text makes every string comparison
' here case-insensitive, including the Select Case tests on form names and the "Final" check.
Option Compare Text

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFgenConsts

Public Class ActiveReportJobFinancial
    Inherits DataDynamics.ActiveReports.ActiveReport
    <CLSCompliant(False)>
    Public Sub New(ByVal contract As ContractType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeReport()

        ''Add any initialization after the InitializeReport() call
        m_objContract = contract

        m_clsData = New clsCAFgenData(contract, Nothing, False)

        SetForms()

    End Sub

    ''' <summary>
    ''' Sections are declared WithEvents so the Format and BeforePrint handlers below can attach to
    ''' them through Handles clauses.
    ''' </summary>
    Private WithEvents ReportHeader As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents GroupHeaderCategory As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupHeaderSubCategory As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupHeaderDetail As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooterDetail As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents GroupFooterSubCategory As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents GroupFooterCategory As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private WithEvents ReportFooter As DataDynamics.ActiveReports.ReportFooter
    ''' <summary>
    ''' Every control field below is filled by position in InitializeReport rather than by name.
    ''' </summary>
    Private Shape2 As DataDynamics.ActiveReports.Shape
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
    Private txtFormOfContract As DataDynamics.ActiveReports.TextBox
    Private txtFldFormOfContract As DataDynamics.ActiveReports.TextBox
    Private Line36 As DataDynamics.ActiveReports.Line
    Private Line37 As DataDynamics.ActiveReports.Line
    Private Shape4 As DataDynamics.ActiveReports.Shape
    Private txtTotalAdvancePayment As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdvancePayment As DataDynamics.ActiveReports.TextBox
    Private Line39 As DataDynamics.ActiveReports.Line
    Private txtPoundHeader1 As DataDynamics.ActiveReports.TextBox
    Private txtPoundHeader2 As DataDynamics.ActiveReports.TextBox
    Private txtPrevCertified As DataDynamics.ActiveReports.TextBox
    Private txtFldPrevCertified As DataDynamics.ActiveReports.TextBox
    Private txtPayments As DataDynamics.ActiveReports.TextBox
    Private txtOmit As DataDynamics.ActiveReports.TextBox
    Private txtAdd As DataDynamics.ActiveReports.TextBox
    Private txtNet As DataDynamics.ActiveReports.TextBox
    Private txtSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtFldFormDescription As DataDynamics.ActiveReports.TextBox
    Private txtReimbursement As DataDynamics.ActiveReports.TextBox
    Private Shape5 As DataDynamics.ActiveReports.Shape
    Private txtAdjustedContractSum As DataDynamics.ActiveReports.TextBox
    Private txtFldAdjustedContractSum As DataDynamics.ActiveReports.TextBox
    Private Line40 As DataDynamics.ActiveReports.Line
    Private Line41 As DataDynamics.ActiveReports.Line
    Private Line42 As DataDynamics.ActiveReports.Line
    Private txtPoundHeader3 As DataDynamics.ActiveReports.TextBox
    Private txtFldSubCategory As DataDynamics.ActiveReports.TextBox
    Private Line35 As DataDynamics.ActiveReports.Line
    Private txtFldNet As DataDynamics.ActiveReports.TextBox
    Private txtFldOmit As DataDynamics.ActiveReports.TextBox
    Private txtFldAdd As DataDynamics.ActiveReports.TextBox
    Private Line31 As DataDynamics.ActiveReports.Line
    Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldReimbursement As DataDynamics.ActiveReports.TextBox
    Private Shape3 As DataDynamics.ActiveReports.Shape
    Private txtFldTotalOmit As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalAdd As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalNet As DataDynamics.ActiveReports.TextBox
    Private txtFldBalance As DataDynamics.ActiveReports.TextBox
    Private Line32 As DataDynamics.ActiveReports.Line
    Private Line33 As DataDynamics.ActiveReports.Line
    Private txtTotalLabel As DataDynamics.ActiveReports.TextBox
    Private txtFldTotalReimbursement As DataDynamics.ActiveReports.TextBox
    Private txtPoundFooter1 As DataDynamics.ActiveReports.TextBox
    Private txtFldPageTotal2 As DataDynamics.ActiveReports.TextBox
    Private Label2 As DataDynamics.ActiveReports.Label
    Private txtFooter As DataDynamics.ActiveReports.TextBox
    Private SubReport1 As DataDynamics.ActiveReports.SubReport
    ''' <summary>
    ''' The contract passed to the constructor; it is reused for advance payment totals and for the
    ''' footer subreport.
    ''' </summary>
    Private m_objContract As ContractType
    ''' <summary>
    ''' Entries in fetch order: instruction groups first, then interim certificates, then final
    ''' certificates. It stays Nothing when the contract yields none of these.
    ''' </summary>
    Private m_objForms() As Object
    ''' <summary>
    ''' A 1-based cursor into m_objForms. It is 0 before the first fetch, so the current entry is
    ''' always at m_intFormIndex - 1.
    ''' </summary>
    Private m_intFormIndex As Integer
    Private m_clsData As clsCAFgenData

    Private m_strIssuer As String
    Private m_strJobReference As String
    Private m_strWorksName As String
    Private m_strWorksAdd As String
    Private m_strContractorName As String
    Private m_strContractorAdd As String
    Private m_strFormOfContract As String
    Private m_strPosessionDate As String
    Private m_strOriginalCompletionDate As String
    Private m_strRevisedCompletionDate As String
    Private m_decContractSum As Decimal
    Private m_strFormMainDescription As String
    Private m_strFormLabel As String
    ''' <summary>
    ''' Starts as the contract sum in SetReportHeader and is recomputed for every fetched row before
    ''' being written to the Balance field.
    ''' </summary>
    Private m_decBalance As Decimal
    ''' <summary>
    ''' The instruction groups, which occupy the first positions of m_objForms, so the same cursor
    ''' can index both arrays while instruction rows are being read.
    ''' </summary>
    Private m_sttInstructionTypes() As modPublicMethods.sttInstructionGroup
    Private m_decAdvancePayment As Decimal
    ''' <summary>
    ''' Initially the final contract sum, but FetchData overwrites it with contract sum plus issued
    ''' net whenever no final certificate is issued. The new value persists into later rows.
    ''' </summary>
    Private m_decAdjustedSum As Decimal
    ''' <summary>
    ''' Set to True in SetForms when the issued forms contain at least one final certificate.
    ''' </summary>
    Private m_blnIsFinalCertExist As Boolean
    ''' <summary>
    ''' Filled only for a job in progress. Otherwise it stays 0 and its controls are hidden.
    ''' </summary>
    Private m_decPrevCertified As Decimal

#Region " ActiveReports Designer generated code "

    '''<summary>
    '''Methods handling events for the ActiveReports designer
    '''</summary>
    Public Sub InitializeReport()
        ' Loads the layout from the embedded resource. The Controls(n) indices below must follow
        ' the control order saved in that layout, so reordering controls in the designer changes
        ' which object each field receives.
        Me.LoadLayout(Me.GetType(), "CAFgenEditor.ActiveReportJobFinancial.rpx")
        Me.ReportHeader = Me.Sections("ReportHeader")
        Me.PageHeader = Me.Sections("PageHeader")
        Me.GroupHeaderCategory = Me.Sections("GroupHeaderCategory")
        Me.GroupHeaderSubCategory = Me.Sections("GroupHeaderSubCategory")
        Me.GroupHeaderDetail = Me.Sections("GroupHeaderDetail")
        Me.Detail = Me.Sections("Detail")
        Me.GroupFooterDetail = Me.Sections("GroupFooterDetail")
        Me.GroupFooterSubCategory = Me.Sections("GroupFooterSubCategory")
        Me.GroupFooterCategory = Me.Sections("GroupFooterCategory")
        Me.PageFooter = Me.Sections("PageFooter")
        Me.ReportFooter = Me.Sections("ReportFooter")
        Me.Shape2 = Me.PageHeader.Controls(0)
        Me.Shape1 = Me.PageHeader.Controls(1)
        Me.txtJobRef = Me.PageHeader.Controls(2)
        Me.txtContractor = Me.PageHeader.Controls(3)
        Me.txtStartSite = Me.PageHeader.Controls(4)
        Me.txtCompletionDateOriginal = Me.PageHeader.Controls(5)
        Me.txtCompletionDateRevised = Me.PageHeader.Controls(6)
        Me.txtContractSum = Me.PageHeader.Controls(7)
        Me.txtFldJobRef = Me.PageHeader.Controls(8)
        Me.txtFldWorksName = Me.PageHeader.Controls(9)
        Me.txtFldWorksAdd = Me.PageHeader.Controls(10)
        Me.txtFldContractorName = Me.PageHeader.Controls(11)
        Me.txtFldContractorAdd = Me.PageHeader.Controls(12)
        Me.txtFldStartDate = Me.PageHeader.Controls(13)
        Me.txtFldCompletionDateOrg = Me.PageHeader.Controls(14)
        Me.txtFldCompletionDateRev = Me.PageHeader.Controls(15)
        Me.txtFldContractSum = Me.PageHeader.Controls(16)
        Me.txtFormHeading = Me.PageHeader.Controls(17)
        Me.txtFldIssuer = Me.PageHeader.Controls(18)
        Me.txtFldDate = Me.PageHeader.Controls(19)
        Me.txtPage = Me.PageHeader.Controls(20)
        Me.txtFldPage = Me.PageHeader.Controls(21)
        Me.txtFldPageTotal = Me.PageHeader.Controls(22)
        Me.txtOf = Me.PageHeader.Controls(23)
        Me.txtFormOfContract = Me.PageHeader.Controls(24)
        Me.txtFldFormOfContract = Me.PageHeader.Controls(25)
        Me.Line36 = Me.PageHeader.Controls(26)
        Me.Line37 = Me.PageHeader.Controls(27)
        Me.Shape4 = Me.PageHeader.Controls(28)
        Me.txtTotalAdvancePayment = Me.PageHeader.Controls(29)
        Me.txtFldTotalAdvancePayment = Me.PageHeader.Controls(30)
        Me.Line39 = Me.PageHeader.Controls(31)
        Me.txtPoundHeader1 = Me.PageHeader.Controls(32)
        Me.txtPoundHeader2 = Me.PageHeader.Controls(33)
        Me.txtPrevCertified = Me.PageHeader.Controls(34)
        Me.txtFldPrevCertified = Me.PageHeader.Controls(35)
        Me.txtPayments = Me.GroupHeaderCategory.Controls(0)
        Me.txtOmit = Me.GroupHeaderCategory.Controls(1)
        Me.txtAdd = Me.GroupHeaderCategory.Controls(2)
        Me.txtNet = Me.GroupHeaderCategory.Controls(3)
        Me.txtSerialNo = Me.GroupHeaderCategory.Controls(4)
        Me.txtIssueNo = Me.GroupHeaderCategory.Controls(5)
        Me.txtFldFormDescription = Me.GroupHeaderCategory.Controls(6)
        Me.txtReimbursement = Me.GroupHeaderCategory.Controls(7)
        Me.Shape5 = Me.GroupHeaderCategory.Controls(8)
        Me.txtAdjustedContractSum = Me.GroupHeaderCategory.Controls(9)
        Me.txtFldAdjustedContractSum = Me.GroupHeaderCategory.Controls(10)
        Me.Line40 = Me.GroupHeaderCategory.Controls(11)
        Me.Line41 = Me.GroupHeaderCategory.Controls(12)
        Me.Line42 = Me.GroupHeaderCategory.Controls(13)
        Me.txtPoundHeader3 = Me.GroupHeaderCategory.Controls(14)
        Me.txtFldSubCategory = Me.GroupHeaderSubCategory.Controls(0)
        Me.Line35 = Me.GroupHeaderSubCategory.Controls(1)
        Me.txtFldNet = Me.GroupFooterDetail.Controls(0)
        Me.txtFldOmit = Me.GroupFooterDetail.Controls(1)
        Me.txtFldAdd = Me.GroupFooterDetail.Controls(2)
        Me.Line31 = Me.GroupFooterDetail.Controls(3)
        Me.txtFldSerialNo = Me.GroupFooterDetail.Controls(4)
        Me.txtFldIssueNo = Me.GroupFooterDetail.Controls(5)
        Me.txtFldIssueDate = Me.GroupFooterDetail.Controls(6)
        Me.txtFldReimbursement = Me.GroupFooterDetail.Controls(7)
        Me.Shape3 = Me.GroupFooterCategory.Controls(0)
        Me.txtFldTotalOmit = Me.GroupFooterCategory.Controls(1)
        Me.txtFldTotalAdd = Me.GroupFooterCategory.Controls(2)
        Me.txtFldTotalNet = Me.GroupFooterCategory.Controls(3)
        Me.txtFldBalance = Me.GroupFooterCategory.Controls(4)
        Me.Line32 = Me.GroupFooterCategory.Controls(5)
        Me.Line33 = Me.GroupFooterCategory.Controls(6)
        Me.txtTotalLabel = Me.GroupFooterCategory.Controls(7)
        Me.txtFldTotalReimbursement = Me.GroupFooterCategory.Controls(8)
        Me.txtPoundFooter1 = Me.GroupFooterCategory.Controls(9)
        Me.txtFldPageTotal2 = Me.PageFooter.Controls(0)
        Me.Label2 = Me.PageFooter.Controls(1)
        Me.txtFooter = Me.ReportFooter.Controls(0)
        Me.SubReport1 = Me.ReportFooter.Controls(1)
    End Sub

#End Region

    ''' <summary>
    ''' Unbound fields must be declared before any record is fetched. The DataField bindings connect
    ''' layout text boxes to them, and the group headers break whenever their bound field changes
    ''' between consecutive records.
    ''' </summary>
    Private Sub ActiveReportJobFinancial_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
        With Me.Fields
            .Add("FormReference")
            .Add("FormDescription")
            .Add("CategoryLabel")
            .Add("FormSubDescription")
            .Add("IssuedByName")
            .Add("JobReference")
            .Add("WorksName")
            .Add("WorksAdd")
            .Add("ContractorName")
            .Add("ContractorAdd")
            .Add("FormOfContract")
            .Add("PossessionDate")
            .Add("OriginalCompletionDate")
            .Add("RevisedCompletionDate")
            .Add("ContractSum")
            .Add("PrevCertified")
            .Add("InstructionNo")
            .Add("IssueDate")
            .Add("SerialNo")
            .Add("CumulativeReimbursement")
            .Add("Omissions")
            .Add("Additions")
            .Add("Net")
            .Add("Balance")
            .Add("Retention")
            .Add("TotalAdvancePayment")
            .Add("AdjustedSum")
        End With

        Me.txtFldFormDescription.DataField = "CategoryLabel"
        Me.txtFldSubCategory.DataField = "FormSubDescription"
        Me.txtFldIssuer.DataField = "IssuedByName"
        Me.txtFldJobRef.DataField = "JobReference"
        Me.txtFldWorksName.DataField = "WorksName"
        Me.txtFldWorksAdd.DataField = "WorksAdd"
        Me.txtFldContractorName.DataField = "ContractorName"
        Me.txtFldContractorAdd.DataField = "ContractorAdd"
        Me.txtFldFormOfContract.DataField = "FormOfContract"
        Me.txtFldStartDate.DataField = "PossessionDate"
        Me.txtFldCompletionDateOrg.DataField = "OriginalCompletionDate"
        Me.txtFldCompletionDateRev.DataField = "RevisedCompletionDate"
        Me.txtFldContractSum.DataField = "ContractSum"
        Me.txtFldPrevCertified.DataField = "PrevCertified"
        Me.txtFldIssueNo.DataField = "InstructionNo"
        Me.txtFldIssueDate.DataField = "IssueDate"
        Me.txtFldSerialNo.DataField = "SerialNo"
        Me.txtFldReimbursement.DataField = "CumulativeReimbursement"
        Me.txtFldOmit.DataField = "Omissions"
        Me.txtFldAdd.DataField = "Additions"
        Me.txtFldNet.DataField = "Net"
        Me.txtFldBalance.DataField = "Balance"
        Me.txtFldTotalAdvancePayment.DataField = "TotalAdvancePayment"
        Me.txtFldAdjustedContractSum.DataField = "AdjustedSum"

        ' Grouping only works if rows arrive already ordered by category and subcategory. SetForms
        ' provides that order by appending instructions, then interim certificates, then final
        ' certificates.
        Me.GroupHeaderCategory.DataField = "CategoryLabel"
        Me.GroupHeaderSubCategory.DataField = "FormSubDescription"
        Me.GroupHeaderDetail.DataField = "FormReference"

        ' Header values are read once here rather than per record, because they do not change
        ' between rows.
        SetReportHeader()

    End Sub

    ''' <summary>
    ''' Caches the contract-level header values that FetchData copies into every record.
    ''' </summary>
    Private Sub SetReportHeader()

        m_strIssuer = m_clsData.GetIssuedByName(False)
        m_strJobReference = m_clsData.ContractReference
        m_strWorksName = m_clsData.WorksName
        m_strWorksAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Works, False)
        m_strContractorName = m_clsData.ContractorName
        m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        ' Every occurrence of the text "05" is stripped from the form of contract name before
        ' display.
        m_strFormOfContract = m_clsData.FormOfContract.Replace("05", "")
        m_strPosessionDate = m_clsData.GetPossessionDate(clsCAFgenData.DateType.LongDate)
        m_strOriginalCompletionDate = m_clsData.GetCompletionDateOriginalOfJob(clsCAFgenData.DateType.LongDate)
        m_strRevisedCompletionDate = m_clsData.GetCompletionDateRevisedOfJob(clsCAFgenData.DateType.LongDate)
        m_decContractSum = m_clsData.ContractSum
        m_decAdvancePayment = GetTotalAdvancePayment(m_objContract)
        m_decAdjustedSum = m_clsData.FinalContractSum
        m_decBalance = m_decContractSum

        ' When the job is not in progress, the previous certified amount is left at 0 and both of
        ' its controls are hidden for the whole report.
        If m_clsData.IsJobInProgress() = True Then
            m_decPrevCertified = m_clsData.GetPreviousCertifiedAmountJIP("")
        Else
            txtPrevCertified.Visible = False
            txtFldPrevCertified.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Builds m_objForms by growing it one slot at a time with ReDim Preserve, so intIndx always
    ''' equals the count of entries added so far. It also records whether a final certificate
    ''' exists.
    ''' </summary>
    Private Sub SetForms()

        Dim intI As Integer
        Dim intIndx As Integer
        Dim intLastIndx As Integer

        SetCurrency()

        m_sttInstructionTypes = m_clsData.GetInstructionTypesInContract

        If m_sttInstructionTypes IsNot Nothing Then
            For intI = 0 To m_sttInstructionTypes.Length - 1
                ' ReDim Preserve with intIndx as the upper bound extends the array by exactly one
                ' element while keeping earlier entries. For example, after two instruction
                ' groups, intIndx is 2 and the array grows to three slots.
                ReDim Preserve m_objForms(intIndx)
                m_objForms(intIndx) = m_sttInstructionTypes(intI)
                intIndx = intIndx + 1
            Next
        End If

        If m_objContract.HasIssuedForms = True Then

            Dim objFormLib As FormLibType

            ' Interim certificates are appended after all instruction groups, so indices below the
            ' instruction count still line up with m_sttInstructionTypes.
            If m_objContract.GetIssuedForms.HasInterimCertificate = True Then
                objFormLib = m_objContract.GetIssuedForms
                intLastIndx = objFormLib.GetInterimCertificateCount - 1
                For intI = 0 To intLastIndx
                    ReDim Preserve m_objForms(intIndx)
                    m_objForms(intIndx) = objFormLib.GetInterimCertificateAt(intI)
                    intIndx = intIndx + 1
                Next
                objFormLib = Nothing
            End If

            ' Final certificates come last, so they form the closing rows of the report and are
            ' the entries GroupFooterCategory_Format sees at the end.
            If m_objContract.GetIssuedForms.HasFinalCertificate = True Then
                m_blnIsFinalCertExist = True
                intLastIndx = m_objContract.GetIssuedForms.GetFinalCertificateCount - 1
                For intI = 0 To intLastIndx
                    ReDim Preserve m_objForms(intIndx)
                    m_objForms(intIndx) = m_objContract.GetIssuedForms.GetFinalCertificateAt(intI)
                    intIndx = intIndx + 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called once per record by the report engine. It advances the cursor, points m_clsData at the
    ''' entry, computes the row values, and fills every field. Setting EOF to True ends the data.
    ''' </summary>
    Private Sub ActiveReportJobFinancial_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        Dim strReference As String = ""
        Dim strLabel As String = ""
        Dim strFormDescr As String = ""
        Dim strFormSub As String = ""
        Dim strIssueDate As String = ""
        Dim strIssueNo As String = ""
        Dim decOmit As Decimal
        Dim decAdd As Decimal
        Dim decNet As Decimal
        Dim decRetention As Decimal
        Dim decPrevCertified As Decimal
        Dim decCertifiedToDate As Decimal
        Dim strSerialNo As String = ""
        Dim decReimbursement As Decimal

        ' MoveToNextItem returns False once all entries are consumed, and also when m_objForms is
        ' Nothing, because the function then ends without a Return and yields the Boolean default.
        eArgs.EOF = Not MoveToNextItem()

        If Not m_objForms Is Nothing Then
            ' On the final call, where EOF becomes True, the cursor has not moved, so Form is set
            ' to the last entry again. When m_objForms is Nothing, this step is skipped.
            m_clsData.Form = m_objForms(m_intFormIndex - 1)
        End If

        If Not eArgs.EOF Then

            m_strFormMainDescription = m_clsData.FormDescription

            ' A Nothing description marks an instruction group entry rather than an issued
            ' certificate. Its figures come straight from the matching m_sttInstructionTypes
            ' element.
            If m_strFormMainDescription Is Nothing Then

                Dim intCount As Integer = m_sttInstructionTypes.Length
                strReference = m_sttInstructionTypes(m_intFormIndex - 1).GroupName
                m_strFormMainDescription = STR_FORMNAME_ARCHITECTS_INSTRUCTION
                decOmit = m_sttInstructionTypes(m_intFormIndex - 1).Omission
                decAdd = m_sttInstructionTypes(m_intFormIndex - 1).Addition
                decNet = m_sttInstructionTypes(m_intFormIndex - 1).NetAmount

                ' For instruction rows, the balance is the contract sum plus the net of issued
                ' instructions only. For example, 200,000 plus a net of 12,500 gives 212,500.
                m_decBalance = m_clsData.ContractSum + m_clsData.GetTotalNetValueInContract(clsCAFgenData.IncludeIssueOrDraft.IssueOnly)

            Else
                strReference = m_clsData.FormReference
                strIssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                strIssueNo = m_clsData.InstructionNo
                strSerialNo = m_clsData.SerialNo


                ' If it isn't an instruction, then is a payment certificate, and we need to
                '                                            set reimbursement for those.
                Dim decTotalAdvancePayment As Decimal = GetTotalAdvancePayment(m_objContract)

                ' Only certificate types are handled here. Any other description leaves the
                ' reimbursement, retention and certified amounts at 0.
                Select Case m_strFormMainDescription

                    Case STR_FORMNAME_INTERIM_CERTIFICATE, _
                         STR_FORMNAME_INTERIM_PAYMENT, _
                         STR_FORMNAME_PROGRESS_PAYMENT, _
                         STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, _
                         STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC
                        decReimbursement = m_clsData.GetPreviousReimbursement(True, Nothing, False, Nothing)
                        Dim decGrossValuation As Decimal = m_clsData.GrossValuation
                        decRetention = m_clsData.RetentionAmount
                        decCertifiedToDate = m_clsData.GetAmountCertified
                        ' CInt needs InstructionNo to be numeric text. A non-numeric value raises
                        ' an InvalidCastException in the middle of the report.
                        decPrevCertified = m_clsData.GetInterimPreviousCertifiedAmount(CInt(strIssueNo), False, True)
                    Case STR_FORMNAME_FINAL_CERTIFICATE

                        Dim decPreviousCertified As Decimal = m_clsData.GetTotalCertifiedAmountInJob

                        ' The amount certified by the final certificate is whatever remains of the
                        ' adjusted sum after earlier certificates and advance payments. For
                        ' example, an adjusted sum of 100,000, 80,000 previously certified and
                        ' 5,000 advance gives 15,000, and the certified-to-date amount then
                        ' becomes 95,000.
                        decCertifiedToDate = m_decAdjustedSum - (decPreviousCertified + decTotalAdvancePayment)
                        decPrevCertified = decPreviousCertified + decCertifiedToDate

                End Select

                ' While no final certificate is issued, the adjusted sum is rebuilt as contract
                ' sum plus issued net. This overwrites the field, so later rows, including any
                ' final certificate computation, use the rebuilt value.
                If m_clsData.HasIssuedFinalCertificate = False Then
                    m_decAdjustedSum = m_clsData.ContractSum + m_clsData.GetTotalNetValueInContract(clsCAFgenData.IncludeIssueOrDraft.IssueOnly)
                End If

                m_decBalance = m_decAdjustedSum - decPrevCertified - decTotalAdvancePayment

            End If

            ' Final certificates share the "Interim" category label, so they stay in the same
            ' category group as interim certificates and start only a new subcategory.
            Select Case m_strFormMainDescription

                Case STR_FORMNAME_ARCHITECTS_INSTRUCTION

                    strLabel = "Instructions"
                    strFormSub = "Instructions"

                Case STR_FORMNAME_INTERIM_CERTIFICATE, _
                     STR_FORMNAME_INTERIM_PAYMENT, _
                     STR_FORMNAME_PROGRESS_PAYMENT, _
                     STR_FORMNAME_INTERIM_CERTIFICATE_SHORT

                    strLabel = "Interim"
                    strFormSub = "Interim"

                Case STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC

                    strLabel = "Interim"
                    strFormSub = "Interim"

                Case STR_FORMNAME_FINAL_CERTIFICATE

                    strLabel = "Interim"
                    strFormSub = "Final"
            End Select

        End If

        ' Instruction rows put the group name into the IssueDate field. Certificate rows reuse the
        ' Omissions, Additions and Net fields for amount certified, certified to date and
        ' retention, which matches the column headings set in GroupHeaderCategory_Format.
        If m_strFormMainDescription = STR_FORMNAME_ARCHITECTS_INSTRUCTION Then
            Fields("IssueDate").Value = strReference
            Fields("Omissions").Value = decOmit
            Fields("Additions").Value = decAdd
            Fields("Net").Value = decNet
        Else
            Fields("IssueDate").Value = strIssueDate
            Fields("InstructionNo").Value = strIssueNo
            Fields("SerialNo").Value = strSerialNo
            Fields("CumulativeReimbursement").Value = decReimbursement
            Fields("Omissions").Value = decCertifiedToDate
            Fields("Additions").Value = decPrevCertified
            Fields("Net").Value = decRetention
        End If
        Fields("FormReference").Value = strReference
        Fields("FormDescription").Value = m_strFormMainDescription
        Fields("CategoryLabel").Value = strLabel
        Fields("FormSubDescription").Value = strFormSub
        ' The header fields are written on every record, including the one fetched with EOF, so
        ' the page header always has values to show.
        Fields("IssuedByName").Value = UCase(m_strIssuer)
        Fields("JobReference").Value = m_strJobReference
        Fields("WorksName").Value = m_strWorksName
        Fields("WorksAdd").Value = m_strWorksAdd
        Fields("ContractorName").Value = m_strContractorName
        Fields("ContractorAdd").Value = m_strContractorAdd
        Fields("FormOfContract").Value = m_strFormOfContract
        Fields("PossessionDate").Value = m_strPosessionDate
        Fields("OriginalCompletionDate").Value = m_strOriginalCompletionDate
        Fields("RevisedCompletionDate").Value = m_strRevisedCompletionDate
        Fields("ContractSum").Value = m_decContractSum
        Fields("TotalAdvancePayment").Value = m_decAdvancePayment
        Fields("PrevCertified").Value = m_decPrevCertified
        Fields("AdjustedSum").Value = m_decAdjustedSum

        ' The field takes an object value, so the figure can be replaced by the text "N/A" while
        ' no final certificate has been issued.
        If m_clsData.HasIssuedFinalCertificate = False Then
            Fields("AdjustedSum").Value = "N/A"
        End If

        Fields("Balance").Value = m_decBalance

    End Sub

    ''' <summary>
    ''' Advances the 1-based cursor and reports whether an entry was available. With three entries,
    ''' the first three calls return True and leave the index at 1, 2 and 3, and the fourth returns
    ''' False with the index still at 3.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean

        If Not m_objForms Is Nothing Then

            If m_intFormIndex >= m_objForms.Length Then

                Return False
            Else
                m_intFormIndex = m_intFormIndex + 1
                Return True
            End If

        End If

    End Function

    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        If txtFldPage.Text = txtFldPageTotal2.Text Then
        End If
    End Sub


    Private Sub ActiveReportJobFinancial_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Stamps the print date as a long date followed by a 12-hour time with the current
        ' culture's AM/PM designator, for example 3:07PM for 15:07.
        txtFldDate.Text = FormatDateTime(Now, DateFormat.LongDate) & "  " & Format(Now, "h:mmtt")
    End Sub


    ''' <summary>
    ''' Reads the description of the most recently fetched row to choose the column headings. The
    ''' visibility changes also reach controls in the detail and category footer sections, and they
    ''' hold until the next category header changes them.
    ''' </summary>
    Private Sub GroupHeaderCategory_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeaderCategory.Format

        If m_strFormMainDescription = STR_FORMNAME_ARCHITECTS_INSTRUCTION Then

            txtFldFormDescription.Text = "Instructions: -"

            txtPayments.Visible = False
            txtIssueNo.Visible = False
            txtSerialNo.Visible = False
            txtOmit.Text = "Omit"
            txtAdd.Text = "Add"
            txtNet.Text = "Net"

            ' Instruction rows have no subcategory, so that header is hidden. The certificate
            ' branch below turns it back on.
            GroupHeaderSubCategory.Visible = False

            txtReimbursement.Visible = False
            txtFldReimbursement.Visible = False
            txtFldTotalReimbursement.Visible = False
            Line40.Visible = False
            txtPoundHeader3.Visible = False
            Shape5.Visible = False
            txtAdjustedContractSum.Visible = False
            txtFldAdjustedContractSum.Visible = False

        Else

            txtPayments.Visible = True
            txtFldFormDescription.Text = "Issue date"
            txtIssueNo.Visible = True
            txtSerialNo.Visible = True
            txtOmit.Text = "Amount certified"
            txtAdd.Text = "Certified to date"
            txtNet.Text = "Retention"

            GroupHeaderSubCategory.Visible = True
            ' The total label is set only for certificates, so on instruction groups it keeps
            ' whatever text it had before.
            txtTotalLabel.Text = "Outstanding contract value"

            txtReimbursement.Visible = True
            txtFldReimbursement.Visible = True
            txtFldTotalReimbursement.Visible = True
            Line40.Visible = True
            txtPoundHeader3.Visible = True
            Shape5.Visible = True
            txtAdjustedContractSum.Visible = True
            txtFldAdjustedContractSum.Visible = True
        End If

    End Sub

    Private Sub ReportFooter_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooter.Format
        ' A new subreport instance is built for the same contract each time the report footer is
        ' formatted.
        Dim rpt As New ActiveReportJobSubContract(m_objContract)
        SubReport1.Report = rpt
    End Sub

    ''' <summary>
    ''' Once the cursor has reached the last entry and that entry is a certificate, the totals are
    ''' hidden. Otherwise they show contract-wide totals for issued instructions, which are
    ''' queried afresh rather than summed from the printed rows.
    ''' </summary>
    Private Sub GroupFooterCategory_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooterCategory.Format

        ' Totals hidden here are never made visible again by this method. Of these, only
        ' txtFldTotalReimbursement is switched back on, by the certificate branch of
        ' GroupHeaderCategory_Format.
        If Not m_objForms Is Nothing Then
            If m_intFormIndex = m_objForms.Length AndAlso m_strFormMainDescription <> STR_FORMNAME_ARCHITECTS_INSTRUCTION Then


                txtFldTotalReimbursement.Visible = False
                txtFldTotalOmit.Visible = False
                txtFldTotalAdd.Visible = False
                txtFldTotalNet.Visible = False

            Else
                txtFldTotalOmit.Value = m_clsData.GetTotalOmissionsInContract(clsCAFgenData.IncludeIssueOrDraft.IssueOnly)
                txtFldTotalAdd.Value = m_clsData.GetTotalAdditionsInContract(clsCAFgenData.IncludeIssueOrDraft.IssueOnly)
                txtFldTotalNet.Value = m_clsData.GetTotalNetValueInContract(clsCAFgenData.IncludeIssueOrDraft.IssueOnly)
            End If
        End If
    End Sub

    Private Sub GroupHeaderSubCategory_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeaderSubCategory.Format

        ' Once a "Final" subcategory starts, the detail reimbursement column is hidden. Because
        ' final rows stay in the "Interim" category, no category header runs to show it again for
        ' the remaining final rows.
        If Fields("FormSubDescription").Value = "Final" Then
            txtFldReimbursement.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resets these four label and value pairs to fixed offsets, in inches, about 0.19 inch apart,
    ''' every time a page header prints.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        txtStartSite.Top = 1.188F
        txtCompletionDateOriginal.Top = 1.375F
        txtCompletionDateRevised.Top = 1.563F
        txtPrevCertified.Top = 1.75F
        txtFldStartDate.Top = 1.188F
        txtFldCompletionDateOrg.Top = 1.375F
        txtFldCompletionDateRev.Top = 1.563F
        txtFldPrevCertified.Top = 1.75F
    End Sub

    ''' <summary>
    ''' Writes the contract's currency into the four currency labels in the page header, category
    ''' header and category footer. It runs from the constructor, after the controls have been
    ''' bound.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundHeader1.Text = m_clsData.GetCurrency
        txtPoundHeader2.Text = m_clsData.GetCurrency
        txtPoundHeader3.Text = m_clsData.GetCurrency
        txtPoundFooter1.Text = m_clsData.GetCurrency
    End Sub

End Class
