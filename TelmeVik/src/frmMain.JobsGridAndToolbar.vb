' Handles the main window's job-level work: copying an edited company's details into every
' matching party of the active contract, the jobs grid and job explorer events that open, filter
' and close editors, the cost-tracking dialog, the print, preview, issue and delete buttons, and
' timer-driven collapsing of the side panels. Many handlers follow the same order: ask CloseEditor
' to close the open editor and stop if it refuses, act on m_objActiveProject, then call DoGreyOuts
' to refresh button states. Shared state includes m_objActiveProject, m_frmEditorTab, OldRow for
' the hovered row in dgvJobs, and LeftOldWidth and BottomOldHeight, which the collapse ticks write
' and the expand ticks read back. Option Compare Text makes every string = and <> here
' case-insensitive, which affects global ID and contact name matching and the registry flag test.
Option Compare Text

Imports System.ComponentModel
Imports System.Text
Imports System.Threading
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFgenEditor
Imports CAFgenNavigator
Imports CAFProjectStore
Imports Microsoft.Win32

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Update Companies and Project contacts"
	'' Replace old details in a form with up to date details
	Private Function UpdateCompanies(ByVal company As ContactType) As Boolean

		' Stays False when there is no active project, so callers cannot tell that case from "no
		' party matched".
		Dim blnReturn As Boolean
		Dim intctr As Integer

		Dim Contract As ContractType
		Dim blnCheck As Boolean = False

		If Not IsNothing(m_objActiveProject) Then
			Contract = m_objActiveProject.GetContract

			' Without contract conditions nothing is updated, not even the issuer or job team, and
			' the function returns False.
			If Contract.HasContractConditions Then
				'Do Contract condition companies first - then if exist update foreign key companies in other forms'

				'' update companies in contract
				If Contract.HasIssuer Then           'Issuer'
					' VB's Or does not short-circuit, so UpdateTeamMember still runs for every
					' later party after one returns True; switching to OrElse would stop updating
					' after the first match.
					blnCheck = blnCheck Or UpdateTeamMember(company, Contract.GetIssuer(), True)

					'If the issuer's company changes, then keep the issuer's role with their
					'company'
					SetIssuerRoleWhenIssuerChange(Contract.GetIssuer.GetIssuerRole.ToString())

				End If

				If Contract.GetContractConditions.HasEmployer Then
					blnCheck = blnCheck Or UpdateTeamMember(company, Contract.GetContractConditions.GetEmployer(), True)  'Employer  '
				End If


				If Contract.GetContractConditions.HasContractor Then
					blnCheck = blnCheck Or UpdateTeamMember(company, Contract.GetContractConditions.GetContractor(), True)  'Contractor'
				End If

				' Runs zero times when there are no nominated sub-contracts, and only
				' sub-contracts that actually hold a nominated sub-contractor are passed on.
				For intctr = 0 To Contract.GetNominatedSubContractCount - 1
					If Contract.GetNominatedSubContractAt(intctr).HasNominatedSubContractor Then
						blnCheck = blnCheck Or UpdateTeamMember(company, Contract.GetNominatedSubContractAt(intctr).GetNominatedSubContractor(), True) 'Nominated SubContractor'
					End If
				Next

				'Update Job Team'
				For intctr = 0 To Contract.GetJobTeam.GetTeamMemberCount - 1
					blnCheck = blnCheck Or UpdateTeamMember(company, Contract.GetJobTeam.GetTeamMemberAt(intctr), True)
				Next

			End If

			' True when at least one party's global ID matched, e.g. a matching employer and a
			' non-matching contractor still give True.
			blnReturn = blnCheck
		End If
		Return blnReturn
	End Function

	'' Replace old details in a contact with up to date details
	Private Function UpdateTeamMember(ByRef objUpToDate As ContactType, _
																		ByVal objOutofDate As ContactType, _
																		Optional ByVal mustMatchGlobalID As Boolean = False) As Boolean
		Dim blnReturn As Boolean
		Dim objContact As ContactType
		Dim intctr As Integer
		Dim blnIsMatch As Boolean

		' IDs are compared as strings under Option Compare Text, so "abc" and "ABC" count as the
		' same company; a mismatch returns False before objOutofDate is touched.
		If mustMatchGlobalID Then
			If objUpToDate.GetGlobalID.ToString <> objOutofDate.GetGlobalID.ToString Then
				Return False
			End If
		End If

		'When changing Company Use only GlobalID to match company'
		If objOutofDate.HasCompanyName Then
			' Each company-level field is cleared first and copied back only if the up-to-date
			' record has it, so a field dropped from the company also disappears from this party
			' instead of keeping stale text.
			objOutofDate.RemoveCompanyName()
		End If
		If objUpToDate.HasCompanyName Then
			objOutofDate.AddCompanyName(objUpToDate.GetCompanyName)
		End If

		If objOutofDate.HasPostalAddress Then
			objOutofDate.RemovePostalAddress()
		End If
		If objUpToDate.HasPostalAddress Then
			objOutofDate.AddPostalAddress(objUpToDate.GetPostalAddress)
		End If

		If objOutofDate.HasFormAddress Then
			objOutofDate.RemoveFormAddress()
		End If
		If objUpToDate.HasFormAddress Then
			objOutofDate.AddFormAddress(objUpToDate.GetFormAddress)
		End If

		If objOutofDate.HasNotes Then
			objOutofDate.RemoveNotes()
		End If
		If objUpToDate.HasNotes Then
			objOutofDate.AddNotes(objUpToDate.GetNotes)
		End If

		' Must Remove Contact before Adding new ones as adding new ones could effect
		' Issuer when a no contact is selected and the user has not yet selected a contact.
		' ie. This stops the Issuer from being wiped off'
		For intctr = 0 To objOutofDate.GetContactCount - 1
			' GetContactCount is read once when the loop starts, so RemoveContact is called once
			' per existing contact, e.g. three contacts give three calls.
			objOutofDate.RemoveContact()
		Next

		' if same company then update contact '
		For intctr = 0 To objUpToDate.GetContactCount - 1
			' A fresh ContactType is built for each contact, with each text field rebuilt from its
			' ToString value into a new schema string; the postal address is passed on as
			' GetPostalAddress returns it.
			objContact = New ContactType

			With objContact
				If objUpToDate.GetContactAt(intctr).HasGlobalID Then
					.AddGlobalID(New Altova.Types.SchemaString(objUpToDate.GetContactAt(intctr).GetGlobalID.ToString))
				End If

				If objUpToDate.GetContactAt(intctr).HasContactName Then
					.AddContactName(New Altova.Types.SchemaString(objUpToDate.GetContactAt(intctr).GetContactName.ToString))
				End If

				If objUpToDate.GetContactAt(intctr).HasContactPosition Then
					.AddContactPosition(New Altova.Types.SchemaString(objUpToDate.GetContactAt(intctr).GetContactPosition.ToString))
				End If

				If objUpToDate.GetContactAt(intctr).HasContactTitle Then
					.AddContactTitle(New Altova.Types.SchemaString(objUpToDate.GetContactAt(intctr).GetContactTitle.ToString))
				End If

				If objUpToDate.GetContactAt(intctr).HasContactEmailAddress Then
					.AddContactEmailAddress(New Altova.Types.SchemaString(objUpToDate.GetContactAt(intctr).GetContactEmailAddress.ToString))
				End If

				If objUpToDate.GetContactAt(intctr).HasPostalAddress Then
					.AddPostalAddress(objUpToDate.GetContactAt(intctr).GetPostalAddress)
				End If

			End With
			objOutofDate.AddContact(objContact)
		Next

		' Check existing contact name exist'
		If objOutofDate.HasContactName Then
			' The party's own contact name is kept only if it equals, case-insensitively, a name
			' among the company's contacts; a party naming someone no longer listed loses name,
			' title, email and position.
			For intctr = 0 To objUpToDate.GetContactCount - 1
				If objUpToDate.GetContactAt(intctr).HasContactName AndAlso objOutofDate.GetContactName.ToString = objUpToDate.GetContactAt(intctr).GetContactName.ToString Then
					blnIsMatch = True
					Exit For
				End If
			Next

			' remove existing details if no name match is found'
			If Not blnIsMatch Then
				With objOutofDate
					.RemoveContactName()
					.RemoveContactTitle()
					.RemoveContactEmailAddress()
					.RemoveContactPosition()
				End With
			End If
		End If

		' Any call that gets past the global ID check returns True.
		blnReturn = True

		Return blnReturn

	End Function

