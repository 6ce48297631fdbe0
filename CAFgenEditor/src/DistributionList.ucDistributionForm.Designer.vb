Partial Class frmEditorDistributionList
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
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
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents chSend As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRole As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCompany As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCopy As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAttention As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDistributionList As SynoNia.ucListBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorDistributionList))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lvDistributionList = New SynoNia.ucListBox
        Me.chSend = New System.Windows.Forms.ColumnHeader
        Me.chRole = New System.Windows.Forms.ColumnHeader
        Me.chCompany = New System.Windows.Forms.ColumnHeader
        Me.chCopy = New System.Windows.Forms.ColumnHeader
        Me.chAttention = New System.Windows.Forms.ColumnHeader
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.lvDistributionList)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(580, 719)
        Me.pnlMain.TabIndex = 0
        '
        'lvDistributionList
        '
        Me.lvDistributionList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvDistributionList.CheckBoxes = True
        Me.lvDistributionList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSend, Me.chRole, Me.chCompany, Me.chCopy, Me.chAttention})
        Me.lvDistributionList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvDistributionList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDistributionList.ForeColor = System.Drawing.Color.Black
        Me.lvDistributionList.FullRowSelect = True
        Me.lvDistributionList.GridLines = True
        Me.lvDistributionList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvDistributionList.Location = New System.Drawing.Point(0, 0)
        Me.lvDistributionList.Name = "lvDistributionList"
        Me.lvDistributionList.Size = New System.Drawing.Size(580, 719)
        Me.lvDistributionList.TabIndex = 0
        Me.lvDistributionList.UseCompatibleStateImageBehavior = False
        Me.lvDistributionList.View = System.Windows.Forms.View.Details
        '
        'chSend
        '
        Me.chSend.Text = "Send"
        Me.chSend.Width = 50
        '
        'chRole
        '
        Me.chRole.Text = "Role"
        Me.chRole.Width = 150
        '
        'chCompany
        '
        Me.chCompany.Text = "Company"
        Me.chCompany.Width = 170
        '
        'chCopy
        '
        Me.chCopy.Text = "Copy"
        '
        'chAttention
        '
        Me.chAttention.Text = "Attention of"
        Me.chAttention.Width = 150
        '
        'frmEditorDistributionList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(590, 776)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorDistributionList"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
