Imports System.ComponentModel
Imports System.ComponentModel.Design

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CAFgen_Button
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblBody As System.Windows.Forms.Label
    Friend WithEvents lblUnderline As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lblBody = New System.Windows.Forms.Label()
        Me.lblUnderline = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMain.Controls.Add(Me.lblBody)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(128, 20)
        Me.pnlMain.TabIndex = 0
        '
        'lblBody
        '
        Me.lblBody.BackColor = System.Drawing.Color.White
        Me.lblBody.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBody.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBody.ForeColor = System.Drawing.Color.Black
        Me.lblBody.Location = New System.Drawing.Point(0, 0)
        Me.lblBody.Name = "lblBody"
        Me.lblBody.Size = New System.Drawing.Size(128, 20)
        Me.lblBody.TabIndex = 0
        Me.lblBody.Text = "Button text"
        Me.lblBody.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnderline
        '
        Me.lblUnderline.BackColor = System.Drawing.Color.Black
        Me.lblUnderline.Location = New System.Drawing.Point(0, 16)
        Me.lblUnderline.Name = "lblUnderline"
        Me.lblUnderline.Size = New System.Drawing.Size(128, 1)
        Me.lblUnderline.TabIndex = 2
        Me.lblUnderline.Text = "Label1"
        '
        'CAFgen_Button
        '
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.lblUnderline)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "CAFgen_Button"
        Me.Size = New System.Drawing.Size(128, 20)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel

End Class
