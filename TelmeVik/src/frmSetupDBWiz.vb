' Runs a setup wizard that either takes a location for a new data store or finds an existing store
' file, and for a new store then collects the issuing company's details. Callers read IsNew,
' ChosenLocation and Issuer once the dialog has closed with OK. Searching for an existing store
' runs on a background thread: SearchSelectedDrives picks drives and calls the recursive Search,
' which raises form events. Their handlers re-post themselves to the UI thread with BeginInvoke
' before touching controls. Drives are classified through a WMI Win32_LogicalDisk query. Option
' Compare Text makes every = string comparison in the form case-insensitive.
Option Compare Text

Imports System.Threading
Imports System.Management
Imports System.Runtime.InteropServices
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFgenData.modDatabase
Imports SynoNia.ColourPalette

Public Class frmSetupDBWiz

    ''' <summary>
    ''' Set only by the Finish handler, so it stays Nothing when the dialog closes on the
    ''' existing-store path or is cancelled. It is also Nothing when CreateIssuer fails.
    ''' </summary>
    Private m_objIssuer As ContactType

    Friend ReadOnly Property IsNew As Boolean
        Get
            Return radNew.Checked
        End Get
    End Property

    ''' <summary>
    ''' Which control supplies the path depends on the chosen option. The new-store text wins first,
    ''' then the browsed path; otherwise the item selected in the search results is used.
    ''' </summary>
    Friend ReadOnly Property ChosenLocation As String
        Get

            If radNew.Checked Then
                Return txtLocation.Text
            ElseIf radBrowseExisting.Checked Then
                Return txtExistingLoc.Text
            Else
                If (lbxDBPath.Items.Count > 0) Then
                    If Not lbxDBPath.SelectedItem Is Nothing Then
                        Return lbxDBPath.SelectedItem.ToString
                    End If
                End If
            End If

            ' Reached when the search list is empty or nothing in it is selected, so callers get
            ' "" rather than Nothing.
            Return ""

        End Get
    End Property

    Friend ReadOnly Property Issuer As ContactType
        Get
            Return m_objIssuer
        End Get
    End Property

    Private Sub loadTheme(ByVal objColorPallete As SynoNia.ColourPalette)

    End Sub

    ''' <summary>
    ''' Builds the issuer from the fields on the third page. Any exception is swallowed and Nothing
    ''' is returned, and the Finish handler still closes with OK in that case, so callers must check
    ''' Issuer for Nothing.
    ''' </summary>
    Private Function CreateIssuer() As ContactType

        Try
            Dim objIssuer As New ContactType
            Dim objCompanyAddress As New ComplexAddress
            Dim objFormAddress As New SimpleAddress

            ' A fresh GUID is generated on each call, so every issuer built here gets a new global
            ' id.
            objIssuer.AddGlobalID(New Altova.Types.SchemaString(CAFgenConsts.modPublicValues.GetGuid))
            objIssuer.AddCompanyRole(New Role(STR_ROLENAME_ISSUER))
            objIssuer.AddCompanyName(New Altova.Types.SchemaString(txtCompanyName.Text))
            objIssuer.AddNotes(New Altova.Types.SchemaString(txtNotes.Text))

            objCompanyAddress.AddTelephoneNumber(New TelephoneNumberType(txtTelephone.Text))
            objCompanyAddress.AddFaxNumber(New FaxNumberType(txtFax.Text))

            ' The address lines are stored in this fixed order (house number, street, city,
            ' county, country). Anything reading them back by position relies on it.
            objCompanyAddress.AddAddressLine(New Altova.Types.SchemaString(txtHouseNumber.Text))
            objCompanyAddress.AddAddressLine(New Altova.Types.SchemaString(txtStreet.Text))
            objCompanyAddress.AddAddressLine(New Altova.Types.SchemaString(txtCity.Text))
            objCompanyAddress.AddAddressLine(New Altova.Types.SchemaString(txtCounty.Text))
            objCompanyAddress.AddAddressLine(New Altova.Types.SchemaString(txtCountry.Text))

            objCompanyAddress.AddPostCode(New PostCodeType(txtPostCode.Text))

            objIssuer.AddPostalAddress(objCompanyAddress)

            ' These three lines are normally filled in by the Leave handlers at the end of the
            ' class, but the user may also have typed them directly.
            objFormAddress.AddAddressLine(New Altova.Types.SchemaString(txtLine1.Text))
            objFormAddress.AddAddressLine(New Altova.Types.SchemaString(txtLine2.Text))
            objFormAddress.AddAddressLine(New Altova.Types.SchemaString(txtLine3.Text))

            objIssuer.AddFormAddress(objFormAddress)

            objIssuer.AddIsRIBACrestHidden(New Altova.Types.SchemaBoolean(chbHideRiba.Checked))

            ' True only when the other-role combo shows the contract administrator role. The
            ' architect default set in Load gives False.
            Dim bolValue As Boolean = (cboOtherRole.SelectedItem = STR_ROLENAME_CONTRACT_ADMINISTRATOR)
            objIssuer.AddIsCA(New Altova.Types.SchemaBoolean(bolValue))

            Dim strValue As String
            ' SelectedItem is an Object and is converted to String late. It holds the
            ' employer-agent default unless the user changed it.
            strValue = cboDB05Role.SelectedItem
            objIssuer.AddIssuerRole(New Altova.Types.SchemaString(strValue))

            Return objIssuer

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' These three events are raised from the search thread and handled by this same form, which is
    ''' why each handler checks InvokeRequired.
    ''' </summary>
    Public Event UpdateSearchText(ByVal Filename As String)
    Public Event UpdateSearchList(ByVal Filename As String)
    Public Event UpdateSearchFinished()

    'the backgroup search thread
    Private m_thrSearch As System.Threading.Thread

    ''' <summary>
    ''' The values match the Win32_LogicalDisk DriveType codes and also the System.IO.DriveType
    ''' numbering, which lets GetDriveType cast the runtime value straight across.
    ''' </summary>
    Private Enum DriveType As Integer
        Unknown = 0
        NoRootDirectory = 1
        RemovableDisk = 2
        LocalDisk = 3
        NetworkDrive = 4
        CompactDisc = 5
        RAMDisk = 6
    End Enum

    ''' <summary>
    ''' The order of steps matters here. The role combos get their data sources before SelectedItem
    ''' is set, because a value can only be selected once it is in the list. Checking radExisting
    ''' fires radChoice_CheckedChanged, and GetFileInfo fills the drive captions and the drive
    ''' combo.
    ''' </summary>
    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Data store setup wizard"

        WizardPage1.PageCaption = CAFgenConsts.modPublicValues.ProductName & " data store setup"
        WizardPage1.PageDescription = "Choose existing or create a new data store."

        lblNewBlurb1.Text = "Create a new, empty " & CAFgenConsts.modPublicValues.ProductName & " data store in a location of your choice."
        lblExistingBlurb.Text = CAFgenConsts.modPublicValues.ProductName & " will search your local or network drives for an existing data store. Alternatively you can" & vbCrLf & "browse to a data store directly."

        lblTopHeading.Text = "Welcome to the " & CAFgenConsts.modPublicValues.ProductName & " data store setup wizard"
        lblTopMessage.Text = "You do not currently have a data store setup for use. " & CAFgenConsts.modPublicValues.ProductName & " uses a data store, " & _
        "Caftab.cadb, to contain all" & vbCrLf & "company and job detail information. Using the options below, select to either use an existing " & _
        "data store or create a new one."

        lnkDataStoreHelp.Text = "More about data stores"
        lnkNewHelp.Text = "More about creating a new data store"
        lnkExistingHelp.Text = "More about using an existing data store"
        lnkBrowseHelp.Text = "More about browsing to an existing data store"
        lnkSearchHelp.Text = "More about searching for an existing data store"

        lblSearchExistingDesc.Text = CAFgenConsts.modPublicValues.ProductName & " will attempt to search your system " & _
            "to find existing data stores. You can refine the areas that" & vbCrLf & "will be searched using the options below:"

        WizardPage2.PageCaption = "New data store"
        WizardPage2.PageDescription = "Select a location for your new data store."

        WizardPage3.PageCaption = "Issuer setup"
        WizardPage3.PageDescription = "Fill in the details about your organization."

        Dim objColorPallete As New SynoNia.ColourPalette

        loadTheme(objColorPallete)

        PopulateIssuerRole()
        cboOtherRole.Visible = True
        cboDB05Role.Visible = True

        cboOtherRole.SelectedItem = STR_ROLENAME_ARCHITECT

        cboDB05Role.SelectedItem = STR_ROLENAME_EMPLOYER_AGENT

        ' Makes "use existing" the default answer on the first page.
        radExisting.Checked = True

        GetFileInfo()

    End Sub

    ''' <summary>
    ''' The combos are bound to arrays rather than having items added, so the arrays' contents are
    ''' exactly the choices offered.
    ''' </summary>
    Private Sub PopulateIssuerRole()
        Dim strOtherArray() As String = {STR_ROLENAME_ARCHITECT, STR_ROLENAME_CONTRACT_ADMINISTRATOR}
        Dim strDB05Array() As String = {STR_ROLENAME_EMPLOYER_AGENT, STR_ROLENAME_EMPLOYER, STR_ROLENAME_CONTRACTOR}

        cboOtherRole.DataSource = strOtherArray
        cboDB05Role.DataSource = strDB05Array
    End Sub

    ''' <summary>
    ''' Appends the letters of local and network drives to the two checkbox captions and fills the
    ''' single-drive combo. For example, a caption "Local drives" with C: and D: present becomes
    ''' "Local drives (C:, D:)". Any exception stops the loop part way through.
    ''' </summary>
    Private Function GetFileInfo() As Boolean

        Try
            Dim strDriveName As String = ""
            Dim bolNetwork As Boolean = False
            Dim bolLocal As Boolean = False
            Dim strDrives As String() = System.IO.Directory.GetLogicalDrives

            cbxNetworkDrives.Text = cbxNetworkDrives.Text & " ("
            cbxLocalDrives.Text = cbxLocalDrives.Text & " ("

            For Each strDrive As String In strDrives

                ' "C:\" becomes "C:", the device id form that the WMI query in GetDriveType
                ' expects.
                strDriveName = Replace(strDrive, "\", "")

                ' Each comparison runs its own WMI query, so a drive that is not a network drive
                ' is queried twice.
                If GetDriveType(strDriveName) = DriveType.NetworkDrive Then
                    cbxNetworkDrives.Text = cbxNetworkDrives.Text & strDriveName & ", "
                    bolNetwork = True
                ElseIf GetDriveType(strDriveName) = DriveType.LocalDisk Then
                    cbxLocalDrives.Text = cbxLocalDrives.Text & strDriveName & ", "
                    bolLocal = True
                End If

                ' Every combo item starts with the drive's root, such as "C:\" (or "/").
                ' SearchSelectedDrives takes it back as the text before " - ".
                If GetDriveFullName(strDriveName) = "" Then
                    cbxDrives.Items.Add(strDrive)
                Else
                    cbxDrives.Items.Add(strDrive & " - " & GetDriveFullName(strDriveName))
                End If

            Next

            If bolNetwork = True Then
                ' Drops the trailing ", " before closing the bracket: "Local drives (C:, D:, "
                ' becomes "Local drives (C:, D:)".
                cbxNetworkDrives.Text = cbxNetworkDrives.Text.Remove(cbxNetworkDrives.Text.Length - 2, 2)
                cbxNetworkDrives.Text = cbxNetworkDrives.Text & ")"
            Else
                ' With no drive of this type, the last two characters are the " (" appended above,
                ' so removing them restores the original caption.
                cbxNetworkDrives.Text = cbxNetworkDrives.Text.Remove(cbxNetworkDrives.Text.Length - 2, 2)
            End If

            If bolLocal = True Then
                cbxLocalDrives.Text = cbxLocalDrives.Text.Remove(cbxLocalDrives.Text.Length - 2, 2)
                cbxLocalDrives.Text = cbxLocalDrives.Text & ")"
            Else
                cbxLocalDrives.Text = cbxLocalDrives.Text.Remove(cbxLocalDrives.Text.Length - 2, 2)
            End If

        Catch ex As Exception
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Walks the tree depth first, reporting each directory before descending and listing its own
    ''' matches after its subdirectories. Both listings are read before any recursion, so a
    ''' directory that throws (for example on access denial) adds nothing and its subtree is skipped
    ''' silently.
    ''' </summary>
    Private Sub Search(ByVal Dir As String, ByVal Cri As String)

        Try
            Dim Name As String
            Dim Names As String()
            Dim Subdir As String
            Dim Subdirs As String()

            Subdirs = System.IO.Directory.GetDirectories(Dir)
            ' The pattern passed in is the exact store file name, so only entries with that name
            ' come back. ListFiles then checks the name again.
            Names = System.IO.Directory.GetFileSystemEntries(Dir, Cri)

            RaiseEvent UpdateSearchText(Dir)

            For Each Subdir In Subdirs
                Search(Subdir, Cri)
            Next Subdir

            For Each Name In Names
                ListFiles(Name)
            Next Name

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Public Delegate Sub UpdateSearchTextDelegate(ByVal Filename As String)

    ''' <summary>
    ''' On the search thread BeginInvoke queues the update for the UI thread and returns at once, so
    ''' the walk never waits for the label to repaint. The label ends up showing the most recently
    ''' entered directory.
    ''' </summary>
    Private Sub UpdateSearchTextMethod(ByVal Filename As String) Handles Me.UpdateSearchText

        If InvokeRequired Then

            BeginInvoke(New UpdateSearchTextDelegate(AddressOf UpdateSearchTextMethod), New Object() {Filename})
            Return

        End If

        Try
            lblSearchProgress.Text = Filename
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Reports a path only if its last segment equals the store file name. Under Option Compare
    ''' Text that match ignores case.
    ''' </summary>
    Public Sub ListFiles(ByVal FileName As String)

        Try
            Dim objInfo As New System.IO.FileInfo(FileName)

            If objInfo.Name = "CAFtab.cadb" Then
                RaiseEvent UpdateSearchList(objInfo.FullName)
            End If

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Public Delegate Sub UpdateSearchListDelegate(ByVal Filename As String)

    ''' <summary>
    ''' Results are appended in the order they are found, with no check for duplicates.
    ''' btnSearch_Click empties the list before each run.
    ''' </summary>
    Private Sub UpdateSearchListMethod(ByVal Filename As String) Handles Me.UpdateSearchList

        If InvokeRequired Then

            BeginInvoke(New UpdateSearchListDelegate(AddressOf UpdateSearchListMethod), New Object() {Filename})
            Return

        End If

        Try
            lbxDBPath.Items.Add(Filename)
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Makes the two top-level options exclusive by hand. Setting Checked here raises this handler
    ''' again; those re-entrant calls either see Checked False and do nothing, or re-set values that
    ''' are unchanged.
    ''' </summary>
    Private Sub radChoice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radNew.CheckedChanged, radExisting.CheckedChanged

        If sender.checked = True Then

            If sender Is radExisting Then
                radExisting.Checked = True
                radNew.Checked = False
            End If

            If sender Is radNew Then
                radExisting.Checked = False
                radNew.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same exclusive toggling for browse versus search. Afterwards it enables only the controls of
    ''' the active mode, and the network-drive checkbox is always left disabled.
    ''' </summary>
    Private Sub radChoiceExisting_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radBrowseExisting.CheckedChanged, radSearchExisting.CheckedChanged

        If sender.checked = True Then
            If sender Is radBrowseExisting Then

                radBrowseExisting.Checked = True
                radSearchExisting.Checked = False

            End If

            If sender Is radSearchExisting Then

                radBrowseExisting.Checked = False
                radSearchExisting.Checked = True

            End If

            cmdBrowseDB.Enabled = radBrowseExisting.Checked
            txtExistingLoc.Enabled = radBrowseExisting.Checked
            lbxDBPath.Enabled = radSearchExisting.Checked
            btnSearch.Enabled = radSearchExisting.Checked
            cbxNetworkDrives.Enabled = False
            cbxLocalDrives.Enabled = radSearchExisting.Checked
            cbxSearchIn.Enabled = radSearchExisting.Checked
            cbxDrives.Enabled = radSearchExisting.Checked

        End If

    End Sub

    ''' <summary>
    ''' Page two is reconfigured before the wizard moves to it, so its controls match the choice
    ''' made on page one.
    ''' </summary>
    Private Sub WizardPage1_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) _
    Handles WizardPage1.NextButtonClick

        SetWizardPageTwo(radNew.Checked)

        If radNew.Checked = True Then

            WizardPage2.PageCaption = CAFgenConsts.modPublicValues.ProductName & " data store setup"
            WizardPage2.PageDescription = "Create a new data store."

        Else

            WizardPage2.PageCaption = CAFgenConsts.modPublicValues.ProductName & " data store setup"
            WizardPage2.PageDescription = "Locate your existing data store by browsing or searching."

        End If

    End Sub

    ''' <summary>
    ''' A new store only needs a non-empty location and then moves on to the issuer page. On the
    ''' existing-store path the move is always cancelled; a valid choice closes the whole dialog
    ''' with OK instead, so the issuer page is never reached there.
    ''' </summary>
    Private Sub WizardPage2_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) _
    Handles WizardPage2.NextButtonClick

        If radNew.Checked = True Then
            If txtLocation.Text = "" Then
                e.Cancel = True
                MessageBox.Show("Please choose a valid location for the data store.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            e.Cancel = True
            If radBrowseExisting.Checked = True Then

                ' Or evaluates all three tests. IO.File.Exists returns False for "", so the empty
                ' case does not throw. The ending check compares lower-cased strings, so
                ' "...\caftab.CADB" passes.
                If txtExistingLoc.Text = "" Or Not IO.File.Exists(txtExistingLoc.Text) Or Not txtExistingLoc.Text.ToLower.EndsWith("CAFtab.cadb".ToLower) Then
                    MessageBox.Show("Please choose a valid data store.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    Me.DialogResult = DialogResult.OK
                End If

            Else
                If lbxDBPath.Items.Count > 0 AndAlso Not lbxDBPath.SelectedItem Is Nothing Then
                    Me.DialogResult = DialogResult.OK
                Else
                    MessageBox.Show("Please choose a valid data store.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The search is stopped before the dialog closes, so no more result events arrive after it has
    ''' gone.
    ''' </summary>
    Private Sub Wizard1_CancelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wizard1.CancelButtonClick
        AbortThread()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Company name is the only required field. The error colour set here is reset by
    ''' txtCompanyName_GotFocus when the user returns to the box.
    ''' </summary>
    Private Sub Wizard1_FinishButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wizard1.FinishButtonClick

        If txtCompanyName.Text = "" Then
            MessageBox.Show("Please enter a company name", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCompanyName.BackColor = SynoNia.ColourPalette.GlobalPallette.ValidationError
            Exit Sub
        End If

        m_objIssuer = CreateIssuer()

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Dim strFileSelected As String = ""
        ' Whatever the picker reports, the box is overwritten, so cancelling the picker clears any
        ' earlier choice.
        If BrowseToDataSource(strFileSelected, True) Then
            txtLocation.Text = strFileSelected
        Else
            txtLocation.Text = ""
        End If

    End Sub

    Private Sub cmdBrowseDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDB.Click

        Dim strFileSelected As String = ""

        If BrowseToDataSource(strFileSelected, False) Then
            txtExistingLoc.Text = strFileSelected
        Else
            txtExistingLoc.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Checks that some scope is ticked and, for the single-drive option, that a drive is picked.
    ''' It then swaps the Search and Stop buttons and disables Back and Next. The list is cleared
    ''' before Start, so no result can be added and then wiped.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        If cbxSearchIn.Checked = False And cbxNetworkDrives.Checked = False And cbxLocalDrives.Checked = False Then
            MessageBox.Show("Please select the drives to search the data store.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If cbxSearchIn.Checked = True Then
            If cbxDrives.Items.Count <= 0 Then
                MessageBox.Show("Please select a valid drive to search the data store from dropdown list.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If cbxDrives.SelectedItem Is Nothing Then
                MessageBox.Show("Please select a valid drive to search the data store from dropdown list.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        m_thrSearch = New Threading.Thread(AddressOf SearchSelectedDrives)

        btnStopSearch.Visible = True
        btnSearch.Visible = False

        WizardPage2.BackButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.False
        WizardPage2.NextButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.False

        lblSearch.Text = "Searching in: "
        ' The label is resized to fit its new text; the finished handler widens it again for
        ' "Search complete.".
        lblSearch.Size = New System.Drawing.Size(70, 16)

        lbxDBPath.Items.Clear()
        m_thrSearch.Start()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads the checkbox states from there. The three branches cover
    ''' local only, both, and network only. When neither is ticked, only the single-drive option
    ''' below can search.
    ''' </summary>
    Private Sub SearchSelectedDrives()

        Dim strDriveName As String = ""
        Dim drives As String() = System.IO.Directory.GetLogicalDrives

        If cbxLocalDrives.Checked = True And cbxNetworkDrives.Checked = False Then
            Try
                For Each Drv As String In drives
                    strDriveName = Replace(Drv, "\", "")

                    If GetDriveType(strDriveName) = DriveType.LocalDisk Then
                        Search(Drv, "CAFtab.cadb")
                    End If

                Next
            Catch ex As Exception
            End Try

        ElseIf cbxLocalDrives.Checked = True And cbxNetworkDrives.Checked = True Then
            Try
                For Each Drv As String In drives
                    strDriveName = Replace(Drv, "\", "")

                    ' Or evaluates both WMI lookups for every drive, even when the first already
                    ' matches.
                    If GetDriveType(strDriveName) = DriveType.LocalDisk Or GetDriveType(strDriveName) = DriveType.NetworkDrive Then
                        Search(Drv, "CAFtab.cadb")
                    End If

                Next
            Catch ex As Exception
            End Try
        ElseIf cbxLocalDrives.Checked = False And cbxNetworkDrives.Checked = True Then
            Try
                For Each Drv As String In drives
                    strDriveName = Replace(Drv, "\", "")

                    If GetDriveType(strDriveName) = DriveType.NetworkDrive Then
                        Search(Drv, "CAFtab.cadb")
                    End If

                Next
            Catch ex As Exception
            End Try
        End If

        ' The single-drive search is added after the bulk search. A chosen network drive is
        ' searched again if network drives were already included.
        If cbxSearchIn.Checked = True Then

            If cbxDrives.Items.Count > 0 AndAlso Not cbxDrives.SelectedItem Is Nothing Then

                ' When local drives were already searched, a chosen local disk is skipped so its
                ' matches are not listed twice. Any other chosen drive is searched. The text before
                ' " - " is the root "C:\"; without its backslash it is the WMI id "C:".
                If cbxLocalDrives.Checked = True Then
                    If GetDriveType(Replace(Split(cbxDrives.SelectedItem.ToString, " - ")(0), "\", "")) = DriveType.LocalDisk Then
                    Else
                        Search(Split(cbxDrives.SelectedItem.ToString, " - ")(0), "CAFtab.cadb")
                    End If
                Else
                    Search(Split(cbxDrives.SelectedItem.ToString, " - ")(0), "CAFtab.cadb")
                End If
            Else
                MessageBox.Show("Please select a valid drive to search the data store from dropdown list.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        ' Signals the UI thread to restore the buttons. It is raised only when the worker reaches
        ' this line.
        RaiseEvent UpdateSearchFinished()
    End Sub

    Public Delegate Sub UpdateSearchFinishedDelegate()

    ''' <summary>
    ''' Resets the labels and buttons once the search ends. AbortThread here mainly re-enables Back
    ''' and Next; it clears m_thrSearch only if the worker has not yet exited when this queued call
    ''' runs.
    ''' </summary>
    Private Sub UpdateSearchFinishedMethod() Handles Me.UpdateSearchFinished

        If InvokeRequired Then

            BeginInvoke(New UpdateSearchFinishedDelegate(AddressOf UpdateSearchFinishedMethod))
            Return

        End If

        Try

            lblSearchProgress.Text = ""


            lblSearch.Text = "Search complete."
            lblSearch.Size = New System.Drawing.Size(120, 16)

            btnStopSearch.Visible = False
            btnSearch.Visible = True

            AbortThread()

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Queries Win32_LogicalDisk by device id, such as "C:", and maps the numeric DriveType text
    ''' onto the enum. Any exception other than NotImplementedException reaches Exit Function, which
    ''' returns the default 0, Unknown. Such a drive then counts as neither local nor network and is
    ''' never searched by the bulk options.
    ''' </summary>
    Private Function GetDriveType(ByVal DriveLetter As String) As DriveType

        Try
            Dim disk As New ManagementObject("win32_logicaldisk.deviceid=""" & DriveLetter & """")
            disk.Get()

            Dim strDriveType As String = disk("DriveType").ToString

            Select Case strDriveType
                Case Is = "0"
                    Return DriveType.Unknown
                Case Is = "1"
                    Return DriveType.NoRootDirectory
                Case Is = "2"
                    Return DriveType.RemovableDisk
                Case Is = "3"
                    Return DriveType.LocalDisk
                Case Is = "4"
                    Return DriveType.NetworkDrive
                Case Is = "5"
                    Return DriveType.CompactDisc
                Case Is = "6"
                    Return DriveType.RAMDisk
                Case Else
                    Return DriveType.Unknown
            End Select

        Catch ex As NotImplementedException ' no WMI on this system: the runtime gives the same type codes
            Return CType(New IO.DriveInfo(DriveLetter).DriveType, DriveType)
        Catch ex As Exception
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Returns the drive's ProviderName. When that value is Nothing, ToString throws and On Error
    ''' Resume Next skips the assignment, so the result stays Nothing. Because Nothing = "" is True
    ''' in VB, the caller then lists the bare root such as "C:\".
    ''' </summary>
    Private Function GetDriveFullName(ByVal DriveLetter As String) As String
        On Error Resume Next
        Dim disk As New ManagementObject("win32_logicaldisk.deviceid=""" & DriveLetter & """")
        disk.Get()

        GetDriveFullName = disk.Properties("ProviderName").Value.ToString
        disk = Nothing
    End Function

    Private Sub cbxLocalDrives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxLocalDrives.CheckedChanged

    End Sub

    ''' <summary>
    ''' Always re-enables Back and Next, even when no search is running. Thread.Abort raises
    ''' ThreadAbortException in the worker; Search catches Exception, but the runtime throws the
    ''' abort again when the catch block ends, so the walk still stops.
    ''' </summary>
    Private Sub AbortThread()
        WizardPage2.BackButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.Default
        WizardPage2.NextButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.Default

        If Not (m_thrSearch Is Nothing) Then
            If m_thrSearch.IsAlive Then
                m_thrSearch.Abort()
                m_thrSearch = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows either the new-store controls or the existing-store controls and moves the two
    ''' pictures to suit each layout. The network-drive checkbox stays hidden in both.
    ''' </summary>
    Private Sub SetWizardPageTwo(ByVal blnNew As Boolean)

        txtLocation.Visible = blnNew
        cmdBrowse.Visible = blnNew
        lnkNewGeneralHelp.Visible = blnNew
        lnkNewChooseHelp.Visible = blnNew
        lblChooseNew.Visible = blnNew


        radBrowseExisting.Visible = Not blnNew
        radSearchExisting.Visible = Not blnNew
        lnkBrowseHelp.Visible = Not blnNew
        lnkSearchHelp.Visible = Not blnNew
        lblSearchExistingDesc.Visible = Not blnNew

        cbxLocalDrives.Visible = Not blnNew
        cbxNetworkDrives.Visible = False
        cbxSearchIn.Visible = Not blnNew
        cbxDrives.Visible = Not blnNew
        btnSearch.Visible = Not blnNew
        cmdBrowseDB.Visible = Not blnNew
        lbxDBPath.Visible = Not blnNew
        txtExistingLoc.Visible = Not blnNew

        If blnNew = True Then
            lblMainMsg.Text = "Create a new data store"
            lblMainMsgDesc.Size = New System.Drawing.Size(650, 80)
            lblMainMsgDesc.Text = "This step of the wizard will help create a new data store for use with " & CAFgenConsts.modPublicValues.ProductName & " . Creating a new data store in a" & vbCrLf & _
            "publicly accessible shared location (on a network or a shared drive) will allow other users within your company to share this data" & vbCrLf & _
            "store and access the " & CAFgenConsts.modPublicValues.ProductName & " jobs within it." & vbCrLf & vbCrLf & "If the data store is created locally, on the hard drive of your machine, only those " & _
            "using your machine will be able to access it."

            PictureBox4.Location = New System.Drawing.Point(2, 90)
            PictureBox5.Location = New System.Drawing.Point(2, 165)

            ' Clears text left over from an earlier search when the user comes back and switches
            ' to a new store.
            lblSearch.Text = ""
            lblSearchProgress.Text = ""


        Else

            lblMainMsg.Text = "Use an existing data store"
            lblMainMsgDesc.Size = New System.Drawing.Size(650, 16)
            lblMainMsgDesc.Text = "This step of the wizard will help locate an existing " & CAFgenConsts.modPublicValues.ProductName & " data store."
            PictureBox4.Location = New System.Drawing.Point(21, 96)
            PictureBox5.Location = New System.Drawing.Point(21, 300)
        End If
    End Sub

    ''' <summary>
    ''' Each help link opens a fixed topic. Some links share a topic: the two new-store links use
    ''' the same page, and the search link uses the existing-store page.
    ''' </summary>
    Private Sub lnkDataStoreHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDataStoreHelp.LinkClicked

        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_datasource.htm")

    End Sub

    Private Sub lnkExistingHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExistingHelp.LinkClicked

        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_existingDatasource.htm")

    End Sub

    Private Sub lnkNewHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewHelp.LinkClicked

        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_newDatasource.htm")

    End Sub

    Private Sub lnkBrowseHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseHelp.LinkClicked

        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_browseDataStore.htm")

    End Sub

    Private Sub lnkNewChooseHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewChooseHelp.LinkClicked

        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_newDatasource.htm")

    End Sub

    Private Sub lnkSearchHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchHelp.LinkClicked

        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_existingDatasource.htm")

    End Sub

    Private Sub lnkNewGeneralHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewGeneralHelp.LinkClicked

        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_datasource.htm")

    End Sub

    ''' <summary>
    ''' Stops the search and swaps the buttons back. The progress label keeps the last directory
    ''' that was reported before the stop.
    ''' </summary>
    Private Sub btnStopSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStopSearch.Click

        AbortThread()

        btnSearch.Visible = True
        btnStopSearch.Visible = False

    End Sub


    ''' <summary>
    ''' Rebuilds form address line one whenever the house-number or street box loses focus. For
    ''' example, "12" and "High St" give "12, High St", either value alone is copied as it is, and
    ''' both empty clears the line. Any manual edit to line one is overwritten.
    ''' </summary>
    Private Sub txtAddress1_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHouseNumber.Leave, txtStreet.Leave
        If txtHouseNumber.Text = "" And txtStreet.Text = "" Then
            txtLine1.Text = ""
            Exit Sub
        End If

        If txtHouseNumber.Text <> "" And txtStreet.Text = "" Then
            txtLine1.Text = txtHouseNumber.Text
            Exit Sub
        End If

        If txtHouseNumber.Text = "" And txtStreet.Text <> "" Then
            txtLine1.Text = txtStreet.Text
            Exit Sub
        End If

        If txtHouseNumber.Text <> "" And txtStreet.Text <> "" Then
            txtLine1.Text = txtHouseNumber.Text & ", " & txtStreet.Text
        End If

    End Sub


    ''' <summary>
    ''' Same rule for line two, with city first: "Leeds" and "LS1 1AA" give "Leeds, LS1 1AA".
    ''' </summary>
    Private Sub txtAddress2_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.Leave, txtCity.Leave

        If txtCity.Text = "" And txtPostCode.Text = "" Then
            txtLine2.Text = ""
            Exit Sub
        End If

        If txtCity.Text <> "" And txtPostCode.Text = "" Then
            txtLine2.Text = txtCity.Text
            Exit Sub
        End If

        If txtCity.Text = "" And txtPostCode.Text <> "" Then
            txtLine2.Text = txtPostCode.Text
            Exit Sub
        End If

        If txtCity.Text <> "" And txtPostCode.Text <> "" Then
            txtLine2.Text = txtCity.Text & ", " & txtPostCode.Text
        End If

    End Sub

    ''' <summary>
    ''' Line three is simply the country, copied each time the country box loses focus.
    ''' </summary>
    Private Sub txtAddress3_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountry.Leave
        txtLine3.Text = txtCountry.Text
    End Sub

    ''' <summary>
    ''' Clears the validation colour that the Finish handler sets when the company name is missing.
    ''' </summary>
    Private Sub txtCompanyName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.GotFocus
        txtCompanyName.BackColor = Color.White
    End Sub
End Class
