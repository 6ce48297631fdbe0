Option Compare Text

Imports System.Web.Services
Imports CAFgenConsts.clsGlobals
Imports CAFgenConsts.modPublicValues
Imports CaltaDor.PublicFunctions
Imports TelmeVik.modProjectValues
Imports ExceptionForm = TelmeVik.frmSimpleException
Imports CAFgenConsts

Partial Public Class frmMain
    Inherits Form

#Region " Class Methods "

#Region " Private Functions "

    ''' <summary>
    ''' Builds a form's file name as contract reference, then the form type's short code, then the
    ''' sequence part, with "_T" on the end for distribution copies. Any exception gives Nothing
    ''' rather than an empty string, so callers must check for Nothing.
    ''' </summary>
    Private Function GetFileName(ByVal enmFormType As FormType, ByVal objForm As Object, ByVal blnIsDistribution As Boolean) As String

        Try

            Dim strAbbrev As String = ""
            Dim strNoSC As String = ""
            Dim strSeq As String = ""
            Dim strReturnValue As String = ""
            ' Read once here because only the progress payment group below depends on the edition.
            ' It is an empty string when there is no project, contract or revision.
            Dim strRevision As String = Me.ContractRevision

            If m_objActiveProject IsNot Nothing Then
                ' If GetContract returns Nothing, the CType yields Nothing and GetReference
                ' throws, so the whole function returns Nothing. ContractRevision checks for a
                ' missing contract, but this line does not.
                strAbbrev = CType(m_objActiveProject.GetContract, CaltaDor.ContractType).GetReference.ToString
            End If

            ' When objForm is Nothing or has no IsIssued value, strSeq stays empty and the name
            ' has no number part.
            If objForm IsNot Nothing Then
                ' objForm is typed as Object, so these calls are late-bound. A form object without
                ' HasIsIssued, GetIsIssued, HasSeqNumber, GetSeqNumber or GetDraftNumber throws at
                ' run time, and the Catch turns that into Nothing.
                If objForm.HasIsIssued() = True Then
                    If objForm.GetIsIssued().Value = True Then
                        If objForm.HasSeqNumber() = True Then
                            strSeq = objForm.GetSeqNumber().ToString()
                        Else
                            ' An issued form with no sequence number still gets its draft number
                            ' with a "D" prefix, e.g. draft 3 gives "D3".
                            strSeq = "D" & objForm.GetDraftNumber().ToString()
                        End If
                    Else
                        If objForm.HasSeqNumber() = True Then
                            ' An unissued form that already has a sequence number gets "_D" after
                            ' it, e.g. sequence 12 gives "12_D". Without a sequence number it gets
                            ' "D" plus the draft number, the same as an issued one.
                            strSeq = objForm.GetSeqNumber().ToString() & "_D"
                        Else
                            strSeq = "D" & objForm.GetDraftNumber().ToString()
                        End If
                    End If
                End If
            End If

            ' Form types not listed in any Case leave strNoSC empty, so the name is just the
            ' reference followed by the sequence part. Several groups share one code, e.g.
            ' STR_SHORT_INSTRUCTION and STR_SHORT_INTERIM. Moving a type to another Case changes
            ' its file name.
            Select Case enmFormType
                Case FormType.ArchitectsInstruction, FormType.archInstInstrRetOnByCtrative, FormType.architectsInstructionInstructRetentionReleaseOnContractor, FormType.architectsInstructionInstructReduceRetentionByContractor, FormType.architectInstNotifyInstDefectRec, FormType.architectIssueInstDefecsNotice, FormType.architectNotifyItemCorrectMade, FormType.architectIssueSchedOrWorksCorrect, FormType.issueItemsOfDefect, FormType.architectNotifyItemCorrectNotMade, FormType.architectResolveDisputeContract, FormType.architectsInstructionValuationFinal
                    strNoSC = STR_SHORT_ARCHITECT_INSTRUCTION
                ' This group and the next one both map to STR_SHORT_INSTRUCTION. Keeping them
                ' apart only affects readability, not the result.
                Case FormType.EmployerInstruction, FormType.efficacyCertificate, FormType.actOnSiteOrApprovalEffilCertByEmployer
                    strNoSC = STR_SHORT_INSTRUCTION
                Case FormType.architectsInstructionValuationPrimeCostListLumpSum, FormType.architectsInstructionValuationOfVariations, FormType.instructionToQualifyAccount, FormType.architectIssueAddDedItemWork, FormType.architIssueAddDedProvisAchieveEffectCont, FormType.archIssueAddDedProvisCashFlowAsses, FormType.standardInstructionEfficacyProvisionsCarryVariations, FormType.standardInstructionProvisionalSums
                    strNoSC = STR_SHORT_INSTRUCTION
                Case FormType.CA_Instruction, FormType.CA_CostEstimateClientChange, FormType.CA_CostEstimateBaseContinuation, FormType.CA_CostEstimateBaseRedesign, FormType.CA_CostEstimateAcceleration, FormType.CA_NotificationDelayPostPricing, FormType.CA_NotificationPostPricing, FormType.CA_ProgrammeComment, FormType.CA_ProgramSubmission, FormType.CA_QuotationNotification, FormType.CA_ProgramAccelerationRequest, FormType.CA_ExtensionOfTimeClaim
                    strNoSC = STR_SHORT_CA_INSTRUCTION
                Case FormType.contractorCommenceTender, FormType.nPVFFinalTemplate, FormType.partialPossessionReportLetter, FormType.partialPossessionReport, FormType.externalAuditor, FormType.claimForFinalPayment, FormType.journalPerfCommunication, FormType.RequestForSubmission,
                     FormType.eprTemplateRequest, FormType.concessionRequest, FormType.exEAEmployerParticularsFinal, FormType.exEAEmployerParticularsInterim, FormType.exEAContractorParticularsFinal
                    strNoSC = STR_SHORT_INTERIM
                Case FormType.ProgressPayment, FormType.EmployerMonthlyReport, FormType.valuationForInterimPayment, FormType.estimateExpenditureForPeriod, FormType.interimStatement, FormType.initiateInterimStatement
                    ' Under Option Compare Text this comparison ignores case. Any revision other
                    ' than "2011", including an empty one, gets the progress payment code. Only
                    ' the 2011 edition gets the interim code.
                    If (strRevision <> "2011") Then
                        strNoSC = STR_SHORT_PROGRESS_PAYMENT
                    Else
                        strNoSC = STR_SHORT_INTERIM
                    End If
                Case FormType.NSCClaimForVariationOrders, FormType.NSCClaimForExtensionOfTime, FormType.NSCClaimForLoss, FormType.NSCClaimForPaymentInterimValuation ' Added for UAT #2628
                    strNoSC = STR_SHORT_INTERIM
                Case FormType.statementForCompletionOfAdjustments
                    strNoSC = STR_SHORT_STAGE_PAYMENT
                Case FormType.reduceRetentionPercentage, FormType.removeRetentionPercentConditionSatisfied, FormType.removePercentConditSatiAmendDetailSeq, FormType.adjustRetentionPercentageOnLiquidatedDamages, FormType.retentionRemovePercentageLive, FormType.retentionRemovePercentBadResult, FormType.retentionReleaseOnCompletion
                    strNoSC = STR_SHORT_RETENTION
                Case FormType.deductionsFromContractSum
                    strNoSC = STR_SHORT_DEDUCTIONS
                Case FormType.employeeDirect, FormType.employerAuth, FormType.employerAuthIncludeDefects, FormType.employerAuthProvEA, FormType.employerAuthToPayDirect, FormType.employerInstPayDirectc, FormType.stdFormNotsApprovReimdbValueAddItem, FormType.warrantyReimdbValueOnSub, FormType.warrantyReimdbValueWarrantyAddItem,
                     FormType.warrantyReimdbValueProvWarrants, FormType.sofChaidEOTReimbAssessedInterimStatement
                    strNoSC = STR_SHORT_REIMBURSEMENT
                Case FormType.noticeOfNonConfirmity, FormType.noticeOfNonConfirmityJFAC
                    strNoSC = STR_SHORT_NOTIFICATION_NSC
                Case FormType.responsesToCDirect, FormType.responsesToCDirect1, FormType.responsesToCDirect2, FormType.responsesToCDirect3
                    strNoSC = STR_SHORT_CLERK_DIRECTION
                Case FormType.divulgeComponentManufact, FormType.finalCertificateFailureNominateSubContractor
                    strNoSC = STR_SHORT_FAIL_TO_PROOF
                Case FormType.chaidCommentDraftFinalAccount, FormType.pqsFinalAccount, FormType.fraAccessRecords, FormType.statementRefuseConsentToDisclose, FormType.statementRefuseConsentDiscloseValueAttributions,
                     FormType.notificationAmendDetailChangeDetails, FormType.statementNotAgreeSeqOfWorks, FormType.rfcStatementDisclosureInstStatutoryRequirement, FormType.statementProvidAcessibilityComponentWork, FormType.statementDisclosureBreachContractorsDuties,
                     FormType.statementBreachEmployersDuties, FormType.statementRefusalAmendReduceSLD, FormType.statementRefusalAmendExtendPeriod, FormType.statementGrantReduceExtendPeriod, FormType.nPVFFinalTemplateCommonServ,
                     FormType.nPVFFinalTemplateStandServ, FormType.finalTemplateRFCAnnexA, FormType.finalTemplateRFCAnnexB, FormType.finalTemplateRFCAnnexC, FormType.finalTemplateRFCAnnexE
                    strNoSC = STR_SHORT_FINAL_CERT
                Case FormType.architectsInstInspectDrainLayingClosedBackfilled, FormType.finalStatementIssue, FormType.finalStatementAgreement
                    strNoSC = STR_SHORT_FINAL_STATEMENT
                Case FormType.divulComponentInstruct, FormType.divulComponentInstructOnAppointSubCon
                    strNoSC = STR_SHORT_FAIL_TO_COMPLETE
                Case FormType.LossApplication, FormType.ExtensionOfTimeApplication, FormType.ProcurementInstructions, FormType.RequestForQuotation, FormType.TenderGuidanceNotes, FormType.TenderComments, FormType.tenderGuidancePTGuide, FormType.tenderGuidancePQGuide, FormType.nonCompleteLetter,
                     FormType.nonCompletionCertificate, FormType.nonCompletionNotice, FormType.nonCompletionWithdrawal, FormType.nonCompletionDamages, FormType.nonCompletionDamagesRepayment, FormType.nonCompletionSectionCertificate, FormType.nonCompletionSectionNotice,
                     FormType.nonCompletionSectionWithdrawal, FormType.nonCompletionSectionDamages, FormType.nonCompletionFurtherCertificate, FormType.nonCompletionExtension, FormType.nonCompletionReview, FormType.nonCompletionWarning, FormType.nonCompletionRecovery
                    strNoSC = STR_SHORT_NON_COMPLETION
                Case FormType.ourRepOnPracComplet, FormType.warningLetterAdjustCont, FormType.PracticalCompletion, FormType.CompletionCertificate, FormType.pracCompNotificationCompletionNotice, FormType.pracCompOfOutstandWork, FormType.pracCompOutstandWorkEmployArchitect,
                     FormType.pracCompOfDefects, FormType.pracCompDefectsEmployArchitect, FormType.pracCompRectDefectsLossOrDamage, FormType.pracCompActPracticalComplete, FormType.archNotifyContractorPracticalComplete, FormType.statusReportDefectsFound, FormType.defectsListNotifyCostBelow,
                     FormType.defectsListAdjustPrimeCostLumpSum, FormType.defectsListNotifyVariationCost, FormType.AppCompletionContract, FormType.applicationForCompletion, FormType.certifyGoodOrderCompletionNonComplete, FormType.pracCompCertificateIssue,
                     FormType.pracCompNoticeToContractor, FormType.pracCompStatementOfCompletion
                    strNoSC = STR_SHORT_PRACTICAL_COMPLETION
                Case FormType.certiticateOfCompletion
                    strNoSC = STR_SHORT_COMPLETION
                Case FormType.architectSectionCompleNotiEmployer, FormType.architectSectionCompletionNotiContractor, FormType.architectSectionCompletionEmpSec, FormType.architectEmpSecCompUnilEarlyOrUsing, FormType.PeriodOfOccupationNotice, FormType.PeriodOfOccupContractorNotice, FormType.SectionCertificateOfCompletion, FormType.SectionCompletion, FormType.certifyOutstanOrNonCompl
                    strNoSC = STR_SHORT_SECTION_COMPLETION
                Case FormType.pracCompNoticeNonConfirmiOfNSC, FormType.notificationOfNonConformites
                    strNoSC = STR_SHORT_PRACTICAL_COMPLETION_NSC
                Case FormType.makeGoodDefectsAppData, FormType.contractorNoticeMakingGoodDefects, FormType.Agreement, FormType.NoticeMakeGoodDefects, FormType.contrNoticeRectDefectsStipWarrant, FormType.certificateMakeGoodDefects, FormType.contrNoticeCorrectNonCompliance, FormType.afcNoticeMakeGoodDefects, FormType.makeGoodDefectsDefectsList, FormType.makeGoodDefectsStatOfCompl, FormType.makeGoodDefectsAchieveCompl, FormType.makeGoodDefectsFormOfAgreem, FormType.makeGoodDefectsFormOfAgreemSubCont,
                     FormType.makeGoodDefectsNotice, FormType.makeGoodDefectsSchedule, FormType.makeGoodDefectsInstruction, FormType.makeGoodDefectsCertificate, FormType.makeGoodDefectsSection, FormType.makeGoodDefectsSectionCertificate, FormType.makeGoodDefectsOmission, FormType.makeGoodDefectsValuation, FormType.makeGoodDefectsRectified
                    strNoSC = STR_SHORT_MAKE_GOOD_DEFECTS
                Case FormType.ExtensionOfTimeWarning, FormType.ExtensionOfTimeClaim, FormType.RevisedProgramme, FormType.ExtensionOfTimeGrant, FormType.ExtensionOfTimeRefusal, FormType.eOTClaimForLoss, FormType.noticeEoT, FormType.noticeToRectifyDefectPhase, FormType.formOfOffer
                    strNoSC = STR_SHORT_EXTENSION_OF_TIME
                Case FormType.notifyPracCompletion, FormType.instructAdjustedComplDateCausing, FormType.instructAdjustedComplDateNotCausing, FormType.certifyAdjustContCompletDate, FormType.archInstrAdjustDate, FormType.exAdjustedDueEarly, FormType.exAdjustedDueLate, FormType.instrOnAdjustingDate, FormType.certifyPracComplAddOmitRemain
                    strNoSC = STR_SHORT_ADJUSTED_DATE
                Case FormType.revisionToCompletionDate, FormType.fixNewCompletionDate, FormType.revisionToCompletionForDefects, FormType.fixNewCompletionForOutstanding, FormType.instructArchRevisionCompletionDate, FormType.instructArchOnRevisedCompleteDate
                    strNoSC = STR_SHORT_REVISION_TO_COMPLETION
                Case FormType.noticeCancContract, FormType.noticeOfCancellation
                    strNoSC = STR_SHORT_CANCELLATION
                Case FormType.architInstPossessPhase, FormType.certifyPhaseFive, FormType.noticePossessionPhasedContract, FormType.noticePossessionWithholdConsent, FormType.architectsNoticeRequiringCertifyingContractorToProceed, FormType.architectSchedulePossessionSection, FormType.certifyPossessSection, FormType.architectFixSectionalCompletionDate,
                     FormType.partialPossessionNotice, FormType.partialPossessionCertificate, FormType.partialPossessionConsent
                    strNoSC = STR_SHORT_PARTIAL_POSSESSION
                Case FormType.finalAccountJobInstruction
                    strNoSC = STR_SHORT_JOB_INSTRUCTION
                Case FormType.finalAccountJobActivity
                    strNoSC = STR_SHORT_JOB_ACTIVITY
                Case FormType.finalAccountJobValuation
                    strNoSC = STR_SHORT_JOB_VALUATION
                Case FormType.finalAccountJobFinancial
                    strNoSC = STR_SHORT_JOB_FINANCIAL
                Case FormType.finalAccountJobCostTracking
                    strNoSC = STR_SHORT_JOB_COST_TRACKING
            End Select

            If blnIsDistribution Then
                ' For example, reference "ABC" and sequence "12_D" give "ABC" & strNoSC &
                ' "12_D_T". The "_T" always comes after any "_D".
                strReturnValue = strAbbrev & strNoSC & strSeq & "_T"
            Else
                strReturnValue = strAbbrev & strNoSC & strSeq
            End If

            Return strReturnValue

        Catch ex As Exception
            ' Every failure, whether a late-bound call, a missing contract or a null reference,
            ' collapses to Nothing with no message.
            Return Nothing
        End Try

    End Function

#End Region

#End Region

#Region "                      Properties                        "
    ''' <summary>
    ''' Returns the contract's revision value, or String.Empty when there is no active project, no
    ''' contract, or no revision set. It never returns Nothing.
    ''' </summary>
    Friend ReadOnly Property ContractRevision() As String
        Get
            'Code added here for the Multi-rev
            Dim s As String = String.Empty
            Dim objContract As CaltaDor.ContractType = Nothing

            If m_objActiveProject IsNot Nothing Then
                objContract = m_objActiveProject.GetContract
            End If

            If objContract IsNot Nothing Then
                If objContract.HasContractRevision Then
                    ' Only read when HasContractRevision is true, so an unset revision stays as
                    ' the empty default.
                    s = objContract.GetContractRevision.Value
                End If
            End If

            Return s
        End Get
    End Property
#End Region

End Class
