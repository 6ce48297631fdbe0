' Provides helpers over a contract's form collections: one computes the next sequence number for a
' form title, and one moves the most recently issued form of a category back into the draft forms.
' GetSequenceNumberForAI walks the raw XML nodes of the draft, issued and job-in-progress sections
' and takes the highest sequence number among forms whose title matches. RecallLastIssuedForm
' works through the typed collection accessors instead: it takes the last issued entry, strips its
' issue attributes with RemoveIssuedFormAttributes, appends it to the drafts, and then resets the
' contract's recall markers. SetJobIsRecallable only writes the module-level m_bIsRecallable
' field, which other code in the module shares.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml

Imports System.Diagnostics.CodeAnalysis
Imports CaltaDor
Imports Altova.Types

Partial Public Module modPublicValues
    '===============================================================================================
    '   Module    : modPublicValues
    '   Date      : 4/28/2006
    '   Purpose   : This module contains all of the global definitions and
    '   	    variables that are used throughout the application.
    '===============================================================================================
#Region "Constants"

#End Region


#Region "Utility Functions"

    ''' <summary>
    ''' Returns one more than the highest sequence number among forms whose title matches the
    ''' descriptor's title, across the draft and issued sections. It falls back to the
    ''' job-in-progress section only when those two sections give no match. For example, drafts
    ''' holding matching numbers 3 and 5 plus an issued match of 4 give 6; no match anywhere on a
    ''' job that is not in progress gives 1.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetSequenceNumberForAI(ByVal objContract As ContractType, ByVal objFormDesc As FormDescriptor) As Integer

        ' acceptable form titles for AI in draft section (NB this function is to be used to retrieve sequence numbers for draft AI only
        ' acceptable form titles for AI in draft section
        ' - AI (all forms in contract) & Alternative AIs

        ' acceptable form titles for AI in issued section
        ' - AI (all forms in contract) & Alternative AIs

        ' acceptable form titles for AI in JIP section
        ' - AI (all forms in contract) & Alternative AIs & AI JCT(SBC)
        ' *** it should be noted that for purposes of the JIP section of the XML file, all instructions are modelled using the AIJCT Form title
        ' *** and AI Adequacy.


        Dim intSeqNumber As Integer = 0
        ' Holds the parsed number of the current form node; it is reused by all three loops, and
        ' only values above the running maximum are kept.
        Dim intFormSeqNumber As Integer
        Dim oDraftFormsNode As XmlNode
        Dim oIssuedFormsNode As XmlNode
        Dim oJIPFormsNode As XmlNode
        Dim oFormNode As XmlNode
        ' Despite its name, this holds the inner form element for every section scanned, not only
        ' the job-in-progress one; its title attribute is what gets compared.
        Dim oJIPFormNode As XmlNode

        ' The draft section is read only when present; otherwise the running maximum stays at 0
        ' and the issued section is checked next.
        If objContract.HasDraftForms Then

            ' The typed collection is dropped to its XML node so the children can be walked
            ' generically, whatever kinds of form they hold.
            oDraftFormsNode = objContract.GetDraftForms().getDOMNode()

            ' Each child is a wrapper element: the title sits on its nested form element, while
            ' the sequence number is a direct child of the wrapper itself.
            For Each oFormNode In oDraftFormsNode.ChildNodes

                oJIPFormNode = GetXMLChildNode(oFormNode, STR_NODE_FORM)

                ' This is exact, case-sensitive string equality between the descriptor's title
                ' text and the attribute value, so a title spelled differently in the XML is never
                ' counted.
                If objFormDesc.GetFormTitle.ToString = GetXMLAttributeValue(oJIPFormNode, STR_NODE_FORM_TITLE) Then


                    ' An empty or non-numeric sequence value makes CInt throw, and since this
                    ' function has no handler, the exception reaches the caller.
                    intFormSeqNumber = CInt(GetXMLChildNodeValue(oFormNode, STR_NODE_SEQUENCE_NUMBER))
                    ' A running maximum is kept, so the order of nodes in the section makes no
                    ' difference to the result.
                    If intFormSeqNumber > intSeqNumber Then
                        intSeqNumber = intFormSeqNumber
                    End If
                End If
            Next
        End If

        ' The issued section uses the same matching and feeds the same maximum, so a form found in
        ' both sections counts once, at its highest number.
        If objContract.HasIssuedForms Then
            oIssuedFormsNode = objContract.GetIssuedForms().getDOMNode()

            For Each oFormNode In oIssuedFormsNode.ChildNodes

                oJIPFormNode = GetXMLChildNode(oFormNode, STR_NODE_FORM)

                If objFormDesc.GetFormTitle.ToString = GetXMLAttributeValue(oJIPFormNode, STR_NODE_FORM_TITLE) Then
                    intFormSeqNumber = CInt(GetXMLChildNodeValue(oFormNode, STR_NODE_SEQUENCE_NUMBER))
                    If intFormSeqNumber > intSeqNumber Then
                        intSeqNumber = intFormSeqNumber
                    End If
                End If
            Next
        End If

        ' The revision starts empty, so a contract without a revision never matches either of the
        ' special revision values tested below.
        Dim strJIPRevision As String = String.Empty

        ' Note that objContract has already been used above; this check guards only the revision
        ' read.
        If objContract IsNot Nothing Then
            If objContract.HasContractRevision Then
                strJIPRevision = objContract.GetContractRevision.Value
            End If
        End If

        'If the job is Interim or Made Goodthen we need to parse the job in progress section for Instructions
        If objContract.GetIsJobInProgress.Value AndAlso intSeqNumber = 0 Then

            ' This is reached only when the contract is flagged as a job in progress and neither
            ' earlier section produced a match. As a result, job-in-progress numbers never raise a
            ' non-zero maximum: drafts topping out at 2 give 3 even if this section holds a 7.
            If objContract.HasJobInProgressForms Then

                ' The section is walked as raw XML, just like the draft and issued sections.
                oJIPFormsNode = objContract.GetJobInProgressForms().getDOMNode()

                For Each oFormNode In oJIPFormsNode.ChildNodes

                    oJIPFormNode = GetXMLChildNode(oFormNode, STR_NODE_FORM)

                    ' The title is copied into a local variable so it can be rewritten before the
                    ' comparison without touching the XML.
                    Dim strFormType As String = GetXMLAttributeValue(oJIPFormNode, STR_NODE_FORM_TITLE)

                    ' For contracts whose revision is "2011" or "2016", progress-payment entries
                    ' are counted as though they carried the short interim-certificate title. A
                    ' descriptor with that short title then picks them up. Under any other
                    ' revision, a progress-payment entry matches only a descriptor titled as a
                    ' progress payment.
                    If strFormType = STR_FORMNAME_PROGRESS_PAYMENT AndAlso _
                    (strJIPRevision = "2011" Or strJIPRevision = "2016") Then
                        'NSC Edition October 2013
                        'NSC Edition July 2011
                        strFormType = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
                    End If

                    ' The comparison uses the possibly rewritten title instead of the raw
                    ' attribute value.
                    If objFormDesc.GetFormTitle.ToString = strFormType Then

                        ' The same CInt conversion rule applies here: a bad value throws to the
                        ' caller.
                        intFormSeqNumber = CInt(GetXMLChildNodeValue(oFormNode, STR_NODE_SEQUENCE_NUMBER))
                        If intFormSeqNumber > intSeqNumber Then
                            intSeqNumber = intFormSeqNumber
                        End If
                    End If
                Next

            End If
        End If

        ' Adding one gives the next free number; a maximum of 0, meaning no match in any section,
        ' gives 1.
        Return (intSeqNumber + 1)

    End Function

