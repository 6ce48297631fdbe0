Imports CAFgenConsts.modPublicValues

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorRetentionOptions
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorRetentionOptions))
        Me.pnlToolbar = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPoundGroup2 = New System.Windows.Forms.Label()
        Me.txtManual = New System.Windows.Forms.TextBox()
        Me.radManual = New System.Windows.Forms.RadioButton()
        Me.lblPoundGroup1 = New System.Windows.Forms.Label()
        Me.txtCalculated = New System.Windows.Forms.TextBox()
        Me.radCalculated = New System.Windows.Forms.RadioButton()
        Me.pnlToolbar.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlToolbar
        '
        Me.pnlToolbar.BackColor = System.Drawing.Color.White
        Me.pnlToolbar.Controls.Add(Me.btnOK)
        Me.pnlToolbar.Controls.Add(Me.Label6)
        Me.pnlToolbar.Controls.Add(Me.btnCancel)
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlToolbar.Location = New System.Drawing.Point(0, 179)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlToolbar.Size = New System.Drawing.Size(359, 32)
        Me.pnlToolbar.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(184, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 22)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(264, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 22)
        Me.Label6.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(274, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 22)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(12, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(272, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Select amount calculation method"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.lblPoundGroup2)
        Me.GroupBox1.Controls.Add(Me.txtManual)
        Me.GroupBox1.Controls.Add(Me.radManual)
        Me.GroupBox1.Controls.Add(Me.lblPoundGroup1)
        Me.GroupBox1.Controls.Add(Me.txtCalculated)
        Me.GroupBox1.Controls.Add(Me.radCalculated)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 145)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'lblPoundGroup2
        '
        Me.lblPoundGroup2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundGroup2.Location = New System.Drawing.Point(32, 113)
        Me.lblPoundGroup2.Name = "lblPoundGroup2"
        Me.lblPoundGroup2.Size = New System.Drawing.Size(12, 16)
        Me.lblPoundGroup2.TabIndex = 15
        Me.lblPoundGroup2.Text = "£"
        '
        'txtManual
        '
        Me.txtManual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManual.Enabled = False
        Me.txtManual.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtManual.Location = New System.Drawing.Point(48, 112)
        Me.txtManual.MaxLength = 20
        Me.txtManual.Name = "txtManual"
        Me.txtManual.Size = New System.Drawing.Size(120, 20)
        Me.txtManual.TabIndex = 14
        Me.txtManual.Text = "0.00"
        '
        'radManual
        '
        Me.radManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radManual.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radManual.Location = New System.Drawing.Point(16, 88)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(144, 16)
        Me.radManual.TabIndex = 13
        Me.radManual.Text = "Enter amount manually"
        '
        'lblPoundGroup1
        '
        Me.lblPoundGroup1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundGroup1.Location = New System.Drawing.Point(32, 49)
        Me.lblPoundGroup1.Name = "lblPoundGroup1"
        Me.lblPoundGroup1.Size = New System.Drawing.Size(12, 16)
        Me.lblPoundGroup1.TabIndex = 12
        Me.lblPoundGroup1.Text = "£"
        '
        'txtCalculated
        '
        Me.txtCalculated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCalculated.Enabled = False
        Me.txtCalculated.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCalculated.Location = New System.Drawing.Point(48, 48)
        Me.txtCalculated.Name = "txtCalculated"
        Me.txtCalculated.Size = New System.Drawing.Size(120, 20)
        Me.txtCalculated.TabIndex = 11
        Me.txtCalculated.Text = "0.00"
        '
        'radCalculated
        '
        Me.radCalculated.BackColor = System.Drawing.Color.Transparent
        Me.radCalculated.Checked = True
        Me.radCalculated.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCalculated.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCalculated.Location = New System.Drawing.Point(16, 24)
        Me.radCalculated.Name = "radCalculated"
        Me.radCalculated.Size = New System.Drawing.Size(296, 16)
        Me.radCalculated.TabIndex = 10
        Me.radCalculated.TabStop = True
        Me.radCalculated.Text = "Use amount calculated by QUAVOVEX Contract Administrator"
        Me.radCalculated.UseVisualStyleBackColor = False
        '
        'frmEditorRetentionOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(359, 211)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlToolbar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(352, 176)
        Me.Name = "frmEditorRetentionOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Amount"
        Me.pnlToolbar.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlToolbar As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtManual As System.Windows.Forms.TextBox
    Friend WithEvents radManual As System.Windows.Forms.RadioButton
    Friend WithEvents txtCalculated As System.Windows.Forms.TextBox
    Friend WithEvents radCalculated As System.Windows.Forms.RadioButton
    Friend WithEvents lblPoundGroup2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblPoundGroup1 As System.Windows.Forms.Label
#End Region
End Class
