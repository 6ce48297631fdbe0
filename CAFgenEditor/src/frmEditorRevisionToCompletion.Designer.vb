Partial Class frmEditorRevisionToCompletion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As CAFgenEditor.ucPaymentHeader
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents textbox5 As System.Windows.Forms.Label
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
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkComplied As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbSectionNum As SynoNia.CAFgen_Button
    Friend WithEvents rdbFixedLater As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFixedEarlier As System.Windows.Forms.RadioButton
    Friend WithEvents rdbHerebyConfirmed As System.Windows.Forms.RadioButton
    Friend WithEvents rtfRelevantEvents As System.Windows.Forms.RichTextBox
    Friend WithEvents chkInstructions As System.Windows.Forms.CheckBox
    Friend WithEvents rtfInstructions As System.Windows.Forms.RichTextBox
    Friend WithEvents chkReview As System.Windows.Forms.CheckBox
    Friend WithEvents txtPreviousCompletionDate As System.Windows.Forms.TextBox
    Friend WithEvents pnlRelevant As System.Windows.Forms.Panel
    Friend WithEvents pnlInstructions As System.Windows.Forms.Panel
    Friend WithEvents cbNewDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorRevisionToCompletion))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New ucPaymentHeader()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.cbNewDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkReview = New System.Windows.Forms.CheckBox()
        Me.pnlInstructions = New System.Windows.Forms.Panel()
        Me.rtfInstructions = New System.Windows.Forms.RichTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkInstructions = New System.Windows.Forms.CheckBox()
        Me.pnlRelevant = New System.Windows.Forms.Panel()
        Me.rtfRelevantEvents = New System.Windows.Forms.RichTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkComplied = New System.Windows.Forms.CheckBox()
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
        Me.textbox5 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl()
        Me.pnlTop.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlInstructions.SuspendLayout()
        Me.pnlRelevant.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlMiddle.Controls.Add(Me.cbNewDate)
        Me.pnlMiddle.Controls.Add(Me.Panel3)
        Me.pnlMiddle.Controls.Add(Me.Panel2)
        Me.pnlMiddle.Controls.Add(Me.Panel1)
        Me.pnlMiddle.Controls.Add(Me.Label9)
        Me.pnlMiddle.Controls.Add(Me.Label15)
        Me.pnlMiddle.Controls.Add(Me.txtPreviousCompletionDate)
        Me.pnlMiddle.Controls.Add(Me.Label2)
        Me.pnlMiddle.Controls.Add(Me.TextBox2)
        Me.pnlMiddle.Controls.Add(Me.textbox5)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 264)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(542, 620)
        Me.pnlMiddle.TabIndex = 1
        '
        'cbNewDate
        '
        Me.cbNewDate.CustomFormat = " "
        Me.cbNewDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cbNewDate.Location = New System.Drawing.Point(59, 299)
        Me.cbNewDate.Name = "cbNewDate"
        Me.cbNewDate.Size = New System.Drawing.Size(144, 20)
        Me.cbNewDate.TabIndex = 183
        Me.cbNewDate.Value = New Date(2009, 7, 29, 0, 0, 0, 0)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.chkReview)
        Me.Panel3.Controls.Add(Me.pnlInstructions)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.chkInstructions)
        Me.Panel3.Controls.Add(Me.pnlRelevant)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.chkComplied)
        Me.Panel3.Location = New System.Drawing.Point(24, 344)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(456, 240)
        Me.Panel3.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(32, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(416, 16)
        Me.Label12.TabIndex = 167
        Me.Label12.Text = "This revision is made by reason of my/our review."
        '
        'chkReview
        '
        Me.chkReview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkReview.ForeColor = System.Drawing.Color.Black
        Me.chkReview.Location = New System.Drawing.Point(8, 212)
        Me.chkReview.Name = "chkReview"
        Me.chkReview.Size = New System.Drawing.Size(16, 24)
        Me.chkReview.TabIndex = 166
        '
        'pnlInstructions
        '
        Me.pnlInstructions.BackColor = System.Drawing.Color.Black
        Me.pnlInstructions.Controls.Add(Me.rtfInstructions)
        Me.pnlInstructions.Location = New System.Drawing.Point(32, 136)
        Me.pnlInstructions.Name = "pnlInstructions"
        Me.pnlInstructions.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlInstructions.Size = New System.Drawing.Size(400, 64)
        Me.pnlInstructions.TabIndex = 165
        '
        'rtfInstructions
        '
        Me.rtfInstructions.BackColor = System.Drawing.Color.White
        Me.rtfInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfInstructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfInstructions.Location = New System.Drawing.Point(1, 1)
        Me.rtfInstructions.Name = "rtfInstructions"
        Me.rtfInstructions.Size = New System.Drawing.Size(398, 62)
        Me.rtfInstructions.TabIndex = 2
        Me.rtfInstructions.Text = ""
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(32, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(416, 32)
        Me.Label10.TabIndex = 164
        Me.Label10.Text = "This revision has taken into account the omission of work required by the followin" & _
            "g Instructions:"
        '
        'chkInstructions
        '
        Me.chkInstructions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInstructions.ForeColor = System.Drawing.Color.Black
        Me.chkInstructions.Location = New System.Drawing.Point(8, 100)
        Me.chkInstructions.Name = "chkInstructions"
        Me.chkInstructions.Size = New System.Drawing.Size(16, 24)
        Me.chkInstructions.TabIndex = 163
        '
        'pnlRelevant
        '
        Me.pnlRelevant.BackColor = System.Drawing.Color.Black
        Me.pnlRelevant.Controls.Add(Me.rtfRelevantEvents)
        Me.pnlRelevant.Location = New System.Drawing.Point(32, 24)
        Me.pnlRelevant.Name = "pnlRelevant"
        Me.pnlRelevant.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlRelevant.Size = New System.Drawing.Size(400, 64)
        Me.pnlRelevant.TabIndex = 162
        '
        'rtfRelevantEvents
        '
        Me.rtfRelevantEvents.BackColor = System.Drawing.Color.White
        Me.rtfRelevantEvents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfRelevantEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfRelevantEvents.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfRelevantEvents.Location = New System.Drawing.Point(1, 1)
        Me.rtfRelevantEvents.Name = "rtfRelevantEvents"
        Me.rtfRelevantEvents.Size = New System.Drawing.Size(398, 62)
        Me.rtfRelevantEvents.TabIndex = 2
        Me.rtfRelevantEvents.Text = ""
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(32, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(400, 16)
        Me.Label11.TabIndex = 155
        Me.Label11.Text = "This revision has taken into account the following Relevant Events:"
        '
        'chkComplied
        '
        Me.chkComplied.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkComplied.ForeColor = System.Drawing.Color.Black
        Me.chkComplied.Location = New System.Drawing.Point(8, 4)
        Me.chkComplied.Name = "chkComplied"
        Me.chkComplied.Size = New System.Drawing.Size(16, 24)
        Me.chkComplied.TabIndex = 154
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.rdbHerebyConfirmed)
        Me.Panel2.Controls.Add(Me.rdbFixedEarlier)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.rdbFixedLater)
        Me.Panel2.Location = New System.Drawing.Point(24, 200)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(328, 64)
        Me.Panel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(32, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(270, 16)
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
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(32, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(280, 16)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "is hereby fixed earlier than that previously fixed,"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(32, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 16)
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
        Me.lblOfTheWorks.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblOfTheWorks.ForeColor = System.Drawing.Color.Black
        Me.lblOfTheWorks.Location = New System.Drawing.Point(224, 24)
        Me.lblOfTheWorks.Name = "lblOfTheWorks"
        Me.lblOfTheWorks.Size = New System.Drawing.Size(82, 16)
        Me.lblOfTheWorks.TabIndex = 169
        Me.lblOfTheWorks.Text = "of the Works"
        '
        'lblSectionNum
        '
        Me.lblSectionNum.AutoSize = True
        Me.lblSectionNum.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblSectionNum.ForeColor = System.Drawing.Color.Black
        Me.lblSectionNum.Location = New System.Drawing.Point(32, 24)
        Me.lblSectionNum.Name = "lblSectionNum"
        Me.lblSectionNum.Size = New System.Drawing.Size(72, 16)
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
        Me.lblTheWorks.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.lblTheWorks.ForeColor = System.Drawing.Color.Black
        Me.lblTheWorks.Location = New System.Drawing.Point(32, 2)
        Me.lblTheWorks.Name = "lblTheWorks"
        Me.lblTheWorks.Size = New System.Drawing.Size(66, 16)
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
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(56, 280)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 16)
        Me.Label9.TabIndex = 182
        Me.Label9.Text = "and is now"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(56, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(136, 1)
        Me.Label15.TabIndex = 174
        '
        'txtPreviousCompletionDate
        '
        Me.txtPreviousCompletionDate.BackColor = System.Drawing.Color.White
        Me.txtPreviousCompletionDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPreviousCompletionDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousCompletionDate.Location = New System.Drawing.Point(56, 152)
        Me.txtPreviousCompletionDate.Name = "txtPreviousCompletionDate"
        Me.txtPreviousCompletionDate.ReadOnly = True
        Me.txtPreviousCompletionDate.Size = New System.Drawing.Size(136, 14)
        Me.txtPreviousCompletionDate.TabIndex = 173
        Me.txtPreviousCompletionDate.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(56, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 16)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "previously fixed as"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(56, 48)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(424, 16)
        Me.TextBox2.TabIndex = 152
        Me.TextBox2.Text = "I/we give notice that the Completion Date for"
        '
        'textbox5
        '
        Me.textbox5.BackColor = System.Drawing.Color.White
        Me.textbox5.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox5.ForeColor = System.Drawing.Color.Black
        Me.textbox5.Location = New System.Drawing.Point(56, 16)
        Me.textbox5.Name = "textbox5"
        Me.textbox5.Size = New System.Drawing.Size(376, 16)
        Me.textbox5.TabIndex = 151
        Me.textbox5.Text = "Under clause 25.3.1 of the above-mentioned Contract,"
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
        'AxSpellicanCtrl1
        '
        Me.AxSpellicanCtrl1.Enabled = True
        Me.AxSpellicanCtrl1.Location = New System.Drawing.Point(0, 0)
        Me.AxSpellicanCtrl1.Name = "AxSpellicanCtrl1"
        Me.AxSpellicanCtrl1.OcxState = CType(resources.GetObject("AxSpellicanCtrl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpellicanCtrl1.Size = New System.Drawing.Size(32, 32)
        Me.AxSpellicanCtrl1.TabIndex = 1
        Me.AxSpellicanCtrl1.Visible = False
        '
        'frmEditorRevisionToCompletion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(552, 952)
        Me.Controls.Add(Me.AxSpellicanCtrl1)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorRevisionToCompletion"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddle.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.pnlInstructions.ResumeLayout(False)
        Me.pnlRelevant.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.AxSpellicanCtrl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
