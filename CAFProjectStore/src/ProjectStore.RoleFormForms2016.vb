Option Strict On
Option Explicit On 

Imports System.Data.oledb
Imports Altova.Types

Imports CaltaDor
Imports CAFCommon
Imports CAFgenConsts.modPublicValues

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

    '----------------------  RoleForm --------------------'

#Region "AddRoleFormForms2016"
    ''' <summary>
    ''' Adds the 2016-edition form descriptions for one role and sets how many of each form the role
    ''' may issue. The work happens in three steps. First come the completion and instruction forms,
    ''' chosen by whether the role is the subcontractor. Next come the payment, certificate,
    ''' reimbursement and retention forms, split by the five-role test. Last come the SBC16 and DB16
    ''' forms shared by every role. Each count is either 0 or the value GetHowMany returns for a
    ''' form code, so for a role outside the restricted lists each count is carried over from the
    ''' role's current state. The method only calls members on objRoleForm and never reassigns it,
    ''' so ByRef has no effect on the caller's variable.
    ''' </summary>
    Private Sub AddRoleFormForms2016(ByRef objRoleForm As CaltaDor.RoleFormType)

        ' If GetRole yields Nothing, the ToString call throws a NullReferenceException before any
        ' form is added. The role must therefore be set before this method is called.
        Dim strRoleName As String = objRoleForm.GetRole.ToString

        ' Only STR_ROLENAME_SUBCONTRACTOR has its own case. Every other value falls through to
        ' Case Else and keeps its stored counts.
        Select Case strRoleName
            ' Subcontractors get a fixed list with a count of 0 for every form, and GetHowMany is
            ' not consulted. A subcontractor that held 3 instructions ends up with 0.
            Case STR_ROLENAME_SUBCONTRACTOR

                ' The MW16, MWSCOT16, MWD16 and MWDSCOT16 groups each give the same five forms in
                ' the same order: making good, instruction, practical completion, non-completion
                ' and completion-date adjustment.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  0))
                ' BuildFormDesc takes the form code, the display name and the count, in that
                ' order. The display name constant is not tied to one edition:
                ' STR_FORMNAME_ACA_INSTRUCTION is also passed with the MWSCOT16, MWD16, MWDSCOT16,
                ' IC16, ICD16 and SBC16 instruction codes, so only the code argument tells these
                ' entries apart.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  0))
                ' Every count in this branch is the literal 0, and nothing here reads the role.
                ' Swapping the order of these calls therefore changes only the order in which
                ' AddForm receives the descriptors, never a count.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  0))
                ' Four minor-works groups of five calls plus two IC groups of six give 32 AddForm
                ' calls for a subcontractor in this branch. Case Else makes 34, because each IC
                ' group there carries a seventh form for section completion.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16,
                                                  STR_FORMNAME_EXTENSION_OF_TIME,
                                                  0))

                ' The MWSCOT16 group repeats the MW16 calls with only the code suffix changed. A
                ' new edition that subcontractors should hold at 0 needs its own lines both here
                ' and in Case Else. Adding it only to Case Else leaves a subcontractor with no
                ' entry for it from this Select.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16,
                                                  STR_FORMNAME_EXTENSION_OF_TIME,
                                                  0))

                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  0))

                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16,
                                                  STR_FORMNAME_EXTENSION_OF_TIME,
                                                  0))

                ' The IC16 and ICD16 groups add the partial possession statement, so each has six
                ' forms. The section completion certificates that Case Else lists for these
                ' editions are not in the subcontractor list.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  0))
                ' The partial possession statement sits between the instruction and practical
                ' completion forms in both IC groups. Its position affects only the order of
                ' AddForm calls, and its count here is 0 like every other entry in this branch.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16,
                                                  STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  0))

                ' The ICD16 group mirrors IC16 call for call. Each code takes the ICD16 suffix,
                ' while the display names stay the same as for IC16.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16,
                                                  STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  0))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  0))
                ' This is the last call of the subcontractor branch. Control then leaves the
                ' Select and reaches the five-role test, where the subcontractor name matches the
                ' first comparison, so its payment forms are written with 0 as well.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  0))

            ' Every role name other than STR_ROLENAME_SUBCONTRACTOR lands here, including one that
            ' matches no known constant. Each count comes from GetHowMany for the form code.
            ' GetHowMany is an argument of BuildFormDesc, so it runs before AddForm on the same
            ' line and reads the role as it stood before that entry was added. For example, a role
            ' that held 3 for STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16 is given 3 again.
            Case Else
                ' Each line here names its form code twice, once as the code handed to
                ' BuildFormDesc and once as the key handed to GetHowMany. When a line is copied
                ' for a new form, both must change together, or the stored count is read under one
                ' code and written under another.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16)))
                ' Nothing in Case Else looks at strRoleName again, so every role that reaches it,
                ' whatever its name, gets exactly the same 34 calls in the same order. Only the
                ' stored counts differ between roles.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16)))
                ' The result of GetHowMany is passed to BuildFormDesc unchanged. This method
                ' applies no range check or clamp, so whatever value comes back becomes the count
                ' for the entry.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16)))

                ' The MWSCOT16 forms are read under their own codes, so a role's MW16 and MWSCOT16
                ' instruction counts stay independent. A role holding 3 for one and 0 for the
                ' other gets 3 and 0 back.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16)))

                ' MWD16 follows the same five-step pattern. A count stored under an MWD16 code is
                ' read back only through that same MWD16 code.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16)))

                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16)))

                ' The IC16 group in this branch has seven calls, one more than in the
                ' subcontractor list, because section completion appears only here.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16)))
                ' For a code the role held nothing for, the new entry's count is whatever
                ' GetHowMany reports. This method has no separate path for a code that is new to
                ' the role.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16)))
                ' The IC16 partial possession statement is added in both Select branches. Unlike
                ' section completion, every role therefore gets an entry for it from the Select: 0
                ' for a subcontractor and the stored count otherwise.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16,
                                                  STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16)))
                ' Section completion for IC16 and ICD16 is added only in Case Else, so the Select
                ' gives a subcontractor no entry for these codes.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16,
                                                  STR_FORMNAME_SECTION_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16)))
                ' Non-completion follows section completion here. The IC16 order in this branch is
                ' therefore making good, instruction, partial possession, practical completion,
                ' section completion, non-completion, then adjustment.
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16)))

                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16,
                                                  STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16,
                                                  STR_FORMNAME_ACA_INSTRUCTION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16,
                                                  STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16,
                                                  STR_FORMNAME_PRACTICAL_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD16,
                                                  STR_FORMNAME_SECTION_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16,
                                                  STR_FORMNAME_NON_COMPLETION,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16)))
                objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16,
                                                  STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                                  GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16)))

        End Select

        ' These five roles get a count of 0 for every interim, final, reimbursement and retention
        ' form in the block below, whatever they held before. STR_ROLENAME_SUBCONTRACTOR is tested
        ' both here and in the Select above, so its completion, instruction and payment forms all
        ' come out as 0 from those two parts. A role added only to this list still keeps its
        ' stored counts for the completion and instruction forms, because those come from Case
        ' Else. Or does not short-circuit, so all five string comparisons are evaluated every
        ' time.
        If strRoleName = STR_ROLENAME_SUBCONTRACTOR Or _
           strRoleName = STR_ROLENAME_CLERKOFWORKS Or _
           strRoleName = STR_ROLENAME_MECONSULTANT Or _
           strRoleName = STR_ROLENAME_PRINCIPAL_DESIGNER Or _
           strRoleName = STR_ROLENAME_STRUCTURAL_ENGINEER Then
            ' Every form in this block is written with 0, and any earlier count for these codes is
            ' never read. These roles therefore end up with no interim, final, reimbursement or
            ' retention counts from this method.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              0))
            ' This branch and the Else branch add the same sixteen payment, certificate,
            ' reimbursement and retention codes, so the set of codes reaching AddForm does not
            ' depend on the test. Only the counts differ, and so does the call order for the four
            ' minor-works payment codes, which here runs MWSCOT16, MWDSCOT16, MWD16, MW16.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              0))
            ' The IC16, ICD16 and SBC16 interim certificates use
            ' STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, while the four minor-works payment codes
            ' above use STR_FORMNAME_INTERIM_PAYMENT.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_IC16,
                                              STR_FORMNAME_INTERIM_CERTIFICATE_SHORT,
                                              0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IC16,
                                              STR_FORMNAME_FINAL_CERTIFICATE,
                                              0))
            ' For IC16 and ICD16 the reimbursement code is a RECORD_OF_REIMBURSEMENT constant,
            ' while SBC16 and DB16 use a STATEMENT_OF_REIMBURSEMENT code. All four share the
            ' STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT display name.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              0))
            ' ICD16 gets the same three forms as IC16 (interim, final and reimbursement), each
            ' under its own ICD16 code.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_ICD16,
                                              STR_FORMNAME_INTERIM_CERTIFICATE_SHORT,
                                              0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_ICD16,
                                              STR_FORMNAME_FINAL_CERTIFICATE,
                                              0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              0))
            ' Only four SBC16 forms are zeroed here: interim certificate, retention, final
            ' certificate and reimbursement. The seven other SBC16 forms are in the trailing block
            ' and keep their stored counts. A structural engineer holding 1 SBC16 practical
            ' completion keeps 1, while its SBC16 interim count becomes 0.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_SBC16,
                                              STR_FORMNAME_INTERIM_CERTIFICATE_SHORT,
                                              0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16,
                                              STR_FORMNAME_STATEMENT_OF_RETENTION,
                                              0))
            ' The IC16, ICD16 and SBC16 final certificates all take
            ' STR_FORMNAME_FINAL_CERTIFICATE, and all three are inside the five-role test.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_SBC16,
                                              STR_FORMNAME_FINAL_CERTIFICATE,
                                              0))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              0))
            ' DB16 has only retention and reimbursement in this block. Its interim payment, final
            ' statement and the remaining DB16 forms come after the If.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_DB16,
                                              STR_FORMNAME_STATEMENT_OF_RETENTION,
                                              0))
            ' Worked trace for STR_ROLENAME_MECONSULTANT holding 2 IC16 instructions and 5 IC16
            ' interim certificates: Case Else writes 2 for the instruction, this block writes 0
            ' for the interim certificate, and the trailing block keeps the role's SBC16 and DB16
            ' counts as stored.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              0))

        Else
            ' All other roles keep the count they already held for each payment, certificate,
            ' reimbursement and retention code. Each count is read through GetHowMany before the
            ' matching AddForm runs.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16)))
            ' This branch runs for every role name that fails all five comparisons. That includes
            ' an empty name or one that differs from a listed constant in any character. The role
            ' has no effect on the counts here, and each count is read back under the same code it
            ' is written with.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16,
                                              STR_FORMNAME_INTERIM_PAYMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16)))
            ' The IC16 interim, final and reimbursement forms are read under their own IC16 codes,
            ' apart from the IC16 completion forms read in Case Else.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_IC16,
                                              STR_FORMNAME_INTERIM_CERTIFICATE_SHORT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_CERTIFICATE_IC16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IC16,
                                              STR_FORMNAME_FINAL_CERTIFICATE,
                                              GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_IC16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16)))
            ' ICD16 counts are read under the ICD16 codes here. An IC16 interim count of 4
            ' therefore does not flow into the ICD16 interim entry.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_ICD16,
                                              STR_FORMNAME_INTERIM_CERTIFICATE_SHORT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_CERTIFICATE_ICD16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_ICD16,
                                              STR_FORMNAME_FINAL_CERTIFICATE,
                                              GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_ICD16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16)))
            ' Both branches add the SBC16 forms in the order interim, retention, final,
            ' reimbursement. Unlike the minor-works payment codes, their call order does not
            ' depend on the role.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_SBC16,
                                              STR_FORMNAME_INTERIM_CERTIFICATE_SHORT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_CERTIFICATE_SBC16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16,
                                              STR_FORMNAME_STATEMENT_OF_RETENTION,
                                              GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_SBC16,
                                              STR_FORMNAME_FINAL_CERTIFICATE,
                                              GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_SBC16)))
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16)))
            ' Both branches end with the DB16 retention and reimbursement codes, in the same
            ' order, with retention first.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_DB16,
                                              STR_FORMNAME_STATEMENT_OF_RETENTION,
                                              GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_RETENTION_DB16)))
            ' After this call, a role outside the five-role list has passed through 34 Select
            ' calls and 16 calls in this branch, each carrying its stored count. The trailing
            ' block adds 15 more.
            objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16,
                                              STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT,
                                              GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16)))
        End If


        ' This trailing block runs for every role, including STR_ROLENAME_SUBCONTRACTOR and the
        ' four other roles tested in the If above. It always passes the count read back through
        ' GetHowMany, so none of these SBC16 and DB16 forms is forced to zero by the role rules. A
        ' subcontractor that already held 2 of one of these forms still gets 2 here.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16,
                                            STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                            GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16)))
        ' The SBC16 adjustment code carries STR_FORMNAME_REVISION_TO_COMPLETION_DATE, a display
        ' name that this method passes with no other edition's adjustment code.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16,
                                          STR_FORMNAME_REVISION_TO_COMPLETION_DATE,
                                          GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16)))
        ' The SBC16 instruction is added here for every role. A subcontractor whose MW16 and IC16
        ' instruction counts were set to 0 in the Select therefore still keeps its stored SBC16
        ' instruction count.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16,
                                          STR_FORMNAME_ACA_INSTRUCTION,
                                          GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16)))
        ' SBC16 partial possession is read and written under the same SBC16 code, and no IC16 or
        ' ICD16 count feeds it.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16,
                                          STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER,
                                          GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16,
                                          STR_FORMNAME_PRACTICAL_COMPLETION,
                                          GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16)))
        ' SBC16 and DB16 section completion are the only section completion forms every role
        ' receives from this method, subcontractor included. The IC16 and ICD16 section completion
        ' forms are added only in Case Else.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16,
                                          STR_FORMNAME_SECTION_COMPLETION,
                                          GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16)))
        ' Non-completion closes the SBC16 forms. The DB16 forms that follow are read the same way,
        ' each under its own DB16 code.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16,
                                          STR_FORMNAME_NON_COMPLETION,
                                          GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16)))
        ' DB16 interim payment sits outside the payment If block, so the roles that get zero
        ' payment forms there still keep their stored count for this one.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_DB16,
                                          STR_FORMNAME_PAYMENT_NOTICE,
                                          GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_PAYMENT_DB16)))
        ' DB16 adjustment takes STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, the same name that
        ' Case Else passes with the other editions' adjustment codes.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16,
                                          STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE,
                                          GetHowMany(objRoleForm, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16)))
        ' For DB16 the making-good form is a NOTICE code, yet it gets
        ' STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, the display name used with the certificate
        ' codes of the other editions.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16,
                                          STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD,
                                          GetHowMany(objRoleForm, STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16)))
        ' DB16 instructions use STR_FORMNAME_INSTRUCTION_GENERIC, not the
        ' STR_FORMNAME_ACA_INSTRUCTION name used for the other editions.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_INSTRUCTION_DB16,
                                          STR_FORMNAME_INSTRUCTION_GENERIC,
                                          GetHowMany(objRoleForm, STR_FORMCODE_INSTRUCTION_DB16)))
        ' DB16 practical completion is a STATEMENT code with the shared
        ' STR_FORMNAME_PRACTICAL_COMPLETION name. The display name alone therefore does not show
        ' whether an entry is a DB16 statement or another edition's certificate.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16,
                                          STR_FORMNAME_PRACTICAL_COMPLETION,
                                          GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16)))
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16,
                                          STR_FORMNAME_SECTION_COMPLETION,
                                          GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16)))
        ' The DB16 final statement is outside the five-role test, while the IC16, ICD16 and SBC16
        ' final certificates are inside it. A clerk of works holding 1 of each therefore ends with
        ' 1 for the DB16 final statement and 0 for the other three.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_DB16,
                                          STR_FORMNAME_FINAL_STATEMENT,
                                          GetHowMany(objRoleForm, STR_FORMCODE_FINAL_STATEMENT_DB16)))
        ' This is the last call. A subcontractor reaches it after 32 + 16 + 15 = 63 AddForm calls,
        ' and any other role after 34 + 16 + 15 = 65. There is no Try block, so if an AddForm or
        ' GetHowMany call throws partway, this method does not undo the calls that ran before it.
        objRoleForm.AddForm(BuildFormDesc(STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16,
                                          STR_FORMNAME_NON_COMPLETION,
                                          GetHowMany(objRoleForm, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16)))
    End Sub
#End Region

End Class
