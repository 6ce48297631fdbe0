Partial Class ucPaymentBodyBottom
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

    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents TextBox12 As System.Windows.Forms.Label
    Friend WithEvents txtAmountDue As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.Label
    Friend WithEvents lblNetAmount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.Label
    Public WithEvents txtFldNetAmount As System.Windows.Forms.Label
    Friend WithEvents txtNetAmountInWords As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyBottom1 As System.Windows.Forms.Label
    Friend WithEvents lblInWords As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPoundBodyBottom1 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFldNetAmount = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lblInWords = New System.Windows.Forms.Label()
        Me.txtAmountDue = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.txtNetAmountInWords = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.Label()
        Me.lblNetAmount = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.Label()
        Me.pnlRight.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.Label6)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyBottom1)
        Me.pnlRight.Controls.Add(Me.TextBox19)
        Me.pnlRight.Controls.Add(Me.Label5)
        Me.pnlRight.Controls.Add(Me.txtFldNetAmount)
        Me.pnlRight.Controls.Add(Me.Label4)
        Me.pnlRight.Controls.Add(Me.Label2)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(430, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(128, 179)
        Me.pnlRight.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 46)
        Me.Label6.TabIndex = 150
        Me.Label6.Text = "The employer shall in addition pay the amount of VAT properly chargeable"
        Me.Label6.Visible = False
        '
        'lblPoundBodyBottom1
        '
        Me.lblPoundBodyBottom1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyBottom1.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyBottom1.Location = New System.Drawing.Point(0, 16)
        Me.lblPoundBodyBottom1.Name = "lblPoundBodyBottom1"
        Me.lblPoundBodyBottom1.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyBottom1.TabIndex = 147
        Me.lblPoundBodyBottom1.Text = "£"
        Me.lblPoundBodyBottom1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox19.ForeColor = System.Drawing.Color.Black
        Me.TextBox19.Location = New System.Drawing.Point(0, 56)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(125, 32)
        Me.TextBox19.TabIndex = 143
        Me.TextBox19.Text = "All amounts are exclusive of VAT."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 1)
        Me.Label5.TabIndex = 142
        '
        'txtFldNetAmount
        '
        Me.txtFldNetAmount.BackColor = System.Drawing.Color.White
        Me.txtFldNetAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldNetAmount.ForeColor = System.Drawing.Color.Black
        Me.txtFldNetAmount.Location = New System.Drawing.Point(16, 16)
        Me.txtFldNetAmount.Name = "txtFldNetAmount"
        Me.txtFldNetAmount.Size = New System.Drawing.Size(88, 14)
        Me.txtFldNetAmount.TabIndex = 141
        Me.txtFldNetAmount.Text = "0.00"
        Me.txtFldNetAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 1)
        Me.Label4.TabIndex = 133
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 1)
        Me.Label2.TabIndex = 132
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.White
        Me.pnlLeft.Controls.Add(Me.lblInWords)
        Me.pnlLeft.Controls.Add(Me.txtAmountDue)
        Me.pnlLeft.Controls.Add(Me.TextBox1)
        Me.pnlLeft.Controls.Add(Me.txtNetAmountInWords)
        Me.pnlLeft.Controls.Add(Me.TextBox12)
        Me.pnlLeft.Controls.Add(Me.lblNetAmount)
        Me.pnlLeft.Controls.Add(Me.TextBox9)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(430, 179)
        Me.pnlLeft.TabIndex = 3
        '
        'lblInWords
        '
        Me.lblInWords.BackColor = System.Drawing.Color.White
        Me.lblInWords.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInWords.ForeColor = System.Drawing.Color.Black
        Me.lblInWords.Location = New System.Drawing.Point(16, 152)
        Me.lblInWords.Name = "lblInWords"
        Me.lblInWords.Size = New System.Drawing.Size(176, 16)
        Me.lblInWords.TabIndex = 20
        Me.lblInWords.Text = "(in words)"
        '
        'txtAmountDue
        '
        Me.txtAmountDue.BackColor = System.Drawing.Color.White
        Me.txtAmountDue.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountDue.ForeColor = System.Drawing.Color.Black
        Me.txtAmountDue.Location = New System.Drawing.Point(180, 64)
        Me.txtAmountDue.Name = "txtAmountDue"
        Me.txtAmountDue.Size = New System.Drawing.Size(83, 16)
        Me.txtAmountDue.TabIndex = 15
        Me.txtAmountDue.Text = "amount due"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(269, 64)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(161, 16)
        Me.TextBox1.TabIndex = 19
        Me.TextBox1.Text = "to the Contractor from the"
        '
        'txtNetAmountInWords
        '
        Me.txtNetAmountInWords.BackColor = System.Drawing.Color.White
        Me.txtNetAmountInWords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNetAmountInWords.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetAmountInWords.ForeColor = System.Drawing.Color.Black
        Me.txtNetAmountInWords.Location = New System.Drawing.Point(16, 108)
        Me.txtNetAmountInWords.Multiline = True
        Me.txtNetAmountInWords.Name = "txtNetAmountInWords"
        Me.txtNetAmountInWords.ReadOnly = True
        Me.txtNetAmountInWords.Size = New System.Drawing.Size(376, 40)
        Me.txtNetAmountInWords.TabIndex = 18
        Me.txtNetAmountInWords.TabStop = False
        Me.txtNetAmountInWords.Text = "Nine hundred fifty five thousand three hundred twenty one pounds and fourty five " &
    "pence"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        Me.TextBox12.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.Black
        Me.TextBox12.Location = New System.Drawing.Point(16, 80)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(408, 25)
        Me.TextBox12.TabIndex = 17
        Me.TextBox12.Text = "Employer is (in words)"
        '
        'lblNetAmount
        '
        Me.lblNetAmount.BackColor = System.Drawing.Color.White
        Me.lblNetAmount.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetAmount.ForeColor = System.Drawing.Color.Black
        Me.lblNetAmount.Location = New System.Drawing.Point(16, 16)
        Me.lblNetAmount.Name = "lblNetAmount"
        Me.lblNetAmount.Size = New System.Drawing.Size(414, 19)
        Me.lblNetAmount.TabIndex = 13
        Me.lblNetAmount.Text = "Net amount for payment ....................................................................."
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.Black
        Me.TextBox9.Location = New System.Drawing.Point(16, 64)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(167, 16)
        Me.TextBox9.TabIndex = 14
        Me.TextBox9.Text = "I/We hereby certify that the"
        '
        'ucPaymentBodyBottom
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Name = "ucPaymentBodyBottom"
        Me.Size = New System.Drawing.Size(558, 179)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
