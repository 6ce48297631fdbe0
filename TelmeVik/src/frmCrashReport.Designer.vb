Partial Class frmCrashReport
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

    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picAppIcon As System.Windows.Forms.PictureBox
    Friend WithEvents llViewData As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnDontSend As System.Windows.Forms.Button
    Friend WithEvents chkContactMe As System.Windows.Forms.CheckBox
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo3 As System.Windows.Forms.Label
    Friend WithEvents lblInfo4 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCrashReport))
        Me.pnlTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picAppIcon = New System.Windows.Forms.PictureBox
        Me.lblInfo1 = New System.Windows.Forms.Label
        Me.lblInfo2 = New System.Windows.Forms.Label
        Me.lblInfo3 = New System.Windows.Forms.Label
        Me.llViewData = New System.Windows.Forms.LinkLabel
        Me.btnSend = New System.Windows.Forms.Button
        Me.btnDontSend = New System.Windows.Forms.Button
        Me.lblInfo4 = New System.Windows.Forms.Label
        Me.chkContactMe = New System.Windows.Forms.CheckBox
        Me.pnlTitle.SuspendLayout()
        CType(Me.picAppIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.White
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.picAppIcon)
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(464, 58)
        Me.pnlTitle.TabIndex = 2
        '
        'lblTitle
        '
        Me.lblTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(64, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(360, 36)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "QUAVOVEX Contract Administrator has encountered a problem and needs to close. We're sorry for the inconvenience."
        '
        'picAppIcon
        '
        Me.picAppIcon.Image = CType(resources.GetObject("picAppIcon.Image"), System.Drawing.Image)
        Me.picAppIcon.Location = New System.Drawing.Point(16, 12)
        Me.picAppIcon.Name = "picAppIcon"
        Me.picAppIcon.Size = New System.Drawing.Size(32, 32)
        Me.picAppIcon.TabIndex = 2
        Me.picAppIcon.TabStop = False
        '
        'lblInfo1
        '
        Me.lblInfo1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblInfo1.Location = New System.Drawing.Point(64, 68)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(344, 27)
        Me.lblInfo1.TabIndex = 3
        Me.lblInfo1.Text = "If you were in the middle of something, your recent work may be lost. Please restart {0}."
        '
        'lblInfo2
        '
        Me.lblInfo2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblInfo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo2.Location = New System.Drawing.Point(64, 112)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(344, 16)
        Me.lblInfo2.TabIndex = 4
        Me.lblInfo2.Text = "Please tell QUAVOVEX about this problem."
        '
        'lblInfo3
        '
        Me.lblInfo3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblInfo3.Location = New System.Drawing.Point(64, 131)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.Size = New System.Drawing.Size(344, 32)
        Me.lblInfo3.TabIndex = 5
        Me.lblInfo3.Text = "We have created a confidential error report to help us improve {0}."
        '
        'llViewData
        '
        Me.llViewData.ActiveLinkColor = System.Drawing.Color.Blue
        Me.llViewData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llViewData.LinkArea = New System.Windows.Forms.LinkArea(0, 21)
        Me.llViewData.LinkColor = System.Drawing.Color.Blue
        Me.llViewData.Location = New System.Drawing.Point(62, 221)
        Me.llViewData.Name = "llViewData"
        Me.llViewData.Size = New System.Drawing.Size(162, 16)
        Me.llViewData.TabIndex = 6
        Me.llViewData.TabStop = True
        Me.llViewData.Text = "View the error report"
        Me.llViewData.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'btnSend
        '
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSend.Location = New System.Drawing.Point(256, 243)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(104, 23)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "&Send Error Report"
        '
        'btnDontSend
        '
        Me.btnDontSend.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnDontSend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDontSend.Location = New System.Drawing.Point(368, 243)
        Me.btnDontSend.Name = "btnDontSend"
        Me.btnDontSend.Size = New System.Drawing.Size(75, 23)
        Me.btnDontSend.TabIndex = 0
        Me.btnDontSend.Text = "&Don't Send"
        '
        'lblInfo4
        '
        Me.lblInfo4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblInfo4.Location = New System.Drawing.Point(64, 163)
        Me.lblInfo4.Name = "lblInfo4"
        Me.lblInfo4.Size = New System.Drawing.Size(344, 32)
        Me.lblInfo4.TabIndex = 7
        Me.lblInfo4.Text = "We occasionally contact customers as part of our error investigations. Please check the box below if we may consult you on this issue."
        '
        'chkContactMe
        '
        Me.chkContactMe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkContactMe.Location = New System.Drawing.Point(68, 198)
        Me.chkContactMe.Name = "chkContactMe"
        Me.chkContactMe.Size = New System.Drawing.Size(340, 16)
        Me.chkContactMe.TabIndex = 8
        Me.chkContactMe.Text = "QUAVOVEX may contact me about this issue."
        '
        'frmCrashReport
        '
        Me.AcceptButton = Me.btnDontSend
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(458, 280)
        Me.Controls.Add(Me.chkContactMe)
        Me.Controls.Add(Me.lblInfo4)
        Me.Controls.Add(Me.btnDontSend)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.llViewData)
        Me.Controls.Add(Me.lblInfo3)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.pnlTitle)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCrashReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCrashReport"
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.picAppIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
