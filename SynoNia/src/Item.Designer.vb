Partial Public Class item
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Public WithEvents lblMarker As System.Windows.Forms.Label
    Public WithEvents lblRight1 As System.Windows.Forms.Label
    Public WithEvents lblRight2 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lblMarker = New System.Windows.Forms.Label()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblRight2 = New System.Windows.Forms.Label()
        Me.lblRight1 = New System.Windows.Forms.Label()
        Me.pnlLeft.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.White
        Me.pnlLeft.Controls.Add(Me.lblMarker)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(1, 2)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(30, 14)
        Me.pnlLeft.TabIndex = 0
        '
        'lblMarker
        '
        Me.lblMarker.BackColor = System.Drawing.Color.Gainsboro
        Me.lblMarker.Location = New System.Drawing.Point(8, 2)
        Me.lblMarker.Name = "lblMarker"
        Me.lblMarker.Size = New System.Drawing.Size(9, 9)
        Me.lblMarker.TabIndex = 0
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.lblRight2)
        Me.pnlRight.Controls.Add(Me.lblRight1)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(31, 2)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(216, 14)
        Me.pnlRight.TabIndex = 1
        '
        'lblRight2
        '
        Me.lblRight2.BackColor = System.Drawing.Color.White
        Me.lblRight2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRight2.ForeColor = System.Drawing.Color.Black
        Me.lblRight2.Location = New System.Drawing.Point(64, 0)
        Me.lblRight2.Name = "lblRight2"
        Me.lblRight2.Size = New System.Drawing.Size(152, 14)
        Me.lblRight2.TabIndex = 2
        Me.lblRight2.Text = "Label2"
        '
        'lblRight1
        '
        Me.lblRight1.BackColor = System.Drawing.Color.White
        Me.lblRight1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRight1.Location = New System.Drawing.Point(0, 0)
        Me.lblRight1.Name = "lblRight1"
        Me.lblRight1.Size = New System.Drawing.Size(64, 14)
        Me.lblRight1.TabIndex = 0
        Me.lblRight1.Text = "Label1"
        '
        'item
        '
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.DockPadding.Bottom = 1
        Me.DockPadding.Left = 1
        Me.DockPadding.Right = 1
        Me.DockPadding.Top = 2
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "item"
        Me.Size = New System.Drawing.Size(248, 17)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
