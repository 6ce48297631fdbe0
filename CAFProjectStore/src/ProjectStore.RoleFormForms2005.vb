' Builds the list of form descriptors that one project role carries across the MW05, MWD05, IC05,
' ICD05 and SBC05 form families, as part of the ProjectStore user control. AddRoleFormForms2005
' reads the role name once and then calls AddForm on the role object for each form code. Each call
' passes the result of BuildFormDesc, which takes a code, a display name and a count. The count is
' either what GetHowMany returns for that role and code, or a literal 0 when the role is in that
' block's exclusion list. Each exclusion list is a chain of string comparisons against the
' STR_ROLENAME constants. Every descriptor reaches the role object through AddForm, in the fixed
' order of the calls below.
Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region "FormDescriptor building...."

    ''' <summary>
    ''' The role is matched only by comparing its ToString text with the STR_ROLENAME constants. A
    ''' role whose text matches none of them therefore takes the else branch of each equality test
    ''' and the Then branch of each exclusion test, so it gets GetHowMany counts throughout. The
    ''' exclusion lists change from block to block and are longer than the inline comments say.
    ''' objRoleForm is passed ByRef, but the method only calls its members and never reassigns it.
    ''' </summary>
    Private Sub AddRoleFormForms2005(ByRef objRoleForm As CaltaDor.RoleFormType)
        Dim strRole As String


        ' The role text is taken once here and reused by every test below, so all blocks judge the
        ' same role string.
        strRole = objRoleForm.GetRole().ToString()

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of works
        If strRole = CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR Then
            ' In the Subcontractor branch, the same six MW05 codes as the else branch are
            ' registered, each with a count of 0 instead of a GetHowMany lookup. The codes stay
            ' present for this role and only their counts differ.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                0))
        Else
            ' Every other role gets the GetHowMany count for each of these six MW05 codes, and
            ' that includes Clerk of works despite the comment above. Each call passes the role
            ' object and the same code that goes to BuildFormDesc, so the descriptor and its count
            ' always refer to one code.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05)))
        End If

        ' Five roles are excluded here: Subcontractor, Clerk of works, ME consultant, Planning
        ' supervisor and Structural engineer. The same five return for the final certificates and
        ' the MWD05, IC05 and ICD05 payment blocks. For example, Clerk of works got GetHowMany
        ' counts for the MW05 instructions above, but gets 0 for this progress payment.
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The tests use And, which in Visual Basic evaluates every comparison instead of
            ' stopping at the first false one; here they are only string comparisons, so this
            ' changes nothing. For example, a Quantity surveyor passes all five tests and gets
            ' this count, while an ME consultant fails the third test and falls to the else
            ' branch.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05)))
        Else
            ' Excluded roles still get the progress payment code registered, with a count of 0.
            ' Whichever branch runs, the code is added exactly once.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT, _
                                0))
        End If

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of works
        'Add to QS anyway so that QS can edit IC01 (present) without needing IC02 (final certificate)
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            'need this condition for QS
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_MW05)))
        Else
            ' This block uses the same five-role exclusion, in the same test order, as the
            ' progress payment above. Excluded roles get the MW05 final certificate with a count
            ' of 0, and all other roles get the GetHowMany count.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_MW05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                0))
        End If

        ' MWD05 repeats the MW05 pattern with the MWD05 codes but the same display name constants.
        ' Only the codes tell the two families apart; the names do not. For Subcontractor, all six
        ' entries again get a count of 0.
        If strRole = CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR Then
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                0))
        Else
            ' Here each count is looked up under the MWD05 code itself, which differs from the
            ' ICD05 block further down.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05)))
        End If

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of work
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The five-role exclusion appears again. The MWD05 payment and final certificate
            ' entries mirror the MW05 ones code for code, with the same roles receiving 0.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05)))
        Else
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT, _
                                0))
        End If

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of works
        'Add to QS anyway so that QS can edit IC01 (present) without needing IC02 (final certificate)
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' Roles outside the five-role list get the GetHowMany count for the MWD05 final
            ' certificate; the excluded roles get 0 in the else branch.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_MWD05)))
        Else
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_MWD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                0))
        End If

        ' The IC05 Subcontractor branch registers seven codes, all with a count of 0. It has no
        ' section completion entry, so a Subcontractor role never receives the IC05 section
        ' completion code from this method.
        If strRole = CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR Then
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                0))
        Else
            ' The non-Subcontractor branch registers eight IC05 codes. It adds partial possession
            ' and section completion to the set of six used for MW05, and each entry takes its
            ' GetHowMany count under its own IC05 code.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05)))
            ' This entry exists only in this branch and has no counterpart in the Subcontractor
            ' branch above. Any change that keeps the two branches aligned needs to account for
            ' that gap.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_SECTION_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05)))
        End If

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of works
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' Behind the five-role exclusion, the interim certificate, final certificate and
            ' record of reimbursement are added together, in the same order in both branches.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_IC05)))

            ' Unlike its neighbours, this display name is referenced without the
            ' CAFgenConsts.modPublicValues prefix, so it must be in scope for this class under
            ' that bare name.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, _
                                STR_FORMNAME_RECORD_OF_REIMBURSEMENT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05)))
        Else
            ' Excluded roles get all three IC05 payment codes with a count of 0, so those codes
            ' are still registered for them.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_IC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                0))

            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, _
                                STR_FORMNAME_RECORD_OF_REIMBURSEMENT, _
                                0))
        End If

        ' ICD05 mirrors IC05 code for code. Subcontractor gets seven entries with a count of 0 and
        ' no section completion, and every other role gets eight entries.
        If strRole = CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR Then
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                0))
        Else
            ' Each ICD05 descriptor takes its count from GetHowMany on the matching IC05 code, not
            ' the ICD05 code. An ICD05 entry therefore gets the same count its IC05 counterpart
            ' received above, provided GetHowMany returns the same value for the same arguments.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05)))
            ' The ICD05 section completion entry is likewise counted under the IC05 section
            ' completion code, and it too is added only outside the Subcontractor branch.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_SECTION_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05)))
        End If

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of works
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The three ICD05 payment forms use the same IC05-code lookup, behind the five-role
            ' exclusion. For example, the ICD05 interim certificate takes its count from the IC05
            ' interim certificate code.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_IC05)))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_IC05)))

            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05, _
                                STR_FORMNAME_RECORD_OF_REIMBURSEMENT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05)))
        Else
            ' Excluded roles get a count of 0 for the ICD05 interim certificate, final certificate
            ' and record of reimbursement.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, _
                                0))
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_ICD05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                0))

            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05, _
                                STR_FORMNAME_RECORD_OF_REIMBURSEMENT, _
                                0))
        End If

        'Contractor forms per role
        'Add certifier's certificate forms to contractor, for QS so that he can print an IC01
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' The SBC05 interim certificate and statement of retention use a shorter exclusion of
            ' three roles: Clerk of works, Planning supervisor and Structural engineer.
            ' Subcontractor and ME consultant therefore get GetHowMany counts here, although they
            ' get 0 for the IC05 and ICD05 interim certificates.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_SBC05)))

            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, _
                                STR_FORMNAME_STATEMENT_OF_RETENTION, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05)))
        Else
            ' Only the three roles named above reach this branch, and they get both SBC05 codes
            ' with a count of 0.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, _
                                0))

            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, _
                                STR_FORMNAME_STATEMENT_OF_RETENTION, _
                                0))
        End If

        ' From here, the SBC05 making good, revision of completion date and both instruction forms
        ' are added with no role test. Every role, Subcontractor included, gets a GetHowMany count
        ' for them.
        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05, _
                            CAFgenConsts.modPublicValues.STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, _
                            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05)))

        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05, _
                            CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE, _
                            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05)))

        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05, _
                            CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, _
                            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05)))

        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05, _
                            CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, _
                            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05)))

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of works
        ' Have added PS requested for for 480
        ' Have added COW so they can print SBC04, and slot into instructions screen
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_EMPLOYER And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_QUANTITY_SURVEYOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' Roles reach this branch only when they are outside a six-role list: Employer, ME
            ' consultant, Subcontractor, Planning supervisor, Quantity surveyor and Structural
            ' engineer. Clerk of works is not on that list, so it gets a count for this direction
            ' form, which reverses most of the blocks above.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05, _
                CAFgenConsts.modPublicValues.STR_FORMNAME_CLERK_OF_WORKS, _
                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05)))
        Else
            ' Employer and Quantity surveyor get counts in the other exclusion blocks, but here
            ' they get 0, along with the other four listed roles.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05, _
                CAFgenConsts.modPublicValues.STR_FORMNAME_CLERK_OF_WORKS, _
                0))
        End If
        ' Partial possession has no role test, like the practical completion, section completion
        ' and non-completion entries further down, so every role gets its GetHowMany count.
        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05, _
            CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, _
            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05)))

        'Jobseeker forms per role. Always add except to Subcontractor and Clerk of works
        'Add to QS anyway so that QS can edit IC01 (present) without needing IC02 (final certificate)
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_MECONSULTANT And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_SUBCONTRACTOR Then
            ' This block uses the five-role exclusion of the MW05 final certificate with the tests
            ' in a different order. The result does not depend on that order, because a role takes
            ' this branch only if every test passes.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_SBC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_SBC05)))
        Else
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_FINAL_CERTIFICATE_SBC05, _
                                CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, _
                                0))
        End If

        ' These entries are unconditional: every role gets a GetHowMany count for the SBC05
        ' practical completion, section completion and non-completion codes. A Subcontractor
        ' therefore does receive a section completion code in this family, unlike in IC05 and
        ' ICD05.
        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05, _
            CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, _
            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05)))

        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05, _
            CAFgenConsts.modPublicValues.STR_FORMNAME_SECTION_COMPLETION, _
            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05)))

        objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05, _
            CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, _
            GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05)))

        ' This uses the same three-role exclusion as the SBC05 interim certificate. For example, a
        ' Subcontractor gets the GetHowMany count here, while a Structural engineer gets 0.
        If strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_CLERKOFWORKS And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_PLANNING_SUPERVISOR And _
            strRole <> CAFgenConsts.modPublicValues.STR_ROLENAME_STRUCTURAL_ENGINEER Then
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, _
                                STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, _
                                GetHowMany(objRoleForm, CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05)))
        Else
            ' The three excluded roles still get the SBC05 statement of reimbursement registered,
            ' with a count of 0, which makes this the last descriptor the method adds.
            objRoleForm.AddForm(BuildFormDesc(CAFgenConsts.modPublicValues.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, _
                                STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, _
                                0))
        End If

    End Sub

#End Region


End Class
