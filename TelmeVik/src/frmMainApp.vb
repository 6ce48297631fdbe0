' Runs the main form's job and company housekeeping against the shared ProjectStore, the active
' project in m_objActiveProject and the global view type in g_intShowingJobsType. Job creation,
' moving jobs between real, demo and archive, and switching views all close any open editor
' through CloseEditor first and stop if it refuses. Moves then check the project out with
' SetActiveProject, edit the contract's flags, save, and undo the checkout if anything throws.
' Company and issuer dialogs raise events that route edits back into the store through
' UpdateCompany. Option Compare Text makes every string "=" and "<>" below case-insensitive,
' including form refs, global IDs and issuer names.
Option Compare Text

#Region " Imports "

Imports System.IO
Imports CAFgenConsts.modPublicValues
Imports CAFgenEditor
Imports SynoNia

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Delete CAF/Company "

    ''' <summary>
    ''' Removes the first draft form whose Form child has a FormRef attribute equal to strFormRef,
    ''' both from the contract's draft-forms XML and from the database store. An empty reference, or
    ''' a contract without draft forms, does nothing.
    ''' </summary>
    Private Sub DeleteCAF(ByVal strFormRef As String)

        Dim roleFormList As Xml.XmlNode
        Dim i As Integer
        Dim objContract As CaltaDor.ContractType = m_objActiveProject.GetContract
        Dim projectID As String = m_objActiveProject.GetProjectID.ToString

        If strFormRef <> "" Then
            If objContract.HasDraftForms() Then
                ' remove reference in XML doc
                ' locate reference to Role form
                roleFormList = objContract.GetDraftForms.getDOMNode

                ' Loops by index over the live child list; Exit For after the single removal keeps
                ' the loop from walking indexes that shifted when RemoveChild shortened the list.
                For i = 0 To roleFormList.ChildNodes.Count - 1

                    ' Case-insensitive comparison under Option Compare Text, so "ab1" matches
                    ' "AB1".
                    If GetXMLAttributeValue(GetXMLChildNode(roleFormList.ChildNodes(i), "Form"), "FormRef") = strFormRef Then

                        roleFormList.RemoveChild(roleFormList.ChildNodes(i))

                        ' remove Form from project store (in database)
                        ProjectStore.DeleteForm(strFormRef, projectID)

                        Exit For

                    End If

                Next

            End If
        End If

    End Sub

#End Region

#Region " Create New Job/Company "

    ''' <summary>
    ''' Builds a fresh project with a new contract, default conditions and the global issuer. It
    ''' hands the project to the store, selects it in the explorer, and opens the job-details editor
    ''' on it. bJobInProgress and blnIsDemo become the contract's IsJobInProgress and IsDemoJob
    ''' flags.
    ''' </summary>
    Private Sub CreateNewJob(ByVal bJobInProgress As Boolean, ByVal blnIsDemo As Boolean)

        Dim objProject As CaltaDor.ProjectType
        Dim objContract As CaltaDor.ContractType2
        Dim objConditions As CaltaDor.ContractConditionsType
        Dim objWorks As CaltaDor.ContactType
        Dim strCompanyName As String = "New job"
        Dim strReference As String = ""

        ' Retention values are passed to their schema types as strings: 5 for full retention and
        ' 2.5 for half.
        Dim fullRetentionPercentage As String = "5"
        Dim halfRetention As String = "2.5"

        Try

            ' The open editor must close first; if CloseEditor returns False, nothing has been
            ' changed yet and the method simply returns.
            If Not CloseEditor(False, False, False) Then Return

            ' Clears the active form title, editor tab and active project so that no state from
            ' the previously open job leaks into the new one.
            ClearMemberVariables()

            If blnIsDemo Then
                ' The editor was already closed above, so the view switch is told not to close it
                ' again; it returns at once if the demo view is already showing.
                SwitchToDemoJobsView(False, False)
            End If

            objProject = New CaltaDor.ProjectType
            objContract = New CaltaDor.ContractType2
            objWorks = New CaltaDor.ContactType

            'Create unique ID
            Dim uuid As String = GetGuid()

            ' The project ID and the contract GUID come from two separate GetGuid calls; only the
            ' project ID (uuid) is used later to select the job in the grid.
            objProject.AddProjectID(New Altova.Types.SchemaString(uuid))
            objContract.AddGUID(New Altova.Types.SchemaString(GetGuid))
            objContract.AddReference(New Altova.Types.SchemaString(strReference))
            objContract.AddIsJobInProgress(New Altova.Types.SchemaBoolean(bJobInProgress))
            objContract.AddIsDemoJob(New Altova.Types.SchemaBoolean(blnIsDemo))
            objContract.AddIsConvertedJob(New Altova.Types.SchemaBoolean(False))
            objContract.AddIsArchivedJob(New Altova.Types.SchemaBoolean(False))
            objContract.AddJobTeam(New CaltaDor.JobTeamType)

            objConditions = New CaltaDor.ContractConditionsType
            ' Periodic payments with no retention bond are the starting conditions; the
            ' final-payment period comes from INT_PERIOD_FINALPAYMENT_PAYMENTCERTS.
            objConditions.AddFullRetentionPercentage(New CaltaDor.FullRetentionPercentageType(fullRetentionPercentage))
            objConditions.AddHalfRetention(New CaltaDor.HalfRetentionType(halfRetention))
            objConditions.AddRetentionBond(New Altova.Types.SchemaBoolean(False))
            objConditions.AddIsPeriodic(New Altova.Types.SchemaBoolean(True))
            objConditions.AddPeriodFinalDateOfPayment(New Altova.Types.SchemaInt(INT_PERIOD_FINALPAYMENT_PAYMENTCERTS))

            objContract.AddContractConditions(objConditions)
            objContract.AddContractRevision(New Altova.Types.SchemaString("2016")) 'use the latest revision
            objContract.AddLastEdited(New Altova.Types.SchemaDateTime(Now.ToLongTimeString))

            objWorks.AddCompanyName(New Altova.Types.SchemaString(strCompanyName))
            objContract.AddWorks(objWorks)

            ' Add  Issuer object to Project
            objContract.AddIssuer(ProjectStore.GlobalIssuer)
            ' set is CA
            objContract.GetIssuer.AddIsCA(New Altova.Types.SchemaBoolean(ProjectStore.GlobalIssuer.GetIsCA.Value))
            ' initially set the issuer role as Employer
            If ProjectStore.GlobalIssuer.HasIssuerRole Then
                ' Copies the global issuer's role onto the contract's issuer; when the global
                ' issuer has no role, STR_ROLENAME_EMPLOYER_AGENT is used instead.
                objContract.GetIssuer.AddIssuerRole(New Altova.Types.SchemaString(ProjectStore.GlobalIssuer.GetIssuerRole.Value))
            Else
                ' not sure when null issuer role will occur, in case occur set it as employer
                objContract.GetIssuer.AddIssuerRole(New Altova.Types.SchemaString(STR_ROLENAME_EMPLOYER_AGENT))
            End If

            'default addin the XML (schema FIX required)
            objContract.AddIsRecallable(New Altova.Types.SchemaBoolean(False))

            ' The contract is attached only after all its children are added, so the store
            ' receives a complete project.
            objProject.AddContract(objContract)

            ' Only after the store holds the job can the explorer select it by uuid and the
            ' active-job panel populate from it.
            ProjectStore.CreateNewJob(objProject)

            SetJobIsRecallable(False)

            UcJobExplorer1.SelectJobInGrid(uuid)
            ' Remembers the new job so that later view switches can reselect it through
            ' SelectJobInGrid(m_strSelectedJobID).
            m_strSelectedJobID = uuid

            UcActiveJob1.Populate(uuid, m_objActiveProject, "")

            '---------------------Set Job Name and CAF form--------------
            ucbCAF.Title = "Add a new " & "MW 16".Replace(" 16", "") & " form"
            ' initially when edit job detail window opens it must attached with new contract,Is employer/Ca does not matter for new job
            ' MW16 has no work needed,so dont force work to be needed
            UcCAF1.Filter("MW 16", objContract.GetIssuer.GetIsCA.Value, "", "2016")
            ' "MW 16".Replace(" 16", "") yields "MW", so the title line above reads "Add a new MW
            ' form".
            UcCAF1.JobTitle = strCompanyName

            ' With strCompanyName fixed at "New job", this branch always sets "Active Job: New
            ' job"; the untitled fallback only matters if that default changes.
            If strCompanyName <> "" Then
                UcActiveJob1.setTitle("Active Job: " & strCompanyName)
            Else
                UcActiveJob1.setTitle("Active Job: untitled job")
            End If

            ' explain how to use the screen, such as Edit job details, chage form, approach for first time user of new job
            EditJobDetails(True, False)

            ' Refreshes which controls are enabled once the new job and its editor are in place.
            DoGreyOuts()

            UcActiveJobExplorer1.HighlightJobDetails()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates an unsaved company with a new global ID and shows the company editor modally. Saving
    ''' in that editor raises UpdateCompany, which this form handles, and the editor can also open
    ''' the roles dialog through ShowAddRole.
    ''' </summary>
    Private Sub CreateNewCompany()

        Dim objCompany As CaltaDor.ContactType = New CaltaDor.ContactType
        Dim objFrmCompany As frmEditorCompany
        Dim objColourPalette As ColourPalette

        objColourPalette = ColourPalette.GlobalPallette

        'guid
        objCompany.AddGlobalID(New Altova.Types.SchemaString(GetGuid))
        objCompany.AddCompanyName(New Altova.Types.SchemaString("New Company"))

        objFrmCompany = New frmEditorCompany(ProjectStore, objCompany, False, objColourPalette)
        AddHandler objFrmCompany.UpdateCompany, AddressOf Me.UpdateCompany
        AddHandler objFrmCompany.ShowAddRole, AddressOf ShowRolesDialog

        objFrmCompany.Text = "New Company - " & objCompany.GetCompanyName.ToString
        objFrmCompany.HelpType = frmEditorCompany.CustomHelpType.NewCompany
        objFrmCompany.ShowDialog()

    End Sub

    ''' <summary>
    ''' Deletes a company after the user confirms. The company whose global ID equals the global
    ''' issuer's is refused with a message and left in place.
    ''' </summary>
    Private Sub DeleteCompany(ByVal company As CaltaDor.ContactType)

        If MessageBox.Show("Are you sure you want to delete the company - " _
                           & "'" & company.GetCompanyName.ToString _
                           & "'?", CAFgenConsts.modPublicValues.ProductName, _
                           MessageBoxButtons.OKCancel, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

            ' The issuer check comes after the confirmation, so the user confirms first and is
            ' then told the delete is not allowed.
            If company.GetGlobalID.ToString = ProjectStore.GlobalIssuer.GetGlobalID.ToString Then
                MessageBox.Show(company.GetCompanyName.ToString & " is the issuer of QUAVOVEX Contract Administrator." & vbNewLine & _
                                "You are not allowed to delete this company from the address book.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ProjectStore.DeleteCompany(company)
        End If

    End Sub

#End Region

#Region " Show Dialogs "

    ''' <summary>
    ''' Returns True when a data store file already exists or the user completes the setup wizard.
    ''' Returns False when the user cancels the wizard. When creating a new database throws, the
    ''' error is shown, the progress form is closed and Exit Function returns the Boolean default,
    ''' False.
    ''' </summary>
    Private Function ShowSetupDatasourceDialog() As Boolean

        Dim dlgSetupDB As frmSetupDBWiz

        If Not (System.IO.File.Exists(DataSourceLocation)) Then

            dlgSetupDB = New frmSetupDBWiz

            If dlgSetupDB.ShowDialog = Windows.Forms.DialogResult.OK Then

                DataSourceLocation = dlgSetupDB.ChosenLocation

                ' because of serious problem if db already exists on server but you add new job,the admin password set again and again
                ' the admin password is not checked for now since it must not sync across different instances of the application
                If dlgSetupDB.IsNew Then

                    ' A progress form is shown only when the wizard created a new store, not when
                    ' it pointed at an existing one.
                    m_frmProgress = New frmProgressBar
                    m_frmProgress.loadTheme(ColourPalette.GlobalPallette)
                    m_frmProgress.Text = "Create data store"
                    m_frmProgress.ShowInTaskbar = False

                    With m_frmProgress.UcProgressBar1
                        .MinValue = 0
                        .MaxValue = 100
                    End With

                    ' DoEvents before and after Show lets the progress window paint before the
                    ' blocking CreateNewDatabase call.
                    Application.DoEvents()
                    m_frmProgress.Show()
                    Application.DoEvents()

                    Try
                        ProjectStore.CreateNewDatabase(DataSourceLocation, dlgSetupDB.Issuer)
                    Catch ex As Exception
                        ShowExceptionMessageBox(ex)
                        If Not m_frmProgress Is Nothing Then
                            m_frmProgress.Close()
                        End If
                        Exit Function
                    End Try

                    ' Records that this session created the database, for code elsewhere in the
                    ' form that checks m_bHasSetupNewDB.
                    m_bHasSetupNewDB = True

                End If

                Return True

            Else
                ' User tried to escape from setting up a data store to work with
                Return False
            End If
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Wires the address book's edit, delete and new events to this form's handlers before showing
    ''' it modally, so the dialog itself never edits the store directly.
    ''' </summary>
    Private Sub ShowAddressBookDialog()
        Dim dlgAdd As New frmAddressBook
        AddHandler dlgAdd.EditCompany, AddressOf Me.ShowCompanyDialog
        AddHandler dlgAdd.DeleteCompany, AddressOf Me.DeleteCompany
        AddHandler dlgAdd.NewCompany, AddressOf Me.CreateNewCompany
        dlgAdd.ProjectStore = ProjectStore
        dlgAdd.ShowDialog()
    End Sub

    ''' <summary>
    ''' The dialog result goes to UpdateRoleForms as a Boolean: True for OK and False for any other
    ''' close.
    ''' </summary>
    Private Sub ShowRolesDialog()
        Dim dlgRoles As New frmRoles(ProjectStore)
        If dlgRoles.ShowDialog = Windows.Forms.DialogResult.OK Then
            ProjectStore.UpdateRoleForms(True)
        Else
            ProjectStore.UpdateRoleForms(False)
        End If
    End Sub

    ''' <summary>
    ''' Same OK/other pattern as the roles dialog; on OK InstructionTypeDirty is also set, as the
    ''' existing note explains.
    ''' </summary>
    Private Sub ShowInstructionItemTypesDialog()
        Dim dlgInsTypes As New frmInstructionItemTypes
        dlgInsTypes.ProjectStore = ProjectStore
        If dlgInsTypes.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ProjectStore.UpdateInstructionTypes(True)
            'if the user has changed types, regardless of whether they are adding one or deleting one they need to right
            'click the guidance section and update types before they can import text.  Setting this below ignores
            'the check where if the signature has not changed they can import, and thus forces a user to requisition
            'a new token. IF they read the guidance like they are supposed to the notes will explain this.
            InstructionTypeDirty = True
        Else
            ProjectStore.UpdateInstructionTypes(False)
        End If
    End Sub

    ''' <summary>
    ''' Resets the per-job state; callers must set a new active project before using
    ''' m_objActiveProject again.
    ''' </summary>
    Private Sub ClearMemberVariables()
        m_ActiveFormTitle = ""
        m_frmEditorTab = Nothing
        m_objActiveProject = Nothing
    End Sub

    ''' <summary>
    ''' On OK, writes each role form the dialog edited back to the store; on Cancel nothing is
    ''' written.
    ''' </summary>
    Private Sub ShowDistributionListDialog()
        Dim dlgDistribution As frmDistributionList = New frmDistributionList(ProjectStore)
        Dim objRoleForm As CaltaDor.RoleFormType

        If dlgDistribution.ShowDialog() = DialogResult.OK Then
            ' Update the dsitribution lists
            For i As Integer = 1 To dlgDistribution.EditedRoleForms.Count
                ' The loop runs from 1 to Count, so EditedRoleForms is indexed as a one-based
                ' collection.
                objRoleForm = CType(dlgDistribution.EditedRoleForms.Item(i), CaltaDor.RoleFormType)
                ' Update the store, without history
                ProjectStore.UpdateRoleForm(objRoleForm)
            Next
        End If

    End Sub

#End Region

#Region " Switch between different job views "

    ''' <summary>
    ''' Switches the job explorer and menus to demo jobs. The order is: optionally close the editor,
    ''' return if demos are already shown, then set the global view type before reloading the
    ''' explorer so everything reads the new type. The catch discards any exception, so the steps
    ''' after a failing one are skipped without a message.
    ''' </summary>
    Private Sub SwitchToDemoJobsView(ByVal blnCloseAnyOpenEditors As Boolean, _
                                     ByVal blnShowAllJobsList As Boolean)

        Try
            If blnCloseAnyOpenEditors Then
                If Not CloseEditor(False, False, False) Then Exit Sub
            End If

            ' Returning here also skips the title and menu updates, which are assumed to be
            ' current already.
            If g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Demo Then Exit Sub

            g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Demo
            UcJobExplorer1.ShowingJobType = g_intShowingJobsType

            With UcJobExplorer1
                .JobType = CAFProjectStore.ProjectStore.JobType.Demo
                .Clear()
                'will set focus project store to demo jobs
                .ProjectStore(False) = ProjectStore
                'set title
                .setTitle("Job Explorer (Demo Jobs)")
            End With


            'select a suitable job in the grid
            UcJobExplorer1.SelectJobInGrid(m_strSelectedJobID)

            If blnShowAllJobsList Then ShowAllJobs()

            UpdateJobsTitle("Demos")
            UpdateAllJobsRow("All demos")
            UpdateCreateJobTitle("Create a new demo", True)

            ' Updates the CAF panel from the form of contract of whatever job the explorer now has
            ' selected.
            SetArchitect_or_CAInCAF(UcJobExplorer1.SelectedFormOfContractType, "")

            mnuViewShowRealJobs2.Checked = False
            mnuViewShowDemoJobs2.Checked = True
            mnuViewShowArchivedJobs2.Checked = False
            mnuFileNewJob2.Enabled = True
            mnuFileJobInProgress2.Enabled = True

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of SwitchToDemoJobsView for normal jobs: same order, same early return when already
    ''' showing, and the same discarding catch.
    ''' </summary>
    Private Sub SwitchToRealJobsView(ByVal blnCloseAnyOpenEditors As Boolean, _
                                     ByVal blnShowAllJobsList As Boolean)

        Try
            If blnCloseAnyOpenEditors Then
                If Not CloseEditor(False, False, False) Then Exit Sub
            End If

            If g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Real Then Exit Sub

            g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Real
            UcJobExplorer1.ShowingJobType = g_intShowingJobsType

            With UcJobExplorer1
                .JobType = CAFProjectStore.ProjectStore.JobType.Normal
                .Clear()
                'will set focus project store to real jobs
                .ProjectStore(False) = ProjectStore
                'set title
                .setTitle("Job Explorer (Demo Jobs)")
            End With


            'select a suitable job in the grid
            UcJobExplorer1.SelectJobInGrid(m_strSelectedJobID)

            If blnShowAllJobsList Then ShowAllJobs()

            UpdateJobsTitle("Jobs")
            UpdateAllJobsRow("All jobs")
            UpdateCreateJobTitle("Create a new job", True)

            mnuViewShowRealJobs2.Checked = True
            mnuViewShowDemoJobs2.Checked = False
            mnuViewShowArchivedJobs2.Checked = False
            mnuFileNewJob2.Enabled = True
            mnuFileJobInProgress2.Enabled = True

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Switches the explorer to archived jobs. Unlike the demo and real views, it selects the first
    ''' archived job rather than the remembered one, and it disables the new-job menu items because
    ''' jobs cannot be created into the archive.
    ''' </summary>
    Private Sub SwitchToArchivedJobsView(ByVal blnCloseAnyOpenEditors As Boolean, _
                                         ByVal blnUserDidSaveAndClose As Boolean)

        Try
            If blnCloseAnyOpenEditors Then
                If Not CloseEditor(False, False, False) Then Exit Sub
            End If

            If g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Archive Then Exit Sub

            g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Archive
            UcJobExplorer1.ShowingJobType = g_intShowingJobsType

            With UcJobExplorer1
                .Clear()
                'set type
                .JobType = CAFProjectStore.ProjectStore.JobType.Archive
                ' The store is assigned with the True argument here, while the demo and real views
                ' pass False.
                .ProjectStore(True) = ProjectStore
                .setTitle("Job Explorer (Archived Jobs)")
            End With


            'select the first archived job in the grid
            UcJobExplorer1.SelectNextJob("")

            ' The second parameter only decides whether the all-jobs list is shown afterwards.
            If blnUserDidSaveAndClose Then ShowAllJobs()

            UpdateJobsTitle("Archive")
            UpdateAllJobsRow("Whole archive")
            UpdateCreateJobTitle("", False)

            SetArchitect_or_CAInCAF(UcJobExplorer1.SelectedFormOfContractType, "")

            mnuViewShowRealJobs2.Checked = False
            mnuViewShowDemoJobs2.Checked = False
            mnuViewShowArchivedJobs2.Checked = True
            mnuFileNewJob2.Enabled = False
            mnuFileJobInProgress2.Enabled = False

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Move Jobs between archives "

    ''' <summary>
    ''' Asks for confirmation, then flags the selected job as archived and not demo and saves it.
    ''' Any exception undoes the checkout and is shown wrapped with the method name.
    ''' </summary>
    Private Sub MoveJobToArchive()

        If MessageBox.Show("Are you sure you want to move the job " & UcJobExplorer1.SelectedJobTitle _
                            & " to the archive?", "QUAVOVEX Contract Administrator", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

        Try

            ' close editor first
            If Not CloseEditor(False, False, False) Then Exit Sub

            ' Moves the explorer selection to the next job before the current one leaves this
            ' view.
            UcJobExplorer1.SelectNextJob("")

            'Checkout project
            SetActiveProject(True)

            'Set IsArchived to True and unlock/close project
            If m_objActiveProject.GetContract.HasIsDemoJob Then
                ' Removes the existing IsDemoJob element before adding the new value, so the
                ' contract holds a single flag instead of two.
                m_objActiveProject.GetContract.RemoveIsDemoJob()
            End If

            m_objActiveProject.GetContract.AddIsDemoJob(New Altova.Types.SchemaBoolean(False))
            m_objActiveProject.GetContract.AddIsArchivedJob(New Altova.Types.SchemaBoolean(True))
            ' Saving writes the changed flags and releases the checkout taken by
            ' SetActiveProject(True).
            SaveProject(False, False, False, False)

            ShowAllJobs()

        Catch ex As Exception
            ' Releases the checkout so that a failed move does not leave the job locked.
            UndoCheckoutProject(False)
            ShowExceptionMessageBox(New Exception("EXCEPTION - in MoveJobToArchive: ", ex))
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as MoveJobToArchive but with no confirmation: IsArchivedJob becomes False and
    ''' IsDemoJob True.
    ''' </summary>
    Private Sub MoveJobToDemo()

        Try

            ' close editor first
            If Not CloseEditor(False, False, False) Then Exit Sub

            UcJobExplorer1.SelectNextJob("")

            'Checkout project
            SetActiveProject(True)

            'Set IsArchived to False, IsDemo to True and unlock/close project

            If m_objActiveProject.GetContract.HasIsArchivedJob Then
                m_objActiveProject.GetContract.RemoveIsArchivedJob()
            End If
            m_objActiveProject.GetContract.AddIsArchivedJob(New Altova.Types.SchemaBoolean(False))
            m_objActiveProject.GetContract.AddIsDemoJob(New Altova.Types.SchemaBoolean(True))
            SaveProject(False, False, False, False)

            ShowAllJobs()

        Catch ex As Exception
            UndoCheckoutProject(False)
            ShowExceptionMessageBox(New Exception("EXCEPTION - in MoveJobToDemo: ", ex))
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence, with both flags replaced by False so the job shows among real jobs.
    ''' </summary>
    Private Sub MoveJobToReal()

        Try

            ' close editor first
            If Not CloseEditor(False, False, False) Then Exit Sub

            UcJobExplorer1.SelectNextJob("")

            'Checkout project
            SetActiveProject(True)

            'Set IsArchived and IsDemo to False and unlock/close project
            If m_objActiveProject.GetContract.HasIsArchivedJob Then
                m_objActiveProject.GetContract.RemoveIsArchivedJob()
            End If

            m_objActiveProject.GetContract.AddIsArchivedJob(New Altova.Types.SchemaBoolean(False))

            If m_objActiveProject.GetContract.HasIsDemoJob Then
                m_objActiveProject.GetContract.RemoveIsDemoJob()
            End If

            m_objActiveProject.GetContract.AddIsDemoJob(New Altova.Types.SchemaBoolean(False))
            SaveProject(False, False, False, False)

            ShowAllJobs()

        Catch ex As Exception
            UndoCheckoutProject(False)
            ShowExceptionMessageBox(New Exception("EXCEPTION - in MoveJobToReal: ", ex))
        End Try

    End Sub

#End Region

#Region " Issuer and guidance "

    ''' <summary>
    ''' Opens the help file from GlobalResourcesPath on its search pane; a missing file or any other
    ''' error is discarded.
    ''' </summary>
    Private Sub ShowHelp()

        Try
            Help.ShowHelp(Me, GlobalResourcesPath & "CA_Help.chm", HelpNavigator.Find, "")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens the named help library on its search pane, or on strTopic when one is given; errors
    ''' are discarded.
    ''' </summary>
    Private Sub SearchGuidance(ByVal strLibName As String, Optional ByVal strTopic As String = "")

        Try

            Dim strFullPath As String = GlobalResourcesPath & strLibName

            If strTopic = "" Then
                Help.ShowHelp(Me, strFullPath, HelpNavigator.Find, "")
            Else
                Help.ShowHelp(Me, strFullPath, HelpNavigator.Topic, strTopic)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Edits the global issuer in the company editor. Its IsCA value is stored in m_blnIsIssuerCA
    ''' before the dialog opens, so it can be compared after editing. The handlers are removed after
    ''' ShowDialog returns so the closed editor no longer references this form.
    ''' </summary>
    Private Sub ShowIssuerDialog()

        Dim objFrmCompany As frmEditorCompany
        Dim objColourPalette As ColourPalette

        objColourPalette = ColourPalette.GlobalPallette

        objFrmCompany = New frmEditorCompany(ProjectStore, _
                                             ProjectStore.GlobalIssuer, _
                                             True, objColourPalette)

        m_blnIsIssuerCA = ProjectStore.GlobalIssuer.GetIsCA.Value

        AddHandler objFrmCompany.UpdateCompany, AddressOf Me.UpdateCompany
        AddHandler objFrmCompany.ShowAddRole, AddressOf ShowRolesDialog

        objFrmCompany.Text = "Edit Company - " & ProjectStore.GlobalIssuer.GetCompanyName.ToString
        objFrmCompany.HelpType = frmEditorCompany.CustomHelpType.EditCompany

        objFrmCompany.ShowDialog()

        RemoveHandler objFrmCompany.UpdateCompany, AddressOf Me.UpdateCompany
        RemoveHandler objFrmCompany.ShowAddRole, AddressOf ShowRolesDialog

    End Sub

    ''' <summary>
    ''' Applies an edited company. When a job is active, it updates that job's copy first, then the
    ''' store, then checks the job back in and reloads the active-job images; with no active job,
    ''' only the store is updated.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub UpdateCompany(ByVal company As CaltaDor.ContactType)

        If Not m_objActiveProject Is Nothing Then
            UpdateCompanies(company)
        End If

        ProjectStore.UpdateCompany(company, IsEditorOpen)

        If Not m_objActiveProject Is Nothing Then
            ProjectStore.CheckInProject(m_objActiveProject, True, False, Nothing)
            UcActiveJob1.LoadImages()
        End If

    End Sub

    ''' <summary>
    ''' Requires an active project. strIssuer equal to STR_CA_STATUS (case-insensitive) sets IsCA
    ''' True, anything else False, but IsCA is only replaced when the issuer already has one. The
    ''' issuer role is rewritten only for DB 05 and DB 16 contracts. The form references are then
    ''' reset for the issuer and the contract revision, which is empty when the contract has none.
    ''' </summary>
    Public Sub SetIssuerRoleWhenIssuerChange(ByVal strIssuer As String)
        Dim blnIsCA As Boolean = False
        If strIssuer = STR_CA_STATUS Then
            blnIsCA = True
        End If

        ' set issuer IsCA
        If m_objActiveProject.GetContract.GetIssuer.HasIsCA Then
            m_objActiveProject.GetContract.GetIssuer.RemoveIsCA()
            m_objActiveProject.GetContract.GetIssuer.AddIsCA(New Altova.Types.SchemaBoolean(blnIsCA))
        End If


        ' if the current contract is DB 05 or DB 16, then the issuer role must be set here, cant add code that heavily on UCcaf
        If m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.Value = "DB 05" Or _
            m_objActiveProject.GetContract.GetContractForm.GetFormOfContractType.Value = "DB 16" Then
            ' The old role is removed before the new one is added, to keep a single IssuerRole
            ' element.
            If m_objActiveProject.GetContract.GetIssuer.HasIssuerRole Then
                m_objActiveProject.GetContract.GetIssuer.RemoveIssuerRole()
            End If
            ' Add  Issuer object to Project
            m_objActiveProject.GetContract.GetIssuer.AddIssuerRole(New Altova.Types.SchemaString(strIssuer))
        End If

        Dim strContractRev As String = String.Empty

        If m_objActiveProject.GetContract.HasContractRevision Then
            strContractRev = m_objActiveProject.GetContract.GetContractRevision.Value
        End If

        'set formrefs
        SetFormsForJobAndArchitectStatus("", strIssuer, strContractRev)

    End Sub

    ''' <summary>
    ''' A job in progress is created as a demo only while the demo view is showing; the real and
    ''' archive views both create a real job.
    ''' </summary>
    Private Sub CreateJobInProgress()
        If g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Demo Then
            CreateNewJob(True, True)
        Else
            CreateNewJob(True, False)
        End If
    End Sub

#End Region

#Region " Datasource Exception "

    ''' <summary>
    ''' Shows the upgrade failure in a custom message box with a Details section. That section holds
    ''' the store version, each message in the exception chain and the outer stack trace. Any error
    ''' while building the dialog is discarded.
    ''' </summary>
    Private Sub ShowDatasourceUpgradeFailureDialog(ByVal objEx As Exception)

        Try
            Dim strHeading As String = "Data Store Upgrade Error"
            Dim strMessage As String = "An error occured while trying to upgrade CAFtab.cadb to work " & vbNewLine _
                & "with version " & GetProductVersion() & " of " & CAFgenConsts.modPublicValues.ProductName & "." & vbNewLine & _
                "As a result, certain features of the software may be unavailable." & vbNewLine & vbNewLine & STR_SOFTWARE_SUPPORT_MESSAGE

            Dim strException As String
            Dim objException As Exception = objEx.InnerException
            Dim errorMesg As String = objEx.Message

            ' Walks the InnerException chain, appending each message on a new line: an outer "A"
            ' wrapping "B" gives "A", then "B" on the next line.
            Do Until objException Is Nothing

                errorMesg = errorMesg & vbNewLine & objException.Message
                objException = objException.InnerException

            Loop

            strException = "Your data store version is: " & _
                ProjectStore.Version.ToString() & vbNewLine & vbNewLine & _
            errorMesg & vbNewLine & vbNewLine & "Stack trace:" & vbNewLine & objEx.StackTrace


            Dim dlgCustomMessage As New frmCustomMessage(strHeading, strMessage, strException, frmCustomMessage.CustomMessageType.OkDetails)
            dlgCustomMessage.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Bug Fix 1191 "
    ''' <summary>
    ''' Fills a company's vCard details from the database connection and saves the result to the
    ''' store. False is passed where UpdateCompany passes IsEditorOpen.
    ''' </summary>
    Private Sub AddConvertedCompanyToGlobalList(ByVal objCompany As CaltaDor.ContactType)

        Dim out_objCompany As CaltaDor.ContactType = CAFgenData.modDatabase.SetCompanyVCardDetails(m_objCAFTabDBConnection, objCompany)

        ProjectStore.UpdateCompany(out_objCompany, False)

    End Sub

#End Region

#Region " Launch Browser To QUAVOVEX Subscribers Website "

    ''' <summary>
    ''' Opens the subscriber site in an external browser, passing the licence's product ID and host
    ''' computer ID as query values. Nothing happens without a licence manager, and errors are
    ''' discarded.
    ''' </summary>
    Private Sub LogOnToQUAVOVEXSubscribersWebsite()

        Try

            If Not m_objLicMan Is Nothing Then
                Dim objLic As LicenceManager_dotnet.clsLicence

                objLic = m_objLicMan.GetLicenceDetails(m_strLicTokenName, False, False)

                Dim MCID As String = objLic.HostComputerID
                Dim ProdID As String = objLic.ProductID

                LaunchExternalApp("http://www.vendor.example/account/AccountLanding.aspx?ProdID=" & ProdID & "&MID=" & MCID)

            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Applies the palette, which may be Nothing, to the builder view, then resets the form font to
    ''' the system dialog font.
    ''' </summary>
    Private Sub loadTheme(Optional ByVal objColorPallete As ColourPalette = Nothing)

        m_objBuilderView.loadTheme(objColorPallete)

        'sets the default font to caption 10pt
        Me.Font = New System.Drawing.Font(SystemFonts.DialogFont, System.Drawing.FontStyle.Regular)

    End Sub

#Region " CleanUp "

    ''' <summary>
    ''' Shuts the application down in order and returns False only when the open editor refuses to
    ''' close, leaving everything else untouched. Window geometry and the licence-warning checkbox
    ''' are copied into globals before PersistGlobalVariables saves them. Any checkout is undone
    ''' before the data source closes. The licence token is returned last.
    ''' </summary>
    Private Function DoAppCleanUp() As Boolean

        ' Close any open editor
        If Not CloseEditor(False, False, False) Then Return False

        ' Remember the window position
        g_intWindowLeft = Left
        ' Left, Top, Width and Height are saved together with WindowState so the next start can
        ' restore both the size and the maximized or normal state.
        g_intWindowTop = Top
        g_intWindowWidth = Width
        g_intWindowHeight = Height
        g_intWindowState = WindowState

        If Not m_objLicMan Is Nothing Then
            g_blnNearlyEndOfLicenceWarningCheckbox = m_objLicMan.IsWarningCheckBoxTicked
        End If

        ' Persist the global variables, before they are all relased for good
        PersistGlobalVariables()

        ' Undo any checkouts
        If Not m_objActiveProject Is Nothing Then
            ' Releases the active job's checkout while the data source is still open.
            UndoCheckoutProject(False)
        End If

        ' Cleaning up before closing CAFtab.cadb - To shutdown xmlserver.exe a clean disconnect should happen
        CloseCAFgenDataSource()

        If Not m_objLicMan Is Nothing Then
            'DON'T set a new ComputerID just in case it changed
            m_objLicMan.ReturnLicenceToken()
            ' Clearing the reference stops later code from using a returned licence.
            m_objLicMan = Nothing
        End If


        Return True

    End Function

#End Region

End Class