#End Region


    ''' <summary>
    ''' Chooses the collection from the form type, takes its last issued entry, removes it, strips
    ''' its issue attributes, appends it to the draft forms and returns it. Types not listed in the
    ''' Select match no case: nothing moves, yet the contract-level recall markers are still reset
    ''' and Nothing is returned. Any exception also yields Nothing.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function RecallLastIssuedForm(ByVal objContract As ContractType, ByVal enuFormType As FormType) As Object

        ' Always set to the count minus one, which treats the last issued entry of the chosen
        ' collection as the one being recalled.
        Dim intIndex As Integer
        ' Stays Nothing for unmatched form types, which is what the caller then receives.
        Dim objRecalledForm As Object = Nothing
        ' Holds the retention and reimbursement statements moved along with an interim
        ' certificate, so the return value stays the certificate itself.
        Dim objIssuedForm As Object = Nothing


        ' Nothing is rolled back on failure: an exception after an entry has been removed from the
        ' issued forms leaves it removed, and the caller gets Nothing.
        Try


            With objContract
                ' Each Case groups the edition-specific form types that share one collection. A
                ' new FormType must be added to the right group, or recalling it moves nothing.
                Select Case enuFormType

                    'MOVES THE AI  OR COW FROM ISSUED TO DRAFT FORMS COLLECTION

                    Case FormType.ArchitectsInstructionMW05, _
                    FormType.ArchitectsInstructionSBC05, _
                    FormType.ArchitectsInstructionSBCSCOT05, _
                    FormType.ArchitectsInstructionIC05, _
                    FormType.ArchitectsInstructionICD05, _
                    FormType.ArchitectsInstructionMWSCOT05, _
                    FormType.ArchitectsInstructionMWD05, _
                    FormType.ArchitectsInstructionMWDSCOT05, _
                    FormType.ArchitectsInstructionJCT, _
                    FormType.ArchitectsInstructionIFC, _
                    FormType.ArchitectsInstructionMW, _
                    FormType.ArchitectsInstructionOther, _
                    FormType.CAInstructionJCT, _
                    FormType.CAInstructionIFC, _
                    FormType.CAInstructionMW, _
                    FormType.CAInstructionMW05, _
                    FormType.CAInstructionMWSCOT05, _
                    FormType.CAInstructionMWD05, _
                    FormType.CAInstructionMWDSCOT05, _
                    FormType.CAInstructionSBC05, _
                    FormType.CAInstructionSBCSCOT05, _
                    FormType.CAInstructionIC05, _
                    FormType.CAInstructionICD05, _
                    FormType.InstructionDB05, _
                    FormType.ACAInstructionSBC16, _
                    FormType.ACAInstructionSBCSCOT16, _
                    FormType.ACAInstructionIC16, _
                    FormType.ACAInstructionICD16, _
                    FormType.ACAInstructionMW16, _
                    FormType.ACAInstructionMWSCOT16, _
                    FormType.ACAInstructionMWD16, _
                    FormType.ACAInstructionMWDSCOT16, _
                    FormType.InstructionDB16


                        ' With no issued instructions this index is -1; any exception the accessor
                        ' then raises is caught below, and Nothing is returned.
                        intIndex = .GetIssuedForms.GetArchitectsInstructionCount - 1
                        objRecalledForm = .GetIssuedForms.GetArchitectsInstructionAt(intIndex)
                        ' Removing the entry before adding it to the drafts means the same object
                        ' is never listed in both sections after a successful recall.
                        .GetIssuedForms.RemoveArchitectsInstructionAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        ' The recalled form is appended to the end of the draft collection.
                        .GetDraftForms.AddArchitectsInstruction(objRecalledForm)

                    ' Clerk of works directions follow the same take-last, strip, move-to-draft
                    ' steps in their own collection.
                    Case FormType.ClerkDirectionJCT, _
                    FormType.ClerkDirectionSBC05, _
                    FormType.ClerkDirectionSBCSCOT05

                        intIndex = .GetIssuedForms.GetClerkOfWorksDirectionCount - 1
                        objRecalledForm = .GetIssuedForms.GetClerkOfWorksDirectionAt(intIndex)
                        .GetIssuedForms.RemoveClerkOfWorksDirectionAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddClerkOfWorksDirection(objRecalledForm)

                    ' Interim certificates, payment notices and the other-stage payment
                    ' certificate share one collection. Recalling one also moves the last
                    ' retention and reimbursement statements, if any exist.
                    Case FormType.InterimMW05, _
                    FormType.InterimSBC05, _
                    FormType.InterimSBCSCOT05, _
                    FormType.InterimIC05, _
                    FormType.InterimICD05, _
                    FormType.InterimMWSCOT05, _
                    FormType.InterimMWD05, _
                    FormType.InterimMWDSCOT05, _
                    FormType.InterimJCT, _
                    FormType.InterimIFC, _
                    FormType.InterimMW, _
                    FormType.StagePaymentCertificateOther, _
                    FormType.InterimDB05, _
                    FormType.InterimSBC16, _
                    FormType.InterimIC16, _
                    FormType.InterimICD16, _
                    FormType.InterimMW16, _
                    FormType.InterimMWSCOT16, _
                    FormType.InterimMWD16, _
                    FormType.InterimMWDSCOT16, _
                    FormType.PaymentNoticeDB16


                        intIndex = .GetIssuedForms.GetInterimCertificateCount - 1
                        objRecalledForm = .GetIssuedForms.GetInterimCertificateAt(intIndex)
                        .GetIssuedForms.RemoveInterimCertificateAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddInterimCertificate(objRecalledForm)

                        ' The count guard lets contracts without retention statements skip this
                        ' step. When one exists, the last one is treated as belonging to the
                        ' certificate just recalled.
                        If .GetIssuedForms.GetStatementOfRetentionCount > 0 Then
                            intIndex = .GetIssuedForms.GetStatementOfRetentionCount - 1
                            objIssuedForm = .GetIssuedForms.GetStatementOfRetentionAt(intIndex)
                            .GetIssuedForms.RemoveStatementOfRetentionAt(intIndex)

                            'remove form level attributes 
                            RemoveIssuedFormAttributes(objIssuedForm, enuFormType)

                            ' The statement goes back to the drafts alongside the certificate but
                            ' is not part of the return value.
                            .GetDraftForms.AddStatementOfRetention(objIssuedForm)
                        End If

                        ' Reimbursement statements follow the same guarded last-entry move as
                        ' retention statements.
                        If .GetIssuedForms.GetStatementOfReimbursementCount > 0 Then
                            intIndex = .GetIssuedForms.GetStatementOfReimbursementCount - 1
                            objIssuedForm = .GetIssuedForms.GetStatementOfReimbursementAt(intIndex)
                            .GetIssuedForms.RemoveStatementOfReimbursementAt(intIndex)

                            'remove form level attributes 
                            RemoveIssuedFormAttributes(objIssuedForm, enuFormType)

                            .GetDraftForms.AddStatementOfReimbursement(objIssuedForm)
                        End If


                    ' Notifications have a single form type and their own collection, and are
                    ' recalled the same way.
                    Case FormType.Notification
                        intIndex = .GetIssuedForms.GetNotificationToNSCCount - 1
                        objRecalledForm = .GetIssuedForms.GetNotificationToNSCAt(intIndex)
                        .GetIssuedForms.RemoveNotificationToNSCAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddNotificationToNSC(objRecalledForm)

                    ' Failure-to-provide-proof forms are recalled from their own collection.
                    Case FormType.FailToProof
                        intIndex = .GetIssuedForms.GetFailureToProvideProofOfPaymentToNSCCount - 1
                        objRecalledForm = .GetIssuedForms.GetFailureToProvideProofOfPaymentToNSCAt(intIndex)
                        .GetIssuedForms.RemoveFailureToProvideProofOfPaymentToNSCAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddFailureToProvideProofOfPaymentToNSC(objRecalledForm)
                    ' Failure-to-complete forms are recalled from their own collection.
                    Case FormType.FailToComplete
                        intIndex = .GetIssuedForms.GetFailureToCompleteNSCWorksCount - 1
                        objRecalledForm = .GetIssuedForms.GetFailureToCompleteNSCWorksAt(intIndex)
                        .GetIssuedForms.RemoveFailureToCompleteNSCWorksAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddFailureToCompleteNSCWorks(objRecalledForm)

                    ' Final certificates and both design-and-build final statement types share the
                    ' final certificate collection.
                    Case FormType.FinalCertIC05, _
                    FormType.FinalCertSBC05, _
                    FormType.FinalCertSBCSCOT05, _
                    FormType.FinalCertJCT, _
                    FormType.FinalCertIFC, _
                    FormType.FinalCertMW, _
                    FormType.FinalCertMW05, _
                    FormType.FinalCertMWSCOT05, _
                    FormType.FinalCertICD05, _
                    FormType.FinalCertMWD05, _
                    FormType.FinalCertMWDSCOT05, _
                    FormType.FinalStatementDB05, _
                    FormType.FinalStatementContractorDB05, _
                    FormType.FinalCertSBC16, _
                    FormType.FinalCertIC16, _
                    FormType.FinalCertICD16, _
                    FormType.FinalCertMW16, _
                    FormType.FinalCertMWSCOT16, _
                    FormType.FinalCertMWD16, _
                    FormType.FinalCertMWDSCOT16, _
                    FormType.FinalStatementDB16

                        intIndex = .GetIssuedForms.GetFinalCertificateCount - 1
                        objRecalledForm = .GetIssuedForms.GetFinalCertificateAt(intIndex)
                        .GetIssuedForms.RemoveFinalCertificateAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddFinalCertificate(objRecalledForm)

                    ' Every non-completion edition is recalled from the shared
                    ' certificate-of-non-completion collection.
                    Case FormType.NonCompletionJCT, _
                        FormType.NonCompletionIFC, _
                        FormType.NonCompletionMW, _
                        FormType.NonCompletionIC05, _
                        FormType.NonCompletionICD05, _
                        FormType.NonCompletionMW05, _
                        FormType.NonCompletionSBC05, _
                        FormType.NonCompletionSBCSCOT05, _
                        FormType.NonCompletionMWD05, _
                        FormType.NonCompletionMWSCOT05, _
                        FormType.NonCompletionMWDSCOT05, _
                        FormType.NonCompletionDB05, _
                    FormType.NonCompletionSBC16, _
                    FormType.NonCompletionSBCSCOT16, _
                    FormType.NonCompletionIC16, _
                    FormType.NonCompletionICD16, _
                    FormType.NonCompletionMW16, _
                    FormType.NonCompletionMWSCOT16, _
                    FormType.NonCompletionMWD16, _
                    FormType.NonCompletionMWDSCOT16, _
                    FormType.NonCompletionDB16


                        intIndex = .GetIssuedForms.GetCertificateOfNonCompletionCount - 1
                        objRecalledForm = .GetIssuedForms.GetCertificateOfNonCompletionAt(intIndex)
                        .GetIssuedForms.RemoveCertificateOfNonCompletionAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddCertificateOfNonCompletion(objRecalledForm)

                    ' Section completion types, together with PracticalCompletionCon, use the
                    ' practical-completion NSC works collection, not the
                    ' certificate-of-practical-completion collection handled next.
                    Case FormType.SectionCompletionSBC05, _
                        FormType.SectionCompletionSBCSCOT05, _
                        FormType.SectionCompletionIC05, _
                        FormType.SectionCompletionICD05, _
                        FormType.PracticalCompletionCon, _
                        FormType.SectionCompletionDB05, _
                    FormType.SectionCompletionSBC16, _
                    FormType.SectionCompletionIC16, _
                    FormType.SectionCompletionICD16, _
                    FormType.SectionCompletionDB16

                        intIndex = .GetIssuedForms.GetPracticalCompletionNSCWorksCount - 1
                        objRecalledForm = .GetIssuedForms.GetPracticalCompletionNSCWorksAt(intIndex)
                        .GetIssuedForms.RemovePracticalCompletionNSCWorksAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddPracticalCompletionNSCWorks(objRecalledForm)

                    ' The remaining practical completion editions and the other-completion
                    ' certificate share the certificate-of-practical-completion collection.
                    Case FormType.CompletionCertificateOther, _
                        FormType.PracticalCompletionJCT, _
                        FormType.PracticalCompletionSBC05, _
                        FormType.PracticalCompletionSBCSCOT05, _
                        FormType.PracticalCompletionIFC, _
                        FormType.PracticalCompletionIC05, _
                        FormType.PracticalCompletionICD05, _
                        FormType.PracticalCompletionMW, _
                        FormType.PracticalCompletionMW05, _
                        FormType.PracticalCompletionMWSCOT05, _
                        FormType.PracticalCompletionMWD05, _
                        FormType.PracticalCompletionMWDSCOT05, _
                        FormType.PracticalCompletionDB05, _
                        FormType.PracticalCompletionSBC16, _
                        FormType.PracticalCompletionSBCSCOT16, _
                        FormType.PracticalCompletionIC16, _
                        FormType.PracticalCompletionICD16, _
                        FormType.PracticalCompletionMW16, _
                        FormType.PracticalCompletionMWSCOT16, _
                        FormType.PracticalCompletionMWD16, _
                        FormType.PracticalCompletionMWDSCOT16, _
                        FormType.PracticalCompletionDB16

                        intIndex = .GetIssuedForms.GetCertificateOfPracticalCompletionCount - 1
                        objRecalledForm = .GetIssuedForms.GetCertificateOfPracticalCompletionAt(intIndex)
                        .GetIssuedForms.RemoveCertificateOfPracticalCompletionAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddCertificateOfPracticalCompletion(objRecalledForm)

                    ' Every making-good-defects edition is recalled from a single shared
                    ' collection.
                    Case FormType.MakingGoodDefect, _
                        FormType.MakingGoodDefectSBC05, _
                        FormType.MakingGoodDefectSBCSCOT05, _
                        FormType.MakingGoodDefectIFC, _
                        FormType.MakingGoodDefectIC05, _
                        FormType.MakingGoodDefectICD05, _
                        FormType.MakingGoodDefectMW, _
                        FormType.MakingGoodDefectMW05, _
                        FormType.MakingGoodDefectMWSCOT05, _
                        FormType.MakingGoodDefectMWD05, _
                        FormType.MakingGoodDefectMWDSCOT05, _
                        FormType.MakingGoodDefectDB05, _
                    FormType.MakingGoodDefectSBC16, _
                    FormType.MakingGoodDefectSBCSCOT16, _
                    FormType.MakingGoodDefectIC16, _
                    FormType.MakingGoodDefectICD16, _
                    FormType.MakingGoodDefectMW16, _
                    FormType.MakingGoodDefectMWSCOT16, _
                    FormType.MakingGoodDefectMWD16, _
                    FormType.MakingGoodDefectMWDSCOT16, _
                    FormType.MakingGoodDefectDB16

                        intIndex = .GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsCount - 1
                        objRecalledForm = .GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex)
                        .GetIssuedForms.RemoveCertificateOfCompletionOfMakingGoodDefectsAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddCertificateOfCompletionOfMakingGoodDefects(objRecalledForm)

                    ' Completion date, extension of time and adjustment types all share the
                    ' revision-to-completion-date collection.
                    Case FormType.CompletionDate, _
                        FormType.CompletionDateSBC05, _
                        FormType.CompletionDateSBCSCOT05, _
                        FormType.ExtensionOfTimeIFC, _
                        FormType.ExtensionOfTimeIC05, _
                        FormType.ExtensionOfTimeICD05, _
                        FormType.ExtensionOfTimeMW, _
                        FormType.ExtensionOfTimeMW05, _
                        FormType.ExtensionOfTimeMWSCOT05, _
                        FormType.ExtensionOfTimeMWD05, _
                        FormType.ExtensionOfTimeMWDSCOT05, _
                        FormType.RevisionToCompletionDateDB05, _
                    FormType.CompletionDateSBC16, _
                    FormType.CompletionDateSBCSCOT16, _
                    FormType.AdjustmentToCompletionDateIC16, _
                    FormType.AdjustmentToCompletionDateICD16, _
                    FormType.AdjustmentToCompletionDateMW16, _
                    FormType.AdjustmentToCompletionDateMWSCOT16, _
                    FormType.AdjustmentToCompletionDateMWD16, _
                    FormType.AdjustmentToCompletionDateMWDSCOT16, _
                    FormType.AdjustmentToCompletionDateDB16

                        intIndex = .GetIssuedForms.GetRevisionToCompletionDateCount - 1
                        objRecalledForm = .GetIssuedForms.GetRevisionToCompletionDateAt(intIndex)
                        .GetIssuedForms.RemoveRevisionToCompletionDateAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddRevisionToCompletionDate(objRecalledForm)

                    ' Every partial possession edition is recalled from the
                    ' partial-possession-by-employer collection.
                    Case FormType.PartialPossessionJCT, _
                        FormType.PartialPossessionSBC05, _
                        FormType.PartialPossessionSBCSCOT05, _
                        FormType.PartialPossessionIFC, _
                        FormType.PartialPossessionIC05, _
                        FormType.PartialPossessionICD05, _
                        FormType.PartialPossessionDB05, _
                    FormType.PartialPossessionSBC16, _
                    FormType.PartialPossessionSBCSCOT16, _
                    FormType.PartialPossessionIC16, _
                    FormType.PartialPossessionICD16, _
                    FormType.PartialPossessionDB16

                        intIndex = .GetIssuedForms.GetPartialPossessionByEmployerCount - 1
                        objRecalledForm = .GetIssuedForms.GetPartialPossessionByEmployerAt(intIndex)
                        .GetIssuedForms.RemovePartialPossessionByEmployerAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddPartialPossessionByEmployer(objRecalledForm)

                    ' Only this one section-revision type has its own collection here.
                    Case FormType.RevisionToCompletionDateSectionDB05

                        intIndex = .GetIssuedForms.GetRevisionToCompletionDateSectionCount - 1
                        objRecalledForm = .GetIssuedForms.GetRevisionToCompletionDateSectionAt(intIndex)
                        .GetIssuedForms.RemoveRevisionToCompletionDateSectionAt(intIndex)

                        'remove form level attributes 
                        RemoveIssuedFormAttributes(objRecalledForm, enuFormType)

                        .GetDraftForms.AddRevisionToCompletionDateSection(objRecalledForm)


                End Select

            End With

            'reset contract-level attributes
            If objContract.HasIsRecallable Then
                ' The flag is removed before it is added, so the contract ends up with exactly one
                ' recallable flag, and that flag is set to False.
                objContract.RemoveIsRecallable()
            End If

            objContract.AddIsRecallable(New SchemaBoolean(False))

            ' The reference to the recallable form is cleared, so nothing still points at the form
            ' that has just been recalled.
            If objContract.HasRecallableFormRef Then
                objContract.RemoveRecallableFormRef()
            End If

            ' The recallable form name is cleared in the same way, whichever case ran above.
            If objContract.HasRecallableFormName Then
                objContract.RemoveRecallableFormName()
            End If


            ' This is the moved form for matched types, or Nothing when no case matched.
            Return objRecalledForm

        Catch ex As Exception
            ' A failure returns the same Nothing as an unmatched type, so the caller cannot tell
            ' the two apart.
            Return Nothing
        End Try


    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure	: SetJobIsRecallable
    ' DateTime	: 24/03/2010
    ' Purpose	: Sets the setting based on Job Type
    '---------------------------------------------------------------------------------------
    Public Sub SetJobIsRecallable(ByVal blnIsRecallable As Boolean)
        ' Only stores the flag in the module-level field; the empty handler means any exception is
        ' ignored silently.
        Try
            ' This field is shared by the whole module, so the most recent call decides the value
            ' other code will read.
            m_bIsRecallable = blnIsRecallable

        Catch ex As Exception
        End Try
    End Sub
End Module
