' Attaches PDF metadata to the form PDFs listed in a job XML file. AssignAllMetadata reads the
' project's output directory and the contract reference. For every child of DraftForms and
' IssuedForms it builds a form path and a transmittal path under the CAFs folder and passes both
' to AssignMetadataToForm, which loads the PDF through clsPDFDOM, attaches metadata and saves it.
' Each path is then recorded in the success or failure collection. ReadMetadata and IsNBSCA load a
' PDF the same way to read back what is in it.
Imports System.Xml

Public Class clsCAMetadataCompiler
    '   Short versions of form types
    Private Const STR_SHORT_ARCHITECT_INSTRUCTION As String = "_ArchitectsInstruction_"
    Private Const STR_SHORT_CA_INSTRUCTION As String = "_CAInstruction_"
    ''' <summary>
    ''' Values returned by ElementNameToFormTypeFilePart sit between the contract reference and the
    ''' number, so their leading and trailing underscores give names such as J1_Interim_3.pdf.
    ''' </summary>
    Private Const STR_SHORT_INTERIM As String = "_Interim_"
    Private Const STR_SHORT_RETENTION As String = "_Retention_"
    Private Const STR_SHORT_NOTIFICATION_NSC As String = "_NotificationNSC_"
    Private Const STR_SHORT_MAKE_GOOD_DEFECTS As String = "_MakeGoodDefect_"
    Private Const STR_SHORT_REVISION_TO_COMPLETION As String = "_RevisionToCompletionDate_"
    Private Const STR_SHORT_CLERK_DIRECTION As String = "_ClerkOfWorksDirection_"
    Private Const STR_SHORT_FAIL_TO_PROOF As String = "_FailToProofNSC_"
    Private Const STR_SHORT_PARTIAL_POSSESSION As String = "_Partial_"
    Private Const STR_SHORT_PRACTICAL_COMPLETION_NSC As String = "_PracticalCompletionNSC_"
    Private Const STR_SHORT_PRACTICAL_COMPLETION As String = "_PracticalCompletion_"
    Private Const STR_SHORT_SECTION_COMPLETION As String = "_SectionCompletion_"
    Private Const STR_SHORT_FAIL_TO_COMPLETE As String = "_FailToCompleteNSC_"
    Private Const STR_SHORT_FINAL_CERT As String = "_FinalCertificate_"
    Private Const STR_SHORT_NON_COMPLETION As String = "_NonCompletion_"
    Private Const STR_SHORT_EXTENSION_OF_TIME As String = "_ExtensionTime_"
    Private Const STR_SHORT_REIMBURSEMENT As String = "_Reimbursement_"
    Private Const STR_SHORT_CANCELLATION As String = "_Cancellation_"
    Private Const STR_SHORT_JOB_INSTRUCTION As String = "_JobInstructionReport"
    Private Const STR_SHORT_JOB_ACTIVITY As String = "_JobActivityReport"
    Private Const STR_SHORT_JOB_VALUATION As String = "_JobValuationReport"
    Private Const STR_SHORT_JOB_FINANCIAL As String = "_JobFina"                ' Changed to a partial "Fina" to account for despecific "Financial" in schedule Jtaa then more piecemeal approach employed

    ''' <summary>
    ''' Both are six characters long, matching the Substring(0, 6) comparison in
    ''' ElementNameToFormTypeFilePart.
    ''' </summary>
    Public Const STR_CONTRACTFORM_JCT98 As String = "JCT 98"
    Public Const STR_CONTRACTFORM_SBC05 As String = "SBC 05"

    ''' <summary>
    ''' Reports results by adding paths, not form references, to the caller's collections, so one
    ''' form node adds two entries. An empty path can appear among the failures.
    ''' </summary>
    Public Sub AssignAllMetadata(ByVal jobXMLfilename As String, ByRef colSuccesses As Collection, ByRef colFailures As Collection)
        Try
            Dim jobXML As New XmlDocument
            jobXML.Load(jobXMLfilename)
            Dim projectDirectory As String = getProjectDirectory(jobXML)
            Dim contractNode As XmlNode = jobXML.SelectSingleNode("/Project/Contract")
            Dim jobRef As String = contractNode.Attributes("Reference").Value

            ' Both loops reuse these. When GetFilename cannot build a name it sets them to "",
            ' so the form's paths cannot be loaded and are counted as failures.
            Dim formPDF As String = ""
            Dim transmittalPDF As String = ""

            '   Process draft forms
            Dim draftForms As XmlNodeList = contractNode.SelectNodes("DraftForms/*")
            ' Source and destination paths are the same, so each PDF is overwritten in place with
            ' metadata built from its form node.
            For Each draftFormNode As XmlNode In draftForms
                '   The following variables are set in the GetFilename procedure
                '       so no need to pre-set on DraftHT creation....unless already using them somewhere.....

                '   Derive filename
                GetFilename(jobRef, draftFormNode, projectDirectory, True, formPDF, transmittalPDF)
                '   Apply metadata
                If AssignMetadataToForm(draftFormNode, formPDF, formPDF) Then
                    colSuccesses.Add(formPDF)
                Else
                    colFailures.Add(formPDF)
                End If
                ' The transmittal gets the metadata of the same form node as the form itself.
                If AssignMetadataToForm(draftFormNode, transmittalPDF, transmittalPDF) Then
                    colSuccesses.Add(transmittalPDF)
                Else
                    colFailures.Add(transmittalPDF)
                End If
            Next

            '   Process issued forms
            Dim issuedForms As XmlNodeList = contractNode.SelectNodes("IssuedForms/*")
            ' Same as the draft loop, but GetFilename is told bDraft = False, so no "_D" suffix is
            ' added.
            For Each issuedFormNode As XmlNode In issuedForms
                '   The following variables are set in the GetFilename procedure
                '       so no need to pre-set on DraftHT creation....unless already using them somewhere.....
                '   Derive filename
                GetFilename(jobRef, issuedFormNode, projectDirectory, False, formPDF, transmittalPDF)
                '   Apply metadata
                If AssignMetadataToForm(issuedFormNode, formPDF, formPDF) Then
                    colSuccesses.Add(formPDF)
                Else
                    colFailures.Add(formPDF)
                End If
                If AssignMetadataToForm(issuedFormNode, transmittalPDF, transmittalPDF) Then
                    colSuccesses.Add(transmittalPDF)
                Else
                    colFailures.Add(transmittalPDF)
                End If
            Next
        Catch ex As Exception
            ' A job XML file that cannot be loaded, or a missing Project, Contract, Reference or
            ' OutputDirectory, ends up here. Paths already added to the collections stay there.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Saves back over the source PDF by passing pdfFilename as both the source and the
    ''' destination.
    ''' </summary>
    Public Function AssignMetadataToForm(ByVal sFormRef As String, ByVal jobXMLfilename As String, ByVal pdfFilename As String, Optional ByRef objDdd As clsDocumentDataDictionary = Nothing) As Boolean
        Return AssignMetadataToForm(sFormRef, jobXMLfilename, pdfFilename, pdfFilename, objDdd)
    End Function

    ''' <summary>
    ''' Node-based counterpart of the overload above; it also saves in place.
    ''' </summary>
    Public Function AssignMetadataToForm(ByRef formNode As XmlNode, pdfFilename As String, Optional ByRef objDdd As clsDocumentDataDictionary = Nothing) As Boolean
        Return AssignMetadataToForm(formNode, pdfFilename, pdfFilename, objDdd)
    End Function

    ''' <summary>
    ''' Returns False when the PDF does not load (the function then ends without a Return, giving
    ''' the Boolean default), when attachMetadata reports failure, or on any exception.
    ''' </summary>
    Public Function AssignMetadataToForm(ByVal sFormRef As String, ByVal jobXMLfilename As String, ByVal pdfFilename As String, ByVal saveAsPdfFilename As String, Optional ByRef objDdd As clsDocumentDataDictionary = Nothing) As Boolean
        Try
            Dim pdfDom As New clsPDFDOM
            If pdfDom.load(pdfFilename) Then
                ' Without a dictionary, clsPDFDOM keeps whatever DocumentDataDictionary it already
                ' has.
                If objDdd IsNot Nothing Then
                    pdfDom.DocumentDataDictionary = objDdd
                End If
                If pdfDom.attachMetadata(sFormRef, jobXMLfilename, True) Then
                    Return pdfDom.saveAs(saveAsPdfFilename)
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Success here depends only on loading and saving. The result of attachMetadata is not
    ''' consulted.
    ''' </summary>
    Public Function AssignMetadataToForm(ByRef formNode As XmlNode, pdfFilename As String, saveAsPdfFilename As String, Optional ByRef objDdd As clsDocumentDataDictionary = Nothing) As Boolean
        Try
            Dim pdfDom As New clsPDFDOM
            If pdfDom.load(pdfFilename) Then
                If objDdd IsNot Nothing Then
                    pdfDom.DocumentDataDictionary = objDdd
                End If
                pdfDom.attachMetadata(formNode)
                Return pdfDom.saveAs(saveAsPdfFilename)
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike the AssignMetadataToForm overloads, exceptions from loading are rethrown to the
    ''' caller instead of being turned into a result.
    ''' </summary>
    Public Function ReadMetadata(ByVal pdfFilename As String) As String
        Try
            Dim pdfDom As New clsPDFDOM
            If pdfDom.load(pdfFilename) Then
                Return pdfDom.metadata
            End If
        Catch ex As Exception
            Throw ex
        End Try
        '   If we have not been able to read any metadata from the PDF then fail. Do not try and return a filename derived from the PDF filename
        Return ""
    End Function

    ''' <summary>
    ''' Returns False when the PDF does not load; load exceptions propagate.
    ''' </summary>
    Public Function IsNBSCA(ByVal pdfFilename As String) As Boolean
        Try
            Dim pdfDom As New clsPDFDOM
            If pdfDom.load(pdfFilename) Then
                Return pdfDom.ContainsNBSCAMetadata
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Example: a draft InterimCertificate with reference "J1" and SeqNumber 3 gives
    ''' CAFs\J1_Interim_3_D.pdf and CAFs\J1_Interim_3_D_T.pdf. Issued, it gives J1_Interim_3.pdf.
    ''' Any exception is swallowed and sets both output paths to "".
    ''' </summary>
    Private Sub GetFilename(strJobRef As String, ByRef formElement As XmlNode, projectDir As String, bDraft As Boolean, ByRef strFileName As String, ByRef strTransmittalFilename As String)
        Try
            Dim formCodeNode As XmlNode = formElement.SelectSingleNode("Form")
            Dim formCode As String = formCodeNode.Attributes("FormCode").Value
            ' SeqNumber takes precedence over DraftNumber. If neither is present the number part
            ' stays empty, e.g. J1_Interim_.pdf.
            Dim seqOrDraftNum As String = ""
            Dim seqNumElement As XmlNode = formElement.SelectSingleNode("SeqNumber")
            If Not bDraft Then
                If seqNumElement IsNot Nothing Then
                    seqOrDraftNum = seqNumElement.InnerText
                Else
                    ' With no SeqNumber, draft and issued forms are named alike, e.g. DraftNumber
                    ' 2 gives J1_Interim_D2.pdf.
                    Dim draftNumElement As XmlNode = formElement.SelectSingleNode("DraftNumber")
                    If draftNumElement IsNot Nothing Then
                        seqOrDraftNum = "D" & draftNumElement.InnerText
                    End If
                End If
            Else
                If seqNumElement IsNot Nothing Then
                    ' Drafts that already have a sequence number are told apart from the issued
                    ' form by the "_D" suffix.
                    seqOrDraftNum = seqNumElement.InnerText & "_D"
                Else
                    Dim draftNumElement As XmlNode = formElement.SelectSingleNode("DraftNumber")
                    If draftNumElement IsNot Nothing Then
                        seqOrDraftNum = "D" & draftNumElement.InnerText
                    End If
                End If
            End If

            ' An unmapped element name gives "", so the reference runs straight into the number,
            ' e.g. J1 and 3 give J13.pdf.
            Dim strCAFname As String = ElementNameToFormTypeFilePart(formElement.Name, formCode)
            Dim formsDir As String = IO.Path.Combine(projectDir, "CAFs")
            ' The transmittal name is the form name with "_T" before the extension.
            strTransmittalFilename = IO.Path.Combine(formsDir, strJobRef & strCAFname & seqOrDraftNum & "_T.pdf")
            strFileName = IO.Path.Combine(formsDir, strJobRef & strCAFname & seqOrDraftNum & ".pdf")
        Catch ex As Exception
            ' Reached when, for example, the Form child or its FormCode attribute is missing.
            strFileName = ""
            strTransmittalFilename = ""
        End Try
    End Sub

    Private Function ElementNameToFormTypeFilePart(ElementName As String, FormCode As String) As String
        Select Case ElementName
            Case "ArchitectsInstruction" : Return STR_SHORT_ARCHITECT_INSTRUCTION
            Case "InterimCertificate" : Return STR_SHORT_INTERIM
            Case "StatementOfRetention" : Return STR_SHORT_RETENTION
            Case "CertificateOfCompletionOfMakingGoodDefects" : Return STR_SHORT_MAKE_GOOD_DEFECTS
            Case "ClerkOfWorksDirection" : Return STR_SHORT_CLERK_DIRECTION
            Case "StatementOfReimbursement" : Return STR_SHORT_REIMBURSEMENT
            Case "FailureToCompleteNSCWorks" : Return STR_SHORT_FAIL_TO_COMPLETE
            Case "FailureToProvideProofOfPaymentToNSC" : Return STR_SHORT_FAIL_TO_PROOF
            Case "NotificationToNSC" : Return STR_SHORT_NOTIFICATION_NSC
            Case "PracticalCompletionNSCWorks" : Return STR_SHORT_PRACTICAL_COMPLETION_NSC
            Case "RevisionToCompletionDate"
                '   In JCT 98 or SBC 05, filenaming logic is different.
                If FormCode.Length >= 6 AndAlso (FormCode.Substring(0, 6) = STR_CONTRACTFORM_JCT98 OrElse FormCode.Substring(0, 6) = STR_CONTRACTFORM_SBC05) Then
                    Return STR_SHORT_REVISION_TO_COMPLETION
                Else
                    Return STR_SHORT_EXTENSION_OF_TIME
                End If
            Case "FinalCertificate" : Return STR_SHORT_FINAL_CERT
            Case "PartialPossessionByEmployer" : Return STR_SHORT_PARTIAL_POSSESSION
            Case "CertificateOfNonCompletion" : Return STR_SHORT_NON_COMPLETION
            Case "CertificateOfPracticalCompletion" : Return STR_SHORT_PRACTICAL_COMPLETION
            Case "CancellationNonCompletion" : Return STR_SHORT_CANCELLATION
            Case Else
                ' Unrecognised element names add nothing to the file name.
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Reads OutputDirectory from the root Project element. A missing attribute throws, and the
    ''' exception reaches AssignAllMetadata's caller.
    ''' </summary>
    Private Function getProjectDirectory(ByRef jobXML As XmlDocument) As String
        Return FormatDirectory(jobXML.SelectSingleNode("/Project").Attributes("OutputDirectory").Value)
    End Function

    Private Function FormatDirectory(ByVal directory As String) As String
        ' Replace collapses only pairs, so a run of four backslashes needs two passes. The test is
        ' on the first occurrence: a path starting with a doubled backslash, such as a network
        ' share, gives index 0 and is left unchanged throughout.
        While directory.IndexOf("\\") > 1
            directory = directory.Replace("\\", "\")
        End While
        ' Guarantees a trailing separator, e.g. "C:\\out" becomes "C:\out\".
        If Not directory.EndsWith("\") Then
            directory = directory & "\"
        End If
        Return directory
    End Function
End Class
