' Switches the main window between the list of all jobs and the forms view of one active job, and
' opens a contract form in an editor tab docked inside the window. ShowAllJobs clears the job
' state and shows the jobs grid. ShowForms loads the active project, fills the form lists and
' reselects a form. OpenFormEditor checks the contract type and closes any open editor before
' OpenFormEditorTab builds the new editor, wires its events back to this window and docks it in
' SplitContainer1's top panel. Shared state lives in m_objActiveProject, m_frmEditorTab and
' m_ActiveFormTitle, and most failures call UndoCheckoutProject(False). Option Compare Text makes
' every "=" and "<>" string comparison in this file ignore case.
Option Compare Text

Imports System
Imports System.Runtime.InteropServices
Imports Altova.Types
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFgenEditor
Imports CAFgenNavigator
Imports CAFProjectStore
Imports SynoNia
Imports System.ComponentModel
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Records the chosen job ID, then fills the active job control and sets the job title on
    ''' UcCAF1.
    ''' </summary>
    Private Sub PopulateActiveJobAndCAF(ByVal strJobID As String, ByVal strContractFormType As String, ByVal strJobTitle As String)

        m_strSelectedJobID = strJobID

        UcActiveJob1.Populate(strJobID, m_objActiveProject, "")
        UcCAF1.JobTitle = strJobTitle
        ' Under VB string comparison a Nothing title equals "", so it also gets the "untitled job"
        ' caption.
        If strJobTitle <> "" Then
            UcActiveJob1.setTitle("Active Job: " & strJobTitle)
        Else
            UcActiveJob1.setTitle("Active Job: untitled job")
        End If

    End Sub

    ''' <summary>
    ''' Sets the caption of the active job explorer from the selected job's reference and title. The
    ''' CAF caption is set only when a project is active; otherwise it keeps its previous text.
    ''' </summary>
    Public Sub LoadTitlesOnActiveJobExplorer()

        Try
            ucbActiveJobExplorer.Title = UcJobExplorer1.SelectedJobRef & " " & UcJobExplorer1.SelectedJobTitle

            If Not m_objActiveProject Is Nothing Then
                If IsEditorJobDetails() Then
                    Dim strOriginalContractForm As String = m_objActiveProject.GetContract().GetContractForm().GetFormOfContractType().ToString()
                    ' With the job details editor open, a contract type picked there but not yet
                    ' saved is shown instead of the stored one.
                    If m_frmEditorTab.JobDetails.SelectedFullContractType <> strOriginalContractForm Then
                        ucbCAF.Title = "Add a new " & m_frmEditorTab.JobDetails.SelectedShortenedContractType & " form"
                    Else
                        ' Replace removes every " 16" and " 05" in the string, not only a trailing
                        ' one. For example "Xyz 16" becomes "Xyz", giving "Add a new Xyz form".
                        ucbCAF.Title = "Add a new " & strOriginalContractForm.Replace(" 16", "").Replace(" 05", "") & " form"
                    End If
                Else
                    ucbCAF.Title = "Add a new " & m_objActiveProject.GetContract().GetContractForm().GetFormOfContractType().ToString().Replace(" 16", "").Replace(" 05", "") & " form"
                End If
            End If

        Catch ex As Exception
            ' Errors are reported in a message box and not rethrown, so callers carry on.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the form of the given type and sequence number in the editor and switches the window
    ''' to the reduced forms view. On failure the checkout is undone.
    ''' </summary>
    Private Sub OpenFormEditor(ByVal projID As String, ByVal enFormType As CAFgenConsts.modPublicValues.FormType, ByVal intSeqNo As Integer)

        Try
            ' If a form editor (not the job details one) already shows the selected form, nothing
            ' happens. The progress bar check applies only when no form editor is open or the job
            ' details editor is open.
            If IsEditorOpen() AndAlso Not IsEditorJobDetails() Then
                If m_ActiveFormTitle = UcActiveJob1.SelectedFormNumAndName Then
                    Exit Sub
                End If
            ElseIf IsProgressBarActive() Then
                Exit Sub
            End If

            ' Read now so the same row can be selected again after ShowForms(False) reloads the
            ' list below.
            Dim strSelectedFormRef As String
            strSelectedFormRef = UcActiveJob1.SelectedFormRef

            Dim strContractFormType As String = m_objActiveProject.GetContract().GetContractForm().GetFormOfContractType.ToString
            ' An unsupported contract type is reported, its checkout is undone and no editor
            ' opens.
            If Not IsSupportedContractForm(strContractFormType) Then
                Dim strCompanyName As String = m_objActiveProject.GetContract().GetWorks().GetCompanyName.ToString
                ' With no company name the message reads "This is an ... contract."
                If strCompanyName = "" Then strCompanyName = "This"
                MsgBox(strCompanyName & " is an " & strContractFormType & " contract." & vbCrLf _
                    & ProductName & " does not support the opening/editing of this contract form." & vbCrLf _
                    & "However, it is possible to print/print preview the form.  Right-click and select 'Print Preview'.", MsgBoxStyle.OkOnly, ProductName)
                UndoCheckoutProject(False)
                Exit Sub
            End If

            Dim objTheForm As Object = FindAForm(m_objActiveProject.GetContract(), enFormType, intSeqNo)
            ' If CloseEditor returns False, the current editor stays and nothing else changes.
            If CloseEditor(True, False, False) Then
                ' Opening failed, so titles are cleared and the full forms view returns with the
                ' top panel collapsed.
                If Not OpenFormEditorTab(objTheForm) Then
                    UndoCheckoutProject(False)
                    MessageBox.Show("Could not open form editor", ProductName, MessageBoxButtons.OK)
                    m_ActiveFormTitle = ""
                    UcActiveJob1.ActiveFormTitle = ""
                    ShowForms(True)
                    DropShield()
                    Exit Sub
                End If
                ' FullView False keeps the top panel, which now holds the editor, expanded beside
                ' the form list.
                ShowForms(False)
                UcActiveJob1.SelectForm(strSelectedFormRef)
                m_ActiveFormTitle = UcActiveJob1.SelectedFormNumAndName
                UcActiveJob1.ActiveFormTitle = m_ActiveFormTitle
                DoGreyOuts()
                pnlToolBar.Visible = False
                DropShield()
            End If

        Catch exp As Exception

            UndoCheckoutProject(False)
            ShowExceptionMessageBox(exp)

        End Try

    End Sub

    ''' <summary>
    ''' Closes any editor, undoes the checkout and clears member state, then lays the window out as
    ''' the job list with toolbar buttons and captions for the current jobs type.
    ''' </summary>
    Public Sub ShowAllJobs()
        ' A new job's editor raises this once saved: it is closed, as its Close button closes it.
        If Not m_frmEditorTab Is Nothing Then m_frmEditorTab.CloseEditor()
        UndoCheckoutProject(False)
        ClearMemberVariables()
        UcActiveJobExplorer1.FilterFormsType = Nothing
        ' HideStartupPage makes the explorer panels visible, so they have to be hidden after it,
        ' not before.
        HideStartupPage()
        UcActiveJobExplorer1.Visible = False
        ucbActiveJobExplorer.Visible = False
        Splitter1.Visible = False
        UcCAF1.Visible = False
        ucbCAF.Visible = False
        JobExpVisible(True)
        ShowPanels()
        HideTopPanel()
        ActiveJobExplorerVisible(False)
        SetpnlTitleText("Jobs")
        tstJobs.Visible = True
        tstForms.Visible = False
        pnlToolBar.Visible = True


        ' In the archive view, new job and archive actions are disabled. Every other type enables
        ' them.
        Select Case modPublicValues.g_intShowingJobsType
            Case CAFgenConsts.modPublicValues.ShowingJobsType.Archive
                Me.tsbNewJob.Enabled = False
                Me.tsbNewJobInProgress.Enabled = False
                Me.tsbArchive.Enabled = False
            Case Else
                Me.tsbNewJob.Enabled = True
                Me.tsbNewJobInProgress.Enabled = True
                Me.tsbArchive.Enabled = True
        End Select

        'Reset border colour of editor icon to white:
        For Each objCell As DataGridViewCell In Me.dgvJobs.Rows(0).Cells
            objCell.Style.BackColor = Color.WhiteSmoke
        Next


        Dim strPanelTitle As String = ""
        ' A jobs type other than these three leaves strPanelTitle empty, so the caption starts
        ' with " - ".
        Select Case modPublicValues.g_intShowingJobsType

            Case CAFgenConsts.modPublicValues.ShowingJobsType.Real
                UpdateTitle("Jobs - QUAVOVEX Contract Administrator")
                UpdateTopPanelTitle("Jobs")
                strPanelTitle = "Jobs"

            Case CAFgenConsts.modPublicValues.ShowingJobsType.Demo
                UpdateTitle("Demos - QUAVOVEX Contract Administrator")
                UpdateTopPanelTitle("Demos")
                strPanelTitle = "Demos"

            Case CAFgenConsts.modPublicValues.ShowingJobsType.Archive
                UpdateTitle("Archive - QUAVOVEX Contract Administrator")
                UpdateTopPanelTitle("Archive")
                strPanelTitle = "Archive"

        End Select

        Me.Text = strPanelTitle & " - QUAVOVEX Contract Administrator"

        Me.lblTitle.Text = strPanelTitle

        mnuFileCloseJob2.Text = "Close Job"

        ' The Arrow value goes into the third cell (index 2) of the first row.
        dgvJobs.Rows(0).Cells(2).Value = Arrow
        UcJobExplorer1.DoSort()

        ShowGuidanceForAllJobs()

        ' Clearing the filter means the next ShowForms highlights all forms, not one type.
        UcActiveJobExplorer1.FilterFormsType = Nothing
    End Sub


    ''' <summary>
    ''' Shows the forms of the active job. FullView True collapses the top panel and shows the
    ''' toolbar, while False keeps both panels (used while an editor is open) and adjusts the lower
    ''' panel height.
    ''' </summary>
    Public Sub ShowForms(ByVal FullView As Boolean)

        Try
            ' Exit Sub here also skips the DropShield call after the Try block.
            If SetActiveProject(True) = False Then Exit Sub
            LoadTitlesOnActiveJobExplorer()

            HideStartupPage()

            JobExpVisible(False)
            ShowPanels()
            If FullView Then HideTopPanel()
            ActiveJobExplorerVisible(True)
            SetpnlTitleText("Forms")
            tstJobs.Visible = False
            tstForms.Visible = True
            pnlToolBar.Visible = FullView
            DoGreyOuts()

            UnHighlightJobMenus()

            If FullView = False Then
                AdjustLowerPanelHeight()
            End If

            ' A form type filter set on the explorer highlights only that type. Otherwise all
            ' forms are highlighted.
            If Not UcActiveJobExplorer1.FilterFormsType Is Nothing Then
                UcActiveJobExplorer1.HighlightCertainForm(UcActiveJobExplorer1.FilterFormsType)

            Else
                UcActiveJobExplorer1.HighlightAllForms()

            End If
            Dim blnHasNSC As Boolean = False
            Dim blnHasSC As Boolean = False
            ' If a flag cannot be read, it keeps its False default, and the error is swallowed.
            Try
                blnHasNSC = m_objActiveProject.GetContract().GetContractConditions().GetNominatedSubContractorsAllowed().Value
            Catch ex As Exception
                Dim msg As String = ex.Message
            End Try
            Try
                blnHasSC = m_objActiveProject.GetContract().GetContractConditions().GetSectionalCompletionAllowed.Value
            Catch ex As Exception
                Dim msg As String = ex.Message
            End Try

            ' Sectional completion is passed first, then nominated subcontractors.
            UcActiveJobExplorer1.LoadMiddleGrid(blnHasSC, blnHasNSC)

            ' Form deletion is offered only in the full view, not beside an open editor.
            mnuJobDeleteForm2.Enabled = FullView
            Me.Text = "Forms - " & UcJobExplorer1.SelectedJobRef & " " & UcJobExplorer1.SelectedJobTitle & " - QUAVOVEX Contract Administrator"

            Me.lblTitle.Text = "Forms - " & UcJobExplorer1.SelectedJobRef & " " & UcJobExplorer1.SelectedJobTitle
            UcActiveJob1.LoadImages()
            UcActiveJob1.DoSort()

            ' The form selected before the reload is selected again. With none, the first row is
            ' selected.
            Dim strPrevOpenedFormRef As String
            strPrevOpenedFormRef = UcActiveJob1.SelectedFormRef
            If String.IsNullOrEmpty(strPrevOpenedFormRef) Then
                UcActiveJob1.SelectFirstRow()
            Else
                UcActiveJob1.SelectForm(strPrevOpenedFormRef)
            End If

            ' In the reduced view, guidance is driven by the open editor (see OpenFormEditorTab),
            ' not by the contract.
            If FullView Then
                ShowGuidance(m_objActiveProject.GetContract, False, Nothing, True)
            End If

        Catch exp As Exception
            ' Unlike the early exit above, this path still reaches DropShield.
            UndoCheckoutProject(False)
            ShowExceptionMessageBox(exp)
        End Try

        DropShield()

    End Sub

    ''' <summary>
    ''' Deletes the job with the True flag, then returns to the job list.
    ''' </summary>
    Public Sub DeleteTempJob()
        DeleteJob(True)
        ShowAllJobs()
    End Sub

    ''' <summary>
    ''' Creates a frmEditorTab for the form, wires its events back to this window and docks it in
    ''' SplitContainer1.Panel1. Returns True on success; on failure it undoes the checkout, detaches
    ''' every handler, clears m_frmEditorTab and returns False.
    ''' </summary>
    Private Function OpenFormEditorTab(ByVal objForm As Object) As Boolean
        Dim frmEditor As frmEditorTab = Nothing
        Try
            ' Both cursors are restored in the Finally block whether opening succeeds or fails.
            System.Windows.Forms.Application.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor

            ' objForm is typed Object, so GetForm and GetFormCode are resolved at run time.
            Dim enFormType As CAFgenConsts.modPublicValues.FormType = CAFgenConsts.modPublicValues.GetFormType(objForm.GetForm().GetFormCode.ToString)
            Dim blnHideCreateTaskForm As Boolean = False
            ' Archive and demo jobs open the editor with its create-task option hidden.
            If (g_intShowingJobsType = ShowingJobsType.Archive) Or (g_intShowingJobsType = ShowingJobsType.Demo) Then

                blnHideCreateTaskForm = True
            Else

                blnHideCreateTaskForm = False
            End If


            frmEditor = New frmEditorTab(objForm, enFormType, Me.ProjectStore, m_objActiveProject, ColourPalette.GlobalPallette, blnHideCreateTaskForm)

            ' Each handler added here has a matching RemoveHandler in the Catch block; adding an
            ' event means adding it in both places.
            AddHandler frmEditor.Save, AddressOf Me.SaveProject

            AddHandler frmEditor.Closed, AddressOf m_frmEditor_Closed
            AddHandler frmEditor.PrintPreview, AddressOf m_frmEditor_PrintPreview
            AddHandler frmEditor.FormIsIssued, AddressOf m_frmEditor_FormIssued
            AddHandler frmEditor.RecallForm, AddressOf m_frmEditor_RecallForm
            AddHandler frmEditor.UndoCheckOut, AddressOf m_frmEditor_UndoJobCheckOut
            AddHandler frmEditor.ExportReport, AddressOf m_frmEditor_ExportReport
            AddHandler frmEditor.ShowAllJobs, AddressOf Me.ShowAllJobs
            AddHandler frmEditor.ShowForms, AddressOf Me.ShowForms
            AddHandler frmEditor.ShowCostTracking, AddressOf Me.ShowCostTracking
            AddHandler frmEditor.PrintForm, AddressOf Me.m_frmEditor_PrintForm
            AddHandler frmEditor.PrintPreviewContractSumOnly, AddressOf Me.PrintPreviewContractSumOnly
            AddHandler frmEditor.ShowAIProgressBar, AddressOf Me.ShowAIProgressBar
            AddHandler frmEditor.UpdateAIProgressBar, AddressOf Me.UpdateAIProgressBar

            AddHandler frmEditor.ChangeGuidanceForFormTab, AddressOf Me.m_objGuidanceView_SynchWithEditor

            ' If this throws, the editor is never stored or docked, and the Catch block detaches
            ' its handlers.
            frmEditor.OpenFormEditor()

            Me.m_frmEditorTab = frmEditor
            ' A WinForms Form must stop being top-level before it can be added to another
            ' control's Controls collection.
            m_frmEditorTab.TopLevel = False
            SplitContainer1.Panel1.SuspendLayout()
            SplitContainer1.Panel1.Controls.Add(Me.m_frmEditorTab)
            Me.m_frmEditorTab.Show()

            SplitContainer1.Panel1.ResumeLayout()

            ' CheckLogo reads m_frmEditorTab, so it must run after the field is assigned.
            CheckLogo()

            If Not Me.m_frmEditorTab Is Nothing Then
                m_objGuidanceView.EditorOpened()
                ShowGuidance(m_objActiveProject.GetContract(), True, objForm, False)
                HideStartupPage()

            End If
            ' For the job details editor, the window caption begins with the job type followed by
            ' "Job Details".
            If Not Me.m_frmEditorTab Is Nothing AndAlso Me.m_frmEditorTab.IsThisAJobEditor = True Then
                Me.Text = Me.m_frmEditorTab.JobDetails.JobType & "Job Details - " & UcJobExplorer1.SelectedJobRef & " " & UcJobExplorer1.SelectedJobTitle & " - QUAVOVEX Contract Administrator"
            End If

            Return True

        Catch exp As Exception

            UndoCheckoutProject(False)
            ShowExceptionMessageBox(exp)

            If Not frmEditor Is Nothing Then
                RemoveHandler frmEditor.Save, AddressOf Me.SaveProject

                RemoveHandler frmEditor.Closed, AddressOf m_frmEditor_Closed
                RemoveHandler frmEditor.PrintPreview, AddressOf m_frmEditor_PrintPreview
                RemoveHandler frmEditor.FormIsIssued, AddressOf m_frmEditor_FormIssued
                RemoveHandler frmEditor.RecallForm, AddressOf m_frmEditor_RecallForm
                RemoveHandler frmEditor.UndoCheckOut, AddressOf m_frmEditor_UndoJobCheckOut
                RemoveHandler frmEditor.ExportReport, AddressOf m_frmEditor_ExportReport
                RemoveHandler frmEditor.ShowAllJobs, AddressOf Me.ShowAllJobs
                RemoveHandler frmEditor.ShowForms, AddressOf Me.ShowForms
                RemoveHandler frmEditor.ShowCostTracking, AddressOf Me.ShowCostTracking
                RemoveHandler frmEditor.PrintForm, AddressOf m_frmEditor_PrintForm
                RemoveHandler frmEditor.PrintPreviewContractSumOnly, AddressOf PrintPreviewContractSumOnly
                RemoveHandler frmEditor.ShowAIProgressBar, AddressOf ShowAIProgressBar
                RemoveHandler frmEditor.UpdateAIProgressBar, AddressOf UpdateAIProgressBar

                RemoveHandler frmEditor.ChangeGuidanceForFormTab, AddressOf Me.m_objGuidanceView_SynchWithEditor

                m_frmEditorTab = Nothing
            End If

            Return False
        Finally
            System.Windows.Forms.Application.UseWaitCursor = False
            Me.Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Runs a report only when the open editor holds an architect's instruction, using the form
    ''' from GetDirtyForm. For any other form it does nothing.
    ''' </summary>
    Private Sub PrintPreviewContractSumOnly()

        Dim enFormType As CAFgenConsts.modPublicValues.FormType = CAFgenConsts.modPublicValues.GetFormType(m_frmEditorTab.Form.GetForm().getformCode.ToString)
        If m_frmEditorTab.IsArchitectsInstruction Then
            Me.RunReport(enFormType, m_frmEditorTab.GetDirtyForm, False, False, False, False, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Issues a form without showing it. It builds an editor that is never docked or shown, calls
    ''' IssueForm on it and closes it. FormIsIssued goes to m_frmEditor_FormIssued2, and fewer
    ''' events are wired than in OpenFormEditorTab.
    ''' </summary>
    Private Sub IssueForm(ByVal objForm As Object)

        Dim frmEditor As frmEditorTab = Nothing

        Try
            SetActiveProject(True)

            Dim enFormType As CAFgenConsts.modPublicValues.FormType = CAFgenConsts.modPublicValues.GetFormType(objForm.GetForm().GetFormCode.ToString)

            Dim blnHideCreateTaskForm As Boolean = False
            If (g_intShowingJobsType = ShowingJobsType.Archive) Or (g_intShowingJobsType = ShowingJobsType.Demo) Then

                blnHideCreateTaskForm = True
            Else

                blnHideCreateTaskForm = False
            End If

            frmEditor = New frmEditorTab(objForm, enFormType, Me.ProjectStore, m_objActiveProject, ColourPalette.GlobalPallette, blnHideCreateTaskForm)

            AddHandler frmEditor.Save, AddressOf Me.SaveProject

            AddHandler frmEditor.Closed, AddressOf m_frmEditor_Closed
            AddHandler frmEditor.PrintPreview, AddressOf m_frmEditor_PrintPreview
            AddHandler frmEditor.FormIsIssued, AddressOf m_frmEditor_FormIssued2
            AddHandler frmEditor.RecallForm, AddressOf m_frmEditor_RecallForm
            AddHandler frmEditor.UndoCheckOut, AddressOf m_frmEditor_UndoJobCheckOut
            AddHandler frmEditor.ExportReport, AddressOf m_frmEditor_ExportReport
            AddHandler frmEditor.ShowAllJobs, AddressOf Me.ShowAllJobs
            AddHandler frmEditor.ShowForms, AddressOf Me.ShowForms
            AddHandler frmEditor.ShowCostTracking, AddressOf Me.ShowCostTracking
            frmEditor.OpenFormEditor()


            ' m_frmEditorTab points at this hidden editor only while it issues and closes, and is
            ' Nothing afterward.
            Me.m_frmEditorTab = frmEditor
            m_frmEditorTab.TopLevel = False

            Me.m_frmEditorTab.IssueForm()
            Me.m_frmEditorTab.CloseEditor()
            m_frmEditorTab = Nothing

        Catch exp As Exception

            UndoCheckoutProject(False)
            ShowExceptionMessageBox(exp)

            If Not frmEditor Is Nothing Then
                RemoveHandler frmEditor.Save, AddressOf Me.SaveProject

                RemoveHandler frmEditor.Closed, AddressOf m_frmEditor_Closed
                RemoveHandler frmEditor.PrintPreview, AddressOf m_frmEditor_PrintPreview
                RemoveHandler frmEditor.FormIsIssued, AddressOf m_frmEditor_FormIssued2
                RemoveHandler frmEditor.RecallForm, AddressOf m_frmEditor_RecallForm
                RemoveHandler frmEditor.UndoCheckOut, AddressOf m_frmEditor_UndoJobCheckOut
                RemoveHandler frmEditor.ExportReport, AddressOf m_frmEditor_ExportReport
                RemoveHandler frmEditor.ShowAllJobs, AddressOf Me.ShowAllJobs
                RemoveHandler frmEditor.ShowForms, AddressOf Me.ShowForms
                RemoveHandler frmEditor.ShowCostTracking, AddressOf Me.ShowCostTracking
                m_frmEditorTab = Nothing
            End If

        End Try

    End Sub

    ''' <summary>
    ''' For a form not yet issued, warns when the issuer's custom logo file is missing. Opening
    ''' still goes ahead. Each Has check keeps the following Get from reading an absent element.
    ''' </summary>
    Private Sub CheckLogo()
        If m_frmEditorTab.Form.HasIsIssued AndAlso m_frmEditorTab.Form.GetIsIssued().Value = False Then
            If m_objActiveProject.GetContract.GetIssuer.HasIsCustomLogo AndAlso _
                    m_objActiveProject.GetContract.GetIssuer.GetIsCustomLogo.GetValue.Value = True AndAlso _
                    m_objActiveProject.GetContract.GetIssuer.GetIsCustomLogo.HasFileLocation Then
                Dim profilePicLocation As String = m_objActiveProject.GetContract.GetIssuer.GetIsCustomLogo.GetFileLocation.Value
                If Not System.IO.File.Exists(profilePicLocation) Then

                    MessageBox.Show("Your selected custom logo " & profilePicLocation & " does not exist or cannot be found." & vbCrLf & vbCrLf & _
                                    "To select a valid custom logo please use the job details editor.",
                                    "QUAVOVEX Contract Administrator",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Deletes the start page file if it exists. Any error from the check or delete is ignored.
    ''' </summary>
    Private Sub PopulateStartupPage()

        Try
            If System.IO.File.Exists(m_strStartPageLocation) Then System.IO.File.Delete(m_strStartPageLocation)

        Catch exp As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fits the object into the gap between the builder view's right edge and the guidance view's
    ''' left edge, at the builder view's top and height. For example, builder Left 0 and Width 200
    ''' with guidance Left 900 gives X 200 and Width 700.
    ''' </summary>
    Private Sub SetMDIFillerSize(ByVal objToFill As Object)
        objToFill.Location = New Point(pnlBuilderView.Left + pnlBuilderView.Width, pnlBuilderView.Top)
        objToFill.Width = pnlGuidanceView.Left - (pnlBuilderView.Left + pnlBuilderView.Width)
        objToFill.Height = pnlBuilderView.Height

    End Sub

    Private Sub mnuHelpShowStartUpHelpPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpShowStartUpHelpPage.Click
        ShowStartupPage(True)
    End Sub

    ''' <summary>
    ''' The registry value "StartUpHelp" defaults to "False" when absent. The dialog opens when that
    ''' value is "False" or when override is True, as it is from the Help menu.
    ''' </summary>
    Private Sub ShowStartupPage(Optional ByVal override As Boolean = False)
        Dim DontShowMe As String
        DontShowMe = GetRegistryItem("StartUpHelp", "False")
        If override = True Or DontShowMe = "False" Then
            Using x As New frmStartUpHelp
                ' Equals is case-sensitive, unlike the "=" above under Option Compare Text, so
                ' only exactly "True" ticks the box.
                x.DontShowMe = DontShowMe.Equals("True")
                x.LoadStartUpPage()
                x.ShowDialog()
                ' "True" is written when the box is ticked. Clearing the box in the dialog writes
                ' "False" back.
                If x.DontShowMe Then
                    SetRegistryItem("StartUpHelp", "True")
                Else
                    SetRegistryItem("StartUpHelp", "False")
                End If

            End Using
        End If
    End Sub

    ''' <summary>
    ''' Hides the start page browser and makes the explorer panels and their caption bars visible.
    ''' </summary>
    Private Sub HideStartupPage()

        wbStartup.Visible = False
        UcActiveJobExplorer1.Visible = True
        ucbActiveJobExplorer.Visible = True
        UcCAF1.Visible = True
        ucbCAF.Visible = True
    End Sub

    ''' <summary>
    ''' The splitter is shown and hidden together with the active job list.
    ''' </summary>
    Public Sub ActiveJobExplorerVisible(ByVal blnShow As Boolean)
        UcActiveJob1.Visible = blnShow
        Splitter1.Visible = blnShow


    End Sub

    Public Sub JobExpVisible(ByVal x As Boolean)
        UcJobExplorer1.Visible = x


    End Sub

    ''' <summary>
    ''' Collapses the top panel, which holds the docked editor, leaving only the bottom panel.
    ''' </summary>
    Public Sub HideTopPanel()
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = False
    End Sub

    Public Sub HideBottomPanel()
        SplitContainer1.Panel1Collapsed = False
        SplitContainer1.Panel2Collapsed = True
    End Sub


    ''' <summary>
    ''' Any exception from expanding the panels is ignored.
    ''' </summary>
    Public Sub ShowPanels()
        Try
            SplitContainer1.Panel1Collapsed = False
            SplitContainer1.Panel2Collapsed = False
        Catch exp As Exception

        End Try

    End Sub

    Private Sub InitToolTips()
        mTTButton = New ToolTip
        ' ShowAlways lets tips appear even while the form is not the active window.
        mTTButton.ShowAlways = True
    End Sub

    ''' <summary>
    ''' Does nothing until the builder view exists. The company name of the active project is passed
    ''' on, or "" with no project.
    ''' </summary>
    Private Sub DoToolBarGreyOuts()
        If m_objBuilderView Is Nothing Then Exit Sub


        If Not m_objActiveProject Is Nothing Then
            UcJobExplorer1.DoToolBarGreyouts(m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString)
        Else
            UcJobExplorer1.DoToolBarGreyouts("")
        End If
        UcActiveJob1.DoToolBarGreyouts(True)
        UcCAF1.DoToolBarGreyouts()

    End Sub
End Class