#End Region

#Region "Job Delete form"

	''' <summary>
	''' The refresh runs only when DeleteForm reports success; greying out, clearing the filter and
	''' repopulating with an empty filter keep the form list and buttons in step with the removed
	''' form.
	''' </summary>
	Private Sub UcActiveJob1_DeleteForm(ByVal blnDeleting As Boolean) Handles UcActiveJob1.DeleteForm

		If DeleteForm(blnDeleting) Then

			DoGreyOuts()

			'' Uncheck all the filter images
			UcActiveJobExplorer1.FilterFormsType = Nothing

			UcActiveJob1.Populate(m_strSelectedJobID, m_objActiveProject, "")

			ShowForms(True)

		End If

	End Sub

	'CRT-9041 Method gets the instance of ucPickerList and closes it'
	Private Sub CloseListBoxOnJobDetailsEditor()
		' A new picker list instance is created only to make these two calls; nothing else is done
		' with it.
		Dim oPickerList As CAFgenEditor.ucPickerList = New CAFgenEditor.ucPickerList() 'Call the object to close the window
		oPickerList.DisposeAll()
		oPickerList.InstanceCheckerDispose()
	End Sub

#End Region

#Region "Job Cost Tracking"

	Public Overloads Sub ShowCostTracking()
		Dim objfrmAICostTracking As frmAICostTracking
		Dim blnIsJobCostTrackingOpen As Boolean = False
		Dim strMessage As String

		Try
			'Show warning if AI editor is open to avoid overwriting the values from Job Cost Tracking module
			If (IsEditorOpen() AndAlso Not IsEditorJobDetails()) Then
				If Not m_frmEditorTab.IsReadOnly Then
					If (TypeOf m_frmEditorTab.Form Is CaltaDor.ArchitectsInstructionType) Then
						strMessage = "Editing the cost tracking information will affect the omit/add values in the " & m_frmEditorTab.Title & "." & vbCrLf & "Therefore, this form will be closed automatically."
						System.Windows.Forms.MessageBox.Show(strMessage, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
						m_frmEditorTab.CloseEditor()
					End If
				End If
			End If

			' The project is made active before the dialog opens; if anything in this block
			' throws, the catch undoes the checkout so the project is not left checked out.
			SetActiveProject(True)

			objfrmAICostTracking = New TelmeVik.frmAICostTracking(m_objActiveProject, ProjectStore, "")

			' The dialog raises UpdateCostTracking and RunReport while it is modal; both handlers
			' are detached after ShowDialog returns, which works with new delegates because VB
			' delegates compare equal by target and method.
			AddHandler objfrmAICostTracking.UpdateCostTracking, New TelmeVik.frmAICostTracking.UpdateCostTrackingEventHandler(AddressOf Me.UpdateCostTracking)
			AddHandler objfrmAICostTracking.RunReport, New TelmeVik.frmAICostTracking.RunReportEventHandler(AddressOf Me.RunCostTrackingReport)

			objfrmAICostTracking.ShowDialog()

			RemoveHandler objfrmAICostTracking.UpdateCostTracking, New TelmeVik.frmAICostTracking.UpdateCostTrackingEventHandler(AddressOf Me.UpdateCostTracking)
			RemoveHandler objfrmAICostTracking.RunReport, New TelmeVik.frmAICostTracking.RunReportEventHandler(AddressOf Me.RunCostTrackingReport)
			objfrmAICostTracking.Dispose()

		Catch ex As Exception
			UndoCheckoutProject(False)
			CAFgenConsts.modPublicValues.ShowExceptionMessageBox(ex)
		End Try

	End Sub

	''' <summary>
	''' Raised from the cost-tracking dialog: finds the instruction by form code and number, writes
	''' the items through a clsCAFgenData bound to the contract, then saves the project so each
	''' change from the dialog is stored at once.
	''' </summary>
	Private Overloads Sub UpdateCostTracking(ByVal items() As CAFgenConsts.modPublicValues.sttItemType, ByVal strFormNo As String, ByVal strFormCode As String)
		Dim frmType As CAFgenConsts.modPublicValues.FormType = CAFgenConsts.modPublicValues.GetFormType(strFormCode)
		' CInt throws if strFormNo is not numeric.
		Dim objForm As ArchitectsInstructionType = modPublicMethods.FindAForm(m_objActiveProject.GetContract(), frmType, CInt(strFormNo))

		Dim objEditor As CAFgenEditor.clsCAFgenData = _
								New CAFgenEditor.clsCAFgenData(m_objActiveProject.GetContract(), Nothing, False)
		objEditor.Form = objForm
		objEditor.SaveAIForm(items, True)

		Me.SaveProject(False, True, False, False)
	End Sub

	Public Overloads Sub RunCostTrackingReport()
		Try
			SetActiveProject(True)
			' The catch wraps the original error as the inner exception behind a report-specific
			' message.
			RunReport(CAFgenConsts.modPublicValues.FormType.JobCostTrackingReport, Nothing, False, False, False, False, False, False)
		Catch ex As Exception
			UndoCheckoutProject(False)
			CAFgenConsts.modPublicValues.ShowExceptionMessageBox(New Exception("Error generating Job Cost Tracking Report", ex))
		End Try
	End Sub

