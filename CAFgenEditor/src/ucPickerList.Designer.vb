Partial Class ucPickerList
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdCloseList As System.Windows.Forms.Button
    Friend WithEvents pnlList As System.Windows.Forms.Panel
    Friend WithEvents pnlListView As System.Windows.Forms.Panel
    Friend WithEvents pnlCalender As System.Windows.Forms.Panel
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents pnlToolbar As System.Windows.Forms.Panel
    Friend WithEvents pnlEmpty As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlList = New System.Windows.Forms.Panel
        Me.pnlCalender = New System.Windows.Forms.Panel
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.pnlEmpty = New System.Windows.Forms.Panel
        Me.pnlListView = New System.Windows.Forms.Panel
        Me.lvList = New DataListView.DataListView
        Me.pnlToolbar = New System.Windows.Forms.Panel
        Me.cmdCloseList = New System.Windows.Forms.Button
        Me.column = New DataListView.DataColumnHeader
        Me.pnlList.SuspendLayout()
        Me.pnlCalender.SuspendLayout()
        Me.pnlListView.SuspendLayout()
        Me.pnlToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlList
        '
        Me.pnlList.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlList.Controls.Add(Me.pnlCalender)
        Me.pnlList.Controls.Add(Me.pnlEmpty)
        Me.pnlList.Controls.Add(Me.pnlListView)
        Me.pnlList.Controls.Add(Me.pnlToolbar)
        Me.pnlList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlList.Location = New System.Drawing.Point(0, 0)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Padding = New System.Windows.Forms.Padding(6)
        Me.pnlList.Size = New System.Drawing.Size(185, 200)
        Me.pnlList.TabIndex = 81
        '
        'pnlCalender
        '
        Me.pnlCalender.BackColor = System.Drawing.Color.Transparent
        Me.pnlCalender.Controls.Add(Me.MonthCalendar1)
        Me.pnlCalender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCalender.Location = New System.Drawing.Point(6, 23)
        Me.pnlCalender.Name = "pnlCalender"
        Me.pnlCalender.Size = New System.Drawing.Size(171, 169)
        Me.pnlCalender.TabIndex = 16
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonthCalendar1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthCalendar1.Location = New System.Drawing.Point(0, 0)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 83
        Me.MonthCalendar1.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(146, Byte), Integer))
        '
        'pnlEmpty
        '
        Me.pnlEmpty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmpty.Location = New System.Drawing.Point(6, 23)
        Me.pnlEmpty.Name = "pnlEmpty"
        Me.pnlEmpty.Size = New System.Drawing.Size(171, 169)
        Me.pnlEmpty.TabIndex = 17
        Me.pnlEmpty.Visible = False
        '
        'pnlListView
        '
        Me.pnlListView.Controls.Add(Me.lvList)
        Me.pnlListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlListView.Location = New System.Drawing.Point(6, 23)
        Me.pnlListView.Name = "pnlListView"
        Me.pnlListView.Size = New System.Drawing.Size(171, 169)
        Me.pnlListView.TabIndex = 15
        '
        'lvList
        '
        Me.lvList.AutoDiscover = False
        Me.lvList.BackColor = System.Drawing.SystemColors.Window
        Me.lvList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvList.DataMember = Nothing
        Me.lvList.DataSource = Nothing
        Me.lvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvList.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lvList.ForeColor = System.Drawing.Color.Black
        Me.lvList.FullRowSelect = True
        Me.lvList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvList.Location = New System.Drawing.Point(0, 0)
        Me.lvList.MultiSelect = False
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(171, 169)
        Me.lvList.TabIndex = 1
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'pnlToolbar
        '
        Me.pnlToolbar.BackColor = System.Drawing.Color.Transparent
        Me.pnlToolbar.Controls.Add(Me.cmdCloseList)
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolbar.Location = New System.Drawing.Point(6, 6)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Size = New System.Drawing.Size(171, 17)
        Me.pnlToolbar.TabIndex = 13
        '
        'cmdCloseList
        '
        Me.cmdCloseList.BackColor = System.Drawing.Color.White
        Me.cmdCloseList.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdCloseList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCloseList.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCloseList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCloseList.Location = New System.Drawing.Point(154, 0)
        Me.cmdCloseList.Name = "cmdCloseList"
        Me.cmdCloseList.Size = New System.Drawing.Size(17, 17)
        Me.cmdCloseList.TabIndex = 0
        Me.cmdCloseList.Text = "X"
        Me.cmdCloseList.UseVisualStyleBackColor = False
        '
        'column
        '
        Me.column.Field = Nothing
        Me.column.Width = 300
        '
        'ucPickerList
        '
        Me.Controls.Add(Me.pnlList)
        Me.Name = "ucPickerList"
        Me.Size = New System.Drawing.Size(185, 200)
        Me.pnlList.ResumeLayout(False)
        Me.pnlCalender.ResumeLayout(False)
        Me.pnlListView.ResumeLayout(False)
        Me.pnlToolbar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents column As DataListView.DataColumnHeader
    Friend WithEvents lvList As DataListView.DataListView

End Class
