' Checks the product licence at startup, validates and upgrades the project data store, and
' switches between data stores. It also manages the shield, progress and splash windows shown
' during long work, builds the builder and guidance views, and embeds the job editor in the main
' form. IsLicensed must succeed before the data store is used. SetDatabase loops until the store
' is up to date, the user gives up, or the process ends. ChangeDataSource wraps SetDatabase so
' that a failed switch falls back to the previous location. Text comparison here makes the version
' checks in SetDatabase culture-aware string comparisons rather than numeric ones.
Option Compare Text

#Region "Imports clauses"
Imports Microsoft.VisualBasic

Imports LicenceManager_dotnet
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore
Imports SynoNia
Imports CAFgenNavigator
Imports CAFgenEditor
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Notes "

#End Region

#Region " Control Arrays "

#End Region

#Region " Event Declarations "

#End Region

#Region " Windows Form Designer generated code "

#End Region

#Region " Constants "

#End Region

#Region " Enumerations "

#End Region

#Region " Member Variables "

#Region "user defined variables"

#End Region

#Region "form level variables"

#End Region

#End Region

#Region " Local Methods "

#End Region

#Region "Licensing Stuff"

    ''' <summary>
    ''' Returns True only when the licence store issues a token whose product matches the requested
    ''' name. A null token, a mismatched token or any exception makes it return False, which is the
    ''' Boolean default when no Return runs. The splash is hidden first so that any licence dialog
    ''' is not covered by it.
    ''' </summary>
    Private Function IsLicensed() As Boolean
        Try
            SplashScreenManager.Hide()
            'get the Licence Manager object
            m_objLicMan = New clsLicenceManager(clsLicenceManager.Product.ContractAdministrator)
            ' Read the registry value for the licence warning checkbox
            m_objLicMan.IsWarningCheckBoxTicked = ReadValuesFromRegistryForLicenceWarningCheckbox()
            ' The checkbox state is copied to a global so that other code can read it without the
            ' licence manager.
            g_blnNearlyEndOfLicenceWarningCheckbox = m_objLicMan.IsWarningCheckBoxTicked
            'get the TelmeVik licence token from the Licence Store
            ' The store names a licence by product and service level (ProductID & ServiceLevel).
            SetServiceLevel()
            ' SetServiceLevel must run first, because the product string may depend on the service
            ' level. The ProductName prefix is cut off and replaced by the fixed licence prefix.
            ' For example, if ProductName were "Abc" and the product string "Abc Plus", the token
            ' name would be "ContractAdministrator Plus". A product string shorter than
            ' ProductName throws, and the catch turns that into a False result.
            m_strLicTokenName = "ContractAdministrator" & GetSoftwareProductString().Substring(CAFgenConsts.modPublicValues.ProductName.Length)
            ' Both the token and the later licence details are looked up by the same name kept in
            ' m_strLicTokenName.
            Dim objLicToken As clsLicenceToken = m_objLicMan.RequestLicenceToken(m_strLicTokenName, False)
            ' When no token is issued, the splash is shown again and control falls through to the
            ' implicit False result.
            If objLicToken IsNot Nothing Then
                ' A token for a different product counts as unlicensed.
                If objLicToken.SoftwareProduct = m_strLicTokenName Then
                    ' the LostContactWithLicenceStoreEventHandler will enable licence protection to
                    ' turn the software off if we get disconected from the licence store, i.e.
                    ' the web service goes down, or communications are down etc.
                    AddHandler m_objLicMan.LostContactWithLicenceStore, AddressOf LicenceProblemForceShutdown
                    ' The request code is used as the licence key, and the host computer ID is the
                    ' fallback when it is empty.
                    Dim objLicence As LicenceManager_dotnet.clsLicence = m_objLicMan.GetLicenceDetails(m_strLicTokenName, False, False)
                    Dim strLicenceKey As String = objLicence.RequestCode
                    If String.IsNullOrEmpty(strLicenceKey) Then
                        strLicenceKey = objLicence.HostComputerID
                    End If
                    ' Published globally so that other parts of the program can read the key.
                    CAFgenConsts.modPublicValues.LicenceKeyString = strLicenceKey
                    Return True
                Else
                    Return False
                End If
            Else
                ' Restores the splash that was hidden at the start, because startup continues
                ' after a refused licence.
                SplashScreenManager.UnHide()
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Handler for losing contact with the licence store: it closes the main form rather than
    ''' letting work continue unlicensed.
    ''' </summary>
    Private Sub LicenceProblemForceShutdown()
        Me.Close()
    End Sub

