' Builds the DB11 form list for one project role by adding thirteen form codes to the role's form
' collection through BuildFormDesc, each paired with a display name and a count. For every form, a
' test on the role name picks the count: either the value GetHowMany returns for that role and
' code, or a fixed zero. Every form is added whatever the role, and always in the same order, so
' only the counts depend on the role. The clerk of works, structural engineer, MECONSULTANT and
' subcontractor roles sit in every exclusion list, so they get zero for all thirteen forms.
Option Strict Off
Option Explicit On
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' The role is read from objRoleForm, the forms are added to the same object, and it is also
    ''' passed to GetHowMany for counting. For example, for the architect role, groups one, three
    ''' and four are zeroed and groups two and five are counted, so five of the thirteen forms carry
    ''' GetHowMany counts.
    ''' </summary>
    Private Sub AddRoleFormFormsDB11(ByRef objRoleForm As RoleFormType)

        Dim rfRole As CaltaDor.Role
        Dim RoleName As String

        rfRole = objRoleForm.GetRole
        ' Roles are matched by their ToString text, so each exclusion test only works while that
        ' text equals the STR_ROLENAME_ constants exactly.
        RoleName = rfRole.ToString

        ' The roles named here get zero for the four payment, retention, reimbursement and
        ' contractor final-statement forms. Any other role, such as the employer agent or quantity
        ' surveyor, gets its counted totals.
        If RoleName <> STR_ROLENAME_CLERKOFWORKS _
                     AndAlso RoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
                     AndAlso RoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER _
                     AndAlso RoleName <> STR_ROLENAME_ARCHITECT _
                     AndAlso RoleName <> STR_ROLENAME_MECONSULTANT _
                     AndAlso RoleName <> STR_ROLENAME_SUBCONTRACTOR Then

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_DB11, STR_FORMNAME_INTERIM_PAYMENT, GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_PAYMENT_DB11)))


            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_DB11, STR_FORMNAME_STATEMENT_OF_RETENTION, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_RETENTION_DB11)))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11, STR_FORMNAME_RECORD_OF_REIMBURSEMENT, GetHowMany(objRoleForm, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11)))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB11, STR_FORMNAME_FINAL_STATEMENT_CONTRACTOR, GetHowMany(objRoleForm, STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB11)))

        Else

            ' Excluded roles still receive the same four codes in the same order, only with a
            ' count of zero instead of a GetHowMany result.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_DB11, STR_FORMNAME_INTERIM_PAYMENT, 0))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_DB11, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11, STR_FORMNAME_RECORD_OF_REIMBURSEMENT, 0))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB11, STR_FORMNAME_FINAL_STATEMENT_CONTRACTOR, 0))

        End If


        ' Unlike the first test, this one excludes the employer agent but not the architect or
        ' planning supervisor, so those two are counted for this group.
        If RoleName <> STR_ROLENAME_EMPLOYER_AGENT _
                    AndAlso RoleName <> STR_ROLENAME_CLERKOFWORKS _
                    AndAlso RoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER _
                    AndAlso RoleName <> STR_ROLENAME_MECONSULTANT _
                    AndAlso RoleName <> STR_ROLENAME_SUBCONTRACTOR Then

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB11, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB11)))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INSTRUCTION_DB11, STR_FORMNAME_INSTRUCTION_GENERIC, GetHowMany(objRoleForm, STR_FORMCODE_INSTRUCTION_DB11)))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB11, STR_FORMNAME_PRACTICAL_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB11)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB11, STR_FORMNAME_SECTION_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB11)))

        Else

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB11, STR_FORMNAME_NOTICE_OF_MAKING_GOOD, 0))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INSTRUCTION_DB11, STR_FORMNAME_INSTRUCTION_GENERIC, 0))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB11, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB11, STR_FORMNAME_SECTION_COMPLETION, 0))
        End If


        ' This list is the previous one plus the architect. Of all the roles named in this method,
        ' only the planning supervisor and quantity surveyor are counted for the revision and
        ' employer final-statement forms.
        If RoleName <> STR_ROLENAME_EMPLOYER_AGENT _
                    AndAlso RoleName <> STR_ROLENAME_CLERKOFWORKS _
                                           AndAlso RoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER _
                                           AndAlso RoleName <> STR_ROLENAME_ARCHITECT _
                                           AndAlso RoleName <> STR_ROLENAME_MECONSULTANT _
                                           AndAlso RoleName <> STR_ROLENAME_SUBCONTRACTOR Then

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_REVISION_TO_COMPLETION_DB11, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, GetHowMany(objRoleForm, STR_FORMCODE_REVISION_TO_COMPLETION_DB11)))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB11, STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION, GetHowMany(objRoleForm, STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB11)))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_DB11, STR_FORMNAME_FINAL_STATEMENT_EMPLOYER, GetHowMany(objRoleForm, STR_FORMCODE_FINAL_STATEMENT_DB11)))
        Else

            ' The three revision and final-statement codes keep their usual order here, with a
            ' count of zero.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_REVISION_TO_COMPLETION_DB11, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, 0))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB11, STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION, 0))

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_DB11, STR_FORMNAME_FINAL_STATEMENT_EMPLOYER, 0))
        End If

        ' This is the longest exclusion list, and it adds the quantity surveyor. Among the named
        ' roles, only the employer agent is counted for the partial-possession statement.
        If RoleName <> STR_ROLENAME_CLERKOFWORKS _
                    AndAlso RoleName <> STR_ROLENAME_PLANNING_SUPERVISOR _
                    AndAlso RoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER _
                    AndAlso RoleName <> STR_ROLENAME_ARCHITECT _
                    AndAlso RoleName <> STR_ROLENAME_MECONSULTANT _
                    AndAlso RoleName <> STR_ROLENAME_SUBCONTRACTOR _
                    AndAlso RoleName <> STR_ROLENAME_QUANTITY_SURVEYOR Then

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB11, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB11)))

        Else

            ' The partial-possession code is still added for excluded roles, with a count of zero.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB11, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))

        End If

        ' The exclusions match the making-good group, so any role counted there, for example the
        ' architect, is also counted for the non-completion notice.
        If RoleName <> STR_ROLENAME_EMPLOYER_AGENT _
                   AndAlso RoleName <> STR_ROLENAME_CLERKOFWORKS _
                                          AndAlso RoleName <> STR_ROLENAME_STRUCTURAL_ENGINEER _
                                          AndAlso RoleName <> STR_ROLENAME_MECONSULTANT _
                                          AndAlso RoleName <> STR_ROLENAME_SUBCONTRACTOR Then

            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB11, STR_FORMNAME_NON_COMPLETION, GetHowMany(objRoleForm, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB11)))

        Else

            ' The zero count keeps the non-completion code in the list for excluded roles, so the
            ' full list always ends with this form.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB11, STR_FORMNAME_NON_COMPLETION, 0))

        End If

    End Sub

End Class
