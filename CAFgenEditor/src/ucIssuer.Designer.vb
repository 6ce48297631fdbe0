<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucIssuer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblCompany As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucIssuer))
        Me.cmdPickIssuer = New System.Windows.Forms.ComboBox
        Me.lblCompany = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.cmdPickAllocStaff = New System.Windows.Forms.ComboBox
        Me.pbContactsDelete = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pbContactsEdit = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMain.SuspendLayout()
        CType(Me.pbContactsDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbContactsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPickIssuer
        '
        Me.cmdPickIssuer.BackColor = System.Drawing.Color.White
        Me.cmdPickIssuer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickIssuer.Location = New System.Drawing.Point(6, 4)
        Me.cmdPickIssuer.Name = "cmdPickIssuer"
        Me.cmdPickIssuer.Size = New System.Drawing.Size(152, 22)
        Me.cmdPickIssuer.TabIndex = 0
        '
        'lblCompany
        '
        Me.lblCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(168, 1)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(112, 24)
        Me.lblCompany.TabIndex = 1
        Me.lblCompany.Text = "Role"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.cmdPickAllocStaff)
        Me.pnlMain.Controls.Add(Me.pbContactsDelete)
        Me.pnlMain.Controls.Add(Me.Panel1)
        Me.pnlMain.Controls.Add(Me.pbContactsEdit)
        Me.pnlMain.Controls.Add(Me.cmdPickIssuer)
        Me.pnlMain.Controls.Add(Me.lblCompany)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(1, 1)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(583, 30)
        Me.pnlMain.TabIndex = 0
        '
        'cmdPickAllocStaff
        '
        Me.cmdPickAllocStaff.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickAllocStaff.Location = New System.Drawing.Point(358, 3)
        Me.cmdPickAllocStaff.Name = "cmdPickAllocStaff"
        Me.cmdPickAllocStaff.Size = New System.Drawing.Size(152, 22)
        Me.cmdPickAllocStaff.TabIndex = 96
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
        'ucIssuer
        '
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucIssuer"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(585, 32)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.pbContactsDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbContactsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmdPickIssuer As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbContactsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pbContactsDelete As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents cmdPickAllocStaff As System.Windows.Forms.ComboBox
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
End Class
