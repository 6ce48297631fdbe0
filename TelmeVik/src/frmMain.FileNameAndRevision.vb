' Builds the file name for a generated contract form. The name is made of the active project's
' contract reference, then a short code chosen from the form type, then a sequence part taken from
' the form's issued state and its numbers, with "_T" added for distribution copies. GetFileName
' reads the ContractRevision property to choose between two codes for the minor-works interim
' group. Both members read the shared m_objActiveProject field, so the project and its contract
' must be loaded before a name is requested. Option Compare Text makes string comparisons in this
' file case-insensitive, including the revision test. Any failure while building the name returns
' Nothing instead of a partial name.
Option Compare Text

Imports System.Web.Services
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts

Partial Public Class frmMain
    Inherits Form

#Region " Class Methods "

#Region " Private Functions "

    ''' <summary>
    ''' Concatenates reference, short code, sequence part and an optional "_T", in that order, with
    ''' no separators added here. objForm may be Nothing, and then the sequence part is empty.
    ''' Because objForm is typed Object, the calls on it are bound at run time, so the form must
    ''' expose HasIsIssued, GetIsIssued, HasSeqNumber, GetSeqNumber and GetDraftNumber.
    ''' </summary>
    Private Function GetFileName(ByVal enmFormType As FormType, ByVal objForm As Object, ByVal blnIsDistribution As Boolean) As String

        ' One Try covers every step, so a missing contract, a form without one of the late-bound
        ' members, or a failing .Value all end in the Catch and return Nothing.
        Try

            ' Every part starts as an empty string, so a missing project, a missing form or an
            ' unmatched form type simply drops that part from the concatenation.
            Dim strReference As String = ""
            Dim strShortCode As String = ""
            Dim strSeq As String = ""
            Dim strReturnValue As String = ""
            ' ContractRevision gives String.Empty when there is no project, no contract or no
            ' revision. It is read once here and used only by the minor-works interim case.
            Dim strRevision As String = Me.ContractRevision

            ' With no active project the reference stays empty, and the name starts directly with
            ' the short code.
            If m_objActiveProject IsNot Nothing Then
                ' If the job has no contract, GetContract throws, so the whole function returns
                ' Nothing. ContractRevision checks for a missing contract, but this line does not.
                strReference = m_objActiveProject.GetContract.GetReference.ToString
            End If

            ' A form that has no issued flag also keeps strSeq empty, even when it carries a
            ' sequence number, because every numbering branch sits inside the HasIsIssued test.
            If objForm IsNot Nothing Then
                If objForm.HasIsIssued() = True Then
                    ' GetIsIssued returns an object whose Value is compared to True. If it is not
                    ' issued, the form is still a draft, and the branch below decides how to mark
                    ' it.
                    If objForm.GetIsIssued().Value = True Then
                        If objForm.HasSeqNumber() = True Then
                            ' An issued form with sequence number 12 gives "12".
                            strSeq = objForm.GetSeqNumber().ToString()
                        Else
                            strSeq = "D" & objForm.GetDraftNumber().ToString()
                        End If
                    Else
                        If objForm.HasSeqNumber() = True Then
                            ' A numbered form that is not yet issued keeps its number but is
                            ' marked as a draft, so 12 gives "12_D".
                            strSeq = objForm.GetSeqNumber().ToString() & "_D"
                        Else
                            strSeq = "D" & objForm.GetDraftNumber().ToString()
                        End If
                    End If
                End If
            End If

            ' Form types not listed in any Case leave strShortCode empty, so the name is just the
            ' reference followed by the sequence part. Several groups share one code, e.g.
            ' STR_SHORT_INSTRUCTION and STR_SHORT_INTERIM. Moving a type to another Case changes
            ' its file name.
            Select Case enmFormType
                ' Architect's instructions from every contract family, and the ACA instructions of
                ' the 2016 revision, share one short code. The family and revision therefore do
                ' not show in the file name.
                Case FormType.ArchitectsInstructionJCT, FormType.ArchitectsInstructionSBC05, FormType.ArchitectsInstructionSBCSCOT05, FormType.ArchitectsInstructionIFC, FormType.ArchitectsInstructionIC05, FormType.ArchitectsInstructionICD05, FormType.ArchitectsInstructionMW, FormType.ArchitectsInstructionMW05, FormType.ArchitectsInstructionMWSCOT05, FormType.ArchitectsInstructionMWD05, FormType.ArchitectsInstructionMWDSCOT05, FormType.ArchitectsInstruction80, FormType.ArchitectsInstructionSBC11, FormType.ArchitectsInstructionSBCSCOT11, FormType.ArchitectsInstructionIC11, FormType.ArchitectsInstructionICD11, FormType.ArchitectsInstructionMW11, FormType.ArchitectsInstructionMWSCOT11, FormType.ArchitectsInstructionMWD11, FormType.ArchitectsInstructionMWDSCOT11, FormType.ACAInstructionSBC16, FormType.ACAInstructionSBCSCOT16, FormType.ACAInstructionIC16, FormType.ACAInstructionICD16, FormType.ACAInstructionMW16, FormType.ACAInstructionMWSCOT16, FormType.ACAInstructionMWD16, FormType.ACAInstructionMWDSCOT16
                    strShortCode = STR_SHORT_ARCHITECT_INSTRUCTION
                Case FormType.InstructionDB05, FormType.InstructionDB11, FormType.InstructionDB16
                    strShortCode = STR_SHORT_INSTRUCTION
                ' ArchitectsInstructionOther uses STR_SHORT_INSTRUCTION, the same code as the
                ' design-and-build instructions, and not the architect's-instruction code used
                ' above.
                Case FormType.ArchitectsInstructionOther
                    strShortCode = STR_SHORT_INSTRUCTION
                ' Contract administrator instructions up to the 2011 revision have their own code,
                ' separate from the architect's and ACA instructions.
                Case FormType.CAInstructionJCT, FormType.CAInstructionSBC05, FormType.CAInstructionSBCSCOT05, FormType.CAInstructionIFC, FormType.CAInstructionIC05, FormType.CAInstructionICD05, FormType.CAInstructionMW, FormType.CAInstructionMW05, FormType.CAInstructionMWSCOT05, FormType.CAInstructionMWD05, FormType.CAInstructionMWDSCOT05, FormType.CAInstruction80, FormType.CAInstructionSBC11, FormType.CAInstructionSBCSCOT11, FormType.CAInstructionIC11, FormType.CAInstructionICD11, FormType.CAInstructionMW11, FormType.CAInstructionMWSCOT11, FormType.CAInstructionMWD11, FormType.CAInstructionMWDSCOT11
                    strShortCode = STR_SHORT_CA_INSTRUCTION
                Case FormType.InterimJCT, FormType.InterimJCT80, FormType.InterimSBC05, FormType.InterimSBCSCOT05, FormType.InterimIFC, FormType.InterimIC05, FormType.InterimICD05, FormType.InterimIFC84,
                     FormType.InterimSBC11, FormType.InterimSBCSCOT11, FormType.InterimIC11, FormType.InterimICD11, FormType.InterimSBC16, FormType.InterimSBCSCOT16, FormType.InterimIC16, FormType.InterimICD16
                    strShortCode = STR_SHORT_INTERIM
                Case FormType.InterimMW, FormType.InterimMW80, FormType.InterimMW05, FormType.InterimMWSCOT05, FormType.InterimMWD05, FormType.InterimMWDSCOT05, FormType.InterimMW11, FormType.InterimMWSCOT11, FormType.InterimMWD11, FormType.InterimMWDSCOT11, FormType.InterimMW16, FormType.InterimMWSCOT16, FormType.InterimMWD16, FormType.InterimMWDSCOT16
                    ' The contract's revision decides this, not the form type itself. A revision
                    ' of "2011" gives STR_SHORT_INTERIM. Any other value gives
                    ' STR_SHORT_PROGRESS_PAYMENT, including "2016" and the empty string returned
                    ' when there is no contract or no revision.
                    If (strRevision <> "2011") Then
                        strShortCode = STR_SHORT_PROGRESS_PAYMENT
                    Else
                        strShortCode = STR_SHORT_INTERIM
                    End If
                ' The 2016 design-and-build payment notice shares the interim code with the
                ' earlier design-and-build interim certificates.
                Case FormType.InterimDB05, FormType.InterimDB11, FormType.PaymentNoticeDB16 ' Added for UAT #2628
                    strShortCode = STR_SHORT_INTERIM
                Case FormType.StagePaymentCertificateOther
                    strShortCode = STR_SHORT_STAGE_PAYMENT
                ' Retention forms across all families listed map to one code, so only the
                ' reference and sequence tell them apart.
                Case FormType.Retention, FormType.RetentionSBC05, FormType.RetentionSBCSCOT05, FormType.RetentionJCT80, FormType.RetentionDB05, FormType.RetentionSBC11, FormType.RetentionSBCSCOT11, FormType.RetentionDB11, FormType.RetentionSBC16, FormType.RetentionSBCSCOT16, FormType.RetentionDB16
                    strShortCode = STR_SHORT_RETENTION
                Case FormType.StatementOfDeductionsOther
                    strShortCode = STR_SHORT_DEDUCTIONS
                Case FormType.ReimbursementJCT, FormType.ReimbursementSBC05, FormType.ReimbursementSBCSCOT05, FormType.ReimbursementIFC, FormType.ReimbursementIC05, FormType.ReimbursementICD05, FormType.ReimbursementDB05, FormType.ReimbursementSBC11,
                     FormType.ReimbursementSBCSCOT11, FormType.ReimbursementIC11, FormType.ReimbursementICD11, FormType.ReimbursementDB11, FormType.ReimbursementSBC16, FormType.ReimbursementSBCSCOT16, FormType.ReimbursementIC16, FormType.ReimbursementICD16, FormType.ReimbursementDB16
                    strShortCode = STR_SHORT_REIMBURSEMENT
                ' Notification and FailToProof each cover only the base type and its JCT80
                ' variant.
                Case FormType.Notification, FormType.NotificationJCT80
                    strShortCode = STR_SHORT_NOTIFICATION_NSC
                Case FormType.ClerkDirectionJCT, FormType.ClerkDirectionSBC05, FormType.ClerkDirectionSBCSCOT05, FormType.ClerkDirectionJCT80, FormType.ClerkDirectionSBC11, FormType.ClerkDirectionSBCSCOT11, FormType.ClerkDirectionSBC16, FormType.ClerkDirectionSBCSCOT16
                    strShortCode = STR_SHORT_CLERK_DIRECTION
                Case FormType.FailToProof, FormType.FailToProofJCT80
                    strShortCode = STR_SHORT_FAIL_TO_PROOF
                Case FormType.FinalCertJCT, FormType.FinalCertJCT80, FormType.FinalCertSBC05, FormType.FinalCertSBCSCOT05, FormType.FinalCertIFC, FormType.FinalCertIC05, FormType.FinalCertICD05,
                     FormType.FinalCertMW, FormType.FinalCertMW05, FormType.FinalCertMWSCOT05, FormType.FinalCertMWD05, FormType.FinalCertMWDSCOT05, FormType.FinalCertSBC11, FormType.FinalCertSBCSCOT11,
                     FormType.FinalCertIC11, FormType.FinalCertICD11, FormType.FinalCertMW11, FormType.FinalCertMWSCOT11, FormType.FinalCertMWD11, FormType.FinalCertMWDSCOT11, FormType.FinalCertSBC16,
                     FormType.FinalCertSBCSCOT16, FormType.FinalCertIC16, FormType.FinalCertICD16, FormType.FinalCertMW16, FormType.FinalCertMWSCOT16, FormType.FinalCertMWD16, FormType.FinalCertMWDSCOT16
                    strShortCode = STR_SHORT_FINAL_CERT
                ' FinalStatementContractor variants share the final statement code with the
                ' employer-side statements.
                Case FormType.FinalStatementDB05, FormType.FinalStatementContractorDB05, FormType.FinalStatementDB11, FormType.FinalStatementContractorDB11, FormType.FinalStatementDB16
                    strShortCode = STR_SHORT_FINAL_STATEMENT
                Case FormType.FailToComplete, FormType.FailToCompleteJCT80
                    strShortCode = STR_SHORT_FAIL_TO_COMPLETE
                ' Non-completion forms from every family here, design and build included, share
                ' one code.
                Case FormType.NonCompletionJCT, FormType.NonCompletionSBC05, FormType.NonCompletionSBCSCOT05, FormType.NonCompletionIFC, FormType.NonCompletionIC05, FormType.NonCompletionICD05, FormType.NonCompletionMW, FormType.NonCompletionMW05, FormType.NonCompletionMWSCOT05, FormType.NonCompletionMWD05,
                     FormType.NonCompletionMWDSCOT05, FormType.NonCompletionJCT80, FormType.NonCompletionIFCMW80, FormType.NonCompletionDB05, FormType.NonCompletionSBC11, FormType.NonCompletionSBCSCOT11, FormType.NonCompletionIC11, FormType.NonCompletionICD11, FormType.NonCompletionMW11, FormType.NonCompletionMWSCOT11, FormType.NonCompletionMWD11,
                     FormType.NonCompletionMWDSCOT11, FormType.NonCompletionDB11, FormType.NonCompletionSBC16, FormType.NonCompletionSBCSCOT16, FormType.NonCompletionIC16, FormType.NonCompletionICD16, FormType.NonCompletionMW16, FormType.NonCompletionMWSCOT16, FormType.NonCompletionMWD16, FormType.NonCompletionMWDSCOT16, FormType.NonCompletionDB16
                    strShortCode = STR_SHORT_NON_COMPLETION
                Case FormType.PracticalCompletionJCT, FormType.PracticalCompletionSBC05, FormType.PracticalCompletionSBCSCOT05, FormType.PracticalCompletionIFC, FormType.PracticalCompletionIC05, FormType.PracticalCompletionICD05, FormType.PracticalCompletionMW,
                     FormType.PracticalCompletionMW05, FormType.PracticalCompletionMWSCOT05, FormType.PracticalCompletionMWD05, FormType.PracticalCompletionMWDSCOT05, FormType.PracticalCompletionJCT80, FormType.PracticalCompletionDB05, FormType.PracticalCompletionSBC11, FormType.PracticalCompletionSBCSCOT11,
                     FormType.PracticalCompletionIC11, FormType.PracticalCompletionICD11, FormType.PracticalCompletionMW11, FormType.PracticalCompletionMWSCOT11, FormType.PracticalCompletionMWD11, FormType.PracticalCompletionMWDSCOT11, FormType.PracticalCompletionDB11, FormType.PracticalCompletionSBC16,
                     FormType.PracticalCompletionSBCSCOT16, FormType.PracticalCompletionIC16, FormType.PracticalCompletionICD16, FormType.PracticalCompletionMW16, FormType.PracticalCompletionMWSCOT16, FormType.PracticalCompletionMWD16, FormType.PracticalCompletionMWDSCOT16, FormType.PracticalCompletionDB16
                    strShortCode = STR_SHORT_PRACTICAL_COMPLETION
                Case FormType.CompletionCertificateOther
                    strShortCode = STR_SHORT_COMPLETION
                Case FormType.SectionCompletionSBC05, FormType.SectionCompletionSBCSCOT05, FormType.SectionCompletionIC05, FormType.SectionCompletionICD05, FormType.SectionCompletionDB05, FormType.SectionCompletionSBC11, FormType.SectionCompletionSBCSCOT11, FormType.SectionCompletionIC11, FormType.SectionCompletionICD11, FormType.SectionCompletionDB11, FormType.SectionCompletionSBC16, FormType.SectionCompletionSBCSCOT16, FormType.SectionCompletionIC16, FormType.SectionCompletionICD16, FormType.SectionCompletionDB16
                    strShortCode = STR_SHORT_SECTION_COMPLETION
                ' The contractor-side practical completion types get a code separate from the
                ' general practical completion group above.
                Case FormType.PracticalCompletionCon, FormType.PracticalCompletionConJCT80
                    strShortCode = STR_SHORT_PRACTICAL_COMPLETION_NSC
                Case FormType.MakingGoodDefect, FormType.MakingGoodDefectJCT80, FormType.MakingGoodDefectSBC05, FormType.MakingGoodDefectSBCSCOT05, FormType.MakingGoodDefectIFC, FormType.MakingGoodDefectIC05, FormType.MakingGoodDefectICD05, FormType.MakingGoodDefectMW, FormType.MakingGoodDefectMW05, FormType.MakingGoodDefectMWSCOT05, FormType.MakingGoodDefectMWD05, FormType.MakingGoodDefectMWDSCOT05, FormType.MakingGoodDefectDB05, FormType.MakingGoodDefectSBC11, FormType.MakingGoodDefectSBCSCOT11,
                     FormType.MakingGoodDefectIC11, FormType.MakingGoodDefectICD11, FormType.MakingGoodDefectMW11, FormType.MakingGoodDefectMWSCOT11, FormType.MakingGoodDefectMWD11, FormType.MakingGoodDefectMWDSCOT11, FormType.MakingGoodDefectDB11, FormType.MakingGoodDefectSBC16, FormType.MakingGoodDefectSBCSCOT16, FormType.MakingGoodDefectIC16, FormType.MakingGoodDefectICD16, FormType.MakingGoodDefectMW16, FormType.MakingGoodDefectMWSCOT16, FormType.MakingGoodDefectMWD16, FormType.MakingGoodDefectMWDSCOT16, FormType.MakingGoodDefectDB16
                    strShortCode = STR_SHORT_MAKE_GOOD_DEFECTS
                ' Extension of time covers only these families up to 2011. The 2016 equivalents
                ' fall under the adjusted completion date case below.
                Case FormType.ExtensionOfTimeIFC, FormType.ExtensionOfTimeIC05, FormType.ExtensionOfTimeICD05, FormType.ExtensionOfTimeIFCMW80, FormType.ExtensionOfTimeMW, FormType.ExtensionOfTimeMW05, FormType.ExtensionOfTimeMWSCOT05, FormType.ExtensionOfTimeMWD05, FormType.ExtensionOfTimeMWDSCOT05, FormType.ExtensionOfTimeIC11, FormType.ExtensionOfTimeICD11, FormType.ExtensionOfTimeMW11, FormType.ExtensionOfTimeMWSCOT11, FormType.ExtensionOfTimeMWD11, FormType.ExtensionOfTimeMWDSCOT11
                    strShortCode = STR_SHORT_EXTENSION_OF_TIME
                ' CompletionDateSBC16 and CompletionDateSBCSCOT16 are placed here with the
                ' adjusted date code. The earlier CompletionDate revisions use the
                ' revision-to-completion code in the next case.
                Case FormType.AdjustmentToCompletionDateIC16, FormType.AdjustmentToCompletionDateICD16, FormType.AdjustmentToCompletionDateMW16, FormType.AdjustmentToCompletionDateMWSCOT16, FormType.AdjustmentToCompletionDateMWD16, FormType.AdjustmentToCompletionDateMWDSCOT16, FormType.AdjustmentToCompletionDateDB16, FormType.CompletionDateSBC16, FormType.CompletionDateSBCSCOT16
                    strShortCode = STR_SHORT_ADJUSTED_DATE
                ' Earlier completion date forms and the design-and-build revision-to-completion
                ' forms, including the section variants, share this code.
                Case FormType.CompletionDate, FormType.CompletionDateJCT80, FormType.CompletionDateSBC05, FormType.CompletionDateSBCSCOT05, FormType.CompletionDateSBC11, FormType.CompletionDateSBCSCOT11, FormType.RevisionToCompletionDateDB05, FormType.RevisionToCompletionDateSectionDB05, FormType.RevisionToCompletionDateDB11, FormType.RevisionToCompletionDateSectionDB11
                    strShortCode = STR_SHORT_REVISION_TO_COMPLETION
                Case FormType.CancellationJCT80, FormType.CancellationIFC84
                    strShortCode = STR_SHORT_CANCELLATION
                Case FormType.PartialPossessionJCT, FormType.PartialPossessionSBC05, FormType.PartialPossessionSBCSCOT05, FormType.PartialPossessionIFC, FormType.PartialPossessionIC05, FormType.PartialPossessionICD05, FormType.PartialPossessionJCT80, FormType.PartialPossessionDB05, FormType.PartialPossessionSBC11,
                     FormType.PartialPossessionSBCSCOT11, FormType.PartialPossessionIC11, FormType.PartialPossessionICD11, FormType.PartialPossessionDB11, FormType.PartialPossessionSBC16, FormType.PartialPossessionSBCSCOT16, FormType.PartialPossessionIC16, FormType.PartialPossessionICD16, FormType.PartialPossessionDB16
                    strShortCode = STR_SHORT_PARTIAL_POSSESSION
                ' Job reports each get their own code. For a report object that has no issued
                ' flag, the name is just reference plus code.
                Case FormType.JobInstructionReport
                    strShortCode = STR_SHORT_JOB_INSTRUCTION
                Case FormType.JobActivityReport
                    strShortCode = STR_SHORT_JOB_ACTIVITY
                Case FormType.JobValuationReport
                    strShortCode = STR_SHORT_JOB_VALUATION
                Case FormType.JobFinancialStatement
                    strShortCode = STR_SHORT_JOB_FINANCIAL
                Case FormType.JobCostTrackingReport
                    strShortCode = STR_SHORT_JOB_COST_TRACKING
            End Select

            ' The distribution flag changes only the suffix. The reference, code and sequence are
            ' the same for both copies.
            If blnIsDistribution Then
                ' For example, reference "ABC" and sequence "12_D" give "ABC" & strShortCode &
                ' "12_D_T". The "_T" always comes after any "_D".
                strReturnValue = strReference & strShortCode & strSeq & "_T"
            Else
                ' For example, reference "ABC", an unnumbered issued form with draft 3, and the
                ' short code gives "ABC" & strShortCode & "D3".
                strReturnValue = strReference & strShortCode & strSeq
            End If

            Return strReturnValue

        Catch ex As Exception
            ' Returning Nothing lets a caller tell a failure apart from a name built only from
            ' empty parts, which would be an empty string.
            Return Nothing
        End Try

    End Function

#End Region

#End Region

#Region "                      Properties                        "
    ''' <summary>
    ''' Returns the active contract's revision text, or String.Empty when no project is loaded, the
    ''' project has no contract, or the contract has no revision set. Unlike the reference lookup in
    ''' GetFileName, it checks each step, so a missing contract returns an empty string instead of
    ''' an exception.
    ''' </summary>
    Friend ReadOnly Property ContractRevision() As String
        Get
            'Code added here for the Multi-rev
            Dim s As String = String.Empty
            ' Starts as Nothing so the later test covers both a missing project and a project
            ' whose GetContract returns Nothing.
            Dim objContract As CaltaDor.ContractType = Nothing

            If m_objActiveProject IsNot Nothing Then
                objContract = m_objActiveProject.GetContract
            End If

            If objContract IsNot Nothing Then
                ' HasContractRevision is tested before GetContractRevision.Value is read, so an
                ' unset revision yields an empty string instead of failing on .Value.
                If objContract.HasContractRevision Then
                    s = objContract.GetContractRevision.Value
                End If
            End If

            ' Callers compare this text directly. GetFileName treats anything other than "2011",
            ' empty included, as the progress payment case.
            Return s
        End Get
    End Property
#End Region

End Class
