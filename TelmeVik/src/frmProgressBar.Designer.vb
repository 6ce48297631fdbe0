<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgressBar
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents UcProgressBar1 As VistaStyle.ProgressBar
  Friend WithEvents Timer1 As System.Windows.Forms.Timer

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgressBar))
    Me.UcProgressBar1 = New VistaStyle.ProgressBar
    Me.lblMessage = New System.Windows.Forms.Label
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.SuspendLayout()
    '
    'UcProgressBar1
    '
    Me.UcProgressBar1.BackColor = System.Drawing.Color.Transparent
    Me.UcProgressBar1.EndColor = System.Drawing.Color.LimeGreen
    Me.UcProgressBar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UcProgressBar1.ForeColor = System.Drawing.Color.White
    Me.UcProgressBar1.Location = New System.Drawing.Point(8, 24)
    Me.UcProgressBar1.Name = "UcProgressBar1"
    Me.UcProgressBar1.Padding = New System.Windows.Forms.Padding(5)
    Me.UcProgressBar1.Size = New System.Drawing.Size(320, 32)
    Me.UcProgressBar1.StartColor = System.Drawing.Color.LimeGreen
    Me.UcProgressBar1.TabIndex = 0
    Me.UcProgressBar1.Animate = False
    Me.UcProgressBar1.UseWaitCursor = True
    '
    'lblMessage
    '
    Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMessage.Location = New System.Drawing.Point(8, 8)
    Me.lblMessage.Name = "lblMessage"
    Me.lblMessage.Size = New System.Drawing.Size(320, 16)
    Me.lblMessage.TabIndex = 1
    Me.lblMessage.UseWaitCursor = True
    '
    'Timer1
    '
    Me.Timer1.Interval = 1000
    '
    'frmProgressBar
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(338, 64)
    Me.ControlBox = False
    Me.Controls.Add(Me.lblMessage)
    Me.Controls.Add(Me.UcProgressBar1)
    Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "frmProgressBar"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Progress Status"
    Me.TopMost = True
    Me.UseWaitCursor = True
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lblMessage As System.Windows.Forms.Label

End Class
