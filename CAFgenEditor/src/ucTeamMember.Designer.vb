Partial Class ucTeamMember
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblRole As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmdPickTeamMember As VistaStyle.ToolTipComboBox
    Friend WithEvents cmdPickAllocStaff As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbContactsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pbContactsDelete As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTeamMember))
        Me.cmdPickTeamMember = New VistaStyle.ToolTipComboBox()
        Me.lblRole = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pbContactsDelete = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pbContactsEdit = New System.Windows.Forms.PictureBox()
        Me.cmdPickAllocStaff = New System.Windows.Forms.ComboBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMain.SuspendLayout()
        CType(Me.pbContactsDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbContactsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPickTeamMember
        '
        Me.cmdPickTeamMember.BackColor = System.Drawing.Color.White
        Me.cmdPickTeamMember.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmdPickTeamMember.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickTeamMember.Location = New System.Drawing.Point(168, 4)
        Me.cmdPickTeamMember.Name = "cmdPickTeamMember"
        Me.cmdPickTeamMember.Size = New System.Drawing.Size(152, 21)
        Me.cmdPickTeamMember.TabIndex = 0
        '
        'lblRole
        '
        Me.lblRole.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRole.Location = New System.Drawing.Point(6, 4)
        Me.lblRole.Name = "lblRole"
        Me.lblRole.Size = New System.Drawing.Size(144, 24)
        Me.lblRole.TabIndex = 1
        Me.lblRole.Text = "Role"
        Me.lblRole.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.pbContactsDelete)
        Me.pnlMain.Controls.Add(Me.Panel1)
        Me.pnlMain.Controls.Add(Me.pbContactsEdit)
        Me.pnlMain.Controls.Add(Me.cmdPickAllocStaff)
        Me.pnlMain.Controls.Add(Me.cmdPickTeamMember)
        Me.pnlMain.Controls.Add(Me.lblRole)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(1, 1)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(585, 30)
        Me.pnlMain.TabIndex = 0
        '
        'pbContactsDelete
        '
        Me.pbContactsDelete.BackColor = System.Drawing.Color.Transparent
        Me.pbContactsDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbContactsDelete.ForeColor = System.Drawing.Color.Black
        Me.pbContactsDelete.Location = New System.Drawing.Point(556, 4)
        Me.pbContactsDelete.Name = "pbContactsDelete"
        Me.pbContactsDelete.Size = New System.Drawing.Size(22, 22)
        Me.pbContactsDelete.TabIndex = 95
        Me.pbContactsDelete.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(516, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 24)
        Me.Panel1.TabIndex = 3
        '
        'pbContactsEdit
        '
        Me.pbContactsEdit.BackColor = System.Drawing.Color.Transparent
        Me.pbContactsEdit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbContactsEdit.ForeColor = System.Drawing.Color.Black
        Me.pbContactsEdit.Location = New System.Drawing.Point(524, 4)
        Me.pbContactsEdit.Name = "pbContactsEdit"
        Me.pbContactsEdit.Size = New System.Drawing.Size(22, 22)
        Me.pbContactsEdit.TabIndex = 94
        Me.pbContactsEdit.TabStop = False
        '
        'cmdPickAllocStaff
        '
        Me.cmdPickAllocStaff.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickAllocStaff.Location = New System.Drawing.Point(348, 4)
        Me.cmdPickAllocStaff.Name = "cmdPickAllocStaff"
        Me.cmdPickAllocStaff.Size = New System.Drawing.Size(152, 22)
        Me.cmdPickAllocStaff.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'ucTeamMember
        '
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucTeamMember"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(587, 32)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.pbContactsDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbContactsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
