Partial Class ucPropertiesPanel
    Inherits SynoNia.ExpandingPanel

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblInstructionType As System.Windows.Forms.Label
    Friend WithEvents lbxInstruction As System.Windows.Forms.ListBox
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblInstructionType = New System.Windows.Forms.Label
        Me.lbxInstruction = New System.Windows.Forms.ListBox
        Me.txtType = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.pnlMain.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.cmdDelete)
        Me.pnlMain.Controls.Add(Me.cmdAdd)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.txtType)
        Me.pnlMain.Controls.Add(Me.lbxInstruction)
        Me.pnlMain.Controls.Add(Me.lblInstructionType)
        Me.pnlMain.Controls.Add(Me.lblHeader)
        Me.pnlMain.DockPadding.All = 2
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(570, 279)
        Me.pnlMain.Controls.SetChildIndex(Me.lblHeader, 0)
        Me.pnlMain.Controls.SetChildIndex(Me.lblInstructionType, 0)
        Me.pnlMain.Controls.SetChildIndex(Me.lbxInstruction, 0)
        Me.pnlMain.Controls.SetChildIndex(Me.txtType, 0)
        Me.pnlMain.Controls.SetChildIndex(Me.Label1, 0)
        Me.pnlMain.Controls.SetChildIndex(Me.cmdAdd, 0)
        Me.pnlMain.Controls.SetChildIndex(Me.cmdDelete, 0)
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(2, 2)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(566, 17)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "Label1"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInstructionType
        '
        Me.lblInstructionType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructionType.ForeColor = System.Drawing.Color.Black
        Me.lblInstructionType.Location = New System.Drawing.Point(16, 32)
        Me.lblInstructionType.Name = "lblInstructionType"
        Me.lblInstructionType.Size = New System.Drawing.Size(144, 16)
        Me.lblInstructionType.TabIndex = 2
        Me.lblInstructionType.Text = "Current instruction types:"
        '
        'lbxInstruction
        '
        Me.lbxInstruction.BackColor = System.Drawing.Color.White
        Me.lbxInstruction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbxInstruction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxInstruction.ItemHeight = 15
        Me.lbxInstruction.Location = New System.Drawing.Point(16, 48)
        Me.lbxInstruction.Name = "lbxInstruction"
        Me.lbxInstruction.Size = New System.Drawing.Size(144, 107)
        Me.lbxInstruction.TabIndex = 3
        '
        'txtType
        '
        Me.txtType.BackColor = System.Drawing.Color.White
        Me.txtType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtType.Location = New System.Drawing.Point(184, 48)
        Me.txtType.Name = "txtType"
        Me.txtType.Size = New System.Drawing.Size(168, 21)
        Me.txtType.TabIndex = 4
        Me.txtType.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(184, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Instruction type:"
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.White
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(184, 80)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(80, 23)
        Me.cmdAdd.TabIndex = 6
        Me.cmdAdd.Text = "Add type"
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.White
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(272, 80)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 23)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.Text = "Delete type"
        '
        'ucPropertiesPanel
        '
        Me.DockPadding.All = 1
        Me.Name = "ucPropertiesPanel"
        Me.Size = New System.Drawing.Size(584, 328)
        Me.pnlMain.ResumeLayout(False)

    End Sub

End Class
