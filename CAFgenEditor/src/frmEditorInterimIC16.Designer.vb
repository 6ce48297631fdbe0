<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorInterimIC16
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorInterimIC16))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New CAFgenEditor.ucPaymentHeader16()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.UcPaymentBodyBottom1 = New CAFgenEditor.ucPaymentBodyBottom()
        Me.UcPaymentBodyTop1 = New CAFgenEditor.ucPaymentBodyTop()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.contractDate = New System.Windows.Forms.Label()
        Me.FormOfContract = New System.Windows.Forms.Label()
        Me.txtClause = New System.Windows.Forms.Label()
        Me.txtCertificate = New System.Windows.Forms.Label()
        Me.lblCalculation = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFldAmountType = New SynoNia.CAFgen_Button()
        Me.TextBox8 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.line = New System.Windows.Forms.Label()
        Me.txtFldRetentionPercentage = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtFldGrossAfterDeduct = New SynoNia.CAFgen_Button()
        Me.lblPoundMiddle4 = New System.Windows.Forms.Label()
        Me.txtFldAmountPayable = New System.Windows.Forms.TextBox()
        Me.lblPoundMiddle2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPoundMiddle5 = New System.Windows.Forms.Label()
        Me.txtFldSubTotal = New System.Windows.Forms.TextBox()
        Me.lblPoundMiddle3 = New System.Windows.Forms.Label()
        Me.txtFldReleaseAmount = New System.Windows.Forms.TextBox()
        Me.lblPoundMiddle1 = New System.Windows.Forms.Label()
        Me.txtFldGrossValuation = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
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
        Me.pnlTop.Size = New System.Drawing.Size(542, 264)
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
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(542, 264)
        Me.UcPaymentHeader1.TabIndex = 0
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMiddle.Controls.Add(Me.UcPaymentBodyBottom1)
        Me.pnlMiddle.Controls.Add(Me.UcPaymentBodyTop1)
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 264)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(542, 475)
        Me.pnlMiddle.TabIndex = 1
        '
        'UcPaymentBodyBottom1
        '
        Me.UcPaymentBodyBottom1.BackColor = System.Drawing.Color.White
        Me.UcPaymentBodyBottom1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcPaymentBodyBottom1.Location = New System.Drawing.Point(0, 352)
        Me.UcPaymentBodyBottom1.Name = "UcPaymentBodyBottom1"
        Me.UcPaymentBodyBottom1.Size = New System.Drawing.Size(542, 171)
        Me.UcPaymentBodyBottom1.TabIndex = 3
        Me.UcPaymentBodyBottom1.TabStop = False
        '
        'UcPaymentBodyTop1
        '
        Me.UcPaymentBodyTop1.BackColor = System.Drawing.Color.White
        Me.UcPaymentBodyTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcPaymentBodyTop1.Location = New System.Drawing.Point(0, 192)
        Me.UcPaymentBodyTop1.Name = "UcPaymentBodyTop1"
        Me.UcPaymentBodyTop1.Size = New System.Drawing.Size(542, 160)
        Me.UcPaymentBodyTop1.TabIndex = 2
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.BackColor = System.Drawing.Color.White
        Me.pnlMiddleTop.Controls.Add(Me.contractDate)
        Me.pnlMiddleTop.Controls.Add(Me.FormOfContract)
        Me.pnlMiddleTop.Controls.Add(Me.txtClause)
        Me.pnlMiddleTop.Controls.Add(Me.txtCertificate)
        Me.pnlMiddleTop.Controls.Add(Me.lblCalculation)
        Me.pnlMiddleTop.Controls.Add(Me.Label9)
        Me.pnlMiddleTop.Controls.Add(Me.txtFldAmountType)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox8)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox6)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox4)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox1)
        Me.pnlMiddleTop.Controls.Add(Me.line)
        Me.pnlMiddleTop.Controls.Add(Me.txtFldRetentionPercentage)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox3)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox5)
        Me.pnlMiddleTop.Controls.Add(Me.Panel1)
        Me.pnlMiddleTop.Controls.Add(Me.TextBox2)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Size = New System.Drawing.Size(542, 192)
        Me.pnlMiddleTop.TabIndex = 0
        '
        'contractDate
        '
        Me.contractDate.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.contractDate.ForeColor = System.Drawing.Color.Black
        Me.contractDate.Location = New System.Drawing.Point(538, 2)
        Me.contractDate.Name = "contractDate"
        Me.contractDate.Size = New System.Drawing.Size(145, 16)
        Me.contractDate.TabIndex = 180
        Me.contractDate.TabStop = True
        Me.contractDate.Text = "88 September 8888 "
        '
        'FormOfContract
        '
        Me.FormOfContract.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.FormOfContract.ForeColor = System.Drawing.Color.Black
        Me.FormOfContract.Location = New System.Drawing.Point(309, 3)
        Me.FormOfContract.Name = "FormOfContract"
        Me.FormOfContract.Size = New System.Drawing.Size(83, 16)
        Me.FormOfContract.TabIndex = 179
        Me.FormOfContract.TabStop = True
        Me.FormOfContract.Text = "ICD"
        '
        'txtClause
        '
        Me.txtClause.BackColor = System.Drawing.Color.White
        Me.txtClause.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtClause.ForeColor = System.Drawing.Color.Black
        Me.txtClause.Location = New System.Drawing.Point(391, 2)
        Me.txtClause.Name = "txtClause"
        Me.txtClause.Size = New System.Drawing.Size(149, 19)
        Me.txtClause.TabIndex = 178
        Me.txtClause.Text = "Building Contract dated"
        '
        'txtCertificate
        '
        Me.txtCertificate.BackColor = System.Drawing.Color.White
        Me.txtCertificate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificate.ForeColor = System.Drawing.Color.Black
        Me.txtCertificate.Location = New System.Drawing.Point(3, 3)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(310, 27)
        Me.txtCertificate.TabIndex = 177
        Me.txtCertificate.Text = "This Interim Certificate is issued under the terms of the"
        '
        'lblCalculation
        '
        Me.lblCalculation.AutoSize = True
        Me.lblCalculation.BackColor = System.Drawing.Color.White
        Me.lblCalculation.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblCalculation.ForeColor = System.Drawing.Color.Black
        Me.lblCalculation.Location = New System.Drawing.Point(32, 65)
        Me.lblCalculation.Name = "lblCalculation"
        Me.lblCalculation.Size = New System.Drawing.Size(124, 15)
        Me.lblCalculation.TabIndex = 176
        Me.lblCalculation.Text = "(calculation attached)"
        Me.lblCalculation.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(32, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(360, 16)
        Me.Label9.TabIndex = 175
        Me.Label9.Text = "or sectional completion ............................................................................."
        '
        'txtFldAmountType
        '
        Me.txtFldAmountType.BackColor = System.Drawing.Color.DimGray
        Me.txtFldAmountType.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.txtFldAmountType.Caption = ""
        Me.txtFldAmountType.Elipses = True
        Me.txtFldAmountType.ForeColor = System.Drawing.Color.Black
        Me.txtFldAmountType.IsForMainContractor = False
        Me.txtFldAmountType.IsReallyIssued = True
        Me.txtFldAmountType.Issued = False
        Me.txtFldAmountType.Location = New System.Drawing.Point(80, 152)
        Me.txtFldAmountType.Name = "txtFldAmountType"
        Me.txtFldAmountType.Size = New System.Drawing.Size(72, 20)
        Me.txtFldAmountType.TabIndex = 1
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(160, 152)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(232, 16)
        Me.TextBox8.TabIndex = 173
        Me.TextBox8.Text = "at 100% .........................................................."
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Location = New System.Drawing.Point(320, 176)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox6.Size = New System.Drawing.Size(56, 16)
        Me.TextBox6.TabIndex = 170
        Me.TextBox6.Text = "Sub-total"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(32, 152)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(88, 16)
        Me.TextBox4.TabIndex = 169
        Me.TextBox4.Text = "Amount"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(32, 112)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(352, 16)
        Me.TextBox1.TabIndex = 168
        Me.TextBox1.Text = "Release of retained percentage on partial possession"
        '
        'line
        '
        Me.line.BackColor = System.Drawing.Color.Black
        Me.line.ForeColor = System.Drawing.Color.Black
        Me.line.Location = New System.Drawing.Point(136, 104)
        Me.line.Name = "line"
        Me.line.Size = New System.Drawing.Size(40, 1)
        Me.line.TabIndex = 167
        '
        'txtFldRetentionPercentage
        '
        Me.txtFldRetentionPercentage.BackColor = System.Drawing.Color.White
        Me.txtFldRetentionPercentage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldRetentionPercentage.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldRetentionPercentage.ForeColor = System.Drawing.Color.Black
        Me.txtFldRetentionPercentage.Location = New System.Drawing.Point(140, 88)
        Me.txtFldRetentionPercentage.Name = "txtFldRetentionPercentage"
        Me.txtFldRetentionPercentage.ReadOnly = True
        Me.txtFldRetentionPercentage.Size = New System.Drawing.Size(34, 16)
        Me.txtFldRetentionPercentage.TabIndex = 166
        Me.txtFldRetentionPercentage.TabStop = False
        Me.txtFldRetentionPercentage.Text = "0.00"
        Me.txtFldRetentionPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(176, 88)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(216, 16)
        Me.TextBox3.TabIndex = 165
        Me.TextBox3.Text = "% of the above value) ..........................."
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox5.ForeColor = System.Drawing.Color.Black
        Me.TextBox5.Location = New System.Drawing.Point(32, 88)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(109, 16)
        Me.TextBox5.TabIndex = 164
        Me.TextBox5.Text = "Amount payable ("
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtFldGrossAfterDeduct)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle4)
        Me.Panel1.Controls.Add(Me.txtFldAmountPayable)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle5)
        Me.Panel1.Controls.Add(Me.txtFldSubTotal)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle3)
        Me.Panel1.Controls.Add(Me.txtFldReleaseAmount)
        Me.Panel1.Controls.Add(Me.lblPoundMiddle1)
        Me.Panel1.Controls.Add(Me.txtFldGrossValuation)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(414, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 192)
        Me.Panel1.TabIndex = 2
        '
        'txtFldGrossAfterDeduct
        '
        Me.txtFldGrossAfterDeduct.BackColor = System.Drawing.Color.DimGray
        Me.txtFldGrossAfterDeduct.ButtonType = SynoNia.CAFgen_Button.button_type.RetentionAmount
        Me.txtFldGrossAfterDeduct.Caption = Nothing
        Me.txtFldGrossAfterDeduct.Elipses = True
        Me.txtFldGrossAfterDeduct.IsForMainContractor = False
        Me.txtFldGrossAfterDeduct.IsReallyIssued = True
        Me.txtFldGrossAfterDeduct.Issued = False
        Me.txtFldGrossAfterDeduct.Location = New System.Drawing.Point(16, 88)
        Me.txtFldGrossAfterDeduct.Name = "txtFldGrossAfterDeduct"
        Me.txtFldGrossAfterDeduct.Size = New System.Drawing.Size(88, 21)
        Me.txtFldGrossAfterDeduct.TabIndex = 170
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
        'txtFldAmountPayable
        '
        Me.txtFldAmountPayable.BackColor = System.Drawing.Color.White
        Me.txtFldAmountPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldAmountPayable.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldAmountPayable.ForeColor = System.Drawing.Color.Black
        Me.txtFldAmountPayable.Location = New System.Drawing.Point(16, 144)
        Me.txtFldAmountPayable.MaxLength = 20
        Me.txtFldAmountPayable.Name = "txtFldAmountPayable"
        Me.txtFldAmountPayable.Size = New System.Drawing.Size(88, 21)
        Me.txtFldAmountPayable.TabIndex = 3
        Me.txtFldAmountPayable.Text = "0.00"
        Me.txtFldAmountPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPoundMiddle2
        '
        Me.lblPoundMiddle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle2.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle2.Location = New System.Drawing.Point(0, 88)
        Me.lblPoundMiddle2.Name = "lblPoundMiddle2"
        Me.lblPoundMiddle2.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle2.TabIndex = 167
        Me.lblPoundMiddle2.Text = "£"
        Me.lblPoundMiddle2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 1)
        Me.Label5.TabIndex = 165
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 1)
        Me.Label4.TabIndex = 164
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 1)
        Me.Label3.TabIndex = 162
        '
        'lblPoundMiddle5
        '
        Me.lblPoundMiddle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle5.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle5.Location = New System.Drawing.Point(0, 176)
        Me.lblPoundMiddle5.Name = "lblPoundMiddle5"
        Me.lblPoundMiddle5.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle5.TabIndex = 161
        Me.lblPoundMiddle5.Text = "£"
        Me.lblPoundMiddle5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldSubTotal
        '
        Me.txtFldSubTotal.BackColor = System.Drawing.Color.White
        Me.txtFldSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldSubTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldSubTotal.ForeColor = System.Drawing.Color.Black
        Me.txtFldSubTotal.Location = New System.Drawing.Point(16, 176)
        Me.txtFldSubTotal.Name = "txtFldSubTotal"
        Me.txtFldSubTotal.ReadOnly = True
        Me.txtFldSubTotal.Size = New System.Drawing.Size(88, 14)
        Me.txtFldSubTotal.TabIndex = 160
        Me.txtFldSubTotal.TabStop = False
        Me.txtFldSubTotal.Text = "0.00"
        Me.txtFldSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPoundMiddle3
        '
        Me.lblPoundMiddle3.BackColor = System.Drawing.Color.White
        Me.lblPoundMiddle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundMiddle3.ForeColor = System.Drawing.Color.Black
        Me.lblPoundMiddle3.Location = New System.Drawing.Point(0, 120)
        Me.lblPoundMiddle3.Name = "lblPoundMiddle3"
        Me.lblPoundMiddle3.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundMiddle3.TabIndex = 159
        Me.lblPoundMiddle3.Text = "£"
        Me.lblPoundMiddle3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtFldReleaseAmount
        '
        Me.txtFldReleaseAmount.BackColor = System.Drawing.Color.White
        Me.txtFldReleaseAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldReleaseAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldReleaseAmount.ForeColor = System.Drawing.Color.Black
        Me.txtFldReleaseAmount.Location = New System.Drawing.Point(16, 120)
        Me.txtFldReleaseAmount.MaxLength = 20
        Me.txtFldReleaseAmount.Name = "txtFldReleaseAmount"
        Me.txtFldReleaseAmount.Size = New System.Drawing.Size(88, 21)
        Me.txtFldReleaseAmount.TabIndex = 2
        Me.txtFldReleaseAmount.Text = "0.00"
        Me.txtFldReleaseAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'txtFldGrossValuation
        '
        Me.txtFldGrossValuation.BackColor = System.Drawing.Color.White
        Me.txtFldGrossValuation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldGrossValuation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldGrossValuation.ForeColor = System.Drawing.Color.Black
        Me.txtFldGrossValuation.Location = New System.Drawing.Point(16, 48)
        Me.txtFldGrossValuation.MaxLength = 20
        Me.txtFldGrossValuation.Name = "txtFldGrossValuation"
        Me.txtFldGrossValuation.Size = New System.Drawing.Size(88, 21)
        Me.txtFldGrossValuation.TabIndex = 0
        Me.txtFldGrossValuation.Text = "0.00"
        Me.txtFldGrossValuation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(32, 48)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(360, 21)
        Me.TextBox2.TabIndex = 159
        Me.TextBox2.Text = "Value of work executed and of materials and goods ...................."
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(542, 859)
        Me.pnlMain.TabIndex = 81
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBottom.Location = New System.Drawing.Point(0, 739)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlBottom.Size = New System.Drawing.Size(542, 120)
        Me.pnlBottom.TabIndex = 4
        '
        'frmEditorInterimIC16
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(552, 840)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorInterimIC16"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.pnlMiddleTop.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentHeader1 As CAFgenEditor.ucPaymentHeader16
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents UcPaymentBodyTop1 As CAFgenEditor.ucPaymentBodyTop
    Friend WithEvents UcPaymentBodyBottom1 As CAFgenEditor.ucPaymentBodyBottom
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtFldSubTotal As System.Windows.Forms.TextBox
    Public WithEvents txtFldGrossValuation As System.Windows.Forms.TextBox
    Friend WithEvents line As System.Windows.Forms.Label
    Friend WithEvents txtFldRetentionPercentage As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtFldAmountPayable As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.Label
    Public WithEvents txtFldReleaseAmount As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TextBox8 As System.Windows.Forms.Label
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtFldAmountType As SynoNia.CAFgen_Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFldGrossAfterDeduct As SynoNia.CAFgen_Button
    Friend WithEvents lblPoundMiddle4 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle2 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle5 As System.Windows.Forms.Label
    Friend WithEvents lblPoundMiddle3 As System.Windows.Forms.Label
    Friend WithEvents lblCalculation As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents contractDate As Label
    Friend WithEvents FormOfContract As Label
    Friend WithEvents txtClause As Label
    Friend WithEvents txtCertificate As Label
    Friend WithEvents lblPoundMiddle1 As Label
End Class
