Imports CAFgenData
Imports CAFgenData.modDatabase
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore
Imports System.IO
Imports System.Net

Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Open connection to the data store, or Nothing; PopulateLockList does nothing while it is
    ''' Nothing, which is how the CAR and Dev panels stop the refresh timer's work.
    ''' </summary>
    Private m_objCAFTabDBConnection As clsDatabaseConnection
    ''' <summary>
    ''' Full path of the data store file, loaded from the registry at startup, changed by either
    ''' browse button and written back on closing.
    ''' </summary>
    Private m_strDataSourceLocation As String
    ''' <summary>
    ''' Source of every tab and marker colour; the selected tab label is white and the others use
    ''' BlueBackground.
    ''' </summary>
    Private m_objColorPallette As New SynoNia.ColourPalette

    ''' <summary>
    ''' Colours the form and tab labels once at load; the Setup*Panel methods recolour the labels on
    ''' each tab switch.
    ''' </summary>
    Private Sub loadTheme()
        Me.BackColor = m_objColorPallette.CAF_Gray1
        Me.lblLocks.BackColor = m_objColorPallette.BlueBackground
        Me.lblCAR.BackColor = m_objColorPallette.BlueBackground
        Me.lblDev.BackColor = m_objColorPallette.BlueBackground
        Me.lblLANsettings.BackColor = m_objColorPallette.BlueBackground
        Me.lblLockInUse.ForeColor = m_objColorPallette.CAF_Marker
        Me.lblLockNotInUse.ForeColor = m_objColorPallette.CAF_Gray4
    End Sub

    ''' <summary>
    ''' Replaces a mapped drive letter with its network share name, e.g. "Z:\data\a.cadb" on a drive
    ''' whose ShareName is "\\srv\share" gives "\\srv\share\data\a.cadb"; any failure returns
    ''' Nothing.
    ''' </summary>
    Friend Function ConvertToUNC(ByVal strFullPath As String) As String

        Try

            Dim objFSO As Scripting.FileSystemObject
            Dim objDrive As Scripting.Drive
            Dim strBuffer As String

            objFSO = New Scripting.FileSystemObject

            ' Only the first two characters, such as "Z:", pick the drive, so the path must start
            ' with a drive letter.
            objDrive = objFSO.GetDrive(objFSO.GetDriveName(objFSO.GetAbsolutePathName(Mid(strFullPath, 1, 2))))

            ' Substring(2) drops the two-character drive prefix and appends the rest of the path
            ' to the share name.
            If Not IsNothing(objDrive.ShareName) Then
                strBuffer = objDrive.ShareName.ToString & strFullPath.Substring(2, strFullPath.Length - 2)
            Else
                strBuffer = strFullPath
            End If

            Return strBuffer

        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Disconnects and clears the field so a later OpenCAFgenDataSource starts from a fresh
    ''' connection.
    ''' </summary>
    Private Sub CloseCAFgenDataSource()
        If Not m_objCAFTabDBConnection Is Nothing Then
            m_objCAFTabDBConnection.Disconnect()
            m_objCAFTabDBConnection = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the connection reaches the Connected state; a thrown exception also
    ''' gives False, and no message box appears then.
    ''' </summary>
    Private Function OpenCAFgenDataSource() As Boolean

        Try

            ' A new connection object is created each call, so callers close the previous one
            ' first, as the Locks browse handler does.
            m_objCAFTabDBConnection = New clsDatabaseConnection
            m_objCAFTabDBConnection.ConnectionString = GetStandardConnectionString(m_strDataSourceLocation)
            m_objCAFTabDBConnection.Connect()
            If Not (m_objCAFTabDBConnection.ConnectionState = clsDatabaseConnection.dbConnectionState.Connected) Then
                ' An empty location skips the warning, so a first run with no stored path fails
                ' quietly.
                If Not (m_strDataSourceLocation.ToString = "") Then
                    MessageBox.Show(m_strDataSourceLocation.ToString & " is not accessible or does not exist.", "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Return False
            Else
                Return True
            End If

        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Returns the "Datasource" value under REGLOC_PATHS in the current user's hive, or Nothing if
    ''' reading throws.
    ''' </summary>
    Private Function GetDataSourceLocationFromRegistry() As String

        Try

            Dim strLocation As String = ""
            ReadRegistry(Microsoft.Win32.Registry.CurrentUser, REGLOC_PATHS, "Datasource", strLocation)
            Return strLocation

        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Writes the current location to the same registry value that
    ''' GetDataSourceLocationFromRegistry reads; errors are swallowed so closing is never blocked.
    ''' </summary>
    Public Sub SetDataSourceLocationInRegistry()

        Try

            WriteRegistry(Microsoft.Win32.Registry.CurrentUser, REGLOC_PATHS, "Datasource", m_strDataSourceLocation)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the lock list from the database and shows the data store version; any error leaves
    ''' the list partly filled with no message.
    ''' </summary>
    Private Sub PopulateLockList()

        Dim intCount As Integer
        Dim objItem As ListViewItem
        Dim objLock As DBLockListing
        Dim colRecords As Collection
        Dim objProjectStore As ProjectStore

        Try

            ' The refresh timer keeps ticking after leaving the Locks tab, so this early exit is
            ' what keeps closed-connection panels from querying.
            If m_objCAFTabDBConnection Is Nothing Then Exit Sub

            Me.lvLocks.Items.Clear()

            colRecords = GetRecordLockListing(m_objCAFTabDBConnection)
            If Not colRecords Is Nothing Then
                With colRecords
                    ' The Visual Basic Collection is 1-based, hence 1 To Count.
                    For intCount = 1 To .Count
                        objLock = .Item(intCount)
                        objItem = Me.lvLocks.Items.Add(objLock.ID)
                        objItem.SubItems.Add(objLock.Type)
                        objItem.SubItems.Add(objLock.LockedBy)
                        objItem.SubItems.Add(objLock.MachineID)
                        objItem.UseItemStyleForSubItems = False
                        ' A lock last used more than 10 minutes ago gets its time in the marker
                        ' colour, e.g. at 12:30 a time of 12:15 is marked and 12:25 is grey.
                        If objLock.TimeLastUsed < Now.AddMinutes(-10) Then
                            objItem.SubItems.Add(objLock.TimeLastUsed, m_objColorPallette.CAF_Marker, Color.White, lvLocks.Font)
                        Else
                            objItem.SubItems.Add(objLock.TimeLastUsed, m_objColorPallette.CAF_Gray4, Color.White, lvLocks.Font)
                        End If
                        ' The lock object rides on the row's Tag so RemoveLocks can read its ID
                        ' and times without another query.
                        objItem.Tag = objLock
                    Next intCount
                End With
            End If

            ' A separate ProjectStore connection on the same connection string reads the version,
            ' then is disconnected straight away.
            objProjectStore = New ProjectStore
            objProjectStore.Connect(m_objCAFTabDBConnection.ConnectionString)
            Me.lblLockDBVersion.Text = "Data store version: " & objProjectStore.Version.ToString
            objProjectStore.Disconnect()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the lock of every selected row, asking first only when that lock was used within the
    ''' last minute, then reloads the list.
    ''' </summary>
    Private Sub RemoveLocks()

        Dim intCount As Integer
        Dim objLock As DBLockListing

        Try

            For intCount = 0 To Me.lvLocks.SelectedItems.Count - 1
                objLock = Me.lvLocks.SelectedItems(intCount).Tag
                ' Within one minute of TimeLastUsed the project may still be open, so OK is
                ' required; locks older than that are deleted without asking.
                If objLock.TimeLastUsed > Now.AddMinutes(-1) Then
                    If MessageBox.Show("The project " & objLock.ID & " may still be in use by " & objLock.MachineID & "\" & objLock.LockedBy & vbCrLf & vbCrLf & "Are you sure you want to remove this lock?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                        DeleteLockOnProject(m_objCAFTabDBConnection, objLock.ID)
                    End If
                Else
                    DeleteLockOnProject(m_objCAFTabDBConnection, objLock.ID)
                End If
            Next intCount

            ' Reloading after all deletions reflects what the database now holds, including rows
            ' whose deletion was cancelled.
            PopulateLockList()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows the Locks tab, starts the 10-second refresh and opens the data source if it can; it is
    ''' also the tab shown at startup.
    ''' </summary>
    Private Sub SetupLocksPanel()

        Try

            Me.pnlLocks.BringToFront()
            Me.lblLocks.BackColor = Color.White
            Me.lblDev.BackColor = m_objColorPallette.BlueBackground
            Me.lblCAR.BackColor = m_objColorPallette.BlueBackground
            Me.lblLicensing.BackColor = m_objColorPallette.BlueBackground
            Me.lblLANsettings.BackColor = m_objColorPallette.BlueBackground
            Me.txtDatasourceLocationLocks.Text = m_strDataSourceLocation
            Me.lblLocksInfo.Text = "This tool allows unlocking of projects which are left checked out for editing as a result of an application crash or something similar." & vbCrLf & vbCrLf & "Please ensure that a user is logged off of " & CAFgenConsts.modPublicValues.ProductName & " before removing locks associated with their username."
            ' Interval is in milliseconds, so the list reloads every 10 seconds while a connection
            ' is open.
            With Me.tmrRefresh
                .Interval = 10000
                .Enabled = True
            End With
            ' The list fills only when the connection opens; otherwise it keeps whatever rows it
            ' already had.
            If OpenCAFgenDataSource() Then PopulateLockList()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Compaction works on the file itself, so the open connection is closed here, which also idles
    ''' the refresh timer.
    ''' </summary>
    Private Sub SetupCARPanel()

        Try

            Me.pnlCAR.BringToFront()
            Me.lblLocks.BackColor = m_objColorPallette.BlueBackground
            Me.lblDev.BackColor = m_objColorPallette.BlueBackground
            Me.lblCAR.BackColor = Color.White
            Me.lblLicensing.BackColor = m_objColorPallette.BlueBackground
            Me.lblLANsettings.BackColor = m_objColorPallette.BlueBackground
            Me.txtDatasourceLocationCAR.Text = m_strDataSourceLocation
            Me.lblCARInfo.Text = "This tool allows the compaction of the selected data store, in order to reduce the size of the file on disk." & vbCrLf & vbCrLf & "To compact and repair, then replace the data store with it's compacted copy, check the 'Replace' box."
            ' Closing here makes later timer ticks return at once in PopulateLockList.
            CloseCAFgenDataSource()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the CAR and Dev panels this leaves the connection open, so lock refreshes continue in
    ''' the background.
    ''' </summary>
    Private Sub SetupLANPanel()

        Try

            Me.pnlLan.BringToFront()
            Me.lblLicensing.BackColor = m_objColorPallette.BlueBackground
            Me.lblLocks.BackColor = m_objColorPallette.BlueBackground
            Me.lblCAR.BackColor = m_objColorPallette.BlueBackground
            Me.lblDev.BackColor = m_objColorPallette.BlueBackground
            Me.lblLANsettings.BackColor = Color.White

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the CAR panel's location box too and closes the connection, as the CAR panel does.
    ''' </summary>
    Private Sub SetupDevPanel()

        Try

            Me.pnlDev.BringToFront()
            Me.lblLocks.BackColor = m_objColorPallette.BlueBackground
            Me.lblCAR.BackColor = m_objColorPallette.BlueBackground
            Me.lblDev.BackColor = Color.White
            Me.lblLicensing.BackColor = m_objColorPallette.BlueBackground
            Me.lblLANsettings.BackColor = m_objColorPallette.BlueBackground
            Me.txtDatasourceLocationCAR.Text = m_strDataSourceLocation
            CloseCAFgenDataSource()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only recolours tabs and sets the help text; the connection stays open.
    ''' </summary>
    Private Sub SetupLicensingPanel()

        Try

            Me.pnlLicensing.BringToFront()
            Me.lblLocks.BackColor = m_objColorPallette.BlueBackground
            Me.lblDev.BackColor = m_objColorPallette.BlueBackground
            Me.lblCAR.BackColor = m_objColorPallette.BlueBackground
            Me.lblLicensing.BackColor = Color.White
            Me.lblLANsettings.BackColor = m_objColorPallette.BlueBackground
            Me.lblLicensingBlurb.Text = "The QUAVOVEX Licence Viewer tool allows unlocking of licence tokens which are left locked as a result of an application crash or something similar." & vbCrLf & vbCrLf & "You can also review your licence status, and upgrade or renew your licence using this tool." & vbCrLf & vbCrLf & "To launch the QUAVOVEX Licence Viewer, click the button below."

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        Me.Close()

    End Sub

    Private Sub lblLocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLocks.Click

        SetupLocksPanel()

    End Sub

    Private Sub lblCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCAR.Click

        SetupCARPanel()

    End Sub

    Private Sub lblDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDev.Click

        SetupDevPanel()

    End Sub

    Private Sub lblLicensing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLicensing.Click

        SetupLicensingPanel()

    End Sub

    ''' <summary>
    ''' Compacts into a chosen new file, or in place over the current data store when Replace is
    ''' ticked.
    ''' </summary>
    Private Sub cmdCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCAR.Click

        Dim objFileDialog As SaveFileDialog

        If Not chkReplace.Checked Then
            objFileDialog = New SaveFileDialog
            ' The dialog starts in the data store's folder when a location is known; otherwise it
            ' uses its default folder.
            If Not String.IsNullOrEmpty(m_strDataSourceLocation) Then objFileDialog.InitialDirectory = System.IO.Directory.GetParent(m_strDataSourceLocation).ToString
            objFileDialog.Filter = "Contract Administrator Data Store (*.cadb)|*.cadb"
            If objFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                CompactAndRepairDatabase(m_strDataSourceLocation, objFileDialog.FileName)
                objFileDialog = Nothing
            End If
        Else
            ' Same path as source and target, so the compacted copy replaces the original.
            CompactAndRepairDatabase(m_strDataSourceLocation, m_strDataSourceLocation)
        End If

    End Sub

    Private Sub lblLANsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLANsettings.Click

        SetupLANPanel()

    End Sub

    Private Sub cmdLaunchLicViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunchLicViewer.Click

        ' Opens the licence viewer modally for this product's licence manager; control returns
        ' when it closes.
        Dim objLicViewer As LicenceManager_dotnet.frmLicenceViewer = New LicenceManager_dotnet.frmLicenceViewer(New LicenceManager_dotnet.clsLicenceManager(LicenceManager_dotnet.clsLicenceManager.Product.TelmeVik))
        objLicViewer.ShowDialog()

    End Sub

    ''' <summary>
    ''' A new location replaces the stored one and the connection is closed and reopened on it
    ''' before the list reloads.
    ''' </summary>
    Private Sub cmdDataSourcelocationBrowseLocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataSourcelocationBrowseLocks.Click

        Dim strLocation As String = ""

        If BrowseToDataSource(strLocation, False) Then
            m_strDataSourceLocation = strLocation
            Me.txtDatasourceLocationLocks.Text = strLocation
            ' Closing first is needed because OpenCAFgenDataSource overwrites the field without
            ' disconnecting the old connection.
            CloseCAFgenDataSource()
            If OpenCAFgenDataSource() Then PopulateLockList()
        End If

    End Sub

    ''' <summary>
    ''' Only records the new location; no connection is opened because compaction needs none.
    ''' </summary>
    Private Sub cmdDataSourcelocationBrowseCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataSourcelocationBrowseCAR.Click

        Dim strLocation As String = ""

        If BrowseToDataSource(strLocation, False) Then
            m_strDataSourceLocation = strLocation
            Me.txtDatasourceLocationCAR.Text = strLocation
        End If

    End Sub

    ''' <summary>
    ''' Order matters: the location must be loaded before SetupLocksPanel, which opens the data
    ''' source from it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_strDataSourceLocation = GetDataSourceLocationFromRegistry()
        Me.Text = CAFgenConsts.modPublicValues.ProductName & " Tools"
        loadTheme()
        SetupLocksPanel()

        ' Release builds hide the developer tab and its panel.
        If IsRelease = True Then
            lblDev.Visible = False
            pnlDev.Visible = False
        End If

        ' Any failure to read the proxy settings file leaves the LAN controls at their defaults
        ' instead of stopping the form from loading.
        Try
            PopulateLanSettings()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads the proxy settings from Resources\OfficeSettings.xml beside the executable into the
    ''' LAN tab controls.
    ''' </summary>
    Private Sub PopulateLanSettings()

        Dim RegKey As Microsoft.Win32.RegistryKey = Nothing
        RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Classes\Applications\TelmeVik.exe\shell\open\command", False)

        ' read the default value, which is the path, from the key
        Dim executablePath As String = ""
        If Not RegKey Is Nothing Then
            Dim pathAndArgs As String = RegKey.GetValue("")
            ' The default value looks like "\"C:\app\prog.exe\" \"%1\"", and splitting on quotes
            ' gives "", the path, " ", ..., so index 1 is the path.
            executablePath = pathAndArgs.Split(""""c)(1)
        Else
            ' Without the registry key, the running assembly's own location is used.
            executablePath = System.Reflection.Assembly.GetExecutingAssembly.Location
        End If

        Dim dirPath As String = System.IO.Path.GetDirectoryName(executablePath)
        Dim loadXmlFile As StreamReader
        Dim xmlDeserializer As System.Xml.Serialization.XmlSerializer
        ' A missing file throws here, which the Try in frmMain_Load catches.
        loadXmlFile = New StreamReader(dirPath & "\Resources\OfficeSettings.xml")
        xmlDeserializer = New System.Xml.Serialization.XmlSerializer(GetType(OfficeSettings))
        Dim objOfficeSettings As New OfficeSettings
        Try
            objOfficeSettings = CType(xmlDeserializer.Deserialize(loadXmlFile), OfficeSettings)
        Finally
            loadXmlFile.Close()
        End Try

        txtProxyAddress.Text = objOfficeSettings.Address
        txtProxyPort.Text = objOfficeSettings.Port

        ' Flags are stored as the strings "True" and "False", matching what SaveOfficeSettingsXml
        ' writes; any other value counts as off.
        If objOfficeSettings.UseServer = "True" Then
            chbUseProxy.Checked = True
        Else
            chbUseProxy.Checked = False
        End If

        If objOfficeSettings.UseBasicAuth = "True" Then
            rdbBasic.Checked = True
            txtUserName.Text = objOfficeSettings.UserName
            ' The saved password was passed through SimpleCrypt when written, and running it
            ' through again restores the plain text.
            txtPassword1.Text = SimpleCrypt(objOfficeSettings.Password)
            txtPassword2.Text = SimpleCrypt(objOfficeSettings.Password)
        Else
            rdbBasic.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Releases the connection, then persists the data store location and the LAN settings.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Not m_objCAFTabDBConnection Is Nothing Then
            m_objCAFTabDBConnection.Disconnect()
            m_objCAFTabDBConnection = Nothing
        End If

        SetDataSourceLocationInRegistry()
        SaveOfficeSettingsXml()

    End Sub

    Private Sub cmdRefreshList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshList.Click

        PopulateLockList()

    End Sub

    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick

        PopulateLockList()

    End Sub

    Private Sub cmdRemoveLocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveLocks.Click

        RemoveLocks()

    End Sub

    Private Sub pnlLocks_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLocks.Paint
        CreateTabEffect(Me.pnlLocks, Me.lblLocks)
    End Sub

    Private Sub pnlCAR_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlCAR.Paint
        CreateTabEffect(Me.pnlCAR, Me.lblCAR)
    End Sub

    Private Sub pnlDev_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDev.Paint
        CreateTabEffect(Me.pnlDev, Me.lblDev)
    End Sub

    Private Sub pnlLicensing_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLicensing.Paint
        CreateTabEffect(Me.pnlLicensing, Me.lblLicensing)
    End Sub

    ''' <summary>
    ''' Enables the proxy fields and test button together, then sets the credential boxes from the
    ''' Basic choice rather than from the enabled argument.
    ''' </summary>
    Private Sub ProxyEnabled(ByVal enabled As Boolean)
        txtProxyAddress.Enabled = enabled
        txtProxyPort.Enabled = enabled
        rdbBasic.Enabled = enabled
        rdbIntegrated.Enabled = enabled
        cmdTest.Enabled = enabled
        AuthEnabled(rdbBasic.Checked)
    End Sub

    ''' <summary>
    ''' Username and both password boxes are used only by Basic authentication.
    ''' </summary>
    Private Sub AuthEnabled(ByVal enabled As Boolean)
        txtUserName.Enabled = enabled
        txtPassword1.Enabled = enabled
        txtPassword2.Enabled = enabled
    End Sub


    Private Sub pnlLan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLan.Paint
        CreateTabEffect(Me.pnlLan, Me.lblLANsettings)
    End Sub

    Private Sub chbUseProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUseProxy.CheckedChanged
        ProxyEnabled(chbUseProxy.Checked)
    End Sub

    Private Sub rdbBasic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbBasic.CheckedChanged
        AuthEnabled(rdbBasic.Checked)
    End Sub

    ''' <summary>
    ''' With no proxy the settings always pass; with one, address and port must be filled, and under
    ''' Basic both password boxes must match.
    ''' </summary>
    Private Function CheckProxySettingsAreValid() As Boolean
        If chbUseProxy.Checked = False Then
            Return True
        End If

        If txtProxyAddress.Text = "" Then
            Return False
        End If

        If txtProxyPort.Text = "" Then
            Return False
        End If

        If rdbBasic.Checked = True Then
            If txtPassword1.Text <> txtPassword2.Text Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Calls GetVersions through the configured proxy and reports success, or picks the most
    ''' specific failure message.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        If CheckProxySettingsAreValid() = False Then
            MessageBox.Show("The proxy settings are not valid", "QUAVOVEX Contract Administrator")
        Else
            cmdTest.Text = "Please wait..."

            Dim versionChecker As VersionUpdateCheck.Service = Nothing
            Try
                Me.Cursor = Cursors.WaitCursor
                ' Lets the wait cursor and button text repaint before the blocking web call.
                Application.DoEvents()

                versionChecker = New VersionUpdateCheck.Service

                If (chbUseProxy.Checked = True) Then

                    If rdbBasic.Checked = False Then
                        ' The URI is "address:port/" and True bypasses the proxy for local
                        ' addresses; Integrated authentication uses the logged-on user's
                        ' credentials.
                        Dim proxy As New WebProxy(txtProxyAddress.Text & ":" + txtProxyPort.Text & "/", True)
                        proxy.Credentials = CredentialCache.DefaultCredentials
                        versionChecker.Proxy = proxy

                    Else

                        Dim userNameAndPassword As New NetworkCredential(txtUserName.Text, txtPassword1.Text)

                        Dim proxy As New WebProxy(txtProxyAddress.Text & ":" + txtProxyPort.Text & "/", True)
                        proxy.Credentials = userNameAndPassword
                        versionChecker.Proxy = proxy

                    End If
                Else

                    ' With no proxy ticked, the system default proxy is used with the current
                    ' user's credentials.
                    versionChecker.Proxy = WebRequest.DefaultWebProxy

                    versionChecker.Proxy.Credentials = CredentialCache.DefaultCredentials

                End If

                ' Header credentials are sent as Base64 of their ASCII bytes, the encoding the
                ' service header expects.
                Dim soapAuth As New VersionUpdateCheck.clsSoapHeaderAuth

                Dim userName As String = "<USERNAME>"
                Dim password As String = "<PASSWORD>"
                Dim key As String = "<KEY>"

                userName = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(userName))
                password = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(password))
                key = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(key))

                soapAuth.Username = userName
                soapAuth.Password = password
                soapAuth.KeyString = key
                versionChecker.clsSoapHeaderAuthValue = soapAuth

                ' Any transport or SOAP failure throws and is handled in the Catch below.
                Dim results() As VersionUpdateCheck.GetVersionsResultProduct = versionChecker.GetVersions

                Me.Cursor = Cursors.Default


                ' A call that returns without products still gets an inconclusive message rather
                ' than success.
                If results Is Nothing Then
                    MessageBox.Show("Unable to verify test connection.", "QUAVOVEX Contract Administrator")
                Else
                    MessageBox.Show("Connection test succeeded", "QUAVOVEX Contract Administrator")
                End If

                ' Abort and Dispose release the proxy's connection before the reference is
                ' dropped.
                versionChecker.Abort()
                versionChecker.Dispose()
                versionChecker = Nothing


            Catch ex As Exception
                ' Message precedence runs by later overrides: default, then ping failure, then no
                ' network, with an HTTP 407 proxy error winning last.
                Me.Cursor = Cursors.Default

                Dim message As String = "Unable to connect to remote server."

                ' The host is taken from the My.WebServices service URL and pinged with a 500 ms
                ' timeout; a ping exception counts as unavailable.
                Dim uri As New Uri(My.WebServices.Service.Url)
                Dim ping As New System.Net.NetworkInformation.Ping
                Try
                    If ping.Send(uri.Host, 500).Status <> Net.NetworkInformation.IPStatus.Success Then
                        message = "Remote server unavailable"
                    End If
                Catch pingEx As Exception
                    message = "Remote server unavailable"
                End Try

                If Not My.Computer.Network.IsAvailable Then
                    message = "Unable to detect network connection"
                End If

                ' Status 407 is the proxy asking for authentication, so the Basic or Integrated
                ' credentials were rejected.
                If (ex.Message.StartsWith("The request failed with HTTP status 407")) Then
                    message = "Authentication has failed"
                End If

                MessageBox.Show(message, "QUAVOVEX Contract Administrator")

                ' On failure the proxy is only disposed, not aborted, since the call has already
                ' ended.
                If Not versionChecker Is Nothing Then
                    versionChecker.Dispose()
                    versionChecker = Nothing
                End If
            End Try

            cmdTest.Text = "Test Connection"
        End If
    End Sub

    ''' <summary>
    ''' Shifts each character's code by 128 in either direction, e.g. "A" (65) becomes Chr(193) and
    ''' back again, so one function both encodes and decodes.
    ''' </summary>
    Public Shared Function SimpleCrypt(ByVal Text As String) As String

        Dim Encoded As String = ""

        For i As Integer = 1 To Len(Text)

            ' Codes below 128 go up by 128 and codes above 128 go down, which keeps a
            ' twice-applied character unchanged.
            If Asc(Mid(Text, i, 1)) < 128 Then
                Encoded = (CStr(Asc(Mid(Text, i, 1)) + 128))
            ElseIf Asc(Mid(Text, i, 1)) > 128 Then
                Encoded = (CStr(Asc(Mid(Text, i, 1)) - 128))
            End If

            ' Mid as a statement overwrites character i in place, so Text itself becomes the
            ' result.
            Mid(Text, i, 1) = Chr(Encoded)

        Next

        Return Text

    End Function

    ''' <summary>
    ''' Writes the LAN tab's proxy settings to Resources\OfficeSettings.xml beside the executable,
    ''' reporting any error in a message box.
    ''' </summary>
    Private Sub SaveOfficeSettingsXml()
        Try
            Dim objOfficeSettings As New OfficeSettings
            ' Flags are written as the strings "True" and "False" so PopulateLanSettings can
            ' compare them back.
            If Me.chbUseProxy.Checked Then
                objOfficeSettings.UseServer = "True"
            Else
                objOfficeSettings.UseServer = "False"
            End If
            objOfficeSettings.Address = Me.txtProxyAddress.Text
            objOfficeSettings.Port = Me.txtProxyPort.Text
            If Me.rdbBasic.Checked Then
                objOfficeSettings.UseBasicAuth = "True"
            Else
                objOfficeSettings.UseBasicAuth = "False"
            End If
            objOfficeSettings.UserName = Me.txtUserName.Text
            If Me.txtPassword1.Text <> "" Then
                ' The password is stored shifted by SimpleCrypt; an empty box stores an empty
                ' password.
                objOfficeSettings.Password = SimpleCrypt(Me.txtPassword1.Text)
            Else
                objOfficeSettings.Password = ""
            End If

            Dim dirResourcesPath As String = IO.Path.GetDirectoryName(GetExePath())
            dirResourcesPath = dirResourcesPath & "\Resources\OfficeSettings.xml"
            ' StreamWriter overwrites any existing file, so each save fully replaces the previous
            ' settings.
            Dim xmlSerializeToDisk As New IO.StreamWriter(dirResourcesPath)
            Dim Xs As New System.Xml.Serialization.XmlSerializer(GetType(OfficeSettings))
            Xs.Serialize(xmlSerializeToDisk, objOfficeSettings)
            xmlSerializeToDisk.Close()
            xmlSerializeToDisk.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "QUAVOVEX Contract Administrator Tools", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the proxy topic of the compiled help file in the Resources folder beside the
    ''' executable.
    ''' </summary>
    Private Sub lblMoreHTTP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblMoreHTTP.LinkClicked
        Dim exePath As String = GetExePath()

        Dim helpFile As String = IO.Path.GetDirectoryName(exePath)

        helpFile = helpFile & "\Resources\CA_Help.chm"

        System.Windows.Forms.Help.ShowHelp(Me, helpFile, HelpNavigator.Topic, "cahelp_proxy.htm")
    End Sub

    ''' <summary>
    ''' Finds the executable path the same way PopulateLanSettings does, from the open-command
    ''' registry value or the running assembly.
    ''' </summary>
    Public Function GetExePath() As String
        Dim RegKey As Microsoft.Win32.RegistryKey = Nothing
        RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Classes\Applications\TelmeVik.exe\shell\open\command", False)

        ' read the default value, which is the path, from the key
        Dim executablePath As String = ""
        If Not RegKey Is Nothing Then
            Dim pathAndArgs As String = RegKey.GetValue("")
            ' Index 1 of the quote split is the quoted executable path, as in PopulateLanSettings.
            executablePath = pathAndArgs.Split(""""c)(1)
        Else
            executablePath = System.Reflection.Assembly.GetExecutingAssembly.Location
        End If

        Return executablePath
    End Function

End Class
