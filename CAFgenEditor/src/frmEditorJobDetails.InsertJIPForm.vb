Option Compare Text

#Region "Imports"

Imports CAFCommon
Imports CAFgenConsts.modFileNames
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore.Project
Imports CAFProjectStore.Project.clsProject
Imports CAFSharedComponent
Imports DataListView
Imports System.Drawing.Imaging


#End Region

Partial Public Class frmEditorJobDetails

    Inherits System.Windows.Forms.Form


#Region "Subroutines"

    ''' <summary>
    ''' Builds the form type that matches the descriptor's form code, numbered intNumber, and adds
    ''' it to the matching collection in objJIPLib. A code that matches no Case adds nothing and
    ''' leaves the library unchanged.
    ''' </summary>
    Private Sub InsertJIPForm(ByVal objJIPLib As FormLibType, ByVal objFormDesc As FormDescriptor, ByVal intNumber As Integer)

        ' Every step that can fail sits inside this Try: reading the form code, BuildForm, the
        ' DirectCast and the Add call. The Catch below is empty, so any exception is dropped and
        ' the caller carries on with no message or return value to show what happened. Each branch
        ' builds and casts before it adds, so a failure in BuildForm or in the cast leaves
        ' objJIPLib exactly as it was.
        Try

            ' Option Compare Text makes this string match ignore case. Cases are tested in order
            ' and only the first group containing the code runs. Adding a code to a later group
            ' changes nothing while it is still listed in an earlier one.
            Select Case objFormDesc.GetFormCode().ToString
                ' Every instruction form, architect's or contract administrator's, is stored as
                ' ArchitectsInstructionType. This includes the generic and DB instructions.
                Case STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT05, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT05, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT05, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05, _
                       STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05, _
                       STR_FORMCODE_INSTRUCTION_GENERIC, _
                       STR_FORMCODE_INSTRUCTION_DB05, _
                       STR_FORMCODE_INSTRUCTION_DB16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16, _
                       STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16

                    ' A Dim inside a Case block is scoped to that block, so each branch can
                    ' declare its own objForm with its own type. Worked trace: a descriptor whose
                    ' code equals STR_FORMCODE_INSTRUCTION_DB16, in any letter case, matches this
                    ' first group. It is built as an ArchitectsInstructionType and goes to
                    ' AddArchitectsInstruction, and no later Case is tested.
                    Dim objForm As New ArchitectsInstructionType
                    ' A fresh instance is handed to BuildForm. Whatever BuildForm returns must be
                    ' an ArchitectsInstructionType or a type derived from it, or DirectCast throws
                    ' InvalidCastException. The same rule holds for every branch below with its
                    ' own type.
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), ArchitectsInstructionType)
                    ' Each form type has its own Add method on the library. A new group of codes
                    ' therefore needs its type, its DirectCast and its Add call to agree.
                    objJIPLib.AddArchitectsInstruction(objForm)
                    ' This only clears the local variable. It does not take the form back out of
                    ' the library.
                    objForm = Nothing

                ' Interim certificates, certificates for progress payment, interim payments and
                ' the generic stage payment certificate are all stored as InterimCertificateType.
                Case STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, _
                        STR_FORMCODE_INTERIM_PAYMENT_IFC98, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98, _
                        STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, _
                        STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05, _
                        STR_FORMCODE_INTERIM_CERTIFICATE_IC05, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT05, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT05, _
                        STR_FORMCODE_INTERIM_CERTIFICATE_ICD05, _
                        STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16, _
                        STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16, _
                        STR_FORMCODE_INTERIM_PAYMENT_DB05, _
                        STR_FORMCODE_INTERIM_PAYMENT_DB16, _
                        STR_FORMCODE_INTERIM_CERTIFICATE_SBC16, _
                        STR_FORMCODE_INTERIM_CERTIFICATE_IC16, _
                        STR_FORMCODE_INTERIM_CERTIFICATE_ICD16

                    ' A code such as STR_FORMCODE_INTERIM_PAYMENT_DB16 misses every code of the
                    ' instruction group, matches here and becomes an InterimCertificateType. JCT98
                    ' interim certificates, IFC98 and DB interim payments, MW certificates for
                    ' progress payment and the generic stage payment certificate all end up in one
                    ' library collection through AddInterimCertificate.
                    Dim objForm As New InterimCertificateType
                    ' objForm is overwritten with BuildForm's return value, so the object added on
                    ' the next line is whatever BuildForm hands back. That need not be the
                    ' instance made with New just above. The descriptor and intNumber are passed
                    ' through unchanged, and this method does not check either of them.
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), InterimCertificateType)
                    ' This call runs only once BuildForm and the cast have both returned normally.
                    ' If either throws, control leaves the Select for the Catch, and this
                    ' descriptor adds nothing to the interim certificate collection.
                    objJIPLib.AddInterimCertificate(objForm)
                    objForm = Nothing
                ' Clerk of works directions are matched only for these three codes.
                Case STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98, _
                        STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05, _
                        STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT05

                    ' A code reaches this point only after missing every instruction and payment
                    ' code above. Clerk of works directions go to their own collection through
                    ' AddClerkOfWorksDirection, kept apart from the architects' instructions of
                    ' the first group.
                    Dim objForm As New ClerkOfWorksDirectionType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), ClerkOfWorksDirectionType)
                    objJIPLib.AddClerkOfWorksDirection(objForm)
                    objForm = Nothing


                ' The DB05 statement and the DB16 notice of completion of making good defects are
                ' stored with the certificates as CertificateOfCompletionOfMakingGoodDefectsType.
                Case STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT05, _
                       STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT16, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16, _
                       STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16, _
                       STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16

                    ' Tracing STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16: it
                    ' appears in no earlier group, so it is built as
                    ' CertificateOfCompletionOfMakingGoodDefectsType and handed to
                    ' AddCertificateOfCompletionOfMakingGoodDefects. The list covers IFC98, MW98
                    ' and JCT98, and both the 05 and 16 editions of the IC, ICD, MW, MWSCOT, MWD,
                    ' MWDSCOT, SBC and SBCSCOT families.
                    Dim objForm As New CertificateOfCompletionOfMakingGoodDefectsType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), CertificateOfCompletionOfMakingGoodDefectsType)
                    objJIPLib.AddCertificateOfCompletionOfMakingGoodDefects(objForm)
                    objForm = Nothing

                ' This group and the two NSC groups below each hold a single JCT98 code with its
                ' own form type.
                Case STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98
                    ' Only this one code leads to AddFailureToCompleteNSCWorks, so through this
                    ' method that collection can only receive JCT98 forms.
                    Dim objForm As New FailureToCompleteNSCWorksType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), FailureToCompleteNSCWorksType)
                    objJIPLib.AddFailureToCompleteNSCWorks(objForm)
                    objForm = Nothing

                ' This single code is listed in no other group, so moving this Case up or down the
                ' Select would not change where its forms are stored. The same holds for the NSC
                ' notification group further down.
                Case STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98
                    Dim objForm As New FailureToProvideProofOfPaymentToNSCType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), FailureToProvideProofOfPaymentToNSCType)
                    objJIPLib.AddFailureToProvideProofOfPaymentToNSC(objForm)
                    objForm = Nothing

                ' Final certificates and DB final statements, including the contractor's DB05
                ' final statement, are all stored as FinalCertificateType.
                Case STR_FORMCODE_FINAL_CERTIFICATE_IFC98, _
                    STR_FORMCODE_FINAL_CERTIFICATE_JCT98, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MW98, _
                    STR_FORMCODE_FINAL_CERTIFICATE_IC05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MW05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_SBC05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MWD05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_ICD05, _
                    STR_FORMCODE_FINAL_STATEMENT_DB05, _
                    STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05, _
                    STR_FORMCODE_FINAL_CERTIFICATE_IC16, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MW16, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT16, _
                    STR_FORMCODE_FINAL_CERTIFICATE_SBC16, _
                    STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT16, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MWD16, _
                    STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT16, _
                    STR_FORMCODE_FINAL_CERTIFICATE_ICD16, _
                    STR_FORMCODE_FINAL_STATEMENT_DB16, _
                    STR_FORMCODE_FINAL_STATEMENT_DB16

                    ' The contractor's DB05 final statement reaches AddFinalCertificate in the
                    ' same way as the architects' final certificates do. This method therefore
                    ' adds no distinction between them beyond what BuildForm records from the
                    ' descriptor.
                    Dim objForm As New FinalCertificateType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), FinalCertificateType)
                    objJIPLib.AddFinalCertificate(objForm)
                    objForm = Nothing

                ' Reaching this Case requires the code to have missed every group above it. The
                ' form is built as NotificationToNSCType and stored through AddNotificationToNSC,
                ' which is the only path into that collection here.
                Case STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98
                    Dim objForm As New NotificationToNSCType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), NotificationToNSCType)
                    objJIPLib.AddNotificationToNSC(objForm)
                    objForm = Nothing

                ' Partial possession statements are matched only for the IFC98, JCT98, IC, ICD,
                ' SBC, SBCSCOT and DB05 codes listed here. Any other code goes on to the later
                ' groups.
                Case STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT05, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16, _
                STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16
                    ' Example: the SBC16 partial possession code matches here, is built as
                    ' PartialPossessionByEmployerType and goes through
                    ' AddPartialPossessionByEmployer. Both the 05 and 16 editions are listed for
                    ' IC, ICD and SBC, while SBCSCOT appears only in its 05 edition.
                    Dim objForm As New PartialPossessionByEmployerType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), PartialPossessionByEmployerType)
                    objJIPLib.AddPartialPossessionByEmployer(objForm)
                    objForm = Nothing

                ' The generic completion certificate and the DB statements of practical completion
                ' share CertificateOfPracticalCompletionType with the practical completion
                ' certificates.
                Case STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT05, _
                       STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC, _
                       STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT16, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16, _
                       STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16, _
                       STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16

                    ' Whole-works completion and section completion are kept apart by code. The
                    ' SBC16 certificate of practical completion lands here in the
                    ' CertificateOfPracticalCompletionType collection. The SBC16 certificate of
                    ' section completion is matched further down and stored as
                    ' PracticalCompletionNSCWorksType, so a new completion code has to go into the
                    ' right one of the two lists.
                    Dim objForm As New CertificateOfPracticalCompletionType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), CertificateOfPracticalCompletionType)
                    objJIPLib.AddCertificateOfPracticalCompletion(objForm)
                    objForm = Nothing

                ' Non-completion certificates from the 80 and 84 editions through to the 16
                ' editions share one type with the DB notices of non-completion.
                Case STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC84, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT80, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW80, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, _
                       STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT16, _
                       STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16

                    ' Only this group lists the IFC84, JCT80 and MW80 non-completion codes. Among
                    ' the 80 and 84 editions, the only other code handled here is the JCT80
                    ' statement of retention. For example, the MW80 code is built as
                    ' CertificateOfNonCompletionType and added through
                    ' AddCertificateOfNonCompletion.
                    Dim objForm As New CertificateOfNonCompletionType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), CertificateOfNonCompletionType)
                    objJIPLib.AddCertificateOfNonCompletion(objForm)
                    objForm = Nothing

                ' Section completion certificates and statements share
                ' PracticalCompletionNSCWorksType with the JCT98 NSC practical completion
                ' certificate. They land in the same library collection, not with whole-works
                ' practical completion.
                Case STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98, _
                       STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05, _
                       STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT05, _
                       STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05, _
                       STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD05, _
                       STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16, _
                       STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16, _
                       STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD16, _
                       STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05, _
                       STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16

                    ' Tracing STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05: none of the
                    ' groups above lists it, so it is built as PracticalCompletionNSCWorksType. It
                    ' is then passed to AddPracticalCompletionNSCWorks alongside the single JCT98
                    ' NSC certificate.
                    Dim objForm As New PracticalCompletionNSCWorksType
                    ' The NSC works type is used here for the SBC, IC, ICD and DB section forms as
                    ' well. The cast must therefore accept what BuildForm returns for a section
                    ' descriptor as well as for the JCT98 NSC certificate.
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), PracticalCompletionNSCWorksType)
                    objJIPLib.AddPracticalCompletionNSCWorks(objForm)
                    objForm = Nothing

                ' Revisions of completion date, extension of time notifications and adjustments to
                ' completion date are all stored as RevisionToCompletionDateType. This covers
                ' every edition and family listed, including the generic and DB codes.
                Case STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT05, _
                        STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05, _
                        STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT05, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05, _
                        STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT05, _
                        STR_FORMCODE_REVISION_TO_COMPLETION_DATE_GENERIC, _
                        STR_FORMCODE_REVISION_TO_COMPLETION_DB05, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBCSCOT16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16, _
                        STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16

                    ' The DB05 whole-works revision, STR_FORMCODE_REVISION_TO_COMPLETION_DB05,
                    ' comes here. STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05 is a different
                    ' constant that only the last group matches, so the two DB05 revisions land in
                    ' separate collections. The 16 editions are listed under the adjustment to
                    ' completion date names.
                    Dim objForm As New RevisionToCompletionDateType
                    ' For every code in this group, including the MW16 and DB16 adjustments, the
                    ' object handed to AddRevisionToCompletionDate is whatever BuildForm returns,
                    ' cast to RevisionToCompletionDateType.
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), RevisionToCompletionDateType)
                    objJIPLib.AddRevisionToCompletionDate(objForm)
                    objForm = Nothing

                ' Records and statements of reimbursement share StatementOfReimbursementType,
                ' whichever of the two names the contract family uses.
                Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98, _
                STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, _
                STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, _
                STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, _
                STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05, _
                STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05, _
                STR_FORMCODE_REIMBURSEMENT_GENERIC, _
                STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, _
                STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16, _
                STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16, _
                STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16, _
                STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT16, _
                STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16, _
                STR_FORMCODE_REIMBURSEMENT_GENERIC, _
                STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16

                    ' Example: STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16 and
                    ' STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16 both reach this branch. Both
                    ' are added through AddStatementOfReimbursement, so the library keeps no
                    ' separate collection for records of reimbursement.
                    Dim objForm As New StatementOfReimbursementType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), StatementOfReimbursementType)
                    objJIPLib.AddStatementOfReimbursement(objForm)
                    objForm = Nothing

                ' The generic statement of deductions is stored with the retention statements as
                ' StatementOfRetentionType.
                Case STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80, _
                    STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, _
                    STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, _
                    STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05, _
                    STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC, _
                    STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, _
                    STR_FORMCODE_STATEMENT_OF_RETENTION_DB16, _
                    STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, _
                    STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT16

                    ' The retention list runs from JCT80 through to the 16 editions of SBC,
                    ' SBCSCOT and DB, plus the generic statement of deductions. Each of these is
                    ' built as StatementOfRetentionType and handed to AddStatementOfRetention.
                    Dim objForm As New StatementOfRetentionType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), StatementOfRetentionType)
                    objJIPLib.AddStatementOfRetention(objForm)
                    objForm = Nothing

                ' The DB05 section revision has its own type and Add method. It is kept apart from
                ' the whole-works completion date revisions handled above.
                Case STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05
                    ' As the last Case, this one is tested only after every list above has missed.
                    ' Any group added after it would likewise be reached only when all earlier
                    ' lists miss.
                    Dim objForm As New RevisionToCompletionDateSectionType
                    objForm = DirectCast(BuildForm(objForm, objFormDesc, intNumber), RevisionToCompletionDateSectionType)
                    objJIPLib.AddRevisionToCompletionDateSection(objForm)
                    objForm = Nothing

            End Select

        Catch excError As Exception

        End Try

    End Sub

#End Region


End Class
