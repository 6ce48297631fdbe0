<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPaymentBodyMW
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblPoundBodyMW5 = New System.Windows.Forms.Label()
        Me.txtFldPaymentNotices = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFldAmountPayable = New SynoNia.CAFgen_Button()
        Me.lblPoundBodyMW4 = New System.Windows.Forms.Label()
        Me.lblPoundBodyMW3 = New System.Windows.Forms.Label()
        Me.lblPoundBodyMW2 = New System.Windows.Forms.Label()
        Me.lblPoundBodyMW1 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFldNetAmount = New System.Windows.Forms.TextBox()
        Me.txtFldPreviousCertified = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFldGrossValuation = New System.Windows.Forms.TextBox()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lblPaymentNotices2 = New System.Windows.Forms.Label()
        Me.lblPaymentNotices1 = New System.Windows.Forms.Label()
        Me.txtFldRetentionPercentage = New System.Windows.Forms.TextBox()
        Me.line = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.txtNetAmountInWords = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.txtClause = New System.Windows.Forms.Label()
        Me.txtCertificate = New System.Windows.Forms.Label()
        Me.lblCalculation = New System.Windows.Forms.Label()
        Me.pnlRight.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.lblPoundBodyMW5)
        Me.pnlRight.Controls.Add(Me.txtFldPaymentNotices)
        Me.pnlRight.Controls.Add(Me.Label6)
        Me.pnlRight.Controls.Add(Me.txtFldAmountPayable)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyMW4)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyMW3)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyMW2)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyMW1)
        Me.pnlRight.Controls.Add(Me.TextBox19)
        Me.pnlRight.Controls.Add(Me.Label5)
        Me.pnlRight.Controls.Add(Me.txtFldNetAmount)
        Me.pnlRight.Controls.Add(Me.txtFldPreviousCertified)
        Me.pnlRight.Controls.Add(Me.Label3)
        Me.pnlRight.Controls.Add(Me.Label4)
        Me.pnlRight.Controls.Add(Me.Label2)
        Me.pnlRight.Controls.Add(Me.Label1)
        Me.pnlRight.Controls.Add(Me.txtFldGrossValuation)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(412, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(128, 349)
        Me.pnlRight.TabIndex = 1
        '
        'lblPoundBodyMW5
        '
        Me.lblPoundBodyMW5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyMW5.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyMW5.Location = New System.Drawing.Point(9, 182)
        Me.lblPoundBodyMW5.Name = "lblPoundBodyMW5"
        Me.lblPoundBodyMW5.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyMW5.TabIndex = 152
        Me.lblPoundBodyMW5.Text = "£"
        Me.lblPoundBodyMW5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldPaymentNotices
        '
        Me.txtFldPaymentNotices.BackColor = System.Drawing.Color.White
        Me.txtFldPaymentNotices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldPaymentNotices.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldPaymentNotices.ForeColor = System.Drawing.Color.Black
        Me.txtFldPaymentNotices.Location = New System.Drawing.Point(33, 178)
        Me.txtFldPaymentNotices.Name = "txtFldPaymentNotices"
        Me.txtFldPaymentNotices.Size = New System.Drawing.Size(72, 21)
        Me.txtFldPaymentNotices.TabIndex = 141
        Me.txtFldPaymentNotices.TabStop = False
        Me.txtFldPaymentNotices.Text = "0.00"
        Me.txtFldPaymentNotices.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 262)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 32)
        Me.Label6.TabIndex = 149
        Me.Label6.Text = "The employer shall in addition pay the amount of VAT properly chargeable"
        Me.Label6.Visible = False
        '
        'txtFldAmountPayable
        '
        Me.txtFldAmountPayable.BackColor = System.Drawing.Color.DimGray
        Me.txtFldAmountPayable.ButtonType = SynoNia.CAFgen_Button.button_type.RetentionAmount
        Me.txtFldAmountPayable.Caption = Nothing
        Me.txtFldAmountPayable.Elipses = True
        Me.txtFldAmountPayable.IsForMainContractor = False
        Me.txtFldAmountPayable.IsReallyIssued = True
        Me.txtFldAmountPayable.Issued = False
        Me.txtFldAmountPayable.Location = New System.Drawing.Point(32, 121)
        Me.txtFldAmountPayable.Name = "txtFldAmountPayable"
        Me.txtFldAmountPayable.Size = New System.Drawing.Size(72, 21)
        Me.txtFldAmountPayable.TabIndex = 148
        '
        'lblPoundBodyMW4
        '
        Me.lblPoundBodyMW4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyMW4.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyMW4.Location = New System.Drawing.Point(8, 211)
        Me.lblPoundBodyMW4.Name = "lblPoundBodyMW4"
        Me.lblPoundBodyMW4.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyMW4.TabIndex = 147
        Me.lblPoundBodyMW4.Text = "£"
        Me.lblPoundBodyMW4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblPoundBodyMW3
        '
        Me.lblPoundBodyMW3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyMW3.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyMW3.Location = New System.Drawing.Point(8, 152)
        Me.lblPoundBodyMW3.Name = "lblPoundBodyMW3"
        Me.lblPoundBodyMW3.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyMW3.TabIndex = 146
        Me.lblPoundBodyMW3.Text = "£"
        Me.lblPoundBodyMW3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblPoundBodyMW2
        '
        Me.lblPoundBodyMW2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyMW2.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyMW2.Location = New System.Drawing.Point(8, 121)
        Me.lblPoundBodyMW2.Name = "lblPoundBodyMW2"
        Me.lblPoundBodyMW2.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyMW2.TabIndex = 145
        Me.lblPoundBodyMW2.Text = "£"
        Me.lblPoundBodyMW2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblPoundBodyMW1
        '
        Me.lblPoundBodyMW1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyMW1.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyMW1.Location = New System.Drawing.Point(8, 88)
        Me.lblPoundBodyMW1.Name = "lblPoundBodyMW1"
        Me.lblPoundBodyMW1.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyMW1.TabIndex = 144
        Me.lblPoundBodyMW1.Text = "£"
        Me.lblPoundBodyMW1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox19.ForeColor = System.Drawing.Color.Black
        Me.TextBox19.Location = New System.Drawing.Point(8, 246)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(136, 10)
        Me.TextBox19.TabIndex = 143
        Me.TextBox19.Text = "All amounts are exclusive of VAT."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 205)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 1)
        Me.Label5.TabIndex = 151
        '
        'txtFldNetAmount
        '
        Me.txtFldNetAmount.BackColor = System.Drawing.Color.White
        Me.txtFldNetAmount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldNetAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldNetAmount.ForeColor = System.Drawing.Color.Black
        Me.txtFldNetAmount.Location = New System.Drawing.Point(32, 211)
        Me.txtFldNetAmount.Name = "txtFldNetAmount"
        Me.txtFldNetAmount.ReadOnly = True
        Me.txtFldNetAmount.Size = New System.Drawing.Size(72, 14)
        Me.txtFldNetAmount.TabIndex = 142
        Me.txtFldNetAmount.TabStop = False
        Me.txtFldNetAmount.Text = "0.00"
        Me.txtFldNetAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFldPreviousCertified
        '
        Me.txtFldPreviousCertified.BackColor = System.Drawing.Color.White
        Me.txtFldPreviousCertified.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldPreviousCertified.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldPreviousCertified.ForeColor = System.Drawing.Color.Black
        Me.txtFldPreviousCertified.Location = New System.Drawing.Point(32, 152)
        Me.txtFldPreviousCertified.Name = "txtFldPreviousCertified"
        Me.txtFldPreviousCertified.ReadOnly = True
        Me.txtFldPreviousCertified.Size = New System.Drawing.Size(72, 14)
        Me.txtFldPreviousCertified.TabIndex = 139
        Me.txtFldPreviousCertified.TabStop = False
        Me.txtFldPreviousCertified.Text = "0.00"
        Me.txtFldPreviousCertified.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 1)
        Me.Label3.TabIndex = 134
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 231)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 1)
        Me.Label4.TabIndex = 133
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 235)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 1)
        Me.Label2.TabIndex = 132
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 1)
        Me.Label1.TabIndex = 131
        '
        'txtFldGrossValuation
        '
        Me.txtFldGrossValuation.BackColor = System.Drawing.Color.White
        Me.txtFldGrossValuation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldGrossValuation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldGrossValuation.ForeColor = System.Drawing.Color.Black
        Me.txtFldGrossValuation.Location = New System.Drawing.Point(32, 84)
        Me.txtFldGrossValuation.MaxLength = 20
        Me.txtFldGrossValuation.Name = "txtFldGrossValuation"
        Me.txtFldGrossValuation.Size = New System.Drawing.Size(72, 21)
        Me.txtFldGrossValuation.TabIndex = 0
        Me.txtFldGrossValuation.Text = "0.00"
        Me.txtFldGrossValuation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.lblCalculation)
        Me.pnlLeft.Controls.Add(Me.lblPaymentNotices2)
        Me.pnlLeft.Controls.Add(Me.lblPaymentNotices1)
        Me.pnlLeft.Controls.Add(Me.txtFldRetentionPercentage)
        Me.pnlLeft.Controls.Add(Me.line)
        Me.pnlLeft.Controls.Add(Me.TextBox1)
        Me.pnlLeft.Controls.Add(Me.txtNetAmountInWords)
        Me.pnlLeft.Controls.Add(Me.TextBox12)
        Me.pnlLeft.Controls.Add(Me.TextBox10)
        Me.pnlLeft.Controls.Add(Me.TextBox9)
        Me.pnlLeft.Controls.Add(Me.TextBox8)
        Me.pnlLeft.Controls.Add(Me.TextBox7)
        Me.pnlLeft.Controls.Add(Me.TextBox6)
        Me.pnlLeft.Controls.Add(Me.TextBox4)
        Me.pnlLeft.Controls.Add(Me.TextBox3)
        Me.pnlLeft.Controls.Add(Me.TextBox2)
        Me.pnlLeft.Controls.Add(Me.txtClause)
        Me.pnlLeft.Controls.Add(Me.txtCertificate)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(412, 349)
        Me.pnlLeft.TabIndex = 0
        '
        'lblPaymentNotices2
        '
        Me.lblPaymentNotices2.AutoSize = True
        Me.lblPaymentNotices2.BackColor = System.Drawing.Color.White
        Me.lblPaymentNotices2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentNotices2.ForeColor = System.Drawing.Color.Black
        Me.lblPaymentNotices2.Location = New System.Drawing.Point(65, 180)
        Me.lblPaymentNotices2.Name = "lblPaymentNotices2"
        Me.lblPaymentNotices2.Size = New System.Drawing.Size(357, 16)
        Me.lblPaymentNotices2.TabIndex = 22
        Me.lblPaymentNotices2.Text = "payments in respect of any payment notices ........................"
        '
        'lblPaymentNotices1
        '
        Me.lblPaymentNotices1.BackColor = System.Drawing.Color.White
        Me.lblPaymentNotices1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentNotices1.ForeColor = System.Drawing.Color.Black
        Me.lblPaymentNotices1.Location = New System.Drawing.Point(33, 180)
        Me.lblPaymentNotices1.Name = "lblPaymentNotices1"
        Me.lblPaymentNotices1.Size = New System.Drawing.Size(80, 16)
        Me.lblPaymentNotices1.TabIndex = 21
        Me.lblPaymentNotices1.Text = "Less"
        '
        'txtFldRetentionPercentage
        '
        Me.txtFldRetentionPercentage.BackColor = System.Drawing.Color.White
        Me.txtFldRetentionPercentage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldRetentionPercentage.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldRetentionPercentage.ForeColor = System.Drawing.Color.Black
        Me.txtFldRetentionPercentage.Location = New System.Drawing.Point(136, 124)
        Me.txtFldRetentionPercentage.Name = "txtFldRetentionPercentage"
        Me.txtFldRetentionPercentage.ReadOnly = True
        Me.txtFldRetentionPercentage.Size = New System.Drawing.Size(40, 16)
        Me.txtFldRetentionPercentage.TabIndex = 10
        Me.txtFldRetentionPercentage.TabStop = False
        Me.txtFldRetentionPercentage.Text = "0.00"
        Me.txtFldRetentionPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'line
        '
        Me.line.BackColor = System.Drawing.Color.Black
        Me.line.ForeColor = System.Drawing.Color.Black
        Me.line.Location = New System.Drawing.Point(138, 140)
        Me.line.Name = "line"
        Me.line.Size = New System.Drawing.Size(40, 1)
        Me.line.TabIndex = 20
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(355, 240)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(64, 16)
        Me.TextBox1.TabIndex = 19
        Me.TextBox1.Text = "due to the"
        '
        'txtNetAmountInWords
        '
        Me.txtNetAmountInWords.BackColor = System.Drawing.Color.White
        Me.txtNetAmountInWords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNetAmountInWords.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetAmountInWords.ForeColor = System.Drawing.Color.Black
        Me.txtNetAmountInWords.Location = New System.Drawing.Point(16, 279)
        Me.txtNetAmountInWords.Multiline = True
        Me.txtNetAmountInWords.Name = "txtNetAmountInWords"
        Me.txtNetAmountInWords.ReadOnly = True
        Me.txtNetAmountInWords.Size = New System.Drawing.Size(376, 64)
        Me.txtNetAmountInWords.TabIndex = 18
        Me.txtNetAmountInWords.TabStop = False
        Me.txtNetAmountInWords.Text = "Nine hundred fifty five thousand three hundred twenty one pounds and fourty five pence"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.Black
        Me.TextBox12.Location = New System.Drawing.Point(16, 255)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(216, 16)
        Me.TextBox12.TabIndex = 17
        Me.TextBox12.Text = "Contractor is (in words)"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.Black
        Me.TextBox10.Location = New System.Drawing.Point(175, 239)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(250, 16)
        Me.TextBox10.TabIndex = 15
        Me.TextBox10.Text = "amount of progress payment"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.Black
        Me.TextBox9.Location = New System.Drawing.Point(16, 239)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(200, 16)
        Me.TextBox9.TabIndex = 14
        Me.TextBox9.Text = "I/We hereby certify that the"
        '
        'TextBox8
        '
        Me.TextBox8.AutoSize = True
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(32, 213)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(419, 16)
        Me.TextBox8.TabIndex = 13
        Me.TextBox8.Text = "Net amount for payment ..................................................................."
        '
        'TextBox7
        '
        Me.TextBox7.AutoSize = True
        Me.TextBox7.BackColor = System.Drawing.Color.White
        Me.TextBox7.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.Black
        Me.TextBox7.Location = New System.Drawing.Point(64, 152)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(372, 16)
        Me.TextBox7.TabIndex = 12
        Me.TextBox7.Text = "total amounts previously certified ..........................................."
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Location = New System.Drawing.Point(33, 152)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 16)
        Me.TextBox6.TabIndex = 11
        Me.TextBox6.Text = "Less"
        '
        'TextBox4
        '
        Me.TextBox4.AutoSize = True
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(176, 124)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(268, 16)
        Me.TextBox4.TabIndex = 9
        Me.TextBox4.Text = "% of the above value).................................."
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(32, 124)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(128, 16)
        Me.TextBox3.TabIndex = 8
        Me.TextBox3.Text = "Amount payable ( "
        '
        'TextBox2
        '
        Me.TextBox2.AutoSize = True
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(16, 91)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(410, 16)
        Me.TextBox2.TabIndex = 7
        Me.TextBox2.Text = "Value of work executed and of materials and goods on site ................."
        '
        'txtClause
        '
        Me.txtClause.BackColor = System.Drawing.Color.White
        Me.txtClause.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClause.ForeColor = System.Drawing.Color.Black
        Me.txtClause.Location = New System.Drawing.Point(16, 48)
        Me.txtClause.Name = "txtClause"
        Me.txtClause.Size = New System.Drawing.Size(416, 16)
        Me.txtClause.TabIndex = 6
        Me.txtClause.Text = "is issued under [clause 4.2.1/4.3 of the above-mentioned Agreement.]"
        '
        'txtCertificate
        '
        Me.txtCertificate.BackColor = System.Drawing.Color.White
        Me.txtCertificate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificate.ForeColor = System.Drawing.Color.Black
        Me.txtCertificate.Location = New System.Drawing.Point(16, 16)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(384, 16)
        Me.txtCertificate.TabIndex = 4
        Me.txtCertificate.Text = "This certificate of progress payment/This penultimate certificate"
        '
        'lblCalculation
        '
        Me.lblCalculation.AutoSize = True
        Me.lblCalculation.BackColor = System.Drawing.Color.White
        Me.lblCalculation.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculation.ForeColor = System.Drawing.Color.Black
        Me.lblCalculation.Location = New System.Drawing.Point(16, 105)
        Me.lblCalculation.Name = "lblCalculation"
        Me.lblCalculation.Size = New System.Drawing.Size(129, 16)
        Me.lblCalculation.TabIndex = 23
        Me.lblCalculation.Text = "(calculation attached)"
        Me.lblCalculation.Visible = False
        '
        'ucPaymentBodyMW
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Name = "ucPaymentBodyMW"
        Me.Size = New System.Drawing.Size(540, 349)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents TextBox12 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.Label
    Friend WithEvents txtCertificate As System.Windows.Forms.Label
    Friend WithEvents txtClause As System.Windows.Forms.Label
    Public WithEvents txtFldNetAmount As System.Windows.Forms.TextBox
    Public WithEvents txtFldPreviousCertified As System.Windows.Forms.TextBox
    Public WithEvents txtFldGrossValuation As System.Windows.Forms.TextBox
    Friend WithEvents txtNetAmountInWords As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents txtFldRetentionPercentage As System.Windows.Forms.TextBox
    Friend WithEvents line As System.Windows.Forms.Label
    Friend WithEvents txtFldAmountPayable As SynoNia.CAFgen_Button
    Friend WithEvents lblPoundBodyMW4 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyMW3 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyMW2 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyMW1 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyMW5 As System.Windows.Forms.Label
    Public WithEvents txtFldPaymentNotices As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentNotices2 As System.Windows.Forms.Label
    Friend WithEvents lblPaymentNotices1 As System.Windows.Forms.Label
    Friend WithEvents lblCalculation As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
