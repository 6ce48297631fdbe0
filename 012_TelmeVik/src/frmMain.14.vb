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
				Case FormType.InterimJCT, FormType.InterimSBC05, FormType.InterimSBCSCOT05, FormType.InterimJCT80, FormType.InterimIFC, FormType.InterimIC05, FormType.InterimICD05, FormType.InterimIFC84, _
					FormType.InterimMW, FormType.InterimMW80, FormType.InterimMW05, FormType.InterimMWSCOT05, FormType.InterimMWD05, FormType.InterimMWDSCOT05, FormType.InterimDB05, FormType.InterimSBC11, FormType.InterimSBCSCOT11, _
					FormType.InterimIC11, FormType.InterimICD11, FormType.InterimMW11, FormType.InterimMWSCOT11, FormType.InterimMWD11, FormType.InterimMWDSCOT11, FormType.InterimDB11, FormType.InterimSBC16, _
					FormType.InterimSBCSCOT16, FormType.InterimIC16, FormType.InterimICD16, FormType.InterimMW16, FormType.InterimMWSCOT16, FormType.InterimMWD16, FormType.InterimMWDSCOT16, FormType.PaymentNoticeDB16, FormType.StagePaymentCertificateOther
					' All stage payment and interim certificate variants share the interim
					' certificate count.
					intCount = objCollection.GetInterimCertificateCount
				Case FormType.Retention, FormType.RetentionSBC05, FormType.RetentionSBCSCOT05, FormType.RetentionJCT80, FormType.RetentionDB05, FormType.RetentionSBC11, FormType.RetentionSBCSCOT11, FormType.RetentionDB11, FormType.RetentionSBC16, FormType.RetentionSBCSCOT16, FormType.RetentionDB16, FormType.StatementOfDeductionsOther
					intCount = objCollection.GetStatementOfRetentionCount
				Case FormType.ReimbursementJCT, FormType.ReimbursementSBC05, FormType.ReimbursementSBCSCOT05, FormType.ReimbursementIFC, FormType.ReimbursementIC05, FormType.ReimbursementICD05, FormType.ReimbursementDB05, FormType.ReimbursementSBC11, FormType.ReimbursementSBCSCOT11, FormType.ReimbursementIC11, FormType.ReimbursementICD11, FormType.ReimbursementDB11, FormType.ReimbursementSBC16, FormType.ReimbursementSBCSCOT16, FormType.ReimbursementIC16, FormType.ReimbursementICD16, FormType.ReimbursementDB16
					intCount = objCollection.GetStatementOfReimbursementCount
				Case FormType.Notification, FormType.NotificationJCT80
					intCount = objCollection.GetNotificationToNSCCount
				Case FormType.ClerkDirectionJCT, FormType.ClerkDirectionSBC05, FormType.ClerkDirectionSBCSCOT05, FormType.ClerkDirectionJCT80, FormType.ClerkDirectionSBC11, FormType.ClerkDirectionSBCSCOT11, FormType.ClerkDirectionSBC16, FormType.ClerkDirectionSBCSCOT16
					intCount = objCollection.GetClerkOfWorksDirectionCount
				Case FormType.FailToProof, FormType.FailToProofJCT80
					intCount = objCollection.GetFailureToProvideProofOfPaymentToNSCCount
				Case FormType.FinalCertJCT, FormType.FinalCertJCT80, FormType.FinalCertSBC05, FormType.FinalCertSBCSCOT05, FormType.FinalCertIFC, FormType.FinalCertIC05, FormType.FinalCertICD05, FormType.FinalCertMW, _
					FormType.FinalCertMW05, FormType.FinalCertMWSCOT05, FormType.FinalCertMWD05, FormType.FinalCertMWDSCOT05, FormType.FinalCertSBC11, FormType.FinalCertSBCSCOT11, FormType.FinalCertIC11, FormType.FinalCertICD11, _
					FormType.FinalCertMW11, FormType.FinalCertMWSCOT11, FormType.FinalCertMWD11, FormType.FinalCertMWDSCOT11, FormType.FinalCertSBC16, FormType.FinalCertSBCSCOT16, FormType.FinalCertIC16, FormType.FinalCertICD16, _
					FormType.FinalCertMW16, FormType.FinalCertMWSCOT16, FormType.FinalCertMWD16, FormType.FinalCertMWDSCOT16, FormType.FinalStatementDB05, FormType.FinalStatementContractorDB05, FormType.FinalStatementDB11, FormType.FinalStatementContractorDB11, FormType.FinalStatementDB16
					' Substantial completion variants are counted with GetFinalCertificateCount.
					intCount = objCollection.GetFinalCertificateCount
				Case FormType.FailToComplete, FormType.FailToCompleteJCT80
					intCount = objCollection.GetFailureToCompleteNSCWorksCount
				Case FormType.NonCompletionJCT, FormType.NonCompletionSBC05, FormType.NonCompletionSBCSCOT05, FormType.NonCompletionIFC, FormType.NonCompletionIC05, FormType.NonCompletionICD05, FormType.NonCompletionMW, FormType.NonCompletionMW05, _
					FormType.NonCompletionMWSCOT05, FormType.NonCompletionMWD05, FormType.NonCompletionMWDSCOT05, FormType.NonCompletionJCT80, FormType.NonCompletionIFCMW80, FormType.NonCompletionDB05, FormType.NonCompletionSBC11, FormType.NonCompletionSBCSCOT11, _
					FormType.NonCompletionIC11, FormType.NonCompletionICD11, FormType.NonCompletionMW11, FormType.NonCompletionMWSCOT11, FormType.NonCompletionMWD11, FormType.NonCompletionMWDSCOT11, FormType.NonCompletionDB11, FormType.NonCompletionSBC16, _
					FormType.NonCompletionSBCSCOT16, FormType.NonCompletionIC16, FormType.NonCompletionICD16, FormType.NonCompletionMW16, FormType.NonCompletionMWSCOT16, FormType.NonCompletionMWD16, FormType.NonCompletionMWDSCOT16, FormType.NonCompletionDB16
					intCount = objCollection.GetCertificateOfNonCompletionCount
				Case FormType.PracticalCompletionJCT, FormType.PracticalCompletionSBC05, FormType.PracticalCompletionSBCSCOT05, FormType.PracticalCompletionIFC, FormType.PracticalCompletionIC05, FormType.PracticalCompletionICD05, FormType.PracticalCompletionMW, FormType.PracticalCompletionMW05, FormType.PracticalCompletionMWSCOT05, FormType.PracticalCompletionMWD05, FormType.PracticalCompletionMWDSCOT05, _
					FormType.PracticalCompletionJCT80, FormType.PracticalCompletionDB05, FormType.PracticalCompletionSBC11, FormType.PracticalCompletionSBCSCOT11, FormType.PracticalCompletionIC11, FormType.PracticalCompletionICD11, FormType.PracticalCompletionMW11, FormType.PracticalCompletionMWSCOT11, FormType.PracticalCompletionMWD11, FormType.PracticalCompletionMWDSCOT11, FormType.PracticalCompletionDB11, FormType.PracticalCompletionSBC16, _
					FormType.PracticalCompletionSBCSCOT16, FormType.PracticalCompletionIC16, FormType.PracticalCompletionICD16, FormType.PracticalCompletionMW16, FormType.PracticalCompletionMWSCOT16, FormType.PracticalCompletionMWD16, FormType.PracticalCompletionMWDSCOT16, FormType.PracticalCompletionDB16, FormType.SectionCompletionSBC05, FormType.SectionCompletionSBCSCOT05, FormType.SectionCompletionIC05, FormType.SectionCompletionICD05, _
					FormType.SectionCompletionDB05, FormType.SectionCompletionSBC11, FormType.SectionCompletionSBCSCOT11, FormType.SectionCompletionIC11, FormType.SectionCompletionICD11, FormType.SectionCompletionDB11, FormType.SectionCompletionSBC16, FormType.SectionCompletionSBCSCOT16, FormType.SectionCompletionIC16, FormType.SectionCompletionICD16, FormType.SectionCompletionDB16, FormType.CompletionCertificateOther
					intCount = objCollection.GetCertificateOfPracticalCompletionCount
				Case FormType.PracticalCompletionCon, FormType.PracticalCompletionConJCT80
					intCount = objCollection.GetPracticalCompletionNSCWorksCount
				Case FormType.MakingGoodDefect, FormType.MakingGoodDefectJCT80, FormType.MakingGoodDefectSBC05, FormType.MakingGoodDefectSBCSCOT05, FormType.MakingGoodDefectIFC, FormType.MakingGoodDefectIC05, FormType.MakingGoodDefectICD05, _
					FormType.MakingGoodDefectMW, FormType.MakingGoodDefectMW05, FormType.MakingGoodDefectMWSCOT05, FormType.MakingGoodDefectMWD05, FormType.MakingGoodDefectMWDSCOT05, FormType.MakingGoodDefectDB05, FormType.MakingGoodDefectSBC11, FormType.MakingGoodDefectSBCSCOT11, _
					FormType.MakingGoodDefectIC11, FormType.MakingGoodDefectICD11, FormType.MakingGoodDefectMW11, FormType.MakingGoodDefectMWSCOT11, FormType.MakingGoodDefectMWD11, FormType.MakingGoodDefectMWDSCOT11, FormType.MakingGoodDefectDB11, FormType.MakingGoodDefectSBC16, _
					FormType.MakingGoodDefectSBCSCOT16, FormType.MakingGoodDefectIC16, FormType.MakingGoodDefectICD16, FormType.MakingGoodDefectMW16, FormType.MakingGoodDefectMWSCOT16, FormType.MakingGoodDefectMWD16, FormType.MakingGoodDefectMWDSCOT16, FormType.MakingGoodDefectDB16
					intCount = objCollection.GetCertificateOfCompletionOfMakingGoodDefectsCount
				Case FormType.CompletionDate, FormType.CompletionDateSBC05, FormType.CompletionDateSBCSCOT05, FormType.CompletionDateJCT80, FormType.CompletionDateSBC11, FormType.CompletionDateSBCSCOT11, FormType.CompletionDateSBC16, FormType.CompletionDateSBCSCOT16, _
					FormType.RevisionToCompletionDateDB05, FormType.RevisionToCompletionDateDB11, FormType.ExtensionOfTimeIFC, FormType.ExtensionOfTimeIC05, FormType.ExtensionOfTimeICD05, FormType.ExtensionOfTimeIFCMW80, FormType.ExtensionOfTimeMW, FormType.ExtensionOfTimeMW05, _
					FormType.ExtensionOfTimeMWSCOT05, FormType.ExtensionOfTimeMWD05, FormType.ExtensionOfTimeMWDSCOT05, FormType.ExtensionOfTimeIC11, FormType.ExtensionOfTimeICD11, FormType.ExtensionOfTimeMW11, FormType.ExtensionOfTimeMWSCOT11, FormType.ExtensionOfTimeMWD11, _
					FormType.ExtensionOfTimeMWDSCOT11, FormType.AdjustmentToCompletionDateIC16, FormType.AdjustmentToCompletionDateICD16, FormType.AdjustmentToCompletionDateMW16, FormType.AdjustmentToCompletionDateMWSCOT16, FormType.AdjustmentToCompletionDateMWD16, FormType.AdjustmentToCompletionDateMWDSCOT16, FormType.AdjustmentToCompletionDateDB16
					intCount = objCollection.GetRevisionToCompletionDateCount
				Case FormType.PartialPossessionJCT, FormType.PartialPossessionSBC05, FormType.PartialPossessionSBCSCOT05, FormType.PartialPossessionIFC, FormType.PartialPossessionIC05, FormType.PartialPossessionICD05, FormType.PartialPossessionJCT80, FormType.PartialPossessionDB05, FormType.PartialPossessionSBC11, _
					FormType.PartialPossessionSBCSCOT11, FormType.PartialPossessionIC11, FormType.PartialPossessionICD11, FormType.PartialPossessionDB11, FormType.PartialPossessionSBC16, FormType.PartialPossessionSBCSCOT16, FormType.PartialPossessionIC16, FormType.PartialPossessionICD16, FormType.PartialPossessionDB16
					intCount = objCollection.GetPartialPossessionByEmployerCount
				Case FormType.RevisionToCompletionDateSectionDB05, FormType.RevisionToCompletionDateSectionDB11
					intCount = objCollection.GetRevisionToCompletionDateSectionCount
				Case FormType.ArchitectsInstructionJCT, _
				  FormType.ArchitectsInstructionSBC05, FormType.ArchitectsInstructionSBCSCOT05, _
				  FormType.ArchitectsInstructionIFC, FormType.ArchitectsInstructionIC05, _
				  FormType.ArchitectsInstructionICD05, _
				  FormType.ArchitectsInstructionMW, FormType.ArchitectsInstructionMW05, _
				  FormType.ArchitectsInstructionMWSCOT05, FormType.ArchitectsInstructionMWD05, _
				  FormType.ArchitectsInstructionMWDSCOT05, _
				  FormType.ArchitectsInstruction80, FormType.ArchitectsInstructionOther, _
				  FormType.ArchitectsInstructionSBC11, FormType.ArchitectsInstructionSBCSCOT11, _
				  FormType.ArchitectsInstructionIC11, _
				  FormType.ArchitectsInstructionICD11, FormType.ArchitectsInstructionMW11, _
				  FormType.ArchitectsInstructionMWSCOT11, FormType.ArchitectsInstructionMWD11, _
				  FormType.ArchitectsInstructionMWDSCOT11, _
				  FormType.CAInstructionJCT, FormType.CAInstructionSBC05, _
				  FormType.CAInstructionSBCSCOT05, FormType.CAInstructionIFC, _
				  FormType.CAInstructionIC05, FormType.CAInstructionICD05, _
				  FormType.CAInstructionMW, _
				  FormType.CAInstructionMW05, FormType.CAInstructionMWSCOT05, _
				  FormType.CAInstructionMWD05, FormType.CAInstructionMWDSCOT05, _
				  FormType.CAInstruction80, _
				  FormType.CAInstructionSBC11, FormType.CAInstructionSBCSCOT11, _
				  FormType.CAInstructionIC11, FormType.CAInstructionICD11, _
				  FormType.CAInstructionMW11, _
				  FormType.CAInstructionMWSCOT11, FormType.CAInstructionMWD11, _
				  FormType.CAInstructionMWDSCOT11, FormType.ACAInstructionSBC16, _
				  FormType.ACAInstructionSBCSCOT16, _
				  FormType.ACAInstructionIC16, FormType.ACAInstructionICD16, _
				  FormType.ACAInstructionMW16, FormType.ACAInstructionMWSCOT16, _
				  FormType.ACAInstructionMWD16, _
				  FormType.ACAInstructionMWDSCOT16, FormType.InstructionDB05, _
				  FormType.InstructionDB11, FormType.InstructionDB16, _
				  FormType.CancellationJCT80, FormType.CancellationIFC84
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
			Case FormType.InterimJCT, FormType.InterimSBC05, FormType.InterimSBCSCOT05, FormType.InterimJCT80, FormType.InterimIFC, FormType.InterimIC05, FormType.InterimICD05, _
				FormType.InterimIFC84, FormType.InterimMW, FormType.InterimMW80, FormType.InterimMW05, FormType.InterimMWSCOT05, FormType.InterimMWD05, FormType.InterimMWDSCOT05, _
				FormType.InterimDB05, FormType.InterimSBC11, FormType.InterimSBCSCOT11, FormType.InterimIC11, FormType.InterimICD11, FormType.InterimMW11, FormType.InterimMWSCOT11, FormType.InterimMWD11, _
				FormType.InterimMWDSCOT11, FormType.InterimDB11, FormType.InterimSBC16, FormType.InterimSBCSCOT16, FormType.InterimIC16, FormType.InterimICD16, FormType.InterimMW16, _
				FormType.InterimMWSCOT16, FormType.InterimMWD16, FormType.InterimMWDSCOT16, FormType.PaymentNoticeDB16, FormType.StagePaymentCertificateOther, FormType.FinalCertJCT, FormType.FinalCertJCT80, FormType.FinalCertSBC05, _
				FormType.FinalCertSBCSCOT05, FormType.FinalCertIFC, FormType.FinalCertIC05, FormType.FinalCertICD05, FormType.FinalCertMW, FormType.FinalCertMW05, FormType.FinalCertMWSCOT05, _
				FormType.FinalCertMWD05, FormType.FinalCertMWDSCOT05, FormType.FinalCertSBC11, FormType.FinalCertSBCSCOT11, FormType.FinalCertIC11, FormType.FinalCertICD11, FormType.FinalCertMW11, FormType.FinalCertMWSCOT11, _
				FormType.FinalCertMWD11, FormType.FinalCertMWDSCOT11, FormType.FinalCertSBC16, FormType.FinalCertSBCSCOT16, FormType.FinalCertIC16, FormType.FinalCertICD16, FormType.FinalCertMW16, _
				FormType.FinalCertMWSCOT16, FormType.FinalCertMWD16, FormType.FinalCertMWDSCOT16, FormType.FinalStatementDB05, FormType.FinalStatementContractorDB05, FormType.FinalStatementDB11, FormType.FinalStatementContractorDB11, FormType.FinalStatementDB16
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
