' Decides whether a new form may be added to the active project's contract, and holds three
' helpers that select a form in the active-job control, release the project checkout and refresh
' contract parties from the project store. PerformDraftLogic builds its messages from the contract
' and the navigator wrapper, makes sure the draft and issued form libraries exist, warns once
' before the first form locks contract fields, and then scans draft forms for a pending payment
' document that blocks the addition. All the methods work on the shared m_objActiveProject, so
' UndoCheckoutProject clearing it makes PerformDraftLogic refuse until a project is set again.
' Option Compare Text makes the =, <> and Select Case string tests below case-insensitive, and
' Option Strict Off allows the late-bound calls on Object in SelectFormInActiveJob.
Option Compare Text
Option Strict Off
Option Explicit On

Imports CDP = CAFgenConsts.modPublicValues
Imports CWR = CAFgenNavigator.clsNavWrapper
Imports CAFgenConsts.modPublicValues
Imports System.Xml

Imports CAFgenNavigator

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the form described by objNavWrapper may be added. It returns False if
    ''' there is no active project, the user cancels the lock warning, a matching draft blocks it,
    ''' or anything throws. DisablingCafForms turns the check into a silent probe with no dialogs,
    ''' and strResult receives a one-line version of the blocking message, or an empty string.
    ''' </summary>
    Private Function PerformDraftLogic(ByVal objNavWrapper As CWR, Optional ByVal DisablingCafForms As Boolean = False, Optional ByRef strResult As String = "") As Boolean  'Returns False if you can't

        Dim nForm As Integer
        Dim strAdHocMeasuredTermName As String
        Dim strCode As String
        Dim strNumber As String
        Dim strPaymentDoc_Str As String
        Dim strMessageKill As String
        ' Starts True so that when no draft matches the payment code, the scan leaves it alone and
        ' the addition goes ahead.
        Dim bResult As Boolean = True
        Dim strJobInProgressToWrite As String
        Dim strContractRestoredTitle As String
        Dim objFormsDraftContainer As Xml.XmlNode
        Dim objFormsIssuedContainer As Xml.XmlNode
        Dim strFormOfContract As String

        Dim objMsgStringBuilder As New System.Text.StringBuilder

        ' These frame the lock warning, which is only shown when the contract has no draft and no
        ' issued forms yet.
        Const strMessageHeader1 As String = "Adding this draft form will result in the following fields being locked:"
        Const strMessageCloser As String = "These fields can be unlocked by deleting this draft form. Issuing will lock these fields permanently."

        ' While CAFs are being inserted in bulk, every check below is skipped and the addition is
        ' always allowed.
        If m_bInsertingCAFs Then


            Return True
        Else
            If m_objActiveProject Is Nothing Then
                Return False

            End If

            ' Every string built below comes from this contract, so the checks need an active
            ' project first.
            Dim objContract As CaltaDor.ContractType = m_objActiveProject.GetContract()

            'get the AP and Job in Progress strings
            If IsContractMW80(objContract) Or _
               IsContractMW98(objContract) Or _
               IsContractMW05(objContract) Or _
               IsContractMWD05(objContract) Or _
               IsContractMWSCOT05(objContract) Or _
               IsContractMWDSCOT05(objContract) Then
                ' For the six contract forms tested above, the ad hoc term line in the lock
                ' warning is blank (AppendLine still adds an empty line). All other forms list
                ' "Advance payment".
                strAdHocMeasuredTermName = ""
            Else
                strAdHocMeasuredTermName = "Advance payment"
            End If

            'form of contract
            Dim FormOfContract As String = objContract.GetContractForm.GetFormOfContractType().ToString

            ' Strips the year suffixes wherever they occur, so the form name shown in the messages
            ' carries no year. For example, a type string ending in " 16" loses those three
            ' characters. String.Replace here is ordinal and case-sensitive.
            FormOfContract = FormOfContract.Replace(" 09", "").Replace(" 05", "").Replace(" 16", "")

            Dim strRevision As String = String.Empty


            strFormOfContract = String.Format("Form of contract: {0}", FormOfContract)

            ' The revision line is only built for forms other than OTHER. A missing ContractRev is
            ' shown as 05, and any "09" inside it is shown as "05". For OTHER the string stays
            ' empty, so the warning gets a blank line in its place.
            If FormOfContract <> "OTHER" Then
                If objNavWrapper.ContractRev Is Nothing Then
                    strRevision = "Contract Revision: 05"
                Else
                    strRevision = String.Format("Contract Revision: {0}", objNavWrapper.ContractRev.Replace("09", "05"))
                End If
            End If


            strJobInProgressToWrite = ""
            If m_objActiveProject.GetContract().GetIsJobInProgress.Value Then
                strJobInProgressToWrite = "Job in progress details" + Constants.vbCrLf
            End If


            ' The dialog title uses ContractRev exactly as given, without the 09-to-05 mapping
            ' used for strRevision.
            strContractRestoredTitle = String.Format("Adding {0} to {1} {2}", objNavWrapper.FormTitle, FormOfContract, objNavWrapper.ContractRev)

            'assemble the message string
            Select Case objNavWrapper.FormCode
                ' Each case maps a companion form to the payment document code it must be drafted
                ' with (strPaymentDoc_Str), and to the message shown when a draft of that payment
                ' document already exists. Case Else makes a form check against its own code,
                ' which allows only one unnumbered draft of each form code.
                Case CDP.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98
                    'in this case the currentnode is a record of reimbursement,
                    'therefore set the strPaymentDoc_Str term as an interim payment
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_PAYMENT_IFC98
                    'continue with other set up for this type of form
                    strMessageKill = "A " + STR_FORMNAME_RECORD_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_PAYMENT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_PAYMENT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_RECORD_OF_REIMBURSEMENT + " and associated " + STR_FORMNAME_INTERIM_PAYMENT + "."

                ' Same pattern as the case above, but the companion form for IC05 is the
                ' short-named interim certificate.
                Case CDP.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_IC05
                    strMessageKill = "A " + STR_FORMNAME_RECORD_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_RECORD_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."

                Case CDP.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_ICD05
                    strMessageKill = "A " + STR_FORMNAME_RECORD_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_RECORD_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."

                Case CDP.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_JCT98
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE + "."

                Case CDP.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_SBC05
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."

                Case CDP.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."

                ' JCT98 retention and JCT98 reimbursement both resolve to the same interim
                ' certificate code, so one pending draft of it blocks either one.
                Case CDP.STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_JCT98
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_RETENTION + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_RETENTION + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE + "."

                Case CDP.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_SBC05
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_RETENTION + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_RETENTION + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."
                Case CDP.STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_SBC16
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_RETENTION + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_RETENTION + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."
                Case CDP.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_SBC16
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."

                Case CDP.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_IC16
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."
                Case CDP.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_ICD16
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."
                Case CDP.STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_RETENTION + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_RETENTION + " and associated " + _
                        STR_FORMNAME_INTERIM_CERTIFICATE_SHORT + "."

                ' The generic statement of deductions is tied to the generic stage payment
                ' certificate instead of an interim certificate.
                Case CDP.STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC
                    strPaymentDoc_Str = STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC + _
                        " must be drafted in association with an " + STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC + " and associated " + _
                        STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC + "."

                Case CDP.STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_PAYMENT_DB05
                    strMessageKill = "A " + STR_FORMNAME_RECORD_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_PAYMENT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_PAYMENT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_RECORD_OF_REIMBURSEMENT + " and associated " + STR_FORMNAME_INTERIM_PAYMENT + "."

                Case CDP.STR_FORMCODE_STATEMENT_OF_RETENTION_DB05
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_PAYMENT_DB05
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_RETENTION + _
                        " must be drafted in association with an " + STR_FORMNAME_INTERIM_PAYMENT + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_PAYMENT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_RETENTION + " and associated " + STR_FORMNAME_INTERIM_PAYMENT + "."

                ' In the DB16 messages, the first sentence names the payment notice while the
                ' later sentences name the interim payment. The code searched for is
                ' STR_FORMCODE_INTERIM_PAYMENT_DB16.
                Case CDP.STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_PAYMENT_DB16
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + _
                        " must be drafted in association with an " + STR_FORMNAME_PAYMENT_NOTICE + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_PAYMENT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT + " and associated " + STR_FORMNAME_INTERIM_PAYMENT + "."

                Case CDP.STR_FORMCODE_STATEMENT_OF_RETENTION_DB16
                    strPaymentDoc_Str = STR_FORMCODE_INTERIM_PAYMENT_DB16
                    strMessageKill = "A " + STR_FORMNAME_STATEMENT_OF_RETENTION + _
                        " must be drafted in association with an " + STR_FORMNAME_PAYMENT_NOTICE + "." + Constants.vbCrLf + _
                        "There is already an " + STR_FORMNAME_INTERIM_PAYMENT + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        STR_FORMNAME_STATEMENT_OF_RETENTION + " and associated " + STR_FORMNAME_INTERIM_PAYMENT + "."
                ' Forms with no companion document are checked against their own code, so a second
                ' draft of the same form is what blocks.
                Case Else
                    strPaymentDoc_Str = objNavWrapper.FormCode
                    strMessageKill = "There is already an " + objNavWrapper.FormTitle + _
                        " with draft status in your active job." + Constants.vbCrLf + _
                        "This must be issued or deleted prior to inserting an additional " + _
                        objNavWrapper.FormTitle + "."
                    If objNavWrapper.FormTitle = "Final Certificate" Then
                        strMessageKill = "There is already a " + objNavWrapper.FormTitle + " with draft status in your active job." + Constants.vbCrLf + "As only one Final Certificate is allowed per job, you must delete the" + Constants.vbCrLf + "existing one before adding an alternative."
                    End If
            End Select

            ' Any exception from here to the end, including from the XML helpers or the message
            ' rewrite, makes the function return False.
            Try
                ' Creating empty form libraries when they are missing guarantees that both DOM
                ' nodes below can be fetched. A freshly created library also has zero children,
                ' which triggers the first-form warning.
                If Not m_objActiveProject.GetContract.HasDraftForms Then
                    m_objActiveProject.GetContract.AddDraftForms(New CaltaDor.FormLibType)
                End If

                If Not m_objActiveProject.GetContract.HasIssuedForms Then
                    m_objActiveProject.GetContract.AddIssuedForms(New CaltaDor.FormLibType)
                End If

                Try
                    objFormsIssuedContainer = m_objActiveProject.GetContract.GetIssuedForms.getDOMNode
                Catch ex As Exception
                    objFormsIssuedContainer = Nothing
                End Try

                Try
                    objFormsDraftContainer = m_objActiveProject.GetContract.GetDraftForms.getDOMNode
                Catch ex As Exception
                    objFormsDraftContainer = Nothing
                End Try

                ' The lock warning only appears when the contract has no draft and no issued
                ' forms, and only when not running silently. Cancelling returns False before any
                ' draft is scanned.
                If objFormsDraftContainer.ChildNodes.Count = 0 And objFormsIssuedContainer.ChildNodes.Count = 0 AndAlso Not DisablingCafForms Then

                    ' The message reads: header, blank line, form of contract, revision, ad hoc
                    ' term, job-in-progress line, closer. Each empty value still produces its own
                    ' blank line.
                    objMsgStringBuilder.AppendLine(strMessageHeader1)
                    objMsgStringBuilder.AppendLine()
                    objMsgStringBuilder.AppendLine(strFormOfContract)
                    objMsgStringBuilder.AppendLine(strRevision)
                    objMsgStringBuilder.AppendLine(strAdHocMeasuredTermName)
                    objMsgStringBuilder.AppendLine(strJobInProgressToWrite)
                    objMsgStringBuilder.AppendLine(strMessageCloser)

                    'Check the user wishes to proceed
                    If MessageBox.Show(objMsgStringBuilder.ToString(), strContractRestoredTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
                        Return False
                    End If
                End If

                ' Each draft entry keeps its form code as the FormCode attribute of its "Form"
                ' child. Entries whose code matches the required payment document are the ones
                ' examined.
                For nForm = 0 To objFormsDraftContainer.ChildNodes.Count - 1
                    If GetXMLAttributeValue(GetXMLChildNode(objFormsDraftContainer.ChildNodes.Item(nForm), "Form"), "FormCode") = strPaymentDoc_Str Then

                        'Only show message box if there is an issued RoR imm above
                        If GetXMLChildNodeValue(objFormsDraftContainer.ChildNodes.Item(nForm), "DraftNumber") <> 0 Then

                            bResult = True
                            strResult = ""

                            If Not DisablingCafForms Then
                                Exit For
                            Else
                                Return False
                            End If

                        Else

                            ' A matching draft with DraftNumber 0 blocks. The message is shown
                            ' (unless silent), the draft is selected in the active-job control by
                            ' code and SeqNumber, and the result becomes False. The loop keeps
                            ' going, so each further blocking match repeats this and the last one
                            ' stays selected.
                            If Not DisablingCafForms Then
                                'Prevent the user from proceeding if there is no issued RoR imm above
                                MessageBox.Show(strMessageKill, CDP.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If


                            'Focus the selection on the draft form for which the error message
                            'refers to
                            strCode = GetXMLAttributeValue(GetXMLChildNode(objFormsDraftContainer.ChildNodes.Item(nForm), "Form"), "FormCode")
                            strNumber = CStr(GetXMLChildNodeValue(objFormsDraftContainer.ChildNodes.Item(nForm), "SeqNumber"))

                            UcActiveJob1.SelectForm(strCode, strNumber)

                            bResult = False
                        End If
                    End If
                Next

                ' On success the blocking message is dropped, so strResult comes back empty.
                If bResult Then
                    strMessageKill = ""
                End If
                'Update message string so that message appears clearer
                If strMessageKill <> "" Then
                    Dim strStringArray() As String = strMessageKill.Split(New [Char]() {ControlChars.Cr})
                    If strStringArray.Length > 0 Then
                        For nForm = 0 To strStringArray.Length - 1
                            If strStringArray(nForm).Contains("There is already") Then
                                Exit For
                            End If
                        Next
                        ' The three replacements turn, for example, "There is already an X with
                        ' draft status in your active job." into "Form unavailable. Edit, issue or
                        ' delete the X already in draft." Only one of the "an"/"a" replacements
                        ' will match a given line.
                        strStringArray(nForm) = Replace(strStringArray(nForm), "There is already an ", "Form unavailable. Edit, issue or delete the ")
                        strStringArray(nForm) = Replace(strStringArray(nForm), "There is already a ", "Form unavailable. Edit, issue or delete the ")
                        strStringArray(nForm) = Replace(strStringArray(nForm), " with draft status in your active job.", " already in draft.")
                        strResult = strStringArray(nForm).Trim(New [Char]() {ControlChars.Lf})
                    Else
                        strResult = ""
                    End If
                Else
                    'Reset the string variable to ensure that no old message appears on the main page
                    '(this string variable is used to put the message on the main page)
                    strResult = ""
                End If

                ' True means the caller may add the form; False means it must not, with strResult
                ' holding the short reason when a blocking draft was found.
                Return bResult

            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' objForm is used late-bound, so it must expose GetForm with GetFormTitle and GetFormRef.
    ''' Forms titled statement of retention or statement of reimbursement are left unselected; any
    ''' other form is selected in the active-job control by its form reference.
    ''' </summary>
    Private Sub SelectFormInActiveJob(ByVal objForm As Object)

        Dim strFormType As String

        strFormType = objForm.GetForm.GetFormTitle.ToString

        If strFormType <> CDP.STR_FORMNAME_STATEMENT_OF_RETENTION And _
            strFormType <> CDP.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT Then


            Dim strFormCode As String

            strFormCode = objForm.GetForm.GetFormRef.ToString

            UcActiveJob1.SelectForm(strFormCode)

        End If

    End Sub

    ''' <summary>
    ''' Releases the active project's checkout in ProjectStore by project ID, clears
    ''' m_objActiveProject and restores the default cursor. It does nothing when there is no active
    ''' project or when blnKeepCheckedOut is True. Afterwards PerformDraftLogic returns False until
    ''' a new project is made active.
    ''' </summary>
    Private Sub UndoCheckoutProject(Optional ByVal blnKeepCheckedOut As Boolean = False)
        If Not m_objActiveProject Is Nothing And Not blnKeepCheckedOut Then
            ProjectStore.UndoCheckoutProject(m_objActiveProject.GetProjectID.ToString)
            m_objActiveProject = Nothing
            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Refreshes each party on the active contract from ProjectStore by global ID: the issuer,
    ''' employer, contractor, every nominated subcontractor and every job team member, each passed
    ''' to UpdateTeamMember. A company that the store does not return is skipped for employer,
    ''' contractor, subcontractors and team members.
    ''' </summary>
    Private Sub UpdateTeam()

        Dim objContract As CaltaDor.ContractType
        Dim objCompany As CaltaDor.ContactType
        Dim objRole As CaltaDor.Role
        Dim nNSC As Integer
        Dim nT As Integer

        'Update ALL clients and job team members with changes from data store
        If Not m_objActiveProject Is Nothing Then

            objContract = m_objActiveProject.GetContract()

            ' All refreshing depends on the contract having conditions, including the issuer and
            ' job team, which do not read them.
            If objContract.HasContractConditions Then

                If objContract.HasIssuer Then
                    ' The issuer is refreshed from the store's GlobalIssuer ID, not from the ID
                    ' held on the contract's own issuer.
                    objCompany = ProjectStore.GetCompany(ProjectStore.GlobalIssuer.GetGlobalID.ToString)
                    UpdateTeamMember(objCompany, objContract.GetIssuer, False)
                End If

                If objContract.GetContractConditions.HasEmployer Then
                    objCompany = ProjectStore.GetCompany( _
                        objContract.GetContractConditions.GetEmployer.GetGlobalID.ToString)
                    If Not objCompany Is Nothing Then
                        UpdateTeamMember(objCompany, objContract.GetContractConditions.GetEmployer, False)
                    End If
                End If

                If objContract.GetContractConditions.HasContractor Then
                    objCompany = ProjectStore.GetCompany( _
                        objContract.GetContractConditions.GetContractor.GetGlobalID.ToString)
                    If Not objCompany Is Nothing Then
                        UpdateTeamMember(objCompany, objContract.GetContractConditions.GetContractor, False)
                    End If

                End If

                ' The loop runs from 0 to count minus 1, so a contract with no nominated
                ' subcontracts skips it. A subcontract without a subcontractor is passed over.
                For nNSC = 0 To objContract.GetNominatedSubContractCount - 1
                    If objContract.GetNominatedSubContractAt(nNSC).HasNominatedSubContractor Then
                        objCompany = ProjectStore.GetCompany( _
                            objContract.GetNominatedSubContractAt(nNSC).GetNominatedSubContractor.GetGlobalID.ToString)
                        If Not objCompany Is Nothing Then
                            UpdateTeamMember(objCompany, objContract.GetNominatedSubContractAt(nNSC).GetNominatedSubContractor, False)
                        End If
                    End If
                Next

                For nT = 0 To objContract.GetJobTeam.GetTeamMemberCount - 1

                    ' A team member whose role value reads "Planning Supervisor" (compared
                    ' case-insensitively) has its role at index 0 replaced with a new role built
                    ' from STR_ROLENAME_PLANNING_SUPERVISOR. This happens before the member is
                    ' refreshed from the store.
                    If objContract.GetJobTeam.GetTeamMemberAt(nT).GetCompanyRole.Value = "Planning Supervisor" Then
                        objRole = New CaltaDor.Role(STR_ROLENAME_PLANNING_SUPERVISOR)

                        objContract.GetJobTeam.GetTeamMemberAt(nT).ReplaceCompanyRoleAt(objRole, 0)
                    End If

                    objCompany = ProjectStore.GetCompany( _
                        objContract.GetJobTeam.GetTeamMemberAt(nT).GetGlobalID.ToString)
                    If Not objCompany Is Nothing Then
                        UpdateTeamMember(objCompany, objContract.GetJobTeam.GetTeamMemberAt(nT), False)
                    End If
                Next

            End If

        End If

    End Sub

End Class
