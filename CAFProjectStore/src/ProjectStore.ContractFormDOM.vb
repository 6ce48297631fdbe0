' Builds an in-memory catalogue of forms of contract and the certificate and notice forms each one
' offers, and holds a separate SQL step that copies company roles. BuildContractFormDOM creates
' one CaltaDorType and tests the optional filter against six forms of contract in turn. For each
' one that matches, it fills a fresh ContractFormType with forms made by BuildFormDesc and appends
' it to the document. It then passes the same filter and document to five further builders in a
' fixed order and returns the result. AddPrincipalDesigner stands apart: it writes rows through a
' command supplied by the caller.
Imports System.Data.OleDb
Imports ADOX



Imports CAFgenConsts.modPublicValues

Imports CaltaDor
Imports CaltaDor.modCaltaDor
Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl


#Region "Strings"


#End Region

    ''' <summary>
    ''' Overwrites the caller's CommandText, so any earlier text is lost and the insert runs on
    ''' whatever connection and transaction the command already carries. Every row whose role is
    ''' 'Planning Supervisor / CDM Coordinator' gains a twin row with the same CompanyID and the
    ''' role 'Principal Designer'. For example, companies 5 and 9 holding that role give two new
    ''' rows. The query does not skip companies that already hold 'Principal Designer', so each call
    ''' inserts further copies unless a key on the table rejects them.
    ''' </summary>
    Private Sub AddPrincipalDesigner(ByVal cmd As OleDbCommand)
        ' The INSERT has no column list, so the two selected values land in the table's first two
        ' columns by position; the table must have exactly CompanyID then CompanyRole for this to
        ' succeed.
        cmd.CommandText =
        "insert into Companies_and_Roles " &
        "SELECT CompanyID,'Principal Designer' As CompanyRole " &
        "FROM(Companies_and_Roles) where companyRole = 'Planning Supervisor / CDM Coordinator'"

        ' Needs an open connection; there is no Try here, so database errors reach the caller.
        cmd.ExecuteNonQuery()
    End Sub

    <CLSCompliant(False)>
    Public Function BuildContractFormDOM(Optional strFormOfContract As String = "") As CaltaDorType
        ' Any exception in this block, including one from the five later builders, discards the
        ' partly built document and yields Nothing, so callers must test for Nothing.
        Try
            Dim doc As CaltaDorType
            doc = New CaltaDorType

            Dim form As ContractFormType


            ' An empty filter selects every block; any other value selects only the block whose
            ' constant equals it. With STR_CONTRACTFORM_JCT80, only the JCT80 block below runs.
            ' With a value matching none of the six, no block here adds anything, and the document
            ' still goes on to the later builders.
            If (strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_IFC84) Then
                ' Each selected block makes a new ContractFormType, so every form of contract
                ' becomes its own entry in the document.
                form = New ContractFormType
                ' The identifier of the form of contract is set before any form is added to it.
                form.AddFormOfContractType(New FormOfContractType(STR_CONTRACTFORM_IFC84))

                ' Form codes are specific to each form of contract, while display names are
                ' shared. STR_FORMNAME_FINAL_CERTIFICATE, for example, appears in all six blocks
                ' with a different code each time. The third argument to BuildFormDesc is 0 on
                ' every call in this method.
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC84, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC84, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC84, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_IFC84, STR_FORMNAME_INTERIM_PAYMENT, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IFC84, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC84, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC84, STR_FORMNAME_NON_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC84, STR_FORMNAME_EXTENSION_OF_TIME, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_IFC84, STR_FORMNAME_CANCELATION_OF_NON_COMPLETION, 0))
                ' The block joins the document only after all nine of its forms are added.
                doc.AddContractForm(form)
            End If

            ' Ten forms: the IFC84 list with a contract administrator's instruction and a record
            ' of reimbursement added, and no cancellation of a certificate of non-completion.
            If (strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_IFC98) Then
                form = New ContractFormType
                form.AddFormOfContractType(New FormOfContractType(STR_CONTRACTFORM_IFC98))

                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                ' Adds the contract administrator's instruction alongside the architect's
                ' instruction, which this list keeps.
                form.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_IFC98, STR_FORMNAME_INTERIM_PAYMENT, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IFC98, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98, STR_FORMNAME_NON_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98, STR_FORMNAME_EXTENSION_OF_TIME, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98, STR_FORMNAME_RECORD_OF_REIMBURSEMENT, 0))

                doc.AddContractForm(form)
            End If

            ' Fifteen forms, including the nominated sub-contract forms: the amount-included
            ' notice, proof of discharge, practical completion and failure to complete.
            If (strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_JCT80) Then
                form = New ContractFormType
                form.AddFormOfContractType(New FormOfContractType(STR_CONTRACTFORM_JCT80))

                form.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_JCT80, STR_FORMNAME_INTERIM_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT80, STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT80, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT80, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT80, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT80, STR_FORMNAME_CLERK_OF_WORKS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT80, STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT80, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT80, STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT80, STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_JCT80, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT80, STR_FORMNAME_PRACTICAL_COMPLETION, 0))

                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT80, STR_FORMNAME_NON_COMPLETION, 0))

                form.AddForm(BuildFormDesc(STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_JCT80, STR_FORMNAME_CANCELATION_OF_NON_COMPLETION, 0))

                doc.AddContractForm(form)
            End If


            ' Sixteen forms: the JCT80 list without the cancellation of non-completion, plus a
            ' contract administrator's instruction and a statement of reimbursement.
            If (strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_JCT98) Then
                form = New ContractFormType
                form.AddFormOfContractType(New FormOfContractType(STR_CONTRACTFORM_JCT98))

                form.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, STR_FORMNAME_INTERIM_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98, STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))

                form.AddForm(BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98, STR_FORMNAME_CLERK_OF_WORKS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98, STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98, STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98, STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_JCT98, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98, STR_FORMNAME_PRACTICAL_COMPLETION, 0))

                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98, STR_FORMNAME_NON_COMPLETION, 0))
                ' A statement of reimbursement, where IFC98 uses a record of reimbursement under a
                ' different name constant.
                form.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))
                doc.AddContractForm(form)
            End If

            ' Seven forms; this list uses a certificate for progress payment where the IFC and JCT
            ' lists use interim payment or interim certificate forms.
            If (strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_MW80) Then
                form = New ContractFormType
                form.AddFormOfContractType(New FormOfContractType(STR_CONTRACTFORM_MW80))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW80, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW80, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW80, STR_FORMNAME_PROGRESS_PAYMENT, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MW80, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW80, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW80, STR_FORMNAME_NON_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW80, STR_FORMNAME_EXTENSION_OF_TIME, 0))
                doc.AddContractForm(form)
            End If

            ' Eight forms: the MW80 list plus a contract administrator's instruction.
            If (strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_MW98) Then
                form = New ContractFormType
                form.AddFormOfContractType(New FormOfContractType(STR_CONTRACTFORM_MW98))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98, STR_FORMNAME_PROGRESS_PAYMENT, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MW98, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98, STR_FORMNAME_NON_COMPLETION, 0))
                form.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98, STR_FORMNAME_EXTENSION_OF_TIME, 0))
                doc.AddContractForm(form)
            End If

            ' Each of the five further builders receives the same filter and the same document, so
            ' an empty filter reaches all of them. They run after the six blocks above, which
            ' places their entries later in the document. A failure in any one of them falls into
            ' the Catch below.
            BuildContractFormDOM2005(strFormOfContract, doc)
            BuildContractFormDOM2007(strFormOfContract, doc)
            BuildContractFormDOM2007SCOT(strFormOfContract, doc)
            BuildContractFormDOMDB05(strFormOfContract, doc)
            BuildContractFormDOM2016(strFormOfContract, doc)

            ' The document is returned even when no block here matched the filter.
            Return doc

        Catch ex As Exception
            ' The exception is dropped without being logged or rethrown, so a failure here cannot
            ' be told apart from any other Nothing result.
            Return Nothing
        End Try
    End Function

End Class
