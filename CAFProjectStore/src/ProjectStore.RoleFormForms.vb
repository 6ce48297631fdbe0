' Builds the list of forms a project role can use by adding one form description per contract form
' code to a RoleFormType, then passing the same object to the builders for later contract
' editions. Each If/Else pair below adds the same code and name in both branches, so this method
' adds the same sequence of entries for every role. What the role decides is the count passed to
' BuildFormDesc: either 0, or the value GetHowMany returns for that role and code. The object
' passed in is filled in place and also returned.
Imports Microsoft.VisualBasic.FileIO
Imports ADOX
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports System.Data.OleDb

Partial Public Class ProjectStore
    Inherits UserControl

#Region " Private Member Form Constants"

#End Region

#Region "Private Member Functions"
    ''' <summary>
    ''' Reads the role once, then adds the IFC98, JCT98 and MW98 codes in a fixed order before
    ''' calling the 2005 to 2016 builders. In each If/Else the third argument to BuildFormDesc is
    ''' the only difference: the roles listed in the condition get 0, and all others get
    ''' GetHowMany(objRoleForm, code). A role string that matches none of the role names checked
    ''' here takes the GetHowMany path for every form in this method.
    ''' </summary>
    Private Function AddRoleFormForms(ByVal objRoleForm As RoleFormType) As RoleFormType
        Dim strRole As String
        ' The role is turned into text once and compared with = against the STR_ROLENAME_
        ' constants. A role whose ToString text differs from all of them falls into the default,
        ' counted branches.
        strRole = objRoleForm.GetRole().ToString
        'IFC 98
        If strRole = STR_ROLENAME_SUBCONTRACTOR Then
            'initial form set
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
            ' In the subcontractor branch every IFC98 initial form gets a fixed count of 0 without
            ' calling GetHowMany. The entries are still added, so the list holds the same codes as
            ' for any other role.
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, 0))
        Else
            'initial form set
            'HowMany >0
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98)))
            ' For every other role, GetHowMany is called once per IFC98 initial-set code, keyed by
            ' objRoleForm and the code. Each count is therefore looked up per role and per form.
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, Me.GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, Me.GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, Me.GetHowMany(objRoleForm, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98)))
        End If
        ' The IFC98 payment forms are counted only for roles outside these five. For example, a
        ' quantity surveyor is not listed and reaches GetHowMany, while a clerk of works falls to
        ' the Else branch and gets 0.
        If Not (strRole = STR_ROLENAME_SUBCONTRACTOR Or strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_MECONSULTANT Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_PAYMENT, Me.GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_PAYMENT_IFC98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, Me.GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_IFC98)))
            ' The reimbursement entry takes its display name from the instance member
            ' Me.STR_FORMNAME_RECORD_OF_REIMBURSEMENT, not from CAFgenConsts.modPublicValues. The
            ' retention and statement-of-reimbursement entries below do the same.
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98, Me.STR_FORMNAME_RECORD_OF_REIMBURSEMENT, Me.GetHowMany(objRoleForm, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98)))
        Else
            'initial form set
            'HowMany =0
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_PAYMENT, 0))
            ' These are the same three codes as in the branch above with counts fixed at 0, so the
            ' order of entries does not depend on which branch runs.
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IFC98, CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98, Me.STR_FORMNAME_RECORD_OF_REIMBURSEMENT, 0))
        End If
        ' Only clerk of works, planning supervisor and structural engineer are excluded here.
        ' Subcontractor and M&E consultant, which get 0 for the IFC98 payment forms, do get counts
        ' for the JCT98 interim certificate and retention statement.
        If Not (strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE, Me.GetHowMany(objRoleForm, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, Me.STR_FORMNAME_STATEMENT_OF_RETENTION, Me.GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98)))
        Else
            ' The excluded roles still receive both JCT98 entries, each at count 0.
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_INTERIM_CERTIFICATE, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, Me.STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
        End If
        ' This is the widest JCT98 exclusion, adding contractor and employer. Of the role names
        ' this method checks, only subcontractor and quantity surveyor reach GetHowMany here,
        ' along with any role matching none of the constants.
        If Not (strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER Or strRole = STR_ROLENAME_MECONSULTANT Or strRole = STR_ROLENAME_CONTRACTOR Or strRole = STR_ROLENAME_EMPLOYER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED, Me.GetHowMany(objRoleForm, STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98)))
        Else
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED, 0))
        End If
        ' These four JCT98 forms have no role condition, so every role, subcontractor included,
        ' gets its count from GetHowMany.
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98)))
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE, Me.GetHowMany(objRoleForm, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98)))
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, Me.GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98)))
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98)))
        ' Of the roles named in this method, only contractor and clerk of works pass this check.
        ' It is the only condition that lets the clerk of works through, and the only one that
        ' excludes the quantity surveyor.
        If Not (strRole = STR_ROLENAME_EMPLOYER Or strRole = STR_ROLENAME_MECONSULTANT Or strRole = STR_ROLENAME_SUBCONTRACTOR Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_QUANTITY_SURVEYOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_CLERK_OF_WORKS, Me.GetHowMany(objRoleForm, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98)))
        Else
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_CLERK_OF_WORKS, 0))
        End If
        ' This uses the same three-role exclusion as the interim certificate check, so the same
        ' roles get 0 for the discharge-failure certificate.
        If Not (strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98)))
        Else
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR, 0))
        End If
        ' These three are unconditional again: partial possession, NSC practical completion and
        ' NSC failure to complete are counted for every role.
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, Me.GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98)))
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98)))
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98)))

        ' This is the same five-role exclusion as the IFC98 payment forms. A subcontractor
        ' therefore gets 0 for the JCT98 final certificate but a looked-up count for the JCT98
        ' interim certificate.
        If Not (strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_MECONSULTANT Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER Or strRole = STR_ROLENAME_SUBCONTRACTOR) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, Me.GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_JCT98)))
        Else
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, 0))
        End If

        ' Practical completion and non-completion under JCT98 have no role condition and always go
        ' through GetHowMany.
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98)))
        objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98, CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98)))


        ' Traced for a clerk of works, the JCT98 entries get 0 for interim certificate, retention,
        ' NSC amount, discharge failure, final certificate and this reimbursement statement. They
        ' get GetHowMany for the clerk of works direction and the unconditional forms.
        If Not (strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, Me.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, Me.GetHowMany(objRoleForm, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98)))
        Else
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, Me.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))
        End If
        'Amdd Major works
        If strRole = STR_ROLENAME_SUBCONTRACTOR Then
            'initial form set
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, 0))
            ' As with IFC98, the subcontractor's MW98 initial forms are fixed at 0. This set has
            ' no partial possession form, so it adds six entries against IFC98's seven.
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, 0))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, 0))
        Else
            'initial form set
            'HowMany >0
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98)))
            ' Every non-subcontractor role gets each MW98 initial-set count from GetHowMany, one
            ' call per code, in the same order as the subcontractor branch.
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_ARCHITECTS_INSTRUCTION, Me.GetHowMany(objRoleForm, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_PRACTICAL_COMPLETION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_NON_COMPLETION, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98)))
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, Me.GetHowMany(objRoleForm, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98)))
        End If


        ' The MW98 progress payment uses the same five-role exclusion as the IFC98 payment forms,
        ' so subcontractor, clerk of works, M&E consultant, planning supervisor and structural
        ' engineer get 0.
        If Not (strRole = STR_ROLENAME_SUBCONTRACTOR Or strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_MECONSULTANT Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT, Me.GetHowMany(objRoleForm, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98)))
        Else
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_PROGRESS_PAYMENT, 0))
        End If
        ' The MW98 final certificate repeats that five-role test on its own. A change to one list
        ' does not carry over to the other.
        If Not (strRole = STR_ROLENAME_SUBCONTRACTOR Or strRole = STR_ROLENAME_CLERKOFWORKS Or strRole = STR_ROLENAME_MECONSULTANT Or strRole = STR_ROLENAME_PLANNING_SUPERVISOR Or strRole = STR_ROLENAME_STRUCTURAL_ENGINEER) Then
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, Me.GetHowMany(objRoleForm, STR_FORMCODE_FINAL_CERTIFICATE_MW98)))
        Else
            objRoleForm.AddForm(Me.BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MW98, CAFgenConsts.modPublicValues.STR_FORMNAME_FINAL_CERTIFICATE, 0))
        End If

        ' Later contract editions are handled by separate methods, called in this order with the
        ' same objRoleForm, only after every 1998 code has been added above.
        AddRoleFormForms2005(objRoleForm)
        AddRoleFormForms2007(objRoleForm)
        AddRoleFormForms2007SCOT(objRoleForm)
        AddRoleFormFormsDB05(objRoleForm)
        AddRoleFormForms2011(objRoleForm)
        AddRoleFormForms2011SCOT(objRoleForm)
        AddRoleFormFormsDB11(objRoleForm)
        AddRoleFormForms2016(objRoleForm)
        ' Returns the argument itself, so the caller's reference already holds every form added
        ' here and by the edition builders.
        Return objRoleForm
    End Function
#End Region
End Class
