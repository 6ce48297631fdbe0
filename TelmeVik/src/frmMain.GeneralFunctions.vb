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
	Private Function GetDraftsOfSameTypeExists(ByVal enuFormType As CAFgenConsts.modPublicValues.FormType) As Integer
		' The catch below has no Return. When fetching the contract or calling a count throws,
		' control leaves through End Function and the caller gets the Integer default.
		Try
			' An Integer local starts at 0, so any branch that does not assign it leaves the
			' function returning 0.
			Dim intCount As Integer
			' Counts are read from the contract's draft collection (GetDraftForms). The issued
			' collection that GetLastIssuedForm walks is not consulted, so issued forms never add
			' to these counts. The single collection reference is shared by whichever count call
			' the matching case makes.
			Dim objCollection As FormLibType = m_objActiveProject.GetContract.GetDraftForms
			' Each Case gathers the edition-specific variants of one form family. A FormType that
			' appears in no list drops to Case Else and yields 0, so a new variant must be added
			' to its family's list here to be counted.
			Select Case enuFormType
				Case CAFgenConsts.modPublicValues.FormType.InterimJCT, CAFgenConsts.modPublicValues.FormType.InterimSBC05, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT05, CAFgenConsts.modPublicValues.FormType.InterimJCT80, CAFgenConsts.modPublicValues.FormType.InterimIFC, CAFgenConsts.modPublicValues.FormType.InterimIC05, CAFgenConsts.modPublicValues.FormType.InterimICD05, CAFgenConsts.modPublicValues.FormType.InterimIFC84, _
					CAFgenConsts.modPublicValues.FormType.InterimMW, CAFgenConsts.modPublicValues.FormType.InterimMW80, CAFgenConsts.modPublicValues.FormType.InterimMW05, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT05, CAFgenConsts.modPublicValues.FormType.InterimMWD05, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT05, CAFgenConsts.modPublicValues.FormType.InterimDB05, CAFgenConsts.modPublicValues.FormType.InterimSBC11, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT11, _
					CAFgenConsts.modPublicValues.FormType.InterimIC11, CAFgenConsts.modPublicValues.FormType.InterimICD11, CAFgenConsts.modPublicValues.FormType.InterimMW11, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT11, CAFgenConsts.modPublicValues.FormType.InterimMWD11, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT11, CAFgenConsts.modPublicValues.FormType.InterimDB11, CAFgenConsts.modPublicValues.FormType.InterimSBC16, _
					CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT16, CAFgenConsts.modPublicValues.FormType.InterimIC16, CAFgenConsts.modPublicValues.FormType.InterimICD16, CAFgenConsts.modPublicValues.FormType.InterimMW16, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT16, CAFgenConsts.modPublicValues.FormType.InterimMWD16, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT16, CAFgenConsts.modPublicValues.FormType.PaymentNoticeDB16, CAFgenConsts.modPublicValues.FormType.StagePaymentCertificateOther
					' All stage payment and interim certificate variants share the interim
					' certificate count.
					intCount = objCollection.GetInterimCertificateCount
				' Retention statements of every listed edition share one count with the generic
				' StatementOfDeductionsOther type.
				Case CAFgenConsts.modPublicValues.FormType.Retention, CAFgenConsts.modPublicValues.FormType.RetentionSBC05, CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.RetentionJCT80, CAFgenConsts.modPublicValues.FormType.RetentionDB05, CAFgenConsts.modPublicValues.FormType.RetentionSBC11, CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.RetentionDB11, CAFgenConsts.modPublicValues.FormType.RetentionSBC16, CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.RetentionDB16, CAFgenConsts.modPublicValues.FormType.StatementOfDeductionsOther
					' For example, if GetStatementOfRetentionCount reports 2, then RetentionSBC11,
					' RetentionDB16 and StatementOfDeductionsOther all return 2.
					intCount = objCollection.GetStatementOfRetentionCount
				' Reimbursement statements of all listed editions share one count. Unlike the
				' retention group, this group has no generic Other type.
				Case CAFgenConsts.modPublicValues.FormType.ReimbursementJCT, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC05, CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ReimbursementIFC, CAFgenConsts.modPublicValues.FormType.ReimbursementIC05, CAFgenConsts.modPublicValues.FormType.ReimbursementICD05, CAFgenConsts.modPublicValues.FormType.ReimbursementDB05, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC11, CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT11, CAFgenConsts.modPublicValues.FormType.ReimbursementIC11, CAFgenConsts.modPublicValues.FormType.ReimbursementICD11, CAFgenConsts.modPublicValues.FormType.ReimbursementDB11, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC16, CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT16, CAFgenConsts.modPublicValues.FormType.ReimbursementIC16, CAFgenConsts.modPublicValues.FormType.ReimbursementICD16, CAFgenConsts.modPublicValues.FormType.ReimbursementDB16
					intCount = objCollection.GetStatementOfReimbursementCount
				' Only the base and JCT80 notification types map here. The same
				' GetNotificationToNSCCount value bounds the loop in HasSharedData.
				Case CAFgenConsts.modPublicValues.FormType.Notification, CAFgenConsts.modPublicValues.FormType.NotificationJCT80
					intCount = objCollection.GetNotificationToNSCCount
				' Clerk of works directions from the listed editions share one count.
				Case CAFgenConsts.modPublicValues.FormType.ClerkDirectionJCT, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBC05, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ClerkDirectionJCT80, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBC11, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBC16, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBCSCOT16
					intCount = objCollection.GetClerkOfWorksDirectionCount
				' Only the base and JCT80 variants belong to this group.
				Case CAFgenConsts.modPublicValues.FormType.FailToProof, CAFgenConsts.modPublicValues.FormType.FailToProofJCT80
					intCount = objCollection.GetFailureToProvideProofOfPaymentToNSCCount
				' Final certificates of every listed edition and the FinalStatement types,
				' including the contractor final statements, are counted together.
				Case CAFgenConsts.modPublicValues.FormType.FinalCertJCT, CAFgenConsts.modPublicValues.FormType.FinalCertJCT80, CAFgenConsts.modPublicValues.FormType.FinalCertSBC05, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertIFC, CAFgenConsts.modPublicValues.FormType.FinalCertIC05, CAFgenConsts.modPublicValues.FormType.FinalCertICD05, CAFgenConsts.modPublicValues.FormType.FinalCertMW, _
					CAFgenConsts.modPublicValues.FormType.FinalCertMW05, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertMWD05, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertSBC11, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertIC11, CAFgenConsts.modPublicValues.FormType.FinalCertICD11, _
					CAFgenConsts.modPublicValues.FormType.FinalCertMW11, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertMWD11, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertSBC16, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT16, CAFgenConsts.modPublicValues.FormType.FinalCertIC16, CAFgenConsts.modPublicValues.FormType.FinalCertICD16, _
					CAFgenConsts.modPublicValues.FormType.FinalCertMW16, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT16, CAFgenConsts.modPublicValues.FormType.FinalCertMWD16, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT16, CAFgenConsts.modPublicValues.FormType.FinalStatementDB05, CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05, CAFgenConsts.modPublicValues.FormType.FinalStatementDB11, CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB11, CAFgenConsts.modPublicValues.FormType.FinalStatementDB16
					' Substantial completion variants are counted with GetFinalCertificateCount.
					intCount = objCollection.GetFinalCertificateCount
				' Only the base and JCT80 variants belong to this group.
				Case CAFgenConsts.modPublicValues.FormType.FailToComplete, CAFgenConsts.modPublicValues.FormType.FailToCompleteJCT80
					intCount = objCollection.GetFailureToCompleteNSCWorksCount
				' Non-completion certificates from all listed editions, including the IFCMW80
				' variant, share one count.
				Case CAFgenConsts.modPublicValues.FormType.NonCompletionJCT, CAFgenConsts.modPublicValues.FormType.NonCompletionSBC05, CAFgenConsts.modPublicValues.FormType.NonCompletionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.NonCompletionIFC, CAFgenConsts.modPublicValues.FormType.NonCompletionIC05, CAFgenConsts.modPublicValues.FormType.NonCompletionICD05, CAFgenConsts.modPublicValues.FormType.NonCompletionMW, CAFgenConsts.modPublicValues.FormType.NonCompletionMW05, _
					CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT05, CAFgenConsts.modPublicValues.FormType.NonCompletionMWD05, CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.NonCompletionJCT80, CAFgenConsts.modPublicValues.FormType.NonCompletionIFCMW80, CAFgenConsts.modPublicValues.FormType.NonCompletionDB05, CAFgenConsts.modPublicValues.FormType.NonCompletionSBC11, CAFgenConsts.modPublicValues.FormType.NonCompletionSBCSCOT11, _
					CAFgenConsts.modPublicValues.FormType.NonCompletionIC11, CAFgenConsts.modPublicValues.FormType.NonCompletionICD11, CAFgenConsts.modPublicValues.FormType.NonCompletionMW11, CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT11, CAFgenConsts.modPublicValues.FormType.NonCompletionMWD11, CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT11, CAFgenConsts.modPublicValues.FormType.NonCompletionDB11, CAFgenConsts.modPublicValues.FormType.NonCompletionSBC16, _
					CAFgenConsts.modPublicValues.FormType.NonCompletionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.NonCompletionIC16, CAFgenConsts.modPublicValues.FormType.NonCompletionICD16, CAFgenConsts.modPublicValues.FormType.NonCompletionMW16, CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT16, CAFgenConsts.modPublicValues.FormType.NonCompletionMWD16, CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT16, CAFgenConsts.modPublicValues.FormType.NonCompletionDB16
					intCount = objCollection.GetCertificateOfNonCompletionCount
				' Practical completion, sectional completion and the generic
				' CompletionCertificateOther types all fall into this one group.
				Case CAFgenConsts.modPublicValues.FormType.PracticalCompletionJCT, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIFC, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT05, _
					CAFgenConsts.modPublicValues.FormType.PracticalCompletionJCT80, CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC16, _
					CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB16, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBC05, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.SectionCompletionIC05, CAFgenConsts.modPublicValues.FormType.SectionCompletionICD05, _
					CAFgenConsts.modPublicValues.FormType.SectionCompletionDB05, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBC11, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.SectionCompletionIC11, CAFgenConsts.modPublicValues.FormType.SectionCompletionICD11, CAFgenConsts.modPublicValues.FormType.SectionCompletionDB11, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBC16, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.SectionCompletionIC16, CAFgenConsts.modPublicValues.FormType.SectionCompletionICD16, CAFgenConsts.modPublicValues.FormType.SectionCompletionDB16, CAFgenConsts.modPublicValues.FormType.CompletionCertificateOther
					' Because the group is shared, a sectional completion draft raises the number
					' returned for a practical completion type, and the reverse.
					intCount = objCollection.GetCertificateOfPracticalCompletionCount
				' The PracticalCompletionCon pair is kept out of the group above and has its own
				' count.
				Case CAFgenConsts.modPublicValues.FormType.PracticalCompletionCon, CAFgenConsts.modPublicValues.FormType.PracticalCompletionConJCT80
					intCount = objCollection.GetPracticalCompletionNSCWorksCount
				' Making-good-defects certificates of all listed editions share one count.
				Case CAFgenConsts.modPublicValues.FormType.MakingGoodDefect, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectJCT80, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIFC, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD05, _
					CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT11, _
					CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC16, _
					CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB16
					intCount = objCollection.GetCertificateOfCompletionOfMakingGoodDefectsCount
				' Completion date, revision to completion date, extension of time and adjustment
				' to completion date variants form one group. The two section revision types
				' further down are kept out of it.
				Case CAFgenConsts.modPublicValues.FormType.CompletionDate, CAFgenConsts.modPublicValues.FormType.CompletionDateSBC05, CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT05, CAFgenConsts.modPublicValues.FormType.CompletionDateJCT80, CAFgenConsts.modPublicValues.FormType.CompletionDateSBC11, CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT11, CAFgenConsts.modPublicValues.FormType.CompletionDateSBC16, CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT16, _
					CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateDB05, CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateDB11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIFC, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIC05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeICD05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIFCMW80, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMW, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMW05, _
					CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWSCOT05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWD05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWDSCOT05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIC11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeICD11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMW11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWSCOT11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWD11, _
					CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWDSCOT11, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateIC16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateICD16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMW16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMWSCOT16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMWD16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMWDSCOT16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateDB16
					intCount = objCollection.GetRevisionToCompletionDateCount
				' Partial possession variants of all listed editions share one count.
				Case CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC05, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.PartialPossessionIFC, CAFgenConsts.modPublicValues.FormType.PartialPossessionIC05, CAFgenConsts.modPublicValues.FormType.PartialPossessionICD05, CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT80, CAFgenConsts.modPublicValues.FormType.PartialPossessionDB05, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC11, _
					CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.PartialPossessionIC11, CAFgenConsts.modPublicValues.FormType.PartialPossessionICD11, CAFgenConsts.modPublicValues.FormType.PartialPossessionDB11, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC16, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.PartialPossessionIC16, CAFgenConsts.modPublicValues.FormType.PartialPossessionICD16, CAFgenConsts.modPublicValues.FormType.PartialPossessionDB16
					intCount = objCollection.GetPartialPossessionByEmployerCount
				' Only the two section revision types use this count. They are not added to the
				' larger completion date group above.
				Case CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateSectionDB05, CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateSectionDB11
					intCount = objCollection.GetRevisionToCompletionDateSectionCount
				Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionJCT, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIFC, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC05, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD05, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW05, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD05, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT05, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstruction80, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionOther, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT11, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC11, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW11, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD11, _
				  CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT11, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionJCT, CAFgenConsts.modPublicValues.FormType.CAInstructionSBC05, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionIFC, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionIC05, CAFgenConsts.modPublicValues.FormType.CAInstructionICD05, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionMW, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionMW05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT05, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionMWD05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT05, _
				  CAFgenConsts.modPublicValues.FormType.CAInstruction80, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionSBC11, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT11, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionIC11, CAFgenConsts.modPublicValues.FormType.CAInstructionICD11, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionMW11, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT11, CAFgenConsts.modPublicValues.FormType.CAInstructionMWD11, _
				  CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT11, CAFgenConsts.modPublicValues.FormType.ACAInstructionSBC16, _
				  CAFgenConsts.modPublicValues.FormType.ACAInstructionSBCSCOT16, _
				  CAFgenConsts.modPublicValues.FormType.ACAInstructionIC16, CAFgenConsts.modPublicValues.FormType.ACAInstructionICD16, _
				  CAFgenConsts.modPublicValues.FormType.ACAInstructionMW16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMWSCOT16, _
				  CAFgenConsts.modPublicValues.FormType.ACAInstructionMWD16, _
				  CAFgenConsts.modPublicValues.FormType.ACAInstructionMWDSCOT16, CAFgenConsts.modPublicValues.FormType.InstructionDB05, _
				  CAFgenConsts.modPublicValues.FormType.InstructionDB11, CAFgenConsts.modPublicValues.FormType.InstructionDB16, _
				  CAFgenConsts.modPublicValues.FormType.CancellationJCT80, CAFgenConsts.modPublicValues.FormType.CancellationIFC84
				' Types outside every list land here.
				Case Else
					' Assigning 0 here gives the same result as the initial value, but it makes
					' the fall-through result explicit.
					intCount = 0
			End Select
			' Clearing the local reference does not affect the value already held in intCount.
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
		' Every failure path returns Nothing. If the failure comes after strFormCode has been
		' assigned, that ByRef argument keeps its new value even though Nothing is returned.
		Try
			' HasIssuedForms is checked first, so GetIssuedForms is read only when the contract
			' reports issued forms.
			If m_objActiveProject.GetContract.HasIssuedForms Then
				' The walk runs over the raw XML DOM node of the issued collection. Its child
				' nodes are treated as being in issue order, oldest first.
				Dim objIssued As XmlNode = m_objActiveProject.GetContract.GetIssuedForms.getDOMNode()
				Dim intCount As Integer = objIssued.ChildNodes.Count
				' An issued node with no children still returns Nothing, even though
				' HasIssuedForms was true.
				If intCount > 0 Then
					' The last child sits at index intCount - 1. With five issued entries this is
					' Item(4).
					Dim objIssuedForm As XmlNode = objIssued.ChildNodes.Item(intCount - 1)
					' Each issued entry wraps a Form child that carries the title and code
					' attributes.
					Dim objForm As XmlNode = GetXMLChildNode(objIssuedForm, "Form")
					' Under Option Compare Text, the comparisons against the statement constants
					' below ignore letter case.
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
							' Each entry is checked in turn until IsInterim accepts one.
							Dim objCurrentForm As XmlNode = objIssued.ChildNodes.Item(i)
							' IsInterim is passed the entry node, not its Form child, because
							' IsInterim looks up the Form child itself.
							If IsInterim(objCurrentForm) Then
								' The chosen entry replaces the newest one, so the code and number
								' read below describe the interim certificate.
								objIssuedForm = objCurrentForm
								Exit For
							End If
						Next
					End If
					' Form is read again because objIssuedForm may now be the interim certificate
					' found by the loop rather than the entry read above.
					objForm = GetXMLChildNode(objIssuedForm, "Form")
					' For a retention or reimbursement statement that has an earlier interim
					' certificate, this is the certificate's code, not the statement's.
					strFormCode = GetXMLAttributeValue(objForm, "FormCode")
					' A non-zero draft number takes priority. Otherwise the sequence number is
					' used, the same rule RefreshEditorAfterRecall applies when it builds the
					' title.
					If GetXMLChildNodeValue(objIssuedForm, "DraftNumber") <> 0 Then
						' The node value is converted to text. For example, DraftNumber 3 gives
						' "3".
						strSeqNumber = CType(GetXMLChildNodeValue(objIssuedForm, "DraftNumber"), String)
					Else
						' For example, DraftNumber 0 and SeqNumber 7 give "7".
						strSeqNumber = CType(GetXMLChildNodeValue(objIssuedForm, "SeqNumber"), String)
					End If
					' The returned node is the same entry that strFormCode and strSeqNumber were
					' read from.
					Return objIssuedForm
				Else
					' No issued entry exists, so both ByRef arguments keep the values the caller
					' passed.
					Return Nothing
				End If
			Else
				' The contract reports no issued forms, so the ByRef arguments keep the values the
				' caller passed.
				Return Nothing
			End If
		Catch ex As Exception
			' Swallowing the exception here means callers cannot tell a failure apart from having
			' no issued forms.
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' True when the form title contains "Interim" in any letter case, or is the generic stage
	''' payment certificate. In every other case the function reaches its end and returns the
	''' default False.
	''' </summary>
	Private Function IsInterim(ByVal xmlFormNode As XmlNode) As Boolean
		' The argument is an issued entry node. The title lives on its Form child.
		Dim objForm As XmlNode = GetXMLChildNode(xmlFormNode, "Form")
		' InStr below works on this title, and CompareMethod.Text makes "INTERIM" or "interim"
		' match too.
		Dim strType As String = GetXMLAttributeValue(objForm, "FormTitle")
		' InStr returns a position and the equality gives a Boolean. Or combines them as integers,
		' where True is -1, so any non-zero result counts as True.
		If (InStr(strType, "Interim", CompareMethod.Text) Or _
		  (strType = STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC)) Then
			' This is the only Return in the function. Any title that fails both tests reaches End
			' Function.
			Return True
		End If
	End Function

	''' <summary>
	''' Any exception while reading the installed printers is treated as having no printer, so this
	''' returns False instead of throwing.
	''' </summary>
	Private Function HasPrinter() As Boolean
		' Because the count starts at 0, any failure leaves the function reporting that no printer
		' is installed.
		Dim intCount As Integer = 0
		' Both the enumeration and the Count read sit inside the Try, so neither one can throw out
		' of this function.
		Try
			' The collection is enumerated before its Count is read. Any failure in either step is
			' caught below.
			For Each sPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
			Next
			' Count is read after the enumeration has run, so it is reached only if listing the
			' installed printers succeeded.
			intCount = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count
		Catch ex As Exception

		End Try
		' One or more installed printers gives True. The printer names themselves are never used.
		Return intCount > 0
	End Function

	''' <summary>
	''' Shows a modal message box with no title or icon arguments and returns once the user
	''' dismisses it. The message itself does not stop the operation.
	''' </summary>
	Private Sub ShowNoPrinterMessage()
		' The two string parts are joined with two spaces between the sentences.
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
		' DropShield runs before the Try, so an exception it raises skips the cursor handling and
		' goes straight to the caller.
		Try
			' The wait cursor covers the whole refresh, and the Finally block puts the default
			' cursor back.
			Cursor = Cursors.WaitCursor
			' Selection in the job view and the grey-outs run whether or not the form is reopened,
			' so the view reflects the recall either way.
			SelectFormInActiveJob(objFormToSelect)
			' The grey-outs are recomputed after the selection changes, so they match the newly
			' selected form.
			DoGreyOuts()
			' When False, the editor contents and m_ActiveFormTitle are left exactly as they were
			' before the recall.
			If blnOpenFormAfterRecall Then
				' The current editor is closed before the recalled form is opened, so only one
				' form is in the editor at a time.
				CloseEditor(True, False, False)
				' The editor is opened on the same late-bound object that was selected above.
				OpenFormEditorTab(objFormToSelect)
				DropShield()
				' Holds whichever number will label the editor title.
				Dim intDraft As Integer
				' AndAlso keeps GetDraftNumber from being read when the form has no draft number.
				If objFormToSelect.HasDraftNumber() = True AndAlso _
					objFormToSelect.GetDraftNumber.Value <> 0 Then
					' The draft number is read a second time here, which is again a late-bound
					' call.
					intDraft = objFormToSelect.GetDraftNumber.Value
				Else
					' This branch also covers a form whose draft number exists but is 0. For
					' example, sequence number 12 gives "12. " followed by the form title.
					intDraft = objFormToSelect.GetSeqNumber.Value
				End If
				' The title is the number, a full stop and the form title. For example, draft 3 of
				' a form titled "Interim Certificate" gives "3. Interim Certificate".
				m_ActiveFormTitle = CType(intDraft, String) & ". " & _
				  objFormToSelect.GetForm.GetFormTitle.ToString
			End If
		Catch ex As Exception
			' The exception is passed on to the caller after Finally restores the cursor, so
			' callers still see the failure.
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
		' Unlike the recall path, this always reopens the editor. It neither calls DropShield nor
		' updates m_ActiveFormTitle.
		Try
			' The wait cursor is shown for the duration of the selection, image reload and editor
			' reopening.
			Cursor = Cursors.WaitCursor
			' The tree is selected by the form's reference string, reached through late-bound
			' GetForm.GetFormRef, rather than through SelectFormInActiveJob.
			UcActiveJob1.SelectForm(objFormToSelect.GetForm.GetFormRef.ToString)
			' Images are reloaded after the selection and before the grey-outs, so the tree is
			' rebuilt before the enabling rules are applied.
			UcActiveJob1.LoadImages()
			DoGreyOuts()
			' This uses the same close-then-open order and the same CloseEditor arguments as the
			' recall path.
			CloseEditor(True, False, False)
			OpenFormEditorTab(objFormToSelect)
			' This reset is reached only when every step above succeeded.
			Cursor = Cursors.Default
		Catch ex As Exception
			' The cursor is reset here as well, because no Finally block covers the exception
			' path.
			Cursor = Cursors.Default
			' The caller receives the exception after the cursor has been restored.
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Only the listed certificate and payment types can carry a serial number. Every other type
	''' reaches the end and returns False.
	''' </summary>
	Private Function HasSerialNumber(ByVal objForm As Object, ByVal enuFormType As CAFgenConsts.modPublicValues.FormType) As Boolean
		' The form type decides eligibility first. The form object is queried only for types that
		' appear in the list.
		Select Case enuFormType
			' The list is exactly the union of the interim and final certificate groups in
			' GetDraftsOfSameTypeExists. A type added to either of those groups is not picked up
			' here unless it is added to this list too.
			Case CAFgenConsts.modPublicValues.FormType.InterimJCT, CAFgenConsts.modPublicValues.FormType.InterimSBC05, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT05, CAFgenConsts.modPublicValues.FormType.InterimJCT80, CAFgenConsts.modPublicValues.FormType.InterimIFC, CAFgenConsts.modPublicValues.FormType.InterimIC05, CAFgenConsts.modPublicValues.FormType.InterimICD05, _
				CAFgenConsts.modPublicValues.FormType.InterimIFC84, CAFgenConsts.modPublicValues.FormType.InterimMW, CAFgenConsts.modPublicValues.FormType.InterimMW80, CAFgenConsts.modPublicValues.FormType.InterimMW05, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT05, CAFgenConsts.modPublicValues.FormType.InterimMWD05, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT05, _
				CAFgenConsts.modPublicValues.FormType.InterimDB05, CAFgenConsts.modPublicValues.FormType.InterimSBC11, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT11, CAFgenConsts.modPublicValues.FormType.InterimIC11, CAFgenConsts.modPublicValues.FormType.InterimICD11, CAFgenConsts.modPublicValues.FormType.InterimMW11, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT11, CAFgenConsts.modPublicValues.FormType.InterimMWD11, _
				CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT11, CAFgenConsts.modPublicValues.FormType.InterimDB11, CAFgenConsts.modPublicValues.FormType.InterimSBC16, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT16, CAFgenConsts.modPublicValues.FormType.InterimIC16, CAFgenConsts.modPublicValues.FormType.InterimICD16, CAFgenConsts.modPublicValues.FormType.InterimMW16, _
				CAFgenConsts.modPublicValues.FormType.InterimMWSCOT16, CAFgenConsts.modPublicValues.FormType.InterimMWD16, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT16, CAFgenConsts.modPublicValues.FormType.PaymentNoticeDB16, CAFgenConsts.modPublicValues.FormType.StagePaymentCertificateOther, CAFgenConsts.modPublicValues.FormType.FinalCertJCT, CAFgenConsts.modPublicValues.FormType.FinalCertJCT80, CAFgenConsts.modPublicValues.FormType.FinalCertSBC05, _
				CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertIFC, CAFgenConsts.modPublicValues.FormType.FinalCertIC05, CAFgenConsts.modPublicValues.FormType.FinalCertICD05, CAFgenConsts.modPublicValues.FormType.FinalCertMW, CAFgenConsts.modPublicValues.FormType.FinalCertMW05, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT05, _
				CAFgenConsts.modPublicValues.FormType.FinalCertMWD05, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertSBC11, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertIC11, CAFgenConsts.modPublicValues.FormType.FinalCertICD11, CAFgenConsts.modPublicValues.FormType.FinalCertMW11, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT11, _
				CAFgenConsts.modPublicValues.FormType.FinalCertMWD11, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertSBC16, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT16, CAFgenConsts.modPublicValues.FormType.FinalCertIC16, CAFgenConsts.modPublicValues.FormType.FinalCertICD16, CAFgenConsts.modPublicValues.FormType.FinalCertMW16, _
				CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT16, CAFgenConsts.modPublicValues.FormType.FinalCertMWD16, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT16, CAFgenConsts.modPublicValues.FormType.FinalStatementDB05, CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05, CAFgenConsts.modPublicValues.FormType.FinalStatementDB11, CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB11, CAFgenConsts.modPublicValues.FormType.FinalStatementDB16
				' AndAlso means GetPayment is only called when the form has a payment. The calls
				' are late bound on objForm.
				If objForm.HasPayment = True AndAlso _
					objForm.GetPayment.HasSerialNumber = True Then
					' A listed type whose form has no payment, or whose payment has no serial
					' number, skips this Return and ends with False.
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
	Private Function HasSharedData(ByVal objForm As Object, ByVal enuFormType As CAFgenConsts.modPublicValues.FormType, _
	  ByVal strIssueNumber As String) As String()
		' A failure partway through discards any matches already collected and returns Nothing.
		Try
			Dim objDrafts As FormLibType = m_objActiveProject.GetContract.GetDraftForms
			' Starting at Nothing is what makes a search with no matches return Nothing rather
			' than an empty array.
			Dim arrStrs As String() = Nothing
			Dim I As Integer
			' Starts at 0 and serves both as the number of matches so far and as the index of the
			' next free slot.
			Dim intCount As Integer
			' With no draft notifications the upper bound is -1, so the loop body never runs and
			' Nothing is returned.
			For I = 0 To objDrafts.GetNotificationToNSCCount - 1
				' The interim certificate number is compared as text. For example, strIssueNumber
				' "5" with notifications at indices 0 and 2 both holding certificate 5 produces a
				' two-element array, filled at indices 0 and 1.
				If objDrafts.GetNotificationToNSCAt(I).GetNSCPayment.GetInterimCertNo.ToString = strIssueNumber Then
					' The array grows by one slot per match and keeps earlier entries, so they
					' stay in draft order.
					ReDim Preserve arrStrs(intCount)
					' For example, draft 4 gives "4. Notification to Sub-Contractor of amount
					' included".
					arrStrs(intCount) = objDrafts.GetNotificationToNSCAt(I).GetDraftNumber.ToString & _
					  ". Notification to Sub-Contractor of amount included"
					' Advancing only on a match keeps the array dense, with no empty slots for
					' notifications that did not match.
					intCount += 1
				End If
			Next
			' Clearing the local reference leaves arrStrs untouched.
			objDrafts = Nothing
			' Holds one string per matching notification, or Nothing when none matched.
			Return arrStrs
		Catch ex As Exception
			' An exception gives the same Nothing as a search with no matches, so callers cannot
			' tell the two apart.
			Return Nothing
		End Try
	End Function

#End Region

End Class
