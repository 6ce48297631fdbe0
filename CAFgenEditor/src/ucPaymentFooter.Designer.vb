Partial Class ucPaymentFooter
	'UserControl overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents pnlLeft As System.Windows.Forms.Panel
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtPercent As System.Windows.Forms.Label
	Friend WithEvents pnlRight As System.Windows.Forms.Panel
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents txtFldVATAmout As System.Windows.Forms.Label
	Public WithEvents txtFldVAT As System.Windows.Forms.Label
	Friend WithEvents txtFldVAT2 As System.Windows.Forms.Label
	Public WithEvents txtFldVATPlusNetAmount As System.Windows.Forms.Label
	Friend WithEvents line As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents lblText As System.Windows.Forms.Label
	Friend WithEvents TextBox3 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents lblPoundFooter2 As System.Windows.Forms.Label
	Friend WithEvents lblPoundFooter1 As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.pnlLeft = New System.Windows.Forms.Panel()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.TextBox3 = New System.Windows.Forms.Label()
		Me.lblText = New System.Windows.Forms.Label()
		Me.txtPercent = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.line = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtFldVAT = New System.Windows.Forms.Label()
		Me.txtFldVAT2 = New System.Windows.Forms.Label()
		Me.pnlRight = New System.Windows.Forms.Panel()
		Me.lblPoundFooter2 = New System.Windows.Forms.Label()
		Me.lblPoundFooter1 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtFldVATPlusNetAmount = New System.Windows.Forms.Label()
		Me.txtFldVATAmout = New System.Windows.Forms.Label()
		Me.pnlLeft.SuspendLayout()
		Me.pnlRight.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlLeft
		'
		Me.pnlLeft.BackColor = System.Drawing.Color.Transparent
		Me.pnlLeft.Controls.Add(Me.Label9)
		Me.pnlLeft.Controls.Add(Me.Label8)
		Me.pnlLeft.Controls.Add(Me.TextBox3)
		Me.pnlLeft.Controls.Add(Me.lblText)
		Me.pnlLeft.Controls.Add(Me.txtPercent)
		Me.pnlLeft.Controls.Add(Me.Label3)
		Me.pnlLeft.Controls.Add(Me.line)
		Me.pnlLeft.Controls.Add(Me.Label7)
		Me.pnlLeft.Controls.Add(Me.txtFldVAT)
		Me.pnlLeft.Controls.Add(Me.txtFldVAT2)
		Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
		Me.pnlLeft.Name = "pnlLeft"
		Me.pnlLeft.Size = New System.Drawing.Size(550, 120)
		Me.pnlLeft.TabIndex = 111
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.White
		Me.Label9.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.Black
		Me.Label9.Location = New System.Drawing.Point(8, 24)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(352, 16)
		Me.Label9.TabIndex = 130
		Me.Label9.Text = "supply of goods and services to which the Agreement relates is"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.White
		Me.Label8.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(8, 8)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(456, 16)
		Me.Label8.TabIndex = 129
		Me.Label8.Text = "The Contractor has given notice that the rate of VAT chargeable on the"
		'
		'TextBox3
		'
		Me.TextBox3.BackColor = System.Drawing.Color.White
		Me.TextBox3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox3.ForeColor = System.Drawing.Color.Black
		Me.TextBox3.Location = New System.Drawing.Point(16, 72)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(392, 16)
		Me.TextBox3.TabIndex = 126
		Me.TextBox3.Text = "Total of net amount and VAT amount (for information) ................................"
		'
		'lblText
		'
		Me.lblText.BackColor = System.Drawing.Color.White
		Me.lblText.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblText.ForeColor = System.Drawing.Color.Black
		Me.lblText.Location = New System.Drawing.Point(56, 48)
		Me.lblText.Name = "lblText"
		Me.lblText.Size = New System.Drawing.Size(360, 16)
		Me.lblText.TabIndex = 125
		Me.lblText.Text = "% of the amount certified above.............................................................."
		'
		'txtPercent
		'
		Me.txtPercent.BackColor = System.Drawing.Color.White
		Me.txtPercent.Font = New System.Drawing.Font("Arial", 9.0!)
		Me.txtPercent.ForeColor = System.Drawing.Color.Black
		Me.txtPercent.Location = New System.Drawing.Point(400, 24)
		Me.txtPercent.Name = "txtPercent"
		Me.txtPercent.Size = New System.Drawing.Size(12, 14)
		Me.txtPercent.TabIndex = 123
		Me.txtPercent.Text = "%"
		Me.txtPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Times New Roman", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Black
		Me.Label3.Location = New System.Drawing.Point(16, 96)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(168, 16)
		Me.Label3.TabIndex = 103
		Me.Label3.Text = "This is not a Tax Invoice."
		'
		'line
		'
		Me.line.BackColor = System.Drawing.Color.Black
		Me.line.ForeColor = System.Drawing.Color.Black
		Me.line.Location = New System.Drawing.Point(360, 40)
		Me.line.Name = "line"
		Me.line.Size = New System.Drawing.Size(40, 1)
		Me.line.TabIndex = 128
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Black
		Me.Label7.ForeColor = System.Drawing.Color.Black
		Me.Label7.Location = New System.Drawing.Point(16, 64)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(40, 1)
		Me.Label7.TabIndex = 128
		'
		'txtFldVAT
		'
		Me.txtFldVAT.AutoSize = True
		Me.txtFldVAT.BackColor = System.Drawing.Color.White
		Me.txtFldVAT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
		Me.txtFldVAT.ForeColor = System.Drawing.Color.Black
		Me.txtFldVAT.Location = New System.Drawing.Point(360, 24)
		Me.txtFldVAT.Name = "txtFldVAT"
		Me.txtFldVAT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFldVAT.Size = New System.Drawing.Size(31, 15)
		Me.txtFldVAT.TabIndex = 122
		Me.txtFldVAT.Text = "0.00"
		Me.txtFldVAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtFldVAT2
		'
		Me.txtFldVAT2.AutoSize = True
		Me.txtFldVAT2.BackColor = System.Drawing.Color.White
		Me.txtFldVAT2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
		Me.txtFldVAT2.ForeColor = System.Drawing.Color.Black
		Me.txtFldVAT2.Location = New System.Drawing.Point(16, 48)
		Me.txtFldVAT2.Name = "txtFldVAT2"
		Me.txtFldVAT2.Size = New System.Drawing.Size(31, 15)
		Me.txtFldVAT2.TabIndex = 104
		Me.txtFldVAT2.Text = "0.00"
		Me.txtFldVAT2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'pnlRight
		'
		Me.pnlRight.Controls.Add(Me.lblPoundFooter2)
		Me.pnlRight.Controls.Add(Me.lblPoundFooter1)
		Me.pnlRight.Controls.Add(Me.Label4)
		Me.pnlRight.Controls.Add(Me.Label2)
		Me.pnlRight.Controls.Add(Me.Label1)
		Me.pnlRight.Controls.Add(Me.txtFldVATPlusNetAmount)
		Me.pnlRight.Controls.Add(Me.txtFldVATAmout)
		Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
		Me.pnlRight.Location = New System.Drawing.Point(422, 0)
		Me.pnlRight.Name = "pnlRight"
		Me.pnlRight.Size = New System.Drawing.Size(128, 120)
		Me.pnlRight.TabIndex = 127
		'
		'lblPoundFooter2
		'
		Me.lblPoundFooter2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPoundFooter2.ForeColor = System.Drawing.Color.Black
		Me.lblPoundFooter2.Location = New System.Drawing.Point(0, 72)
		Me.lblPoundFooter2.Name = "lblPoundFooter2"
		Me.lblPoundFooter2.Size = New System.Drawing.Size(16, 16)
		Me.lblPoundFooter2.TabIndex = 146
		Me.lblPoundFooter2.Text = "£"
		Me.lblPoundFooter2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'lblPoundFooter1
		'
		Me.lblPoundFooter1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPoundFooter1.ForeColor = System.Drawing.Color.Black
		Me.lblPoundFooter1.Location = New System.Drawing.Point(0, 48)
		Me.lblPoundFooter1.Name = "lblPoundFooter1"
		Me.lblPoundFooter1.Size = New System.Drawing.Size(16, 16)
		Me.lblPoundFooter1.TabIndex = 145
		Me.lblPoundFooter1.Text = "£"
		Me.lblPoundFooter1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(0, 101)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(111, 1)
		Me.Label4.TabIndex = 128
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(0, 96)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(111, 1)
		Me.Label2.TabIndex = 127
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(0, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(111, 1)
		Me.Label1.TabIndex = 126
		'
		'txtFldVATPlusNetAmount
		'
		Me.txtFldVATPlusNetAmount.BackColor = System.Drawing.Color.White
		Me.txtFldVATPlusNetAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
		Me.txtFldVATPlusNetAmount.ForeColor = System.Drawing.Color.Black
		Me.txtFldVATPlusNetAmount.Location = New System.Drawing.Point(16, 72)
		Me.txtFldVATPlusNetAmount.Name = "txtFldVATPlusNetAmount"
		Me.txtFldVATPlusNetAmount.Size = New System.Drawing.Size(88, 14)
		Me.txtFldVATPlusNetAmount.TabIndex = 123
		Me.txtFldVATPlusNetAmount.Text = "0.00"
		Me.txtFldVATPlusNetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtFldVATAmout
		'
		Me.txtFldVATAmout.BackColor = System.Drawing.Color.White
		Me.txtFldVATAmout.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
		Me.txtFldVATAmout.ForeColor = System.Drawing.Color.Black
		Me.txtFldVATAmout.Location = New System.Drawing.Point(16, 48)
		Me.txtFldVATAmout.Name = "txtFldVATAmout"
		Me.txtFldVATAmout.Size = New System.Drawing.Size(88, 14)
		Me.txtFldVATAmout.TabIndex = 122
		Me.txtFldVATAmout.Text = "0.00"
		Me.txtFldVATAmout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'ucPaymentFooter
		'
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.pnlRight)
		Me.Controls.Add(Me.pnlLeft)
		Me.Name = "ucPaymentFooter"
		Me.Size = New System.Drawing.Size(550, 120)
		Me.pnlLeft.ResumeLayout(False)
		Me.pnlLeft.PerformLayout()
		Me.pnlRight.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
