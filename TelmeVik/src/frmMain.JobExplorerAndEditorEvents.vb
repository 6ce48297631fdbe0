' Handles events from the job explorer and the job editor on the main form. These cover selecting,
' opening, creating and deleting jobs, saving a checked-out project, reacting to issued forms,
' recalling, exporting reports and editing address-book companies. Most handlers read and change
' the shared m_objActiveProject and m_strSelectedJobID fields. Paths that abandon a job (a failed
' open, switching jobs, an exception while opening, closing a never-saved job's editor) call
' UndoCheckoutProject. When an interim certificate is issued, InsertNotificationToNSC inserts a
' notification form for each non-main retention entry through InsertCAFIntoActiveJob. Option
' Compare Text makes every string comparison here case-insensitive, including job IDs, form titles
' and role names.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports SynoNia.ColourPalette
Imports CAFgenNavigator
Imports CaltaDor
Imports CAFProjectStore.ProjectStore
Imports CAFgenData.clsDatabaseConnection
Imports CAFgenData.modDatabase
Imports CAFgenConsts.modPublicValues
Imports System.IO
Imports System.Drawing.Image
Imports System.ComponentModel
Imports StatementOfReimbursementType = CaltaDor.StatementOfReimbursementType
Imports StatementOfRetentionType = CaltaDor.StatementOfRetentionType
Imports SynoNia
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues.FormType

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region


    ''' <summary>
    ''' Builds the confirmation dialog shown before recalling the last issued form. It returns True
    ''' only when the user answers Yes; any other result falls through to the Boolean default of
    ''' False. The dialog receives the numbered form title, the shared-data and serial-number flags,
    ''' and any dependent forms found with the same sequence number.
    ''' </summary>
    Private Function RecallLastIssuedFormConfirm(objLastIssuedForm As Object, enuFormType As CAFgenConsts.modPublicValues.FormType) As Boolean

        ' Both calls are late-bound under Option Strict Off, so objLastIssuedForm must expose
        ' GetSeqNumber and GetForm at run time or a MissingMemberException is raised.
        Dim strSeq As String = objLastIssuedForm.GetSeqNumber.ToString()
        Dim strFormTitle As String = objLastIssuedForm.GetForm.GetFormTitle().ToString()
        Dim bHasSharedData As Boolean
        Dim strSharedData As String()
        Dim bHasSerialNumber As Boolean

        ' A Nothing result leaves bHasSharedData False. Any array sets it True and is passed
        ' unchanged to the dialog.
        strSharedData = HasSharedData(objLastIssuedForm, enuFormType, strSeq)
        If strSharedData IsNot Nothing Then
            bHasSharedData = True
        End If

        bHasSerialNumber = HasSerialNumber(objLastIssuedForm, enuFormType)

        ' iCount counts the dependents found so far and is also the next free index in
        ' arrDependents.
        Dim iCount As Int32
        Dim arrDependents As String() = Nothing
        ' For interim certificate types, the Retention and JCT Reimbursement forms with the same
        ' sequence number are looked up in the contract. CInt(strSeq) throws if the sequence text
        ' is not numeric.
        If enuFormType = CAFgenConsts.modPublicValues.FormType.InterimJCT OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimJCT80 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBC05 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT05 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC05 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimICD05 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBC11 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT11 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC11 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimICD11 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBC16 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT16 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimIC16 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.InterimICD16 Then
            'Check for possibly unissued forms
            If CType(FindAForm(m_objActiveProject.GetContract(), CAFgenConsts.modPublicValues.FormType.Retention, CInt(strSeq)), StatementOfRetentionType) IsNot Nothing Then
                ' This is the first possible hit, so a plain ReDim creates a one-element array at
                ' index 0.
                ReDim arrDependents(iCount)
                arrDependents(iCount) = strSeq & ". " & CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_RETENTION
                iCount += 1
            End If
            If CType(FindAForm(m_objActiveProject.GetContract(), CAFgenConsts.modPublicValues.FormType.ReimbursementJCT, CInt(strSeq)), StatementOfReimbursementType) IsNot Nothing Then
                ' Preserve keeps a retention entry already stored. For example, seq "3" with both
                ' forms present gives {"3. <retention name>", "3. <reimbursement name>"} and
                ' iCount 2.
                ReDim Preserve arrDependents(iCount)
                arrDependents(iCount) = strSeq & ". " & CAFgenConsts.modPublicValues.STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
                iCount += 1
            End If
        ElseIf enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertIFC OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertIC05 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertICD05 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertIC11 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertICD11 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertIC16 OrElse enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertICD16 Then
            ' For final certificates only the IFC reimbursement form is checked, and it is listed
            ' under the record-of-reimbursement name.
            If CType(FindAForm(m_objActiveProject.GetContract(), CAFgenConsts.modPublicValues.FormType.ReimbursementIFC, CInt(strSeq)), StatementOfReimbursementType) IsNot Nothing Then
                ReDim Preserve arrDependents(iCount)
                arrDependents(iCount) = strSeq & ". " & CAFgenConsts.modPublicValues.STR_FORMNAME_RECORD_OF_REIMBURSEMENT
            End If
        ElseIf enuFormType = CAFgenConsts.modPublicValues.FormType.StagePaymentCertificateOther Then
            'Check for possibly unissued forms
            If CType(FindAForm(m_objActiveProject.GetContract(), CAFgenConsts.modPublicValues.FormType.StatementOfDeductionsOther, CInt(strSeq)), StatementOfRetentionType) IsNot Nothing Then
                ' Stage payment certificates check only for a statement of deductions with the
                ' same number.
                ReDim arrDependents(iCount)
                arrDependents(iCount) = strSeq & ". " & STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC
                iCount += 1
            End If
        End If

        ' The title gets the same "seq. " prefix as the dependent entries, so seq 3 reads "3.
        ' <title>".
        strFormTitle = strSeq & ". " & strFormTitle
        ' arrDependents stays Nothing when no dependent form was found.
        Dim msgRet As New frmNBSMsgBox(strFormTitle, bHasSharedData, bHasSerialNumber, "Recall report", arrDependents, strSharedData, False, False, "", "", "", m_objActiveProject.GetOutputDirectory().ToString().Trim())

        ' No, Cancel or closing the dialog all skip this Return and yield False.
        If msgRet.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Opens the job details editor for the selected job, creating a new job when blnCreateNewJob
    ''' is True and switching to the team tab when blnShowTeamTab is True. An editor for a different
    ''' job is closed first and that job's checkout undone. If the user cancels that close, nothing
    ''' else happens.
    ''' </summary>
    Private Overloads Sub EditJobDetails(blnCreateNewJob As Boolean, blnShowTeamTab As Boolean)

        Dim bOK As Boolean

        Dim strContractForm As String

        If Not m_objActiveProject Is Nothing Then
            If m_strSelectedJobID <> m_objActiveProject.GetProjectID.ToString() Then
                'not the same job
                bOK = CloseEditor(False, False, False) 'don't do any more undos - leave unlocked if cancel
                If bOK Then
                    ' Tested again after CloseEditor, so UndoCheckoutProject runs only while a
                    ' project is still active.
                    If m_objActiveProject Is Nothing = False Then 'if was not saved then undo
                        UndoCheckoutProject(False)
                    End If
                Else
                    Exit Sub
                End If
            Else
                'job already open...
                If Not IsEditorJobDetails() Then
                    'different editor is open so close it down. But not removing any lock.
                    If Not CloseEditor(True, False, False) Then Exit Sub 'don't do any more undos - leave unlocked if cancel
                End If
            End If
        End If

        Try
            SetActiveProject(True)
            ' If SetActiveProject leaves no active project, the method stops without a message.
            If m_objActiveProject Is Nothing Then Exit Sub

            strContractForm = m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.ToString
            ' Unsupported contract forms can still be printed but not edited, so the checkout just
            ' taken is released before leaving.
            If Not IsSupportedContractForm(strContractForm) Then
                Dim strCompany As String = m_objActiveProject.GetContract.GetWorks.GetCompanyName().ToString()
                ' With no company name the message starts with "This", e.g. "This is an <form>
                ' contract."
                If strCompany = "" Then
                    strCompany = "This"
                End If
                MsgBox(strCompany & " is an " & strContractForm & " contract." & vbCrLf &
                    CAFgenConsts.modPublicValues.ProductName & " does not support the opening/editing of this contract form." & vbCrLf &
                    "However, it is possible to print/print preview a form.  Right-click on the form and select 'Print Preview'.", MsgBoxStyle.OkOnly, CAFgenConsts.modPublicValues.ProductName)
                UndoCheckoutProject(False)
                Exit Sub
            End If

            ' While a progress bar is running, the editor is not opened and the method returns
            ' quietly.
            If IsProgressBarActive() = False Then
                bOK = OpenJobEditor(blnCreateNewJob)
                ' A failed open releases the checkout before reporting, so the job is not left
                ' checked out.
                If bOK = False Then
                    UndoCheckoutProject(False)
                    MessageBox.Show("Could not open job details for editing", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            If blnShowTeamTab Then
                m_frmEditorTab.ShowTab2()
            End If

            'INITIALISE THE EDITOR CONTROLS
            DoGreyOuts()
            pnlToolBar.Visible = False
            ' The caption combines the editor's job type prefix with the explorer's selected job
            ' reference and title.
            Me.Text = m_frmEditorTab.JobDetails.JobType & "Job Details - " & Me.UcJobExplorer1.SelectedJobRef & " " & Me.UcJobExplorer1.SelectedJobTitle & " - NBS Contract Administrator"

        Catch ex As Exception
            ' Any exception while opening releases the checkout before the error is shown.
            UndoCheckoutProject(False)
            ShowExceptionMessageBox(ex)
        End Try
    End Sub

    Private Sub UcJobExplorer1_CreateNewJob() Handles UcJobExplorer1.CreateNewJob
        ' The second CreateNewJob argument is True only when the explorer is showing demo jobs.
        If g_intShowingJobsType = ShowingJobsType.Demo Then
            CreateNewJob(False, True)
        Else
            CreateNewJob(False, False)
        End If

    End Sub

    Private Sub UcJobExplorer1_DeleteJob() Handles UcJobExplorer1.DeleteJob
        DeleteJob(False)
    End Sub

    ''' <summary>
    ''' A pending m_strJobToOpen overrides the explorer selection. The editor is reopened only when
    ''' job details aren't already showing that same job. Option Compare Text makes the ID
    ''' comparison case-insensitive.
    ''' </summary>
    Public Sub UcJobExplorer1_EditJobDetails() Handles UcJobExplorer1.EditJobDetails
        If m_strJobToOpen <> "" Then
            m_strSelectedJobID = m_strJobToOpen
        End If
        If IsEditorJobDetails() = False OrElse m_strSelectedJobID <> m_objActiveProject.GetProjectID.ToString() Then
            EditJobDetails(False, False)
            UcActiveJobExplorer1.HighlightJobDetails()
        End If
    End Sub

    ''' <summary>
    ''' Switching jobs requires the current editor to close first. A refused close sets ev.Cancel
    ''' instead of loading the new job.
    ''' </summary>
    Private Sub UcJobExplorer1_SelectJob(jobID As String, strJobTitle As String, strContractFormType As String, isRecallable As Boolean, ev As CancelEventArgs) Handles UcJobExplorer1.SelectJob

        If CloseEditor(False, False, False) = True Then ' close existing job and unlock its project (if not saved). Exit if jobDetails open and not being saved
            If Not m_objActiveProject Is Nothing Then
                UndoCheckoutProject(False)
            End If
            ' The global recallable flag is replaced on every successful switch, so it never
            ' carries over from the previous job.
            If isRecallable Then
                CAFgenConsts.modPublicValues.SetJobIsRecallable(True)
            Else
                CAFgenConsts.modPublicValues.SetJobIsRecallable(False)
            End If
            PopulateActiveJobAndCAF(jobID, strContractFormType, strJobTitle)
            Me.UcCAF1.RaisePerformDraftLogicEvent()
        Else
            ev.Cancel = True
        End If
        ' These lines run whether or not the switch was cancelled, re-enabling the job report and
        ' add-form menus.
        UcActiveJob1.RecallToolTip = "Recall Last Issued Form"
        DoGreyOuts()
        mnuJobJobActivityReport2.Enabled = True
        mnuJobJobFinancialStatement2.Enabled = True
        mnuJobJobValuationReport2.Enabled = True
        mnuJobJobInstructionsReport2.Enabled = True
        mnuJobAddForm2.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs after the editor closes. It drops the editor reference, notifies the guidance view, and
    ''' resets the active form titles and caption to the forms view. An empty m_strSelectedJobID
    ''' marks a job that was never saved.
    ''' </summary>
    Private Sub m_frmEditor_Closed(sender As Object, e As EventArgs)
        m_frmEditorTab = Nothing
        If m_strSelectedJobID = "" Then
            ' Undo check out for new job
            UndoCheckoutProject(False)
        End If
        m_objGuidanceView.EditorClosed()

        m_ActiveFormTitle = ""
        UcActiveJob1.ActiveFormTitle = ""
        UcJobExplorer1.ActiveJobTitle = ""
        DoGreyOuts()
        Me.Text = "Forms - " & Me.UcJobExplorer1.SelectedJobRef & " " & Me.UcJobExplorer1.SelectedJobTitle & " - NBS Contract Administrator"
    End Sub

    ''' <summary>
    ''' Uses the opposite guard to the closed handler: it releases the checkout only when a job ID
    ''' is selected, passing DontUndoCheckout through unchanged.
    ''' </summary>
    Private Sub m_frmEditor_UndoJobCheckOut(Optional ByVal DontUndoCheckout As Boolean = False)
        If m_strSelectedJobID <> "" Then
            UndoCheckoutProject(DontUndoCheckout)
        End If
    End Sub

    ''' <summary>
    ''' Saves the active project back to the project store and reports the outcome through ByRef
    ''' blnIsSuccess. That value is left untouched when there is no active project. With
    ''' keepCheckedOut False, a successful save also clears m_objActiveProject.
    ''' </summary>
    Private Sub SaveProject(bIsJobDetailsEditor As Boolean, keepCheckedOut As Boolean, ByRef blnIsSuccess As Boolean, IsOutputPathRequired As Boolean)

        If Not m_objActiveProject Is Nothing Then

            Dim objContract As ContractType = m_objActiveProject.GetContract

            ' bCancel serves only as a success flag here; it is never raised as an event.
            Dim bCancel As New CancelEventArgs

            Try

                'CHECK THAT WE HAVE ENOUGH INFORMATION  TO SAVE THE PROJECT
                If m_objActiveProject.HasOutputDirectory = False Then
                    ' Without any output directory entry, the save is refused outright.
                    blnIsSuccess = False
                    MessageBox.Show("The job details for this project are incomplete.", "NBS Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If

                ' A directory entry that points to a missing folder does not block the save; the
                ' user is only offered a new folder. IsOutputPathRequired decides whether the
                ' folder browser opens straight after a warning or only after a Yes to a prompt.
                If IO.Directory.Exists(m_objActiveProject.GetOutputDirectory().ToString()) = False Then
                    Dim ofdLoc As New FolderBrowserDialog
                    If IsOutputPathRequired Then
                        MessageBox.Show("You have an invalid output directory. Please select a valid output directory.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        If ofdLoc.ShowDialog() = DialogResult.OK Then
                            Dim strNewLoc As String = ofdLoc.SelectedPath
                            If m_objActiveProject.HasOutputDirectory Then
                                m_objActiveProject.RemoveOutputDirectory()
                            End If
                            ' A trailing backslash is appended, so choosing C:\Jobs stores
                            ' "C:\Jobs\". The existing entry is removed first so the project holds
                            ' just the chosen path.
                            m_objActiveProject.AddOutputDirectory(New Altova.Types.SchemaString(strNewLoc & "\"))

                            ' The editor is updated only when it is the job details editor; other
                            ' open editors are left alone.
                            If IsEditorOpen() Then
                                If bIsJobDetailsEditor Then
                                    m_frmEditorTab.SetProjectOutputLocation(strNewLoc & "\")
                                End If
                            End If
                        Else
                            ' Cancelling the browser keeps the old entry, and the save still
                            ' continues.
                            MessageBox.Show("You have not selected a valid output directory. This will not affect your save, however the pdfs generated will not be saved properly.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        End If
                    Else
                        If MessageBox.Show("You have an invalid output directory. This will not affect your save, however when you issue forms, the pdfs generated will not be saved properly." + vbNewLine + "Do you want to select a valid output path?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            If ofdLoc.ShowDialog() = DialogResult.OK Then
                                Dim strNewLoc As String = ofdLoc.SelectedPath
                                If m_objActiveProject.HasOutputDirectory Then
                                    m_objActiveProject.RemoveOutputDirectory()
                                End If
                                m_objActiveProject.AddOutputDirectory(New Altova.Types.SchemaString(strNewLoc & "\"))
                                If IsEditorOpen() Then
                                    If bIsJobDetailsEditor Then
                                        m_frmEditorTab.SetProjectOutputLocation(strNewLoc & "\")
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If


                ' keepCheckedOut is passed to CheckInProject. Any result other than Success counts
                ' as a failure.
                If ProjectStore.CheckInProject(m_objActiveProject, keepCheckedOut, False, Nothing) <> CAFProjectStore.ProjectStore.SaveProjectState.Success Then
                    Windows.Forms.MessageBox.Show("Error: Could not save latest changes to this job", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    bCancel.Cancel = True
                Else
                    If keepCheckedOut = False Then
                        ' After a full check-in the reference is released, so later handlers see
                        ' no active project.
                        m_objActiveProject = Nothing
                    End If
                    bCancel.Cancel = False
                End If

                'Refresh Job Explorer
                Me.UcJobExplorer1.SelectJobInGrid(m_strSelectedJobID)
                ' The explorer grid and the active job images are refreshed whether or not the
                ' check-in succeeded.
                UcActiveJob1.LoadImages()
                blnIsSuccess = Not bCancel.Cancel

            Catch ex As Exception
                ' An exception anywhere in the save is shown and reported as a failure.
                ShowExceptionMessageBox(ex)
                blnIsSuccess = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the editor after a form is issued. For interim certificate types it then inserts
    ''' NSC notifications keyed by the certificate number, and finally reapplies the filter.
    ''' </summary>
    Private Sub m_frmEditor_FormIssued(objForm As [Object])
        RefreshEditorAfterIssue(objForm)
        Dim FormType As CAFgenConsts.modPublicValues.FormType = GetFormType(objForm.GetForm.GetFormCode.ToString)
        If FormType = FormType.InterimJCT OrElse FormType = FormType.InterimJCT80 OrElse FormType = FormType.InterimSBC05 OrElse FormType = FormType.InterimSBCSCOT05 OrElse FormType = FormType.InterimIC05 OrElse FormType = FormType.InterimICD05 OrElse FormType = FormType.InterimSBC11 OrElse FormType = FormType.InterimSBCSCOT11 OrElse FormType = FormType.InterimIC11 OrElse FormType = FormType.InterimICD11 OrElse FormType = FormType.InterimSBC16 OrElse FormType = FormType.InterimSBCSCOT16 OrElse FormType = FormType.InterimIC16 OrElse FormType = FormType.InterimICD16 Then
            Dim iSeq As Integer
            ' Uses the draft number when present and non-zero, otherwise the sequence number. For
            ' example, draft 5 with seq 3 gives 5, and draft 0 with seq 3 gives 3.
            If objForm.HasDraftNumber() = True Then
                If objForm.GetDraftNumber.Value <> 0 Then
                    iSeq = objForm.GetDraftNumber.Value
                Else
                    iSeq = objForm.GetSeqNumber.Value
                End If
            Else
                iSeq = objForm.GetSeqNumber.Value
            End If
            ' InsertNotificationToNSC looks up the Statement of Retention with this same number.
            Me.InsertNotificationToNSC(iSeq)
        End If

        DoFilter()
    End Sub

    ''' <summary>
    ''' Follows the same steps as m_frmEditor_FormIssued, but repopulates the active job panel
    ''' instead of refreshing the editor.
    ''' </summary>
    Private Sub m_frmEditor_FormIssued2(objForm As Object)
        UcActiveJob1.Populate(m_strSelectedJobID, m_objActiveProject, "")
        UcActiveJob1.LoadImages()
        Dim FormType As CAFgenConsts.modPublicValues.FormType = GetFormType(objForm.GetForm.GetFormCode.ToString)
        If FormType = FormType.InterimJCT OrElse FormType = FormType.InterimJCT80 OrElse FormType = FormType.InterimSBC05 OrElse FormType = FormType.InterimSBCSCOT05 OrElse FormType = FormType.InterimIC05 OrElse FormType = FormType.InterimICD05 OrElse FormType = FormType.InterimSBC11 OrElse FormType = FormType.InterimSBCSCOT11 OrElse FormType = FormType.InterimIC11 OrElse FormType = FormType.InterimICD11 OrElse FormType = FormType.InterimSBC16 OrElse FormType = FormType.InterimSBCSCOT16 OrElse FormType = FormType.InterimIC16 OrElse FormType = FormType.InterimICD16 Then
            Dim iSeq As Integer
            If objForm.HasDraftNumber() = True Then
                If objForm.GetDraftNumber.Value <> 0 Then
                    iSeq = objForm.GetDraftNumber.Value
                Else
                    iSeq = objForm.GetSeqNumber.Value
                End If
            Else
                iSeq = objForm.GetSeqNumber.Value
            End If
            Me.InsertNotificationToNSC(iSeq)
        End If

        UcActiveJob1.LoadImages()
        DoFilter()
    End Sub

    ''' <summary>
    ''' Exports a report for the given form through RunReport while showing the wait cursor. Finally
    ''' restores the default cursor even when the exception is rethrown.
    ''' </summary>
    Private Sub m_frmEditor_ExportReport(form As Object, blnIsDistribution As Boolean, blnHasRetention As Boolean, blnHasReimbursement As Boolean)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' This late-bound call reads the form code string, which selects the FormType passed
            ' to RunReport.
            Dim objFormType As CAFgenConsts.modPublicValues.FormType = GetFormType(form.GetForm.getformCode.ToString)
            RunReport(objFormType, form, blnIsDistribution, True, blnHasRetention, blnHasReimbursement, False, False)
        Catch ex As Exception
            Throw ex
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub m_frmEditor_RecallForm()
        RecallForm(True)
    End Sub

    ''' <summary>
    ''' Opens the company editor for an address-book company. A company that is no longer in the
    ''' store, or one for which ShowConvertedContactWarning returns False, stops before the dialog
    ''' opens.
    ''' </summary>
    Private Sub ShowCompanyDialog(strCompanyID As String)

        Try
            Dim objCompany As CaltaDor.ContactType = ProjectStore.GetCompany(strCompanyID)

            UcActiveJob1.LoadImages()

            If objCompany Is Nothing Then
                MessageBox.Show("It is not possible to edit this company as it no longer exists in the Address Book.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Dim bJobCompanyIsGlobalIssuer As Boolean
            ' Comparing global IDs as strings marks whether this company is the store's global
            ' issuer; the dialog receives that flag.
            If ProjectStore.GlobalIssuer.GetGlobalID.ToString() = objCompany.GetGlobalID.ToString Then
                bJobCompanyIsGlobalIssuer = True
            Else
                bJobCompanyIsGlobalIssuer = False
            End If
            If Not ShowConvertedContactWarning(objCompany) Then Exit Sub
            Dim dlg As New CAFgenEditor.frmEditorCompany(ProjectStore, objCompany, bJobCompanyIsGlobalIssuer, GlobalPallette)
            ' The handlers are attached for the life of the modal dialog and removed once
            ' ShowDialog returns, so the dialog's events no longer reference this form.
            AddHandler dlg.UpdateCompany, AddressOf UpdateCompany
            AddHandler dlg.ShowAddRole, AddressOf ShowRolesDialog
            dlg.Text = "Edit Company - " & objCompany.GetCompanyName.ToString()
            dlg.HelpType = CAFgenEditor.frmEditorCompany.CustomHelpType.EditCompany
            dlg.ShowDialog()
            RemoveHandler dlg.UpdateCompany, AddressOf UpdateCompany
            RemoveHandler dlg.ShowAddRole, AddressOf ShowRolesDialog

        Catch ex As Exception
            ShowExceptionMessageBox(New Exception("EXCEPTION - in ShowCompanyDialog: ", ex))
        End Try

    End Sub

    ''' <summary>
    ''' Ensures the address-book copy of a job company carries the job's company role. Roles are
    ''' compared as strings, case-insensitively under Option Compare Text. If none matches, the role
    ''' is added, SetCompanyVCardDetails is applied with the tab database connection, and the
    ''' company is written back to the store.
    ''' </summary>
    Private Sub AddJobRoleToCompany(objJobCompany As CaltaDor.ContactType)
        Try
            Dim objContact As ContactType = ProjectStore.GetCompany(objJobCompany.GetGlobalID.ToString)

            Dim iIdx As Integer
            For iIdx = 0 To objContact.GetCompanyRoleCount() - 1
                If objContact.GetCompanyRoleAt(iIdx).ToString = objJobCompany.GetCompanyRole().ToString Then
                    'ROLE ALREADY EXISTS
                    Exit Sub
                End If
            Next
            'NEED TO ADD THE ROLE TO THE COMPANY
            objContact.AddCompanyRole(New CaltaDor.Role(objJobCompany.GetCompanyRole.ToString()))
            SetCompanyVCardDetails(m_objCAFTabDBConnection, objContact)
            ProjectStore.UpdateCompany(objContact, False)

        Catch ex As Exception
        End Try
    End Sub

    'Notification to NSC will need a link to NSC-ID.  Pass this to the routine to add the ID
    Private Sub InsertNotificationToNSC(interimCertNo As Integer)
        ' Looks up the retention statement for the interim certificate number; if there is none,
        ' no notification is inserted.
        Try
            Dim objStatementOfretention As StatementOfRetentionType = FindAForm(m_objActiveProject.GetContract(), CAFgenConsts.modPublicValues.FormType.Retention, interimCertNo)
            If objStatementOfretention Is Nothing Then Exit Sub

            Dim objNavWrapper As clsNavWrapper = Nothing
            Dim strInsertCAFFilter As String = ""
            ' The issuer role and contract revision filter the insertable forms; either one stays
            ' an empty string when absent.
            If m_objActiveProject.GetContract().GetIssuer.HasIssuerRole Then
                strInsertCAFFilter = m_objActiveProject.GetContract().GetIssuer.GetIssuerRole.Value
            End If
            Dim strRevision As String = String.Empty
            If m_objActiveProject.GetContract().HasContractRevision() Then
                strRevision = m_objActiveProject.GetContract().GetContractRevision.Value
            End If
            Dim colNewCAFs As Collection = m_objBuilderView.GetInsertableCAFsForActiveJob(m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.ToString, strInsertCAFFilter, strRevision)

            Dim iIdx As Integer
            ' Collection indexes are 1-based. The first insertable form whose title equals the
            ' notification name is used.
            For iIdx = 1 To colNewCAFs.Count
                If colNewCAFs(iIdx).FormTitle = STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED Then
                    objNavWrapper = colNewCAFs.Item(iIdx)
                    Exit For
                End If
            Next

            ' One notification is inserted for each retention entry whose contract ID is not
            ' "Main". For example, entries Main, A and B insert two, with NSCID A and then B. The
            ' same wrapper is reused, and its NSCID is overwritten before each insert.
            For iIdx = 0 To objStatementOfretention.GetRetentionCount - 1
                If objStatementOfretention.GetRetentionAt(iIdx).GetContractID().ToString() <> "Main" Then
                    Dim strNSCID As String = objStatementOfretention.GetRetentionAt(iIdx).GetContractID().ToString()
                    objNavWrapper.NSCID = strNSCID
                    InsertCAFIntoActiveJob(objNavWrapper, True, True)
                End If
            Next
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try
    End Sub

    Public Sub AssignNSCidToNotification(ByVal strNSCID As String)

        ' Adds an NSC ID to the last notification in the contract's draft forms, at index count
        ' minus 1. It does so only when draft forms exist and the notification returned by
        ' GetNotificationToNSC has an NSC payment.
        If m_objActiveProject.GetContract().HasDraftForms AndAlso
            m_objActiveProject.GetContract().GetDraftForms().HasNotificationToNSC AndAlso
            m_objActiveProject.GetContract().GetDraftForms().GetNotificationToNSC.HasNSCPayment Then

            m_objActiveProject.GetContract().GetDraftForms().GetNotificationToNSCAt(m_objActiveProject.GetContract().GetDraftForms().GetNotificationToNSCCount - 1).GetNSCPayment.AddNSCID(New Altova.Types.SchemaString(strNSCID))
        End If

    End Sub
End Class
