<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ucPracticalCompletionBodyMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPracticalCompletionBodyMain))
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
        Me.lblOutstanding = New System.Windows.Forms.Label()
        Me.pnlOutstandingItems = New System.Windows.Forms.Panel()
        Me.rtfOutstandingItems = New System.Windows.Forms.RichTextBox()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.txtDefectsLiabilityDate = New System.Windows.Forms.TextBox()
        Me.lblOn = New System.Windows.Forms.Label()
        Me.lblDefectsClause = New System.Windows.Forms.Label()
        Me.lblOn2 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl()
        Me.pnlTop.SuspendLayout()
        Me.pnlJCT.SuspendLayout()
        Me.pnlIFC.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlOutstandingItems.SuspendLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblClauseLine1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine1.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine1.Location = New System.Drawing.Point(56, 16)
        Me.lblClauseLine1.Name = "lblClauseLine1"
        Me.lblClauseLine1.Size = New System.Drawing.Size(392, 24)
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
        Me.txtFldSectionNum.Location = New System.Drawing.Point(120, 118)
        Me.txtFldSectionNum.Name = "txtFldSectionNum"
        Me.txtFldSectionNum.Size = New System.Drawing.Size(128, 20)
        Me.txtFldSectionNum.TabIndex = 165
        '
        'lblClauseLine2a
        '
        Me.lblClauseLine2a.AutoSize = True
        Me.lblClauseLine2a.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2a.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2a.Location = New System.Drawing.Point(56, 145)
        Me.lblClauseLine2a.Name = "lblClauseLine2a"
        Me.lblClauseLine2a.Size = New System.Drawing.Size(111, 15)
        Me.lblClauseLine2a.TabIndex = 164
        Me.lblClauseLine2a.Text = "has been achieved"
        '
        'lblClauseLine2b
        '
        Me.lblClauseLine2b.AutoSize = True
        Me.lblClauseLine2b.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2b.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2b.Location = New System.Drawing.Point(56, 70)
        Me.lblClauseLine2b.Name = "lblClauseLine2b"
        Me.lblClauseLine2b.Size = New System.Drawing.Size(137, 15)
        Me.lblClauseLine2b.TabIndex = 163
        Me.lblClauseLine2b.Text = "Practical Completion of "
        '
        'lblClauseLine2
        '
        Me.lblClauseLine2.AutoSize = True
        Me.lblClauseLine2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2.Location = New System.Drawing.Point(56, 40)
        Me.lblClauseLine2.Name = "lblClauseLine2"
        Me.lblClauseLine2.Size = New System.Drawing.Size(223, 15)
        Me.lblClauseLine2.TabIndex = 162
        Me.lblClauseLine2.Text = "I/we hereby certify that in my/our opinion"
        '
        'lblClauseLine2c
        '
        Me.lblClauseLine2c.AutoSize = True
        Me.lblClauseLine2c.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2c.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2c.Location = New System.Drawing.Point(56, 95)
        Me.lblClauseLine2c.Name = "lblClauseLine2c"
        Me.lblClauseLine2c.Size = New System.Drawing.Size(62, 15)
        Me.lblClauseLine2c.TabIndex = 158
        Me.lblClauseLine2c.Text = "the Works"
        '
        'lblClauseLine2d
        '
        Me.lblClauseLine2d.AutoSize = True
        Me.lblClauseLine2d.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2d.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2d.Location = New System.Drawing.Point(248, 118)
        Me.lblClauseLine2d.Name = "lblClauseLine2d"
        Me.lblClauseLine2d.Size = New System.Drawing.Size(75, 15)
        Me.lblClauseLine2d.TabIndex = 157
        Me.lblClauseLine2d.Text = "of the Works"
        '
        'lblSectionNum
        '
        Me.lblSectionNum.AutoSize = True
        Me.lblSectionNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSectionNum.ForeColor = System.Drawing.Color.Black
        Me.lblSectionNum.Location = New System.Drawing.Point(56, 118)
        Me.lblSectionNum.Name = "lblSectionNum"
        Me.lblSectionNum.Size = New System.Drawing.Size(68, 15)
        Me.lblSectionNum.TabIndex = 156
        Me.lblSectionNum.Text = "Section no."
        '
        'rdbSection
        '
        Me.rdbSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbSection.Location = New System.Drawing.Point(32, 114)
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
        Me.rdbWorks.Location = New System.Drawing.Point(32, 91)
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
        Me.lblSupplied2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplied2.ForeColor = System.Drawing.Color.Black
        Me.lblSupplied2.Location = New System.Drawing.Point(56, 74)
        Me.lblSupplied2.Name = "lblSupplied2"
        Me.lblSupplied2.Size = New System.Drawing.Size(320, 16)
        Me.lblSupplied2.TabIndex = 156
        Me.lblSupplied2.Text = "relating to Performance Specified Work"
        '
        'lblSupplied1
        '
        Me.lblSupplied1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplied1.ForeColor = System.Drawing.Color.Black
        Me.lblSupplied1.Location = New System.Drawing.Point(56, 58)
        Me.lblSupplied1.Name = "lblSupplied1"
        Me.lblSupplied1.Size = New System.Drawing.Size(400, 16)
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
        Me.lblComplied2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComplied2.ForeColor = System.Drawing.Color.Black
        Me.lblComplied2.Location = New System.Drawing.Point(56, 32)
        Me.lblComplied2.Name = "lblComplied2"
        Me.lblComplied2.Size = New System.Drawing.Size(392, 16)
        Me.lblComplied2.TabIndex = 153
        Me.lblComplied2.Text = "respect of information for the health and safety file"
        '
        'lblComplied1
        '
        Me.lblComplied1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComplied1.ForeColor = System.Drawing.Color.Black
        Me.lblComplied1.Location = New System.Drawing.Point(56, 16)
        Me.lblComplied1.Name = "lblComplied1"
        Me.lblComplied1.Size = New System.Drawing.Size(392, 16)
        Me.lblComplied1.TabIndex = 152
        Me.lblComplied1.Text = "and the Contractor has complied with the contractual requirements in "
        '
        'pnlIFC
        '
        Me.pnlIFC.Controls.Add(Me.lblSafetyClauseLine)
        Me.pnlIFC.Controls.Add(Me.lblContractorRequirements)
        Me.pnlIFC.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIFC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIFC.Location = New System.Drawing.Point(0, 269)
        Me.pnlIFC.Name = "pnlIFC"
        Me.pnlIFC.Size = New System.Drawing.Size(520, 50)
        Me.pnlIFC.TabIndex = 2
        '
        'lblSafetyClauseLine
        '
        Me.lblSafetyClauseLine.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSafetyClauseLine.ForeColor = System.Drawing.Color.Black
        Me.lblSafetyClauseLine.Location = New System.Drawing.Point(56, 23)
        Me.lblSafetyClauseLine.Name = "lblSafetyClauseLine"
        Me.lblSafetyClauseLine.Size = New System.Drawing.Size(392, 16)
        Me.lblSafetyClauseLine.TabIndex = 155
        Me.lblSafetyClauseLine.Text = "respect of information for the health and safety file"
        '
        'lblContractorRequirements
        '
        Me.lblContractorRequirements.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractorRequirements.ForeColor = System.Drawing.Color.Black
        Me.lblContractorRequirements.Location = New System.Drawing.Point(56, 7)
        Me.lblContractorRequirements.Name = "lblContractorRequirements"
        Me.lblContractorRequirements.Size = New System.Drawing.Size(392, 16)
        Me.lblContractorRequirements.TabIndex = 154
        Me.lblContractorRequirements.Text = "and the Contractor has complied with the contractual requirements in "
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.dtpPracticalCompletionDate)
        Me.pnlBottom.Controls.Add(Me.lblOutstanding)
        Me.pnlBottom.Controls.Add(Me.pnlOutstandingItems)
        Me.pnlBottom.Controls.Add(Me.lblLine)
        Me.pnlBottom.Controls.Add(Me.txtDefectsLiabilityDate)
        Me.pnlBottom.Controls.Add(Me.lblOn)
        Me.pnlBottom.Controls.Add(Me.lblDefectsClause)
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
        Me.dtpPracticalCompletionDate.Value = New Date(2017, 10, 26, 0, 0, 0, 0)
        '
        'lblOutstanding
        '
        Me.lblOutstanding.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutstanding.ForeColor = System.Drawing.Color.Black
        Me.lblOutstanding.Location = New System.Drawing.Point(56, 104)
        Me.lblOutstanding.Name = "lblOutstanding"
        Me.lblOutstanding.Size = New System.Drawing.Size(120, 16)
        Me.lblOutstanding.TabIndex = 162
        Me.lblOutstanding.Text = "Outstanding items"
        '
        'pnlOutstandingItems
        '
        Me.pnlOutstandingItems.BackColor = System.Drawing.Color.Black
        Me.pnlOutstandingItems.Controls.Add(Me.rtfOutstandingItems)
        Me.pnlOutstandingItems.Location = New System.Drawing.Point(56, 123)
        Me.pnlOutstandingItems.Name = "pnlOutstandingItems"
        Me.pnlOutstandingItems.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlOutstandingItems.Size = New System.Drawing.Size(400, 64)
        Me.pnlOutstandingItems.TabIndex = 161
        '
        'rtfOutstandingItems
        '
        Me.rtfOutstandingItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfOutstandingItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfOutstandingItems.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfOutstandingItems.Location = New System.Drawing.Point(1, 1)
        Me.rtfOutstandingItems.Name = "rtfOutstandingItems"
        Me.rtfOutstandingItems.Size = New System.Drawing.Size(398, 62)
        Me.rtfOutstandingItems.TabIndex = 2
        Me.rtfOutstandingItems.Text = ""
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Black
        Me.lblLine.Location = New System.Drawing.Point(80, 88)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(136, 1)
        Me.lblLine.TabIndex = 160
        '
        'txtDefectsLiabilityDate
        '
        Me.txtDefectsLiabilityDate.BackColor = System.Drawing.Color.White
        Me.txtDefectsLiabilityDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDefectsLiabilityDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefectsLiabilityDate.Location = New System.Drawing.Point(80, 72)
        Me.txtDefectsLiabilityDate.Name = "txtDefectsLiabilityDate"
        Me.txtDefectsLiabilityDate.ReadOnly = True
        Me.txtDefectsLiabilityDate.Size = New System.Drawing.Size(136, 14)
        Me.txtDefectsLiabilityDate.TabIndex = 159
        Me.txtDefectsLiabilityDate.TabStop = False
        '
        'lblOn
        '
        Me.lblOn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOn.ForeColor = System.Drawing.Color.Black
        Me.lblOn.Location = New System.Drawing.Point(56, 72)
        Me.lblOn.Name = "lblOn"
        Me.lblOn.Size = New System.Drawing.Size(24, 16)
        Me.lblOn.TabIndex = 158
        Me.lblOn.Text = "on"
        '
        'lblDefectsClause
        '
        Me.lblDefectsClause.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectsClause.ForeColor = System.Drawing.Color.Black
        Me.lblDefectsClause.Location = New System.Drawing.Point(56, 56)
        Me.lblDefectsClause.Name = "lblDefectsClause"
        Me.lblDefectsClause.Size = New System.Drawing.Size(360, 16)
        Me.lblDefectsClause.TabIndex = 157
        Me.lblDefectsClause.Text = "The Defects Liability Period for this Section will therefore end"
        '
        'lblOn2
        '
        Me.lblOn2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOn2.ForeColor = System.Drawing.Color.Black
        Me.lblOn2.Location = New System.Drawing.Point(56, 16)
        Me.lblOn2.Name = "lblOn2"
        Me.lblOn2.Size = New System.Drawing.Size(24, 16)
        Me.lblOn2.TabIndex = 156
        Me.lblOn2.Text = "on"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'AxSpellicanCtrl1
        '
        Me.AxSpellicanCtrl1.Enabled = True
        Me.AxSpellicanCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.AxSpellicanCtrl1.Name = "AxSpellicanCtrl1"
        Me.AxSpellicanCtrl1.OcxState = CType(resources.GetObject("AxSpellicanCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpellicanCtrl1.Size = New System.Drawing.Size(32, 32)
        Me.AxSpellicanCtrl1.TabIndex = 4
        Me.AxSpellicanCtrl1.Visible = False
        '
        'ucPracticalCompletionBodyMain
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.AxSpellicanCtrl1)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlIFC)
        Me.Controls.Add(Me.pnlJCT)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucPracticalCompletionBodyMain"
        Me.Size = New System.Drawing.Size(520, 510)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlJCT.ResumeLayout(False)
        Me.pnlIFC.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlOutstandingItems.ResumeLayout(False)
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblDefectsClause As System.Windows.Forms.Label
    Friend WithEvents lblOn As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents chkSupplied As System.Windows.Forms.CheckBox
    Friend WithEvents txtDefectsLiabilityDate As System.Windows.Forms.TextBox
    Friend WithEvents pnlOutstandingItems As System.Windows.Forms.Panel
    Friend WithEvents rtfOutstandingItems As System.Windows.Forms.RichTextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblOutstanding As System.Windows.Forms.Label
    Friend WithEvents txtFldSectionNum As SynoNia.CAFgen_Button
    Friend WithEvents lblClauseLine1 As System.Windows.Forms.Label
    Friend WithEvents dtpPracticalCompletionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl
End Class
