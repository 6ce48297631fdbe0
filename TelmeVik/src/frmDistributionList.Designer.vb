<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDistributionList
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDistributionList))
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.lvRoles = New DataListView.DataListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.DataColumnHeader1 = New DataListView.DataColumnHeader()
        Me.lnkDistributionHelp = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblMW05 = New System.Windows.Forms.Label()
        Me.lblMWD05 = New System.Windows.Forms.Label()
        Me.lblIC05 = New System.Windows.Forms.Label()
        Me.lblICD05 = New System.Windows.Forms.Label()
        Me.lblSBC05 = New System.Windows.Forms.Label()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.pnlMW05 = New System.Windows.Forms.Panel()
        Me.lvFormsMW05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.pnlMWD05 = New System.Windows.Forms.Panel()
        Me.lvFormsMWD05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.pnlIC05 = New System.Windows.Forms.Panel()
        Me.lvFormsIC05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.pnlICD05 = New System.Windows.Forms.Panel()
        Me.lvFormsICD05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.pnlSBC05 = New System.Windows.Forms.Panel()
        Me.lvFormsSBC05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.pnlOther = New System.Windows.Forms.Panel()
        Me.lvFormsOther = New System.Windows.Forms.ListView()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.lblMWSCOT05 = New System.Windows.Forms.Label()
        Me.lblMWDSCOT05 = New System.Windows.Forms.Label()
        Me.lblSBCSCOT05 = New System.Windows.Forms.Label()
        Me.pnlMWSCOT05 = New System.Windows.Forms.Panel()
        Me.lvFormsMWSCOT05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.pnlMWDSCOT05 = New System.Windows.Forms.Panel()
        Me.lvFormsMWDSCOT05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.pnlSBCSCOT05 = New System.Windows.Forms.Panel()
        Me.lvFormsSBCSCOT05 = New System.Windows.Forms.ListView()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.lblDB2005 = New System.Windows.Forms.Label()
        Me.pnlDB2005 = New System.Windows.Forms.Panel()
        Me.lvFormsDB2005 = New System.Windows.Forms.ListView()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMW05.SuspendLayout()
        Me.pnlMWD05.SuspendLayout()
        Me.pnlIC05.SuspendLayout()
        Me.pnlICD05.SuspendLayout()
        Me.pnlSBC05.SuspendLayout()
        Me.pnlOther.SuspendLayout()
        Me.pnlMWSCOT05.SuspendLayout()
        Me.pnlMWDSCOT05.SuspendLayout()
        Me.pnlSBCSCOT05.SuspendLayout()
        Me.pnlDB2005.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Copies"
        Me.ColumnHeader4.Width = 51
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Contract Administration Form"
        Me.ColumnHeader5.Width = 279
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Copies"
        Me.ColumnHeader2.Width = 51
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Contract Administration Form"
        Me.ColumnHeader3.Width = 278
        '
        'lvRoles
        '
        Me.lvRoles.AutoDiscover = False
        Me.lvRoles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvRoles.DataMember = Nothing
        Me.lvRoles.DataSource = Nothing
        Me.lvRoles.FullRowSelect = True
        Me.lvRoles.GridLines = True
        Me.lvRoles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvRoles.HideSelection = False
        Me.lvRoles.Location = New System.Drawing.Point(8, 32)
        Me.lvRoles.MultiSelect = False
        Me.lvRoles.Name = "lvRoles"
        Me.lvRoles.Size = New System.Drawing.Size(176, 312)
        Me.lvRoles.TabIndex = 1
        Me.lvRoles.UseCompatibleStateImageBehavior = False
        Me.lvRoles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Roles"
        Me.ColumnHeader1.Width = 147
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Copies"
        Me.ColumnHeader6.Width = 51
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Contract Administration Form"
        Me.ColumnHeader7.Width = 278
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Location = New System.Drawing.Point(569, 352)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(657, 352)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'DataColumnHeader1
        '
        Me.DataColumnHeader1.Field = "ID"
        Me.DataColumnHeader1.Width = 130
        '
        'lnkDistributionHelp
        '
        Me.lnkDistributionHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDistributionHelp.Location = New System.Drawing.Point(32, 352)
        Me.lnkDistributionHelp.Name = "lnkDistributionHelp"
        Me.lnkDistributionHelp.Size = New System.Drawing.Size(232, 16)
        Me.lnkDistributionHelp.TabIndex = 17
        Me.lnkDistributionHelp.TabStop = True
        Me.lnkDistributionHelp.Text = "More about setting up distribution lists"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 352)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lblMW05
        '
        Me.lblMW05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMW05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblMW05.Location = New System.Drawing.Point(192, 6)
        Me.lblMW05.Name = "lblMW05"
        Me.lblMW05.Size = New System.Drawing.Size(32, 28)
        Me.lblMW05.TabIndex = 19
        Me.lblMW05.Text = "MW"
        Me.lblMW05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMWD05
        '
        Me.lblMWD05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMWD05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblMWD05.Location = New System.Drawing.Point(306, 6)
        Me.lblMWD05.Name = "lblMWD05"
        Me.lblMWD05.Size = New System.Drawing.Size(34, 28)
        Me.lblMWD05.TabIndex = 20
        Me.lblMWD05.Text = "MWD"
        Me.lblMWD05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIC05
        '
        Me.lblIC05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIC05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblIC05.Location = New System.Drawing.Point(426, 6)
        Me.lblIC05.Name = "lblIC05"
        Me.lblIC05.Size = New System.Drawing.Size(29, 28)
        Me.lblIC05.TabIndex = 21
        Me.lblIC05.Text = "IC"
        Me.lblIC05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblICD05
        '
        Me.lblICD05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblICD05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblICD05.Location = New System.Drawing.Point(460, 6)
        Me.lblICD05.Name = "lblICD05"
        Me.lblICD05.Size = New System.Drawing.Size(32, 28)
        Me.lblICD05.TabIndex = 22
        Me.lblICD05.Text = "ICD"
        Me.lblICD05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSBC05
        '
        Me.lblSBC05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSBC05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblSBC05.Location = New System.Drawing.Point(496, 6)
        Me.lblSBC05.Name = "lblSBC05"
        Me.lblSBC05.Size = New System.Drawing.Size(32, 28)
        Me.lblSBC05.TabIndex = 23
        Me.lblSBC05.Text = "SBC"
        Me.lblSBC05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOther
        '
        Me.lblOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOther.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblOther.Location = New System.Drawing.Point(656, 6)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(35, 28)
        Me.lblOther.TabIndex = 24
        Me.lblOther.Text = "Other "
        Me.lblOther.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMW05
        '
        Me.pnlMW05.Controls.Add(Me.lvFormsMW05)
        Me.pnlMW05.Location = New System.Drawing.Point(192, 32)
        Me.pnlMW05.Name = "pnlMW05"
        Me.pnlMW05.Size = New System.Drawing.Size(545, 312)
        Me.pnlMW05.TabIndex = 25
        '
        'lvFormsMW05
        '
        Me.lvFormsMW05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsMW05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvFormsMW05.FullRowSelect = True
        Me.lvFormsMW05.GridLines = True
        Me.lvFormsMW05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsMW05.HideSelection = False
        Me.lvFormsMW05.LabelEdit = True
        Me.lvFormsMW05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsMW05.MultiSelect = False
        Me.lvFormsMW05.Name = "lvFormsMW05"
        Me.lvFormsMW05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsMW05.TabIndex = 3
        Me.lvFormsMW05.UseCompatibleStateImageBehavior = False
        Me.lvFormsMW05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Copies"
        Me.ColumnHeader8.Width = 51
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Contract Administration Form"
        Me.ColumnHeader9.Width = 279
        '
        'pnlMWD05
        '
        Me.pnlMWD05.Controls.Add(Me.lvFormsMWD05)
        Me.pnlMWD05.Location = New System.Drawing.Point(192, 32)
        Me.pnlMWD05.Name = "pnlMWD05"
        Me.pnlMWD05.Size = New System.Drawing.Size(545, 312)
        Me.pnlMWD05.TabIndex = 26
        '
        'lvFormsMWD05
        '
        Me.lvFormsMWD05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsMWD05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lvFormsMWD05.FullRowSelect = True
        Me.lvFormsMWD05.GridLines = True
        Me.lvFormsMWD05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsMWD05.HideSelection = False
        Me.lvFormsMWD05.LabelEdit = True
        Me.lvFormsMWD05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsMWD05.MultiSelect = False
        Me.lvFormsMWD05.Name = "lvFormsMWD05"
        Me.lvFormsMWD05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsMWD05.TabIndex = 3
        Me.lvFormsMWD05.UseCompatibleStateImageBehavior = False
        Me.lvFormsMWD05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Copies"
        Me.ColumnHeader10.Width = 51
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Contract Administration Form"
        Me.ColumnHeader11.Width = 279
        '
        'pnlIC05
        '
        Me.pnlIC05.Controls.Add(Me.lvFormsIC05)
        Me.pnlIC05.Location = New System.Drawing.Point(192, 32)
        Me.pnlIC05.Name = "pnlIC05"
        Me.pnlIC05.Size = New System.Drawing.Size(545, 312)
        Me.pnlIC05.TabIndex = 27
        '
        'lvFormsIC05
        '
        Me.lvFormsIC05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsIC05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13})
        Me.lvFormsIC05.FullRowSelect = True
        Me.lvFormsIC05.GridLines = True
        Me.lvFormsIC05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsIC05.HideSelection = False
        Me.lvFormsIC05.LabelEdit = True
        Me.lvFormsIC05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsIC05.MultiSelect = False
        Me.lvFormsIC05.Name = "lvFormsIC05"
        Me.lvFormsIC05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsIC05.TabIndex = 3
        Me.lvFormsIC05.UseCompatibleStateImageBehavior = False
        Me.lvFormsIC05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Copies"
        Me.ColumnHeader12.Width = 51
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Contract Administration Form"
        Me.ColumnHeader13.Width = 279
        '
        'pnlICD05
        '
        Me.pnlICD05.Controls.Add(Me.lvFormsICD05)
        Me.pnlICD05.Location = New System.Drawing.Point(192, 32)
        Me.pnlICD05.Name = "pnlICD05"
        Me.pnlICD05.Size = New System.Drawing.Size(545, 312)
        Me.pnlICD05.TabIndex = 28
        '
        'lvFormsICD05
        '
        Me.lvFormsICD05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsICD05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14, Me.ColumnHeader15})
        Me.lvFormsICD05.FullRowSelect = True
        Me.lvFormsICD05.GridLines = True
        Me.lvFormsICD05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsICD05.HideSelection = False
        Me.lvFormsICD05.LabelEdit = True
        Me.lvFormsICD05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsICD05.MultiSelect = False
        Me.lvFormsICD05.Name = "lvFormsICD05"
        Me.lvFormsICD05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsICD05.TabIndex = 3
        Me.lvFormsICD05.UseCompatibleStateImageBehavior = False
        Me.lvFormsICD05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Copies"
        Me.ColumnHeader14.Width = 51
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Contract Administration Form"
        Me.ColumnHeader15.Width = 279
        '
        'pnlSBC05
        '
        Me.pnlSBC05.Controls.Add(Me.lvFormsSBC05)
        Me.pnlSBC05.Location = New System.Drawing.Point(192, 32)
        Me.pnlSBC05.Name = "pnlSBC05"
        Me.pnlSBC05.Size = New System.Drawing.Size(545, 312)
        Me.pnlSBC05.TabIndex = 29
        '
        'lvFormsSBC05
        '
        Me.lvFormsSBC05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsSBC05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader17})
        Me.lvFormsSBC05.FullRowSelect = True
        Me.lvFormsSBC05.GridLines = True
        Me.lvFormsSBC05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsSBC05.HideSelection = False
        Me.lvFormsSBC05.LabelEdit = True
        Me.lvFormsSBC05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsSBC05.MultiSelect = False
        Me.lvFormsSBC05.Name = "lvFormsSBC05"
        Me.lvFormsSBC05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsSBC05.TabIndex = 3
        Me.lvFormsSBC05.UseCompatibleStateImageBehavior = False
        Me.lvFormsSBC05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Copies"
        Me.ColumnHeader16.Width = 51
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Contract Administration Form"
        Me.ColumnHeader17.Width = 279
        '
        'pnlOther
        '
        Me.pnlOther.Controls.Add(Me.lvFormsOther)
        Me.pnlOther.Location = New System.Drawing.Point(192, 32)
        Me.pnlOther.Name = "pnlOther"
        Me.pnlOther.Size = New System.Drawing.Size(545, 312)
        Me.pnlOther.TabIndex = 30
        '
        'lvFormsOther
        '
        Me.lvFormsOther.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsOther.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19})
        Me.lvFormsOther.FullRowSelect = True
        Me.lvFormsOther.GridLines = True
        Me.lvFormsOther.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsOther.HideSelection = False
        Me.lvFormsOther.LabelEdit = True
        Me.lvFormsOther.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsOther.MultiSelect = False
        Me.lvFormsOther.Name = "lvFormsOther"
        Me.lvFormsOther.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsOther.TabIndex = 3
        Me.lvFormsOther.UseCompatibleStateImageBehavior = False
        Me.lvFormsOther.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Copies"
        Me.ColumnHeader18.Width = 51
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Contract Administration Form"
        Me.ColumnHeader19.Width = 279
        '
        'lblMWSCOT05
        '
        Me.lblMWSCOT05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMWSCOT05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblMWSCOT05.Location = New System.Drawing.Point(228, 6)
        Me.lblMWSCOT05.Name = "lblMWSCOT05"
        Me.lblMWSCOT05.Size = New System.Drawing.Size(73, 28)
        Me.lblMWSCOT05.TabIndex = 31
        Me.lblMWSCOT05.Text = "MW / SCOT"
        Me.lblMWSCOT05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMWDSCOT05
        '
        Me.lblMWDSCOT05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMWDSCOT05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblMWDSCOT05.Location = New System.Drawing.Point(345, 6)
        Me.lblMWDSCOT05.Name = "lblMWDSCOT05"
        Me.lblMWDSCOT05.Size = New System.Drawing.Size(76, 28)
        Me.lblMWDSCOT05.TabIndex = 32
        Me.lblMWDSCOT05.Text = "MWD / SCOT"
        Me.lblMWDSCOT05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSBCSCOT05
        '
        Me.lblSBCSCOT05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSBCSCOT05.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblSBCSCOT05.Location = New System.Drawing.Point(532, 6)
        Me.lblSBCSCOT05.Name = "lblSBCSCOT05"
        Me.lblSBCSCOT05.Size = New System.Drawing.Size(78, 28)
        Me.lblSBCSCOT05.TabIndex = 33
        Me.lblSBCSCOT05.Text = "SBC / SCOT"
        Me.lblSBCSCOT05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMWSCOT05
        '
        Me.pnlMWSCOT05.Controls.Add(Me.lvFormsMWSCOT05)
        Me.pnlMWSCOT05.Location = New System.Drawing.Point(192, 32)
        Me.pnlMWSCOT05.Name = "pnlMWSCOT05"
        Me.pnlMWSCOT05.Size = New System.Drawing.Size(545, 312)
        Me.pnlMWSCOT05.TabIndex = 35
        '
        'lvFormsMWSCOT05
        '
        Me.lvFormsMWSCOT05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsMWSCOT05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader23})
        Me.lvFormsMWSCOT05.FullRowSelect = True
        Me.lvFormsMWSCOT05.GridLines = True
        Me.lvFormsMWSCOT05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsMWSCOT05.HideSelection = False
        Me.lvFormsMWSCOT05.LabelEdit = True
        Me.lvFormsMWSCOT05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsMWSCOT05.MultiSelect = False
        Me.lvFormsMWSCOT05.Name = "lvFormsMWSCOT05"
        Me.lvFormsMWSCOT05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsMWSCOT05.TabIndex = 3
        Me.lvFormsMWSCOT05.UseCompatibleStateImageBehavior = False
        Me.lvFormsMWSCOT05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Copies"
        Me.ColumnHeader22.Width = 51
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Contract Administration Form"
        Me.ColumnHeader23.Width = 279
        '
        'pnlMWDSCOT05
        '
        Me.pnlMWDSCOT05.Controls.Add(Me.lvFormsMWDSCOT05)
        Me.pnlMWDSCOT05.Location = New System.Drawing.Point(192, 32)
        Me.pnlMWDSCOT05.Name = "pnlMWDSCOT05"
        Me.pnlMWDSCOT05.Size = New System.Drawing.Size(545, 312)
        Me.pnlMWDSCOT05.TabIndex = 36
        '
        'lvFormsMWDSCOT05
        '
        Me.lvFormsMWDSCOT05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsMWDSCOT05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader20, Me.ColumnHeader21})
        Me.lvFormsMWDSCOT05.FullRowSelect = True
        Me.lvFormsMWDSCOT05.GridLines = True
        Me.lvFormsMWDSCOT05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsMWDSCOT05.HideSelection = False
        Me.lvFormsMWDSCOT05.LabelEdit = True
        Me.lvFormsMWDSCOT05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsMWDSCOT05.MultiSelect = False
        Me.lvFormsMWDSCOT05.Name = "lvFormsMWDSCOT05"
        Me.lvFormsMWDSCOT05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsMWDSCOT05.TabIndex = 4
        Me.lvFormsMWDSCOT05.UseCompatibleStateImageBehavior = False
        Me.lvFormsMWDSCOT05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Copies"
        Me.ColumnHeader20.Width = 51
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Contract Administration Form"
        Me.ColumnHeader21.Width = 279
        '
        'pnlSBCSCOT05
        '
        Me.pnlSBCSCOT05.Controls.Add(Me.lvFormsSBCSCOT05)
        Me.pnlSBCSCOT05.Location = New System.Drawing.Point(192, 32)
        Me.pnlSBCSCOT05.Name = "pnlSBCSCOT05"
        Me.pnlSBCSCOT05.Size = New System.Drawing.Size(545, 312)
        Me.pnlSBCSCOT05.TabIndex = 37
        '
        'lvFormsSBCSCOT05
        '
        Me.lvFormsSBCSCOT05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsSBCSCOT05.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader24, Me.ColumnHeader25})
        Me.lvFormsSBCSCOT05.FullRowSelect = True
        Me.lvFormsSBCSCOT05.GridLines = True
        Me.lvFormsSBCSCOT05.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsSBCSCOT05.HideSelection = False
        Me.lvFormsSBCSCOT05.LabelEdit = True
        Me.lvFormsSBCSCOT05.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsSBCSCOT05.MultiSelect = False
        Me.lvFormsSBCSCOT05.Name = "lvFormsSBCSCOT05"
        Me.lvFormsSBCSCOT05.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsSBCSCOT05.TabIndex = 4
        Me.lvFormsSBCSCOT05.UseCompatibleStateImageBehavior = False
        Me.lvFormsSBCSCOT05.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Copies"
        Me.ColumnHeader24.Width = 51
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Contract Administration Form"
        Me.ColumnHeader25.Width = 279
        '
        'lblDB2005
        '
        Me.lblDB2005.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDB2005.Font = New System.Drawing.Font("Arial", 7.25!)
        Me.lblDB2005.Location = New System.Drawing.Point(616, 6)
        Me.lblDB2005.Name = "lblDB2005"
        Me.lblDB2005.Size = New System.Drawing.Size(35, 28)
        Me.lblDB2005.TabIndex = 38
        Me.lblDB2005.Text = "DB"
        Me.lblDB2005.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlDB2005
        '
        Me.pnlDB2005.Controls.Add(Me.lvFormsDB2005)
        Me.pnlDB2005.Location = New System.Drawing.Point(192, 32)
        Me.pnlDB2005.Name = "pnlDB2005"
        Me.pnlDB2005.Size = New System.Drawing.Size(545, 312)
        Me.pnlDB2005.TabIndex = 39
        '
        'lvFormsDB2005
        '
        Me.lvFormsDB2005.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormsDB2005.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader27})
        Me.lvFormsDB2005.FullRowSelect = True
        Me.lvFormsDB2005.GridLines = True
        Me.lvFormsDB2005.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormsDB2005.HideSelection = False
        Me.lvFormsDB2005.LabelEdit = True
        Me.lvFormsDB2005.Location = New System.Drawing.Point(1, 1)
        Me.lvFormsDB2005.MultiSelect = False
        Me.lvFormsDB2005.Name = "lvFormsDB2005"
        Me.lvFormsDB2005.Size = New System.Drawing.Size(544, 311)
        Me.lvFormsDB2005.TabIndex = 4
        Me.lvFormsDB2005.UseCompatibleStateImageBehavior = False
        Me.lvFormsDB2005.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Copies"
        Me.ColumnHeader26.Width = 51
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Contract Administration Form"
        Me.ColumnHeader27.Width = 279
        '
        'frmDistributionList
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(748, 385)
        Me.Controls.Add(Me.pnlDB2005)
        Me.Controls.Add(Me.lblDB2005)
        Me.Controls.Add(Me.pnlSBCSCOT05)
        Me.Controls.Add(Me.pnlMWDSCOT05)
        Me.Controls.Add(Me.pnlMWSCOT05)
        Me.Controls.Add(Me.lblSBCSCOT05)
        Me.Controls.Add(Me.lblMWDSCOT05)
        Me.Controls.Add(Me.lblMWSCOT05)
        Me.Controls.Add(Me.pnlOther)
        Me.Controls.Add(Me.pnlSBC05)
        Me.Controls.Add(Me.pnlICD05)
        Me.Controls.Add(Me.pnlIC05)
        Me.Controls.Add(Me.pnlMWD05)
        Me.Controls.Add(Me.pnlMW05)
        Me.Controls.Add(Me.lblOther)
        Me.Controls.Add(Me.lblSBC05)
        Me.Controls.Add(Me.lblICD05)
        Me.Controls.Add(Me.lblIC05)
        Me.Controls.Add(Me.lblMWD05)
        Me.Controls.Add(Me.lblMW05)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnkDistributionHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lvRoles)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDistributionList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmDistributionList"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMW05.ResumeLayout(False)
        Me.pnlMWD05.ResumeLayout(False)
        Me.pnlIC05.ResumeLayout(False)
        Me.pnlICD05.ResumeLayout(False)
        Me.pnlSBC05.ResumeLayout(False)
        Me.pnlOther.ResumeLayout(False)
        Me.pnlMWSCOT05.ResumeLayout(False)
        Me.pnlMWDSCOT05.ResumeLayout(False)
        Me.pnlSBCSCOT05.ResumeLayout(False)
        Me.pnlDB2005.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents lvRoles As DataListView.DataListView
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DataColumnHeader1 As DataListView.DataColumnHeader
    Friend WithEvents lnkDistributionHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMW05 As System.Windows.Forms.Label
    Friend WithEvents lblMWD05 As System.Windows.Forms.Label
    Friend WithEvents lblIC05 As System.Windows.Forms.Label
    Friend WithEvents lblICD05 As System.Windows.Forms.Label
    Friend WithEvents lblSBC05 As System.Windows.Forms.Label
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents pnlMW05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsMW05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlMWD05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsMWD05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlIC05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsIC05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlICD05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsICD05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlSBC05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsSBC05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlOther As System.Windows.Forms.Panel
    Friend WithEvents lvFormsOther As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMWSCOT05 As System.Windows.Forms.Label
    Friend WithEvents lblMWDSCOT05 As System.Windows.Forms.Label
    Friend WithEvents lblSBCSCOT05 As System.Windows.Forms.Label
    Friend WithEvents pnlMWSCOT05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsMWSCOT05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlMWDSCOT05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsMWDSCOT05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlSBCSCOT05 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsSBCSCOT05 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblDB2005 As System.Windows.Forms.Label
    Friend WithEvents pnlDB2005 As System.Windows.Forms.Panel
    Friend WithEvents lvFormsDB2005 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
#End Region
End Class
