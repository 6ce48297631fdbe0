' Fills a caller-supplied CaltaDor.CaltaDorType with contract types and the forms each one offers.
' For each selected type, the code creates a fresh CaltaDor.ContractFormType and names it with a
' single CaltaDor.FormOfContractType. It then fills it with form descriptions that BuildFormDesc
' makes from a form-code constant and a display-name constant, and only after that passes it to
' AddContractForm. BuildContractFormDOM2016 covers the 2016 types and BuildContractFormDOM2007
' covers the single generic Other type. Both use the same selection test, where an empty name
' selects everything that method knows. Neither method keeps state of its own, and all output goes
' into the passed object.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices.Marshal

Imports ADOX

Imports CAFCommon.modGeneralFunctions2
Imports CAFgenConsts.modPublicValues
Imports CAFCommon.CAFEnvironment
Imports CAFgenConsts
Imports CAFgenDB.modDBFunctions
Imports CAFgenDB.modDBGeneralFunctions_2006

Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Registers the 2016 contract types in objCaltaDor. An empty strFormOfContract registers all
    ''' eight. Any other value registers only the type whose name matches exactly. A value that
    ''' matches none adds nothing and raises no error. Nothing here checks what objCaltaDor already
    ''' holds, so calling twice with the same value adds that type twice.
    ''' </summary>
    Private Sub BuildContractFormDOM2016(ByVal strFormOfContract As String, ByRef objCaltaDor As CaltaDor.CaltaDorType)

        ' One variable serves all eight blocks, but each block assigns a New instance before
        ' adding forms. That is what keeps one contract type's forms out of another's object; a
        ' block without its New line would go on using whatever the variable last held.
        Dim objContractFormDOM As CaltaDor.ContractFormType
        With objCaltaDor

            '@MW16()
            If strFormOfContract = "" Or strFormOfContract = "MW 16" Then
                ' VB's = operator treats a Nothing string as equal to "", so passing Nothing also
                ' selects all eight types. Or evaluates both sides here, which does no harm
                ' because both sides are plain comparisons.
                objContractFormDOM = New CaltaDor.ContractFormType()
                ' The name stored on the type is the same literal the If tests. It is therefore
                ' exactly the string a caller must pass to this method to register this type
                ' alone.
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("MW 16"))

                ' Each form pairs a code constant specific to this contract with a display-name
                ' constant shared across contract types; here the MW16 making-good code gets the
                ' common making-good name. Every form in this file passes 0 as the third argument.
                ' MW 16 adds seven forms, in the order of these calls.
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16, STR_FORMNAME_ACA_INSTRUCTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MW16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))
                ' This call is the block's only change to objCaltaDor. Everything before it works
                ' on the local object, so a block whose test fails leaves objCaltaDor untouched.
                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If


            '@MWD16()
            If strFormOfContract = "" Or strFormOfContract = "MWD 16" Then
                ' MWD 16 mirrors MW 16 form for form: the same seven display names in the same
                ' order, each with its own MWD16 code constant.
                objContractFormDOM = New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("MWD 16"))

                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16, STR_FORMNAME_ACA_INSTRUCTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWD16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))

                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

            '@IC16()
            If strFormOfContract = "" Or strFormOfContract = "IC 16" Then
                ' IC 16 has ten forms: the seven kinds MW 16 lists plus partial possession,
                ' section completion and reimbursement. Its payment form uses an
                ' interim-certificate code where MW 16 uses a progress-payment code, yet both show
                ' STR_FORMNAME_INTERIM_CERTIFICATE_SHORT.
                objContractFormDOM = New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("IC 16"))

                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16, STR_FORMNAME_ACA_INSTRUCTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_IC16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_IC16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16, STR_FORMNAME_SECTION_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))
                ' The code constant names a record of reimbursement, while the display name is the
                ' statement-of-reimbursement constant that SBC 16 and DB 16 also use.
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))

                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

            '@ICD16()
            If strFormOfContract = "" Or strFormOfContract = "ICD 16" Then
                ' ICD 16 follows IC 16 exactly, with ten forms, the same display names and the
                ' same order, but ICD16 code constants.
                objContractFormDOM = New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("ICD 16"))

                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16, STR_FORMNAME_ACA_INSTRUCTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_ICD16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_ICD16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD16, STR_FORMNAME_SECTION_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))

                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

            '@SBC16()
            If strFormOfContract = "" Or strFormOfContract = "SBC 16" Then
                ' SBC 16 adds eleven forms, the most of any type here. Its order differs from the
                ' other types, beginning with the interim certificate, and only it and DB 16 carry
                ' a retention statement.
                objContractFormDOM = New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("SBC 16"))

                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_CERTIFICATE_SBC16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))     'changed from 'Full' to 'Short'
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16, STR_FORMNAME_ACA_INSTRUCTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_SBC16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16, STR_FORMNAME_SECTION_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))

                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

            '@MWD/SCOT16()
            If strFormOfContract = "" Or strFormOfContract = "MWD/SCOT 16" Then
                ' MWD/SCOT 16 and MW/SCOT 16 each repeat the seven-form layout of MW 16 with their
                ' own code constants. The slash and the space are part of the literal a caller
                ' must match to select either one alone.
                objContractFormDOM = New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("MWD/SCOT 16"))

                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16, STR_FORMNAME_ACA_INSTRUCTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))

                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

            '@MW/SCOT16()
            If strFormOfContract = "" Or strFormOfContract = "MW/SCOT 16" Then
                ' Same seven display names and order as MWD/SCOT 16, here paired with MWSCOT16
                ' code constants.
                objContractFormDOM = New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("MW/SCOT 16"))

                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16, STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16, STR_FORMNAME_ACA_INSTRUCTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16, STR_FORMNAME_INTERIM_CERTIFICATE_SHORT, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT16, STR_FORMNAME_FINAL_CERTIFICATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))

                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

            '@DB16()
            If strFormOfContract = "" Or strFormOfContract = "DB 16" Then
                ' DB 16 is the only 2016 type here without a final certificate; it has a final
                ' statement instead. Its payment form shows STR_FORMNAME_PAYMENT_NOTICE rather
                ' than the interim certificate name, and most of its codes name notices or
                ' statements rather than certificates.
                objContractFormDOM = New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType("DB 16"))

                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16, STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_FINAL_STATEMENT_DB16, STR_FORMNAME_FINAL_STATEMENT, 0))
                ' DB 16's instruction shows STR_FORMNAME_INSTRUCTION_GENERIC, the same
                ' display-name constant the Other type uses in BuildContractFormDOM2007, rather
                ' than STR_FORMNAME_ACA_INSTRUCTION, which the other 2016 types share.
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_INSTRUCTION_DB16, STR_FORMNAME_INSTRUCTION_GENERIC, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16, STR_FORMNAME_NOTICE_OF_MAKING_GOOD, 0))
                ' Notice and statement codes here reuse the non-completion, practical-completion
                ' and section-completion display names that certificate-based types use. Forms of
                ' different kinds can therefore show the same name while only their codes tell
                ' them apart.
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16, STR_FORMNAME_NON_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16, STR_FORMNAME_PRACTICAL_COMPLETION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16, STR_FORMNAME_SECTION_COMPLETION, 0))
                ' Retention and reimbursement follow the payment form, matching the pairing SBC 16
                ' has, though in a different order.
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_INTERIM_PAYMENT_DB16, STR_FORMNAME_PAYMENT_NOTICE, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_RETENTION_DB16, STR_FORMNAME_STATEMENT_OF_RETENTION, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16, STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT, 0))

                ' With an empty argument this is the eighth and last AddContractForm call. The
                ' types therefore reach objCaltaDor in block order from MW 16 to DB 16, with 69
                ' forms between them.
                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

        End With

    End Sub


    ''' <summary>
    ''' Registers the generic Other contract type under the same rule as BuildContractFormDOM2016.
    ''' An empty or Nothing argument, or one equal to STR_CONTRACTFORM_OTHER, adds it, and any other
    ''' value adds nothing and raises no error. There is no check for an existing entry, so a
    ''' repeated call adds the type again. Called with an empty string, the two methods together
    ''' register nine contract types.
    ''' </summary>
    Private Sub BuildContractFormDOM2007(ByVal strFormOfContract As String, ByRef objCaltaDor As CaltaDor.CaltaDorType)
        With objCaltaDor

            '@Other()
            If strFormOfContract = "" Or strFormOfContract = STR_CONTRACTFORM_OTHER Then

                ' The variable is declared inside the If with New, so each call that passes the
                ' test builds a fresh object, and nothing outside the block can reach it.
                Dim objContractFormDOM As New CaltaDor.ContractFormType()
                objContractFormDOM.AddFormOfContractType(New CaltaDor.FormOfContractType(STR_CONTRACTFORM_OTHER))

                ' Four forms, each pairing a code constant with the display-name constant of the
                ' same suffix and passing 0 like every other form here. Unlike the 2016 codes,
                ' these carry no contract-type suffix.
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_INSTRUCTION_GENERIC, STR_FORMNAME_INSTRUCTION_GENERIC, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC, STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC, STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC, 0))
                Call objContractFormDOM.AddForm(BuildFormDesc(STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC, STR_FORMNAME_COMPLETION_CERTIFICATE_GENERIC, 0))

                ' As in the 2016 method, objCaltaDor gains the type only here, after all four
                ' forms have been added to the local object.
                Call objCaltaDor.AddContractForm(objContractFormDOM)
            End If

        End With

    End Sub


End Class
