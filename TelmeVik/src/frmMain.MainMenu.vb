' Drives the main window's menus and toolbar for the active job. SetActiveProject checks out the
' selected job, reads its contract form, issuer role and revision, and passes them to
' SetFormsForJobAndArchitectStatus. That method rebuilds the Add Form and New Form drop-downs
' through PopulateNewFormAndAddFormLists, then hides the instruction type that does not match the
' issuer's role. The remaining handlers mostly forward menu clicks to form-level routines,
' refreshing grey-outs when a top-level menu is clicked. CheckForUpdates reports its result
' through the UpdateCheckFinished event, whose handler moves back onto the UI thread before
' touching controls.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Threading
Imports Microsoft.Win32
Imports System.Data
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore
Imports CAFgenNavigator.clsBuilderView

Imports CAFgenEditor
Imports CAFgenConsts
Imports CaltaDor
Imports VB = Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "ucCAF"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Makes the job in m_strSelectedJobID the active one and refreshes the explorer, the form grid
    ''' and the active-job list from it. The result is always True, even when checkout yields
    ''' Nothing. blnUpdateTeam lets callers skip the UpdateTeam refresh.
    ''' </summary>
    Private Function SetActiveProject(Optional ByVal blnUpdateTeam As Boolean = True) As Boolean

        Dim blnHasNominatedSubcontractorsAllowed As Boolean = False
        Dim blnHasSectionalCompletionAllowed As Boolean = False
        Dim strCaseActiveIssuerRole As String = ""
        Dim strFormID As String = ""
        Dim strContractRevision As String = String.Empty

        ' Checkout, and with it the rebuild of the add-form menus, happens only when no project is
        ' active yet. If a project is already held, the menus built for it earlier stay in place.
        If m_objActiveProject Is Nothing Then

            m_objActiveProject = ProjectStore.CheckOutProject(m_strSelectedJobID, CAFgenConsts.modPublicValues.GetCurrentUser(), CAFgenConsts.modPublicValues.GetMachineID)

            If Not m_objActiveProject Is Nothing Then

                ' The form-of-contract name decides both which forms can be inserted and whether
                ' the issuer role matters below.
                strFormID = m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.ToString

                ' The issuer role is read only for the "DB 05" and "DB 16" forms; for every other
                ' form it stays empty. Option Compare Text makes these = tests ignore case.
                If strFormID = "DB 05" Then If m_objActiveProject.GetContract.GetIssuer.HasIssuerRole Then strCaseActiveIssuerRole = m_objActiveProject.GetContract.GetIssuer.GetIssuerRole.Value
                If strFormID = "DB 16" Then If m_objActiveProject.GetContract.GetIssuer.HasIssuerRole Then strCaseActiveIssuerRole = m_objActiveProject.GetContract.GetIssuer.GetIssuerRole.Value
                ' With no revision stored, an empty revision is passed on.
                If m_objActiveProject.GetContract.HasContractRevision Then strContractRevision = m_objActiveProject.GetContract.GetContractRevision.Value
                SetFormsForJobAndArchitectStatus(strFormID, strCaseActiveIssuerRole, strContractRevision)

            End If

        End If


        ' The active-job explorer is keyed from the job explorer's current selection, not from the
        ' checked-out project.
        Me.UcActiveJobExplorer1.ProjectID = UcJobExplorer1.SelectedJobID


        ' If the conditions cannot be read, for example when checkout returned Nothing, both flags
        ' stay False. The middle grid then loads without the sectional completion and nominated
        ' subcontractor entries. A flag that cannot be read keeps its False default.
        Try
            ' The comparison works on the property's Value, so a missing conditions object or
            ' value throws and lands in the Catch, leaving the flag False.
            If m_objActiveProject.GetContract.GetContractConditions.GetNominatedSubContractorsAllowed.Value = True Then
                blnHasNominatedSubcontractorsAllowed = True
            End If
        Catch ex As Exception
            Dim m As String = ex.Message
        End Try
        Try
            If m_objActiveProject.GetContract.GetContractConditions.GetSectionalCompletionAllowed.Value = True Then
                blnHasSectionalCompletionAllowed = True
            End If
        Catch ex As Exception
            Dim m As String = ex.Message
        End Try

        ' The grid must be loaded with both flags before the draft logic event fires and before
        ' the active-job list is populated.
        UcActiveJobExplorer1.LoadMiddleGrid(blnHasSectionalCompletionAllowed, blnHasNominatedSubcontractorsAllowed)
        UcCAF1.RaisePerformDraftLogicEvent()

        ' A Nothing filter is replaced by an empty string, which the Populate call treats as the
        ' no-filter case.
        If Not UcActiveJobExplorer1.FilterFormsType Is Nothing Then
            UcActiveJob1.Populate(m_strSelectedJobID, m_objActiveProject, UcActiveJobExplorer1.FilterFormsType)
        Else
            UcActiveJob1.Populate(m_strSelectedJobID, m_objActiveProject, "")
        End If

        If blnUpdateTeam = True Then
            UpdateTeam()
        End If

        'Check for supported contract
        Dim blnSupportedContract As Boolean = False
        ' With no active project the contract cannot be checked, so SupportedContract ends up
        ' False.
        If Not m_objActiveProject Is Nothing Then
            blnSupportedContract = IsSupportedContractForm(m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.ToString)
        End If
        UcActiveJob1.SupportedContract = blnSupportedContract

        Return True

    End Function

    ''' <summary>
    ''' Compares the running product version with the published one and raises UpdateCheckFinished
    ''' with one of three messages. Finally ensures the event fires whether the check succeeds,
    ''' finds an update, or throws.
    ''' </summary>
    Private Sub CheckForUpdates()

        Dim strCheckResultMessage As String = String.Empty
        Dim objVersionChecker As clsVersionCheck = Nothing

        Try
            objVersionChecker = New clsVersionCheck(clsVersionCheck.enuProductNames.TelmeVik)
            m_strUpdateInfoUrl = objVersionChecker.InfoURL
            Dim currentVersion As Version = New Version(Application.ProductVersion)
            Dim publishedVersion As Version = New Version(objVersionChecker.CurrentVersionNo)

            If currentVersion < publishedVersion Then
                strCheckResultMessage = "Software updates now available"
            Else
                strCheckResultMessage = "You are up to date"
            End If
        Catch ex As Exception
            strCheckResultMessage = "Unable to check for updates"
        Finally
            RaiseEvent UpdateCheckFinished(strCheckResultMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the result of the update check. Controls may only be touched on their own thread, so
    ''' a call arriving from another thread is re-posted through BeginInvoke with the same message.
    ''' The call then returns at once, and the else branch runs later on the UI thread.
    ''' </summary>
    Private Sub UpdateCheckFinishedMethod(ByVal vstrCheckResultMessage As String) Handles Me.UpdateCheckFinished
        If Me.InvokeRequired Then
            Me.BeginInvoke(New UpdateCheckFinishedDelegate(AddressOf UpdateCheckFinishedMethod), vstrCheckResultMessage)
        Else
            Try
                tdbUpdates.Text = vstrCheckResultMessage
                mnuCheckUpdates.Text = "Check for updates"
                mnuCheckUpdates.Visible = True
                mnuToolsCheckForUpdates2.Enabled = True
                ' Once the result is shown, the update thread is ended if it is still alive. Any
                ' exception from the UI updates or the abort is swallowed.
                AbortThread()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Aborts the update worker only if it exists and is still running, then clears the field so a
    ''' later check can start a new thread. A thread that has already finished is left as it is.
    ''' </summary>
    Private Sub AbortThread()
        If Not thrUpdates Is Nothing AndAlso thrUpdates.IsAlive Then
            thrUpdates.Abort()
            thrUpdates = Nothing
        End If
    End Sub
#End Region
#Region "mnuFile Menu"
    ''' <summary>
    ''' Handles Click on the top-level File menu, so enabled states are refreshed each time the menu
    ''' is opened.
    ''' </summary>
    Private Sub mnuFile2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile2.Click
        DoGreyOuts()
    End Sub

    Private Sub mnuFileNewJob2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewJob2.Click
        ' The second CreateNewJob flag follows whether the jobs view shows the demo jobs.
        If modPublicValues.g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Demo Then
            CreateNewJob(False, True)
        Else
            CreateNewJob(False, False)
        End If
    End Sub

    Private Sub mnuFileOpenJob2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenJob2.Click
        ShowForms(True)
    End Sub

    Private Sub mnuFileCloseJob2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileCloseJob2.Click
        ' CloseEditor returning False, for example when closing is refused, leaves the job and its
        ' state untouched.
        If CloseEditor(False, False, False) Then
            ClearMemberVariables()
            ShowAllJobs()
        End If
    End Sub

    Private Sub mnuFileDeleteJob2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDeleteJob2.Click
        DeleteJob(False)
    End Sub

    Private Sub mnuFileMoveJobToRealJobsView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMoveJobToRealJobsView2.Click
        MoveJobToReal()
    End Sub
    Private Sub mnuFileMoveJobToDemoJobsView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMoveJobToDemoJobs2.Click
        MoveJobToDemo()
    End Sub

    Private Sub mnuFileMoveJobToArchivedJobsView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMoveJobToArchivedJobsView2.Click
        MoveJobToArchive()
    End Sub

    Private Sub mnuFileJobInProgress2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileJobInProgress2.Click
        ' A new job in progress is started only after any open editor has closed.
        If CloseEditor(False, False, False) Then
            CreateJobInProgress()
        End If
    End Sub

    Private Sub mnuFileExit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit2.Click
        ' The window closes only when application clean-up reports success.
        If DoAppCleanUp() Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "mnuView"

    Private Sub mnuViewNavigatorJobExplorer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_objBuilderView.ShowJobExpMax()
    End Sub

    Private Sub mnuViewNavigatorActiveJob2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_objBuilderView.ShowActJobMax()
    End Sub

    Private Sub mnuViewGuidanceQUAVOVEXGuidance2_Click2(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' A width of zero means the guidance panel is collapsed. One timer expands it and the
        ' other collapses it, so each click toggles the panel.
        If pnlGuidanceView.Width = 0 Then
            tmrExpandRight.Enabled = True
        Else
            tmrCollapseRight.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each guidance search handler opens its own compiled help file with an empty second argument.
    ''' </summary>
    Private Sub mnuViewGuidanceSearchJCT982_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceJCT982.Click
        SearchGuidance("JCT98.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchIFC982_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchIFC982.Click
        SearchGuidance("IFC98.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchMW982_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchMW982.Click
        SearchGuidance("MW98.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchSBC112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchSBC11.Click
        SearchGuidance("SBC11.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchSBC052_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchSBC052.Click
        SearchGuidance("SBC05.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchIC052_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchIC052.Click
        SearchGuidance("IC05.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchMW052_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchMW052.Click
        SearchGuidance("MW05.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchIC112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchIC112.Click
        SearchGuidance("IC11.chm", "")
    End Sub
    Private Sub mnuViewGuidanceSearchMW112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchMW112.Click
        SearchGuidance("MW11.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchIC16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchIC16.Click
        SearchGuidance("IC16.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchMW16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchMW16.Click
        SearchGuidance("MW16.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchSBC16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchSBC16.Click
        SearchGuidance("SBC16.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchMWSCOT16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchMWSCOT16.Click
        SearchGuidance("MWSCOT16.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchGEN072_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchGen072.Click
        SearchGuidance("GEN07.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchSBCSCOT052_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchSBCSCOT052.Click
        SearchGuidance("SBCSCOT05.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchMWSCOT052_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchMWSCOT052.Click
        SearchGuidance("MWSCOT05.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchSBCSCOT112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchSBCSCOT112.Click
        SearchGuidance("SBCSCOT11.chm", "")
    End Sub

    Private Sub mnuViewGuidanceSearchMWSCOT112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGuidanceSearchMWSCOT112.Click
        SearchGuidance("MWSCOT11.chm", "")
    End Sub

    Private Sub mnuViewShowRealJobs2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewShowRealJobs2.Click
        SwitchToRealJobsView(True, True)
    End Sub

    Private Sub mnuViewShowDemoJobs2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewShowDemoJobs2.Click
        SwitchToDemoJobsView(True, True)
    End Sub

    Private Sub mnuViewShowArchivedJobs2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewShowArchivedJobs2.Click
        SwitchToArchivedJobsView(True, True)
    End Sub

#End Region

#Region "mnuJob"

    ''' <summary>
    ''' Adds a form of the type the explorer is filtered to. With no filter, the drop-down list is
    ''' shown instead so the user can pick a type.
    ''' </summary>
    Private Sub tsbNewForm_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNewForm.ButtonClick

        If UcActiveJobExplorer1.FilterFormsType Is Nothing Then
            tsbNewForm.ShowDropDown()
            Return
        End If

        Dim blnHasArchitect As Boolean = False
        Dim strRoleName As String = ""
        Dim strCurrentNewFormType As String = ""
        ' A per-project issuer setting takes precedence; without one, the global issuer's setting
        ' applies.
        If Me.m_objActiveProject.GetContract.GetIssuer.HasIsCA Then
            blnHasArchitect = m_objActiveProject.GetContract.GetIssuer.GetIsCA.Value
        Else
            blnHasArchitect = ProjectStore.GlobalIssuer.GetIsCA.Value
        End If

        ' A True IsCA value maps to the contract administrator role and its instruction, and False
        ' maps to the architect role.
        If blnHasArchitect Then
            strRoleName = STR_ROLENAME_CONTRACT_ADMINISTRATOR
            strCurrentNewFormType = "Contract Administrators Instruction"
        Else
            strRoleName = STR_ROLENAME_ARCHITECT
            strCurrentNewFormType = "Architects Instruction"
        End If

        ' Both sides of And/Or are always evaluated here. The prompt appears only when the
        ' filtered instruction type belongs to the other role. For example, IsCA True with the
        ' filter "Architects Instruction" offers to add a "Contract Administrators Instruction"
        ' instead.
        If (blnHasArchitect And UcActiveJobExplorer1.FilterFormsType = "Architects Instruction") Or (Not blnHasArchitect And UcActiveJobExplorer1.FilterFormsType = "Contract Administrators Instruction") Then
            If MessageBox.Show("Cannot add a " & UcActiveJobExplorer1.FilterFormsType & "." & vbNewLine & vbNewLine & "The issuer details currently state your role as " & strRoleName & "." & vbNewLine & vbNewLine & "Do you wish to add a new draft " & strCurrentNewFormType, "QUAVOVEX Contract Administrator", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                UcCAF1.CallAddForm(strCurrentNewFormType)
            End If
        Else
            UcCAF1.CallAddForm(UcActiveJobExplorer1.FilterFormsType)
        End If


    End Sub

    ''' <summary>
    ''' Works out the contract type and revision, sets the architect/CA state in the form control,
    ''' then rebuilds and trims the add-form menus. It does nothing without an active project, and
    ''' any exception along the way is swallowed.
    ''' </summary>
    Private Sub SetFormsForJobAndArchitectStatus(Optional ByVal strContractType As String = "", Optional ByVal vstrIssuerRole As String = "", Optional ByVal vstrContractRev As String = "")
        Try

            If m_objActiveProject Is Nothing Then Return

            ' An empty type means the caller supplied none. An open job details editor takes
            ' priority because its selected contract type may differ from the one the project
            ' holds.
            If strContractType = "" Then
                If Me.IsEditorJobDetails Then
                    strContractType = m_frmEditorTab.JobDetails.SelectedFullContractType
                    SetArchitect_or_CAInCAF(m_frmEditorTab.JobDetails.SelectedFullContractType, vstrContractRev)
                Else
                    strContractType = m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.ToString
                    ' A revision passed in is kept; only an empty one is filled from the stored
                    ' contract.
                    If String.IsNullOrEmpty(vstrContractRev) AndAlso m_objActiveProject.GetContract.HasContractRevision Then
                        vstrContractRev = m_objActiveProject.GetContract.GetContractRevision.ToString
                    End If
                    SetArchitect_or_CAInCAF(m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.ToString, vstrContractRev)
                End If
            Else
                SetArchitect_or_CAInCAF(strContractType, vstrContractRev)
            End If

            ' The rebuild must come before the role trimming, because the rebuild clears the menus
            ' and recreates every item as visible.
            PopulateNewFormAndAddFormLists(strContractType, vstrIssuerRole, vstrContractRev)
            SetArchitect_or_CAInMenus()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hides the instruction entry for the role the issuer does not hold, in both the Job &gt; Add
    ''' Form menu and the New Form drop-down. It only ever hides items, so showing them again relies
    ''' on PopulateNewFormAndAddFormLists recreating them.
    ''' </summary>
    Private Sub SetArchitect_or_CAInMenus()

        Dim blnHasArchitect As Boolean = False
        If m_objActiveProject.GetContract.GetIssuer.HasIsCA Then
            blnHasArchitect = m_objActiveProject.GetContract.GetIssuer.GetIsCA.Value
        Else
            blnHasArchitect = ProjectStore.GlobalIssuer.GetIsCA.Value
        End If


        ' Typing the loop variable as ToolStripMenuItem works because the rebuild adds only items
        ' of that type to these lists.
        For Each clickedItem As System.Windows.Forms.ToolStripMenuItem In mnuJobAddForm2.DropDownItems

            If blnHasArchitect = True Then
                If clickedItem.Text = "Architects Instruction" Then
                    clickedItem.Visible = False
                End If
            Else
                If clickedItem.Text = "Contract Administrators Instruction" Then
                    clickedItem.Visible = False
                End If
            End If

        Next

        For Each clickedItem As System.Windows.Forms.ToolStripMenuItem In tsbNewForm.DropDownItems

            If blnHasArchitect = True Then
                If clickedItem.Text = "Architects Instruction" Then
                    clickedItem.Visible = False
                End If
            Else
                If clickedItem.Text = "Contract Administrators Instruction" Then
                    clickedItem.Visible = False
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds both add-form drop-downs from the forms that can be inserted for the selected job's
    ''' contract type, issuer role and revision. Both lists are emptied first, so without a selected
    ''' job they stay empty.
    ''' </summary>
    Private Sub PopulateNewFormAndAddFormLists(Optional ByVal strContractType As String = "", Optional ByVal vstrIssuerRole As String = "", Optional ByVal vstrContractRev As String = "")

        mnuJobAddForm2.DropDownItems.Clear()
        tsbNewForm.DropDownItems.Clear()

        If m_strSelectedJobID <> "" Then

            Dim colUI As Microsoft.VisualBasic.Collection
            Dim i As Integer
            ' The project is read from the store by job ID, independent of the checked-out project
            ' held in m_objActiveProject.
            Dim UIArgs As ProjectType = ProjectStore.GetProject(m_strSelectedJobID)
            Dim strCaseActiveIssuerRole As String = vstrIssuerRole

            ' These early returns leave both menus empty and skip the grey-out calls at the end.
            If UIArgs Is Nothing Then Return
            Dim nextContract As ContractType = UIArgs.GetContract
            If nextContract Is Nothing Then Return
            Dim strCaseActiveContractRev As String = String.Empty
            If nextContract.HasContractRevision Then strCaseActiveContractRev = nextContract.GetContractRevision.Value
            ' The caller's revision replaces the one just read, so an empty argument gives an
            ' empty revision in the query.
            strCaseActiveContractRev = vstrContractRev
            ' An empty contract type falls back to the form of contract stored in the project.
            If strContractType = "" Then
                colUI = m_objBuilderView.GetInsertableCAFsForActiveJob(nextContract.GetContractForm.GetFormOfContractType.ToString, strCaseActiveIssuerRole, strCaseActiveContractRev)
            Else
                colUI = m_objBuilderView.GetInsertableCAFsForActiveJob(strContractType, strCaseActiveIssuerRole, strCaseActiveContractRev)
            End If

            ' The Collection is 1-based. Each entry yields one item in each menu; for example,
            ' three insertable forms give three items in Add Form and three in New Form.
            For i = 1 To colUI.Count
                Dim tempItem As New System.Windows.Forms.ToolStripMenuItem
                ' The entry is kept in Tag so the shared click handler can tell which form to
                ' insert. formTitle is late-bound, which Option Strict Off allows.
                tempItem.Tag = colUI(i)
                tempItem.Text = colUI(i).formTitle
                mnuJobAddForm2.DropDownItems.Add(tempItem)
                AddHandler tempItem.Click, AddressOf mnuJobInsertCAF_Clicked

                Dim tempItem4 As New System.Windows.Forms.ToolStripMenuItem
                tempItem4.Tag = colUI(i)
                tempItem4.Text = colUI(i).formtitle
                tsbNewForm.DropDownItems.Add(tempItem4)
                AddHandler tempItem4.Click, AddressOf mnuJobInsertCAF_Clicked

            Next

            ' Grey-outs are reapplied after the rebuild, because new items start enabled.
            UcActiveJob1.DoToolBarGreyouts(True)
            DoGreyOutsForRecall()
        End If
        DoGreyOuts()

    End Sub

    ''' <summary>
    ''' Disables every Add Form menu item whose text matches the FormTitle of a grid row tagged
    ''' "dead". Items are never re-enabled here, and matching ignores case under Option Compare
    ''' Text.
    ''' </summary>
    Private Sub DoGreyOutOfFormInAddFormMenus()
        Dim row As DataGridViewRow
        For Each row In UcCAF1.RowCol
            For Each mnuItem As System.Windows.Forms.ToolStripMenuItem In mnuJobAddForm2.DropDownItems
                If row.Cells("FormTitle").Value = mnuItem.Text Then
                    If row.Tag = "dead" Then mnuItem.Enabled = False
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Performs the same "dead" row matching against the New Form drop-down.
    ''' </summary>
    Private Sub DoGreyOutOfFormInNewFormMenu()
        Dim row As DataGridViewRow
        For Each row In UcCAF1.RowCol

            For Each mnuItem As System.Windows.Forms.ToolStripMenuItem In tsbNewForm.DropDownItems
                If row.Cells("FormTitle").Value = mnuItem.Text Then
                    If row.Tag = "dead" Then mnuItem.Enabled = False
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Opens the form selected in the active-job list, converting its type through GetFormType.
    ''' </summary>
    Private Sub mnuJobOpenForm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobOpenForm2.Click
        OpenFormEditor(UcActiveJob1.SelectedJobID, GetFormType(UcActiveJob1.SelectedTypeOfForm), UcActiveJob1.SelectedFormNo)
    End Sub

    Private Sub mnuJobCloseForm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobCloseForm2.Click
        ' The forms view is shown again only if the editor actually closed.
        If CloseEditor(True, False, False) Then ShowForms(True)
    End Sub

    ''' <summary>
    ''' Images are reloaded after the recall so the list reflects the form's new state.
    ''' </summary>
    Private Sub mnuJobRecallForm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobRecallLastIssuedForm2.Click
        RecallForm(True)
        UcActiveJob1.LoadImages()
    End Sub

    Private Sub mnuJobDeleteForm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobDeleteForm2.Click
        DeleteForm(True)
    End Sub

    ''' <summary>
    ''' Rebuilds the submenu from the non-critical roles each time it is clicked, so role changes
    ''' appear without a restart.
    ''' </summary>
    Private Sub mnuJobATM2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuJobATM2.Click
        mnuJobATM2.DropDownItems.Clear()

        Dim dtRoles As DataTable = ProjectStore.GetNonCriticalRoles
        Dim r As DataRow
        For Each r In dtRoles.Rows
            Dim tempItem2 As New System.Windows.Forms.ToolStripMenuItem
            tempItem2.Tag = New clsMenuItem(r)
            ' Each & is doubled so a role such as "Q&S" displays literally instead of turning the
            ' next letter into a mnemonic.
            tempItem2.Text = Replace(r("ID").ToString, "&", "&&")


            Dim objNewMenuItem As New clsMenuItem(r)
            objNewMenuItem.Text = Replace(r("ID").ToString, "&", "&&")

            mnuJobATM2.DropDownItems.Add(tempItem2)

            AddHandler tempItem2.Click, AddressOf mnuJobATM_Clicked
        Next


    End Sub

    Private Sub mnuJobPrintPreview2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobPrintPreview2.Click
        If HasPrinter() Then
            ' Uses the form type and number selected in the active-job list to find the form
            ' within the active contract, and reports on it only when a printer is available.
            Dim objForm As Object = FindAForm(m_objActiveProject.GetContract, GetFormType(UcActiveJob1.SelectedTypeOfForm), UcActiveJob1.SelectedFormNo)
            RunReport(GetFormType(UcActiveJob1.SelectedTypeOfForm), objForm, False, False, False, False, False, False)
        Else
            ShowNoPrinterMessage()
        End If
    End Sub

    Private Sub mnuJobCostTracking2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobCostTracking2.Click
        ShowCostTracking()
    End Sub
    Private Sub mnuJobJobInstructionsReport2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobJobInstructionsReport2.Click
        ' Job-level reports pass Nothing as the form, since they cover the whole job rather than
        ' one document.
        RunReport(CAFgenConsts.modPublicValues.FormType.JobInstructionReport, Nothing, False, False, False, False, False, False)
    End Sub

    Private Sub mnuJobJobActivityReport2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobJobActivityReport2.Click
        RunReport(CAFgenConsts.modPublicValues.FormType.JobActivityReport, Nothing, False, False, False, False, False, False)
    End Sub

    Private Sub mnuJobJobValuationReport2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobJobValuationReport2.Click
        RunReport(CAFgenConsts.modPublicValues.FormType.JobValuationReport, Nothing, False, False, False, False, False, False)
    End Sub

    Private Sub mnuJobJobFinancialReport2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobJobFinancialStatement2.Click
        RunReport(CAFgenConsts.modPublicValues.FormType.JobFinancialStatement, Nothing, False, False, False, False, False, False)
    End Sub

    Private Sub mnuJobJobCostTrackingReport2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobJobCostTrackingReport2.Click
        RunCostTrackingReport()
    End Sub
#End Region

#Region "mnuAddressBook"

    Private Sub mnuAddressBookNewCompany2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateNewCompany()
    End Sub

#End Region

#Region "mnuWindows"

    Private Sub mnuWindows2_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        DoGreyOuts()

    End Sub

    Private Sub mnuWindowsTileHorizontally2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnuWindowsTileVertically2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub mnuWindowsCascade2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub mnuWindowsCloseAllDocuments2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseEditor(False, False, False)
    End Sub

#End Region

#Region "Tools"

    Private Sub mnuTools2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTools2.Click
        DoGreyOuts()
    End Sub

    Private Sub mnuToolsSpellCheck2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsSpellCheck2.Click
        Dim blnCanSpellCheck As Boolean = True
        ' Spell check needs an open editor. Job details can always be checked; any other editor
        ' must need checking and must not be read-only.
        If IsEditorOpen() Then
            If IsEditorJobDetails() Then
                blnCanSpellCheck = True
            ElseIf m_frmEditorTab.IsSpellCheckNeeded Then
                If m_frmEditorTab.IsReadOnly Then
                    blnCanSpellCheck = False
                Else
                    blnCanSpellCheck = True
                End If
            Else
                blnCanSpellCheck = False
            End If
        Else
            blnCanSpellCheck = False
        End If
        If blnCanSpellCheck Then
            m_frmEditorTab.DoSpellCheck()
        End If
    End Sub

    Private Sub mnuToolsOptions2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsOptions2.Click
        ShowOptionsDialog()
    End Sub

    Private Sub mnuToolsAddressBook2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsAddressBook2.Click
        'Close ListBox on Editor if jobs details
        If IsEditorJobDetails() Then
            CloseListBoxOnJobDetailsEditor()
        End If
        ' Any open list box on the job details editor is closed first, as the issuer handler also
        ' does.
        ShowAddressBookDialog()
    End Sub

    Private Sub mnuToolsDistributionList2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsDistributionList2.Click
        ShowDistributionListDialog()
    End Sub

    Private Sub mnuToolsInstructionTypes2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsInstructionTypes2.Click
        ShowInstructionItemTypesDialog()
    End Sub

    Private Sub mnuToolsRoles2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsRoles2.Click
        ShowRolesDialog()
    End Sub

    Private Sub mnuToolsEditIssuerDetails2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsEditIssuerDetails2.Click
        'Close ListBox on Editor if jobs details
        If IsEditorJobDetails() Then
            CloseListBoxOnJobDetailsEditor()
        End If
        ShowIssuerDialog()
    End Sub

    Private Sub mnuToolsLicenceStatus2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsLicenceStatus2.Click
        ShowLicenceViewer()
    End Sub

    Private Sub mnuUpdateCheck2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsCheckForUpdates2.Click
        GoToUpdatePage()
    End Sub

    Private Sub mnuToolsDeliberateCrash2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsDeliberateCrash2.Click
        'For Deliberate Crash Test
        Dim oColection As New Microsoft.VisualBasic.Collection
        oColection.Add("Should Crash Here")
        ' Collection indexes start at 1, so removing index 2 from a one-item collection throws,
        ' and nothing here catches the exception.
        oColection.Remove(2)
    End Sub
#End Region

#Region "Help"

    Private Sub mnuHelp2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp2.Click
        ' The About caption is built from the product name each time the Help menu is clicked.
        mnuHelpAbout2.Text = "About " & CAFgenConsts.modPublicValues.ProductName
    End Sub
    Private Sub mnuHelpHelpTopics2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpHelpTopics2.Click
        ShowHelp()
    End Sub

    Private Sub mnuHelpWebsite2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpWebsite2.Click
        LaunchExternalApp("http://www.vendor-homepage.example")
    End Sub

    Private Sub mnuHelpFeedback2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpFeedback2.Click
        ' The default mail handler is opened with the configured feedback address.
        LaunchExternalApp("mailto:" & CAFgenConsts.modPublicValues.FeedbackEmailAddress)
    End Sub

    Private Sub mnuHelpAbout2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout2.Click
        ' Shown modally, so the main window waits until About is closed.
        Dim aboutThing As frmAbout = New frmAbout
        aboutThing.ShowDialog()
    End Sub

#End Region
#Region "Old Code"

    Private Sub mnuFile_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        DoGreyOuts()
    End Sub
    ''' <summary>
    ''' Refreshes the toolbar and menu enabled states whenever the Job menu is clicked.
    ''' </summary>
    Private Sub mnuJob2_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJob2.Click
        UcActiveJob1.DoToolBarGreyouts(True)
        DoGreyOuts()
    End Sub

    ''' <summary>
    ''' Casts the selected type straight to FormType instead of converting it through GetFormType.
    ''' </summary>
    Private Sub mnuJobOpenForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFormEditor(UcActiveJob1.SelectedJobID, CType(UcActiveJob1.SelectedTypeOfForm, CAFgenConsts.modPublicValues.FormType), UcActiveJob1.SelectedFormNo)
    End Sub

    Private Sub mnuJobCloseForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseEditor(False, False, False)
    End Sub
#End Region

End Class
