<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabReportConfig = New System.Windows.Forms.TabControl()
        Me.TabInterim = New System.Windows.Forms.TabPage()
        Me.TabPayless = New System.Windows.Forms.TabPage()
        Me.TabFinal = New System.Windows.Forms.TabPage()
        Me.TabLatent = New System.Windows.Forms.TabPage()
        Me.lstInterimIFC80 = New System.Windows.Forms.ListView()
        Me.lstInterimIFC84 = New System.Windows.Forms.ListView()
        Me.lstInterimIFC98 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.lstInterimSummary = New System.Windows.Forms.ListView()
        Me.lstInterimIFC02 = New System.Windows.Forms.ListView()
        Me.lstPayless = New System.Windows.Forms.ListView()
        Me.lstFinal = New System.Windows.Forms.ListView()
        Me.lstLatent = New System.Windows.Forms.ListView()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tabReportConfig.SuspendLayout()
        Me.TabInterim.SuspendLayout()
        Me.TabPayless.SuspendLayout()
        Me.TabFinal.SuspendLayout()
        Me.TabLatent.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabReportConfig
        '
        Me.tabReportConfig.Controls.Add(Me.TabInterim)
        Me.tabReportConfig.Controls.Add(Me.TabPayless)
        Me.tabReportConfig.Controls.Add(Me.TabFinal)
        Me.tabReportConfig.Controls.Add(Me.TabLatent)
        Me.tabReportConfig.Location = New System.Drawing.Point(12, 12)
        Me.tabReportConfig.Name = "tabReportConfig"
        Me.tabReportConfig.SelectedIndex = 0
        Me.tabReportConfig.Size = New System.Drawing.Size(560, 300)
        Me.tabReportConfig.TabIndex = 0
        '
        'TabInterim
        '
        Me.TabInterim.Controls.Add(Me.lstInterimIFC80)
        Me.TabInterim.Controls.Add(Me.lstInterimIFC84)
        Me.TabInterim.Controls.Add(Me.lstInterimIFC98)
        Me.TabInterim.Controls.Add(Me.lstInterimSummary)
        Me.TabInterim.Controls.Add(Me.lstInterimIFC02)
        Me.TabInterim.Location = New System.Drawing.Point(4, 22)
        Me.TabInterim.Name = "TabInterim"
        Me.TabInterim.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInterim.Size = New System.Drawing.Size(552, 274)
        Me.TabInterim.TabIndex = 0
        Me.TabInterim.Text = "Interim"
        Me.TabInterim.UseVisualStyleBackColor = True
        '
        'lstInterimIFC80
        '
        Me.lstInterimIFC80.CheckBoxes = True
        Me.lstInterimIFC80.Columns.Add("Report", 200)
        Me.lstInterimIFC80.Columns.Add("Description", 320)
        Me.lstInterimIFC80.FullRowSelect = True
        Me.lstInterimIFC80.Location = New System.Drawing.Point(6, 6)
        Me.lstInterimIFC80.Name = "lstInterimIFC80"
        Me.lstInterimIFC80.Size = New System.Drawing.Size(540, 60)
        Me.lstInterimIFC80.TabIndex = 0
        Me.lstInterimIFC80.UseCompatibleStateImageBehavior = False
        Me.lstInterimIFC80.View = System.Windows.Forms.View.Details
        '
        'lstInterimIFC84
        '
        Me.lstInterimIFC84.CheckBoxes = True
        Me.lstInterimIFC84.Columns.Add("Report", 200)
        Me.lstInterimIFC84.Columns.Add("Description", 320)
        Me.lstInterimIFC84.FullRowSelect = True
        Me.lstInterimIFC84.Location = New System.Drawing.Point(6, 72)
        Me.lstInterimIFC84.Name = "lstInterimIFC84"
        Me.lstInterimIFC84.Size = New System.Drawing.Size(540, 60)
        Me.lstInterimIFC84.TabIndex = 1
        Me.lstInterimIFC84.UseCompatibleStateImageBehavior = False
        Me.lstInterimIFC84.View = System.Windows.Forms.View.Details
        '
        'lstInterimIFC98
        '
        Me.lstInterimIFC98.CheckBoxes = True
        Me.lstInterimIFC98.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstInterimIFC98.FullRowSelect = True
        Me.lstInterimIFC98.Location = New System.Drawing.Point(6, 138)
        Me.lstInterimIFC98.Name = "lstInterimIFC98"
        Me.lstInterimIFC98.Size = New System.Drawing.Size(540, 60)
        Me.lstInterimIFC98.TabIndex = 2
        Me.lstInterimIFC98.UseCompatibleStateImageBehavior = False
        Me.lstInterimIFC98.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Report"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Description"
        Me.ColumnHeader2.Width = 320
        '
        'lstInterimSummary
        '
        Me.lstInterimSummary.CheckBoxes = True
        Me.lstInterimSummary.Location = New System.Drawing.Point(6, 204)
        Me.lstInterimSummary.Name = "lstInterimSummary"
        Me.lstInterimSummary.Size = New System.Drawing.Size(540, 30)
        Me.lstInterimSummary.TabIndex = 3
        Me.lstInterimSummary.UseCompatibleStateImageBehavior = False
        Me.lstInterimSummary.View = System.Windows.Forms.View.Details
        '
        'lstInterimIFC02
        '
        Me.lstInterimIFC02.CheckBoxes = True
        Me.lstInterimIFC02.Location = New System.Drawing.Point(6, 238)
        Me.lstInterimIFC02.Name = "lstInterimIFC02"
        Me.lstInterimIFC02.Size = New System.Drawing.Size(540, 30)
        Me.lstInterimIFC02.TabIndex = 4
        Me.lstInterimIFC02.UseCompatibleStateImageBehavior = False
        Me.lstInterimIFC02.View = System.Windows.Forms.View.Details
        '
        'TabPayless
        '
        Me.TabPayless.Controls.Add(Me.lstPayless)
        Me.TabPayless.Location = New System.Drawing.Point(4, 22)
        Me.TabPayless.Name = "TabPayless"
        Me.TabPayless.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPayless.Size = New System.Drawing.Size(552, 274)
        Me.TabPayless.TabIndex = 1
        Me.TabPayless.Text = "Payless"
        Me.TabPayless.UseVisualStyleBackColor = True
        '
        'lstPayless
        '
        Me.lstPayless.CheckBoxes = True
        Me.lstPayless.Columns.Add("Report", 200)
        Me.lstPayless.Columns.Add("Description", 320)
        Me.lstPayless.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPayless.FullRowSelect = True
        Me.lstPayless.Name = "lstPayless"
        Me.lstPayless.TabIndex = 0
        Me.lstPayless.UseCompatibleStateImageBehavior = False
        Me.lstPayless.View = System.Windows.Forms.View.Details
        '
        'TabFinal
        '
        Me.TabFinal.Controls.Add(Me.lstFinal)
        Me.TabFinal.Location = New System.Drawing.Point(4, 22)
        Me.TabFinal.Name = "TabFinal"
        Me.TabFinal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFinal.Size = New System.Drawing.Size(552, 274)
        Me.TabFinal.TabIndex = 2
        Me.TabFinal.Text = "Final"
        Me.TabFinal.UseVisualStyleBackColor = True
        '
        'lstFinal
        '
        Me.lstFinal.CheckBoxes = True
        Me.lstFinal.Columns.Add("Report", 200)
        Me.lstFinal.Columns.Add("Description", 320)
        Me.lstFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFinal.FullRowSelect = True
        Me.lstFinal.Name = "lstFinal"
        Me.lstFinal.TabIndex = 0
        Me.lstFinal.UseCompatibleStateImageBehavior = False
        Me.lstFinal.View = System.Windows.Forms.View.Details
        '
        'TabLatent
        '
        Me.TabLatent.Controls.Add(Me.lstLatent)
        Me.TabLatent.Location = New System.Drawing.Point(4, 22)
        Me.TabLatent.Name = "TabLatent"
        Me.TabLatent.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLatent.Size = New System.Drawing.Size(552, 274)
        Me.TabLatent.TabIndex = 3
        Me.TabLatent.Text = "Latent"
        Me.TabLatent.UseVisualStyleBackColor = True
        '
        'lstLatent
        '
        Me.lstLatent.CheckBoxes = True
        Me.lstLatent.Columns.Add("Report", 200)
        Me.lstLatent.Columns.Add("Description", 320)
        Me.lstLatent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLatent.FullRowSelect = True
        Me.lstLatent.Name = "lstLatent"
        Me.lstLatent.TabIndex = 0
        Me.lstLatent.UseCompatibleStateImageBehavior = False
        Me.lstLatent.View = System.Windows.Forms.View.Details
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(335, 326)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(416, 326)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(497, 326)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmReportConfig
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.tabReportConfig)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report Configuration"
        Me.tabReportConfig.ResumeLayout(False)
        Me.TabInterim.ResumeLayout(False)
        Me.TabPayless.ResumeLayout(False)
        Me.TabFinal.ResumeLayout(False)
        Me.TabLatent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabReportConfig As System.Windows.Forms.TabControl
    Friend WithEvents TabInterim As System.Windows.Forms.TabPage
    Friend WithEvents TabPayless As System.Windows.Forms.TabPage
    Friend WithEvents TabFinal As System.Windows.Forms.TabPage
    Friend WithEvents TabLatent As System.Windows.Forms.TabPage
    Friend WithEvents lstInterimIFC80 As System.Windows.Forms.ListView
    Friend WithEvents lstInterimIFC84 As System.Windows.Forms.ListView
    Friend WithEvents lstInterimIFC98 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lstInterimSummary As System.Windows.Forms.ListView
    Friend WithEvents lstInterimIFC02 As System.Windows.Forms.ListView
    Friend WithEvents lstPayless As System.Windows.Forms.ListView
    Friend WithEvents lstFinal As System.Windows.Forms.ListView
    Friend WithEvents lstLatent As System.Windows.Forms.ListView
End Class
