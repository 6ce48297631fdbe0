<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExpandingItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents pnlArr As System.Windows.Forms.Panel
    Friend WithEvents pbLeftArrow As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlRightTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblCounter As System.Windows.Forms.Label
    Public WithEvents pnlMain As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ExpandingItem))
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlRightTitle = New System.Windows.Forms.Panel()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.pnlArr = New System.Windows.Forms.Panel()
        Me.pbLeftArrow = New System.Windows.Forms.PictureBox()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.pnlRightTitle.SuspendLayout()
        Me.pnlArr.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.DockPadding.Bottom = 1
        Me.pnlLeft.DockPadding.Left = 1
        Me.pnlLeft.Location = New System.Drawing.Point(1, 1)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(1, 198)
        Me.pnlLeft.TabIndex = 1
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.DockPadding.Bottom = 1
        Me.pnlRight.DockPadding.Right = 1
        Me.pnlRight.Location = New System.Drawing.Point(366, 1)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(1, 198)
        Me.pnlRight.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 15)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.pnlTitle)
        Me.pnlTop.Controls.Add(Me.pnlArr)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.DockPadding.All = 1
        Me.pnlTop.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.pnlTop.Location = New System.Drawing.Point(2, 1)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(364, 17)
        Me.pnlTop.TabIndex = 4
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.White
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.pnlRightTitle)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTitle.DockPadding.Right = 1
        Me.pnlTitle.Location = New System.Drawing.Point(18, 1)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(345, 15)
        Me.pnlTitle.TabIndex = 2
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(312, 15)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "lblTitle"
        '
        'pnlRightTitle
        '
        Me.pnlRightTitle.Controls.Add(Me.lblCounter)
        Me.pnlRightTitle.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRightTitle.DockPadding.All = 1
        Me.pnlRightTitle.Location = New System.Drawing.Point(312, 0)
        Me.pnlRightTitle.Name = "pnlRightTitle"
        Me.pnlRightTitle.Size = New System.Drawing.Size(32, 15)
        Me.pnlRightTitle.TabIndex = 3
        '
        'lblCounter
        '
        Me.lblCounter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCounter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounter.ForeColor = System.Drawing.Color.Black
        Me.lblCounter.Location = New System.Drawing.Point(1, 1)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(30, 13)
        Me.lblCounter.TabIndex = 1
        Me.lblCounter.Text = "0"
        Me.lblCounter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlArr
        '
        Me.pnlArr.Controls.Add(Me.pbLeftArrow)
        Me.pnlArr.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlArr.DockPadding.Left = 1
        Me.pnlArr.Location = New System.Drawing.Point(1, 1)
        Me.pnlArr.Name = "pnlArr"
        Me.pnlArr.Size = New System.Drawing.Size(17, 15)
        Me.pnlArr.TabIndex = 3
        '
        'pbLeftArrow
        '
        Me.pbLeftArrow.BackColor = System.Drawing.Color.Transparent
        Me.pbLeftArrow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbLeftArrow.Location = New System.Drawing.Point(1, 0)
        Me.pbLeftArrow.Name = "pbLeftArrow"
        Me.pbLeftArrow.Size = New System.Drawing.Size(16, 15)
        Me.pbLeftArrow.TabIndex = 0
        Me.pbLeftArrow.TabStop = False
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.pnlMain)
        Me.pnlMiddle.Controls.Add(Me.pnlBottom)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(2, 18)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(364, 181)
        Me.pnlMiddle.TabIndex = 5
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.DockPadding.All = 1
        Me.pnlMain.ForeColor = System.Drawing.Color.Black
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(364, 180)
        Me.pnlMain.TabIndex = 5
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 180)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(364, 1)
        Me.pnlBottom.TabIndex = 0
        '
        'ExpandingItem
        '
        Me.Controls.Add(Me.pnlMiddle)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.DockPadding.All = 1
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "ExpandingItem"
        Me.Size = New System.Drawing.Size(368, 200)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlRightTitle.ResumeLayout(False)
        Me.pnlArr.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
