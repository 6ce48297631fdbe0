<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.txtDatasourceLocationLocks = New System.Windows.Forms.TextBox
        Me.cmdDataSourcelocationBrowseLocks = New System.Windows.Forms.Button
        Me.lblDBLocn = New System.Windows.Forms.Label
        Me.cmdRefreshList = New System.Windows.Forms.Button
        Me.lblLockNotInUse = New System.Windows.Forms.Label
        Me.lblLockInUse = New System.Windows.Forms.Label
        Me.lblLocksInfo = New System.Windows.Forms.Label
        Me.cmdRemoveLocks = New System.Windows.Forms.Button
        Me.lvLocks = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.txtDatasourceLocationCAR = New System.Windows.Forms.TextBox
        Me.cmdDataSourcelocationBrowseCAR = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCARInfo = New System.Windows.Forms.Label
        Me.chkReplace = New System.Windows.Forms.CheckBox
        Me.cmdCAR = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.pnlLocks = New System.Windows.Forms.Panel
        Me.lblLockDBVersion = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlCAR = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblLocks = New System.Windows.Forms.Label
        Me.lblCAR = New System.Windows.Forms.Label
        Me.pnlDev = New System.Windows.Forms.Panel
        Me.lblDev = New System.Windows.Forms.Label
        Me.lblLicensing = New System.Windows.Forms.Label
        Me.pnlLicensing = New System.Windows.Forms.Panel
        Me.cmdLaunchLicViewer = New System.Windows.Forms.Button
        Me.lblLicensingBlurb = New System.Windows.Forms.Label
        Me.lblLANsettings = New System.Windows.Forms.Label
        Me.pnlLan = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmdTest = New System.Windows.Forms.Button
        Me.txtPassword2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPassword1 = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.rdbBasic = New System.Windows.Forms.RadioButton
        Me.rdbIntegrated = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtProxyAddress = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chbUseProxy = New System.Windows.Forms.CheckBox
        Me.lblMoreHTTP = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlLocks.SuspendLayout()
        Me.pnlCAR.SuspendLayout()
        Me.pnlLicensing.SuspendLayout()
        Me.pnlLan.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDatasourceLocationLocks
        '
        Me.txtDatasourceLocationLocks.BackColor = System.Drawing.Color.White
        Me.txtDatasourceLocationLocks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatasourceLocationLocks.Location = New System.Drawing.Point(16, 72)
        Me.txtDatasourceLocationLocks.Name = "txtDatasourceLocationLocks"
        Me.txtDatasourceLocationLocks.ReadOnly = True
        Me.txtDatasourceLocationLocks.Size = New System.Drawing.Size(448, 20)
        Me.txtDatasourceLocationLocks.TabIndex = 5
        '
        'cmdDataSourcelocationBrowseLocks
        '
        Me.cmdDataSourcelocationBrowseLocks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDataSourcelocationBrowseLocks.Location = New System.Drawing.Point(472, 72)
        Me.cmdDataSourcelocationBrowseLocks.Name = "cmdDataSourcelocationBrowseLocks"
        Me.cmdDataSourcelocationBrowseLocks.Size = New System.Drawing.Size(24, 20)
        Me.cmdDataSourcelocationBrowseLocks.TabIndex = 6
        Me.cmdDataSourcelocationBrowseLocks.Text = "..."
        '
        'lblDBLocn
        '
        Me.lblDBLocn.Location = New System.Drawing.Point(16, 56)
        Me.lblDBLocn.Name = "lblDBLocn"
        Me.lblDBLocn.Size = New System.Drawing.Size(152, 16)
        Me.lblDBLocn.TabIndex = 7
        Me.lblDBLocn.Text = "Browse To data store:"
        '
        'cmdRefreshList
        '
        Me.cmdRefreshList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefreshList.Location = New System.Drawing.Point(304, 256)
        Me.cmdRefreshList.Name = "cmdRefreshList"
        Me.cmdRefreshList.Size = New System.Drawing.Size(100, 24)
        Me.cmdRefreshList.TabIndex = 21
        Me.cmdRefreshList.Text = "Refresh List"
        '
        'lblLockNotInUse
        '
        Me.lblLockNotInUse.BackColor = System.Drawing.Color.White
        Me.lblLockNotInUse.ForeColor = System.Drawing.Color.Green
        Me.lblLockNotInUse.Location = New System.Drawing.Point(368, 48)
        Me.lblLockNotInUse.Name = "lblLockNotInUse"
        Me.lblLockNotInUse.Size = New System.Drawing.Size(128, 16)
        Me.lblLockNotInUse.TabIndex = 20
        Me.lblLockNotInUse.Text = "Used within last 10 mins"
        '
        'lblLockInUse
        '
        Me.lblLockInUse.BackColor = System.Drawing.Color.White
        Me.lblLockInUse.ForeColor = System.Drawing.Color.Red
        Me.lblLockInUse.Location = New System.Drawing.Point(368, 32)
        Me.lblLockInUse.Name = "lblLockInUse"
        Me.lblLockInUse.Size = New System.Drawing.Size(128, 16)
        Me.lblLockInUse.TabIndex = 19
        Me.lblLockInUse.Text = "Unused lock"
        '
        'lblLocksInfo
        '
        Me.lblLocksInfo.Location = New System.Drawing.Point(16, 8)
        Me.lblLocksInfo.Name = "lblLocksInfo"
        Me.lblLocksInfo.Size = New System.Drawing.Size(340, 40)
        Me.lblLocksInfo.TabIndex = 18
        Me.lblLocksInfo.Text = "Label1"
        '
        'cmdRemoveLocks
        '
        Me.cmdRemoveLocks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveLocks.Location = New System.Drawing.Point(408, 256)
        Me.cmdRemoveLocks.Name = "cmdRemoveLocks"
        Me.cmdRemoveLocks.Size = New System.Drawing.Size(96, 24)
        Me.cmdRemoveLocks.TabIndex = 17
        Me.cmdRemoveLocks.Text = "Remove Locks"
        '
        'lvLocks
        '
        Me.lvLocks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvLocks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader5, Me.ColumnHeader2, Me.ColumnHeader4, Me.ColumnHeader3})
        Me.lvLocks.FullRowSelect = True
        Me.lvLocks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvLocks.HideSelection = False
        Me.lvLocks.Location = New System.Drawing.Point(16, 96)
        Me.lvLocks.Name = "lvLocks"
        Me.lvLocks.Size = New System.Drawing.Size(484, 152)
        Me.lvLocks.TabIndex = 16
        Me.lvLocks.UseCompatibleStateImageBehavior = False
        Me.lvLocks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Record ID"
        Me.ColumnHeader1.Width = 70
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Record Type"
        Me.ColumnHeader5.Width = 96
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Locked By"
        Me.ColumnHeader2.Width = 81
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Machine ID"
        Me.ColumnHeader4.Width = 85
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Time Last Used"
        Me.ColumnHeader3.Width = 132
        '
        'tmrRefresh
        '
        '
        'txtDatasourceLocationCAR
        '
        Me.txtDatasourceLocationCAR.BackColor = System.Drawing.Color.White
        Me.txtDatasourceLocationCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatasourceLocationCAR.Location = New System.Drawing.Point(16, 72)
        Me.txtDatasourceLocationCAR.Name = "txtDatasourceLocationCAR"
        Me.txtDatasourceLocationCAR.ReadOnly = True
        Me.txtDatasourceLocationCAR.Size = New System.Drawing.Size(448, 20)
        Me.txtDatasourceLocationCAR.TabIndex = 25
        '
        'cmdDataSourcelocationBrowseCAR
        '
        Me.cmdDataSourcelocationBrowseCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDataSourcelocationBrowseCAR.Location = New System.Drawing.Point(472, 72)
        Me.cmdDataSourcelocationBrowseCAR.Name = "cmdDataSourcelocationBrowseCAR"
        Me.cmdDataSourcelocationBrowseCAR.Size = New System.Drawing.Size(24, 20)
        Me.cmdDataSourcelocationBrowseCAR.TabIndex = 26
        Me.cmdDataSourcelocationBrowseCAR.Text = "..."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Browse To data store:"
        '
        'lblCARInfo
        '
        Me.lblCARInfo.Location = New System.Drawing.Point(16, 8)
        Me.lblCARInfo.Name = "lblCARInfo"
        Me.lblCARInfo.Size = New System.Drawing.Size(480, 40)
        Me.lblCARInfo.TabIndex = 24
        Me.lblCARInfo.Text = "Label3"
        '
        'chkReplace
        '
        Me.chkReplace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkReplace.Location = New System.Drawing.Point(336, 152)
        Me.chkReplace.Name = "chkReplace"
        Me.chkReplace.Size = New System.Drawing.Size(112, 16)
        Me.chkReplace.TabIndex = 23
        Me.chkReplace.Text = "Replace Original?"
        '
        'cmdCAR
        '
        Me.cmdCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCAR.Location = New System.Drawing.Point(336, 176)
        Me.cmdCAR.Name = "cmdCAR"
        Me.cmdCAR.Size = New System.Drawing.Size(160, 24)
        Me.cmdCAR.TabIndex = 22
        Me.cmdCAR.Text = "Compact and Repair"
        '
        'cmdExit
        '
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Location = New System.Drawing.Point(432, 387)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(96, 24)
        Me.cmdExit.TabIndex = 22
        Me.cmdExit.Text = "Exit"
        '
        'pnlLocks
        '
        Me.pnlLocks.BackColor = System.Drawing.Color.White
        Me.pnlLocks.Controls.Add(Me.lblLockDBVersion)
        Me.pnlLocks.Controls.Add(Me.Label4)
        Me.pnlLocks.Controls.Add(Me.lblLocksInfo)
        Me.pnlLocks.Controls.Add(Me.txtDatasourceLocationLocks)
        Me.pnlLocks.Controls.Add(Me.cmdDataSourcelocationBrowseLocks)
        Me.pnlLocks.Controls.Add(Me.lblDBLocn)
        Me.pnlLocks.Controls.Add(Me.cmdRefreshList)
        Me.pnlLocks.Controls.Add(Me.lblLockNotInUse)
        Me.pnlLocks.Controls.Add(Me.lblLockInUse)
        Me.pnlLocks.Controls.Add(Me.cmdRemoveLocks)
        Me.pnlLocks.Controls.Add(Me.lvLocks)
        Me.pnlLocks.Location = New System.Drawing.Point(8, 40)
        Me.pnlLocks.Name = "pnlLocks"
        Me.pnlLocks.Size = New System.Drawing.Size(520, 341)
        Me.pnlLocks.TabIndex = 28
        '
        'lblLockDBVersion
        '
        Me.lblLockDBVersion.Location = New System.Drawing.Point(16, 256)
        Me.lblLockDBVersion.Name = "lblLockDBVersion"
        Me.lblLockDBVersion.Size = New System.Drawing.Size(272, 24)
        Me.lblLockDBVersion.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(368, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Key:"
        '
        'pnlCAR
        '
        Me.pnlCAR.BackColor = System.Drawing.Color.White
        Me.pnlCAR.Controls.Add(Me.Label1)
        Me.pnlCAR.Controls.Add(Me.txtDatasourceLocationCAR)
        Me.pnlCAR.Controls.Add(Me.cmdDataSourcelocationBrowseCAR)
        Me.pnlCAR.Controls.Add(Me.lblCARInfo)
        Me.pnlCAR.Controls.Add(Me.chkReplace)
        Me.pnlCAR.Controls.Add(Me.cmdCAR)
        Me.pnlCAR.Controls.Add(Me.Label3)
        Me.pnlCAR.Location = New System.Drawing.Point(8, 40)
        Me.pnlCAR.Name = "pnlCAR"
        Me.pnlCAR.Size = New System.Drawing.Size(520, 341)
        Me.pnlCAR.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 40)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Check this box if you would like to replace your existing data store with the com" & _
            "pacted version, or leave unchecked if you would like to choose where the compact" & _
            "ed version is saved to."
        '
        'lblLocks
        '
        Me.lblLocks.BackColor = System.Drawing.Color.White
        Me.lblLocks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLocks.Location = New System.Drawing.Point(8, 17)
        Me.lblLocks.Name = "lblLocks"
        Me.lblLocks.Size = New System.Drawing.Size(115, 24)
        Me.lblLocks.TabIndex = 30
        Me.lblLocks.Text = "Remove Locks"
        Me.lblLocks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCAR
        '
        Me.lblCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCAR.Location = New System.Drawing.Point(129, 17)
        Me.lblCAR.Name = "lblCAR"
        Me.lblCAR.Size = New System.Drawing.Size(115, 24)
        Me.lblCAR.TabIndex = 31
        Me.lblCAR.Text = "Compact and Repair"
        Me.lblCAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlDev
        '
        Me.pnlDev.BackColor = System.Drawing.Color.White
        Me.pnlDev.Location = New System.Drawing.Point(8, 40)
        Me.pnlDev.Name = "pnlDev"
        Me.pnlDev.Size = New System.Drawing.Size(520, 341)
        Me.pnlDev.TabIndex = 33
        '
        'lblDev
        '
        Me.lblDev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDev.Location = New System.Drawing.Point(492, 17)
        Me.lblDev.Name = "lblDev"
        Me.lblDev.Size = New System.Drawing.Size(36, 24)
        Me.lblDev.TabIndex = 34
        Me.lblDev.Text = "Dev"
        Me.lblDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLicensing
        '
        Me.lblLicensing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLicensing.Location = New System.Drawing.Point(250, 17)
        Me.lblLicensing.Name = "lblLicensing"
        Me.lblLicensing.Size = New System.Drawing.Size(115, 24)
        Me.lblLicensing.TabIndex = 35
        Me.lblLicensing.Text = "Licensing"
        Me.lblLicensing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLicensing
        '
        Me.pnlLicensing.BackColor = System.Drawing.Color.White
        Me.pnlLicensing.Controls.Add(Me.cmdLaunchLicViewer)
        Me.pnlLicensing.Controls.Add(Me.lblLicensingBlurb)
        Me.pnlLicensing.Location = New System.Drawing.Point(8, 40)
        Me.pnlLicensing.Name = "pnlLicensing"
        Me.pnlLicensing.Size = New System.Drawing.Size(520, 341)
        Me.pnlLicensing.TabIndex = 36
        '
        'cmdLaunchLicViewer
        '
        Me.cmdLaunchLicViewer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLaunchLicViewer.Location = New System.Drawing.Point(336, 176)
        Me.cmdLaunchLicViewer.Name = "cmdLaunchLicViewer"
        Me.cmdLaunchLicViewer.Size = New System.Drawing.Size(160, 24)
        Me.cmdLaunchLicViewer.TabIndex = 25
        Me.cmdLaunchLicViewer.Text = "Launch Licence Viewer"
        '
        'lblLicensingBlurb
        '
        Me.lblLicensingBlurb.Location = New System.Drawing.Point(16, 8)
        Me.lblLicensingBlurb.Name = "lblLicensingBlurb"
        Me.lblLicensingBlurb.Size = New System.Drawing.Size(480, 104)
        Me.lblLicensingBlurb.TabIndex = 24
        Me.lblLicensingBlurb.Text = "Label3"
        '
        'lblLANsettings
        '
        Me.lblLANsettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLANsettings.Location = New System.Drawing.Point(371, 17)
        Me.lblLANsettings.Name = "lblLANsettings"
        Me.lblLANsettings.Size = New System.Drawing.Size(115, 24)
        Me.lblLANsettings.TabIndex = 37
        Me.lblLANsettings.Text = "LAN Settings"
        Me.lblLANsettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLan
        '
        Me.pnlLan.BackColor = System.Drawing.Color.White
        Me.pnlLan.Controls.Add(Me.PictureBox1)
        Me.pnlLan.Controls.Add(Me.cmdTest)
        Me.pnlLan.Controls.Add(Me.txtPassword2)
        Me.pnlLan.Controls.Add(Me.Label11)
        Me.pnlLan.Controls.Add(Me.txtPassword1)
        Me.pnlLan.Controls.Add(Me.txtUserName)
        Me.pnlLan.Controls.Add(Me.Label10)
        Me.pnlLan.Controls.Add(Me.Label9)
        Me.pnlLan.Controls.Add(Me.rdbBasic)
        Me.pnlLan.Controls.Add(Me.rdbIntegrated)
        Me.pnlLan.Controls.Add(Me.Label8)
        Me.pnlLan.Controls.Add(Me.txtProxyPort)
        Me.pnlLan.Controls.Add(Me.Label7)
        Me.pnlLan.Controls.Add(Me.txtProxyAddress)
        Me.pnlLan.Controls.Add(Me.Label6)
        Me.pnlLan.Controls.Add(Me.chbUseProxy)
        Me.pnlLan.Controls.Add(Me.lblMoreHTTP)
        Me.pnlLan.Controls.Add(Me.Label5)
        Me.pnlLan.Controls.Add(Me.Label2)
        Me.pnlLan.Location = New System.Drawing.Point(8, 40)
        Me.pnlLan.Name = "pnlLan"
        Me.pnlLan.Size = New System.Drawing.Size(520, 341)
        Me.pnlLan.TabIndex = 38
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(21, 76)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 49
        Me.PictureBox1.TabStop = False
        '
        'cmdTest
        '
        Me.cmdTest.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdTest.Enabled = False
        Me.cmdTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTest.Location = New System.Drawing.Point(385, 282)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(120, 23)
        Me.cmdTest.TabIndex = 48
        Me.cmdTest.Text = "Test Connection"
        Me.cmdTest.UseVisualStyleBackColor = False
        '
        'txtPassword2
        '
        Me.txtPassword2.Enabled = False
        Me.txtPassword2.Location = New System.Drawing.Point(385, 256)
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.Size = New System.Drawing.Size(120, 20)
        Me.txtPassword2.TabIndex = 47
        Me.txtPassword2.UseSystemPasswordChar = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(280, 259)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "Re-enter password:"
        '
        'txtPassword1
        '
        Me.txtPassword1.Enabled = False
        Me.txtPassword1.Location = New System.Drawing.Point(148, 256)
        Me.txtPassword1.Name = "txtPassword1"
        Me.txtPassword1.Size = New System.Drawing.Size(120, 20)
        Me.txtPassword1.TabIndex = 45
        Me.txtPassword1.UseSystemPasswordChar = True
        '
        'txtUserName
        '
        Me.txtUserName.Enabled = False
        Me.txtUserName.Location = New System.Drawing.Point(148, 230)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(231, 20)
        Me.txtUserName.TabIndex = 44
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(84, 259)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Password:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(84, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Username:"
        '
        'rdbBasic
        '
        Me.rdbBasic.AutoSize = True
        Me.rdbBasic.Enabled = False
        Me.rdbBasic.Location = New System.Drawing.Point(51, 207)
        Me.rdbBasic.Name = "rdbBasic"
        Me.rdbBasic.Size = New System.Drawing.Size(142, 17)
        Me.rdbBasic.TabIndex = 41
        Me.rdbBasic.Text = "Use basic authentication"
        Me.rdbBasic.UseVisualStyleBackColor = True
        '
        'rdbIntegrated
        '
        Me.rdbIntegrated.AutoSize = True
        Me.rdbIntegrated.Checked = True
        Me.rdbIntegrated.Enabled = False
        Me.rdbIntegrated.Location = New System.Drawing.Point(51, 184)
        Me.rdbIntegrated.Name = "rdbIntegrated"
        Me.rdbIntegrated.Size = New System.Drawing.Size(191, 17)
        Me.rdbIntegrated.TabIndex = 40
        Me.rdbIntegrated.TabStop = True
        Me.rdbIntegrated.Text = "Integrated Windows Authentication"
        Me.rdbIntegrated.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(48, 165)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 16)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Authentication"
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Enabled = False
        Me.txtProxyPort.Location = New System.Drawing.Point(435, 128)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(70, 20)
        Me.txtProxyPort.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(400, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Port:"
        '
        'txtProxyAddress
        '
        Me.txtProxyAddress.Enabled = False
        Me.txtProxyAddress.Location = New System.Drawing.Point(102, 128)
        Me.txtProxyAddress.Name = "txtProxyAddress"
        Me.txtProxyAddress.Size = New System.Drawing.Size(277, 20)
        Me.txtProxyAddress.TabIndex = 36
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Address:"
        '
        'chbUseProxy
        '
        Me.chbUseProxy.AutoSize = True
        Me.chbUseProxy.Location = New System.Drawing.Point(21, 104)
        Me.chbUseProxy.Name = "chbUseProxy"
        Me.chbUseProxy.Size = New System.Drawing.Size(152, 17)
        Me.chbUseProxy.TabIndex = 34
        Me.chbUseProxy.Text = "Use an HTTP proxy server"
        Me.chbUseProxy.UseVisualStyleBackColor = True
        '
        'lblMoreHTTP
        '
        Me.lblMoreHTTP.AutoSize = True
        Me.lblMoreHTTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreHTTP.Location = New System.Drawing.Point(43, 76)
        Me.lblMoreHTTP.Name = "lblMoreHTTP"
        Me.lblMoreHTTP.Size = New System.Drawing.Size(186, 13)
        Me.lblMoreHTTP.TabIndex = 31
        Me.lblMoreHTTP.TabStop = True
        Me.lblMoreHTTP.Text = "More about using HTTP proxy servers"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(487, 33)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "If you need to use a proxy server to access external information, select the chec" & _
            "kbox and then complete the required information."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Using a proxy server"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(540, 420)
        Me.Controls.Add(Me.pnlLan)
        Me.Controls.Add(Me.pnlCAR)
        Me.Controls.Add(Me.pnlLocks)
        Me.Controls.Add(Me.pnlLicensing)
        Me.Controls.Add(Me.lblLicensing)
        Me.Controls.Add(Me.lblDev)
        Me.Controls.Add(Me.lblCAR)
        Me.Controls.Add(Me.lblLocks)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.pnlDev)
        Me.Controls.Add(Me.lblLANsettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TITLE"
        Me.pnlLocks.ResumeLayout(False)
        Me.pnlLocks.PerformLayout()
        Me.pnlCAR.ResumeLayout(False)
        Me.pnlCAR.PerformLayout()
        Me.pnlLicensing.ResumeLayout(False)
        Me.pnlLan.ResumeLayout(False)
        Me.pnlLan.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDBLocn As System.Windows.Forms.Label
    Friend WithEvents cmdRefreshList As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveLocks As System.Windows.Forms.Button
    Friend WithEvents lvLocks As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblLocksInfo As System.Windows.Forms.Label
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
    Friend WithEvents cmdCAR As System.Windows.Forms.Button
    Friend WithEvents chkReplace As System.Windows.Forms.CheckBox
    Friend WithEvents lblCARInfo As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatasourceLocationLocks As System.Windows.Forms.TextBox
    Friend WithEvents cmdDataSourcelocationBrowseLocks As System.Windows.Forms.Button
    Friend WithEvents txtDatasourceLocationCAR As System.Windows.Forms.TextBox
    Friend WithEvents cmdDataSourcelocationBrowseCAR As System.Windows.Forms.Button
    Friend WithEvents pnlLocks As System.Windows.Forms.Panel
    Friend WithEvents pnlCAR As System.Windows.Forms.Panel
    Friend WithEvents lblLocks As System.Windows.Forms.Label
    Friend WithEvents lblCAR As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLockNotInUse As System.Windows.Forms.Label
    Friend WithEvents lblLockInUse As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlDev As System.Windows.Forms.Panel
    Friend WithEvents lblDev As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLicensing As System.Windows.Forms.Label
    Friend WithEvents pnlLicensing As System.Windows.Forms.Panel
    Friend WithEvents lblLicensingBlurb As System.Windows.Forms.Label
    Friend WithEvents cmdLaunchLicViewer As System.Windows.Forms.Button
    Friend WithEvents lblLANsettings As System.Windows.Forms.Label
    Friend WithEvents pnlLan As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chbUseProxy As System.Windows.Forms.CheckBox
    Friend WithEvents lblMoreHTTP As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rdbBasic As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIntegrated As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtProxyAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents txtPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLockDBVersion As System.Windows.Forms.Label

End Class
