<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPracticalCompletionBodyMain16
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPracticalCompletionBodyMain16))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblClauseLine1 = New System.Windows.Forms.Label()
        Me.txtFldSectionNum = New SynoNia.CAFgen_Button()
        Me.lblClauseLine2a = New System.Windows.Forms.Label()
        Me.lblClauseLine2b = New System.Windows.Forms.Label()
        Me.lblClauseLine2 = New System.Windows.Forms.Label()
        Me.lblClauseLine2c = New System.Windows.Forms.Label()
        Me.lblClauseLine2d = New System.Windows.Forms.Label()
        Me.lblSectionNum = New System.Windows.Forms.Label()
        Me.rdbSection = New System.Windows.Forms.RadioButton()
        Me.rdbWorks = New System.Windows.Forms.RadioButton()
        Me.pnlJCT = New System.Windows.Forms.Panel()
        Me.lblSupplied2 = New System.Windows.Forms.Label()
        Me.lblSupplied1 = New System.Windows.Forms.Label()
        Me.chkSupplied = New System.Windows.Forms.CheckBox()
        Me.lblComplied2 = New System.Windows.Forms.Label()
        Me.lblComplied1 = New System.Windows.Forms.Label()
        Me.pnlIFC = New System.Windows.Forms.Panel()
        Me.lblSafetyClauseLine = New System.Windows.Forms.Label()
        Me.lblContractorRequirements = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.dtpPracticalCompletionDate = New System.Windows.Forms.DateTimePicker()
        Me.lblOn2 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlJCT.SuspendLayout()
        Me.pnlIFC.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblClauseLine1)
        Me.pnlTop.Controls.Add(Me.txtFldSectionNum)
        Me.pnlTop.Controls.Add(Me.lblClauseLine2a)
        Me.pnlTop.Controls.Add(Me.lblClauseLine2b)
        Me.pnlTop.Controls.Add(Me.lblClauseLine2)
        Me.pnlTop.Controls.Add(Me.lblClauseLine2c)
        Me.pnlTop.Controls.Add(Me.lblClauseLine2d)
        Me.pnlTop.Controls.Add(Me.lblSectionNum)
        Me.pnlTop.Controls.Add(Me.rdbSection)
        Me.pnlTop.Controls.Add(Me.rdbWorks)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(520, 171)
        Me.pnlTop.TabIndex = 0
        '
        'lblClauseLine1
        '
        Me.lblClauseLine1.BackColor = System.Drawing.Color.White
        Me.lblClauseLine1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine1.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine1.Location = New System.Drawing.Point(48, 4)
        Me.lblClauseLine1.Name = "lblClauseLine1"
        Me.lblClauseLine1.Size = New System.Drawing.Size(472, 38)
        Me.lblClauseLine1.TabIndex = 166
        Me.lblClauseLine1.Text = "Under clause 17.1 of the above-mentioned Contract"
        '
        'txtFldSectionNum
        '
        Me.txtFldSectionNum.BackColor = System.Drawing.Color.DimGray
        Me.txtFldSectionNum.ButtonType = SynoNia.CAFgen_Button.button_type.Section_Underlined
        Me.txtFldSectionNum.Caption = ""
        Me.txtFldSectionNum.Elipses = True
        Me.txtFldSectionNum.IsForMainContractor = False
        Me.txtFldSectionNum.IsReallyIssued = True
        Me.txtFldSectionNum.Issued = False
        Me.txtFldSectionNum.Location = New System.Drawing.Point(126, 118)
        Me.txtFldSectionNum.Name = "txtFldSectionNum"
        Me.txtFldSectionNum.Size = New System.Drawing.Size(128, 20)
        Me.txtFldSectionNum.TabIndex = 165
        '
        'lblClauseLine2a
        '
        Me.lblClauseLine2a.AutoSize = True
        Me.lblClauseLine2a.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2a.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2a.Location = New System.Drawing.Point(48, 147)
        Me.lblClauseLine2a.Name = "lblClauseLine2a"
        Me.lblClauseLine2a.Size = New System.Drawing.Size(115, 16)
        Me.lblClauseLine2a.TabIndex = 164
        Me.lblClauseLine2a.Text = "has been achieved"
        '
        'lblClauseLine2b
        '
        Me.lblClauseLine2b.AutoSize = True
        Me.lblClauseLine2b.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2b.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2b.Location = New System.Drawing.Point(48, 72)
        Me.lblClauseLine2b.Name = "lblClauseLine2b"
        Me.lblClauseLine2b.Size = New System.Drawing.Size(146, 16)
        Me.lblClauseLine2b.TabIndex = 163
        Me.lblClauseLine2b.Text = "Practical Completion of "
        '
        'lblClauseLine2
        '
        Me.lblClauseLine2.AutoSize = True
        Me.lblClauseLine2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2.Location = New System.Drawing.Point(48, 42)
        Me.lblClauseLine2.Name = "lblClauseLine2"
        Me.lblClauseLine2.Size = New System.Drawing.Size(246, 16)
        Me.lblClauseLine2.TabIndex = 162
        Me.lblClauseLine2.Text = "I/We hereby certify that in my/our opinion"
        '
        'lblClauseLine2c
        '
        Me.lblClauseLine2c.AutoSize = True
        Me.lblClauseLine2c.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2c.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2c.Location = New System.Drawing.Point(48, 97)
        Me.lblClauseLine2c.Name = "lblClauseLine2c"
        Me.lblClauseLine2c.Size = New System.Drawing.Size(68, 16)
        Me.lblClauseLine2c.TabIndex = 158
        Me.lblClauseLine2c.Text = "the Works"
        '
        'lblClauseLine2d
        '
        Me.lblClauseLine2d.AutoSize = True
        Me.lblClauseLine2d.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2d.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2d.Location = New System.Drawing.Point(259, 120)
        Me.lblClauseLine2d.Name = "lblClauseLine2d"
        Me.lblClauseLine2d.Size = New System.Drawing.Size(82, 16)
        Me.lblClauseLine2d.TabIndex = 157
        Me.lblClauseLine2d.Text = "of the Works"
        '
        'lblSectionNum
        '
        Me.lblSectionNum.AutoSize = True
        Me.lblSectionNum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSectionNum.ForeColor = System.Drawing.Color.Black
        Me.lblSectionNum.Location = New System.Drawing.Point(48, 120)
        Me.lblSectionNum.Name = "lblSectionNum"
        Me.lblSectionNum.Size = New System.Drawing.Size(74, 16)
        Me.lblSectionNum.TabIndex = 156
        Me.lblSectionNum.Text = "Section no."
        '
        'rdbSection
        '
        Me.rdbSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbSection.Location = New System.Drawing.Point(24, 116)
        Me.rdbSection.Name = "rdbSection"
        Me.rdbSection.Size = New System.Drawing.Size(16, 24)
        Me.rdbSection.TabIndex = 2
        Me.rdbSection.TabStop = True
        '
        'rdbWorks
        '
        Me.rdbWorks.Checked = True
        Me.rdbWorks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbWorks.ForeColor = System.Drawing.Color.Black
        Me.rdbWorks.Location = New System.Drawing.Point(24, 93)
        Me.rdbWorks.Name = "rdbWorks"
        Me.rdbWorks.Size = New System.Drawing.Size(16, 24)
        Me.rdbWorks.TabIndex = 1
        Me.rdbWorks.TabStop = True
        '
        'pnlJCT
        '
        Me.pnlJCT.Controls.Add(Me.lblSupplied2)
        Me.pnlJCT.Controls.Add(Me.lblSupplied1)
        Me.pnlJCT.Controls.Add(Me.chkSupplied)
        Me.pnlJCT.Controls.Add(Me.lblComplied2)
        Me.pnlJCT.Controls.Add(Me.lblComplied1)
        Me.pnlJCT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlJCT.Location = New System.Drawing.Point(0, 171)
        Me.pnlJCT.Name = "pnlJCT"
        Me.pnlJCT.Size = New System.Drawing.Size(520, 98)
        Me.pnlJCT.TabIndex = 1
        '
        'lblSupplied2
        '
        Me.lblSupplied2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplied2.ForeColor = System.Drawing.Color.Black
        Me.lblSupplied2.Location = New System.Drawing.Point(56, 74)
        Me.lblSupplied2.Name = "lblSupplied2"
        Me.lblSupplied2.Size = New System.Drawing.Size(452, 21)
        Me.lblSupplied2.TabIndex = 156
        Me.lblSupplied2.Text = "relating to the Contractor's Designed Portion"
        '
        'lblSupplied1
        '
        Me.lblSupplied1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplied1.ForeColor = System.Drawing.Color.Black
        Me.lblSupplied1.Location = New System.Drawing.Point(56, 58)
        Me.lblSupplied1.Name = "lblSupplied1"
        Me.lblSupplied1.Size = New System.Drawing.Size(452, 16)
        Me.lblSupplied1.TabIndex = 155
        Me.lblSupplied1.Text = "and the Contractor has supplied the specified drawings and information"
        '
        'chkSupplied
        '
        Me.chkSupplied.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSupplied.ForeColor = System.Drawing.Color.Black
        Me.chkSupplied.Location = New System.Drawing.Point(32, 54)
        Me.chkSupplied.Name = "chkSupplied"
        Me.chkSupplied.Size = New System.Drawing.Size(16, 24)
        Me.chkSupplied.TabIndex = 2
        '
        'lblComplied2
        '
        Me.lblComplied2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComplied2.ForeColor = System.Drawing.Color.Black
        Me.lblComplied2.Location = New System.Drawing.Point(56, 32)
        Me.lblComplied2.Name = "lblComplied2"
        Me.lblComplied2.Size = New System.Drawing.Size(452, 17)
        Me.lblComplied2.TabIndex = 153
        Me.lblComplied2.Text = "respect of information for the health and safety file"
        '
        'lblComplied1
        '
        Me.lblComplied1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComplied1.ForeColor = System.Drawing.Color.Black
        Me.lblComplied1.Location = New System.Drawing.Point(56, 16)
        Me.lblComplied1.Name = "lblComplied1"
        Me.lblComplied1.Size = New System.Drawing.Size(452, 16)
        Me.lblComplied1.TabIndex = 152
        Me.lblComplied1.Text = "and the Contractor has complied with all the contractual requirements under"
        '
        'pnlIFC
        '
        Me.pnlIFC.Controls.Add(Me.lblSafetyClauseLine)
        Me.pnlIFC.Controls.Add(Me.lblContractorRequirements)
        Me.pnlIFC.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIFC.Location = New System.Drawing.Point(0, 269)
        Me.pnlIFC.Name = "pnlIFC"
        Me.pnlIFC.Size = New System.Drawing.Size(520, 50)
        Me.pnlIFC.TabIndex = 2
        '
        'lblSafetyClauseLine
        '
        Me.lblSafetyClauseLine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSafetyClauseLine.ForeColor = System.Drawing.Color.Black
        Me.lblSafetyClauseLine.Location = New System.Drawing.Point(56, 23)
        Me.lblSafetyClauseLine.Name = "lblSafetyClauseLine"
        Me.lblSafetyClauseLine.Size = New System.Drawing.Size(433, 16)
        Me.lblSafetyClauseLine.TabIndex = 155
        Me.lblSafetyClauseLine.Text = "the above-named building contract"
        '
        'lblContractorRequirements
        '
        Me.lblContractorRequirements.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractorRequirements.ForeColor = System.Drawing.Color.Black
        Me.lblContractorRequirements.Location = New System.Drawing.Point(56, 7)
        Me.lblContractorRequirements.Name = "lblContractorRequirements"
        Me.lblContractorRequirements.Size = New System.Drawing.Size(452, 16)
        Me.lblContractorRequirements.TabIndex = 154
        Me.lblContractorRequirements.Text = "and the Contractor has complied with the contractual requirements under"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.dtpPracticalCompletionDate)
        Me.pnlBottom.Controls.Add(Me.lblOn2)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 319)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(520, 191)
        Me.pnlBottom.TabIndex = 3
        '
        'dtpPracticalCompletionDate
        '
        Me.dtpPracticalCompletionDate.CustomFormat = " "
        Me.dtpPracticalCompletionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPracticalCompletionDate.Location = New System.Drawing.Point(86, 13)
        Me.dtpPracticalCompletionDate.Name = "dtpPracticalCompletionDate"
        Me.dtpPracticalCompletionDate.Size = New System.Drawing.Size(144, 20)
        Me.dtpPracticalCompletionDate.TabIndex = 163
        Me.dtpPracticalCompletionDate.Value = New Date(2017, 4, 26, 0, 0, 0, 0)
        '
        'lblOn2
        '
        Me.lblOn2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOn2.ForeColor = System.Drawing.Color.Black
        Me.lblOn2.Location = New System.Drawing.Point(56, 16)
        Me.lblOn2.Name = "lblOn2"
        Me.lblOn2.Size = New System.Drawing.Size(65, 16)
        Me.lblOn2.TabIndex = 156
        Me.lblOn2.Text = "on"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ucPracticalCompletionBodyMain16
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlIFC)
        Me.Controls.Add(Me.pnlJCT)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucPracticalCompletionBodyMain16"
        Me.Size = New System.Drawing.Size(520, 510)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlJCT.ResumeLayout(False)
        Me.pnlIFC.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlJCT As System.Windows.Forms.Panel
    Friend WithEvents pnlIFC As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents lblClauseLine2c As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine2d As System.Windows.Forms.Label
    Friend WithEvents lblSectionNum As System.Windows.Forms.Label
    Friend WithEvents rdbSection As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWorks As System.Windows.Forms.RadioButton
    Friend WithEvents lblClauseLine2 As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine2b As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine2a As System.Windows.Forms.Label
    Friend WithEvents lblComplied1 As System.Windows.Forms.Label
    Friend WithEvents lblComplied2 As System.Windows.Forms.Label
    Friend WithEvents lblSupplied2 As System.Windows.Forms.Label
    Friend WithEvents lblSupplied1 As System.Windows.Forms.Label
    Friend WithEvents lblSafetyClauseLine As System.Windows.Forms.Label
    Friend WithEvents lblContractorRequirements As System.Windows.Forms.Label
    Friend WithEvents lblOn2 As System.Windows.Forms.Label
    Friend WithEvents chkSupplied As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtFldSectionNum As SynoNia.CAFgen_Button
    Friend WithEvents lblClauseLine1 As System.Windows.Forms.Label
    Friend WithEvents dtpPracticalCompletionDate As System.Windows.Forms.DateTimePicker
End Class
