<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPaymentBodyTopDB16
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.txtFldPaymentNotices = New System.Windows.Forms.TextBox()
        Me.lblPoundBodyTop5 = New System.Windows.Forms.Label()
        Me.lblPoundBodyTop3 = New System.Windows.Forms.Label()
        Me.lblFldSubTotal2 = New System.Windows.Forms.Label()
        Me.txtFldPreviousCertified = New System.Windows.Forms.Label()
        Me.txtMyAmount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPoundBodyTop2 = New System.Windows.Forms.Label()
        Me.txtFldSubTotal = New System.Windows.Forms.Label()
        Me.lblPoundBodyTop4 = New System.Windows.Forms.Label()
        Me.lblPoundBodyTop1 = New System.Windows.Forms.Label()
        Me.txtFldReimbursement = New SynoNia.CAFgen_Button()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lblSubTotal2 = New System.Windows.Forms.Label()
        Me.lblTotalPrevCertified = New System.Windows.Forms.Label()
        Me.lblLess1 = New System.Windows.Forms.Label()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.lblReimbursement = New System.Windows.Forms.Label()
        Me.lblLess2 = New System.Windows.Forms.Label()
        Me.lblPaymentNotices2 = New System.Windows.Forms.Label()
        Me.lblPaymentNotices1 = New System.Windows.Forms.Label()
        Me.pnlRight.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlRight.Controls.Add(Me.txtFldPaymentNotices)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyTop5)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyTop3)
        Me.pnlRight.Controls.Add(Me.lblFldSubTotal2)
        Me.pnlRight.Controls.Add(Me.txtFldPreviousCertified)
        Me.pnlRight.Controls.Add(Me.txtMyAmount)
        Me.pnlRight.Controls.Add(Me.Label3)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyTop2)
        Me.pnlRight.Controls.Add(Me.txtFldSubTotal)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyTop4)
        Me.pnlRight.Controls.Add(Me.lblPoundBodyTop1)
        Me.pnlRight.Controls.Add(Me.txtFldReimbursement)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(392, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(128, 146)
        Me.pnlRight.TabIndex = 1
        Me.txtFldPaymentNotices.BackColor = System.Drawing.Color.White
        Me.txtFldPaymentNotices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFldPaymentNotices.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldPaymentNotices.ForeColor = System.Drawing.Color.Black
        Me.txtFldPaymentNotices.Location = New System.Drawing.Point(15, 61)
        Me.txtFldPaymentNotices.Name = "txtFldPaymentNotices"
        Me.txtFldPaymentNotices.Size = New System.Drawing.Size(88, 14)
        Me.txtFldPaymentNotices.TabIndex = 142
        Me.txtFldPaymentNotices.TabStop = False
        Me.txtFldPaymentNotices.Text = "0.00"
        Me.txtFldPaymentNotices.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFldPaymentNotices.Visible = False
        Me.lblPoundBodyTop5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyTop5.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyTop5.Location = New System.Drawing.Point(0, 62)
        Me.lblPoundBodyTop5.Name = "lblPoundBodyTop5"
        Me.lblPoundBodyTop5.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyTop5.TabIndex = 7
        Me.lblPoundBodyTop5.Text = "£"
        Me.lblPoundBodyTop5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblPoundBodyTop5.Visible = False
        Me.lblPoundBodyTop3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyTop3.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyTop3.Location = New System.Drawing.Point(0, 113)
        Me.lblPoundBodyTop3.Name = "lblPoundBodyTop3"
        Me.lblPoundBodyTop3.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyTop3.TabIndex = 7
        Me.lblPoundBodyTop3.Text = "£"
        Me.lblPoundBodyTop3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblFldSubTotal2.BackColor = System.Drawing.Color.White
        Me.lblFldSubTotal2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFldSubTotal2.ForeColor = System.Drawing.Color.Black
        Me.lblFldSubTotal2.Location = New System.Drawing.Point(17, 88)
        Me.lblFldSubTotal2.Name = "lblFldSubTotal2"
        Me.lblFldSubTotal2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFldSubTotal2.Size = New System.Drawing.Size(88, 14)
        Me.lblFldSubTotal2.TabIndex = 8
        Me.lblFldSubTotal2.Text = "0.00"
        Me.lblFldSubTotal2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFldSubTotal2.Visible = False
        Me.txtFldPreviousCertified.BackColor = System.Drawing.Color.White
        Me.txtFldPreviousCertified.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldPreviousCertified.ForeColor = System.Drawing.Color.Black
        Me.txtFldPreviousCertified.Location = New System.Drawing.Point(15, 113)
        Me.txtFldPreviousCertified.Name = "txtFldPreviousCertified"
        Me.txtFldPreviousCertified.Size = New System.Drawing.Size(88, 14)
        Me.txtFldPreviousCertified.TabIndex = 8
        Me.txtFldPreviousCertified.Text = "0.00"
        Me.txtFldPreviousCertified.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtMyAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMyAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyAmount.Location = New System.Drawing.Point(18, 6)
        Me.txtMyAmount.Name = "txtMyAmount"
        Me.txtMyAmount.Size = New System.Drawing.Size(88, 20)
        Me.txtMyAmount.TabIndex = 5
        Me.txtMyAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMyAmount.Visible = False
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 1)
        Me.Label3.TabIndex = 2
        Me.lblPoundBodyTop2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyTop2.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyTop2.Location = New System.Drawing.Point(0, 40)
        Me.lblPoundBodyTop2.Name = "lblPoundBodyTop2"
        Me.lblPoundBodyTop2.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyTop2.TabIndex = 3
        Me.lblPoundBodyTop2.Text = "£"
        Me.lblPoundBodyTop2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.txtFldSubTotal.BackColor = System.Drawing.Color.White
        Me.txtFldSubTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFldSubTotal.ForeColor = System.Drawing.Color.Black
        Me.txtFldSubTotal.Location = New System.Drawing.Point(18, 40)
        Me.txtFldSubTotal.Name = "txtFldSubTotal"
        Me.txtFldSubTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFldSubTotal.Size = New System.Drawing.Size(88, 14)
        Me.txtFldSubTotal.TabIndex = 4
        Me.txtFldSubTotal.Text = "0.00"
        Me.txtFldSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPoundBodyTop4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyTop4.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyTop4.Location = New System.Drawing.Point(0, 87)
        Me.lblPoundBodyTop4.Name = "lblPoundBodyTop4"
        Me.lblPoundBodyTop4.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyTop4.TabIndex = 5
        Me.lblPoundBodyTop4.Text = "£"
        Me.lblPoundBodyTop4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblPoundBodyTop4.Visible = False
        Me.lblPoundBodyTop1.BackColor = System.Drawing.Color.White
        Me.lblPoundBodyTop1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoundBodyTop1.ForeColor = System.Drawing.Color.Black
        Me.lblPoundBodyTop1.Location = New System.Drawing.Point(0, 8)
        Me.lblPoundBodyTop1.Name = "lblPoundBodyTop1"
        Me.lblPoundBodyTop1.Size = New System.Drawing.Size(16, 16)
        Me.lblPoundBodyTop1.TabIndex = 0
        Me.lblPoundBodyTop1.Text = "£"
        Me.lblPoundBodyTop1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.txtFldReimbursement.BackColor = System.Drawing.Color.White
        Me.txtFldReimbursement.ButtonType = CType(7, SynoNia.CAFgen_Button.button_type)
        Me.txtFldReimbursement.Caption = "0.00"
        Me.txtFldReimbursement.Elipses = True
        Me.txtFldReimbursement.ForeColor = System.Drawing.Color.Black
        Me.txtFldReimbursement.IsForMainContractor = False
        Me.txtFldReimbursement.IsReallyIssued = True
        Me.txtFldReimbursement.Issued = False
        Me.txtFldReimbursement.Location = New System.Drawing.Point(16, 8)
        Me.txtFldReimbursement.Name = "txtFldReimbursement"
        Me.txtFldReimbursement.Size = New System.Drawing.Size(88, 21)
        Me.txtFldReimbursement.TabIndex = 0
        Me.pnlLeft.Controls.Add(Me.lblSubTotal2)
        Me.pnlLeft.Controls.Add(Me.lblTotalPrevCertified)
        Me.pnlLeft.Controls.Add(Me.lblLess1)
        Me.pnlLeft.Controls.Add(Me.lblSubTotal)
        Me.pnlLeft.Controls.Add(Me.lblReimbursement)
        Me.pnlLeft.Controls.Add(Me.lblLess2)
        Me.pnlLeft.Controls.Add(Me.lblPaymentNotices2)
        Me.pnlLeft.Controls.Add(Me.lblPaymentNotices1)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(392, 146)
        Me.pnlLeft.TabIndex = 0
        Me.lblSubTotal2.BackColor = System.Drawing.Color.White
        Me.lblSubTotal2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal2.ForeColor = System.Drawing.Color.Black
        Me.lblSubTotal2.Location = New System.Drawing.Point(314, 87)
        Me.lblSubTotal2.Name = "lblSubTotal2"
        Me.lblSubTotal2.Size = New System.Drawing.Size(70, 16)
        Me.lblSubTotal2.TabIndex = 9
        Me.lblSubTotal2.Text = "Sub-total"
        Me.lblSubTotal2.Visible = False
        Me.lblTotalPrevCertified.BackColor = System.Drawing.Color.White
        Me.lblTotalPrevCertified.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPrevCertified.ForeColor = System.Drawing.Color.Black
        Me.lblTotalPrevCertified.Location = New System.Drawing.Point(66, 113)
        Me.lblTotalPrevCertified.Name = "lblTotalPrevCertified"
        Me.lblTotalPrevCertified.Size = New System.Drawing.Size(528, 16)
        Me.lblTotalPrevCertified.TabIndex = 6
        Me.lblTotalPrevCertified.Text = "total amounts previously certified ........................................"
        Me.lblLess1.BackColor = System.Drawing.Color.White
        Me.lblLess1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLess1.ForeColor = System.Drawing.Color.Black
        Me.lblLess1.Location = New System.Drawing.Point(33, 113)
        Me.lblLess1.Name = "lblLess1"
        Me.lblLess1.Size = New System.Drawing.Size(35, 16)
        Me.lblLess1.TabIndex = 5
        Me.lblLess1.Text = "Less"
        Me.lblSubTotal.BackColor = System.Drawing.Color.White
        Me.lblSubTotal.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.ForeColor = System.Drawing.Color.Black
        Me.lblSubTotal.Location = New System.Drawing.Point(311, 40)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(70, 16)
        Me.lblSubTotal.TabIndex = 4
        Me.lblSubTotal.Text = "Sub-total"
        Me.lblReimbursement.BackColor = System.Drawing.Color.White
        Me.lblReimbursement.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReimbursement.ForeColor = System.Drawing.Color.Black
        Me.lblReimbursement.Location = New System.Drawing.Point(65, 8)
        Me.lblReimbursement.Name = "lblReimbursement"
        Me.lblReimbursement.Size = New System.Drawing.Size(600, 16)
        Me.lblReimbursement.TabIndex = 1
        Me.lblReimbursement.Text = "reimbursement of advance payment ...................................."
        Me.lblLess2.BackColor = System.Drawing.Color.White
        Me.lblLess2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLess2.ForeColor = System.Drawing.Color.Black
        Me.lblLess2.Location = New System.Drawing.Point(32, 8)
        Me.lblLess2.Name = "lblLess2"
        Me.lblLess2.Size = New System.Drawing.Size(35, 16)
        Me.lblLess2.TabIndex = 0
        Me.lblLess2.Text = "Less"
        Me.lblPaymentNotices2.BackColor = System.Drawing.Color.White
        Me.lblPaymentNotices2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentNotices2.ForeColor = System.Drawing.Color.Black
        Me.lblPaymentNotices2.Location = New System.Drawing.Point(65, 61)
        Me.lblPaymentNotices2.Name = "lblPaymentNotices2"
        Me.lblPaymentNotices2.Size = New System.Drawing.Size(528, 16)
        Me.lblPaymentNotices2.TabIndex = 3
        Me.lblPaymentNotices2.Text = "payments in respect of any payment notices ..................................."
        Me.lblPaymentNotices2.Visible = False
        Me.lblPaymentNotices1.BackColor = System.Drawing.Color.White
        Me.lblPaymentNotices1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentNotices1.ForeColor = System.Drawing.Color.Black
        Me.lblPaymentNotices1.Location = New System.Drawing.Point(32, 61)
        Me.lblPaymentNotices1.Name = "lblPaymentNotices1"
        Me.lblPaymentNotices1.Size = New System.Drawing.Size(35, 16)
        Me.lblPaymentNotices1.TabIndex = 2
        Me.lblPaymentNotices1.Text = "Less"
        Me.lblPaymentNotices1.Visible = False
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Name = "ucPaymentBodyTopDB16"
        Me.Size = New System.Drawing.Size(520, 146)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents lblLess2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtFldSubTotal As System.Windows.Forms.Label
    Friend WithEvents txtFldReimbursement As SynoNia.CAFgen_Button
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents lblReimbursement As System.Windows.Forms.Label
    Friend WithEvents lblPaymentNotices2 As System.Windows.Forms.Label
    Friend WithEvents lblPaymentNotices1 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyTop2 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyTop4 As System.Windows.Forms.Label
    Friend WithEvents txtMyAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPoundBodyTop3 As System.Windows.Forms.Label
    Public WithEvents txtFldPreviousCertified As System.Windows.Forms.Label
    Friend WithEvents lblTotalPrevCertified As System.Windows.Forms.Label
    Friend WithEvents lblLess1 As System.Windows.Forms.Label
    Public WithEvents txtFldPaymentNotices As System.Windows.Forms.TextBox
    Friend WithEvents lblPoundBodyTop5 As System.Windows.Forms.Label
    Public WithEvents lblFldSubTotal2 As System.Windows.Forms.Label
    Friend WithEvents lblSubTotal2 As System.Windows.Forms.Label
    Friend WithEvents lblPoundBodyTop1 As System.Windows.Forms.Label

End Class
