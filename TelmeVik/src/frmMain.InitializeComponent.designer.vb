Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.stbMain2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tdbUpdates = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuCheckUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.stlLicenseInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlBuilderView = New System.Windows.Forms.Panel()
        Me.pnlBuilderViewMain = New System.Windows.Forms.Panel()
        Me.pnlBuilderViewTop = New System.Windows.Forms.Panel()
        Me.pnlOperations = New System.Windows.Forms.Panel()
        Me.UcActiveJobExplorer1 = New CAFgenNavigator.ucActiveJobExplorer()
        Me.ProjectStore = New CAFProjectStore.ProjectStore()
        Me.ucbActiveJobExplorer = New SynoNia.ucBlendTitleBar()
        Me.pnlJobAction = New System.Windows.Forms.Panel()
        Me.dgvJobs = New System.Windows.Forms.DataGridView()
        Me.colJobsImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.JobsText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Arrow1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ucbJobAction = New SynoNia.ucBlendTitleBar()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlBuilderViewBottom = New System.Windows.Forms.Panel()
        Me.UcCAF1 = New CAFgenNavigator.ucCAF()
        Me.ucbCAF = New SynoNia.ucBlendTitleBar()
        Me.ilImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.tmrProjectLocker = New System.Windows.Forms.Timer(Me.components)
        Me.ilImageListGuidanceToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrSplashScreen = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu2 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewJob2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileJobInProgress2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpenJob2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseJob2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileDeleteJob2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileMoveJobTo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileMoveJobToRealJobsView2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileMoveJobToDemoJobs2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileMoveJobToArchivedJobsView2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewNavigator2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceNBSGuidance2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidance2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchSBC2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchSBC16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchSBC11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchSBC052 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchIC2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchIC16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchIC112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchIC052 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMW2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMW16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMW112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMW052 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchSBCSCOT2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchSBCSCOT112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchSBCSCOT052 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMWSCOT2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMWSCOT16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMWSCOT112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMWSCOT052 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceDB16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceDB11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceDB05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchGen072 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceJCT982 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchIFC982 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewGuidanceSearchMW982 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewShowRealJobs2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewShowDemoJobs2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewShowArchivedJobs2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJob2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobAddForm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ETCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobOpenForm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobCloseForm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobRecallLastIssuedForm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobDeleteForm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuJobATM2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuJobPrintPreview2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuJobCostTracking2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuJobJobCostTrackingReport2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobJobInstructionsReport2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobJobActivityReport2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobJobValuationReport2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuJobJobFinancialStatement2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSpellCheck2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsOptions2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsAddressBook2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsDistributionList2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsInstructionTypes2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsRoles2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsEditIssuerDetails2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsLicenceStatus2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsCheckForUpdates2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsDeliberateCrash2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpHelpTopics2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpShowStartUpHelpPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpWebsite2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpFeedback2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlJobs = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrExpandLeft = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCollapseLeft = New System.Windows.Forms.Timer(Me.components)
        Me.pnlLeftSlug = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New SynoNia.telmeBexSplitContainer()
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl()
        Me.wbStartup = New System.Windows.Forms.WebBrowser()
        Me.UcActiveJob1 = New CAFgenNavigator.ucActiveJob()
        Me.UcJobExplorer1 = New CAFgenNavigator.ucJobExplorer()
        Me.pnlBottomSlug = New System.Windows.Forms.Panel()
        Me.pnlToolBar = New System.Windows.Forms.Panel()
        Me.PnlTools = New System.Windows.Forms.Panel()
        Me.tstJobs = New System.Windows.Forms.ToolStrip()
        Me.tsbNewJob = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewJobInProgress = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbArchive = New System.Windows.Forms.ToolStripButton()
        Me.tstForms = New System.Windows.Forms.ToolStrip()
        Me.tsbNewForm = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsbissue = New System.Windows.Forms.ToolStripButton()
        Me.tsbRecall = New System.Windows.Forms.ToolStripButton()
        Me.tsbSpellCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.imlTools = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrExpandBottom = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCollapseBottom = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCursorDefault = New System.Windows.Forms.Timer(Me.components)
        Me.pnlRightSlug = New System.Windows.Forms.Panel()
        Me.pbSupportIcon = New System.Windows.Forms.PictureBox()
        Me.pbGuidanceIcon = New System.Windows.Forms.PictureBox()
        Me.tmrExpandRight = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCollapseRight = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.spltGuidanceViewSizer = New SynoNia.telmeBexSplitterRight()
        Me.spltBuilderViewSizer = New SynoNia.telmeBexSplitterLeft()
        Me.pnlGuidanceView = New ucPanel()
        Me.mnuViewGuidanceSearchSBC0505 = New ZentaLio.ucGuidance()
        Me.spltGuidanceSplitter = New System.Windows.Forms.Splitter()
        Me.UcGuidance1 = New ZentaLio.ucGuidance()
        Me.stbMain2.SuspendLayout()
        Me.pnlBuilderView.SuspendLayout()
        Me.pnlBuilderViewMain.SuspendLayout()
        Me.pnlBuilderViewTop.SuspendLayout()
        Me.pnlOperations.SuspendLayout()
        Me.pnlJobAction.SuspendLayout()
        CType(Me.dgvJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBuilderViewBottom.SuspendLayout()
        Me.MainMenu2.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlToolBar.SuspendLayout()
        Me.PnlTools.SuspendLayout()
        Me.tstJobs.SuspendLayout()
        Me.tstForms.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.pnlRightSlug.SuspendLayout()
        CType(Me.pbSupportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbGuidanceIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGuidanceView.SuspendLayout()
        Me.SuspendLayout()
        '
        'stbMain2
        '
        Me.stbMain2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbMain2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tdbUpdates, Me.stlLicenseInfo})
        Me.stbMain2.Location = New System.Drawing.Point(0, 520)
        Me.stbMain2.Name = "stbMain2"
        Me.stbMain2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.stbMain2.Size = New System.Drawing.Size(848, 23)
        Me.stbMain2.TabIndex = 0
        Me.stbMain2.Text = "blaaahhhh"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(555, 18)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'tdbUpdates
        '
        Me.tdbUpdates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tdbUpdates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCheckUpdates})
        Me.tdbUpdates.Image = CType(resources.GetObject("tdbUpdates.Image"), System.Drawing.Image)
        Me.tdbUpdates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tdbUpdates.Name = "tdbUpdates"
        Me.tdbUpdates.Size = New System.Drawing.Size(109, 21)
        Me.tdbUpdates.Text = "You are up to date"
        Me.tdbUpdates.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mnuCheckUpdates
        '
        Me.mnuCheckUpdates.Name = "mnuCheckUpdates"
        Me.mnuCheckUpdates.Size = New System.Drawing.Size(164, 22)
        Me.mnuCheckUpdates.Text = "Check for Updates"
        '
        'stlLicenseInfo
        '
        Me.stlLicenseInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.stlLicenseInfo.Name = "stlLicenseInfo"
        Me.stlLicenseInfo.Size = New System.Drawing.Size(169, 18)
        Me.stlLicenseInfo.Text = "Your license will expire blah blah"
        Me.stlLicenseInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlBuilderView
        '
        Me.pnlBuilderView.BackColor = System.Drawing.SystemColors.Control
        Me.pnlBuilderView.Controls.Add(Me.pnlBuilderViewMain)
        Me.pnlBuilderView.Dock = System.Windows.Forms.DockStyle.[Left]
        Me.pnlBuilderView.Location = New System.Drawing.Point(21, 25)
        Me.pnlBuilderView.Name = "pnlBuilderView"
        Me.pnlBuilderView.Size = New System.Drawing.Size(160, 495)
        Me.pnlBuilderView.TabIndex = 2
        '
        'pnlBuilderViewMain
        '
        Me.pnlBuilderViewMain.Controls.Add(Me.pnlBuilderViewTop)
        Me.pnlBuilderViewMain.Controls.Add(Me.Splitter1)
        Me.pnlBuilderViewMain.Controls.Add(Me.pnlBuilderViewBottom)
        Me.pnlBuilderViewMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBuilderViewMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlBuilderViewMain.Name = "pnlBuilderViewMain"
        Me.pnlBuilderViewMain.Size = New System.Drawing.Size(160, 495)
        Me.pnlBuilderViewMain.TabIndex = 21
        '
        'pnlBuilderViewTop
        '
        Me.pnlBuilderViewTop.Controls.Add(Me.pnlOperations)
        Me.pnlBuilderViewTop.Controls.Add(Me.ucbActiveJobExplorer)
        Me.pnlBuilderViewTop.Controls.Add(Me.pnlJobAction)
        Me.pnlBuilderViewTop.Controls.Add(Me.ucbJobAction)
        Me.pnlBuilderViewTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBuilderViewTop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.pnlBuilderViewTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlBuilderViewTop.Name = "pnlBuilderViewTop"
        Me.pnlBuilderViewTop.Size = New System.Drawing.Size(160, 404)
        Me.pnlBuilderViewTop.TabIndex = 2
        '
        'pnlOperations
        '
        Me.pnlOperations.BackColor = System.Drawing.Color.White
        Me.pnlOperations.Controls.Add(Me.UcActiveJobExplorer1)
        Me.pnlOperations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOperations.Location = New System.Drawing.Point(0, 121)
        Me.pnlOperations.Name = "pnlOperations"
        Me.pnlOperations.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.pnlOperations.Size = New System.Drawing.Size(160, 283)
        Me.pnlOperations.TabIndex = 3
        '
        'UcActiveJobExplorer1
        '
        Me.UcActiveJobExplorer1.AllowDrop = True
        Me.UcActiveJobExplorer1.AutoSize = True
        Me.UcActiveJobExplorer1.BackColor = System.Drawing.Color.White
        Me.UcActiveJobExplorer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcActiveJobExplorer1.FilterFormsType = Nothing
        Me.UcActiveJobExplorer1.FormCount = 0
        Me.UcActiveJobExplorer1.Location = New System.Drawing.Point(0, 0)
        Me.UcActiveJobExplorer1.Name = "UcActiveJobExplorer1"
        Me.UcActiveJobExplorer1.ProjectID = ""
        Me.UcActiveJobExplorer1.ProjectStore = Me.ProjectStore
        Me.UcActiveJobExplorer1.ReportCount = 0
        Me.UcActiveJobExplorer1.Size = New System.Drawing.Size(160, 282)
        Me.UcActiveJobExplorer1.TabIndex = 0
        Me.UcActiveJobExplorer1.Visible = False
        '
        'ProjectStore
        '
        Me.ProjectStore.Location = New System.Drawing.Point(192, 90)
        Me.ProjectStore.Name = "ProjectStore"
        Me.ProjectStore.Size = New System.Drawing.Size(150, 150)
        Me.ProjectStore.TabIndex = 15
        Me.ProjectStore.Visible = False
        '
        'ucbActiveJobExplorer
        '
        Me.ucbActiveJobExplorer.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ucbActiveJobExplorer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ucbActiveJobExplorer.Dock = System.Windows.Forms.DockStyle.Top
        Me.ucbActiveJobExplorer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucbActiveJobExplorer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ucbActiveJobExplorer.IsButton = False
        Me.ucbActiveJobExplorer.Location = New System.Drawing.Point(0, 96)
        Me.ucbActiveJobExplorer.Margin = New System.Windows.Forms.Padding(0)
        Me.ucbActiveJobExplorer.Name = "ucbActiveJobExplorer"
        Me.ucbActiveJobExplorer.Size = New System.Drawing.Size(160, 25)
        Me.ucbActiveJobExplorer.TabIndex = 2
        Me.ucbActiveJobExplorer.Title = "Jobs"
        Me.ucbActiveJobExplorer.TitleToolTip = "Jobs"
        Me.ucbActiveJobExplorer.Visible = False
        '
        'pnlJobAction
        '
        Me.pnlJobAction.BackColor = System.Drawing.Color.White
        Me.pnlJobAction.Controls.Add(Me.dgvJobs)
        Me.pnlJobAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlJobAction.Location = New System.Drawing.Point(0, 25)
        Me.pnlJobAction.Name = "pnlJobAction"
        Me.pnlJobAction.Size = New System.Drawing.Size(160, 71)
        Me.pnlJobAction.TabIndex = 1
        '
        'dgvJobs
        '
        Me.dgvJobs.AllowUserToAddRows = False
        Me.dgvJobs.AllowUserToDeleteRows = False
        Me.dgvJobs.AllowUserToResizeColumns = False
        Me.dgvJobs.AllowUserToResizeRows = False
        Me.dgvJobs.BackgroundColor = System.Drawing.Color.White
        Me.dgvJobs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvJobs.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJobs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvJobs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJobs.ColumnHeadersVisible = False
        Me.dgvJobs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colJobsImage, Me.JobsText, Me.Arrow1})
        Me.dgvJobs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvJobs.GridColor = System.Drawing.Color.White
        Me.dgvJobs.Location = New System.Drawing.Point(0, 0)
        Me.dgvJobs.Name = "dgvJobs"
        Me.dgvJobs.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvJobs.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvJobs.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvJobs.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvJobs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvJobs.Size = New System.Drawing.Size(160, 71)
        Me.dgvJobs.TabIndex = 0
        '
        'colJobsImage
        '
        Me.colJobsImage.HeaderText = ""
        Me.colJobsImage.Name = "colJobsImage"
        Me.colJobsImage.ReadOnly = True
        Me.colJobsImage.Width = 30
        '
        'JobsText
        '
        Me.JobsText.HeaderText = "JobsText"
        Me.JobsText.Name = "JobsText"
        Me.JobsText.ReadOnly = True
        Me.JobsText.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.JobsText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JobsText.Width = 110
        '
        'Arrow1
        '
        Me.Arrow1.HeaderText = "Arrow1"
        Me.Arrow1.Name = "Arrow1"
        Me.Arrow1.ReadOnly = True
        Me.Arrow1.Width = 15
        '
        'ucbJobAction
        '
        Me.ucbJobAction.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ucbJobAction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ucbJobAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.ucbJobAction.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucbJobAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ucbJobAction.IsButton = False
        Me.ucbJobAction.Location = New System.Drawing.Point(0, 0)
        Me.ucbJobAction.Margin = New System.Windows.Forms.Padding(0)
        Me.ucbJobAction.Name = "ucbJobAction"
        Me.ucbJobAction.Size = New System.Drawing.Size(160, 25)
        Me.ucbJobAction.TabIndex = 0
        Me.ucbJobAction.Title = "Jobs"
        Me.ucbJobAction.TitleToolTip = "Jobs"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 404)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(160, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        Me.Splitter1.Visible = False
        '
        'pnlBuilderViewBottom
        '
        Me.pnlBuilderViewBottom.BackColor = System.Drawing.Color.White
        Me.pnlBuilderViewBottom.Controls.Add(Me.UcCAF1)
        Me.pnlBuilderViewBottom.Controls.Add(Me.ucbCAF)
        Me.pnlBuilderViewBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBuilderViewBottom.Location = New System.Drawing.Point(0, 407)
        Me.pnlBuilderViewBottom.Name = "pnlBuilderViewBottom"
        Me.pnlBuilderViewBottom.Size = New System.Drawing.Size(160, 88)
        Me.pnlBuilderViewBottom.TabIndex = 0
        '
        'UcCAF1
        '
        Me.UcCAF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.UcCAF1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcCAF1.ForeColor = System.Drawing.Color.Black
        Me.UcCAF1.JobTitle = Nothing
        Me.UcCAF1.Location = New System.Drawing.Point(0, 25)
        Me.UcCAF1.Margin = New System.Windows.Forms.Padding(0)
        Me.UcCAF1.Name = "UcCAF1"
        Me.UcCAF1.PMainHeight = 0
        Me.UcCAF1.ProjectStore = Me.ProjectStore
        Me.UcCAF1.Size = New System.Drawing.Size(160, 63)
        Me.UcCAF1.TabIndex = 5
        Me.UcCAF1.Visible = False
        '
        'ucbCAF
        '
        Me.ucbCAF.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ucbCAF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ucbCAF.Dock = System.Windows.Forms.DockStyle.Top
        Me.ucbCAF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucbCAF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ucbCAF.IsButton = True
        Me.ucbCAF.Location = New System.Drawing.Point(0, 0)
        Me.ucbCAF.Margin = New System.Windows.Forms.Padding(0)
        Me.ucbCAF.Name = "ucbCAF"
        Me.ucbCAF.Size = New System.Drawing.Size(160, 25)
        Me.ucbCAF.TabIndex = 6
        Me.ucbCAF.Title = "Add a new SBC 05/11 form "
        Me.ucbCAF.TitleToolTip = " "
        Me.ucbCAF.Visible = False
        '
        'ilImageList
        '
        Me.ilImageList.ImageStream = CType(resources.GetObject("ilImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ilImageList.Images.SetKeyName(0, "")
        Me.ilImageList.Images.SetKeyName(1, "")
        Me.ilImageList.Images.SetKeyName(2, "")
        Me.ilImageList.Images.SetKeyName(3, "")
        Me.ilImageList.Images.SetKeyName(4, "")
        '
        'ilImageListGuidanceToolbar
        '
        Me.ilImageListGuidanceToolbar.ImageStream = CType(resources.GetObject("ilImageListGuidanceToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilImageListGuidanceToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(0, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(1, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(2, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(3, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(4, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(5, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(6, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(7, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(8, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(9, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(10, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(11, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(12, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(13, "")
        Me.ilImageListGuidanceToolbar.Images.SetKeyName(14, "")
        '
        'MainMenu2
        '
        Me.MainMenu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile2, Me.mnuView2, Me.mnuJob2, Me.mnuTools2, Me.mnuHelp2})
        Me.MainMenu2.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu2.Name = "MainMenu2"
        Me.MainMenu2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MainMenu2.Size = New System.Drawing.Size(848, 24)
        Me.MainMenu2.TabIndex = 8
        Me.MainMenu2.Text = "MenuStrip1"
        '
        'mnuFile2
        '
        Me.mnuFile2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewJob2, Me.mnuFileJobInProgress2, Me.ToolStripSeparator3, Me.mnuFileOpenJob2, Me.mnuFileCloseJob2, Me.mnuFileDeleteJob2, Me.ToolStripSeparator1, Me.mnuFileMoveJobTo2, Me.ToolStripSeparator2, Me.mnuFileExit2})
        Me.mnuFile2.Name = "mnuFile2"
        Me.mnuFile2.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile2.Text = "&File"
        '
        'mnuFileNewJob2
        '
        Me.mnuFileNewJob2.Name = "mnuFileNewJob2"
        Me.mnuFileNewJob2.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileNewJob2.Text = "New job"
        '
        'mnuFileJobInProgress2
        '
        Me.mnuFileJobInProgress2.Name = "mnuFileJobInProgress2"
        Me.mnuFileJobInProgress2.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileJobInProgress2.Text = "New Job In Progress..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(186, 6)
        '
        'mnuFileOpenJob2
        '
        Me.mnuFileOpenJob2.Name = "mnuFileOpenJob2"
        Me.mnuFileOpenJob2.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileOpenJob2.Text = "Open Job"
        '
        'mnuFileCloseJob2
        '
        Me.mnuFileCloseJob2.Name = "mnuFileCloseJob2"
        Me.mnuFileCloseJob2.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileCloseJob2.Text = "Close Job"
        '
        'mnuFileDeleteJob2
        '
        Me.mnuFileDeleteJob2.Name = "mnuFileDeleteJob2"
        Me.mnuFileDeleteJob2.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileDeleteJob2.Text = "Delete Job"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'mnuFileMoveJobTo2
        '
        Me.mnuFileMoveJobTo2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileMoveJobToRealJobsView2, Me.mnuFileMoveJobToDemoJobs2, Me.mnuFileMoveJobToArchivedJobsView2})
        Me.mnuFileMoveJobTo2.Name = "mnuFileMoveJobTo2"
        Me.mnuFileMoveJobTo2.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileMoveJobTo2.Text = "Move Job To"
        '
        'mnuFileMoveJobToRealJobsView2
        '
        Me.mnuFileMoveJobToRealJobsView2.Name = "mnuFileMoveJobToRealJobsView2"
        Me.mnuFileMoveJobToRealJobsView2.Size = New System.Drawing.Size(147, 22)
        Me.mnuFileMoveJobToRealJobsView2.Text = "Real Jobs"
        '
        'mnuFileMoveJobToDemoJobs2
        '
        Me.mnuFileMoveJobToDemoJobs2.Name = "mnuFileMoveJobToDemoJobs2"
        Me.mnuFileMoveJobToDemoJobs2.Size = New System.Drawing.Size(147, 22)
        Me.mnuFileMoveJobToDemoJobs2.Text = "Demo Jobs"
        '
        'mnuFileMoveJobToArchivedJobsView2
        '
        Me.mnuFileMoveJobToArchivedJobsView2.Name = "mnuFileMoveJobToArchivedJobsView2"
        Me.mnuFileMoveJobToArchivedJobsView2.Size = New System.Drawing.Size(147, 22)
        Me.mnuFileMoveJobToArchivedJobsView2.Text = "Archived Jobs"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'mnuFileExit2
        '
        Me.mnuFileExit2.Name = "mnuFileExit2"
        Me.mnuFileExit2.Size = New System.Drawing.Size(189, 22)
        Me.mnuFileExit2.Text = "Exit"
        '
        'mnuView2
        '
        Me.mnuView2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewNavigator2, Me.mnuViewGuidanceNBSGuidance2, Me.mnuViewGuidance2, Me.ToolStripSeparator5, Me.mnuViewShowRealJobs2, Me.mnuViewShowDemoJobs2, Me.mnuViewShowArchivedJobs2})
        Me.mnuView2.Name = "mnuView2"
        Me.mnuView2.Size = New System.Drawing.Size(44, 20)
        Me.mnuView2.Text = "&View"
        '
        'mnuViewNavigator2
        '
        Me.mnuViewNavigator2.Name = "mnuViewNavigator2"
        Me.mnuViewNavigator2.Size = New System.Drawing.Size(187, 22)
        Me.mnuViewNavigator2.Text = "&Navigator Pane"
        '
        'mnuViewGuidanceNBSGuidance2
        '
        Me.mnuViewGuidanceNBSGuidance2.Name = "mnuViewGuidanceNBSGuidance2"
        Me.mnuViewGuidanceNBSGuidance2.Size = New System.Drawing.Size(187, 22)
        Me.mnuViewGuidanceNBSGuidance2.Text = "&Guidance Pane"
        '
        'mnuViewGuidance2
        '
        Me.mnuViewGuidance2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewGuidanceSearchSBC2, Me.mnuViewGuidanceSearchIC2, Me.mnuViewGuidanceSearchMW2, Me.mnuViewGuidanceSearchSBCSCOT2, Me.mnuViewGuidanceSearchMWSCOT2, Me.mnuViewGuidanceDB, Me.mnuViewGuidanceSearchGen072, Me.mnuViewGuidanceJCT982, Me.mnuViewGuidanceSearchIFC982, Me.mnuViewGuidanceSearchMW982})
        Me.mnuViewGuidance2.Name = "mnuViewGuidance2"
        Me.mnuViewGuidance2.Size = New System.Drawing.Size(187, 22)
        Me.mnuViewGuidance2.Text = "&Search Contoso Guidance"
        '
        'mnuViewGuidanceSearchSBC2
        '
        Me.mnuViewGuidanceSearchSBC2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewGuidanceSearchSBC16, Me.mnuViewGuidanceSearchSBC11, Me.mnuViewGuidanceSearchSBC052})
        Me.mnuViewGuidanceSearchSBC2.Name = "mnuViewGuidanceSearchSBC2"
        Me.mnuViewGuidanceSearchSBC2.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchSBC2.Text = "Search &SBC Guidance Library..."
        '
        'mnuViewGuidanceSearchSBC16
        '
        Me.mnuViewGuidanceSearchSBC16.Name = "mnuViewGuidanceSearchSBC16"
        Me.mnuViewGuidanceSearchSBC16.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchSBC16.Text = "2016"
        '
        'mnuViewGuidanceSearchSBC11
        '
        Me.mnuViewGuidanceSearchSBC11.Name = "mnuViewGuidanceSearchSBC11"
        Me.mnuViewGuidanceSearchSBC11.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchSBC11.Text = "201&1"
        '
        'mnuViewGuidanceSearchSBC052
        '
        Me.mnuViewGuidanceSearchSBC052.Name = "mnuViewGuidanceSearchSBC052"
        Me.mnuViewGuidanceSearchSBC052.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchSBC052.Text = "200&5"
        '
        'mnuViewGuidanceSearchIC2
        '
        Me.mnuViewGuidanceSearchIC2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewGuidanceSearchIC16, Me.mnuViewGuidanceSearchIC112, Me.mnuViewGuidanceSearchIC052})
        Me.mnuViewGuidanceSearchIC2.Name = "mnuViewGuidanceSearchIC2"
        Me.mnuViewGuidanceSearchIC2.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchIC2.Text = "Search IC and IC&D Guidance Library..."
        '
        'mnuViewGuidanceSearchIC16
        '
        Me.mnuViewGuidanceSearchIC16.Name = "mnuViewGuidanceSearchIC16"
        Me.mnuViewGuidanceSearchIC16.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchIC16.Text = "2016"
        '
        'mnuViewGuidanceSearchIC112
        '
        Me.mnuViewGuidanceSearchIC112.Name = "mnuViewGuidanceSearchIC112"
        Me.mnuViewGuidanceSearchIC112.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchIC112.Text = "201&1"
        '
        'mnuViewGuidanceSearchIC052
        '
        Me.mnuViewGuidanceSearchIC052.Name = "mnuViewGuidanceSearchIC052"
        Me.mnuViewGuidanceSearchIC052.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchIC052.Text = "200&5"
        '
        'mnuViewGuidanceSearchMW2
        '
        Me.mnuViewGuidanceSearchMW2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewGuidanceSearchMW16, Me.mnuViewGuidanceSearchMW112, Me.mnuViewGuidanceSearchMW052})
        Me.mnuViewGuidanceSearchMW2.Name = "mnuViewGuidanceSearchMW2"
        Me.mnuViewGuidanceSearchMW2.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchMW2.Text = "Search M&W and MWD Guidance Library..."
        '
        'mnuViewGuidanceSearchMW16
        '
        Me.mnuViewGuidanceSearchMW16.Name = "mnuViewGuidanceSearchMW16"
        Me.mnuViewGuidanceSearchMW16.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchMW16.Text = "2016"
        '
        'mnuViewGuidanceSearchMW112
        '
        Me.mnuViewGuidanceSearchMW112.Name = "mnuViewGuidanceSearchMW112"
        Me.mnuViewGuidanceSearchMW112.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchMW112.Text = "201&1"
        '
        'mnuViewGuidanceSearchMW052
        '
        Me.mnuViewGuidanceSearchMW052.Name = "mnuViewGuidanceSearchMW052"
        Me.mnuViewGuidanceSearchMW052.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchMW052.Text = "200&5"
        '
        'mnuViewGuidanceSearchSBCSCOT2
        '
        Me.mnuViewGuidanceSearchSBCSCOT2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewGuidanceSearchSBCSCOT112, Me.mnuViewGuidanceSearchSBCSCOT052})
        Me.mnuViewGuidanceSearchSBCSCOT2.Name = "mnuViewGuidanceSearchSBCSCOT2"
        Me.mnuViewGuidanceSearchSBCSCOT2.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchSBCSCOT2.Text = "Search SBC/SCO&T Guidance Library..."
        '
        'mnuViewGuidanceSearchSBCSCOT112
        '
        Me.mnuViewGuidanceSearchSBCSCOT112.Name = "mnuViewGuidanceSearchSBCSCOT112"
        Me.mnuViewGuidanceSearchSBCSCOT112.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchSBCSCOT112.Text = "201&1"
        '
        'mnuViewGuidanceSearchSBCSCOT052
        '
        Me.mnuViewGuidanceSearchSBCSCOT052.Name = "mnuViewGuidanceSearchSBCSCOT052"
        Me.mnuViewGuidanceSearchSBCSCOT052.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchSBCSCOT052.Text = "200&5"
        '
        'mnuViewGuidanceSearchMWSCOT2
        '
        Me.mnuViewGuidanceSearchMWSCOT2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewGuidanceSearchMWSCOT16, Me.mnuViewGuidanceSearchMWSCOT112, Me.mnuViewGuidanceSearchMWSCOT052})
        Me.mnuViewGuidanceSearchMWSCOT2.Name = "mnuViewGuidanceSearchMWSCOT2"
        Me.mnuViewGuidanceSearchMWSCOT2.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchMWSCOT2.Text = "Search MW/SC&OT and MWD/SCOT Guidance Library..."
        '
        'mnuViewGuidanceSearchMWSCOT16
        '
        Me.mnuViewGuidanceSearchMWSCOT16.Name = "mnuViewGuidanceSearchMWSCOT16"
        Me.mnuViewGuidanceSearchMWSCOT16.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchMWSCOT16.Text = "2016"
        '
        'mnuViewGuidanceSearchMWSCOT112
        '
        Me.mnuViewGuidanceSearchMWSCOT112.Name = "mnuViewGuidanceSearchMWSCOT112"
        Me.mnuViewGuidanceSearchMWSCOT112.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchMWSCOT112.Text = "201&1"
        '
        'mnuViewGuidanceSearchMWSCOT052
        '
        Me.mnuViewGuidanceSearchMWSCOT052.Name = "mnuViewGuidanceSearchMWSCOT052"
        Me.mnuViewGuidanceSearchMWSCOT052.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceSearchMWSCOT052.Text = "200&5"
        '
        'mnuViewGuidanceDB
        '
        Me.mnuViewGuidanceDB.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewGuidanceDB16, Me.mnuViewGuidanceDB11, Me.mnuViewGuidanceDB05})
        Me.mnuViewGuidanceDB.Name = "mnuViewGuidanceDB"
        Me.mnuViewGuidanceDB.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceDB.Text = "Search D&B Guidance Libary..."
        '
        'mnuViewGuidanceDB16
        '
        Me.mnuViewGuidanceDB16.Name = "mnuViewGuidanceDB16"
        Me.mnuViewGuidanceDB16.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceDB16.Text = "2016"
        '
        'mnuViewGuidanceDB11
        '
        Me.mnuViewGuidanceDB11.Name = "mnuViewGuidanceDB11"
        Me.mnuViewGuidanceDB11.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceDB11.Text = "201&1"
        '
        'mnuViewGuidanceDB05
        '
        Me.mnuViewGuidanceDB05.Name = "mnuViewGuidanceDB05"
        Me.mnuViewGuidanceDB05.Size = New System.Drawing.Size(98, 22)
        Me.mnuViewGuidanceDB05.Text = "200&5"
        '
        'mnuViewGuidanceSearchGen072
        '
        Me.mnuViewGuidanceSearchGen072.Name = "mnuViewGuidanceSearchGen072"
        Me.mnuViewGuidanceSearchGen072.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchGen072.Text = "Search &Generic Forms for Other Contract Guidance Library..."
        '
        'mnuViewGuidanceJCT982
        '
        Me.mnuViewGuidanceJCT982.Name = "mnuViewGuidanceJCT982"
        Me.mnuViewGuidanceJCT982.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceJCT982.Text = "Search &JCT 98 Guidance Library..."
        '
        'mnuViewGuidanceSearchIFC982
        '
        Me.mnuViewGuidanceSearchIFC982.Name = "mnuViewGuidanceSearchIFC982"
        Me.mnuViewGuidanceSearchIFC982.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchIFC982.Text = "Search &IFC 98 Guidance Library..."
        '
        'mnuViewGuidanceSearchMW982
        '
        Me.mnuViewGuidanceSearchMW982.Name = "mnuViewGuidanceSearchMW982"
        Me.mnuViewGuidanceSearchMW982.Size = New System.Drawing.Size(389, 22)
        Me.mnuViewGuidanceSearchMW982.Text = "Search &MW 98 Guidance Library..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(184, 6)
        '
        'mnuViewShowRealJobs2
        '
        Me.mnuViewShowRealJobs2.Name = "mnuViewShowRealJobs2"
        Me.mnuViewShowRealJobs2.Size = New System.Drawing.Size(187, 22)
        Me.mnuViewShowRealJobs2.Text = "&Jobs"
        '
        'mnuViewShowDemoJobs2
        '
        Me.mnuViewShowDemoJobs2.Name = "mnuViewShowDemoJobs2"
        Me.mnuViewShowDemoJobs2.Size = New System.Drawing.Size(187, 22)
        Me.mnuViewShowDemoJobs2.Text = "&Demos"
        '
        'mnuViewShowArchivedJobs2
        '
        Me.mnuViewShowArchivedJobs2.Name = "mnuViewShowArchivedJobs2"
        Me.mnuViewShowArchivedJobs2.Size = New System.Drawing.Size(187, 22)
        Me.mnuViewShowArchivedJobs2.Text = "&Archive"
        '
        'mnuJob2
        '
        Me.mnuJob2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuJobAddForm2, Me.mnuJobOpenForm2, Me.mnuJobCloseForm2, Me.mnuJobRecallLastIssuedForm2, Me.mnuJobDeleteForm2, Me.ToolStripSeparator9, Me.mnuJobATM2, Me.ToolStripSeparator10, Me.mnuJobPrintPreview2, Me.ToolStripSeparator11, Me.mnuJobCostTracking2, Me.ToolStripSeparator12, Me.mnuJobJobCostTrackingReport2, Me.mnuJobJobInstructionsReport2, Me.mnuJobJobActivityReport2, Me.mnuJobJobValuationReport2, Me.mnuJobJobFinancialStatement2})
        Me.mnuJob2.Name = "mnuJob2"
        Me.mnuJob2.Size = New System.Drawing.Size(37, 20)
        Me.mnuJob2.Text = "&Job"
        '
        'mnuJobAddForm2
        '
        Me.mnuJobAddForm2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AIToolStripMenuItem, Me.ETCToolStripMenuItem})
        Me.mnuJobAddForm2.Name = "mnuJobAddForm2"
        Me.mnuJobAddForm2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobAddForm2.Text = "&Add Form"
        '
        'AIToolStripMenuItem
        '
        Me.AIToolStripMenuItem.Name = "AIToolStripMenuItem"
        Me.AIToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.AIToolStripMenuItem.Text = "AI"
        '
        'ETCToolStripMenuItem
        '
        Me.ETCToolStripMenuItem.Name = "ETCToolStripMenuItem"
        Me.ETCToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.ETCToolStripMenuItem.Text = "ETC"
        '
        'mnuJobOpenForm2
        '
        Me.mnuJobOpenForm2.Name = "mnuJobOpenForm2"
        Me.mnuJobOpenForm2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobOpenForm2.Text = "&Open Form"
        '
        'mnuJobCloseForm2
        '
        Me.mnuJobCloseForm2.Name = "mnuJobCloseForm2"
        Me.mnuJobCloseForm2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobCloseForm2.Text = "&Close Form"
        '
        'mnuJobRecallLastIssuedForm2
        '
        Me.mnuJobRecallLastIssuedForm2.Enabled = False
        Me.mnuJobRecallLastIssuedForm2.Name = "mnuJobRecallLastIssuedForm2"
        Me.mnuJobRecallLastIssuedForm2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobRecallLastIssuedForm2.Text = "&Recall Last Issued Form"
        '
        'mnuJobDeleteForm2
        '
        Me.mnuJobDeleteForm2.Name = "mnuJobDeleteForm2"
        Me.mnuJobDeleteForm2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobDeleteForm2.Text = "&Delete Form"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(265, 6)
        '
        'mnuJobATM2
        '
        Me.mnuJobATM2.Name = "mnuJobATM2"
        Me.mnuJobATM2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobATM2.Text = "Add &Team Member"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(265, 6)
        '
        'mnuJobPrintPreview2
        '
        Me.mnuJobPrintPreview2.Name = "mnuJobPrintPreview2"
        Me.mnuJobPrintPreview2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobPrintPreview2.Text = "&Print Preview"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(265, 6)
        '
        'mnuJobCostTracking2
        '
        Me.mnuJobCostTracking2.Name = "mnuJobCostTracking2"
        Me.mnuJobCostTracking2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobCostTracking2.Text = "&Edit Instruction Items Cost Tracking"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(265, 6)
        '
        'mnuJobJobCostTrackingReport2
        '
        Me.mnuJobJobCostTrackingReport2.Name = "mnuJobJobCostTrackingReport2"
        Me.mnuJobJobCostTrackingReport2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobJobCostTrackingReport2.Text = "Job Cost &Tracking Report"
        '
        'mnuJobJobInstructionsReport2
        '
        Me.mnuJobJobInstructionsReport2.Name = "mnuJobJobInstructionsReport2"
        Me.mnuJobJobInstructionsReport2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobJobInstructionsReport2.Text = "Job I&nstructions Report"
        '
        'mnuJobJobActivityReport2
        '
        Me.mnuJobJobActivityReport2.Name = "mnuJobJobActivityReport2"
        Me.mnuJobJobActivityReport2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobJobActivityReport2.Text = "Job Activity Re&port"
        '
        'mnuJobJobValuationReport2
        '
        Me.mnuJobJobValuationReport2.Name = "mnuJobJobValuationReport2"
        Me.mnuJobJobValuationReport2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobJobValuationReport2.Text = "Job &Valuation and Certificates Report"
        '
        'mnuJobJobFinancialStatement2
        '
        Me.mnuJobJobFinancialStatement2.Name = "mnuJobJobFinancialStatement2"
        Me.mnuJobJobFinancialStatement2.Size = New System.Drawing.Size(268, 22)
        Me.mnuJobJobFinancialStatement2.Text = "Job &Financial Statement"
        '
        'mnuTools2
        '
        Me.mnuTools2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsSpellCheck2, Me.ToolStripMenuItem1, Me.ToolStripSeparator14, Me.mnuToolsOptions2, Me.ToolStripSeparator15, Me.mnuToolsAddressBook2, Me.mnuToolsDistributionList2, Me.mnuToolsInstructionTypes2, Me.mnuToolsRoles2, Me.ToolStripSeparator16, Me.mnuToolsEditIssuerDetails2, Me.ToolStripSeparator17, Me.mnuToolsLicenceStatus2, Me.ToolStripSeparator18, Me.mnuToolsCheckForUpdates2, Me.mnuToolsDeliberateCrash2})
        Me.mnuTools2.Name = "mnuTools2"
        Me.mnuTools2.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools2.Text = "&Tools"
        '
        'mnuToolsSpellCheck2
        '
        Me.mnuToolsSpellCheck2.Name = "mnuToolsSpellCheck2"
        Me.mnuToolsSpellCheck2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsSpellCheck2.Text = "Spell Check..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.ToolStripMenuItem1.Text = "Spell Check Options..."
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(186, 6)
        '
        'mnuToolsOptions2
        '
        Me.mnuToolsOptions2.Name = "mnuToolsOptions2"
        Me.mnuToolsOptions2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsOptions2.Text = "Options..."
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(186, 6)
        '
        'mnuToolsAddressBook2
        '
        Me.mnuToolsAddressBook2.Name = "mnuToolsAddressBook2"
        Me.mnuToolsAddressBook2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsAddressBook2.Text = "Address Book..."
        '
        'mnuToolsDistributionList2
        '
        Me.mnuToolsDistributionList2.Name = "mnuToolsDistributionList2"
        Me.mnuToolsDistributionList2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsDistributionList2.Text = "Distribution List..."
        '
        'mnuToolsInstructionTypes2
        '
        Me.mnuToolsInstructionTypes2.Name = "mnuToolsInstructionTypes2"
        Me.mnuToolsInstructionTypes2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsInstructionTypes2.Text = "Instruction Types..."
        '
        'mnuToolsRoles2
        '
        Me.mnuToolsRoles2.Name = "mnuToolsRoles2"
        Me.mnuToolsRoles2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsRoles2.Text = "Roles..."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(186, 6)
        '
        'mnuToolsEditIssuerDetails2
        '
        Me.mnuToolsEditIssuerDetails2.Name = "mnuToolsEditIssuerDetails2"
        Me.mnuToolsEditIssuerDetails2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsEditIssuerDetails2.Text = "Edit Issuer Details..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(186, 6)
        '
        'mnuToolsLicenceStatus2
        '
        Me.mnuToolsLicenceStatus2.Name = "mnuToolsLicenceStatus2"
        Me.mnuToolsLicenceStatus2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsLicenceStatus2.Text = "Licence Status..."
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(186, 6)
        '
        'mnuToolsCheckForUpdates2
        '
        Me.mnuToolsCheckForUpdates2.Name = "mnuToolsCheckForUpdates2"
        Me.mnuToolsCheckForUpdates2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsCheckForUpdates2.Text = "Check For Updates"
        '
        'mnuToolsDeliberateCrash2
        '
        Me.mnuToolsDeliberateCrash2.Name = "mnuToolsDeliberateCrash2"
        Me.mnuToolsDeliberateCrash2.Size = New System.Drawing.Size(189, 22)
        Me.mnuToolsDeliberateCrash2.Text = "Deliberate Crash"
        '
        'mnuHelp2
        '
        Me.mnuHelp2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHelpTopics2, Me.ToolStripSeparator19, Me.mnuHelpShowStartUpHelpPage, Me.mnuHelpWebsite2, Me.mnuHelpFeedback2, Me.ToolStripSeparator20, Me.mnuHelpAbout2})
        Me.mnuHelp2.Name = "mnuHelp2"
        Me.mnuHelp2.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp2.Text = "&Help"
        '
        'mnuHelpHelpTopics2
        '
        Me.mnuHelpHelpTopics2.Name = "mnuHelpHelpTopics2"
        Me.mnuHelpHelpTopics2.Size = New System.Drawing.Size(257, 22)
        Me.mnuHelpHelpTopics2.Text = "Help Topics..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(254, 6)
        '
        'mnuHelpShowStartUpHelpPage
        '
        Me.mnuHelpShowStartUpHelpPage.Name = "mnuHelpShowStartUpHelpPage"
        Me.mnuHelpShowStartUpHelpPage.Size = New System.Drawing.Size(257, 22)
        Me.mnuHelpShowStartUpHelpPage.Text = "Show Start Page..."
        '
        'mnuHelpWebsite2
        '
        Me.mnuHelpWebsite2.Name = "mnuHelpWebsite2"
        Me.mnuHelpWebsite2.Size = New System.Drawing.Size(257, 22)
        Me.mnuHelpWebsite2.Text = "www.contoso.example"
        '
        'mnuHelpFeedback2
        '
        Me.mnuHelpFeedback2.Name = "mnuHelpFeedback2"
        Me.mnuHelpFeedback2.Size = New System.Drawing.Size(257, 22)
        Me.mnuHelpFeedback2.Text = "Send Feedback..."
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(254, 6)
        '
        'mnuHelpAbout2
        '
        Me.mnuHelpAbout2.Name = "mnuHelpAbout2"
        Me.mnuHelpAbout2.Size = New System.Drawing.Size(257, 22)
        Me.mnuHelpAbout2.Text = "About Contoso Contract Administrator"
        '
        'imlJobs
        '
        Me.imlJobs.ImageStream = CType(resources.GetObject("imlJobs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlJobs.TransparentColor = System.Drawing.Color.Transparent
        Me.imlJobs.Images.SetKeyName(0, "all jobs.png")
        Me.imlJobs.Images.SetKeyName(1, "create new job.png")
        Me.imlJobs.Images.SetKeyName(2, "new job in progress.png")
        '
        'tmrExpandLeft
        '
        '
        'tmrCollapseLeft
        '
        '
        'pnlLeftSlug
        '
        Me.pnlLeftSlug.BackColor = System.Drawing.Color.White
        Me.pnlLeftSlug.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pnlLeftSlug.Dock = System.Windows.Forms.DockStyle.[Left]
        Me.pnlLeftSlug.Location = New System.Drawing.Point(0, 25)
        Me.pnlLeftSlug.Name = "pnlLeftSlug"
        Me.pnlLeftSlug.Size = New System.Drawing.Size(21, 495)
        Me.pnlLeftSlug.TabIndex = 1
        Me.pnlLeftSlug.Visible = False
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.SplitContainer1)
        Me.pnlMain.Controls.Add(Me.pnlBottomSlug)
        Me.pnlMain.Controls.Add(Me.pnlToolBar)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(186, 25)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(475, 495)
        Me.pnlMain.TabIndex = 14
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Arrow = "dn"
        Me.SplitContainer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 50)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AllowDrop = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.AxSpellicanCtrl1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.wbStartup)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UcActiveJob1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UcJobExplorer1)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(475, 421)
        Me.SplitContainer1.SplitterDistance = 300
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 17
        '
        'AxSpellicanCtrl1
        '
        Me.AxSpellicanCtrl1.Enabled = True
        Me.AxSpellicanCtrl1.Location = New System.Drawing.Point(212, 179)
        Me.AxSpellicanCtrl1.Name = "AxSpellicanCtrl1"
        Me.AxSpellicanCtrl1.OcxState = CType(resources.GetObject("AxSpellicanCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpellicanCtrl1.Size = New System.Drawing.Size(32, 32)
        Me.AxSpellicanCtrl1.TabIndex = 17
        '
        'wbStartup
        '
        Me.wbStartup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbStartup.Location = New System.Drawing.Point(0, 0)
        Me.wbStartup.Name = "wbStartup"
        Me.wbStartup.Size = New System.Drawing.Size(475, 300)
        Me.wbStartup.TabIndex = 13
        '
        'UcActiveJob1
        '
        Me.UcActiveJob1.ActiveFormTitle = ""
        Me.UcActiveJob1.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.UcActiveJob1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcActiveJob1.ForeColor = System.Drawing.Color.Black
        Me.UcActiveJob1.Location = New System.Drawing.Point(0, 0)
        Me.UcActiveJob1.Margin = New System.Windows.Forms.Padding(0)
        Me.UcActiveJob1.Name = "UcActiveJob1"
        Me.UcActiveJob1.ProjectStore = Me.ProjectStore
        Me.UcActiveJob1.RecallToolTip = ""
        Me.UcActiveJob1.Size = New System.Drawing.Size(475, 116)
        Me.UcActiveJob1.SortColumn = 0
        Me.UcActiveJob1.SortOrder = System.Windows.Forms.SortOrder.None
        Me.UcActiveJob1.SupportedContract = True
        Me.UcActiveJob1.TabIndex = 0
        '
        'UcJobExplorer1
        '
        Me.UcJobExplorer1.ActiveJobTitle = Nothing
        Me.UcJobExplorer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.UcJobExplorer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcJobExplorer1.ForeColor = System.Drawing.Color.Black
        Me.UcJobExplorer1.JobType = CAFProjectStore.ProjectStore.JobType.Normal
        Me.UcJobExplorer1.Location = New System.Drawing.Point(0, 0)
        Me.UcJobExplorer1.Name = "UcJobExplorer1"
        Me.UcJobExplorer1.Size = New System.Drawing.Size(475, 116)
        Me.UcJobExplorer1.SortColumn = 0
        Me.UcJobExplorer1.SortOrder = System.Windows.Forms.SortOrder.None
        Me.UcJobExplorer1.TabIndex = 2
        Me.UcJobExplorer1.Visible = False
        '
        'pnlBottomSlug
        '
        Me.pnlBottomSlug.BackColor = System.Drawing.SystemColors.Control
        Me.pnlBottomSlug.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pnlBottomSlug.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottomSlug.Location = New System.Drawing.Point(0, 471)
        Me.pnlBottomSlug.Name = "pnlBottomSlug"
        Me.pnlBottomSlug.Size = New System.Drawing.Size(475, 24)
        Me.pnlBottomSlug.TabIndex = 3
        Me.pnlBottomSlug.Visible = False
        '
        'pnlToolBar
        '
        Me.pnlToolBar.BackColor = System.Drawing.Color.DimGray
        Me.pnlToolBar.Controls.Add(Me.PnlTools)
        Me.pnlToolBar.Controls.Add(Me.pnlTitle)
        Me.pnlToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Size = New System.Drawing.Size(475, 50)
        Me.pnlToolBar.TabIndex = 14
        Me.pnlToolBar.Visible = False
        '
        'PnlTools
        '
        Me.PnlTools.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PnlTools.Controls.Add(Me.tstJobs)
        Me.PnlTools.Controls.Add(Me.tstForms)
        Me.PnlTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTools.Location = New System.Drawing.Point(0, 25)
        Me.PnlTools.Name = "PnlTools"
        Me.PnlTools.Size = New System.Drawing.Size(475, 25)
        Me.PnlTools.TabIndex = 17
        '
        'tstJobs
        '
        Me.tstJobs.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstJobs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewJob, Me.tsbNewJobInProgress, Me.ToolStripSeparator13, Me.tsbArchive})
        Me.tstJobs.Location = New System.Drawing.Point(0, 0)
        Me.tstJobs.MaximumSize = New System.Drawing.Size(85, 0)
        Me.tstJobs.Name = "tstJobs"
        Me.tstJobs.Size = New System.Drawing.Size(85, 25)
        Me.tstJobs.TabIndex = 18
        Me.tstJobs.Text = "ToolStrip2"
        Me.tstJobs.Visible = False
        '
        'tsbNewJob
        '
        Me.tsbNewJob.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewJob.Image = CType(resources.GetObject("tsbNewJob.Image"), System.Drawing.Image)
        Me.tsbNewJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewJob.Name = "tsbNewJob"
        Me.tsbNewJob.Size = New System.Drawing.Size(23, 22)
        Me.tsbNewJob.Text = "New job"
        '
        'tsbNewJobInProgress
        '
        Me.tsbNewJobInProgress.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewJobInProgress.Image = CType(resources.GetObject("tsbNewJobInProgress.Image"), System.Drawing.Image)
        Me.tsbNewJobInProgress.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewJobInProgress.Name = "tsbNewJobInProgress"
        Me.tsbNewJobInProgress.Size = New System.Drawing.Size(23, 22)
        Me.tsbNewJobInProgress.Text = "New job in progress"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsbArchive
        '
        Me.tsbArchive.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbArchive.ForeColor = System.Drawing.Color.Black
        Me.tsbArchive.Image = CType(resources.GetObject("tsbArchive.Image"), System.Drawing.Image)
        Me.tsbArchive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbArchive.Name = "tsbArchive"
        Me.tsbArchive.Size = New System.Drawing.Size(23, 22)
        Me.tsbArchive.Text = "Archive"
        '
        'tstForms
        '
        Me.tstForms.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstForms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewForm, Me.tsbPrint, Me.tsbPrintPreview, Me.tsbissue, Me.tsbRecall, Me.tsbSpellCheck, Me.ToolStripSeparator21, Me.tsbDelete})
        Me.tstForms.Location = New System.Drawing.Point(0, 0)
        Me.tstForms.MaximumSize = New System.Drawing.Size(155, 0)
        Me.tstForms.Name = "tstForms"
        Me.tstForms.Size = New System.Drawing.Size(155, 25)
        Me.tstForms.TabIndex = 17
        Me.tstForms.Text = "ToolStrip1"
        Me.tstForms.Visible = False
        '
        'tsbNewForm
        '
        Me.tsbNewForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewForm.ForeColor = System.Drawing.Color.Black
        Me.tsbNewForm.Image = CType(resources.GetObject("tsbNewForm.Image"), System.Drawing.Image)
        Me.tsbNewForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewForm.Name = "tsbNewForm"
        Me.tsbNewForm.Size = New System.Drawing.Size(32, 22)
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrint.Text = "Print"
        '
        'tsbPrintPreview
        '
        Me.tsbPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintPreview.Image = CType(resources.GetObject("tsbPrintPreview.Image"), System.Drawing.Image)
        Me.tsbPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintPreview.Name = "tsbPrintPreview"
        Me.tsbPrintPreview.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrintPreview.Text = "Print preview"
        '
        'tsbissue
        '
        Me.tsbissue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbissue.Image = CType(resources.GetObject("tsbissue.Image"), System.Drawing.Image)
        Me.tsbissue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbissue.Name = "tsbissue"
        Me.tsbissue.Size = New System.Drawing.Size(23, 22)
        Me.tsbissue.Text = "Issue"
        '
        'tsbRecall
        '
        Me.tsbRecall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRecall.Image = CType(resources.GetObject("tsbRecall.Image"), System.Drawing.Image)
        Me.tsbRecall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecall.Name = "tsbRecall"
        Me.tsbRecall.Size = New System.Drawing.Size(23, 22)
        Me.tsbRecall.Text = "Recall"
        '
        'tsbSpellCheck
        '
        Me.tsbSpellCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSpellCheck.Image = CType(resources.GetObject("tsbSpellCheck.Image"), System.Drawing.Image)
        Me.tsbSpellCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSpellCheck.Name = "tsbSpellCheck"
        Me.tsbSpellCheck.Size = New System.Drawing.Size(23, 20)
        Me.tsbSpellCheck.Text = "Spell check"
        Me.tsbSpellCheck.Visible = False
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(23, 20)
        Me.tsbDelete.Text = "Delete"
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(475, 25)
        Me.pnlTitle.TabIndex = 16
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.[Left]
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lblTitle.Size = New System.Drawing.Size(181, 21)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.Text = STR_CA_STATUS
        '
        'imlTools
        '
        Me.imlTools.ImageStream = CType(resources.GetObject("imlTools.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTools.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTools.Images.SetKeyName(0, "create new job.png")
        Me.imlTools.Images.SetKeyName(1, "print.png")
        Me.imlTools.Images.SetKeyName(2, "printPreview.png")
        Me.imlTools.Images.SetKeyName(3, "spelling.png")
        Me.imlTools.Images.SetKeyName(4, "issue form.png")
        Me.imlTools.Images.SetKeyName(5, "deleteForm.png")
        Me.imlTools.Images.SetKeyName(6, "new form.png")
        '
        'tmrExpandBottom
        '
        '
        'tmrCollapseBottom
        '
        '
        'tmrCursorDefault
        '
        '
        'pnlRightSlug
        '
        Me.pnlRightSlug.BackColor = System.Drawing.Color.White
        Me.pnlRightSlug.Controls.Add(Me.pbSupportIcon)
        Me.pnlRightSlug.Controls.Add(Me.pbGuidanceIcon)
        Me.pnlRightSlug.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pnlRightSlug.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRightSlug.Location = New System.Drawing.Point(826, 25)
        Me.pnlRightSlug.Name = "pnlRightSlug"
        Me.pnlRightSlug.Size = New System.Drawing.Size(22, 495)
        Me.pnlRightSlug.TabIndex = 11
        Me.pnlRightSlug.Visible = False
        '
        'pbSupportIcon
        '
        Me.pbSupportIcon.Image = CType(resources.GetObject("pbSupportIcon.Image"), System.Drawing.Image)
        Me.pbSupportIcon.Location = New System.Drawing.Point(0, 243)
        Me.pbSupportIcon.Name = "pbSupportIcon"
        Me.pbSupportIcon.Size = New System.Drawing.Size(22, 25)
        Me.pbSupportIcon.TabIndex = 1
        Me.pbSupportIcon.TabStop = False
        '
        'pbGuidanceIcon
        '
        Me.pbGuidanceIcon.Image = CType(resources.GetObject("pbGuidanceIcon.Image"), System.Drawing.Image)
        Me.pbGuidanceIcon.Location = New System.Drawing.Point(0, -1)
        Me.pbGuidanceIcon.Name = "pbGuidanceIcon"
        Me.pbGuidanceIcon.Size = New System.Drawing.Size(22, 25)
        Me.pbGuidanceIcon.TabIndex = 0
        Me.pbGuidanceIcon.TabStop = False
        '
        'tmrExpandRight
        '
        '
        'tmrCollapseRight
        '
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(848, 1)
        Me.Label1.TabIndex = 9
        '
        'spltGuidanceViewSizer
        '
        Me.spltGuidanceViewSizer.Arrow = "rn"
        Me.spltGuidanceViewSizer.BackColor = System.Drawing.Color.DimGray
        Me.spltGuidanceViewSizer.Dock = System.Windows.Forms.DockStyle.Right
        Me.spltGuidanceViewSizer.Location = New System.Drawing.Point(661, 25)
        Me.spltGuidanceViewSizer.Name = "spltGuidanceViewSizer"
        Me.spltGuidanceViewSizer.Size = New System.Drawing.Size(5, 495)
        Me.spltGuidanceViewSizer.TabIndex = 5
        Me.spltGuidanceViewSizer.TabStop = False
        '
        'spltBuilderViewSizer
        '
        Me.spltBuilderViewSizer.Arrow = "ln"
        Me.spltBuilderViewSizer.BackColor = System.Drawing.Color.DimGray
        Me.spltBuilderViewSizer.Location = New System.Drawing.Point(181, 25)
        Me.spltBuilderViewSizer.Name = "spltBuilderViewSizer"
        Me.spltBuilderViewSizer.Size = New System.Drawing.Size(5, 495)
        Me.spltBuilderViewSizer.TabIndex = 3
        Me.spltBuilderViewSizer.TabStop = False
        '
        'pnlGuidanceView
        '
        Me.pnlGuidanceView.BackColor = System.Drawing.SystemColors.Control
        Me.pnlGuidanceView.Controls.Add(Me.mnuViewGuidanceSearchSBC0505)
        Me.pnlGuidanceView.Controls.Add(Me.spltGuidanceSplitter)
        Me.pnlGuidanceView.Controls.Add(Me.UcGuidance1)
        Me.pnlGuidanceView.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlGuidanceView.Location = New System.Drawing.Point(666, 25)
        Me.pnlGuidanceView.Name = "pnlGuidanceView"
        Me.pnlGuidanceView.Size = New System.Drawing.Size(160, 495)
        Me.pnlGuidanceView.TabIndex = 4
        '
        'mnuViewGuidanceSearchSBC0505
        '
        Me.mnuViewGuidanceSearchSBC0505.BlankURL = Nothing
        Me.mnuViewGuidanceSearchSBC0505.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mnuViewGuidanceSearchSBC0505.EditorOpen = False
        Me.mnuViewGuidanceSearchSBC0505.ForeColor = System.Drawing.Color.Black
        Me.mnuViewGuidanceSearchSBC0505.GuidanceLibName = Nothing
        Me.mnuViewGuidanceSearchSBC0505.GuidanceViewType = Nothing
        Me.mnuViewGuidanceSearchSBC0505.Location = New System.Drawing.Point(0, 243)
        Me.mnuViewGuidanceSearchSBC0505.Name = "mnuViewGuidanceSearchSBC0505"
        Me.mnuViewGuidanceSearchSBC0505.ResourcesPath = Nothing
        Me.mnuViewGuidanceSearchSBC0505.Size = New System.Drawing.Size(160, 252)
        Me.mnuViewGuidanceSearchSBC0505.TabIndex = 10
        Me.mnuViewGuidanceSearchSBC0505.ToolbarImageList = Nothing
        '
        'spltGuidanceSplitter
        '
        Me.spltGuidanceSplitter.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.spltGuidanceSplitter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spltGuidanceSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.spltGuidanceSplitter.Location = New System.Drawing.Point(0, 240)
        Me.spltGuidanceSplitter.Name = "spltGuidanceSplitter"
        Me.spltGuidanceSplitter.Size = New System.Drawing.Size(160, 3)
        Me.spltGuidanceSplitter.TabIndex = 9
        Me.spltGuidanceSplitter.TabStop = False
        '
        'UcGuidance1
        '
        Me.UcGuidance1.BlankURL = Nothing
        Me.UcGuidance1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcGuidance1.EditorOpen = False
        Me.UcGuidance1.ForeColor = System.Drawing.Color.Black
        Me.UcGuidance1.GuidanceLibName = Nothing
        Me.UcGuidance1.GuidanceViewType = Nothing
        Me.UcGuidance1.Location = New System.Drawing.Point(0, 0)
        Me.UcGuidance1.Name = "UcGuidance1"
        Me.UcGuidance1.ResourcesPath = Nothing
        Me.UcGuidance1.Size = New System.Drawing.Size(160, 240)
        Me.UcGuidance1.TabIndex = 8
        Me.UcGuidance1.ToolbarImageList = Nothing
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(848, 543)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.spltGuidanceViewSizer)
        Me.Controls.Add(Me.pnlGuidanceView)
        Me.Controls.Add(Me.pnlRightSlug)
        Me.Controls.Add(Me.spltBuilderViewSizer)
        Me.Controls.Add(Me.pnlBuilderView)
        Me.Controls.Add(Me.pnlLeftSlug)
        Me.Controls.Add(Me.stbMain2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu2)
        Me.Controls.Add(Me.ProjectStore)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MainMenuStrip = Me.MainMenu2
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contoso Contract Administrator"
        Me.stbMain2.ResumeLayout(False)
        Me.stbMain2.PerformLayout()
        Me.pnlBuilderView.ResumeLayout(False)
        Me.pnlBuilderViewMain.ResumeLayout(False)
        Me.pnlBuilderViewTop.ResumeLayout(False)
        Me.pnlOperations.ResumeLayout(False)
        Me.pnlOperations.PerformLayout()
        Me.pnlJobAction.ResumeLayout(False)
        CType(Me.dgvJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBuilderViewBottom.ResumeLayout(False)
        Me.MainMenu2.ResumeLayout(False)
        Me.MainMenu2.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlToolBar.ResumeLayout(False)
        Me.PnlTools.ResumeLayout(False)
        Me.PnlTools.PerformLayout()
        Me.tstJobs.ResumeLayout(False)
        Me.tstJobs.PerformLayout()
        Me.tstForms.ResumeLayout(False)
        Me.tstForms.PerformLayout()
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.pnlRightSlug.ResumeLayout(False)
        CType(Me.pbSupportIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbGuidanceIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGuidanceView.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
