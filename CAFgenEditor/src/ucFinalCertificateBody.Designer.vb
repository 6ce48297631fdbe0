<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFinalCertificateBody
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

    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents TextBox11 As System.Windows.Forms.Label
    Friend WithEvents lblCertification As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.Label
    Friend WithEvents txtNetAmountInWords As TextBox
    Friend WithEvents TextBox1 As Label
    Friend WithEvents txtToEmployer As Label
    Friend WithEvents txtToContractor As Label
    Friend WithEvents Label6 As Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.Label()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.txtToEmployer = New System.Windows.Forms.Label()
        Me.txtToContractor = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.txtNetAmountInWords = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.Label()
        Me.lblCertification = New System.Windows.Forms.Label()
        Me.pnlRight.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.Label6)
        Me.pnlRight.Controls.Add(Me.TextBox19)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(392, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(128, 198)
        Me.pnlRight.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 43)
        Me.Label6.TabIndex = 150
        Me.Label6.Text = "The employer shall in addition pay the amount of VAT properly chargeable"
        Me.Label6.Visible = False
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.Color.White
        Me.TextBox19.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox19.ForeColor = System.Drawing.Color.Black
        Me.TextBox19.Location = New System.Drawing.Point(5, 16)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(123, 70)
        Me.TextBox19.TabIndex = 143
        Me.TextBox19.Text = "All amounts are exclusive of VAT."
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.txtToEmployer)
        Me.pnlLeft.Controls.Add(Me.txtToContractor)
        Me.pnlLeft.Controls.Add(Me.TextBox1)
        Me.pnlLeft.Controls.Add(Me.txtNetAmountInWords)
        Me.pnlLeft.Controls.Add(Me.TextBox11)
        Me.pnlLeft.Controls.Add(Me.lblCertification)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(392, 198)
        Me.pnlLeft.TabIndex = 3
        '
        'txtToEmployer
        '
        Me.txtToEmployer.BackColor = System.Drawing.Color.White
        Me.txtToEmployer.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToEmployer.ForeColor = System.Drawing.Color.Black
        Me.txtToEmployer.Location = New System.Drawing.Point(16, 144)
        Me.txtToEmployer.Name = "txtToEmployer"
        Me.txtToEmployer.Size = New System.Drawing.Size(224, 16)
        Me.txtToEmployer.TabIndex = 25
        Me.txtToEmployer.Text = "to the Employer from the Contractor."
        '
        'txtToContractor
        '
        Me.txtToContractor.BackColor = System.Drawing.Color.White
        Me.txtToContractor.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToContractor.ForeColor = System.Drawing.Color.Black
        Me.txtToContractor.Location = New System.Drawing.Point(16, 120)
        Me.txtToContractor.Name = "txtToContractor"
        Me.txtToContractor.Size = New System.Drawing.Size(224, 16)
        Me.txtToContractor.TabIndex = 24
        Me.txtToContractor.Text = "to the Contractor from the Employer."
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(45, 96)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 16)
        Me.TextBox1.TabIndex = 23
        Me.TextBox1.Text = "balance due:"
        '
        'txtNetAmountInWords
        '
        Me.txtNetAmountInWords.BackColor = System.Drawing.Color.White
        Me.txtNetAmountInWords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNetAmountInWords.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetAmountInWords.ForeColor = System.Drawing.Color.Black
        Me.txtNetAmountInWords.Location = New System.Drawing.Point(16, 40)
        Me.txtNetAmountInWords.Multiline = True
        Me.txtNetAmountInWords.Name = "txtNetAmountInWords"
        Me.txtNetAmountInWords.ReadOnly = True
        Me.txtNetAmountInWords.Size = New System.Drawing.Size(352, 56)
        Me.txtNetAmountInWords.TabIndex = 18
        Me.txtNetAmountInWords.TabStop = False
        Me.txtNetAmountInWords.Text = "Nine hundred fifty five thousand three hundred twenty one pounds and fourty five " &
    "pence"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        Me.TextBox11.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.Black
        Me.TextBox11.Location = New System.Drawing.Point(16, 96)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(32, 16)
        Me.TextBox11.TabIndex = 16
        Me.TextBox11.Text = "as a "
        '
        'lblCertification
        '
        Me.lblCertification.BackColor = System.Drawing.Color.White
        Me.lblCertification.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertification.ForeColor = System.Drawing.Color.Black
        Me.lblCertification.Location = New System.Drawing.Point(16, 16)
        Me.lblCertification.Name = "lblCertification"
        Me.lblCertification.Size = New System.Drawing.Size(264, 16)
        Me.lblCertification.TabIndex = 14
        Me.lblCertification.Text = "I/We hereby certify the sum of (in words)"
        '
        'ucFinalCertificateBody
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Name = "ucFinalCertificateBody"
        Me.Size = New System.Drawing.Size(520, 198)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
