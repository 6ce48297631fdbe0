Option Compare Text

Imports Microsoft.VisualBasic.Logging



Imports Microsoft.Win32

Imports DataDynamics.ActiveReports

Imports CAFProjectStore

Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts.modSystem
Imports CaltaDor
Imports CAFgenNavigator

Imports CAFgenEditor
Imports CAFgenEditor.modEditor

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
    Private Sub RunReport(ByVal formType As FormType, Optional ByVal objForm As Object = Nothing, Optional ByVal blnIsDistribution As Boolean = False, Optional ByVal exportReport As Boolean = False, Optional ByVal blnHasRetentionOnlyForDistribution As Boolean = False, Optional ByVal blnHasReimburseOnlyForDistribution As Boolean = False, Optional ByVal blnDoPrint As Boolean = False, Optional ByVal blnIsShowContractSumOnly As Boolean = False)
        ' Building a layout and running it can take a while, so the wait cursor covers both steps.
        Me.Cursor = Cursors.WaitCursor
        Dim rep As ActiveReport = Nothing

        Try

            Dim objPreview As frmPreview = Nothing

            Dim strTitle As String = ""

            Dim objContract As ContractType = Nothing
            ' The contract revision is read once and drives every version split below. Only the
            ' exact value "2011" selects the 2011 layouts; any other value falls back to the older
            ' layout.
            Dim strContractVersionNumber As String = ContractRevision

            ' Without an active project, objContract stays Nothing. The form layouts still receive
            ' it as Nothing.
            If (m_objActiveProject Is Nothing = False) Then
                objContract = m_objActiveProject.GetContract
            End If
            ' A form selects the certificate or instruction layouts. With no form, the job reports
            ' below are built, and only when the active project has a contract.
            If (objForm IsNot Nothing) Then
                If (blnIsDistribution = True) Then
                    rep = New ActiveReportTransmittal(formType, objForm, objContract, ProjectStore, blnHasRetentionOnlyForDistribution, blnHasReimburseOnlyForDistribution)
                Else
                    ' 18080 Upgrade to support 2016 form
                    Select Case formType
                        ' A form type listed in no Case leaves rep as Nothing, so every new form
                        ' type needs an entry in this Select.
                        Case FormType.frmArchitectsInstruction, FormType.frmNewAIFinal2011, FormType.frmNewAIPractical2011, FormType.frmTakeOverSC2011, FormType.frmNewAIFinalMW2011, FormType.frmNewAIPractical2011MW18, FormType.frmVoidRevision9C, FormType.frmNewAIFinalMW2011MW19, FormType.frmVoidRevision9D2, FormType.frmVoidRevision9D3, FormType.frmVoidRevision9D4, FormType.frmNewAIPracticalMW2011MW19, FormType.frmNewAIFinalMW2016, FormType.frmNewAIPracticalMW2016, FormType.frmNewAIFinal2019, FormType.frmNewAIFinal2019MW, FormType.frmNewAIFinal2019MWContractor, FormType.frmVoidRevision9D1
                            rep = New ActiveReportInstruction(formType, objForm, objContract, ProjectStore, blnIsShowContractSumOnly)

                            '18080-Support 2016 form
                        Case FormType.frmNewAIFinal2016, FormType.frmNewAIPractical2016, FormType.frmNewAIPractical2016MW, FormType.frmNewAIFinalMW2016MW, FormType.frmNewAIPracticalMW2016MW, FormType.frmNewAIPractical2016TakeOverSC, FormType.frmNewAIPracticalMW2016MWTakeOverSub, FormType.frmNewAIPractical2019MW, FormType.frmNewAIPractical2019MWContractor, FormType.frmNewAIPractical2019
                            ' The contract-sum-only flag is passed only to the two instruction
                            ' layouts; every other layout ignores it.
                            rep = New ActiveReportInstruction16(formType, objForm, objContract, ProjectStore, blnIsShowContractSumOnly)

                        Case FormType.frmArchitectsOverallInstruction, FormType.frmInsertSectionalCompletionDate
                            rep = New ActiveReportInstruction80(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewInterim, FormType.frmNewInterimMW, FormType.frmNewInterimMW2011
                            rep = New ActiveReportInterim(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewIPC, FormType.frmNewIPCMWVersion
                            ' The same split appears for the other paired layouts: "2011" gives
                            ' the *11 layout and every other revision gives the older one. Keep
                            ' these branches consistent when a new revision is added.
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportInterim(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportInterim11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmNewInterimSBC2016, FormType.frmNewIPCSBC2016
                            rep = New ActiveReportInterimSBC16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewInterimDB
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportInterimDB(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportInterimDB11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmNewInterimDB2016
                            rep = New ActiveReportInterimDB16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewInterimIFC
                            rep = New ActiveReportInterimIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewIntIFCVersion, FormType.frmNewIPCIFCVersion
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportInterimIFC(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportInterimIFC11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmNewIntIFCVersion2016, FormType.frmNewIPCIFCVersion2016
                            rep = New ActiveReportInterimIC16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewInterimJCT80
                            rep = New ActiveReportProgress(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewIPCJCT16Version, FormType.frmNewInterimJCTVersion, FormType.frmNewInterimJCTVersionMW
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportProgress(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportProgress11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmNewInterimJCT862016MW, FormType.frmNewInterimJCT862016MWTakeOverSC, FormType.frmNewIPC862016MWContractor, FormType.frmNewIPC862016MWTakeOverSC
                            rep = New ActiveReportInterimMW16(formType, objForm, objContract, ProjectStore)

                        ' These two form types share the IFC interim layout with frmNewInterimIFC.
                        Case FormType.frmNewInterimFPC, FormType.frmNewProgressCertificate
                            rep = New ActiveReportInterimIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmRetention, FormType.frmRetentionReleasePayment, FormType.frmRetentionHistory, FormType.frmNewRetention2011
                            rep = New ActiveReportRetention(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmReimburse
                            rep = New ActiveReportReimburse(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmReimburseYesReimbursementIFC, FormType.frmReimburseNoReimbursementIFC, FormType.frmNewAIReimburse2011IFC, FormType.frmReimburseYesReimbursementDB, FormType.frmReimburseNoReimbursementDB, FormType.frmNewNoReimbursementIFCMW, FormType.frmReimbursePayableGasDirect2011, FormType.frmReimburseNoReimbursementGasDirect2011, FormType.frmReimburseYesReimbursementSBC
                            rep = New ActiveReportReimburseIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNotificationWithAIAndEMP99, FormType.frmNotificationWithAIAndEMP02
                            rep = New ActiveReportNotification(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmArchitectsInstructionWithNSCDirectionToCoWIFC, FormType.frmArchitectsInstructionWithNSCDirectionToCoWMW, FormType.frmArchitectsInstructionWithNSCDirectionToCoWDB, FormType.frmArchitectsInstructionWithNSCDirectionToCoWSBC
                            rep = New ActiveReportDirection(formType, objForm, objContract, ProjectStore)

                        Case FormType.FrmFailureToProvideProofOfPayment87, FormType.FrmFailureToProvideProofOfPayment05
                            rep = New ActiveReportProof(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewFinalCertificate
                            rep = New ActiveReportFinal(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewFinalCertificate2011, FormType.frmFinalCertificateSBC
                            ' This tests the same rule as the "<> "2011"" checks, written the
                            ' other way round.
                            If Not (strContractVersionNumber = "2011") Then
                                rep = New ActiveReportFinal(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinalSBC11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmFinalSBC2016, FormType.frmFinalSBC2016MW, FormType.frmNewFinalSBC2016TakeOverSC, FormType.frmNewFinalSBC2016MWTakeOverSC
                            ' ActiveReportFinal16 is shared with the JCT SD 2016 final
                            ' certificates below.
                            rep = New ActiveReportFinal16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewFinalCertificateJCT80
                            rep = New ActiveReportFinalJCT80(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewJCT81FinalCertificate, FormType.frmNewJCT98FinalCertificate
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportFinalDB(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinalDB11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmFinalJCTSD2016, FormType.frmFinalJCTSD2016MW
                            rep = New ActiveReportFinal16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewIFCWithNoTransactions
                            rep = New ActiveReportFinalIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewMWPaymentContractorWithRetention, FormType.frmNewMWPaymentContractorNoRetention
                            If (strContractVersionNumber <> "2011") Then
                                rep = New ActiveReportFinalIFC(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinalSBC11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmNewCertificateOfCompletion
                            rep = New ActiveReportFinalMW(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNewCertificateOfCompletionNoSummationSheetNoCwDoNotPay, FormType.frmNewCertificateOfCompletionNoSummationSheetCwPay, FormType.frmNewCertificateOfCompletionWithSummationSheetNoCwDoNotPay, FormType.frmNewCertificateOfCompletionWithSummationSheetCwPay
                            rep = New ActiveReportFinalMW(formType, objForm, objContract, ProjectStore)
                            If Not (strContractVersionNumber = "2011") Then
                                rep = New ActiveReportFinalMW(formType, objForm, objContract, ProjectStore)
                            Else
                                rep = New ActiveReportFinalMW11(formType, objForm, objContract, ProjectStore)
                            End If

                        Case FormType.frmNewMWCertificateOfCompletion2016, FormType.frmNewMWCertificateOfCompletion2016MW, FormType.frmNewMWCertificateOfCompletion2016MWCw, FormType.frmNewMWCertificateOfCompletion3012016MW
                            rep = New ActiveReportFinalMW16(formType, objForm, objContract, ProjectStore)

                        Case FormType.FrmFailureToCompleteNSCWorksBySpecifiedDate87, FormType.FrmFailureToCompleteNSCWorksBySpecifiedDate05
                            rep = New ActiveReportFailComplete(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNonCompletionJCT81, FormType.frmNonCompletionJCT98
                            rep = New ActiveReportNonCompletion(formType, objForm, objContract, ProjectStore)

                        ' ActiveReportCompletion16 also serves the overall and SD 2016
                        ' non-completion types further down. A change to that layout affects all
                        ' of them.
                        Case FormType.frmNonCompletionJCT2016
                            rep = New ActiveReportCompletion16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNonCompletionMW03, FormType.frmNewWithholdCertificate, FormType.frmNewWithholdCertificateWithCwEmployer, FormType.frmNewWithholdCertificateWithoutCwEmployer, FormType.frmNewWithholdCertificateWithCwContractorWithRetentionWithMoneyPending, FormType.frmNewWithholdCertificateWithCwContractorWithRetentionNoMoneyPending
                            rep = New ActiveReportNonCompletionMW(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNonCompletionMW2016, FormType.frmNonCompletionMW2016MW, FormType.frmNonCompletionMW2016MWTakeOverSub, FormType.frmNonCompletionMW2016MWTakeOverSC
                            rep = New ActiveReportNonCompletionMW16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmPracticalJCT98, FormType.frmPracticalMW03, FormType.frmPractical05, FormType.frmPractical05CAFMW, FormType.frmPractical16005mw9C, FormType.frmNewCWPracticalWithSectionalCompletion, FormType.frmNewCWPractical05WithSectionalCompletion, FormType.frmNewCWPracticalCAFMW05WithSectionalCompletion, FormType.frmNewCWPractical05CAFMW, FormType.frmNewCWPractical16005mw9C, FormType.frmNewCWPracticalJCT98, FormType.frmNewWorksContractor
                            rep = New ActiveReportPractical(formType, objForm, objContract, ProjectStore)

                        Case FormType.FrmNewWorksContractor2016, FormType.FrmNewWorksContractor2016MW, FormType.frmNewWorksContractorNSC2016MWTakeOverSub, FormType.frmNewWorksContractorNSC2016TakeOverSC, FormType.frmNewWorksContractorNSC2016MWTakeOverSC, FormType.frmNewWorksContractor2016MWCw, FormType.frmNewWorksContractor2016CAF, FormType.frmNewCWWorksContractor2016, FormType.frmNewCWWorksContractor2016MWCw, FormType.frmNewWorksContractorNsc2016GD
                            rep = New ActiveReportPractical16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmWorksComplete2016, FormType.frmWorksComplete2016MWOutdated, FormType.frmWorksComplete2016MW, FormType.frmNewCWPractical2016WithSectionalCompletion
                            rep = New ActiveReportSection16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmPracticalMW98, FormType.frmPracticalMW16Rev, FormType.frmPracticalMW16RevTakeOverSC, FormType.frmNewWorksContractorCAF16, FormType.frmNewWorksContractor98
                            rep = New ActiveReportPracticalMW(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmPractical87, FormType.frmNewWorksContractor05
                            rep = New ActiveReportPracticalContractor(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmCoMG05, FormType.frmCoMG02, FormType.frmCoMG99, FormType.frmCoMGJct98, FormType.frmInsertGoodDefectsCerts
                            rep = New ActiveReportDefect(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmCoMG02NSCIFC, FormType.frmCoMG99NSCIFC, FormType.frmCoMGJct98IFC
                            rep = New ActiveReportDefectIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmRevised05CAFMW, FormType.frmRevised05MW, FormType.frmRevised02MW, FormType.frmRevised99MW, FormType.frmCoMG98MW
                            rep = New ActiveReportDefectMW(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmCoMG16DT9C, FormType.frmCoMG16Jct9C, FormType.frmCoMG16JctPPP, FormType.frmCoMG16, FormType.frmCoMG16NSC9C
                            rep = New ActiveReportDefect16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmCoMG16003mw18, FormType.frmCoMG16003outdated, FormType.frmCoMG16005mw9C, FormType.frmCoMG16005mw18
                            rep = New ActiveReportDefectMW16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmOverallCoP, FormType.frmOverallCoPContractor, FormType.frmOverallCoPNSC
                            rep = New ActiveReportCompletion16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmExtToPracticalCAFIFC, FormType.frmExtToPracticalCompletionIFC
                            rep = New ActiveReportExtensionIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmExtToPracticalCAFMW, FormType.frmExtToPracticalCompletionMW98, FormType.frmExtToPracticalCompletionMW02, FormType.frmExtToPracticalCompletionNsc02MW, FormType.frmExtToPracticalCompletionMW05MW
                            rep = New ActiveReportExtensionMW(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmRevision2016CAFMW3, FormType.frmRevision2016CAFMW9NSC, FormType.frmRevision2016CAFMW9C, FormType.frmRevision2016CAFMWNSC
                            rep = New ActiveReportExtensionMW16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmExtensionToCompletionIFC
                            rep = New ActiveReportExtensionIFC(formType, objForm, objContract, ProjectStore)

                        Case FormType.FrmCoCRevision9C, FormType.FrmCoCRevision9Cligester, FormType.frmNewCertificateOfPracticalCompletionAfterPartialPossession, FormType.frmNewCertificateOfPracticalCompletionAfterPartialPossession80
                            rep = New ActiveReportCompletion(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmNonCompletionJCTSD2016, FormType.frmNonCompletionJCTSD2016MW
                            rep = New ActiveReportCompletion16(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmCertificateOfCancellation, FormType.frmCertificateOfCancellationMW
                            rep = New ActiveReportCancellation(formType, objForm, objContract, ProjectStore)

                        Case FormType.FrmCoPPossCoPpartial, FormType.FrmCoPPossPartialmw9C, FormType.FrmCoPPossPartial679, FormType.FrmCoPPossCoPpartial679, FormType.FrmCoPPossPartialmw9ANsc, FormType.FrmCoPPossPartial87, FormType.FrmCoPPossPartial98, FormType.FrmCoPPossPartial686
                            rep = New ActiveReportPartial(formType, objForm, objContract, ProjectStore)

                        Case FormType.frmCoPPosParBeneOccNsc16, FormType.frmCoPPosParBeneOcc16, FormType.FrmCoPPosParBeneOcc16MW, FormType.frmCoPPosParBeneOccMw16Nsc, FormType.frmCoPPosParBeneOccMw16
                            rep = New ActiveReportPartial16(formType, objForm, objContract, ProjectStore)
                    End Select
                End If

            ElseIf (Not objContract Is Nothing) Then
                ' These job reports have no form, so the title set here is the only title they
                ' get.
                Select Case formType
                    Case FormType.frmGenerateJobValuation
                        rep = New ActiveReportJobInstructions(objContract)
                        strTitle = STR_JOB_INSTRUCTIONS_REPORT
                    Case FormType.frmGenerateJobInstructionList
                        rep = New ActiveReportJobActivity(objContract)
                        strTitle = STR_JOB_ACTIVITY_REPORT
                    Case FormType.mnuJobValuation
                        rep = New ActiveReportJobValuation(objContract)
                        strTitle = STR_JOB_VALUATION_REPORT
                    Case FormType.frmJobProjectSummary
                        rep = New ActiveReportJobFinancial(objContract)
                        strTitle = STR_JOB_FINANCIAL_REPORT
                    Case FormType.frmJobCostTracking
                        ' This is the only layout built from the whole project rather than the
                        ' contract. The project is known to exist here, because objContract can
                        ' only come from it.
                        rep = New ActiveReportJobAICostTracking(m_objActiveProject)
                        strTitle = STR_JOB_COST_TRACKING_REPORT
                    ' This case is reached only when objForm is Nothing, so the instruction layout
                    ' receives Nothing for its form.
                    Case FormType.frmArchitectsInstruction, FormType.frmNewAIFinal2011
                        rep = New ActiveReportInstruction(formType, objForm, objContract, ProjectStore, blnIsShowContractSumOnly)
                End Select
            End If

            ' The name comes from the form type, the form and the distribution flag. Illegal
            ' characters are replaced because the name becomes a file in the project's output
            ' folder. The ".pdf" extension is added only on export.
            Dim filename As String                  'Required for CR12384 auto naming of reports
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
            strOutputDir = m_objActiveProject.GetOutputDirectory.ToString

            ' The export path reads the form reference from objForm, so exporting needs a
            ' form-based report.
            If (exportReport = True) Then
                Dim objclsExport As New clsExport

                objclsExport.Export(clsExport.ExportType.PDF, strOutputDir, filename & ".pdf", strTitle, blnIsDistribution, False, objForm.GetForm.GetFormRef.ToString, rep)

            ElseIf (blnDoPrint = True) Then
                ' Running the report produces the document pages that Print sends to the printer.
                rep.Run()
                rep.Document.Print(True, False, False)
            Else
                ' Job reports have no form reference, so an empty one is passed to the preview.
                If (objForm Is Nothing = True) Then
                    objPreview = New frmPreview(rep, strOutputDir, filename, strTitle, blnIsDistribution, "")
                Else
                    objPreview = New frmPreview(rep, strOutputDir, filename, strTitle, blnIsDistribution, objForm.GetForm.GetFormRef.ToString)
                End If
                ' The viewer is bound to the report's document before the dialog opens.
                objPreview.Viewer1.Document = rep.Document
                ' Windows Forms uses Location only when StartPosition is Manual. With any other
                ' setting, the 40,40 offset would be ignored.
                objPreview.StartPosition = FormStartPosition.Manual
                objPreview.Location = New Point(40, 40)
                ' The dialog is modal, so the cleanup below runs only after the user closes the
                ' preview.
                objPreview.ShowDialog()
            End If

            rep = Nothing
            If Not objPreview Is Nothing Then
                objPreview.Close()
                objPreview = Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

End Class