#End Region

#Region "RecallLastIssuedFormEvent"
	Private Sub UcActiveJob1_RecallLastIssuedFormEvent() Handles UcActiveJob1.RecallLastIssuedFormEvent
		RecallForm(True)
	End Sub

#End Region

#Region "Error Handling"

	'Load exceptions to a log and show the crash report
	Private Sub UnhandledExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
		' ExceptionObject is typed Object and is handed to HandleError's Exception parameter
		' through implicit conversion.
		HandleError(e.ExceptionObject)
	End Sub

	''' <summary>
	''' Exceptions on the UI thread take the same crash-report path as unhandled ones.
	''' </summary>
	Private Sub ThreadExceptionHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
		HandleError(e.Exception)
	End Sub

	Private Sub HandleError(ByVal objException As System.Exception)
		' Never assigned, so the crash report always receives 0; the error dictionary is passed
		' empty.
		Dim intUpdateNumber As Integer 'No longer a parameter in CreateExceptionLog
		Dim objErrorDictionary As New Dictionary(Of String, String)

		' DropShield runs before the modal crash report is shown over this form; once it closes,
		' End stops the whole application, so neither handler ever returns to normal work.
		DropShield()

		Dim objCrash As New frmCrashReport(objException, intUpdateNumber, objErrorDictionary)
		objCrash.ShowDialog(Me)
		End ' So that crash report is still shown if TopLevel set to true.'


	End Sub

#End Region

#Region "Key Up"
	' Capture F1 key press
	Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		' Only F1 is acted on; every other key is ignored here.
		If e.KeyCode = Keys.F1 Then
			ShowHelp()
		End If
	End Sub
#End Region

#Region "Updates"
	Private Sub GoToUpdatePage()
		Dim dlgresult As DialogResult
		Dim strShowDlg As String

		' the String below is the encoded product key
		Dim encLicenceKey As String = Convert.ToBase64String(Encoding.ASCII.GetBytes(CAFgenConsts.modPublicValues.LicenceKeyString))

		' Opened writable; if the key does not exist it is created with the prompt set to "True",
		' so the first run asks for confirmation.
		Using objOptKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", True)
			If IsNothing(objOptKey) Then
				Using objNewKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain")
					objNewKey.SetValue("Online Update Prompt", "True")
				End Using
			End If
		End Using

		Using objReadKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", False)
			' GetValue returns Nothing when the value is absent even though the key exists.
			strShowDlg = CType(objReadKey.GetValue("Online Update Prompt"), String)
		End Using

		' OK is the default, so only "True" (or "true", under Option Compare Text) shows the
		' confirmation; "False" or a missing value launches straight away, and Cancel in the
		' dialog stops the launch.
		dlgresult = DialogResult.OK

		If strShowDlg = "True" Then
			Dim updUpdates As New frmUpdConfirm
			dlgresult = updUpdates.ShowDialog()
		End If

		If strShowDlg = "False" OrElse dlgresult = DialogResult.OK Then
			' The query string carries the product name, the running version and the base64
			' licence key built above.
			LaunchExternalApp(String.Format("{0}?Product=TelmeVik&version={1}&KeyString={2}", m_strUpdateInfoUrl, Application.ProductVersion, encLicenceKey))
		End If
	End Sub

#End Region

#Region "dgvJobs"
	'' '' '' '' '' '' '' '' '' '' '' '' '' '' ''
	'' Code to handle mouse pointer methods to draw
	'' onRolloverback color to users native color.
	'' '' '' '' '' '' '' '' '' '' '' '' '' '' ''

	Private Sub dgvJobs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJobs.Resize
		'Otherwise the scroll bar on the right of dgvJobs does not fit in and appears on top of a cell
		Try

			' E.g. a grid 300 wide gives column 1 a width of 255; errors, such as fewer than two
			' columns during setup, are ignored.
			dgvJobs.Columns(1).Width = dgvJobs.Width - 45
		Catch ex As Exception

		End Try

	End Sub
	Private Sub dgvJobs_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
																	Handles dgvJobs.MouseMove
		Try
			' OldRow holds the last hovered row, or -1 for none; moving to another row deselects
			' the previous one and removes its arrow unless its column-1 cell is WhiteSmoke.
			Dim ht As DataGridView.HitTestInfo = dgvJobs.HitTest(e.X, e.Y)
			If ht.RowIndex >= 0 Then

				If ht.RowIndex <> OldRow Then
					If OldRow <> -1 Then

						dgvJobs.Rows(OldRow).Selected = False
						If dgvJobs.Rows(OldRow).Cells(1).Style.BackColor <> Color.WhiteSmoke Then
							dgvJobs.Rows(OldRow).Cells(2).Value = NoArrow
						End If

					End If
					OldRow = ht.RowIndex
				End If

			Else
				' Pointer is over a header or empty area, so the previous hover row is cleared and
				' none is remembered.
				If OldRow <> -1 Then
					dgvJobs.Rows(OldRow).Selected = False
					If dgvJobs.Rows(OldRow).Cells(1).Style.BackColor <> Color.WhiteSmoke Then
						dgvJobs.Rows(OldRow).Cells(2).Value = NoArrow
					End If

				End If
				OldRow = -1

			End If
		Catch ex As Exception
			' Errors are shown to the user rather than ignored.
			MsgBox(ex.Message)

		End Try
	End Sub

	Private Sub dgvJobs_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJobs.MouseLeave

		' Same reset as in MouseMove, applied to every row: WhiteSmoke rows keep their arrow and
		' every row is deselected.
		For Each row As DataGridViewRow In dgvJobs.Rows
			If row.Cells(1).Style.BackColor <> Color.WhiteSmoke Then
				row.Cells(2).Value = NoArrow
			End If

			row.Selected = False
		Next
		OldRow = -1


	End Sub

	Private Sub dgvJobs_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
																	Handles dgvJobs.MouseClick
		Dim ht As DataGridView.HitTestInfo = dgvJobs.HitTest(e.X, e.Y)
		' Row 0 shows all jobs, row 1 creates a new job, row 2 a new job like the last updated
		' one; any other index, including -1, only reaches DoGreyOuts, while a refused CloseEditor
		' returns before it.
		Select Case ht.RowIndex
			Case 0
				'' All jobs
				UnHighlightJobMenus()
				UcActiveJobExplorer1.UnHighlightAll()

				If Not CloseEditor(False, False, False) Then
					Return
				End If

				ShowAllJobs()

				' Once all jobs are listed, the single-job explorer and form panels are hidden.
				UcActiveJobExplorer1.Visible = False
				ucbActiveJobExplorer.Visible = False
				UcCAF1.Visible = False
				ucbCAF.Visible = False

				'' Undo checkout of all checked out items to make sure the
				'' job is not checked out '
				UndoCheckoutProject(False)

				' Change image to selected and select the first row'
				dgvJobs.Rows(0).Cells(2).Value = Arrow

				' Painting row 0 WhiteSmoke is what MouseMove and MouseLeave test to leave its
				' arrow in place.
				For Each cell As DataGridViewCell In dgvJobs.Rows(ht.RowIndex).Cells
					cell.Style.BackColor = Color.WhiteSmoke
				Next

			Case 1
				'New Job
				UnHighlightJobMenus()
				UcActiveJobExplorer1.UnHighlightAll()

				If Not CloseEditor(False, False, False) Then
					Return
				End If
				' Change image to selected and select the first row'
				dgvJobs.Rows(0).Cells(2).Value = Arrow

				' The first argument is False here and True for row 2; the second follows demo
				' mode, as in tsbNewJob_Click.
				If g_intShowingJobsType = ShowingJobsType.Demo Then
					CreateNewJob(False, True)
				Else
					CreateNewJob(False, False)
				End If

				HideBottomPanel()

			Case 2

				'Like last updated job'

				UnHighlightJobMenus()
				UcActiveJobExplorer1.UnHighlightAll()

				If Not CloseEditor(False, False, False) Then
					Return
				End If
				' Change image to selected and select the first row'
				dgvJobs.Rows(0).Cells(2).Value = Arrow

				If g_intShowingJobsType = ShowingJobsType.Demo Then
					CreateNewJob(True, True)
				Else
					CreateNewJob(True, False)
				End If

				HideBottomPanel()
		End Select

		DoGreyOuts()

	End Sub

#End Region

	''' <summary>
	''' Only a job editor is closed here; a form editor stays open, in which case ShowForms receives
	''' False.
	''' </summary>
	Private Sub UcActiveJobExplorer1_AllForms() Handles UcActiveJobExplorer1.AllForms

		'Only the Job Explorer editor needs to be closed when switching forms (not a specific job)
		If ( _
				Not m_frmEditorTab Is Nothing _
				AndAlso m_frmEditorTab.IsThisAJobEditor() _
			) Then
			If Not CloseEditor(True, False, False) Then
				Return
			End If
		End If

		ShowForms(Not IsEditorOpen())
		UcActiveJob1.Populate(m_strSelectedJobID, m_objActiveProject, "")
		DoGreyOuts()

	End Sub

	Private Sub UcActiveJobExplorer1_CostTracking() Handles UcActiveJobExplorer1.CostTracking

		ShowCostTracking()

	End Sub

	Private Sub UcActiveJobExplorer1_EditJobDetails() Handles UcActiveJobExplorer1.EditJobDetails
		' If the job details editor is already open it just switches tab; otherwise the current
		' editor must close (stopping if refused) before job details opens. And evaluates both
		' calls.
		If (IsEditorOpen() And IsEditorJobDetails()) Then
			m_frmEditorTab.SwitchToJobDetails()
		Else

			If CloseEditor(True, False, False) Then
				EditJobDetails(False, False)
			End If

		End If
	End Sub

	Private Sub UcActiveJobExplorer1_JobTeam() Handles UcActiveJobExplorer1.JobTeam
		If (IsEditorOpen() And IsEditorJobDetails()) Then
			m_frmEditorTab.SwitchToJobTeam()
		Else
			If CloseEditor(True, False, False) Then
				EditJobDetails(False, True)
				' The window title is rebuilt from the selected job's reference and title once the
				' team view opens.
				Me.Text = "Team - " & UcJobExplorer1.SelectedJobRef & " " & UcJobExplorer1.SelectedJobTitle & " - QUAVOVEX Contract Administrator"
			End If
		End If
	End Sub

	Private Sub UcActiveJobExplorer1_NSC() Handles UcActiveJobExplorer1.NSC
		If (IsEditorOpen() And IsEditorJobDetails()) Then
			m_frmEditorTab.SwitchToNSC()
		Else

			If CloseEditor(True, False, False) Then
				EditJobDetails(False, False)
				' The switch runs on whatever editor m_frmEditorTab holds after EditJobDetails.
				m_frmEditorTab.SwitchToNSC()
			End If
		End If
	End Sub

	Private Sub UcActiveJobExplorer1_Section() Handles UcActiveJobExplorer1.Section
		If (IsEditorOpen() And IsEditorJobDetails()) Then
			m_frmEditorTab.SwitchToSection()
		Else
			If CloseEditor(True, False, False) Then
				EditJobDetails(False, False)
				' Same order as the NSC case: open job details, then switch to the section view.
				m_frmEditorTab.SwitchToSection()
			End If
		End If
	End Sub

	Private Sub UcActiveJobExplorer1_FilterForms(x As String) Handles UcActiveJobExplorer1.FilterForms

		'Only the Job Explorer editor needs to be closed when switching forms (not a specific job)
		If ( _
				Not m_frmEditorTab Is Nothing _
				AndAlso m_frmEditorTab.IsThisAJobEditor() _
			) Then
			' Same rule as AllForms: only a job editor is closed before the filter is applied.
			If Not CloseEditor(True, False, False) Then
				Return
			End If
		End If

		FilterFormType()
		DoGreyOuts()
	End Sub

#Region "CAF"

	Private Sub UcCAF1_PerformDraftLogic(ByVal objNavWrapper As clsNavWrapper) Handles UcCAF1.PerformDraftLogic

		' Changes objNavWrapper into a draft and make sure free text boxes
		' will appear correctly when archiving and auto tracking messes up.
		' Will disable the new row created by draft printing'
		Dim sRowId As String = ""

		' sRowId starts empty, so a row is disabled only when PerformDraftLogic hands back a
		' non-empty ID.
		Call PerformDraftLogic(objNavWrapper, True, sRowId)

		If sRowId <> "" Then
			UcCAF1.DisableRow(sRowId, objNavWrapper.FormCode)
		End If

	End Sub

#End Region

#Region "Resize"

	Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		'This handles both a resize of the form and the maximising of the form'

		If WindowState = FormWindowState.Minimized Then
			' While minimized the sizes are near zero, so no panel sizes are recalculated.
			Exit Sub
		End If

		' Skipped while the form is still loading.
		If Not m_blnLoading Then

			pnlBuilderViewBottom.Refresh()

			' Check if left slug not shown. If shown then do not resize
			If Not pnlLeftSlug.Visible Then
				' E.g. a window 1200 wide with FormsLeftPanelPercentage 25 gives a 300-wide panel;
				' a collapsed panel showing its slug keeps its size.
				pnlBuilderView.Width = Me.Width * (FormsLeftPanelPercentage / 100)
			End If

			' Check if Right slug not shown. If shown then do not resize
			If Not pnlRightSlug.Visible Then
				pnlGuidanceView.Width = Me.Width * (FormsRightPanelPercentage / 100)
				'Crash due to cannot resize to zero on minimising before the form gets reshown

				If WindowState <> FormWindowState.Minimized Then
					UcGuidance1.Height = pnlGuidanceView.Height * (FormsGuidancePercentage / 100)
				End If


			End If

			' Check if bottom slug not shown. If shown then do not resize
			If Not pnlBottomSlug.Visible Then
				' This percentage is read back from the splitter rather than applied: splitter 600
				' in a window 800 high gives 75.
				FormsBottomPanelPercentage = Math.Round(SplitContainer1.SplitterDistance / Me.Height * 100)
			End If

			' The bottom panel height is always reapplied from its percentage, whatever the slugs
			' show.
			pnlBuilderViewBottom.Height = Me.Height * (FormsCAFPanelPercentage / 100)

		End If
	End Sub

#End Region

#Region "Slug Panel Events"

	''' <summary>
	''' Expansion happens on the next tmrExpandLeft tick rather than in the click itself.
	''' </summary>
	Private Sub pnlLeftSlug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles pnlLeftSlug.Click

		'show divider orientation arrows'
		spltBuilderViewSizer.Arrow = "ln"

		' start timer to expand pane
		tmrExpandLeft.Enabled = True
	End Sub

