<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents pbxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblQues As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents pbxHelp As System.Windows.Forms.PictureBox
    Friend WithEvents pbxWarning As System.Windows.Forms.PictureBox
    Friend WithEvents pbxError As System.Windows.Forms.PictureBox
    Friend WithEvents pbxQues As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetry As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessageBox))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnNo = New System.Windows.Forms.Button
        Me.btnYes = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.pbxInformation = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblQues = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.pbxHelp = New System.Windows.Forms.PictureBox
        Me.pbxWarning = New System.Windows.Forms.PictureBox
        Me.pbxError = New System.Windows.Forms.PictureBox
        Me.pbxQues = New System.Windows.Forms.PictureBox
        Me.btnRetry = New System.Windows.Forms.Button
        CType(Me.pbxInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxQues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.White
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(66, 40)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(384, 62)
        Me.lblMessage.TabIndex = 2
        Me.lblMessage.Text = "Label1"
        '
        'btnNo
        '
        Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNo.Location = New System.Drawing.Point(383, 150)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(80, 24)
        Me.btnNo.TabIndex = 7
        Me.btnNo.Text = "No"
        Me.btnNo.Visible = False
        '
        'btnYes
        '
        Me.btnYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnYes.Location = New System.Drawing.Point(279, 150)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(80, 24)
        Me.btnYes.TabIndex = 6
        Me.btnYes.Text = "Yes"
        Me.btnYes.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(191, 150)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Visible = False
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Location = New System.Drawing.Point(96, 150)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 24)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "OK"
        Me.btnOk.Visible = False
        '
        'pbxInformation
        '
        Me.pbxInformation.Image = CType(resources.GetObject("pbxInformation.Image"), System.Drawing.Image)
        Me.pbxInformation.Location = New System.Drawing.Point(18, 18)
        Me.pbxInformation.Name = "pbxInformation"
        Me.pbxInformation.Size = New System.Drawing.Size(36, 36)
        Me.pbxInformation.TabIndex = 8
        Me.pbxInformation.TabStop = False
        Me.pbxInformation.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.White
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(66, 15)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(384, 16)
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Text = "Title"
        '
        'lblQues
        '
        Me.lblQues.BackColor = System.Drawing.Color.White
        Me.lblQues.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQues.Location = New System.Drawing.Point(72, 102)
        Me.lblQues.Name = "lblQues"
        Me.lblQues.Size = New System.Drawing.Size(384, 16)
        Me.lblQues.TabIndex = 10
        Me.lblQues.Text = "Ques"
        Me.lblQues.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkHelp
        '
        Me.lnkHelp.Location = New System.Drawing.Point(144, 126)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 16)
        Me.lnkHelp.TabIndex = 11
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "LinkLabel1"
        '
        'pbxHelp
        '
        Me.pbxHelp.Image = CType(resources.GetObject("pbxHelp.Image"), System.Drawing.Image)
        Me.pbxHelp.Location = New System.Drawing.Point(80, 126)
        Me.pbxHelp.Name = "pbxHelp"
        Me.pbxHelp.Size = New System.Drawing.Size(16, 16)
        Me.pbxHelp.TabIndex = 18
        Me.pbxHelp.TabStop = False
        '
        'pbxWarning
        '
        Me.pbxWarning.Image = CType(resources.GetObject("pbxWarning.Image"), System.Drawing.Image)
        Me.pbxWarning.Location = New System.Drawing.Point(18, 18)
        Me.pbxWarning.Name = "pbxWarning"
        Me.pbxWarning.Size = New System.Drawing.Size(36, 36)
        Me.pbxWarning.TabIndex = 19
        Me.pbxWarning.TabStop = False
        Me.pbxWarning.Visible = False
        '
        'pbxError
        '
        Me.pbxError.Image = CType(resources.GetObject("pbxError.Image"), System.Drawing.Image)
        Me.pbxError.Location = New System.Drawing.Point(18, 18)
        Me.pbxError.Name = "pbxError"
        Me.pbxError.Size = New System.Drawing.Size(36, 36)
        Me.pbxError.TabIndex = 20
        Me.pbxError.TabStop = False
        Me.pbxError.Visible = False
        '
        'pbxQues
        '
        Me.pbxQues.Image = CType(resources.GetObject("pbxQues.Image"), System.Drawing.Image)
        Me.pbxQues.Location = New System.Drawing.Point(18, 18)
        Me.pbxQues.Name = "pbxQues"
        Me.pbxQues.Size = New System.Drawing.Size(36, 36)
        Me.pbxQues.TabIndex = 21
        Me.pbxQues.TabStop = False
        Me.pbxQues.Visible = False
        '
        'btnRetry
        '
        Me.btnRetry.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btnRetry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetry.Location = New System.Drawing.Point(8, 150)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.Size = New System.Drawing.Size(80, 24)
        Me.btnRetry.TabIndex = 22
        Me.btnRetry.Text = "Retry"
        Me.btnRetry.Visible = False
        '
        'frmMessageBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(528, 196)
        Me.Controls.Add(Me.btnRetry)
        Me.Controls.Add(Me.pbxQues)
        Me.Controls.Add(Me.pbxError)
        Me.Controls.Add(Me.pbxWarning)
        Me.Controls.Add(Me.pbxHelp)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblQues)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pbxInformation)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblMessage)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessageBox"
        Me.Text = "frmMessageBox"
        CType(Me.pbxInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxQues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
