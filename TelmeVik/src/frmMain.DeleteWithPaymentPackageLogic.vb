' Asks the user to confirm deleting the form selected in the active job and, for payment forms
' that belong to a package, deletes the companion forms too. The form code picks a Select Case
' branch. Most branches then call DoesJobHaveAnyAdvancePayment on the project's contract, which
' decides whether the package has two or three members. On a Yes answer, the selected form is
' deleted first, and each companion's reference is then found through ProjectStore.GetFormRef
' using the selected job ID, the companion's form code and the same form number. Option Compare
' Text makes the string tests below, including the Select Case on form codes and the empty-title
' check, compare without regard to letter case.
Option Compare Text

Imports CAFgenConsts
Imports CaltaDor

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "functions - private"

    ''' <summary>
    ''' Returns False only when the user answers No to a confirmation prompt. It returns True when
    ''' the user confirms, and also on the branches that delete or do nothing without asking. All
    ''' work happens inside one Select Case, so exactly one branch runs per call, and every deletion
    ''' goes through DeleteCAF with a reference held in strFormRef.
    ''' </summary>
    Private Function DeleteWithPaymentPackageLogic() As Boolean
        '--- returns true, if the form DELETE was confirmed
        Const DELETECONFIRMED As Boolean = True
        ' Assigned only in the Else arm of a confirmation prompt, so a No answer is the only thing
        ' that changes the result away from DELETECONFIRMED.
        Const DONOTDELETE As Boolean = False

        ' Fetched once before the Select Case and reused by every DoesJobHaveAnyAdvancePayment
        ' call, so each branch tests the same contract object.
        Dim objContract As ContractType
        Dim strJobTitle As String
        Dim strFormCode As String
        Dim strFormTitle As String
        Dim strFormNumber As String
        ' Starts as the selected form's reference and is reassigned to each companion's reference
        ' in turn, so it holds the last form looked up, not the one the user picked.
        Dim strFormRef As String

        ' Sets the default result first, so any path that never reaches an Else prompt arm,
        ' including those that delete without asking, reports a confirmed delete.
        DeleteWithPaymentPackageLogic = DELETECONFIRMED

        ' Read even for form codes that reach Case Else, where the contract is not used.
        objContract = m_objActiveProject.GetContract()

        ' The job title comes from the job explorer control, while the code, title, number and
        ' reference of the form come from the active job control; all five are captured before any
        ' deletion changes what those controls show.
        strJobTitle = UcJobExplorer1.SelectedJobTitle
        strFormCode = UcActiveJob1.SelectedFormCode
        strFormTitle = UcActiveJob1.SelectedFormTitle
        strFormNumber = UcActiveJob1.SelectedFormNo
        ' The reference identifies the exact form the user selected; the code and number are the
        ' values used to find its companions later.
        strFormRef = UcActiveJob1.SelectedFormRef

        ' With Option Compare Text, this catches an empty title, and the prompt then shows the
        ' placeholder text instead of an empty name between "from" and "?".
        If strJobTitle = "" Then
            Using New Font("Arial", 14)
                strJobTitle = "untitled job"
            End Using
        End If

        ' Each Case compares the selected code with one form-code constant; codes that match none
        ' of them fall to Case Else, which deletes only the selected form. A new paired form type
        ' needs its own Case here or it will be deleted alone.
        Select Case strFormCode

            ' An interim certificate of this family always pulls in its retention statement; when
            ' the contract has an advance payment, the reimbursement statement joins the package
            ' and three forms are removed instead of two.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_JCT98
                ' Evaluated only after the form code is known, so the package size is decided per
                ' form type and per contract at the moment of deletion.
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    ' The prompt text lists the companions that will go, so it must stay in step
                    ' with the DeleteCAF calls in the Yes arm below; here two extra forms are
                    ' named because two extra forms are deleted.
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' The selected form is selected by its reference and then deleted while
                        ' strFormRef still holds that reference; reordering these lines after the
                        ' GetFormRef call would delete the wrong form.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        ' Companions are matched by the same form number, so for selected
                        ' certificate number "3" this looks up retention statement "3" in the
                        ' current job, not the latest or any other number.
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, strFormNumber)
                        ' Deletes the retention statement found above; its reference replaces the
                        ' certificate's in strFormRef, which the certificate no longer needs
                        ' because it is already gone.
                        DeleteCAF(strFormRef)
                        ' The second lookup for the same number adds the reimbursement statement,
                        ' giving three DeleteCAF calls in total on this path.
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, strFormNumber)
                        ' Last step of the three-form package: selected certificate, then
                        ' retention, then reimbursement.
                        DeleteCAF(strFormRef)
                    Else
                        ' Answering No leaves all three forms untouched and reports the cancel to
                        ' the caller.
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    ' Only delete one CAF
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' With no advance payment, only the certificate and its retention
                        ' statement are deleted, in that order, through two DeleteCAF calls.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        ' The No answer on the two-form prompt has the same effect as on the
                        ' three-form one: nothing is deleted and False is returned.
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' Same package rules as the JCT98 certificate above, but the companion lookups use the
            ' SBC05 retention and reimbursement codes, so forms of one contract family never pull
            ' in another family's forms.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_SBC05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' As in every confirmed branch, the selected form goes first, before
                        ' strFormRef is reused for companions.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        ' Lookup key for the example of number "5": selected job ID, SBC05
                        ' retention code, "5".
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, strFormNumber)
                        ' Third deletion on the advance-payment path for SBC05.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    ' Only delete one CAF
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Two-form path for SBC05 when the contract has no advance payment.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, strFormNumber)
                        ' Only the retention statement follows the certificate here; no
                        ' reimbursement lookup is made on this path.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBC16 certificates follow the same two-or-three form rule, with SBC16 companion
            ' codes used for both lookups.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_SBC16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Select and delete the chosen certificate before its reference is
                        ' overwritten.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        ' Retention lookup shares the certificate's number, for example "2" finds
                        ' retention "2".
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16, strFormNumber)
                        ' Reimbursement statement is the third form removed when an advance
                        ' payment exists.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    ' Only delete one CAF
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Without an advance payment the SBC16 package is the certificate plus its
                        ' retention statement.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBCSCOT05 certificates repeat the pattern with their own family's retention and
            ' reimbursement codes.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Order matters as elsewhere: the selected form is deleted while
                        ' strFormRef still holds its reference.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05, strFormNumber)
                        ' Completes the three-form SBCSCOT05 package.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    ' Only delete one CAF
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Two-form SBCSCOT05 path used when DoesJobHaveAnyAdvancePayment returned
                        ' False.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' The generic stage payment certificate is paired with its statement of deductions
            ' regardless of advance payments, so this branch has no DoesJobHaveAnyAdvancePayment
            ' check and always deletes two forms on Yes.
            Case STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC
                If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                        & strJobTitle & "?" & vbCrLf _
                        & "This will also delete the associated " _
                        & STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC & ".", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                    ' Certificate first, then the deductions statement with the same number, for
                    ' example stage payment "4" and deductions "4".
                    UcActiveJob1.SelectForm(strFormRef)
                    DeleteCAF(strFormRef)
                    strFormRef = ProjectStore.GetFormRef _
                            (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC, strFormNumber)
                    DeleteCAF(strFormRef)
                Else
                    ' The No answer cancels both deletions and returns False.
                    DeleteWithPaymentPackageLogic = DONOTDELETE
                End If

            ' Deleting a retention statement works from the other side of the same package: the
            ' companions are now the interim certificate and, with an advance payment, the
            ' reimbursement statement.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    ' The prompt names the interim certificate and reimbursement statement,
                    ' matching the two lookups in the Yes arm.
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' The retention statement selected by the user goes first, then its
                        ' certificate and reimbursement statement with the same number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        ' Finds the certificate that owns this retention statement by number;
                        ' retention "3" leads to certificate "3".
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, strFormNumber)
                        ' Three forms removed in total, the same set as when the certificate
                        ' itself is deleted, though in a different order.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    ' Without an advance payment the retention statement and its certificate make
                    ' up the whole package.
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                                = Windows.Forms.DialogResult.Yes Then

                        ' This path selects the form by code and number instead of by reference;
                        ' DeleteCAF on the next line still uses the reference captured from
                        ' UcActiveJob1 at the start.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, strFormNumber)
                        ' Second and last deletion on this path: the certificate matching the
                        ' retention statement's number.
                        DeleteCAF(strFormRef)

                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBC05 retention statement: the prompt uses the short certificate name, and the
            ' lookups use SBC05 codes.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Selected retention statement first, then certificate, then
                        ' reimbursement, all with the same number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, strFormNumber)
                        ' Completes the SBC05 package when an advance payment exists.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                                = Windows.Forms.DialogResult.Yes Then

                        ' Selection by code and number, followed by deletion of the reference read
                        ' at the start of the function.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, strFormNumber)
                        ' Certificate lookup for the SBC05 two-form case.
                        DeleteCAF(strFormRef)

                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBC16 retention statement, handled like the SBC05 one but with SBC16 codes.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Selected form first; strFormRef is reassigned only after this deletion.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBC16, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16, strFormNumber)
                        ' Reimbursement statement deleted last on the SBC16 advance-payment path.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                                = Windows.Forms.DialogResult.Yes Then

                        ' The no-advance path again selects by code and number before the two
                        ' deletions.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBC16, strFormNumber)
                        DeleteCAF(strFormRef)

                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBCSCOT05 retention statement, with lookups restricted to SBCSCOT05 codes.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Three deletions in order: retention, certificate, reimbursement.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                                = Windows.Forms.DialogResult.Yes Then

                        ' Two-form SBCSCOT05 path: the retention statement and its certificate.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05, strFormNumber)
                        DeleteCAF(strFormRef)

                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' Reverse of the stage payment case: deleting the deductions statement also removes
            ' the stage payment certificate with the same number, and no advance-payment check is
            ' made.
            Case STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC
                If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                        & strJobTitle & "?" & vbCrLf _
                        & "This will also delete the associated " _
                        & STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC & ".", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                    ' Selection uses code and number, while DeleteCAF still receives the reference
                    ' captured at the start.
                    UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                    DeleteCAF(strFormRef)
                    strFormRef = ProjectStore.GetFormRef _
                            (m_strSelectedJobID, STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC, strFormNumber)
                    ' The stage payment certificate is the only companion of a deductions
                    ' statement.
                    DeleteCAF(strFormRef)
                Else
                    DeleteWithPaymentPackageLogic = DONOTDELETE
                End If

            ' A reimbursement statement only has companions when the contract has an advance
            ' payment, so this If has no Else. When DoesJobHaveAnyAdvancePayment returns False, no
            ' prompt appears, nothing is deleted and the result stays DELETECONFIRMED.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Reimbursement statement first, then retention, then certificate, all
                        ' with the same number; for example "6" gives three lookups or deletes for
                        ' number "6".
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, strFormNumber)
                        ' The certificate is the last form removed from the JCT98 package when
                        ' starting from the reimbursement statement.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBC05 reimbursement statement: same one-sided If as the JCT98 case, with SBC05
            ' companion codes.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Deletes the selected reimbursement statement before the retention and
                        ' certificate lookups reuse strFormRef.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, strFormNumber)
                        ' Final deletion of the SBC05 three-form package.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBC16 reimbursement statement, paired with SBC16 retention and certificate by
            ' number.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Selected form first, then two companions.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBC16, strFormNumber)
                        ' Certificate removed last.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBCSCOT05 reimbursement statement with the same three-form rule.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Order: reimbursement, retention, certificate.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBC11 reimbursement statement; its companions are looked up with SBC11 retention and
            ' certificate codes. The SBC11 certificate and retention codes have no Case of their
            ' own in this Select, so selecting one of them falls to Case Else.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC11
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Selected form deleted while strFormRef still refers to it.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBC11, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBC11, strFormNumber)
                        ' Certificate with the same number completes the SBC11 package.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' SBCSCOT11 reimbursement statement, handled like SBC11 but with SBCSCOT11 codes.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT11
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Three deletions follow a single Yes answer.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT11, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT11, strFormNumber)
                        ' The SBCSCOT11 certificate is removed last.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' For this interim payment, the only companion is a record of reimbursement, which
            ' exists in the package only when the contract has an advance payment. Without one,
            ' the form is deleted straight away with no prompt.
            Case STR_FORMCODE_INTERIM_PAYMENT_IFC98
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Selection by code and number precedes deletion of the captured
                        ' reference.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98, strFormNumber)
                        ' Record of reimbursement with the same number, for example payment "1"
                        ' and record "1".
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' Only delete one CAF for others
                Else
                    ' This path runs without a MessageBox, so the form is deleted without
                    ' confirmation and the result stays True.
                    UcActiveJob1.SelectForm(strFormRef)
                    DeleteCAF(strFormRef)
                End If

            ' IC05 interim certificate: same shape as the interim payment above, with the IC05
            ' record of reimbursement as the only possible companion.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_IC05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Selected certificate is deleted before its reference is replaced by the
                        ' record's.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' Only delete one CAF for others
                Else
                    ' No advance payment: the certificate is deleted alone and without a prompt.
                    UcActiveJob1.SelectForm(strFormRef)
                    DeleteCAF(strFormRef)
                End If

            ' ICD05 interim certificate, handled like IC05 with ICD05 record codes.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_ICD05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Two deletions on Yes: the certificate, then its record of reimbursement.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' Only delete one CAF for others
                Else
                    ' Single deletion without a prompt when the contract has no advance payment.
                    UcActiveJob1.SelectForm(strFormRef)
                    DeleteCAF(strFormRef)
                End If

            ' IC16 interim certificate: the prompt names the statement of reimbursement, while the
            ' lookup uses the IC16 record-of-reimbursement code.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_IC16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Certificate first, then the companion found by IC16 code and the same
                        ' number.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    ' Without an advance payment the IC16 certificate is deleted on its own, with
                    ' no confirmation.
                    UcActiveJob1.SelectForm(strFormRef)
                    DeleteCAF(strFormRef)
                End If

            ' ICD16 interim certificate, same two-form rule as IC16 but with ICD16 codes.
            Case STR_FORMCODE_INTERIM_CERTIFICATE_ICD16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Selection by code and number, then deletion of the captured reference.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    ' Direct single deletion when DoesJobHaveAnyAdvancePayment is False.
                    UcActiveJob1.SelectForm(strFormRef)
                    DeleteCAF(strFormRef)
                End If

            ' IFC98 record of reimbursement: with an advance payment it is deleted together with
            ' the interim payment of the same number. With no advance payment this If has no Else,
            ' so nothing happens and True is returned.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_PAYMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Record first, then the interim payment found by IFC98 code and number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_IFC98, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' IC05 record of reimbursement, paired only with the IC05 interim certificate.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Two deletions: the record, then certificate "n" for record "n".
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_IC05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' has pair, could not delete 1 only
                End If

            ' ICD05 record of reimbursement, paired with the ICD05 interim certificate.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Deletion order matches the other record cases: selected record, then its
                        ' certificate.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_ICD05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' has pair, could not delete 1 only
                End If

            ' DB05 interim payment: retention statement always included, record of reimbursement
            ' added when an advance payment exists, so two or three forms are removed.
            Case STR_FORMCODE_INTERIM_PAYMENT_DB05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & " and " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Selected payment first, then DB05 retention, then DB05 record, all
                        ' sharing the payment's number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, strFormNumber)
                        ' Last of three deletions on the DB05 advance-payment path.
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' No advance payment: the payment and its DB05 retention statement only.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' DB16 interim payment: the prompt names a record of reimbursement, and the third
            ' lookup uses the DB16 statement-of-reimbursement code.
            Case STR_FORMCODE_INTERIM_PAYMENT_DB16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & " and " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Three deletions in order: payment, DB16 retention, DB16 reimbursement,
                        ' same number throughout.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Two-form DB16 path without an advance payment.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' DB05 retention statement: its companions are the interim payment and, with an
            ' advance payment, the record of reimbursement.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_DB05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_PAYMENT & " and " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Retention first, then payment, then record, each matched by the
                        ' retention statement's number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_PAYMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                                = Windows.Forms.DialogResult.Yes Then

                        ' Two-form path selects by code and number, then deletes the retention and
                        ' the payment.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB05, strFormNumber)
                        DeleteCAF(strFormRef)

                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' DB16 retention statement: the prompt names the payment notice, and the lookup uses
            ' the DB16 interim payment code.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_DB16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_PAYMENT_NOTICE & " and " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Three deletions: retention, DB16 payment, DB16 reimbursement statement.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_PAYMENT_NOTICE & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Without an advance payment only the retention statement and its payment
                        ' go.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' DB05 record of reimbursement: exists as a companion only with an advance payment, so
            ' the If has no Else and nothing happens otherwise.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_PAYMENT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Record first, then DB05 retention, then DB05 interim payment, all with
                        ' the record's number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB05, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' has pair, could not delete 1 only
                End If

            ' DB16 reimbursement statement, with DB16 retention and interim payment as companions.
            Case STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_PAYMENT_NOTICE & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Order: reimbursement, retention, payment.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' has pair, could not delete 1 only
                End If

            ' IC16 record of reimbursement, paired with the IC16 interim certificate only.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Two deletions: the record, then the certificate with the same number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_IC16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' has pair, could not delete 1 only
                End If

            ' ICD16 record of reimbursement, paired with the ICD16 interim certificate.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_CERTIFICATE_SHORT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Record deleted first, then its certificate.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_CERTIFICATE_ICD16, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' has pair, could not delete 1 only
                End If

            ' DB11 interim payment: retention always included, record of reimbursement added with
            ' an advance payment.
            Case STR_FORMCODE_INTERIM_PAYMENT_DB11
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & " and " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Payment first, then DB11 retention and DB11 record with the same number.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Two-form DB11 path: payment and retention statement.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' DB11 retention statement: companions are the interim payment and, with an advance
            ' payment, the record of reimbursement.
            Case STR_FORMCODE_STATEMENT_OF_RETENTION_DB11
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_PAYMENT & " and " _
                            & STR_FORMNAME_RECORD_OF_REIMBURSEMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Three deletions starting with the selected retention statement.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                Else
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_PAYMENT & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then

                        ' Selection by code and number, then the retention statement and its
                        ' payment are deleted.
                        UcActiveJob1.SelectForm(strFormCode, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If
                End If

            ' DB11 record of reimbursement: deleted only together with its retention statement and
            ' payment, and only when an advance payment exists.
            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11
                If DoesJobHaveAnyAdvancePayment(objContract) = True Then
                    If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                            & strJobTitle & "?" & vbCrLf _
                            & "This will also delete the associated " _
                            & STR_FORMNAME_INTERIM_PAYMENT & " and " _
                            & STR_FORMNAME_STATEMENT_OF_RETENTION & ".", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                        ' Record first, then DB11 retention, then DB11 interim payment.
                        UcActiveJob1.SelectForm(strFormRef)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_STATEMENT_OF_RETENTION_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                        strFormRef = ProjectStore.GetFormRef _
                                (m_strSelectedJobID, STR_FORMCODE_INTERIM_PAYMENT_DB11, strFormNumber)
                        DeleteCAF(strFormRef)
                    Else
                        DeleteWithPaymentPackageLogic = DONOTDELETE
                    End If

                    ' has pair, could not delete 1 only
                End If

            ' Any code not listed above is treated as a standalone form: the prompt names no
            ' companions and only the selected form is deleted.
            Case Else
                If MessageBox.Show("Are you sure you want to delete '" & strFormNumber & ". " & strFormTitle & "' from " _
                        & strJobTitle & "?", _
                        CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                            = Windows.Forms.DialogResult.Yes Then
                    ' Unlike the package branches, this path does not call UcActiveJob1.SelectForm
                    ' before DeleteCAF.
                    DeleteCAF(strFormRef)
                Else
                    DeleteWithPaymentPackageLogic = DONOTDELETE
                End If

        End Select

    End Function

#End Region

End Class
