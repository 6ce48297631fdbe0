Partial Class ucExtensionOfTime16
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucExtensionOfTime16))
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.txtfldExpiryDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFldDate = New System.Windows.Forms.TextBox()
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
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblClause = New System.Windows.Forms.Label()
        Me.pnlBack.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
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
        Me.pnlBottom.Controls.Add(Me.Label6)
        Me.pnlBottom.Controls.Add(Me.txtFldDate)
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
        Me.txtfldExpiryDate.Location = New System.Drawing.Point(48, 98)
        Me.txtfldExpiryDate.Name = "txtfldExpiryDate"
        Me.txtfldExpiryDate.Size = New System.Drawing.Size(144, 20)
        Me.txtfldExpiryDate.TabIndex = 157
        Me.txtfldExpiryDate.Value = New Date(2017, 5, 24, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(48, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(414, 1)
        Me.Label6.TabIndex = 155
        '
        'txtFldDate
        '
        Me.txtFldDate.BackColor = System.Drawing.Color.White
        Me.txtFldDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldDate.Location = New System.Drawing.Point(48, 36)
        Me.txtFldDate.Name = "txtFldDate"
        Me.txtFldDate.ReadOnly = True
        Me.txtFldDate.Size = New System.Drawing.Size(418, 14)
        Me.txtFldDate.TabIndex = 154
        Me.txtFldDate.TabStop = False
        '
        'lblExtensionLine2
        '
        Me.lblExtensionLine2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblExtensionLine2.ForeColor = System.Drawing.Color.Black
        Me.lblExtensionLine2.Location = New System.Drawing.Point(48, 66)
        Me.lblExtensionLine2.Name = "lblExtensionLine2"
        Me.lblExtensionLine2.Size = New System.Drawing.Size(432, 16)
        Me.lblExtensionLine2.TabIndex = 149
        Me.lblExtensionLine2.Text = "so as to expire on"
        '
        'lblExtensionLine1
        '
        Me.lblExtensionLine1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblExtensionLine1.ForeColor = System.Drawing.Color.Black
        Me.lblExtensionLine1.Location = New System.Drawing.Point(45, 8)
        Me.lblExtensionLine1.Name = "lblExtensionLine1"
        Me.lblExtensionLine1.Size = New System.Drawing.Size(432, 16)
        Me.lblExtensionLine1.TabIndex = 147
        Me.lblExtensionLine1.Text = "is extended beyond the Completion Date of"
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
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(64, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 15)
        Me.Label4.TabIndex = 150
        Me.Label4.Text = "the Works"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(288, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 149
        Me.Label3.Text = "of the Works"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(64, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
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
        Me.pnlTop.Controls.Add(Me.lblClause)
        Me.pnlTop.Controls.Add(Me.lblClauseLine2)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(504, 72)
        Me.pnlTop.TabIndex = 0
        '
        'lblClauseLine2
        '
        Me.lblClauseLine2.AutoSize = True
        Me.lblClauseLine2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblClauseLine2.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2.Location = New System.Drawing.Point(45, 40)
        Me.lblClauseLine2.Name = "lblClauseLine2"
        Me.lblClauseLine2.Size = New System.Drawing.Size(294, 15)
        Me.lblClauseLine2.TabIndex = 149
        Me.lblClauseLine2.Text = "I/we hereby give notice that the time for completion of"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'lblClause
        '
        Me.lblClause.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClause.ForeColor = System.Drawing.Color.Black
        Me.lblClause.Location = New System.Drawing.Point(44, 5)
        Me.lblClause.Name = "lblClause"
        Me.lblClause.Size = New System.Drawing.Size(456, 32)
        Me.lblClause.TabIndex = 150
        Me.lblClause.Text = "Under clause the terms of the      Building Contract dated,"
        '
        'ucExtensionOfTime16
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.pnlBack)
        Me.Name = "ucExtensionOfTime16"
        Me.Size = New System.Drawing.Size(504, 392)
        Me.pnlBack.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddle.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents lblExtensionLine2 As System.Windows.Forms.Label
    Friend WithEvents lblExtensionLine1 As System.Windows.Forms.Label
    Friend WithEvents rdbWorks As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSection As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine2 As System.Windows.Forms.Label
    Friend WithEvents txtFldSectionNum As SynoNia.CAFgen_Button
    Friend WithEvents txtfldExpiryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFldDate As System.Windows.Forms.TextBox
    Friend WithEvents lblClause As System.Windows.Forms.Label

End Class
