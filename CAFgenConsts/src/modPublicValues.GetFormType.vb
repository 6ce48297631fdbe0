Option Strict Off
Option Explicit On


Partial Public Module modPublicValues

#Region "Getting detailed clauses"
    ''' <summary>
    ''' Maps a stored form code to its FormType by testing CompareFormCode against each known code
    ''' constant in turn. The first branch whose comparison returns True decides the result. If a
    ''' code could satisfy two comparisons, the earlier branch wins, so reordering branches can
    ''' change results. Every path assigns the function name, so the caller always gets a named enum
    ''' member, with Undefined meaning no constant matched.
    ''' </summary>
    Public Function GetFormType(strFormCode As String) As FormType
        ' The four generic codes are tested before every edition-specific code, so they take
        ' precedence over any edition code that CompareFormCode might also accept. Keep them at
        ' the top when inserting branches.
        If CompareFormCode(strFormCode, STR_FORMCODE_INSTRUCTION_GENERIC) Then
            ' Generic codes map to the "Other" types rather than to any contract edition.
            GetFormType = FormType.ArchitectsInstructionOther
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC) Then
            ' The stored code reaches this second comparison only after the generic instruction
            ' constant has been rejected. A generic stage payment certificate code therefore
            ' resolves after two CompareFormCode calls.
            GetFormType = FormType.StagePaymentCertificateOther
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC) Then
            ' StatementOfDeductionsOther is assigned nowhere else in this function, and no
            ' edition-specific deductions constant is tested below. A deductions form can only
            ' come from this generic constant.
            GetFormType = FormType.StatementOfDeductionsOther
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC) Then
            ' CompletionCertificateOther is assigned only here. Edition-specific completion
            ' constants further down resolve to PracticalCompletion, SectionCompletion or
            ' NonCompletion types instead, so a caller checking for CompletionCertificateOther
            ' sees only the generic code.
            GetFormType = FormType.CompletionCertificateOther
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98) Then
            ' JCT98 codes map to types with a bare "JCT" suffix or no suffix at all (for example
            ' Retention, Notification, MakingGoodDefect, CompletionDate), while JCT80 codes use
            ' the "JCT80" suffix. Do not read "JCT" alone in a type name as the 1980 edition.
            GetFormType = FormType.ArchitectsInstructionJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05) Then
            ' SBC05 keeps the Architects prefix, while the SBC16 branch just below switches to
            ' ACA. Worked case: a code matching only this constant is rejected by the four generic
            ' comparisons and by JCT98, then resolves on the sixth call.
            GetFormType = FormType.ArchitectsInstructionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16) Then
            ' The 2016 editions of the architect's instruction map to ACA-prefixed types. No
            ' contract administrator's instruction branch exists here for any 2016 edition.
            GetFormType = FormType.ACAInstructionSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INSTRUCTION_DB05) Then
            ' Design and build editions use InstructionDB05 and InstructionDB16, with no
            ' architect's or contract administrator's prefix and no separate contract
            ' administrator's branch.
            GetFormType = FormType.InstructionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INSTRUCTION_DB16) Then
            ' Among the 2016 instruction types assigned here, InstructionDB16 is the one without
            ' an ACA prefix. Code that groups 2016 instructions by the ACA prefix will therefore
            ' not pick up design and build.
            GetFormType = FormType.InstructionDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT05) Then
            ' Scottish variants are never folded into their English counterparts in this function.
            ' Each SCOT constant, here and in every later group, yields a SCOT-suffixed type of
            ' its own.
            GetFormType = FormType.ArchitectsInstructionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT80) Then
            ' Several older codes share one form type: the JCT80, IFC84 and MW80 instruction codes
            ' all yield ArchitectsInstruction80. The result alone therefore cannot tell which of
            ' those three editions the stored code named.
            GetFormType = FormType.ArchitectsInstruction80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98) Then
            ' The 1998 editions are marked by a type name with no year. IFC98 gives
            ' ArchitectsInstructionIFC, just as MW98 gives ArchitectsInstructionMW a few branches
            ' down.
            GetFormType = FormType.ArchitectsInstructionIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05) Then
            ' IC05 and ICD05 are tested as separate constants and give separate enum members. Code
            ' that treats the two editions alike must test both values.
            GetFormType = FormType.ArchitectsInstructionIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05) Then
            ' ICD05 is followed directly by the 2016 IC and ICD constants, so the older IFC84
            ' instruction constant is tested only after all four IC/ICD codes have been rejected.
            GetFormType = FormType.ArchitectsInstructionICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16) Then
            ' From 2016 the IC instruction constant yields an ACA-prefixed type. A switch over
            ' ArchitectsInstruction* members will therefore not see IC16 or ICD16 instructions.
            GetFormType = FormType.ACAInstructionIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16) Then
            ' ICD16 mirrors IC16 and gets its own ACA type rather than sharing one with IC16.
            GetFormType = FormType.ACAInstructionICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC84) Then
            ' IFC84 shares ArchitectsInstruction80 with JCT80 and MW80.
            GetFormType = FormType.ArchitectsInstruction80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98) Then
            ' MW98 follows the 1998 pattern of a bare edition suffix, giving
            ' ArchitectsInstructionMW.
            GetFormType = FormType.ArchitectsInstructionMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW80) Then
            ' MW80 is the third code that yields ArchitectsInstruction80.
            GetFormType = FormType.ArchitectsInstruction80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05) Then
            ' The MW05 family has four constants (MW05, MWSCOT05, MWD05 and MWDSCOT05), and each
            ' maps to a matching suffix. The same four-way split repeats for MW16 here and for
            ' most minor works form kinds below.
            GetFormType = FormType.ArchitectsInstructionMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT05) Then
            GetFormType = FormType.ArchitectsInstructionMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05) Then
            GetFormType = FormType.ArchitectsInstructionMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT05) Then
            GetFormType = FormType.ArchitectsInstructionMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16) Then
            ' The MW16 family moves to ACA-prefixed types in the same four-way split as MW05. Each
            ' variant has its own constant and its own enum member.
            GetFormType = FormType.ACAInstructionMW16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16) Then
            GetFormType = FormType.ACAInstructionMWSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16) Then
            GetFormType = FormType.ACAInstructionMWD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16) Then
            ' This is the last architect's instruction branch. Contract administrator's
            ' instruction constants start next, so an instruction code that matches nothing so far
            ' is next compared against the CA set.
            GetFormType = FormType.ACAInstructionMWDSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98) Then
            ' CAInstructionJCT is a separate member from ArchitectsInstructionJCT. Code that must
            ' handle every JCT98 instruction needs to test both values.
            GetFormType = FormType.CAInstructionJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05) Then
            ' The CA branches run in the same edition order as the architect's ones (JCT98, SBC05,
            ' SBCSCOT05, IFC98, IC05, ICD05, then the MW family), which makes a missing pairing
            ' easy to spot.
            GetFormType = FormType.CAInstructionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT05) Then
            GetFormType = FormType.CAInstructionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98) Then
            ' IFC98 contract administrator's instruction gets the bare IFC suffix, following the
            ' 1998 pattern.
            GetFormType = FormType.CAInstructionIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05) Then
            GetFormType = FormType.CAInstructionIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05) Then
            GetFormType = FormType.CAInstructionICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98) Then
            ' No CA branch exists for JCT80, IFC84 or MW80. Those 1980-era instruction codes
            ' resolve only through the architect's branches to ArchitectsInstruction80.
            GetFormType = FormType.CAInstructionMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05) Then
            GetFormType = FormType.CAInstructionMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT05) Then
            GetFormType = FormType.CAInstructionMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05) Then
            GetFormType = FormType.CAInstructionMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT05) Then
            ' The MW CA block stops at MWDSCOT05. No minor works 2016 CA constant is compared
            ' anywhere in the chain.
            GetFormType = FormType.CAInstructionMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_JCT80) Then
            ' The interim block starts here. Unlike the architect's instruction, the JCT80 interim
            ' certificate keeps a type of its own rather than folding into an 80-era shared type.
            GetFormType = FormType.InterimJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98) Then
            ' JCT98 again maps to the bare JCT suffix, giving InterimJCT.
            GetFormType = FormType.InterimJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_SBC05) Then
            GetFormType = FormType.InterimSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_SBC16) Then
            ' SBC16 keeps the Interim prefix, unlike the DB16 interim payment constant a few
            ' branches down.
            GetFormType = FormType.InterimSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_PAYMENT_DB05) Then
            ' The DB05 constant is worded as an interim payment rather than a certificate, yet it
            ' still lands in an Interim-prefixed type.
            GetFormType = FormType.InterimDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_PAYMENT_DB16) Then
            ' The DB16 interim payment code yields PaymentNoticeDB16, not an Interim-prefixed
            ' type, so a search for InterimDB16 finds nothing in this mapping.
            GetFormType = FormType.PaymentNoticeDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05) Then
            ' SBCSCOT05 interim sits after the DB constants, not next to SBC05. Its position
            ' matters only if CompareFormCode could accept one code for two constants.
            GetFormType = FormType.InterimSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_PAYMENT_IFC98) Then
            ' An IFC98 interim payment constant yields InterimIFC, the 1998 bare-suffix pattern.
            GetFormType = FormType.InterimIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_IC05) Then
            GetFormType = FormType.InterimIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_ICD05) Then
            GetFormType = FormType.InterimICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_IC16) Then
            ' The 2016 IC editions keep the Interim prefix here. ACA naming applies to
            ' instructions, not to interim certificates.
            GetFormType = FormType.InterimIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_CERTIFICATE_ICD16) Then
            GetFormType = FormType.InterimICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_INTERIM_PAYMENT_IFC84) Then
            ' Interim forms keep their own types for IFC84 and for MW80 (InterimMW80). Most other
            ' IFC84 and MW80 forms instead fold into shared JCT80-era types.
            GetFormType = FormType.InterimIFC84
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98) Then
            ' Minor works progress payment certificates resolve to Interim types. A caller that
            ' groups interim forms by enum prefix therefore picks these certificates up together
            ' with the JCT, SBC and IC interim forms.
            GetFormType = FormType.InterimMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW80) Then
            GetFormType = FormType.InterimMW80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05) Then
            GetFormType = FormType.InterimMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05) Then
            GetFormType = FormType.InterimMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT05) Then
            GetFormType = FormType.InterimMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT05) Then
            GetFormType = FormType.InterimMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16) Then
            ' The MW16 progress payment family keeps the Interim prefix with a four-way suffix
            ' split (MW16, MWD16, MWSCOT16, MWDSCOT16).
            GetFormType = FormType.InterimMW16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16) Then
            GetFormType = FormType.InterimMWD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16) Then
            GetFormType = FormType.InterimMWSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16) Then
            ' This is the last interim branch. From here the chain moves to retention statements,
            ' so every interim constant is compared before any retention constant.
            GetFormType = FormType.InterimMWDSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98) Then
            ' JCT98 retention maps to the unsuffixed Retention type.
            GetFormType = FormType.Retention
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05) Then
            ' Retention branches exist only for JCT98, SBC05, SBC16, DB05, DB16, SBCSCOT05 and
            ' JCT80. No IFC, IC or MW retention constant is tested anywhere in the chain.
            GetFormType = FormType.RetentionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16) Then
            GetFormType = FormType.RetentionSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_RETENTION_DB05) Then
            ' Design and build retention keeps the same Retention prefix as the standard building
            ' contract editions. Only the suffix tells them apart.
            GetFormType = FormType.RetentionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_RETENTION_DB16) Then
            GetFormType = FormType.RetentionDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05) Then
            GetFormType = FormType.RetentionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80) Then
            ' JCT80 retention gets RetentionJCT80 and is not shared with any other 1980-era code.
            GetFormType = FormType.RetentionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98) Then
            ' Reimbursement starts with JCT98, which maps to ReimbursementJCT with the bare
            ' suffix.
            GetFormType = FormType.ReimbursementJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05) Then
            GetFormType = FormType.ReimbursementSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16) Then
            ' SBC16 reimbursement is the only 2016 standard building contract reimbursement
            ' branch. No SBCSCOT16 reimbursement constant is tested.
            GetFormType = FormType.ReimbursementSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05) Then
            ' DB05, IFC98 and the IC and ICD editions use "record of reimbursement" codes, while
            ' the others use "statement of reimbursement". Both wordings land in
            ' Reimbursement-prefixed types.
            GetFormType = FormType.ReimbursementDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16) Then
            GetFormType = FormType.ReimbursementDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05) Then
            GetFormType = FormType.ReimbursementSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98) Then
            ' IFC98 reimbursement yields ReimbursementIFC. No IFC84, JCT80 or MW reimbursement
            ' constant appears in this group.
            GetFormType = FormType.ReimbursementIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05) Then
            GetFormType = FormType.ReimbursementIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05) Then
            GetFormType = FormType.ReimbursementICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16) Then
            GetFormType = FormType.ReimbursementIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16) Then
            ' This is the last reimbursement branch. IC16 and ICD16 keep the Reimbursement prefix
            ' rather than an ACA one.
            GetFormType = FormType.ReimbursementICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT80) Then
            ' Notification to nominated sub-contractors has branches only for JCT80 and JCT98.
            GetFormType = FormType.NotificationJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98) Then
            GetFormType = FormType.Notification
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98) Then
            ' Practical completion constants are not grouped by edition. IFC98 and the IC/ICD
            ' editions come first, then IFC84, JCT98, DB and SBC, then JCT80 and the MW families.
            ' Order matters only if one code could satisfy two constants.
            GetFormType = FormType.PracticalCompletionIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05) Then
            GetFormType = FormType.PracticalCompletionIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD05) Then
            GetFormType = FormType.PracticalCompletionICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16) Then
            GetFormType = FormType.PracticalCompletionIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16) Then
            GetFormType = FormType.PracticalCompletionICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05) Then
            ' The IC05 and ICD05 section completion branches sit among the practical completion
            ' ones. Section completion for SBC, DB and the 2016 IC editions appears later, so
            ' search the whole chain when looking for a section type.
            GetFormType = FormType.SectionCompletionIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD05) Then
            GetFormType = FormType.SectionCompletionICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC84) Then
            ' IFC84 practical completion shares PracticalCompletionJCT80 with the JCT80 and MW80
            ' codes.
            GetFormType = FormType.PracticalCompletionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98) Then
            GetFormType = FormType.PracticalCompletionJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05) Then
            ' The DB05 constant is a statement rather than a certificate, but it still resolves to
            ' the PracticalCompletion prefix, as does DB16 below.
            GetFormType = FormType.PracticalCompletionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05) Then
            GetFormType = FormType.PracticalCompletionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16) Then
            GetFormType = FormType.PracticalCompletionDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16) Then
            GetFormType = FormType.PracticalCompletionSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT05) Then
            ' SBCSCOT05 practical completion is the last SBC-family practical branch. No SBCSCOT16
            ' practical completion constant is tested.
            GetFormType = FormType.PracticalCompletionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16) Then
            ' Section completion for SBC16 and the 2016 IC editions is tested before SBC05's,
            ' which reverses the 2005-then-2016 order used in most groups.
            GetFormType = FormType.SectionCompletionSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16) Then
            GetFormType = FormType.SectionCompletionIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD16) Then
            GetFormType = FormType.SectionCompletionICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05) Then
            GetFormType = FormType.SectionCompletionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05) Then
            ' DB05 and DB16 section completion use statement constants but resolve to
            ' SectionCompletion types, matching the certificate-based editions.
            GetFormType = FormType.SectionCompletionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16) Then
            GetFormType = FormType.SectionCompletionDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT05) Then
            GetFormType = FormType.SectionCompletionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT80) Then
            ' Worked case: a code matching only the JCT80 constant fails every earlier comparison,
            ' including the IFC84 one, and lands here with the same enum value that IFC84 gives.
            GetFormType = FormType.PracticalCompletionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05) Then
            ' The MW05 family of practical completion certificates follows the four-way suffix
            ' split, with one type per constant.
            GetFormType = FormType.PracticalCompletionMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT05) Then
            GetFormType = FormType.PracticalCompletionMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05) Then
            GetFormType = FormType.PracticalCompletionMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT05) Then
            GetFormType = FormType.PracticalCompletionMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16) Then
            GetFormType = FormType.PracticalCompletionMW16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16) Then
            GetFormType = FormType.PracticalCompletionMWSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16) Then
            GetFormType = FormType.PracticalCompletionMWD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16) Then
            GetFormType = FormType.PracticalCompletionMWDSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98) Then
            ' MW98 practical completion is tested after the whole MW16 family rather than before
            ' MW05, out of edition order. It still gives its own PracticalCompletionMW type.
            GetFormType = FormType.PracticalCompletionMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW80) Then
            ' MW80 also folds into PracticalCompletionJCT80, so three different codes produce this
            ' value.
            GetFormType = FormType.PracticalCompletionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98) Then
            ' The nominated sub-contractor certificates (failure to prove discharge, failure to
            ' complete and NSC practical completion) have branches only for JCT98 and JCT80.
            GetFormType = FormType.FailToProof
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98) Then
            GetFormType = FormType.FailToComplete
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT80) Then
            ' JCT80 failure to complete keeps its own type and is not merged with the JCT98 one.
            GetFormType = FormType.FailToCompleteJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98) Then
            ' NSC practical completion uses the Con suffix, which keeps it apart from the main
            ' contract's PracticalCompletionJCT and PracticalCompletionJCT80.
            GetFormType = FormType.PracticalCompletionCon
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT80) Then
            GetFormType = FormType.PracticalCompletionConJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_IFC98) Then
            ' Final certificates begin with IFC98 and the IC/ICD editions, which each get a
            ' FinalCert type named after the edition.
            GetFormType = FormType.FinalCertIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_IC05) Then
            GetFormType = FormType.FinalCertIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_ICD05) Then
            GetFormType = FormType.FinalCertICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_IC16) Then
            GetFormType = FormType.FinalCertIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_ICD16) Then
            GetFormType = FormType.FinalCertICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_IFC84) Then
            ' The IFC84, MW80 and JCT80 final certificate codes all produce FinalCertJCT80.
            GetFormType = FormType.FinalCertJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MW98) Then
            ' MW98 final certificate yields FinalCertMW, following the bare-suffix pattern for
            ' 1998 editions.
            GetFormType = FormType.FinalCertMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MW80) Then
            GetFormType = FormType.FinalCertJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MW05) Then
            ' The MW05 and MW16 families each get four FinalCert types, one per constant, so none
            ' of the minor works 2005 or 2016 final certificates share a value.
            GetFormType = FormType.FinalCertMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT05) Then
            GetFormType = FormType.FinalCertMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MWD05) Then
            GetFormType = FormType.FinalCertMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT05) Then
            GetFormType = FormType.FinalCertMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MW16) Then
            GetFormType = FormType.FinalCertMW16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT16) Then
            GetFormType = FormType.FinalCertMWSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MWD16) Then
            GetFormType = FormType.FinalCertMWD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT16) Then
            GetFormType = FormType.FinalCertMWDSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_JCT98) Then
            GetFormType = FormType.FinalCertJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_JCT80) Then
            ' This is the last of the three constants that produce FinalCertJCT80. The IFC84 and
            ' MW80 branches are compared earlier in the chain.
            GetFormType = FormType.FinalCertJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_SBC05) Then
            GetFormType = FormType.FinalCertSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_SBC16) Then
            GetFormType = FormType.FinalCertSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_STATEMENT_DB05) Then
            ' Design and build final accounts map to FinalStatement types rather than FinalCert
            ' types. A check for FinalCert* members will miss DB05 and DB16.
            GetFormType = FormType.FinalStatementDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_STATEMENT_DB16) Then
            GetFormType = FormType.FinalStatementDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05) Then
            ' Only DB05 has a contractor's final statement branch; DB16 maps to FinalStatementDB16
            ' alone.
            GetFormType = FormType.FinalStatementContractorDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT05) Then
            GetFormType = FormType.FinalCertSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT16) Then
            ' SBCSCOT16 is compared only here, in the non-completion group and in the
            ' adjustment-to-completion-date group. The Scottish 2016 edition has no instruction,
            ' interim, retention or practical completion branch.
            GetFormType = FormType.FinalCertSBCSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98) Then
            ' Clerk of works directions have branches for JCT98, SBC05, SBCSCOT05 and JCT80 only.
            ' No 2016 edition is compared.
            GetFormType = FormType.ClerkDirectionJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05) Then
            GetFormType = FormType.ClerkDirectionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT05) Then
            GetFormType = FormType.ClerkDirectionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT80) Then
            GetFormType = FormType.ClerkDirectionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98) Then
            GetFormType = FormType.FailToProof
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT80) Then
            ' JCT80 failure to prove discharge gives FailToProofJCT80, the 1980 counterpart of
            ' FailToProof.
            GetFormType = FormType.FailToProofJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98) Then
            ' Non-completion begins with JCT98, SBC05, the DB notices and SBCSCOT05. The IFC, IC,
            ' 2016 and MW editions follow.
            GetFormType = FormType.NonCompletionJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05) Then
            GetFormType = FormType.NonCompletionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05) Then
            ' DB05 and DB16 use notice constants for non-completion, but both still resolve to
            ' NonCompletion-prefixed types.
            GetFormType = FormType.NonCompletionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16) Then
            GetFormType = FormType.NonCompletionDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT05) Then
            GetFormType = FormType.NonCompletionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT80) Then
            GetFormType = FormType.NonCompletionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98) Then
            ' IFC98 non-completion gives NonCompletionIFC, separate from the shared
            ' NonCompletionIFCMW80 that IFC84 receives further down.
            GetFormType = FormType.NonCompletionIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05) Then
            GetFormType = FormType.NonCompletionIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD05) Then
            GetFormType = FormType.NonCompletionICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16) Then
            ' The 2016 IC and ICD editions keep the NonCompletion prefix. ACA naming is not used
            ' outside instructions.
            GetFormType = FormType.NonCompletionIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16) Then
            GetFormType = FormType.NonCompletionICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16) Then
            ' SBC16 and SBCSCOT16 non-completion are compared after the IC16 and ICD16 editions,
            ' and each yields its own type.
            GetFormType = FormType.NonCompletionSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT16) Then
            GetFormType = FormType.NonCompletionSBCSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC84) Then
            ' The IFC84 and MW80 non-completion codes share NonCompletionIFCMW80, while JCT80
            ' keeps NonCompletionJCT80.
            GetFormType = FormType.NonCompletionIFCMW80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98) Then
            ' MW98 non-completion gives NonCompletionMW and does not join the IFC84 and MW80
            ' shared type.
            GetFormType = FormType.NonCompletionMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW80) Then
            GetFormType = FormType.NonCompletionIFCMW80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05) Then
            ' The MW05 and MW16 non-completion families each split four ways, one type per
            ' constant.
            GetFormType = FormType.NonCompletionMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT05) Then
            GetFormType = FormType.NonCompletionMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05) Then
            GetFormType = FormType.NonCompletionMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT05) Then
            GetFormType = FormType.NonCompletionMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16) Then
            GetFormType = FormType.NonCompletionMW16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16) Then
            GetFormType = FormType.NonCompletionMWSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16) Then
            GetFormType = FormType.NonCompletionMWD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16) Then
            GetFormType = FormType.NonCompletionMWDSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98) Then
            ' Making-good certificates list the 2016 SBC, IC and MW editions before most 2005
            ' editions. JCT98 comes first and yields the unsuffixed MakingGoodDefect.
            GetFormType = FormType.MakingGoodDefect
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05) Then
            GetFormType = FormType.MakingGoodDefectSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16) Then
            GetFormType = FormType.MakingGoodDefectSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16) Then
            ' Unlike the instruction branches, the IC16 and MW16 making-good constants keep the
            ' MakingGoodDefect prefix. In this function the ACA prefix is confined to
            ' instructions.
            GetFormType = FormType.MakingGoodDefectIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16) Then
            GetFormType = FormType.MakingGoodDefectICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16) Then
            GetFormType = FormType.MakingGoodDefectMW16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16) Then
            GetFormType = FormType.MakingGoodDefectMWD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16) Then
            GetFormType = FormType.MakingGoodDefectMWSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16) Then
            GetFormType = FormType.MakingGoodDefectMWDSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05) Then
            ' DB05 uses a statement constant and DB16 a notice constant, yet both resolve to
            ' MakingGoodDefect types.
            GetFormType = FormType.MakingGoodDefectDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16) Then
            GetFormType = FormType.MakingGoodDefectDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT05) Then
            GetFormType = FormType.MakingGoodDefectSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98) Then
            ' IFC98 making-good gives MakingGoodDefectIFC, separate from the shared 1980-era
            ' MakingGoodDefectJCT80.
            GetFormType = FormType.MakingGoodDefectIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05) Then
            GetFormType = FormType.MakingGoodDefectIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05) Then
            GetFormType = FormType.MakingGoodDefectICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98) Then
            GetFormType = FormType.MakingGoodDefectMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05) Then
            GetFormType = FormType.MakingGoodDefectMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT05) Then
            GetFormType = FormType.MakingGoodDefectMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05) Then
            GetFormType = FormType.MakingGoodDefectMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT05) Then
            GetFormType = FormType.MakingGoodDefectMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT80) Then
            ' This is the first of three constants yielding MakingGoodDefectJCT80. JCT80 is tested
            ' before the IFC84 and MW80 branches that share it.
            GetFormType = FormType.MakingGoodDefectJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC84) Then
            ' The IFC84 and MW80 making-good codes reuse MakingGoodDefectJCT80, giving three codes
            ' for one type.
            GetFormType = FormType.MakingGoodDefectJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW80) Then
            GetFormType = FormType.MakingGoodDefectJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT80) Then
            ' Revision-of-completion-date notifications are compared for JCT80, JCT98, SBC05 and
            ' SBCSCOT05. The IFC, IC and MW 1998 and 2005 editions are instead handled by the
            ' extension of time branches below.
            GetFormType = FormType.CompletionDateJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98) Then
            GetFormType = FormType.CompletionDate
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05) Then
            GetFormType = FormType.CompletionDateSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT05) Then
            GetFormType = FormType.CompletionDateSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16) Then
            ' Among the adjustment-to-completion-date codes, SBC16 and SBCSCOT16 map to
            ' CompletionDate-prefixed types, like the earlier revision notifications. IC16, ICD16,
            ' the MW16 family and DB16 map to AdjustmentToCompletionDate-prefixed types instead.
            GetFormType = FormType.CompletionDateSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBCSCOT16) Then
            GetFormType = FormType.CompletionDateSBCSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98) Then
            ' Extension of time covers IFC98, the IC/ICD 2005 editions, IFC84 and the MW families.
            ' For 2016 the IC and MW editions switch to adjustment-to-completion-date constants.
            GetFormType = FormType.ExtensionOfTimeIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05) Then
            GetFormType = FormType.ExtensionOfTimeIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05) Then
            GetFormType = FormType.ExtensionOfTimeICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16) Then
            ' IC16 and ICD16 sit between the IC05/ICD05 extension of time branches and IFC84, so
            ' these 2016 codes are compared before the older IFC84 and MW constants.
            GetFormType = FormType.AdjustmentToCompletionDateIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16) Then
            GetFormType = FormType.AdjustmentToCompletionDateICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC84) Then
            ' The IFC84 and MW80 extension of time codes share ExtensionOfTimeIFCMW80.
            GetFormType = FormType.ExtensionOfTimeIFCMW80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98) Then
            ' MW98 extension of time gives ExtensionOfTimeMW, apart from the IFC84 and MW80 shared
            ' type.
            GetFormType = FormType.ExtensionOfTimeMW
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05) Then
            GetFormType = FormType.ExtensionOfTimeMW05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT05) Then
            GetFormType = FormType.ExtensionOfTimeMWSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05) Then
            GetFormType = FormType.ExtensionOfTimeMWD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT05) Then
            GetFormType = FormType.ExtensionOfTimeMWDSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16) Then
            ' The MW16 family yields AdjustmentToCompletionDate types in the four-way suffix
            ' split, one per constant.
            GetFormType = FormType.AdjustmentToCompletionDateMW16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16) Then
            GetFormType = FormType.AdjustmentToCompletionDateMWSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16) Then
            GetFormType = FormType.AdjustmentToCompletionDateMWD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16) Then
            GetFormType = FormType.AdjustmentToCompletionDateMWDSCOT16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW80) Then
            ' This is the last extension-of-time branch, placed after the whole MW16 block. A
            ' matching MW80 code passes every MW05 and MW16 comparison first, then gets the same
            ' type as IFC84.
            GetFormType = FormType.ExtensionOfTimeIFCMW80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98) Then
            ' Partial possession branches begin with JCT98 and the 2016 SBC and IC editions. The
            ' 2005, DB, JCT80, IFC84 and IFC98 constants follow, with the DB05 completion
            ' revisions placed among them.
            GetFormType = FormType.PartialPossessionJCT
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16) Then
            GetFormType = FormType.PartialPossessionSBC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16) Then
            GetFormType = FormType.PartialPossessionIC16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16) Then
            GetFormType = FormType.PartialPossessionICD16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05) Then
            ' SBC05 partial possession is compared after the 2016 editions and gives
            ' PartialPossessionSBC05.
            GetFormType = FormType.PartialPossessionSBC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05) Then
            ' DB05 partial possession yields PartialPossessionDB05. DB16 has no partial possession
            ' constant in this chain.
            GetFormType = FormType.PartialPossessionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_REVISION_TO_COMPLETION_DB05) Then
            ' DB05 has separate codes, each with its own type, for revising the whole completion
            ' date and a section completion date. DB16 has a single adjustment branch.
            GetFormType = FormType.RevisionToCompletionDateDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16) Then
            ' DB16 adjustment to completion date sits between the two DB05 revision constants, so
            ' a DB16 code is compared after the whole-date DB05 constant and before the section
            ' one.
            GetFormType = FormType.AdjustmentToCompletionDateDB16
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05) Then
            ' The section revision for DB05 gets RevisionToCompletionDateSectionDB05, distinct
            ' from the whole-date RevisionToCompletionDateDB05 above.
            GetFormType = FormType.RevisionToCompletionDateSectionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT05) Then
            GetFormType = FormType.PartialPossessionSBCSCOT05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT80) Then
            ' JCT80 partial possession is tested just before IFC84, and both yield
            ' PartialPossessionJCT80.
            GetFormType = FormType.PartialPossessionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC84) Then
            ' IFC84 partial possession shares PartialPossessionJCT80 with JCT80.
            GetFormType = FormType.PartialPossessionJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98) Then
            ' IFC98 partial possession keeps its own PartialPossessionIFC rather than the
            ' JCT80-era shared type that IFC84 uses.
            GetFormType = FormType.PartialPossessionIFC
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05) Then
            GetFormType = FormType.PartialPossessionIC05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05) Then
            GetFormType = FormType.PartialPossessionICD05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05) Then
            GetFormType = FormType.PartialPossessionDB05
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_JCT80) Then
            ' Cancellation of a non-completion certificate has branches only for JCT80 and IFC84.
            ' They are the last two constants compared before the Undefined fallback.
            GetFormType = FormType.CancellationJCT80
        ElseIf CompareFormCode(strFormCode, STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_IFC84) Then
            ' Cancellation is the exception among IFC84 forms: it keeps CancellationIFC84 instead
            ' of a JCT80-era type.
            GetFormType = FormType.CancellationIFC84
        Else
            ' This is reached only after every branch has been tried. With 236 branches, an
            ' unknown code costs 236 calls to CompareFormCode. A new code needs its own branch
            ' above this Else, or it will resolve to Undefined.
            GetFormType = FormType.Undefined
        End If
    End Function

#End Region

End Module
