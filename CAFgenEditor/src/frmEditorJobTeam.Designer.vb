<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorJobTeam
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        If disposing Then m_ProjectStore = Nothing ' a closed editor no longer answers the store's CompanyDetailsChanged
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlTeamMemberControls As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents pnlTop0 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlAddMember As System.Windows.Forms.Panel
    Friend WithEvents cmdPickNewMember As SynoNia.CAFgen_Button
    Friend WithEvents UcIssuer1 As CAFgenEditor.ucIssuer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorJobTeam))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlAddMember = New System.Windows.Forms.Panel()
        Me.cmdAddRole = New System.Windows.Forms.Button()
        Me.cmdPickNewMember = New SynoNia.CAFgen_Button()
        Me.pnlTeamMemberControls = New System.Windows.Forms.Panel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlTop1 = New System.Windows.Forms.Panel()
        Me.UcIssuer1 = New CAFgenEditor.ucIssuer()
        Me.pnlTop0 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.pnlAddMember.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlTop1.SuspendLayout()
        Me.pnlTop0.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.pnlAddMember)
        Me.pnlMain.Controls.Add(Me.pnlTeamMemberControls)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Controls.Add(Me.pnlTop1)
        Me.pnlMain.Controls.Add(Me.pnlTop0)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(688, 381)
        Me.pnlMain.TabIndex = 74
        '
        'pnlAddMember
        '
        Me.pnlAddMember.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlAddMember.Controls.Add(Me.cmdAddRole)
        Me.pnlAddMember.Controls.Add(Me.cmdPickNewMember)
        Me.pnlAddMember.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddMember.Location = New System.Drawing.Point(0, 321)
        Me.pnlAddMember.Name = "pnlAddMember"
        Me.pnlAddMember.Size = New System.Drawing.Size(688, 46)
        Me.pnlAddMember.TabIndex = 154
        '
        'cmdAddRole
        '
        Me.cmdAddRole.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdAddRole.FlatAppearance.BorderColor = System.Drawing.SystemColors.ButtonShadow
        Me.cmdAddRole.FlatAppearance.BorderSize = 0
        Me.cmdAddRole.Location = New System.Drawing.Point(165, 15)
        Me.cmdAddRole.Name = "cmdAddRole"
        Me.cmdAddRole.Size = New System.Drawing.Size(128, 20)
        Me.cmdAddRole.TabIndex = 6
        Me.cmdAddRole.Text = "Edit roles"
        Me.cmdAddRole.UseVisualStyleBackColor = False
        '
        'cmdPickNewMember
        '
        Me.cmdPickNewMember.BackColor = System.Drawing.Color.DimGray
        Me.cmdPickNewMember.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.cmdPickNewMember.Caption = "Add member"
        Me.cmdPickNewMember.Elipses = True
        Me.cmdPickNewMember.IsForMainContractor = False
        Me.cmdPickNewMember.IsReallyIssued = True
        Me.cmdPickNewMember.Issued = False
        Me.cmdPickNewMember.Location = New System.Drawing.Point(28, 15)
        Me.cmdPickNewMember.Name = "cmdPickNewMember"
        Me.cmdPickNewMember.Size = New System.Drawing.Size(120, 20)
        Me.cmdPickNewMember.TabIndex = 5
        '
        'pnlTeamMemberControls
        '
        Me.pnlTeamMemberControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlTeamMemberControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTeamMemberControls.Location = New System.Drawing.Point(0, 145)
        Me.pnlTeamMemberControls.Name = "pnlTeamMemberControls"
        Me.pnlTeamMemberControls.Size = New System.Drawing.Size(688, 176)
        Me.pnlTeamMemberControls.TabIndex = 148
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.Panel2)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 89)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(688, 56)
        Me.pnlTop.TabIndex = 151
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(371, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Contact"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(192, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Company"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Role"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(28, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(570, 1)
        Me.Panel2.TabIndex = 0
        '
        'pnlTop1
        '
        Me.pnlTop1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlTop1.Controls.Add(Me.UcIssuer1)
        Me.pnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop1.Location = New System.Drawing.Point(0, 56)
        Me.pnlTop1.Name = "pnlTop1"
        Me.pnlTop1.Size = New System.Drawing.Size(688, 33)
        Me.pnlTop1.TabIndex = 153
        '
        'UcIssuer1
        '
        Me.UcIssuer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.UcIssuer1.IsDesignAndBuild = False
        Me.UcIssuer1.Location = New System.Drawing.Point(18, 0)
        Me.UcIssuer1.Name = "UcIssuer1"
        Me.UcIssuer1.Padding = New System.Windows.Forms.Padding(1)
        Me.UcIssuer1.Size = New System.Drawing.Size(585, 32)
        Me.UcIssuer1.TabIndex = 0
        '
        'pnlTop0
        '
        Me.pnlTop0.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlTop0.Controls.Add(Me.Label4)
        Me.pnlTop0.Controls.Add(Me.Label5)
        Me.pnlTop0.Controls.Add(Me.Label6)
        Me.pnlTop0.Controls.Add(Me.Panel3)
        Me.pnlTop0.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop0.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop0.Name = "pnlTop0"
        Me.pnlTop0.Size = New System.Drawing.Size(688, 56)
        Me.pnlTop0.TabIndex = 152
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(371, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Contact"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(192, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Company"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(25, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Issuer"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(28, 49)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(570, 1)
        Me.Panel3.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'frmEditorJobTeam
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(688, 379)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditorJobTeam"
        Me.Text = "frmEditorJobTeam"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlAddMember.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop1.ResumeLayout(False)
        Me.pnlTop0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddRole As System.Windows.Forms.Button
End Class