#End Region

#Region " MS Forms Event Handlers "

#End Region

#Region " ImportContractFromDataSource() "
    ''' <summary>
    ''' Closes the main form. It is kept as a separate handler target for data store upgrade
    ''' failures.
    ''' </summary>
    Private Sub DataSourceUpgradeProblemForceShutDown()
        Me.Close()
    End Sub
#End Region


#Region " Private Methods "

#End Region

#Region "frmMain.vb"

#Region " Menu Bar Event Handlers "

#End Region

#End Region

#Region " Private Methods "

#Region "frmMain.vb"

#Region "Project Menu"

#End Region

#Region " Help Menu "

#End Region

#End Region

#End Region

#Region " Event Handlers "

#End Region

#Region " Friend Methods "

#Region "frmMain.vb"

    ''' <summary>
    ''' Always sets the deluxe level; no other level is chosen in this code.
    ''' </summary>
    Private Sub SetServiceLevel()
        Dim ProductServiceLvl As ServiceLevel = ServiceLevel.DeLuxe
        ' Set the services level
        ProductServiceLevel = ProductServiceLvl
    End Sub

    ''' <summary>
    ''' Safe to call repeatedly, because the connection field is cleared after disconnecting and the
    ''' null check skips later calls.
    ''' </summary>
    Private Sub CloseCAFgenDataSource()
        ' close connection to CAFgenDataSource
        If Not m_objCAFTabDBConnection Is Nothing Then
            m_objCAFTabDBConnection.Disconnect()
            m_objCAFTabDBConnection = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Receives upgrade progress reports from ProjectStore. A rollback report winds the bar back
    ''' down. Any other report shows its text and advances the bar by the increment. Apart from the
    ''' rollback case, it does nothing while no progress form exists.
    ''' </summary>
    Private Sub ProgressBarUpdate(ByVal status As String, ByVal incrementer As Integer) Handles ProjectStore.UpgradeDatabaseStatusReport

        ' The rollback case is recognised only by this exact status text, so the text sent by
        ' ProjectStore must match it. Text comparison ignores case.
        If status = "Database upgrade failed - rollback..." Then
            m_frmProgress.InfoText = status
            ' The loop stops only once the bar value reaches zero or below, so it relies on
            ' rollback reports carrying a negative increment.
            While m_frmProgress.UcProgressBar1.Value > 0
                For k = 10000000 To 1 Step -1
                Next  'this is to slow the fall back down of the progres bar, to help with feedback

                m_frmProgress.SetPBValue(m_frmProgress.UcProgressBar1.Value + incrementer)
            End While
            ' Minus one is passed once the bar is empty, the same value DropShield uses to reset
            ' the bar.
            m_frmProgress.SetPBValue(-1)
        Else
            If m_frmProgress IsNot Nothing Then
                m_frmProgress.InfoText = status
                m_frmProgress.SetPBValue(m_frmProgress.UcProgressBar1.Value + incrementer)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reuses one shield instance across calls. The main form is hidden while the shield stands in
    ''' for it, and DropShield reverses this.
    ''' </summary>
    Private Sub ShowShield()
        If m_frmShield Is Nothing Then
            m_frmShield = New frmShield
        End If
        m_frmShield.StartPosition = FormStartPosition.Manual
        m_frmShield.Owner = Me
        m_frmShield.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The shield is only put up on Windows NT-family systems with a major version below 6. On
    ''' later systems the progress bar is shown over the main form without it.
    ''' </summary>
    Private Sub ShowAIProgressBar(ByVal vintNumAIItems As Integer)
        If System.Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso System.Environment.OSVersion.Version.Major < 6 Then
            ShowShield()
        End If
        ' The bar runs from 0 to the item count, and UpdateAIProgressBar later reports positions
        ' within that range.
        ShowProgressBar(m_strAIProgressBarTitle, 0, vintNumAIItems)

    End Sub

    ''' <summary>
    ''' Acts only while the main form is hidden. It hides a visible shield, resets the progress bar
    ''' and shows the main form again.
    ''' </summary>
    Private Sub DropShield()
        If Not Me.Visible Then
            If Not (m_frmShield Is Nothing) Then
                If m_frmShield.Visible Then
                    m_frmShield.HideMe()
                    If m_frmProgress IsNot Nothing Then
                        m_frmProgress.SetPBValue(-1)
                    End If
                End If
            End If
            Me.Refresh()
            ' MyBase.Show is called directly, which bypasses any Show override on this form.
            MyBase.Show()
        End If
    End Sub
    ''' <summary>
    ''' While the shield is visible and the main form is not minimised, the shield tracks the main
    ''' form's size and keeps focus. Otherwise the shield is dropped and the main form is shown.
    ''' </summary>
    Private Sub ChangeShield()
        If Not (m_frmShield Is Nothing) AndAlso m_frmShield.Visible Then
            If Me.WindowState <> FormWindowState.Minimized Then
                m_frmShield.Size = Me.Size
                m_frmShield.BringToFront()
                m_frmShield.Focus()
            End If
        Else
            DropShield()
        End If
    End Sub


    ''' <summary>
    ''' Reuses one progress form and resets its range, value and text on every call. A wait cursor
    ''' is set here and is not restored by this method.
    ''' </summary>
    Private Sub ShowProgressBar(ByVal vstrCaption As String, ByVal vintMin As Integer, _
          ByVal vintMax As Integer)

        Me.Cursor = Cursors.WaitCursor
        If m_frmProgress Is Nothing Then
            m_frmProgress = New frmProgressBar
            m_frmProgress.loadTheme(ColourPalette.GlobalPallette)
        End If
        With m_frmProgress
            ' The progress form is owned by the shield when one exists, so that it stays above the
            ' shield while the main form is hidden.
            If m_frmShield Is Nothing Then
                .Owner = Me
            Else
                .Owner = m_frmShield
            End If

            .Text = vstrCaption
            .ShowInTaskbar = False
            .InfoText = ""
            .TopMost = False
            .UcProgressBar1.Value = 0
            .UcProgressBar1.MinValue = vintMin
            .UcProgressBar1.MaxValue = vintMax
            ' Pumping messages before and after Show lets the progress window paint before the
            ' caller continues its long work on the UI thread.
            Application.DoEvents()
            .Show()
            Application.DoEvents()
        End With

    End Sub

    ''' <summary>
    ''' The argument is treated as the absolute bar position, not a step. For example, with MaxValue
    ''' 20 and an argument of 5, the caption ends in "5 of 20 item(s)" and the bar is set to 5. Zero
    ''' is ignored.
    ''' </summary>
    Private Sub UpdateAIProgressBar(ByVal incrementer As Integer)
        If m_frmProgress IsNot Nothing Then
            If incrementer <> 0 Then
                m_frmProgress.Text = m_strAIProgressBarTitle & " " & incrementer & _
                    " of " & m_frmProgress.UcProgressBar1.MaxValue & " item(s)"
                Application.DoEvents()
                m_frmProgress.SetPBValue(incrementer)
                Application.DoEvents()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the store reports itself up to date. After an upgrade, a successful
    ''' setup wizard or a Retry, the loop checks the store again. The check and the upgrades use
    ''' DataSourceLocation, and strLocation only appears in the read-only messages. With blnStartUp
    ''' False the user is sent back to the previous store instead of the process ending.
    ''' </summary>
    Private Function SetDatabase(ByVal strLocation As String, _
                    Optional ByVal blnStartUp As Boolean = True) As Boolean

        ' This stays False on every path except the DatabaseUpToDate case.
        Dim blnDBReady As Boolean = False
        Do
            Try

                Dim strVersion As String = ""
                ' strVersion is filled in by the validity check, and the upgrade chain below is
                ' chosen from it.
                Select Case ProjectStore.CheckDatabaseValidity(DataSourceLocation, strVersion)
                    Case ProjectStore.ProjectStoreState.DatabaseUpgradeRequired
                        If MessageBox.Show("Your data store requires an upgrade." & vbCrLf & _
                            "In order to use the latest version of NBS Contract Administrator, we will upgrade " & _
                            "your data store now.", CAFgenConsts.modPublicValues.ProductName, _
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                            ' The upgrade uses a new progress form. ProgressBarUpdate advances it
                            ' while the ProjectStore upgrade calls report status.
                            Me.Cursor = Cursors.WaitCursor

                            m_frmProgress = New frmProgressBar
                            m_frmProgress.loadTheme(ColourPalette.GlobalPallette)
                            m_frmProgress.Text = "Upgrade database"

                            m_frmProgress.ShowInTaskbar = False
                            With m_frmProgress.UcProgressBar1
                                .MinValue = 0
                                .MaxValue = 100
                            End With

                            Application.DoEvents()
                            m_frmProgress.Show()
                            Application.DoEvents()

                            ' A backup is taken before any upgrade step runs.
                            ProjectStore.BackupDatabase(DataSourceLocation)
                            ' Each branch runs the remaining steps oldest first, ending at the
                            ' newest schema. For example, "1.6.0" runs the 2007 patch, DB05 and
                            ' 2011 steps. The same strVersion is passed to every step.
                            If strVersion = "2.2.5" Then
                                ProjectStore.UpgradeDatabaseTo2016Int(strVersion, Nothing, DataSourceLocation)
                            ElseIf strVersion = "2.2.0" Then
                                ProjectStore.UpgradeDatabaseTo2011Int(strVersion, Nothing, DataSourceLocation)
                            ElseIf strVersion = "1.6.1" Then
                                ProjectStore.UpgradeDatabaseToDB05(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseTo2011Int(strVersion, Nothing, DataSourceLocation)
                            ElseIf strVersion = "1.6.0" Then
                                ProjectStore.UpgradeDatabaseTo2007patch(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseToDB05(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseTo2011Int(strVersion, Nothing, DataSourceLocation)
                            ElseIf strVersion = "1.5.0" Then
                                ProjectStore.UpgradeDatabaseTo2007SCOT(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseTo2007patch(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseToDB05(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseTo2011Int(strVersion, Nothing, DataSourceLocation)
                            ElseIf strVersion >= "1.3.0" AndAlso strVersion < "1.5.0" Then
                                ' The demo company is repaired only for exactly 1.3.0, and this
                                ' happens before the 2007 upgrade.
                                If strVersion = "1.3.0" Then
                                    ProjectStore.RepairDemoCompany(DataSourceLocation)
                                End If
                                ProjectStore.UpgradeDatabaseTo2007(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseTo2007patch(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseToDB05(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseTo2011Int(strVersion, Nothing, DataSourceLocation)
                            ElseIf strVersion = "1.2.0" Then
                                ProjectStore.UpgradeDatabaseTo2005(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseToDB05(strVersion, Nothing, DataSourceLocation)
                                ProjectStore.UpgradeDatabaseTo2011Int(strVersion, Nothing, DataSourceLocation)
                            ElseIf strVersion < "1.2.0" Then
                                ' Versions below "1.2.0" get the single general upgrade call
                                ' instead of a chain.
                                ProjectStore.UpgradeDatabase(DataSourceLocation)
                            End If
                            Me.Cursor = Cursors.Default
                        Else
                            ' At startup a declined upgrade ends the whole process through End.
                            ' When switching stores, it leaves the loop with a False result.
                            If Not blnStartUp Then
                                MessageBox.Show("Switching back to existing data store.", "NBS Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Do
                            Else
                                End
                            End If
                        End If
                    ' Every outcome of this case returns False. Confirming the message only opens
                    ' the update page first.
                    Case ProjectStore.ProjectStoreState.SoftwareUpdateRequired
                        If MessageBox.Show("You are currently using an outdated version of NBS Contract Administrator which is incompatible with your project data store." & vbCrLf & _
                            "It is required that you update your software to access your data store." & vbCrLf & vbCrLf & _
                            STR_SOFTWARE_SUPPORT_MESSAGE, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information) = _
                                Windows.Forms.DialogResult.OK Then
                            GoToUpdatePage()
                            If Not blnStartUp Then
                                MessageBox.Show("Switching back to existing data store.", "NBS Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return False
                            Else
                                Return False
                            End If
                        Else
                            Return False
                        End If
                    ' At startup the user may create or browse to a store through the setup
                    ' wizard, and the loop then checks the store again.
                    Case ProjectStore.ProjectStoreState.DatabaseFileDoesNotExist
                        If Not blnStartUp Then
                            MessageBox.Show("The data store file does not exist, switching back to existing data store.", _
                                "File not found", MessageBoxButtons.OK)
                            Exit Do
                        Else
                            ' The splash is hidden so the wizard is not covered, and it is shown
                            ' again after a successful setup.
                            SplashScreenManager.Hide()
                            If ShowSetupDatasourceDialog() Then
                                SplashScreenManager.UnHide()
                            Else
                                Dim objmessageBox As New frmMessageBox(CAFgenConsts.modPublicValues.ProductName, "It is not possible to run NBS Contract Administrator without a valid data store.", "Please create a new data store or browse to an existing data store using the data store setup wizard.", "Click cancel to quit.", "More about data stores...", "CAhelp_datasource.htm", frmMessageBox.CustomMessageType.RetryCancel, frmMessageBox.CustomIconType.InformationIcon, 500, 180)
                                ' Retry falls through to the next pass of the loop. Cancel returns
                                ' the licence token before End terminates the process.
                                If objmessageBox.ShowDialog = Windows.Forms.DialogResult.Retry Then
                                Else
                                    If Not m_objLicMan Is Nothing Then
                                        m_objLicMan.ReturnLicenceToken()
                                        m_objLicMan = Nothing
                                    End If

                                    End
                                End If
                            End If

                        End If
                    ' A read-only store is refused in both modes, and only the wording differs.
                    Case ProjectStore.ProjectStoreState.DatabaseNotWritable
                        If Not blnStartUp Then
                            MessageBox.Show("The data store " & strLocation & " is read only. " & vbCrLf & vbCrLf & _
                            "To use this data store please make sure the file is not read only. For assistance on changing file permissions please speak to your system administrator." & _
                            vbCrLf & "Switching back to existing database." & vbCrLf & vbCrLf & STR_SOFTWARE_SUPPORT_MESSAGE, _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        Else
                            MessageBox.Show("The data store " & strLocation & " is read only. " & vbCrLf & vbCrLf & _
                            "To use this data store please make sure the file is not read only. For assistance on changing file permissions please speak to your system administrator.", _
                            CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End If
                    ' This is the only case that leaves the loop with a True result.
                    Case ProjectStore.ProjectStoreState.DatabaseUpToDate
                        blnDBReady = True
                        Exit Do
                    ' Any other state shows an error and leaves the loop with a False result,
                    ' whether at startup or during a switch.
                    Case Else
                        If Not blnStartUp Then
                            MessageBox.Show("An error has occurred.  This could be due to NBS Contract Administrator " & _
                            "attempting to open an invalid database." & vbCrLf & "Switching back to existing data store." & _
                            vbCrLf & vbCrLf & STR_SOFTWARE_SUPPORT_MESSAGE, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Do
                        Else
                            MessageBox.Show("An error has occurred.  This could be due to NBS Contract Administrator " & _
                            "attempting to open an invalid database." & vbCrLf & vbCrLf & STR_SOFTWARE_SUPPORT_MESSAGE, CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Do
                        End If
                End Select
            Catch ex As Exception
                ' An exception from the check or from any upgrade step is reported in a dialog,
                ' and the method returns False without retrying.
                ShowDatasourceUpgradeFailureDialog(ex)
                Return False
            End Try
        Loop

        Return blnDBReady

    End Function

    ''' <summary>
    ''' Closes editors and undoes the active checkout, then tries the new location. On failure it
    ''' reconnects to the previous location. The job explorer and the member state are refreshed for
    ''' whichever store ends up connected.
    ''' </summary>
    Private Sub ChangeDataSource(ByVal strNewLocation As String)

        ' Captured before the try block so that the catch can restore it even if an exception
        ' happens early.
        Dim PrevLoc As String = DataSourceLocation
        Try
            If IsEditorOpen() Then
                If MessageBox.Show("Open editors must be closed to allow you to switch to the new data store " _
                    & "location.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, _
                    MessageBoxIcon.Information) = DialogResult.Cancel Then Exit Sub
            End If
            ' If the editor refuses to close, the switch is abandoned with nothing changed.
            If Not CloseEditor(False, False, False) Then Exit Sub

            'undo check out current active project
            If m_objActiveProject IsNot Nothing Then UndoCheckoutProject(False)

            PrevLoc = DataSourceLocation
            ' The new location must be set before SetDatabase, because SetDatabase checks
            ' DataSourceLocation rather than its argument.
            DataSourceLocation = strNewLocation

            ProjectStore.Disconnect()
            ' blnStartUp is passed as False so that a bad store sends the user back to the
            ' previous store instead of ending the process.
            If Not (SetDatabase(DataSourceLocation, False)) Then
                ' unable to select new data source successfully
                ' so set back original data source
                DataSourceLocation = PrevLoc
            End If

            ' The connection is reopened whatever the outcome, to either the new store or the
            ' restored previous one.
            ProjectStore.Connect(DataSourceLocation)
            ' The grid is cleared before the new store is assigned, so that jobs from the old
            ' store are not left on screen.
            UcJobExplorer1.Clear() 'To clear the existing datasource that is being displayed
            UcJobExplorer1.ProjectStore = ProjectStore
            ClearMemberVariables()

            UcJobExplorer1.DoToolBarGreyouts()

            ' This runs again after the switch so that no checkout state from the old store
            ' remains.
            UndoCheckoutProject(False)
            ShowAllJobs()
        Catch ex As Exception
            ' The previous store is restored and reconnected before the error is shown, so the
            ' form stays usable.
            DataSourceLocation = PrevLoc
            ProjectStore.Disconnect()
            ProjectStore.Connect(DataSourceLocation)
            UcJobExplorer1.ProjectStore = ProjectStore
            UcJobExplorer1.DoToolBarGreyouts()
            ShowExceptionMessageBox(ex)

        End Try
    End Sub

