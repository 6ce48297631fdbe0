<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorSubContract
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlToolBar As System.Windows.Forms.Panel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlNSCControls As System.Windows.Forms.Panel
    Friend WithEvents cmdAddNSC As SynoNia.CAFgen_Button
    Friend WithEvents radYesNSC As System.Windows.Forms.RadioButton
    Friend WithEvents radNoNSC As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorSubContract))
        Me.pnlToolBar = New System.Windows.Forms.Panel
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlNSCControls = New System.Windows.Forms.Panel
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.radYesNSC = New System.Windows.Forms.RadioButton
        Me.radNoNSC = New System.Windows.Forms.RadioButton
        Me.cmdAddNSC = New SynoNia.CAFgen_Button
        Me.pnlToolBar.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlToolBar
        '
        Me.pnlToolBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.pnlToolBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlToolBar.Controls.Add(Me.cmdSave)
        Me.pnlToolBar.Controls.Add(Me.cmdClose)
        Me.pnlToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolBar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlToolBar.Location = New System.Drawing.Point(2, 2)
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.pnlToolBar.Size = New System.Drawing.Size(654, 26)
        Me.pnlToolBar.TabIndex = 72
        '
        'cmdSave
        '
        Me.cmdSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.White
        Me.cmdSave.Location = New System.Drawing.Point(476, 0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 23)
        Me.cmdSave.TabIndex = 36
        Me.cmdSave.Text = "Save"
        '
        'cmdClose
        '
        Me.cmdClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Location = New System.Drawing.Point(564, 0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(88, 23)
        Me.cmdClose.TabIndex = 37
        Me.cmdClose.Text = "Close"
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMain.Controls.Add(Me.pnlNSCControls)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 28)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(654, 66)
        Me.pnlMain.TabIndex = 73
        '
        'pnlNSCControls
        '
        Me.pnlNSCControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNSCControls.Location = New System.Drawing.Point(0, 64)
        Me.pnlNSCControls.Name = "pnlNSCControls"
        Me.pnlNSCControls.Size = New System.Drawing.Size(654, 1)
        Me.pnlNSCControls.TabIndex = 2
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.cmdAddNSC)
        Me.pnlTop.Controls.Add(Me.radYesNSC)
        Me.pnlTop.Controls.Add(Me.radNoNSC)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(654, 64)
        Me.pnlTop.TabIndex = 1
        '
        'radYesNSC
        '
        Me.radYesNSC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radYesNSC.Location = New System.Drawing.Point(64, 32)
        Me.radYesNSC.Name = "radYesNSC"
        Me.radYesNSC.Size = New System.Drawing.Size(288, 16)
        Me.radYesNSC.TabIndex = 1
        Me.radYesNSC.Text = "Include nominated sub-contracts"
        '
        'radNoNSC
        '
        Me.radNoNSC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radNoNSC.Location = New System.Drawing.Point(64, 8)
        Me.radNoNSC.Name = "radNoNSC"
        Me.radNoNSC.Size = New System.Drawing.Size(288, 16)
        Me.radNoNSC.TabIndex = 0
        Me.radNoNSC.Text = "No nominated sub-contracts included"
        '
        'cmdAddNSC
        '
        Me.cmdAddNSC.BackColor = System.Drawing.Color.LightGray
        Me.cmdAddNSC.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.cmdAddNSC.Caption = "Add sub-contract"
        Me.cmdAddNSC.Elipses = True
        Me.cmdAddNSC.IsForMainContractor = False
        Me.cmdAddNSC.IsReallyIssued = True
        Me.cmdAddNSC.Issued = False
        Me.cmdAddNSC.Location = New System.Drawing.Point(424, 32)
        Me.cmdAddNSC.Name = "cmdAddNSC"
        Me.cmdAddNSC.Size = New System.Drawing.Size(120, 20)
        Me.cmdAddNSC.TabIndex = 2
        '
        'frmEditorSubContract
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(664, 424)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlToolBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditorSubContract"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmEditorSubContract"
        Me.pnlToolBar.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
