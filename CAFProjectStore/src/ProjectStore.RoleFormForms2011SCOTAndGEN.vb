' Fills a role's form list for two contract families: the 2011 Scottish set, which spans the
' SBCSCOT11, MWSCOT11 and MWDSCOT11 form codes, and the generic set. Each method reads the role
' from the RoleFormType it is given, then calls AddForm with a descriptor built by BuildFormDesc
' from a form code, a display name and a count. Every branch adds the same form codes in the same
' order, so the list has the same shape for every role. The role only decides whether a form's
' count comes from GetHowMany for that code on the same RoleFormType, or is fixed at 0.
Imports System.Data.OleDb
Imports CAFSharedFunctions
Imports CAFgenConsts

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Appends the Scottish 2011 forms to objRoleForm in a fixed order: the SBCSCOT11 codes first,
    ''' then the MWSCOT11 codes, then the MWDSCOT11 codes. Each If/Else pair adds the same code in
    ''' both branches, so a role that is filtered out still gets an entry for that form, with a
    ''' count of 0. The parameter is ByRef but is never reassigned here; only AddForm changes it.
    ''' </summary>
    Private Sub AddRoleFormForms2011SCOT(ByRef objRoleForm As CaltaDor.RoleFormType)
        ' The role is turned into text once and compared with the role-name string constants. A
        ' role whose text matches none of the constants is never excluded, so every gated form
        ' gets its GetHowMany count.
        Dim vstrRoleName As String = objRoleForm.GetRole().ToString
        ' STATEMENTS 
        ' Statement of Reimbursement has no form for Clerk of Works
        'NOTIFICATIONS
        If vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' Clerk of Works, Planning Supervisor and Structural Engineer get 0 for the interim
            ' certificate and the statement of retention. Every other role, Subcontractor
            ' included, gets the GetHowMany count. For example, an Employer role gets GetHowMany
            ' for both forms, while a Clerk of Works role gets two entries with count 0.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT11, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT11, STR_FORMNAME_STATEMENT_OF_RETENTION, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT11, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT11, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
        End If
        ' These four SBCSCOT11 forms have no role check, so every role gets its GetHowMany count
        ' for each of them.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT11, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT11)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT11, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, GetHowMany(objRoleForm, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT11)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT11, STR_FORMNAME_ARCHITECTS_INSTRUCTION, GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT11)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT11, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, GetHowMany(objRoleForm, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT11)))
        ' CERTIFICATES
        If vstrRoleName <> STR_ROLENAME_EMPLOYER _
            And vstrRoleName <> STR_ROLENAME_MECONSULTANT _
            And vstrRoleName <> STR_ROLENAME_SUBCONTRACTOR _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_QUANTITY_SURVEYOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' Six roles are excluded here, a different set from the other checks. Clerk of Works
            ' is not in this list, so it gets the real count for its own direction form. Employer,
            ' ME Consultant, Subcontractor, Planning Supervisor, Quantity Surveyor and Structural
            ' Engineer get 0.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT11, STR_FORMNAME_CLERK_OF_WORKS, GetHowMany(objRoleForm, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT11, STR_FORMNAME_CLERK_OF_WORKS, 0))
        End If
        ' Partial possession has no role check and always takes its GetHowMany count.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT11, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT11)))
        If vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_MECONSULTANT _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER _
            And vstrRoleName <> STR_ROLENAME_SUBCONTRACTOR Then
            ' The SBCSCOT11 final certificate excludes five roles: Clerk of Works, ME Consultant,
            ' Planning Supervisor, Structural Engineer and Subcontractor. Employer and Quantity
            ' Surveyor keep their counts here, although both get 0 for the clerk of works
            ' direction above.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT11, STR_FORMNAME_FINAL_CERTIFICATE, GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT11, STR_FORMNAME_FINAL_CERTIFICATE, 0))
        End If
        ' Practical completion, section completion and non-completion are added for every role
        ' with their GetHowMany counts.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT11, STR_FORMNAME_PRACTICAL_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT11)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT11, STR_FORMNAME_SECTION_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT11)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT11, STR_FORMNAME_NON_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT11)))
        If vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The statement of reimbursement uses the same three-role exclusion as the interim
            ' certificate. Clerk of Works, Planning Supervisor and Structural Engineer get 0.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT11, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT11, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))
        End If
        If vstrRoleName = STR_ROLENAME_SUBCONTRACTOR Then
            ' In the MWSCOT11 group only Subcontractor is zeroed for these six forms. Every other
            ' role gets its GetHowMany count, including Clerk of Works and Structural Engineer,
            ' which are zeroed in several SBCSCOT11 checks.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT11, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT11, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT11, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT11, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT11, STR_FORMNAME_NON_COMPLETION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT11, STR_FORMNAME_EXTENSION_OF_TIME, 0))
        Else
            ' For a role other than Subcontractor, each of the six MWSCOT11 forms is looked up
            ' separately with its own code.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT11, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT11, STR_FORMNAME_ARCHITECTS_INSTRUCTION, GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT11, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, GetHowMany(objRoleForm, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT11, STR_FORMNAME_PRACTICAL_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT11, STR_FORMNAME_NON_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT11, STR_FORMNAME_EXTENSION_OF_TIME, GetHowMany(objRoleForm, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT11)))
        End If
        If vstrRoleName <> STR_ROLENAME_SUBCONTRACTOR _
            And vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_MECONSULTANT _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The progress payment and final certificate checks both exclude the same five roles:
            ' Subcontractor, Clerk of Works, ME Consultant, Planning Supervisor and Structural
            ' Engineer. For example, a Quantity Surveyor gets real counts for both forms, while an
            ' ME Consultant gets 0 for both.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT11, STR_FORMNAME_PROGRESS_PAYMENT, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT11, STR_FORMNAME_PROGRESS_PAYMENT, 0))
        End If
        If vstrRoleName <> STR_ROLENAME_SUBCONTRACTOR _
            And vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_MECONSULTANT _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The MWSCOT11 final certificate repeats the five-role check used for progress
            ' payment, so the two forms are zeroed for the same roles.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT11, STR_FORMNAME_FINAL_CERTIFICATE, GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT11, STR_FORMNAME_FINAL_CERTIFICATE, 0))
        End If
        If vstrRoleName = STR_ROLENAME_SUBCONTRACTOR Then
            ' The MWDSCOT11 group mirrors the MWSCOT11 group form for form, with only
            ' Subcontractor zeroed. If one block is changed, the other should stay in the same
            ' order so that the two lists line up.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT11, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT11, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT11, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT11, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT11, STR_FORMNAME_NON_COMPLETION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT11, STR_FORMNAME_EXTENSION_OF_TIME, 0))
        Else
            ' For a role other than Subcontractor, the MWDSCOT11 counts come from GetHowMany with
            ' the MWDSCOT11 codes, not the MWSCOT11 ones.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT11, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT11, STR_FORMNAME_ARCHITECTS_INSTRUCTION, GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT11, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, GetHowMany(objRoleForm, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT11, STR_FORMNAME_PRACTICAL_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT11, STR_FORMNAME_NON_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT11, STR_FORMNAME_EXTENSION_OF_TIME, GetHowMany(objRoleForm, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT11)))
        End If
        If vstrRoleName <> STR_ROLENAME_SUBCONTRACTOR _
            And vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_MECONSULTANT _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' This is the same five-role exclusion as the MWSCOT11 progress payment.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT11, STR_FORMNAME_PROGRESS_PAYMENT, GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT11, STR_FORMNAME_PROGRESS_PAYMENT, 0))
        End If
        If vstrRoleName <> STR_ROLENAME_SUBCONTRACTOR _
            And vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_MECONSULTANT _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' This is the last form added, using the same five-role check as the MWDSCOT11
            ' progress payment.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT11, STR_FORMNAME_FINAL_CERTIFICATE, GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT11)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT11, STR_FORMNAME_FINAL_CERTIFICATE, 0))
        End If

    End Sub

    ''' <summary>
    ''' Appends the four generic forms to objRoleForm. Two are gated by role and two always take
    ''' their GetHowMany count, so every role gets four entries in the same order.
    ''' </summary>
    Private Sub AddRoleFormFormsGEN2011(ByRef objRoleForm As CaltaDor.RoleFormType)
        ' As in the Scottish method, the role is compared by its text, and a role that matches no
        ' constant keeps every count.
        Dim vstrRoleName As String = objRoleForm.GetRole().ToString
        If vstrRoleName <> STR_ROLENAME_CLERKOFWORKS _
            And vstrRoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
            And vstrRoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The stage payment certificate and the statement of deductions use the three-role
            ' exclusion of Clerk of Works, Planning Supervisor and Structural Engineer. For
            ' example, a Subcontractor gets real counts for both, while a Structural Engineer gets
            ' 0 for both.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC, STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC, GetHowMany(objRoleForm, STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC, STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC)))
        Else
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC, STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC, STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC, 0))
        End If
        ' The generic instruction and completion certificate have no role check, so even the three
        ' excluded roles get their GetHowMany counts for these two.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INSTRUCTION_GENERIC, STR_FORMNAME_INSTRUCTION_GENERIC, GetHowMany(objRoleForm, STR_FORMCODE_INSTRUCTION_GENERIC)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC, STR_FORMNAME_COMPLETION_CERTIFICATE_GENERIC, GetHowMany(objRoleForm, STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC)))
    End Sub

End Class
