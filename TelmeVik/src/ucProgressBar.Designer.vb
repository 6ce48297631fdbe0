Imports System.ComponentModel
Partial Public Class ucProgressBar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPercent = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblPercent
        '
        Me.lblPercent.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercent.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent.Location = New System.Drawing.Point(280, 5)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(35, 22)
        Me.lblPercent.TabIndex = 5
        Me.lblPercent.Text = "0"
        Me.lblPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucProgressBar
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPercent})
        Me.DockPadding.All = 5
        Me.Name = "ucProgressBar"
        Me.Size = New System.Drawing.Size(320, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
