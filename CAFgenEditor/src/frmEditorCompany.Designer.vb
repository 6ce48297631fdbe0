Partial Class frmEditorCompany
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

    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlToolbar As System.Windows.Forms.Panel
    Friend WithEvents pnlMainInner As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlAddress As System.Windows.Forms.Panel
    Friend WithEvents pnlPostalAddress As System.Windows.Forms.Panel
    Friend WithEvents pnlFormAddress As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlMainInnerTop As System.Windows.Forms.Panel
    Friend WithEvents pnlSubContacts As System.Windows.Forms.Panel
    Friend WithEvents pnlCompanyDetails As System.Windows.Forms.Panel
    Friend WithEvents pnlNotes As System.Windows.Forms.Panel
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCounty As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
    Friend WithEvents txtStreet As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtHouseNumber As System.Windows.Forms.TextBox
    Friend WithEvents lbl100 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtLine3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLine2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLine1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents chkHideBRIROVIO As System.Windows.Forms.CheckBox
    Friend WithEvents lblHideBrirovio As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgdContacts As System.Windows.Forms.DataGrid
    Friend WithEvents pnlIssuerRole As System.Windows.Forms.Panel
    Friend WithEvents lblOtherRole As System.Windows.Forms.Label
    Friend WithEvents lblDB05Role As System.Windows.Forms.Label
    Friend WithEvents cboOtherRole As System.Windows.Forms.ComboBox
    Friend WithEvents cboDB05Role As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAddRole As SynoNia.CAFgen_Button
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblIssuerRole As System.Windows.Forms.Label
    Friend WithEvents lblFormAdd As System.Windows.Forms.Label
    Friend WithEvents lblPostalAdd As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents roles As System.Windows.Forms.CheckedListBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorCompany))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlMainInner = New System.Windows.Forms.Panel()
        Me.pnlSubContacts = New System.Windows.Forms.Panel()
        Me.dgdContacts = New System.Windows.Forms.DataGrid()
        Me.pnlMainInnerTop = New System.Windows.Forms.Panel()
        Me.pnlCompanyDetails = New System.Windows.Forms.Panel()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.lblHideBrirovio = New System.Windows.Forms.Label()
        Me.chkHideBRIROVIO = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlAddress = New System.Windows.Forms.Panel()
        Me.pnlIssuerRole = New System.Windows.Forms.Panel()
        Me.lblIssuerRole = New System.Windows.Forms.Label()
        Me.cboOtherRole = New System.Windows.Forms.ComboBox()
        Me.cboDB05Role = New System.Windows.Forms.ComboBox()
        Me.lblOtherRole = New System.Windows.Forms.Label()
        Me.lblDB05Role = New System.Windows.Forms.Label()
        Me.pnlFormAddress = New System.Windows.Forms.Panel()
        Me.lblFormAdd = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLine3 = New System.Windows.Forms.TextBox()
        Me.txtLine2 = New System.Windows.Forms.TextBox()
        Me.txtLine1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlPostalAddress = New System.Windows.Forms.Panel()
        Me.lblPostalAdd = New System.Windows.Forms.Label()
        Me.lbl100 = New System.Windows.Forms.Label()
        Me.txtHouseNumber = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtStreet = New System.Windows.Forms.TextBox()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCounty = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.pnlNotes = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.roles = New System.Windows.Forms.CheckedListBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdAddRole = New SynoNia.CAFgen_Button()
        Me.pnlToolbar = New System.Windows.Forms.Panel()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        Me.pnlMainInner.SuspendLayout()
        Me.pnlSubContacts.SuspendLayout()
        CType(Me.dgdContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMainInnerTop.SuspendLayout()
        Me.pnlCompanyDetails.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddress.SuspendLayout()
        Me.pnlIssuerRole.SuspendLayout()
        Me.pnlFormAddress.SuspendLayout()
        Me.pnlPostalAddress.SuspendLayout()
        Me.pnlNotes.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlMainInner)
        Me.pnlMain.Controls.Add(Me.pnlToolbar)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(760, 596)
        Me.pnlMain.TabIndex = 0
        '
        'pnlMainInner
        '
        Me.pnlMainInner.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMainInner.Controls.Add(Me.pnlSubContacts)
        Me.pnlMainInner.Controls.Add(Me.pnlMainInnerTop)
        Me.pnlMainInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMainInner.Location = New System.Drawing.Point(0, 32)
        Me.pnlMainInner.Name = "pnlMainInner"
        Me.pnlMainInner.Size = New System.Drawing.Size(760, 564)
        Me.pnlMainInner.TabIndex = 1
        '
        'pnlSubContacts
        '
        Me.pnlSubContacts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlSubContacts.BackgroundImage = CType(resources.GetObject("pnlSubContacts.BackgroundImage"), System.Drawing.Image)
        Me.pnlSubContacts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlSubContacts.Controls.Add(Me.dgdContacts)
        Me.pnlSubContacts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSubContacts.Location = New System.Drawing.Point(0, 427)
        Me.pnlSubContacts.Name = "pnlSubContacts"
        Me.pnlSubContacts.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.pnlSubContacts.Size = New System.Drawing.Size(760, 137)
        Me.pnlSubContacts.TabIndex = 11
        '
        'dgdContacts
        '
        Me.dgdContacts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgdContacts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgdContacts.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.dgdContacts.CaptionText = "  Contacts"
        Me.dgdContacts.DataMember = ""
        Me.dgdContacts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgdContacts.FlatMode = True
        Me.dgdContacts.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgdContacts.Location = New System.Drawing.Point(1, 0)
        Me.dgdContacts.Name = "dgdContacts"
        Me.dgdContacts.ParentRowsVisible = False
        Me.dgdContacts.Size = New System.Drawing.Size(759, 137)
        Me.dgdContacts.TabIndex = 1
        '
        'pnlMainInnerTop
        '
        Me.pnlMainInnerTop.BackColor = System.Drawing.Color.White
        Me.pnlMainInnerTop.Controls.Add(Me.pnlCompanyDetails)
        Me.pnlMainInnerTop.Controls.Add(Me.pnlNotes)
        Me.pnlMainInnerTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMainInnerTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMainInnerTop.Name = "pnlMainInnerTop"
        Me.pnlMainInnerTop.Size = New System.Drawing.Size(760, 427)
        Me.pnlMainInnerTop.TabIndex = 10
        '
        'pnlCompanyDetails
        '
        Me.pnlCompanyDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlCompanyDetails.Controls.Add(Me.txtEmail)
        Me.pnlCompanyDetails.Controls.Add(Me.Label5)
        Me.pnlCompanyDetails.Controls.Add(Me.PictureBox6)
        Me.pnlCompanyDetails.Controls.Add(Me.lblHideBrirovio)
        Me.pnlCompanyDetails.Controls.Add(Me.chkHideBRIROVIO)
        Me.pnlCompanyDetails.Controls.Add(Me.Label3)
        Me.pnlCompanyDetails.Controls.Add(Me.pnlAddress)
        Me.pnlCompanyDetails.Controls.Add(Me.Label2)
        Me.pnlCompanyDetails.Controls.Add(Me.txtCompanyName)
        Me.pnlCompanyDetails.Controls.Add(Me.txtFax)
        Me.pnlCompanyDetails.Controls.Add(Me.Label1)
        Me.pnlCompanyDetails.Controls.Add(Me.txtTelephone)
        Me.pnlCompanyDetails.Location = New System.Drawing.Point(7, 0)
        Me.pnlCompanyDetails.Name = "pnlCompanyDetails"
        Me.pnlCompanyDetails.Size = New System.Drawing.Size(488, 427)
        Me.pnlCompanyDetails.TabIndex = 9
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Location = New System.Drawing.Point(111, 35)
        Me.txtEmail.MaxLength = 40
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(176, 20)
        Me.txtEmail.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Email"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(320, 59)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.TabIndex = 40
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'lblHideBrirovio
        '
        Me.lblHideBrirovio.Location = New System.Drawing.Point(336, 58)
        Me.lblHideBrirovio.Name = "lblHideBrirovio"
        Me.lblHideBrirovio.Size = New System.Drawing.Size(154, 16)
        Me.lblHideBrirovio.TabIndex = 10
        Me.lblHideBrirovio.Text = "Hide BRIROVIO crest on all forms"
        Me.lblHideBrirovio.Visible = False
        '
        'chkHideBRIROVIO
        '
        Me.chkHideBRIROVIO.BackColor = System.Drawing.Color.Transparent
        Me.chkHideBRIROVIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkHideBRIROVIO.Location = New System.Drawing.Point(304, 53)
        Me.chkHideBRIROVIO.Name = "chkHideBRIROVIO"
        Me.chkHideBRIROVIO.Size = New System.Drawing.Size(16, 24)
        Me.chkHideBRIROVIO.TabIndex = 9
        Me.chkHideBRIROVIO.UseVisualStyleBackColor = False
        Me.chkHideBRIROVIO.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(293, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Fax"
        '
        'pnlAddress
        '
        Me.pnlAddress.BackColor = System.Drawing.Color.White
        Me.pnlAddress.Controls.Add(Me.pnlIssuerRole)
        Me.pnlAddress.Controls.Add(Me.pnlFormAddress)
        Me.pnlAddress.Controls.Add(Me.pnlPostalAddress)
        Me.pnlAddress.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlAddress.Location = New System.Drawing.Point(0, 77)
        Me.pnlAddress.Name = "pnlAddress"
        Me.pnlAddress.Size = New System.Drawing.Size(488, 350)
        Me.pnlAddress.TabIndex = 8
        '
        'pnlIssuerRole
        '
        Me.pnlIssuerRole.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlIssuerRole.Controls.Add(Me.lblIssuerRole)
        Me.pnlIssuerRole.Controls.Add(Me.cboOtherRole)
        Me.pnlIssuerRole.Controls.Add(Me.cboDB05Role)
        Me.pnlIssuerRole.Controls.Add(Me.lblOtherRole)
        Me.pnlIssuerRole.Controls.Add(Me.lblDB05Role)
        Me.pnlIssuerRole.Location = New System.Drawing.Point(1, 7)
        Me.pnlIssuerRole.Name = "pnlIssuerRole"
        Me.pnlIssuerRole.Size = New System.Drawing.Size(488, 79)
        Me.pnlIssuerRole.TabIndex = 4
        '
        'lblIssuerRole
        '
        Me.lblIssuerRole.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuerRole.Location = New System.Drawing.Point(16, 6)
        Me.lblIssuerRole.Name = "lblIssuerRole"
        Me.lblIssuerRole.Size = New System.Drawing.Size(224, 16)
        Me.lblIssuerRole.TabIndex = 50
        Me.lblIssuerRole.Text = "Issuer role"
        '
        'cboOtherRole
        '
        Me.cboOtherRole.FormattingEnabled = True
        Me.cboOtherRole.Location = New System.Drawing.Point(137, 50)
        Me.cboOtherRole.Name = "cboOtherRole"
        Me.cboOtherRole.Size = New System.Drawing.Size(142, 22)
        Me.cboOtherRole.TabIndex = 49
        '
        'cboDB05Role
        '
        Me.cboDB05Role.FormattingEnabled = True
        Me.cboDB05Role.Location = New System.Drawing.Point(137, 22)
        Me.cboDB05Role.Name = "cboDB05Role"
        Me.cboDB05Role.Size = New System.Drawing.Size(142, 22)
        Me.cboDB05Role.TabIndex = 48
        '
        'lblOtherRole
        '
        Me.lblOtherRole.Location = New System.Drawing.Point(16, 52)
        Me.lblOtherRole.Name = "lblOtherRole"
        Me.lblOtherRole.Size = New System.Drawing.Size(115, 16)
        Me.lblOtherRole.TabIndex = 47
        Me.lblOtherRole.Text = "For all other contracts"
        '
        'lblDB05Role
        '
        Me.lblDB05Role.Location = New System.Drawing.Point(16, 26)
        Me.lblDB05Role.Name = "lblDB05Role"
        Me.lblDB05Role.Size = New System.Drawing.Size(115, 16)
        Me.lblDB05Role.TabIndex = 45
        Me.lblDB05Role.Text = "For DB contracts"
        '
        'pnlFormAddress
        '
        Me.pnlFormAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlFormAddress.Controls.Add(Me.lblFormAdd)
        Me.pnlFormAddress.Controls.Add(Me.Label15)
        Me.pnlFormAddress.Controls.Add(Me.Label14)
        Me.pnlFormAddress.Controls.Add(Me.Label13)
        Me.pnlFormAddress.Controls.Add(Me.txtLine3)
        Me.pnlFormAddress.Controls.Add(Me.txtLine2)
        Me.pnlFormAddress.Controls.Add(Me.txtLine1)
        Me.pnlFormAddress.Controls.Add(Me.Label11)
        Me.pnlFormAddress.Location = New System.Drawing.Point(2, 230)
        Me.pnlFormAddress.Name = "pnlFormAddress"
        Me.pnlFormAddress.Size = New System.Drawing.Size(488, 113)
        Me.pnlFormAddress.TabIndex = 2
        '
        'lblFormAdd
        '
        Me.lblFormAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormAdd.Location = New System.Drawing.Point(16, 11)
        Me.lblFormAdd.Name = "lblFormAdd"
        Me.lblFormAdd.Size = New System.Drawing.Size(224, 16)
        Me.lblFormAdd.TabIndex = 25
        Me.lblFormAdd.Text = "Form Address"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 16)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Line 3"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Line 2"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Line 1"
        '
        'txtLine3
        '
        Me.txtLine3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLine3.Location = New System.Drawing.Point(79, 78)
        Me.txtLine3.MaxLength = 80
        Me.txtLine3.Name = "txtLine3"
        Me.txtLine3.Size = New System.Drawing.Size(161, 20)
        Me.txtLine3.TabIndex = 2
        '
        'txtLine2
        '
        Me.txtLine2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLine2.Location = New System.Drawing.Point(79, 54)
        Me.txtLine2.MaxLength = 80
        Me.txtLine2.Name = "txtLine2"
        Me.txtLine2.Size = New System.Drawing.Size(161, 20)
        Me.txtLine2.TabIndex = 1
        '
        'txtLine1
        '
        Me.txtLine1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLine1.Location = New System.Drawing.Point(79, 30)
        Me.txtLine1.MaxLength = 80
        Me.txtLine1.Name = "txtLine1"
        Me.txtLine1.Size = New System.Drawing.Size(161, 20)
        Me.txtLine1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(272, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 40)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "This address will be inserted on relevant form headers"
        '
        'pnlPostalAddress
        '
        Me.pnlPostalAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlPostalAddress.Controls.Add(Me.lblPostalAdd)
        Me.pnlPostalAddress.Controls.Add(Me.lbl100)
        Me.pnlPostalAddress.Controls.Add(Me.txtHouseNumber)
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
        Me.pnlPostalAddress.Location = New System.Drawing.Point(1, 92)
        Me.pnlPostalAddress.Name = "pnlPostalAddress"
        Me.pnlPostalAddress.Size = New System.Drawing.Size(488, 133)
        Me.pnlPostalAddress.TabIndex = 0
        '
        'lblPostalAdd
        '
        Me.lblPostalAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostalAdd.Location = New System.Drawing.Point(16, 14)
        Me.lblPostalAdd.Name = "lblPostalAdd"
        Me.lblPostalAdd.Size = New System.Drawing.Size(224, 16)
        Me.lblPostalAdd.TabIndex = 20
        Me.lblPostalAdd.Text = "Postal Address"
        '
        'lbl100
        '
        Me.lbl100.Location = New System.Drawing.Point(16, 39)
        Me.lbl100.Name = "lbl100"
        Me.lbl100.Size = New System.Drawing.Size(57, 16)
        Me.lbl100.TabIndex = 19
        Me.lbl100.Text = "Number"
        '
        'txtHouseNumber
        '
        Me.txtHouseNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHouseNumber.Location = New System.Drawing.Point(79, 39)
        Me.txtHouseNumber.MaxLength = 30
        Me.txtHouseNumber.Name = "txtHouseNumber"
        Me.txtHouseNumber.Size = New System.Drawing.Size(161, 20)
        Me.txtHouseNumber.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 16)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Street"
        '
        'txtStreet
        '
        Me.txtStreet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStreet.Location = New System.Drawing.Point(79, 63)
        Me.txtStreet.MaxLength = 30
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(161, 20)
        Me.txtStreet.TabIndex = 1
        '
        'txtCountry
        '
        Me.txtCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCountry.Location = New System.Drawing.Point(329, 63)
        Me.txtCountry.MaxLength = 30
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(127, 20)
        Me.txtCountry.TabIndex = 4
        '
        'txtPostCode
        '
        Me.txtPostCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostCode.Location = New System.Drawing.Point(329, 87)
        Me.txtPostCode.MaxLength = 8
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(127, 20)
        Me.txtPostCode.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(267, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Country"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(267, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Post code"
        '
        'txtCounty
        '
        Me.txtCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCounty.Location = New System.Drawing.Point(329, 39)
        Me.txtCounty.MaxLength = 30
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Size = New System.Drawing.Size(127, 20)
        Me.txtCounty.TabIndex = 3
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Location = New System.Drawing.Point(79, 87)
        Me.txtCity.MaxLength = 30
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(161, 20)
        Me.txtCity.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(267, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "County"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "City/Town"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(293, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Telephone"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompanyName.Location = New System.Drawing.Point(111, 9)
        Me.txtCompanyName.MaxLength = 40
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(176, 20)
        Me.txtCompanyName.TabIndex = 0
        '
        'txtFax
        '
        Me.txtFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFax.Location = New System.Drawing.Point(354, 35)
        Me.txtFax.MaxLength = 15
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(120, 20)
        Me.txtFax.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company Name"
        '
        'txtTelephone
        '
        Me.txtTelephone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelephone.Location = New System.Drawing.Point(354, 9)
        Me.txtTelephone.MaxLength = 15
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(120, 20)
        Me.txtTelephone.TabIndex = 3
        '
        'pnlNotes
        '
        Me.pnlNotes.BackColor = System.Drawing.Color.White
        Me.pnlNotes.Controls.Add(Me.Panel3)
        Me.pnlNotes.Controls.Add(Me.Panel2)
        Me.pnlNotes.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlNotes.Location = New System.Drawing.Point(496, 0)
        Me.pnlNotes.Name = "pnlNotes"
        Me.pnlNotes.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlNotes.Size = New System.Drawing.Size(264, 427)
        Me.pnlNotes.TabIndex = 10
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.txtNotes)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(5, 213)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(254, 209)
        Me.Panel3.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Notes"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNotes.Location = New System.Drawing.Point(9, 30)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(231, 163)
        Me.txtNotes.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Panel2.Controls.Add(Me.roles)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.cmdAddRole)
        Me.Panel2.Location = New System.Drawing.Point(6, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(253, 207)
        Me.Panel2.TabIndex = 8
        '
        'roles
        '
        Me.roles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.roles.CheckOnClick = True
        Me.roles.FormattingEnabled = True
        Me.roles.HorizontalScrollbar = True
        Me.roles.Location = New System.Drawing.Point(9, 25)
        Me.roles.Name = "roles"
        Me.roles.Size = New System.Drawing.Size(237, 150)
        Me.roles.TabIndex = 16
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 16)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Roles"
        '
        'cmdAddRole
        '
        Me.cmdAddRole.BackColor = System.Drawing.Color.DimGray
        Me.cmdAddRole.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.cmdAddRole.Caption = "Edit roles"
        Me.cmdAddRole.Elipses = True
        Me.cmdAddRole.IsForMainContractor = False
        Me.cmdAddRole.IsReallyIssued = True
        Me.cmdAddRole.Issued = False
        Me.cmdAddRole.Location = New System.Drawing.Point(9, 178)
        Me.cmdAddRole.Name = "cmdAddRole"
        Me.cmdAddRole.Size = New System.Drawing.Size(73, 20)
        Me.cmdAddRole.TabIndex = 13
        '
        'pnlToolbar
        '
        Me.pnlToolbar.BackColor = System.Drawing.Color.White
        Me.pnlToolbar.Controls.Add(Me.cmdHelp)
        Me.pnlToolbar.Controls.Add(Me.cmdSaveClose)
        Me.pnlToolbar.Controls.Add(Me.cmdClose)
        Me.pnlToolbar.Controls.Add(Me.cmdSave)
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolbar.Location = New System.Drawing.Point(0, 0)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Size = New System.Drawing.Size(760, 32)
        Me.pnlToolbar.TabIndex = 0
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(240, 4)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.cmdHelp.Size = New System.Drawing.Size(58, 24)
        Me.cmdHelp.TabIndex = 6
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSaveClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveClose.Location = New System.Drawing.Point(140, 4)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.cmdSaveClose.Size = New System.Drawing.Size(93, 24)
        Me.cmdSaveClose.TabIndex = 5
        Me.cmdSaveClose.Text = "Save && Close"
        Me.cmdSaveClose.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(75, 4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Padding = New System.Windows.Forms.Padding(5, 2, 5, 2)
        Me.cmdClose.Size = New System.Drawing.Size(59, 24)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(5, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.cmdSave.Size = New System.Drawing.Size(61, 24)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'frmEditorCompany
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(760, 596)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(638, 446)
        Me.Name = "frmEditorCompany"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEditorCompany"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMainInner.ResumeLayout(False)
        Me.pnlSubContacts.ResumeLayout(False)
        CType(Me.dgdContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMainInnerTop.ResumeLayout(False)
        Me.pnlCompanyDetails.ResumeLayout(False)
        Me.pnlCompanyDetails.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddress.ResumeLayout(False)
        Me.pnlIssuerRole.ResumeLayout(False)
        Me.pnlFormAddress.ResumeLayout(False)
        Me.pnlFormAddress.PerformLayout()
        Me.pnlPostalAddress.ResumeLayout(False)
        Me.pnlPostalAddress.PerformLayout()
        Me.pnlNotes.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlToolbar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
