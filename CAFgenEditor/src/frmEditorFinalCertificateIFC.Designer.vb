<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFinalCertificateIFC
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorFinalCertificateIFC))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New ucPaymentHeader()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlSum = New System.Windows.Forms.Panel()
        Me.UcPaymentFooter1 = New ucPaymentFooter()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.UcFinalCertificateBody1 = New ucFinalCertificateBody()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.TextBox8 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPoundMiddle5 = New System.Windows.Forms.Label()
        Me.txtFldAmountDue = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPoundMiddle4 = New System.Windows.Forms.Label()
        Me.txtFldPreviouslyCertified = New System.Windows.Forms.TextBox()
        Me.lblPoundMiddle2 = New System.Windows.Forms.Label()
        Me.txtFldAdvancePayment = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPoundMiddle3 = New System.Windows.Forms.Label()
        Me.txtFldSubTotal = New System.Windows.Forms.TextBox()
        Me.lblPoundMiddle1 = New System.Windows.Forms.Label()
        Me.txtFldContractSumAdjusted = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.txtCertificate = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSum.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMiddleTop.SuspendLayout()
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
        Me.pnlTop.Size = New System.Drawing.Size(534, 264)
        Me.pnlTop.TabIndex = 0
        '
        'UcPaymentHeader1
        '
        Me.UcPaymentHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.UcPaymentHeader1.CertificateText = ":Certificate no"
        Me.UcPaymentHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcPaymentHeader1.Heading = "Progress Payment"
        Me.UcPaymentHeader1.HeadingBottom = "and Direction"
        Me.UcPaymentHeader1.HeadingBottomVisible = True
        Me.UcPaymentHeader1.HeadingTop = "Certificate of"
        Me.UcPaymentHeader1.HeadingTopVisible = True
        Me.UcPaymentHeader1.HeadingVisible = True
        Me.UcPaymentHeader1.Location = New System.Drawing.Point(0, 0)
        Me.UcPaymentHeader1.Name = "UcPaymentHeader1"
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(534, 264)
        Me.UcPaymentHeader1.TabIndex = 0
        Me.UcPaymentHeader1.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.pnlSum)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBottom.Location = New System.Drawing.Point(0, 672)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlBottom.Size = New System.Drawing.Size(534, 120)
        Me.pnlBottom.TabIndex = 2
        '
        'pnlSum
        '
        Me.pnlSum.BackColor = System.Drawing.Color.Transparent
        Me.pnlSum.Controls.Add(Me.UcPaymentFooter1)
        Me.pnlSum.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSum.Location = New System.Drawing.Point(1, 0)
        Me.pnlSum.Name = "pnlSum"
        Me.pnlSum.Size = New System.Drawing.Size(532, 112)
        Me.pnlSum.TabIndex = 67
        '
        'UcPaymentFooter1
        '
        Me.UcPaymentFooter1.BackColor = System.Drawing.Color.White
        Me.UcPaymentFooter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPaymentFooter1.Location = New System.Drawing.Point(0, 0)
        Me.UcPaymentFooter1.Name = "UcPaymentFooter1"
        Me.UcPaymentFooter1.Size = New System.Drawing.Size(532, 112)
        Me.UcPaymentFooter1.TabIndex = 0
        Me.UcPaymentFooter1.TabStop = False
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.UcFinalCertificateBody1)
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 264)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlMiddle.Size = New System.Drawing.Size(534, 408)
        Me.pnlMiddle.TabIndex = 1
        '
        'UcFinalCertificateBody1
        '
        Me.UcFinalCertificateBody1.BackColor = System.Drawing.Color.White
        Me.UcFinalCertificateBody1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcFinalCertificateBody1.Location = New System.Drawing.Point(1, 216)
        Me.UcFinalCertificateBody1.Name = "UcFinalCertificateBody1"
        Me.UcFinalCertificateBody1.Size = New System.Drawing.Size(532, 168)
        Me.UcFinalCertificateBody1.TabIndex = 2
        Me.UcFinalCertificateBody1.TabStop = False
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.BackColor = System.Drawing.Color.White
        Me.pnlMiddleTop.Controls.Add(Me.TextBox8)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox5)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox6)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox4)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox3)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox1)
        Me.pnlMiddleTop.Controls.Add(Me.Panel1)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox2)
        Me.pnlMiddleTop.Controls.Add(Me.txtCertificate)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(1, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Size = New System.Drawing.Size(532, 216)
        Me.pnlMiddleTop.TabIndex = 1
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(32, 176)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(360, 16)
        Me.TextBox8.TabIndex = 173
        Me.TextBox8.Text = "Amount due ..........................................................................................."
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.Black
        Me.TextBox5.Location = New System.Drawing.Point(64, 144)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(325, 16)
        Me.TextBox5.TabIndex = 172
        Me.TextBox5.Text = "total sums previously certified for payment ..........................."
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Location = New System.Drawing.Point(32, 144)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(34, 16)
        Me.TextBox6.TabIndex = 171
        Me.TextBox6.Text = "Less"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(64, 80)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(328, 16)
        Me.TextBox4.TabIndex = 170
        Me.TextBox4.Text = "amount of any advance payment .............................................."
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(30, 80)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(34, 16)
        Me.TextBox3.TabIndex = 169
        Me.TextBox3.Text = "Less"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(320, 112)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox1.Size = New System.Drawing.Size(56, 16)
        Me.TextBox1.TabIndex = 168
        Me.TextBox1.Text = "Sub-total"
        Me.TextBox1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle5)
        Me.Panel1.Controls.Add(Me.txtFldAmountDue)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle4)
        Me.Panel1.Controls.Add(Me.txtFldPreviouslyCertified)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle2)
        Me.Panel1.Controls.Add(Me.txtFldAdvancePayment)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle3)
        Me.Panel1.Controls.Add(Me.txtFldSubTotal)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle1)
        Me.Panel1.Controls.Add(Me.txtFldContractSumAdjusted)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(404, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 216)
        Me.Panel1.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(0, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 1)
        Me.Label9.TabIndex = 174
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(0, 196)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 1)
        Me.Label8.TabIndex = 173
        '
        'lblPoundMiddle5
        '
        Me.lblPoundMiddle5.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle5.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle5.Location = New System.Drawing.Point(0, 176)
        Me.lblPoundMiddle5.Name = "lblPoundMiddle5"
        Me.lblPoundMiddle5.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle5.TabIndex = 172
        Me.lblPoundMiddle5.Text = "£"
        Me.lblPoundMiddle5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldAmountDue
        '
        Me.txtFldAmountDue.BackColor = System.Drawing.Color.White
        Me.txtFldAmountDue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldAmountDue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldAmountDue.ForeColor = System.Drawing.Color.Black
        Me.txtFldAmountDue.Location = New System.Drawing.Point(16, 176)
        Me.txtFldAmountDue.Name = "txtFldAmountDue"
        Me.txtFldAmountDue.ReadOnly = True
        Me.txtFldAmountDue.Size = New System.Drawing.Size(88, 14)
        Me.txtFldAmountDue.TabIndex = 171
        Me.txtFldAmountDue.TabStop = False
        Me.txtFldAmountDue.Text = "0.00"
        Me.txtFldAmountDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 1)
        Me.Label4.TabIndex = 170
        '
        'lblPoundMiddle4
        '
        Me.lblPoundMiddle4.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle4.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle4.Location = New System.Drawing.Point(0, 144)
        Me.lblPoundMiddle4.Name = "lblPoundMiddle4"
        Me.lblPoundMiddle4.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle4.TabIndex = 169
        Me.lblPoundMiddle4.Text = "£"
        Me.lblPoundMiddle4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldPreviouslyCertified
        '
        Me.txtFldPreviouslyCertified.BackColor = System.Drawing.Color.White
        Me.txtFldPreviouslyCertified.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldPreviouslyCertified.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldPreviouslyCertified.ForeColor = System.Drawing.Color.Black
        Me.txtFldPreviouslyCertified.Location = New System.Drawing.Point(16, 144)
        Me.txtFldPreviouslyCertified.Name = "txtFldPreviouslyCertified"
        Me.txtFldPreviouslyCertified.ReadOnly = True
        Me.txtFldPreviouslyCertified.Size = New System.Drawing.Size(88, 14)
        Me.txtFldPreviouslyCertified.TabIndex = 168
        Me.txtFldPreviouslyCertified.TabStop = False
        Me.txtFldPreviouslyCertified.Text = "0.00"
        Me.txtFldPreviouslyCertified.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPoundMiddle2
        '
        Me.lblPoundMiddle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle2.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle2.Location = New System.Drawing.Point(0, 80)
        Me.lblPoundMiddle2.Name = "lblPoundMiddle2"
        Me.lblPoundMiddle2.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle2.TabIndex = 167
        Me.lblPoundMiddle2.Text = "£"
        Me.lblPoundMiddle2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldAdvancePayment
        '
        Me.txtFldAdvancePayment.BackColor = System.Drawing.Color.White
        Me.txtFldAdvancePayment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldAdvancePayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldAdvancePayment.ForeColor = System.Drawing.Color.Black
        Me.txtFldAdvancePayment.Location = New System.Drawing.Point(16, 80)
        Me.txtFldAdvancePayment.Name = "txtFldAdvancePayment"
        Me.txtFldAdvancePayment.ReadOnly = True
        Me.txtFldAdvancePayment.Size = New System.Drawing.Size(88, 14)
        Me.txtFldAdvancePayment.TabIndex = 166
        Me.txtFldAdvancePayment.TabStop = False
        Me.txtFldAdvancePayment.Text = "0.00"
        Me.txtFldAdvancePayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 1)
        Me.Label3.TabIndex = 162
        '
        'lblPoundMiddle3
        '
        Me.lblPoundMiddle3.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle3.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle3.Location = New System.Drawing.Point(0, 112)
        Me.lblPoundMiddle3.Name = "lblPoundMiddle3"
        Me.lblPoundMiddle3.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle3.TabIndex = 159
        Me.lblPoundMiddle3.Text = "£"
        Me.lblPoundMiddle3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldSubTotal
        '
        Me.txtFldSubTotal.BackColor = System.Drawing.Color.White
        Me.txtFldSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldSubTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldSubTotal.ForeColor = System.Drawing.Color.Black
        Me.txtFldSubTotal.Location = New System.Drawing.Point(16, 112)
        Me.txtFldSubTotal.Name = "txtFldSubTotal"
        Me.txtFldSubTotal.ReadOnly = True
        Me.txtFldSubTotal.Size = New System.Drawing.Size(88, 14)
        Me.txtFldSubTotal.TabIndex = 158
        Me.txtFldSubTotal.TabStop = False
        Me.txtFldSubTotal.Text = "0.00"
        Me.txtFldSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPoundMiddle1
        '
        Me.lblPoundMiddle1.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle1.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle1.Location = New System.Drawing.Point(0, 48)
        Me.lblPoundMiddle1.Name = "lblPoundMiddle1"
        Me.lblPoundMiddle1.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle1.TabIndex = 157
        Me.lblPoundMiddle1.Text = "£"
        Me.lblPoundMiddle1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldContractSumAdjusted
        '
        Me.txtFldContractSumAdjusted.BackColor = System.Drawing.Color.White
        Me.txtFldContractSumAdjusted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldContractSumAdjusted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldContractSumAdjusted.ForeColor = System.Drawing.Color.Black
        Me.txtFldContractSumAdjusted.Location = New System.Drawing.Point(16, 48)
        Me.txtFldContractSumAdjusted.MaxLength = 14
        Me.txtFldContractSumAdjusted.Name = "txtFldContractSumAdjusted"
        Me.txtFldContractSumAdjusted.Size = New System.Drawing.Size(88, 21)
        Me.txtFldContractSumAdjusted.TabIndex = 0
        Me.txtFldContractSumAdjusted.Text = "0.00"
        Me.txtFldContractSumAdjusted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(33, 48)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(359, 16)
        Me.TextBox2.TabIndex = 159
        Me.TextBox2.Text = "Contract sum adjusted as necessary ................................................."
        '
        'txtCertificate
        '
        Me.txtCertificate.BackColor = System.Drawing.Color.White
        Me.txtCertificate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificate.ForeColor = System.Drawing.Color.Black
        Me.txtCertificate.Location = New System.Drawing.Point(16, 8)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(312, 32)
        Me.txtCertificate.TabIndex = 158
        Me.txtCertificate.Text = "This Final Certificate is issued under clause 4.6 of the above-mentioned Contract."
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(534, 792)
        Me.pnlMain.TabIndex = 75
        '
        'frmEditorFinalCertificateIFC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(544, 816)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorFinalCertificateIFC"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSum.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As ucPaymentHeader
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlSum As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentFooter1 As ucPaymentFooter
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents txtCertificate As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.Label
    Public WithEvents txtFldContractSumAdjusted As System.Windows.Forms.TextBox
    Friend WithEvents UcFinalCertificateBody1 As ucFinalCertificateBody
    Friend WithEvents TextBox4 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtFldAdvancePayment As System.Windows.Forms.TextBox
    Public WithEvents txtFldSubTotal As System.Windows.Forms.TextBox
    Public WithEvents txtFldPreviouslyCertified As System.Windows.Forms.TextBox
    Public WithEvents txtFldAmountDue As System.Windows.Forms.TextBox
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblPoundMiddle5 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle4 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle2 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle3 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle1 As System.Windows.Forms.Label

End Class
