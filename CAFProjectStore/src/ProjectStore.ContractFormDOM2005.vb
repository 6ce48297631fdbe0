' Fills a CaltaDor document object with the 2005 contract form types and the administration forms
' each type offers. For each selected type, a new ContractFormType first receives one
' FormOfContractType holding the contract constant. It then receives one form description per
' form, each made by BuildFormDesc from a form code constant and a display-name constant. Finally
' it is appended to the caller's CaltaDorType. All codes and names come from CAFgenConsts, and the
' only literal string here is the empty-string test. Nothing is kept between calls, because
' everything built ends up in the object passed in.
Option Strict Off
Option Explicit On

Imports CaltaDor
Imports System.Data.OleDb
Imports CAFgenConsts

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Adds the 2005 contract types and their administration forms to objCaltaDor. An empty
    ''' strFormOfContract adds every type, in the order MW05, MWD05, IC05, ICD05, SBC05. Any other
    ''' value must equal one of the STR_CONTRACTFORM_*05 constants exactly, or nothing is added and
    ''' no error is raised. objCaltaDor is never reassigned here, only appended to, so the caller
    ''' must pass an existing instance.
    ''' </summary>
    Private Sub BuildContractFormDOM2005(ByVal strFormOfContract As String, _
                                     ByRef objCaltaDor As CaltaDor.CaltaDorType)

        ' One variable serves all five blocks, but each block gives it a fresh instance before
        ' adding anything. Forms for one contract type are therefore built in an object separate
        ' from the one an earlier block already passed to AddContractForm.
        Dim objContractFormType As CaltaDor.ContractFormType

        ' In Visual Basic, comparing a string with "" using = is also true when the string is
        ' Nothing, so a Nothing argument behaves like an empty one and adds all five types. Each
        ' test is its own If rather than an ElseIf, which is what lets the empty case run every
        ' block in turn. A value matching one constant runs only that block, provided the five
        ' constants differ. Or evaluates both comparisons, which costs nothing here because
        ' neither has side effects.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_MW05 Then
            objContractFormType = New CaltaDor.ContractFormType
            ' Every block follows the same sequence: the contract identity first, then its forms
            ' one by one, then the append to objCaltaDor.
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_MW05))
            ' MW05 gets eight forms. The display-name constants are shared across contract types,
            ' while each form code carries its type's suffix. The same name, such as the final
            ' certificate, therefore appears under a different code in each block. Every call
            ' passes 0 as the third argument of BuildFormDesc.
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, STR_FORMNAME_PROGRESS_PAYMENT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MW05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05, STR_FORMNAME_NON_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05, STR_FORMNAME_EXTENSION_OF_TIME, 0))
            ' The type is appended only after all its forms are added, so it is complete when it
            ' enters objCaltaDor. With an empty argument this is the first of five appends.
            objCaltaDor.AddContractForm(objContractFormType)
        End If

        ' MWD05 repeats the MW05 list form for form and in the same order, differing only in the
        ' MWD05 form codes, so the two lists run parallel.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_MWD05 Then
            objContractFormType = New CaltaDor.ContractFormType
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_MWD05))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05, STR_FORMNAME_PROGRESS_PAYMENT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWD05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05, STR_FORMNAME_NON_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05, STR_FORMNAME_EXTENSION_OF_TIME, 0))
            objCaltaDor.AddContractForm(objContractFormType)
        End If

        ' IC05 has eleven forms. Its list is the MW05 list with the progress payment certificate
        ' replaced by an interim certificate, plus a partial possession statement, a section
        ' completion certificate and a record of reimbursement.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_IC05 Then
            objContractFormType = New CaltaDor.ContractFormType
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_IC05))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_IC05, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IC05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05, STR_FORMNAME_SECTION_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, STR_FORMNAME_NON_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, STR_FORMNAME_EXTENSION_OF_TIME, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, STR_FORMNAME_RECORD_OF_REIMBURSEMENT, 0))
            objCaltaDor.AddContractForm(objContractFormType)
        End If

        ' ICD05 mirrors IC05 in content and order, using the ICD05 form codes.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_ICD05 Then
            objContractFormType = New CaltaDor.ContractFormType
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_ICD05))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_ICD05, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_ICD05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD05, STR_FORMNAME_SECTION_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD05, STR_FORMNAME_NON_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05, STR_FORMNAME_EXTENSION_OF_TIME, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05, STR_FORMNAME_RECORD_OF_REIMBURSEMENT, 0))
            objCaltaDor.AddContractForm(objContractFormType)
        End If

        ' SBC05 has thirteen forms and the most distinct list. It starts with the interim
        ' certificate and adds a statement of retention, a notification of revision of completion
        ' date and a clerk of works direction. It has no extension-of-time notification, and it
        ' uses a statement of reimbursement rather than a record of reimbursement.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_SBC05 Then
            objContractFormType = New CaltaDor.ContractFormType
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_SBC05))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05, STR_FORMNAME_CLERK_OF_WORKS, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))

            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_SBC05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05, STR_FORMNAME_SECTION_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05, STR_FORMNAME_NON_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))
            ' With an empty argument this is the fifth and last append of the call, following
            ' anything objCaltaDor already held. With a matching argument it is the only one.
            objCaltaDor.AddContractForm(objContractFormType)
        End If

    End Sub

End Class