#End Region

#Region "Generic Form Panel"

	Private Sub PaintPnlTitle()
	End Sub

	Public Sub SetpnlTitleText(ByVal str As String)
		lblTitle.Text = str
	End Sub

#End Region

#Region "Toolstrip Archive"

	Private Sub tsbArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tsbArchive.Click

		' Archiving needs a selected job; an empty ID does nothing.
		If UcJobExplorer1.SelectedJobID <> "" Then
			MoveJobToArchive()
		End If

	End Sub

#End Region

#Region "Toolstrip New Job"
	Private Sub tsbNewJob_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNewJob.Click

		' Demo mode decides the second argument, matching row 1 of dgvJobs.
		If g_intShowingJobsType = ShowingJobsType.Demo Then
			CreateNewJob(False, True)
		Else
			CreateNewJob(False, False)
		End If

	End Sub

#End Region

	' Tick for expanding left row, collapsed with a slug.
	Private Sub tmrExpandLeft_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tmrExpandLeft.Tick
		' Restores the width saved by tmrCollapseLeft_Tick; the timer disables itself, so each
		' enable acts once.
		Me.pnlBuilderView.Width = LeftOldWidth
		tmrExpandLeft.Enabled = False
		pnlLeftSlug.Visible = False
		Me.spltBuilderViewSizer.Arrow = "ln"
		spltBuilderViewSizer.Refresh()
	End Sub

	Private Sub tmrCollapseLeft_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tmrCollapseLeft.Tick
		' collapse left panel

		If Me.pnlBuilderView.Width >= 35 Then
			LeftOldWidth = pnlBuilderView.Width
		End If
		pnlBuilderView.Width = 0
		spltBuilderViewSizer.Refresh()
		tmrCollapseLeft.Enabled = False

		' Show Left slug'
		pnlLeftSlug.Visible = True

	End Sub

	Private Sub tmrExpandBottom_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tmrExpandBottom.Tick
		' Expand bottom panel

		SplitContainer1.SplitterDistance = BottomOldHeight
		tmrExpandBottom.Enabled = False

		' Hide bottom slug'
		pnlBottomSlug.Visible = False

		Try
			' Focus failures are ignored so the expand still completes.
			SplitContainer1.Panel1.Focus()
		Catch ex As Exception
		End Try


		tmrCursorDefault.Enabled = True
	End Sub

	Private Sub tmrCollapseBottom_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tmrCollapseBottom.Tick
		'collapse bottom panel

		' cache old height'
		BottomOldHeight = SplitContainer1.SplitterDistance
		'hide bottom panel
		SplitContainer1.SplitterDistance = Me.Height - 1
		tmrCollapseBottom.Enabled = False

		' show bottom Slug'
		pnlBottomSlug.Visible = True

		Try
			SplitContainer1.Panel1.Focus()
		Catch ex As Exception
		End Try

		' set default cursor'
		tmrCursorDefault.Enabled = True
	End Sub

	''' <summary>
	''' Both helpers only start a timer, so the panel changes on the next tick.
	''' </summary>
	Private Sub BottomExpand()
		tmrExpandBottom.Enabled = True
	End Sub

	Private Sub BottomCollapse()
		tmrCollapseBottom.Enabled = True
	End Sub

	Private Sub pnlBottomSlug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles pnlBottomSlug.Click
		' expand bottom panel'
		tmrExpandBottom.Enabled = True
		'show divider orientation arrows'
		SplitContainer1.Arrow = "dn"

		' Cursors are reset on the next tmrCursorDefault tick.
		tmrCursorDefault.Enabled = True
	End Sub

	Private Sub tmrCursorDefault_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tmrCursorDefault.Tick
		' set cursor to default
		SplitContainer1.Cursor = Cursors.Default
		' One-shot: the timer disables itself after resetting all three cursors.
		SplitContainer1.Panel2.Cursor = Cursors.Default
		SplitContainer1.Panel1.Cursor = Cursors.Default

		tmrCursorDefault.Enabled = False
	End Sub

	Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
		' The form type is taken from the found form's own code through late binding; print paths
		' pass True as the seventh RunReport argument, previews pass False.
		If HasPrinter() Then
			Dim objFormWrapper As Object = FindAForm(m_objActiveProject.GetContract( _
																		), GetFormType(UcActiveJob1.SelectedTypeOfForm), UcActiveJob1.SelectedFormNo)
			Dim eFormType As CAFgenConsts.modPublicValues.FormType = _
									CAFgenConsts.modPublicValues.GetFormType(objFormWrapper.GetForm().GetFormCode.ToString())
			RunReport(eFormType, objFormWrapper, False, False, False, False, True, False)
		Else
			ShowNoPrinterMessage()
		End If
	End Sub


	Public Sub m_frmEditor_PrintForm(ByVal form As Object, ByVal blnIsDistribution As Boolean, ByVal blnHasRetentionOnlyForDistribution As Boolean, ByVal blnHasReimburseOnlyForDistribution As Boolean)

		' A Nothing form does nothing, not even the no-printer message.
		If Not form Is Nothing Then
			If HasPrinter() Then
				Dim eFormType As CAFgenConsts.modPublicValues.FormType = GetFormType(form.GetForm().getformCode().ToString())

				RunReport(eFormType, form, blnIsDistribution, False, blnHasRetentionOnlyForDistribution, blnHasReimburseOnlyForDistribution, True, False)
			Else
				ShowNoPrinterMessage()
			End If
		End If

	End Sub

	Private Sub tsbPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tsbPrintPreview.Click
		If HasPrinter() Then
			Dim objFormWrapper As Object = FindAForm(m_objActiveProject.GetContract( _
																		), GetFormType(UcActiveJob1.SelectedTypeOfForm), UcActiveJob1.SelectedFormNo)
			' Preview uses the selected type directly instead of reading it from the form.
			RunReport(GetFormType(UcActiveJob1.SelectedTypeOfForm), objFormWrapper, False, False, False, False, False, False)
		Else
			ShowNoPrinterMessage()
		End If

	End Sub

	Private Sub m_frmEditor_PrintPreview(ByVal form As Object, ByVal blnIsDistribution As Boolean, ByVal blnHasRetentionOnlyForDistribution As Boolean, ByVal blnHasReimburseOnlyForDistribution As Boolean)

		Try
			If Not form Is Nothing Then
				If HasPrinter() Then
					Dim eFormType As CAFgenConsts.modPublicValues.FormType = GetFormType(form.GetForm().getformCode().ToString())

					RunReport(eFormType, form, blnIsDistribution, False, blnHasRetentionOnlyForDistribution, blnHasReimburseOnlyForDistribution, False, False)
				Else
					ShowNoPrinterMessage()
				End If
			End If

		Catch ex As Exception
			' Preview errors are shown in a message box; the print handler above has no such
			' catch.
			CAFgenConsts.modPublicValues.ShowExceptionMessageBox(ex)
		End Try
	End Sub

	Private Sub ShowExportError(Optional ByVal text As String = Nothing)
		Dim sbMessage As StringBuilder = New StringBuilder
		sbMessage.Append("There was a problem generating the PDF")
		' Comparing a string with Nothing treats it as empty, so "" also gives only the first
		' line.
		If (text <> Nothing) Then
			sbMessage.Append(Environment.NewLine)
			sbMessage.Append(text)
		End If
		MessageBox.Show(sbMessage.ToString, "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Error)
	End Sub

	Private Sub tsbissue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbissue.Click
		Dim message As String = ""
		' message is filled only when issuing is refused.
		If CanIssue(message) Then
			Dim objFormWrapper As Object = FindAForm(m_objActiveProject.GetContract(), GetFormType(UcActiveJob1.SelectedTypeOfForm), UcActiveJob1.SelectedFormNo)
			IssueForm(objFormWrapper)
			ShowForms(True)

		Else
			MessageBox.Show(message, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End If
	End Sub

	Private Function CanIssue(ByRef strMessage As String) As Boolean
		Dim pass As Boolean = True

		' Once a final certificate appears among the issued forms, no further form can be issued;
		' otherwise issuing is allowed.
		If m_objActiveProject.GetContract().HasIssuedForms() Then
			If m_objActiveProject.GetContract().GetIssuedForms().HasFinalCertificate() Then
				pass = False
				strMessage = "Forms can no longer be issued for this job as a " & STR_FORMNAME_FINAL_CERTIFICATE & " has been issued."
			End If
		End If

		CanIssue = pass
	End Function

	Private Sub tsbSpellCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
																	Handles tsbSpellCheck.Click
		' The selected form's editor is opened first; if none opens, no spell check runs.
		OpenFormEditor(UcActiveJob1.SelectedJobID, GetFormType(UcActiveJob1.SelectedTypeOfForm), UcActiveJob1.SelectedFormNo)
		If Not IsNothing(m_frmEditorTab) Then
			m_frmEditorTab.DoSpellCheck()
		End If

	End Sub

	Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
		Dim blnSCH As Boolean = False
		Dim blnNSC As Boolean = False

		' The result of DeleteForm is not checked; the middle grid is reloaded afterwards either
		' way.
		DeleteForm(True)

		Try
			' Both flags start False. A flag that cannot be read keeps its False default.
			If m_objActiveProject.GetContract().GetContractConditions().GetNominatedSubContractorsAllowed().Value = True Then
				blnNSC = True
			End If
		Catch ex As Exception
			Dim str As String = ex.Message
		End Try
		Try
			If m_objActiveProject.GetContract().GetContractConditions().GetSectionalCompletionAllowed().Value = True Then
				blnSCH = True
			End If


		Catch ex As Exception
			Dim str As String = ex.Message
		End Try

		' Reloads with the two flags read from the contract conditions above.
		UcActiveJobExplorer1.LoadMiddleGrid(blnSCH, blnNSC)

	End Sub

	Private Sub UcActiveJob1_SelectedFormChanged() Handles UcActiveJob1.SelectedFormChanged
		DoGreyOuts()
	End Sub

	Private Sub UcCAF1_SetActiveProject() Handles UcCAF1.SetActiveProject
		SetActiveProject(True)
	End Sub

End Class
