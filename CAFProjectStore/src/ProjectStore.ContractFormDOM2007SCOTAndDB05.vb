' Builds the contract-form entries for the Scottish 2005 editions and for DB 05 inside a CaltaDor
' model that the caller supplies. Each selected edition gets one new ContractFormType. It is
' tagged with a single FormOfContractType, filled with descriptors from BuildFormDesc in a fixed
' order, and then passed to AddContractForm. Both builders share one selection rule: an empty
' string selects every edition they know, and any other value must match an edition constant
' exactly. The code, name and edition strings all come from the imported constants module.
Imports CAFgenConsts.modPublicValues
Partial Public Class ProjectStore

    Inherits System.Windows.Forms.UserControl

#Region "Constants"






#End Region

#Region "Form of Contract Constants and Methods"

    ''' <summary>
    ''' Adds the forms for each Scottish 2005 edition to objCaltaDor. An empty strFormOfContract
    ''' adds all three editions, in the order MWD, MW, SBC. A string that matches none of them
    ''' leaves the model unchanged.
    ''' </summary>
    Private Sub BuildContractFormDOM2007SCOT(ByVal strFormOfContract As String, ByRef objCaltaDor As CaltaDor.CaltaDorType)
        ' One variable serves all three blocks, and each block assigns a fresh instance before
        ' filling it. The New line must stay first in each block, or one edition's forms would be
        ' added onto the previous edition's object.
        Dim objContractFormType As CaltaDor.ContractFormType

        ' In Visual Basic, comparing a Nothing string to "" with = is True, so a Nothing argument
        ' behaves like an empty one and selects all three editions. Or evaluates both sides, which
        ' is harmless here because the comparisons have no side effects.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_MWDSCOT05 Then
            'MWDSCOT05


            objContractFormType = New CaltaDor.ContractFormType
            ' The edition identifier is attached before any forms are added, and each
            ' ContractFormType built here carries exactly one of them.
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_MWDSCOT05))
            ' Every BuildFormDesc call in this file passes 0 as its third argument. The AddForm
            ' calls run in source order, so reordering these lines changes the order in which the
            ' forms are added.
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT05, STR_FORMNAME_PROGRESS_PAYMENT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT05, STR_FORMNAME_NON_COMPLETION, 0))

            ' This block adds eight forms in all, with the extension of time notification last.
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT05, STR_FORMNAME_EXTENSION_OF_TIME, 0))


            ' The ContractFormType is handed to the model only after its form list is complete,
            ' and once per block, so an empty selector results in three AddContractForm calls.
            objCaltaDor.AddContractForm(objContractFormType)
        End If

        ' For example, passing STR_CONTRACTFORM_MWSCOT05 fails the first test, passes this one and
        ' fails the SBC test, so exactly one ContractFormType is added.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_MWSCOT05 Then
            'MWSCOT05


            objContractFormType = New CaltaDor.ContractFormType
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_MWSCOT05))
            ' These form names are the same ones the MWD block uses; only the code constants carry
            ' the edition suffix. When adding a form, the code constant must match this block's
            ' edition, or the form would be filed under the wrong edition.
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT05, STR_FORMNAME_PROGRESS_PAYMENT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))

            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT05, STR_FORMNAME_NON_COMPLETION, 0))

            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT05, STR_FORMNAME_EXTENSION_OF_TIME, 0))

            objCaltaDor.AddContractForm(objContractFormType)
        End If

        ' This block adds thirteen forms, against eight in each minor works block.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_SBCSCOT05 Then
            'SBCSCOT05


            objContractFormType = New CaltaDor.ContractFormType
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_SBCSCOT05))
            ' The interim certificate, retention statement, clerk of works direction, partial
            ' possession and section completion forms appear in this edition's list but not in the
            ' minor works lists.
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT05, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT05, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT05, STR_FORMNAME_ARCHITECTS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT05, STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT05, STR_FORMNAME_CLERK_OF_WORKS, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT05, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT05, STR_FORMNAME_FINAL_CERTIFICATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT05, STR_FORMNAME_SECTION_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT05, STR_FORMNAME_NON_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))

            ' After an empty selector, the model has received the MWD, MW and SBC entries, in that
            ' order.
            objCaltaDor.AddContractForm(objContractFormType)
        End If


    End Sub

    ''' <summary>
    ''' Adds the DB 05 forms to objCaltaDor when strFormOfContract is empty or equals DB 05. Any
    ''' other value leaves the model unchanged.
    ''' </summary>
    Private Sub BuildContractFormDOMDB05(ByVal strFormOfContract As String, ByRef objCaltaDor As CaltaDor.CaltaDorType)
        ' This uses the same selection rule as the Scottish builder, so a Nothing or empty value
        ' adds DB 05 too. A Scottish edition value adds nothing here, which lets a caller run both
        ' builders with one selector.
        If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_DB05 Then
            'DB05
            Dim objContractFormType As New CaltaDor.ContractFormType
            objContractFormType.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_DB05))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_REVISION_TO_COMPLETION_DB05, STR_FORMNAME_REVISION_TO_COMPLETION_DATE, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05, STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION, 0))
            ' This entry and the contractor final statement added last share
            ' STR_FORMNAME_FINAL_STATEMENT, so the two can be told apart only by their form codes.
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_DB05, STR_FORMNAME_FINAL_STATEMENT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_INSTRUCTION_DB05, STR_FORMNAME_INSTRUCTION_GENERIC, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05, STR_FORMNAME_NOTICE_OF_MAKING_GOOD, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05, STR_FORMNAME_NON_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05, STR_FORMNAME_SECTION_COMPLETION, 0))
            ' The DB 05 list pairs an interim payment form with a retention statement and a
            ' reimbursement record, which are added one after another.
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_DB05, STR_FORMNAME_INTERIM_PAYMENT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, STR_FORMNAME_RECORD_OF_REIMBURSEMENT, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
            objContractFormType.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05, STR_FORMNAME_FINAL_STATEMENT, 0))

            ' Exactly one ContractFormType holding thirteen forms is added when the condition
            ' holds.
            objCaltaDor.AddContractForm(objContractFormType)
        End If
    End Sub

#End Region

End Class
