Option Compare Text

Imports Microsoft.VisualBasic.Logging



Imports Microsoft.Win32

Imports DataDynamics.ActiveReports

Imports CAFProjectStore

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFgenNavigator

Imports CAFgenEditor

Partial Public Class frmMain
    Inherits Form

    ' Project Data variables

#Region "Functions & Subs called from somewhere else"

    ''' <summary>
    ''' Builds the report layout for formType and then exports it to PDF, prints it, or previews it.
    ''' Export wins over print, and the preview is shown only when neither flag is set. With a form
    ''' and blnIsDistribution set, the transmittal layout is used whatever the form type is. The
    ''' retention-only and reimburse-only flags reach only that transmittal layout.
    ''' </summary>
    Private Sub RunReport(ByVal formType As CAFgenConsts.modPublicValues.FormType, Optional ByVal objForm As Object = Nothing, Optional ByVal blnIsDistribution As Boolean = False, Optional ByVal exportReport As Boolean = False, Optional ByVal blnHasRetentionOnlyForDistribution As Boolean = False, Optional ByVal blnHasReimburseOnlyForDistribution As Boolean = False, Optional ByVal blnDoPrint As Boolean = False, Optional ByVal blnIsShowContractSumOnly As Boolean = False)
        ' Building a layout and running it can take a while, so the wait cursor covers both steps.
        Me.Cursor = Cursors.WaitCursor
        ' rep is declared before the Try so the cleanup at the end can clear it. Every output path
        ' below (export, print and preview) uses rep, so the branch selection must leave a layout
        ' in it. Any formType that no Case lists leaves it as Nothing, and so does a call with
        ' neither a form nor a contract.
        Dim rep As ActiveReport = Nothing

        ' The Try is here so that Finally can restore the cursor. The Catch only rethrows, so
        ' errors from a layout constructor, from the export, from printing or from the preview
        ' still reach the caller.
        Try

            ' objPreview is assigned only on the preview path. After an export or a print it is
            ' still Nothing, and the disposal block near the end skips it.
            Dim objPreview As frmPreview = Nothing

            ' strTitle starts empty. The job reports set it below, and a form replaces it. The
            ' instruction layout built without a form sets no title, so that preview receives an
            ' empty title.
            Dim strTitle As String = ""

            ' objContract goes to every form layout and is the only input to four of the five job
            ' reports. It stays Nothing when no project is active, and in that case the job-report
            ' branch is never entered.
            Dim objContract As ContractType = Nothing
            ' The contract revision is read once and drives every version split below. Only the
            ' exact value "2011" selects the 2011 layouts; any other value falls back to the older
            ' layout.
            Dim strContractVersionNumber As String = ContractRevision

            ' Without an active project, objContract stays Nothing. The form layouts still receive
            ' it as Nothing.
            If (m_objActiveProject Is Nothing = False) Then
                ' If GetContract returns Nothing, only form-based layouts can be built. With no
                ' form as well, rep stays Nothing.
                objContract = m_objActiveProject.GetContract
            End If
            ' A form selects the certificate or instruction layouts. With no form, the job reports
            ' below are built, and only when the active project has a contract.
            If (objForm IsNot Nothing) Then
                ' The distribution test comes before the form-type Select. A distribution request
                ' therefore never reaches the per-type layouts below, whatever formType holds.
                If (blnIsDistribution = True) Then
                    ' formType is still passed, so the transmittal layout knows which form it
                    ' covers even though formType did not choose the layout.
                    rep = New ActiveReportTransmittal(formType, objForm, objContract, ProjectStore, blnHasRetentionOnlyForDistribution, blnHasReimburseOnlyForDistribution)
                Else
                    ' 18080 Upgrade to support 2016 form
                    Select Case formType
                        ' A form type listed in no Case leaves rep as Nothing, so every new form
                        ' type needs an entry in this Select.
                        Case FormType.ArchitectsInstructionJCT, FormType.ArchitectsInstructionSBC05, FormType.ArchitectsInstructionSBCSCOT05, FormType.ArchitectsInstructionIFC, FormType.ArchitectsInstructionIC05, FormType.ArchitectsInstructionICD05, FormType.ArchitectsInstructionMW, FormType.ArchitectsInstructionMW05, FormType.ArchitectsInstructionMWSCOT05, FormType.ArchitectsInstructionMWD05, FormType.ArchitectsInstructionMWDSCOT05, FormType.ArchitectsInstructionOther, FormType.ArchitectsInstructionSBC11, FormType.ArchitectsInstructionSBCSCOT11, FormType.ArchitectsInstructionIC11, FormType.ArchitectsInstructionICD11, FormType.ArchitectsInstructionMW11, FormType.ArchitectsInstructionMWSCOT11, FormType.ArchitectsInstructionMWD11, FormType.ArchitectsInstructionMWDSCOT11, FormType.CAInstructionJCT, FormType.CAInstructionSBC05, FormType.CAInstructionSBCSCOT05, FormType.CAInstructionIFC, FormType.CAInstructionIC05, FormType.CAInstructionICD05, FormType.CAInstructionMW, FormType.CAInstructionMW05, FormType.CAInstructionMWSCOT05, FormType.CAInstructionMWD05, FormType.CAInstructionMWDSCOT05, FormType.CAInstructionSBC11, FormType.CAInstructionSBCSCOT11, FormType.CAInstructionIC11, FormType.CAInstructionICD11, FormType.CAInstructionMW11, FormType.CAInstructionMWSCOT11, FormType.CAInstructionMWD11, FormType.CAInstructionMWDSCOT11, FormType.InstructionDB05, FormType.InstructionDB11
                            ' ActiveReportInstruction is built in two places: here for the
                            ' pre-2016 instruction types with a form, and in the job-report branch
                            ' with no form. A change to its constructor must suit both calls.
                            rep = New ActiveReportInstruction(formType, objForm, objContract, ProjectStore, blnIsShowContractSumOnly)

                            '18080-Support 2016 form
                        Case FormType.ACAInstructionSBC16, FormType.ACAInstructionSBCSCOT16, FormType.ACAInstructionIC16, FormType.ACAInstructionICD16, FormType.ACAInstructionMW16, FormType.ACAInstructionMWSCOT16, FormType.ACAInstructionMWD16, FormType.ACAInstructionMWDSCOT16, FormType.InstructionDB16
                            ' The contract-sum-only flag is passed only to the two instruction
                            ' layouts; every other layout ignores it.
                            rep = New ActiveReportInstruction16(formType, objForm, objContract, ProjectStore, blnIsShowContractSumOnly)

                        ' The 80 instruction types have a separate layout. Unlike the other two
                        ' instruction layouts, it takes no contract-sum flag, so that option has
                        ' no effect on these types.
                        Case FormType.ArchitectsInstruction80, FormType.CAInstruction80
                            rep = New ActiveReportInstruction80(formType, objForm, objContract, ProjectStore)

                        ' ActiveReportInterim is shared by InterimJCT, InterimJCT80 and the
                        ' non-2011 branch of the SBC interims in the next Case.
                        Case FormType.InterimJCT, FormType.InterimJCT80
                            rep = New ActiveReportInterim(formType, objForm, objContract, ProjectStore)

                        ' Within this Case the revision picks the layout, not the suffix in the
                        ' form type name. InterimSBC05 under revision "2011" gets
                        ' ActiveReportInterim11, and InterimSBC11 under any other revision gets
                        ' ActiveReportInterim. StagePaymentCertificateOther follows the same
                        ' split.
                        Case FormType.InterimSBC05, FormType.InterimSBCSCOT05, FormType.InterimSBC11, FormType.InterimSBCSCOT11, FormType.StagePaymentCertificateOther
                            ' The same split appears for the other paired layouts: "2011" gives
                            ' the *11 layout and every other revision gives the older one. Keep
                            ' these branches consistent when a new revision is added.
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportInterim(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportInterim11(formType, objForm, objContract, ProjectStore)
                            End If

                        ' The 2016 SBC interims skip the revision check. They get
                        ' ActiveReportInterimSBC16 whatever ContractRevision holds.
                        Case FormType.InterimSBC16, FormType.InterimSBCSCOT16
                            rep = New ActiveReportInterimSBC16(formType, objForm, objContract, ProjectStore)

                        ' The DB interims follow the same revision split. InterimDB05 and
                        ' InterimDB11 both go to ActiveReportInterimDB unless the revision is
                        ' exactly "2011".
                        Case FormType.InterimDB05, FormType.InterimDB11
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportInterimDB(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportInterimDB11(formType, objForm, objContract, ProjectStore)
                            End If

                        ' PaymentNoticeDB16 is the only type routed to ActiveReportInterimDB16.
                        Case FormType.PaymentNoticeDB16
                            rep = New ActiveReportInterimDB16(formType, objForm, objContract, ProjectStore)

                        ' ActiveReportInterimIFC is the most widely shared interim layout. It
                        ' serves InterimIFC here, the non-2011 IC and ICD interims in the next
                        ' Case, and the IFC84 and MW80 interims further down.
                        Case FormType.InterimIFC
                            rep = New ActiveReportInterimIFC(formType, objForm, objContract, ProjectStore)

                        ' Under revision "2011" the IC and ICD interims of both 05 and 11 move to
                        ' ActiveReportInterimIFC11. Every other revision keeps them on
                        ' ActiveReportInterimIFC.
                        Case FormType.InterimIC05, FormType.InterimICD05, FormType.InterimIC11, FormType.InterimICD11
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportInterimIFC(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportInterimIFC11(formType, objForm, objContract, ProjectStore)
                            End If

                        ' The 2016 IC and ICD interims have their own layout and no revision
                        ' check.
                        Case FormType.InterimIC16, FormType.InterimICD16
                            rep = New ActiveReportInterimIC16(formType, objForm, objContract, ProjectStore)

                        ' InterimMW uses ActiveReportProgress, which is the same layout the
                        ' non-2011 MW interims get in the next Case.
                        Case FormType.InterimMW
                            rep = New ActiveReportProgress(formType, objForm, objContract, ProjectStore)

                        ' All eight MW interim types of 05 and 11, including the SCOT and D
                        ' variants, share one revision split: ActiveReportProgress11 under "2011",
                        ' otherwise ActiveReportProgress.
                        Case FormType.InterimMW05, FormType.InterimMWSCOT05, FormType.InterimMWD05, FormType.InterimMWDSCOT05, FormType.InterimMW11, FormType.InterimMWSCOT11, FormType.InterimMWD11, FormType.InterimMWDSCOT11
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportProgress(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportProgress11(formType, objForm, objContract, ProjectStore)
                            End If

                        ' The 2016 MW interims always get ActiveReportInterimMW16, with no
                        ' revision check.
                        Case FormType.InterimMW16, FormType.InterimMWSCOT16, FormType.InterimMWD16, FormType.InterimMWDSCOT16
                            rep = New ActiveReportInterimMW16(formType, objForm, objContract, ProjectStore)

                        ' The IFC84 and MW80 interims share the IFC interim layout with InterimIFC.
                        Case FormType.InterimIFC84, FormType.InterimMW80
                            rep = New ActiveReportInterimIFC(formType, objForm, objContract, ProjectStore)

                        ' Retention types from every revision, the 2016 ones and
                        ' StatementOfDeductionsOther included, share one layout with no revision
                        ' check. formType is passed along with them.
                        Case FormType.Retention, FormType.RetentionSBC05, FormType.RetentionSBCSCOT05, FormType.RetentionJCT80, FormType.RetentionDB05, FormType.RetentionSBC11, FormType.RetentionSBCSCOT11, FormType.RetentionDB11, FormType.RetentionSBC16, FormType.RetentionSBCSCOT16, FormType.RetentionDB16, FormType.StatementOfDeductionsOther
                            rep = New ActiveReportRetention(formType, objForm, objContract, ProjectStore)

                        ' ReimbursementJCT is the only type on ActiveReportReimburse. Every other
                        ' reimbursement type, the 2016 ones included, uses
                        ' ActiveReportReimburseIFC in the next Case.
                        Case FormType.ReimbursementJCT
                            rep = New ActiveReportReimburse(formType, objForm, objContract, ProjectStore)

                        Case FormType.ReimbursementSBC05, FormType.ReimbursementSBCSCOT05, FormType.ReimbursementIFC, FormType.ReimbursementIC05, FormType.ReimbursementICD05, FormType.ReimbursementDB05, FormType.ReimbursementSBC11, FormType.ReimbursementSBCSCOT11, FormType.ReimbursementIC11, FormType.ReimbursementICD11, FormType.ReimbursementDB11, FormType.ReimbursementSBC16, FormType.ReimbursementSBCSCOT16, FormType.ReimbursementIC16, FormType.ReimbursementICD16, FormType.ReimbursementDB16
                            rep = New ActiveReportReimburseIFC(formType, objForm, objContract, ProjectStore)

                        ' Notification and NotificationJCT80 share one layout.
                        Case FormType.Notification, FormType.NotificationJCT80
                            rep = New ActiveReportNotification(formType, objForm, objContract, ProjectStore)

                        ' The clerk direction types of every revision, the 2016 ones included,
                        ' share ActiveReportDirection with no revision check.
                        Case FormType.ClerkDirectionJCT, FormType.ClerkDirectionSBC05, FormType.ClerkDirectionSBCSCOT05, FormType.ClerkDirectionJCT80, FormType.ClerkDirectionSBC11, FormType.ClerkDirectionSBCSCOT11, FormType.ClerkDirectionSBC16, FormType.ClerkDirectionSBCSCOT16
                            rep = New ActiveReportDirection(formType, objForm, objContract, ProjectStore)

                        ' FailToProof and its JCT80 variant share ActiveReportProof.
                        Case FormType.FailToProof, FormType.FailToProofJCT80
                            rep = New ActiveReportProof(formType, objForm, objContract, ProjectStore)

                        ' ActiveReportFinal serves FinalCertJCT here, FinalCertJCT80 further down,
                        ' and the SBC final certificates when the revision is not "2011".
                        Case FormType.FinalCertJCT
                            rep = New ActiveReportFinal(formType, objForm, objContract, ProjectStore)

                        Case FormType.FinalCertSBC05, FormType.FinalCertSBCSCOT05, FormType.FinalCertSBC11, FormType.FinalCertSBCSCOT11
                            ' This tests the same rule as the "<> "2011"" checks, written the
                            ' other way round.
                            If Not (strContractVersionNumber = "2011") Then
                                ' ActiveReportFinal11 is reached from three Cases, each only under
                                ' revision "2011": the SBC final certificates here, the DB final
                                ' statements and the IC and ICD final certificates below.
                                rep = New ActiveReportFinal(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinal11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.FinalCertSBC16, FormType.FinalCertSBCSCOT16
                            ' ActiveReportFinal16 is shared with the JCT SD 2016 final
                            ' certificates below.
                            rep = New ActiveReportFinal16(formType, objForm, objContract, ProjectStore)

                        Case FormType.FinalCertJCT80
                            rep = New ActiveReportFinal(formType, objForm, objContract, ProjectStore)

                        ' Under "2011" the DB final statements, including the contractor ones, go
                        ' to ActiveReportFinal11, the layout the 2011 SBC final certificates use.
                        ' Any other revision gives ActiveReportFinalDB.
                        Case FormType.FinalStatementDB05, FormType.FinalStatementContractorDB05, FormType.FinalStatementDB11, FormType.FinalStatementContractorDB11
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportFinalDB(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinal11(formType, objForm, objContract, ProjectStore)
                            End If

                        ' FinalStatementDB16 shares ActiveReportFinal16 with the 2016 IC and ICD
                        ' final certificates.
                        Case FormType.FinalCertIC16, FormType.FinalCertICD16, FormType.FinalStatementDB16
                            rep = New ActiveReportFinal16(formType, objForm, objContract, ProjectStore)

                        ' ActiveReportFinalIFC also serves the IC and ICD final certificates of 05
                        ' and 11 when the revision is not "2011".
                        Case FormType.FinalCertIFC
                            rep = New ActiveReportFinalIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.FinalCertIC05, FormType.FinalCertICD05, FormType.FinalCertIC11, FormType.FinalCertICD11
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportFinalIFC(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinal11(formType, objForm, objContract, ProjectStore)
                            End If

                        ' FinalCertMW has no revision check, while the later MW final certificates
                        ' in the next Case do.
                        Case FormType.FinalCertMW
                            rep = New ActiveReportFinalMW(formType, objForm, objContract, ProjectStore)

                        ' For the MW final certificates of 05 and 11, the revision decides between
                        ' ActiveReportFinalMW and ActiveReportFinalMW11.
                        Case FormType.FinalCertMW05, FormType.FinalCertMWSCOT05, FormType.FinalCertMWD05, FormType.FinalCertMWDSCOT05, FormType.FinalCertMW11, FormType.FinalCertMWSCOT11, FormType.FinalCertMWD11, FormType.FinalCertMWDSCOT11
                            rep = New ActiveReportFinalMW(formType, objForm, objContract, ProjectStore)
                            If Not (strContractVersionNumber = "2011") Then
                                rep = New ActiveReportFinalMW(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinalMW11(formType, objForm, objContract, ProjectStore)
                            End If

                        ' The 2016 MW final certificates always get ActiveReportFinalMW16.
                        Case FormType.FinalCertMW16, FormType.FinalCertMWSCOT16, FormType.FinalCertMWD16, FormType.FinalCertMWDSCOT16
                            rep = New ActiveReportFinalMW16(formType, objForm, objContract, ProjectStore)

                        ' FailToComplete and its JCT80 variant share ActiveReportFailComplete.
                        Case FormType.FailToComplete, FormType.FailToCompleteJCT80
                            rep = New ActiveReportFailComplete(formType, objForm, objContract, ProjectStore)

                        ' Non-completion types from 05 and 11 across several families,
                        ' NonCompletionIFCMW80 included, share ActiveReportNonCompletion with no
                        ' revision check. The MW ones are the exception and go to their own layout
                        ' below.
                        Case FormType.NonCompletionJCT, FormType.NonCompletionJCT80, FormType.NonCompletionSBC05, FormType.NonCompletionSBCSCOT05, FormType.NonCompletionIFC, FormType.NonCompletionIC05, FormType.NonCompletionICD05, FormType.NonCompletionIFCMW80, FormType.NonCompletionDB05, FormType.NonCompletionSBC11, FormType.NonCompletionSBCSCOT11, FormType.NonCompletionIC11, FormType.NonCompletionICD11, FormType.NonCompletionDB11
                            rep = New ActiveReportNonCompletion(formType, objForm, objContract, ProjectStore)

                        ' ActiveReportCompletion16 also serves the overall and SD 2016
                        ' non-completion types further down. A change to that layout affects all
                        ' of them.
                        Case FormType.NonCompletionSBC16, FormType.NonCompletionSBCSCOT16
                            rep = New ActiveReportCompletion16(formType, objForm, objContract, ProjectStore)

                        ' The MW non-completion types of every revision before 2016 go to
                        ' ActiveReportNonCompletionMW.
                        Case FormType.NonCompletionMW, FormType.NonCompletionMW05, FormType.NonCompletionMWSCOT05, FormType.NonCompletionMWD05, FormType.NonCompletionMWDSCOT05, FormType.NonCompletionMW11, FormType.NonCompletionMWSCOT11, FormType.NonCompletionMWD11, FormType.NonCompletionMWDSCOT11
                            rep = New ActiveReportNonCompletionMW(formType, objForm, objContract, ProjectStore)

                        ' The 2016 MW non-completion types have a separate layout from the other
                        ' 2016 non-completion types.
                        Case FormType.NonCompletionMW16, FormType.NonCompletionMWSCOT16, FormType.NonCompletionMWD16, FormType.NonCompletionMWDSCOT16
                            rep = New ActiveReportNonCompletionMW16(formType, objForm, objContract, ProjectStore)

                        ' This Case holds only some completion types. PracticalCompletionSBC05,
                        ' PracticalCompletionIC05 and their 11 versions are routed to
                        ' ActiveReportPracticalMW further down, so a type's position in these
                        ' Cases decides its layout, not its family name.
                        Case FormType.PracticalCompletionJCT, FormType.PracticalCompletionJCT80, FormType.PracticalCompletionIFC, FormType.PracticalCompletionDB05, FormType.PracticalCompletionDB11, FormType.SectionCompletionSBC05, FormType.SectionCompletionSBCSCOT05, FormType.SectionCompletionIC05, FormType.SectionCompletionICD05, FormType.SectionCompletionDB05, FormType.SectionCompletionSBC11, FormType.SectionCompletionSBCSCOT11, FormType.SectionCompletionIC11, FormType.SectionCompletionICD11, FormType.SectionCompletionDB11
                            rep = New ActiveReportPractical(formType, objForm, objContract, ProjectStore)

                        ' All 2016 practical completion types, the MW ones included, share
                        ' ActiveReportPractical16.
                        Case FormType.PracticalCompletionSBC16, FormType.PracticalCompletionSBCSCOT16, FormType.PracticalCompletionIC16, FormType.PracticalCompletionICD16, FormType.PracticalCompletionMW16, FormType.PracticalCompletionMWSCOT16, FormType.PracticalCompletionMWD16, FormType.PracticalCompletionMWDSCOT16, FormType.PracticalCompletionDB16
                            rep = New ActiveReportPractical16(formType, objForm, objContract, ProjectStore)

                        ' The 2016 section completion types get a separate layout from the 2016
                        ' practical completion types.
                        Case FormType.SectionCompletionSBC16, FormType.SectionCompletionSBCSCOT16, FormType.SectionCompletionIC16, FormType.SectionCompletionICD16, FormType.SectionCompletionDB16
                            rep = New ActiveReportSection16(formType, objForm, objContract, ProjectStore)

                        ' CompletionCertificateOther shares this layout with the MW, SBC, IC and
                        ' ICD practical completions of 05 and 11.
                        Case FormType.PracticalCompletionMW, FormType.PracticalCompletionMW05, FormType.PracticalCompletionMWSCOT05, FormType.PracticalCompletionMWD05, FormType.PracticalCompletionMWDSCOT05, FormType.PracticalCompletionSBC05, FormType.PracticalCompletionSBCSCOT05, FormType.PracticalCompletionIC05, FormType.PracticalCompletionICD05, FormType.PracticalCompletionSBC11, FormType.PracticalCompletionSBCSCOT11, FormType.PracticalCompletionIC11, FormType.PracticalCompletionICD11, FormType.PracticalCompletionMW11, FormType.PracticalCompletionMWSCOT11, FormType.PracticalCompletionMWD11, FormType.PracticalCompletionMWDSCOT11, FormType.CompletionCertificateOther
                            rep = New ActiveReportPracticalMW(formType, objForm, objContract, ProjectStore)

                        ' The contractor practical completion types have their own layout.
                        Case FormType.PracticalCompletionCon, FormType.PracticalCompletionConJCT80
                            rep = New ActiveReportPracticalContractor(formType, objForm, objContract, ProjectStore)

                        ' The JCT, SBC and DB defect types share ActiveReportDefect. IFC, IC and
                        ' ICD go to ActiveReportDefectIFC, and MW goes to ActiveReportDefectMW.
                        Case FormType.MakingGoodDefect, FormType.MakingGoodDefectJCT80, FormType.MakingGoodDefectSBC05, FormType.MakingGoodDefectSBCSCOT05, FormType.MakingGoodDefectDB05, FormType.MakingGoodDefectSBC11, FormType.MakingGoodDefectSBCSCOT11, FormType.MakingGoodDefectDB11
                            rep = New ActiveReportDefect(formType, objForm, objContract, ProjectStore)

                        Case FormType.MakingGoodDefectIFC, FormType.MakingGoodDefectIC05, FormType.MakingGoodDefectICD05, FormType.MakingGoodDefectIC11, FormType.MakingGoodDefectICD11
                            rep = New ActiveReportDefectIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.MakingGoodDefectMW, FormType.MakingGoodDefectMW05, FormType.MakingGoodDefectMWSCOT05, FormType.MakingGoodDefectMWD05, FormType.MakingGoodDefectMWDSCOT05, FormType.MakingGoodDefectMW11, FormType.MakingGoodDefectMWSCOT11, FormType.MakingGoodDefectMWD11, FormType.MakingGoodDefectMWDSCOT11
                            rep = New ActiveReportDefectMW(formType, objForm, objContract, ProjectStore)

                        ' The 2016 defect types split only between MW and everything else.
                        Case FormType.MakingGoodDefectSBC16, FormType.MakingGoodDefectSBCSCOT16, FormType.MakingGoodDefectIC16, FormType.MakingGoodDefectICD16, FormType.MakingGoodDefectDB16
                            rep = New ActiveReportDefect16(formType, objForm, objContract, ProjectStore)

                        Case FormType.MakingGoodDefectMW16, FormType.MakingGoodDefectMWSCOT16, FormType.MakingGoodDefectMWD16, FormType.MakingGoodDefectMWDSCOT16
                            rep = New ActiveReportDefectMW16(formType, objForm, objContract, ProjectStore)

                        ' These 2016 completion-date and adjustment types share
                        ' ActiveReportCompletion16 with the 2016 SBC, IC, ICD and DB
                        ' non-completion types.
                        Case FormType.CompletionDateSBC16, FormType.CompletionDateSBCSCOT16, FormType.AdjustmentToCompletionDateIC16, FormType.AdjustmentToCompletionDateICD16, FormType.AdjustmentToCompletionDateDB16
                            rep = New ActiveReportCompletion16(formType, objForm, objContract, ProjectStore)

                        ' ActiveReportExtensionIFC is also built in a later Case for the IC and
                        ' ICD extension types, so both Cases share its constructor.
                        Case FormType.ExtensionOfTimeIFC, FormType.ExtensionOfTimeIFCMW80
                            rep = New ActiveReportExtensionIFC(formType, objForm, objContract, ProjectStore)

                        ' The MW extension types of every revision before 2016 share
                        ' ActiveReportExtensionMW, with no revision check.
                        Case FormType.ExtensionOfTimeMW, FormType.ExtensionOfTimeMW05, FormType.ExtensionOfTimeMWSCOT05, FormType.ExtensionOfTimeMWD05, FormType.ExtensionOfTimeMWDSCOT05, FormType.ExtensionOfTimeMW11, FormType.ExtensionOfTimeMWSCOT11, FormType.ExtensionOfTimeMWD11, FormType.ExtensionOfTimeMWDSCOT11
                            rep = New ActiveReportExtensionMW(formType, objForm, objContract, ProjectStore)

                        ' The 2016 MW adjustment types use ActiveReportExtensionMW16. They are not
                        ' routed to ActiveReportCompletion16 like the other 2016 adjustment types.
                        Case FormType.AdjustmentToCompletionDateMW16, FormType.AdjustmentToCompletionDateMWSCOT16, FormType.AdjustmentToCompletionDateMWD16, FormType.AdjustmentToCompletionDateMWDSCOT16
                            rep = New ActiveReportExtensionMW16(formType, objForm, objContract, ProjectStore)

                        ' The IC and ICD extension types of 05 and 11 reuse the IFC extension
                        ' layout regardless of the revision.
                        Case FormType.ExtensionOfTimeIC05, FormType.ExtensionOfTimeICD05, FormType.ExtensionOfTimeIC11, FormType.ExtensionOfTimeICD11
                            rep = New ActiveReportExtensionIFC(formType, objForm, objContract, ProjectStore)

                        ' The DB revision-to-completion-date types, the section ones included,
                        ' share ActiveReportCompletion with the completion-date types.
                        Case FormType.CompletionDate, FormType.CompletionDateJCT80, FormType.CompletionDateSBC05, FormType.CompletionDateSBCSCOT05, FormType.CompletionDateSBC11, FormType.CompletionDateSBCSCOT11, FormType.RevisionToCompletionDateDB05, FormType.RevisionToCompletionDateSectionDB05, FormType.RevisionToCompletionDateDB11, FormType.RevisionToCompletionDateSectionDB11
                            rep = New ActiveReportCompletion(formType, objForm, objContract, ProjectStore)

                        ' This is the third Case that builds ActiveReportCompletion16.
                        Case FormType.NonCompletionIC16, FormType.NonCompletionICD16, FormType.NonCompletionDB16
                            rep = New ActiveReportCompletion16(formType, objForm, objContract, ProjectStore)

                        ' CancellationJCT80 and CancellationIFC84 are the only cancellation types,
                        ' and they share one layout.
                        Case FormType.CancellationJCT80, FormType.CancellationIFC84
                            rep = New ActiveReportCancellation(formType, objForm, objContract, ProjectStore)

                        ' The partial possession types of 05 and 11 across all families share
                        ' ActiveReportPartial. The 2016 ones go to ActiveReportPartial16 in the
                        ' next Case.
                        Case FormType.PartialPossessionJCT, FormType.PartialPossessionJCT80, FormType.PartialPossessionSBC05, FormType.PartialPossessionSBCSCOT05, FormType.PartialPossessionIFC, FormType.PartialPossessionIC05, FormType.PartialPossessionICD05, FormType.PartialPossessionDB05, FormType.PartialPossessionSBC11, FormType.PartialPossessionSBCSCOT11, FormType.PartialPossessionIC11, FormType.PartialPossessionICD11, FormType.PartialPossessionDB11
                            rep = New ActiveReportPartial(formType, objForm, objContract, ProjectStore)

                        Case FormType.PartialPossessionSBC16, FormType.PartialPossessionSBCSCOT16, FormType.PartialPossessionIC16, FormType.PartialPossessionICD16, FormType.PartialPossessionDB16
                            rep = New ActiveReportPartial16(formType, objForm, objContract, ProjectStore)
                    End Select
                End If

            ElseIf (Not objContract Is Nothing) Then
                ' These job reports have no form, so the title set here is the only title they
                ' get.
                Select Case formType
                    ' The job-report constructors take only the contract. They receive neither
                    ' formType nor ProjectStore.
                    Case FormType.JobInstructionReport
                        rep = New ActiveReportJobInstructions(objContract)
                        strTitle = STR_JOB_INSTRUCTIONS_REPORT
                    Case FormType.JobActivityReport
                        rep = New ActiveReportJobActivity(objContract)
                        strTitle = STR_JOB_ACTIVITY_REPORT
                    Case FormType.JobValuationReport
                        rep = New ActiveReportJobValuation(objContract)
                        strTitle = STR_JOB_VALUATION_REPORT
                    Case FormType.JobFinancialStatement
                        rep = New ActiveReportJobFinancial(objContract)
                        strTitle = STR_JOB_FINANCIAL_REPORT
                    Case FormType.JobCostTrackingReport
                        ' This is the only layout built from the whole project rather than the
                        ' contract. The project is known to exist here, because objContract can
                        ' only come from it.
                        rep = New ActiveReportJobAICostTracking(m_objActiveProject)
                        ' These titles reach the export or preview unchanged, because objForm is
                        ' Nothing on this branch.
                        strTitle = STR_JOB_COST_TRACKING_REPORT
                    ' This case is reached only when objForm is Nothing, so the instruction layout
                    ' receives Nothing for its form.
                    Case FormType.ArchitectsInstructionJCT, FormType.ArchitectsInstructionSBC05, FormType.ArchitectsInstructionSBCSCOT05, FormType.ArchitectsInstructionIFC, FormType.ArchitectsInstructionIC05, FormType.ArchitectsInstructionICD05, FormType.ArchitectsInstructionMW, FormType.ArchitectsInstructionMW05, FormType.ArchitectsInstructionMWSCOT05, FormType.ArchitectsInstructionMWD05, FormType.ArchitectsInstructionMWDSCOT05, FormType.ArchitectsInstructionOther, FormType.ArchitectsInstructionSBC11, FormType.ArchitectsInstructionSBCSCOT11, FormType.ArchitectsInstructionIC11, FormType.ArchitectsInstructionICD11, FormType.ArchitectsInstructionMW11, FormType.ArchitectsInstructionMWSCOT11, FormType.ArchitectsInstructionMWD11, FormType.ArchitectsInstructionMWDSCOT11, FormType.CAInstructionJCT, FormType.CAInstructionSBC05, FormType.CAInstructionSBCSCOT05, FormType.CAInstructionIFC, FormType.CAInstructionIC05, FormType.CAInstructionICD05, FormType.CAInstructionMW, FormType.CAInstructionMW05, FormType.CAInstructionMWSCOT05, FormType.CAInstructionMWD05, FormType.CAInstructionMWDSCOT05, FormType.CAInstructionSBC11, FormType.CAInstructionSBCSCOT11, FormType.CAInstructionIC11, FormType.CAInstructionICD11, FormType.CAInstructionMW11, FormType.CAInstructionMWSCOT11, FormType.CAInstructionMWD11, FormType.CAInstructionMWDSCOT11, FormType.InstructionDB05, FormType.InstructionDB11
                        rep = New ActiveReportInstruction(formType, objForm, objContract, ProjectStore, blnIsShowContractSumOnly)
                End Select
            End If

            ' The name comes from the form type, the form and the distribution flag. Illegal
            ' characters are replaced because the name becomes a file in the project's output
            ' folder. The ".pdf" extension is added only on export.
            Dim filename As String                  'Required for CR12384 auto naming of reports
            ' strOutputDir goes to both the export and the preview.
            Dim strOutputDir As String              'Required for CR12384 outputdir

            'Generate the filename
            filename = ReplaceIllegalFileName(GetFileName(formType, objForm, blnIsDistribution))

            'Get the title of the retained series
            If (objForm Is Nothing = False) Then
                ' When a form is given, its title replaces any title chosen above, so the job
                ' report titles only survive when there is no form.
                strTitle = objForm.GetForm.GetFormTitle.ToString
            Else
                strTitle = strTitle
            End If

            'Get the ouputdir
            If (m_objActiveProject Is Nothing = False) Then
                ' The folder is read from the project, not the contract. An open project with no
                ' contract still supplies it.
                strOutputDir = m_objActiveProject.GetOutputDirectory.ToString
            Else
                ' With no active project, the export and the preview receive an empty folder
                ' string.
                strOutputDir = ""
            End If

            ' The export path reads the form reference from objForm, so exporting needs a
            ' form-based report.
            If (exportReport = True) Then
                ' A new clsExport is created on each export call, and only on this path.
                Dim objclsExport As New clsExport

                ' rep is handed over without the Run call that the print path makes first. A
                ' filename of "X" is passed as "X.pdf", while the preview below gets "X".
                objclsExport.Export(clsExport.ExportType.PDF, strOutputDir, filename & ".pdf", strTitle, blnIsDistribution, False, objForm.GetForm.GetFormRef.ToString, rep)

            ElseIf (blnDoPrint = True) Then
                ' Running the report produces the document pages that Print sends to the printer.
                rep.Run()
                ' Printing happens straight after Run, with no preview shown, so the user sees no
                ' rendered pages before output.
                rep.Document.Print(True, False, False)
            Else
                ' Job reports have no form reference, so an empty one is passed to the preview.
                If (objForm Is Nothing = True) Then
                    ' The preview gets the filename without the ".pdf" extension that the export
                    ' path adds.
                    objPreview = New frmPreview(rep, strOutputDir, filename, strTitle, blnIsDistribution, "")
                Else
                    ' This form reference is the same value the export path passes.
                    objPreview = New frmPreview(rep, strOutputDir, filename, strTitle, blnIsDistribution, objForm.GetForm.GetFormRef.ToString)
                End If
                ' The viewer is bound to the report's document before the dialog opens.
                objPreview.Viewer1.Document = rep.Document
                ' Windows Forms uses Location only when StartPosition is Manual. With any other
                ' setting, the 40,40 offset would be ignored.
                objPreview.StartPosition = FormStartPosition.Manual
                ' With StartPosition set to Manual, a top-level dialog's Location is measured from
                ' the screen's top-left corner, not from this main form.
                objPreview.Location = New Point(40, 40)
                ' The dialog is modal, so the cleanup below runs only after the user closes the
                ' preview.
                objPreview.ShowDialog()
            End If

            ' This clears only this method's reference. The preview's viewer still holds
            ' rep.Document until the preview is disposed below.
            rep = Nothing
            ' A form shown with ShowDialog is hidden, not disposed, when the user closes it, so
            ' Close and Dispose release it here. This block is skipped when an exception escapes
            ' earlier.
            If Not objPreview Is Nothing Then
                objPreview.Close()
                objPreview.Dispose()
                objPreview = Nothing
            End If
        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its original stack trace, so
            ' callers see where it first failed.
            Throw
        Finally
            ' Finally runs whether the Try completes or the exception is rethrown, so the wait
            ' cursor set at the start is reset in both cases.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
