Partial Class ucCalendar
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pnlMonthCalendar As System.Windows.Forms.Panel
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdCloseCalendar As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlMonthCalendar = New System.Windows.Forms.Panel()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdCloseCalendar = New System.Windows.Forms.Button()
        Me.pnlMonthCalendar.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMonthCalendar
        '
        Me.pnlMonthCalendar.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlMonthCalendar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMonthCalendar.Controls.Add(Me.MonthCalendar)
        Me.pnlMonthCalendar.Controls.Add(Me.Panel3)
        Me.pnlMonthCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMonthCalendar.DockPadding.Bottom = 6
        Me.pnlMonthCalendar.DockPadding.Left = 6
        Me.pnlMonthCalendar.DockPadding.Right = 6
        Me.pnlMonthCalendar.DockPadding.Top = 2
        Me.pnlMonthCalendar.Location = New System.Drawing.Point(0, 0)
        Me.pnlMonthCalendar.Name = "pnlMonthCalendar"
        Me.pnlMonthCalendar.Size = New System.Drawing.Size(208, 200)
        Me.pnlMonthCalendar.TabIndex = 82
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonthCalendar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthCalendar.Location = New System.Drawing.Point(6, 19)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 82
        Me.MonthCalendar.TitleBackColor = System.Drawing.Color.FromArgb(CType(14, Byte), CType(83, Byte), CType(146, Byte))
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.cmdCloseCalendar)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(6, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(194, 17)
        Me.Panel3.TabIndex = 13
        '
        'cmdCloseCalendar
        '
        Me.cmdCloseCalendar.BackColor = System.Drawing.Color.White
        Me.cmdCloseCalendar.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdCloseCalendar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCloseCalendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCloseCalendar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCloseCalendar.Location = New System.Drawing.Point(177, 0)
        Me.cmdCloseCalendar.Name = "cmdCloseCalendar"
        Me.cmdCloseCalendar.Size = New System.Drawing.Size(17, 17)
        Me.cmdCloseCalendar.TabIndex = 0
        Me.cmdCloseCalendar.Text = "X"
        '
        'ucCalendar
        '
        Me.BackColor = System.Drawing.SystemColors.Desktop
        Me.Controls.Add(Me.pnlMonthCalendar)
        Me.Name = "ucCalendar"
        Me.Size = New System.Drawing.Size(208, 200)
        Me.pnlMonthCalendar.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
