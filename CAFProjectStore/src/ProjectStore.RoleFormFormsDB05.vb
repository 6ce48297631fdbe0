' Builds the DB05 form entries for one project role on a roleFormType. The method reads the role
' name once, then works through five groups of forms. For each group it checks the role against an
' exclusion list. If the role is not excluded, it asks GetHowMany for each form's count; otherwise
' it passes a count of zero. Both branches of every group add the same form codes in the same
' order, so each call appends thirteen entries whatever the role, and only the counts differ.
Option Explicit On
Option Strict On

Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts.modSchemaNames
Imports CAFgenConsts.modGeneral
Imports CAFgenConsts.modInstructionElementNames
Imports CAFgenConsts.modFormElementNames
Imports CAFgenConsts.modCAFElements


Partial Public Class ProjectStore
   Inherits System.Windows.Forms.UserControl


   ''' <summary>
   ''' Appends the DB05 entries for the role held by objRoleForm, each built by BuildFormDesc from a
   ''' form code, a form name and a count, and added through AddForm in a fixed group order.
   ''' </summary>
   Private Sub AddRoleFormFormsDB05(ByRef objRoleForm As roleFormType)
      ' The role is turned into a string once and compared by string equality against the
      ' role-name constants, so a role that matches none of them gets live counts in all five
      ' groups.
      Dim strRole As String = objRoleForm.GetRole.ToString

      ' Group one covers interim payment, retention, reimbursement and the contractor's final
      ' statement. It is counted for any role outside these six. For example, a quantity surveyor
      ' or employer agent gets live counts here, while an architect gets zeros.
      If strRole <> STR_ROLENAME_CLERKOFWORKS AndAlso _
         strRole <> STR_ROLENAME_PLANNING_SUPERVISOR AndAlso _
         strRole <> STR_ROLENAME_STRUCTURAL_ENGINEER AndAlso _
         strRole <> STR_ROLENAME_ARCHITECT AndAlso _
         strRole <> STR_ROLENAME_MECONSULTANT AndAlso _
         strRole <> STR_ROLENAME_SUBCONTRACTOR Then
         ' GetHowMany is called per form code, so each entry's count depends only on objRoleForm
         ' and that code.
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_INTERIM_PAYMENT_DB05, _
                             strFormname:=STR_FORMNAME_INTERIM_PAYMENT, _
                             intHowMany:=GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_PAYMENT_DB05)))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, _
                             strFormname:=STR_FORMNAME_STATEMENT_OF_RETENTION, _
                             intHowMany:=GetHowMany(objRoleForm:=objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_STATEMENT_OF_RETENTION_DB05)))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, _
                             strFormname:=STR_FORMNAME_RECORD_OF_REIMBURSEMENT, _
                             intHowMany:=GetHowMany(objRoleForm:=objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05)))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05, _
                             strFormname:=STR_FORMNAME_FINAL_STATEMENT_CONTRACTOR, _
                             intHowMany:=GetHowMany(objRoleForm:=objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05)))
      Else
         ' Excluded roles still get the same four codes in the same order, with the count fixed at
         ' zero and no call to GetHowMany, so the entry list has the same shape for every role.
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_INTERIM_PAYMENT_DB05, _
                             strFormname:=STR_FORMNAME_INTERIM_PAYMENT, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, _
                             strFormname:=STR_FORMNAME_STATEMENT_OF_RETENTION, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, _
                             strFormname:=STR_FORMNAME_RECORD_OF_REIMBURSEMENT, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05, _
                             strFormname:=STR_FORMNAME_FINAL_STATEMENT_CONTRACTOR, _
                             intHowMany:=0))
      End If

      ' Group two uses a different list: the employer agent is excluded, but the architect and
      ' planning supervisor are not. An architect therefore gets live counts here even though
      ' group one gave it zeros.
      If strRole <> STR_ROLENAME_EMPLOYER_AGENT AndAlso _
         strRole <> STR_ROLENAME_CLERKOFWORKS AndAlso _
         strRole <> STR_ROLENAME_STRUCTURAL_ENGINEER AndAlso _
         strRole <> STR_ROLENAME_MECONSULTANT AndAlso _
         strRole <> STR_ROLENAME_SUBCONTRACTOR Then
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05, _
                             strFormname:=STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                             intHowMany:=GetHowMany(objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05)))
         ' The instruction entry uses the generic instruction name in both branches, so only its
         ' count varies with the role.
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_INSTRUCTION_DB05, _
                             strFormname:=STR_FORMNAME_INSTRUCTION_GENERIC, _
                             intHowMany:=GetHowMany(objRoleForm, strFormcode:=STR_FORMCODE_INSTRUCTION_DB05)))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, _
                             strFormname:=STR_FORMNAME_PRACTICAL_COMPLETION, _
                             intHowMany:=GetHowMany(objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05)))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05, _
                             strFormname:=STR_FORMNAME_SECTION_COMPLETION, _
                             intHowMany:=GetHowMany(objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05)))
      Else
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05, _
                             strFormname:=STR_FORMNAME_NOTICE_OF_MAKING_GOOD, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_INSTRUCTION_DB05, _
                             strFormname:=STR_FORMNAME_INSTRUCTION_GENERIC, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, _
                             strFormname:=STR_FORMNAME_PRACTICAL_COMPLETION, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05, _
                             strFormname:=STR_FORMNAME_SECTION_COMPLETION, _
                             intHowMany:=0))
      End If

      ' Group three excludes group two's roles plus the architect. Only the planning supervisor,
      ' the quantity surveyor and roles outside every list get live counts for the two
      ' completion-date revisions and the employer's final statement.
      If strRole <> STR_ROLENAME_EMPLOYER_AGENT AndAlso _
         strRole <> STR_ROLENAME_CLERKOFWORKS AndAlso _
         strRole <> STR_ROLENAME_STRUCTURAL_ENGINEER AndAlso _
         strRole <> STR_ROLENAME_ARCHITECT AndAlso _
         strRole <> STR_ROLENAME_MECONSULTANT AndAlso _
         strRole <> STR_ROLENAME_SUBCONTRACTOR Then
         ' The whole-contract and per-section revision forms are separate codes, so each gets its
         ' own count from GetHowMany.
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_REVISION_TO_COMPLETION_DB05, _
                             strFormname:=STR_FORMNAME_REVISION_TO_COMPLETION_DATE, _
                             intHowMany:=GetHowMany(objRoleForm, strFormcode:=STR_FORMCODE_REVISION_TO_COMPLETION_DB05)))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05, _
                             strFormname:=STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION, _
                             intHowMany:=GetHowMany(objRoleForm, strFormcode:=STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05)))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_FINAL_STATEMENT_DB05, _
                             strFormname:=STR_FORMNAME_FINAL_STATEMENT_EMPLOYER, _
                             intHowMany:=GetHowMany(objRoleForm, strFormcode:=STR_FORMCODE_FINAL_STATEMENT_DB05)))
      Else
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_REVISION_TO_COMPLETION_DB05, _
                             strFormname:=STR_FORMNAME_REVISION_TO_COMPLETION_DATE, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05, _
                             strFormname:=STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION, _
                             intHowMany:=0))
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_FINAL_STATEMENT_DB05, _
                             strFormname:=STR_FORMNAME_FINAL_STATEMENT_EMPLOYER, _
                             intHowMany:=0))
      End If

      ' Group four has the widest list: group one's six roles plus the quantity surveyor. Traced
      ' through all five groups, a quantity surveyor ends with twelve counted entries and only
      ' partial possession at zero.
      If strRole <> STR_ROLENAME_CLERKOFWORKS AndAlso _
         strRole <> STR_ROLENAME_PLANNING_SUPERVISOR AndAlso _
         strRole <> STR_ROLENAME_STRUCTURAL_ENGINEER AndAlso _
         strRole <> STR_ROLENAME_ARCHITECT AndAlso _
         strRole <> STR_ROLENAME_MECONSULTANT AndAlso _
         strRole <> STR_ROLENAME_SUBCONTRACTOR AndAlso _
         strRole <> STR_ROLENAME_QUANTITY_SURVEYOR Then
         ' Partial possession is the only form in its group, so its count is live only for roles
         ' outside all seven names above, such as the employer agent.
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, _
                             strFormname:=STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, _
                             intHowMany:=GetHowMany(objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05)))
      Else
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, _
                             strFormname:=STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, _
                             intHowMany:=0))
      End If

      ' Group five repeats group two's exclusion list exactly, so non-completion is counted for
      ' the same roles as the making-good, instruction and completion forms. An architect
      ' therefore ends with five counted entries, from groups two and five, and eight at zero.
      If strRole <> STR_ROLENAME_EMPLOYER_AGENT AndAlso _
         strRole <> STR_ROLENAME_CLERKOFWORKS AndAlso _
         strRole <> STR_ROLENAME_STRUCTURAL_ENGINEER AndAlso _
         strRole <> STR_ROLENAME_MECONSULTANT AndAlso _
         strRole <> STR_ROLENAME_SUBCONTRACTOR Then
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05, _
                                              strFormname:=STR_FORMNAME_NON_COMPLETION, _
                             intHowMany:=GetHowMany(objRoleForm, _
                                                    strFormcode:=STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05)))
      Else
         ' This zero-count entry is still appended for excluded roles, so non-completion is always
         ' the thirteenth and last entry the method adds.
         objRoleForm.AddForm(BuildFormDesc(strFormcode:=STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05, _
                                              strFormname:=STR_FORMNAME_NON_COMPLETION, _
                             intHowMany:=0))
      End If

   End Sub

End Class
