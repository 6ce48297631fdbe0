<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartUpHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkDoNotShowMeAgain As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents wbWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents btnClose As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.chkDoNotShowMeAgain = New System.Windows.Forms.CheckBox
        Me.wbWebBrowser = New System.Windows.Forms.WebBrowser
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.chkDoNotShowMeAgain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 471)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(814, 40)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(718, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(96, 40)
        Me.Panel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(8, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'chkDoNotShowMeAgain
        '
        Me.chkDoNotShowMeAgain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotShowMeAgain.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkDoNotShowMeAgain.Location = New System.Drawing.Point(24, 8)
        Me.chkDoNotShowMeAgain.Name = "chkDoNotShowMeAgain"
        Me.chkDoNotShowMeAgain.Size = New System.Drawing.Size(296, 24)
        Me.chkDoNotShowMeAgain.TabIndex = 1
        Me.chkDoNotShowMeAgain.Text = "Do not show me this again."
        '
        'wbWebBrowser
        '
        Me.wbWebBrowser.AllowWebBrowserDrop = False
        Me.wbWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbWebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.wbWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbWebBrowser.Name = "wbWebBrowser"
        Me.wbWebBrowser.ScriptErrorsSuppressed = True
        Me.wbWebBrowser.Size = New System.Drawing.Size(814, 471)
        Me.wbWebBrowser.TabIndex = 1
        Me.wbWebBrowser.WebBrowserShortcutsEnabled = False
        '
        'frmStartUpHelp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(814, 511)
        Me.Controls.Add(Me.wbWebBrowser)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 250)
        Me.Name = "frmStartUpHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
