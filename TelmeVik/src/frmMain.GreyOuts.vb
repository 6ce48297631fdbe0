' Keeps the main window's menus and toolbar buttons in step with what is open and selected, and
' starts the external QUAVOVEX Assistant program. DoGreyOuts reads the builder view, the active
' project, the job explorer and active-job controls and the editor state, then sets each item's
' caption and enabled flag. Later steps in DoGreyOuts deliberately overwrite earlier ones, so the
' order of its blocks decides the final state. LaunchQUAVOVEXAssistant resolves Assistant.exe from
' a shared folder setting, offers a browse dialog when the file is missing, and hands the path to
' LaunchExternalApp. WriteLicenceText copies the licence status into the status strip.
Option Compare Text
Imports CaltaDor
Imports CAFgenNavigator
Imports CAFgenEditor
Imports CAFgenConsts.modPublicValues
Imports System.IO
Imports CAFProjectStore
Imports CAFgenData
Imports SynoNia
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes every caption and enabled flag it touches from the current state, so it can be
    ''' rerun after a selection or open/close change without needing to know what was set before.
    ''' </summary>
    Public Sub DoGreyOuts()
        Static intCount As Integer
        intCount += 1

        ' The builder view decides the top-level menus; with no builder view, Tools stays enabled
        ' only when IsRelease is False.
        If Not m_objBuilderView Is Nothing Then
            'we have quavovex project open so enable file menu
            mnuFile2.Enabled = True
            mnuHelp2.Enabled = True
            mnuTools2.Enabled = True
            mnuView2.Enabled = True
            mnuJob2.Enabled = True

        Else
            'we have no job open so disable the file menu
            mnuFile2.Enabled = False
            mnuHelp2.Enabled = False
            If IsRelease = False Then
                mnuTools2.Enabled = True
            Else
                mnuTools2.Enabled = False
            End If
            mnuView2.Enabled = False
            mnuJob2.Enabled = False
        End If

        'never include these in release
        If IsRelease = True Then
            mnuToolsDeliberateCrash2.Visible = False
        End If

        ' When the job explorer has no projects, the Else branch resets job and form items to
        ' generic captions and disables them.
        If UcJobExplorer1.HasProjects = True Then

            'if a form is selectedd in the job explorer
            Dim IsValidSelectedNode As Boolean = UcActiveJob1.IsValidFormSelected
            ' Stays empty when no valid form is selected; the editor branch below compares the
            ' open form's title against it. For form number 3 titled "Valuation" it becomes "3.
            ' Valuation", giving the caption "Open 3. Valuation".
            Dim strActiveFormSelectTitle As String = ""
            If IsValidSelectedNode Then
                strActiveFormSelectTitle = UcActiveJob1.SelectedFormNo.ToString & ". " & UcActiveJob1.SelectedFormTitle

                mnuJobOpenForm2.Text = "Open " & strActiveFormSelectTitle
                mnuJobOpenForm2.Enabled = True
                mnuJobPrintPreview2.Text = "Print Preview " & strActiveFormSelectTitle
                mnuJobPrintPreview2.Enabled = True

                tsbPrintPreview.Enabled = True
            Else
                mnuJobOpenForm2.Text = "Open Form"
                mnuJobOpenForm2.Enabled = False
                mnuJobPrintPreview2.Text = "Print Preview"
                mnuJobPrintPreview2.Enabled = False
                tsbPrintPreview.Enabled = False
            End If

            mnuJobAddForm2.Text = "Add Form"
            mnuJobAddForm2.Enabled = True

            mnuJobCostTracking2.Enabled = True
            mnuJobJobCostTrackingReport2.Enabled = True
            mnuJobJobActivityReport2.Enabled = True
            mnuJobJobFinancialStatement2.Enabled = True
            mnuJobJobInstructionsReport2.Enabled = True
            mnuJobJobValuationReport2.Enabled = True


            'if its open, need to knw the title is the project title (so we show the option)
            Dim strJobTitle As String
            If Not m_objActiveProject Is Nothing Then
                ' An open project supplies the title from its contract's company name; otherwise
                ' the job explorer's selected title is used.
                strJobTitle = m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString
            Else
                strJobTitle = UcJobExplorer1.SelectedJobTitle
            End If

            ' A selected job with a blank title is renamed "untitled job" so its items stay
            ' enabled with a readable caption. With no job selected and no title, the string stays
            ' empty and the job items below are disabled.
            If UcJobExplorer1.SelectedJobID <> "" Then
                'we have selected a job
                If strJobTitle = "" Then
                    strJobTitle = "untitled job"
                End If
            End If

            If strJobTitle <> "" Then
                ' ATM is enabled only when a job title exists and the editor is showing job
                ' details.
                If IsEditorJobDetails() Then
                    mnuJobATM2.Enabled = True
                Else
                    mnuJobATM2.Enabled = False
                End If
            Else
                mnuJobATM2.Enabled = False
            End If


            If strJobTitle <> "" Then
                ' Open and Delete job are offered only while the job details editor is not
                ' showing.
                If Not IsEditorJobDetails() Then
                    mnuFileOpenJob2.Enabled = True
                    mnuFileOpenJob2.Text = "Open " & strJobTitle
                    mnuFileDeleteJob2.Enabled = True
                    mnuFileDeleteJob2.Text = "Delete " & strJobTitle
                Else
                    mnuFileOpenJob2.Enabled = False
                    mnuFileDeleteJob2.Enabled = False
                End If
            Else
                mnuFileOpenJob2.Enabled = False
                mnuFileDeleteJob2.Enabled = False
            End If


            ' These two lines decide the final Delete Job state, because nothing later in the
            ' method changes it. With an empty title the caption is "Delete " and the item is
            ' disabled.
            mnuFileDeleteJob2.Text = "Delete " & strJobTitle
            mnuFileDeleteJob2.Enabled = (strJobTitle <> "" AndAlso Not IsEditorJobDetails())
            mnuFileMoveJobTo2.Text = "Move " & strJobTitle & " To"
            mnuFileMoveJobTo2.Enabled = True

            ' The move target that matches the current view is disabled, and the Archive view
            ' allows moves back to Real only. A value matching no case leaves the three items as
            ' they were.
            Select Case g_intShowingJobsType
                Case ShowingJobsType.Real
                    mnuFileMoveJobToRealJobsView2.Enabled = False
                    mnuFileMoveJobToDemoJobs2.Enabled = True
                    mnuFileMoveJobToArchivedJobsView2.Enabled = True
                Case ShowingJobsType.Demo
                    mnuFileMoveJobToRealJobsView2.Enabled = True
                    mnuFileMoveJobToDemoJobs2.Enabled = False
                    mnuFileMoveJobToArchivedJobsView2.Enabled = True
                Case ShowingJobsType.Archive
                    mnuFileMoveJobToRealJobsView2.Enabled = True
                    mnuFileMoveJobToDemoJobs2.Enabled = False
                    mnuFileMoveJobToArchivedJobsView2.Enabled = False
            End Select


            ' Close Job follows the active project rather than the explorer selection, so a job
            ' that is selected but not opened cannot be closed.
            If Not m_objActiveProject Is Nothing Then
                mnuFileCloseJob2.Text = "Close " & strJobTitle
                mnuFileCloseJob2.Enabled = True
            Else
                mnuFileCloseJob2.Text = "Close job"
                mnuFileCloseJob2.Enabled = False
            End If

            'now do the form 
            If IsEditorOpen() AndAlso IsEditorJobDetails() Then
                mnuJobCloseForm2.Text = "Close Form"
                mnuJobCloseForm2.Enabled = False
                mnuToolsSpellCheck2.Enabled = False
            ElseIf IsEditorOpen() AndAlso Not IsEditorJobDetails() Then
                mnuJobCloseForm2.Text = "Close " & m_ActiveFormTitle
                mnuJobCloseForm2.Enabled = True
                'ai spellcheck applies on architect's instruction editor only
                If m_frmEditorTab.IsArchitectsInstruction Then
                    mnuToolsSpellCheck2.Enabled = True
                Else
                    mnuToolsSpellCheck2.Enabled = False
                End If

                ' This overrides the Open and Print Preview settings made above. If the form
                ' already in the editor is the selected one, or nothing valid is selected, there
                ' is nothing else to open. Option Compare Text makes this title comparison
                ' case-insensitive.
                If m_ActiveFormTitle = strActiveFormSelectTitle OrElse Not IsValidSelectedNode Then
                    'if it's the same form dont bother adding the -- open x x -- in the menu and disable
                    UcActiveJob1.DoToolBarGreyouts(False)
                    mnuJobOpenForm2.Text = "Open Form"
                    mnuJobOpenForm2.Enabled = False
                    mnuJobPrintPreview2.Text = "Print Preview"
                    mnuJobPrintPreview2.Enabled = False
                    tsbPrintPreview.Enabled = False
                Else
                    UcActiveJob1.DoToolBarGreyouts(True)
                    mnuJobOpenForm2.Text = "Open " & strActiveFormSelectTitle
                    mnuJobOpenForm2.Enabled = True
                    mnuJobPrintPreview2.Text = "Print Preview " & strActiveFormSelectTitle
                    mnuJobPrintPreview2.Enabled = True
                    tsbPrintPreview.Enabled = True
                End If
            ElseIf Not IsEditorOpen() Then 'no project
                mnuJobCloseForm2.Text = "Close Form"
                mnuJobCloseForm2.Enabled = False
                mnuToolsSpellCheck2.Enabled = False
                ' With no editor open, the Recall caption is reset here, and its enabled state is
                ' left to DoGreyOutsForRecall.
                mnuJobRecallLastIssuedForm2.Text = "Recall Last Issued Form"
                DoGreyOutsForRecall()

            End If

            ' Re-reads the selection rather than using IsValidSelectedNode, so the current state
            ' of the control is used.
            If UcActiveJob1.IsValidFormSelected Then
                'add form to delete menu items/ or sets it to none selected
                mnuJobDeleteForm2.Text = "Delete " & UcActiveJob1.SelectedFormNo.ToString & ". " & UcActiveJob1.SelectedFormTitle
                'if form is the second box is selected in the job or form explorer and it is a draft form for a contract we can delete it

                If UcActiveJob1.SupportedContract AndAlso UcActiveJob1.IsSelectedFormDraft Then
                    ' The menu item also requires Panel1 of SplitContainer1 to be collapsed, while
                    ' the Delete and Issue toolbar buttons depend only on a supported contract
                    ' with a draft form.
                    mnuJobDeleteForm2.Enabled = SplitContainer1.Panel1Collapsed
                    tsbDelete.Enabled = True
                    tsbissue.Enabled = True
                Else
                    mnuJobDeleteForm2.Enabled = False
                    tsbDelete.Enabled = False
                    tsbissue.Enabled = False

                End If

                Try 'only enabled the form recall toolbar item if the recall form is selected by the user
                    If IsRecallable Then
                        If Not IsNothing(m_objActiveProject) Then

                            ' The recall button is enabled only when the selected form's reference
                            ' matches the contract's recallable form reference, compared as
                            ' strings. Any exception during the lookup falls to the Catch, which
                            ' leaves the button disabled.
                            If UcActiveJob1.SelectedFormRef = m_objActiveProject.GetContract.GetRecallableFormRef.ToString Then
                                tsbRecall.Enabled = True
                            Else
                                tsbRecall.Enabled = False
                            End If
                        Else
                            tsbRecall.Enabled = False
                        End If
                    Else
                        tsbRecall.Enabled = False
                    End If
                Catch ex As System.Exception
                    tsbRecall.Enabled = False
                End Try

            Else
                ' Only the delete items are reset when no valid form is selected.
                mnuJobDeleteForm2.Text = "Delete Form"
                mnuJobDeleteForm2.Enabled = False
                tsbDelete.Enabled = False
            End If


        Else
            'no projects so disable the following
            mnuFileOpenJob2.Text = "Open Job"
            mnuFileOpenJob2.Enabled = False
            mnuFileDeleteJob2.Text = "Delete Job"
            mnuFileDeleteJob2.Enabled = False
            mnuFileMoveJobTo2.Text = "Move Job To"
            mnuFileMoveJobTo2.Enabled = False
            mnuFileCloseJob2.Text = "Close Job"
            mnuFileCloseJob2.Enabled = False
            mnuJobOpenForm2.Text = "Open Form"
            mnuJobOpenForm2.Enabled = False
            mnuJobRecallLastIssuedForm2.Text = "Recall Last Issued Form"
            mnuJobRecallLastIssuedForm2.Enabled = False
            mnuJobCloseForm2.Text = "Close Form"
            mnuJobCloseForm2.Enabled = False
            mnuJobPrintPreview2.Text = "Print Preview"
            mnuJobPrintPreview2.Enabled = False
            tsbPrintPreview.Enabled = False
            mnuJobDeleteForm2.Text = "Delete Form"
            mnuJobDeleteForm2.Enabled = False
            tsbDelete.Enabled = False
            mnuJobAddForm2.Text = "Add Form"
            mnuJobAddForm2.Enabled = False
            mnuJobCostTracking2.Enabled = False
            mnuJobJobCostTrackingReport2.Enabled = False
            mnuJobJobActivityReport2.Enabled = False
            mnuJobJobFinancialStatement2.Enabled = False
            mnuJobJobInstructionsReport2.Enabled = False
            mnuJobJobValuationReport2.Enabled = False

            ' Spell check and ATM are also disabled here, since without projects there is no job
            ' or form to act on.
            mnuToolsSpellCheck2.Enabled = False
            mnuJobATM2.Enabled = False
        End If

        'disables menu if no project is open
        If m_objActiveProject Is Nothing Then
            ' This runs last, so the Job menu ends up following the active project alone and
            ' replaces the value set from the builder view at the start.
            mnuJob2.Enabled = False
        Else
            mnuJob2.Enabled = True
        End If

    End Sub


    Private Sub WriteLicenceText()
        Try
            ' If the licence lookup throws, the exception is ignored and the label keeps its
            ' previous text.
            stlLicenseInfo.Text = m_objLicMan.GetLicenceStatus(m_strLicTokenName)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LaunchQUAVOVEXAssistant()

        ' The setting holds a folder ending in a backslash, and the file name is appended to it.
        ' For example "D:\Apps\" becomes "D:\Apps\Assistant.exe". An empty setting skips the
        ' existence check and goes straight to the browse prompt.
        Dim strAssistantPath As String = g_strQUAVOVEXAssistantExeLocation
        Dim strErrorMessage As String = ""
        If strAssistantPath <> "" Then
            strAssistantPath += "Assistant.exe"
            If Not (System.IO.File.Exists(strAssistantPath)) Then
                strErrorMessage = "According to your system details QUAVOVEX Assistant should exist at the location:" & vbNewLine & vbNewLine & _
                    "'" & strAssistantPath & "'" & vbNewLine & vbNewLine & _
                    "This file can't be found. Would you like to browse to it?" & vbNewLine & vbNewLine & _
                    "For further help on this matter please ring Software Support on " & STR_SOFTWARE_SUPPORT_TELEPHONE
            End If
        Else
            strErrorMessage = "QUAVOVEX Assistant can not be found. Would you like to browse to it?" & vbNewLine & vbNewLine & _
                    "For further help on this matter please ring Software Support on " & STR_SOFTWARE_SUPPORT_TELEPHONE
        End If

        ' Any message means the file was not found. Answering No exits without launching.
        If strErrorMessage <> "" Then
            If MessageBox.Show(strErrorMessage, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                With dlgOpenFile
                    .Filter = "Applications (*exe)|*exe"
                    .Title = "Browse for QUAVOVEX Assistant - Assistant.exe"
                    ' This is the configured folder when a location is configured and empty
                    ' otherwise.
                    .InitialDirectory = g_strQUAVOVEXAssistantExeLocation

                    ' If the dialog is cancelled, strAssistantPath keeps the missing path, and the
                    ' File.Exists check at the end stops the launch.
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim strPathFromDialog As String = .FileName
                        'if not set or cancelled dont proceed
                        If strPathFromDialog = "" OrElse Not File.Exists(strPathFromDialog) Then Exit Sub

                        Dim flInfo As New FileInfo(strPathFromDialog)

                        ' Option Compare Text makes this name test case-insensitive, so
                        ' "assistant.EXE" is also accepted.
                        If flInfo.Name = "Assistant.exe" Then
                            strAssistantPath = .FileName
                            ' Stores the chosen file's parent folder with a trailing backslash, so
                            ' the next call can append "Assistant.exe" again and find it.
                            g_strQUAVOVEXAssistantExeLocation = Directory.GetParent(.FileName).ToString() & "\"
                        Else
                            MessageBox.Show("You must browse to the file Assistant.exe", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                End With
            Else
                Exit Sub
            End If
        End If

        ' This final check covers all three routes: the configured path found at once, a browsed
        ' path, or a cancelled dialog.
        If IO.File.Exists(strAssistantPath) Then
            LaunchExternalApp(strAssistantPath)
        End If
    End Sub

    ''' <summary>
    ''' UseShellExecute lets the Windows shell start the file. Any failure to start is shown as a
    ''' warning with the exception's message instead of being raised to the caller.
    ''' </summary>
    Private Sub LaunchExternalApp(ByVal path As String)
        Dim objProcess As New Process
        Try
            objProcess.StartInfo.FileName = path
            objProcess.StartInfo.UseShellExecute = True
            objProcess.StartInfo.CreateNoWindow = False
            objProcess.Start()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
