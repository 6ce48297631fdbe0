<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupDBWiz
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

    Friend WithEvents Wizard1 As ActiproSoftware.Wizard.Wizard
    Friend WithEvents WizardPage1 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents WizardPage2 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents WizardPage3 As ActiproSoftware.Wizard.WizardPage
    Friend WithEvents radNew As System.Windows.Forms.RadioButton
    Friend WithEvents radExisting As System.Windows.Forms.RadioButton
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
    Friend WithEvents pnlAddress As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtLine3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLine2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLine1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlPostalAddress As System.Windows.Forms.Panel
    Friend WithEvents lbl100 As System.Windows.Forms.Label
    Friend WithEvents txtHouseNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtStreet As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCounty As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblExistingBlurb As System.Windows.Forms.Label
    Friend WithEvents lblNewBlurb1 As System.Windows.Forms.Label
    Friend WithEvents lblTopHeading As System.Windows.Forms.Label
    Friend WithEvents lblTopMessage As System.Windows.Forms.Label
    Friend WithEvents lnkNewHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkExistingHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDataStoreHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents cbxSearchIn As System.Windows.Forms.CheckBox
    Friend WithEvents cbxNetworkDrives As System.Windows.Forms.CheckBox
    Friend WithEvents cbxLocalDrives As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDrives As System.Windows.Forms.ComboBox
    Friend WithEvents lbxDBPath As System.Windows.Forms.ListBox
    Public WithEvents cmdBrowseDB As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblMainMsg As System.Windows.Forms.Label
    Friend WithEvents radBrowseExisting As System.Windows.Forms.RadioButton
    Friend WithEvents radSearchExisting As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSearchExistingDesc As System.Windows.Forms.Label
    Friend WithEvents lnkBrowseHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSearchHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMainMsgDesc As System.Windows.Forms.Label
    Friend WithEvents txtExistingLoc As System.Windows.Forms.TextBox
    Friend WithEvents lnkNewGeneralHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNewChooseHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblChooseNew As System.Windows.Forms.Label
    Friend WithEvents lblSearchProgress As System.Windows.Forms.Label
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents btnStopSearch As System.Windows.Forms.Button
    Friend WithEvents chbHideRiba As System.Windows.Forms.CheckBox
    Friend WithEvents lblhideRiba As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlIssuerRole As System.Windows.Forms.Panel
    Friend WithEvents cboOtherRole As System.Windows.Forms.ComboBox
    Friend WithEvents cboDB05Role As System.Windows.Forms.ComboBox
    Friend WithEvents lblOtherRole As System.Windows.Forms.Label
    Friend WithEvents lblDB05Role As System.Windows.Forms.Label
    Friend WithEvents lblIssuerRole As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupDBWiz))
        Me.Wizard1 = New ActiproSoftware.Wizard.Wizard
        Me.WizardPage1 = New ActiproSoftware.Wizard.WizardPage
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lnkDataStoreHelp = New System.Windows.Forms.LinkLabel
        Me.lnkExistingHelp = New System.Windows.Forms.LinkLabel
        Me.lnkNewHelp = New System.Windows.Forms.LinkLabel
        Me.lblTopMessage = New System.Windows.Forms.Label
        Me.lblTopHeading = New System.Windows.Forms.Label
        Me.lblExistingBlurb = New System.Windows.Forms.Label
        Me.lblNewBlurb1 = New System.Windows.Forms.Label
        Me.radNew = New System.Windows.Forms.RadioButton
        Me.radExisting = New System.Windows.Forms.RadioButton
        Me.WizardPage2 = New ActiproSoftware.Wizard.WizardPage
        Me.btnStopSearch = New System.Windows.Forms.Button
        Me.lblSearch = New System.Windows.Forms.Label
        Me.lblSearchProgress = New System.Windows.Forms.Label
        Me.lblChooseNew = New System.Windows.Forms.Label
        Me.lnkNewChooseHelp = New System.Windows.Forms.LinkLabel
        Me.lnkNewGeneralHelp = New System.Windows.Forms.LinkLabel
        Me.txtExistingLoc = New System.Windows.Forms.TextBox
        Me.lblSearchExistingDesc = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.lnkSearchHelp = New System.Windows.Forms.LinkLabel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lnkBrowseHelp = New System.Windows.Forms.LinkLabel
        Me.radSearchExisting = New System.Windows.Forms.RadioButton
        Me.radBrowseExisting = New System.Windows.Forms.RadioButton
        Me.lblMainMsgDesc = New System.Windows.Forms.Label
        Me.lblMainMsg = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.cbxSearchIn = New System.Windows.Forms.CheckBox
        Me.cbxNetworkDrives = New System.Windows.Forms.CheckBox
        Me.cbxLocalDrives = New System.Windows.Forms.CheckBox
        Me.cbxDrives = New System.Windows.Forms.ComboBox
        Me.lbxDBPath = New System.Windows.Forms.ListBox
        Me.cmdBrowseDB = New System.Windows.Forms.Button
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.WizardPage3 = New ActiproSoftware.Wizard.WizardPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.lblhideRiba = New System.Windows.Forms.Label
        Me.chbHideRiba = New System.Windows.Forms.CheckBox
        Me.pnlAddress = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtLine3 = New System.Windows.Forms.TextBox
        Me.txtLine2 = New System.Windows.Forms.TextBox
        Me.txtLine1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnlPostalAddress = New System.Windows.Forms.Panel
        Me.lbl100 = New System.Windows.Forms.Label
        Me.txtHouseNumber = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtStreet = New System.Windows.Forms.TextBox
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.txtPostCode = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCounty = New System.Windows.Forms.TextBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnlIssuerRole = New System.Windows.Forms.Panel
        Me.lblIssuerRole = New System.Windows.Forms.Label
        Me.cboOtherRole = New System.Windows.Forms.ComboBox
        Me.cboDB05Role = New System.Windows.Forms.ComboBox
        Me.lblOtherRole = New System.Windows.Forms.Label
        Me.lblDB05Role = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTelephone = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Wizard1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddress.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlPostalAddress.SuspendLayout()
        Me.pnlIssuerRole.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.BackButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.BackColor = System.Drawing.Color.White
        Me.Wizard1.ButtonAreaBackColor = System.Drawing.Color.White
        Me.Wizard1.ButtonFlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Wizard1.CancelButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.Controls.Add(Me.WizardPage1)
        Me.Wizard1.Controls.Add(Me.WizardPage2)
        Me.Wizard1.Controls.Add(Me.WizardPage3)
        Me.Wizard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wizard1.FinishButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Wizard1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Wizard1.HeaderImage = CType(resources.GetObject("Wizard1.HeaderImage"), System.Drawing.Image)
        Me.Wizard1.HelpButtonWidth = 0
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.NextButtonBackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.PageCaptionColor = System.Drawing.Color.White
        Me.Wizard1.PageCaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wizard1.PageDescriptionColor = System.Drawing.Color.White
        Me.Wizard1.PageDescriptionFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wizard1.Pages.AddRange(New ActiproSoftware.Wizard.WizardPage() {Me.WizardPage1, Me.WizardPage2, Me.WizardPage3})
        Me.Wizard1.Size = New System.Drawing.Size(674, 532)
        Me.Wizard1.TabIndex = 0
        '
        'WizardPage1
        '
        Me.WizardPage1.Controls.Add(Me.PictureBox3)
        Me.WizardPage1.Controls.Add(Me.PictureBox2)
        Me.WizardPage1.Controls.Add(Me.PictureBox1)
        Me.WizardPage1.Controls.Add(Me.lnkDataStoreHelp)
        Me.WizardPage1.Controls.Add(Me.lnkExistingHelp)
        Me.WizardPage1.Controls.Add(Me.lnkNewHelp)
        Me.WizardPage1.Controls.Add(Me.lblTopMessage)
        Me.WizardPage1.Controls.Add(Me.lblTopHeading)
        Me.WizardPage1.Controls.Add(Me.lblExistingBlurb)
        Me.WizardPage1.Controls.Add(Me.lblNewBlurb1)
        Me.WizardPage1.Controls.Add(Me.radNew)
        Me.WizardPage1.Controls.Add(Me.radExisting)
        Me.WizardPage1.Location = New System.Drawing.Point(17, 76)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Size = New System.Drawing.Size(640, 401)
        Me.WizardPage1.TabIndex = 13
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(20, 209)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 19
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(20, 139)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'lnkDataStoreHelp
        '
        Me.lnkDataStoreHelp.Location = New System.Drawing.Point(20, 50)
        Me.lnkDataStoreHelp.Name = "lnkDataStoreHelp"
        Me.lnkDataStoreHelp.Size = New System.Drawing.Size(300, 16)
        Me.lnkDataStoreHelp.TabIndex = 16
        Me.lnkDataStoreHelp.TabStop = True
        Me.lnkDataStoreHelp.Text = "DataStoreHelp"
        '
        'lnkExistingHelp
        '
        Me.lnkExistingHelp.Location = New System.Drawing.Point(38, 139)
        Me.lnkExistingHelp.Name = "lnkExistingHelp"
        Me.lnkExistingHelp.Size = New System.Drawing.Size(300, 16)
        Me.lnkExistingHelp.TabIndex = 15
        Me.lnkExistingHelp.TabStop = True
        Me.lnkExistingHelp.Text = "ExistingHelp"
        '
        'lnkNewHelp
        '
        Me.lnkNewHelp.Location = New System.Drawing.Point(38, 209)
        Me.lnkNewHelp.Name = "lnkNewHelp"
        Me.lnkNewHelp.Size = New System.Drawing.Size(300, 16)
        Me.lnkNewHelp.TabIndex = 14
        Me.lnkNewHelp.TabStop = True
        Me.lnkNewHelp.Text = "NewHelp"
        '
        'lblTopMessage
        '
        Me.lblTopMessage.Location = New System.Drawing.Point(1, 18)
        Me.lblTopMessage.Name = "lblTopMessage"
        Me.lblTopMessage.Size = New System.Drawing.Size(640, 32)
        Me.lblTopMessage.TabIndex = 13
        Me.lblTopMessage.Text = "TopMessage"
        '
        'lblTopHeading
        '
        Me.lblTopHeading.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopHeading.Location = New System.Drawing.Point(2, 0)
        Me.lblTopHeading.Name = "lblTopHeading"
        Me.lblTopHeading.Size = New System.Drawing.Size(600, 16)
        Me.lblTopHeading.TabIndex = 12
        Me.lblTopHeading.Text = "TopHeading"
        '
        'lblExistingBlurb
        '
        Me.lblExistingBlurb.Location = New System.Drawing.Point(19, 108)
        Me.lblExistingBlurb.Name = "lblExistingBlurb"
        Me.lblExistingBlurb.Size = New System.Drawing.Size(600, 32)
        Me.lblExistingBlurb.TabIndex = 11
        Me.lblExistingBlurb.Text = "ExistingBlurb"
        '
        'lblNewBlurb1
        '
        Me.lblNewBlurb1.Location = New System.Drawing.Point(19, 190)
        Me.lblNewBlurb1.Name = "lblNewBlurb1"
        Me.lblNewBlurb1.Size = New System.Drawing.Size(600, 16)
        Me.lblNewBlurb1.TabIndex = 10
        Me.lblNewBlurb1.Text = "NewBlurb"
        '
        'radNew
        '
        Me.radNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radNew.Location = New System.Drawing.Point(3, 171)
        Me.radNew.Name = "radNew"
        Me.radNew.Size = New System.Drawing.Size(300, 18)
        Me.radNew.TabIndex = 9
        Me.radNew.Text = "Create a new data store"
        '
        'radExisting
        '
        Me.radExisting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radExisting.Location = New System.Drawing.Point(3, 90)
        Me.radExisting.Name = "radExisting"
        Me.radExisting.Size = New System.Drawing.Size(300, 18)
        Me.radExisting.TabIndex = 8
        Me.radExisting.Text = "Use an existing data store"
        '
        'WizardPage2
        '
        Me.WizardPage2.Controls.Add(Me.btnStopSearch)
        Me.WizardPage2.Controls.Add(Me.lblSearch)
        Me.WizardPage2.Controls.Add(Me.lblSearchProgress)
        Me.WizardPage2.Controls.Add(Me.lblChooseNew)
        Me.WizardPage2.Controls.Add(Me.lnkNewChooseHelp)
        Me.WizardPage2.Controls.Add(Me.lnkNewGeneralHelp)
        Me.WizardPage2.Controls.Add(Me.txtExistingLoc)
        Me.WizardPage2.Controls.Add(Me.lblSearchExistingDesc)
        Me.WizardPage2.Controls.Add(Me.PictureBox5)
        Me.WizardPage2.Controls.Add(Me.lnkSearchHelp)
        Me.WizardPage2.Controls.Add(Me.PictureBox4)
        Me.WizardPage2.Controls.Add(Me.lnkBrowseHelp)
        Me.WizardPage2.Controls.Add(Me.radSearchExisting)
        Me.WizardPage2.Controls.Add(Me.radBrowseExisting)
        Me.WizardPage2.Controls.Add(Me.lblMainMsgDesc)
        Me.WizardPage2.Controls.Add(Me.lblMainMsg)
        Me.WizardPage2.Controls.Add(Me.btnSearch)
        Me.WizardPage2.Controls.Add(Me.cbxSearchIn)
        Me.WizardPage2.Controls.Add(Me.cbxNetworkDrives)
        Me.WizardPage2.Controls.Add(Me.cbxLocalDrives)
        Me.WizardPage2.Controls.Add(Me.cbxDrives)
        Me.WizardPage2.Controls.Add(Me.lbxDBPath)
        Me.WizardPage2.Controls.Add(Me.cmdBrowseDB)
        Me.WizardPage2.Controls.Add(Me.txtLocation)
        Me.WizardPage2.Controls.Add(Me.cmdBrowse)
        Me.WizardPage2.Location = New System.Drawing.Point(17, 76)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Size = New System.Drawing.Size(640, 401)
        Me.WizardPage2.TabIndex = 14
        '
        'btnStopSearch
        '
        Me.btnStopSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStopSearch.Location = New System.Drawing.Point(540, 302)
        Me.btnStopSearch.Name = "btnStopSearch"
        Me.btnStopSearch.Size = New System.Drawing.Size(78, 21)
        Me.btnStopSearch.TabIndex = 50
        Me.btnStopSearch.Text = "Stop"
        Me.btnStopSearch.Visible = False
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.ForeColor = System.Drawing.Color.DimGray
        Me.lblSearch.Location = New System.Drawing.Point(20, 226)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(70, 16)
        Me.lblSearch.TabIndex = 49
        '
        'lblSearchProgress
        '
        Me.lblSearchProgress.ForeColor = System.Drawing.Color.DimGray
        Me.lblSearchProgress.Location = New System.Drawing.Point(92, 226)
        Me.lblSearchProgress.Name = "lblSearchProgress"
        Me.lblSearchProgress.Size = New System.Drawing.Size(532, 16)
        Me.lblSearchProgress.TabIndex = 48
        '
        'lblChooseNew
        '
        Me.lblChooseNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChooseNew.Location = New System.Drawing.Point(1, 117)
        Me.lblChooseNew.Name = "lblChooseNew"
        Me.lblChooseNew.Size = New System.Drawing.Size(344, 16)
        Me.lblChooseNew.TabIndex = 47
        Me.lblChooseNew.Text = "Choose a data store location"
        '
        'lnkNewChooseHelp
        '
        Me.lnkNewChooseHelp.Location = New System.Drawing.Point(20, 165)
        Me.lnkNewChooseHelp.Name = "lnkNewChooseHelp"
        Me.lnkNewChooseHelp.Size = New System.Drawing.Size(248, 16)
        Me.lnkNewChooseHelp.TabIndex = 46
        Me.lnkNewChooseHelp.TabStop = True
        Me.lnkNewChooseHelp.Text = "More about choosing a data store location"
        '
        'lnkNewGeneralHelp
        '
        Me.lnkNewGeneralHelp.Location = New System.Drawing.Point(20, 86)
        Me.lnkNewGeneralHelp.Name = "lnkNewGeneralHelp"
        Me.lnkNewGeneralHelp.Size = New System.Drawing.Size(256, 16)
        Me.lnkNewGeneralHelp.TabIndex = 45
        Me.lnkNewGeneralHelp.TabStop = True
        Me.lnkNewGeneralHelp.Text = "More about data stores"
        '
        'txtExistingLoc
        '
        Me.txtExistingLoc.BackColor = System.Drawing.Color.White
        Me.txtExistingLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExistingLoc.Location = New System.Drawing.Point(22, 69)
        Me.txtExistingLoc.Name = "txtExistingLoc"
        Me.txtExistingLoc.ReadOnly = True
        Me.txtExistingLoc.Size = New System.Drawing.Size(558, 20)
        Me.txtExistingLoc.TabIndex = 44
        '
        'lblSearchExistingDesc
        '
        Me.lblSearchExistingDesc.Location = New System.Drawing.Point(20, 147)
        Me.lblSearchExistingDesc.Name = "lblSearchExistingDesc"
        Me.lblSearchExistingDesc.Size = New System.Drawing.Size(635, 32)
        Me.lblSearchExistingDesc.TabIndex = 43
        Me.lblSearchExistingDesc.Text = "Search Existing Description"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(21, 300)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.TabIndex = 42
        Me.PictureBox5.TabStop = False
        '
        'lnkSearchHelp
        '
        Me.lnkSearchHelp.Location = New System.Drawing.Point(40, 300)
        Me.lnkSearchHelp.Name = "lnkSearchHelp"
        Me.lnkSearchHelp.Size = New System.Drawing.Size(300, 16)
        Me.lnkSearchHelp.TabIndex = 41
        Me.lnkSearchHelp.TabStop = True
        Me.lnkSearchHelp.Text = "Search Help"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(21, 96)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 40
        Me.PictureBox4.TabStop = False
        '
        'lnkBrowseHelp
        '
        Me.lnkBrowseHelp.Location = New System.Drawing.Point(40, 96)
        Me.lnkBrowseHelp.Name = "lnkBrowseHelp"
        Me.lnkBrowseHelp.Size = New System.Drawing.Size(300, 16)
        Me.lnkBrowseHelp.TabIndex = 39
        Me.lnkBrowseHelp.TabStop = True
        Me.lnkBrowseHelp.Text = "Browse Help"
        '
        'radSearchExisting
        '
        Me.radSearchExisting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSearchExisting.Location = New System.Drawing.Point(4, 128)
        Me.radSearchExisting.Name = "radSearchExisting"
        Me.radSearchExisting.Size = New System.Drawing.Size(216, 18)
        Me.radSearchExisting.TabIndex = 38
        Me.radSearchExisting.Text = "Search for an existing data store"
        '
        'radBrowseExisting
        '
        Me.radBrowseExisting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radBrowseExisting.Location = New System.Drawing.Point(4, 45)
        Me.radBrowseExisting.Name = "radBrowseExisting"
        Me.radBrowseExisting.Size = New System.Drawing.Size(256, 18)
        Me.radBrowseExisting.TabIndex = 37
        Me.radBrowseExisting.Text = "Browse to an existing data store"
        Me.radBrowseExisting.Checked = True
        '
        'lblMainMsgDesc
        '
        Me.lblMainMsgDesc.Location = New System.Drawing.Point(1, 17)
        Me.lblMainMsgDesc.Name = "lblMainMsgDesc"
        Me.lblMainMsgDesc.Size = New System.Drawing.Size(650, 16)
        Me.lblMainMsgDesc.TabIndex = 36
        Me.lblMainMsgDesc.Text = "Main message description"
        '
        'lblMainMsg
        '
        Me.lblMainMsg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainMsg.Location = New System.Drawing.Point(2, 0)
        Me.lblMainMsg.Name = "lblMainMsg"
        Me.lblMainMsg.Size = New System.Drawing.Size(592, 16)
        Me.lblMainMsg.TabIndex = 35
        Me.lblMainMsg.Text = "Main message"
        '
        'btnSearch
        '
        Me.btnSearch.Enabled = False
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Location = New System.Drawing.Point(540, 302)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(78, 21)
        Me.btnSearch.TabIndex = 34
        Me.btnSearch.Text = "Search"
        '
        'cbxSearchIn
        '
        Me.cbxSearchIn.Enabled = False
        Me.cbxSearchIn.Location = New System.Drawing.Point(22, 206)
        Me.cbxSearchIn.Name = "cbxSearchIn"
        Me.cbxSearchIn.Size = New System.Drawing.Size(168, 16)
        Me.cbxSearchIn.TabIndex = 33
        Me.cbxSearchIn.Text = "Search in a specific location:"
        '
        'cbxNetworkDrives
        '
        Me.cbxNetworkDrives.Enabled = False
        Me.cbxNetworkDrives.Location = New System.Drawing.Point(320, 48)
        Me.cbxNetworkDrives.Name = "cbxNetworkDrives"
        Me.cbxNetworkDrives.Size = New System.Drawing.Size(248, 16)
        Me.cbxNetworkDrives.TabIndex = 32
        Me.cbxNetworkDrives.Text = "Search network drives"
        '
        'cbxLocalDrives
        '
        Me.cbxLocalDrives.Enabled = False
        Me.cbxLocalDrives.Location = New System.Drawing.Point(22, 185)
        Me.cbxLocalDrives.Name = "cbxLocalDrives"
        Me.cbxLocalDrives.Size = New System.Drawing.Size(264, 16)
        Me.cbxLocalDrives.TabIndex = 31
        Me.cbxLocalDrives.Text = "Search in local drives"
        '
        'cbxDrives
        '
        Me.cbxDrives.BackColor = System.Drawing.Color.White
        Me.cbxDrives.Enabled = False
        Me.cbxDrives.Location = New System.Drawing.Point(193, 202)
        Me.cbxDrives.Name = "cbxDrives"
        Me.cbxDrives.Size = New System.Drawing.Size(248, 22)
        Me.cbxDrives.TabIndex = 30
        '
        'lbxDBPath
        '
        Me.lbxDBPath.BackColor = System.Drawing.Color.White
        Me.lbxDBPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbxDBPath.Enabled = False
        Me.lbxDBPath.ItemHeight = 14
        Me.lbxDBPath.Location = New System.Drawing.Point(22, 248)
        Me.lbxDBPath.Name = "lbxDBPath"
        Me.lbxDBPath.Size = New System.Drawing.Size(596, 44)
        Me.lbxDBPath.TabIndex = 29
        '
        'cmdBrowseDB
        '
        Me.cmdBrowseDB.BackColor = System.Drawing.Color.White
        Me.cmdBrowseDB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowseDB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseDB.Location = New System.Drawing.Point(582, 69)
        Me.cmdBrowseDB.Name = "cmdBrowseDB"
        Me.cmdBrowseDB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseDB.Size = New System.Drawing.Size(32, 20)
        Me.cmdBrowseDB.TabIndex = 28
        Me.cmdBrowseDB.Text = "..."
        Me.cmdBrowseDB.UseVisualStyleBackColor = False
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.Color.White
        Me.txtLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLocation.Location = New System.Drawing.Point(3, 139)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(596, 20)
        Me.txtLocation.TabIndex = 23
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.Color.White
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(605, 139)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(32, 20)
        Me.cmdBrowse.TabIndex = 22
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'WizardPage3
        '
        Me.WizardPage3.Controls.Add(Me.Panel2)
        Me.WizardPage3.Controls.Add(Me.PictureBox6)
        Me.WizardPage3.Controls.Add(Me.lblhideRiba)
        Me.WizardPage3.Controls.Add(Me.chbHideRiba)
        Me.WizardPage3.Controls.Add(Me.pnlAddress)
        Me.WizardPage3.Controls.Add(Me.Label1)
        Me.WizardPage3.Controls.Add(Me.Label2)
        Me.WizardPage3.Controls.Add(Me.txtCompanyName)
        Me.WizardPage3.Controls.Add(Me.txtFax)
        Me.WizardPage3.Controls.Add(Me.Label4)
        Me.WizardPage3.Controls.Add(Me.txtTelephone)
        Me.WizardPage3.Controls.Add(Me.Label16)
        Me.WizardPage3.Location = New System.Drawing.Point(17, 76)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.Size = New System.Drawing.Size(640, 401)
        Me.WizardPage3.TabIndex = 15
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtNotes)
        Me.Panel2.Location = New System.Drawing.Point(502, 75)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(138, 323)
        Me.Panel2.TabIndex = 40
        '
        'txtNotes
        '
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.Location = New System.Drawing.Point(0, 0)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(136, 321)
        Me.txtNotes.TabIndex = 33
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(59, 49)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.TabIndex = 39
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'lblhideRiba
        '
        Me.lblhideRiba.Location = New System.Drawing.Point(91, 50)
        Me.lblhideRiba.Name = "lblhideRiba"
        Me.lblhideRiba.Size = New System.Drawing.Size(183, 15)
        Me.lblhideRiba.TabIndex = 38
        Me.lblhideRiba.Text = "Hide RIBA crest on all forms"
        Me.lblhideRiba.Visible = False
        '
        'chbHideRiba
        '
        Me.chbHideRiba.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chbHideRiba.Location = New System.Drawing.Point(81, 44)
        Me.chbHideRiba.Name = "chbHideRiba"
        Me.chbHideRiba.Size = New System.Drawing.Size(16, 24)
        Me.chbHideRiba.TabIndex = 37
        Me.chbHideRiba.Visible = False
        '
        'pnlAddress
        '
        Me.pnlAddress.BackColor = System.Drawing.Color.White
        Me.pnlAddress.Controls.Add(Me.Panel1)
        Me.pnlAddress.Controls.Add(Me.pnlPostalAddress)
        Me.pnlAddress.Controls.Add(Me.pnlIssuerRole)
        Me.pnlAddress.Location = New System.Drawing.Point(0, 75)
        Me.pnlAddress.Name = "pnlAddress"
        Me.pnlAddress.Size = New System.Drawing.Size(496, 324)
        Me.pnlAddress.TabIndex = 32
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtLine3)
        Me.Panel1.Controls.Add(Me.txtLine2)
        Me.Panel1.Controls.Add(Me.txtLine1)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Location = New System.Drawing.Point(0, 202)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(496, 124)
        Me.Panel1.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(16, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(224, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Form Address"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 81)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 16)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Line 3"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Line 2"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Line 1"
        '
        'txtLine3
        '
        Me.txtLine3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLine3.Location = New System.Drawing.Point(120, 81)
        Me.txtLine3.MaxLength = 30
        Me.txtLine3.Name = "txtLine3"
        Me.txtLine3.Size = New System.Drawing.Size(120, 20)
        Me.txtLine3.TabIndex = 2
        '
        'txtLine2
        '
        Me.txtLine2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLine2.Location = New System.Drawing.Point(120, 57)
        Me.txtLine2.MaxLength = 30
        Me.txtLine2.Name = "txtLine2"
        Me.txtLine2.Size = New System.Drawing.Size(120, 20)
        Me.txtLine2.TabIndex = 1
        '
        'txtLine1
        '
        Me.txtLine1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLine1.Location = New System.Drawing.Point(120, 33)
        Me.txtLine1.MaxLength = 30
        Me.txtLine1.Name = "txtLine1"
        Me.txtLine1.Size = New System.Drawing.Size(120, 20)
        Me.txtLine1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(272, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 40)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "This address will be inserted on relevant form headers"
        '
        'pnlPostalAddress
        '
        Me.pnlPostalAddress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlPostalAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPostalAddress.Controls.Add(Me.lbl100)
        Me.pnlPostalAddress.Controls.Add(Me.txtHouseNumber)
        Me.pnlPostalAddress.Controls.Add(Me.Label5)
        Me.pnlPostalAddress.Controls.Add(Me.Label12)
        Me.pnlPostalAddress.Controls.Add(Me.txtStreet)
        Me.pnlPostalAddress.Controls.Add(Me.txtCountry)
        Me.pnlPostalAddress.Controls.Add(Me.txtPostCode)
        Me.pnlPostalAddress.Controls.Add(Me.Label9)
        Me.pnlPostalAddress.Controls.Add(Me.Label10)
        Me.pnlPostalAddress.Controls.Add(Me.txtCounty)
        Me.pnlPostalAddress.Controls.Add(Me.txtCity)
        Me.pnlPostalAddress.Controls.Add(Me.Label7)
        Me.pnlPostalAddress.Controls.Add(Me.Label8)
        Me.pnlPostalAddress.Location = New System.Drawing.Point(0, 93)
        Me.pnlPostalAddress.Name = "pnlPostalAddress"
        Me.pnlPostalAddress.Size = New System.Drawing.Size(494, 106)
        Me.pnlPostalAddress.TabIndex = 0
        '
        'lbl100
        '
        Me.lbl100.Location = New System.Drawing.Point(16, 28)
        Me.lbl100.Name = "lbl100"
        Me.lbl100.Size = New System.Drawing.Size(72, 16)
        Me.lbl100.TabIndex = 19
        Me.lbl100.Text = "Number"
        '
        'txtHouseNumber
        '
        Me.txtHouseNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHouseNumber.Location = New System.Drawing.Point(120, 28)
        Me.txtHouseNumber.MaxLength = 30
        Me.txtHouseNumber.Name = "txtHouseNumber"
        Me.txtHouseNumber.Size = New System.Drawing.Size(120, 20)
        Me.txtHouseNumber.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(16, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Postal Address"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Street"
        '
        'txtStreet
        '
        Me.txtStreet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStreet.Location = New System.Drawing.Point(120, 52)
        Me.txtStreet.MaxLength = 30
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(120, 20)
        Me.txtStreet.TabIndex = 1
        '
        'txtCountry
        '
        Me.txtCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCountry.Location = New System.Drawing.Point(344, 52)
        Me.txtCountry.MaxLength = 30
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(120, 20)
        Me.txtCountry.TabIndex = 4
        '
        'txtPostCode
        '
        Me.txtPostCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostCode.Location = New System.Drawing.Point(344, 76)
        Me.txtPostCode.MaxLength = 8
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(120, 20)
        Me.txtPostCode.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(272, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Country"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(272, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Post code"
        '
        'txtCounty
        '
        Me.txtCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCounty.Location = New System.Drawing.Point(344, 28)
        Me.txtCounty.MaxLength = 30
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Size = New System.Drawing.Size(120, 20)
        Me.txtCounty.TabIndex = 3
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Location = New System.Drawing.Point(120, 76)
        Me.txtCity.MaxLength = 30
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(120, 20)
        Me.txtCity.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(272, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "County"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "City/Town"
        '
        'pnlIssuerRole
        '
        Me.pnlIssuerRole.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlIssuerRole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIssuerRole.Controls.Add(Me.lblIssuerRole)
        Me.pnlIssuerRole.Controls.Add(Me.cboOtherRole)
        Me.pnlIssuerRole.Controls.Add(Me.cboDB05Role)
        Me.pnlIssuerRole.Controls.Add(Me.lblOtherRole)
        Me.pnlIssuerRole.Controls.Add(Me.lblDB05Role)
        Me.pnlIssuerRole.Location = New System.Drawing.Point(1, 2)
        Me.pnlIssuerRole.Name = "pnlIssuerRole"
        Me.pnlIssuerRole.Size = New System.Drawing.Size(493, 85)
        Me.pnlIssuerRole.TabIndex = 45
        '
        'lblIssuerRole
        '
        Me.lblIssuerRole.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuerRole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.lblIssuerRole.Location = New System.Drawing.Point(15, 6)
        Me.lblIssuerRole.Name = "lblIssuerRole"
        Me.lblIssuerRole.Size = New System.Drawing.Size(224, 16)
        Me.lblIssuerRole.TabIndex = 50
        Me.lblIssuerRole.Text = "Issuer role"
        '
        'cboOtherRole
        '
        Me.cboOtherRole.FormattingEnabled = True
        Me.cboOtherRole.Location = New System.Drawing.Point(137, 53)
        Me.cboOtherRole.Name = "cboOtherRole"
        Me.cboOtherRole.Size = New System.Drawing.Size(156, 22)
        Me.cboOtherRole.TabIndex = 49
        '
        'cboDB05Role
        '
        Me.cboDB05Role.FormattingEnabled = True
        Me.cboDB05Role.Location = New System.Drawing.Point(137, 25)
        Me.cboDB05Role.Name = "cboDB05Role"
        Me.cboDB05Role.Size = New System.Drawing.Size(156, 22)
        Me.cboDB05Role.TabIndex = 48
        '
        'lblOtherRole
        '
        Me.lblOtherRole.Location = New System.Drawing.Point(16, 55)
        Me.lblOtherRole.Name = "lblOtherRole"
        Me.lblOtherRole.Size = New System.Drawing.Size(115, 16)
        Me.lblOtherRole.TabIndex = 47
        Me.lblOtherRole.Text = "For all other contracts"
        '
        'lblDB05Role
        '
        Me.lblDB05Role.Location = New System.Drawing.Point(16, 29)
        Me.lblDB05Role.Name = "lblDB05Role"
        Me.lblDB05Role.Size = New System.Drawing.Size(115, 16)
        Me.lblDB05Role.TabIndex = 45
        Me.lblDB05Role.Text = "For DB contracts"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(280, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Fax"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(280, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Telephone"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompanyName.Location = New System.Drawing.Point(128, 16)
        Me.txtCompanyName.MaxLength = 40
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(120, 20)
        Me.txtCompanyName.TabIndex = 26
        '
        'txtFax
        '
        Me.txtFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFax.Location = New System.Drawing.Point(352, 44)
        Me.txtFax.MaxLength = 15
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(120, 20)
        Me.txtFax.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 16)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Company Name*"
        '
        'txtTelephone
        '
        Me.txtTelephone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelephone.Location = New System.Drawing.Point(352, 16)
        Me.txtTelephone.MaxLength = 15
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(120, 20)
        Me.txtTelephone.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(502, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 24)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "Notes"
        '
        'frmSetupDBWiz
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(674, 532)
        Me.Controls.Add(Me.Wizard1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetupDBWiz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSetup"
        Me.Wizard1.ResumeLayout(False)
        Me.Wizard1.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage2.ResumeLayout(False)
        Me.WizardPage2.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage3.ResumeLayout(False)
        Me.WizardPage3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddress.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlPostalAddress.ResumeLayout(False)
        Me.pnlPostalAddress.PerformLayout()
        Me.pnlIssuerRole.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
