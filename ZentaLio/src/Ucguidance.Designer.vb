Partial Class ucGuidance
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGuidance))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdBack = New System.Windows.Forms.ToolStripButton()
        Me.cmdForward = New System.Windows.Forms.ToolStripButton()
        Me.cmdHome = New System.Windows.Forms.ToolStripButton()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdSynch = New System.Windows.Forms.ToolStripButton()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.pbTitle = New System.Windows.Forms.PictureBox()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.imgListToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.ToolStrip1)
        Me.pnlTop.Controls.Add(Me.pnlTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(416, 50)
        Me.pnlTop.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdBack, Me.cmdForward, Me.cmdHome, Me.cmdSearch, Me.cmdSynch})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(145, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdBack
        '
        Me.cmdBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(23, 22)
        Me.cmdBack.Text = "Back"
        Me.cmdBack.ToolTipText = "Back"
        '
        'cmdForward
        '
        Me.cmdForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdForward.Image = CType(resources.GetObject("cmdForward.Image"), System.Drawing.Image)
        Me.cmdForward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(23, 22)
        Me.cmdForward.Text = "Forward"
        '
        'cmdHome
        '
        Me.cmdHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdHome.Image = CType(resources.GetObject("cmdHome.Image"), System.Drawing.Image)
        Me.cmdHome.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHome.Name = "cmdHome"
        Me.cmdHome.Size = New System.Drawing.Size(23, 22)
        Me.cmdHome.Text = "Home"
        '
        'cmdSearch
        '
        Me.cmdSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(23, 22)
        Me.cmdSearch.Text = "Search"
        '
        'cmdSynch
        '
        Me.cmdSynch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdSynch.Image = CType(resources.GetObject("cmdSynch.Image"), System.Drawing.Image)
        Me.cmdSynch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSynch.Name = "cmdSynch"
        Me.cmdSynch.Size = New System.Drawing.Size(23, 22)
        Me.cmdSynch.Text = "Synchronise"
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.pnlTitle.Controls.Add(Me.pbTitle)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(416, 25)
        Me.pnlTitle.TabIndex = 0
        '
        'pbTitle
        '
        Me.pbTitle.BackColor = System.Drawing.Color.Transparent
        Me.pbTitle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbTitle.ForeColor = System.Drawing.Color.White
        Me.pbTitle.Image = Global.ZentaLio.My.Resources.Resources.guidance_txt
        Me.pbTitle.Location = New System.Drawing.Point(0, 0)
        Me.pbTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.pbTitle.Name = "pbTitle"
        Me.pbTitle.Padding = New System.Windows.Forms.Padding(10, 7, 0, 5)
        Me.pbTitle.Size = New System.Drawing.Size(416, 25)
        Me.pbTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbTitle.TabIndex = 5
        Me.pbTitle.TabStop = False
        Me.pbTitle.Text = "Guidance"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.WebBrowser1)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 50)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(416, 269)
        Me.pnlMain.TabIndex = 1
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(416, 269)
        Me.WebBrowser1.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 319)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 1)
        Me.Panel1.TabIndex = 3
        Me.Panel1.Visible = False
        '
        'imgListToolbar
        '
        Me.imgListToolbar.ImageStream = CType(resources.GetObject("imgListToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListToolbar.Images.SetKeyName(0, "back")
        Me.imgListToolbar.Images.SetKeyName(1, "inactive back")
        Me.imgListToolbar.Images.SetKeyName(2, "forward")
        Me.imgListToolbar.Images.SetKeyName(3, "inactive forward")
        Me.imgListToolbar.Images.SetKeyName(4, "home")
        Me.imgListToolbar.Images.SetKeyName(5, "inactive home")
        Me.imgListToolbar.Images.SetKeyName(6, "search")
        Me.imgListToolbar.Images.SetKeyName(7, "inactive search")
        '
        'ucGuidance
        '
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucGuidance"
        Me.Size = New System.Drawing.Size(416, 320)
        Me.pnlTop.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        CType(Me.pbTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents pbTitle As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSynch As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents imgListToolbar As System.Windows.Forms.ImageList
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
