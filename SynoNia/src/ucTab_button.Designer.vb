<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTab_button
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlBorder As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblButtonArea As System.Windows.Forms.Label
    Friend WithEvents tbTip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlBorder = New System.Windows.Forms.Panel
        Me.lblButtonArea = New System.Windows.Forms.Label
        Me.tbTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBorder
        '
        Me.pnlBorder.BackColor = System.Drawing.Color.Gray
        Me.pnlBorder.Controls.Add(Me.lblButtonArea)
        Me.pnlBorder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBorder.DockPadding.Left = 1
        Me.pnlBorder.DockPadding.Right = 1
        Me.pnlBorder.DockPadding.Top = 1
        Me.pnlBorder.Location = New System.Drawing.Point(0, 2)
        Me.pnlBorder.Name = "pnlBorder"
        Me.pnlBorder.Size = New System.Drawing.Size(150, 19)
        Me.pnlBorder.TabIndex = 0
        '
        'lblButtonArea
        '
        Me.lblButtonArea.BackColor = System.Drawing.Color.White
        Me.lblButtonArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblButtonArea.Location = New System.Drawing.Point(1, 1)
        Me.lblButtonArea.Name = "lblButtonArea"
        Me.lblButtonArea.Size = New System.Drawing.Size(148, 18)
        Me.lblButtonArea.TabIndex = 0
        Me.lblButtonArea.Text = "Label1"
        Me.lblButtonArea.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucTab_button
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.pnlBorder)
        Me.DockPadding.Top = 2
        Me.Name = "ucTab_button"
        Me.Size = New System.Drawing.Size(150, 21)
        Me.pnlBorder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
