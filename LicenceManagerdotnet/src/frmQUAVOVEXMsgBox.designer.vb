Partial Class frmQUAVOVEXMsgBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnNoCancel As System.Windows.Forms.Button
    Friend WithEvents txtMessage As System.Windows.Forms.Label
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents txtExtraMessage As System.Windows.Forms.Label
    Friend WithEvents lblMoreInfo As System.Windows.Forms.Label
    Friend WithEvents pbLink1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQUAVOVEXMsgBox))
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnNoCancel = New System.Windows.Forms.Button()
        Me.txtMessage = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.pbLink1 = New System.Windows.Forms.PictureBox()
        Me.txtExtraMessage = New System.Windows.Forms.Label()
        Me.lblMoreInfo = New System.Windows.Forms.Label()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLink1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(90, 243)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(440, 16)
        Me.LinkLabel1.TabIndex = 27
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "More about the Windows 10 UTF-8 option"
        '
        'btnNoCancel
        '
        Me.btnNoCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNoCancel.AutoSize = True
        Me.btnNoCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNoCancel.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnNoCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNoCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoCancel.Location = New System.Drawing.Point(339, 288)
        Me.btnNoCancel.Name = "btnNoCancel"
        Me.btnNoCancel.Size = New System.Drawing.Size(194, 25)
        Me.btnNoCancel.TabIndex = 23
        Me.btnNoCancel.Text = "Close QUAVOVEX Contract Administrator"
        Me.btnNoCancel.UseVisualStyleBackColor = False
        '
        'txtMessage
        '
        Me.txtMessage.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(66, 16)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(464, 48)
        Me.txtMessage.TabIndex = 21
        Me.txtMessage.Text = "QUAVOVEX Contract Administrator does not support a new option on this computer."
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(16, 16)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(48, 48)
        Me.picIcon.TabIndex = 20
        Me.picIcon.TabStop = False
        '
        'pbLink1
        '
        Me.pbLink1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLink1.Image = CType(resources.GetObject("pbLink1.Image"), System.Drawing.Image)
        Me.pbLink1.Location = New System.Drawing.Point(68, 243)
        Me.pbLink1.Name = "pbLink1"
        Me.pbLink1.Size = New System.Drawing.Size(17, 17)
        Me.pbLink1.TabIndex = 34
        Me.pbLink1.TabStop = False
        '
        'txtExtraMessage
        '
        Me.txtExtraMessage.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtraMessage.Location = New System.Drawing.Point(66, 91)
        Me.txtExtraMessage.Name = "txtExtraMessage"
        Me.txtExtraMessage.Size = New System.Drawing.Size(480, 139)
        Me.txtExtraMessage.TabIndex = 36
        Me.txtExtraMessage.Text = resources.GetString("txtExtraMessage.Text")
        '
        'lblMoreInfo
        '
        Me.lblMoreInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreInfo.Location = New System.Drawing.Point(66, 71)
        Me.lblMoreInfo.Name = "lblMoreInfo"
        Me.lblMoreInfo.Size = New System.Drawing.Size(216, 16)
        Me.lblMoreInfo.TabIndex = 33
        Me.lblMoreInfo.Text = "More information:"
        '
        'frmQUAVOVEXMsgBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(548, 327)
        Me.Controls.Add(Me.txtExtraMessage)
        Me.Controls.Add(Me.pbLink1)
        Me.Controls.Add(Me.lblMoreInfo)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnNoCancel)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.picIcon)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQUAVOVEXMsgBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmQUAVOVEXMsgBox"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLink1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
