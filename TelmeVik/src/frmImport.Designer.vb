Partial Public Class frmImport
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Component Declarations"
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdChooseSource As System.Windows.Forms.Button
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lvPickJobs As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlJobs As System.Windows.Forms.Panel
    Friend WithEvents lblJobs As System.Windows.Forms.Label
    Friend WithEvents lblJobsBlurb As System.Windows.Forms.Label
    Friend WithEvents lblContactsBlurb As System.Windows.Forms.Label
    Friend WithEvents cmdImportSelectedJobs As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdImportAllContacts As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlCompanies As System.Windows.Forms.Panel
    Friend WithEvents lblCompanies As System.Windows.Forms.Label
    Friend WithEvents lvCompanies As System.Windows.Forms.ListView
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents UcProgressBar1 As TelmeVik.ucProgressBar
    Friend WithEvents lblProgressInfo As System.Windows.Forms.Label
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkAddressHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
#End Region

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.cmdImportSelectedJobs = New System.Windows.Forms.Button
        Me.cmdChooseSource = New System.Windows.Forms.Button
        Me.txtSource = New System.Windows.Forms.TextBox
        Me.lblJobsBlurb = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lvPickJobs = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlJobs = New System.Windows.Forms.Panel
        Me.pnlCompanies = New System.Windows.Forms.Panel
        Me.lvCompanies = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cmdImportAllContacts = New System.Windows.Forms.Button
        Me.lblContactsBlurb = New System.Windows.Forms.Label
        Me.lblJobs = New System.Windows.Forms.Label
        Me.lblCompanies = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lnkAddressHelp = New System.Windows.Forms.LinkLabel
        Me.pnlProgress = New System.Windows.Forms.Panel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.UcProgressBar1 = New TelmeVik.ucProgressBar
        Me.lblProgressInfo = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJobs.SuspendLayout()
        Me.pnlCompanies.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdImportSelectedJobs
        '
        Me.cmdImportSelectedJobs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImportSelectedJobs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportSelectedJobs.Location = New System.Drawing.Point(336, 272)
        Me.cmdImportSelectedJobs.Name = "cmdImportSelectedJobs"
        Me.cmdImportSelectedJobs.Size = New System.Drawing.Size(128, 24)
        Me.cmdImportSelectedJobs.TabIndex = 10
        Me.cmdImportSelectedJobs.Text = "Import selected jobs"
        '
        'cmdChooseSource
        '
        Me.cmdChooseSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdChooseSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChooseSource.Location = New System.Drawing.Point(472, 40)
        Me.cmdChooseSource.Name = "cmdChooseSource"
        Me.cmdChooseSource.Size = New System.Drawing.Size(24, 20)
        Me.cmdChooseSource.TabIndex = 8
        Me.cmdChooseSource.Text = "..."
        '
        'txtSource
        '
        Me.txtSource.BackColor = System.Drawing.Color.White
        Me.txtSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSource.Location = New System.Drawing.Point(88, 40)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.ReadOnly = True
        Me.txtSource.Size = New System.Drawing.Size(376, 20)
        Me.txtSource.TabIndex = 6
        '
        'lblJobsBlurb
        '
        Me.lblJobsBlurb.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblJobsBlurb.Location = New System.Drawing.Point(8, 8)
        Me.lblJobsBlurb.Name = "lblJobsBlurb"
        Me.lblJobsBlurb.Size = New System.Drawing.Size(456, 56)
        Me.lblJobsBlurb.TabIndex = 13
        Me.lblJobsBlurb.Text = "Label3"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(432, 448)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(64, 24)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "Close"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(88, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Database to import from:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'lvPickJobs
        '
        Me.lvPickJobs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvPickJobs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader1})
        Me.lvPickJobs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvPickJobs.FullRowSelect = True
        Me.lvPickJobs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPickJobs.HideSelection = False
        Me.lvPickJobs.Location = New System.Drawing.Point(8, 96)
        Me.lvPickJobs.Name = "lvPickJobs"
        Me.lvPickJobs.Size = New System.Drawing.Size(456, 168)
        Me.lvPickJobs.TabIndex = 18
        Me.lvPickJobs.UseCompatibleStateImageBehavior = False
        Me.lvPickJobs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Job Reference"
        Me.ColumnHeader4.Width = 120
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Job Title"
        Me.ColumnHeader1.Width = 311
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Select Jobs:"
        '
        'pnlJobs
        '
        Me.pnlJobs.Controls.Add(Me.lvPickJobs)
        Me.pnlJobs.Controls.Add(Me.Label3)
        Me.pnlJobs.Controls.Add(Me.lblJobsBlurb)
        Me.pnlJobs.Controls.Add(Me.cmdImportSelectedJobs)
        Me.pnlJobs.Location = New System.Drawing.Point(24, 112)
        Me.pnlJobs.Name = "pnlJobs"
        Me.pnlJobs.Size = New System.Drawing.Size(472, 304)
        Me.pnlJobs.TabIndex = 20
        '
        'pnlCompanies
        '
        Me.pnlCompanies.Controls.Add(Me.lvCompanies)
        Me.pnlCompanies.Controls.Add(Me.cmdImportAllContacts)
        Me.pnlCompanies.Controls.Add(Me.lblContactsBlurb)
        Me.pnlCompanies.Location = New System.Drawing.Point(24, 112)
        Me.pnlCompanies.Name = "pnlCompanies"
        Me.pnlCompanies.Size = New System.Drawing.Size(472, 304)
        Me.pnlCompanies.TabIndex = 21
        '
        'lvCompanies
        '
        Me.lvCompanies.BackColor = System.Drawing.Color.White
        Me.lvCompanies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvCompanies.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvCompanies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCompanies.FullRowSelect = True
        Me.lvCompanies.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCompanies.Location = New System.Drawing.Point(8, 96)
        Me.lvCompanies.Name = "lvCompanies"
        Me.lvCompanies.Size = New System.Drawing.Size(456, 168)
        Me.lvCompanies.TabIndex = 19
        Me.lvCompanies.UseCompatibleStateImageBehavior = False
        Me.lvCompanies.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Companies"
        Me.ColumnHeader2.Width = 433
        '
        'cmdImportAllContacts
        '
        Me.cmdImportAllContacts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImportAllContacts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportAllContacts.Location = New System.Drawing.Point(336, 272)
        Me.cmdImportAllContacts.Name = "cmdImportAllContacts"
        Me.cmdImportAllContacts.Size = New System.Drawing.Size(128, 24)
        Me.cmdImportAllContacts.TabIndex = 15
        Me.cmdImportAllContacts.Text = "Import all companies"
        '
        'lblContactsBlurb
        '
        Me.lblContactsBlurb.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactsBlurb.Location = New System.Drawing.Point(8, 8)
        Me.lblContactsBlurb.Name = "lblContactsBlurb"
        Me.lblContactsBlurb.Size = New System.Drawing.Size(456, 80)
        Me.lblContactsBlurb.TabIndex = 14
        Me.lblContactsBlurb.Text = "Label3"
        '
        'lblJobs
        '
        Me.lblJobs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJobs.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblJobs.Location = New System.Drawing.Point(120, 88)
        Me.lblJobs.Name = "lblJobs"
        Me.lblJobs.Size = New System.Drawing.Size(88, 25)
        Me.lblJobs.TabIndex = 22
        Me.lblJobs.Text = "Jobs"
        Me.lblJobs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompanies
        '
        Me.lblCompanies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCompanies.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblCompanies.Location = New System.Drawing.Point(24, 88)
        Me.lblCompanies.Name = "lblCompanies"
        Me.lblCompanies.Size = New System.Drawing.Size(88, 25)
        Me.lblCompanies.TabIndex = 23
        Me.lblCompanies.Text = "Companies"
        Me.lblCompanies.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.PictureBox2)
        Me.pnlMain.Controls.Add(Me.lnkAddressHelp)
        Me.pnlMain.Controls.Add(Me.pnlProgress)
        Me.pnlMain.Controls.Add(Me.cmdChooseSource)
        Me.pnlMain.Controls.Add(Me.txtSource)
        Me.pnlMain.Controls.Add(Me.PictureBox1)
        Me.pnlMain.Controls.Add(Me.pnlJobs)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.lblJobs)
        Me.pnlMain.Controls.Add(Me.lblCompanies)
        Me.pnlMain.Controls.Add(Me.cmdClose)
        Me.pnlMain.Controls.Add(Me.pnlCompanies)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(514, 480)
        Me.pnlMain.TabIndex = 24
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(88, 63)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 29
        Me.PictureBox2.TabStop = False
        '
        'lnkAddressHelp
        '
        Me.lnkAddressHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAddressHelp.Location = New System.Drawing.Point(104, 63)
        Me.lnkAddressHelp.Name = "lnkAddressHelp"
        Me.lnkAddressHelp.Size = New System.Drawing.Size(232, 16)
        Me.lnkAddressHelp.TabIndex = 28
        Me.lnkAddressHelp.TabStop = True
        Me.lnkAddressHelp.Text = "More about importing from CAFgen database"
        '
        'pnlProgress
        '
        Me.pnlProgress.Controls.Add(Me.cmdCancel)
        Me.pnlProgress.Controls.Add(Me.UcProgressBar1)
        Me.pnlProgress.Controls.Add(Me.lblProgressInfo)
        Me.pnlProgress.Location = New System.Drawing.Point(24, 424)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(408, 48)
        Me.pnlProgress.TabIndex = 26
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(336, 24)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 24)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.Text = "Cancel"
        '
        'UcProgressBar1
        '
        Me.UcProgressBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UcProgressBar1.BorderStylex = TelmeVik.ucProgressBar.BorderType.Flat
        Me.UcProgressBar1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UcProgressBar1.ForeColor = System.Drawing.Color.White
        Me.UcProgressBar1.Location = New System.Drawing.Point(0, 16)
        Me.UcProgressBar1.Maximum = 100
        Me.UcProgressBar1.Minimum = 0
        Me.UcProgressBar1.Name = "UcProgressBar1"
        Me.UcProgressBar1.Padding = New System.Windows.Forms.Padding(5)
        Me.UcProgressBar1.ProgressBarColor = System.Drawing.Color.LightSteelBlue
        Me.UcProgressBar1.ShowPercent = True
        Me.UcProgressBar1.Size = New System.Drawing.Size(320, 32)
        Me.UcProgressBar1.TabIndex = 24
        Me.UcProgressBar1.Value = 0
        '
        'lblProgressInfo
        '
        Me.lblProgressInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblProgressInfo.Name = "lblProgressInfo"
        Me.lblProgressInfo.Size = New System.Drawing.Size(320, 16)
        Me.lblProgressInfo.TabIndex = 25
        Me.lblProgressInfo.Text = "Importing..."
        '
        'frmImport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(514, 480)
        Me.Controls.Add(Me.pnlMain)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import From CAFgen Database"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlJobs.ResumeLayout(False)
        Me.pnlCompanies.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
