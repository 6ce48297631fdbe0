Option Compare Text

Imports System.Resources

Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CAFgenNavigator
Imports CaltaDor

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region " I "
    ''' <summary>
    ''' Returns True when the forms were inserted and the job saved, with the kept form's editor tab
    ''' opened where there is one, or when a reimbursement choice sent the user to the job editor
    ''' instead. Returns False when the user cancels a prompt, or when a reimbursement or record of
    ''' reimbursement is picked without an advance payment and the job editor is not forced. It also
    ''' returns False when the save reports failure or when the editor tab cannot be opened.
    ''' objNavWrapper brings in the chosen form's code and title and is passed to every insert call.
    ''' </summary>
    Private Function InsertWithPaymentPackageLogic(ByVal objNavWrapper As clsNavWrapper) As Boolean
        ' Starts True so that branches which insert without asking go straight on to the save: the
        ' NSC notification, the IFC and IC interim forms when there is no advance payment, and
        ' Case Else. Each declined prompt, and each advisory path that does not force the job
        ' editor, sets it False so that nothing is saved.
        Dim bProceedOK As Boolean = True
        ' Filled by CheckAdvancePaymentStatus in the reimbursement branches and shown unchanged as
        ' the prompt text. Only one Case runs per call, so a value never carries over from one
        ' branch to another.
        Dim strFirmAdvisoryMessage As String = ""
        ' Holds the object returned for the form the user actually chose, never for a partner
        ' added with it, and it decides what is selected and opened after the save. It stays
        ' Nothing in the NSC notification branch, in every cancelled branch and in the advisory
        ' branches, and then no editor tab is opened.
        Dim oNewCafXml As Object = Nothing
        ' Left at its default of False unless CheckAdvancePaymentStatus sets it. When it is True
        ' and the user clicks OK, the method opens the job editor and returns at once without
        ' inserting anything.
        Dim bForceJobEditor As Boolean

        'INFO Some forms can be drafted in conjunction with others (on the grounds that, by law, they must only be processed together).
        'INFO Does the current CAF object form part of any such "Document Packages"?
        Dim strTitle As String = objNavWrapper.FormTitle
        ' The code and title are captured before any insert so that they can be written back to
        ' the wrapper once the Select Case finishes, whatever the insert calls leave in those
        ' properties.
        Dim strSupersedesCAFCode As String = objNavWrapper.FormCode                 'Store the Type.

        ' Holds the same value as strSupersedesCAFCode. It is only used to choose the branch
        ' below, while strSupersedesCAFCode is kept for the restore afterwards.
        Dim strFormTypeCode As String
        strFormTypeCode = objNavWrapper.FormCode

        ' Cases are tested from the top and the first matching constant wins. Every branch that
        ' builds a package adds the certificate or payment form first, through InsertCAF when that
        ' is the chosen form or through InsertInterimCertificate when it is a partner, and then
        ' the retention or reimbursement forms, all between m_bInsertingCAFs = True and False.
        Select Case strFormTypeCode
            ' A generic statement of deductions is always paired with a generic stage payment
            ' certificate, whatever the advance-payment state of the contract. The deductions
            ' statement comes from InsertStatementOfRetention with the
            ' StatementOfDeductionsGeneric type, and because it is the chosen form, its result is
            ' the one stored in oNewCafXml.
            Case STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC

                ' Only OK goes on to insert. Cancel, or closing the box (which an OKCancel message
                ' box reports as Cancel), leads to the Else branch, where nothing is inserted.
                If MessageBox.Show(
                    "A " & STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC & _
                    " must be drafted in association with a " & STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC & "." & vbCrLf & _
                    "Click OK to add both to your active job.", _
                    CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                    'INFO Generate a generic stage payment certificate to complement the SoD.
                    m_bInsertingCAFs = True
                    ' The certificate's return value is not kept because here it is only the
                    ' partner. It goes in before the deductions statement, so the
                    ' certificate-first order holds in this branch too.
                    InsertInterimCertificate(objNavWrapper, InterimType.StagePaymentCertificateGeneric)
                    oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfDeductionsGeneric)
                    ' Cleared straight after the last insert, so the flag is True only while this
                    ' package is being built.
                    m_bInsertingCAFs = False

                Else
                    ' A declined package inserts nothing. The wrapper is still restored below, and
                    ' the method returns False without saving.
                    bProceedOK = False
                End If


            ' Mirror image of the case above. The generic stage payment certificate is the chosen
            ' form, so it is inserted through InsertCAF with its result kept, and the statement of
            ' deductions is added as its partner with the result discarded. For example, picking
            ' this form and clicking OK adds two new forms, and the certificate is the one opened
            ' after the save.
            Case STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC

                If MessageBox.Show(
                    "A " & STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC & _
                    " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC & "." & vbCrLf & _
                    "Click OK to add both to your active job.", _
                    CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                    'INFO Generate an SoR/Deductions to complement the generic stage payment certificate.
                    m_bInsertingCAFs = True
                    ' InsertCAF receives the wrapper, the active contract and False. Every package
                    ' branch passes False here, while Case Else passes True.
                    oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                    InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfDeductionsGeneric)
                    m_bInsertingCAFs = False

                Else
                    bProceedOK = False
                End If

            ' For the JCT98 interim certificate, an advance payment on the contract makes the
            ' package three forms (certificate, reimbursement, retention). Without one it is two
            ' forms (certificate, retention).
            Case STR_FORMCODE_INTERIM_CERTIFICATE_JCT98

                ' The contract is read through m_objActiveProject.GetContract and tested once, and
                ' the result picks which of the two prompts follows, along with its set of
                ' inserts.
                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE & _
                        " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        ' In the certificate-led branches the reimbursement is added before the
                        ' retention. The retention-led branches further down add retention first.
                        ' The results of both partners are discarded.
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementJCT)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionJCT)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' Two-form path: the prompt names only the retention statement, and no
                    ' reimbursement is inserted.
                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE & _
                        " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionJCT)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' Same shape as the JCT98 certificate branch, but the prompt uses the short
            ' certificate name and every helper gets the SBC05 variant of its type, so the whole
            ' package stays within one contract family.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_SBC05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & _
                        " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        ' The SBC05 reimbursement and retention types keep the partner forms in
                        ' the same family as the chosen certificate.
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBC05)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & _
                        " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' SBC16 certificate, handled like the SBC05 branch with the SBC16 types. For example,
            ' with an advance payment and OK, three forms are added, and the certificate returned
            ' by InsertCAF is the one opened after the save.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_SBC16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                      "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & _
                      " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                      "Click OK to add all three to your active job.", _
                      CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        ' Partner forms whose results are not kept: SBC16 reimbursement first,
                        ' then SBC16 retention.
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBC16)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                      "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & _
                      " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                      "Click OK to add both to your active job.", _
                      CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' SBCSCOT05 certificate, following the same two-way choice between a three-form
            ' package with an advance payment and a two-form package without one.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                      "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & _
                      " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                      "Click OK to add all three to your active job.", _
                      CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBCSCOT05)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBCSCOT05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & _
                        " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR/SoP to complement the IC.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBCSCOT05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' Here the statement of retention is the chosen form. It is therefore added by
            ' InsertStatementOfRetention rather than InsertCAF, and that helper's result is the
            ' one kept. The certificate added before it is only a partner.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IC/SoP to complement the SoR.
                        m_bInsertingCAFs = True
                        ' InterimCertificateJCT matches the JCT retention type, so both forms
                        ' belong to the same contract family.
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateJCT)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionJCT)
                        ' In a retention-led package the reimbursement goes last, after the
                        ' retention form whose object is kept.
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementJCT)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' Without an advance payment only the certificate and the retention statement
                    ' are added. The retention is still the form opened after the save.
                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IC/SoP to complement the SoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateJCT)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionJCT)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' SBC05 statement of retention: the same pattern as the JCT98 branch, using the short
            ' certificate name in the prompt and the SBC05 types throughout.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBC05)
                        ' The retention statement's result is kept. For example, after OK on a job
                        ' with an advance payment, the SBC05 retention statement, not the
                        ' certificate or the reimbursement, is the form selected and opened after
                        ' the save.
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC05)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBC05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBC05)
                        ' Two-form SBC05 path. The certificate is added first and discarded, and
                        ' the retention statement is kept.
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' SBC16 statement of retention, with the same three-form or two-form choice using the
            ' SBC16 types.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBC16)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC16)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBC16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBC16)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' SBCSCOT05 statement of retention, with the same three-form or two-form choice using
            ' the SBCSCOT05 types.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBCSCOT05)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBCSCOT05)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBCSCOT05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBCSCOT05)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBCSCOT05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' With an advance payment, picking the JCT98 reimbursement statement builds the full
            ' three-form package. The result of InsertStatementOfReimbursement, which is added
            ' last, is the one kept for editing.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE & " and a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateJCT)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionJCT)
                        ' The reimbursement is the chosen form, so its helper's result goes into
                        ' oNewCafXml, while the certificate and retention results are dropped.
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementJCT)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' Without an advance payment no package is offered. CheckAdvancePaymentStatus
                    ' supplies both the message text and whether the job editor must be opened,
                    ' and no form is inserted on any outcome of this path.
                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    ' OK does nothing on its own unless bForceJobEditor is set. OK without it, or
                    ' Cancel, both end with bProceedOK set to False.
                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            ' OpenJobEditor is called with False. Returning right after it skips
                            ' writing the code and title back to the wrapper and skips the save,
                            ' while still reporting True.
                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            ' Reached when the user clicked OK but the job editor is not forced.
                            ' The message was advisory only, and the method will return False with
                            ' nothing inserted or saved.
                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' SBC05 reimbursement statement, handled like the JCT98 one. For example, on a job
            ' without an advance payment, if the user clicks OK and CheckAdvancePaymentStatus left
            ' bForceJobEditor False, bProceedOK becomes False, no save runs and the method returns
            ' False.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBC05)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC05)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBC05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' The same advisory check as in the JCT98 reimbursement branch. Its two
                    ' outputs decide between opening the job editor and doing nothing.
                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' SBC16 variant. When the advisory forces the job editor and the user clicks OK, the
            ' editor opens and True is returned even though no form was inserted.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                      "A " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                      "Click OK to add all three to your active job.", _
                      CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBC16)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBC16)
                        ' The reimbursement result is kept, while the SBC16 certificate and
                        ' retention partners added before it are not.
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBC16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False
                    End If

                End If

            ' SBCSCOT05 reimbursement statement, with the same package or advisory split.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimCertificateSBCSCOT05)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionSBCSCOT05)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.StatementOfReimbursementSBCSCOT05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' No advance payment: the advisory path runs, and this branch inserts nothing.
                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False
                        End If

                    Else

                        bProceedOK = False
                    End If

                End If

            ' IFC98 interim payment. With an advance payment it is paired only with a record of
            ' reimbursement and no retention form. Without one it is inserted alone, with no
            ' prompt, and goes on to the save.
            Case STR_FORMCODE_INTERIM_PAYMENT_IFC98

                'INFO PA9 and SoR/Deductions together are a complete package in themselves.

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_PAYMENT & " must be drafted in association with a " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an RoR/Deductions to complement the PA9.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        ' RecordOfReimbursementIFC is passed to the same helper used for
                        ' statements of reimbursement, so the type value alone selects which form
                        ' is built.
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementIFC)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' No question is asked here, so bProceedOK stays True and the form is saved
                    ' and opened like a stand-alone form.
                    oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)

                End If

            ' IC05 certificate, following the IFC98 pattern: a record of reimbursement joins it
            ' only when the contract has an advance payment.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_IC05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then
                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " must be drafted in association with a " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementIC05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' Inserted on its own with its result kept, so after the save it is selected
                    ' and opened for editing.
                    oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)

                End If

            ' ICD05 certificate, with the same choice between a two-form package and a lone insert
            ' using the ICD05 reimbursement type.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_ICD05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then
                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " must be drafted in association with a " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementICD05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)

                End If

            ' IC16 certificate, with the same two-way choice as IC05 using the IC16 reimbursement
            ' type.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_IC16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then
                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementIC16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)

                End If

            ' ICD16 certificate, with the same two-way choice using the ICD16 reimbursement type.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_ICD16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then
                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementICD16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)

                End If

            ' IFC98 record of reimbursement. With an advance payment the interim payment is added
            ' first and the record, returned by the reimbursement helper, is kept. Without one the
            ' advisory path runs and nothing is inserted.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98

                'INFO RoR/SoD is a complete package in itself.
                'INFO So can PA9/SoD, as long as the job has actually been cleared by the DA's comments on the PA9 (or [rarely] only ever involved a PA10).

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_PAYMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate a PA9/Deductions to complement the RoR.
                        m_bInsertingCAFs = True
                        ' InterimType.InterimPaymentIFC gives the partner payment form from the
                        ' same family. Its result is not kept.
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentIFC)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementIFC)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    ' The advisory check replaces the package when the contract has no advance
                    ' payment.
                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view/main screen is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False
                    End If

                End If

            ' IC05 record of reimbursement. InterimPaymentIC05 is passed to
            ' InsertInterimCertificate, so the partner is the IC05 payment form, and the record is
            ' the form kept for editing.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoD/SoR to complement the RoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentIC05)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementIC05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view/main screen is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' ICD05 record of reimbursement, with the same payment-plus-record package or the
            ' advisory path.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoD/SoR to complement the RoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentICD05)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementICD05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' IC16 record of reimbursement. With an advance payment the IC16 payment form is added
            ' first and the record kept, and otherwise the advisory path runs.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentIC16)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementIC16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' ICD16 record of reimbursement, with the same split using the ICD16 types.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentICD16)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementICD16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' The NSC notification is a single form and is never prompted for. It is inserted, and
            ' the wrapper's NSCID is then recorded on its payment element.
            Case STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98

                Dim objPayment As NSCPaymentType

                ' DirectCast throws InvalidCastException if InsertCAF returns anything other than
                ' a NotificationToNSCType, and a Nothing result fails at GetNSCPayment. In both
                ' cases the insert has already happened. oNewCafXml is not set, so after the save
                ' nothing is opened for editing.
                objPayment = DirectCast(Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False), NotificationToNSCType).GetNSCPayment()
                ' AddNSCID is given an Altova SchemaString built from the NSCID that the wrapper
                ' brought in from the navigator.
                objPayment.AddNSCID(New Altova.Types.SchemaString(objNavWrapper.NSCID))

            ' DB05 interim payment. Retention is always part of the package, and a record of
            ' reimbursement is added as a third form only with an advance payment. Unlike the IFC
            ' and IC interim forms, it is never inserted alone.
            Case STR_FORMCODE_INTERIM_PAYMENT_DB05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_PAYMENT & " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & " and a " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an RoR/SoR to complement the DB5.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        ' The reimbursement record goes in before the retention statement, and the
                        ' results of both are discarded.
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementDB05)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "An " & STR_FORMNAME_INTERIM_PAYMENT & " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR to complement the DB5.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' DB05 statement of retention. The interim payment is added first, the retention is
            ' kept, and with an advance payment a DB05 record of reimbursement follows.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_DB05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_PAYMENT & " and a " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IP/RoR to complement the SoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentDB05)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB05)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementDB05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If
                Else

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_PAYMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IP to complement the SoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentDB05)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' DB05 record of reimbursement. With an advance payment all three DB05 forms are added
            ' and the record is kept. Without one, the advisory path decides between the job
            ' editor and doing nothing.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & " must be drafted in association with an " & STR_FORMNAME_INTERIM_PAYMENT & " and a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IP/SoD to complement the RoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentDB05)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB05)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementDB05)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' DB16 interim payment, built the same way as the DB05 one. The prompt names the form
            ' through STR_FORMNAME_PAYMENT_NOTICE.
            Case STR_FORMCODE_INTERIM_PAYMENT_DB16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then
                    If MessageBox.Show(
                        "A " & STR_FORMNAME_PAYMENT_NOTICE & " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an RoR/SoR to complement the PN.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementDB16)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_PAYMENT_NOTICE & " must be drafted in association with a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an SoR to complement the PN.
                        m_bInsertingCAFs = True
                        oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, m_objActiveProject.GetContract, False)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' DB16 reimbursement. The advance-payment path adds the payment, retention and
            ' reimbursement forms with DB16 types and keeps the last one. Otherwise the advisory
            ' path runs.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & " must be drafted in association with a " & STR_FORMNAME_PAYMENT_NOTICE & " and a " & STR_FORMNAME_STATEMENT_OF_RETENTION & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IP/SoD to complement the RoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentDB16)
                        InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB16)
                        oNewCafXml = InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementDB16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    CheckAdvancePaymentStatus(strFirmAdvisoryMessage, bForceJobEditor)

                    If MessageBox.Show(strFirmAdvisoryMessage, CAFgenConsts.modPublicValues.ProductName, _
                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        If bForceJobEditor Then

                            OpenJobEditor(False)

                            ' Ensure no further action in job view is undertaken
                            InsertWithPaymentPackageLogic = True
                            Exit Function

                        Else

                            bProceedOK = False

                        End If

                    Else

                        bProceedOK = False

                    End If

                End If

            ' DB16 statement of retention. The payment form is added first, the retention is kept,
            ' and the DB16 reimbursement is added only with an advance payment.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_DB16

                If DoesJobHaveAnyAdvancePayment(m_objActiveProject.GetContract) Then

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with a " & STR_FORMNAME_INTERIM_PAYMENT & " and a " & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & "." & vbCrLf & _
                        "Click OK to add all three to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IP/RoR to complement the SoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentDB16)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB16)
                        InsertStatementOfReimbursement(objNavWrapper, ReimbursementType.RecordOfReimbursementDB16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                Else

                    If MessageBox.Show(
                        "A " & STR_FORMNAME_STATEMENT_OF_RETENTION & " must be drafted in association with an " & STR_FORMNAME_INTERIM_PAYMENT & "." & vbCrLf & _
                        "Click OK to add both to your active job.", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                        'INFO Generate an IP to complement the SoR.
                        m_bInsertingCAFs = True
                        InsertInterimCertificate(objNavWrapper, InterimType.InterimPaymentDB16)
                        oNewCafXml = InsertStatementOfRetention(objNavWrapper, RetentionType.StatementOfRetentionDB16)
                        m_bInsertingCAFs = False

                    Else
                        bProceedOK = False
                    End If

                End If

            ' Any code not listed is handled as a stand-alone form. It is inserted without a
            ' prompt, with True as the third InsertCAF argument, and its result is kept so that it
            ' is opened for editing after the save.
            Case Else

                oNewCafXml = Me.UcActiveJob1.InsertCAF(objNavWrapper, Me.m_objActiveProject.GetContract, True)     'don't add this form without its partner.

        End Select

        'TASK Now, Any lingering filters that came into play during CAF selection need to be reset, ready for next form selection.
        objNavWrapper.FormCode = strSupersedesCAFCode
        ' Both properties are written back even when the user cancelled, so the wrapper leaves
        ' with the code and title it had on entry. Only the forced job-editor returns above skip
        ' this.
        objNavWrapper.FormTitle = strTitle

        'Project Store is established and (possibly) now populated with all necessary CAF PDF affiliations for ISS... save it...
        If bProceedOK Then

            'INFO Need to save the just-added CAF to the Job in case the user clicks Cancel on the editor, rather than "Submit to ISS"
            Dim blnSaveOK As Boolean
            ' blnSaveOK starts False, so the block below runs only if SaveProject reports success
            ' through it. The forms are already in the job at this point, and the save happens
            ' before any editor is opened.
            SaveProject(False, True, blnSaveOK, False)
            'WORKAROUND ISSUE 1016
            If blnSaveOK Then
                ' Hidden once the save succeeds. It stays hidden even if opening the editor tab
                ' fails below.
                pnlToolBar.Visible = False
                'INFO (Note, this logic is only applied if the form chosen is the one that can stand alone (others treat the insertion as a supplementary document and do not open it for editing)
                If Not oNewCafXml Is Nothing Then
                    ' The kept form is selected in the active job before its editor tab is opened.
                    ' For example, after picking an SBC05 statement of retention with OK,
                    ' oNewCafXml is the retention statement, so it is selected and opened rather
                    ' than the certificate or reimbursement added with it.
                    SelectFormInActiveJob(oNewCafXml)
                    ' When OpenFormEditorTab returns False, the user is told and False is
                    ' returned, although the save above has already stored the new forms in the
                    ' job.
                    If Not OpenFormEditorTab(oNewCafXml) Then
                        MessageBox.Show("Could not open form for editing", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
                        InsertWithPaymentPackageLogic = False

                        Exit Function
                    End If
                End If

                ' Success also covers oNewCafXml being Nothing, as in the NSC notification branch,
                ' where the job is saved and True is returned without opening an editor.
                InsertWithPaymentPackageLogic = True
                Exit Function
            End If

        End If

        ' Reached when bProceedOK is False, after a declined prompt or an unforced advisory, or
        ' when the save did not report success. The wrapper has already been restored above.
        InsertWithPaymentPackageLogic = False

    End Function

#End Region

End Class
