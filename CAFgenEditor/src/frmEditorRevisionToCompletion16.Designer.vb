<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorRevisionToCompletion16
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As CAFgenEditor.ucPaymentHeader16
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
#Region "Windows Form Designer generated code"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorRevisionToCompletion16))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New CAFgenEditor.ucPaymentHeader16()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.lblClause = New System.Windows.Forms.Label()
        Me.cbNewDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rdbHerebyConfirmed = New System.Windows.Forms.RadioButton()
        Me.rdbFixedEarlier = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rdbFixedLater = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbSectionNum = New SynoNia.CAFgen_Button()
        Me.lblOfTheWorks = New System.Windows.Forms.Label()
        Me.lblSectionNum = New System.Windows.Forms.Label()
        Me.rdbSection = New System.Windows.Forms.RadioButton()
        Me.lblTheWorks = New System.Windows.Forms.Label()
        Me.rdbWorks = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPreviousCompletionDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlTop.Controls.Add(Me.UcPaymentHeader1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(542, 264)
        Me.pnlTop.TabIndex = 0
        '
        'UcPaymentHeader1
        '
        Me.UcPaymentHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.UcPaymentHeader1.CertificateText = ":Notification no"
        Me.UcPaymentHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcPaymentHeader1.Heading = "Completion Date"
        Me.UcPaymentHeader1.HeadingBottom = "and Direction"
        Me.UcPaymentHeader1.HeadingBottomVisible = True
        Me.UcPaymentHeader1.HeadingTop = "Notification of Revision to"
        Me.UcPaymentHeader1.HeadingTopVisible = True
        Me.UcPaymentHeader1.HeadingVisible = True
        Me.UcPaymentHeader1.Location = New System.Drawing.Point(0, 0)
        Me.UcPaymentHeader1.Name = "UcPaymentHeader1"
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(542, 264)
        Me.UcPaymentHeader1.TabIndex = 1
        Me.UcPaymentHeader1.TabStop = False
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.lblClause)
        Me.pnlMiddle.Controls.Add(Me.cbNewDate)
        Me.pnlMiddle.Controls.Add(Me.Panel2)
        Me.pnlMiddle.Controls.Add(Me.Panel1)
        Me.pnlMiddle.Controls.Add(Me.Label9)
        Me.pnlMiddle.Controls.Add(Me.Label15)
        Me.pnlMiddle.Controls.Add(Me.txtPreviousCompletionDate)
        Me.pnlMiddle.Controls.Add(Me.Label2)
        Me.pnlMiddle.Controls.Add(Me.TextBox2)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 264)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(542, 620)
        Me.pnlMiddle.TabIndex = 1
        '
        'lblClause
        '
        Me.lblClause.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClause.ForeColor = System.Drawing.Color.Black
        Me.lblClause.Location = New System.Drawing.Point(26, 16)
        Me.lblClause.Name = "lblClause"
        Me.lblClause.Size = New System.Drawing.Size(456, 32)
        Me.lblClause.TabIndex = 184
        Me.lblClause.Text = "Under clause the terms of the      Building Contract dated,"
        '
        'cbNewDate
        '
        Me.cbNewDate.CustomFormat = " "
        Me.cbNewDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbNewDate.Location = New System.Drawing.Point(26, 299)
        Me.cbNewDate.Name = "cbNewDate"
        Me.cbNewDate.Size = New System.Drawing.Size(144, 20)
        Me.cbNewDate.TabIndex = 183
        Me.cbNewDate.Value = New Date(2009, 7, 29, 0, 0, 0, 0)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.rdbHerebyConfirmed)
        Me.Panel2.Controls.Add(Me.rdbFixedEarlier)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.rdbFixedLater)
        Me.Panel2.Location = New System.Drawing.Point(24, 191)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(328, 64)
        Me.Panel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(32, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(251, 15)
        Me.Label5.TabIndex = 179
        Me.Label5.Text = "is hereby fixed later than that previously fixed,"
        '
        'rdbHerebyConfirmed
        '
        Me.rdbHerebyConfirmed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHerebyConfirmed.Location = New System.Drawing.Point(8, 40)
        Me.rdbHerebyConfirmed.Name = "rdbHerebyConfirmed"
        Me.rdbHerebyConfirmed.Size = New System.Drawing.Size(16, 24)
        Me.rdbHerebyConfirmed.TabIndex = 180
        Me.rdbHerebyConfirmed.TabStop = True
        '
        'rdbFixedEarlier
        '
        Me.rdbFixedEarlier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbFixedEarlier.Location = New System.Drawing.Point(8, 20)
        Me.rdbFixedEarlier.Name = "rdbFixedEarlier"
        Me.rdbFixedEarlier.Size = New System.Drawing.Size(16, 24)
        Me.rdbFixedEarlier.TabIndex = 176
        Me.rdbFixedEarlier.TabStop = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(32, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(262, 15)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "is hereby fixed earlier than that previously fixed,"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(32, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 15)
        Me.Label6.TabIndex = 181
        Me.Label6.Text = "is hereby confirmed,"
        '
        'rdbFixedLater
        '
        Me.rdbFixedLater.Checked = True
        Me.rdbFixedLater.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbFixedLater.ForeColor = System.Drawing.Color.Black
        Me.rdbFixedLater.Location = New System.Drawing.Point(8, 0)
        Me.rdbFixedLater.Name = "rdbFixedLater"
        Me.rdbFixedLater.Size = New System.Drawing.Size(16, 24)
        Me.rdbFixedLater.TabIndex = 175
        Me.rdbFixedLater.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbSectionNum)
        Me.Panel1.Controls.Add(Me.lblOfTheWorks)
        Me.Panel1.Controls.Add(Me.lblSectionNum)
        Me.Panel1.Controls.Add(Me.rdbSection)
        Me.Panel1.Controls.Add(Me.lblTheWorks)
        Me.Panel1.Controls.Add(Me.rdbWorks)
        Me.Panel1.Location = New System.Drawing.Point(24, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(328, 48)
        Me.Panel1.TabIndex = 0
        '
        'cbSectionNum
        '
        Me.cbSectionNum.BackColor = System.Drawing.Color.DimGray
        Me.cbSectionNum.ButtonType = SynoNia.CAFgen_Button.button_type.Section_Underlined
        Me.cbSectionNum.Caption = ""
        Me.cbSectionNum.Elipses = True
        Me.cbSectionNum.IsForMainContractor = False
        Me.cbSectionNum.IsReallyIssued = True
        Me.cbSectionNum.Issued = False
        Me.cbSectionNum.Location = New System.Drawing.Point(96, 24)
        Me.cbSectionNum.Name = "cbSectionNum"
        Me.cbSectionNum.Size = New System.Drawing.Size(128, 20)
        Me.cbSectionNum.TabIndex = 171
        '
        'lblOfTheWorks
        '
        Me.lblOfTheWorks.AutoSize = True
        Me.lblOfTheWorks.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblOfTheWorks.ForeColor = System.Drawing.Color.Black
        Me.lblOfTheWorks.Location = New System.Drawing.Point(224, 24)
        Me.lblOfTheWorks.Name = "lblOfTheWorks"
        Me.lblOfTheWorks.Size = New System.Drawing.Size(75, 15)
        Me.lblOfTheWorks.TabIndex = 169
        Me.lblOfTheWorks.Text = "of the Works"
        '
        'lblSectionNum
        '
        Me.lblSectionNum.AutoSize = True
        Me.lblSectionNum.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblSectionNum.ForeColor = System.Drawing.Color.Black
        Me.lblSectionNum.Location = New System.Drawing.Point(32, 24)
        Me.lblSectionNum.Name = "lblSectionNum"
        Me.lblSectionNum.Size = New System.Drawing.Size(68, 15)
        Me.lblSectionNum.TabIndex = 168
        Me.lblSectionNum.Text = "Section no."
        '
        'rdbSection
        '
        Me.rdbSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbSection.Location = New System.Drawing.Point(8, 20)
        Me.rdbSection.Name = "rdbSection"
        Me.rdbSection.Size = New System.Drawing.Size(16, 20)
        Me.rdbSection.TabIndex = 167
        Me.rdbSection.TabStop = True
        '
        'lblTheWorks
        '
        Me.lblTheWorks.AutoSize = True
        Me.lblTheWorks.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblTheWorks.ForeColor = System.Drawing.Color.Black
        Me.lblTheWorks.Location = New System.Drawing.Point(32, 2)
        Me.lblTheWorks.Name = "lblTheWorks"
        Me.lblTheWorks.Size = New System.Drawing.Size(62, 15)
        Me.lblTheWorks.TabIndex = 170
        Me.lblTheWorks.Text = "the Works"
        '
        'rdbWorks
        '
        Me.rdbWorks.Checked = True
        Me.rdbWorks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbWorks.ForeColor = System.Drawing.Color.Black
        Me.rdbWorks.Location = New System.Drawing.Point(8, 0)
        Me.rdbWorks.Name = "rdbWorks"
        Me.rdbWorks.Size = New System.Drawing.Size(16, 20)
        Me.rdbWorks.TabIndex = 166
        Me.rdbWorks.TabStop = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(26, 280)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(454, 16)
        Me.Label9.TabIndex = 182
        Me.Label9.Text = "and is now"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(26, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(136, 1)
        Me.Label15.TabIndex = 174
        '
        'txtPreviousCompletionDate
        '
        Me.txtPreviousCompletionDate.BackColor = System.Drawing.Color.White
        Me.txtPreviousCompletionDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousCompletionDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousCompletionDate.Location = New System.Drawing.Point(29, 153)
        Me.txtPreviousCompletionDate.Name = "txtPreviousCompletionDate"
        Me.txtPreviousCompletionDate.ReadOnly = True
        Me.txtPreviousCompletionDate.Size = New System.Drawing.Size(136, 14)
        Me.txtPreviousCompletionDate.TabIndex = 173
        Me.txtPreviousCompletionDate.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(26, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(454, 16)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "previously fixed as"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(26, 48)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(424, 16)
        Me.TextBox2.TabIndex = 152
        Me.TextBox2.Text = "I/We give notice that the Completion Date for"
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(542, 884)
        Me.pnlMain.TabIndex = 0
        '
        'frmEditorRevisionToCompletion16
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(552, 952)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorRevisionToCompletion16"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddle.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents lblTheWorks As System.Windows.Forms.Label
    Friend WithEvents lblOfTheWorks As System.Windows.Forms.Label
    Friend WithEvents lblSectionNum As System.Windows.Forms.Label
    Friend WithEvents rdbSection As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWorks As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbSectionNum As SynoNia.CAFgen_Button
    Friend WithEvents rdbFixedLater As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFixedEarlier As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHerebyConfirmed As System.Windows.Forms.RadioButton
    Friend WithEvents txtPreviousCompletionDate As System.Windows.Forms.TextBox
    Friend WithEvents lblClause As System.Windows.Forms.Label
    Friend WithEvents cbNewDate As System.Windows.Forms.DateTimePicker
#End Region

End Class
