<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkDisplayToolBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayStatusBar As System.Windows.Forms.CheckBox
    Friend WithEvents txtSerialNumberPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplay As System.Windows.Forms.Panel
    Friend WithEvents pnlSetup As System.Windows.Forms.Panel
    Friend WithEvents lblSetup As System.Windows.Forms.Label
    Friend WithEvents lblDisplay As System.Windows.Forms.Label
    Friend WithEvents lnkSerialPrefix As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents pnlLogo As System.Windows.Forms.Panel
    Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rdbLogoCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLogoNoDisplay As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLogoDisplay As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lnkCustomLogo As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlFile As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents ofdLogoLocation As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdStoreLocation As System.Windows.Forms.Button
    Friend WithEvents txtStoreLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmdOutputDirectory As System.Windows.Forms.Button
    Friend WithEvents txtOutputDirectory As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkOutputDirectory As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkDataStore As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.chkDisplayToolBar = New System.Windows.Forms.CheckBox()
        Me.chkDisplayStatusBar = New System.Windows.Forms.CheckBox()
        Me.txtSerialNumberPrefix = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.pnlDisplay = New System.Windows.Forms.Panel()
        Me.pnlSetup = New System.Windows.Forms.Panel()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnkSerialPrefix = New System.Windows.Forms.LinkLabel()
        Me.lblSetup = New System.Windows.Forms.Label()
        Me.lblDisplay = New System.Windows.Forms.Label()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.pnlLogo = New System.Windows.Forms.Panel()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFileLocation = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rdbLogoCustom = New System.Windows.Forms.RadioButton()
        Me.rdbLogoNoDisplay = New System.Windows.Forms.RadioButton()
        Me.rdbLogoDisplay = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lnkCustomLogo = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlFile = New System.Windows.Forms.Panel()
        Me.cmdStoreLocation = New System.Windows.Forms.Button()
        Me.txtStoreLocation = New System.Windows.Forms.TextBox()
        Me.cmdOutputDirectory = New System.Windows.Forms.Button()
        Me.txtOutputDirectory = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lnkOutputDirectory = New System.Windows.Forms.LinkLabel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lnkDataStore = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ofdLogoLocation = New System.Windows.Forms.OpenFileDialog()
        Me.pnlButtons.SuspendLayout()
        Me.pnlDisplay.SuspendLayout()
        Me.pnlSetup.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLogo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFile.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(376, 3)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 24)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(448, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 24)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'chkDisplayToolBar
        '
        Me.chkDisplayToolBar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDisplayToolBar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayToolBar.Location = New System.Drawing.Point(176, 16)
        Me.chkDisplayToolBar.Name = "chkDisplayToolBar"
        Me.chkDisplayToolBar.Size = New System.Drawing.Size(128, 16)
        Me.chkDisplayToolBar.TabIndex = 8
        Me.chkDisplayToolBar.Text = "     Display Toolbar?"
        Me.chkDisplayToolBar.Visible = False
        '
        'chkDisplayStatusBar
        '
        Me.chkDisplayStatusBar.Checked = True
        Me.chkDisplayStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayStatusBar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDisplayStatusBar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisplayStatusBar.Location = New System.Drawing.Point(16, 16)
        Me.chkDisplayStatusBar.Name = "chkDisplayStatusBar"
        Me.chkDisplayStatusBar.Size = New System.Drawing.Size(136, 16)
        Me.chkDisplayStatusBar.TabIndex = 9
        Me.chkDisplayStatusBar.Text = "     Display Status Bar?"
        '
        'txtSerialNumberPrefix
        '
        Me.txtSerialNumberPrefix.BackColor = System.Drawing.Color.White
        Me.txtSerialNumberPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSerialNumberPrefix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNumberPrefix.Location = New System.Drawing.Point(19, 79)
        Me.txtSerialNumberPrefix.MaxLength = 4
        Me.txtSerialNumberPrefix.Name = "txtSerialNumberPrefix"
        Me.txtSerialNumberPrefix.Size = New System.Drawing.Size(112, 20)
        Me.txtSerialNumberPrefix.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Serial Number Prefix:"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdHelp)
        Me.pnlButtons.Controls.Add(Me.cmdCancel)
        Me.pnlButtons.Controls.Add(Me.cmdOk)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 632)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(1128, 56)
        Me.pnlButtons.TabIndex = 12
        '
        'cmdHelp
        '
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.Location = New System.Drawing.Point(19, 3)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(64, 24)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Help"
        '
        'pnlDisplay
        '
        Me.pnlDisplay.Controls.Add(Me.chkDisplayToolBar)
        Me.pnlDisplay.Controls.Add(Me.chkDisplayStatusBar)
        Me.pnlDisplay.Location = New System.Drawing.Point(518, 12)
        Me.pnlDisplay.Name = "pnlDisplay"
        Me.pnlDisplay.Size = New System.Drawing.Size(230, 62)
        Me.pnlDisplay.TabIndex = 13
        '
        'pnlSetup
        '
        Me.pnlSetup.Controls.Add(Me.cboCurrency)
        Me.pnlSetup.Controls.Add(Me.Label6)
        Me.pnlSetup.Controls.Add(Me.Label5)
        Me.pnlSetup.Controls.Add(Me.Label4)
        Me.pnlSetup.Controls.Add(Me.Panel1)
        Me.pnlSetup.Controls.Add(Me.Label3)
        Me.pnlSetup.Controls.Add(Me.Button1)
        Me.pnlSetup.Controls.Add(Me.Label1)
        Me.pnlSetup.Controls.Add(Me.PictureBox1)
        Me.pnlSetup.Controls.Add(Me.lnkSerialPrefix)
        Me.pnlSetup.Controls.Add(Me.txtSerialNumberPrefix)
        Me.pnlSetup.Controls.Add(Me.Label2)
        Me.pnlSetup.Location = New System.Drawing.Point(19, 378)
        Me.pnlSetup.Name = "pnlSetup"
        Me.pnlSetup.Size = New System.Drawing.Size(488, 326)
        Me.pnlSetup.TabIndex = 14
        '
        'cboCurrency
        '
        Me.cboCurrency.Location = New System.Drawing.Point(110, 213)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(96, 21)
        Me.cboCurrency.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 217)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 14)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Default currency"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(455, 31)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "The following options define how certain information is displayed by default in NBS Contract Administrator."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "General Options:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Location = New System.Drawing.Point(19, 139)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 1)
        Me.Panel1.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(458, 41)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "This prefix can be used to uniquely identify that a form originated in your office, or to distinguish between forms issued from branch offices if applicable."
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(308, 240)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Clear all"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(273, 14)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Clear all 'Don't show me again' selections made to date:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(19, 105)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'lnkSerialPrefix
        '
        Me.lnkSerialPrefix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSerialPrefix.Location = New System.Drawing.Point(36, 105)
        Me.lnkSerialPrefix.Name = "lnkSerialPrefix"
        Me.lnkSerialPrefix.Size = New System.Drawing.Size(232, 16)
        Me.lnkSerialPrefix.TabIndex = 16
        Me.lnkSerialPrefix.TabStop = True
        Me.lnkSerialPrefix.Text = "More about using the serial number prefix"
        '
        'lblSetup
        '
        Me.lblSetup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSetup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetup.Location = New System.Drawing.Point(19, 19)
        Me.lblSetup.Name = "lblSetup"
        Me.lblSetup.Size = New System.Drawing.Size(64, 24)
        Me.lblSetup.TabIndex = 15
        Me.lblSetup.Text = "Setup"
        Me.lblSetup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDisplay
        '
        Me.lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplay.Location = New System.Drawing.Point(261, 19)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(64, 24)
        Me.lblDisplay.TabIndex = 16
        Me.lblDisplay.Text = "Display"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogo
        '
        Me.lblLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogo.Location = New System.Drawing.Point(87, 19)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(82, 24)
        Me.lblLogo.TabIndex = 17
        Me.lblLogo.Text = "Form logo"
        Me.lblLogo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFile
        '
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.Location = New System.Drawing.Point(174, 19)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(82, 24)
        Me.lblFile.TabIndex = 18
        Me.lblFile.Text = "File Locations"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLogo
        '
        Me.pnlLogo.Controls.Add(Me.cmdBrowse)
        Me.pnlLogo.Controls.Add(Me.PictureBox2)
        Me.pnlLogo.Controls.Add(Me.Label7)
        Me.pnlLogo.Controls.Add(Me.txtFileLocation)
        Me.pnlLogo.Controls.Add(Me.Label14)
        Me.pnlLogo.Controls.Add(Me.picLogo)
        Me.pnlLogo.Controls.Add(Me.Label13)
        Me.pnlLogo.Controls.Add(Me.rdbLogoCustom)
        Me.pnlLogo.Controls.Add(Me.rdbLogoNoDisplay)
        Me.pnlLogo.Controls.Add(Me.rdbLogoDisplay)
        Me.pnlLogo.Controls.Add(Me.Label12)
        Me.pnlLogo.Controls.Add(Me.Panel2)
        Me.pnlLogo.Controls.Add(Me.lnkCustomLogo)
        Me.pnlLogo.Controls.Add(Me.Label11)
        Me.pnlLogo.Controls.Add(Me.Label10)
        Me.pnlLogo.Controls.Add(Me.Label9)
        Me.pnlLogo.Controls.Add(Me.Label8)
        Me.pnlLogo.Location = New System.Drawing.Point(19, 44)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Size = New System.Drawing.Size(493, 328)
        Me.pnlLogo.TabIndex = 21
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Enabled = False
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(429, 256)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(29, 24)
        Me.cmdBrowse.TabIndex = 37
        Me.cmdBrowse.Text = "..."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 97)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 36
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(458, 46)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'txtFileLocation
        '
        Me.txtFileLocation.BackColor = System.Drawing.Color.White
        Me.txtFileLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileLocation.Enabled = False
        Me.txtFileLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileLocation.Location = New System.Drawing.Point(148, 258)
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.ReadOnly = True
        Me.txtFileLocation.Size = New System.Drawing.Size(273, 20)
        Me.txtFileLocation.TabIndex = 35
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(145, 241)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 14)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "File location:"
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Enabled = False
        Me.picLogo.Location = New System.Drawing.Point(70, 258)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(50, 50)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 33
        Me.picLogo.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(67, 241)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 14)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Preview:"
        '
        'rdbLogoCustom
        '
        Me.rdbLogoCustom.AutoSize = True
        Me.rdbLogoCustom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLogoCustom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLogoCustom.Location = New System.Drawing.Point(19, 220)
        Me.rdbLogoCustom.Name = "rdbLogoCustom"
        Me.rdbLogoCustom.Size = New System.Drawing.Size(132, 18)
        Me.rdbLogoCustom.TabIndex = 31
        Me.rdbLogoCustom.Text = "Display a custom logo:"
        Me.rdbLogoCustom.UseVisualStyleBackColor = True
        '
        'rdbLogoNoDisplay
        '
        Me.rdbLogoNoDisplay.AutoSize = True
        Me.rdbLogoNoDisplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLogoNoDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLogoNoDisplay.Location = New System.Drawing.Point(19, 196)
        Me.rdbLogoNoDisplay.Name = "rdbLogoNoDisplay"
        Me.rdbLogoNoDisplay.Size = New System.Drawing.Size(124, 18)
        Me.rdbLogoNoDisplay.TabIndex = 30
        Me.rdbLogoNoDisplay.Text = "Do not display a logo"
        Me.rdbLogoNoDisplay.UseVisualStyleBackColor = True
        '
        'rdbLogoDisplay
        '
        Me.rdbLogoDisplay.AutoSize = True
        Me.rdbLogoDisplay.Checked = True
        Me.rdbLogoDisplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLogoDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLogoDisplay.Location = New System.Drawing.Point(19, 172)
        Me.rdbLogoDisplay.Name = "rdbLogoDisplay"
        Me.rdbLogoDisplay.Size = New System.Drawing.Size(175, 18)
        Me.rdbLogoDisplay.TabIndex = 29
        Me.rdbLogoDisplay.TabStop = True
        Me.rdbLogoDisplay.Text = "Display the RIBA crest (default)"
        Me.rdbLogoDisplay.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 143)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 16)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Display Options:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel2.Location = New System.Drawing.Point(16, 132)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 1)
        Me.Panel2.TabIndex = 27
        '
        'lnkCustomLogo
        '
        Me.lnkCustomLogo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCustomLogo.Location = New System.Drawing.Point(33, 97)
        Me.lnkCustomLogo.Name = "lnkCustomLogo"
        Me.lnkCustomLogo.Size = New System.Drawing.Size(359, 16)
        Me.lnkCustomLogo.TabIndex = 25
        Me.lnkCustomLogo.TabStop = True
        Me.lnkCustomLogo.Text = "More about displaying a custom logo on forms"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(357, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 14)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "50px."
        Me.Label11.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(340, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 14)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "by"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(309, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 14)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "50px"
        Me.Label9.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(298, 14)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Please note, a custom logo should not exceed dimensions of"
        Me.Label8.Visible = False
        '
        'pnlFile
        '
        Me.pnlFile.Controls.Add(Me.cmdStoreLocation)
        Me.pnlFile.Controls.Add(Me.txtStoreLocation)
        Me.pnlFile.Controls.Add(Me.cmdOutputDirectory)
        Me.pnlFile.Controls.Add(Me.txtOutputDirectory)
        Me.pnlFile.Controls.Add(Me.Label17)
        Me.pnlFile.Controls.Add(Me.Label16)
        Me.pnlFile.Controls.Add(Me.Panel3)
        Me.pnlFile.Controls.Add(Me.PictureBox4)
        Me.pnlFile.Controls.Add(Me.lnkOutputDirectory)
        Me.pnlFile.Controls.Add(Me.PictureBox3)
        Me.pnlFile.Controls.Add(Me.lnkDataStore)
        Me.pnlFile.Controls.Add(Me.Label15)
        Me.pnlFile.Location = New System.Drawing.Point(518, 80)
        Me.pnlFile.Name = "pnlFile"
        Me.pnlFile.Size = New System.Drawing.Size(540, 316)
        Me.pnlFile.TabIndex = 22
        '
        'cmdStoreLocation
        '
        Me.cmdStoreLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStoreLocation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStoreLocation.Location = New System.Drawing.Point(423, 135)
        Me.cmdStoreLocation.Name = "cmdStoreLocation"
        Me.cmdStoreLocation.Size = New System.Drawing.Size(29, 24)
        Me.cmdStoreLocation.TabIndex = 47
        Me.cmdStoreLocation.Text = "..."
        '
        'txtStoreLocation
        '
        Me.txtStoreLocation.BackColor = System.Drawing.Color.White
        Me.txtStoreLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStoreLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStoreLocation.Location = New System.Drawing.Point(142, 137)
        Me.txtStoreLocation.Name = "txtStoreLocation"
        Me.txtStoreLocation.ReadOnly = True
        Me.txtStoreLocation.Size = New System.Drawing.Size(273, 20)
        Me.txtStoreLocation.TabIndex = 46
        '
        'cmdOutputDirectory
        '
        Me.cmdOutputDirectory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOutputDirectory.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOutputDirectory.Location = New System.Drawing.Point(423, 164)
        Me.cmdOutputDirectory.Name = "cmdOutputDirectory"
        Me.cmdOutputDirectory.Size = New System.Drawing.Size(29, 24)
        Me.cmdOutputDirectory.TabIndex = 45
        Me.cmdOutputDirectory.Text = "..."
        '
        'txtOutputDirectory
        '
        Me.txtOutputDirectory.BackColor = System.Drawing.Color.White
        Me.txtOutputDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOutputDirectory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutputDirectory.Location = New System.Drawing.Point(142, 166)
        Me.txtOutputDirectory.Name = "txtOutputDirectory"
        Me.txtOutputDirectory.ReadOnly = True
        Me.txtOutputDirectory.Size = New System.Drawing.Size(273, 20)
        Me.txtOutputDirectory.TabIndex = 44
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(13, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(123, 14)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Default output directory:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 139)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 14)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Data store location:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel3.Location = New System.Drawing.Point(16, 109)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(432, 1)
        Me.Panel3.TabIndex = 41
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(16, 77)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 40
        Me.PictureBox4.TabStop = False
        '
        'lnkOutputDirectory
        '
        Me.lnkOutputDirectory.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOutputDirectory.Location = New System.Drawing.Point(33, 77)
        Me.lnkOutputDirectory.Name = "lnkOutputDirectory"
        Me.lnkOutputDirectory.Size = New System.Drawing.Size(232, 16)
        Me.lnkOutputDirectory.TabIndex = 39
        Me.lnkOutputDirectory.TabStop = True
        Me.lnkOutputDirectory.Text = "More about the default output directory"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(16, 52)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 38
        Me.PictureBox3.TabStop = False
        '
        'lnkDataStore
        '
        Me.lnkDataStore.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDataStore.Location = New System.Drawing.Point(33, 52)
        Me.lnkDataStore.Name = "lnkDataStore"
        Me.lnkDataStore.Size = New System.Drawing.Size(232, 16)
        Me.lnkDataStore.TabIndex = 37
        Me.lnkDataStore.TabStop = True
        Me.lnkDataStore.Text = "More about the data store location"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(458, 46)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "To change a file location, select the browse button and navigate to the desired location on your network or local machine."
        '
        'ofdLogoLocation
        '
        Me.ofdLogoLocation.AddExtension = False
        Me.ofdLogoLocation.Filter = "Image Files (*.bmp, *.gif, *.jpg, *.jpeg, *.png, *.emf, *.wmf)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.emf; *.wmf"
        Me.ofdLogoLocation.InitialDirectory = "c:\"
        Me.ofdLogoLocation.Title = "Logo file location"
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1128, 688)
        Me.Controls.Add(Me.pnlFile)
        Me.Controls.Add(Me.pnlLogo)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblLogo)
        Me.Controls.Add(Me.lblDisplay)
        Me.Controls.Add(Me.lblSetup)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pnlDisplay)
        Me.Controls.Add(Me.pnlSetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlDisplay.ResumeLayout(False)
        Me.pnlSetup.ResumeLayout(False)
        Me.pnlSetup.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLogo.ResumeLayout(False)
        Me.pnlLogo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFile.ResumeLayout(False)
        Me.pnlFile.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
