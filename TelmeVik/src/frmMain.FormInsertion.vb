' Prepares contract administration forms for the active job before they are inserted. It checks
' that the job's details and advance-payment state allow a form. It also maps a chosen interim,
' retention or reimbursement kind to a form code and title on a navigator wrapper. The Insert
' functions then pass that wrapper, with m_objActiveProject's contract, to UcActiveJob1.InsertCAF
' and return its result. The two check routines report back through ByRef arguments, so callers
' read the flag and the message together. Option Compare Text makes string comparisons here
' case-insensitive, including the blank-reference test in CheckJobForCompleteness.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CAFgenNavigator.UcActiveJob
Imports CAFProjectStore.ProjectStore
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports CaltaDor
Imports CAFGenData

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private m_intValue As Integer

    ''' <summary>
    ''' Returns a user message and a flag saying whether the advance payment may be edited; it does
    ''' not test for an advance payment itself, and every message states that none is recorded. It
    ''' starts from the permissive case (prompt to record one, bFireEdit True) and then downgrades
    ''' it when the contract already holds forms.
    ''' </summary>
    Private Sub CheckAdvancePaymentStatus(ByRef strMessage As String, ByRef bFireEdit As Boolean)

        strMessage = m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString & " currently has no record of an advance payment. Click 'OK' to record an advance payment in " & m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString
        bFireEdit = True
        ' HasDraftForms is tested first so GetDraftForms is only reached when a draft container
        ' exists, and the child count must be above zero because an empty container still leaves
        ' the field unlocked.
        If (m_objActiveProject.GetContract.HasDraftForms() AndAlso _
            m_objActiveProject.GetContract.GetDraftForms.getDOMNode.ChildNodes.Count > 0) Then
            strMessage = m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString & " has no record of an advance payment. A Statement of Reimbursement can only be added to a job with a recorded advance payment. To unlock the advance payment field, please delete all contract administration forms in " & m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString
            bFireEdit = False
        End If
        ' Runs after the draft check, so when both draft and issued forms exist this message
        ' overwrites the draft one; it drops the "delete all forms" advice because issued forms
        ' keep the field locked regardless.
        If (m_objActiveProject.GetContract.HasIssuedForms AndAlso _
            m_objActiveProject.GetContract.GetIssuedForms.getDOMNode.ChildNodes.Count > 0) Then
            strMessage = m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString & " has no record of an advance payment. A Statement of Reimbursement can only be added to a job with a recorded advance payment."
            bFireEdit = False
        End If
    End Sub

