Imports Microsoft.VisualBasic.FileIO
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region "Private Methods"

    ''' <summary>
    ''' Returns how many printed copies of the form with code strFormCode go to the recipient whose
    ''' role objRoleForm carries. The outer Select picks a form family by code, and the inner Select
    ''' maps the role name to that family's per-role copy-count constant. A form code or role name
    ''' that no Case lists gives 0, so callers can read 0 as "print nothing for this recipient".
    ''' objRoleForm is read only after a form code matches, so for an unmatched code it is never
    ''' touched.
    ''' </summary>
    Private Function GetHowMany(ByVal objRoleForm As RoleFormType, ByVal strFormCode As String) As Integer
        ' Assigning Nothing to an Integer gives 0. No Case Else exists at either level, so this 0
        ' is the result for every form code or role that falls through.
        GetHowMany = Nothing
        Select Case strFormCode
            ' Visual Basic runs only the first Case whose list contains the value. A code listed
            ' twice, whether in one list or in two lists, only ever reaches the first. When moving
            ' a form code to another family, take it out of its old list, or the earlier Case
            ' keeps matching it.
            Case STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC84, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT80, STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW80, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT05,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05,
                STR_FORMCODE_INSTRUCTION_GENERIC,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT05,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT05,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT05,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT11,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT11,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW11,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC11,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC11,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD11,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD11,
                STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD11,
                STR_FORMCODE_INSTRUCTION_GENERIC,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT11,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT16,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16,
                STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16
                ' The role is compared as the string form of the SchemaString from GetRole. The
                ' stored role name must match one of the STR_ROLENAME_ constants as a string to
                ' get a non-zero count. Every branch repeats this conversion, so a change to how
                ' the role is read has to be made in each one.
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        ' The issuer receives the family's FILECOPY count. No separate issuer
                        ' constant exists.
                        GetHowMany = INT_ROLECOPY_FILECOPY_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_SUBCONTRACTOR
                        ' The subcontractor role reads the NSC constant of the family. Every
                        ' branch with a subcontractor case pairs it this way.
                        GetHowMany = INT_ROLECOPY_NSC_ARCHITECTS_INSTRUCTION
                    ' The undefined role gets 0 here, the same result as a role with no Case at
                    ' all.
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' The DB instruction forms have their own short role table. Clerk of works, ME
            ' consultant, structural engineer, subcontractor and the undefined role get 0. Issuer,
            ' employer, planning supervisor and principal designer reuse the architect's
            ' instruction constants. Contractor and quantity surveyor read the DB05 constants for
            ' DB11 and DB16 as well. Only this branch lists the architect among the instruction
            ' recipients.
            Case STR_FORMCODE_INSTRUCTION_DB05, STR_FORMCODE_INSTRUCTION_DB11, STR_FORMCODE_INSTRUCTION_DB16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        ' The DB instruction issuer reuses the architect's instruction file copy
                        ' constant, so changing that constant also changes the DB instruction
                        ' forms.
                        GetHowMany = INT_ROLECOPY_FILECOPY_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_INSTRUCTION_DB05
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_ARCHITECTS_INSTRUCTION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_INSTRUCTION_DB05
                    Case STR_ROLENAME_ARCHITECT
                        GetHowMany = INT_ROLECOPY_ARCHITECT_INSTRUCTION_DB
                End Select
            ' This family has no principal designer case, so that role gets 0 for these forms.
            Case STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_IFC84,
            STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_JCT80
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_CANCELLATION_OF_NON_COMPLETION
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' Besides the interim certificates and progress payments, this family takes the
            ' generic stage payment certificate and the DB16 interim payment, retention and
            ' reimbursement forms. Those DB16 forms therefore get this branch's full role table.
            ' There is no employer's agent case here, so that role gets 0 for every form in this
            ' list, the DB16 ones included.
            Case STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW80, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98,
               STR_FORMCODE_INTERIM_CERTIFICATE_JCT80, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98,
               STR_FORMCODE_INTERIM_PAYMENT_IFC84, STR_FORMCODE_INTERIM_PAYMENT_IFC98,
               STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT05,
               STR_FORMCODE_INTERIM_CERTIFICATE_IC05, STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05,
               STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT05,
               STR_FORMCODE_INTERIM_CERTIFICATE_ICD05,
               STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW11, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT11,
               STR_FORMCODE_INTERIM_CERTIFICATE_IC11, STR_FORMCODE_INTERIM_CERTIFICATE_SBC11, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT11,
               STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD11, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT11,
               STR_FORMCODE_INTERIM_CERTIFICATE_ICD11,
               STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC,
               STR_FORMCODE_INTERIM_CERTIFICATE_IC16, STR_FORMCODE_INTERIM_CERTIFICATE_ICD16, STR_FORMCODE_INTERIM_CERTIFICATE_SBC16, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT16,
               STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16,
               STR_FORMCODE_INTERIM_PAYMENT_DB16, STR_FORMCODE_STATEMENT_OF_RETENTION_DB16, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' The DB05 and DB11 payment, retention and reimbursement forms share the interim
            ' certificate constants, but only for issuer, employer, employer's agent and quantity
            ' surveyor. Every other role, the contractor included, gets 0. Their DB16 counterparts
            ' sit in the interim certificate list above, not here.
            Case STR_FORMCODE_INTERIM_PAYMENT_DB05, STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05,
                 STR_FORMCODE_INTERIM_PAYMENT_DB11, STR_FORMCODE_STATEMENT_OF_RETENTION_DB11, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_INTERIM_CERTIFICATE
                    ' This single Case matches either role name, so both roles always get the same
                    ' count here.
                    Case STR_ROLENAME_EMPLOYER, STR_ROLENAME_EMPLOYER_AGENT
                        GetHowMany = INT_ROLECOPY_EMPLOYER_INTERIM_CERTIFICATE
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_INTERIM_CERTIFICATE
                End Select
            ' The DB05 and DB11 statements and the DB16 notice of completion of making good
            ' defects share the certificate counts. So the DB forms get the full role table, plus
            ' the architect case.
            Case STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC84, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT80, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW80, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT05,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT05, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT05, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05, STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW11, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT11,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC11, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC11,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT11, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD11,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT11, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD11, STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB11,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT16, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16,
               STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16,
               STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_CERT_OF_COMPLETION_OF_MGD
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                    ' The architect count uses a DB-named constant, but it applies to every form
                    ' code in this branch, not only the DB ones.
                    Case STR_ROLENAME_ARCHITECT
                        GetHowMany = INT_ROLECOPY_ARCHITECT_MGD_DB
                End Select
            ' There is no principal designer case here, so that role gets 0.
            Case STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT80, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' There is no principal designer case here, so that role gets 0.
            Case STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT80,
               STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_FAILURE_TO_PROVIDE_PROOF
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' No DB code is in this list. The DB05 and DB16 notices of non-completion have their
            ' own shorter branches below.
            Case STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC84, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT80, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW80, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT05,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT05,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT05, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD05,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW11, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT11,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC11, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC11, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT11,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD11, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT11, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD11,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16,
               STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT16, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_NON_COMPLETION
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_NON_COMPLETION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_NON_COMPLETION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_NON_COMPLETION
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_NON_COMPLETION
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_NON_COMPLETION
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_NON_COMPLETION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_NON_COMPLETION
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_NON_COMPLETION
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_NON_COMPLETION
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                    ' As in the defects branch, this architect count applies to every code in the
                    ' non-completion list, none of which is a DB form.
                    Case STR_ROLENAME_ARCHITECT
                        GetHowMany = INT_ROLECOPY_ARCHITECT_NON_COMPLETION_DB
                End Select
            ' This role table matches the DB16 branch below. A change to one mapping has to be
            ' repeated there. Roles other than these five get 0.
            Case STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_NON_COMPLETION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_NON_COMPLETION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_NON_COMPLETION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_NON_COMPLETION
                    Case STR_ROLENAME_ARCHITECT
                        GetHowMany = INT_ROLECOPY_ARCHITECT_NON_COMPLETION_DB
                End Select
            ' This branch is kept separate from the DB05 branch above, with identical mappings.
            Case STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_NON_COMPLETION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_NON_COMPLETION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_NON_COMPLETION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_NON_COMPLETION
                    Case STR_ROLENAME_ARCHITECT
                        GetHowMany = INT_ROLECOPY_ARCHITECT_NON_COMPLETION_DB
                End Select
            ' Section completion certificates, the DB statements of practical and section
            ' completion, and the generic completion certificate all share the practical
            ' completion counts.
            Case STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC84, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW80,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT05, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT80,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05,
               STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT05,
               STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT05, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD05,
               STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05,
               STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC11,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW11, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT11,
               STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT11, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC11,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD11,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT11, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD11,
               STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB11, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB11,
               STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD16,
               STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16,
               STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_PRACTICAL_COMPLETION
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                    ' The architect count applies to every form in the practical completion list,
                    ' not only the DB statements.
                    Case STR_ROLENAME_ARCHITECT
                        GetHowMany = INT_ROLECOPY_ARCHITECT_PRACTICAL_COMPLETION_DB
                End Select
            ' For clerk of works directions, the clerk of works role reads a constant specific to
            ' this family, separate from its count in other families.
            Case STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT80, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05,
               STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT05, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC11, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT11
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_CLERKOFWORKS
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_CLERKOFWORKS
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_CLERKOFWORKS
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_CLERKOFWORKS
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_CLERKOFWORKS
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_CLERKOFWORKS
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_CLERKOFWORKS
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_CLERKOFWORKS
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_CLERKOFWORKS
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_CLERKOFWORKS
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' The DB05, DB11 and DB16 final statements take the full final certificate role table,
            ' unlike the contractor's final statements below.
            Case STR_FORMCODE_FINAL_CERTIFICATE_IFC84, STR_FORMCODE_FINAL_CERTIFICATE_MW80, STR_FORMCODE_FINAL_CERTIFICATE_JCT80,
               STR_FORMCODE_FINAL_CERTIFICATE_IFC98, STR_FORMCODE_FINAL_CERTIFICATE_MW98, STR_FORMCODE_FINAL_CERTIFICATE_JCT98,
               STR_FORMCODE_FINAL_CERTIFICATE_MW05, STR_FORMCODE_FINAL_CERTIFICATE_IC05, STR_FORMCODE_FINAL_CERTIFICATE_SBC05,
               STR_FORMCODE_FINAL_CERTIFICATE_MWD05, STR_FORMCODE_FINAL_CERTIFICATE_ICD05, STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT05,
               STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT05, STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT05, STR_FORMCODE_FINAL_STATEMENT_DB05,
               STR_FORMCODE_FINAL_CERTIFICATE_MW11, STR_FORMCODE_FINAL_CERTIFICATE_IC11, STR_FORMCODE_FINAL_CERTIFICATE_SBC11,
               STR_FORMCODE_FINAL_CERTIFICATE_MWD11, STR_FORMCODE_FINAL_CERTIFICATE_ICD11, STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT11,
               STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT11, STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT11, STR_FORMCODE_FINAL_STATEMENT_DB11,
               STR_FORMCODE_FINAL_CERTIFICATE_MW16, STR_FORMCODE_FINAL_CERTIFICATE_IC16, STR_FORMCODE_FINAL_CERTIFICATE_SBC16,
               STR_FORMCODE_FINAL_CERTIFICATE_MWD16, STR_FORMCODE_FINAL_CERTIFICATE_ICD16, STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT16,
               STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT16, STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT16, STR_FORMCODE_FINAL_STATEMENT_DB16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_FINAL_CERTIFICATE
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_FINAL_CERTIFICATE
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_FINAL_CERTIFICATE
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_FINAL_CERTIFICATE
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_FINAL_CERTIFICATE
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_FINAL_CERTIFICATE
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_FINAL_CERTIFICATE
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_FINAL_CERTIFICATE
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_FINAL_CERTIFICATE
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_FINAL_CERTIFICATE
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' Only issuer, employer, employer's agent and quantity surveyor get copies of the
            ' contractor's final statement, so the contractor role gets 0. The employer's agent
            ' shares the employer count. The DB16 final statement is in the branch above and uses
            ' the full final certificate table.
            Case STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05, STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB11
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_FINAL_CERTIFICATE
                    Case STR_ROLENAME_EMPLOYER, STR_ROLENAME_EMPLOYER_AGENT
                        GetHowMany = INT_ROLECOPY_EMPLOYER_FINAL_CERTIFICATE
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_FINAL_CERTIFICATE
                End Select
            ' Notifications of extension of time, notifications of revision of completion date and
            ' the 2016 adjustment to completion date forms all share the
            ' revision-to-completion-date counts. The DB16 adjustment form is included.
            Case STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC84, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98,
               STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW80, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98,
               STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT80, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98,
               STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT05,
               STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05,
               STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT05, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05,
               STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT05, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05,
               STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW11, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT11,
               STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC11, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC11,
               STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT11, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD11,
               STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT11, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD11,
               STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16,
               STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBCSCOT16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' DB05 and DB11 revisions, whole and sectional, give copies only to issuer,
            ' contractor, employer and quantity surveyor. They use the same constants as the
            ' branch above. The DB16 adjustment form is handled in that branch and gets its full
            ' role table.
            Case STR_FORMCODE_REVISION_TO_COMPLETION_DB05, STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05,
               STR_FORMCODE_REVISION_TO_COMPLETION_DB11, STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB11
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_REVISION_TO_COMPLETION_DATE
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_REVISION_TO_COMPLETION_DATE
                End Select
            ' This family has a principal designer case, unlike the other two-code JCT-only
            ' families above.
            Case STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT80, STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_NOTIFICATION_TO_NSC
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' This branch covers the reimbursement forms for the non-DB contracts. The DB05 and
            ' DB11 reimbursement records are in the DB payment branch, and the DB16 statement is
            ' in the interim certificate branch.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98,
               STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05,
               STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC11, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC11,
               STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT11, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD11,
               STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT16, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_RECORD_OF_REIMBURSEMENT
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
            ' Here the employer's agent gets its own partial possession constant. In the payment
            ' and contractor's final statement branches it shares the employer count instead.
            Case STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC84, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98,
               STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT80, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98,
               STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05,
               STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT05, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05,
               STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC11, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC11,
               STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT11, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD11,
               STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16,
               STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT16, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                    Case STR_ROLENAME_EMPLOYER_AGENT
                        GetHowMany = INT_ROLECOPY_EMPLOYER_AGENT_PARTIAL_POSSESSION
                End Select
            ' For DB05 and DB11 partial possession, only issuer, employer and employer's agent get
            ' copies. The contractor and all other roles get 0.
            Case STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB11
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_STATEMENT_OF_PARTIAL_POSSESSION
                    Case STR_ROLENAME_EMPLOYER_AGENT
                        GetHowMany = INT_ROLECOPY_EMPLOYER_AGENT_PARTIAL_POSSESSION
                End Select
            ' This branch covers the retention statements and the generic statement of deductions.
            ' DB retention statements are not here: DB05 and DB11 are in the DB payment branch,
            ' and DB16 is in the interim certificate branch.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98,
               STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC,
               STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05,
               STR_FORMCODE_STATEMENT_OF_RETENTION_SBC11, STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT11,
               STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT16
                Select Case objRoleForm.GetRole.ToString
                    Case STR_ROLENAME_ISSUER
                        GetHowMany = INT_ROLECOPY_FILECOPY_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_CLERKOFWORKS
                        GetHowMany = INT_ROLECOPY_CLERKOFWORKS_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_CONTRACTOR
                        GetHowMany = INT_ROLECOPY_CONTRACTOR_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_EMPLOYER
                        GetHowMany = INT_ROLECOPY_EMPLOYER_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_MECONSULTANT
                        GetHowMany = INT_ROLECOPY_MECONSULTANT_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        GetHowMany = INT_ROLECOPY_PRINCIPAL_DESIGNER_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_PLANNING_SUPERVISOR
                        GetHowMany = INT_ROLECOPY_PLANNING_SUPERVISOR_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        GetHowMany = INT_ROLECOPY_QUANTITY_SURVEYOR_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        GetHowMany = INT_ROLECOPY_STRUCTURAL_ENGINEER_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_SUBCONTRACTOR
                        GetHowMany = INT_ROLECOPY_NSC_STATEMENT_OF_RETENTION
                    Case STR_ROLENAME_UNDEFINED
                        GetHowMany = Nothing
                End Select
        End Select
    End Function

#End Region

End Class