#End Region

#Region " Builder View "

    ''' <summary>
    ''' Builds the builder view from the form's panels and controls. The open or closed grip images
    ''' are then chosen from the saved panel sizes.
    ''' </summary>
    Private Sub InitializeBuilderView()
        m_objBuilderView = New clsBuilderView(ProjectStore, _
                                                pnlBuilderView, _
                                                pnlBuilderViewMain, _
                                                pnlBuilderViewTop, _
                                                pnlBuilderViewBottom, _
                                                UcJobExplorer1, _
                                                UcActiveJob1, _
                                                UcCAF1, _
                                                "Job Explorer", _
                                                "Active Job", _
                                                "References", _
                                                "Contract Administration Forms", _
                                                "Address Book", _
                                                ilImageList)
        If Not m_objBuilderView Is Nothing Then

            m_objBuilderView.ShowActJobPartial()

            'set main and references panel grip open /close status
            If g_intBuilderWidth > 25 Then
                m_objBuilderView.ShowMainContractImage()
            Else
                m_objBuilderView.ShowMainExpandImage()
            End If
            If g_intBuilderReferencesHeight > 25 Then
                m_objBuilderView.ShowReferencesContractImage()
            Else
                m_objBuilderView.ShowReferencesExpandImage()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The guidance view is given its panel, guidance control, menu item and the image lists it
    ''' draws from.
    ''' </summary>
    Private Sub InitializeGuidanceView()
        m_objGuidanceView = New clsGuidanceView(pnlGuidanceView, _
                                                    UcGuidance1, _
                                                    mnuViewGuidanceSearchSBC0505, _
                                                    Me.ilImageList, _
                                                    Me.ilImageListGuidanceToolbar)
    End Sub

    Private Sub ShowSplashScreen()
        'splash screen
        SplashScreenManager.Display()
        SplashScreenManager.ShowMessage("Initialising components")
    End Sub

    ''' <summary>
    ''' The splash is not hidden immediately. A one-second timer is started instead.
    ''' </summary>
    Private Sub HideSplashScreen()
        tmrSplashScreen.Interval = 1000
        tmrSplashScreen.Enabled = True
    End Sub

    ''' <summary>
    ''' The viewer receives the licence manager created in IsLicensed.
    ''' </summary>
    Private Sub ShowLicenceViewer()
        Dim objLicViewer As New frmLicenceViewer(m_objLicMan)
        objLicViewer.ShowDialog()
    End Sub

    ''' <summary>
    ''' For example, the contract type "Foo 16" gives the title "Add a new Foo form". The title is
    ''' built before the 2011 rename below, so that rename affects only the guidance library name.
    ''' </summary>
    Private Sub PopulateCAFormsInMain(ByVal strContractType As String, ByVal strContractRev As String)
        ucbCAF.Title = "Add a new " & _
                        strContractType.Replace(" 16", "").Replace(" 05", "") & " form"
        SetFormsForJobAndArchitectStatus(strContractType, "", strContractRev)
        ' Since the guidance library changes name for the publishing, then add the correct one in here.
        If strContractRev = "2011" Then
            ' For the 2011 revision, "05" in the type becomes "11", for example "Foo 05" becomes
            ' "Foo 11".
            strContractType = strContractType.Replace("05", "11")
        End If
        ' Guidance is updated only once the guidance view has been initialised.
        If Not m_objGuidanceView Is Nothing Then
            m_objGuidanceView.setGuidanceLibraryName(strContractType)
            ShowJobGuidance("")
        End If
    End Sub


    Private Sub ShowNSCSection(ByVal blnCanHaveNSC As Boolean, ByVal blnCanHaveSection As Boolean)
        ' The arguments are passed to LoadMiddleGrid in swapped order, section first and then NSC.
        UcActiveJobExplorer1.LoadMiddleGrid(blnCanHaveSection, blnCanHaveNSC)
    End Sub

    ''' <summary>
    ''' The highlight uses the filter type set by FilterFormType, so that call must come first.
    ''' </summary>
    Private Sub DoFilter()
        FilterFormType()
        UcActiveJobExplorer1.HighlightCertainForm(CStr(UcActiveJobExplorer1.FilterFormsType))
        SetFormsForJobAndArchitectStatus("", "", "")
    End Sub

    Private Sub CloseCurrentOpenActiveProject()
        ' The checkout is undone before the active project is reset, and an error from the reset
        ' is shown rather than thrown.
        UndoCheckoutProject(False)
        Try
            Me.SetActiveProject(True)
        Catch ex As Exception
            ShowExceptionMessageBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Changes the window and editor titles for the current job and shows the guidance for it.
    ''' </summary>
    ''' <param name="strTitle"></param>
    Public Sub ChangeTitlesAndGuidanceForJob(ByVal strTitle As String)
        ' change window title bar and change guidance topic
        Me.Text = strTitle & " - " & UcJobExplorer1.SelectedJobRef & _
                " " & UcJobExplorer1.SelectedJobTitle & " - NBS Contract Administrator "
        ' If the explorer has no job selected, the stored job ID is selected. The title just set
        ' was built before this selection.
        If UcJobExplorer1.SelectedJobRef = "" Then UcJobExplorer1.SelectJobInGrid(m_strSelectedJobID)
        ' Editor titles and active job explorer titles are updated only while an editor is open.
        If Not m_frmEditorTab Is Nothing Then
            'update Editor titles
            m_frmEditorTab.SetTitle(strTitle & " - " & UcJobExplorer1.SelectedJobRef _
                                   & " " & UcJobExplorer1.SelectedJobTitle & " " & _
                                   m_frmEditorTab.JobDetails.JobType)
            'update titles on active job explorer
            LoadTitlesOnActiveJobExplorer()
        End If
        ' show guidance for job, issuer profile, even if switched to NBS SPEC WPF
        ShowJobGuidance(strTitle)
    End Sub

#End Region

#Region " Editor "

    ''' <summary>
    ''' Returns False without any change when there is no active project. On success the editor is
    ''' embedded in the split container's first panel and connected to this form's handlers.
    ''' </summary>
    Public Function OpenJobEditor(ByVal blnCreateNewJob As Boolean) As Boolean
        If m_objActiveProject Is Nothing Then Return False

        ' open Editor, passing new JobDetails and xml specification
        ' overload  for opening Editor to edit existing project
        Dim objEditor As frmEditorTab = Nothing
        Dim blnShow As Boolean
        ' if showing real jobs or archived jobs then true
        If g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Real Or _
            g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Archive Then
            blnShow = True
        Else
            blnShow = False
        End If

        Try
            objEditor = New frmEditorTab(ProjectStore, m_objActiveProject, blnShow, blnCreateNewJob)
            ' Each handler added here has a matching RemoveHandler in the catch block, so the two
            ' lists must be changed together.
            AddHandler objEditor.Save, AddressOf SaveProject
            AddHandler objEditor.Closed, AddressOf m_frmEditor_Closed
            AddHandler objEditor.UndoCheckOut, AddressOf m_frmEditor_UndoJobCheckOut
            AddHandler objEditor.IssuerChangedEvent, AddressOf SetIssuerRoleWhenIssuerChange
            AddHandler objEditor.EditCompany, AddressOf ShowCompanyDialog
            AddHandler objEditor.FilterCAFInMain, AddressOf PopulateCAFormsInMain
            AddHandler objEditor.OpenIssuerDetails, AddressOf ShowIssuerDialog
            AddHandler objEditor.AddJobRoleToCompany, AddressOf AddJobRoleToCompany
            AddHandler objEditor.ShowAllJobs, AddressOf ShowAllJobs
            AddHandler objEditor.ShowForms, AddressOf ShowForms
            AddHandler objEditor.DeleteNewJob, AddressOf DeleteTempJob
            AddHandler objEditor.SetActiveJob, AddressOf CloseCurrentOpenActiveProject
            AddHandler objEditor.ChangeTitlesAndGuidanceForJob, AddressOf ChangeTitlesAndGuidanceForJob
            AddHandler objEditor.SwitchToDemoJobs, AddressOf SwitchToDemoJobsView
            AddHandler objEditor.SwitchToRealJobs, AddressOf SwitchToRealJobsView
            AddHandler objEditor.SwitchToArchiveJobs, AddressOf SwitchToArchivedJobsView
            AddHandler objEditor.ShowNSCSection, AddressOf ShowNSCSection
            AddHandler objEditor.ShowAddRole, AddressOf ShowRolesDialog

            m_frmEditorTab = objEditor
            ' A form must stop being top-level before it can be added as a child control of a
            ' panel.
            m_frmEditorTab.TopLevel = False
            SplitContainer1.Panel1.Controls.Add(m_frmEditorTab)
            m_frmEditorTab.Show()

            ' Guidance setup depends on m_objGuidanceView having been created by
            ' InitializeGuidanceView, and the editor form is already shown at this point.
            m_objGuidanceView.EditorOpened()
            ShowGuidance(m_objActiveProject.GetContract, False, Nothing, False)

            HideStartupPage()

            UcJobExplorer1.ActiveJobTitle = m_objActiveProject.GetContract.GetWorks.GetCompanyName.ToString
            ShowPanels()
            HideBottomPanel()
            ' hide toolbar in case it was shown -- not sure when it'll ever be visible
            pnlToolBar.Visible = False
            Return True
        Catch ex As Exception
            ' On failure the editor's handlers are removed, it is taken out of the panel and
            ' disposed, and the field is cleared. This prevents a half-built editor from staying
            ' reachable or firing events.
            If Not objEditor Is Nothing Then
                RemoveHandler objEditor.Save, AddressOf SaveProject
                RemoveHandler objEditor.Closed, AddressOf m_frmEditor_Closed
                RemoveHandler objEditor.UndoCheckOut, AddressOf m_frmEditor_UndoJobCheckOut
                RemoveHandler objEditor.IssuerChangedEvent, AddressOf SetIssuerRoleWhenIssuerChange
                RemoveHandler objEditor.EditCompany, AddressOf ShowCompanyDialog
                RemoveHandler objEditor.FilterCAFInMain, AddressOf PopulateCAFormsInMain
                RemoveHandler objEditor.OpenIssuerDetails, AddressOf ShowIssuerDialog
                RemoveHandler objEditor.AddJobRoleToCompany, AddressOf AddJobRoleToCompany
                RemoveHandler objEditor.ShowAllJobs, AddressOf ShowAllJobs
                RemoveHandler objEditor.ShowForms, AddressOf ShowForms
                RemoveHandler objEditor.DeleteNewJob, AddressOf DeleteTempJob
                RemoveHandler objEditor.SetActiveJob, AddressOf CloseCurrentOpenActiveProject
                RemoveHandler objEditor.ChangeTitlesAndGuidanceForJob, AddressOf ChangeTitlesAndGuidanceForJob
                RemoveHandler objEditor.SwitchToDemoJobs, AddressOf SwitchToDemoJobsView
                RemoveHandler objEditor.SwitchToRealJobs, AddressOf SwitchToRealJobsView
                RemoveHandler objEditor.SwitchToArchiveJobs, AddressOf SwitchToArchivedJobsView
                RemoveHandler objEditor.ShowNSCSection, AddressOf ShowNSCSection
                RemoveHandler objEditor.ShowAddRole, AddressOf ShowRolesDialog
                SplitContainer1.Panel1.Controls.Remove(objEditor)
                objEditor.Dispose()
                m_frmEditorTab = Nothing
            End If
            Return False
        End Try
    End Function

#End Region

#End Region

End Class