#Region "Contract Administration : Insertion of Forms"
    ''' <summary>
    ''' Fills the wrapper's FormCode and FormTitle for the chosen interim kind, then inserts it;
    ''' declared without an As clause, so its return is typed Object and carries InsertCAF's result
    ''' unchanged. Titles are shared across codes, for example SBC05, SBCSCOT05, IC05, ICD05, SBC16,
    ''' IC16 and ICD16 all use the short interim certificate title, while DB16 takes the payment
    ''' notice title.
    ''' </summary>
    Private Function InsertInterimCertificate(ByVal objNavWrapper As CAFgenNavigator.clsNavWrapper, ByVal enuInterimType As InterimType)
        With objNavWrapper
            If enuInterimType = InterimType.InterimCertificateJCT Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_JCT98
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE
            ElseIf enuInterimType = InterimType.StagePaymentCertificateGeneric Then
                .FormCode = STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC
                .FormTitle = STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC
            ElseIf enuInterimType = InterimType.InterimCertificateSBC05 Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_SBC05
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
            ElseIf enuInterimType = InterimType.InterimCertificateSBCSCOT05 Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
            ElseIf enuInterimType = InterimType.InterimPaymentIFC Then
                .FormCode = STR_FORMCODE_INTERIM_PAYMENT_IFC98
                .FormTitle = STR_FORMNAME_INTERIM_PAYMENT
            ElseIf enuInterimType = InterimType.InterimPaymentIC05 Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_IC05
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
            ElseIf enuInterimType = InterimType.InterimPaymentICD05 Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_ICD05
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
            ElseIf enuInterimType = InterimType.InterimPaymentDB05 Then
                .FormCode = STR_FORMCODE_INTERIM_PAYMENT_DB05
                .FormTitle = STR_FORMNAME_INTERIM_PAYMENT
            ElseIf enuInterimType = InterimType.InterimCertificateSBC16 Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_SBC16
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
            ElseIf enuInterimType = InterimType.InterimPaymentIC16 Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_IC16
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
            ElseIf enuInterimType = InterimType.InterimPaymentICD16 Then
                .FormCode = STR_FORMCODE_INTERIM_CERTIFICATE_ICD16
                .FormTitle = STR_FORMNAME_INTERIM_CERTIFICATE_SHORT
            ElseIf enuInterimType = InterimType.InterimPaymentDB16 Then
                .FormCode = STR_FORMCODE_INTERIM_PAYMENT_DB16
                .FormTitle = STR_FORMNAME_PAYMENT_NOTICE
            End If
        End With
        ' An enum value matching no branch leaves FormCode and FormTitle as the caller set them,
        ' and the wrapper is still passed to InsertCAF.
        Return UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
    End Function
    ''' <summary>
    ''' Same pattern as the interim insert, but the InsertCAF result is returned as
    ''' StatementOfRetentionType. Six of the seven kinds share the statement-of-retention title;
    ''' only the generic kind uses the statement-of-deductions code and title.
    ''' </summary>
    Private Function InsertStatementOfRetention(ByVal objNavWrapper As CAFgenNavigator.clsNavWrapper, ByVal enuRetentionType As RetentionType) As StatementOfRetentionType
        If enuRetentionType = RetentionType.StatementOfRetentionJCT Then
            objNavWrapper.FormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98
            objNavWrapper.FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION
        ElseIf enuRetentionType = RetentionType.StatementOfDeductionsGeneric Then
            objNavWrapper.FormCode = STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC
            objNavWrapper.FormTitle = STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC
        ElseIf enuRetentionType = RetentionType.StatementOfRetentionSBC05 Then
            objNavWrapper.FormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05
            objNavWrapper.FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION
        ElseIf enuRetentionType = RetentionType.StatementOfRetentionSBCSCOT05 Then
            objNavWrapper.FormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05
            objNavWrapper.FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION
        ElseIf enuRetentionType = RetentionType.StatementOfRetentionDB05 Then
            objNavWrapper.FormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_DB05
            objNavWrapper.FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION
        ElseIf enuRetentionType = RetentionType.StatementOfRetentionSBC16 Then
            objNavWrapper.FormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16
            objNavWrapper.FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION
        ElseIf enuRetentionType = RetentionType.StatementOfRetentionDB16 Then
            objNavWrapper.FormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_DB16
            objNavWrapper.FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION
        End If

        ' As in the interim insert, an unmatched retention kind reaches InsertCAF with the
        ' wrapper's existing code and title.
        Return UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
    End Function
    ''' <summary>
    ''' Maps each reimbursement kind to a form code and title and returns InsertCAF's result as
    ''' StatementOfReimbursementType. Titles do not follow the enum names strictly:
    ''' RecordOfReimbursementIC16 and ICD16 keep record form codes but take the statement title, and
    ''' RecordOfReimbursementDB16 receives the statement code and statement title.
    ''' </summary>
    Private Function InsertStatementOfReimbursement(ByVal objNavWrapper As CAFgenNavigator.clsNavWrapper, ByVal enuReimbursementType As ReimbursementType) _
    As StatementOfReimbursementType
        With objNavWrapper
            If enuReimbursementType = ReimbursementType.StatementOfReimbursementJCT Then
                .FormCode = STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.StatementOfReimbursementSBC05 Then
                .FormCode = STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.StatementOfReimbursementSBC16 Then
                .FormCode = STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.StatementOfReimbursementSBCSCOT05 Then
                .FormCode = STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.RecordOfReimbursementIFC Then
                .FormCode = STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_RECORD_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.RecordOfReimbursementIC05 Then
                .FormCode = STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_RECORD_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.RecordOfReimbursementICD05 Then
                .FormCode = STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_RECORD_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.RecordOfReimbursementIC16 Then
                .FormCode = STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.RecordOfReimbursementICD16 Then
                .FormCode = STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.RecordOfReimbursementDB05 Then
                .FormCode = STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_RECORD_OF_REIMBURSEMENT
            ElseIf enuReimbursementType = ReimbursementType.RecordOfReimbursementDB16 Then
                .FormCode = STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16
                .FormTitle = CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
            End If
        End With

        ' Inserted into the active project's contract, as with the other two kinds; the wrapper is
        ' filled in place, so the caller sees the code and title that were set.
        Return UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
    End Function

    ''' <summary>
    ''' Returns True only when the contract has contract conditions with an employer, a contractor
    ''' and a non-empty reference. strExplanation always starts with a header naming the company,
    ''' then gains one line per missing item. Example: employer set, contractor missing, reference
    ''' blank gives False with two lines.
    ''' </summary>
    Private Function CheckJobForCompleteness(ByRef strExplanation As String) As Boolean
        Try
            Dim bReturnValue As Boolean = True

            ' The explanation is reset here rather than appended to, so any text the caller passed
            ' in is discarded.
            strExplanation = "The following information must be entered before the requested form can be added to the '" & m_objActiveProject.GetContract.GetWorks().GetCompanyName().ToString() & "' job." & Microsoft.VisualBasic.vbNewLine & Microsoft.VisualBasic.vbNewLine
            If m_objActiveProject.GetContract().HasContractConditions Then
                If Not m_objActiveProject.GetContract().GetContractConditions().HasEmployer Then
                    bReturnValue = False
                    strExplanation &= "Employer - not yet selected" & Microsoft.VisualBasic.vbNewLine
                End If
                If Not m_objActiveProject.GetContract().GetContractConditions().HasContractor Then
                    bReturnValue = False
                    strExplanation &= "Contractor - not yet selected" & Microsoft.VisualBasic.vbNewLine
                End If
                ' Only an empty reference counts as missing; a reference of spaces passes this
                ' test.
                If m_objActiveProject.GetContract().GetReference().ToString = "" Then
                    bReturnValue = False
                    strExplanation &= "Job reference - not yet entered" & Microsoft.VisualBasic.vbNewLine
                End If
            Else
                ' Without contract conditions the result is False, but no line is added, so the
                ' explanation holds just the header.
                bReturnValue = False
            End If

            ' Ends the explanation with a blank line; the appended empty string adds nothing.
            strExplanation &= Microsoft.VisualBasic.vbNewLine & ""

            Return bReturnValue

        Catch ex As Exception
            ' Any exception while reading the job turns into a False result, with the error text
            ' added after whatever lines were already built, so a partial list may precede it.
            strExplanation &= Microsoft.VisualBasic.vbNewLine & "The job details could not be checked: " & ex.Message & Microsoft.VisualBasic.vbNewLine
            Return False
        End Try
    End Function

#End Region

End Class
