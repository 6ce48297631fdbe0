<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTheme
#Region "Windows Form Designer generated code "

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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTheme))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.lblLight = New System.Windows.Forms.Label
        Me.lblDark = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdApply = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdReset = New System.Windows.Forms.Button
        Me.lblDark1 = New System.Windows.Forms.Label
        Me.lblLight1 = New System.Windows.Forms.Label
        Me.lblLight2 = New System.Windows.Forms.Label
        Me.lblDark2 = New System.Windows.Forms.Label
        Me.lblLight3 = New System.Windows.Forms.Label
        Me.lblDark3 = New System.Windows.Forms.Label
        Me.radTheme1 = New System.Windows.Forms.RadioButton
        Me.radTheme2 = New System.Windows.Forms.RadioButton
        Me.radTheme3 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.radTheme4 = New System.Windows.Forms.RadioButton
        Me.lblLight4 = New System.Windows.Forms.Label
        Me.lblDark4 = New System.Windows.Forms.Label
        Me.lblLight5 = New System.Windows.Forms.Label
        Me.lblDark5 = New System.Windows.Forms.Label
        Me.radTheme5 = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lnkThemesHelp = New System.Windows.Forms.LinkLabel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLight
        '
        Me.lblLight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLight.Location = New System.Drawing.Point(112, 48)
        Me.lblLight.Name = "lblLight"
        Me.lblLight.Size = New System.Drawing.Size(96, 24)
        Me.lblLight.TabIndex = 0
        '
        'lblDark
        '
        Me.lblDark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDark.Location = New System.Drawing.Point(112, 80)
        Me.lblDark.Name = "lblDark"
        Me.lblDark.Size = New System.Drawing.Size(96, 24)
        Me.lblDark.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Choose Light Color:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Choose Dark Color:"
        '
        'cmdApply
        '
        Me.cmdApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.Location = New System.Drawing.Point(40, 120)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(64, 24)
        Me.cmdApply.TabIndex = 4
        Me.cmdApply.Text = "Apply"
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(184, 120)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(64, 24)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(256, 120)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 24)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdReset
        '
        Me.cmdReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReset.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.Location = New System.Drawing.Point(112, 120)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(64, 24)
        Me.cmdReset.TabIndex = 7
        Me.cmdReset.Text = "Reset"
        '
        'lblDark1
        '
        Me.lblDark1.Location = New System.Drawing.Point(24, 16)
        Me.lblDark1.Name = "lblDark1"
        Me.lblDark1.Size = New System.Drawing.Size(32, 32)
        Me.lblDark1.TabIndex = 8
        '
        'lblLight1
        '
        Me.lblLight1.Location = New System.Drawing.Point(32, 24)
        Me.lblLight1.Name = "lblLight1"
        Me.lblLight1.Size = New System.Drawing.Size(32, 32)
        Me.lblLight1.TabIndex = 9
        '
        'lblLight2
        '
        Me.lblLight2.Location = New System.Drawing.Point(104, 24)
        Me.lblLight2.Name = "lblLight2"
        Me.lblLight2.Size = New System.Drawing.Size(32, 32)
        Me.lblLight2.TabIndex = 11
        '
        'lblDark2
        '
        Me.lblDark2.Location = New System.Drawing.Point(96, 16)
        Me.lblDark2.Name = "lblDark2"
        Me.lblDark2.Size = New System.Drawing.Size(32, 32)
        Me.lblDark2.TabIndex = 10
        '
        'lblLight3
        '
        Me.lblLight3.Location = New System.Drawing.Point(176, 24)
        Me.lblLight3.Name = "lblLight3"
        Me.lblLight3.Size = New System.Drawing.Size(32, 32)
        Me.lblLight3.TabIndex = 13
        '
        'lblDark3
        '
        Me.lblDark3.Location = New System.Drawing.Point(168, 16)
        Me.lblDark3.Name = "lblDark3"
        Me.lblDark3.Size = New System.Drawing.Size(32, 32)
        Me.lblDark3.TabIndex = 12
        '
        'radTheme1
        '
        Me.radTheme1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTheme1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTheme1.Location = New System.Drawing.Point(8, 64)
        Me.radTheme1.Name = "radTheme1"
        Me.radTheme1.Size = New System.Drawing.Size(64, 16)
        Me.radTheme1.TabIndex = 14
        Me.radTheme1.Text = "Theme1"
        '
        'radTheme2
        '
        Me.radTheme2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTheme2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTheme2.Location = New System.Drawing.Point(80, 64)
        Me.radTheme2.Name = "radTheme2"
        Me.radTheme2.Size = New System.Drawing.Size(64, 16)
        Me.radTheme2.TabIndex = 15
        Me.radTheme2.Text = "Theme2"
        '
        'radTheme3
        '
        Me.radTheme3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTheme3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTheme3.Location = New System.Drawing.Point(152, 64)
        Me.radTheme3.Name = "radTheme3"
        Me.radTheme3.Size = New System.Drawing.Size(64, 16)
        Me.radTheme3.TabIndex = 16
        Me.radTheme3.Text = "Theme3"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 24)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Old Way - Can still use this to test potential new themes."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblLight)
        Me.Panel1.Controls.Add(Me.lblDark)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(448, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 112)
        Me.Panel1.TabIndex = 18
        '
        'radTheme4
        '
        Me.radTheme4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radTheme4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTheme4.Location = New System.Drawing.Point(224, 64)
        Me.radTheme4.Name = "radTheme4"
        Me.radTheme4.Size = New System.Drawing.Size(64, 16)
        Me.radTheme4.TabIndex = 21
        Me.radTheme4.Text = "Theme4"
        '
        'lblLight4
        '
        Me.lblLight4.Location = New System.Drawing.Point(248, 24)
        Me.lblLight4.Name = "lblLight4"
        Me.lblLight4.Size = New System.Drawing.Size(32, 32)
        Me.lblLight4.TabIndex = 20
        '
        'lblDark4
        '
        Me.lblDark4.Location = New System.Drawing.Point(240, 16)
        Me.lblDark4.Name = "lblDark4"
        Me.lblDark4.Size = New System.Drawing.Size(32, 32)
        Me.lblDark4.TabIndex = 19
        '
        'lblLight5
        '
        Me.lblLight5.Location = New System.Drawing.Point(320, 24)
        Me.lblLight5.Name = "lblLight5"
        Me.lblLight5.Size = New System.Drawing.Size(32, 32)
        Me.lblLight5.TabIndex = 23
        '
        'lblDark5
        '
        Me.lblDark5.Location = New System.Drawing.Point(312, 16)
        Me.lblDark5.Name = "lblDark5"
        Me.lblDark5.Size = New System.Drawing.Size(32, 32)
        Me.lblDark5.TabIndex = 22
        '
        'radTheme5
        '
        Me.radTheme5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTheme5.Location = New System.Drawing.Point(296, 64)
        Me.radTheme5.Name = "radTheme5"
        Me.radTheme5.Size = New System.Drawing.Size(64, 16)
        Me.radTheme5.TabIndex = 24
        Me.radTheme5.Text = "Theme5"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 88)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'lnkThemesHelp
        '
        Me.lnkThemesHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkThemesHelp.Location = New System.Drawing.Point(24, 88)
        Me.lnkThemesHelp.Name = "lnkThemesHelp"
        Me.lnkThemesHelp.Size = New System.Drawing.Size(232, 16)
        Me.lnkThemesHelp.TabIndex = 25
        Me.lnkThemesHelp.TabStop = True
        Me.lnkThemesHelp.Text = "More about changing the theme"
        '
        'frmTheme
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(362, 168)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnkThemesHelp)
        Me.Controls.Add(Me.radTheme5)
        Me.Controls.Add(Me.lblLight5)
        Me.Controls.Add(Me.lblDark5)
        Me.Controls.Add(Me.radTheme4)
        Me.Controls.Add(Me.lblLight4)
        Me.Controls.Add(Me.lblDark4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.radTheme3)
        Me.Controls.Add(Me.radTheme2)
        Me.Controls.Add(Me.radTheme1)
        Me.Controls.Add(Me.lblLight3)
        Me.Controls.Add(Me.lblDark3)
        Me.Controls.Add(Me.lblLight2)
        Me.Controls.Add(Me.lblDark2)
        Me.Controls.Add(Me.lblLight1)
        Me.Controls.Add(Me.lblDark1)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTheme"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Theme"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lblLight As System.Windows.Forms.Label
    Friend WithEvents lblDark As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents lblDark1 As System.Windows.Forms.Label
    Friend WithEvents lblLight1 As System.Windows.Forms.Label
    Friend WithEvents lblLight2 As System.Windows.Forms.Label
    Friend WithEvents lblDark2 As System.Windows.Forms.Label
    Friend WithEvents lblLight3 As System.Windows.Forms.Label
    Friend WithEvents lblDark3 As System.Windows.Forms.Label
    Friend WithEvents radTheme1 As System.Windows.Forms.RadioButton
    Friend WithEvents radTheme2 As System.Windows.Forms.RadioButton
    Friend WithEvents radTheme3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radTheme4 As System.Windows.Forms.RadioButton
    Friend WithEvents lblLight4 As System.Windows.Forms.Label
    Friend WithEvents lblDark4 As System.Windows.Forms.Label
    Friend WithEvents lblLight5 As System.Windows.Forms.Label
    Friend WithEvents lblDark5 As System.Windows.Forms.Label
    Friend WithEvents radTheme5 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkThemesHelp As System.Windows.Forms.LinkLabel
End Class
