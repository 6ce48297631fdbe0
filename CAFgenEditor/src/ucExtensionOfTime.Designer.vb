<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucExtensionOfTime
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

    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblExtensionLine2 As System.Windows.Forms.Label
    Friend WithEvents lblExtensionLine1 As System.Windows.Forms.Label
    Friend WithEvents rdbWorks As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSection As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine1 As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine2 As System.Windows.Forms.Label
    Friend WithEvents rtfReason As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlReasons As System.Windows.Forms.Panel
    Friend WithEvents txtFldSectionNum As SynoNia.CAFgen_Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFldDate As System.Windows.Forms.TextBox
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl
    Friend WithEvents txtfldExpiryDate As System.Windows.Forms.DateTimePicker

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucExtensionOfTime))
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.txtfldExpiryDate = New System.Windows.Forms.DateTimePicker()
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFldDate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlReasons = New System.Windows.Forms.Panel()
        Me.rtfReason = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblExtensionLine2 = New System.Windows.Forms.Label()
        Me.lblExtensionLine1 = New System.Windows.Forms.Label()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.txtFldSectionNum = New SynoNia.CAFgen_Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdbSection = New System.Windows.Forms.RadioButton()
        Me.rdbWorks = New System.Windows.Forms.RadioButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblClauseLine2 = New System.Windows.Forms.Label()
        Me.lblClauseLine1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBack.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReasons.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.pnlBottom)
        Me.pnlBack.Controls.Add(Me.pnlMiddle)
        Me.pnlBack.Controls.Add(Me.pnlTop)
        Me.pnlBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(504, 392)
        Me.pnlBack.TabIndex = 4
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.txtfldExpiryDate)
        Me.pnlBottom.Controls.Add(Me.AxSpellicanCtrl1)
        Me.pnlBottom.Controls.Add(Me.Label6)
        Me.pnlBottom.Controls.Add(Me.txtFldDate)
        Me.pnlBottom.Controls.Add(Me.Label5)
        Me.pnlBottom.Controls.Add(Me.pnlReasons)
        Me.pnlBottom.Controls.Add(Me.Label2)
        Me.pnlBottom.Controls.Add(Me.lblExtensionLine2)
        Me.pnlBottom.Controls.Add(Me.lblExtensionLine1)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 144)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(504, 248)
        Me.pnlBottom.TabIndex = 2
        '
        'txtfldExpiryDate
        '
        Me.txtfldExpiryDate.CustomFormat = " "
        Me.txtfldExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtfldExpiryDate.Location = New System.Drawing.Point(67, 45)
        Me.txtfldExpiryDate.Name = "txtfldExpiryDate"
        Me.txtfldExpiryDate.Size = New System.Drawing.Size(144, 20)
        Me.txtfldExpiryDate.TabIndex = 157
        Me.txtfldExpiryDate.Value = New Date(2017, 10, 26, 0, 0, 0, 0)
        '
        'AxSpellicanCtrl1
        '
        Me.AxSpellicanCtrl1.Enabled = True
        Me.AxSpellicanCtrl1.Location = New System.Drawing.Point(0, 216)
        Me.AxSpellicanCtrl1.Name = "AxSpellicanCtrl1"
        Me.AxSpellicanCtrl1.OcxState = CType(resources.GetObject("AxSpellicanCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpellicanCtrl1.Size = New System.Drawing.Size(32, 32)
        Me.AxSpellicanCtrl1.TabIndex = 156
        Me.AxSpellicanCtrl1.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(360, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 1)
        Me.Label6.TabIndex = 155
        '
        'txtFldDate
        '
        Me.txtFldDate.BackColor = System.Drawing.Color.White
        Me.txtFldDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldDate.Location = New System.Drawing.Point(360, 48)
        Me.txtFldDate.Name = "txtFldDate"
        Me.txtFldDate.ReadOnly = True
        Me.txtFldDate.Size = New System.Drawing.Size(136, 14)
        Me.txtFldDate.TabIndex = 154
        Me.txtFldDate.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(216, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 16)
        Me.Label5.TabIndex = 153
        Me.Label5.Text = "Previous completion date:"
        '
        'pnlReasons
        '
        Me.pnlReasons.BackColor = System.Drawing.Color.Black
        Me.pnlReasons.Controls.Add(Me.rtfReason)
        Me.pnlReasons.ForeColor = System.Drawing.Color.Black
        Me.pnlReasons.Location = New System.Drawing.Point(64, 112)
        Me.pnlReasons.Name = "pnlReasons"
        Me.pnlReasons.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlReasons.Size = New System.Drawing.Size(400, 120)
        Me.pnlReasons.TabIndex = 152
        '
        'rtfReason
        '
        Me.rtfReason.BackColor = System.Drawing.Color.White
        Me.rtfReason.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfReason.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfReason.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfReason.Location = New System.Drawing.Point(1, 1)
        Me.rtfReason.Name = "rtfReason"
        Me.rtfReason.Size = New System.Drawing.Size(398, 118)
        Me.rtfReason.TabIndex = 2
        Me.rtfReason.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(64, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(368, 16)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "for the following reasons"
        '
        'lblExtensionLine2
        '
        Me.lblExtensionLine2.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblExtensionLine2.ForeColor = System.Drawing.Color.Black
        Me.lblExtensionLine2.Location = New System.Drawing.Point(64, 24)
        Me.lblExtensionLine2.Name = "lblExtensionLine2"
        Me.lblExtensionLine2.Size = New System.Drawing.Size(432, 16)
        Me.lblExtensionLine2.TabIndex = 149
        Me.lblExtensionLine2.Text = "later date previously fixed so as to expire on"
        '
        'lblExtensionLine1
        '
        Me.lblExtensionLine1.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblExtensionLine1.ForeColor = System.Drawing.Color.Black
        Me.lblExtensionLine1.Location = New System.Drawing.Point(64, 8)
        Me.lblExtensionLine1.Name = "lblExtensionLine1"
        Me.lblExtensionLine1.Size = New System.Drawing.Size(432, 16)
        Me.lblExtensionLine1.TabIndex = 147
        Me.lblExtensionLine1.Text = "is extended beyond the date for completion stated in the Agreement or any"
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.txtFldSectionNum)
        Me.pnlMiddle.Controls.Add(Me.Label4)
        Me.pnlMiddle.Controls.Add(Me.Label3)
        Me.pnlMiddle.Controls.Add(Me.Label1)
        Me.pnlMiddle.Controls.Add(Me.rdbSection)
        Me.pnlMiddle.Controls.Add(Me.rdbWorks)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 72)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(504, 72)
        Me.pnlMiddle.TabIndex = 1
        '
        'txtFldSectionNum
        '
        Me.txtFldSectionNum.BackColor = System.Drawing.Color.DimGray
        Me.txtFldSectionNum.ButtonType = SynoNia.CAFgen_Button.button_type.Section_Underlined
        Me.txtFldSectionNum.Caption = ""
        Me.txtFldSectionNum.Elipses = True
        Me.txtFldSectionNum.ForeColor = System.Drawing.Color.Black
        Me.txtFldSectionNum.IsForMainContractor = False
        Me.txtFldSectionNum.IsReallyIssued = True
        Me.txtFldSectionNum.Issued = False
        Me.txtFldSectionNum.Location = New System.Drawing.Point(136, 40)
        Me.txtFldSectionNum.Name = "txtFldSectionNum"
        Me.txtFldSectionNum.Size = New System.Drawing.Size(144, 20)
        Me.txtFldSectionNum.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(64, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 150
        Me.Label4.Text = "the Works"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(288, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 16)
        Me.Label3.TabIndex = 149
        Me.Label3.Text = "of the Works"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(64, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Section no."
        '
        'rdbSection
        '
        Me.rdbSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbSection.ForeColor = System.Drawing.Color.Black
        Me.rdbSection.Location = New System.Drawing.Point(40, 36)
        Me.rdbSection.Name = "rdbSection"
        Me.rdbSection.Size = New System.Drawing.Size(16, 24)
        Me.rdbSection.TabIndex = 1
        Me.rdbSection.TabStop = True
        '
        'rdbWorks
        '
        Me.rdbWorks.Checked = True
        Me.rdbWorks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbWorks.ForeColor = System.Drawing.Color.Black
        Me.rdbWorks.Location = New System.Drawing.Point(40, 4)
        Me.rdbWorks.Name = "rdbWorks"
        Me.rdbWorks.Size = New System.Drawing.Size(16, 24)
        Me.rdbWorks.TabIndex = 0
        Me.rdbWorks.TabStop = True
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lblClauseLine2)
        Me.pnlTop.Controls.Add(Me.lblClauseLine1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(504, 72)
        Me.pnlTop.TabIndex = 0
        '
        'lblClauseLine2
        '
        Me.lblClauseLine2.AutoSize = True
        Me.lblClauseLine2.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblClauseLine2.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2.Location = New System.Drawing.Point(64, 40)
        Me.lblClauseLine2.Name = "lblClauseLine2"
        Me.lblClauseLine2.Size = New System.Drawing.Size(318, 16)
        Me.lblClauseLine2.TabIndex = 149
        Me.lblClauseLine2.Text = "I/we hereby give notice that the time for completion of"
        '
        'lblClauseLine1
        '
        Me.lblClauseLine1.AutoSize = True
        Me.lblClauseLine1.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblClauseLine1.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine1.Location = New System.Drawing.Point(64, 16)
        Me.lblClauseLine1.Name = "lblClauseLine1"
        Me.lblClauseLine1.Size = New System.Drawing.Size(297, 16)
        Me.lblClauseLine1.TabIndex = 148
        Me.lblClauseLine1.Text = "Under clause 2.3 of the above-mentioned Contract,"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ucExtensionOfTime
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.pnlBack)
        Me.Name = "ucExtensionOfTime"
        Me.Size = New System.Drawing.Size(504, 392)
        Me.pnlBack.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReasons.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddle.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
