<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenceViewer
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicenceViewer))
		Me.pnlManageLicences = New System.Windows.Forms.Panel
		Me.cmdNewLicence = New System.Windows.Forms.Button
		Me.cmdModifyLicence = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.lblLicLocation = New System.Windows.Forms.Label
		Me.lvLicences = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
		Me.cmdChangeLicenceStore = New System.Windows.Forms.Button
		Me.txtLicenceStoreFile = New System.Windows.Forms.TextBox
		Me.cmdRenewLicence = New System.Windows.Forms.Button
		Me.cmdDetails = New System.Windows.Forms.Button
		Me.cmdRefresh = New System.Windows.Forms.Button
		Me.pnlLicenceDetails = New System.Windows.Forms.Panel
		Me.lvTokens = New System.Windows.Forms.ListView
		Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
		Me.cmdFlushZombies = New System.Windows.Forms.Button
		Me.txtServiceLevel = New System.Windows.Forms.TextBox
		Me.txtDateLastUsed = New System.Windows.Forms.TextBox
		Me.txtPathToFile = New System.Windows.Forms.TextBox
		Me.txtInstallDate = New System.Windows.Forms.TextBox
		Me.txtExpiryDate = New System.Windows.Forms.TextBox
		Me.txtSeats = New System.Windows.Forms.TextBox
		Me.txtProduct = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblExpiryDate = New System.Windows.Forms.Label
		Me.lblSeats = New System.Windows.Forms.Label
		Me.lblProduct = New System.Windows.Forms.Label
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ilImages = New System.Windows.Forms.ImageList(Me.components)
		Me.pnlManageLicences.SuspendLayout()
		Me.pnlLicenceDetails.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlManageLicences
		'
		Me.pnlManageLicences.BackColor = System.Drawing.Color.White
		Me.pnlManageLicences.Controls.Add(Me.cmdNewLicence)
		Me.pnlManageLicences.Controls.Add(Me.cmdModifyLicence)
		Me.pnlManageLicences.Controls.Add(Me.cmdClose)
		Me.pnlManageLicences.Controls.Add(Me.lblLicLocation)
		Me.pnlManageLicences.Controls.Add(Me.lvLicences)
		Me.pnlManageLicences.Controls.Add(Me.cmdChangeLicenceStore)
		Me.pnlManageLicences.Controls.Add(Me.txtLicenceStoreFile)
		Me.pnlManageLicences.Controls.Add(Me.cmdRenewLicence)
		Me.pnlManageLicences.Controls.Add(Me.cmdDetails)
		Me.pnlManageLicences.Controls.Add(Me.cmdRefresh)
		Me.pnlManageLicences.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlManageLicences.Location = New System.Drawing.Point(0, 0)
		Me.pnlManageLicences.Name = "pnlManageLicences"
		Me.pnlManageLicences.Size = New System.Drawing.Size(544, 256)
		Me.pnlManageLicences.TabIndex = 0
		'
		'cmdNewLicence
		'
		Me.cmdNewLicence.BackColor = System.Drawing.Color.White
		Me.cmdNewLicence.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNewLicence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdNewLicence.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNewLicence.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNewLicence.Location = New System.Drawing.Point(8, 224)
		Me.cmdNewLicence.Name = "cmdNewLicence"
		Me.cmdNewLicence.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNewLicence.Size = New System.Drawing.Size(90, 25)
		Me.cmdNewLicence.TabIndex = 16
		Me.cmdNewLicence.Text = "New Licence"
		Me.cmdNewLicence.UseVisualStyleBackColor = False
		'
		'cmdModifyLicence
		'
		Me.cmdModifyLicence.BackColor = System.Drawing.Color.White
		Me.cmdModifyLicence.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdModifyLicence.Enabled = False
		Me.cmdModifyLicence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdModifyLicence.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdModifyLicence.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifyLicence.Location = New System.Drawing.Point(106, 224)
		Me.cmdModifyLicence.Name = "cmdModifyLicence"
		Me.cmdModifyLicence.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdModifyLicence.Size = New System.Drawing.Size(90, 25)
		Me.cmdModifyLicence.TabIndex = 15
		Me.cmdModifyLicence.Text = "Modify Licence"
		Me.cmdModifyLicence.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.Color.White
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(472, 224)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(64, 25)
		Me.cmdClose.TabIndex = 14
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'lblLicLocation
		'
		Me.lblLicLocation.Location = New System.Drawing.Point(8, 12)
		Me.lblLicLocation.Name = "lblLicLocation"
		Me.lblLicLocation.Size = New System.Drawing.Size(160, 16)
		Me.lblLicLocation.TabIndex = 13
		Me.lblLicLocation.Text = "Licence Location:"
		'
		'lvLicences
		'
		Me.lvLicences.Activation = System.Windows.Forms.ItemActivation.OneClick
		Me.lvLicences.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvLicences.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
		Me.lvLicences.FullRowSelect = True
		Me.lvLicences.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvLicences.HideSelection = False
		Me.lvLicences.Location = New System.Drawing.Point(8, 56)
		Me.lvLicences.MultiSelect = False
		Me.lvLicences.Name = "lvLicences"
		Me.lvLicences.Size = New System.Drawing.Size(528, 160)
		Me.lvLicences.TabIndex = 12
		Me.lvLicences.UseCompatibleStateImageBehavior = False
		Me.lvLicences.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Product"
		Me.ColumnHeader1.Width = 214
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Service Level"
		Me.ColumnHeader2.Width = 111
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "Seats"
		Me.ColumnHeader3.Width = 52
		'
		'ColumnHeader4
		'
		Me.ColumnHeader4.Text = "In Use"
		Me.ColumnHeader4.Width = 48
		'
		'ColumnHeader5
		'
		Me.ColumnHeader5.Text = "Expires"
		Me.ColumnHeader5.Width = 102
		'
		'cmdChangeLicenceStore
		'
		Me.cmdChangeLicenceStore.BackColor = System.Drawing.Color.White
		Me.cmdChangeLicenceStore.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChangeLicenceStore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdChangeLicenceStore.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChangeLicenceStore.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdChangeLicenceStore.Location = New System.Drawing.Point(504, 32)
		Me.cmdChangeLicenceStore.Name = "cmdChangeLicenceStore"
		Me.cmdChangeLicenceStore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChangeLicenceStore.Size = New System.Drawing.Size(32, 19)
		Me.cmdChangeLicenceStore.TabIndex = 11
		Me.cmdChangeLicenceStore.Text = "..."
		Me.cmdChangeLicenceStore.UseVisualStyleBackColor = False
		'
		'txtLicenceStoreFile
		'
		Me.txtLicenceStoreFile.AcceptsReturn = True
		Me.txtLicenceStoreFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtLicenceStoreFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLicenceStoreFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLicenceStoreFile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLicenceStoreFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLicenceStoreFile.Location = New System.Drawing.Point(8, 32)
		Me.txtLicenceStoreFile.MaxLength = 0
		Me.txtLicenceStoreFile.Name = "txtLicenceStoreFile"
		Me.txtLicenceStoreFile.ReadOnly = True
		Me.txtLicenceStoreFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLicenceStoreFile.Size = New System.Drawing.Size(496, 19)
		Me.txtLicenceStoreFile.TabIndex = 10
		'
		'cmdRenewLicence
		'
		Me.cmdRenewLicence.BackColor = System.Drawing.Color.White
		Me.cmdRenewLicence.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRenewLicence.Enabled = False
		Me.cmdRenewLicence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdRenewLicence.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRenewLicence.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRenewLicence.Location = New System.Drawing.Point(205, 224)
		Me.cmdRenewLicence.Name = "cmdRenewLicence"
		Me.cmdRenewLicence.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRenewLicence.Size = New System.Drawing.Size(90, 25)
		Me.cmdRenewLicence.TabIndex = 9
		Me.cmdRenewLicence.Text = "Renew Licence"
		Me.cmdRenewLicence.UseVisualStyleBackColor = False
		'
		'cmdDetails
		'
		Me.cmdDetails.BackColor = System.Drawing.Color.White
		Me.cmdDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdDetails.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDetails.Image = CType(resources.GetObject("cmdDetails.Image"), System.Drawing.Image)
		Me.cmdDetails.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.cmdDetails.Location = New System.Drawing.Point(400, 224)
		Me.cmdDetails.Name = "cmdDetails"
		Me.cmdDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDetails.Size = New System.Drawing.Size(64, 25)
		Me.cmdDetails.TabIndex = 8
		Me.cmdDetails.Text = "Details"
		Me.cmdDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdDetails.UseVisualStyleBackColor = False
		'
		'cmdRefresh
		'
		Me.cmdRefresh.BackColor = System.Drawing.Color.White
		Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdRefresh.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRefresh.Location = New System.Drawing.Point(328, 224)
		Me.cmdRefresh.Name = "cmdRefresh"
		Me.cmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRefresh.Size = New System.Drawing.Size(64, 25)
		Me.cmdRefresh.TabIndex = 7
		Me.cmdRefresh.Text = "Refresh"
		Me.cmdRefresh.UseVisualStyleBackColor = False
		'
		'pnlLicenceDetails
		'
		Me.pnlLicenceDetails.BackColor = System.Drawing.Color.LightSteelBlue
		Me.pnlLicenceDetails.Controls.Add(Me.lvTokens)
		Me.pnlLicenceDetails.Controls.Add(Me.cmdFlushZombies)
		Me.pnlLicenceDetails.Controls.Add(Me.txtServiceLevel)
		Me.pnlLicenceDetails.Controls.Add(Me.txtDateLastUsed)
		Me.pnlLicenceDetails.Controls.Add(Me.txtPathToFile)
		Me.pnlLicenceDetails.Controls.Add(Me.txtInstallDate)
		Me.pnlLicenceDetails.Controls.Add(Me.txtExpiryDate)
		Me.pnlLicenceDetails.Controls.Add(Me.txtSeats)
		Me.pnlLicenceDetails.Controls.Add(Me.txtProduct)
		Me.pnlLicenceDetails.Controls.Add(Me.Label1)
		Me.pnlLicenceDetails.Controls.Add(Me.Label7)
		Me.pnlLicenceDetails.Controls.Add(Me.Label5)
		Me.pnlLicenceDetails.Controls.Add(Me.Label3)
		Me.pnlLicenceDetails.Controls.Add(Me.Label2)
		Me.pnlLicenceDetails.Controls.Add(Me.lblExpiryDate)
		Me.pnlLicenceDetails.Controls.Add(Me.lblSeats)
		Me.pnlLicenceDetails.Controls.Add(Me.lblProduct)
		Me.pnlLicenceDetails.Location = New System.Drawing.Point(8, 256)
		Me.pnlLicenceDetails.Name = "pnlLicenceDetails"
		Me.pnlLicenceDetails.Size = New System.Drawing.Size(528, 208)
		Me.pnlLicenceDetails.TabIndex = 1
		'
		'lvTokens
		'
		Me.lvTokens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lvTokens.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7})
		Me.lvTokens.FullRowSelect = True
		Me.lvTokens.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvTokens.HideSelection = False
		Me.lvTokens.Location = New System.Drawing.Point(240, 8)
		Me.lvTokens.Name = "lvTokens"
		Me.lvTokens.Size = New System.Drawing.Size(280, 136)
		Me.lvTokens.TabIndex = 36
		Me.lvTokens.UseCompatibleStateImageBehavior = False
		Me.lvTokens.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader6
		'
		Me.ColumnHeader6.Text = "User ID"
		Me.ColumnHeader6.Width = 123
		'
		'ColumnHeader7
		'
		Me.ColumnHeader7.Text = "Checked Out"
		Me.ColumnHeader7.Width = 156
		'
		'cmdFlushZombies
		'
		Me.cmdFlushZombies.BackColor = System.Drawing.Color.White
		Me.cmdFlushZombies.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFlushZombies.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdFlushZombies.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFlushZombies.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFlushZombies.Location = New System.Drawing.Point(368, 176)
		Me.cmdFlushZombies.Name = "cmdFlushZombies"
		Me.cmdFlushZombies.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFlushZombies.Size = New System.Drawing.Size(152, 25)
		Me.cmdFlushZombies.TabIndex = 34
		Me.cmdFlushZombies.Text = "Release unused tokens"
		Me.cmdFlushZombies.UseVisualStyleBackColor = False
		'
		'txtServiceLevel
		'
		Me.txtServiceLevel.AcceptsReturn = True
		Me.txtServiceLevel.BackColor = System.Drawing.SystemColors.Window
		Me.txtServiceLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtServiceLevel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtServiceLevel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtServiceLevel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtServiceLevel.Location = New System.Drawing.Point(88, 104)
		Me.txtServiceLevel.MaxLength = 0
		Me.txtServiceLevel.Name = "txtServiceLevel"
		Me.txtServiceLevel.ReadOnly = True
		Me.txtServiceLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtServiceLevel.Size = New System.Drawing.Size(144, 17)
		Me.txtServiceLevel.TabIndex = 33
		'
		'txtDateLastUsed
		'
		Me.txtDateLastUsed.AcceptsReturn = True
		Me.txtDateLastUsed.BackColor = System.Drawing.SystemColors.Window
		Me.txtDateLastUsed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDateLastUsed.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDateLastUsed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDateLastUsed.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDateLastUsed.Location = New System.Drawing.Point(88, 128)
		Me.txtDateLastUsed.MaxLength = 0
		Me.txtDateLastUsed.Name = "txtDateLastUsed"
		Me.txtDateLastUsed.ReadOnly = True
		Me.txtDateLastUsed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDateLastUsed.Size = New System.Drawing.Size(144, 17)
		Me.txtDateLastUsed.TabIndex = 31
		'
		'txtPathToFile
		'
		Me.txtPathToFile.AcceptsReturn = True
		Me.txtPathToFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtPathToFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPathToFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPathToFile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPathToFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPathToFile.Location = New System.Drawing.Point(88, 152)
		Me.txtPathToFile.MaxLength = 0
		Me.txtPathToFile.Name = "txtPathToFile"
		Me.txtPathToFile.ReadOnly = True
		Me.txtPathToFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPathToFile.Size = New System.Drawing.Size(432, 17)
		Me.txtPathToFile.TabIndex = 27
		'
		'txtInstallDate
		'
		Me.txtInstallDate.AcceptsReturn = True
		Me.txtInstallDate.BackColor = System.Drawing.SystemColors.Window
		Me.txtInstallDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtInstallDate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInstallDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInstallDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInstallDate.Location = New System.Drawing.Point(88, 80)
		Me.txtInstallDate.MaxLength = 0
		Me.txtInstallDate.Name = "txtInstallDate"
		Me.txtInstallDate.ReadOnly = True
		Me.txtInstallDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInstallDate.Size = New System.Drawing.Size(144, 17)
		Me.txtInstallDate.TabIndex = 26
		'
		'txtExpiryDate
		'
		Me.txtExpiryDate.AcceptsReturn = True
		Me.txtExpiryDate.BackColor = System.Drawing.SystemColors.Window
		Me.txtExpiryDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtExpiryDate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExpiryDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtExpiryDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExpiryDate.Location = New System.Drawing.Point(88, 56)
		Me.txtExpiryDate.MaxLength = 0
		Me.txtExpiryDate.Name = "txtExpiryDate"
		Me.txtExpiryDate.ReadOnly = True
		Me.txtExpiryDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExpiryDate.Size = New System.Drawing.Size(144, 17)
		Me.txtExpiryDate.TabIndex = 21
		'
		'txtSeats
		'
		Me.txtSeats.AcceptsReturn = True
		Me.txtSeats.BackColor = System.Drawing.SystemColors.Window
		Me.txtSeats.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtSeats.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSeats.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSeats.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSeats.Location = New System.Drawing.Point(88, 32)
		Me.txtSeats.MaxLength = 0
		Me.txtSeats.Name = "txtSeats"
		Me.txtSeats.ReadOnly = True
		Me.txtSeats.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSeats.Size = New System.Drawing.Size(144, 17)
		Me.txtSeats.TabIndex = 20
		'
		'txtProduct
		'
		Me.txtProduct.AcceptsReturn = True
		Me.txtProduct.BackColor = System.Drawing.SystemColors.Window
		Me.txtProduct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtProduct.CausesValidation = False
		Me.txtProduct.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtProduct.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtProduct.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtProduct.Location = New System.Drawing.Point(88, 8)
		Me.txtProduct.MaxLength = 0
		Me.txtProduct.Name = "txtProduct"
		Me.txtProduct.ReadOnly = True
		Me.txtProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtProduct.Size = New System.Drawing.Size(144, 17)
		Me.txtProduct.TabIndex = 19
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 184)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(153, 17)
		Me.Label1.TabIndex = 35
		Me.Label1.Text = "Dates are in form dd/mm/yyyy"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.LightSteelBlue
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(8, 104)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(81, 17)
		Me.Label7.TabIndex = 32
		Me.Label7.Text = "Service Level"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.LightSteelBlue
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 128)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(89, 17)
		Me.Label5.TabIndex = 30
		Me.Label5.Text = "Last Used"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 152)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(81, 17)
		Me.Label3.TabIndex = 29
		Me.Label3.Text = "Path To File"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 80)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(81, 17)
		Me.Label2.TabIndex = 28
		Me.Label2.Text = "Install Date"
		'
		'lblExpiryDate
		'
		Me.lblExpiryDate.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lblExpiryDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExpiryDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblExpiryDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblExpiryDate.Location = New System.Drawing.Point(8, 56)
		Me.lblExpiryDate.Name = "lblExpiryDate"
		Me.lblExpiryDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExpiryDate.Size = New System.Drawing.Size(73, 17)
		Me.lblExpiryDate.TabIndex = 24
		Me.lblExpiryDate.Text = "Expiry Date"
		'
		'lblSeats
		'
		Me.lblSeats.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lblSeats.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSeats.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSeats.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSeats.Location = New System.Drawing.Point(8, 32)
		Me.lblSeats.Name = "lblSeats"
		Me.lblSeats.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSeats.Size = New System.Drawing.Size(73, 17)
		Me.lblSeats.TabIndex = 23
		Me.lblSeats.Text = "Seats"
		'
		'lblProduct
		'
		Me.lblProduct.BackColor = System.Drawing.Color.LightSteelBlue
		Me.lblProduct.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProduct.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProduct.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblProduct.Location = New System.Drawing.Point(8, 8)
		Me.lblProduct.Name = "lblProduct"
		Me.lblProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProduct.Size = New System.Drawing.Size(80, 17)
		Me.lblProduct.TabIndex = 22
		Me.lblProduct.Text = "Product Name"
		'
		'ilImages
		'
		Me.ilImages.ImageStream = CType(resources.GetObject("ilImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ilImages.TransparentColor = System.Drawing.Color.Transparent
		Me.ilImages.Images.SetKeyName(0, "")
		Me.ilImages.Images.SetKeyName(1, "")
		'
		'frmLicenceViewer
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(544, 256)
		Me.Controls.Add(Me.pnlLicenceDetails)
		Me.Controls.Add(Me.pnlManageLicences)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmLicenceViewer"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Licence Viewer"
		Me.pnlManageLicences.ResumeLayout(False)
		Me.pnlLicenceDetails.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Public WithEvents cmdChangeLicenceStore As System.Windows.Forms.Button
	Public WithEvents txtLicenceStoreFile As System.Windows.Forms.TextBox
	Public WithEvents cmdDetails As System.Windows.Forms.Button
	Public WithEvents cmdRefresh As System.Windows.Forms.Button
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents ilImages As System.Windows.Forms.ImageList
	Friend WithEvents pnlManageLicences As System.Windows.Forms.Panel
	Friend WithEvents pnlLicenceDetails As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
	Public WithEvents cmdFlushZombies As System.Windows.Forms.Button
	Public WithEvents txtServiceLevel As System.Windows.Forms.TextBox
	Public WithEvents txtDateLastUsed As System.Windows.Forms.TextBox
	Public WithEvents txtPathToFile As System.Windows.Forms.TextBox
	Public WithEvents txtInstallDate As System.Windows.Forms.TextBox
	Public WithEvents txtExpiryDate As System.Windows.Forms.TextBox
	Public WithEvents txtSeats As System.Windows.Forms.TextBox
	Public WithEvents txtProduct As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblExpiryDate As System.Windows.Forms.Label
	Public WithEvents lblSeats As System.Windows.Forms.Label
	Public WithEvents lblProduct As System.Windows.Forms.Label
	Friend WithEvents lvLicences As System.Windows.Forms.ListView
	Friend WithEvents lvTokens As System.Windows.Forms.ListView
	Friend WithEvents lblLicLocation As System.Windows.Forms.Label
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdModifyLicence As System.Windows.Forms.Button
	Public WithEvents cmdNewLicence As System.Windows.Forms.Button
	Public WithEvents cmdRenewLicence As System.Windows.Forms.Button
#End Region 
End Class
