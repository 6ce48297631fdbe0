Option Compare Text

Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFgenNavigator
Imports SynoNia
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Management
Imports System.Drawing.Printing
Imports CAFProjectStore

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Class Variables"

#End Region

#Region "General Functions"

	''' <summary>
	''' Maps a form type to the count of drafts in its family, so related variants share one count.
	''' Types not listed return 0. Any exception, such as a missing active project or contract, is
	''' swallowed and the function returns its default of 0.
	''' </summary>
	Private Function GetDraftsOfSameTypeExists(ByVal enuFormType As FormType) As Integer
		Try
			Dim intCount As Integer
			Dim objCollection As FormLibType = CType(m_objActiveProject.GetContract, ContractType).GetDraftForms
			Select Case enuFormType
				Case FormType.StagePaymentCertificateAA, FormType.StagePaymentCertificateProvisionalSum, FormType.StagePaymentCertificatePrimeCost, FormType.StagePaymentCertificateAC, FormType.StagePaymentCertificateProvisionalsClerkOfWorks, FormType.InterimCertificate, _
					FormType.StagePaymentCertificateNominatedSub, FormType.FinalInterimCertificate, FormType.StagePaymentCertificateNonPcSbc, FormType.StagePaymentCertificateNamedSub, FormType.FixFluctInterimPayCert, FormType.FixFluctInterimPayCertNamedSub, FormType.StagePaymentCertificateRevComp, _
					FormType.StagePaymentCertificateSSMUC12, FormType.StagePaymentCertificateSSMUC14, FormType.StagePaymentCertificateSSMUC32, FormType.FinalInterimFixFluctPayCert, FormType.StagePaymentCertificateGeneric, FormType.PartialPossessionPrimeCostPayCert, FormType.PartialPossessionInterimPayCert, FormType.PartialPossessionFixedFluctuationsInterimPayCert, _
					FormType.StagePaymentCertificateCCDC5A
					' All stage payment and interim certificate variants share the interim
					' certificate count.
					intCount = objCollection.GetInterimCertificateCount
				Case FormType.StatementOfRetention, FormType.StatementOfRetentionPP, FormType.StatementOfRetentionFF, FormType.StatementOfRetentionPrimeCost
					intCount = objCollection.GetStatementOfRetentionCount
				Case FormType.RecordOfReimbursement, FormType.StatementOfReimbursement, FormType.StatementOfReimbursementPartialSection, FormType.RecordOfReimbursementPc, FormType.StatementOfReimbursementPartialSectionPc, FormType.JudiciaryCommitteeCostReport
					intCount = objCollection.GetStatementOfReimbursementCount
				Case FormType.NotificationToNSC
					intCount = objCollection.GetNotificationToNSCCount
				Case FormType.ClerkOfWorksDirectionAC, FormType.ClerkOfWorksDirectionPrimeCost, FormType.ClerkOfWorksDirection
					intCount = objCollection.GetClerkOfWorksDirectionCount
				Case FormType.FailureProofOfPaymentToNSC
					intCount = objCollection.GetFailureToProvideProofOfPaymentToNSCCount
				Case FormType.CertificateOfSubstantialCompletionAA, FormType.CertificateSubstantialCompletion, FormType.CertificateOfSubstantialCompletionPP, FormType.CertificateSubstantialCompletionAC, FormType.CertificateSubstantialCompletionPrimeCost, FormType.CertificateOfSubstantialCompletionContractor, FormType.CertificateOfSubstantialCompletionClerkOfWorks, FormType.CertificateOfSubstantialCompletionContractorPartialSection, FormType.CertificateOfSubstantialCompletionClerkOfWorksDesigner, FormType.CertificateOfSubstantialCompletionNominatedSub, FormType.CertificateOfSubstantialCompletionNamedSub, _
					FormType.CertificateOfSubstantialCompletionRevComp, FormType.CertificateOfSubstantialCompletionFixFluct, _
					FormType.CertificateSubstantialCompletionGeneric, FormType.CertificateSubstantialCompletionPrimeCostGeneric, FormType.CertificateSubstantialCompletionSSMUC12, FormType.CertificateSubstantialCompletionSSMUC14, FormType.CertificateSubstantialCompletionSSMUC32, FormType.CertificateSubstantialCompletionPartialPossessionGeneric, FormType.CertificateSubstantialCompletionLienRep, FormType.CertificateSubstantialCompletionPartialPossessionLienRep, _
					FormType.CertificateSubstantialCompletionCCDC5A
					' Substantial completion variants are counted with GetFinalCertificateCount.
					intCount = objCollection.GetFinalCertificateCount
				Case FormType.FailureNSCperformOwnWork
					intCount = objCollection.GetFailureToCompleteNSCWorksCount
				Case FormType.CertificateOfNonSCAA, FormType.CertificateOfNonSC, FormType.CertificateOfNonSCPP, FormType.CertificateOfNonSCClerkOfWorks, FormType.CertificateOfNonSCClerkOfWorksPartialSection, FormType.CertificateOfNonSCAC, FormType.CertificateOfNonSCCC, FormType.OwnerContractorDesignerPartialPossessionNonSC, FormType.CertificateOfNonSCPrimeCost, FormType.CertificateOfNonSCNominatedSub, FormType.CertificateOfNonSCNamedSub, _
					FormType.CertificateOfNonSCRevComp, _
					FormType.CertificateOfNonSCGeneric, FormType.CertificateOfNonSCSSMUC12, FormType.CertificateOfNonSCSSMUC14, FormType.CertificateOfNonSCSSMUC32, FormType.CertificateOfNonSCLienRep, FormType.CertificateOfNonSCPartialPossessionGeneric, FormType.CertificateOfNonSCPartialPossessionLienRep, FormType.CertificateOfNonSCPrimeCostGeneric, _
					FormType.CertificateOfNonSCCCDC5A
					intCount = objCollection.GetCertificateOfNonCompletionCount
				Case FormType.SitePossessionCertificate, FormType.CertificateOfSubstantialPerformanceOfWork, FormType.CertificateOfSubstantialCompletionOfWork, FormType.CertificateOfSubstantialPerformanceOfWorkPartPossession, FormType.CertificateOfSubstantialCompletionOfWorkPartPossession, FormType.PartialPossessionSitePossessionCertificate, FormType.PartialPossessionSiteReleaseCertificate, FormType.CertificateOfPracticalCompletionAC, FormType.CertificateOfPracticalCompletionPrimeCost, FormType.CertificateOfPracticalCompletionClerkOfWorks, FormType.CertificateOfPracticalCompletionNominatedSub, FormType.CertificateOfPracticalCompletionNamedSub, _
					FormType.CertificateOfPracticalCompletionRevComp, _
					FormType.PartialPossessionCertGeneric, FormType.PartialPossessionCertSSMUC14, FormType.PartialPossessionCertSSMUC32, FormType.PartialPossessionCertSSMUC14LienRep, FormType.SitePossessionCertificateGeneric, FormType.SiteReleaseCertificateGeneric, FormType.CertificateOfSubstantialPerformanceGeneric, FormType.CertificateOfSubstantialPerformanceSSMUC32, _
					FormType.SitePossessionCertificateCCDC5A
					intCount = objCollection.GetCertificateOfPracticalCompletionCount
				Case FormType.CertificateOfPracticalCompletionAA, FormType.CertificateOfPracticalCompletionNSCWorksAA, FormType.ClerkOfWorksCertificateCompletionNSCWork, FormType.CertificateOfPracticalCompletion, FormType.OwnerContractorPartialPossessionPracticalCompletionNSCWork, FormType.CertificateOfPracticalCompletionNSCWorks, FormType.CertificateOfPracticalCompletionPP, FormType.CertificateOfPracticalCompletionNSCWorksPPartialSection, FormType.CertificateOfPracticalCompletionGeneric, FormType.CertificateOfPracticalCompletionCCDC5A
					intCount = objCollection.GetPracticalCompletionNSCWorksCount
				Case FormType.CertificateOfRectificationAA, FormType.CertificateOfRectificationCC, FormType.CertificateOfRectificationNonSC, FormType.CertificateOfRectificationNominatedSub, FormType.ClerkOfWorksCertRectificationNSCWorks, FormType.CertificateOfRectification, FormType.CertificateCompletionRCAC, FormType.CCOfWorksRectificationCertAC, FormType.CertificateCompletionRCPcbc, FormType.CCOfWorksRectificationCertPC, FormType.CertificateOfRectificationPP, _
					FormType.CertificateOfRectificationRevComp, _
					FormType.CertificateCompletionRectificationGeneric, FormType.CertificateCompletionDefectGeneric, FormType.CertificateOfRectificationSSMUC12, FormType.CertificateOfRectificationSSMUC14, FormType.CertificateOfRectificationSSMUC32, FormType.CertificateOfRectificationLienRep, FormType.CertificateOfRectificationPartialPossessionGeneric, FormType.CertificateOfRectificationPartialPossessionLienRep, _
					FormType.CertDefectsCC_DC5B
					intCount = objCollection.GetCertificateOfCompletionOfMakingGoodDefectsCount
				Case FormType.RevisionToCompletionDate, FormType.RevisionToCompletionDatePP, FormType.RevisionToCompletionDateAA, FormType.RevisionToCompletionDateAC, FormType.RevisionToCompletionDatePrimeCost, FormType.RevisionToCompletionDateClerkOfWorks, FormType.NotificationOfNonCompliance, FormType.AveragingNotice, FormType.ContractAmendment, FormType.RevisionToCompletionDateNominatedSub, FormType.RevisionToCompletionDateNamedSub, _
					FormType.RevisionToCompletionDateRevComp, _
					FormType.NotificationOfNonComplianceGeneric, FormType.AveragingNoticeGeneric, FormType.RevisionToCompletionDateCertSSMUC12, FormType.RevisionToCompletionDateGeneric, FormType.RevisionToCompletionDateSSMUC12FailureDefinePDD, FormType.ContractAmendmentGeneric, FormType.RevisionToCompletionDateSSMUC14, FormType.RevisionToCompletionDateSSMUC32, _
					FormType.ContractAmendmentCCDC5A
					intCount = objCollection.GetRevisionToCompletionDateCount
				Case FormType.PartialPossessionNotice, FormType.PartialPossessionNoticePP, FormType.PartialPossessionWorkStoppageNotice, FormType.ClerkOfWorksWorkStoppageDirection, FormType.PartialPossessionNoticeAC, FormType.PartialPossessionNoticePrimeCost, _
					FormType.PartialPOssessionNoticeGeneric, FormType.PartialPossessionWorkStoppageNoticeGeneric, FormType.ClerkOfWorksWorkStoppageDirectionGeneric, FormType.PartialPossessionWorkStoppageDirectionCCDC5A
					intCount = objCollection.GetPartialPossessionByEmployerCount
				Case FormType.RevisionToCompletionDateSchedule
					intCount = objCollection.GetRevisionToCompletionDateSectionCount
				Case FormType.JudiciaryCommitteeBulletin, FormType.JudiciaryCommitteeBulletin1 _
				  , FormType.JudiciaryCommitteeBulletin2 _
				  , FormType.JudiciaryCommitteeBulletin3 _
				  , FormType.JudiciaryCommitteeBulletin4 _
				  , FormType.JudiciaryCommitteeBulletin5 _
				  , FormType.JudiciaryCommitteeBulletin6 _
				  , FormType.JudiciaryCommitteeBulletin7 _
				  , FormType.JudiciaryCommitteeBulletin8 _
				  , FormType.JudiciaryCommitteeBulletin9 _
				  , FormType.JudiciaryCommitteeBulletin10 _
				  , FormType.JudiciaryCommitteeBulletin11 _
				  , FormType.JudiciaryCommitteeBulletin13 _
				  , FormType.JudiciaryCommitteeBulletin14 _
				  , FormType.JudiciaryCommitteeBulletin15 _
				  , FormType.JudiciaryCommitteeBulletin16 _
				  , FormType.JudiciaryCommitteeBulletin17 _
				  , FormType.JudiciaryCommitteeBulletin18 _
				  , FormType.JudiciaryCommitteeBulletin19 _
				  , FormType.JudiciaryCommitteeBulletin20 _
				  , FormType.JudiciaryCommitteeBulletin21 _
				  , FormType.JudiciaryCommitteeBulletin22 _
				  , FormType.JudiciaryCommitteeBulletin23 _
				  , FormType.JudiciaryCommitteeBulletin24 _
				  , FormType.JudiciaryCommitteeBulletin25 _
				  , FormType.JudiciaryCommitteeBulletin26 _
				  , FormType.JudiciaryCommitteeBulletin27 _
				  , FormType.JudiciaryCommitteeBulletin28 _
				  , FormType.JudiciaryCommitteeBulletin29 _
				  , FormType.JudiciaryCommitteeBulletin30 _
				  , FormType.JudiciaryCommitteeBulletin31 _
				  , FormType.JudiciaryCommitteeBulletin32 _
				  , FormType.JudiciaryCommitteeBulletin33
				Case Else
					intCount = 0
			End Select
			objCollection = Nothing
			Return intCount
		Catch ex As Exception

		End Try
	End Function

	''' <summary>
	''' Returns the most recently issued form, taken to be the last child of the issued-forms node,
	''' and fills both ByRef arguments from it. When Nothing is returned, the ByRef arguments are
	''' left as the caller passed them.
	''' </summary>
	Private Function GetLastIssuedForm(ByRef strFormCode As String, _
	  ByRef strSeqNumber As String) As XmlNode
		Try
			If CType(m_objActiveProject.GetContract, ContractType).HasIssuedForms Then
				Dim objIssued As XmlNode = CType(m_objActiveProject.GetContract, ContractType).GetIssuedForms.getDOMNode()
				Dim intCount As Integer = objIssued.ChildNodes.Count
				If intCount > 0 Then
					Dim objIssuedForm As XmlNode = objIssued.ChildNodes.Item(intCount - 1)
					Dim objForm As XmlNode = GetXMLChildNode(objIssuedForm, "Form")
					Dim strType As String = GetXMLAttributeValue(objForm, "FormTitle")
					' When the newest issued form is a statement of retention, reimbursement or
					' deductions, the walk below goes back to the most recent interim certificate.
					' If no interim certificate is found, the newest form is kept as it is.
					If strType = STR_FORMNAME_STATEMENT_OF_RETENTION Or _
						strType = STR_FORMNAME_RECORD_OF_REIMBURSEMENT Or _
						strType = STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT Or _
						strType = STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC Then
						'Loop thru and find the last interim pay certificate and make that the issued form. 
						Dim i As Integer
						' Walks from newest to oldest, so the first match is the latest interim
						' certificate.
						For i = intCount - 1 To 0 Step -1
							Dim objCurrentForm As XmlNode = objIssued.ChildNodes.Item(i)
							If IsInterim(objCurrentForm) Then
								objIssuedForm = objCurrentForm
								Exit For
							End If
						Next
					End If
					objForm = GetXMLChildNode(objIssuedForm, "Form")
					strFormCode = GetXMLAttributeValue(objForm, "FormCode")
					' A non-zero draft number takes priority. Otherwise the sequence number is
					' used, the same rule RefreshEditorAfterRecall applies when it builds the
					' title.
					If GetXMLChildNodeValue(objIssuedForm, "DraftNumber") <> 0 Then
						strSeqNumber = CType(GetXMLChildNodeValue(objIssuedForm, "DraftNumber"), String)
					Else
						strSeqNumber = CType(GetXMLChildNodeValue(objIssuedForm, "SeqNumber"), String)
					End If
					Return objIssuedForm
				Else
					Return Nothing
				End If
			Else
				Return Nothing
			End If
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' True when the form title contains "Interim" in any letter case, or is the generic stage
	''' payment certificate. In every other case the function reaches its end and returns the
	''' default False.
	''' </summary>
	Private Function IsInterim(ByVal xmlFormNode As XmlNode) As Boolean
		Dim objForm As XmlNode = GetXMLChildNode(xmlFormNode, "Form")
		Dim strType As String = GetXMLAttributeValue(objForm, "FormTitle")
		' InStr returns a position and the equality gives a Boolean. Or combines them as integers,
		' where True is -1, so any non-zero result counts as True.
		If (InStr(strType, "Interim", CompareMethod.Text) Or _
		  (strType = STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC)) Then
			Return True
		End If
	End Function

	''' <summary>
	''' Any exception while reading the installed printers is treated as having no printer, so this
	''' returns False instead of throwing.
	''' </summary>
	Private Function HasPrinter() As Boolean
		Dim intCount As Integer = 0
		Try
			' The collection is enumerated before its Count is read. Any failure in either step is
			' caught below.
			For Each sPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
			Next
			intCount = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count
		Catch ex As Exception

		End Try
		Return intCount > 0
	End Function

	Private Sub ShowNoPrinterMessage()
		MsgBox("You do not appear to have a printer configured." & _
		  "  A printer is required to complete the operation.")
	End Sub

	''' <summary>
	''' objFormToSelect is late bound, so it must expose HasDraftNumber, GetDraftNumber,
	''' GetSeqNumber and GetForm. A missing member only fails at run time.
	''' </summary>
	Private Sub RefreshEditorAfterRecall(ByVal objFormToSelect As Object, _
	  ByVal blnOpenFormAfterRecall As Boolean)
		' DropShield is called here before any UI work, and again below once the editor tab has
		' been reopened.
		DropShield()
		Try
			Cursor = Cursors.WaitCursor
			SelectFormInActiveJob(objFormToSelect)
			DoGreyOuts()
			If blnOpenFormAfterRecall Then
				' The current editor is closed before the recalled form is opened, so only one
				' form is in the editor at a time.
				CloseEditor(True, False, False)
				OpenFormEditorTab(objFormToSelect)
				DropShield()
				Dim intDraft As Integer
				' AndAlso keeps GetDraftNumber from being read when the form has no draft number.
				If objFormToSelect.HasDraftNumber() = True AndAlso _
					objFormToSelect.GetDraftNumber.Value <> 0 Then
					intDraft = objFormToSelect.GetDraftNumber.Value
				Else
					intDraft = objFormToSelect.GetSeqNumber.Value
				End If
				' The title is the number, a full stop and the form title. For example, draft 3 of
				' a form titled "Interim Certificate" gives "3. Interim Certificate".
				m_ActiveFormTitle = CType(intDraft, String) & ". " & _
				  objFormToSelect.GetForm.GetFormTitle.ToString
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' The cursor is restored whether the refresh succeeds or throws.
			Cursor = Cursors.Default
		End Try
	End Sub

	''' <summary>
	''' Selects the issued form in the job tree, reloads its images and grey-outs, then reopens it
	''' in the editor. The cursor is reset on both the success path and the exception path before
	''' the exception is rethrown.
	''' </summary>
	Private Sub RefreshEditorAfterIssue(ByVal objFormToSelect As Object)
		Try
			Cursor = Cursors.WaitCursor
			UcActiveJob1.SelectForm(objFormToSelect.GetForm.GetFormRef.ToString)
			UcActiveJob1.LoadImages()
			DoGreyOuts()
			CloseEditor(True, False, False)
			OpenFormEditorTab(objFormToSelect)
			Cursor = Cursors.Default
		Catch ex As Exception
			Cursor = Cursors.Default
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Only the listed certificate and payment types can carry a serial number. Every other type
	''' reaches the end and returns False.
	''' </summary>
	Private Function HasSerialNumber(ByVal objForm As Object, ByVal enuFormType As FormType) As Boolean
		Select Case enuFormType
			Case FormType.CertificateOfSubstantialCompletionAA, FormType.CertificateSubstantialCompletion, FormType.CertificateOfSubstantialCompletionPP, FormType.CertificateSubstantialCompletionAC, FormType.CertificateSubstantialCompletionPrimeCost, FormType.CertificateOfSubstantialCompletionContractor, _
				FormType.CertificateOfSubstantialCompletionClerkOfWorks, FormType.CertificateOfSubstantialCompletionContractorPartialSection, FormType.CertificateOfSubstantialCompletionClerkOfWorksDesigner, FormType.CertificateOfSubstantialCompletionNominatedSub, FormType.CertificateOfSubstantialCompletionNamedSub, _
				FormType.StagePaymentCertificateAA, FormType.StagePaymentCertificateProvisionalSum, FormType.StagePaymentCertificatePrimeCost, _
				FormType.StagePaymentCertificateAC, FormType.StagePaymentCertificateProvisionalsClerkOfWorks, FormType.InterimCertificate, FormType.StagePaymentCertificateNominatedSub, FormType.FinalInterimCertificate, FormType.StagePaymentCertificateNonPcSbc, _
				FormType.StagePaymentCertificateNamedSub, FormType.FixFluctInterimPayCert, FormType.FixFluctInterimPayCertNamedSub, FormType.FinalAccountCertificate, _
				FormType.CertificateOfSubstantialCompletionRevComp, FormType.CertificateOfSubstantialCompletionFixFluct, FormType.StagePaymentCertificateRevComp, _
				FormType.CertificateSubstantialCompletionGeneric, FormType.CertificateSubstantialCompletionSSMUC12, FormType.CertificateSubstantialCompletionSSMUC14, FormType.CertificateSubstantialCompletionSSMUC32, FormType.CertificateSubstantialCompletionLienRep, _
				FormType.StagePaymentCertificateGeneric, FormType.PartialPossessionInterimPayCert, FormType.PartialPossessionFixedFluctuationsInterimPayCert, _
				FormType.FormOfTender, FormType.CertificateSubstantialCompletionCCDC5A, FormType.StagePaymentCertificateCCDC5A
				' AndAlso means GetPayment is only called when the form has a payment. The calls
				' are late bound on objForm.
				If objForm.HasPayment = True AndAlso _
					objForm.GetPayment.HasSerialNumber = True Then
					Return True
				End If
		End Select
	End Function

	''' <summary>
	''' Collects one entry per draft notification whose interim certificate number matches
	''' strIssueNumber. The text comparison follows Option Compare Text. Returns Nothing, not an
	''' empty array, when there is no match or when an exception occurs, so callers must check for
	''' Nothing.
	''' </summary>
	Private Function HasSharedData(ByVal objForm As Object, ByVal enuFormType As FormType, _
	  ByVal strIssueNumber As String) As String()
		Try
			Dim objDrafts As FormLibType = CType(m_objActiveProject.GetContract, ContractType).GetDraftForms
			Dim arrStrs As String() = Nothing
			Dim I As Integer
			Dim intCount As Integer
			For I = 0 To objDrafts.GetNotificationToNSCCount - 1
				If objDrafts.GetNotificationToNSCAt(I).GetNSCPayment.GetInterimCertNo.ToString = strIssueNumber Then
					' The array grows by one slot per match and keeps earlier entries, so they
					' stay in draft order.
					ReDim Preserve arrStrs(intCount)
					' For example, draft 4 gives "4. Notification to Sub-Contractor of amount
					' included".
					arrStrs(intCount) = objDrafts.GetNotificationToNSCAt(I).GetDraftNumber.ToString & _
					  ". Notification to Sub-Contractor of amount included"
					intCount += 1
				End If
			Next
			objDrafts = Nothing
			Return arrStrs
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

#End Region

End Class
